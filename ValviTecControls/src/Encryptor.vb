Imports System.Security.Cryptography
Imports System.Text

Namespace Global.ValviTec.Libraries

    ''' <summary>
    ''' TripleDES over UTF-8 text, keyed by the MD5 hash of a key phrase; the cipher text is Base64,
    ''' so it fits a varchar column and a string setting. Decrypting text that was not made with the
    ''' same key throws.
    ''' </summary>
    Public Class Encryptor

        Private Function CreateCipher(ByVal key As String) As TripleDESCryptoServiceProvider
            Dim des As New TripleDESCryptoServiceProvider
            Using md5 As New MD5CryptoServiceProvider
                des.Key = md5.ComputeHash(Encoding.UTF8.GetBytes(key))
            End Using
            des.Mode = CipherMode.ECB
            des.Padding = PaddingMode.PKCS7
            Return des
        End Function

        Public Function EncryptTripleDES(ByVal text As String, ByVal key As String) As String
            Using des As TripleDESCryptoServiceProvider = CreateCipher(key)
                Dim plain() As Byte = Encoding.UTF8.GetBytes(text)
                Return Convert.ToBase64String(des.CreateEncryptor().TransformFinalBlock(plain, 0, plain.Length))
            End Using
        End Function

        Public Function DecryptTripleDES(ByVal text As String, ByVal key As String) As String
            Using des As TripleDESCryptoServiceProvider = CreateCipher(key)
                Dim cipher() As Byte = Convert.FromBase64String(text)
                Return Encoding.UTF8.GetString(des.CreateDecryptor().TransformFinalBlock(cipher, 0, cipher.Length))
            End Using
        End Function

    End Class

End Namespace
