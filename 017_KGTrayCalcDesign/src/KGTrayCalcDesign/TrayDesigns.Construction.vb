Option Strict Off
Option Explicit On

Namespace KGTrayCalcDesign
Partial Public Class TrayDesigns

    ''' <summary>
    ''' The store holds slot 0 (the working design) and slots 1 to MAXDESIGNS, each with its own
    ''' downcomer and panel objects and comment and note arrays, and starts with no saved design.
    ''' </summary>
    Public Sub New()
        ' ReDim gives indices 0 to MAXDESIGNS, 21 slots while MAXDESIGNS is 20, so a design number
        ' can index the array directly and slot 0 stays apart from the saved designs counted in
        ' _intTtlDsgns.
        ReDim _Designs(KGDefinitions.MAXDESIGNS)
        For intDIndex As Short = 0 To KGDefinitions.MAXDESIGNS
            ' Every slot gets six downcomer and six panel objects of its own, so no two slots
            ' share an object and a change to one design's panel or downcomer cannot show in
            ' another; CopyPanelData writes into these objects and needs them to exist.
            With _Designs(intDIndex)
                .DcmSide = New KGTrayObjects.DcmDesign
                .DcmCenter = New KGTrayObjects.DcmDesign
                .DcmOffSideToC = New KGTrayObjects.DcmDesign
                .DcmOffSideToS = New KGTrayObjects.DcmDesign
                .DcmOffCenterToC = New KGTrayObjects.DcmDesign
                .DcmOffCenterToS = New KGTrayObjects.DcmDesign
                .PnlA = New KGTrayObjects.PnlDesign
                .PnlB = New KGTrayObjects.PnlDesign
                .PnlC = New KGTrayObjects.PnlDesign
                .PnlD = New KGTrayObjects.PnlDesign
                .PnlE = New KGTrayObjects.PnlDesign
                .PnlF = New KGTrayObjects.PnlDesign
                ' Both arrays run from 0 to MAXCOMMENTS, nine entries each while MAXCOMMENTS is 8.
                ReDim ._designComments(KGDefinitions.MAXCOMMENTS)
                ReDim ._designNoteLines(KGDefinitions.MAXCOMMENTS)
            End With
        Next
        ' No saved design yet: InitTrayDesign raises the count before it uses it, so the first new
        ' design lands in slot 1 and never in the working slot 0.
        _intTtlDsgns = 0
    End Sub

    ''' <summary>
    ''' Opens the next free slot for a new design under the given name: the count grows by one and
    ''' the slot is reset (isNew chooses the new-design defaults).
    ''' </summary>
    Public Sub InitTrayDesign(ByVal strNewDesignName As String, ByVal isNew As Boolean)
        ' The count is raised first, so its new value names the slot to fill: with 3 saved
        ' designs, the new one goes to slot 4.
        _intTtlDsgns = CShort(_intTtlDsgns + 1)
        ' The slot is reset before its name is stored, so the name is the last thing written to
        ' the slot.
        DeleteDesign(_intTtlDsgns, isNew)
        strDesignName(_intTtlDsgns) = strNewDesignName
    End Sub

    ''' <summary> Field-by-field copy of one panel, the counterpart of CopyDCData. </summary>
    Public Sub CopyPanelData(ByVal PnlFrom As KGTrayObjects.PnlDesign, ByVal PnlTo As KGTrayObjects.PnlDesign)
        ' Each field is assigned one by one into the existing PnlTo object rather than replacing
        ' it, so PnlTo must already be made, and the caller's object receives the values even
        ' though both arguments are passed ByVal.
        With PnlTo
            .intType = PnlFrom.intType
            .pctCoverage = PnlFrom.pctCoverage
            .GrossActiveAreaM2 = PnlFrom.GrossActiveAreaM2
            .OpenAreaM2 = PnlFrom.OpenAreaM2
            .pctOpenArea = PnlFrom.pctOpenArea
            .Units = PnlFrom.Units
            .UnitsDenspM2 = PnlFrom.UnitsDenspM2
            .PitchM = PnlFrom.PitchM
            .BasePitchM = PnlFrom.BasePitchM
            .RowPitchM = PnlFrom.RowPitchM
            .isPunchDownX = PnlFrom.isPunchDownX
            .NumberOfRowsPerPath = PnlFrom.NumberOfRowsPerPath
            .intNumberOfLouvres = PnlFrom.intNumberOfLouvres
            .pctNyeBalFlow = PnlFrom.pctNyeBalFlow
            .NyeFaceHoles = PnlFrom.NyeFaceHoles
            .NyeBtmHoles = PnlFrom.NyeBtmHoles
            .NyeFaceHoleDiaM = PnlFrom.NyeFaceHoleDiaM
            .NyeBtmHoleDiaM = PnlFrom.NyeBtmHoleDiaM
            .isNyeBtmPunchDown = PnlFrom.isNyeBtmPunchDown
            .isNyeFacePunchOut = PnlFrom.isNyeFacePunchOut
            .NyeRatio = PnlFrom.NyeRatio
            .EffNyeInsertAreaM2 = PnlFrom.EffNyeInsertAreaM2
            .pctPushOverall = PnlFrom.pctPushOverall
            .MSDLgtM = PnlFrom.MSDLgtM
            .MSDTopWdtM = PnlFrom.MSDTopWdtM
            .MSDBtmWdtM = PnlFrom.MSDBtmWdtM
            .MSDHtM = PnlFrom.MSDHtM
            .MSDpctBtmOpen = PnlFrom.MSDpctBtmOpen
            .MSDpctBypass = PnlFrom.MSDpctBypass
            .intBubblePromType = PnlFrom.intBubblePromType
            .intNumberOfBubbleProm = PnlFrom.intNumberOfBubbleProm
            .intNumberOfPushValvesOverall = PnlFrom.intNumberOfPushValvesOverall
            .LouvreDiaM = PnlFrom.LouvreDiaM
            .FlowPathLgtM = PnlFrom.FlowPathLgtM
            .rtLiqFlow = PnlFrom.rtLiqFlow
            .rtVapFlow = PnlFrom.rtVapFlow
            .ClampingBarWdtM = PnlFrom.ClampingBarWdtM
            .PushValvesUnderPlate = PnlFrom.PushValvesUnderPlate
            .PctOpenAreaUnderPlate = PnlFrom.PctOpenAreaUnderPlate
            .pctHeavys = PnlFrom.pctHeavys
        End With
    End Sub

End Class
End Namespace
