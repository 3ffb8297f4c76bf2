''' <summary>
''' Janela "Aguarde!" exibida durante os processamentos demorados.
''' </summary>
Public Class frmAguarde
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Both constructors build the same window; this one only supplies the default label text.
    ''' </summary>
    Public Sub New()
        Me.New("Aguarde! Processando...")
    End Sub

    Public Sub New(ByVal mensagem As String)
        Me.Text = nomeSistema
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.ControlBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(320, 60)
        Me.Controls.Add(New Label With {.Text = mensagem, .Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter})
    End Sub

    ''' <summary>
    ''' DoEvents in Shown processes the messages still queued, such as painting the label, so the
    ''' window appears drawn even when a long task follows.
    ''' </summary>
    Private Sub frmAguarde_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Application.DoEvents()
    End Sub

End Class
