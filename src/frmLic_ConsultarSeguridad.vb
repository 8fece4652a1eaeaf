Public Class frmLic_ConsultarSeguridad
    Inherits System.Windows.Forms.Form
End Class
