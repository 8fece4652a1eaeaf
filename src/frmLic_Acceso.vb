Imports System.Data.SqlClient

Partial Public Class frmLic_Acceso
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' This connection is opened, closed and disposed within btnAceptar_Click, which sets its
    ''' connection string just before opening it.
    ''' </summary>
    Dim cnnBDSEG As New SqlConnection 'conexión a la base de datos

    Private Sub frmLic_Acceso_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Sin entrar, modPassword queda en False y el menú principal cierra el sistema.
        modPassword = False
        txtUsuario.Text = ""
        txtPassword.Text = ""
        txtUsuario.Focus()
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click

        ' The user key is trimmed, but the password is checked exactly as typed, so leading or
        ' trailing spaces are part of it.
        If txtUsuario.Text.Trim = "" Then
            MessageBox.Show("Capture su clave de usuario.", "Acceso", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtUsuario.Focus()
            Exit Sub
        End If
        If txtPassword.Text = "" Then
            MessageBox.Show("Capture su contraseña.", "Acceso", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtPassword.Focus()
            Exit Sub
        End If

        ' Sólo los usuarios activos pueden entrar.
        Dim strNombre As String = Nothing
        Try
            cnnBDSEG.ConnectionString = modstrCnnBDSEG
            cnnBDSEG.Open()
            ' One query checks key, password and active status together. ExecuteScalar returns the
            ' first column of the first matching row, or Nothing when no row matches.
            Dim cmdUsuario As New SqlCommand("SELECT SegUsuarios_NombreUsuario FROM SegUsuarios WHERE SegUsuarios_ClaveUsuario = @Usu AND SegUsuarios_Password = @Psw AND SegUsuarios_StatusActivo = 1", cnnBDSEG)
            cmdUsuario.Parameters.AddWithValue("@Usu", txtUsuario.Text.Trim)
            cmdUsuario.Parameters.AddWithValue("@Psw", txtPassword.Text)
            Dim objNombre As Object = cmdUsuario.ExecuteScalar()
            ' A matching row with a null name still counts as found, because DBNull converts to an
            ' empty string.
            If objNombre IsNot Nothing Then strNombre = objNombre.ToString.Trim
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Acceso", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Exit Sub inside Catch still runs Finally, so the connection is closed and
            ' modPassword stays False.
            Exit Sub
        Finally
            cnnBDSEG.Close()
            cnnBDSEG.Dispose()
        End Try

        If strNombre Is Nothing Then
            MessageBox.Show("Clave de usuario o contraseña incorrecta.", "Acceso", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPassword.Text = ""
            txtPassword.Focus()
            Exit Sub
        End If

        ' Sets the globals the rest of the program reads. modClaveUsuarioAcceso is the user that
        ' Registra_seguridad logs, and modPassword True tells the caller the login succeeded.
        modClaveUsuario = txtUsuario.Text.Trim
        modClaveUsuarioAcceso = modClaveUsuario
        modNombreUsuarioAcceso = strNombre
        modPassword = True
        Me.Close()

    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        ' Closing here leaves modPassword False, as Load set it.
        Me.Close()
    End Sub

End Class
