' Wraps another node, reports it as terminal, and appends a suffix whose size grows with the depth
' given at construction.
Imports System.Text

Namespace App.Binding
Friend NotInheritable Class DepthNode
    Inherits WrapperNode

    Private _depth As Integer
    Private _suffix As String
    Public Shadows ReadOnly Property Inner() As Integer
        Get
            Return _depth
        End Get
    End Property
    Public Overrides ReadOnly Property Kind() As NodeKind
        Get
            Return NodeKind.Depth
        End Get
    End Property

    Public Overrides ReadOnly Property IsTerminal() As Boolean
        Get
            Return True
        End Get
    End Property
    Public Sub New(ByVal node As NodeBase, ByVal depth As Integer)
        MyBase.New(node)
        _depth = depth
    End Sub
    Public Overrides ReadOnly Property Text() As String
        Get
            Return MyBase.Text & BuildSuffix()
        End Get
    End Property
    ''' <summary>
    ''' Built once and cached from a first string, a repeated middle string and a last string. The
    ''' middle string is appended only while index is below _depth - 1, so depth 3 gives two copies,
    ''' depth 1 none, and zero or negative depth gives just the first and last strings.
    ''' </summary>
    Private Function BuildSuffix() As String
        If _suffix Is Nothing Then
            Dim builder As New StringBuilder()
            builder.Append(Messages.GetString("", 59885))
            For index As Integer = 0 To _depth - 1
                If index < _depth - 1 Then
                    builder.Append(Messages.GetString("", 63132))
                End If
            Next
            builder.Append(Messages.GetString("", 60720))
            _suffix = builder.ToString()
        End If
        Return _suffix
    End Function
End Class
End Namespace
