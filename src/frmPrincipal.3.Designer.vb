Partial Class frmPrincipal
    Inherits System.Windows.Forms.Form

    Friend WithEvents MenuBoletosCancelamento As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFerramentasEmail As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuManutencaoGerarUpdateDat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TimerCheckUpdate As System.Windows.Forms.Timer
    Friend WithEvents MenuIntegracaoFinanceiro As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuIntegracaoRmFluxusLancamento As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuIntegracaoRmFluxusEstorno As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFaturasSeparador2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuFaturasLocalizarParcelas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFerramentasConfiguracoesProxy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuIntegracaoContabilidadeSeparador1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuIntegracaoContabilidadeConfig As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents MenuAjudaSolicitarAssistenciaRemota As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuAjudaSeparador2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuFerramentasAtualizacaoCadastral As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFerramentasSeparador5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuCadastrosContasEmail As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFerramentasBancoDadosSeparador2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuFerramentasBancoDadosConsultarBackupsAutomaticos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastrosIndicesIpca As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastrosGruposEmpresariais As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastrosMensagensFaturasCCI As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFaturasComunicacaoInadimplencia As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuNFe As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuNFeValidadorDadosClientes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuNFeGerenciadorNumeracaoNFe As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuNFeSeparador1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuNFeExportarArquivoEmissorNFe As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuNFeImportarChavesAcesso As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuNFeSeparador2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents VerificarStatusEDisponibilidadeDasNFeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuNFeSeparador3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuFerramentasDividirAvc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFerramentasConfiguracoesFaturas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFerramentasConfiguracoesFaturasTitulosFaturas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFerramentasConfiguracoesFaturasHistoricoFaturamento As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFerramentasConfiguracoesFaturasHistoricoFaturamentoAvc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFerramentasConfiguracoesFaturasHistoricoFaturamentoCct As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFerramentasConfiguracoesFaturasHistoricoFaturamentoCci As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFerramentasConfiguracoesFaturasHistoricoFaturamentoJuros As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFerramentasConfiguracoesFaturasHistoricoFaturamentoAvulsas As System.Windows.Forms.ToolStripMenuItem
End Class
