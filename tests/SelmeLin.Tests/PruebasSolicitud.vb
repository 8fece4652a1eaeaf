Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

' La solicitud de licencia: botón Grabar (6) de la forma principal.
Public Class PruebasSolicitud

    Private frm As frmLic_MenuPrincipal
    ''' <summary>
    ''' The trailing slash is needed because the file name is appended directly, as strPathPdf &amp;
    ''' "00000042.pdf".
    ''' </summary>
    Private strPathPdf As String = Path.Combine(Path.GetTempPath(), "pdf_" & Guid.NewGuid().ToString("N")) & "/"
    ''' <summary>
    ''' The listener thread adds to this list while the test thread reads it, so adding is done
    ''' under SyncLock.
    ''' </summary>
    Private Correos As New List(Of String)

    ''' <summary>
    ''' Reseeds the clients, sets the folio counter to 41 and gives 00123 a policy in force. The
    ''' mail settings point at localhost port 2525, where the test's listener answers.
    ''' </summary>
    Public Sub New()
        PruebasClientes.Datos_Clientes()
        Ejecutar("BDPol", "INSERT INTO PolFolios VALUES (@p0, @p1)", "0001", 41)
        Ejecutar("BDPol", "INSERT INTO PolPol VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7)", "00123", 1S, Today.AddMonths(-6), Today.AddMonths(6), 0S, Nothing, Nothing, 0S)
        mPathPdf = strPathPdf : mHorSis = 3D
        mSvrSmtp = "localhost" : mPtoSmtp = "2525" : mSegSmtp = "0" : mCveSmtp = "" : mCopia = ""
        mDeEmi = "ventas@nortec.test" : meMailLicSol = "licencias@nortec.test" : mAsuEmi = "Solicitud de licencia" : mMsgEmi = "Se anexa la solicitud."
        frm = FormaLista()
    End Sub

    ' Servidor SMTP local mínimo: guarda cada mensaje recibido (sobre y datos).
    Private Sub Escuchar(ByVal lsn As TcpListener)
        ' Serves one connection only. It greets with 220, replies 250 to each command, and stops
        ' on QUIT or when the stream ends.
        Using cli As TcpClient = lsn.AcceptTcpClient(), rd As New StreamReader(cli.GetStream()), wr As New StreamWriter(cli.GetStream())
            ' SMTP lines end in CRLF. AutoFlush sends each reply before the next read, so the
            ' client never waits on buffered text.
            wr.AutoFlush = True : wr.NewLine = vbCrLf
            wr.WriteLine("220 localhost")
            Dim strCorreo As String = ""
            Do
                Dim strLinea As String = rd.ReadLine()
                If strLinea Is Nothing OrElse strLinea.StartsWith("QUIT") Then Exit Do
                ' Every command line is kept, including MAIL FROM and RCPT TO, so tests can check
                ' the envelope recipients.
                strCorreo &= strLinea & vbLf
                If strLinea.StartsWith("DATA") Then
                    wr.WriteLine("354 datos")
                    ' After 354, the body is read up to the lone "." that ends the data, and the
                    ' whole message is stored once.
                    Do : strLinea = rd.ReadLine() : strCorreo &= strLinea & vbLf : Loop Until strLinea = "."
                    SyncLock Correos : Correos.Add(strCorreo) : End SyncLock
                End If
                wr.WriteLine("250 ok")
            Loop
            wr.WriteLine("221 adios")
        End Using
    End Sub

    ''' <summary>
    ''' Fills both license boxes and the description, checks _chkCnt, then presses toolbar button 6
    ''' to save.
    ''' </summary>
    Private Sub Capturar(ByVal strZal As String, ByVal strPc As String, ByVal strDes As String)
        CType(Campo(frm, "_txtLicZalvirio"), TextBox).Text = strZal
        CType(Campo(frm, "_txtLicPc"), TextBox).Text = strPc
        CType(Campo(frm, "_txtDesAse"), TextBox).Text = strDes
        CType(Campo(frm, "_chkCnt"), CheckBox).Checked = True
        Pulsar(frm, 6)
    End Sub

    Private Function Grabadas() As Integer
        Return Ejecutar("BDPol", "SELECT * FROM PolSolLic").Rows.Count
    End Function

    <Fact>
    Public Sub Solicitud_GrabaAvanzaFolioGeneraPdfYEnviaCorreo()
        ' The listener is started on its own thread before the save, so the mail sent during
        ' button 6 finds a server without blocking the test.
        Dim lsn As New TcpListener(IPAddress.Loopback, 2525)
        lsn.Start()
        Dim hilo As New Thread(Sub() Escuchar(lsn))
        hilo.Start()
        frm.grdCli.CurrentRowIndex = 0
        Llamar(frm, "grdCli_DoubleClick", frm.grdCli, EventArgs.Empty)
        Capturar("000123", "000001", "Licencia para la caja nueva")
        ' Waits up to 10 seconds for the single session to end before stopping the listener.
        hilo.Join(10000)
        lsn.Stop()
        Dim dat As DataTable = Ejecutar("BDPol", "SELECT PolSolLic_Folio, PolSolLic_NumCli, PolSolLic_LicPc, PolSolLic_Software, PolSolLic_Costo FROM PolSolLic")
        Assert.Equal(1, dat.Rows.Count)
        ' The folio is 41 + 1 = 00000042, and the counter table is left at 42.
        Assert.Equal("00000042", dat.Rows(0)(0))
        Assert.Equal("00123", dat.Rows(0)(1))
        Assert.Equal("000001", dat.Rows(0)(2))
        Assert.StartsWith("1000", CStr(dat.Rows(0)(3)))
        ' The cost is 0 for this client, whose policy is in force.
        Assert.Equal(0D, CDec(dat.Rows(0)(4)))
        Assert.Equal(42, CInt(Ejecutar("BDPol", "SELECT PolFolios_Folio FROM PolFolios").Rows(0)(0)))
        ' Code page 28591 maps each byte to one character, so the text inside the PDF can be
        ' matched as written.
        Dim strTexto As String = File.ReadAllText(strPathPdf & "00000042.pdf", Text.Encoding.GetEncoding(28591))
        Assert.Contains("Folio: 00000042", strTexto)
        Assert.Contains("Descripcion: Licencia para la caja nueva", strTexto)
        ' A single message goes to both the requests address and the client's address, and the
        ' folio appears in the subject.
        Assert.Single(Correos)
        Assert.Contains("RCPT TO:<licencias@nortec.test>", Correos(0))
        Assert.Contains("RCPT TO:<acme@cliente.test>", Correos(0))
        Assert.Contains("Solicitud de licencia 00000042", Correos(0))
        Assert.Empty(Textos)
    End Sub

    <Fact>
    Public Sub Solicitud_SinDescripcionNiLicencia_NoGraba()
        frm.grdCli.CurrentRowIndex = 0
        Llamar(frm, "grdCli_DoubleClick", frm.grdCli, EventArgs.Empty)
        ' A blank PC license and a description of only a space both get an error. The first
        ' license is valid, so its box stays clear and nothing is saved.
        Capturar("000123", "", " ")
        Dim errProv As ErrorProvider = CType(Campo(frm, "_ErrorProv"), ErrorProvider)
        Assert.NotEqual("", errProv.GetError(CType(Campo(frm, "_txtDesAse"), Control)))
        Assert.NotEqual("", errProv.GetError(CType(Campo(frm, "_txtLicPc"), Control)))
        Assert.Equal("", errProv.GetError(CType(Campo(frm, "_txtLicZalvirio"), Control)))
        Assert.Equal(0, Grabadas())
    End Sub

    <Fact>
    Public Sub Solicitud_ClienteSinPoliza_PideAceptarElCosto()
        ' Row 1 is 00200, which has no policy. The save stops at a message quoting 3 hours, the
        ' value of mHorSis, so no request is written.
        frm.grdCli.CurrentRowIndex = 1
        Llamar(frm, "grdCli_DoubleClick", frm.grdCli, EventArgs.Empty)
        Capturar("000200", "000001", "Licencia sin póliza")
        ' Pending messages are processed so the dialog has been shown before Textos is read.
        Application.DoEvents()
        Assert.Contains(Textos, Function(t) t.Contains("no tiene póliza vigente") And t.Contains("3 horas"))
        Assert.Equal(0, Grabadas())
    End Sub

End Class

' Botones Calculadora (4) y Acerca de (10) de la barra de herramientas.
Public Class PruebasBarra

    ''' <summary>
    ''' Built without the start-up checks, and shown by the constructor for each test.
    ''' </summary>
    Private frm As frmLic_MenuPrincipal = FormaSinInicio()

    Public Sub New()
        Iniciar_Dialogos()
        frm.Show()
    End Sub

    <Fact>
    Public Sub Calculadora_ArrancaCalcExeYAvisaSiFalta()
        ' A temp folder holds the expected Calc.exe folder but no file yet, so the first press of
        ' button 4 gives exactly one dialog.
        Dim strPF As String = Path.Combine(Path.GetTempPath(), "pf_" & Guid.NewGuid().ToString("N"))
        Dim strCalc As String = Path.Combine(strPF, "Sistemas SIERRA", "Solicitud de Licencias", "Calc.exe")
        Dim strMarca As String = Path.Combine(strPF, "marca")
        Directory.CreateDirectory(Path.GetDirectoryName(strCalc))
        Asignar(frm, "strPF", strPF)
        Pulsar(frm, 4)
        Assert.Single(Textos)
        ' This Calc.exe is a shell script that creates a marker file. It is made executable so the
        ' second press can start it.
        File.WriteAllText(strCalc, "#!/bin/sh" & vbLf & "touch '" & strMarca & "'" & vbLf)
        Process.Start("chmod", "+x '" & strCalc & "'").WaitForExit()
        Pulsar(frm, 4)
        ' The process starts without waiting, so the test polls every 100 ms for up to 10 seconds
        ' until the marker appears.
        Dim datLimite As Date = Now.AddSeconds(10)
        Do Until File.Exists(strMarca) OrElse Now > datLimite
            Threading.Thread.Sleep(100)
        Loop
        Assert.True(File.Exists(strMarca))
        ' Still one dialog: a successful start adds none.
        Assert.Single(Textos)
    End Sub

    <Fact>
    Public Sub AcercaDe_MuestraLicenciaYEmpresa()
        ' The About dialog shows the license key and the company name set here, in a single
        ' dialog.
        modClaveLicencia = "0001" : modNombreEmpresa = "Nortec Pruebas"
        Pulsar(frm, 10)
        Assert.Single(Textos)
        Assert.Contains("Licencia 0001", Textos(0))
        Assert.Contains("Nortec Pruebas", Textos(0))
    End Sub

End Class
