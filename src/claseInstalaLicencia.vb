Imports System.IO

' Prepara la carpeta de licencias del sistema.
Public Class claseInstalaLicencia

    Public Sub Instala_licencia()
        If Not Directory.Exists(modPathLics) Then Directory.CreateDirectory(modPathLics)
    End Sub

End Class
