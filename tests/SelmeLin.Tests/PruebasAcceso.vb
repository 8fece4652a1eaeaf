' Entrada al sistema: frmLic_Acceso contra SegUsuarios de BDSeg.
Public Class PruebasAcceso

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test starts from the same three rows in
    ''' SegUsuarios. BAJA has 0 in the last column, and the rejection test expects that 0 to keep it
    ''' out even with its right password.
    ''' </summary>
    Public Sub New()
        Conectar()
        Iniciar_Dialogos()
        Ejecutar("BDSeg", "DELETE FROM SegUsuarios")
        Ejecutar("BDSeg", "INSERT INTO SegUsuarios VALUES (@p0, @p1, @p2, @p3, @p4)", "ANA", "Ana Pérez", "Ana", "clave1", 1S)
        Ejecutar("BDSeg", "INSERT INTO SegUsuarios VALUES (@p0, @p1, @p2, @p3, @p4)", "LUIS", "Luis Soto", "Luis", "clave2", 1S)
        Ejecutar("BDSeg", "INSERT INTO SegUsuarios VALUES (@p0, @p1, @p2, @p3, @p4)", "BAJA", "Usuario Baja", "Baja", "clave3", 0S)
    End Sub

    ''' <summary>
    ''' Types the user and password and clicks Aceptar as a person would. Any MessageBox or modal
    ''' form that the click raises is closed by the Iniciar_Dialogos timer, and its text is added to
    ''' Textos.
    ''' </summary>
    Private Function Entrar(ByVal strUsuario As String, ByVal strPassword As String) As frmLic_Acceso
        Dim frm As New frmLic_Acceso
        frm.Show()
        frm.txtUsuario.Text = strUsuario
        frm.txtPassword.Text = strPassword
        frm.btnAceptar.PerformClick()
        Application.DoEvents()
        Return frm
    End Function

    <Fact>
    Public Sub Acceso_DosUsuariosEntran()
        Entrar("ANA", "clave1")
        Assert.True(modPassword)
        Assert.Equal("ANA", modClaveUsuario)
        Assert.Equal("ANA", modClaveUsuarioAcceso)
        Assert.Equal("Ana Pérez", modNombreUsuarioAcceso)
        ' A second login in the same run must replace the access globals with LUIS's values
        ' instead of keeping ANA's.
        Entrar("LUIS", "clave2")
        Assert.Equal("LUIS", modClaveUsuarioAcceso)
        Assert.Equal("Luis Soto", modNombreUsuarioAcceso)
        Assert.Empty(Textos)
    End Sub

    <Fact>
    Public Sub Acceso_RechazaVaciosPasswordErroneaEInactivo()
        ' The four pairs are an empty user, an empty password, a wrong password and an inactive
        ' user. Each one must leave modPassword False, raise exactly one dialog and leave the form
        ' open.
        For Each par As String() In {New String() {"", "clave1"}, New String() {"ANA", ""}, New String() {"ANA", "otra"}, New String() {"BAJA", "clave3"}}
            Textos.Clear()
            Dim frm As frmLic_Acceso = Entrar(par(0), par(1))
            Assert.False(modPassword)
            Assert.Single(Textos)
            Assert.True(frm.Visible)
            frm.Close()
        Next
    End Sub

End Class
