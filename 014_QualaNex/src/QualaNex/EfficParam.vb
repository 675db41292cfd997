' Holds the inputs and results of one efficiency calculation. It stores a process number, mist
' loads, per-index device and bed settings and display text, plus a 37-row table of droplet
' diameters with inlet and outlet cumulative weights, gas velocity and calculated efficiency.
' Apart from SetDefaultTabs and intLastDia, every member is a get/set wrapper over a private field
' or array. An index outside an array's bounds throws rather than being clamped. SetDefaultTabs
' picks its default rows from intProcessID, so that value must be set first, and intLastDia then
' finds where the filled rows end.
Namespace QualaNex
Partial Public Class EfficParam
    Private sngEfficiency As Double
    Private sngDiaAtEfficiency() As Double
    Private shtProcessID As Short
    Private dblDropDiaF() As Double
    ''' <summary>
    ''' Indexes 0 to 36 give 37 rows. The other per-row tables use the same bound, so one index
    ''' names the same row in each, and SetDefaultTabs and intLastDia both loop up to 36.
    ''' </summary>
    Private dblDropDia(36) As Double
    Private blnIsDropDiaF(36) As Boolean
    ''' <summary>
    ''' SetDefaultTabs writes rows 0 to 36 of this array, so an array of at least 37 elements must
    ''' be assigned to it before that call.
    ''' </summary>
    Private dblInCumWtF() As Double
    Private dblOutCumWt(36) As Double
    Private blnIsInCumWtF(36) As Boolean
    Private dblCalcEff(36) As Double
    Private dblOCumWt(36) As Double
    Private dblGVeloc(36) As Double
    Private shtDeviceID() As Short
    Private shtWashOption() As Short
    Private shtBasicStyle() As Short
    Private sngMeshThickIn() As Double
    ''' <summary>
    ''' Four entries, indexes 0 to 3, reached through the default property MistLoadDesign; the two
    ''' arrays below hold three entries each, indexes 0 to 2.
    ''' </summary>
    Private sngMistLoadD(3) As Double
    Private sngMistLoadI(2) As Double
    Private sngMistLoadN(2) As Double
    Private sngOutMistLoad As Double
    ''' <summary>
    ''' Like the other arrays declared here without a size, this one holds no elements until an
    ''' array is assigned to it, so its indexed property works only for indexes inside that array.
    ''' </summary>
    Private sngBedThickIn() As Double
    Private sngGasVelocity() As Double
    Private sngFiberDia() As Double
    Private sngBedDensity() As Double
    Private sngCorrFactor() As Double
    Private strStyle As String
    Private strPrintStyle As String
    Private strVelocity As String
    Private strGraph As String
    Private blnIsEfficModel As Boolean
    Private blnIsParametric As Boolean
    Private sngMaxDia100Mic() As Double

    Public Property Efficiency() As Double
        Get
            Return sngEfficiency
        End Get
        Set(ByVal Value As Double)
            sngEfficiency = Value
        End Set
    End Property

    ''' <summary>
    ''' Being Default, it lets a caller write obj(2) in place of obj.MistLoadDesign(2); valid
    ''' indexes are 0 to 3, and any other index throws IndexOutOfRangeException.
    ''' </summary>
    Default Public Property MistLoadDesign(ByVal intIndex As Short) As Double
        Get
            Return sngMistLoadD(intIndex)
        End Get
        Set(ByVal Value As Double)
            sngMistLoadD(intIndex) = Value
        End Set
    End Property

    Public Property MistLoadMin(ByVal intIndex As Short) As Double
        Get
            Return sngMistLoadI(intIndex)
        End Get
        Set(ByVal Value As Double)
            sngMistLoadI(intIndex) = Value
        End Set
    End Property

    Public Property MistLoadMax(ByVal intIndex As Short) As Double
        Get
            Return sngMistLoadN(intIndex)
        End Get
        Set(ByVal Value As Double)
            sngMistLoadN(intIndex) = Value
        End Set
    End Property

    Public Property OutletMistLoad() As Double
        Get
            Return sngOutMistLoad
        End Get
        Set(ByVal Value As Double)
            sngOutMistLoad = Value
        End Set
    End Property

    Public Property BedThicknessIn(ByVal intIndex As Short) As Double
        Get
            Return sngBedThickIn(intIndex)
        End Get
        Set(ByVal Value As Double)
            sngBedThickIn(intIndex) = Value
        End Set
    End Property

    Public Property MeshThicknessIn(ByVal intIndex As Short) As Double
        Get
            Return sngMeshThickIn(intIndex)
        End Get
        Set(ByVal Value As Double)
            sngMeshThickIn(intIndex) = Value
        End Set
    End Property

    Public Property GasVelocityFtS(ByVal intIndex As Short) As Double
        Get
            Return sngGasVelocity(intIndex)
        End Get
        Set(ByVal Value As Double)
            sngGasVelocity(intIndex) = Value
        End Set
    End Property

    Public Property FiberDia(ByVal intIndex As Short) As Double
        Get
            Return sngFiberDia(intIndex)
        End Get
        Set(ByVal Value As Double)
            sngFiberDia(intIndex) = Value
        End Set
    End Property

    Public Property BedDensity(ByVal intIndex As Short) As Double
        Get
            Return sngBedDensity(intIndex)
        End Get
        Set(ByVal Value As Double)
            sngBedDensity(intIndex) = Value
        End Set
    End Property

    Public Property CorrFactor(ByVal intIndex As Short) As Double
        Get
            Return sngCorrFactor(intIndex)
        End Get
        Set(ByVal Value As Double)
            sngCorrFactor(intIndex) = Value
        End Set
    End Property

    ''' <summary>
    ''' The string properties pass values through unchanged, Nothing included; no check or trimming
    ''' is done.
    ''' </summary>
    Public Property strStyleName() As String
        Get
            Return strStyle
        End Get
        Set(ByVal Value As String)
            strStyle = Value
        End Set
    End Property

    Public Property strCurrentVelocity() As String
        Get
            Return strVelocity
        End Get
        Set(ByVal Value As String)
            strVelocity = Value
        End Set
    End Property

    Public Property strPrintName() As String
        Get
            Return strPrintStyle
        End Get
        Set(ByVal Value As String)
            strPrintStyle = Value
        End Set
    End Property

    Public Property strGraphTitle() As String
        Get
            Return strGraph
        End Get
        Set(ByVal Value As String)
            strGraph = Value
        End Set
    End Property

    Public Property MaxDiaAt100Mic(ByVal intIndex As Short) As Double
        Get
            Return sngMaxDia100Mic(intIndex)
        End Get
        Set(ByVal Value As Double)
            sngMaxDia100Mic(intIndex) = Value
        End Set
    End Property

    Public Property PartDiamAtEffMic(ByVal intIndex As Short) As Double
        Get
            Return sngDiaAtEfficiency(intIndex)
        End Get
        Set(ByVal Value As Double)
            sngDiaAtEfficiency(intIndex) = Value
        End Set
    End Property

    ''' <summary>
    ''' Read-only here; an entry reads False unless blnIsDropDiaF has been written, since a new
    ''' Boolean array starts all False.
    ''' </summary>
    Public ReadOnly Property isDropDiaF(ByVal intIndex As Short) As Boolean
        Get
            Return blnIsDropDiaF(intIndex)
        End Get
    End Property

    ''' <summary>
    ''' Uses the 37-row dblGVeloc table indexed like the droplet rows, which is separate from
    ''' GasVelocityFtS and its sngGasVelocity array.
    ''' </summary>
    Public Property GVeloc(ByVal intIndex As Short) As Double
        Get
            Return dblGVeloc(intIndex)
        End Get
        Set(ByVal Value As Double)
            dblGVeloc(intIndex) = Value
        End Set
    End Property

    ''' <summary>
    ''' Fills the droplet-size and inlet cumulative weight tables with the defaults for the current
    ''' process type, as numbers (a text entry reads as 0). Rows past the defaults are emptied to 0,
    ''' which intLastDia searches for to find the end of the table.
    ''' </summary>
    Public Sub SetDefaultTabs()
        Dim nText As Object
        Dim nValue As Object
        Dim shtMaxIndex As Short
        Dim intIndex As Short
        ' In every case both arrays have exactly shtMaxIndex entries, which the loop below relies
        ' on because it reads indexes 0 to shtMaxIndex - 1 from both.
        Select Case intProcessID
            Case 0
                shtMaxIndex = 16
                nText = New Object() {"------", "Delta P", "30", "0.05", "0.08", "0.10", "0.13", "0.15", "0.16", "0.18", "0.19", "0.20", "2", "3", "4", "5"}
                nValue = New Object() {"Sigma P", "0", "30", "0.05", "0.08", "0.10", "0.13", "0.15", "0.16", "0.18", "0.19", "0.20", "2", "3", "4", "Velocity"}
            Case 1
                shtMaxIndex = 11
                nText = New Object() {"------", "Delta P", "30", "0.05", "0.08", "0.10", "0.13", "0.15", "0.16", "0.18", "0.19"}
                nValue = New Object() {"Delta T", "0", "2", "3", "3", "4", "5", "10", "15", "20", "Velocity"}
            Case 2
                shtMaxIndex = 11
                nText = New Object() {"------", "Delta P", "30", "0.05", "0.08", "0.10", "0.13", "0.15", "0.16", "0.18", "0.19"}
                nValue = New Object() {"Delta T", "0", "2", "3", "3", "4", "5", "10", "15", "20", "Velocity"}
            Case 3
                shtMaxIndex = 10
                nText = New Object() {"------", "Delta P", "30", "0.05", "0.08", "0.10", "0.13", "0.15", "0.16", "0.18"}
                nValue = New Object() {"Delta P", "Pt Eff", "0.10", "0.18", "2", "3", "0.08", "1", "20", "Velocity"}
            Case 4
                shtMaxIndex = 10
                nText = New Object() {"------", "Delta P", "30", "0.05", "0.08", "0.10", "0.13", "0.15", "0.16", "0.18"}
                nValue = New Object() {"1137", "1324", "1449", "1333", "1450", "1383", "1451", "1452", "1453", "Velocity"}
            Case 5
                shtMaxIndex = 9
                nText = New Object() {"------", "Delta P", "30", "0.05", "0.08", "0.10", "0.13", "0.15", "0.16"}
                nValue = New Object() {"Delta P", "Pt Eff", "1", "2", "3", "4", "5", "6", "Velocity"}
            Case 6
                shtMaxIndex = 11
                nText = New Object() {"------", "Delta P", "30", "0.05", "0.08", "0.10", "0.13", "0.15", "0.16", "0.18", "0.19"}
                nValue = New Object() {"Sigma P", "0", "30", "0.05", "0.08", "0.10", "0.13", "0.15", "0.16", "0.18", "Velocity"}
            Case 7
                shtMaxIndex = 14
                nText = New Object() {"------", "Delta P", "30", "0.05", "0.08", "0.10", "0.13", "0.15", "0.16", "0.18", "0.19", "0.20", "2", "3"}
                nValue = New Object() {"Delta P", "Pt Eff", "1", "2", "3", "4", "5", "6", "8", "12", "20", "40", "100", "Velocity"}
            Case 8
                shtMaxIndex = 9
                nText = New Object() {"------", "Delta P", "30", "0.05", "0.08", "0.10", "0.13", "0.15", "0.16"}
                nValue = New Object() {"Delta P", "Pt Eff", "1", "2", "3", "4", "5", "6", "Velocity"}
            Case 9
                shtMaxIndex = 9
                nText = New Object() {"------", "Delta P", "30", "0.05", "0.08", "0.10", "0.13", "0.15", "0.16"}
                nValue = New Object() {"Sigma P", "0", "30", "0.05", "0.08", "0.10", "0.13", "0.15", "Velocity"}
            Case 10
                shtMaxIndex = 11
                nText = New Object() {"------", "Delta P", "30", "0.05", "0.08", "0.10", "0.13", "0.15", "0.16", "0.18", "0.19"}
                nValue = New Object() {"Delta P", "0", "30", "0.05", "0.08", "0.10", "0.13", "0.15", "0.16", "0.18", "Velocity"}
            Case 11
                shtMaxIndex = 17
                nText = New Object() {"------", "Delta P", "30", "0.05", "0.08", "0.10", "0.13", "0.15", "0.16", "0.18", "0.19", "0.20", "2", "3", "4", "5", "6"}
                nValue = New Object() {"Delta P", "0", "30", "0.05", "0.08", "0.10", "0.13", "0.15", "0.16", "0.18", "0.19", "0.20", "2", "3", "4", "5", "Velocity"}
            Case 12
                shtMaxIndex = 17
                nText = New Object() {"------", "Delta P", "30", "0.05", "0.08", "0.10", "0.13", "0.15", "0.16", "0.18", "0.19", "0.20", "2", "3", "4", "5", "6"}
                nValue = New Object() {"Delta P", "0", "30", "0.05", "0.08", "0.10", "0.13", "0.15", "0.16", "0.18", "0.19", "0.20", "1", "2", "3", "4", "Velocity"}
            Case 13
                shtMaxIndex = 15
                nText = New Object() {"------", "Delta P", "30", "0.05", "0.08", "0.10", "0.13", "0.15", "0.16", "0.18", "0.19", "0.20", "2", "3", "4"}
                nValue = New Object() {"Delta P", "Pt Eff", "5", "6", "8", "12", "20", "40", "100", "200", "500", "1,000", "1,500", "2,000", "Velocity"}
            Case 14
                shtMaxIndex = 14
                nText = New Object() {"------", "Delta P", "30", "0.05", "0.08", "0.10", "0.13", "0.15", "0.16", "0.18", "0.19", "0.20", "2", "3"}
                nValue = New Object() {"Delta P", "Pt Eff", "5", "6", "8", "12", "20", "40", "100", "200", "500", "1,000", "Series", "Velocity"}
            Case 15
                shtMaxIndex = 17
                nText = New Object() {"------", "Delta P", "30", "0.05", "0.08", "0.10", "0.13", "0.15", "0.16", "0.18", "0.19", "0.20", "2", "3", "4", "5", "6"}
                nValue = New Object() {"Delta P", "Pt Eff", "5", "6", "8", "12", "20", "40", "60", "100", "200", "400", "700", "1,000", "3,000", "8,000", "Velocity"}
            ' Any process number not listed, negatives included, gets the same nine rows as cases
            ' 5 and 8.
            Case Else
                shtMaxIndex = 9
                nText = New Object() {"------", "Delta P", "30", "0.05", "0.08", "0.10", "0.13", "0.15", "0.16"}
                nValue = New Object() {"Delta P", "Pt Eff", "1", "2", "3", "4", "5", "6", "Velocity"}
        End Select

        ' Row 1 of dblDropDia is 0 in every case, because each nText array holds "Delta P" there
        ' and Val of text that starts with a letter is 0.
        For intIndex = 0 To shtMaxIndex - 1
            dblDropDia(intIndex) = Val(nText(intIndex))
            ' Commas are stripped first because Val stops at the first character it cannot read:
            ' for process 13, row 11 "1,000" becomes "1000" and gives 1000, where Val alone would
            ' give 1.
            dblInCumWtF(intIndex) = Val(Replace(nValue(intIndex), ",", ""))
        Next

        ' The remaining rows up to 36 are emptied. For process 3 that is rows 10 to 36, which is
        ' 27 rows.
        For intIndex = shtMaxIndex To 36
            ' Zeroing both tables stops rows from an earlier, longer default from lingering: after
            ' process 11 fills 17 rows, switching to process 3 would otherwise leave rows 10 to 16
            ' holding old values.
            dblDropDia(intIndex) = 0
            dblInCumWtF(intIndex) = 0
        Next
    End Sub

    Public ReadOnly Property isInletCumWtF(ByVal intIndex As Short) As Boolean
        Get
            Return blnIsInCumWtF(intIndex)
        End Get
    End Property

    ''' <summary>
    ''' Reads and writes dblOCumWt, the 37-row outlet table indexed like the droplet rows.
    ''' </summary>
    Public Property OutletCumWt(ByVal intIndex As Short) As Double
        Get
            Return dblOCumWt(intIndex)
        End Get
        Set(ByVal Value As Double)
            dblOCumWt(intIndex) = Value
        End Set
    End Property

    ''' <summary>
    ''' The efficiency for each row is only stored and returned here; the caller sets it.
    ''' </summary>
    Public Property CalcEff(ByVal intIndex As Short) As Double
        Get
            Return dblCalcEff(intIndex)
        End Get
        Set(ByVal Value As Double)
            dblCalcEff(intIndex) = Value
        End Set
    End Property

    ''' <summary>
    ''' SetDefaultTabs chooses its table from this value.
    ''' </summary>
    Public Property intProcessID() As Short
        Get
            Return shtProcessID
        End Get
        Set(ByVal Value As Short)
            ' Setting the number does not refill the tables; SetDefaultTabs has to be called
            ' afterwards for the new defaults to take effect.
            shtProcessID = Value
        End Set
    End Property

    Public Property intDeviceID(ByVal intIndex As Short) As Short
        Get
            Return shtDeviceID(intIndex)
        End Get
        Set(ByVal Value As Short)
            shtDeviceID(intIndex) = Value
        End Set
    End Property

    Public Property intWashOption(ByVal intIndex As Short) As Short
        Get
            Return shtWashOption(intIndex)
        End Get
        Set(ByVal Value As Short)
            shtWashOption(intIndex) = Value
        End Set
    End Property

    Public Property intBasicStyle(ByVal intIndex As Short) As Short
        Get
            Return shtBasicStyle(intIndex)
        End Get
        Set(ByVal Value As Short)
            shtBasicStyle(intIndex) = Value
        End Set
    End Property

    ''' <summary>
    ''' This flag and isParametric are only stored and returned here; nothing in these members reads
    ''' them.
    ''' </summary>
    Public Property isEffModel() As Boolean
        Get
            Return blnIsEfficModel
        End Get
        Set(ByVal Value As Boolean)
            blnIsEfficModel = Value
        End Set
    End Property

    Public Property isParametric() As Boolean
        Get
            Return blnIsParametric
        End Get
        Set(ByVal Value As Boolean)
            blnIsParametric = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns the last used row, which is the index just before the first empty row (DropDiaMic
    ''' 0).
    ''' </summary>
    Public ReadOnly Property intLastDia() As Short
        Get
            ' If no row is empty, the whole table is in use and 36 is returned.
            intLastDia = 36
            ' The scan stops at the first zero, so filled rows after a gap are not counted: with
            ' rows 0 to 8 filled, row 9 zero and row 12 filled, the result is 8.
            For intIndex As Short = 0 To 36
                If DropDiaMic(intIndex) = 0 Then
                    ' An empty row 0 gives -1, so a For loop from 0 to this value runs zero
                    ' times.
                    intLastDia = intIndex - 1
                    Exit For
                End If
            Next
            ' Inside the Get, assigning to intLastDia sets the return value, and this Return hands
            ' back that same value.
            Return intLastDia
        End Get
    End Property

End Class
End Namespace
