Public Class frmCadastroContasEmail
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Cadastro de Contas de E-mail"
    End Sub

End Class
