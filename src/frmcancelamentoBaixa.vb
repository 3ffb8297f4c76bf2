' Reverses a recorded payment ("baixa") on an invoice installment and logs the reversal. The
' client code comes from the code box or from a search form that calls LocalizarCliente back by
' name. LocalizarCliente checks that the client exists and fills the list with its paid
' installments. Selecting one row copies its values into the detail boxes and unlocks the motive
' box. The cancel button then runs CancelaBaixa, which has VerificaBaixa check accounting export
' and undo the payment in `faturas_det`, `faturas_impostos` and `boletos`, and only then inserts a
' row in `cancelamentos` tagged with intCodigoClienteListado, the client from the last successful
' lookup.
#Region " Importações "
Imports FatTransmissão.NET.modPrincipal
Imports FatTransmissão.NET.modDatabase
Imports FatTransmissão.NET.modFuncoes


' Excel
Imports GemBox
Imports GemBox.Spreadsheet
#End Region

''' <summary>
''' Form state lives in its controls plus intCodigoClienteListado; list column positions set in
''' LocalizarCliente are read back by index in the selection handler and in CancelaBaixa, so they
''' must stay in step.
''' </summary>
Public Class frmcancelamentoBaixa

    ' Código do cliente cujas parcelas estão listadas
    Private intCodigoClienteListado As Integer

#Region " Botões do ToolStrip "
    ' Botão Novo
    Private Sub btNova_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNova.Click
        ' Calling with no argument takes the Case Else branch and clears every group, motive text
        ' included.
        LimparCampos()
    End Sub

    ' Botão Fechar
    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub
#End Region

#Region " Eventos do Formulário "
    ''' <summary>
    ''' Requires the form to have been shown with an owner, since Owner is used without a check
    ''' before the form disposes itself.
    ''' </summary>
    Private Sub frmBaixaManual_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Traz o formulário pai para frente
        Me.Owner.BringToFront()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Shortcuts go through PerformClick so Ctrl+N and Escape run exactly the same code as the
    ''' toolbar buttons.
    ''' </summary>
    Private Sub frmcancelamentoBaixa_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.Control Then
            Select Case e.KeyCode
                Case Keys.N
                    e.SuppressKeyPress = True
                    btNova.PerformClick()
            End Select
        Else
            Select Case e.KeyCode
                Case Keys.Escape
                    e.SuppressKeyPress = True
                    btFechar.PerformClick()
            End Select
        End If
    End Sub

    Private Sub frmBaixaManual_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Ajustes visuais gerais
        Me.ShowInTaskbar = GetConfig("sistema.forms.showInTaskbar", True)

        Me.BringToFront()

        LimparCampos()
    End Sub
#End Region

#Region " Eventos dos Componentes "

#Region " Groupbox Cliente "
    ' Groupbox Cliente
    Private Sub LimparCampos(Optional ByVal pGroupBox As Integer = 0)
        ' Group 1 is the client, 2 the list, 3 the selected-installment boxes; any other value,
        ' including the default 0 and the 4 passed by callers, clears everything. Group 3 locks
        ' the motive box but keeps its text, while Case Else clears the text but leaves ReadOnly
        ' unchanged.
        Select Case pGroupBox
            Case 1
                txtCodigoCliente.Text = ""
                txtRazaoSocial.Text = ""
            Case 2
                lvParcelas.Items.Clear()
            Case 3
                txtCodigoFatura.Text = ""
                txtValorParcela.Text = ""
                txtSubParcela.Text = ""
                txtNrParcela.Text = ""
                txtValorPago.Text = ""
                txtMotivo.ReadOnly = True
            Case Else
                txtCodigoCliente.Text = ""
                txtRazaoSocial.Text = ""
                lvParcelas.Items.Clear()
                txtCodigoFatura.Text = ""
                txtValorParcela.Text = ""
                txtValorPago.Text = ""
                txtValorParcela.Text = ""
                txtNrParcela.Text = ""
                txtSubParcela.Text = ""
                txtMotivo.Text = ""
        End Select
    End Sub

    Private Sub txtCodigoCliente_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoCliente.GotFocus
        txtCodigoCliente.SelectAll()
    End Sub

    ''' <summary>
    ''' The box text is converted implicitly to the Integer parameter of LocalizarCliente; an empty
    ''' box is skipped here so Enter does nothing.
    ''' </summary>
    Private Sub txtCodigoCliente_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigoCliente.KeyDown
        ' Tecla Enter
        If txtCodigoCliente.Text <> "" And e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            LocalizarCliente(txtCodigoCliente.Text)
        End If
    End Sub

    Private Sub txtCodigoCliente_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigoCliente.KeyPress
        SomenteInteger(e.KeyChar, txtCodigoCliente)
    End Sub

    ''' <summary>
    ''' Public because btProcurarCliente_Click passes its name as the string "LocalizarCliente" to
    ''' the search form, so renaming it must be matched there.
    ''' </summary>
    Public Sub LocalizarCliente(ByVal pCodigo As Integer)
        Dim strSQL As String = ""
        Dim rsCliente As New ADODB.Recordset
        Dim rsIntervalos As New ADODB.Recordset

        Dim retorno As String = ""

        ' Limpa os campos
        LimparCampos(1) ' Cliente
        LimparCampos(2) ' Listview
        LimparCampos(3) ' Totals
        ' No group 4 exists, so this falls to Case Else and clears all fields again, including the
        ' motive text.
        LimparCampos(4) ' Botões

        ' Verifica se o cliente existe
        '==================================================
        strSQL = "SELECT `razao_social` "
        strSQL = strSQL & "FROM " & strTabelaClientes & " "
        strSQL = strSQL & "WHERE `codigo_ons` = " & pCodigo & " "

        ' Consultar is read as returning "" when rows came back, "-1" when none matched, and any
        ' other text as an error message to show.
        retorno = Consultar(strSQL, rsCliente)

        Select Case retorno
            Case ""
                ' Rewrites the box from the integer, so a typed "007" is shown as "7" and matches
                ' the stored client code.
                txtCodigoCliente.Text = pCodigo
                intCodigoClienteListado = pCodigo
                txtRazaoSocial.Text = rsCliente.Fields("razao_social").Value & ""

            Case "-1"
                ' Cliente não encontrado
                MsgBox("O cliente especificado não foi encontrado!", MsgBoxStyle.Exclamation)
                ' Both GoTo jumps skip the installment query but still reach the label that closes
                ' the recordsets.
                GoTo Mensagem
            Case Else
                ' Mensagem de Erro
                MsgBox("Ocorreu um erro ao consultar o cliente especificado!" _
                    & vbNewLine & vbNewLine & retorno, MsgBoxStyle.Exclamation)
                GoTo Mensagem
        End Select

        ' Consulta todos os registros com valores de pagtos e seus ids
        '===========================================================================================
        strSQL = "SELECT `f`.`id_concessao`, `p`.`id_fatura` AS `id_fatura`, `p`.`id_parcela` AS `id_parcela`, `p`.`id_sub_parcela` AS `id_sub_parcela`, `f`.`mes_fatura`, `f`.`ano_fatura`, `p`.`data_pagamento`, `p`.`valor_parcela`, `p`.`valor_pago` "
        strSQL &= "FROM `faturas` `f`, `faturas_det` `p` "
        strSQL &= "WHERE `f`.`id_fatura` = `p`.`id_fatura` "
        strSQL &= "AND `f`.`codigo_ons` = " & pCodigo & " "
        strSQL &= "AND `p`.`valor_pago` > 0 "
        ' Each date picker's check box turns its filter on: an exact payment date here, or month
        ' and year of the invoice competence below.
        If dtpDataBaixa.Checked = True Then strSQL &= "AND `p`.`data_pagamento` = '" & Format(dtpDataBaixa.Value, "yyyy-MM-dd") & "' "
        If dtpCompetencia.Checked = True Then
            strSQL &= "AND `f`.`mes_fatura` = " & dtpCompetencia.Value.Month & " "
            strSQL &= "AND `f`.`ano_fatura` = " & dtpCompetencia.Value.Year & " "
        End If

        strSQL &= "ORDER BY `p`.`id_fatura`, `p`.`id_parcela`, `p`.`id_sub_parcela` "
        retorno = Consultar(strSQL, rsIntervalos)

        Select Case retorno
            Case ""
                ' Listview
                Do While rsIntervalos.EOF = False

                    ' Column layout: 0 concession, 1 invoice padded to six digits (123 becomes
                    ' "000123"), 2 installment as two digits, 3 sub-installment, 4 MM/yyyy, 5
                    ' payment date dd/MM/yyyy, 6 installment value, 7 amount paid.
                    lvParcelas.Items.Add(rsIntervalos.Fields("id_concessao").Value)

                    lvParcelas.Items(lvParcelas.Items.Count - 1).SubItems.Add(Format(rsIntervalos.Fields("id_fatura").Value, "000000"))
                    lvParcelas.Items(lvParcelas.Items.Count - 1).SubItems.Add(Format(rsIntervalos.Fields("id_parcela").Value, "00"))
                    lvParcelas.Items(lvParcelas.Items.Count - 1).SubItems.Add(rsIntervalos.Fields("id_sub_parcela").Value)
                    lvParcelas.Items(lvParcelas.Items.Count - 1).SubItems.Add(Format(rsIntervalos.Fields("mes_fatura").Value, "00") & "/" & rsIntervalos.Fields("ano_fatura").Value)
                    lvParcelas.Items(lvParcelas.Items.Count - 1).SubItems.Add(Format(rsIntervalos.Fields("data_pagamento").Value, "dd/MM/yyyy"))
                    ' "Standard" gives thousands grouping and two decimals in the current culture,
                    ' which CDbl later parses back in that same culture.
                    lvParcelas.Items(lvParcelas.Items.Count - 1).SubItems.Add(Format(rsIntervalos.Fields("valor_parcela").Value, "Standard"))
                    lvParcelas.Items(lvParcelas.Items.Count - 1).SubItems.Add(Format(rsIntervalos.Fields("valor_pago").Value, "Standard"))

                    ' Próximo!
                    rsIntervalos.MoveNext()
                Loop

            Case "-1"
                ' Cliente não encontrado
                MsgBox("Não existem parcelas pagas para o cliente selecionado!", MsgBoxStyle.Exclamation)
            Case Else
                ' Mensagem de Erro
                MsgBox("Ocorreu um erro ao listar as parcelas pagas do cliente selecionado!" _
                    & vbNewLine & vbNewLine & retorno, MsgBoxStyle.Exclamation)
        End Select

        ' Mensagem
Mensagem:
        ' Reached both by falling through and by GoTo, so each recordset is closed only if it was
        ' actually opened.
        If rsCliente.State = ADODB.ObjectStateEnum.adStateOpen Then rsCliente.Close()
        If rsIntervalos.State = ADODB.ObjectStateEnum.adStateOpen Then rsIntervalos.Close()
        txtCodigoCliente.SelectAll()

    End Sub

#End Region

#Region " Groupbox Parcelas "

    ''' <summary>
    ''' Also fires when the selection is cleared; only a single selected row fills the boxes,
    ''' anything else empties group 3 and locks the motive again.
    ''' </summary>
    Private Sub lvParcelas_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvParcelas.SelectedIndexChanged
        If lvParcelas.SelectedItems.Count = 1 Then
            ' Processamento
            txtCodigoFatura.Text = Format(CDbl(lvParcelas.SelectedItems(0).SubItems(1).Text), "000000")
            txtValorParcela.Text = Format(CDbl(lvParcelas.SelectedItems(0).SubItems(6).Text), "Standard")
            txtValorPago.Text = Format(CDbl(lvParcelas.SelectedItems(0).SubItems(7).Text), "Standard")
            txtNrParcela.Text = Format(CDbl(lvParcelas.SelectedItems(0).SubItems(2).Text), "00")
            txtSubParcela.Text = Format(CDbl(lvParcelas.SelectedItems(0).SubItems(3).Text), "00")
            ' The motive can be typed only while one installment is selected.
            txtMotivo.ReadOnly = False
        Else
            ' Apenas uma pode estar selecionada
            LimparCampos(3)
        End If
    End Sub


#End Region

#Region " Botões dos Groupbox's "
    ' Botão Procurar Cliente
    Private Sub btProcurarCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btProcurarCliente.Click
        ' Variáveis comuns
        Dim strTabelaCliente = strTabelaClientes

        ' Abrir o formulário de pesquisa
        Dim frmPesquisa As New frmPesquisaSimples
        ' The search form gets this form and the method name so it can call LocalizarCliente with
        ' the chosen code.
        frmPesquisa.p1FormOrigem = Me
        frmPesquisa.p2MetodoOrigem = "LocalizarCliente"
        frmPesquisa.p3Tabela = strTabelaCliente
        frmPesquisa.p4CriterioOpcional = ""
        frmPesquisa.p5OrdemListagem = "`codigo_ons`"
        ' Headers here and the field names in p7ColunasLista and p8ColunasFiltro each have 15
        ' entries in the same order.
        frmPesquisa.p6Colunas = New String(,) {{"Código ONS", "D"}, {"Código SAMP", "D"}, {"CUST", "D"}, {"Sigla", "E"}, {"Razão Social", "E"}, {"CNPJ", "E"}, {"Inscrição Estadual", "E"}, {"Inscrição Municipal", "E"}, {"Endereço", "E"}, {"Número", "D"}, {"CEP", "E"}, {"Complemento", "E"}, {"Bairro", "E"}, {"Cidade", "E"}, {"UF", "C"}}
        frmPesquisa.p7ColunasLista = New String() {"codigo_ons", "codigo_samp", "cust", "sigla", "razao_social", "cnpj", "inscricao_estadual", "inscricao_municipal", "endereco", "numero", "cep", "complemento", "bairro", "cidade", "uf"}
        frmPesquisa.p8ColunasFiltro = New String() {"codigo_ons", "codigo_samp", "cust", "sigla", "razao_social", "cnpj", "inscricao_estadual", "inscricao_municipal", "endereco", "numero", "cep", "complemento", "bairro", "cidade", "uf"}
        frmPesquisa.Show(Me)
    End Sub

    Private Sub btCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancelar.Click
        CancelaBaixa()
    End Sub

    ''' <summary>
    ''' Clears all fields after the confirmation step whether the user said No, VerificaBaixa
    ''' refused, or the insert succeeded; only an insert error skips the clearing, so the list must
    ''' be reloaded to continue.
    ''' </summary>
    Private Sub CancelaBaixa()
        Dim strSQL As String = ""
        Dim Retorno As String = ""
        Dim rsRegistros As New ADODB.Recordset

        ' Verifica se o motivo está preenchido
        If txtMotivo.Text = "" Then
            MsgBox("Por favor, informe o motivo do cancelamento da baixa!", MsgBoxStyle.Exclamation)
            txtMotivo.Select()
        Else

            ' Verifica se o usuário tem certeza.
            If MsgBox("Tem certeza de que deseja cancelar a baixa da parcela " & txtNrParcela.Text & " da fatura " & txtCodigoFatura.Text & "?", _
                    MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                ' Verifica se a baixa pode ser cancelada
                If VerificaBaixa(txtCodigoFatura.Text, txtNrParcela.Text, txtSubParcela.Text) = True Then

                    ' MySQL INSERT ... SET form; numeric values are written unquoted from the
                    ' detail boxes.
                    strSQL = "INSERT INTO `cancelamentos` SET "
                    strSQL = strSQL & "`id_fatura` = " & txtCodigoFatura.Text & ", "
                    strSQL = strSQL & "`id_parcela` = " & txtNrParcela.Text & ", "
                    strSQL = strSQL & "`id_sub_parcela` = " & txtSubParcela.Text & ", "
                    strSQL = strSQL & "`codigo_ons` = " & intCodigoClienteListado & ", "
                    ' Under a comma-decimal culture "1.234,56" parses to 1234.56, converts back to
                    ' "1234,56", and the Replace gives the SQL literal 1234.56.
                    strSQL = strSQL & "`valor_fatura` = " & Replace(CDbl(txtValorParcela.Text), ",", ".") & ", "
                    strSQL = strSQL & "`valor_pago` = " & Replace(CDbl(txtValorPago.Text), ",", ".") & ", "
                    ' The payment date is taken from list column 5 of the still-selected row and
                    ' rewritten from dd/MM/yyyy to yyyy-MM-dd.
                    strSQL = strSQL & "`data_pagamento` = '" & Format(Date.ParseExact(lvParcelas.SelectedItems(0).SubItems(5).Text, "dd/MM/yyyy", Globalization.CultureInfo.CurrentCulture), "yyyy-MM-dd") & "', "
                    strSQL = strSQL & "`data_cancelamento` = '" & Format(Now(), "yyyy-MM-dd") & "', "
                    ' Backslashes are doubled before quotes so the motive text survives as a MySQL
                    ' string literal.
                    strSQL = strSQL & "`motivo` = '" & Replace(Replace(txtMotivo.Text, "\", "\\"), "'", "''") & "', "
                    strSQL = strSQL & "`flag_tipo` = 'P', "
                    strSQL = strSQL & "`id_usuario` = " & usuario.id & ", "
                    strSQL = strSQL & "`data_hora_usuario` = '" & Format(Now(), "yyyy-MM-dd HH:mm:ss") & "' "

                    Retorno = Executar(strSQL)

                    If Retorno = "" Then

                        MsgBox("Baixa cancelada com sucesso!", MsgBoxStyle.Information)
                    Else
                        ' Mensagem de Erro
                        MsgBox("Ocorreu um erro ao cancelar a baixa da parcela selecionada!" _
                            & vbNewLine & vbNewLine & Retorno, MsgBoxStyle.Exclamation)
                        ' On an insert error the fields are kept so the user still sees the
                        ' installment involved.
                        GoTo Mensagem
                    End If
                End If
            End If
            LimparCampos(1) ' Cliente
            LimparCampos(2) ' Listview
            LimparCampos(3) ' Totals
            LimparCampos(4) ' Botões
        End If

        ' Mensagem
Mensagem:
        Exit Sub
    End Sub
#End Region

#End Region

    '' Verifica se a baixa pode ser excluida e apaga os valores das parcelas e sub-parcelas
    Private Function VerificaBaixa(ByRef pIdFatura As Integer, ByRef pIdParcela As Integer, ByRef pIdSubParcela As Integer) As Boolean

        ' Returns False without changes if the installment or any later sub-installment is already
        ' exported to accounting; otherwise deletes later sub-installments, resets this one,
        ' deletes the installment's taxes and sets its boleto back to 'Aprovado'. The steps run in
        ' order and stop at the first error, and nothing here reverts the steps already run.
        Dim strSQL As String = ""
        Dim rsBaixa As New ADODB.Recordset
        Dim sIdParcela As Integer
        Dim sIdSubParcela As Integer
        Dim strRetorno As String = ""

        ' Uses >= so the chosen sub-installment and every later split of the same installment are
        ' checked for export.
        strSQL = "SELECT * "
        strSQL &= "FROM `faturas_det` "
        strSQL &= "WHERE `id_fatura` = " & pIdFatura & " "
        strSQL &= "AND `id_parcela` = " & pIdParcela & " "
        strSQL &= "AND `id_sub_parcela` >= " & pIdSubParcela & " "
        Consultar(strSQL, rsBaixa)

        ' Verifica se as parcelas e/ou sub-parcelas estão contabilizadas
        '==============================================================================
        If rsBaixa.RecordCount > 0 Then
            Do While Not rsBaixa.EOF
                sIdParcela = rsBaixa.Fields("id_parcela").Value
                sIdSubParcela = rsBaixa.Fields("id_sub_parcela").Value
                ' A non-null data_exportacao_contabil on any of these rows blocks the whole
                ' cancellation.
                If IsDBNull(rsBaixa.Fields("data_exportacao_contabil").Value) = False Then
                    MsgBox("Parcela não pode ser cancelada por motivo da parcela Nº" & _
                            sIdParcela & " Sub-Parcela Nº " & _
                            sIdSubParcela & " já estar Contabilizada!", MsgBoxStyle.Exclamation)
                    Return False
                End If
                rsBaixa.MoveNext()
            Loop
        End If
        rsBaixa.Close()

        ' Deletar as sub-parcelas advindas da Baixa!
        '=========================================================================================
        strSQL = "SELECT * "
        strSQL &= "FROM `faturas_det` "
        strSQL &= "WHERE `id_fatura` = " & pIdFatura & " "
        strSQL &= "AND `id_parcela` = " & pIdParcela & " "
        strSQL &= "AND `id_sub_parcela` > " & pIdSubParcela & " "
        Consultar(strSQL, rsBaixa)

        ' The DELETE runs only when the SELECT found rows, so an installment without later splits
        ' goes straight to the reset.
        If rsBaixa.RecordCount > 0 Then
            strSQL = "DELETE FROM `faturas_det` "
            strSQL &= "WHERE `id_fatura` = " & pIdFatura & " "
            strSQL &= "AND `id_parcela` = " & pIdParcela & "  "
            strSQL &= "AND `id_sub_parcela` > " & pIdSubParcela & " "
            strRetorno = Executar(strSQL)
            If strRetorno <> "" Then GoTo Falha
        End If
        If rsBaixa.State = ADODB.ObjectStateEnum.adStateOpen Then rsBaixa.Close()

        ' Limpar os dados da parcela
        '===========================================================================================
        strSQL = "UPDATE `faturas_det` SET "
        strSQL &= "`valor_pago` = 0, "
        strSQL &= "`valor_retido` = 0, "
        strSQL &= "`data_pagamento` = NULL, "
        strSQL &= "`conta_contabil` = NULL, "
        strSQL &= "`metodo_baixa` = NULL "
        strSQL &= "WHERE `id_fatura` = " & pIdFatura & " "
        strSQL &= "AND `id_parcela` = " & pIdParcela & " "
        strSQL &= "AND `id_sub_parcela` = " & pIdSubParcela & " "
        strRetorno = Executar(strSQL)
        If strRetorno <> "" Then GoTo Falha

        ' Apagar os Impostos
        '===========================================================================================
        strSQL = "DELETE "
        strSQL &= "FROM `faturas_impostos` "
        strSQL &= "WHERE `id_fatura` = " & pIdFatura & " "
        strSQL &= "AND `id_parcela` = " & pIdParcela & " "
        strRetorno = Executar(strSQL)
        If strRetorno <> "" Then GoTo Falha

        ' Volta o Boleto para Aprovado
        '===========================================================================================
        strSQL = "UPDATE `boletos` SET "
        strSQL &= "`status` = 'Aprovado' "
        strSQL &= "WHERE `id_fatura` = " & pIdFatura & " "
        strSQL &= "AND `id_parcela` = " & pIdParcela & " "
        strSQL &= "AND `id_sub_parcela` = " & pIdSubParcela & " "
        strRetorno = Executar(strSQL)
        If strRetorno <> "" Then GoTo Falha

        ' True is returned only after every statement reported success, which is what lets
        ' CancelaBaixa write the cancellation row.
        Return True

' Reached when any statement returns error text; the message shows that text and CancelaBaixa then
' skips its insert.
Falha:
        If rsBaixa.State = ADODB.ObjectStateEnum.adStateOpen Then rsBaixa.Close()
        MsgBox("Ocorreu um erro ao cancelar a baixa da parcela selecionada!" _
            & vbNewLine & vbNewLine & strRetorno, MsgBoxStyle.Exclamation)
        Return False

    End Function

End Class
