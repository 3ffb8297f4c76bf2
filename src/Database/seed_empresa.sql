-- Semente mínima do banco de uma empresa (ex. `fatt_demo`): a empresa e os
-- parâmetros que o início do programa lê sem valor padrão e o leiaute do boleto.
-- id_empresa 1 não está na lista de ids fixos de frmPrincipal_Load.
INSERT IGNORE INTO `empresa` (`id_empresa`, `razao_social`, `cnpj`, `endereco`, `numero`, `complemento`, `bairro`, `cep`, `cidade`, `uf`, `cod_cidade`, `fone`, `fax`, `inscricao_estadual`, `inscricao_municipal`) VALUES
  (1, 'Empresa Demonstração Transmissora S.A.', '12.345.678/0001-95', 'Avenida Central', '1000', 'Sala 101', 'Centro', '74000-000', 'Goiânia', 'GO', 5208707, '(62) 3000-0000', '', '', '');

-- Sem estas linhas o início liga a procura de atualizações (rede e Internet),
-- lê um valor vazio como booleano e cai no tratamento de erro.
-- sistema.versaoBancoDados como UpdateDatabase a cria (0 = nenhum bloco de db_update.txt aplicado).
INSERT IGNORE INTO `configuracoes` (`nome`, `tipo`, `valor`, `valor_padrao`, `descricao`, `acesso`) VALUES
  ('sistema.versaoBancoDados', 'String', '0', '0', 'Última atualização do banco de dados', 1),
  ('sistema.cadastroUnicoClientesContatos', 'Boolean', 'False', 'False', 'Clientes e contatos no esquema de prefixo.', 0),
  ('sistema.backup.backupAutomatico', 'Boolean', 'False', 'False', 'Backup diário automático ao entrar.', 0),
  ('autoUpdate.rede.checarAoIniciar', 'Boolean', 'False', 'True', 'Indica se o sistema deve verificar atualizações na rede ao iniciar.', 0),
  ('autoUpdate.internet.checarAoIniciar', 'Boolean', 'False', 'True', 'Indica se o sistema deve verificar atualizações na Internet ao iniciar.', 0),
  ('boleto.arquivoRpt', 'String', 'boleto.rpt', 'boleto.rpt', 'Leiaute do boleto na pasta Report do programa (o código não tem valor padrão).', 0),
  -- GetAliquotaPisCofins lê este parâmetro sem valor padrão (faturas avulsas, de CCT e de CCI).
  ('fatura.pisCofins.aliquotasFixas', 'Boolean', 'False', 'False', 'Usa as mesmas alíquotas de PIS e COFINS em todos os meses.', 0);

-- Parâmetros que as faturas em HTML, o envio e a exportação leem sem valor padrão
-- (um valor vazio lido como booleano cai em erro).
INSERT IGNORE INTO `configuracoes` (`nome`, `tipo`, `valor`, `valor_padrao`, `descricao`, `acesso`) VALUES
  ('sistema.email.embedLogoEmpresa', 'Boolean', 'False', 'False', 'Embute o logotipo na fatura em HTML.', 0),
  ('boleto.criarLinkFaturas', 'Boolean', 'False', 'False', 'Cria nas faturas os links para os boletos.', 0),
  ('sistema.email.anexarBoletos', 'Boolean', 'False', 'False', 'Anexa os boletos ao e-mail da fatura.', 0),
  ('fatura.gerarFaturaTxt', 'Boolean', 'True', 'True', 'Gera o FATURAS.TXT nas pastas de exportação.', 0),
  ('sistema.nfe.ativa', 'Boolean', 'False', 'False', 'Ativa a NF-e.', 0),
  ('sistema.nfe.gerarNfeTxt', 'Boolean', 'False', 'False', 'Gera o NFE.TXT nas pastas do repositório de NF-e.', 0);

-- Conta de envio: o receptor SMTP local que scripts/correio.sh sobe (sem autenticação nem SSL).
INSERT IGNORE INTO `contas_email` (`id`, `nome_remetente`, `email_remetente`, `smtp_host`, `smtp_port`, `smtp_user`, `smtp_pass`, `enable_ssl`, `conta_padrao`) VALUES
  (1, 'Faturamento', 'faturamento@localhost', '127.0.0.1', 2525, '', '', 0, 1);

-- Modelo da fatura em HTML que GetFaturaHtml preenche (parcelas 1 a 3, total, histórico e
-- dados para pagamento).
INSERT IGNORE INTO `modelo_fatura_html` (`modelo`, `conteudo`) VALUES ('fatura_end_entrega',
'<html><head><meta charset="utf-8"><title>Fatura [CABECALHO.COD_FATURA, ''000000'']</title></head><body>
<table width="700" border="1" cellpadding="4" cellspacing="0">
<tr><td><img src="[SISTEMA.EMPRESA_LOGO_WEB]" alt=""> <b>[EMPRESA.RAZAO_SOCIAL]</b><br>
[EMPRESA.ENDERECO], [EMPRESA.NUMERO] [EMPRESA.COMPLEMENTO] - [EMPRESA.BAIRRO] - [EMPRESA.CIDADE]/[EMPRESA.UF] - CEP [EMPRESA.CEP]<br>
Fone [EMPRESA.TELEFONE] Fax [EMPRESA.FAX] - CNPJ [EMPRESA.CNPJ] - IE [EMPRESA.IE] - IM [EMPRESA.IM]</td></tr>
<tr><td align="center"><b>[FATURA.TITULO]</b><br>
Fatura [CABECALHO.COD_FATURA, ''000000''] - Competência [CABECALHO.MESANO] - Emissão [CABECALHO.DAT_EMISSAO]</td></tr>
<tr><td>Cliente: [CABECALHO.COD_CLIENTE] - <b>[CABECALHO.NOM_CLIENTE]</b> - CNPJ [CABECALHO.CNPJ_CLIENTE] - IE [CABECALHO.IE_CLIENTE]<br>
[CABECALHO.END_FATURA], [CABECALHO.NUM_FATURA] [CABECALHO.COM_FATURA] - [CABECALHO.BAI_FATURA] - [CABECALHO.CID_FATURA]/[CABECALHO.UF_FATURA] - CEP [CABECALHO.CEP_FATURA]</td></tr>
<tr><td>Entrega: [CABECALHO.NOM_CONTATO]<br>
[CABECALHO.END_CONTATO], [CABECALHO.NUMERO] [CABECALHO.COMPLEMENTO] - [CABECALHO.BAI_CONTATO] - [CABECALHO.CID_CONTATO]/[CABECALHO.UF_CONTATO] - CEP [CABECALHO.CEP_CONTATO]</td></tr>
<tr><td><table width="100%" border="1" cellpadding="2" cellspacing="0">
<tr><th>Parcela</th><th>Vencimento</th><th>Valor (R$)</th></tr>
<tr><td>[ITENS.SEQ_FATURA1]</td><td>[ITENS.DAT_VENCTO1]</td><td align="right">[ITENS.VLR_FATURA1]</td></tr>
<tr><td>[ITENS.SEQ_FATURA2]</td><td>[ITENS.DAT_VENCTO2]</td><td align="right">[ITENS.VLR_FATURA2]</td></tr>
<tr><td>[ITENS.SEQ_FATURA3]</td><td>[ITENS.DAT_VENCTO3]</td><td align="right">[ITENS.VLR_FATURA3]</td></tr>
<tr><td colspan="2"><b>Total</b></td><td align="right"><b>[SISTEMA.TOTAL_FATURA]</b></td></tr>
</table>Valor por extenso: [SISTEMA.VALOR_EXTENSO]</td></tr>
[TABLE_NOTA_FISCAL_ELETRONICA]
<tr><td><b>Histórico</b><br>[SISTEMA.MENSAGEM_HISTORICO_FATURAMENTO]</td></tr>
<tr><td><b>Dados para Pagamento</b><br>[SISTEMA.MENSAGEM_DADOS_PAGAMENTO]</td></tr>
</table></body></html>');

-- Baixa de parcelas (BaixarParcela) lê estes parâmetros sem valor padrão (Número Real, vírgula
-- decimal como a cultura pt-BR grava): a diferença paga a menor a partir da qual lança uma nova
-- sub-parcela e as alíquotas de retenção (IRRF da alíquota de cliente 5,85 e da diferenciada).
INSERT IGNORE INTO `configuracoes` (`nome`, `tipo`, `valor`, `valor_padrao`, `descricao`, `acesso`) VALUES
  ('fatura.toleranciaArredondamento', 'Número Real', '0,05', '0,05', 'Diferença paga a menor a partir da qual a baixa lança uma nova sub-parcela.', 0),
  ('aliquota.retencao.cofins', 'Número Real', '3', '3', 'Alíquota de retenção de COFINS (%).', 0),
  ('aliquota.retencao.csll', 'Número Real', '1', '1', 'Alíquota de retenção de CSLL (%).', 0),
  ('aliquota.retencao.pis', 'Número Real', '0,65', '0,65', 'Alíquota de retenção de PIS (%).', 0),
  ('aliquota.retencao.irrf', 'Número Real', '1,2', '1,2', 'Alíquota de retenção de IRRF (%).', 0),
  ('aliquota.retencao.irrfDif', 'Número Real', '4,8', '4,8', 'Alíquota diferenciada de retenção de IRRF (%).', 0);

-- Arquivo texto da NF-e para o emissor: parâmetros lidos sem valor padrão (subversão e
-- informarCodBarras vazios caem em erro; sem versão o arquivo sai sem os registros B e I).
-- natOp.v4.00 completa o registro B entre cUF e série (|cNF|natOp|mod|).
INSERT IGNORE INTO `configuracoes` (`nome`, `tipo`, `valor`, `valor_padrao`, `descricao`, `acesso`) VALUES
  ('sistema.nfe.versao', 'String', '4.00', '4.00', 'Versão do leiaute da NF-e.', 0),
  ('sistema.nfe.versaoEmissor', 'String', '4.01', '4.01', 'Versão do emissor de NF-e.', 0),
  ('sistema.nfe.subversao', 'Número Real', '1,35', '1,35', 'Subversão do emissor de NF-e.', 0),
  ('sistema.nfe.natOp.v4.00', 'String', '||Outras saidas|55|', '||Outras saidas|55|', 'Campos cNF, natOp e mod do registro B.', 0),
  ('sistema.nfe.regimeTributario', 'String', '3', '3', 'CRT do emitente.', 0),
  ('sistema.nfe.tipoPagamento', 'String', '15', '15', 'Meio de pagamento (15 = boleto).', 0),
  ('sistema.nfe.informarCodBarras', 'Boolean', 'False', 'False', 'Informa o código de barras do boleto no registro I.', 0);

-- O município da empresa: o registro B procura nesta tabela os códigos da UF e do município.
INSERT IGNORE INTO `cod_uf_municipio` (`cod_municipio`, `nome_municipio`, `uf`, `cod_uf`) VALUES (5208707, 'Goiânia', 'GO', 52);

-- Boletos: todo GetArquivoRemessa soma 1 a boleto.sequencialRemessa (sem a linha, GetConfig
-- devolve "").
INSERT IGNORE INTO `configuracoes` (`nome`, `tipo`, `valor`, `valor_padrao`, `descricao`, `acesso`) VALUES
  ('boleto.sequencialRemessa', 'Número Inteiro', '0', '0', 'Número do último arquivo de remessa de boletos.', 0);

-- Parâmetros que os trabalhos leem sem valor padrão e que nada cria: Ferramentas → Configurações
-- só altera linhas que existem. Vazios até que o usuário os informe (boleto.numeroBanco vazio
-- é o banco 000, sem boletos); cada remessa grava o valor como está, no tamanho que o banco pede.
INSERT IGNORE INTO `configuracoes` (`nome`, `tipo`, `valor`, `valor_padrao`, `descricao`, `acesso`) VALUES
  ('boleto.numeroBanco', 'String', '', '', 'Código do banco dos boletos, 3 dígitos: 001, 004, 033, 104, 237 ou 341.', 0),
  ('boleto.cedente.agencia', 'String', '', '', 'Agência do cedente, sem o dígito (4 posições; completada com zeros até 5 no Banco do Brasil, no Bradesco e na Caixa).', 0),
  ('boleto.cedente.agenciaDigito', 'String', ' ', ' ', 'Dígito da agência do cedente (1 posição).', 0),
  ('boleto.cedente.contaCorrente', 'String', '', '', 'Conta corrente do cedente, sem o dígito (Banco do Nordeste 7 posições, Itaú 5, Santander 9; completada com zeros no Banco do Brasil e no Bradesco).', 0),
  ('boleto.cedente.contaCorrenteDigito', 'String', ' ', ' ', 'Dígito da conta corrente do cedente (1 posição).', 0),
  ('boleto.cedente.codigo', 'String', '', '', 'Código do cedente (Caixa e Santander).', 0),
  ('boleto.cedente.codigoTransmissao', 'String', '', '', 'Santander: código de transmissão da remessa (15 posições).', 0),
  ('boleto.cedente.contaCobranca', 'String', '', '', 'Santander: conta cobrança do cedente, sem o dígito (9 posições).', 0),
  ('boleto.cedente.contaCobrancaDigito', 'String', '', '', 'Santander: dígito da conta cobrança (1 posição).', 0),
  ('boleto.tipoCobranca', 'String', '', '', 'Santander: tipo de cobrança do segmento P (1 posição).', 0),
  ('boleto.carteira', 'String', '', '', 'Carteira de cobrança.', 0),
  ('boleto.carteiraSub', 'String', '', '', 'Itaú: número da carteira no registro de detalhe (com boleto.carteira, 4 posições).', 0),
  ('boleto.carteira.variacao', 'String', '', '', 'Banco do Brasil: variação da carteira.', 0),
  ('boleto.convenio', 'String', '', '', 'Banco do Brasil: número do convênio.', 0),
  ('boleto.codigoEmpresa', 'String', '', '', 'Bradesco: código da empresa (completado com zeros até 20 posições).', 0),
  ('boleto.codigoUsuario', 'String', '', '', 'Banco do Nordeste: identificação do sistema no cabeçalho da remessa (6 posições).', 0),
  ('boleto.codigoBaixaDevolucao', 'Número Inteiro', '2', '2', 'Santander: código de baixa/devolução.', 0),
  ('boleto.instrucao', 'String', '', '', 'Instrução impressa no boleto.', 0),
  ('boleto.caminhoBoletos', 'String', '', '', 'Pasta ou endereço dos boletos em PDF, para os links das faturas.', 0),
  ('integracao.financeiro.rm', 'Boolean', 'False', 'False', 'Integração financeira com o RM Fluxus (Lançamento e Estorno).', 0),
  ('AutoUpdate.RemotePath', 'String', '', '', 'Pasta das atualizações na rede.', 0),
  ('fatura.urlLogotipo', 'String', '', '', 'Arquivo ou endereço do logotipo da fatura.', 0),
  ('fatura.avc.historicoFaturamento', 'String', '', '', 'Histórico das faturas do AVC (HTML; [contrato] [avc_numero] [avc_data] [mes_fatura] [ano_fatura]).', 0),
  ('fatura.avc.historicoFaturamento.pisCofins', 'String', '', '', 'Texto somado ao histórico das faturas do AVC com PIS/COFINS.', 0),
  ('fatura.avc.historicoFaturamento.notaFiscal', 'String', '', '', 'Texto somado ao histórico das faturas do AVC sobre a nota fiscal.', 0),
  ('fatura.cct.historicoFaturamento', 'String', '', '', 'Histórico das faturas de CCT sem histórico próprio (HTML).', 0),
  ('fatura.cci.historicoFaturamento', 'String', '', '', 'Histórico das faturas de CCI sem histórico próprio (HTML).', 0),
  ('fatura.juros.historicoFaturamento', 'String', '', '', 'Histórico das faturas de juros (HTML; [juros_id_fatura_ref] [juros_id_parcela_ref] [juros_id_sub_parcela_ref]).', 0),
  ('fatura.avulsa.historicoFaturamento', 'String', '', '', 'Histórico das faturas avulsas (HTML).', 0),
  ('sistema.email.mensagemCorpo', 'String', '', '', 'Corpo do e-mail da fatura (HTML; [periodo]).', 0),
  ('sistema.nfe.mensagemIcmsDentroEstado', 'String', '', '', 'Mensagem de ICMS da NF-e dentro do estado ([campo] ou [campo,máscara] da fatura).', 0),
  ('sistema.nfe.mensagemIcmsForaEstado', 'String', '', '', 'Mensagem de ICMS da NF-e fora do estado ([campo] ou [campo,máscara] da fatura).', 0),
  ('sistema.nfe.natOp.v3.10', 'String', '', '', 'Campos do registro B entre cUF e série no leiaute 3.10.', 0),
  ('fatura.avc.dadosPagamento.linha1', 'String', '', '', 'Dados para pagamento das faturas do AVC, linha 1 (as linhas vazias ficam de fora).', 0),
  ('fatura.avc.dadosPagamento.linha2', 'String', '', '', 'Dados para pagamento das faturas do AVC, linha 2 (as linhas vazias ficam de fora).', 0),
  ('fatura.avc.dadosPagamento.linha3', 'String', '', '', 'Dados para pagamento das faturas do AVC, linha 3 (as linhas vazias ficam de fora).', 0),
  ('fatura.cct.dadosPagamento.linha1', 'String', '', '', 'Dados para pagamento das faturas de CCT, linha 1 (as linhas vazias ficam de fora).', 0),
  ('fatura.cct.dadosPagamento.linha2', 'String', '', '', 'Dados para pagamento das faturas de CCT, linha 2 (as linhas vazias ficam de fora).', 0),
  ('fatura.cct.dadosPagamento.linha3', 'String', '', '', 'Dados para pagamento das faturas de CCT, linha 3 (as linhas vazias ficam de fora).', 0),
  ('fatura.cci.dadosPagamento.linha1', 'String', '', '', 'Dados para pagamento das faturas de CCI, linha 1 (as linhas vazias ficam de fora).', 0),
  ('fatura.cci.dadosPagamento.linha2', 'String', '', '', 'Dados para pagamento das faturas de CCI, linha 2 (as linhas vazias ficam de fora).', 0),
  ('fatura.cci.dadosPagamento.linha3', 'String', '', '', 'Dados para pagamento das faturas de CCI, linha 3 (as linhas vazias ficam de fora).', 0),
  ('fatura.juros.dadosPagamento.linha1', 'String', '', '', 'Dados para pagamento das faturas de juros, linha 1 (as linhas vazias ficam de fora).', 0),
  ('fatura.juros.dadosPagamento.linha2', 'String', '', '', 'Dados para pagamento das faturas de juros, linha 2 (as linhas vazias ficam de fora).', 0),
  ('fatura.juros.dadosPagamento.linha3', 'String', '', '', 'Dados para pagamento das faturas de juros, linha 3 (as linhas vazias ficam de fora).', 0),
  ('fatura.avulsa.dadosPagamento.linha1', 'String', '', '', 'Dados para pagamento das faturas avulsas, linha 1 (as linhas vazias ficam de fora).', 0),
  ('fatura.avulsa.dadosPagamento.linha2', 'String', '', '', 'Dados para pagamento das faturas avulsas, linha 2 (as linhas vazias ficam de fora).', 0),
  ('fatura.avulsa.dadosPagamento.linha3', 'String', '', '', 'Dados para pagamento das faturas avulsas, linha 3 (as linhas vazias ficam de fora).', 0),
  ('fatura.gerarCnpjTxt', 'Boolean', 'False', 'False', 'Gera o CNPJ.TXT nas pastas de exportação das faturas.', 0),
  ('sistema.email.assunto', 'String', 'Fatura [fatura] - [razao_social]', 'Fatura [fatura] - [razao_social]', 'Assunto do e-mail da fatura ([fatura] [periodo] [razao_social]).', 0),
  ('sistema.nfe.serieDocumentoFiscal', 'Número Inteiro', '0', '0', 'Série da NF-e.', 0),
  ('sistema.nfe.identificacaoAmbiente', 'Número Inteiro', '1', '1', 'Ambiente da NF-e (1 = produção, 2 = homologação).', 0),
  ('contabilizacao.contaBancaria', 'String', '110110200', '110110200', 'Conta Caixa (modelo RM) que antecede a conta contábil de cada banco (9 dígitos com a máscara padrão).', 0),
  ('contabilizacao.mascara', 'String', '####,#,##,##,##,#,###', '####,#,##,##,##,#,###', 'Máscara da conta contábil completa (conta Caixa + conta do banco; altere junto com as outras duas).', 0),
  ('contabilizacao.mascaraEmpresa', 'String', '##,#,###', '##,#,###', 'Máscara da conta contábil de cada banco no Cadastro de Bancos.', 0);
