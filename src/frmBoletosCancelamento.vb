Public Class frmBoletosCancelamento
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Cancelamento de Boletos"
    End Sub

End Class
