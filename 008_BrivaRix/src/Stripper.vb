''' <summary>
''' Holds the data for one stripper: its name, a tray count, a base-tray number in the main tower, a
''' tray-tower flag, one TwrSection and an array of TrayPar records. The constructor sizes the array
''' to NumberOfTraysInSimFiles + 1 slots, indices 0 to that bound, all Nothing. SetNewTray
''' increments intTrNum and creates a TrayPar in that slot, so trays fill from 1 upward in call
''' order, and TrayD returns a slot with no bounds check. NumberOfTrays is stored separately, and
''' SetNewTray does not update it. SectD stays Nothing until SetNewSection or its setter supplies a
''' section.
''' </summary>
Public Class Stripper

#Region "Fields"

    Private intTrNum As Short
    Private strTwrName As String
    Private intStrTr As Short
    Private intMainTwrBasTray As Short


    Private bTwr As Boolean


    Private TrayP() As TrayPar

#End Region

#Region "For Solver"

    Public Sub New()
        ReDim TrayP(NumberOfTraysInSimFiles)

    End Sub

    Public Property NumberOfTrays() As Short
        Get
            Return intStrTr
        End Get
        Set(ByVal Value As Short)
            intStrTr = Value
        End Set
    End Property

    Public Property MainTwrBasTray() As Short
        Get
            Return intMainTwrBasTray
        End Get
        Set(ByVal Value As Short)
            intMainTwrBasTray = Value
        End Set
    End Property


    Public Property TwrName() As String
        Get
            Return strTwrName
        End Get
        Set(ByVal Value As String)
            strTwrName = Value
        End Set
    End Property

    Public Property intTrayNum() As Short
        Get
            Return intTrNum
        End Get
        Set(ByVal Value As Short)
            intTrNum = Value
        End Set
    End Property

    Private secStripper As TwrSection

    Public Property SectD() As TwrSection
        Get
            Return secStripper
        End Get
        Set(ByVal Value As TwrSection)
            secStripper = Value
        End Set
    End Property

    Public Sub SetNewSection()
        secStripper = New TwrSection
    End Sub

    ''' <summary>
    ''' The stripper's trays, numbered from 1; strp(i) is tray i.
    ''' </summary>
    Default Public ReadOnly Property TrayD(ByVal intI As Short) As TrayPar
        Get
            Return TrayP(intI)
        End Get
    End Property

    ''' <summary>
    ''' Adds the next tray; the new tray is TrayD(intTrayNum).
    ''' </summary>
    Public Sub SetNewTray()
        intTrNum = intTrNum + 1
        TrayP(intTrNum) = New TrayPar
    End Sub

    Public Property isTrayTower() As Boolean
        Get
            Return bTwr
        End Get
        Set(ByVal Value As Boolean)
            bTwr = Value
        End Set
    End Property

#End Region


End Class
