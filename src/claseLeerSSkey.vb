' Toma de la licencia SS<clave>.key leída el código con que se autoriza la licencia.
Public Class claseLeerSSkey

    Public Sub LeerSSkey()
        modCodigo = mCod
    End Sub

End Class
