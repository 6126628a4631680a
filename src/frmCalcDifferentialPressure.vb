' Dialog converting a differential pressure between PSI and feet of head with the factor 2.31. The
' caller calls Initialize with a PSI value to fill the feet-of-head box, and the buttons set
' DialogResult. After OK, the caller reads ConvertedPsi to get the edited value back in PSI.
Imports Aldenor.Windows.Forms

Public Class frmCalcDifferentialPressure


    Public ReadOnly Property ConvertedPsi() As Double

        Get
            Dim dblFtHead As Double = 0

            ' Unparseable text leaves dblFtHead at 0, so 0 is returned; 23.1 ft gives 10 PSI.
            Double.TryParse(Me.txtFtHead.Text, dblFtHead)
            Return Math.Round(dblFtHead / 2.31, 2)
        End Get
    End Property

    Public Sub Initialize(ByVal dblDifferentialPressure As Double)
        'ft head per PSI
        'example water 62 deg
        '1 foot head = .433 lb/inIn Person
        Dim txtFtHeadWrapper As New SwTextboxWrapper(txtFtHead, SwTextboxWrapper.SwTextboxValidationType.Numeric, -1)
        ' For example, 10 PSI displays as 23.1.
        txtFtHead.Text = Math.Round(2.31 * dblDifferentialPressure, 2).ToString


    End Sub

    Private Sub btnTransferToForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTransferToForm.Click

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub
End Class
