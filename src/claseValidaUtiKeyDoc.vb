Imports System.IO

' Valida que la pc tenga la carpeta de utilerías de Sierra, donde se instala el archivo ss.dat
' con las llaves de documentos (liga con IIS). Sin ella el sistema no puede operar.
Public Class claseValidaUtiKeyDoc

    Public Sub ValidarUtiKeyDoc()
        Dim strPF As String = Environment.GetEnvironmentVariable(If(Environment.GetEnvironmentVariable("processor_architecture") = "AMD64", "programfiles(x86)", "programfiles"))
        mBolValUtiKeyDoc = Not Directory.Exists(strPF & "\Utilerias Sierra\Utilerias de Base de Datos SQL")
        If mBolValUtiKeyDoc = True Then
            Beep()
            MessageBox.Show("No localizó la carpeta de utilerías de Sierra" & Chr(13) & "Comuniquese a Nortec...", "No autorizado", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

End Class
