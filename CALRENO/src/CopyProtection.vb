Imports System.IO
Imports System.Net.NetworkInformation
Imports System.Security.Cryptography
Imports System.Text

Public Class CopyProtection

    Public Shared Function EncryptText(ByVal txt As String,
                                       ByVal baseKey As String) As String
        GenerateEncryptionKey(baseKey)
        Return EncryptData(txt, baseKey)
    End Function

    Public Shared Function DecryptText(ByVal txt As String,
                                       ByVal baseKey As String) As String
        GenerateEncryptionKey(baseKey)
        Return DecryptData(txt, baseKey)
    End Function

    Public Shared Function GenerateEncryptionKey(ByVal baseKey As String) As String
        ' Combine the provided baseKey with the MAC address to generate the key
        Return baseKey & GetMacAddress()
    End Function

    Public Shared Function GetMacAddress() As String
        ' Get the MAC address of the first network interface
        Try
            Return NetworkInterface.GetAllNetworkInterfaces()(0).GetPhysicalAddress().ToString()
        Catch ex As Exception
            Return String.Empty
        End Try
    End Function

    Public Shared Function EncryptData(ByVal plainText As String, ByVal encryptionKey As String) As String
        Try
            Using aesAlg As Aes = Aes.Create()
                ' Create encryption key
                aesAlg.Key = Encoding.UTF8.GetBytes(encryptionKey.PadRight(32, "0"c))

                ' Generate the IV from the encryption key
                aesAlg.IV = GenerateIV(encryptionKey)

                ' Create an encryptor object
                Using encryptor As ICryptoTransform = aesAlg.CreateEncryptor(aesAlg.Key, aesAlg.IV)

                    ' Encrypt the text
                    Using buffer As New MemoryStream()
                        Using cipherStream As New CryptoStream(buffer, encryptor, CryptoStreamMode.Write)
                            Using writer As New StreamWriter(cipherStream)
                                writer.Write(plainText)
                            End Using
                        End Using
                        Dim encryptedBytes() As Byte = buffer.ToArray()
                        Return Convert.ToBase64String(encryptedBytes)
                    End Using
                End Using
            End Using
        Catch ex As Exception
            ' Handle encryption exception
            Return Nothing
        End Try
    End Function

    Public Shared Function DecryptData(ByVal encryptedText As String, ByVal encryptionKey As String) As String
        Try
            Using aesAlg As Aes = Aes.Create()
                ' Create decryption key
                aesAlg.Key = Encoding.UTF8.GetBytes(encryptionKey.PadRight(32, "0"c))

                ' Generate the IV from the encryption key
                aesAlg.IV = GenerateIV(encryptionKey)

                ' Create a decryptor object
                Using decryptor As ICryptoTransform = aesAlg.CreateDecryptor(aesAlg.Key, aesAlg.IV)

                    ' Decrypt the text
                    Using buffer As New MemoryStream(Convert.FromBase64String(encryptedText))
                        Using cipherStream As New CryptoStream(buffer, decryptor, CryptoStreamMode.Read)
                            Using reader As New StreamReader(cipherStream)
                                Return reader.ReadToEnd()
                            End Using
                        End Using
                    End Using
                End Using
            End Using
        Catch ex As Exception
            ' Handle decryption exception
            Return Nothing
        End Try
    End Function

    Public Shared Function GenerateIV(ByVal encryptionKey As String) As Byte()
        ' Derive the IV from a hash of the encryption key
        Using hasher As SHA256 = SHA256.Create()
            Dim hashBytes() As Byte = hasher.ComputeHash(Encoding.UTF8.GetBytes(encryptionKey))
            Return hashBytes.Take(16).ToArray()
        End Using
    End Function
End Class
