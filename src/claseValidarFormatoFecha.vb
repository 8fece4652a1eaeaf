Imports System.Globalization

' Valida que la computadora cliente use el formato de fecha corta dd/mm/aaaa.
Public Class claseValidarFormatoFecha

    Public bolAutorizaFecha As Boolean

    Public Sub ValidaFormatoFecha()
        bolAutorizaFecha = (CultureInfo.CurrentCulture.DateTimeFormat.ShortDatePattern.ToLower = "dd/mm/yyyy")
        If bolAutorizaFecha = False Then
            MessageBox.Show("El formato de fecha de su computadora debe ser dd/mm/aaaa." & Chr(13) & "Modifíquelo en la configuración regional.", "Formato de fecha", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

End Class
