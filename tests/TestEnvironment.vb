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

End Module

''' <summary>
''' Tests share DalvirixGlobals.Current, so they run one at a time.
''' </summary>
<CollectionDefinition("Program", DisableParallelization:=True)>
Public Class ProgramCollection
End Class
