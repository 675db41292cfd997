' Wraps another node and appends text built from an array of child nodes, relying on WrapperNode
' to forward the wrapped node's text and value.
Namespace App.Binding
Friend NotInheritable Class ChildrenNode
    Inherits WrapperNode

    Private _text As String
    Public _children() As NodeBase


    Public Overrides ReadOnly Property Kind() As NodeKind
        Get
            Return NodeKind.Children
        End Get
    End Property

    Public Overrides ReadOnly Property IsBranch() As Boolean
        Get
            Return True
        End Get
    End Property

    ''' <summary>
    ''' Inside this class it hides the base Inner node property, so Inner here means true only when
    ''' _children is set and has at least one element.
    ''' </summary>
    Public Shadows ReadOnly Property Inner() As Boolean
        Get
            Return If(_children Is Nothing, 0, 1) = 1 AndAlso _children.Length <> 0
        End Get
    End Property
    Public Sub New(ByVal node As NodeBase)
        MyBase.New(node)
    End Sub
    Public Overrides ReadOnly Property Text() As String
        Get
            Return MyBase.Text & BuildChildrenText()
        End Get
    End Property
    Private Function BuildChildrenText() As String
        ' The children text is computed once and cached, so changes to _children after the first
        ' Text read are not reflected.
        If _text Is Nothing Then
            _text = If(Inner, JoinText(_children), "")
        End If
        Return _text
    End Function
End Class
End Namespace
