''' <summary>
''' A run of trays that the import treats as one design section: its first and last trays, its
''' kind (intType), the streams that enter or leave it and the trays with the highest loads.
''' </summary>
Public Class TwrSection
    Property intType As Short
    Property intFirstTray As Short
    Property intLastTray As Short
    Property intTrayWithMaxLiquid As Short
    Property intTrayWithMaxVapor As Short

    Property LiqFeedName As String = ""
    Property VapFeedName As String = ""
    Property Feed2Name As String = ""
    Property LiqProductName As String = ""
    Property VapProductName As String = ""
    Property WaterStrName As String = ""
    Property StripProdName As String = ""
    Property StripFeedName As String = ""

    Property isPumparoundIn As Boolean
    Property isPumparoundOut As Boolean
    Property isPumparoundDown As Boolean
    Property isHeatStream As Boolean

    Public ReadOnly Property isLiqFeed() As Boolean
        Get
            Return Len(Trim(LiqFeedName)) > 0
        End Get
    End Property
    Public ReadOnly Property isVapFeed() As Boolean
        Get
            Return Len(Trim(VapFeedName)) > 0
        End Get
    End Property
    Public ReadOnly Property isLiqProduct() As Boolean
        Get
            Return Len(Trim(LiqProductName)) > 0
        End Get
    End Property
    Public ReadOnly Property isVapProduct() As Boolean
        Get
            Return Len(Trim(VapProductName)) > 0
        End Get
    End Property
    Public ReadOnly Property isStripFeed() As Boolean
        Get
            Return Len(Trim(StripFeedName)) > 0
        End Get
    End Property
End Class
