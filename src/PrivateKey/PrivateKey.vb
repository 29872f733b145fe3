Namespace PrivateKey
Module PrivateKey

    ''' <summary>
    ''' Encrypt turns the text into UTF-16 bytes, encrypts them with Triple DES and returns the
    ''' ciphertext as Base64, which Decrypt expects as its input.
    ''' </summary>
    Public Function Encrypt(ByVal strPlainText As String, ByVal strKey24 As String) As String

        Dim cspProvider As New System.Security.Cryptography.TripleDESCryptoServiceProvider()
        Dim cstStream As System.Security.Cryptography.CryptoStream
        Dim UnicodeEnc As New System.Text.UnicodeEncoding()
        Dim ASCBuff As New System.Text.ASCIIEncoding()
        Dim baPlainText() As Byte = UnicodeEnc.GetBytes(strPlainText)
        Dim msEncryptedText As New System.IO.MemoryStream()
        Dim baIV(0) As Byte
        ' The derivator's output is consumed in order: the first 24 bytes become the key and the
        ' next 8 become the IV. Decrypt makes the same calls in the same order, so the same
        ' strKey24 yields the same key and IV on both sides.
        Dim keyDerivator As New System.Security.Cryptography.PasswordDeriveBytes(strKey24, baIV)
        Dim baKey() As Byte = keyDerivator.GetBytes(24)

        cspProvider.Key = baKey
        cspProvider.IV = keyDerivator.GetBytes(8)
        cstStream = New System.Security.Cryptography.CryptoStream(msEncryptedText, cspProvider.CreateEncryptor(), System.Security.Cryptography.CryptoStreamMode.Write)
        cstStream.Write(baPlainText, 0, baPlainText.Length)
        ' FlushFinalBlock pads and writes the last block. Without it, the final partial block
        ' never reaches msEncryptedText and the ciphertext comes out short.
        cstStream.FlushFinalBlock()
        Return Convert.ToBase64String(msEncryptedText.ToArray())

    End Function

    ''' <summary>
    ''' Decrypt reverses Encrypt. Text that is not valid Base64 makes FromBase64String throw, and a
    ''' different key or altered ciphertext can make the read throw.
    ''' </summary>
    Public Function Decrypt(ByVal strCipherText As String, ByVal strKey24 As String) As String

        Dim cspProvider As New System.Security.Cryptography.TripleDESCryptoServiceProvider
        Dim cstStream As System.Security.Cryptography.CryptoStream
        ' Encrypt wrote the text as UTF-16; it is read back and kept the same way, with no byte
        ' order mark.
        Dim UnicodeEnc As New System.Text.UnicodeEncoding(False, False)
        Dim ASCBuff As New System.Text.ASCIIEncoding
        Dim baCipherText() As Byte = Convert.FromBase64String(strCipherText)
        Dim msDecryptedText As New System.IO.MemoryStream
        Dim msEncryptedText As New System.IO.MemoryStream(baCipherText)
        Dim baIV(0) As Byte
        Dim keyDerivator As New System.Security.Cryptography.PasswordDeriveBytes(strKey24, baIV)
        Dim baKey() As Byte = keyDerivator.GetBytes(24)
        Dim srwWriter As System.IO.StreamWriter
        Dim srrReader As System.IO.StreamReader

        cspProvider.Key = baKey
        cspProvider.IV = keyDerivator.GetBytes(8)
        cstStream = New System.Security.Cryptography.CryptoStream(msEncryptedText, _
                                                                  cspProvider.CreateDecryptor(), _
                                                                  System.Security.Cryptography.CryptoStreamMode.Read)

        ' The decrypted text is written back into msDecryptedText. Because the encoding writes no
        ' byte order mark, that stream holds only the text's bytes.
        srwWriter = New System.IO.StreamWriter(msDecryptedText, UnicodeEnc)
        srrReader = New System.IO.StreamReader(cstStream, UnicodeEnc)
        srwWriter.Write(srrReader.ReadToEnd())
        ' Flush is needed so the writer's buffered bytes reach the memory stream before ToArray
        ' reads it.
        srwWriter.Flush()
        cstStream.Clear()
        cspProvider.Clear()

        Return UnicodeEnc.GetString(msDecryptedText.ToArray())
    End Function

End Module
End Namespace
