Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' DES encryption of the program's texts (passwords, the local configuration): text in, Base64
''' out, with the same key and initialisation vector both ways.
''' </summary>
Public Module Module1
    ''' <summary>
    ''' The program's DES key: eight characters, used as key and as initialisation vector.
    ''' </summary>
    Public KeyDES As String = "AS#2014!"

    Public Function EncriptaDES(ByVal texto As String, ByVal key As String, ByVal iv As String) As String
        Using des As New DESCryptoServiceProvider
            Using cifrador = des.CreateEncryptor(Encoding.ASCII.GetBytes(key), Encoding.ASCII.GetBytes(iv))
                Dim datos As Byte() = Encoding.UTF8.GetBytes(texto)
                Return Convert.ToBase64String(cifrador.TransformFinalBlock(datos, 0, datos.Length))
            End Using
        End Using
    End Function

    Public Function DesencriptaDES(ByVal texto As String, ByVal key As String, ByVal iv As String) As String
        Using des As New DESCryptoServiceProvider
            Using descifrador = des.CreateDecryptor(Encoding.ASCII.GetBytes(key), Encoding.ASCII.GetBytes(iv))
                Dim datos As Byte() = Convert.FromBase64String(texto)
                Return Encoding.UTF8.GetString(descifrador.TransformFinalBlock(datos, 0, datos.Length))
            End Using
        End Using
    End Function
End Module
