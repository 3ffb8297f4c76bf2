-- Semente mínima do banco de uma empresa (ex. `fatt_demo`): a empresa e os
-- parâmetros que o início do programa lê sem valor padrão.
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
  ('autoUpdate.internet.checarAoIniciar', 'Boolean', 'False', 'True', 'Indica se o sistema deve verificar atualizações na Internet ao iniciar.', 0);

-- Sem estas linhas os boletos falham: todo GetArquivoRemessa soma 1 a boleto.sequencialRemessa
-- (sem a linha, GetConfig devolve "") e BaixarParcela compara a diferença paga a menor com
-- fatura.toleranciaArredondamento (Número Real, vírgula decimal como a cultura pt-BR grava).
INSERT IGNORE INTO `configuracoes` (`nome`, `tipo`, `valor`, `valor_padrao`, `descricao`, `acesso`) VALUES
  ('boleto.sequencialRemessa', 'Número Inteiro', '0', '0', 'Número do último arquivo de remessa de boletos.', 0),
  ('fatura.toleranciaArredondamento', 'Número Real', '0,05', '0,05', 'Diferença paga a menor a partir da qual a baixa lança uma nova sub-parcela.', 0);
