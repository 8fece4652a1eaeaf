Imports System.IO

' Carga el logo de la empresa (Logo.jpg junto al programa); sin él, una imagen en blanco.
Public Class claseExhibeLogo

    Public clase_imgLogo As Image

    Public Sub clase_ExhibeLogo()
        Dim strLogo As String = Application.StartupPath & "\Logo.jpg"
        If File.Exists(strLogo) Then
            clase_imgLogo = Image.FromFile(strLogo)
        Else
            clase_imgLogo = New Bitmap(1, 1)
        End If
    End Sub

End Class
