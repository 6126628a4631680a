' Stand-in for Microsoft.Office.Interop.Outlook (Application, MailItem, Attachments): Display writes the mail as an
' unsent .eml draft (MIME, base64 attachments) to the temp folder and hands it to the desktop's mail program.
Imports System.Text

Namespace Global.Microsoft.Office.Interop.Outlook

    Public Enum OlItemType As Integer
        olMailItem = 0
    End Enum

    Public Class Application
        Public Function CreateItem(ItemType As OlItemType) As Object
            ' Only mail items are made here, unlike Outlook, which also creates appointments,
            ' contacts, tasks and other items from OlItemType values this enum does not have.
            If ItemType <> OlItemType.olMailItem Then Throw New System.Runtime.InteropServices.COMException("Only mail items can be created.")
            Return New MailItem()
        End Function
    End Class

    Public Class MailItem
        Public Property [To] As String = ""
        Public Property Subject As String = ""
        Public ReadOnly Property Attachments As New Attachments()

        ''' <summary>The .eml file the last Display wrote.</summary>
        Public Property FileName As String

        ''' <summary>
        ''' Modal is ignored and no Outlook window opens: the draft is passed to the desktop's mail
        ''' program and the call returns at once, whereas Outlook with Modal True waits until the
        ''' mail window is closed.
        ''' </summary>
        Public Sub Display(Optional Modal As Object = Nothing)
            Dim strBoundary = "----=_Part_" & Guid.NewGuid().ToString("N")
            Dim sb As New StringBuilder()
            sb.Append("X-Unsent: 1" & vbCrLf)
            sb.Append("To: " & [To] & vbCrLf)
            sb.Append("Subject: " & EncodeHeader(Subject) & vbCrLf)
            sb.Append("Date: " & DateTime.Now.ToString("ddd, dd MMM yyyy HH:mm:ss ", Globalization.CultureInfo.InvariantCulture) & DateTime.Now.ToString("zzz").Replace(":", "") & vbCrLf)
            sb.Append("MIME-Version: 1.0" & vbCrLf)
            sb.Append("Content-Type: multipart/mixed; boundary=""" & strBoundary & """" & vbCrLf & vbCrLf)
            For Each a As Attachment In Attachments
                sb.Append("--" & strBoundary & vbCrLf)
                sb.Append("Content-Type: application/octet-stream; name=""" & EncodeHeader(a.FileName) & """" & vbCrLf)
                sb.Append("Content-Transfer-Encoding: base64" & vbCrLf)
                sb.Append("Content-Disposition: attachment; filename=""" & EncodeHeader(a.FileName) & """" & vbCrLf & vbCrLf)
                sb.Append(Base64Lines(a.Content))
            Next
            sb.Append("--" & strBoundary & "--" & vbCrLf)

            Dim strName = New String(If(Subject = "", "Mail", Subject).Select(Function(ch) If("\/:*?""<>|#".IndexOf(ch) >= 0 OrElse AscW(ch) < 32, "_"c, ch)).ToArray())
            FileName = System.IO.Path.Combine(System.IO.Path.GetTempPath(), strName & " " & DateTime.Now.ToString("yyyyMMdd-HHmmss-fff") & ".eml")
            System.IO.File.WriteAllText(FileName, sb.ToString(), New UTF8Encoding(False))
            Try
                Process.Start(New ProcessStartInfo("xdg-open", """" & FileName & """") With {.UseShellExecute = False})
            Catch
            End Try
        End Sub

        ''' <summary>RFC 2047 encoded-word for text that is not plain ASCII.</summary>
        Private Shared Function EncodeHeader(s As String) As String
            If s.All(Function(ch) AscW(ch) >= 32 AndAlso AscW(ch) < 127) Then Return s
            Return "=?utf-8?B?" & Convert.ToBase64String(Encoding.UTF8.GetBytes(s)) & "?="
        End Function

        Private Shared Function Base64Lines(b As Byte()) As String
            Dim s = Convert.ToBase64String(b)
            Dim sb As New StringBuilder()
            For i = 0 To s.Length - 1 Step 76
                sb.Append(s.Substring(i, Math.Min(76, s.Length - i)) & vbCrLf)
            Next
            Return sb.ToString()
        End Function
    End Class

    Public Class Attachments
        Implements IEnumerable

        Private ReadOnly _list As New List(Of Attachment)

        Public ReadOnly Property Count As Integer
            Get
                Return _list.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(Index As Object) As Attachment
            Get
                Return _list(CInt(Index) - 1)
            End Get
        End Property

        ''' <summary>Reads the file now: its content goes with the mail even if the file is deleted before Display.</summary>
        Public Function Add(Source As Object) As Attachment
            Dim strPath = Global.Microsoft.Office.Interop.Excel.Paths.LocalPath(CStr(Source))
            Dim a As New Attachment(System.IO.Path.GetFileName(strPath), System.IO.File.ReadAllBytes(strPath))
            _list.Add(a)
            Return a
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _list.GetEnumerator()
        End Function
    End Class

    Public Class Attachment
        Friend ReadOnly Content As Byte()

        Friend Sub New(strFileName As String, bytes As Byte())
            FileName = strFileName
            Content = bytes
        End Sub

        Public ReadOnly Property FileName As String
    End Class

End Namespace
