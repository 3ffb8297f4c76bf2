' Janela do menu "Cancelamento de Baixas em Lote": o primeiro commit não descreve o trabalho desta tela.
Public Class frmCancelamentoBaixasLote
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Cancelamento de Baixas em Lote"
    End Sub

End Class
