Public Class frmLic_BorrarSeguridad
    Inherits System.Windows.Forms.Form
End Class
