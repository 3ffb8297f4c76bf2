-- Banco de dados de uma empresa (`<prefixo>_<nome>`, ex. `fatt_demo`).
-- Nomes de tabela sem esquema: carregue com o esquema de destino já selecionado.
-- Tipos deduzidos do uso no código: valores em reais decimal(15,2), alíquotas e
-- índices em % decimal(7,4)/(10,4), datas date, carimbos datetime, sim/não char(1)
-- 'S'/'N', booleanos tinyint(1). O código grava os valores sem estas colunas
-- de padrão, por isso os padrões 0 e 'N'.

-- Parâmetros lidos por GetConfig e gravados por SetConfig. O nome é comparado sem
-- distinção de maiúsculas (collation _ci), como o código precisa.
CREATE TABLE IF NOT EXISTS `configuracoes` (
  `nome` varchar(255) NOT NULL,
  `tipo` varchar(30) NOT NULL DEFAULT 'String',
  `valor` mediumtext NOT NULL DEFAULT '',
  `valor_padrao` mediumtext DEFAULT NULL,
  `descricao` varchar(500) DEFAULT NULL,
  `acesso` int(11) NOT NULL DEFAULT 0,
  PRIMARY KEY (`nome`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `empresa` (
  `id_empresa` int(11) NOT NULL,
  `razao_social` varchar(255) NOT NULL DEFAULT '',
  `cnpj` varchar(20) NOT NULL DEFAULT '',
  `logotipo` mediumblob DEFAULT NULL,
  `endereco` varchar(255) DEFAULT NULL,
  `numero` varchar(20) DEFAULT NULL,
  `complemento` varchar(100) DEFAULT NULL,
  `bairro` varchar(100) DEFAULT NULL,
  `cep` varchar(10) DEFAULT NULL,
  `cidade` varchar(100) DEFAULT NULL,
  `uf` char(2) DEFAULT NULL,
  `cod_cidade` int(11) DEFAULT NULL,
  `fone` varchar(30) DEFAULT NULL,
  `fax` varchar(30) DEFAULT NULL,
  `inscricao_estadual` varchar(30) DEFAULT NULL,
  `inscricao_municipal` varchar(30) DEFAULT NULL,
  PRIMARY KEY (`id_empresa`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- Contas contábeis no formato da máscara contabilizacao.mascara.
CREATE TABLE IF NOT EXISTS `concessoes` (
  `id` int(11) NOT NULL AUTO_INCREMENT,
  `contrato` varchar(50) NOT NULL DEFAULT '',
  `codigo_ons` int(11) DEFAULT NULL,
  `descricao` varchar(255) DEFAULT NULL,
  `conta_fat_cred_rede_basica` varchar(30) DEFAULT NULL,
  `conta_fat_cred_cct` varchar(30) DEFAULT NULL,
  `conta_fat_cred_cci` varchar(30) DEFAULT NULL,
  `conta_fat_cred_juros` varchar(30) DEFAULT NULL,
  `conta_fat_cred_avulsa` varchar(30) DEFAULT NULL,
  `conta_fat_cred_pis` varchar(30) DEFAULT NULL,
  `conta_fat_cred_cofins` varchar(30) DEFAULT NULL,
  `conta_fat_deb_rede_basica` varchar(30) DEFAULT NULL,
  `conta_fat_deb_cct` varchar(30) DEFAULT NULL,
  `conta_fat_deb_cci` varchar(30) DEFAULT NULL,
  `conta_fat_deb_juros` varchar(30) DEFAULT NULL,
  `conta_fat_deb_avulsa` varchar(30) DEFAULT NULL,
  `conta_fat_deb_pis` varchar(30) DEFAULT NULL,
  `conta_fat_deb_cofins` varchar(30) DEFAULT NULL,
  `conta_arrec_cred_rede_basica` varchar(30) DEFAULT NULL,
  `conta_arrec_cred_cct` varchar(30) DEFAULT NULL,
  `conta_arrec_cred_cci` varchar(30) DEFAULT NULL,
  `conta_arrec_cred_juros` varchar(30) DEFAULT NULL,
  `conta_arrec_cred_avulsa` varchar(30) DEFAULT NULL,
  `conta_arrec_cred_arred_ganho` varchar(30) DEFAULT NULL,
  `conta_arrec_cred_devolucao` varchar(30) DEFAULT NULL,
  `conta_arrec_deb_cofins` varchar(30) DEFAULT NULL,
  `conta_arrec_deb_csll` varchar(30) DEFAULT NULL,
  `conta_arrec_deb_irrf` varchar(30) DEFAULT NULL,
  `conta_arrec_deb_pis` varchar(30) DEFAULT NULL,
  `conta_arrec_deb_arred_perda` varchar(30) DEFAULT NULL,
  `id_usuario` int(11) DEFAULT NULL,
  `data_hora_usuario` datetime DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `clientes` (
  `codigo_ons` int(11) NOT NULL,
  `codigo_samp` int(11) DEFAULT NULL,
  `cust` varchar(50) DEFAULT NULL,
  `sigla` varchar(50) DEFAULT NULL,
  `razao_social` varchar(255) NOT NULL DEFAULT '',
  `cnpj` varchar(20) DEFAULT NULL,
  `inscricao_estadual` varchar(30) DEFAULT NULL,
  `inscricao_municipal` varchar(30) DEFAULT NULL,
  `endereco` varchar(255) DEFAULT NULL,
  `numero` varchar(20) DEFAULT NULL,
  `complemento` varchar(100) DEFAULT NULL,
  `bairro` varchar(100) DEFAULT NULL,
  `cep` varchar(10) DEFAULT NULL,
  `cidade` varchar(100) DEFAULT NULL,
  `uf` char(2) DEFAULT NULL,
  `cod_cidade` int(11) DEFAULT NULL,
  `cod_uf` int(11) DEFAULT NULL,
  `aliquota_retencao` decimal(5,2) NOT NULL DEFAULT 0,
  `nfe_icms_orig` int(11) DEFAULT NULL,
  `nfe_icms_modbc` int(11) DEFAULT NULL,
  `nfe_icms_cst` varchar(3) DEFAULT NULL,
  `nfe_icms_picms` decimal(7,4) DEFAULT NULL,
  `nfe_produto_unidade` varchar(6) DEFAULT NULL,
  `emitir_nfe` tinyint(1) NOT NULL DEFAULT 1,
  `emitir_nfe_fatura_avc` char(1) DEFAULT NULL,
  `emitir_nfe_fatura_avulsa` char(1) DEFAULT NULL,
  `emitir_nfe_fatura_cci` char(1) DEFAULT NULL,
  `emitir_nfe_fatura_cct` char(1) DEFAULT NULL,
  PRIMARY KEY (`codigo_ons`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `contatos` (
  `id` int(11) NOT NULL AUTO_INCREMENT,
  `nome` varchar(255) NOT NULL DEFAULT '',
  `email` varchar(1000) DEFAULT NULL,
  `endereco` varchar(255) DEFAULT NULL,
  `numero` varchar(20) DEFAULT NULL,
  `complemento` varchar(100) DEFAULT NULL,
  `cep` varchar(10) DEFAULT NULL,
  `bairro` varchar(100) DEFAULT NULL,
  `cidade` varchar(100) DEFAULT NULL,
  `uf` char(2) DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- clientes_contatos: tipo 'DOC' = destinatário e endereço de cobrança, outro valor = cópia.
CREATE TABLE IF NOT EXISTS `clientes_contatos` (
  `id_cliente` int(11) NOT NULL,
  `id_contato` int(11) NOT NULL,
  `tipo` varchar(10) NOT NULL DEFAULT 'DOC',
  `enviar_fatura` varchar(3) NOT NULL DEFAULT 'Sim',
  PRIMARY KEY (`id_cliente`,`id_contato`,`tipo`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `grupo_empresarial` (
  `id` int(11) NOT NULL AUTO_INCREMENT,
  `descricao` varchar(255) NOT NULL DEFAULT '',
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- Cabeçalho da fatura. tipo_fatura: avc, cct, cci, juros, avulsa.
CREATE TABLE IF NOT EXISTS `faturas` (
  `id_fatura` int(11) NOT NULL AUTO_INCREMENT,
  `id_concessao` int(11) NOT NULL DEFAULT 0,
  `codigo_ons` int(11) NOT NULL DEFAULT 0,
  `tipo_fatura` varchar(10) NOT NULL DEFAULT '',
  `avc_numero` int(11) NOT NULL DEFAULT 0,
  `avc_data` date DEFAULT NULL,
  `mes_fatura` int(11) NOT NULL DEFAULT 0,
  `ano_fatura` int(11) NOT NULL DEFAULT 0,
  `data_emissao` date DEFAULT NULL,
  `qtde_parcelas` int(11) NOT NULL DEFAULT 1,
  `valor_rede_basica` decimal(15,2) NOT NULL DEFAULT 0,
  `valor_rede_fronteira` decimal(15,2) NOT NULL DEFAULT 0,
  `valor_quota_proinfa` decimal(15,2) NOT NULL DEFAULT 0,
  `valor_quota_ccc_interligado` decimal(15,2) NOT NULL DEFAULT 0,
  `valor_quota_ccc_isolado` decimal(15,2) NOT NULL DEFAULT 0,
  `valor_quota_cde` decimal(15,2) NOT NULL DEFAULT 0,
  `aliquota_pis` decimal(7,4) NOT NULL DEFAULT 0,
  `valor_pis` decimal(15,2) NOT NULL DEFAULT 0,
  `aliquota_cofins` decimal(7,4) NOT NULL DEFAULT 0,
  `valor_cofins` decimal(15,2) NOT NULL DEFAULT 0,
  `valor_correcao` decimal(15,2) NOT NULL DEFAULT 0,
  `valor_multa` decimal(15,2) NOT NULL DEFAULT 0,
  `valor_juros` decimal(15,2) NOT NULL DEFAULT 0,
  `valor_total` decimal(15,2) NOT NULL DEFAULT 0,
  `flag_pis_cofins` char(1) NOT NULL DEFAULT 'N',
  `flag_cancelada` char(1) NOT NULL DEFAULT 'N',
  `enviada` char(1) NOT NULL DEFAULT 'N',
  `juros_id_fatura_ref` int(11) DEFAULT NULL,
  `juros_id_parcela_ref` int(11) DEFAULT NULL,
  `juros_id_sub_parcela_ref` int(11) DEFAULT NULL,
  `id_nfe` int(11) DEFAULT NULL,
  `serie_nfe` int(11) DEFAULT NULL,
  `chave_acesso_nfe` varchar(44) DEFAULT NULL,
  `data_exportacao_contabil` datetime DEFAULT NULL,
  `data_exportacao_financeiro` datetime DEFAULT NULL,
  `id_usuario` int(11) DEFAULT NULL,
  `data_hora_usuario` datetime DEFAULT NULL,
  PRIMARY KEY (`id_fatura`),
  KEY `codigo_ons` (`codigo_ons`),
  KEY `competencia` (`ano_fatura`,`mes_fatura`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- Parcelas: sub-parcela 1, mais uma a cada pagamento a menor.
CREATE TABLE IF NOT EXISTS `faturas_det` (
  `id_fatura` int(11) NOT NULL,
  `id_parcela` int(11) NOT NULL,
  `id_sub_parcela` int(11) NOT NULL DEFAULT 1,
  `nosso_numero` varchar(30) DEFAULT NULL,
  `valor_parcela` decimal(15,2) NOT NULL DEFAULT 0,
  `valor_pago` decimal(15,2) NOT NULL DEFAULT 0,
  `valor_retido` decimal(15,2) NOT NULL DEFAULT 0,
  `data_vencimento` date DEFAULT NULL,
  `data_pagamento` date DEFAULT NULL,
  `data_criacao` date DEFAULT NULL,
  `data_ocorrencia_boleto` date DEFAULT NULL,
  `conta_contabil` varchar(30) DEFAULT NULL,
  `metodo_baixa` varchar(50) DEFAULT NULL,
  `data_exportacao_contabil` datetime DEFAULT NULL,
  `data_exportacao_financeiro` datetime DEFAULT NULL,
  `notificacao_inadimplencia` tinyint(1) DEFAULT NULL,
  `id_usuario` int(11) DEFAULT NULL,
  `data_hora_usuario` datetime DEFAULT NULL,
  PRIMARY KEY (`id_fatura`,`id_parcela`,`id_sub_parcela`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- Impostos retidos na baixa (tipo COFINS, CSLL, IRRF, PIS). Sem chave única: a baixa
-- de uma sub-parcela 2 grava de novo os mesmos (id_fatura, id_parcela, tipo).
CREATE TABLE IF NOT EXISTS `faturas_impostos` (
  `id_fatura` int(11) NOT NULL,
  `id_parcela` int(11) NOT NULL,
  `tipo` varchar(10) NOT NULL,
  `aliquota` decimal(7,4) NOT NULL DEFAULT 0,
  `valor` decimal(15,2) NOT NULL DEFAULT 0,
  `conta_contabil` varchar(30) DEFAULT NULL,
  KEY `parcela` (`id_fatura`,`id_parcela`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `faturas_historico` (
  `id_fatura` int(11) NOT NULL,
  `tipo_fatura` varchar(10) NOT NULL,
  `historico` text DEFAULT NULL,
  KEY `id_fatura` (`id_fatura`,`tipo_fatura`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- status ex. 'Aprovado'. valor_documento é suposição (a consulta que o lê não está no código).
CREATE TABLE IF NOT EXISTS `boletos` (
  `id_fatura` int(11) NOT NULL,
  `id_parcela` int(11) NOT NULL,
  `id_sub_parcela` int(11) NOT NULL DEFAULT 1,
  `status` varchar(30) DEFAULT NULL,
  `numero_documento` varchar(30) DEFAULT NULL,
  `valor_documento` decimal(15,2) DEFAULT NULL,
  `cod_barras` varchar(60) DEFAULT NULL,
  `linha_digitavel` varchar(60) DEFAULT NULL,
  PRIMARY KEY (`id_fatura`,`id_parcela`,`id_sub_parcela`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- flag_tipo 'F' = fatura cancelada, 'P' = baixa de parcela cancelada.
CREATE TABLE IF NOT EXISTS `cancelamentos` (
  `flag_tipo` char(1) NOT NULL,
  `id_fatura` int(11) NOT NULL,
  `id_parcela` int(11) DEFAULT NULL,
  `id_sub_parcela` int(11) DEFAULT NULL,
  `codigo_ons` int(11) DEFAULT NULL,
  `valor_fatura` decimal(15,2) NOT NULL DEFAULT 0,
  `valor_pago` decimal(15,2) DEFAULT NULL,
  `data_pagamento` date DEFAULT NULL,
  `data_cancelamento` date DEFAULT NULL,
  `motivo` text DEFAULT NULL,
  `id_usuario` int(11) DEFAULT NULL,
  `data_hora_usuario` datetime DEFAULT NULL,
  KEY `id_fatura` (`id_fatura`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `bancos` (
  `id` int(11) NOT NULL AUTO_INCREMENT,
  `numero` varchar(5) DEFAULT NULL,
  `nome` varchar(100) DEFAULT NULL,
  `agencia` varchar(10) DEFAULT NULL,
  `conta` varchar(20) DEFAULT NULL,
  `digito_conta` varchar(2) DEFAULT NULL,
  `conta_contabil` varchar(30) DEFAULT NULL,
  `codigo_conta_caixa` varchar(30) DEFAULT NULL,
  `conta_padrao` tinyint(1) NOT NULL DEFAULT 0,
  `id_usuario` int(11) DEFAULT NULL,
  `data_hora_usuario` datetime DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- Contas de envio de e-mail (senha SMTP em texto puro, como o código a usa).
CREATE TABLE IF NOT EXISTS `contas_email` (
  `id` int(11) NOT NULL AUTO_INCREMENT,
  `nome_remetente` varchar(255) DEFAULT NULL,
  `email_remetente` varchar(255) DEFAULT NULL,
  `smtp_host` varchar(255) DEFAULT NULL,
  `smtp_port` int(11) NOT NULL DEFAULT 587,
  `smtp_user` varchar(255) DEFAULT NULL,
  `smtp_pass` varchar(255) DEFAULT NULL,
  `enable_ssl` tinyint(1) NOT NULL DEFAULT 0,
  `conta_padrao` tinyint(1) NOT NULL DEFAULT 0,
  `id_usuario` int(11) DEFAULT NULL,
  `data_hora_usuario` datetime DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- mesano 'MM/yyyy', tipo COFINS, PIS, RGR, TFSEE.
CREATE TABLE IF NOT EXISTS `aliquotas_pis_cofins` (
  `id` int(11) NOT NULL AUTO_INCREMENT,
  `mesano` varchar(7) DEFAULT NULL,
  `tipo` varchar(10) NOT NULL DEFAULT '',
  `aliquota` decimal(7,4) NOT NULL DEFAULT 0,
  `id_usuario` int(11) DEFAULT NULL,
  `data_hora_usuario` datetime DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- Códigos IBGE de municípios e UFs.
CREATE TABLE IF NOT EXISTS `cod_uf_municipio` (
  `cod_municipio` int(11) NOT NULL,
  `nome_municipio` varchar(100) NOT NULL DEFAULT '',
  `uf` char(2) NOT NULL DEFAULT '',
  `cod_uf` int(11) NOT NULL DEFAULT 0,
  PRIMARY KEY (`cod_municipio`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- Auditoria (entrada e saída do sistema).
CREATE TABLE IF NOT EXISTS `rastreamento` (
  `cod_usuario` int(11) DEFAULT NULL,
  `login_usuario` varchar(50) DEFAULT NULL,
  `nome_computador` varchar(255) DEFAULT NULL,
  `mac_address` text DEFAULT NULL,
  `descricao` varchar(255) DEFAULT NULL,
  `data` datetime DEFAULT NULL,
  KEY `data` (`data`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- Históricos das faturas por usuária. O início do programa exige `mensagens_cci`.
CREATE TABLE IF NOT EXISTS `mensagens_cct` (
  `codigo_ons` int(11) NOT NULL,
  `mensagem` text DEFAULT NULL,
  PRIMARY KEY (`codigo_ons`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `mensagens_cci` (
  `codigo_ons` int(11) NOT NULL,
  `mensagem` text DEFAULT NULL,
  PRIMARY KEY (`codigo_ons`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- id_fatura 0 = qualquer fatura da usuária.
CREATE TABLE IF NOT EXISTS `mensagens_avulsa` (
  `codigo_ons` int(11) NOT NULL,
  `id_fatura` int(11) NOT NULL DEFAULT 0,
  `mensagem` text DEFAULT NULL,
  PRIMARY KEY (`codigo_ons`,`id_fatura`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `modelo_fatura_html` (
  `modelo` varchar(100) NOT NULL,
  `conteudo` mediumtext DEFAULT NULL,
  PRIMARY KEY (`modelo`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- Registro de trabalho do DANFE (uma linha). A chave infProt_chNFe permite gravar
-- codigo_barras pelo recordset.
CREATE TABLE IF NOT EXISTS `impressao_danfe` (
  `ide_natOp` varchar(255) DEFAULT NULL,
  `ide_serie` varchar(255) DEFAULT NULL,
  `ide_nNF` varchar(255) DEFAULT NULL,
  `ide_dhEmi` varchar(255) DEFAULT NULL,
  `ide_dhSaiEnt` varchar(255) DEFAULT NULL,
  `emit_CNPJ` varchar(255) DEFAULT NULL,
  `emit_xNome` varchar(255) DEFAULT NULL,
  `enderEmit_xLgr` varchar(255) DEFAULT NULL,
  `enderEmit_nro` varchar(255) DEFAULT NULL,
  `enderEmit_xCpl` varchar(255) DEFAULT NULL,
  `enderEmit_xBairro` varchar(255) DEFAULT NULL,
  `enderEmit_xMun` varchar(255) DEFAULT NULL,
  `enderEmit_UF` varchar(255) DEFAULT NULL,
  `enderEmit_CEP` varchar(255) DEFAULT NULL,
  `enderEmit_fone` varchar(255) DEFAULT NULL,
  `emit_IE` varchar(255) DEFAULT NULL,
  `emit_IM` varchar(255) DEFAULT NULL,
  `dest_CNPJ` varchar(255) DEFAULT NULL,
  `dest_xNome` varchar(255) DEFAULT NULL,
  `enderDest_xLgr` varchar(255) DEFAULT NULL,
  `enderDest_nro` varchar(255) DEFAULT NULL,
  `enderDest_xCpl` varchar(255) DEFAULT NULL,
  `enderDest_xBairro` varchar(255) DEFAULT NULL,
  `enderDest_xMun` varchar(255) DEFAULT NULL,
  `enderDest_UF` varchar(255) DEFAULT NULL,
  `enderDest_CEP` varchar(255) DEFAULT NULL,
  `enderDest_fone` varchar(255) DEFAULT NULL,
  `dest_IE` varchar(255) DEFAULT NULL,
  `prod_cProd` varchar(255) DEFAULT NULL,
  `prod_xProd` varchar(255) DEFAULT NULL,
  `prod_NCM` varchar(255) DEFAULT NULL,
  `prod_CFOP` varchar(255) DEFAULT NULL,
  `prod_uCom` varchar(255) DEFAULT NULL,
  `prod_qCom` decimal(15,4) DEFAULT NULL,
  `prod_vUnCom` decimal(21,10) DEFAULT NULL,
  `prod_vProd` decimal(15,2) DEFAULT NULL,
  `ICMS_orig` varchar(255) DEFAULT NULL,
  `ICMS_CST` varchar(255) DEFAULT NULL,
  `ICMSTot_vBC` decimal(15,2) DEFAULT NULL,
  `ICMSTot_vICMS` decimal(15,2) DEFAULT NULL,
  `ICMSTot_vBCST` decimal(15,2) DEFAULT NULL,
  `ICMSTot_vST` decimal(15,2) DEFAULT NULL,
  `ICMSTot_vProd` decimal(15,2) DEFAULT NULL,
  `ICMSTot_vFrete` decimal(15,2) DEFAULT NULL,
  `ICMSTot_vSeg` decimal(15,2) DEFAULT NULL,
  `ICMSTot_vDesc` decimal(15,2) DEFAULT NULL,
  `ICMSTot_vIPI` decimal(15,2) DEFAULT NULL,
  `ICMSTot_vOutro` decimal(15,2) DEFAULT NULL,
  `ICMSTot_vNF` decimal(15,2) DEFAULT NULL,
  `fat_nFat` varchar(255) DEFAULT NULL,
  `fat_vOrig` decimal(15,2) DEFAULT NULL,
  `fat_vDesc` decimal(15,2) DEFAULT NULL,
  `fat_vLiq` decimal(15,2) DEFAULT NULL,
  `dup_nDup1` varchar(255) DEFAULT NULL,
  `dup_dVenc1` varchar(255) DEFAULT NULL,
  `dup_vDup1` decimal(15,2) DEFAULT NULL,
  `dup_nDup2` varchar(255) DEFAULT NULL,
  `dup_dVenc2` varchar(255) DEFAULT NULL,
  `dup_vDup2` decimal(15,2) DEFAULT NULL,
  `dup_nDup3` varchar(255) DEFAULT NULL,
  `dup_dVenc3` varchar(255) DEFAULT NULL,
  `dup_vDup3` decimal(15,2) DEFAULT NULL,
  `infAdic_infCpl` text DEFAULT NULL,
  `infProt_chNFe` varchar(44) NOT NULL,
  `infProt_nProt` varchar(255) DEFAULT NULL,
  `infProt_dhRecbto` varchar(255) DEFAULT NULL,
  `logotipo_empresa` mediumblob DEFAULT NULL,
  `codigo_barras` mediumblob DEFAULT NULL,
  PRIMARY KEY (`infProt_chNFe`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- Números de NF-e que não podem ser reutilizados.
CREATE TABLE IF NOT EXISTS `nfe_numeracao_cancelada` (
  `id_nfe` int(11) NOT NULL,
  PRIMARY KEY (`id_nfe`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- Índice IGP-M mensal em %, mesano 'MM/yyyy'.
CREATE TABLE IF NOT EXISTS `igpm` (
  `mesano` varchar(7) NOT NULL,
  `indice` decimal(10,4) NOT NULL DEFAULT 0,
  PRIMARY KEY (`mesano`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
