' Janela do menu "Messenger": o primeiro commit não descreve o trabalho desta tela.
Public Class frmMessenger
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Messenger"
    End Sub

End Class
