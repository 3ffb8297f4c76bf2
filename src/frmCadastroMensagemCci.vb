' Janela do menu "Mensagens das Faturas CCI": o primeiro commit não descreve o trabalho desta tela.
Public Class frmCadastroMensagemCci
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Mensagens das Faturas CCI"
    End Sub

End Class
