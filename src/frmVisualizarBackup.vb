' Janela do menu "Consultar Backups Automáticos": o primeiro commit não descreve o trabalho desta tela.
Public Class frmVisualizarBackup
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Consultar Backups Automáticos"
    End Sub

End Class
