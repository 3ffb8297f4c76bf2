''' <summary>
''' Builds the data for bank collection slips: the remittance file sent to the bank, the barcode,
''' the typed line, and the nosso número with its check digits. It also turns the bank's occurrence
''' codes back into Portuguese messages. GetArquivoRemessa walks a recordset of invoice installments
''' and joins each one to its client contact. It writes header, P/Q detail and trailer lines from
''' values read with GetConfig, then stores the incremented file sequence with SetConfig.
''' GetNossoNumero, GetFatorVencimento and GetCodigoBarras produce digits whose barcode string
''' GetLinhaDigitavel cuts into fields checked by GetDvModulo10. GetCodigoOcorrencia uses the
''' GetCodigoRejeicaoNota40a table, and GetIdentificacaoBoleto recovers the client/invoice
''' identifier from a nosso número.
''' </summary>
Module modBoletoSantander

    ''' <summary>
    ''' Consumes rst from its current row to EOF, reading id_fatura, id_parcela, id_sub_parcela,
    ''' nosso_numero, data_vencimento, data_emissao and valor_parcela. It returns one string of
    ''' fixed-width lines, each ended by vbNewLine: file header, lot header, a P and a Q segment for
    ''' each installment whose client query finds a row, then the lot trailer and file trailer. rst
    ''' is left at EOF and is not closed here.
    ''' </summary>
    Public Function GetArquivoRemessa(ByVal rst As ADODB.Recordset) As String
        Dim strSelect2 As String = ""
        Dim strLinha As String = ""

        ' The remittance number is the stored sequence plus one. It goes into both headers and is
        ' saved back only after the whole file is built, so an exception before the end leaves the
        ' stored sequence unchanged and the next call reuses the same number.
        Dim lngSequencialRemessa As Integer = GetConfig("boleto.sequencialRemessa", Nothing, False, 0) + 1

        ' Monta o Header
        Dim lngSequencialRegistro As Integer = 1
        ' Read once and written into every P segment as the code for write-off and return.
        Dim intCodBaixa As Integer = GetConfig("boleto.codigoBaixaDevolucao", 2, True, 0)
        ' O, P, R and S stay at 1 and each adds one line to the trailer counts for a header or
        ' trailer record; only the Q counter grows with the details.
        Dim lngSequencialRegistroO As Integer = 1

        ' Monta o Body (Segmento P (título) e Q (sacado))
        Dim lngSequencialRegistroP As Integer = 1
        Dim lngSequencialRegistroQ As Integer = 0 ' O Trailer (percorrendo a lista, incrementa-se este contador. No trailer é somado os outros contadores)

        ' Monta o Trailer
        Dim lngSequencialRegistroR As Integer = 1
        Dim lngSequencialRegistroS As Integer = 1

        ' Only the first company row is used: its CNPJ and razao_social feed both headers, and the
        ' recordset is closed after the lot header.
        Dim rstEmpresa As New ADODB.Recordset
        Consultar("SELECT * FROM `empresa` ", rstEmpresa)

        ' Reused for every installment, and closed at the end of each loop pass.
        Dim rstClientes As New ADODB.Recordset

        'Montando o header
        strLinha = strLinha & GetConfig("boleto.numeroBanco", Nothing, False, 0)
        strLinha = strLinha & "0000"
        strLinha = strLinha & "0"
        strLinha = strLinha & Space(8)
        strLinha = strLinha & "2"
        ' Keeps only the CNPJ digits: dots, slash and hyphen are removed, the result is trimmed
        ' and left-padded with zeros to 15. For example, 12.345.678/0001-90 becomes
        ' 012345678000190.
        strLinha = strLinha & Replace(Replace(Replace(rstEmpresa.Fields("cnpj").Value, ".", ""), "/", ""), "-", "").Trim.PadLeft(15, "0")
        strLinha = strLinha & GetConfig("boleto.cedente.codigoTransmissao", Nothing, False, 0)
        strLinha = strLinha & Space(25)
        ' The name is padded to 30 before Left, so short names still fill the field and longer
        ' ones are cut to 30; RemoveSpecialChar runs on the already cut text.
        strLinha = strLinha & RemoveSpecialChar(Left(rstEmpresa.Fields("razao_social").Value.PadRight(30, " "), 30), False, False)
        strLinha = strLinha & "Banco Santander".PadRight(30, Chr(32))
        strLinha = strLinha & Space(10)
        strLinha = strLinha & "1"
        strLinha = strLinha & Format(Now, "ddMMyyyy")
        strLinha = strLinha & Space(6)
        ' Six-digit remittance number in the file header; the lot header writes the same value
        ' with eight digits.
        strLinha = strLinha & Format(lngSequencialRemessa, "000000")
        strLinha = strLinha & "040"
        strLinha = strLinha & Space(74) & vbNewLine

        'Montando o header do lote
        strLinha = strLinha & GetConfig("boleto.numeroBanco", Nothing, False, 0)
        strLinha = strLinha & "0001"
        strLinha = strLinha & "1"
        strLinha = strLinha & "R"
        strLinha = strLinha & "01"
        strLinha = strLinha & Space(2)
        strLinha = strLinha & "030"
        strLinha = strLinha & Space(1)
        strLinha = strLinha & "2"
        strLinha = strLinha & Replace(Replace(Replace(rstEmpresa.Fields("cnpj").Value, ".", ""), "/", ""), "-", "").Trim.PadLeft(15, "0")
        strLinha = strLinha & Space(20)
        strLinha = strLinha & GetConfig("boleto.cedente.codigoTransmissao", Nothing, False, 0)
        strLinha = strLinha & Space(5)
        strLinha = strLinha & RemoveSpecialChar(Left(rstEmpresa.Fields("razao_social").Value.PadRight(30, " "), 30), False, False)
        strLinha = strLinha & Space(40)
        strLinha = strLinha & Space(40)
        strLinha = strLinha & Format(lngSequencialRemessa, "00000000")
        strLinha = strLinha & Format(Now, "ddMMyyyy")
        strLinha = strLinha & Space(41) & vbNewLine
        rstEmpresa.Close()

        'Montando o detalhe
        While Not rst.EOF

            ' Finds the client and its 'DOC' contact address for this exact invoice, installment
            ' and sub-installment; the joins through faturas and faturas_det tie the client to the
            ' installment in rst.
            strSelect2 = "SELECT c.codigo_ons, c.cnpj, c.razao_social, con.endereco, con.numero, con.bairro, con.cep, con.cidade, con.uf "
            strSelect2 = strSelect2 & "FROM " & strTabelaClientes & " c, " & strTabelaClientesContatos & " cc, " & strTabelaContatos & " con, faturas f, faturas_det p "
            strSelect2 = strSelect2 & "WHERE c.codigo_ons = cc.id_cliente "
            strSelect2 = strSelect2 & "AND cc.id_contato = con.id "
            strSelect2 = strSelect2 & "AND c.codigo_ons = f.codigo_ons "
            strSelect2 = strSelect2 & "AND f.id_fatura = p.id_fatura "
            ' The ids are concatenated without quotes, so they must be numeric values.
            strSelect2 = strSelect2 & "AND p.id_fatura = " & rst.Fields("id_fatura").Value & " "
            strSelect2 = strSelect2 & "AND p.id_parcela = " & rst.Fields("id_parcela").Value & " "
            strSelect2 = strSelect2 & "AND p.id_sub_parcela = " & rst.Fields("id_sub_parcela").Value & " "
            strSelect2 = strSelect2 & "AND cc.tipo = 'DOC' "
            Consultar(strSelect2, rstClientes)

            ' An installment with no client/contact row gets no segments and does not advance the
            ' record number, so it drops out of both the file and the trailer counts.
            If Not rstClientes.EOF Then
            'Segmento P'''''''''''''''''''''''
            strLinha = strLinha & GetConfig("boleto.numeroBanco", Nothing, False, 0)
            strLinha = strLinha & "0001"
            strLinha = strLinha & "3"
            ' Record number inside the lot, starting at 1 and incremented after each P and each Q;
            ' the first installment therefore uses 00001 for P and 00002 for Q.
            strLinha = strLinha & Format(lngSequencialRegistro, "00000")
            strLinha = strLinha & "P"
            strLinha = strLinha & Space(1)
            strLinha = strLinha & "01"
            strLinha = strLinha & GetConfig("boleto.cedente.agencia", Nothing, False, 0)
            strLinha = strLinha & GetConfig("boleto.cedente.agenciaDigito", Nothing, False, 0)
            strLinha = strLinha & GetConfig("boleto.cedente.contaCorrente", Nothing, False, 0)
            strLinha = strLinha & GetConfig("boleto.cedente.contaCorrenteDigito", Nothing, False, 0)
            strLinha = strLinha & GetConfig("boleto.cedente.contaCobranca", Nothing, False, 0)
            strLinha = strLinha & GetConfig("boleto.cedente.contaCobrancaDigito", Nothing, False, 0)
            strLinha = strLinha & Space(2)
            ' Written as stored, with no padding, so nosso_numero must already have the exact
            ' width of the field.
            strLinha = strLinha & rst.Fields("nosso_numero").Value
            strLinha = strLinha & GetConfig("boleto.tipoCobranca", Nothing, False, 0)
            strLinha = strLinha & "1"
            strLinha = strLinha & "1"
            strLinha = strLinha & Space(1)
            strLinha = strLinha & Space(1)
            ' Own document number made of client code, invoice id as six digits, installment as
            ' two digits and the sub-installment, padded right with spaces to 15. For example,
            ' client ABC, invoice 42, installment 3, sub 1 gives ABC000042031.
            ' GetIdentificacaoBoleto rebuilds the same string.
            strLinha = strLinha & String.Concat(New Object() {rstClientes.Fields("codigo_ons").Value, Format(rst.Fields("id_fatura").Value, "000000"), Format(rst.Fields("id_parcela").Value, "00"), rst.Fields("id_sub_parcela").Value}).PadRight(15, Chr(32))
            strLinha = strLinha & Format(rst.Fields("data_vencimento").Value, "ddMMyyyy")
            ' Retention for this installment and client is subtracted, so the slip carries the net
            ' amount.
            Dim dblValorRetencaoTotal As Double = GetValorRetencaoTotal(rst.Fields("valor_parcela").Value, rstClientes.Fields("codigo_ons").Value)
            ' Net amount in cents, left-padded to 15. For example, 1000.00 minus 50.00 retained
            ' gives 95000, written as 000000000095000; CLng rounds the product to a whole number
            ' of cents.
            strLinha = strLinha & CStr(CLng((rst.Fields("valor_parcela").Value - dblValorRetencaoTotal) * 100)).PadLeft(15, "0")
            strLinha = strLinha & "0000"
            strLinha = strLinha & "0"
            strLinha = strLinha & Space(1)
            strLinha = strLinha & "02"
            strLinha = strLinha & "N"
            strLinha = strLinha & Format(rst.Fields("data_emissao").Value, "ddMMyyyy")
            strLinha = strLinha & "3" 'Sem juros de mora
            strLinha = strLinha & "".PadLeft(8, "0") 'Data de juros de mora, preenchido com zeros pois não há juros de mora
            strLinha = strLinha & "".PadLeft(15, "0") 'Juros de mora por dia de atraso, preenchido com zeros pois não há juros de mora
            strLinha = strLinha & "".PadLeft(1, "0") 'Código do desconto, preenchido com zeros pois não há desconto
            strLinha = strLinha & "".PadLeft(8, "0") 'Data de desconto, preenchido com zeros pois não há desconto
            strLinha = strLinha & "".PadLeft(15, "0") 'Valor ou % do desconto, preenchido com zeros pois não há desconto
            strLinha = strLinha & "".PadLeft(15, "0") 'Valor do IOF, preenchido com zeros pois não há desconto
            strLinha = strLinha & "".PadLeft(15, "0") 'Valor do abatimento, preenchido com zeros pois não há desconto
            strLinha = strLinha & Space(25)
            strLinha = strLinha & "0" 'Código para protesto
            strLinha = strLinha & "00" 'Número de dias para protesto
            ' The integer is appended as plain decimal text, with no padding, so a one-digit value
            ' keeps this field one character wide.
            strLinha = strLinha & intCodBaixa 'Código para baixa e devolução
            strLinha = strLinha & "0" 'Número de dias para devolução
            strLinha = strLinha & "00" 'Código da moeda
            strLinha = strLinha & "00" 'Sequencia

            strLinha = strLinha & Space(11) & vbNewLine 'CNAB

            ' Both counters move together: lngSequencialRegistro numbers the lines, and
            ' lngSequencialRegistroQ tallies the detail lines for the trailers.
            lngSequencialRegistro = lngSequencialRegistro + 1
            lngSequencialRegistroQ = lngSequencialRegistroQ + 1

            'Segmento Q'''''''''''''''''''''''
            strLinha = strLinha & GetConfig("boleto.numeroBanco", Nothing, False, 0)
            strLinha = strLinha & "0001"
            strLinha = strLinha & "3"
            strLinha = strLinha & Format(lngSequencialRegistro, "00000") 'Preencher com o numério de sequencia
            strLinha = strLinha & "Q"
            strLinha = strLinha & Space(1)
            strLinha = strLinha & "01"
            strLinha = strLinha & "2" 'CNPJ
            ' Payer CNPJ, normalised the same way as the company's.
            strLinha = strLinha & Replace(Replace(Replace(rstClientes.Fields("cnpj").Value, ".", ""), "/", ""), "-", "").Trim.PadLeft(15, "0")
            strLinha = strLinha & RemoveSpecialChar(Left(rstClientes.Fields("razao_social").Value.PadRight(40, " "), 40), False, False)
            ' Street and number are joined as "street, number" before padding and cutting to 40.
            strLinha = strLinha & RemoveSpecialChar(Left(String.Concat(rstClientes.Fields("endereco").Value, ", ", rstClientes.Fields("numero").Value).PadRight(40, " "), 40), False, False)
            strLinha = strLinha & RemoveSpecialChar(Left(rstClientes.Fields("bairro").Value.PadRight(15, " "), 15), False, False)
            ' The CEP is split after removing the hyphen into its first five and last three
            ' characters; for example, 01234-567 gives 01234 and 567.
            strLinha = strLinha & Left(Replace(rstClientes.Fields("cep").Value, "-", ""), 5)
            strLinha = strLinha & Right(Replace(rstClientes.Fields("cep").Value, "-", ""), 3)
            strLinha = strLinha & RemoveSpecialChar(Left(rstClientes.Fields("cidade").Value.PadRight(15, " "), 15), False, False)
            ' UF is written as stored, with no padding or cutting.
            strLinha = strLinha & rstClientes.Fields("uf").Value
            strLinha = strLinha & "0" 'CEP Sacador/Avalista
            strLinha = strLinha & "000000000000000" 'Sacador/avalista
            strLinha = strLinha & Space(40) 'Banco correspondente
            strLinha = strLinha & "000" 'Nosso número do banco correspondente
            strLinha = strLinha & "000" 'Código do Banco correspondente na câmara de compensação
            strLinha = strLinha & "000"
            strLinha = strLinha & "000"
            strLinha = strLinha & Space(19) & vbNewLine 'CNAB

            lngSequencialRegistro = lngSequencialRegistro + 1
            lngSequencialRegistroQ = lngSequencialRegistroQ + 1

            End If

            'Próxima linha
            rst.MoveNext()
            ' Closed after MoveNext on every pass, whether or not a row was found, before the next
            ' query reuses it.
            rstClientes.Close()
        End While

        ' montando o total de linhas
        strLinha = strLinha & GetConfig("boleto.numeroBanco", Nothing, False, 0)
        strLinha = strLinha & "0001"
        strLinha = strLinha & "5"
        strLinha = strLinha & Space(9) 'CNAB
        ' Lot record count = 1 + detail lines + 1. With three installments written, Q is 6 and
        ' this field is 000008.
        strLinha = strLinha & Format(lngSequencialRegistroP + lngSequencialRegistroQ + lngSequencialRegistroR, "000000")
        strLinha = strLinha & Space(217) & vbNewLine 'CNAB

        ' montando o trailer
        strLinha = strLinha & GetConfig("boleto.numeroBanco", Nothing, False, 0)
        strLinha = strLinha & "9999"
        strLinha = strLinha & "9"
        strLinha = strLinha & Space(9) 'CNAB
        strLinha = strLinha & "000001"
        ' The file count adds the two file-level lines. With the same three installments,
        ' 1+1+6+1+1 = 10, written as 000010.
        strLinha = strLinha & Format(lngSequencialRegistroO + lngSequencialRegistroP + lngSequencialRegistroQ + lngSequencialRegistroR + lngSequencialRegistroS, "000000")
        strLinha = strLinha & Space(211) & vbNewLine 'CNAB

        'Atualiza sequencia do arquivo
        SetConfig("boleto.sequencialRemessa", "Número Inteiro", lngSequencialRemessa, "", "", 0)

        Return strLinha
    End Function

    ''' <summary>
    ''' Builds the barcode digits in two parts. conteudo holds the bank number and currency digit 9.
    ''' resultado holds the due-date factor, the amount in cents padded to 10, a fixed 9, the
    ''' configured cedente code, pNossoNumero, 0 and the configured carteira. A modulo-11 check
    ''' digit computed over both parts is inserted between them, and the argument lengths decide
    ''' every later position.
    ''' </summary>
    Public Function GetCodigoBarras(ByVal pFatorVencimento As String, ByVal pValorDocumento As Double, ByVal pNossoNumero As String)
        Dim conteudo As String = ""
        Dim resultado As String = ""

        'Posição 01 a 03 - Número do Banco
        conteudo = conteudo & GetConfig("boleto.numeroBanco", Nothing, False, 0)
        'Posição 04 a 04 - Código da moeda (9=Real)
        conteudo = conteudo & "9"

        'Posição 06 a 09 - Fator Vencimento
        resultado = resultado & pFatorVencimento

        'Posição 10 a 19 - Valor
        resultado = resultado & CStr(CLng(pValorDocumento * 100)).PadLeft(10, "0")

        'Posição 20 a 20 - Dígito verificador
        resultado = resultado & "9"

        'Posição 26 a 42 - Código da empresa
        resultado = resultado & GetConfig("boleto.cedente.codigo", Nothing, False, 0)

        'Posição 43 a 54 - Nosso número
        resultado = resultado & pNossoNumero
        'Posição 55 a 55 - I = IOF
        resultado = resultado & "0"
        'Posição 56 a 56 - Código da carteira
        resultado = resultado & GetConfig("boleto.carteira", Nothing, False, 0)

        Dim soma As Integer = 0                 'Soma dos produtos
        Dim peso As Integer = 2                 'Peso de 2 a 9
        Dim resto As Integer = 0                'Resto da divisão
        Dim dv As String = ""                    '(11 - resto) = DV

        ' Weights 2, 3, …, 9 are applied from the rightmost character leftwards and restart at 2
        ' after 9. Every character must be a digit, or CInt raises an exception.
        Dim b As Integer = (conteudo & resultado).Length
        For i As Integer = b To 1 Step -1
            soma = soma + (CInt(Mid(conteudo & resultado, i, 1)) * peso)
            If (peso < 9) Then
                peso = peso + 1
            Else
                peso = 2
            End If
        Next
        ' Remainders 0, 1 and 10 would give 11, 10 or 1, so all three become 1; otherwise dv is 11
        ' minus the remainder. For example, a sum of 100 leaves 1 and gives 1, and a sum of 102
        ' leaves 3 and gives 8.
        resto = soma Mod 11

        dv = 11 - resto

        If ((resto = 0) Or (resto = 1) Or (resto = 10)) Then

            dv = "1"

        End If

        ' The check digit sits right after the bank and currency digits, which makes it the fifth
        ' character when the bank number has three digits.
        Return conteudo & dv & resultado

    End Function

    ''' <summary>
    ''' Returns days from the first base date to the due date, capped at 9999. From the second base
    ''' date onward the count restarts at 1000, so the base date itself gives 1000 and a date 10
    ''' days after it gives 1010.
    ''' </summary>
    Public Function GetFatorVencimento(ByVal pDataVencimento As Date) As Integer
        Dim DataBase1997 As New Date(1997, 10, 7)
        Dim DataBase2025 As New Date(2025, 2, 22)

        Dim intFatorVenc As Integer = DateDiff(DateInterval.Day, DataBase1997, pDataVencimento)
        ' The restart is tested first, so the 9999 cap only applies to dates before the second
        ' base.
        If pDataVencimento >= DataBase2025 Then
            Dim intFatorVenc2 As Integer = DateDiff(DateInterval.Day, DataBase2025, pDataVencimento)
            Return 1000 + intFatorVenc2
        Else
            If intFatorVenc < 9999 Then
                Return intFatorVenc
            Else
                Return 9999
            End If
        End If
    End Function

    ''' <summary>
    ''' Builds the typed line from a finished barcode string. Three fields are cut from barcode
    ''' positions 20 to 44, and each gets a modulo-10 digit. The barcode check digit is passed in
    ''' separately, and the last field is the due-date factor plus the amount. The five fields are
    ''' joined with single spaces.
    ''' </summary>
    Public Function GetLinhaDigitavel(ByVal pNossoNumero As String, ByVal pCodigoBarras As String, ByVal pDvCodigoBarras As String, ByVal pFatorVencimento As String, ByVal pValorDocumento As Double) As String
        Dim campo1 As String = ""
        Dim campo2 As String = ""
        Dim campo3 As String = ""
        Dim campo4 As String = ""
        Dim campo5 As String = ""

        'campo 1 = banco (9) + 1 + primeiras 5 posições codigo de barras
        campo1 = campo1 & GetConfig("boleto.numeroBanco", Nothing, False, 0)
        campo1 = campo1 & "9"
        ' Mid is 1-based, so this takes barcode positions 20 to 24.
        campo1 = campo1 & Mid(pCodigoBarras, 20, 5)
        campo1 = campo1 & GetDvModulo10(campo1) 'dv incluido
        ' With a three-digit bank number the field has ten characters (3 + 1 + 5 + check digit)
        ' and is shown as five, dot, five.
        campo1 = Left(campo1, 5) & "." & Right(campo1, 5)

        'campo 2 = 5 posições restantes codigo de barras 25 a 34 + dv modulo 10
        campo2 = campo2 & Mid(pCodigoBarras, 25, 10)
        campo2 = campo2 & GetDvModulo10(campo2) 'dv incluido
        ' Ten barcode digits plus the check digit make 11 characters, shown as five, dot, six.
        campo2 = Left(campo2, 5) & "." & Right(campo2, 6)

        'campo 3 = 5 posições restantes codigo de barras 35 a 44 + dv modulo 10
        campo3 = campo3 & Mid(pCodigoBarras, 35, 10)
        campo3 = campo3 & GetDvModulo10(campo3) 'dv incluido
        campo3 = Left(campo3, 5) & "." & Right(campo3, 6)

        'campo 4 = dv codigo de barras (4ª posição no código de barras que não pode ser gerado com base nos calculos anteriores, apenas após a inclusão do dv no codigo de barras mesmo)
        campo4 = campo4 & pDvCodigoBarras

        'campo 5 = fator vencimento (4) +  valor(10)
        campo5 = campo5 & pFatorVencimento
        ' The amount in cents is rebuilt from pValorDocumento rather than read from the barcode,
        ' so it must be the same value given to GetCodigoBarras for the two to match.
        campo5 = campo5 & CStr(CLng(pValorDocumento * 100)).PadLeft(10, "0")

        'Resultado
        GetLinhaDigitavel = campo1 & " " & campo2 & " " & campo3 & " " & campo4 & " " & campo5

    End Function

    'variáveis para o cálculo do DV mod10
    Private Function GetDvModulo10(ByVal pConteudo As String) As String
        ' Modulo-10 check digit. Weights 2 and 1 alternate, starting with 2 on the rightmost
        ' digit, and any two-digit product is reduced by 9. The digit is 10 minus the sum mod 10,
        ' or 0 when the sum is a multiple of 10. For example, 12 gives 2·2 + 1·1 = 5 and digit 5;
        ' 7 gives 14, reduced to 5, and digit 5.
        Dim result1 As Integer = 0              'Multiplicação (intermediario)
        Dim result2 As Integer = 0              'Soma dos algarismos do resultado multiplicado
        Dim Mult As Integer = 2                 'Peso de 2 e 1 de forma intercalada
        Dim Modulo As Integer = 0               'Resto da divisão
        Dim DigitoVerificador As String = ""    '(10 - resto) = DV

        Dim b As Integer = pConteudo.Length
        For i As Integer = b To 1 Step -1
            ' CInt on each character means any non-digit in pConteudo raises an exception.
            result1 = CInt(Mid(pConteudo, i, 1)) * Mult
            If (result1 >= 10) Then
                result1 = result1 - 9
            End If
            result2 = result2 + result1
            result1 = 0
            If (Mult = 2) Then
                Mult = 1
            Else
                Mult = 2
            End If
        Next
        Modulo = result2 Mod 10

        If Modulo = 0 Then

            DigitoVerificador = "0"

        Else

            DigitoVerificador = 10 - Modulo

        End If

        Return DigitoVerificador

    End Function

    ''' <summary>
    ''' Pads the id to 12 digits and appends a modulo-11 check digit, weights 2 to 9 from the right,
    ''' giving 13 characters. Unlike the barcode digit, remainders 0 and 1 give 0, 10 gives 1, and
    ''' others give 11 minus the remainder. For example, id 1 sums 2 and gets 9 (0000000000019); id
    ''' 5 sums 10 and gets 1.
    ''' </summary>
    Public Function GetNossoNumero(ByVal pIdentificacao As Long) As String
        Dim identificacao As String = Format(pIdentificacao, "000000000000")
        Dim soma As Integer = 0                 'Soma dos produtos
        Dim peso As Integer = 2                 'Peso de 2 a 9
        Dim resto As Integer = 0                'Resto da divisão
        Dim dv As String = ""                    '(11 - resto) = DV

        Dim b As Integer = identificacao.Length
        For i As Integer = b To 1 Step -1
            soma = soma + (CInt(Mid(identificacao, i, 1)) * peso)
            If (peso < 9) Then
                peso = peso + 1
            Else
                peso = 2
            End If
        Next
        resto = soma Mod 11

        If ((resto = 0) Or (resto = 1)) Then

            dv = "0"

        ElseIf (resto = 10) Then

            dv = "1"

        Else

            dv = (11 - resto)

        End If

        GetNossoNumero = identificacao & dv

    End Function

    ''' <summary>
    ''' Maps a two-character occurrence code to a message. For the rejections 03, 26 and 30,
    ''' pCodigoNota is read as up to five two-character reason codes. Each reason that
    ''' GetCodigoRejeicaoNota40a recognises is added on its own line; any other unlisted code
    ''' returns "Ocorrência não tratada".
    ''' </summary>
    Public Function GetCodigoOcorrencia(ByVal pCodOcorrencia As String, ByVal pCodigoNota As String) As String
        Dim codRejeicao1, codRejeicao2, codRejeicao3, codRejeicao4, codRejeicao5 As String
        ' When pCodigoNota is shorter than ten characters, Mid returns shorter or empty pieces;
        ' these resolve to an empty reason and are skipped.
        codRejeicao1 = Mid(pCodigoNota, 1, 2)      'Byte do 01 ao 02 do grupo 6
        codRejeicao2 = Mid(pCodigoNota, 3, 2)      'Byte do 03 ao 04 do grupo 6
        codRejeicao3 = Mid(pCodigoNota, 5, 2)      'Byte do 05 ao 06 do grupo 6
        codRejeicao4 = Mid(pCodigoNota, 7, 2)      'Byte do 07 ao 08 do grupo 6
        codRejeicao5 = Mid(pCodigoNota, 9, 2)      'Byte do 09 ao 10 do grupo 6

        Dim strCodRejeicao As String = pCodOcorrencia
        Select Case strCodRejeicao
            Case "02"
                Return "Entrada confirmada"
            Case "03"
                ' IIf evaluates both branches, so each reason is looked up twice; the lookup
                ' catches its own errors, so bad reason codes only add nothing.
                Return "Entrada rejeitada! " & vbCrLf & vbCrLf & "Motivo:" & vbCrLf & IIf(GetCodigoRejeicaoNota40a(codRejeicao1) = "", "", vbCrLf & GetCodigoRejeicaoNota40a(codRejeicao1)) & IIf(GetCodigoRejeicaoNota40a(codRejeicao2) = "", "", vbCrLf & GetCodigoRejeicaoNota40a(codRejeicao2)) & IIf(GetCodigoRejeicaoNota40a(codRejeicao3) = "", "", vbCrLf & GetCodigoRejeicaoNota40a(codRejeicao3)) & IIf(GetCodigoRejeicaoNota40a(codRejeicao4) = "", "", vbCrLf & GetCodigoRejeicaoNota40a(codRejeicao4)) & IIf(GetCodigoRejeicaoNota40a(codRejeicao5) = "", "", vbCrLf & GetCodigoRejeicaoNota40a(codRejeicao5))
            Case "04"
                Return "Transferência de carteira/entrada"
            Case "05"
                Return "Transferência de carteira/baixa"
            Case "06"
                Return "Liquidação"
            Case "09"
                Return "Baixa"
            Case "11"
                Return "Títulos em carteira (em ser)"
            Case "12"
                Return "Confirmação recebimento instrução de abatimento"
            Case "13"
                Return "Confirmação recebimento instrução de cancelanmento abatimento"
            Case "14"
                Return "Confirmação recebimento instrução alteração de vencimento"
            Case "17"
                Return "Liquidação após baixa ou liquidação título não registrado"
            Case "19"
                Return "Confirmação recebimento instrução de protesto"
            Case "20"
                Return "Confirmação recebimento instrução de sustação/cancelamento de protesto"
            Case "23"
                Return "Remessa a cartório (aponte em cartório)"
            Case "24"
                Return "Retirada de cartório e manutenção em carteira"
            Case "25"
                Return "Protestado e baixado (baixa por ter sido protestado)"
            Case "26"
                Return "Instrução rejeitada! " & vbCrLf & vbCrLf & "Motivo:" & vbCrLf & IIf(GetCodigoRejeicaoNota40a(codRejeicao1) = "", "", vbCrLf & GetCodigoRejeicaoNota40a(codRejeicao1)) & IIf(GetCodigoRejeicaoNota40a(codRejeicao2) = "", "", vbCrLf & GetCodigoRejeicaoNota40a(codRejeicao2)) & IIf(GetCodigoRejeicaoNota40a(codRejeicao3) = "", "", vbCrLf & GetCodigoRejeicaoNota40a(codRejeicao3)) & IIf(GetCodigoRejeicaoNota40a(codRejeicao4) = "", "", vbCrLf & GetCodigoRejeicaoNota40a(codRejeicao4)) & IIf(GetCodigoRejeicaoNota40a(codRejeicao5) = "", "", vbCrLf & GetCodigoRejeicaoNota40a(codRejeicao5))
            Case "27"
                Return "Confirmação do pedido de alteração de outros dados"
            Case "28"
                Return "Débito de tarifas/custas"
            Case "29"
                Return "Ocorrências do sacado"
            Case "30"
                Return "Alteração de dados rejeitada! " & vbCrLf & vbCrLf & "Motivo:" & vbCrLf & IIf(GetCodigoRejeicaoNota40a(codRejeicao1) = "", "", vbCrLf & GetCodigoRejeicaoNota40a(codRejeicao1)) & IIf(GetCodigoRejeicaoNota40a(codRejeicao2) = "", "", vbCrLf & GetCodigoRejeicaoNota40a(codRejeicao2)) & IIf(GetCodigoRejeicaoNota40a(codRejeicao3) = "", "", vbCrLf & GetCodigoRejeicaoNota40a(codRejeicao3)) & IIf(GetCodigoRejeicaoNota40a(codRejeicao4) = "", "", vbCrLf & GetCodigoRejeicaoNota40a(codRejeicao4)) & IIf(GetCodigoRejeicaoNota40a(codRejeicao5) = "", "", vbCrLf & GetCodigoRejeicaoNota40a(codRejeicao5))
            Case Else
                Return "Ocorrência não tratada"
        End Select

    End Function

    ''' <summary>
    ''' Reason codes are 1-based: 01 maps to the first entry and 64 to the last, returned as " - "
    ''' plus the text. Codes 00, codes above 64, and empty or non-numeric codes raise inside the Try
    ''' and yield an empty string, which callers treat as no reason.
    ''' </summary>
    Private Function GetCodigoRejeicaoNota40a(ByVal pCodOcorrencia As String) As String
        'codigo banco
        Dim strLinha As String

        ' Upper bound 63 gives 64 entries, indexes 0 to 63.
        Dim strTabela(63) As String

        strTabela(0) = "Código do banco inválido"
        strTabela(1) = "Código do registro detalhe inválido"
        strTabela(2) = "Código do segmento inválido"
        strTabela(3) = "Código do movimento não permitido para a carteira"
        strTabela(4) = "Código de movimento inválido"
        strTabela(5) = "Tipo/Número de inscrição do cedente inválidos"
        strTabela(6) = "Agencia/Conta/DV inválido"
        strTabela(7) = "Nosso número inválido"
        strTabela(8) = "Nosso número duplicado"
        strTabela(9) = "Carteira inválida"
        strTabela(10) = "Forma de cadastramento do título inválida"
        strTabela(11) = "Tipo de documento inválido"
        strTabela(12) = "Identificação da emissão do bloqueto inválida"
        strTabela(13) = "Identificação da distribuição do bloqueto inválida"
        strTabela(14) = "Características da cobrança imcompatíveis"
        strTabela(15) = "Data de vencimento inválida"
        strTabela(16) = "Data de vencimento anterior a data de emissão"
        strTabela(17) = "Vencimento fora do prazo de operação"
        strTabela(18) = "Título a cargo de bancos correspondentes com vencimento inferior a xx dias"
        strTabela(19) = "Valor do título inválido"
        strTabela(20) = "Espécie do título inválida"
        strTabela(21) = "Espécie não permitida para a carteira"
        strTabela(22) = "Aceite inválido"
        strTabela(23) = "Data de emissão inválida"
        strTabela(24) = "Data de emissão posterior a data de entrada"
        strTabela(25) = "Código de juros de mora inválido"
        strTabela(26) = "Valor/Taxa de juros de mora inválido"
        strTabela(27) = "Código de desconto inválido"
        strTabela(28) = "Valor do desconto maior ou igual ao valor do título"
        strTabela(29) = "Desconto a conceder não confere"
        strTabela(30) = "Concessão de desconto - já existe desconto anterior"
        strTabela(31) = "Valor do IOF"
        strTabela(32) = "Valor do abatimento inválido"
        strTabela(33) = "Valor do abatimento maior ou igual ao valor do título"
        strTabela(34) = "Abatimento a conceder não confere"
        strTabela(35) = "Concessão de abatimento - já existe abatimento anterior"
        strTabela(36) = "Código para protesto inválido"
        strTabela(37) = "Prazo para protesto inválido"
        strTabela(38) = "Pedido de protesto não permitido para o título"
        strTabela(39) = "Título com ordem de protesto emitida"
        strTabela(40) = "Pedido de cancelamento/sustação para títulos sem instrução de protesto"
        strTabela(41) = "Código para baixa/devolução inválido"
        strTabela(42) = "Prazo para baixa/devolução inválido"
        strTabela(43) = "Código de moeda inválido"
        strTabela(44) = "Nome do sacado não informado"
        strTabela(45) = "Tipo/Número de inscrição do sacado inválidos"
        strTabela(46) = "Endereço do sacado não informado"
        strTabela(47) = "CEP inválido"
        strTabela(48) = "CEP sem praça de cobrança (não localizado)"
        strTabela(49) = "CEP referente a um Banco Correspondente"
        strTabela(50) = "CEP incompatível com a unidade de federação"
        strTabela(51) = "Unidade de federação inválida"
        strTabela(52) = "Tipo/Número de inscrição do sacador/avalista inválidos"
        strTabela(53) = "Sacador/Avalista não informado"
        strTabela(54) = "Nosso número no Banco Correspondente não informado"
        strTabela(55) = "Código do Banco Correspondente não informado"
        strTabela(56) = "Código da multa inválido"
        strTabela(57) = "Data da multa inválida"
        strTabela(58) = "Valor/Percentual da multa inválido"
        strTabela(59) = "Movimento para título não cadastrado"
        strTabela(60) = "Alteração de agência cobradora/dv inválida"
        strTabela(61) = "Tipo de impressão inválido"
        strTabela(62) = "Entrada para título já cadastrado"
        strTabela(63) = "Número da linha inválido"

        Try
            strLinha = " - " & strTabela(CInt(pCodOcorrencia) - 1)
        Catch ex As Exception
            strLinha = ""
        End Try

        Return strLinha

    End Function

    ''' <summary>
    ''' Same 1-based lookup over the 13 texts below: 01 to 13 map to an entry, and anything else
    ''' gives an empty string.
    ''' </summary>
    Private Function GetCodigoRejeicaoNota40c(ByVal pCodOcorrencia As String) As String

        Dim strTabela(12) As String
        Dim strLinha As String

        strTabela(0) = "Por saldo"
        strTabela(1) = "Por conta"
        strTabela(2) = "No próprio banco"
        strTabela(3) = "Compensação eletrônica"
        strTabela(4) = "Compensação convencional"
        strTabela(5) = "Arquivo magnético"
        strTabela(6) = "Após feriado local"
        strTabela(7) = "Em cartório"
        strTabela(8) = "Comandada banco"
        strTabela(9) = "Comandada cliente arquivo"
        strTabela(10) = "Conandada cliente on-line"
        strTabela(11) = "Decurso prazo – cliente"
        strTabela(12) = "Decurso prazo – banco"

        Try
            strLinha = " - " & strTabela(CInt(pCodOcorrencia) - 1)
        Catch ex As Exception
            strLinha = ""
        End Try
        Return strLinha
    End Function

    ''' <summary>
    ''' Finds the installment whose nosso_numero equals pNossoNumero and rebuilds the own document
    ''' number written in the P segment. That number is the client code, the six-digit invoice id,
    ''' the two-digit installment and the sub-installment, without the space padding.
    ''' </summary>
    Public Function GetIdentificacaoBoleto(ByVal pNossoNumero As String) As String
        Dim strSelect As String = ""

        Dim rstVencimentos As New ADODB.Recordset
        Dim strResult As String = ""

        strSelect = "SELECT c.codigo_ons, p.id_fatura, p.id_parcela, p.id_sub_parcela "
        strSelect = strSelect & "FROM " & strTabelaClientes & " c, faturas f, faturas_det p "
        strSelect = strSelect & "WHERE c.codigo_ons = f.codigo_ons "
        strSelect = strSelect & "AND f.id_fatura = p.id_fatura "
        ' Backslashes and single quotes are doubled, so they stay part of the quoted literal.
        strSelect = strSelect & "AND p.nosso_numero = '" & Replace(Replace(pNossoNumero, "\", "\\"), "'", "''") & "' "

        strResult = Consultar(strSelect, rstVencimentos)

        ' The result of Consultar is treated as an error text that is empty on success; only then
        ' is the first matching row read and the recordset closed. Otherwise the function returns
        ' an empty string.
        If strResult = "" Then

            Dim strIdentificacao As String = rstVencimentos.Fields("codigo_ons").Value & _
            Format(rstVencimentos.Fields("id_fatura").Value, "000000") & _
            Format(rstVencimentos.Fields("id_parcela").Value, "00") & _
            rstVencimentos.Fields("id_sub_parcela").Value
            rstVencimentos.Close()
            Return strIdentificacao

        End If

        Return ""
    End Function

End Module
