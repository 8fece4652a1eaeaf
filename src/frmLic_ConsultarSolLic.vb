Imports System.Data.SqlClient

Partial Public Class frmLic_ConsultarSolLic
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

    End Sub

    '********************************************************
    '** Declaración de variables globales del formulario   **
    '********************************************************

    Dim cnnBDPol As New SqlConnection 'conexión a la base de datos
    Dim cmdSolicitudes As New SqlCommand 'Consulta de solicitudes con sus parámetros
    Dim strSolicitudes As String 'Sentencia que se le quiere mandar ejecutar
    Dim davSolicitudes As New DataView 'Fuente de datos de la malla y del reporte
    Dim strFiltro As String 'Descripción de los filtros para el reporte

    Dim frmImpSolicitudes As New frmLic_ImpReportes

    Private Sub btnConsultar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConsultar.Click
        Call Exhibe_grid()
    End Sub

    Private Sub btnImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImprimir.Click

        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Try
            ' Se imprime lo que dicen los filtros en este momento.
            Call Exhibe_grid()
            modDataView = davSolicitudes
            modStrFiltro = strFiltro
            modRep = 92

            frmImpSolicitudes.ShowDialog()

            strTipo = "R"
            strActividad = "Reporte: Solicitudes de licencias"
            Call Registra_seguridad()

        Catch ex As Exception
            MessageBox.Show("Error al imprimir:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub

    Private Sub Exhibe_grid()
        '********************************************************
        '** Exhibe las solicitudes del rango de fechas, y del  **
        '** cliente y del asesor si se capturaron              **
        '********************************************************
        Dim datSolicitudes As New DataTable("PolSolLic")
        Try
            cnnBDPol = New SqlConnection(modstrcnnBDPol)
            cnnBDPol.Open()
            cmdSolicitudes = New SqlCommand("", cnnBDPol)
            strSolicitudes = "SELECT * FROM PolSolLic WHERE PolSolLic_Fecha >= @FecIni AND PolSolLic_Fecha < @FecFin"
            cmdSolicitudes.Parameters.AddWithValue("@FecIni", dtpFechaIni.Value.Date)
            cmdSolicitudes.Parameters.AddWithValue("@FecFin", dtpFechaFin.Value.Date.AddDays(1))
            strFiltro = "Del " & Format(dtpFechaIni.Value, "dd/MM/yyyy") & " al " & Format(dtpFechaFin.Value, "dd/MM/yyyy")

            If txtCliente.Text.Trim <> "" Then
                strSolicitudes &= " AND PolSolLic_NumCli = @Cli"
                cmdSolicitudes.Parameters.AddWithValue("@Cli", txtCliente.Text.Trim)
                strFiltro &= ", Cliente: " & txtCliente.Text.Trim
            End If
            If txtAsesor.Text.Trim <> "" Then
                strSolicitudes &= " AND PolSolLic_NumAse = @Ase"
                cmdSolicitudes.Parameters.AddWithValue("@Ase", txtAsesor.Text.Trim)
                strFiltro &= ", Asesor: " & txtAsesor.Text.Trim
            End If

            cmdSolicitudes.CommandText = strSolicitudes & " ORDER BY PolSolLic_Fecha, PolSolLic_Folio"
            datSolicitudes.Load(cmdSolicitudes.ExecuteReader())
            davSolicitudes = datSolicitudes.DefaultView
            grdSolicitudes.DataSource = davSolicitudes

        Catch ex As Exception
            MessageBox.Show("Error al exhibir grid:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cnnBDPol.Close()
            cnnBDPol.Dispose()
        End Try

    End Sub

End Class
