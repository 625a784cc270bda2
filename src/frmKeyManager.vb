Option Strict Off
Option Explicit On
''' <summary>
''' Lists the holder names parsed from the .ice token files under "Public Keys" and "Imported Keys"
''' in the startup folder. It also creates a key file from a holder name and passkey, and deletes
''' the checked keys with their files.
''' </summary>
Public Class frmKeyManager

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private m_bHasCheckedPublicKeys As Boolean = False
    Private m_bHasCheckedImportedKeys As Boolean = False
    Public m_aPublicKeyNames As New Collection
    Public m_aImportedKeyNames As New Collection
    Public m_bQuickCreate As Boolean = False

    Private Sub frmKeyManager_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Quick-create mode shows the new-key dialog and then closes, so the form is never used
        ' for browsing.
        If m_bQuickCreate Then
            NewKey()
            Me.Close()
        End If

        ' Nothing is checked yet, so Delete starts disabled until an ItemCheck handler enables it.
        Me.btnDeleteKey.Enabled = False
        ScanKeys()
    End Sub

    Private Sub barMain_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles barMain.ButtonClick
        ' These strings must match the Tag values set on the toolbar buttons in the designer.
        Select Case e.Button.Tag
            Case "NewKey"
                NewKey()

            Case "DeleteKey"
                DeleteKeys()

            Case "Done"
                Done()

        End Select
    End Sub

    Private Sub NewKey()
        Dim fNewKey As New frmNewKey
        Dim lResult As DialogResult
        Dim lIceToken As String
        Dim lKeyHolder As String
        Dim lPasskey As String
        Dim fsFile As System.IO.FileStream
        Dim swWrite As System.IO.StreamWriter

        lResult = fNewKey.ShowDialog
        If lResult = DialogResult.OK Then
            Dim iceScrambleIC As New CScrambleIC

            lKeyHolder = fNewKey.txtKeyHolder.Text
            lPasskey = fNewKey.txtPasskey.Text

            ' A blank passkey is rejected before any file is opened, so no empty token file is
            ' left behind.
            If lPasskey = "" Then
                System.Windows.Forms.MessageBox.Show("You cannot create a public key token with a blank passkey.", "ScrambleIC Error", MessageBoxButtons.OK)
                Exit Sub
            End If

            fNewKey.txtKeyHolder.Text = ""
            fNewKey.txtPasskey.Text = ""

            'Create a new public key token file.
            Try
                ' CreateNew throws IOException when the file already exists, which is how a
                ' duplicate holder name is detected. Any other IOException is shown as it is.
                fsFile = New System.IO.FileStream(Application.StartupPath & "\Public Keys\" & lKeyHolder & ".ice", IO.FileMode.CreateNew)
            Catch ex As System.IO.IOException
                If System.IO.File.Exists(Application.StartupPath & "\Public Keys\" & lKeyHolder & ".ice") Then
                    System.Windows.Forms.MessageBox.Show("A key for this name already exists.", "ScrambleIC Error", MessageBoxButtons.OK)
                Else
                    System.Windows.Forms.MessageBox.Show(ex.Message, "ScrambleIC Error", MessageBoxButtons.OK)
                End If
                Exit Sub
            End Try

            Try
                lIceToken = iceScrambleIC.CreateKey(lKeyHolder, lPasskey)
            Catch ex As CScrambleIC.EncryptionException
                ' A passkey or name too long for the key is refused, and the empty file made
                ' above is removed, so that no unreadable key is left.
                fsFile.Close()
                System.IO.File.Delete(fsFile.Name)
                System.Windows.Forms.MessageBox.Show(ex.Message, "ScrambleIC Error", MessageBoxButtons.OK)
                Exit Sub
            End Try

            swWrite = New System.IO.StreamWriter(fsFile)
            swWrite.Write(lIceToken)
            swWrite.Close()

            ' The holder name is also the key, so DeleteKeys can remove it by name.
            Me.m_aPublicKeyNames.Add(lKeyHolder, lKeyHolder)

            Me.AddKeyToListView(Me.lvwMyPublicKeys, lKeyHolder, Now, 0)
        End If
    End Sub

    Private Sub DeleteKeys()
        Dim lResult As DialogResult
        Dim lKeys As ListView.CheckedListViewItemCollection
        Dim lKeyName As String
        Dim aColKeysToDelete As New Collection
        Dim iLVI As ListViewItem

        lResult = System.Windows.Forms.MessageBox.Show("Are you sure you want to delete the selected keys?", "ScrambleIC Delete Keys", MessageBoxButtons.YesNo)

        'Use this to delete the appropriate files
        If lResult = DialogResult.Yes Then
            lKeys = Me.lvwMyPublicKeys.CheckedItems

            For Each iLVI In lKeys
                ' Column 0 is the empty checkbox column, so the holder name is in SubItems(1).
                aColKeysToDelete.Add(iLVI.SubItems(1).Text)
                Me.lvwMyPublicKeys.Items.Remove(iLVI)
            Next

            For Each lKeyName In aColKeysToDelete
                Me.m_aPublicKeyNames.Remove(lKeyName)
                Me.RemoveKeyFromListView(Me.lvwMyPublicKeys, lKeyName)
                Try
                    ' Delete errors are ignored so that one missing file does not stop the
                    ' remaining deletions. File.Delete takes no wildcards, and a name with a
                    ' folder separator in it names no file of this folder, so it is not deleted.
                    If lKeyName.IndexOfAny("\/".ToCharArray()) < 0 Then System.IO.File.Delete(Application.StartupPath & "\Public Keys\" & lKeyName & ".ice")
                Catch ex As Exception

                End Try
            Next

            aColKeysToDelete = New Collection

            lKeys = Me.lvwImportedKeys.CheckedItems

            For Each iLVI In lKeys
                aColKeysToDelete.Add(iLVI.SubItems(1).Text)
                Me.lvwImportedKeys.Items.Remove(iLVI)
            Next

            For Each lKeyName In aColKeysToDelete
                Me.m_aImportedKeyNames.Remove(lKeyName)
                Me.RemoveKeyFromListView(Me.lvwImportedKeys, lKeyName)
                Try
                    If lKeyName.IndexOfAny("\/".ToCharArray()) < 0 Then System.IO.File.Delete(Application.StartupPath & "\Imported Keys\" & lKeyName & ".ice")
                Catch ex As Exception

                End Try
            Next

            aColKeysToDelete = Nothing
            m_bHasCheckedPublicKeys = False
            m_bHasCheckedImportedKeys = False
            Me.btnDeleteKey.Enabled = False
        End If
    End Sub


    Private Sub Done()
        ' The form is hidden rather than closed, so it and its collections stay alive. ScanKeys
        ' can refresh them on reuse. Setting DialogResult first ends the modal loop, so the main
        ' window is enabled again.
        Me.DialogResult = DialogResult.OK
        Me.Hide()
    End Sub

    Private Sub AddKeyToListView(ByVal lvw As ListView, ByVal name As String, ByVal dateCreated As Date, ByVal uses As Integer)
        Dim iItem As ListViewItem

        ' Column order is checkbox (empty text), holder name, then date, matching the designer's
        ' column headers.
        iItem = lvw.Items.Add("")
        iItem.SubItems.Add(name)
        iItem.SubItems.Add(dateCreated.ToString)
    End Sub

    Private Sub RemoveKeyFromListView(ByVal lvw As ListView, ByVal name As String)
        Dim lCount As Integer
        Dim iItem As ListViewItem

        For lCount = 0 To lvw.Items.Count - 1
            If lvw.Items(lCount).SubItems(1).Text = name Then
                iItem = lvw.Items(lCount)
                lvw.Items.Remove(iItem)
                Exit Sub
            End If
        Next
    End Sub

    Private Sub lvwMyPublicKeys_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lvwMyPublicKeys.ItemCheck
        ' ItemCheck is raised before the state changes, so CheckedItems still holds the old set
        ' and e.NewValue gives this item's new state.
        If Me.lvwMyPublicKeys.CheckedItems.Count > 1 Or e.NewValue = CheckState.Checked Then
            m_bHasCheckedPublicKeys = True
        Else
            m_bHasCheckedPublicKeys = False
        End If

        ' Delete stays enabled while either list has a check. Each handler updates only its own
        ' flag.
        If m_bHasCheckedPublicKeys Or m_bHasCheckedImportedKeys Then
            Me.btnDeleteKey.Enabled = True
        Else
            Me.btnDeleteKey.Enabled = False
        End If
    End Sub

    Private Sub lvwImportedKeys_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lvwImportedKeys.ItemCheck
        If Me.lvwImportedKeys.CheckedItems.Count > 1 Or e.NewValue = CheckState.Checked Then
            m_bHasCheckedImportedKeys = True
        Else
            m_bHasCheckedImportedKeys = False
        End If

        If m_bHasCheckedPublicKeys Or m_bHasCheckedImportedKeys Then
            Me.btnDeleteKey.Enabled = True
        Else
            Me.btnDeleteKey.Enabled = False
        End If
    End Sub

    Public Sub ScanKeys()
        Dim lKeyInfo As CScrambleIC.KeyData
        Dim iceScrambleIC As CScrambleIC
        Dim lFile As System.IO.FileInfo
        Dim fsFileRead As System.IO.FileStream
        Dim sr As System.IO.StreamReader
        Dim lIceText As String
        Dim lCount As Integer

        'Public Keys
        'Each key has a filename in the format KeyHolder.ice
        'KeyHolder = Name stored in token file.

        'Empty the keyName collection so it can be repopulated
        m_aPublicKeyNames = New Collection
        ' The collections are replaced rather than appended to, so a rescan does not hit duplicate
        ' keys.
        m_aImportedKeyNames = New Collection

        lvwMyPublicKeys.Items.Clear()
        lvwImportedKeys.Items.Clear()

        'Get the list of keys
        Dim di As System.IO.DirectoryInfo = New System.IO.DirectoryInfo(Application.StartupPath & "\Public Keys\")
        Dim aIceFiles() As System.IO.FileInfo = di.GetFiles("*.ice")
        For Each lFile In aIceFiles
            fsFileRead = New System.IO.FileStream(lFile.FullName, IO.FileMode.Open, IO.FileAccess.Read)
            sr = New System.IO.StreamReader(fsFileRead)
            lIceText = sr.ReadToEnd
            sr.Close()

            iceScrambleIC = New CScrambleIC
            ' The listed name comes from the token contents, not the file name.
            lKeyInfo = iceScrambleIC.ParseKey(lIceText, False)
            AddKeyToListView(lvwMyPublicKeys, lKeyInfo.Name, lKeyInfo.DateCreated, 0)
            m_aPublicKeyNames.Add(lKeyInfo.Name, lKeyInfo.Name)
        Next

        'Imported Keys
        'Each key has a filename in the format KeyHolder.ice
        'KeyHolder = Name stored in token file.

        'Get the list of keys
        di = New System.IO.DirectoryInfo(Application.StartupPath & "\Imported Keys\")
        aIceFiles = di.GetFiles("*.ice")
        For lCount = 0 To aIceFiles.Length - 1
            lFile = aIceFiles(lCount)
            fsFileRead = New System.IO.FileStream(lFile.FullName, IO.FileMode.Open, IO.FileAccess.Read)
            sr = New System.IO.StreamReader(fsFileRead)
            lIceText = sr.ReadToEnd
            sr.Close()

            iceScrambleIC = New CScrambleIC
            lKeyInfo = iceScrambleIC.ParseKey(lIceText, False)
            AddKeyToListView(lvwImportedKeys, lKeyInfo.Name, lKeyInfo.DateCreated, 0)
            m_aImportedKeyNames.Add(lKeyInfo.Name, lKeyInfo.Name)
        Next

    End Sub

End Class
