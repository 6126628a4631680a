Imports Aldenor.Data

Public Class frmRetrofitComparison

#Region "Properties"

    ''' <summary>
    ''' Order matters: each entry fills the next grid row after the manufacturer row, so it must
    ''' follow the left-hand labels from Nominal Voltage down to Integrated Switch.
    ''' </summary>
    Private Property ComparisonProperties As List(Of String) = New List(Of String) From
    {
        "RetrofitNominalVoltageText",
        "RetrofitTorqueForceText",
        "RetrofitSafetyFunctionText",
        "RetrofitRunningTimeText",
        "RetrofitControlTypeText",
        "RetrofitControlType2Text",
        "RetrofitIntegratedSwitchText"
    }

#End Region

#Region "Methods"

    ''' <summary>
    ''' Initializes the form with data retrieved from the given competitor product.
    ''' </summary>
    ''' <param name="drCompetitorRow">The datarow containing information about the competitor</param>
    ''' <param name="drReplacementRow">The datarow containing information about the replacement Dalvirix product</param>
    Public Sub Initialize(ByVal drCompetitorRow As DataRow, ByVal drReplacementRow As DataRow)

        ' Set the form icon
        Me.Icon = DalvirixGlobals.GetIcon(Me)

        ' Text translations
        DalvirixTextTranslations.LoadTextTranslationsForControl(Me, "")

        ' Label Datasources
        Me.lblCompetitorPartNumber.Text = SwDataRow.GetStringValue(drCompetitorRow, "MfgPartNumber", "", "")
        Me.lblReplacementPartNumber.Text = SwDataRow.GetStringValue(drReplacementRow, "MfgPartNumber", "", "") ' Replacement

        ' Setup a DataTable for the comparison DataView
        Dim dt As New DataTable
        ' Both column names must equal the DataPropertyName of the designer columns, or the grid
        ' binds nothing into them.
        dt.Columns.Add("Competitor", GetType(String))
        dt.Columns.Add("Replacement", GetType(String))

        ' Add the manufacturer to the datatable
        dt.Rows.Add(SwDataRow.GetStringValue(drCompetitorRow, "RetrofitManufacturerText", "", ""), "Dalvirix")

        ' Get the rest of the comparison data
        For Each propertyName As String In Me.ComparisonProperties

            Dim strCompetitor As String = SwDataRow.GetStringValue(drCompetitorRow, propertyName, "", "")
            Dim strReplacement As String = SwDataRow.GetStringValue(drReplacementRow, propertyName, "", "")

            ' Add the retrofit values to the datatable
            dt.Rows.Add(strCompetitor, strReplacement)
        Next

        ' Set the comparison DataView as the datasource for the DataGridView
        Dim dv As DataView = New DataView(dt)

        With Me.dgvComparison
            .DataSource = dv

            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing

            .EditMode = DataGridViewEditMode.EditProgrammatically
            .ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
            ' 26 matches the spacing of the left-hand labels (62, 88, 114 … 244), keeping each
            ' value beside its caption.
            .RowTemplate.Height = 26
            .RowsDefaultCellStyle.SelectionBackColor = Color.Transparent
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False

            .ReadOnly = True
            .SelectionMode = DataGridViewSelectionMode.CellSelect

            .MultiSelect = False
            .AllowUserToResizeColumns = False
            .AllowUserToResizeRows = False

            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing

            ' Setting the background of a cell
            .DefaultCellStyle.SelectionBackColor = Me.dgvComparison.DefaultCellStyle.BackColor
            .DefaultCellStyle.SelectionForeColor = Me.dgvComparison.DefaultCellStyle.ForeColor
        End With

    End Sub

#End Region

#Region "Events"

    ''' <summary>
    ''' Clearing on every change means no cell ever stays selected in the read-only grid.
    ''' </summary>
    Private Sub dgvComparison_SelectionChanged(sender As Object, e As EventArgs) Handles dgvComparison.SelectionChanged
        ' Clear selection on dgv
        dgvComparison.ClearSelection()
    End Sub

    Private Sub btnAddToSchedule_Click(sender As Object, e As EventArgs) Handles btnAddToSchedule.Click
        ' The caller adds the replacement only on OK; any other way of closing leaves a different
        ' result.
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

#End Region

End Class
