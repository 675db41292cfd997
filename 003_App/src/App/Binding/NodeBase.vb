Namespace App.Binding

#Region " NodeKind "
''' <summary>
''' The kind of a node; the base reports None.
''' </summary>
Friend Enum NodeKind
    None
    Tagged
    Depth
    Children
    Group
    Marker
End Enum
#End Region

#Region " NodeValue "
''' <summary>
''' A value attached to a node; a wrapper shows its name after the node text.
''' </summary>
Friend Class NodeValue
    Public Property Name() As String
End Class
#End Region

#Region " NodeBase "
''' <summary>
''' The base of every App.Binding node: its text, kind, flags and attached value.
''' </summary>
Friend MustInherit Class NodeBase

    Private _text As String

    Protected Sub New()
    End Sub

    Protected Sub New(ByVal text As String)
        _text = text
    End Sub

    Public Overridable ReadOnly Property Text() As String
        Get
            Return _text
        End Get
    End Property

    Public Overridable ReadOnly Property DetailedText() As String
        Get
            Return Text
        End Get
    End Property

    Public Overridable Property Value() As NodeValue

    Public Overridable ReadOnly Property Kind() As NodeKind
        Get
            Return NodeKind.None
        End Get
    End Property

    Public Overridable ReadOnly Property IsWrapper() As Boolean
        Get
            Return False
        End Get
    End Property

    Public Overridable ReadOnly Property IsBranch() As Boolean
        Get
            Return False
        End Get
    End Property

    Public Overridable ReadOnly Property IsTerminal() As Boolean
        Get
            Return False
        End Get
    End Property

    Public Overridable ReadOnly Property IsGroup() As Boolean
        Get
            Return False
        End Get
    End Property

    Public Overridable ReadOnly Property IsMarker() As Boolean
        Get
            Return False
        End Get
    End Property

    Public Overridable ReadOnly Property IsFlagged() As Boolean
        Get
            Return False
        End Get
    End Property

    Public Overridable ReadOnly Property IsResolved() As Boolean
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' The texts of the nodes, separated by commas.
    ''' </summary>
    Protected Shared Function JoinText(ByVal nodes() As NodeBase) As String
        Dim strTexts(nodes.Length - 1) As String
        For intIndex As Integer = 0 To nodes.Length - 1
            strTexts(intIndex) = nodes(intIndex).Text
        Next
        Return String.Join(",", strTexts)
    End Function

End Class
#End Region

End Namespace
