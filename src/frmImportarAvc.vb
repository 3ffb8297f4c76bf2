' Janela do menu "Importar Faturas do AVC": o primeiro commit não descreve o trabalho desta tela.
Public Class frmImportarAvc
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Importar Faturas do AVC"
    End Sub

End Class
