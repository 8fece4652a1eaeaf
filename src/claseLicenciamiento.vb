Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

' Lee la configuración del servidor (Servidor.dat, junto al programa) y autoriza la licencia.
Public Class claseLicenciamiento

    Public ClaveLicencia As String
    Public NombreFiscal As String
    Public Codigo As String
    Public Sistema As Integer
    Public bolAutorizaLicencia As Boolean

    ' Servidor.dat es una línea de ancho fijo con los campos de Module1.RegistroServidor.
    Public Sub Leer_servidor()
        Dim RegSvr As New Module1.RegistroServidor
        Dim strLinea As String = ""
        Try
            Dim objStreamReader As New StreamReader(Application.StartupPath & "\Servidor.dat")
            strLinea = objStreamReader.ReadLine()
            objStreamReader.Close()
        Catch ex As Exception
            MessageBox.Show("No localizó el archivo Servidor.dat" & Chr(13) & ex.Message, "Configuración del servidor", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        RegSvr.AccBD = Mid(strLinea, 1, 6).Trim
        RegSvr.SvrSql = Mid(strLinea, 7, 30).Trim
        RegSvr.NomSvrSql = Mid(strLinea, 37, 30).Trim
        RegSvr.Svr = Mid(strLinea, 67, 30).Trim
        RegSvr.ClaveLicencia = Mid(strLinea, 97, 4).Trim
        RegSvr.NombreEmpresa = Mid(strLinea, 101, 80).Trim
        modAccBD = RegSvr.AccBD
        modSvrSql = RegSvr.SvrSql
        modNomSvrSql = RegSvr.NomSvrSql
        mSvr = RegSvr.Svr
        modClaveLicencia = RegSvr.ClaveLicencia
        modNombreEmpresa = RegSvr.NombreEmpresa
        modPathLics = Application.StartupPath
    End Sub

    ' El código de la licencia es el hash MD5 (8 primeros dígitos hexadecimales) de la clave,
    ' el nombre fiscal y el sistema.
    Public Sub Autoriza_Licencia()
        Dim md5 As New MD5CryptoServiceProvider
        Dim strCodigo As String = BitConverter.ToString(md5.ComputeHash(Encoding.UTF8.GetBytes(ClaveLicencia & NombreFiscal & Sistema))).Replace("-", "").Substring(0, 8)
        bolAutorizaLicencia = (Codigo = strCodigo)
        modAutorizaLicencia = bolAutorizaLicencia
        If bolAutorizaLicencia = False Then
            MessageBox.Show("Licencia no autorizada." & Chr(13) & "Comuniquese a Sistemas Nortec...", "No autorizado...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

End Class
