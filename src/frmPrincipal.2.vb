' The main window runs the application's startup sequence and opens the working forms from its
' menu. On Load it resolves the client and contact table names, checks the database schema, runs
' UpdateDatabase, loads the company record into the title and labels, and shapes the menu. The
' menu is shaped first from permission rows through confMenus, setMenuEnabled and setChildNodes,
' and then from hard-coded user, company and configuration rules that run later and so override
' them. Load may then take daily mysqldump backups, logs the entry, and starts LAN and Internet
' update checks. It also fills module-level values such as strTabelaClientes and intIdEmpresa.
Imports ADODB
Imports System.IO
Imports GemBox.Spreadsheet
Imports System.Data.OleDb
Imports AutoUpdateBatch
Imports System.Threading


Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Logs an exit entry through GravaRastreamento whenever the form closes, whatever the reason.
    ''' </summary>
    Private Sub frmPrincipal_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Call GravaRastreamento("Saiu do sistema.")
    End Sub

    'Monitora o Hot Key de envio de messenger
    Private Sub frmPrincipal_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        'Verifica o hot-key
        If e.KeyCode = Keys.F10 Then
            ' Each F10 press creates a new messenger window owned by this form, so repeated
            ' presses open several. Keys typed in child controls reach this handler only if the
            ' form's KeyPreview is on.
            Dim frmMessenger As New frmMessenger
            frmMessenger.Show(Me)
        End If
    End Sub

    Private Sub frmPrincipal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The update timer stays off during startup and is switched on again only when the
        ' Internet update check starts near the end of Load.
        If Me.TimerCheckUpdate.Enabled = True Then
            Me.TimerCheckUpdate.Enabled = False
        End If

        ' When the config flag is true, each name is qualified with the strPrefixoTabelas schema,
        ' so these tables are read from that schema and not from the current database. When the
        ' flag is false, or reading it throws, the bare backtick-quoted names resolve in the
        ' connected database.
        Try
            'Define as Tabelas Clientes e Contatos
            If (GetConfig("sistema.cadastroUnicoClientesContatos")) Then
                strTabelaClientes = "`" & strPrefixoTabelas & "`.`clientes`"
                strTabelaContatos = "`" & strPrefixoTabelas & "`.`contatos`"
                strTabelaClientesContatos = "`" & strPrefixoTabelas & "`.`clientes_contatos`"
                strTabelaGrupoEmpresarial = "`" & strPrefixoTabelas & "`.`grupo_empresarial`"
            Else
                strTabelaClientes = "`clientes`"
                strTabelaContatos = "`contatos`"
                strTabelaClientesContatos = "`clientes_contatos`"
                strTabelaGrupoEmpresarial = "`grupo_empresarial`"
            End If
        Catch ex As Exception
            strTabelaClientes = "`clientes`"
            strTabelaContatos = "`contatos`"
            strTabelaClientesContatos = "`clientes_contatos`"
            strTabelaGrupoEmpresarial = "`grupo_empresarial`"
        End Try

        ' rsCC is reused later by the backup-table check, so it is closed there and again before
        ' the entry is logged.
        Dim strSQL As String = ""
        Dim strRetorno As String = ""
        Dim rsCC As New Recordset

        ' The schema check runs only once the current date passes a fixed cutoff. Before that date
        ' rsCC is never opened.
        If Now > DateSerial(2019, 4, 1) Then
            'Verifica se a versão do banco de dados está atualizada
            strSQL = "SELECT `TABLE_NAME` "
            strSQL += "FROM `information_schema`.`TABLES` "
            ' The presence of the mensagens_cci table in strBancoDados is the compatibility
            ' marker. With zero rows the user is told, and End stops the whole process at once,
            ' before UpdateDatabase or any other step runs.
            strSQL += "WHERE `TABLE_SCHEMA` = '" & strBancoDados & "' "
            strSQL += "AND `TABLE_NAME` = 'mensagens_cci' "
            strRetorno = Consultar(strSQL, rsCC)

            If rsCC.RecordCount = 0 Then
                ShowCenteredMessageBox.ShowMsgBox(Me, "A versão do banco de dados não é compatível com o Fat-T v2!" & vbCrLf & vbCrLf & "Entre em contato com o Helpdesk da DraroRix através do e-mail helpdesk@suporte.example e mencione esta mensagem.", nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End
            End If
        End If

        ' Runs after the compatibility check, so a database without the marker table never reaches
        ' it.
        UpdateDatabase()

        'Setar Configuração Local para Desativar Fontes Ilegíveis ao Exportar Relatórios Crystal Report
        Try
            ' Writes a DWORD value of 1 under HKCU for the PDF exporter. Any registry error is
            ' swallowed, so startup goes on without the setting.
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Business Objects\10.5\Crystal Reports\Export\PDF", "ForceLargerFonts", 1, Microsoft.Win32.RegistryValueKind.DWord)
        Catch ex As Exception

        End Try

        Try
            ' The spreadsheet library licence key is passed through Crypt before use. A failure is
            ' ignored, and the library is then left without that licence.
            SpreadsheetInfo.SetLicense(Crypt("ÅÔÆÖ­ÆÔ¸×­¶Ò·È­´ÅÂÂ"))
        Catch ex As Exception
        End Try

        'Carrega as informações da empresa
        strSQL = "SELECT `id_empresa`, `razao_social`, `cnpj`, `logotipo` FROM `empresa` "

        Dim rsE As New Recordset
        strRetorno = Consultar(strSQL, rsE)

        ' Consultar returns an empty string on success. Only then are the title, labels,
        ' intIdEmpresa and strRazaoSocial set, so after a failed query intIdEmpresa keeps whatever
        ' value it already had.
        If strRetorno = "" Then
            'Carrega o logotipo
            If Not IsDBNull(rsE.Fields("logotipo").Value) Then
                Dim bytes As Byte()
                Dim strm As MemoryStream

                ' The logo column holds raw image bytes. The MemoryStream is left open because
                ' Image.FromStream needs its stream for as long as the image lives.
                bytes = rsE.Fields("logotipo").Value
                strm = New MemoryStream(bytes)

                PictureBox2.Image = Image.FromStream(strm)
            End If

            ' ToString turns a NULL razao_social or cnpj (DBNull) into an empty string, so the
            ' title still builds.
            Me.Text = "Fat-T - Sistema de Faturamento para Transmissoras de Energia Elétrica - " & rsE.Fields("razao_social").Value.ToString & " - " & rsE.Fields("cnpj").Value.ToString

            labelHostname.Text = mySqlHostName
            labelNomeDatabase.Text = strBancoDados
            labelUsername.Text = usuario.nome
            labelNomeEmpresa.Text = rsE.Fields("razao_social").Value.ToString

            ' intIdEmpresa picks the company-specific menu rule below and is handed to the update
            ' module later.
            intIdEmpresa = rsE.Fields("id_empresa").Value
            strRazaoSocial = rsE.Fields("razao_social").Value.ToString

            rsE.Close()
        End If

        'Exibe o Numero da Versao do Sistema
        labelVersaoSistema.Text = Application.ProductVersion

        ' Permission rows apply only when the user has a menu profile greater than zero. Every
        ' menu rule after this line runs later and wins over these rows for the items it touches.
        If usuario.perfil_menus > 0 Then
            Call confMenus()
        End If

        ' For any user id above zero these items are hidden and disabled even when a permission
        ' row enabled them, because this block runs after confMenus.
        If usuario.id > 0 Then
            'Não Exibe para Administradores, Somente para Clientes
            Me.MenuManutencao.Enabled = False
            Me.MenuManutencao.Visible = False
            Me.MenuImportacao.Enabled = False
            Me.MenuImportacao.Visible = False

            Me.MenuBoletosSeparador1.Visible = False
            Me.MenuBoletosCancelamento.Enabled = False
            Me.MenuBoletosCancelamento.Visible = False
        End If

        'Menu Notificações de Inadimplência
        Select Case intIdEmpresa
            ' The listed company ids always get the delinquency-notice menu. Any other company
            ' shows it only to user id 0, so for example company 100 with user 5 gets False for
            ' both properties.
            Case 91, 96, 99, 119, 125, 148, 157, 171, 181, 186, 220
                Me.MenuFaturasComunicacaoInadimplencia.Enabled = True
                Me.MenuFaturasComunicacaoInadimplencia.Visible = True
            Case Else
                Me.MenuFaturasComunicacaoInadimplencia.Enabled = usuario.id = 0
                Me.MenuFaturasComunicacaoInadimplencia.Visible = usuario.id = 0
        End Select

        '=== Integração Contábil ===
        Dim contabilizacao As Boolean = CBool(GetConfig("contabilizacao.rm", False, True))
        ' Each feature flag drives both Enabled and Visible, so a switched-off feature disappears
        ' from the menu instead of showing greyed out.
        Me.MenuIntegracaoContabilidadeSeparador1.Visible = contabilizacao
        Me.MenuIntegracaoContabilidadeConfig.Enabled = contabilizacao
        Me.MenuIntegracaoContabilidadeConfig.Visible = contabilizacao

        '=== Integração Financeira ===
        Dim integracao As Boolean = CBool(GetConfig("integracao.financeiro", False, True))
        Me.MenuIntegracaoFinanceiro.Enabled = integracao
        Me.MenuIntegracaoFinanceiro.Visible = integracao

        '=== Registro Remessa/Retorno Boletos ===
        Dim boleto As Boolean = CBool(GetConfig("boleto.ativo", False, True))
        Me.MenuBoletos.Enabled = boleto
        Me.MenuBoletos.Visible = boleto

        '=== NFe ===
        Dim nfe As Boolean = CBool(GetConfig("sistema.nfe.ativa", False, True))
        Me.MenuNFe.Enabled = nfe
        Me.MenuNFe.Visible = nfe

        'Esconde as Opções Não Utilizadas com o Novo Padrão de Arquivos Numeradores de NF-e 'SigetPlus'
        If CBool(GetConfig("sistema.nfe.importarChavesAcessoSigetPlus", False, True)) Then
            ' When this flag is set, the validator, the numbering manager, the export item and
            ' their separators are all hidden. When it is clear they keep their earlier state.
            Me.MenuNFeValidadorDadosClientes.Enabled = False
            Me.MenuNFeValidadorDadosClientes.Visible = False
            Me.MenuNFeGerenciadorNumeracaoNFe.Enabled = False
            Me.MenuNFeGerenciadorNumeracaoNFe.Visible = False
            Me.MenuNFeSeparador1.Visible = False
            Me.MenuNFeExportarArquivoEmissorNFe.Enabled = False
            Me.MenuNFeExportarArquivoEmissorNFe.Visible = False
            Me.MenuNFeSeparador2.Visible = False
        End If

        '=== Backup do Banco de Dados ===
        If (usuario.id > 0 And GetConfig("sistema.backup.backupAutomatico", False)) Then
            ' rsCC may still be open from the schema check, which only runs after the cutoff date,
            ' so it is closed before it is reused.
            If rsCC.State = 1 Then
                rsCC.Close()
            End If

            'Verifica se a Tabela CC Existe
            strSQL = "SELECT `TABLE_NAME` "
            strSQL += "FROM `information_schema`.`TABLES` "
            ' The backup log table lives in the strPrefixoTabelas schema, not in the company
            ' database. ENGINE IS NOT NULL leaves out views that share the name.
            strSQL += "WHERE `TABLE_SCHEMA` = '" & strPrefixoTabelas & "' "
            strSQL += "AND `TABLE_NAME` = 'backup' "
            strSQL += "AND `ENGINE` IS NOT NULL "

            ' The table is created only when Consultar returns "-1". An empty result goes on, and
            ' any other return value is ignored without creating anything.
            Select Case Consultar(strSQL, rsCC)
                Case Is = ""
                    'Está OK
                Case Is = "-1"
                    'Cria a Tabela
                    strSQL = "CREATE TABLE `" & strPrefixoTabelas & "`.`backup` ("
                    strSQL += "  `id` int(11) NOT NULL AUTO_INCREMENT,"
                    strSQL += "  `database` varchar(255) DEFAULT NULL,"
                    strSQL += "  `data` date DEFAULT NULL,"
                    strSQL += "  `hora` time DEFAULT NULL,"
                    strSQL += "  `caminho` varchar(255) DEFAULT NULL,"
                    strSQL += "  `arquivo` varchar(255) DEFAULT NULL,"
                    strSQL += "  `id_usuario` int(11) DEFAULT NULL,"
                    strSQL += "  `login_usuario` varchar(255) DEFAULT NULL,"
                    strSQL += "  `nome_usuario` varchar(255) DEFAULT NULL,"
                    strSQL += "  PRIMARY KEY (`id`)"
                    strSQL += ") ENGINE=InnoDB AUTO_INCREMENT=4 DEFAULT CHARSET=latin1"

                    Executar(strSQL)
                Case Else
            End Select

            ' An empty or blank setting falls back to a backup folder beside the executable.
            ' Errors while creating that folder are swallowed, and the Exists check below then
            ' decides.
            Dim strLocal As String = GetConfig("sistema.backup.caminho", "", True)
            Dim strArquivoSql As String = ""
            Dim strShell As String = ""

            If Trim(strLocal) = "" Then
                strLocal = My.Application.Info.DirectoryPath & "\backup"
                Try
                    Directory.CreateDirectory(My.Application.Info.DirectoryPath & "\backup")
                Catch ex As Exception
                End Try
            End If

            ' If the folder is missing, whether configured or not created, the backups are skipped
            ' without any message.
            If Directory.Exists(strLocal) Then
                Dim frmAguarde As New frmAguarde("Aguarde! Fazendo back-up diário...")
                frmAguarde.Show(Me)

                ' Two dumps are taken: first the strPrefixoTabelas schema and then strBancoDados.
                ' Each one is skipped when BackupExiste reports one for that name and the current
                ' time.
                If BackupExiste(strPrefixoTabelas, Now) = False Then
                    ' The file name is the schema name with pipes removed and upper-cased, then a
                    ' timestamp. For example, prefix "a|b" gives "AB yyyyMMdd HHmmss.sql".
                    strArquivoSql = UCase(Replace(strPrefixoTabelas, "|", "")) & " " & Format(Now, "yyyyMMdd HHmmss") & ".sql"
                    ' -R includes stored routines, --databases adds the CREATE DATABASE and USE
                    ' statements, and --skip-lock-tables dumps without table locks. Shell with
                    ' Wait True blocks until mysqldump exits, so the size check below sees the
                    ' finished file.
                    strShell = """" & My.Application.Info.DirectoryPath & "\mysqldump.exe"" -h " & mySqlHostName & " -P " & mySqlPort & " -u """ & mySqlUserName & """ -p""" & mySqlPassWord & """ -R " & strPrefixoTabelas & " --skip-lock-tables --databases " & strPrefixoTabelas & " --result-file=""" & strLocal & "\" & strArquivoSql & """"
                    Call Shell(strShell, AppWinStyle.Hide, True)

                    ' A row is logged only when GetFileSize returns more than 15000 for the
                    ' prefix-schema dump. A smaller file stays on disk with no log row.
                    If GetFileSize(strLocal & "\" & strArquivoSql) > 15000 Then
                        strSQL = "INSERT INTO `" & strPrefixoTabelas & "`.`backup` SET "
                        strSQL += "`database` = '" & strPrefixoTabelas & "', "
                        strSQL += "`data` = '" & Format(Now, "yyyy-MM-dd") & "', "
                        strSQL += "`hora` = '" & Format(Now, "HH:mm:ss") & "', "
                        ' Backslashes are doubled because MySQL treats backslash as an escape
                        ' inside string literals. For example, C:\bkp is written as C:\\bkp and
                        ' stored as C:\bkp.
                        strSQL += "`caminho` = '" & Replace(strLocal, "\", "\\") & "', "
                        strSQL += "`arquivo` = '" & strArquivoSql & "', "
                        strSQL += "`id_usuario` = " & usuario.id & ", "
                        ' Login and name also have single quotes doubled, so a name like O'Neil
                        ' stays inside the literal.
                        strSQL += "`login_usuario` = '" & Replace(Replace(usuario.login, "\", "\\"), "'", "''") & "', "
                        strSQL += "`nome_usuario` = '" & Replace(Replace(usuario.nome, "\", "\\"), "'", "''") & "' "
                        Executar(strSQL)
                    End If
                End If

                If BackupExiste(strBancoDados, Now) = False Then
                    strArquivoSql = UCase(Replace(strBancoDados, "|", "")) & " " & Format(Now, "yyyyMMdd HHmmss") & ".sql"
                    strShell = """" & My.Application.Info.DirectoryPath & "\mysqldump.exe"" -h " & mySqlHostName & " -P " & mySqlPort & " -u """ & mySqlUserName & """ -p""" & mySqlPassWord & """ -R " & strBancoDados & " --skip-lock-tables --databases " & strBancoDados & " --result-file=""" & strLocal & "\" & strArquivoSql & """"
                    Call Shell(strShell, AppWinStyle.Hide, True)

                    ' The company database dump uses a larger threshold of 100000 before its row
                    ' is logged. The row still goes into the backup table in the prefix schema.
                    If GetFileSize(strLocal & "\" & strArquivoSql) > 100000 Then
                        strSQL = "INSERT INTO `" & strPrefixoTabelas & "`.`backup` SET "
                        strSQL += "`database` = '" & strBancoDados & "', "
                        strSQL += "`data` = '" & Format(Now, "yyyy-MM-dd") & "', "
                        strSQL += "`hora` = '" & Format(Now, "HH:mm:ss") & "', "
                        strSQL += "`caminho` = '" & Replace(strLocal, "\", "\\") & "', "
                        strSQL += "`arquivo` = '" & strArquivoSql & "', "
                        strSQL += "`id_usuario` = '" & usuario.id & "', "
                        strSQL += "`login_usuario` = '" & Replace(Replace(usuario.login, "\", "\\"), "'", "''") & "', "
                        strSQL += "`nome_usuario` = '" & Replace(Replace(usuario.nome, "\", "\\"), "'", "''") & "' "
                        Executar(strSQL)
                    End If
                End If

                ' The wait form is closed only after both dumps have finished, because each Shell
                ' call blocks.
                frmAguarde.Close()
            End If
        End If

        ' Closes rsCC whichever path left it open: the schema check, the backup-table check, or
        ' neither.
        If rsCC.State = 1 Then
            rsCC.Close()
        End If

        'OK todos carregados
        Call GravaRastreamento("Entrou no sistema.")

        'Verifica as atualizações de software
        Dim blnCheckAutoUpdateLan As Boolean = False
        Dim blnCheckAutoUpdateInternet As Boolean = False

        ' If reading or converting the setting throws, the check defaults to on and the setting is
        ' written back, so the next start finds it.
        Try
            blnCheckAutoUpdateLan = CBool(GetConfig("autoUpdate.rede.checarAoIniciar"))
        Catch ex As Exception
            blnCheckAutoUpdateLan = True
            SetConfig("autoUpdate.rede.checarAoIniciar", "Boolean", True, True, "Indica se o sistema deve verificar atualizações na rede ao iniciar.")
        End Try


        ' Update checks are skipped while a debugger is attached, so development runs don't
        ' replace their own binaries.
        If blnCheckAutoUpdateLan And Not Debugger.IsAttached Then
            Call modAutoUpdateLan.CheckUpdate()
        End If


        Try
            blnCheckAutoUpdateInternet = CBool(GetConfig("autoUpdate.internet.checarAoIniciar"))
        Catch ex As Exception
            blnCheckAutoUpdateInternet = True
            SetConfig("autoUpdate.internet.checarAoIniciar", "Boolean", True, True, "Indica se o sistema deve verificar atualizações na Internet ao iniciar.")
        End Try


        If blnCheckAutoUpdateInternet And Not Debugger.IsAttached Then

            ' on load you specify AutoUpdate.modPrincipal properties to pass data between forms
            If Debugger.IsAttached = False Then
                ' The shared fields of the AutoUpdate modules are filled before the check starts:
                ' assembly name, system name, company, user and update folder, with the
                ' available-update text cleared. The timer is re-enabled and IniciaVerificacao is
                ' called last, with bolVerificacaoInicial set to True.
                AutoUpdate.modPrincipal.strAssemblyName = System.Reflection.Assembly.GetEntryAssembly.GetName.Name.ToLower
                AutoUpdate.modPrincipal.strNomeSistema = modPrincipal.nomeSistema
                AutoUpdate.modPrincipal.intIdEmpresa = modPrincipal.intIdEmpresa
                AutoUpdate.modPrincipal.intIdUsuario = modPrincipal.usuario.id
                AutoUpdate.modUpdate.strCaminhoAtualizacao = modAutoUpdateLan.GetPastaAtualizacao()
                AutoUpdate.modUpdate.strAtualizacaoDisponivel = ""
                TimerCheckUpdate.Enabled = True
                AutoUpdate.modUpdate.bolVerificacaoInicial = True
                AutoUpdate.modUpdate.IniciaVerificacao("S")
            End If
        End If

    End Sub

    '=== Configura o Acesso ao Menu ===
    Private Sub confMenus()
        ' Reads the permission rows of the user's menu profile and applies each one to the main
        ' menu strip.
        Dim strSQL As String = ""
        Dim rs As New Recordset
        Dim strRetorno As String = ""
        strSQL = "SELECT * "
        strSQL += "FROM `" & strPrefixoTabelas & "`.`permissao_menu_det` "
        strSQL += "WHERE `id_permissao` = " & usuario.perfil_menus & " "
        ' Rows are applied in id_detalhe order, so when two rows name the same item the later row
        ' decides.
        strSQL += "ORDER BY `id_detalhe` "

        strRetorno = Consultar(strSQL, rs)
        ' When the query fails nothing is applied, and the menu keeps its designer state plus the
        ' rules Load applies afterwards.
        If strRetorno <> "" Then
        Else
            Do While rs.EOF = False
                ' The habilitado value is converted to Boolean by the parameter, and the same
                ' value sets both Enabled and Visible.
                setMenuEnabled(MenuPrincipal, rs.Fields("name").Value, rs.Fields("habilitado").Value)
                rs.MoveNext()
            Loop
            rs.Close()
        End If
    End Sub

    ''' <summary>
    ''' Searches the whole menu tree and updates every item whose Name matches, at any depth, not
    ''' just the first one. All top-level items must be ToolStripMenuItem, because each is cast to
    ''' that type.
    ''' </summary>
    Public Sub setMenuEnabled(ByRef pMenu As MenuStripEx, ByVal pMenuOptionName As String, ByVal pEnabled As Boolean)
        For Each item As ToolStripMenuItem In pMenu.Items
            If item.Name = pMenuOptionName Then
                item.Enabled = pEnabled
                item.Visible = pEnabled
            End If
            ' Descends into every top-level item, even after a match, because names can also occur
            ' among its sub-items.
            setChildNodes(item, pMenuOptionName, pEnabled)
        Next
    End Sub


    ''' <summary>
    ''' Walks DropDownItems recursively, giving each item with a matching Name the same Enabled and
    ''' Visible value.
    ''' </summary>
    Private Sub setChildNodes(ByVal pDropDownItem As ToolStripDropDownItem, ByVal pMenuOptionName As String, ByVal pEnabled As Boolean)
        For Each item In pDropDownItem.DropDownItems
            ' Separators can match by name but are not descended into, since they have no
            ' drop-down items. Every other item is passed back into this method as a drop-down
            ' item.
            If TypeOf item Is ToolStripSeparator Then
                If item.Name = pMenuOptionName Then
                    item.Enabled = pEnabled
                    item.Visible = pEnabled
                End If
            Else
                If item.Name = pMenuOptionName Then
                    item.Enabled = pEnabled
                    item.Visible = pEnabled
                End If
                setChildNodes(item, pMenuOptionName, pEnabled)
            End If
        Next
    End Sub

#Region "Events Handles"

    ''' <summary>
    ''' Each menu handler opens a new non-modal form owned by this window only when getEstadoConexao
    ''' returns 1. Any other value shows the "not connected" warning and opens nothing, and a second
    ''' click opens a second copy.
    ''' </summary>
    Private Sub MenuCadastrosEmpresa_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuCadastrosEmpresa.Click
        ' Se não Estiver Conectado como Somente Leitura Exibe a Manutenção
        If getEstadoConexao() = 1 Then
            Dim frm As New frmCadastroEmpresa
            frm.Show(Me)
        Else
            MsgBox("Não conectado...", MsgBoxStyle.Exclamation)
        End If
    End Sub


    ''' <summary>
    ''' Same connection gate as the other menu handlers. This one opens the concessions registry.
    ''' </summary>
    Private Sub MenuCadastrosConcessoes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuCadastrosConcessoes.Click
        If getEstadoConexao() = 1 Then
            Dim frm As New frmCadastroConcessoes
            frm.Show(Me)
        Else
            MsgBox("Não conectado...", MsgBoxStyle.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Opens the client registry, whose queries use the table names resolved at the start of Load.
    ''' </summary>
    Private Sub MenuCadastrosClientes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuCadastrosClientes.Click
        If getEstadoConexao() = 1 Then
            Dim frm As New frmCadastroClientes
            frm.Show(Me)
        Else
            MsgBox("Não conectado...", MsgBoxStyle.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Opens the contact registry, which relies on the same resolved table names as the clients.
    ''' </summary>
    Private Sub MenuCadastrosContatos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuCadastrosContatos.Click
        If getEstadoConexao() = 1 Then
            Dim frm As New frmCadastroContatos
            frm.Show(Me)
        Else
            MsgBox("Não conectado...", MsgBoxStyle.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Opens the business-group registry, whose table name is strTabelaGrupoEmpresarial from Load.
    ''' </summary>
    Private Sub MenuCadastrosGruposEmpresariais_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuCadastrosGruposEmpresariais.Click
        If getEstadoConexao() = 1 Then
            Dim frm As New frmCadastroGruposEmpresariais
            frm.Show(Me)
        Else
            MsgBox("Não conectado...", MsgBoxStyle.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Opens the PIS/COFINS rate registry under the same connection gate.
    ''' </summary>
    Private Sub MenuCadastrosAliquotasPisCofinsRgrTfsee_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuCadastrosAliquotasPisCofinsRgrTfsee.Click
        If getEstadoConexao() = 1 Then
            Dim frm As New frmCadastroPisCofins
            frm.Show(Me)
        Else
            MsgBox("Não conectado...", MsgBoxStyle.Exclamation)
        End If
    End Sub

    '=== Cadastro de Indice Igpm ===
    Private Sub MenuCadastroIndicesIgpm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuCadastrosIndicesIgpm.Click
        ' Opens the IGP-M index registry. It is reached through the MenuCadastrosIndicesIgpm item,
        ' whose name differs from this handler's name.
        If getEstadoConexao() = 1 Then
            Dim frm As New frmCadastroIgpm
            frm.Show(Me)
        Else
            MsgBox("Não conectado...", MsgBoxStyle.Exclamation)
        End If
    End Sub

    '=== Cadastro de Indice Ipca ===
    Private Sub MenuCadastrosIndicesIpca_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuCadastrosIndicesIpca.Click
        ' Opens the IPCA index registry under the same connection gate.
        If getEstadoConexao() = 1 Then
            Dim frm As New frmCadastroIpca
            frm.Show(Me)
        Else
            MsgBox("Não conectado...", MsgBoxStyle.Exclamation)
        End If
    End Sub

    '=== Importar Arquivos do AVC Office ===
    Private Sub MenuFaturasImportarFaturasAvc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuFaturasImportarFaturasAvc.Click
        ' Opens the invoice import form under the same connection gate.
        If getEstadoConexao() = 1 Then
            Dim frm As New frmImportarAvc
            frm.Show(Me)
        Else
            MsgBox("Não conectado...", MsgBoxStyle.Exclamation)
        End If
    End Sub

    '=== Visualizar/Enviar Faturas ===
    Private Sub MenuFaturasVisualizarEnviarFaturas_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuFaturasVisualizarEnviarFaturas.Click
        ' Opens the invoice view and send form under the same connection gate.
        If getEstadoConexao() = 1 Then
            Dim frm As New frmFaturasHtml
            frm.Show(Me)
        Else
            MsgBox("Não conectado...", MsgBoxStyle.Exclamation)
        End If
    End Sub

    '=== Baixa Manual ===
    Private Sub MenuFaturasBaixasManual_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuFaturasBaixasManual.Click
        ' Opens manual settlement of invoices under the same connection gate.
        If getEstadoConexao() = 1 Then
            Dim frm As New frmBaixaManual
            frm.Show(Me)
        Else
            MsgBox("Não conectado...", MsgBoxStyle.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' This item is hidden by Load when the access-key import setting is on, so this handler can
    ''' then only be reached while that setting is off.
    ''' </summary>
    Private Sub MenuNFeValidadorDadosClientes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuNFeValidadorDadosClientes.Click
        ' Se não Estiver Conectado como Somente Leitura Exibe a Manutenção
        If getEstadoConexao() = 1 Then
            Dim fromValidarDadosClientes As New frmNFeValidarDadosClientes
            fromValidarDadosClientes.Show(Me)
        Else
            MsgBox("Não conectado...", MsgBoxStyle.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Hidden under the same setting as the validator. Otherwise opens the NF-e numbering manager
    ''' when connected.
    ''' </summary>
    Private Sub MenuNFeGerenciadorNumeracaoNFe_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuNFeGerenciadorNumeracaoNFe.Click
        If getEstadoConexao() = 1 Then
            Dim fromGerenciarNumeracao As New frmNFeGerenciarNumeracao
            fromGerenciarNumeracao.Show(Me)
        Else
            MsgBox("Não conectado...", MsgBoxStyle.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Hidden under the same setting as well. Otherwise opens the NF-e text-file export when
    ''' connected.
    ''' </summary>
    Private Sub MenuNFeExportarArquivoEmissorNFe_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuNFeExportarArquivoEmissorNFe.Click
        If getEstadoConexao() = 1 Then
            Dim fromExportarArquivoTexto As New frmNFeExportarArquivoTexto
            fromExportarArquivoTexto.Show(Me)
        Else
            MsgBox("Não conectado...", MsgBoxStyle.Exclamation)
        End If
    End Sub

#End Region 'eventos do menu

End Class
