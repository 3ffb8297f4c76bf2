' Janela do menu "Atualizar Tabela de Configuração": o primeiro commit não descreve o trabalho desta tela.
Public Class frmManutencaoParametrosConfiguracao
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Atualizar Tabela de Configuração"
    End Sub

End Class
