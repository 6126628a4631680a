' Stands in for the Aldenor framework (Aldenor.Windows.Forms): list items, combo box, grid, form and message box helpers, text box validation and a progress form.
Imports System.Text.RegularExpressions
Imports Aldenor.IO

Namespace Aldenor.Windows.Forms

    ''' <summary>A list or combo box item: the text shown and a value.</summary>
    Public Class SwListBoxItem

        Public Sub New(displayText As String, value As String)
            Me.DisplayText = displayText
            ValueText = value
            Integer.TryParse(value, ValueInteger)
        End Sub

        Public Sub New(displayText As String, value As Integer)
            Me.DisplayText = displayText
            ValueInteger = value
            ValueText = value.ToString()
        End Sub

        Public Property DisplayText As String
        Public ReadOnly Property ValueInteger As Integer
        Public ReadOnly Property ValueText As String

        Public Overrides Function ToString() As String
            Return DisplayText
        End Function

    End Class

    ''' <summary>Helpers for combo boxes that hold SwListBoxItem items.</summary>
    Public Class SwComboBox

        Private Shared Function Selected(cbx As ComboBox) As SwListBoxItem
            If cbx Is Nothing Then Return Nothing
            Return TryCast(cbx.SelectedItem, SwListBoxItem)
        End Function

        Public Shared Function GetSelectedSwListBoxItemIntegerValue(cbx As ComboBox) As Integer
            Dim item As SwListBoxItem = Selected(cbx)
            Return If(item Is Nothing, 0, item.ValueInteger)
        End Function

        Public Shared Function GetSelectedSwListBoxItemValue(cbx As ComboBox) As String
            Dim item As SwListBoxItem = Selected(cbx)
            Return If(item Is Nothing, "", item.ValueText)
        End Function

        Public Shared Sub SelectSwListBoxItemIntegerValue(cbx As ComboBox, value As Integer)
            cbx.SelectedItem = cbx.Items.OfType(Of SwListBoxItem)().FirstOrDefault(Function(i) i.ValueInteger = value)
        End Sub

        ''' <summary>Selects the item whose value text matches (ignoring case); no selection when none does.</summary>
        Public Shared Sub SelectSwListBoxItemTextValue(cbx As ComboBox, value As String)
            cbx.SelectedItem = cbx.Items.OfType(Of SwListBoxItem)().FirstOrDefault(Function(i) String.Equals(i.ValueText, value, StringComparison.OrdinalIgnoreCase))
            If cbx.SelectedItem Is Nothing Then cbx.SelectedIndex = -1
        End Sub

        Public Shared Sub SetText(cbx As ComboBox, text As String)
            If cbx.DropDownStyle = ComboBoxStyle.DropDownList Then
                Dim i As Integer = cbx.FindStringExact(text)
                If i < 0 Then i = cbx.Items.Add(text)
                cbx.SelectedIndex = i
            Else
                cbx.Text = text
            End If
        End Sub

    End Class

    ''' <summary>Blocks key presses that would make the text box content invalid for its type.</summary>
    Public Class SwTextboxWrapper

        Public Enum SwTextboxValidationType
            [Double]
            Numeric
            swPositiveNumbers
            SwDecimal
            SwTextboxValidationType_Int
        End Enum

        Private ReadOnly pattern As Regex

        ''' <param name="decimals">The most decimal places allowed; -1 for any.</param>
        Public Sub New(txt As TextBox, type As SwTextboxValidationType, decimals As Integer)
            Dim sep As String = Regex.Escape(System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)
            Dim frac As String = If(decimals < 0, "\d*", "\d{0," & decimals & "}")
            Dim number As String = If(decimals = 0, "\d*", "\d*(" & sep & frac & ")?")
            Select Case type
                Case SwTextboxValidationType.SwTextboxValidationType_Int : pattern = New Regex("^-?\d*$")
                Case SwTextboxValidationType.swPositiveNumbers : pattern = New Regex("^" & number & "$")
                Case Else : pattern = New Regex("^-?" & number & "$")
            End Select
            AddHandler txt.KeyPress, AddressOf OnKeyPress
        End Sub

        Private Sub OnKeyPress(sender As Object, e As KeyPressEventArgs)
            If Char.IsControl(e.KeyChar) Then Return
            Dim txt As TextBox = DirectCast(sender, TextBox)
            Dim text As String = txt.Text.Remove(txt.SelectionStart, txt.SelectionLength).Insert(txt.SelectionStart, e.KeyChar)
            If Not pattern.IsMatch(text) Then e.Handled = True
        End Sub

    End Class

    Public Class SwForm

        Public Shared Sub HourglassOn(frm As Form)
            If frm IsNot Nothing Then frm.UseWaitCursor = True : frm.Cursor = Cursors.WaitCursor
            Cursor.Current = Cursors.WaitCursor
        End Sub

        Public Shared Sub HourglassOff(frm As Form, Optional b As Boolean = False)
            If frm IsNot Nothing Then frm.UseWaitCursor = False : frm.Cursor = Cursors.Default
            Cursor.Current = Cursors.Default
        End Sub

        ''' <summary>Every control inside ctl, nested ones included.</summary>
        Public Shared Function GetAllControls(ctl As Control) As List(Of Control)
            Dim list As New List(Of Control)
            For Each child As Control In ctl.Controls
                list.Add(child)
                list.AddRange(GetAllControls(child))
            Next
            Return list
        End Function

        ''' <summary>Restores size and position saved by SaveFormSizeToIniFile; the section defaults to the form's name.</summary>
        Public Shared Sub LoadFormSizeFromIniFile(frm As Form, ini As SwIniFile, section As String, Optional boolPosition As Boolean = True, Optional w As Integer = -1, Optional h As Integer = -1)
            If section = "" Then section = frm.Name
            Dim width As Integer = ini.ReadInteger(section, "Width", w), height As Integer = ini.ReadInteger(section, "Height", h)
            If width > 0 AndAlso height > 0 Then frm.Size = New Size(width, height)
            If boolPosition AndAlso ini.EntryExists(section, "Left") Then
                Dim location As New Point(ini.ReadInteger(section, "Left", frm.Left), ini.ReadInteger(section, "Top", frm.Top))
                If Screen.AllScreens.Any(Function(s) s.WorkingArea.Contains(location)) Then
                    frm.StartPosition = FormStartPosition.Manual
                    frm.Location = location
                End If
            End If
            If ini.ReadEntry(section, "WindowState") = FormWindowState.Maximized.ToString() Then frm.WindowState = FormWindowState.Maximized
        End Sub

        Public Shared Sub SaveFormSizeToIniFile(frm As Form, ini As SwIniFile, section As String)
            If section = "" Then section = frm.Name
            Dim bounds As Rectangle = If(frm.WindowState = FormWindowState.Normal, frm.Bounds, frm.RestoreBounds)
            ini.WriteEntry(section, "Left", bounds.Left.ToString())
            ini.WriteEntry(section, "Top", bounds.Top.ToString())
            ini.WriteEntry(section, "Width", bounds.Width.ToString())
            ini.WriteEntry(section, "Height", bounds.Height.ToString())
            ini.WriteEntry(section, "WindowState", If(frm.WindowState = FormWindowState.Maximized, FormWindowState.Maximized, FormWindowState.Normal).ToString())
        End Sub

        Public Shared Sub SetAlwaysOnTop(frm As Form, onTop As Boolean)
            frm.TopMost = onTop
        End Sub

    End Class

    Public Class SwDataGridView

        ''' <summary>Read-only grid without the new-row line; columns are not sortable unless boolSortable.</summary>
        Public Shared Sub FormatForReadOnlyTable(dgv As DataGridView, boolMultiSelect As Boolean, boolFullRowSelect As Boolean, Optional boolSortable As Boolean = False)
            dgv.ReadOnly = True
            dgv.AllowUserToAddRows = False
            dgv.AllowUserToDeleteRows = False
            dgv.MultiSelect = boolMultiSelect
            dgv.SelectionMode = If(boolFullRowSelect, DataGridViewSelectionMode.FullRowSelect, DataGridViewSelectionMode.RowHeaderSelect)
            For Each col As DataGridViewColumn In dgv.Columns
                col.SortMode = If(boolSortable, DataGridViewColumnSortMode.Automatic, DataGridViewColumnSortMode.NotSortable)
            Next
        End Sub

        Public Shared Function GetDataRow(row As DataGridViewRow) As DataRow
            If row Is Nothing Then Return Nothing
            Dim drv As DataRowView = TryCast(row.DataBoundItem, DataRowView)
            Return If(drv Is Nothing, Nothing, drv.Row)
        End Function

        Public Shared Function GetDataRow(dgv As DataGridView, rowIndex As Integer) As DataRow
            If rowIndex < 0 OrElse rowIndex >= dgv.Rows.Count Then Return Nothing
            Return GetDataRow(dgv.Rows(rowIndex))
        End Function

        Public Shared Function SelectedRowIndex(dgv As DataGridView) As Integer
            If dgv.SelectedRows.Count > 0 Then Return dgv.SelectedRows(0).Index
            If dgv.CurrentRow IsNot Nothing Then Return dgv.CurrentRow.Index
            Return -1
        End Function

        Public Shared Function SelectedDataRow(dgv As DataGridView) As DataRow
            Return GetDataRow(dgv, SelectedRowIndex(dgv))
        End Function

        ''' <summary>Selects (and scrolls to) the first row whose column col holds value.</summary>
        Public Shared Sub SelectRow(dgv As DataGridView, col As String, value As String)
            For Each row As DataGridViewRow In dgv.Rows
                Dim dr As DataRow = GetDataRow(row)
                Dim cellValue As Object = If(dr IsNot Nothing AndAlso dr.Table.Columns.Contains(col), dr(col), If(dgv.Columns.Contains(col), row.Cells(col).Value, Nothing))
                If cellValue IsNot Nothing AndAlso cellValue.ToString() = value Then
                    dgv.ClearSelection()
                    Dim firstVisible As DataGridViewColumn = dgv.Columns.GetFirstColumn(DataGridViewElementStates.Visible)
                    If firstVisible IsNot Nothing Then dgv.CurrentCell = row.Cells(firstVisible.Index)
                    row.Selected = True
                    Return
                End If
            Next
        End Sub

        ''' <summary>Adds bound text box columns to a grid.</summary>
        Public Class SwDataGridViewColumnInitializer

            Private ReadOnly dgv As DataGridView

            Public Sub New(dgv As DataGridView)
                Me.dgv = dgv
            End Sub

            Private Function Add(dataProp As String, header As String, align As DataGridViewContentAlignment, width As Integer, format As String) As DataGridViewTextBoxColumn
                Dim col As New DataGridViewTextBoxColumn With {.Name = dataProp, .DataPropertyName = dataProp, .HeaderText = header}
                col.DefaultCellStyle.Alignment = align
                If format <> "" Then col.DefaultCellStyle.Format = format
                If width >= 0 Then col.Width = width
                dgv.Columns.Add(col)
                ' Set after adding: Mono sizes a column added with AllCells before its cells exist.
                If width < 0 Then col.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                Return col
            End Function

            Public Sub AddColumnString(dataProp As String, header As String, align As DataGridViewContentAlignment, width As Integer)
                Add(dataProp, header, align, width, "")
            End Sub

            Public Sub AddColumnCurrency(dataProp As String, header As String, width As Integer, decimals As Integer)
                Add(dataProp, header, DataGridViewContentAlignment.MiddleRight, width, "C" & decimals)
            End Sub

            Public Sub AddColumnDouble(dataProp As String, header As String, width As Integer, format As String)
                Add(dataProp, header, DataGridViewContentAlignment.MiddleRight, width, format)
            End Sub

            Public Sub AddColumnInteger(dataProp As String, header As String, width As Integer)
                Add(dataProp, header, DataGridViewContentAlignment.MiddleRight, width, "N0")
            End Sub

        End Class

    End Class

    Public Class SwMessageBox

        Private Shared Function Title() As String
            Return If(SwApplicationGlobals.Instance Is Nothing, Application.ProductName, SwApplicationGlobals.Instance.ApplicationTitle)
        End Function

        Public Shared Sub ShowMessage(s As String)
            MessageBox.Show(s, Title(), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Sub

        Public Shared Sub ShowWarning(s As String)
            MessageBox.Show(s, Title(), MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Sub

        Public Shared Sub ShowError(s As String)
            MessageBox.Show(s, Title(), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Sub

        Public Shared Function ShowConfirmMessage(s As String, buttons As MessageBoxButtons, icon As MessageBoxIcon) As DialogResult
            Return MessageBox.Show(s, Title(), buttons, icon)
        End Function

    End Class

    Public Class SwProgressBar

        Public Shared Sub SetValue(pb As ProgressBar, value As Integer)
            If pb Is Nothing Then Return
            pb.Value = Math.Max(pb.Minimum, Math.Min(pb.Maximum, value))
            pb.Refresh()
        End Sub

        Public Shared Sub IncrementValue(pb As ProgressBar, n As Integer)
            If pb Is Nothing Then Return
            SetValue(pb, pb.Value + n)
        End Sub

    End Class

    ''' <summary>A small window with a message, a progress bar and a Cancel button that sets Abort.</summary>
    Public Class frmSwProgressForm
        Inherits Form

        Private ReadOnly lblMessage As New Label With {.Dock = DockStyle.Top, .Height = 36, .TextAlign = ContentAlignment.MiddleLeft}
        Private ReadOnly pbMain As New ProgressBar With {.Dock = DockStyle.Top, .Height = 22}
        Private WithEvents btnCancel As New Button With {.Text = "Cancel", .Anchor = AnchorStyles.Bottom Or AnchorStyles.Right, .Size = New Size(80, 26)}

        Public Sub New()
            FormBorderStyle = FormBorderStyle.FixedDialog
            StartPosition = FormStartPosition.CenterScreen
            MaximizeBox = False
            MinimizeBox = False
            ShowInTaskbar = False
            ClientSize = New Size(420, 110)
            Padding = New Padding(10)
            btnCancel.Location = New Point(ClientSize.Width - 90, ClientSize.Height - 36)
            Controls.Add(btnCancel)
            Controls.Add(pbMain)
            Controls.Add(lblMessage)
            CancelButton = btnCancel
        End Sub

        Public ReadOnly Property Abort As Boolean

        ''' <param name="boolShowSubProgress">Not used: there is only the main progress.</param>
        Public Sub Initialize(boolShowSubProgress As Boolean, owner As Object)
            _Abort = False
            pbMain.Value = 0
            lblMessage.Text = ""
        End Sub

        Public Property MainMessage As String
            Get
                Return lblMessage.Text
            End Get
            Set(value As String)
                lblMessage.Text = value
                Application.DoEvents()
            End Set
        End Property

        Public Sub ResetMainProgress(max As Integer)
            pbMain.Minimum = 0
            pbMain.Maximum = Math.Max(1, max)
            pbMain.Value = 0
        End Sub

        Public Sub IncrementMainProgress()
            SwProgressBar.IncrementValue(pbMain, 1)
            Application.DoEvents()
        End Sub

        Public Sub ShowOnTop()
            TopMost = True
            Show()
            Application.DoEvents()
        End Sub

        Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
            _Abort = True
            btnCancel.Enabled = False
        End Sub

    End Class

End Namespace
