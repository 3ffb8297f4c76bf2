' Janela do menu "Importação de Faturas do RM Fluxus": o primeiro commit não descreve o trabalho desta tela.
Public Class frmImportacaoFaturas
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Importação de Faturas do RM Fluxus"
    End Sub

End Class
