' Supplies shared UI helpers for the selector: a butterfly valve chart table loaded on first use,
' a routine that refills a ComboBox with values filtered from a DataTable, and a DataGridView that
' draws its own selection outline and link-styled cells. The ComboBox routine narrows the table
' through a DataView using a caller-supplied filter string. It turns the surviving rows into a
' value list, using fixed lists for two butterfly actuator cases, and extends that list from
' DalvirixComboBoxIfContains rules. It then asks the part selector to reload the box and restores
' the earlier choice where that value is still allowed. The grid's selection, paint and scroll
' overrides work together so the outline is redrawn when it changes.
Imports System.Drawing

Public Class DalvirixButterflyTable

    ''' <summary>
    ''' Shared by the whole process; it stays Nothing until ButterflyTable is first read.
    ''' </summary>
    Private Shared mvarButterflyTable As DataTable

    Public Shared ReadOnly Property ButterflyTable As DataTable
        Get
            ' A table that is already loaded is returned without querying again. If the query
            ' yields Nothing, the field stays Nothing and the next read runs the query again.
            If Not mvarButterflyTable Is Nothing Then
                Return mvarButterflyTable
            End If

            Const strSELECT As String = "SELECT * FROM ButterflyValveFlowChart"
            ' The error text filled in by ExecuteDataTable is not examined here; the result is
            ' cached and returned whatever it holds.
            Dim strErrMsg As String = String.Empty
            mvarButterflyTable = DalvirixGlobals.Current.DalvirixConnection.ExecuteDataTable(strSELECT, "Butterfly", strErrMsg)
            Return mvarButterflyTable
        End Get
    End Property

End Class

''' <summary>
''' One expansion rule for FilterDropDownTableOnDataTable: when the filtered values include
''' ContainsValue, every value in AlsoAdd is appended to them.
''' </summary>
Public Class DalvirixComboBoxIfContains

    Public ContainsValue As Integer
    Public AlsoAdd As Integer()

    Public Sub New(intContainsValue As Integer, intAlsoAdd As Integer())
        ContainsValue = intContainsValue
        AlsoAdd = intAlsoAdd
    End Sub
End Class

''' <summary>
''' Rules are applied in list order, so a value appended by one rule can trigger a later rule but
''' not an earlier one.
''' </summary>
Public Class DalvirixComboBoxIfContainsList
    Inherits List(Of DalvirixComboBoxIfContains)

End Class

Public Class DalvirixComboBox
    ''' <summary>
    ''' Uses the ComboBox's Name as the enumeration name and, through the empty default, as the
    ''' column name too.
    ''' </summary>
    Public Shared Sub FilterDropDownTableOnDataTable(cbx As ComboBox, dt As DataTable, filterFunction As GetFilterString,
                           listAlsoContains As DalvirixComboBoxIfContainsList, partSelector As DalvirixPartSelector)
        FilterDropDownTableOnDataTable(cbx.Name, cbx, dt, filterFunction, listAlsoContains, partSelector)
    End Sub

    Public Shared Sub FilterDropDownTableOnDataTable(strEnumerationName As String, cbx As ComboBox, dt As DataTable, filterFunction As GetFilterString,
                           listAlsoContains As DalvirixComboBoxIfContainsList, partSelector As DalvirixPartSelector, Optional strColumnName As String = "")
        ' An empty column name means the table column has the same name as the enumeration.
        If strColumnName = String.Empty Then
            strColumnName = strEnumerationName
        End If
        Dim dv As DataView = New DataView(dt)
        ' The delegate receives the column name and must return a DataView RowFilter expression;
        ' only rows that pass it contribute values.
        dv.RowFilter = filterFunction(strColumnName)
        Dim lst As List(Of Integer) = New List(Of Integer)
        Dim uct As uctWaterAssemblyPartSelectionV3
        ' The exact runtime type is compared, so a class derived from
        ' uctWaterAssemblyPartSelectionV3 takes the general path below.
        If partSelector.GetType Is GetType(uctWaterAssemblyPartSelectionV3) Then
            uct = DirectCast(partSelector, uctWaterAssemblyPartSelectionV3)
            If Not uct Is Nothing Then
                Dim strValveMfgPartNumber As String = uct.SelectedValveMfgPartNumber
                ' ActuatorSignalRange on a ButterflyHD valve whose first selected grid cell is
                ' shaded orange is limited to 150. A square-pattern ButterflyHDL valve gets 150,
                ' 160 and 200. Every other case reads its values from the filtered rows.
                If strEnumerationName = "ActuatorSignalRange" AndAlso uct.Valves.GetValveBodyStyleForValve(strValveMfgPartNumber) = ValveBodyStyle.ButterflyHD AndAlso uct.dgvValves.SelectedCells(0).Style.BackColor = Color.Orange Then
                    lst.Add(150)
                ElseIf strEnumerationName = "ActuatorSignalRange" AndAlso uct.Valves.GetValveBodyStyleForValve(strValveMfgPartNumber) = ValveBodyStyle.ButterflyHDL AndAlso uct.Valves.GetIntegerValueForValve(strValveMfgPartNumber, "ValvePattern") = ValvePattern.Square Then
                    lst.Add(150) : lst.Add(160) : lst.Add(200)
                Else
                    lst = DalvirixPartSelector.GetFilterValuesForLookupTable(strColumnName, dv.ToTable, strEnumerationName)
                End If
            End If
        Else
            lst = DalvirixPartSelector.GetFilterValuesForLookupTable(strColumnName, dv.ToTable, strEnumerationName)
        End If

        ' Example: filtered values {100, 150} and a rule (150, {160, 170}) give {100, 150, 160,
        ' 170}. AlsoAdd values are appended even when already present, so the list can hold
        ' duplicates.
        If Not listAlsoContains Is Nothing Then
            For Each obj As DalvirixComboBoxIfContains In listAlsoContains
                If lst.Contains(obj.ContainsValue) Then
                    lst.AddRange(obj.AlsoAdd)
                End If
            Next
        End If

        ' Value and index are captured first, because loading the new lookup table replaces the
        ' items and the selection with them.
        Dim objSaveSelectedValue As Object = cbx.SelectedValue
        Dim intSaveSelectedIndex As Integer = cbx.SelectedIndex
        partSelector.LoadDropDownFromLookUpTable(cbx, DalvirixPartSelector.GetFilteredLookupTable(strEnumerationName, lst))
        ' The old choice is put back only if there was one, it was not at index 0, and its value
        ' survived the new filter; otherwise the box keeps whatever the reload selected.
        If Not objSaveSelectedValue Is Nothing AndAlso intSaveSelectedIndex <> 0 AndAlso lst.Contains(CInt(objSaveSelectedValue)) Then
            cbx.SelectedValue = objSaveSelectedValue
        End If
    End Sub
    ''' <summary>
    ''' Signature of the row-filter builder passed to FilterDropDownTableOnDataTable.
    ''' </summary>
    Public Delegate Function GetFilterString(strIgnoredField As String) As String
End Class

Public Class DalvirixDataGridView
    Inherits DataGridView

    ''' <summary>
    ''' Backing field for IgnoreSelectionChanged; it is False by default, so selection changes
    ''' repaint the grid.
    ''' </summary>
    Private mvarIgnoreSelectionChanged As Boolean

    ''' <summary>
    ''' One style is shared by every grid. It is built on the first request with the font passed at
    ''' that time, and fonts passed later are ignored.
    ''' </summary>
    Private Shared mvarLinkCellStyle As DataGridViewCellStyle
    Public Shared Function GetLinkCellFormat(cellFont As Font) As DataGridViewCellStyle
        If mvarLinkCellStyle Is Nothing Then
            mvarLinkCellStyle = New DataGridViewCellStyle
            mvarLinkCellStyle.ForeColor = Color.Blue
            mvarLinkCellStyle.SelectionForeColor = Color.Blue
            mvarLinkCellStyle.Font = New Font(cellFont, FontStyle.Underline)
        End If
        Return mvarLinkCellStyle
    End Function

    ''' <summary>
    ''' Repaints the whole grid so the outline drawn around previously selected cells is
    ''' cleared. IgnoreSelectionChanged suppresses this, for example during bulk selection
    ''' changes. The paint waits for the message loop: under Mono the selection changes while
    ''' bound rows are being removed, before the grid has dropped them.
    ''' </summary>
    Protected Overrides Sub OnSelectionChanged(e As EventArgs)
        MyBase.OnSelectionChanged(e)
        If Not IgnoreSelectionChanged Then
            Me.Invalidate()
        End If
    End Sub

    Public Property IgnoreSelectionChanged As Boolean
        Get
            Return mvarIgnoreSelectionChanged
        End Get
        Set(value As Boolean)
            mvarIgnoreSelectionChanged = value
        End Set
    End Property

    ''' <summary>
    ''' Takes over drawing of every data cell and marks the event handled, but still calls the base
    ''' method so CellPainting handlers run afterwards.
    ''' </summary>
    Protected Overrides Sub OnCellPainting(e As DataGridViewCellPaintingEventArgs)
        ' Header rows and row headers are not handled here, so the grid paints them itself.
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then
            Return
        End If

        ' We want to do custom painting for selected rows/cells, but let the base class' OnCellPainting handle
        ' the rest.

        If (e.State And DataGridViewElementStates.Selected) <> DataGridViewElementStates.Selected Then
            e.Paint(e.ClipBounds, DataGridViewPaintParts.Border)      ' let the grid handle this part of painting
            e.PaintBackground(e.ClipBounds, False)
            e.PaintContent(e.ClipBounds)
            ' Handled stops the grid from painting the cell again after the event.
            e.Handled = True
            MyBase.OnCellPainting(e)
        Else
            ' Paint background and contents using base implementation
            e.PaintBackground(e.ClipBounds, False)
            e.PaintContent(e.ClipBounds)

            e.Paint(e.ClipBounds, DataGridViewPaintParts.Border)      ' let the grid handle this part of painting
            ' The outline is drawn as separate 2-pixel Highlight lines on each cell, so
            ' neighbouring selected cells join into one frame.
            Dim p As Pen = New Pen(SystemColors.Highlight, 2)
            Dim fltTopY As Single = e.CellBounds.Top + 1
            Dim fltBottomY As Single = e.CellBounds.Bottom - 2
            Dim flfLeftX As Single = e.CellBounds.Left
            Dim fltRightX As Single
            fltRightX = e.CellBounds.Right - 2

            ' Now draw in bottom line
            e.Graphics.DrawLine(p, flfLeftX, fltBottomY, fltRightX + 1, fltBottomY)

            ' Which side edges are drawn depends on position. In row selection, only the first
            ' column gets a left edge and only the last column a right edge, which gives one
            ' rectangle around the row. In CellSelect mode, every selected cell gets all four
            ' sides.
            If e.ColumnIndex = 0 Then
                e.Graphics.DrawLine(p, flfLeftX + 1, fltTopY, fltRightX + 1, fltTopY)
                e.Graphics.DrawLine(p, flfLeftX + 2, fltTopY, flfLeftX + 2, fltBottomY) ' left line for the first column
            ElseIf MyBase.SelectionMode = DataGridViewSelectionMode.CellSelect Then
                e.Graphics.DrawLine(p, flfLeftX, fltTopY, fltRightX + 1, fltTopY)
                e.Graphics.DrawLine(p, flfLeftX + 1, fltTopY, flfLeftX + 1, fltBottomY)
            Else
                e.Graphics.DrawLine(p, flfLeftX, fltTopY, fltRightX + 1, fltTopY)
            End If

            If e.ColumnIndex = Me.ColumnCount - 1 OrElse MyBase.SelectionMode = DataGridViewSelectionMode.CellSelect Then
                e.Graphics.DrawLine(p, fltRightX, fltTopY, fltRightX, fltBottomY)
            End If
            ' A new pen is created for each selected-cell paint, so it is disposed here rather
            ' than kept.
            p.Dispose()

            e.Paint(e.ClipBounds, DataGridViewPaintParts.Border)      ' let the grid handle this part of painting
            e.Handled = True
            MyBase.OnCellPainting(e)
        End If
    End Sub

    Protected Overrides Sub OnScroll(e As ScrollEventArgs)
        MyBase.OnScroll(e)
        ' When a horizontal scroll finishes, the whole grid is invalidated and repainted at once,
        ' so every visible cell and its outline segments are redrawn immediately.
        If e.ScrollOrientation = ScrollOrientation.HorizontalScroll Then
            If e.Type = ScrollEventType.EndScroll Then
                Me.Refresh()
            End If
        End If
    End Sub

    Public Shared Sub FormatLinkCell(cell As DataGridViewCell)
        ' Get the color of selected background color of the cell, copy it to
        ' the linkCellFormat member variable, then use the ForeColor of linkCellFormat
        ' to set the ForeColor of the cell.

        Dim cellBkColor As Color = cell.Style.BackColor
        ' Cloned so that setting this cell's back color does not change the shared style used by
        ' every other link cell.
        Dim fmtLinkCellNew As DataGridViewCellStyle = GetLinkCellFormat(cell.DataGridView.DefaultCellStyle.Font).Clone
        fmtLinkCellNew.BackColor = cellBkColor
        cell.Style = fmtLinkCellNew
    End Sub

    Public Shared Sub FormatLinkCell(strColumnName As String, dgvRow As DataGridViewRow, dgv As DataGridView)
        ' Columns are matched on DataPropertyName, not Name, and every column bound to that
        ' property is formatted in this row.
        For Each col As DataGridViewColumn In dgv.Columns
            If col.DataPropertyName <> strColumnName Then
                Continue For
            End If
            FormatLinkCell(dgvRow.Cells(col.Index))
        Next
    End Sub

    Public Shared Sub RemoveFormatting(strColumnName As String, dgvRow As DataGridViewRow, dgv As DataGridView)
        For Each col As DataGridViewColumn In dgv.Columns
            If col.DataPropertyName <> strColumnName Then
                Continue For
            End If
            ' A fresh empty style drops the link colors and underline, so the cell falls back to
            ' its column, row and grid styles.
            dgvRow.Cells(col.Index).Style = New DataGridViewCellStyle
        Next
    End Sub

End Class
