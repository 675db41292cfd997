Option Strict On

Imports AlleRio

Namespace KGTrayObjects
Partial Public Class Panel

#Region "Variables"

    ''' <summary>
    ''' hu holds the value of isNyeInsertHtF, which reads and writes it with no checks.
    ''' </summary>
    Private hu As Boolean ' 09/04/07  isNyeInsertHtF
    ''' <summary>
    ''' isNyeBtmPunchDown returns s for any non-sieve tray, or when isNyeBtmPunchDownF is True.
    ''' </summary>
    Private s As Boolean ' 01/02/08
    Private mvarisNyeBtmPunchDownF As Boolean ' 09/04/07  isNyeBtmPunchDownF
    ''' <summary>
    ''' isNyeFacePunchOut reads t, and isNyeFacePunchOutSet writes it.
    ''' </summary>
    Private t As Boolean ' 09/07/07  isNyeFacePunchOut

    ''' <summary>
    ''' The diameter is held in metres. NyeBtmHoleDia and NyeBtmHoleDiaIn both derive from it
    ''' through the NyeBtmHoleDiaM getter, so they share its fallback.
    ''' </summary>
    Private mvarNyeBtmHoleDia As FlaggedValue ' 09/10/07  NyeBtmHoleDiaM/In/F
    Private ie As Double ' 09/10/07  DcmEscVelocFtS
    Private ig As Boolean ' 09/10/07  isDcmEscVelocF
    Private ih As Double ' 09/10/07  DcmInBtmEfChordLgtFt
    Private ii As Boolean ' 09/10/07  isBtmEfChordLgtF
    Private cm As Short ' 09/10/07  intSFType

    Private ij As FlaggedValue ' 09/10/07  MSDLgtM/F
    Private mvarMSDTopWdt As FlaggedValue ' 09/10/07  MSDTopWdtM/F
    ''' <summary>
    ''' iv chooses between c.cj and c.ck in DefaultPctPushOnPanel. It is written through
    ''' isLowSFInletLoad, which has no getter.
    ''' </summary>
    Private iv As Boolean ' 09/10/07  isLowSFInletLoad
    Private mvarClampingBarWdt As FlaggedValue ' 10/16/07  isClampingBarWdtF
    Private iy As Double ' 10/16/07  DefaultBarWdtIn
    Private je As Boolean ' 03/21/14

    ''' <summary>
    ''' PctPushSet clears IsFixed here whenever it fixes a positive percent.
    ''' </summary>
    Private kh As FlaggedValue ' 03/17/17

    ''' <summary>
    ''' In isNyeBtmPunchDown, this flag decides whether the result comes from s or from k.
    ''' </summary>
    Private mvarisSieveTray As Boolean ' 06/01/08
#End Region

#Region "Properties"

    Public Property NyeBtmHoleDiaM() As Double ' 09/10/07
        Get

            ' A stored diameter is used only when it is positive; otherwise the getter returns
            ' c.h7 in its place.
            If mvarNyeBtmHoleDia.Value > 0 Then Return mvarNyeBtmHoleDia.Value Else Return c.h7

        End Get
        Set(ByVal Value As Double)

            ' Zero or less clears only IsFixed. The old diameter stays stored and is still
            ' returned while it is positive.
            If Value > 0 Then
                mvarNyeBtmHoleDia.Value = Value : mvarNyeBtmHoleDia.IsFixed = True
            Else
                mvarNyeBtmHoleDia.IsFixed = False
            End If

        End Set
    End Property
    Public ReadOnly Property NyeBtmHoleDia() As Double ' 09/11/07
        Get
            ' The metric diameter is divided by SmallDimConversionFactor, so this value follows
            ' whatever factor m_Convert supplies.
            Return Me.NyeBtmHoleDiaM / Me.m_Convert.SmallDimConversionFactor
        End Get
    End Property
    Public Property NyeBtmHoleDiaIn() As Double
        Get
            Return Me.NyeBtmHoleDiaM / Me.m_Convert.MtoInCFac
        End Get
        Set(ByVal Value As Double)

            ' The value is written only while the diameter is not fixed. Because this setter
            ' multiplies by MtoInCFac and the getter divides by it, a value reads back unchanged;
            ' for example, a factor of 0.0254 stores 2 as 0.0508, and the getter reads that back
            ' as 2.
            If Me.mvarNyeBtmHoleDia.IsFixed = False Then mvarNyeBtmHoleDia.Value = Value * Me.m_Convert.MtoInCFac

        End Set
    End Property
    Public ReadOnly Property isNyeBtmHoleDiaF() As Boolean ' 06/07/17
        Get
            Return Me.mvarNyeBtmHoleDia.IsFixed
        End Get
    End Property

    Public ReadOnly Property isNyeBtmPunchDown() As Boolean ' 09/11/07
        Get

            ' For example, a sieve tray with the flag False returns k, while a non-sieve tray
            ' returns s whatever the flag.
            If Me.mvarisSieveTray = False Or Me.mvarisNyeBtmPunchDownF = True Then Return Me.s Else Return Me.k

        End Get
    End Property
    Public ReadOnly Property isNyeBtmPunchDownF() As Boolean ' 02/22/08
        Get
            Return mvarisNyeBtmPunchDownF
        End Get
    End Property

    Public ReadOnly Property isNyeFacePunchOut() As Boolean ' 09/12/07
        Get
            Return Me.t
        End Get
    End Property
    Public WriteOnly Property isNyeFacePunchOutSet() As Boolean ' 09/11/07
        Set(ByVal Value As Boolean)
            Me.t = Value
        End Set
    End Property

    Public Property isNyeInsertHtF() As Boolean
        Get
            Return Me.hu
        End Get
        Set(ByVal Value As Boolean)
            Me.hu = Value
        End Set
    End Property

    Public ReadOnly Property DcmInBtmEfChordLgtM() As Double ' 09/10/07
        Get
            ' The metric chord is worked out on each read from the stored feet value ih; it is
            ' never stored in metres.
            Return Me.DcmInBtmEfChordLgtFt * Me.m_Convert.MtoFtCFac
        End Get
    End Property
    Public Property DcmInBtmEfChordLgtFt() As Double ' 09/10/07
        Get
            Return Me.ih
        End Get
        Set(ByVal Value As Double)
            Me.ih = Value
        End Set
    End Property
    Public Property DcmEscVelocFtS() As Double ' 09/10/07
        Get
            Return Me.ie
        End Get
        Set(ByVal Value As Double)
            Me.ie = Value
        End Set
    End Property
    Public Property isDcmEscVelocF() As Boolean ' 06/08/17
        Get
            Return Me.ig
        End Get
        Set(ByVal Value As Boolean)
            Me.ig = Value
        End Set
    End Property
    Public Property isBtmEfChordLgtF() As Boolean ' 05/13/08
        Get
            Return Me.ii
        End Get
        Set(ByVal Value As Boolean)
            Me.ii = Value
        End Set
    End Property
    Public Property intSFType() As Short ' 09/10/07
        Get
            Return Me.cm
        End Get
        Set(ByVal Value As Short)
            Me.cm = Value
        End Set
    End Property
    Public ReadOnly Property DefaultPctPushOnPanel() As Double ' 05/18/17
        Get

            ' For example, intSFType 3 on a panel that is not Provalve returns c.cj when iv is
            ' True, and c.ck otherwise. intSFType 0, or any Provalve panel, returns 0.0.
            If Me.intSFType > 0 And Me.isProvalve = False Then

                If Me.iv = True Then Return c.cj Else Return c.ck

            Else
                Return 0.0
            End If

        End Get
    End Property
    Public WriteOnly Property isLowSFInletLoad() As Boolean ' 09/05/07
        Set(ByVal Value As Boolean)
            Me.iv = Value
        End Set
    End Property

    Public WriteOnly Property PctPushSet() As Double ' 09/05/07
        Set(ByVal Value As Double)

            ' A positive value fixes the percent and releases kh. Zero or less clears only the
            ' percent's flag and leaves both kh and the stored percent as they were.
            If Value > 0 Then
                Me.mvarpctPush.IsFixed = True
                Me.kh.IsFixed = False
                Me.mvarpctPush.Value = Value
            Else
                Me.mvarpctPush.IsFixed = False
            End If

        End Set
    End Property
    Public WriteOnly Property isNoPush() As Boolean ' 12/16/15
        Set(ByVal value As Boolean)
            Me.je = value
        End Set
    End Property
    Public ReadOnly Property ispctPushF() As Boolean ' 02/14/17
        Get
            Return mvarpctPush.IsFixed
        End Get
    End Property
    Public ReadOnly Property ClampingBarWdt() As Double ' 11/16/16
        Get
            ' ClampingBarWdtM is divided by LengthConversionFactor, the same factor that MSDLgt
            ' and MSDTopWdt use.
            Return Me.ClampingBarWdtM / Me.m_Convert.LengthConversionFactor
        End Get
    End Property

    Public Property DefaultBarWdtIn() As Double ' 10/16/07
        Get
            Return Me.iy
        End Get
        Set(ByVal Value As Double)
            Me.iy = Value
        End Set
    End Property
    Public ReadOnly Property isClampingBarWdtF() As Boolean ' 10/16/07
        Get
            Return Me.mvarClampingBarWdt.IsFixed
        End Get
    End Property

    Public ReadOnly Property MSDLgt() As Double ' 03/17/17
        Get
            Return Me.MSDLgtM / Me.m_Convert.LengthConversionFactor
        End Get
    End Property
    Public Property MSDLgtM() As Double ' 03/17/17
        Get
            Return Me.ij.Value
        End Get
        Set(ByVal Value As Double)

            ' A positive length is fixed and stored. Zero or less only clears IsFixed, so the old
            ' length is still returned by the getter.
            If Value > 0 Then
                Me.ij.IsFixed = True
                Me.ij.Value = Value
            Else
                Me.ij.IsFixed = False
            End If

        End Set
    End Property
    Public ReadOnly Property isMSDLgtF() As Boolean ' 03/17/17
        Get
            Return Me.ij.IsFixed
        End Get
    End Property
    Public ReadOnly Property MSDTopWdt() As Double ' 03/17/17
        Get
            Return Me.MSDTopWdtM / Me.m_Convert.LengthConversionFactor
        End Get
    End Property
    Public Property MSDTopWdtM() As Double ' 03/17/17
        Get
            Return Me.mvarMSDTopWdt.Value
        End Get
        Set(ByVal Value As Double)

            ' This follows the same rule as MSDLgtM: a positive width is fixed and stored, and
            ' zero or less only releases the flag and keeps the old width.
            If Value > 0 Then
                Me.mvarMSDTopWdt.IsFixed = True
                Me.mvarMSDTopWdt.Value = Value
            Else
                Me.mvarMSDTopWdt.IsFixed = False
            End If

        End Set
    End Property

#End Region

End Class
End Namespace
