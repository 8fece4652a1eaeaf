' Reportes (solicitudes, bitácora, usuarios) por frmLic_ImpReportes y borrado de la bitácora.
Public Class PruebasReportes

    ''' <summary>
    ''' Runs before each test: clears requests and the log, sets the company name the reports print,
    ''' and seeds two active users, ANA and LUIS.
    ''' </summary>
    Public Sub New()
        Conectar()
        Iniciar_Dialogos()
        modNombreEmpresa = "Nortec"
        Ejecutar("BDPol", "DELETE FROM PolSolLic")
        Ejecutar("BDSeg", "DELETE FROM SegSeguridad")
        Ejecutar("BDSeg", "DELETE FROM SegUsuarios")
        Ejecutar("BDSeg", "INSERT INTO SegUsuarios VALUES (@p0, @p1, @p2, @p3, @p4)", "ANA", "Ana Pérez", "Ana", "c1", 1S)
        Ejecutar("BDSeg", "INSERT INTO SegUsuarios VALUES (@p0, @p1, @p2, @p3, @p4)", "LUIS", "Luis Soto", "Luis", "c2", 1S)
    End Sub

    ''' <summary>
    ''' Every request gets the same agent, "ASE1"; only the folio, date and client vary.
    ''' </summary>
    Private Sub Solicitud(ByVal strFolio As String, ByVal datFecha As Date, ByVal strCliente As String)
        Ejecutar("BDPol", "INSERT INTO PolSolLic (PolSolLic_Folio, PolSolLic_Fecha, PolSolLic_NumAse, PolSolLic_NumCli) VALUES (@p0, @p1, @p2, @p3)", strFolio, datFecha, "ASE1", strCliente)
    End Sub

    ''' <summary>
    ''' Each log row is of type 'E', and its activity is "Act " plus the user plus month and day.
    ''' For example, ANA on 3/31/2020 gives "Act ANA0331", so the report text can be checked row by
    ''' row.
    ''' </summary>
    Private Sub Bitacora(ByVal strUsuario As String, ByVal datFecha As Date)
        Ejecutar("BDSeg", "INSERT INTO SegSeguridad VALUES (@p0, 1, 'E', @p1, @p2, '10:00:00')", strUsuario, "Act " & strUsuario & Format(datFecha, "MMdd"), datFecha)
    End Sub

    ''' <summary>
    ''' Counts the type 'R' rows for one report activity. Each print adds one such row.
    ''' </summary>
    Private Function Reportes(ByVal strActividad As String) As Integer
        Return Ejecutar("BDSeg", "SELECT * FROM SegSeguridad WHERE SegSeguridad_Tipo = 'R' AND SegSeguridad_Actividad = @p0", strActividad).Rows.Count
    End Function

    <Fact>
    Public Sub Solicitudes_ImprimeSinYConFiltroYExporta()
        ' The dates straddle March: 3/2 and 3/31 fall inside the range, while 4/1 falls outside,
        ' so FOL003 must not appear.
        Solicitud("FOL001", #3/2/2020#, "CLI1")
        Solicitud("FOL002", #3/31/2020#, "CLI2")
        Solicitud("FOL003", #4/1/2020#, "CLI1")
        Dim frm As New frmLic_ConsultarSolLic
        frm.Show()
        ' The literals are month/day/year, but the filter line prints day/month, for example
        ' 01/03/2020.
        frm.dtpFechaIni.Value = #3/1/2020#
        frm.dtpFechaFin.Value = #3/31/2020#
        frm.btnImprimir.PerformClick()
        Dim imp As frmLic_ImpReportes = DirectCast(Campo(frm, "frmImpSolicitudes"), frmLic_ImpReportes)
        Dim strTexto As String = imp.crvReporte.DisplayedText
        Assert.Equal(2, DirectCast(frm.grdSolicitudes.DataSource, DataView).Count)
        Assert.Contains("cyrSolicitudes.rpt", strTexto)
        Assert.Contains("NombreEmpresa: Nortec", strTexto)
        Assert.Contains("Filtros: Del 01/03/2020 al 31/03/2020" & Environment.NewLine, strTexto)
        Assert.Contains("FOL002", strTexto)
        Assert.DoesNotContain("FOL003", strTexto)

        ' Adding CLI1 leaves only FOL001, since FOL003 is also CLI1 but out of range. It also
        ' appends ", Cliente: CLI1" to the filter line.
        frm.txtCliente.Text = "CLI1"
        frm.btnImprimir.PerformClick()
        strTexto = imp.crvReporte.DisplayedText
        Assert.Contains("Filtros: Del 01/03/2020 al 31/03/2020, Cliente: CLI1", strTexto)
        Assert.Contains("FOL001", strTexto)
        Assert.DoesNotContain("FOL002", strTexto)
        ' Two prints so far, so there are two 'R' rows for this report.
        Assert.Equal(2, Reportes("Reporte: Solicitudes de licencias"))

        ' The export goes to a unique temp file. That file must begin with the "%PDF" header, and
        ' no error dialog may appear.
        Dim strPdf As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".pdf")
        Llamar(imp, "Exportar_pdf", strPdf)
        Assert.StartsWith("%PDF", File.ReadAllText(strPdf))
        Assert.Empty(Textos.Where(Function(t) t.StartsWith("Error")))
    End Sub

    <Fact>
    Public Sub Seguridad_ListaUnUsuarioEnElRangoYTodosSinElegir()
        ' ANA has two rows in March and one on 4/1. LUIS has one row in March, which the user
        ' filter excludes.
        Bitacora("ANA", #3/2/2020#)
        Bitacora("ANA", #3/31/2020#)
        Bitacora("ANA", #4/1/2020#)
        Bitacora("LUIS", #3/3/2020#)
        Dim frm As New frmLic_ConsultarSeguridad
        frm.Show()
        frm.dtpFechaIni.Value = #3/1/2020#
        frm.dtpFechaFin.Value = #3/31/2020#
        frm.txtUsuario.Text = "ANA"
        frm.btnImprimir.PerformClick()
        Assert.Equal(2, DirectCast(frm.grdSeguridad.DataSource, DataView).Count)
        Dim strTexto As String = DirectCast(Campo(frm, "frmImpSeguridad"), frmLic_ImpReportes).crvReporte.DisplayedText
        Assert.Contains("RangoFechas: Del 01/03/2020 al 31/03/2020, Usuario: ANA", strTexto)
        Assert.Contains("Act ANA0331", strTexto)
        Assert.DoesNotContain("Act ANA0401", strTexto)
        Assert.DoesNotContain("Act LUIS", strTexto)

        ' La lista de usuarios se cierra sin elegir: todos los usuarios.
        frm.btnUsuario.PerformClick()
        ' Closing the user list without a choice clears the box, which means all users.
        Assert.Equal("", frm.txtUsuario.Text)
        frm.btnConsultar.PerformClick()
        ' With no user filter, the three March rows are listed: ANA on 3/2, ANA on 3/31 and LUIS
        ' on 3/3.
        Assert.Equal(3, DirectCast(frm.grdSeguridad.DataSource, DataView).Count)
        Assert.Empty(Textos.Where(Function(t) t.StartsWith("Error")))
    End Sub

    <Fact>
    Public Sub BorrarSeguridad_SinConfirmarNoBorraYConfirmadoDejaLasPosteriores()
        Bitacora("ANA", #3/1/2020#)
        Bitacora("ANA", #3/2/2020#)
        Bitacora("LUIS", #3/3/2020#)
        Dim frm As New frmLic_BorrarSeguridad
        frm.Show()
        ' With a cutoff of 3/2, the rows of 3/1 and 3/2 go and the 3/3 row stays, which gives
        ' "Registros borrados: 2".
        frm.dtpFecha.Value = #3/2/2020#
        ' Through the button, the deletion depends on a confirmation that is not given here, so
        ' all 3 rows remain.
        frm.btnBorrar.PerformClick()
        Assert.Equal(3, Ejecutar("BDSeg", "SELECT * FROM SegSeguridad").Rows.Count)
        ' Calling Borrar_seguridad directly skips the confirmation and deletes the rows.
        Llamar(frm, "Borrar_seguridad")
        Dim datResto As DataTable = Ejecutar("BDSeg", "SELECT * FROM SegSeguridad")
        Assert.Equal(1, datResto.Rows.Count)
        Assert.Equal("LUIS", datResto.Rows(0)("SegSeguridad_ClaveUsuario"))
        Assert.Contains("Registros borrados: 2", Textos)
    End Sub

    ''' <summary>
    ''' Shows the list and processes pending messages, so the grid is filled before a test reads it.
    ''' </summary>
    Private Function Usuarios() As frmLic_ConsultarUsuarios
        Dim frm As New frmLic_ConsultarUsuarios
        frm.Show()
        Application.DoEvents()
        Return frm
    End Function

    <Fact>
    Public Sub Usuarios_ElegirAsignaClaveYNombres()
        Dim frm As frmLic_ConsultarUsuarios = Usuarios()
        ' Row 1 holds LUIS in this two-user list.
        frm.grdUsuarios.CurrentRowIndex = 1
        Llamar(frm, "grdUsuarios_DoubleClick", frm.grdUsuarios, EventArgs.Empty)
        Assert.Equal("LUIS", modClave)
        Assert.Equal("Luis Soto", modNol)
        Assert.Equal("Luis", modNoc)
        ' Choosing a user copies the key, full name and short name into the shared fields and
        ' hides the list.
        Assert.False(frm.Visible)
    End Sub

    <Fact>
    Public Sub Usuarios_ImprimirMuestraElReporteYRegistraR()
        Dim frm As frmLic_ConsultarUsuarios = Usuarios()
        Dim imp As frmLic_ImpReportes = DirectCast(Campo(frm, "frmImpUsuarios"), frmLic_ImpReportes)
        Llamar(frm, "tlbPrincipal_ButtonClick", frm.tlbPrincipal, New ToolBarButtonClickEventArgs(frm.Imprimir))
        Assert.Contains("Ana Pérez", imp.crvReporte.DisplayedText)
        Assert.Contains("cyrRepUsuarios.rpt", imp.crvReporte.DisplayedText)
        ' La misma forma se vuelve a mostrar y rearma el reporte.
        modNombreEmpresa = "Otra Empresa"
        Llamar(frm, "tlbPrincipal_ButtonClick", frm.tlbPrincipal, New ToolBarButtonClickEventArgs(frm.Imprimir))
        Assert.Contains("NombreEmpresa: Otra Empresa", imp.crvReporte.DisplayedText)
        Assert.Equal(2, Reportes("Reporte: Catálogo de usuarios"))
    End Sub

End Class
