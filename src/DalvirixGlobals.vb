' Holds the application-wide settings and state for the Dalvirix SelectPro valve selection
' program, behind one shared instance reached through Current. The constructor first records the
' locale. In the Windows locale it works out the install type, moves the INI file into the AppData
' folder and loads region, language and unit settings. In the web locale it reads those values
' from the user's account record. Most setters then persist each change, either to the INI file
' (Windows) or to the Users table row for UserAcctNumber (web). Discount multipliers and the user
' row are loaded lazily and cached. The class also resolves folders, local PDF files, proxy
' settings and a diagnostic message log.
Option Explicit On
Option Strict Off

Imports System.Drawing
Imports System.Runtime.InteropServices
Imports System.Windows
Imports System.Windows.Forms
Imports Aldenor.Data
Imports Aldenor.IO
Imports Aldenor.Types
Imports Aldenor.Windows
Imports System.Net

Public Class DalvirixGlobals
    Inherits SwApplicationGlobals

    ''' <summary>
    ''' Used verbatim as VersionNumber when the region is AP.
    ''' </summary>
    Public Const AP_BUILD_NUMBER As String = "2.0.96"
    Public Const EU_RELEASE_NUMBER As String = "19.2"
    ''' <summary>
    ''' For the EU region, VersionNumber is built from this value through StrLeftBeforeLastString
    ''' with a dot separator, not from it directly.
    ''' </summary>
    Public Const EU_BUILD_NUMBER As String = "3.10.256"
    Public Const TESTRETROFIT As Boolean = True  ' True = Allow Retrofit, False = don't

    ''' <summary>
    ''' Explicitly assigned instance that Current returns first; when it is Nothing, Current falls
    ''' back to the web session.
    ''' </summary>
    Private Shared mvarCurrent As DalvirixGlobals
    ''' <summary>
    ''' Only checks whether the given form already has an icon. The icon returned comes from a newly
    ''' created frmValveSizer, not from the form passed in.
    ''' </summary>
    Public Shared Shadows Function GetIcon(ByRef form As Form) As Icon
        If form.Icon IsNot Nothing Then
            Dim frm As New frmValveSizer
            Return frm.Icon
        Else
            Return Nothing
        End If
    End Function
    Public Enum AppInstallType
        Developer = 1
        Msi = 2
        Zipped = 3
    End Enum
    Public Enum ApplicationLocale
        [Windows] = 1
        Web
    End Enum
    ''' <summary>
    ''' Resolution order: the shared field if set, otherwise the "DalvirixGlobals" entry of the
    ''' current HTTP session, otherwise Nothing. Setting the property only assigns the shared field;
    ''' the session entry is only read here.
    ''' </summary>
    Public Shared Shadows Property Current() As DalvirixGlobals
        Get
            If mvarCurrent IsNot Nothing Then Return mvarCurrent
            If System.Web.HttpContext.Current IsNot Nothing Then
                Return System.Web.HttpContext.Current.Session("DalvirixGlobals")
            End If
            Return Nothing
        End Get
        Set(ByVal value As DalvirixGlobals)
            mvarCurrent = value
        End Set
    End Property

    Private mvarLocale As ApplicationLocale
    Private mvarRegion As DalvirixRegion = DalvirixRegion.EU
    Private mvarCountry As DalvirixCountry = DalvirixCountry.Unknown
    Private mvarLanguage As DalvirixLanguage = DalvirixLanguage.EN
    Private mvarFlowUnits As DalvirixFlowUnit = DalvirixFlowUnit.m3h
    Private mvarPressureUnits As DalvirixPressureUnit = DalvirixPressureUnit.psi
    Private mvarProjectIsDirty As Boolean
    Private mvarPiqcvSelected As Boolean
    Private mvarPi6wccvSelected As Boolean
    Private mvarNumberOfSelectedValves As Integer
    Private mvarCurrentSaveAsFileName As String = String.Empty
    Private mvarDalvirixConnection As SwDbConnection
    Private mvarValveDataTableChanged As Boolean
    ''' <summary>
    ''' -1 marks the multiplier as not yet loaded; the getter replaces it from the INI file or the
    ''' user row on first read.
    ''' </summary>
    Private mvarAirDiscountMultiplier As Double = -1
    ''' <summary>
    ''' Same -1 "not loaded yet" marker as the air multiplier, used by WaterDiscountMultiplier.
    ''' </summary>
    Private mvarWaterDiscountMultiplier As Double = -1
    Private mvarProject As DalvirixProject
    Private mvarPdfFileList As PdfFileList
    Private mvarUserAcctNumber As Integer
    Private mvarDalvirixUsersConnection As SwDbConnection
    Private mvarUserDataRow As DataRow
    Public SplashScreenProgressBar As System.Windows.Forms.ProgressBar
    Public IgnoreSplashScreenProgress As Boolean

    ''' <summary>
    ''' Read from the INI file on every access, under the Application section with a default of
    ''' False, so edits to the file take effect without a restart.
    ''' </summary>
    Public ReadOnly Property DeveloperMode As Boolean
        Get
            Return IniFile.ReadBoolean(NameOf(Application), NameOf(DeveloperMode), False)
        End Get
    End Property

    Public ReadOnly Property ValvesOnly As Boolean
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' The order of steps matters. Locale must be set first because the Region and Language setters
    ''' branch on it. In the Windows locale, IniFile must be switched to the AppData copy before
    ''' Region, Language and Country are assigned, because those setters write back to whichever INI
    ''' file is current.
    ''' </summary>
    Public Sub New(ByVal intLocale As ApplicationLocale, ByVal boolSetAppPath As Boolean, ByVal strIniFileName As String)
        MyBase.New(boolSetAppPath, strIniFileName)

        Me.Locale = intLocale

        ' The title is applied to the base class before any settings are loaded.
        MyBase.ApplicationTitle = "Dalvirix SelectPro"

        If Me.Locale = ApplicationLocale.Windows Then
            ' Checked case-insensitively and in this order. An executable under Program Files
            ' counts as an MSI install even if its path also contains \bin\. Anything outside both
            ' counts as Zipped.
            If Application.ExecutablePath.ToLower.Contains(My.Computer.FileSystem.SpecialDirectories.ProgramFiles.ToLower) Then
                Me.InstallType = AppInstallType.Msi
            ElseIf Application.ExecutablePath.ToLower.Contains("\bin\") Then
                Me.InstallType = AppInstallType.Developer
            Else
                Me.InstallType = AppInstallType.Zipped
            End If

            ' Makes sure the AppData folder exists before the INI copy or any write to it. For
            ' Developer and Zipped installs this is the application folder itself.
            SwDirectory.DirectoryEnsureExists(AppDataPath)

            Dim strAppDataIniFileName As String = AppDataPath() & strIniFileName

            ' For an MSI install the INI file is moved from the program folder to AppData, unless
            ' AppData already has a copy. The original is deleted only when the copy reports no
            ' error, so a failed copy leaves both files in place.
            If SwFile.FileExists(Me.IniFile.FileName) AndAlso InstallType = AppInstallType.Msi AndAlso Not SwFile.FileExists(strAppDataIniFileName) Then
                Dim strCopyError As String = SwFile.FileCopy(Me.IniFile.FileName, strAppDataIniFileName, True)
                If strCopyError = String.Empty Then
                    SwFile.FileDelete(Me.IniFile.FileName)
                End If
            End If

            ' From here on all INI reads and writes go to the AppData file, whether the copy above
            ' happened, was skipped or failed.
            Me.IniFile = New SwIniFile(strAppDataIniFileName)

            ' An unreadable or missing Region entry yields Unknown, which triggers the fallback
            ' below. Assigning Region also writes the parsed value back to the INI file.
            Me.Region = SwEnum.Parse(Of DalvirixRegion)(Me.IniFile.ReadEntry("Locale", "Region"), DalvirixRegion.Unknown)
            Me.Language = SwEnum.Parse(Of DalvirixLanguage)(Me.IniFile.ReadEntry("Locale", "Language"), DalvirixLanguage.EN)
            Me.Country = SwEnum.Parse(Of DalvirixCountry)(Me.IniFile.ReadEntry("Locale", "Country"), DalvirixCountry.Unknown)

            ' Assigned through the auto-property, so it is only read here, not written back.
            ' SetLaParts is the path that persists a change.
            Me.IncludeLaParts = Me.IniFile.ReadBoolean("Locale", "IncludeLaParts", False)

            'The Region property will come back equal to Unknown if the region entry can't be found in the AppData folder 
            'we will now check for the original DB and see if it has been copied before falling back on to ask for the region to be selected
            If Me.Region = DalvirixRegion.Unknown Then
                ' If this EU database file is present in the Resources folder, the region becomes
                ' EU, otherwise AP. The Region setter writes the result to the INI file, so the
                ' fallback only runs once.
                Dim strEuPath As String = Me.ApplicationPath & "Resources\Dalvirix_Original EU.mdb"
                If SwFile.FileExists(strEuPath) Then
                    Me.Region = DalvirixRegion.EU
                Else
                    Me.Region = DalvirixRegion.AP
                End If
            End If

            ' Units are created only after Region is final, and LoadUnitsForWin receives this
            ' instance so it can read the settings set above.
            Me.Units = New DalvirixUnits
            Me.Units.LoadUnitsForWin(Me)

            ' Defaults to True when the INI file has no TrapExceptions entry in the Application
            ' section.
            Me.TrapExceptions = Me.IniFile.ReadBoolean(NameOf(Application), NameOf(TrapExceptions), True)
        Else
            ' Runs while UserAcctNumber is still 0, so CustomerInformationField returns empty and
            ' the defaults EU and Imperial apply. The Region setter's database write is also
            ' skipped for account 0.
            Me.Region = SwEnum.Parse(Of DalvirixRegion)(Me.CustomerInformationField(NameOf(Region)), DalvirixRegion.EU)
            Me.AmUnitType = SwEnum.Parse(Of DalvirixAmUnitType)(Me.CustomerInformationField("DalvirixAmUnitType"), DalvirixAmUnitType.Imperial)

            Me.Units = New DalvirixUnits()
        End If
        ' Any region other than AP or EU leaves VersionNumber as the base class set it.
        Select Case Me.Region
            Case DalvirixRegion.AP : Me.VersionNumber = AP_BUILD_NUMBER
            Case DalvirixRegion.EU : Me.VersionNumber = SwString.StrLeftBeforeLastString(EU_BUILD_NUMBER, ".")
        End Select
    End Sub
    ''' <summary>
    ''' Stores the connection and, only in the Windows locale, assigns it a password. Web
    ''' connections keep the settings they were created with.
    ''' </summary>
    Public Sub SetConnection(ByVal conn As SwDbConnection)
        Me.DalvirixConnection = conn
        If Me.Locale = ApplicationLocale.Windows Then
            Me.DalvirixConnection.Password = "<DB_PASSWORD>"
        End If
    End Sub

    ''' <summary>
    ''' Set only by the Windows branch of the constructor. In the web locale it stays 0, which makes
    ''' AppDataPath return an empty string.
    ''' </summary>
    Public Property InstallType As AppInstallType

    Public Property Locale As ApplicationLocale
        Get
            Return mvarLocale
        End Get
        Set(ByVal value As ApplicationLocale)
            mvarLocale = value
        End Set
    End Property
    ''' <summary>
    ''' Each assignment persists the region immediately: to the Locale section of the INI file on
    ''' Windows, or to the Region column of the user's row on the web.
    ''' </summary>
    Public Property Region As DalvirixRegion
        Get
            Return mvarRegion
        End Get
        Set(ByVal value As DalvirixRegion)
            mvarRegion = value
            If Me.Locale = ApplicationLocale.Windows Then
                Me.IniFile.WriteEntry(NameOf(Locale), NameOf(Region), mvarRegion.ToString)
            Else
                SetWebUserAccountDatabaseField(NameOf(Region), mvarRegion.ToString)
            End If
        End Set
    End Property
    ''' <summary>
    ''' Unlike Region and Language, this setter always writes to the INI file, whatever the locale.
    ''' </summary>
    Public Property Country As DalvirixCountry
        Get
            Return mvarCountry
        End Get
        Set(ByVal value As DalvirixCountry)
            mvarCountry = value
            Me.IniFile.WriteEntry(NameOf(Locale), NameOf(Country), mvarCountry.ToString)
        End Set
    End Property
    ''' <summary>
    ''' Persisted the same way as Region, under the Language key or column.
    ''' </summary>
    Public Property Language As DalvirixLanguage
        Get
            Return mvarLanguage
        End Get
        Set(ByVal value As DalvirixLanguage)
            mvarLanguage = value
            If Me.Locale = ApplicationLocale.Windows Then
                Me.IniFile.WriteEntry(NameOf(Locale), NameOf(Language), mvarLanguage.ToString)
            Else
                SetWebUserAccountDatabaseField(NameOf(Language), mvarLanguage.ToString)
            End If
        End Set
    End Property
    ''' <summary>
    ''' Produces a key such as "EU-EN" from the current region and language names.
    ''' </summary>
    Public Function RegionAndLanguage() As String
        Return Me.Region.ToString & "-" & Me.Language.ToString
    End Function
    ''' <summary>
    ''' Auto-property with no persistence of its own. Assign through SetLaParts when the value must
    ''' survive a restart.
    ''' </summary>
    Public Property IncludeLaParts As Boolean
    ''' <summary>
    ''' Updates the in-memory flag, then stores it as "True" or "False" text in the INI file or the
    ''' user's IncludeLaParts column.
    ''' </summary>
    Public Sub SetLaParts(ByVal boolIncludeLaParts As Boolean)
        Me.IncludeLaParts = boolIncludeLaParts
        If Me.Locale = ApplicationLocale.Windows Then
            IniFile.WriteEntry(NameOf(Locale), NameOf(IncludeLaParts), boolIncludeLaParts.ToString)
        Else
            SetWebUserAccountDatabaseField(NameOf(IncludeLaParts), boolIncludeLaParts.ToString)
        End If
    End Sub
    Public Property Units As DalvirixUnits
    ''' <summary>
    ''' The backing field starts at m3h. The setter persists each change under the key FlowUnits, in
    ''' the Locale section on Windows or as a user-row column on the web.
    ''' </summary>
    Public Property FlowUnitsx As DalvirixFlowUnit
        Get
            Return mvarFlowUnits
        End Get
        Set(ByVal value As DalvirixFlowUnit)
            mvarFlowUnits = value
            If Me.Locale = ApplicationLocale.Windows Then
                Me.IniFile.WriteEntry(NameOf(Locale), "FlowUnits", mvarFlowUnits.ToString)
            Else
                SetWebUserAccountDatabaseField("FlowUnits", mvarFlowUnits.ToString)
            End If
        End Set
    End Property
    Public Function GetFlowUnits() As DalvirixFlowUnit
        Return FlowUnitsx
    End Function
    Public Property AmUnitType As DalvirixAmUnitType
    ''' <summary>
    ''' Steam takes its label from the steam flow display unit in Units; every other mode uses the
    ''' stored flow unit. Any unit not listed, including a steam unit other than lb/h or kg/h, falls
    ''' through to an empty string.
    ''' </summary>
    Public Function FlowUnitsText(ByVal intApplication As ValveApplicationMode) As String
        Select Case intApplication
            Case ValveApplicationMode.Steam
                Select Case Me.Units.FlowSteam.DisplayUnit
                    Case FlowSteamUnits.Units.lbshr
                        ' The only label here that is not looked up in DalvirixTextTranslations.
                        Return "lbs/h"
                    Case FlowSteamUnits.Units.Kghr
                        Return DalvirixTextTranslations.GetText("lblFlowUnitsKgh")
                End Select
            Case Else
                Select Case Me.GetFlowUnits()
                    Case DalvirixFlowUnit.lh
                        Return DalvirixTextTranslations.GetText("lblFlowUnitsLh")
                    Case DalvirixFlowUnit.lm
                        Return DalvirixTextTranslations.GetText("lblFlowUnitsLm")
                    Case DalvirixFlowUnit.ls
                        Return DalvirixTextTranslations.GetText("lblFlowUnitsLs")
                    Case DalvirixFlowUnit.m3h
                        Return DalvirixTextTranslations.GetText("lblFlowUnitsM3h")

                End Select
        End Select
        Return String.Empty
    End Function
    ''' <summary>
    ''' Persisted under the key PressureUnits, in the same places as the flow unit.
    ''' </summary>
    Public Property PressureUnitsx As DalvirixPressureUnit
        Get
            Return mvarPressureUnits
        End Get
        Set(ByVal value As DalvirixPressureUnit)
            mvarPressureUnits = value
            If Me.Locale = ApplicationLocale.Windows Then
                Me.IniFile.WriteEntry(NameOf(Locale), NameOf(PressureUnits), mvarPressureUnits.ToString)
            Else
                SetWebUserAccountDatabaseField(NameOf(PressureUnits), mvarPressureUnits.ToString)
            End If
        End Set
    End Property
    ''' <summary>
    ''' Only the EU region gets translated labels, and only for kPa and bar. Every other case, e.g.
    ''' psi or a non-EU region, returns the display unit's enum name.
    ''' </summary>
    Public ReadOnly Property PressureUnitsText As String
        Get
            If Me.Region = DalvirixRegion.EU Then
                Select Case Me.Units.Pressure.DisplayUnit
                    Case PressureUnits.Units.kPa
                        Return DalvirixTextTranslations.GetText("lblPressureUnitsKpa")
                    Case PressureUnits.Units.bar
                        Return DalvirixTextTranslations.GetText("lblPressureUnitsBar")
                End Select
            End If
            Return Me.Units.Pressure.DisplayUnit.ToString
        End Get
    End Property

    ''' <summary>
    ''' Reads the region from Current, not from this instance. EU always shows "Kv"; other regions
    ''' show the flow-coefficient display unit's enum name.
    ''' </summary>
    Public ReadOnly Property CvKvsUnitsText As String
        Get
            If Current.Region = DalvirixRegion.EU Then
                Return "Kv"
            Else
                Return Me.Units.FlowCoefficient.DisplayUnit.ToString
            End If
        End Get
    End Property


    Public Property Project As DalvirixProject
        Get
            Return mvarProject
        End Get
        Set(ByVal value As DalvirixProject)
            mvarProject = value
        End Set
    End Property
    Public Property AltUI As Boolean
    Public Property PriceUnits As DalvirixCountry
    Public Property SaveAsWebShopFile As String = String.Empty

    ''' <summary>
    ''' ValveBodies.ValveBodyStyle codes (enum ValveBodyStyle) that ValveTable treats specially.
    ''' </summary>
    Public Enum ValveBodyStyleCode
        ''' <summary>
        ''' Each member has the same underlying value as the ValveBodyStyle member it is assigned,
        ''' so the two enums can be cast to each other.
        ''' </summary>
        ControlStandard = ValveBodyStyle.CCV
        Vb1Threaded = ValveBodyStyle.CV
        ControlSeries6400 = ValveBodyStyle.Butterfly
        ControlCvVariable = ValveBodyStyle.EPIV
        Vb1Flanged = ValveBodyStyle.VB
        ControlPiqcvWcv = ValveBodyStyle.PIQCV
        ControlWcv = ValveBodyStyle.PI6WCCV
        ValveEnergyPifvl = ValveBodyStyle.PIFLV
    End Enum

    ''' <summary>
    ''' Flow unit codes for FlowWaterUnits.ConvertBetweenUnits (enum FlowWaterUnits.Units), as the
    ''' catalogue columns hold them: the USGPM columns are shown with the l/min label.
    ''' </summary>
    Public Enum FlowUnitsCode
        ''' <summary>
        ''' Each member equals the FlowWaterUnits.Units value it is assigned, so a cast between the
        ''' two keeps the number.
        ''' </summary>
        USGPM = FlowWaterUnits.Units.lm
        M3h = FlowWaterUnits.Units.m3h
        LPS = FlowWaterUnits.Units.ls
        KGPS = FlowWaterUnits.Units.lh
    End Enum

    Public Property ProjectIsDirty As Boolean
        Get
            Return mvarProjectIsDirty
        End Get
        Set(ByVal value As Boolean)
            mvarProjectIsDirty = value
        End Set
    End Property
    Public Property ValveDataTableChanged As Boolean
        Get
            Return mvarValveDataTableChanged
        End Get
        Set(ByVal value As Boolean)
            mvarValveDataTableChanged = value
        End Set
    End Property
    Public Property PiqcvSelected As Boolean
        Get
            Return mvarPiqcvSelected
        End Get
        Set(ByVal value As Boolean)
            mvarPiqcvSelected = value
        End Set
    End Property
    ''' <summary>
    ''' Auto-property; unlike the PIQCV and PI6WCCV flags it has no separate backing field.
    ''' </summary>
    Public Property PiflvSelected As Boolean
    Public Property Pi6wccvSelected As Boolean
        Get
            Return mvarPi6wccvSelected
        End Get
        Set(ByVal value As Boolean)
            mvarPi6wccvSelected = value
        End Set
    End Property
    Public Property NumberOfSelectedValves As Integer
        Get
            Return mvarNumberOfSelectedValves
        End Get
        Set(ByVal value As Integer)
            mvarNumberOfSelectedValves = value
        End Set
    End Property
    Public Property SaveAsFullPath As String
        Get
            Return mvarCurrentSaveAsFileName
        End Get
        Set(ByVal value As String)
            mvarCurrentSaveAsFileName = value
        End Set
    End Property
    Public Property DalvirixConnection As SwDbConnection
        Get
            Return mvarDalvirixConnection
        End Get
        Set(ByVal value As SwDbConnection)
            mvarDalvirixConnection = value
        End Set
    End Property
    Public Property DalvirixUsersConnection As SwDbConnection
        Get
            Return mvarDalvirixUsersConnection
        End Get
        Set(ByVal value As SwDbConnection)
            mvarDalvirixUsersConnection = value
        End Set
    End Property
    ''' <summary>
    ''' First read loads the value: from the DiscountAir entry of the CustomerData section on
    ''' Windows, or from the user's DiscountAir column on the web. Either source defaults to 1.0,
    ''' i.e. no discount.
    ''' </summary>
    Public Property AirDiscountMultiplier As Double
        Get
            If mvarAirDiscountMultiplier = -1 Then
                If Me.Locale = ApplicationLocale.Windows Then
                    mvarAirDiscountMultiplier = IniFile.ReadDouble("CustomerData", "DiscountAir", 1.0)
                Else
                    mvarAirDiscountMultiplier = GetWebUserAccountDatabaseFieldDouble("DiscountAir", 1.0)
                End If
            End If
            Return mvarAirDiscountMultiplier
        End Get
        Set(ByVal value As Double)
            ' Values above 1 are treated as percentages. For example, 85 becomes 0.85, while 0.85
            ' and 1 are stored as given. The scaled value is both cached and persisted.
            If value > 1 Then value = value / 100
            mvarAirDiscountMultiplier = value
            If Me.Locale = ApplicationLocale.Windows Then
                Me.IniFile.WriteEntry("CustomerData", "DiscountAir", value.ToString)
            Else
                SetWebUserAccountDatabaseField("DiscountAir", value)
            End If

        End Set
    End Property
    ''' <summary>
    ''' A session-level override. When it is above 0 the default property returns it instead of the
    ''' stored water multiplier.
    ''' </summary>
    Public Property CurrentWaterDiscountMultiplier As Double
    ''' <summary>
    ''' Same lazy load and percentage scaling as AirDiscountMultiplier, but using the DiscountWater
    ''' entry or column.
    ''' </summary>
    Public Property WaterDiscountMultiplier As Double
        Get
            If mvarWaterDiscountMultiplier = -1 Then
                If Me.Locale = ApplicationLocale.Windows Then
                    mvarWaterDiscountMultiplier = IniFile.ReadDouble("CustomerData", "DiscountWater", 1.0)
                Else
                    mvarWaterDiscountMultiplier = GetWebUserAccountDatabaseFieldDouble("DiscountWater", 1.0)
                End If
            End If
            Return mvarWaterDiscountMultiplier
        End Get
        Set(ByVal value As Double)
            ' For example, 90 is stored as 0.9. Assigning -1 would make the next read load the
            ' value from storage again.
            If value > 1 Then value = value / 100
            mvarWaterDiscountMultiplier = value
            If Me.Locale = ApplicationLocale.Windows Then
                Me.IniFile.WriteEntry("CustomerData", "DiscountWater", value.ToString)
            Else
                SetWebUserAccountDatabaseField("DiscountWater", value)
            End If
        End Set
    End Property
    ''' <summary>
    ''' The mode argument does not enter the result. An override of 0.8 in
    ''' CurrentWaterDiscountMultiplier returns 0.8; with the override at 0, the stored water
    ''' multiplier is returned.
    ''' </summary>
    Default Public ReadOnly Property DiscountMultiplier(intApplication As ValveApplicationMode) As Double
        Get
            If Me.CurrentWaterDiscountMultiplier > 0 Then Return Me.CurrentWaterDiscountMultiplier
            Return WaterDiscountMultiplier
        End Get
    End Property
    Public Property PdfFileList As PdfFileList
        Get
            Return mvarPdfFileList
        End Get
        Set(ByVal value As PdfFileList)
            mvarPdfFileList = value
        End Set
    End Property
    Public Property UserAcctNumber As Integer
        Get
            Return mvarUserAcctNumber
        End Get
        Set(ByVal value As Integer)
            mvarUserAcctNumber = value
        End Set
    End Property
    ''' <summary>
    ''' The row is fetched only when nothing is cached and UserAcctNumber is positive. Once fetched
    ''' it stays cached, even if UserAcctNumber changes, until the row is assigned again.
    ''' </summary>
    Public Property UserDataRow As DataRow
        Get
            If mvarUserDataRow Is Nothing Then
                If UserAcctNumber > 0 Then
                    ' UserAcctNumber is an Integer, so the interpolated filter is a plain number.
                    mvarUserDataRow = DalvirixUsersConnection.ExecuteDataRow($"SELECT * FROM Users WHERE UserAcctNumber = {UserAcctNumber}", "Users")
                End If
            End If
            Return mvarUserDataRow
        End Get
        Set(ByVal value As DataRow)
            mvarUserDataRow = value
        End Set
    End Property

    ''' <summary>
    ''' Both forms come from SwFile; the default includes the trailing slash, so callers can append
    ''' file names directly.
    ''' </summary>
    Public Function ApplicationPath(Optional ByVal boolIncludeTrailingSlash As Boolean = True) As String
        If boolIncludeTrailingSlash Then
            Return SwFile.ApplicationPathWithTrailingSlash
        End If
        Return SwFile.ApplicationPath()
    End Function
    ''' <summary>
    ''' Developer and Zipped installs keep data beside the executable; MSI installs use the
    ''' "Dalvirix Select Pro EU" folder under the all-users application data path. An unset install
    ''' type returns an empty string.
    ''' </summary>
    Public Function AppDataPath(Optional ByVal boolIncludeTrailingSlash As Boolean = True) As String
        Select Case InstallType
            Case AppInstallType.Developer, AppInstallType.Zipped
                Return ApplicationPath(boolIncludeTrailingSlash)
            Case AppInstallType.Msi
                Return SwFile.FileSpecWithTrailingSlash(SwShell.GetAllUsersApplicationDataPath() & "\Dalvirix Select Pro EU", boolIncludeTrailingSlash)
        End Select
        Return String.Empty
    End Function
    ''' <summary>
    ''' After a save-as, schedules default to the folder of that file; otherwise to a Schedules
    ''' folder under the application path.
    ''' </summary>
    Public Function CurrentSchedulesFolder(ByVal boolIncludeTrailingSlash As Boolean) As String
        If SaveAsFullPath <> String.Empty Then Return SwFile.FileSpecGetParent(SaveAsFullPath, , boolIncludeTrailingSlash)
        Return SwFile.FileSpecWithTrailingSlash(Current.ApplicationPath & "Schedules", boolIncludeTrailingSlash)
    End Function
    Public Function ExportFolder(ByVal boolIncludeTrailingSlash As Boolean) As String
        Return SwFile.FileSpecWithTrailingSlash(Current.ApplicationPath & "Export", boolIncludeTrailingSlash)
    End Function
    Public Function ResourcesFolder(Optional ByVal boolIncludeTrailingSlash As Boolean = True) As String
        ' Built from AppDataPath, so for MSI installs the Resources folder lives under the
        ' all-users application data folder, not beside the executable.
        Return SwFile.FileSpecWithTrailingSlash(Current.AppDataPath & "Resources", boolIncludeTrailingSlash)
    End Function
    Public Property PdfFilesFolder As String
        Get
            ' A PdfFiles entry in the Paths section overrides the default PDF folder under
            ' AppDataPath.
            Dim strFolder As String = Me.IniFile.ReadEntry("Paths", "PdfFiles")
            If strFolder = String.Empty Then strFolder = SwFile.FileSpecWithTrailingSlash(Current.AppDataPath & "PDF")
            Return strFolder
        End Get
        Set(ByVal value As String)
            Me.IniFile.WriteEntry("Paths", "PdfFiles", value)
        End Set
    End Property
    Public Property MediaFilesFolder As String
        Get
            Dim strFolder As String = Me.IniFile.ReadEntry("Paths", "MediaFiles")
            ' The default sits under the application folder, not AppDataPath, unlike the PDF
            ' folder.
            If strFolder = String.Empty Then strFolder = SwFile.FileSpecWithTrailingSlash(Current.ApplicationPath & "Media Download\")
            Return strFolder
        End Get
        Set(ByVal value As String)
            Me.IniFile.WriteEntry("Paths", "MediaFiles", value)
        End Set
    End Property

    ''' <summary>
    ''' Does nothing and returns an empty string while UserAcctNumber is 0. Otherwise it returns the
    ''' error text left in strError by the UPDATE.
    ''' </summary>
    Public Function SetWebUserAccountDatabaseField(strFieldName As String, strValue As String) As String
        Dim strError As String = String.Empty
        If UserAcctNumber = 0 Then

        Else
            ' Closing brackets in the field name are doubled so the name stays a single bracketed
            ' identifier; the value is formatted by StrSql.
            DalvirixUsersConnection.ExecuteNonQuery($"UPDATE Users SET [{strFieldName.Replace("]", "]]")}] = {SwString.StrSql(strValue)} WHERE UserAcctNumber = {UserAcctNumber}", strError)
            ' Keeps the cached row in step with the database, but only when the row has a column
            ' of that name.
            If UserDataRow IsNot Nothing AndAlso UserDataRow.Table.Columns.Contains(strFieldName) Then UserDataRow.Item(strFieldName) = strValue
        End If
        Return strError
    End Function
    ''' <summary>
    ''' Overload used for the discount multipliers. It writes the number directly in the statement
    ''' rather than as quoted text.
    ''' </summary>
    Private Function SetWebUserAccountDatabaseField(strFieldName As String, dblValue As Double) As String
        Dim strError As String = String.Empty
        If UserAcctNumber = 0 Then

        Else
            ' Invariant culture makes 0.85 come out as "0.85" even where the local decimal
            ' separator is a comma.
            DalvirixUsersConnection.ExecuteNonQuery($"UPDATE Users SET [{strFieldName.Replace("]", "]]")}] = {dblValue.ToString(System.Globalization.CultureInfo.InvariantCulture)} WHERE UserAcctNumber = {UserAcctNumber}", strError)
            If UserDataRow IsNot Nothing Then UserDataRow.Item(strFieldName) = dblValue
        End If
        Return strError
    End Function
    ''' <summary>
    ''' Both guards return the default: no account number, or no row found for it.
    ''' </summary>
    Private Function GetWebUserAccountDatabaseFieldString(strFieldName As String, strDefault As String) As String
        If UserAcctNumber = 0 Then
            Return strDefault
        ElseIf UserDataRow Is Nothing Then
            Return strDefault
        Else
            Return SwDataRow.GetStringValue(UserDataRow, strFieldName, strDefault)
        End If
    End Function
    Private Function GetWebUserAccountDatabaseFieldDouble(strFieldName As String, dblDefault As Double) As Double
        If UserAcctNumber = 0 Then
            Return dblDefault
        ElseIf UserDataRow Is Nothing Then
            Return dblDefault
        Else
            Return SwDataRow.GetDoubleValue(UserDataRow, strFieldName, dblDefault)
        End If
    End Function
    Public Property DalvirixPartnerProfile As String
        Get
            Return Me.IniFile.ReadEntry("CustomerData", "DalvirixPartnerProfile")
        End Get
        Set(ByVal value As String)
            Me.IniFile.WriteEntry("CustomerData", "DalvirixPartnerProfile", value)
        End Set
    End Property
    ''' <summary>
    ''' Calculated address lines take priority. Any other field is read from the CustomerData
    ''' section on Windows or from the user's row on the web, and is empty when missing.
    ''' </summary>
    Public Property CustomerInformationField(ByVal strFieldName As String) As String
        Get
            Dim strValue As String = GetCalculatedCustomerInformationField(strFieldName)
            If strValue <> String.Empty Then Return strValue
            If Me.Locale = ApplicationLocale.Windows Then
                Return IniFile.ReadEntry("CustomerData", strFieldName)
            Else
                Return GetWebUserAccountDatabaseFieldString(strFieldName, String.Empty)
            End If
        End Get
        Set(ByVal value As String)
            If Me.Locale = ApplicationLocale.Windows Then
                IniFile.WriteEntry("CustomerData", strFieldName, value)
            Else
                SetWebUserAccountDatabaseField(strFieldName, value)
            End If
        End Set
    End Property
    Private Function GetCalculatedCustomerInformationField(ByVal strFieldName As String) As String
        Select Case strFieldName
            Case "CustomerAddress3"
                ' Recursion ends here because the City, State and Zip names are not calculated.
                ' With all three empty the result is two spaces, which is not empty, so the stored
                ' CustomerAddress3 value is never consulted.
                Return CustomerInformationField("CustomerCity") & " " & CustomerInformationField("CustomerState") & " " & CustomerInformationField("CustomerZip")
            Case "CustomerAddress4"
                Return CustomerInformationField("CustomerCountry")
            Case "DalvirixAddress3"
                Return CustomerInformationField("DalvirixCity") & " " & CustomerInformationField("DalvirixState") & " " & CustomerInformationField("DalvirixZip")
            Case "DalvirixAddress4"
                Return CustomerInformationField("DalvirixCountry")
        End Select
        Return String.Empty
    End Function
    ''' <summary>
    ''' Lookup order: an entry in PdfFileList, which may refresh the file before returning its path;
    ''' then a file of that name in PdfFilesFolder; otherwise an empty string.
    ''' </summary>
    Public Function GetPdfFileLocalPath(strPdfFileName As String) As String
        If (PdfFileList IsNot Nothing) Then
            'This Pdf is in the database
            Dim objPdfFileListEntry As PdfFileListEntry = PdfFileList.FindByPdfFileName(strPdfFileName)
            If objPdfFileListEntry IsNot Nothing Then
                Return objPdfFileListEntry.EnsureLatestAndGetFullPath
            End If
        End If

        'This pdf is not in the database
        Dim strFullPath As String = SwFile.FileSpecWithTrailingSlash(PdfFilesFolder) & strPdfFileName
        If SwFile.FileExists(strFullPath) Then Return strFullPath
        Return String.Empty
    End Function
    ''' <summary>
    ''' Returns True only when a path was found and SwFile.ShowPdfFile reported no error. A missing
    ''' file shows only the translated download-error message, because strError stays empty in that
    ''' case.
    ''' </summary>
    Public Function ShowPdfFile(strPdfFileName As String) As Boolean
        Dim strError As String = String.Empty
        Dim strFullPath As String = GetPdfFileLocalPath(strPdfFileName)
        If strFullPath = String.Empty Then
            MessageBox.Show($"{DalvirixTextTranslations.GetText("lblDownloadError")} {strPdfFileName}", Current.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            strError = SwFile.ShowPdfFile(strFullPath)
        End If
        If strError <> String.Empty Then
            MessageBox.Show($"Unable to find or download '{strPdfFileName}': {strError}", Current.ApplicationTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        Return strFullPath <> String.Empty AndAlso strError = String.Empty
    End Function
    ''' <summary>
    ''' Hands the download to a new frmPdfDownloadProgress and reports nothing back to the caller.
    ''' </summary>
    Public Sub DownloadPdfFile(strPdfFileName As String)
        Dim strError As String = String.Empty
        Dim frm As New frmPdfDownloadProgress()
        Call frm.SimpleDownloadFile(strPdfFileName)
    End Sub
    ''' <summary>
    ''' Returns an empty string when the file was found and sent to print; otherwise a message
    ''' naming the file.
    ''' </summary>
    Public Function PrintPdf(strPdfFileName As String) As String
        Dim strError As String = String.Empty
        Dim strFullPath As String = GetPdfFileLocalPath(strPdfFileName)
        If strFullPath = String.Empty Then
            strError = $"Unable to find or download '{strPdfFileName}'"
        Else
            SwFile.PrintPdfFile(strFullPath)
        End If
        Return strError
    End Function
    Public Property ProxyEnabled As Boolean
        Get
            Return Me.IniFile.ReadBoolean("WebProxy", "ProxyEnabled", False)
        End Get
        Set(ByVal value As Boolean)
            Me.IniFile.WriteEntry("WebProxy", "ProxyEnabled", value.ToString)
        End Set
    End Property
    Public Property ProxyHost As String
        Get
            Return Me.IniFile.ReadEntry("WebProxy", "ProxyHost")
        End Get
        Set(ByVal value As String)
            Me.IniFile.WriteEntry("WebProxy", "ProxyHost", value)
        End Set
    End Property
    Public Property ProxyPort As Integer
        Get
            ' Defaults to port 80 when the WebProxy section has no ProxyPort entry.
            Return Me.IniFile.ReadInteger("WebProxy", "ProxyPort", 80)
        End Get
        Set(ByVal value As Integer)
            Me.IniFile.WriteEntry("WebProxy", "ProxyPort", value.ToString)
        End Set
    End Property
    ''' <summary>
    ''' Returns Nothing when the proxy is disabled or no host is set, leaving callers to use their
    ''' default network settings. Otherwise it builds a proxy that sends the current Windows user's
    ''' credentials.
    ''' </summary>
    Public Function GetProxy() As IWebProxy
        If Not ProxyEnabled Then Return Nothing
        Dim strHost As String = ProxyHost
        If strHost = String.Empty Then Return Nothing
        Dim intPort As Integer = ProxyPort
        Dim objProxy As New WebProxy(strHost, intPort)
        objProxy.Credentials = CredentialCache.DefaultCredentials
        Return objProxy
    End Function

    Public Shared Shadows Sub WriteLine(ByVal strMessage As String, Optional intIndent As Integer = 0)
        Try
            ' Each level of indent adds four spaces. With DiagnosticMessagesIndent 1 and intIndent
            ' 1, the message gets eight spaces after the tab. Turning the timestamp off drops only
            ' the time; the tab and two spaces remain.
            strMessage = SwString.IIf(Current.DiagnosticMessagesPrefixTimestamp, Now.ToString("MM/dd/yyyy HH:mm:ss.fff"), "") & vbTab & "  " & SwString.StrRepeat("    ", Current.DiagnosticMessagesIndent + intIndent) & strMessage
            Current.DiagnosticMessages.Add(strMessage)
            Debug.WriteLine(strMessage)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Every logged line is kept in memory for the life of the instance that Current returned at
    ''' the time of the call.
    ''' </summary>
    Private DiagnosticMessages As New List(Of String)
    Public DiagnosticMessagesPrefixTimestamp As Boolean = True
    Private DiagnosticMessagesIndent As Integer = 0
End Class
