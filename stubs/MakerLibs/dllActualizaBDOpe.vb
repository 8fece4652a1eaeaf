' Stand-in for the maker's dllActualizaBDOpe DLL (it checks and updates the operations database
' version; not available here): only checks that the operations database can be opened.

Namespace dllActualizaBDOpe

    Public Class claActBDOpe

        ' True means the database cannot be used by this version of the program. The accounting
        ' connection (cnnCnt) is not required here.
        Public Function AutVerOpe(ByVal cnnCnt As String, ByVal cnnOpe As String) As Boolean
            Return Not CanOpen(cnnOpe)
        End Function

    End Class

End Namespace
