Public Class frmLic_Enviando
    Inherits System.Windows.Forms.Form
End Class
