' Janela do menu "Parcelas em Aberto": o primeiro commit não descreve o trabalho desta tela.
Public Class frmRelatorioParcelasAberto
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Parcelas em Aberto"
    End Sub

End Class
