Imports System.Text
Imports System.IO
Imports System.Security.Cryptography
Public Class DESEncryption
    Public Shared IV As Byte()
  Public Shared Function Encrypt(ByVal strData As String, ByRef key As Byte()) As Byte()
    Dim DataStream As New MemoryStream
    Dim Data() As Byte
    Dim DESEncrypt As ICryptoTransform
    Dim Encrypted() As Byte
    Dim DESProvider As DESCryptoServiceProvider
    Dim EncryptorStream As CryptoStream = Nothing

    Try
      Data = Encoding.UTF8.GetBytes(strData)
      DESProvider = New DESCryptoServiceProvider
      If key Is Nothing Then
        DESProvider.GenerateKey()
        key = DESProvider.Key
      Else
              DESProvider.Key = key
      End If
      If IV Is Nothing Then
        DESProvider.GenerateIV()
        IV = DESProvider.IV
      Else
              DESProvider.IV = IV
      End If
      DESEncrypt = DESProvider.CreateEncryptor()
      EncryptorStream = New CryptoStream(DataStream, DESEncrypt, CryptoStreamMode.Write)
      EncryptorStream.Write(Data, 0, Data.Length)
      EncryptorStream.FlushFinalBlock()
      DataStream.Position = 0
      ReDim Encrypted(CInt(DataStream.Length - 1))
      DataStream.Read(Encrypted, 0, CInt(DataStream.Length))
      Return Encrypted
    Catch ex As Exception
      Throw New ApplicationException("Cannot Encrypt")
    Finally
      If EncryptorStream IsNot Nothing Then EncryptorStream.Close()
      DataStream.Close()
    End Try
  End Function

  Public Shared Function Decrypt(ByVal data As Byte(), ByVal key As Byte()) As String
    Dim DataStream As New MemoryStream
    Dim Decrypted() As Byte
    Dim Decryptor As ICryptoTransform
    Dim DESProvider As DESCryptoServiceProvider
    Dim DecryptDataStream As CryptoStream = Nothing
    Try
      DESProvider = New DESCryptoServiceProvider
      DESProvider.Key = key
      DESProvider.IV = IV
      Decryptor = DESProvider.CreateDecryptor()
      DecryptDataStream = New CryptoStream(DataStream, Decryptor, CryptoStreamMode.Write)
      DecryptDataStream.Write(data, 0, data.Length)
      DecryptDataStream.FlushFinalBlock()
      DataStream.Position = 0
      ReDim Decrypted(CInt(DataStream.Length - 1))
      DataStream.Read(Decrypted, 0, CInt(DataStream.Length))
      Return Encoding.UTF8.GetString(Decrypted)
    Catch
      Throw New ApplicationException("Cannot Decrypt")
    Finally
      If DecryptDataStream IsNot Nothing Then
        Try
          DecryptDataStream.Close()
        Catch
        End Try
      End If
      DataStream.Close()
    End Try
  End Function
End Class
