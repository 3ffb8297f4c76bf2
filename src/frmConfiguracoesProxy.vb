''' <summary>
''' Proxy usado nos downloads: grava no registro pelos SetProxy… e mostra o que os GetProxy… leem.
''' </summary>
Public Class frmConfiguracoesProxy

    Private Sub frmConfiguracoesProxy_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.ShowInTaskbar = GetConfig("sistema.forms.showInTaskbar", True)

        ' Each field is filled from the stored proxy setting, so reopening the window shows what
        ' was last saved.
        chkProxyAtivo.Checked = GetProxyStatus()
        txtHost.Text = GetProxyHost()
        txtPorta.Text = GetProxyPort()
        txtUsuario.Text = GetProxyUser()
        txtSenha.Text = GetProxyPass()
    End Sub

    Private Sub btSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSalvar.Click
        ' Each value is written by its own setter, and the window closes only after all five are
        ' written.
        SetProxyStatus(chkProxyAtivo.Checked)
        SetProxyHost(txtHost.Text)
        SetProxyPort(txtPorta.Text)
        SetProxyUser(txtUsuario.Text)
        SetProxyPass(txtSenha.Text)

        MsgBox("Configurações de proxy gravadas com sucesso!", MsgBoxStyle.Information, nomeSistema)
        Me.Close()
    End Sub

    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        ' Closing here leaves the stored settings unchanged.
        Me.Close()
    End Sub

End Class
