''' <summary>
''' Dialog for choosing how a jackshaft is added to a damper actuator. Initialize must run with the
''' actuator row before the dialog is shown: it enables the assembly option only when the row's
''' AssemblyAllowed reads as true, and shows lblJackshaftAssemblyNA otherwise. The buttons close the
''' dialog with OK or Cancel. JackshaftConfiguration then maps the checked option to a
''' configuration, falling back to JackshaftOnly.
''' </summary>
Public Class frmDamperActuatorJackshaft

  Public Sub Initialize(damperActuatorRow As DataRow)
    Dim boolIsAssemblySupported As Boolean = Aldenor.Data.SwDataRow.GetBooleanValue(damperActuatorRow, "AssemblyAllowed", False)
    optJackshaftAssembly.Enabled = boolIsAssemblySupported
    lblJackshaftAssemblyNA.Visible = Not boolIsAssemblySupported
  End Sub

  Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
    Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    Me.Close()

  End Sub
  Private Sub btnAddJackshaft_Click(sender As Object, e As EventArgs) Handles btnAddJackshaft.Click
    Me.DialogResult = System.Windows.Forms.DialogResult.OK
    Me.Close()

  End Sub

  Public Function JackshaftConfiguration() As DamperJackshaft.Configuration
    If optJackshaftAssembly.Checked Then
      Return DamperJackshaft.Configuration.Assembly
    ElseIf optJackshaftAccessory.Checked Then
      Return DamperJackshaft.Configuration.Accessory
    Else
      Return DamperJackshaft.Configuration.JackshaftOnly
    End If

  End Function

End Class
