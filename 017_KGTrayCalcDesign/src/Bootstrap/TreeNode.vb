Namespace Bootstrap
''' <summary>
''' Development class used as part of the triangulation algorithm.
''' </summary>
Friend NotInheritable Class TreeNode

    ''' <summary>
    ''' Friend fields are accessed directly by code within this assembly.
    ''' </summary>
    Friend Flag As Boolean
    Friend Symbol As UShort
    Friend Left, Right As TreeNode

End Class
End Namespace
