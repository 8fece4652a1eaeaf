' El inicio: la cadena de validaciones de frmPol_MenuPrincipal_Load.
Public Class PruebasInicio

    <Fact>
    Public Sub Inicio_SeDetieneEnSsDatConSuMensaje()
        Dim strPF As String = Path.Combine(Path.GetTempPath(), "pf_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(strPF, "Utilerias Sierra", "Utilerias de Base de Datos SQL"))
        Environment.SetEnvironmentVariable("processor_architecture", "x86")
        Environment.SetEnvironmentVariable("programfiles", strPF)
        modAccesoAutorizado = False
        Iniciar_Dialogos()
        Dim frm As New frmLic_MenuPrincipal
        Try
            frm.Show()
        Catch ex As NullReferenceException
            ' Mono: la forma se cerró dentro de su Load (lo mismo que atiende My.MyApplication).
        End Try
        Application.DoEvents()
        Assert.True(frm.IsDisposed)
        Assert.Contains("No localizó el archivo ss.dat" & Chr(13) & "Comuniquese a Nortec...", Textos)
        Assert.False(modAccesoAutorizado)
    End Sub

End Class
