' Holds the constructor, the disposal logic and all form-level state of this main-menu form. Every
' field initializer runs when the form is constructed, so creating the form also creates each
' child form, helper class, updater object and SQL object declared here. The SQL objects are
' grouped by data area, each with its own adapter, dataset and command, and sometimes a view and
' table. The control arrays get their sizes from integer fields declared just before them.
Option Strict Off
Option Explicit On
Imports System
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports ControlTextBoxEntero.ctbEntero
Imports ControlTextBoxString.ctbString
Imports ControlTextBoxDecimal.ctbDecimal
Imports System.Data
Imports Microsoft.VisualBasic
Imports System.Management
Imports System.Security.Cryptography
Imports System.Web
Imports SelmeLin.cpConsultas
Imports SelmeLin.Module1.RegistroServidor
Imports System.DBNull
Partial Public Class frmLic_MenuPrincipal
    Inherits System.Windows.Forms.Form

#Region "Código generado por el Diseñador de Windows Forms "
    Public Sub New()
        ' MyBase.New must run first. Field initializers run right after it, so every field below
        ' already exists when InitializeComponent builds the controls.
        MyBase.New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' A true value means the call came from Dispose, not from finalization, so this is the
        ' only time owned managed components are released.
        If disposing Then
            ' components stays Nothing when the designer added no components, and the check
            ' prevents a null reference here.
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        ' The base form is disposed in both cases, so its own handles are released whatever the
        ' value of disposing.
        MyBase.Dispose(disposing)
    End Sub
    'Requerido por el Diseñador de Windows Forms
#End Region

    ''' <summary>
    ''' Each child form is created once with this form. The same instance is reused for the form's
    ''' whole lifetime.
    ''' </summary>
    Dim frmMsgConecSql As New frmLic_MsgConecSql
    Dim claExhibeLogo As New claseExhibeLogo()
    Dim claLicMacAdr As New claseMacAdr
    Dim claLicMacAdrVista As New claseMacAdrVista
    'Instancia la clase de LeerSSKey
    Dim claLeerSSkey As New claseLeerSSkey()
    Dim frmSplash As New frmLic_Splash
    Dim frmAcceso As New frmLic_Acceso
    Dim frmfin As New frmPol_Fin
    Dim frmAnoOperacion As New frmLic_AnoOperacion
    Dim frmAcercaDe As New frmLic_AcercaDe
    Dim claValFormatoFecha As New claseValidarFormatoFecha


    Dim claLicsServidor As New claseLicsServidor

    'Instancia la clase de InstalacionLicencia
    Dim InstalaLicencia As New claseInstalaLicencia

    Dim frmImp As New frmLic_ImpReportes
    Dim frmEnviando As New frmLic_Enviando

    ''' <summary>
    ''' The updater and installer objects are built eagerly along with the form, even if their
    ''' features are never used.
    ''' </summary>
    Dim ActualizaBDope As New dllActualizaBDOpe.claActBDOpe
    Dim ActualizaBDpol As New dllActualizaBDPol.claActBDPol
    Dim ActualizaSsDat As New dllActualizaSsDat.claActSsDat
    Dim ActualizaSskey As New dllActualizaSsKey.claActSsKey
    Dim InstServSierra As New dllInstServSierra.claInstServSierra

    Dim claVersionAut As New claseVersionAutorizada

    ''' <summary>
    ''' These connections start with no connection string, so one must be assigned before any of
    ''' them is opened.
    ''' </summary>
    Dim cnnBDOpe As New SqlConnection
    Dim cnnBDAut As New SqlConnection
    Dim cnnBDAUTLics As New SqlConnection
    Dim cnnBDPolVta As New SqlConnection
    Dim cnnBDOpeCiu As New SqlConnection
    Dim cnnBDOpeCli As New SqlConnection
    Dim cnnBDPol As New SqlConnection
    Dim cnnBDPolCdx As New SqlConnection
    Dim cnnBDPolPol As New SqlConnection
    Dim cnnBDFolio As New SqlConnection
    ''' <summary>
    ''' Each data area keeps its own adapter, dataset and command, so filling one area does not
    ''' overwrite the tables of another.
    ''' </summary>
    Dim dapVersion As SqlDataAdapter = New SqlDataAdapter
    Dim dasVersion As DataSet = New DataSet
    Dim cmdVersion As SqlCommand = New SqlCommand

    Dim dapPol As SqlDataAdapter = New SqlDataAdapter
    Dim cmdPol As SqlCommand = New SqlCommand
    Dim dasPol As DataSet = New DataSet

    Dim dapSis As SqlDataAdapter = New SqlDataAdapter
    Dim dasSis As DataSet = New DataSet
    Dim cmdSis As SqlCommand = New SqlCommand
    Dim davSis As DataView = New DataView
    Dim datSis As DataTable = New DataTable

    Dim dapCli As SqlDataAdapter = New SqlDataAdapter
    Dim dasCli As DataSet = New DataSet
    Dim cmdCli As SqlCommand = New SqlCommand
    Dim davCli As DataView = New DataView
    Dim datCli As DataTable = New DataTable

    Dim dapZon As SqlDataAdapter = New SqlDataAdapter
    Dim dasZon As DataSet = New DataSet
    Dim cmdZon As SqlCommand = New SqlCommand
    Dim davZon As DataView = New DataView
    Dim datZon As DataTable = New DataTable

    Dim dapCiudades As SqlDataAdapter = New SqlDataAdapter
    Dim dasCiudades As DataSet = New DataSet
    Dim cmdCiudades As SqlCommand = New SqlCommand

    Dim dapOpe As SqlDataAdapter = New SqlDataAdapter
    Dim dasOpe As DataSet = New DataSet
    Dim cmdOpe As SqlCommand = New SqlCommand
    Dim davOpe As DataView = New DataView

    Dim davCdx As DataView = New DataView
    Dim dapCdx As SqlDataAdapter = New SqlDataAdapter
    Dim dasCdx As DataSet = New DataSet
    Dim datCdx As DataTable = New DataTable
    Dim cmdCdx As SqlCommand = New SqlCommand

    Dim dapLic As SqlDataAdapter = New SqlDataAdapter
    Dim cmdLic As SqlCommand = New SqlCommand
    Dim dasLic As DataSet = New DataSet
    Dim datLic As DataTable = New DataTable
    Dim davLic As DataView = New DataView

    Dim dapVta As SqlDataAdapter = New SqlDataAdapter
    Dim cmdVta As SqlCommand = New SqlCommand
    Dim dasVta As DataSet = New DataSet
    Dim datVta As DataTable = New DataTable
    Dim davVta As DataView = New DataView

    Dim dapPrm As SqlDataAdapter = New SqlDataAdapter
    Dim dasPrm As DataSet = New DataSet
    Dim cmdPrm As SqlCommand = New SqlCommand
    Dim strPrmReg As String = "0001"

    Dim dapOpciones As SqlDataAdapter = New SqlDataAdapter
    Dim dasOpciones As DataSet = New DataSet
    Dim cnnBDSEG As New SqlConnection

    Dim dapAnos As SqlDataAdapter = New SqlDataAdapter
    Dim dasAnos As DataSet = New DataSet
    Dim cmdAnos As SqlCommand = New SqlCommand


    Dim cmdFolio As SqlCommand = New SqlCommand
    Dim dapFolio As SqlDataAdapter = New SqlDataAdapter

    Dim cmdDatos As SqlCommand = New SqlCommand
    Dim dapDatos As SqlDataAdapter = New SqlDataAdapter

    Dim intIr As Integer = 1
    Dim intJr As Integer = 1
    Dim intSegundos As Integer = 30
    Dim intMaxOpc As Integer = 3
    ''' <summary>
    ''' In VB the array bound is the upper index, so intMaxOpc = 3 gives four slots, 0 to 3. Fields
    ''' initialize in declaration order, so intMaxOpc already holds 3 at this point.
    ''' </summary>
    Dim ctrlMenu(intMaxOpc) As MenuItem
    Dim strClave As String = "0001"
    Dim strClaveCnt As String = "0001"
    Dim intAA As Integer = 4
    Dim proLoc As New Process
    ''' <summary>
    ''' Both document paths use forward slashes, while the directory fields below begin with a
    ''' backslash so they can be appended to a drive or base path.
    ''' </summary>
    Dim strPathFs As String = "/SierraDocumentacion/Pdf/Manuales/"
    Dim strDirZalvirio As String = "\Sistemas SIERRA"
    Dim RegSvr As New Module1.RegistroServidor
    Dim proProc As New Process
    Dim strRegTem As New Module1.RegistroTem
    ''' <summary>
    ''' The path is computed once, at construction. If CurDir() is "C:\Programs", Mid takes "C:" and
    ''' the result is "C:\SierraDocs". Later changes to the current directory do not update it.
    ''' </summary>
    Dim strPathDocs As String = Mid(CurDir(), 1, 2) + "\" + "SierraDocs"
    Dim opfExplorador As New OpenFileDialog


    ''' <summary>
    ''' The time parts start at zero until code elsewhere in the class assigns them.
    ''' </summary>
    Dim intHora As Integer = 0
    Dim intMinuto As Integer = 0
    Dim intSegundo As Integer = 0
    Dim intMilisegundo As Integer = 0

    ''' <summary>
    ''' A bound of 49 gives 50 slots, 0 to 49, in each of the three arrays below, so one index can
    ''' address matching entries in all three.
    ''' </summary>
    Dim intMaxSistemas As Integer = 49
    Dim ctrlFec(intMaxSistemas) As Control
    Dim ctrlSis(intMaxSistemas) As CheckBox
    Dim ctrlSta(intMaxSistemas) As CheckBox

    Dim strManualSis As String = "Man_SolicitudDeLicencias.pdf"
    Dim strPathManOtr As String = "/SierraDocumentacion/Sierra/Manuales/Software/Otros/"

    Dim strDirUti As String = "\Utilerias Sierra\Utilerias de Base de Datos SQL\"
    Dim claLic As New claseLicenciamiento
    Dim claLeerLicmacAdr As New claseLeerLicMacAdr
    Dim claValUtiKeyDoc As New claseValidaUtiKeyDoc
    Dim FuncCls As New EncDecMD5

    ''' <summary>
    ''' "(local)" is the SQL Server alias for the default instance on this machine.
    ''' </summary>
    Dim strNomSvr As String = "(local)"
End Class
