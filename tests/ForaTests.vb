Imports System.IO

''' <summary>O que o programa entrega a peças de fora: atualizador, DLL da inscrição estadual, mysqldump.</summary>
Public Class ForaTests

    Private Shared Function PastaNova() As String
        Dim pasta As String = Path.Combine(Path.GetTempPath(), Prefixo & "_fora_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(pasta)
        Return pasta
    End Function

    ' A verificação ao iniciar compara o version.dat da pasta FatT de AutoUpdate.RemotePath com a
    ' versão do programa ("=" a própria) e só fala quando a da rede é maior.
    <Theory>
    <InlineData("0.9", False)>
    <InlineData("=", False)>
    <InlineData(Nothing, False)>
    <InlineData("99.0", True)>
    Public Sub VerificacaoNaRede(ByVal versao As String, ByVal oferece As Boolean)
        PrepararBanco()
        Dim pasta As String = PastaNova()
        Configurar("AutoUpdate.RemotePath", "String", pasta)
        Directory.CreateDirectory(Path.Combine(pasta, "FatT"))
        If versao = "=" Then versao = GetType(frmPrincipal).Assembly.GetName().Version.ToString()
        If versao IsNot Nothing Then File.WriteAllText(Path.Combine(pasta, "FatT", "version.dat"), versao)

        Dim msgs = ResponderMensagens(Sub() modAutoUpdateLan.CheckUpdate(), DialogResult.No)

        Assert.Equal(If(oferece, {"Existe uma nova versão do sistema na rede (99.0)!" & vbNewLine & vbNewLine & "Deseja atualizar agora?"}, {}), msgs)
        Directory.Delete(pasta, True)
    End Sub

    ' A DLL responde 0, 1 ou 2; IsIeValida lhe passa só os dígitos, então o 1 (não numérico) não chega por ela.
    <Fact>
    Public Sub InscricaoEstadualPelaDll()
        Assert.Equal(RetIE.IEValida, IsIeValida("123.456.789.012", "SP"))
        Assert.Equal(RetIE.ParamInvalido, IsIeValida("123456789012", "XX"))
        Assert.Equal(RetIE.ParamInvalido, IsIeValida("ISENTO", "SP"))
    End Sub

    ' Responde a janela de escolha de pasta do Mono com a pasta dada e OK.
    Private Shared Function EscolherPasta(ByVal frm As frmMySqlBackUp, ByVal pasta As String) As Timer
        Dim relogio As New Timer With {.Interval = 50}
        AddHandler relogio.Tick, Sub()
                                     For Each janela As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                         If janela.Text = "Browse For Folder" AndAlso janela.Visible Then
                                             frm.openDialog.SelectedPath = pasta
                                             janela.DialogResult = DialogResult.OK
                                         End If
                                     Next
                                 End Sub
        relogio.Start()
        Return relogio
    End Function

    Private Shared Function Backup(ByVal frm As frmMySqlBackUp) As String
        Dim pasta As String = PastaNova()
        Using EscolherPasta(frm, pasta)
            Assert.Equal({"Back-up realizado com sucesso!"}, ResponderMensagens(Sub() frm.btExecutar.PerformClick()))
        End Using
        Dim sql As String = File.ReadAllText(Directory.GetFiles(pasta, "*.sql").Single())
        Directory.Delete(pasta, True)
        Return sql
    End Function

    <Fact>
    Public Sub BackupDoBancoDaEmpresa()
        PrepararBanco()
        Dim frm As New frmMySqlBackUp
        frm.Show(New Form)

        Dim sql As String = Backup(frm)
        Assert.Contains("CREATE DATABASE /*!32312 IF NOT EXISTS*/ `" & BancoEmpresa & "`", sql)
        Assert.Contains("CREATE TABLE `bancos`", sql)

        ' Só as tabelas marcadas, depois do nome do banco.
        frm.chkSelTodas.Checked = False
        frm.listTabelas.SetItemChecked(frm.listTabelas.Items.IndexOf("bancos"), True)
        sql = Backup(frm)
        Assert.Contains("CREATE TABLE `bancos`", sql)
        Assert.DoesNotContain("CREATE TABLE `empresa`", sql)
        Assert.DoesNotContain("CREATE DATABASE", sql)

        frm.listTabelas.SetItemChecked(frm.listTabelas.Items.IndexOf("bancos"), False)
        Assert.Equal({"Você precisa selecionar pelo menos uma tabela!"}, ResponderMensagens(Sub() frm.btExecutar.PerformClick()))
        FecharJanelas()
    End Sub

End Class
