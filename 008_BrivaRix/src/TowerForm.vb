' Partial Windows form that holds a shared instance reference and running flag for all its
' instances, per-instance current section and tray indexes with a modified flag, and declares
' events for exporting, showing, saving and splitting or joining sections, which its other partial
' parts can raise for subscribed handlers.
Partial Public Class TowerForm
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "
    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
#End Region ' Windows Form Designer generated code

    Private Shared _activeInstance As TowerForm
    Private Shared _isRunning As Boolean
    Private _currentSectionIndex, _currentTrayIndex As Short
    Private _isModified As Boolean

    Public Event ExportSimTower As ExportSimTowerEventHandler
    Public Event ShowTower As ShowTowerEventHandler
    Public Event GetTraysInSection As GetTraysInSectionEventHandler
    Public Event ModifyOptions As ModifyOptionsEventHandler
    Public Event DivideSection As DivideSectionEventHandler
    Public Event JoinSections As JoinSectionsEventHandler
    Public Event SetTowerSave As SetTowerSaveEventHandler
    Public Event DisplayCuts As DisplayCutsEventHandler
    Public Event LoadSection As LoadSectionEventHandler
End Class
