' Janela do menu "Parcelas Pagas": o primeiro commit não descreve o trabalho desta tela.
Public Class frmRelatorioParcelasPagas
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Parcelas Pagas"
    End Sub

End Class
