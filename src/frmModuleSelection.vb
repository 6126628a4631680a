''' <summary>
''' Lets the user pick a part selection type by clicking one of three links. The shared handler maps
''' the clicked link's Name to a DalvirixPartSelectionType, clears ExitOnClose and closes the form.
''' Closing the form any other way leaves ExitOnClose True.
''' </summary>
Public Class frmModuleSelection
    Public Sub Initialize()
        Me.Icon = DalvirixGlobals.GetIcon(Me)
    End Sub

    Public Property PartSelectionType As DalvirixPartSelectionType

    Private Sub lnk_Click(sender As Object, e As EventArgs) Handles lnkValves.Click, lnkRetrofit.Click, lnkSensors.Click
        Dim lnk As LinkLabel = CType(sender, LinkLabel)

        Select Case lnk.Name
            Case lnkRetrofit.Name
                PartSelectionType = DalvirixPartSelectionType.RetroFit

            Case lnkValves.Name
                PartSelectionType = DalvirixPartSelectionType.WaterAssembly

            Case lnkSensors.Name
                PartSelectionType = DalvirixPartSelectionType.Sensor
        End Select

        ExitOnClose = False
        Me.Close()
    End Sub

    Public ExitOnClose As Boolean = True
End Class
