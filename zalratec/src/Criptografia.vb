Imports System.Security.Cryptography
Imports System.Text

Public Class Criptografia

    ''' <summary>
    ''' Reversible, deterministic encryption of short texts under a passphrase (AES with an IV taken from
    ''' an HMAC of the text, so the same text and key always give the same Base64 output), and SHA-256.
    ''' </summary>
    Public Class Crypto

        Public Shared Function Encrypt(texto As String, chave As String) As String
            Dim chaves As Byte() = DerivarChaves(chave)
            Dim dados As Byte() = Encoding.UTF8.GetBytes(texto)
            Dim iv As Byte() = Autenticar(chaves, dados)
            Using aes As Aes = CriarAes(chaves, iv), cifrador = aes.CreateEncryptor()
                Dim cifrado As Byte() = cifrador.TransformFinalBlock(dados, 0, dados.Length)
                Return Convert.ToBase64String(iv.Concat(cifrado).ToArray())
            End Using
        End Function

        ''' <summary>Throws CryptographicException (or FormatException) when the text was not made with this key.</summary>
        Public Shared Function Decrypt(texto As String, chave As String) As String
            Dim chaves As Byte() = DerivarChaves(chave)
            Dim bytes As Byte() = Convert.FromBase64String(texto)
            If bytes.Length < 32 Then Throw New CryptographicException("Texto cifrado inválido.")
            Dim iv As Byte() = bytes.Take(16).ToArray()
            Using aes As Aes = CriarAes(chaves, iv), decifrador = aes.CreateDecryptor()
                Dim dados As Byte() = decifrador.TransformFinalBlock(bytes, 16, bytes.Length - 16)
                If Not Autenticar(chaves, dados).SequenceEqual(iv) Then Throw New CryptographicException("Chave incorreta.")
                Return Encoding.UTF8.GetString(dados)
            End Using
        End Function

        Public Shared Function GenerateSHA256String(texto As String) As String
            Using sha As SHA256 = SHA256.Create()
                Return BitConverter.ToString(sha.ComputeHash(Encoding.UTF8.GetBytes(texto))).Replace("-", "").ToLower()
            End Using
        End Function

        ' The first 32 bytes key AES, the last 32 the HMAC.
        Private Shared Function DerivarChaves(chave As String) As Byte()
            Using sha As SHA512 = SHA512.Create()
                Return sha.ComputeHash(Encoding.UTF8.GetBytes(chave))
            End Using
        End Function

        Private Shared Function Autenticar(chaves As Byte(), dados As Byte()) As Byte()
            Using hmac As New HMACSHA256(chaves.Skip(32).ToArray())
                Return hmac.ComputeHash(dados).Take(16).ToArray()
            End Using
        End Function

        Private Shared Function CriarAes(chaves As Byte(), iv As Byte()) As Aes
            Dim aes As Aes = Aes.Create()
            aes.Key = chaves.Take(32).ToArray()
            aes.IV = iv
            Return aes
        End Function
    End Class

End Class
