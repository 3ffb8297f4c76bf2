Imports FatTransmissão.NET.modDatabase

Partial Module modPrincipal

#Region "Faturas"

    ''' <summary>
    ''' Gera faturas em HTML
    ''' </summary>
    ''' <param name="pIdFatura">ID da fatura</param>
    ''' <param name="pLogotipo">Logotipo da empresa</param>
    ''' <param name="nomeArquivoXmlNfe">Nome do arquivo XML da NF-e</param>
    ''' <param name="nomeArquivoPdfDanfe">Nome do arquivo PDF da DANFE</param>
    ''' <returns>Fatura HTML</returns>
    Public Function GetFaturaHtml(pIdFatura As Integer, pLogotipo As String, Optional nomeArquivoXmlNfe As String = "", Optional nomeArquivoPdfDanfe As String = "") As String
        ' Returns the filled template, or a message when the template query fails, or "" when any
        ' of the first three queries fails.
        Dim strSql As String = ""
        ' Each main query keeps its own text variable, while strSql is rebuilt in turn for the
        ' template, the history and the payment-line queries. Reusing strSql is only sound because
        ' each use finishes before the next query text is assembled.
        Dim strSqlEmpresa As String = ""
        Dim strSqlCliente As String = ""
        Dim strSqlContato As String = ""
        Dim strSqlFatura As String = ""
        Dim strSqlItensFatura As String = ""
        ' rsTemp is shared by two queries. It first holds the template row, is closed once the
        ' template text is copied out, and is then reopened by the history query that reads
        ' contract, AVC and interest reference fields.
        Dim rsTemp As New Recordset
        ' Company tags read rsEmpresa at the row it opens on, so when the empresa table holds
        ' several rows, the first one supplies every company field in the output.
        Dim rsEmpresa As New Recordset
        ' Filled only after the three main queries succeed, using the invoice's codigo_ons. Its
        ' fields feed the client header tags, the boleto file names and the IRRF rate test in the
        ' item cases.
        Dim rsCliente As New Recordset
        ' Holds the contacts of type 'DOC' reached through the link table. The contact header tags
        ' read its first row only, so any further 'DOC' contacts are ignored.
        Dim rsContato As New Recordset
        ' Holds the single invoice row read by id_fatura. Almost every later step reads from it,
        ' including the type, the period, the NF-e fields, the PIS/COFINS flag and the client code
        ' used to find the client.
        Dim rsFatura As New Recordset
        ' Holds the sub-parcel 1 instalments in id_parcela order. RecordCount picks which item
        ' branch runs, and AbsolutePosition names the numbered slot that each row fills.
        Dim rsItensFatura As New Recordset
        ' Receives the configured payment-data lines whose names match the invoice type. The lines
        ' are later joined with <BR> into one block.
        Dim rsMsgFatura As New Recordset
        ' The working copy of the template. Each Replace returns a new string that is assigned
        ' back here, so tags are filled in sequence and this final text is what the method
        ' returns.
        Dim strMsgFatura As String = ""
        ' Boolean initialised with 0, which is False.
        Dim bPisCofins As Boolean = 0
        ' Gates the retention calculations in both item branches. While it is False, each
        ' instalment adds its gross value to the total, and the retention and net cells show 0.00.
        Dim bItemRetencao As Boolean = 0
        ' The four retention amounts are recomputed for each instalment when retention applies.
        ' Otherwise they keep their initial 0, which is what the retention cells then display.
        Dim dblVlrRetCofins As Double = 0
        Dim dblVlrRetCsll As Double = 0
        Dim dblVlrRetIrrf As Double = 0
        Dim dblVlrRetPis As Double = 0
        ' Net instalment value, assigned only inside the retention branch. Outside that branch the
        ' net cells format this initial 0.
        Dim dblVlrParcelaAux As Double = 0
        ' Running total over the instalments. The same value feeds the numeric total tag and the
        ' amount-in-words tag.
        Dim dblTotalFatura As Double = 0
        ' History text built by the branch that matches the invoice type. It stays empty for any
        ' type outside the five handled values.
        Dim strHistoricoFat As String = ""
        ' Accumulates the payment-data lines separated by <BR>. It stays empty when that query
        ' fails or finds no lines, and the tag is then replaced with nothing.
        Dim strMsgDadosPagto As String = ""

        'Configurações
        Dim criarLinkFaturaXml As Boolean = GetConfig("sistema.nfe.criarLinkFaturaXml", False, True, 0)
        ' These configuration reads happen before any query, so they run even when the invoice
        ' cannot be read. The XML and DANFE flags decide both the NF-e table section and the
        ' download links.
        Dim criarLinkFaturaDanfe As Boolean = GetConfig("sistema.nfe.criarLinkFaturaDanfe", False, True, 0)
        ' When true, each history branch appends an NF-e line with number, access key and lookup
        ' link, but only when both id_nfe and chave_acesso_nfe are non-null.
        Dim mostrarChaveAcessoHistoricoFatura As Boolean = GetConfig("sistema.nfe.mostrarChaveAcessoHistoricoFatura", False, True, 0)
        ' This address is used as both the link target and the visible text of the NF-e lookup
        ' link in the history.
        Dim enderecoConsultaNfe As String = GetConfig("sistema.nfe.enderecoConsultaNfe", "http://www.nfe.fazenda.gov.br/", True, 0)

        ' Adiciona a clausula de condição
        strSqlFatura = "SELECT * "
        strSqlFatura &= "FROM `faturas` "
        ' pIdFatura is an Integer, so its text in the SQL is always a plain number. The same id
        ' drives the items query and the history query below.
        strSqlFatura &= "WHERE `id_fatura` = " & pIdFatura & " "

        ' Adiciona a clausula de condição
        strSqlItensFatura = "SELECT * "
        strSqlItensFatura &= "FROM `faturas_det` "
        ' The item query filters on the same invoice id as the invoice query, so both recordsets
        ' describe one invoice.
        strSqlItensFatura &= "WHERE `id_fatura` = " & pIdFatura & " "
        ' Only sub-parcel 1 of each instalment is read. The ordering by id_parcela fixes which row
        ' lands in which numbered template slot.
        strSqlItensFatura &= "AND `id_sub_parcela` = 1 "
        strSqlItensFatura &= "ORDER BY `id_parcela` "

        ' Adiciona a clausula de condição
        strSqlEmpresa = "SELECT * "
        ' No WHERE clause: the whole company table is read, and only its first row is used for the
        ' company tags.
        strSqlEmpresa &= "FROM `empresa` "

        ' Realiza a consulta no banco de dados
        If Consultar(strSqlFatura, rsFatura) = "" And _
            Consultar(strSqlItensFatura, rsItensFatura) = "" And _
            Consultar(strSqlEmpresa, rsEmpresa) = "" Then

            ' Adiciona a clausula de condição
            strSqlCliente = "SELECT * "
            ' strTabelaClientes is not declared in this method. The client table name comes from
            ' that variable.
            strSqlCliente &= "FROM " & strTabelaClientes & " "
            ' codigo_ons is joined into the SQL without quotes, so it is matched as a number. The
            ' first row of rsFatura is the invoice.
            strSqlCliente &= "WHERE `codigo_ons` = " & rsFatura.Fields("codigo_ons").Value & " "

            ' Realiza a consulta no banco de dados
            Consultar(strSqlCliente, rsCliente)

            ' Adiciona a clausula de condição
            strSqlContato = "SELECT `c`.`nome` AS `nome`, `c`.`endereco` AS `endereco`, `c`.`numero`, `c`.`complemento`, `c`.`cep` AS `cep`, `c`.`bairro` AS `bairro`, `c`.`cidade` AS `cidade`, `c`.`uf` AS `uf` "
            ' Implicit join of the link table (cc) and the contacts table (c), with the join
            ' condition given in WHERE. Both table names come from variables defined outside this
            ' method.
            strSqlContato &= "FROM " & strTabelaClientesContatos & " `cc`, " & strTabelaContatos & " `c` "
            strSqlContato &= "WHERE `cc`.`id_contato` = `c`.`id` "
            ' The contact comes through the client-contact link table, filtered to type 'DOC'.
            ' Only the first matching contact is used below.
            strSqlContato &= "AND `cc`.`id_cliente` = " & rsFatura.Fields("codigo_ons").Value & " "
            ' Only link rows typed 'DOC' are kept. Contacts linked to the client with any other
            ' type do not reach the contact tags.
            strSqlContato &= "AND `cc`.`tipo` = 'DOC' "

            ' Realiza a consulta no banco de dados
            Consultar(strSqlContato, rsContato)

            'Checa se o cliente incidirá retenção de PIS/COFINS
            If rsFatura.Fields("flag_pis_cofins").Value = "S" Then
                ' Only the exact upper-case "S" turns the flag on. Every other stored value leaves
                ' it False, and the revenue, rate and tax tags are then not replaced.
                bPisCofins = True
            Else
                bPisCofins = False
            End If

            ' Adiciona a clausula de condição
            strSql = "SELECT `conteudo` "
            ' The template row is picked by its model name. This method always asks for the model
            ' 'fatura_end_entrega', so changing the layout means editing that row's conteudo.
            strSql &= "FROM `modelo_fatura_html` "
            strSql &= "WHERE `modelo` = 'fatura_end_entrega' "

            ' Executa a query e retorna a mensagem caso hajá erro
            Select Case Consultar(strSql, rsTemp)
                ' Consultar's result decides the outcome. "" means the template row was read and
                ' the fill runs, while "-1" and any other text end the method with a message
                ' string.
                Case ""
                    ' The template's conteudo field becomes the working text. Later Replace calls
                    ' edit this copy, never the stored template row.
                    strMsgFatura = rsTemp.Fields("conteudo").Value
                    ' rsTemp is closed here so the same recordset can be reused for the history
                    ' query.
                    rsTemp.Close()

                    ' And binds tighter than Or in VB, so this reads (XML flag set and XML name
                    ' given) or (DANFE flag set and DANFE name given). Either pair alone is enough
                    ' to show the NF-e section.
                    If criarLinkFaturaXml And nomeArquivoXmlNfe <> "" Or criarLinkFaturaDanfe And nomeArquivoPdfDanfe <> "" Then
                        'Tabela com links para download da NF-e
                        strMsgFatura = Replace(strMsgFatura, "[TABLE_NOTA_FISCAL_ELETRONICA]", "<tr><td><table width=""100%"" border=""0"" cellpadding=""0"" cellspacing=""0"" class=""Bordas""><tr><td width=""50%"" bgcolor=""#CCCCCC""><table width=""100%"" border=""0"" cellpadding=""0"" cellspacing=""0""><tr><td height=""25"" align=""center"" class=""TituloCelula"">NOTA FISCAL ELETR&Ocirc;NICA</td></tr></table></td></tr><tr><td><table width=""95%"" height=""100%"" border=""0"" align=""center"" cellpadding=""0"" cellspacing=""0""><tr><td>&nbsp;</td></tr><tr><td class=""Historico"">[SISTEMA.MENSAGEM_NOTA_FISCAL_ELETRONICA]</td></tr><tr><td>&nbsp;</td></tr></table></td></tr></table></td></tr>")
                    Else
                        ' With the section removed, the NF-e message stays empty, so the later
                        ' replacement of its tag changes nothing.
                        strMsgFatura = Replace(strMsgFatura, "[TABLE_NOTA_FISCAL_ELETRONICA]", "")
                    End If
                    'Logotipo da empresa
                    strMsgFatura = Replace(strMsgFatura, "[SISTEMA.EMPRESA_LOGO_WEB]", pLogotipo)
                    'Dados da empresa
                    strMsgFatura = Replace(strMsgFatura, "[EMPRESA.RAZAO_SOCIAL]", rsEmpresa.Fields("razao_social").Value.ToString)
                    ' Each company tag takes ToString of its field. A DBNull field gives an empty
                    ' string, so missing company data leaves the tag blank instead of raising an
                    ' error.
                    strMsgFatura = Replace(strMsgFatura, "[EMPRESA.ENDERECO]", rsEmpresa.Fields("endereco").Value.ToString)
                    strMsgFatura = Replace(strMsgFatura, "[EMPRESA.NUMERO]", rsEmpresa.Fields("numero").Value.ToString)
                    strMsgFatura = Replace(strMsgFatura, "[EMPRESA.COMPLEMENTO]", rsEmpresa.Fields("complemento").Value.ToString)
                    strMsgFatura = Replace(strMsgFatura, "[EMPRESA.BAIRRO]", rsEmpresa.Fields("bairro").Value.ToString)
                    strMsgFatura = Replace(strMsgFatura, "[EMPRESA.CIDADE]", rsEmpresa.Fields("cidade").Value.ToString)
                    strMsgFatura = Replace(strMsgFatura, "[EMPRESA.UF]", rsEmpresa.Fields("uf").Value.ToString)
                    strMsgFatura = Replace(strMsgFatura, "[EMPRESA.CEP]", rsEmpresa.Fields("cep").Value.ToString)
                    ' The telephone tag reads the column fone, and the fax tag below reads fax.
                    ' Both are inserted as stored, with no mask.
                    strMsgFatura = Replace(strMsgFatura, "[EMPRESA.TELEFONE]", rsEmpresa.Fields("fone").Value.ToString)
                    strMsgFatura = Replace(strMsgFatura, "[EMPRESA.FAX]", rsEmpresa.Fields("fax").Value.ToString)
                    ' CNPJ and the two registrations below are inserted as stored, with no
                    ' formatting applied here.
                    strMsgFatura = Replace(strMsgFatura, "[EMPRESA.CNPJ]", rsEmpresa.Fields("cnpj").Value.ToString)
                    strMsgFatura = Replace(strMsgFatura, "[EMPRESA.IE]", rsEmpresa.Fields("inscricao_estadual").Value.ToString)
                    strMsgFatura = Replace(strMsgFatura, "[EMPRESA.IM]", rsEmpresa.Fields("inscricao_municipal").Value.ToString)
                    'Trata nomenclatura dos campos em função do tipo de fatura
                    Select Case rsFatura.Fields("tipo_fatura").Value.ToString
                        ' The title depends on tipo_fatura. Each of the five types reads its own
                        ' configuration key with the text shown. For any other type no title text
                        ' is inserted and the tag stays as written.
                        Case "avc"
                            strMsgFatura = Replace(strMsgFatura, "[FATURA.TITULO]", GetConfig("fatura.titulo.avc", "FATURA DO ENCARGO DE USO DO SISTEMA DE TRANSMISSÃO REDE BÁSICA", True, 0))
                        Case "cct"
                            strMsgFatura = Replace(strMsgFatura, "[FATURA.TITULO]", GetConfig("fatura.titulo.cct", "CCT - CONTRATO DE CONEXÃO AO SISTEMA DE TRANSMISSÃO", True, 0))
                        Case "cci"
                            strMsgFatura = Replace(strMsgFatura, "[FATURA.TITULO]", GetConfig("fatura.titulo.cci", "CCI - CONTRATO DE COMPARTILHAMENTO DE INSTALAÇÕES", True, 0))
                        Case "juros"
                            strMsgFatura = Replace(strMsgFatura, "[FATURA.TITULO]", GetConfig("fatura.titulo.juros", "FATURA DE JUROS / MORA NO ATRASO DE PAGAMENTO", True, 0))
                        Case "avulsa"
                            strMsgFatura = Replace(strMsgFatura, "[FATURA.TITULO]", GetConfig("fatura.titulo.avulsa", "FATURA AVULSA CONFORME DETERMINACAO DO O.N.S.", True, 0))
                    End Select
                    'Dados da fatura
                    strMsgFatura = Replace(strMsgFatura, "[CABECALHO.COD_FATURA, '000000']", Format(rsFatura.Fields("id_fatura").Value, "000000").ToString)
                    ' Month and year are padded, so month 3 and year 2014 give "03/2014".
                    strMsgFatura = Replace(strMsgFatura, "[CABECALHO.MESANO]", Format(rsFatura.Fields("mes_fatura").Value, "00") & "/" & Format(rsFatura.Fields("ano_fatura").Value, "0000").ToString)
                    ' The empty string is appended so the result is treated as text.
                    strMsgFatura = Replace(strMsgFatura, "[CABECALHO.DAT_EMISSAO]", Format(rsFatura.Fields("data_emissao").Value, "dd/MM/yyyy") & "")
                    'Dados do cliente
                    strMsgFatura = Replace(strMsgFatura, "[CABECALHO.COD_CLIENTE]", rsCliente.Fields("codigo_ons").Value.ToString)
                    ' Client tags come from rsCliente, found by the invoice's codigo_ons. ToString
                    ' again turns null fields into empty text.
                    strMsgFatura = Replace(strMsgFatura, "[CABECALHO.NOM_CLIENTE]", rsCliente.Fields("razao_social").Value.ToString)
                    strMsgFatura = Replace(strMsgFatura, "[CABECALHO.CNPJ_CLIENTE]", rsCliente.Fields("cnpj").Value.ToString)
                    strMsgFatura = Replace(strMsgFatura, "[CABECALHO.IE_CLIENTE]", rsCliente.Fields("inscricao_estadual").Value.ToString)
                    strMsgFatura = Replace(strMsgFatura, "[CABECALHO.END_FATURA]", rsCliente.Fields("endereco").Value.ToString)
                    strMsgFatura = Replace(strMsgFatura, "[CABECALHO.NUM_FATURA]", rsCliente.Fields("numero").Value.ToString)
                    strMsgFatura = Replace(strMsgFatura, "[CABECALHO.CEP_FATURA]", rsCliente.Fields("cep").Value.ToString)
                    strMsgFatura = Replace(strMsgFatura, "[CABECALHO.COM_FATURA]", rsCliente.Fields("complemento").Value.ToString)
                    strMsgFatura = Replace(strMsgFatura, "[CABECALHO.BAI_FATURA]", rsCliente.Fields("bairro").Value.ToString)
                    strMsgFatura = Replace(strMsgFatura, "[CABECALHO.CID_FATURA]", rsCliente.Fields("cidade").Value.ToString)
                    strMsgFatura = Replace(strMsgFatura, "[CABECALHO.UF_FATURA]", rsCliente.Fields("uf").Value.ToString)
                    'Dados do contato
                    strMsgFatura = Replace(strMsgFatura, "[CABECALHO.NOM_CONTATO]", rsContato.Fields("nome").Value.ToString)
                    ' The contact address fills its own tags, separate from the client address
                    ' above, so the template can show a billing address and a delivery contact
                    ' side by side.
                    strMsgFatura = Replace(strMsgFatura, "[CABECALHO.END_CONTATO]", rsContato.Fields("endereco").Value.ToString)
                    strMsgFatura = Replace(strMsgFatura, "[CABECALHO.NUMERO]", rsContato.Fields("numero").Value.ToString)
                    strMsgFatura = Replace(strMsgFatura, "[CABECALHO.COMPLEMENTO]", rsContato.Fields("complemento").Value.ToString)
                    strMsgFatura = Replace(strMsgFatura, "[CABECALHO.BAI_CONTATO]", rsContato.Fields("bairro").Value.ToString)
                    strMsgFatura = Replace(strMsgFatura, "[CABECALHO.CID_CONTATO]", rsContato.Fields("cidade").Value.ToString)
                    strMsgFatura = Replace(strMsgFatura, "[CABECALHO.UF_CONTATO]", rsContato.Fields("uf").Value.ToString)
                    strMsgFatura = Replace(strMsgFatura, "[CABECALHO.CEP_CONTATO]", rsContato.Fields("cep").Value.ToString)
                    strMsgFatura = Replace(strMsgFatura, "[CABECALHO.UF_CONTATO]", rsContato.Fields("uf").Value.ToString)

                    ' The five PIS/COFINS tags are replaced only for invoices flagged "S". For
                    ' other invoices this block is skipped, and the template must not depend on
                    ' those tags being filled.
                    If bPisCofins Then
                        ' Revenue is the sum of the six component values. "Standard" gives two
                        ' decimals with group separators from the current culture, for example
                        ' 1234.5 becomes 1,234.50.
                        strMsgFatura = Replace(strMsgFatura, "[SISTEMA.VLR_RECEITA]", Format((rsFatura.Fields("valor_rede_basica").Value + rsFatura.Fields("valor_rede_fronteira").Value + rsFatura.Fields("valor_quota_proinfa").Value _
                                               + rsFatura.Fields("valor_quota_ccc_interligado").Value + rsFatura.Fields("valor_quota_ccc_isolado").Value + rsFatura.Fields("valor_quota_cde").Value), "Standard"))
                        ' The rate is inserted raw, without number formatting.
                        strMsgFatura = Replace(strMsgFatura, "[SISTEMA.ALIQ_PIS]", rsFatura.Fields("aliquota_pis").Value)
                        ' The tax amounts get two decimals and grouping from "Standard", unlike
                        ' their rates, which keep the stored form.
                        strMsgFatura = Replace(strMsgFatura, "[CABECALHO.VLR_PIS]", Format(rsFatura.Fields("valor_pis").Value, "Standard"))
                        strMsgFatura = Replace(strMsgFatura, "[SISTEMA.ALIQ_COF]", rsFatura.Fields("aliquota_cofins").Value)
                        strMsgFatura = Replace(strMsgFatura, "[CABECALHO.VLR_COFINS]", Format(rsFatura.Fields("valor_cofins").Value, "Standard"))
                    End If
                    ' Only counts of 1 to 3 fill the instalment tags. For any other count no
                    ' instalment tag is touched and the total stays 0.
                    Select Case rsItensFatura.RecordCount
                        ' Zero instalments: no item tag is filled, the slot-blanking loop below is
                        ' skipped because RecordCount is not above 0, and the total shows as 0.00.
                        Case 0
                        ' A single instalment always fills slot 1 by fixed tag names rather than
                        ' by AbsolutePosition. The cursor stays on that one row throughout.
                        Case 1
                            ' When this flag is off, the four retention values and the net value
                            ' keep their initial 0. The retention and net cells then show zero,
                            ' and the total sums the gross values.
                            If bItemRetencao Then
                                ' Each retention helper receives the gross instalment value. How
                                ' each amount is worked out is left to those helpers.
                                dblVlrRetCofins = GetValorRetencaoCofins(rsItensFatura.Fields("valor_parcela").Value)
                                dblVlrRetCsll = GetValorRetencaoCsll(rsItensFatura.Fields("valor_parcela").Value)
                                ' The IRRF flag is true only when aliquota_retencao equals exactly
                                ' 9.45.
                                dblVlrRetIrrf = GetValorRetencaoIrrf(rsItensFatura.Fields("valor_parcela").Value, IIf(rsCliente.Fields("aliquota_retencao").Value = 9.45, True, False))
                                dblVlrRetPis = GetValorRetencaoPis(rsItensFatura.Fields("valor_parcela").Value)
                                ' Net value is the instalment minus the four retentions. For
                                ' example, 1000.00 - (30.00 + 10.00 + 15.00 + 6.50) = 938.50,
                                ' which is added to the total.
                                dblVlrParcelaAux = rsItensFatura.Fields("valor_parcela").Value - (dblVlrRetCofins + dblVlrRetCsll + dblVlrRetIrrf + dblVlrRetPis)
                                dblTotalFatura += dblVlrParcelaAux
                            Else
                                ' Without retention the gross value is added. One instalment of
                                ' 1000.00 then shows a total of 1,000.00 under an en-US culture.
                                dblTotalFatura += rsItensFatura.Fields("valor_parcela").Value
                            End If

                            'lista fatura 1
                            If GetConfig("boleto.criarLinkFaturas", Nothing, False, 0) Then
                                ' The boleto file name joins caminhoBoletos, codigo_ons, the
                                ' two-digit month, the year, the six-digit invoice id and
                                ' id_parcela, then ".pdf", with no separators. Client 1234, month
                                ' 3, year 2014, invoice 42 and instalment 1 give
                                ' "12340320140000421.pdf".
                                strMsgFatura = Replace(strMsgFatura, "[ITENS.SEQ_FATURA1]", "<a href=""" & _
                                                                            GetConfig("boleto.caminhoBoletos", Nothing, False, 0) & _
                                                                            rsCliente.Fields("codigo_ons").Value & _
                                                                            Format(rsFatura.Fields("mes_fatura").Value, "00") & _
                                                                            rsFatura.Fields("ano_fatura").Value & _
                                                                            Format(pIdFatura, "000000") & _
                                                                            rsItensFatura.Fields("id_parcela").Value & _
                                                                            ".pdf" & _
                                                                            """ target=""_blank"">" & _
                                                                            Format(rsItensFatura.Fields("id_parcela").Value, "000") & _
                                                                            "</a>")
                                ' Every cell of the row links to the same boleto file, and only
                                ' the visible text changes. Here the visible text is the due date
                                ' as dd/MM/yyyy, for example 05/04/2014.
                                strMsgFatura = Replace(strMsgFatura, "[ITENS.DAT_VENCTO1]", "<a href=""" & _
                                                                            GetConfig("boleto.caminhoBoletos", Nothing, False, 0) & _
                                                                            rsCliente.Fields("codigo_ons").Value & _
                                                                            Format(rsFatura.Fields("mes_fatura").Value, "00") & _
                                                                            rsFatura.Fields("ano_fatura").Value & _
                                                                            Format(pIdFatura, "000000") & _
                                                                            rsItensFatura.Fields("id_parcela").Value & _
                                                                            ".pdf" & _
                                                                            """ target=""_blank"">" & _
                                                                            Format(rsItensFatura.Fields("data_vencimento").Value, "dd/MM/yyyy") & _
                                                                            "</a>")
                                ' Visible text is the gross instalment value with two decimals.
                                ' Year and id_parcela enter the file name as stored, without
                                ' padding, unlike the month and invoice id.
                                strMsgFatura = Replace(strMsgFatura, "[ITENS.VLR_FATURA1]", "<a href=""" & _
                                                                            GetConfig("boleto.caminhoBoletos", Nothing, False, 0) & _
                                                                            rsCliente.Fields("codigo_ons").Value & _
                                                                            Format(rsFatura.Fields("mes_fatura").Value, "00") & _
                                                                            rsFatura.Fields("ano_fatura").Value & _
                                                                            Format(pIdFatura, "000000") & _
                                                                            rsItensFatura.Fields("id_parcela").Value & _
                                                                            ".pdf" & _
                                                                            """ target=""_blank"">" & _
                                                                            Format(rsItensFatura.Fields("valor_parcela").Value, "Standard") & _
                                                                            "</a>")
                                ' Retention cells link to the same file and show the computed
                                ' retention, or 0.00 when retention is off.
                                strMsgFatura = Replace(strMsgFatura, "[ITENS.VLR_COFINS1]", "<a href=""" & _
                                                                            GetConfig("boleto.caminhoBoletos", Nothing, False, 0) & _
                                                                            rsCliente.Fields("codigo_ons").Value & _
                                                                            Format(rsFatura.Fields("mes_fatura").Value, "00") & _
                                                                            rsFatura.Fields("ano_fatura").Value & _
                                                                            Format(pIdFatura, "000000") & _
                                                                            rsItensFatura.Fields("id_parcela").Value & _
                                                                            ".pdf" & _
                                                                            """ target=""_blank"">" & _
                                                                            Format(dblVlrRetCofins, "Standard") & _
                                                                            "</a>")
                                ' CSLL cell, same link target, showing dblVlrRetCsll with two
                                ' decimals.
                                strMsgFatura = Replace(strMsgFatura, "[ITENS.VLR_CSLL1]", "<a href=""" & _
                                                                            GetConfig("boleto.caminhoBoletos", Nothing, False, 0) & _
                                                                            rsCliente.Fields("codigo_ons").Value & _
                                                                            Format(rsFatura.Fields("mes_fatura").Value, "00") & _
                                                                            rsFatura.Fields("ano_fatura").Value & _
                                                                            Format(pIdFatura, "000000") & _
                                                                            rsItensFatura.Fields("id_parcela").Value & _
                                                                            ".pdf" & _
                                                                            """ target=""_blank"">" & _
                                                                            Format(dblVlrRetCsll, "Standard") & _
                                                                            "</a>")
                                ' The IRRF amount shown here was computed with the client rate
                                ' test, so a client whose rate is exactly 9.45 may show a
                                ' different IRRF value than other clients.
                                strMsgFatura = Replace(strMsgFatura, "[ITENS.VLR_IRRF1]", "<a href=""" & _
                                                                            GetConfig("boleto.caminhoBoletos", Nothing, False, 0) & _
                                                                            rsCliente.Fields("codigo_ons").Value & _
                                                                            Format(rsFatura.Fields("mes_fatura").Value, "00") & _
                                                                            rsFatura.Fields("ano_fatura").Value & _
                                                                            Format(pIdFatura, "000000") & _
                                                                            rsItensFatura.Fields("id_parcela").Value & _
                                                                            ".pdf" & _
                                                                            """ target=""_blank"">" & _
                                                                            Format(dblVlrRetIrrf, "Standard") & _
                                                                            "</a>")
                                ' PIS retention cell, same link target, showing dblVlrRetPis with
                                ' two decimals.
                                strMsgFatura = Replace(strMsgFatura, "[ITENS.VLR_PIS1]", "<a href=""" & _
                                                                            GetConfig("boleto.caminhoBoletos", Nothing, False, 0) & _
                                                                            rsCliente.Fields("codigo_ons").Value & _
                                                                            Format(rsFatura.Fields("mes_fatura").Value, "00") & _
                                                                            rsFatura.Fields("ano_fatura").Value & _
                                                                            Format(pIdFatura, "000000") & _
                                                                            rsItensFatura.Fields("id_parcela").Value & _
                                                                            ".pdf" & _
                                                                            """ target=""_blank"">" & _
                                                                            Format(dblVlrRetPis, "Standard") & _
                                                                            "</a>")
                                ' The net cell shows dblVlrParcelaAux, which holds a computed
                                ' value only when retention applies. Otherwise it shows 0.00.
                                strMsgFatura = Replace(strMsgFatura, "[ITENS.VLR_LIQUIDO1]", "<a href=""" & _
                                                                            GetConfig("boleto.caminhoBoletos", Nothing, False, 0) & _
                                                                            rsCliente.Fields("codigo_ons").Value & _
                                                                            Format(rsFatura.Fields("mes_fatura").Value, "00") & _
                                                                            rsFatura.Fields("ano_fatura").Value & _
                                                                            Format(pIdFatura, "000000") & _
                                                                            rsItensFatura.Fields("id_parcela").Value & _
                                                                            ".pdf" & _
                                                                            """ target=""_blank"">" & _
                                                                            Format(dblVlrParcelaAux, "Standard") & _
                                                                            "</a>")
                            Else
                                ' The instalment number is padded to three digits, so 1 becomes
                                ' "001".
                                strMsgFatura = Replace(strMsgFatura, "[ITENS.SEQ_FATURA1]", Format(rsItensFatura.Fields("id_parcela").Value, "000"))
                                ' Without links, the due date goes in as plain dd/MM/yyyy text,
                                ' with no anchor around it.
                                strMsgFatura = Replace(strMsgFatura, "[ITENS.DAT_VENCTO1]", Format(rsItensFatura.Fields("data_vencimento").Value, "dd/MM/yyyy"))
                                ' Gross instalment value with two decimals and culture grouping,
                                ' as in the linked variant.
                                strMsgFatura = Replace(strMsgFatura, "[ITENS.VLR_FATURA1]", Format(rsItensFatura.Fields("valor_parcela").Value, "Standard"))
                                ' The retention cells below show the values computed above, or
                                ' 0.00 each when retention is off.
                                strMsgFatura = Replace(strMsgFatura, "[ITENS.VLR_COFINS1]", Format(dblVlrRetCofins, "Standard"))
                                strMsgFatura = Replace(strMsgFatura, "[ITENS.VLR_CSLL1]", Format(dblVlrRetCsll, "Standard"))
                                strMsgFatura = Replace(strMsgFatura, "[ITENS.VLR_IRRF1]", Format(dblVlrRetIrrf, "Standard"))
                                strMsgFatura = Replace(strMsgFatura, "[ITENS.VLR_PIS1]", Format(dblVlrRetPis, "Standard"))
                                ' Net value is the last cell of slot 1. With retention, 1000.00
                                ' less 61.50 of retentions shows 938.50.
                                strMsgFatura = Replace(strMsgFatura, "[ITENS.VLR_LIQUIDO1]", Format(dblVlrParcelaAux, "Standard"))
                            End If

                        ' AbsolutePosition is 1-based, so rows 1, 2 and 3 fill template slots 1, 2
                        ' and 3 in id_parcela order.
                        Case 2, 3
                            ' The loop starts on the row the query opened at and advances once per
                            ' pass. Each row therefore fills the slot named by its own position,
                            ' and the loop ends at EOF after two or three rows.
                            While Not rsItensFatura.EOF
                                ' Same retention rule as the single-instalment case, applied to
                                ' each row's own valor_parcela.
                                If bItemRetencao Then
                                    dblVlrRetCofins = GetValorRetencaoCofins(rsItensFatura.Fields("valor_parcela").Value)
                                    dblVlrRetCsll = GetValorRetencaoCsll(rsItensFatura.Fields("valor_parcela").Value)
                                    dblVlrRetIrrf = GetValorRetencaoIrrf(rsItensFatura.Fields("valor_parcela").Value, IIf(rsCliente.Fields("aliquota_retencao").Value = 9.45, True, False))
                                    dblVlrRetPis = GetValorRetencaoPis(rsItensFatura.Fields("valor_parcela").Value)
                                    dblVlrParcelaAux = rsItensFatura.Fields("valor_parcela").Value - (dblVlrRetCofins + dblVlrRetCsll + dblVlrRetIrrf + dblVlrRetPis)
                                    ' The total adds up across rows, while the retention variables
                                    ' are overwritten for each row before its cells are filled.
                                    dblTotalFatura += dblVlrParcelaAux
                                Else
                                    ' Without retention, the gross values of all rows add up. For
                                    ' example, 500.00 and 300.00 give a total of 800.00.
                                    dblTotalFatura += rsItensFatura.Fields("valor_parcela").Value
                                End If

                                ' The link setting is read on every row, and the boleto path is
                                ' read again for every cell, so each link is built from the
                                ' configuration at the moment it is written.
                                If GetConfig("boleto.criarLinkFaturas", Nothing, False, 0) Then
                                    ' The slot number comes from AbsolutePosition. The second row
                                    ' fills [ITENS.SEQ_FATURA2] and links to the file that ends in
                                    ' its own id_parcela.
                                    strMsgFatura = Replace(strMsgFatura, "[ITENS.SEQ_FATURA" & rsItensFatura.AbsolutePosition & "]", "<a href=""" & _
                                                                                GetConfig("boleto.caminhoBoletos", Nothing, False, 0) & _
                                                                                rsCliente.Fields("codigo_ons").Value & _
                                                                                Format(rsFatura.Fields("mes_fatura").Value, "00") & _
                                                                                rsFatura.Fields("ano_fatura").Value & _
                                                                                Format(pIdFatura, "000000") & _
                                                                                rsItensFatura.Fields("id_parcela").Value & _
                                                                                ".pdf" & _
                                                                                """ target=""_blank"">" & _
                                                                                Format(rsItensFatura.Fields("id_parcela").Value, "000") & _
                                                                                "</a>")
                                    ' Due-date cell for the current slot, same link target as its
                                    ' sequence cell.
                                    strMsgFatura = Replace(strMsgFatura, "[ITENS.DAT_VENCTO" & rsItensFatura.AbsolutePosition & "]", "<a href=""" & _
                                                                                GetConfig("boleto.caminhoBoletos", Nothing, False, 0) & _
                                                                                rsCliente.Fields("codigo_ons").Value & _
                                                                                Format(rsFatura.Fields("mes_fatura").Value, "00") & _
                                                                                rsFatura.Fields("ano_fatura").Value & _
                                                                                Format(pIdFatura, "000000") & _
                                                                                rsItensFatura.Fields("id_parcela").Value & _
                                                                                ".pdf" & _
                                                                                """ target=""_blank"">" & _
                                                                                Format(rsItensFatura.Fields("data_vencimento").Value, "dd/MM/yyyy") & _
                                                                                "</a>")
                                    ' Gross value cell for the current slot, formatted with
                                    ' "Standard".
                                    strMsgFatura = Replace(strMsgFatura, "[ITENS.VLR_FATURA" & rsItensFatura.AbsolutePosition & "]", "<a href=""" & _
                                                                                GetConfig("boleto.caminhoBoletos", Nothing, False, 0) & _
                                                                                rsCliente.Fields("codigo_ons").Value & _
                                                                                Format(rsFatura.Fields("mes_fatura").Value, "00") & _
                                                                                rsFatura.Fields("ano_fatura").Value & _
                                                                                Format(pIdFatura, "000000") & _
                                                                                rsItensFatura.Fields("id_parcela").Value & _
                                                                                ".pdf" & _
                                                                                """ target=""_blank"">" & _
                                                                                Format(rsItensFatura.Fields("valor_parcela").Value, "Standard") & _
                                                                                "</a>")

                                    ' COFINS retention for this row only, since the variable was
                                    ' overwritten at the top of the pass.
                                    strMsgFatura = Replace(strMsgFatura, "[ITENS.VLR_COFINS" & rsItensFatura.AbsolutePosition & "]", "<a href=""" & _
                                                                                GetConfig("boleto.caminhoBoletos", Nothing, False, 0) & _
                                                                                rsCliente.Fields("codigo_ons").Value & _
                                                                                Format(rsFatura.Fields("mes_fatura").Value, "00") & _
                                                                                rsFatura.Fields("ano_fatura").Value & _
                                                                                Format(pIdFatura, "000000") & _
                                                                                rsItensFatura.Fields("id_parcela").Value & _
                                                                                ".pdf" & _
                                                                                """ target=""_blank"">" & _
                                                                                Format(dblVlrRetCofins, "Standard") & _
                                                                                "</a>")
                                    ' CSLL retention cell for the current slot.
                                    strMsgFatura = Replace(strMsgFatura, "[ITENS.VLR_CSLL" & rsItensFatura.AbsolutePosition & "]", "<a href=""" & _
                                                                                GetConfig("boleto.caminhoBoletos", Nothing, False, 0) & _
                                                                                rsCliente.Fields("codigo_ons").Value & _
                                                                                Format(rsFatura.Fields("mes_fatura").Value, "00") & _
                                                                                rsFatura.Fields("ano_fatura").Value & _
                                                                                Format(pIdFatura, "000000") & _
                                                                                rsItensFatura.Fields("id_parcela").Value & _
                                                                                ".pdf" & _
                                                                                """ target=""_blank"">" & _
                                                                                Format(dblVlrRetCsll, "Standard") & _
                                                                                "</a>")
                                    ' IRRF retention cell for the current slot.
                                    strMsgFatura = Replace(strMsgFatura, "[ITENS.VLR_IRRF" & rsItensFatura.AbsolutePosition & "]", "<a href=""" & _
                                                                                GetConfig("boleto.caminhoBoletos", Nothing, False, 0) & _
                                                                                rsCliente.Fields("codigo_ons").Value & _
                                                                                Format(rsFatura.Fields("mes_fatura").Value, "00") & _
                                                                                rsFatura.Fields("ano_fatura").Value & _
                                                                                Format(pIdFatura, "000000") & _
                                                                                rsItensFatura.Fields("id_parcela").Value & _
                                                                                ".pdf" & _
                                                                                """ target=""_blank"">" & _
                                                                                Format(dblVlrRetIrrf, "Standard") & _
                                                                                "</a>")
                                    ' PIS retention cell for the current slot.
                                    strMsgFatura = Replace(strMsgFatura, "[ITENS.VLR_PIS" & rsItensFatura.AbsolutePosition & "]", "<a href=""" & _
                                                                                GetConfig("boleto.caminhoBoletos", Nothing, False, 0) & _
                                                                                rsCliente.Fields("codigo_ons").Value & _
                                                                                Format(rsFatura.Fields("mes_fatura").Value, "00") & _
                                                                                rsFatura.Fields("ano_fatura").Value & _
                                                                                Format(pIdFatura, "000000") & _
                                                                                rsItensFatura.Fields("id_parcela").Value & _
                                                                                ".pdf" & _
                                                                                """ target=""_blank"">" & _
                                                                                Format(dblVlrRetPis, "Standard") & _
                                                                                "</a>")
                                    ' Net value of this row, linked to the same boleto as the rest
                                    ' of the slot.
                                    strMsgFatura = Replace(strMsgFatura, "[ITENS.VLR_LIQUIDO" & rsItensFatura.AbsolutePosition & "]", "<a href=""" & _
                                                                                GetConfig("boleto.caminhoBoletos", Nothing, False, 0) & _
                                                                                rsCliente.Fields("codigo_ons").Value & _
                                                                                Format(rsFatura.Fields("mes_fatura").Value, "00") & _
                                                                                rsFatura.Fields("ano_fatura").Value & _
                                                                                Format(pIdFatura, "000000") & _
                                                                                rsItensFatura.Fields("id_parcela").Value & _
                                                                                ".pdf" & _
                                                                                """ target=""_blank"">" & _
                                                                                Format(dblVlrParcelaAux, "Standard") & _
                                                                                "</a>")
                                Else
                                    ' Plain-text variant of the same eight cells, keyed by the
                                    ' row's 1-based position and with no anchors.
                                    strMsgFatura = Replace(strMsgFatura, "[ITENS.SEQ_FATURA" & rsItensFatura.AbsolutePosition & "]", Format(rsItensFatura.Fields("id_parcela").Value, "000"))
                                    ' Due date for this slot, formatted dd/MM/yyyy.
                                    strMsgFatura = Replace(strMsgFatura, "[ITENS.DAT_VENCTO" & rsItensFatura.AbsolutePosition & "]", Format(rsItensFatura.Fields("data_vencimento").Value, "dd/MM/yyyy"))
                                    ' Gross value for this slot, with two decimals.
                                    strMsgFatura = Replace(strMsgFatura, "[ITENS.VLR_FATURA" & rsItensFatura.AbsolutePosition & "]", Format(rsItensFatura.Fields("valor_parcela").Value, "Standard"))
                                    strMsgFatura = Replace(strMsgFatura, "[ITENS.VLR_COFINS" & rsItensFatura.AbsolutePosition & "]", Format(dblVlrRetCofins, "Standard"))
                                    strMsgFatura = Replace(strMsgFatura, "[ITENS.VLR_CSLL" & rsItensFatura.AbsolutePosition & "]", Format(dblVlrRetCsll, "Standard"))
                                    strMsgFatura = Replace(strMsgFatura, "[ITENS.VLR_IRRF" & rsItensFatura.AbsolutePosition & "]", Format(dblVlrRetIrrf, "Standard"))
                                    strMsgFatura = Replace(strMsgFatura, "[ITENS.VLR_PIS" & rsItensFatura.AbsolutePosition & "]", Format(dblVlrRetPis, "Standard"))
                                    ' Net value for this slot. It stays 0.00 when retention is
                                    ' off.
                                    strMsgFatura = Replace(strMsgFatura, "[ITENS.VLR_LIQUIDO" & rsItensFatura.AbsolutePosition & "]", Format(dblVlrParcelaAux, "Standard"))
                                End If
                                ' Filling must happen before this move. Moving earlier would
                                ' change AbsolutePosition and put each row's values in the next
                                ' slot.
                                rsItensFatura.MoveNext()
                            End While
                    End Select

                    ' The template has slots 1 to 3. Slots beyond the number of instalments are
                    ' blanked so no raw tags remain.
                    If rsItensFatura.RecordCount > 0 Then
                        ' With 1 instalment slots 2 and 3 are blanked, and with 2 only slot 3.
                        ' With 3 the range runs from 4 to 3, so the loop body never runs.
                        For i As Integer = rsItensFatura.RecordCount + 1 To 3
                            ' Each leftover tag is replaced with an empty string, so its table
                            ' cells appear empty in the output.
                            strMsgFatura = Replace(strMsgFatura, "[ITENS.SEQ_FATURA" & i & "]", "")
                            strMsgFatura = Replace(strMsgFatura, "[ITENS.DAT_VENCTO" & i & "]", "")
                            strMsgFatura = Replace(strMsgFatura, "[ITENS.VLR_FATURA" & i & "]", "")
                            strMsgFatura = Replace(strMsgFatura, "[ITENS.VLR_COFINS" & i & "]", "")
                            strMsgFatura = Replace(strMsgFatura, "[ITENS.VLR_CSLL" & i & "]", "")
                            strMsgFatura = Replace(strMsgFatura, "[ITENS.VLR_IRRF" & i & "]", "")
                            strMsgFatura = Replace(strMsgFatura, "[ITENS.VLR_PIS" & i & "]", "")
                            strMsgFatura = Replace(strMsgFatura, "[ITENS.VLR_LIQUIDO" & i & "]", "")
                        Next
                    End If

                    ' The total is the sum of net values when retention applies, otherwise the sum
                    ' of gross instalment values.
                    strMsgFatura = Replace(strMsgFatura, "[SISTEMA.TOTAL_FATURA]", Format(dblTotalFatura, "Standard"))
                    ' The amount in words uses the same total as the figure, so both always agree.
                    strMsgFatura = Replace(strMsgFatura, "[SISTEMA.VALOR_EXTENSO]", modPrincipal.GetNumeroPorExtenso(dblTotalFatura))

                    'Mensagem de link para NF-e
                    Dim msgHtmlLinkNfe As String = ""
                    ' The same condition as the section choice above, so this message is built
                    ' only when the NF-e table was inserted into the template.
                    If criarLinkFaturaXml And nomeArquivoXmlNfe <> "" Or criarLinkFaturaDanfe And nomeArquivoPdfDanfe <> "" Then

                        ' The number format pads to nine digits with group separators from the
                        ' current culture. For example, 12345 becomes 000,012,345, or 000.012.345
                        ' under pt-BR.
                        If Not IsDBNull(rsFatura.Fields("id_nfe").Value) Then msgHtmlLinkNfe = "Número: <b>" & Format(rsFatura.Fields("id_nfe").Value, "000,000,000") & "</b>"
                        ' Each identification part is added only when its field is non-null. A
                        ' missing series or key simply drops that part.
                        If Not IsDBNull(rsFatura.Fields("serie_nfe").Value) Then
                            ' Separators are added only between parts that exist, so a missing
                            ' number or series leaves no leading gap.
                            If msgHtmlLinkNfe <> "" Then msgHtmlLinkNfe &= " &nbsp &nbsp &nbsp &nbsp "
                            ' Series is padded to three digits, so 1 becomes "001".
                            msgHtmlLinkNfe &= "Série: <b>" & Format(rsFatura.Fields("serie_nfe").Value, "000") & "</b>"
                        End If
                        ' Access key is appended as stored text, with no grouping or padding.
                        If Not IsDBNull(rsFatura.Fields("chave_acesso_nfe").Value) Then
                            If msgHtmlLinkNfe <> "" Then msgHtmlLinkNfe &= " &nbsp &nbsp &nbsp &nbsp "
                            msgHtmlLinkNfe &= "Chave de acesso: <b>" & rsFatura.Fields("chave_acesso_nfe").Value.ToString & "</b>"
                        End If
                        ' The two line breaks are added only when at least one identification part
                        ' exists. "Download:" follows either way.
                        If msgHtmlLinkNfe <> "" Then msgHtmlLinkNfe &= "<br><br>"

                        ' When no identification part exists, the message starts directly with
                        ' "Download:".
                        msgHtmlLinkNfe &= "Download:"

                        ' Each link depends on its own flag; each link also needs its file name.
                        If criarLinkFaturaXml And nomeArquivoXmlNfe <> "" Then
                            ' The XML link target is the file name passed in, used as given, and
                            ' it opens in a new window.
                            msgHtmlLinkNfe &= " &nbsp &nbsp &nbsp &nbsp [&nbsp<b><a href=""" & nomeArquivoXmlNfe & """ target=""_blank"">XML</a></b>&nbsp]"
                        End If
                        If criarLinkFaturaDanfe And nomeArquivoPdfDanfe <> "" Then
                            ' When both links appear, the DANFE link follows the XML link,
                            ' separated by the same run of spaces.
                            msgHtmlLinkNfe &= " &nbsp &nbsp &nbsp &nbsp [&nbsp<b><a href=""" & nomeArquivoPdfDanfe & """ target=""_blank"">DANFE</a></b>&nbsp]"
                        End If
                    End If
                    ' Runs in both cases. When the section was inserted, the tag sits inside it
                    ' and receives the message built above.
                    strMsgFatura = Replace(strMsgFatura, "[SISTEMA.MENSAGEM_NOTA_FISCAL_ELETRONICA]", msgHtmlLinkNfe)


                    ' Adiciona a clausula de condição
                    strSql = "SELECT `mes_fatura`, `ano_fatura`, `avc_numero`, `avc_data`, `contrato`, juros_id_fatura_ref, juros_id_parcela_ref, juros_id_sub_parcela_ref "
                    ' The comma join, with the WHERE below, keeps only invoices whose id_concessao
                    ' exists in concessoes. An invoice without a matching concession gives no row
                    ' for the history.
                    strSql &= "FROM `faturas` `f`, `concessoes` `c` "
                    strSql &= "WHERE `f`.`id_concessao` = `c`.`id` "
                    strSql &= "AND `id_fatura` = " & pIdFatura & " "

                    ' The history tag is replaced only when this query succeeds.
                    If Consultar(strSql, rsTemp) = "" Then
                        ' History follows the invoice type, using the same five values as the
                        ' title and the payment-data query.
                        Select Case rsFatura.Fields("tipo_fatura").Value.ToString
                            Case "avc"
                                ' These four AVC numbers get fixed, upper-cased history texts.
                                ' Every other number uses the configured template.
                                Select Case rsTemp.Fields("avc_numero").Value
                                    Case "839602"
                                        strHistoricoFat = " - Aviso de Débito Complementar (AVD) Novembro/13 - Diferenças retroativas de PIS/PASEP e COFINS conforme CARTA ONS – 0580/220/2013.".ToUpper
                                    Case "839603"
                                        strHistoricoFat = " - Aviso de Débito Complementar-2 (AVD) Novembro/13 - Ressarcimento de Indisponibilidade de Equipamento.".ToUpper
                                    Case "839702"
                                        strHistoricoFat = " - Aviso de Débito Complementar (AVD) Novembro/13 - Diferenças retroativas de PIS/PASEP e COFINS conforme CARTA ONS – 0580/220/2013.".ToUpper
                                    Case "839703"
                                        strHistoricoFat = " - Aviso de Débito Complementar-2 (AVD) Novembro/13 - Ressarcimento de Indisponibilidade de Equipamento.".ToUpper
                                    Case Else
                                        strHistoricoFat = GetConfig("fatura.avc.historicoFaturamento", Nothing, False, 0)
                                        ' The configured template may hold the [contrato],
                                        ' [avc_numero], [avc_data], [mes_fatura] and [ano_fatura]
                                        ' tags. Month is padded to two digits and the date is
                                        ' shown as dd/MM/yyyy.
                                        strHistoricoFat = Replace(strHistoricoFat, "[contrato]", rsTemp.Fields("contrato").Value.ToString)
                                        ' avc_numero is inserted as stored, without padding or
                                        ' formatting.
                                        strHistoricoFat = Replace(strHistoricoFat, "[avc_numero]", rsTemp.Fields("avc_numero").Value)
                                        strHistoricoFat = Replace(strHistoricoFat, "[avc_data]", Format(rsTemp.Fields("avc_data").Value, "dd/MM/yyyy"))
                                        strHistoricoFat = Replace(strHistoricoFat, "[mes_fatura]", Format(rsTemp.Fields("mes_fatura").Value, "00"))
                                        ' Year is inserted as stored, while the header uses a
                                        ' four-digit format for the same field.
                                        strHistoricoFat = Replace(strHistoricoFat, "[ano_fatura]", rsTemp.Fields("ano_fatura").Value)
                                End Select

                                ' The PIS/COFINS note is appended only for invoices flagged "S",
                                ' after two line breaks.
                                If bPisCofins Then strHistoricoFat &= "<BR><BR>" & GetConfig("fatura.avc.historicoFaturamento.pisCofins", Nothing, False, 0)

                                ' The invoice note is appended only when its configured text is
                                ' not empty.
                                If GetConfig("fatura.avc.historicoFaturamento.notaFiscal", Nothing, False, 0) <> "" Then strHistoricoFat &= "<BR><BR>" & GetConfig("fatura.avc.historicoFaturamento.notaFiscal", Nothing, False, 0)

                                ' The NF-e line needs both the number and the access key to be
                                ' non-null, as well as the display flag.
                                If mostrarChaveAcessoHistoricoFatura And Not IsDBNull(rsFatura.Fields("id_nfe").Value) And Not IsDBNull(rsFatura.Fields("chave_acesso_nfe").Value) Then
                                    ' The NF-e number uses the same nine-digit grouped format as
                                    ' the NF-e section, so 12345 shows as 000,012,345 under an
                                    ' en-US culture.
                                    strHistoricoFat &= "<br><br> - NF-e nº <b>" & Format(rsFatura.Fields("id_nfe").Value, "000,000,000") & "</b> / Chave de acesso: <b>" & rsFatura.Fields("chave_acesso_nfe").Value.ToString & "</b> / Acesse <b><a href=""" & enderecoConsultaNfe & """ target=""_blank"">" & enderecoConsultaNfe & "</a></b> para consultar a NF-e completa."
                                End If
                            Case "cct"
                                ' CCT history is looked up first for this invoice, then per
                                ' client, then in configuration. [periodo] becomes MM/yyyy, for
                                ' example 03/2014.
                                strHistoricoFat = GetValorCampoTabela("`historico`", "`faturas_historico`", "`id_fatura` = " & pIdFatura & " AND `tipo_fatura` = 'cct'", "")
                                ' An empty result here means no invoice-specific history was
                                ' found, and the client's CCT history is tried instead.
                                If strHistoricoFat = "" Then
                                    ' GetHistoricoCctCliente receives the raw codigo_ons, and its
                                    ' [periodo] tag is filled the same way as the invoice history.
                                    strHistoricoFat = Replace(GetHistoricoCctCliente(rsFatura.Fields("codigo_ons").Value), "[periodo]", Format(rsFatura.Fields("mes_fatura").Value, "00") & "/" & Format(rsFatura.Fields("ano_fatura").Value, "0000").ToString)
                                Else
                                    strHistoricoFat = Replace(strHistoricoFat, "[periodo]", Format(rsFatura.Fields("mes_fatura").Value, "00") & "/" & Format(rsFatura.Fields("ano_fatura").Value, "0000").ToString)
                                End If
                                ' The configured fallback is used as is, without the [periodo]
                                ' replacement.
                                If strHistoricoFat = "" Then strHistoricoFat = GetConfig("fatura.cct.historicoFaturamento", Nothing, False, 0)

                                ' This check comes after the fallback, so the NF-e line is
                                ' appended whichever of the three sources supplied the text.
                                If mostrarChaveAcessoHistoricoFatura And Not IsDBNull(rsFatura.Fields("id_nfe").Value) And Not IsDBNull(rsFatura.Fields("chave_acesso_nfe").Value) Then
                                    strHistoricoFat &= "<br><br> - NF-e nº <b>" & Format(rsFatura.Fields("id_nfe").Value, "000,000,000") & "</b> / Chave de acesso: <b>" & rsFatura.Fields("chave_acesso_nfe").Value.ToString() & "</b> / Acesse <b><a href=""" & enderecoConsultaNfe & """ target=""_blank"">" & enderecoConsultaNfe & "</a></b> para consultar a NF-e completa."
                                End If
                            Case "cci"
                                ' CCI history follows the same order as CCT: invoice, then client,
                                ' then configuration.
                                strHistoricoFat = GetValorCampoTabela("`historico`", "`faturas_historico`", "`id_fatura` = " & pIdFatura & " AND `tipo_fatura` = 'cci'", "")
                                If strHistoricoFat = "" Then
                                    ' GetHistoricoCciCliente does here what the CCT helper does in
                                    ' the branch above.
                                    strHistoricoFat = Replace(GetHistoricoCciCliente(rsFatura.Fields("codigo_ons").Value), "[periodo]", Format(rsFatura.Fields("mes_fatura").Value, "00") & "/" & Format(rsFatura.Fields("ano_fatura").Value, "0000").ToString)
                                Else
                                    strHistoricoFat = Replace(strHistoricoFat, "[periodo]", Format(rsFatura.Fields("mes_fatura").Value, "00") & "/" & Format(rsFatura.Fields("ano_fatura").Value, "0000").ToString)
                                End If
                                ' As in the CCT branch, this fallback text keeps any [periodo] tag
                                ' exactly as configured.
                                If strHistoricoFat = "" Then strHistoricoFat = GetConfig("fatura.cci.historicoFaturamento", Nothing, False, 0)
                                If mostrarChaveAcessoHistoricoFatura And Not IsDBNull(rsFatura.Fields("id_nfe").Value) And Not IsDBNull(rsFatura.Fields("chave_acesso_nfe").Value) Then
                                    strHistoricoFat &= "<br><br> - NF-e nº <b>" & Format(rsFatura.Fields("id_nfe").Value, "000,000,000") & "</b> / Chave de acesso: <b>" & rsFatura.Fields("chave_acesso_nfe").Value.ToString & "</b> / Acesse <b><a href=""" & enderecoConsultaNfe & """ target=""_blank"">" & enderecoConsultaNfe & "</a></b> para consultar a NF-e completa."
                                End If
                            Case "juros"
                                ' Interest history comes only from configuration. Its three
                                ' reference tags are filled from the history query row.
                                strHistoricoFat = GetConfig("fatura.juros.historicoFaturamento", Nothing, False, 0)
                                ' A null reference to the original invoice, instalment or
                                ' sub-instalment is shown as 0.
                                strHistoricoFat = Replace(strHistoricoFat, "[juros_id_fatura_ref]", IIf(IsDBNull(rsTemp.Fields("juros_id_fatura_ref").Value), 0, rsTemp.Fields("juros_id_fatura_ref").Value))
                                ' A stored reference such as invoice 42 replaces its tag as 42.
                                ' The parcel and sub-parcel references below work the same way.
                                strHistoricoFat = Replace(strHistoricoFat, "[juros_id_parcela_ref]", IIf(IsDBNull(rsTemp.Fields("juros_id_parcela_ref").Value), 0, rsTemp.Fields("juros_id_parcela_ref").Value))
                                strHistoricoFat = Replace(strHistoricoFat, "[juros_id_sub_parcela_ref]", IIf(IsDBNull(rsTemp.Fields("juros_id_sub_parcela_ref").Value), 0, rsTemp.Fields("juros_id_sub_parcela_ref").Value))
                                If mostrarChaveAcessoHistoricoFatura And Not IsDBNull(rsFatura.Fields("id_nfe").Value) And Not IsDBNull(rsFatura.Fields("chave_acesso_nfe").Value) Then
                                    strHistoricoFat &= "<br><br> - NF-e nº <b>" & Format(rsFatura.Fields("id_nfe").Value, "000,000,000") & "</b> / Chave de acesso: <b>" & rsFatura.Fields("chave_acesso_nfe").Value.ToString & "</b> / Acesse <b><a href=""" & enderecoConsultaNfe & """ target=""_blank"">" & enderecoConsultaNfe & "</a></b> para consultar a NF-e completa."
                                End If
                            Case "avulsa"
                                ' This configured text is the starting value. It stays when
                                ' mensagens_avulsa has no nonzero codigo_ons for the client.
                                strHistoricoFat = GetConfig("fatura.avulsa.historicoFaturamento", Nothing, False, 0)
                                ' The per-client message is used only when mensagens_avulsa has a
                                ' nonzero codigo_ons for this client. A null client code is looked
                                ' up as 0.
                                If GetValorCampoTabela("codigo_ons", "mensagens_avulsa", "codigo_ons =" & IIf(IsDBNull(rsFatura.Fields("codigo_ons").Value), 0, rsFatura.Fields("codigo_ons").Value), 0) <> 0 Then
                                    ' If the client's message row carries a nonzero id_fatura, the
                                    ' lookup is made for this invoice. Otherwise it is made with
                                    ' invoice 0.
                                    If GetValorCampoTabela("id_fatura", "mensagens_avulsa", "codigo_ons =" & IIf(IsDBNull(rsFatura.Fields("codigo_ons").Value), 0, rsFatura.Fields("codigo_ons").Value), 0) <> 0 Then
                                        ' GetHistoricoAvulsaCliente receives this invoice's id
                                        ' here, and [periodo] becomes MM/yyyy as in the other
                                        ' branches.
                                        strHistoricoFat = Replace(GetHistoricoAvulsaCliente(rsFatura.Fields("codigo_ons").Value, pIdFatura), "[periodo]", Format(rsFatura.Fields("mes_fatura").Value, "00") & "/" & Format(rsFatura.Fields("ano_fatura").Value, "0000").ToString)
                                    Else
                                        ' Invoice 0 is passed when the client's message row is not
                                        ' tied to a specific invoice.
                                        strHistoricoFat = Replace(GetHistoricoAvulsaCliente(rsFatura.Fields("codigo_ons").Value, 0), "[periodo]", Format(rsFatura.Fields("mes_fatura").Value, "00") & "/" & Format(rsFatura.Fields("ano_fatura").Value, "0000").ToString)
                                    End If
                                End If
                                ' In VB, comparing a String to Nothing with = is also true for "",
                                ' so an empty history and a missing one both fall back to the
                                ' configured text.
                                If strHistoricoFat = Nothing Then strHistoricoFat = GetConfig("fatura.avulsa.historicoFaturamento", Nothing, False, 0)

                                If mostrarChaveAcessoHistoricoFatura And Not IsDBNull(rsFatura.Fields("id_nfe").Value) And Not IsDBNull(rsFatura.Fields("chave_acesso_nfe").Value) Then
                                    strHistoricoFat &= "<br><br> - NF-e nº <b>" & Format(rsFatura.Fields("id_nfe").Value, "000,000,000") & "</b> / Chave de acesso: <b>" & rsFatura.Fields("chave_acesso_nfe").Value.ToString & "</b> / Acesse <b><a href=""" & enderecoConsultaNfe & """ target=""_blank"">" & enderecoConsultaNfe & "</a></b> para consultar a NF-e completa."
                                End If
                        End Select

                        ' Each history branch sets strHistoricoFat from scratch, so nothing is
                        ' carried over from another type.
                        strMsgFatura = Replace(strMsgFatura, "[SISTEMA.MENSAGEM_HISTORICO_FATURAMENTO]", strHistoricoFat)
                    End If

                    ' Adiciona a clausula de condição
                    strSql = "SELECT `valor` "
                    ' Payment data comes from configuration rows named by the invoice type, one
                    ' row per line of text.
                    strSql &= "FROM `configuracoes` "
                    ' tipo_fatura must be one of these five. Only these branches add the WHERE
                    ' that the following AND depends on.
                    Select Case rsFatura.Fields("tipo_fatura").Value.ToString
                        ' LIKE with a trailing % matches every line key of the type, for example
                        ' fatura.avc.dadosPagamento.linha1, linha2 and so on.
                        Case "avc"
                            strSql &= "WHERE `nome` LIKE ('fatura.avc.dadosPagamento.linha%') "
                        Case "cct"
                            strSql &= "WHERE `nome` LIKE ('fatura.cct.dadosPagamento.linha%') "
                        Case "cci"
                            strSql &= "WHERE `nome` LIKE ('fatura.cci.dadosPagamento.linha%') "
                        Case "juros"
                            strSql &= "WHERE `nome` LIKE ('fatura.juros.dadosPagamento.linha%') "
                        Case "avulsa"
                            strSql &= "WHERE `nome` LIKE ('fatura.avulsa.dadosPagamento.linha%') "
                    End Select
                    ' Lines with an empty valor are dropped, so they leave no blank <BR> gaps in
                    ' the payment block.
                    strSql &= "AND `valor` <> '' "
                    ' The lines sort as text by name. For example, "linha10" comes before
                    ' "linha2", so names need zero padding to keep a numeric order.
                    strSql &= "ORDER BY `nome` "

                    ' Executa a query e retorna a mensagem caso hajá erro
                    Select Case Consultar(strSql, rsMsgFatura)
                        ' Any non-empty result from Consultar leaves strMsgDadosPagto empty. No
                        ' error message is returned for this query.
                        Case ""
                            Do While Not rsMsgFatura.EOF
                                ' A <BR> goes between lines but not after the last one, since
                                ' AbsolutePosition is 1-based. Three lines give "a<BR>b<BR>c".
                                strMsgDadosPagto &= rsMsgFatura.Fields("valor").Value & IIf(rsMsgFatura.AbsolutePosition < rsMsgFatura.RecordCount, "<BR>", "")
                                rsMsgFatura.MoveNext()
                            Loop
                    End Select
                    ' Replaced on every successful template path, with an empty string when no
                    ' lines were read.
                    strMsgFatura = Replace(strMsgFatura, "[SISTEMA.MENSAGEM_DADOS_PAGAMENTO]", strMsgDadosPagto)

                    ' Any tag that none of the steps above handled stays in the returned text as
                    ' written.
                    Return strMsgFatura

                ' Consultar returning "-1" is reported as a missing template. Any other non-empty
                ' result is reported as a query error.
                Case "-1"
                    Return "Modelo não encontrado!"
                Case Else
                    Return "Ocorreu um erro ao consultar o modelo da fatura!"
            End Select
        Else
            ' If the invoice, item or company query fails, the result is an empty string rather
            ' than a message.
            Return ""
        End If
    End Function

#End Region
End Module
