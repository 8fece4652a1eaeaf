''' <summary>
''' A plain Windows Forms form: it inherits Form and declares no members.
''' </summary>
Public Class frmLic_AnoOperacion
    Inherits System.Windows.Forms.Form
End Class
