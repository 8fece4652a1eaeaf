' Stand-in for the maker's dllActualizaSsKey DLL (licence-key authorisation on a licence server;
' not available here): authorises nothing, creates no file and makes no key.

Namespace dllActualizaSsKey

    Public Class claActSsKey

        Public Sub AutSsKey(ByVal strKey As String, ByVal strAccBD As String, ByVal strClaveLicencia As String, ByVal strNomSvrSql As String)
        End Sub

    End Class

End Namespace
