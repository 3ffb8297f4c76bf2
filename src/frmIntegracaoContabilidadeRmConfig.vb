' Janela do menu "Configuração da Contabilização RM": o primeiro commit não descreve o trabalho desta tela.
Public Class frmIntegracaoContabilidadeRmConfig
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Configuração da Contabilização RM"
    End Sub

End Class
