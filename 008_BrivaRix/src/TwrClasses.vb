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
    Public Delegate Sub GetTraysInSectionEventHandler(ByVal intTwrIndex As Short, _
            ByVal intSectionIndex As Short, _
            ByRef intTraysInSection As Short)
    Public Delegate Sub JoinSectionsEventHandler(ByVal intSketchIndex As Short, _
            ByVal intUpperSectionIndex As Short)
    Public Delegate Sub LoadSectionEventHandler(ByVal intSketchIndex As Short, _
            ByVal mintSectionIndex As Short)
    Public Delegate Sub ModifyOptionsEventHandler(ByVal mintTowerIndex As Short, _
            ByVal mintSectionIndex As Short, _
            ByRef isJoinUp As Boolean, _
            ByRef isJoinDown As Boolean, _
            ByRef isDivide As Boolean, _
            ByRef isReflux As Boolean)
    Public Delegate Sub SetTowerSaveEventHandler(ByVal intSketchIndex As Short, _
            ByVal isTrays As Boolean)
    Public Delegate Sub DisplayCutsEventHandler(ByVal intSketchIndex As Short)
    Private Sub RaiseDivideSection(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAddSectionOK.Click
        'Divide a section
        RaiseEvent DivideSection(Me._currentSectionIndex, Me._currentTrayIndex, CShort(Val(Me.cboUTrays.Text)))
        ' RaiseEvent runs the handlers before returning, so the panel is still visible while
        ' DivideSection is handled.
        Me.fraNewSection.Visible = False
    End Sub
    Private Sub RaiseJoinSectionsUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnuJoinUp.Click
        ' Joint selected section to the upper section
        RaiseEvent JoinSections(Me._currentSectionIndex, Me._currentTrayIndex - 1)
    End Sub
    Private Sub RaiseJoinSectionsDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnuJoinDown.Click
        'Join selected section to the lower section
        RaiseEvent JoinSections(Me._currentSectionIndex, Me._currentTrayIndex)
    End Sub
    Private Sub RaiseSetTowerSaveFirst(ByVal sender As Object, ByVal e As System.EventArgs) Handles optPack.CheckedChanged
        ' CheckedChanged also fires when an option is unchecked, so switching between packing and
        ' trays raises SetTowerSave twice, once with each value.
        RaiseEvent SetTowerSave(Me._currentSectionIndex, False)
    End Sub
    Private Sub RaiseSetTowerSaveSecond(ByVal sender As Object, ByVal e As System.EventArgs) Handles optTray.CheckedChanged
        RaiseEvent SetTowerSave(Me._currentSectionIndex, True)
    End Sub
    Private Sub RaiseDisplayCuts(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCutNames.SelectedIndexChanged
        'Show the selected cut
        RaiseEvent DisplayCuts(Me._currentSectionIndex)
    End Sub
    Public WriteOnly Property isSimFile() As Boolean
        Set(ByVal value As Boolean)
            Me._isModified = value
        End Set
    End Property
    Private Sub RaiseLoadSection(ByVal sender As Object, ByVal e As System.EventArgs) Handles ua.Click
        'Add a section
        RaiseEvent LoadSection(Me._currentSectionIndex, Me._currentTrayIndex)
    End Sub
#End Region
    ''' <summary>
    ''' Shared across all forms, so setting it replaces any earlier instance.
    ''' </summary>
    Public Shared WriteOnly Property DefInstance() As TowerForm
        Set(ByVal Value As TowerForm)
            _activeInstance = Value
        End Set
    End Property
End Class
Public Class MainTwr
#Region " Aspen Variables "
    Private mstrTwrName As String
    Private mstrTwrType As String
    Private mintNumberOfTrays As Short
    Private mintNumberOfSections As Short
    Private mintNumberOfStrippers As Short
    Private misReflux As Boolean
    Private misTrayTower As Boolean
    Private mStripperD() As Stripper
    Private mintStripperNum As Short
    Private mTrayD() As TrayPar
    Private mSectD() As TwrSection
    Private mintTrayNum As Short
#End Region
#Region " Aspen property assignment "
    Default Public ReadOnly Property StripperD(ByVal intI As Short) As Stripper
        Get
            StripperD = mStripperD(intI)
        End Get
    End Property
    ''' <summary>
    ''' Setting a count here does not resize mTrayD, mSectD or mStripperD.
    ''' </summary>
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
            ' Only the upper bound is checked. Past intMAX_TRAYS_IN_TWR this returns Nothing
            ' instead of throwing, while a negative index still fails in the array.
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
End Class
Public Class SimCase
#Region " Aspen Variables "
    Private mintNumberOfTowers As Short
    Private mintNumberOfStreams As Short
    Private mTowerP() As MainTwr
    Private mStreamP() As StreamPar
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
    ''' <summary>
    ''' Setting the count does not resize mStreamP. A count above the filled slots makes
    ''' intFindStream read slots that hold no stream.
    ''' </summary>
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
    Public Function intFindStream(ByVal StreamName As String, Optional ByVal isSetAsNew As Boolean = False) As Short
        Dim J As Short
        ' Streams are numbered from 1, and 0 is returned for "not found", so slot 0 is never used.
        ' A blank or all-space name never matches here, so with isSetAsNew each call with a blank
        ' name adds another stream.
        For J = 1 To Me.intNumberOfStreams
            If Len(Trim(StreamName)) > 0 Then
                ' Both sides are trimmed, so " Feed " finds a stream stored as "Feed". A new
                ' stream keeps the name exactly as passed in, spaces included.
                If Trim(StreamP(J).StreamName) = Trim(StreamName) Then
                    intFindStream = J
                    Exit Function
                End If
            End If
        Next J
        If isSetAsNew Then
            ' mStreamP must already have a slot at the new count. Nothing here grows the array.
            mintNumberOfStreams = mintNumberOfStreams + 1
            mStreamP(mintNumberOfStreams) = New StreamPar()
            StreamP(mintNumberOfStreams).StreamName = StreamName
            intFindStream = mintNumberOfStreams
        Else
            intFindStream = 0
        End If
    End Function
    Public Function intFindCut(ByVal CutName As String, Optional ByVal isSetAsNew As Boolean = False) As Short
        Dim J As Short

        For J = 1 To Me.intNumberOfCuts
            ' Unlike intFindStream, cut names are compared without trimming, and a blank name can
            ' match a cut stored with a blank name.
            If CutX(J).CutName = CutName Then
                intFindCut = J
                Exit Function
            End If
        Next J
        If isSetAsNew Then
            ' CutD must already have a slot at the new count. The new cut gets the next number
            ' after the current count.
            mintNumberOfCuts = mintNumberOfCuts + 1
            CutD(mintNumberOfCuts) = New CutParameters()
            CutX(mintNumberOfCuts).CutName = CutName
            intFindCut = mintNumberOfCuts
        Else
            intFindCut = 0
        End If
    End Function
    ''' <summary>
    ''' Setting the count does not resize CutD. intFindCut relies on every slot up to this count
    ''' holding a cut.
    ''' </summary>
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
End Class
