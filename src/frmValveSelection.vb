' Builds a dialog that compares candidate valve rows side by side, with one radio-button column
' per row and one label row for each column whose values differ across the rows. Initialize must
' be called with the rows. It uses GetUniqueProperties to choose the columns to show, fills a
' TableLayoutPanel, and sizes the form to fit it. Checking any button closes the form, after which
' SelectedPartNumber reports the choice.
Imports Aldenor.Data
Imports Aldenor.Types
Imports Aldenor.Dalvirix.Data

Public Class frmValveSelection

    Private mvarRadioButtons As New List(Of RadioButton)

    Public Property RadioButtons As List(Of RadioButton)
        Set(value As List(Of RadioButton))
            mvarRadioButtons = value
        End Set
        Get
            Return mvarRadioButtons
        End Get
    End Property

    ''' <summary>
    ''' Returns the Name of the first checked button in RadioButtons, which Initialize sets to the
    ''' row's MfgPartNumber. Returns an empty string when no button is checked.
    ''' </summary>
    Public ReadOnly Property SelectedPartNumber As String
        Get
            For Each rb As RadioButton In RadioButtons
                If rb.Checked Then Return rb.Name
            Next

            Return String.Empty

        End Get
    End Property

    ''' <summary>
    ''' rows must be non-empty because GetUniqueProperties reads rows(0). Grid column 0 holds
    ''' property names and grid row 0 holds the buttons, so 3 rows with 2 differing properties give
    ''' 4 columns by 3 rows. Each call appends more buttons to the same RadioButtons list.
    ''' </summary>
    Public Sub Initialize(rows() As DataRow)

        Me.Text = DalvirixTextTranslations.GetText("frmValveSelection", "")

        Dim uniqueProperties As List(Of String) = GetUniqueProperties(rows)

        Dim tlp As New TableLayoutPanel()
        tlp.CellBorderStyle = TableLayoutPanelCellBorderStyle.Inset
        tlp.RowCount = uniqueProperties.Count + 1
        tlp.RowStyles.Add(New RowStyle(SizeType.AutoSize))
        tlp.ColumnCount = rows.Length + 1
        tlp.ColumnStyles.Add(New ColumnStyle(SizeType.AutoSize))
        tlp.AutoSize = True

        Dim colIndex As Integer = 1
        For Each row As DataRow In rows
            Dim partNumber As String = row.GetStringValue("MfgPartNumber", "", "")

            Dim optPart As New RadioButton
            optPart.Name = partNumber
            optPart.Dock = DockStyle.Fill
            optPart.CheckAlign = ContentAlignment.TopCenter
            optPart.Text = partNumber
            optPart.TextAlign = ContentAlignment.BottomCenter
            optPart.Font = New Font(optPart.Font, FontStyle.Bold)
            optPart.AutoSize = True
            optPart.TabStop = False
            AddHandler optPart.CheckedChanged, AddressOf opt_Changed

            ' Adding the button to RadioButtons is what lets SelectedPartNumber find the chosen
            ' button.
            RadioButtons.Add(optPart)
            tlp.Controls.Add(optPart, colIndex, 0)
            colIndex += 1
        Next

        Dim rowIndex As Integer = 1
        For Each uniquePropertyName As String In uniqueProperties
            ' The label comes from a translation keyed by "lbl" plus the column name. If that is
            ' empty, the column name is run through SwString.StrUncram and any "Valve " is
            ' removed.
            Dim nameText As String = DalvirixTextTranslations.GetText("lbl" & uniquePropertyName, "")
            If nameText = "" Then
                nameText = SwString.StrUncram(uniquePropertyName)
                nameText = nameText.Replace("Valve ", "")
            End If
            Dim lblName As Label = CreateLabel(nameText, True)
            tlp.Controls.Add(lblName, 0, rowIndex)

            Dim lookup As LookUpTable = LookUpTableDictionary.FindLookUpTable(uniquePropertyName)

            colIndex = 1
            For Each row As DataRow In rows

                Dim val As String = row(uniquePropertyName).ToString

                ' A companion column with a "Text" suffix takes precedence. Otherwise a numeric
                ' value is mapped through the lookup table after CInt rounds it, so "2.0" looks up
                ' 2. Anything else shows the raw string.
                If row.Table.Columns.Contains(uniquePropertyName & "Text") Then
                    val = row.GetStringValue(uniquePropertyName & "Text", "", "")
                ElseIf Not lookup Is Nothing Then
                    Dim dblVal As Double
                    If Double.TryParse(val, dblVal) Then
                        Dim lupValue As Data.LookUpValue = lookup.FindByValue(CInt(dblVal))
                        If lupValue IsNot Nothing Then val = lupValue.DefaultDisplayText
                    End If
                End If

                Dim lblVal As Label = CreateLabel(val, False)
                tlp.Controls.Add(lblVal, colIndex, rowIndex)

                colIndex += 1

            Next

            rowIndex += 1
        Next

        Me.Controls.Add(tlp)
        tlp.Location = New System.Drawing.Point(5, 5)
        Me.Width = tlp.Width + 20
        Me.Height = tlp.Height + 43

    End Sub

    Private Function CreateLabel(strText As String, boolBold As Boolean) As Label

        Dim lbl As New Label
        lbl.Text = strText
        lbl.Dock = DockStyle.Fill
        lbl.TextAlign = ContentAlignment.MiddleCenter
        If boolBold Then
            lbl.Font = New Font(lbl.Font, FontStyle.Bold)
        End If
        Return lbl

    End Function

    ''' <summary>
    ''' Keeps only columns whose values differ across the rows, skipping the excluded names and any
    ''' column ending in "Text", since those only supply display text. For example, sizes "2","2"
    ''' are dropped while "2","3" are kept. Values are compared by ToString, so DBNull and "" count
    ''' as equal.
    ''' </summary>
    Private Function GetUniqueProperties(rows() As DataRow) As List(Of String)

        Dim uniqueProperties As New List(Of String)
        For Each column As DataColumn In rows(0).Table.Columns
            If column.ColumnName = "MfgPartNumber" OrElse column.ColumnName = "ActuatorSignals" OrElse column.ColumnName = "ValveDatasheet" OrElse column.ColumnName = "ValveGroupKey" Then
                Continue For
            End If
            If column.ColumnName = "ValveProductFamily" Then Continue For
            If column.ColumnName.EndsWith("Text") Then Continue For

            Dim boolHasMoreThanOneValue As Boolean = False
            Dim uniquevalues As New List(Of String)
            For Each row As DataRow In rows
                Dim val As String = row(column.ColumnName).ToString
                If Not uniquevalues.Contains(val) Then
                    uniquevalues.Add(val)
                End If
            Next

            If uniquevalues.Count > 1 Then
                uniqueProperties.Add(column.ColumnName)
            End If

        Next
        Return uniqueProperties

    End Function

    ''' <summary>
    ''' The form closes as soon as a button becomes checked. The unchecked event from the previously
    ''' selected button is ignored.
    ''' </summary>
    Private Sub opt_Changed(sender As Object, e As EventArgs)
        Dim rb As RadioButton = DirectCast(sender, RadioButton)

        If rb.Checked Then
            Me.Close()
        End If
    End Sub

End Class
