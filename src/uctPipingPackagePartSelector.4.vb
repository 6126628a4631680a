Option Explicit On
Option Strict On
Imports System.Collections.Generic
Imports Aldenor.Data
Imports Aldenor.IO

''' <summary>
''' Partial class for uctPipingPackagePartSelector
''' </summary>
''' <remarks>
''' This class contains code for the selection of 
''' piping packages.  It is part of a partial class
''' that includes the visual interface and other
''' pieces of business logic.
''' 
''' </remarks>
Partial Public Class uctPipingPackagePartSelector
    Inherits DalvirixPartSelector

    ''' <summary>
    ''' Height scale factor, picture box height divided by background image height. Only
    ''' BuildComponentImage sets it, and only when it builds a background image; non-background
    ''' images reuse the last stored value.
    ''' </summary>
    Private Property HRatio As Double
        Get
            Return mvarHRatio
        End Get
        Set(value As Double)
            mvarHRatio = value
        End Set
    End Property

    ''' <summary>
    ''' Venturi flow rows loaded by InitializeOnLoad from GetVenturiData; holds Nothing if that
    ''' query failed.
    ''' </summary>
    Private Property MbvVenturiDataTable As DataTable
        Get
            Return mvarMbvVenturiDataTable
        End Get
        Set(value As DataTable)
            mvarMbvVenturiDataTable = value
        End Set
    End Property

    ''' <summary>
    ''' Piping parts loaded once at startup. Its DefaultView is shared by every Fill and Add method,
    ''' and each of them replaces RowFilter and, in the Fill path, Sort.
    ''' </summary>
    Private Property PipingPartsDataTable As DataTable
        Get
            Return mvarPipingPartsDataTable
        End Get
        Set(value As DataTable)
            mvarPipingPartsDataTable = value
        End Set
    End Property

    ''' <summary>
    ''' Copied into PipingCoilSize by GetPipingParameters.
    ''' </summary>
    Private Property SelectedCoilSize As Integer
        Get
            Return mvarSelectedCoilSize
        End Get
        Set(value As Integer)
            mvarSelectedCoilSize = value
        End Set
    End Property

    Private Property SelectedCoilCoupleSize As Integer
        Get
            Return mvarSelectedCoilCoupleSize
        End Get
        Set(value As Integer)
            mvarSelectedCoilCoupleSize = value
        End Set
    End Property

    Private Property SelectedPackageType As ValvePackages
        Get
            Return mvarSelectedPackageType
        End Get
        Set(value As ValvePackages)
            mvarSelectedPackageType = value
        End Set
    End Property

    Private Property SelectedRunOutPipeSize As Integer
        Get
            Return mvarSelectedRunOutPipeSize
        End Get
        Set(value As Integer)
            mvarSelectedRunOutPipeSize = value
        End Set
    End Property

    Private Property SelectedRunOutPipeCoupleSize As Integer
        Get
            Return mvarSelectedRunOutPipeCoupleSize
        End Get
        Set(value As Integer)
            mvarSelectedRunOutPipeCoupleSize = value
        End Set
    End Property

    Private Property SelectedValveBodySize As Integer
        Get
            Return mvarSelectedValveBodySize
        End Get
        Set(value As Integer)
            mvarSelectedValveBodySize = value
        End Set
    End Property

    Private Property SelectedValveBodyStyle As Integer
        Get
            Return mvarSelectedValveBodyStyle
        End Get
        Set(value As Integer)
            mvarSelectedValveBodyStyle = value
        End Set
    End Property

    ''' <summary>
    ''' Converted with ToString into PipingValvePartNumber by GetPipingParameters, so it must hold a
    ''' value before a package is added.
    ''' </summary>
    Private Property SelectedValveMfgPtNumber As String
        Get
            Return mvarSelectedValveMfgPtNumber
        End Get
        Set(value As String)
            mvarSelectedValveMfgPtNumber = value
        End Set
    End Property

    Private Property SelectedValvePattern As Integer
        Get
            Return mvarSelectedValvePattern
        End Get
        Set(value As Integer)
            mvarSelectedValvePattern = value
        End Set
    End Property

    ''' <summary>
    ''' When True, BuildImage does nothing and BuildComponentImage returns Nothing, so the preview
    ''' keeps its current picture.
    ''' </summary>
    Private Property SkipImageBuild As Boolean
        Get
            Return mvarSkipImageBuild
        End Get
        Set(value As Boolean)
            mvarSkipImageBuild = value
        End Set
    End Property

    ''' <summary>
    ''' Passed both to the preview image builder and to PipingNomenclature.Initialize, so the
    ''' picture and the part code follow the same location value.
    ''' </summary>
    Private Property ValveLocation As String
        Get
            Return mvarValveLocation
        End Get
        Set(value As String)
            mvarValveLocation = value
        End Set
    End Property

    ''' <summary>
    ''' Copied into the parameters by GetPipingParameters; AddPackageToSchedule later replaces that
    ''' copy with the valve type combobox text.
    ''' </summary>
    Public Property ValveType As String
        Get
            Return mvarValveType
        End Get
        Set(value As String)
            mvarValveType = value
        End Set
    End Property

    Private Property WithHoses As Boolean
        Get
            Return mvarWithHoses
        End Get
        Set(value As Boolean)
            mvarWithHoses = value
        End Set
    End Property

    ''' <summary>
    ''' Width scale factor, picture box width divided by background image width. Pairs with HRatio
    ''' and is set at the same point.
    ''' </summary>
    Private Property WRatio As Double
        Get
            Return mvarWRatio
        End Get
        Set(value As Double)
            mvarWRatio = value
        End Set
    End Property


    ''' <summary>
    ''' Set by ConfigureValvePipingPackage from the loaded schedule row. Guid.Empty means no row is
    ''' linked. AddPackageToSchedule reads it and clears it again after a new row is added.
    ''' </summary>
    Private Property ScheduleRowAssemblyId As Guid

    ''' <summary>
    ''' Companion to ScheduleRowAssemblyId; ScheduleTableName.Unknown means no linked table. It is
    ''' set and cleared at the same points.
    ''' </summary>
    Private Property ScheduleRowTableName As ScheduleTableName


    ''' <summary>
    ''' Updates the image for the piping components
    ''' </summary>
    Private Sub BuildImage()
        ' Redraws the preview only in package mode and only once a coil size is chosen; in
        ' components-only mode the preview keeps whatever image it last showed.
        If SkipImageBuild Then Return
        If radComponentsOnly.Checked Then
            Return
        End If
        If cbxCoilSize.SelectedIndex < 0 Then Return
        ' Zoom keeps the composed image's aspect ratio inside the picture box, even when its size
        ' does not match the box exactly.
        pbxPiping.BackgroundImageLayout = ImageLayout.Zoom
        pbxPiping.BackgroundImage = PipingPackageImage.GetImage(BasePathPics, Me.pbxPiping.Width, Me.pbxPiping.Height, WithHoses, ValveLocation, PipingComponents)
    End Sub

    ''' <summary>
    ''' Updates the image for a given component
    ''' </summary>
    ''' <param name="fullPath">specified image path</param>
    ''' <param name="isBackground">specifies if the new image is a background</param>
    ''' <returns>
    ''' The scaled bitmap, or Nothing if no image was built
    ''' </returns>
    ''' <remarks>Changes the images</remarks>      
    Private Function BuildComponentImage(ByVal fullPath As String, ByVal isBackground As Boolean) As Bitmap

        ' A background image must be built before any overlay. Its call fixes the ratios, and each
        ' later overlay is scaled by those same ratios so it lines up with the background.
        ' Example: a 400 px box and an 800 px wide background give WRatio 0.5, so a 120 px overlay
        ' is drawn 60 px wide.
        If Not SkipImageBuild Then
            If SwFile.FileExists(fullPath) Then

                ' Backslashes are turned into forward slashes before loading; both separators name
                ' the same file on Windows.
                Dim bmpThis As Image = Drawing.Image.FromFile(fullPath.Replace("\", "/"))

                If isBackground Then
                    WRatio = Me.pbxPiping.Width / bmpThis.Width
                    HRatio = Me.pbxPiping.Height / bmpThis.Height
                End If

                ' The scaled copy is made before the source image is disposed. The caller receives
                ' a new Bitmap and does not hold the file open.
                Dim tempObj As New Bitmap(bmpThis, Convert.ToInt32(bmpThis.Width * mvarWRatio), _
                Convert.ToInt32(bmpThis.Height * mvarHRatio))
                bmpThis.Dispose()
                Return tempObj
            Else
                Return Nothing
            End If
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Gets the piping component for a box number
    ''' </summary>
    ''' <param name="thisBoxNumber">Receives the box number as integer</param>
    ''' <returns>Returns the piping component</returns>
    Private Function GetComponentBox(thisBoxNumber As Integer) As PipingPackageComponent
        ' Maps a box number to the package component held for it. Box numbers 6 and 7 share Box6,
        ' and 5 or any number outside the listed cases returns Nothing, so callers must check for
        ' Nothing.
        Select Case thisBoxNumber
            Case 1
                Return Box1Hose
            Case 2
                Return Box2Union
            Case 3
                Return Box3
            Case 4
                Return Box4
            Case 6, 7
                Return Box6
            Case 8
                Return Box8
            Case 9
                Return Box9Bypass
            Case Else
                Return Nothing
        End Select
    End Function


    ''' <summary>
    ''' Initializes the onLoad method 
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitializeOnLoad()

        'Set default size property name
        Me.SizePropertyName = "ValvePropertyName"

        'Refresh the units
        Me.UnitsChanged()
        'Read piping components table and fill local data table
        Me.PipingPartsDataTable = GetPipingData()
        'Read the MBV venturi list
        MbvVenturiDataTable = GetVenturiData()

        ' The picture path is taken from the application folder, so the icons load wherever the
        ' program is installed; a missing file makes Image.FromFile throw here, during load.
        Dim PicturesPath As String = DalvirixGlobals.Current.ApplicationPath(True) & "Resources\Piping\"

        'Assign Images To Box Images At initial Load of Form
        Me.pbxHose.Image = Drawing.Image.FromFile((PicturesPath & "Hose_sm.png").Replace("\", "/"))
        Me.pbxIsoValve.Image = Drawing.Image.FromFile((PicturesPath & "IsolationValve.png").Replace("\", "/"))
        Me.pbxMBV.Image = Drawing.Image.FromFile((PicturesPath & "Manual Balance Valve.png").Replace("\", "/"))
        Me.pbxStrainer.Image = Image.FromFile((PicturesPath & "strainer.png").Replace("\", "/"))
        Me.pbxUnion.Image = Image.FromFile((PicturesPath & "Union.png").Replace("\", "/"))

        ' The extra body and tail labels copy the text of the first pair, so any translation
        ' already applied to lblBodyEnd and lblTailEnd carries over to them.
        Me.lblBodyEnd2.Text = Me.lblBodyEnd.Text
        Me.lblBodyEnd3.Text = Me.lblBodyEnd.Text
        Me.lblBodyEnd4.Text = Me.lblBodyEnd.Text
        Me.lblTailEnd2.Text = Me.lblTailEnd.Text
        Me.lblTailEnd3.Text = Me.lblTailEnd.Text
        Me.lblTailEnd4.Text = Me.lblTailEnd.Text

        ' Boxes and page state are reset only after the parts and venturi tables are loaded above,
        ' and before the valve type list is filled below.
        Call Me.InitializeBoxes()
        Call Me.ReinitializePage()

        'Add items to the Valve Type dropdown
        With Me.cbxValveType.Items
            ' The order of these four entries fixes the indexes that ConfigureValvePipingPackage
            ' selects: 0 CCV 2-Way, 1 CCV 3-Way, 2 PICCV, 3 Zone. Reordering them changes which
            ' type a loaded row shows.
            .Add("CCV 2-Way")
            .Add("CCV 3-Way")
            .Add("PICCV")
            .Add("Zone")
        End With
        FillSizeDataNoDB(cbxValveSize, PipingComponentTypes.Valve, 1, ComponentEndSizeRanges.All, False)
    End Sub

    ''' <summary>
    ''' Configures the valve piping selection package from a schedule row
    ''' </summary>
    ''' <param name="sRow">Takes a schedule row assembly</param>
    ''' <remarks>Resets the controls before applying the row</remarks>      
    Public Sub ConfigureValvePipingPackage(ByVal sRow As ScheduleRow)
        ' All application, package and panel controls are reset and package mode is switched on
        ' before the row is read, so no earlier selection carries into the loaded row.
        ResetApplicationControls()
        Me.ResetPackageControls()
        Me.ResetPackagePanels()
        Me.ReinitializePage()
        radValvePipingPackage.Checked = True

        Dim partNumber As String

        ' Missing values fall back to an empty part number and to pattern 0, so a row without
        ' valve data still maps to a type below.
        partNumber = SwDataRow.GetStringValue(sRow.ValveRow, "MfgPartNumber", "", "")

        Dim ValvePattern As Integer
        ValvePattern = SwDataRow.GetIntegerValue(sRow.ValveRow, "ValvePattern", 0, 0)

        ' Maps body style and pattern to the valve type list. Example: a CCV row whose pattern is
        ' TwoWay selects index 0, CCV 2-Way, and a CCV row with any other pattern selects index 1.
        ' A PICCV row selects 2, and every other style falls to 3, Zone.
        Select Case SwDataRow.GetIntegerValue(sRow.ValveRow, "ValveBodyStyle", 0, 0)

            Case ValveBodyStyle.PICCV
                cbxValveType.SelectedIndex = 2

            Case ValveBodyStyle.CCV
                If ValvePattern = Aldenor.Dalvirix.ValvePattern.TwoWay Then
                    cbxValveType.SelectedIndex = 0
                Else
                    cbxValveType.SelectedIndex = 1
                End If

            Case Else
                cbxValveType.SelectedIndex = 3

        End Select

        ' The part number is applied only after the valve type index is set.
        Me.cbxValvePrdNumber.SelectedValue = partNumber
        ' Remembering the row's assembly id and schedule table lets AddPackageToSchedule attach
        ' LinkedAssemblyId and LinkedTableName when this package is saved.
        Me.ScheduleRowAssemblyId = sRow.AssemblyId
        Me.ScheduleRowTableName = sRow.ScheduleName
    End Sub

    ''' <summary>
    ''' Fills the MBV flow range list for a valve body size
    ''' </summary>
    ''' <param name="valveBodySize"></param>
    ''' <remarks></remarks>
    Private Sub FillRangeGPM(ByVal valveBodySize As Integer)
        ' Flow ranges are fixed per valve body size: sizes 1 and 2 offer four venturis, 3 offers
        ' two, 4 and 5 offer one, and 6 offers two. Any other size leaves the list empty after the
        ' clear below.
        Dim myList As New List(Of PipingComboItem)
        cbxMbvGpmRange.Items.Clear()
        cbxMbvGpmRange.Text = String.Empty

        Select Case valveBodySize
            Case 1, 2
                Dim Venturi4 As New PipingComboItem
                Dim Venturi6 As New PipingComboItem
                Dim Venturi9 As New PipingComboItem
                Dim Venturi12 As New PipingComboItem
                Venturi4.DisplayText = ".42-1.30"
                Venturi4.VenturiNumber = 4
                myList.Add(Venturi4)
                Venturi6.DisplayText = "1.31-2.65"
                Venturi6.VenturiNumber = 6
                myList.Add(Venturi6)
                Venturi9.DisplayText = "1.90-7.00"
                Venturi9.VenturiNumber = 9
                myList.Add(Venturi9)
                Venturi12.DisplayText = "4.00-13.00"
                Venturi12.VenturiNumber = 12
                myList.Add(Venturi12)
            Case 3
                Dim Venturi10 As New PipingComboItem
                Dim Venturi14 As New PipingComboItem
                Venturi10.DisplayText = "2.50-7.00"
                Venturi10.VenturiNumber = 10
                myList.Add(Venturi10)
                Venturi14.DisplayText = "5.50-17.47"
                ' This entry carries venturi number 14.5 although its variable is named for 14;
                ' AddComponentsToSchedule filters the parts table on this stored number.
                Venturi14.VenturiNumber = 14.5F
                myList.Add(Venturi14)
            Case 4
                Dim Venturi19 As New PipingComboItem
                Venturi19.DisplayText = "9.00-35.80"
                Venturi19.VenturiNumber = 19
                myList.Add(Venturi19)
            Case 5
                Dim Venturi22 As New PipingComboItem
                Venturi22.DisplayText = "10.81-40.80"
                Venturi22.VenturiNumber = 22
                myList.Add(Venturi22)
            Case 6
                Dim Venturi25 As New PipingComboItem
                Dim Venturi32 As New PipingComboItem
                Venturi25.DisplayText = "15.50-56.90"
                Venturi25.VenturiNumber = 25
                myList.Add(Venturi25)
                Venturi32.DisplayText = "27.00-95.00"
                Venturi32.VenturiNumber = 32
                myList.Add(Venturi32)
        End Select
        ' Each range text is split at the dash, and both ends are parsed as GPM, converted to the
        ' current display flow unit for water and formatted with two decimals. Example: ".42-1.30"
        ' becomes the converted value of 0.42, a dash, then the converted value of 1.30. The
        ' venturi number is left unchanged.
        For Each oneMbv As PipingComboItem In myList
            Dim saryGpm As String() = oneMbv.DisplayText.Split("-"c)
            oneMbv.DisplayText = DalvirixGlobals.Current.Units.ConvertFlowForDisplay( _
            Types.SwDouble.Parse(saryGpm(0), 0, False), ValveApplicationMode.Water).ToString("F2") & "-" & DalvirixGlobals.Current.Units.ConvertFlowForDisplay( _
            Types.SwDouble.Parse(saryGpm(1), 0, False), ValveApplicationMode.Water).ToString("F2")
            cbxMbvGpmRange.Items.Add(oneMbv)
        Next
        ' Body sizes 4 and 5 yield exactly one range, which is selected at once so the user does
        ' not have to pick it.
        If cbxMbvGpmRange.Items.Count = 1 Then cbxMbvGpmRange.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Fill size data for different components from the database
    ''' </summary>
    ''' <param name="strFilterString">Row filter for the piping data</param>
    ''' <param name="strSort">Sort order for the piping data</param>
    ''' <param name="strText">Text shown in the combobox</param>
    ''' <param name="cbx">Combobox to fill</param>
    ''' <param name="partType">Component type</param>
    ''' <param name="isBody">True for body ends, False for tail ends</param>
    ''' <remarks></remarks>
    Private Sub FillSizeDataFromDB(ByVal strFilterString As String, ByVal strSort As String, _
    ByVal strText As String, ByVal cbx As ComboBox, ByVal partType As PipingComponentTypes, isBody As Boolean)

        'Initialize variables
        Dim dvPiping As DataView
        ' Tracks the display text of the last item added. Only items whose text differs from the
        ' one just before are kept, so duplicates are dropped only when the sort order places them
        ' next to each other.
        Dim strItemText As String = ""
        Dim tempItem As PipingComboItem
        Dim intComponentSize As Integer = 0
        Dim strComponentFitting As String = ""

        'Bind dataview to sql data table
        dvPiping = Me.PipingPartsDataTable.DefaultView

        ' This filter and sort stay on the shared DefaultView after the method returns, until
        ' another method replaces them.
        With dvPiping
            .RowFilter = strFilterString
            .Sort = strSort
        End With
        Dim cbxItem As PipingComboItem = Nothing
        ' The current selection is saved before the list is cleared, so it can be selected again
        ' below if an item with the same text is still offered.
        If cbx.SelectedIndex >= 0 Then
            cbxItem = CType(cbx.SelectedItem, PipingComboItem)
        End If
        cbx.Items.Clear()
        cbx.Text = ""
        For Each drvPipeSize As DataRowView In dvPiping

            tempItem = New PipingComboItem
            ' Hose rows carry pipe size and length; every other part type reads either its body
            ' columns or its tail columns, chosen by isBody. A null in any of these columns makes
            ' the CInt or CStr conversion throw.
            If partType = PipingComponentTypes.Hose Then
                tempItem.ComboItemType = ComboListType.Hose
                tempItem.SizeInt = CInt(drvPipeSize("PipeSize"))
                tempItem.SizeStr = PipingPackageComponent.ConvertSizeCodeToString(tempItem.SizeInt)
                tempItem.LengthInt = CInt(drvPipeSize("PipeLength"))
                tempItem.LengthString = PipingPackageComponent.ConvertSizeCodeToString(tempItem.LengthInt)
            Else
                If isBody Then
                    tempItem.ComboItemType = ComboListType.ComponentBody
                    intComponentSize = CInt(drvPipeSize("BodySize"))
                    strComponentFitting = CStr(drvPipeSize("BodyType"))
                Else
                    tempItem.ComboItemType = ComboListType.ComponentTail
                    intComponentSize = CInt(drvPipeSize("TailSize"))
                    strComponentFitting = CStr(drvPipeSize("TailType"))
                End If
                tempItem.ComponentType = partType
                tempItem.SizeInt = intComponentSize
                tempItem.SizeStr = PipingPackageComponent.ConvertSizeCodeToString(intComponentSize)
                tempItem.FittingType = strComponentFitting
            End If

            tempItem.SetDisplayText()
            If strItemText <> tempItem.DisplayText Then
                cbx.Items.Add(tempItem)
                strItemText = tempItem.DisplayText
            End If
        Next

        ' The prompt text is shown when nothing ends up selected. A single remaining item is
        ' always selected, otherwise the earlier choice is matched by display text.
        cbx.Text = strText
        If cbx.Items.Count = 1 Then
            cbx.SelectedIndex = 0
        ElseIf cbxItem IsNot Nothing Then
            For Each oneItem As PipingComboItem In cbx.Items
                If oneItem.DisplayText = cbxItem.DisplayText Then
                    cbx.SelectedItem = oneItem
                    Exit For
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Fills the hose sizes from the piping data
    ''' </summary>
    ''' <param name="cbxHose">Takes in a ComboBox</param>
    ''' <param name="intPipeSize">Takes in a pipe size as int = -1</param>
    Private Sub FillHoseSizeDataFromDb(ByVal cbxHose As ComboBox, Optional ByVal intPipeSize As Integer = -1)

        ' A pipe size of -1, the default, lists hoses of every size. Any value from 0 upward adds
        ' an exact PipeSize filter, so 0 matches only rows whose size is 0.
        Dim strFilterString As String
        Dim strSort As String
        Dim strText As String

        'Intialize Filterstring, sort and text
        strFilterString = "Region = 1" & " AND " & _
        "PartType = '" & PipingComponentTypes.Hose.ToString() & "'"
        If intPipeSize > -1 Then strFilterString &= " AND PipeSize = " & intPipeSize.ToString
        strSort = "PipeSize ASC, PipeLength ASC"
        strText = DalvirixTextTranslations.GetText("lblHoseDropDown", "Select a size from the drop down")
        'Fill combobox
        FillSizeDataFromDB(strFilterString, strSort, strText, cbxHose, PipingComponentTypes.Hose, False)

    End Sub

    ''' <summary>
    ''' Fills the body end sizes from the piping data
    ''' </summary>
    ''' <param name="cbx">Takes in a ComboBox</param>
    ''' <param name="intStartSize">Takes in a start size</param>
    ''' <param name="range">Takes in a size range</param>
    ''' <param name="partType">Takes in a component type</param>
    ''' <param name="hasExtensions">Takes in a boolean value hasExtensions</param>
    ''' <param name="hasPTPorts">Takes in a boolean value the package has a hasPTPorts</param>
    ''' <param name="intTailSize"></param>
    ''' <remarks>Pulls the data from a pipe packages data source</remarks>
    Private Sub FillBodyEndSizeDataFromDb(ByVal cbx As ComboBox, _
    ByVal intStartSize As Integer, ByVal range As ComponentEndSizeRanges, ByVal partType As PipingComponentTypes, ByVal hasExtensions As Boolean, _
    ByVal hasPTPorts As Boolean, intTailSize As Integer)

        'Initialize variables
        Dim intMinSize As Integer
        ' Lists body ends whose size lies within the range built from intStartSize and whose PT
        ' port and extension flags match exactly. A tail size above 0 also requires that exact
        ' tail size.
        Dim intMaxSize As Integer
        Dim strFilterString As String
        Dim strSort As String
        Dim strText As String

        'Set the min and max sizes
        GetSizeRange(intStartSize, range, intMinSize, intMaxSize)

        'Create filter string
        strFilterString = "Region = 1" & " AND " & _
        "PartType = '" & partType.ToString() & "'" & " AND " & _
        "(BodySize >= " & intMinSize & " AND BodySize <= " & intMaxSize & ") AND " & _
        "PTPort = " & System.Convert.ToByte(hasPTPorts) & " AND " & _
        "Extension = " & System.Convert.ToByte(hasExtensions)

        ' The combobox is picked out by its control name: box 9 lists only F NPT body ends, so
        ' renaming that control removes this restriction.
        If cbx.Name = "cbxBox9BodyEnd" Then
            strFilterString &= " AND BodyType = 'F NPT'"
        End If

        If intTailSize > 0 Then
            strFilterString &= " AND TailSize = " & intTailSize
        End If

        'Create sort and text strings
        strSort = "BodySize Asc, BodyType Asc"
        strText = DalvirixTextTranslations.GetText("lblBodySizeDropDown", "--Body Size--")

        'Fill the combobox
        FillSizeDataFromDB(strFilterString, strSort, strText, cbx, partType, True)

    End Sub

    ''' <summary>
    ''' Fills the tail end sizes from the piping data
    ''' </summary>
    ''' <param name="cbx">Takes in a ComboBox</param>
    ''' <param name="intStartSize">Takes in the start size Integer</param>
    ''' <param name="range">Takes in the range for the Tails size</param>
    ''' <param name="partType">Takes in the part type for the components</param>
    ''' <param name="hasExtensions">Takes in a boolean value hasExtensions</param>
    ''' <param name="hasPTPorts">Takes in a boolean value hasPTPorts</param>
    ''' <param name="intBodySize">Takes in a body size</param>
    ''' <remarks>Get the datasource for the tail ends from the piping data</remarks>
    Private Sub FillTailEndSizeDataFromDb(ByVal cbx As ComboBox, _
        ByVal intStartSize As Integer, ByVal range As ComponentEndSizeRanges, ByVal partType As PipingComponentTypes, _
        ByVal hasExtensions As Boolean, ByVal hasPTPorts As Boolean, intBodySize As Integer)

        'Initialize variables
        Dim intMinSize As Integer
        ' Mirrors FillBodyEndSizeDataFromDb with body and tail swapped. Tail size bounds the
        ' range, a body size above 0 pins the body, and the list is built from the tail columns.
        Dim intMaxSize As Integer
        Dim strFilterString As String
        Dim strSort As String
        Dim strText As String

        'Set the min and max size
        GetSizeRange(intStartSize, range, intMinSize, intMaxSize)

        'Create filter string
        strFilterString = "Region = 1" & " AND " & _
        "PartType = '" & partType.ToString() & "'" & " AND " & _
        "(TailSize >= " & intMinSize & " AND TailSize <= " & intMaxSize & ") AND " & _
        "PTPort = " & System.Convert.ToByte(hasPTPorts) & " AND " & _
        "Extension = " & System.Convert.ToByte(hasExtensions)

        If intBodySize > 0 Then
            strFilterString &= " AND BodySize = " & intBodySize
        End If

        'Create sort and text strings
        strSort = "TailSize Asc, TailType Asc"
        strText = DalvirixTextTranslations.GetText("lblTailSizeDropDown", "--Tail Size--")

        'Fill the combobox
        FillSizeDataFromDB(strFilterString, strSort, strText, cbx, partType, False)

    End Sub

    ''' <summary>
    ''' Loads every region 1 piping part together with its current list price. The correlated
    ''' subquery takes the newest PriceList entry whose ActiveDate is not after now, and a part with
    ''' no such entry gets a null ListPrice. On failure it shows the error text and returns Nothing.
    ''' </summary>
    Public Shared Function GetPipingData() As DataTable
        Dim strError As String = String.Empty
        Dim strSql As String
        Dim bIsWindows As Boolean = (DalvirixGlobals.Current.Locale = DalvirixGlobals.ApplicationLocale.Windows)
        strSql = "SELECT PipingParts.*, (SELECT TOP 1 ListPrice" & _
                    " FROM PriceList WHERE PriceList.MfgPartNumber = PipingParts.PartNumber AND PriceList.ActiveDate <= " & DalvirixTable.StrSqlDate(Date.Now, bIsWindows) & _
                    " ORDER BY PriceList.ActiveDate DESC) As ListPrice" & _
                    " FROM PipingParts WHERE Region = 1"

        ' ExecuteDataTable returns Nothing on failure and passes the reason back through strError,
        ' which the message below includes.
        Dim dtPiping As DataTable = DalvirixGlobals.Current.DalvirixConnection.ExecuteDataTable(strSql, "PipingParts", strError)

        If dtPiping Is Nothing Then
            DalvirixMessageBox.ShowError("Unable to load piping data: " & strError)
            Return Nothing
        Else
            Return dtPiping
        End If
    End Function

    ''' <summary>
    ''' Reads the whole venturi flow table with no filter, giving the minimum and maximum GPM for
    ''' each valve part number, pipe size and balance valve size. On failure it shows the error and
    ''' returns Nothing.
    ''' </summary>
    Public Shared Function GetVenturiData() As DataTable
        Dim strError As String = String.Empty
        Dim strSql As String

        strSql = "SELECT ValveMfgPartNumber, PipeSize, MbvSize, Venturi, GpmMin, GpmMax FROM PipingPartsMbvFlow"

        Dim dtVenturi As DataTable = DalvirixGlobals.Current.DalvirixConnection.ExecuteDataTable(strSql, "VenturiData", strError)

        If dtVenturi Is Nothing Then
            DalvirixMessageBox.ShowError("Unable to load Venturi values: " & strError)
            Return Nothing
        Else
            Return dtVenturi
        End If
    End Function

    ''' <summary>
    ''' Sends the save through the component path or the package path according to the radio button.
    ''' If either reports a fabricated part, it shows the non-standard notice modally. Prices are
    ''' refreshed last in every case, even when the path stopped early.
    ''' </summary>
    Private Sub AddPartsToSchedule(boolAddNewRow As Boolean)
        Dim boolNonStandard As Boolean
        boolNonStandard = False

        If radComponentsOnly.Checked Then
            boolNonStandard = AddComponentsToSchedule(boolAddNewRow)
        Else
            boolNonStandard = AddPackageToSchedule(boolAddNewRow)
        End If
        If boolNonStandard Then
            Dim frm As New frmNonStandardPipingPackage
            frm.ShowDialog()
        End If
        ScheduleManager.UpdatePrices()
    End Sub

    ''' <summary>
    ''' A new parameter object is built for every checked component, so no component
    ''' carries values set for an earlier one.
    ''' </summary>
    Private Function AddComponentsToSchedule(boolAddNewRow As Boolean) As Boolean
        ' The five passes map one index to the controls for one component: 1 isolation valve, 2
        ' strainer, 3 balance valve, 4 union, 5 hose. Rows are added or updated one component at a
        ' time, so components saved before a failed lookup stay in the schedule.
        Dim dblGpm As Double = 0
        Dim ppp As New PipingPackageParameters
        Dim strComponent As String = ""
        Dim dvPiping As DataView = Me.PipingPartsDataTable.DefaultView
        Dim boolNonStandard As Boolean = False

        Dim hashPricing As New Hashtable

        Dim chkComponent As CheckBox = Nothing
        Dim chkExtensions As CheckBox = Nothing
        Dim chkPtPort As CheckBox = Nothing
        Dim cbxBody As ComboBox = Nothing
        Dim cbxTail As ComboBox = Nothing
        Dim pcType As PipingComponentTypes = PipingComponentTypes.Unknown
        Dim headerHasBeenDisplayed As Boolean = False

        For intI As Integer = 1 To 5
            'Set variables based on case statement.  These variables are used throughout the code below
            Select Case intI
                Case 1
                    strComponent = "Isolation Valve"
                    pcType = PipingComponentTypes.Iso_Valve
                    chkComponent = Me.chkIsolationValve
                    chkExtensions = Me.chkIsolationValveExtensions
                    chkPtPort = Me.chkIsolationValvePtPort
                    cbxBody = Me.cbxBodyEndIsolationValve
                    cbxTail = Me.cbxTailEndIsolationValve
                Case 2
                    strComponent = "Strainer"
                    pcType = PipingComponentTypes.Strainer
                    chkComponent = Me.chkStrainer
                    chkExtensions = Me.chkStrainerExtensions
                    chkPtPort = Me.chkStrainerPtPort
                    cbxBody = Me.cbxBodyEndStrainer
                    cbxTail = Me.cbxTailEndStrainer
                Case 3
                    strComponent = "Manual Balance Valve"
                    pcType = PipingComponentTypes.MBV
                    chkComponent = Me.chkMBV
                    chkExtensions = Me.chkMbvExtensions
                    chkPtPort = Me.chkMbvPtPort
                    cbxBody = Me.cbxBodyEndMbv
                    cbxTail = Me.cbxTailEndMbv
                Case 4
                    strComponent = "Union"
                    pcType = PipingComponentTypes.Union
                    chkComponent = Me.chkUnion
                    chkExtensions = Me.chkUnionExtensions
                    chkPtPort = Me.chkUnionPtPort
                    cbxBody = Me.cbxBodyEndUnion
                    cbxTail = Me.cbxTailEndUnion
                Case 5
                    strComponent = "Hose"
                    pcType = PipingComponentTypes.Hose
                    chkComponent = Me.chkHoses
                    ' Hoses have one size dropdown, so the body and tail comboboxes both point at
                    ' it and item and item2 are the same entry.
                    cbxBody = Me.cbxSizeHoses
                    cbxTail = Me.cbxSizeHoses
                Case Else
            End Select

            If chkComponent.Checked Then
                ppp = New PipingPackageParameters
                Dim item As PipingComboItem = DirectCast(cbxBody.SelectedItem, PipingComboItem)
                Dim item2 As PipingComboItem = DirectCast(cbxTail.SelectedItem, PipingComboItem)
                Dim boolIsHose As Boolean = (intI = 5)
                If boolIsHose Then
                    dvPiping.RowFilter = "Region = 1 AND PartType = '" & pcType.ToString() & "'" & " AND " & _
                        "PipeSize = " & item.SizeInt & " AND " & _
                        "PipeLength = " & item.LengthInt
                Else
                    If intI = 3 Then
                        ' The balance valve filter also requires the venturi number from the
                        ' chosen flow range. It is formatted with two decimals in invariant
                        ' culture, so 14.5 becomes "14.50" and 4 becomes "4.00" whatever the
                        ' user's locale.
                        Dim thisVenturi As Double = CType(Me.cbxMbvGpmRange.SelectedItem, PipingComboItem).VenturiNumber
                        ppp.PipingComponentVenturiNumber = thisVenturi
                        dvPiping.RowFilter = "Region = 1 AND PartType = '" & pcType.ToString() & "'" & " AND " & _
                        "BodySize = " & item.SizeInt & " AND " & _
                        "BodyType = '" & item.FittingType & "' AND " & _
                        "TailSize = " & item2.SizeInt & " AND " & _
                        "TailType = '" & item2.FittingType & "' AND " & _
                        "PTPort = " & System.Convert.ToByte(chkPtPort.Checked) & " AND " & _
                        "Extension = " & System.Convert.ToByte(chkExtensions.Checked) & " AND " & _
                         "Venturi = " & thisVenturi.ToString("F2", System.Globalization.CultureInfo.InvariantCulture)
                    Else
                        dvPiping.RowFilter = "Region = 1 AND PartType = '" & pcType.ToString() & "'" & " AND " & _
                        "BodySize = " & item.SizeInt & " AND " & _
                        "BodyType = '" & item.FittingType & "' AND " & _
                        "TailSize = " & item2.SizeInt & " AND " & _
                        "TailType = '" & item2.FittingType & "' AND " & _
                        "PTPort = " & System.Convert.ToByte(chkPtPort.Checked) & " AND " & _
                        "Extension = " & System.Convert.ToByte(chkExtensions.Checked)
                    End If
                End If

                ' This message is shown for any component type, not only the balance valve.
                ' The function returns whether any part added on earlier passes is fabricated,
                ' and those components stay in the schedule.
                If dvPiping.Count = 0 Then
                    Dim strError As String = DalvirixTextTranslations.GetText("errNoMbv", "No matching Manual Balance Valve found for query parameters")
                    DalvirixMessageBox.ShowMessage(strError)
                    Return boolNonStandard
                End If

                'Fill the piping package parameter class with the appropriate
                'values, then add those elements to the schedule as either 
                'standard or as custom transactional records
                ppp.PipingComponentType = CStr(dvPiping(0)("PartType"))
                ' A part with no current price keeps whatever unit price the new parameter object
                ' starts with, because ListPrice is null and nothing is assigned.
                If Not IsDBNull(dvPiping(0)("ListPrice")) Then
                    ppp.PipingComponentUnitPrice = CDbl(dvPiping(0)("ListPrice"))
                End If
                If boolIsHose Then
                    ppp.PipingComponentBodySize = CInt(dvPiping(0)("PipeSize"))
                    ' For hoses the pipe length is stored in the hose size field, and extensions
                    ' and PT ports are always No. Adding a hose also sets the flag that shows the
                    ' single-unit hose notice after the loop.
                    ppp.PipingComponentHoseSize = CInt(dvPiping(0)("PipeLength"))
                    ppp.PipingExtensions = "No"
                    ppp.PipingPTPort = "No"
                    headerHasBeenDisplayed = True
                Else
                    If chkExtensions.Checked Then
                        ppp.PipingExtensions = "Yes"
                    Else
                        ppp.PipingExtensions = "No"
                    End If
                    If chkPtPort.Checked Then
                        ppp.PipingPTPort = "Yes"
                    Else
                        ppp.PipingPTPort = "No"
                    End If
                    ppp.PipingComponentBodySize = CInt(dvPiping(0)("BodySize"))
                    ppp.PipingComponentTailSize = CInt(dvPiping(0)("TailSize"))
                End If
                ' The loop index 1 to 5 is stored as the box number in this components path.
                ppp.PipingComponentBoxNumber = intI
                ppp.PipingComponentType = strComponent
                ppp.PipingComponentBodyFitting = CStr(dvPiping(0)("BodyType"))
                ppp.PipingComponentTailFitting = CStr(dvPiping(0)("TailType"))
                ppp.PipingPackageType = "Components"
                ppp.PipingReorderNumber = CStr(dvPiping(0)("PartNumber"))

                'Test to see if these components are non-standard (i.e. fabricated)
                'If the return value is 0 then get variables
                If CInt(dvPiping(0)("Standard")) = 0 Then
                    boolNonStandard = True
                End If

                If boolAddNewRow Then
                    ScheduleManager.AddPipingPackageToSchedule(ppp, hashPricing)
                Else
                    ScheduleManager.UpdateCurrentPipingPackageScheduleRow(ppp, hashPricing)
                End If
            End If
        Next intI

        ' The notice appears once, after all components are saved, when at least one hose was
        ' added.
        If headerHasBeenDisplayed Then DalvirixMessageBox.ShowMessage("As separate components, hoses are sold in single units and not in a set of two. Please select the quantity needed in single units.")

        Return boolNonStandard
    End Function

    ''' <summary>
    ''' Collects the package-wide values from the form. PT port simply follows the external
    ''' components checkbox. The valve location is Return only when radReturn is checked and Supply
    ''' otherwise.
    ''' </summary>
    Private Function GetPipingParameters() As PipingPackageParameters
        Dim ppp As New PipingPackageParameters

        ppp.PipingCoilSize = Me.SelectedCoilSize

        If chkExternalComponentsRequired.Checked Then
            ppp.PipingExtensions = "Yes"
        Else
            ppp.PipingExtensions = "No"
        End If

        ppp.PipingFlowRate = UserGPM

        ppp.PipingPTPort = ppp.PipingExtensions

        ppp.PipingRunoutPipeSize = Me.SelectedRunOutPipeSize

        If radReturn.Checked Then
            ppp.PipingValveLocation = "Return"
        Else
            ppp.PipingValveLocation = "Supply"
        End If

        ppp.PipingValvePartNumber = Me.SelectedValveMfgPtNumber.ToString
        ppp.PipingValveType = ValveType

        Return ppp
    End Function

    ''' <summary>
    ''' Each selected box is looked up in the parts table first, and schedule rows are written only
    ''' after every lookup succeeds. A failed lookup therefore adds nothing to the schedule and
    ''' returns False, because Exit Function leaves the Boolean result at its default.
    ''' </summary>
    Private Function AddPackageToSchedule(boolAddNewRow As Boolean) As Boolean
        Dim dblGpm As Double = 0
        Dim ppp As PipingPackageParameters
        Dim strComponent As String = ""
        Dim dvPiping As DataView = Me.PipingPartsDataTable.DefaultView
        Dim boolNonStandard As Boolean = False

        Dim hashPricing As New Hashtable
        Dim pn As New PipingNomenclature

        ' The nomenclature builder starts from the valve's style, pattern, location and extension
        ' choice, and each matched component's nomenclature is added to it inside the loop.
        pn.Initialize(Me.SelectedValveBodyStyle, Me.SelectedValvePattern, Me.ValveLocation, chkExternalComponentsRequired.Checked)

        ppp = GetPipingParameters()


        ' Only these five boxes are priced. Unassigned boxes and boxes the user did not select are
        ' skipped.
        For Each pc As PipingPackageComponent In New PipingPackageComponent() {Box1Hose, Box2Union, Box4, Box6, Box9Bypass}

            If pc Is Nothing Then
                Continue For
            ElseIf Not pc.ComponentIsSelected Then
                Continue For
            ElseIf pc.ComponentType = PipingComponentTypes.Hose Then
                ' Hose rows match on pipe size and length only; the fitting, PT port and extension
                ' columns are not used.
                dvPiping.RowFilter = "Region = 1" & " AND " & _
                "PartType = '" & pc.ComponentType.ToString() & "'" & " AND " & _
                "PipeSize = " & pc.BodyEndSize & " AND " & _
                "PipeLength = " & pc.HoseLengthValue
            ElseIf pc.ComponentType = PipingComponentTypes.MBV Then
                dblGpm = Me.UserGPM
                ' The venturi is chosen from the box's body size and the user's flow. A result of
                ' 0 or less stops the whole save with an error.
                Dim dblVenturi As Double = Me.GetVenturiNumber(pc.BodyEndSize, dblGpm)
                If dblVenturi <= 0 Then
                    Dim ErrorMessage As String = DalvirixTextTranslations.GetText("errNoAvailableVenturies", "No information exists for venturi size selection")
                    DalvirixMessageBox.ShowError(ErrorMessage)
                    Exit Function
                Else
                    With pc
                        ' The venturi number goes into the filter as a quoted string made by
                        ' Double.ToString in the current culture, and the extension flag comes
                        ' from the package-wide checkbox rather than from the component.
                        dvPiping.RowFilter = "Region = 1" & " AND " & _
                        "PartType = '" & .ComponentType.ToString() & "'" & " AND " & _
                        "BodySize = " & .BodyEndSize & " AND " & _
                        "BodyType = '" & .BodyEndFittingType & "'" & " AND " & _
                        "TailSize = " & .TailEndSize & " AND " & _
                        "TailType = '" & .TailEndFittingType & "'" & " AND " & _
                        "PTPort = " & Convert.ToInt32(.PTPortSelected) & " AND " & _
                        "Venturi = '" & Me.GetVenturiNumber(.BodyEndSize, dblGpm).ToString() & "'" & " AND " & _
                        "Extension = " & System.Convert.ToByte(chkExternalComponentsRequired.Checked)
                    End With
                End If
            Else
                With pc
                    dvPiping.RowFilter = "Region = 1" & " AND " & _
                    "PartType = '" & .ComponentType.ToString() & "'" & " AND " & _
                    "BodySize = " & .BodyEndSize & " AND " & _
                    "BodyType = '" & .BodyEndFittingType & "'" & " AND " & _
                    "TailSize = " & .TailEndSize & " AND " & _
                    "TailType = '" & .TailEndFittingType & "'" & " AND " & _
                    "PTPort = " & Convert.ToInt32(.PTPortSelected) & " AND " & _
                    "Extension = " & System.Convert.ToByte(chkExternalComponentsRequired.Checked)

                End With
            End If

            ' The first part with no matching row stops the save; the warning names that
            ' component's type.
            If dvPiping.Count = 0 Then
                Dim strError As String = DalvirixTextTranslations.GetText("errNoMatchingPart", "No matching part found for the following")
                DalvirixMessageBox.ShowWarning(strError & ": " & pc.ComponentType.ToString())
                Exit Function
            End If

            ' Only the first matching row is used, both for nomenclature and for pricing.
            pn.StoreNomenclature(pc, SwDataRow.GetStringValue(dvPiping(0).Row, "Nomenclature", "", ""))

            ' Pricing rows are keyed by box number. Hashtable.Add throws if two components share a
            ' box number.
            hashPricing.Add(pc.BoxNumber, dvPiping(0))
            'Test to see if these components are non-standard (i.e. fabricated)
            'If the return value is 0 then get variables
            If CInt(dvPiping(0)("Standard")) = 0 Then
                boolNonStandard = True
            End If
        Next
        ppp.PipingPackageType = "Valve"
        ' The valve type combobox text replaces the ValveType value copied in by
        ' GetPipingParameters, and the reorder number is the code built from all stored
        ' nomenclature.
        ppp.PipingValveType = cbxValveType.Text
        ppp.PipingReorderNumber = pn.SmartCode

        ' We do not want to misrepresent an existing schedule row
        ' with new data when the user is not interested in that.
        If (boolAddNewRow And Not btnUpdateSchedule.Enabled) OrElse Not boolAddNewRow Then
            'If we are adding a new row (no update button enabled) and no row was selected 
            'to modify, don't set these values.
            If Me.ScheduleRowAssemblyId <> Guid.Empty Then
                ppp.LinkedAssemblyId = Me.ScheduleRowAssemblyId.ToString
            End If
            If Me.ScheduleRowTableName <> ScheduleTableName.Unknown Then
                ppp.LinkedTableName = Me.ScheduleRowTableName.ToString
            End If

            'If we chose an existing schedule line to modify and then added a new row.
            If boolAddNewRow Then
                Me.ScheduleRowAssemblyId = Guid.Empty
                Me.ScheduleRowTableName = ScheduleTableName.Unknown
            End If
        End If

        'Add or update pricing to schedule

        If boolAddNewRow Then
            ' The pricing table goes along with the parameters, so the schedule receives the
            ' matched part row for each box.
            ScheduleManager.AddPipingPackageToSchedule(ppp, hashPricing)
        Else
            ScheduleManager.UpdateCurrentPipingPackageScheduleRow(ppp, hashPricing)
        End If

        ' Reports whether any priced component has Standard 0, so AddPartsToSchedule can show the
        ' fabricated-part notice.
        Return boolNonStandard
    End Function
End Class
