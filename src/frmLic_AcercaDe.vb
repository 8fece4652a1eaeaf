Public Class frmLic_AcercaDe
    Inherits System.Windows.Forms.Form
End Class
