-- Esquema de prefixo (padrão `fatt`, valor PrefixoTabelas do registro).
-- Nomes de tabela sem esquema: carregue com o esquema de destino já selecionado.
-- Guarda o controle de backup, as permissões de menu, os usuários e o cadastro
-- único de clientes e contatos (sistema.cadastroUnicoClientesContatos = True).

-- DDL igual à que frmPrincipal_Load cria quando a tabela falta.
CREATE TABLE IF NOT EXISTS `backup` (
  `id` int(11) NOT NULL AUTO_INCREMENT,
  `database` varchar(255) DEFAULT NULL,
  `data` date DEFAULT NULL,
  `hora` time DEFAULT NULL,
  `caminho` varchar(255) DEFAULT NULL,
  `arquivo` varchar(255) DEFAULT NULL,
  `id_usuario` int(11) DEFAULT NULL,
  `login_usuario` varchar(255) DEFAULT NULL,
  `nome_usuario` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB AUTO_INCREMENT=4 DEFAULT CHARSET=latin1;

-- Itens de menu de um perfil (id_permissao = usuarios.perfil_menus), lidos por confMenus.
CREATE TABLE IF NOT EXISTS `permissao_menu_det` (
  `id_detalhe` int(11) NOT NULL AUTO_INCREMENT,
  `id_permissao` int(11) NOT NULL,
  `name` varchar(100) NOT NULL,
  `habilitado` tinyint(1) NOT NULL DEFAULT 1,
  PRIMARY KEY (`id_detalhe`),
  KEY `id_permissao` (`id_permissao`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- Usuários do login (estrutura tipoUsuario). A senha fica em texto puro: o login
-- compara a senha digitada com a coluna `senha`. O id 0 é o administrador.
CREATE TABLE IF NOT EXISTS `usuarios` (
  `id` int(11) NOT NULL,
  `login` varchar(50) NOT NULL,
  `senha` varchar(100) NOT NULL DEFAULT '',
  `nome` varchar(255) NOT NULL DEFAULT '',
  `tipo_acesso` varchar(20) NOT NULL DEFAULT 'Limitado',
  `perfil_menus` int(11) NOT NULL DEFAULT 0,
  PRIMARY KEY (`id`),
  UNIQUE KEY `login` (`login`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- Cadastro único de clientes e contatos: mesma forma das tabelas do banco da empresa.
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

-- tipo 'DOC' = destinatário e endereço de cobrança, outro valor = cópia.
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
