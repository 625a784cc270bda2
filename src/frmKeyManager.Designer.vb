Partial Class frmKeyManager
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer. 
    'Do not modify it using the code editor.
    Friend WithEvents imgToolbar As System.Windows.Forms.ImageList
    Friend WithEvents btnNewKey As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnDeleteKey As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnDone As System.Windows.Forms.ToolBarButton
    Friend WithEvents barMain As System.Windows.Forms.ToolBar
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvwImportedKeys As System.Windows.Forms.ListView
    Friend WithEvents lvwMyPublicKeys As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmKeyManager))
        Me.barMain = New System.Windows.Forms.ToolBar()
        Me.btnNewKey = New System.Windows.Forms.ToolBarButton()
        Me.btnDeleteKey = New System.Windows.Forms.ToolBarButton()
        Me.btnDone = New System.Windows.Forms.ToolBarButton()
        Me.imgToolbar = New System.Windows.Forms.ImageList(Me.components)
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lvwImportedKeys = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lvwMyPublicKeys = New System.Windows.Forms.ListView()
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'barMain
        '
        Me.barMain.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.barMain.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.btnNewKey, Me.btnDeleteKey, Me.btnDone})
        Me.barMain.DropDownArrows = True
        Me.barMain.ImageList = Me.imgToolbar
        Me.barMain.Location = New System.Drawing.Point(0, 0)
        Me.barMain.Name = "barMain"
        Me.barMain.ShowToolTips = True
        Me.barMain.Size = New System.Drawing.Size(482, 28)
        Me.barMain.TabIndex = 2
        '
        'btnNewKey
        '
        Me.btnNewKey.ImageIndex = 1
        Me.btnNewKey.Tag = "NewKey"
        Me.btnNewKey.ToolTipText = "New Key"
        '
        'btnDeleteKey
        '
        Me.btnDeleteKey.ImageIndex = 0
        Me.btnDeleteKey.Tag = "DeleteKey"
        Me.btnDeleteKey.ToolTipText = "Delete Key"
        '
        'btnDone
        '
        Me.btnDone.ImageIndex = 2
        Me.btnDone.Tag = "Done"
        Me.btnDone.ToolTipText = "Done"
        '
        'imgToolbar
        '
        Me.imgToolbar.ImageSize = New System.Drawing.Size(16, 16)
        Me.imgToolbar.ImageStream = CType(resources.GetObject("imgToolbar.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgToolbar.TransparentColor = System.Drawing.Color.Transparent
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lvwImportedKeys)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 208)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(472, 176)
        Me.GroupBox2.TabIndex = 6
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "My Imported Keys :"
        '
        'lvwImportedKeys
        '
        Me.lvwImportedKeys.CheckBoxes = True
        Me.lvwImportedKeys.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3, Me.ColumnHeader1, Me.ColumnHeader2})
        Me.lvwImportedKeys.FullRowSelect = True
        Me.lvwImportedKeys.GridLines = True
        Me.lvwImportedKeys.Location = New System.Drawing.Point(8, 24)
        Me.lvwImportedKeys.MultiSelect = False
        Me.lvwImportedKeys.Name = "lvwImportedKeys"
        Me.lvwImportedKeys.Size = New System.Drawing.Size(447, 136)
        Me.lvwImportedKeys.TabIndex = 5
        Me.lvwImportedKeys.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Key Holder"
        Me.ColumnHeader1.Width = 247
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Date Created"
        Me.ColumnHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader2.Width = 175
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = ""
        Me.ColumnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader3.Width = 20
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lvwMyPublicKeys)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 32)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(472, 176)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "My Public Keys :"
        '
        'lvwMyPublicKeys
        '
        Me.lvwMyPublicKeys.CheckBoxes = True
        Me.lvwMyPublicKeys.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader6, Me.ColumnHeader4, Me.ColumnHeader5})
        Me.lvwMyPublicKeys.FullRowSelect = True
        Me.lvwMyPublicKeys.GridLines = True
        Me.lvwMyPublicKeys.Location = New System.Drawing.Point(8, 24)
        Me.lvwMyPublicKeys.MultiSelect = False
        Me.lvwMyPublicKeys.Name = "lvwMyPublicKeys"
        Me.lvwMyPublicKeys.Size = New System.Drawing.Size(447, 136)
        Me.lvwMyPublicKeys.TabIndex = 5
        Me.lvwMyPublicKeys.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Key Holder"
        Me.ColumnHeader4.Width = 247
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Date Created"
        Me.ColumnHeader5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader5.Width = 174
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = ""
        Me.ColumnHeader6.Width = 22
        '
        'frmKeyManager
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(482, 392)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.barMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmKeyManager"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "  Manage Keys"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
