' Janela do menu "Lançamento no RM Fluxus": o primeiro commit não descreve o trabalho desta tela.
Public Class frmIntegracaoFinanceiroRmLancto
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Lançamento no RM Fluxus"
    End Sub

End Class
