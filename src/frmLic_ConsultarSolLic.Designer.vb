Partial Public Class frmLic_ConsultarSolLic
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
    Friend WithEvents lblFechaIni As System.Windows.Forms.Label
    Friend WithEvents dtpFechaIni As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblFechaFin As System.Windows.Forms.Label
    Friend WithEvents dtpFechaFin As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblCliente As System.Windows.Forms.Label
    Friend WithEvents txtCliente As System.Windows.Forms.TextBox
    Friend WithEvents lblAsesor As System.Windows.Forms.Label
    Friend WithEvents txtAsesor As System.Windows.Forms.TextBox
    Friend WithEvents btnConsultar As System.Windows.Forms.Button
    Friend WithEvents btnImprimir As System.Windows.Forms.Button
    Friend WithEvents grdSolicitudes As System.Windows.Forms.DataGrid
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lblFechaIni = New System.Windows.Forms.Label
        Me.dtpFechaIni = New System.Windows.Forms.DateTimePicker
        Me.lblFechaFin = New System.Windows.Forms.Label
        Me.dtpFechaFin = New System.Windows.Forms.DateTimePicker
        Me.lblCliente = New System.Windows.Forms.Label
        Me.txtCliente = New System.Windows.Forms.TextBox
        Me.lblAsesor = New System.Windows.Forms.Label
        Me.txtAsesor = New System.Windows.Forms.TextBox
        Me.btnConsultar = New System.Windows.Forms.Button
        Me.btnImprimir = New System.Windows.Forms.Button
        Me.grdSolicitudes = New System.Windows.Forms.DataGrid
        CType(Me.grdSolicitudes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblFechaIni
        '
        Me.lblFechaIni.Location = New System.Drawing.Point(8, 12)
        Me.lblFechaIni.Name = "lblFechaIni"
        Me.lblFechaIni.Size = New System.Drawing.Size(80, 20)
        Me.lblFechaIni.Text = "Fecha inicial"
        '
        'dtpFechaIni
        '
        Me.dtpFechaIni.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpFechaIni.Location = New System.Drawing.Point(90, 10)
        Me.dtpFechaIni.Name = "dtpFechaIni"
        Me.dtpFechaIni.Size = New System.Drawing.Size(110, 20)
        Me.dtpFechaIni.TabIndex = 0
        '
        'lblFechaFin
        '
        Me.lblFechaFin.Location = New System.Drawing.Point(216, 12)
        Me.lblFechaFin.Name = "lblFechaFin"
        Me.lblFechaFin.Size = New System.Drawing.Size(70, 20)
        Me.lblFechaFin.Text = "Fecha final"
        '
        'dtpFechaFin
        '
        Me.dtpFechaFin.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpFechaFin.Location = New System.Drawing.Point(290, 10)
        Me.dtpFechaFin.Name = "dtpFechaFin"
        Me.dtpFechaFin.Size = New System.Drawing.Size(110, 20)
        Me.dtpFechaFin.TabIndex = 1
        '
        'lblCliente
        '
        Me.lblCliente.Location = New System.Drawing.Point(8, 42)
        Me.lblCliente.Name = "lblCliente"
        Me.lblCliente.Size = New System.Drawing.Size(80, 20)
        Me.lblCliente.Text = "Cliente"
        '
        'txtCliente
        '
        Me.txtCliente.Location = New System.Drawing.Point(90, 40)
        Me.txtCliente.MaxLength = 10
        Me.txtCliente.Name = "txtCliente"
        Me.txtCliente.Size = New System.Drawing.Size(110, 20)
        Me.txtCliente.TabIndex = 2
        '
        'lblAsesor
        '
        Me.lblAsesor.Location = New System.Drawing.Point(216, 42)
        Me.lblAsesor.Name = "lblAsesor"
        Me.lblAsesor.Size = New System.Drawing.Size(70, 20)
        Me.lblAsesor.Text = "Asesor"
        '
        'txtAsesor
        '
        Me.txtAsesor.Location = New System.Drawing.Point(290, 40)
        Me.txtAsesor.MaxLength = 10
        Me.txtAsesor.Name = "txtAsesor"
        Me.txtAsesor.Size = New System.Drawing.Size(110, 20)
        Me.txtAsesor.TabIndex = 3
        '
        'btnConsultar
        '
        Me.btnConsultar.Location = New System.Drawing.Point(420, 8)
        Me.btnConsultar.Name = "btnConsultar"
        Me.btnConsultar.Size = New System.Drawing.Size(90, 24)
        Me.btnConsultar.TabIndex = 4
        Me.btnConsultar.Text = "Consultar"
        '
        'btnImprimir
        '
        Me.btnImprimir.Location = New System.Drawing.Point(420, 38)
        Me.btnImprimir.Name = "btnImprimir"
        Me.btnImprimir.Size = New System.Drawing.Size(90, 24)
        Me.btnImprimir.TabIndex = 5
        Me.btnImprimir.Text = "Imprimir"
        '
        'grdSolicitudes
        '
        Me.grdSolicitudes.DataMember = ""
        Me.grdSolicitudes.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdSolicitudes.Location = New System.Drawing.Point(8, 72)
        Me.grdSolicitudes.Name = "grdSolicitudes"
        Me.grdSolicitudes.ReadOnly = True
        Me.grdSolicitudes.Size = New System.Drawing.Size(776, 480)
        Me.grdSolicitudes.TabIndex = 6
        Me.grdSolicitudes.TabStop = False
        '
        'frmLic_ConsultarSolLic
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(792, 560)
        Me.Controls.Add(Me.grdSolicitudes)
        Me.Controls.Add(Me.btnImprimir)
        Me.Controls.Add(Me.btnConsultar)
        Me.Controls.Add(Me.txtAsesor)
        Me.Controls.Add(Me.lblAsesor)
        Me.Controls.Add(Me.txtCliente)
        Me.Controls.Add(Me.lblCliente)
        Me.Controls.Add(Me.dtpFechaFin)
        Me.Controls.Add(Me.lblFechaFin)
        Me.Controls.Add(Me.dtpFechaIni)
        Me.Controls.Add(Me.lblFechaIni)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLic_ConsultarSolLic"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sistema Solicitud de Licencias - Solicitudes de Licencias"
        CType(Me.grdSolicitudes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
