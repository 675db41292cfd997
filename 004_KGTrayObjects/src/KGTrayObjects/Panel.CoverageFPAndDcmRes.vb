' Extends Panel with a coverage percentage that is either taken from user input or derived from
' unit density and the base and row pitches. It also declares wDcmRes, a holder for downcomer
' result values. In Panel, pctCoverageFPSet records a user value and raises a flag. The
' pctCoverageFP getter reads that flag to decide whether to recompute, and caches its result in
' the same structure it returns from. In wDcmRes most heights are kept in the M-suffixed fields:
' inch setters multiply by the converter's MtoInCFac on the way in, and display getters divide by
' its HeightConversionFactor at read time.
#Region "Imports"

Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports VB = Microsoft.VisualBasic
Imports System.Math
Imports KGUnitConversion.Convert
Imports KGDefinitions47.TrayDcmProcs
Imports KGDefinitions47.TrayProcs

#End Region

Namespace KGTrayObjects
Partial Public Class Panel

#Region "Pan Units Fields"

    ''' <summary>
    ''' Pairs the coverage value with the flag that says whether the value came from user input, so
    ''' the getter and setter of pctCoverageFP work on one shared record.
    ''' </summary>
    Private Structure sEscAreaVal

        ''' <summary>
        ''' Holds either the user's entry or the last value computed by the pctCoverageFP getter,
        ''' which overwrites it as a cache.
        ''' </summary>
        Public EscArea_FP As Double
        ''' <summary>
        ''' True once a positive value arrives through pctCoverageFPSet, or when set directly
        ''' through ispctCoverageFPF. While true the getter returns EscArea_FP as stored, without
        ''' recomputing or clamping.
        ''' </summary>
        Public ispctCoverageFPF As Boolean

    End Structure

    ''' <summary>
    ''' A field rather than a property, so the With blocks below change this stored structure in
    ''' place and their assignments persist.
    ''' </summary>
    Dim pcEscAreaVal As sEscAreaVal
    ''' <summary>
    ''' Second flag checked by the getter: while true and no user value is set, the getter skips
    ''' recomputation and only clamps the stored value. In this file it is only ever reset to False,
    ''' by pctCoverageFPSet with a non-positive value.
    ''' </summary>
    Private pcisEscAreaFPF As Boolean

#End Region

#Region "Pan Delegates"

    ''' <summary>
    ''' These delegates take no arguments, so a handler receives no data and must read the Panel
    ''' properties it needs.
    ''' </summary>
    Public Delegate Sub EscAreaUpdateEventHandler()
    Public Delegate Sub ResetDistributionEventHandler()
    Public Delegate Sub TrayGeomUpdateEventHandler()
    Public Delegate Sub UnitsUpdateEventHandler()

#End Region

#Region "Pan UnitsControl Properties"

    ''' <summary>EscArea Value expressed as % of column area</summary>
    Public ReadOnly Property pctCoverageFP As Double
        Get

            With Me.pcEscAreaVal

                ' User-entered values bypass both the recomputation and the maximum clamp below,
                ' so an entry above sfMaxEscAreaPctVal is returned as given.
                If Not .ispctCoverageFPF Then 'Then the user has not entered a value of the EscArea.

                    If Not Me.pcisEscAreaFPF Then 'Then calculate EscArea from the Unit Density.

                        ' Pitches are in inches, and dividing their product by 144 gives the area
                        ' per unit in square feet, e.g. 12 in by 24 in gives 288 / 144 = 2.
                        Dim ColAreaFP As Double = Me.BasePitchFPIn * Me.RowPitchFPIn / 144.0

                        ' When either guard fails, the stored EscArea_FP is left as it was, so the
                        ' getter returns the previous result after clamping (zero for a fresh
                        ' structure).
                        If Me.UnitsDensFP > 0 And ColAreaFP > 0 Then

                            ' Substituting this into the next line gives EscArea_FP =
                            ' sfEscAreaFPScaleFac * ColAreaFP * UnitsDensFPpSqFt / sfEsAreaFP. The
                            ' result therefore grows linearly with both pitch area and density:
                            ' doubling the density with the 2 sq ft example doubles the
                            ' percentage, until the clamp takes over.
                            Dim UnitsDensFPpcolArea As Double = sfEsAreaFP / ColAreaFP / Me.UnitsDensFPpSqFt
                            .EscArea_FP = sfEscAreaFPScaleFac / UnitsDensFPpcolArea

                        End If

                    End If

                    'Limit the EscArea to its maximum value.
                    If .EscArea_FP > sfMaxEscAreaPctVal Then

                        ' The clamped value is written back into the structure, so later reads
                        ' return it even when recomputation is skipped.
                        .EscArea_FP = sfMaxEscAreaPctVal

                    End If

                End If

                ' Reading this property has a side effect: it can overwrite EscArea_FP, so the
                ' cached value is refreshed only by a read.
                Return .EscArea_FP

            End With

        End Get
    End Property

    ''' <summary>Input of the EscArea Value expressed as % of column area</summary>
    Public WriteOnly Property pctCoverageFPSet As Double
        Set(ByVal value As Double)

            With Me.pcEscAreaVal

                ' Zero or negative input means no user value, so both flags are cleared and the
                ' next read recomputes from density. The old EscArea_FP stays stored and is still
                ' returned if the density guard then fails.
                If value > 0 Then

                    .ispctCoverageFPF = True

                    'Then store the destination value of the EscArea.
                    .EscArea_FP = value

                Else

                    .ispctCoverageFPF = False
                    Me.pcisEscAreaFPF = False

                End If

            End With

        End Set
    End Property

    ''' <summary>
    ''' Direct access to the user-entry flag. Setting it True without first using pctCoverageFPSet
    ''' freezes whatever EscArea_FP currently holds, unclamped. Setting it False lets the next read
    ''' recompute only if pcisEscAreaFPF is also False.
    ''' </summary>
    Public Property ispctCoverageFPF As Boolean
        Get
            Return Me.pcEscAreaVal.ispctCoverageFPF
        End Get
        Set(ByVal value As Boolean)
            Me.pcEscAreaVal.ispctCoverageFPF = value
        End Set
    End Property

#End Region

End Class

#Region "wDcmRes Declaration"

''' <summary>
''' Result holder for downcomer calculations: backups, flood percentages, froth heights and
''' densities, residence times and pass flags. It computes nothing beyond unit conversion: callers
''' fill it through the setters and read it back through the getters.
''' </summary>
Public Class wDcmRes

    ''' <summary>
    ''' Every conversion in this class goes through this one instance, and getters apply its factors
    ''' as they stand at read time.
    ''' </summary>
    Private pcUConv As New VelteRio.UConv

    ''' <summary>
    ''' Names ending in M hold heights in the stored base form produced by the inch setters; the
    ''' other numeric fields are kept exactly as given.
    ''' </summary>
    Private pcLiqRateGPM As Double, pcrtLiqRate As Double, pcBackupFinalM As Double, pcBackup85M As Double, pcBackup85TR101M As Double, pcBackup85TR123M As Double
    Private pcBackupBU4900M As Double, pcBackupTR101M As Double, pcBackupTR123M As Double, pcpctBackup As Double, pcpctBackupNorPro As Double, pcpctDcmChokeFloodTR123 As Double
    Private pcNyeInsertHtIn As Double, pcNyeInsertHtM As Double, pcDcmVelocityM3HRM2 As Double, pcpctDcmChokeFloodSF As Double
    Private pcisDcmChokeFloodSFOK As Boolean, pcisChokeFloodTR123OK As Boolean, pcisDcmAerFloodSFOK As Boolean, pcisDcmAerFloodTR123OK As Boolean, pcisFinalBackupOK As Boolean
    Private pcpctDcmAerFloodSF As Double, pcpctDcmAerFloodTR123 As Double, pcAvgFrothDensFinal As Double, pcBtmFrothDensFinal As Double, pcTotalFrothHtM As Double, pcisFinalResultSFTROK As Boolean
    Private pcLiqVolume As Double, pcFldTR64 As Double, pcPctDCChokeFloodKGDC1 As Double, pcPctDCChokeFloodNewSF As Double, pcFldAer As Double, pcFldBELLAVIA As Double
    Private pcPctDcmFldNorPro As Double, pcResidenceTime As Double, pcResidenceTimeMax As Double, pcpctVolume As Double, pcAerationFact As Double
    ''' <summary>
    ''' Text forms of the final backup and froth height, set separately from the numeric fields;
    ''' nothing here keeps the two in step.
    ''' </summary>
    Private pcstrTotalFrothHtX As String, pcstrBackupFinalX As String

#Region "Accessor Functions for wDcmRes"

    Public Property LiqRateGPM() As Double
        Get
            Return Me.pcLiqRateGPM
        End Get
        Set(value As Double)
            Me.pcLiqRateGPM = value
        End Set
    End Property

    Public Property rtLiqRate() As Double
        Get
            Return Me.pcrtLiqRate
        End Get
        Set(value As Double)
            Me.pcrtLiqRate = value
        End Set
    End Property

    ''' <summary>
    ''' Display value: the stored base height divided by HeightConversionFactor.
    ''' </summary>
    Public ReadOnly Property BackupFinal() As Double
        Get
            Return Me.pcBackupFinalM / pcUConv.HeightConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' The setter multiplies by MtoInCFac and the getter divides by it, so a read returns the
    ''' number written. For example, writing 4 stores 4 * MtoInCFac and reads back 4.
    ''' </summary>
    Public Property BackupInFinal() As Double
        Get
            Return Me.pcBackupFinalM / pcUConv.MtoInCFac
        End Get
        Set(value As Double)
            Me.pcBackupFinalM = value * pcUConv.MtoInCFac
        End Set
    End Property

    Public Property strBackupFinalX() As String
        Get
            Return Me.pcstrBackupFinalX
        End Get
        Set(value As String)
            Me.pcstrBackupFinalX = value
        End Set
    End Property

    Public Property isFinalBackupOK() As Boolean
        Get
            Return Me.pcisFinalBackupOK
        End Get
        Set(value As Boolean)
            Me.pcisFinalBackupOK = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the stored base value with no conversion.
    ''' </summary>
    Public ReadOnly Property BackupMFinal() As Double
        Get
            Return Me.pcBackupFinalM
        End Get
    End Property

    Public ReadOnly Property Backup85() As Double
        Get
            Return Me.pcBackup85M / pcUConv.HeightConversionFactor
        End Get
    End Property

    Public ReadOnly Property Backup85M() As Double
        Get
            Return Me.pcBackup85M
        End Get
    End Property

    ''' <summary>
    ''' Input only; the value can be read back through Backup85 in the display unit, or unconverted
    ''' through Backup85M.
    ''' </summary>
    Public WriteOnly Property Backup85In() As Double
        Set(value As Double)
            Me.pcBackup85M = value * pcUConv.MtoInCFac
        End Set
    End Property

    Public ReadOnly Property Backup85TR101() As Double
        Get
            Return Me.pcBackup85TR101M / pcUConv.HeightConversionFactor
        End Get
    End Property

    Public WriteOnly Property Backup85TR101In() As Double
        Set(value As Double)
            Me.pcBackup85TR101M = value * pcUConv.MtoInCFac
        End Set
    End Property

    Public ReadOnly Property Backup85TR123() As Double
        Get
            Return Me.pcBackup85TR123M / pcUConv.HeightConversionFactor
        End Get
    End Property

    Public WriteOnly Property Backup85TR123In() As Double
        Set(value As Double)
            Me.pcBackup85TR123M = value * pcUConv.MtoInCFac
        End Set
    End Property

    ''' <summary>
    ''' Input only, and with no inch getter the TR101 backup can be read only through BackupTR101 in
    ''' display units.
    ''' </summary>
    Public WriteOnly Property BackupInTR101() As Double
        Set(value As Double)
            Me.pcBackupTR101M = value * pcUConv.MtoInCFac
        End Set
    End Property

    Public ReadOnly Property BackupTR101() As Double
        Get
            Return Me.pcBackupTR101M / pcUConv.HeightConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Like BackupInFinal, this converts both ways with MtoInCFac, so a read returns the number
    ''' written.
    ''' </summary>
    Public Property BackupInTR123() As Double
        Get
            Return Me.pcBackupTR123M / pcUConv.MtoInCFac
        End Get
        Set(value As Double)
            Me.pcBackupTR123M = value * pcUConv.MtoInCFac
        End Set
    End Property

    Public ReadOnly Property BackupTR123() As Double
        Get
            Return Me.pcBackupTR123M / pcUConv.HeightConversionFactor
        End Get
    End Property

    Public Property pctBackup() As Double
        Get
            Return Me.pcpctBackup
        End Get
        Set(value As Double)
            Me.pcpctBackup = value
        End Set
    End Property

    Public Property pctBackupNorPro() As Double
        Get
            Return Me.pcpctBackupNorPro
        End Get
        Set(value As Double)
            Me.pcpctBackupNorPro = value
        End Set
    End Property

    Public Property pctDcmChokeFloodTR123() As Double
        Get
            Return Me.pcpctDcmChokeFloodTR123
        End Get
        Set(value As Double)
            Me.pcpctDcmChokeFloodTR123 = value
        End Set
    End Property

    Public Property isChokeFloodTR123OK() As Boolean
        Get
            Return Me.pcisChokeFloodTR123OK
        End Get
        Set(value As Boolean)
            Me.pcisChokeFloodTR123OK = value
        End Set
    End Property

    Public ReadOnly Property NyeInsertHt() As Double
        Get
            Return Me.pcNyeInsertHtM / pcUConv.HeightConversionFactor
        End Get
    End Property

    Public ReadOnly Property NyeInsertHtM() As Double
        Get
            Return Me.pcNyeInsertHtM
        End Get
    End Property

    ''' <summary>
    ''' Unlike BackupInFinal, this keeps the raw entry in its own field as well as the converted
    ''' value, so the getter returns the stored input without reconversion.
    ''' </summary>
    Public Property NyeInsertHtIn() As Double
        Get
            Return Me.pcNyeInsertHtIn
        End Get
        Set(ByVal Value As Double)
            Me.pcNyeInsertHtIn = value
            ' Both fields are set together here; NyeInsertHt and NyeInsertHtM read only the
            ' converted one.
            Me.pcNyeInsertHtM = value * pcUConv.MtoInCFac
        End Set
    End Property

    ''' <summary>
    ''' Converted with the liquid-load factor rather than the height factor, because the stored
    ''' value is a flow per area and not a height.
    ''' </summary>
    Public ReadOnly Property DcmVelocity() As Double
        Get
            Return Me.pcDcmVelocityM3HRM2 / pcUConv.LiqLoadConversionFactor
        End Get
    End Property

    Public Property DcmVelocityM3HRM2() As Double
        Get
            Return Me.pcDcmVelocityM3HRM2
        End Get
        Set(value As Double)
            Me.pcDcmVelocityM3HRM2 = value
        End Set
    End Property

    ''' <summary>Output value of the backup at which the velocity in the downcomer and the weir height are equal.</summary>
    Public ReadOnly Property BackupBU4900() As Double
        Get
            ' Follows the same pattern as the other display heights: the stored base divided by
            ' HeightConversionFactor.
            Return Me.pcBackupBU4900M / pcUConv.HeightConversionFactor
        End Get
    End Property

    ''' <summary>Filter for Input of the backup at which the velocity in the downcomer and the weir height are equal.</summary>
    Public WriteOnly Property BackupBU4900In() As Double
        Set(value As Double)
            Me.pcBackupBU4900M = value * pcUConv.MtoInCFac
        End Set
    End Property

    Public Property LiqVolume() As Double
        Get
            Return Me.pcLiqVolume
        End Get
        Set(value As Double)
            Me.pcLiqVolume = value
        End Set
    End Property

    Public Property FldTR64() As Double
        Get
            Return Me.pcFldTR64
        End Get
        Set(value As Double)
            Me.pcFldTR64 = value
        End Set
    End Property

    ''' <summary>Total Pct Downcomer Choke Flooding calculated with KGDC1.xls 1st edition</summary>
    Public Property PctDCChokeFloodKGDC1() As Double
        Get
            Return Me.pcPctDCChokeFloodKGDC1
        End Get
        Set(value As Double)
            Me.pcPctDCChokeFloodKGDC1 = value
        End Set
    End Property

    ''' <summary>Total Pct Downcomer Choke Flooding calculated with KGDC1.xls 2nd edition</summary>
    Public Property PctDCChokeFloodNewSF() As Double
        Get
            Return Me.pcPctDCChokeFloodNewSF
        End Get
        Set(value As Double)
            Me.pcPctDCChokeFloodNewSF = value
        End Set
    End Property

    Public Property FldAer() As Double
        Get
            Return Me.pcFldAer
        End Get
        Set(value As Double)
            Me.pcFldAer = value
        End Set
    End Property

    Public Property FldBELLAVIA() As Double
        Get
            Return Me.pcFldBELLAVIA
        End Get
        Set(value As Double)
            Me.pcFldBELLAVIA = value
        End Set
    End Property

    ''' <summary>Focal point for Jet Flooding in the downcomer</summary>
    Public Property PctDcmFldNorPro() As Double
        Get
            Return Me.pcPctDcmFldNorPro
        End Get
        Set(value As Double)
            Me.pcPctDcmFldNorPro = value
        End Set
    End Property

    Public Property ResidenceTime() As Double
        Get
            Return Me.pcResidenceTime
        End Get
        Set(value As Double)
            Me.pcResidenceTime = value
        End Set
    End Property

    Public Property ResidenceTimeMax() As Double
        Get
            Return Me.pcResidenceTimeMax
        End Get
        Set(value As Double)
            Me.pcResidenceTimeMax = value
        End Set
    End Property

    Public Property AerationFact() As Double
        Get
            Return Me.pcAerationFact
        End Get
        Set(value As Double)
            Me.pcAerationFact = value
        End Set
    End Property

    Public Property pctVolume() As Double
        Get
            Return Me.pcpctVolume
        End Get
        Set(value As Double)
            Me.pcpctVolume = value
        End Set
    End Property

    ''' <summary>
    ''' Each flood percentage and its OK flag are stored independently; setting a percentage does
    ''' not update the matching flag.
    ''' </summary>
    Public Property pctDcmChokeFloodSF() As Double
        Get
            Return Me.pcpctDcmChokeFloodSF
        End Get
        Set(value As Double)
            Me.pcpctDcmChokeFloodSF = value
        End Set
    End Property

    Public Property isDcmChokeFloodSFOK() As Boolean
        Get
            Return Me.pcisDcmChokeFloodSFOK
        End Get
        Set(value As Boolean)
            Me.pcisDcmChokeFloodSFOK = value
        End Set
    End Property

    Public Property pctDcmAerFloodTR123() As Double
        Get
            Return Me.pcpctDcmAerFloodTR123
        End Get
        Set(value As Double)
            Me.pcpctDcmAerFloodTR123 = value
        End Set
    End Property

    Public Property isDcmAerFloodTR123OK() As Boolean
        Get
            Return Me.pcisDcmAerFloodTR123OK
        End Get
        Set(value As Boolean)
            Me.pcisDcmAerFloodTR123OK = value
        End Set
    End Property

    Public Property pctDcmAerFloodSF() As Double
        Get
            Return Me.pcpctDcmAerFloodSF
        End Get
        Set(value As Double)
            Me.pcpctDcmAerFloodSF = value
        End Set
    End Property

    Public Property isDcmAerFloodSFOK() As Boolean
        Get
            Return Me.pcisDcmAerFloodSFOK
        End Get
        Set(value As Boolean)
            Me.pcisDcmAerFloodSFOK = value
        End Set
    End Property

    ''' <summary>
    ''' Froth densities are stored and returned without any unit conversion.
    ''' </summary>
    Public Property AvgFrothDensFinal() As Double
        Get
            Return Me.pcAvgFrothDensFinal
        End Get
        Set(value As Double)
            Me.pcAvgFrothDensFinal = value
        End Set
    End Property

    Public Property BtmFrothDensFinal() As Double
        Get
            Return Me.pcBtmFrothDensFinal
        End Get
        Set(value As Double)
            Me.pcBtmFrothDensFinal = value
        End Set
    End Property

    ''' <summary>
    ''' Total froth height has no inch getter; a value written through TotalFrothHtInFinalX comes
    ''' back only through this display form or TotalFrothHtMFinal.
    ''' </summary>
    Public ReadOnly Property TotalFrothHtFinal() As Double
        Get
            Return Me.pcTotalFrothHtM / pcUConv.HeightConversionFactor
        End Get
    End Property

    Public ReadOnly Property TotalFrothHtMFinal() As Double
        Get
            Return Me.pcTotalFrothHtM
        End Get
    End Property

    Public Property strTotalFrothHtX() As String
        Get
            Return Me.pcstrTotalFrothHtX
        End Get
        Set(value As String)
            Me.pcstrTotalFrothHtX = value
        End Set
    End Property

    ''' <summary>
    ''' Input-only setter for total froth height, using the same MtoInCFac multiplication as the
    ''' other inch setters.
    ''' </summary>
    Public WriteOnly Property TotalFrothHtInFinalX() As Double
        Set(value As Double)
            Me.pcTotalFrothHtM = value * pcUConv.MtoInCFac
        End Set
    End Property

    ''' <summary>
    ''' A plain stored flag, not derived from the other OK flags.
    ''' </summary>
    Public Property isFinalResultSFTROK() As Boolean
        Get
            Return Me.pcisFinalResultSFTROK
        End Get
        Set(value As Boolean)
            Me.pcisFinalResultSFTROK = value
        End Set
    End Property

#End Region

End Class

#End Region

End Namespace
