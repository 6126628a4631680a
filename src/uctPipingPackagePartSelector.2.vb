Partial Public Class uctPipingPackagePartSelector
    Inherits DalvirixPartSelector

    'Required by the Control Designer

    ''' <summary>
    ''' Field initializers run before InitializeComponent, so DalvirixGlobals.Current must be set
    ''' before this control is constructed.
    ''' </summary>
    Private BasePathPics As String = DalvirixGlobals.Current.ApplicationPath(True) & "Resources\Piping\PipingComponentPieces\"
    Private BasePathPDF As String = DalvirixGlobals.Current.ApplicationPath(True) & "Resources\Piping\PDFs\"

    Private mvarComboItemsCoilSize As List(Of PipingComboItem) = New List(Of PipingComboItem)
    Private mvarComboItemsRunOutPipeSize As List(Of PipingComboItem) = New List(Of PipingComboItem)
    Private mvarComboItemsValveSize As List(Of PipingComboItem) = New List(Of PipingComboItem)

    Private mvarHoseAdjustment As Integer = 0
    Private mvarSizeHashx As Hashtable = New Hashtable()

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Overrides ReadOnly Property PartSelectionType As DalvirixPartSelectionType
        Get
            Return DalvirixPartSelectionType.PipingPackage
        End Get
    End Property

    'Control overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes sure the base control is disposed even if disposing the components throws.
        Try
            ' When disposing is False, other managed objects must not be touched.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
