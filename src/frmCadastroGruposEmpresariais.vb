Public Class frmCadastroGruposEmpresariais
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Cadastro de Grupos Empresariais"
    End Sub

End Class
