' Janela do menu "Importação de Parcelas do RM Fluxus": o primeiro commit não descreve o trabalho desta tela.
Public Class frmImportacaoParcelas
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Importação de Parcelas do RM Fluxus"
    End Sub

End Class
