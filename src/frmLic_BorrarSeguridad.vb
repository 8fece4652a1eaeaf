Imports System.Data.SqlClient

Partial Public Class frmLic_BorrarSeguridad
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Borrar_seguridad replaces this with a new connection on each call, then closes and disposes
    ''' it.
    ''' </summary>
    Dim cnnBDSEG As New SqlConnection 'conexión a la base de datos

    Private Sub btnBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBorrar.Click
        ' Nothing is deleted unless the user answers Yes to a confirmation that shows the chosen
        ' cutoff date.
        If MessageBox.Show("¿Borrar la bitácora de seguridad hasta el " & Format(dtpFecha.Value, "dd/MM/yyyy") & "?", "Borrar bitácora", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            Call Borrar_seguridad()
        End If
    End Sub

    Private Sub btnSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub

    Private Sub Borrar_seguridad()
        '********************************************************
        '** Borra los registros hasta la fecha elegida         **
        '********************************************************
        Try
            cnnBDSEG = New SqlConnection(modstrCnnBDSEG)
            cnnBDSEG.Open()
            Dim cmdBorrar As New SqlCommand("DELETE FROM SegSeguridad WHERE SegSeguridad_Fecha <= @Fec", cnnBDSEG)
            ' Date drops the picker's time and the condition is <=, so rows logged on the chosen
            ' day are deleted along with all earlier ones. Registra_seguridad stores Today, which
            ' has no time part.
            cmdBorrar.Parameters.AddWithValue("@Fec", dtpFecha.Value.Date)
            ' ExecuteNonQuery returns the number of rows the DELETE removed, and the message
            ' reports that number.
            Dim intBorrados As Integer = cmdBorrar.ExecuteNonQuery()
            MessageBox.Show("Registros borrados: " & intBorrados, "Borrar bitácora", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            ' Err.Number and Err.Description carry the caught exception's details.
            MessageBox.Show("Error al borrar:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cnnBDSEG.Close()
            cnnBDSEG.Dispose()
        End Try
    End Sub

End Class
