' A dialog for choosing, renaming and reordering export columns. Initialize takes the caller's
' list and adds each non-hidden header object as a checkable row. Name edits go straight into
' those objects, while check states and row order are written back only when OK is clicked.
' Initialize must run before the form is shown.
Imports System.Collections.Generic
Public Class frmConfigureColumns
    Public Property listCustomHeaders As New ExportColumnHeaderList

    Public Function Initialize(listColumnHeaders As ExportColumnHeaderList) As String
        Dim strErrMsg As String = String.Empty

        btnUp.Text = String.Empty
        btnDown.Text = String.Empty
        ' FromFile throws if the image file does not exist under the application's Resources
        ' folder.
        btnUp.Image = Drawing.Image.FromFile((DalvirixGlobals.Current.ApplicationPath(True) & "Resources\UpArrow.gif").Replace("\", "/"))
        btnDown.Image = Drawing.Image.FromFile((DalvirixGlobals.Current.ApplicationPath(True) & "Resources\DownArrow.gif").Replace("\", "/"))
        ' The list is assigned rather than copied, so the caller's list is the one that gets
        ' reordered on OK.
        listCustomHeaders = listColumnHeaders
        For Each ech As ExportColumnHeader In listCustomHeaders
            ' Hidden headers never get a row, so this dialog cannot edit or reorder them.
            If ech.Hidden Then
                Continue For
            End If
            lbxColumns.Items.Add(ech, ech.Checked)
        Next

        EnableDisableControls()

        ' strErrMsg is never assigned here, so an empty string is returned.
        Return strErrMsg
    End Function

    Private Sub EnableDisableControls()
        txtCustomName.Enabled = lbxColumns.SelectedIndices.Count > 0
        chkUseCustomName.Enabled = lbxColumns.SelectedIndices.Count > 0
        ' Up stays disabled on the first row and Down on the last, which keeps MoveSelectedItem's
        ' target index in range.
        btnUp.Enabled = lbxColumns.SelectedIndices.Count > 0 AndAlso lbxColumns.SelectedIndex > 0
        btnDown.Enabled = lbxColumns.SelectedIndices.Count > 0 AndAlso lbxColumns.SelectedIndex < lbxColumns.Items.Count - 1
    End Sub

    Private Sub lbxColumns_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles lbxColumns.SelectedIndexChanged
        EnableDisableControls()

        If lbxColumns.SelectedIndices.Count > 0 Then
            Dim ech As ExportColumnHeader = DirectCast(lbxColumns.SelectedItem, ExportColumnHeader)
            ' Setting these controls raises their change handlers, which write the same values
            ' back to the header.
            txtCustomName.Text = ech.CustomName
            chkUseCustomName.Checked = ech.UseCustomName
        Else
            txtCustomName.Text = String.Empty
            chkUseCustomName.Checked = False
        End If
    End Sub

    Private Sub txtCustomName_TextChanged() Handles txtCustomName.TextChanged
        If lbxColumns.SelectedIndices.Count = 0 Then
            Return
        End If

        ' The row item is the same object held in listCustomHeaders, so the edit takes effect
        ' immediately and is kept even if the dialog is cancelled.
        Dim ech As ExportColumnHeader = DirectCast(lbxColumns.Items(lbxColumns.SelectedIndex), ExportColumnHeader)
        ech.CustomName = txtCustomName.Text

        lbxColumns.Refresh()
    End Sub

    Private Sub chkUseCustomName_CheckedChanged() Handles chkUseCustomName.CheckedChanged
        If lbxColumns.SelectedIndices.Count = 0 Then
            Return
        End If

        Dim ech As ExportColumnHeader = DirectCast(lbxColumns.Items(lbxColumns.SelectedIndex), ExportColumnHeader)
        ech.UseCustomName = chkUseCustomName.Checked

        lbxColumns.Refresh()
    End Sub

    Private Sub btnUp_Click(sender As System.Object, e As System.EventArgs) Handles btnUp.Click
        MoveSelectedItem(-1)
    End Sub

    Private Sub btnDown_Click(sender As System.Object, e As System.EventArgs) Handles btnDown.Click
        MoveSelectedItem(1)
    End Sub

    Private Sub MoveSelectedItem(intDirection As Integer)
        ' For example, with rows A, B, C and B selected at index 1, Down removes B and inserts it
        ' at 2, giving A, C, B.
        Dim intIdx As Integer = If(lbxColumns.SelectedIndices.Count = 0, -1, Me.lbxColumns.SelectedIndices(0))
        If intIdx < 0 Then
            Return
        End If

        Dim objItem As Object = Me.lbxColumns.Items(intIdx)
        ' The check state is read before RemoveAt because it is lost along with the removed row.
        Dim blnChecked As Boolean = lbxColumns.CheckedIndices.Contains(intIdx)
        lbxColumns.Items.RemoveAt(intIdx)
        lbxColumns.Items.Insert(intIdx + intDirection, objItem)
        lbxColumns.SetItemChecked(intIdx + intDirection, blnChecked)
        ' Reselecting raises SelectedIndexChanged, which refreshes the button enablement for the
        ' new position.
        lbxColumns.SetSelected(intIdx + intDirection, True)
    End Sub

    Private Sub CustomNameChanged(sender As Object, e As EventArgs) Handles chkUseCustomName.CheckedChanged, txtCustomName.TextChanged
    End Sub

    Private Sub btnSelectAll_Click(sender As Object, e As EventArgs) Handles btnSelectAll.Click
        For intIdx As Integer = 0 To lbxColumns.Items.Count - 1
            ' This changes only the list box; each header's Checked flag is updated on OK.
            lbxColumns.SetItemChecked(intIdx, True)
        Next
    End Sub

    Private Sub btnDeselectAll_Click(sender As Object, e As EventArgs) Handles btnDeselectAll.Click
        For intIdx As Integer = 0 To lbxColumns.Items.Count - 1
            lbxColumns.SetItemChecked(intIdx, False)
        Next
    End Sub

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        'Get checked items that may have been changed from initial state
        For Each ech As ExportColumnHeader In lbxColumns.Items
            ' IndexOf matches by reference, because ExportColumnHeader does not override Equals.
            Dim blnCheckedState As Boolean = lbxColumns.GetItemChecked(lbxColumns.Items.IndexOf(ech))
            ech.Checked = blnCheckedState

            'Set the order
            listCustomHeaders.Remove(ech)
            ' Moving each header to its row index from top to bottom leaves the earlier positions
            ' already in their final order.
            listCustomHeaders.Insert(lbxColumns.Items.IndexOf(ech), ech)
        Next

        DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' Only the pending check states and order are discarded; custom name edits stay in place.
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
