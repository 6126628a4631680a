' Looks up a part's list price as of a chosen date and shows it on the form. The click handler
' checks the input, then GetPriceRecord fetches the newest PriceList row that is active by that
' date, reporting failures through its ByRef error string rather than by exceptions.
Imports Aldenor

Public Class frmCheckPrice

    Private Sub btnCheckPrice_Click(sender As System.Object, e As System.EventArgs) Handles btnCheckPrice.Click
        If Me.txtPartNumber.Text = String.Empty Then
            DalvirixMessageBox.ShowWarning("Please enter in a part number")
        Else
            Dim strError As String = String.Empty
            Dim dr As DataRow = GetPriceRecord(Me.txtPartNumber.Text, Me.dateActive.Value, strError)
            If strError <> String.Empty Then
                DalvirixMessageBox.ShowError(strError)
            Else
                ' The C2 format gives currency with two decimals in the current culture, so 12.5
                ' shows as $12.50 under US settings.
                Me.txtPrice.Text = Aldenor.Data.SwDataRow.GetDoubleValue(dr, "ListPrice", 0.0, 0.0).ToString("C2")
                Me.txtActiveDate.Text = Aldenor.Data.SwDataRow.GetDateValue(dr, "ActiveDate").ToShortDateString()
            End If
        End If

    End Sub

    Function GetPriceRecord(ByVal strMfgPartNumber As String, ByVal dt As DateTime, ByRef strError As String) As DataRow


        ' Sorting ActiveDate descending under TOP 1 picks the latest price not after dt; with rows
        ' active in January and March, a February date returns the January row.
        Dim strSql As String = "SELECT TOP 1 * FROM PriceList WHERE MfgPartNumber = " & Types.SwString.StrSql(strMfgPartNumber) & " AND ActiveDate <= " & Types.SwString.StrSqlDate(dt, True) & " ORDER BY ActiveDate DESC"
        Dim dt2 As DataTable = DalvirixGlobals.Current.DalvirixConnection.ExecuteDataTable(strSql, strError)

        ' Every failure path returns Nothing with strError set, so callers must check strError
        ' before touching the row.
        If strError <> String.Empty Then
            Return Nothing
        End If


        If dt2.Rows.Count > 1 Then
            strError = "More than one record exists for this combination"
            Return Nothing
        ElseIf dt2.Rows.Count = 0 Then
            strError = "There are no price records for this combination"
            Return Nothing
        Else
            Return dt2.Rows(0)

        End If


    End Function
End Class
