Imports Aldenor.Dalvirix

<Collection("Program")>
Public Class StartTests

    <Fact>
    Public Sub StartPathOpensMainFormWithWaterSelectorAndEmptySchedule()
        TestEnvironment.EnsureStarted()
        ' CreateMainForm registers the new form as the current main form and opens it on the water
        ' selector. A non-empty menu text shows that translations are reachable after
        ' EnsureStarted.
        Using frm As frmValveSizer = Program.CreateMainForm()
            Assert.Same(frm, DalvirixGlobals.Current.MainForm)
            Assert.Same(frm.WaterAssemblyPartSelector, frm.ActivePartSelector)
            Assert.Equal(0, frm.uctDalvirixSchedule.DataManager.GetAllScheduleRows.Count)
            Assert.NotEqual(String.Empty, DalvirixTextTranslations.GetText("mnuFile", ""))
        End Using
    End Sub

End Class
