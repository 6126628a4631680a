''' <summary>
''' Dialog for editing a semicolon-separated tag list as one tag per line, showing how the tag count
''' compares with an expected quantity. Initialize fills both boxes, TextChanged recounts and
''' recolours on every edit, and after OK or Cancel closes the form the caller reads GetTag.
''' </summary>
Public Class frmEditTags

  Private mvarQty As Integer

  Public Sub Initialize(ByVal intQty As Integer, ByVal strTags As String)
    DalvirixTextTranslations.LoadTextTranslationsForControl(Me, "")
    ' Qty is set before txtTags is filled because assigning txtTags.Text raises TextChanged, which
    ' reads Qty to colour both boxes.
    Me.Qty = intQty
    Me.txtQuantity.Text = intQty.ToString()

    Dim strTagsRevised As String = String.Empty
    Dim tags As String() = strTags.Split(New Char() {CType(";", Char)})
    For Each tag As String In tags
      ' Empty pieces are skipped and each kept tag ends with a newline, so "red;;blue" becomes
      ' "red" and "blue" on two lines.
      If tag <> String.Empty Then strTagsRevised += tag.Trim + vbNewLine
    Next
    Me.txtTags.Text = strTagsRevised
    If Me.txtTags.Text.Length > 0 Then Me.txtTags.Select(Me.txtTags.Text.Length, 0)
  End Sub

  Public Property Qty() As Integer
    Get
      Return mvarQty
    End Get
    Set(ByVal value As Integer)

      mvarQty = value
    End Set
  End Property

  Private Sub txtTags_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtTags.TextChanged
    ' Lines end in CR LF on Windows and in LF alone under Mono.
    Dim arrTags As String() = Me.txtTags.Text.Split(New String() {";", vbNewLine, vbLf}, StringSplitOptions.RemoveEmptyEntries)
    Dim intTagCount As Integer = arrTags.Length
    Me.txtTagCount.Text = intTagCount.ToString()

    Dim objStatusColour As Drawing.Color
    ' Green when the count equals Qty or is below two; with Qty 3, two tags turn Tomato while one
    ' tag stays green.
    If intTagCount = Me.Qty OrElse intTagCount < 2 Then
      objStatusColour = Drawing.Color.LightGreen
    Else
      objStatusColour = Drawing.Color.Tomato
    End If
    Me.txtQuantity.BackColor = objStatusColour
    Me.txtTagCount.BackColor = objStatusColour

  End Sub

  Public Function GetTag() As String
    ' Semicolons and either line ending all separate tags, so the lines "red" and "blue" come back
    ' as "red ; blue".
    Return String.Join(" ; ", Me.txtTags.Text.Split(New String() {";", vbNewLine, vbLf}, StringSplitOptions.RemoveEmptyEntries))
  End Function

  Private Sub btnOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOk.Click
    Me.DialogResult = System.Windows.Forms.DialogResult.OK
    Me.Close()
  End Sub

  Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
    Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    Me.Close()
  End Sub
End Class
