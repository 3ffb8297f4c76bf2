' Janela do menu "Cadastro da Empresa": o primeiro commit não descreve o trabalho desta tela.
Public Class frmCadastroEmpresa
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Cadastro da Empresa"
    End Sub

End Class
