' Janela do menu "Estorno da Contabilização": o primeiro commit não descreve o trabalho desta tela.
Public Class frmIntegracaoContabilidadeEstorno
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Estorno da Contabilização"
    End Sub

End Class
