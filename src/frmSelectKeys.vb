''' <summary>
''' Loads two string collections into a source and a target combo box and acts as a modal dialog
''' whose two buttons report OK or Cancel through DialogResult. Call Populate before showing it; it
''' throws when either collection is empty.
''' </summary>
Public Class frmSelectKeys

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Public Sub Populate(ByVal aPublic As Collection, ByVal aImported As Collection)
        Dim key As String
        Me.cboSourceKeys.Items.Clear()
        For Each key In aPublic
            Me.cboSourceKeys.Items.Add(key)
        Next
        Me.cboTargetKeys.Items.Clear()
        For Each key In aImported
            Me.cboTargetKeys.Items.Add(key)
        Next
        ' An empty list rejects index 0, so the failure becomes a message naming the empty folder;
        ' the source list is checked first.
        Try : Me.cboSourceKeys.SelectedIndex = 0
        Catch e As Exception
            Throw New Exception("There are no keys in your public key folder")
        End Try
        Try : Me.cboTargetKeys.SelectedIndex = 0
        Catch e As Exception
            Throw New Exception("There are no keys in your imported keys folder")
        End Try
    End Sub

    Private Sub cmdProceed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdProceed.Click
        ' On a dialog shown modally, setting DialogResult alone ends it.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub
End Class
