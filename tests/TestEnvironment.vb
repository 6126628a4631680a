Imports Aldenor.Dalvirix

''' <summary>
''' Starts the program's globals and database once for all tests, as Program.Main does.
''' </summary>
Public Module TestEnvironment

    Public Sub EnsureStarted()
        If DalvirixGlobals.Current IsNot Nothing Then Return
        DalvirixGlobals.Current = New DalvirixGlobals(DalvirixGlobals.ApplicationLocale.Windows, True, Program.INI_FILE_NAME)
        Dim strError As String = Program.OpenDatabase()
        If strError <> String.Empty Then Throw New InvalidOperationException(strError)
        Data.LookUpTableDictionary.LoadLookUpTables(DalvirixGlobals.Current.DalvirixConnection)
    End Sub

    ''' <summary>Runs act with a viewer in place of xdg-open on the PATH; what the viewer was handed, "" when nothing within 15 s.</summary>
    Public Function OpenedInViewer(act As Action) As String
        Dim strBin As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "viewer" & Guid.NewGuid.ToString("N"))
        Dim strLog As String = System.IO.Path.Combine(strBin, "opened.txt")
        Dim strPath As String = Environment.GetEnvironmentVariable("PATH")
        Try
            System.IO.Directory.CreateDirectory(strBin)
            System.IO.File.WriteAllText(System.IO.Path.Combine(strBin, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" > '" & strLog & "'" & vbLf)
            System.Diagnostics.Process.Start("chmod", "+x """ & System.IO.Path.Combine(strBin, "xdg-open") & """").WaitForExit()
            Environment.SetEnvironmentVariable("PATH", strBin & System.IO.Path.PathSeparator & strPath)
            act()
            Dim waited As Integer = 0
            While Not System.IO.File.Exists(strLog) AndAlso waited < 15000
                Threading.Thread.Sleep(100) : waited += 100
            End While
            Return If(System.IO.File.Exists(strLog), System.IO.File.ReadAllText(strLog).Trim(), "")
        Finally
            Environment.SetEnvironmentVariable("PATH", strPath)
            System.IO.Directory.Delete(strBin, True)
        End Try
    End Function

End Module

''' <summary>
''' Tests share DalvirixGlobals.Current, so they run one at a time.
''' </summary>
<CollectionDefinition("Program", DisableParallelization:=True)>
Public Class ProgramCollection
End Class
