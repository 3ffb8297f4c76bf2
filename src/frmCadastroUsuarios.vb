' Janela do menu "Contas de Usuários": o primeiro commit não descreve o trabalho desta tela.
Public Class frmCadastroUsuarios
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Contas de Usuários"
    End Sub

End Class
