Public Class frmLic_ImpReportes
    Inherits System.Windows.Forms.Form
End Class
