''' <summary>
''' String encryption with TripleDES: key and IV come from a SHA1 hash of the key text, and the
''' encrypted text is Base64.
''' </summary>
Public NotInheritable Class Simple3Des
    Private ReadOnly TripleDes As New TripleDESCryptoServiceProvider

    Sub New(key As String)
        TripleDes.Key = TruncateHash(key, TripleDes.KeySize \ 8)
        TripleDes.IV = TruncateHash("", TripleDes.BlockSize \ 8)
    End Sub

    ' The hash of the key text, cut or padded with zeros to the length asked for.
    Private Function TruncateHash(key As String, length As Integer) As Byte()
        Dim hash() As Byte
        Using sha1 As New SHA1CryptoServiceProvider
            hash = sha1.ComputeHash(Encoding.Unicode.GetBytes(key))
        End Using
        ReDim Preserve hash(length - 1)
        Return hash
    End Function

    Public Function EncryptData(plaintext As String) As String
        Return Convert.ToBase64String(Transformar(TripleDes.CreateEncryptor(), Encoding.Unicode.GetBytes(plaintext)))
    End Function

    Public Function DecryptData(encryptedtext As String) As String
        Return Encoding.Unicode.GetString(Transformar(TripleDes.CreateDecryptor(), Convert.FromBase64String(encryptedtext)))
    End Function

    Private Function Transformar(transformador As ICryptoTransform, datos() As Byte) As Byte()
        Using ms As New MemoryStream
            Using cs As New CryptoStream(ms, transformador, CryptoStreamMode.Write)
                cs.Write(datos, 0, datos.Length)
                cs.FlushFinalBlock()
            End Using
            Return ms.ToArray
        End Using
    End Function
End Class
