' Finds unpaid, non-cancelled installments with a chosen due date across the selected company
' databases, lists them, and emails a delinquency notice to each client's contacts, flagging the
' installment as notified after each successful send. On load, the form fills the company schema
' list and the e-mail account combo. btAnalisar validates input and calls ListarParcelasVencidas,
' which runs one UNION ALL query over every checked schema. btEnviar runs Enviar, which loads SMTP
' data through GetDadosConta, looks up contacts for each checked row, builds the HTML body from
' that row's columns and calls SendMail. The cancel flag is polled between steps, and
' Application.DoEvents lets the Cancelar click run during the loop.
Imports System.Net.Mail
Imports ADODB

Public Class frmComunicacaoInadimplencia
    ''' <summary>
    ''' Progress window reused across runs; Enviar shows it if it is hidden and clears its log at
    ''' the start of each run.
    ''' </summary>
    Dim f As New frmEnvioEmailProgresso
    ''' <summary>
    ''' Filled by GetSchemaName in the same alphabetical order as the entries of CheckedListBox1.
    ''' </summary>
    Private databases As String()
    ''' <summary>
    ''' When False, Enviar stops and reports completion; btProcessar_Click sets it back to True
    ''' after every run.
    ''' </summary>
    Private ctrlEnviar As Boolean = True
    ''' <summary>
    ''' Set by the Cancelar button and polled by Enviar before each row and before each
    ''' inter-message delay; btProcessar_Click resets it after the run.
    ''' </summary>
    Private ctrlCancelar As Boolean = False

    Private mailSmtpServer As SmtpServer
    ''' <summary>
    ''' Reset to False at the start of each GetDadosConta call and set True only when the account
    ''' row was read, so Enviar aborts on any lookup failure.
    ''' </summary>
    Private dadosContaCarregados As Boolean = False
    ''' <summary>
    ''' Rebuilt for every contact record in Enviar; SendMail only adds entries whose id is greater
    ''' than zero.
    ''' </summary>
    Private mailAddressTo As New List(Of Destinatario)
    Private mailAddressCc As New List(Of Destinatario)
    Private mailBodyModelo As String
    Private mailBodyPreview As String
    Private mailBodyHtmlView As String
    ''' <summary>
    ''' Passed to SendMail on every send; when Nothing, no linked resources are embedded in the HTML
    ''' view.
    ''' </summary>
    Private mailLinkedResources As LinkedResource()
    ''' <summary>
    ''' Zeroed at the start of Enviar and incremented by SendMail only after a send that raised no
    ''' exception; btProcessar_Click relists only when it is above zero.
    ''' </summary>
    Private sendCount As Integer

    Private Sub frmComunicacaoInadimplencia_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If Me.Owner IsNot Nothing Then
            Me.Owner.BringToFront()
        End If

        MyBase.Dispose()
    End Sub

    Private Sub frmComunicacaoInadimplencia_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.ShowInTaskbar = GetConfig("sistema.forms.showInTaskbar", True, False, 0)
        Me.BringToFront()
        ' Defaults the competência to the first day of the previous month; in January, Month - 1
        ' is 0, which DateSerial rolls back to December of the prior year.
        dtpCompetencia.Value = DateSerial(Now.Year, Now.Month - 1, 1)
        GetSchemaName()
        Call CarregaComboContasEmail(cbContasEmail, True)
    End Sub

    ''' <summary>
    ''' Computes one due date, queries every checked schema in a single statement, and fills
    ''' ListView1 with every row pre-checked; enables btEnviar when at least one row came back.
    ''' </summary>
    Sub ListarParcelasVencidas()
        Dim fAguarde As New frmAguarde("Aguarde! Atualizando listagem...")

        fAguarde.Show(Me)

        Dim v As Date = Nothing

        ' Index 0 gives the 15th and index 1 the 25th of the month after the competência; index 2
        ' gives the 5th two months later. DateSerial handles month overflow, so a December
        ' competência with index 2 becomes Month 14, that is, February of the following year.
        Select Case cbVencimento.SelectedIndex
            Case 0 'Primeiro (Dia 15)
                v = DateSerial(dtpCompetencia.Value.Year, dtpCompetencia.Value.Month + 1, 15)
            Case 1 'Segundo (Dia 25)
                v = DateSerial(dtpCompetencia.Value.Year, dtpCompetencia.Value.Month + 1, 25)
            Case 2 'Terceiro (Dia 05)
                v = DateSerial(dtpCompetencia.Value.Year, dtpCompetencia.Value.Month + 2, 5)
        End Select

        Dim strSql As String = ""
        Dim strErro As String = ""
        Dim rst As New Recordset

        ListView1.Items.Clear()

        ' Placeholders: {0} schema, {1} due date, {2} minimum days late, {3} company label, {4}
        ' today, {5} schema name returned as the database column.
        Dim queryModelo As String = ""
        ' DATEDIFF(today, due date) gives the days late; the WHERE clause repeats it so only rows
        ' at least txtDiasAtraso days late are kept.
        queryModelo &= "SELECT `d`.`id_fatura`, `d`.`id_parcela`, `d`.`id_sub_parcela`, `f`.`codigo_ons`, `c`.`sigla`, `d`.`valor_parcela`, `d`.`data_vencimento`, DATEDIFF('{4}', `d`.`data_vencimento`) AS `days`, '{3}' AS 'empresa', '{5}' AS `database` "
        queryModelo &= "FROM `{0}`.`faturas` AS `f` "
        queryModelo &= "LEFT JOIN `{0}`.`faturas_det` AS `d` ON (`f`.`id_fatura` = `d`.`id_fatura`) "
        queryModelo &= "LEFT JOIN " & strTabelaClientes & " AS `c` on (`f`.`codigo_ons` = `c`.`codigo_ons`) "
        queryModelo &= "WHERE `data_vencimento` = '{1}' "
        queryModelo &= "AND DATEDIFF('{4}', `data_vencimento`) >= {2} "
        queryModelo &= "AND `data_pagamento` IS NULL "
        queryModelo &= "AND `flag_cancelada` = 'N' "

        ' Unless the checkbox is ticked, installments already flagged by Enviar are excluded.
        If chkListarParcelasNotificadas.Checked = False Then
            queryModelo &= "AND `notificacao_inadimplencia` IS NULL "
        End If

        For i As Integer = 0 To CheckedListBox1.CheckedItems.Count - 1
            strSql &= String.Format(queryModelo, _
                                       CheckedListBox1.CheckedItems(i).ToString(), _
                                       Format(v, "yyyy/MM/dd"), _
                                       Fix(Val(txtDiasAtraso.Text)), _
                                       FirstToUpper(Replace(CheckedListBox1.CheckedItems(i).ToString(), strPrefixoTabelas & "_", "")), _
                                       Format(Now, "yyyy-MM-dd"), _
                                       CheckedListBox1.CheckedItems(i).ToString())

            ' UNION ALL is placed only between blocks, never after the last one; the trailing
            ' space in each template line keeps the tokens apart.
            If i < CheckedListBox1.CheckedItems.Count - 1 Then
                strSql &= "UNION ALL "
            End If
        Next

        ' The branches below treat "" as rows found, "-1" as no rows, and any other text as an
        ' error message.
        strErro = Consultar(strSql, rst)
        Application.DoEvents()

        If strErro = "" Then
            While rst.EOF = False
                ' Key text: fatura padded to six digits, parcela to two, sub-parcela unpadded; for
                ' example 123, 4, 1 becomes "000123-04-1". Enviar slices this text by position
                ' (characters 1–6, 8–9 and the last one), so the layout must stay fixed.
                Me.ListView1.Items.Add(Format(rst("id_fatura").Value, "000000") & "-" & Format(rst("id_parcela").Value, "00") & "-" & rst("id_sub_parcela").Value)

                ' The sub-item order is relied on by Enviar: 1 codigo_ons (used as the client id),
                ' 2 sigla, 3 value, 4 due date, 5 days late, 6 company, 7 schema.
                Me.ListView1.Items(Me.ListView1.Items.Count - 1).SubItems.Add(rst("codigo_ons").Value)
                Me.ListView1.Items(Me.ListView1.Items.Count - 1).SubItems.Add(rst("sigla").Value.ToString())
                Me.ListView1.Items(Me.ListView1.Items.Count - 1).SubItems.Add(Format(rst("valor_parcela").Value, "Standard"))
                Me.ListView1.Items(Me.ListView1.Items.Count - 1).SubItems.Add(rst("data_vencimento").Value)
                Me.ListView1.Items(Me.ListView1.Items.Count - 1).SubItems.Add(rst("days").Value)
                Me.ListView1.Items(Me.ListView1.Items.Count - 1).SubItems.Add(rst("empresa").Value.ToString())
                Me.ListView1.Items(Me.ListView1.Items.Count - 1).SubItems.Add(rst("database").Value.ToString())
                Me.ListView1.Items(Me.ListView1.Items.Count - 1).Checked = True

                Call EfeitoZebradoListView(Me.ListView1)
                rst.MoveNext()
            End While
            fAguarde.Close()
        ElseIf strErro = "-1" Then
            fAguarde.Close()
            Call ShowCenteredMessageBox.ShowMsgBox(Me, "Nenhum parcela encontrada!", nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            fAguarde.Close()
            Call ShowCenteredMessageBox.ShowMsgBox(Me, "Ocorreu um erro ao listar as parcelas!" & vbNewLine & vbNewLine & strErro, nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        Call SetListViewColumnWidth(Me.ListView1)
        ' Column 7 is hidden with zero width, but its text is still read by Enviar to target the
        ' UPDATE at the right schema.
        Me.ListView1.Columns(7).Width = 0

        If Me.ListView1.Items.Count > 0 Then
            btEnviar.Enabled = True
        End If

        Me.BringToFront()
    End Sub

    ''' <summary>
    ''' Disables the other buttons and loads the SMTP account. For each checked row, it sends one
    ''' message per contact record and marks the installment as notified on success. It returns the
    ''' text that btProcessar_Click shows.
    ''' </summary>
    Private Function Enviar()
        sendCount = 0

        Me.btAnalisar.Enabled = False
        Me.btEnviar.Enabled = False
        Me.btCancelar.Enabled = True
        Me.btFechar.Enabled = False

        ' Abre a tela de progresso
        If Not f.Visible Then
            f.Show(Me)
        End If

        ' Limpa o log de progresso
        f.ClearLog()

        ' Inicia o processo
        f.AddLog("Iniciando o processo de envio...", False, True)

        Dim strSql As String = ""
        Dim strErro As String = ""
        Dim rst As New Recordset
        Dim strMsg As String
        Dim mailDelay As Integer = 2000

        ' The account is read on every run, so a change of selection in the combo applies to the
        ' next send.
        GetDadosConta()
        If Not dadosContaCarregados Then
            f.AddLog("Envio cancelado!", True, False)
            Return "Envio cancelado!"
        End If
        Application.DoEvents()

        For Each it As ListViewItem In ListView1.CheckedItems

            ' The same Recordset is reused for every row, so it is closed before the next
            ' Consultar call.
            If rst.State = 1 Then rst.Close()
            Application.DoEvents()

            If ctrlEnviar = False Then
                f.AddLog("Envio concluído!", True, False)
                Return "Envio concluído!"
            End If

            If ctrlCancelar Then
                f.AddLog("Envio cancelado!", True, False)
                Return "Envio cancelado!"
            End If

            Application.DoEvents()

            ' Contacts are matched on id_cliente equal to the row's codigo_ons, and only those
            ' flagged to receive invoices are selected.
            strSql = "SELECT `c`.`id`, `c`.`nome`, `c`.`email`, `cc`.`tipo` "
            strSql &= "FROM " & strTabelaClientesContatos & " As `cc` "
            strSql &= "LEFT JOIN " & strTabelaContatos & " AS `c` ON (`cc`.`id_contato` = `c`.`id`) "
            strSql &= "WHERE `cc`.`id_cliente` = " & it.SubItems(1).Text & " "
            strSql &= "AND `cc`.`enviar_fatura` = 'Sim' "

            strErro = Consultar(strSql, rst)
            Application.DoEvents()

            If strErro = "" Then

                ' Each contact record produces its own message because both lists are cleared per
                ' record. A DOC contact goes to To and any other type to CC, so a non-DOC contact
                ' receives a message with only CC recipients.
                While rst.EOF = False
                    Me.mailAddressTo.Clear()
                    Me.mailAddressCc.Clear()

                    Select Case rst("tipo").Value.ToString()
                        Case "DOC"
                            ' One contact field may hold several addresses separated by ";"; blank
                            ' pieces are skipped and each address carries the contact's name.
                            For Each addr As String In Split(rst("email").Value.ToString(), ";")
                                If Trim(addr) <> "" Then
                                    Me.mailAddressTo.Add(New Destinatario With {.id = rst("id").Value, .mailAddress = New MailAddress(Trim(addr), rst("nome").Value.ToString())})
                                End If
                            Next
                        Case Else
                            For Each addr As String In Split(rst("email").Value.ToString(), ";")
                                If Trim(addr) <> "" Then
                                    Me.mailAddressCc.Add(New Destinatario With {.id = rst("id").Value, .mailAddress = New MailAddress(Trim(addr), rst("nome").Value.ToString())})
                                End If
                            Next
                    End Select

                    Application.DoEvents()
                    ' The body reuses the key text; "000123-04-1" reads as parcela 04/1 of fatura
                    ' 000123, with the value and due date taken from sub-items 3 and 4.
                    mailBodyHtmlView = "Prezado, <BR><BR>Informamos que a parcela " & Mid(it.SubItems(0).Text, 8, 2) & "/" & Microsoft.VisualBasic.Right(it.SubItems(0).Text, 1) & " da fatura " & Microsoft.VisualBasic.Left(it.SubItems(0).Text, 6) & " no valor de R$ " & it.SubItems(3).Text & ", com vencimento em " & it.SubItems(4).Text & " encontra-se em aberto até a presente data.<BR><BR>" & strRazaoSocial

                    f.AddLog("Enviando a mensagem...", True, False)

                    strMsg = SendMail(mailBodyHtmlView, mailLinkedResources, mailSmtpServer, mailAddressTo, mailAddressCc)
                    Application.DoEvents()

                    ' The UPDATE runs once for each successful message, so an installment with
                    ' several contacts is flagged repeatedly with the same value.
                    If strMsg = "" Then
                        f.AddLog("Mensagem enviada com sucesso!", True, False)

                        ' The fatura, parcela and sub-parcela are parsed back from the key text;
                        ' leading zeros such as 000123 still compare as the number 123 in SQL.
                        strSql = "UPDATE `" & it.SubItems(7).Text & "`.`faturas_det` SET "
                        strSql &= "`notificacao_inadimplencia` = True "
                        strSql &= "WHERE `id_fatura` = " & Microsoft.VisualBasic.Left(it.SubItems(0).Text, 6) & " "
                        strSql &= "AND `id_parcela` = " & Mid(it.SubItems(0).Text, 8, 2) & " "
                        strSql &= "AND `id_sub_parcela` = " & Microsoft.VisualBasic.Right(it.SubItems(0).Text, 1) & " "

                        strMsg = Executar(strSql, 0)

                        If strMsg <> "" Then
                            f.AddLog("Erro ao marcar que parcela como notificada!", True, False)
                        End If
                    Else
                        f.AddLog("Ocorreu um erro ao enviar o e-mail!", True, False)
                        f.AddLog("Mensagem de erro: " & strMsg, False, True)
                    End If

                    Application.DoEvents()

                    ' AbsolutePosition is 1-based, so a position below RecordCount means more
                    ' contact records remain for this row; otherwise it depends on whether later
                    ' checked rows exist.
                    If ListView1.CheckedItems.IndexOf(it) < ListView1.CheckedItems.Count - 1 OrElse rst.AbsolutePosition < rst.RecordCount Then
                        f.AddLog("Aguardando " & mailDelay / 1000 & " segundos para enviar a próxima mensagem...", True, False)
                    Else
                        f.AddLog("Envio concluído!", True, False)
                    End If

                    ' The 2000 ms pause follows every message, including the last; cancellation is
                    ' checked here instead of pausing.
                    If ctrlCancelar = False Then
                        Sleep(mailDelay)
                    Else
                        f.AddLog("Envio cancelado!", True, False)
                        Return "Envio cancelado!"
                    End If

                    rst.MoveNext()
                    Application.DoEvents()

                End While

            End If

            Application.DoEvents()
        Next

        Application.DoEvents()
        f.AddLog("Envio concluído!", False, False)

        Return "Envio concluído!"
    End Function

    ''' <summary>
    ''' Builds an HTML message with only the recipients whose id is above zero and embeds any linked
    ''' resources in the HTML alternate view. It sends with the account's credentials, host, port
    ''' and SSL setting, and returns "" on success or the error text, preferring the inner
    ''' exception's message.
    ''' </summary>
    Private Function SendMail(ByVal pBody As String, ByVal pLinkedResources As LinkedResource(), ByVal pSmtpServer As SmtpServer, ByVal pDestinatariosTo As List(Of Destinatario), ByVal pDestinatariosCc As List(Of Destinatario)) As String
        Dim msg As New MailMessage
        Dim av As AlternateView
        Dim smtp As SmtpClient

        msg.IsBodyHtml = True
        msg.Subject = "Comunicação de Inadimplência - " & strRazaoSocial
        msg.From = New MailAddress(pSmtpServer.address, pSmtpServer.displayName)

        For Each to_ As Destinatario In pDestinatariosTo
            If to_.id > 0 Then
                msg.To.Add(New MailAddress(to_.mailAddress.Address, to_.mailAddress.DisplayName))
            End If
        Next

        For Each cc As Destinatario In pDestinatariosCc
            If cc.id > 0 Then
                msg.CC.Add(New MailAddress(cc.mailAddress.Address, cc.mailAddress.DisplayName))
            End If
        Next

        ' The body is supplied only through this alternate view, with no explicit encoding.
        av = AlternateView.CreateAlternateViewFromString(pBody, Nothing, "text/html")

        If pLinkedResources IsNot Nothing Then
            For i As Integer = 0 To pLinkedResources.Length - 1
                av.LinkedResources.Add(pLinkedResources(i))
            Next
        End If

        msg.AlternateViews.Add(av)

        smtp = New SmtpClient
        smtp.Credentials = New System.Net.NetworkCredential(pSmtpServer.userName, pSmtpServer.password)

        smtp.Host = pSmtpServer.Host
        smtp.Port = pSmtpServer.Port
        smtp.EnableSsl = pSmtpServer.EnableSsl

        Try
            smtp.Send(msg)
        Catch ex As Exception
            If ex.InnerException IsNot Nothing Then
                Return "Detalhes do erro:" & vbNewLine & " - " & ex.InnerException.Message
            ElseIf ex IsNot Nothing Then
                Return "Detalhes do erro:" & vbNewLine & " - " & ex.Message
            End If
        Finally
            ' Finally runs before the error Return takes effect, so the message and client are
            ' disposed on both paths.
            msg.Dispose()
            smtp.Dispose()
        End Try

        ' Reached only when Send raised no exception, because the Catch branch returns first.
        sendCount += 1

        Return ""
    End Function

    ''' <summary>
    ''' Refills CheckedListBox1 with every schema whose name starts with the table prefix and an
    ''' underscore, all pre-checked, and mirrors them into the databases array.
    ''' </summary>
    Sub GetSchemaName()
        Dim strSql As String = ""
        Dim strErro As String = ""
        Dim rst As New Recordset

        CheckedListBox1.Items.Clear()

        strSql &= "SELECT `SCHEMA_NAME` "
        strSql &= "FROM `information_schema`.`SCHEMATA` "
        strSql &= "WHERE `SCHEMA_NAME` LIKE ('" & strPrefixoTabelas & "_%') "
        strSql &= "ORDER BY `SCHEMA_NAME` "

        strErro = Consultar(strSql, rst)

        If strErro = "" Then
            ' The array is sized from RecordCount before the loop, which writes one entry per
            ' record.
            ReDim databases(rst.RecordCount - 1)
            Dim i As Integer = 0

            While rst.EOF = False
                CheckedListBox1.Items.Add(rst("SCHEMA_NAME").Value.ToString(), CheckState.Checked)
                databases(i) = rst("SCHEMA_NAME").Value.ToString()
                i += 1
                rst.MoveNext()
            End While
        ElseIf strErro = "-1" Then
            'nenhum registro encontrado
        Else
            'erro
        End If
    End Sub

    ''' <summary>
    ''' Reads the SMTP settings of the selected account into mailSmtpServer. The flag is set only on
    ''' success; each failure case shows its own warning.
    ''' </summary>
    Private Sub GetDadosConta()
        dadosContaCarregados = False
        If cbContasEmail.Items.Count > 0 Then
            Dim strSql As String = ""
            Dim strErro As String = ""
            Dim rst As New Recordset

            strSql = "SELECT * "
            strSql &= "FROM `contas_email` "
            ' The first five characters of the selected item's text are used as the numeric
            ' account id.
            strSql &= "WHERE `id` = " & Microsoft.VisualBasic.Left(cbContasEmail.SelectedItem.ToString(), 5) & " "

            strErro = Consultar(strSql, rst)

            If strErro = "" Then
                With Me.mailSmtpServer
                    .Host = rst("smtp_host").Value.ToString()
                    .Port = rst("smtp_port").Value
                    .EnableSsl = rst("enable_ssl").Value
                    .userName = rst("smtp_user").Value.ToString()
                    .password = rst("smtp_pass").Value.ToString()
                    .address = rst("email_remetente").Value.ToString()
                    .displayName = rst("nome_remetente").Value.ToString()
                End With
                dadosContaCarregados = True
            ElseIf strErro = "-1" Then
                ShowCenteredMessageBox.ShowMsgBox(Me, "Não foi possível recuperar os dados da conta de e-mail selecionada!" & vbNewLine & vbNewLine & "Verifique o cadastro de contas de e-mail e tente novamente.", nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                ShowCenteredMessageBox.ShowMsgBox(Me, "Ocorreu um erro ao consultar os dados da conta de e-mail selecionada!" & vbNewLine & vbNewLine & strErro, nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Else
            ShowCenteredMessageBox.ShowMsgBox(Me, "Não existem contas de e-mail cadastradas!" & vbNewLine & vbNewLine & "Acesse o menu Cadastros -> Contas de e-mail, cadastre uma conta válida e tente novamente.", nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    Private Sub txtDiasAtraso_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDiasAtraso.KeyPress
        Call SomenteInteger(e.KeyChar, sender, False)
    End Sub

    Private Sub btAnalisar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAnalisar.Click
        ' Requiring a Vencimento choice guarantees ListarParcelasVencidas assigns a due date
        ' before building the query.
        If cbVencimento.SelectedIndex < 0 Then
            ShowCenteredMessageBox.ShowMsgBox(Me, "Por favor, selecione uma opção no campo Vencimento!", nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            cbVencimento.Select()
            cbVencimento.DroppedDown = True
        Else
            If CheckedListBox1.CheckedItems.Count = 0 Then
                ShowCenteredMessageBox.ShowMsgBox(Me, "Por favor, selecione pelo menos uma empresa na lista!", nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                CheckedListBox1.Select()
            Else
                ListarParcelasVencidas()
            End If
        End If
    End Sub

    ''' <summary>
    ''' After Enviar returns, whether completed or cancelled, the flags and buttons are restored to
    ''' their idle state. The list is refreshed only if something was sent, so newly notified rows
    ''' drop out unless notified rows are being listed.
    ''' </summary>
    Private Sub btProcessar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btEnviar.Click
        Dim strMsg As String = Enviar()

        If strMsg <> "" Then
            Call ShowCenteredMessageBox.ShowMsgBox(Me, strMsg, nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        ctrlEnviar = True
        ctrlCancelar = False
        btAnalisar.Enabled = True
        btEnviar.Enabled = False
        btCancelar.Enabled = False
        btFechar.Enabled = True

        If sendCount > 0 Then
            Call ListarParcelasVencidas()
        End If
    End Sub

    Private Sub btCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancelar.Click
        ' Only sets the flag; Enviar notices it at its next poll, which the DoEvents calls inside
        ' its loop make possible.
        ctrlCancelar = True
    End Sub

    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Checks every listed installment so Enviar processes all of them.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        For Each it As ListViewItem In ListView1.Items
            it.Checked = True
        Next
    End Sub

    ''' <summary>
    ''' Unchecks every listed installment.
    ''' </summary>
    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        For Each it As ListViewItem In ListView1.Items
            it.Checked = False
        Next
    End Sub

    ''' <summary>
    ''' Checks every company schema for the next listing.
    ''' </summary>
    Private Sub btMarcarTodos_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles btMarcarTodos.LinkClicked
        For ctl As Integer = 0 To Me.CheckedListBox1.Items.Count - 1
            Me.CheckedListBox1.SetItemChecked(ctl, True)
        Next
    End Sub

    ''' <summary>
    ''' Unchecks every company schema; btAnalisar refuses to list until at least one is checked
    ''' again.
    ''' </summary>
    Private Sub btMarcarNenhum_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles btMarcarNenhum.LinkClicked
        For ctl As Integer = 0 To Me.CheckedListBox1.Items.Count - 1
            Me.CheckedListBox1.SetItemChecked(ctl, False)
        Next
    End Sub

    Private Sub btCarregarComboContasEmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCarregarComboContasEmail.Click
        ' Reloads the account combo, for example after accounts were registered while the form was
        ' open.
        Call CarregaComboContasEmail(cbContasEmail, True)
    End Sub
End Class
