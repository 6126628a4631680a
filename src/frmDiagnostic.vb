' Shows valve data in read-only diagnostic grids and rebuilds a grid of valve groups. Initialize
' must run first: it formats the grids, stores the sizer form and valve table, and subscribes to
' the valve view's ListChanged event so every change to the valves rebuilds the group grid, as
' does toggling the body-size checkbox. The pressure-dependent recommendation reads the entered
' Cv, walks each displayed group row and reads the Cv rating of each valve in that group.
Imports Aldenor.Data
Imports Aldenor.Windows.Forms

Public Class frmDiagnostic

    Public Property ValveForm As frmValveSizer
    Public Property Valves As ValveTable

    Public Sub Initialize(frm As frmValveSizer,
                          valves As ValveTable)
        ' data grids
        SwDataGridView.FormatForReadOnlyTable(dgvValves, True, True, False)
        SwDataGridView.FormatForReadOnlyTable(dgvGroups, True, True, False)
        SwDataGridView.FormatForReadOnlyTable(dgvGroupDisplayTest, True, True, False)

        ' initializn
        Me.ValveForm = frm
        AddHandler valves.ValveDataView.ListChanged, AddressOf ValvesDv_ListChanged
        Me.Valves = valves

        ' Only the columns built in LoadGroupDisplayTest appear, not every column of the bound
        ' table.
        dgvGroupDisplayTest.AutoGenerateColumns = False

        LoadGroupDisplayTest()

        dgvValves.DataSource = Me.Valves.ValveDataView

    End Sub

    Private Sub frmDiagnostic_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub

    Private Sub ValvesDv_ListChanged(sender As Object,
                                     e As System.ComponentModel.ListChangedEventArgs)
        LoadGroupDisplayTest()
    End Sub

    Private Sub SetValvesCount()
        txtTotalValves.Text = dgvValves.RowCount.ToString
    End Sub

    Private Sub UpdateGroupsTable()
        Dim dv As DataView
        Dim dict As Dictionary(Of String, DataRow)
        Dim dt As DataTable
        Dim isFirstValve As Boolean = True

    End Sub

    Private Sub LoadGroupDisplayTest()
        ' this displays the groups in a field-mapping table format
        ' that is, the columns are the fields and headers displayed directly.
        Dim dt As DataTable = Nothing
        Dim c As Integer
        Dim dc As DataGridViewTextBoxColumn
        Dim txt As String

        ' The grid is unbound before its columns are cleared, so each rebuild starts from an empty
        ' column set.
        dgvGroupDisplayTest.DataSource = Nothing
        dgvGroupDisplayTest.Columns.Clear()

        Dim isFirstGroup As Boolean = True

        If dt Is Nothing Then
            Return
        End If

        ' The loop starts at 1, so column 0 of the table gets no grid column.
        For c = 1 To dt.Columns.Count - 1
            dc = New DataGridViewTextBoxColumn
            dc.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            txt = dt.Columns(c).ColumnName

            ' The last four characters are dropped, so "SizeText" shows the header "Size" while
            ' still binding to "SizeText".
            If txt.Contains("Text") Then
                dc.HeaderText = txt.Substring(0, txt.Length - 4)
            Else
                dc.HeaderText = txt
            End If

            dc.DataPropertyName = txt
            dc.SortMode = DataGridViewColumnSortMode.NotSortable

            'Freeze the first 5 columns...
            If c <= 5 Then
                ' With c starting at 1, the first five added columns stay fixed during horizontal
                ' scrolling.
                dc.Frozen = True
            End If

            dgvGroupDisplayTest.Columns.Add(dc)
        Next

        dgvGroupDisplayTest.DataSource = dt


    End Sub

    Private Sub chkIncludeBodySize_CheckedChanged(sender As Object,
                                                  e As EventArgs) Handles chkIncludeBodySize.CheckedChanged
        LoadGroupDisplayTest()
    End Sub

    Private Sub btnShowRecommended_Click(sender As Object,
                                         e As EventArgs) Handles btnShowRecommended.Click
        ShowRecommended()
    End Sub

    Private Sub ShowRecommended()


    End Sub

    Private Sub RecommendPressureIndependent()
        Dim flow As Double = 0

        ' A failed parse leaves flow at 0, so blank, non-numeric or zero input all return early.
        Double.TryParse(txtFlow.Text, flow)

        If flow = 0 Then
            Return
        End If



    End Sub

    Private Sub RecommendPressureDependent()
        Dim cv As Double = 0

        Double.TryParse(txtCv.Text, cv)

        If cv = 0 Then
            Return
        End If

        Dim actuatorRow As Integer = 0
        Dim groupKey As String = String.Empty
        Dim totalCv As Double = 0
        Dim requiredCv As Double = 0
        ' ToTable makes a separate copy, so setting RowFilter here leaves the view bound to
        ' dgvValves unchanged.
        Dim dv As New DataView(Valves.ValveDataView.ToTable)

        For Each row As DataGridViewRow In dgvGroupDisplayTest.Rows
            Dim dr As DataRow = CType(row.DataBoundItem, DataRowView).Row

            groupKey = SwDataRow.GetStringValue(dr, "ValveGroupKey", "", "")

            ' Single quotes are doubled so the key stays a valid filter literal, for example A'1
            ' becomes 'A''1'.
            dv.RowFilter = "ValveGroupKey = '" & groupKey.Replace("'", "''") & "'"

            For Each drv As DataRowView In dv
                Dim ddr As DataRow = drv.Row

                Dim distinctValveCvs As Double = SwDataRow.GetDoubleValue(ddr, "ValveCvRating", 0, 0)

            Next

        Next


    End Sub

End Class
