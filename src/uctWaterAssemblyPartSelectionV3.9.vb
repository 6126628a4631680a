' Marks candidate water valves in the dgvValves grid by painting cell backgrounds LightGreen for a
' recommendation and Orange for a fallback, and can fold adjacent rows of the same product family
' into one. FindRecommendedValvesV2 is the entry point: pressure-independent selections get one
' recommended column plus cell-level checks for three valve families, while the rest get a per-row
' bracket search around CvKvs. The family checks color single cells, either from flow limits or
' from effective differential-pressure values read in row 0 of dgvValvesEffectiveDpv and
' dgvValvesEffectiveDpvS2, matched to a valve column by its index. For EU selections that are not
' pressure-independent, columns and rows left uncolored are then hidden, with dgvValvesGroup kept
' row-aligned to dgvValves.
Imports Aldenor.Data
Imports Aldenor.Types

#Disable Warning IDE1006 ' Naming Styles

Partial Public Class uctWaterAssemblyPartSelectionV3
  Inherits DalvirixPartSelector

#Enable Warning IDE1006 ' Naming Styles

  ''' <summary>
  ''' The EU pass below treats any cell whose BackColor is not Color.Empty as recommended, whichever
  ''' step colored it, so it must run after the recommendation steps.
  ''' </summary>
  Private Sub FindRecommendedValvesV2(ByVal dblValue As Double)
    If Me.IsPressureIndependent Then
      FindRecommendedPIColumns()

      FindRecommendedPiqcvValves()
      FindRecommendedPiflvValves()
      FindRecommendedPi6wccvValves()

    Else
      FindRecommendedEuColumnsV2()

    End If

    If DalvirixGlobals.Current.Region = DalvirixRegion.EU AndAlso Not Me.IsPressureIndependent Then
      ' First pass: a visible column stays visible only if at least one of its cells is colored.
      ' Uncolored cells lose their text even in columns that stay, so only recommended entries
      ' remain readable.
      For Each col As DataGridViewColumn In dgvValves.Columns
        If Not col.Visible Then Continue For
        Dim blnHasRec As Boolean = False
        For Each row As DataGridViewRow In dgvValves.Rows
          Dim cell As DataGridViewCell = row.Cells(col.Name)
          If cell.Style.BackColor <> Color.Empty Then
            blnHasRec = True
          ElseIf cell.Value IsNot Nothing AndAlso cell.Value.ToString <> String.Empty Then
            cell.Value = String.Empty
          End If
        Next

        col.Visible = blnHasRec

      Next

      ' The second pass runs after the columns are settled, so a row is judged only by the columns
      ' still visible.
      For Each row As DataGridViewRow In dgvValves.Rows
        If Not row.Visible Then Continue For
        Dim blnHasRec As Boolean = False
        For Each col As DataGridViewColumn In dgvValves.Columns
          If Not col.Visible Then Continue For
          Dim cell As DataGridViewCell = row.Cells(col.Name)
          If cell.Style.BackColor <> Color.Empty Then
            blnHasRec = True

          End If
        Next

        ' The current cells are cleared before hiding because a DataGridView will not hide the row
        ' that holds its current cell, and the matching dgvValvesGroup row is hidden too.
        dgvValves.CurrentCell = Nothing
        dgvValvesGroup.CurrentCell = Nothing

        row.Visible = blnHasRec
        ' dgvValvesGroup is indexed with the dgvValves row index, so both grids must hold their
        ' rows in the same order.
        dgvValvesGroup.Rows(row.Index).Visible = blnHasRec

      Next
      ' Clearing the current cell in code does not raise SelectionChanged everywhere (Mono), so the
      ' actuators of the valve no longer selected are dropped here.
      LoadActuators()

    End If


    CenterRecommendColumn()

    ' The flag is reset on every run, whichever branch was taken.
    DalvirixGlobals.Current.ValveDataTableChanged = False

  End Sub

  ''' <summary>
  ''' Walks adjacent row pairs of the bound DataTable and merges row i+1 into row i when both
  ''' resolve to the same product family, deleting it from both tables so dgvValves and
  ''' dgvValvesGroup stay row-aligned.
  ''' </summary>
  Private Sub MergeDifferingProductFamilies()
    Dim dtValves As DataTable = CType(dgvValves.DataSource, DataTable)
    Dim dtValvesGroups As DataTable = CType(dgvValvesGroup.DataSource, DataTable)
    Dim i As Integer = 0

    ' The bound is Count - 1 because each pass needs a row i+1; with zero or one rows the body
    ' never runs.
    Do Until i >= dtValves.Rows.Count - 1
      Dim NextProductFamily As List(Of String) = New List(Of String)
      Dim NextProductFamilyHeader As List(Of Integer) = New List(Of Integer)
      Dim CurrentProductFamilyColumns As List(Of String) = New List(Of String)
      Dim NextProductFamilyColumns As List(Of String) = New List(Of String)
      Dim ProductFamily As String = String.Empty
      Dim ProductFamilyToMerge As String = String.Empty

      ' merge both of these rows and delete the next one
      Dim intNextRow As Integer = i + 1
      Dim rwCurrent As DataRow = dtValves.Rows(i)
      Dim rwNext As DataRow = dtValves.Rows(i + 1)

      ' Columns before index 7 are skipped; from there each cell holds a comma-separated list of
      ' valve names, and a row's family comes from the first valve of its first non-empty column.
      For Col As Integer = 7 To dtValves.Columns.Count - 1
        CurrentProductFamilyColumns = SwString.StrSplitToList(SwDataRow.GetStringValue(rwCurrent, dtValves.Columns(Col).ColumnName), ",")
        If CurrentProductFamilyColumns.Count <> 0 AndAlso ProductFamily = String.Empty Then
          Dim ValveGroupKey = Valves.GetStringValueForValve(CurrentProductFamilyColumns.Item(0), "ValveGroupKey")
          Dim Length As Integer = Len(ValveGroupKey)
          ' The key loses its last character and then everything from its last "|"; for example
          ' "A|B|C|" becomes "A|B|C" and then "A|B".
          ValveGroupKey = Strings.Left(ValveGroupKey, Length - 1)
          ProductFamily = Strings.Left(ValveGroupKey, ValveGroupKey.LastIndexOf("|"))
        End If

        NextProductFamilyColumns = SwString.StrSplitToList(SwDataRow.GetStringValue(rwNext, dtValves.Columns(Col).ColumnName), ",")
        If NextProductFamilyColumns.Count <> 0 Then
          If NextProductFamily.Count = 0 Then
            Dim ValveGroupKey = Valves.GetStringValueForValve(NextProductFamilyColumns.Item(0), "ValveGroupKey")
            Dim Length As Integer = Len(ValveGroupKey)
            ValveGroupKey = Strings.Left(ValveGroupKey, Length - 1)
            ProductFamilyToMerge = Strings.Left(ValveGroupKey, ValveGroupKey.LastIndexOf("|"))

          End If
          ' Every column where the next row has valves is listed, not only the first, so all of
          ' them can be merged.
          NextProductFamily.Add(dtValves.Columns(Col).ColumnName)

        End If

      Next

      ' If neither row has values from column 7 on, both families stay empty and compare equal.
      If ProductFamily = ProductFamilyToMerge Then
        For Each colName As String In NextProductFamily
          If SwDataRow.GetStringValue(rwNext, dtValves.Columns(colName).ColumnName) = String.Empty Then
            Continue For

          ElseIf SwDataRow.GetStringValue(rwCurrent, dtValves.Columns(colName).ColumnName) <> String.Empty Then
            ' Both lists are joined with a comma, so "V1" and "V2" in the same column become
            ' "V1,V2" in row i.
            dtValves.Rows(i)(colName) = SwDataRow.GetStringValue(rwCurrent, dtValves.Columns(colName).ColumnName) & "," & SwDataRow.GetStringValue(rwNext, dtValves.Columns(colName).ColumnName)
          Else
            dtValves.Rows(i)(colName) = SwDataRow.GetStringValue(rwNext, dtValves.Columns(colName).ColumnName)

          End If

        Next
        For Each colName As String In NextProductFamily
          If SwDataRow.GetStringValue(rwNext, dtValves.Columns(colName).ColumnName) <> String.Empty Then
            ' Colors are copied before the DataTable row is removed, while grid row intNextRow
            ' still shows the next row; this relies on grid rows following DataTable order.
            dgvValves.Rows(i).Cells(colName).Style.BackColor = dgvValves.Rows(intNextRow).Cells(colName).Style.BackColor
          End If

        Next
        dtValves.Rows.RemoveAt(intNextRow)
        dtValvesGroups.Rows.RemoveAt(intNextRow)
        intNextRow = i

      End If

      ' The loop advances one row only when no merge happened, so a merged row is compared again.
      i = intNextRow

    Loop

    dgvValves.DataSource = dtValves
    dgvValvesGroup.DataSource = dtValvesGroups

  End Sub

  ''' <summary>
  ''' Recommends in LightGreen the first visible column whose name is in neither the PIQCV nor the
  ''' PI6WCCV list and then stops, so at most one column is chosen; PIFLV columns are not excluded.
  ''' </summary>
  Private Sub FindRecommendedPIColumns()

    For Each col As DataGridViewColumn In dgvValves.Columns
      Dim hasValve As Boolean = False
      If Not col.Visible Then Continue For
      For Each item As String In Valves.listPiqcvColumns
        If col.Name = item Then
          hasValve = True
          Exit For
        End If
      Next
      For Each item As String In Valves.listPi6wccvColumns
        If col.Name = item Then
          hasValve = True
          Exit For

        End If

      Next
      If hasValve = True Then Continue For
      Me.RecommendColumn(col, Color.LightGreen)

      Exit For

    Next

  End Sub


  Private Sub FindRecommendedPiqcvValves()
    For Each item As String In Valves.listPiqcvColumns
      For Each row As DataGridViewRow In dgvValves.Rows
        Dim cell As DataGridViewCell = row.Cells(item)
        If cell.Value.ToString <> String.Empty Then
          ' Each non-empty cell is judged against the flow converted with
          ' ConvertBetweenUnits(Flow, 2, 4); empty cells keep whatever color they had.
          Me.DeterminePiqcvRecommendationLevel(cell, DalvirixGlobals.Current.Units.FlowWater.ConvertBetweenUnits(Flow, 2, 4))
        End If

      Next

    Next

  End Sub

  Private Sub FindRecommendedPiflvValves()
    For Each pflvItem As String In Valves.listPiflvColumns
      For Each row As DataGridViewRow In dgvValves.Rows
        Dim cell As DataGridViewCell = row.Cells(pflvItem)
        If cell.Value.ToString <> String.Empty Then
          DeterminePiflvRecommendationLevel(cell, DalvirixGlobals.Current.Units.FlowWater.ConvertBetweenUnits(Flow, 2, 4))
        End If

      Next

    Next
    ' With two or more PIFLV columns the tie-break runs only when every cell of every listed
    ' column in every row is LightGreen; the first other color ends the whole method.
    If Valves.listPiflvColumns.Count > 1 Then
      For Each item As String In Valves.listPiflvColumns
        For Each row As DataGridViewRow In dgvValves.Rows
          Dim Cell As DataGridViewCell = row.Cells(item)
          If Cell.Style.BackColor <> Color.LightGreen Then
            Return
          End If
        Next
      Next
      DeterminePiflvRecommendationIfAllGreen(Valves.listPiflvColumns)
    End If
  End Sub


  Private Sub FindRecommendedPi6wccvValves()
    For Each item As String In Valves.listPi6wccvColumns
      For Each row As DataGridViewRow In dgvValves.Rows
        Dim cell As DataGridViewCell = row.Cells(item)
        If cell.Value.ToString <> String.Empty Then
          Me.DeterminePi6wccvRecommendationLevel(cell, DalvirixGlobals.Current.Units.FlowWater.ConvertBetweenUnits(Me.Flow, 2, 5))
        End If


      Next

    Next

    ' Same all-LightGreen gate as the PIFLV check, over the PI6WCCV columns.
    If Valves.listPi6wccvColumns.Count > 1 Then

      For Each Pi6wccvColumn As String In Valves.listPi6wccvColumns
        For Each row As DataGridViewRow In dgvValves.Rows
          Dim cell As DataGridViewCell = row.Cells(Pi6wccvColumn)
          If cell.Style.BackColor <> Color.LightGreen Then
            Return
          End If
        Next
      Next

      DeterminePi6wccvRecommendationIfAllGreen(Valves.listPi6wccvColumns)

    End If

  End Sub

  ''' <summary>
  ''' For each row, groups its visible non-empty columns by the number read from the header and
  ''' brackets CvKvs with up to four slots; the chosen slot is painted LightGreen and its filled
  ''' neighbouring slots Orange.
  ''' </summary>
  Private Sub FindRecommendedEuColumnsV2()

    Dim dblCV As Double = Me.CvKvs

    For intRowIndex As Integer = 0 To dgvValves.Rows.Count - 1
      ' Slots are default KeyValuePairs, so a Key of 0 marks an empty slot; a header value of 0
      ' cannot be told apart from an empty one.
      Dim arrRecCols(3) As KeyValuePair(Of Double, List(Of DataGridViewColumn))

      Dim kvpRecommended As KeyValuePair(Of Double, List(Of DataGridViewColumn)) = Nothing

      Dim rwIrv As DataGridViewRow = Me.dgvValves.Rows(intRowIndex)

      If kvpRecommended.Value Is Nothing Then

        'Build the 4 columns
        For Each colVlv As DataGridViewColumn In Me.dgvValves.Columns
          If Not colVlv.Visible Then Continue For
          Dim cellVlv As DataGridViewCell = rwIrv.Cells(colVlv.Index)
          If cellVlv.Value.ToString = String.Empty Then Continue For

          Dim sKey As String = colVlv.HeaderText
          Dim dblKey As Double = Valves.GetValueFromHeaderText(sKey)

          ' With columns in ascending header order, slot 1 ends as the largest value not above
          ' CvKvs and slot 0 as the next smaller, because each new distinct lower value shifts
          ' slot 1 into slot 0.
          If dblKey <= dblCV Then
            'Determine lower recommend
            If arrRecCols(1).Key = Nothing Then
              arrRecCols(1) = New KeyValuePair(Of Double, List(Of DataGridViewColumn))(dblKey, New List(Of DataGridViewColumn))
              arrRecCols(1).Value.Add(colVlv)

            ElseIf arrRecCols(1).Key = dblKey Then
              arrRecCols(1).Value.Add(colVlv)

            Else
              arrRecCols(0) = arrRecCols(1)
              arrRecCols(1) = New KeyValuePair(Of Double, List(Of DataGridViewColumn))(dblKey, New List(Of DataGridViewColumn))
              arrRecCols(1).Value.Add(colVlv)

            End If

          Else
            'Determine Upper recommend
            If arrRecCols(2).Key = Nothing Then
              arrRecCols(2) = New KeyValuePair(Of Double, List(Of DataGridViewColumn))(dblKey, New List(Of DataGridViewColumn))
              arrRecCols(2).Value.Add(colVlv)

            ElseIf arrRecCols(2).Key = dblKey Then
              arrRecCols(2).Value.Add(colVlv)

            ElseIf arrRecCols(3).Key = Nothing Then
              arrRecCols(3) = New KeyValuePair(Of Double, List(Of DataGridViewColumn))(dblKey, New List(Of DataGridViewColumn))
              arrRecCols(3).Value.Add(colVlv)

            ElseIf arrRecCols(3).Key = dblKey Then
              arrRecCols(3).Value.Add(colVlv)

            Else
              ' A third distinct value above CvKvs ends the scan for this row; slot 2 holds the
              ' first upper value and slot 3 the second.
              Exit For

            End If

          End If

        Next

      End If

      Dim lstNextRows As New List(Of KeyValuePair(Of Double, List(Of DataGridViewColumn)))
      Dim lstKeyIndex As Integer = 0
      ' When both sides exist, the choice depends on the body pattern of the first valve in the
      ' first lower column of this row, read from ValveBodyStyle.
      If arrRecCols(1).Key > 0 AndAlso arrRecCols(2).Key > 0 Then
        Dim dblLower As Double = arrRecCols(1).Key
        Dim dblUpper As Double = arrRecCols(2).Key
        Dim dblAvg As Double = (dblLower + dblUpper) / 2
        Dim dblMin As Double = 0.0
        Dim dblMax As Double = 0.0

        Dim strVlvName As String = arrRecCols(1).Value.Item(0).Name
        Dim strVlvBody As String = SwString.StrSplitToList(CStr(rwIrv.Cells(strVlvName).Value), ",").Item(0)
        Dim VlvBody As ValvePattern = CType(Valves.GetIntegerValueForValve(strVlvBody, "ValveBodyStyle"), ValvePattern)
        ' Two-way and six-way bodies get a window from CvKvs up to 2% above the midpoint,
        ' three-way bodies one from 2% below the midpoint up to CvKvs; any other pattern leaves
        ' both bounds at 0.
        If VlvBody = ValvePattern.TwoWay OrElse VlvBody = ValvePattern.SixWay Then
          dblMax = dblAvg * 1.02
          dblMin = dblCV

        ElseIf VlvBody = ValvePattern.ThreeWay OrElse
                    VlvBody = ValvePattern.ThreeWayLBore OrElse
                    VlvBody = ValvePattern.ThreeWayTBore Then

          dblMin = dblAvg * 0.98
          dblMax = dblCV

        End If

        ' Example: lower 4, upper 6.3 and CvKvs 5.2 on a two-way body give midpoint 5.15 and
        ' window 5.2 to 5.253, so the lower slot wins although 6.3 is nearer; on a three-way body
        ' the window is 5.047 to 5.2 and the upper slot wins.
        If dblCV >= dblMin AndAlso dblCV <= dblMax Then
          ' Inside the window only a two-way body takes the lower slot; six-way and three-way
          ' bodies take the upper one.
          lstKeyIndex = If(VlvBody = ValvePattern.TwoWay, 1, 2)

        ElseIf (dblUpper - dblCV) < (dblCV - dblLower) Then
          lstKeyIndex = 2

        Else
          lstKeyIndex = 1

        End If

        If arrRecCols(lstKeyIndex - 1).Key > 0 Then lstNextRows.Add(arrRecCols(lstKeyIndex - 1))

        If arrRecCols(lstKeyIndex + 1).Key > 0 Then lstNextRows.Add(arrRecCols(lstKeyIndex + 1))

      Else
        ' With only one side present that side is chosen; with neither, lstKeyIndex stays 0 and
        ' the row is skipped.
        If arrRecCols(1).Key > 0 Then lstKeyIndex = 1

        If arrRecCols(2).Key > 0 Then lstKeyIndex = 2

      End If

      If lstKeyIndex = 0 Then Continue For

      ' Filled slots on either side of the chosen one become Orange alternatives: slot 1 pairs
      ' with slots 0 and 2, slot 2 with slots 1 and 3.
      If arrRecCols(lstKeyIndex - 1).Key > 0 Then lstNextRows.Add(arrRecCols(lstKeyIndex - 1))

      If arrRecCols(lstKeyIndex + 1).Key > 0 Then lstNextRows.Add(arrRecCols(lstKeyIndex + 1))

      If lstKeyIndex > 0 Then
        For Each colVlv As DataGridViewColumn In arrRecCols(lstKeyIndex).Value
          RecommendCellInColumn(colVlv, intRowIndex, Color.LightGreen)

        Next

      End If

      For Each Item As KeyValuePair(Of Double, List(Of DataGridViewColumn)) In lstNextRows
        For Each colVlv As DataGridViewColumn In Item.Value
          RecommendCellInColumn(colVlv, intRowIndex, Color.Orange)

        Next

      Next

    Next

  End Sub

  ''' <summary>
  ''' Only the first valve in the cell's list is checked. A flow below ValveVMaxPos1 or above
  ''' ValveVNomPiqcv leaves the cell unchanged, a flow below ValveVMaxPos2 gives Orange, and
  ''' otherwise the nearer of Pos2 and Pos3 decides.
  ''' </summary>
  Private Sub DeterminePiqcvRecommendationLevel(cell As DataGridViewCell, dblFlow As Double)
    Dim Data As List(Of String) = SwString.StrSplitToList(cell.Value.ToString, ",")
    Dim Pos1 As Double = Valves.GetDoubleValueForValve(Data.Item(0), "ValveVMaxPos1")
    Dim Pos2 As Double = Valves.GetDoubleValueForValve(Data.Item(0), "ValveVMaxPos2")
    Dim Pos3 As Double = Valves.GetDoubleValueForValve(Data.Item(0), "ValveVMaxPos3")
    Dim VNomPiqcv As Double = Valves.GetDoubleValueForValve(Data.Item(0), "ValveVNomPiqcv")

    If Not dblFlow < Pos1 And Not dblFlow > VNomPiqcv Then
      If dblFlow < Pos2 Then
        cell.Style.BackColor = Color.Orange
        Return
      End If

    Else
      Return

    End If

    Dim DistPos2 As Double = Math.Abs(dblFlow - Pos2)
    Dim DistPos3 As Double = Math.Abs(dblFlow - Pos3)

    ' Example: Pos2 200, Pos3 400 and flow 350 give distances 150 and 50, so LightGreen; flow 250
    ' gives 50 and 150, so Orange; a tie gives LightGreen.
    If DistPos2 < DistPos3 Then
      cell.Style.BackColor = Color.Orange

    ElseIf DistPos2 >= DistPos3 Then
      cell.Style.BackColor = Color.LightGreen

    Else
    End If

  End Sub

  ''' <summary>
  ''' Flows from ValvePiflvExtended up to 110% of ValveVNomPiqcv are colored, Orange below 95% of it
  ''' and LightGreen above; outside that range the cell is left as it was. Example: nominal 1000
  ''' with flow 900 gives Orange, 960 LightGreen, 1150 no change.
  ''' </summary>
  Private Sub DeterminePiflvRecommendationLevel(cell As DataGridViewCell, dblFlow As Double)
    Dim Data As List(Of String) = SwString.StrSplitToList(cell.Value.ToString, ",")
    Dim VNomPiqcv As Double = Valves.GetDoubleValueForValve(Data.Item(0), "ValveVNomPiqcv")
    Dim PiflvEx As Double = Valves.GetDoubleValueForValve(Data.Item(0), "ValvePiflvExtended")
    If Not (dblFlow < PiflvEx Or dblFlow > VNomPiqcv * 1.1) Then
      If dblFlow < VNomPiqcv * 0.95 Then
        cell.Style.BackColor = Color.Orange
        Return
      Else
        cell.Style.BackColor = Color.LightGreen
        Return
      End If
    End If
  End Sub

  ''' <summary>
  ''' Colors from the two effective differential-pressure grids rather than the flow; the value
  ''' comes from the column whose DataPropertyName equals this valve column's index, read in row 0.
  ''' </summary>
  Private Sub DeterminePi6wccvRecommendationLevel(cell As DataGridViewCell, dblFlow As Double)
    Dim EDPv1Text As String = String.Empty
    Dim EDPv2Text As String = String.Empty
    Dim EDPv1 As Integer = 0
    Dim EDPv2 As Integer = 0
    Dim ValveColIndex As Integer = cell.ColumnIndex


    For Each EDPv1Column As DataGridViewTextBoxColumn In dgvValvesEffectiveDpv.Columns
      If EDPv1Column.DataPropertyName = ValveColIndex.ToString Then
        'check that there's a value to catch in else satement
        EDPv1Text = CStr(dgvValvesEffectiveDpv(EDPv1Column.Index, 0).Value)
        ' An empty text returns at once and leaves the cell uncolored.
        If EDPv1Text = String.Empty Then Return
        ' CInt parses the text before " -", so a text starting "45 -" yields 45.
        EDPv1 = CInt(SwString.StrLeftBeforeString(EDPv1Text, " -"))
        Exit For

      End If

    Next

    For Each EDPv2Column As DataGridViewTextBoxColumn In dgvValvesEffectiveDpvS2.Columns
      If EDPv2Column.DataPropertyName = ValveColIndex.ToString Then
        'check that there's a value to catch in else satement
        EDPv2Text = CStr(dgvValvesEffectiveDpvS2(EDPv2Column.Index, 0).Value)
        If EDPv2Text = String.Empty Then Return
        EDPv2 = CInt(SwString.StrLeftBeforeString(EDPv2Text, " -"))
        Exit For

      End If

    Next

    ' determine if valve ok for stage 1 then set green
    If EDPv1 <= 50 AndAlso EDPv2 <= 50 Then
      cell.Style.BackColor = Color.LightGreen

    ElseIf EDPv1 = Nothing OrElse EDPv2 = Nothing Then
      ' Integer Nothing is 0, so this is reached when one value is 0, or stayed 0 because no
      ' column matched, and the other exceeds 50; the cell keeps its color.
      Exit Sub

    Else
      ' Both values are non-zero and at least one exceeds 50.
      cell.Style.BackColor = Color.Orange

    End If

  End Sub


  ''' <summary>
  ''' Tie-break when every PIFLV cell is LightGreen: row 0 of the first two listed columns is
  ''' considered, and the flow, compared with the fixed 1248, demotes one of them to Orange, the
  ''' second column below it and the first above it; exactly 1248 changes nothing.
  ''' </summary>
  Private Sub DeterminePiflvRecommendationIfAllGreen(listPiflvColumns As List(Of String))
    Dim FlowS1 = DalvirixGlobals.Current.Units.FlowWater.ConvertBetweenUnits(Me.Flow, 2, 4)
    If FlowS1 = 1248 Then
      Return

    ElseIf FlowS1 < 1248 Then
      Dim Cell As DataGridViewCell = dgvValves.Item(listPiflvColumns(1), 0)
      Cell.Style.BackColor = Color.Orange

    ElseIf FlowS1 > 1248 Then
      Dim Cell As DataGridViewCell = dgvValves.Item(listPiflvColumns(0), 0)
      Cell.Style.BackColor = Color.Orange
    End If

  End Sub

  ''' <summary>
  ''' Tie-break when every PI6WCCV cell is LightGreen: the column whose name contains "DN = 20"
  ''' supplies the row-0 cell and its ValveVNomPi6wccv value, and the other columns supply the
  ''' pressures, the last column read winning.
  ''' </summary>
  Private Sub DeterminePi6wccvRecommendationIfAllGreen(listPi6wccvColumns As List(Of String))
    Dim EDPv1 As Integer = 0
    Dim EDPv2 As Integer = 0
    Dim EDPv1S1 As Integer = 0
    Dim EDPv2S2 As Integer = 0
    Dim FlowS1 = DalvirixGlobals.Current.Units.FlowWater.ConvertBetweenUnits(Me.Flow, 2, 5)
    Dim FlowS2 = DalvirixGlobals.Current.Units.FlowWater.ConvertBetweenUnits(Me.FlowS2, 2, 5)
    Dim CurrentColumn As Integer = 0
    Dim VNom As Double = 0.0
    Dim valveName As String = String.Empty
    Dim Pi6wccvValveCell As DataGridViewCell = Nothing

    For Each item As String In listPi6wccvColumns
      If item.Contains("DN = 20") Then
        Pi6wccvValveCell = dgvValves.Item(item, 0)
        ' The whole cell text is used as the valve name here, not the first item of a comma list.
        valveName = dgvValves.Item(item, 0).Value.ToString
        VNom = Valves.GetDoubleValueForValve(valveName, "ValveVNomPi6wccv")

        For Each EDPv1Column As DataGridViewTextBoxColumn In dgvValvesEffectiveDpv.Columns
          If EDPv1Column.DataPropertyName = dgvValves.Columns(item).Index.ToString Then
            Dim EDPv1Text As String = CStr(dgvValvesEffectiveDpv(EDPv1Column.Index, 0).Value)
            EDPv1S1 = CInt(SwString.StrLeftBeforeString(EDPv1Text, " -"))
            Exit For

          End If

        Next

        For Each EDPv2S2Column As DataGridViewTextBoxColumn In dgvValvesEffectiveDpvS2.Columns

          If EDPv2S2Column.DataPropertyName = dgvValves.Columns(item).Index.ToString Then
            Dim EDPv2S2Text As String = CStr(dgvValvesEffectiveDpvS2(EDPv2S2Column.Index, 0).Value)
            EDPv2S2 = CInt(SwString.StrLeftBeforeString(EDPv2S2Text, " -"))
            Exit For

          End If

        Next

      Else
        For Each EDPv1Column As DataGridViewTextBoxColumn In dgvValvesEffectiveDpv.Columns
          If EDPv1Column.DataPropertyName = dgvValves.Columns(item).Index.ToString Then
            Dim EDPv1Text As String = CStr(dgvValvesEffectiveDpv(EDPv1Column.Index, 0).Value)
            EDPv1 = CInt(SwString.StrLeftBeforeString(EDPv1Text, " -"))
            Exit For

          End If

        Next
        For Each EDPv2Column As DataGridViewTextBoxColumn In dgvValvesEffectiveDpvS2.Columns
          If EDPv2Column.DataPropertyName = dgvValves.Columns(item).Index.ToString Then
            Dim EDPv2Text As String = CStr(dgvValvesEffectiveDpvS2(EDPv2Column.Index, 0).Value)
            EDPv2 = CInt(SwString.StrLeftBeforeString(EDPv2Text, " -"))
            Exit For

          End If

        Next

      End If

    Next
    ' The higher either pressure, the smaller the flow fraction that demotes the cell: above 40 it
    ' is 15% of VNom, above 30 it is 20%, else 25%, and both flows are tested. Example: VNom 1000
    ' with a pressure of 35 demotes when either flow is below 200.
    If EDPv1 > 40 OrElse EDPv2 > 40 Then
      If FlowS1 < (0.15 * VNom) OrElse FlowS2 < (0.15 * VNom) Then
        Pi6wccvValveCell.Style.BackColor = Color.Orange

      Else
        Exit Sub

      End If

    ElseIf EDPv1 > 30 OrElse EDPv2 > 30 Then
      If FlowS1 < (0.2 * VNom) OrElse FlowS2 < (0.2 * VNom) Then
        Pi6wccvValveCell.Style.BackColor = Color.Orange

      Else
        Exit Sub

      End If

    ElseIf FlowS1 < (0.25 * VNom) OrElse FlowS2 < (0.25 * VNom) Then
      Pi6wccvValveCell.Style.BackColor = Color.Orange

    Else
      Exit Sub

    End If

  End Sub


End Class
#Disable Warning IDE1006 ' Naming Styles
#Enable Warning IDE1006 ' Naming Styles
