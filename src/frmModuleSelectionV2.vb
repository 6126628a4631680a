' Lets the user pick a module by clicking one of six labels, records the matching part selection
' type in PartSelectionType, and closes the form. Initialize must run before the labels respond,
' because it attaches the shared click handler. After the form closes, the caller reads
' PartSelectionType and ExitOnClose.
Imports Aldenor.Windows.Forms

Public Class frmModuleSelectionV2

    ''' <summary>
    ''' Stays True unless a module label is clicked; lnk_Click sets it False just before closing, so
    ''' a chosen module can be told apart from a dismissed form.
    ''' </summary>
    Public ExitOnClose As Boolean = True
    Public Property PartSelectionType As DalvirixPartSelectionType

    Public Sub Initialize()

        DalvirixTextTranslations.LoadTextTranslationsForControl(Me, "")

        Dim lblList As New List(Of Control)

        lblList.Add(lblDamperModule)
        lblList.Add(lblPipingModule)
        lblList.Add(lblExportBuilder)
        lblList.Add(lblQuickQuoteModule)
        lblList.Add(lblRetrofitModule)
        lblList.Add(lblValveModule)

        ' Calling Initialize twice would attach lnk_Click twice to each label, so one click would
        ' run the handler twice.
        For Each lbl In lblList

            AddHandler lbl.Click, AddressOf lnk_Click
            lbl.Enabled = True

        Next

    End Sub

    Private Sub lnk_Click(sender As Object, e As EventArgs)

        ' The cast requires every sender to be a Label, or it throws InvalidCastException.
        Dim parentLabel As Label = DirectCast(sender, Label)

        ' Cases match on control names, so two labels sharing a Name would both take the first
        ' matching case.
        Select Case parentLabel.Name

            Case lblDamperModule.Name

                PartSelectionType = DalvirixPartSelectionType.DamperActuator

            Case lblPipingModule.Name

                PartSelectionType = DalvirixPartSelectionType.PipingPackage

            Case lblRetrofitModule.Name

                PartSelectionType = DalvirixPartSelectionType.RetroFit

            Case lblValveModule.Name

                PartSelectionType = DalvirixPartSelectionType.WaterAssembly

            ' boolUseSensorSelector is set True just below, so this area selects Sensor and closes the form.
            Case lblExportBuilder.Name

                Dim boolUseSensorSelector As Boolean = True

                If boolUseSensorSelector Then
                    PartSelectionType = DalvirixPartSelectionType.Sensor
                Else

                    PartSelectionType = DalvirixPartSelectionType.ExportBuilder

                    Dim frmEB As New frmExportBuilder

                    SwForm.HourglassOn(Me)
                    frmEB.Initialize()
                    SwForm.HourglassOff(Me)
                    frmEB.ShowDialog()
                    Exit Sub

                End If

            Case lblQuickQuoteModule.Name

                PartSelectionType = DalvirixPartSelectionType.QuickQuote

        End Select

        ' A label whose name matches no case still closes the form, leaving PartSelectionType
        ' unchanged.
        ExitOnClose = False
        Me.Close()


    End Sub

    Private Sub lnk_MouseEnter(sender As Object, e As EventArgs)

        Dim lnk As LinkLabel = DirectCast(sender, LinkLabel)

        lnk.LinkColor = Color.Orange

    End Sub

    Private Sub lnk_MouseLeave(sender As Object, e As EventArgs)

        Dim lnk As LinkLabel = DirectCast(sender, LinkLabel)

        lnk.LinkColor = Color.White

    End Sub


    Private Sub lnkDalvirixWebsite_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkDalvirixWebsite.LinkClicked

        Try

            System.Diagnostics.Process.Start("http://www.vendor.example")

        Catch ex As Exception

            ' Only the exception message is shown, and the form stays open.
            SwMessageBox.ShowError(ex.Message)

        End Try

    End Sub

End Class
