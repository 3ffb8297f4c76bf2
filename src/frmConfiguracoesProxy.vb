Public Class frmConfiguracoesProxy
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Configurações de Proxy"
    End Sub

End Class
