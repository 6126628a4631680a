' Dialog for choosing an assembly setup code for a valve and actuator pair and, optionally,
' ticking further schedule rows that share it. The caller runs Initialize before showing the form:
' it stores the part numbers and connection, adds a setup picture for valve part numbers starting
' with F7, fills and preselects the setup-code list, then fills the grid with rows whose pairs
' qualify. On Load the first split panel is collapsed and its height remembered, and the Configure
' Multiple checkbox reopens or collapses it, resizing the form. After an OK result the caller
' reads the selected code, ConfigureMultiple and SelectedRows.
Imports Aldenor

Public Class frmSetupCode

    ''' <summary>
    ''' These widths apply only to non-F7 valves when the panel is hidden or shown; for F7 valves
    ''' the width set by LoadInformationSheet is kept.
    ''' </summary>
    Const MinimizedWidth As Integer = 200
    Const MaximizedWidth As Integer = 470

    Private mvarValveMfgPartNumber As String
    Private mvarActuatorMfgPartNumber As String
    Private mvarConn As Aldenor.Data.SwDbConnection
    Private mvarSelectedRegion As DalvirixRegion
    Public Property SelectedRegion As DalvirixRegion
        Get
            Return mvarSelectedRegion
        End Get
        Set(value As DalvirixRegion)
            mvarSelectedRegion = value
        End Set
    End Property
    Public Property Conn As Aldenor.Data.SwDbConnection
        Get
            Return mvarConn
        End Get
        Set(value As Aldenor.Data.SwDbConnection)
            mvarConn = value
        End Set
    End Property
    Public Property ActuatorMfgPartNumber As String
        Get
            Return mvarActuatorMfgPartNumber
        End Get
        Set(value As String)
            mvarActuatorMfgPartNumber = value
        End Set
    End Property
    Public Property ValveMfgPartNumber As String
        Get
            Return mvarValveMfgPartNumber
        End Get
        Set(value As String)
            mvarValveMfgPartNumber = value
        End Set
    End Property
    Public ReadOnly Property SelectedSetupCode As String
        Get
            ' The index is -1 when LoadSetupCodes found no item matching the passed code and the
            ' user has not picked one.
            If cbxSetups.SelectedIndex < 0 Then
                Return String.Empty
            Else
                Return DirectCast(cbxSetups.SelectedItem, Data.LookUpValue).DefaultDisplayText
            End If
        End Get
    End Property
    Public ReadOnly Property SelectedSetupCodeValue As Integer
        Get
            If cbxSetups.SelectedIndex < 0 Then
                ' -1 marks "nothing chosen"; btnSelect_Click rejects any value of 0 or below.
                Return -1
            Else
                Return CInt(cbxSetups.SelectedValue)
            End If
        End Get
    End Property

    ''' <summary>
    ''' Set by HidePanel1 while the panel is still expanded and reused by ShowPanel1 to grow the
    ''' form and place the splitter; it is 0 until the first hide, which the Load handler performs.
    ''' </summary>
    Private mvarPanel1Height As Integer

    Public Property Panel1Height As Integer
        Get
            Return mvarPanel1Height
        End Get
        Set(value As Integer)
            mvarPanel1Height = value
        End Set
    End Property
    Public ReadOnly Property ConfigureMultiple As Boolean
        Get
            Return chkConfigureMultiple.Checked
        End Get
    End Property
    Public ReadOnly Property SelectedRows As List(Of ScheduleRow)
        Get
            Dim listSelected As New List(Of ScheduleRow)
            For Each dgvr As DataGridViewRow In dgvScheduleRows.Rows
                ' CBool of an unset cell (Nothing) gives False, so rows never ticked are left out.
                If CBool(dgvr.Cells("colInclude").Value) Then
                    ' The grid is bound to the list built in LoadValidListOfAssemblies, so each
                    ' bound item is a ScheduleRow.
                    listSelected.Add(DirectCast(dgvr.DataBoundItem, ScheduleRow))
                End If
            Next
            Return listSelected
        End Get
    End Property
    Public Sub Initialize(strValveMfgPartNumber As String,
                          strActuatorMfgPartNumber As String,
                          strSetupCode As String,
                          connDalvirix As Aldenor.Data.SwDbConnection,
                          intRegion As DalvirixRegion,
                          scheduleRows As List(Of ScheduleRow))
        ValveMfgPartNumber = strValveMfgPartNumber
        ActuatorMfgPartNumber = strActuatorMfgPartNumber
        Conn = connDalvirix
        ' The picture enlarges the form here; the later HidePanel1 leaves the width alone for F7
        ' valves, so the picture-based width survives.
        If ValveIsSpecialCase() Then
            LoadInformationSheet()
        End If
        LoadSetupCodes(strSetupCode)
        Aldenor.Windows.Forms.SwDataGridView.FormatForReadOnlyTable(dgvScheduleRows, True, False, False)
        dgvScheduleRows.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        dgvScheduleRows.MultiSelect = False
        ' Must run after LoadSetupCodes, because pair validation compares against the items
        ' already in cbxSetups.
        LoadValidListOfAssemblies(scheduleRows)
    End Sub

    Private Sub HidePanel1()
        Panel1Height = scConfigureMultiple.Panel1.Height
        scConfigureMultiple.Panel1Collapsed = True
        Me.Height -= Panel1Height
        ' Height shrinks by the remembered panel height, so a hide must precede any show for the
        ' sizes to balance.
        If Not ValveIsSpecialCase() Then Me.Width = MinimizedWidth
    End Sub

    Private Sub ShowPanel1()
        scConfigureMultiple.Panel1Collapsed = False
        Me.Height += Panel1Height
        ' Restores the first panel to the height it had before collapsing.
        scConfigureMultiple.SplitterDistance = Panel1Height
        If Not ValveIsSpecialCase() Then Me.Width = MaximizedWidth
    End Sub

    Public Function ValveIsSpecialCase() As Boolean
        ' ValveMfgPartNumber must already be set; Initialize assigns it before calling this.
        Return ValveMfgPartNumber.StartsWith("F7")
    End Function

    Public Sub LoadInformationSheet()
        Dim strFileName As String = String.Empty
        ' Part numbers ending in SHP get their own picture; every other F7 valve gets the HS
        ' picture.
        If ValveMfgPartNumber.EndsWith("SHP") Then
            strFileName = "F7_SHP_Setup.gif"
        Else
            strFileName = "F7_HS_Setup.gif"
        End If
        Dim pbx As New PictureBox
        ' Image.FromFile throws if the file is absent from the Resources folder under the
        ' application path.
        Dim img As Image = Image.FromFile((DalvirixGlobals.Current.ApplicationPath(True) & "Resources\" & strFileName).Replace("\", "/"))
        pbx.Image = img
        pbx.Width = pbx.Image.Width
        pbx.Height = pbx.Image.Height
        pbx.Location = New Point(5, 5)
        scConfigureMultiple.Panel2.Controls.Add(pbx)
        ' 20 pixels of padding around the picture, which sits at (5, 5).
        Me.Height += pbx.Height + 20
        Me.Width = pbx.Width + 20
    End Sub

    Public Sub LoadSetupCodes(strSetupCode As String)
        Dim listValues As New List(Of Integer)
        ' Only the AP region lists explicit values; other regions pass an empty list to
        ' FilterByValues.
        Select Case DalvirixGlobals.Current.Region
            Case DalvirixRegion.AP
                listValues.AddRange({3, 4, 5, 6})
            Case Else
        End Select
        Dim tableSetupCodes As Data.LookUpTable = Data.LookUpTableDictionary.FindLookUpTable("AssemblySetupCode")
        tableSetupCodes = tableSetupCodes.FilterByValues(listValues)
        cbxSetups.DisplayMember = "DisplayText"
        cbxSetups.ValueMember = "Value"
        cbxSetups.DataSource = tableSetupCodes
        ' Clearing first means nothing stays selected when no item's DisplayText equals
        ' strSetupCode exactly; the first match wins.
        cbxSetups.SelectedIndex = -1
        For Each lvSetup As Data.LookUpValue In cbxSetups.Items
            If lvSetup.DisplayText = strSetupCode Then
                cbxSetups.SelectedItem = lvSetup
                Exit For
            End If
        Next
    End Sub
    Private Sub LoadValidListOfAssemblies(scheduleRows As List(Of ScheduleRow))
        'Remove setup codes for valve actuator pairs that do not have 
        Dim listValidRows As New List(Of ScheduleRow)
        ' In AP every row is accepted unchecked, including rows without setup codes.
        If DalvirixGlobals.Current.Region = DalvirixRegion.AP Then
            listValidRows.AddRange(scheduleRows)
        Else
            Dim listValveActuatorPair As New List(Of String)
            For Each sr As ScheduleRow In scheduleRows
                If sr.HasSetupCodes Then
                    ' In-memory key is "valve,actuator"; the query side uses "+" between the parts
                    ' instead.
                    Dim strValveActuatorPair As String = sr.ValveMfgPartNumber & "," & sr.ActuatorMfgPartNumber
                    If Not listValveActuatorPair.Contains(strValveActuatorPair) Then
                        listValveActuatorPair.Add(strValveActuatorPair)
                    End If
                End If
            Next
            ' No pair with setup codes leaves listValidRows empty, which disables the checkbox
            ' below.
            If listValveActuatorPair.Count = 0 Then
            Else
                Dim strWhereClause As String = GetWhereClauseFromPairs(listValveActuatorPair)

                ' Matches each assembly by concatenating its two part numbers with '+', the same
                ' form GetWhereClauseFromPairs produces.
                Dim strQuery2 As String = "SELECT * " &
                    "FROM ValveAssemblies " &
                    "WHERE ValveMfgPartNumber + '+' + ActuatorMfgPartNumber  IN (" & strWhereClause & ")"
                Dim strErr As String = String.Empty
                Dim dt As DataTable = DalvirixGlobals.Current.DalvirixConnection.ExecuteDataTable(strQuery2, strErr)

                Dim listReallyOkPair As New List(Of String)
                ' A Nothing result leaves listReallyOkPair empty, so no row is accepted and the
                ' checkbox is disabled.
                If dt Is Nothing Then
                    'do nothing
                Else
                    For Each strPair As String In listValveActuatorPair
                        Dim rows() As DataRow = dt.Select("ValveMfgPartNumber = '" & strPair.Split(",")(0).Replace("'", "''") & "' AND ActuatorMfgPartNumber = '" & strPair.Split(",")(1).Replace("'", "''") & "'")
                        ' A fresh copy per pair; each code in the list is struck off as the pair's
                        ' assembly rows are found to provide it.
                        Dim listAllSetupCodes As New List(Of Data.LookUpValue)
                        For Each lv As Data.LookUpValue In cbxSetups.Items
                            listAllSetupCodes.Add(lv)
                        Next
                        For Each row As DataRow In rows
                            ' Stops scanning rows once every offered code has been covered.
                            If listAllSetupCodes.Count = 0 Then Exit For
                            Dim strSetupCodes As String = Aldenor.Data.SwDataRow.GetStringValue(row, "SetUpCode", "", "")
                            ' SetUpCode holds a comma-separated list; e.g. rows with "1" and "2,7"
                            ' together cover combo codes 1 and 2, while 7 is ignored.
                            Dim strStylesArray As String() = strSetupCodes.Split(",")
                            For Each strStyle As String In strStylesArray
                                Dim intSetupCode As Integer = Aldenor.Types.SwInteger.Parse(strStyle, 0, "")
                                Dim lvFound As Data.LookUpValue = Nothing
                                For Each lvv As Data.LookUpValue In listAllSetupCodes
                                    If lvv.Value = intSetupCode Then
                                        lvFound = lvv
                                        Exit For
                                    End If
                                Next
                                If lvFound Is Nothing Then
                                Else
                                    listAllSetupCodes.Remove(lvFound)
                                End If
                            Next
                        Next
                        ' The pair qualifies only if its rows jointly cover every code in the
                        ' combo; with rows "1" only, code 2 remains and the pair is rejected. An
                        ' empty combo accepts every pair at once.
                        If listAllSetupCodes.Count = 0 Then
                            listReallyOkPair.Add(strPair)
                        End If
                    Next
                End If
                ' Keeps only rows with setup codes whose pair qualified, preserving the original
                ' row order.
                For Each sr As ScheduleRow In scheduleRows
                    If sr.HasSetupCodes Then
                        Dim strValveActuatorPair As String = sr.ValveMfgPartNumber & "," & sr.ActuatorMfgPartNumber
                        If listReallyOkPair.Contains(strValveActuatorPair) Then
                            listValidRows.Add(sr)
                        End If
                    End If
                Next
            End If

        End If
        ' With nothing valid the grid stays unbound and multiple configuration cannot be switched
        ' on.
        If listValidRows.Count = 0 Then
            chkConfigureMultiple.Enabled = False
        Else
            dgvScheduleRows.DataSource = listValidRows
        End If
    End Sub
    Private Function GetWhereClauseFromPairs(listValveActuatorPair As List(Of String)) As String
        Dim strWhereClause As String = String.Empty
        For Each strValveNominal As String In listValveActuatorPair
            If strWhereClause <> String.Empty Then
                strWhereClause &= ", "
            End If
            ' Quotes are doubled for SQL; pairs "A,B" and "C'D,E" yield 'A+B', 'C''D+E'.
            strWhereClause &= "'" & strValveNominal.Split(",")(0).Replace("'", "''") & "+" & strValveNominal.Split(",")(1).Replace("'", "''") & "'"
        Next
        Return strWhereClause
    End Function

    Private Sub btnSelect_Click(sender As Object, e As EventArgs) Handles btnSelect.Click
        ' The dialog closes only with a positive setup code; otherwise a translated message is
        ' shown and the form stays open.
        If Me.SelectedSetupCodeValue > 0 Then
            DialogResult = DialogResult.OK
            Me.Close()
        Else
            DalvirixMessageBox.ShowMessage(DalvirixTextTranslations.GetText("msgSelectSetup", ""))
        End If
    End Sub

    Private Sub Cancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub chkConfigureMultiple_CheckedChanged(sender As Object, e As EventArgs) Handles chkConfigureMultiple.CheckedChanged
        If chkConfigureMultiple.Checked Then
            ShowPanel1()
        Else
            HidePanel1()
        End If
    End Sub

    Private Sub frmSetupCode_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Collapsing on Load records the panel height that ShowPanel1 later relies on.
        HidePanel1()
    End Sub

    Private Sub btnSelectAll_Click(sender As Object, e As EventArgs) Handles btnSelectAll.Click
        For Each dgvr As DataGridViewRow In dgvScheduleRows.Rows
            ' Sets the colInclude cells that SelectedRows reads back.
            dgvr.Cells("colInclude").Value = True
        Next
    End Sub

    Private Sub btnDeselectAll_Click(sender As Object, e As EventArgs) Handles btnDeselectAll.Click
        For Each dgvr As DataGridViewRow In dgvScheduleRows.Rows
            dgvr.Cells("colInclude").Value = False
        Next
    End Sub
End Class
