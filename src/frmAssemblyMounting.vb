''' <summary>
''' A modal two-choice dialog. The caller sets Message for the label text and ShowCancel for the
''' Compounded button's visibility. After showing the dialog, the caller reads DialogResult, which
''' is Yes for Mounted and No for Compounded. Control texts are loaded through
''' DalvirixTextTranslations when the form loads.
''' </summary>
Public Class frmAssemblyMounting

    Public Property Message As String
        Set(value As String)
            lblAssemblyMountingOption.Text = value
        End Set
        Get
            Return lblAssemblyMountingOption.Text
        End Get
    End Property

    ''' <summary>
    ''' Despite its name, this setting shows or hides the Compounded button, so hiding it leaves
    ''' Mounted as the only button choice.
    ''' </summary>
    Public Property ShowCancel As Boolean
        Set(value As Boolean)
            btnCompounded.Visible = value
        End Set
        Get
            Return btnCompounded.Visible
        End Get
    End Property


    Private Sub btnMounted_Click(sender As Object, e As EventArgs) Handles btnMounted.Click
        ' Closing the dialog from the title bar sets neither value, so the caller gets Cancel.
        Me.DialogResult = DialogResult.Yes
        Me.Close()
    End Sub

    Private Sub btnCompounded_Click(sender As Object, e As EventArgs) Handles btnCompounded.Click
        Me.DialogResult = DialogResult.No
        Me.Close()
    End Sub

    Private Sub frmAssemblyMounting_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DalvirixTextTranslations.LoadTextTranslationsForControl(Me, "")
    End Sub
End Class
