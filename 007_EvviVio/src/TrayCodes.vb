Option Strict Off
Option Explicit On

#Region "Codes the tray forms send"
''' <summary>
''' Codes frmOpt sends to its owner: the key actions the other tray forms send (73 key down, 72
''' key press), the load-field code of the tray values (7, as frmTrayDetails sends), and the two
''' requests to load the default flood limits or the default downcomer areas.
''' </summary>
Public Enum feOptions
    ACTION_KEYPRESS = 72
    ACTION_KEYDOWN = 73
    LOAD_FIELD = 7
    ACTION_DOWNLOAD_DEFAULT_FLOOD_LIMIT = 1
    ACTION_DOWNLOAD_DEFAULT_DCAREA = 2
End Enum

''' <summary>
''' Character codes frmTrayDesign sends with UpdateUnits: "1" for the English system and "0" for
''' metric, default and custom units, as frmTrayResults sends them.
''' </summary>
Public Enum UnitSystemCode
    DSN_System = 49
    DSN_Metric = 48
    DSN_DEFAULT = 48
    DSN_Custom = 48
End Enum
#End Region
