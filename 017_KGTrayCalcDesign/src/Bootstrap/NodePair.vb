Namespace Bootstrap
''' <summary>
''' Development class used as part of the triangulation algorithm.
''' </summary>
Friend NotInheritable Class NodePair

    ''' <summary>
    ''' Both references stay Nothing until assigned by the caller.
    ''' </summary>
    Friend First, Second As TreeNode

End Class
End Namespace
