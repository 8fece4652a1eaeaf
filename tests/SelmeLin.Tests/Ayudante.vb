Imports System.Reflection

' Ayudante de las pruebas: cierra los diálogos modales (MessageBox y formas con ShowDialog) y
' guarda sus textos, y da acceso a los miembros privados de las formas.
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
                Textos.Add(If(fldTexto Is Nothing, frm.Text, CStr(fldTexto.GetValue(frm))))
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

End Module
