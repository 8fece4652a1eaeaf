Partial Public Class frmLic_MenuPrincipal
    Inherits System.Windows.Forms.Form

    Private Function Valida_Poliza() As Boolean
        Return False
    End Function
    Private Function Validar_Grabar() As Boolean
        Return False
    End Function
    Private Sub Grabar()
    End Sub
    Private Sub Enviar_Correo()
    End Sub

End Class
