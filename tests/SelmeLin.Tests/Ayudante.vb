Imports System.Reflection

' Ayudante de las pruebas: cierra los diálogos modales (MessageBox y formas con ShowDialog) y
' guarda sus textos (de una forma, su título y sus etiquetas), y da acceso a los miembros
' privados de las formas.
Public Module Ayudante

    Public Textos As New List(Of String)
    Private WithEvents tmrDialogos As Timer
    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public

    Public Sub Iniciar_Dialogos()
        Textos.Clear()
        If tmrDialogos Is Nothing Then tmrDialogos = New Timer With {.Interval = 150}
        tmrDialogos.Start()
    End Sub

    Private Sub tmrDialogos_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrDialogos.Tick
        For Each frm As Form In Application.OpenForms.Cast(Of Form).ToList()
            If frm.Modal Then
                Dim fldTexto As FieldInfo = frm.GetType().GetField("msgbox_text", Flags)
                Textos.Add(If(fldTexto Is Nothing, frm.Text & String.Concat(frm.Controls.OfType(Of Label).Select(Function(lbl) vbLf & lbl.Text)), CStr(fldTexto.GetValue(frm))))
                frm.Close()
            End If
        Next
    End Sub

    Public Function Llamar(ByVal obj As Object, ByVal strNombre As String, ParamArray args() As Object) As Object
        Try
            Return obj.GetType().GetMethod(strNombre, Flags).Invoke(obj, args)
        Catch ex As TargetInvocationException
            Throw ex.InnerException
        End Try
    End Function

    Public Function Campo(ByVal obj As Object, ByVal strNombre As String) As Object
        Return obj.GetType().GetField(strNombre, Flags).GetValue(obj)
    End Function

    Public Sub Asignar(ByVal obj As Object, ByVal strNombre As String, ByVal valor As Object)
        obj.GetType().GetField(strNombre, Flags).SetValue(obj, valor)
    End Sub

    ' Construye la forma principal sin su Load (las validaciones de licencia), para probar lo que
    ' corre detrás de ellas.
    Public Function FormaSinInicio() As frmLic_MenuPrincipal
        Dim frm As New frmLic_MenuPrincipal
        RemoveHandler frm.Load, DirectCast([Delegate].CreateDelegate(GetType(EventHandler), frm, "frmPol_MenuPrincipal_Load"), EventHandler)
        Return frm
    End Function

    ' La forma principal como la deja su Load después de las validaciones y el acceso.
    Public Function FormaLista() As frmLic_MenuPrincipal
        Dim frm As frmLic_MenuPrincipal = FormaSinInicio()
        frm.Show()
        For Each strRutina As String In {"Crea_controles", "Inicializar_Campos", "Exhibe_Cli"}
            Llamar(frm, strRutina)
        Next
        Llamar(frm, "ActivarInactivar_controles", False)
        Return frm
    End Function

    ' Un botón de la barra de herramientas de la forma principal.
    Public Sub Pulsar(ByVal frm As frmLic_MenuPrincipal, ByVal intBoton As Integer)
        Llamar(frm, "tbaPrincipal_ButtonClick", frm.tbaPrincipal, New ToolBarButtonClickEventArgs(frm.tbaPrincipal.Buttons(intBoton)))
    End Sub

    ' Botón Iniciar de la barra de herramientas.
    Public Sub Iniciar(ByVal frm As frmLic_MenuPrincipal)
        Pulsar(frm, 2)
    End Sub

    ' Cadena de conexión al stand-in de SQL Server (SQLSERVER en /etc/hosts), como la arma
    ' Define_conexion.
    Public Function Cadena(ByVal strBD As String) As String
        Return "Data Source=SQLSERVER;User ID=sa;Password=x;Initial Catalog=" & strBD & ";POOLING=FALSE"
    End Function

    ' Lo que las validaciones de inicio dejan asignado.
    Public Sub Conectar()
        modSvrSql = "SQLSERVER" : mSvr = "SQLSERVER" : modPswSql = "x"
        modClaveLicencia = "0001" : modAno = "2026" : modSistema = 1
        modstrCnnBDSEG = Cadena("BDSeg")
        modstrCnnBDAUT = Cadena("BDAut")
        modstrcnnBDPol = Cadena("BDPol")
        modstrcnnBDOpe = Cadena("BDOpe_0001_2026")
    End Sub

    ' Ejecuta SQL en el stand-in; los valores van como parámetros @p0, @p1...
    Public Function Ejecutar(ByVal strBD As String, ByVal strSql As String, ParamArray valores() As Object) As DataTable
        Using cnn As New SqlConnection(Cadena(strBD))
            cnn.Open()
            Dim cmd As New SqlCommand(strSql, cnn)
            For i As Integer = 0 To valores.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, If(valores(i), DBNull.Value))
            Next
            Dim dat As New DataTable
            dat.Load(cmd.ExecuteReader())
            Return dat
        End Using
    End Function

End Module
