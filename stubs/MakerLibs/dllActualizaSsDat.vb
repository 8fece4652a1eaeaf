' Stand-in for the maker's dllActualizaSsDat DLL (it installs and validates a secrets file; not
' available here): does nothing and creates no file.

Namespace dllActualizaSsDat

    Public Class claActSsDat

        Public Sub Instalar_SsDat()
        End Sub

    End Class

End Namespace
