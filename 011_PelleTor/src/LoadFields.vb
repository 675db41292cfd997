Option Strict Off
Option Explicit On

''' <summary>
''' The action, field and option codes that frmEfficME raises to its owner. Where 014's clsEffCalc
''' tests a code (ProcessFormAction, ProcessFieldEvent), the value is read from the same
''' ConstantLookup key, so both sides agree. The other codes have no key in the files: they are
''' distinct negative numbers, which match no code the owner tests.
''' </summary>
Public Module LoadFields

#Region " Actions and fields "
    Public ReadOnly mnLOADFLD_ACTION_SET_TXT As Short = CShort(App.ConstantLookup.GetInt(25))
    Public ReadOnly mnLOADFLD_GRAPH_TITLE As Short = CShort(App.ConstantLookup.GetInt(55))
    ''' <summary>
    ''' Any non-zero code reads as True, so the print button asks for a preview.
    ''' </summary>
    Public Const mnLOADFLD_PRVW As Short = -1
    Public Const mnLOADFLD_EXCESS_AIR As Short = -2
    Public Const mnLOADFLD_GRAPH_CAPACITY As Short = -3
    Public Const mnLOADFLD_HELP_INDEX As Short = -4
    Public Const mnLOADFLD_TURNDOWN As Short = -5
    Public Const mnLOADFLD_SYS_ID As Short = -6
    Public Const mnLOADFLD_CURVE_LIST As Short = -7
#End Region

#Region " Option groups "
    Public ReadOnly mnPARAMETER_DES As Short = CShort(App.ConstantLookup.GetInt(122))
    Public ReadOnly mnPARAMETER_MIN As Short = CShort(App.ConstantLookup.GetInt(122) + 1)
    Public ReadOnly mnPARAMETER_MAX As Short = CShort(App.ConstantLookup.GetInt(122) + 2)
    Public ReadOnly mnLIQUID_FUEL_GROUP As Short = CShort(App.ConstantLookup.GetInt(136))
    Public ReadOnly mnCURVE_SET_GROUP As Short = CShort(App.ConstantLookup.GetInt(136) + 1)
    ''' <summary>
    ''' The curve combo lists counts from 1, so its index is sent plus one.
    ''' </summary>
    Public Const mnZERO_BASED As Short = 1
#End Region

#Region " Graph types "
    ''' <summary>
    ''' Efficiency and combined min/max keep the stored graph title; combined zones takes a fixed
    ''' title, and the parametric graph hides the limits (clsEffCalc.ProcessFormAction).
    ''' </summary>
    Public ReadOnly mnGRAPH_TYPE_EFF As Short = CShort(App.ConstantLookup.GetInt(136) + 2)
    Public ReadOnly mnGRAPH_TYPE_MINMAX As Short = CShort(App.ConstantLookup.GetInt(149))
    Public ReadOnly mnGRAPH_TYPE_MINMID As Short = CShort(App.ConstantLookup.GetInt(136) + 3)
    Public ReadOnly mnCAPACITY_PARAMETRIC As Short = CShort(App.ConstantLookup.GetInt(85))
    Public Const mnGRAPH_CAPACITY_MID As Short = -8
#End Region

    ''' <summary>
    ''' Turns a number (a code or vbTrue/vbFalse) into the Short the events carry.
    ''' </summary>
    Public Function IntD2S(ByVal dblValue As Double) As Short
        Return CShort(dblValue)
    End Function

End Module
