Public Class frmBoletosGerarArquivoRemessa
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Gerar Boletos e Arquivo de Remessa"
    End Sub

End Class
