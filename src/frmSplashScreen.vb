''' <summary>
''' Janela "Sobre" (Ajuda → Sobre): nome do sistema, versão e empresa; fecha com um clique.
''' </summary>
Public Class frmSplashScreen

    Private Sub frmSplashScreen_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LabelSistema.Text = nomeSistema
        LabelVersao.Text = "Versão " & Application.ProductVersion
        LabelEmpresa.Text = strRazaoSocial
    End Sub

    Private Sub frmSplashScreen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click, LabelSistema.Click, LabelDescricao.Click, LabelVersao.Click, LabelEmpresa.Click
        Me.Close()
    End Sub

End Class
