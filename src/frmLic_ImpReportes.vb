Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class frmLic_ImpReportes
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Load sets this and Exportar_pdf reads it, so the export works on the report currently shown.
    ''' </summary>
    Dim cyrReporte As ReportDocument 'Reporte que se exhibe

    ''' <summary>
    ''' Reads modRep, modDataView and modStrFiltro. The caller must set these before ShowDialog, as
    ''' the bitácora and solicitudes forms do with 93 and 92.
    ''' </summary>
    Private Sub frmLic_ImpReportes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '********************************************************
        '** Arma el reporte que indica modRep sobre modDataView **
        '** 91 usuarios, 92 solicitudes, 93 bitácora           **
        '********************************************************
        Try
            ' Only 92 selects the solicitudes report. Every other value, 91 and 93 included, gets
            ' cyrRepUsuarios.
            If modRep = 92 Then
                cyrReporte = New cyrSolicitudes
                cyrReporte.SetParameterValue("NombreEmpresa", modNombreEmpresa)
                cyrReporte.SetParameterValue("Filtros", modStrFiltro)
            Else
                cyrReporte = New cyrRepUsuarios
                cyrReporte.SetParameterValue("NombreEmpresa", modNombreEmpresa)
                ' RangoFechas receives the filter text only for 93; for any other value it is
                ' empty.
                cyrReporte.SetParameterValue("RangoFechas", If(modRep = 93, modStrFiltro, ""))
            End If
            ' The rows of modDataView become the report's data once its parameters are set.
            cyrReporte.SetDataSource(modDataView)
            crvReporte.ReportSource = cyrReporte

        Catch ex As Exception
            MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub btnExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportar.Click
        ' The export runs only when the user confirms a file name in the save dialog.
        If sfdExportar.ShowDialog() = DialogResult.OK Then
            Call Exportar_pdf(sfdExportar.FileName)
        End If
    End Sub

    Private Sub Exportar_pdf(ByVal strArchivo As String)
        '********************************************************
        '** Exporta el reporte exhibido a un archivo PDF       **
        '********************************************************
        Try
            ' Writes the PDF to the chosen path. Any failure, including Load having built no
            ' report, ends in the message below.
            cyrReporte.ExportToDisk(ExportFormatType.PortableDocFormat, strArchivo)
        Catch ex As Exception
            MessageBox.Show("Error al exportar:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
