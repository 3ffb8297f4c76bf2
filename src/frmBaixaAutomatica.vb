' Janela do menu "Baixa Automática": o primeiro commit não descreve o trabalho desta tela.
Public Class frmBaixaAutomatica
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Baixa Automática"
    End Sub

End Class
