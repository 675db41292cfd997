' Stores one set of panel design values as read/write auto-properties with no checks, filled and
' read by code outside this class. DeleteDesignParameters puts them back to reset values in place,
' and some of those differ from what a new object starts with.
Namespace KGTrayObjects
Public Class PnlDesign
    Public Property intType As Short

    Public Property pctCoverage As Double

    Public Property GrossActiveAreaM2 As Double

    Public Property OpenAreaM2 As Double

    Public Property pctOpenArea As Double

    ''' <summary>
    ''' Held as Double like NyeFaceHoles and NyeBtmHoles, so these counts may carry fractions; only
    ''' the Short fields are limited to -32768 to 32767.
    ''' </summary>
    Public Property Units As Double

    Public Property UnitsDenspM2 As Double

    Public Property PitchM As Double

    Public Property BasePitchM As Double

    Public Property RowPitchM As Double

    ''' <summary>
    ''' A new object starts with False here, but a reset sets True, so a new PnlDesign and a reset
    ''' one differ in this flag, in isNyeFacePunchOut and in intBubblePromType (0 against 1).
    ''' </summary>
    Public Property isPunchDownX As Boolean

    Public Property NumberOfRowsPerPath As Double

    Public Property intNumberOfLouvres As Short

    Public Property pctNyeBalFlow As Double

    Public Property NyeFaceHoles As Double

    Public Property NyeBtmHoles As Double

    Public Property NyeFaceHoleDiaM As Double

    Public Property NyeBtmHoleDiaM As Double

    Public Property isNyeBtmPunchDown As Boolean

    Public Property isNyeFacePunchOut As Boolean

    Public Property NyeRatio As Double

    Public Property EffNyeInsertAreaM2 As Double

    Public Property pctPushOverall As Double

    Public Property MSDLgtM As Double

    Public Property MSDTopWdtM As Double

    Public Property MSDBtmWdtM As Double

    Public Property MSDHtM As Double

    Public Property MSDpctBtmOpen As Double

    Public Property MSDpctBypass As Double

    Public Property intBubblePromType As Short

    Public Property intNumberOfBubbleProm As Short

    Public Property intNumberOfPushValvesOverall As Short

    Public Property LouvreDiaM As Double

    Public Property FlowPathLgtM As Double

    Public Property rtLiqFlow As Double

    Public Property rtVapFlow As Double

    Public Property ClampingBarWdtM As Double

    ''' <summary>
    ''' A Double beside the Short intNumberOfPushValvesOverall; the reset writes 0 to both.
    ''' </summary>
    Public Property PushValvesUnderPlate As Double

    Public Property PctOpenAreaUnderPlate As Double

    Public Property pctHeavys As Double

    ''' <summary>
    ''' Clears the saved design values as Panel.DeleteDesignParameters clears the panel's: numbers
    ''' to 0, the punch-down and face punch-out flags and the bubble promoter type to their
    ''' defaults (True, True, 1). The type, flow ratios and heavies share stay; isNew changes
    ''' nothing here.
    ''' </summary>
    Public Sub DeleteDesignParameters(ByVal isNew As Boolean)
        pctCoverage = 0 : GrossActiveAreaM2 = 0 : OpenAreaM2 = 0 : pctOpenArea = 0
        Units = 0 : UnitsDenspM2 = 0 : PitchM = 0 : BasePitchM = 0 : RowPitchM = 0
        isPunchDownX = True : NumberOfRowsPerPath = 0 : intNumberOfLouvres = 0
        pctNyeBalFlow = 0 : NyeFaceHoles = 0 : NyeBtmHoles = 0 : NyeFaceHoleDiaM = 0 : NyeBtmHoleDiaM = 0
        ' isNyeBtmPunchDown is set False while the two other punch flags are set True, so a reset
        ' does not give the bottom and face holes the same setting.
        isNyeBtmPunchDown = False : isNyeFacePunchOut = True : NyeRatio = 0 : EffNyeInsertAreaM2 = 0
        pctPushOverall = 0 : MSDLgtM = 0 : MSDTopWdtM = 0 : MSDBtmWdtM = 0 : MSDHtM = 0
        MSDpctBtmOpen = 0 : MSDpctBypass = 0 : intBubblePromType = 1 : intNumberOfBubbleProm = 0
        intNumberOfPushValvesOverall = 0 : LouvreDiaM = 0 : FlowPathLgtM = 0
        ClampingBarWdtM = 0 : PushValvesUnderPlate = 0 : PctOpenAreaUnderPlate = 0
    End Sub
End Class

End Namespace
