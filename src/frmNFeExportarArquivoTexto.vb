' Lists the invoices of a chosen month that qualify for an electronic invoice (NF-e) and exports
' the checked ones as pipe-delimited text records, either as one file per invoice or as one
' combined file. Analisar queries the invoices and decides, per client and invoice type, whether
' an NF-e is due. It can propose the next free NF-e numbers and fills the list view, whose column
' positions the export and the check handler later read back. A successful analysis enables the
' export button and a concession change disables it, so Analisar has to run before
' btExportar_Click. During export, each checked row drives lookups of the company, invoice, client
' and installment rows, whose fields are joined into records shaped by the configured layout
' version and emitter subversion.
Imports FatTransmissão.NET.modPrincipal
Imports FatTransmissão.NET.modDatabase
Imports FatTransmissão.NET.modNFe
Imports ADODB
Imports System.IO

Public Class frmNFeExportarArquivoTexto
    ''' <summary>
    ''' Set while Analisar fills the list. Checking each new row raises lvFaturas_ItemCheck, and
    ''' Analisar already adds every value to the total itself, so without this flag each invoice
    ''' would be counted twice.
    ''' </summary>
    Dim IsAnalisando As Boolean = False
	''' <summary>
	''' Month and year of the competence picker before and after its latest change.
	''' dtpCompetencia_ValueChanged compares these to spot a month that wrapped around while its
	''' year stayed the same.
	''' </summary>
	Dim anoAtual As Integer = Now.Year, anoAnterior As Integer = Now.Year, mesAtual As Integer = Now.Month, mesAnterior As Integer = Now.Month
    ''' <summary>
    ''' Makes stepping the month past December, or back before January, also move the year. Example:
    ''' from December of year Y, stepping the month up gives January of Y. Here mesAnterior is 12
    ''' and the new month is 1, so the value is reset to January of Y+1. That assignment raises this
    ''' handler again, but by then mesAnterior is 1, so no branch fires and the recursion stops.
    ''' Stepping down from January of Y to December of Y is likewise reset to December of Y-1.
    ''' </summary>
    Private Sub dtpCompetencia_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpCompetencia.ValueChanged
        mesAnterior = mesAtual
        mesAtual = dtpCompetencia.Value.Month
		anoAnterior = anoAtual
		anoAtual = dtpCompetencia.Value.Year

		If (dtpCompetencia.Value.Month = 1) And (mesAnterior = 12) Then
			dtpCompetencia.Value = DateSerial(anoAnterior + 1, 1, 1)
		ElseIf (dtpCompetencia.Value.Month = 12) And (mesAnterior = 1) Then
			dtpCompetencia.Value = DateSerial(anoAnterior - 1, 12, 1)
		End If

	End Sub

    ''' <summary>
    ''' Closing raises the FormClosed handler below, which brings the owner forward and disposes
    ''' this form.
    ''' </summary>
    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

	''' <summary>
	''' Builds the export text for the checked invoices. Folder, selection and both date combos are
	''' validated before any database work. Settings are then read once, and each invoice appends
	''' its records in a fixed sequence: A, B, C, C02, C05, E, E02, E05, H, I, M, N, Q, S, W, W23,
	''' X, Y, Y02, Y07, YA and Z. In combined mode, all records gather in one buffer that is written
	''' after the loop. In individual mode, the buffer restarts for each invoice and is written at
	''' the end of that iteration.
	''' </summary>
	Private Sub btExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExportar.Click
		' rs01 holds the company row, rs02 the current invoice, rs03 its client, rsDet the
		' invoice's installment rows and rs04 the bank chosen for the DANFE text.
		Dim strSql As String = "", rs01 As Recordset, rs02 As Recordset, rs03 As Recordset, rsDet As Recordset, rs04 As Recordset,
            bolGerarArquivosIndividuais As Boolean, strCfopDentroEstado As String, strCfopForaEstado As String,
            bolDescricaoProdutoCct As Boolean, bolDescricaoProdutoCci As Boolean, strProdutoUnidade As String,
			strProdutoUnidadeAux As String, strProdutoUnidadeNota As String, strProdutoCodigo As String,
			strMensagemIcms As String, strInformacoesComplementaresGlobal As String,
            strInformacoesComplementaresAvc As String, strInformacoesComplementaresAvulsa As String,
            strInformacoesComplementaresCct As String, strInformacoesComplementaresCci As String,
            strComplementoAdicionalDet As String, strAvisoExibeParcelasInfoDanfe As String, strParcelaInfoDanfe As String,
            strInfoDepositoBancario As String, strRetencaoCofins As String, strRetencaoCsll As String,
            strRetencaoIrrf As String, strRetencaoPis As String, bolNumeracaoAutomatica As Boolean,
            intSerieNFe As Integer, dblPercentualGrossUpPisCofins As Double, aliquotaTotalTributos As Double,
            valorAproximadoTributos As Double, agentesIcms As List(Of IcmsAgente)

		Dim strVersaoNFe As String, strVersaoEmissor As String, dblSubversao As Double,
            intProducao As Integer, strCstIcms As String, strCstIcmsDestIsento As String,
            aliquotaPis As Double, aliquotaPisNota As Double, valorPis As Double,
            aliquotaCofins As Double, aliquotaCofinsNota As Double, valorCofins As Double,
            codigoBarras As String, linhaDigitavel As String

		Dim valorRetencaoCofins As Double, valorRetencaoCsll As Double, valorRetencaoIrrf As Double, valorRetencaoPis As Double,
		totalRetencao As Double, valorLiquidoSemIss As Double, valorLiquido As Double

		' Output buffer for the records. In combined mode it opens with one "NOTAFISCAL|n|" line,
		' where n is the number of checked invoices; in individual mode it is replaced for each
		' invoice.
		Dim strNotasBrutas As String = ""

		' The bank name, agency and account filled here feed only the bank block of the Z record,
		' which is written only when all three are non-empty.
		Dim intTamanhoCodConta As Integer, strContaNome As String, strAgencia As String, strConta As String

		' Fails before anything is read or written, and opens the folder picker so the user can
		' correct the path straight away.
		If Directory.Exists(txtCaminhoTxt.Text) = False Then
            MsgBox("O caminho selecionado não existe ou não é válido." & vbNewLine & vbNewLine &
				"Por favor, selecione um caminho válido.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
			btProcurarPasta.PerformClick()
			Exit Sub
		End If

		If lvFaturas.CheckedItems.Count = 0 Then
            MsgBox("Não existem faturas marcadas para exportação.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
			Exit Sub
		End If

		' Both date combos need a selection, because later the index decides whether the emission
		' and exit dates come from the invoice (index 0) or from the current clock.
		If cbDataEmissao.SelectedIndex < 0 Then
            ShowCenteredMessageBox.ShowMsgBox(Me, "Por favor, selecione uma opção no campo """ & "Data de Emissão" & """!", nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Warning)
			cbDataEmissao.Select()
			cbDataEmissao.DroppedDown = True
			Exit Sub
		End If

		If cbDataSaida.SelectedIndex < 0 Then
            ShowCenteredMessageBox.ShowMsgBox(Me, "Por favor, selecione uma opção no campo """ & "Data de Saída" & """!", nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Warning)
			cbDataSaida.Select()
			cbDataSaida.DroppedDown = True
			Exit Sub
		End If

        ' Chooses between one file per invoice and one combined file; this flag is read again at
        ' the header, at the write inside the loop and at the final write.
        bolGerarArquivosIndividuais = GetConfig("sistema.nfe.gerarArquivosIndividuais", False, True, 0)

		strCfopDentroEstado = GetConfig("sistema.nfe.cfop.dentroEstado", Nothing, False, 0)
		strCfopForaEstado = GetConfig("sistema.nfe.cfop.foraEstado", Nothing, False, 0)
		If strCfopDentroEstado = "" Then
			strCfopDentroEstado = "5949"
			SetConfig("sistema.nfe.cfop.dentroEstado", "String", "5949", "5949", "Outra saída de mercadoria ou prestação de serviço não especificado", 0)
		End If
		If strCfopForaEstado = "" Then
			strCfopForaEstado = "6949"
			SetConfig("sistema.nfe.cfop.foraEstado", "String", "6949", "6949", "Outra saída de mercadoria ou prestação de serviço não especificado", 0)
		End If

        ' The wait form is shown with this form as owner. Every Exit Sub from here on closes it
        ' first.
        Dim frmA As New frmAguarde
        frmA.Show(Me)

		bolNumeracaoAutomatica = GetConfig("sistema.nfe.numeracaoAutomatica", False, True, 0)
		intSerieNFe = GetConfig("sistema.nfe.serieDocumentoFiscal", 0, False, 0)
		strVersaoNFe = GetConfig("sistema.nfe.versao", Nothing, False, 0)
		strVersaoEmissor = GetConfig("sistema.nfe.versaoEmissor", Nothing, False, 0)
		dblSubversao = GetConfig("sistema.nfe.subversao", Nothing, False, 0)
		' Value 1 is treated as production and 2 as homologation. Any other value writes no E
		' record, and dates fall back to the current clock.
		intProducao = GetConfig("sistema.nfe.identificacaoAmbiente", 1, False, 0)
		rs01 = New Recordset
		rs02 = New Recordset
		rs03 = New Recordset
		rsDet = New Recordset
		rs04 = New Recordset
		bolDescricaoProdutoCct = GetConfig("sistema.nfe.descricaoProdutoCctConfig", True, True, 0)
		bolDescricaoProdutoCci = GetConfig("sistema.nfe.descricaoProdutoCciConfig", True, True, 0)
		' Global default unit. A client's own nfe_produto_unidade value overrides it for that
		' client's notes.
		strProdutoUnidade = GetConfig("sistema.nfe.produto.unidade", "UN", True, 1)
		strProdutoUnidadeAux = ""
		strProdutoUnidadeNota = ""
		strProdutoCodigo = GetConfig("sistema.nfe.produto.codBenfFical", "GO890001", True, 1)
		valorRetencaoCofins = 0
		valorRetencaoCsll = 0
		valorRetencaoIrrf = 0
		valorRetencaoPis = 0
		strMensagemIcms = ""
		strInformacoesComplementaresGlobal = GetConfig("sistema.nfe.informacoesComplementares", "", True, 0)
		strInformacoesComplementaresAvc = GetConfig("sistema.nfe.informacoesComplementaresAvc", "", True, 0)
		strInformacoesComplementaresAvulsa = GetConfig("sistema.nfe.informacoesComplementaresAvulsa", "", True, 0)
		strInformacoesComplementaresCct = GetConfig("sistema.nfe.informacoesComplementaresCct", "", True, 0)
		strInformacoesComplementaresCci = GetConfig("sistema.nfe.informacoesComplementaresCci", "", True, 0)
		strComplementoAdicionalDet = ""
		strAvisoExibeParcelasInfoDanfe = ""
		strParcelaInfoDanfe = ""
		strInfoDepositoBancario = ""
		strRetencaoCofins = ""
		strRetencaoCsll = ""
		strRetencaoIrrf = ""
		strRetencaoPis = ""
		strContaNome = ""
		strAgencia = ""
		strConta = ""
		' Default ICMS CST for clients without an agent-specific CST. Recipients marked "ISENTO"
		' use the second setting, which falls back to this same CST when it is unset.
		strCstIcms = GetConfig("sistema.nfe.cstIcms", "040", True, 0)
		strCstIcmsDestIsento = GetConfig("sistema.nfe.cstIcmsDestIsento", strCstIcms, True, 0)
		' PIS and COFINS rates are taken from the newest row of each type, since rows are ordered
		' by id descending, with 0.0 passed as the fallback. They are used only when an invoice's
		' own stored values are not.
		aliquotaPis = GetValorCampoTabela("`aliquota`", "`aliquotas_pis_cofins`", "`tipo` = 'PIS' ORDER BY `id` DESC", 0.0)
		aliquotaPisNota = 0
		valorPis = 0
		aliquotaCofins = GetValorCampoTabela("`aliquota`", "`aliquotas_pis_cofins`", "`tipo` = 'COFINS' ORDER BY `id` DESC", 0.0)
		aliquotaCofinsNota = 0
		valorCofins = 0
		' A positive gross-up percentage inflates the PIS/COFINS base and forces the table rates
		' to be used instead of the invoice's stored ones.
		dblPercentualGrossUpPisCofins = GetConfig("sistema.nfe.percentualGrossUpPisCofins", 0.0, True, 1)
		' Rate used for the approximate-tax amount written in the M record and in the 4.00 W02
		' totals. Zero or negative leaves that amount at zero.
		aliquotaTotalTributos = GetConfig("sistema.nfe.aliquotaTotalAproximadoTributos", 0.0, True, 0)
		valorAproximadoTributos = 0

		' Per-client ICMS settings, matched inside the loop by codigo_ons. The list may be
		' Nothing, which the lookup checks before use.
		agentesIcms = GetAgentesIcms()
		codigoBarras = ""
		linhaDigitavel = ""

		If chkExibirDadosBancariosDanfe.Checked Then
			If cbBancos.SelectedIndex = -1 Then
                MsgBox("Por favor, selecione o banco que será exibido na DANFE!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
				frmA.Close()
				Exit Sub
			End If

			' The bank combo text begins with the ledger account followed by a space (see
			' CarregaBancos), so the first space-separated token gives the account's length.
			' Example: "1.1.02 :: Bank (001) :: ..." gives length 6, and Left takes "1.1.02".
			intTamanhoCodConta = cbBancos.SelectedItem.ToString.Split(" "c)(0).Trim.Length

			strSql = "SELECT * "
			strSql += "FROM `bancos` "
			strSql += "WHERE `conta_contabil` = '" & EscaparSql(Strings.Left(cbBancos.SelectedItem, intTamanhoCodConta)) & "' "

			' The code treats "" as a query that returned rows. Any other result leaves the bank
			' fields empty, so the bank block in the Z record is silently omitted.
			Select Case Consultar(strSql, rs04)
				Case ""
					If rs04.RecordCount > 0 Then
						strContaNome = rs04.Fields("nome").Value & " (" & rs04.Fields("numero").Value & ")"
						strAgencia = rs04.Fields("agencia").Value
						strConta = rs04.Fields("conta").Value & "-" & rs04.Fields("digito_conta").Value
					End If
					rs04.Close()
			End Select
		End If

		' The company row is read once and reused for every invoice, for the emitter records and
		' for the in-state versus out-of-state comparisons.
		strSql = "SELECT * "
		strSql += "FROM empresa "

        Consultar(strSql, rs01)

		If bolGerarArquivosIndividuais = False Then
			strNotasBrutas = "NOTAFISCAL" & "|" & CStr(lvFaturas.CheckedItems.Count) & "|" & vbNewLine
		End If

		' The bar runs from 1 to the number of checked rows and advances once per row, including
		' rows whose invoice query fails.
		pBar.Minimum = 1
		pBar.Maximum = lvFaturas.CheckedItems.Count
		pBar.Value = pBar.Minimum

		' Rows are processed in list order. In combined mode this order also sets the order of
		' notes in the file.
		For intCont As Integer = 0 To (lvFaturas.CheckedItems.Count - 1)

			'Grava o número de NF-e atribuído automaticamente na análise
            If lvFaturas.CheckedItems(intCont).SubItems(5).Text = "S" Then
				'Coluna 5 com valor "S" = "Sim"

				strSql = "UPDATE `faturas` SET "
				' Persists the number proposed during analysis before the invoice is read back, so
				' the id_nfe field read just below already holds it, and the B record for layout
				' 4.00 with automatic numbering uses it. Column 5 holds "S" or "N" only when
				' automatic numbering was on during analysis; otherwise it holds the upper-cased
				' invoice type, which never equals "S", so nothing is updated.
				strSql += "`id_nfe` = " & lvFaturas.CheckedItems(intCont).SubItems(4).Text & ", "
				strSql += "`serie_nfe` = " & CStr(intSerieNFe) & " "
				strSql += "WHERE `id_fatura` = " & lvFaturas.CheckedItems(intCont).Text & " "

                Executar(strSql)
			End If

            ''
            'Localiza dados da Fatura
            ''

            strSql = "SELECT * "
            strSql += "FROM `faturas` "
            strSql += "WHERE `id_fatura` = " & lvFaturas.CheckedItems(intCont).Text & " "

            ' Records are produced only when the invoice query succeeds. Otherwise the row is
            ' skipped without a message, and rs02.Close still runs after the block.
            If Consultar(strSql, rs02) = "" Then

                ''
                'Localiza dados do cliente cadastrado
                ''
                strSql = "SELECT * "
                ' The client row matched by codigo_ons supplies the recipient records, the state
                ' comparison, the unit override, the ICMS agent and the retention rate.
                strSql += "FROM " & strTabelaClientes & " "
                strSql += "WHERE `codigo_ons` = " & rs02.Fields("codigo_ons").Value & " "

                Consultar(strSql, rs03)

                ''
                'Localiza dados do detalhamento da fatura
                ''
                strSql = "SELECT * "
				' Only rows with sub-parcel 1 are read. This recordset is walked twice, once for
				' the Y07 installments and once for the DANFE installment text, which is why it is
				' rewound later.
				strSql += "FROM `faturas_det` "
				strSql += "WHERE `id_fatura` = " & lvFaturas.CheckedItems(intCont).Text & " "
				strSql += "AND `id_sub_parcela` = 1 "

				Consultar(strSql, rsDet)


                'Adicionando o cabeçalho do arquivo
				If bolGerarArquivosIndividuais Then
					' Replacing the buffer instead of appending is what keeps each individual file
					' down to this single invoice, with a header count of 1.
					strNotasBrutas = "NOTAFISCAL" & "|" & CStr(1) & "|" & vbNewLine
				End If
				strNotasBrutas = strNotasBrutas & "A" & "|" & strVersaoNFe & "|" & "NFe" & "|" & vbNewLine

				Dim dtDataEmissao As Date, dtDataEntradaSaida As Date

                ' Only in production can the combos pick the invoice's own emission date; in any
                ' other environment both dates are the current clock. Both are written as midnight
                ' with a fixed -03:00 offset.
                If intProducao = 1 Then
					If cbDataEmissao.SelectedIndex = 0 Then
						dtDataEmissao = CDate(rs02.Fields("data_emissao").Value)
					Else
						dtDataEmissao = Now()
					End If
					If cbDataSaida.SelectedIndex = 0 Then
						dtDataEntradaSaida = CDate(rs02.Fields("data_emissao").Value)
					Else
						dtDataEntradaSaida = Now()
					End If
				Else
					dtDataEmissao = Now()
					dtDataEntradaSaida = Now()
				End If

				' No separator is added around the configured operation text, so any delimiters
				' between the state code, that text and the series must come from the stored
				' setting itself. Layout 3.10 always numbers the note with the invoice id, and the
				' flag after the dates is "1" when company and client share a state and "2"
				' otherwise.
				If strVersaoNFe = "3.10" Then
					strNotasBrutas = strNotasBrutas & _
						"B" & "|" & _
						GetCodUf(CStr(rs01.Fields("uf").Value)) & _
						GetConfig("sistema.nfe.natOp.v3.10", Nothing, False, 0) & _
						intSerieNFe & "|" & _
						rs02.Fields("id_fatura").Value & "|" & _
						Format(dtDataEmissao, "yyyy-MM-dd") & "T00:00:00-03:00" & _
						"|" & Format(dtDataEntradaSaida, "yyyy-MM-dd") & "T00:00:00-03:00" & _
						"|1|" & _
						IIf(rs01.Fields("uf").Value = rs03.Fields("uf").Value, "1", "2") & "|" & _
						GetCodMunicipio(CStr(rs01.Fields("cidade").Value), CStr(rs01.Fields("uf").Value)) & "|1|1||" & _
						intProducao & "|1|0|9|3|" & strVersaoEmissor & "|||" & vbNewLine
				ElseIf strVersaoNFe = "4.00" Then
                    ' From subversion 1.35 the tail "|1|0|9|3|" becomes "|1|0|0|0|3|", which adds
                    ' one field. With automatic numbering, the 4.00 note number is the stored
                    ' id_nfe; otherwise it is the invoice id.
                    If dblSubversao >= 1.35 Then
                        'Subversão do Emissor de NF-e: a partir da 1.35
						strNotasBrutas = strNotasBrutas & _
						"B" & "|" & _
						GetCodUf(CStr(rs01.Fields("uf").Value)) & _
						GetConfig("sistema.nfe.natOp.v4.00", Nothing, False, 0) & _
						intSerieNFe & "|" & _
						IIf(bolNumeracaoAutomatica, rs02.Fields("id_nfe").Value, rs02.Fields("id_fatura").Value) & "|" & _
						Format(dtDataEmissao, "yyyy-MM-dd") & "T00:00:00-03:00" & _
						"|" & Format(dtDataEntradaSaida, "yyyy-MM-dd") & "T00:00:00-03:00" & _
						"|1|" & _
						IIf(rs01.Fields("uf").Value = rs03.Fields("uf").Value, "1", "2") & "|" & _
						GetCodMunicipio(CStr(rs01.Fields("cidade").Value), CStr(rs01.Fields("uf").Value)) & "|1|1||" & _
						intProducao & "|1|0|0|0|3|" & strVersaoEmissor & "|||" & vbNewLine
                    Else
                        'Subversões do Emissor de NF-e anteriores à 1.35
						strNotasBrutas = strNotasBrutas & _
						"B" & "|" & _
						GetCodUf(CStr(rs01.Fields("uf").Value)) & _
						GetConfig("sistema.nfe.natOp.v4.00", Nothing, False, 0) & _
						intSerieNFe & "|" & _
						IIf(bolNumeracaoAutomatica, rs02.Fields("id_nfe").Value, rs02.Fields("id_fatura").Value) & "|" & _
						Format(dtDataEmissao, "yyyy-MM-dd") & "T00:00:00-03:00" & _
						"|" & Format(dtDataEntradaSaida, "yyyy-MM-dd") & "T00:00:00-03:00" & _
						"|1|" & _
						IIf(rs01.Fields("uf").Value = rs03.Fields("uf").Value, "1", "2") & "|" & _
						GetCodMunicipio(CStr(rs01.Fields("cidade").Value), CStr(rs01.Fields("uf").Value)) & "|1|1||" & _
						intProducao & "|1|0|9|3|" & strVersaoEmissor & "|||" & vbNewLine
                    End If
                End If

				'Dados do Emitente
				strNotasBrutas = strNotasBrutas & _
					"C" & "|" & _
					Strings.Left(RemoveSpecialChar(rs01.Fields("razao_social").Value.ToString, True, True), 60) & "||" & _
					GetNumericFromString(rs01.Fields("inscricao_estadual").Value.ToString) & "||" & _
					GetNumericFromString(rs01.Fields("inscricao_municipal").Value.ToString) & "|" & "3512300" & "|" & _
					GetConfig("sistema.nfe.regimeTributario", Nothing, False, 0) & "|" & _
					vbNewLine

				'CNPJ do Emitente
				strNotasBrutas = strNotasBrutas & _
					"C02" & "|" & _
					GetNumericFromString(rs01.Fields("cnpj").Value.ToString) & "|" & _
					vbNewLine

				'Endereço do Emitente
				strNotasBrutas = strNotasBrutas & _
					"C05" & "|" & _
					Strings.Left(RemoveSpecialChar(rs01.Fields("endereco").Value.ToString, True, True), 60) & "|" & _
					IIf(rs01.Fields("numero").Value.ToString = "", "s/n", rs01.Fields("numero").Value.ToString) & "|" & _
					Strings.Left(RemoveSpecialChar(rs01.Fields("complemento").Value.ToString, True, True), 60) & "|" & _
					Strings.Left(RemoveSpecialChar(rs01.Fields("bairro").Value.ToString, True, True), 60) & "|" & _
					rs01.Fields("cod_cidade").Value & "|" & _
					Strings.Left(RemoveSpecialChar(FirstToUpper(rs01.Fields("cidade").Value.ToString), True, True), 60) & "|" & _
					Strings.Left(rs01.Fields("uf").Value.ToString, 2) & "|" & _
					GetNumericFromString(rs01.Fields("cep").Value.ToString) & "|" & _
					"1058" & "|" & _
					"BRASIL" & "|" & _
					Strings.Left(GetNumericFromString(rs01.Fields("fone").Value.ToString), 14) & "|" & _
					vbNewLine

                'Dados do Destinatário (Empresa contratante)
				Select Case intProducao
					Case 1		'Produção
						' Production recipient: the name has special characters removed and is cut
						' to 60 characters. An inscription equal to "ISENTO" writes indicator 2
						' and an empty number; anything else writes 1 and the digits only.
						strNotasBrutas = strNotasBrutas & _
						"E" & "|" & _
						Strings.Left(RemoveSpecialChar(rs03.Fields("razao_social").Value.ToString, True, True), 60) & "|" & _
						IIf(rs03.Fields("inscricao_estadual").Value.ToString = "ISENTO", 2, 1) & "|" & _
						IIf(rs03.Fields("inscricao_estadual").Value.ToString = "ISENTO", "", GetNumericFromString(rs03.Fields("inscricao_estadual").Value.ToString)) & "||||" & _
						vbNewLine
					Case 2		'Homologação - NF-e sem valor fiscal
						' Homologation replaces the recipient name with a fixed marker text, while
						' the inscription fields follow the same rule as production.
						strNotasBrutas = strNotasBrutas & _
						"E" & "|" & _
						"NF-E EMITIDA EM AMBIENTE DE HOMOLOGACAO - SEM VALOR FISCAL" & "|" & _
						IIf(rs03.Fields("inscricao_estadual").Value.ToString = "ISENTO", 2, 1) & "|" & _
						IIf(rs03.Fields("inscricao_estadual").Value.ToString = "ISENTO", "", GetNumericFromString(rs03.Fields("inscricao_estadual").Value.ToString)) & "||||" & _
						vbNewLine
				End Select

				'CNPJ do Destinatário (Empresa contratante)
				strNotasBrutas = strNotasBrutas & _
					"E02" & "|" & _
					GetNumericFromString(rs03.Fields("cnpj").Value.ToString) & "|" & _
					vbNewLine

				'Endereço do Destinatário (Empresa contratante)
				strNotasBrutas = strNotasBrutas & _
					"E05" & "|" & _
					Strings.Left(RemoveSpecialChar(rs03.Fields("endereco").Value.ToString, True, True), 60) & "|" & _
					IIf(rs03.Fields("numero").Value.ToString = "", "s/n", rs03.Fields("numero").Value.ToString) & "|" & _
					Strings.Left(RemoveSpecialChar(rs03.Fields("complemento").Value.ToString, True, True), 60) & "|" & _
					Strings.Left(RemoveSpecialChar(rs03.Fields("bairro").Value.ToString, True, True), 60) & "|" & _
					rs03.Fields("cod_cidade").Value & "|" & _
					Strings.Left(RemoveSpecialChar(FirstToUpper(rs03.Fields("cidade").Value.ToString), True, True), 60) & "|" & _
					Strings.Left(rs03.Fields("uf").Value.ToString, 2) & "|" & _
					GetNumericFromString(rs03.Fields("cep").Value.ToString) & "|" & _
					"1058" & "|" & _
					"BRASIL" & "|" & _
					"" & "|" & _
					vbNewLine

				' Each note carries exactly one item, numbered 1.
				strNotasBrutas = strNotasBrutas & "H|1||" & vbNewLine

                'Descrição do serviço conforme o tipo de fatura
				Dim strDescricaoServico As String = ""
				' The item description comes from a setting keyed by invoice type plus concession
				' id. For CCT and CCI it can come instead from the invoice's history row when the
				' matching option is off. Any other type leaves the description empty.
				Select Case rs02.Fields("tipo_fatura").Value.ToString
					Case "avc" 'AVC
                        strDescricaoServico = GetConfig("sistema.nfe.descricaoServicoFaturaAvc" & rs02.Fields("id_concessao").Value, "", True, 0)
					Case "avulsa" 'Avulsa
                        strDescricaoServico = GetConfig("sistema.nfe.descricaoServicoFaturaAvulsa" & rs02.Fields("id_concessao").Value, "", True, 0)
					Case "cct" 'CCT
                        If bolDescricaoProdutoCct Then
                            strDescricaoServico = GetConfig("sistema.nfe.descricaoServicoFaturaCct" & rs02.Fields("id_concessao").Value, "", True, 0)
                        Else
                            strDescricaoServico = GetValorCampoTabela("`historico`", "`faturas_historico`", "`id_fatura` = " & _
                            rs02.Fields("id_fatura").Value & " AND `tipo_fatura` = '" & rs02.Fields("tipo_fatura").Value.ToString & "' ", "")
                        End If
					Case "cci" 'CCI
                        If bolDescricaoProdutoCci Then
                            strDescricaoServico = GetConfig("sistema.nfe.descricaoServicoFaturaCci" & rs02.Fields("id_concessao").Value, "", True, 0)
                        Else
                            strDescricaoServico = GetValorCampoTabela("`historico`", "`faturas_historico`", "`id_fatura` = " & _
                            rs02.Fields("id_fatura").Value & " AND `tipo_fatura` = '" & rs02.Fields("tipo_fatura").Value.ToString & "' ", "")
                        End If
				End Select


				' A client-specific unit wins over the global one; either way only its first 6
				' characters are written.
				strProdutoUnidadeAux = rs03.Fields("nfe_produto_unidade").Value.ToString
				If String.IsNullOrEmpty(strProdutoUnidadeAux) Then
					strProdutoUnidadeNota = strProdutoUnidade
				Else
					strProdutoUnidadeNota = strProdutoUnidadeAux
				End If

				'Dados do produto
				If strVersaoNFe = "3.10" Then
					' The single item has quantity 1 and unit value equal to the invoice total,
					' written once with 4 decimals and once as the 2-decimal line total, then
					' repeated for the taxable unit. Example: a total of 1500 gives
					' "1.0000|1500.0000|1500.00". The description is cut to 120 characters before
					' special characters are removed.
					strNotasBrutas = strNotasBrutas & _
						"I" & "|" & _
						"1" & "||" & RemoveSpecialChar(Strings.Left(strDescricaoServico, 120), True, True) & "|" & _
						"27160000" & "||" & _
						IIf(rs01.Fields("uf").Value = rs03.Fields("uf").Value, strCfopDentroEstado, strCfopForaEstado) & "|" & _
						Strings.Left(strProdutoUnidadeNota, 6) & "|" & _
						FormatValorNFe(1, 4) & "|" & _
						FormatValorNFe(rs02.Fields("valor_total").Value, 4) & "|" & _
						FormatValorNFe(rs02.Fields("valor_total").Value, 2) & "||" & _
						Strings.Left(strProdutoUnidadeNota, 6) & "|" & _
						FormatValorNFe(1, 4) & "|" & _
						FormatValorNFe(rs02.Fields("valor_total").Value, 4) & _
						"|||||1||||" & _
						vbNewLine

                ElseIf strVersaoNFe = "4.00" Then
                    ' Subversion 1.34 and later adds the barcode field after each "SEM GTIN" and
                    ' ends the record with the configured product code. Earlier subversions omit
                    ' both.
                    If dblSubversao >= 1.34 Then
						' Barcode data is fetched from the invoice's bank slip only when this
						' setting is on; otherwise codigoBarras stays empty.
						If GetConfig("sistema.nfe.informarCodBarras", Nothing, False, 0) = True Then
							codigoBarras = GetValorCampoTabela("cod_barras", "boletos", "id_fatura=" & rs02.Fields("id_fatura").Value, "")
							linhaDigitavel = GetValorCampoTabela("linha_digitavel", "boletos", "id_fatura=" & rs02.Fields("id_fatura").Value, "")
						End If

						strNotasBrutas = strNotasBrutas & _
						"I" & "|" & _
						"1" & "|" & _
						"SEM GTIN" & "|" & _
						codigoBarras & "|" & _
						RemoveSpecialChar(Strings.Left(strDescricaoServico, 120), True, True) & "|" & _
						"27160000" & "||" & _
						IIf(rs01.Fields("uf").Value = rs03.Fields("uf").Value, strCfopDentroEstado, strCfopForaEstado) & "|" & _
						Strings.Left(strProdutoUnidadeNota, 6) & "|" & _
						FormatValorNFe(1, 4) & "|" & _
						FormatValorNFe(rs02.Fields("valor_total").Value, 4) & "|" & _
						FormatValorNFe(rs02.Fields("valor_total").Value, 2) & "|" & _
						"SEM GTIN" & "|" & _
						codigoBarras & "|" & _
						Strings.Left(strProdutoUnidadeNota, 6) & "|" & _
						FormatValorNFe(1, 4) & "|" & _
						FormatValorNFe(rs02.Fields("valor_total").Value, 4) & _
						"|||||1||||||" & strProdutoCodigo & "|" & vbNewLine
                    Else
						strNotasBrutas = strNotasBrutas & _
						"I" & "|" & _
						"1" & "|" & _
						"SEM GTIN" & "|" & _
						RemoveSpecialChar(Strings.Left(strDescricaoServico, 120), True, True) & "|" & _
						"27160000" & "||" & _
						IIf(rs01.Fields("uf").Value = rs03.Fields("uf").Value, strCfopDentroEstado, strCfopForaEstado) & "|" & _
						Strings.Left(strProdutoUnidadeNota, 6) & "|" & _
						FormatValorNFe(1, 4) & "|" & _
						FormatValorNFe(rs02.Fields("valor_total").Value, 4) & "|" & _
						FormatValorNFe(rs02.Fields("valor_total").Value, 2) & "|" & _
						"SEM GTIN" & "|" & _
						Strings.Left(strProdutoUnidadeNota, 6) & "|" & _
						FormatValorNFe(1, 4) & "|" & _
						FormatValorNFe(rs02.Fields("valor_total").Value, 4) & _
						"|||||1|||||||" & _
						vbNewLine
                    End If
                End If

				' Example: a total of 1000 with a rate of 13.45 gives 134.50. That amount also
				' appears in the 4.00 W02 totals.
				If aliquotaTotalTributos > 0 Then
					valorAproximadoTributos = rs02.Fields("valor_total").Value * aliquotaTotalTributos / 100
				Else
					valorAproximadoTributos = 0
				End If

				If valorAproximadoTributos > 0 Then
					strNotasBrutas = strNotasBrutas & "M" & "|" & FormatValorNFe(valorAproximadoTributos, 2) & "|" & vbNewLine
				Else
					strNotasBrutas = strNotasBrutas & "M" & "||" & vbNewLine
				End If

				' Opens the ICMS group. Which detail line follows depends on the client's agent
				' settings and the configured CST.
				strNotasBrutas = strNotasBrutas & "N|" & vbNewLine

				'CST do ICMS
				Dim strIcmsCst As String = "", icmsAgente As IcmsAgente = Nothing
                ' Agent settings take priority. An agent found with an empty CST still falls
                ' through to the configured-CST branch, and then base and ICMS stay 0.
                If agentesIcms IsNot Nothing Then icmsAgente = agentesIcms.Find(Function(p) p.codigoOns = rs03.Fields("codigo_ons").Value)
				If icmsAgente IsNot Nothing Then strIcmsCst = icmsAgente.nfeIcmsCst

				Dim valorBaseIcms As Double = 0, valorIcms As Double = 0

				' Without an agent CST, the 3-character CST is split into its first character and
				' last two characters, e.g. "040" gives "0|40". With one, an N02 line carries
				' base, rate and tax.
				If strIcmsCst = "" Then
					If rs03.Fields("inscricao_estadual").Value.ToString = "ISENTO" Then
						'Destinatário isento de inscrição estadual
						strNotasBrutas = strNotasBrutas & _
							"N06" & "|" & _
							Strings.Left(strCstIcmsDestIsento, 1) & "|" & _
							Strings.Right(strCstIcmsDestIsento, 2) & _
							"|||" & _
							vbNewLine
					Else
						' CSTs other than the listed ones write nothing after the "N|" line.
						Select Case strCstIcms
							Case "040", "041", "050"
								strNotasBrutas = strNotasBrutas & _
									"N06" & "|" & _
									Strings.Left(strCstIcms, 1) & "|" & _
									Strings.Right(strCstIcms, 2) & _
									"|||" & _
									vbNewLine
                            ' CST 051 writes its N07 line only for layout 4.00; under other
                            ' versions the group stays empty.
                            Case "051" 'Diferimento
                                If strVersaoNFe <> "4.00" Then
                                    Exit Select
                                End If
                                strNotasBrutas = strNotasBrutas & _
                                    "N07" & "|" & _
                                    Strings.Left(strCstIcms, 1) & "|" & _
                                    Strings.Right(strCstIcms, 2) & _
                                    "|3|100||||||||||" & _
                                    vbNewLine
						End Select
					End If
				Else
					'ICMS configurado para o agente
					valorBaseIcms = rs02.Fields("valor_total").Value
					' The base is the full invoice total. Example: 1000 at 18% gives 180.00. Both
					' values remain 0 on the other branches, since they are reset for each
					' invoice, and they feed the 4.00 W02 totals.
					valorIcms = valorBaseIcms * icmsAgente.nfeIcmsPIcms / 100

					strNotasBrutas = strNotasBrutas & _
						"N02" & "|" & _
						CStr(icmsAgente.nfeIcmsOrig) & "|" & _
						icmsAgente.nfeIcmsCst & "|" & _
						CStr(icmsAgente.nfeIcmsModBc) & "|" & _
						FormatValorNFe(valorBaseIcms, 2) & "|" & _
						FormatValorNFe(icmsAgente.nfeIcmsPIcms, 4) & "|" & _
						FormatValorNFe(valorIcms, 2) & "|||" & _
						vbNewLine
				End If

                'Seção de PIS e COFINS
                valorLiquidoSemIss = rs02.Fields("valor_total").Value
                'Gross-up de PIS/COFINS
				If dblPercentualGrossUpPisCofins > 0 Then valorLiquidoSemIss = valorLiquidoSemIss / (100 - dblPercentualGrossUpPisCofins) * 100

				' The base here is valor_total, grossed up when a percentage is set: base = total
				' / (100 - p) * 100. Example: 1000 with p = 9.25 gives 1101.93, so PIS at 1.65% is
				' 18.18 and COFINS at 7.6% is 83.75. The table rates apply when the invoice is
				' flagged "N" or when gross-up is active; otherwise the invoice's stored rates and
				' values are copied, while the written base is still this value.
				If rs02.Fields("flag_pis_cofins").Value.ToString = "N" Or dblPercentualGrossUpPisCofins > 0 Then
					aliquotaPisNota = aliquotaPis
					valorPis = valorLiquidoSemIss * aliquotaPisNota / 100
					aliquotaCofinsNota = aliquotaCofins
					valorCofins = valorLiquidoSemIss * aliquotaCofinsNota / 100
				Else
					aliquotaPisNota = rs02.Fields("aliquota_pis").Value
					valorPis = rs02.Fields("valor_pis").Value
					aliquotaCofinsNota = rs02.Fields("aliquota_cofins").Value
					valorCofins = rs02.Fields("valor_cofins").Value
				End If

				'PIS
				strNotasBrutas = strNotasBrutas & "Q|" & vbNewLine

				' A positive PIS writes Q02 with base, rate and value; zero writes Q04 with code
				' "07". A negative value writes neither line.
				If valorPis > 0 Then
					strNotasBrutas = strNotasBrutas & _
					"Q02" & "|" & _
					"01" & "|" & _
					FormatValorNFe(valorLiquidoSemIss, 2) & "|" & _
					FormatValorNFe(aliquotaPisNota, 4) & "|" & _
					FormatValorNFe(valorPis, 2) & "|" & vbNewLine
				End If

				If valorPis = 0 Then
					strNotasBrutas = strNotasBrutas & _
					"Q04" & "|" & _
					"07" & "|" & vbNewLine
				End If

				' COFINS follows the same rule as PIS: S02 when positive, S04 "07" when zero,
				' nothing when negative.
				strNotasBrutas = strNotasBrutas & "S|" & vbNewLine

                'COFINS
				If valorCofins > 0 Then
					strNotasBrutas = strNotasBrutas & _
					"S02" & "|" & _
					"01" & "|" & _
					FormatValorNFe(valorLiquidoSemIss, 2) & "|" & _
					FormatValorNFe(aliquotaCofinsNota, 4) & "|" & _
					FormatValorNFe(valorCofins, 2) & "|" & vbNewLine
				End If

				If valorCofins = 0 Then
					strNotasBrutas = strNotasBrutas & _
					"S04" & "|" & _
					"07" & "|" & vbNewLine
				End If

                'Totalizador de cálculo
                strNotasBrutas = strNotasBrutas & "W|" & vbNewLine
                ' Layout 3.10 totals: zeros except for the product total, PIS, COFINS and the note
                ' total, which all come from this invoice.
                If strVersaoNFe = "3.10" Then
                    strNotasBrutas = strNotasBrutas & _
                    "W02" & "|" & _
                    "0.00" & "|" & _
                    "0.00" & "|" & _
                    "0.00" & "|" & _
                    "0.00" & "|" & _
                    "0.00" & "|" & _
                    FormatValorNFe(rs02.Fields("valor_total").Value, 2) & "|" & _
                    "0.00" & "|" & _
                    "0.00" & "|" & _
                    "0.00" & "|" & _
                    "0.00" & "|" & _
                    "0.00" & "|" & _
                    FormatValorNFe(valorPis, 2) & "|" & _
                    FormatValorNFe(valorCofins, 2) & "|" & _
                    "0.00" & "|" & _
                    FormatValorNFe(rs02.Fields("valor_total").Value, 2) & "||" & _
                    vbNewLine
                ElseIf strVersaoNFe = "4.00" Then
                    ' Layout 4.00 totals add the ICMS base and value from the N group and the
                    ' approximate-tax amount from the M record.
                    strNotasBrutas = strNotasBrutas & _
                    "W02" & "|" & _
                    FormatValorNFe(valorBaseIcms, 2) & "|" & _
                    FormatValorNFe(valorIcms, 2) & "|" & _
                    "0.00" & "|" & _
                    "0.00" & "|" & _
                    "0.00" & "|" & _
                    "0.00" & "|" & _
                    "0.00" & "|" & _
                    "0.00" & "|" & _
                    FormatValorNFe(rs02.Fields("valor_total").Value, 2) & "|" & _
                    "0.00" & "|" & _
                    "0.00" & "|" & _
                    "0.00" & "|" & _
                    "0.00" & "|" & _
                    "0.00" & "|" & _
                    "0.00" & "|" & _
                    FormatValorNFe(valorPis, 2) & "|" & _
                    FormatValorNFe(valorCofins, 2) & "|" & _
                    "0.00" & "|" & _
                    FormatValorNFe(rs02.Fields("valor_total").Value, 2) & "|" & _
                    FormatValorNFe(valorAproximadoTributos, 2) & "|" & _
                    vbNewLine
                End If

                ' These three fixed-zero lines exist only in layout 4.00.
                If strVersaoNFe = "4.00" Then
                    strNotasBrutas = strNotasBrutas & "W04c|0.00|" & vbNewLine
                End If

                If strVersaoNFe = "4.00" Then
                    strNotasBrutas = strNotasBrutas & "W04e|0.00|" & vbNewLine
                End If

                If strVersaoNFe = "4.00" Then
                    strNotasBrutas = strNotasBrutas & "W04g|0.00|" & vbNewLine
                End If

                'Retenções
                If rs03.Fields("aliquota_retencao").Value <> 0 Then
                    ' Retentions apply when the client's retention rate is non-zero. The IRRF
                    ' calculation gets False when that rate is exactly 5.85 and True otherwise,
                    ' which selects the alternative IRRF rate. W23 carries PIS, COFINS, CSLL and
                    ' IRRF; when the rate is zero the four values are reset so the previous
                    ' invoice's amounts do not carry over.
                    valorRetencaoCofins = GetValorRetencaoCofins(rs02.Fields("valor_total").Value)
                    valorRetencaoCsll = GetValorRetencaoCsll(rs02.Fields("valor_total").Value)
                    valorRetencaoIrrf = GetValorRetencaoIrrf(rs02.Fields("valor_total").Value, IIf(rs03.Fields("aliquota_retencao").Value = 5.85, False, True))
                    valorRetencaoPis = GetValorRetencaoPis(rs02.Fields("valor_total").Value)

                    strNotasBrutas = strNotasBrutas & _
                    "W23" & "|" & _
                    FormatValorNFe(valorRetencaoPis, 2) & "|" & _
                    FormatValorNFe(valorRetencaoCofins, 2) & "|" & _
                    FormatValorNFe(valorRetencaoCsll, 2) & "||" & _
                    FormatValorNFe(valorRetencaoIrrf, 2) & "|||" & vbNewLine
                Else
                    valorRetencaoCofins = 0
                    valorRetencaoCsll = 0
                    valorRetencaoIrrf = 0
                    valorRetencaoPis = 0
                End If

                totalRetencao = valorRetencaoCofins + valorRetencaoCsll + valorRetencaoIrrf + valorRetencaoPis

                ''
				'Dados do Transportador
                ''
				strNotasBrutas = strNotasBrutas & "X|9|" & vbNewLine

                ''
                'Dados da Cobrança
                ''
                strNotasBrutas = strNotasBrutas & "Y|" & vbNewLine

                ' Net value = total minus the retention sum. Y02 shows the invoice id, the gross
                ' total, the deduction and this net, and the installments below split this net.
                valorLiquido = rs02.Fields("valor_total").Value - totalRetencao
                strNotasBrutas = strNotasBrutas & _
                    "Y02" & "|" & _
                    rs02.Fields("id_fatura").Value & "|" & _
                    FormatValorNFe(rs02.Fields("valor_total").Value, 2) & "|" & _
                    FormatValorNFe(totalRetencao, 2) & "|" & _
                    FormatValorNFe(valorLiquido, 2) & "|" & _
                    vbNewLine

				' When installment export is on, the net value is spread over the installment
				' rows. This walk leaves rsDet at EOF, which is why it is rewound later.
				If chkExportarParcelas.Checked Then

					Dim dblValorSomaParc As Double = 0, dblValorParc As Double = 0

					Do Until rsDet.EOF
                        ' Each installment is rounded to cents. Example: a net of 1000 over 3 rows
                        ' gives 333.33 each; after the third row the sum is 999.99, so the last
                        ' one gets the remaining 0.01 and becomes 333.34.
                        dblValorParc = Math.Round(valorLiquido / rsDet.RecordCount, 2)
						dblValorSomaParc += dblValorParc

						' AbsolutePosition is 1-based, so it equals RecordCount only on the last
						' row, which takes the rounding remainder.
						If (rsDet.AbsolutePosition = rsDet.RecordCount) Then
                            dblValorParc += valorLiquido - dblValorSomaParc
						End If

						strNotasBrutas = strNotasBrutas & _
						"Y07" & "|" & _
						Format(rsDet.Fields("id_parcela").Value, "000") & "|" & _
						Format(rsDet.Fields("data_vencimento").Value, "yyyy-MM-dd") & "|" & _
						FormatValorNFe(dblValorParc, 2) & "|" & _
						vbNewLine
						rsDet.MoveNext()
					Loop
				End If

				' The payment group exists only in layout 4.00. It always shows the gross total,
				' and its first field depends on the subversion: "0" from 1.34, empty from 1.32,
				' and otherwise the older form with a fixed "99" code.
				If strVersaoNFe = "4.00" Then
					strNotasBrutas = strNotasBrutas & "YA" & "|" & vbNewLine

					If dblSubversao >= 1.34 Then
						strNotasBrutas = strNotasBrutas & _
						"YA01" & "|" & _
                        "0" & "|" & _
						GetConfig("sistema.nfe.tipoPagamento", Nothing, False, 0) & "|" & _
						FormatValorNFe(rs02.Fields("valor_total").Value, 2) & "|" & _
						vbNewLine
					ElseIf dblSubversao >= 1.32 Then
						strNotasBrutas = strNotasBrutas & _
						"YA01" & "|" & _
						"" & "|" & _
						GetConfig("sistema.nfe.tipoPagamento", Nothing, False, 0) & "|" & _
						FormatValorNFe(rs02.Fields("valor_total").Value, 2) & "|" & _
						vbNewLine
					Else
						'Formato antigo
						strNotasBrutas = strNotasBrutas & _
						"YA01" & "||" & "99" & "|" & _
						FormatValorNFe(rs02.Fields("valor_total").Value, 2) & "|" & _
						vbNewLine
					End If
				End If

				'Seção de dados adicionais do documento/nota fiscal eletrônica
				If rs01.Fields("uf").Value = rs03.Fields("uf").Value Then
					'Dentro do estado
					strMensagemIcms = LocalizaCampoDescricao(GetConfig("sistema.nfe.mensagemIcmsDentroEstado", Nothing, False, 0), rs02)
				Else
					'Fora do estado
					strMensagemIcms = LocalizaCampoDescricao(GetConfig("sistema.nfe.mensagemIcmsForaEstado", Nothing, False, 0), rs02)
				End If

				strComplementoAdicionalDet = ""
				'Informar as retenções no campo 'Dados Adicionais/Informações Complementares de Interesse do Contribuinte' da DANFe.
                If rs03.Fields("aliquota_retencao").Value > 0 Then
					' The DANFE text recomputes each retention from the total instead of reusing
					' the W23 values, and shows the configured percentages next to them. It is
					' built only for a rate above zero, whereas W23 is written for any non-zero
					' rate.
					strRetencaoCofins = "COFINS (" & GetConfig("aliquota.retencao.cofins", Nothing, False, 0) & "%)" & " = R$ " & _
                        Format(GetValorRetencaoCofins(rs02.Fields("valor_total").Value), "Standard")
					strRetencaoCsll = "CSLL (" & GetConfig("aliquota.retencao.csll", Nothing, False, 0) & "%)" & " = R$ " & _
                        Format(GetValorRetencaoCsll(rs02.Fields("valor_total").Value), "Standard")
                    strRetencaoIrrf = "IRRF (" & IIf(rs03.Fields("aliquota_retencao").Value = 5.85, GetConfig("aliquota.retencao.irrf", Nothing, False, 0), GetConfig("aliquota.retencao.irrfDif", Nothing, False, 0)) & "%)" & _
                        " = R$ " & Format(GetValorRetencaoIrrf(rs02.Fields("valor_total").Value, IIf(rs03.Fields("aliquota_retencao").Value = 5.85, False, True)), "Standard")
					strRetencaoPis = "PIS (" & GetConfig("aliquota.retencao.pis", Nothing, False, 0) & "%)" & " = R$ " & _
                        Format(GetValorRetencaoPis(rs02.Fields("valor_total").Value), "Standard")

					strComplementoAdicionalDet = "[RETENCAO: "
					strComplementoAdicionalDet = strComplementoAdicionalDet & _
						strRetencaoCofins & " :: " & strRetencaoCsll & " :: " & strRetencaoIrrf & " :: " & strRetencaoPis & _
					"] "
				End If

				'Parcelas da fatura no campo 'Dados Adicionais/Informações Complementares de Interesse do Contribuinte' da DANFe.
                If chkExibirParcelasDanfe.Checked Then
                    ' The installment text is rebuilt from scratch for each invoice, and the
                    ' recordset must be rewound because the Y07 walk may have left it at EOF.
                    strAvisoExibeParcelasInfoDanfe = ""
                    Try
                        rsDet.MoveFirst()
                    Catch
                        ' A failed rewind ends the whole export. In combined mode nothing is
                        ' written; in individual mode, files already written stay, and NF-e
                        ' numbers already saved stay saved.
                        ShowCenteredMessageBox.ShowMsgBox(Me, "Problemas no processo! Favor informar ao helpdesk@suporte.example, a fatura: " & Format(rs02.Fields("id_fatura").Value, "000000"), nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        frmA.Close()
                        Exit Sub
                    End Try
                    Do Until rsDet.EOF
                        ' Example: invoice 123, installment 2, sub-parcel 1 gives "[Fatura:
                        ' 000123-02-1 :: Vencto: dd/MM/yyyy :: Valor: ...]". The value is the
                        ' installment minus the client's total retention on it.
                        strParcelaInfoDanfe = "[Fatura: " & Format(rs02.Fields("id_fatura").Value, "000000") & "-" & _
                                            Format(rsDet.Fields("id_parcela").Value, "00") & "-" & rsDet.Fields("id_sub_parcela").Value & _
                                            " :: Vencto: " & Format(rsDet.Fields("data_vencimento").Value, "dd/MM/yyyy") & " :: Valor: " & _
                                            Format((rsDet.Fields("valor_parcela").Value - GetValorRetencaoTotal(rsDet.Fields("valor_parcela").Value, rs03.Fields("codigo_ons").Value)), "Standard") & "] "
                        strAvisoExibeParcelasInfoDanfe = strAvisoExibeParcelasInfoDanfe & strParcelaInfoDanfe
                        rsDet.MoveNext()
                    Loop
				End If

				'Mensagem
				Dim strInformacoesComplementares As String = ""

				' The global text is wrapped in brackets, and [codigo_ons_usuaria] is replaced
				' with the invoice's client code.
				If Len(Trim(strInformacoesComplementaresGlobal)) <> 0 Then
					strInformacoesComplementares = "[" & Trim(strInformacoesComplementaresGlobal) & "] "
					strInformacoesComplementares = Replace(strInformacoesComplementares, "[codigo_ons_usuaria]", CStr(rs02.Fields("codigo_ons").Value))
				End If


				'Seção de configuração personalizada 
                Select Case rs02.Fields("tipo_fatura").Value.ToString
                    ' Only the AVC text supports placeholders: number, date, two-digit month and
                    ' year of the invoice. The other types' texts are appended exactly as
                    ' configured.
                    Case "avc"
						'AVC
						If Trim(strInformacoesComplementaresAvc) <> "" Then
							Dim strInfoAvc As String = strInformacoesComplementaresAvc
							strInfoAvc = Replace(strInfoAvc, "[avc_numero]", CStr(rs02.Fields("avc_numero").Value))
							strInfoAvc = Replace(strInfoAvc, "[avc_data]", CStr(rs02.Fields("avc_data").Value))
							strInfoAvc = Replace(strInfoAvc, "[mes_fatura]", Format(rs02.Fields("mes_fatura").Value, "00"))
							strInfoAvc = Replace(strInfoAvc, "[ano_fatura]", CStr(rs02.Fields("ano_fatura").Value))
							strInformacoesComplementares = strInformacoesComplementares & "[" & strInfoAvc & "] "
						End If
                    Case "avulsa"
						'Avulsa
                        If Trim(strInformacoesComplementaresAvulsa) <> "" Then strInformacoesComplementares = strInformacoesComplementares & "[" & strInformacoesComplementaresAvulsa & "] "
					Case "cct"
						'CCT
                        If Trim(strInformacoesComplementaresCct) <> "" Then strInformacoesComplementares = strInformacoesComplementares & "[" & strInformacoesComplementaresCct & "] "
					Case "cci"
						'CCI
                        If Trim(strInformacoesComplementaresCci) <> "" Then strInformacoesComplementares = strInformacoesComplementares & "[" & strInformacoesComplementaresCci & "] "
				End Select


                ''
                'Informações de Pagamentos
                ''
				strInfoDepositoBancario = ""
				' The Z record joins, in this order, the retention block, installment text, bank
				' block and complementary texts into one field, after the ICMS message chosen by
				' whether the two states match.
				If chkExibirDadosBancariosDanfe.Checked And strContaNome <> "" And strAgencia <> "" And strConta <> "" Then strInfoDepositoBancario = "[DADOS BANCÁRIOS :: " & strContaNome & _
				" :: Agência: " & strAgencia & " :: Conta Corrente: " & strConta & "] "

				'Seção de Informações Adicionais do Contribuinte e do Fisco
				strNotasBrutas = strNotasBrutas & "Z|" & RemoveSpecialChar(strMensagemIcms, True, False) & "|" & RemoveSpecialChar(strComplementoAdicionalDet & strAvisoExibeParcelasInfoDanfe & strInfoDepositoBancario & strInformacoesComplementares, True, False) & "|" & vbNewLine

				' File name example: series 1 and NF-e number 123 give "..._55_001_000000123.txt".
				' The number comes from list column 4, which holds the NF-e number, or the invoice
				' id when numbering is not automatic.
				If bolGerarArquivosIndividuais Then
					Dim strTxt As String = ""
					strTxt = strTxt & "55" & "_"
                    strTxt = strTxt & Format(intSerieNFe, "000") & "_"
                    strTxt = strTxt & Format(Convert.ToInt32(Me.lvFaturas.CheckedItems(intCont).SubItems(4).Text), "000000000")
                    ' Files are grouped in a "yyyy-MM" subfolder named after the invoice's
                    ' competence year and month, not after the chosen picker date.
                    Dim strDiretorioDestinoNFe As String = txtCaminhoTxt.Text & "\" & _
                    Format(rs02.Fields("ano_fatura").Value, "0000") & "-" & Format(rs02.Fields("mes_fatura").Value, "00")
					If Not Directory.Exists(strDiretorioDestinoNFe) Then Directory.CreateDirectory(strDiretorioDestinoNFe)
					' WriteAllText replaces any file with the same name. This write is outside the
					' final Try, so an I/O error here ends the handler unhandled.
					File.WriteAllText(strDiretorioDestinoNFe & "\" & _
					 "NF-e_" & UCase(strNomeEmpresa) & "_" & _
					strTxt & _
					 ".txt", strNotasBrutas)
				End If

                ' Client and installment recordsets are opened only on the successful-invoice
                ' path, so they are closed only there.
                rs03.Close()
                rsDet.Close()
			End If

            rs02.Close()
            pBar.PerformStep()
            ' Lets the progress bar repaint and keeps the window responsive during long exports.
            Windows.Forms.Application.DoEvents()
		Next

		If rs01.State = ObjectStateEnum.adStateOpen Then rs01.Close()

		frmA.Close()

		' Only the combined-file write and the registry save are guarded here. Any exception shows
		' the same file-in-use message, and the folder is remembered only after a successful
		' write.
		Try
			If bolGerarArquivosIndividuais Then
                ShowCenteredMessageBox.ShowMsgBox(Me, "Arquivos exportados com sucesso!", nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Information)
			Else
				' The file name carries a timestamp to the second, so two combined exports within
				' the same second append to one file.
				File.AppendAllText(txtCaminhoTxt.Text & "\" & _
				"NF-e_" & UCase(strNomeEmpresa) & "_" & _
				Format(Now, "yyMMdd_HHmmss") & _
				".txt", strNotasBrutas)
                ShowCenteredMessageBox.ShowMsgBox(Me, "Arquivo exportado com sucesso!", nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Information)
			End If

			pBar.Value = pBar.Minimum

			' The export folder is remembered per database; the value name ends with the database
			' name from its sixth character on, first letter upper-cased, and Load reads the same
			' value back.
			My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\New Service System\" & nomeSistema, "CaminhoNFe" & modPrincipal.FirstToUpper(Mid(mySqlDataBase, 6)), txtCaminhoTxt.Text)
		Catch ex As Exception
            ShowCenteredMessageBox.ShowMsgBox(Me, "O sistema não pode gravar o arquivo pois ele está sendo usado por outro programa.", nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Error)
		End Try
	End Sub

	''' <summary>
	''' The dialog opens at the current path when that folder still exists; cancelling keeps the old
	''' text.
	''' </summary>
	Private Sub btProcurarPasta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btProcurarPasta.Click
		If txtCaminhoTxt.Text <> "" Then
			If Directory.Exists(txtCaminhoTxt.Text) = True Then
				dialogCaminhoTxt.SelectedPath = txtCaminhoTxt.Text
			End If
		End If

		If dialogCaminhoTxt.ShowDialog() = Windows.Forms.DialogResult.OK Then
			txtCaminhoTxt.Text = dialogCaminhoTxt.SelectedPath
		End If
	End Sub

	Private Sub btAnalisar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAnalisar.Click
		Analisar(False)
	End Sub
    ''' <summary>
    ''' Relies on the form having been opened with an owner, because Owner is used without a check
    ''' before the form is disposed.
    ''' </summary>
    Private Sub frmExportarNFe_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        'Traz o formulário de origem para a frente ao fechar este formulário.
        Me.Owner.BringToFront()
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Escape closes the form through the close button. Control combinations fall into an empty
    ''' case and do nothing.
    ''' </summary>
    Private Sub frmExportarNFe_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.Control Then
            Select Case e.KeyCode
                Case Else
            End Select
        Else
            Select Case e.KeyCode
                Case Keys.Escape
                    e.SuppressKeyPress = True
                    btFechar.PerformClick()
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Restores the saved options, fills the concession and bank combos, and sets the competence to
    ''' the previous month.
    ''' </summary>
    Private Sub frmExportarNFe_Load(sender As Object, e As EventArgs) Handles MyBase.Load
		Dim intDataEmissao As Integer, intDataSaida As Integer

		Me.ShowInTaskbar = GetConfig("sistema.forms.showInTaskbar", True, False, 0)

		Me.BringToFront()
		FillComboConcessoes(cbContratoConcessao, True)
		CarregaBancos()
		' DateSerial turns month 0 into December of the previous year. In that case the
		' ValueChanged handler resets the picker to that same December, so the value does not
		' change.
		dtpCompetencia.Value = DateSerial(Now.Year, Now.Month - 1, 1)

		' Reads the folder saved by the last successful export for this database, with an empty
		' text as the default.
		txtCaminhoTxt.Text = CStr(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\New Service System\" & nomeSistema, "CaminhoNFe" & modPrincipal.FirstToUpper(Mid(mySqlDataBase, 6)), ""))

        ' Setting Checked to a different value raises the CheckedChanged handlers, which write the
        ' same value straight back to configuration.
        chkExibirParcelasDanfe.Checked = GetConfig("sistema.nfe.exibirParcelasDanfe", False, False, 0)
		chkExibirDadosBancariosDanfe.Checked = GetConfig("sistema.nfe.exibirDadosBancariosDanfe", False, False, 0)
		chkExportarParcelas.Checked = GetConfig("sistema.nfe.exportarParcelas", True, False, 0)

		cbBancos.Enabled = chkExibirDadosBancariosDanfe.Checked

		intDataEmissao = 0
        ' A combo's index changes only when its setting exists; otherwise the combo stays
        ' unselected, and the export refuses to run until the user picks an option.
        If ConfigExists("sistema.nfe.dataEmissao", intDataEmissao) Then cbDataEmissao.SelectedIndex = intDataEmissao

		intDataSaida = 0
        If ConfigExists("sistema.nfe.dataSaida", intDataSaida) Then cbDataSaida.SelectedIndex = intDataSaida

    End Sub
    ''' <summary>
    ''' Fills the invoice list for the picked competence. With somenteSemIdNFe set, it lists only
    ''' invoices that have no NF-e number yet. Rows get checked and summed, and the outcome of the
    ''' query decides whether export is enabled.
    ''' </summary>
    Public Sub Analisar(somenteSemIdNFe As Boolean)

        Dim frmA As New frmAguarde
        frmA.Show(Me)

        ' The flag is cleared on every exit path below, including the numbering-error exit.
        IsAnalisando = True    'evita o recálculo do valor total enquanto a lista é preenchida.
        Dim strSql As String = "", strErro As String = ""
        Dim rs01 As New Recordset
        Dim bolNumeracaoAutomatica As Boolean = GetConfig("sistema.nfe.numeracaoAutomatica", False, True, 0),
            intNumeracaoInicial As Integer = GetConfig("sistema.nfe.numeracaoInicial", 1, True, 0)

        Dim dblPercentualGrossUpPisCofins As Double = GetConfig("sistema.nfe.percentualGrossUpPisCofins", 0.0, True, 1)
        Dim rs As New Recordset, listIdNFeBloqueados As New List(Of Integer)
        ' Collects every NF-e number already used by an invoice or recorded as cancelled, from the
        ' initial number upward, so that newly proposed numbers skip them. Duplicates do no harm,
        ' because the set operation below ignores them.
        If bolNumeracaoAutomatica = True Then
            strSql = "SELECT `id_nfe` "
            strSql += "FROM `faturas` "
            strSql += "WHERE "
            strSql += "`id_nfe` IS NOT NULL "
            strSql += "UNION ALL "
            strSql += "SELECT `id_nfe` "
            strSql += "FROM `nfe_numeracao_cancelada` "
            strSql += "GROUP BY 1 "
            strSql += "ORDER BY 1 "

            strErro = Consultar(strSql, rs)
            ' An empty result, which the code reads as "-1", is accepted, since it just means no
            ' numbers are blocked yet.
            If strErro = "" OrElse strErro = "-1" Then
                Do Until rs.EOF
                    If (rs.Fields("id_nfe").Value >= intNumeracaoInicial) Then
                        listIdNFeBloqueados.Add(rs.Fields("id_nfe").Value)
                    End If
                    rs.MoveNext()
                Loop
                rs.Close()
            Else
                ShowCenteredMessageBox.ShowMsgBox(Me, "Ocorreu um erro ao inicializar a rotina de numeração automática das Notas Fiscais Eletrônicas. O processo de importação das faturas será cancelado." & vbNewLine & vbNewLine & _
                "Por favor, entre em contato com o Helpdesk através do e-mail helpdesk@suporte.example.", nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Error)
                IsAnalisando = False
                frmA.Close()
                Exit Sub
            End If
        End If
        lvFaturas.Items.Clear()
        txtValorTotal.Text = "0,00"

        ' Global defaults for whether each invoice type gets an NF-e; a client's own per-type flag
        ' overrides these in EmitirNFe.
        Dim bolGerarNfeFaturaAvc As Boolean = GetConfig("sistema.nfe.gerarNfeFaturaAvc", True, True, 1),
            bolGerarNfeFaturaAvulsa As Boolean = GetConfig("sistema.nfe.gerarNfeFaturaAvulsa", False, True, 1),
            bolGerarNfeFaturaCci As Boolean = GetConfig("sistema.nfe.gerarNfeFaturaCci", True, True, 1),
            bolGerarNfeFaturaCct As Boolean = GetConfig("sistema.nfe.gerarNfeFaturaCct", True, True, 1)

        ' Lists non-cancelled invoices of the picked month and year, excluding interest invoices,
        ' for clients with emitir_nfe set and without an access key. Concession index 0 applies no
        ' concession filter.
        strSql = "SELECT `c`.`codigo_ons`, `c`.`razao_social`, `f`.`tipo_fatura`, `f`.`id_fatura`, `f`.`id_nfe`, `emitir_nfe_fatura_avc`, `emitir_nfe_fatura_avulsa`, `emitir_nfe_fatura_cci`, `emitir_nfe_fatura_cct`, `f`.`data_emissao`, `f`.`valor_total` "
        strSql = strSql & "FROM " & strTabelaClientes & " `c`, `faturas` `f` "
        strSql += "WHERE `c`.`codigo_ons` = `f`.`codigo_ons` "
        strSql += "AND `f`.`tipo_fatura` <> 'juros' "
        strSql += "AND `f`.`flag_cancelada` = 'N' "
        strSql += "AND `f`.`mes_fatura` = " & dtpCompetencia.Value.Month & " "
        strSql += "AND `f`.`ano_fatura` = " & dtpCompetencia.Value.Year & " "

        'Filtra pela concessão selecionada.
        If cbContratoConcessao.SelectedIndex > 0 Then strSql += "AND `f`.`id_concessao` = " & txtCodigoConcessao.Text & " "
        strSql += "AND `emitir_nfe` "
        'Listar somente faturas que ainda não têm número de NF-e
        If somenteSemIdNFe Then strSql += "AND `id_nfe` IS NULL "
        strSql += "AND `chave_acesso_nfe` IS NULL "
        strSql += "ORDER BY `id_fatura` "

        Select Case Consultar(strSql, rs01)
            Case ""
                pBar.Minimum = 0
                pBar.Maximum = rs01.RecordCount

                pBar.Value = pBar.Minimum

                Do Until rs01.EOF

                    ' The query already limits rows by client; this per-type rule decides which
                    ' invoice types actually appear in the list.
                    If EmitirNFe(rs01.Fields("tipo_fatura").Value.ToString, bolGerarNfeFaturaAvc, rs01.Fields("emitir_nfe_fatura_avc").Value.ToString, bolGerarNfeFaturaAvulsa, rs01.Fields("emitir_nfe_fatura_avulsa").Value.ToString, bolGerarNfeFaturaCci, rs01.Fields("emitir_nfe_fatura_cci").Value.ToString, bolGerarNfeFaturaCct, rs01.Fields("emitir_nfe_fatura_cct").Value.ToString) Then
                        'Adiciona número da Fatura
                        lvFaturas.Items.Add(Format(rs01.Fields("id_fatura").Value, "000000"))
                        lvFaturas.Items(lvFaturas.Items.Count - 1).SubItems.Add(rs01.Fields("codigo_ons").Value & " - " & rs01.Fields("razao_social").Value)
                        'Adiciona Data de Emissão
                        lvFaturas.Items(lvFaturas.Items.Count - 1).SubItems.Add(rs01.Fields("data_emissao").Value)
                        'Adiciona valor da Fatura
                        lvFaturas.Items(lvFaturas.Items.Count - 1).SubItems.Add(Format(rs01.Fields("valor_total").Value, "Standard"))

                        ' Column layout read elsewhere: 0 is the invoice id, 1 the client, 2 the
                        ' emission date, 3 the formatted value (read by ItemCheck), 4 the NF-e
                        ' number, and then either an "S"/"N" update flag (only with automatic
                        ' numbering) or the type directly. Export reads columns 4 and 5.
                        Dim intNumeroNFe As Integer
                        If bolNumeracaoAutomatica Then
                            If IsDBNull(rs01.Fields("id_nfe").Value) Then
                                'Primeiro número disponível (não bloqueado)
                                intNumeroNFe = Enumerable.Range(intNumeracaoInicial, Int32.MaxValue - intNumeracaoInicial).Except(listIdNFeBloqueados).FirstOrDefault()
                                ' Reserves the number for the rest of this analysis only. It
                                ' reaches the database at export time, and only when the row is
                                ' checked.
                                listIdNFeBloqueados.Add(intNumeroNFe)
                                'Adiciona coluna de Nº de NF-e
                                lvFaturas.Items(lvFaturas.Items.Count - 1).SubItems.Add(CStr(intNumeroNFe))
                                'Adicionando coluna de Update de NF-e
                                lvFaturas.Items(lvFaturas.Items.Count - 1).SubItems.Add("S")
                                'Marcando o número que será atualizado com negrito no registro
                                lvFaturas.Items(lvFaturas.Items.Count - 1).Font = New Font(lvFaturas.Items(lvFaturas.Items.Count - 1).Font, FontStyle.Bold)
                            Else
                                'Adiciona coluna de Nº de NF-e
                                lvFaturas.Items(lvFaturas.Items.Count - 1).SubItems.Add(rs01.Fields("id_nfe").Value)
                                'Adicionando coluna de Update de NF-e
                                lvFaturas.Items(lvFaturas.Items.Count - 1).SubItems.Add("N")
                            End If
                        Else
                            'Adiciona coluna de Nº de NF-e (número da fatura)
                            lvFaturas.Items(lvFaturas.Items.Count - 1).SubItems.Add(rs01.Fields("id_fatura").Value)
                        End If
                        'Adiciona Tipo de Fatura
                        lvFaturas.Items(lvFaturas.Items.Count - 1).SubItems.Add(rs01.Fields("tipo_fatura").Value.ToString.ToUpper)

                        'Marca os itens da lista
                        lvFaturas.Items(lvFaturas.Items.Count - 1).Checked = True
                        ' Re-stripes the whole list after each added row.
                        EfeitoZebradoListView(lvFaturas)
                        'Soma o valor total de cada fatura para exibir o valor total das notas escolhidas
                        txtValorTotal.Text = Format(CDbl(txtValorTotal.Text) + rs01.Fields("valor_total").Value, "Standard")
                    End If

                    rs01.MoveNext()
                    pBar.PerformStep()
                    ' Yields to the UI every tenth row, keeping the window responsive without
                    ' repainting on each row.
                    If rs01.AbsolutePosition Mod 10 = 0 Then Windows.Forms.Application.DoEvents()
                Loop
                ' Export is allowed only after a successful analysis; the empty and error outcomes
                ' disable it.
                btExportar.Enabled = True
            Case "-1"
                ShowCenteredMessageBox.ShowMsgBox(Me, "Não existem faturas de acordo com os critérios selecionados!", nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                btExportar.Enabled = False
            Case Else
                ShowCenteredMessageBox.ShowMsgBox(Me, "Ocorreu um erro ao analisar as faturas!", nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                btExportar.Enabled = False
        End Select
        If rs01.State = ObjectStateEnum.adStateOpen Then rs01.Close()
        IsAnalisando = False    'libera o recálculo do valor total.
        frmA.Close()
    End Sub

	''' <summary>
	''' The boolean arguments are the global per-type defaults, and the Char arguments are the
	''' client's flags. A client flag of "S" forces emission, "N" blocks it, and any other value,
	''' including an empty field, falls back to the default. Types other than the four listed return
	''' False.
	''' </summary>
	Public Function EmitirNFe(ByVal tipoFatura As String, ByVal emitirNfeFaturaAvc As Boolean, ByVal gerarNfeFaturaAvc As Char, ByVal emitirNfeFaturaAvulsa As Boolean, ByVal gerarNfeFaturaAvulsa As Char, ByVal emitirNfeFaturaCci As Boolean, ByVal gerarNfeFaturaCci As Char, ByVal emitirNfeFaturaCct As Boolean, ByVal gerarNfeFaturaCct As Char)

		'Verifica se o cliente deve ter NF-e emitida para cada tipo de fatura; sem definição no cliente, vale a configuração geral
		If tipoFatura = "avc" Then
            If CStr(gerarNfeFaturaAvc) = "S" Then 'Sim
                Return True
            ElseIf CStr(gerarNfeFaturaAvc) = "N" Then 'Não
                Return False
            Else
                Return emitirNfeFaturaAvc
            End If
		ElseIf tipoFatura = "avulsa" Then
            If CStr(gerarNfeFaturaAvulsa) = "S" Then 'Sim
                Return True
            ElseIf CStr(gerarNfeFaturaAvulsa) = "N" Then 'Não
                Return False
            Else
                Return emitirNfeFaturaAvulsa
            End If
		ElseIf tipoFatura = "cci" Then
            If CStr(gerarNfeFaturaCci) = "S" Then 'Sim
                Return True
            ElseIf CStr(gerarNfeFaturaCci) = "N" Then 'Não
                Return False
            Else
                Return emitirNfeFaturaCci
            End If
		ElseIf tipoFatura = "cct" Then
            If CStr(gerarNfeFaturaCct) = "S" Then 'Sim
                Return True
            ElseIf CStr(gerarNfeFaturaCct) = "N" Then 'Não
                Return False
            Else
                Return emitirNfeFaturaCct
            End If
		End If

		Return False
	End Function


    ''' <summary>
    ''' Fills the bank combo and preselects an entry: the only entry when there is just one,
    ''' otherwise the account flagged as default, if any.
    ''' </summary>
    Private Sub CarregaBancos()
        Dim strSql As String = "", strContaDefault As String = ""
        Dim rs01 As New Recordset
        cbBancos.Items.Clear()

        strSql = "SELECT * "
        strSql += "FROM `bancos` "
        strSql += "ORDER BY `id` "

        Select Case Consultar(strSql, rs01)
            Case ""
                Do Until rs01.EOF
                    ' The entry text has to begin with the ledger account and a space, because the
                    ' export rebuilds the account from that first token.
                    cbBancos.Items.Add(rs01.Fields("conta_contabil").Value & " :: " & rs01.Fields("nome").Value & " (" & rs01.Fields("numero").Value & ")" & _
                                " :: Ag. " & rs01.Fields("agencia").Value & " :: Cc. " & rs01.Fields("conta").Value & "-" & rs01.Fields("digito_conta").Value)
                    If CBool(rs01.Fields("conta_padrao").Value) Then
                        strContaDefault = rs01.Fields("conta_contabil").Value.ToString
                    End If
                    rs01.MoveNext()
                Loop
                If cbBancos.Items.Count = 1 Then
                    'Selecionando o único item.
                    cbBancos.SelectedIndex = 0
                Else
                    'Selecionando item de conta padrão.
                    If strContaDefault <> "" Then
                        ' FindString matches the first entry whose text starts with the default
                        ' account. If none matches it returns -1, which leaves nothing selected.
                        cbBancos.SelectedIndex = (cbBancos.FindString(strContaDefault))
                    End If
                End If
            Case "-1"
            Case Else
                ShowCenteredMessageBox.ShowMsgBox(Me, "Ocorreu um erro ao listar as contas bancárias cadastradas!", nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Select
    End Sub

    ''' <summary>
    ''' Looks up the concession id for the filter and disables export, so the list has to be
    ''' analysed again for the new concession.
    ''' </summary>
    Private Sub cbContratoConcessao_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbContratoConcessao.SelectedIndexChanged
        If sender.SelectedIndex > -1 Then
            GetDadosConcessao(sender.SelectedItem)
            'A lista precisa ser analisada novamente para a concessão escolhida antes de exportar.
            btExportar.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Puts the concession id into the text box that Analisar reads for its filter; a lookup with
    ''' no rows clears the box.
    ''' </summary>
    Private Sub GetDadosConcessao(pContrato As String)
        Dim strSql As String = "", strErro As String = ""
        Dim rs As New Recordset
        strSql = "SELECT `id` "
        strSql += "FROM `concessoes` "
        strSql = strSql & "WHERE `contrato` = '" & EscaparSql(pContrato) & "' "
        strErro = Consultar(strSql, rs)
        Select Case strErro
            Case ""
                txtCodigoConcessao.Text = rs.Fields("id").Value
            Case "-1"
                txtCodigoConcessao.Clear()
            Case Else
                ShowCenteredMessageBox.ShowMsgBox(Me, "Ocorre um erro ao pesquisar as informações da concessão!", nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Select
    End Sub

    ''' <summary>
    ''' Doubles backslashes and single quotes for use inside a quoted SQL string. Example: O'Neil\A
    ''' becomes O''Neil\\A.
    ''' </summary>
    Private Function EscaparSql(valor As String) As String
        Return Replace(Replace(valor, "\", "\\"), "'", "''")
    End Function

    ''' <summary>
    ''' Any digit count other than 2 gives four decimals. There is no grouping separator, so
    ''' replacing the comma only turns a comma decimal separator into a dot. Example: 1234.5 with 2
    ''' digits gives "1234.50".
    ''' </summary>
    Private Function FormatValorNFe(dblValor As Double, intDigitos As Integer) As String
        If intDigitos = 2 Then
            Return Replace(Format(dblValor, "###########0.00"), ",", ".")
        Else
            Return Replace(Format(dblValor, "###########0.0000"), ",", ".")
        End If
    End Function
	''' <summary>
	''' These handlers save each option to configuration as soon as it changes, so the next load
	''' restores it.
	''' </summary>
	Private Sub chkExibirParcelasDanfe_CheckedChanged(sender As Object, e As EventArgs) Handles chkExibirParcelasDanfe.CheckedChanged
		SetConfig("sistema.nfe.exibirParcelasDanfe", "Boolean", sender.Checked.ToString, "True", "", 0)
	End Sub
	Private Sub chkExibirDadosBancariosDanfe_CheckedChanged(sender As Object, e As EventArgs) Handles chkExibirDadosBancariosDanfe.CheckedChanged
		SetConfig("sistema.nfe.exibirDadosBancariosDanfe", "Boolean", sender.Checked.ToString, "True", "", 0)
		cbBancos.Enabled = sender.Checked
	End Sub
	Private Sub chkExportarParcelas_CheckedChanged(sender As Object, e As EventArgs) Handles chkExportarParcelas.CheckedChanged
		SetConfig("sistema.nfe.exportarParcelas", "Boolean", sender.Checked.ToString, "True", "", 0)
	End Sub
	''' <summary>
	''' The selected index itself is stored; Load reapplies it only when the setting exists.
	''' </summary>
	Private Sub cbDataEmissao_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbDataEmissao.SelectedIndexChanged
		SetConfig("sistema.nfe.dataEmissao", "Número Inteiro", sender.SelectedIndex, 0, "", 0)
	End Sub
	Private Sub cbDataSaida_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbDataSaida.SelectedIndexChanged
		SetConfig("sistema.nfe.dataSaida", "Número Inteiro", sender.SelectedIndex, 0, "", 0)
	End Sub
	''' <summary>
	''' CurrentValue is the state before the click, so Checked means the row is being unchecked and
	''' its value is subtracted. Column 3 holds the "Standard"-formatted value and is parsed back
	''' with the current culture. Skipped while Analisar is filling the list.
	''' </summary>
	Private Sub lvFaturas_ItemCheck(sender As Object, e As ItemCheckEventArgs) Handles lvFaturas.ItemCheck
        If Not IsAnalisando Then
            If e.CurrentValue = CheckState.Checked Then
                'O item está sendo desmarcado: subtrai o valor da fatura
                txtValorTotal.Text = Format(Convert.ToDouble(CDbl(txtValorTotal.Text) - Convert.ToDouble(sender.Items(e.Index).SubItems(3).Text)), "Standard")
            Else
                'O item está sendo marcado: soma o valor da fatura
                txtValorTotal.Text = Format(Convert.ToDouble(CDbl(txtValorTotal.Text) + Convert.ToDouble(sender.Items(e.Index).SubItems(3).Text)), "Standard")
            End If
        End If
	End Sub
	Private Sub llListarTodos_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llListarTodos.LinkClicked
        Analisar(False)
	End Sub
	Private Sub llListarSemNumeroNFe_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llListarSemNumeroNFe.LinkClicked
        Analisar(True)
	End Sub
	''' <summary>
	''' Each row whose state changes raises ItemCheck, which keeps the total in step.
	''' </summary>
	Private Sub llMarcarTodos_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llMarcarTodos.LinkClicked
		Dim myItems As ListViewItem
		For Each myItems In lvFaturas.Items
			myItems.Checked = True
		Next
	End Sub
	Private Sub llMarcarNenhum_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llMarcarNenhum.LinkClicked
		Dim myItems As ListViewItem
		For Each myItems In lvFaturas.Items
			myItems.Checked = False
		Next
	End Sub
	Private Sub btAtualizarBancos_Click(sender As Object, e As EventArgs) Handles btAtualizarBancos.Click
		CarregaBancos()
	End Sub
	''' <summary>
	''' Looks up the access key of the client's AVC invoice for the given month and year. It returns
	''' the key only when exactly one row exists, and otherwise warns and returns an empty text.
	''' idFatura is used only in the messages.
	''' </summary>
	Public Function GetChaveAcessoReferenciada(codigoOns As Integer, mesFatura As Integer, anoFatura As Integer, idFatura As Integer) As String
		Dim strSql As String = "", strErro As String = ""
		Dim rs As New Recordset
		strSql = "SELECT `chave_acesso_nfe` "
		strSql += "FROM `fatt_velvatec`.`faturas` "
		strSql += "WHERE `tipo_fatura` = 'AVC' "
		strSql += "AND `codigo_ons` = {0} "
		strSql += "AND `mes_fatura` = {1} "
		strSql += "AND `ano_fatura` = {2} "

		' The three integers fill the {0}, {1} and {2} placeholders directly in the SQL text.
		strErro = Consultar(String.Format(strSql, codigoOns, mesFatura, anoFatura), rs)
		Select Case strErro
			Case ""
				If rs.RecordCount = 1 Then
					If IsDBNull(rs.Fields("chave_acesso_nfe").Value) Then
                        ShowCenteredMessageBox.ShowMsgBox(Me, String.Format("A Chave de Acesso referenciada não foi encontrada para a fatura {0}!", Format(idFatura, "000000")), nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Warning)
					End If
					' When the key is null, the warning is shown but ToString still returns an
					' empty text.
					Return rs.Fields("chave_acesso_nfe").Value.ToString
				Else
                    ShowCenteredMessageBox.ShowMsgBox(Me, String.Format("Mais de uma Chave de Acesso referenciada foi encontrada para a fatura {0}!", Format(idFatura, "000000")), nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Warning)
					Return ""
				End If
			Case "-1"
                ShowCenteredMessageBox.ShowMsgBox(Me, String.Format("A Chave de Acesso referenciada não foi encontrada para a fatura {0}!", Format(idFatura, "000000")), nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Warning)
				Return ""
			Case Else
                ShowCenteredMessageBox.ShowMsgBox(Me, String.Format("Ocorreu um erro ao localizar a Chave de Acesso referenciada para a fatura {0}!", Format(idFatura, "000000")), nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Warning)
				Return ""
		End Select
	End Function
End Class
