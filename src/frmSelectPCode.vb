' A dialog that lists the programming codes returned by a schedule row's SQL query, lets the user
' pick one, and can offer other schedule rows whose actuators yield the same set of codes so the
' choice applies to them too. Initialize stores the row, then ProcessRows fills the list view,
' preselects the row's current code and calls LoadValidListOfAssemblies, which compares every
' other actuator's code list against the list just filled. After an OK result the caller reads
' SelectedPCode, SelectedPCodeDescription, SelectedPCodePrice and SelectedRows. Initialize must
' run before the Select button is used, since btnSelect_Click reads the stored row. On load the
' configure-multiple grid is collapsed, and the form's height shrinks or grows by the stored panel
' height as the checkbox toggles.
Imports System.Windows.Forms
Imports Aldenor.Data
Imports Aldenor.Types
Imports Aldenor.Windows.Forms
Imports System.Drawing

Public Class frmSelectPCode

    ''' <summary>
    ''' Height of the split container's first panel, captured by HidePanel1 just before collapsing
    ''' and reused by ShowPanel1 to grow the form and restore the splitter.
    ''' </summary>
    Private mvarPanel1Height As Integer
    ''' <summary>
    ''' Row passed to Initialize; its schedule name picks the description header text and its
    ''' DamperBundleQty limits which code may be accepted.
    ''' </summary>
    Private mvarSchRow As ScheduleRow

#Region " Properties "

    Public Property Panel1Height() As Integer
        Get
            Return Me.mvarPanel1Height
        End Get
        Set(ByVal value As Integer)
            Me.mvarPanel1Height = value
        End Set
    End Property

    Private Property SchRow() As ScheduleRow
        Get
            Return Me.mvarSchRow
        End Get
        Set(ByVal value As ScheduleRow)
            Me.mvarSchRow = value
        End Set
    End Property

    Public ReadOnly Property SelectedPCode() As String
        Get
            ' Reads the DataRow stored in the selected item's Tag; GetSelectedPCodeValue returns
            ' Nothing when no item is selected.
            Return CStr(Me.GetSelectedPCodeValue("ProgramCode"))
        End Get
    End Property

    Public ReadOnly Property SelectedPCodeDescription() As String
        Get
            ' Builds a comma-separated summary from the non-empty fields, e.g. ControlInput
            ' "2-10V" and an empty FeedbackTypeRange and RunningTime give "Signal: 2-10V".
            Dim drSelectPCode As DataRow = Me.SelectPCodeRow
            If drSelectPCode Is Nothing Then Return String.Empty

            Dim str As String = String.Empty

            'Control signal (Control)
            Dim strControlInput As String = SwDataRow.GetStringValue(drSelectPCode, "ControlInput", "", "")
            If strControlInput <> String.Empty Then
                str &= "Signal: " & strControlInput
            End If

            'Feedback signal (Feedback)
            Dim strFeedbackInput As String = SwDataRow.GetStringValue(drSelectPCode, "FeedbackTypeRange", "", "")
            If strFeedbackInput <> String.Empty Then
                If str <> String.Empty Then str &= ", "
                str &= "Feedback: " & strFeedbackInput
            End If

            'Running time (RunningTime)
            Dim strRunningTime As String = SwDataRow.GetStringValue(drSelectPCode, "RunningTime", "", "")
            If strRunningTime <> String.Empty Then
                If str <> String.Empty Then str &= ", "
                str &= "Running Time: " & strRunningTime
            End If
            'Loss of signal
            If Me.lvProgrammingCodes.Columns.Contains(Me.colLossOfSignal) Then
                If str <> String.Empty Then str &= ", "
                str &= "Loss Of Signal: " & SwDataRow.GetStringValue(drSelectPCode, "LossOfSignal", "", "")
            End If
            Return str
        End Get
    End Property

    Public ReadOnly Property SelectedPCodePrice() As Double
        Get
            Return SwDouble.Parse(CStr(Me.GetSelectedPCodeValue("ListPrice")), 0.0, False)
        End Get
    End Property

    Public ReadOnly Property SelectPCodeRow() As DataRow
        Get
            If Me.lvProgrammingCodes.SelectedItems.Count = 0 Then Return Nothing
            ' The Tag holds the DataRow set in ProcessRows; only the first selected item is used.
            Return CType(Me.lvProgrammingCodes.SelectedItems(0).Tag, DataRow)
        End Get
    End Property

    Public Function GetSelectedPCodeValue(ByVal strColumnName As String) As Object
        Dim drSelectPCode As DataRow = Me.SelectPCodeRow

        If drSelectPCode Is Nothing Then
            Return Nothing
        Else
            Return drSelectPCode(strColumnName)
        End If
    End Function

    Public ReadOnly Property ConfigureMultiple() As Boolean
        Get
            Return Me.chkConfigureMultiple.Checked
        End Get
    End Property

    Public ReadOnly Property SelectedRows() As List(Of ScheduleRow)
        Get
            Dim lstSelectedRows As New List(Of ScheduleRow)()
            For Each row As DataGridViewRow In dgvScheduleRows.Rows
                ' Rows here are bound to the list built in LoadValidListOfAssemblies, so
                ' DataBoundItem yields the ScheduleRow behind each grid line.
                If CBool(row.Cells("colInclude").Value) Then
                    lstSelectedRows.Add(CType(row.DataBoundItem, ScheduleRow))
                End If
            Next
            Return lstSelectedRows
        End Get
    End Property
#End Region

#Region " Initialize and Load "

    Public Overloads Sub Initialize(ByVal sRow As ScheduleRow, ByVal scheduleRows As List(Of ScheduleRow))
        Me.SchRow = sRow

        ProcessRows(scheduleRows, sRow.GetPCodeSqlSelect, sRow.PCode)
        ' Damper actuator schedules and air retrofits relabel the description column header.
        If Me.SchRow.ScheduleName = ScheduleTableName.DamperActuator OrElse
            (Me.SchRow.ScheduleName = ScheduleTableName.Retrofit AndAlso
             Me.SchRow.RetrofitType = RetrofitType.Air) Then
            Me.colPCodeDescription.Text = "Obsolete Code"
        End If
    End Sub

    Public Overloads Sub ProcessRows(ByVal scheduleRows As List(Of ScheduleRow), ByVal strSql As String, ByVal strPCode As String)

        Dim strError As String = String.Empty
        Dim rs As DataTable

        ' A failed query returns Nothing and ends the method early, so the list stays empty, the
        ' grid is not formatted and the multiple-row check is never run.
        rs = DalvirixGlobals.Current.DalvirixConnection.ExecuteDataTable(strSql, "ProgramCodes", strError)
        If rs Is Nothing Then
            Return
        End If

        'If table contains SY - then show LossOfSignal column, otherwise hide it
        Dim isContainsType As Boolean = False
        ' Stops at the first row whose Product contains "SY"; one such row is enough to keep the
        ' LossOfSignal column.
        For Each R As DataRow In rs.Rows
            Dim Product As String = SwDataRow.GetStringValue(R, "Product", "", "")
            If Product.Contains("SY") Then
                'table contains SY
                isContainsType = True
                Exit For
            End If
        Next

        ' Column order must match the order sub-items are added below: without "SY" the
        ' LossOfSignal column goes and no sub-item is added for it; with "SY" the price column is
        ' moved after it so price stays the last sub-item.
        If Not isContainsType Then
            Me.lvProgrammingCodes.Columns.Remove(colLossOfSignal)
        Else
            'moving the price column to the end so the columns show up in the correct order
            Me.lvProgrammingCodes.Columns.Remove(colListPrice)
            Me.lvProgrammingCodes.Columns.Add(colListPrice)
        End If

        Dim lviSelected As ListViewItem = Nothing
        For Each R As DataRow In rs.Rows

            Dim strProgramCode As String = SwDataRow.GetStringValue(R, "ProgramCode", "", "")
            Dim lvi As New ListViewItem(strProgramCode)
            lvi.Tag = R

            lvi.SubItems.Add(SwDataRow.GetStringValue(R, "Description", "", ""))
            lvi.SubItems.Add(SwDataRow.GetStringValue(R, "ControlInput", "", ""))
            lvi.SubItems.Add(SwDataRow.GetStringValue(R, "FeedbackTypeRange", "", ""))
            lvi.SubItems.Add(SwDataRow.GetStringValue(R, "RunningTime", "", ""))
            If isContainsType Then
                lvi.SubItems.Add(SwString.StrInitCaps(SwDataRow.GetStringValue(R, "LossOfSignal", "", "")))
            End If
            Dim dblListPrice As Double = SwDataRow.GetDoubleValue(R, "ListPrice", 0.0, 0.0)
            ' A price of 1234.5 shows as "$1,234.50" under a culture using comma grouping; exactly
            ' zero is shown as "No Charge" instead.
            Dim str As String = "$" & String.Format("{0:N2}", dblListPrice)
            If dblListPrice = 0 Then
                str = "No Charge"
            End If

            lvi.SubItems.Add(str)

            Me.lvProgrammingCodes.Items.Add(lvi)
            ' If several rows carry the row's current code, the last one added is the one
            ' preselected.
            If strProgramCode = strPCode Then
                lviSelected = lvi
            End If
        Next
        If Not lviSelected Is Nothing Then
            lviSelected.Selected = True
            Me.lvProgrammingCodes.SelectedIndices.Add(lviSelected.Index)
        End If

        ' The grid is made read-only here; LoadValidListOfAssemblies then reopens only the include
        ' cells for editing.
        SwDataGridView.FormatForReadOnlyTable(Me.dgvScheduleRows, True, False, False)
        dgvScheduleRows.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        dgvScheduleRows.MultiSelect = False
        LoadValidListOfAssemblies(scheduleRows)
    End Sub

    Private Sub LoadValidListOfAssemblies(ByVal scheduleRows As List(Of ScheduleRow))
        Dim validSchedRows As New List(Of ScheduleRow)()
        ' Keyed by actuator part number, so each distinct actuator is queried once using the first
        ' qualifying row's SQL.
        Dim pCodeQueries As New Dictionary(Of String, String)() 'actuator number, sql query string
        'Gather sql statements for each scheduleRow by actuator number (discrements multiple identical results)
        For Each schedRow As ScheduleRow In scheduleRows
            ' Rows without programming codes are never queried and never offered.
            If schedRow.PCodeCount > 0 Then
                If Not pCodeQueries.ContainsKey(schedRow.ActuatorMfgPartNumber) Then
                    pCodeQueries.Add(schedRow.ActuatorMfgPartNumber, schedRow.GetPCodeSqlSelect())
                End If
            End If
        Next

        If pCodeQueries.Count = 0 Then
            'No Schedule rows with PCodes
        Else
            'Compare the programming codes for each actuator number, collecting those whose P-Codes all match the list
            Dim actuatorNumbersWithMismatchedPCodes As New List(Of String)()
            For Each anum As String In pCodeQueries.Keys
                Dim sql As String = pCodeQueries(anum)
                Dim msgError As String = String.Empty
                Dim dt As DataTable = DalvirixGlobals.Current.DalvirixConnection.ExecuteDataTable(sql, msgError)
                ' A different row count, or a failed query, rules the actuator out at once;
                ' otherwise each returned code consumes one matching list item.
                If dt Is Nothing OrElse dt.Rows.Count <> Me.lvProgrammingCodes.Items.Count Then
                    'has a different Pcode list
                Else
                    ' Copies the items so matches can be removed without touching the list view
                    ' itself.
                    Dim currentListItems As New List(Of ListViewItem)()
                    For Each item As ListViewItem In Me.lvProgrammingCodes.Items
                        currentListItems.Add(item)
                    Next
                    For Each dr As DataRow In dt.Rows
                        If currentListItems.Count = 0 Then Exit For
                        Dim pCode As String = Aldenor.Data.SwDataRow.GetStringValue(dr, "ProgramCode", "", "")
                        Dim targetItem As ListViewItem = Nothing
                        For Each lvi As ListViewItem In currentListItems
                            If lvi.Text = pCode Then
                                targetItem = lvi
                                Exit For
                            End If
                        Next
                        If targetItem IsNot Nothing Then
                            currentListItems.Remove(targetItem)
                        End If
                    Next

                    ' Counts are equal and each returned row consumes at most one item, so an
                    ' empty copy means both code lists hold the same codes, e.g. list A01,B02 and
                    ' query B02,A01 remove both items.
                    If currentListItems.Count = 0 Then 'all items accounted for
                        actuatorNumbersWithMismatchedPCodes.Add(anum)
                    End If
                End If
            Next
            ' Every row sharing a matching part number is offered, in the original order of
            ' scheduleRows.
            For Each schedRow As ScheduleRow In scheduleRows
                If schedRow.PCodeCount > 0 Then
                    If actuatorNumbersWithMismatchedPCodes.Contains(schedRow.ActuatorMfgPartNumber) Then
                        validSchedRows.Add(schedRow)
                    End If
                End If
            Next
        End If


        ' With nothing to offer, the checkbox is disabled and the grid is left without a data
        ' source.
        If validSchedRows.Count = 0 Then
            Me.chkConfigureMultiple.Enabled = False
        Else
            Me.dgvScheduleRows.DataSource = validSchedRows
            'allow include to be changed
            For Each row As DataGridViewRow In dgvScheduleRows.Rows
                ' Include cells were made read-only by the grid formatting, so each is unlocked
                ' for the user to tick.
                row.Cells("colInclude").ReadOnly = False
            Next
        End If

    End Sub

#End Region

#Region " Events "

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnSelect_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSelect.Click
        If Me.lvProgrammingCodes.SelectedItems.Count = 0 Then
            DalvirixMessageBox.ShowMessage(DalvirixTextTranslations.GetText("msgSelectPCode", ""))
        Else
            Dim li As ListViewItem = Me.lvProgrammingCodes.SelectedItems(0) 'selected one from list of listview items

            ' When DamperBundleQty is above 1 only code "A01" is accepted; any other code shows a
            ' warning and the dialog stays open.
            If SchRow.DamperBundleQty > 1 AndAlso li.Text <> "A01" Then
                DalvirixMessageBox.Show(DalvirixTextTranslations.GetText("msgPCodeTandemMounting", ""), Types.SwMessageType.Warning)
            Else
                Me.DialogResult = DialogResult.OK
                Me.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keeps at most one item checked; unchecking the others raises this event again with Checked
    ''' false, which returns at once.
    ''' </summary>
    Private Sub lvProgrammingCodes_ItemChecked(ByVal sender As Object, ByVal e As ItemCheckedEventArgs) Handles lvProgrammingCodes.ItemChecked
        Dim Item As ListViewItem = e.Item
        If Not Item.Checked Then Return

        For Each checkedItem As ListViewItem In Me.lvProgrammingCodes.CheckedItems
            If checkedItem.Equals(Item) Then Continue For
            checkedItem.Checked = False
        Next
    End Sub

#End Region

    Private Sub chkConfigureMultiple_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkConfigureMultiple.CheckedChanged
        If Me.chkConfigureMultiple.Checked Then
            Me.ShowPanel1()
        Else
            Me.HidePanel1()
        End If
    End Sub

    Private Sub HidePanel1()
        'hides the grid that contains the configure multiple rows

        Me.Panel1Height = Me.scConfigureMultiple.Panel1.Height
        ' The height is read before collapsing because a collapsed panel no longer reports its
        ' previous size.
        Me.scConfigureMultiple.Panel1Collapsed = True
        Me.Height = Me.Height - Me.Panel1Height
    End Sub

    Private Sub ShowPanel1()
        'Shows the grid that contains the configureMultiple rows


        Me.scConfigureMultiple.Panel1Collapsed = False
        ' Relies on Panel1Height having been stored by an earlier HidePanel1 call, which the Load
        ' handler guarantees.
        Me.Height = Me.Height + Me.Panel1Height
        ' Sets the splitter so the first panel returns to the height it had when hidden.
        Me.scConfigureMultiple.SplitterDistance = Me.Panel1Height
    End Sub

    Private Sub frmSelectPCode_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Starts with the grid collapsed and the form shortened, recording the designer's panel
        ' height for later expansion.
        Me.HidePanel1()
    End Sub

    Private Sub btnSelectAll_Click(sender As Object, e As EventArgs) Handles btnSelectAll.Click
        For Each row As DataGridViewRow In dgvScheduleRows.Rows
            ' Ticks the include cell of every offered row, so SelectedRows then returns all of
            ' them.
            row.Cells("colInclude").Value = True
        Next
    End Sub

    Private Sub btnDeselectAll_Click(sender As Object, e As EventArgs) Handles btnDeselectAll.Click
        For Each row As DataGridViewRow In dgvScheduleRows.Rows
            ' Clears every include cell, so SelectedRows then returns an empty list.
            row.Cells("colInclude").Value = False
        Next
    End Sub
End Class
