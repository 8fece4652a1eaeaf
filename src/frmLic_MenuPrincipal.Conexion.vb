' Partial class code for the main menu form that enables or disables menu items from a string of
' flags, builds the SQL Server connection strings for the BDSeg, BDPol, operational and BDAut
' databases, and tests whether the BDSeg and operational connections can open. Carga_controles
' fills ctrlMenu, which Autoriza_Opciones then reads. Define_conexion calls Asigna_modCnx to set
' the connection mode before it picks the BDAut server, and the test functions use the strings it
' builds.
Imports System.Data.SqlClient

Partial Public Class frmLic_MenuPrincipal
    Inherits System.Windows.Forms.Form

#Region "Declaraciones"

#End Region

#Region "Rutinas Generales"

    ''' <summary>
    ''' Character intJ of strVectorOpciones controls ctrlMenu(intJ); for example, "101" enables
    ''' items 1 and 3 and disables item 2. A position past the end of the string gives an empty Mid
    ''' result, so that item is disabled.
    ''' </summary>
    Private Sub Autoriza_Opciones()

        For intJ = 1 To intMaxOpc
            If Mid(Me.strVectorOpciones, intJ, 1) = "1" Then
                Me.ctrlMenu(intJ).Enabled = True
            Else
                Me.ctrlMenu(intJ).Enabled = False
            End If
        Next

    End Sub

    ''' <summary>
    ''' Success is returned as an empty string and failure as the exception message. The Finally
    ''' block closes and disposes the connection either way, unless it was already open on entry.
    ''' </summary>
    Public Function PruebaConexion_BDSeg(Optional ByVal UserName As String = "", Optional ByVal Password As String = "", Optional ByVal DataSource As String = "") As String

        If Me.cnnBDSEG.State = ConnectionState.Open Then Return ""

        Try

            Me.cnnBDSEG.ConnectionString = modstrCnnBDSEG
            Me.cnnBDSEG.Open()
            Return ""

        Catch e As Exception
            MessageBox.Show("No puede abrir la Base de Datos " & vbCr & Me.cnnBDSEG.Database & vbCr & "Verifique que esté adjuntada.", "No autorizado...", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Return e.Message
        Finally
            Me.cnnBDSEG.Close()
            Me.cnnBDSEG.Dispose()
        End Try

    End Function

    Public Function PruebaConexion_BDOpe(Optional ByVal UserName As String = "", Optional ByVal Password As String = "", Optional ByVal DataSource As String = "") As String

        If Me.cnnBDOpe.State = ConnectionState.Open Then Return ""

        Try

            Me.cnnBDOpe.ConnectionString = modstrcnnBDOpe
            Me.cnnBDOpe.Open()
            Return ""

        Catch e As Exception
            MessageBox.Show("No puede abrir la Base de Datos " & vbCr & Me.cnnBDOpe.Database & vbCr & "Verifique que esté adjuntada.", "No autorizado...", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Return e.Message
        Finally
            Me.cnnBDOpe.Close()
            Me.cnnBDOpe.Dispose()
        End Try

    End Function

#End Region

#Region "Rutinas Especificas"


    ''' <summary>
    ''' These slots must be filled before Autoriza_Opciones indexes ctrlMenu.
    ''' </summary>
    Private Sub Carga_controles()

        Me.ctrlMenu(1) = Me.mnuRepHojAse
        Me.ctrlMenu(2) = Me.mnuConSeg
        Me.ctrlMenu(3) = Me.mnuBorSeg

    End Sub


    Private Sub Define_conexion()

        Me.claLic.Leer_servidor()

        modstrBDSEG = "BDSeg"
        modstrCnnBDSEG = "Data Source=" & modSvrSql & ";User ID=sa;Password=" & modPswSql & ";Initial Catalog=" & _
                         modstrBDSEG & ";POOLING=FALSE"

        modstrBDPol = "BDPol"

        modstrcnnBDPol = "Data Source=" & modSvrSql & ";User ID=sa;Password=" & modPswSql & ";Initial Catalog=" & _
                         modstrBDPol & ";POOLING=FALSE"

        ' The operational database name depends on the licence and year, so a key K and year Y
        ' give "BDOpe_K_Y".
        modstrBDOpe = "BDOpe_" & modClaveLicencia & "_" & modAno

        modstrcnnBDOpe = "Data Source=" & modSvrSql & ";User ID=sa;Password=" & modPswSql & ";Initial Catalog=" & _
                         modstrBDOpe & ";POOLING=FALSE"

        ' This call must come before the Select below, because the Select reads modCnx, which it
        ' sets.
        Me.Asigna_modCnx()

        modstrBDAut = "BDAut"

        ' In mode 0 no case matches, so strSqlSvr keeps whatever value it already had.
        Select Case modCnx

            Case 1
                strSqlSvr = "SQLSERVER"


            Case 2
                'El SQL para internet ya no esta en la ip numerica, sino que es el DNS
                strSqlSvr = "dbhost.example,1433"

        End Select

        modstrCnnBDAUT = "Data Source=" & strSqlSvr & ";User ID=sa;Password=" & modPswSql & ";Initial Catalog=" & _
                         modstrBDAut & ";POOLING=FALSE"

        Me.sbaPrincipal.Panels(5).Text = strNomSvr
        Me.sbaPrincipal.Panels(6).Text = modSvrSql

    End Sub

    Private Sub Asigna_modCnx()

        ' For example, "010110" gives modCnx 1 and "Red", which leads Define_conexion to set
        ' strSqlSvr to "SQLSERVER". Any code not listed falls back to Local.
        Select Case modAccBD

            Case "010010"
                modCnx = 0
                strNomSvr = "Local"

            Case "010110"
                modCnx = 1
                strNomSvr = "Red"

            Case "011010"
                modCnx = 2
                strNomSvr = "Internet"

            Case Else
                modCnx = 0
                strNomSvr = "Local"

        End Select

    End Sub

    ''' <summary>
    ''' Blank input becomes the literal NULL. Otherwise, single quotes are removed and the result is
    ''' trimmed, so " O'Brien " gives "OBrien".
    ''' </summary>
    Private Function EliminaComillas(ByVal strValor As String) As String

        If strValor.Trim = "" Then

            EliminaComillas = "NULL"

        Else
            EliminaComillas = Replace(strValor, "'", "").Trim

        End If

    End Function

#End Region

End Class
