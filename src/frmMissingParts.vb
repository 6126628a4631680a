''' <summary>
''' Shown after a .bel file is loaded when some of its rows use valves or actuators that are no
''' longer in the database or are archived. Yes means the caller deletes those rows.
''' </summary>
Public Class frmMissingParts

    Public Sub Initialize(listMissingValves As List(Of String), listMissingActuators As List(Of String), listScheduleRows As List(Of ScheduleRow))
        DalvirixTextTranslations.LoadTextTranslationsForControl(Me, "")

        ' A part used on several rows is reported more than once by the loader; it is listed once.
        Dim listParts As New List(Of String)
        For Each strPart As String In listMissingValves.Concat(listMissingActuators)
            If strPart <> String.Empty AndAlso Not listParts.Contains(strPart) Then listParts.Add(strPart)
        Next
        txtMissingParts.Text = String.Join(vbCrLf, listParts)

        dgvScheduleRows.DataSource = listScheduleRows
    End Sub

    Private Sub btnYes_Click(sender As Object, e As EventArgs) Handles btnYes.Click
        Me.DialogResult = DialogResult.Yes
        Me.Close()
    End Sub

    Private Sub btnNo_Click(sender As Object, e As EventArgs) Handles btnNo.Click
        Me.DialogResult = DialogResult.No
        Me.Close()
    End Sub

End Class
