Partial Public Class frmLic_ImpReportes
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Puede modificarse utilizando el Diseñador de Windows Forms. 
    'No lo modifique con el editor de código.
    Friend WithEvents btnExportar As System.Windows.Forms.Button
    Friend WithEvents crvReporte As CrystalDecisions.Windows.Forms.CrystalReportViewer
    Friend WithEvents sfdExportar As System.Windows.Forms.SaveFileDialog
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.btnExportar = New System.Windows.Forms.Button
        Me.crvReporte = New CrystalDecisions.Windows.Forms.CrystalReportViewer
        Me.sfdExportar = New System.Windows.Forms.SaveFileDialog
        Me.SuspendLayout()
        '
        'btnExportar
        '
        Me.btnExportar.Location = New System.Drawing.Point(8, 8)
        Me.btnExportar.Name = "btnExportar"
        Me.btnExportar.Size = New System.Drawing.Size(90, 24)
        Me.btnExportar.TabIndex = 0
        Me.btnExportar.Text = "Exportar"
        '
        'crvReporte
        '
        Me.crvReporte.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.crvReporte.ActiveViewIndex = -1
        Me.crvReporte.DisplayGroupTree = False
        Me.crvReporte.Location = New System.Drawing.Point(0, 40)
        Me.crvReporte.Name = "crvReporte"
        Me.crvReporte.Size = New System.Drawing.Size(792, 526)
        Me.crvReporte.TabIndex = 1
        '
        'sfdExportar
        '
        Me.sfdExportar.DefaultExt = "pdf"
        Me.sfdExportar.Filter = "Archivos PDF (*.pdf)|*.pdf"
        '
        'frmLic_ImpReportes
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(792, 566)
        Me.Controls.Add(Me.crvReporte)
        Me.Controls.Add(Me.btnExportar)
        Me.Name = "frmLic_ImpReportes"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sistema Solicitud de Licencias - Reporte"
        Me.ResumeLayout(False)

    End Sub

End Class
