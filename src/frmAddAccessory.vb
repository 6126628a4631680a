Imports Aldenor.Data

''' <summary>
''' Dialog that lists accessories as checkable rows, each tagged with its source DataRow. It can be
''' set up in two ways. Initialize works for an existing schedule row and pre-checks its current
''' accessories. InitializeForRetrofitReplacementTable works for a retrofit part that does not exist
''' yet. On Add, the checked rows go to SRow.UpdateAccessoriesList.
''' </summary>
Public Class frmAddAccessory

    Public Property SRow As ScheduleRow
    Private Property ScheduleTableName As ScheduleTableName

    ''' <summary>
    ''' Set only by InitializeForRetrofitReplacementTable. When set, btnAdd first creates the
    ''' retrofit row through RetrofitDataManager and only then attaches the accessories.
    ''' </summary>
    Private Property AddRetrofitWithAccessories As Boolean = False
    Private Property RetrofitDataRow As DataRow
    Private Property RetrofitDataManager As ScheduleDataManager

    Public Sub Initialize(sRow As ScheduleRow, intRegion As DalvirixRegion, tabName As String)

        colPartNumber.Name = "colPartNumber"
        colDescription.Name = "colDescription"
        colPrice.Name = "colPrice"
        LoadTextTranslationsForControl(Me)

        Dim dt As DataTable = Nothing
        If sRow.ScheduleName = ScheduleTableName.Retrofit Then
            dt = ScheduleRow.GetRetrofitAccessories(sRow)
        Else
            dt = ScheduleRow.GetAccessories(sRow.ValveMfgPartNumber, sRow.ActuatorMfgPartNumber, sRow.ActuatorProductLine, sRow, sRow.ScheduleName)
        End If
        ' Returning here happens before any column is removed and before SRow is assigned.
        If dt Is Nothing Then Exit Sub

        Dim lst As ScheduleRowList = sRow.GetCurrentAccessories

        'Disable buttons until an item is selected
        btnViewPdf.Enabled = False

        'Remove columns if EU
        If intRegion = DalvirixRegion.EU Then
            ' In the EU the datasheet and price columns go. The loop below also skips those
            ' sub-items, so the column order and the sub-item order stay aligned.
            lvAccessories.Columns.Remove(colDatasheet)
            lvAccessories.Columns.Remove(colPrice)
            btnViewPdf.Visible = False
        End If

        ' The three delivery, recommended and optional columns only apply to sensor schedules.
        If sRow.ScheduleName <> ScheduleTableName.Sensors Then
            lvAccessories.Columns.Remove(colIncludedInDelivery)
            lvAccessories.Columns.Remove(colRecommended)
            lvAccessories.Columns.Remove(colOptional)
        End If

        ' Sub-items are added in column order: description, then datasheet and price unless EU,
        ' then the three sensor flags. For example, a non-EU sensor row has the part number text
        ' plus five sub-items.
        For Each dr As DataRow In dt.Rows
            Dim lvi As New ListViewItem(SwDataRow.GetStringValue(dr, "MfgPartNumber"))
            ' The description column is picked per language by appending Current.Language to
            ' "Description".
            lvi.SubItems.Add(SwDataRow.GetStringValue(dr, "Description" & Current.Language.ToString))
            If intRegion <> DalvirixRegion.EU Then
                lvi.SubItems.Add(SwDataRow.GetStringValue(dr, "Datasheet"))
                lvi.SubItems.Add(SwDataRow.GetStringValue(dr, "Price"))
            End If
            If sRow.ScheduleName = ScheduleTableName.Sensors Then
                lvi.SubItems.Add(SwDataRow.GetStringValue(dr, "AccessoryIncludedInDelivery"))
                lvi.SubItems.Add(SwDataRow.GetStringValue(dr, "AccessoryRecommended"))
                lvi.SubItems.Add(SwDataRow.GetStringValue(dr, "AccessoryOptional"))
            End If
            ' The Tag keeps the DataRow so that UpdateAccessories can pass the original rows back.
            lvi.Tag = dr

            ' An item is pre-checked when its part number is already among the row's current
            ' accessories.
            lvi.Checked = lst.FindByRowMfgPartNumber(lvi.Text) IsNot Nothing
            lvAccessories.Items.Add(lvi)
        Next

        Me.SRow = sRow

    End Sub

    ''' <summary>
    ''' Retrofit mode removes every optional column, leaving only part number and description.
    ''' Nothing is pre-checked, and SRow stays unset until Add creates the part.
    ''' </summary>
    Public Sub InitializeForRetrofitReplacementTable(rowRetrofit As DataRow, dataManager As ScheduleDataManager)

        AddRetrofitWithAccessories = True

        btnViewPdf.Visible = False
        lvAccessories.Columns.Remove(colDatasheet)
        lvAccessories.Columns.Remove(colPrice)
        lvAccessories.Columns.Remove(colIncludedInDelivery)
        lvAccessories.Columns.Remove(colRecommended)
        lvAccessories.Columns.Remove(colOptional)

        colPartNumber.Name = "colPartNumber"
        colDescription.Name = "colDescription"
        colPrice.Name = "colPrice"
        LoadTextTranslationsForControl(Me)
        btnAdd.AutoSize = True
        btnAdd.Text = GetText("btnAddRetrofitWithAccessories")

        Dim dt As DataTable = Nothing
        dt = ScheduleRow.GetRetrofitAccessoriesWithoutRow(rowRetrofit)

        If dt Is Nothing Then Exit Sub

        'Save original retrofit
        Me.RetrofitDataRow = rowRetrofit
        Me.RetrofitDataManager = dataManager

        For Each dr As DataRow In dt.Rows
            Dim lvi As New ListViewItem(SwDataRow.GetStringValue(dr, "MfgPartNumber"))
            lvi.SubItems.Add(SwDataRow.GetStringValue(dr, "Description" & Current.Language.ToString))
            lvi.Tag = dr
            lvAccessories.Items.Add(lvi)
        Next

    End Sub

    Private Sub btnAdd_Click(sender As Object, e As System.EventArgs) Handles btnAdd.Click

        DialogResult = System.Windows.Forms.DialogResult.OK
        If AddRetrofitWithAccessories Then
            Dim errStr As String = String.Empty
            ' The new row returned by AddRetrofitPart replaces SRow, so UpdateAccessories attaches
            ' the checked accessories to that new part.
            SRow = RetrofitDataManager.AddRetrofitPart(RetrofitDataRow, Nothing, errStr, 0)
        End If
        UpdateAccessories()

        Me.Close()

    End Sub

    Private Sub UpdateAccessories()

        ' Only checked items are passed on. With nothing checked, an empty list is sent.
        Dim lst As New List(Of DataRow)
        For Each lvi As ListViewItem In lvAccessories.CheckedItems
            lst.Add(DirectCast(lvi.Tag, DataRow))
        Next
        SRow.UpdateAccessoriesList(lst)

    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click

        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    Private Sub btnViewPdf_Click(sender As Object, e As System.EventArgs) Handles btnViewPdf.Click

        If lvAccessories.SelectedItems.Count = 0 Then
            Exit Sub
        End If

        Dim lvi As ListViewItem = lvAccessories.SelectedItems.Item(0)
        ' Index 2 is the datasheet column only in the non-EU layout. The button is hidden in the
        ' EU and retrofit layouts, where that index would hold something else.
        Dim PdfFilename As String = lvi.SubItems.Item(2).Text

        If PdfFilename <> String.Empty Then
            Current.ShowPdfFile(PdfFilename)
        End If

    End Sub

    Private Sub lvAccessories_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles lvAccessories.SelectedIndexChanged

        'Enable/disable buttons depending on what is selected
        btnViewPdf.Enabled = lvAccessories.SelectedItems.Count > 0

    End Sub

End Class
