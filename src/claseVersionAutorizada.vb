Imports System.Data.SqlClient

' Valida que la versión del programa no sea menor a la autorizada para el sistema en BDAut.
Public Class claseVersionAutorizada

    Public Sub Validar_VersionAut()
        Dim cnnBDAut As New SqlConnection(modstrCnnBDAUT)
        ' This is cleared before the Try so that any failure inside it leaves access denied, such
        ' as no connection, no row for modSistema, or a version text that does not parse. The
        ' empty Catch keeps that value, so the message below is shown.
        modAccesoAutorizado = False
        Try
            cnnBDAut.Open()
            Dim cmdVer As New SqlCommand("SELECT AutVersiones_Version FROM AutVersiones WHERE AutVersiones_Sistema = @Sis", cnnBDAut)
            cmdVer.Parameters.AddWithValue("@Sis", modSistema)
            Dim strVersion As String = CStr(cmdVer.ExecuteScalar())
            modAccesoAutorizado = (New Version(Application.ProductVersion) >= New Version(strVersion.Trim))
        Catch ex As Exception
        Finally
            cnnBDAut.Close()
            cnnBDAut.Dispose()
        End Try
        If modAccesoAutorizado = False Then
            MessageBox.Show("Esta versión del sistema no está autorizada." & Chr(13) & "Instale la versión mas actualizada de software.", "Versión no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

End Class
