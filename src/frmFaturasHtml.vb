' Lists invoices from the `faturas` table by period, invoice number, number range or NF-e number,
' previews the selected one as HTML, and then e-mails, exports or prints them. btLocalizar_Click
' fills lvFaturas with the columns id, contract, MM/YYYY period, client code and NF-e number.
' Every later action reads those columns by position instead of querying again. Before any send or
' export, ClientesSemContato checks that the clients in scope have contacts. The send paths then
' build one MailMessage and SmtpClient from the chosen account and pass them to EnviarFaturaEmail
' for each invoice. The numeracaoAutomaticaNFe field decides whether NF-e files and rows are keyed
' by NF-e number or by invoice id.
Imports ADODB
Imports System.IO
Imports System.Net.Mail
Imports System.Text
Imports CrystalDecisions.CrystalReports.Engine

Public Class frmFaturasHtml

    ''' <summary>
    ''' Current and previous year and month of dtpCompetencia. They let ValueChanged detect a month
    ''' spin that crosses the year boundary. All four start at today's date.
    ''' </summary>
    Dim anoAtual As Integer = Now.Year
    Dim anoAnterior As Integer = Now.Year
    Dim mesAtual As Integer = Now.Month
    Dim mesAnterior As Integer = Now.Month
    ''' <summary>
    ''' Read from sistema.nfe.numeracaoAutomatica in btExecutar_Click and in the NF-e view.
    ''' GetCodigoOns, EnviarFaturaEmail and ExportarFaturasHtml use it to choose id_nfe or the
    ''' invoice id as the NF-e key. It holds False until one of those reads.
    ''' </summary>
    Dim numeracaoAutomaticaNFe As Boolean

    ''' <summary>
    ''' Handles a month spin that wraps around without changing the year. Example: the picker shows
    ''' December of year Y and the month is spun up to January while the year stays Y. mesAnterior
    ''' is 12, so the value becomes January of Y+1. Spinning January of Y down to December gives
    ''' December of Y-1.
    ''' </summary>
    Private Sub dtpCompetencia_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpCompetencia.ValueChanged
        Try
            mesAnterior = mesAtual
            mesAtual = CDate(dtpCompetencia.Value).Month

            anoAnterior = anoAtual
            anoAtual = CDate(dtpCompetencia.Value).Year

            ' Garante que o mês de competência não passe a antecessor ao mês de janeiro e
            ' garante que o mês de competência não passe a sucessor ao mês de dezembro.
            If CDate(dtpCompetencia.Value).Month = 1 And mesAnterior = 12 Then
                ' Assigning Value raises ValueChanged again. On that pass the month equals the
                ' month just stored in mesAtual, so neither branch runs and the re-entry stops
                ' there.
                dtpCompetencia.Value = DateSerial(anoAnterior + 1, 1, 1)
            ElseIf CDate(dtpCompetencia.Value).Month = 12 And mesAnterior = 1 Then
                dtpCompetencia.Value = DateSerial(anoAnterior - 1, 12, 1)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Previews the one selected invoice only when ClientesSemContato finds that its client has a
    ''' contact. With zero or several rows selected, the preview is blanked.
    ''' </summary>
    Private Sub lvFaturas_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvFaturas.SelectedIndexChanged
        If lvFaturas.SelectedItems.Count = 1 Then
            ' True limits ClientesSemContato to the selected invoice and makes it return a bare
            ' client label instead of a bulleted list.
            Dim sqlValidaContato As String = ClientesSemContato(True)

            If sqlValidaContato = "" Then
                ' The two empty strings are the XML and DANFE file names, which only the export
                ' path fills in.
                Dim faturaHtml As String = GetFaturaHtml(lvFaturas.SelectedItems().Item(0).Text, modPrincipal.GetLogotipoFatura, "", "")

                WebBrowser.DocumentText = faturaHtml
            Else
                ' Se não existir contato cadastrado para o cliente, exibe um aviso e não recupera a fatura.
                ShowCenteredMessageBox.ShowMsgBox(Me, "O cliente " & sqlValidaContato & " não possui um contato para envio de documentos cadastrado!" & vbNewLine & vbNewLine & _
                                  "Cadastre um contato para envio de documentos através do Cadastro de Clientes e tente novamente.", modPrincipal.nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Else
            WebBrowser.DocumentText = Nothing
        End If

        ' Resetting the view combo to HTML means that choosing NF-e or a boleto for the newly
        ' selected invoice fires cbVisualizar_SelectedIndexChanged again.
        cbVisualizar.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' With automatic NF-e numbering the number is an NF-e number, otherwise an invoice id.
    ''' Any query error, including no rows ("-1"), returns "0000" rather than failing.
    ''' </summary>
    Private Function GetCodigoOns(ByVal pIdFatura As Integer) As String
        Dim strSql As String = ""
        Dim strErrSql As String = ""
        Dim rs As New Recordset

        strSql = "SELECT `codigo_ons` "
        strSql &= "FROM `faturas` "
        ' pIdFatura is matched against id_nfe or id_fatura depending on the numbering mode, the
        ' same choice that GetCaminhoXmlNfe receives elsewhere in this form.
        strSql &= "WHERE " & IIf(numeracaoAutomaticaNFe, "`id_nfe`", "`id_fatura`") & " = " & pIdFatura & " "

        strErrSql = Consultar(strSql, rs)

        If strErrSql <> "" Then
            Return "0000"
        Else
            ' If several invoices share the key, only the first row's code is returned.
            Return rs!codigo_ons.Value.ToString
        End If
    End Function

    ''' <summary>
    ''' Rebuilds the invoice list from the search criteria and enables btExecutar only when rows
    ''' came back. Cancelled invoices are always excluded. Invoices already marked as sent are
    ''' excluded unless chkListarFaturasEnviadas is checked.
    ''' </summary>
    Private Sub btLocalizar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btLocalizar.Click
        Dim strSql As String = ""
        Dim strErrSql As String = ""
        Dim rs As New Recordset

        lvFaturas.Items.Clear()
        WebBrowser.DocumentText = Nothing

        strSql = "SELECT `id_fatura`, `contrato`, `mes_fatura`, `ano_fatura`, `f`.`codigo_ons`, `f`.`id_nfe` "
        strSql &= "FROM `faturas` `f`, `concessoes` `c` "
        strSql &= "WHERE `f`.`id_concessao` = `c`.`id` "

        strSql &= "AND `flag_cancelada` = 'N' "
        ' Index 0 of the contract combo means all concessions. Any other index uses the id that
        ' GetDadosConcessao placed in txtCodigoConcessao.
        If cbContratoConcessao.SelectedIndex > 0 Then strSql &= "AND `id_concessao` = " & txtCodigoConcessao.Text & " "
        If chkListarFaturasEnviadas.Checked = False Then strSql &= "AND `enviada` = 'N' "

        If rbPorCompetencia.Checked = True Then
            strSql &= "AND `mes_fatura` = " & dtpCompetencia.Value.Month & " "
            strSql &= "AND `ano_fatura` = " & dtpCompetencia.Value.Year & " "

            ' Val turns the code text into a number, so text without leading digits becomes 0 and
            ' still adds a filter.
            If txtCodigoOns.Text <> "" Then strSql &= "AND `f`.`codigo_ons` = " & Val(txtCodigoOns.Text) & " "
        End If

        ' Only the checked mode's block adds conditions. Its empty-field check exits before any
        ' query runs, which leaves the list and preview cleared and btExecutar unchanged.
        If rbPorFatura.Checked = True Then
            If txtFatura.Text = "" Then
                MsgBox("Por favor, informe o número da fatura!", MsgBoxStyle.Exclamation)
                txtFatura.Select()
                Exit Sub
            End If

            strSql &= "AND `id_fatura` = " & Val(txtFatura.Text) & " "
        End If

        If rbPorFaixaFatura.Checked = True Then
            If txtFaixaInicial.Text = "" Then
                MsgBox("Por favor, informe o número inicial da faixa de faturas desejada!", MsgBoxStyle.Exclamation)
                txtFaixaInicial.Select()
                Exit Sub
            ElseIf txtFaixaFinal.Text = "" Then
                MsgBox("Por favor, informe o número final da faixa de faturas desejada!", MsgBoxStyle.Exclamation)
                txtFaixaFinal.Select()
                Exit Sub
            End If

            ' BETWEEN is inclusive at both ends. Example: 10 and 25 list invoices 10 through 25. A
            ' start above the end returns no rows.
            strSql &= "AND `id_fatura` BETWEEN " & Val(txtFaixaInicial.Text) & " AND " & Val(txtFaixaFinal.Text) & " "
            If txtCodigoOns.Text <> "" Then strSql &= "AND `f`.`codigo_ons` = " & Val(txtCodigoOns.Text) & " "
        End If

        If rbPorNFe.Checked = True Then
            If txtNFe.Text = "" Then
                MsgBox("Por favor, informe o número da NF-e!", MsgBoxStyle.Exclamation)
                txtNFe.Select()
                Exit Sub
            End If

            strSql &= "AND `id_nfe` = " & Val(txtNFe.Text) & " "
        End If

        ' Index 0 adds no type condition, so every invoice type is listed.
        Select Case cmbTipoFaturas.SelectedIndex
            Case 1 : strSql &= "AND `tipo_fatura` = 'avc' "
            Case 2 : strSql &= "AND `tipo_fatura` = 'cct' "
            Case 3 : strSql &= "AND `tipo_fatura` = 'cci' "
            Case 4 : strSql &= "AND `tipo_fatura` = 'juros' "
            Case 5 : strSql &= "AND `tipo_fatura` = 'avulsa' "
        End Select

        strSql &= "ORDER BY `id_fatura` "

        ' Consultar returns "" on success, "-1" when the query returned no rows, and an error text
        ' otherwise. Every query in this form reads its result this way.
        strErrSql = Consultar(strSql, rs)

        If strErrSql <> "" Then
            If strErrSql = "-1" Then
                btExecutar.Enabled = False
            Else
                btExecutar.Enabled = False
                MsgBox("Ocorreu um erro ao listar as faturas!" & vbNewLine & vbNewLine & strErrSql, MsgBoxStyle.Exclamation)
            End If
        Else
            Do While rs.EOF = False
                ' The id is padded to six digits, so 42 becomes 000042. Later CInt calls on this
                ' text give back 42.
                lvFaturas.Items.Add(Format(rs!id_fatura.Value, "000000"))
                lvFaturas.Items.Item(lvFaturas.Items.Count - 1).SubItems.Add(rs!contrato.Value)
                ' The period column is MM/YYYY, so month 3 shows as 03/YYYY. Export and e-mail
                ' code take its first two and last four characters.
                lvFaturas.Items.Item(lvFaturas.Items.Count - 1).SubItems.Add(Format(rs!mes_fatura.Value, "00") & "/" & rs!ano_fatura.Value)
                lvFaturas.Items.Item(lvFaturas.Items.Count - 1).SubItems.Add(rs!codigo_ons.Value)

                If IsDBNull(rs!id_nfe.Value) Then
                    lvFaturas.Items.Item(lvFaturas.Items.Count - 1).SubItems.Add("N/D")
                Else
                    ' An NF-e number is shown with digit grouping, and a missing one shows N/D.
                    ' ExportarFaturasHtml tests for N/D and strips the separators with
                    ' GetNumericFromString.
                    lvFaturas.Items.Item(lvFaturas.Items.Count - 1).SubItems.Add(Format(rs!id_nfe.Value, "000,000,000"))
                End If

                ' Applied again after each added row, so the alternating colours include the new
                ' item.
                modPrincipal.EfeitoZebradoListView(lvFaturas)

                rs.MoveNext()
            Loop

            btExecutar.Enabled = True
        End If

        ' Focus returns to the client code box when the search started there. Otherwise it goes to
        ' the field of the active mode. In NF-e mode focus stays where it is.
        If Me.ActiveControl.Name = "txtCodigoOns" Then
            txtCodigoOns.Select()
        Else
            Select Case True
                Case rbPorCompetencia.Checked : dtpCompetencia.Select()
                Case rbPorFatura.Checked : txtFatura.Select() : txtFatura.SelectAll()
                Case rbPorFaixaFatura.Checked : txtFaixaInicial.Select() : txtFaixaInicial.SelectAll()
            End Select
        End If
    End Sub

    Private Sub frmFaturasHtml_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' The Ctrl branch handles no keys. Without Ctrl, only Escape does anything: it closes the
        ' form.
        If e.Control = True Then
            Select Case e.KeyCode
                Case Else
            End Select
        Else
            Select Case e.KeyCode
                Case Keys.Escape
                    ' SuppressKeyPress stops the Escape keystroke from also reaching the focused
                    ' control.
                    e.SuppressKeyPress = True
                    Me.Close()
                Case Else
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Fills the combos, applies the boleto setting and preselects the first day of the previous
    ''' month as the period.
    ''' </summary>
    Private Sub frmVisualizarFaturasHtml_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim mostrarBoletos As Boolean

        ' Atribui a Aplicação do sistema no menu bar dos formulários
        ShowInTaskbar = CBool(GetConfig("sistema.forms.showInTaskbar", True, False, 0))
        BringToFront()

        ' In January, Now.Month - 1 is 0, and DateSerial rolls it back to December of the previous
        ' year. This assignment raises dtpCompetencia_ValueChanged. Month 12 following month 1
        ' takes the second branch, which sets December of Now.Year - 1 again, the same date.
        dtpCompetencia.Value = DateSerial(Now.Year, (Now.Month - 1), 1)

        ' Carrega o combo de concessões
        modPrincipal.FillComboConcessoes(cbContratoConcessao, True)

        ' Carrega o combo de contas de e-mail
        modPrincipal.CarregaComboContasEmail(cbContasEmail, False)

        ' Ativa a listagem de boletos de acordo com o appSetting
        mostrarBoletos = CBool(GetConfig("boleto.ativo", False, False, 0))

        ' With boletos off, the last three entries of cbVisualizar are removed. Its handler treats
        ' indexes 2 to 4 as boleto views. The boleto checkbox is hidden as well.
        If mostrarBoletos = True Then
            chkIncluirBoletos.Visible = True
        Else
            cbVisualizar.Items.RemoveAt(cbVisualizar.Items.Count - 1)
            cbVisualizar.Items.RemoveAt(cbVisualizar.Items.Count - 1)
            cbVisualizar.Items.RemoveAt(cbVisualizar.Items.Count - 1)
            chkIncluirBoletos.Visible = False
        End If

        ' Preenche o combo de tipo de faturas
        cmbTipoFaturas.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Every selection is looked up, including index 0. btLocalizar only uses the resulting id for
    ''' indexes above 0.
    ''' </summary>
    Private Sub cbContratoConcessao_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbContratoConcessao.SelectedIndexChanged
        If cbContratoConcessao.SelectedIndex > -1 Then
            GetDadosConcessao(cbContratoConcessao.SelectedItem)
        End If
    End Sub

    ''' <summary>
    ''' Puts the id of the concession with this contract into txtCodigoConcessao, or clears the box
    ''' when no concession has it. On other errors the box keeps its previous value.
    ''' </summary>
    Private Sub GetDadosConcessao(ByVal pContrato As String)
        Dim strSql As String = ""
        Dim strErrSql As String = ""
        Dim rs As New Recordset

        strSql = "SELECT `id` "
        strSql &= "FROM `concessoes` "
        ' Backslashes and single quotes in the contract are doubled, so O'X becomes O''X and the
        ' value stays inside the quoted literal.
        strSql &= "WHERE `contrato` = '" & Replace(Replace(pContrato, "\", "\\"), "'", "''") & "' "

        strErrSql = Consultar(strSql, rs)

        If strErrSql <> "" Then
            If strErrSql = "-1" Then
                txtCodigoConcessao.Clear()
            Else
                MsgBox("Ocorre um erro ao pesquisar as informações da concessão!" & vbNewLine & vbNewLine & strErrSql, MsgBoxStyle.Exclamation)
            End If
        Else
            txtCodigoConcessao.Text = rs!id.Value
        End If
    End Sub

    ''' <summary>
    ''' Runs the selected action (send all listed, send the selected one, or export to disk), each
    ''' only after ClientesSemContato reports no clients without contacts. When it names clients, a
    ''' warning lists them and nothing is sent or written.
    ''' </summary>
    Private Sub btExecutar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btExecutar.Click
        ' Read on every run, so a changed setting applies to the next send or export.
        numeracaoAutomaticaNFe = CBool(GetConfig("sistema.nfe.numeracaoAutomatica", False, True, 0))

        Dim strConsultaClientesSemContato As String = ""

        Select Case True
            Case rbEnviarTodas.Checked
                ' False, with rbEnviarTodas checked, checks every listed invoice and returns a
                ' bulleted list of the clients without contacts.
                strConsultaClientesSemContato = ClientesSemContato(False)

                If strConsultaClientesSemContato = "" Then
                    ' Se existir contato cadastrado para todos os clientes, prossegue com o envio da fatura
                    If ShowCenteredMessageBox.ShowMsgBox(Me, "Todas as faturas listadas serão enviadas por e-mail para seus respectivos contatos." & vbNewLine & vbNewLine & _
                                  "Confima esta ação?", modPrincipal.nomeSistema, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                        EnviarFaturasEmail()
                    End If
                Else
                    ' Se não existir contato cadastrado para pelo menos um cliente, exibe um aviso e não recupera a fatura.
                    ShowCenteredMessageBox.ShowMsgBox(Me, "O(s) seguinte(s) cliente(s) não possui(em) um contato para envio de documentos cadastrado!" & vbNewLine & vbNewLine & _
                                  strConsultaClientesSemContato & vbNewLine & _
                                  "Cadastre um contato para envio de documentos através do Cadastro de Clientes e tente novamente.", modPrincipal.nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            ' This case is tested before the plain rbEnviarSelecionada case. Select Case True runs
            ' only the first matching case.
            Case rbEnviarSelecionada.Checked And lvFaturas.SelectedItems.Count <> 1
                ' ClientesSemContato reads SelectedItems(0): without one selected invoice, the
                ' send itself asks for the selection.
                EnviarFaturaSelecionadaEmail()
            Case rbEnviarSelecionada.Checked
                strConsultaClientesSemContato = ClientesSemContato(False)

                If strConsultaClientesSemContato = "" Then
                    ' Se existir contato cadastrado para o cliente, prossegue com o envio da fatura
                    If ShowCenteredMessageBox.ShowMsgBox(Me, "A fatura selecionada será enviada por e-mail para seus respectivos contatos." & vbNewLine & vbNewLine & _
                                  "Confima esta ação?", modPrincipal.nomeSistema, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                        EnviarFaturaSelecionadaEmail()
                    End If
                Else
                    ' Se não existir contato cadastrado para o cliente, exibe um aviso e não recupera a fatura.
                    ShowCenteredMessageBox.ShowMsgBox(Me, "O cliente " & strConsultaClientesSemContato & " não possui um contato para envio de documentos cadastrado!" & vbNewLine & vbNewLine & _
                                  "Cadastre um contato para envio de documentos através do Cadastro de Clientes e tente novamente.", modPrincipal.nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            Case rbGerarDisco.Checked
                strConsultaClientesSemContato = ClientesSemContato(False)

                If strConsultaClientesSemContato = "" Then
                    ' Se existir contato cadastrado para o cliente, prossegue com a exportação das faturas
                    If My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Business Objects\10.5\Crystal Reports\Export\PDF", "ForceLargerFonts", 0) = 0 Then
                        ShowCenteredMessageBox.ShowMsgBox(Me, "Há um problema com a configuração da fonte de código de barras dos boletos!" & vbNewLine & vbNewLine & _
                                    "Verifique se os boletos exportados para PDF estão exibindo os códigos de barras corretamente e, se houver algum problema, entre em contato com o HelpDesk através do e-mail helpdesk@suporte.example.", nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                    ExportarFaturasHtml()
                Else
                    ' Se não existir contato cadastrado para o cliente, exibe um aviso e não recupera a fatura.
                    ShowCenteredMessageBox.ShowMsgBox(Me, "O(s) seguinte(s) cliente(s) não possui(em) um contato para envio de documentos cadastrado!" & vbNewLine & vbNewLine & _
                                  strConsultaClientesSemContato & vbNewLine & _
                                  "Cadastre um contato para envio de documentos através do Cadastro de Clientes e tente novamente.", modPrincipal.nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If

        End Select
    End Sub

    ''' <summary>
    ''' Sends every listed invoice in turn through one MailMessage and SmtpClient built from the
    ''' selected e-mail account, logging each result. A quota or rate-limit reply stops the batch.
    ''' Other errors ask whether to stop, and the user may silence the later prompts.
    ''' </summary>
    Private Sub EnviarFaturasEmail()
        ' Configura o controle de andamento do envio das faturas
        pBar.Minimum = 0
        ' PerformStep runs once per listed invoice, so Maximum is set to the row count.
        pBar.Maximum = lvFaturas.Items.Count
        pBar.Value = pBar.Minimum
        pBar.Visible = True

        ' Declara a variável que receberá o retorno da função EnviarFaturaEmail.
        Dim msgReturn As String = ""

        ' Guarda o nome do logotipo da fatura a ser usado nas faturas.
        Dim logoFatura As String = modPrincipal.GetLogotipoFatura()

        ' DECLARAÇÃO DAS VARIÁVEIS COM PARÂMETROS DE CONEXÃO DO SMTP, CABEÇALHO DO E-MAIL E MENSAGEM (INÍCIO)
        ' Lê o appSetting: tempo entre emails e insere se for nulo
        If GetConfig("sistema.email.tempoEntreEnvios", "", False, 0).ToString = "" Then SetConfig("sistema.email.tempoEntreEnvios", "Número Inteiro", 0, 0, "Tempo, em milisegundos, entre o envio de cada fatura.", 1)

        ' One message object serves the whole batch. Only From is set here; recipients, subject,
        ' body and attachments are set per invoice.
        Dim myMail As New MailMessage

        If cbContasEmail.Items.Count > 0 Then
            Dim strSql As String = ""
            Dim strErrSql As String = ""
            Dim rs As New Recordset

            strSql = "SELECT * "
            strSql &= "FROM `contas_email` "
            ' The first five characters of the chosen combo entry are used as the account id in
            ' the query.
            strSql &= "WHERE `id` = " & Microsoft.VisualBasic.Left(cbContasEmail.SelectedItem.ToString, 5) & " "

            strErrSql = Consultar(strSql, rs)

            If strErrSql <> "" Then
                If strErrSql = "-1" Then
                    ShowCenteredMessageBox.ShowMsgBox(Me, "Não foi possível recuperar os dados da conta de e-mail selecionada!" & vbNewLine & vbNewLine & _
                                      "Verifique o cadastro de contas de e-mail e tente novamente.", nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                Else
                    ShowCenteredMessageBox.ShowMsgBox(Me, "Ocorreu um erro ao consultar os dados da conta de e-mail selecionada!" & vbNewLine & vbNewLine & _
                                      strErrSql, nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
            Else
                ' Host, port, login, password and SSL all come from the selected account row. The
                ' client is created once and reused for every invoice of the batch.
                Dim MySmtpClient As New SmtpClient(rs!smtp_host.Value.ToString, CInt(rs!smtp_port.Value.ToString))
                Dim MyCredentials As New System.Net.NetworkCredential(rs!smtp_user.Value.ToString, rs!smtp_pass.Value.ToString)
                MySmtpClient.EnableSsl = rs!enable_ssl.Value

                ' Configura o objeto myMail
                myMail.From = New MailAddress(rs!email_remetente.Value.ToString, rs!nome_remetente.Value.ToString)

                ' Utiliza as credenciais definidas para acessar o servidor SMTP
                MySmtpClient.UseDefaultCredentials = False ' As credenciais abaixo valem; o Mono não aceita True.
                MySmtpClient.Credentials = MyCredentials

                ' Limpa o log
                lbLog.Items.Clear()

                ' Declara a variável que informará se houve algum problema ao enviar as faturas
                Dim showAlert As Boolean = False
                ' showNext becomes False when the user declines further error prompts. Later
                ' errors are still logged and still set showAlert.
                Dim showNext As Boolean = True

                ' Tempo a ser aguardado entre o envio de cada fatura
                Dim msWaitNextMail As Integer = GetConfig("sistema.email.tempoEntreEnvios", 0, False, 0)

                ' DECLARAÇÃO DAS VARIÁVEIS COM PARÂMETROS DE CONEXÃO DO SMTP, CABEÇALHO DO E-MAIL E MENSAGEM (FIM)

                ' ENVIO DAS FATURAS POR EMAIL (INÍCIO)
                For Each faturaSelecionada As ListViewItem In lvFaturas.Items
                    ' Executa o envio da fatura
                    If msWaitNextMail > 0 Then
                        ' The wait comes before every send, the first one included. 1500 ms is
                        ' logged as 1.5 seconds, rounded to one decimal.
                        SetLog("Aguardando " & Math.Round((msWaitNextMail / 1000), 1) & " segundo(s) para o próximo envio...")
                        ' The form's own Sleep keeps processing window messages, so the form stays
                        ' responsive during the pause.
                        Sleep(msWaitNextMail)
                    End If

                    SetLog("Enviando fatura " & Format(CInt(faturaSelecionada.Text), "000000") & "... ")
                    ' Columns are read by position. Item text is the invoice id, SubItems(3) is
                    ' the client code used in attachment names, and SubItems(2) is the MM/YYYY
                    ' period.
                    msgReturn = EnviarFaturaEmail(CInt(faturaSelecionada.Text), CInt(faturaSelecionada.SubItems.Item(3).Text), faturaSelecionada.SubItems.Item(2).Text, myMail, MySmtpClient, logoFatura)

                    ' Grava o log, conforme o resultado do envio.
                    If msgReturn = "" Then
                        SetLog("Fatura " & Format(CInt(faturaSelecionada.Text), "000000") & " enviada com sucesso!")
                    Else
                        SetLog("Erro ao enviar a fatura " & Format(CInt(faturaSelecionada.Text), "000000") & "! Mensagem: " & msgReturn)
                        showAlert = True

                        ' Se a mensagem de retorno contiver "quota exceeded" (limite do servidor excedido) ou "you are sending too many"
                        ' o envio de faturas é interrompido, pois o servidor SMTP provavelmente bloqueará novos envios temporariamente.
                        If msgReturn.Contains("quota exceeded") Or msgReturn.Contains("you are sending too many") Then
                            ' Both limit replies end the batch, but only the rate-limit reply
                            ' shows the wait-and-retry notice. A quota reply stops without a
                            ' prompt.
                            If msgReturn.Contains("you are sending too many") Then
                                MsgBox("O servidor SMTP """ & MySmtpClient.Host.ToString & """ bloqueou o envio de emails temporariamente!" & vbNewLine & vbNewLine & _
                                       "Aguarde de 15 a 60 minutos (isso depende do seu servidor de envio) e tente novamente.", MsgBoxStyle.Exclamation)
                            End If

                            ' Exit For skips the remaining invoices and their progress steps. The
                            ' summary message and the list refresh below still run.
                            Exit For

                        ElseIf showNext = True Then
                            ' Verifica se o usuário deseja interromper o envio de faturas caso do servidor ocorra um erro,
                            ' idependente do tipo de erro. Se o usuário optar por interromper, o processamento é abortado.
                            If MsgBox("Ocorreu um erro ao enviar a fatura!" & vbNewLine & vbNewLine & "Deseja interromper o processo de envio?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                                ' Stopping here skips the rest of the list. Invoices already sent
                                ' stay marked as sent.
                                Exit For
                            Else
                                If MsgBox("Deseja ser notificado caso algum outro erro ocorra?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                                    showNext = False
                                End If
                            End If
                        End If
                    End If

                    ' Contador de barra de progresso
                    pBar.PerformStep()
                    ' DoEvents lets the log, the bar and the window repaint between sends.
                    Application.DoEvents()
                Next
                ' ENVIO DAS FATURAS POR EMAIL (FIM)

                pBar.Visible = False

                ' Any failed invoice sets showAlert, so one error makes the summary report errors
                ' even if later invoices succeeded.
                If showAlert = True Then
                    MsgBox("Envio de faturas concluído com erros!" & vbNewLine & vbNewLine & "Por favor, verifique o log de eventos.", MsgBoxStyle.Exclamation)
                Else
                    MsgBox("Faturas enviadas com sucesso!", MsgBoxStyle.Information)
                End If

                ' Re-runs the search so that invoices just marked as sent drop out of the list
                ' when sent ones are hidden.
                btLocalizar.PerformClick()
            End If
        Else
            ShowCenteredMessageBox.ShowMsgBox(Me, "Não existem contas de e-mail cadastradas!" & vbNewLine & vbNewLine & _
                             "Acesse o menu Cadastros -> Contas de e-mail, cadastre uma conta válida e tente novamente.", nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Sends only the one selected invoice, with the same account setup as EnviarFaturasEmail but
    ''' no delay, progress bar or stop prompts. With no row or several rows selected, it only asks
    ''' for a selection.
    ''' </summary>
    Private Sub EnviarFaturaSelecionadaEmail()
        ' Envia a fatura caso tenha somente uma fatura selecionada
        If lvFaturas.SelectedItems.Count = 1 Then
            ' DECLARAÇÃO DAS VARIÁVEIS COM PARÂMETROS DE CONEXÃO DO SMTP, CABEÇALHO DO E-MAIL E MENSAGEM (INÍCIO)
            Dim myMail As New MailMessage

            If cbContasEmail.Items.Count > 0 Then
                Dim strSql As String = ""
                Dim strErrSql As String = ""
                Dim rs As New Recordset

                strSql = "SELECT * "
                strSql &= "FROM `contas_email` "
                strSql &= "WHERE `id` = " & Microsoft.VisualBasic.Left(cbContasEmail.SelectedItem.ToString, 5) & " "

                strErrSql = Consultar(strSql, rs)

                If strErrSql <> "" Then
                    If strErrSql = "-1" Then
                        ShowCenteredMessageBox.ShowMsgBox(Me, "Não foi possível recuperar os dados da conta de e-mail selecionada!" & vbNewLine & vbNewLine & _
                                          "Verifique o cadastro de contas de e-mail e tente novamente.", nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    Else
                        ShowCenteredMessageBox.ShowMsgBox(Me, "Ocorreu um erro ao consultar os dados da conta de e-mail selecionada!" & vbNewLine & vbNewLine & _
                                          strErrSql, nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If
                Else
                    Dim MySmtpClient As New SmtpClient(rs!smtp_host.Value.ToString, CInt(rs!smtp_port.Value.ToString))
                    Dim MyCredentials As New System.Net.NetworkCredential(rs!smtp_user.Value.ToString, rs!smtp_pass.Value.ToString)
                    MySmtpClient.EnableSsl = rs!enable_ssl.Value

                    ' Configura o objeto myMail
                    myMail.From = New MailAddress(rs!email_remetente.Value.ToString, rs!nome_remetente.Value.ToString)

                    ' Utiliza as credenciais definidas para acessar o servidor SMTP
                    MySmtpClient.UseDefaultCredentials = False ' As credenciais abaixo valem; o Mono não aceita True.
                    MySmtpClient.Credentials = MyCredentials

                    ' Limpa o log
                    lbLog.Items.Clear()

                    ' DECLARAÇÃO DAS VARIÁVEIS COM PARÂMETROS DE CONEXÃO DO SMTP, CABEÇALHO DO E-MAIL E MENSAGEM (FIM)

                    ' ENVIO DAS FATURAS POR EMAIL (INÍCIO)
                    SetLog("Enviando fatura " & Format(CInt(lvFaturas.SelectedItems().Item(0).Text), "000000") & "... ")

                    ' Executa o envio da fatura
                    Dim rvReturnMail As String = EnviarFaturaEmail(CInt(lvFaturas.SelectedItems().Item(0).SubItems.Item(0).Text), CInt(lvFaturas.SelectedItems().Item(0).SubItems.Item(3).Text), lvFaturas.SelectedItems().Item(0).SubItems.Item(2).Text, myMail, MySmtpClient, GetLogotipoFatura())

                    ' EnviarFaturaEmail returns "" for success and the failure text otherwise.
                    ' That text goes into both the log and the message box.
                    If rvReturnMail = "" Then
                        SetLog("Fatura " & Format(CInt(lvFaturas.SelectedItems().Item(0).Text), "000000") & " enviada com sucesso!")
                        MsgBox("Fatura enviada com sucesso!", MsgBoxStyle.Information)
                    Else
                        SetLog("Erro ao enviar a fatura " & Format(CInt(lvFaturas.SelectedItems().Item(0).Text), "000000") & "! Mensagem: " & rvReturnMail)
                        MsgBox("Ocorreu um erro no envio da fatura!" & vbNewLine & vbNewLine & rvReturnMail, MsgBoxStyle.Exclamation)
                    End If
                    ' ENVIO DAS FATURAS POR EMAIL (FIM)
                End If
            Else
                ShowCenteredMessageBox.ShowMsgBox(Me, "Não existem contas de e-mail cadastradas!" & vbNewLine & vbNewLine & _
                                    "Acesse o menu Cadastros -> Contas de e-mail, cadastre uma conta válida e tente novamente.", nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        Else
            MsgBox("Selecione a fatura que deseja enviar!", MsgBoxStyle.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Writes each listed invoice as an HTML file into a per-period folder under the configured
    ''' export path. Optional NF-e XML, DANFE PDF and boleto PDFs are placed beside it. It then
    ''' rebuilds the FATURAS.TXT and NFE.TXT index files. Invoices whose XML was not found are
    ''' listed at the end in a read-only notification window.
    ''' </summary>
    Private Sub ExportarFaturasHtml()
        Dim strCaminhoExportacao As String = GetConfig("fatura.html.caminhoExportacao", "", True, 0)
        Dim strCaminhoNFe As String = GetConfig("sistema.nfe.caminhoRepositorio", "", True, 0)

        ' Checa se o caminho foi configurado em "Configurações"
        If strCaminhoExportacao = "" Then
            MsgBox("O caminho para exportação das faturas em HTML não está configurado!" & vbNewLine & vbNewLine & _
                   "O processo de atualização será cancelado.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' Checa se o diretório de exportação existe
        If Not Directory.Exists(strCaminhoExportacao) Then
            If MsgBox("O caminho configurado para exportação das faturas não existe!" & vbNewLine & vbNewLine & _
                   "Verifique o caminho configurado na tela de configurações." & vbNewLine & vbNewLine & _
                   "Deseja visualizar o parâmetro configurado agora?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

                ' Opens the settings form filtered on the export path key, without waiting for it.
                ' This export ends either way.
                Dim frmConfiguracoes As New frmConfiguracoes
                frmConfiguracoes.txtLocalizar.Text = "fatura.html.caminhoExportacao"
                frmConfiguracoes.Show(My.Forms.frmPrincipal)
            End If

            Exit Sub
        End If

        If ShowCenteredMessageBox.ShowMsgBox(Me, "As faturas listadas serão exportadas para a pasta `" & strCaminhoExportacao & "`." & vbNewLine & vbNewLine & _
                           "Clique em OK para continuar...", nomeSistema, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then

            ' The waiting form stays open through the whole loop and the index rebuild, and is
            ' closed just before the success message.
            Dim frmAguarde As New frmAguarde
            frmAguarde.Show(Me)

            Dim strCaminhoPastaOrigem As String = ""
            Dim strNomeArquivo As String = ""
            Dim strCaminhoLogotipoEmpresa As String = modPrincipal.GetLogotipoFatura()

            Dim exportarXml As Boolean = CBool(GetConfig("sistema.nfe.exportarXml", False, True, 0))
            Dim nomeArquivoXml As String = ""
            Dim exportarDanfe As Boolean = CBool(GetConfig("sistema.nfe.exportarDanfe", False, True, 0))
            Dim nomeArquivoDanfe As String = ""

            ' Configurações do ProgressBar
            pBar.Minimum = 0
            pBar.Maximum = lvFaturas.Items.Count
            pBar.Value = pBar.Minimum
            pBar.Visible = True

            ' Collects the ids of invoices whose NF-e XML was not found, one per line with a dash
            ' prefix.
            Dim pastasXmlNoNotification As String = ""

            ' Executa o processamento de exportação
            For Each faturaSelecionada As ListViewItem In lvFaturas.Items
                ' One folder per period, named YYYY-MM. A row with period 03/YYYY goes to the
                ' export path plus \YYYY-03, which is created when missing.
                strCaminhoPastaOrigem = strCaminhoExportacao & "\" & (Microsoft.VisualBasic.Right(faturaSelecionada.SubItems(2).Text, 4) & "-" & (Microsoft.VisualBasic.Left(faturaSelecionada.SubItems(2).Text, 2)))
                ' The file name is the client code, then MM, YYYY and the six-digit id, plus
                ' .html. Client 1234, period 03/YYYY and invoice 000042 give
                ' 123403YYYY000042.html. The FATURAS.TXT step depends on this layout.
                strNomeArquivo = faturaSelecionada.SubItems(3).Text & (Microsoft.VisualBasic.Left(faturaSelecionada.SubItems(2).Text, 2)) & (Microsoft.VisualBasic.Right(faturaSelecionada.SubItems(2).Text, 4)) & faturaSelecionada.SubItems(0).Text & ".html"
                nomeArquivoXml = ""
                nomeArquivoDanfe = ""

                If Not Directory.Exists(strCaminhoPastaOrigem) Then
                    Directory.CreateDirectory(strCaminhoPastaOrigem)
                End If

                ' XML and DANFE are handled only when at least one of them is enabled and the row
                ' has an NF-e number. N/D rows are skipped, and so are rows whose stripped number
                ' is not numeric.
                If (exportarXml Or exportarDanfe) And faturaSelecionada.SubItems.Item(4).Text <> "N/D" And IsNumeric(modPrincipal.GetNumericFromString(faturaSelecionada.SubItems.Item(4).Text)) = True Then
                    ' Looks for the XML in the repository's YYYY-MM folder by NF-e number or by
                    ' invoice id, depending on numeracaoAutomaticaNFe.
                    Dim strCaminhoXmlNfe As String = modNFe.GetCaminhoXmlNfe((strCaminhoNFe & Microsoft.VisualBasic.Right(faturaSelecionada.SubItems(2).Text, 4) & "-" & (Microsoft.VisualBasic.Left(faturaSelecionada.SubItems(2).Text, 2))), CInt(IIf(numeracaoAutomaticaNFe = True, modPrincipal.GetNumericFromString(faturaSelecionada.SubItems.Item(4).Text), faturaSelecionada.Text)))

                    If File.Exists(strCaminhoXmlNfe) = True Then
                        ' GravaRegistroDanfe must succeed before anything is copied or rendered.
                        ' If it fails, the invoice gets neither file and is not listed as missing
                        ' either.
                        If modNFe.GravaRegistroDanfe(strCaminhoXmlNfe) = True Then
                            If exportarXml = True Then
                                ' Overwrites an XML copied by an earlier export of the same
                                ' invoice.
                                File.Copy(strCaminhoXmlNfe, strCaminhoPastaOrigem & "\" & Path.GetFileName(strCaminhoXmlNfe), True)
                                nomeArquivoXml = Path.GetFileName(strCaminhoXmlNfe)
                            End If

                            If exportarDanfe = True Then
                                ' nomeArquivoDanfe was reset to "" for this row. Whatever it holds
                                ' afterwards is what GetFaturaHtml receives below.
                                modNFe.ExportarDanfePdf(strCaminhoPastaOrigem & "\", nomeArquivoDanfe)
                            End If
                        End If
                    Else
                        If pastasXmlNoNotification.Length > 0 Then pastasXmlNoNotification &= vbNewLine
                        pastasXmlNoNotification &= " - " & faturaSelecionada.SubItems(0).Text
                    End If

                End If

                ' The HTML is written as UTF-16 (Encoding.Unicode) and replaces any earlier file
                ' for the invoice. The XML and DANFE names, empty when not exported, are passed to
                ' GetFaturaHtml.
                File.WriteAllText(strCaminhoPastaOrigem & "\" & strNomeArquivo, modPrincipal.GetFaturaHtml(CInt(faturaSelecionada.SubItems(0).Text), strCaminhoLogotipoEmpresa, nomeArquivoXml, nomeArquivoDanfe), System.Text.Encoding.Unicode)

                ' Inclui os boletos da fatura no diretório de exportação
                If chkIncluirBoletos.Checked = True Then
                    Dim strSqlBoletos As String = ""
                    Dim rsBoletos As New Recordset

                    strSqlBoletos = "SELECT `id_fatura`, `id_parcela`, `id_sub_parcela` "
                    strSqlBoletos &= "FROM `boletos` "
                    strSqlBoletos &= "WHERE id_fatura = " & CInt(faturaSelecionada.SubItems(0).Text) & " "

                    ' A failed boleto query and a result with no rows are treated alike: no boleto
                    ' is exported, and the invoice's HTML is kept.
                    If Consultar(strSqlBoletos, rsBoletos) = "" Then
                        Do While rsBoletos.EOF = False
                            modPrincipal.ExportaBoletoPdf(rsBoletos!id_fatura.Value, rsBoletos!id_parcela.Value, rsBoletos!id_sub_parcela.Value, strCaminhoPastaOrigem)
                            rsBoletos.MoveNext()
                        Loop
                    End If
                End If

                ' Contador de barra de progresso
                pBar.PerformStep()
                ' DoEvents keeps the bar and the waiting form painted during a long export.
                Application.DoEvents()
            Next

            ' Faz a geração de arquivos do importador de faturas
            Dim pastasFaturas() As String = Nothing
            Dim arquivosFaturasHtml() As String = Nothing
            Dim strAdicionaPastaArquivo As String = ""

            ' When enabled, FATURAS.TXT is rebuilt in every period folder under the export path,
            ' not only in the folders written by this run.
            If CBool(GetConfig("fatura.gerarFaturaTxt", Nothing, False, 0)) = True Then
                pastasFaturas = Directory.GetDirectories(GetConfig("fatura.html.caminhoExportacao", Nothing, False, 0))

                ' Exclui arquivo antigo de importação que exista para cada pasta
                For Each itemPasta As String In pastasFaturas
                    ' File.Delete does nothing when the file is absent, so a folder without an old
                    ' index needs no check.
                    File.Delete(itemPasta & "\FATURAS.TXT")

                    ' Obtém a lista dos arquivos com extensão "html" para cada pasta de exportação
                    arquivosFaturasHtml = Directory.GetFiles(itemPasta)

                    ' Gera o arquivo de importação
                    For Each itemArquivo As String In arquivosFaturasHtml
                        ' Each line is four characters, a semicolon and the file name. The last 21
                        ' characters of the path are the last four of the client code plus the
                        ' 17-character MM, YYYY, id and .html tail. For 123403YYYY000042.html the
                        ' line starts with 1234.
                        If Path.GetExtension(itemArquivo) = ".html" Then _
                            File.AppendAllText(itemPasta & "\FATURAS.TXT", Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Right(itemArquivo, 21), 4) & ";" & Path.GetFileName(itemArquivo) & vbCrLf)
                    Next

                    ' Gera o arquivo de CNPJ da concessionária, caso esteja configurado em parâmetros e salva sempre que emite faturas.
                    If CBool(GetConfig("fatura.gerarCnpjTxt", False, False, 0)) = True Then
                        ' CNPJ.TXT is rewritten in every period folder with the cnpj column read
                        ' from the empresa table.
                        File.WriteAllText(itemPasta & "\CNPJ.TXT", CStr(modPrincipal.GetValorCampoTabela("cnpj", "empresa", "id_empresa = id_empresa", "")))
                    End If
                Next
            End If

            ' Faz a geração de arquivos do importador de NF-e
            If CBool(GetConfig("sistema.nfe.ativa", Nothing, False, 0) And GetConfig("sistema.nfe.gerarNfeTxt", Nothing, False, 0)) = True Then
                Dim nf_Protocolo As String = ""
                Dim nf_idNfe As String = ""

                ' Walks the period folders of the NF-e repository, not the export path, and lists
                ' every .xml file found there.
                pastasFaturas = Directory.GetDirectories(strCaminhoNFe)

                ' Exclui arquivo antigo de importação que exista para cada pasta
                For Each itemPasta As String In pastasFaturas
                    File.Delete(itemPasta & "\NFE.TXT")

                    ' Obtém a lista dos arquivos com extensão "XML" para cada pasta de exportação
                    arquivosFaturasHtml = Directory.GetFiles(itemPasta)

                    ' Gera o arquivo de importação
                    For Each itemArquivo As String In arquivosFaturasHtml
                        If Path.GetExtension(itemArquivo) = ".xml" Then
                            modNFe.GetIdNnfFromXML(itemArquivo, nf_Protocolo, nf_idNfe)
                            ' nf_idNfe is filled by GetIdNnfFromXML and passed to GetCodigoOns,
                            ' which yields 0000 when no invoice matches. Each line is that code, a
                            ' semicolon and the XML file name.
                            File.AppendAllText(itemPasta & "\NFE.TXT", GetCodigoOns(nf_idNfe) & ";" & Path.GetFileName(itemArquivo) & vbCrLf)
                        End If
                    Next
                Next
            End If

            ' The missing-XML list is shown once for the whole run, in a read-only window, instead
            ' of one message per invoice.
            If pastasXmlNoNotification.Length > 0 Then
                pastasXmlNoNotification = "Os arquivos XML das NF-e das faturas abaixo não puderam ser localizados:" & vbNewLine & vbNewLine & pastasXmlNoNotification

                Dim frmJanela As New frmJanelaNotificacao
                frmJanela.AtualizaTextoNotificacao(pastasXmlNoNotification)
                frmJanela.SetReadOnly(True)
                frmJanela.Show(Me)
            End If

            pBar.Visible = False

            frmAguarde.Close()
            MsgBox("Faturas exportadas com sucesso!", MsgBoxStyle.Information)
        End If
    End Sub

    Private Sub SetLog(ByVal pMensagem As String)
        ' Each entry starts with an [HH:mm:ss] timestamp.
        Me.lbLog.Items.Add("[" & Format(Now, "HH:mm:ss") & "] " & pMensagem)
        ' Selecting the newest entry keeps the list scrolled to the end during a batch.
        Me.lbLog.SelectedIndex = Me.lbLog.Items.Count - 1
    End Sub 'SetLog

    ''' <summary>
    ''' Fills the shared MailMessage for one invoice and sends it. It returns "" on success, after
    ''' marking the invoice as sent, and otherwise a text saying why it was not sent. Recipients are
    ''' the client's contacts flagged to receive invoices: DOC contacts go to To and every other
    ''' type to CC. The early returns below leave the invoice unsent and unmarked.
    ''' </summary>
    Private Function EnviarFaturaEmail(ByVal pIdFatura As Integer, ByVal pIdCliente As Integer, ByVal pPeriodo As String, ByVal myMail As MailMessage, ByVal pMySmtpClient As SmtpClient, ByVal pLogoFatura As String) As String
        ' DECLARAÇÃO DAS VARIÁVEIS COM OS DADOS DO CONTATO DESTE CLIENTE (INÍCIO)
        Dim strSql As String = ""
        Dim strErrSql As String = ""
        Dim rs As New Recordset
        ' DECLARAÇÃO DAS VARIÁVEIS COM OS DADOS DO CONTATO DESTE CLIENTE (FIM)

        ' DECLARAÇÃO DA VARIÁVEL PARA ANEXAR A FATURA E OS BOLETOS
        Dim myAnexo As Stream

        ' DECLARAÇÃO DAS VARIÁVEIS PARA ANEXAR O XML DA NFe (INÍCIO)
        Dim idNfe As String = IIf(numeracaoAutomaticaNFe = True, GetValorCampoTabela("`id_nfe`", "`faturas`", "`id_fatura` = " & pIdFatura, ""), pIdFatura)

        ' idNfe above is the invoice's id_nfe under automatic numbering, or the invoice id
        ' otherwise. The access key read here decides further down whether an XML is looked for.
        Dim chaveAcessoNFe As String = GetValorCampoTabela("`chave_acesso_nfe`", "`faturas`", "`id_fatura` = " & pIdFatura, "")

        ' DECLARAÇÃO DAS VARIÁVEIS PARA ANEXAR O XML DA NFe (FIM)

        ' DEFINE O ASSUNTO DE CADA FATURA. NO CADASTRO DE PARÂMETROS, É POSSÍVEL DEFINIR OS VALORES A SEREM SUBSTITUÍDOS:
        ' [fatura] = Número da Fatura
        ' [periodo] = Período da Fatura (Competência)
        ' [razao_social] = Razão Social da Empresa
        myMail.Subject = Replace(Replace(Replace(GetConfig("sistema.email.assunto", "Fatura " & Format(pIdFatura, "000000") & " - " & strRazaoSocial, False, 0), "[periodo]", pPeriodo), "[fatura]", Format(pIdFatura, "000000")), "[razao_social]", strRazaoSocial)

        ' BUSCA OS DADOS NO BANCO PARA RECUPERAR NOME E EMAIL DO CONTATO DO CLIENTE (INÍCIO)
        strSql = "SELECT `c`.`nome`, `c`.`email`, `cc`.`tipo`, `f`.`id_nfe`, `f`.`chave_acesso_nfe` "
        ' The contact tables are named by strTabelaClientesContatos and strTabelaContatos and
        ' joined through the invoice's client code. ORDER BY tipo groups the contacts by type.
        strSql &= "FROM " & strTabelaClientesContatos & " `cc`, `faturas` `f`, " & strTabelaContatos & " `c` "
        strSql &= "WHERE `cc`.`id_cliente` = `f`.`codigo_ons` "
        strSql &= "AND `cc`.`id_contato` = `c`.`id` "
        strSql &= "AND `enviar_fatura` = 'Sim' "
        strSql &= "AND `id_fatura` = " & pIdFatura & " "
        strSql &= "ORDER BY `tipo` "

        strErrSql = Consultar(strSql, rs)

        ' Recipients are cleared because the message object is shared across invoices in a batch,
        ' also when no contact receives invoices ("-1") or the query fails.
        myMail.To.Clear()
        myMail.CC.Clear()
        ' On "-1" or a query error, the message is left without recipients. SmtpClient.Send then
        ' throws, and its text is what the function returns.
        If strErrSql = "" Then
            Dim sendTo() As String

            Do While rs.EOF = False
                ' One contact field may hold several addresses separated by ";". Two addresses
                ' joined this way give two recipients with the same display name.
                sendTo = Split(rs!email.Value.ToString, ";")

                For Each sendMailTo As String In sendTo
                    ' An empty piece, as after a trailing ";", is no address and is skipped.
                    If sendMailTo.Trim = "" Then Continue For
                    ' Only the DOC type goes to To. Every other type goes to CC.
                    If rs!tipo.Value.ToString = "DOC" Then
                        myMail.To.Add(New MailAddress(sendMailTo.Trim, rs!nome.Value.ToString))
                    Else
                        myMail.CC.Add(New MailAddress(sendMailTo.Trim, rs!nome.Value.ToString))
                    End If
                Next

                rs.MoveNext()
            Loop
        End If
        ' BUSCA OS DADOS NO BANCO PARA RECUPERAR NOME E EMAIL DO CONTATO DO CLIENTE (FIM)

        ' ANEXAR AQUI A FATURA EM HTML (INÍCIO)
        ' Clearing here drops the previous invoice's attachments from the shared message before
        ' this invoice's files are added, also when the invoice itself is not attached.
        myMail.Attachments.Clear()
        ' Caso esteja configurado para anexar a fatura no email, anexa o arquivo HTML à mensagem
        If GetConfig("sistema.email.anexarFatura", True, True, 0) = True Then
            ' This HTML is encoded with Encoding.Default, the system ANSI code page, while the
            ' disk export writes UTF-16.
            myAnexo = New MemoryStream(System.Text.Encoding.Default.GetBytes(modPrincipal.GetFaturaHtml(pIdFatura, pLogoFatura, "", "")))
            ' Client 1234, period 03/YYYY and invoice 42 give the attachment name
            ' 123403YYYY000042.html, the same name the export writes.
            myMail.Attachments.Add(New Attachment(myAnexo, pIdCliente & Replace(pPeriodo, "/", "") & Format(pIdFatura, "000000") & ".html", "text/html"))
        End If
        ' ANEXAR AQUI A FATURA EM HTML (FIM)

        ' ANEXAR AQUI O(S) BOLETO(S) (INÍCIO)
        ' Caso esteja configurado para anexar o(s) boleto(s) no email, anexa os arquivos PDF à mensagem
        Dim idBoleto As Integer
        ' Parcels 1 to 3, each with sub-parcel 1, are tried. A Nothing stream means that boleto
        ' does not exist and is skipped. The PDF name adds the parcel number after the six-digit
        ' id.
        If CBool(GetConfig("sistema.email.anexarBoletos", Nothing, False, 0)) = True Then
            For idBoleto = 1 To 3
                myAnexo = GetBoletoStream(pIdFatura, idBoleto, 1)
                If Not myAnexo Is Nothing Then myMail.Attachments.Add(New Attachment(myAnexo, pIdCliente & Replace(pPeriodo, "/", "") & Format(pIdFatura, "000000") & idBoleto & ".pdf", "application/pdf"))
            Next
        End If
        ' ANEXAR AQUI O(S) BOLETO(S) (FIM)

        ' PROCURAR AQUI PELO XML DA NFe (INÍCIO)
        Dim hasAttachedXml As Boolean = False
        Dim strCaminhoXML As String = ""
        ' An XML is looked for only when the invoice has an access key and, under automatic
        ' numbering, also an NF-e number.
        If chaveAcessoNFe <> "" And (numeracaoAutomaticaNFe = False Or (numeracaoAutomaticaNFe = True And idNfe <> "")) Then
            hasAttachedXml = CBool(GetConfig("sistema.email.anexarXmlNfe", True, True, 0))

            If hasAttachedXml = True Then
                ' The repository folder is YYYY-MM taken from the period, so 03/YYYY looks in the
                ' YYYY-03 folder.
                strCaminhoXML = modNFe.GetCaminhoXmlNfe(CStr(GetConfig("sistema.nfe.caminhoRepositorio", Nothing, False, 0) & Microsoft.VisualBasic.Right(pPeriodo, 4) & "-" & Microsoft.VisualBasic.Left(pPeriodo, 2)), CInt(IIf(numeracaoAutomaticaNFe = True, idNfe, pIdFatura)))

                ' Only avc, cct and cci invoices get the XML and DANFE. Other types are sent
                ' without them.
                Select Case modPrincipal.GetTipoFatura(pIdFatura)
                    Case "avc", "cct", "cci"
                        ' An empty path aborts the whole send with a message, so the invoice is
                        ' neither sent nor marked.
                        If hasAttachedXml And strCaminhoXML = "" Then
                            Return "O XML referente à fatura " & Format(pIdFatura, "000000") & " não foi encontrado!"
                        Else
                            If hasAttachedXml = True Then
                                If File.Exists(strCaminhoXML) Then
                                    myMail.Attachments.Add(New Attachment(strCaminhoXML))

                                    ' The DANFE PDF comes from GetDanfeStream, only after
                                    ' GravaRegistroDanfe succeeds, and is named after the XML
                                    ' file.
                                    If modNFe.GravaRegistroDanfe(strCaminhoXML) Then
                                        myMail.Attachments.Add(New Attachment(modNFe.GetDanfeStream, Path.GetFileNameWithoutExtension(strCaminhoXML) & ".pdf"))
                                    End If
                                Else
                                    ' A path that was returned but does not exist on disk also
                                    ' aborts the send.
                                    Return "O caminho do repositório das NF-e não é válido!"
                                End If
                            End If
                        End If
                End Select
            End If
        End If
        ' PROCURAR AQUI PELO XML DA NFe (FIM)

        ' DEFINE A MENSAGEM COMO HTML
        myMail.IsBodyHtml = True

        ' CONSTRÓI A MENSAGEM DE EMAIL (INÍCIO)
        ' Mensagem do email: no cadastro de parâmetros, é possível definir o valor de [periodo] para ser substituído
        myMail.Body = Replace(CStr(GetConfig("sistema.email.mensagemCorpo", Nothing, False, 0)), "[periodo]", pPeriodo)

        ' For the same three types, the access key read back from the XML is added to the body,
        ' with the NFe prefix removed.
        Select Case GetTipoFatura(pIdFatura)
            Case "avc", "cct", "cci"
                If hasAttachedXml = True Then
                    Dim idNfeFromXml As String = ""
                    Dim nNfFromXml As String = ""

                    modNFe.GetIdNnfFromXML(strCaminhoXML, idNfeFromXml, nNfFromXml)
                    myMail.Body &= "<BR><BR>O código chave de sua Nota Fiscal Eletrônica é <B>" & Replace(idNfeFromXml, "NFe", "") & "</B> e você pode consultar a autenticidade deste documento juntamente com o Fisco através do site <a href=""www.nfe.fazenda.gov.br"" target=""_blank"">www.nfe.fazenda.gov.br</a>, informando o número do código chave."
                End If
        End Select

        ' Every body ends with a signature carrying strRazaoSocial.
        myMail.Body &= "<BR><BR>" & "Att," & "<BR>" & strRazaoSocial
        ' CONSTRÓI A MENSAGEM DE EMAIL (FIM)

        ' PEDINDO CONFIRMAÇÃO DE ENTREGA/LEITURA DA MENSAGEM (INÍCIO)
        ' Pedindo confirmação de entrega da mensagem
        Dim strConfirmacaoEntrega As String = GetConfig("sistema.email.confirmacaoEntrega", Nothing, False, 0)

        ' While the setting does not exist, the user is asked and the answer is stored. In a
        ' batch, only the first invoice can prompt.
        If strConfirmacaoEntrega = "" Then
            If MsgBox("Deseja pedir confirmação de entrega para a(s) mensagem(s)?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                SetConfig("sistema.email.confirmacaoEntrega", "Boolean", "True", "False", "Indica se o sistema pedirá confirmação de entrega da mensagem.", 1)
            Else
                SetConfig("sistema.email.confirmacaoEntrega", "Boolean", "False", "False", "Indica se o sistema pedirá confirmação de entrega da mensagem.", 1)
            End If
        End If

        If CBool(GetConfig("sistema.email.confirmacaoEntrega", Nothing, False, 0)) Then
            ' Asks the server for delivery notices on both success and failure.
            myMail.DeliveryNotificationOptions = DeliveryNotificationOptions.OnSuccess Or DeliveryNotificationOptions.OnFailure
        End If

        ' Pedindo confirmação de leitura da mensagem
        Dim strConfirmacaoLeitura As String = GetConfig("sistema.email.confirmacaoLeitura", Nothing, False, 0)

        ' Works like the delivery setting above: one prompt, then the stored answer is used.
        If strConfirmacaoLeitura = "" Then
            If MsgBox("Deseja pedir confirmação de leitura para a(s) mensagem(s)?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                SetConfig("sistema.email.confirmacaoLeitura", "Boolean", "True", "False", "Indica se o sistema pedirá confirmação de leitura da mensagem.", 1)
            Else
                SetConfig("sistema.email.confirmacaoLeitura", "Boolean", "False", "False", "Indica se o sistema pedirá confirmação de leitura da mensagem.", 1)
            End If
        End If

        If CBool(GetConfig("sistema.email.confirmacaoLeitura", Nothing, False, 0)) Then
            ' Read receipts are requested to the From address taken from the account. On the
            ' shared message this header is added again for every invoice of a batch.
            myMail.Headers.Add("Disposition-Notification-To", myMail.From.Address)
        End If
        ' PEDINDO CONFIRMAÇÃO DE ENTREGA/LEITURA DA MENSAGEM (FIM)

        ' ENVIO DO EMAIL
        Try
            ' Send blocks until it finishes. The invoice is flagged as sent only when it returns
            ' without an exception.
            pMySmtpClient.Send(myMail)
            ' Abaixo, a atualização do status de enviado para a fatura nova
            Dim strSqlUpdate As String = "UPDATE `faturas` SET `enviada` = 'S' WHERE `id_fatura` = " & pIdFatura & " "
            Dim intRowsAffectedFatura As Integer = 0

            modDatabase.Executar(strSqlUpdate, intRowsAffectedFatura)

            ' Retorna vazio para indicar o sucesso no envio do email.
            Return ""
        Catch ex As Exception
            Try
                ' The inner exception's message is preferred, since the batch loop searches this
                ' text for the server's quota and rate-limit replies. When there is no inner
                ' exception, reading it throws and the nested Catch returns the outer message.
                Return ex.InnerException.Message
            Catch ex2 As Exception
                Return ex.Message
            End Try
        End Try
    End Function

    ''' <summary>
    ''' Focusing a search field checks its mode's radio button, so clicking or tabbing into a field
    ''' also switches the search mode.
    ''' </summary>
    Private Sub dtpCompetencia_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpCompetencia.GotFocus
        rbPorCompetencia.Checked = True
    End Sub

    Private Sub txtFatura_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFatura.GotFocus
        rbPorFatura.Checked = True
        ' sender is typed Object, so SelectAll is called through late binding on the text box.
        sender.SelectAll()
    End Sub

    Private Sub txtFaixaInicial_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFaixaInicial.GotFocus
        rbPorFaixaFatura.Checked = True
        sender.SelectAll()
    End Sub

    Private Sub txtFaixaFinal_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFaixaFinal.GotFocus
        rbPorFaixaFatura.Checked = True
        sender.SelectAll()
    End Sub

    Private Sub txtNFe_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNFe.GotFocus
        rbPorNFe.Checked = True
        sender.SelectAll()
    End Sub

    Private Sub txtFatura_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFatura.KeyDown
        ' Enter searches only when the field has text. SuppressKeyPress keeps the keystroke from
        ' reaching the box.
        If sender.Text <> "" And e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            btLocalizar.PerformClick()
        End If
    End Sub

    Private Sub txtFatura_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFatura.KeyPress
        modPrincipal.SomenteInteger(e.KeyChar, sender, False)
    End Sub

    Private Sub txtFaixaInicial_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFaixaInicial.KeyDown
        ' Enter searches only when both ends of the range are filled.
        If sender.Text <> "" And txtFaixaFinal.Text <> "" And e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            btLocalizar.PerformClick()
        End If
    End Sub

    Private Sub txtFaixaInicial_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFaixaInicial.KeyPress
        modPrincipal.SomenteInteger(e.KeyChar, sender, False)
    End Sub

    Private Sub txtFaixaFinal_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFaixaFinal.KeyDown
        If txtFaixaInicial.Text <> "" And sender.Text <> "" And e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            btLocalizar.PerformClick()
        End If
    End Sub

    Private Sub txtFaixaFinal_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFaixaFinal.KeyPress
        modPrincipal.SomenteInteger(e.KeyChar, sender, False)
    End Sub

    Private Sub txtNFe_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNFe.KeyDown
        If sender.Text <> "" And e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            btLocalizar.PerformClick()
        End If
    End Sub

    Private Sub txtNFe_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNFe.KeyPress
        modPrincipal.SomenteInteger(e.KeyChar, sender, False)
    End Sub

    ''' <summary>
    ''' Clicking a mode's radio button moves focus to its field. Together with the GotFocus
    ''' handlers, mode and field stay in step.
    ''' </summary>
    Private Sub rbPorCompetencia_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbPorCompetencia.Click
        dtpCompetencia.Select()
    End Sub

    Private Sub rbPorFatura_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbPorFatura.Click
        txtFatura.Select()
        txtFatura.SelectAll()
    End Sub

    Private Sub rbPorFaixaFatura_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbPorFaixaFatura.Click
        txtFaixaInicial.Select()
        txtFaixaInicial.SelectAll()
    End Sub

    Private Sub rbPorNFe_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbPorNFe.Click
        txtNFe.Select()
        txtNFe.SelectAll()
    End Sub

    Private Sub MenuConfigurarPagina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuConfigurarPagina.Click
        ' An empty DocumentText means no invoice is shown. The preview is cleared whenever the
        ' selection is not exactly one row, and on every new search.
        If WebBrowser.DocumentText = "" Then
            MsgBox("Você não pode configurar a impressão de uma página em branco!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        WebBrowser.ShowPageSetupDialog()
    End Sub

    Private Sub MenuVisualizarImpressao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuVisualizarImpressao.Click
        If WebBrowser.DocumentText = "" Then
            MsgBox("Você não pode visualizar a impressão de uma página em branco!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        WebBrowser.ShowPrintPreviewDialog()
    End Sub

    Private Sub MenuImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuImprimir.Click
        If WebBrowser.DocumentText = "" Then
            MsgBox("Você não pode imprimir uma página em branco!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        WebBrowser.ShowPrintDialog()
    End Sub

    Private Sub btSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSalvar.Click
        If WebBrowser.DocumentText = "" Then
            MsgBox("Você não pode salvar uma página em branco!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        WebBrowser.ShowSaveAsDialog()
    End Sub

    Private Sub btImprimir_ButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btImprimir.ButtonClick
        ' Clicking the main part of the split button only opens its menu; the print actions are in
        ' the menu items.
        btImprimir.ShowDropDown()
    End Sub

    ''' <summary>
    ''' Shows the boleto report for one unpaid parcel of a non-cancelled invoice. The rows are
    ''' joined from faturas, faturas_det and boletos by invoice, parcel and sub-parcel.
    ''' </summary>
    Private Sub ImprimirBoleto(ByVal pIdFatura As Integer, ByVal pIdParcela As Integer, ByVal pIdSubParcela As Integer)
        Dim strSql As String = ""
        Dim rs As New Recordset
        Dim rp As New ReportDocument

        strSql = "SELECT `p`.`nosso_numero`, `b`.* "
        strSql &= "FROM `faturas` `f`, `faturas_det` `p`, `boletos` `b` "
        strSql &= "WHERE `f`.`id_fatura` = `p`.`id_fatura` "
        strSql &= "AND `f`.`id_fatura` = `b`.`id_fatura` "
        strSql &= "AND `p`.`id_parcela` = `b`.`id_parcela` "
        strSql &= "AND `p`.`id_sub_parcela` = `b`.`id_sub_parcela` "
        strSql &= "AND `f`.`flag_cancelada` = 'N' "
        ' Paid parcels are excluded, so a paid parcel gives the not-found message instead of a
        ' report.
        strSql &= "AND `p`.`valor_pago` = 0 "
        strSql &= "AND `p`.`id_fatura` = " & pIdFatura & " "
        strSql &= "AND `p`.`id_parcela` = " & pIdParcela & " "

        ' Verifica se gerou o recordset.
        If Consultar(strSql, rs) = "" Then
            Dim nomeArquivoRpt As String = GetConfig("boleto.arquivoRpt", Nothing, False, 0)

            ' Caso os resultados sejam boletos, monta os dados do cedente a partir dos dados da empresa (inicio)
            Dim rsEmpresa As New Recordset

            ' Two report files, recognised by markers in their names, need the issuer address. The
            ' empresa table is queried only for them.
            If LCase(nomeArquivoRpt).Contains("bancobrasil") Or LCase(nomeArquivoRpt).Contains("santander") Then
                Consultar("SELECT * FROM `empresa` ", rsEmpresa)
            End If
            ' Caso os resultados sejam boletos, monta os dados do cedente a partir dos dados da empresa (fim)

            Try
                ' The .rpt file is loaded from the Report folder next to the executable. A missing
                ' file ends with a message before any data is bound.
                rp.Load(My.Application.Info.DirectoryPath() & "\Report\" & nomeArquivoRpt)
            Catch ex As Exception
                MsgBox("Não foi possível localizar o arquivo `" & nomeArquivoRpt & "`!", MsgBoxStyle.Critical)
                Exit Sub
            End Try
            rp.SetDataSource(rs)

            ' Passa os dados da empresa para o Relatório (inicio)
            If LCase(nomeArquivoRpt).Contains("bancobrasil") Or LCase(nomeArquivoRpt).Contains("santander") Then
                ' The address joins endereco, numero, an optional complemento, bairro, cep, cidade
                ' and uf with dashes. An empty complemento adds no extra dash.
                rp.SetParameterValue("EnderecoCedente", rsEmpresa!endereco.Value.ToString & ", " & rsEmpresa!numero.Value.ToString & _
                                         IIf(String.IsNullOrEmpty(rsEmpresa!complemento.Value.ToString), "", " - " & rsEmpresa!complemento.Value.ToString) & " - " & _
                                         rsEmpresa!bairro.Value.ToString & " - " & rsEmpresa!cep.Value.ToString & " - " & rsEmpresa!cidade.Value.ToString & " - " & rsEmpresa!uf.Value.ToString)
            End If
            ' Passa os dados da empresa para o Relatório (fim)

            ' Verifica se existem mensagens de instrução para os boletos (inicio)
            Try
                ' Errors here are swallowed, so a report without this parameter still opens.
                rp.SetParameterValue("InstrucaoBoleto", GetConfig("boleto.instrucao", Nothing, False, 0))
            Catch ex As Exception

            End Try
            ' Verifica se existem mensagens de instrução para os boletos (fim)

            Dim frmRelatorio As New frmRelatorio
            frmRelatorio.Text = "Impressão de Boletos"
            frmRelatorio.cryRpt = rp
            ' The report form is shown without waiting and is owned by this form.
            frmRelatorio.Show(Me)
        Else
            MsgBox("Não foram encontradas boletos de acordo com seus critérios de busca!", MsgBoxStyle.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Opens the chosen view for the selected invoice. Index 0 is the HTML preview already on
    ''' screen, 1 prints the NF-e DANFE, and 2 to 4 open the boleto of parcel 1 to 3. Any index
    ''' above 0 with nothing selected only shows a warning.
    ''' </summary>
    Private Sub cbVisualizar_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbVisualizar.SelectedIndexChanged
        If lvFaturas.SelectedItems.Count = 0 And cbVisualizar.SelectedIndex > 0 Then
            ShowCenteredMessageBox.ShowMsgBox(Me, "Nenhuma fatura selecionada!", modPrincipal.nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            Select Case cbVisualizar.SelectedIndex
                Case 0 ' HTML
                Case 1 ' NF-e
                    ' Read again so the XML is located with the current numbering mode.
                    numeracaoAutomaticaNFe = CBool(GetConfig("sistema.nfe.numeracaoAutomatica", False, True, 0))

                    Dim strSql As String = ""
                    Dim strErrSql As String = ""
                    Dim rs As New Recordset
                    Dim xmlNfe As String

                    strSql = "SELECT `serie_nfe`, `id_nfe`, `chave_acesso_nfe`, `mes_fatura`, `ano_fatura` "
                    strSql &= "FROM `faturas` "
                    strSql &= "WHERE `id_fatura` = " & lvFaturas.SelectedItems(0).Text & " "

                    strErrSql = Consultar(strSql, rs)

                    If strErrSql <> "" Then
                        If strErrSql = "-1" Then
                            ShowCenteredMessageBox.ShowMsgBox(Me, "A busca não retornou resultados!", modPrincipal.nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Else
                            ShowCenteredMessageBox.ShowMsgBox(Me, "Ocorreu um erro ao localizar os dados da NF-e!", modPrincipal.nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        End If
                    Else
                        ' A null access key means no NF-e was imported for the invoice, so no XML
                        ' is looked for.
                        If IsDBNull(rs!chave_acesso_nfe.Value) Then
                            ShowCenteredMessageBox.ShowMsgBox(Me, "Não existe Nota Fiscal eletrônica importada para a fatura selecionada!", modPrincipal.nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Else
                            ' The folder name uses the invoice's own year and month, formatted as
                            ' 0000-00, plus the NF-e number or the invoice id depending on the
                            ' mode.
                            xmlNfe = modNFe.GetCaminhoXmlNfe(GetConfig("sistema.nfe.caminhoRepositorio", Nothing, False, 0) & Format(rs!ano_fatura.Value, "0000") & "-" & Format(rs!mes_fatura.Value, "00"), CInt(IIf(numeracaoAutomaticaNFe = True, rs!id_nfe.Value, lvFaturas.SelectedItems(0).Text)))

                            If xmlNfe = "" Then
                                ShowCenteredMessageBox.ShowMsgBox(Me, "Não foi possível localizar o XML da Nota Fiscal eletrônica!", modPrincipal.nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Else
                                Dim frmAguarde As New frmAguarde
                                frmAguarde.Show(Me)

                                ' The DANFE is printed only after GravaRegistroDanfe accepts the
                                ' XML. The waiting form closes in both cases.
                                If modNFe.GravaRegistroDanfe(xmlNfe) Then
                                    modNFe.ImprimirDanfe(Me)
                                Else
                                    ShowCenteredMessageBox.ShowMsgBox(Me, "Ocorreu um erro ao gravar os dados da DANFE!", modPrincipal.nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Error)
                                End If

                                frmAguarde.Close()
                            End If
                        End If
                    End If
                Case 2, 3, 4 ' BOLETOS
                    Dim frmAguarde As New frmAguarde
                    frmAguarde.Show(Me)

                    ' The parcel is the index minus one, so index 3 prints parcel 2 with
                    ' sub-parcel 1. The invoice text 000042 converts to 42 for the Integer
                    ' parameter.
                    ImprimirBoleto(lvFaturas.SelectedItems(0).Text, (cbVisualizar.SelectedIndex - 1), 1)

                    frmAguarde.Close()

                    ' Resetting to 0 fires this handler again, where index 0 does nothing, and
                    ' lets the same boleto be chosen again later.
                    cbVisualizar.SelectedIndex = 0
            End Select
        End If
    End Sub

    Private Sub dtpCompetencia_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpCompetencia.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            btLocalizar.PerformClick()
        End If
    End Sub

    Private Sub rbGerarDisco_CheckedChanged(sender As Object, e As EventArgs) Handles rbGerarDisco.CheckedChanged
        ' The boleto option is enabled only for the export-to-disk action, which is the only one
        ' that reads chkIncluirBoletos.
        chkIncluirBoletos.Enabled = rbGerarDisco.Checked
    End Sub

    Private Sub lbLog_DoubleClick(sender As Object, e As EventArgs) Handles lbLog.DoubleClick
        If lbLog.SelectedItems.Count = 1 Then
            ' Shows the full entry, including text wider than the list.
            MsgBox(lbLog.SelectedItems(0), MsgBoxStyle.Information)
        End If
    End Sub

    Private Sub txtCodigoOns_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoOns.GotFocus
        txtCodigoOns.SelectAll()
    End Sub

    Private Sub txtCodigoOns_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigoOns.KeyDown
        If txtCodigoOns.Text <> "" And e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            btLocalizar.PerformClick()
        End If
    End Sub

    Private Sub txtCodigoOns_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigoOns.KeyPress
        modPrincipal.SomenteInteger(e.KeyChar, txtCodigoOns, False)
    End Sub

    Private Sub rbPorFatura_CheckedChanged(sender As Object, e As EventArgs) Handles rbPorFatura.CheckedChanged
        ' btLocalizar does not apply the client code to a single-invoice search, so the box is
        ' disabled and emptied in that mode.
        txtCodigoOns.Enabled = Not rbPorFatura.Checked

        If txtCodigoOns.Enabled = False Then
            txtCodigoOns.Clear()
        End If
    End Sub

    Private Sub llExportarLog_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llExportarLog.LinkClicked
        If lbLog.Items.Count = 0 Then
            MsgBox("O log de eventos está vazio!", MsgBoxStyle.Information)
        Else
            If FolderBrowserDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Dim objLogItem As String
                Dim strLogItens As String = ""

                For Each objLogItem In lbLog.Items
                    strLogItens &= objLogItem & vbNewLine
                Next

                Try
                    ' The file name carries a yyyyMMdd_HHmmss timestamp, so each export creates a
                    ' new file. Items are written with Encoding.Default, one per line.
                    File.WriteAllText(FolderBrowserDialog1.SelectedPath & "\LogEnvioFaturas_" & Format(Now(), "yyyyMMdd_HHmmss") & ".txt", strLogItens, Encoding.Default)
                    MsgBox("Log exportado com sucesso!", MsgBoxStyle.Information)
                Catch ex As Exception
                    MsgBox("Ocorreu um erro ao exportar o log de eventos!" & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Exclamation)
                End Try
            End If
        End If
    End Sub

    Private Sub btCarregarComboContasEmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCarregarComboContasEmail.Click
        ' Reloads the accounts combo, so an account added while the form is open can be picked.
        modPrincipal.CarregaComboContasEmail(cbContasEmail, False)
    End Sub

    ''' <summary>
    ''' Waits without freezing the window. It polls TickCount about every millisecond and processes
    ''' messages in between, so clicks and repaints are handled during the pause. It always returns
    ''' True.
    ''' </summary>
    Private Function Sleep(ByVal millisecondsTimeout As Integer) As Boolean
        Dim ClockTick As Integer = My.Computer.Clock.TickCount

        While ClockTick + millisecondsTimeout > My.Computer.Clock.TickCount
            Application.DoEvents()
            System.Threading.Thread.Sleep(1)
        End While

        Return True
    End Function

    ''' <summary>
    ''' Returns the clients of the invoices in scope that lack contacts, or "" when none do. The
    ''' scope is the selected invoice when previewing or sending one, and every listed invoice
    ''' otherwise. A query error shows a message and also returns "", which callers read as no
    ''' missing contacts.
    ''' </summary>
    Function ClientesSemContato(ByVal visualizando As Boolean) As String
        Dim strSql As String = ""
        Dim strErrSql As String = ""
        Dim rs As New Recordset

        Dim currentTipoContato As String = "TODOS"
        Dim idFaturas As String = ""

        If (visualizando Or Me.rbEnviarSelecionada.Checked) Then
            ' Needs a selected row. The preview handler and btExecutar_Click call it in this mode
            ' only when exactly one row is selected.
            idFaturas = lvFaturas.SelectedItems.Item(0).Text
        Else
            For Each item As ListViewItem In lvFaturas.Items
                idFaturas &= item.Text & ", "
            Next
            ' Drops the trailing ", ", so "000001, 000002, " becomes "000001, 000002". The
            ' zero-padded ids are compared as numbers with id_fatura.
            idFaturas = Microsoft.VisualBasic.Left(idFaturas, idFaturas.Length - 2)
        End If

        Do While True
            strSql = "SELECT `f`.`id_fatura`, `cli`.`codigo_ons`, `cli_con`.`id_contato` "
            strSql &= "FROM `faturas` AS `f` "
            strSql &= "LEFT JOIN " & strTabelaClientes & " AS `cli` ON (`f`.`codigo_ons` = `cli`.`codigo_ons`) "
            strSql &= "LEFT JOIN " & strTabelaClientesContatos & " AS `cli_con` ON (`cli`.`codigo_ons` = `cli_con`.`id_cliente`) "
            strSql &= "WHERE `id_fatura` IN (" & idFaturas & ") "

            If currentTipoContato = "DOC" Then
                ' Clients that have contacts but none of type DOC, one row per client.
                strSql &= "AND cli.codigo_ons NOT IN (SELECT id_cliente FROM " & strTabelaClientesContatos & " WHERE tipo='DOC') "
                strSql &= "GROUP BY `cli`.`codigo_ons` "
            Else
                ' The left joins leave id_contato null when the invoice's client has no contact
                ' row, or when no client row matches the invoice's code.
                strSql &= "AND `id_contato` IS NULL "
                strSql &= "GROUP BY 1, 2, 3 "
            End If

            strErrSql = Consultar(strSql, rs)

            If strErrSql <> "" Then
                If strErrSql = "-1" Then
                    If currentTipoContato = "TODOS" Then
                        currentTipoContato = "DOC"
                        ' The recordset is closed before the DOC pass reuses it.
                        rs.Close()
                    Else
                        Return ""
                    End If
                Else
                    ShowCenteredMessageBox.ShowMsgBox(Me, "Erro ao verificar clientes!" & vbNewLine & vbNewLine & _
                                      strErrSql, modPrincipal.nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return ""
                End If
            Else
                Dim listaClientes As String = ""

                Do While rs.EOF = False
                    ' Batch mode builds one bulleted line per client. Single mode returns a bare
                    ' label that fits inside the one-client message.
                    If Not (visualizando Or Me.rbEnviarSelecionada.Checked) Then
                        listaClientes &= " • "
                    End If

                    ' Each entry is the client code, a dash and the value of GetSiglaCliente for
                    ' that code.
                    listaClientes &= rs!codigo_ons.Value & " - " & modPrincipal.GetSiglaCliente(CInt(rs!codigo_ons.Value))

                    If Not (visualizando Or Me.rbEnviarSelecionada.Checked) Then
                        listaClientes &= vbNewLine
                    End If

                    rs.MoveNext()
                Loop

                Return listaClientes
            End If
        Loop

        Return ""
    End Function

End Class
