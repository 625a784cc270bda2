''' <summary>The key manager, frmKeyManager, and the key choice, frmSelectKeys.</summary>
Public Class KeyTests

    <Fact>
    Public Sub NewKeyWritesTheHoldersKeyAndListsIt()
        ClearKeys()
        ' Two new-key answers serve two clicks: the first makes dave's key, the second a key with
        ' a blank holder.
        Using manager As New frmKeyManager, answers As New DialogAnswers(DialogAnswers.NewKey("dave", "davepk"), DialogAnswers.NewKey("", "pk"))
            ClickToolbar(manager.barMain, manager.btnNewKey)

            Assert.Equal("dave", (New CScrambleIC).ParseKey(KeyToken(PublicKeys, "dave")).Name)
            Assert.Equal("dave", Assert.Single(manager.lvwMyPublicKeys.Items.Cast(Of ListViewItem)).SubItems(1).Text)
            ' The manager's name collection is keyed by the holder name.
            Assert.Equal("dave", manager.m_aPublicKeyNames("dave"))

            ' A blank holder name makes a key with no name.
            ClickToolbar(manager.barMain, manager.btnNewKey)
            ' A blank holder still gets a key file, named ".ice" alone.
            Assert.Equal("", (New CScrambleIC).ParseKey(KeyToken(PublicKeys, "")).Name)
        End Using
    End Sub

    <Fact>
    Public Sub NewKeyRefusesABlankPasskeyAHolderWhoseKeyExistsAndWhatDoesNotFit()
        ClearKeys()
        Dim existing = MakeKey(PublicKeys, "dave", "davepk")
        ' Each of the four clicks gets a new-key answer followed by OK on its refusal, so the
        ' messages come in click order.
        Using manager As New frmKeyManager, answers As New DialogAnswers(DialogAnswers.NewKey("erin", ""), "OK", DialogAnswers.NewKey("dave", "other"), "OK",
                                                                            DialogAnswers.NewKey("erin", New String("p"c, 46)), "OK", DialogAnswers.NewKey(New String("e"c, 92), "pk"), "OK")
            For i = 1 To 4
                ClickToolbar(manager.barMain, manager.btnNewKey)
            Next

            Assert.Equal({"You cannot create a public key token with a blank passkey.", "A key for this name already exists.",
                          "The passkey is too long to fit in the key.", "The text is too long to fit in a block of 92 characters."}, answers.Messages)
            ' No refused attempt leaves a file, and dave's existing token is not overwritten.
            Assert.Equal({"dave.ice"}, Directory.GetFiles(PublicKeys).Select(Function(f) Path.GetFileName(f)))
            Assert.Equal(existing, KeyToken(PublicKeys, "dave"))
            Assert.Empty(manager.lvwMyPublicKeys.Items)
        End Using
    End Sub

    <Fact>
    Public Sub DeleteKeysRemovesTheCheckedKeysAndTheirFiles()
        ClearKeys()
        MakeKey(PublicKeys, "amy", "pk")
        MakeKey(PublicKeys, "ben", "pk")
        MakeKey(ImportedKeys, "cat", "pk")
        MakeKey(ImportedKeys, "dan", "pk")
        Using manager As New frmKeyManager, answers As New DialogAnswers("Yes")
            ' The manager is never shown, so ScanKeys is called directly to fill both lists from
            ' the folders.
            manager.ScanKeys()
            For Each item As ListViewItem In manager.lvwMyPublicKeys.Items
                item.Checked = True
            Next
            ' Of the imported keys only cat is checked, so dan must survive.
            manager.lvwImportedKeys.Items.Cast(Of ListViewItem).Single(Function(i) i.SubItems(1).Text = "cat").Checked = True
            Assert.True(manager.btnDeleteKey.Enabled)

            ClickToolbar(manager.barMain, manager.btnDeleteKey)

            ' A single confirmation covers every checked key in both lists.
            Assert.StartsWith("Are you sure", Assert.Single(answers.Messages))
            Assert.Empty(manager.lvwMyPublicKeys.Items)
            Assert.Equal("dan", Assert.Single(manager.lvwImportedKeys.Items.Cast(Of ListViewItem)).SubItems(1).Text)
            Assert.Equal({"dan.ice"}, Directory.GetFiles(PublicKeys).Concat(Directory.GetFiles(ImportedKeys)).Select(Function(f) Path.GetFileName(f)))
            ' Deleting own keys also removes their names from the manager's collection.
            Assert.Equal(0, manager.m_aPublicKeyNames.Count)
            ' With nothing left checked, delete is disabled again.
            Assert.False(manager.btnDeleteKey.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub SelectKeysOffersNamesSorted()
        Using selectKeys As New frmSelectKeys
            Dim own As New Collection From {"zoe", "amy"}
            Dim imported As New Collection From {"max", "bob"}

            ' Populate sorts each list and selects its first name, so the original order zoe, amy
            ' does not matter.
            selectKeys.Populate(own, imported)

            Assert.Equal({"amy", "zoe"}, selectKeys.cboSourceKeys.Items.Cast(Of String))
            Assert.Equal("amy", selectKeys.cboSourceKeys.SelectedItem)
            ' The imported names are sorted too, which puts bob ahead of max.
            Assert.Equal("bob", selectKeys.cboTargetKeys.SelectedItem)
        End Using
    End Sub

    <Fact>
    Public Sub SelectKeysRefusesAnEmptyImportedKeyList()
        Using selectKeys As New frmSelectKeys
            ' Assert.Throws requires the exact type Exception, so a derived exception type would
            ' fail the test.
            Dim ex = Assert.Throws(Of Exception)(Sub() selectKeys.Populate(New Collection From {"amy"}, New Collection))

            Assert.Equal("There are no keys in your imported keys folder", ex.Message)
        End Using
    End Sub

End Class
