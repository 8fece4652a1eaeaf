' Declares the shared state of a Windows Forms form class, followed by its designer-region
' controls. The state includes SqlDataReader fields each paired by suffix with a String field
' (darVersion with strVersion, darCli with strCli, darFolio with strFolio), plus scratch strings,
' integer counters, Boolean flags, two license-record fields, a Stream, a StreamWriter and a
' late-bound Object. The controls are menus, a toolbar, a status bar, data grids, check boxes and
' radio buttons. Every Dim field here is Private to the class and keeps its value between calls,
' so whatever one routine stores stays visible to the next until it is overwritten. Controls are
' declared WithEvents, so handlers bound with Handles clauses follow whichever instance is
' assigned to the field.
Imports System.Data.SqlClient
Imports System.Math
Imports System.IO

Partial Public Class frmLic_MenuPrincipal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A SqlDataReader held in a field stays open, and keeps its connection busy, until Close is
    ''' called. Without MultipleActiveResultSets, a connection cannot run another command while any
    ''' reader on it is open, and this holds for every reader field declared below.
    ''' </summary>
    Dim darVersion As SqlDataReader
    Dim strVersion As String
    Dim strVector As String
    Dim strVectorZero As String '130415
    ''' <summary>
    ''' Integer fields start at 0 and String fields start as Nothing until first assigned.
    ''' </summary>
    Dim intVer As Integer
    Dim intKont As Integer  ''''''130415''''''''''''''
    Dim darPol As SqlDataReader
    Dim strPol As String '''''130717'''''''''''''''''

    Dim strSis As String
    Dim darCli As SqlDataReader
    Dim strCli As String
    Dim darZon As SqlDataReader  '130529
    Dim strZon As String         '130529
    Dim darCiudades As SqlDataReader
    Dim strCiudades As String
    ''''''''''''''''''''''''''''''''''''''''
    Dim windir As String
    Dim strBDOpe As String
    Dim strDir As String
    Dim darOpe As SqlDataReader
    Dim strOpe As String
    Dim strCdx As String
    Dim darCdx As SqlDataReader
    Dim darVta As SqlDataReader
    Dim strVta As String
    Dim darPrm As SqlDataReader
    Dim strPrm As String
    Dim strOpciones As String
    Dim strNombre As String
    Dim strVectorOpciones As String
    Dim darTemp As SqlDataReader
    Dim strAnos As String
    Dim strClaveAnos As String
    Dim darFolio As SqlDataReader
    Dim strFolio As String
    ''' <summary>
    ''' An Integer tops out at 2147483647, and with VB's default overflow checking, adding 1 to that
    ''' value raises OverflowException instead of wrapping to a negative number.
    ''' </summary>
    Dim intFolio As Integer
    Dim strDatos As String
    Dim strRota As String
    ''' <summary>
    ''' Boolean flags start False, so any check made before a routine sets them reads as not
    ''' existing or not authorized.
    ''' </summary>
    Dim bolExisteRegistro As Boolean
    Dim bolAutorizaLicencia As Boolean
    Dim bolAutorizafecha As Boolean
    Dim bolErrLicPc As Boolean
    Dim strVectorAnos As String
    Dim strUsuarioSistema As String
    Dim strManual As String
    ''' <summary>
    ''' The str prefix does not show the type here: this field and the next are declared as
    ''' RegistroLicencia and LicenciaTemporal, not String.
    ''' </summary>
    Dim strRegistroLicencia As RegistroLicencia  ''' Arreglo de registros de archivos
    Dim strLicenciaTemporal As LicenciaTemporal
    Dim strClaveRec As String
    Dim strClaveBas As String
    Dim strFiltro As String
    Dim strFilRad As String
    Dim intJ As Integer
    Dim intI As Integer
    Dim intOpc As Integer
    ''' <summary>
    ''' With no As clause this field is typed Object, so it can hold any result assigned to it, with
    ''' value types boxed.
    ''' </summary>
    Dim Respuesta
    Dim strPF2 As String '140803
    Dim strPathWget As String
    Dim str1 As String
    Dim str2 As String
    Dim strPathCalc As String
    Dim strRegistro As String
    Dim strServidor As String
    Dim strFue As String
    Dim strDes As String
    Dim strFilNom As String
    Dim bolExisteLicPc As Boolean
    Dim strSelCarp As String
    Dim intRec As Integer
    Dim bolExisteRec As Boolean
    Dim intK As Integer
    Dim intLinea As Integer
    Dim intReg As Integer
    Dim intMax As Integer
    Dim intMesOpe As Integer
    Dim intPorZro As Integer
    Dim strNumPlu As String  ''140527
    Dim strNomPlu As String  ''140527
    Dim strNcoPlu As String  ''140527
    Dim staCnx As String
    Dim strPath As String
    Dim strCveCiu As String
    Dim strCveCli As String
    Dim strSistema As String
    Dim strArchivo As String
    Dim strMensaje As String
    Dim strArch As String
    Dim strTem As String
    Dim strChkPolSis As String
    Dim strChkPolSop As String
    Dim strPerSis As String
    Dim strPerSop As String
    Dim intSel As Integer
    Dim intCRI As Integer
    ''' <summary>
    ''' Stream is abstract, so this field only references whichever concrete stream is assigned. The
    ''' underlying handle is released only when that stream is closed or disposed.
    ''' </summary>
    Dim stmRuta As Stream
    Dim strVerSO As String 'VARIABLE PARA GUARDAR LA VERSIÓN DEL SISTEMA OPERATIVO
    Dim strNumAse As String
    Dim strNomAse As String
    Dim strNumCli As String
    Dim strNomFis As String
    Dim strNomCom As String
    Dim strNumSis As String
    Dim strNomSis As String
    Dim strNomSol As String
    Dim strDesAse As String
    Dim strHorAse As String
    Dim strTieAse As String
    Dim strFechaG As String
    Dim strPdf As String
    Dim strEmail As String
    Dim strEmailX As String '151008

    Dim strEmail1 As String '150306
    Dim strEmail2 As String '150306
    Dim strFecFe As String '150403
    Dim strPath1 As String '160214
    Dim strPath2 As String '160214
    Dim strEmaGrl As String '160302
    Dim strEmaZon As String '160302

    Dim strAsunto As String
    Dim strVecVta As String
    Dim strVecSol As String
    Dim strSftSol As String
    ''' <summary>
    ''' A Date field starts at Date.MinValue until assigned, so comparisons against an unset value
    ''' treat it as earlier than any real date.
    ''' </summary>
    Dim datFecAse As Date
    ''' <summary>
    ''' Decimal keeps values in base ten, so 0.1 + 0.2 equals exactly 0.3, unlike Double. Both
    ''' Decimal fields start at 0.
    ''' </summary>
    Dim decCtoAse As Decimal
    Dim decPorZro As Decimal
    ''' <summary>
    ''' If one of these two is ever derived from the other, VB conversion maps 0 to False and any
    ''' nonzero value to True, while CInt(True) gives -1, not 1.
    ''' </summary>
    Dim intSsl As Integer '150116
    Dim bolSsl As Boolean
    Dim bolInter As Boolean   ''' Concatena respuesta de CheckBox
    Dim strChkPolAct As String
    Dim strCveLics As String
    Dim strTxt As String
    Dim strVecAut As String     ''''''''''' 140127
    Dim strVecPru As String     ''''''''''' 140127
    Dim strCnx As String        ''''''''''' 140127
    Dim strSqlSvr As String    ''''''''''' 140127
    Dim strLicZalvirio As String
    Dim strLicPc As String
    Dim strCveSis As String
    Dim intPtr As Integer
    ''' <summary>
    ''' In VB.NET both names in this declaration are typed DataRow, not just the last one.
    ''' </summary>
    Dim dr1, dr2 As DataRow
    Dim strSta As String
    Dim strFac As String
    Dim strHoj As String
    Dim strTip As String
    Dim strSer As String
    Dim strCveZon As String '121101
    Dim strNomZon As String '121102
    Dim strCveGpo As String '160108
    Dim strNomGpo As String '160108
    Dim strDemo As String

    ''' <summary>
    ''' These four Decimal fields start at 0 and carry no scale until assigned.
    ''' </summary>
    Dim decHrs As Decimal
    Dim decHor As Decimal
    Dim decMin As Decimal
    Dim decSeg As Decimal
    Dim strAutorizaciones As String '131102
    Dim strNumIns As String '151008
    Dim strNomIns As String '151008
    Dim strSft As String 'Software Instalado 130122 'Se utilizo la misma mecanica para lic instaladas.
    Dim strPathSsDat As String
    ''' <summary>
    ''' A StreamWriter buffers its output, so text reaches the file only after Flush, Close or
    ''' Dispose. While open, it holds the file against other writers.
    ''' </summary>
    Private objStreamWriter As StreamWriter
    ''' <summary>
    ''' Calls made on an Object-typed field are resolved at run time, which needs Option Strict Off.
    ''' A misspelled member name fails with MissingMemberException only when that call runs.
    ''' </summary>
    Dim objEncriptado As Object
    Dim strKey As String

#Region " Código generado por el Diseñador de Windows Forms "

    'Necesario para el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' A MainMenu appears on the form only once it is assigned to the form's Menu property.
    ''' </summary>
    Friend WithEvents MainMenu1 As MainMenu
    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Puede modificarse utilizando el Diseñador de Windows Forms. 
    'No lo modifique con el editor de código.
    Friend WithEvents mnuReportes As MenuItem
    ''' <summary>
    ''' Friend controls can be reached from other code in the same assembly, while those declared
    ''' Private can be reached only from inside this class.
    ''' </summary>
    Friend WithEvents mnuMantenimiento As MenuItem
    Friend WithEvents MenuItem3 As MenuItem
    Friend WithEvents mnuConSeg As MenuItem
    Friend WithEvents mnuBorSeg As MenuItem
    Friend WithEvents mnuAcercaDe As MenuItem
    ''' <summary>
    ''' A Timer raises Tick only while Enabled is True, and it raises Tick repeatedly at its
    ''' Interval until it is stopped.
    ''' </summary>
    Friend WithEvents Timer2 As Timer
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents Timer1 As Timer
    ''' <summary>
    ''' A ToolBar raises a single ButtonClick event for all of its buttons. The handler tells them
    ''' apart through e.Button, so each ToolBarButton field below is reached through that one event.
    ''' </summary>
    Friend WithEvents tbaPrincipal As ToolBar
    Friend WithEvents btbaSep1 As ToolBarButton
    Friend WithEvents btbaSep2 As ToolBarButton
    Friend WithEvents Calculadora As ToolBarButton
    Friend WithEvents ToolBarButton1 As ToolBarButton
    Friend WithEvents Informacion As ToolBarButton
    ''' <summary>
    ''' Status bar panels are drawn only while ShowPanels is True. Otherwise only the bar's own Text
    ''' is shown.
    ''' </summary>
    Friend WithEvents sbaPrincipal As StatusBar
    Friend WithEvents sbpNumeroEmpresa As StatusBarPanel
    Friend WithEvents sbpNombreEmpresa As StatusBarPanel
    Friend WithEvents sbpNumeroUsuario As StatusBarPanel
    Friend WithEvents sbpNombreUsuario As StatusBarPanel
    Friend WithEvents Conexion As StatusBarPanel
    Friend WithEvents sbpServidorAutorizado As StatusBarPanel
    Friend WithEvents sbpLicenciaPc As StatusBarPanel
    Friend WithEvents PicLogo As PictureBox
    Friend WithEvents PicLogoF As PictureBox
    Private WithEvents PictureBox2 As PictureBox
    Private WithEvents GroupBox1 As GroupBox
    Friend WithEvents lblNomAse As Label
    Friend WithEvents lblNumAse As Label
    Friend WithEvents lblNomCom As Label
    Friend WithEvents lblNomFis As Label
    Friend WithEvents lblNumCli As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label10 As Label
    ''' <summary>
    ''' A DataGrid uses a DataGridTableStyle only when the style's MappingName matches the bound
    ''' table's name. Otherwise it falls back to default columns.
    ''' </summary>
    Friend WithEvents grdCli As DataGrid
    Private WithEvents txtDesAse As ControlTextBoxString.clase_TextBoxString
    ''' <summary>
    ''' These six columns are matched by the six C-suffixed columns declared further down, in the
    ''' same order: key, name, trade name, city, group and zone.
    ''' </summary>
    Friend WithEvents Cve As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Nombre As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Comercial As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Ciudad As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Gpo As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Zon As DataGridTextBoxColumnNoActiveCell
    ''' <summary>
    ''' An ErrorProvider shows its icon beside a control after SetError and keeps it there until
    ''' that control's error text is cleared.
    ''' </summary>
    Friend WithEvents ErrorProv As ErrorProvider
    Friend WithEvents Timer3 As Timer
    Friend WithEvents ToolBarButton4 As ToolBarButton
    Friend WithEvents GrabarAse As ToolBarButton
    Private WithEvents Pdf As ToolBarButton
    Friend WithEvents Hojas As ToolBarButton
    Friend WithEvents ToolBarButton7 As ToolBarButton
    Private WithEvents Save As ToolBarButton
    Private WithEvents GroupBox5 As GroupBox
    Private WithEvents txtCli As ControlTextBoxString.clase_TextBoxString
    Friend WithEvents lblCli As Label
    Friend WithEvents PictureBox3 As PictureBox
    Friend WithEvents PictureBox1 As PictureBox
    Private WithEvents PictureBox4 As PictureBox
    Private WithEvents chkNomCom As CheckBox
    Private WithEvents Limpiar As ToolBarButton
    Friend WithEvents ToolBarButton2 As ToolBarButton
    Private WithEvents GroupBox6 As GroupBox
    Private WithEvents Label3 As Label
    Private WithEvents lblPerSop As Label
    Private WithEvents chkSop As CheckBox
    Private WithEvents lblPerSis As Label
    Private WithEvents chkSis As CheckBox
    Private WithEvents lblMsg As Label
    Private WithEvents lblFolio As Label
    Private WithEvents lblChkSop As Label
    Private WithEvents lblChkSis As Label
    Private WithEvents ToolBarButton3 As ToolBarButton
    Private WithEvents Pdfx As ToolBarButton
    Private WithEvents PdfSolSis As ToolBarButton
    Private WithEvents GroupBox2 As GroupBox
    Private WithEvents GroupBox4 As GroupBox
    ''' <summary>
    ''' A DateTimePicker's Value is always a date, so it cannot stand for "no date".
    ''' </summary>
    Private WithEvents dtpFecSol As DateTimePicker
    Private WithEvents txtLicPc As TextBox
    Private WithEvents Label1 As Label
    Private WithEvents lblLicZalvirio As Label
    Private WithEvents txtLicZalvirio As TextBox
    Private WithEvents GroupBox12 As GroupBox
    Private WithEvents lblReg As Label
    Private WithEvents chkBak As CheckBox
    Private WithEvents GroupBox9 As GroupBox
    Private WithEvents GroupBox8 As GroupBox
    Private WithEvents GroupBox7 As GroupBox
    Private WithEvents chkFel As CheckBox
    Private WithEvents chkPre As CheckBox
    Private WithEvents chkPdp As CheckBox
    Private WithEvents chkOrd As CheckBox
    Private WithEvents chkAud As CheckBox
    Private WithEvents chkFac As CheckBox
    Private WithEvents chkAnr As CheckBox
    Private WithEvents chkIar As CheckBox
    Private WithEvents chkInv As CheckBox
    Private WithEvents chkCom As CheckBox
    Private WithEvents chkPru As CheckBox
    Private WithEvents chkIdeDep As CheckBox
    Private WithEvents chkEys As CheckBox
    Private WithEvents chkSeg As CheckBox
    Private WithEvents chkDot As CheckBox
    Private WithEvents chkAfi As CheckBox
    Private WithEvents chkAct As CheckBox
    Private WithEvents chkNom As CheckBox
    Private WithEvents chkCba As CheckBox
    Private WithEvents chkCxp As CheckBox
    Private WithEvents chkCxc As CheckBox
    Private WithEvents chkChp As CheckBox
    Private WithEvents chkCnt As CheckBox
    Private WithEvents chkPol As CheckBox
    Private WithEvents chkTel As CheckBox
    Private WithEvents GroupBox10 As GroupBox
    ''' <summary>
    ''' Radio buttons with AutoCheck that share a parent container are mutually exclusive. Checking
    ''' one of radLoc, radInt or radRed clears any of the others in the same container.
    ''' </summary>
    Private WithEvents radLoc As RadioButton
    Private WithEvents chkSol As CheckBox
    Private WithEvents chkLic As CheckBox
    Private WithEvents chkVen As CheckBox
    Private WithEvents Label4 As Label
    Private WithEvents radInt As RadioButton
    Private WithEvents radRed As RadioButton
    Private WithEvents lblDias As Label
    Private WithEvents lblFecCom As Label
    ''' <summary>
    ''' Column styles display only when their MappingName matches a column of the bound table. A
    ''' mismatched name leaves that column hidden.
    ''' </summary>
    Private WithEvents DataGridTableStyle1 As DataGridTableStyle
    Friend WithEvents CveC As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents NomC As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents NomComC As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents CiuC As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents GpoC As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents ZonC As DataGridTextBoxColumnNoActiveCell
    Private WithEvents ToolBarButton5 As ToolBarButton
    Private WithEvents grdLic As DataGrid
    Private WithEvents Label7 As Label
    Private WithEvents Label6 As Label
    Private WithEvents Label5 As Label
    Private WithEvents Label8 As Label
    ''' <summary>
    ''' Like grdLic, this grid depends on its table style's MappingName to show the custom columns.
    ''' </summary>
    Private WithEvents grdLicSol As DataGrid
    ''' <summary>
    ''' The seven Y-suffixed columns that follow are declared after this style. The six Z-suffixed
    ''' columns after it follow DataGridTableStyle3 in the same way.
    ''' </summary>
    Private WithEvents DataGridTableStyle2 As DataGridTableStyle
    Private WithEvents FolioY As DataGridTextBoxColumn
    Private WithEvents FechaY As DataGridTextBoxColumn
    Private WithEvents LicZalvirioY As DataGridTextBoxColumn
    Private WithEvents LicPcY As DataGridTextBoxColumn
    Private WithEvents NumAseY As DataGridTextBoxColumn
    Private WithEvents NomAseY As DataGridTextBoxColumn
    Private WithEvents DescY As DataGridTextBoxColumn
    Private WithEvents DataGridTableStyle3 As DataGridTableStyle
    Private WithEvents StaZ As DataGridTextBoxColumn
    Private WithEvents LicZalvirioZ As DataGridTextBoxColumn
    Private WithEvents LicPcZ As DataGridTextBoxColumn
    Private WithEvents FechaZ As DataGridTextBoxColumn
    Private WithEvents DiasZ As DataGridTextBoxColumn
    Private WithEvents AutZ As DataGridTextBoxColumn
    ''' <summary>
    ''' Accented letters are legal in VB identifiers, so this field must be referenced exactly as
    ''' Versión.
    ''' </summary>
    Private WithEvents Versión As StatusBarPanel
    Private WithEvents Label2 As Label
    Private WithEvents chkPolAct As CheckBox
    Private WithEvents Label14 As Label
    Private WithEvents Label13 As Label
    Private WithEvents lblSnc As Label
    Private WithEvents lblCn As Label
    Private WithEvents lblRem As Label
    Private WithEvents Label17 As Label
    Private WithEvents lblPos As Label
    Friend WithEvents Label15 As Label
    Private WithEvents chkPdr As CheckBox
    Private WithEvents GroupBox3 As GroupBox
    Private WithEvents chkAjr As CheckBox
    Private WithEvents chkRec As CheckBox
    Private WithEvents chkCrt As CheckBox
    Private WithEvents chkLis As CheckBox
    Private WithEvents chkPdv As CheckBox
    Private WithEvents chkPro As CheckBox
    Private WithEvents chkAvt As CheckBox
    Private WithEvents chkBkz As CheckBox
    Private WithEvents chkWeb As CheckBox
    Private WithEvents chkKio As CheckBox
    Private WithEvents chkPos As CheckBox
    Private WithEvents chkBra As CheckBox
    Private WithEvents chkCsd As CheckBox
    Private WithEvents chkRfc As CheckBox
    Private WithEvents chkCnr As CheckBox
    Private WithEvents chkCer As CheckBox
    Private WithEvents chkAnv As CheckBox
    Private WithEvents chkVip As CheckBox
    Private WithEvents MenuItem14 As MenuItem
    Private WithEvents MenuItem7 As MenuItem
    ''' <summary>
    ''' Toolbar buttons pick their icons by ImageIndex into this list, so inserting or reordering
    ''' images changes which icon each button shows.
    ''' </summary>
    Private WithEvents imlToolBar As ImageList
    Private WithEvents mnuRepHojAse As MenuItem
    ''' <summary>
    ''' The identifier is used as declared, so handlers and references must use this exact spelling.
    ''' </summary>
    Private WithEvents Inciar As ToolBarButton
    ''' <summary>
    ''' With two ToolTip components on the form, each control can carry separate text from each one,
    ''' and each component applies its own delay settings.
    ''' </summary>
    Friend WithEvents ToolTip2 As ToolTip
    Friend WithEvents MenuItem8 As MenuItem
#End Region

End Class
