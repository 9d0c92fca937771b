' Stand-in for the company library MPLicense, written for this project from src's calls: the application's
' database command, the signed-in user, the password cipher and one client-list setting. It holds no licence check.
Imports System.Data
Imports System.Security.Cryptography
Imports System.Text
Imports Mono.Data.Sqlite

Namespace MPLicense

    Public NotInheritable Class Config

        ''' <summary>The application's database, set by the host: the same connection string as the data layer's.</summary>
        Public Shared Property ConnectionString As String

        ''' <summary>The signed-in user's ID, set by the host when a user signs in.</summary>
        Public Shared Property UserID As Integer

        ''' <summary>The key of the password cipher (a setting).</summary>
        Public Shared Property CipherKey As String = "vellaLix"

        Public Shared Property IncludeInactiveClientsInClientList As Boolean

        ''' <summary>A new command on a new, closed connection to the application's database.</summary>
        Public Shared Function getDBCommand() As IDbCommand
            Return New SqliteCommand With {.Connection = New SqliteConnection(ConnectionString)}
        End Function

        Public Shared Function GetUserID() As Integer
            Return UserID
        End Function

        Private Shared Function Cipher(useHashing As Boolean) As TripleDES
            Dim des = TripleDES.Create()
            Dim keyBytes = Encoding.UTF8.GetBytes(CipherKey)
            If useHashing Then
                Using md5 = System.Security.Cryptography.MD5.Create()
                    keyBytes = md5.ComputeHash(keyBytes)
                End Using
            Else
                Array.Resize(keyBytes, 24)
            End If
            des.Key = keyBytes
            des.Mode = CipherMode.ECB
            des.Padding = PaddingMode.PKCS7
            Return des
        End Function

        ''' <summary>Encrypts text into Base64 with the cipher key.</summary>
        Public Shared Function Encrypt(toEncrypt As String, useHashing As Boolean) As String
            Dim data = Encoding.UTF8.GetBytes(toEncrypt)
            Using des = Cipher(useHashing), enc = des.CreateEncryptor()
                Return Convert.ToBase64String(enc.TransformFinalBlock(data, 0, data.Length))
            End Using
        End Function

        ''' <summary>The inverse of Encrypt; text not made by Encrypt with this key raises an error.</summary>
        Public Shared Function Decrypt(cipherString As String, useHashing As Boolean) As String
            Dim data = Convert.FromBase64String(cipherString)
            Using des = Cipher(useHashing), dec = des.CreateDecryptor()
                Return Encoding.UTF8.GetString(dec.TransformFinalBlock(data, 0, data.Length))
            End Using
        End Function

    End Class

End Namespace
