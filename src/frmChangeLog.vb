' Janela do menu "Histórico de Alterações": o primeiro commit não descreve o trabalho desta tela.
Public Class frmChangeLog
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Histórico de Alterações"
    End Sub

End Class
