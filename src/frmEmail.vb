' Janela do menu "E-mail": o primeiro commit não descreve o trabalho desta tela.
Public Class frmEmail
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "E-mail"
    End Sub

End Class
