' Aviso que se muestra mientras se envía por correo la solicitud.
Public Class frmLic_Enviando
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblStatus As New Label

    ''' <summary>
    ''' Lays the form out in code. ControlBox False removes the title-bar buttons, so the user
    ''' cannot close the notice from the title bar.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        lblStatus.Text = "Enviando solicitud por correo..."
        lblStatus.Dock = DockStyle.Fill
        lblStatus.TextAlign = ContentAlignment.MiddleCenter
        Me.Controls.Add(lblStatus)
        Me.ClientSize = New Size(260, 70)
        Me.ControlBox = False
        Me.FormBorderStyle = FormBorderStyle.Fixed3D
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.Text = "Status"
    End Sub

End Class
