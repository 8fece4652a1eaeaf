' Presentación del sistema al iniciar: se cierra sola a los dos segundos.
Public Class frmLic_Splash
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This field is Friend so that frmPol_Fin can replace the text in its constructor.
    ''' </summary>
    Friend WithEvents lblSistema As New Label
    Friend WithEvents tmrCierre As New Timer

    Public Sub New()
        MyBase.New()
        lblSistema.Text = "Sistema Solicitud de Licencias" & Chr(13) & "Versión " & Application.ProductVersion
        lblSistema.Dock = DockStyle.Fill
        lblSistema.TextAlign = ContentAlignment.MiddleCenter
        lblSistema.Font = New Font("Microsoft Sans Serif", 12.0!, FontStyle.Bold)
        Me.Controls.Add(lblSistema)
        Me.ClientSize = New Size(360, 140)
        Me.FormBorderStyle = FormBorderStyle.None
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.ShowInTaskbar = False
        ' 2000 ms is two seconds. The timer is started in Load, so the count runs from when the
        ' form loads.
        tmrCierre.Interval = 2000
    End Sub

    Private Sub frmLic_Splash_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        tmrCierre.Start()
    End Sub

    Private Sub tmrCierre_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrCierre.Tick
        ' Stopping first keeps the tick from firing again while the form closes.
        tmrCierre.Stop()
        Me.Close()
    End Sub

End Class
