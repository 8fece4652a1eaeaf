Namespace My

    Partial Friend Class MyApplication

        ' Bajo Mono, cerrar la forma principal dentro de su Load (cada validación de inicio que no
        ' pasa lo hace) deja una excepción al terminar de crearla: la aplicación termina sin ella.
        Private Sub MyApplication_UnhandledException(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
            If Me.MainForm Is Nothing OrElse Me.MainForm.IsDisposed Then e.ExitApplication = True : Exit Sub
            MessageBox.Show(e.Exception.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Sub

    End Class

End Namespace
