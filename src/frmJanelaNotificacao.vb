''' <summary>
''' Janela que lista um aviso ao usuário, como as faturas cujo XML não foi encontrado.
''' </summary>
Public Class frmJanelaNotificacao
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtNotificacao As New TextBox With {.Multiline = True, .ScrollBars = ScrollBars.Both, .Dock = DockStyle.Fill}

    Public Sub New()
        Me.Text = nomeSistema
        Me.ClientSize = New Size(500, 300)
        Me.StartPosition = FormStartPosition.CenterParent
        Me.Controls.Add(txtNotificacao)
    End Sub

    Public Sub AtualizaTextoNotificacao(ByVal pTexto As String)
        txtNotificacao.Text = pTexto
    End Sub

    Public Sub SetReadOnly(ByVal pReadOnly As Boolean)
        txtNotificacao.ReadOnly = pReadOnly
    End Sub

End Class
