Imports System.Data.SqlClient

Module Module1

    '** Registros de archivos del sistema **
    ' Registro del archivo de configuración del servidor (Servidor.dat), de ancho fijo.
    Public Structure RegistroServidor
        <VBFixedString(6)> Dim AccBD As String
        <VBFixedString(30)> Dim SvrSql As String
        <VBFixedString(30)> Dim NomSvrSql As String
        <VBFixedString(30)> Dim Svr As String
        <VBFixedString(4)> Dim ClaveLicencia As String
        <VBFixedString(80)> Dim NombreEmpresa As String
        <VBFixedString(100)> Dim PathLics As String
    End Structure

    ' Registro del archivo de licencia temporal (licencia de prueba).
    Public Structure RegistroTem
        <VBFixedString(4)> Dim ClaveLicencia As String
        <VBFixedString(10)> Dim FechaInicio As String
        <VBFixedString(3)> Dim Dias As String
    End Structure

    '** Conexiones y bases de datos **
    Public modstrBDSEG, modstrCnnBDSEG, modstrBDAut, modstrCnnBDAUT, modstrBDPol, modstrcnnBDPol As String
    Public modstrBDOpe, modstrcnnBDOpe, modstrBDDot, modstrcnnBDDot, modstrBDCxc, modstrcnnBDCxc, modstrBDCnt, modstrcnnBDCnt As String
    Public modSvrSql, modNomSvrSql, modPswSql, modAccBD, mSvr, mPathUrl, mstrUrl, mstrPathSvrSqlSft As String
    Public modCnx As Integer

    '** Licencia, secretos del sistema y acceso **
    Public modClaveLicencia, modNombreEmpresa, modCodigo, modPathLics, modLicPc, mLicPc, mLicAutPc, modCnr, mCod, mCve As String
    Public modAutorizaciones, modAutorizacionesDemo, mSta, modAno, modVectorAnos As String
    Public mPswUsr, mPswDoc, mPswSft, mPswUti, mPswSql, mPswBd, mPswSrv, mPswLic, mFecVal As String
    Public mExisteLicSs, mBolValUtiKeyDoc, modAutorizaLicencia, modAccesoAutorizado, modPassword As Boolean
    ' Número de este sistema dentro de los vectores de años y opciones de seguridad.
    Public modSistema As Integer = 1

    '** Usuario **
    Public modClaveUsuario, modClaveUsuarioAcceso, modNombreUsuarioAcceso, modOpciones As String
    Public modClave, modNol, modNoc, modStrFiltro, modStrSort As String

    '** Reportes **
    Public modRep As Integer
    Public modDataView As DataView

    '** Parámetros de operación (OpePrm) **
    Public modMesOpe, modDom, modCol, modCiu, modEdo, modPai, modRfc, modCp, modMensaje, modRevAut As String
    Public modAlmCom, modAlmVta, modAdu, modCtaIva, modNomCtaIva, modTipo, modCtaComPrv, modNomComPrv, modVecCom As String
    Public modCtaIvaF, modNomCtaIvaF, modTipoF, modCtaComCliF, modNomComCliF, modVecFac, modCtaVta, modCtaVtaNom As String
    Public modLugExp, modMensaje2, modImpNot, modCliPub, modComent, modForFac, modForPre, modForNot, modAge, modCarlin, modLinFac As String
    Public mFeSer, mFeRutSel, mFeSelPsw, mFeRutCer, mFeNumCer, mFeCadCer, mFeNumApr, mFeAnoApr, modNum, modCodPos, modMun, modCveCiu As String
    Public mSvrSmtp, mCveSmtp, mSegSmtp, mPtoSmtp, mDeEmi, mPswEmi, mAsuEmi, mMsgEmi, mCopia As String
    Public modTca, modInteres, mIva0, mIva1, mIva2, mIva3 As Decimal
    Public modintDigFac As Integer

    '** Parámetros de pólizas (PolPrm) **
    Public mHorSis, mHorSop As Decimal
    Public mVecPol, meMailLicSol, mPathPdf As String

    '** Bitácora de seguridad **
    Public strTipo As String
    Public strActividad As String

    ' Registra en la bitácora de seguridad (BDSeg) una entrada, salida o reporte del usuario.
    Public Sub Registra_seguridad()
        Dim cnnBDSEG As New SqlConnection(modstrCnnBDSEG)
        Try
            cnnBDSEG.Open()
            Dim cmdSeg As New SqlCommand("INSERT INTO SegSeguridad (SegSeguridad_ClaveUsuario, SegSeguridad_Sistema, SegSeguridad_Tipo, SegSeguridad_Actividad, SegSeguridad_Fecha, SegSeguridad_Hora) VALUES (@Usu, @Sis, @Tip, @Act, @Fec, @Hor)", cnnBDSEG)
            cmdSeg.Parameters.AddWithValue("@Usu", If(modClaveUsuarioAcceso, ""))
            cmdSeg.Parameters.AddWithValue("@Sis", modSistema)
            cmdSeg.Parameters.AddWithValue("@Tip", If(strTipo, ""))
            cmdSeg.Parameters.AddWithValue("@Act", If(strActividad, ""))
            cmdSeg.Parameters.AddWithValue("@Fec", Today)
            cmdSeg.Parameters.AddWithValue("@Hor", Format(Now, "HH:mm:ss"))
            cmdSeg.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Bitácora de seguridad", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cnnBDSEG.Close()
            cnnBDSEG.Dispose()
        End Try
    End Sub

End Module

' Registro del archivo de licencias (SS<clave>.key descifrado).
Public Structure RegistroLicencia
    <VBFixedString(6)> Dim Licencia As String
    <VBFixedString(80)> Dim NombreFiscal As String
    <VBFixedString(8)> Dim Codigo As String
    <VBFixedString(8)> Dim Clave As String
End Structure

' Registro de la licencia temporal leída por Leer_LicenciaTemporal.
Public Structure LicenciaTemporal
    <VBFixedString(4)> Dim ClaveLicencia As String
    <VBFixedString(10)> Dim FechaInicio As String
    <VBFixedString(3)> Dim Dias As String
End Structure
