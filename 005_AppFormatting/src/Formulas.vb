Imports AlleRio

#Region " BaseClass "

''' <summary>
''' A node that takes its text and info from an inner node
''' </summary>
''' <remarks>The DelegatingNode BASE CLASS</remarks>
Friend MustInherit Class DelegatingNode

    Inherits BaseNode

    ''' <summary>
    ''' The node this node passes its text and info through to
    ''' </summary>
    Public Property Inner As BaseNode

    ''' <summary>
    ''' Text of the inner node
    ''' </summary>
    Public Overrides ReadOnly Property Text() As String
        Get
            Return Inner?.Text
        End Get
    End Property

    ''' <summary>
    ''' This node wraps another node
    ''' </summary>
    Public Overrides ReadOnly Property IsWrapper() As Boolean
        Get
            Return True
        End Get
    End Property

    ''' <summary>
    ''' The text, followed by the info code when there is info
    ''' </summary>
    Public Overrides ReadOnly Property Description() As String
        Get
            If Info Is Nothing Then
                Return Text
            Else
                Return Text & "" & Info.Code
            End If
        End Get
    End Property

    ''' <summary>
    ''' Info of the inner node
    ''' </summary>
    Public Overrides Property Info() As NodeInfo
        Get
            Return Inner?.Info
        End Get
        Set(ByVal value As NodeInfo)
            Inner.Info = value
        End Set
    End Property

    Friend Sub New(ByVal a_Inner As BaseNode)
        Inner = a_Inner
    End Sub

End Class


#End Region

#Region "CLASS IMPLEMENTATIONS"
#Region "ItemList"

''' <summary>
''' Node with a list of unit references
''' </summary>
Friend NotInheritable Class ItemList
    Inherits DelegatingNode

    ''' <summary>
    ''' Number of units in each reference
    ''' </summary>
    Private mintUnitsPerRef As Integer

    ''' <summary>
    ''' The stored units text
    ''' </summary>
    Private mstrUnitsText As String

    ''' <summary>
    ''' Number of units in each reference
    ''' </summary>
    Public Shadows ReadOnly Property Inner() As Integer
        Get
            Return mintUnitsPerRef
        End Get
    End Property

    ''' <summary>
    ''' Node Kind
    ''' </summary>
    Public Overrides ReadOnly Property Kind() As NodeKind
        Get
            Return NodeKind.List
        End Get
    End Property

    ''' <summary>
    ''' Is this node a leaf
    ''' </summary>
    Public Overrides ReadOnly Property IsLeaf() As Boolean
        Get
            Return True
        End Get
    End Property

    ''' <summary>
    '''  A list of unit references
    ''' </summary>
    ''' <param name="a_Node"></param>
    ''' <param name="a_UnitsPerRef"></param>
    Public Sub New(ByVal a_Node As BaseNode, ByVal a_UnitsPerRef As Integer)
        MyBase.New(a_Node)
        mintUnitsPerRef = a_UnitsPerRef
    End Sub

    ''' <summary>
    ''' Text of the node
    ''' </summary>
    Public Overrides ReadOnly Property Text() As String
        Get
            ' Get the list of units supported by the text
            Return MyBase.Text & Me.FstUnitsText()
        End Get
    End Property

    ''' <summary>
    ''' The list of units supported by the text
    ''' </summary>
    Private Function FstUnitsText() As String

        Dim iUnitsText As New System.Text.StringBuilder
        Dim iUnitCount As Integer
        Dim iMoreItems As Boolean

        ' Do we need to get the Units Text
        If mstrUnitsText Is Nothing Then

            ' Get the Units Text
            Do

                ' Add the delimiter in front of the item
                iUnitsText.Append(s3dCMat.ciComma)

                ' This is a comma delimeted list, so determine if there are more items in the list
                iMoreItems = (iUnitCount < mintUnitsPerRef - 1)

                ' Add the Units and/or delimeters to the Units String
                iUnitsText.Append(s3dCMat.ciBegRefNo) : iUnitsText.Append(2) : iUnitsText.Append(s3dCMat.ciEndRefNo)

                ' Add a comma into the string if more items in list
                If iMoreItems Then iUnitsText.Append(s3dCMat.ciObsComma)

                ' Next Item in list
                iUnitCount += 1

            Loop While iUnitCount < mintUnitsPerRef

            ' Store the Units string
            mstrUnitsText = iUnitsText.ToString

        End If

        ' Return the Units as a string
        ' i.e.) ,(2)
        Return mstrUnitsText

    End Function

End Class
#End Region

#Region "LiteralNode"

''' <summary>
''' Node holding a value
''' </summary>
Friend Class LiteralNode
    Inherits BaseNode

    ''' <summary>
    ''' The value of the node
    ''' </summary>
    Public Property Value() As Object

    ''' <summary>
    ''' A number attached to the node
    ''' </summary>
    Public Property Tag() As Integer

    ''' <summary>
    ''' Node Kind
    ''' </summary>
    Public Overrides ReadOnly Property Kind() As NodeKind
        Get
            Return NodeKind.Literal
        End Get
    End Property

    ''' <summary>
    ''' This node is a literal
    ''' </summary>
    Public Overrides ReadOnly Property IsLiteral() As Boolean
        Get
            Return True
        End Get
    End Property

    Public Sub New(ByVal a_Text As String)
        MyBase.New(a_Text)
    End Sub

End Class

#End Region

#Region "CompositeNode"

''' <summary>
''' Node with child nodes
''' </summary>
Friend NotInheritable Class CompositeNode
    Inherits DelegatingNode

    ' Variables
    Private mstrChildrenText As String

    ''' <summary>
    ''' The child nodes
    ''' </summary>
    Public Children As BaseNode()

    ''' <summary>
    ''' Node Kind
    ''' </summary>
    Public Overrides ReadOnly Property Kind() As NodeKind
        Get
            Return NodeKind.Composite
        End Get
    End Property

    ''' <summary>
    ''' This node is a composite
    ''' </summary>
    Public Overrides ReadOnly Property IsComposite() As Boolean
        Get
            Return True
        End Get
    End Property

    ''' <summary>
    ''' Does the node have children
    ''' </summary>
    Public Shadows ReadOnly Property Inner() As Boolean
        Get
            Return Children IsNot Nothing AndAlso Children.Length <> 0
        End Get
    End Property

    Public Sub New(ByVal a_Node As BaseNode)
        MyBase.New(a_Node)
    End Sub

    ''' <summary>
    ''' Text of the node and its children
    ''' </summary>
    Public Overrides ReadOnly Property Text() As String
        Get
            Return MyBase.Text & Me.ChildrenText()
        End Get
    End Property

    ''' <summary>
    ''' The text of the children
    ''' </summary>
    Private Function ChildrenText() As String

        ' Do we need to get the Children Text
        If mstrChildrenText Is Nothing Then
            mstrChildrenText = If(Inner, JoinText(Children), "")
        End If

        ' Return the Children Text
        Return mstrChildrenText

    End Function

End Class

#End Region

#Region "SuffixNode"

''' <summary>
''' Node adding a suffix to the text of the inner node
''' </summary>
Friend NotInheritable Class SuffixNode
    Inherits DelegatingNode

    ''' <summary>
    ''' Node Kind
    ''' </summary>
    Public Overrides ReadOnly Property Kind() As NodeKind
        Get
            Return NodeKind.Suffix
        End Get
    End Property

    ''' <summary>
    ''' Is this node a leaf
    ''' </summary>
    Public Overrides ReadOnly Property IsLeaf() As Boolean
        Get
            Return True
        End Get
    End Property

    Public Sub New(ByVal a_Node As BaseNode)
        MyBase.New(a_Node)
    End Sub

    Public Overrides ReadOnly Property Text() As String
        Get
            Return MyBase.Text & ""
        End Get
    End Property

End Class

#End Region

#Region "TerminatorNode"

''' <summary>
''' Node ending the text of the inner node
''' </summary>
Friend NotInheritable Class TerminatorNode
    Inherits DelegatingNode

    Public Sub New(ByVal a_Node As BaseNode)
        MyBase.New(a_Node)
    End Sub

    ''' <summary>
    ''' Node Kind
    ''' </summary>
    Public Overrides ReadOnly Property Kind() As NodeKind
        Get
            Return NodeKind.Terminator
        End Get
    End Property

    ''' <summary>
    ''' Is this node a leaf
    ''' </summary>
    Public Overrides ReadOnly Property IsLeaf() As Boolean
        Get
            Return True
        End Get
    End Property

    Public Overrides ReadOnly Property Text() As String
        Get
            Return MyBase.Text & ""
        End Get
    End Property

End Class

#End Region

#Region "PositionNode"

''' <summary>
''' Node holding a position
''' </summary>
Friend Class PositionNode
    Inherits BaseNode

    ''' <summary>
    ''' The position number
    ''' </summary>
    Public Property Index() As Integer

    Public Sub New(ByVal a_Index As Integer)
        Index = a_Index
    End Sub

    Public Overrides ReadOnly Property IsValid() As Boolean
        Get
            Return True
        End Get
    End Property

End Class

#End Region

#End Region
