' Janela do menu "Mensagens das Faturas Avulsas": o primeiro commit não descreve o trabalho desta tela.
Public Class frmCadastroMensagemAvulsa
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Mensagens das Faturas Avulsas"
    End Sub

End Class
