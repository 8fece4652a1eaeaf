Imports System.Data.SqlClient
Imports System.IO
Imports System.Net.Mail
Imports CrystalDecisions.Shared

Partial Public Class frmLic_MenuPrincipal
    Inherits System.Windows.Forms.Form

#Region "Solicitud de licencia"

    ' Con póliza vigente la solicitud va sin costo; sin ella va sólo si el asesor acepta cobrar
    ' las horas de servicio de sistemas (mHorSis de PolPrm).
    Private Function Valida_Poliza() As Boolean
        ' The cost is reset to zero on every call. It becomes mHorSis only when the user answers
        ' Yes below, and Grabar then saves it as @Cto while Enviar_Correo passes it as Costo.
        decCtoAse = 0
        ' With no client chosen this still returns True. Validar_Grabar is what flags the missing
        ' client.
        If lblNumCli.Text = "" Or lblMsg.Text = "POLIZA VIGENTE" Then Return True
        Respuesta = MessageBox.Show("El cliente no tiene póliza vigente (" & lblMsg.Text & ")." & Chr(13) & "La solicitud tiene un costo de " & mHorSis.ToString & " horas de servicio." & Chr(13) & "¿Desea continuar?", "Póliza", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        ' The box only offers Yes and No. On No the request stops and decCtoAse stays 0.
        If Respuesta <> DialogResult.Yes Then Return False
        decCtoAse = mHorSis
        Return True
    End Function

    ' Marca con ErrorProv cada dato vacío o incorrecto de la solicitud.
    Private Function Validar_Grabar() As Boolean
        ' Earlier marks are cleared, so the check at the end only sees errors from this run.
        ErrorProv.Clear()
        ' strSftSol gets one character per ctrlSis slot that holds a control. Empty slots are
        ' skipped. For example, three controls with the first and third checked give "101".
        strSftSol = ""
        For intJ = 0 To intMaxSistemas
            If ctrlSis(intJ) IsNot Nothing Then strSftSol = strSftSol & If(ctrlSis(intJ).Checked, "1", "0")
        Next
        If lblNumCli.Text = "" Then ErrorProv.SetError(lblNumCli, "Seleccione el cliente")
        ' The value must be exactly six characters long and numeric. "004512" passes, while
        ' "45123" fails on length.
        If Len(txtLicZalvirio.Text) <> 6 Or Not IsNumeric(txtLicZalvirio.Text) Then ErrorProv.SetError(txtLicZalvirio, "Capture la licencia a seis dígitos")
        If Len(txtLicPc.Text) <> 6 Or Not IsNumeric(txtLicPc.Text) Then ErrorProv.SetError(txtLicPc, "Capture la licencia de la pc a seis dígitos")
        If txtDesAse.Text.Trim = "" Then ErrorProv.SetError(txtDesAse, "Describa la solicitud")
        ' InStr returns 0 when strSftSol has no "1", meaning no system is checked. The error is
        ' attached to Label2.
        If InStr(strSftSol, "1") = 0 Then ErrorProv.SetError(Label2, "Seleccione el software de la licencia")
        ' Only these five controls are checked. Any non-empty error text on them makes the request
        ' invalid.
        For Each ctl As Control In New Control() {lblNumCli, txtLicZalvirio, txtLicPc, txtDesAse, Label2}
            If ErrorProv.GetError(ctl) <> "" Then Return False
        Next
        Return True
    End Function

    ' Graba la solicitud bajo el folio de lblFolio y avanza el folio.
    Private Sub Grabar()
        ' strHorAse is also printed as Hora by Enviar_Correo, so it is only set once Grabar has
        ' run.
        strHorAse = Format(Now, "HH:mm:ss")
        ' Internet gives "2", network gives "1", and anything else gives "0".
        strCnx = If(radInt.Checked, "2", If(radRed.Checked, "1", "0"))
        Try
            ' The connection string is set on every call, before Open.
            cnnBDFolio.ConnectionString = modstrcnnBDPol
            cnnBDFolio.Open()
            cmdDatos = New SqlCommand("INSERT INTO PolSolLic (PolSolLic_Folio, PolSolLic_Fecha, PolSolLic_Hora, PolSolLic_Tiempo, PolSolLic_NumAse, PolSolLic_NomAse, PolSolLic_NumCli, PolSolLic_NomFis, PolSolLic_NomCom, " & _
                                      "PolSolLic_LicZalvirio, PolSolLic_LicPc, PolSolLic_Descripcion, PolSolLic_Software, PolSolLic_Cnx, PolSolLic_Costo) VALUES (@Fol, @Fec, @Hor, @Tie, @NumAse, @NomAse, @NumCli, @NomFis, @NomCom, @LicZal, @LicPc, @Des, @Sft, @Cnx, @Cto)", cnnBDFolio)
            cmdDatos.Parameters.AddWithValue("@Fol", lblFolio.Text)
            cmdDatos.Parameters.AddWithValue("@Fec", dtpFecSol.Value.Date)
            cmdDatos.Parameters.AddWithValue("@Hor", strHorAse)
            ' If strTieAse is Nothing, "00:00:00" is stored instead.
            cmdDatos.Parameters.AddWithValue("@Tie", If(strTieAse, "00:00:00"))
            cmdDatos.Parameters.AddWithValue("@NumAse", lblNumAse.Text)
            cmdDatos.Parameters.AddWithValue("@NomAse", lblNomAse.Text)
            cmdDatos.Parameters.AddWithValue("@NumCli", lblNumCli.Text)
            cmdDatos.Parameters.AddWithValue("@NomFis", lblNomFis.Text)
            cmdDatos.Parameters.AddWithValue("@NomCom", lblNomCom.Text)
            cmdDatos.Parameters.AddWithValue("@LicZal", txtLicZalvirio.Text)
            cmdDatos.Parameters.AddWithValue("@LicPc", txtLicPc.Text)
            cmdDatos.Parameters.AddWithValue("@Des", txtDesAse.Text.Trim)
            cmdDatos.Parameters.AddWithValue("@Sft", strSftSol)
            cmdDatos.Parameters.AddWithValue("@Cnx", strCnx)
            cmdDatos.Parameters.AddWithValue("@Cto", decCtoAse)
            cmdDatos.ExecuteNonQuery()
            ' The insert and this update run without a transaction. If CInt fails on a non-numeric
            ' folio, the request row is already saved and only the folio is left unchanged.
            cmdFolio = New SqlCommand("UPDATE PolFolios SET PolFolios_Folio = @Fol WHERE PolFolios_Cve = @Cve", cnnBDFolio)
            cmdFolio.Parameters.AddWithValue("@Fol", CInt(lblFolio.Text))
            cmdFolio.Parameters.AddWithValue("@Cve", strClave)
            ' Zero rows updated means strClave has no row yet. The same command, with @Cve and
            ' @Fol still attached, is reused to insert it.
            If cmdFolio.ExecuteNonQuery() = 0 Then
                cmdFolio.CommandText = "INSERT INTO PolFolios (PolFolios_Cve, PolFolios_Folio) VALUES (@Cve, @Fol)"
                cmdFolio.ExecuteNonQuery()
            End If
        Catch ex As Exception
            ' Grabar returns nothing, so a failure is reported only in this message box.
            MessageBox.Show(ex.Message.ToString, "Error al grabar", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' This runs on success and on error alike.
            cnnBDFolio.Close()
            cnnBDFolio.Dispose()
        End Try
    End Sub

    ' Imprime la solicitud (cyrSolLic) a un PDF con el nombre del folio en mPathPdf y la envía por
    ' correo a meMailLicSol y a los correos del cliente.
    Private Sub Enviar_Correo()
        Dim cyrSol As New cyrSolLic
        strSft = ""
        For intJ = 0 To intMaxSistemas
            ' Mid is 1-based, so position intJ+1 of strVecVta belongs to ctrlSis(intJ). A checked
            ' control with text "A" whose position is not "1" adds "A (demo) ".
            If ctrlSis(intJ) IsNot Nothing AndAlso ctrlSis(intJ).Checked Then strSft = strSft & ctrlSis(intJ).Text & If(Mid(strVecVta, intJ + 1, 1) = "1", "", " (demo)") & " "
        Next
        ' Label7's text is printed only when at least one checked system is a demo.
        strMensaje = If(InStr(strSft, "(demo)") > 0, Label7.Text, "")
        Dim objValores() As Object = {modNombreEmpresa, lblFolio.Text, lblNumAse.Text & " " & lblNomAse.Text, lblNumCli.Text & " " & lblNomFis.Text, lblNomCom.Text, strSft.Trim, _
                                      txtLicZalvirio.Text & " - " & txtLicPc.Text, txtDesAse.Text.Trim, dtpFecSol.Value.ToShortDateString, strHorAse, strTieAse, strMensaje, _
                                      decCtoAse, lblMsg.Text, meMailLicSol}
        ' Values and names are paired by index, 15 each. The loop runs over strNombres.Length, so
        ' both arrays must keep the same length and order.
        Dim strNombres() As String = {"NombreEmpresa", "Folio", "Asesor", "Fiscal", "Comercial", "Sistema", "Solicitante", "Descripcion", "Fecha", "Hora", "Tiempo", "Mensaje", "Costo", "Mensaje2", "Mail"}
        For intJ = 0 To strNombres.Length - 1
            cyrSol.SetParameterValue(strNombres(intJ), objValores(intJ))
        Next
        ' mPathPdf is joined directly to the folio, so it must end in a separator. For example,
        ' "Pdf\" with folio 125 gives "Pdf\125.pdf".
        strPdf = mPathPdf & lblFolio.Text & ".pdf"
        frmEnviando.Show()
        ' DoEvents lets frmEnviando paint before the export and the SMTP send block the thread.
        Application.DoEvents()
        Try
            Directory.CreateDirectory(mPathPdf)
            cyrSol.ExportToDisk(ExportFormatType.PortableDocFormat, strPdf)
            Dim msgCorreo As New MailMessage()
            msgCorreo.From = New MailAddress(mDeEmi)
            msgCorreo.To.Add(meMailLicSol)
            ' The client's two addresses and mCopia go as copies. Empty ones are skipped.
            For Each strCorreo As String In New String() {strEmail1, strEmail2, mCopia}
                If strCorreo <> "" Then msgCorreo.CC.Add(strCorreo)
            Next
            msgCorreo.Subject = mAsuEmi & " " & lblFolio.Text & " " & lblNomFis.Text
            msgCorreo.Body = mMsgEmi
            msgCorreo.Attachments.Add(New Attachment(strPdf))
            ' Val reads the leading number of mPtoSmtp, so "587" becomes 587.
            Dim smtCorreo As New SmtpClient(mSvrSmtp, CInt(Val(mPtoSmtp)))
            smtCorreo.EnableSsl = (mSegSmtp = "1")
            ' Credentials are set only when an SMTP user is configured.
            If mCveSmtp <> "" Then smtCorreo.Credentials = New Net.NetworkCredential(mCveSmtp, mPswEmi)
            smtCorreo.Send(msgCorreo)
            msgCorreo.Dispose()
        Catch ex As Exception
            MessageBox.Show("No se pudo enviar la solicitud por correo; quedó grabada." & Chr(13) & ex.Message, "Correo", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' frmEnviando is hidden and the report closed whether the send worked or not.
            frmEnviando.Hide()
            cyrSol.Close()
        End Try
    End Sub

#End Region

End Class
