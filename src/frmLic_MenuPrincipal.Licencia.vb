' Reads two encrypted single-line files and then checks the license status in the BDAut database.
' Each file's line is decrypted, then cut into fields at fixed character positions, which are
' stored in form fields and shared globals. Leer_Licencia_SSkey must run first because it sets
' modLicPc, and Leer_SsDat sets modPswSql. Leer_StatusActivo uses both values for its connection
' and its lookup key. The routines share the reader and line fields, and they report failure
' through mExisteLicSs and bolError.
Option Strict Off
Option Explicit On
Imports System.Data
Imports System.Data.SqlClient
Imports System.IO
Partial Public Class frmLic_MenuPrincipal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the reader returned by the status query in Leer_StatusActivo.
    ''' </summary>
    Private darLic As SqlDataReader

    Dim strLic As String
    Dim strClaveLicencia As String
    Dim strLicencia As String

    Dim strLicenciaSS As String
    Dim strNombreFiscalSS As String
    Dim strCodigoSS As String
    Dim strClaveSS As String
    Dim strAutorizacionesSS As String
    Dim strStatusPruebaSS As String
    Dim strFechaPruebaSS As String
    Dim strNumeroAutSS As String
    Dim strNumeroStaSS As String
    Dim strPF As String

    ''' <summary>
    ''' Set True when Leer_StatusActivo starts, and set False only when a matching license row is
    ''' read.
    ''' </summary>
    Dim bolError As Boolean ' Manejo de errores

    ''' <summary>
    ''' The routines reuse the reader, the decrypted object and strLinea as scratch space, one after
    ''' another.
    ''' </summary>
    Dim objStreamReader As StreamReader
    Dim objDesencriptado As Object
    Dim strVerSft As String
    Dim strSvrSqlCnx As String
    Dim strCnnBDAut As String

    Dim strLinea As String


#Region "Manipulacion archivo licencia Zalvirio Sierra"

    Private Sub Leer_Licencia_SSkey()

        strClaveLicencia = modClaveLicencia
        ' For example, the key "123" gives modPathLics\SS123.key.
        strLicencia = modPathLics & "\" & "SS" & strClaveLicencia & ".key"

        Try ' se abre modo lectura
            objStreamReader = New StreamReader(strLicencia)

            ' Only the first line is read, because the whole license is one encrypted line.
            strLinea = objStreamReader.ReadLine

            objDesencriptado = FuncCls.DecryptPassword(strLinea)
            strLinea = objDesencriptado.ToString

            ' Asigna datos globales de la licencia local

            strLicenciaSS = Mid(strLinea, 1, 6).Trim
            ' The fields sit end to end: 1+6=7, 7+80=87, 87+8=95, 95+8=103, 103+50=153, 153+50=203
            ' and 203+500=703. If the line is too short, Mid returns empty strings and does not
            ' raise an error.
            strNombreFiscalSS = Mid(strLinea, 7, 80).Trim
            strCodigoSS = Mid(strLinea, 87, 8).Trim
            strClaveSS = Mid(strLinea, 95, 8).Trim
            strAutorizacionesSS = Mid(strLinea, 103, 50).Trim
            strStatusPruebaSS = Mid(strLinea, 153, 50).Trim
            strFechaPruebaSS = Mid(strLinea, 203, 500).Trim
            strNumeroAutSS = Mid(strLinea, 703, 2).Trim
            strNumeroStaSS = Mid(strLinea, 705, 2).Trim

            ' Positions 707 to 709 hold modCnr and 710 to 715 hold the PC code. Leer_StatusActivo
            ' appends modLicPc to the license key.
            mLicAutPc = Mid(strLinea, 710, 6).Trim
            modLicPc = Mid(strLinea, 710, 6).Trim
            modAutorizaciones = Mid(strLinea, 103, 50).Trim
            modAutorizacionesDemo = Mid(strLinea, 153, 50).Trim
            modCnr = Mid(strLinea, 707, 3).Trim
            mCod = Mid(strLinea, 87, 8).Trim
            mCve = Mid(strLinea, 95, 8).Trim

            objStreamReader.Close()
            mExisteLicSs = True
        Catch ex As Exception
            ' Any failure, including a failed decrypt, clears the flag and shows the exception
            ' message.
            mExisteLicSs = False
            MessageBox.Show(ex.Message.ToString, "Acceso no autorizado...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

#End Region

#Region "Manipulacion archivo Secretos Sistema Zalvirio Sierra"

    Private Sub Leer_SsDat()

        ' These are cleared first, so a failed read leaves them empty.
        mPswUsr = "" : mPswDoc = "" : mPswSft = "" : mPswUti = "" : mPswSql = "" : mPswLic = ""

        strVerSft = strPF & strDirUti & "ss.dat"

        Try ' se abre modo lectura
            objStreamReader = New StreamReader(strVerSft)

            ' se lee la linea
            strLinea = objStreamReader.ReadLine()

            objDesencriptado = FuncCls.DecryptPassword(strLinea)
            strLinea = objDesencriptado.ToString

            ' There are nine fields of ten characters each, starting at 1, 11, 21 and so on up to
            ' 81.
            mPswUsr = Mid(strLinea, 1, 10).Trim
            mPswDoc = Mid(strLinea, 11, 10).Trim
            mPswSft = Mid(strLinea, 21, 10).Trim
            mPswUti = Mid(strLinea, 31, 10).Trim
            mPswSql = Mid(strLinea, 41, 10).Trim
            ' Leer_StatusActivo uses this copy as the database password.
            modPswSql = mPswSql
            mPswBd = Mid(strLinea, 51, 10).Trim
            mPswSrv = Mid(strLinea, 61, 10).Trim
            mPswLic = Mid(strLinea, 71, 10).Trim
            mFecVal = Mid(strLinea, 81, 10).Trim

            ' Both URLs embed credentials and differ only in the second secret, mPswSft versus
            ' mPswDoc.
            mstrPathSvrSqlSft = "http://" & mPswUsr & ":" & mPswSft & "@" & mSvr
            mstrUrl = "http://" & mPswUsr & ":" & mPswDoc & "@" & mSvr

            objStreamReader.Close()

        Catch ex As Exception
            ' The error is swallowed, so the only sign of failure is the empty values.
            If objStreamReader IsNot Nothing Then objStreamReader.Close()
        End Try

    End Sub

#End Region

#Region "Rutina lectura de Status micro empresa"

    Structure CARPETA
        <VBFixedString(2)> Dim Linea As String
    End Structure

    Private Sub Leer_StatusActivo()

        bolError = True

        ' SqlClient expects the server and port separated by a comma.
        strSvrSqlCnx = mSvr & ",1433"
        strCnnBDAut = "Data Source=" & strSvrSqlCnx & ";User ID=sa;Password=" & modPswSql & ";Initial Catalog=BDAut"

        Try

            'Creación de conexión
            cnnBDAut.ConnectionString = strCnnBDAut
            'Abre conexiíon....
            cnnBDAut.Open()

            strLic = "SELECT * FROM AutLicencias WHERE AutLicencias_Cve = @Cve"

            cmdLic = New SqlCommand(strLic, cnnBDAut)
            ' The key is the license key followed by the PC code, so "123" and "ABC" give
            ' "123ABC".
            cmdLic.Parameters.AddWithValue("@Cve", modClaveLicencia & modLicPc)
            ' The adapter gets its own command with the same parameter, but only cmdLic is
            ' executed here.
            dapLic.SelectCommand = New SqlCommand(strLic, cnnBDAut)
            dapLic.SelectCommand.Parameters.AddWithValue("@Cve", modClaveLicencia & modLicPc)

            darLic = cmdLic.ExecuteReader()
            If darLic.HasRows Then
                If darLic.Read() Then

                    Try
                        ' Reads column 1 as Int16. A null or another type falls back to "0".
                        mSta = darLic.GetInt16(1).ToString
                    Catch ex As Exception
                        mSta = "0"
                    End Try

                    bolError = False
                End If
            End If


        Catch ex As Exception
            'acceso denegado....
        Finally

            ' The command, the adapter and the connection are released on every path, whether it
            ' succeeds or fails.
            If cmdLic IsNot Nothing Then cmdLic.Dispose()
            dapLic.Dispose()

            cnnBDAut.Close()
            cnnBDAut.Dispose()
        End Try

    End Sub

#End Region

End Class
