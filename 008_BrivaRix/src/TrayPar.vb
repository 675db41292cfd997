''' <summary>
''' One imported tray: temperature, pressure and duty, the streams fed to it or drawn from it,
''' the net, to-tray and from-tray liquid and vapour tables, pumparound rates and the loads that
''' CalcTrayLoads works out. Flags ending in R tell whether the rate is set; the other flags tell
''' whether the stream name is set.
''' </summary>
Public Class TrayPar
#Region "Conditions"
    Property Temperature As Double
    Property Pressure As Double
    Property HeatRate As Double
#End Region
#Region "Feeds and products"
    Property LiqFeedName As String = ""
    Property LiqFeedRate As Double
    Property VapFeedName As String = ""
    Property VapFeedRate1 As Double
    Property Feed2Name As String = ""
    Property Feed2Rate As Double
    Property LiqProductName As String = ""
    Property LiqProductRate As Double
    Property VapProductName As String = ""
    Property VapProductRate As Double
    Property StripProdName As String = ""
    Property StripProdRate As Double
    Property StripFeedName As String = ""
    Property StripFeedRate As Double
    Property WaterStrName As String = ""
    Property WaterStrRate As Double

    Public ReadOnly Property isLiqFeedR() As Boolean
        Get
            Return LiqFeedRate > 0
        End Get
    End Property
    Public ReadOnly Property isVapFeedR() As Boolean
        Get
            Return VapFeedRate1 > 0
        End Get
    End Property
    Public ReadOnly Property isLiqProductR() As Boolean
        Get
            Return LiqProductRate > 0
        End Get
    End Property
    Public ReadOnly Property isVapProductR() As Boolean
        Get
            Return VapProductRate > 0
        End Get
    End Property
    Public ReadOnly Property isSecondFeed() As Boolean
        Get
            Return Len(Trim(Feed2Name)) > 0
        End Get
    End Property
    Public ReadOnly Property isStripFeed() As Boolean
        Get
            Return Len(Trim(StripFeedName)) > 0
        End Get
    End Property
    Public ReadOnly Property isStripProduct() As Boolean
        Get
            Return Len(Trim(StripProdName)) > 0
        End Get
    End Property
    Public ReadOnly Property isWaterStream() As Boolean
        Get
            Return Len(Trim(WaterStrName)) > 0
        End Get
    End Property
#End Region
#Region "Tray tables"
    Property LiqNetDens As Double
    Property LiqNetRate As Double
    Property VapNetDens As Double
    Property VapNetRate As Double
    Property LiqToTrayDens As Double
    Property LiqToTrayRate As Double
    Property VapToTrayDens As Double
    Property VapToTrayRate As Double
    Property LiqFromTrayDens As Double
    Property LiqFromTrayRate As Double
    Property VapFromTrayDens As Double
    Property VapFromTrayRate As Double
    Property LiqMW As Double
    Property VapMW As Double
    Property LiqVisc As Double
    Property VapVisc As Double
    Property LiqThCond As Double
    Property VapThCond As Double
    Property SurfTen As Double
    Property StdVapRate As Double
    Property DryStdLiqRate As Double
#End Region
#Region "Pumparounds"
    Property LiqPumpOutRate As Double
    Property LiqPumpOutMolRate As Double
    Property LiqPumpOutVolRate As Double
    Property VapPumpOutRate As Double
    Property LiqPumpInRate As Double
    Property LiqPumpInMolRate As Double
    Property LiqPumpInVolRate As Double
    Property LiqPumpInTemp As Double
    Property LiqPumpInDens As Double
    Property VapPumpInRate As Double
    Property VapPumpInTemp As Double
    Property PumparoundID As Short
#End Region
#Region "Loads"
    ''' <summary>
    ''' Liquid and vapour mass rates at the top and the bottom of the tray, set by CalcTrayLoads.
    ''' </summary>
    Property TopLiqLoad As Double
    Property TopVapLoad As Double
    Property BtmLiqLoad As Double
    Property BtmVapLoad As Double
#End Region
End Class
