Imports System.IO
Imports System.Text
Imports System.Security.Cryptography

Namespace Pelronor.Functions
''' <summary>
''' Password-based AES text encryption. A key is derived from the password and salt with
''' PasswordDeriveBytes (SHA1, 2 iterations), every call uses the same fixed 16-byte ASCII IV, and
''' ciphertext travels as Base64. Decrypting needs the same password, salt and key size that were
''' used to encrypt.
''' </summary>
Public Class Encryption

    ''' <summary>
    ''' No return type is declared, so the Base64 string is returned as Object. Output matches
    ''' EF_Encrypt_1000 with KeySizeINT 256, because the IV, derivation and iteration count are the
    ''' same.
    ''' </summary>
    Public Shared Function AESEncrypt(ByVal PlainText As String, ByVal Password As String, ByVal Salt As String)
        Dim PassIterations As Integer = 2, KeySize As Integer = 256

        ' Nothing and "" both return "" without touching the cipher, and the decrypt functions map
        ' "" back to "", so empty text round-trips.
        If String.IsNullOrEmpty(PlainText) Then
            Return ""
        End If

        ' Sixteen ASCII characters give 16 bytes, which is the block size CBC needs for its IV.
        Dim IVBytes() As Byte = Encoding.ASCII.GetBytes("CanEncryption123")
        Dim GenerateKey As New PasswordDeriveBytes(Password, Encoding.ASCII.GetBytes(Salt), "SHA1", PassIterations)
        ' 256 / 8 asks the derivation for 32 key bytes.
        Dim KeyBytes() As Byte = GenerateKey.GetBytes(KeySize / 8)

        Dim SymmetricKey As New RijndaelManaged With {.Mode = CipherMode.CBC}
        Dim Cipher() As Byte = Nothing

        Dim PlainTextBytes() As Byte = Encoding.UTF8.GetBytes(PlainText)
        Using Encryptor = SymmetricKey.CreateEncryptor(KeyBytes, IVBytes)
            Using MemStream As New MemoryStream()
                Using CryptoStream As New CryptoStream(MemStream, Encryptor, CryptoStreamMode.Write)
                    CryptoStream.Write(PlainTextBytes, 0, PlainTextBytes.Length)
                    ' FlushFinalBlock writes the padded last block, so reading MemStream before it
                    ' would miss that block. With the default PKCS7 padding, a 5-byte input
                    ' becomes 16 cipher bytes, which is 24 Base64 characters.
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
        Dim PassIterations As Integer = 2, KeySize As Integer = 256

        If String.IsNullOrEmpty(CipherText) Then
            Return ""
        End If

        Dim IVBytes() As Byte = Encoding.ASCII.GetBytes("CanEncryption123")
        ' Text that is not valid Base64 throws FormatException here, before any key is derived.
        Dim CipherTextBytes() As Byte = Convert.FromBase64String(CipherText)
        Dim GenerateKey As New PasswordDeriveBytes(Password, Encoding.ASCII.GetBytes(Salt), "SHA1", PassIterations)
        Dim KeyBytes() As Byte = GenerateKey.GetBytes(KeySize / 8)
        Dim SymmetricKey As New RijndaelManaged With {.Mode = CipherMode.CBC}
        ' Padding only ever removes bytes, so a buffer as long as the ciphertext always holds the
        ' plaintext. For example, 16 cipher bytes yield at most 15 plaintext bytes.
        Dim PlainTextBytes((CipherTextBytes.Length - 1)) As Byte
        Dim ByteCount As Integer = 0

        Using Decryptor = SymmetricKey.CreateDecryptor(KeyBytes, IVBytes)
            Using MemStream As New MemoryStream(CipherTextBytes)
                Using CryptoStream As New CryptoStream(MemStream, Decryptor, CryptoStreamMode.Read)
                    ' A wrong password, salt or key size can make padding removal throw
                    ' CryptographicException here.
                    ByteCount = CryptoStream.Read(PlainTextBytes, 0, PlainTextBytes.Length)
                    MemStream.Close()
                    CryptoStream.Close()
                End Using
            End Using
        End Using

        SymmetricKey.Clear()
        ' Only the ByteCount bytes returned by the read are decoded, so the unused tail of the
        ' buffer is dropped.
        Return Encoding.UTF8.GetString(PlainTextBytes, 0, ByteCount)
    End Function

    ''' <summary>
    ''' KeySizeINT is in bits and defaults to 128, which gives a 16-byte key. Rijndael accepts 128,
    ''' 192 or 256, and the same value must be passed to EF_Decrypt_1000.
    ''' </summary>
    Public Shared Function EF_Encrypt_1000(ByVal PlainText As String, ByVal Password As String, ByVal Salt As String, Optional ByVal KeySizeINT As Integer = 128) As String
        Dim Cipher() As Byte
        Dim IVBytes() As Byte = Encoding.ASCII.GetBytes("CanEncryption123")
        If String.IsNullOrEmpty(PlainText) Then
            Return ""
        End If
        Dim GenerateKey As New PasswordDeriveBytes(Password, Encoding.ASCII.GetBytes(Salt), "SHA1", 2)
        Dim KeyBytes() As Byte = GenerateKey.GetBytes(KeySizeINT / 8)
        Dim SymmetricKey As New RijndaelManaged() With {.Mode = CipherMode.CBC}
        Using Encryptor = SymmetricKey.CreateEncryptor(KeyBytes, IVBytes)
            Using MemStream As New MemoryStream()
                Using CryptoStream As New CryptoStream(MemStream, Encryptor, CryptoStreamMode.Write)
                    Dim PlainTextBytes() As Byte = Encoding.UTF8.GetBytes(PlainText)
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

    Public Shared Function EF_Decrypt_1000(ByVal CypherText As String, ByVal Password As String, ByVal Salt As String, Optional ByVal KeySizeINT As Integer = 128) As String
        Dim IVBytes() As Byte = Encoding.ASCII.GetBytes("CanEncryption123")
        If String.IsNullOrEmpty(CypherText) Then
            Return ""
        End If
        Dim CipherTextBytes() As Byte = Convert.FromBase64String(CypherText)
        Dim GenerateKey As New PasswordDeriveBytes(Password, Encoding.ASCII.GetBytes(Salt), "SHA1", 2)
        Dim KeyBytes() As Byte = GenerateKey.GetBytes(KeySizeINT / 8)
        Dim SymmetricKey As New RijndaelManaged() With {.Mode = CipherMode.CBC}
        ' Sized like the buffer in AESDecrypt, since the plaintext can never be longer than the
        ' ciphertext.
        Dim PlainTextBytes((CipherTextBytes.Length - 1)) As Byte
        Dim ByteCount As Integer = 0
        Using Decryptor = SymmetricKey.CreateDecryptor(KeyBytes, IVBytes)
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

End Class
End Namespace
