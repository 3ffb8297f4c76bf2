Public Class frmBoletosProcessarArquivoRetornoExterno
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Processar Arquivo de Retorno"
    End Sub

End Class
