' Runs startup, event handling and license lookup for the main form of a license-request
' application. The Load handler runs a fixed chain of checks: single instance, the ss.dat file,
' the PC clock, date format, database reachability, license and PC authorization, software and
' database versions, and login. Each failed check closes the form before any later step runs. When
' all pass, it builds per-database connection strings from the license key and year code and logs
' an entry. Afterwards, toolbar, menu, grid and key handlers drive the request workflow, sharing
' module-level fields such as modCnx, strCnx and modClaveLicencia. Closing the form logs an exit
' when access was granted, stops the timers and shows frmfin.
Option Strict Off
Option Explicit On

Imports System.Security.Cryptography
Imports System.Text
Imports System.Data.SqlClient
Imports System.IO
Imports System.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Management

Partial Public Class frmLic_MenuPrincipal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each check below follows the same pattern: on failure it shows a message where needed, calls
    ''' Me.Close and exits, so nothing after it runs. Later steps depend on fields filled by earlier
    ''' ones, so moving a step can break the ones after it. For example, the connection strings need
    ''' modAno, which needs Leer_VectorAnos and modSistema.
    ''' </summary>
    Private Sub frmPol_MenuPrincipal_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Verificar que no se repita la ejecución del sistema
        If Not File.Exists(strPathDocs & "\nortec.txt") Then
            ' The single-instance check runs only when the marker file is absent from strPathDocs.
            ' GetProcessesByName includes this process itself, so a length above 1 means another
            ' copy with the same process name is already running.
            Dim instances() As Process
            Dim processName As String
            processName = Process.GetCurrentProcess.ProcessName
            instances = Process.GetProcessesByName(processName)
            If instances.Length > 1 Then
                Beep()
                MessageBox.Show("Este sistema ya está en ejecución...", "Solicitud de Licencias", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Close()
                Exit Sub
            End If
        End If

        'Asigna espacio de trabajo en disco duro
        strPF = Environment.GetEnvironmentVariable("processor_architecture")
        ' PROCESSOR_ARCHITECTURE reports the bitness of the running process. A 32-bit process on
        ' 64-bit Windows therefore takes the else branch, but there ProgramFiles already points to
        ' the x86 folder, so both branches end in the 32-bit Program Files directory.
        If strPF = "AMD64" Then
            'Windows 64 bits
            strPF = Environment.GetEnvironmentVariable("programfiles(x86)")
        Else
            'Windows 32 bits
            strPF = Environment.GetEnvironmentVariable("programfiles")
        End If

        'Liga con IIS
        claValUtiKeyDoc.ValidarUtiKeyDoc()
        If mBolValUtiKeyDoc = True Then Me.Close() : Exit Sub

        'Instala servicio de windows
        'La libreria referencia InstServSierra es para instalar
        'el servicio de windows, este
        'servicio de windows cuando el usuario requiere
        'cambiar la contraseña el servicio de windows envia
        'la contraseña al servidor al servicio de Windows y el
        'servicio de Windows deja la nueva contraseña en
        'la pc del cliente

        InstServSierra.Instalar_ServicioSierra()

        ' mPathUrl is simply the http scheme prefixed to whatever server name mSvr holds at this
        ' point.
        mPathUrl = "http://" & mSvr

        'Instala archivo ss.dat
        'Llama a dll InstalaSsDat para validar
        'la existencia y contenido del archivo ss.dat
        ActualizaSsDat.Instalar_SsDat()

        Leer_SsDat()
        ' strPathSsDat is built from the program-files folder chosen above plus strDirUti. The
        ' existence check only runs after Leer_SsDat has been called.
        strPathSsDat = strPF & strDirUti & "ss.dat"
        If File.Exists(strPathSsDat) = False Then
            Beep()
            MessageBox.Show("No localizó el archivo ss.dat" & Chr(13) & "Comuniquese a Nortec...", "No autorizado", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Exit Sub
        End If
        ' An empty mPswUsr is reported with the same missing-ss.dat message, so both failures look
        ' identical to the user.
        If mPswUsr = "" Then
            Beep()
            MessageBox.Show("No localizó el archivo ss.dat" & Chr(13) & "Comuniquese a Nortec...", "No autorizado", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Exit Sub
        End If

        'Valida que la fecha de la computadora
        'sea la correcta
        Dim dtmFechaSvr As Date
        Try
            ' If mFecVal cannot be converted to a date, the fallback is today's date, so the clock
            ' check below passes. Otherwise a PC date earlier than mFecVal rejects the session.
            ' For example, if mFecVal is the 10th of a month and the PC shows the 9th, the form
            ' closes.
            dtmFechaSvr = CDate(mFecVal)
        Catch ex As Exception
            dtmFechaSvr = Today.Date
        End Try
        If Today.Date < dtmFechaSvr Then
            Beep()
            MessageBox.Show("La fecha de su computadora es incorrecta..." & Chr(13) & "Comuniquese a Nortec...", "No autorizado", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Exit Sub
        End If

        windir = Environment.GetEnvironmentVariable("windir")
        strVerSO = Environment.OSVersion.Version.Major

        ' modVectorAnos starts as 200 spaces before Define_conexion runs.
        strClaveAnos = "0001"
        modVectorAnos = Space(200)
        Define_conexion()

        'Validar Formato Fecha en Maquina Cliente
        claValFormatoFecha.ValidaFormatoFecha()
        bolAutorizafecha = claValFormatoFecha.bolAutorizaFecha
        If bolAutorizafecha = False Then
            Me.Close()
            Exit Sub
        End If

        'Conexión SQL Server
        If PruebaConexion_BDSeg("", "", "") <> "" Then
            modAccesoAutorizado = False
            Me.Close()
            Exit Sub
        End If
        Carga_ParametrosImagenes()


        'Leer licencia temporal
        Leer_LicenciaTemporal()

        Leer_Licencia_SSkey()
        If mExisteLicSs = False Then
            Me.Close()
            Exit Sub
        End If

        'Autoriza SSkey
        strKey = modClaveLicencia & "_" & modLicPc
        ActualizaSskey.AutSsKey(strKey, modAccBD, modClaveLicencia, modNomSvrSql)

        claLeerSSkey.LeerSSkey()
        modAutorizaciones = strAutorizacionesSS

        If modCnx <> 2 Then
        End If

        'Instala licencia
        InstalaLicencia.Instala_licencia()
        ' strCnx keeps the current modCnx across the status check and is copied back into modCnx
        ' afterwards.
        strCnx = modCnx

        'Leer Status Activo como opción de consulta
        'cuando le venza la Licencia
        mSta = "1"
        ' mSta is preset to "1", so only an explicit "0" from Leer_StatusActivo blocks entry. Any
        ' other value lets startup continue.
        Leer_StatusActivo()
        If mSta = "0" Then
            MessageBox.Show("Su licencia no está activa." & Chr(13) & "Comuniquese a Sistemas Nortec...", "No autorizado...", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Exit Sub
        End If


        modCnx = strCnx

        ' The final modCnx comes from the modAccBD code. Any code not listed, including an empty
        ' one, falls back to 0. The value later selects the PDF folder and the wording of the
        ' entry log.
        Select Case modAccBD
            Case "010010"
                modCnx = 0
            Case "010110"
                modCnx = 1
            Case "011010"
                modCnx = 2
            Case Else
                modCnx = 0
        End Select

        'Valida autorización de licencia
        claLeerLicmacAdr.Leer_LicenciaMac()

        'Comentar para quitar autenticidad
        If mLicPc <> mLicAutPc Then
            ' The session is refused whenever the PC license read for this machine differs from
            ' the authorized one, and the message shows this PC's license so it can be reported.
            MessageBox.Show("Este sistema no está autorizado" & Chr(13) & "para operar en esta pc." & Chr(13) & "La licencia de esta pc es " & mLicPc.ToString() & "", "Sistema no autorizado ", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Exit Sub
        End If
        sbaPrincipal.Panels(7).Text = mLicPc


        ' modAutorizaLicencia is cleared and all four claLic properties are set before
        ' Autoriza_Licencia runs. Its result is read back from bolAutorizaLicencia.
        modAutorizaLicencia = False
        claLic.ClaveLicencia = modClaveLicencia
        claLic.NombreFiscal = modNombreEmpresa
        claLic.Codigo = modCodigo
        claLic.Sistema = modSistema
        claLic.Autoriza_Licencia()
        bolAutorizaLicencia = claLic.bolAutorizaLicencia
        If bolAutorizaLicencia = False Then
            modAccesoAutorizado = False
            Me.Close()
            Exit Sub
        End If

        'Validar Versión Autorizada
        claVersionAut.Validar_VersionAut()
        If modAccesoAutorizado = False Then
            Me.Close()
            Exit Sub
        End If

        ' The splash and the login form are both modal. Only a False modPassword after the login
        ' closes the form.
        frmSplash.ShowDialog()
        '
        'Entrada al sistema
        frmAcceso.ShowDialog()
        If modPassword = False Then
            modAccesoAutorizado = False
            Me.Close()
            Exit Sub
        End If


        'Exhibir logo
        Cursor.Current = Cursors.WaitCursor
        Timer2.Enabled = True
        claExhibeLogo.clase_ExhibeLogo()
        PicLogo.Image = claExhibeLogo.clase_imgLogo
        PicLogoF.Image = claExhibeLogo.clase_imgLogo

        sbaPrincipal.Panels(0).Text = modClaveLicencia
        sbaPrincipal.Panels(1).Text = modNombreEmpresa
        sbaPrincipal.Panels(2).Text = modClaveUsuarioAcceso
        sbaPrincipal.Panels(3).Text = modNombreUsuarioAcceso
        ' strUsuarioSistema is the user key and the system code joined as text with no separator.
        strUsuarioSistema = modClaveUsuario & modSistema

        'Leer opciones del sistema
        Leer_Opciones()
        ' With intOpc at zero the user has no menu options, so the session ends with a warning
        ' instead of an error.
        If intOpc = 0 Then
            MessageBox.Show("No tiene opciones asignadas." & Chr(13) & "El supervisor debe autorizarle opciones, " & Chr(13) & "en el Sistema de Seguridad.", "Status", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.Close()
            Exit Sub
        End If

        strVectorOpciones = modOpciones

        Leer_VectorAnos()
        ' Each system owns a four-character slot in strVectorAnos. For example, modSistema 3
        ' starts at position 4*(3-1)+1 = 9 and takes characters 9 to 12. That slot becomes modAno,
        ' the year suffix of the per-year database names below.
        modAno = Mid(strVectorAnos, (4 * (modSistema - 1)) + 1, 4)

        'Validar Base Datos

        'Definir cadena conexion BDDot
        modstrBDDot = "BDDot_" & modClaveLicencia
        ' Every connection string signs in with the same server and credentials and disables
        ' pooling, so each Open creates a fresh physical connection. Names follow
        ' prefix_license(_year); for example, license "000123" with modAno "0001" gives
        ' "BDOpe_000123_0001". BDPol is the only name without the license key.
        modstrcnnBDDot = "Data Source=" & modSvrSql & ";User ID=sa;Password=" & modPswSql & ";Initial Catalog=" & modstrBDDot & ";POOLING=FALSE"

        'Definir cadena conexion BDPol
        modstrBDPol = "BDPol"
        modstrcnnBDPol = "Data Source=" & modSvrSql & ";User ID=sa;Password=" & modPswSql & ";Initial Catalog=" & modstrBDPol & ";POOLING=FALSE"


        'Definir cadena conexion BDOpe
        modstrBDOpe = "BDOpe_" & modClaveLicencia & "_" & modAno
        modstrcnnBDOpe = "Data Source=" & modSvrSql & ";User ID=sa;Password=" & modPswSql & ";Initial Catalog=" & modstrBDOpe & ";POOLING=FALSE"

        'Definir cadena conexion BDCxc
        modstrBDCxc = "BDCxc_" & modClaveLicencia & "_" & modAno
        modstrcnnBDCxc = "Data Source=" & modSvrSql & ";User ID=sa;Password=" & modPswSql & ";Initial Catalog=" & modstrBDCxc & ";POOLING=FALSE"


        'Definir cadena conexion modstrBDCnt
        modstrBDCnt = "BDCnt_" & modClaveLicencia & "_" & modAno
        modstrcnnBDCnt = "Data Source=" & modSvrSql & ";User ID=sa;Password=" & modPswSql & ";Initial Catalog=" & modstrBDCnt & ";POOLING=FALSE"


        '''''''''''BDOpe
        'Conexión SQL Server
        If PruebaConexion_BDOpe("", "", "") <> "" Then
            ' On a failed operations-database test, frmMsgConecSql is closed here as well as this
            ' form.
            frmMsgConecSql.Close()
            modAccesoAutorizado = False
            Me.Close()
            Exit Sub
        End If


        ' Validar Versión ActualizaBDope
        bolError = ActualizaBDope.AutVerOpe(modstrcnnBDCnt, modstrcnnBDOpe)
        ' A True bolError from either version check means the installed software cannot work with
        ' the database schema, and startup stops.
        If bolError = True Then
            Beep()
            MessageBox.Show("La versión instalada de su software no puede operar con esta Base de Datos." & Chr(13) & "Instale la versión mas actualizada de software.", "Versión de software no compatible")
            Me.Close()
            Exit Sub
        End If

        ' Validar Versión ActualizaBDpol
        bolError = ActualizaBDpol.AutVerPol(modstrcnnBDCnt, modstrcnnBDOpe, modstrcnnBDPol)
        If bolError = True Then
            Beep()
            MessageBox.Show("La versión instalada de su software no puede operar con esta Base de Datos." & Chr(13) & "Instale la versión mas actualizada de software.", "Versión de software no compatible")
            Me.Close()
            Exit Sub
        End If

        ' Define conexión de acuerdo a Tabla de Pól
        Carga_controles()
        'Definir opciones de acceso del sistema
        Autoriza_Opciones()

        'Registra hora de entrada de accesos al sistema
        strTipo = "E"
        ' The entry log's activity text depends on modCnx as set from modAccBD: "Entradas" for 2
        ' and "Entrada" otherwise.
        If modCnx = 2 Then
            strActividad = "Entradas"
        Else
            strActividad = "Entrada"
        End If
        Registra_seguridad()


        ' modAccesoAutorizado is set True only once the entry has been logged. The Closed handler
        ' relies on this flag to decide whether to write the matching exit record.
        modAccesoAutorizado = True
        Leer_ParametrosOpe()
        Leer_ParametrosPol()
        Nombre_Mes()
        Calcular_UltDia()
        Autoriza_botones()



        ' The program-files folder is computed again with the same rule, through strPF2, and
        ' stored back in strPF.
        strPF2 = Environment.GetEnvironmentVariable("processor_architecture")
        If strPF2 = "AMD64" Then
            'Windows 64 bits
            strPF = Environment.GetEnvironmentVariable("programfiles(x86)")
        Else
            'Windows 32 bits
            strPF = Environment.GetEnvironmentVariable("programfiles")
        End If

        ' mSta is reset to "0" once the status check has done its work.
        mSta = "0"
        Crea_controles()
        Inicializar_Campos()
        ActivarInactivar_controles(False)

        Exhibe_Cli()
        lblNumAse.Text = modClaveUsuarioAcceso
        lblNomAse.Text = modNombreUsuarioAcceso
        Verificar_Carpeta()


        ' The PDF folder uses the drive letter of the current directory for modes 0 and 2. For
        ' example, "C:\Work" gives "C:\NortecDocs\SolicitudLicencias\". Mode 1 uses the SQL
        ' server's shared "c" folder through a UNC path.
        Select Case modCnx


            Case "2"
                mPathPdf = Mid(CurDir(), 1, 2) & "\NortecDocs\SolicitudLicencias\"
            Case "1"
                mPathPdf = "\\" & modNomSvrSql & "\c\NortecDocs\SolicitudLicencias\"
            Case "0"
                mPathPdf = Mid(CurDir(), 1, 2) & "\NortecDocs\SolicitudLicencias\"
        End Select

        Tool_tips()

        strPath = "\Sistemas NORTEC\" & "Solicitud de Licencias" & "\"
        strSft = "SelmeLin.Exe"
        strSft = strPF & strPath & strSft

        Dim myVers As FileVersionInfo
        ' The version shown is read from the installed SelmeLin.Exe under strPF, not from the
        ' running assembly. GetVersionInfo throws FileNotFoundException if that file is absent.
        myVers = FileVersionInfo.GetVersionInfo(strSft)

        ' Panel 4 shows the FileVersion string of that installed executable.
        sbaPrincipal.Panels(4).Text = myVers.FileVersion

        txtLicZalvirio.Focus()
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' This handler runs when the form is closed, including by the failed-check paths in Load. It
    ''' writes the "S" exit record only when access was granted, then hides the form, stops all
    ''' three timers and shows frmfin modally before the final beep.
    ''' </summary>
    Private Sub frmPol_MenuPrincipal_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        If modAccesoAutorizado = True Then
            strTipo = "S"
            strActividad = "Salida"
            Registra_seguridad()
        End If
        Me.Visible = False
        Timer1.Stop()
        Timer2.Stop()
        Timer3.Stop()
        frmfin.ShowDialog()
        Beep()
    End Sub

    Private Sub Autoriza_botones()
        ' The first character of modOpciones gates toolbar button 6, the save-and-send action. "1"
        ' enables it and anything else, including an empty string, disables it.
        If Mid(modOpciones, 1, 1) = "1" Then
            tbaPrincipal.Buttons(6).Enabled = True
        Else
            tbaPrincipal.Buttons(6).Enabled = False
        End If
    End Sub

    Private Sub tbaPrincipal_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tbaPrincipal.ButtonClick
        ' Buttons are identified by their index in tbaPrincipal.Buttons, so reordering or
        ' inserting buttons changes which branch runs.
        Select Case tbaPrincipal.Buttons.IndexOf(e.Button)

            ' Button 2 clears the fields and disables the controls before Ejecuta_ProcesoCli runs.
            Case 2
                Cursor.Current = Cursors.WaitCursor
                Inicializar_Campos()
                ActivarInactivar_controles(False)
                Ejecuta_ProcesoCli()
                Cursor.Current = Cursors.Default
            Case 4
                ' Button 4 starts Calc.exe from under strPF and strDirZalvirio. A missing file or
                ' a failure to start shows the exception message instead of crashing.
                strPathCalc = strPF & strDirZalvirio & "\Solicitud de Licencias\" & "Calc.exe"
                Try
                    Process.Start(strPathCalc)

                Catch ebd As Exception
                    MessageBox.Show(ebd.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Case 6
                Cursor.Current = Cursors.WaitCursor
                ' Both validations must pass before Grabar and Enviar_Correo run in that order.
                ' After sending, the form is cleared and the controls are disabled for the next
                ' request.
                If Valida_Poliza() = False Then Beep() : Exit Sub
                If Validar_Grabar() = False Then Beep() : Exit Sub

                Grabar()
                Enviar_Correo()

                Beep()
                Inicializar_Campos()
                ActivarInactivar_controles(False)
                Cursor.Current = Cursors.Default
            Case 8

                opfExplorador.Reset()
                opfExplorador.InitialDirectory = mPathPdf
                opfExplorador.Filter = "key files (*.pdf)|*.pdf"
                opfExplorador.FilterIndex = 2
                opfExplorador.RestoreDirectory = True

                If opfExplorador.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    ' OpenFile is used only to confirm the selected PDF can be opened, and the
                    ' stream is closed immediately. The file is then started by name so Windows
                    ' opens it in its associated viewer. Closing the Process object releases the
                    ' handle but does not end the viewer.
                    stmRuta = opfExplorador.OpenFile()
                    If Not (stmRuta Is Nothing) Then
                        strPdf = opfExplorador.FileName.Trim()
                        stmRuta.Close()
                        Try
                            proProc = New Process()
                            proProc.StartInfo.FileName = strPdf
                            proProc.StartInfo.WindowStyle = ProcessWindowStyle.Normal
                            proProc.Start()
                            proProc.Close()
                        Catch ebd As Exception
                            MessageBox.Show(ebd.Message.ToString)
                        End Try
                    End If
                End If
            Case 10
                Cursor.Current = Cursors.WaitCursor
                ' Any exception from the about box is swallowed, so the handler always restores
                ' the cursor.
                Try
                    frmAcercaDe.ShowDialog()
                Catch ev As Exception
                End Try
                Cursor.Current = Cursors.Default

        End Select

    End Sub
    ''' <summary>
    ''' Each menu handler creates a new modal form instance, so no state carries over between
    ''' openings.
    ''' </summary>
    Private Sub mnuRepHojAse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRepHojAse.Click
        Cursor.Current = Cursors.WaitCursor
        Dim frmLic_ConsultarSolLic As New frmLic_ConsultarSolLic
        frmLic_ConsultarSolLic.ShowDialog()
        Cursor.Current = Cursors.Default
    End Sub


    Private Sub mnuConSeg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuConSeg.Click
        Cursor.Current = Cursors.WaitCursor
        Dim frmLic_ConsultarSeguridad As New frmLic_ConsultarSeguridad
        frmLic_ConsultarSeguridad.ShowDialog()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub mnuBorSeg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBorSeg.Click
        Cursor.Current = Cursors.WaitCursor
        Dim frmLic_BorrarSeguridad As New frmLic_BorrarSeguridad
        frmLic_BorrarSeguridad.ShowDialog()
        Cursor.Current = Cursors.Default
    End Sub
    Private Sub mnuPrm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Cursor.Current = Cursors.WaitCursor
        Dim frmLic_ManPrm As New frmLic_ManPrm
        frmLic_ManPrm.ShowDialog()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub txtLicZalvirio_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLicZalvirio.KeyDown


        ' Enter or Down arrow pads the license number to six digits with leading zeros, for
        ' example "45" becomes "000045", and moves focus on. An empty box keeps the focus, and any
        ' error mark is cleared either way.
        If e.KeyCode = Keys.Return Or e.KeyCode = Keys.Down Then

            If Len(txtLicZalvirio.Text) <> 0 Then
                txtLicZalvirio.Text = StrDup((6 - Len(txtLicZalvirio.Text)), "0") & txtLicZalvirio.Text
                txtLicPc.Focus()
            Else
                txtLicZalvirio.Focus()
            End If

            ErrorProv.SetError(txtLicZalvirio, "")

        End If

    End Sub

    Private Sub txtLicZalvirio_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLicZalvirio.KeyPress

        ' Enter, Tab and Escape are swallowed because KeyDown handles navigation. Other control
        ' keys such as Backspace pass through. Char.IsNumber accepts only numeric characters,
        ' which include non-ASCII digits.
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Or e.KeyChar = Chr(27) Then
            e.Handled = True
        Else
            If Char.IsNumber(e.KeyChar) = True Or Char.IsControl(e.KeyChar) = True Then
            Else
                e.Handled = True
            End If
        End If

    End Sub

    Private Sub txtLicPc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLicPc.KeyDown


        If e.KeyCode = Keys.Return Or e.KeyCode = Keys.Down Then

            If Len(txtLicPc.Text) <> 0 Then
                ' The PC license gets the same six-digit left padding as the license box before
                ' focus moves to txtDesAse.
                txtLicPc.Text = StrDup((6 - Len(txtLicPc.Text)), "0") & txtLicPc.Text
                txtDesAse.Focus()
            Else
                txtLicPc.Focus()
            End If

            ErrorProv.SetError(txtLicPc, "")

        End If

    End Sub

    Private Sub txtLicPc_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLicPc.KeyPress

        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Or e.KeyChar = Chr(27) Then
            e.Handled = True
        Else
            If Char.IsNumber(e.KeyChar) = True Or Char.IsControl(e.KeyChar) = True Then
            Else
                e.Handled = True
            End If
        End If

    End Sub


    Private Sub grdCli_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCli.Click
        ' CurrentRowIndex is -1 when the grid has no current row, so only a real row is
        ' highlighted as a whole.
        If grdCli.CurrentRowIndex <> -1 Then
            grdCli.Select(grdCli.CurrentRowIndex)
        End If

    End Sub

    Private Sub grdCli_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCli.DoubleClick

        intCRI = grdCli.CurrentRowIndex
        grdCli.CurrentRowIndex = intCRI


        ' Double-clicking a row copies its key and names into the labels, then loads the client.
        ' The readers run in sequence and share fields; for example, Exhibe_Lics uses strCveLics
        ' padded to six characters, so "123" becomes "000123".
        If davCli.Count > 0 Then
            Cursor.Current = Cursors.WaitCursor
            lblNumCli.Text = davCli.Item(grdCli.CurrentRowIndex).Item("aCve").ToString.Trim
            lblNomFis.Text = davCli.Item(grdCli.CurrentRowIndex).Item("aNom").ToString.Trim
            lblNomCom.Text = davCli.Item(grdCli.CurrentRowIndex).Item("aNomCom").ToString.Trim
            grdCli.Select(grdCli.CurrentRowIndex)
            Leer_Cli()
            ActivarInactivar_controles(True)
            Leer_Pol()
            Asigna_Folio()
            strCveLics = lblNumCli.Text
            strCveLics = StrDup((6 - Len(strCveLics)), "0") & strCveLics
            Exhibe_Lics()
            Leer_Lic()
            Leer_VecVta()
            Asigna_Autorizaciones()


            strCveCli = lblNumCli.Text
            Exhibe_LicsSol()


            ' cnnBDPolVta is opened on the BDPol string only around Leer_Vta and is closed and
            ' disposed right after. The strCnx that Leer_Lic set is then replaced by "1" or "0"
            ' depending on whether Leer_Vta found a record.
            cnnBDPolVta.ConnectionString = modstrcnnBDPol
            cnnBDPolVta.Open()
            strSis = "100078"
            Leer_Vta()
            If bolExisteRegistro = True Then
                strCnx = "1"
            Else
                strCnx = "0"
            End If
            cnnBDPolVta.Close()
            cnnBDPolVta.Dispose()
            'Unidades del software
            'Si esta instalado el sist de producc utilizar este para
            'el número de licencias disponiblees en el software
            Select Case strCnx
                ' The option matching strCnx is checked and colored green while the others turn
                ' red.
                Case "0"
                    radLoc.Checked = True
                    radLoc.ForeColor = Color.Green
                    radRed.ForeColor = Color.Red
                    radInt.ForeColor = Color.Red
                Case "1"
                    radRed.Checked = True
                    radRed.ForeColor = Color.Green
                    radLoc.ForeColor = Color.Red
                    radInt.ForeColor = Color.Red
                Case "2"
                    radInt.Checked = True
                    radRed.ForeColor = Color.Green
                    radLoc.ForeColor = Color.Red
                    radRed.ForeColor = Color.Red
            End Select

            ErrorProv.SetError(lblNumCli, "")
            ' Timer3 is enabled only after a client row has been loaded.
            Timer3.Enabled = True
            Cursor.Current = Cursors.Default
        End If


    End Sub


    ''' <summary>
    ''' Leer_Lic reads the first row of vwLics for the client with PC license "000000", prefixing
    ''' the client key with one zero; for example "12345" gives "012345". Columns are read by
    ''' position, so a column order change in the view shifts every field.
    ''' </summary>
    Private Sub Leer_Lic()
        ' Labels and strCnx are cleared first, so a client with no row leaves them empty instead
        ' of showing the previous client's values.
        lblFecCom.Text = ""
        lblDias.Text = ""
        strCnx = ""
        Try
            cnnBDAUTLics.ConnectionString = modstrCnnBDAUT
            cnnBDAUTLics.Open()
            strLic = "SELECT * FROM vwLics WHERE aLic = " & PreparaStr("0" & lblNumCli.Text) & " AND aLpc = " & PreparaStr("000000")
            cmdLic = New SqlClient.SqlCommand(strLic, cnnBDAUTLics)
            dapLic.SelectCommand = New SqlClient.SqlCommand(strLic, cnnBDAUTLics)
            darLic = cmdLic.ExecuteReader()
            If darLic.HasRows Then
                If darLic.Read Then
                    ' Each column is read in its own Try, so a NULL or wrongly typed value affects
                    ' only that field. Vectors fall back to 50 zeros, the other text fields to
                    ' "0", and the date fields to an empty string.
                    Try
                        lblFecCom.Text = darLic.GetDateTime(8).ToShortDateString
                    Catch ex As Exception
                        lblFecCom.Text = ""
                    End Try
                    Try
                        ' DateDiff with DateInterval.Month counts month boundaries crossed, not
                        ' elapsed days. For example, from the 31st of one month to the 1st of the
                        ' next gives 1, so lblDias holds months.
                        lblDias.Text = DateDiff(DateInterval.Month, darLic.GetDateTime(8), Date.Today()).ToString()
                    Catch ex As Exception
                        lblDias.Text = ""
                    End Try
                    Try
                        strVecAut = darLic.GetString(13)
                    Catch ex As Exception
                        strVecAut = StrDup(50, "0")
                    End Try
                    Try
                        strVecPru = darLic.GetString(14)
                    Catch ex As Exception
                        strVecPru = StrDup(50, "0")
                    End Try
                    Try
                        strCnx = darLic.GetString(23)
                    Catch ex As Exception
                        strCnx = "0"
                    End Try
                    Try
                        lblCn.Text = darLic.GetString(7)
                    Catch ex As Exception
                        lblCn.Text = "0"
                    End Try
                    Try
                        lblSnc.Text = darLic.GetString(21)
                    Catch ex As Exception
                        lblSnc.Text = "0"
                    End Try
                    Try
                        lblPos.Text = darLic.GetString(9)
                    Catch ex As Exception
                        lblPos.Text = "0"
                    End Try
                    Try
                        lblRem.Text = darLic.GetString(10)
                    Catch ex As Exception
                        lblRem.Text = "0"
                    End Try

                End If
            End If
        Catch ex As Exception
            ' Any connection or query error is shown in a message box and the method returns with
            ' whatever was already filled in.
            MessageBox.Show(ex.Message.ToString)
        Finally
            ' The Finally block releases the command, adapter, reader and connection whether or
            ' not the read succeeded.
            cmdLic.Dispose()
            dapLic.Dispose()
            If darLic IsNot Nothing Then darLic.Close()
            cnnBDAUTLics.Close()
            cnnBDAUTLics.Dispose()
        End Try
    End Sub

End Class
