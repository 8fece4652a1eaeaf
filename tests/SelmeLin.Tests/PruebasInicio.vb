' El inicio: la cadena de validaciones de frmPol_MenuPrincipal_Load.
Public Class PruebasInicio

    <Fact>
    Public Sub Inicio_SeDetieneEnSsDatConSuMensaje()
        ' A unique temporary folder serves as the program-files directory. It holds the utilities
        ' folder but no ss.dat, so the load stops at that check.
        Dim strPF As String = Path.Combine(Path.GetTempPath(), "pf_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(strPF, "Utilerias Sierra", "Utilerias de Base de Datos SQL"))
        ' Both variables are set before the form is created and shown, because Load runs during
        ' Show and must look for ss.dat under this folder.
        Environment.SetEnvironmentVariable("processor_architecture", "x86")
        Environment.SetEnvironmentVariable("programfiles", strPF)
        ' Reset first, so the last assertion proves that Load did not grant access.
        modAccesoAutorizado = False
        Iniciar_Dialogos()
        Dim frm As New frmLic_MenuPrincipal
        Try
            frm.Show()
        Catch ex As NullReferenceException
            ' Mono: la forma se cerró dentro de su Load (lo mismo que atiende My.MyApplication).
        End Try
        ' Pending window messages are processed, so the close started inside Load finishes before
        ' IsDisposed is checked.
        Application.DoEvents()
        Assert.True(frm.IsDisposed)
        ' The message must match exactly, including the Chr(13) between its two lines.
        Assert.Contains("No localizó el archivo ss.dat" & Chr(13) & "Comuniquese a Nortec...", Textos)
        Assert.False(modAccesoAutorizado)
    End Sub

End Class

' Lo que corre detrás de las validaciones: opciones del usuario, permisos y bitácora.
Public Class PruebasDespuesDelAcceso

    ''' <summary>
    ''' Runs before each test: ANA gets the options string "101" and LUIS gets "000".
    ''' </summary>
    Public Sub New()
        Conectar()
        Iniciar_Dialogos()
        Ejecutar("BDSeg", "DELETE FROM SegOpciones")
        Ejecutar("BDSeg", "INSERT INTO SegOpciones VALUES (@p0, @p1, @p2)", "ANA", 1S, "101")
        Ejecutar("BDSeg", "INSERT INTO SegOpciones VALUES (@p0, @p1, @p2)", "LUIS", 1S, "000")
    End Sub

    <Fact>
    Public Sub Leer_Opciones_CuentaLasAutorizadasYNiegaSinOpciones()
        Dim frm As frmLic_MenuPrincipal = FormaSinInicio()
        modClaveUsuario = "ANA"
        ' For ANA the options string is "101" and intOpc is 2, the number of '1' characters. LUIS
        ' ("000") and NADIE (no row at all) both end with 0.
        Llamar(frm, "Leer_Opciones")
        Assert.Equal("101", modOpciones)
        Assert.Equal(2, CInt(Campo(frm, "intOpc")))
        For Each strUsuario As String In {"LUIS", "NADIE"}
            modClaveUsuario = strUsuario
            Llamar(frm, "Leer_Opciones")
            Assert.Equal(0, CInt(Campo(frm, "intOpc")))
        Next
    End Sub

    <Fact>
    Public Sub Autoriza_OpcionesYBotones_SegunElVector()
        Dim frm As frmLic_MenuPrincipal = FormaSinInicio()
        ' The vector is written straight into the field, and Carga_controles runs before
        ' Autoriza_Opciones. With "101", the first and third items asserted are enabled and the
        ' second is disabled.
        Asignar(frm, "strVectorOpciones", "101")
        Llamar(frm, "Carga_controles")
        Llamar(frm, "Autoriza_Opciones")
        Assert.True(CType(Campo(frm, "_mnuRepHojAse"), MenuItem).Enabled)
        Assert.False(frm.mnuConSeg.Enabled)
        Assert.True(frm.mnuBorSeg.Enabled)
        ' Toolbar button 6 is disabled for "011" and enabled for "100", following the first
        ' character in both cases.
        modOpciones = "011"
        Llamar(frm, "Autoriza_botones")
        Assert.False(frm.tbaPrincipal.Buttons(6).Enabled)
        modOpciones = "100"
        Llamar(frm, "Autoriza_botones")
        Assert.True(frm.tbaPrincipal.Buttons(6).Enabled)
    End Sub

    <Fact>
    Public Sub Registra_seguridad_EntradaYSalidaAlCerrar()
        Ejecutar("BDSeg", "DELETE FROM SegSeguridad")
        ' The entry row ("E") is written directly. The exit row ("S", "Salida") has to come from
        ' closing the form.
        modClaveUsuarioAcceso = "ANA"
        strTipo = "E" : strActividad = "Entrada"
        Registra_seguridad()
        Dim frm As frmLic_MenuPrincipal = FormaSinInicio()
        frm.Show()
        ' Set after Show and before Close, so closing records the exit. It is reset at the end so
        ' later tests start without access.
        modAccesoAutorizado = True
        frm.Close()
        ' Ordering by type puts "E" before "S".
        Dim dat As DataTable = Ejecutar("BDSeg", "SELECT SegSeguridad_Tipo, SegSeguridad_Actividad, SegSeguridad_ClaveUsuario FROM SegSeguridad ORDER BY SegSeguridad_Tipo")
        Assert.Equal(2, dat.Rows.Count)
        Assert.Equal("E", dat.Rows(0)(0))
        Assert.Equal("S", dat.Rows(1)(0))
        Assert.Equal("Salida", dat.Rows(1)(1))
        Assert.Equal("ANA", dat.Rows(1)(2))
        modAccesoAutorizado = False
    End Sub

End Class
