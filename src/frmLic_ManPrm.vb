''' <summary>
''' Inherits Form with an empty body, so it acts as a bare Windows Forms form.
''' </summary>
Public Class frmLic_ManPrm
    Inherits System.Windows.Forms.Form
End Class
