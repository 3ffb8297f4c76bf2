' Janela do menu "Listagem de Usuários": o primeiro commit não descreve o trabalho desta tela.
Public Class frmRelatorioUsuarios
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Listagem de Usuários"
    End Sub

End Class
