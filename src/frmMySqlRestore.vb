' Janela do menu "Restaurar Backup": o primeiro commit não descreve o trabalho desta tela.
Public Class frmMySqlRestore
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Restaurar Backup"
    End Sub

End Class
