' Clientes: lista, búsqueda y elección de un cliente en la forma principal.
Public Class PruebasClientes

    Private frm As frmLic_MenuPrincipal

    ''' <summary>
    ''' xUnit builds a new instance for every test, so this constructor runs before each one. It
    ''' reseeds the tables first and then builds the form, so the form always loads the same three
    ''' clients.
    ''' </summary>
    Public Sub New()
        Datos_Clientes()
        frm = FormaLista()
    End Sub

    ' Clientes 00123 (ACME), 00200 (BETA) y 09999 (NOVA), sin pólizas, ventas ni solicitudes.
    Public Shared Sub Datos_Clientes()
        ' The connection and dialog capture are set up before any statement runs, so messages
        ' shown during seeding or by the form end up in Textos.
        Conectar()
        Iniciar_Dialogos()
        ' Clients and cities are both emptied before reinsertion, so the fixed codes below never
        ' collide with rows left by an earlier test.
        For Each strTabla As String In {"OpeCli", "OpeCiu"}
            Ejecutar("BDOpe_0001_2026", "DELETE FROM " & strTabla)
        Next
        ' Policies, sales, license requests and the folio counter are cleared, so every client
        ' starts without a policy. Tests that need one insert it themselves.
        For Each strTabla As String In {"PolPol", "PolVta", "PolSolLic", "PolFolios"}
            Ejecutar("BDPol", "DELETE FROM " & strTabla)
        Next
        Ejecutar("BDAut", "DELETE FROM AutLics")
        ' City "07" is inserted before the clients because all three rows reference it.
        Ejecutar("BDOpe_0001_2026", "INSERT INTO OpeCiu VALUES (@p0, @p1, @p2, @p3)", "07", "Monterrey", "Nuevo León", "México")
        ' Only 00123 gets an e-mail address. The last column is null for all three clients.
        Ejecutar("BDOpe_0001_2026", "INSERT INTO OpeCli VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7)", "00123", "ACME SA DE CV", "Tienda Acme", "07", "G1", "Z1", "acme@cliente.test", Nothing)
        Ejecutar("BDOpe_0001_2026", "INSERT INTO OpeCli VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7)", "00200", "BETA SA", "Zeta", "07", "G1", "Z2", Nothing, Nothing)
        Ejecutar("BDOpe_0001_2026", "INSERT INTO OpeCli VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7)", "09999", "NOVA SISTEMAS", "Nova", "07", "G2", "Z1", Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' TryCast yields Nothing when the grid has no source or its source is not a DataTable. That
    ''' case counts as 0 rows instead of throwing, so an empty grid can be asserted as 0.
    ''' </summary>
    Private Function Renglones(ByVal grd As String) As Integer
        Dim dat As DataTable = TryCast(CType(Campo(frm, grd), DataGrid).DataSource, DataTable)
        Return If(dat Is Nothing, 0, dat.Rows.Count)
    End Function

    <Fact>
    Public Sub Clientes_ListaYBuscaPorNombreFiscalYComercial()
        ' With no search text, the count label shows all 3 seeded clients.
        Assert.Equal("3", frm.lblCli.Text)
        ' "acme" matches only the fiscal name "ACME SA DE CV", so after Iniciar the count is 1 and
        ' the first row of the view is 00123.
        CType(Campo(frm, "_txtCli"), TextBox).Text = "acme"
        Iniciar(frm)
        Assert.Equal("1", frm.lblCli.Text)
        Assert.Equal("00123", CType(Campo(frm, "davCli"), DataView)(0)("aCve"))
        ' With the trade-name box checked, "zeta" matches BETA's trade name "Zeta", although no
        ' fiscal name contains it.
        CType(Campo(frm, "_chkNomCom"), CheckBox).Checked = True
        CType(Campo(frm, "_txtCli"), TextBox).Text = "zeta"
        Iniciar(frm)
        Assert.Equal("1", frm.lblCli.Text)
        Assert.Equal("BETA SA", CType(Campo(frm, "davCli"), DataView)(0)("aNom"))
    End Sub

    <Fact>
    Public Sub Cliente_ConPolizaLicenciasYSolicitudes_LlenaLaForma()
        ' The policy for 00123 runs from six months ago to six months ahead, so it is in force
        ' today and the form shows "POLIZA VIGENTE".
        Ejecutar("BDPol", "INSERT INTO PolPol VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7)", "00123", 1S, Today.AddMonths(-6), Today.AddMonths(6), 0S, Nothing, Nothing, 1S)
        Ejecutar("BDPol", "INSERT INTO PolVta VALUES (@p0, @p1, @p2)", "00123", "100001", 0S)
        Ejecutar("BDPol", "INSERT INTO PolVta VALUES (@p0, @p1, @p2)", "00123", "100078", 2S)
        ' The counter stands at 41 and request 00000041 already exists, so the next folio shown is
        ' 41 + 1, padded to eight digits: 00000042.
        Ejecutar("BDPol", "INSERT INTO PolFolios VALUES (@p0, @p1)", "0001", 41)
        Ejecutar("BDPol", "INSERT INTO PolSolLic (PolSolLic_Folio, PolSolLic_Fecha, PolSolLic_NumCli, PolSolLic_Descripcion) VALUES (@p0, @p1, @p2, @p3)", "00000041", Today, "00123", "Anterior")
        Ejecutar("BDAut", "INSERT INTO AutLics (aSta, aLic, aLpc, aFec, aDias, aTxt, aCn, aFecCom, aVecAut, aCnx) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9)", "A", "000123", "000000", Today, 30, "Cnt Cxc", "5", Today.AddMonths(-2), "101", "0")
        ' Row 0 is 00123, the first client seeded.
        Elegir(0)
        Assert.Equal("00123", frm.lblNumCli.Text)
        Assert.Equal("POLIZA VIGENTE", CType(Campo(frm, "_lblMsg"), Label).Text)
        Assert.True(CType(Campo(frm, "_chkSis"), CheckBox).Checked)
        Assert.False(CType(Campo(frm, "_chkSop"), CheckBox).Checked)
        Assert.Equal("00000042", CType(Campo(frm, "_lblFolio"), Label).Text)
        Assert.Equal("5", CType(Campo(frm, "_lblCn"), Label).Text)
        Assert.Equal("2", CType(Campo(frm, "_lblDias"), Label).Text)
        Assert.Equal(1, Renglones("_grdLic"))
        Assert.Equal(1, Renglones("_grdLicSol"))
        Dim chkCnt As CheckBox = CType(Campo(frm, "_chkCnt"), CheckBox)
        Dim chkChp As CheckBox = CType(Campo(frm, "_chkChp"), CheckBox)
        Assert.True(chkCnt.Checked)
        Assert.Equal(Color.Green, chkCnt.ForeColor)
        Assert.False(chkChp.Checked)
        Assert.Equal(Color.Red, chkChp.ForeColor)
        Assert.True(CType(Campo(frm, "_radRed"), RadioButton).Checked)
    End Sub

    <Fact>
    Public Sub Cliente_SinPoliza_GridsVacios()
        ' Row 1 is 00200, which has no policy, sales or requests.
        Elegir(1)
        Assert.Equal("00200", frm.lblNumCli.Text)
        Assert.Equal("SIN POLIZA", CType(Campo(frm, "_lblMsg"), Label).Text)
        ' The folio table is empty here, so the next folio starts at 00000001.
        Assert.Equal("00000001", CType(Campo(frm, "_lblFolio"), Label).Text)
        Assert.Equal(0, Renglones("_grdLic"))
        Assert.Equal(0, Renglones("_grdLicSol"))
        Assert.True(CType(Campo(frm, "_radLoc"), RadioButton).Checked)
    End Sub

    <Fact>
    Public Sub Label11_DobleClicEligeAlCliente09999()
        ' The double-click on Label11 picks client 09999 directly, without going through the grid.
        Llamar(frm, "Label11_DoubleClick", frm.Label11, EventArgs.Empty)
        Assert.Equal("09999", frm.lblNumCli.Text)
        Assert.Equal("NOVA SISTEMAS", frm.lblNomFis.Text)
    End Sub

    <Fact>
    Public Sub Licencias_RellenanASeisDigitosYRechazanLetras()
        ' Both license boxes are checked the same way. Their handlers are named after the box, and
        ' their fields carry a leading underscore, so both names are built from the loop variable.
        For Each strCaja As String In {"txtLicZalvirio", "txtLicPc"}
            Dim txt As TextBox = CType(Campo(frm, "_" & strCaja), TextBox)
            txt.Text = "42"
            ' Pressing Enter on "42" left-pads it to six digits: "000042".
            Llamar(frm, strCaja & "_KeyDown", txt, New KeyEventArgs(Keys.Return))
            Assert.Equal("000042", txt.Text)
            ' A letter comes back with Handled set to True, so it is rejected. A digit comes back
            ' unhandled and passes through.
            Dim letra As New KeyPressEventArgs("a"c)
            Llamar(frm, strCaja & "_KeyPress", txt, letra)
            Assert.True(letra.Handled)
            Dim digito As New KeyPressEventArgs("7"c)
            Llamar(frm, strCaja & "_KeyPress", txt, digito)
            Assert.False(digito.Handled)
        Next
    End Sub

    ''' <summary>
    ''' Picks a grid row, then fires the grid's double-click handler: the same path a user takes to
    ''' choose a client.
    ''' </summary>
    Private Sub Elegir(ByVal intRenglon As Integer)
        frm.grdCli.CurrentRowIndex = intRenglon
        Llamar(frm, "grdCli_DoubleClick", frm.grdCli, EventArgs.Empty)
    End Sub

End Class
