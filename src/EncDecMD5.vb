Imports System.Security.Cryptography
Imports System.Text

' Descifrado de los archivos ss.dat y SS<licencia>.key: cada línea es Base64 de un texto cifrado
' con TripleDES (ECB, PKCS7), cuya llave es el hash MD5 de la frase del sistema.
Public Class EncDecMD5

    Private Const strFrase As String = "SolicitudLicencias"

    Public Function DecryptPassword(ByVal strTexto As String) As String
        Dim md5 As New MD5CryptoServiceProvider
        Dim des As New TripleDESCryptoServiceProvider
        des.Key = md5.ComputeHash(Encoding.UTF8.GetBytes(strFrase))
        des.Mode = CipherMode.ECB
        des.Padding = PaddingMode.PKCS7
        Dim bytDatos() As Byte = Convert.FromBase64String(strTexto)
        Return Encoding.UTF8.GetString(des.CreateDecryptor().TransformFinalBlock(bytDatos, 0, bytDatos.Length))
    End Function

End Class
