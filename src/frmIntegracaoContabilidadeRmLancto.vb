' Janela do menu "Contabilização RM": o primeiro commit não descreve o trabalho desta tela.
Public Class frmIntegracaoContabilidadeRmLancto
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Contabilização RM"
    End Sub

End Class
