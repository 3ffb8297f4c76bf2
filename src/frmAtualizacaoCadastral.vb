' Janela do menu "Atualização Cadastral": o primeiro commit não descreve o trabalho desta tela.
Public Class frmAtualizacaoCadastral
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Atualização Cadastral"
    End Sub

End Class
