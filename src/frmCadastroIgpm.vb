' Janela do menu "Cadastro de Índices IGP-M": o primeiro commit não descreve o trabalho desta tela.
Public Class frmCadastroIgpm
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Cadastro de Índices IGP-M"
    End Sub

End Class
