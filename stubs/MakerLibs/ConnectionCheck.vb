' Helper for the dllActualizaBDOpe and dllActualizaBDPol stand-ins (the maker's database version
' check DLLs, not available here): tells whether a SQL Server connection string can be opened.

Imports System.Data.SqlClient

Friend Module ConnectionCheck

    Public Function CanOpen(ByVal connectionString As String) As Boolean
        Try
            Using cnn As New SqlConnection(connectionString)
                cnn.Open()
                cnn.Close()
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

End Module
