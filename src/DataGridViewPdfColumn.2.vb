Public Class DataGridViewPdfColumn
    Inherits DataGridViewTextBoxColumn

    Public Delegate Function HasPdf(strValue As String) As Boolean
    Private Shared mvarPdfImage As Drawing.Image

    ''' <summary>
    ''' Loaded once and shared by all columns. While DalvirixGlobals.Current is Nothing it
    ''' returns Nothing and retries on the next access.
    ''' </summary>
    Public Shared ReadOnly Property PdfImage() As Drawing.Image
        Get
            If mvarPdfImage Is Nothing AndAlso Not DalvirixGlobals.Current Is Nothing Then
                mvarPdfImage = Bitmap.FromFile(DalvirixGlobals.Current.ApplicationPath(True) & "Resources\pdficon_small.png")
            End If
            Return mvarPdfImage
        End Get
    End Property

    Public Sub New()
        Me.CellTemplate = New DataGridVewPdfCell
        DirectCast(CellTemplate, DataGridVewPdfCell).PdfImage = PdfImage
    End Sub

    ''' <summary>
    ''' Set this before rows are added, since cells receive the delegate when they are cloned
    ''' from CellTemplate.
    ''' </summary>
    Public Sub SetPdfDelegate(ByVal fn As HasPdf)
        DirectCast(CellTemplate, DataGridVewPdfCell).HasPdfDelegate = fn
    End Sub

End Class
