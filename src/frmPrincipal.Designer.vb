Partial Class frmPrincipal
    Inherits System.Windows.Forms.Form

    Friend WithEvents MenuPrincipal As MenuStripEx
    Friend WithEvents MenuCadastros As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastrosEmpresa As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastrosSeparador1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuCadastrosClientes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastrosContatos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastrosConcessoes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastrosSeparador3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuCadastrosAliquotasPisCofinsRgrTfsee As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastrosIndicesIgpm As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastrosSeparador5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuCadastrosSair As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFaturas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFaturasImportarFaturasAvc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFaturasVisualizarEnviarFaturas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuRelatorios As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFaturasSeparador1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuFaturasBaixas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFaturasBaixasManual As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFerramentas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFerramentasConfiguracoes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuRelatoriosSeparador2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuRelatoriosParcelasAberto As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuRelatoriosParcelasPagas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastrosSeparador2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuIntegracao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuIntegracaoContabilidade As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuIntegracaoContabilidadeLancamento As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuRelatoriosEspelhoFaturasEmitidas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFerramentasSamp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuIntegracaoContabilidadeEstorno As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFaturasBaixasAutomatica As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuRelatoriosListagemClientes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuRelatoriosListagemContatos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuRelatoriosListagemUsuarios As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents labelHost As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents labelHostname As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents labelSeparador1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents labelDBase As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents labelNomeDatabase As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents labelSeparador3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents labelUsuario As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents labelUsername As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents labelSeparador2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents labelEmpresa As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents labelNomeEmpresa As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents MenuFerramentasGerarAvcBaixaAutomatica As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastrosContasUsuarios As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastrosSeparador6 As System.Windows.Forms.ToolStripSeparator

    'Exigido pelo Windows Form Designer: cria os controles, monta a árvore do menu e o layout da janela.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MenuPrincipal = New MenuStripEx()
        Me.MenuCadastros = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuCadastrosEmpresa = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuCadastrosSeparador1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuCadastrosClientes = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuCadastrosContatos = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuCadastrosGruposEmpresariais = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuCadastrosSeparador2 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuCadastrosConcessoes = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuCadastrosBancos = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuCadastrosSeparador3 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuCadastrosAliquotasPisCofinsRgrTfsee = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuCadastrosIndicesIgpm = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuCadastrosIndicesIpca = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuCadastrosSeparador4 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuCadastrosMensagensFaturasCCT = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuCadastrosMensagensFaturasCCI = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuCadastrosFaturasAvulsasCCT = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuCadastrosFaturasJuros = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuCadastrosSeparador5 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuCadastrosContasEmail = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuCadastrosContasUsuarios = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuCadastrosPermissoesAcesso = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuCadastrosSeparador6 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuCadastrosSair = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFaturas = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFaturasImportarFaturasAvc = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFaturasVisualizarEnviarFaturas = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFaturasSeparador1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuFaturasBaixas = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFaturasBaixasManual = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFaturasBaixasAutomatica = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFaturasCancelamentos = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFaturasCancelamentosFaturas = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFaturasCancelamentosFaturasLote = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFaturasCancelamentosSeparador1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuFaturasCancelamentosBaixas = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFaturasCancelamentosBaixasLote = New System.Windows.Forms.ToolStripMenuItem()
        Me.AjustesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ParcelasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFaturasSeparador2 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuFaturasLocalizarParcelas = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFaturasComunicacaoInadimplencia = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuBoletos = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuBoletosGerarBoletosArquivoRemessa = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuBoletosProcessarArquivoRetorno = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ProcessarArqDeRetornoExternoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuBoletosSeparador1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuBoletosCancelamento = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuNFe = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuNFeValidadorDadosClientes = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuNFeGerenciadorNumeracaoNFe = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuNFeSeparador1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuNFeExportarArquivoEmissorNFe = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuNFeSeparador2 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuNFeImportarChavesAcesso = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuNFeSeparador3 = New System.Windows.Forms.ToolStripSeparator()
        Me.VerificarStatusEDisponibilidadeDasNFeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuRelatorios = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuRelatoriosParcelasAberto = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuRelatoriosParcelasPagas = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuRelatoriosSeparador1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuRelatoriosEspelhoFaturasEmitidas = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuRelatoriosSeparador2 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuRelatoriosListagemClientes = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuRelatoriosListagemContatos = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuRelatoriosListagemUsuarios = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuRelatoriosSeparador3 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuRelatoriosFaturasCanceladas = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuRelatoriosBaixasCanceladas = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuIntegracao = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuIntegracaoContabilidade = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuIntegracaoContabilidadeLancamento = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuIntegracaoContabilidadeEstorno = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuIntegracaoContabilidadeSeparador1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuIntegracaoContabilidadeConfig = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuIntegracaoFinanceiro = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuIntegracaoRmFluxusLancamento = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuIntegracaoRmFluxusEstorno = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuImportacao = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuImportacaoRMFluxus = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuImportacaoRMFluxusFaturas = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuImportacaoRMFluxusParcelas = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFerramentas = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFerramentasConfiguracoes = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFerramentasConfiguracoesFaturas = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFerramentasConfiguracoesFaturasTitulosFaturas = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFerramentasConfiguracoesFaturasHistoricoFaturamento = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFerramentasConfiguracoesFaturasHistoricoFaturamentoAvc = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFerramentasConfiguracoesFaturasHistoricoFaturamentoCct = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFerramentasConfiguracoesFaturasHistoricoFaturamentoCci = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFerramentasConfiguracoesFaturasHistoricoFaturamentoJuros = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFerramentasConfiguracoesFaturasHistoricoFaturamentoAvulsas = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFerramentasConfiguracoesFaturasDadosPagamento = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFerramentasConfiguracoesFaturasDadosPagamentoAvc = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFerramentasConfiguracoesFaturasDadosPagamentoCct = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFerramentasConfiguracoesFaturasDadosPagamentoCci = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFerramentasConfiguracoesFaturasDadosPagamentoJuros = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFerramentasConfiguracoesFaturasDadosPagamentoAvulsa = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFerramentasConfiguracoesProxy = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFerramentasSeparador1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuFerramentasBancoDados = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFerramentasBancoDadosCriarBackup = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFerramentasBancoDadosRestaurarBackup = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFerramentasBancoDadosSeparador1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuFerramentasBancoDadosConsultarBackupsAutomaticos = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFerramentasBancoDadosSeparador2 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuFerramentasBancoDadosParametrosConexao = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFerramentasSeparador2 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuFerramentasSamp = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFerramentasGerarAvcBaixaAutomatica = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFerramentasDividirAvc = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFerramentasSeparador3 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuFerramentasEmail = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFerramentasAtualizacaoCadastral = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFerramentasSeparador4 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuFerramentasAbrirPastaAutoUpdate = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFerramentasSeparador5 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuFerramentasTrocarUsuario = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFerramentasTrocarEmpresa = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuManutencao = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuManutencaoLimparOtimizarTabelas = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuManutencaoAtualizarTabelaConfiguracao = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuManutencaoGerarUpdateDat = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuAjuda = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuAjudaNotasVersao = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuAjudaVerificarAtualizacoes = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuAjudaSeparador1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuAjudaSolicitarAssistenciaRemota = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuAjudaSeparador2 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuAjudaSobre = New System.Windows.Forms.ToolStripMenuItem()
        Me.labelHost = New System.Windows.Forms.ToolStripStatusLabel()
        Me.labelHostname = New System.Windows.Forms.ToolStripStatusLabel()
        Me.labelSeparador1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.labelDBase = New System.Windows.Forms.ToolStripStatusLabel()
        Me.labelNomeDatabase = New System.Windows.Forms.ToolStripStatusLabel()
        Me.labelSeparador3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.labelUsuario = New System.Windows.Forms.ToolStripStatusLabel()
        Me.labelUsername = New System.Windows.Forms.ToolStripStatusLabel()
        Me.labelSeparador2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.labelEmpresa = New System.Windows.Forms.ToolStripStatusLabel()
        Me.labelNomeEmpresa = New System.Windows.Forms.ToolStripStatusLabel()
        Me.labelSpring = New System.Windows.Forms.ToolStripStatusLabel()
        Me.labelVersao = New System.Windows.Forms.ToolStripStatusLabel()
        Me.labelVersaoSistema = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.TimerCheckUpdate = New System.Windows.Forms.Timer(Me.components)
        Me.MenuPrincipal.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuPrincipal
        '
        Me.MenuPrincipal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuCadastros, Me.MenuFaturas, Me.MenuBoletos, Me.MenuNFe, Me.MenuRelatorios, Me.MenuIntegracao, Me.MenuImportacao, Me.MenuFerramentas, Me.MenuManutencao, Me.MenuAjuda})
        Me.MenuPrincipal.Name = "MenuPrincipal"
        '
        'MenuCadastros
        '
        Me.MenuCadastros.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuCadastrosEmpresa, Me.MenuCadastrosSeparador1, Me.MenuCadastrosClientes, Me.MenuCadastrosContatos, Me.MenuCadastrosGruposEmpresariais, Me.MenuCadastrosSeparador2, Me.MenuCadastrosConcessoes, Me.MenuCadastrosBancos, Me.MenuCadastrosSeparador3, Me.MenuCadastrosAliquotasPisCofinsRgrTfsee, Me.MenuCadastrosIndicesIgpm, Me.MenuCadastrosIndicesIpca, Me.MenuCadastrosSeparador4, Me.MenuCadastrosMensagensFaturasCCT, Me.MenuCadastrosMensagensFaturasCCI, Me.ToolStripMenuItem1, Me.MenuCadastrosFaturasAvulsasCCT, Me.MenuCadastrosFaturasJuros, Me.MenuCadastrosSeparador5, Me.MenuCadastrosContasEmail, Me.MenuCadastrosContasUsuarios, Me.MenuCadastrosPermissoesAcesso, Me.MenuCadastrosSeparador6, Me.MenuCadastrosSair})
        Me.MenuCadastros.Name = "MenuCadastros"
        Me.MenuCadastros.Text = "&Cadastros"
        Me.MenuCadastrosEmpresa.Name = "MenuCadastrosEmpresa"
        Me.MenuCadastrosEmpresa.Text = "Empresa"
        Me.MenuCadastrosSeparador1.Name = "MenuCadastrosSeparador1"
        Me.MenuCadastrosClientes.Name = "MenuCadastrosClientes"
        Me.MenuCadastrosClientes.Text = "Clientes"
        Me.MenuCadastrosContatos.Name = "MenuCadastrosContatos"
        Me.MenuCadastrosContatos.Text = "Contatos"
        Me.MenuCadastrosGruposEmpresariais.Name = "MenuCadastrosGruposEmpresariais"
        Me.MenuCadastrosGruposEmpresariais.Text = "Grupos Empresariais"
        Me.MenuCadastrosSeparador2.Name = "MenuCadastrosSeparador2"
        Me.MenuCadastrosConcessoes.Name = "MenuCadastrosConcessoes"
        Me.MenuCadastrosConcessoes.Text = "Concessões"
        Me.MenuCadastrosBancos.Name = "MenuCadastrosBancos"
        Me.MenuCadastrosBancos.Text = "Contas Bancárias"
        Me.MenuCadastrosSeparador3.Name = "MenuCadastrosSeparador3"
        Me.MenuCadastrosAliquotasPisCofinsRgrTfsee.Name = "MenuCadastrosAliquotasPisCofinsRgrTfsee"
        Me.MenuCadastrosAliquotasPisCofinsRgrTfsee.Text = "Alíquotas de PIS/COFINS/RGR/TFSEE"
        Me.MenuCadastrosIndicesIgpm.Name = "MenuCadastrosIndicesIgpm"
        Me.MenuCadastrosIndicesIgpm.Text = "Índices IGP-M"
        Me.MenuCadastrosIndicesIpca.Name = "MenuCadastrosIndicesIpca"
        Me.MenuCadastrosIndicesIpca.Text = "Índices IPCA"
        Me.MenuCadastrosSeparador4.Name = "MenuCadastrosSeparador4"
        Me.MenuCadastrosMensagensFaturasCCT.Name = "MenuCadastrosMensagensFaturasCCT"
        Me.MenuCadastrosMensagensFaturasCCT.Text = "Mensagens das Faturas de CCT"
        Me.MenuCadastrosMensagensFaturasCCI.Name = "MenuCadastrosMensagensFaturasCCI"
        Me.MenuCadastrosMensagensFaturasCCI.Text = "Mensagens das Faturas de CCI"
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Text = "Mensagens das Faturas Avulsas"
        Me.MenuCadastrosFaturasAvulsasCCT.Name = "MenuCadastrosFaturasAvulsasCCT"
        Me.MenuCadastrosFaturasAvulsasCCT.Text = "Faturas Avulsas/CCT/CCI"
        Me.MenuCadastrosFaturasJuros.Name = "MenuCadastrosFaturasJuros"
        Me.MenuCadastrosFaturasJuros.Text = "Faturas de Juros"
        Me.MenuCadastrosSeparador5.Name = "MenuCadastrosSeparador5"
        Me.MenuCadastrosContasEmail.Name = "MenuCadastrosContasEmail"
        Me.MenuCadastrosContasEmail.Text = "Contas de E-mail"
        Me.MenuCadastrosContasUsuarios.Name = "MenuCadastrosContasUsuarios"
        Me.MenuCadastrosContasUsuarios.Text = "Contas de Usuários"
        Me.MenuCadastrosPermissoesAcesso.Name = "MenuCadastrosPermissoesAcesso"
        Me.MenuCadastrosPermissoesAcesso.Text = "Permissões de Acesso"
        Me.MenuCadastrosSeparador6.Name = "MenuCadastrosSeparador6"
        Me.MenuCadastrosSair.Name = "MenuCadastrosSair"
        Me.MenuCadastrosSair.Text = "Sair"
        '
        'MenuFaturas
        '
        Me.MenuFaturas.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuFaturasImportarFaturasAvc, Me.MenuFaturasVisualizarEnviarFaturas, Me.MenuFaturasSeparador1, Me.MenuFaturasBaixas, Me.MenuFaturasCancelamentos, Me.AjustesToolStripMenuItem, Me.MenuFaturasSeparador2, Me.MenuFaturasLocalizarParcelas, Me.MenuFaturasComunicacaoInadimplencia})
        Me.MenuFaturas.Name = "MenuFaturas"
        Me.MenuFaturas.Text = "&Faturas"
        Me.MenuFaturasImportarFaturasAvc.Name = "MenuFaturasImportarFaturasAvc"
        Me.MenuFaturasImportarFaturasAvc.Text = "Importar Faturas do AVC"
        Me.MenuFaturasVisualizarEnviarFaturas.Name = "MenuFaturasVisualizarEnviarFaturas"
        Me.MenuFaturasVisualizarEnviarFaturas.Text = "Visualizar/Enviar Faturas"
        Me.MenuFaturasSeparador1.Name = "MenuFaturasSeparador1"
        Me.MenuFaturasBaixas.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuFaturasBaixasManual, Me.MenuFaturasBaixasAutomatica})
        Me.MenuFaturasBaixas.Name = "MenuFaturasBaixas"
        Me.MenuFaturasBaixas.Text = "Baixas"
        Me.MenuFaturasBaixasManual.Name = "MenuFaturasBaixasManual"
        Me.MenuFaturasBaixasManual.Text = "Manual"
        Me.MenuFaturasBaixasAutomatica.Name = "MenuFaturasBaixasAutomatica"
        Me.MenuFaturasBaixasAutomatica.Text = "Automática"
        Me.MenuFaturasCancelamentos.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuFaturasCancelamentosFaturas, Me.MenuFaturasCancelamentosFaturasLote, Me.MenuFaturasCancelamentosSeparador1, Me.MenuFaturasCancelamentosBaixas, Me.MenuFaturasCancelamentosBaixasLote})
        Me.MenuFaturasCancelamentos.Name = "MenuFaturasCancelamentos"
        Me.MenuFaturasCancelamentos.Text = "Cancelamentos"
        Me.MenuFaturasCancelamentosFaturas.Name = "MenuFaturasCancelamentosFaturas"
        Me.MenuFaturasCancelamentosFaturas.Text = "Faturas"
        Me.MenuFaturasCancelamentosFaturasLote.Name = "MenuFaturasCancelamentosFaturasLote"
        Me.MenuFaturasCancelamentosFaturasLote.Text = "Faturas em Lote"
        Me.MenuFaturasCancelamentosSeparador1.Name = "MenuFaturasCancelamentosSeparador1"
        Me.MenuFaturasCancelamentosBaixas.Name = "MenuFaturasCancelamentosBaixas"
        Me.MenuFaturasCancelamentosBaixas.Text = "Baixas"
        Me.MenuFaturasCancelamentosBaixasLote.Name = "MenuFaturasCancelamentosBaixasLote"
        Me.MenuFaturasCancelamentosBaixasLote.Text = "Baixas em Lote"
        Me.AjustesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ParcelasToolStripMenuItem})
        Me.AjustesToolStripMenuItem.Name = "AjustesToolStripMenuItem"
        Me.AjustesToolStripMenuItem.Text = "Ajustes"
        Me.ParcelasToolStripMenuItem.Name = "ParcelasToolStripMenuItem"
        Me.ParcelasToolStripMenuItem.Text = "Parcelas"
        Me.MenuFaturasSeparador2.Name = "MenuFaturasSeparador2"
        Me.MenuFaturasLocalizarParcelas.Name = "MenuFaturasLocalizarParcelas"
        Me.MenuFaturasLocalizarParcelas.Text = "Localizar Parcelas"
        Me.MenuFaturasComunicacaoInadimplencia.Name = "MenuFaturasComunicacaoInadimplencia"
        Me.MenuFaturasComunicacaoInadimplencia.Text = "Comunicação de Inadimplência"
        '
        'MenuBoletos
        '
        Me.MenuBoletos.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuBoletosGerarBoletosArquivoRemessa, Me.MenuBoletosProcessarArquivoRetorno, Me.ToolStripSeparator1, Me.ProcessarArqDeRetornoExternoToolStripMenuItem, Me.MenuBoletosSeparador1, Me.MenuBoletosCancelamento})
        Me.MenuBoletos.Name = "MenuBoletos"
        Me.MenuBoletos.Text = "&Boletos"
        Me.MenuBoletosGerarBoletosArquivoRemessa.Name = "MenuBoletosGerarBoletosArquivoRemessa"
        Me.MenuBoletosGerarBoletosArquivoRemessa.Text = "Gerar Boletos/Arquivo de Remessa"
        Me.MenuBoletosProcessarArquivoRetorno.Name = "MenuBoletosProcessarArquivoRetorno"
        Me.MenuBoletosProcessarArquivoRetorno.Text = "Processar Arquivo de Retorno"
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ProcessarArqDeRetornoExternoToolStripMenuItem.Name = "ProcessarArqDeRetornoExternoToolStripMenuItem"
        Me.ProcessarArqDeRetornoExternoToolStripMenuItem.Text = "Processar Arq. de Retorno Externo"
        Me.MenuBoletosSeparador1.Name = "MenuBoletosSeparador1"
        Me.MenuBoletosCancelamento.Name = "MenuBoletosCancelamento"
        Me.MenuBoletosCancelamento.Text = "Cancelamento de Boletos"
        '
        'MenuNFe
        '
        Me.MenuNFe.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuNFeValidadorDadosClientes, Me.MenuNFeGerenciadorNumeracaoNFe, Me.MenuNFeSeparador1, Me.MenuNFeExportarArquivoEmissorNFe, Me.MenuNFeSeparador2, Me.MenuNFeImportarChavesAcesso, Me.MenuNFeSeparador3, Me.VerificarStatusEDisponibilidadeDasNFeToolStripMenuItem})
        Me.MenuNFe.Name = "MenuNFe"
        Me.MenuNFe.Text = "&NF-e"
        Me.MenuNFeValidadorDadosClientes.Name = "MenuNFeValidadorDadosClientes"
        Me.MenuNFeValidadorDadosClientes.Text = "Validador de Dados dos Clientes"
        Me.MenuNFeGerenciadorNumeracaoNFe.Name = "MenuNFeGerenciadorNumeracaoNFe"
        Me.MenuNFeGerenciadorNumeracaoNFe.Text = "Gerenciador de Numeração de NF-e"
        Me.MenuNFeSeparador1.Name = "MenuNFeSeparador1"
        Me.MenuNFeExportarArquivoEmissorNFe.Name = "MenuNFeExportarArquivoEmissorNFe"
        Me.MenuNFeExportarArquivoEmissorNFe.Text = "Exportar Arquivo para o Emissor de NF-e"
        Me.MenuNFeSeparador2.Name = "MenuNFeSeparador2"
        Me.MenuNFeImportarChavesAcesso.Name = "MenuNFeImportarChavesAcesso"
        Me.MenuNFeImportarChavesAcesso.Text = "Importar Chaves de Acesso"
        Me.MenuNFeSeparador3.Name = "MenuNFeSeparador3"
        Me.VerificarStatusEDisponibilidadeDasNFeToolStripMenuItem.Name = "VerificarStatusEDisponibilidadeDasNFeToolStripMenuItem"
        Me.VerificarStatusEDisponibilidadeDasNFeToolStripMenuItem.Text = "Verificar Status e Disponibilidade das NF-e"
        '
        'MenuRelatorios
        '
        Me.MenuRelatorios.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuRelatoriosParcelasAberto, Me.MenuRelatoriosParcelasPagas, Me.MenuRelatoriosSeparador1, Me.MenuRelatoriosEspelhoFaturasEmitidas, Me.MenuRelatoriosSeparador2, Me.MenuRelatoriosListagemClientes, Me.MenuRelatoriosListagemContatos, Me.MenuRelatoriosListagemUsuarios, Me.MenuRelatoriosSeparador3, Me.MenuRelatoriosFaturasCanceladas, Me.MenuRelatoriosBaixasCanceladas})
        Me.MenuRelatorios.Name = "MenuRelatorios"
        Me.MenuRelatorios.Text = "&Relatórios"
        Me.MenuRelatoriosParcelasAberto.Name = "MenuRelatoriosParcelasAberto"
        Me.MenuRelatoriosParcelasAberto.Text = "Parcelas em Aberto"
        Me.MenuRelatoriosParcelasPagas.Name = "MenuRelatoriosParcelasPagas"
        Me.MenuRelatoriosParcelasPagas.Text = "Parcelas Pagas"
        Me.MenuRelatoriosSeparador1.Name = "MenuRelatoriosSeparador1"
        Me.MenuRelatoriosEspelhoFaturasEmitidas.Name = "MenuRelatoriosEspelhoFaturasEmitidas"
        Me.MenuRelatoriosEspelhoFaturasEmitidas.Text = "Espelho das Faturas Emitidas"
        Me.MenuRelatoriosSeparador2.Name = "MenuRelatoriosSeparador2"
        Me.MenuRelatoriosListagemClientes.Name = "MenuRelatoriosListagemClientes"
        Me.MenuRelatoriosListagemClientes.Text = "Listagem de Clientes"
        Me.MenuRelatoriosListagemContatos.Name = "MenuRelatoriosListagemContatos"
        Me.MenuRelatoriosListagemContatos.Text = "Listagem de Contatos"
        Me.MenuRelatoriosListagemUsuarios.Name = "MenuRelatoriosListagemUsuarios"
        Me.MenuRelatoriosListagemUsuarios.Text = "Listagem de Usuários"
        Me.MenuRelatoriosSeparador3.Name = "MenuRelatoriosSeparador3"
        Me.MenuRelatoriosFaturasCanceladas.Name = "MenuRelatoriosFaturasCanceladas"
        Me.MenuRelatoriosFaturasCanceladas.Text = "Faturas Canceladas"
        Me.MenuRelatoriosBaixasCanceladas.Name = "MenuRelatoriosBaixasCanceladas"
        Me.MenuRelatoriosBaixasCanceladas.Text = "Baixas Canceladas"
        '
        'MenuIntegracao
        '
        Me.MenuIntegracao.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuIntegracaoContabilidade, Me.MenuIntegracaoFinanceiro})
        Me.MenuIntegracao.Name = "MenuIntegracao"
        Me.MenuIntegracao.Text = "&Integração"
        Me.MenuIntegracaoContabilidade.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuIntegracaoContabilidadeLancamento, Me.MenuIntegracaoContabilidadeEstorno, Me.MenuIntegracaoContabilidadeSeparador1, Me.MenuIntegracaoContabilidadeConfig})
        Me.MenuIntegracaoContabilidade.Name = "MenuIntegracaoContabilidade"
        Me.MenuIntegracaoContabilidade.Text = "Contabilidade"
        Me.MenuIntegracaoContabilidadeLancamento.Name = "MenuIntegracaoContabilidadeLancamento"
        Me.MenuIntegracaoContabilidadeLancamento.Text = "Lançamento"
        Me.MenuIntegracaoContabilidadeEstorno.Name = "MenuIntegracaoContabilidadeEstorno"
        Me.MenuIntegracaoContabilidadeEstorno.Text = "Estorno"
        Me.MenuIntegracaoContabilidadeSeparador1.Name = "MenuIntegracaoContabilidadeSeparador1"
        Me.MenuIntegracaoContabilidadeConfig.Name = "MenuIntegracaoContabilidadeConfig"
        Me.MenuIntegracaoContabilidadeConfig.Text = "Configuração"
        Me.MenuIntegracaoFinanceiro.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuIntegracaoRmFluxusLancamento, Me.MenuIntegracaoRmFluxusEstorno})
        Me.MenuIntegracaoFinanceiro.Name = "MenuIntegracaoFinanceiro"
        Me.MenuIntegracaoFinanceiro.Text = "Financeiro (RM Fluxus)"
        Me.MenuIntegracaoRmFluxusLancamento.Name = "MenuIntegracaoRmFluxusLancamento"
        Me.MenuIntegracaoRmFluxusLancamento.Text = "Lançamento"
        Me.MenuIntegracaoRmFluxusEstorno.Name = "MenuIntegracaoRmFluxusEstorno"
        Me.MenuIntegracaoRmFluxusEstorno.Text = "Estorno"
        '
        'MenuImportacao
        '
        Me.MenuImportacao.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuImportacaoRMFluxus})
        Me.MenuImportacao.Name = "MenuImportacao"
        Me.MenuImportacao.Text = "I&mportação"
        Me.MenuImportacaoRMFluxus.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuImportacaoRMFluxusFaturas, Me.MenuImportacaoRMFluxusParcelas})
        Me.MenuImportacaoRMFluxus.Name = "MenuImportacaoRMFluxus"
        Me.MenuImportacaoRMFluxus.Text = "RM Fluxus"
        Me.MenuImportacaoRMFluxusFaturas.Name = "MenuImportacaoRMFluxusFaturas"
        Me.MenuImportacaoRMFluxusFaturas.Text = "Faturas"
        Me.MenuImportacaoRMFluxusParcelas.Name = "MenuImportacaoRMFluxusParcelas"
        Me.MenuImportacaoRMFluxusParcelas.Text = "Parcelas"
        '
        'MenuFerramentas
        '
        Me.MenuFerramentas.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuFerramentasConfiguracoes, Me.MenuFerramentasConfiguracoesFaturas, Me.MenuFerramentasConfiguracoesProxy, Me.MenuFerramentasSeparador1, Me.MenuFerramentasBancoDados, Me.MenuFerramentasSeparador2, Me.MenuFerramentasSamp, Me.MenuFerramentasGerarAvcBaixaAutomatica, Me.MenuFerramentasDividirAvc, Me.MenuFerramentasSeparador3, Me.MenuFerramentasEmail, Me.MenuFerramentasAtualizacaoCadastral, Me.MenuFerramentasSeparador4, Me.MenuFerramentasAbrirPastaAutoUpdate, Me.MenuFerramentasSeparador5, Me.MenuFerramentasTrocarUsuario, Me.MenuFerramentasTrocarEmpresa})
        Me.MenuFerramentas.Name = "MenuFerramentas"
        Me.MenuFerramentas.Text = "F&erramentas"
        Me.MenuFerramentasConfiguracoes.Name = "MenuFerramentasConfiguracoes"
        Me.MenuFerramentasConfiguracoes.Text = "Configurações"
        Me.MenuFerramentasConfiguracoesFaturas.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuFerramentasConfiguracoesFaturasTitulosFaturas, Me.MenuFerramentasConfiguracoesFaturasHistoricoFaturamento, Me.MenuFerramentasConfiguracoesFaturasDadosPagamento})
        Me.MenuFerramentasConfiguracoesFaturas.Name = "MenuFerramentasConfiguracoesFaturas"
        Me.MenuFerramentasConfiguracoesFaturas.Text = "Configurações das Faturas"
        Me.MenuFerramentasConfiguracoesFaturasTitulosFaturas.Name = "MenuFerramentasConfiguracoesFaturasTitulosFaturas"
        Me.MenuFerramentasConfiguracoesFaturasTitulosFaturas.Text = "Títulos das Faturas"
        Me.MenuFerramentasConfiguracoesFaturasHistoricoFaturamento.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuFerramentasConfiguracoesFaturasHistoricoFaturamentoAvc, Me.MenuFerramentasConfiguracoesFaturasHistoricoFaturamentoCct, Me.MenuFerramentasConfiguracoesFaturasHistoricoFaturamentoCci, Me.MenuFerramentasConfiguracoesFaturasHistoricoFaturamentoJuros, Me.MenuFerramentasConfiguracoesFaturasHistoricoFaturamentoAvulsas})
        Me.MenuFerramentasConfiguracoesFaturasHistoricoFaturamento.Name = "MenuFerramentasConfiguracoesFaturasHistoricoFaturamento"
        Me.MenuFerramentasConfiguracoesFaturasHistoricoFaturamento.Text = "Histórico de Faturamento"
        Me.MenuFerramentasConfiguracoesFaturasHistoricoFaturamentoAvc.Name = "MenuFerramentasConfiguracoesFaturasHistoricoFaturamentoAvc"
        Me.MenuFerramentasConfiguracoesFaturasHistoricoFaturamentoAvc.Text = "AVC"
        Me.MenuFerramentasConfiguracoesFaturasHistoricoFaturamentoCct.Name = "MenuFerramentasConfiguracoesFaturasHistoricoFaturamentoCct"
        Me.MenuFerramentasConfiguracoesFaturasHistoricoFaturamentoCct.Text = "CCT"
        Me.MenuFerramentasConfiguracoesFaturasHistoricoFaturamentoCci.Name = "MenuFerramentasConfiguracoesFaturasHistoricoFaturamentoCci"
        Me.MenuFerramentasConfiguracoesFaturasHistoricoFaturamentoCci.Text = "CCI"
        Me.MenuFerramentasConfiguracoesFaturasHistoricoFaturamentoJuros.Name = "MenuFerramentasConfiguracoesFaturasHistoricoFaturamentoJuros"
        Me.MenuFerramentasConfiguracoesFaturasHistoricoFaturamentoJuros.Text = "Juros"
        Me.MenuFerramentasConfiguracoesFaturasHistoricoFaturamentoAvulsas.Name = "MenuFerramentasConfiguracoesFaturasHistoricoFaturamentoAvulsas"
        Me.MenuFerramentasConfiguracoesFaturasHistoricoFaturamentoAvulsas.Text = "Avulsas"
        Me.MenuFerramentasConfiguracoesFaturasDadosPagamento.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuFerramentasConfiguracoesFaturasDadosPagamentoAvc, Me.MenuFerramentasConfiguracoesFaturasDadosPagamentoCct, Me.MenuFerramentasConfiguracoesFaturasDadosPagamentoCci, Me.MenuFerramentasConfiguracoesFaturasDadosPagamentoJuros, Me.MenuFerramentasConfiguracoesFaturasDadosPagamentoAvulsa})
        Me.MenuFerramentasConfiguracoesFaturasDadosPagamento.Name = "MenuFerramentasConfiguracoesFaturasDadosPagamento"
        Me.MenuFerramentasConfiguracoesFaturasDadosPagamento.Text = "Dados para Pagamento"
        Me.MenuFerramentasConfiguracoesFaturasDadosPagamentoAvc.Name = "MenuFerramentasConfiguracoesFaturasDadosPagamentoAvc"
        Me.MenuFerramentasConfiguracoesFaturasDadosPagamentoAvc.Text = "AVC"
        Me.MenuFerramentasConfiguracoesFaturasDadosPagamentoCct.Name = "MenuFerramentasConfiguracoesFaturasDadosPagamentoCct"
        Me.MenuFerramentasConfiguracoesFaturasDadosPagamentoCct.Text = "CCT"
        Me.MenuFerramentasConfiguracoesFaturasDadosPagamentoCci.Name = "MenuFerramentasConfiguracoesFaturasDadosPagamentoCci"
        Me.MenuFerramentasConfiguracoesFaturasDadosPagamentoCci.Text = "CCI"
        Me.MenuFerramentasConfiguracoesFaturasDadosPagamentoJuros.Name = "MenuFerramentasConfiguracoesFaturasDadosPagamentoJuros"
        Me.MenuFerramentasConfiguracoesFaturasDadosPagamentoJuros.Text = "Juros"
        Me.MenuFerramentasConfiguracoesFaturasDadosPagamentoAvulsa.Name = "MenuFerramentasConfiguracoesFaturasDadosPagamentoAvulsa"
        Me.MenuFerramentasConfiguracoesFaturasDadosPagamentoAvulsa.Text = "Avulsas"
        Me.MenuFerramentasConfiguracoesProxy.Name = "MenuFerramentasConfiguracoesProxy"
        Me.MenuFerramentasConfiguracoesProxy.Text = "Configurações de Proxy"
        Me.MenuFerramentasSeparador1.Name = "MenuFerramentasSeparador1"
        Me.MenuFerramentasBancoDados.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuFerramentasBancoDadosCriarBackup, Me.MenuFerramentasBancoDadosRestaurarBackup, Me.MenuFerramentasBancoDadosSeparador1, Me.MenuFerramentasBancoDadosConsultarBackupsAutomaticos, Me.MenuFerramentasBancoDadosSeparador2, Me.MenuFerramentasBancoDadosParametrosConexao})
        Me.MenuFerramentasBancoDados.Name = "MenuFerramentasBancoDados"
        Me.MenuFerramentasBancoDados.Text = "Banco de Dados"
        Me.MenuFerramentasBancoDadosCriarBackup.Name = "MenuFerramentasBancoDadosCriarBackup"
        Me.MenuFerramentasBancoDadosCriarBackup.Text = "Criar Back-up"
        Me.MenuFerramentasBancoDadosRestaurarBackup.Name = "MenuFerramentasBancoDadosRestaurarBackup"
        Me.MenuFerramentasBancoDadosRestaurarBackup.Text = "Restaurar Back-up"
        Me.MenuFerramentasBancoDadosSeparador1.Name = "MenuFerramentasBancoDadosSeparador1"
        Me.MenuFerramentasBancoDadosConsultarBackupsAutomaticos.Name = "MenuFerramentasBancoDadosConsultarBackupsAutomaticos"
        Me.MenuFerramentasBancoDadosConsultarBackupsAutomaticos.Text = "Consultar Back-ups Automáticos"
        Me.MenuFerramentasBancoDadosSeparador2.Name = "MenuFerramentasBancoDadosSeparador2"
        Me.MenuFerramentasBancoDadosParametrosConexao.Name = "MenuFerramentasBancoDadosParametrosConexao"
        Me.MenuFerramentasBancoDadosParametrosConexao.Text = "Parâmetros de Conexão"
        Me.MenuFerramentasSeparador2.Name = "MenuFerramentasSeparador2"
        Me.MenuFerramentasSamp.Name = "MenuFerramentasSamp"
        Me.MenuFerramentasSamp.Text = "SAMP"
        Me.MenuFerramentasGerarAvcBaixaAutomatica.Name = "MenuFerramentasGerarAvcBaixaAutomatica"
        Me.MenuFerramentasGerarAvcBaixaAutomatica.Text = "Gerar AVC para Baixa Automática"
        Me.MenuFerramentasDividirAvc.Name = "MenuFerramentasDividirAvc"
        Me.MenuFerramentasDividirAvc.Text = "Dividir AVC"
        Me.MenuFerramentasSeparador3.Name = "MenuFerramentasSeparador3"
        Me.MenuFerramentasEmail.Name = "MenuFerramentasEmail"
        Me.MenuFerramentasEmail.Text = "E-mail"
        Me.MenuFerramentasAtualizacaoCadastral.Name = "MenuFerramentasAtualizacaoCadastral"
        Me.MenuFerramentasAtualizacaoCadastral.Text = "Atualização Cadastral"
        Me.MenuFerramentasSeparador4.Name = "MenuFerramentasSeparador4"
        Me.MenuFerramentasAbrirPastaAutoUpdate.Name = "MenuFerramentasAbrirPastaAutoUpdate"
        Me.MenuFerramentasAbrirPastaAutoUpdate.Text = "Abrir Pasta do AutoUpdate"
        Me.MenuFerramentasSeparador5.Name = "MenuFerramentasSeparador5"
        Me.MenuFerramentasTrocarUsuario.Name = "MenuFerramentasTrocarUsuario"
        Me.MenuFerramentasTrocarUsuario.Text = "Trocar Usuário"
        Me.MenuFerramentasTrocarEmpresa.Name = "MenuFerramentasTrocarEmpresa"
        Me.MenuFerramentasTrocarEmpresa.Text = "Trocar Empresa"
        '
        'MenuManutencao
        '
        Me.MenuManutencao.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuManutencaoLimparOtimizarTabelas, Me.MenuManutencaoAtualizarTabelaConfiguracao, Me.MenuManutencaoGerarUpdateDat})
        Me.MenuManutencao.Name = "MenuManutencao"
        Me.MenuManutencao.Text = "Manu&tenção"
        Me.MenuManutencaoLimparOtimizarTabelas.Name = "MenuManutencaoLimparOtimizarTabelas"
        Me.MenuManutencaoLimparOtimizarTabelas.Text = "Limpar/Otimizar Tabelas"
        Me.MenuManutencaoAtualizarTabelaConfiguracao.Name = "MenuManutencaoAtualizarTabelaConfiguracao"
        Me.MenuManutencaoAtualizarTabelaConfiguracao.Text = "Atualizar Tabela de Configuração"
        Me.MenuManutencaoGerarUpdateDat.Name = "MenuManutencaoGerarUpdateDat"
        Me.MenuManutencaoGerarUpdateDat.Text = "Gerar Update.dat"
        '
        'MenuAjuda
        '
        Me.MenuAjuda.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuAjudaNotasVersao, Me.MenuAjudaVerificarAtualizacoes, Me.MenuAjudaSeparador1, Me.MenuAjudaSolicitarAssistenciaRemota, Me.MenuAjudaSeparador2, Me.MenuAjudaSobre})
        Me.MenuAjuda.Name = "MenuAjuda"
        Me.MenuAjuda.Text = "A&juda"
        Me.MenuAjudaNotasVersao.Name = "MenuAjudaNotasVersao"
        Me.MenuAjudaNotasVersao.Text = "Notas da Versão"
        Me.MenuAjudaVerificarAtualizacoes.Name = "MenuAjudaVerificarAtualizacoes"
        Me.MenuAjudaVerificarAtualizacoes.Text = "Verificar Atualizações"
        Me.MenuAjudaSeparador1.Name = "MenuAjudaSeparador1"
        Me.MenuAjudaSolicitarAssistenciaRemota.Name = "MenuAjudaSolicitarAssistenciaRemota"
        Me.MenuAjudaSolicitarAssistenciaRemota.Text = "Solicitar Assistência Remota"
        Me.MenuAjudaSeparador2.Name = "MenuAjudaSeparador2"
        Me.MenuAjudaSobre.Name = "MenuAjudaSobre"
        Me.MenuAjudaSobre.Text = "Sobre o Fat-T"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.labelHost, Me.labelHostname, Me.labelSeparador1, Me.labelDBase, Me.labelNomeDatabase, Me.labelSeparador3, Me.labelUsuario, Me.labelUsername, Me.labelSeparador2, Me.labelEmpresa, Me.labelNomeEmpresa, Me.labelSpring, Me.labelVersao, Me.labelVersaoSistema})
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.labelHost.Name = "labelHost"
        Me.labelHost.Text = "Servidor:"
        Me.labelHostname.Name = "labelHostname"
        Me.labelSeparador1.Name = "labelSeparador1"
        Me.labelSeparador1.Text = "|"
        Me.labelDBase.Name = "labelDBase"
        Me.labelDBase.Text = "Banco de Dados:"
        Me.labelNomeDatabase.Name = "labelNomeDatabase"
        Me.labelSeparador3.Name = "labelSeparador3"
        Me.labelSeparador3.Text = "|"
        Me.labelUsuario.Name = "labelUsuario"
        Me.labelUsuario.Text = "Usuário:"
        Me.labelUsername.Name = "labelUsername"
        Me.labelSeparador2.Name = "labelSeparador2"
        Me.labelSeparador2.Text = "|"
        Me.labelEmpresa.Name = "labelEmpresa"
        Me.labelEmpresa.Text = "Empresa:"
        Me.labelNomeEmpresa.Name = "labelNomeEmpresa"
        Me.labelSpring.Name = "labelSpring"
        Me.labelSpring.Spring = True
        Me.labelVersao.Name = "labelVersao"
        Me.labelVersao.Text = "Versão:"
        Me.labelVersaoSistema.Name = "labelVersaoSistema"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.PictureBox2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'PictureBox2 (logotipo da empresa)
        '
        Me.PictureBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.TabStop = False
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.PictureBox1, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.PictureBox3, 1, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'PictureBox1
        '
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.TabStop = False
        '
        'TimerCheckUpdate
        '
        Me.TimerCheckUpdate.Interval = 1000
        '
        'frmPrincipal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1024, 700)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuPrincipal)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuPrincipal
        Me.Name = "frmPrincipal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Fat-T"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuPrincipal.ResumeLayout(False)
        Me.MenuPrincipal.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
