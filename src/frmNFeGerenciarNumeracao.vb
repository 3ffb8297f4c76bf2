Public Class frmNFeGerenciarNumeracao
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Gerenciador de Numeração de NF-e"
    End Sub

End Class
