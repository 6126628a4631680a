''' <summary>
''' A dialog that lets the user pick an EV configuration from six lookup lists, each loaded by a
''' query. Initialize must run first: it binds the lists to database tables and, when the passed
''' configuration has a MaxFlow code, restores that configuration's selections. Otherwise it applies
''' defaults. It returns an error message or an empty string on success. After the dialog closes
''' with OK, GetConfig reads the selected codes back into a new EvConfig.
''' </summary>
Public Class frmEvSetup

    Public Function Initialize(ByVal dblFlow As Double, ByVal intSize As Integer, ByVal boolHasFailSafe As Boolean, ByVal config As EvConfig) As String

        Me.Icon = DalvirixGlobals.GetIcon(Me)

        Dim oConnection As Aldenor.Data.SwDbConnection = DalvirixGlobals.Current.DalvirixConnection

        Dim strSql As String = "SELECT * FROM EVFlowCode WHERE SizeCode = " & intSize
        ' A zero or negative flow adds no GPM filter, so every flow row for the size is listed.
        If dblFlow > 0 Then
            ' The invariant culture writes 12.5 as "12.5" rather than "12,5", so the number stays
            ' valid in the SQL text.
            strSql &= " AND GPM >= " & dblFlow.ToString(System.Globalization.CultureInfo.InvariantCulture)
        End If

        Dim strErr As String = String.Empty
        Dim oData As DataTable = oConnection.ExecuteDataTable(strSql, strErr)

        ' Returning at the first error leaves the later lists unbound.
        If strErr <> String.Empty Then Return strErr

        Me.cbxMaxFlow.DataSource = oData
        Me.cbxMaxFlow.DisplayMember = "GPM"
        Me.cbxMaxFlow.ValueMember = "Code"

        ' A non-empty MaxFlow is the sign of a saved configuration, and every list below checks
        ' this same field before restoring its own value.
        If config.MaxFlow <> String.Empty Then
            Me.cbxMaxFlow.SelectedValue = config.MaxFlow
        End If

        strSql = "SELECT * FROM EVInstallPosition"
        oData = oConnection.ExecuteDataTable(strSql, strErr)
        If strErr <> String.Empty Then Return strErr

        Me.cbxInstallPosition.DataSource = oData
        Me.cbxInstallPosition.DisplayMember = "Description"
        Me.cbxInstallPosition.ValueMember = "Code"

        If config.MaxFlow <> String.Empty Then
            Me.cbxInstallPosition.SelectedValue = config.Position
        Else
            ' With no saved configuration, the install position defaults to code "Z".
            Me.cbxInstallPosition.SelectedValue = "Z"
        End If

        strSql = "SELECT * FROM EVDeltaTManager"
        oData = oConnection.ExecuteDataTable(strSql, strErr)
        If strErr <> String.Empty Then Return strErr

        Me.cbxDeltaTManager.DataSource = oData
        Me.cbxDeltaTManager.DisplayMember = "Description"
        Me.cbxDeltaTManager.ValueMember = "Code"


        If config.MaxFlow <> String.Empty Then
            Me.cbxDeltaTManager.SelectedValue = config.DeltaTManager
        End If


        strSql = "SELECT * FROM EVDeltaTSetpoint"
        oData = oConnection.ExecuteDataTable(strSql, strErr)
        If strErr <> String.Empty Then Return strErr

        Me.cbxSetpoint.DataSource = oData
        Me.cbxSetpoint.DisplayMember = "Description"
        Me.cbxSetpoint.ValueMember = "Code"

        If config.MaxFlow <> String.Empty Then
            Me.cbxSetpoint.SelectedValue = config.DeltaTSetpoint
        End If

        ' CInt turns True into -1 and False into 0, so the filter reads "FailSafe = -1" or
        ' "FailSafe = 0".
        strSql = "SELECT * FROM EVSetup WHERE FailSafe = " & CInt(boolHasFailSafe)
        oData = oConnection.ExecuteDataTable(strSql, strErr)
        If strErr <> String.Empty Then Return strErr

        Me.cbxSetup.DataSource = oData
        Me.cbxSetup.DisplayMember = "Description"
        Me.cbxSetup.ValueMember = "Code"

        If config.MaxFlow <> String.Empty Then
            Me.cbxSetup.SelectedValue = config.Setup
        Else
            ' The default setup code depends on whether a fail-safe is present.
            If boolHasFailSafe Then
                Me.cbxSetup.SelectedValue = "6"
            Else
                Me.cbxSetup.SelectedValue = "2"
            End If
        End If


        strSql = "SELECT * FROM EVSignal"
        oData = oConnection.ExecuteDataTable(strSql, strErr)
        If strErr <> String.Empty Then Return strErr

        Me.cbxSignal.DataSource = oData
        Me.cbxSignal.DisplayMember = "Description"
        Me.cbxSignal.ValueMember = "Code"

        If config.MaxFlow <> String.Empty Then
            Me.cbxSignal.SelectedValue = config.ControlSignal
        End If

        Return String.Empty

    End Function

    Public Function GetConfig() As EvConfig
        Dim config As New EvConfig

        ' Every list must have a selected value here, because ToString on a missing SelectedValue
        ' would throw.
        config.MaxFlow = Me.cbxMaxFlow.SelectedValue.ToString
        config.Position = Me.cbxInstallPosition.SelectedValue.ToString
        config.DeltaTManager = Me.cbxDeltaTManager.SelectedValue.ToString
        config.DeltaTSetpoint = Me.cbxSetpoint.SelectedValue.ToString
        config.Setup = Me.cbxSetup.SelectedValue.ToString
        config.ControlSignal = Me.cbxSignal.SelectedValue.ToString

        Return config

    End Function


    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' Setting DialogResult before Close lets the code that showed the dialog tell OK from
        ' Cancel.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
