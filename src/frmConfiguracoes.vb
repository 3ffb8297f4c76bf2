Public Class frmConfiguracoes
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtLocalizar As New TextBox
    Friend WithEvents btLimpar As New Button
    Friend WithEvents lvParametros As New ListView

    Public Sub New()
        Me.Text = "Configurações"
    End Sub

End Class
