Imports System.IO
Imports System.Text
Imports System.Security.Cryptography

Namespace Pelronor.Functions
Public Class Encryption

    Public Shared Function AESEncrypt(ByVal PlainText As String, ByVal Password As String, ByVal Salt As String)
        Dim PassIterations As String = 2, KeySize As Integer = 256

        If String.IsNullOrEmpty(PlainText) Then
            Return ""
        End If

        Dim VBytes() As Byte = Encoding.ASCII.GetBytes("CanEncryption123")
        Dim GenerateKey As New PasswordDeriveBytes(Password, Encoding.ASCII.GetBytes(Salt), "SHA1", PassIterations)
        Dim KeyBytes() As Byte = GenerateKey.GetBytes(KeySize / 8)

        Dim SymmetricKey As New RijndaelManaged With {.Mode = CipherMode.CBC}
        Dim Cipher() As Byte = Nothing

        Dim PlainTextBytes() As Byte = Encoding.UTF8.GetBytes(PlainText)
        Using Encryptor = SymmetricKey.CreateEncryptor(KeyBytes, VBytes)
            Using MemStream As New MemoryStream()
                Using CryptoStream As New CryptoStream(MemStream, Encryptor, CryptoStreamMode.Write)
                    CryptoStream.Write(PlainTextBytes, 0, PlainTextBytes.Length)
                    CryptoStream.FlushFinalBlock()
                    Cipher = MemStream.ToArray
                    MemStream.Close()
                    CryptoStream.Close()
                End Using
            End Using
        End Using

        SymmetricKey.Clear()
        Return Convert.ToBase64String(Cipher)
    End Function

    Public Shared Function AESDecrypt(ByVal CipherText As String, ByVal Password As String, ByVal Salt As String)
        Dim PassIterations As String = 2, KeySize As Integer = 256

        If String.IsNullOrEmpty(CipherText) Then
            Return ""
        End If

        Dim VBytes() As Byte = Encoding.ASCII.GetBytes("CanEncryption123")
        Dim CipherTextBytes() As Byte = Convert.FromBase64String(CipherText)
        Dim GenerateKey As New PasswordDeriveBytes(Password, Encoding.ASCII.GetBytes(Salt), "SHA1", PassIterations)
        Dim KeyBytes() As Byte = GenerateKey.GetBytes(KeySize / 8)
        Dim SymmetricKey As New RijndaelManaged With {.Mode = CipherMode.CBC}
        Dim PlainTextBytes((CipherTextBytes.Length - 1)) As Byte
        Dim ByteCount As Integer = 0

        Using Decryptor = SymmetricKey.CreateDecryptor(KeyBytes, VBytes)
            Using MemStream As New MemoryStream(CipherTextBytes)
                Using CryptoStream As New CryptoStream(MemStream, Decryptor, CryptoStreamMode.Read)
                    ByteCount = CryptoStream.Read(PlainTextBytes, 0, PlainTextBytes.Length)
                    MemStream.Close()
                    CryptoStream.Close()
                End Using
            End Using
        End Using

        SymmetricKey.Clear()
        Return Encoding.UTF8.GetString(PlainTextBytes, 0, ByteCount)
    End Function

    Public Shared Function EF_Encrypt_1000(ByVal PlainText As String, ByVal Password As String, ByVal Salt As String, Optional ByVal KeySizeINT As Integer = 128) As String
        Dim Bytes() As Byte
        Dim VBytes() As Byte = Encoding.ASCII.GetBytes("CanEncryption123")
        Dim KeySize As Integer = KeySizeINT
        If String.IsNullOrEmpty(PlainText) Then
            Return ""
        End If
        Dim passgen As New Security.Cryptography.PasswordDeriveBytes(Password, Encoding.ASCII.GetBytes(Salt), "SHA1", 2)
        Dim keyw() As Byte = passgen.GetBytes(KeySize / 8)
        Dim rm As New RijndaelManaged() With {.Mode = CipherMode.CBC}
        Bytes = nothing
        Using encryptor = rm.createencryptor(keyw, vbytes)
            Using memorystream As MemoryStream = New MemoryStream()
            Using cryptstream As CryptoStream = New CryptoStream(MemoryStream, encryptor, CryptoStreamMode.Write)
                Dim bytes2() As Byte = Encoding.UTF8.GetBytes(PlainText)
                Cryptstream.Write(bytes2, 0, bytes2.Length)
                cryptstream.FlushFinalBlock()
                bytes = memorystream.toarray
                memorystream.Close()
                cryptstream.Close()
                End Using
            End Using
        End Using
            rm.Clear()
        Return Convert.ToBase64String(bytes)
    End Function

    Public Shared Function EF_Decrypt_1000(ByVal CypherText As String, ByVal Password As String, ByVal Salt As String, Optional ByVal KeySizeINT As Integer = 128) As String
        Dim Bytes() As Byte
        Dim VBytes() As Byte = Encoding.ASCII.GetBytes("CanEncryption123")
        Dim KeySize As Integer = KeySizeINT
        If String.IsNullOrEmpty(CypherText) Then
            Return ""
        End If
        Dim nbytes() As Byte = Convert.FromBase64String(CypherText)
        Dim passgen As New Security.Cryptography.PasswordDeriveBytes(Password, Encoding.ASCII.GetBytes(Salt), "SHA1", 2)
        Dim keyw() As Byte = passgen.GetBytes(KeySize / 8)
        Dim rm As New RijndaelManaged() With {.Mode = CipherMode.CBC}
        Dim result() As Byte = New Byte((nbytes.Length - 1)) {}
        Dim rlen As Integer = 0
        Using decryptor = rm.createdecryptor(keyw, vbytes)
            Using memorystream As MemoryStream = New MemoryStream(nbytes)
                Using cryptstream As CryptoStream = New CryptoStream(MemoryStream, decryptor, CryptoStreamMode.Read)
                    rlen = cryptstream.read(result, 0, result.length)
                    memorystream.close()
                    cryptstream.close()
                End Using
            End Using
        End Using
        rm.Clear()
        Return Encoding.UTF8.GetString(result, 0, rlen)
    End Function

End Class
End Namespace
