' Exports an Excel worksheet to a PDF file through a late-bound call, returning True on success
' and passing any exception message back through strError.
Imports Microsoft.Office.Interop.Excel

Public Class ExcelLateBinding

    Public Shared Function ExportExcelToPdf(ByVal xlSheet As Worksheet, ByVal strPdfFullPath As String, ByRef strError As String, ByVal boolOpenAfterPublish As Boolean) As Boolean
        Dim boolResult As Boolean = False
        Dim objSheet As Object = xlSheet
        Try
            objSheet.ExportAsFixedFormat([Type]:=0, Filename:=strPdfFullPath, Quality:=0, IncludeDocProperties:=True, IgnorePrintAreas:=False, OpenAfterPublish:=boolOpenAfterPublish)
            boolResult = True
        Catch ex As Exception
            ' strError is left unchanged on success, so callers should check the return value.
            strError = ex.Message
        End Try
        Return boolResult
    End Function

End Class
