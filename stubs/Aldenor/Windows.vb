' Stands in for the Aldenor framework (Aldenor.Windows): the application globals base class.
Imports System.Reflection
Imports Aldenor.IO

Namespace Aldenor.Windows

    ''' <summary>Settings every application of the framework shares: its INI file, title, version and main form.</summary>
    Public Class SwApplicationGlobals

        ' The latest instance, whose title the framework's message boxes show.
        Friend Shared Instance As SwApplicationGlobals

        ''' <param name="boolSetAppPath">Makes the application folder the current directory.</param>
        ''' <param name="strIniFileName">The INI file; a bare name is taken to be in the application folder.</param>
        Public Sub New(boolSetAppPath As Boolean, strIniFileName As String)
            If boolSetAppPath Then System.IO.Directory.SetCurrentDirectory(SwFile.ApplicationPath())
            Dim path As String = strIniFileName
            If Not System.IO.Path.IsPathRooted(SwFile.LocalPath(path)) Then path = SwFile.ApplicationPath(True) & path
            IniFile = New SwIniFile(path)
            Dim entry As Assembly = If(Assembly.GetEntryAssembly(), Assembly.GetExecutingAssembly())
            Dim version As Version = entry.GetName().Version
            VersionNumber = version.Major & "." & version.Minor & "." & version.Build
            ApplicationTitle = entry.GetName().Name
            Instance = Me
        End Sub

        Public Property IniFile As SwIniFile
        Public Property ApplicationTitle As String
        Public Property VersionNumber As String
        Public Property TrapExceptions As Boolean
        Public Property MainForm As Form

        ''' <summary>The system's temporary folder.</summary>
        Public Function TempFilePath(Optional includeTrailingSlash As Boolean = False) As String
            Return SwFile.FileSpecWithTrailingSlash(System.IO.Path.GetTempPath(), includeTrailingSlash)
        End Function

    End Class

End Namespace
