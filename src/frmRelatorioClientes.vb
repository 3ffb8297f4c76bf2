' Janela do menu "Listagem de Clientes": o primeiro commit não descreve o trabalho desta tela.
Public Class frmRelatorioClientes
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Listagem de Clientes"
    End Sub

End Class
