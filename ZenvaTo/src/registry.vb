Imports Microsoft.Win32
Imports System.Text
Imports System.Security.Cryptography
Imports System.IO
Imports System.Xml.Serialization
Imports System.Runtime.Serialization.Formatters.Binary
''' <summary>
''' Reads and writes string values under HKEY_CURRENT_USER, optionally through Rijndael
''' encryption, and turns objects into encrypted XML text.
''' </summary>
Public Class registry

    ''' <summary>
    ''' Any failure returns none_val. OpenSubKey returns Nothing for a missing key, so the
    ''' GetValue call then throws and the Catch returns none_val.
    ''' </summary>
    Function read_registry_value(ByVal software As String, ByVal inregkey As String, ByVal none_val As String, Optional ByVal withdecryption As Boolean = False) As String
        Dim savekey As RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(software, False)

        Try
            Dim outstr As String = savekey.GetValue(inregkey, none_val)
            'Return value stored in registry if it exists and decryption is specified. Elsewise, return given default value.
            If withdecryption = True Then
                ' The key string must be the same one that write_registry_valye uses when it
                ' encrypts, or the stored value cannot be decoded.
                outstr = DecryptString128Bit(outstr, "REGISTRY_KEY_PLACEHOLDER")
            End If
            savekey.Close()
            ' An empty stored value or an empty decryption result also falls back to none_val.
            If String.IsNullOrEmpty(outstr) Then
                outstr = none_val
            End If
            Return outstr
        Catch ex As Exception
            Return none_val
        End Try
    End Function
    ''' <summary>
    ''' Walks the backslash-separated path one level at a time and creates each missing level.
    ''' Returns "" on success, or the exception message if the value cannot be written.
    ''' </summary>
    Function write_registry_valye(ByVal software As String, ByVal inregkey As String, ByVal invalue As String, Optional ByVal withencryption As Boolean = False) As String

        ' The first level is made under HKEY_CURRENT_USER itself, which Close leaves open.
        Dim savekey As RegistryKey = Microsoft.Win32.Registry.CurrentUser
        Dim tmparr() As String = Split(software, "\")
        Dim tmps As String = ""
        ' Each pass adds one segment. For example, "Software\A\B" opens "Software", then
        ' "Software\A", then "Software\A\B".
        For i As Integer = 0 To UBound(tmparr)
            If Not String.IsNullOrEmpty(tmps) Then
                tmps += "\"
            End If
            tmps = tmps + tmparr(i)
            Try
                Dim tmpkey As RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(tmps, True)
                If tmpkey Is Nothing Then
                    ' The missing level is created as a child of the key opened in the
                    ' previous pass, then reopened writable by its full path.
                    savekey.CreateSubKey(tmparr(i)).Close()
                    savekey.Close()
                    savekey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(tmps, True)
                Else
                    savekey.Close()
                    savekey = tmpkey
                End If
            Catch ex As Exception

            End Try

        Next

        ' savekey is the deepest level reached by the loop.
        Try
            If withencryption = True Then
                savekey.SetValue(inregkey, EncryptString128Bit(invalue, "REGISTRY_KEY_PLACEHOLDER"))
            Else
                savekey.SetValue(inregkey, invalue)
            End If
            savekey.Close()
        Catch ex As Exception
            Dim errmsg As String = ex.Message
            Return errmsg
        End Try
        Return ""
    End Function

    ''' <summary>
    ''' Null characters are stripped and the text is ASCII-encoded, so non-ASCII characters come
    ''' back as "?". The output is Base64 from RijndaelManaged, with its default mode and
    ''' padding.
    ''' </summary>
    Function EncryptString128Bit(ByVal vstrTextToBeEncrypted As String, ByVal vstrEncryptionKey As String) As String

        ' This function encrypts with RijndaelManaged class
        ' vstrTextToBeEncrypted: String to be encrypted
        ' vstrEncryptionKey: Encryption key
        ' Returns: Encrypted string

        Dim bytEncrypted() As Byte

        ' Must match the IV in DecryptString128Bit byte for byte. Its 16 bytes match the
        ' 128-bit block size.
        Dim bytIV() As Byte = {&H79, &HF1, &HA, &H1, &H84, &H4A, &HB, &H27, &HFF, &H5B, &H2D, &H4E, &HE, &HD3, &H16, &H3E}

        Dim inputByteArray() As Byte
        Dim objMemoryStream As MemoryStream = New MemoryStream()
        Dim objCryptoStream As CryptoStream

        Dim objRijndaelManaged As RijndaelManaged
        Dim intLength As Integer
        Dim intRemaining As Integer
        Dim key() As Byte

        'Before encrypting, strip out any null characters (Chr(0))
        vstrTextToBeEncrypted = StripNullCharacters(vstrTextToBeEncrypted)

        'Set up the encoding
        inputByteArray = Encoding.ASCII.GetBytes(vstrTextToBeEncrypted.ToCharArray)


        ' The key is forced to exactly 32 characters, which gives a 256-bit key. For example,
        ' a 24-character key gets 8 "X"s, and a 40-character key keeps only its first 32.
        intLength = Len(vstrEncryptionKey)

        'Encryption key must be 256 bits long (32 bytes)
        'If it is longer than 32 bytes it will be truncated
        'If it is shorter than 32 bytes it will be padded with upper-case Xs
        If intLength >= 32 Then
            vstrEncryptionKey = Left(vstrEncryptionKey, 32)
        Else
            intLength = Len(vstrEncryptionKey)
            intRemaining = 32 - intLength
            vstrEncryptionKey = vstrEncryptionKey & StrDup(intRemaining, "X")
        End If

        'save the key into a byte array
        key = Encoding.ASCII.GetBytes(vstrEncryptionKey.ToCharArray)

        'Create an encryptor and an encryption stream
        objRijndaelManaged = New RijndaelManaged

        Try
            objCryptoStream = New CryptoStream(objMemoryStream, _
              objRijndaelManaged.CreateEncryptor(key, bytIV), _
              CryptoStreamMode.Write)

            'Perform the encryption
            objCryptoStream.Write(inputByteArray, 0, inputByteArray.Length)
            ' Writes the padded last block. Without it, the output would be missing its final
            ' block.
            objCryptoStream.FlushFinalBlock()

            'Set up the return value
            bytEncrypted = objMemoryStream.ToArray()

            'clean up
            objMemoryStream.Close()
            objCryptoStream.Close()
        Catch
        End Try

        'Convert and return
        Return Convert.ToBase64String(bytEncrypted)

    End Function


    ''' <summary>
    ''' Mirrors the key padding in EncryptString128Bit. If the input is not valid Base64, it is
    ''' returned unchanged.
    ''' </summary>
    Function DecryptString128Bit(ByVal vstrStringToBeDecrypted As String, ByVal vstrDecryptionKey As String) As String

        Try

            'set up the Initialization Vector
            Dim bytIV() As Byte = {&H79, &HF1, &HA, &H1, &H84, &H4A, &HB, &H27, &HFF, &H5B, &H2D, &H4E, &HE, &HD3, &H16, &H3E}

            'Initialize the Rijndael objects
            Dim objRijndaelManaged As New RijndaelManaged
            Dim strReturnString As String = String.Empty

            'Convert the encrypted string back into an array of bytes
            Dim bytDataToBeDecrypted() As Byte = Convert.FromBase64String(vstrStringToBeDecrypted)

            'save the key into an array of bytes
            Dim intLength As Integer = Len(vstrDecryptionKey)

            'Decryption key must be 256 bits long (32 bytes)
            'If it is longer than 32 bytes it will be truncated
            'If it is shorter than 32 bytes it will be padded with upper-case Xs
            If intLength >= 32 Then
                vstrDecryptionKey = Left(vstrDecryptionKey, 32)
            Else
                intLength = Len(vstrDecryptionKey)
                Dim intRemaining As Integer = 32 - intLength
                vstrDecryptionKey = vstrDecryptionKey & StrDup(intRemaining, "X")
            End If

            Dim key() As Byte = Encoding.ASCII.GetBytes(vstrDecryptionKey.ToCharArray)

            'set up a stream
            Dim bytTemp(bytDataToBeDecrypted.Length) As Byte
            Dim objMemoryStream As New MemoryStream(bytDataToBeDecrypted)

            ' Errors inside this block are swallowed. Only bytes read before the error reach
            ' the result, and if none were read the result is an empty string.
            Try

                'Intialize the crypto stream using the
                'Decryption key specified by the calling program
                Dim objCryptoStream As New CryptoStream(objMemoryStream, objRijndaelManaged.CreateDecryptor(key, bytIV) _
                   , CryptoStreamMode.Read)

                ' read out the result from the crypto stream
                objCryptoStream.Read(bytTemp, 0, bytTemp.Length)
                objCryptoStream.FlushFinalBlock()
                objMemoryStream.Close()
                objCryptoStream.Close()

            Catch
            End Try

            Return StripNullCharacters _
               (Encoding.ASCII.GetString(bytTemp))

        Catch ex As Exception

            Return vstrStringToBeDecrypted

        End Try

    End Function

    ''' <summary>
    ''' Used on plaintext before encryption and on decrypted output that carries trailing zero
    ''' bytes from the oversized buffer.
    ''' </summary>
    Function StripNullCharacters(ByVal vstrStringWithNulls As String) As String
        'This function strips out the Chr(0) null characters that get introduced during encryption

        Dim intPosition As Integer
        Dim strStringWithoutNulls As String

        intPosition = 1

        strStringWithoutNulls = vstrStringWithNulls

        While intPosition > 0

            intPosition = InStr(intPosition, vstrStringWithNulls, vbNullChar)

            If intPosition > 0 Then

                strStringWithoutNulls = Left$(strStringWithoutNulls, intPosition - 1) & _
                  Right$(strStringWithoutNulls, Len(strStringWithoutNulls) - intPosition)

            End If

            If intPosition > strStringWithoutNulls.Length Then
                Exit While
            End If

        End While

        Return strStringWithoutNulls

    End Function
    ''' <summary>
    ''' T must be XML-serializable. The result is Base64 text suitable for write_registry_valye.
    ''' </summary>
    Function serialize_encrypt_class(Of T)(ByVal inreg As T, ByVal key As String) As String
        Dim outstr As String
        Dim xmlSer As XmlSerializer = New XmlSerializer(GetType(T))
        Dim sw As StringWriter = New StringWriter()
        ' Use the Serialize method to write the xml to the Stringwriter: 
        xmlSer.Serialize(sw, inreg)
        sw.Close()
        outstr = EncryptString128Bit(sw.ToString(), key)
        Return outstr
    End Function
    ''' <summary>
    ''' The key must equal the one passed to serialize_encrypt_class. Text that does not decrypt
    ''' to valid XML makes Deserialize throw, and that exception is not caught here.
    ''' </summary>
    Function deserialize_decrypt_class(Of T)(ByVal instr As String, ByVal key As String) As T
        ' Create a serialization object specifing the type expected:
        Dim xmlSer As XmlSerializer = New XmlSerializer(GetType(T))

        ' Use a StringReader to put the xml back into a string

        ' Use the Deserialize method to restore the object's state with
        ' the data from the xml file:
        Dim textReader = New StringReader(DecryptString128Bit(instr, key))
        deserialize_decrypt_class = DirectCast(xmlSer.Deserialize(textReader), T)
        ' Cleanup our StringReader object:
        textReader.Close()
    End Function
End Class
