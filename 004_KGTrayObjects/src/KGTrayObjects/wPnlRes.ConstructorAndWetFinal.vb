Option Strict Off
Option Explicit On
Imports VelteRio
Namespace KGTrayObjects
Partial Public Class wPnlRes

    ''' <summary>Gives the results their unit converter (mUConv).</summary>
    Public Sub New()
        mUConv = New UConv
    End Sub

    ''' <summary>
    ''' The clamped metric wet final drop used by PDropMFinal, like mPDropWetStd: a zero or negative
    ''' wet drop adds nothing.
    ''' </summary>
    Private ReadOnly Property mPDropWetFinal() As Double
        Get
            If mPDropWetInFinal > 0.0# Then
                Return mPDropWetInFinal
            Else
                Return 0.0#
            End If
        End Get
    End Property

End Class
End Namespace
