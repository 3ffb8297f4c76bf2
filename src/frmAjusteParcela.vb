' Janela do menu "Ajuste de Parcelas": o primeiro commit não descreve o trabalho desta tela.
Public Class frmAjusteParcela
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Ajuste de Parcelas"
    End Sub

End Class
