' Resolves where the application's resource files live and defines plain holder objects for player
' position data. The shared read-only properties build every path from the executable's startup
' folder or the Program Files folder by joining parts with a backslash, and several paths chain
' off one another, so relocating one folder shifts everything below it. None of them checks that
' the folder or file exists; that is left to whoever opens the path. The nested classes under
' clsStructures only store values the caller assigns and contain no logic, so keeping their fields
' consistent with each other is the caller's job.
Namespace TelriLio
Public Class PPZApplication
    ''' <summary>
    ''' Kept as a compile-time constant and surfaced through ProductYear, so it is not derived from
    ''' the build, the assembly version or the system clock.
    ''' </summary>
    Private Const PRODUCT_YEAR As Short = 2005
    Public Shared ReadOnly Property StartupPath() As String
        Get
            ' The WinForms startup folder is the directory of the running executable, returned
            ' without a trailing backslash, which is why each derived property below inserts its
            ' own separator.
            Return System.Windows.Forms.Application.StartupPath
        End Get
    End Property
    '' We require database path to be right below the application
    Public Shared ReadOnly Property DatabasePath() As String
        Get
            ' With a startup folder of X this yields X\database, so the database folder must sit
            ' directly inside the install folder.
            Return StartupPath & "\" & "database"
        End Get
    End Property
    '' Startup path for the Stat Update Application (Included for convenience)
    Public Shared ReadOnly Property StatUpdatePath() As String
        Get
            ' Unlike the other paths, this one ignores the startup folder and resolves under the
            ' machine's Program Files special folder, so it stays the same wherever this
            ' application is installed; for a 32-bit process on 64-bit Windows that special folder
            ' resolves to the x86 Program Files location.
            Return System.Environment.GetFolderPath( _
                System.Environment.SpecialFolder.ProgramFiles _
                ) & "\" & "TelriLio Stat Update"
        End Get
    End Property
    '' We require picture directory to be right below the application
    Public Shared ReadOnly Property PicturePath() As String
        Get
            ' The header image, default HTML page and intro flash paths all build on this value,
            ' so changing it moves all three together.
            Return StartupPath & "\" & "pics"
        End Get
    End Property
    '' Be sure to set the background in each report form to use a bitmap file
    '' by this path/name (it is best to load into a picture on load).
    Public Shared ReadOnly Property ReportHeaderImage() As String
        Get
            ' Traced through the chain, a startup folder of X gives X\pics\header.bmp.
            Return PicturePath & "\" & "header.bmp"
        End Get
    End Property
    '' Default HTML page
    Public Shared ReadOnly Property DefaultHTMLPage() As String
        Get
            ' Resolves to X\pics\default.html for a startup folder of X.
            Return PicturePath & "\" & "default.html"
        End Get
    End Property
    '' Default intro flash
    Public Shared ReadOnly Property IntroFlash() As String
        Get
            ' Resolves to X\pics\intro.swf for a startup folder of X.
            Return PicturePath & "\" & "intro.swf"
        End Get
    End Property

    '' Default help file
    Public Shared ReadOnly Property HelpFile() As String
        Get
            ' Unlike the picture assets, the help file sits directly in the startup folder, not
            ' under pics; the uppercase name still matches on the case-insensitive Windows file
            ' system.
            Return StartupPath & "\" & "TELRILIOHELP.CHM"
        End Get
    End Property
    Public Shared ReadOnly Property ProductVersion() As String
        Get
            ' Read from the executing assembly's version information at run time, so it tracks the
            ' build, while ProductYear stays fixed at the constant above.
            Return System.Windows.Forms.Application.ProductVersion
        End Get
    End Property
    Public Shared ReadOnly Property ProductYear() As Short
        Get
            Return PRODUCT_YEAR
        End Get
    End Property
    ''' <summary>
    ''' The value is a literal, not read from any setting or file, so changing it requires a
    ''' rebuild.
    ''' </summary>
    Public Shared ReadOnly Property IsDemoVersion() As Boolean
        Get
            Return True
        End Get
    End Property
End Class
End Namespace

Namespace Globals
''' <summary>
''' Has no members of its own and only groups the four nested holder types, which callers reach as
''' clsStructures.clsPlayer and so on.
''' </summary>
Public Class clsStructures
    ''' <summary>
    ''' Setters store values verbatim with no range checks, and nothing keeps Total, OffTotal and
    ''' DefTotal in step with each other or with the per-position totals; a new instance starts with
    ''' every integer at 0 and both flags at Nothing.
    ''' </summary>
    Public Class clsPlayer
        ' We want visibility to fall on properties ONLY
        Private m_Total As Integer
        ''' <summary>
        ''' Offensive and defensive totals are stored separately from m_Total rather than summed on
        ''' read.
        ''' </summary>
        Private m_OffTotal As Integer
        Private m_DefTotal As Integer
        ''' <summary>
        ''' The per-position totals cover the same nine positions used by clsStartPlayer and
        ''' clsStartPlayerFlag.
        ''' </summary>
        Private m_TotalQB As Integer
        Private m_TotalRB As Integer
        Private m_TotalWR As Integer
        Private m_TotalTE As Integer
        Private m_TotalPK As Integer
        Private m_TotalDEF As Integer
        Private m_TotalDL As Integer
        Private m_TotalLB As Integer
        Private m_TotalDB As Integer
        ''' <summary>
        ''' Both flags are strings, not Booleans, and remain Nothing until assigned, so a caller
        ''' testing them must handle Nothing as well as an empty string.
        ''' </summary>
        Private m_TotalOffFlag As String
        Private m_TotalDefFlag As String
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ' 12/26/2002
        ' This is used for Draft Results Report for determining the 
        ' start players of each team
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Public Property Total() As Integer
            Get
                ' Returns the stored value unchanged; it is not computed from the position totals.
                Return m_Total
            End Get
            Set(ByVal Value As Integer)
                m_Total = Value
            End Set
        End Property
        Public Property OffTotal() As Integer
            Get
                Return Me.m_OffTotal
            End Get
            Set(ByVal Value As Integer)
                m_OffTotal = Value
            End Set
        End Property
        Public Property DefTotal() As Integer
            Get
                Return Me.m_DefTotal
            End Get
            Set(ByVal Value As Integer)
                m_DefTotal = Value
            End Set
        End Property
        Public Property TotalQB() As Integer
            Get
                Return Me.m_TotalQB
            End Get
            Set(ByVal Value As Integer)
                m_TotalQB = Value
            End Set
        End Property
        Public Property TotalRB() As Integer
            Get
                Return Me.m_TotalRB
            End Get
            Set(ByVal Value As Integer)
                m_TotalRB = Value
            End Set
        End Property
        Public Property TotalWR() As Integer
            Get
                Return Me.m_TotalWR
            End Get
            Set(ByVal Value As Integer)
                m_TotalWR = Value
            End Set
        End Property
        Public Property TotalTE() As Integer
            Get
                Return Me.m_TotalTE
            End Get
            Set(ByVal Value As Integer)
                m_TotalTE = Value
            End Set
        End Property
        Public Property TotalPK() As Integer
            Get
                Return Me.m_TotalPK
            End Get
            Set(ByVal Value As Integer)
                m_TotalPK = Value
            End Set
        End Property
        Public Property TotalDEF() As Integer
            Get
                Return Me.m_TotalDEF
            End Get
            Set(ByVal Value As Integer)
                m_TotalDEF = Value
            End Set
        End Property
        Public Property TotalDL() As Integer
            Get
                Return Me.m_TotalDL
            End Get
            Set(ByVal Value As Integer)
                m_TotalDL = Value
            End Set
        End Property
        Public Property TotalLB() As Integer
            Get
                Return Me.m_TotalLB
            End Get
            Set(ByVal Value As Integer)
                m_TotalLB = Value
            End Set
        End Property
        Public Property TotalDB() As Integer
            Get
                Return Me.m_TotalDB
            End Get
            Set(ByVal Value As Integer)
                m_TotalDB = Value
            End Set
        End Property
        Public Property TotalOffFlag() As String
            Get
                Return Me.m_TotalOffFlag
            End Get
            Set(ByVal Value As String)
                m_TotalOffFlag = Value
            End Set
        End Property
        Public Property TotalDefFlag() As String
            Get
                Return Me.m_TotalDefFlag
            End Get
            Set(ByVal Value As String)
                m_TotalDefFlag = Value
            End Set
        End Property

    End Class
    ''' <summary>
    ''' Holds one integer per position for the same nine positions as clsPlayer, with no overall
    ''' total; every value is 0 until set and negative values are accepted as given.
    ''' </summary>
    Public Class clsStartPlayer
        ' We want visibility to fall on properties ONLY
        Private m_StartQB As Integer
        Private m_StartRB As Integer
        Private m_StartWR As Integer
        Private m_StartTE As Integer
        Private m_StartPK As Integer
        Private m_StartDEF As Integer
        Private m_StartDL As Integer
        Private m_StartLB As Integer
        Private m_StartDB As Integer
        ''' <summary>
        ''' The setters that follow are plain stores with no validation, so any range rule for a
        ''' position count must be enforced by the caller.
        ''' </summary>
        Public Property StartQB() As Integer
            Get
                Return m_StartQB
            End Get
            Set(ByVal Value As Integer)
                m_StartQB = Value
            End Set
        End Property
        Public Property StartRB() As Integer
            Get
                Return m_StartRB
            End Get
            Set(ByVal Value As Integer)
                m_StartRB = Value
            End Set
        End Property
        Public Property StartWR() As Integer
            Get
                Return m_StartWR
            End Get
            Set(ByVal Value As Integer)
                m_StartWR = Value
            End Set
        End Property
        Public Property StartTE() As Integer
            Get
                Return m_StartTE
            End Get
            Set(ByVal Value As Integer)
                m_StartTE = Value
            End Set
        End Property
        Public Property StartPK() As Integer
            Get
                Return m_StartPK
            End Get
            Set(ByVal Value As Integer)
                m_StartPK = Value
            End Set
        End Property
        Public Property StartDEF() As Integer
            Get
                Return m_StartDEF
            End Get
            Set(ByVal Value As Integer)
                m_StartDEF = Value
            End Set
        End Property
        Public Property StartDL() As Integer
            Get
                Return m_StartDL
            End Get
            Set(ByVal Value As Integer)
                m_StartDL = Value
            End Set
        End Property
        Public Property StartLB() As Integer
            Get
                Return m_StartLB
            End Get
            Set(ByVal Value As Integer)
                m_StartLB = Value
            End Set
        End Property
        ''' <summary>
        ''' Last of the nine positions; adding a position means adding a matching field and property
        ''' here and in the other two position classes.
        ''' </summary>
        Public Property StartDB() As Integer
            Get
                Return m_StartDB
            End Get
            Set(ByVal Value As Integer)
                m_StartDB = Value
            End Set
        End Property
    End Class
    ''' <summary>
    ''' Pairs a team identifier with an order value and a type string; nothing checks that TeamID
    ''' refers to an existing team or that Order values are unique or contiguous across instances.
    ''' </summary>
    Public Class clsMock
        Private m_TeamID As Integer
        Private m_Order As Integer
        Private m_Type As String
        Public Property TeamID() As Integer
            Get
                Return m_TeamID
            End Get
            Set(ByVal Value As Integer)
                m_TeamID = Value
            End Set
        End Property
        ''' <summary>
        ''' Order is stored as given, so sorting a set of these objects by it is up to the caller.
        ''' </summary>
        Public Property Order() As Integer
            Get
                Return m_Order
            End Get
            Set(ByVal Value As Integer)
                m_Order = Value
            End Set
        End Property
        ''' <summary>
        ''' Free-form string that remains Nothing on a new instance until assigned.
        ''' </summary>
        Public Property Type() As String
            Get
                Return m_Type
            End Get
            Set(ByVal Value As String)
                m_Type = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Holds one Boolean per position, matching the nine positions of clsStartPlayer; every flag is
    ''' False on a new instance until explicitly set.
    ''' </summary>
    Public Class clsStartPlayerFlag
        ' ONLY WANT PROPERTIES VISIBLE
        Private bStartQB As Boolean
        Private bStartRB As Boolean
        Private bStartWR As Boolean
        Private bStartTE As Boolean
        Private bStartPK As Boolean
        Private bStartDEF As Boolean
        Private bStartDL As Boolean
        Private bStartLB As Boolean
        Private bStartDB As Boolean

        ''' <summary>
        ''' The setters that follow only store the flag and perform no checks against the counts
        ''' held in clsStartPlayer.
        ''' </summary>
        Public Property StartQB() As Boolean
            Get
                Return bStartQB
            End Get
            Set(ByVal Value As Boolean)
                bStartQB = Value
            End Set
        End Property
        Public Property StartRB() As Boolean
            Get
                Return bStartRB
            End Get
            Set(ByVal Value As Boolean)
                bStartRB = Value
            End Set
        End Property
        Public Property StartWR() As Boolean
            Get
                Return bStartWR
            End Get
            Set(ByVal Value As Boolean)
                bStartWR = Value
            End Set
        End Property
        Public Property StartTE() As Boolean
            Get
                Return bStartTE
            End Get
            Set(ByVal Value As Boolean)
                bStartTE = Value
            End Set
        End Property
        Public Property StartPK() As Boolean
            Get
                Return bStartPK
            End Get
            Set(ByVal Value As Boolean)
                bStartPK = Value
            End Set
        End Property
        Public Property StartDEF() As Boolean
            Get
                Return bStartDEF
            End Get
            Set(ByVal Value As Boolean)
                bStartDEF = Value
            End Set
        End Property
        Public Property StartDL() As Boolean
            Get
                Return bStartDL
            End Get
            Set(ByVal Value As Boolean)
                bStartDL = Value
            End Set
        End Property
        Public Property StartLB() As Boolean
            Get
                Return bStartLB
            End Get
            Set(ByVal Value As Boolean)
                bStartLB = Value
            End Set
        End Property
        ''' <summary>
        ''' Last of the nine position flags; it must stay in step with StartDB in clsStartPlayer if
        ''' positions are renamed or added.
        ''' </summary>
        Public Property StartDB() As Boolean
            Get
                Return bStartDB
            End Get
            Set(ByVal Value As Boolean)
                bStartDB = Value
            End Set
        End Property
    End Class
End Class
End Namespace
