''' <summary>
''' A dialog whose Continue button sets DialogResult to OK before closing, so a caller using
''' ShowDialog can read the choice; the cancel routine likewise records Cancel before it closes.
''' </summary>
Public Class frmDamperActuatorZgBracket


    Private Sub btnContinue_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnContinue.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmDamperActuatorZgBracket_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub


End Class
