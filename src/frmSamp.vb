' Janela do menu "SAMP": o primeiro commit não descreve o trabalho desta tela.
Public Class frmSamp
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "SAMP"
    End Sub

End Class
