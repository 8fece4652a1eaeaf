Public Class frmLic_MsgConecSql

    Sub New()
        MyBase.New()

        'Llamada requerida por el Diseñador de Windows Forms.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' DoEvents lets the label paint before the caller blocks on the connection.
    ''' </summary>
    Public Overloads Sub Show(ByVal Message As String)
        lblStatus.Text = Message
        MyBase.Show()
        Application.DoEvents()
    End Sub

End Class
