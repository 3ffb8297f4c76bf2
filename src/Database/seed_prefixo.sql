-- Semente mínima do esquema de prefixo (`fatt`): os usuários do login.
-- As senhas ficam em texto puro na coluna `senha`: o login compara a senha
-- digitada com ela. Troque-as fora de um ambiente de demonstração.
-- id 0 = administrador (mantém os menus de manutenção), perfil_menus 0 = todos os menus.
INSERT IGNORE INTO `usuarios` (`id`, `login`, `senha`, `nome`, `tipo_acesso`, `perfil_menus`) VALUES
  (0, 'admin', 'admin', 'Administrador', 'Total', 0),
  (1, 'usuario', 'usuario', 'Usuário', 'Limitado', 0);
