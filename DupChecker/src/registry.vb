' Stores and reads string values under HKEY_CURRENT_USER, optionally passing them through Rijndael
' encryption stored as Base64 text, and turns objects into encrypted XML strings and back.
' EncryptString128Bit and DecryptString128Bit derive the key the same way and use the same IV, so
' the output of one is the input of the other. read_registry_value falls back to a caller-supplied
' default on a missing key, an empty value or an error. write_registry_valye creates any missing
' levels of the key path and reports failure as a returned message rather than an exception.
Imports System.Text
Imports Microsoft.Win32

Imports System.Security.Cryptography
Imports System.IO
Imports System.Xml.Serialization
Public Class registry

    Sub New()

    End Sub


    ''' <summary>
    ''' Opens the subkey read-only and returns the named value as a string. If the key does not
    ''' exist, regKey is Nothing, GetValue throws, and the catch returns none_val.
    ''' </summary>
    Public Function read_registry_value(software As String, inregkey As String, none_val As String, Optional withdecryption As Boolean = False) As String
        Dim regValue As String
        Dim regKey As Microsoft.Win32.RegistryKey
        regKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(software, False)
        Try
            regValue = CStr(regKey.GetValue(inregkey, none_val))
            ' For an absent value, none_val itself is passed to DecryptString128Bit. Text that is
            ' not Base64 comes back unchanged from there, so a plain default still comes through.
            If withdecryption = True Then
                regValue = DecryptString128Bit(regValue, "ENCRYPTION_KEY_PLACEHOLDER")
            End If
            ' This runs after decryption, so a value that decrypts to nothing also yields the
            ' default.
            If String.IsNullOrEmpty(regValue) Then
                regValue = none_val
            End If
            regKey.Close()
        Catch ex As Exception
            Return none_val
        End Try
        Return regValue
    End Function

    ''' <summary>
    ''' Writes a string value after creating each missing level of the backslash-separated path.
    ''' Returns "" on success, or the exception message on failure.
    ''' </summary>
    Public Function write_registry_valye(software As String, inregkey As String, invalue As String, Optional withencryption As Boolean = False) As String
        ' The first level is made under HKEY_CURRENT_USER itself, which Close leaves open.
        Dim newReg As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser
        Dim regKey As Microsoft.Win32.RegistryKey
        Dim arr() As String = Split(software, "\")
        Dim keyCumulative As String = ""
        ' Example: "A\B\C" opens or creates "A", then "A\B", then "A\B\C". newReg holds the
        ' writable key for the level just reached, and the next missing level is created under it.
        For i = 0 To UBound(arr)
            If Not String.IsNullOrEmpty(keyCumulative) Then
                keyCumulative &= "\"
            End If
            keyCumulative &= arr(i)
            Try
                regKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(keyCumulative, True)
                If regKey Is Nothing Then
                    ' CreateSubKey gets only the single name arr(i) because newReg is already the
                    ' parent. The parent is then closed, and the new level is reopened by its full
                    ' cumulative path with write access.
                    newReg.CreateSubKey(arr(i)).Close()
                    newReg.Close()
                    newReg = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(keyCumulative, True)
                Else
                    newReg.Close()
                    newReg = regKey
                End If

            Catch ex As Exception
                Return ex.Message
            End Try
        Next
        Try
            ' With encryption the stored text is Base64, so read_registry_value must read it back
            ' with withdecryption set.
            If withencryption = True Then
                newReg.SetValue(inregkey, EncryptString128Bit(invalue, "ENCRYPTION_KEY_PLACEHOLDER"))
            Else
                newReg.SetValue(inregkey, invalue)
            End If
            newReg.Close()
        Catch ex As Exception
            Return ex.Message
        End Try
        Return ""
    End Function
    ''' <summary>
    ''' Encrypts text with RijndaelManaged and returns the cipher bytes as Base64.
    ''' </summary>
    Function EncryptString128Bit(ByVal vstrTextToBeEncrypted As String, _
          ByVal vstrEncryptionKey As String) As String


        Dim bytDefaultIV() As Byte = {&H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0}
        Dim bytValue() As Byte
        Dim bytKey() As Byte
        Dim bytEncoded() As Byte
        Dim intLength As Integer
        Dim intRemaining As Integer
        Dim objMemoryStream As New MemoryStream
        Dim objCryptoStream As CryptoStream
        Dim objRijndaelManaged As RijndaelManaged
        ' Null characters are removed first. ASCII encoding turns any non-ASCII character into
        ' '?', so such text does not round-trip.
        vstrTextToBeEncrypted = StripNullCharacters(vstrTextToBeEncrypted)
        bytValue = System.Text.Encoding.ASCII.GetBytes(vstrTextToBeEncrypted.ToCharArray)
        intLength = Len(vstrEncryptionKey)
        ' Forces the key to exactly 32 characters, which is 32 ASCII bytes: longer keys are cut
        ' and shorter ones padded with "X". For example, a 26-character key gets 6 Xs.
        ' DecryptString128Bit applies the same rule, so both sides build the same key bytes.
        If intLength >= 32 Then
            vstrEncryptionKey = Left(vstrEncryptionKey, 32)
        Else
            intLength = Len(vstrEncryptionKey)
            intRemaining = 32 - intLength
            vstrEncryptionKey = vstrEncryptionKey & StrDup(intRemaining, "X")
        End If

        bytKey = System.Text.Encoding.ASCII.GetBytes(vstrEncryptionKey.ToCharArray)
        objRijndaelManaged = New RijndaelManaged


        Try

            objCryptoStream = New CryptoStream(objMemoryStream, _
               objRijndaelManaged.CreateEncryptor(bytKey, bytDefaultIV), _
               CryptoStreamMode.Write)
            objCryptoStream.Write(bytValue, 0, bytValue.Length)
            ' FlushFinalBlock writes the padded last block. ToArray must come after it, or the
            ' result would lack that block.
            objCryptoStream.FlushFinalBlock()
            bytEncoded = objMemoryStream.ToArray
            objMemoryStream.Close()
            objCryptoStream.Close()


        Catch
        End Try

        Return Convert.ToBase64String(bytEncoded)
    End Function
    ''' <summary>
    ''' Reverses EncryptString128Bit with the same key rule and IV. If the input is not valid
    ''' Base64, the outer catch returns it unchanged.
    ''' </summary>
    Function DecryptString128Bit(ByVal vstrStringToBeDecrypted As String, _
         ByVal vstrDecryptionKey As String) As String


        Dim bytDefaultIV() As Byte
        Dim bytDataToBeDecrypted() As Byte
        Dim bytTemp() As Byte
        Dim bytDecryptionKey() As Byte
        Dim intLength As Integer
        Dim intRemaining As Integer
        Dim objRijndaelManaged As RijndaelManaged
        Dim objMemoryStream As MemoryStream
        Dim objCryptoStream As CryptoStream
        Dim bytDecrypted() As Byte
        Dim intDecryptedCount As Integer
        Dim strDecryptedValue As String
        Dim arrCharArray() As Char
        Dim intIndex As Integer
        Try
            bytDefaultIV = {&H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0}
            objRijndaelManaged = New RijndaelManaged
            strDecryptedValue = String.Empty
            bytDataToBeDecrypted = Convert.FromBase64String(vstrStringToBeDecrypted)
            intLength = Len(vstrDecryptionKey)
            If intLength >= 32 Then
                vstrDecryptionKey = Left(vstrDecryptionKey, 32)
            Else
                intLength = Len(vstrDecryptionKey)
                intRemaining = 32 - intLength
                vstrDecryptionKey = vstrDecryptionKey _
                   & StrDup(intRemaining, "X")
            End If
            bytDecryptionKey = System.Text.Encoding.ASCII.GetBytes _
                                   (vstrDecryptionKey.ToCharArray)
            ' ReDim with upper bound Length gives one byte more than the ciphertext, and block
            ' padding means the plaintext is never longer than that. Bytes the read leaves
            ' unwritten stay zero and are stripped below as null characters.
            ReDim bytTemp(bytDataToBeDecrypted.Length)
            objMemoryStream = New MemoryStream(bytDataToBeDecrypted)
            Try

                objCryptoStream = New CryptoStream(objMemoryStream, _
                   objRijndaelManaged.CreateDecryptor(bytDecryptionKey, _
                   bytDefaultIV), CryptoStreamMode.Read)
                objCryptoStream.Read(bytTemp, 0, bytTemp.Length)
                objCryptoStream.FlushFinalBlock()
                objMemoryStream.Close()
                objCryptoStream.Close()
            Catch
            End Try
            ' StripNullCharacters removes the zero fill, so only the decoded text is returned.
            DecryptString128Bit = StripNullCharacters _
                                      (System.Text.Encoding.ASCII.GetString(bytTemp))

        Catch Exception As Exception
            DecryptString128Bit = vstrStringToBeDecrypted
        End Try
    End Function
    ''' <summary>
    ''' Removes null characters using the 1-based positions that InStr returns.
    ''' </summary>
    Function StripNullCharacters(ByVal vstrStringWithNulls As String) As String
        Dim intPosition As Integer
        Dim strStringWithOutNulls As String
        intPosition = 1
        strStringWithOutNulls = vstrStringWithNulls

        ' intPosition starts at 1, so the first search covers the whole string. InStr returns 0
        ' when it finds no null, which ends the loop.
        Do While intPosition > 0
            intPosition = InStr(intPosition, vstrStringWithNulls, vbNullChar)

            If intPosition > 0 Then
                ' Joins the text before and after the found position, dropping the one character
                ' there.
                strStringWithOutNulls = Left$(strStringWithOutNulls, intPosition - 1) _
                                              & Right$(strStringWithOutNulls, _
                                              Len(strStringWithOutNulls) - intPosition)
            End If

            If intPosition > strStringWithOutNulls.Length Then Exit Do
        Loop
        Return strStringWithOutNulls
    End Function
    ''' <summary>
    ''' Serializes inreg to XML text with XmlSerializer, then encrypts that text with the given key.
    ''' The key is padded or cut to 32 characters like any other key.
    ''' </summary>
    Public Function serialize_encrypt_class(Of T)(inreg As T, key As String) As String

            Dim mySerializer As XmlSerializer = New XmlSerializer(GetType(T))
            Dim MySw As StringWriter = New StringWriter()
            mySerializer.Serialize(MySw, inreg)
            MySw.Close()
            Return EncryptString128Bit(MySw.ToString, key)

    End Function
    ''' <summary>
    ''' Decrypts instr with the key and deserializes the result as T. The decrypted text must be XML
    ''' for T, otherwise Deserialize raises an exception that is not caught here.
    ''' </summary>
    Public Function deserialize_decrypt_class(Of T)(instr As String, key As String) As T

            Dim mySerializer As XmlSerializer = New XmlSerializer(GetType(T))
            Dim MySr As StringReader = New StringReader(DecryptString128Bit(instr, key))
            Dim trialreg As T = CType(mySerializer.Deserialize(MySr), T)
            MySr.Close()
            Return trialreg

    End Function

End Class
