' Loads parameter settings from two SQL Server databases into form-level fields. Each field is
' filled from a fixed column position of one row keyed by strClave, and falls back to a default
' when that read fails. Leer_ParametrosOpe reads the OpePrm row and, part-way through, calls
' Leer_Ciudad to turn the stored city key into city, state and country names. Leer_ParametrosPol
' reads the PolPrm row in the same way. Each method opens its own connection and reads at most one
' row. It shows an outer failure in a message box, and its Finally block disposes the command and
' adapter, closes the reader and closes the connection. bolExisteRegistro is shared, so its final
' value comes from whichever method set it last.
Imports System.Data.SqlClient

Partial Public Class frmLic_MenuPrincipal
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Reads the OpePrm row for strClave. Columns are taken by position, so the numbers below
    ''' depend on the table's column order. Each read has its own Try, so a NULL value, a wrong type
    ''' or a position past the last column affects only that one field, which then gets its default.
    ''' </summary>
    Private Sub Leer_ParametrosOpe()
        Try

            'Abre una conexion con la base de datos de Cias.    
            cnnBDOpe.ConnectionString = modstrcnnBDOpe
            cnnBDOpe.Open()
            strPrm = "SELECT * FROM OpePrm WHERE OpePrm_Cve = @Cve"
            cmdOpe = New SqlCommand(strPrm, cnnBDOpe)
            ' If() turns a Nothing key into an empty string, so the parameter always carries a
            ' value instead of being sent without one.
            cmdOpe.Parameters.AddWithValue("@Cve", If(strClave, ""))
            dapOpe.SelectCommand = New SqlCommand(strPrm, cnnBDOpe)
            dapOpe.SelectCommand.Parameters.AddWithValue("@Cve", If(strClave, ""))
            ' The reader stays open on cnnBDOpe until Finally. This is why Leer_Ciudad must use a
            ' connection of its own.
            darOpe = cmdOpe.ExecuteReader()

            ' Only the first row is used. If no row matches, none of the fields below are touched,
            ' and they keep whatever values they held before.
            If darOpe.HasRows Then
                If darOpe.Read() Then

                    Try
                        modMesOpe = darOpe.GetString(7).Trim()
                        ' Left-pads the month to two characters. For example, "3" gives StrDup(1,
                        ' "0") & "3" = "03", and "11" gives StrDup(0, "0") & "11" = "11". A value
                        ' longer than two characters makes StrDup's count negative, which throws
                        ' and falls to the "01" default.
                        modMesOpe = StrDup(2 - Len(modMesOpe.Trim), "0") & modMesOpe.Trim
                    Catch ex As Exception
                        modMesOpe = "01"
                    End Try

                    Try
                        modDom = darOpe.GetString(9).Trim()
                    Catch ex As Exception
                        modDom = ""
                    End Try

                    Try
                        modCol = darOpe.GetString(10).Trim()
                    Catch ex As Exception
                        modCol = ""
                    End Try

                    Try
                        modCiu = darOpe.GetString(11).Trim()
                    Catch ex As Exception
                        modCiu = ""
                    End Try

                    Try
                        modRfc = darOpe.GetString(12).Trim()
                    Catch ex As Exception
                        modRfc = ""
                    End Try

                    Try
                        ' Column 91 is also read into modCodPos further down, so both fields end
                        ' up with the same value.
                        modCp = darOpe.GetString(91).Trim()
                    Catch ex As Exception
                        modCp = ""
                    End Try

                    Try
                        ' This is read as a decimal with a default of 1. A column of another SQL
                        ' type raises a cast error here, and the default is used instead.
                        modTca = darOpe.GetDecimal(13)
                    Catch ex As Exception
                        modTca = 1
                    End Try

                    Try
                        modMensaje = darOpe.GetString(14).Trim()
                    Catch ex As Exception
                        modMensaje = ""
                    End Try

                    Try
                        modInteres = darOpe.GetDecimal(15)
                    Catch ex As Exception
                        modInteres = 0.0
                    End Try

                    Try
                        modRevAut = darOpe.GetString(16).Trim()
                    Catch ex As Exception
                        modRevAut = ""
                    End Try

                    Try
                        ' Columns 18 through 34 are stored without Trim, so any padding in the
                        ' database is kept in these fields.
                        modAlmCom = darOpe.GetString(18)
                    Catch ex As Exception
                        modAlmCom = "001"
                    End Try

                    Try
                        modAlmVta = darOpe.GetString(19)
                    Catch ex As Exception
                        modAlmVta = "001"
                    End Try

                    Try
                        modAdu = darOpe.GetString(20)
                    Catch ex As Exception
                        modAdu = ""
                    End Try

                    Try
                        modCtaIva = darOpe.GetString(21)
                    Catch ex As Exception
                        modCtaIva = ""
                    End Try

                    Try
                        modNomCtaIva = darOpe.GetString(22)
                    Catch ex As Exception
                        modNomCtaIva = ""
                    End Try

                    Try
                        modTipo = darOpe.GetString(23)
                    Catch ex As Exception
                        modTipo = ""
                    End Try

                    Try
                        modCtaComPrv = darOpe.GetString(24)
                    Catch ex As Exception
                        modCtaComPrv = ""
                    End Try

                    Try
                        modNomComPrv = darOpe.GetString(25)
                    Catch ex As Exception
                        modNomComPrv = ""
                    End Try

                    Try
                        modVecCom = darOpe.GetString(26)
                    Catch ex As Exception
                        ' When the read fails, the default is a string of 250 "0" characters
                        ' rather than an empty string, so code that indexes into this value still
                        ' finds characters.
                        modVecCom = StrDup(250, "0")
                    End Try

                    Try
                        modCtaIvaF = darOpe.GetString(27)
                    Catch ex As Exception
                        modCtaIvaF = ""
                    End Try

                    Try
                        modNomCtaIvaF = darOpe.GetString(28)
                    Catch ex As Exception
                        modNomCtaIvaF = ""
                    End Try

                    Try
                        modTipoF = darOpe.GetString(29)
                    Catch ex As Exception
                        modTipoF = ""
                    End Try

                    Try
                        modCtaComCliF = darOpe.GetString(30)
                    Catch ex As Exception
                        modCtaComCliF = ""
                    End Try

                    Try
                        modNomComCliF = darOpe.GetString(31)
                    Catch ex As Exception
                        modNomComCliF = ""
                    End Try

                    Try
                        modVecFac = darOpe.GetString(32)
                    Catch ex As Exception
                        ' Uses the same 250-character "0" default as modVecCom.
                        modVecFac = StrDup(250, "0")
                    End Try

                    Try
                        modCtaVta = darOpe.GetString(33)
                    Catch ex As Exception
                        modCtaVta = ""
                    End Try

                    Try
                        modCtaVtaNom = darOpe.GetString(34)
                    Catch ex As Exception
                        modCtaVtaNom = ""
                    End Try


                    Try
                        modLugExp = darOpe.GetString(39).Trim()
                    Catch ex As Exception
                        modLugExp = ""
                    End Try

                    Try
                        modMensaje2 = darOpe.GetString(40).Trim()
                    Catch ex As Exception
                        modMensaje2 = ""
                    End Try

                    Try
                        modImpNot = darOpe.GetString(41).Trim()
                    Catch ex As Exception
                        modImpNot = ""
                    End Try

                    Try
                        modCliPub = darOpe.GetString(42).Trim()
                    Catch ex As Exception
                        modCliPub = ""
                    End Try

                    Try
                        modComent = darOpe.GetString(43).Trim()
                    Catch ex As Exception
                        modComent = ""
                    End Try

                    Try
                        modForFac = darOpe.GetString(44).Trim()
                    Catch ex As Exception
                        modForFac = ""
                    End Try

                    Try
                        modForPre = darOpe.GetString(45).Trim()
                    Catch ex As Exception
                        modForPre = ""
                    End Try

                    Try
                        modForNot = darOpe.GetString(46).Trim()
                    Catch ex As Exception
                        modForNot = ""
                    End Try

                    Try
                        modAge = darOpe.GetString(47).Trim()
                    Catch ex As Exception
                        modAge = ""
                    End Try

                    Try
                        modCarlin = darOpe.GetString(64).Trim()
                    Catch ex As Exception
                        modCarlin = ""
                    End Try

                    ' This flag is set to True here, but Leer_Ciudad below resets it and sets it
                    ' to True only when the city row exists. Its value after this method therefore
                    ' reflects the city lookup.
                    bolExisteRegistro = True


                    Try
                        modLinFac = darOpe.GetString(65).Trim()
                    Catch ex As Exception
                        modLinFac = ""
                    End Try

                    Try
                        ' Read as an Int32 with a default of 8 when the column is NULL or not an
                        ' integer.
                        modintDigFac = darOpe.GetInt32(72)
                    Catch ex As Exception
                        modintDigFac = 8
                    End Try

                    Try
                        ' Columns 82 through 89 are read the same way as the other text columns:
                        ' trimmed, with an empty string on failure.
                        mFeSer = darOpe.GetString(82).Trim()
                    Catch ex As Exception
                        mFeSer = ""
                    End Try

                    Try
                        mFeRutSel = darOpe.GetString(83).Trim()
                    Catch ex As Exception
                        mFeRutSel = ""
                    End Try

                    Try
                        mFeSelPsw = darOpe.GetString(84).Trim()
                    Catch ex As Exception
                        mFeSelPsw = ""
                    End Try

                    Try
                        mFeRutCer = darOpe.GetString(85).Trim()
                    Catch ex As Exception
                        mFeRutCer = ""
                    End Try

                    Try
                        mFeNumCer = darOpe.GetString(86).Trim()
                    Catch ex As Exception
                        mFeNumCer = ""
                    End Try

                    Try
                        mFeCadCer = darOpe.GetString(87).Trim()
                    Catch ex As Exception
                        mFeCadCer = ""
                    End Try

                    Try
                        mFeNumApr = darOpe.GetString(88).Trim()
                    Catch ex As Exception
                        mFeNumApr = ""
                    End Try

                    Try
                        mFeAnoApr = darOpe.GetString(89).Trim()
                    Catch ex As Exception
                        mFeAnoApr = ""
                    End Try

                    Try
                        modNum = darOpe.GetString(90).Trim()
                    Catch ex As Exception
                        modNum = ""

                    End Try

                    Try
                        ' This reads the same column 91 as modCp above.
                        modCodPos = darOpe.GetString(91).Trim()
                    Catch ex As Exception
                        modCodPos = ""
                    End Try

                    Try
                        modMun = darOpe.GetString(92).Trim()
                    Catch ex As Exception
                        modMun = ""
                    End Try

                    Try
                        ' strCveCiu is the key that Leer_Ciudad queries by, so it must be assigned
                        ' before the call. Leer_Ciudad overwrites modCiu, which was read from
                        ' column 11 earlier.
                        strCveCiu = darOpe.GetString(93).Trim()
                        modCveCiu = strCveCiu
                        Leer_Ciudad()
                    Catch ex As Exception

                        ' This runs when column 93 cannot be read or when an error escapes
                        ' Leer_Ciudad. It clears the city, state and country fields so they do not
                        ' keep values from another city.
                        strCveCiu = ""
                        modCiu = ""

                        modEdo = ""
                        modPai = ""
                    End Try

                    Try
                        mSvrSmtp = darOpe.GetString(94).Trim()
                    Catch ex As Exception
                        ' Each SMTP setting has its own fallback: this server name, "0" for
                        ' mSegSmtp and "587" for mPtoSmtp. All of them are kept as strings.
                        mSvrSmtp = "smtp.live.com"
                    End Try

                    Try
                        mCveSmtp = darOpe.GetString(95).Trim()
                    Catch ex As Exception
                        mCveSmtp = ""
                    End Try

                    Try
                        mSegSmtp = darOpe.GetString(96).Trim()
                    Catch ex As Exception
                        mSegSmtp = "0"
                    End Try

                    Try
                        mPtoSmtp = darOpe.GetString(97).Trim()
                    Catch ex As Exception
                        mPtoSmtp = "587"
                    End Try

                    Try
                        mDeEmi = darOpe.GetString(98).Trim()
                    Catch ex As Exception
                        mDeEmi = ""
                    End Try

                    Try
                        mPswEmi = darOpe.GetString(99).Trim()

                    Catch ex As Exception
                        mPswEmi = ""
                    End Try

                    Try
                        mAsuEmi = darOpe.GetString(100).Trim()

                    Catch ex As Exception
                        mAsuEmi = ""
                    End Try


                    Try
                        mMsgEmi = darOpe.GetString(101).Trim()
                    Catch ex As Exception
                        mMsgEmi = ""
                    End Try

                    Try
                        mCopia = darOpe.GetString(102).Trim()

                    Catch ex As Exception
                        mCopia = ""
                    End Try

                    Try
                        ' The four decimal rates default to 16, 11, 0 and 0 when their column is
                        ' NULL or not a decimal.
                        mIva0 = darOpe.GetDecimal(103)
                    Catch ex As Exception
                        mIva0 = 16.0
                    End Try

                    Try
                        mIva1 = darOpe.GetDecimal(104)
                    Catch ex As Exception
                        mIva1 = 11.0
                    End Try

                    Try
                        mIva2 = darOpe.GetDecimal(105)
                    Catch ex As Exception
                        mIva2 = 0.0
                    End Try

                    Try
                        mIva3 = darOpe.GetDecimal(106)
                    Catch ex As Exception
                        mIva3 = 0.0
                    End Try

                End If

            End If



        Catch ex As Exception
            ' An error outside the per-field Try blocks, such as a failed connection or query,
            ' stops the reading. Fields filled before the error keep their new values, and the
            ' rest keep their earlier ones.
            MessageBox.Show(ex.Message.ToString(), "Status", MessageBoxButtons.OK, MessageBoxIcon.Error)

        Finally

            'Libera recursos
            cmdOpe.Dispose()
            ' The adapter's command is never executed. It is only disposed here along with the
            ' rest.
            dapOpe.Dispose()
            ' The reader is closed before its connection. The null check covers an error raised
            ' before ExecuteReader assigned darOpe.
            If darOpe IsNot Nothing Then darOpe.Close()
            cnnBDOpe.Close()
            cnnBDOpe.Dispose()

        End Try
    End Sub


    ''' <summary>
    ''' Reads the PolPrm row for strClave from the database given by modstrcnnBDPol. It uses the
    ''' same pattern as Leer_ParametrosOpe: a keyed single-row query, position-based reads with a
    ''' default per field, and cleanup in Finally.
    ''' </summary>
    Private Sub Leer_ParametrosPol()

        Try

            cnnBDPol.ConnectionString = modstrcnnBDPol
            cnnBDPol.Open()
            Me.strPrm = "SELECT * FROM PolPrm WHERE PolPrm_Cve = @Cve"
            Me.cmdPrm = New SqlCommand(strPrm, cnnBDPol)
            ' As in Leer_ParametrosOpe, a Nothing key is sent as an empty string.
            Me.cmdPrm.Parameters.AddWithValue("@Cve", If(strClave, ""))
            Me.dapPrm.SelectCommand = New SqlCommand(strPrm, cnnBDPol)
            Me.dapPrm.SelectCommand.Parameters.AddWithValue("@Cve", If(strClave, ""))
            Me.darPrm = Me.cmdPrm.ExecuteReader()
            ' If no row matches, the four fields below keep their previous values.
            If Me.darPrm.HasRows Then
                If Me.darPrm.Read() Then

                    Try
                        ' Columns 6 and 7 are read as decimals and default to 0 when NULL or of
                        ' another type.
                        mHorSis = darPrm.GetDecimal(6)
                    Catch ex As Exception
                        mHorSis = 0.0
                    End Try

                    Try
                        mHorSop = darPrm.GetDecimal(7)
                    Catch ex As Exception
                        mHorSop = 0.0
                    End Try

                    Try
                        mVecPol = darPrm.GetString(10)
                    Catch ex As Exception
                        ' The default is 100 "0" characters, which keeps the string non-empty when
                        ' the column is NULL.
                        mVecPol = StrDup(100, "0")
                    End Try

                    Try
                        ' Only this value is trimmed. Column 10 above is kept exactly as stored.
                        meMailLicSol = Me.darPrm.GetString(13).Trim()
                    Catch ex As Exception
                        meMailLicSol = ""
                    End Try

                End If
            End If

        Catch ex As Exception
            ' Shows the error with no caption or icon, unlike Leer_ParametrosOpe.
            MessageBox.Show(ex.Message.ToString())
        Finally
            'Libera recursos
            Me.cmdPrm.Dispose()
            Me.dapPrm.Dispose()
            ' The reader is closed before the connection is closed and disposed.
            If Me.darPrm IsNot Nothing Then Me.darPrm.Close()
            Me.cnnBDPol.Close()
            Me.cnnBDPol.Dispose()
        End Try
    End Sub


    ''' <summary>
    ''' Looks up the OpeCiu row whose key equals strCveCiu and fills modCiu, modEdo and modPai from
    ''' columns 1 to 3. It sets bolExisteRegistro to True only when that row exists. It is called
    ''' from inside Leer_ParametrosOpe while that method's reader is still open.
    ''' </summary>
    Private Sub Leer_Ciudad()

        Try

            ' The flag is cleared first, so a missing city row leaves it False even though
            ' Leer_ParametrosOpe had already set it to True.
            bolExisteRegistro = False
            ' This uses the same connection string as the OpePrm read but a separate connection
            ' object. The caller's connection is still busy with its open reader and cannot run a
            ' second command at the same time.
            Me.cnnBDOpeCiu.ConnectionString = modstrcnnBDOpe
            Me.cnnBDOpeCiu.Open()
            Me.strCiudades = "SELECT * FROM OpeCiu WHERE OpeCiu_Cve = @Cve"
            Me.cmdCiudades = New SqlCommand(strCiudades, cnnBDOpeCiu)
            ' A Nothing city key is sent as an empty string, which matches a row only if OpeCiu
            ' holds an empty key.
            Me.cmdCiudades.Parameters.AddWithValue("@Cve", If(strCveCiu, ""))
            Me.dapCiudades.SelectCommand = New SqlCommand(strCiudades, cnnBDOpeCiu)
            Me.dapCiudades.SelectCommand.Parameters.AddWithValue("@Cve", If(strCveCiu, ""))
            Me.darCiudades = Me.cmdCiudades.ExecuteReader()
            ' When no city row matches, modCiu, modEdo and modPai are left unchanged. modCiu then
            ' keeps the value read from column 11 of OpePrm.
            If Me.darCiudades.HasRows Then
                If Me.darCiudades.Read() Then
                    Try
                        ' Column 1 replaces the city name that Leer_ParametrosOpe read from OpePrm
                        ' column 11.
                        modCiu = Me.darCiudades.GetString(1).Trim()
                    Catch ex As Exception
                        modCiu = ""
                    End Try


                    Try
                        modEdo = Me.darCiudades.GetString(2).Trim()
                    Catch ex As Exception
                        modEdo = ""
                    End Try

                    Try
                        modPai = Me.darCiudades.GetString(3).Trim()
                    Catch ex As Exception
                        modPai = ""
                    End Try

                    ' This is reached only after a row was read, even if some of the three columns
                    ' fell back to empty strings.
                    bolExisteRegistro = True
                End If
            End If

        Catch ex As Exception
            ' Errors are shown here and not rethrown, so the caller's catch for the city block
            ' does not run for a failed query.
            MessageBox.Show(ex.Message.ToString())
        Finally
            'Libera recursos
            Me.cmdCiudades.Dispose()
            Me.dapCiudades.Dispose()
            ' The reader is closed before its connection, and the null check covers a failure
            ' before ExecuteReader.
            If Me.darCiudades IsNot Nothing Then Me.darCiudades.Close()
            Me.cnnBDOpeCiu.Close()
            Me.cnnBDOpeCiu.Dispose()
        End Try

    End Sub


End Class
