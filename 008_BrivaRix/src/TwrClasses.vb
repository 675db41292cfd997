' Holds a tray-column model and the form handlers that edit it. TowerForm's handlers turn menu
' clicks, button clicks and option changes into events carrying the current section and tray
' indices. The divide and join handlers then raise ShowTower so the listener redraws. MainTwr
' keeps arrays of trays, sections and side strippers filled from index 1. Each SetNew method
' advances its counter before filling that slot. DivideSection and JoinSections reshape the
' section list and recompute the maximum-load trays of each section they touch. SimCase holds the
' towers, streams and cuts of one case, with find-or-add lookups by name.
Partial Public Class TowerForm
    Inherits System.Windows.Forms.Form
#Region "Declarations"
#End Region
#Region "Library defined properties and generated interprocess communication events"
    Public Delegate Sub ShowTowerEventHandler(ByVal intTwrIndex As Short)
    Public Delegate Sub DivideSectionEventHandler(ByVal intSketchIndex As Short, _
            ByVal intSectionIndex As Short, _
            ByVal intNumberOfTraysUp As Short)
    Public Delegate Sub ExportSimTowerEventHandler(ByVal intTwrIndex As Short)
    ''' <summary>
    ''' The ByRef count lets the listener hand the number of trays back to the raiser.
    ''' </summary>
    Public Delegate Sub GetTraysInSectionEventHandler(ByVal intTwrIndex As Short, _
            ByVal intSectionIndex As Short, _
            ByRef intTraysInSection As Short)
    Public Delegate Sub JoinSectionsEventHandler(ByVal intSketchIndex As Short, _
            ByVal intUpperSectionIndex As Short)
    Public Delegate Sub LoadSectionEventHandler(ByVal intSketchIndex As Short, _
            ByVal mintSectionIndex As Short)
    ''' <summary>
    ''' The four ByRef flags are outputs: the listener sets which actions are allowed for the
    ''' section.
    ''' </summary>
    Public Delegate Sub ModifyOptionsEventHandler(ByVal mintTowerIndex As Short, _
            ByVal mintSectionIndex As Short, _
            ByRef isJoinUp As Boolean, _
            ByRef isJoinDown As Boolean, _
            ByRef isDivide As Boolean, _
            ByRef isReflux As Boolean)
    Public Delegate Sub SetTowerSaveEventHandler(ByVal intSketchIndex As Short, _
            ByVal isTrays As Boolean)
    Public Delegate Sub DisplayCutsEventHandler(ByVal intSketchIndex As Short)
    ''' <summary>
    ''' Val reads only the leading number of the combo text, so non-numeric text gives 0 and "5
    ''' trays" gives 5. CShort then narrows that value for the event.
    ''' </summary>
    Private Sub RaiseDivideSection(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAddSectionOK.Click
        'Divide a section
        RaiseEvent DivideSection(Me._currentSectionIndex, Me._currentTrayIndex, CShort(Val(Me.cboUTrays.Text)))
        ' The new-section panel is hidden before ShowTower is raised.
        Me.fraNewSection.Visible = False
        RaiseEvent ShowTower(Me._currentSectionIndex)
    End Sub
    ''' <summary>
    ''' JoinSections takes the upper section of the pair. Joining up therefore passes one less than
    ''' the current index: with current index 3, up joins 2 and 3, while down joins 3 and 4.
    ''' </summary>
    Private Sub RaiseJoinSectionsUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnuJoinUp.Click
        ' Joint selected section to the upper section
        RaiseEvent JoinSections(Me._currentSectionIndex, Me._currentTrayIndex - 1)
        RaiseEvent ShowTower(Me._currentSectionIndex)
    End Sub
    Private Sub RaiseJoinSectionsDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnuJoinDown.Click
        'Join selected section to the lower section
        RaiseEvent JoinSections(Me._currentSectionIndex, Me._currentTrayIndex)
        RaiseEvent ShowTower(Me._currentSectionIndex)
    End Sub
    Private Sub RaiseSetTowerSaveFirst(ByVal sender As Object, ByVal e As System.EventArgs) Handles optPack.CheckedChanged
        ' CheckedChanged also fires when an option is unchecked, so only the option being
        ' checked raises SetTowerSave.
        If Me.optPack.Checked Then RaiseEvent SetTowerSave(Me._currentSectionIndex, False)
    End Sub
    ''' <summary>
    ''' Same pattern as optPack: checking optTray sends True and checking optPack sends False.
    ''' </summary>
    Private Sub RaiseSetTowerSaveSecond(ByVal sender As Object, ByVal e As System.EventArgs) Handles optTray.CheckedChanged
        If Me.optTray.Checked Then RaiseEvent SetTowerSave(Me._currentSectionIndex, True)
    End Sub
    Private Sub RaiseDisplayCuts(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCutNames.SelectedIndexChanged
        'Show the selected cut
        RaiseEvent DisplayCuts(Me._currentSectionIndex)
    End Sub
    ''' <summary>
    ''' Write-only; the value is stored in the _isModified field.
    ''' </summary>
    Public WriteOnly Property isSimFile() As Boolean
        Set(ByVal value As Boolean)
            Me._isModified = value
        End Set
    End Property
    Private Sub RaiseLoadSection(ByVal sender As Object, ByVal e As System.EventArgs) Handles ActionMenuItem.Click
        'Add a section
        RaiseEvent LoadSection(Me._currentSectionIndex, Me._currentTrayIndex)
    End Sub
#End Region
    ''' <summary>
    ''' Replaces the shared _activeInstance for every caller.
    ''' </summary>
    Public Shared WriteOnly Property DefInstance() As TowerForm
        Set(ByVal Value As TowerForm)
            _activeInstance = Value
        End Set
    End Property
End Class
''' <summary>
''' One tower: its trays, sections and side strippers, each in a fixed-size array filled from index
''' 1.
''' </summary>
Public Class MainTwr
#Region " Aspen Variables "
    Private mstrTwrName As String
    Private mstrTwrType As String
    ''' <summary>
    ''' The add methods never update this counter; intTrayNum tracks the filled tray slots.
    ''' </summary>
    Private mintNumberOfTrays As Short
    Private mintNumberOfSections As Short
    ''' <summary>
    ''' SetNewStripper advances intStripperNum, not this value.
    ''' </summary>
    Private mintNumberOfStrippers As Short
    Private misReflux As Boolean
    Private misTrayTower As Boolean
    Private mStripperD() As Stripper
    Private mintStripperNum As Short
    ''' <summary>
    ''' Indexed by tray number; SetMaxLoadTrays reads tray loads from here by a section's first and
    ''' last tray numbers.
    ''' </summary>
    Private mTrayD() As TrayPar
    ''' <summary>
    ''' Sized by the maximum tray count.
    ''' </summary>
    Private mSectD() As TwrSection
    Private mintTrayNum As Short
#End Region
#Region " Aspen property assignment "
    ''' <summary>
    ''' As the default property, tower(i) returns stripper i.
    ''' </summary>
    Default Public ReadOnly Property StripperD(ByVal intI As Short) As Stripper
        Get
            StripperD = mStripperD(intI)
        End Get
    End Property
    Public Property NumberOfTrays() As Short
        Get
            NumberOfTrays = mintNumberOfTrays
        End Get
        Set(ByVal Value As Short)
            mintNumberOfTrays = Value
        End Set
    End Property
    Public Property NumberOfSections() As Short
        Get
            NumberOfSections = mintNumberOfSections
        End Get
        Set(ByVal Value As Short)
            mintNumberOfSections = Value
        End Set
    End Property
    Public Property NumberOfStrippers() As Short
        Get
            NumberOfStrippers = mintNumberOfStrippers
        End Get
        Set(ByVal Value As Short)
            mintNumberOfStrippers = Value
        End Set
    End Property
    Public Property intStripperNum() As Short
        Get
            intStripperNum = mintStripperNum
        End Get
        Set(ByVal Value As Short)
            mintStripperNum = Value
        End Set
    End Property
    Public Property intTrayNum() As Short
        Get
            intTrayNum = mintTrayNum
        End Get
        Set(ByVal Value As Short)
            mintTrayNum = Value
        End Set
    End Property
    Public ReadOnly Property TrayD(ByVal intI As Short) As TrayPar
        Get
            ' An index above the maximum returns Nothing instead of raising an error.
            If intI <= SimConstants.intMAX_TRAYS_IN_TWR Then
                TrayD = mTrayD(intI)
            End If
        End Get
    End Property
    Public ReadOnly Property SectD(ByVal intI As Short) As TwrSection
        Get
            SectD = mSectD(intI)
        End Get
    End Property
    Public Property TwrName() As String
        Get
            TwrName = mstrTwrName
        End Get
        Set(ByVal Value As String)
            mstrTwrName = Value
        End Set
    End Property
    Public Property TwrType() As String
        Get
            TwrType = mstrTwrType
        End Get
        Set(ByVal Value As String)
            mstrTwrType = Value
        End Set
    End Property
    Public Property isReflux() As Boolean
        Get
            isReflux = misReflux
        End Get
        Set(ByVal Value As Boolean)
            misReflux = Value
        End Set
    End Property
    Public Property isTrayTower() As Boolean
        Get
            isTrayTower = misTrayTower
        End Get
        Set(ByVal Value As Boolean)
            misTrayTower = Value
        End Set
    End Property
#End Region
#Region " Building "
    Public Sub New()
        ' ReDim n makes elements 0 to n. Because counters are incremented before use, slot 0 stays
        ' unused and slots 1 to the maximum hold data.
        ReDim mTrayD(SimConstants.intMAX_TRAYS_IN_TWR)
        ReDim mSectD(SimConstants.intMAX_TRAYS_IN_TWR)
        ReDim mStripperD(SimConstants.intMAX_STRIPPERS)
    End Sub
    ''' <summary>
    ''' Adds the next tray; the new tray is TrayD(intTrayNum).
    ''' </summary>
    Public Sub SetNewTray()
        ' Incrementing first puts the first tray at index 1 and keeps intTrayNum equal to the tray
        ' count.
        mintTrayNum = mintTrayNum + 1
        mTrayD(mintTrayNum) = New TrayPar()
    End Sub
    ''' <summary>
    ''' Adds the next section; the new section is SectD(NumberOfSections).
    ''' </summary>
    Public Sub SetNewSection()
        mintNumberOfSections = mintNumberOfSections + 1
        mSectD(mintNumberOfSections) = New TwrSection()
    End Sub
    ''' <summary>
    ''' Adds the next side stripper; the new stripper is StripperD(intStripperNum).
    ''' </summary>
    Public Sub SetNewStripper()
        mintStripperNum = mintStripperNum + 1
        mStripperD(mintStripperNum) = New Stripper()
    End Sub
    ''' <summary>
    ''' Splits section intSect: its top intTraysUp trays stay in it and the rest become a new
    ''' section below it. The streams that enter or leave at the top (liquid feeds, vapour
    ''' product, pumparound return) stay above; the others go below.
    ''' </summary>
    Public Sub DivideSection(ByVal intSect As Short, ByVal intTraysUp As Short)
        Dim intI As Short
        Dim sectUp As TwrSection = mSectD(intSect)
        Dim sectDown As New TwrSection()
        ' The lower part must get at least one tray. For a section with trays 5 to 12 the limit is
        ' 12 - 5 = 7, so intTraysUp runs from 1 to 7.
        If intTraysUp < 1 Or intTraysUp > sectUp.intLastTray - sectUp.intFirstTray Then Exit Sub
        ' Moves every later section down one slot, working from the bottom up so no entry is
        ' overwritten before it is copied.
        For intI = mintNumberOfSections To intSect + 1 Step -1
            mSectD(intI + 1) = mSectD(intI)
        Next
        ' The new lower section goes straight after the one being split.
        mSectD(intSect + 1) = sectDown
        mintNumberOfSections = mintNumberOfSections + 1
        With sectDown
            .intType = sectUp.intType
            ' For trays 5 to 12 with intTraysUp 3, the lower section gets 8 to 12 and the upper
            ' section keeps 5 to 7.
            .intFirstTray = sectUp.intFirstTray + intTraysUp
            .intLastTray = sectUp.intLastTray
            ' The lower section takes over the side draws, feeds and heat stream, which the upper
            ' section clears below.
            .VapFeedName = sectUp.VapFeedName
            .LiqProductName = sectUp.LiqProductName
            .StripProdName = sectUp.StripProdName
            .StripFeedName = sectUp.StripFeedName
            .WaterStrName = sectUp.WaterStrName
            .isPumparoundOut = sectUp.isPumparoundOut
            .isHeatStream = sectUp.isHeatStream
        End With
        With sectUp
            .intLastTray = sectDown.intFirstTray - 1
            .VapFeedName = ""
            .LiqProductName = ""
            .StripProdName = ""
            .StripFeedName = ""
            .WaterStrName = ""
            .isPumparoundOut = False
            .isPumparoundDown = False
            .isHeatStream = False
        End With
        ' Both halves are recomputed because their tray ranges changed.
        SetMaxLoadTrays(sectUp)
        SetMaxLoadTrays(sectDown)
    End Sub
    ''' <summary>
    ''' Joins section intUpperSect with the section below it into one.
    ''' </summary>
    Public Sub JoinSections(ByVal intUpperSect As Short)
        Dim intI As Short
        ' The last section has nothing below it to join, so it and out-of-range indices are
        ' ignored.
        If intUpperSect < 1 Or intUpperSect >= mintNumberOfSections Then Exit Sub
        Dim sectUp As TwrSection = mSectD(intUpperSect)
        Dim sectDown As TwrSection = mSectD(intUpperSect + 1)
        With sectUp
            .intLastTray = sectDown.intLastTray
            ' The merged section keeps the larger type value of the two.
            If sectDown.intType > .intType Then .intType = sectDown.intType
            ' A name from the lower section replaces the upper one only when the lower section
            ' actually has that stream.
            If sectDown.isVapFeed Then .VapFeedName = sectDown.VapFeedName
            If sectDown.isLiqProduct Then .LiqProductName = sectDown.LiqProductName
            If sectDown.StripProdName <> "" Then .StripProdName = sectDown.StripProdName
            If sectDown.isStripFeed Then .StripFeedName = sectDown.StripFeedName
            If sectDown.WaterStrName <> "" Then .WaterStrName = sectDown.WaterStrName
            ' The flags are ORed, so the merged section keeps any flag set on either part.
            .isPumparoundOut = .isPumparoundOut Or sectDown.isPumparoundOut
            .isPumparoundDown = .isPumparoundDown Or sectDown.isPumparoundDown
            .isHeatStream = .isHeatStream Or sectDown.isHeatStream
        End With
        ' Later sections move up one slot to close the gap left by the absorbed section.
        For intI = intUpperSect + 1 To mintNumberOfSections - 1
            mSectD(intI) = mSectD(intI + 1)
        Next
        ' The vacated last slot is cleared so that it no longer holds a second reference to a live
        ' section.
        mSectD(mintNumberOfSections) = Nothing
        mintNumberOfSections = mintNumberOfSections - 1
        ' Only the merged section needs recomputing; the moved sections keep their tray ranges.
        SetMaxLoadTrays(sectUp)
    End Sub
    ''' <summary>
    ''' Finds the trays with the highest liquid and vapour loads of a section by the import's rule:
    ''' a bottom load above the load entering the section, not on its last tray, and the vapour
    ''' tray not the liquid tray; 0 means none.
    ''' </summary>
    Private Sub SetMaxLoadTrays(ByVal sect As TwrSection)
        ' The two tray variables start at 0, which stays the result when no tray beats the
        ' entering load.
        Dim intTray, intMaxLiqTray, intMaxVapTray As Short
        ' Starting from the first tray's top loads means a tray counts only when its bottom load
        ' exceeds what enters the section. The strict > keeps the higher tray on ties.
        Dim dblMaxLiq As Double = mTrayD(sect.intFirstTray).TopLiqLoad
        Dim dblMaxVap As Double = mTrayD(sect.intFirstTray).TopVapLoad
        For intTray = sect.intFirstTray To sect.intLastTray
            If mTrayD(intTray).BtmLiqLoad > dblMaxLiq Then
                dblMaxLiq = mTrayD(intTray).BtmLiqLoad
                intMaxLiqTray = intTray
            End If
            If mTrayD(intTray).BtmVapLoad > dblMaxVap Then
                dblMaxVap = mTrayD(intTray).BtmVapLoad
                intMaxVapTray = intTray
            End If
        Next
        ' Example: trays 5 to 8 with top liquid 10 and bottom liquid 12, 15, 14, 9 gives tray 6,
        ' which is kept because 6 < 8. A maximum on tray 8 would become 0.
        If intMaxLiqTray >= sect.intLastTray Then intMaxLiqTray = 0
        ' When no tray beats either load, both values are 0 and the equality test leaves them 0.
        If intMaxVapTray >= sect.intLastTray Or intMaxVapTray = intMaxLiqTray Then intMaxVapTray = 0
        sect.intTrayWithMaxLiquid = intMaxLiqTray
        sect.intTrayWithMaxVapor = intMaxVapTray
    End Sub
#End Region
End Class
''' <summary>
''' One case: its towers, streams and cuts, each kept in an array indexed from 1 with its own count.
''' </summary>
Public Class SimCase
#Region " Aspen Variables "
    Private mintNumberOfTowers As Short
    Private mintNumberOfStreams As Short
    Private mTowerP() As MainTwr
    Private mStreamP() As StreamPar
    ''' <summary>
    ''' Sized by the number of cuts kept in sim files rather than by a tower or stream limit.
    ''' </summary>
    Private CutD() As CutParameters
    Private mintNumberOfCuts As Short
    Private mintTempUnitID As Short
    Private mintPresUnitID As Short
    Private mintMasrUnitID As Short
    Private mintDensUnitID As Short
#End Region
#Region " Aspen property assignments "
    Default Public ReadOnly Property TowerP(ByVal intI As Short) As MainTwr
        Get
            TowerP = mTowerP(intI)
        End Get
    End Property
    Public Property intNumberOfTowers() As Short
        Get
            intNumberOfTowers = mintNumberOfTowers
        End Get
        Set(ByVal Value As Short)
            mintNumberOfTowers = Value
        End Set
    End Property
    Public Property intNumberOfStreams() As Short
        Get
            intNumberOfStreams = mintNumberOfStreams
        End Get
        Set(ByVal Value As Short)
            mintNumberOfStreams = Value
        End Set
    End Property
    Public Property intTempUnitID() As Short
        Get
            intTempUnitID = mintTempUnitID
        End Get
        Set(ByVal Value As Short)
            mintTempUnitID = Value
        End Set
    End Property
    Public Property intPresUnitID() As Short
        Get
            intPresUnitID = mintPresUnitID
        End Get
        Set(ByVal Value As Short)
            mintPresUnitID = Value
        End Set
    End Property
    Public Property intMasrUnitID() As Short
        Get
            intMasrUnitID = mintMasrUnitID
        End Get
        Set(ByVal Value As Short)
            mintMasrUnitID = Value
        End Set
    End Property
    Public Property intDensUnitID() As Short
        Get
            intDensUnitID = mintDensUnitID
        End Get
        Set(ByVal Value As Short)
            mintDensUnitID = Value
        End Set
    End Property
    Public ReadOnly Property StreamP(ByVal intI As Short) As StreamPar
        Get
            StreamP = mStreamP(intI)
        End Get
    End Property
    ''' <summary>
    ''' Returns the 1-based index of the stream whose trimmed name matches. If none matches, it
    ''' returns 0, or appends a new stream and returns its index when isSetAsNew is True.
    ''' </summary>
    Public Function intFindStream(ByVal StreamName As String, Optional ByVal isSetAsNew As Boolean = False) As Short
        Dim J As Short
        For J = 1 To Me.intNumberOfStreams
            ' A blank name never matches, so with isSetAsNew each call for a blank name adds
            ' another stream.
            If Len(Trim(StreamName)) > 0 Then
                If Trim(StreamP(J).StreamName) = Trim(StreamName) Then
                    intFindStream = J
                    Exit Function
                End If
            End If
        Next J
        If isSetAsNew Then
            mintNumberOfStreams = mintNumberOfStreams + 1
            mStreamP(mintNumberOfStreams) = New StreamPar()
            ' The new stream stores the name untrimmed; later lookups still match because both
            ' sides are trimmed.
            StreamP(mintNumberOfStreams).StreamName = StreamName
            intFindStream = mintNumberOfStreams
        Else
            intFindStream = 0
        End If
    End Function
    ''' <summary>
    ''' Works like intFindStream, except that cut names are compared exactly, without trimming, and
    ''' a blank name can match.
    ''' </summary>
    Public Function intFindCut(ByVal CutName As String, Optional ByVal isSetAsNew As Boolean = False) As Short
        Dim J As Short

        For J = 1 To Me.intNumberOfCuts
            If CutX(J).CutName = CutName Then
                intFindCut = J
                Exit Function
            End If
        Next J
        If isSetAsNew Then
            mintNumberOfCuts = mintNumberOfCuts + 1
            CutD(mintNumberOfCuts) = New CutParameters()
            CutX(mintNumberOfCuts).CutName = CutName
            intFindCut = mintNumberOfCuts
        Else
            intFindCut = 0
        End If
    End Function
    Public Property intNumberOfCuts() As Short
        Get
            intNumberOfCuts = mintNumberOfCuts
        End Get
        Set(ByVal Value As Short)
            mintNumberOfCuts = Value
        End Set
    End Property
    Public ReadOnly Property CutX(ByVal intI As Short) As CutParameters
        Get
            CutX = CutD(intI)
        End Get
    End Property
#End Region
#Region " Building "
    Public Sub New()
        ReDim mTowerP(SimConstants.intMAX_TOWERS)
        ReDim mStreamP(SimConstants.intMAX_STREAMS)
        ' Gives cut slots 0 to NumberOfCutsInSimFiles; intFindCut fills them from 1.
        ReDim CutD(SimConstants.NumberOfCutsInSimFiles)
    End Sub
    ''' <summary>
    ''' Adds an empty tower after the last one; the new tower is TowerP(intNumberOfTowers).
    ''' </summary>
    Public Sub SetNewTower()
        ' The count is advanced first, so towers occupy indices 1 and up.
        mintNumberOfTowers = mintNumberOfTowers + 1
        mTowerP(mintNumberOfTowers) = New MainTwr()
    End Sub
#End Region
End Class
