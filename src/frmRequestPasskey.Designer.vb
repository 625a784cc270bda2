Partial Class frmRequestPasskey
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents txtPasskey As System.Windows.Forms.TextBox
    Friend WithEvents cmdEnter As System.Windows.Forms.Button

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmRequestPasskey))
        Me.txtPasskey = New System.Windows.Forms.TextBox
        Me.cmdEnter = New System.Windows.Forms.Button
        Me.cboDestinationKeys = New System.Windows.Forms.ComboBox
        Me.SuspendLayout()
        '
        'txtPasskey
        '
        Me.txtPasskey.Font = New System.Drawing.Font("Wingdings", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPasskey.Location = New System.Drawing.Point(8, 9)
        Me.txtPasskey.Name = "txtPasskey"
        Me.txtPasskey.PasswordChar = Global.Microsoft.VisualBasic.ChrW(90)
        Me.txtPasskey.Size = New System.Drawing.Size(208, 20)
        Me.txtPasskey.TabIndex = 0
        Me.txtPasskey.Text = ""
        '
        'cmdEnter
        '
        Me.cmdEnter.Location = New System.Drawing.Point(224, 8)
        Me.cmdEnter.Name = "cmdEnter"
        Me.cmdEnter.TabIndex = 1
        Me.cmdEnter.Text = "<Enter>"
        '
        'cboDestinationKeys
        '
        Me.cboDestinationKeys.Location = New System.Drawing.Point(8, 104)
        Me.cboDestinationKeys.Name = "cboDestinationKeys"
        Me.cboDestinationKeys.Size = New System.Drawing.Size(208, 21)
        Me.cboDestinationKeys.TabIndex = 3
        Me.cboDestinationKeys.Text = "ComboBox2"
        '
        'frmRequestPasskey
        '
        Me.AcceptButton = Me.cmdEnter
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(306, 38)
        Me.Controls.Add(Me.cmdEnter)
        Me.Controls.Add(Me.txtPasskey)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRequestPasskey"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "  Enter Passkey:"
        Me.ResumeLayout(False)

    End Sub

#End Region

    Friend WithEvents cboDestinationKeys As System.Windows.Forms.ComboBox
End Class
