Public Class frmCadastroClientes
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Cadastro de Clientes"
    End Sub

    Public Sub LocalizarCliente(ByVal idCliente As Integer)
    End Sub

End Class
