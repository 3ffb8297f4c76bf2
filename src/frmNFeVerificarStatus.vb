' Janela do menu "Verificar Status e Disponibilidade das NF-e": o primeiro commit não descreve o trabalho desta tela.
Public Class frmNFeVerificarStatus
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Verificar Status e Disponibilidade das NF-e"
    End Sub

End Class
