''' <summary>
''' Lets the user pick the schedule rows whose assembly datasheets are printed. Every row with a
''' datasheet is listed and starts ticked.
''' </summary>
Public Class frmPdfPrint

    Public ReadOnly Property SelectedRows As List(Of ScheduleRow)
        Get
            Dim listSelected As New List(Of ScheduleRow)
            For Each dgvr As DataGridViewRow In dgvScheduleRows.Rows
                ' CBool treats a never-ticked cell (Nothing) as False.
                If CBool(dgvr.Cells("colInclude").Value) Then
                    listSelected.Add(DirectCast(dgvr.DataBoundItem, ScheduleRow))
                End If
            Next
            Return listSelected
        End Get
    End Property

    Public Sub Initialize(scheduleRows As List(Of ScheduleRow))
        DalvirixTextTranslations.LoadTextTranslationsForControl(Me, "")

        ' Rows without a datasheet have nothing to print.
        Dim listRows As New List(Of ScheduleRow)
        For Each sr As ScheduleRow In scheduleRows
            If sr.AssemblyDatasheet <> String.Empty Then listRows.Add(sr)
        Next

        dgvScheduleRows.DataSource = listRows
        SetAllIncluded(True)
    End Sub

    Private Sub SetAllIncluded(boolInclude As Boolean)
        For Each dgvr As DataGridViewRow In dgvScheduleRows.Rows
            dgvr.Cells("colInclude").Value = boolInclude
        Next
    End Sub

    Private Sub frmPdfPrint_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The grid's rows may only exist once the form is loaded, so the ticks are set again here.
        SetAllIncluded(True)
    End Sub

    Private Sub btnSelectAll_Click(sender As Object, e As EventArgs) Handles btnSelectAll.Click
        SetAllIncluded(True)
    End Sub

    Private Sub btnDeselectAll_Click(sender As Object, e As EventArgs) Handles btnDeselectAll.Click
        SetAllIncluded(False)
    End Sub

    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        ' A tick still being edited is committed before SelectedRows reads the cells.
        dgvScheduleRows.EndEdit()
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

End Class
