Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' Encrypts one text into one line (Base64 of the IV and the AES ciphertext), with a key derived from
''' the key text. The UTF8 pair keeps any Unicode text; the other pair keeps 8-bit text, as in the
''' data files from before 1.70 and the failed-login log.
''' </summary>
Public Class Kryptic

    Private Shared ReadOnly Latin1 As Encoding = Encoding.GetEncoding(28591)

    Public Function EncryptUTF8(ByVal text As String, ByVal key As String) As String
        Return Cifrar(Encoding.UTF8.GetBytes(text), key)
    End Function

    Public Function DecryptUTF8(ByVal text As String, ByVal key As String) As String
        Return Descifrar(text, key, Encoding.UTF8)
    End Function

    Public Function Encrypt(ByVal text As String, ByVal key As String) As String
        Return Cifrar(Latin1.GetBytes(text), key)
    End Function

    Public Function Decrypt(ByVal text As String, ByVal key As String) As String
        Return Descifrar(text, key, Latin1)
    End Function

    Private Shared Function CreaAes(ByVal key As String) As Aes
        Dim aes As Aes = Aes.Create()
        Using sha As SHA256 = SHA256.Create()
            aes.Key = sha.ComputeHash(Encoding.UTF8.GetBytes(key))
        End Using
        Return aes
    End Function

    Private Shared Function Cifrar(ByVal data As Byte(), ByVal key As String) As String
        Using aes As Aes = CreaAes(key)
            aes.GenerateIV()
            Dim cifrado As Byte() = aes.CreateEncryptor().TransformFinalBlock(data, 0, data.Length)
            Dim salida(aes.IV.Length + cifrado.Length - 1) As Byte
            aes.IV.CopyTo(salida, 0)
            cifrado.CopyTo(salida, aes.IV.Length)
            Return Convert.ToBase64String(salida)
        End Using
    End Function

    ''' <summary>
    ''' A wrong key, or a line that is not ours, gives "" instead of an exception.
    ''' </summary>
    Private Shared Function Descifrar(ByVal text As String, ByVal key As String, ByVal enc As Encoding) As String
        Try
            Dim datos As Byte() = Convert.FromBase64String(text)
            Using aes As Aes = CreaAes(key)
                Dim iv(aes.BlockSize \ 8 - 1) As Byte
                Array.Copy(datos, iv, iv.Length)
                aes.IV = iv
                Return enc.GetString(aes.CreateDecryptor().TransformFinalBlock(datos, iv.Length, datos.Length - iv.Length))
            End Using
        Catch ex As Exception
            Return ""
        End Try
    End Function
End Class
