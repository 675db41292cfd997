Option Strict Off
Option Explicit On

Namespace QualaNex
Partial Public Class clsCoalStage

    ''' <summary> Volume share of the media: bulk over absolute density. </summary>
    Public ReadOnly Property SolidFraction() As Double
        Get
            Return BulkDensityLbFt3 / AbsDensityLbFt3
        End Get
    End Property

    ''' <summary>
    ''' Surface of the media per unit bed volume (ft2/ft3) of cylinders: four times the solid
    ''' fraction over the fibre (cartridge stages) or wire diameter.
    ''' </summary>
    Public ReadOnly Property SurfAreaFt2() As Double
        Get
            If Me.intStageType = GrnCrFilt_Paral Then Return 4 * SolidFraction / FiberDiaFt
            Return 4 * SolidFraction / WireDiaFt
        End Get
    End Property

    ''' <summary>
    ''' Viscous (Darcy) pressure drop through the stage in inches of water, with PermConst as the
    ''' pore length: dP = mu * v * thickness / PermConst ^ 2 / gc, in lbf/ft2 divided by 5.202.
    ''' </summary>
    Public ReadOnly Property PressureDropInH2O(ByVal VelocityFtS As Double, ByVal DensityLbFt3 As Double, ByVal ViscCp As Double) As Double
        Get
            Return ViscCp * 0.000672 * VelocityFtS * TotalThicknessFt / PermConst ^ 2 / 32.174 / 5.202
        End Get
    End Property

    ''' <summary> A stage of its own with the same settings and efficiencies. </summary>
    Friend Function CopyStage() As clsCoalStage
        Dim objCopy As clsCoalStage = CType(Me.MemberwiseClone(), clsCoalStage)
        objCopy.mEfficiency = CType(mEfficiency.Clone(), Double())
        Return objCopy
    End Function

End Class
End Namespace
