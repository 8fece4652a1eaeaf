Imports System.Data.SqlClient
Imports System.IO

Partial Public Class frmLic_MenuPrincipal
    Inherits System.Windows.Forms.Form

    Dim strNombreMes As String
    Dim intUltDia As Integer

#Region "Rutinas de inicio"

    ' Las imágenes de logo se ajustan al tamaño de su cuadro.
    Private Sub Carga_ParametrosImagenes()
        PicLogo.SizeMode = PictureBoxSizeMode.StretchImage
        PicLogoF.SizeMode = PictureBoxSizeMode.StretchImage
    End Sub

    ' Lee la licencia temporal SS<clave>.tem (ancho fijo: clave 4, fecha de inicio 10, días 3) y
    ' avisa cuando el periodo de prueba ya venció.
    Private Sub Leer_LicenciaTemporal()
        strArch = modPathLics & "\SS" & modClaveLicencia & ".tem"
        If File.Exists(strArch) = False Then Exit Sub
        Try
            objStreamReader = New StreamReader(strArch)
            strLinea = objStreamReader.ReadLine
            objStreamReader.Close()
            strLicenciaTemporal.ClaveLicencia = Mid(strLinea, 1, 4).Trim
            strLicenciaTemporal.FechaInicio = Mid(strLinea, 5, 10).Trim
            strLicenciaTemporal.Dias = Mid(strLinea, 15, 3).Trim
            If CDate(strLicenciaTemporal.FechaInicio).AddDays(Val(strLicenciaTemporal.Dias)) < Today Then
                MessageBox.Show("Su licencia temporal venció." & Chr(13) & "Comuniquese a Sistemas Nortec...", "Licencia temporal", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Licencia temporal", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ' Opciones autorizadas al usuario en este sistema (SegOpciones de BDSeg). intOpc cuenta las
    ' opciones autorizadas ("1") del vector.
    Private Sub Leer_Opciones()
        modOpciones = ""
        intOpc = 0
        Try
            cnnBDSEG.ConnectionString = modstrCnnBDSEG
            cnnBDSEG.Open()
            strOpciones = "SELECT SegOpciones_Opciones FROM SegOpciones WHERE SegOpciones_ClaveUsuario = @Usu AND SegOpciones_Sistema = @Sis"
            Dim cmdOpciones As New SqlCommand(strOpciones, cnnBDSEG)
            cmdOpciones.Parameters.AddWithValue("@Usu", If(modClaveUsuario, ""))
            cmdOpciones.Parameters.AddWithValue("@Sis", modSistema)
            modOpciones = If(cmdOpciones.ExecuteScalar(), "").ToString.Trim
            For intJ = 1 To Len(modOpciones)
                If Mid(modOpciones, intJ, 1) = "1" Then intOpc = intOpc + 1
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Status", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cnnBDSEG.Close()
            cnnBDSEG.Dispose()
        End Try
    End Sub

    ' Vector de años de operación (cuatro caracteres por sistema) de SegAnos en BDSeg.
    Private Sub Leer_VectorAnos()
        strVectorAnos = ""
        Try
            cnnBDSEG.ConnectionString = modstrCnnBDSEG
            cnnBDSEG.Open()
            strAnos = "SELECT SegAnos_Vector FROM SegAnos WHERE SegAnos_Cve = @Cve"
            cmdAnos = New SqlCommand(strAnos, cnnBDSEG)
            cmdAnos.Parameters.AddWithValue("@Cve", strClaveAnos)
            strVectorAnos = If(cmdAnos.ExecuteScalar(), "").ToString
            modVectorAnos = strVectorAnos
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Status", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdAnos.Dispose()
            cnnBDSEG.Close()
            cnnBDSEG.Dispose()
        End Try
    End Sub

    ' Nombre del mes de operación (modMesOpe).
    Private Sub Nombre_Mes()
        intMesOpe = Val(modMesOpe)
        If intMesOpe < 1 Or intMesOpe > 12 Then intMesOpe = Today.Month
        strNombreMes = StrConv(New Globalization.CultureInfo("es-MX").DateTimeFormat.GetMonthName(intMesOpe), VbStrConv.ProperCase)
    End Sub

    ' Último día del mes de operación del año de operación.
    Private Sub Calcular_UltDia()
        intUltDia = Date.DaysInMonth(If(Val(modAno) > 0, CInt(Val(modAno)), Today.Year), intMesOpe)
    End Sub

    ' Crea la carpeta de documentos del sistema cuando no existe.
    Private Sub Verificar_Carpeta()
        Try
            If Not Directory.Exists(strPathDocs) Then Directory.CreateDirectory(strPathDocs)
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Carpeta de documentos", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub Tool_tips()
        ToolTip1.SetToolTip(grdLic, "Licencias autorizadas del cliente")
        ToolTip1.SetToolTip(grdLicSol, "Solicitudes de licencias del cliente")
        ToolTip1.SetToolTip(lblMsg, "Status de la póliza del cliente")
        ToolTip1.SetToolTip(PicLogo, "Logo de la empresa")
    End Sub

    ' Timer2 se activa con el cursor de espera al exhibir el logo y lo regresa al normal.
    Private Sub Timer2_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        Timer2.Enabled = False
        Cursor.Current = Cursors.Default
    End Sub

#End Region

End Class
