' Janela do menu "Permissões de Acesso": o primeiro commit não descreve o trabalho desta tela.
Public Class frmCadastroPermissaoMenu
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Permissões de Acesso"
    End Sub

End Class
