Imports System.IO
Imports Aldenor.Dalvirix

''' <summary>
''' The File menu's project file (.bel), its Excel and CSV exports, the close prompt and the printed report, through the
''' main form and its schedule.
''' </summary>
<Collection("Program")>
Public Class ProjectFileTests

    ''' <summary>The main form, shown as a user sees it, with no save prompt when the test disposes of it.</summary>
    Private Shared Function OpenMainForm() As frmValveSizer
        TestEnvironment.EnsureStarted()
        Dim frm As frmValveSizer = Program.CreateMainForm()
        ' True keeps the save prompt from appearing when the test closes or disposes of the form.
        frm.AlreadyPromptUserToSave = True
        frm.Show()
        Return frm
    End Function

    ''' <summary>A valve assembly added as the water selector adds it: the valve and the actuator row it lists for that valve.</summary>
    Private Shared Function AddAssembly(frm As frmValveSizer, strValve As String, strActuator As String, strTag As String, intQty As Integer) As ScheduleRow
        Dim drValve As DataRow = frm.WaterAssemblyPartSelector.Valves.GetValveRow(strValve)
        Dim dvActuators As DataView = ActuatorTable.LoadActuatorTable(strValve, False, frm.WaterAssemblyPartSelector.Valves)
        ' The part number is put into the Select filter inside quotes; (0) throws if the valve
        ' lists no such actuator.
        Dim drActuator As DataRow = dvActuators.Table.Select("MfgPartNumber = '" & strActuator & "'")(0)
        ' Uses the same application parameters as the other tests, so every row is sized alike.
        Dim sr As ScheduleRow = frm.uctDalvirixSchedule.AddValveAssemblyToSchedule(drValve, drActuator, New ValveApplicationParameters(1.2, 0, 300, 200, 20, 0, 2.7, 0, 0, 0, 0), ScheduleTableName.Water)
        sr.Tag = strTag
        sr.Qty = intQty
        Return sr
    End Function

    ''' <summary>
    ''' Two water rows, in positions 1 and 2: V-101 with quantity 3 and V-102 with quantity 1; the
    ''' other tests' expected lines and cells come from these values.
    ''' </summary>
    Private Shared Function BuildSchedule(frm As frmValveSizer) As DalvirixProject
        AddAssembly(frm, "CV2-15-1", "AR24-SR", "V-101", 3)
        AddAssembly(frm, "CV2-15-0.63", "AR230-3", "V-102", 1)
        frm.ProjectName = "Plant Room"
        frm.ProjectReference = "PR-7"
        frm.ProjectCreatedBy = "Tester"
        Return DalvirixGlobals.Current.Project
    End Function

    Private Shared Function TempFile(strExtension As String) As String
        ' A new GUID in each name, so separate calls never reuse a file.
        Return Path.Combine(Path.GetTempPath(), "ProjectFileTests-" & Guid.NewGuid().ToString("N") & strExtension)
    End Function

    ''' <summary>
    ''' Answers the next dialog of type T (a MessageBox when T is Form) the moment it shows: the timer ticks inside the
    ''' dialog's own message loop.
    ''' </summary>
    Friend Shared Sub WhenDialogShows(Of T As Form)(answer As Action(Of T), Optional listShown As List(Of String) = Nothing)
        ' The timer must tick on the UI thread's message loop, so it fires inside a modal dialog's
        ' own loop while the test code is blocked.
        Dim tmr As New Timer With {.Interval = 50}
        AddHandler tmr.Tick,
            Sub()
                ' The open forms are copied with ToList because answering can close a form during
                ' the loop.
                For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                    Dim boolMatch As Boolean = If(GetType(T) Is GetType(Form), f.GetType.Name = "MessageBoxForm", TypeOf f Is T)
                    If Not boolMatch OrElse Not f.Visible Then Continue For
                    tmr.Stop()
                    tmr.Dispose()
                    ' Records the text of every control on the form, then the caption, joined by
                    ' spaces.
                    If listShown IsNot Nothing Then listShown.Add(String.Join(" ", f.Controls.Cast(Of Control).Select(Function(c) c.Text)) & " " & f.Text)
                    answer(DirectCast(f, T))
                    Exit For
                Next
            End Sub
        tmr.Start()
    End Sub

    ''' <summary>Clicks No on a Yes/No/Cancel MessageBox.</summary>
    Friend Shared Sub AnswerNo(f As Form)
        ' The ampersand is stripped so a button shown with an access key, "&No", still matches;
        ' First throws if there is no No button.
        f.Controls.OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = "No").PerformClick()
    End Sub

    Private Shared Function ScheduleTags(frm As frmValveSizer) As String()
        ' One "position:tag:quantity:part" string per row, so two schedules can be compared in
        ' full, order included.
        Return frm.uctDalvirixSchedule.DataManager.GetAllScheduleRows.Select(Function(sr) sr.Pos & ":" & sr.Tag & ":" & sr.Qty & ":" & sr.Row("RowMfgPartNumber").ToString).ToArray
    End Function

    <Fact>
    Public Sub SavedProjectOpensAgainWithTheSameRowsFieldsAndDiscount()
        Dim strFile As String = TempFile(".bel")
        Try
            Using frm As frmValveSizer = OpenMainForm()
                Dim proj As DalvirixProject = BuildSchedule(frm)
                proj.OverrideCustomerInformationFields = True
                proj.SetCustomerInformationField("CustomerCity", "Basel")
                ' A discount other than the default 0, so the reload can show that it was saved.
                DalvirixGlobals.Current.CurrentWaterDiscountMultiplier = 0.8
                Dim arrTags As String() = ScheduleTags(frm)

                ' The schedule's Save button writes to the file the project was last saved as.
                DalvirixGlobals.Current.SaveAsFullPath = strFile
                frm.uctDalvirixSchedule.btnSaveProject.PerformClick()
                Assert.True(File.Exists(strFile))

                ' New asks nothing here, because the save just made the project clean.
                frm.mnuFileNew.PerformClick()
                Assert.Empty(frm.uctDalvirixSchedule.DataManager.GetAllScheduleRows)
                Assert.Equal("", frm.ProjectName)
                Assert.Equal("", DalvirixGlobals.Current.SaveAsFullPath)
                Assert.Equal(0, DalvirixGlobals.Current.CurrentWaterDiscountMultiplier)

                frm.LoadBelFile(strFile)
                Assert.Equal(arrTags, ScheduleTags(frm))
                Assert.Equal({"Plant Room", "PR-7", "Tester"}, {frm.ProjectName, frm.ProjectReference, frm.ProjectCreatedBy})
                Assert.True(DalvirixGlobals.Current.Project.OverrideCustomerInformationFields)
                Assert.Equal("Basel", DalvirixGlobals.Current.Project.GetCustomerInformationField("CustomerCity", True))
                Assert.Equal(0.8, DalvirixGlobals.Current.CurrentWaterDiscountMultiplier)
                Assert.Equal(strFile, DalvirixGlobals.Current.SaveAsFullPath)
                ' A project just loaded counts as unchanged.
                Assert.False(DalvirixGlobals.Current.ProjectIsDirty)

                ' A file that loads only in part is not taken as the project's file, so Save cannot overwrite it.
                frm.mnuFileNew.PerformClick()
                ' Renaming the Water schedule makes part of the file unreadable: one message is
                ' shown, and the path stays empty.
                File.WriteAllText(strFile, File.ReadAllText(strFile).Replace("name=""Water""", "name=""Bogus"""))
                Dim listShown As New List(Of String)
                WhenDialogShows(Of Form)(Sub(f) f.Close(), listShown)
                frm.LoadBelFile(strFile)
                Assert.Single(listShown)
                Assert.Equal("", DalvirixGlobals.Current.SaveAsFullPath)
            End Using
        Finally
            File.Delete(strFile)
            ' The path and the discount are shared globals, so they are reset for the next tests.
            DalvirixGlobals.Current.SaveAsFullPath = String.Empty
            DalvirixGlobals.Current.CurrentWaterDiscountMultiplier = 0
        End Try
    End Sub

    <Fact>
    Public Sub ReportListsTheProjectThenEachScheduleWithRowsInPositionOrder()
        Using frm As frmValveSizer = OpenMainForm()
            Dim proj As DalvirixProject = BuildSchedule(frm)
            Dim strError As String = String.Empty
            ' Splitting with StringSplitOptions.None keeps empty lines, so the blank line after
            ' the project fields is counted.
            Dim arrLines As String() = proj.GenerateCsvReport(strError, ScheduleColumnSets.Technical).Split({vbCrLf}, StringSplitOptions.None)

            Assert.Equal("", strError)
            Assert.Equal({"""Project Name:"",""Plant Room""", """Project Reference:"",""PR-7""", """Created By:"",""Tester""", ""}, arrLines.Take(4).ToArray)
            ' Only the water schedule has rows: its heading line, then the rows labelled once with the schedule name.
            Assert.Equal(7, arrLines.Length)
            Assert.StartsWith(""""",""Pos."",""Qty"",""Tag""", arrLines(4))
            Assert.StartsWith("""Water"",""1"",""3"",""V-101""", arrLines(5))
            Assert.StartsWith(""""",""2"",""1"",""V-102""", arrLines(6))
            Assert.Contains("""CV2-15-0.63+AR230-3""", arrLines(6))
            ' The row also carries its datasheet's file name.
            Assert.Contains("""cv2_ar230.pdf""", arrLines(6))
        End Using
    End Sub

    <Fact>
    Public Sub PrintedReportStartsAtTheMarginAndKeepsEveryColumnOnThePage()
        Using frm As frmValveSizer = OpenMainForm()
            Dim proj As DalvirixProject = BuildSchedule(frm)
            Using frmReport As New frmReportPreview
                ' Without a valid printer a message box appears during Initialize, so it is armed
                ' to be closed.
                If Not frmReport.pdReport.PrinterSettings.IsValid Then WhenDialogShows(Of Form)(Sub(f) f.Close())
                frmReport.Initialize(proj)
                ' An A4 landscape page as Mono's printer draws it: one pixel a point, text in points whatever the page unit.
                Using bmpPage As New Drawing.Bitmap(842, 595)
                    bmpPage.SetResolution(72, 72)
                    Using g As Drawing.Graphics = Drawing.Graphics.FromImage(bmpPage)
                        g.Clear(Drawing.Color.White)
                        Dim flags As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
                        ' OnBeginPrint and OnPrintPage are protected, so they are called by
                        ' reflection to draw one page without a printer.
                        GetType(Drawing.Printing.PrintDocument).GetMethod("OnBeginPrint", flags).Invoke(frmReport.pdReport, {New Drawing.Printing.PrintEventArgs})
                        ' Page and margin bounds are in hundredths of an inch: 1169 x 827 is A4
                        ' landscape, and a 100 margin is 1 inch. At 72 dpi that is the 842 x 595
                        ' bitmap and a 72-pixel margin.
                        Dim e As New Drawing.Printing.PrintPageEventArgs(g, New Drawing.Rectangle(100, 100, 969, 627), New Drawing.Rectangle(0, 0, 1169, 827), Nothing)
                        GetType(Drawing.Printing.PrintDocument).GetMethod("OnPrintPage", flags).Invoke(frmReport.pdReport, {e})
                        ' The whole report fits on one page.
                        Assert.False(e.HasMorePages)
                    End Using
                    ' The report starts at the 1-inch margin (72 pt) and its last column (Note) ends on the page.
                    Dim hasInk As Func(Of Integer, Boolean) = Function(x) Enumerable.Range(0, bmpPage.Height).Any(Function(y) bmpPage.GetPixel(x, y).R < 128)
                    ' The first inked column lies within 2 pixels of 72, the 1-inch margin.
                    Assert.InRange(Enumerable.Range(0, bmpPage.Width).First(hasInk), 70, 74)
                    ' The last pixel column is blank, so no text runs off the right edge.
                    Assert.False(hasInk(bmpPage.Width - 1))
                End Using
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub ExportedWorkbookOpensWithTheScheduleRows()
        ' Both workbook formats go through the same checks.
        For Each strExtension As String In {".xls", ".xlsx"}
            Dim strFile As String = TempFile(strExtension)
            Try
                Using frm As frmValveSizer = OpenMainForm()
                    Dim proj As DalvirixProject = BuildSchedule(frm)
                    Assert.Equal("", proj.GenerateExcelWorkbook(strFile, True))
                End Using

                Dim strError As String = String.Empty
                Dim wb = Aldenor.Office.SwExcel.Application.OpenWorkbook(strFile, True, strError)
                Assert.Equal("", strError)
                Dim ws = Aldenor.Office.SwExcel.Workbook.GetActiveWorksheet(wb)
                ' The sheet is named after the project. Cells are 1-based: row 5 holds the bold
                ' headings, rows 6 and 7 the two rows, column 4 the tag and column 6 the part.
                Assert.Equal("Plant Room", ws.Name)
                Assert.Equal("Plant Room", CStr(ws.Cells(1, 2).Value))
                Assert.Equal("Tag", CStr(ws.Cells(5, 4).Value))
                Assert.True(CBool(ws.Cells(5, 4).Font.Bold))
                Assert.False(CBool(ws.Cells(6, 4).Font.Bold))
                Assert.Equal({"Water", "V-101", "CV2-15-1+AR24-SR"}, {CStr(ws.Cells(6, 1).Value), CStr(ws.Cells(6, 4).Value), CStr(ws.Cells(6, 6).Value)})
                Assert.Equal({"V-102", "CV2-15-0.63+AR230-3"}, {CStr(ws.Cells(7, 4).Value), CStr(ws.Cells(7, 6).Value)})
                ' False closes without saving.
                wb.Close(False)
            Finally
                File.Delete(strFile)
            End Try
        Next
    End Sub

    <Fact>
    Public Sub CsvExportWritesTheScheduleRowsAndConfirms()
        Dim strFile As String = TempFile(".csv")
        Try
            Using frm As frmValveSizer = OpenMainForm()
                Dim proj As DalvirixProject = BuildSchedule(frm)
                Dim listShown As New List(Of String)
                WhenDialogShows(Of Form)(Sub(f) f.Close(), listShown)
                ' With .csv and False the export writes text, returns an empty string on success
                ' and shows one confirmation, which is closed.
                Assert.Equal("", frm.uctDalvirixSchedule.SaveToExcel(strFile, False, proj))
                Assert.Single(listShown)
            End Using
            Dim arrLines As String() = File.ReadAllLines(strFile)
            ' Same 7-line layout as the report, with an empty fifth field between the tag and the
            ' part.
            Assert.Equal(7, arrLines.Length)
            Assert.StartsWith("""Water"",""1"",""3"",""V-101"",""""," & """CV2-15-1+AR24-SR""", arrLines(5))
            Assert.StartsWith(""""",""2"",""1"",""V-102""", arrLines(6))
        Finally
            File.Delete(strFile)
        End Try
    End Sub

    <Fact>
    Public Sub ClosingAsksToSaveCancelKeepsTheFormAndYesSaves()
        Dim strFile As String = TempFile(".bel")
        Try
            Using frm As frmValveSizer = OpenMainForm()
                BuildSchedule(frm)
                DalvirixGlobals.Current.SaveAsFullPath = strFile
                ' False makes Close ask to save.
                frm.AlreadyPromptUserToSave = False

                ' Cancel keeps the form open and writes no file.
                WhenDialogShows(Of frmConfirmSave)(Sub(f) f.btnCancel.PerformClick())
                frm.Close()
                Assert.True(frm.Visible)
                Assert.False(File.Exists(strFile))

                ' Yes with a save that fails keeps the form and its changes.
                DalvirixGlobals.Current.SaveAsFullPath = Path.Combine(strFile, "missing.bel")
                frm.mnuFileSave.Enabled = True
                WhenDialogShows(Of frmConfirmSave)(Sub(f)
                                                       ' The error box opens after Yes is clicked, so it is
                                                       ' armed from inside the answer.
                                                       WhenDialogShows(Of Form)(Sub(m) m.Close())
                                                       f.btnYes.PerformClick()
                                                   End Sub)
                frm.Close()
                Assert.True(frm.Visible)

                DalvirixGlobals.Current.SaveAsFullPath = strFile
                WhenDialogShows(Of frmConfirmSave)(Sub(f) f.btnYes.PerformClick())
                frm.Close()
                ' A successful save lets the form close, whether it ends disposed or only hidden.
                Assert.True(frm.IsDisposed OrElse Not frm.Visible)
                ' The saved file is XML and holds the second row's tag.
                Assert.Contains("<Tag>V-102</Tag>", File.ReadAllText(strFile))
            End Using
        Finally
            File.Delete(strFile)
            DalvirixGlobals.Current.SaveAsFullPath = String.Empty
        End Try
    End Sub

    <Fact>
    Public Sub OpenAndNewAskToSaveOnlyAfterTheScheduleOrAProjectFieldChanged()
        Dim strFile As String = TempFile(".bel")
        Try
            Using frm As frmValveSizer = OpenMainForm()
                ' An earlier test may leave the project changed; No answers the save question New
                ' would ask.
                If DalvirixGlobals.Current.ProjectIsDirty Then WhenDialogShows(Of Form)(Sub(f) AnswerNo(f))
                frm.mnuFileNew.PerformClick()
                Assert.False(DalvirixGlobals.Current.ProjectIsDirty)
                Dim sr As ScheduleRow = AddAssembly(frm, "CV2-15-1", "AR24-SR", "V-101", 1)
                Assert.True(DalvirixGlobals.Current.ProjectIsDirty)
                ' Cancel on the question keeps the line and opens no file, or starts no new project.
                Dim listShown As New List(Of String)
                ' The message box's CancelButton is its Cancel button; each menu shows one
                ' question, giving 2.
                WhenDialogShows(Of Form)(Sub(f) CType(f.CancelButton, Button).PerformClick(), listShown)
                frm.mnuFileOpen.PerformClick()
                WhenDialogShows(Of Form)(Sub(f) CType(f.CancelButton, Button).PerformClick(), listShown)
                frm.mnuFileNew.PerformClick()
                Assert.Equal(2, listShown.Count)
                ' The schedule still holds its one row after both cancels.
                Assert.Single(frm.uctDalvirixSchedule.DataManager.GetAllScheduleRows)

                DalvirixGlobals.Current.SaveAsFullPath = strFile
                frm.uctDalvirixSchedule.btnSaveProject.PerformClick()
                Assert.False(DalvirixGlobals.Current.ProjectIsDirty)
                ' A quantity change marks the project changed, reloading clears that, and a
                ' project name change marks it again.
                sr.Qty = 2
                Assert.True(DalvirixGlobals.Current.ProjectIsDirty)
                frm.LoadBelFile(strFile)
                Assert.False(DalvirixGlobals.Current.ProjectIsDirty)
                frm.ProjectName = "Plant Room"
                Assert.True(DalvirixGlobals.Current.ProjectIsDirty)
            End Using
        Finally
            File.Delete(strFile)
            DalvirixGlobals.Current.SaveAsFullPath = String.Empty
        End Try
    End Sub

    <Fact>
    Public Sub PrintAllPdfsSendsEachChosenDatasheetOnce()
        Using frm As frmValveSizer = OpenMainForm()
            BuildSchedule(frm)
            ' A third row with the same valve and the AR24-3 actuator, so all three rows are
            ' selected at first.
            AddAssembly(frm, "CV2-15-1", "AR24-3", "V-103", 1)
            Dim listRows As List(Of ScheduleRow) = frm.uctDalvirixSchedule.DataManager.GetAllScheduleRows

            Using frmSelect As New frmPdfPrint
                frmSelect.Initialize(listRows)
                frmSelect.Show()
                Assert.Equal(3, frmSelect.SelectedRows.Count)
                ' Unchecking V-102 leaves V-101 and V-103, which both give cv2_ar24.pdf, listed
                ' once.
                frmSelect.dgvScheduleRows.Rows(1).Cells("colInclude").Value = False
                Assert.Equal({"cv2_ar24.pdf"}, frm.uctDalvirixSchedule.PdfsToPrint(frmSelect.SelectedRows).ToArray)
                frmSelect.btnSelectAll.PerformClick()
                ' With all three rows selected, each datasheet still appears once.
                Assert.Equal({"cv2_ar24.pdf", "cv2_ar230.pdf"}, frm.uctDalvirixSchedule.PdfsToPrint(frmSelect.SelectedRows).ToArray)
            End Using
        End Using
    End Sub

End Class
