''' <summary>The program's own cipher, CScrambleIC, between two holders' keys.</summary>
Public Class CipherTests

    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so every test gets freshly made
    ''' tokens for both holders, each holder's passkey being the one passed here.
    ''' </summary>
    Private ReadOnly m_alice As String = (New CScrambleIC).CreateKey("alice", "alicepk")
    Private ReadOnly m_bob As String = (New CScrambleIC).CreateKey("bob", "bobpk")

    <Fact>
    Public Sub ParseKeyReadsTheHolderAndDateThatCreateKeyWrote()
        Dim key = (New CScrambleIC).ParseKey(m_alice)

        Assert.Equal("alice", key.Name)
        ' The date must fall within the last minute, so ParseKey has to return the moment
        ' CreateKey ran rather than a fixed value.
        Assert.InRange(key.DateCreated, Now.AddMinutes(-1), Now)
    End Sub

    <Fact>
    Public Sub DecryptGivesBackEachLineOfTextWithLineFeeds()
        ' Indentation, accented letters, a tab and braces are mixed in. The expected result turns
        ' each vbLf into vbCrLf, because Decrypt hands the lines back joined by carriage return
        ' and line feed.
        Dim text = "Dear Bob," & vbLf & "    the meeting moves to the hall beside the old station on Friday." & vbLf & "Café à" & vbTab & "{ 8 }" & vbLf & "Alice"

        Dim message = (New CScrambleIC).Encrypt(m_alice, m_bob, "alicepk", text)

        Assert.Equal(text.Replace(vbLf, vbCrLf), (New CScrambleIC).Decrypt(m_alice, m_bob, "bobpk", message))
    End Sub

    <Fact>
    Public Sub DecryptRefusesKeysTheMessageWasNotMadeFor()
        Dim carol = (New CScrambleIC).CreateKey("carol", "carolpk")
        Dim message = (New CScrambleIC).Encrypt(m_alice, m_bob, "alicepk", "secret")

        ' Replacing either side's token with carol's must fail, and each side gets its own
        ' message.
        Dim wrongSender = Assert.Throws(Of CScrambleIC.EncryptionException)(Sub() Call (New CScrambleIC).Decrypt(carol, m_bob, "bobpk", message))
        Dim wrongReceiver = Assert.Throws(Of CScrambleIC.EncryptionException)(Sub() Call (New CScrambleIC).Decrypt(m_alice, carol, "carolpk", message))

        Assert.Equal("This message cannot be decrypted with the selected imported key.", wrongSender.Message)
        Assert.Equal("This message cannot be decrypted with the selected public key.", wrongReceiver.Message)
    End Sub

    <Fact>
    Public Sub EncryptLeavesSignedTextAndDecryptLeavesUnsignedText()
        Dim message = (New CScrambleIC).Encrypt(m_alice, m_bob, "alicepk", "secret")

        ' Signed text is returned unchanged when encrypted again, and unsigned text passes through
        ' Decrypt as it is.
        Assert.Equal(message, (New CScrambleIC).Encrypt(m_alice, m_bob, "alicepk", message))
        Assert.Equal("plain", (New CScrambleIC).Decrypt(m_alice, m_bob, "bobpk", "plain"))
    End Sub

End Class
