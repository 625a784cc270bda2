Public Class frmAbout

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#Region "Form Events"

    ''' <summary>
    ''' Displays information about the forms creator.
    ''' </summary>
    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        txtAbout.Text = "ScrambleIC (C) 2004 Bluefield Labs." & vbNewLine & vbNewLine & _
            "This program is provided AS-IS with no warrantee" & vbNewLine & _
            "of any kind.  Use at your own risk, and don't" & vbNewLine & _
            "complain to me if it breaks something." & vbNewLine & vbNewLine & _
            "However, I do take responsibility for building the" & vbNewLine & _
            "application, and you can get in touch with me if" & vbNewLine & _
            "you need help with it, want to give me props, or" & vbNewLine & _
            "even to make a donation.  =)" & vbNewLine & vbNewLine & _
            "Sam Rowe" & vbNewLine & _
            "sam.rowe@mail.example"

    End Sub

#End Region

#Region "Form Control"

    ''' <summary>
    ''' Closes the form.
    ''' </summary>
    ''' <remarks>We simply hide the form as its reload/display time (while small) may be
    ''' considerable, depending on your machine.</remarks>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Hide()

    End Sub

#End Region

End Class
