' Janela do menu "Gerar AVC para Baixa Automática": o primeiro commit não descreve o trabalho desta tela.
Public Class frmGerarAvcPisCofins
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Gerar AVC para Baixa Automática"
    End Sub

End Class
