''' <summary>
''' Holds a red flag, a height and left and right links for a tree node. A shared function maps a
''' few fixed integers to negative values.
''' </summary>
Friend NotInheritable Class TreeNode
    Friend IsRed As Boolean
    Friend Height As UShort
    Friend Left As TreeNode
    Friend Right As TreeNode

    Friend Shared Function Permute(ByVal value As Integer) As Integer
        Select Case value
            Case 49
                Return -4
            Case 55
                Return -2
            Case 57
                Return -11
            Case 50
                Return -1
            Case 53
                Return -10
            Case 52
                Return -9
            ' Any value not listed returns -1, the same result as an input of 50.
            Case Else
                Return -1
        End Select
    End Function
End Class
