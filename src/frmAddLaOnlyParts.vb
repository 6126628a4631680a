''' <summary>
''' Dialog that asks whether a valve and an actuator should each be included. Initialize checks both
''' boxes and labels them with the part numbers, so it should run before the form is shown. OK and
''' Cancel set DialogResult and close the form, and the caller then reads IncludeValve and
''' IncludeActuator.
''' </summary>
Public Class frmAddLaOnlyParts

    Public Function IncludeValve() As Boolean
        Return chkLaValve.Checked
    End Function

    Public Function IncludeActuator() As Boolean
        Return chkLaActuator.Checked
    End Function

    Public Sub Initialize(ByVal strValveMfgPartNumber As String,
                          ByVal strActuatorMfgPartNumber As String)
        chkLaValve.Checked = True
        chkLaValve.Text = "Valve: " & strValveMfgPartNumber
        chkLaActuator.Checked = True
        chkLaActuator.Text = "Actuator: " & strActuatorMfgPartNumber
    End Sub

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub
End Class
