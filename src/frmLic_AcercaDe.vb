' Información del sistema: programa, versión, licencia y empresa.
Public Class frmLic_AcercaDe
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblInformacion As New Label
    Friend WithEvents btnAceptar As New Button

    ''' <summary>
    ''' Builds the whole layout in code. The label is docked to the top 110 pixels. The button keeps
    ''' its default 75-pixel width and sits at x 133, roughly centered in the 340-pixel client
    ''' width.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        lblInformacion.Dock = DockStyle.Top
        lblInformacion.Height = 110
        lblInformacion.TextAlign = ContentAlignment.MiddleCenter
        btnAceptar.Text = "Aceptar"
        ' With DialogResult OK, the button closes the form when it is shown with ShowDialog.
        ' AcceptButton lets Enter do the same.
        btnAceptar.DialogResult = DialogResult.OK
        btnAceptar.Location = New Point(133, 118)
        Me.Controls.Add(lblInformacion)
        Me.Controls.Add(btnAceptar)
        Me.AcceptButton = btnAceptar
        Me.ClientSize = New Size(340, 152)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.Text = "Acerca de"
    End Sub

    Private Sub frmLic_AcercaDe_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The text is built on Load, so it shows modClaveLicencia and modNombreEmpresa as they are
        ' when the form opens. Chr(13) breaks the lines.
        lblInformacion.Text = "Sistema Solicitud de Licencias" & Chr(13) & "Versión " & Application.ProductVersion & Chr(13) & Chr(13) & _
                              "Licencia " & modClaveLicencia & Chr(13) & modNombreEmpresa
    End Sub

End Class
