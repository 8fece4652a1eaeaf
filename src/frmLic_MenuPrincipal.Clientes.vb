Partial Public Class frmLic_MenuPrincipal
    Inherits System.Windows.Forms.Form

    Private Sub Exhibe_Cli()
    End Sub
    Private Sub Ejecuta_ProcesoCli()
    End Sub
    Private Sub Inicializar_Campos()
    End Sub
    Private Sub ActivarInactivar_controles(ByVal bolActivar As Boolean)
    End Sub
    Private Sub Crea_controles()
    End Sub
    Private Sub Leer_Cli()
    End Sub
    Private Sub Leer_Pol()
    End Sub
    Private Sub Asigna_Folio()
    End Sub
    Private Sub Exhibe_Lics()
    End Sub
    Private Sub Leer_VecVta()
    End Sub
    Private Sub Asigna_Autorizaciones()
    End Sub
    Private Sub Exhibe_LicsSol()
    End Sub
    Private Sub Leer_Vta()
    End Sub
    Private Function PreparaStr(ByVal strValor As String) As String
        Return "'" & Replace(strValor, "'", "''") & "'"
    End Function

End Class
