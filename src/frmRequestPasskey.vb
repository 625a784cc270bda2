Public Class frmRequestPasskey

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub cmdEnter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnter.Click
        ' Hiding instead of closing keeps the form alive, so the caller can still read txtPasskey.
        ' Setting DialogResult first ends the modal loop, so the calling window is enabled again.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Hide()
    End Sub

    ''' <summary>
    ''' This runs on every activation, so the caret is always back in the passkey box.
    ''' </summary>
    Private Sub frmRequestPasskey_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Me.txtPasskey.Focus()
    End Sub

End Class
