''' <summary>
''' Holds application-wide settings as plain read/write properties: several file names and a design
''' path, a version string, a language ID, unit, paper, font and input preferences, mode switches,
''' and a set of per-feature access flags. Each property only stores or returns its backing field,
''' with no checks, conversions or side effects. Nothing ties one value to another, so callers may
''' set them in any order. Until a caller assigns them, the string properties return Nothing, the
''' Boolean ones False and the language ID 0.
''' </summary>
Public Class GlobalInfo
    ''' <summary>
    ''' Three file-name fields are kept independently, so assigning one through its property never
    ''' updates the others.
    ''' </summary>
    Private mstrActiveFileName As String
    Private mstrWorkingFileName As String
    Private mstrWorkingFileNameDHMT As String
    Private mstrVersionNumber As String
    Private mstrKGDesignPath As String
    ''' <summary>
    ''' Held as a Short and set through intLanguageID; it reads 0 until a value is assigned.
    ''' </summary>
    Private mintLanguageID As Short
    Private misMetricDefaultUnits As Boolean
    ''' <summary>
    ''' Every access flag starts False, so any check on one stays off until a caller sets the
    ''' matching property to True.
    ''' </summary>
    Private misKatamaxAccess As Boolean
    Private misDoublePocketAccess As Boolean
    Private misKOYHEAccess As Boolean
    Private misKGHPAccess As Boolean
    Private mis6PassAccess As Boolean
    Private misSFAccess As Boolean
    Private misMESpecialAccess As Boolean
    Private misKittelAccess As Boolean
    Private misDividingWallAccess As Boolean

    Private misRandDAccess As Boolean

    ''' <summary>
    ''' The paper, input, import, font and PLM mode preferences also default to False and are only
    ''' read back through their properties.
    ''' </summary>
    Private misA4Paper As Boolean
    Private misHighInput As Boolean
    Private misImport As Boolean
    Private misLargeFonts As Boolean
    Private misPLMMode As Boolean
    ''' <summary>
    ''' Only stored. None of this class's setters looks at it, so the other properties can still be
    ''' changed while it is True.
    ''' </summary>
    Private misReadOnly As Boolean

    ''' <summary>
    ''' Like every property here, the getter returns the field unchanged and the setter overwrites
    ''' it with no validation.
    ''' </summary>
    Property isDividingWallAccess() As Boolean
        Get
            Return misDividingWallAccess
        End Get
        Set(ByVal Value As Boolean)
            misDividingWallAccess = Value
        End Set
    End Property
    Property isRandDAccess() As Boolean
        Get
            Return misRandDAccess
        End Get
        Set(ByVal Value As Boolean)
            misRandDAccess = Value
        End Set
    End Property
    Property isKGHPAccess() As Boolean
        Get
            Return misKGHPAccess
        End Get
        Set(ByVal Value As Boolean)
            misKGHPAccess = Value
        End Set
    End Property
    Property isKOYHEAccess() As Boolean
        Get
            Return misKOYHEAccess
        End Get
        Set(ByVal Value As Boolean)
            misKOYHEAccess = Value
        End Set
    End Property


    Property isKatamaxAccess() As Boolean
        Get
            Return misKatamaxAccess
        End Get
        Set(ByVal Value As Boolean)
            misKatamaxAccess = Value
        End Set
    End Property
    Property isDoublePocketAccess() As Boolean
        Get
            Return misDoublePocketAccess
        End Get
        Set(ByVal Value As Boolean)
            misDoublePocketAccess = Value
        End Set
    End Property
    Property is6PassAccess() As Boolean
        Get
            Return mis6PassAccess
        End Get
        Set(ByVal Value As Boolean)
            mis6PassAccess = Value
        End Set
    End Property
    Property isSFAccess() As Boolean
        Get
            Return misSFAccess
        End Get
        Set(ByVal Value As Boolean)
            misSFAccess = Value
        End Set
    End Property
    Property isMESpecialAccess() As Boolean
        Get
            Return misMESpecialAccess
        End Get
        Set(ByVal Value As Boolean)
            misMESpecialAccess = Value
        End Set
    End Property


    Property isKittelAccess() As Boolean
        Get
            Return misKittelAccess
        End Get
        Set(ByVal Value As Boolean)
            misKittelAccess = Value
        End Set
    End Property


    Property isA4Paper() As Boolean
        Get
            Return misA4Paper
        End Get
        Set(ByVal Value As Boolean)
            misA4Paper = Value
        End Set
    End Property

    Property isHighInput() As Boolean
        Get
            Return misHighInput
        End Get
        Set(ByVal Value As Boolean)
            misHighInput = Value
        End Set
    End Property
    Property isImport() As Boolean
        Get
            Return misImport
        End Get
        Set(ByVal Value As Boolean)
            misImport = Value
        End Set
    End Property
    Property isLargeFonts() As Boolean
        Get
            Return misLargeFonts
        End Get
        Set(ByVal Value As Boolean)
            misLargeFonts = Value
        End Set
    End Property
    Property isPLMMode() As Boolean
        Get
            Return misPLMMode
        End Get
        Set(ByVal Value As Boolean)
            misPLMMode = Value
        End Set
    End Property
    Property isReadOnly() As Boolean
        Get
            Return misReadOnly
        End Get
        Set(ByVal Value As Boolean)
            misReadOnly = Value
        End Set
    End Property
    ''' <summary>
    ''' The value is returned exactly as stored, with no check on whether it falls in a known set of
    ''' IDs.
    ''' </summary>
    Property intLanguageID() As Short
        Get
            Return mintLanguageID
        End Get
        Set(ByVal s As Short)
            mintLanguageID = s
        End Set
    End Property
    Property isMetricDefaultUnits() As Boolean
        Get
            Return misMetricDefaultUnits
        End Get
        Set(ByVal Value As Boolean)
            misMetricDefaultUnits = Value
        End Set
    End Property
    ''' <summary>
    ''' The path is stored as given, with no trimming, separator handling or existence check.
    ''' </summary>
    Property strKGDesignPath() As String
        Get
            Return mstrKGDesignPath
        End Get
        Set(ByVal Value As String)
            mstrKGDesignPath = Value
        End Set
    End Property
    Property strActiveFileName() As String
        Get
            Return mstrActiveFileName
        End Get
        Set(ByVal Value As String)
            mstrActiveFileName = Value
        End Set
    End Property

    Property strWorkingFileName() As String
        Get
            Return mstrWorkingFileName
        End Get
        Set(ByVal Value As String)
            mstrWorkingFileName = Value
        End Set
    End Property

    Property strWorkingFileNameDHMT() As String
        Get
            Return mstrWorkingFileNameDHMT
        End Get
        Set(ByVal Value As String)
            mstrWorkingFileNameDHMT = Value
        End Set
    End Property


    ''' <summary>
    ''' Kept as text and never parsed here, so any format a caller supplies is returned unchanged.
    ''' </summary>
    Property strVersionNumber() As String
        Get
            Return mstrVersionNumber
        End Get
        Set(ByVal Value As String)
            mstrVersionNumber = Value
        End Set
    End Property
End Class
