' Wraps another node, flags it through IsMarker, and appends a fixed text from Messages to the
' wrapped node's text, while value reads and writes pass through to the wrapped node.
Namespace App.Binding
Friend NotInheritable Class MarkerNode
    Inherits WrapperNode

    Public Overrides ReadOnly Property Kind() As NodeKind
        Get
            Return NodeKind.Marker
        End Get
    End Property

    Public Overrides ReadOnly Property IsMarker() As Boolean
        Get
            Return True
        End Get
    End Property

    Public Sub New(ByVal node As NodeBase)
        MyBase.New(node)
    End Sub

    Public Overrides ReadOnly Property Text() As String
        Get
            Return MyBase.Text & Messages.GetString("", 57737)
        End Get
    End Property

End Class
End Namespace
