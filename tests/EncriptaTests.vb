Imports Melrilia_Encripta_Lib

Public Class EncriptaTests
    <Fact>
    Sub DES_devuelve_el_texto_y_cabe_en_la_columna()
        Dim cifrado As String = EncriptaDES("clave de 24 caracteres!!", KeyDES, KeyDES)
        Assert.NotEqual("clave de 24 caracteres!!", cifrado)
        ' The check is on the cipher text, which must stay within 50 characters.
        Assert.True(cifrado.Length <= 50)
        ' Decryption uses mDATOS.CONST_KEYDES for both keys, so the round trip depends on it
        ' matching the KeyDES used to encrypt.
        Assert.Equal("clave de 24 caracteres!!", DesencriptaDES(cifrado, mDATOS.CONST_KEYDES, mDATOS.CONST_KEYDES))
    End Sub
End Class
