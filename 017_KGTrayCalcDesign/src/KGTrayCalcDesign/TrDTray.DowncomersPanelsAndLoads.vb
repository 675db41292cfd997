' Exposes the tray's downcomers, panels, load zones, design-selection state, valve material
' density, verification flags and support-leg length as properties over private fields of the
' partial class TrDTray. Nearly every getter hands back a backing field directly, so callers see
' whatever the rest of the class last stored there. No setter validates or recomputes anything.
' Unit-dependent values are converted on every read from stored base values through the shared
' _unitConverter, so they follow its current settings.
#Region "Imports"

Imports KGTrayCalcFlood47
Imports KGTrayCalcPDrop47
Imports KGTrayCalcWeepage47
Imports KGTrayObjects47
Imports KGDefinitions47
Imports KGUnitConversion47
Imports System.Math
Imports KGTrayCalcDcm47
Imports KGTrayCalcUF47
#End Region

Namespace KGTrayCalcDesign
Partial Public Class TrDTray

#Region "Variables"

#End Region

#Region "Properties"

    Public ReadOnly Property isSFrType1Trays As Boolean
        Get
            ' True only when the side downcomer's intSFType is exactly 1. It reads through
            ' CenterDowncomer, so that field must already be assigned or the read throws a
            ' NullReferenceException.
            Return CenterDowncomer.intSFType = 1
        End Get
    End Property

#Region "Downcomers and panels"

    ''' <summary>
    ''' Public names and field names do not line up. DcmSide returns CenterDowncomer, while
    ''' DcmCenter returns CenterDowncomer2. Repointing either field changes what both the
    ''' side-downcomer properties and the type check above report.
    ''' </summary>
    Public ReadOnly Property DcmSide As KGTrayObjects.Downcomer          'Side downcomer
        Get
            Return CenterDowncomer
        End Get
    End Property

    Public ReadOnly Property DcmCenter As KGTrayObjects.Downcomer        'Center downcomer
        Get
            Return CenterDowncomer2
        End Get
    End Property

    ''' <summary>
    ''' The four off-center downcomers map, in order, to Downcomer, SecondaryDowncomer,
    ''' LeftDowncomer and FourthDowncomer. Callers should use these names rather than assume the
    ''' field naming.
    ''' </summary>
    Public ReadOnly Property DcmOffCenterToC As KGTrayObjects.Downcomer
        Get
            Return Downcomer
        End Get
    End Property

    Public ReadOnly Property DcmOffCenterToS As KGTrayObjects.Downcomer
        Get
            Return SecondaryDowncomer
        End Get
    End Property

    Public ReadOnly Property DcmOffSideToC As KGTrayObjects.Downcomer
        Get
            Return LeftDowncomer
        End Get
    End Property

    Public ReadOnly Property DcmOffSideToS As KGTrayObjects.Downcomer
        Get
            Return FourthDowncomer
        End Get
    End Property

    ''' <summary>
    ''' PanelA through PanelF return the six panel fields, FirstPanel through SixthPanel, one to
    ''' one.
    ''' </summary>
    Public ReadOnly Property PanelA As KGTrayObjects.Panel
        Get
            Return FirstPanel
        End Get
    End Property

    Public ReadOnly Property PanelB As KGTrayObjects.Panel
        Get
            Return SecondPanel
        End Get
    End Property

    Public ReadOnly Property PanelC As KGTrayObjects.Panel
        Get
            Return ThirdPanel
        End Get
    End Property

    Public ReadOnly Property PanelD As KGTrayObjects.Panel
        Get
            Return FourthPanel
        End Get
    End Property

    Public ReadOnly Property PanelE As KGTrayObjects.Panel
        Get
            Return FifthPanel
        End Get
    End Property

    Public ReadOnly Property PanelF As KGTrayObjects.Panel
        Get
            Return SixthPanel
        End Get
    End Property

#End Region

#Region "Loads and limits"

    ''' <summary>
    ''' Load1 to Load5 map to FirstZone, Load2Zone, Load3Zone, FourthZone and FifthZone. Load1Min
    ''' and Load1Max have their own zones. LoadOpt reads EighthZone and LoadSelected reads
    ''' NinthZone.
    ''' </summary>
    Public ReadOnly Property Load1 As TrDZone
        Get
            Return FirstZone
        End Get
    End Property

    Public ReadOnly Property Load2 As TrDZone
        Get
            Return Load2Zone
        End Get
    End Property

    Public ReadOnly Property Load3 As TrDZone
        Get
            Return Load3Zone
        End Get
    End Property

    Public ReadOnly Property Load4 As TrDZone
        Get
            Return FourthZone
        End Get
    End Property

    Public ReadOnly Property Load5 As TrDZone
        Get
            Return FifthZone
        End Get
    End Property

    Public ReadOnly Property Load1Min As TrDZone
        Get
            Return Load1MinZone
        End Get
    End Property

    Public ReadOnly Property Load1Max As TrDZone
        Get
            Return Load1MaxZone
        End Get
    End Property

    Public ReadOnly Property LoadOpt As TrDZone
        Get
            Return EighthZone
        End Get
    End Property

    Public ReadOnly Property LoadSelected As TrDZone
        Get
            Return NinthZone
        End Get
    End Property

#End Region

    ''' <summary>
    ''' Passes _intValveTypeValue through unchanged. A 0 marks that no such tray exists, so callers
    ''' must handle it before using the value as a tray number.
    ''' </summary>
    Public ReadOnly Property intTrayTypeN As Short          'Tray number: 1,2,3; 0=NO such tray
        Get
            Return _intValveTypeValue
        End Get
    End Property
#End Region

#Region "Analysis"

    Public Property isDetailDesign As Boolean     'If we make Detail Design, then we can change parameters
        Get
            Return _detailDesignFlag
        End Get
        Set(value As Boolean)
            _detailDesignFlag = value
        End Set
    End Property

    Public Property isDesignSet As Boolean        'If this design set is active
        Get
            Return _designSetFlag
        End Get
        Set(sh1 As Boolean)
            _designSetFlag = sh1
        End Set
    End Property

    ''' <summary>
    ''' This flag is stored independently of intSelectedDesignZone and intSelectedDesignRate.
    ''' Setting it does not check that those indexes point at valid entries.
    ''' </summary>
    Public Property isSelectedZoneAndRate As Boolean        'Is we have a selected zone and rate choice
        Get
            Return _isHxSet
        End Get
        Set(value As Boolean)
            _isHxSet = value
        End Set
    End Property

    Public Property isAutomaticSelection As Boolean         'If true, the design zone and rate was automatically selected
        Get
            Return _automaticSelectionFlag
        End Get
        Set(value As Boolean)
            _automaticSelectionFlag = value
        End Set
    End Property

    ''' <summary>
    ''' Stored in _levelCo without range checking. An out-of-range index only fails later, where the
    ''' zone array is indexed.
    ''' </summary>
    Public Property intSelectedDesignZone As Short          'Index to selected zone array
        Get
            Return _levelCo
        End Get
        Set(value As Short)
            _levelCo = value
        End Set
    End Property

    Public Property isSelectedDesignZoneF As Boolean        'Selected design zone is fixed?
        Get
            Return _isCpSet
        End Get
        Set(value As Boolean)
            _isCpSet = value
        End Set
    End Property

    ''' <summary>
    ''' Backed by _levelHt and, like the zone index, stored without checking that it lies within the
    ''' design rate array.
    ''' </summary>
    Public Property intSelectedDesignRate As Short          'Index to design rate array
        Get
            Return _levelHt
        End Get
        Set(value As Short)
            _levelHt = value
        End Set
    End Property

    Public ReadOnly Property ValveMatDens As Double
        Get
            ' Divides the stored kg/m3 density by the converter's material-density factor for the
            ' current units. With a factor of 1 the value passes unchanged, for example 7850 stays
            ' 7850.
            Return ValveMatDensKgM3 / _unitConverter.MaterialDensityConversionFactor
        End Get
    End Property

    Public ReadOnly Property ValveMatDensLbFt3 As Double
        Get
            ' Always in lb/ft3, whatever the display units. If KgM3toLbFt3CFac holds about
            ' 16.0185, a stored 801 kg/m3 reads as roughly 50.
            Return ValveMatDensKgM3 / _unitConverter.KgM3toLbFt3CFac
        End Get
    End Property

    Public ReadOnly Property isValveMatDensF As Boolean  'Is the material density fixed by user?
        Get
            Return _valveMatDensFlag
        End Get
    End Property

    Public Property intMatDensIndex As Short    'Index material density selection
        Get
            Return _bkIndex
        End Get
        Set(value As Short)
            _bkIndex = value
        End Set
    End Property


#End Region

#Region "Flow"

    Public ReadOnly Property isMinRate As Boolean
        Get
            ' Any intRatesType other than 1, including the default 0, yields False.
            Return intRatesType = 1
        End Get
    End Property

    Public Property intRatesType As Short
        Get
            Return _ratesTypeValue
        End Get
        Set(value As Short)
            _ratesTypeValue = value
        End Set
    End Property
#End Region

#Region "Verification Messages"

    Public ReadOnly Property isGeometryOK As Boolean         'Are tray parameters OK
        Get
            Return _calculationValid
        End Get
    End Property

    Public ReadOnly Property isUnitsOK As Boolean            'Are units parameters OK
        Get
            Return _isUnitsOK
        End Get
    End Property

    Public ReadOnly Property isUnitsDensOK As Boolean        'Are Y/N density parameters setup
        Get
            Return _unitsDensOkFlag
        End Get
    End Property

    Public ReadOnly Property isTrayParamOK As Boolean        'Are Y/N Tray parameters setup
        Get
            Return _trayParamOkFlag
        End Get
    End Property

    Public ReadOnly Property isEscAreaOK As Boolean  'Are Y/N tray areas clear from the usage
        Get
            ' Baffle and dual-flow trays always report their escape area as clear, regardless of
            ' _escAreaOkFlag. Because Or does not short-circuit, isBaffleTray() is still called
            ' even when the second test alone would decide the result.
            If isBaffleTray() Or isDualflowTray Then Return True
            Return _escAreaOkFlag
        End Get
    End Property

    Public ReadOnly Property strWhyOffcenterNotOK As String  'If we find problems, add comment here
        Get
            Return _offCenterWarning
        End Get
    End Property

    Public Property strDesignMsg As String                  'Set up the Design message
        Set(sh1 As String)
            ' Writes straight into _errorMessage, replacing any earlier text rather than appending
            ' to it.
            _errorMessage = sh1
        End Set
        Get
            Return _errorMessage
        End Get
    End Property

#End Region

#Region "Support Legs"
    'Support Legs
    Public ReadOnly Property LegLgt As Double               'Support leg length
        Get
            ' LegLgtIn holds the length in inches. It is scaled by MtoInCFac and then divided by
            ' SmallDimConversionFactor, so the result moves with both factors on the shared
            ' converter.
            Return LegLgtIn * _unitConverter.MtoInCFac / _unitConverter.SmallDimConversionFactor
        End Get
    End Property
#End Region

End Class
End Namespace
