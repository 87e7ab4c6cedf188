Imports System.Security.Cryptography
Imports System.Text

Namespace Global.Crypto

    ''' <summary>
    ''' AES (CBC) with a key derived from the password (SHA-256 of it) and a random IV that is put
    ''' before the cipher text; the result is Base64.
    ''' </summary>
    Public Class AESCrypto

        ''' <summary>
        ''' Nothing stays Nothing, as there is nothing to hide.
        ''' </summary>
        Public Function EncryptString(ByVal _text As String, ByVal _password As String) As String
            If _text Is Nothing Then
                Return Nothing
            End If
            Using _aes As Aes = Aes.Create(), _sha As SHA256 = SHA256.Create()
                _aes.Key = _sha.ComputeHash(Encoding.UTF8.GetBytes(_password))
                _aes.GenerateIV()
                Dim _plain As Byte() = Encoding.UTF8.GetBytes(_text)
                Using _encryptor = _aes.CreateEncryptor()
                    Dim _cipher As Byte() = _encryptor.TransformFinalBlock(_plain, 0, _plain.Length)
                    Dim _result(_aes.IV.Length + _cipher.Length - 1) As Byte
                    _aes.IV.CopyTo(_result, 0)
                    _cipher.CopyTo(_result, _aes.IV.Length)
                    Return Convert.ToBase64String(_result)
                End Using
            End Using
        End Function

    End Class

End Namespace
