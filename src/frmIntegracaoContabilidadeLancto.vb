' Janela do menu "Contabilização": o primeiro commit não descreve o trabalho desta tela.
Public Class frmIntegracaoContabilidadeLancto
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Contabilização"
    End Sub

End Class
