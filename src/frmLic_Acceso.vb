Public Class frmLic_Acceso
    Inherits System.Windows.Forms.Form
End Class
