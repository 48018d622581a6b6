Imports System
Imports System.Security.Cryptography
Imports System.IO

Module Module_Encrypter
    Public Function encryptStringToBytes_AES(ByVal plainText As String, ByVal my_Key As String, ByVal my_IV As String) As Byte()
        ' Check arguments.
        Dim Key As Byte() = System.Text.Encoding.Default.GetBytes(Left(my_Key & StrDup(32, "="), 32))
        Dim IV As Byte() = System.Text.Encoding.Default.GetBytes(Left(my_IV & StrDup(16, "="), 16))
        If plainText Is Nothing OrElse plainText.Length <= 0 Then
            Throw New ArgumentNullException("plainText")
        End If
        If Key Is Nothing OrElse Key.Length <= 0 Then
            Throw New ArgumentNullException("Key")
        End If
        If IV Is Nothing OrElse IV.Length <= 0 Then
            Throw New ArgumentNullException("IV")
        End If
        ' Create an RijndaelManaged object 
        ' with the specified key and IV. 
        Dim rijAlg As RijndaelManaged = Nothing
        Dim msEncrypt As MemoryStream = Nothing
        Try
            rijAlg = New RijndaelManaged
            rijAlg.Key = Key
            rijAlg.IV = IV

            ' Create an encryptor to perform the stream transform.
            Dim encryptor As ICryptoTransform = rijAlg.CreateEncryptor(rijAlg.Key, rijAlg.IV)

            ' Create the streams used for encryption.
            msEncrypt = New MemoryStream()
            Using csEncrypt As New CryptoStream(msEncrypt, encryptor, CryptoStreamMode.Write)
                Using swEncrypt As New StreamWriter(csEncrypt)

                    'Write all data to the stream.
                    swEncrypt.Write(plainText)
                End Using
            End Using
        Finally
            ' Clear the RijndaelManaged object.
            If rijAlg IsNot Nothing Then
                rijAlg.Clear()
            End If
        End Try

        ' Return the encrypted bytes from the memory stream.
        Return msEncrypt.ToArray()
    End Function

    Public Function decryptStringFromBytes_AES(ByVal cipherText() As Byte, ByVal my_Key As String, ByVal my_IV As String) As String
        ' Check arguments.
        Dim Key As Byte() = System.Text.Encoding.Default.GetBytes(Left(my_Key & StrDup(32, "="), 32))
        Dim IV As Byte() = System.Text.Encoding.Default.GetBytes(Left(my_IV & StrDup(16, "="), 16))
        If cipherText Is Nothing OrElse cipherText.Length <= 0 Then
            Throw New ArgumentNullException("cipherText")
        End If
        If Key Is Nothing OrElse Key.Length <= 0 Then
            Throw New ArgumentNullException("Key")
        End If
        If IV Is Nothing OrElse IV.Length <= 0 Then
            Throw New ArgumentNullException("IV")
        End If
        ' Declare the string used to hold 
        ' the decrypted text. 
        Dim plaintext As String = Nothing

        ' Create an RijndaelManaged object
        ' with the specified key and IV. 
        Dim rijAlg As RijndaelManaged = Nothing
        Try
            rijAlg = New RijndaelManaged
            rijAlg.Key = Key
            rijAlg.IV = IV

            ' Create a decrytor to perform the stream transform.
            Dim decryptor As ICryptoTransform = rijAlg.CreateDecryptor(rijAlg.Key, rijAlg.IV)

            ' Create the streams used for decryption.
            Using msDecrypt As New MemoryStream(cipherText)

                Using csDecrypt As New CryptoStream(msDecrypt, decryptor, CryptoStreamMode.Read)

                    Using srDecrypt As New StreamReader(csDecrypt)

                        ' Read the decrypted bytes from the decrypting stream and place them in a string.
                        plaintext = srDecrypt.ReadToEnd
                    End Using
                End Using
            End Using
        Catch
            plaintext = ""
        Finally
            ' Clear the RijndaelManaged object.
            If rijAlg IsNot Nothing Then
                rijAlg.Clear()
            End If
        End Try

        Return plaintext
    End Function

End Module
