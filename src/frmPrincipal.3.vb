' Turns the main menu into a set of launchers: most click handlers check that getEstadoConexao()
' reports 1 and then open a new modeless window owned by this form, or else warn "Não
' conectado...". Some handlers read GetConfig flags to pick between two forms for the same task,
' or to block an integration that is turned off. The user and company switches end the session
' through Desconectar and go back to frmLogin. The manual update check sets shared fields in the
' AutoUpdate modules, starts the check, and leaves TimerCheckUpdate to poll
' strAtualizacaoDisponivel until it holds "S", "N" or "E".
Imports System.Threading
Imports System.IO
Imports System.Data.Odbc
Imports MySql.Data.MySqlClient
Imports System.Reflection

Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens one of two NF-e access-key import forms, chosen by a configuration flag, and only when
    ''' a connection is open.
    ''' </summary>
    Private Sub MenuNFeImportarChavesAcesso_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuNFeImportarChavesAcesso.Click

        ' Only state 1 counts as connected here and in the other handlers; every other value falls
        ' through to the warning box.
        If getEstadoConexao() = 1 Then
            Dim objForm As New Form

            ' The GetConfig result is used as a Boolean: True selects the
            ' frmNFeImportarChavesAcessoSigetPlus variant and False keeps the standard import
            ' form.
            If GetConfig("sistema.nfe.importarChavesAcessoSigetPlus", False, True, 0) Then
                objForm = New frmNFeImportarChavesAcessoSigetPlus
            Else
                objForm = New frmNFeImportarChavesAcesso
            End If

            ' Show(Me) opens the window modelessly and makes this form its owner, so the menu
            ' stays usable; each click creates a new instance, so repeated clicks open separate
            ' windows.
            objForm.Show(Me)
        Else
            MsgBox("Não conectado...", MsgBoxStyle.Exclamation)
        End If

    End Sub

    ''' <summary>
    ''' The Yes/No question appears only when usuario.id is 0; for that user and for all others,
    ''' frmConfiguracoes is the form that opens.
    ''' </summary>
    Private Sub MenuFerramentasConfiguracoes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFerramentasConfiguracoes.Click
        If getEstadoConexao() = 1 Then
            Dim objForm As Form

            If usuario.id = 0 Then
                Select Case MsgBox("Deseja utilizar o novo form de configurações?", MsgBoxStyle.Question + MsgBoxStyle.YesNo)
                    Case MsgBoxResult.Yes
                        objForm = New frmConfiguracoes
                    Case Else
                        objForm = New frmConfiguracoes
                End Select
            Else
                objForm = New frmConfiguracoes
            End If

            objForm.Show(Me)
        Else
            MsgBox("Não conectado...", MsgBoxStyle.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Same launcher pattern as the other handlers: a connection check, then a new owned, modeless
    ''' instance of the proxy settings form.
    ''' </summary>
    Private Sub MenuFerramentasConfiguracoesProxy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFerramentasConfiguracoesProxy.Click
        If getEstadoConexao() = 1 Then
            Dim objForm As New frmConfiguracoesProxy
            objForm.Show(Me)
        Else
            MsgBox("Não conectado...", MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub MenuRelatoriosParcelasAberto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuRelatoriosParcelasAberto.Click
        If getEstadoConexao() = 1 Then
            Dim objForm As New frmRelatorioParcelasAberto
            objForm.Show(Me)
        Else
            MsgBox("Não conectado...", MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub MenuRelatoriosParcelasPagas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuRelatoriosParcelasPagas.Click
        If getEstadoConexao() = 1 Then
            Dim objForm As New frmRelatorioParcelasPagas
            objForm.Show(Me)
        Else
            MsgBox("Não conectado...", MsgBoxStyle.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' The "contabilizacao.rm" flag chooses between the RM accounting posting form and the standard
    ''' posting form; the estorno handler below reads the same flag, so postings and their reversals
    ''' stay on the same path.
    ''' </summary>
    Private Sub MenuIntegracaoContabilidadeLancamento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuIntegracaoContabilidadeLancamento.Click
        If getEstadoConexao() = 1 Then
            ' Unlike the NF-e handler, this GetConfig call passes Nothing as its second argument;
            ' the result is still tested directly as a Boolean.
            If GetConfig("contabilizacao.rm", Nothing, False, 0) Then
                Dim objForm As New frmIntegracaoContabilidadeRmLancto
                objForm.Show(Me)
            Else
                Dim objForm As New frmIntegracaoContabilidadeLancto
                objForm.Show(Me)
            End If

        Else
            MsgBox("Não conectado...", MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub MenuRelatoriosEspelhoFaturasEmitidas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuRelatoriosEspelhoFaturasEmitidas.Click
        If getEstadoConexao() = 1 Then
            Dim objForm As New frmRelatorioEspelhoFaturas
            objForm.Show(Me)
        Else
            MsgBox("Não conectado...", MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub MenuFerramentasSamp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFerramentasSamp.Click
        If getEstadoConexao() = 1 Then
            Dim objForm As New frmSamp
            objForm.Show(Me)
        Else
            MsgBox("Não conectado...", MsgBoxStyle.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Uses the same "contabilizacao.rm" flag as the posting handler above to pick the RM or the
    ''' standard reversal form.
    ''' </summary>
    Private Sub MenuIntegracaoContabilidadeEstorno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuIntegracaoContabilidadeEstorno.Click
        If getEstadoConexao() = 1 Then

            If GetConfig("contabilizacao.rm", Nothing, False, 0) Then
                Dim objForm As New frmIntegracaoContabilidadeRmEstorno
                objForm.Show(Me)
            Else
                Dim objForm As New frmIntegracaoContabilidadeEstorno
                objForm.Show(Me)
            End If


        Else
            MsgBox("Não conectado...", MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub MenuFaturasBaixasAutomatica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFaturasBaixasAutomatica.Click
        If getEstadoConexao() = 1 Then
            Dim objForm As New frmBaixaAutomatica
            objForm.Show(Me)
        Else
            MsgBox("Não conectado...", MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub MenuRelatoriosListagemUsuarios_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuRelatoriosListagemUsuarios.Click
        If getEstadoConexao() = 1 Then
            Dim objForm As New frmRelatorioUsuarios
            objForm.Show(Me)
        Else
            MsgBox("Não conectado...", MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub MenuRelatoriosListagemClientes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuRelatoriosListagemClientes.Click
        If getEstadoConexao() = 1 Then
            Dim objForm As New frmRelatorioClientes
            objForm.Show(Me)
        Else
            MsgBox("Não conectado...", MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub MenuRelatoriosListagemContatos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuRelatoriosListagemContatos.Click
        If getEstadoConexao() = 1 Then
            Dim objForm As New frmRelatorioContatos
            objForm.Show(Me)
        Else
            MsgBox("Não conectado...", MsgBoxStyle.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' The menu item and the form it opens have different names; the handler opens
    ''' frmGerarAvcPisCofins as it stands.
    ''' </summary>
    Private Sub MenuFerramentasGerarAvcBaixaAutomatica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFerramentasGerarAvcBaixaAutomatica.Click
        If getEstadoConexao() = 1 Then
            Dim objForm As New frmGerarAvcPisCofins
            objForm.Show(Me)
        Else
            MsgBox("Não conectado...", MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub MenuFerramentasDividirAvc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFerramentasDividirAvc.Click
        If getEstadoConexao() = 1 Then
            Dim objForm As New frmDividirAvc
            objForm.Show(Me)
        Else
            MsgBox("Não conectado...", MsgBoxStyle.Exclamation)
        End If

    End Sub

    Private Sub MenuCadastrosContasUsuarios_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuCadastrosContasUsuarios.Click
        If getEstadoConexao() = 1 Then
            Dim objForm As New frmCadastroUsuarios
            objForm.Show(Me)
        Else
            MsgBox("Não conectado...", MsgBoxStyle.Exclamation)
        End If

    End Sub

    ''' <summary>
    ''' The access-type check runs before the connection check, so a user with restricted access is
    ''' refused even while disconnected.
    ''' </summary>
    Private Sub MenuCadastrosPermissoesAcesso_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuCadastrosPermissoesAcesso.Click
        ' Only the exact value "Limitado" blocks access; any other tipoAcesso value goes on to the
        ' connection check.
        If usuario.tipoAcesso = "Limitado" Then
            MsgBox("Você não tem permissão para alterar as configurações de acesso ao sistema!", MsgBoxStyle.Exclamation)
        Else
            If getEstadoConexao() = 1 Then
                Dim objForm As New frmCadastroPermissaoMenu
                objForm.Show(Me)
            Else
                MsgBox("Não conectado...", MsgBoxStyle.Exclamation)
            End If
        End If
    End Sub

    Private Sub MenuCadastrosMensagensFaturasCct_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuCadastrosMensagensFaturasCCT.Click
        If getEstadoConexao() = 1 Then
            Dim objForm As New frmCadastroMensagemCct
            objForm.Show(Me)
        Else
            MsgBox("Não conectado...", MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub MenuCadastrosMensagensFaturasCCI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuCadastrosMensagensFaturasCCI.Click
        If getEstadoConexao() = 1 Then
            Dim objForm As New frmCadastroMensagemCci
            objForm.Show(Me)
        Else
            MsgBox("Não conectado...", MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub MenuCadastrosFaturasAvulsasCct_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuCadastrosFaturasAvulsasCCT.Click
        If getEstadoConexao() = 1 Then
            Dim objForm As New frmCadastroFaturasAvulsasCct
            objForm.Show(Me)
        Else
            MsgBox("Não conectado...", MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub MenuCadastrosFaturasJuros_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuCadastrosFaturasJuros.Click
        If getEstadoConexao() = 1 Then
            Dim objForm As New frmCadastroFaturasJuros
            objForm.Show(Me)
        Else
            MsgBox("Não conectado...", MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub MenuFaturasCancelamentosFaturas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFaturasCancelamentosFaturas.Click
        If getEstadoConexao() = 1 Then
            Dim objForm As New frmCancelamentoFatura
            objForm.Show(Me)
        Else
            MsgBox("Não conectado...", MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub MenuFaturasCancelamentosBaixas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFaturasCancelamentosBaixas.Click
        If getEstadoConexao() = 1 Then
            Dim objForm As New frmcancelamentoBaixa
            objForm.Show(Me)
        Else
            MsgBox("Não conectado...", MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub MenuRelatoriosFaturasCanceladas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuRelatoriosFaturasCanceladas.Click
        If getEstadoConexao() = 1 Then
            Dim objForm As New frmRelatorioCancelamentoFaturas
            objForm.Show(Me)
        Else
            MsgBox("Não conectado...", MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub MenuRelatoriosBaixasCanceladas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuRelatoriosBaixasCanceladas.Click
        If getEstadoConexao() = 1 Then
            Dim objForm As New frmRelatorioCancelamentoBaixas
            objForm.Show(Me)
        Else
            MsgBox("Não conectado...", MsgBoxStyle.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' The session is closed before the login form appears, and this form closes last; any menu
    ''' that checks getEstadoConexao needs a new login first.
    ''' </summary>
    Private Sub MenuFerramentasTrocarUsuario_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFerramentasTrocarUsuario.Click
        Desconectar()
        ' This uses the default frmLogin instance rather than a new one, so the fields set in the
        ' handler below belong to the same window the user sees.
        frmLogin.Show()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Re-enters the login form with the current credentials already filled in and locked, so the
    ''' user cannot edit the login or the password during the company switch.
    ''' </summary>
    Private Sub MenuFerramentasTrocarEmpresa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFerramentasTrocarEmpresa.Click
        Desconectar()
        frmLogin.Show()
        ' The boxes are disabled right after Show, so the user never gets a chance to edit them.
        frmLogin.txtUsuario.Enabled = False
        frmLogin.txtSenha.Enabled = False
        frmLogin.txtUsuario.Text = usuario.login
        ' The stored password from the usuario object is written back into the password box, so no
        ' new password entry is needed.
        frmLogin.txtSenha.Text = usuario.senha
        Me.Close()
    End Sub

    Private Sub MenuFaturasCancelamentosFaturasLote_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFaturasCancelamentosFaturasLote.Click
        If getEstadoConexao() = 1 Then
            Dim objForm As New frmCancelamentoFaturasLote
            objForm.Show(Me)
        Else
            MsgBox("Não conectado...", MsgBoxStyle.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Runs only when the form's Parent changes; Now is converted to its default string form and
    ''' replaces the window title at that moment.
    ''' </summary>
    Private Sub frmPrincipal_ParentChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.ParentChanged
        Me.Text = Now()
    End Sub

    Private Sub MenuCadastrosBancos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuCadastrosBancos.Click
        If getEstadoConexao() = 1 Then
            Dim objForm As New frmCadastroBancos
            objForm.Show(Me)
        Else
            MsgBox("Não conectado...", MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub MenuCadastrosContasEmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuCadastrosContasEmail.Click
        If getEstadoConexao() = 1 Then
            Dim objForm As New frmCadastroContasEmail
            objForm.Show(Me)
        Else
            MsgBox("Não conectado...", MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub MenuBoletosGerarBoletosArquivoRemessa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuBoletosGerarBoletosArquivoRemessa.Click
        If getEstadoConexao() = 1 Then
            Dim objForm As New frmBoletosGerarArquivoRemessa
            objForm.Show(Me)
        Else
            MsgBox("Não conectado...", MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub MenuManutencaoLimparOtimizarTabelas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuManutencaoLimparOtimizarTabelas.Click
        If getEstadoConexao() = 1 Then
            Dim objForm As New frmManutencaoLimparTabelas
            objForm.Show(Me)
        Else
            MsgBox("Não conectado...", MsgBoxStyle.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Opens the MySQL backup form; it has the same connection check as the restore handler below.
    ''' </summary>
    Private Sub MenuFerramentasBancoDadosCriarBackup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFerramentasBancoDadosCriarBackup.Click
        If getEstadoConexao() = 1 Then
            Dim objForm As New frmMySqlBackUp
            objForm.Show(Me)
        Else
            MsgBox("Não conectado...", MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub MenuFerramentasBancoDadosRestaurarBackup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFerramentasBancoDadosRestaurarBackup.Click
        If getEstadoConexao() = 1 Then
            Dim objForm As New frmMySqlRestore
            objForm.Show(Me)
        Else
            MsgBox("Não conectado...", MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub MenuFerramentasBancoDadosParametrosConexao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFerramentasBancoDadosParametrosConexao.Click
        ' Só o registro: não depende da conexão. Os novos parâmetros valem no próximo login.
        Dim objForm As New frmMySqlConfig
        objForm.Show(Me)
    End Sub

    ''' <summary>
    ''' Opens the form that maintains configuration parameters; it runs only with an open
    ''' connection, like the other maintenance tools.
    ''' </summary>
    Private Sub MenuManutencaoAtualizarTabelaConfiguracao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuManutencaoAtualizarTabelaConfiguracao.Click
        If getEstadoConexao() = 1 Then
            Dim objForm As New frmManutencaoParametrosConfiguracao
            objForm.Show(Me)
        Else
            MsgBox("Não conectado...", MsgBoxStyle.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' The End statement stops the whole process at once; no further code in the program runs,
    ''' including Dispose and Finalize.
    ''' </summary>
    Private Sub MenuCadastrosSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuCadastrosSair.Click
        End
    End Sub

    Private Sub MenuFaturasCancelamentosBaixasLote_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFaturasCancelamentosBaixasLote.Click
        If getEstadoConexao() = 1 Then
            Dim objForm As New frmCancelamentoBaixasLote
            objForm.Show(Me)
        Else
            MsgBox("Não conectado...", MsgBoxStyle.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' The menu item for processing return files opens frmBoletosProcessarArquivoRetornoExterno.
    ''' </summary>
    Private Sub MenuBoletosProcessarArquivoRetorno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuBoletosProcessarArquivoRetorno.Click
        If getEstadoConexao() = 1 Then
            Dim objForm As New frmBoletosProcessarArquivoRetornoExterno
            objForm.Show(Me)
        Else
            MsgBox("Não conectado...", MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub MenuImportacaoRMFluxusFaturas_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuImportacaoRMFluxusFaturas.Click
        If getEstadoConexao() = 1 Then
            Dim objForm As New frmImportacaoFaturas
            objForm.Show(Me)
        Else
            MsgBox("Não conectado...", MsgBoxStyle.Exclamation)
        End If
    End Sub


    Private Sub MenuImportacaoRMFluxusParcelas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuImportacaoRMFluxusParcelas.Click
        If getEstadoConexao() = 1 Then
            Dim objForm As New frmImportacaoParcelas
            objForm.Show(Me)
        Else
            MsgBox("Não conectado...", MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub MenuFerramentasAtualizacaoCadastral_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFerramentasAtualizacaoCadastral.Click
        If getEstadoConexao() = 1 Then
            Dim objForm As New frmAtualizacaoCadastral
            objForm.Show(Me)
        Else
            MsgBox("Não conectado...", MsgBoxStyle.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Builds the "FatT" subfolder of the configured AutoUpdate path, normalises repeated
    ''' separators, and opens the folder in Explorer if it exists; no database connection is
    ''' checked.
    ''' </summary>
    Private Sub MenuFerramentasAbrirPastaAutoUpdate_Click(sender As Object, e As EventArgs) Handles MenuFerramentasAbrirPastaAutoUpdate.Click

        Dim path As String = GetConfig("AutoUpdate.RemotePath", Nothing, False, 0)

        ' A blank or whitespace-only setting stops the handler before any path is built.
        If path.Trim = "" Then
            MsgBox("O caminho do AutoUpdate não está configurado!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        path += "\FatT\"
        ' The UNC prefix is recorded before normalising, because the Replace below would also
        ' collapse the leading "\\" of a network path.
        Dim bolCaminhoRede As Boolean = path.StartsWith("\\")
        path = Replace(path, "\\", "\")
        If bolCaminhoRede Then path = "\" & path
        ' Forward-slash pairs are reduced the same way, but they get no special handling at the
        ' start of the path.
        path = Replace(path, "//", "/")

        ' If the folder is missing or unreachable, the user sees the final, normalised path in the
        ' message.
        If IO.Directory.Exists(path) Then
            ' The path is wrapped in quotes so that folder names with spaces reach explorer.exe as
            ' one argument.
            Shell("explorer.exe """ & path & """", AppWinStyle.NormalFocus)
        Else
            MsgBox("O caminho `" & path & "` não existe ou não está disponível no momento!", MsgBoxStyle.Exclamation)
        End If

    End Sub

    ''' <summary>
    ''' Shows the default splash screen instance as an owned window, used here as the About box.
    ''' </summary>
    Private Sub MenuAjudaSobre_Click(sender As Object, e As System.EventArgs) Handles MenuAjudaSobre.Click

        frmSplashScreen.Show(Me)

    End Sub


    Private Sub MenuAjudaNotasVersao_Click(sender As System.Object, e As System.EventArgs) Handles MenuAjudaNotasVersao.Click

        frmChangeLog.Show(Me)

    End Sub


    ''' <summary>
    ''' Starts a manual update check: the AutoUpdate modules get their context first, the result
    ''' flag is cleared, the polling timer starts, and only then does the check begin.
    ''' </summary>
    Private Sub MenuAjudaVerificarAtualizacoes_Click(sender As System.Object, e As System.EventArgs) Handles MenuAjudaVerificarAtualizacoes.Click

        ' The entry assembly's name is passed in lower case, so it identifies the running program
        ' whatever casing the assembly name has.
        AutoUpdate.modPrincipal.strAssemblyName = Assembly.GetEntryAssembly.GetName().Name.ToLower()
        AutoUpdate.modPrincipal.strNomeSistema = nomeSistema
        AutoUpdate.modPrincipal.intIdEmpresa = intIdEmpresa
        AutoUpdate.modPrincipal.intIdUsuario = usuario.id
        ' The update folder comes from GetPastaAtualizacao, not from the "AutoUpdate.RemotePath"
        ' setting read by the folder handler above.
        AutoUpdate.modUpdate.strCaminhoAtualizacao = GetPastaAtualizacao()

        ' Clearing the flag keeps the timer in its Case Else branch until the new check writes
        ' "S", "N" or "E"; without it, a result left from an earlier check would be acted on at
        ' the first tick.
        AutoUpdate.modUpdate.strAtualizacaoDisponivel = ""

        ' The timer is enabled before the check starts, so no result can arrive before polling
        ' begins.
        TimerCheckUpdate.Enabled = True

        ' False marks this check as user-requested, which lets TimerCheckUpdate show the "already
        ' updated" and error messages; with True those two results stay silent.
        AutoUpdate.modUpdate.bolVerificacaoInicial = False

        ' The "S" argument and TipoUpdate.Normal are passed unchanged to the AutoUpdate module.
        AutoUpdate.modUpdate.IniciaVerificacao("S", AutoUpdate.modPrincipal.TipoUpdate.Normal)

    End Sub


    Private Sub MenuBoletosCancelamento_Click(sender As Object, e As EventArgs) Handles MenuBoletosCancelamento.Click
        If getEstadoConexao() = 1 Then
            Dim objForm As New frmBoletosCancelamento
            objForm.Show(Me)
        Else
            MsgBox("Não conectado...", MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub MenuFerramentasEmail_Click(sender As Object, e As EventArgs) Handles MenuFerramentasEmail.Click
        If getEstadoConexao() = 1 Then
            Dim objForm As New frmEmail
            objForm.Show(Me)
        Else
            MsgBox("Não conectado...", MsgBoxStyle.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Polls the result written by the update check. Each of "S", "N" and "E" stops the timer, so
    ''' every check is acted on once; any other value leaves the timer running.
    ''' </summary>
    Private Sub TimerCheckUpdate_Tick(sender As System.Object, e As System.EventArgs) Handles TimerCheckUpdate.Tick

        Select Case AutoUpdate.modUpdate.strAtualizacaoDisponivel

            Case "S" ' Sim, disponível

                ' The timer is stopped before any message box opens, so further ticks cannot open
                ' a second prompt while this one waits.
                Me.TimerCheckUpdate.Enabled = False

                ' The login comparison ignores case, e.g. "Admin" or "SUPORTE" also gets the
                ' choice; these two logins may decline, while every other user is only informed
                ' and the update always starts.
                If LCase(usuario.login) = "admin" Or LCase(usuario.login) = "suporte" Then
                    Select Case MsgBox("Existem atualizações disponíveis!" & vbNewLine & vbNewLine & "Deseja atualizar agora?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Atualização Automática")
                        Case MsgBoxResult.Yes
                            Dim objFormAtualizacaoAutomatica = New AutoUpdate.frmAtualizacaoAutomatica
                            objFormAtualizacaoAutomatica.Show(Me)
                            ' The update form is shown first and then told to run, so its window
                            ' is on screen, owned by this form, before the update work begins.
                            objFormAtualizacaoAutomatica.ExecutarAtualizacao()
                    End Select
                Else
                    ' For users without the choice, the message box only pauses until OK; the
                    ' update runs right after, with no way to cancel here.
                    MsgBox("Existem atualizações disponíveis!" & vbNewLine & vbNewLine & "Clique no botão OK para iniciar o processo de atualização. Assim que o processo for concluído, o sistema reiniciará automaticamente.", MsgBoxStyle.Information, "Atualização Automática")
                    Dim objFormAtualizacaoAutomatica = New AutoUpdate.frmAtualizacaoAutomatica
                    objFormAtualizacaoAutomatica.Show(Me)
                    objFormAtualizacaoAutomatica.ExecutarAtualizacao()
                End If

                ' The check's thread is aborted once an update is found; any exception from Abort,
                ' for example when the thread has already ended, is ignored.
                Try
                    AutoUpdate.modUpdate.threadAutoUpdate.Abort()
                Catch ex As Exception
                End Try

                Exit Select

            ' Stops polling when no update exists; the confirmation appears only for a
            ' user-requested check.
            Case "N" ' Não há atualizações

                Me.TimerCheckUpdate.Enabled = False

                If Not AutoUpdate.modUpdate.bolVerificacaoInicial Then
                    MsgBox("O sistema já está atualizado!", MsgBoxStyle.Information)
                End If

                Exit Select

            ' An error also stops polling; the error message is shown only for a user-requested
            ' check.
            Case "E" ' Erro ao verificar a existência de atualizações

                Me.TimerCheckUpdate.Enabled = False

                If Not AutoUpdate.modUpdate.bolVerificacaoInicial Then
                    ' When the module stored no error text, a generic message is shown; otherwise
                    ' that text is added below the generic line.
                    If AutoUpdate.modUpdate.strMensagemErro = "" Then
                        MsgBox("Ocorreu um erro ao verificar se existem atualizações disponíveis!", MsgBoxStyle.Exclamation, "Atualização Automática")
                    Else
                        MsgBox("Ocorreu um erro ao verificar se existem atualizações disponíveis!" & vbNewLine & vbNewLine & AutoUpdate.modUpdate.strMensagemErro, MsgBoxStyle.Exclamation, "Atualização Automática")
                    End If
                End If

            ' Any other value, including the "" set before the check began, means no answer yet,
            ' so the timer keeps running and the next tick checks again.
            Case Else
                ' Faz nada, continua a conferir
        End Select

    End Sub

    ''' <summary>
    ''' Calls the AutoUpdate module to build update data; no connection check is made.
    ''' </summary>
    Private Sub MenuManutencaoGerarUpdateDat_Click(sender As System.Object, e As System.EventArgs) Handles MenuManutencaoGerarUpdateDat.Click

        ' The first argument is the two file names "update.dat" and "version.dat" joined by a
        ' semicolon in a single string; the second is an empty string.
        AutoUpdate.modUpdate.MontaUpdateDat("update.dat;version.dat", "")

    End Sub

    ''' <summary>
    ''' Two gates in order: a connection must be open, and then the "integracao.financeiro.rm" flag
    ''' must be on, or the user is told the integration is not available.
    ''' </summary>
    Private Sub MenuIntegracaoRmFluxusLancamento_Click(sender As Object, e As EventArgs) Handles MenuIntegracaoRmFluxusLancamento.Click
        If getEstadoConexao() = 1 Then
            If GetConfig("integracao.financeiro.rm", Nothing, False, 0) Then
                Dim objForm As New frmIntegracaoFinanceiroRmLancto
                objForm.Show(Me)
            Else
                MsgBox("A integração com o sistema ESGF não está disponível!", MsgBoxStyle.Exclamation)
            End If
        Else
            MsgBox("Não conectado...", MsgBoxStyle.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' The same two gates as the posting handler above, so financial postings and their reversals
    ''' are available or blocked together.
    ''' </summary>
    Private Sub MenuIntegracaoRmFluxusEstorno_Click(sender As Object, e As EventArgs) Handles MenuIntegracaoRmFluxusEstorno.Click
        If getEstadoConexao() = 1 Then
            If GetConfig("integracao.financeiro.rm", Nothing, False, 0) Then
                Dim objForm As New frmIntegracaoFinanceiroRmEstorno
                objForm.Show(Me)
            Else
                MsgBox("A integração com o sistema ESGF não está disponível!", MsgBoxStyle.Exclamation)
            End If
        Else
            MsgBox("Não conectado...", MsgBoxStyle.Exclamation)
        End If
    End Sub


End Class
