''' <summary>
''' Builds the data for registered billing slips and their remittance file. GetArquivoRemessa turns
''' a recordset of instalments into fixed 240-position records. GetNossoNumero, GetFatorVencimento,
''' GetCodigoBarras and GetLinhaDigitavel produce the slip number, due-date factor, barcode and
''' typed line, with check digits from the modulo 10 and modulo 11 helpers; the barcode must exist
''' before the typed line, which re-slices it. GetCodigoOcorrencia and the two code tables turn
''' return codes into Portuguese messages, and the GetIdentificacaoBoleto functions map a slip back
''' to client and instalment ids. State is shared only through GetConfig/SetConfig keys; the
''' remittance counter is read, incremented and written back once per file.
''' </summary>
Module modBoletoCaixaEconomica

    'Arquivo resultado da concatenação da linha de registro dos 2 segmentos (P, Q) cobrança

    Public Function GetArquivoRemessa(ByVal rst As ADODB.Recordset) As String

        ' Builds the whole remittance text in one string: file header, one lot header, a P and a Q
        ' detail record for each title that has a DOC contact, then the lot trailer and the file
        ' trailer. The caller must pass rst positioned on its first row, with the fields
        ' id_fatura, id_parcela, id_sub_parcela, nosso_numero, data_vencimento, valor_parcela and
        ' data_emissao. The loop reads rst to EOF, so the caller gets it back at the end. The new
        ' file counter is saved with SetConfig only once all records are built.
        Dim strSQL As String = ""
        Dim strArquivo As String = ""


        ' The file number is the stored config value plus one. For example, a stored 41 gives 42,
        ' written as 000042 in the file header and 00000042 in the lot header. The new value is
        ' saved only at the end of the function, so an exception before that point leaves the
        ' stored counter as it was and the next run reuses the number.
        Dim intSequencialArquivo As Integer = GetConfig("boleto.sequencialRemessa") + 1

        ' Numbers the detail records inside the lot and goes up once after P and once after Q. The
        ' first written title therefore gets 00001 and 00002 and the second gets 00003 and 00004.
        ' The counters below that start at 1 are never changed; each one stands for a single fixed
        ' record (a header or trailer) in the trailer totals.
        Dim intSequencialRegistrosRemessa As Integer = 1
        Dim intSequencialRegistroConvenio As Integer = 1
        Dim intSequencialRegistrosOcorrencia As Integer = 1
        ' Counts detail records only. It starts at 0 and rises by 2 for each written title, and
        ' skipped titles add nothing. Both trailer totals are built from it.
        Dim intSequencialRegistrosTrailler As Integer = 0
        Dim intSequencialRegistroTrailler As Integer = 1

        ' Used only in the file-trailer total, where it adds one record to the count.
        Dim intSequencialRegistros As Integer = 1


        ' Config values are zero-padded on the left to their field width, but PadLeft never
        ' shortens a value, so an agency longer than five characters would widen every line that
        ' contains it. The cedente code is also cut with Left to six characters: "42" becomes
        ' "000042" and "12345678" becomes "123456". The agency digit is written as stored and has
        ' to be exactly one character.
        Dim strNumeroBanco As String = GetConfig("boleto.numeroBanco").ToString.PadLeft(3, "0")
        Dim strAgencia As String = GetConfig("boleto.cedente.agencia").ToString.PadLeft(5, "0")
        Dim strAgenciaDigito As String = GetConfig("boleto.cedente.agenciaDigito").ToString
        Dim strCodigoCedente As String = Left(GetConfig("boleto.cedente.codigo").ToString.PadLeft(6, "0"), 6)

        '-------------------------------------------------------------------------------------------------
        ' O CÓDIGO DO CEDENTE É DADO PELO BANCO
        '-------------------------------------------------------------------------------------------------

        Dim rstEmpresa As New ADODB.Recordset
        ' Only the current (first) row of the empresa table is read. Its cnpj and razao_social
        ' fill both headers.
        Call Consultar("SELECT * FROM `empresa` ", rstEmpresa)

        ' Reused for every title's contact query and closed after each use, because an ADO
        ' Recordset has to be closed before it can be opened again.
        Dim rstSacado As New ADODB.Recordset

        '-------------------------------------------------------------------------------------------------
        ' REGISTRO HEADER DO ARQUIVO REMESSA
        '-------------------------------------------------------------------------------------------------

        ' OBRIGATÓRIO
        ' ESTE REGISTRO IDENTIFICA O BANCO, A EMPRESA CEDENTE E O ARQUIVO DE REMESSA.

        strArquivo += strNumeroBanco                                                                        ' 001-003 - Código do Banco   
        ' Each record is built by appending fixed-width fields in position order. With a
        ' one-character agency digit, the fields of this header add up to exactly 240 characters.
        ' Any field of the wrong width shifts every field after it and every later check the bank
        ' makes on positions.
        strArquivo += "0000"                                                                                ' 004-007 - Lote de Serviço  
        strArquivo += "0"                                                                                   ' 008-008 - Tipo de Registro   
        strArquivo += Space(9)                                                                              ' 009-017 - Branco   
        strArquivo += "2"                                                                                   ' 018-018 - Tipo de Inscrição   | 1 - Pessoa Física  | 2 - Pessoa Jurídica
        ' Non-digits are stripped from the company CNPJ before it is padded to 14. The lot header
        ' writes the same number padded to 15, because its field is one position wider.
        strArquivo += GetNumericFromString(rstEmpresa.Fields("cnpj").Value).Trim.PadLeft(14, "0")           ' 019-032 - Número de Inscrição
        strArquivo += "00000000000000000000"                                                                ' 033-052 - Brancos  
        strArquivo += strAgencia                                                                            ' 053-057 - Agência    
        strArquivo += strAgenciaDigito                                                                      ' 058-058 - Dígito Verificador da Agência
        strArquivo += strCodigoCedente                                                                      ' 059-064 - Código do Cedente   
        strArquivo += "0000000"                                                                             ' 065-071 - Brancos  
        strArquivo += "0"                                                                                   ' 072-072 - Dígito Verificador da Ag/Conta    
        ' Padding to 30 and then taking Left 30 makes the name exactly 30 characters whether it
        ' started shorter or longer; a 45-character name keeps its first 30. RemoveSpecialChar is
        ' applied after that cut, and the same pad-then-cut pattern is used for every text field
        ' of the payer below.
        strArquivo += RemoveSpecialChar(Left(rstEmpresa.Fields("razao_social").Value.ToString.PadRight(30, " "), 30), False)                              ' 073-102 - Nome da Empresa  
        strArquivo += "CAIXA ECONOMICA FEDERAL".PadRight(30, " ")                                           ' 103-132 - Nome do Banco   
        strArquivo += Space(10)                                                                             ' 133-142 - Brancos   
        strArquivo += "1"                                                                                   ' 143-143 - Código Remessa | Remessa = 1 | Retorno = 2 
        ' The date is written as ddMMyyyy. On the next line HHmmss uses the 24-hour clock, so
        ' 2:05:09 PM is written as 140509.
        strArquivo += Format(Now, "ddMMyyyy")                                                               ' 144-151 - Data de Geração do Arquivo da Remessa  
        strArquivo += Format(Now, "HHmmss")                                                                 ' 152-157 - Hora de Geração do Arquivo da Remessa  
        strArquivo += Format(intSequencialArquivo, "000000")                                                ' 158-163 - Número Sequencial do Arquivo  
        strArquivo += "050"                                                                                 ' 164-166 - Versão Layout Arquivo 
        strArquivo += "00000"                                                                               ' 167-171 - Densidade de Gravação do Arquivo  
        strArquivo += Space(20)                                                                             ' 172-191 - Reservado Banco  
        ' Positions 192-211 carry the production literal. Rejection codes 81 and 82 in
        ' GetCodigoRejeicaoNota_C047A are the bank's messages about the REMESSA-TESTE literal.
        strArquivo += "REMESSA-PRODUCAO".PadRight(20, " ")                                                  ' 192-211 - Reservado Empresa (Produção)
        strArquivo += Space(4)                                                                              ' 212-215 - Versão Layout Lote 
        strArquivo += Space(25)                                                                             ' 216-240 - Reservado Banco  
        ' vbNewLine is a carriage return plus a line feed. Every record, including the last, ends
        ' with these two characters after its 240 positions.
        strArquivo += vbNewLine

        '-------------------------------------------------------------------------------------------------
        ' REGISTRO HEADER DO LOTE DO ARQUIVO REMESSA
        ' OBRIGATÓRIO
        ' ESTE REGISTRO INICIALIZA UM LOTE DE SERVIÇO
        '-------------------------------------------------------------------------------------------------
        strArquivo += strNumeroBanco                                                                        ' 001-003 - Código do Banco   
        ' This opens lot 0001, the only lot the function writes. That is why every detail record
        ' and the lot trailer repeat 0001 and the file trailer reports one lot. The fields of this
        ' header also add up to 240 positions.
        strArquivo += "0001"                                                                                ' 004-007 - Lote de Serviço  
        strArquivo += "1"                                                                                   ' 008-008 - Tipo de Registro 
        strArquivo += "R"                                                                                   ' 009-009 - Tipo de Operação                | Remessa = R  
        strArquivo += "01"                                                                                  ' 010-011 - Tipo de Serviço  
        strArquivo += "00"                                                                                  ' 012-013 - Natureza da Prestação de Serviço
        strArquivo += "030"                                                                                 ' 014-016 - Versão Layout Lote   
        strArquivo += Space(1)                                                                              ' 017-017 - Brancos   
        strArquivo += "2"                                                                                   ' 018-018 - Tipo de Inscrição               | Pessoa Física = 1 | Pessoa Jurídica = 2
        strArquivo += GetNumericFromString(rstEmpresa.Fields("cnpj").Value.ToString).PadLeft(15, "0")       ' 019-033 - Número de Inscrição  
        strArquivo += strCodigoCedente                                                                      ' 034-039 - Código do Cedente   
        strArquivo += "00000000000000"                                                                      ' 040-053 - Brancos 
        strArquivo += strAgencia                                                                            ' 054-058 - Agência    
        strArquivo += strAgenciaDigito                                                                      ' 059-059 - Dígito Verificador da Ag/Conta 
        ' The same six-character cedente code fills both the Código do Cedente and the Código do
        ' Beneficiário fields of this header.
        strArquivo += strCodigoCedente                                                                      ' 060-065 - Código do Beneficiário 
        strArquivo += "0000000"                                                                             ' 066-072 - Brancos  
        strArquivo += "0"                                                                                   ' 073-073 - Dígito Verificador da Ag/Conta
        strArquivo += RemoveSpecialChar(Left(rstEmpresa.Fields("razao_social").Value.ToString.PadRight(30, " "), 30), False)                              ' 074-103 - Nome da Empresa  
        strArquivo += Space(40)                                                                             ' 104-143 - Mensagem 1
        strArquivo += Space(40)                                                                             ' 144-183 - Mensagem 2
        ' The same counter as in the file header, here formatted with eight digits.
        strArquivo += Format(intSequencialArquivo, "00000000")                                              ' 184-191 - Número Remessa/Retorno
        strArquivo += Format(Now, "ddMMyyyy")                                                               ' 192-199 - Data de Grav. Remessa/Retorno 
        strArquivo += "00000000"                                                                            ' 200-207 - Data de Crédito  
        strArquivo += Space(33)                                                                             ' 208-240 - Brancos   
        strArquivo += vbNewLine
        ' Closed only here because both headers read the company name and CNPJ from it.
        rstEmpresa.Close()

        ' Loops until EOF. Both the skip path and the write path call MoveNext; without it the
        ' same row would be queried again forever.
        While rst.EOF <> True

            '-------------------------------------------------------------------------------------------------
            ' CONSULTA CONTATOS DO TIPO DOCUMENTO
            strSQL = "SELECT c.codigo_ons, c.cnpj, c.razao_social, con.endereco, con.numero, con.bairro, con.cep, con.cidade, con.uf "
            ' Joins the client, client-contact, contact, invoice and instalment tables to find the
            ' payer's data for the current instalment. The client and contact table names come
            ' from the strTabela variables. The three ids are inserted without quotes, so they
            ' have to be numeric values.
            strSQL += "FROM " & strTabelaClientes & " c, " & strTabelaClientesContatos & " cc, " & strTabelaContatos & " con, faturas f, faturas_det p "
            strSQL += "WHERE c.codigo_ons = cc.id_cliente "
            strSQL += "AND cc.id_contato = con.id "
            strSQL += "AND c.codigo_ons = f.codigo_ons "
            strSQL += "AND f.id_fatura = p.id_fatura "
            strSQL += "AND p.id_fatura = " & rst.Fields("id_fatura").Value & " "
            strSQL += "AND p.id_parcela = " & rst.Fields("id_parcela").Value & " "
            strSQL += "AND p.id_sub_parcela = " & rst.Fields("id_sub_parcela").Value & " "
            ' Only contacts of type DOC qualify. If several rows match, only the row rstSacado is
            ' on after the query feeds segment Q.
            strSQL += "AND cc.tipo = 'DOC' "

            ' A non-empty return from Consultar is treated as no payer contact. The title is then
            ' skipped with no P or Q record and no counter change, so the sequence numbers and
            ' trailer totals stay consistent with what was actually written.
            If Consultar(strSQL, rstSacado) <> "" Then
                '-------------------------------------------------------------------------------------------------
                ' CASO NÃO TENHA CONTATO NÃO TEM NADA PARA IMPRIMIR O BOLETO
                ' An empty result leaves rstSacado open, and it is closed so the next query can open it.
                If rstSacado.State = ADODB.ObjectStateEnum.adStateOpen Then rstSacado.Close()
                rst.MoveNext()
            Else

                '-------------------------------------------------------------------------------------------------
                ' REGISTRO DETALHE
                ' OBRIGATÓRIO
                ' ESTE REGISTRO INDICA OS DADOS DO TÍTULO A SER GERADO JUNTO AO BANCO, SEGMENTO P.
                '-------------------------------------------------------------------------------------------------

                ' COBRANÇA REGISTRADA...........................: 01
                ' ENTRADA.......................................: 01
                ' COM DESCRIÇÃO SEM RATEIO......................: 02
                ' SEM DESCRIÇÃO SEM RATEIO......................: 03
                ' SUSTAÇÃO COM BAIXA DO TÍTULO..................: 17
                ' SUSTAÇÃO SEM BAIXA DO TÍTULO..................: 18
                ' IDENTIFICAÇÃO.................................: 99

                '-------------------------------------------------------------------------------------------------
                strArquivo += strNumeroBanco                                                                    ' 001-003 - Código do Banco   
                ' Segment P carries the title data. Its fields add up to 240 positions only when
                ' nosso_numero yields exactly 15 characters for 043-057 and the document number
                ' fits in 11.
                strArquivo += "0001"                                                                            ' 004-007 - Lote de Serviço  
                strArquivo += "3"                                                                               ' 008-008 - Tipo de Registro  
                strArquivo += Format(intSequencialRegistrosRemessa, "00000")                                    ' 009-013 - Número Sequencial de Registro
                strArquivo += "P"                                                                               ' 014-014 - Código Segmento do Registro
                strArquivo += Space(1)                                                                          ' 015-015 - Branco  
                strArquivo += "01"                                                                              ' 016-017 - Código de Movimento   
                strArquivo += strAgencia                                                                        ' 018-022 - Agência     
                strArquivo += strAgenciaDigito                                                                  ' 023-023 - Dígito Verificador da Agência
                strArquivo += strCodigoCedente                                                                  ' 024-029 - Código do Cedente   
                ' Positions 030-040 are filled with zeros. Positions 041-042 carry 14, the same
                ' two digits that GetNossoNumero puts in front of its number.
                strArquivo += New String("0", 11)                                                               ' 030-040 - Nosso Numero
                strArquivo += "14"                                                                              ' 041-042 - Carteira
                ' Mid from the third character drops the first two characters, and Left keeps at
                ' most 15. For an 18-character value shaped like GetNossoNumero output,
                ' "140000000000000057" gives "000000000000005", leaving out both the 14 prefix and
                ' the final check digit. Left does not pad, so a shorter value shifts every later
                ' field.
                strArquivo += Left(Mid(rst.Fields("nosso_numero").Value.ToString, 3), 15)                       ' 043-057 - Nosso Número
                strArquivo += "1"                                                                               ' 058-058 - Forma Cadastramento do Título
                strArquivo += "1"                                                                               ' Tipo de Documento 
                strArquivo += "2"                                                                               ' 060-060 - Tipo de Documento
                strArquivo += "2"                                                                               ' 061-061 - Identificação da Emissão do Bloqueto
                strArquivo += "0"                                                                               ' 062-062 - Identificação da Distribuição do Bloqueto
                ' The document number is the invoice id in six digits, the instalment in two and
                ' the sub-instalment as stored, then space-padded to 11. Invoice 345, instalment 2
                ' and sub-instalment 1 give "000345021" plus two spaces. PadRight never truncates,
                ' so the joined text has to be 11 characters or fewer. The same text, padded to
                ' 25, is written again at 196-220.
                strArquivo += _
                    (Format(rst.Fields("id_fatura").Value, "000000") & _
                    Format(rst.Fields("id_parcela").Value, "00") & _
                    rst.Fields("id_sub_parcela").Value).PadRight(11, " ")                                       ' 063-073 - (N.º do Documento 
                strArquivo += Space(4)                                                                          ' 074-077 - Branco  
                ' Format applies a date pattern to the field value, so data_vencimento and
                ' data_emissao must hold dates to give eight characters.
                strArquivo += Format(rst.Fields("data_vencimento").Value, "ddMMyyyy")                           ' 078-085 - Data de Vencimento  
                ' The value is written in cents. For example, 1234.5 times 100 rounds to 123450
                ' and is padded to "000000000123450". Math.Round on a Double rounds halves to the
                ' even neighbour, which matters only when the stored value has more than two
                ' decimals.
                strArquivo += Math.Round(rst.Fields("valor_parcela").Value * 100).ToString.PadLeft(15, "0")               ' 086-100 - Valor Nominal do Título
                strArquivo += "00000"                                                                           ' 101-105 - Agência Encarregada da Cobrança 
                strArquivo += "0"                                                                               ' 106-106 - DAC da Agência
                strArquivo += "02"                                                                              ' 107-108 - Espécie do Título
                strArquivo += "N"                                                                               ' 109-109 - Identificação  
                strArquivo += Format(rst.Fields("data_emissao").Value, "ddMMyyyy")                              ' 110-117 - Data de Emissão 
                strArquivo += "3"                                                                               ' 118-118 - REGISTRADO OU NÃO REGISTRADO
                strArquivo += New String("0", 8)                                                                ' 119-126 - Juros de Mora por 1 Dia  
                strArquivo += New String("0", 15)                                                               ' 127-141 - Valor de Desconto  
                strArquivo += "0"                                                                               ' 142-142 - Brancos  
                strArquivo += New String("0", 8)                                                                ' 143-150 - Desconto 
                strArquivo += New String("0", 15)                                                               ' 151-165 - Valor de Déducon 
                strArquivo += New String("0", 15)                                                               ' 166-180 - Valor de IOF
                strArquivo += New String("0", 15)                                                               ' 181-195 - Valor do Abatimento que pode ser cancelado
                strArquivo += (Format(rst.Fields("id_fatura").Value, "000000") & _
                    Format(rst.Fields("id_parcela").Value, "00") & _
                    rst.Fields("id_sub_parcela").Value).PadRight(25, " ")                                       ' 196-220 - Identificação do Título na Empresa
                ' The seven fields from here to the line break fill positions 221-240:
                ' 1+2+1+3+2+10+1 = 20 characters, which completes the 240.
                strArquivo += "3"                                                                               ' Códigos de Instruções
                strArquivo += "00"                                                                              ' Brancos   
                strArquivo += "1"                                                                               ' Gera Aviso para o Sacado
                strArquivo += "030"                                                                             ' Gera Certidão de Protesto para o Sacado
                strArquivo += "09"                                                                              ' Prazo para Devolução  09 Dias Corridos 
                strArquivo += New String("0", 10)                                                               ' Zeros  
                strArquivo += Space(1)                                                                          ' Brancos  
                strArquivo += vbNewLine

                ' Both counters move after the P record. The first supplies the Q record's
                ' sequence number; the second feeds the trailer totals.
                intSequencialRegistrosRemessa += 1
                intSequencialRegistrosTrailler += 1

                '-------------------------------------------------------------------------------------------------
                ' REGISTRO DE DETALHE OBRIGATÓRIO
                ' ESTE REGISTRO INDICA OS DADOS DO PAGADOR (SACADO), SEGMENTO Q.
                '-------------------------------------------------------------------------------------------------
                strArquivo += strNumeroBanco                                                                    ' 001-003 - Código do Banco   
                ' Segment Q carries the payer data from rstSacado. Its fields also add up to 240
                ' positions, provided the UF is two characters and the CEP has eight digits.
                strArquivo += "0001"                                                                            ' 004-007 - Lote de Serviço  
                strArquivo += "3"                                                                               ' 008-008 - Tipo de Registro                [ "3" ]
                ' Uses the counter that was already incremented after P, so Q always carries the
                ' number right after its P.
                strArquivo += Format(intSequencialRegistrosRemessa, "00000")                                    ' 009-013 - Número Sequencial de Registro [ Inteiro Seqüência do Registro ]
                strArquivo += "Q"                                                                               ' 014-014 - Código Segmento do Registro     [ "Q" ]
                strArquivo += " "                                                                               ' 015-015 - Uso Exclusivo Cobrança e Bancos [ Branco ]
                strArquivo += "01"                                                                              ' 016-017 - Código de Movimento [ Inteiro Varável entre Bancos ]
                strArquivo += "2"                                                                               ' 018-018 - Tipo de Inscrição               | Pessoa Física = 1 | Pessoa Jurídica = 2
                ' The payer's inscription type is fixed at 2. The number is the digits of the
                ' payer's CNPJ, padded to 15.
                strArquivo += GetNumericFromString(rstSacado.Fields("cnpj").Value.ToString).PadLeft(15, "0")    ' 019-033 - Número de Inscrição  
                strArquivo += RemoveSpecialChar(Left(rstSacado.Fields("razao_social").Value.ToString.PadRight(40, " "), 40), False)                             ' 034-073 - Nome do Sacado
                ' Street and number are joined with ", " before the pad-and-cut to 40. A long
                ' street name can therefore push the number out of the field.
                strArquivo += RemoveSpecialChar(Left((rstSacado.Fields("endereco").Value.ToString & ", " & rstSacado.Fields("numero").Value).ToString.PadRight(40, " "), 40), False)  ' 074-113 - Endereço do Sacado 
                strArquivo += RemoveSpecialChar(Left(rstSacado.Fields("bairro").Value.ToString.PadRight(15, " "), 15), False)               ' 114-128 - Bairro do Sacado 
                ' The CEP is reduced to digits and split into its first five and last three:
                ' "12345-678" gives "12345" and "678". Neither part is padded, so the CEP has to
                ' have eight digits for the following fields to stay in place.
                strArquivo += Left(GetNumericFromString(rstSacado.Fields("cep").Value.ToString), 5)             ' 129-133 - CEP Sacado 
                strArquivo += Right(GetNumericFromString(rstSacado.Fields("cep").Value.ToString), 3)            ' 134-136 - CEP Sufixo Sacado  
                strArquivo += RemoveSpecialChar(Left(rstSacado.Fields("cidade").Value.ToString.PadRight(15, " "), 15), False)           ' 137-151 - Cidade do Sacado 
                ' Written as stored, with no padding or cut, so it has to be exactly two
                ' characters.
                strArquivo += rstSacado.Fields("uf").Value.ToString                                             ' 152-153 - Estado do Sacado 
                strArquivo += "0"                                                                               ' 154-154 - Tipo de Inscrição
                strArquivo += New String("0", 15)                                                               ' 155-169 - Número de Inscrição (Sacador/Aval)
                strArquivo += Space(40)                                                                         ' 170-209 - Nome do Sacador/Avalista  
                strArquivo += Space(3)                                                                          ' 210-212 - Código Banco Correspondente  
                strArquivo += Space(20)                                                                         ' 213-232 - Nosso Número Banco Correspondente
                strArquivo += Space(8)                                                                          ' 233-240 - Brancos 
                strArquivo += vbNewLine

                intSequencialRegistrosRemessa += 1
                intSequencialRegistrosTrailler += 1

                ' MoveNext comes first so the outer loop moves on. Closing rstSacado then lets the
                ' next iteration's Consultar open it again.
                rst.MoveNext()
                rstSacado.Close()
            End If
        End While

        '-------------------------------------------------------------------------------------------------
        ' REGISTRO TRAILLER DO LOTE DE SERVIÇO
        ' OBRIGATÓRIO
        ' ESTE REGISTRO ENCERRA UM LOTE DE SERVIÇO
        '-------------------------------------------------------------------------------------------------
        strArquivo += strNumeroBanco                                                                        ' 001-003 - Código do Banco   
        ' Lot trailer for lot 0001. Only the record count is computed; the title quantity and
        ' value totals are sent as zeros.
        strArquivo += "0001"                                                                                ' 004-007 - Lote de Serviço  
        strArquivo += "5"                                                                                   ' 008-008 - Tipo de Registro  
        strArquivo += Space(9)                                                                              ' 009-017 - Brancos  
        ' Records in the lot are the lot header (1), two per written title, and this trailer (1),
        ' which gives 2N+2. Three written titles give 000008.
        strArquivo += Format(intSequencialRegistrosOcorrencia + intSequencialRegistrosTrailler + intSequencialRegistroTrailler, "000000") ' 018-023 - Quantidade de Registros do Lote
        strArquivo += "000000"                                                                              ' 024-029 - Quantidade de Títulos em Cobrança
        strArquivo += New String("0", 17)                                                                   ' 030-046 - Valor Total dos Títulos em Carteiras
        strArquivo += New String("0", 6)                                                                    ' 047-052 - Quantidade de Títulos em Cobrança 
        strArquivo += New String("0", 17)                                                                   ' 053-069 - Quantidade de Títulos em Cobrança 
        strArquivo += New String("0", 6)                                                                    ' 070-075 - Quantidade de Títulos em Cobrança 
        strArquivo += New String("0", 17)                                                                   ' 076-092 - Valor Total dos Títulos em Carteiras
        ' The 31 and 117 blanks together fill positions 093-240.
        strArquivo += Space(31)                                                                             ' 093-123 - Brancos  
        strArquivo += Space(117)                                                                            ' 124-240 - Brancos 
        strArquivo += vbNewLine

        '-------------------------------------------------------------------------------------------------
        ' REGISTRO TRAILLER DO ARQUIVO REMESSA
        ' OBRIGATÓRIO
        ' ESTE REGISTRO ENCERRA UM ARQUIVO DE REMESSA.
        '-------------------------------------------------------------------------------------------------
        strArquivo += strNumeroBanco                                                                        ' 001-003 - Código do Banco   
        ' File trailer with lot 9999 and record type 9. The lot count that follows is fixed at one
        ' because only lot 0001 is written.
        strArquivo += "9999"                                                                                ' 004-007 - Lote de Serviço  
        strArquivo += "9"                                                                                   ' 008-008 - Tipo de Registro   
        strArquivo += Space(9)                                                                              ' 009-017 - Brancos  
        strArquivo += "000001"                                                                              ' 018-023 - Quantidade de Lotes do Arquivo
        ' Records in the file are the file header, the lot header, 2N details, the lot trailer and
        ' this trailer, which gives 2N+4. Three written titles give 000010, which is the lot count
        ' above plus two.
        strArquivo += Format(intSequencialRegistroConvenio + intSequencialRegistrosOcorrencia + intSequencialRegistrosTrailler + intSequencialRegistroTrailler + intSequencialRegistros, "000000") ' 024-029 - Quantidade de Registro do Arquivo
        strArquivo += Space(6)                                                                              ' 030-035 - Qtde de Contas p/ Conc. Lotes
        ' The 6 blanks before this and these 205 complete positions 030-240.
        strArquivo += Space(205)                                                                            ' 036-240 - Brancos 
        strArquivo += vbNewLine

        ' The counter is saved before the text is returned. A file that the caller never sends
        ' still uses up its number.
        Call SetConfig("boleto.sequencialRemessa", "Número Inteiro", intSequencialArquivo)

        Return strArquivo

    End Function

    ''' <summary>
    ''' Builds the barcode from the fixed prefix 1049, the general check digit and a free part. When
    ''' pFatorVencimento has four characters, the free part is 39 characters, giving 44 in all. The
    ''' free part holds the factor, the value in cents over ten digits, the six-character cedente
    ''' code with its modulo 11 digit, seventeen rearranged characters of pNossoNumero, and a final
    ''' modulo 11 digit. The factor is appended as given, so the caller must already pass four
    ''' characters.
    ''' </summary>
    Function GetCodigoBarras(ByVal pFatorVencimento As String, ByVal pValorDocumento As Double, ByVal pNossoNumero As String)

        ' The same cedente code as the remittance file: zero-padded on the left, then cut to six
        ' characters.
        Dim stCodigoCedente As String = Left(GetConfig("boleto.cedente.codigo").ToString.PadLeft(6, "0"), 6)
        Dim strCampoLivre As String = ""
        Dim strRetorno As String = ""

        strRetorno += "104"                                                     ' 001 a 003
        strRetorno += "9"                                                       ' 004 a 004
        strCampoLivre += pFatorVencimento                                       ' 006 a 009
        ' For example, 123.45 becomes 12345 and then "0000012345". Values of 100 million or more
        ' no longer fit in ten digits and would lengthen the barcode.
        strCampoLivre += Math.Round(pValorDocumento * 100).ToString.PadLeft(10, "0")      ' 010 a 019 Valor Boleto
        strCampoLivre += stCodigoCedente                                        ' 020 a 025 Codigo do Cedente
        strCampoLivre += GetDvModulo11_CodigoBeneficiario_CampoLivreCodigoBarras(stCodigoCedente) ' 026 a 026 DV do Codigo do Cedente
        ' The five Mid calls rearrange characters 1 to 17 of pNossoNumero in the order 3-5, 1,
        ' 6-8, 2, 9-17, and they never read an 18th character. For "140000000000000057" they give
        ' "000", "1", "000", "4" and "000000005", which together make "00010004000000005".
        strCampoLivre += Mid(pNossoNumero, 3, 3)                                ' 027 a 029 Nosso Numero Conta + Dv
        strCampoLivre += Mid(pNossoNumero, 1, 1)                                ' 030 a 033
        strCampoLivre += Mid(pNossoNumero, 6, 3)
        strCampoLivre += Mid(pNossoNumero, 2, 1)
        strCampoLivre += Mid(pNossoNumero, 9, 9)                                '               040

        ' The last 24 characters of the free part so far are exactly the cedente code, its check
        ' digit and the 17 rearranged characters. This check digit therefore leaves out the factor
        ' and the value.
        strCampoLivre += GetDvModulo11_CodigoBeneficiario_CampoLivreCodigoBarras(Right$(strCampoLivre, 24)) ' 044 a 044

        Dim intDvGeral As Integer
        ' The general check digit is computed over the 43 characters that exclude it, then
        ' inserted after the first four to become position 5. GetLinhaDigitavel takes this digit
        ' as a parameter of its own.
        intDvGeral = GetDvModulo11_DigitoVerificadorGeralCodigoBarras(strRetorno & strCampoLivre)

        Return strRetorno & intDvGeral.ToString & strCampoLivre

    End Function

    ''' <summary>
    ''' Returns the due-date factor in two ranges. On or after datDestro it is 1000 plus the days
    ''' since datDestro, so datDestro itself gives 1000 and ten days later gives 1010. Before
    ''' datDestro it is the day count from the base date, capped at 9999: a due date 500 days after
    ''' the base date gives 500, and a date before the base date gives a negative number.
    ''' </summary>
    Function GetFatorVencimento(ByVal pDataVencimento As Date) As Integer

        Dim datBase07101997 As New Date(1997, 10, 7) ' Data base
        Dim LimiteFator As Integer
        Dim FatorDias As Integer

        Dim datDestro As Date = New Date(2025, 2, 22)
        ' DateDiff counts whole calendar days between the two dates, and the result is stored in
        ' an Integer.
        FatorDias = DateDiff(DateInterval.Day, datBase07101997, pDataVencimento)
        If pDataVencimento >= datDestro Then
            LimiteFator = DateDiff(DateInterval.Day, datDestro, pDataVencimento)
            Return 1000 + LimiteFator
        Else

            ' Before datDestro, any day count of 9999 or more is held at 9999.
            If FatorDias < 9999 Then
                Return FatorDias
            Else
                Return 9999
            End If
        End If

    End Function

    ''' <summary>
    ''' Cuts the barcode into the five groups of the typed line. Groups 1 to 3 carry barcode
    ''' positions 1-4 with 20-24, then 25-34, then 35-44; each is followed by its modulo 10 digit
    ''' and split by a dot. Group 4 is pDvCodigoBarras as passed. Group 5 is positions 6-19, the
    ''' factor followed by the value. The positions assume the 44-character layout produced by
    ''' GetCodigoBarras.
    ''' </summary>
    Public Function GetLinhaDigitavel(ByVal pNossoNumero As String, ByVal pCodigoBarras As String, _
    ByVal pDvCodigoBarras As String, ByVal pFatorVencimento As String, ByVal pValorDocumento As Double) As String

        Dim strCampo1 As String = ""
        Dim strCampo2 As String = ""
        Dim strCampo3 As String = ""
        Dim strCampo4 As String = ""
        Dim strCampo5 As String = ""

        strCampo1 += Mid$(pCodigoBarras, 1, 4)
        strCampo1 += Mid$(pCodigoBarras, 20, 5)
        strCampo1 += GetDvModulo10(strCampo1)
        ' Nine barcode digits plus the check digit make ten characters, shown as five, a dot, and
        ' five.
        strCampo1 = (Left(strCampo1, 5) & "." & Right(strCampo1, 5))

        strCampo2 += Mid$(pCodigoBarras, 25, 10)
        strCampo2 += GetDvModulo10(strCampo2)
        ' Ten digits plus the check digit make eleven, so the right half takes six: "12345" + "."
        ' + "678901".
        strCampo2 = Left(strCampo2, 5) & "." & Right(strCampo2, 6)

        strCampo3 += Mid$(pCodigoBarras, 35, 10)
        strCampo3 += GetDvModulo10(strCampo3)
        strCampo3 = Left(strCampo3, 5) & "." & Right(strCampo3, 6)

        strCampo4 += pDvCodigoBarras
        ' Group 5 has no check digit of its own. Factor 1010 and value 123.45 give
        ' "10100000012345".
        strCampo5 += Mid$(pCodigoBarras, 6, 4)
        strCampo5 += Mid$(pCodigoBarras, 10, 10)

        Return strCampo1 & " " & strCampo2 & " " & strCampo3 & " " & _
                    strCampo4 & " " & strCampo5

    End Function


    ''' <summary>
    ''' Computes a modulo 10 check digit. Digits are weighted 2, 1, 2, 1... from the right, and a
    ''' two-digit product is replaced by the sum of its digits. The result is what the total lacks
    ''' to reach a multiple of 10, or 0 when the total already is one. For "1234": 4×2=8, 3×1=3,
    ''' 2×2=4, 1×1=1, total 16, 16 Mod 10 = 6, digit 4. A non-digit character makes CType throw.
    ''' </summary>
    Private Function GetDvModulo10(ByVal pConteudo As String) As String

        Dim intTotal As Integer = 0
        Dim intParcial As Integer = 0
        Dim intPeso As Integer = 2
        Dim intResto As Integer = 0
        Dim strResultado As String = ""
        Dim intTamanho As Integer = pConteudo.Length

        For X As Integer = intTamanho To 1 Step -1
            intParcial = CType(Mid$(pConteudo, X, 1), Integer) * intPeso
            If intParcial >= 10 Then
                ' A product is at most 9×2=18, so adding its first and last characters gives its
                ' digit sum: 14 becomes 1+4=5.
                intParcial = CType(Left(intParcial, 1), Integer) + CType(Right(intParcial, 1), Integer)
            End If

            intTotal += intParcial
            intParcial = 0

            ' The weight alternates between 2 and 1 for each character, moving leftward.
            If intPeso = 2 Then
                intPeso = 1
            Else
                intPeso = 2
            End If

        Next

        intResto = intTotal Mod 10  'Pego o Modulo
        If intResto = 0 Then ' Se o resto da divisão for 0 o dv=0
            Return "0"
        End If
        ' The Integer 1 to 9 is converted to a single-character String.
        strResultado = 10 - intResto ' Se quanto de numeros que me falta pra fechar a dezena

        Return strResultado

    End Function

    ''' <summary>
    ''' Computes the general modulo 11 digit of the barcode. Weights run 2, 3, ... 9 from the right
    ''' and then restart at 2, and the digit is 11 minus the remainder of the total divided by 11.
    ''' Remainders 0 and 1 give 11 and 10, which are replaced by 1. For "123": 3×2+2×3+1×4 = 16, 16
    ''' Mod 11 = 5, digit 6.
    ''' </summary>
    Public Function GetDvModulo11_DigitoVerificadorGeralCodigoBarras(ByVal pConteudo As String) As String

        Dim intTotal As Integer = 0
        Dim intPeso As Integer = 2
        Dim intResto As Integer = 0
        Dim intResultado As Integer = 0

        Dim intTamanho As Integer = pConteudo.Length
        For i As Integer = intTamanho To 1 Step -1
            ' As i counts down, Mid picks characters from the right end, so the rightmost digit
            ' always gets weight 2, whatever the length.
            intTotal = intTotal + (CType(Mid(pConteudo, i, 1), Integer) * intPeso)
            If intPeso < 9 Then
                intPeso = intPeso + 1
            Else
                intPeso = 2
            End If
        Next

        intResto = intTotal Mod 11
        intResultado = 11 - intResto

        ' 11 minus a remainder from 0 to 10 lies between 1 and 11, so the only replaced values are
        ' 10 and 11.
        If intResultado = 0 Or intResultado > 9 Then
            Return 1
        Else
            Return intResultado
        End If

    End Function

    ''' <summary>
    ''' Uses the same weighting and remainder as the general barcode digit, except that results 10
    ''' and 11 (remainders 1 and 0) become 0 instead of 1. Take the 17 characters
    ''' "14000000000000005": from the right, the 5 has weight 2, the 4 has weight 9 and the 1 has
    ''' weight 2. The total is 10+36+2 = 48, and 48 Mod 11 = 4, so the digit is 7.
    ''' </summary>
    Public Function GetDvModulo11_NossoNumero(ByVal pConteudo As String) As String

        Dim intTotal As Integer = 0
        Dim intPeso As Integer = 2
        Dim intResto As Integer = 0
        Dim intResultado As Integer = 0

        Dim intTamanho As Integer = pConteudo.Length
        For i As Integer = intTamanho To 1 Step -1
            intTotal = intTotal + (CType(Mid(pConteudo, i, 1), Integer) * intPeso)
            If intPeso < 9 Then
                intPeso = intPeso + 1
            Else
                intPeso = 2
            End If
        Next

        intResto = intTotal Mod 11
        intResultado = 11 - intResto

        If intResultado > 9 Then
            Return 0
        Else
            Return intResultado
        End If

    End Function

    ''' <summary>
    ''' Computes the modulo 11 digit used for the cedente code and for the 24-character end of the
    ''' barcode free part. It uses the same 2-to-9 weights, and results 10 or 11 map to 0. For a
    ''' total below 11, the first branch gives 11 minus the total; the Mod branch would give the
    ''' same, because such a total is its own remainder. A total of 0, as for "000000", gives 11 and
    ''' therefore 0.
    ''' </summary>
    Public Function GetDvModulo11_CodigoBeneficiario_CampoLivreCodigoBarras(ByVal pConteudo As String) As String

        Dim intTotal As Integer = 0
        Dim intPeso As Integer = 2
        Dim intResto As Integer = 0
        Dim intResultado As Integer = 0

        Dim intTamanho As Integer = pConteudo.Length
        For i As Integer = intTamanho To 1 Step -1
            intTotal = intTotal + (CType(Mid(pConteudo, i, 1), Integer) * intPeso)
            If intPeso < 9 Then
                intPeso = intPeso + 1
            Else
                intPeso = 2
            End If
        Next

        If intTotal < 11 Then
            intResultado = 11 - intTotal
        Else
            intResto = intTotal Mod 11
            intResultado = 11 - intResto
        End If

        If intResultado > 9 Then
            Return 0
        Else
            Return intResultado
        End If

    End Function

    ''' <summary>
    ''' Builds the 18-character slip number: "14", then the identification zero-padded to 15 digits,
    ''' then its modulo 11 digit. Identification 5 gives "14000000000000005" and digit 7, so the
    ''' result is "140000000000000057". Format does not cut longer numbers, so an identification of
    ''' more than 15 digits would lengthen the result that GetCodigoBarras and the remittance read
    ''' by position.
    ''' </summary>
    Public Function GetNossoNumero(ByVal pIdentificacao As Long) As String
        Dim strNossoNumero As String = "14" & Format(pIdentificacao, "000000000000000")
        Dim strDigito As String = GetDvModulo11_NossoNumero(strNossoNumero)
        Return strNossoNumero & strDigito
    End Function

    '-----------------------------------------------------------------------------------------------
    ' CÓDIGOS DAS OCORRÊNCIAS DO ARQUIVO DE CONFIRMAÇÃO
    '-----------------------------------------------------------------------------------------------
    'ENTRADA CONFIRMADA..................................: 02
    'ENTRADA REJEITADA...................................: 03
    'INSTRUÇÃO REJEITADA.................................: 26
    'ALTERAÇÃO DE DADOS REJEITADA........................: 30
    'CONFIRMAÇÃO DE PEDIDO DE ALTERAÇÃO DE OUTROS DADOS..: 27
    '-----------------------------------------------------------------------------------------------
    Public Function GetCodigoOcorrencia(ByVal pCodOcorrencia As String, ByVal pCodigoNota As String) As String

        ' Reads pCodigoNota as up to five two-character reason codes at positions 1-2, 3-4, 5-6,
        ' 7-8 and 9-10, each trimmed. A shorter string gives empty codes, because Mid past the end
        ' returns an empty string. Only the rejection occurrences 03, 26 and 30 use these codes.
        Dim strCodigo1 As String = Mid(pCodigoNota, 1, 2).Trim
        Dim strCodigo2 As String = Mid(pCodigoNota, 3, 2).Trim
        Dim strCodigo3 As String = Mid(pCodigoNota, 5, 2).Trim
        Dim strCodigo4 As String = Mid(pCodigoNota, 7, 2).Trim
        Dim strCodigo5 As String = Mid(pCodigoNota, 9, 2).Trim

        ' The comparison is on exact text, so the occurrence code has to be two characters with
        ' its leading zero, such as "03" and not "3". Codes without a case fall through to
        ' "Ocorrência não tratada".
        Select Case pCodOcorrencia

            Case "01"
                Return "Solicitação de Impressão de Títulos Confirmada"

            Case "02"
                Return "Entrada Confirmada"

            Case "03"
                ' Each reason code adds a line break followed by its text from
                ' GetCodigoRejeicaoNota_C047A under "Motivo:". Occurrences 26 and 30 below repeat
                ' the same pattern with their own titles.
                Return "Entrada rejeitada! " & vbNewLine & vbNewLine & _
                    "Motivo:" & vbNewLine & _
                    IIf(GetCodigoRejeicaoNota_C047A(strCodigo1) = "00", "", vbNewLine & GetCodigoRejeicaoNota_C047A(strCodigo1)) & _
                    IIf(GetCodigoRejeicaoNota_C047A(strCodigo2) = "00", "", vbNewLine & GetCodigoRejeicaoNota_C047A(strCodigo2)) & _
                    IIf(GetCodigoRejeicaoNota_C047A(strCodigo3) = "00", "", vbNewLine & GetCodigoRejeicaoNota_C047A(strCodigo3)) & _
                    IIf(GetCodigoRejeicaoNota_C047A(strCodigo4) = "00", "", vbNewLine & GetCodigoRejeicaoNota_C047A(strCodigo4)) & _
                    IIf(GetCodigoRejeicaoNota_C047A(strCodigo5) = "00", "", vbNewLine & GetCodigoRejeicaoNota_C047A(strCodigo5))

            Case "04"
                Return "Transferência de Carteira/Entrada"

            Case "05"
                Return "Transferência de Carteira/Baixa"

            Case "06"
                Return "Liquidação"

            Case "07"
                Return "Confirmação do Recebimento da Instrução de Desconto"

            Case "08"
                Return "Confirmação do Recebimento do Cancelamento do Desconto"

            Case "09"
                Return "Baixa"

            Case "12"
                Return "Confirmação Recebimento Instrução de Abatimento"

            Case "13"
                Return "Confirmação Recebimento Instrução de Cancelamento Abatimento"

            Case "14"
                Return "Confirmação Recebimento Instrução Alteração de Vencimento"

            Case "19"
                Return "Confirmação Recebimento Instrução de Protesto"

            Case "20"
                Return "Confirmação Recebimento Instrução de Sustação/Cancelamento de Protesto"

            Case "25"
                Return "Protestado e Baixado (Baixa por Ter Sido Protestado)"

            Case "26"
                Return "Instrução Rejeitada " & vbNewLine & vbNewLine & "Motivo:" & vbNewLine & _
                    IIf(GetCodigoRejeicaoNota_C047A(strCodigo1) = "00", "", vbNewLine & GetCodigoRejeicaoNota_C047A(strCodigo1)) & _
                    IIf(GetCodigoRejeicaoNota_C047A(strCodigo2) = "00", "", vbNewLine & GetCodigoRejeicaoNota_C047A(strCodigo2)) & _
                    IIf(GetCodigoRejeicaoNota_C047A(strCodigo3) = "00", "", vbNewLine & GetCodigoRejeicaoNota_C047A(strCodigo3)) & _
                    IIf(GetCodigoRejeicaoNota_C047A(strCodigo4) = "00", "", vbNewLine & GetCodigoRejeicaoNota_C047A(strCodigo4)) & _
                    IIf(GetCodigoRejeicaoNota_C047A(strCodigo5) = "00", "", vbNewLine & GetCodigoRejeicaoNota_C047A(strCodigo5))

            Case "27"
                Return "Confirmação do Pedido de Alteração de Outros Dados"

            Case "28"
                Return "Débito de Tarifas/Custas"

            Case "30"
                Return "Alteração de Dados Rejeitada " & vbNewLine & vbNewLine & "Motivo:" & vbNewLine & _
                            IIf(GetCodigoRejeicaoNota_C047A(strCodigo1) = "00", "", vbNewLine & GetCodigoRejeicaoNota_C047A(strCodigo1)) & _
                            IIf(GetCodigoRejeicaoNota_C047A(strCodigo2) = "00", "", vbNewLine & GetCodigoRejeicaoNota_C047A(strCodigo2)) & _
                            IIf(GetCodigoRejeicaoNota_C047A(strCodigo3) = "00", "", vbNewLine & GetCodigoRejeicaoNota_C047A(strCodigo3)) & _
                            IIf(GetCodigoRejeicaoNota_C047A(strCodigo4) = "00", "", vbNewLine & GetCodigoRejeicaoNota_C047A(strCodigo4)) & _
                            IIf(GetCodigoRejeicaoNota_C047A(strCodigo5) = "00", "", vbNewLine & GetCodigoRejeicaoNota_C047A(strCodigo5))

            Case "35"
                Return "Confirmação de Inclusão Banco de Sacado"

            Case "36"
                Return "Confirmação de Alteração Banco de Sacado"

            Case "37"
                Return "Confirmação de Exclusão Banco de Sacado"

            Case "38"
                Return "Emissão de Bloquetos de Banco de Sacado"

            Case "39"
                Return "Manutenção de Sacado Rejeitada"

            Case "40"
                Return "Entrada de Título via Banco de Sacado Rejeitada"

            Case "41"
                Return "Manutenção de Banco de Sacado Rejeitada"


            Case "44"
                Return "Estorno de Baixa / Liquidação"

            Case "45"
                Return "Alteração de Dados"


            Case Else
                Return "Ocorrência não tratada"

        End Select


    End Function

    ''' <summary>
    ''' Maps a two-character reason code to its text. It covers the letter pairs AA-AM and VA-ZZ and
    ''' the numbers 01-99. Anything else, including blanks and "00", returns an empty string.
    ''' </summary>
    Private Function GetCodigoRejeicaoNota_C047A(ByVal pCodOcorrencia As String) As String

        Select Case pCodOcorrencia

            Case "AA"
                Return "Cód Desconto Preenchido, Obrig Data e Valor/Perc"
            Case "AB"
                Return "Cod Desconto Obrigatório p/ Cód Mov = 7"
            Case "AC"
                Return "Forma de Cadastramento Inválida"
            Case "AD"
                Return "Data de Desconto deve estar em Ordem Crescente"
            Case "AE"
                Return "Data de Desconto é Posterior a Data de Vencimento"
            Case "AF"
                Return "Título não está com situação ""Em Aberto"""
            Case "AG"
                Return "Título já está Vencido / Vencendo"
            Case "AH"
                Return "Não existe desconto a ser cancelado"
            Case "AI"
                Return "Data solicitada p/ Prot/Dev é anterior a data atual"
            Case "AJ"
                Return "Código do Sacado Inválido"
            Case "AK"
                Return "Número da Parcela Invalida ou Fora de Sequencia"
            Case "AL"
                Return "Estorno de Envio Não Permitido"
            Case "AM"
                Return "Nosso Numero Fora de Sequencia"
            Case "VA"
                Return "Arq.Ret.Inexis. P/ Redisp. Nesta Dt/Nro"
            Case "VB"
                Return "Registro Duplicado"
            Case "VC"
                Return "Cedente deve ser padrão CNAB240"
            Case "VD"
                Return "Ident. Banco Sacado Inválida"
            Case "VE"
                Return "Num Docto Cobr Inválido"
            Case "VF"
                Return "Vlr/Perc a ser concedido inválido"
            Case "VG"
                Return "Data de Inscrição Inválida"
            Case "VH"
                Return "Data Movto Inválida"
            Case "VI"
                Return "Data Inicial Inválida"
            Case "VJ"
                Return "Data Final Inválida"
            Case "VK"
                Return "Banco de Sacado já cadastrado"
            Case "VL"
                Return "Cedente não cadastrado"
            Case "VM"
                Return "Número de Lote Duplicado"
            Case "VN"
                Return "Forma de Emissão de Bloqueto Inválida"
            Case "VO"
                Return "Forma Entrega Bloqueto Inválida p/ Emissão via Banco"
            Case "VP"
                Return "Forma Entrega Bloqueto Invalida p/ Emissão via Cedente"
            Case "VQ"
                Return "Opção para Endosso Inválida"
            Case "VR"
                Return "Tipo de Juros ao Mês Inválido"
            Case "VS"
                Return "Percentual de Juros ao Mês Inválido"
            Case "VT"
                Return "Percentual / Valor de Desconto Inválido"
            Case "VU"
                Return "Prazo de Desconto Inválido"
            Case "VV"
                Return "Preencher Somente Percentual ou Valor"
            Case "VW"
                Return "Prazo de Multa Invalido"
            Case "VX"
                Return "Perc. Desconto tem que estar em ordem decrescente"
            Case "VY"
                Return "Valor Desconto tem que estar em ordem descrescente"
            Case "VZ"
                Return "Dias/Data desconto tem que estar em ordem decrescente"
            Case "WA"
                Return "Vlr Contr p/ aquisição de Bens Inválid"
            Case "WB"
                Return "Vlr Contr p/ Fundo de Reserva Inválid"
            Case "WC"
                Return "Vlr Rend. Aplicações Financ Inválido"
            Case "WD"
                Return "Valor Multa/Juros Monetarios Inválido"
            Case "WE"
                Return "Valor Premios de Seguro Inválido"
            Case "WF"
                Return "Valor Custas Judiciais Inválido"
            Case "WG"
                Return "Valor Reembolso de Despesas Inválido"
            Case "WH"
                Return "Valor Outros Inválido"
            Case "WI"
                Return "Valor de Aquisição de Bens Inválido"
            Case "WJ"
                Return "Valor Devolvido ao Consorciado Inválido"

            Case "WK"
                Return "Vlr Desp. Registro de Contrato Inválido"
            Case "WL"
                Return "Valor de Rendimentos Pagos Inválido"
            Case "WM"
                Return "Data de Descrição Inválida"
            Case "WN"
                Return "Valor do Seguro Inválido"
            Case "WO"
                Return "Data de Vencimento Inválida"
            Case "WP"
                Return "Data de Nascimento Inválida"
            Case "WQ"
                Return "CPF/CNPJ do Aluno Inválido"
            Case "WR"
                Return "Data de Avaliação Inválida"
            Case "WS"
                Return "CPF/CNPJ do Locatario Inválido"
            Case "WT"
                Return "Literal da Remessa Inválida"
            Case "WU"
                Return "Tipo de Registro Inválido"
            Case "WV"
                Return "Modelo Inválido"
            Case "WW"
                Return "Código do Banco de Sacados Inválido"

            Case "WX"
                Return "Banco de Sacados não Cadastrado"
            Case "WY"
                Return "Qtde dias para Protesto tem que estar entre 2 e 90"
            Case "WZ"
                Return "Não existem Sacados para este Banco"
            Case "XA"
                Return "Preço Unitario do Produto Inválido"
            Case "XB"
                Return "Preço Total do Produto Inválido"
            Case "XC"
                Return "Valor Atual do Bem Inválido"
            Case "XD"
                Return "Quantidade de Bens Entregues Inválido"
            Case "XE"
                Return "Quantidade de Bens Distribuidos Inválido"
            Case "XF"
                Return "Quantidade de Bens não Distribuidos Inválido"
            Case "XG"
                Return "Número da Próxima Assembléia Inválido"
            Case "XH"
                Return "Horario da Próxima Assembléia Inválido"
            Case "XI"
                Return "Data da Próxima Assembléia Inválida"
            Case "XJ"
                Return "Número de Ativos Inválido"
            Case "XK"
                Return "Número de Desistentes Excluidos Inválido"
            Case "XL"
                Return "Número de Quitados Inválido"
            Case "XM"
                Return "Número de Contemplados Inválido"
            Case "XN"
                Return "Número de não Contemplados Inválido"
            Case "XO"
                Return "Data da Última Assembléia Inválida"
            Case "XP"
                Return "Quantidade de Prestações Inválida"
            Case "XQ"
                Return "Data de Vencimento da Parcela Inválida"
            Case "XR"
                Return "Valor da Amortização Inválida"
            Case "XS"
                Return "Código do Personalizado Inválido"
            Case "XT"
                Return "Valor da Contribuição Inválida"
            Case "XU"
                Return "Percentual da Contribuição Inválido"
            Case "XV"
                Return "Valor do Fundo de Reserva Inválido"
            Case "XW"
                Return "Número Parcela Inválido ou Fora de Sequência"
            Case "XX"
                Return "Percentual Fundo de Reserva Inválido"
            Case "XY"
                Return "Prz Desc/Multa Preenchido, Obrigat.Perc. ou Valor"
            Case "XZ"
                Return "Valor Taxa de Administração Inválida"
            Case "YA"
                Return "Data de Juros Inválida ou Não Informada"
            Case "YB"
                Return "Data Desconto Inválida ou Não Informada"
            Case "YC"
                Return "E-mail Inválido"

            Case "YD"
                Return "Código de Ocorrência Inválido"
            Case "YE"
                Return "Sacado já Cadastrado (Banco de Sacados)"
            Case "YF"
                Return "Sacado não Cadastrado (Banco de Sacados)"
            Case "YG"
                Return "Remessa Sem Registro Tipo 9"
            Case "YH"
                Return "Identificação da Solicitação Inválida"

            Case "YI"
                Return "Quantidade Bloquetos Solicitada Inválida"
            Case "YJ"
                Return "Trailler do Arquivo não Encontrado"
            Case "YK"
                Return "Tipo Inscrição do Responsable Inválido"
            Case "YL"
                Return "Número Inscrição do Responsable Inválido"
            Case "YM"
                Return "Ajuste de Vencimento Inválido"
            Case "YN"
                Return "Ajuste de Emissão Inválido"
            Case "YO"
                Return "Código de Modelo Inválido"
            Case "YP"
                Return "Vía de Entrega Inválido"
            Case "YQ"
                Return "Espécie Banco de Sacado Inválido"
            Case "YR"
                Return "Aceite Banco de Sacado Inválido"
            Case "YS"
                Return "Sacado já Cadastrado"
            Case "YT"
                Return "Sacado não Cadastrado"
            Case "YU"
                Return "Número do Telefone Inválido"
            Case "YV"
                Return "CNPJ do Condomínio Inválido"
            Case "YW"
                Return "Indicador de Registro de Título Inválido"
            Case "YX"
                Return "Valor da Nota Inválido"
            Case "YY"
                Return "Qtde de dias para Devolução tem que estar entre 5 e 120"
            Case "YZ"
                Return "Quantidade de Produtos Inválida"
            Case "ZA"
                Return "Perc. Taxa de Administração Inválido"
            Case "ZB"
                Return "Valor do Seguro Inválido"
            Case "ZC"
                Return "Percentual do Seguro Inválido"
            Case "ZD"
                Return "Valor da Diferença da Parcela Inválido"
            Case "ZE"
                Return "Perc. Da Diferença da Parcela Inválido"
            Case "ZF"
                Return "Valor Reajuste do Saldo de Caixa Inválido"
            Case "ZG"
                Return "Perc. Reajuste do Saldo de Caixa Inválido"
            Case "ZH"
                Return "Valor Total a Pagar Inválido"
            Case "ZI"
                Return "Percentual ao Total a Pagar Inválido"
            Case "ZJ"
                Return "Valor de Outros Acréscimos Inválido"
            Case "ZK"
                Return "Perc. De Outros Acréscimos Inválido"
            Case "ZL"
                Return "Valor de Outras Deduções Inválido"
            Case "ZM"
                Return "Perc. De Outras Deduções Inválido"
            Case "ZN"
                Return "Valor da Contribuição Inválida"
            Case "ZO"
                Return "Percentual da Contribuição Inválida"
            Case "ZP"
                Return "Valor de Juros/Multa Inválido"
            Case "ZQ"
                Return "Percentual de Juros/Multa Inválido"
            Case "ZR"
                Return "Valor Cobrado Inválido"
            Case "ZS"
                Return "Percentual Cobrado Inválido"
            Case "ZT"
                Return "Valor Disponibilizado em Caixa Inválido"
            Case "ZU"
                Return "Valor Depósito Bancario Inválido"
            Case "ZV"
                Return "Valor Aplicações Financieras Inválido"
            Case "ZW"
                Return "Data/Valor Preenchidos, Obrigatório Dódigo Desconto"
            Case "ZX"
                Return "Valor Cheques em Cobrança Inválido"
            Case "ZY"
                Return "Desconto c/ valor Fixo, Obrigatório Valor do Título"
            Case "ZZ"
                Return "Código Movimento Inválido p/ Segmento Y8"
            Case "01"
                Return "Código do Banco Inválido"
            Case "02"
                Return "Código do Registro Inválido"
            Case "03"
                Return "Código do Segmento Inválido"
            Case "04"
                Return "Código do Movimento não Permitido p/ Carteira"
            Case "05"
                Return "Código do Movimento Inválido"
            Case "06"
                Return "Tipo Número Inscrição Cedente Inválido"
            Case "07"
                Return "Agencia/Conta/DV Inválidos"
            Case "08"
                Return "Nosso Número Inválido"
            Case "09"
                Return "Nosso Número Duplicado"
            Case "10"
                Return "Carteira Inválida"
            Case "11"
                Return "Data de Geração Inválida"
            Case "12"
                Return "Tipo de Documento Inválido"
            Case "13"
                Return "Identif. Da Emissão do Bloqueto Inválida"
            Case "14"
                Return "Identif. Da Distribuição do Bloqueto Inválida"
            Case "15"
                Return "Características Cobrança Incompatíveis"
            Case "16"
                Return "Data de Vencimento Inválida"
            Case "17"
                Return "Data de Vencimento Anterior a Data de Emissão"
            Case "18"
                Return "Vencimento fora do prazo de operação"
            Case "19"
                Return "Título a Cargo de Bco Correspondentes c/ Vencto Inferior a XX Dias"
            Case "20"
                Return "Valor do Título Inválido"
            Case "21"
                Return "Espécie do Título Inválida"
            Case "22"
                Return "Espécie do Título Não Permitida para a Carteira"
            Case "23"
                Return "Aceite Inválido"
            Case "24"
                Return "Data da Emissão Inválida"
            Case "25"
                Return "Data da Emissão Posterior a Data de Entrada"
            Case "26"
                Return "Código de Juros de Mora Inválido"
            Case "27"
                Return "Valor/Taxa de Juros de Mora Inválido"
            Case "28"
                Return "Código do Desconto Inválido"
            Case "29"
                Return "Valor do Desconto Maior ou Igual ao Valor do Título"
            Case "30"
                Return "Desconto a Conceder Não Confere"
            Case "31"
                Return "Concessão de Desconto - Já Existe Desconto Anterior"
            Case "32"
                Return "Valor do IOF Inválido"
            Case "33"
                Return "Valor do Abatimento Inválido"
            Case "34"
                Return "Valor do Abatimento Maior ou Igual ao Valor do Título"
            Case "35"
                Return "Valor Abatimento a Conceder Não Confere"
            Case "36"
                Return "Concessão de Abatimento - Já Existe Abatimento Anterior"
            Case "37"
                Return "Código para Protesto Inválido"
            Case "38"
                Return "Prazo para Protesto Inválido"
            Case "39"
                Return "Pedido de Protesto Não Permitido para o Título"
            Case "40"
                Return "Título com Ordem de Protesto Emitida"
            Case "41"
                Return "Pedido Cancelamento/Sustação p/ Títulos sem Instrução Protesto"

            Case "42"
                Return "Código para Baixa/Devolução Inválido"
            Case "43"
                Return "Prazo para Baixa/Devolução Inválido"
            Case "44"
                Return "Código da Moeda Inválido"
            Case "45"
                Return "Nome do Sacado Não Informado"
            Case "46"
                Return "Tipo/Número de Inscrição do Sacado Inválidos"
            Case "47"
                Return "Endereço do Sacado Não Informado"
            Case "48"
                Return "CEP Inválido"
            Case "49"
                Return "CEP Sem Praça de Cobrança (Não Localizado)"
            Case "50"
                Return "CEP Referente a um Banco Correspondente"
            Case "51"
                Return "CEP incompatível com a Unidade da Federação"
            Case "52"
                Return "Unidade da Federação Inválida"
            Case "53"
                Return "Tipo/Número de Inscrição do Sacador/Avalista Inválidos"
            Case "54"
                Return "Sacador/Avalista Não Informado"

            Case "55"
                Return "Nosso número no Banco Correspondente Não Informado"
            Case "56"
                Return "Código do Banco Correspondente Não Informado"
            Case "57"
                Return "Código da Multa Inválido"
            Case "58"
                Return "Data da Multa Inválida"
            Case "59"
                Return "Valor/Percentual da Multa Inválido"
            Case "60"
                Return "Movimento para Título Não Cadastrado"
            Case "61"
                Return "Alteração da Agência Cobradora/DV Inválida"
            Case "62"
                Return "Tipo de Impressão Inválido"
            Case "63"
                Return "Entrada para Título já Cadastrado"
            Case "64"
                Return "Entrada Inválida para Cobrança Caucionada"
            Case "65"
                Return "CEP do Sacado não encontrado"
            Case "66"
                Return "Agencia Cobradora não encontrada"
            Case "67"
                Return "Agencia Cedente não encontrada"
            Case "68"
                Return "Movimentação inválida para título"
            Case "69"
                Return "Alteração de dados inválida"
            Case "70"
                Return "Apelido do cliente não cadastrado"
            Case "71"
                Return "Erro na composição do arquivo"
            Case "72"
                Return "Lote de serviço inválido"
            Case "73"
                Return "Código do Cedente inválido"
            Case "74"
                Return "Cedente não pertencente a Cobrança Eletrônica"
            Case "75"
                Return "Nome da Empresa inválido"
            Case "76"
                Return "Nome do Banco inválido"
            Case "77"
                Return "Código da Remessa inválido"
            Case "78"
                Return "Data/Hora Geração do arquivo inválida"
            Case "79"
                Return "Número Sequencial do arquivo inválido"
            Case "80"
                Return "Versão do Lay out do arquivo inválido"
            Case "81"
                Return "Literal REMESSA-TESTE - Válido só p/ fase testes"
            Case "82"
                Return "Literal REMESSA-TESTE - Obrigatório p/ fase testes"
            Case "83"
                Return "Tp Número Inscrição Empresa inválido"
            Case "84"
                Return "Tipo de Operação inválido"
            Case "85"
                Return "Tipo de serviço inválido"
            Case "86"
                Return "Forma de lançamento inválido"
            Case "87"
                Return "Número da remessa inválido"
            Case "88"
                Return "Número da remessa menor/igual remessa anterior"
            Case "89"
                Return "Lote de serviço divergente"
            Case "90"
                Return "Número sequencial do registro inválido"
            Case "91"
                Return "Erro seq de segmento do registro detalhe"
            Case "92"
                Return "Cod movto divergente entre grupo de segm"
            Case "93"
                Return "Qtde registros no lote inválido"
            Case "94"
                Return "Qtde registros no lote divergente"
            Case "95"
                Return "Qtde lotes no arquivo inválido"
            Case "96"
                Return "Qtde lotes no arquivo divergente"
            Case "97"
                Return "Qtde registros no arquivo inválido"
            Case "98"
                Return "Qtde registros no arquivo divergente"
            Case "99"
                Return "Código de DDD inválido"

            ' An empty result lets GetCodigoOcorrencia add its line break with no text after it.
            Case Else
                Return ""

        End Select

    End Function

    ''' <summary>
    ''' Maps a two-digit code to a tariff or fee description. Only codes 01-21, 31, 42 and 45 have
    ''' text; any other code returns an empty string.
    ''' </summary>
    Private Function GetCodigoRejeicaoNota_C047B(ByVal pCodOcorrencia As String) As String

        Select Case pCodOcorrencia

            Case "01"
                Return "Tarifa de Emissão de Extrato de Posição"
            Case "02"
                Return "Tarifa de Manutenção de Título Vencido"
            Case "03"
                Return "Tarifa de Sustação"
            Case "04"
                Return "Tarifa de Protesto"
            Case "05"
                Return "Tarifa de Outras Instruções"
            Case "06"
                Return "Tarifa de Outras Ocorrências"
            Case "07"
                Return "Tarifa de Envio de Duplicata ao Sacado"
            Case "08"
                Return "Custas de Protesto"
            Case "09"
                Return "Custas de Sustação de Protesto"
            Case "10"
                Return "Custas de Cartório Distribuidor"
            Case "11"
                Return "Custas de Edital"
            Case "12"
                Return "Redisponibilização de Arquivo Retorno Eletrônico"
            Case "13"
                Return "Tarifa Sobre Registro Cobrada na Baixa/Liquidação"
            Case "14"
                Return "Tarifa Sobre Reapresentação Automática"
            Case "15"
                Return "Banco de Sacados"
            Case "16"
                Return "Tarifa Sobre Informações Via Fax"
            Case "17"
                Return "Entrega Aviso Disp Bloqueto via e-amail ao sacado (s/ emissão Bloqueto)"
            Case "18"
                Return "Emissão de Bloqueto Pré-impresso CAIXA matricial"
            Case "19"
                Return "Emissão de Bloqueto Pré-impresso CAIXA A4"
            Case "20"
                Return "Emissão de Bloqueto Padrão CAIXA"
            Case "21"
                Return "Emissão de Bloqueto/Carnê"
            Case "31"
                Return "Emissão de Aviso de Vencido"
            Case "42"
                Return "Alteração cadastral de dados do título - sem emissão de aviso"
            Case "45"
                Return "Emissão de 2ª via de Bloqueto Cobrança Registrada"

            Case Else
                Return ""

        End Select

    End Function

    ''' <summary>
    ''' Prepares a value for a single-quoted SQL literal by doubling backslashes and then single
    ''' quotes: d'agua becomes d''agua and a\b becomes a\\b. Doubling the backslash matters for
    ''' servers such as MySQL, which by default read a backslash as an escape inside quoted strings.
    ''' </summary>
    Private Function EscaparSql(ByVal pValor As String) As String
        Return Replace(Replace(pValor, "\", "\\"), "'", "''")
    End Function

    ''' <summary>
    ''' Looks up an instalment by its slip number. It returns the client code, then the invoice id
    ''' in six digits, the instalment in two and the sub-instalment as stored; client 12, invoice
    ''' 345, instalment 2 and sub-instalment 1 give "12000345021". A non-empty return from
    ''' Consultar, which this module treats as no row, gives an empty string. If several rows match,
    ''' the current row is used.
    ''' </summary>
    Public Function GetIdentificacaoBoleto(ByVal pNossoNumero As String) As String

        Dim strSQL As String = ""
        Dim rst As New ADODB.Recordset
        Dim strRetorno = ""

        strSQL = "SELECT c.codigo_ons, p.id_fatura, p.id_parcela, p.id_sub_parcela "
        strSQL += "FROM " & strTabelaClientes & " c, faturas f, faturas_det p "
        strSQL += "WHERE c.codigo_ons = f.codigo_ons "
        strSQL += "AND f.id_fatura = p.id_fatura "
        ' The slip number is compared as a quoted string, after EscaparSql has doubled its quotes
        ' and backslashes.
        strSQL += "AND p.nosso_numero = '" & EscaparSql(pNossoNumero) & "' "

        strRetorno = Consultar(strSQL, rst)

        If strRetorno <> "" Then
            Return ""
        Else
            ' Concatenating with & converts the client code and the sub-instalment to text as
            ' stored, without padding, so the length of the result varies with those values.
            Return rst.Fields("codigo_ons").Value & Format(rst.Fields("id_fatura").Value, "000000") & Format(rst.Fields("id_parcela").Value, "00") & rst.Fields("id_sub_parcela").Value
        End If

    End Function
    ''' <summary>
    ''' Performs the same lookup keyed on the payer's CNPJ, the due date, the value and the three
    ''' ids, joined with the boletos table. On success it also writes the stored slip number into
    ''' pNossoNumero; when nothing is found, pNossoNumero is left unchanged and an empty string is
    ''' returned. The returned identification has the same shape as GetIdentificacaoBoleto's.
    ''' </summary>
    Public Function GetIdentificacaoBoletoCNPJ(ByVal pCNPJ As String, ByVal pdteVencimento As Date, ByVal pValorParcela As Double, ByVal pstrIdFatura As String, ByVal pstrIdParcela As String, ByVal pstrIdSubparcela As String, ByRef pNossoNumero As String) As String

        Dim strSQL As String = ""
        Dim rst As New ADODB.Recordset
        Dim strRetorno = ""
        Dim msk As New MaskedTextBox


        ' A 14-character value gets the company-number mask, and any other length gets the
        ' 11-digit individual mask. In MaskedTextBox masks, ',' is a thousands placeholder and '/'
        ' a date separator, both shown with the current culture's symbols. The formatted text, for
        ' example 12.345.678/0001-90 where the group separator is a dot, has to match how c.cnpj
        ' is stored.
        If Len(pCNPJ) = 14 Then
            msk.Mask = "##,###,###/####-##"
        Else
            msk.Mask = "###,###,###-##"
        End If

        ' For a digits-only input, reading Text back returns the digits with the mask literals
        ' inserted. The control exists only for this formatting and is disposed right after.
        msk.Text = pCNPJ
        pCNPJ = msk.Text
        msk.Dispose()

        strSQL = "SELECT b.`numero_documento`,p.nosso_numero,c.codigo_ons, p.id_fatura, p.id_parcela, p.id_sub_parcela "
        strSQL += "FROM " & strTabelaClientes & " c, faturas f, faturas_det p, boletos b "
        strSQL += "WHERE c.codigo_ons = f.codigo_ons "
        strSQL += "AND f.id_fatura = p.id_fatura "
        strSQL += "AND c.cnpj = '" & EscaparSql(pCNPJ) & "' "
        ' The due date is compared as yyyy-MM-dd text, and the value is inserted, unquoted, as the
        ' text returned by modPrincipal.SetDoubleMySql. The three ids are compared as quoted
        ' strings.
        strSQL += "AND p.`data_vencimento`='" & Format(pdteVencimento, "yyyy-MM-dd") & "' "
        strSQL += "AND p.`valor_parcela`=" & modPrincipal.SetDoubleMySql(pValorParcela) & " "
        strSQL += "AND p.`id_fatura`='" & EscaparSql(pstrIdFatura) & "' "
        strSQL += "AND p.`id_parcela`='" & EscaparSql(pstrIdParcela) & "' "
        strSQL += "AND p.`id_sub_parcela`='" & EscaparSql(pstrIdSubparcela) & "'"
        ' These three conditions tie the boletos row to the same invoice, instalment and
        ' sub-instalment as the faturas_det row.
        strSQL += " AND b.`id_fatura`=p.`id_fatura`"
        strSQL += " AND b.`id_parcela` = p.`id_parcela`"
        strSQL += " AND b.`id_sub_parcela`=p.`id_sub_parcela`"
        strRetorno = Consultar(strSQL, rst)

        If strRetorno <> "" Then
            Return ""
        Else
            pNossoNumero = rst.Fields("nosso_numero").Value.ToString
            Return rst.Fields("codigo_ons").Value & Format(rst.Fields("id_fatura").Value, "000000") & Format(rst.Fields("id_parcela").Value, "00") & rst.Fields("id_sub_parcela").Value
        End If

    End Function


End Module
