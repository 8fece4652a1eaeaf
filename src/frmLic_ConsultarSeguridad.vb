Imports System.Data.SqlClient

Partial Public Class frmLic_ConsultarSeguridad
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

    End Sub

    '********************************************************
    '** Declaración de variables globales del formulario   **
    '********************************************************

    Dim cnnBDSEG As New SqlConnection 'conexión a la base de datos
    Dim cmdSeguridad As New SqlCommand 'Consulta de la bitácora con sus parámetros
    Dim strSeguridad As String 'Sentencia que se le quiere mandar ejecutar
    Dim davSeguridad As New DataView 'Fuente de datos de la malla y del reporte
    Dim strFiltro As String 'Descripción de los filtros para el reporte

    Dim frmImpSeguridad As New frmLic_ImpReportes

    Private Sub btnUsuario_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUsuario.Click
        ' Sin usuario elegido modClave queda vacío: todos los usuarios.
        Dim frmUsuarios As New frmLic_ConsultarUsuarios
        frmUsuarios.ShowDialog()
        txtUsuario.Text = modClave
    End Sub

    Private Sub btnConsultar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConsultar.Click
        Call Exhibe_grid()
    End Sub

    Private Sub btnImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImprimir.Click

        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Try
            ' Se imprime lo que dicen los filtros en este momento.
            Call Exhibe_grid()
            modDataView = davSeguridad
            modStrFiltro = strFiltro
            modRep = 93

            frmImpSeguridad.ShowDialog()

            strTipo = "R"
            strActividad = "Reporte: Bitácora de seguridad"
            Call Registra_seguridad()

        Catch ex As Exception
            MessageBox.Show("Error al imprimir:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub

    Private Sub Exhibe_grid()
        '********************************************************
        '** Exhibe la bitácora del rango de fechas, y del      **
        '** usuario si se eligió                               **
        '********************************************************
        Dim datSeguridad As New DataTable("SegSeguridad")
        Try
            cnnBDSEG = New SqlConnection(modstrCnnBDSEG)
            cnnBDSEG.Open()
            cmdSeguridad = New SqlCommand("", cnnBDSEG)
            strSeguridad = "SELECT * FROM SegSeguridad WHERE SegSeguridad_Fecha >= @FecIni AND SegSeguridad_Fecha < @FecFin"
            cmdSeguridad.Parameters.AddWithValue("@FecIni", dtpFechaIni.Value.Date)
            cmdSeguridad.Parameters.AddWithValue("@FecFin", dtpFechaFin.Value.Date.AddDays(1))
            strFiltro = "Del " & Format(dtpFechaIni.Value, "dd/MM/yyyy") & " al " & Format(dtpFechaFin.Value, "dd/MM/yyyy")

            If txtUsuario.Text.Trim <> "" Then
                strSeguridad &= " AND SegSeguridad_ClaveUsuario = @Usu"
                cmdSeguridad.Parameters.AddWithValue("@Usu", txtUsuario.Text.Trim)
                strFiltro &= ", Usuario: " & txtUsuario.Text.Trim
            End If

            cmdSeguridad.CommandText = strSeguridad & " ORDER BY SegSeguridad_Fecha, SegSeguridad_Hora"
            datSeguridad.Load(cmdSeguridad.ExecuteReader())
            davSeguridad = datSeguridad.DefaultView
            grdSeguridad.DataSource = davSeguridad

        Catch ex As Exception
            MessageBox.Show("Error al exhibir grid:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cnnBDSEG.Close()
            cnnBDSEG.Dispose()
        End Try

    End Sub

End Class
