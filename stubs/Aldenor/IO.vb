' Stands in for the Aldenor framework (Aldenor.IO): files, folders, INI files, zip files and the file/folder browser controls.
Imports System.Configuration
Imports System.Diagnostics
Imports System.IO.Compression
Imports System.Reflection

Namespace Aldenor.IO

    Public Class SwFile

        ''' <summary>The path with Windows separators turned into the local ones.</summary>
        Friend Shared Function LocalPath(path As String) As String
            If path Is Nothing Then Return ""
            If System.IO.Path.DirectorySeparatorChar = "/"c Then Return path.Replace("\"c, "/"c)
            Return path
        End Function

        Private Shared Function IsSeparator(c As Char) As Boolean
            Return c = "\"c OrElse c = "/"c
        End Function

        Public Shared Function FileExists(path As String) As Boolean
            Return Not String.IsNullOrEmpty(path) AndAlso System.IO.File.Exists(LocalPath(path))
        End Function

        Public Shared Function FileDelete(path As String, Optional b As Boolean = False, Optional ByRef strError As String = "") As String
            strError = ""
            Try
                If FileExists(path) Then
                    System.IO.File.SetAttributes(LocalPath(path), FileAttributes.Normal)
                    System.IO.File.Delete(LocalPath(path))
                End If
            Catch ex As Exception
                strError = ex.Message
            End Try
            Return strError
        End Function

        Public Shared Function FileCopy(src As String, dest As String, overwrite As Boolean) As String
            Try
                System.IO.File.Copy(LocalPath(src), LocalPath(dest), overwrite)
                Return ""
            Catch ex As Exception
                Return ex.Message
            End Try
        End Function

        Public Shared Function FileReadAll(path As String, ByRef strError As String) As String
            strError = ""
            Try
                Return System.IO.File.ReadAllText(LocalPath(path))
            Catch ex As Exception
                strError = ex.Message
                Return ""
            End Try
        End Function

        Public Shared Function FileWriteAll(path As String, text As String) As String
            Try
                System.IO.File.WriteAllText(LocalPath(path), text)
                Return ""
            Catch ex As Exception
                Return ex.Message
            End Try
        End Function

        Public Shared Function FileGetLastWriteTime(path As String) As DateTime
            If Not FileExists(path) Then Return Types.SwDate.EmptyDate
            Return System.IO.File.GetLastWriteTime(LocalPath(path))
        End Function

        Public Shared Function FileSetLastWriteTime(path As String, d As DateTime) As String
            Try
                System.IO.File.SetLastWriteTime(LocalPath(path), d)
                Return ""
            Catch ex As Exception
                Return ex.Message
            End Try
        End Function

        Public Shared Sub FileSetReadOnly(path As String, isReadOnly As Boolean)
            If FileExists(path) Then
                Dim info As New FileInfo(LocalPath(path))
                info.IsReadOnly = isReadOnly
            End If
        End Sub

        ''' <summary>Runs a program with arguments; the error text, or "" when it started.</summary>
        Friend Shared Function RunProgram(program As String, ParamArray args() As String) As String
            Try
                Dim psi As New ProcessStartInfo(program, String.Join(" ", args.Select(Function(a) """" & a.Replace("""", "\""") & """"))) With {.UseShellExecute = False}
                Process.Start(psi)
                Return ""
            Catch ex As Exception
                Return program & ": " & ex.Message
            End Try
        End Function

        ''' <summary>Opens a file, folder or URL in the desktop's viewer.</summary>
        Public Shared Function FileLaunch(path As String, Optional s As String = "") As String
            If path.Contains("://") Then Return RunProgram("xdg-open", path)
            If Not FileExists(path) AndAlso Not SwDirectory.DirectoryExists(path) Then Return "File not found: " & path
            Return RunProgram("xdg-open", LocalPath(path))
        End Function

        Public Shared Function ShowPdfFile(path As String) As String
            Return FileLaunch(path)
        End Function

        Public Shared Function PrintPdfFile(path As String) As String
            If Not FileExists(path) Then Return "File not found: " & path
            Return RunProgram("lp", LocalPath(path))
        End Function

        Public Shared Function FileSpecFileName(path As String) As String
            If path Is Nothing Then Return ""
            Dim pos As Integer = path.LastIndexOfAny({"\"c, "/"c})
            Return path.Substring(pos + 1)
        End Function

        Public Shared Function FileSpecPath(path As String, Optional trailingSlash As Boolean = False) As String
            If path Is Nothing Then Return ""
            Dim pos As Integer = path.LastIndexOfAny({"\"c, "/"c})
            If pos < 0 Then Return ""
            Return FileSpecWithTrailingSlash(path.Substring(0, pos + 1), trailingSlash)
        End Function

        Public Shared Function FileSpecGetParent(path As String, Optional levels As Integer = 1, Optional trailingSlash As Boolean = False) As String
            Dim result As String = FileSpecWithoutTrailingSlash(path)
            For i As Integer = 1 To Math.Max(1, levels)
                result = FileSpecPath(result, False)
            Next
            Return FileSpecWithTrailingSlash(result, trailingSlash)
        End Function

        Public Shared Function FileSpecDrive(path As String) As String
            Return System.IO.Path.GetPathRoot(System.IO.Path.GetFullPath(LocalPath(path)))
        End Function

        Public Shared Function FileSpecWithTrailingSlash(path As String, Optional include As Boolean = True) As String
            Dim result As String = FileSpecWithoutTrailingSlash(path)
            If include Then
                If path IsNot Nothing AndAlso path.Length > 0 AndAlso result.Length = 0 Then Return path.Substring(0, 1)
                Return result & System.IO.Path.DirectorySeparatorChar
            End If
            Return result
        End Function

        Public Shared Function FileSpecWithoutTrailingSlash(path As String) As String
            Dim result As String = If(path, "")
            While result.Length > 0 AndAlso IsSeparator(result(result.Length - 1))
                result = result.Substring(0, result.Length - 1)
            End While
            Return result
        End Function

        ''' <summary>The name with every character Windows does not allow in a file name replaced.</summary>
        Public Shared Function FileSpecCleanFileName(name As String, Optional replacement As String = "", Optional o As Object = Nothing) As String
            Dim invalid As String = "\/:*?""<>|" & New String(System.IO.Path.GetInvalidFileNameChars())
            Dim sb As New System.Text.StringBuilder()
            For Each c As Char In If(name, "")
                If invalid.IndexOf(c) >= 0 OrElse Char.IsControl(c) Then sb.Append(replacement) Else sb.Append(c)
            Next
            Return sb.ToString()
        End Function

        ''' <summary>"App v3.10.257.exe" gives "3.10.257".</summary>
        Public Shared Function FileSpecVersionNumber(fileName As String, Optional prefix As String = " v") As String
            Dim name As String = FileSpecFileName(fileName)
            Dim pos As Integer = name.LastIndexOf(prefix, StringComparison.OrdinalIgnoreCase)
            If pos < 0 Then Return ""
            Dim rest As String = name.Substring(pos + prefix.Length)
            Dim len As Integer = 0
            While len < rest.Length AndAlso (Char.IsDigit(rest(len)) OrElse rest(len) = "."c)
                len += 1
            End While
            Return rest.Substring(0, len).Trim("."c)
        End Function

        Public Shared Function GetFileOpen(folder As String, Optional pattern As String = "*.bel", Optional title As String = "", Optional filter As String = "", Optional checkFileExists As Boolean = True) As String
            Using dlg As New OpenFileDialog()
                dlg.InitialDirectory = LocalPath(folder)
                dlg.Title = title
                dlg.Filter = If(filter = "", pattern & "|" & pattern, filter)
                dlg.CheckFileExists = checkFileExists
                If dlg.ShowDialog() = DialogResult.OK Then Return dlg.FileName
            End Using
            Return ""
        End Function

        Public Shared Function GetFileSave(folder As String, defaultName As String, title As String, filter As String, defaultExt As String) As String
            Using dlg As New SaveFileDialog()
                dlg.InitialDirectory = LocalPath(folder)
                dlg.FileName = defaultName
                dlg.Title = title
                dlg.Filter = filter
                dlg.DefaultExt = If(defaultExt, "").TrimStart("."c).Replace("*", "")
                dlg.AddExtension = dlg.DefaultExt <> ""
                If dlg.ShowDialog() = DialogResult.OK Then Return dlg.FileName
            End Using
            Return ""
        End Function

        ''' <summary>A new, unused file name in folder (the folder is created).</summary>
        Public Shared Function TempFileGetName(folder As String, prefix As String, ext As String) As String
            SwDirectory.DirectoryEnsureExists(folder)
            Dim name As String
            Do
                name = FileSpecWithTrailingSlash(folder) & prefix & DateTime.Now.ToString("yyyyMMddHHmmssfff") & If(ext = "" OrElse ext.StartsWith("."), ext, "." & ext)
            Loop While FileExists(name)
            Return name
        End Function

        Public Shared Function ApplicationPath(Optional trailingSlash As Boolean = False) As String
            Dim entry As Assembly = Assembly.GetEntryAssembly()
            Dim folder As String = If(entry Is Nothing, AppDomain.CurrentDomain.BaseDirectory, System.IO.Path.GetDirectoryName(entry.Location))
            Return FileSpecWithTrailingSlash(folder, trailingSlash)
        End Function

        Public Shared ReadOnly Property ApplicationPathWithTrailingSlash As String
            Get
                Return ApplicationPath(True)
            End Get
        End Property

        Public Shared Function AppSetting(key As String, dflt As String) As String
            Dim value As String = ConfigurationManager.AppSettings(key)
            Return If(value, dflt)
        End Function

    End Class

    Public Class SwDirectory

        Public Shared Function DirectoryEnsureExists(path As String) As String
            Try
                If Not String.IsNullOrEmpty(path) Then System.IO.Directory.CreateDirectory(SwFile.LocalPath(path))
                Return ""
            Catch ex As Exception
                Return ex.Message
            End Try
        End Function

        Public Shared Function DirectoryExists(path As String) As Boolean
            Return Not String.IsNullOrEmpty(path) AndAlso System.IO.Directory.Exists(SwFile.LocalPath(path))
        End Function

        Public Shared Function DirectoryGetFilesAsList(path As String, pattern As String, Optional ByRef strError As String = "") As List(Of String)
            strError = ""
            Try
                Return System.IO.Directory.GetFiles(SwFile.LocalPath(path), If(String.IsNullOrEmpty(pattern), "*", pattern)).OrderBy(Function(f) f).ToList()
            Catch ex As Exception
                strError = ex.Message
                Return New List(Of String)
            End Try
        End Function

        ''' <summary>Copies a folder with its subfolders, replacing existing files.</summary>
        Public Shared Function DirectoryCopy(src As String, dest As String, Optional b As Boolean = False, Optional s As String = "", Optional o As Object = Nothing) As String
            Try
                Dim source As String = SwFile.LocalPath(src), target As String = SwFile.LocalPath(dest)
                System.IO.Directory.CreateDirectory(target)
                For Each f As String In System.IO.Directory.GetFiles(source)
                    System.IO.File.Copy(f, System.IO.Path.Combine(target, System.IO.Path.GetFileName(f)), True)
                Next
                For Each d As String In System.IO.Directory.GetDirectories(source)
                    Dim err As String = DirectoryCopy(d, System.IO.Path.Combine(target, System.IO.Path.GetFileName(d)))
                    If err <> "" Then Return err
                Next
                Return ""
            Catch ex As Exception
                Return ex.Message
            End Try
        End Function

    End Class

    Public Class SwShell
        Public Shared Function GetAllUsersApplicationDataPath() As String
            Return Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)
        End Function
    End Class

    ''' <summary>An INI file: [Section] lines and Key=Value lines. Every read reads the file, every write rewrites it.</summary>
    Public Class SwIniFile

        Public Sub New(strFileName As String)
            FileName = strFileName
        End Sub

        Public ReadOnly Property FileName As String

        Private Function ReadLines() As List(Of String)
            If Not SwFile.FileExists(FileName) Then Return New List(Of String)
            Return System.IO.File.ReadAllLines(SwFile.LocalPath(FileName)).ToList()
        End Function

        ' Index of the entry line for section/key, and of the section header (-1 when missing).
        Private Shared Function Find(lines As List(Of String), section As String, key As String, ByRef sectionAt As Integer) As Integer
            sectionAt = -1
            Dim inSection As Boolean = False
            For i As Integer = 0 To lines.Count - 1
                Dim line As String = lines(i).Trim()
                If line.StartsWith("[") AndAlso line.EndsWith("]") Then
                    inSection = String.Equals(line.Substring(1, line.Length - 2).Trim(), section, StringComparison.OrdinalIgnoreCase)
                    If inSection Then sectionAt = i
                ElseIf inSection Then
                    Dim eq As Integer = line.IndexOf("="c)
                    If eq > 0 AndAlso String.Equals(line.Substring(0, eq).Trim(), key, StringComparison.OrdinalIgnoreCase) Then Return i
                End If
            Next
            Return -1
        End Function

        Public Function EntryExists(section As String, key As String) As Boolean
            Dim sectionAt As Integer
            Return Find(ReadLines(), section, key, sectionAt) >= 0
        End Function

        Public Function ReadEntry(section As String, key As String, Optional dflt As String = "", Optional b As Boolean = False) As String
            Dim lines As List(Of String) = ReadLines()
            Dim sectionAt As Integer
            Dim i As Integer = Find(lines, section, key, sectionAt)
            If i < 0 Then Return dflt
            Dim line As String = lines(i)
            Return line.Substring(line.IndexOf("="c) + 1).Trim()
        End Function

        Public Sub WriteEntry(section As String, key As String, value As String)
            Dim lines As List(Of String) = ReadLines()
            Dim sectionAt As Integer
            Dim i As Integer = Find(lines, section, key, sectionAt)
            Dim entry As String = key & "=" & If(value, "").Replace(vbCr, " ").Replace(vbLf, " ")
            If i >= 0 Then
                lines(i) = lines(i).Substring(0, lines(i).IndexOf("="c)).Trim() & entry.Substring(key.Length)
            ElseIf sectionAt >= 0 Then
                ' After the last non-blank line of the section.
                Dim at As Integer = sectionAt + 1
                While at < lines.Count AndAlso Not lines(at).Trim().StartsWith("[")
                    at += 1
                End While
                While at > sectionAt + 1 AndAlso lines(at - 1).Trim() = ""
                    at -= 1
                End While
                lines.Insert(at, entry)
            Else
                If lines.Count > 0 AndAlso lines(lines.Count - 1).Trim() <> "" Then lines.Add("")
                lines.Add("[" & section & "]")
                lines.Add(entry)
            End If
            Dim folder As String = System.IO.Path.GetDirectoryName(System.IO.Path.GetFullPath(SwFile.LocalPath(FileName)))
            System.IO.Directory.CreateDirectory(folder)
            System.IO.File.WriteAllLines(SwFile.LocalPath(FileName), lines)
        End Sub

        Public Function ReadBoolean(section As String, key As String, dflt As Boolean) As Boolean
            Dim value As String = ReadEntry(section, key, "")
            If value = "" Then Return dflt
            Dim b As Boolean
            If Boolean.TryParse(value, b) Then Return b
            Dim n As Integer
            If Integer.TryParse(value, n) Then Return n <> 0
            Return dflt
        End Function

        Public Function ReadInteger(section As String, key As String, dflt As Integer) As Integer
            Return Types.SwInteger.Parse(ReadEntry(section, key, ""), dflt)
        End Function

        Public Function ReadDouble(section As String, key As String, dflt As Double) As Double
            Return Types.SwDouble.Parse(ReadEntry(section, key, ""), dflt)
        End Function

        Public Function ReadDetailedEntry(section As String, key As String, dflt As String) As String
            Return ReadEntry(section, key, dflt)
        End Function

        Public Sub WriteDetailedEntry(section As String, key As String, value As String)
            WriteEntry(section, key, value)
        End Sub

    End Class

    Public Class SwFileInfo
        Public Property FileName As String
        Public Property FileSize As Long
        Public Property LastModifiedDate As DateTime
    End Class

    ''' <summary>A zip archive that is complete on disk after every call.</summary>
    Public Class SwZipFile

        Private zipPath As String

        Public Function ZipCreate(path As String) As String
            Try
                zipPath = SwFile.LocalPath(path)
                If System.IO.File.Exists(zipPath) Then System.IO.File.Delete(zipPath)
                Using ZipFile.Open(zipPath, ZipArchiveMode.Create)
                End Using
                Return ""
            Catch ex As Exception
                Return ex.Message
            End Try
        End Function

        Public Function ZipAddFile(path As String, Optional b As Boolean = False) As String
            If zipPath Is Nothing Then Return "No zip file created."
            Try
                Using archive As ZipArchive = ZipFile.Open(zipPath, ZipArchiveMode.Update)
                    Dim name As String = SwFile.FileSpecFileName(path)
                    Dim existing As ZipArchiveEntry = archive.GetEntry(name)
                    If existing IsNot Nothing Then existing.Delete()
                    archive.CreateEntryFromFile(SwFile.LocalPath(path), name)
                End Using
                Return ""
            Catch ex As Exception
                Return ex.Message
            End Try
        End Function

    End Class

    ''' <summary>A label, a text box holding a file name and a Browse button that opens a file dialog.</summary>
    Public Class FileNameBrowser
        Inherits UserControl

        Private ReadOnly lbl As New Label With {.AutoSize = True, .Dock = DockStyle.Left, .TextAlign = ContentAlignment.MiddleLeft, .Text = "File Name:"}
        Private ReadOnly txt As New TextBox With {.Dock = DockStyle.Fill}
        Private ReadOnly btn As New Button With {.Dock = DockStyle.Right, .Text = "Browse...", .Width = 75}

        Public Sub New()
            Controls.Add(txt)
            Controls.Add(btn)
            Controls.Add(lbl)
            Height = 23
            AddHandler btn.Click, AddressOf Browse
        End Sub

        Public Property AllowDirectEntry As Boolean
            Get
                Return Not txt.ReadOnly
            End Get
            Set(value As Boolean)
                txt.ReadOnly = Not value
            End Set
        End Property

        Public Property CheckFileExists As Boolean = True
        Public Property FolderName As String = ""
        Public Property OpenDialogFilter As String = ""
        Public Property OpenDialogTitle As String = ""

        Public Property FileName As String
            Get
                Return txt.Text
            End Get
            Set(value As String)
                txt.Text = value
            End Set
        End Property

        Public Property LabelText As String
            Get
                Return lbl.Text
            End Get
            Set(value As String)
                lbl.Text = value
            End Set
        End Property

        Private Sub Browse(sender As Object, e As EventArgs)
            Using dlg As New OpenFileDialog()
                dlg.Title = OpenDialogTitle
                dlg.Filter = OpenDialogFilter
                dlg.CheckFileExists = CheckFileExists
                Dim folder As String = If(FileName <> "", SwFile.FileSpecPath(FileName), FolderName)
                If folder <> "" Then dlg.InitialDirectory = SwFile.LocalPath(folder)
                If dlg.ShowDialog(Me) = DialogResult.OK Then FileName = dlg.FileName
            End Using
        End Sub

    End Class

    ''' <summary>A label, a text box holding a folder, a Browse button (and optionally a Clear button).</summary>
    Public Class FolderNameBrowser
        Inherits UserControl

        Public Event FolderNameChanged As EventHandler

        Private ReadOnly lbl As New Label With {.AutoSize = True, .Dock = DockStyle.Left, .TextAlign = ContentAlignment.MiddleLeft, .Text = "Folder:"}
        Private ReadOnly txt As New TextBox With {.Dock = DockStyle.Fill, .ReadOnly = True}
        Private ReadOnly btn As New Button With {.Dock = DockStyle.Right, .Text = "Browse...", .Width = 75}
        Private ReadOnly btnClear As New Button With {.Dock = DockStyle.Right, .Text = "Clear", .Width = 50, .Visible = False}

        Public Sub New()
            Controls.Add(txt)
            Controls.Add(btnClear)
            Controls.Add(btn)
            Controls.Add(lbl)
            Height = 23
            AddHandler btn.Click, AddressOf Browse
            AddHandler btnClear.Click, Sub() SetByUser("")
            ' Only the user's changes raise FolderNameChanged, not FolderName set in code.
            AddHandler txt.TextChanged, Sub() If txt.Focused Then RaiseEvent FolderNameChanged(Me, EventArgs.Empty)
        End Sub

        Public Property OpenDialogTitle As String = ""
        Public Property DefaultRootFolderName As String = ""

        Public Property FolderName As String
            Get
                Return txt.Text
            End Get
            Set(value As String)
                txt.Text = value
            End Set
        End Property

        Public Property LabelText As String
            Get
                Return lbl.Text
            End Get
            Set(value As String)
                lbl.Text = value
            End Set
        End Property

        Public Property BrowseButtonText As String
            Get
                Return btn.Text
            End Get
            Set(value As String)
                btn.Text = value
            End Set
        End Property

        Public Property EnableFolderNameEdit As Boolean
            Get
                Return Not txt.ReadOnly
            End Get
            Set(value As Boolean)
                txt.ReadOnly = Not value
            End Set
        End Property

        Public Property ShowClearButton As Boolean
            Get
                Return btnClear.Visible
            End Get
            Set(value As Boolean)
                btnClear.Visible = value
            End Set
        End Property

        Private Sub Browse(sender As Object, e As EventArgs)
            Using dlg As New FolderBrowserDialog()
                dlg.Description = OpenDialogTitle
                Dim start As String = If(FolderName <> "", FolderName, DefaultRootFolderName)
                If start <> "" Then dlg.SelectedPath = SwFile.LocalPath(start)
                If dlg.ShowDialog(Me) = DialogResult.OK Then SetByUser(dlg.SelectedPath)
            End Using
        End Sub

        Private Sub SetByUser(folder As String)
            If folder = FolderName Then Return
            FolderName = folder
            RaiseEvent FolderNameChanged(Me, EventArgs.Empty)
        End Sub

    End Class

End Namespace
