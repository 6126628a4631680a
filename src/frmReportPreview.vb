Imports System.Drawing.Printing

''' <summary>
''' Print preview of a project's schedule report: the project details and each schedule as a
''' table, in the column set the schedule currently shows. Print sends it to the default printer.
''' </summary>
Public Class frmReportPreview

    ''' <summary>
    ''' Column widths and font of one block of lines (the project details or one schedule).
    ''' </summary>
    Private Class ReportSectionLayout
        Public Widths As List(Of Single)
        Public Font As Font
        Public BoldFont As Font
    End Class

    Private Const BaseFontSize As Single = 8.0!
    Private Const MinimumFontSize As Single = 4.0!
    Private Const MaximumColumnWidth As Single = 250.0!    ' 2.5 inches in page units
    Private Const CellPadding As Single = 3.0!

    ''' <summary>
    ''' The report's lines split into cells; an empty list is an empty line between blocks.
    ''' </summary>
    Private mvarReportLines As New List(Of List(Of String))
    ''' <summary>
    ''' For each line, the index of the first line of its block.
    ''' </summary>
    Private mvarSectionStarts As New List(Of Integer)
    Private mvarSectionLayouts As New Dictionary(Of Integer, ReportSectionLayout)
    Private mvarNextLine As Integer

    Public Sub Initialize(belProject As DalvirixProject)
        DalvirixTextTranslations.LoadTextTranslationsForControl(Me, "")

        ' The report follows the column set the schedule shows (Technical, Ordering or Custom).
        Dim intColumnSet As ScheduleColumnSets = ScheduleColumnSets.Technical
        If belProject.ValveSizerForm IsNot Nothing AndAlso belProject.ValveSizerForm.DalvirixSchedule IsNot Nothing Then
            intColumnSet = belProject.ValveSizerForm.DalvirixSchedule.SelectedColumnSet
        End If

        Dim strError As String = String.Empty
        Dim strReport As String = belProject.GenerateCsvReport(strError, intColumnSet)
        If strError <> String.Empty Then DalvirixMessageBox.ShowError(strError)

        LoadReportLines(strReport)

        If belProject.ProjectName.Trim <> String.Empty Then pdReport.DocumentName = belProject.ProjectName
        ' The preview lays the pages out for the default printer, so without one there is
        ' nothing to show or print.
        If Not pdReport.PrinterSettings.IsValid Then
            btnPrint.Enabled = False
            DalvirixMessageBox.ShowError("No printer is installed.")
            Exit Sub
        End If
        pdReport.DefaultPageSettings.Landscape = True
        ppcReport.Document = pdReport
    End Sub

#Region " Report lines "
    Private Sub LoadReportLines(strReport As String)
        mvarReportLines.Clear()
        mvarSectionStarts.Clear()

        Dim intSectionStart As Integer = 0
        Dim arrLines As String() = strReport.Split(New String() {vbCrLf}, StringSplitOptions.None)
        For intLine As Integer = 0 To arrLines.Length - 1
            Dim listCells As List(Of String)
            If arrLines(intLine) = String.Empty Then
                listCells = New List(Of String)
                intSectionStart = intLine + 1
            Else
                listCells = ParseCsvLine(arrLines(intLine))
            End If
            mvarReportLines.Add(listCells)
            mvarSectionStarts.Add(intSectionStart)
        Next
    End Sub

    ''' <summary>
    ''' Splits one comma-separated line whose values may be in double quotes (inner quotes
    ''' doubled).
    ''' </summary>
    Private Shared Function ParseCsvLine(strLine As String) As List(Of String)
        Dim listCells As New List(Of String)
        Dim sbCell As New System.Text.StringBuilder
        Dim boolInQuotes As Boolean = False
        Dim intPos As Integer = 0

        While intPos < strLine.Length
            Dim ch As Char = strLine(intPos)
            If boolInQuotes Then
                If ch = """"c Then
                    If intPos + 1 < strLine.Length AndAlso strLine(intPos + 1) = """"c Then
                        sbCell.Append(ch)
                        intPos += 1
                    Else
                        boolInQuotes = False
                    End If
                Else
                    sbCell.Append(ch)
                End If
            ElseIf ch = """"c Then
                boolInQuotes = True
            ElseIf ch = ","c Then
                listCells.Add(sbCell.ToString)
                sbCell.Clear()
            Else
                sbCell.Append(ch)
            End If
            intPos += 1
        End While
        listCells.Add(sbCell.ToString)

        Return listCells
    End Function

    ''' <summary>
    ''' Every block after the first (the project details) is a schedule whose first line holds the
    ''' column headings.
    ''' </summary>
    Private Function IsHeadingLine(intLine As Integer) As Boolean
        Return mvarSectionStarts(intLine) > 0 AndAlso mvarSectionStarts(intLine) = intLine
    End Function
#End Region

#Region " Printing "
    Private Sub pdReport_BeginPrint(sender As Object, e As PrintEventArgs) Handles pdReport.BeginPrint
        mvarNextLine = 0
        mvarSectionLayouts.Clear()
    End Sub

    Private Sub pdReport_QueryPageSettings(sender As Object, e As QueryPageSettingsEventArgs) Handles pdReport.QueryPageSettings
        ' Mono's preview draws each page on an upright image of the paper, so the preview gets the paper turned instead.
        If Not pdReport.PrintController.IsPreview Then Exit Sub
        Dim psPaper As PaperSize = e.PageSettings.PaperSize
        e.PageSettings.Landscape = False
        e.PageSettings.PaperSize = New PaperSize(psPaper.PaperName, psPaper.Height, psPaper.Width)
    End Sub

    Private Sub pdReport_EndPrint(sender As Object, e As PrintEventArgs) Handles pdReport.EndPrint
        For Each layout As ReportSectionLayout In mvarSectionLayouts.Values
            layout.Font.Dispose()
            layout.BoldFont.Dispose()
        Next
        mvarSectionLayouts.Clear()
    End Sub

    Private Sub pdReport_PrintPage(sender As Object, e As PrintPageEventArgs) Handles pdReport.PrintPage
        Dim g As Graphics = e.Graphics
        ' The layout is in e.MarginBounds' 1/100 inch. Mono's printer graphics draw text in points whatever their
        ' page unit, so they draw in points scaled to 1/100 inch (set, not added: they keep it from page to page).
        If Not pdReport.PrintController.IsPreview Then
            g.PageUnit = GraphicsUnit.Point
            g.Transform = New Drawing2D.Matrix(0.72!, 0, 0, 0.72!, 0, 0)
        End If
        Dim rectPage As Rectangle = e.MarginBounds
        Dim sngY As Single = rectPage.Top

        While mvarNextLine < mvarReportLines.Count
            Dim listCells As List(Of String) = mvarReportLines(mvarNextLine)

            ' Empty line between blocks; none is needed at the top of a page.
            If listCells.Count = 0 Then
                If sngY > rectPage.Top Then sngY += g.MeasureString("X", Me.Font).Height
                mvarNextLine += 1
                Continue While
            End If

            Dim intSectionStart As Integer = mvarSectionStarts(mvarNextLine)
            Dim layout As ReportSectionLayout = GetSectionLayout(g, intSectionStart, rectPage.Width)
            Dim sngLineHeight As Single = layout.Font.GetHeight(100) + 2 * CellPadding
            ' Headings may wrap onto a second line.
            Dim sngHeadingHeight As Single = 2 * layout.Font.GetHeight(100) + 2 * CellPadding
            Dim boolHeading As Boolean = IsHeadingLine(mvarNextLine)

            ' A schedule continued from the previous page repeats its heading line.
            Dim boolRepeatHeading As Boolean = sngY = rectPage.Top AndAlso intSectionStart > 0 AndAlso intSectionStart < mvarNextLine
            Dim sngNeeded As Single = If(boolHeading, sngHeadingHeight, sngLineHeight)
            If boolRepeatHeading Then sngNeeded += sngHeadingHeight

            If sngY + sngNeeded > rectPage.Bottom AndAlso sngY > rectPage.Top Then
                e.HasMorePages = True
                Exit Sub
            End If

            If boolRepeatHeading Then
                DrawReportLine(g, mvarReportLines(intSectionStart), layout, rectPage.Left, sngY, sngHeadingHeight, True)
                sngY += sngHeadingHeight
            End If

            DrawReportLine(g, listCells, layout, rectPage.Left, sngY, If(boolHeading, sngHeadingHeight, sngLineHeight), boolHeading)
            sngY += If(boolHeading, sngHeadingHeight, sngLineHeight)
            mvarNextLine += 1
        End While

        e.HasMorePages = False
    End Sub

    Private Sub DrawReportLine(g As Graphics, listCells As List(Of String), layout As ReportSectionLayout,
                               sngLeft As Single, sngTop As Single, sngHeight As Single, boolHeading As Boolean)
        Using sfCell As New StringFormat(If(boolHeading, 0, StringFormatFlags.NoWrap))
            sfCell.Trimming = StringTrimming.EllipsisCharacter
            sfCell.LineAlignment = StringAlignment.Center

            Dim sngX As Single = sngLeft
            For intCell As Integer = 0 To listCells.Count - 1
                If intCell >= layout.Widths.Count Then Exit For
                Dim sngWidth As Single = layout.Widths(intCell)
                Dim rectCell As New RectangleF(sngX + CellPadding, sngTop, Math.Max(0, sngWidth - 2 * CellPadding), sngHeight)
                g.DrawString(listCells(intCell), If(boolHeading, layout.BoldFont, layout.Font), Brushes.Black, rectCell, sfCell)
                sngX += sngWidth
            Next

            If boolHeading Then
                g.DrawLine(Pens.Black, sngLeft, sngTop + sngHeight - 1, sngX, sngTop + sngHeight - 1)
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Each column of a block is as wide as its widest text (at most 2.5 inches). A block wider
    ''' than the page is drawn with a smaller font so that it fits.
    ''' </summary>
    Private Function GetSectionLayout(g As Graphics, intSectionStart As Integer, sngPageWidth As Single) As ReportSectionLayout
        Dim layout As ReportSectionLayout = Nothing
        If mvarSectionLayouts.TryGetValue(intSectionStart, layout) Then Return layout

        layout = New ReportSectionLayout
        Dim sngFontSize As Single = BaseFontSize
        ' Text does not shrink exactly with the font size, so the widths are measured again with
        ' each smaller font until the block fits.
        For intTry As Integer = 1 To 6
            layout.BoldFont = New Font("Arial", sngFontSize, FontStyle.Bold)
            layout.Widths = MeasureColumnWidths(g, intSectionStart, layout.BoldFont, MaximumColumnWidth * sngFontSize / BaseFontSize)
            Dim sngTotalWidth As Single = layout.Widths.Sum
            If sngTotalWidth <= sngPageWidth OrElse sngFontSize <= MinimumFontSize OrElse intTry = 6 Then Exit For
            layout.BoldFont.Dispose()
            sngFontSize = Math.Max(MinimumFontSize, sngFontSize * sngPageWidth / sngTotalWidth)
        Next
        layout.Font = New Font("Arial", sngFontSize, FontStyle.Regular)

        mvarSectionLayouts(intSectionStart) = layout
        Return layout
    End Function

    Private Function MeasureColumnWidths(g As Graphics, intSectionStart As Integer, fnt As Font, sngMaximumWidth As Single) As List(Of Single)
        Dim listWidths As New List(Of Single)
        Dim intLine As Integer = intSectionStart
        While intLine < mvarReportLines.Count AndAlso mvarReportLines(intLine).Count > 0
            Dim listCells As List(Of String) = mvarReportLines(intLine)
            For intCell As Integer = 0 To listCells.Count - 1
                Dim sngText As Single = g.MeasureString(listCells(intCell), fnt).Width
                If IsHeadingLine(intLine) Then
                    ' A heading wraps onto two lines, so it needs about half its width, but at
                    ' least its longest word.
                    sngText = sngText / 2
                    For Each strWord As String In listCells(intCell).Split(" "c)
                        sngText = Math.Max(sngText, g.MeasureString(strWord, fnt).Width)
                    Next
                End If
                Dim sngWidth As Single = Math.Min(sngMaximumWidth, sngText + 2 * CellPadding + 1)
                If intCell >= listWidths.Count Then
                    listWidths.Add(sngWidth)
                ElseIf sngWidth > listWidths(intCell) Then
                    listWidths(intCell) = sngWidth
                End If
            Next
            intLine += 1
        End While
        Return listWidths
    End Function
#End Region

#Region " Buttons "
    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        Try
            ' The document's printer settings start out as the default printer. Mono's preview control
            ' leaves its preview controller on the document, so the printer's own is set here.
            pdReport.PrintController = New PrintControllerWithStatusDialog(New StandardPrintController)
            pdReport.Print()
        Catch ex As Exception
            DalvirixMessageBox.ShowError(ex.Message)
        End Try
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
#End Region

End Class
