' Modal dialog where the user picks a damper actuator by part number and then a torque range, and
' the caller reads back the chosen actuator row and quantity. Initialize must run before the
' dialog is shown, since it binds a sorted copy of the actuator table to the first combo box.
' Choosing an actuator refills the torque combo from the torque chart rows of its product line. OK
' is enabled only while both combos have a selection.
Imports Aldenor.Data
Imports Aldenor.Windows.Forms

Public Class frmDamperActuatorManualSelection
    Private ActuatorDataTable As DataTable
    Private TorqueChart As DataTable
    Public ReadOnly Property SelectedActuatorRow() As DataRow
        Get
            If cbxDamperActuator.SelectedIndex < 0 Then Return Nothing
            Return CType(cbxDamperActuator.SelectedItem, DataRowView).Row
        End Get
    End Property
    Public ReadOnly Property Qty() As Integer
        Get
            ' Nothing converts to 0 for an Integer, so Qty reads 0 when no torque entry is chosen.
            If cbxTorque.SelectedIndex < 0 Then Return Nothing
            ' ValueInteger holds the chart row's Qty, or 1 for the single fixed-torque entry.
            Return CType(cbxTorque.SelectedItem, SwListBoxItem).ValueInteger
        End Get
    End Property

    Public Sub Initialize(ByVal dtActuators As DataTable, ByVal dtTorqueChart As DataTable)
        Me.Icon = DalvirixGlobals.GetIcon(Me)
        Me.ActuatorDataTable = dtActuators.Copy
        ' The torque chart is kept by reference rather than copied and is only read through
        ' Select.
        Me.TorqueChart = dtTorqueChart
        Dim dvActuators As New DataView(Me.ActuatorDataTable)
        dvActuators.Sort = "MfgPartNumber"
        cbxDamperActuator.DisplayMember = "MfgPartNumber"
        cbxDamperActuator.ValueMember = "MfgPartNumber"
        cbxDamperActuator.DataSource = dvActuators
        ' Binding a DataSource selects the first row, so the index is reset to start with no
        ' actuator chosen.
        cbxDamperActuator.SelectedIndex = -1
        EnableDisableControls()
    End Sub

    Private Sub EnableDisableControls()
        cbxTorque.Enabled = cbxDamperActuator.SelectedIndex >= 0
        btnOK.Enabled = cbxDamperActuator.SelectedIndex >= 0 AndAlso cbxTorque.SelectedIndex >= 0
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cbxDamperActuator_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxDamperActuator.SelectedIndexChanged
        If cbxDamperActuator.SelectedIndex >= 0 Then
            Dim drActuator As DataRow = SelectedActuatorRow()
            Dim intActuatorFamily As Integer = SwDataRow.GetIntegerValue(drActuator, "ActuatorProductLine")
            Dim strMfgPartNumber As String = SwDataRow.GetStringValue(drActuator, "MfgPartNumber")
            Dim intDamperPreselect As Integer = SwDataRow.GetIntegerValue(drActuator, "ActuatorDamperPreselect")
            ' The integer family is concatenated into the filter, so family 3 gives the expression
            ' "ActuatorFamily = 3".
            Dim arTorqueRecords As DataRow() = TorqueChart.Select("ActuatorFamily = " & intActuatorFamily)
            cbxTorque.Items.Clear()
            ' The single fixed entry is used when the family has no chart rows, or when the part
            ' number starts with AFA, equals AF24-PC US or contains MFT95. Its quantity is 1.
            If arTorqueRecords.Length = 0 OrElse strMfgPartNumber.StartsWith("AFA") OrElse strMfgPartNumber = "AF24-PC US" OrElse strMfgPartNumber.Contains("MFT95") Then
                'If there is no torque chart, use the torque from the actuator table.
                'If the actuator is AF24-PC US, use the torque from the actuator table.
                Dim swFixedTorque As New SwListBoxItem("<= " & FormattedTorqueForce(intDamperPreselect, SwDataRow.GetDoubleValue(drActuator, "ActuatorTorque")), 1)
                cbxTorque.Items.Add(swFixedTorque)
            Else
                For Each drChart As DataRow In arTorqueRecords
                    Dim strDisplay As String = ""
                    Dim dblMinTorque As Double = SwDataRow.GetDoubleValue(drChart, "MinTorque")
                    ' A MinTorque of zero or less leaves out the lower bound. For example, Min 0
                    ' and Max 90 shows only "<= " followed by the converted 90, while Min 50 and
                    ' Max 90 shows "50.0 <units> < Torque <= 90.0 <units>".
                    If dblMinTorque > 0 Then strDisplay = FormattedTorqueForce(intDamperPreselect, dblMinTorque) & " < Torque "
                    Dim dblMaxTorque As Double = SwDataRow.GetDoubleValue(drChart, "MaxTorque")
                    strDisplay = strDisplay & "<= " & FormattedTorqueForce(intDamperPreselect, dblMaxTorque)
                    Dim intQty As Integer = SwDataRow.GetIntegerValue(drChart, "Qty")
                    Dim swListBoxItem As New SwListBoxItem(strDisplay, intQty)
                    cbxTorque.Items.Add(swListBoxItem)
                Next
            End If
            ' Setting the index raises cbxTorque_SelectedIndexChanged, but EnableDisableControls
            ' still runs afterwards so that the state is correct when the index does not change.
            If cbxTorque.Items.Count = 1 Then
                cbxTorque.SelectedIndex = 0 'Select it if there is only one to choose from
            Else
                cbxTorque.SelectedIndex = -1
            End If
            EnableDisableControls()
        End If
    End Sub

    Private Function FormattedTorqueForce(ByVal intDamperPreselect As Integer, ByVal dblTorqueForce As Double) As String
        ' A preselect value of 4 shows the value as a force in the current force units. Any other
        ' value shows it as a torque. Both are rounded to one decimal place.
        If intDamperPreselect = 4 Then
            Return DalvirixGlobals.Current.Units.ConvertForceForDisplay(dblTorqueForce).ToString("F1") & " " & DalvirixGlobals.Current.Units.Force.GetDisplayUnits
        Else
            Return DalvirixGlobals.Current.Units.ConvertTorqueForDisplay(dblTorqueForce).ToString("F1") & " " & DalvirixGlobals.Current.Units.Torque.GetDisplayUnits
        End If
    End Function

    Private Sub cbxTorque_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxTorque.SelectedIndexChanged
        EnableDisableControls()
    End Sub

End Class
