Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents txtText As System.Windows.Forms.TextBox
    Friend WithEvents mnuMain As System.Windows.Forms.MainMenu
    Friend WithEvents mnuMainHelp As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelpAbout As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelpTopics As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuContext As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuCtxCopy As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCtxPaste As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCtxEncrypt As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCtxDecrypt As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem14 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuMainFile As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileExit As System.Windows.Forms.MenuItem
    Friend WithEvents mnuMainEdit As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditCopy As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditPaste As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCtxCut As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCtxSelectAll As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditCut As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditSelectAll As System.Windows.Forms.MenuItem
    Friend WithEvents barMain As System.Windows.Forms.ToolBar
    Friend WithEvents btnBarNew As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnBarOpen As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnBarSave As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnBarCut As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnBarCopy As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnBarPaste As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnBarUndo As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents imgToolbar As System.Windows.Forms.ImageList
    Friend WithEvents btnBarEncrypt As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnBarDecrypt As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton5 As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnBarKeys As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton6 As System.Windows.Forms.ToolBarButton
    Friend WithEvents mnuViewStatusBar As System.Windows.Forms.MenuItem
    Friend WithEvents stbStatus As System.Windows.Forms.StatusBar
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem19 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuMainView As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditUndo As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditDelete As System.Windows.Forms.MenuItem
    Friend WithEvents mnuMainFormat As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFormatWordWrap As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFormatFont As System.Windows.Forms.MenuItem
    Friend WithEvents mnuMainICE As System.Windows.Forms.MenuItem
    Friend WithEvents mnuICEEncrypt As System.Windows.Forms.MenuItem
    Friend WithEvents mnuICEDecrypt As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileNew As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileOpen As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileSave As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileSaveAs As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCtxDelete As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCtxUndo As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuICEKeys As System.Windows.Forms.MenuItem
    Friend WithEvents timTick As System.Windows.Forms.Timer
    Friend WithEvents sbpMain As System.Windows.Forms.StatusBarPanel
    Friend WithEvents sbpClock As System.Windows.Forms.StatusBarPanel

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmMain))
        Me.txtText = New System.Windows.Forms.TextBox()
        Me.mnuContext = New System.Windows.Forms.ContextMenu()
        Me.mnuCtxEncrypt = New System.Windows.Forms.MenuItem()
        Me.mnuCtxDecrypt = New System.Windows.Forms.MenuItem()
        Me.MenuItem14 = New System.Windows.Forms.MenuItem()
        Me.mnuCtxUndo = New System.Windows.Forms.MenuItem()
        Me.MenuItem6 = New System.Windows.Forms.MenuItem()
        Me.mnuCtxCut = New System.Windows.Forms.MenuItem()
        Me.mnuCtxCopy = New System.Windows.Forms.MenuItem()
        Me.mnuCtxPaste = New System.Windows.Forms.MenuItem()
        Me.mnuCtxDelete = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.mnuCtxSelectAll = New System.Windows.Forms.MenuItem()
        Me.mnuMain = New System.Windows.Forms.MainMenu()
        Me.mnuMainFile = New System.Windows.Forms.MenuItem()
        Me.mnuFileNew = New System.Windows.Forms.MenuItem()
        Me.mnuFileOpen = New System.Windows.Forms.MenuItem()
        Me.mnuFileSave = New System.Windows.Forms.MenuItem()
        Me.mnuFileSaveAs = New System.Windows.Forms.MenuItem()
        Me.MenuItem19 = New System.Windows.Forms.MenuItem()
        Me.mnuFileExit = New System.Windows.Forms.MenuItem()
        Me.mnuMainEdit = New System.Windows.Forms.MenuItem()
        Me.mnuEditUndo = New System.Windows.Forms.MenuItem()
        Me.MenuItem5 = New System.Windows.Forms.MenuItem()
        Me.mnuEditCut = New System.Windows.Forms.MenuItem()
        Me.mnuEditCopy = New System.Windows.Forms.MenuItem()
        Me.mnuEditPaste = New System.Windows.Forms.MenuItem()
        Me.mnuEditDelete = New System.Windows.Forms.MenuItem()
        Me.MenuItem3 = New System.Windows.Forms.MenuItem()
        Me.mnuEditSelectAll = New System.Windows.Forms.MenuItem()
        Me.mnuMainFormat = New System.Windows.Forms.MenuItem()
        Me.mnuFormatWordWrap = New System.Windows.Forms.MenuItem()
        Me.mnuFormatFont = New System.Windows.Forms.MenuItem()
        Me.mnuMainICE = New System.Windows.Forms.MenuItem()
        Me.mnuICEEncrypt = New System.Windows.Forms.MenuItem()
        Me.mnuICEDecrypt = New System.Windows.Forms.MenuItem()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.mnuICEKeys = New System.Windows.Forms.MenuItem()
        Me.mnuMainView = New System.Windows.Forms.MenuItem()
        Me.mnuViewStatusBar = New System.Windows.Forms.MenuItem()
        Me.mnuMainHelp = New System.Windows.Forms.MenuItem()
        Me.mnuHelpTopics = New System.Windows.Forms.MenuItem()
        Me.MenuItem8 = New System.Windows.Forms.MenuItem()
        Me.mnuHelpAbout = New System.Windows.Forms.MenuItem()
        Me.stbStatus = New System.Windows.Forms.StatusBar()
        Me.barMain = New System.Windows.Forms.ToolBar()
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton()
        Me.btnBarNew = New System.Windows.Forms.ToolBarButton()
        Me.btnBarOpen = New System.Windows.Forms.ToolBarButton()
        Me.btnBarSave = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton()
        Me.btnBarUndo = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton()
        Me.btnBarCut = New System.Windows.Forms.ToolBarButton()
        Me.btnBarCopy = New System.Windows.Forms.ToolBarButton()
        Me.btnBarPaste = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton()
        Me.btnBarEncrypt = New System.Windows.Forms.ToolBarButton()
        Me.btnBarDecrypt = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton5 = New System.Windows.Forms.ToolBarButton()
        Me.btnBarKeys = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton6 = New System.Windows.Forms.ToolBarButton()
        Me.imgToolbar = New System.Windows.Forms.ImageList(Me.components)
        Me.timTick = New System.Windows.Forms.Timer(Me.components)
        Me.sbpMain = New System.Windows.Forms.StatusBarPanel()
        Me.sbpClock = New System.Windows.Forms.StatusBarPanel()
        CType(Me.sbpMain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sbpClock, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtText
        '
        Me.txtText.AcceptsReturn = True
        Me.txtText.AcceptsTab = True
        Me.txtText.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtText.AutoSize = False
        Me.txtText.ContextMenu = Me.mnuContext
        Me.txtText.HideSelection = False
        Me.txtText.Location = New System.Drawing.Point(0, 32)
        Me.txtText.Multiline = True
        Me.txtText.Name = "txtText"
        Me.txtText.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtText.Size = New System.Drawing.Size(696, 448)
        Me.txtText.TabIndex = 0
        Me.txtText.Text = ""
        '
        'mnuContext
        '
        Me.mnuContext.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuCtxEncrypt, Me.mnuCtxDecrypt, Me.MenuItem14, Me.mnuCtxUndo, Me.MenuItem6, Me.mnuCtxCut, Me.mnuCtxCopy, Me.mnuCtxPaste, Me.mnuCtxDelete, Me.MenuItem2, Me.mnuCtxSelectAll})
        '
        'mnuCtxEncrypt
        '
        Me.mnuCtxEncrypt.Index = 0
        Me.mnuCtxEncrypt.Text = "&Encrypt"
        '
        'mnuCtxDecrypt
        '
        Me.mnuCtxDecrypt.Index = 1
        Me.mnuCtxDecrypt.Text = "&Decrypt"
        '
        'MenuItem14
        '
        Me.MenuItem14.Index = 2
        Me.MenuItem14.Text = "-"
        '
        'mnuCtxUndo
        '
        Me.mnuCtxUndo.Index = 3
        Me.mnuCtxUndo.Text = "&Undo"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 4
        Me.MenuItem6.Text = "-"
        '
        'mnuCtxCut
        '
        Me.mnuCtxCut.Index = 5
        Me.mnuCtxCut.Text = "C&ut"
        '
        'mnuCtxCopy
        '
        Me.mnuCtxCopy.Index = 6
        Me.mnuCtxCopy.Text = "&Copy"
        '
        'mnuCtxPaste
        '
        Me.mnuCtxPaste.Index = 7
        Me.mnuCtxPaste.Text = "&Paste"
        '
        'mnuCtxDelete
        '
        Me.mnuCtxDelete.Index = 8
        Me.mnuCtxDelete.Text = "&Delete"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 9
        Me.MenuItem2.Text = "-"
        '
        'mnuCtxSelectAll
        '
        Me.mnuCtxSelectAll.Index = 10
        Me.mnuCtxSelectAll.Text = "&Select All"
        '
        'mnuMain
        '
        Me.mnuMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuMainFile, Me.mnuMainEdit, Me.mnuMainFormat, Me.mnuMainICE, Me.mnuMainView, Me.mnuMainHelp})
        '
        'mnuMainFile
        '
        Me.mnuMainFile.Index = 0
        Me.mnuMainFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFileNew, Me.mnuFileOpen, Me.mnuFileSave, Me.mnuFileSaveAs, Me.MenuItem19, Me.mnuFileExit})
        Me.mnuMainFile.Text = "&File"
        '
        'mnuFileNew
        '
        Me.mnuFileNew.Index = 0
        Me.mnuFileNew.Shortcut = System.Windows.Forms.Shortcut.CtrlN
        Me.mnuFileNew.Text = "&New"
        '
        'mnuFileOpen
        '
        Me.mnuFileOpen.Index = 1
        Me.mnuFileOpen.Text = "&Open..."
        '
        'mnuFileSave
        '
        Me.mnuFileSave.Index = 2
        Me.mnuFileSave.Shortcut = System.Windows.Forms.Shortcut.CtrlS
        Me.mnuFileSave.Text = "&Save"
        '
        'mnuFileSaveAs
        '
        Me.mnuFileSaveAs.Index = 3
        Me.mnuFileSaveAs.Text = "&Save As..."
        '
        'MenuItem19
        '
        Me.MenuItem19.Index = 4
        Me.MenuItem19.Text = "-"
        '
        'mnuFileExit
        '
        Me.mnuFileExit.Index = 5
        Me.mnuFileExit.Shortcut = System.Windows.Forms.Shortcut.AltF4
        Me.mnuFileExit.Text = "E&xit"
        '
        'mnuMainEdit
        '
        Me.mnuMainEdit.Index = 1
        Me.mnuMainEdit.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuEditUndo, Me.MenuItem5, Me.mnuEditCut, Me.mnuEditCopy, Me.mnuEditPaste, Me.mnuEditDelete, Me.MenuItem3, Me.mnuEditSelectAll})
        Me.mnuMainEdit.Text = "&Edit"
        '
        'mnuEditUndo
        '
        Me.mnuEditUndo.Index = 0
        Me.mnuEditUndo.Shortcut = System.Windows.Forms.Shortcut.CtrlZ
        Me.mnuEditUndo.Text = "&Undo"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 1
        Me.MenuItem5.Text = "-"
        '
        'mnuEditCut
        '
        Me.mnuEditCut.Index = 2
        Me.mnuEditCut.Shortcut = System.Windows.Forms.Shortcut.CtrlX
        Me.mnuEditCut.Text = "C&ut"
        '
        'mnuEditCopy
        '
        Me.mnuEditCopy.Index = 3
        Me.mnuEditCopy.Shortcut = System.Windows.Forms.Shortcut.CtrlC
        Me.mnuEditCopy.Text = "&Copy"
        '
        'mnuEditPaste
        '
        Me.mnuEditPaste.Index = 4
        Me.mnuEditPaste.Shortcut = System.Windows.Forms.Shortcut.CtrlV
        Me.mnuEditPaste.Text = "&Paste"
        '
        'mnuEditDelete
        '
        Me.mnuEditDelete.Index = 5
        Me.mnuEditDelete.Text = "&Delete"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 6
        Me.MenuItem3.Text = "-"
        '
        'mnuEditSelectAll
        '
        Me.mnuEditSelectAll.Index = 7
        Me.mnuEditSelectAll.Shortcut = System.Windows.Forms.Shortcut.CtrlA
        Me.mnuEditSelectAll.Text = "&Select All"
        '
        'mnuMainFormat
        '
        Me.mnuMainFormat.Index = 2
        Me.mnuMainFormat.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFormatWordWrap, Me.mnuFormatFont})
        Me.mnuMainFormat.Text = "Format"
        '
        'mnuFormatWordWrap
        '
        Me.mnuFormatWordWrap.Checked = True
        Me.mnuFormatWordWrap.Index = 0
        Me.mnuFormatWordWrap.Text = "&Word Wrap"
        '
        'mnuFormatFont
        '
        Me.mnuFormatFont.Index = 1
        Me.mnuFormatFont.Text = "&Font..."
        '
        'mnuMainICE
        '
        Me.mnuMainICE.Index = 3
        Me.mnuMainICE.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuICEEncrypt, Me.mnuICEDecrypt, Me.MenuItem1, Me.mnuICEKeys})
        Me.mnuMainICE.Text = "&ICE"
        '
        'mnuICEEncrypt
        '
        Me.mnuICEEncrypt.Index = 0
        Me.mnuICEEncrypt.Shortcut = System.Windows.Forms.Shortcut.CtrlE
        Me.mnuICEEncrypt.Text = "&Encrypt"
        '
        'mnuICEDecrypt
        '
        Me.mnuICEDecrypt.Index = 1
        Me.mnuICEDecrypt.Shortcut = System.Windows.Forms.Shortcut.CtrlD
        Me.mnuICEDecrypt.Text = "&Decrypt"
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 2
        Me.MenuItem1.Text = "-"
        '
        'mnuICEKeys
        '
        Me.mnuICEKeys.Index = 3
        Me.mnuICEKeys.Shortcut = System.Windows.Forms.Shortcut.CtrlK
        Me.mnuICEKeys.Text = "&Keys..."
        '
        'mnuMainView
        '
        Me.mnuMainView.Index = 4
        Me.mnuMainView.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuViewStatusBar})
        Me.mnuMainView.Text = "View"
        '
        'mnuViewStatusBar
        '
        Me.mnuViewStatusBar.Checked = True
        Me.mnuViewStatusBar.Index = 0
        Me.mnuViewStatusBar.Text = "&Status Bar"
        '
        'mnuMainHelp
        '
        Me.mnuMainHelp.Index = 5
        Me.mnuMainHelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuHelpTopics, Me.MenuItem8, Me.mnuHelpAbout})
        Me.mnuMainHelp.Text = "&Help"
        '
        'mnuHelpTopics
        '
        Me.mnuHelpTopics.Index = 0
        Me.mnuHelpTopics.Shortcut = System.Windows.Forms.Shortcut.F1
        Me.mnuHelpTopics.Text = "&Help Topics"
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 1
        Me.MenuItem8.Text = "-"
        '
        'mnuHelpAbout
        '
        Me.mnuHelpAbout.Index = 2
        Me.mnuHelpAbout.Text = "&About ScrambleIC"
        '
        'stbStatus
        '
        Me.stbStatus.Location = New System.Drawing.Point(0, 480)
        Me.stbStatus.Name = "stbStatus"
        Me.stbStatus.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.sbpMain, Me.sbpClock})
        Me.stbStatus.ShowPanels = True
        Me.stbStatus.Size = New System.Drawing.Size(698, 22)
        Me.stbStatus.TabIndex = 7
        '
        'barMain
        '
        Me.barMain.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.barMain.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton1, Me.btnBarNew, Me.btnBarOpen, Me.btnBarSave, Me.ToolBarButton2, Me.btnBarUndo, Me.ToolBarButton3, Me.btnBarCut, Me.btnBarCopy, Me.btnBarPaste, Me.ToolBarButton4, Me.btnBarEncrypt, Me.btnBarDecrypt, Me.ToolBarButton5, Me.btnBarKeys, Me.ToolBarButton6})
        Me.barMain.ButtonSize = New System.Drawing.Size(24, 24)
        Me.barMain.DropDownArrows = True
        Me.barMain.ImageList = Me.imgToolbar
        Me.barMain.Location = New System.Drawing.Point(0, 0)
        Me.barMain.Name = "barMain"
        Me.barMain.ShowToolTips = True
        Me.barMain.Size = New System.Drawing.Size(698, 28)
        Me.barMain.TabIndex = 8
        Me.barMain.Wrappable = False
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'btnBarNew
        '
        Me.btnBarNew.ImageIndex = 0
        Me.btnBarNew.Tag = "New"
        Me.btnBarNew.ToolTipText = "New"
        '
        'btnBarOpen
        '
        Me.btnBarOpen.ImageIndex = 1
        Me.btnBarOpen.Tag = "Open"
        Me.btnBarOpen.ToolTipText = "Open"
        '
        'btnBarSave
        '
        Me.btnBarSave.ImageIndex = 2
        Me.btnBarSave.Tag = "Save"
        Me.btnBarSave.ToolTipText = "Save"
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'btnBarUndo
        '
        Me.btnBarUndo.ImageIndex = 9
        Me.btnBarUndo.Tag = "Undo"
        Me.btnBarUndo.ToolTipText = "Undo"
        '
        'ToolBarButton3
        '
        Me.ToolBarButton3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'btnBarCut
        '
        Me.btnBarCut.ImageIndex = 6
        Me.btnBarCut.Tag = "Cut"
        Me.btnBarCut.ToolTipText = "Cut"
        '
        'btnBarCopy
        '
        Me.btnBarCopy.ImageIndex = 7
        Me.btnBarCopy.Tag = "Copy"
        Me.btnBarCopy.ToolTipText = "Copy"
        '
        'btnBarPaste
        '
        Me.btnBarPaste.ImageIndex = 8
        Me.btnBarPaste.Tag = "Paste"
        Me.btnBarPaste.ToolTipText = "Paste"
        '
        'ToolBarButton4
        '
        Me.ToolBarButton4.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'btnBarEncrypt
        '
        Me.btnBarEncrypt.ImageIndex = 11
        Me.btnBarEncrypt.Tag = "Encrypt"
        Me.btnBarEncrypt.ToolTipText = "Encrypt"
        '
        'btnBarDecrypt
        '
        Me.btnBarDecrypt.ImageIndex = 12
        Me.btnBarDecrypt.Tag = "Decrypt"
        Me.btnBarDecrypt.ToolTipText = "Decrypt"
        '
        'ToolBarButton5
        '
        Me.ToolBarButton5.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'btnBarKeys
        '
        Me.btnBarKeys.ImageIndex = 13
        Me.btnBarKeys.Tag = "Keys"
        Me.btnBarKeys.ToolTipText = "Keys"
        '
        'ToolBarButton6
        '
        Me.ToolBarButton6.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'imgToolbar
        '
        Me.imgToolbar.ImageSize = New System.Drawing.Size(16, 16)
        Me.imgToolbar.ImageStream = CType(resources.GetObject("imgToolbar.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgToolbar.TransparentColor = System.Drawing.Color.Transparent
        '
        'timTick
        '
        Me.timTick.Enabled = True
        Me.timTick.Interval = 1000
        '
        'sbpMain
        '
        Me.sbpMain.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.sbpMain.BorderStyle = System.Windows.Forms.StatusBarPanelBorderStyle.None
        Me.sbpMain.Width = 532
        '
        'sbpClock
        '
        Me.sbpClock.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.sbpClock.MinWidth = 150
        Me.sbpClock.Width = 150
        '
        'frmMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(698, 502)
        Me.Controls.Add(Me.barMain)
        Me.Controls.Add(Me.stbStatus)
        Me.Controls.Add(Me.txtText)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.mnuMain
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "  ScrambleIC"
        CType(Me.sbpMain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sbpClock, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
