Public Class frmCadastroContatos
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Cadastro de Contatos"
    End Sub

End Class
