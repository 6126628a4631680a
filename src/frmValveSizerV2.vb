' Declares the fields and lifetime plumbing of a Windows Forms window: menu items, link labels,
' buttons, picture boxes, a split container and custom group boxes and panels, plus a private
' project reference. The constructor builds the controls through InitializeComponent, and Dispose
' tears them down by releasing the component container before handing off to the base Form. The
' form implements IValveSizerForm, so callers can work with it through that interface rather than
' this concrete class.
Imports Aldenor.Data
Imports System.Net.Mail
Imports System.ComponentModel
Imports PdfSharp
Imports PdfSharp.Pdf
Imports Newtonsoft.Json


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmValveSizerV2
    Inherits System.Windows.Forms.Form
    Implements IValveSizerForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These controls are declared WithEvents, so any handler in this class that uses a Handles
    ''' clause is attached when a control is assigned to its field and moved over automatically if
    ''' the field is later reassigned.
    ''' </summary>
    Friend WithEvents mnuModuleActuatorRetrofit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lnkProjectInformation As System.Windows.Forms.LinkLabel
    Friend WithEvents mnuCustomerScheduleInformation As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpEfsNomenclature As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuModulePivEnergyModeling As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuModuleExportBuilder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuShippingEmail As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuShippingInfo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpCheckPrice As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents scPartsAndSchedule As System.Windows.Forms.SplitContainer
    Friend WithEvents pnlPartAndScheduleHolder As Aldenor.Dalvirix.DalvirixPanel
    Friend WithEvents grpProjectDetailsX As Aldenor.Dalvirix.SwGroupBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents SwGroupBox1 As Aldenor.Dalvirix.SwGroupBox
    Friend WithEvents btnSendEmail As System.Windows.Forms.Button
    Friend WithEvents btnSaveSap As System.Windows.Forms.Button
    Friend WithEvents btnSaveBel As System.Windows.Forms.Button
    Friend WithEvents btnSavePdf As System.Windows.Forms.Button
    Friend WithEvents btnSaveExcel As System.Windows.Forms.Button
    Friend WithEvents btnSaveFile As System.Windows.Forms.Button
    Friend WithEvents mnuModuleQuickQuote As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileIPortalExport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pbHome As System.Windows.Forms.PictureBox
    Friend WithEvents btnMediaDownload As System.Windows.Forms.Button
    Friend WithEvents mnuReferenceDocuments As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRefProductOverview As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRefWiringGuide As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRefMftOperationGuide As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRefMasterFormat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRefFirstSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuRefDamperApplicationsGuide As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRefElectronicPneumaticActuation As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRefMountingMethodsGuide As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRefSecondSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuRefValveApplicationsGuide As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRefValveSizingGuide As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRefAnsiStandards As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRefWaterGuidelines As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRefPivFlowVerification As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRefThirdSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuRefRetrofitActuatorSizingGuide As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRefValveRetrofitForms As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpTermsAndConditions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuModuleSensorSelector As System.Windows.Forms.ToolStripMenuItem

#Region " Properties "

    ''' <summary>
    ''' Holds the project the form works on; like any reference field it starts as Nothing, so code
    ''' that reads it before assignment must allow for that.
    ''' </summary>
    Private CurrentProject As DalvirixProject
#End Region

    ''' <summary>
    ''' InitializeComponent must run before anything else touches the controls, because until it
    ''' runs every WithEvents field above is Nothing and no Handles-based handler is connected.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally ensures the base Form still releases its window handle and child
        ' controls even if disposing the component container throws.
        Try
            ' Components are released only on an explicit Dispose (disposing True), not from
            ' finalization, and only when the designer actually created a container, since it may
            ' be Nothing.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base Form call runs last, after this class has released its own components.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
