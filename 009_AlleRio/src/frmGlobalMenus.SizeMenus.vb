' Declares part of the form frmGlobalMenus as public menu-item fields, mixing legacy MenuItem
' objects with a ContextMenuStrip and ToolStripMenuItem objects. Each field is Nothing until some
' code assigns it. Because each is declared WithEvents, any Handles clause for a field hooks its
' handler when the field is set and unhooks it when the field is replaced. MenuItem and
' ToolStripMenuItem share no base type below Component, so code that loops over both groups must
' handle each type separately.
Partial Public Class frmGlobalMenus
    Inherits System.Windows.Forms.Form
#Region "Menu/ToolStrip Item auto-generated code"

    ''' <summary>
    ''' There are eighteen MenuItem fields, numbered 13 through 30. Being Public, other forms and
    ''' modules can read or replace them directly.
    ''' </summary>
    Public WithEvents cmnuVA13 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuVA14 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuVA15 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuVA16 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuVA17 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuVA18 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuVA19 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuVA20 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuVA21 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuVA22 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuVA23 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuVA24 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuVA25 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuVA26 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuVA27 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuVA28 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuVA29 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuVA30 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' There are seven more legacy MenuItem fields, numbered 14 through 20. As MenuItem objects
    ''' they belong in a MainMenu or ContextMenu tree, not in a ToolStrip.
    ''' </summary>
    Public WithEvents cmnuN14 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuN15 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuN16 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuN17 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuN18 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuN19 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuN20 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' This is a ToolStrip-family popup. It holds ToolStripItem objects, so none of the MenuItem
    ''' fields above can be added to it.
    ''' </summary>
    Public WithEvents cmnuPSize As System.Windows.Forms.ContextMenuStrip
    ''' <summary>
    ''' There are twenty ToolStripMenuItem fields, numbered from 0 through 19, unlike the MenuItem
    ''' groups, which start at 13 and 14.
    ''' </summary>
    Public WithEvents cmnuPSize0 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents cmnuPSize1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents cmnuPSize2 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents cmnuPSize3 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents cmnuPSize4 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents cmnuPSize5 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents cmnuPSize6 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents cmnuPSize7 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents cmnuPSize8 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents cmnuPSize9 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents cmnuPSize10 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents cmnuPSize11 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents cmnuPSize12 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents cmnuPSize13 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents cmnuPSize14 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents cmnuPSize15 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents cmnuPSize16 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents cmnuPSize17 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents cmnuPSize18 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents cmnuPSize19 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' This is a single legacy MenuItem, declared after the ToolStrip items but of the older menu
    ''' type.
    ''' </summary>
    Public WithEvents cmnuFPHC15 As System.Windows.Forms.MenuItem
#End Region
End Class
