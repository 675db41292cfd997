' Gives the form one shared default instance that is built on first read and rebuilt whenever the
' stored one is missing or disposed. It also declares the events the form exposes, so subscribers
' can respond to its actions.
Option Strict Off
Option Explicit On

Partial Public Class frmTrayResults
    Inherits System.Windows.Forms.Form

#Region "New Form Code"
    '==============================
    ' New Default Instance
    '==============================
    Public Shared Property DefInstance() As frmTrayResults
        Get
            ' A form that has been closed is disposed, so this check makes the next read return a
            ' new form instead of a dead one.
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                ' The flag is True only while the constructor runs, so code that reads it can tell
                ' it is building the default instance.
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New frmTrayResults()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal value As frmTrayResults)
            ' Assigning Nothing here makes the next read build a fresh form.
            m_vb6FormDefInstance = value
        End Set
    End Property
#End Region

#Region "Event Declarations"
    '==============================
    ' Event Declarations
    '==============================
    Public Event ActivateReport As ActivateReportEventHandler
    Public Event OptChange As OptChangeEventHandler
    Public Event UpdateUnits As UpdateUnitsEventHandler
    Public Event ActivateHelp As ActivateHelpEventHandler
    Public Event SetCursor As SetCursorEventHandler
    Public Event LoadFieldAction As LoadFieldActionEventHandler
    Public Event MenuClick As MenuClickEventHandler
    Public Event DisplayWarning As DisplayWarningEventHandler
    Public Event CloseApplication As CloseApplicationEventHandler
    Public Event PrintReport As PrintReportEventHandler
    Public Event ActivateLoadings As ActivateLoadingsEventHandler
    Public Event ActivatePackings As ActivatePackingsEventHandler
    Public Event ActivateMeshpad As ActivateMeshpadEventHandler
    Public Event DisplayComment As DisplayCommentEventHandler
    Public Event EraseResults As EraseResultsEventHandler
#End Region

End Class
