''' <summary>
''' Encrypts and decrypts the settings text with a key made from a password: AES for the text,
''' HMAC-SHA256 so that another password is refused with a CryptographicException, and Base64 so
''' that the result is plain text.
''' </summary>
Public NotInheritable Class Encrypt_Decrypt

    ''' <summary>
    ''' First 32 bytes drawn from the password derivation, used as the AES-256 key, so the same
    ''' password always yields the same key.
    ''' </summary>
    Private ReadOnly aesKey() As Byte
    ''' <summary>
    ''' Next 32 bytes from the same derivation stream, so it differs from aesKey; it only keys the
    ''' HMAC that tells a wrong password apart from a right one.
    ''' </summary>
    Private ReadOnly macKey() As Byte

    Public Sub New(ByVal key As String)
        ' PBKDF2 with 10000 iterations, salted with the UTF-8 bytes of stIniFile, so a different
        ' salt with the same password gives keys that cannot read this data.
        Using kdf As New System.Security.Cryptography.Rfc2898DeriveBytes(key, System.Text.Encoding.UTF8.GetBytes(stIniFile), 10000)
            aesKey = kdf.GetBytes(32)
            macKey = kdf.GetBytes(32)
        End Using
    End Sub

    Public Function EncryptData(ByVal plaintext As String) As String
        ' Each new Aes object makes a random IV, so encrypting the same text twice gives different
        ' output; CBC with PKCS7 padding is the platform default.
        Using aes = System.Security.Cryptography.Aes.Create()
            aes.Key = aesKey
            Dim plainBytes() As Byte = System.Text.Encoding.UTF8.GetBytes(plaintext)
            Dim cipher() As Byte = aes.CreateEncryptor().TransformFinalBlock(plainBytes, 0, plainBytes.Length)
            Dim body() As Byte = aes.IV.Concat(cipher).ToArray()
            ' Output layout is IV (16 bytes), then ciphertext, then HMAC (32 bytes) over IV and
            ' ciphertext; e.g. 10 bytes of text pad to one 16-byte block, giving 16+16+32 = 64
            ' bytes, or 88 Base64 characters.
            Return Convert.ToBase64String(body.Concat(Mac(body)).ToArray())
        End Using
    End Function

    Public Function DecryptData(ByVal encryptedtext As String) As String
        Dim data() As Byte = Convert.FromBase64String(encryptedtext)
        Dim body() As Byte = data.Take(data.Length - 32).ToArray()
        ' The tag is checked before any decryption, so a wrong password or altered bytes end here
        ' with CryptographicException rather than reaching the padding check; input shorter than
        ' 32 bytes also fails here.
        If Not Mac(body).SequenceEqual(data.Skip(body.Length)) Then
            Throw New System.Security.Cryptography.CryptographicException("Wrong password or damaged data.")
        End If
        Using aes = System.Security.Cryptography.Aes.Create()
            aes.Key = aesKey
            ' The IV is read back from the first 16 bytes, where EncryptData wrote it.
            aes.IV = body.Take(16).ToArray()
            Dim plainBytes() As Byte = aes.CreateDecryptor().TransformFinalBlock(body, 16, body.Length - 16)
            Return System.Text.Encoding.UTF8.GetString(plainBytes)
        End Using
    End Function

    Private Function Mac(ByVal body() As Byte) As Byte()
        Using hmac As New System.Security.Cryptography.HMACSHA256(macKey)
            Return hmac.ComputeHash(body)
        End Using
    End Function

End Class
