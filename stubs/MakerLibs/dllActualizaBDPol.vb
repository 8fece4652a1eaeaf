' Stand-in for the maker's dllActualizaBDPol DLL (it checks and updates the policies database
' version; not available here): only checks that the operations and policies databases open.

Namespace dllActualizaBDPol

    Public Class claActBDPol

        ' True means a database cannot be used by this version of the program. The accounting
        ' connection (cnnCnt) is not required here.
        Public Function AutVerPol(ByVal cnnCnt As String, ByVal cnnOpe As String, ByVal cnnPol As String) As Boolean
            Return Not CanOpen(cnnOpe) OrElse Not CanOpen(cnnPol)
        End Function

    End Class

End Namespace
