''' <summary>The key manager, frmKeyManager, and the key choice, frmSelectKeys.</summary>
Public Class KeyTests

    <Fact>
    Public Sub NewKeyWritesTheHoldersKeyAndListsIt()
        ClearKeys()
        Using manager As New frmKeyManager, answers As New DialogAnswers(DialogAnswers.NewKey("dave", "davepk"))
            ClickToolbar(manager.barMain, manager.btnNewKey)

            Assert.Equal("dave", (New CScrambleIC).ParseKey(KeyToken(PublicKeys, "dave")).Name)
            Assert.Equal("dave", Assert.Single(manager.lvwMyPublicKeys.Items.Cast(Of ListViewItem)).SubItems(1).Text)
            Assert.Equal("dave", manager.m_aPublicKeyNames("dave"))
        End Using
    End Sub

    <Fact>
    Public Sub NewKeyRefusesABlankPasskeyAndAHolderWhoseKeyExists()
        ClearKeys()
        Dim existing = MakeKey(PublicKeys, "dave", "davepk")
        Using manager As New frmKeyManager, answers As New DialogAnswers(DialogAnswers.NewKey("erin", ""), "OK", DialogAnswers.NewKey("dave", "other"), "OK")
            ClickToolbar(manager.barMain, manager.btnNewKey)
            ClickToolbar(manager.barMain, manager.btnNewKey)

            Assert.Equal({"You cannot create a public key token with a blank passkey.", "A key for this name already exists."}, answers.Messages)
            Assert.False(File.Exists(Path.Combine(PublicKeys, "erin.ice")))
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
            manager.ScanKeys()
            For Each item As ListViewItem In manager.lvwMyPublicKeys.Items
                item.Checked = True
            Next
            manager.lvwImportedKeys.Items.Cast(Of ListViewItem).Single(Function(i) i.SubItems(1).Text = "cat").Checked = True
            Assert.True(manager.btnDeleteKey.Enabled)

            ClickToolbar(manager.barMain, manager.btnDeleteKey)

            Assert.StartsWith("Are you sure", Assert.Single(answers.Messages))
            Assert.Empty(manager.lvwMyPublicKeys.Items)
            Assert.Equal("dan", Assert.Single(manager.lvwImportedKeys.Items.Cast(Of ListViewItem)).SubItems(1).Text)
            Assert.Equal({"dan.ice"}, Directory.GetFiles(PublicKeys).Concat(Directory.GetFiles(ImportedKeys)).Select(Function(f) Path.GetFileName(f)))
            Assert.Equal(0, manager.m_aPublicKeyNames.Count)
            Assert.False(manager.btnDeleteKey.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub SelectKeysOffersNamesSorted()
        Using selectKeys As New frmSelectKeys
            Dim own As New Collection From {"zoe", "amy"}
            Dim imported As New Collection From {"max", "bob"}

            selectKeys.Populate(own, imported)

            Assert.Equal({"amy", "zoe"}, selectKeys.cboSourceKeys.Items.Cast(Of String))
            Assert.Equal("amy", selectKeys.cboSourceKeys.SelectedItem)
            Assert.Equal("bob", selectKeys.cboTargetKeys.SelectedItem)
        End Using
    End Sub

    <Fact>
    Public Sub SelectKeysRefusesAnEmptyImportedKeyList()
        Using selectKeys As New frmSelectKeys
            Dim ex = Assert.Throws(Of Exception)(Sub() selectKeys.Populate(New Collection From {"amy"}, New Collection))

            Assert.Equal("There are no keys in your imported keys folder", ex.Message)
        End Using
    End Sub

End Class
