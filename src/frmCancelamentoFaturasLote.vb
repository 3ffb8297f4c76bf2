' Janela do menu "Cancelamento de Faturas em Lote": o primeiro commit não descreve o trabalho desta tela.
Public Class frmCancelamentoFaturasLote
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Cancelamento de Faturas em Lote"
    End Sub

End Class
