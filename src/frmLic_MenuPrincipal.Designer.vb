Option Explicit On 

Imports System.Security.Cryptography
Imports System.Windows.Forms.Clipboard
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class frmLic_MenuPrincipal
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLic_MenuPrincipal))
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.mnuReportes = New System.Windows.Forms.MenuItem
        Me.MenuItem14 = New System.Windows.Forms.MenuItem
        Me.mnuRepHojAse = New System.Windows.Forms.MenuItem
        Me.MenuItem8 = New System.Windows.Forms.MenuItem
        Me.mnuMantenimiento = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.mnuConSeg = New System.Windows.Forms.MenuItem
        Me.mnuBorSeg = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.mnuAcercaDe = New System.Windows.Forms.MenuItem
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblNumAse = New System.Windows.Forms.Label
        Me.lblNomAse = New System.Windows.Forms.Label
        Me.lblNomFis = New System.Windows.Forms.Label
        Me.lblNomCom = New System.Windows.Forms.Label
        Me.lblNumCli = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtDesAse = New ControlTextBoxString.clase_TextBoxString
        Me.grdCli = New System.Windows.Forms.DataGrid
        Me.DataGridTableStyle1 = New System.Windows.Forms.DataGridTableStyle
        Me.txtCli = New ControlTextBoxString.clase_TextBoxString
        Me.lblCli = New System.Windows.Forms.Label
        Me.chkNomCom = New System.Windows.Forms.CheckBox
        Me.chkSis = New System.Windows.Forms.CheckBox
        Me.lblPerSis = New System.Windows.Forms.Label
        Me.chkSop = New System.Windows.Forms.CheckBox
        Me.lblPerSop = New System.Windows.Forms.Label
        Me.lblFolio = New System.Windows.Forms.Label
        Me.lblChkSis = New System.Windows.Forms.Label
        Me.lblChkSop = New System.Windows.Forms.Label
        Me.lblLicZalvirio = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.dtpFecSol = New System.Windows.Forms.DateTimePicker
        Me.chkBak = New System.Windows.Forms.CheckBox
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.chkPdr = New System.Windows.Forms.CheckBox
        Me.chkFel = New System.Windows.Forms.CheckBox
        Me.chkPre = New System.Windows.Forms.CheckBox
        Me.chkPdp = New System.Windows.Forms.CheckBox
        Me.chkOrd = New System.Windows.Forms.CheckBox
        Me.chkAud = New System.Windows.Forms.CheckBox
        Me.chkFac = New System.Windows.Forms.CheckBox
        Me.chkAnr = New System.Windows.Forms.CheckBox
        Me.chkIar = New System.Windows.Forms.CheckBox
        Me.chkInv = New System.Windows.Forms.CheckBox
        Me.chkCom = New System.Windows.Forms.CheckBox
        Me.chkPru = New System.Windows.Forms.CheckBox
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.chkIdeDep = New System.Windows.Forms.CheckBox
        Me.chkEys = New System.Windows.Forms.CheckBox
        Me.chkSeg = New System.Windows.Forms.CheckBox
        Me.chkDot = New System.Windows.Forms.CheckBox
        Me.chkAfi = New System.Windows.Forms.CheckBox
        Me.chkAct = New System.Windows.Forms.CheckBox
        Me.chkNom = New System.Windows.Forms.CheckBox
        Me.chkCba = New System.Windows.Forms.CheckBox
        Me.chkCxp = New System.Windows.Forms.CheckBox
        Me.chkCxc = New System.Windows.Forms.CheckBox
        Me.chkChp = New System.Windows.Forms.CheckBox
        Me.chkCnt = New System.Windows.Forms.CheckBox
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.chkSol = New System.Windows.Forms.CheckBox
        Me.chkLic = New System.Windows.Forms.CheckBox
        Me.chkVen = New System.Windows.Forms.CheckBox
        Me.chkPol = New System.Windows.Forms.CheckBox
        Me.chkTel = New System.Windows.Forms.CheckBox
        Me.radLoc = New System.Windows.Forms.RadioButton
        Me.radRed = New System.Windows.Forms.RadioButton
        Me.radInt = New System.Windows.Forms.RadioButton
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblFecCom = New System.Windows.Forms.Label
        Me.lblDias = New System.Windows.Forms.Label
        Me.txtLicPc = New System.Windows.Forms.TextBox
        Me.txtLicZalvirio = New System.Windows.Forms.TextBox
        Me.chkPolAct = New System.Windows.Forms.CheckBox
        Me.lblCn = New System.Windows.Forms.Label
        Me.lblSnc = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.lblPos = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.lblRem = New System.Windows.Forms.Label
        Me.chkVip = New System.Windows.Forms.CheckBox
        Me.chkAnv = New System.Windows.Forms.CheckBox
        Me.chkCer = New System.Windows.Forms.CheckBox
        Me.chkCnr = New System.Windows.Forms.CheckBox
        Me.chkRfc = New System.Windows.Forms.CheckBox
        Me.chkCsd = New System.Windows.Forms.CheckBox
        Me.chkBra = New System.Windows.Forms.CheckBox
        Me.chkPos = New System.Windows.Forms.CheckBox
        Me.chkKio = New System.Windows.Forms.CheckBox
        Me.chkWeb = New System.Windows.Forms.CheckBox
        Me.chkBkz = New System.Windows.Forms.CheckBox
        Me.chkAvt = New System.Windows.Forms.CheckBox
        Me.chkPro = New System.Windows.Forms.CheckBox
        Me.chkPdv = New System.Windows.Forms.CheckBox
        Me.chkLis = New System.Windows.Forms.CheckBox
        Me.chkCrt = New System.Windows.Forms.CheckBox
        Me.chkRec = New System.Windows.Forms.CheckBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.chkAjr = New System.Windows.Forms.CheckBox
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.tbaPrincipal = New System.Windows.Forms.ToolBar
        Me.btbaSep1 = New System.Windows.Forms.ToolBarButton
        Me.btbaSep2 = New System.Windows.Forms.ToolBarButton
        Me.Limpiar = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton
        Me.Calculadora = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton
        Me.Save = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton5 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.Informacion = New System.Windows.Forms.ToolBarButton
        Me.imlToolBar = New System.Windows.Forms.ImageList(Me.components)
        Me.sbaPrincipal = New System.Windows.Forms.StatusBar
        Me.sbpNumeroEmpresa = New System.Windows.Forms.StatusBarPanel
        Me.sbpNombreEmpresa = New System.Windows.Forms.StatusBarPanel
        Me.sbpNumeroUsuario = New System.Windows.Forms.StatusBarPanel
        Me.sbpNombreUsuario = New System.Windows.Forms.StatusBarPanel
        Me.Versión = New System.Windows.Forms.StatusBarPanel
        Me.Conexion = New System.Windows.Forms.StatusBarPanel
        Me.sbpServidorAutorizado = New System.Windows.Forms.StatusBarPanel
        Me.sbpLicenciaPc = New System.Windows.Forms.StatusBarPanel
        Me.PicLogo = New System.Windows.Forms.PictureBox
        Me.PicLogoF = New System.Windows.Forms.PictureBox
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.grdLicSol = New System.Windows.Forms.DataGrid
        Me.DataGridTableStyle2 = New System.Windows.Forms.DataGridTableStyle
        Me.FolioY = New System.Windows.Forms.DataGridTextBoxColumn
        Me.FechaY = New System.Windows.Forms.DataGridTextBoxColumn
        Me.LicZalvirioY = New System.Windows.Forms.DataGridTextBoxColumn
        Me.LicPcY = New System.Windows.Forms.DataGridTextBoxColumn
        Me.NumAseY = New System.Windows.Forms.DataGridTextBoxColumn
        Me.NomAseY = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DescY = New System.Windows.Forms.DataGridTextBoxColumn
        Me.Label8 = New System.Windows.Forms.Label
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.grdLic = New System.Windows.Forms.DataGrid
        Me.DataGridTableStyle3 = New System.Windows.Forms.DataGridTableStyle
        Me.StaZ = New System.Windows.Forms.DataGridTextBoxColumn
        Me.LicZalvirioZ = New System.Windows.Forms.DataGridTextBoxColumn
        Me.LicPcZ = New System.Windows.Forms.DataGridTextBoxColumn
        Me.FechaZ = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DiasZ = New System.Windows.Forms.DataGridTextBoxColumn
        Me.AutZ = New System.Windows.Forms.DataGridTextBoxColumn
        Me.lblReg = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.lblMsg = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.ErrorProv = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.Label2 = New System.Windows.Forms.Label
        Me.CveC = New DataGridTextBoxColumnNoActiveCell
        Me.NomC = New DataGridTextBoxColumnNoActiveCell
        Me.NomComC = New DataGridTextBoxColumnNoActiveCell
        Me.CiuC = New DataGridTextBoxColumnNoActiveCell
        Me.GpoC = New DataGridTextBoxColumnNoActiveCell
        Me.ZonC = New DataGridTextBoxColumnNoActiveCell
        CType(Me.grdCli, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.sbpNumeroEmpresa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sbpNombreEmpresa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sbpNumeroUsuario, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sbpNombreUsuario, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Versión, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Conexion, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sbpServidorAutorizado, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sbpLicenciaPc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicLogoF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.grdLicSol, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox12.SuspendLayout()
        CType(Me.grdLic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuReportes, Me.mnuMantenimiento, Me.mnuAcercaDe})
        '
        'mnuReportes
        '
        Me.mnuReportes.Index = 0
        Me.mnuReportes.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem14, Me.mnuRepHojAse, Me.MenuItem8})
        Me.mnuReportes.Text = "&Reportes"
        '
        'MenuItem14
        '
        Me.MenuItem14.Index = 0
        Me.MenuItem14.Text = "-"
        '
        'mnuRepHojAse
        '
        Me.mnuRepHojAse.Index = 1
        Me.mnuRepHojAse.Text = "&Solictudes de Licencias"
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 2
        Me.MenuItem8.Text = "-"
        '
        'mnuMantenimiento
        '
        Me.mnuMantenimiento.Index = 1
        Me.mnuMantenimiento.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem3, Me.mnuConSeg, Me.mnuBorSeg, Me.MenuItem7})
        Me.mnuMantenimiento.Text = "&Mantenimiento"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 0
        Me.MenuItem3.Text = "-"
        '
        'mnuConSeg
        '
        Me.mnuConSeg.Index = 1
        Me.mnuConSeg.Text = "Consultar &Seguridad"
        '
        'mnuBorSeg
        '
        Me.mnuBorSeg.Index = 2
        Me.mnuBorSeg.Text = "&Borrar Seguridad"
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 3
        Me.MenuItem7.Text = "-"
        '
        'mnuAcercaDe
        '
        Me.mnuAcercaDe.Index = 2
        Me.mnuAcercaDe.Text = "A&cerca De"
        '
        'Timer2
        '
        Me.Timer2.Interval = 1000
        '
        'lblNumAse
        '
        Me.lblNumAse.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblNumAse.Location = New System.Drawing.Point(74, 16)
        Me.lblNumAse.Name = "lblNumAse"
        Me.lblNumAse.Size = New System.Drawing.Size(40, 20)
        Me.lblNumAse.TabIndex = 0
        Me.lblNumAse.Text = "9999"
        Me.lblNumAse.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblNumAse, "Número de asesor Asesor")
        '
        'lblNomAse
        '
        Me.lblNomAse.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblNomAse.Location = New System.Drawing.Point(114, 16)
        Me.lblNomAse.Name = "lblNomAse"
        Me.lblNomAse.Size = New System.Drawing.Size(362, 20)
        Me.lblNomAse.TabIndex = 1
        Me.lblNomAse.Text = "JUAN PEREZ"
        Me.lblNomAse.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblNomAse, "Nombre del asesor")
        '
        'lblNomFis
        '
        Me.lblNomFis.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblNomFis.Location = New System.Drawing.Point(114, 36)
        Me.lblNomFis.Name = "lblNomFis"
        Me.lblNomFis.Size = New System.Drawing.Size(362, 20)
        Me.lblNomFis.TabIndex = 35
        Me.lblNomFis.Text = "EMPRESA NOVA"
        Me.lblNomFis.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblNomFis, "Nombre Fiscal del cliente")
        '
        'lblNomCom
        '
        Me.lblNomCom.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblNomCom.Location = New System.Drawing.Point(114, 56)
        Me.lblNomCom.Name = "lblNomCom"
        Me.lblNomCom.Size = New System.Drawing.Size(362, 20)
        Me.lblNomCom.TabIndex = 36
        Me.lblNomCom.Text = "NOVA & CIA"
        Me.lblNomCom.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblNomCom, "Nombre Comercial del cliente")
        '
        'lblNumCli
        '
        Me.lblNumCli.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblNumCli.Location = New System.Drawing.Point(74, 36)
        Me.lblNumCli.Name = "lblNumCli"
        Me.lblNumCli.Size = New System.Drawing.Size(40, 20)
        Me.lblNumCli.TabIndex = 40
        Me.lblNumCli.Text = "99999"
        Me.lblNumCli.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblNumCli, "Número de cliente")
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Blue
        Me.Label10.Location = New System.Drawing.Point(6, 16)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(68, 20)
        Me.Label10.TabIndex = 44
        Me.Label10.Text = "Asesor"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label10, "Número de asesor")
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Blue
        Me.Label11.Location = New System.Drawing.Point(6, 36)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(68, 20)
        Me.Label11.TabIndex = 46
        Me.Label11.Text = "Cliente"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label11, "Doble Clic para insertar cliente 09999 Nova")
        '
        'txtDesAse
        '
        Me.txtDesAse.Location = New System.Drawing.Point(113, 82)
        Me.txtDesAse.MaxLength = 200
        Me.txtDesAse.Multiline = True
        Me.txtDesAse.Name = "txtDesAse"
        Me.txtDesAse.Size = New System.Drawing.Size(362, 40)
        Me.txtDesAse.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtDesAse, "describa claramente la solicitud. de la licencia")
        '
        'grdCli
        '
        Me.grdCli.CaptionBackColor = System.Drawing.Color.Blue
        Me.grdCli.CaptionForeColor = System.Drawing.Color.White
        Me.grdCli.CaptionText = "CLIENTES"
        Me.grdCli.DataMember = ""
        Me.grdCli.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdCli.Location = New System.Drawing.Point(481, 16)
        Me.grdCli.Name = "grdCli"
        Me.grdCli.ReadOnly = True
        Me.grdCli.Size = New System.Drawing.Size(489, 357)
        Me.grdCli.TabIndex = 50
        Me.grdCli.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyle1})
        Me.ToolTip1.SetToolTip(Me.grdCli, "Doble Clic para insertar cliente")
        '
        'DataGridTableStyle1
        '
        Me.DataGridTableStyle1.DataGrid = Me.grdCli
        Me.DataGridTableStyle1.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.CveC, Me.NomC, Me.NomComC, Me.CiuC, Me.GpoC, Me.ZonC})
        Me.DataGridTableStyle1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridTableStyle1.MappingName = "tabCli"
        Me.DataGridTableStyle1.ReadOnly = True
        '
        'txtCli
        '
        Me.txtCli.Location = New System.Drawing.Point(47, 10)
        Me.txtCli.MaxLength = 60
        Me.txtCli.Name = "txtCli"
        Me.txtCli.Size = New System.Drawing.Size(154, 20)
        Me.txtCli.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txtCli, "Búsqueda por aproximación")
        '
        'lblCli
        '
        Me.lblCli.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCli.Location = New System.Drawing.Point(6, 10)
        Me.lblCli.Name = "lblCli"
        Me.lblCli.Size = New System.Drawing.Size(42, 20)
        Me.lblCli.TabIndex = 0
        Me.lblCli.Text = "99999"
        Me.lblCli.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblCli, "Número de registros")
        '
        'chkNomCom
        '
        Me.chkNomCom.AutoSize = True
        Me.chkNomCom.Location = New System.Drawing.Point(210, 14)
        Me.chkNomCom.Name = "chkNomCom"
        Me.chkNomCom.Size = New System.Drawing.Size(15, 14)
        Me.chkNomCom.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.chkNomCom, "Filtrar por nombre comercial")
        Me.chkNomCom.UseVisualStyleBackColor = True
        '
        'chkSis
        '
        Me.chkSis.Location = New System.Drawing.Point(5, 35)
        Me.chkSis.Name = "chkSis"
        Me.chkSis.Size = New System.Drawing.Size(16, 16)
        Me.chkSis.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.chkSis, "Póliza de sistemas")
        '
        'lblPerSis
        '
        Me.lblPerSis.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPerSis.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPerSis.Location = New System.Drawing.Point(73, 35)
        Me.lblPerSis.Name = "lblPerSis"
        Me.lblPerSis.Size = New System.Drawing.Size(24, 16)
        Me.lblPerSis.TabIndex = 69
        Me.lblPerSis.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblPerSis, "Período")
        '
        'chkSop
        '
        Me.chkSop.Location = New System.Drawing.Point(5, 51)
        Me.chkSop.Name = "chkSop"
        Me.chkSop.Size = New System.Drawing.Size(16, 16)
        Me.chkSop.TabIndex = 70
        Me.ToolTip1.SetToolTip(Me.chkSop, "Póliza de soporte")
        '
        'lblPerSop
        '
        Me.lblPerSop.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPerSop.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPerSop.Location = New System.Drawing.Point(73, 51)
        Me.lblPerSop.Name = "lblPerSop"
        Me.lblPerSop.Size = New System.Drawing.Size(24, 16)
        Me.lblPerSop.TabIndex = 87
        Me.lblPerSop.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblPerSop, "Período")
        '
        'lblFolio
        '
        Me.lblFolio.BackColor = System.Drawing.SystemColors.Control
        Me.lblFolio.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFolio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFolio.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblFolio.Location = New System.Drawing.Point(13, 297)
        Me.lblFolio.Name = "lblFolio"
        Me.lblFolio.Size = New System.Drawing.Size(95, 20)
        Me.lblFolio.TabIndex = 137
        Me.lblFolio.Text = "00000001"
        Me.lblFolio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblFolio, "Folio de solicitud de licencia")
        '
        'lblChkSis
        '
        Me.lblChkSis.AutoSize = True
        Me.lblChkSis.Location = New System.Drawing.Point(20, 36)
        Me.lblChkSis.Name = "lblChkSis"
        Me.lblChkSis.Size = New System.Drawing.Size(49, 13)
        Me.lblChkSis.TabIndex = 92
        Me.lblChkSis.Text = "Sistemas"
        Me.lblChkSis.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblChkSis, "Póliza de Sistemas")
        '
        'lblChkSop
        '
        Me.lblChkSop.AutoSize = True
        Me.lblChkSop.Location = New System.Drawing.Point(20, 52)
        Me.lblChkSop.Name = "lblChkSop"
        Me.lblChkSop.Size = New System.Drawing.Size(44, 13)
        Me.lblChkSop.TabIndex = 93
        Me.lblChkSop.Text = "Soporte"
        Me.lblChkSop.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblChkSop, "Póliza de Soporte")
        '
        'lblLicZalvirio
        '
        Me.lblLicZalvirio.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLicZalvirio.ForeColor = System.Drawing.Color.Blue
        Me.lblLicZalvirio.Location = New System.Drawing.Point(6, 10)
        Me.lblLicZalvirio.Name = "lblLicZalvirio"
        Me.lblLicZalvirio.Size = New System.Drawing.Size(47, 15)
        Me.lblLicZalvirio.TabIndex = 140
        Me.lblLicZalvirio.Text = "LicZalvirio"
        Me.lblLicZalvirio.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.lblLicZalvirio, "Licencia Nova.  Nombre de la base de Datos.")
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(53, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 15)
        Me.Label1.TabIndex = 141
        Me.Label1.Text = "LicPc"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label1, "Licencia Pc. Licencia de su computadora autorizada.")
        '
        'dtpFecSol
        '
        Me.dtpFecSol.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFecSol.Location = New System.Drawing.Point(6, 65)
        Me.dtpFecSol.Name = "dtpFecSol"
        Me.dtpFecSol.Size = New System.Drawing.Size(88, 20)
        Me.dtpFecSol.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.dtpFecSol, "Fecha de Solicitud")
        '
        'chkBak
        '
        Me.chkBak.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.chkBak.Location = New System.Drawing.Point(6, 196)
        Me.chkBak.Name = "chkBak"
        Me.chkBak.Size = New System.Drawing.Size(54, 16)
        Me.chkBak.TabIndex = 36
        Me.chkBak.TabStop = False
        Me.chkBak.Text = "Bak"
        Me.ToolTip1.SetToolTip(Me.chkBak, "Respaldos")
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.chkPdr)
        Me.GroupBox7.Controls.Add(Me.chkBak)
        Me.GroupBox7.Controls.Add(Me.chkFel)
        Me.GroupBox7.Controls.Add(Me.chkPre)
        Me.GroupBox7.Controls.Add(Me.chkPdp)
        Me.GroupBox7.Controls.Add(Me.chkOrd)
        Me.GroupBox7.Controls.Add(Me.chkAud)
        Me.GroupBox7.Controls.Add(Me.chkFac)
        Me.GroupBox7.Controls.Add(Me.chkAnr)
        Me.GroupBox7.Controls.Add(Me.chkIar)
        Me.GroupBox7.Controls.Add(Me.chkInv)
        Me.GroupBox7.Controls.Add(Me.chkCom)
        Me.GroupBox7.Controls.Add(Me.chkPru)
        Me.GroupBox7.Location = New System.Drawing.Point(126, 19)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(72, 231)
        Me.GroupBox7.TabIndex = 26
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Operación"
        Me.ToolTip1.SetToolTip(Me.GroupBox7, "Operación")
        '
        'chkPdr
        '
        Me.chkPdr.Location = New System.Drawing.Point(6, 181)
        Me.chkPdr.Name = "chkPdr"
        Me.chkPdr.Size = New System.Drawing.Size(61, 16)
        Me.chkPdr.TabIndex = 44
        Me.chkPdr.TabStop = False
        Me.chkPdr.Text = "Pdr"
        Me.ToolTip1.SetToolTip(Me.chkPdr, "Programación de rendimientos")
        '
        'chkFel
        '
        Me.chkFel.Location = New System.Drawing.Point(6, 166)
        Me.chkFel.Name = "chkFel"
        Me.chkFel.Size = New System.Drawing.Size(61, 16)
        Me.chkFel.TabIndex = 43
        Me.chkFel.TabStop = False
        Me.chkFel.Text = "Fel"
        Me.ToolTip1.SetToolTip(Me.chkFel, "Facturación Electrónica")
        '
        'chkPre
        '
        Me.chkPre.Location = New System.Drawing.Point(6, 136)
        Me.chkPre.Name = "chkPre"
        Me.chkPre.Size = New System.Drawing.Size(61, 16)
        Me.chkPre.TabIndex = 41
        Me.chkPre.TabStop = False
        Me.chkPre.Text = "Pre"
        Me.ToolTip1.SetToolTip(Me.chkPre, "Presupuestos")
        '
        'chkPdp
        '
        Me.chkPdp.Location = New System.Drawing.Point(6, 91)
        Me.chkPdp.Name = "chkPdp"
        Me.chkPdp.Size = New System.Drawing.Size(61, 16)
        Me.chkPdp.TabIndex = 40
        Me.chkPdp.TabStop = False
        Me.chkPdp.Text = "Pdp"
        Me.ToolTip1.SetToolTip(Me.chkPdp, "Programación de Producción")
        '
        'chkOrd
        '
        Me.chkOrd.Location = New System.Drawing.Point(6, 106)
        Me.chkOrd.Name = "chkOrd"
        Me.chkOrd.Size = New System.Drawing.Size(61, 16)
        Me.chkOrd.TabIndex = 38
        Me.chkOrd.TabStop = False
        Me.chkOrd.Text = "Ord"
        Me.ToolTip1.SetToolTip(Me.chkOrd, "Ordenes de Compra")
        '
        'chkAud
        '
        Me.chkAud.Location = New System.Drawing.Point(6, 151)
        Me.chkAud.Name = "chkAud"
        Me.chkAud.Size = New System.Drawing.Size(61, 16)
        Me.chkAud.TabIndex = 42
        Me.chkAud.TabStop = False
        Me.chkAud.Text = "Aud"
        Me.ToolTip1.SetToolTip(Me.chkAud, "Auditoria de Operación")
        '
        'chkFac
        '
        Me.chkFac.Location = New System.Drawing.Point(6, 121)
        Me.chkFac.Name = "chkFac"
        Me.chkFac.Size = New System.Drawing.Size(61, 16)
        Me.chkFac.TabIndex = 39
        Me.chkFac.TabStop = False
        Me.chkFac.Text = "Fac"
        Me.ToolTip1.SetToolTip(Me.chkFac, "Facturación")
        '
        'chkAnr
        '
        Me.chkAnr.Location = New System.Drawing.Point(6, 76)
        Me.chkAnr.Name = "chkAnr"
        Me.chkAnr.Size = New System.Drawing.Size(61, 16)
        Me.chkAnr.TabIndex = 23
        Me.chkAnr.TabStop = False
        Me.chkAnr.Text = "Anr"
        Me.ToolTip1.SetToolTip(Me.chkAnr, "Análisis de Rendimiento")
        '
        'chkIar
        '
        Me.chkIar.Location = New System.Drawing.Point(6, 61)
        Me.chkIar.Name = "chkIar"
        Me.chkIar.Size = New System.Drawing.Size(61, 16)
        Me.chkIar.TabIndex = 22
        Me.chkIar.TabStop = False
        Me.chkIar.Text = "Iar"
        Me.ToolTip1.SetToolTip(Me.chkIar, "Interfase Argus")
        '
        'chkInv
        '
        Me.chkInv.Location = New System.Drawing.Point(6, 32)
        Me.chkInv.Name = "chkInv"
        Me.chkInv.Size = New System.Drawing.Size(61, 16)
        Me.chkInv.TabIndex = 21
        Me.chkInv.TabStop = False
        Me.chkInv.Text = "Inv"
        Me.ToolTip1.SetToolTip(Me.chkInv, "Inventarios")
        '
        'chkCom
        '
        Me.chkCom.Location = New System.Drawing.Point(6, 47)
        Me.chkCom.Name = "chkCom"
        Me.chkCom.Size = New System.Drawing.Size(61, 16)
        Me.chkCom.TabIndex = 20
        Me.chkCom.TabStop = False
        Me.chkCom.Text = "Com"
        Me.ToolTip1.SetToolTip(Me.chkCom, "Compras")
        '
        'chkPru
        '
        Me.chkPru.Location = New System.Drawing.Point(6, 18)
        Me.chkPru.Name = "chkPru"
        Me.chkPru.Size = New System.Drawing.Size(61, 16)
        Me.chkPru.TabIndex = 19
        Me.chkPru.TabStop = False
        Me.chkPru.Text = "Pru"
        Me.ToolTip1.SetToolTip(Me.chkPru, "Costos")
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.chkIdeDep)
        Me.GroupBox8.Controls.Add(Me.chkEys)
        Me.GroupBox8.Controls.Add(Me.chkSeg)
        Me.GroupBox8.Controls.Add(Me.chkDot)
        Me.GroupBox8.Controls.Add(Me.chkAfi)
        Me.GroupBox8.Controls.Add(Me.chkAct)
        Me.GroupBox8.Controls.Add(Me.chkNom)
        Me.GroupBox8.Controls.Add(Me.chkCba)
        Me.GroupBox8.Controls.Add(Me.chkCxp)
        Me.GroupBox8.Controls.Add(Me.chkCxc)
        Me.GroupBox8.Controls.Add(Me.chkChp)
        Me.GroupBox8.Controls.Add(Me.chkCnt)
        Me.GroupBox8.Location = New System.Drawing.Point(202, 19)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(70, 231)
        Me.GroupBox8.TabIndex = 27
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Admon"
        Me.ToolTip1.SetToolTip(Me.GroupBox8, "Administración")
        '
        'chkIdeDep
        '
        Me.chkIdeDep.Location = New System.Drawing.Point(6, 93)
        Me.chkIdeDep.Name = "chkIdeDep"
        Me.chkIdeDep.Size = New System.Drawing.Size(57, 16)
        Me.chkIdeDep.TabIndex = 44
        Me.chkIdeDep.TabStop = False
        Me.chkIdeDep.Text = "Ide"
        Me.ToolTip1.SetToolTip(Me.chkIdeDep, "Identificación de Depósitos")
        '
        'chkEys
        '
        Me.chkEys.Location = New System.Drawing.Point(6, 153)
        Me.chkEys.Name = "chkEys"
        Me.chkEys.Size = New System.Drawing.Size(57, 16)
        Me.chkEys.TabIndex = 42
        Me.chkEys.TabStop = False
        Me.chkEys.Text = "Eys"
        Me.ToolTip1.SetToolTip(Me.chkEys, "Entradas y Salidas")
        '
        'chkSeg
        '
        Me.chkSeg.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.chkSeg.Location = New System.Drawing.Point(6, 183)
        Me.chkSeg.Name = "chkSeg"
        Me.chkSeg.Size = New System.Drawing.Size(57, 16)
        Me.chkSeg.TabIndex = 41
        Me.chkSeg.TabStop = False
        Me.chkSeg.Text = "Seg"
        Me.ToolTip1.SetToolTip(Me.chkSeg, "Seguridad")
        '
        'chkDot
        '
        Me.chkDot.Location = New System.Drawing.Point(6, 168)
        Me.chkDot.Name = "chkDot"
        Me.chkDot.Size = New System.Drawing.Size(57, 16)
        Me.chkDot.TabIndex = 43
        Me.chkDot.TabStop = False
        Me.chkDot.Text = "Dot"
        Me.ToolTip1.SetToolTip(Me.chkDot, "Diot")
        '
        'chkAfi
        '
        Me.chkAfi.Location = New System.Drawing.Point(6, 138)
        Me.chkAfi.Name = "chkAfi"
        Me.chkAfi.Size = New System.Drawing.Size(57, 16)
        Me.chkAfi.TabIndex = 27
        Me.chkAfi.TabStop = False
        Me.chkAfi.Text = "Anf"
        Me.ToolTip1.SetToolTip(Me.chkAfi, "Análisis Financiero")
        '
        'chkAct
        '
        Me.chkAct.Location = New System.Drawing.Point(6, 123)
        Me.chkAct.Name = "chkAct"
        Me.chkAct.Size = New System.Drawing.Size(57, 16)
        Me.chkAct.TabIndex = 26
        Me.chkAct.TabStop = False
        Me.chkAct.Text = "Act"
        Me.ToolTip1.SetToolTip(Me.chkAct, "Activos Fijos")
        '
        'chkNom
        '
        Me.chkNom.Location = New System.Drawing.Point(6, 108)
        Me.chkNom.Name = "chkNom"
        Me.chkNom.Size = New System.Drawing.Size(57, 16)
        Me.chkNom.TabIndex = 25
        Me.chkNom.TabStop = False
        Me.chkNom.Text = "Nom"
        Me.ToolTip1.SetToolTip(Me.chkNom, "Nómina")
        '
        'chkCba
        '
        Me.chkCba.Location = New System.Drawing.Point(6, 78)
        Me.chkCba.Name = "chkCba"
        Me.chkCba.Size = New System.Drawing.Size(57, 16)
        Me.chkCba.TabIndex = 24
        Me.chkCba.TabStop = False
        Me.chkCba.Text = "Cba"
        Me.ToolTip1.SetToolTip(Me.chkCba, "Conciliación Bancaria")
        '
        'chkCxp
        '
        Me.chkCxp.Location = New System.Drawing.Point(6, 63)
        Me.chkCxp.Name = "chkCxp"
        Me.chkCxp.Size = New System.Drawing.Size(57, 16)
        Me.chkCxp.TabIndex = 23
        Me.chkCxp.TabStop = False
        Me.chkCxp.Text = "Cxp"
        Me.ToolTip1.SetToolTip(Me.chkCxp, "Cuentas por Pagar")
        '
        'chkCxc
        '
        Me.chkCxc.Location = New System.Drawing.Point(6, 48)
        Me.chkCxc.Name = "chkCxc"
        Me.chkCxc.Size = New System.Drawing.Size(57, 16)
        Me.chkCxc.TabIndex = 22
        Me.chkCxc.TabStop = False
        Me.chkCxc.Text = "Cxc"
        Me.ToolTip1.SetToolTip(Me.chkCxc, "Cuentas por Cobrar")
        '
        'chkChp
        '
        Me.chkChp.Location = New System.Drawing.Point(6, 33)
        Me.chkChp.Name = "chkChp"
        Me.chkChp.Size = New System.Drawing.Size(57, 16)
        Me.chkChp.TabIndex = 21
        Me.chkChp.TabStop = False
        Me.chkChp.Text = "Chp"
        Me.ToolTip1.SetToolTip(Me.chkChp, "Cheques Póliza")
        '
        'chkCnt
        '
        Me.chkCnt.Location = New System.Drawing.Point(6, 18)
        Me.chkCnt.Name = "chkCnt"
        Me.chkCnt.Size = New System.Drawing.Size(57, 16)
        Me.chkCnt.TabIndex = 20
        Me.chkCnt.TabStop = False
        Me.chkCnt.Text = "Cnt"
        Me.ToolTip1.SetToolTip(Me.chkCnt, "Contabilidad")
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.chkSol)
        Me.GroupBox9.Controls.Add(Me.chkLic)
        Me.GroupBox9.Controls.Add(Me.chkVen)
        Me.GroupBox9.Controls.Add(Me.chkPol)
        Me.GroupBox9.Controls.Add(Me.chkTel)
        Me.GroupBox9.Location = New System.Drawing.Point(278, 19)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(78, 100)
        Me.GroupBox9.TabIndex = 28
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Otros"
        Me.ToolTip1.SetToolTip(Me.GroupBox9, "Otros")
        '
        'chkSol
        '
        Me.chkSol.Location = New System.Drawing.Point(6, 78)
        Me.chkSol.Name = "chkSol"
        Me.chkSol.Size = New System.Drawing.Size(58, 16)
        Me.chkSol.TabIndex = 65
        Me.chkSol.TabStop = False
        Me.chkSol.Text = "Sol"
        Me.ToolTip1.SetToolTip(Me.chkSol, "Solicitud de Sistemas")
        '
        'chkLic
        '
        Me.chkLic.Location = New System.Drawing.Point(6, 63)
        Me.chkLic.Name = "chkLic"
        Me.chkLic.Size = New System.Drawing.Size(58, 16)
        Me.chkLic.TabIndex = 64
        Me.chkLic.TabStop = False
        Me.chkLic.Text = "Lic"
        Me.ToolTip1.SetToolTip(Me.chkLic, "Solicitud de Licencias")
        '
        'chkVen
        '
        Me.chkVen.Location = New System.Drawing.Point(6, 48)
        Me.chkVen.Name = "chkVen"
        Me.chkVen.Size = New System.Drawing.Size(58, 16)
        Me.chkVen.TabIndex = 46
        Me.chkVen.TabStop = False
        Me.chkVen.Text = "Ven"
        Me.ToolTip1.SetToolTip(Me.chkVen, "Ventas")
        '
        'chkPol
        '
        Me.chkPol.Location = New System.Drawing.Point(6, 18)
        Me.chkPol.Name = "chkPol"
        Me.chkPol.Size = New System.Drawing.Size(66, 16)
        Me.chkPol.TabIndex = 44
        Me.chkPol.TabStop = False
        Me.chkPol.Text = "Pol"
        Me.ToolTip1.SetToolTip(Me.chkPol, "Control de Servicios")
        '
        'chkTel
        '
        Me.chkTel.Location = New System.Drawing.Point(6, 33)
        Me.chkTel.Name = "chkTel"
        Me.chkTel.Size = New System.Drawing.Size(58, 16)
        Me.chkTel.TabIndex = 45
        Me.chkTel.TabStop = False
        Me.chkTel.Text = "Tel"
        Me.ToolTip1.SetToolTip(Me.chkTel, "Asesoria Telefónica")
        '
        'radLoc
        '
        Me.radLoc.AutoSize = True
        Me.radLoc.Location = New System.Drawing.Point(6, 19)
        Me.radLoc.Name = "radLoc"
        Me.radLoc.Size = New System.Drawing.Size(51, 17)
        Me.radLoc.TabIndex = 0
        Me.radLoc.TabStop = True
        Me.radLoc.Text = "Local"
        Me.ToolTip1.SetToolTip(Me.radLoc, "Local")
        Me.radLoc.UseVisualStyleBackColor = True
        '
        'radRed
        '
        Me.radRed.AutoSize = True
        Me.radRed.Location = New System.Drawing.Point(6, 36)
        Me.radRed.Name = "radRed"
        Me.radRed.Size = New System.Drawing.Size(45, 17)
        Me.radRed.TabIndex = 1
        Me.radRed.TabStop = True
        Me.radRed.Text = "Red"
        Me.ToolTip1.SetToolTip(Me.radRed, "Red")
        Me.radRed.UseVisualStyleBackColor = True
        '
        'radInt
        '
        Me.radInt.AutoSize = True
        Me.radInt.Location = New System.Drawing.Point(6, 52)
        Me.radInt.Name = "radInt"
        Me.radInt.Size = New System.Drawing.Size(61, 17)
        Me.radInt.TabIndex = 2
        Me.radInt.TabStop = True
        Me.radInt.Text = "Internet"
        Me.ToolTip1.SetToolTip(Me.radInt, "Internet")
        Me.radInt.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.Location = New System.Drawing.Point(6, 50)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(88, 15)
        Me.Label4.TabIndex = 143
        Me.Label4.Text = "Fecha"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label4, "Fecha de Solicitud")
        '
        'lblFecCom
        '
        Me.lblFecCom.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFecCom.Location = New System.Drawing.Point(5, 56)
        Me.lblFecCom.Name = "lblFecCom"
        Me.lblFecCom.Size = New System.Drawing.Size(69, 20)
        Me.lblFecCom.TabIndex = 142
        Me.lblFecCom.Text = "28/03/2011"
        Me.lblFecCom.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblFecCom, "Fecha de Compra")
        '
        'lblDias
        '
        Me.lblDias.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDias.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDias.Location = New System.Drawing.Point(74, 56)
        Me.lblDias.Name = "lblDias"
        Me.lblDias.Size = New System.Drawing.Size(40, 20)
        Me.lblDias.TabIndex = 143
        Me.lblDias.Text = "99999"
        Me.lblDias.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblDias, "Meses de Antigüedad")
        '
        'txtLicPc
        '
        Me.txtLicPc.Location = New System.Drawing.Point(53, 25)
        Me.txtLicPc.MaxLength = 6
        Me.txtLicPc.Name = "txtLicPc"
        Me.txtLicPc.Size = New System.Drawing.Size(47, 20)
        Me.txtLicPc.TabIndex = 1
        Me.txtLicPc.Text = "999999"
        Me.ToolTip1.SetToolTip(Me.txtLicPc, "Licencia Pc. Licencia de su computadora autorizada.")
        '
        'txtLicZalvirio
        '
        Me.txtLicZalvirio.Location = New System.Drawing.Point(6, 25)
        Me.txtLicZalvirio.MaxLength = 6
        Me.txtLicZalvirio.Name = "txtLicZalvirio"
        Me.txtLicZalvirio.Size = New System.Drawing.Size(47, 20)
        Me.txtLicZalvirio.TabIndex = 0
        Me.txtLicZalvirio.Text = "999999"
        Me.ToolTip1.SetToolTip(Me.txtLicZalvirio, "Licencia Nova.  Nombre de la base de Datos.")
        '
        'chkPolAct
        '
        Me.chkPolAct.Location = New System.Drawing.Point(5, 68)
        Me.chkPolAct.Name = "chkPolAct"
        Me.chkPolAct.Size = New System.Drawing.Size(94, 16)
        Me.chkPolAct.TabIndex = 94
        Me.chkPolAct.Text = "Actualización"
        Me.ToolTip1.SetToolTip(Me.chkPolAct, "Póliza de actualización")
        '
        'lblCn
        '
        Me.lblCn.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCn.Location = New System.Drawing.Point(676, 599)
        Me.lblCn.Name = "lblCn"
        Me.lblCn.Size = New System.Drawing.Size(57, 20)
        Me.lblCn.TabIndex = 146
        Me.lblCn.Text = "1-12345"
        Me.lblCn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblCn, "Computer number")
        '
        'lblSnc
        '
        Me.lblSnc.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSnc.Location = New System.Drawing.Point(793, 599)
        Me.lblSnc.Name = "lblSnc"
        Me.lblSnc.Size = New System.Drawing.Size(116, 20)
        Me.lblSnc.TabIndex = 147
        Me.lblSnc.Text = "77BD6FA0127AFF"
        Me.lblSnc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblSnc, "Licencia abierta")
        '
        'Label13
        '
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label13.ForeColor = System.Drawing.Color.Blue
        Me.Label13.Location = New System.Drawing.Point(676, 585)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(57, 14)
        Me.Label13.TabIndex = 148
        Me.Label13.Text = "ComNum"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label13, "Computer number")
        '
        'Label14
        '
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label14.ForeColor = System.Drawing.Color.Blue
        Me.Label14.Location = New System.Drawing.Point(793, 585)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(116, 14)
        Me.Label14.TabIndex = 149
        Me.Label14.Text = "Clave de Licencia "
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label14, "Licencia abierta")
        '
        'Label15
        '
        Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label15.ForeColor = System.Drawing.Color.Blue
        Me.Label15.Location = New System.Drawing.Point(733, 585)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(27, 14)
        Me.Label15.TabIndex = 150
        Me.Label15.Text = "Pos"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label15, "Computer number")
        '
        'lblPos
        '
        Me.lblPos.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPos.Location = New System.Drawing.Point(733, 599)
        Me.lblPos.Name = "lblPos"
        Me.lblPos.Size = New System.Drawing.Size(27, 20)
        Me.lblPos.TabIndex = 151
        Me.lblPos.Text = "99"
        Me.lblPos.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblPos, "Computer number")
        '
        'Label17
        '
        Me.Label17.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label17.ForeColor = System.Drawing.Color.Blue
        Me.Label17.Location = New System.Drawing.Point(760, 585)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(33, 14)
        Me.Label17.TabIndex = 152
        Me.Label17.Text = "Rem"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label17, "Computer number")
        '
        'lblRem
        '
        Me.lblRem.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblRem.Location = New System.Drawing.Point(760, 599)
        Me.lblRem.Name = "lblRem"
        Me.lblRem.Size = New System.Drawing.Size(33, 20)
        Me.lblRem.TabIndex = 153
        Me.lblRem.Text = "99"
        Me.lblRem.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblRem, "Computer number")
        '
        'chkVip
        '
        Me.chkVip.Location = New System.Drawing.Point(6, 63)
        Me.chkVip.Name = "chkVip"
        Me.chkVip.Size = New System.Drawing.Size(55, 16)
        Me.chkVip.TabIndex = 22
        Me.chkVip.TabStop = False
        Me.chkVip.Text = "Vip"
        Me.ToolTip1.SetToolTip(Me.chkVip, "Cliente Frecuente")
        '
        'chkAnv
        '
        Me.chkAnv.Location = New System.Drawing.Point(6, 33)
        Me.chkAnv.Name = "chkAnv"
        Me.chkAnv.Size = New System.Drawing.Size(55, 16)
        Me.chkAnv.TabIndex = 21
        Me.chkAnv.TabStop = False
        Me.chkAnv.Text = "Anv"
        Me.ToolTip1.SetToolTip(Me.chkAnv, "Análisis de Ventas")
        '
        'chkCer
        '
        Me.chkCer.Location = New System.Drawing.Point(6, 78)
        Me.chkCer.Name = "chkCer"
        Me.chkCer.Size = New System.Drawing.Size(55, 16)
        Me.chkCer.TabIndex = 24
        Me.chkCer.TabStop = False
        Me.chkCer.Text = "Cer"
        Me.ToolTip1.SetToolTip(Me.chkCer, "Certificados")
        '
        'chkCnr
        '
        Me.chkCnr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCnr.Location = New System.Drawing.Point(6, 123)
        Me.chkCnr.Name = "chkCnr"
        Me.chkCnr.Size = New System.Drawing.Size(55, 16)
        Me.chkCnr.TabIndex = 29
        Me.chkCnr.TabStop = False
        Me.chkCnr.Text = "Cnr"
        Me.ToolTip1.SetToolTip(Me.chkCnr, "Comunicación Remota")
        '
        'chkRfc
        '
        Me.chkRfc.Location = New System.Drawing.Point(6, 93)
        Me.chkRfc.Name = "chkRfc"
        Me.chkRfc.Size = New System.Drawing.Size(55, 16)
        Me.chkRfc.TabIndex = 23
        Me.chkRfc.TabStop = False
        Me.chkRfc.Text = "Rfc"
        Me.ToolTip1.SetToolTip(Me.chkRfc, "Facturación Rfc")
        '
        'chkCsd
        '
        Me.chkCsd.Location = New System.Drawing.Point(6, 138)
        Me.chkCsd.Name = "chkCsd"
        Me.chkCsd.Size = New System.Drawing.Size(55, 16)
        Me.chkCsd.TabIndex = 26
        Me.chkCsd.TabStop = False
        Me.chkCsd.Text = "Csd"
        Me.ToolTip1.SetToolTip(Me.chkCsd, "Clubes Sociales y Deportivos")
        '
        'chkBra
        '
        Me.chkBra.Location = New System.Drawing.Point(6, 153)
        Me.chkBra.Name = "chkBra"
        Me.chkBra.Size = New System.Drawing.Size(55, 16)
        Me.chkBra.TabIndex = 27
        Me.chkBra.TabStop = False
        Me.chkBra.Text = "Bra"
        Me.ToolTip1.SetToolTip(Me.chkBra, "Brazaletes")
        '
        'chkPos
        '
        Me.chkPos.Location = New System.Drawing.Point(6, 18)
        Me.chkPos.Name = "chkPos"
        Me.chkPos.Size = New System.Drawing.Size(55, 16)
        Me.chkPos.TabIndex = 20
        Me.chkPos.TabStop = False
        Me.chkPos.Text = "Pos"
        Me.ToolTip1.SetToolTip(Me.chkPos, "Ventas Pos")
        '
        'chkKio
        '
        Me.chkKio.Location = New System.Drawing.Point(6, 108)
        Me.chkKio.Name = "chkKio"
        Me.chkKio.Size = New System.Drawing.Size(61, 16)
        Me.chkKio.TabIndex = 44
        Me.chkKio.TabStop = False
        Me.chkKio.Text = "Kio"
        Me.ToolTip1.SetToolTip(Me.chkKio, "Kiosco de Fcaturación Electrónica Rfc")
        '
        'chkWeb
        '
        Me.chkWeb.Location = New System.Drawing.Point(6, 198)
        Me.chkWeb.Name = "chkWeb"
        Me.chkWeb.Size = New System.Drawing.Size(55, 16)
        Me.chkWeb.TabIndex = 28
        Me.chkWeb.TabStop = False
        Me.chkWeb.Text = "Web"
        Me.ToolTip1.SetToolTip(Me.chkWeb, "Facturación Web")
        '
        'chkBkz
        '
        Me.chkBkz.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkBkz.Location = New System.Drawing.Point(6, 183)
        Me.chkBkz.Name = "chkBkz"
        Me.chkBkz.Size = New System.Drawing.Size(55, 16)
        Me.chkBkz.TabIndex = 37
        Me.chkBkz.TabStop = False
        Me.chkBkz.Text = "Bkz"
        Me.ToolTip1.SetToolTip(Me.chkBkz, "Respaldos Programados")
        '
        'chkAvt
        '
        Me.chkAvt.Location = New System.Drawing.Point(6, 168)
        Me.chkAvt.Name = "chkAvt"
        Me.chkAvt.Size = New System.Drawing.Size(55, 16)
        Me.chkAvt.TabIndex = 35
        Me.chkAvt.TabStop = False
        Me.chkAvt.Text = "Avt"
        Me.ToolTip1.SetToolTip(Me.chkAvt, "Auditoria de Ventas")
        '
        'chkPro
        '
        Me.chkPro.Location = New System.Drawing.Point(6, 48)
        Me.chkPro.Name = "chkPro"
        Me.chkPro.Size = New System.Drawing.Size(55, 16)
        Me.chkPro.TabIndex = 45
        Me.chkPro.TabStop = False
        Me.chkPro.Text = "Pro"
        Me.ToolTip1.SetToolTip(Me.chkPro, "Promotores de venta")
        '
        'chkPdv
        '
        Me.chkPdv.Location = New System.Drawing.Point(51, 18)
        Me.chkPdv.Name = "chkPdv"
        Me.chkPdv.Size = New System.Drawing.Size(55, 16)
        Me.chkPdv.TabIndex = 46
        Me.chkPdv.TabStop = False
        Me.chkPdv.Text = "Pdv"
        Me.ToolTip1.SetToolTip(Me.chkPdv, "Punto de venta nova")
        '
        'chkLis
        '
        Me.chkLis.Location = New System.Drawing.Point(51, 33)
        Me.chkLis.Name = "chkLis"
        Me.chkLis.Size = New System.Drawing.Size(55, 16)
        Me.chkLis.TabIndex = 45
        Me.chkLis.TabStop = False
        Me.chkLis.Text = "Lis"
        Me.ToolTip1.SetToolTip(Me.chkLis, "Lista de espera")
        '
        'chkCrt
        '
        Me.chkCrt.Location = New System.Drawing.Point(51, 63)
        Me.chkCrt.Name = "chkCrt"
        Me.chkCrt.Size = New System.Drawing.Size(55, 16)
        Me.chkCrt.TabIndex = 48
        Me.chkCrt.TabStop = False
        Me.chkCrt.Text = "Crt"
        Me.ToolTip1.SetToolTip(Me.chkCrt, "Certificados Pdv")
        '
        'chkRec
        '
        Me.chkRec.Location = New System.Drawing.Point(51, 48)
        Me.chkRec.Name = "chkRec"
        Me.chkRec.Size = New System.Drawing.Size(55, 16)
        Me.chkRec.TabIndex = 47
        Me.chkRec.TabStop = False
        Me.chkRec.Text = "Rec"
        Me.ToolTip1.SetToolTip(Me.chkRec, "Recompensas Pdv")
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.chkAjr)
        Me.GroupBox3.Controls.Add(Me.chkRec)
        Me.GroupBox3.Controls.Add(Me.chkCrt)
        Me.GroupBox3.Controls.Add(Me.chkLis)
        Me.GroupBox3.Controls.Add(Me.chkPdv)
        Me.GroupBox3.Controls.Add(Me.chkPro)
        Me.GroupBox3.Controls.Add(Me.chkAvt)
        Me.GroupBox3.Controls.Add(Me.chkBkz)
        Me.GroupBox3.Controls.Add(Me.chkWeb)
        Me.GroupBox3.Controls.Add(Me.chkKio)
        Me.GroupBox3.Controls.Add(Me.chkPos)
        Me.GroupBox3.Controls.Add(Me.chkBra)
        Me.GroupBox3.Controls.Add(Me.chkCsd)
        Me.GroupBox3.Controls.Add(Me.chkRfc)
        Me.GroupBox3.Controls.Add(Me.chkCnr)
        Me.GroupBox3.Controls.Add(Me.chkCer)
        Me.GroupBox3.Controls.Add(Me.chkAnv)
        Me.GroupBox3.Controls.Add(Me.chkVip)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 19)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(110, 231)
        Me.GroupBox3.TabIndex = 25
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Ventas"
        Me.ToolTip1.SetToolTip(Me.GroupBox3, "Ventas")
        '
        'chkAjr
        '
        Me.chkAjr.Location = New System.Drawing.Point(57, 199)
        Me.chkAjr.Name = "chkAjr"
        Me.chkAjr.Size = New System.Drawing.Size(55, 16)
        Me.chkAjr.TabIndex = 49
        Me.chkAjr.TabStop = False
        Me.chkAjr.Text = "Ajr"
        Me.ToolTip1.SetToolTip(Me.chkAjr, "Certificados Pdv")
        Me.chkAjr.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 10
        '
        'tbaPrincipal
        '
        Me.tbaPrincipal.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.btbaSep1, Me.btbaSep2, Me.Limpiar, Me.ToolBarButton2, Me.Calculadora, Me.ToolBarButton4, Me.Save, Me.ToolBarButton3, Me.ToolBarButton5, Me.ToolBarButton1, Me.Informacion})
        Me.tbaPrincipal.DropDownArrows = True
        Me.tbaPrincipal.ImageList = Me.imlToolBar
        Me.tbaPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.tbaPrincipal.Name = "tbaPrincipal"
        Me.tbaPrincipal.ShowToolTips = True
        Me.tbaPrincipal.Size = New System.Drawing.Size(1000, 28)
        Me.tbaPrincipal.TabIndex = 22
        '
        'btbaSep1
        '
        Me.btbaSep1.Name = "btbaSep1"
        Me.btbaSep1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'btbaSep2
        '
        Me.btbaSep2.Name = "btbaSep2"
        Me.btbaSep2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'Limpiar
        '
        Me.Limpiar.ImageIndex = 15
        Me.Limpiar.Name = "Limpiar"
        Me.Limpiar.ToolTipText = "Iniciar"
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.Name = "ToolBarButton2"
        Me.ToolBarButton2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'Calculadora
        '
        Me.Calculadora.ImageIndex = 9
        Me.Calculadora.Name = "Calculadora"
        Me.Calculadora.ToolTipText = "Calculadora"
        '
        'ToolBarButton4
        '
        Me.ToolBarButton4.Name = "ToolBarButton4"
        Me.ToolBarButton4.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'Save
        '
        Me.Save.ImageIndex = 16
        Me.Save.Name = "Save"
        Me.Save.ToolTipText = "Grabar e imprimir solicitud de licencia"
        '
        'ToolBarButton3
        '
        Me.ToolBarButton3.Name = "ToolBarButton3"
        Me.ToolBarButton3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton5
        '
        Me.ToolBarButton5.ImageIndex = 17
        Me.ToolBarButton5.Name = "ToolBarButton5"
        Me.ToolBarButton5.ToolTipText = "Imprimir solicitud de licencia"
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.Name = "ToolBarButton1"
        Me.ToolBarButton1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'Informacion
        '
        Me.Informacion.ImageIndex = 5
        Me.Informacion.Name = "Informacion"
        Me.Informacion.ToolTipText = "Infomación del sistema"
        '
        'imlToolBar
        '
        Me.imlToolBar.ImageStream = CType(resources.GetObject("imlToolBar.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlToolBar.TransparentColor = System.Drawing.Color.Transparent
        Me.imlToolBar.Images.SetKeyName(0, "")
        Me.imlToolBar.Images.SetKeyName(1, "")
        Me.imlToolBar.Images.SetKeyName(2, "")
        Me.imlToolBar.Images.SetKeyName(3, "")
        Me.imlToolBar.Images.SetKeyName(4, "")
        Me.imlToolBar.Images.SetKeyName(5, "")
        Me.imlToolBar.Images.SetKeyName(6, "")
        Me.imlToolBar.Images.SetKeyName(7, "")
        Me.imlToolBar.Images.SetKeyName(8, "")
        Me.imlToolBar.Images.SetKeyName(9, "")
        Me.imlToolBar.Images.SetKeyName(10, "")
        Me.imlToolBar.Images.SetKeyName(11, "")
        Me.imlToolBar.Images.SetKeyName(12, "")
        Me.imlToolBar.Images.SetKeyName(13, "")
        Me.imlToolBar.Images.SetKeyName(14, "")
        Me.imlToolBar.Images.SetKeyName(15, "REFRESH.ICO")
        Me.imlToolBar.Images.SetKeyName(16, "SAVE.BMP")
        Me.imlToolBar.Images.SetKeyName(17, "pdf_review.gif")
        '
        'sbaPrincipal
        '
        Me.sbaPrincipal.Location = New System.Drawing.Point(0, 643)
        Me.sbaPrincipal.Name = "sbaPrincipal"
        Me.sbaPrincipal.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.sbpNumeroEmpresa, Me.sbpNombreEmpresa, Me.sbpNumeroUsuario, Me.sbpNombreUsuario, Me.Versión, Me.Conexion, Me.sbpServidorAutorizado, Me.sbpLicenciaPc})
        Me.sbaPrincipal.ShowPanels = True
        Me.sbaPrincipal.Size = New System.Drawing.Size(1000, 22)
        Me.sbaPrincipal.SizingGrip = False
        Me.sbaPrincipal.TabIndex = 23
        '
        'sbpNumeroEmpresa
        '
        Me.sbpNumeroEmpresa.Icon = CType(resources.GetObject("sbpNumeroEmpresa.Icon"), System.Drawing.Icon)
        Me.sbpNumeroEmpresa.Name = "sbpNumeroEmpresa"
        Me.sbpNumeroEmpresa.ToolTipText = "Número de licencia autorizada"
        Me.sbpNumeroEmpresa.Width = 65
        '
        'sbpNombreEmpresa
        '
        Me.sbpNombreEmpresa.Name = "sbpNombreEmpresa"
        Me.sbpNombreEmpresa.ToolTipText = "Nombre de empresa autorizada"
        Me.sbpNombreEmpresa.Width = 250
        '
        'sbpNumeroUsuario
        '
        Me.sbpNumeroUsuario.Icon = CType(resources.GetObject("sbpNumeroUsuario.Icon"), System.Drawing.Icon)
        Me.sbpNumeroUsuario.Name = "sbpNumeroUsuario"
        Me.sbpNumeroUsuario.ToolTipText = "Número de usuario"
        Me.sbpNumeroUsuario.Width = 55
        '
        'sbpNombreUsuario
        '
        Me.sbpNombreUsuario.Name = "sbpNombreUsuario"
        Me.sbpNombreUsuario.ToolTipText = "Nombre de usuario"
        Me.sbpNombreUsuario.Width = 250
        '
        'Versión
        '
        Me.Versión.Name = "Versión"
        Me.Versión.ToolTipText = "Versión"
        Me.Versión.Width = 75
        '
        'Conexion
        '
        Me.Conexion.Icon = CType(resources.GetObject("Conexion.Icon"), System.Drawing.Icon)
        Me.Conexion.Name = "Conexion"
        Me.Conexion.ToolTipText = "Conexión"
        Me.Conexion.Width = 70
        '
        'sbpServidorAutorizado
        '
        Me.sbpServidorAutorizado.Icon = CType(resources.GetObject("sbpServidorAutorizado.Icon"), System.Drawing.Icon)
        Me.sbpServidorAutorizado.Name = "sbpServidorAutorizado"
        Me.sbpServidorAutorizado.ToolTipText = "Servidor Autorizado"
        Me.sbpServidorAutorizado.Width = 190
        '
        'sbpLicenciaPc
        '
        Me.sbpLicenciaPc.Name = "sbpLicenciaPc"
        Me.sbpLicenciaPc.ToolTipText = "Licencia Pc autorizada"
        Me.sbpLicenciaPc.Width = 45
        '
        'PicLogo
        '
        Me.PicLogo.Image = CType(resources.GetObject("PicLogo.Image"), System.Drawing.Image)
        Me.PicLogo.Location = New System.Drawing.Point(17, 559)
        Me.PicLogo.Name = "PicLogo"
        Me.PicLogo.Size = New System.Drawing.Size(96, 88)
        Me.PicLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PicLogo.TabIndex = 25
        Me.PicLogo.TabStop = False
        '
        'PicLogoF
        '
        Me.PicLogoF.Image = CType(resources.GetObject("PicLogoF.Image"), System.Drawing.Image)
        Me.PicLogoF.Location = New System.Drawing.Point(120, 595)
        Me.PicLogoF.Name = "PicLogoF"
        Me.PicLogoF.Size = New System.Drawing.Size(80, 24)
        Me.PicLogoF.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicLogoF.TabIndex = 26
        Me.PicLogoF.TabStop = False
        Me.PicLogoF.Visible = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(337, 585)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(308, 34)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 122
        Me.PictureBox2.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.grdLicSol)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.lblDias)
        Me.GroupBox1.Controls.Add(Me.lblFecCom)
        Me.GroupBox1.Controls.Add(Me.GroupBox12)
        Me.GroupBox1.Controls.Add(Me.GroupBox4)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.lblFolio)
        Me.GroupBox1.Controls.Add(Me.GroupBox6)
        Me.GroupBox1.Controls.Add(Me.PictureBox4)
        Me.GroupBox1.Controls.Add(Me.PictureBox1)
        Me.GroupBox1.Controls.Add(Me.GroupBox5)
        Me.GroupBox1.Controls.Add(Me.txtDesAse)
        Me.GroupBox1.Controls.Add(Me.grdCli)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.lblNumCli)
        Me.GroupBox1.Controls.Add(Me.lblNomCom)
        Me.GroupBox1.Controls.Add(Me.lblNomFis)
        Me.GroupBox1.Controls.Add(Me.lblNomAse)
        Me.GroupBox1.Controls.Add(Me.lblNumAse)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 34)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(976, 549)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'grdLicSol
        '
        Me.grdLicSol.CaptionBackColor = System.Drawing.Color.Orange
        Me.grdLicSol.CaptionForeColor = System.Drawing.Color.White
        Me.grdLicSol.CaptionText = "LICENCIAS  SOLICITADAS  PARA  ESTE  CLIENTE"
        Me.grdLicSol.DataMember = ""
        Me.grdLicSol.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdLicSol.Location = New System.Drawing.Point(482, 425)
        Me.grdLicSol.Name = "grdLicSol"
        Me.grdLicSol.ReadOnly = True
        Me.grdLicSol.Size = New System.Drawing.Size(488, 114)
        Me.grdLicSol.TabIndex = 145
        Me.grdLicSol.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyle2})
        '
        'DataGridTableStyle2
        '
        Me.DataGridTableStyle2.DataGrid = Me.grdLicSol
        Me.DataGridTableStyle2.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.FolioY, Me.FechaY, Me.LicZalvirioY, Me.LicPcY, Me.NumAseY, Me.NomAseY, Me.DescY})
        Me.DataGridTableStyle2.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridTableStyle2.MappingName = "tabLicSol"
        Me.DataGridTableStyle2.ReadOnly = True
        '
        'FolioY
        '
        Me.FolioY.Format = ""
        Me.FolioY.FormatInfo = Nothing
        Me.FolioY.HeaderText = "Folio"
        Me.FolioY.MappingName = "aFol"
        Me.FolioY.NullText = ""
        Me.FolioY.ReadOnly = True
        Me.FolioY.Width = 60
        '
        'FechaY
        '
        Me.FechaY.Format = ""
        Me.FechaY.FormatInfo = Nothing
        Me.FechaY.HeaderText = "Fecha"
        Me.FechaY.MappingName = "aFec"
        Me.FechaY.NullText = ""
        Me.FechaY.ReadOnly = True
        Me.FechaY.Width = 70
        '
        'LicZalvirioY
        '
        Me.LicZalvirioY.Format = ""
        Me.LicZalvirioY.FormatInfo = Nothing
        Me.LicZalvirioY.HeaderText = "LicZalvirio"
        Me.LicZalvirioY.MappingName = "aLicZalvirio"
        Me.LicZalvirioY.NullText = ""
        Me.LicZalvirioY.ReadOnly = True
        Me.LicZalvirioY.Width = 50
        '
        'LicPcY
        '
        Me.LicPcY.Format = ""
        Me.LicPcY.FormatInfo = Nothing
        Me.LicPcY.HeaderText = "LicPc"
        Me.LicPcY.MappingName = "aLicPc"
        Me.LicPcY.NullText = ""
        Me.LicPcY.ReadOnly = True
        Me.LicPcY.Width = 50
        '
        'NumAseY
        '
        Me.NumAseY.Format = ""
        Me.NumAseY.FormatInfo = Nothing
        Me.NumAseY.HeaderText = "Ase"
        Me.NumAseY.MappingName = "aNumAse"
        Me.NumAseY.NullText = ""
        Me.NumAseY.ReadOnly = True
        Me.NumAseY.Width = 40
        '
        'NomAseY
        '
        Me.NomAseY.Format = ""
        Me.NomAseY.FormatInfo = Nothing
        Me.NomAseY.HeaderText = "Nombre de Asesor"
        Me.NomAseY.MappingName = "aNomAse"
        Me.NomAseY.NullText = ""
        Me.NomAseY.ReadOnly = True
        Me.NomAseY.Width = 200
        '
        'DescY
        '
        Me.DescY.Format = ""
        Me.DescY.FormatInfo = Nothing
        Me.DescY.HeaderText = " Observaciones"
        Me.DescY.MappingName = "aDes"
        Me.DescY.NullText = ""
        Me.DescY.ReadOnly = True
        Me.DescY.Width = 500
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(7, 167)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(106, 32)
        Me.Label8.TabIndex = 144
        Me.Label8.Text = "El sistema registra sólo las licencias Nova"
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.grdLic)
        Me.GroupBox12.Controls.Add(Me.lblReg)
        Me.GroupBox12.Location = New System.Drawing.Point(113, 415)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(361, 128)
        Me.GroupBox12.TabIndex = 141
        Me.GroupBox12.TabStop = False
        '
        'grdLic
        '
        Me.grdLic.CaptionBackColor = System.Drawing.Color.Green
        Me.grdLic.CaptionForeColor = System.Drawing.Color.White
        Me.grdLic.CaptionText = "LICENCIAS  AUTORIZADAS  -  SIEAUT"
        Me.grdLic.DataMember = ""
        Me.grdLic.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdLic.Location = New System.Drawing.Point(6, 10)
        Me.grdLic.Name = "grdLic"
        Me.grdLic.ReadOnly = True
        Me.grdLic.Size = New System.Drawing.Size(347, 114)
        Me.grdLic.TabIndex = 2
        Me.grdLic.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyle3})
        '
        'DataGridTableStyle3
        '
        Me.DataGridTableStyle3.DataGrid = Me.grdLic
        Me.DataGridTableStyle3.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.StaZ, Me.LicZalvirioZ, Me.LicPcZ, Me.FechaZ, Me.DiasZ, Me.AutZ})
        Me.DataGridTableStyle3.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridTableStyle3.MappingName = "tblLic"
        Me.DataGridTableStyle3.ReadOnly = True
        '
        'StaZ
        '
        Me.StaZ.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.StaZ.Format = ""
        Me.StaZ.FormatInfo = Nothing
        Me.StaZ.HeaderText = "S"
        Me.StaZ.MappingName = "aSta"
        Me.StaZ.NullText = ""
        Me.StaZ.ReadOnly = True
        Me.StaZ.Width = 25
        '
        'LicZalvirioZ
        '
        Me.LicZalvirioZ.Format = ""
        Me.LicZalvirioZ.FormatInfo = Nothing
        Me.LicZalvirioZ.HeaderText = "LicZalvirio"
        Me.LicZalvirioZ.MappingName = "aLic"
        Me.LicZalvirioZ.NullText = ""
        Me.LicZalvirioZ.ReadOnly = True
        Me.LicZalvirioZ.Width = 50
        '
        'LicPcZ
        '
        Me.LicPcZ.Format = ""
        Me.LicPcZ.FormatInfo = Nothing
        Me.LicPcZ.HeaderText = "LicPc"
        Me.LicPcZ.MappingName = "aLpc"
        Me.LicPcZ.NullText = ""
        Me.LicPcZ.ReadOnly = True
        Me.LicPcZ.Width = 50
        '
        'FechaZ
        '
        Me.FechaZ.Format = ""
        Me.FechaZ.FormatInfo = Nothing
        Me.FechaZ.HeaderText = "Fecha"
        Me.FechaZ.MappingName = "aFec"
        Me.FechaZ.NullText = ""
        Me.FechaZ.ReadOnly = True
        Me.FechaZ.Width = 70
        '
        'DiasZ
        '
        Me.DiasZ.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.DiasZ.Format = ""
        Me.DiasZ.FormatInfo = Nothing
        Me.DiasZ.HeaderText = "Dias  ."
        Me.DiasZ.MappingName = "aDias"
        Me.DiasZ.NullText = ""
        Me.DiasZ.ReadOnly = True
        Me.DiasZ.Width = 40
        '
        'AutZ
        '
        Me.AutZ.Format = ""
        Me.AutZ.FormatInfo = Nothing
        Me.AutZ.HeaderText = " Autorizaciones"
        Me.AutZ.MappingName = "aTxt"
        Me.AutZ.NullText = ""
        Me.AutZ.ReadOnly = True
        Me.AutZ.Width = 1000
        '
        'lblReg
        '
        Me.lblReg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblReg.Location = New System.Drawing.Point(342, 630)
        Me.lblReg.Name = "lblReg"
        Me.lblReg.Size = New System.Drawing.Size(48, 13)
        Me.lblReg.TabIndex = 1
        Me.lblReg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Controls.Add(Me.dtpFecSol)
        Me.GroupBox4.Controls.Add(Me.txtLicPc)
        Me.GroupBox4.Controls.Add(Me.Label1)
        Me.GroupBox4.Controls.Add(Me.lblLicZalvirio)
        Me.GroupBox4.Controls.Add(Me.txtLicZalvirio)
        Me.GroupBox4.Location = New System.Drawing.Point(7, 74)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(106, 90)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.GroupBox10)
        Me.GroupBox2.Controls.Add(Me.GroupBox9)
        Me.GroupBox2.Controls.Add(Me.GroupBox8)
        Me.GroupBox2.Controls.Add(Me.GroupBox7)
        Me.GroupBox2.Controls.Add(Me.GroupBox3)
        Me.GroupBox2.Location = New System.Drawing.Point(113, 126)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(362, 288)
        Me.GroupBox2.TabIndex = 138
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "SOLICITUD DE LICENCIA  -  SOFTWARE ADQUIRIDO"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(37, 269)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(292, 13)
        Me.Label7.TabIndex = 71
        Me.Label7.Text = "Software seleccionado no adquirido, se enviará como demo."
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Red
        Me.Label6.Location = New System.Drawing.Point(191, 253)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(165, 13)
        Me.Label6.TabIndex = 70
        Me.Label6.Text = "Rojo - Sotware no adquirido"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Green
        Me.Label5.Location = New System.Drawing.Point(11, 253)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(154, 13)
        Me.Label5.TabIndex = 69
        Me.Label5.Text = "Verde - Sotware adquirido"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.radInt)
        Me.GroupBox10.Controls.Add(Me.radRed)
        Me.GroupBox10.Controls.Add(Me.radLoc)
        Me.GroupBox10.Location = New System.Drawing.Point(278, 174)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(78, 76)
        Me.GroupBox10.TabIndex = 66
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Conexión"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.chkPolAct)
        Me.GroupBox6.Controls.Add(Me.lblChkSop)
        Me.GroupBox6.Controls.Add(Me.lblChkSis)
        Me.GroupBox6.Controls.Add(Me.lblMsg)
        Me.GroupBox6.Controls.Add(Me.Label3)
        Me.GroupBox6.Controls.Add(Me.lblPerSop)
        Me.GroupBox6.Controls.Add(Me.chkSop)
        Me.GroupBox6.Controls.Add(Me.lblPerSis)
        Me.GroupBox6.Controls.Add(Me.chkSis)
        Me.GroupBox6.Location = New System.Drawing.Point(9, 328)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(103, 122)
        Me.GroupBox6.TabIndex = 136
        Me.GroupBox6.TabStop = False
        '
        'lblMsg
        '
        Me.lblMsg.BackColor = System.Drawing.SystemColors.Control
        Me.lblMsg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMsg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg.ForeColor = System.Drawing.Color.Red
        Me.lblMsg.Location = New System.Drawing.Point(5, 87)
        Me.lblMsg.Name = "lblMsg"
        Me.lblMsg.Size = New System.Drawing.Size(92, 30)
        Me.lblMsg.TabIndex = 91
        Me.lblMsg.Text = "SIN POLIZA"
        Me.lblMsg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(5, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(92, 14)
        Me.Label3.TabIndex = 89
        Me.Label3.Text = "Póliza"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(26, 462)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(70, 57)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox4.TabIndex = 135
        Me.PictureBox4.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(13, 221)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(95, 73)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 133
        Me.PictureBox1.TabStop = False
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.chkNomCom)
        Me.GroupBox5.Controls.Add(Me.txtCli)
        Me.GroupBox5.Controls.Add(Me.lblCli)
        Me.GroupBox5.Location = New System.Drawing.Point(736, 376)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(234, 36)
        Me.GroupBox5.TabIndex = 124
        Me.GroupBox5.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(940, 584)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(42, 41)
        Me.PictureBox3.TabIndex = 134
        Me.PictureBox3.TabStop = False
        '
        'ErrorProv
        '
        Me.ErrorProv.ContainerControl = Me
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Location = New System.Drawing.Point(206, 587)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(122, 32)
        Me.Label2.TabIndex = 145
        Me.Label2.Text = "Seleccione sólo el software reuerido para esta licencia"
        '
        'CveC
        '
        Me.CveC.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.CveC.Format = ""
        Me.CveC.FormatInfo = Nothing
        Me.CveC.HeaderText = "Cve"
        Me.CveC.MappingName = "aCve"
        Me.CveC.NullText = ""
        Me.CveC.ReadOnly = True
        Me.CveC.Width = 40
        '
        'NomC
        '
        Me.NomC.Format = ""
        Me.NomC.FormatInfo = Nothing
        Me.NomC.HeaderText = "        Nombre Fiscal"
        Me.NomC.MappingName = "aNom"
        Me.NomC.NullText = ""
        Me.NomC.ReadOnly = True
        Me.NomC.Width = 335
        '
        'NomComC
        '
        Me.NomComC.Format = ""
        Me.NomComC.FormatInfo = Nothing
        Me.NomComC.HeaderText = "       Nombre Comercial"
        Me.NomComC.MappingName = "aNomCom"
        Me.NomComC.NullText = ""
        Me.NomComC.ReadOnly = True
        Me.NomComC.Width = 300
        '
        'CiuC
        '
        Me.CiuC.Format = ""
        Me.CiuC.FormatInfo = Nothing
        Me.CiuC.HeaderText = "        Ciudad"
        Me.CiuC.MappingName = "aNoc"
        Me.CiuC.NullText = ""
        Me.CiuC.ReadOnly = True
        Me.CiuC.Width = 150
        '
        'GpoC
        '
        Me.GpoC.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.GpoC.Format = ""
        Me.GpoC.FormatInfo = Nothing
        Me.GpoC.HeaderText = "Gpo"
        Me.GpoC.MappingName = "aGpo"
        Me.GpoC.NullText = ""
        Me.GpoC.ReadOnly = True
        Me.GpoC.Width = 30
        '
        'ZonC
        '
        Me.ZonC.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.ZonC.Format = ""
        Me.ZonC.FormatInfo = Nothing
        Me.ZonC.HeaderText = "Zon"
        Me.ZonC.MappingName = "aZon"
        Me.ZonC.NullText = ""
        Me.ZonC.ReadOnly = True
        Me.ZonC.Width = 30
        '
        'frmLic_MenuPrincipal
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1000, 665)
        Me.Controls.Add(Me.lblRem)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.lblPos)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.lblSnc)
        Me.Controls.Add(Me.lblCn)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.tbaPrincipal)
        Me.Controls.Add(Me.PicLogoF)
        Me.Controls.Add(Me.sbaPrincipal)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.PicLogo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Menu = Me.MainMenu1
        Me.Name = "frmLic_MenuPrincipal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sistema Solicitud de Licencias  -  Menú Principal"
        CType(Me.grdCli, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.sbpNumeroEmpresa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sbpNombreEmpresa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sbpNumeroUsuario, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sbpNombreUsuario, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Versión, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Conexion, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sbpServidorAutorizado, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sbpLicenciaPc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicLogoF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.grdLicSol, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox12.ResumeLayout(False)
        CType(Me.grdLic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


#End Region

End Class
