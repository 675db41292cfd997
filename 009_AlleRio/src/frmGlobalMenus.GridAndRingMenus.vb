' Declares the menu item fields of a Windows Forms form, where several Main items are followed by
' numbered items (FPS0 to FPS7, GP0 to GP9, FGrid0 to FGrid5, IMTP0 to IMTP5, CMR0 to CMR6)
' alongside standalone items. Because the class is partial, every part of frmGlobalMenus shares
' these fields. WithEvents lets the class's methods attach to their events with Handles clauses,
' and assigning a new MenuItem to a field moves those handlers onto it.
Partial Public Class frmGlobalMenus
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each field stays Nothing until a MenuItem is assigned, so reading its properties before then
    ''' raises NullReferenceException.
    ''' </summary>
    Public WithEvents cmnuFP22 As MenuItem
    Public WithEvents cmnuFPSMain As MenuItem
    Public WithEvents cmnuFPS0 As MenuItem
    Public WithEvents cmnuFPS1 As MenuItem
    Public WithEvents cmnuFPS2 As MenuItem
    Public WithEvents cmnuFPS3 As MenuItem
    Public WithEvents cmnuFPS4 As MenuItem
    Public WithEvents cmnuFPS5 As MenuItem
    Public WithEvents cmnuFPS6 As MenuItem
    Public WithEvents cmnuFPS7 As MenuItem
    ''' <summary>
    ''' This is the only Private item: code outside frmGlobalMenus cannot reach it. Any holder of
    ''' the form can read or replace the Public ones.
    ''' </summary>
    Private WithEvents cmnuWireGauze As MenuItem
    Public WithEvents cmnuKatamax As MenuItem
    Public WithEvents cmnuGPMain As MenuItem
    Public WithEvents cmnuGP0 As MenuItem
    Public WithEvents cmnuGP1 As MenuItem
    Public WithEvents cmnuGP2 As MenuItem
    Public WithEvents cmnuGP3 As MenuItem
    Public WithEvents cmnuGP4 As MenuItem
    Public WithEvents cmnuGP5 As MenuItem
    Public WithEvents cmnuGP6 As MenuItem
    Public WithEvents cmnuGP7 As MenuItem
    Public WithEvents cmnuGP8 As MenuItem
    Public WithEvents cmnuGP9 As MenuItem
    Public WithEvents cmnuFGridMain As MenuItem
    Public WithEvents cmnuFGrid0 As MenuItem
    Public WithEvents cmnuFGrid1 As MenuItem
    Public WithEvents cmnuFGrid2 As MenuItem
    Public WithEvents cmnuFGrid3 As MenuItem
    Public WithEvents cmnuFGrid4 As MenuItem
    Public WithEvents cmnuFGrid5 As MenuItem
    Public WithEvents cmnuGGridMain As MenuItem
    Public WithEvents cmnuEF25A As MenuItem
    Public WithEvents cmnuEF300 As MenuItem
    Public WithEvents cmnuGGrid0 As MenuItem
    Public WithEvents cmnuIMTPMain As MenuItem
    Public WithEvents cmnuIMTP0 As MenuItem
    Public WithEvents cmnuIMTP1 As MenuItem
    Public WithEvents cmnuIMTP2 As MenuItem
    Public WithEvents cmnuIMTP3 As MenuItem
    Public WithEvents cmnuIMTP4 As MenuItem
    Public WithEvents cmnuIMTP5 As MenuItem
    Public WithEvents cmnuCMRMain As MenuItem
    Public WithEvents cmnuCMRMetal As MenuItem
    Public WithEvents cmnuCMR0 As MenuItem
    Public WithEvents cmnuCMR1 As MenuItem
    Public WithEvents cmnuCMR2 As MenuItem
    Public WithEvents cmnuCMR3 As MenuItem
    Public WithEvents cmnuCMR4 As MenuItem
    Public WithEvents cmnuCMR5 As MenuItem
    Public WithEvents cmnuCMR6 As MenuItem

End Class
