Public Class frmRelatorioEspelhoFaturas
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Espelho das Faturas Emitidas"
    End Sub

End Class
