' Declares public WithEvents MenuItem fields for the frmGlobalMenus form, grouped into families by
' shared name prefix, several with numbered, Metal or Plastic entries. Because the fields are
' WithEvents, a handler declared with a Handles clause on one of them follows whatever instance
' the field holds: assigning a new MenuItem moves the subscription, and assigning Nothing detaches
' it. Every field starts as Nothing and must be assigned before use, or member access throws
' NullReferenceException.
Partial Public Class frmGlobalMenus
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "


    ''' <summary>
    ''' Declaration order has no effect on the order items appear on screen, which comes from the
    ''' order they are added to a parent's MenuItems collection.
    ''' </summary>
    Public WithEvents cmnuCMR7 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuCMR8 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuCMRPlastic As System.Windows.Forms.MenuItem
    Public WithEvents cmnuCMR9 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuCMR10 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuCMR11 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuCMR12 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuCMR13 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuCMR14 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuCMR15 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Public access lets other forms read or replace these items, and replacing one rebinds this
    ''' form's Handles-based handlers to the new instance.
    ''' </summary>
    Public WithEvents cmnuBetaRingsMain As System.Windows.Forms.MenuItem
    Public WithEvents cmnuBetaRingsMetal As System.Windows.Forms.MenuItem
    Public WithEvents cmnuBetaRings0 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuBetaRings1 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuBetaRings2 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuBetaRings3 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuBetaRingsPlastic As System.Windows.Forms.MenuItem
    Public WithEvents cmnuBetaRings4 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuBetaRings5 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuBetaRings6 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuHyPakMain As System.Windows.Forms.MenuItem
    Public WithEvents cmnuHyPak0 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuHyPak1 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuHyPak2 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuHyPak3 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuFRMain As System.Windows.Forms.MenuItem
    Public WithEvents cmnuFRMetal As System.Windows.Forms.MenuItem
    Public WithEvents cmnuFR0 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuFR1 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuFR2 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuFR3 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuFR4 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuFRPlastic As System.Windows.Forms.MenuItem
    Public WithEvents cmnuFR5 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuFR6 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuFR7 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuFR8 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuFR9 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Visual Basic identifiers are case-insensitive, so adding a cmnuFR10 or cmnuFR11 would
    ''' collide with these.
    ''' </summary>
    Public WithEvents cmnuFr10 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuFr11 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuSnowFlake As System.Windows.Forms.MenuItem
    Public WithEvents cmnuIntaloxUltraMain As System.Windows.Forms.MenuItem
    Public WithEvents cmnuIntaloxUltraA As System.Windows.Forms.MenuItem
    Public WithEvents cmnuIntaloxUltraL As System.Windows.Forms.MenuItem
    Public WithEvents cmnuISMain As System.Windows.Forms.MenuItem
    Public WithEvents cmnuIS0 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuIS1 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuIS2 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuFMMain As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' All parts of a partial class share one set of member names, so a new field here must not
    ''' reuse a name declared in another part.
    ''' </summary>
    Public WithEvents cmnuFM0 As System.Windows.Forms.MenuItem
#End Region

End Class
