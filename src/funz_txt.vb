Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' AES-128 encryption of the station's texts: the ini values, every login packet, the smart card
''' data and the passwords. Each TipoCri has its own fixed key and IV, so the same text always gives
''' the same cipher (Fr_Cliente_New compares ciphers).
''' </summary>
Public Class funz_txt

    Public Enum TipoCri
        Reg_File
        Sc
        Pwd
    End Enum

    Private Shared Function Cifrario(ByVal tipo As TipoCri) As Aes
        Dim aes As Aes = Aes.Create()
        Using md5 As MD5 = MD5.Create()
            aes.Key = md5.ComputeHash(Encoding.UTF8.GetBytes("InterNavClient.key." & tipo.ToString()))
            aes.IV = md5.ComputeHash(Encoding.UTF8.GetBytes("InterNavClient.iv." & tipo.ToString()))
        End Using
        Return aes
    End Function

    ''' <summary>The text encrypted with the key of tipo, as Base64.</summary>
    Public Shared Function EncryptString128Bit(ByVal testo As String, ByVal tipo As TipoCri) As String
        Dim dati() As Byte = Encoding.UTF8.GetBytes(If(testo, ""))
        Using aes As Aes = Cifrario(tipo)
            Return Convert.ToBase64String(aes.CreateEncryptor().TransformFinalBlock(dati, 0, dati.Length))
        End Using
    End Function

    ''' <summary>The text that EncryptString128Bit gave testo for; "" when testo is no such cipher.</summary>
    Public Shared Function DecryptString128Bit(ByVal testo As String, ByVal tipo As TipoCri) As String
        Try
            Dim dati() As Byte = Convert.FromBase64String(testo)
            Using aes As Aes = Cifrario(tipo)
                Return Encoding.UTF8.GetString(aes.CreateDecryptor().TransformFinalBlock(dati, 0, dati.Length))
            End Using
        Catch ex As Exception
            Return ""
        End Try
    End Function

End Class
