Option Strict Off
Option Explicit On

Namespace KGTrayObjects
''' <summary>
''' One stored value with the flag that says the user set it (True = input, False = calculated).
''' The Set… writers leave a flagged value alone. The objects' files name this type FlaggedValue,
''' PanelValue, FlagDoublePanel, cVariable, DValueC, SealPanVar, objNumVar and
''' sngl_dbl_boolean (the project imports the other names as aliases of it), and read its two
''' parts under the names below.
''' </summary>
Friend Structure FlaggedValue
    Public Value As Double
    Public IsFixed As Boolean

    ''' <summary>
    ''' The plain writer of a user value: a positive value is stored and flagged as set by the user;
    ''' zero or less only clears the flag, so the calculation takes the value over again.
    ''' </summary>
    Public Sub SetUserValue(ByVal dblValue As Double)
        If dblValue > 0 Then
            Value = dblValue
            IsFixed = True
        Else
            IsFixed = False
        End If
    End Sub

#Region "Other names of Value"
    Public Property Val() As Double
        Get
            Return Value
        End Get
        Set(ByVal v As Double)
            Value = v
        End Set
    End Property
    Public Property dValue() As Double
        Get
            Return Value
        End Get
        Set(ByVal v As Double)
            Value = v
        End Set
    End Property
    Public Property dblV() As Double
        Get
            Return Value
        End Get
        Set(ByVal v As Double)
            Value = v
        End Set
    End Property
    Public Property Dbl() As Double
        Get
            Return Value
        End Get
        Set(ByVal v As Double)
            Value = v
        End Set
    End Property
#End Region

#Region "Other names of IsFixed"
    Public Property HasVal() As Boolean
        Get
            Return IsFixed
        End Get
        Set(ByVal v As Boolean)
            IsFixed = v
        End Set
    End Property
    Public Property Fixed() As Boolean
        Get
            Return IsFixed
        End Get
        Set(ByVal v As Boolean)
            IsFixed = v
        End Set
    End Property
    Public Property IsSet() As Boolean
        Get
            Return IsFixed
        End Get
        Set(ByVal v As Boolean)
            IsFixed = v
        End Set
    End Property
    Public Property Flag() As Boolean
        Get
            Return IsFixed
        End Get
        Set(ByVal v As Boolean)
            IsFixed = v
        End Set
    End Property
    Public Property hasValue() As Boolean
        Get
            Return IsFixed
        End Get
        Set(ByVal v As Boolean)
            IsFixed = v
        End Set
    End Property
    Public Property blnV() As Boolean
        Get
            Return IsFixed
        End Get
        Set(ByVal v As Boolean)
            IsFixed = v
        End Set
    End Property
    Public Property Flg() As Boolean
        Get
            Return IsFixed
        End Get
        Set(ByVal v As Boolean)
            IsFixed = v
        End Set
    End Property
#End Region
End Structure
End Namespace
