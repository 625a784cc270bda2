Partial Class frmSelectKeys
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents Label2 As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmSelectKeys))
        Me.cboSourceKeys = New System.Windows.Forms.ComboBox
        Me.cboTargetKeys = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmdProceed = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'cboSourceKeys
        '
        Me.cboSourceKeys.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSourceKeys.Location = New System.Drawing.Point(8, 24)
        Me.cboSourceKeys.Name = "cboSourceKeys"
        Me.cboSourceKeys.Size = New System.Drawing.Size(288, 21)
        Me.cboSourceKeys.Sorted = True
        Me.cboSourceKeys.TabIndex = 0
        '
        'cboTargetKeys
        '
        Me.cboTargetKeys.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTargetKeys.Location = New System.Drawing.Point(8, 72)
        Me.cboTargetKeys.Name = "cboTargetKeys"
        Me.cboTargetKeys.Size = New System.Drawing.Size(288, 21)
        Me.cboTargetKeys.Sorted = True
        Me.cboTargetKeys.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Source Key :"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 16)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Target Key :"
        '
        'cmdProceed
        '
        Me.cmdProceed.Location = New System.Drawing.Point(136, 104)
        Me.cmdProceed.Name = "cmdProceed"
        Me.cmdProceed.TabIndex = 4
        Me.cmdProceed.Text = "Proceed"
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(224, 104)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.TabIndex = 5
        Me.cmdCancel.Text = "Cancel"
        '
        'frmSelectKeys
        '
        Me.AcceptButton = Me.cmdProceed
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(306, 136)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdProceed)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cboTargetKeys)
        Me.Controls.Add(Me.cboSourceKeys)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSelectKeys"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "  Select Keys"
        Me.ResumeLayout(False)

    End Sub

#End Region

    Friend WithEvents cboSourceKeys As System.Windows.Forms.ComboBox
    Friend WithEvents cmdProceed As System.Windows.Forms.Button
    Friend WithEvents cboTargetKeys As System.Windows.Forms.ComboBox
    Friend WithEvents cmdCancel As System.Windows.Forms.Button

End Class
