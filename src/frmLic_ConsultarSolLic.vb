Public Class frmLic_ConsultarSolLic
    Inherits System.Windows.Forms.Form
End Class
