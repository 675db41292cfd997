' Wraps another node, marks it as a group, and appends a fixed text from Messages after the
' wrapped node's text.
Namespace App.Binding
Friend NotInheritable Class GroupNode
    Inherits WrapperNode

    Public Sub New(ByVal node As NodeBase)
        MyBase.New(node)
    End Sub

    Public Overrides ReadOnly Property Kind() As NodeKind
        Get
            Return NodeKind.Group
        End Get
    End Property

    Public Overrides ReadOnly Property IsGroup() As Boolean
        Get
            Return True
        End Get
    End Property
    Public Overrides ReadOnly Property Text() As String
        Get
            ' The wrapped node's text comes first, so nested wrappers pile up their suffixes in
            ' wrapping order.
            Return MyBase.Text & Messages.GetString("", 61710)
        End Get
    End Property
End Class
End Namespace
