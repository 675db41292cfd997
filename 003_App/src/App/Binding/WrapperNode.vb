' Base for nodes that decorate another node: text and value are read from the wrapped node, and
' derived classes append their own text to MyBase.Text.
Namespace App.Binding
Friend MustInherit Class WrapperNode
    Inherits NodeBase


    Public Property Inner() As NodeBase


    Public Overrides ReadOnly Property Text() As String
        Get
            Return If(Inner Is Nothing, Nothing, Inner.Text)
        End Get
    End Property


    Public Overrides ReadOnly Property IsWrapper() As Boolean
        Get
            Return True
        End Get
    End Property

    Public Overrides ReadOnly Property DetailedText() As String
        Get
            ' Text is overridable, so a derived suffix appears before the separator and value
            ' name; without a value only Text is returned.
            Return If(Value Is Nothing, Text, Text & Messages.GetString("", 61661) & Value.Name)
        End Get
    End Property

    Public Overrides Property Value() As NodeValue
        Get
            Return If(Inner Is Nothing, Nothing, Inner.Value)
        End Get
        Set(ByVal value As NodeValue)
            ' Setting Value writes through to the wrapped node, so Inner must be set first.
            Inner.Value = value
        End Set
    End Property

    Friend Sub New(ByVal node As NodeBase)
        Inner = node
    End Sub


End Class
End Namespace
