Imports CrystalDecisions.Shared
Imports AutoUpdateBatch
Imports CrystalDecisions.CrystalReports.Engine


''' <summary>
''' Windows form that creates, edits and reloads "juros" invoices, each computed from an unpaid or
''' late-paid parcel of another invoice. The user types a reference invoice number, and
''' LocalizarFaturaReferencia fills the parcel combo. The combo's selection handler then loads that
''' parcel's due date, payment date, amounts and client. btCalcular turns those into three values: a
''' correction from a daily pro-rated monthly index that GetIndice returns for "igpm", a 2% fine,
''' and 1% monthly compound interest. SalvarFatura writes the invoice header plus one detail row
''' holding the total. LocalizarFaturaJuros reloads a saved invoice and its reference parcel through
''' the same combo, whose item text doubles as the key the code later parses back.
''' </summary>
Public Class frmCadastroFaturasJuros

    ''' <summary>
    ''' Month and year of dtpCompetencia as last seen and as seen before that. All four start at the
    ''' current date, so the first-of-month value set in Load matches them and causes no year
    ''' adjustment.
    ''' </summary>
    Dim anoAtual As Integer = Now.Year
    Dim anoAnterior As Integer = Now.Year
    Dim mesAtual As Integer = Now.Month
    Dim mesAnterior As Integer = Now.Month

    ''' <summary>
    ''' Makes the competence picker roll the year when its month wraps around with the year left
    ''' unchanged: December to January moves to January of the next year, and January to December
    ''' moves to December of the previous year.
    ''' </summary>
    Private Sub dtpCompetencia_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpCompetencia.ValueChanged
        mesAnterior = mesAtual
        mesAtual = dtpCompetencia.Value.Month
        anoAnterior = anoAtual
        anoAtual = dtpCompetencia.Value.Year

        ' Example: at 12/2023 the month is stepped up and the picker shows 01/2023. The month went
        ' 12→1 with the same year, so the value becomes 01/01/2024. That assignment re-enters this
        ' handler, where the month stays 1 and the year now differs, so nothing further changes.
        If dtpCompetencia.Value.Month = 1 And mesAnterior = 12 And anoAtual = anoAnterior Then
            dtpCompetencia.Value = DateSerial(anoAnterior + 1, 1, 1)
        ElseIf dtpCompetencia.Value.Month = 12 And mesAnterior = 1 And anoAtual = anoAnterior Then
            dtpCompetencia.Value = DateSerial(anoAnterior - 1, 12, 1)
        End If
    End Sub

    Private Sub btNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNovo.Click
        LimparCampos()
    End Sub

    Private Sub btSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSalvar.Click
        SalvarFatura()
    End Sub

    ''' <summary>
    ''' Computes correction, fine and interest for the selected reference parcel and writes them,
    ''' with their sum, to the value boxes; nothing is saved here. It depends on the parcel fields
    ''' already loaded by cbParcelas_SelectedIndexChanged, which is why it stops when the combo is
    ''' empty or nothing is selected.
    ''' </summary>
    Private Sub btCalcular_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCalcular.Click
        If cbParcelas.Items.Count = 0 Then
            MsgBox("Não foram encontradas parcelas de referência para cálculo dos juros!" & vbCrLf & vbCrLf & _
                   "Digite o número da parcela de referência e tecle ENTER para listar as parcelas disponíveis.", MsgBoxStyle.Exclamation)
            txtCodigoRef.Select()
            txtCodigoRef.SelectAll()
        Else
            If cbParcelas.SelectedIndex = -1 Then
                MsgBox("Você precisa selecionar uma parcela da fatura de referência!", MsgBoxStyle.Exclamation)
                cbParcelas.Select()
            Else
                'Definindo as variaveis que serão utilizadas neste procedimento de cálculos de juros. **
                Dim correcao As Double = 0
                Dim multa As Double = 0
                Dim juros As Double = 0
                Dim mesAtual As Integer = 0

                Dim i As Integer = 1
                Dim qtdeDias As Integer = 0
                Dim indice As Double = 0
                Dim competencia As String = ""

                Dim calculoIndice As Double = 1
                Dim indiceAtualizado As Double = 1

                ' Parsed from the text that the selection handler formatted with "Standard".
                Dim valorParcelaRef As Double = CDbl(txtValorParcelaRef.Text)
                Dim dtaVencimentoRef As DateTime = dtpDataVencimentoRef.Value
                Dim dtaPagamentoRef As DateTime

                'Caso a parcela de referência já esteja liquidada, calculando os juros com base na data de pagamento desta. **
                If dtpDataPagamentoRef.Visible Then
                    ' The selection handler makes this picker visible only when the parcel has a
                    ' payment date. So this uses the real payment date for a late-paid parcel, and
                    ' otherwise this interest invoice's own due date.
                    dtaPagamentoRef = dtpDataPagamentoRef.Value
                Else
                    dtaPagamentoRef = dtpDataVencimento.Value.Date
                End If

                'Preenchendo o array com as datas de início de competência ... **
                Dim dtaCompetencia As Date = DateSerial(dtaVencimentoRef.Year, dtaVencimentoRef.Month, dtaVencimentoRef.Day + 1)
                Dim datas(0) As Date  '** declarando um array dinâmico para armazenar as datas de início de competência **

                ' Collects every calendar day from the day after the due date up to the end date,
                ' growing the array one slot per stored day. The slot left after the loop receives
                ' the first date not before the end date. So if the end date is on or before the
                ' due date, the array still holds one date: the day after due.
                While dtaCompetencia < dtaPagamentoRef
                    datas(datas.Length - 1) = dtaCompetencia
                    ReDim Preserve datas(datas.Length)
                    dtaCompetencia = DateSerial(dtaCompetencia.Year, dtaCompetencia.Month, dtaCompetencia.Day + 1)
                End While
                datas(datas.Length - 1) = dtaCompetencia

                'Inicializando a variável 'mesAtual' para uso dentro do For abaixo... **
                mesAtual = dtaVencimentoRef.Month

                'Para cada mês da competência ... **
                For Each data As Date In datas

                    dtaCompetencia = DateSerial(data.Year, data.Month, 0)   'Comando para retornar o último dia do mês anterior **

                    If Not (mesAtual = data.Month) Or data = dtaPagamentoRef Then        'Se o mês de competência do registo do array for diferente do registro passado ou a data de competência for igual à de referência ... **
                        If i > 0 Then
                            'Determinando o número de dias da competência ... **
                            If data = dtaPagamentoRef Then
                                ' For the last date, the denominator is the number of days in the
                                ' end date's month.
                                qtdeDias = DatePart("d", DateSerial(dtaPagamentoRef.Year, dtaPagamentoRef.Month + 1, 0))
                            Else
                                ' Otherwise the denominator is the number of days in the month
                                ' just finished, since dtaCompetencia is the last day before the
                                ' current date's month.
                                qtdeDias = DatePart("d", DateSerial(Year(dtaCompetencia), Month(dtaCompetencia) + 1, 0))
                            End If

                            ' competencia was set at the end of the previous pass to the month
                            ' before that pass's date. So the index fetched is the one for the
                            ' month preceding the month being closed.
                            indice = GetIndice(competencia, "igpm")
                            ' Pro-rates the monthly percentage by days: with indice 0.5 and i = 15
                            ' over qtdeDias = 30, the factor is 1.005^0.5 ≈ 1.0025.
                            calculoIndice = (indice / 100 + 1) ^ (i / qtdeDias)
                        End If

                        i = 0

                        mesAtual = data.Month
                        ' Compounds each closed month's factor into the running total, which
                        ' starts at 1.
                        indiceAtualizado = calculoIndice * indiceAtualizado
                    End If

                    ' i counts the dates seen in the current month. It is reset to 0 at a month
                    ' change, and this increment then counts the boundary date itself.
                    i += 1
                    competencia = Format(dtaCompetencia.Month, "00") & "/" & Format(dtaCompetencia.Year, "0000")
                Next

                ' Worked example: value 1000 and accumulated factor 1.01 give a correction of 10
                ' and a 2% fine on 1010 of 20.20. Over 45 days the interest is (1.01^1.5 − 1)·1010
                ' ≈ 15.19, for a total of 45.39.
                correcao = valorParcelaRef * indiceAtualizado - valorParcelaRef
                multa = (valorParcelaRef + correcao) * 0.02

                'JUROS... CORRETO: 
                'composição a 1% a.m. (1*1,01^(j/30)-1)(c+v) **
                'Sendo as variáveis: J:qtde dias, C: V. Corrigido, V: Valor Orig. **

                juros = ((1.01 ^ (DateDiff(DateInterval.Day, dtaVencimentoRef, dtaPagamentoRef) / 30)) - 1) * (correcao + valorParcelaRef)

                ' "Standard" gives two decimals in the current culture; SalvarFatura later reads
                ' these boxes back with CDbl.
                txtValorCorrecao.Text = Format(correcao, "Standard")
                txtValorMulta.Text = Format(multa, "Standard")
                txtValorJuros.Text = Format(juros, "Standard")
                txtValor.Text = Format(correcao + multa + juros, "Standard")
            End If
        End If
    End Sub

    Private Sub btLocalizar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btLocalizar.Click
        ' The filter limits the search to non-cancelled invoices of type 'juros'. The second
        ' argument spells the name of this form's public LocalizarFaturaJuros, so the two must be
        ' renamed together.
        PesquisarFaturasJuros(Me, "LocalizarFaturaJuros", "`tipo_fatura` IN ('juros') AND `flag_cancelada` = 'N'")
    End Sub

    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Lists the parcels of invoice pIdFatura that are unpaid or were paid after their due date.
    ''' Each item reads "Parcela NN / Sub-Parcela: S (...)". cbParcelas_SelectedIndexChanged and
    ''' SalvarFatura cut the parcel at character 9 (two characters) and the sub-parcel at character
    ''' 27 (one character), so this layout and those offsets must change together.
    ''' </summary>
    Private Sub LocalizarFaturaReferencia(ByVal pIdFatura As Integer)
        Dim strSQL As String = ""
        Dim strMsgErro As String = ""
        Dim rFatura As New ADODB.Recordset


        'Limpando o combo de parcelas ... **
        cbParcelas.Items.Clear()

        'Consultando a parcela de referência ...*
        strSQL = "SELECT `id_parcela`, `id_sub_parcela`, `id_concessao`, IF(`data_pagamento` IS NULL, 'N', 'S') AS `flag_pago` "
        strSQL += "FROM `faturas` `f`, `faturas_det` `p` "
        strSQL += "WHERE `f`.`id_fatura` = `p`.`id_fatura` "
        ' pIdFatura is an Integer, so only a number reaches this SQL text.
        strSQL += "AND `f`.`id_fatura` = " & pIdFatura & " "
        strSQL += "AND (`data_pagamento` IS NULL "
        ' Keeps open parcels and parcels whose payment came after the due date; parcels paid on or
        ' before the due date are excluded.
        strSQL += "OR `data_vencimento` < `data_pagamento`) "
        strSQL += "ORDER BY `id_parcela`, `id_sub_parcela` "

        ' Consultar fills the recordset and returns a status: empty is handled as rows found, "-1"
        ' as no rows, anything else as an error.
        strMsgErro = Consultar(strSQL, rFatura)

        'Verificando o resultado da consulta de dados ... **
        Select Case strMsgErro
            Case ""     'Sem erros ... **
                ' Read from the first row, before the loop starts advancing.
                txtCodigoConcessao.Text = rFatura.Fields("id_concessao").Value
                Do Until rFatura.EOF
                    cbParcelas.Items.Add("Parcela " & Format(rFatura.Fields("id_parcela").Value, "00") & " / Sub-Parcela: " & rFatura.Fields("id_sub_parcela").Value & " (" & IIf(rFatura.Fields("flag_pago").Value = "S", "Pago em atraso", "Em aberto") & ")")
                    rFatura.MoveNext()
                Loop
                ' Selecting the first item raises SelectedIndexChanged, which loads that parcel's
                ' dates, values and client.
                cbParcelas.SelectedIndex = 0

            Case "-1"   'Nenhum registro foi encontrado com os dados especificados ... **
                MsgBox("A fatura especificada não foi encontrada ou não existem parcelas em aberto ou pagas em atraso desta fatura!", MsgBoxStyle.Exclamation)
                LimparCamposRef()

            Case Else   'Erro na execução da query ... **
                MsgBox("Ocorreu um erro ao consultar as parcelas da fatura especificada!", MsgBoxStyle.Exclamation)
                LimparCamposRef()

        End Select
        ' Closes the recordset only if it was left open, checked after every outcome of the query.
        If (rFatura.State And ADODB.ObjectStateEnum.adStateOpen) <> 0 Then rFatura.Close()
        txtCodigoRef.SelectAll()

    End Sub

    ''' <summary>
    ''' Enter loads the reference invoice's parcels. The key is suppressed so it isn't passed on as
    ''' a character.
    ''' </summary>
    Private Sub txtCodigoRef_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigoRef.KeyDown
        If e.KeyCode = Keys.Enter Then      'se teclou ENTER ... **
            e.SuppressKeyPress = True

            If txtCodigoRef.Text <> "" Then      'se o número da fatura não foi informado, limpa o combo de parcelas ... **
                'Consultando a parcela de referência ...*
                LocalizarFaturaReferencia(txtCodigoRef.Text)
            Else
                'Limpando o combo de parcelas ... **
                cbParcelas.Items.Clear()
            End If
        End If
    End Sub

    Private Sub txtCodigoRef_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigoRef.KeyPress
        ' Each typed character goes to SomenteInteger with this box. The text is later converted
        ' implicitly to Integer when passed to LocalizarFaturaReferencia.
        SomenteInteger(e.KeyChar, Me.txtCodigoRef, False)
    End Sub



    ''' <summary>
    ''' Loads the chosen parcel's due date, payment date, amounts and client into the reference
    ''' fields; losing the selection clears those fields instead.
    ''' </summary>
    Private Sub cbParcelas_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbParcelas.SelectedIndexChanged
        If cbParcelas.SelectedIndex > -1 Then
            Dim strSQL As String = ""
            Dim strMsgErro As String = ""
            Dim rFatura As New ADODB.Recordset

            ' Implicit conversions turn the invoice box text and the two substrings of the item
            ' text into Integers.
            Dim id_fatura As Integer = txtCodigoRef.Text
            ' Character 9 is where the two-digit parcel number starts, after "Parcela " (8
            ' characters). Character 27 is the first character after "Parcela NN / Sub-Parcela: "
            ' (26 characters).
            Dim id_parcela As Integer = Mid(cbParcelas.SelectedItem, 9, 2)
            Dim id_subParcela As Integer = Mid(cbParcelas.SelectedItem, 27, 1)

            strSQL = "SELECT `c`.`codigo_ons`, `c`.`razao_social`, `data_vencimento`, `data_pagamento`, `valor_parcela`, `valor_pago`, `juros_id_fatura_ref`, `juros_id_parcela_ref`, `juros_id_sub_parcela_ref` "
            ' strTabelaClientes supplies the client table name, joined to the invoice on
            ' codigo_ons.
            strSQL += "FROM " & strTabelaClientes & " `c`, `faturas` `f`, `faturas_det` `p` "
            strSQL += "WHERE `c`.`codigo_ons` = `f`.`codigo_ons` "
            strSQL += "AND `f`.`id_fatura` = `p`.`id_fatura` "
            strSQL += "AND `p`.`id_fatura` = " & id_fatura & " "
            strSQL += "AND `id_parcela` = " & id_parcela & " "
            strSQL += "AND `id_sub_parcela` = " & id_subParcela & " "

            strMsgErro = Consultar(strSQL, rFatura)

            'Verificando o resultado da consulta de dados ... **
            Select Case strMsgErro
                Case ""     'Sem erros ... **
                    dtpDataVencimentoRef.Value = rFatura.Fields("data_vencimento").Value
                    ' This visibility is the flag btCalcular reads to choose its end date, so it
                    ' must follow whether data_pagamento is null.
                    If IsDBNull(rFatura.Fields("data_pagamento").Value) Then
                        dtpDataPagamentoRef.Visible = False
                    Else
                        dtpDataPagamentoRef.Visible = True
                        dtpDataPagamentoRef.Value = rFatura.Fields("data_pagamento").Value
                    End If
                    txtValorParcelaRef.Text = Format(rFatura.Fields("valor_parcela").Value, "Standard")
                    txtValorPagoRef.Text = Format(rFatura.Fields("valor_pago").Value, "Standard")

                    txtCodigoCliente.Text = rFatura.Fields("codigo_ons").Value
                    txtRazaoSocial.Text = rFatura.Fields("razao_social").Value.ToString

                Case "-1"   'Nenhum registro foi encontrado com os dados especificados ... **
                    MsgBox("A parcela especificada não foi encontrada!", MsgBoxStyle.Exclamation)
                    LimparCamposRef()

                Case Else   'Erro na execução da query ... **
                    MsgBox("Ocorreu um erro ao consultar a parcela especificada!", MsgBoxStyle.Exclamation)
                    LimparCamposRef()

            End Select
            If (rFatura.State And ADODB.ObjectStateEnum.adStateOpen) <> 0 Then rFatura.Close()
        Else
            LimparCamposRef()
        End If

    End Sub

    ''' <summary>
    ''' Brings the owning form forward and disposes this one. Owner is dereferenced, so the form
    ''' must have been shown with an owner.
    ''' </summary>
    Private Sub frmCadastroFaturasJuros_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Owner.BringToFront()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Resets both the reference parcel and the interest invoice for a new entry, re-enables Save
    ''' and leaves focus on the invoice code. Amount boxes get "0,00" so that later CDbl calls on
    ''' them yield a number.
    ''' </summary>
    Private Sub LimparCampos()
        'Dados cadastrais ... **
        btSalvar.Enabled = True

        'Dados da fatura/parcela de referência ... **
        txtCodigoConcessao.Clear()
        txtCodigoRef.Clear()
        cbParcelas.Items.Clear()
        dtpDataVencimentoRef.Value = Now
        dtpDataPagamentoRef.Value = Now
        txtValorParcelaRef.Text = "0,00"
        txtValorPagoRef.Text = "0,00"

        txtCodigoCliente.Clear()
        txtRazaoSocial.Clear()

        'Dados principais da Fatura de Juros ... **
        txtCodigoPrincipal.Clear()
        txtCodigo.Clear()
        ' Competence is kept on day 1 of its month.
        dtpCompetencia.Value = DateSerial(Now.Year, Now.Month, 1)
        dtpDataEmissao.Value = Now
        txtValor.Text = "0,00"
        dtpDataVencimento.Value = Now

        txtValorCorrecao.Text = "0,00"
        txtValorMulta.Text = "0,00"
        txtValorJuros.Text = "0,00"

        txtCodigo.Select()
    End Sub

    ''' <summary>
    ''' Clears only the reference parcel section. Value boxes are emptied rather than set to "0,00",
    ''' and emptying the combo makes btCalcular stop at its empty-combo check before it reads those
    ''' boxes.
    ''' </summary>
    Private Sub LimparCamposRef()
        'Dados da fatura/parcela de referência ... **
        txtCodigoRef.Clear()
        cbParcelas.Items.Clear()
        dtpDataVencimentoRef.Value = Now
        dtpDataPagamentoRef.Value = Now
        txtValorParcelaRef.Clear()
        txtValorPagoRef.Clear()

        txtCodigoCliente.Clear()
        txtRazaoSocial.Clear()

    End Sub

    ''' <summary>
    ''' Resets only the interest invoice section and re-enables Save, leaving the reference parcel
    ''' fields as they are.
    ''' </summary>
    Private Sub LimparCamposJuros()
        'Dados principais da Fatura de Juros ... **
        btSalvar.Enabled = True
        txtCodigoPrincipal.Clear()
        txtCodigo.Clear()
        dtpCompetencia.Value = DateSerial(Now.Year, Now.Month, 1)
        txtValor.Text = "0,00"
        dtpDataEmissao.Value = Now
        dtpDataVencimento.Value = Now

        txtValorCorrecao.Text = "0,00"
        txtValorMulta.Text = "0,00"
        txtValorJuros.Text = "0,00"

    End Sub

    ''' <summary>
    ''' Writes the interest invoice to faturas: an UPDATE when txtCodigoPrincipal holds an id,
    ''' otherwise an INSERT. Both use MySQL's SET form, so one column list serves both. On success
    ''' the invoice's detail rows are replaced by a single parcel 1/1 carrying the total and the due
    ''' date.
    ''' </summary>
    Private Sub SalvarFatura()
        Dim strSQL As String = ""
        Dim strMsgErro As String = ""

        ' Both are required because their ids fill the juros_*_ref columns below.
        If txtCodigoRef.Text = "" Or cbParcelas.SelectedIndex = -1 Then
            MsgBox("Você precisa informar a fatura de referência e selecionar uma parcela!", MsgBoxStyle.Exclamation)
            txtCodigoRef.Select()
            Exit Sub
        End If

        'Salvando ou atualizando a fatura de juros ... *
        If txtCodigoPrincipal.Text <> "" Then    'Caso não tenha sido digitada uma nova fatura ... **
            strSQL = "UPDATE `faturas` SET "
        Else                                'Caso uma nova fatura deva ser adicionada ... **
            strSQL = "INSERT INTO `faturas` SET "
        End If
        ' Concession and client codes are copied as text from boxes filled by the reference
        ' lookups.
        strSQL += "id_concessao = " & txtCodigoConcessao.Text & ", "
        strSQL += "codigo_ons = " & txtCodigoCliente.Text & ", "
        strSQL += "avc_numero = 0, "
        ' avc_data is the last day of the competence month; for example, competence 02/2024 gives
        ' 2024-02-29.
        strSQL += "avc_data = '" & Format(DateSerial(dtpCompetencia.Value.Year, dtpCompetencia.Value.Month, Date.DaysInMonth(dtpCompetencia.Value.Year, dtpCompetencia.Value.Month)), "yyyy-MM-dd") & "', "
        strSQL += "mes_fatura = " & dtpCompetencia.Value.Month & ", "
        strSQL += "ano_fatura = " & dtpCompetencia.Value.Year & ", "
        ' CDbl and then conversion back to string yields the culture's decimal separator;
        ' replacing a comma gives SQL a dot. For example, "1.234,56" becomes 1234.56, then
        ' "1234,56", then "1234.56".
        strSQL += "valor_total = " & Replace(CDbl(txtValor.Text), ",", ".") & ", "
        strSQL += "qtde_parcelas = 1, "
        strSQL += "data_emissao = '" & Format(dtpDataEmissao.Value, "yyyy-MM-dd") & "', "
        strSQL += "tipo_fatura = 'juros', "
        strSQL += "valor_correcao = " & Replace(CDbl(txtValorCorrecao.Text), ",", ".") & ", "
        strSQL += "valor_multa = " & Replace(CDbl(txtValorMulta.Text), ",", ".") & ", "
        strSQL += "valor_juros = " & Replace(CDbl(txtValorJuros.Text), ",", ".") & ", "
        strSQL += "flag_pis_cofins = 'N', "
        strSQL += "juros_id_fatura_ref = " & CInt(txtCodigoRef.Text) & ", "
        ' The parcel and sub-parcel ids are cut from the combo text at the same offsets used in
        ' cbParcelas_SelectedIndexChanged.
        strSQL += "juros_id_parcela_ref = " & Mid(cbParcelas.SelectedItem, 9, 2) & ", "
        strSQL += "juros_id_sub_parcela_ref = " & Mid(cbParcelas.SelectedItem, 27, 1) & ", "
        strSQL += "`id_usuario` = " & usuario.id & ", "
        strSQL += "`data_hora_usuario` = '" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "' "
        ' Only the UPDATE gets a WHERE clause; for the INSERT, the new id is read back afterwards
        ' with GetLastInsertID.
        If txtCodigoPrincipal.Text <> "" Then    'Caso não tenha sido digitada uma nova fatura ... **
            strSQL += "WHERE `id_fatura` = " & txtCodigoPrincipal.Text & " "
        End If

        ' An empty return from Executar is handled as success below.
        strMsgErro = Executar(strSQL, 0)

        'Verificando o resultado da query acima ... *
        Select Case strMsgErro
            Case ""     'INSERT ou UPDATE executado com sucesso ... *

            Case Else   'Erro na execução da query ... *

        End Select

        If strMsgErro = "" Then
            'Inserindo ou atualizando a parcela da fatura ... *
            If txtCodigoPrincipal.Text = "" Then
                ' For a new invoice the generated id is stored zero-padded. A later save from this
                ' form then takes the UPDATE path, including after a failure in the detail step
                ' below.
                txtCodigoPrincipal.Text = Format(GetLastInsertID("`faturas`"), "000000")
            End If
            txtCodigo.Text = txtCodigoPrincipal.Text

            ' The old line is deleted and the new one inserted in one transaction, so a failed insert
            ' keeps the old line.
            Executar("START TRANSACTION", 0)
            strSQL = "DELETE FROM `faturas_det` WHERE `id_fatura` = " & txtCodigo.Text & " "
            Executar(strSQL, 0)

            strSQL = "INSERT INTO `faturas_det` SET "
            strSQL += "id_fatura = " & txtCodigo.Text & ", "
            strSQL += "id_parcela = 1, "
            strSQL += "id_sub_parcela = 1, "
            strSQL += "nosso_numero = NULL, "
            ' The detail row holds the whole interest total as one unpaid parcel due on this
            ' invoice's due date; SetDoubleMySql prepares the amount for SQL.
            strSQL += "valor_parcela = " & SetDoubleMySql(CDbl(txtValor.Text)) & ", "
            strSQL += "valor_pago = 0, "
            strSQL += "valor_retido = 0, "
            strSQL += "data_vencimento = '" & Format(dtpDataVencimento.Value, "yyyy-MM-dd") & "', "
            strSQL += "data_pagamento = NULL, "
            strSQL += "data_criacao = '" & Format(dtpDataEmissao.Value, "yyyy-MM-dd") & "', "
            strSQL += "conta_contabil = NULL, "
            strSQL += "data_exportacao_contabil = NULL, "
            strSQL += "`id_usuario` = " & usuario.id & ", "
            strSQL += "`data_hora_usuario` = '" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "' "

            strMsgErro = Executar(strSQL, 0)
            ' Only the INSERT's status chooses between COMMIT and ROLLBACK.
            Executar(IIf(strMsgErro = "", "COMMIT", "ROLLBACK"), 0)

            'Verificando o resultado da query acima ... *
            Select Case strMsgErro
                Case ""     'INSERT ou UPDATE executado com sucesso ... 
                Case Else   'Erro na execução da query ... 
                    MsgBox("Erro ao salvar a parcela!" & vbCrLf & vbCrLf & strMsgErro, MsgBoxStyle.Exclamation)
            End Select

            'DANDO A MENSAGEM DE FATURA SALVA COM SUCESSO !!! **
            If strMsgErro = "" Then MsgBox("Fatura gravada com sucesso!", MsgBoxStyle.Information)
        Else
            MsgBox("Ocorreu um erro ao gravar a fatura!" & vbCrLf & vbCrLf & strMsgErro, MsgBoxStyle.Exclamation)
        End If
        txtCodigo.Select()
        txtCodigo.SelectAll()
    End Sub


    ''' <summary>
    ''' Enter loads the interest invoice typed in the box; F3 opens the same search as the Localizar
    ''' button.
    ''' </summary>
    Private Sub txtCodigo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigo.KeyDown
        If e.KeyCode = Keys.Enter Then      'se teclou ENTER ... **
            e.SuppressKeyPress = True

            If txtCodigo.Text <> "" Then      'se o número da fatura foi informado, localiza a fatura de juros ... **
                LocalizarFaturaJuros(txtCodigo.Text)
            End If
        End If
        If e.KeyCode = Keys.F3 Then      'se teclou F3... **
            e.SuppressKeyPress = True
            PesquisarFaturasJuros(Me, "LocalizarFaturaJuros", "`tipo_fatura` IN ('juros') AND `flag_cancelada` = 'N'")
        End If

    End Sub
    Private Sub txtCodigo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo.KeyPress
        SomenteInteger(e.KeyChar, Me.txtCodigo, False)
    End Sub

    ''' <summary>
    ''' Loads a saved interest invoice by id into the form, then its reference parcel from the ids
    ''' stored in the juros_*_ref columns. Finally it enables or disables Save depending on whether
    ''' the invoice is blocked.
    ''' </summary>
    Public Sub LocalizarFaturaJuros(ByVal pIdFatura As Integer)
        Dim strSQL As String = ""
        Dim strMsgErro As String = ""
        Dim rFatura As New ADODB.Recordset
        Dim rParcelas As New ADODB.Recordset

        'Pesquisando os dados da parcela especificada ... **
        strSQL = "SELECT `id_concessao`, `mes_fatura`, `ano_fatura`, `data_emissao`, `data_vencimento`, `valor_correcao`, `valor_multa`, `valor_juros`, `valor_total`, `p`.`id_fatura`, `id_parcela`, `id_sub_parcela`, juros_id_fatura_ref, juros_id_parcela_ref, juros_id_sub_parcela_ref "
        strSQL += "FROM `faturas` `f`, `faturas_det` `p` "
        strSQL += "WHERE `f`.`id_fatura` = `p`.`id_fatura` "
        strSQL += "AND `f`.`id_fatura` = " & pIdFatura & " "
        ' Restricting to 'juros' sends invoices of any other type to the "-1" branch.
        strSQL += "AND `tipo_fatura` = 'juros' "

        strMsgErro = Consultar(strSQL, rFatura)

        'Verificando o resultado da consulta de dados ... **
        Select Case strMsgErro
            Case ""     'Sem erros ... **
                ' The id is shown zero-padded to six digits, the same form SalvarFatura uses after
                ' an insert.
                txtCodigoPrincipal.Text = Format(pIdFatura, "000000")
                txtCodigo.Text = txtCodigoPrincipal.Text
                txtCodigoConcessao.Text = rFatura.Fields("id_concessao").Value
                dtpCompetencia.Value = DateSerial(rFatura.Fields("ano_fatura").Value, rFatura.Fields("mes_fatura").Value, 1)
                txtValor.Text = Format(rFatura.Fields("valor_total").Value, "Standard")
                dtpDataEmissao.Value = rFatura.Fields("data_emissao").Value
                dtpDataVencimento.Value = rFatura.Fields("data_vencimento").Value

                txtValorCorrecao.Text = Format(rFatura.Fields("valor_correcao").Value, "Standard")
                txtValorMulta.Text = Format(rFatura.Fields("valor_multa").Value, "Standard")
                txtValorJuros.Text = Format(rFatura.Fields("valor_juros").Value, "Standard")

                ' Clears the reference section first, so a reference parcel that can't be found
                ' leaves it empty rather than showing the previous one.
                LimparCamposRef()

                'Consultando os dados da Parcela de Referência ...*
                strSQL = "SELECT p.id_fatura, p.id_parcela, p.id_sub_parcela, p.data_vencimento, p.data_pagamento, p.valor_parcela, p.valor_pago, c.codigo_ons, c.razao_social "
                strSQL += "FROM " & strTabelaClientes & " c, faturas f, faturas_det p "
                strSQL += "WHERE c.codigo_ons = f.codigo_ons "
                strSQL += "AND f.id_fatura = p.id_fatura "
                ' The reference ids come from rFatura, which is still open at this point.
                strSQL += "AND p.id_fatura = " & rFatura.Fields("juros_id_fatura_ref").Value & " "
                strSQL += "AND p.id_parcela = " & rFatura.Fields("juros_id_parcela_ref").Value & " "
                strSQL += "AND p.id_sub_parcela = " & rFatura.Fields("juros_id_sub_parcela_ref").Value & " "

                strMsgErro = Consultar(strSQL, rParcelas)

                'Verificando o resultado da consulta de dados ... **
                Select Case strMsgErro
                    Case ""     'Sem erros ... **
                        ' The item uses the same text layout as LocalizarFaturaReferencia, but
                        ' here the status comes from valor_pago > 0 rather than from
                        ' data_pagamento.
                        If rParcelas.RecordCount > 0 Then
                            txtCodigoRef.Text = rParcelas.Fields("id_fatura").Value
                            cbParcelas.Items.Add("Parcela " & Format(rParcelas.Fields("id_parcela").Value, "00") & " / Sub-Parcela: " & rParcelas.Fields("id_sub_parcela").Value & " (" & IIf(rParcelas.Fields("valor_pago").Value > 0, "Pago em atraso", "Em aberto") & ")")
                            ' Selecting the item fires cbParcelas_SelectedIndexChanged, which
                            ' fills the reference dates, values and client from the database.
                            cbParcelas.SelectedIndex = 0
                        Else
                        End If

                    Case "-1"   'Nenhum registro foi encontrado com os dados especificados ... **
                        MsgBox("A parcela de referência desta fatura não foi encontrada!", MsgBoxStyle.Exclamation)

                    Case Else   'Erro na execução da query ... **
                        MsgBox("Ocorreu um erro ao consultar a parcela de referência!", MsgBoxStyle.Exclamation)

                End Select
                If (rParcelas.State And ADODB.ObjectStateEnum.adStateOpen) <> 0 Then rParcelas.Close()

                'Verificando o bloqueio da fatura ... *
                strMsgErro = IsFaturaBloqueada(pIdFatura)
                If strMsgErro.Length > 0 Then
                    MsgBox("A fatura especificada está bloqueada pelo(s) seguite(s) motivo(s):" & vbCrLf & vbCrLf & strMsgErro, MsgBoxStyle.Exclamation)
                    'Desabilitando o botão de Salvar ... **
                    btSalvar.Enabled = False
                Else
                    'Habilitando o botão de Salvar ... **
                    btSalvar.Enabled = True
                End If


            Case "-1"   'Nenhum registro foi encontrado com os dados especificados ... *
                MsgBox("Fatura especificada não encontrada ou não é uma fatura de juros!", MsgBoxStyle.Exclamation)
                ' An invoice not found clears every field, including the code just typed.
                LimparCampos()

            Case Else   'Erro na execução da query ... *
                MsgBox("Ocorreu um erro ao consultar a fatura especificada!", MsgBoxStyle.Exclamation)

        End Select
        If (rFatura.State And ADODB.ObjectStateEnum.adStateOpen) <> 0 Then rFatura.Close()
        txtCodigo.Select()
        txtCodigo.SelectAll()

    End Sub

    ''' <summary>
    ''' Form-level shortcuts go through PerformClick so each runs its button's handler: Ctrl+N new,
    ''' Ctrl+S save, Ctrl+L and F3 search, Esc close.
    ''' </summary>
    Private Sub frmCadastroFaturasJuros_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.Control Then           'Teclas pressionadas em conjunto com o CTRL ... **
            Select Case e.KeyCode
                Case Keys.N     'Ctrl+N ... **
                    e.SuppressKeyPress = True
                    btNovo.PerformClick()

                Case Keys.S     'Ctrl+S ... **
                    e.SuppressKeyPress = True
                    btSalvar.PerformClick()

                Case Keys.L     'Ctrl+L ... **
                    e.SuppressKeyPress = True
                    btLocalizar.PerformClick()

            End Select
        Else                        'Teclas de atalho ... **
            Select Case e.KeyCode
                Case Keys.F3    'F3   ... **
                    e.SuppressKeyPress = True
                    btLocalizar.PerformClick()

                Case Keys.Escape 'ESC ... **
                    e.SuppressKeyPress = True
                    btFechar.PerformClick()

            End Select
        End If
    End Sub

    ''' <summary>
    ''' Reads the taskbar setting from configuration, then puts competence on the first of the
    ''' current month. If that raises dtpCompetencia_ValueChanged, the handler finds the month and
    ''' year equal to the fields' initial values and changes nothing.
    ''' </summary>
    Private Sub frmCadastroFaturasJuros_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Determinando a exibição do formulário na barra de tarefas ... **
        Me.ShowInTaskbar = GetConfig("sistema.forms.showInTaskbar", True, False, 0)

        Me.BringToFront()

        'Selecionando o ano/mês atual no controle de competência ... **
        dtpCompetencia.Value = DateSerial(Now.Year, Now.Month, 1)

    End Sub

    ''' <summary>
    ''' Keystrokes in the total box go through SomenteDouble; SalvarFatura later reads the box with
    ''' CDbl.
    ''' </summary>
    Private Sub txtValor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtValor.KeyPress
        SomenteDouble(e.KeyChar, Me.txtValor, False)
    End Sub
End Class
