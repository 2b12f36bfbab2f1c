Imports System.IO
Imports System.Security.Cryptography

''' <summary>
''' The .eina file encryption: AES with a key and an initialisation vector derived from a
''' passphrase, applied to a whole file.
''' </summary>
Friend Class clsCrypt

    ''' <summary>
    ''' A 256-bit key: the SHA-256 hash of the passphrase.
    ''' </summary>
    Public Function CreateKey(ByVal Passphrase As String) As Byte()
        Using Hash As New SHA256Managed
            Return Hash.ComputeHash(System.Text.Encoding.UTF8.GetBytes(Passphrase))
        End Using
    End Function

    ''' <summary>
    ''' A 128-bit initialisation vector: the MD5 hash of the passphrase.
    ''' </summary>
    Public Function CreateIV(ByVal Passphrase As String) As Byte()
        Using Hash As New MD5CryptoServiceProvider
            Return Hash.ComputeHash(System.Text.Encoding.UTF8.GetBytes(Passphrase))
        End Using
    End Function

    ''' <summary>
    ''' Reads Source whole and writes it to Target, encrypted or decrypted as Action says. Target
    ''' is replaced.
    ''' </summary>
    Public Sub EncryptOrDecryptFile(ByVal Source As String, ByVal Target As String, ByVal Key As Byte(), ByVal IV As Byte(), ByVal Action As CryptoAction)
        Dim Data As Byte() = File.ReadAllBytes(Source)
        Using Cipher As New AesManaged
            Dim Transform As ICryptoTransform
            If Action = CryptoAction.ActionEncrypt Then
                Transform = Cipher.CreateEncryptor(Key, IV)
            Else
                Transform = Cipher.CreateDecryptor(Key, IV)
            End If
            Using Output As New FileStream(Target, FileMode.Create, FileAccess.Write)
                Using Stream As New CryptoStream(Output, Transform, CryptoStreamMode.Write)
                    Stream.Write(Data, 0, Data.Length)
                End Using
            End Using
        End Using
    End Sub

End Class
