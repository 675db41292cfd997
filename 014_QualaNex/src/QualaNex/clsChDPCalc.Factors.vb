Option Strict Off
Option Explicit On

Namespace QualaNex
Partial Public Class clsChDPCalc

    ''' <summary>
    ''' Density difference rhoL - rhoV (lb/ft3), the liquid term of the flood correlations (it takes
    ''' the place of the reference density difference GetDouble(601)).
    ''' </summary>
    Private ReadOnly Property LiquidFactor() As Double
        Get
            Return mLiqDens - mVapDens
        End Get
    End Property

    ''' <summary>
    ''' Gas-phase C-factor, ft/s: superficial velocity times the root of rhoV / (rhoL - rhoV).
    ''' </summary>
    Private ReadOnly Property CvValue() As Double
        Get
            If mAreaFt2 > 0 And LiquidFactor > 0 Then Return mGasTot / mAreaFt2 * Math.Sqrt(mVapDens / LiquidFactor)
            Return 0
        End Get
    End Property

End Class
End Namespace
