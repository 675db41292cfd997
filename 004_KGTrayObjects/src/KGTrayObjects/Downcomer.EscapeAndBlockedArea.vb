' Holds the downcomer's escape area and its percent blockage at the top weir and bottom chord,
' each kept in an objNumVar whose Flag marks a set value. The escape-area setters take square feet
' or square metres, clamp non-positive input to zero, and do nothing while the flag is set. The
' blockage setters honour separate lock variables, and changes raise WeirLgtUpdate or
' EscAreaUpdate.
Imports VelteRio.UConv

Namespace KGTrayObjects
Partial Public Class Downcomer

    Private _UnitConv As VelteRio.UConv
    Private _numEscArea As Double
    Private _TopWeirLock As objNumVar
    Private _numpctBlTopWeir As objNumVar
    Private _BtmChordLock As objNumVar
    Private _numpctBlBtmChord As objNumVar
    Private _EscArea As objNumVar

    Public Property EscAreaSqFt() As Double
        Get
            ' The getter divides EscAreaM2 by the conversion factor, while the setter multiplies
            ' by it, so the two apply the factor in opposite directions.
            Return EscAreaM2 / _UnitConv.M2toFt2CFac
        End Get
        Set(ByVal value As Double)
            ' While the flag is set, the stored area is fixed and any write is ignored.
            If _EscArea.Flag = True Then Exit Property
            If value <= 0 Then
                _EscArea.Value = 0
            Else
                _EscArea.Value = value * _UnitConv.M2toFt2CFac
            End If
        End Set
    End Property

    Public WriteOnly Property SetEscAreaM2() As Double
        Set(ByVal value As Double)
            If _EscArea.Flag = True Then Exit Property
            If value <= 0 Then
                _EscArea.Value = 0
            Else
                _EscArea.Value = value
            End If
        End Set
    End Property

    Public ReadOnly Property isEscAreaF() As Boolean
        Get
            Return _EscArea.Flag
        End Get
    End Property

    Public WriteOnly Property PctBlTopWeirSet() As Double
        Set(ByVal value As Double)
            ' Zero or a negative value only clears the flag, so the previous percentage stays in
            ' Value.
            If value > 0 Then
                If _TopWeirLock.Flag = False Then
                    _numpctBlTopWeir.Value = value
                    _numpctBlTopWeir.Flag = True
                    ' This is raised only when a positive value was actually stored.
                    RaiseEvent WeirLgtUpdate()
                End If
            Else
                _numpctBlTopWeir.Flag = False
            End If
        End Set
    End Property

    Public ReadOnly Property ispctBlTopWeirF() As Boolean
        Get
            Return _numpctBlTopWeir.Flag
        End Get
    End Property

    ''' <summary>
    ''' %Blockage at the bottom chord.
    ''' </summary>
    Public Property PctBlBtmChord() As Double
        Get
            Return _numpctBlBtmChord.Value
        End Get
        Set(ByVal value As Double)
            ' A zero on the listed tray types asks the user. Yes clears both value and flag
            ' through PctBlBtmChordSet, and No keeps a flagged zero. A zero on other tray types
            ' changes nothing.
            If value = 0 Then
                If isSFTrays3T Or isSFTraysWithMF Then
                    If MsgBox("Downcomer %Blockage is influenced by the Chord selection and escutcheon blockage. %Blockage at bottom chord is invalid with Circular Single-Pass Trays Type.", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        PctBlBtmChordSet = 0
                    Else
                        _BtmChordLock.Flag = False
                        _numpctBlBtmChord.Flag = True
                        _numpctBlBtmChord.Value = 0
                    End If
                End If
            Else
                ' Clearing the lock first ensures a positive value is stored.
                _BtmChordLock.Flag = False
                PctBlBtmChordSet = value
            End If
            ' This is raised on every assignment, even one that changed nothing.
            RaiseEvent EscAreaUpdate()
        End Set
    End Property

    Public WriteOnly Property PctBlBtmChordSet() As Double
        Set(ByVal value As Double)
            ' A negative value gives a flagged zero, so -5 leaves Value 0 with Flag True, while
            ' exactly zero clears both.
            If value > 0 Then
                If _BtmChordLock.Flag = False Then
                    _numpctBlBtmChord.Value = value
                    _numpctBlBtmChord.Flag = True
                End If
            ElseIf value < 0 Then
                _numpctBlBtmChord.Flag = True
                _numpctBlBtmChord.Value = 0
            Else
                _numpctBlBtmChord.Value = 0
                _numpctBlBtmChord.Flag = False
            End If
        End Set
    End Property

    Public Property ispctBlBtmChordF() As Boolean
        Get
            Return _numpctBlBtmChord.Flag
        End Get
        Set(ByVal value As Boolean)
            _numpctBlBtmChord.Flag = value
        End Set
    End Property

End Class
End Namespace
