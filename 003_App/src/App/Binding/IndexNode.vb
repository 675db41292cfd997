' A plain node holding an integer position, which always reports itself as resolved.
Namespace App.Binding
Friend Class IndexNode
    Inherits NodeBase


    Public Property Index() As Integer

    Public Sub New(ByVal index As Integer)
        Me.Index = index
    End Sub
    Public Overrides ReadOnly Property IsResolved() As Boolean
        Get
            Return True
        End Get
    End Property

End Class
End Namespace
