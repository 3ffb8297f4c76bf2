' Janela do menu "Cadastro de Índices IPCA": o primeiro commit não descreve o trabalho desta tela.
Public Class frmCadastroIpca
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Cadastro de Índices IPCA"
    End Sub

End Class
