Imports System.Data.SqlClient

Partial Public Class frmLic_MenuPrincipal
    Inherits System.Windows.Forms.Form

#Region "Clientes"

    ' Lista los clientes en grdCli ("tabCli"); strFiltro, cuando lo hay, es la búsqueda por
    ' aproximación sobre el nombre fiscal o el comercial (strFilNom).
    Private Sub Exhibe_Cli()
        ' The shared cnnBDOpeCli gets its connection string again on each call because Finally
        ' disposes it, as in the other readers below.
        Try
            cnnBDOpeCli.ConnectionString = modstrcnnBDOpe
            cnnBDOpeCli.Open()
            ' The LEFT JOIN keeps clients whose city code has no match in OpeCiu, and COALESCE
            ' shows them with an empty city. The aliases aCve to aZon are the column names that
            ' the grid and Label11_DoubleClick read.
            strCli = "SELECT c.OpeCli_Cve AS aCve, c.OpeCli_Nom AS aNom, c.OpeCli_NomCom AS aNomCom, COALESCE(u.OpeCiu_Nombre, '') AS aNoc, c.OpeCli_Gpo AS aGpo, c.OpeCli_Zon AS aZon " & _
                     "FROM OpeCli c LEFT JOIN OpeCiu u ON u.OpeCiu_Cve = c.OpeCli_CveCiu"
            cmdCli = New SqlCommand(strCli, cnnBDOpeCli)
            ' In VB an unset filter (Nothing) equals "", so in both cases the WHERE is left out
            ' and every client is listed.
            If strFiltro <> "" Then
                ' strFilNom is concatenated into the SQL rather than passed as a parameter;
                ' Ejecuta_ProcesoCli sets it to OpeCli_Nom or OpeCli_NomCom. The search text
                ' itself goes in @Fil with % on both sides, so "mar" matches any name that
                ' contains it.
                cmdCli.CommandText = strCli & " WHERE c." & strFilNom & " LIKE @Fil"
                cmdCli.Parameters.AddWithValue("@Fil", "%" & strFiltro & "%")
            End If
            ' ORDER BY is appended last so it comes after the optional WHERE.
            cmdCli.CommandText = cmdCli.CommandText & " ORDER BY c.OpeCli_Nom"
            dapCli.SelectCommand = cmdCli
            dasCli = New DataSet
            dapCli.Fill(dasCli, "tabCli")
            datCli = dasCli.Tables("tabCli")
            grdCli.DataSource = datCli
            davCli = datCli.DefaultView
            ' Shows the number of rows returned, for example 0 when the search matches no client.
            lblCli.Text = davCli.Count.ToString
        Catch ex As Exception
            MessageBox.Show("Error al exhibir clientes: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdCli.Dispose()
            dapCli.Dispose()
            cnnBDOpeCli.Close()
            cnnBDOpeCli.Dispose()
        End Try
    End Sub

    ' Iniciar: vuelve a listar los clientes con la búsqueda de txtCli.
    Private Sub Ejecuta_ProcesoCli()
        strFiltro = txtCli.Text.Trim
        ' The checkbox picks which name column the search runs on. The choice takes effect only
        ' when the list is refreshed here.
        strFilNom = If(chkNomCom.Checked, "OpeCli_NomCom", "OpeCli_Nom")
        Exhibe_Cli()
        ' Focus returns to the search box, ready for the next search.
        txtCli.Focus()
    End Sub

    ' Deja la forma lista para una nueva solicitud; el tiempo de la solicitud empieza a contar.
    Private Sub Inicializar_Campos()
        lblNumCli.Text = "" : lblNomFis.Text = "" : lblNomCom.Text = ""
        lblFecCom.Text = "" : lblDias.Text = "" : lblCn.Text = "" : lblSnc.Text = "" : lblPos.Text = "" : lblRem.Text = ""
        ' "SIN POLIZA" is also what Leer_Pol shows when the client has no PolPol row.
        lblPerSis.Text = "" : lblPerSop.Text = "" : lblMsg.Text = "SIN POLIZA" : lblFolio.Text = ""
        chkSis.Checked = False : chkSop.Checked = False : chkPolAct.Checked = False
        txtLicZalvirio.Text = "" : txtLicPc.Text = "" : txtDesAse.Text = ""
        dtpFecSol.Value = Today
        ' Clearing the e-mail addresses and the sale, authorization and trial vectors keeps a
        ' previous client's data out of the new request.
        strEmail1 = "" : strEmail2 = "" : strVecVta = "" : strVecAut = "" : strVecPru = ""
        ' Positions without a checkbox stay Nothing in ctrlSis and are skipped. Crea_controles
        ' fills positions 0 to 47.
        For intJ = 0 To intMaxSistemas
            If ctrlSis(intJ) IsNot Nothing Then
                ctrlSis(intJ).Checked = False
                ' Black undoes the green or red that Leer_VecVta set for the previous client.
                ctrlSta(intJ).ForeColor = Color.Black
            End If
        Next
        grdLic.DataSource = Nothing
        grdLicSol.DataSource = Nothing
        ErrorProv.Clear()
        ' The stopwatch restarts from zero, and Timer1_Tick builds strTieAse from these counters.
        intHora = 0 : intMinuto = 0 : intSegundo = 0 : intMilisegundo = 0
        Timer1.Enabled = True
    End Sub

    Private Sub ActivarInactivar_controles(ByVal bolActivar As Boolean)
        txtLicZalvirio.Enabled = bolActivar
        txtLicPc.Enabled = bolActivar
        txtDesAse.Enabled = bolActivar
        dtpFecSol.Enabled = bolActivar
        radLoc.Enabled = bolActivar : radRed.Enabled = bolActivar : radInt.Enabled = bolActivar
        For intJ = 0 To intMaxSistemas
            ' Skips empty positions the same way Inicializar_Campos does.
            If ctrlSis(intJ) IsNot Nothing Then ctrlSis(intJ).Enabled = bolActivar
        Next
    End Sub

    ' Cada casilla de software ocupa una posición (base 0) de los vectores de autorizaciones,
    ' pruebas y ventas.
    Private Sub Crea_controles()
        ' The array order fixes each product's position. chkCnt is position 0, which is character
        ' 1 of each vector; chkBak, the 48th, is position 47, character 48. Inserting a checkbox
        ' in the middle shifts every later position.
        Dim chkSft() As CheckBox = {chkCnt, chkChp, chkCxc, chkCxp, chkCba, chkNom, chkAct, chkAfi, chkSeg, chkEys, chkDot, chkIdeDep, _
                                    chkPru, chkCom, chkInv, chkIar, chkAnr, chkFac, chkOrd, chkPdp, chkPre, chkAud, chkFel, chkPdr, _
                                    chkPol, chkTel, chkVen, chkLic, chkSol, chkPos, chkAnv, chkVip, chkRfc, chkCer, chkCsd, chkBra, _
                                    chkWeb, chkCnr, chkAvt, chkBkz, chkKio, chkPro, chkLis, chkPdv, chkRec, chkCrt, chkAjr, chkBak}
        For intJ = 0 To chkSft.Length - 1
            ' One checkbox fills the same slot of all three arrays, so its check state, its color
            ' and any use of ctrlFec all refer to one control. Each array needs at least 48 slots.
            ctrlSis(intJ) = chkSft(intJ)
            ctrlSta(intJ) = chkSft(intJ)
            ctrlFec(intJ) = chkSft(intJ)
        Next
    End Sub

    ' Datos del cliente elegido: correos, ciudad, grupo y zona.
    Private Sub Leer_Cli()
        Try
            cnnBDOpeCli.ConnectionString = modstrcnnBDOpe
            cnnBDOpeCli.Open()
            cmdCli = New SqlCommand("SELECT * FROM OpeCli WHERE OpeCli_Cve = @Cve", cnnBDOpeCli)
            ' The client key comes from lblNumCli, so the label must already hold the chosen
            ' client.
            cmdCli.Parameters.AddWithValue("@Cve", lblNumCli.Text)
            darCli = cmdCli.ExecuteReader()
            ' Without a row, these fields keep their previous values. Inicializar_Campos clears
            ' the e-mails but not the others.
            If darCli.Read() Then
                strNumCli = darCli("OpeCli_Cve").ToString.Trim
                strNomFis = darCli("OpeCli_Nom").ToString.Trim
                strNomCom = darCli("OpeCli_NomCom").ToString.Trim
                strCveGpo = darCli("OpeCli_Gpo").ToString.Trim
                strCveZon = darCli("OpeCli_Zon").ToString.Trim
                strEmail1 = darCli("OpeCli_eMail1").ToString.Trim
                strEmail2 = darCli("OpeCli_eMail2").ToString.Trim
            End If
            darCli.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Status", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdCli.Dispose()
            cnnBDOpeCli.Close()
            cnnBDOpeCli.Dispose()
        End Try
    End Sub

    ' Pólizas de sistemas y soporte del cliente (PolPol de BDPol) con sus periodos.
    Private Sub Leer_Pol()
        ' These defaults apply when the client has no PolPol row or the query fails: unchecked
        ' policy boxes and empty periods.
        strChkPolSis = "0" : strChkPolSop = "0" : strChkPolAct = "0" : strPerSis = "" : strPerSop = ""
        Try
            cnnBDPolPol.ConnectionString = modstrcnnBDPol
            cnnBDPolPol.Open()
            strPol = "SELECT * FROM PolPol WHERE PolPol_NumCli = @Cli"
            cmdPol = New SqlCommand(strPol, cnnBDPolPol)
            cmdPol.Parameters.AddWithValue("@Cli", lblNumCli.Text)
            darPol = cmdPol.ExecuteReader()
            ' Only the first row for the client is read.
            If darPol.Read() Then
                strChkPolSis = darPol("PolPol_Sis").ToString
                strChkPolSop = darPol("PolPol_Sop").ToString
                strChkPolAct = darPol("PolPol_Act").ToString
                ' A period is shown only when its end date is not null, as start and end dates in
                ' the machine's short date format.
                If Not IsDBNull(darPol("PolPol_FecFinSis")) Then strPerSis = CDate(darPol("PolPol_FecIniSis")).ToShortDateString & " - " & CDate(darPol("PolPol_FecFinSis")).ToShortDateString
                If Not IsDBNull(darPol("PolPol_FecFinSop")) Then strPerSop = CDate(darPol("PolPol_FecIniSop")).ToShortDateString & " - " & CDate(darPol("PolPol_FecFinSop")).ToShortDateString
                ' AndAlso keeps CDate from running on a null end date. The policy is current when
                ' either flag is "1" with an end date of today or later. A systems flag "1" ending
                ' today gives POLIZA VIGENTE; ending yesterday, with support "0", it gives POLIZA
                ' VENCIDA.
                Dim bolVigente As Boolean = (strChkPolSis = "1" And Not IsDBNull(darPol("PolPol_FecFinSis")) AndAlso CDate(darPol("PolPol_FecFinSis")) >= Today) Or _
                                    (strChkPolSop = "1" And Not IsDBNull(darPol("PolPol_FecFinSop")) AndAlso CDate(darPol("PolPol_FecFinSop")) >= Today)
                lblMsg.Text = If(bolVigente, "POLIZA VIGENTE", "POLIZA VENCIDA")
            Else
                lblMsg.Text = "SIN POLIZA"
            End If
            darPol.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Status", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdPol.Dispose()
            cnnBDPolPol.Close()
            cnnBDPolPol.Dispose()
        End Try
        ' This runs after Finally, so the boxes and labels update even when the query failed,
        ' using the defaults.
        chkSis.Checked = (strChkPolSis = "1")
        chkSop.Checked = (strChkPolSop = "1")
        chkPolAct.Checked = (strChkPolAct = "1")
        lblPerSis.Text = strPerSis
        lblPerSop.Text = strPerSop
    End Sub

    ' Siguiente folio libre (PolFolios de BDPol), a ocho dígitos.
    Private Sub Asigna_Folio()
        Try
            cnnBDFolio.ConnectionString = modstrcnnBDPol
            cnnBDFolio.Open()
            cmdFolio = New SqlCommand("SELECT PolFolios_Folio FROM PolFolios WHERE PolFolios_Cve = @Cve", cnnBDFolio)
            cmdFolio.Parameters.AddWithValue("@Cve", strClave)
            ' ExecuteScalar gives Nothing when strClave has no row, and If turns that into 0, so
            ' the folio starts at 1. A stored 123 becomes 124, shown as 00000124. A null stored
            ' folio also gives 1, because DBNull prints as empty and Val of "" is 0.
            intFolio = CInt(Val(If(cmdFolio.ExecuteScalar(), 0).ToString)) + 1
            ' Eight digits is only a minimum width; folios above 99999999 print in full.
            lblFolio.Text = Format(intFolio, "00000000")
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Status", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdFolio.Dispose()
            cnnBDFolio.Close()
            cnnBDFolio.Dispose()
        End Try
    End Sub

    ' Licencias autorizadas del cliente (vwLics de BDAut) en grdLic ("tblLic").
    Private Sub Exhibe_Lics()
        Try
            cnnBDAUTLics.ConnectionString = modstrCnnBDAUT
            cnnBDAUTLics.Open()
            ' Returns the licenses with key strCveLics, ordered by pc license (aLpc).
            dapLic.SelectCommand = New SqlCommand("SELECT aSta, aLic, aLpc, aFec, aDias, aTxt FROM vwLics WHERE aLic = @Lic ORDER BY aLpc", cnnBDAUTLics)
            dapLic.SelectCommand.Parameters.AddWithValue("@Lic", strCveLics)
            dasLic = New DataSet
            dapLic.Fill(dasLic, "tblLic")
            datLic = dasLic.Tables("tblLic")
            grdLic.DataSource = datLic
            davLic = datLic.DefaultView
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Status", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapLic.Dispose()
            cnnBDAUTLics.Close()
            cnnBDAUTLics.Dispose()
        End Try
    End Sub

    ' Software que compró el cliente (PolVta de BDPol): verde el adquirido, rojo el que no.
    Private Sub Leer_VecVta()
        ' One "0" per position from 0 to intMaxSistemas, so every later Mid lookup falls inside
        ' the string.
        strVecVta = StrDup(intMaxSistemas + 1, "0")
        Try
            cnnBDPolVta.ConnectionString = modstrcnnBDPol
            cnnBDPolVta.Open()
            cmdVta = New SqlCommand("SELECT PolVta_Pos FROM PolVta WHERE PolVta_NumCli = @Cli", cnnBDPolVta)
            cmdVta.Parameters.AddWithValue("@Cli", lblNumCli.Text)
            darVta = cmdVta.ExecuteReader()
            While darVta.Read()
                intPtr = CInt(darVta(0))
                ' Positions are 0-based and Mid is 1-based, so position 3 sets the fourth
                ' character. Positions outside 0 to intMaxSistemas are ignored, and a repeated
                ' position just sets the same "1" again.
                If intPtr >= 0 And intPtr <= intMaxSistemas Then Mid(strVecVta, intPtr + 1, 1) = "1"
            End While
            darVta.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Status", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdVta.Dispose()
            cnnBDPolVta.Close()
            cnnBDPolVta.Dispose()
        End Try
        For intJ = 0 To intMaxSistemas
            ' This runs even after a failed query; the all-"0" vector then paints every product
            ' red.
            If ctrlSta(intJ) IsNot Nothing Then ctrlSta(intJ).ForeColor = If(Mid(strVecVta, intJ + 1, 1) = "1", Color.Green, Color.Red)
        Next
    End Sub

    ' Marca el software que ya tiene autorizado la licencia del cliente (vector de vwLics).
    Private Sub Asigna_Autorizaciones()
        strAutorizaciones = strVecAut
        For intJ = 0 To intMaxSistemas
            ' An empty strVecAut, as Inicializar_Campos leaves it, leaves the box unchecked. So
            ' does a vector shorter than the position, because Mid past the end yields "".
            If ctrlSis(intJ) IsNot Nothing Then ctrlSis(intJ).Checked = (Mid(strVecAut, intJ + 1, 1) = "1")
        Next
    End Sub

    ' Solicitudes anteriores del cliente en grdLicSol ("tabLicSol").
    Private Sub Exhibe_LicsSol()
        Try
            cnnBDPol.ConnectionString = modstrcnnBDPol
            cnnBDPol.Open()
            dapSis.SelectCommand = New SqlCommand("SELECT PolSolLic_Folio AS aFol, PolSolLic_Fecha AS aFec, PolSolLic_LicZalvirio AS aLicZalvirio, PolSolLic_LicPc AS aLicPc, " & _
                                                  "PolSolLic_NumAse AS aNumAse, PolSolLic_NomAse AS aNomAse, PolSolLic_Descripcion AS aDes FROM PolSolLic WHERE PolSolLic_NumCli = @Cli ORDER BY PolSolLic_Folio DESC", cnnBDPol)
            ' Filtered by strCveCli, not lblNumCli, and ordered with the newest folio first.
            dapSis.SelectCommand.Parameters.AddWithValue("@Cli", strCveCli)
            dasSis = New DataSet
            dapSis.Fill(dasSis, "tabLicSol")
            datSis = dasSis.Tables("tabLicSol")
            grdLicSol.DataSource = datSis
            davSis = datSis.DefaultView
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Status", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapSis.Dispose()
            cnnBDPol.Close()
            cnnBDPol.Dispose()
        End Try
    End Sub

    ' ¿Compró el cliente el sistema strSis? Usa cnnBDPolVta, que abre y cierra quien llama.
    Private Sub Leer_Vta()
        ' The caller must already have cnnBDPolVta open. Unlike Leer_VecVta, this matches the sale
        ' by PolVta_Sis (strSis) rather than by position.
        cmdVta = New SqlCommand("SELECT COUNT(*) FROM PolVta WHERE PolVta_NumCli = @Cli AND PolVta_Sis = @Sis", cnnBDPolVta)
        cmdVta.Parameters.AddWithValue("@Cli", strCveCli)
        cmdVta.Parameters.AddWithValue("@Sis", strSis)
        ' COUNT(*) always returns a row, so the result is never null. Any count above 0 sets
        ' bolExisteRegistro.
        bolExisteRegistro = CInt(cmdVta.ExecuteScalar()) > 0
        cmdVta.Dispose()
    End Sub

    ' Texto entre comillas para una sentencia SQL.
    Private Function PreparaStr(ByVal strValor As String) As String
        ' Single quotes are doubled and the whole value is enclosed in quotes, so it's becomes
        ' 'it''s'.
        Return "'" & Replace(strValor, "'", "''") & "'"
    End Function

    ' Doble clic en "Cliente": elige al cliente 09999.
    Private Sub Label11_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label11.DoubleClick
        ' Searches only the rows now in davCli. If the current search hides client 09999, the
        ' double click does nothing.
        For intI = 0 To davCli.Count - 1
            If davCli(intI)("aCve").ToString.Trim = "09999" Then
                grdCli.CurrentRowIndex = intI
                ' Selects the row and reuses the grid's double-click handler, so the client loads
                ' exactly as on a manual double click.
                grdCli_DoubleClick(grdCli, EventArgs.Empty)
                Exit Sub
            End If
        Next
    End Sub

    ' Cronómetro de la solicitud (Timer1 cada 10 ms): el tiempo que lleva, que se graba con ella.
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Time is counted as ticks times Interval, not read from the clock: at 10 ms, 100 ticks
        ' make one second. Each carry resets the lower counter to 0.
        intMilisegundo = intMilisegundo + Timer1.Interval
        If intMilisegundo >= 1000 Then intMilisegundo = 0 : intSegundo = intSegundo + 1
        If intSegundo >= 60 Then intSegundo = 0 : intMinuto = intMinuto + 1
        If intMinuto >= 60 Then intMinuto = 0 : intHora = intHora + 1
        ' For example, 1 hour, 2 minutes and 5 seconds gives 01:02:05. Hours beyond 99 print with
        ' three digits.
        strTieAse = Format(intHora, "00") & ":" & Format(intMinuto, "00") & ":" & Format(intSegundo, "00")
    End Sub

#End Region

End Class
