Option Strict Off
Option Explicit On
Imports System.Windows.Forms
Partial Public Class frmEfficME
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "
    ''' <summary>
    ''' Typed as the IContainer interface, so any container implementation can be assigned. It is
    ''' Private, unlike the Public controls below.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
	''' <summary>
	''' ToolTip1 is Public and not WithEvents. Its events therefore cannot be bound with Handles
	''' clauses, and any class holding the form can reach it directly.
	''' </summary>
	Public ToolTip1 As System.Windows.Forms.ToolTip
	''' <summary>
	''' Seventeen cumulative-weight boxes numbered 16 down to 0. They are WithEvents, so their
	''' events can be bound with Handles clauses, unlike ToolTip1. Being Public, they can also be
	''' read or written by any class holding the form.
	''' </summary>
	Public WithEvents txtCumWeight16 As System.Windows.Forms.TextBox
	Public WithEvents txtCumWeight15 As System.Windows.Forms.TextBox
	Public WithEvents txtCumWeight14 As System.Windows.Forms.TextBox
	Public WithEvents txtCumWeight13 As System.Windows.Forms.TextBox
	Public WithEvents txtCumWeight12 As System.Windows.Forms.TextBox
	Public WithEvents txtCumWeight11 As System.Windows.Forms.TextBox
	Public WithEvents txtCumWeight10 As System.Windows.Forms.TextBox
	Public WithEvents txtCumWeight9 As System.Windows.Forms.TextBox
	Public WithEvents txtCumWeight8 As System.Windows.Forms.TextBox
	Public WithEvents txtCumWeight7 As System.Windows.Forms.TextBox
	Public WithEvents txtCumWeight6 As System.Windows.Forms.TextBox
	Public WithEvents txtCumWeight5 As System.Windows.Forms.TextBox
	Public WithEvents txtCumWeight4 As System.Windows.Forms.TextBox
	Public WithEvents txtCumWeight3 As System.Windows.Forms.TextBox
	Public WithEvents txtCumWeight2 As System.Windows.Forms.TextBox
	Public WithEvents txtCumWeight1 As System.Windows.Forms.TextBox
	Public WithEvents txtCumWeight0 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' These are also seventeen boxes over the same 0 to 16 range as the txtCumWeight boxes, so
    ''' each diameter box has a weight box with the same suffix number. Code that walks one set by
    ''' index can use the same index for the other.
    ''' </summary>
    Public WithEvents txtDropDiameter16 As System.Windows.Forms.TextBox
	Public WithEvents txtDropDiameter15 As System.Windows.Forms.TextBox
	Public WithEvents txtDropDiameter14 As System.Windows.Forms.TextBox
	Public WithEvents txtDropDiameter13 As System.Windows.Forms.TextBox
	Public WithEvents txtDropDiameter12 As System.Windows.Forms.TextBox
	Public WithEvents txtDropDiameter11 As System.Windows.Forms.TextBox
	Public WithEvents txtDropDiameter10 As System.Windows.Forms.TextBox
	Public WithEvents txtDropDiameter9 As System.Windows.Forms.TextBox
	Public WithEvents txtDropDiameter8 As System.Windows.Forms.TextBox
	Public WithEvents txtDropDiameter7 As System.Windows.Forms.TextBox
	Public WithEvents txtDropDiameter6 As System.Windows.Forms.TextBox
	Public WithEvents txtDropDiameter5 As System.Windows.Forms.TextBox
	Public WithEvents txtDropDiameter4 As System.Windows.Forms.TextBox
	Public WithEvents txtDropDiameter3 As System.Windows.Forms.TextBox
	Public WithEvents txtDropDiameter2 As System.Windows.Forms.TextBox
	Public WithEvents txtDropDiameter1 As System.Windows.Forms.TextBox
	Public WithEvents txtDropDiameter0 As System.Windows.Forms.TextBox
#End Region

#Region " Private Class Variables"

    ''' <summary>
    ''' Also Shared, so this is one flag for every frmEfficME, not a per-instance setting.
    ''' </summary>
    Private Shared m_InitializingDefInstance As Boolean

#End Region

#Region " Public Events"

    ''' <summary>
    ''' The event's parameter list is fixed by the DisplayGraphFrameEventHandler delegate. Only
    ''' frmEfficME's own code can raise it with RaiseEvent. Outside classes can subscribe through
    ''' AddHandler or a WithEvents field, but they cannot raise it.
    ''' </summary>
    Public Event DisplayGraphFrame As DisplayGraphFrameEventHandler

#End Region

End Class
