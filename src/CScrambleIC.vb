Imports System.Text.RegularExpressions
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

' Contains our class for encrypting with the ScrambleIC module
''' <summary>
''' ScrambleIC encryption class.
''' </summary>
''' <remarks>This class encrypts data using the ScrambleIC algorithm, which employs
''' a unique alphabetical "rotor" system much like those machines employed a long time
''' ago for secure communications.</remarks>
Public Class CScrambleIC

#Region "Encryption System Constants"

    Private Const __buffsize As Integer = 92
    Private Const __header As String = "SCRAMBLE ICE ENABLED"
    Private Const __keyheader As String = "SCRAMBLE ICE KEY"
    Private Const __terminus As Integer = 126 ' ~ char (for padding)
    Private Const __linebreak As Integer = 125 ' } char (for adhering to 92 chars/line specs of encrypted messages)

#End Region

#Region "<<< Variables >>>"

    Private m_alphanum(92) As Char
    Private m_code(92) As Char
    Private m_cogs As CCog

#End Region

#Region "Public Functions"

    ''' <summary>
    ''' Class constructor and initializer.
    ''' </summary>
    ''' <remarks>This creates a backup of the base text</remarks>
    Public Sub New()
        Dim i As Integer

        ' Set our alphanumeric data, and our Code data (which code data gets overritten later)
        For i = 0 To m_alphanum.Length - 1
            m_alphanum(i) = Chr(i + CBlock.__alpha)
            m_code(i) = m_alphanum(i)
        Next i
    End Sub

    ''' <summary>
    ''' Encrypts data according to the two specified keys.
    ''' </summary>
    ''' <returns>An encrypted version of the data</returns>
    Public Function Encrypt(ByVal strSrcKey As String, ByVal strDstKey As String, ByVal strPK As String, ByVal strData As String) As String
        Dim strBuff As String
        Dim i As Integer
        Dim strLines() As String
        Dim strCurLine As String
        Dim x, y As Integer
        Dim strExcess As String

        ' Return the raw data if it's already encrypted
        strBuff = strData
        If CheckSig(strData) Then Return strBuff Else strBuff = ""

        Try

            ' Format the header
            Dim blockHdr As New CBlock(__buffsize)
            blockHdr.Fill("-"c)
            Dim i2 As Integer = blockHdr.Size() / 2 - __header.Length / 2
            For i = 0 To __header.Length - 1
                blockHdr.PutChar(i2, __header(i))
                i2 += 1
            Next i

            strBuff &= blockHdr.GetString() & vbNewLine

            ' Check that the keys match
            Dim keySrc As KeyData = ParseKey(strSrcKey, True)
            If Not ScrambleLine(strPK) = keySrc.PK Then Throw New EncryptionException("Invalid passkey or corrupt key file.")

            strBuff &= EncryptLine(keySrc.Hash)
            Dim keyDst As KeyData = ParseKey(strDstKey, True)
            strBuff &= EncryptLine(keyDst.Hash)
            ' Encrypt the cogs
            strBuff &= EncryptLine(GenerateCogs())

            ' Encrypt the text data line by line, preserving the leading spaces
            strLines = strData.Replace(vbCrLf, vbLf).Split(vbLf)
            For i = 0 To strLines.Length - 1
                Dim strLine As String = strLines(i)
                x = 0
                For y = 0 To strLine.Length - 1
                    If strLine.Chars(y) <> " "c Then Exit For
                    x += 1
                Next y
                strLines(i) = strLine.Substring(x)
                strLines(i) = Chr(x + CBlock.__alpha + 1) & strLines(i) ' I would trim all leading spaces and dump the number on the front of the encrypted data, but no - this way it's more confusing. heh.
            Next i

            ' Rebuild the text database
            strExcess = ""
            For i = 0 To strLines.Length - 1
                strCurLine = strLines(i)
                ' Take care of line length limitations
                If strCurLine.Length > 46 Then
                    ' Special case for a special case
                    strExcess = "!" & strCurLine.Substring(46)
                    strCurLine = strCurLine.Substring(0, 46) & "}"
                End If

                strBuff &= EncryptLine(ScrambleLine(strCurLine))
                ' Take care of line length limitations
                If strExcess.Length > 0 Then
                    strLines(i) = strExcess
                    strExcess = ""
                    i -= 1
                End If
            Next i

            ' Finalize footer
            blockHdr.Reset()
            blockHdr.Fill("-"c)
            strBuff &= blockHdr.GetString()

        Catch ex As EncryptionException
            ' Pass on a selectively filtered exception
            Throw ex
        End Try

        Return strBuff

    End Function

    Private Function GenerateCogs() As String
        m_cogs = New CCog(CBlock.Digit, CBlock.Digit, CBlock.Digit)

        ' Encrypt the cogs
        ' Our rotors - just set those gears; this algorithm is kind of custom and kind of not,
        ' but rather than having static rotors, decided to implement a complicated pseudo-random
        ' number generation system to determine them each encryption.  Of course, if you can decypher
        ' my relatively meagre code, go nuts, but do I really have to fear anybody out there snooping
        ' around?  :P
        Dim iRots As Integer = m_cogs.C1 * 3 + m_cogs.C2 * 2 + m_cogs.C3
        Dim iNewRot As Integer = 0
        ' Step the rotor that many times in code
        For n As Integer = 0 To iRots
            iNewRot += 1
            If iNewRot Mod m_alphanum.Length = 0 Then iNewRot = 0
        Next n
        ' Set the rotor - this now will translate ONLY into m_code[], and back again.
        For y As Integer = 0 To m_alphanum.Length - 1
            m_code(y) = m_alphanum(iNewRot)
            iNewRot += 1
            If iNewRot = m_alphanum.Length Then iNewRot = 0
        Next y
        ' This will record our cogs.
        Dim cogs As String = Chr(m_cogs.C1) & Chr(m_cogs.C2) & Chr(m_cogs.C3)
        Return cogs
    End Function

    Private Function ScrambleLine(ByVal strLine As String) As String
        Dim strBuff As String = ""
        Dim i As Integer

        For i = 0 To strLine.Length - 1
            If strLine(i) <> "}"c Then
                strBuff &= TranslateCharacter(strLine.Chars(i))
            Else
                strBuff &= "}"
            End If
        Next i

        Return strBuff
    End Function

    Private Function EncryptLine(ByVal strLine As String) As String
        Dim block As New CBlock(__buffsize)
        Dim i As Integer = 0

        Try
            i = block.FetchIDX(strLine.Length)
        Catch exc As EncryptionException
            Throw exc
        End Try
        block.PutChar(0, Chr(i + CBlock.__alpha))
        ' Fill the block with encrypted data
        For n As Integer = 0 To strLine.Length - 1
            block.PutChar(i, strLine.Chars(n))
            i += 1
        Next n
        block.PutChar(i, Chr(__terminus))
        block.Fill()
        Return block.GetString() & vbNewLine
    End Function

    Private Function EncryptPK(ByVal strPK As String) As String
        Dim block As New CBlock(__buffsize)
        Dim r As Integer = 0
        Dim i As Integer = 0

        ' Chop up the pk into our bitch-ass blocks
        For n As Integer = 0 To strPK.Length - 1
            Try
                i = block.FetchIDX
            Catch exc As EncryptionException
                Throw exc
            End Try
            block.PutChar(r, Chr(i + CBlock.__alpha))
            block.PutChar(i, strPK.Chars(n))
            r = i + 1
        Next n
        ' Put padding in the remaining blocks
        block.PutChar(r, Chr(__terminus))
        block.Fill()
        Return block.GetString() & vbNewLine
    End Function

    ''' <summary>
    ''' Decrypts data according to the two specified keys.
    ''' </summary>
    ''' <returns>A decrypted version of the data</returns>
    Public Function Decrypt(ByVal strSrcKey As String, ByVal strDstKey As String, ByVal strPK As String, ByVal strData As String) As String
        Dim strBuff As String
        Dim strLines() As String
        Dim i As Integer
        Dim strLine, strSrcHash, strDstHash As String
        Dim pref, postf As Char
        Dim x, y As Integer

        ' Return the raw data if it isn't encrypted
        strBuff = strData
        If Not CheckSig(strData) Then Return strBuff Else strBuff = ""

        Try
            ' Split our data into appropriately sized blocks.
            strLines = strData.Split(vbNewLine)
            ' Trim the first char from each line, since it composes no part of the message
            For i = 1 To strLines.Length - 1
                strLines(i) = strLines(i).Substring(1)
            Next i

            ' Parse out our source key
            Dim keySrc As KeyData = ParseKey(strSrcKey, True)

            ' Check that the access key hash is correct
            strSrcHash = DecryptLine(strLines(1))
            If Not ScrambleLine(strSrcHash) = ScrambleLine(keySrc.Hash) Then Throw New EncryptionException("This message cannot be decrypted with the selected imported key.")

            ' Check that our second key is accurate.
            Dim keyDst As KeyData = ParseKey(strDstKey, True)
            strDstHash = DecryptLine(strLines(2))
            If Not ScrambleLine(strDstHash) = ScrambleLine(keyDst.Hash) Then Throw New EncryptionException("This message cannot be decrypted with the selected public key.")

            ' Check that the passkey is valid.
            If Not ScrambleLine(strPK) = keyDst.PK Then Throw New EncryptionException("Invalid Passkey.")

            ' Decrypt the cogs
            GenerateCogs(DecryptLine(strLines(3)))

            ' Decrypt the text data line by line
            For i = 4 To strLines.Length - 2
                If strLines(i).Length > 0 And strLines(i).Length - 1 = __buffsize Then
                    strLine = DescrambleLine(DecryptLine(strLines(i)))
                    pref = strLine(0)
                    strLine = strLine.Substring(1)
                    ' Only decrypt non-zero-length lines
                    ' Have to do a little copy and paste thing here, as the amount of leading spaces differs from line to line.
                    If strLine.Length > 0 Then
                        x = AscW(pref) - CBlock.__alpha - 1
                        If x > 0 Then
                            For y = 1 To x
                                strLine = " " & strLine
                            Next y
                        End If
                        postf = strLine.Substring(strLine.Length - 1)
                        ' Encrypt splits a long line into pieces that are 46 characters here and
                        ' end in the continuation mark, so only such a piece joins the next line;
                        ' a shorter line keeps its "}".
                        If postf = "}"c And strLine.Length - x = 46 Then
                            strLine = strLine.Substring(0, strLine.Length - 1)
                        Else
                            If i < strLines.Length - 2 Then strLine &= vbNewLine
                        End If
                        strBuff &= strLine
                    Else
                        strBuff &= vbNewLine
                    End If
                Else
                    strBuff &= "{ THIS LINE WAS CORRUPTED }" & vbNewLine
                End If
            Next i

        Catch ex As EncryptionException
            ' Pass on a selectively filtered exception
            Throw ex
        End Try

        Return strBuff
    End Function

    Private Sub GenerateCogs(ByVal strCogs As String)
        m_cogs = New CCog(AscW(strCogs.Chars(0)), AscW(strCogs.Chars(1)), AscW(strCogs.Chars(2)))
        Dim iRots As Integer = m_cogs.C1 * 3 + m_cogs.C2 * 2 + m_cogs.C3
        Dim iNewRot As Integer = 0
        ' Step the rotor that many times in code
        For n As Integer = 0 To iRots
            iNewRot += 1
            If iNewRot Mod m_alphanum.Length = 0 Then iNewRot = 0
        Next n
        ' Set the rotor - this now will translate ONLY into m_code[], and back again.
        For y As Integer = 0 To m_alphanum.Length - 1
            m_code(y) = m_alphanum(iNewRot)
            iNewRot += 1
            If iNewRot = m_alphanum.Length Then iNewRot = 0
        Next y
    End Sub

    Private Function DescrambleLine(ByVal strLine As String) As String
        Dim strBuff As String = ""
        For i As Integer = 0 To strLine.Length - 1
            If strLine(i) <> "}"c Then
                strBuff &= TranslateCharacter(strLine.Chars(i), True)
            Else
                strBuff &= "}"
            End If
        Next i

        Return strBuff
    End Function

    Private Function DecryptLine(ByVal strLine As String) As String
        Dim strBuff As String = ""
        Dim i As Integer = AscW(strLine) - CBlock.__alpha

        While Not strLine(i) = Chr(__terminus)
            strBuff += strLine(i)
            i += 1
        End While
        Return strBuff
    End Function

    Private Function DecryptPK(ByVal strPK As String) As String
        Dim p As Integer
        Dim a As Integer
        Dim strBuff As String = Nothing

        Try
            p = 0
            a = 0
            While Not strPK(p) = Chr(__terminus)
                a = AscW(strPK(p)) - CBlock.__alpha
                strBuff &= strPK(a)
                p = a + 1
            End While

        Catch ex As IndexOutOfRangeException
            Throw New EncryptionException("Invalid data")
        End Try

        Return strBuff

    End Function

    ''' <summary>
    ''' Generates a new key.
    ''' </summary>
    ''' <returns>A unique encrypted key signature</returns>
    Public Function CreateKey(ByVal strName As String, ByVal strPK As String) As String
        Dim strBuff As String = ""

        ' Start inserting data.
        Try

            ' Format the header
            Dim blockHdr As New CBlock(__buffsize)
            blockHdr.Fill("-"c)
            Dim i As Integer = blockHdr.Size() / 2 - __keyheader.Length / 2
            For n As Integer = 0 To __keyheader.Length - 1
                blockHdr.PutChar(i, __keyheader(n))
                i += 1
            Next n

            strBuff &= blockHdr.GetString() & vbNewLine

            ' Encrypt cogs
            strBuff &= EncryptLine(GenerateCogs())
            ' Append length to PK
            strBuff &= EncryptPK(ScrambleLine(strPK & Chr(strPK.Length + CBlock.__alpha)))

            ' Now add a random block of data (the key's hash).
            Dim block As New CBlock(20)
            block.Fill()
            strBuff &= EncryptLine(ScrambleLine(block.GetString()))

            ' Add the key name
            strBuff &= EncryptLine(ScrambleLine(strName))

            ' Add a datestamp
            strBuff &= EncryptLine(ScrambleLine(Now.ToString()))

            ' Finalize footer
            blockHdr.Reset()
            blockHdr.Fill("-"c)
            strBuff &= blockHdr.GetString()

        Catch ex As EncryptionException
            ' Filter thrown exceptions
            Throw ex
        End Try

        ' Return our key data
        Return strBuff

    End Function


    ''' <summary>
    ''' Returns a KeyData auto-class
    ''' </summary>
    Public Function ParseKey(ByVal strKey As String, Optional ByVal bRequirePK As Boolean = False) As KeyData
        Dim tmpKey As New KeyData
        Dim lines() As String
        Dim i As Integer

        Try
            ' Breakup our key into a usable form
            lines = strKey.Split(vbNewLine)

            ' Strip the first char from all of them
            For i = 1 To lines.Length - 1
                lines(i) = lines(i).Substring(1)
            Next i

            ' Decrypt the cogs
            GenerateCogs(DecryptLine(lines(1)))

            ' Decrypt the PK if this is the source key and configure
            If bRequirePK Then
                tmpKey.PK = DecryptPK(lines(2))
                tmpKey.PKLength = AscW(DescrambleLine(tmpKey.PK.Substring(tmpKey.PK.Length - 1))) - CBlock.__alpha
                tmpKey.PK = tmpKey.PK.Substring(0, tmpKey.PK.Length - 1)
                ' Hash (disposable)
                tmpKey.Hash = DecryptLine(lines(3))
            End If

            ' Read in key name
            tmpKey.Name = DescrambleLine(DecryptLine(lines(4)))
            ' Read in key date
            Try
                tmpKey.DateCreated = Date.Parse(DescrambleLine(DecryptLine(lines(5))))
            Catch exc As Exception
                tmpKey = Nothing
                Throw New EncryptionException("Key could not be parsed because it contains an invalid date.  Re-create or re-import the key.")
            End Try

        Catch ex As EncryptionException
            Throw ex
        End Try

        Return tmpKey
    End Function

#End Region

#Region "Private Functions"

    Private Function TranslateCharacter(ByRef ch As Char, Optional ByVal bReverse As Boolean = False) As Char
        Dim i As Integer

        For i = 0 To m_alphanum.Length - 1
            If bReverse Then
                If m_code(i) = ch Then Return m_alphanum(i)
            Else
                If m_alphanum(i) = ch Then Return m_code(i)
            End If
        Next i
        ' A tab or a character past the marks (a non-ASCII letter) is kept as it is. Other
        ' characters outside the alphabet cannot be kept, as they would break the line.
        If AscW(ch) > __terminus Or ch = vbTab Then Return ch

    End Function

    ''' <summary>
    ''' Determines whether a block of data has been previously encrypted.
    ''' </summary>
    ''' <remarks>This Sub exists primarily for the user's protection.
    ''' It adds no security to the Encryption system.</remarks>
    Public Shared Function CheckSig(ByRef strData As String) As Boolean
        Dim exp1 As New Regex(__header)
        Return exp1.IsMatch((strData.Split(vbNewLine))(0))
    End Function

#End Region

#Region "Classes"

    Private Class CCog
        Public C1, C2, C3 As Integer
        Public Sub New(ByVal iCog1 As Integer, ByVal iCog2 As Integer, ByVal iCog3 As Integer)
            C1 = iCog1
            C2 = iCog2
            C3 = iCog3
        End Sub
    End Class

    ''' <summary>
    ''' A small block class for internal operations.
    ''' </summary>
    Private Class CBlock

#Region "Constants"

        Public Const __null As Integer = 0 ' empty space
        Public Const __alpha As Integer = 32 ' first usable character
        Public Const __omega As Integer = 124 ' last usable character

        ' Index sub-class
        ''' <summary>
        ''' Tracks available unused space in the block.
        ''' </summary>
        ''' <remarks>Access the index via the Push() and Pop() functions ONLY.</remarks>
        Private Class CIDX

            Private m_iaIDX() As Integer

            Public Sub New(ByVal iSize As Integer)
                ReDim m_iaIDX(iSize)
                For i As Integer = 0 To m_iaIDX.Length - 1
                    m_iaIDX(i) = i
                Next i
                ' Generate pseudorandom linked list hash
                Shuffle(m_iaIDX)
                Delete(0) ' The 0 index is deadly to a linked list
            End Sub

            Private Sub Shuffle(ByRef Sequence() As Integer)
                ' Implements the Knuth-Fisher-Yates shuffle to handle array 
                ' randomization.
                Dim count, rand As Long
                Dim temp, tempFinal As Integer
                Dim arr() As Integer
                count = Sequence.Length
                arr = Sequence.Clone()

                For i As Integer = 0 To (count - 1)

                    ' Get a random index of the arr parameter.
                    rand = CLng((arr.Length - 1) * CBlock.NextRandom())
                    ' Sequence the items in the array.
                    temp = arr(rand)
                    Sequence(i) = temp
                    tempFinal = arr(arr.Length - 1)

                    ReDim Preserve arr(arr.Length - 2)
                    If rand < arr.Length Then
                        arr(rand) = tempFinal
                    End If
                Next i
            End Sub

            Public Function Pop() As Integer
                Dim ia(m_iaIDX.Length - 2) As Integer
                Dim i0 As Integer = m_iaIDX(0)

                ' Remove the top element
                For i As Integer = 0 To ia.Length - 1
                    ia(i) = m_iaIDX(i + 1)
                Next i
                m_iaIDX = ia

                Return i0
            End Function

            Public Sub Push(ByVal idx As Integer)
                ReDim Preserve m_iaIDX(m_iaIDX.Length)
                m_iaIDX(m_iaIDX.Length - 1) = idx
            End Sub

            Public Sub Delete(ByVal idx As Integer)
                Dim ia(m_iaIDX.Length - 2) As Integer
                Dim i0 As Integer = 0

                For i As Integer = 0 To ia.Length - 1
                    ' Fetch the index to be deleted.
                    If m_iaIDX(i0) = idx Then i0 += 1
                    If i0 < m_iaIDX.Length Then
                        ia(i) = m_iaIDX(i0)
                        i0 += 1
                    End If
                Next i
                m_iaIDX = ia
            End Sub

        End Class

#End Region

#Region "Variables"

        ' Variables
        Private m_iSize As Integer ' storage block size
        Private m_caChars() As Char, m_nulls As Integer ' active block field and null character count
        Private m_IDX As CIDX ' internal empty field index
        Private Shared m_rng As New RNGCryptoServiceProvider ' random source for block data

#End Region

#Region "Class Construction/Destruction"
        ' Constructor
        Public Sub New(Optional ByVal bs As Integer = __buffsize)
            ' Set our block size
            m_iSize = bs
            ' Set the block and index
            ReDim m_caChars(m_iSize)
            Reset()
        End Sub
#End Region

#Region "Public Functions"
        ' Access functions
        Public Sub PutChar(ByVal idx As Integer, ByVal ch As Char)
            If idx < 0 Or idx >= m_caChars.Length Then Throw New EncryptionException("Invalid allocation index in target block: " & ch & " ->  ![" & m_caChars.Length & "]")

            ' Insert the character into our field
            m_caChars(idx) = ch
            ' Decrement null counter
            m_nulls -= 1
        End Sub
        Public Sub Reset()
            Dim i As Integer

            ' Empty our block of ALL character data
            For i = 0 To m_caChars.Length - 1
                m_caChars(i) = Chr(__null)
            Next i

            ' Empty our index, too
            m_IDX = New CIDX(m_caChars.Length - 1)

            ' Reset internal markers
            m_nulls = m_iSize
        End Sub
        Public Sub Fill(ByVal ch As Char)
            Dim i As Integer

            For i = 0 To m_iSize
                m_caChars(i) = ch
            Next i
        End Sub
        Public Sub Fill()
            ' Fill in the empty spaces with random data
            Dim i As Integer

            For i = 0 To m_iSize
                If VerifyEmptyIDX(i) Then m_caChars(i) = Character()
            Next i
        End Sub
        ' Returns a random number from 0 up to (but not including) 1
        Shared Function NextRandom() As Single
            Dim bytes(2) As Byte
            m_rng.GetBytes(bytes)
            Return CSng((bytes(0) * 65536 + bytes(1) * 256 + bytes(2)) / 16777216.0)
        End Function
        Shared Function Character() As Char
            Dim i As Integer = 0

            Do While (i < __alpha Or i > __omega)
                i = Int(93 * NextRandom() + __alpha)
                ' Dont let the separator or comma occur
                If i = 34 Then i = 0 ' "
            Loop
            Return Chr(i)
        End Function
        Shared Function Digit() As Integer
            Dim i As Integer = 0

            Do While (i < __alpha Or i > __omega)
                i = Int(93 * NextRandom() + __alpha)
                ' Dont let the separator or comma occur
                If i = 34 Then i = 0 ' "
            Loop
            Return i
        End Function
        Function Size() As Integer
            Return m_iSize
        End Function
        Public Function GetString() As String
            Return New String(m_caChars)
        End Function
        Public Function VerifyEmptyIDX(ByVal idx As Integer) As Boolean
            If idx < 0 Or idx >= m_caChars.Length Then Return False
            Return (m_caChars(idx) = Chr(__null))
        End Function
        ''' <summary>
        ''' Returns an available pseudo-random chunk of bytes of a specified length.
        ''' </summary>
        ''' <remarks>If there is not enough space available, the block
        ''' will be automatically reset.</remarks>
        Public Function FetchIDX(Optional ByVal len As Integer = 0) As Integer
            Dim i As Integer = -1

            If len > 0 Then

                ' Random string generation mode
                Reset()
                i = __null
                If m_caChars.Length - len - 1 < 1 Then Throw New EncryptionException("The text is too long to fit in a block of " & m_iSize & " characters.")
                ' Fetch our next available slot, accounting for run-off room
                Do While (i = __null Or (m_caChars.Length - len - 1) < i)
                    i = Int((m_caChars.Length - 1) * NextRandom() + 1)
                Loop

            Else

                ' Fetch the next available field in our linked list
                Dim iTries As Integer = 0
                i = m_IDX.Pop()
                ' If the _next_ index isn't empty, dump the popped index we just got and
                ' pop another one, then delete the old index. Once every index has been
                ' tried, no two free fields are left side by side.
                While Not VerifyEmptyIDX(i) Or Not VerifyEmptyIDX(i + 1)
                    iTries += 1
                    If iTries > m_caChars.Length Then Throw New EncryptionException("The passkey is too long to fit in the key.")
                    m_IDX.Push(i)
                    i = m_IDX.Pop()
                End While
                m_IDX.Delete(i + 1)

            End If

            ' Return the available block segment
            Return i
        End Function

#End Region

    End Class

    Public Class KeyData

        Private m_Name As String = ""
        Private m_PK As String = ""
        Private m_Hash As String = ""
        Private m_Date As Date
        Private m_Data As String = ""
        Private m_PKLen As Long = 0

        Property Name() As String
            Get
                Return m_Name
            End Get
            Set(ByVal Value As String)
                m_Name = Value
            End Set
        End Property
        Property PK() As String
            Get
                Return m_PK
            End Get
            Set(ByVal Value As String)
                m_PK = Value
            End Set
        End Property
        Property Hash() As String
            Get
                Return m_Hash
            End Get
            Set(ByVal Value As String)
                m_Hash = Value
            End Set
        End Property
        Property DateCreated() As Date
            Get
                Return m_Date
            End Get
            Set(ByVal Value As Date)
                m_Date = Value
            End Set
        End Property
        Property Data() As String
            Get
                Return m_Data
            End Get
            Set(ByVal Value As String)
                m_Data = Value
            End Set
        End Property
        Property PKLength() As Long
            Get
                Return m_PKLen
            End Get
            Set(ByVal Value As Long)
                m_PKLen = Value
            End Set
        End Property
    End Class

#End Region

#Region "Internal Exceptions"

    Friend Class EncryptionException
        Inherits Exception

        Public Sub New(Optional ByVal msg As String = "")
            MyBase.New(msg)
        End Sub
    End Class

#End Region

End Class
