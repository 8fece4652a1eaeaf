Imports System.Data.SqlClient

Partial Public Class frmLic_ConsultarUsuarios
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

    End Sub

    Dim claExhibeLogo As New claseExhibeLogo

    '********************************************************
    '** Declaración de variables globales del formulario   **
    '********************************************************


    Dim cnnBDSEG As New SqlConnection 'conexión a la base de datos

    Dim dapUsuarios As New SqlDataAdapter 'Aquí se almacenan los registros de usuarios
    Dim dasUsuarios As New DataSet 'Aquí se almacenan los registros de usuarios
    Dim cmdUsuarios As New SqlCommand 'Aquí se almacenan tablas
    Dim strUsuarios As String 'Sentencia que se le quiere mandar ejecutar
    Dim davUsuarios As New DataView 'Almacena un conjunto de datos y es usado como la fuente de datos para la malla de usuarios

    Dim intMensaje As Integer 'Almacena el resultado de un mensaje

    Dim intRenglon As Integer = -1 'Para saber donde está parado el usuario en la malla
    Dim intCol As Integer = -1 'Columna actual
    Dim intColAnt As Integer = -1 'Columna anterior
    Dim strColSort As String 'Columna por la cual se va a ordenar

    ''' <summary>
    ''' One instance is reused. A form closed after ShowDialog is hidden, not disposed, so it can be
    ''' shown again.
    ''' </summary>
    Dim frmImpUsuarios As New frmLic_ImpReportes

    Private Sub frmVip_ConsultarUsuarios_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        claExhibeLogo.clase_ExhibeLogo()        ' 001 Llamada a clase
        PicLogo.Image = claExhibeLogo.clase_imgLogo     ' 001

        'Asigna nombre de empresa al sbar
        sbaPrincipal.Panels(0).Text = modClaveLicencia
        ' Panel order matches the designer: licence, company, user key, user name.
        sbaPrincipal.Panels(1).Text = modNombreEmpresa
        sbaPrincipal.Panels(2).Text = modClaveUsuarioAcceso
        sbaPrincipal.Panels(3).Text = modNombreUsuarioAcceso

        ' Cleared on load, so a caller sees an empty modClave when the form closes without a
        ' selection.
        modClaveUsuario = ""
        modStrFiltro = ""
        modStrSort = ""
        modClave = ""

        'Exhibe el grid
        Call Exhibe_grid()

        'Exhibe tool tips
        Call Tool_tips()

        modStrSort = ""

    End Sub

    Private Sub tlbPrincipal_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbPrincipal.ButtonClick

        ' Indexes follow the button order in the designer: 0 and 2 are separators, 1 is Insertar
        ' and 3 is Imprimir. Reordering the buttons changes which case runs.
        Select Case tlbPrincipal.Buttons.IndexOf(e.Button)

            Case 1

                Try

                    ' With no current row the index is -1, so the lookup throws. The exception is
                    ' swallowed and the form stays open.
                    Call Asigna_campos()
                    Me.Close()


                Catch ex As Exception

                End Try

            Case 3

                Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

                Try
                    ' These are set before ShowDialog, so the report form opens with the current
                    ' view and its sort already in place.
                    modDataView = davUsuarios
                    modRep = 91

                    frmImpUsuarios.ShowDialog()

                    ' The security log entry is written only after the report dialog closes. It is
                    ' skipped if showing the dialog throws.
                    strTipo = "R"
                    strActividad = "Reporte: Catálogo de usuarios"
                    Call Registra_seguridad()

                Catch ex As Exception
                    Exit Try
                End Try

                Cursor.Current = System.Windows.Forms.Cursors.Default

        End Select

    End Sub

    Private Sub grdUsuarios_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdUsuarios.CurrentCellChanged, grdUsuarios.DoubleClick, grdUsuarios.DoubleClick, grdUsuarios.Click
        'Se trata de posicionar en la fila donde se hace click
        If Me.grdUsuarios.CurrentRowIndex <> -1 Then
            Me.grdUsuarios.Select(Me.grdUsuarios.CurrentRowIndex)
        End If
    End Sub

    Private Sub grdUsuarios_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdUsuarios.DoubleClick
        'Validación de fila no vacía
        If Me.grdUsuarios.CurrentRowIndex <> -1 Then
            Call Asigna_campos()
            Me.Close()
        End If
    End Sub

    Private Sub Asigna_campos()
        '***************************************************
        '** Asigna los campos                             **
        '***************************************************

        modClave = davUsuarios(grdUsuarios.CurrentRowIndex).Item("SegUsuarios_ClaveUsuario").ToString.Trim
        ' A null column gives an empty string here, not an error.
        modNol = davUsuarios(grdUsuarios.CurrentRowIndex).Item("SegUsuarios_NombreUsuario").ToString.Trim
        modNoc = davUsuarios(grdUsuarios.CurrentRowIndex).Item("SegUsuarios_NombreCorto").ToString.Trim

    End Sub

    Private Sub Tool_tips()

        '************************************************
        '*** Asigna mensajes de ayuda para los botones **
        '************************************************
        ToolTip1.SetToolTip(grdUsuarios, "Doble click en registro para insertar" & Chr(13) & "Click en columna para ordenar")

    End Sub

    Private Sub Exhibe_grid()
        '********************************************************
        '** Exhibe grid                                        **
        '********************************************************
        Try
            cnnBDSEG.ConnectionString = modstrCnnBDSEG   ' 099 Agregado por migración a framework 2.0
            cnnBDSEG.Open()
            strUsuarios = "SELECT * FROM SegUsuarios "


            dapUsuarios = New SqlDataAdapter(strUsuarios, cnnBDSEG)
            dasUsuarios = New DataSet
            dapUsuarios.Fill(dasUsuarios, "SegUsuarios")

            If dasUsuarios Is Nothing = False Then
                grdUsuarios.DataSource = dasUsuarios.Tables("SegUsuarios")

                ' The grid is bound to this table, so it shows the table's DefaultView. Sorting by
                ' a column header sorts this same view, which keeps grid row numbers aligned with
                ' davUsuarios rows.
                davUsuarios = dasUsuarios.Tables("SegUsuarios").DefaultView

                If Me.grdUsuarios.CurrentRowIndex <> -1 Then
                    Me.grdUsuarios.Select(0)
                End If
            End If

        Catch ex As Exception
            MessageBox.Show("Error al exhibir grid:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapUsuarios.Dispose()
            dasUsuarios.Dispose()
            cnnBDSEG.Close()
            cnnBDSEG.Dispose()

        End Try

    End Sub

End Class
