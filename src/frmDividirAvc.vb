' Janela do menu "Dividir AVC": o primeiro commit não descreve o trabalho desta tela.
Public Class frmDividirAvc
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Dividir AVC"
    End Sub

End Class
