' A node of kind Tagged that always reports IsFlagged, carrying a Tag object and an integer Level
' next to the text handed to the base constructor.
Namespace App.Binding
Friend Class TaggedNode
    Inherits NodeBase


    Public Property Tag() As Object
    Public Property Level() As Integer


    Public Overrides ReadOnly Property Kind() As NodeKind
        Get
            Return NodeKind.Tagged
        End Get
    End Property


    Public Overrides ReadOnly Property IsFlagged() As Boolean
        Get
            Return True
        End Get
    End Property

    Public Sub New(ByVal text As String)
        MyBase.New(text)
    End Sub

End Class
End Namespace
