' Stand-in for the maker's dllInstServSierra DLL (it installs a Windows service; not available
' here): does nothing.

Namespace dllInstServSierra

    Public Class claInstServSierra

        Public Sub Instalar_ServicioSierra()
        End Sub

    End Class

End Namespace
