' Conexiones y lectura de parámetros contra el stand-in de SQL Server.
Public Class PruebasBasesDatos

    ''' <summary>
    ''' Conectar resets the connection globals that several tests here point at other catalogs, so
    ''' each test starts against the same databases.
    ''' </summary>
    Public Sub New()
        Conectar()
        Iniciar_Dialogos()
    End Sub

    <Fact>
    Public Sub PruebaConexion_AbreBDSegYBDOpe()
        Dim frm As frmLic_MenuPrincipal = FormaSinInicio()
        ' An empty string back means the connection opened. On failure, the next test expects the
        ' catalog name in the returned text.
        Assert.Equal("", frm.PruebaConexion_BDSeg("", "", ""))
        Assert.Equal("", frm.PruebaConexion_BDOpe("", "", ""))
    End Sub

    <Fact>
    Public Sub PruebaConexion_BaseInexistente_DaElErrorYAvisa()
        ' The 1999 catalog is expected to be missing, so the open fails. The returned text must
        ' name that catalog, and the recorded dialog must start with "No puede abrir la Base de
        ' Datos".
        modstrcnnBDOpe = Cadena("BDOpe_0001_1999")
        Dim frm As frmLic_MenuPrincipal = FormaSinInicio()
        Assert.Contains("BDOpe_0001_1999", frm.PruebaConexion_BDOpe("", "", ""))
        Application.DoEvents()
        Assert.Contains(Textos, Function(t) t.StartsWith("No puede abrir la Base de Datos"))
    End Sub

    <Fact>
    Public Sub Leer_ParametrosOpe_RellenaMesCiudadYValoresSmtp()
        Ejecutar("BDOpe_0001_2026", "DELETE FROM OpePrm")
        Ejecutar("BDOpe_0001_2026", "DELETE FROM OpeCiu")
        ' MesOpe is stored as "3" and must read back as "03". OpePrm_Ciu holds its own text, yet
        ' modCiu must be "Monterrey", taken from the OpeCiu row whose key equals OpePrm_CveCiu,
        ' "07".
        Ejecutar("BDOpe_0001_2026", "INSERT INTO OpePrm (OpePrm_Cve, OpePrm_MesOpe, OpePrm_Ciu, OpePrm_CveCiu, OpePrm_DeEmi, OpePrm_Iva0) VALUES (@p0, @p1, @p2, @p3, @p4, @p5)", "0001", "3", "CIUDAD OPEPRM", "07", "ventas@nortec.test", 16D)
        Ejecutar("BDOpe_0001_2026", "INSERT INTO OpeCiu VALUES (@p0, @p1, @p2, @p3)", "07", "Monterrey", "Nuevo León", "México")
        Dim frm As frmLic_MenuPrincipal = FormaSinInicio()
        Llamar(frm, "Leer_ParametrosOpe")
        Assert.Equal("03", modMesOpe)
        Assert.Equal("Monterrey", modCiu)
        Assert.Equal("Nuevo León", modEdo)
        Assert.Equal("México", modPai)
        Assert.Equal("ventas@nortec.test", mDeEmi)
        Assert.Equal(16D, mIva0)
        ' Columnas nulas: valores por omisión.
        Assert.Equal("smtp.live.com", mSvrSmtp)
        Assert.Equal("587", mPtoSmtp)
        Assert.Equal(11D, mIva1)
        ' Consulta que falla en la primera llamada (base sin OpePrm): avisa, cierra la conexión y
        ' no deja escapar nada.
        modstrcnnBDOpe = Cadena("BDPol")
        frm = FormaSinInicio()
        Llamar(frm, "Leer_ParametrosOpe")
        Assert.Contains(Textos, Function(t) t.Contains("OpePrm"))
        Assert.Equal(ConnectionState.Closed, DirectCast(Campo(frm, "cnnBDOpe"), SqlConnection).State)
    End Sub

    <Fact>
    Public Sub Leer_ParametrosPol_LeeHorasVectorYCorreo()
        Ejecutar("BDPol", "DELETE FROM PolPrm")
        Ejecutar("BDPol", "INSERT INTO PolPrm (PolPrm_Cve, PolPrm_HorSis, PolPrm_HorSop, PolPrm_VecPol, PolPrm_eMailLicSol) VALUES (@p0, @p1, @p2, @p3, @p4)", "0001", 2.5D, 1.25D, "1100", "licencias@nortec.test")
        Dim frm As frmLic_MenuPrincipal = FormaSinInicio()
        Llamar(frm, "Leer_ParametrosPol")
        Assert.Equal(2.5D, mHorSis)
        Assert.Equal(1.25D, mHorSop)
        Assert.Equal("1100", mVecPol)
        Assert.Equal("licencias@nortec.test", meMailLicSol)
        ' BDSeg has no PolPrm table, so this second read fails. It must warn with a text naming
        ' PolPrm and leave cnnBDPol closed.
        modstrcnnBDPol = Cadena("BDSeg")
        frm = FormaSinInicio()
        Llamar(frm, "Leer_ParametrosPol")
        Assert.Contains(Textos, Function(t) t.Contains("PolPrm"))
        Assert.Equal(ConnectionState.Closed, DirectCast(Campo(frm, "cnnBDPol"), SqlConnection).State)
    End Sub

    <Fact>
    Public Sub Leer_StatusActivo_LicenciaInactivaDaCero()
        ' The inserted key "0001123456" is modClaveLicencia "0001" from Conectar followed by
        ' modLicPc "123456". mSta starts at "1", so the later "0" shows that Leer_StatusActivo
        ' took it from that row without setting bolError.
        modLicPc = "123456"
        Ejecutar("BDAut", "DELETE FROM AutLicencias")
        Ejecutar("BDAut", "INSERT INTO AutLicencias VALUES (@p0, @p1)", "0001123456", 0S)
        Dim frm As frmLic_MenuPrincipal = FormaSinInicio()
        mSta = "1"
        Llamar(frm, "Leer_StatusActivo")
        Assert.Equal("0", mSta)
        Assert.False(CBool(Campo(frm, "bolError")))
    End Sub

End Class
