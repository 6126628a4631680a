' Provides two pieces of a Windows Forms part-selection UI: a message-box helper and a base user
' control that part-selector screens derive from. The message helper picks the dialog icon from a
' message type and takes its caption from the current global application title. The selector
' control is set up through Initialize, which stores the valve sizer and schedule manager and then
' loads text translations. It builds preselection rows of check boxes or radio buttons with
' optional images. It loads combo boxes from lookup tables and narrows them to the values found in
' a DataTable column, where a string column holds values as pipe-delimited flags such as "|1||3|".
Imports Aldenor.Data

Public Class DalvirixMessageBox
    ''' <summary>
    ''' Falls back to an empty caption when no current globals object exists yet, so the dialogs can
    ''' still be shown.
    ''' </summary>
    Private Shared ReadOnly Property Title As String
        Get
            If DalvirixGlobals.Current Is Nothing Then Return String.Empty
            Return DalvirixGlobals.Current.ApplicationTitle
        End Get
    End Property
    Public Shared Sub Show(ByVal strMessage As String, ByVal intMessageType As Aldenor.Types.SwMessageType)
        ' Only the three listed message types display anything; any other value returns without
        ' showing a dialog.
        Select Case intMessageType

            Case Types.SwMessageType.eMessage
                System.Windows.Forms.MessageBox.Show(strMessage, Title, MessageBoxButtons.OK, MessageBoxIcon.None)

            Case Types.SwMessageType.eWarning
                System.Windows.Forms.MessageBox.Show(strMessage, Title, MessageBoxButtons.OK, MessageBoxIcon.Warning)

            Case Types.SwMessageType.eError
                System.Windows.Forms.MessageBox.Show(strMessage, Title, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Select
    End Sub
    Public Shared Sub ShowMessage(ByVal strMessage As String)
        ' In VB a Nothing string compares equal to String.Empty, so both null and empty messages
        ' are skipped; the same holds in ShowWarning and ShowError.
        If strMessage = String.Empty Then Exit Sub
        Show(strMessage, Types.SwMessageType.eMessage)
    End Sub
    Public Shared Sub ShowWarning(ByVal strWarning As String)
        If strWarning = String.Empty Then Exit Sub
        Show(strWarning, Types.SwMessageType.eWarning)
    End Sub
    Public Shared Sub ShowError(ByVal strError As String)
        If strError = String.Empty Then Exit Sub
        Show(strError, Types.SwMessageType.eError)
    End Sub
    ''' <summary>
    ''' Unlike the other helpers this shows empty text too, and returns the button the user pressed;
    ''' the defaults give a Yes/No question dialog.
    ''' </summary>
    Public Shared Function ShowConfirmMessage(ByVal strMessage As String, Optional ByVal buttons As MessageBoxButtons = MessageBoxButtons.YesNo, Optional ByVal icon As MessageBoxIcon = MessageBoxIcon.Question) As DialogResult
        Return System.Windows.Forms.MessageBox.Show(strMessage, Title, buttons, icon)
    End Function

End Class


Public Class DalvirixPartSelector
    Inherits System.Windows.Forms.UserControl

#Region "Members"

    Private mvarScheduleManager As uctDalvirixSchedule
    Private mvarValveSizer As IValveSizerForm
#End Region

#Region "Properties"

    ''' <summary>
    ''' The base control reports Unknown; derived selectors override this to identify themselves.
    ''' </summary>
    Public Overridable ReadOnly Property PartSelectionType() As DalvirixPartSelectionType
        Get
            Return DalvirixPartSelectionType.Unknown
        End Get
    End Property

    ''' <summary>
    ''' Hidden keeps the designer from writing this runtime-only reference into generated form code;
    ''' the same applies to ValveSizer.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property ScheduleManager() As uctDalvirixSchedule
        Get
            Return mvarScheduleManager
        End Get
        Set(ByVal value As uctDalvirixSchedule)
            mvarScheduleManager = value
        End Set
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property ValveSizer() As IValveSizerForm
        Get
            Return mvarValveSizer
        End Get
        Set(ByVal value As IValveSizerForm)
            mvarValveSizer = value
        End Set
    End Property

#End Region


    ''' <summary>
    ''' Stores both references before translations are loaded; derived overrides can extend this.
    ''' </summary>
    Public Overridable Sub Initialize(valveSizerForm As IValveSizerForm, scheduleManager As uctDalvirixSchedule)
        Me.ScheduleManager = scheduleManager
        Me.ValveSizer = valveSizerForm
        DalvirixTextTranslations.LoadTextTranslationsForControl(Me, "")
    End Sub

    ''' <summary>
    ''' Each lookup item takes two table columns, its option control and its picture, hence
    ''' ColumnCount of Count * 2. For example, with 3 items the third item's control goes in column
    ''' 4 and its picture in column 5.
    ''' </summary>
    Public Sub InitializePreselectionCategories(grpPreselection As GroupBox, strImagePath As String, ltValues As Data.LookUpTable, chk_Checked As EventHandler)

        ' Clearing first lets the method be called again to rebuild the group without keeping old
        ' controls.
        grpPreselection.Controls.Clear()
        strImagePath = IO.SwFile.FileSpecWithTrailingSlash(strImagePath)

        Dim tblAdvancedPreselection As New TableLayoutPanel
        tblAdvancedPreselection.RowCount = 1
        tblAdvancedPreselection.ColumnCount = ltValues.Count * 2
        tblAdvancedPreselection.Location = New System.Drawing.Point(20, 17)
        tblAdvancedPreselection.AutoSize = True
        tblAdvancedPreselection.Height = 45
        tblAdvancedPreselection.Margin = New Padding(0)
        tblAdvancedPreselection.Padding = New Padding(0)

        Const intCheckBoxWidth As Integer = 20
        Dim intColumnCount As Integer = 0

        For Each lkpItem As Data.LookUpValue In ltValues

            ' Only this one group gets radio buttons, which are mutually exclusive because they
            ' share the table as container; every other group gets independent check boxes.
            If grpPreselection.Name = "grpDamperActuatorRetrofitTypes" Then


                Dim rb As New RadioButton

                With rb
                    .Name = "optBodyStyle" & lkpItem.Value
                    .AutoSize = True
                    .Text = lkpItem.DisplayText
                    .TextAlign = ContentAlignment.MiddleCenter
                    .CheckAlign = ContentAlignment.BottomCenter
                    .Padding = New Padding(0)
                    .Margin = New Padding(0)
                    AddHandler rb.CheckedChanged, chk_Checked
                End With
                tblAdvancedPreselection.Controls.Add(rb, intColumnCount * 2, 0)

            Else

                Dim chk As New CheckBox

                With chk
                    .Name = "optBodyStyle" & lkpItem.Value
                    .AutoSize = True
                    ' Doubling "&" makes an ampersand show literally instead of marking a mnemonic
                    ' key; the radio-button text above is not escaped this way.
                    .Text = lkpItem.DisplayText.Replace("&", "&&")
                    .TextAlign = ContentAlignment.MiddleCenter
                    .CheckAlign = ContentAlignment.BottomCenter
                    .Padding = New Padding(0)
                    .Margin = New Padding(0)
                    AddHandler chk.CheckedChanged, chk_Checked
                End With
                tblAdvancedPreselection.Controls.Add(chk, intColumnCount * 2, 0)

            End If

            Dim pic As New PictureBox
            ' The image is looked up by DefaultDisplayText rather than the shown text; when no
            ' file exists, the item's picture column is left empty.
            Dim strFile As String = strImagePath & lkpItem.DefaultDisplayText & ".png"
            If IO.SwFile.FileExists(strFile) Then
                pic.Image = Image.FromFile(strFile.Replace("\", "/"))
                pic.Location = New Point(0, 0)
                pic.Height = pic.Image.Height
                ' The extra 20 pixels leave a gap before the next item's control.
                pic.Width = pic.Image.Width + 20
                pic.Padding = New Padding(0)
                pic.Margin = New Padding(0)
                tblAdvancedPreselection.Controls.Add(pic, (intColumnCount * 2) + 1, 0)
            End If
            intColumnCount += 1
        Next

        Dim styGridRows As New System.Windows.Forms.RowStyle
        With styGridRows
            .SizeType = SizeType.Absolute
            .Height = 45
        End With

        grpPreselection.Controls.Add(tblAdvancedPreselection)

    End Sub

    ''' <summary>
    ''' Inserts a blank entry with value -1 at index 0 of the passed table itself. The comparison
    ''' below is made after that insert, and when the bound table is the same the existing binding
    ''' and selection are left untouched.
    ''' </summary>
    Public Sub LoadDropDownFromLookUpTable(cbx As ComboBox, lt As Data.LookUpTable)
        lt.Insert(0, New Data.LookUpValue(-1, ""))
        cbx.DisplayMember = "DisplayText"
        cbx.ValueMember = "Value"
        If cbx.DataSource IsNot Nothing AndAlso cbx.DataSource.GetType Is GetType(Data.LookUpTable) Then
            If lt.IsSameAs(CType(cbx.DataSource, Data.LookUpTable)) Then Exit Sub
        End If
        cbx.DataSource = lt
        ' Starts with nothing selected rather than the blank first entry.
        cbx.SelectedIndex = -1
    End Sub

    ''' <summary>
    ''' Text that does not parse returns 0, using the current culture's number format.
    ''' </summary>
    Protected Function ParseTextBox(txt As TextBox) As Double
        Dim dbl As Double
        Double.TryParse(txt.Text, dbl)
        Return dbl
    End Function

    ''' <summary>
    ''' Index 0 is the blank entry, so only a real selection is remembered. It is remembered only
    ''' when a list of auto-selected boxes is passed and this box is not in it. After reloading, it
    ''' is restored only if its value is still among the allowed values.
    ''' </summary>
    Protected Sub FilterDropDowns(cbx As ComboBox, strColumName As String, dt As DataTable, strEnumerationName As String, Optional listAutoSelectedComboBoxes As List(Of String) = Nothing)
        Dim lkpSelectedItem As Data.LookUpValue = Nothing
        If cbx.SelectedIndex > 0 AndAlso listAutoSelectedComboBoxes IsNot Nothing AndAlso listAutoSelectedComboBoxes.Contains(cbx.Name) = False Then
            lkpSelectedItem = CType(cbx.SelectedItem, Data.LookUpValue)
        End If

        Dim intValuesToDisplay As New List(Of Integer)
        ' An unknown enumeration name yields Nothing here; the resulting exception from loading is
        ' caught and ignored below.
        Dim lt As Data.LookUpTable = GetFilteredLookupTable(strColumName, dt, strEnumerationName, intValuesToDisplay)
        Try
            LoadDropDownFromLookUpTable(cbx, lt)
        Catch ex As Exception
            Dim foo As String = String.Empty
        End Try

        If lkpSelectedItem IsNot Nothing AndAlso intValuesToDisplay.Contains(lkpSelectedItem.Value) Then
            cbx.SelectedValue = lkpSelectedItem.Value
        ElseIf cbx.Items.Count = 2 And intValuesToDisplay.Count = 1 Then
        End If

    End Sub

    ''' <summary>
    ''' The caller's list, if given, is filled in place, so it reports which values were found.
    ''' </summary>
    Public Function GetFilteredLookupTable(strColumName As String, dt As DataTable, strEnumerationName As String, Optional intValues As List(Of Integer) = Nothing) As Data.LookUpTable
        If intValues Is Nothing Then intValues = New List(Of Integer)
        GetFilterValuesForLookupTable(strColumName, dt, strEnumerationName, intValues)
        Return GetFilteredLookupTable(strEnumerationName, intValues)
    End Function

    Public Shared Function GetFilteredLookupTable(strEnumerationName As String, intValues As List(Of Integer)) As Data.LookUpTable
        Dim ltVal As Data.LookUpTable = Data.LookUpTableDictionary.FindLookUpTable(strEnumerationName)
        If ltVal Is Nothing Then Return Nothing
        Return ltVal.FilterByValues(intValues)
    End Function

    ''' <summary>
    ''' Collects the distinct values of one column across all rows, appending to any list passed in.
    ''' String columns are split as flags, Boolean columns map True to 1 and False to 0, and other
    ''' columns use the absolute integer value, with 0 when missing.
    ''' </summary>
    Public Shared Function GetFilterValuesForLookupTable(strColumnName As String, dt As DataTable, strEnumerationName As String, Optional intValues As List(Of Integer) = Nothing) As List(Of Integer)
        If intValues Is Nothing Then intValues = New List(Of Integer)
        For Each dr As DataRow In dt.Rows
            If dt.Columns(strColumnName).DataType.Equals(GetType(String)) Then
                Dim strValues As String = SwDataRow.GetStringValue(dr, strColumnName, "", "")
                Dim strValuesList() As String = GetListOfValuesFromFlags(strValues)
                For Each strValue As String In strValuesList
                    Dim intVal As Integer = Types.SwInteger.Parse(strValue, -1, "")
                    ' Entries that parse to -1 are skipped.
                    If intVal = -1 Then
                    ElseIf intValues.Contains(intVal) = False Then
                        intValues.Add(intVal)
                    End If
                Next
            ElseIf dt.Columns(strColumnName).DataType.Equals(GetType(Boolean)) Then
                Dim intVal As Integer = If(SwDataRow.GetBooleanValue(dr, strColumnName, False, False) = True, 1, 0)
                If intValues.Contains(intVal) = False Then
                    intValues.Add(intVal)
                End If
            Else
                Dim intVal As Integer = Math.Abs(SwDataRow.GetIntegerValue(dr, strColumnName, 0, 0))
                If intValues.Contains(intVal) = False Then
                    intValues.Add(intVal)
                End If
            End If
        Next

        Return intValues
    End Function

    ''' <summary>
    ''' For example, "|1||3|" becomes "|1;3|", then "1;3", then {"1", "3"}; a single "|5|" becomes
    ''' {"5"}.
    ''' </summary>
    Public Shared Function GetListOfValuesFromFlags(ByVal strFlags As String) As String()
        strFlags = strFlags.Replace("||", ";").Replace("|", "")
        Dim strListOfTypes() As String = strFlags.Split(";"c)
        Return strListOfTypes
    End Function

    ''' <summary>
    ''' Selects the combo item matching the row's value. A string column holding more than one flag
    ''' selects nothing, since there is no single choice.
    ''' </summary>
    Protected Sub FilterDropDownOnRow(dr As DataRow, strColumnName As String, cbx As ComboBox)
        If dr Is Nothing Then Exit Sub
        If dr.Table.Columns(strColumnName).DataType.Equals(GetType(String)) Then
            Dim strVale() As String = GetListOfValuesFromFlags(SwDataRow.GetStringValue(dr, strColumnName, "", ""))

            If strVale.Length > 1 Then Exit Sub
            For Each lvItem As Data.LookUpValue In cbx.Items
                If lvItem.Value.ToString = strVale(0) Then
                    cbx.SelectedItem = lvItem
                End If
            Next
        Else
            Dim intValue As Integer = SwDataRow.GetIntegerValue(dr, strColumnName, 0, 0)

            For Each lvItem As Data.LookUpValue In cbx.Items
                If lvItem.Value = intValue Then
                    cbx.SelectedItem = lvItem
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Items missing from the current filtered table are drawn light gray; with no table every item
    ''' uses the normal fore colour.
    ''' </summary>
    Public Sub cbx_DrawItem(sender As Object, e As System.Windows.Forms.DrawItemEventArgs, currentFilteredLookUpTable As Data.LookUpTable)
        Dim ctlComboBox As ComboBox = DirectCast(sender, ComboBox)
        e.DrawBackground()
        ' The background is still drawn for the empty area with no item, index -1, before leaving.
        If e.Index < 0 Then Exit Sub
        Dim lvItem As Data.LookUpValue = DirectCast(ctlComboBox.Items(e.Index), Data.LookUpValue)

        Dim brs As SolidBrush
        If currentFilteredLookUpTable Is Nothing OrElse currentFilteredLookUpTable.FindByValue(lvItem.Value) IsNot Nothing Then
            brs = New SolidBrush(e.ForeColor)
        Else
            brs = New SolidBrush(Color.LightGray)
        End If
        e.Graphics.DrawString(lvItem.DisplayText, e.Font, brs, e.Bounds)
        brs.Dispose()
    End Sub

    ''' <summary>
    ''' Builds a LIKE filter over pipe-delimited flags. For example, "2" gives a filter that matches
    ''' rows containing |1|, |2| or |7|, and any unlisted value such as "6" matches only its own
    ''' flag.
    ''' </summary>
    Public Function GetActuatorPowerSourceFlagsFilter(ByVal strSelectedValue As String) As String
        Dim strFilter As String = String.Empty
        Dim strColumnName As String = "ActuatorPowerSourceFlags"
        Select Case strSelectedValue
            Case "1"
                Return "(" & strColumnName & " Like '%|1|%' OR " & strColumnName & " Like '%|7|%')"
            Case "2"
                Return "(" & strColumnName & " Like '%|1|%' OR " & strColumnName & " Like '%|2|%' OR " & strColumnName & " Like '%|7|%')"
            Case "3"
                Return "(" & strColumnName & " Like '%|" & strSelectedValue & "|%' OR " & strColumnName & " Like '%|4|%' OR " & strColumnName & " Like '%|7|%')"
            Case "5"
                Return "(" & strColumnName & " Like '%|" & strSelectedValue & "|%' OR " & strColumnName & " Like '%|4|%' OR " & strColumnName & " Like '%|7|%')"
            Case Else
                Return strColumnName & " LIKE '%|" & strSelectedValue & "|%'"
        End Select
    End Function

    ''' <summary>
    ''' Values 4, 5, 6 and 8 also match rows flagged with 7; any other value matches only its own
    ''' flag.
    ''' </summary>
    Public Function GetActuatorControlSignalFilter(ByVal strSelectedValue As String) As String
        Dim strColumnName As String = "ActuatorSignalRange"
        If strSelectedValue = "4" Or strSelectedValue = "5" Or strSelectedValue = "6" Or strSelectedValue = "8" Then
            Return "(" & strColumnName & " Like '%|" & strSelectedValue & "|%' OR " & strColumnName & " Like '%|7|%')"
        Else
            Return strColumnName & " LIKE '%|" & strSelectedValue & "|%'"
        End If
    End Function

    ''' <summary>
    ''' The following overridable members do nothing in the base control; derived selectors supply
    ''' the behaviour.
    ''' </summary>
    Public Overridable Sub EditScheduleRow(sRow As ScheduleRow)

    End Sub
    Public Overridable Sub CancelEditScheduleRow()

    End Sub
    Public Overridable Sub ClearFormFilters()

    End Sub
    Public Overridable Sub UnitsChanged()

    End Sub
End Class
