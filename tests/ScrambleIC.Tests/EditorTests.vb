''' <summary>What the main window, frmMain, does, with the dialogs it opens.</summary>
Public Class EditorTests

    <Fact>
    Public Sub StartOffersAKeyThenWarnsOfNoImportedKey()
        ' Both key folders are left empty, so the start finds neither an own key nor an imported
        ' key.
        ClearKeys()
        ' Answers are used in order: Yes to the offer of a key, the new-key form filled for carol,
        ' then OK on the warning about imported keys.
        Using answers As New DialogAnswers("Yes", DialogAnswers.NewKey("carol", "carolpk"), "OK")
            Using editor As New frmMain
                editor.Show()

                Assert.Equal("Untitled - ScrambleIC", editor.Text)
                Assert.NotEqual("", editor.sbpClock.Text)
                Assert.StartsWith("Until you create a public key", answers.Messages(0))
                Assert.StartsWith("You have no imported keys", answers.Messages(1))
                ' The new-key form has no msgbox_text field, so only the two message boxes are
                ' recorded.
                Assert.Equal(2, answers.Messages.Count)
                ' The key made through the form is written to the public key folder as the
                ' holder's name plus ".ice".
                Assert.Equal("carol", (New CScrambleIC).ParseKey(KeyToken(PublicKeys, "carol")).Name)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub LoadFileShowsAnEncryptedFileReadyToDecrypt()
        Using editor = StartEditor()
            ' The message is made with alice's own key and bob's imported key, the pair
            ' StartEditor placed, so the loaded text is a block these keys can decrypt.
            Dim message = (New CScrambleIC).Encrypt(KeyToken(PublicKeys, "alice"), KeyToken(ImportedKeys, "bob"), "alicepk", "Hello")
            Dim file = TempFile("message.snow")
            IO.File.WriteAllText(file, message)

            ' LoadFile is private and is reached by reflection, so no open dialog appears.
            CallPrivate(editor, "LoadFile", file)

            Assert.Equal(message, editor.txtText.Text)
            Assert.EndsWith("message.snow - ScrambleIC", editor.Text)
            ' And is used rather than AndAlso, so all three controls are read. A signed text
            ' enables only the decrypt commands.
            Assert.True(editor.mnuICEDecrypt.Enabled And editor.mnuCtxDecrypt.Enabled And editor.btnBarDecrypt.Enabled)
            Assert.False(editor.mnuICEEncrypt.Enabled Or editor.mnuCtxEncrypt.Enabled Or editor.btnBarEncrypt.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub OpenAsksToSaveChangesThenLoadsTheChosenFile()
        Using editor = StartEditor()
            Dim file = TempFile("plain.txt")
            IO.File.WriteAllText(file, "plain text")
            editor.txtText.Text = "changed"

            ' A cancelled Save As keeps the changed text and opens nothing.
            Using answers As New DialogAnswers("Yes", "Cancel")
                ' Yes asks to save the change, and the Save As dialog that follows is cancelled.
                editor.mnuFileOpen.PerformClick()

                ' Assert.Single shows the change prompt was the only message box; the file dialog
                ' is a form, not a message box.
                Assert.Contains("has changed", Assert.Single(answers.Messages))
            End Using
            Assert.Equal("changed", editor.txtText.Text)

            ' No discards the change. The open dialog then gets the full path typed in and its
            ' Open button clicked.
            Using answers As New DialogAnswers("No", DialogAnswers.ChooseFile(file, "Open"))
                editor.mnuFileOpen.PerformClick()

                Assert.Contains("has changed", answers.Messages(0))
            End Using
            Assert.Equal("plain text", editor.txtText.Text)
            Assert.EndsWith("plain.txt - ScrambleIC", editor.Text)
            ' The private field holding the start folder for the next file dialog is read by
            ' reflection; after the open it names the chosen file's folder.
            Assert.Equal(Path.GetDirectoryName(file), editor.GetType().GetField("m_strFileDialogInitDir", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(editor))
            Assert.True(editor.mnuICEEncrypt.Enabled)
            Assert.False(editor.mnuICEDecrypt.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub SaveAsksForANameOnceThenWritesToIt()
        Using editor = StartEditor()
            Dim file = TempFile("saved.snow")
            editor.txtText.Text = "first"

            ' With no file name yet, Save opens a save dialog, and the path is typed into it.
            Using answers As New DialogAnswers(DialogAnswers.ChooseFile(file, "Save"))
                editor.mnuFileSave.PerformClick()
            End Using
            Assert.Equal("first", IO.File.ReadAllText(file))
            Assert.EndsWith("saved.snow - ScrambleIC", editor.Text)

            editor.txtText.Text = "second"
            ' With no answers queued, any dialog would be cancelled and recorded as unexpected. An
            ' empty Messages therefore shows the second save wrote straight to the known file.
            Using answers As New DialogAnswers()
                ClickToolbar(editor.barMain, editor.btnBarSave)

                Assert.Empty(answers.Messages)
            End Using
            Assert.Equal("second", IO.File.ReadAllText(file))
        End Using
    End Sub

    <Fact>
    Public Sub NewAsksToSaveChangesOnlyWhenTheTextChanged()
        Using editor = StartEditor()
            editor.txtText.Text = "draft"

            ' The first New asks to save and gets Yes, then Cancel on the save dialog, which keeps
            ' the draft. The second New asks again and No clears the text. The third asks nothing
            ' because the blank text has not changed.
            Using answers As New DialogAnswers("Yes", "Cancel", "No")
                editor.mnuFileNew.PerformClick()
                Assert.Equal("draft", editor.txtText.Text)
                editor.mnuFileNew.PerformClick()
                editor.mnuFileNew.PerformClick()

                Assert.Equal(2, answers.Messages.Count)
                ' Messages(1) is the second prompt; the save dialog between the prompts is not
                ' counted.
                Assert.Contains("has changed", answers.Messages(1))
            End Using
            Assert.Equal("", editor.txtText.Text)
            Assert.Equal("Untitled - ScrambleIC", editor.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ExitAsksToSaveChangesThenClosesTheWindow()
        ' There is no Using block because Exit itself disposes the window, which the test checks.
        Dim editor = StartEditor()
        Dim file = TempFile("exit.txt")
        editor.txtText.Text = "draft"

        ' Cancel on the first prompt keeps the window open. The second Exit gets Yes, then the
        ' save dialog is given the path.
        Using answers As New DialogAnswers("Cancel", "Yes", DialogAnswers.ChooseFile(file, "Save"))
            editor.mnuFileExit.PerformClick()
            Assert.False(editor.IsDisposed)
            editor.mnuFileExit.PerformClick()

            Assert.Contains("has changed", answers.Messages(1))
        End Using
        Assert.Equal("draft", IO.File.ReadAllText(file))
        Assert.True(editor.IsDisposed)
    End Sub

    <Fact>
    Public Sub EditCommandsChangeTheTextAsNamed()
        Using editor = StartEditor()
            editor.txtText.Text = "hello world"
            ' Six characters in, five long: "world" is selected.
            editor.txtText.Select(6, 5)

            ' The cut leaves "hello " and enables paste in the menu, the context menu and the
            ' toolbar alike.
            ClickToolbar(editor.barMain, editor.btnBarCut)
            Assert.Equal("hello ", editor.txtText.Text)
            Assert.True(editor.mnuEditPaste.Enabled And editor.mnuCtxPaste.Enabled And editor.btnBarPaste.Enabled)

            editor.mnuEditUndo.PerformClick()
            Assert.Equal("hello world", editor.txtText.Text)

            editor.mnuEditSelectAll.PerformClick()
            editor.mnuEditCopy.PerformClick()
            Assert.Equal("hello world", Clipboard.GetText())

            editor.txtText.Select(0, 6)
            ' Delete removes the selected "hello " without touching the clipboard, which still
            ' holds "hello world" for the paste below.
            editor.mnuCtxDelete.PerformClick()
            Assert.Equal("world", editor.txtText.Text)

            editor.mnuCtxSelectAll.PerformClick()
            ' Pasting over the full selection replaces "world" with the clipboard's "hello world".
            editor.mnuCtxPaste.PerformClick()
            Assert.Equal("hello world", editor.txtText.Text)
        End Using
    End Sub

    <Fact>
    Public Sub FormatTogglesWordWrapAndAppliesTheChosenFont()
        Using editor = StartEditor()
            ' Word wrap starts on, and each click flips it.
            editor.mnuFormatWordWrap.PerformClick()
            Assert.False(editor.txtText.WordWrap)
            editor.mnuFormatWordWrap.PerformClick()
            Assert.True(editor.txtText.WordWrap)

            ' The font dialog is searched for any list box offering "12". That entry is selected
            ' before OK, so only the size is changed.
            Dim chooseSize12 As Action(Of Form) = Sub(f)
                                                      For Each c As Control In f.Controls
                                                          Dim list = TryCast(c, ListBox)
                                                          If list IsNot Nothing AndAlso list.FindStringExact("12") >= 0 Then list.SelectedIndex = list.FindStringExact("12")
                                                      Next
                                                      DialogAnswers.ClickButton(f, "OK")
                                                  End Sub
            Using answers As New DialogAnswers(chooseSize12)
                editor.mnuFormatFont.PerformClick()
            End Using
            Assert.Equal(12.0F, editor.txtText.Font.Size)
        End Using
    End Sub

    <Fact>
    Public Sub StatusBarHidesAndShows()
        Using editor = StartEditor()
            Dim height = editor.txtText.Height

            editor.mnuViewStatusBar.PerformClick()
            Assert.False(editor.stbStatus.Visible)
            ' Hiding the status bar grows the text box by the bar's height, and showing it again
            ' gives that height back.
            Assert.Equal(height + editor.stbStatus.Height, editor.txtText.Height)

            editor.mnuViewStatusBar.PerformClick()
            Assert.True(editor.stbStatus.Visible)
            Assert.Equal(height, editor.txtText.Height)
        End Using
    End Sub

    <Fact>
    Public Sub KeysListsOwnAndImportedKeysFromTheirTokens()
        Using editor = StartEditor()
            Dim own, imported As ListViewItem
            ' The manager's lists are read while it is open, then Done closes it and control
            ' returns to the test.
            Dim listThenDone As Action(Of Form) = Sub(f)
                                                      Dim manager = CType(f, frmKeyManager)
                                                      own = Assert.Single(manager.lvwMyPublicKeys.Items.Cast(Of ListViewItem))
                                                      imported = Assert.Single(manager.lvwImportedKeys.Items.Cast(Of ListViewItem))
                                                      ClickToolbar(manager.barMain, manager.btnDone)
                                                  End Sub
            Using answers As New DialogAnswers(listThenDone)
                editor.mnuICEKeys.PerformClick()
            End Using

            Assert.True(editor.Enabled)
            Assert.Equal("alice", own.SubItems(1).Text)
            ' The third column must equal the date parsed from alice's own token, written with
            ' DateTime.ToString.
            Assert.Equal((New CScrambleIC).ParseKey(KeyToken(PublicKeys, "alice")).DateCreated.ToString, own.SubItems(2).Text)
            Assert.Equal("bob", imported.SubItems(1).Text)
        End Using
    End Sub

    <Fact>
    Public Sub EncryptTurnsTheTextIntoABlockForTheImportedKey()
        Using editor = StartEditor()
            editor.txtText.Text = "Meet at noon"

            ' Proceed accepts the preselected key pair, then the passkey form is given alice's
            ' passkey.
            Using answers As New DialogAnswers(DialogAnswers.Proceed, DialogAnswers.Passkey("alicepk"))
                editor.mnuICEEncrypt.PerformClick()
            End Using

            Assert.True(editor.Enabled)
            Assert.StartsWith("-", editor.txtText.Text)
            ' CheckSig confirms the block carries the signature that enables only decrypting.
            Assert.True(CScrambleIC.CheckSig(editor.txtText.Text))
            Assert.True(editor.mnuICEDecrypt.Enabled And editor.mnuCtxDecrypt.Enabled And editor.btnBarDecrypt.Enabled)
            Assert.False(editor.mnuICEEncrypt.Enabled Or editor.mnuCtxEncrypt.Enabled Or editor.btnBarEncrypt.Enabled)
            ' Decrypting with bob's passkey shows the block was made by alice's key for bob's
            ' imported key.
            Dim onBobsSide = (New CScrambleIC).Decrypt(KeyToken(PublicKeys, "alice"), KeyToken(ImportedKeys, "bob"), "bobpk", editor.txtText.Text)
            Assert.Equal("Meet at noon", onBobsSide)
        End Using
    End Sub

    <Fact>
    Public Sub EncryptRefusesAnEmptyKeyFolderAndABlankOrWrongPasskey()
        ClearKeys()
        ' No declines to create a key and OK dismisses the imported-key warning, so the encrypt
        ' refusal is the third message, Messages(2).
        Using answers As New DialogAnswers("No", "OK", "OK")
            Using editor As New frmMain
                editor.Show()
                editor.txtText.Text = "Meet at noon"

                editor.mnuICEEncrypt.PerformClick()

                Assert.Equal("There are no keys in your public key folder", answers.Messages(2))
                Assert.Equal("Meet at noon", editor.txtText.Text)
            End Using
        End Using

        Using editor = StartEditor()
            editor.txtText.Text = "Meet at noon"
            ' Two rounds on the same text: a blank passkey and then a wrong one, each refused in a
            ' message box that OK closes.
            Using answers As New DialogAnswers(DialogAnswers.Proceed, DialogAnswers.Passkey(""), "OK",
                                               DialogAnswers.Proceed, DialogAnswers.Passkey("wrong"), "OK")
                editor.mnuICEEncrypt.PerformClick()
                editor.mnuICEEncrypt.PerformClick()

                Assert.Equal({"Cannot encrypt data with a blank passkey.", "Invalid passkey or corrupt key file."}, answers.Messages)
            End Using
            Assert.Equal("Meet at noon", editor.txtText.Text)
        End Using
    End Sub

    <Fact>
    Public Sub DecryptRefusesAWrongPasskeyThenGivesTheTextBack()
        Using editor = StartEditor()
            Dim text = "Line one" & vbCrLf & "  line two"
            ' Here bob is the sender and alice the receiver, so the editor must decrypt with
            ' alice's passkey.
            Dim message = (New CScrambleIC).Encrypt(KeyToken(ImportedKeys, "bob"), KeyToken(PublicKeys, "alice"), "bobpk", text)
            editor.txtText.Text = message

            Using answers As New DialogAnswers(DialogAnswers.Proceed, DialogAnswers.Passkey("wrong"), "OK",
                                               DialogAnswers.Proceed, DialogAnswers.Passkey("alicepk"))
                editor.mnuICEDecrypt.PerformClick()
                Assert.Equal("Invalid Passkey.", Assert.Single(answers.Messages))
                Assert.Equal(message, editor.txtText.Text)

                editor.mnuICEDecrypt.PerformClick()
            End Using

            ' The carriage return, line feed and the leading spaces come back exactly.
            Assert.Equal(text, editor.txtText.Text)
            Assert.True(editor.mnuICEEncrypt.Enabled)
            Assert.False(editor.mnuICEDecrypt.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub DecryptStopsWhereTheSendersKeyFileIsMissing()
        Using editor = StartEditor()
            Dim message = (New CScrambleIC).Encrypt(KeyToken(ImportedKeys, "bob"), KeyToken(PublicKeys, "alice"), "bobpk", "Hello")
            editor.txtText.Text = message
            ' bob stays listed from the start, but his key now stands under another file name.
            File.Move(Path.Combine(ImportedKeys, "bob.ice"), Path.Combine(ImportedKeys, "bob-from-mail.ice"))

            Using answers As New DialogAnswers(DialogAnswers.Proceed, "OK")
                editor.mnuICEDecrypt.PerformClick()

                Assert.Equal("Could not find source key data.", Assert.Single(answers.Messages))
            End Using
            Assert.True(editor.Enabled)
            Assert.Equal(message, editor.txtText.Text)
        End Using
    End Sub

    <Fact>
    Public Sub HelpTopicsFindsTheHelpPageBesideTheProgram()
        ' The page must sit in the Help folder beside the program.
        Assert.True(File.Exists(Application.StartupPath & "\Help\scrambleichelp.htm"))

        Using editor = StartEditor()
            Using answers As New DialogAnswers()
                ' Handing the page to the desktop may fail where there is none; only the lookup is checked.
                Record.Exception(Sub() editor.mnuHelpTopics.PerformClick())

                ' No message box appears, so the page was found.
                Assert.Empty(answers.Messages)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub AboutShowsTheAboutTextUntilClosed()
        Using editor = StartEditor()
            Dim about As String = Nothing
            ' The about text is read while the form is open, then its Close button is clicked.
            Dim readThenClose As Action(Of Form) = Sub(f)
                                                       about = CType(f, frmAbout).txtAbout.Text
                                                       DialogAnswers.ClickButton(f, "Close")
                                                   End Sub
            Using answers As New DialogAnswers(readThenClose)
                editor.mnuHelpAbout.PerformClick()
            End Using

            Assert.True(editor.Enabled)
            Assert.StartsWith("ScrambleIC (C) 2004", about)
        End Using
    End Sub

End Class
