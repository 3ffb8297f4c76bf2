Public Class frmBaixaManual
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Baixa Manual"
    End Sub

End Class
