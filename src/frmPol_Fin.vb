' Despedida al salir del sistema: como la presentación, se cierra sola.
Public Class frmPol_Fin
    Inherits frmLic_Splash

    Public Sub New()
        MyBase.New()
        lblSistema.Text = "Gracias por utilizar el" & Chr(13) & "Sistema Solicitud de Licencias"
    End Sub

End Class
