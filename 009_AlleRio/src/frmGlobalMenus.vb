' Windows Forms form that declares five events for packing, chevron and washing settings and holds
' three 16-bit fields.
Partial Public Class frmGlobalMenus
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "


    ''' <summary>
    ''' RaiseEvent on these does nothing when no handler is attached.
    ''' </summary>
    Public Event SetPackingStyle As SetPackingStyleEventHandler
    Public Event SetPackingFactor As SetPackingFactorEventHandler
    Public Event SetChevronDevice As SetChevronDeviceEventHandler
    Public Event SetWashingOption As SetWashingOptionEventHandler
    Public Event ShowWashingOption As ShowWashingOptionEventHandler
    Private mPackingType As Int16
    Private mChevronCategory As Int16
    Private mStyleFGD As Int16

    Private components As System.ComponentModel.IContainer
#End Region

End Class
