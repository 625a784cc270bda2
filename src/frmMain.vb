' Runs the application's main editor window: one plain-text document that can be loaded, edited,
' saved and, as a whole, encrypted or decrypted through CScrambleIC using key files read from the
' Public Keys and Imported Keys folders beside the executable. Menu items, context-menu items and
' toolbar buttons all funnel into the same private helpers, so each command behaves the same from
' every entry point. A dirty flag is raised by every text change and lowered after a load, save or
' new document; it decides whether New, Open and Exit first offer to save. Wherever CheckSig is
' run on the text, its result switches the decrypt commands and the encrypt commands to opposite
' states. The passkey, key-selection and key-manager dialogs are created once at load and reused
' for every request.
Imports System.IO

Partial Public Class frmMain

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#Region " Member Variables "
    ''' <summary>
    ''' Selection saved when the text box loses focus and put back when it regains it, so clicking a
    ''' menu or toolbar does not lose the user's selection; held as Long and narrowed to Integer
    ''' when assigned back.
    ''' </summary>
    Private m_lTextSelectionLength As Long
    Private m_lTextSelectionStart As Long
    ''' <summary>
    ''' Text box height recorded on every form resize; mnuViewStatusBar_Click restores it when the
    ''' status bar is shown again.
    ''' </summary>
    Private m_lTextHeight As Long
    ''' <summary>
    ''' The three dialog forms below are built once in frmMain_Load and shown modally many times, so
    ''' values left in their controls carry over between uses unless cleared, as the passkey box is.
    ''' </summary>
    Private m_frmRequestPK As frmRequestPasskey
    Private m_frmSelectKeys As frmSelectKeys
    Private m_frmKeyManager As frmKeyManager


    ''' <summary>
    ''' Set by every TextChanged, including text assigned from code, so LoadFile and NewFile clear
    ''' it after assigning the text, and SaveFile clears it after writing.
    ''' </summary>
    Private m_bDirty As Boolean = False
    ''' <summary>
    ''' Shown in the title bar; the literal Untitled also marks a document without a path, which
    ''' SaveFile sends to Save As. A loaded file whose name is exactly Untitled is treated the same
    ''' way.
    ''' </summary>
    Private m_strFileName As String = "Untitled"
    ''' <summary>
    ''' Target of SaveFile; empty until the document is loaded or saved under a name.
    ''' </summary>
    Private m_strFullFilePath As String = ""
    ''' <summary>
    ''' Description and pattern pairs for both file dialogs; the first pair, .snow files, is the
    ''' default selection.
    ''' </summary>
    Private m_strFileDialogFilter As String = "ScrambleIC Files (*.snow)|*.snow|Text Documents (*.txt)|*.txt|All Files|*.*"
    ''' <summary>
    ''' Starting folder for both file dialogs; only OpenFile moves it, to the folder of the file
    ''' just opened.
    ''' </summary>
    Private m_strFileDialogInitDir As String = Application.StartupPath
#End Region

    ''' <summary>
    ''' STAThread is required for Windows Forms, whose clipboard and common dialogs need a
    ''' single-threaded apartment.
    ''' </summary>
    <STAThread()> _
    Public Shared Sub Main()
        Application.Run(New frmMain)
    End Sub

    ''' <summary>
    ''' Startup order matters: the dialog forms and key scan come before a command-line file is
    ''' loaded, and the title, encrypt/decrypt state and undo state are set after it so they reflect
    ''' the loaded text.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim straCommand As String()
        Dim diKeys As DirectoryInfo
        Dim aFiles As FileInfo()
        Dim dataObj As System.Windows.Forms.IDataObject
        Dim result As DialogResult


        sbpClock.Text = Now()

        ' Seeds Visual Basic's Rnd generator from the system timer for this run.
        Randomize()

        m_frmRequestPK = New frmRequestPasskey
        m_frmSelectKeys = New frmSelectKeys
        m_frmKeyManager = New frmKeyManager
        m_frmKeyManager.ScanKeys()

        ' Element 0 is the program path, so a length of 2 means exactly one argument, taken as a
        ' file to open; launching with a .snow path opens that file, while two or more arguments
        ' open nothing.
        straCommand = System.Environment.GetCommandLineArgs
        If straCommand.Length = 2 Then LoadFile(straCommand(1))

        txtText.Font = New Font("courier new", 8)

        'check the current state of the clipboard
        dataObj = Clipboard.GetDataObject
        ' Paste is offered only when text is on the clipboard at startup; afterwards only Cut and
        ' Copy turn it back on.
        If dataObj IsNot Nothing AndAlso dataObj.GetDataPresent(DataFormats.Text) = True Then
            mnuCtxPaste.Enabled = True
        Else
            mnuCtxPaste.Enabled = False

        End If

        mnuEditPaste.Enabled = mnuCtxPaste.Enabled
        btnBarPaste.Enabled = mnuCtxPaste.Enabled

        'set the caption for the text
        Me.Text = m_strFileName & " - ScrambleIC"

        If CScrambleIC.CheckSig(txtText.Text) Then
            'enable/disable the menus accordingly
            mnuICEDecrypt.Enabled = True
            mnuCtxDecrypt.Enabled = True
            btnBarDecrypt.Enabled = True
            mnuICEEncrypt.Enabled = False
            mnuCtxEncrypt.Enabled = False
            btnBarEncrypt.Enabled = False
        Else
            'enable/disable the menus accordingly
            mnuICEDecrypt.Enabled = False
            mnuCtxDecrypt.Enabled = False
            btnBarDecrypt.Enabled = False
            mnuICEEncrypt.Enabled = True
            mnuCtxEncrypt.Enabled = True
            btnBarEncrypt.Enabled = True

        End If

        'set the initial undo status
        txtText.ClearUndo()
        btnBarUndo.Enabled = False
        mnuEditUndo.Enabled = False
        mnuCtxUndo.Enabled = False

        'check that a public key exists, and if not, remind the user
        'that they will not be able to encrypt until they make a key
        diKeys = New DirectoryInfo(Application.StartupPath & "\Public Keys\")
        ' GetFiles raises DirectoryNotFoundException if the folder does not exist, so both key
        ' folders must be present beside the executable at startup.
        aFiles = diKeys.GetFiles("*.ice")
        If aFiles.Length = 0 Then
            result = MessageBox.Show("Until you create a public key, you won't be able to encrypt" & ControlChars.CrLf & "messages.  Would you like to create a key now?", "ScrambleIC Notice", MessageBoxButtons.YesNo)
            If result = DialogResult.Yes Then
                ' True asks the key manager for its quick-create mode.
                GoKeys(True)

            End If

        End If

        'check that there is at least ONE imported key
        'otherwise gotta warn user
        diKeys = New DirectoryInfo(Application.StartupPath & "\Imported Keys\")
        ' Checked separately from the public-key prompt, so a user with neither kind of key sees
        ' both notices in turn.
        aFiles = diKeys.GetFiles("*.ice")
        If aFiles.Length = 0 Then
            MessageBox.Show("You have no imported keys on your keyring.  You won't be" & ControlChars.CrLf & "able to encrypt messages until you have imported" & ControlChars.CrLf & "a key from someone else.  Once you have done that," & ControlChars.CrLf & "you will still only be able to encrypt messages for" & ControlChars.CrLf & "that person's eyes only.", "ScrambleIC Notice")

        End If

    End Sub

    ''' <summary>
    ''' Stored on every resize so the status-bar toggle can return the text box to its laid-out
    ''' height.
    ''' </summary>
    Private Sub frmMain_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        m_lTextHeight = txtText.Height

    End Sub

    ''' <summary>
    ''' Runs on each keystroke and on every Text assignment from code (loading, clearing,
    ''' encrypting, decrypting, deleting), so the dirty and undo flags are raised there too, and
    ''' CheckSig scans the whole text each time to pick which cipher commands are offered.
    ''' </summary>
    Private Sub txtText_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtText.TextChanged
        m_bDirty = True

        'switch on undo
        mnuEditUndo.Enabled = True
        mnuCtxUndo.Enabled = True
        btnBarUndo.Enabled = True

        If CScrambleIC.CheckSig(txtText.Text) Then
            'enable/disable the menus accordingly
            mnuICEDecrypt.Enabled = True
            mnuCtxDecrypt.Enabled = True
            btnBarDecrypt.Enabled = True
            mnuICEEncrypt.Enabled = False
            mnuCtxEncrypt.Enabled = False
            btnBarEncrypt.Enabled = False
        Else
            'enable/disable the menus accordingly
            mnuICEDecrypt.Enabled = False
            mnuCtxDecrypt.Enabled = False
            btnBarDecrypt.Enabled = False
            mnuICEEncrypt.Enabled = True
            mnuCtxEncrypt.Enabled = True
            btnBarEncrypt.Enabled = True

        End If

    End Sub

    ''' <summary>
    ''' The length is restored before the start; both values come from the last LostFocus and are
    ''' zero before the first one.
    ''' </summary>
    Private Sub txtText_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtText.GotFocus
        txtText.SelectionLength = m_lTextSelectionLength
        txtText.SelectionStart = m_lTextSelectionStart

    End Sub

    Private Sub txtText_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtText.LostFocus
        m_lTextSelectionLength = txtText.SelectionLength
        m_lTextSelectionStart = txtText.SelectionStart

    End Sub

    ''' <summary>
    ''' Dispatches on the button's Tag string; a Tag matching none of the cases does nothing, and
    ''' Keys opens the key manager without quick-create.
    ''' </summary>
    Private Sub barMain_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles barMain.ButtonClick
        Select Case e.Button.Tag
            Case "New"
                NewFile()
            Case "Open"
                OpenFile()
            Case "Save"
                SaveFile()
            Case "Undo"
                Undo()
            Case "Cut"
                Cut()
            Case "Copy"
                Copy()
            Case "Paste"
                Paste()
            Case "Encrypt"
                GoEncrypt()
            Case "Decrypt"
                GoDecrypt()
            Case "Keys"
                GoKeys()

        End Select
    End Sub

    ''' <summary>
    ''' Refreshes the status-bar clock with Now converted to text in the current culture's format.
    ''' </summary>
    Private Sub timTick_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timTick.Tick
        sbpClock.Text = Now()

    End Sub
    Private Sub mnuFileNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileNew.Click
        NewFile()
    End Sub

    Private Sub mnuFileOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileOpen.Click
        OpenFile()
    End Sub

    Private Sub mnuFileSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileSave.Click
        SaveFile()
    End Sub

    Private Sub mnuFileSaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileSaveAs.Click
        SaveFileAs()
    End Sub

    Private Sub mnuFileExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileExit.Click
        Dim result As DialogResult

        ' Changed text is offered for saving first, as New and Open do.
        If m_bDirty Then
            result = SaveChangesPrompt()

            If result = DialogResult.Yes Then
                SaveFileAs()
                If m_bDirty Then Exit Sub
            ElseIf result = DialogResult.Cancel Then
                Exit Sub

            End If
        End If

        ' If Save As was cancelled, m_bDirty stayed True and the method returned above. Disposing
        ' the form passed to Application.Run closes it and ends the message loop, which ends Main.
        m_frmRequestPK.Dispose()
        Me.Dispose()
    End Sub

    Private Sub mnuEditUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditUndo.Click
        Undo()
    End Sub

    Private Sub mnuEditCut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditCut.Click
        Cut()
    End Sub

    Private Sub mnuEditCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditCopy.Click
        Copy()
    End Sub

    Private Sub mnuEditPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditPaste.Click
        Paste()
    End Sub

    Private Sub mnuEditDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditDelete.Click
        Delete()
    End Sub

    Private Sub mnuEditSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditSelectAll.Click
        SelectAll()
    End Sub

    ''' <summary>
    ''' Toggles wrapping and then collapses the selection to a caret at its former start.
    ''' </summary>
    Private Sub mnuFormatWordWrap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFormatWordWrap.Click
        mnuFormatWordWrap.Checked = Not mnuFormatWordWrap.Checked
        txtText.WordWrap = mnuFormatWordWrap.Checked
        txtText.SelectionStart = txtText.SelectionStart
        txtText.SelectionLength = 0

    End Sub

    ''' <summary>
    ''' The dialog opens on Courier New 8 rather than the current font, and its Font is applied
    ''' whether or not the user pressed OK; after Cancel it still holds the seeded font, so Cancel
    ''' sets the text back to Courier New 8.
    ''' </summary>
    Private Sub mnuFormatFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFormatFont.Click
        Dim objFontDialog As New FontDialog
        objFontDialog.Font = New Font("courier new", 8)

        objFontDialog.ShowDialog()

        txtText.Font = objFontDialog.Font

    End Sub

    Private Sub mnuICEEncrypt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuICEEncrypt.Click
        GoEncrypt()
    End Sub

    Private Sub mnuICEDecrypt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuICEDecrypt.Click
        GoDecrypt()
    End Sub
    Private Sub mnuICEKeys_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuICEKeys.Click
        GoKeys()
    End Sub

    ''' <summary>
    ''' Hiding the bar grows the text box by the bar's height; showing it returns to the height
    ''' stored at the last resize. For example, a 300-pixel box with a 22-pixel bar becomes 322 when
    ''' hidden and 300 again when shown.
    ''' </summary>
    Private Sub mnuViewStatusBar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewStatusBar.Click
        mnuViewStatusBar.Checked = Not mnuViewStatusBar.Checked
        stbStatus.Visible = mnuViewStatusBar.Checked

        If stbStatus.Visible = True Then
            txtText.Height = m_lTextHeight
        Else
            txtText.Height += stbStatus.Height

        End If

    End Sub

    Private Sub mnuHelpTopics_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpTopics.Click
        Dim fHelp As FileStream

        ' The file is opened only to confirm it exists and is then closed; the path is handed to
        ' the shell, which opens it in the default program for .htm files.
        Try
            fHelp = New FileStream(Application.StartupPath & "\Help\scrambleichelp.htm", FileMode.Open, FileAccess.Read)
        Catch ex As FileNotFoundException
            MessageBox.Show("Could not find help file.", "ScrambleIC Error")
            Exit Sub
        End Try
        fHelp.Close()

        Process.Start(Application.StartupPath & "\Help\scrambleichelp.htm")
    End Sub

    Private Sub mnuHelpAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpAbout.Click
        Dim frmHelpAbout As New frmAbout

        frmHelpAbout.ShowDialog()

    End Sub

    Private Sub mnuCtxEncrypt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCtxEncrypt.Click
        GoEncrypt()
    End Sub

    Private Sub mnuCtxDecrypt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCtxDecrypt.Click
        GoDecrypt()
    End Sub

    Private Sub mnuCtxUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCtxUndo.Click
        Undo()
    End Sub

    Private Sub mnuCtxCut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCtxCut.Click
        Cut()
    End Sub

    Private Sub mnuCtxCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCtxCopy.Click
        Copy()
    End Sub

    Private Sub mnuCtxPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCtxPaste.Click
        Paste()
    End Sub

    Private Sub mnuCtxDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCtxDelete.Click
        Delete()
    End Sub

    Private Sub mnuCtxSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCtxSelectAll.Click
        SelectAll()
    End Sub

    ''' <summary>
    ''' Discards the current text for an empty Untitled document after the save prompt; Cancel, or a
    ''' Save As that does not complete, keeps the existing text.
    ''' </summary>
    Private Sub NewFile()
        Dim result As DialogResult

        If m_bDirty Then
            result = SaveChangesPrompt()

            ' Yes always goes through the Save As dialog, even when the document already has a
            ' path. A cancelled Save As leaves the text unsaved, so it is kept.
            If result = DialogResult.Yes Then
                SaveFileAs()
                If m_bDirty Then Exit Sub
            ElseIf result = DialogResult.Cancel Then
                Exit Sub

            End If
        End If

        'blank the text
        txtText.Clear()
        ' Reset after Clear, whose TextChanged event set it.
        m_bDirty = False

        m_strFileName = "Untitled"
        m_strFullFilePath = ""

        Me.Text = m_strFileName & " - ScrambleIC"

        'disable all decryption capabilities, since user can't select a text
        'file when writing a message
        mnuICEDecrypt.Enabled = False
        mnuCtxDecrypt.Enabled = False
        btnBarDecrypt.Enabled = False
        ' Encryption is switched off as well; both groups come back on the first edit, when
        ' TextChanged runs CheckSig again.
        mnuICEEncrypt.Enabled = False
        mnuCtxEncrypt.Enabled = False
        btnBarEncrypt.Enabled = False

        'reset the undo function
        txtText.ClearUndo()
        btnBarUndo.Enabled = False
        mnuEditUndo.Enabled = False
        mnuCtxUndo.Enabled = False

        txtText.Focus()
    End Sub

    ''' <summary>
    ''' Offers to save changed text, then shows the open dialog; only when a file is chosen does it
    ''' remember that file's folder and hand the path to LoadFile, which sets the name, title and
    ''' text.
    ''' </summary>
    Private Sub OpenFile()
        Dim result As DialogResult
        Dim diOpen As OpenFileDialog

        If m_bDirty Then
            result = SaveChangesPrompt()


            If result = DialogResult.Yes Then
                SaveFileAs()
                If m_bDirty Then Exit Sub
            ElseIf result = DialogResult.Cancel Then
                Exit Sub

            End If

        End If

        diOpen = New OpenFileDialog
        diOpen.Filter = m_strFileDialogFilter
        diOpen.InitialDirectory = m_strFileDialogInitDir

        result = diOpen.ShowDialog

        If result = DialogResult.OK Then
            m_strFileDialogInitDir = Path.GetDirectoryName(diOpen.FileName)
            LoadFile(diOpen.FileName)
        End If

        txtText.Focus()
    End Sub

    ''' <summary>
    ''' Writes the whole text box to m_strFullFilePath, or goes to Save As while the document is
    ''' still Untitled; SaveFileAs calls back here once a name is set.
    ''' </summary>
    Private Sub SaveFile()
        If m_strFileName = "Untitled" Then
            SaveFileAs()
        Else
            Dim fSaveAs As FileStream
            Try
                ' FileMode.Create overwrites an existing file from empty or creates a new one.
                fSaveAs = New FileStream(m_strFullFilePath, FileMode.Create)
            Catch ex As UnauthorizedAccessException
                ' A file that may not be written is left, and the text stays unsaved.
                MessageBox.Show(ex.Message, "ScrambleIC Error")
                Exit Sub
            End Try
            ' With no encoding given, StreamWriter writes UTF-8; closing it also closes the
            ' FileStream.
            Dim sw As New StreamWriter(fSaveAs)

            sw.Write(txtText.Text)
            sw.Close()

            ' Cleared only after a completed write, which NewFile, OpenFile and Exit test after
            ' calling SaveFileAs to tell a finished save from a cancelled one.
            m_bDirty = False

            'clear the undo stack to prevent reload
            txtText.ClearUndo()
            btnBarUndo.Enabled = False
            mnuEditUndo.Enabled = False
            mnuCtxUndo.Enabled = False
        End If

        txtText.Focus()
    End Sub

    ''' <summary>
    ''' Asks for a path; on OK it records the file name, full path and title and lets SaveFile do
    ''' the writing. On cancel nothing changes and m_bDirty keeps its value. The chosen folder does
    ''' not become the next dialog's starting folder.
    ''' </summary>
    Private Sub SaveFileAs()
        Dim diSaveAs As New SaveFileDialog
        Dim result As DialogResult

        diSaveAs.Filter = m_strFileDialogFilter
        diSaveAs.InitialDirectory = m_strFileDialogInitDir

        result = diSaveAs.ShowDialog


        If result = DialogResult.OK Then
            m_strFileName = ExtractFileName(diSaveAs.FileName)
            m_strFullFilePath = diSaveAs.FileName

            Me.Text = m_strFileName & " - ScrambleIC"

            SaveFile()
        End If

        txtText.Focus()

    End Sub

    ''' <summary>
    ''' Uses the text box's own undo; the restored text raises TextChanged, which keeps the undo
    ''' commands enabled.
    ''' </summary>
    Private Sub Undo()
        txtText.Undo()

    End Sub

    ''' <summary>
    ''' After cutting, the clipboard holds text, so paste is enabled in all three places if it was
    ''' off.
    ''' </summary>
    Private Sub Cut()
        txtText.Cut()

        'need to reenable contextmenu popups
        If mnuCtxPaste.Enabled = False Then
            mnuCtxPaste.Enabled = True
            mnuEditPaste.Enabled = mnuCtxPaste.Enabled
            btnBarPaste.Enabled = mnuCtxPaste.Enabled
        End If
    End Sub

    Private Sub Copy()
        txtText.Copy()

        'need to reenable contextmenu popups
        If mnuCtxPaste.Enabled = False Then
            mnuCtxPaste.Enabled = True
            mnuEditPaste.Enabled = mnuCtxPaste.Enabled
            btnBarPaste.Enabled = mnuCtxPaste.Enabled
        End If
    End Sub

    ''' <summary>
    ''' Inserts clipboard text in place of the selection; the change arrives through TextChanged
    ''' like typing.
    ''' </summary>
    Private Sub Paste()
        txtText.Paste()

    End Sub

    ''' <summary>
    ''' Removes the selected text by rebuilding Text and puts the caret where the selection began.
    ''' For example, with abcdef and cd selected (start 2, length 2), the text becomes abef with the
    ''' caret at 2. With nothing selected, the text is reassigned unchanged.
    ''' </summary>
    Private Sub Delete()
        Dim strCut As String
        Dim nStart As Integer

        strCut = txtText.SelectedText

        nStart = txtText.SelectionStart
        txtText.Text = txtText.Text.Remove(nStart, strCut.Length)
        txtText.SelectionStart = nStart

        txtText.Focus()
    End Sub

    ''' <summary>
    ''' Selects from position 0 through the last character and returns focus to the text box.
    ''' </summary>
    Private Sub SelectAll()
        txtText.SelectionStart = 0
        txtText.SelectionLength = txtText.Text.Length
        txtText.Focus()

    End Sub

    ''' <summary>
    ''' Encrypts the whole text from one of the user's own public keys to one imported key. The
    ''' steps run in order: fill and show the key selector, read both key files by the chosen names,
    ''' ask for a passkey, then replace the text with Encrypt's output. Each handled failure or
    ''' cancel returns before the text is touched.
    ''' </summary>
    Private Sub GoEncrypt()
        Dim strSourceKey As String
        Dim strTargetKey As String
        Dim strPasskey As String
        Dim strSourceKeyData As String
        Dim strTargetKeyData As String

        Try
            ' Own public keys are offered as sources and imported keys as targets; GoDecrypt
            ' passes the same lists the other way round. Any exception from filling the selector
            ' is shown and ends the command.
            m_frmSelectKeys.Populate(m_frmKeyManager.m_aPublicKeyNames, m_frmKeyManager.m_aImportedKeyNames)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ScrambleIC Error")
            Exit Sub
        End Try

        'check if user cancels...
        If m_frmSelectKeys.ShowDialog = DialogResult.Cancel Then Exit Sub

        'get those key indexes
        strSourceKey = m_frmSelectKeys.cboSourceKeys.Items(m_frmSelectKeys.cboSourceKeys.SelectedIndex)
        strTargetKey = m_frmSelectKeys.cboTargetKeys.Items(m_frmSelectKeys.cboTargetKeys.SelectedIndex)

        'if not with or without key data is available, exit sub
        strSourceKeyData = ""
        strTargetKeyData = ""

        Try
            Dim fSource As FileStream
            Dim srSource As StreamReader

            ' The selected name plus .ice under the startup folder; a name work becomes Public
            ' Keys\work.ice. Only a missing file is handled.
            fSource = New FileStream(Application.StartupPath & "\Public Keys\" & strSourceKey & ".ice", FileMode.Open, FileAccess.Read)
            srSource = New StreamReader(fSource)

            strSourceKeyData = srSource.ReadToEnd()
            srSource.Close()
        Catch ex As FileNotFoundException
            MessageBox.Show("Could not find source key data.", "ScrambleIC Error")
            Exit Sub
        End Try

        Try
            Dim fTarget As FileStream
            Dim srTarget As StreamReader

            fTarget = New FileStream(Application.StartupPath & "\Imported Keys\" & strTargetKey & ".ice", FileMode.Open, FileAccess.Read)
            srTarget = New StreamReader(fTarget)

            strTargetKeyData = srTarget.ReadToEnd()
            srTarget.Close()
        Catch ex As FileNotFoundException
            MessageBox.Show("Could not find destination key data.", "ScrambleIC Error")
            Exit Sub
        End Try

        'ready to request passkey at this point, if data available
        'disable main window
        'enable pk window
        m_frmRequestPK.ShowDialog()
        ' The passkey is read and the box blanked at once, so it is not shown the next time the
        ' reused dialog opens. The dialog's result is not checked, so closing it without typing is
        ' caught by the empty test below.
        strPasskey = m_frmRequestPK.txtPasskey.Text
        m_frmRequestPK.txtPasskey.Text = ""

        If strPasskey.Length = 0 Then
            MessageBox.Show("Cannot encrypt data with a blank passkey.", "ScrambleIC Error")
            Exit Sub
        End If

        'do actual encryption here
        Try
            ' The whole text is replaced by the output, which raises TextChanged and so marks the
            ' document dirty; on EncryptionException the text is left as it was.
            txtText.Text = (New CScrambleIC).Encrypt(strSourceKeyData, strTargetKeyData, strPasskey, txtText.Text)
        Catch e As CScrambleIC.EncryptionException
            MessageBox.Show(e.Message, "ScrambleIC Error")

            Exit Sub
        End Try

        ' Rechecked so that the command just used is turned off once the text carries the
        ' signature.
        If CScrambleIC.CheckSig(txtText.Text) Then
            'enable/disable the menus accordingly
            mnuICEDecrypt.Enabled = True
            mnuCtxDecrypt.Enabled = True
            btnBarDecrypt.Enabled = True
            mnuICEEncrypt.Enabled = False
            mnuCtxEncrypt.Enabled = False
            btnBarEncrypt.Enabled = False
        Else
            'enable/disable the menus accordingly
            mnuICEDecrypt.Enabled = False
            mnuCtxDecrypt.Enabled = False
            btnBarDecrypt.Enabled = False
            mnuICEEncrypt.Enabled = True
            mnuCtxEncrypt.Enabled = True
            btnBarEncrypt.Enabled = True

        End If

        txtText.Focus()
    End Sub

    ''' <summary>
    ''' Mirrors GoEncrypt with the roles swapped: the source is an imported key, read from Imported
    ''' Keys, and the target is one of the user's own public keys, read from Public Keys.
    ''' </summary>
    Private Sub GoDecrypt()
        Dim strSourceKey As String
        Dim strTargetKey As String
        Dim strPasskey As String
        Dim strSourceKeyData As String
        Dim strTargetKeyData As String

        Try
            m_frmSelectKeys.Populate(m_frmKeyManager.m_aImportedKeyNames, m_frmKeyManager.m_aPublicKeyNames)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ScrambleIC Error")
            Exit Sub
        End Try

        'check if user cancels...
        If m_frmSelectKeys.ShowDialog = DialogResult.Cancel Then Exit Sub

        'get those key indexes
        strSourceKey = m_frmSelectKeys.cboSourceKeys.Items(m_frmSelectKeys.cboSourceKeys.SelectedIndex)
        strTargetKey = m_frmSelectKeys.cboTargetKeys.Items(m_frmSelectKeys.cboTargetKeys.SelectedIndex)

        'if not with or without key data is available, exit sub
        strSourceKeyData = ""
        strTargetKeyData = ""

        'check the existence of the source data
        Try
            Dim fSource As FileStream
            Dim srSource As StreamReader

            fSource = New FileStream(Application.StartupPath & "\Imported Keys\" & strSourceKey & ".ice", FileMode.Open, FileAccess.Read)
            srSource = New StreamReader(fSource)

            strSourceKeyData = srSource.ReadToEnd()
            srSource.Close()
        Catch ex As FileNotFoundException
            MessageBox.Show("Could not find source key data.", "ScrambleIC Error")
            Exit Sub
        End Try

        'check the existence of the target data
        Try
            Dim fTarget As FileStream
            Dim srTarget As StreamReader

            fTarget = New FileStream(Application.StartupPath & "\Public Keys\" & strTargetKey & ".ice", FileMode.Open, FileAccess.Read)
            srTarget = New StreamReader(fTarget)

            strTargetKeyData = srTarget.ReadToEnd()
            srTarget.Close()
        Catch ex As FileNotFoundException
            MessageBox.Show("Could not find destination key data.", "ScrambleIC Error")
            Exit Sub
        End Try

        'ready to request passkey at this point, if data available
        m_frmRequestPK.ShowDialog()
        strPasskey = m_frmRequestPK.txtPasskey.Text
        m_frmRequestPK.txtPasskey.Text = ""

        ' A blank passkey is refused before any key data is used.
        If strPasskey.Length = 0 Then
            MessageBox.Show("Invalid Passkey.", "ScrambleIC Error")
            Exit Sub
        End If

        'do actual decryption here
        Try
            ' On EncryptionException the message is shown and the text kept; unlike GoEncrypt, the
            ' method goes on to refresh the cipher commands.
            txtText.Text = (New CScrambleIC).Decrypt(strSourceKeyData, strTargetKeyData, strPasskey, txtText.Text)
        Catch e As CScrambleIC.EncryptionException
            MessageBox.Show(e.Message, "ScrambleIC Error")
        End Try

        If CScrambleIC.CheckSig(txtText.Text) Then
            'enable/disable the menus accordingly
            mnuICEDecrypt.Enabled = True
            mnuCtxDecrypt.Enabled = True
            btnBarDecrypt.Enabled = True
            mnuICEEncrypt.Enabled = False
            mnuCtxEncrypt.Enabled = False
            btnBarEncrypt.Enabled = False
        Else
            'enable/disable the menus accordingly
            mnuICEDecrypt.Enabled = False
            mnuCtxDecrypt.Enabled = False
            btnBarDecrypt.Enabled = False
            mnuICEEncrypt.Enabled = True
            mnuCtxEncrypt.Enabled = True
            btnBarEncrypt.Enabled = True
        End If

        txtText.Focus()
    End Sub

    ''' <summary>
    ''' The flag is set on the reused key manager before it is shown, so every call without an
    ''' argument resets it to False.
    ''' </summary>
    Private Sub GoKeys(Optional ByVal bQuickCreate As Boolean = False)
        m_frmKeyManager.m_bQuickCreate = bQuickCreate
        m_frmKeyManager.ShowDialog()
        txtText.Focus()
    End Sub

    ''' <summary>
    ''' Returns the user's Yes, No or Cancel; callers treat Yes as Save As, No as discard and Cancel
    ''' as abandoning the command.
    ''' </summary>
    Private Function SaveChangesPrompt() As DialogResult

        Dim result As DialogResult

        result = MessageBox.Show("The text in the " & m_strFileName & " file has changed." & ControlChars.CrLf & ControlChars.CrLf & "Do you want to save the changes?", "ScrambleIC", _
        MessageBoxButtons.YesNoCancel)

        Return result
    End Function

    ''' <summary>
    ''' Returns the text after the last backslash; C:\Docs\note.snow gives note.snow. A path without
    ''' a backslash is returned whole.
    ''' </summary>
    Private Function ExtractFileName(ByVal fullPath As String) As String
        Dim strFile As String
        Dim aStrings As String()
        Dim sepChars As Char() = New Char() {"\"c}

        aStrings = fullPath.Split(sepChars)
        strFile = aStrings(aStrings.Length - 1)

        Return strFile
    End Function

    ''' <summary>
    ''' Loads a file's text into the editor as a fresh, unchanged document.
    ''' </summary>
    Private Sub LoadFile(ByVal strFile As String)
        Try
            Dim fToLoad As FileStream
            Dim sr As StreamReader
            Dim strText As String

            ' Only a missing file is caught. The title is updated before the text is read. The file
            ' is opened for reading alone, so a read-only file loads too.
            fToLoad = New FileStream(strFile, FileMode.Open, FileAccess.Read)
            m_strFileName = ExtractFileName(strFile)
            m_strFullFilePath = strFile
            Me.Text = m_strFileName & " - ScrambleIC"

            ' StreamReader detects the encoding from a byte-order mark and otherwise reads UTF-8.
            sr = New StreamReader(fToLoad)
            strText = sr.ReadToEnd()
            txtText.Text = strText
            sr.Close()

            ' Assigning Text above fired TextChanged and set the flag, so it is cleared only
            ' afterwards.
            m_bDirty = False

            If CScrambleIC.CheckSig(txtText.Text) Then
                'enable/disable the menus accordingly
                mnuICEDecrypt.Enabled = True
                mnuCtxDecrypt.Enabled = True
                btnBarDecrypt.Enabled = True
                mnuICEEncrypt.Enabled = False
                mnuCtxEncrypt.Enabled = False
                btnBarEncrypt.Enabled = False
            Else
                'enable/disable the menus accordingly
                mnuICEDecrypt.Enabled = False
                mnuCtxDecrypt.Enabled = False
                btnBarDecrypt.Enabled = False
                mnuICEEncrypt.Enabled = True
                mnuCtxEncrypt.Enabled = True
                btnBarEncrypt.Enabled = True

            End If

            'set the initial undo status
            txtText.ClearUndo()
            ' Moves the caret to the top of the loaded text.
            txtText.SelectionStart = 0
            btnBarUndo.Enabled = False
            mnuEditUndo.Enabled = False
            mnuCtxUndo.Enabled = False

        Catch ex As FileNotFoundException
            MessageBox.Show("File not found: " & ex.Message, "ScrambleIC")
        End Try
    End Sub
End Class
