' Janela do menu "Mensagens das Faturas CCT": o primeiro commit não descreve o trabalho desta tela.
Public Class frmCadastroMensagemCct
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Mensagens das Faturas CCT"
    End Sub

End Class
