' Stores one set of design values as independent read/write auto-properties: sizes, areas, counts,
' type codes and on/off choices, with no checks on range or consistency. Code outside this class
' fills and reads the values, and nothing here computes one value from another.
' DeleteDesignParameters resets most of the computed values in place, so the same object can be
' reused for a new design without building a new one.
Namespace KGTrayObjects
Public Class DcmDesign

    ''' <summary>
    ''' Short, so a value outside -32768 to 32767 cannot be stored; DeleteDesignParameters keeps it,
    ''' so a reset object still reports its type.
    ''' </summary>
    Public Property intType As Short

    ''' <summary>
    ''' Kept by DeleteDesignParameters while TopWdtM is set to 0, so after a reset TopWdtM reads 0
    ''' and this still reads its old value; BtmWdtFlatM behaves the same beside BtmWdtM.
    ''' </summary>
    Public Property TopWdtM As Double

    Public Property TopWdtFlatM As Double

    Public Property KickBackM As Double

    Public Property BtmWdtM As Double

    Public Property BtmWdtFlatM As Double

    Public Property TopWeirLgtM As Double

    Public Property PctBlTopWeir As Double

    Public Property RadiusM As Double

    Public Property ReceiveWdtM As Double

    Public Property BtmEfChordLgtM As Double

    Public Property PctBlBtmChord As Double

    Public Property WeirHtM As Double

    Public Property InlWeirHtM As Double

    Public Property SmpDepthM As Double

    Public Property ClearanceM As Double

    Public Property TopNetAreaM2 As Double

    Public Property TopGrossAreaM2 As Double

    Public Property BtmNetAreaM2 As Double

    Public Property EscAreaM2 As Double

    Public Property NyeInsertHtM As Double

    Public Property NyeInsertWdtM As Double

    Public Property StraightLgtM As Double

    Public Property intSFType As Short

    Public Property SupportPipeDiaM As Double

    Public Property DcmEscVelocMS As Double

    Public Property DcmNetLgtM As Double

    Public Property intNumberOfChords As Short

    Public Property intSPLocationID As Short

    Public Property intNumberOfPanOpenings As Short

    ''' <summary>
    ''' A count held as Double, so fractional values are accepted; the reset writes 0.
    ''' </summary>
    Public Property NumOfCLHoles As Double

    Public Property TopOffcCtoCDistM As Double

    Public Property OffcOffsetToWM As Double

    Public Property GapLgtM As Double

    Public Property GapAreaM2 As Double

    Public Property ChordalLossM As Double

    Public Property isNoBox As Boolean

    Public Property PlateHtM As Double

    Public Property FWClearanceM As Double

    Public Property GapWdtM As Double

    Public Property CenterHoleDiaM As Double

    Public Property OpeningAreaM2 As Double

    Public Property CurtainAreaM2 As Double

    Public Property TrussDepthM As Double

    Public Property SealPanWeirHtM As Double

    Public Property SealPanClearanceVertM As Double

    Public Property SealPanClearanceHorizM As Double

    Public Property SealPanSpacingM As Double

    ''' <summary>
    ''' Starts as an empty string rather than Nothing, so string members can be called on a new
    ''' object; the reset leaves it as is.
    ''' </summary>
    Public Property strTrayAbove As String = ""

    Public Property SealPanDistBelowM As Double

    ''' <summary>
    ''' DeleteDesignParameters leaves the diverging pan width, spacing, length and isDivergingPan
    ''' unchanged, as it does SealPanDistBelowM, so these survive a reset while the other seal pan
    ''' sizes go to 0.
    ''' </summary>
    Public Property DivergingPanWdtM As Double

    Public Property DivergingPanOCDistanceM As Double

    Public Property DivergingPanLgtM As Double

    Public Property SealPanBtmWdtM As Double

    Public Property SealPanSubmergedLgtM As Double

    Public Property SealPanTotalOpenLgtM As Double

    Public Property SealPanDamHtM As Double

    Public Property isSealPanDam As Boolean

    Public Property isDivergingPan As Boolean

    Public Property isSealPan As Boolean

    Public Property intNumberOfNotches As Short

    Public Property isNotchedWeir As Boolean

    Public Property isAntiJumpBaffles As Boolean

    ''' <summary>
    ''' Clears the saved design values as Downcomer.DeleteDesignParameters clears the downcomer's:
    ''' sizes, areas and counts to 0, the seal type to none and the seal pan flags off. The type,
    ''' positions, name of the tray above and the box, notch and baffle choices stay; isNew
    ''' changes nothing here.
    ''' </summary>
    Public Sub DeleteDesignParameters(ByVal isNew As Boolean)
        ' Each statement is a plain property write with no side effect, so the order of these
        ' resets does not matter, and adding a property to the reset needs only one more
        ' assignment here.
        StraightLgtM = 0 : KickBackM = 0 : InlWeirHtM = 0 : SmpDepthM = 0 : BtmWdtM = 0 : TopWdtM = 0
        TopOffcCtoCDistM = 0 : TopNetAreaM2 = 0 : TopGrossAreaM2 = 0 : BtmNetAreaM2 = 0 : GapAreaM2 = 0
        EscAreaM2 = 0 : CurtainAreaM2 = 0 : SealPanTotalOpenLgtM = 0 : SealPanSubmergedLgtM = 0
        DcmEscVelocMS = 0 : TrussDepthM = 0 : DcmNetLgtM = 0 : ClearanceM = 0 : FWClearanceM = 0
        OffcOffsetToWM = 0 : GapWdtM = 0 : TopWeirLgtM = 0 : ReceiveWdtM = 0 : NyeInsertWdtM = 0
        BtmEfChordLgtM = 0 : ChordalLossM = 0 : PctBlTopWeir = 0 : PctBlBtmChord = 0 : RadiusM = 0
        WeirHtM = 0 : CenterHoleDiaM = 0 : OpeningAreaM2 = 0 : SupportPipeDiaM = 0 : SealPanBtmWdtM = 0
        SealPanClearanceHorizM = 0 : SealPanClearanceVertM = 0 : SealPanSpacingM = 0 : SealPanWeirHtM = 0
        PlateHtM = 0 : NyeInsertHtM = 0 : intNumberOfChords = 0 : GapLgtM = 0 : SealPanDamHtM = 0
        intSFType = 0 : NumOfCLHoles = 0 : isSealPan = False : isSealPanDam = False
    End Sub

End Class
End Namespace
