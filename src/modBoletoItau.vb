''' <summary>
''' Produces bank 341 collection data for invoice installments: a fixed-width remittance file, the
''' barcode and its typeable line, the formatted nosso número with its check digit, and readable
''' messages for return occurrence codes. The day count from GetFatorVencimento feeds
''' GetCodigoBarras, and GetLinhaDigitavel then slices that barcode at fixed positions, using the
''' private module-10 helper for its check digits. Account data comes from GetConfig, and rows come
''' from Consultar queries over the client, invoice and installment tables. GetArquivoRemessa writes
''' an identification made of client code, invoice, installment and sub-installment;
''' GetIdentificacaoBoleto rebuilds it from a nosso número, and GetDataVencimentoBoleto parses it
''' back into a due date. GetCodigoOcorrencia sends rejection occurrences to five private code
''' tables.
''' </summary>
Module modBoletoItau

#Region "Public Methods"

    ''' <summary>
    ''' Builds the whole remittance text in memory as one header record, one detail record per row
    ''' of rst, and a trailer, each followed by vbNewLine. rst must be open and positioned on its
    ''' first row; the loop reads it forward to EOF and leaves it there. The columns read from rst
    ''' are id_fatura, id_parcela, id_sub_parcela, nosso_numero, data_vencimento, valor_parcela and
    ''' data_emissao. An empty rst yields only the header and the trailer, and the trailer then
    ''' carries the count 000002.
    ''' </summary>
    Public Function GetArquivoRemessa(ByVal rst As ADODB.Recordset) As String
        'Atenção: Os 4 primeiros registros (HEADER) do arquivo no layout de 2.00 (sql)
        'estão todos no HEADER do arquivo do novo layout 2.01 da tecnospeed
        Dim sql As String = ""
        Dim remessa As String = ""
        ' PadRight appends zeros after the configured value, so a stored agency "12" becomes
        ' "1200". A value already four characters or longer passes through unchanged and widens
        ' every record. The account (5) and account digit (1) below follow the same rule. All
        ' three values are reused in the header and in each detail record.
        Dim AGENCIA As String = GetConfig("boleto.cedente.agencia", Nothing, False, 0).ToString().PadRight(4, "0")
        Dim CONTACORRENTE As String = GetConfig("boleto.cedente.contaCorrente", Nothing, False, 0).ToString().PadRight(5, "0")
        Dim CONTACORRENTE_DIGITO As String = GetConfig("boleto.cedente.contaCorrenteDigito", Nothing, False, 0).ToString().PadRight(1, "0")
        ' CARTEIRA and CARTEIRA_SUB are written without padding. A detail record reaches 400
        ' characters only when their two lengths add up to 4, for example a three-character
        ' carteira and a one-character sub-carteira.
        Dim CARTEIRA As String = GetConfig("boleto.carteira", Nothing, False, 0).ToString()
        Dim CARTEIRA_SUB As String = GetConfig("boleto.carteiraSub", Nothing, False, 0).ToString()

        ' Sequential record number written in the last six positions of every record: 1 for the
        ' header, 2 to n+1 for the details, and n+2 for the trailer. It is incremented after each
        ' record, including the header.
        Dim intNumeroLinhas As Integer = 1
        Dim rstCedente As New ADODB.Recordset
        ' Only the current row of the empresa query is read, for the company name in the header.
        ' The recordset is closed as soon as that name has been copied.
        Consultar("SELECT * FROM `empresa` ", rstCedente)
        ' Reused for every detail record: Consultar opens it at the top of each iteration and it
        ' is closed at the bottom, after the record has been written.
        Dim rstSacado As New ADODB.Recordset

        'Header

        remessa += "0" 'identificação registro header
        remessa += "1"  'identificação da transmição
        remessa += "REMESSA" 'identificação por extenso da operação
        remessa += "01" 'identificação do tipo de serviço
        remessa += "COBRANCA       " 'cód. de serviço por extenso
        remessa += AGENCIA 'agencia
        remessa += "00" 'conta
        remessa += CONTACORRENTE 'conta com 5 digitos
        remessa += CONTACORRENTE_DIGITO 'digito
        remessa += Space(8) 'brancos
        ' The name is padded to 30 before Left cuts it to 30, so short names are filled with
        ' spaces and long ones are truncated. RemoveSpecialChar runs after the cut, so the field
        ' stays 30 wide only if that helper keeps the length.
        remessa += RemoveSpecialChar(Left(rstCedente.Fields("razao_social").Value.PadRight(30, " "), 30), False, False) 'nome do cedente
        rstCedente.Close()
        remessa += "341" 'id itaú
        remessa += "BANCO ITAU SA".PadRight(15, " ") 'nome do banco itaú
        ' Taken from the local clock when this line runs, with a two-digit year.
        remessa += Format(Now(), "ddMMyy") ' data de geração do arquivo ddMMyy
        remessa += Space(294) 'brancos
        ' The six-digit counter closes every record, and vbNewLine (carriage return plus line
        ' feed) separates records, including after the trailer.
        remessa += Format(intNumeroLinhas, "000000") & vbNewLine 'contador de registros
        intNumeroLinhas += 1

        'Corpo 
        Do Until rst.EOF = True
            ' For each installment, the payer data comes from a join of the client, client-contact
            ' and contact tables (names held in strTabelaClientes, strTabelaClientesContatos and
            ' strTabelaContatos) with faturas and faturas_det. The join is limited to contacts of
            ' tipo 'DOC' and to the installment's three keys. The keys are placed unquoted, so
            ' numeric values are expected. If several DOC contacts match, only the first row
            ' returned is used below.
            sql = "SELECT c.codigo_ons, c.cnpj, c.razao_social, con.endereco, con.numero, con.complemento, con.bairro, con.cep, con.cidade, con.uf "
            sql &= "FROM " & strTabelaClientes & " c, " & strTabelaClientesContatos & " cc, " & strTabelaContatos & " con, faturas f, faturas_det p "
            sql &= "WHERE c.codigo_ons = cc.id_cliente "
            sql &= "AND cc.id_contato = con.id "
            sql &= "AND c.codigo_ons = f.codigo_ons "
            sql &= "AND f.id_fatura = p.id_fatura "
            sql &= "AND p.id_fatura = " & rst.Fields("id_fatura").Value & " "
            sql &= "AND p.id_parcela = " & rst.Fields("id_parcela").Value & " "
            sql &= "AND p.id_sub_parcela = " & rst.Fields("id_sub_parcela").Value & " "
            sql &= "AND cc.tipo = 'DOC' "
            Consultar(sql, rstSacado)

            ' The detail record starts here. Its fixed widths add up to 396 characters plus the
            ' two carteira fields, so every variable part must keep its expected width to reach
            ' 400.
            remessa += "1"
            remessa += "02"
            ' Dots, slash and hyphen are removed and the result is trimmed, with no padding added.
            ' An 18-character formatted CNPJ loses its 4 separators, becomes 14 digits and fills
            ' the field exactly; any other length shifts all later fields.
            remessa += Replace(Replace(Replace(rstSacado.Fields("cnpj").Value.ToString, ".", ""), "/", ""), "-", "").Trim
            remessa += AGENCIA
            remessa += "00"
            remessa += CONTACORRENTE
            remessa += CONTACORRENTE_DIGITO
            remessa += Space(4)
            remessa += "0000" 'Instrução / Alegação
            ' Identification field: codigo_ons, then id_fatura padded to 6, then id_parcela padded
            ' to 2, then id_sub_parcela, right-padded with spaces to 25. For example, 1001, 123, 2
            ' and 1 give "1001000123021" followed by 12 spaces. PadRight never truncates, so
            ' longer content widens the record. GetIdentificacaoBoleto rebuilds this same string
            ' and GetDataVencimentoBoleto parses it.
            remessa += String.Concat(New Object() {rstSacado.Fields("codigo_ons").Value.ToString(), Format(rst.Fields("id_fatura").Value, "000000"), Format(rst.Fields("id_parcela").Value, "00"), rst.Fields("id_sub_parcela").Value}).PadRight(25, " ")
            ' codigo cliente / 6 digitos id_fatura / 2 dígitos id_parcela / ID Sub-parcela 
            remessa += Mid(rst.Fields("nosso_numero").Value, 5, 8)
            ' The eight characters written just before this come from position 5 of nosso_numero.
            ' For a stored "109/00001234-5", the shape GetNossoNumero produces with a three-digit
            ' carteira, that slice is "00001234".
            remessa += "0000000000000"
            remessa += CARTEIRA_SUB
            remessa += Space(21)
            remessa += CARTEIRA
            remessa += "01"
            ' Built by joining id_fatura, the unpadded id_parcela and a literal 1, then
            ' zero-padding the result to 10 digits. For example, id_fatura 123 and id_parcela 2
            ' give 12321, written as 0000012321. If the joined text exceeds Int32.MaxValue,
            ' Convert.ToInt32 throws an OverflowException.
            remessa += Format(Convert.ToInt32(rst.Fields("id_fatura").Value.ToString() & rst.Fields("id_parcela").Value.ToString() & "1"), "0000000000") 'id_fatura & id_parcela & 1
            remessa += Format(rst.Fields("data_vencimento").Value, "ddMMyy") 'data de vencimento da fatura
            ' The amount is written in cents, left-padded to 13 digits: 150.5 becomes 15050,
            ' written as 0000000015050. Math.Round without a mode rounds exact halves to the
            ' nearest even number.
            remessa += Math.Round(rst.Fields("valor_parcela").Value * 100).ToString.PadLeft(13, "0") 'valor da fatura / parcela
            remessa += "341"
            remessa += "00000"
            remessa += "01"
            remessa += "N" 'Só quando for registro de boletos manual, caso contrário em branco.
            remessa += Format(rst.Fields("data_emissao").Value, "ddMMyy") 'data de emissão da fatura
            remessa += "00"
            remessa += "00"
            remessa += "0000000000000"
            remessa += "000000"
            remessa += "0000000000000"
            remessa += "0000000000000"
            remessa += "0000000000000"
            remessa += "02" 'tipo de inscrição
            ' The same stripped CNPJ as at the start of the record, written here in the payer
            ' registration field, which is preceded by its type code 02.
            remessa += Replace(Replace(Replace(rstSacado.Fields("cnpj").Value.ToString, ".", ""), "/", ""), "-", "").Trim
            ' Same pad-then-cut pattern as the company name in the header: exactly 30 characters
            ' before RemoveSpecialChar runs.
            remessa += RemoveSpecialChar((Left(rstSacado.Fields("razao_social").Value.ToString.PadRight(30, " "), 30)), False, False)
            remessa += Space(10)
            ' The address is joined as endereco, then ", ", then the number, then " - ", then the
            ' complement, and padded or cut to exactly 40 characters. With an empty complement,
            ' the trailing " - " is still present before the padding.
            remessa += RemoveSpecialChar(Left((rstSacado.Fields("endereco").Value.ToString + ", " + rstSacado.Fields("numero").Value.ToString + " - " + rstSacado.Fields("complemento").Value.ToString()).PadRight(40, " "), 40), False, False)
            ' The district follows the same pattern, padded or cut to 12 characters.
            remessa += RemoveSpecialChar(Left(rstSacado.Fields("bairro").Value.ToString().PadRight(12, " "), 12), False, False)
            ' A CEP that is empty after removing hyphens becomes eight zeros. Any other CEP is
            ' filled with zeros on the right and cut to 8, so "12345-678" gives 12345678 and
            ' "1234-5" gives 12345000.
            remessa &= IIf(Replace(rstSacado.Fields("cep").Value.ToString(), "-", "") = "", "00000000", Left(Replace(rstSacado.Fields("cep").Value.ToString(), "-", "").PadRight(8, "0"), 8))
            ' City and state follow the same pad-then-cut pattern, at 15 and 2 characters.
            remessa += RemoveSpecialChar(Left(rstSacado.Fields("cidade").Value.ToString().PadRight(15, " "), 15), False, False)
            remessa += RemoveSpecialChar(Left(rstSacado.Fields("uf").Value.ToString().PadRight(2, " "), 2), False, False)
            remessa += Space(30) 'campo mensagem, caso não for usa brancos
            remessa += Space(4)
            remessa += "000000"
            remessa += "00"
            remessa += Space(1)
            ' This closes the detail record with its six-digit sequence number; the counter then
            ' moves on for the next record.
            remessa += Format(intNumeroLinhas, "000000") & vbNewLine 'contador de registros
            intNumeroLinhas += 1

            ' Advancing the cursor is what ends the loop; without MoveNext, the same row would be
            ' written forever.
            rst.MoveNext()
            rstSacado.Close()
        Loop

        'Trailer do arquivo (Obrigatório)

        remessa += "9" 'Identificação do Registro Trailler: 9 (Caracter Numérico)
        ' Trailer widths are 1+393+6, which also gives 400.
        remessa += Space(393) 'Brancos: X(393)
        ' The trailer number equals the total count of records including header and trailer, so 3
        ' installments give 000005. No increment follows because nothing else is written.
        remessa += Format(intNumeroLinhas, "000000") & vbNewLine 'contador de registros
        Return remessa
    End Function

#End Region

#Region "Private Methods"

    ''' <summary>
    ''' Builds the barcode digit string from bank 341, currency 9, a module-11 check digit, the
    ''' due-date factor with a 10-digit value, and the free field. With a 4-digit factor and a
    ''' 12-digit numeric nosso número the result has 44 characters. GetLinhaDigitavel reads it at
    ''' fixed positions 20, 25 and 35, so those widths must hold. pFatorVencimento is used exactly
    ''' as passed.
    ''' </summary>
    Public Function GetCodigoBarras(ByVal pFatorVencimento As String, ByVal pValorDocumento As Double, ByVal pNossoNumero As String)
        Dim codigo As String
        Dim campoLivre As String
        Dim campoVencimentoValor As String

        codigo = ""
        campoLivre = ""
        campoVencimentoValor = ""

        codigo = "341" 'código do itaú
        codigo += "9" 'moeda real

        campoVencimentoValor = pFatorVencimento
        ' The value is converted to cents and zero-padded on the left to 10 digits: 1234.56
        ' becomes 123456, written as 0000123456.
        campoVencimentoValor += Convert.ToString(Math.Round(pValorDocumento * 100)).PadLeft(10, "0")

        '`#### CAMPO LIVRE
        campoLivre = GetNumericFromString(pNossoNumero)
        ' The config values are converted to integers and zero-padded on the left here, so agency
        ' 12 becomes 0012. A non-numeric value makes Convert.ToInt32 throw.
        campoLivre += Format(Convert.ToInt32(GetConfig("boleto.cedente.agencia", Nothing, False, 0)), "0000")
        campoLivre += Format(Convert.ToInt32(GetConfig("boleto.cedente.contaCorrente", Nothing, False, 0)), "00000")
        campoLivre += Format(Convert.ToInt32(GetConfig("boleto.cedente.contaCorrenteDigito", Nothing, False, 0)), "0")
        campoLivre += "000"

        'DAC do código de barras (módulo 11)
        Dim soma As Integer = 0
        ' Module-11 weighting: digits are multiplied by 2, 3, ... 9 starting from the rightmost
        ' digit and moving left, and the weight restarts at 2 after 9.
        Dim multiplicador As Integer = 2
        Dim resto As Integer = 0
        Dim dac As String = ""
        ' The loop runs over every digit except the check digit itself, which is inserted only in
        ' the returned string. CInt throws if any of those characters is not a digit.
        For i As Integer = (codigo + campoVencimentoValor + campoLivre).Length To 1 Step -1
            soma += CInt(Mid(codigo + campoVencimentoValor + campoLivre, i, 1)) * multiplicador
            If multiplicador < 9 Then multiplicador += 1 Else multiplicador = 2
        Next i
        ' Eleven minus the remainder gives 2 to 9 for remainders 2 to 9. Remainders 0, 1 and 10
        ' all end up as 1. For example, a sum of 100 leaves remainder 1 and gives digit 1, while a
        ' sum of 101 leaves remainder 2 and gives digit 9.
        resto = soma Mod 11
        dac = CStr(11 - resto)
        If resto = 0 Or resto = 1 Or resto > 9 Then dac = "1"

        ' The check digit sits at position 5, between the bank-and-currency prefix and the
        ' due-date factor.
        Return codigo + dac + campoVencimentoValor + campoLivre
    End Function

    ''' <summary>
    ''' Module-10 check digit used for the first three groups of the typeable line. Starting from
    ''' the right, digits are weighted 2, 1, 2, 1 and so on, and a two-digit product is replaced by
    ''' the sum of its digits (7*2=14 counts as 5). The result is the distance from the total up to
    ''' the next multiple of 10. For "3419" the terms are 9, 1, 8 and 3, giving a total of 21 and a
    ''' digit of 9. A non-digit character makes CInt throw.
    ''' </summary>
    Private Function GetDvModulo10(ByVal pConteudo As String) As String
        Dim valorMult As Integer = 0
        Dim totalModulo10 As Integer = 0
        Dim mult As Integer = 2
        Dim resto As Integer = 0
        Dim digitoVerificador As String = ""
        For i As Integer = pConteudo.Length To 1 Step -1
            valorMult = CInt(Mid(pConteudo, i, 1)) * mult
            ' The largest possible product is 9*2=18, so taking the first and last characters
            ' always adds its two digits.
            If Not valorMult < 10 Then valorMult = CInt(Left(CStr(valorMult), 1)) + CInt(Right(CStr(valorMult), 1))
            totalModulo10 += valorMult
            valorMult = 0
            If mult = 2 Then mult = 1 Else mult = 2
        Next i
        resto = 0
        ' Rounds the total up to a multiple of 10 by repeated addition. A total that is already a
        ' multiple, including 0, gives the digit 0.
        While resto < totalModulo10
            resto += 10
        End While
        digitoVerificador = CStr(resto - totalModulo10)
        Return digitoVerificador
    End Function

    ''' <summary>
    ''' Returns the due-date factor in days. From the second base date onward it is 1000 plus the
    ''' days since that date, so the base date gives 1000 and seven days later gives 1007. Before
    ''' it, the result is the days since the first base date, capped at 9999. Dates before the first
    ''' base date give negative numbers, and counts below 1000 have fewer than four digits, which
    ''' shifts the fixed positions used by GetCodigoBarras and GetLinhaDigitavel.
    ''' </summary>
    Public Function GetFatorVencimento(ByVal pDataVencimento As Date) As Integer
        ' VB date literals are always read as month/day/year, regardless of the machine's culture.
        Dim dataBase1997 As Date = #10/7/1997#
        Dim dataBase2025 As Date = #2/22/2025#
        Dim calculoDatas1 As Integer = DateDiff(DateInterval.Day, dataBase1997, pDataVencimento)
        If pDataVencimento >= dataBase2025 Then
            Dim calculoDatas2 As Integer = DateDiff(DateInterval.Day, dataBase2025, pDataVencimento)
            Return 1000 + calculoDatas2
        ElseIf calculoDatas1 < 9999 Then
            Return calculoDatas1
        Else
            Return 9999
        End If
    End Function

    ''' <summary>
    ''' Splits a barcode built by GetCodigoBarras into the five printed groups. The first three
    ''' groups are barcode digits plus a module-10 digit, each shown with a dot; then come the
    ''' barcode check digit, and finally the factor plus the value. Positions 5 to 19 of
    ''' pCodigoBarras are never read, so the separate check digit, factor and value passed in must
    ''' match the ones the barcode was built with.
    ''' </summary>
    Public Function GetLinhaDigitavel(ByVal pCodigoBarras As String, ByVal pDvCodigoBarras As String, ByVal pFatorVencimento As String, ByVal pValorDocumento As Double) As String
        Dim campo0 As String = ""
        Dim campo1 As String = ""
        Dim campo2 As String = ""
        Dim campo3 As String = ""
        Dim campo4 As String = ""

        'Campo0:
        'Código do banco (3) + Código da moeda "real"(1) + posições 20 a 24 do código de barras (5) + DAC (1)
        campo0 += "341"
        campo0 += "9"
        ' Position 20 is where the free field starts, since positions 1 to 19 hold the prefix (4),
        ' the check digit (1), the factor (4) and the value (10).
        campo0 += Mid(pCodigoBarras, 20, 5)
        campo0 += GetDvModulo10(campo0)
        ' campo0 now has 9 digits plus its module-10 digit, 10 in all, printed as 5, a dot, then
        ' 5.
        campo0 = Left(campo0, 5) & "." & Right(campo0, 5)

        'Campo1:
        'Ultimas 5 digitos da nossa identificação + DAC nosso número + agencia do cedente + início da conta do cedente + DAC calculado
        campo1 += Mid(pCodigoBarras, 25, 10)
        campo1 += GetDvModulo10(campo1)
        campo1 = Left(campo1, 5) & "." & Right(campo1, 6)

        'Campo2:
        'Final da conta do cedente + CDI (Carteira) + Nosso número com o seu DAC
        campo2 += Mid(pCodigoBarras, 35, 10)
        campo2 += GetDvModulo10(campo2)
        campo2 = Left(campo2, 5) & "." & Right(campo2, 6)

        'Campo3:
        campo3 += pDvCodigoBarras

        'Campo4:
        'Fator do vencimento + Valor do documento
        campo4 += pFatorVencimento
        ' Uses the same cents formula as GetCodigoBarras, so with the same inputs campo4 repeats
        ' barcode positions 6 to 19.
        campo4 += CStr(Math.Round(pValorDocumento * 100)).PadLeft(10, "0")

        ' Single spaces separate the five groups and appear nowhere else in the result.
        Return campo0 & " " & campo1 & " " & campo2 & " " & campo3 & " " & campo4
    End Function

    ''' <summary>
    ''' Returns the nosso número as "carteira/nnnnnnnn-d". The check digit is a module-10 over the
    ''' 20 digits of agency (4), account (5), carteira (3) and number (8). Weights 2 and 1 alternate
    ''' from the right, two-digit products are reduced to the sum of their digits, and the digit is
    ''' 10 minus the sum mod 10, or 0 when the sum is a multiple of 10. The carteira is padded to 3
    ''' for the calculation but printed unpadded, so carteira 9 prints as "9/...".
    ''' </summary>
    Public Function GetNossoNumero(ByVal pAgencia As Integer, ByVal pContaCorrente As Integer, ByVal pCarteira As Integer, ByVal pNossoNumero As Long) As String
        Dim CodNossoNumero As String = Format(pAgencia, "0000") & Format(pContaCorrente, "00000") & Format(pCarteira, "000") & Format(pNossoNumero, "00000000") 'CodNossoNumero sendo montado para o calculo do módulo das 3 contas -- 4+5+3+8 = 20 posições
        Dim intSomaProd As Integer = 0
        Dim Lmult As Integer = 2
        Dim DigitoVerificador As Integer = 0
        Dim intTamanhoCodNossoNumero As Integer = Len(CodNossoNumero)

        'Cálculo da soma produtos
        For k As Integer = intTamanhoCodNossoNumero To 1 Step -1
            ' A two-digit product (at most 18) is reduced to the sum of its two digits before
            ' being added.
            If (Convert.ToInt32(Mid(CodNossoNumero, k, 1)) * Lmult) < 10 Then
                intSomaProd = intSomaProd + (Convert.ToInt32(Mid(CodNossoNumero, k, 1)) * Lmult)
            Else
                intSomaProd = intSomaProd + (Convert.ToInt32(Left(Convert.ToString((Convert.ToInt32(Mid(CodNossoNumero, k, 1)) * Lmult)), 1)) + _
                                             Convert.ToInt32(Right(Convert.ToString((Convert.ToInt32(Mid(CodNossoNumero, k, 1)) * Lmult)), 1)))
            End If
            ' The weight starts at 2 for the rightmost digit and then alternates 1, 2, 1 and so
            ' on.
            If Lmult = 1 Then
                Lmult = 2
            Else
                Lmult = 1
            End If
        Next k

        'Cálculo do DAC
        DigitoVerificador = intSomaProd Mod 10
        ' For example, a sum of 47 leaves 7 and gives the digit 3, while a sum of 50 leaves 0 and
        ' the digit stays 0.
        If DigitoVerificador > 0 Then DigitoVerificador = 10 - DigitoVerificador
        Return pCarteira & "/" & Format(pNossoNumero, "00000000") & "-" & DigitoVerificador
    End Function

    ''' <summary>
    ''' Turns a two-character return occurrence code into a message. pCodigoNota carries up to four
    ''' two-character error codes at positions 1, 3, 5 and 7, and only the rejection occurrences 03,
    ''' 15, 16, 17, 18 and 60 use them. Matching is an exact string comparison, so "2" does not
    ''' match "02", and any code not listed returns OCORRÊNCIA NÃO TRATADA!.
    ''' </summary>
    Public Function GetCodigoOcorrencia(ByVal pCodOcorrencia As String, ByVal pCodigoNota As String) As String
        ' When pCodigoNota has fewer than 8 characters, Mid returns shorter or empty strings.
        ' These are neither "  " nor a listed code, so the tables answer CÓDIGO NÃO ENCONTRADO for
        ' them.
        Dim erro01 As String = Mid(pCodigoNota, 1, 2)
        Dim erro02 As String = Mid(pCodigoNota, 3, 2)
        Dim erro03 As String = Mid(pCodigoNota, 5, 2)
        Dim erro04 As String = Mid(pCodigoNota, 7, 2)
        Select Case pCodOcorrencia
            Case "02"
                Return ("ENTRADA CONFIRMADA")
            Case "03"
                ' Each of the four codes is looked up in table 01 and appended on its own line
                ' only when the lookup is not empty, so blank slots ("  ") vanish. IIf evaluates
                ' both branches, so each lookup runs twice.
                Return ("ENTRADA REJEITADA! " & vbNewLine & vbNewLine & IIf(GetOcorrenciaTabela01(erro01) = "", "", vbNewLine & GetOcorrenciaTabela01(erro01)) & IIf(GetOcorrenciaTabela01(erro02) = "", "", vbNewLine & GetOcorrenciaTabela01(erro02)) & IIf(GetOcorrenciaTabela01(erro03) = "", "", vbNewLine & GetOcorrenciaTabela01(erro03)) & IIf(GetOcorrenciaTabela01(erro04) = "", "", vbNewLine & GetOcorrenciaTabela01(erro04)))
            Case "04"
                Return ("ALTERAÇÃO DE DADOS - NOVA ENTRADA")
            Case "05"
                Return ("ALTERAÇÃO DE DADOS – BAIXA")
            Case "06"
                Return ("LIQUIDAÇÃO NORMAL")
            Case "07"
                Return ("LIQUIDAÇÃO PARCIAL – COBRANÇA INTELIGENTE (B2B)")
            Case "08"
                Return ("LIQUIDAÇÃO EM CARTÓRIO")
            Case "09"
                Return ("BAIXA SIMPLES")
            Case "10"
                Return ("BAIXA POR TER SIDO LIQUIDADO")
            Case "11"
                Return ("EM SER (SÓ NO RETORNO MENSAL)")
            Case "12"
                Return ("ABATIMENTO CONCEDIDO")
            Case "13"
                Return ("ABATIMENTO CANCELADO")
            Case "14"
                Return ("VENCIMENTO ALTERADO")
            Case "15"
                ' Rejected write-offs use table 04 with the same four-slot pattern.
                Return ("BAIXAS REJEITADAS! " & vbNewLine & vbNewLine & IIf(GetOcorrenciaTabela04(erro01) = "", "", vbNewLine & GetOcorrenciaTabela04(erro01)) & IIf(GetOcorrenciaTabela04(erro02) = "", "", vbNewLine & GetOcorrenciaTabela04(erro02)) & IIf(GetOcorrenciaTabela04(erro03) = "", "", vbNewLine & GetOcorrenciaTabela04(erro03)) & IIf(GetOcorrenciaTabela04(erro04) = "", "", vbNewLine & GetOcorrenciaTabela04(erro04)))
            Case "16"
                ' Rejected instructions use table 03.
                Return ("INSTRUÇÕES REJEITADAS! " & vbNewLine & vbNewLine & IIf(GetOcorrenciaTabela03(erro01) = "", "", vbNewLine & GetOcorrenciaTabela03(erro01)) & IIf(GetOcorrenciaTabela03(erro02) = "", "", vbNewLine & GetOcorrenciaTabela03(erro02)) & IIf(GetOcorrenciaTabela03(erro03) = "", "", vbNewLine & GetOcorrenciaTabela03(erro03)) & IIf(GetOcorrenciaTabela03(erro04) = "", "", vbNewLine & GetOcorrenciaTabela03(erro04)))
            Case "17"
                ' Rejected data changes use table 02.
                Return ("ALTERAÇÃO DE DADOS REJEITADOS! " & vbNewLine & vbNewLine & IIf(GetOcorrenciaTabela02(erro01) = "", "", vbNewLine & GetOcorrenciaTabela02(erro01)) & IIf(GetOcorrenciaTabela02(erro02) = "", "", vbNewLine & GetOcorrenciaTabela02(erro02)) & IIf(GetOcorrenciaTabela02(erro03) = "", "", vbNewLine & GetOcorrenciaTabela02(erro03)) & IIf(GetOcorrenciaTabela02(erro04) = "", "", vbNewLine & GetOcorrenciaTabela02(erro04)))
            Case "18"
                ' Contractual rejections or pending items use table 05.
                Return ("COBRANÇA CONTRATUAL - INSTRUÇÕES/ALTERAÇÕES REJEITADAS/PENDENTES! " & vbNewLine & vbNewLine & IIf(GetOcorrenciaTabela05(erro01) = "", "", vbNewLine & GetOcorrenciaTabela05(erro01)) & IIf(GetOcorrenciaTabela05(erro02) = "", "", vbNewLine & GetOcorrenciaTabela05(erro02)) & IIf(GetOcorrenciaTabela05(erro03) = "", "", vbNewLine & GetOcorrenciaTabela05(erro03)) & IIf(GetOcorrenciaTabela05(erro04) = "", "", vbNewLine & GetOcorrenciaTabela05(erro04)))
            Case "19"
                Return ("CONFIRMA RECEBIMENTO DE INSTRUÇÃO DE PROTESTO")
            Case "20"
                Return ("CONFIRMA RECEBIMENTO DE INSTRUÇÃO DE SUSTAÇÃO DE PROTESTO/TARIFA")
            Case "21"
                Return ("CONFIRMA RECEBIMENTO DE INSTRUÇÃO DE NÃO PROTESTAR")
            Case "23"
                Return ("TÍTULO ENVIADO A CARTÓRIO/TARIFA")
            Case "24"
                Return ("INSTRUÇÃO DE PROTESTO REJEITADA/SUSTADA/PENDENTE")
            Case "25"
                Return ("ALEGAÇÕES DO PAGADOR")
            Case "26"
                Return ("TARIFA DE AVISO DE COBRANÇA")
            Case "27"
                Return ("TARIFA DE EXTRATO POSIÇÃO (B40X)")
            Case "28"
                Return ("TARIFA DE RELAÇÃO DAS LIQUIDAÇÕES")
            Case "29"
                Return ("TARIFA DE MANUTENÇÃO DE TÍTULOS VENCIDOS")
            Case "30"
                Return ("DÉBITO MENSAL DE TARIFAS (PARA ENTRADAS E BAIXAS)")
            Case "32"
                Return ("BAIXA POR TER SIDO PROTESTADO")
            Case "33"
                Return ("CUSTAS DE PROTESTO")
            Case "34"
                Return ("CUSTAS DE SUSTAÇÃO")
            Case "35"
                Return ("CUSTAS DE CARTÓRIO DISTRIBUIDOR")
            Case "36"
                Return ("CUSTAS DE EDITAL")
            Case "37"
                Return ("TARIFA DE EMISSÃO DE BOLETO/TARIFA DE ENVIO DE DUPLICATA")
            Case "38"
                Return ("TARIFA DE INSTRUÇÃO")
            Case "39"
                Return ("TARIFA DE OCORRÊNCIAS")
            Case "40"
                Return ("TARIFA MENSAL DE EMISSÃO DE BOLETO/TARIFA MENSAL DE ENVIO DE DUPLICATA")
            Case "41"
                Return ("DÉBITO MENSAL DE TARIFAS – EXTRATO DE POSIÇÃO (B4EP/B4OX)")
            Case "42"
                Return ("DÉBITO MENSAL DE TARIFAS – OUTRAS INSTRUÇÕES")
            Case "43"
                Return ("DÉBITO MENSAL DE TARIFAS – MANUTENÇÃO DE TÍTULOS VENCIDOS")
            Case "44"
                Return ("DÉBITO MENSAL DE TARIFAS – OUTRAS OCORRÊNCIAS")
            Case "45"
                Return ("DÉBITO MENSAL DE TARIFAS – PROTESTO")
            Case "46"
                Return ("DÉBITO MENSAL DE TARIFAS – SUSTAÇÃO DE PROTESTO")
            Case "47"
                Return ("BAIXA COM TRANSFERÊNCIA PARA DESCONTO")
            Case "48"
                Return ("CUSTAS DE SUSTAÇÃO JUDICIAL")
            Case "51"
                Return ("TARIFA MENSAL REF A ENTRADAS BANCOS CORRESPONDENTES NA CARTEIRA")
            Case "52"
                Return ("TARIFA MENSAL BAIXAS NA CARTEIRA")
            Case "53"
                Return ("TARIFA MENSAL BAIXAS EM BANCOS CORRESPONDENTES NA CARTEIRA")
            Case "54"
                Return ("TARIFA MENSAL DE LIQUIDAÇÕES NA CARTEIRA")
            Case "55"
                Return ("TARIFA MENSAL DE LIQUIDAÇÕES EM BANCOS CORRESPONDENTES NA CARTEIRA")
            Case "56"
                Return ("CUSTAS DE IRREGULARIDADE")
            Case "57"
                Return ("INSTRUÇÃO CANCELADA")
            Case "59"
                Return ("BAIXA POR CRÉDITO EM C/C")
            Case "60"
                ' Rejected booklet entries reuse table 01, the same table as occurrence 03.
                Return ("ENTRADA REJEITADA CARNÊ! " & vbNewLine & vbNewLine & IIf(GetOcorrenciaTabela01(erro01) = "", "", vbNewLine & GetOcorrenciaTabela01(erro01)) & IIf(GetOcorrenciaTabela01(erro02) = "", "", vbNewLine & GetOcorrenciaTabela01(erro02)) & IIf(GetOcorrenciaTabela01(erro03) = "", "", vbNewLine & GetOcorrenciaTabela01(erro03)) & IIf(GetOcorrenciaTabela01(erro04) = "", "", vbNewLine & GetOcorrenciaTabela01(erro04)))
            Case "61"
                Return ("TARIFA EMISSÃO AVISO DE MOVIMENTAÇÃO DE TÍTULOS (2154)")
            Case "62"
                Return ("DÉBITO MENSAL DE TARIFA - AVISO DE MOVIMENTAÇÃO DE TÍTULOS (2154)")
            Case "63"
                Return ("TÍTULO SUSTADO JUDICIALMENTE")
            Case "64"
                Return ("ENTRADA CONFIRMADA COM RATEIO DE CRÉDITO")
            Case "65"
                Return ("PAGAMENTO COM CHEQUE – AGUARDANDO COMPENSAÇÃO")
            Case "69"
                Return ("CHEQUE DEVOLVIDO")
            Case "72"
                Return ("BAIXA POR CRÉDITO EM C/C SEM TÍTULO CORRESPONDENTE")
            Case "73"
                Return ("CONFIRMAÇÃO DE ENTRADA NA COBRANÇA SIMPLES – ENTRADA NÃO ACEITA NA COBRANÇA CONTRATUAL")
            Case "74"
                Return ("INSTRUÇÃO DE NEGATIVAÇÃO EXPRESSA REJEITADA")
            Case "75"
                Return ("CONFIRMA O RECEBIMENTO DE INSTRUÇÃO DE ENTRADA EM NEGATIVAÇÃO EXPRESSA")
            Case "77"
                Return ("CONFIRMA O RECEBIMENTO DE INSTRUÇÃO DE EXCLUSÃO DE ENTRADA EM NEGATIVAÇÃO EXPRESSA")
            Case "78"
                Return ("CONFIRMA O RECEBIMENTO DE INSTRUÇÃO DE CANCELAMENTO DE NEGATIVAÇÃO EXPRESSA")
            Case "79"
                Return ("NEGATIVAÇÃO EXPRESSA INFORMACIONAL")
            Case "80"
                Return ("CONFIRMAÇÃO DE ENTRADA EM NEGATIVAÇÃO EXPRESSA/TARIFA")
            Case "82"
                Return ("CONFIRMA O CANCELAMENTO EM NEGATIVAÇÃO EXPRESSA/TARIFA")
            Case "83"
                Return ("CONFIRMA EXCLUSÃO DE ENTRADA EM NEGATIVAÇÃO EXPRESSA POR LIQUIDAÇÃO/TARIFA")
            Case "84"
                Return ("TARIFA MENSAL DE ENTRADA EM NEGATIVAÇÃO EXPRESSA")
            Case "85"
                Return ("TARIFA PACOTE COBRANÇA ATIVA ELETRÔNICA")
            Case "86"
                Return ("TARIFA E-MAIL COBRANÇA ATIVA ELETRÔNICA")
            Case "87"
                Return ("TARIFA SMS COBRANÇA ATIVA ELETRÔNICA")
            Case "88"
                Return ("TARIFA MENSAL PACOTE COBRANÇA ATIVA ELETRÔNICA")
            Case "89"
                Return ("TARIFA MENSAL E-MAIL COBRANÇA ATIVA ELETRÔNICA")
            Case "90"
                Return ("TARIFA MENSAL SMS COBRANÇA ATIVA ELETRÔNICA")
            Case "91"
                Return ("TARIFA MENSAL DE EXCLUSÃO DE ENTRADA EM NEGATIVAÇÃO EXPRESSA")
            Case "92"
                Return ("TARIFA MENSAL DE CANCELAMENTO DE NEGATIVAÇÃO EXPRESSA")
            Case "93"
                Return ("TARIFA MENSAL DE EXCLUSÃO DE NEGATIVAÇÃO EXPRESSA POR LIQUIDAÇÃO")
            Case "94"
                Return ("CONFIRMA RECEBIMENTO DE INSTRUÇÃO DE NÃO NEGATIVAR")
            ' Any code not listed above, including codes in a different format, falls here.
            Case Else
                Return "OCORRÊNCIA NÃO TRATADA!"
        End Select
    End Function

    ''' <summary>
    ''' Error descriptions for rejected entries (occurrences 03 and 60). Two spaces mark an unused
    ''' slot and return an empty string, which GetCodigoOcorrencia skips. Any other unknown code
    ''' returns a not-found text, which the caller does print.
    ''' </summary>
    Private Function GetOcorrenciaTabela01(ByVal pCodigoOcorrencia As String) As String
        Select Case pCodigoOcorrencia
            Case "  "
                Return ("")
            Case "03"
                Return ("Campo com erro: AG. COBRADORA / Descrição do erro: NÃO FOI POSSÍVEL ATRIBUIR A AGÊNCIA PELO CEP OU CEP INVÁLIDO")
            Case "04"
                Return ("Campo com erro: ESTADO / Descrição do erro: SIGLA DO ESTADO INVÁLIDA")
            Case "05"
                Return ("Campo com erro: DATA VENCIMENTO / Descrição do erro: PRAZO DA OPERAÇÃO MENOR QUE PRAZO MÍNIMO OU MAIOR QUE O MÁXIMO")
            Case "07"
                Return ("Campo com erro: VALOR DO TÍTULO / Descrição do erro: VALOR DO TÍTULO MAIOR QUE 10.000.000,00")
            Case "08"
                Return ("Campo com erro: NOME DO PAGADOR / Descrição do erro: NÃO INFORMADO OU DESLOCADO")
            Case "09"
                Return ("Campo com erro: AGENCIA/CONTA / Descrição do erro: AGÊNCIA ENCERRADA")
            Case "10"
                Return ("Campo com erro: LOGRADOURO / Descrição do erro: NÃO INFORMADO OU DESLOCADO")
            Case "11"
                Return ("Campo com erro: CEP / Descrição do erro: CEP NÃO NUMÉRICO")
            Case "12"
                Return ("Campo com erro: SACADOR/AVALISTA / Descrição do erro: NOME NÃO INFORMADO OU DESLOCADO (BANCOS CORRESPONDENTES)")
            Case "13"
                Return ("Campo com erro: ESTADO/CEP / Descrição do erro: CEP INCOMPATÍVEL COM A SIGLA DO ESTADO")
            Case "14"
                Return ("Campo com erro: NOSSO NÚMERO / Descrição do erro: NOSSO NÚMERO JÁ REGISTRADO NO CADASTRO DO BANCO OU FORA DA FAIXA")
            Case "15"
                Return ("Campo com erro: NOSSO NÚMERO / Descrição do erro: NOSSO NÚMERO EM DUPLICIDADE NO MESMO MOVIMENTO")
            Case "18"
                Return ("Campo com erro: DATA DE ENTRADA / Descrição do erro: DATA DE ENTRADA INVÁLIDA PARA OPERAR COM ESTA CARTEIRA")
            Case "19"
                Return ("Campo com erro: OCORRÊNCIA / Descrição do erro: OCORRÊNCIA INVÁLIDA")
            Case "21"
                Return ("Campo com erro: AG. COBRADORA / Descrição do erro: " & vbNewLine & "• CARTEIRA NÃO ACEITA DEPOSITÁRIA CORRESPONDENTE; " & vbNewLine & "• ESTADO DA AGÊNCIA DIFERENTE DO ESTADO DO PAGADOR; " & vbNewLine & "• AG. COBRADORA NÃO CONSTA NO CADASTRO OU ENCERRANDO")
            Case "22"
                Return ("Campo com erro: CARTEIRA / Descrição do erro: CARTEIRA NÃO PERMITIDA (NECESSÁRIO CADASTRAR FAIXA LIVRE)")
            Case "27"
                Return ("Campo com erro: CNPJ INAPTO / Descrição do erro: CNPJ DO BENEFICIÁRIO INAPTO")
            Case "29"
                Return ("Campo com erro: CÓDIGO EMPRESA / Descrição do erro: CATEGORIA DA CONTA INVÁLIDA")
            Case "31"
                Return ("Campo com erro: AGÊNCIA/CONTA / Descrição do erro: AGÊNCIA/CONTA DO BENEFICIÁRIO SEM PERMISSÃO PARA PROTESTO")
            Case "35"
                Return ("Campo com erro: VALOR DO IOF / Descrição do erro: IOF MAIOR QUE 5%")
            Case "36"
                Return ("Campo com erro: QTDADE DE MOEDA / Descrição do erro: QUANTIDADE DE MOEDA INCOMPATÍVEL COM VALOR DO TÍTULO")
            Case "37"
                Return ("Campo com erro: CNPJ/CPF DO PAGADOR / Descrição do erro: NÃO NUMÉRICO OU IGUAL A ZEROS")
            Case "42"
                Return ("Campo com erro: NOSSO NÚMERO / Descrição do erro: NOSSO NÚMERO FORA DE FAIXA")
            Case "44"
                Return ("Campo com erro: AGENCIA/CONTA / Descrição do erro: CONTA MIGRADA")
            Case "52"
                Return ("Campo com erro: AG. COBRADORA / Descrição do erro: EMPRESA NÃO ACEITA BANCO CORRESPONDENTE")
            Case "53"
                Return ("Campo com erro: AG. COBRADORA / Descrição do erro: EMPRESA NÃO ACEITA BANCO CORRESPONDENTE - COBRANÇA MENSAGEM")
            Case "54"
                Return ("Campo com erro: DATA DE VENCTO / Descrição do erro: BANCO CORRESPONDENTE - TÍTULO COM VENCIMENTO INFERIOR A 15 DIAS")
            Case "55"
                Return ("Campo com erro: DEP/BCO CORRESP / Descrição do erro: CEP NÃO PERTENCE À DEPOSITÁRIA INFORMADA")
            Case "56"
                Return ("Campo com erro: DT VENCTO/BCO CORRESP / Descrição do erro: VENCTO SUPERIOR A 180 DIAS DA DATA DE ENTRADA")
            Case "57"
                Return ("Campo com erro: DATA DE VENCTO / Descrição do erro: CEP SÓ DEPOSITÁRIA BCO DO BRASIL COM VENCTO INFERIOR A 8 DIAS")
            Case "60"
                Return ("Campo com erro: ABATIMENTO / Descrição do erro: VALOR DO ABATIMENTO INVÁLIDO")
            Case "61"
                Return ("Campo com erro: JUROS DE MORA / Descrição do erro: JUROS DE MORA MAIOR QUE O PERMITIDO")
            Case "62"
                Return ("Campo com erro: DESCONTO / Descrição do erro: VALOR DO DESCONTO MAIOR QUE O VALOR DO TÍTULO")
            Case "63"
                Return ("Campo com erro: DESCONTO DE ANTECIPAÇÃO / Descrição do erro: VALOR DA IMPORTÂNCIA POR DIA DE DESCONTO (IDD) NÃO PERMITIDO")
            Case "64"
                Return ("Campo com erro: DATA DE EMISSÃO / Descrição do erro: DATA DE EMISSÃO DO TÍTULO INVÁLIDA")
            Case "65"
                Return ("Campo com erro: TAXA FINANCTO / Descrição do erro: TAXA INVÁLIDA (VENDOR)")
            Case "66"
                Return ("Campo com erro: DATA DE VENCTO / Descrição do erro: INVALIDA/FORA DE PRAZO DE OPERAÇÃO (MÍNIMO OU MÁXIMO)")
            Case "67"
                Return ("Campo com erro: VALOR/QTIDADE / Descrição do erro: VALOR DO TÍTULO/QUANTIDADE DE MOEDA INVÁLIDO")
            Case "68"
                Return ("Campo com erro: CARTEIRA / Descrição do erro: CARTEIRA INVÁLIDA")
            Case "69"
                Return ("Campo com erro: CARTEIRA / Descrição do erro: CARTEIRA INVÁLIDA PARA TÍTULOS COM RATEIO DE CRÉDITO")
            Case "70"
                Return ("Campo com erro: AGÊNCIA/CONTA / Descrição do erro: BENEFICIÁRIO NÃO CADASTRADO PARA FAZER RATEIO DE CRÉDITO")
            Case "78"
                Return ("Campo com erro: AGÊNCIA/CONTA / Descrição do erro: DUPLICIDADE DE AGÊNCIA/CONTA BENEFICIÁRIA DO RATEIODE CRÉDITO")
            Case "80"
                Return ("Campo com erro: AGÊNCIA/CONTA / Descrição do erro: QUANTIDADE DE CONTAS BENEFICIÁRIAS DO RATEIO MAIOR DO QUE O PERMITIDO (MÁXIMO DE 30 CONTAS POR TÍTULO)")
            Case "81"
                Return ("Campo com erro: AGÊNCIA/CONTA / Descrição do erro: CONTA PARA RATEIO DE CRÉDITO INVÁLIDA / NÃO PERTENCE AO ITAÚ")
            Case "82"
                Return ("Campo com erro: DESCONTO/ABATIMENTO / Descrição do erro: DESCONTO/ABATIMENTO NÃO PERMITIDO PARA TÍTULOS COM RATEIO DE CRÉDITO")
            Case "83"
                Return ("Campo com erro: VALOR DO TÍTULO / Descrição do erro: VALOR DO TÍTULO MENOR QUE A SOMA DOS VALORES ESTIPULADOS PARA RATEIO")
            Case "84"
                Return ("Campo com erro: AGÊNCIA/CONTA / Descrição do erro: AGÊNCIA/CONTA BENEFICIÁRIA DO RATEIO É A CENTRALIZADORA DE CRÉDITO DO BENEFICIÁRIO")
            Case "85"
                Return ("Campo com erro: AGÊNCIA/CONTA / Descrição do erro: AGÊNCIA/CONTA DO BENEFICIÁRIO É CONTRATUAL / RATEIODE CRÉDITO NÃO PERMITIDO")
            Case "86"
                Return ("Campo com erro: TIPO DE VALOR / Descrição do erro: CÓDIGO DO TIPO DE VALOR INVÁLIDO / NÃO PREVISTO PARA TÍTULOS / Descrição do erro: COM RATEIO DE CRÉDITO")
            Case "87"
                Return ("Campo com erro: AGÊNCIA/CONTA / Descrição do erro: REGISTRO TIPO 4 SEM INFORMAÇÃO DE AGÊNCIAS/CONTAS BENEFICIÁRIAS DO RATEIO")
            Case "90"
                Return ("Campo com erro: NRO DA LINHA / Descrição do erro: COBRANÇA MENSAGEM - NÚMERO DA LINHA DA MENSAGEM INVÁLIDO")
            Case "97"
                Return ("Campo com erro: SEM MENSAGEM / Descrição do erro: COBRANÇA MENSAGEM SEM MENSAGEM (SÓ DE CAMPOS FIXOS), PORÉM COM REGISTRO DO TIPO 7 OU 8")
            Case "98"
                Return ("Campo com erro: FLASH INVÁLIDO / Descrição do erro: REGISTRO MENSAGEM SEM FLASH CADASTRADO OU FLASH INFORMADO DIFERENTE DO CADASTRADO")
            Case "99"
                Return ("Campo com erro: FLASH INVÁLIDO / Descrição do erro: CONTA DE COBRANÇA COM FLASH CADASTRADO E / Descrição do erro: SEM REGISTRO DE MENSAGEM CORRESPONDENTE")
            Case Else
                Return ("CÓDIGO NÃO ENCONTRADO")
        End Select
    End Function

    ''' <summary>
    ''' Descriptions for rejected data changes (occurrence 17), with the same contract for blank and
    ''' unknown codes as table 01.
    ''' </summary>
    Private Function GetOcorrenciaTabela02(ByVal pCodigoOcorrencia As String) As String
        Select Case pCodigoOcorrencia
            Case "  "
                Return ("")
            Case "02"
                Return ("AGÊNCIA COBRADORA INVÁLIDA OU COM O MESMO CONTEÚDO")
            Case "04"
                Return ("SIGLA DO ESTADO INVÁLIDA")
            Case "05"
                Return ("DATA DE VENCIMENTO INVÁLIDA OU COM O MESMO CONTEÚDO")
            Case "06"
                Return ("VALOR DO TÍTULO COM OUTRA ALTERAÇÃO SIMULTÂNEA")
            Case "08"
                Return ("NOME DO PAGADOR COM O MESMO CONTEÚDO")
            Case "09"
                Return ("AGÊNCIA/CONTA INCORRETA")
            Case "11"
                Return ("CEP INVÁLIDO")
            Case "13"
                Return ("SEU NÚMERO COM O MESMO CONTEÚDO")
            Case "16"
                Return ("ABATIMENTO/ALTERAÇÃO DO VALOR DO TÍTULO OU SOLICITAÇÃO DE BAIXA BLOQUEADA")
            Case "20"
                Return ("ESPÉCIE INVÁLIDA")
            Case "21"
                Return ("AGÊNCIA COBRADORA NÃO CONSTA NO CADASTRO DE DEPOSITÁRIA OU EM ENCERRAMENTO")
            Case "23"
                Return ("DATA DE EMISSÃO DO TÍTULO INVÁLIDA OU COM MESMO CONTEÚDO")
            Case "41"
                Return ("CAMPO ACEITE INVÁLIDO OU COM MESMO CONTEÚDO")
            Case "42"
                Return ("ALTERAÇÃO INVÁLIDA PARA TÍTULO VENCIDO")
            Case "43"
                Return ("ALTERAÇÃO BLOQUEADA – VENCIMENTO JÁ ALTERADO")
            Case "53"
                Return ("INSTRUÇÃO COM O MESMO CONTEÚDO")
            Case "54"
                Return ("DATA VENCIMENTO PARA BANCOS CORRESPONDENTES INFERIOR AO ACEITO PELO BANCO")
            Case "55"
                Return ("ALTERAÇÕES IGUAIS PARA O MESMO CONTROLE (AGÊNCIA/CONTA/CARTEIRA/NOSSO NÚMERO)")
            Case "56"
                Return ("CNPJ/CPF INVÁLIDO NÃO NUMÉRICO OU ZERADO")
            Case "57"
                Return ("PRAZO DE VENCIMENTO INFERIOR A 15 DIAS")
            Case "60"
                Return ("VALOR DE IOF – ALTERAÇÃO NÃO PERMITIDA PARA CARTEIRAS DE N.S. – MOEDA VARIÁVEL")
            Case "61"
                Return ("TÍTULO JÁ BAIXADO OU LIQUIDADO OU NÃO EXISTE TÍTULO CORRESPONDENTE NO SISTEMA")
            Case "66"
                Return ("ALTERAÇÃO NÃO PERMITIDA PARA CARTEIRAS DE NOTAS DE SEGUROS – MOEDA VARIÁVEL")
            Case "81"
                Return ("ALTERAÇÃO BLOQUEADA – TÍTULO COM PROTESTO/NEGATIVAÇÃO EXPRESSA")
            Case "87"
                Return ("ALTERAÇÃO BLOQUEADA – TÍTULO COM RATEIO DE CRÉDITO")
            Case Else
                Return ("CÓDIGO NÃO ENCONTRADO")
        End Select
    End Function

    ''' <summary>
    ''' Descriptions for rejected instructions (occurrence 16), with the same contract for blank and
    ''' unknown codes as table 01.
    ''' </summary>
    Private Function GetOcorrenciaTabela03(ByVal pCodigoOcorrencia As String) As String
        Select Case pCodigoOcorrencia
            Case "  "
                Return ("")
            Case "01"
                Return ("INSTRUÇÃO/OCORRÊNCIA NÃO EXISTENTE")
            Case "06"
                Return ("NOSSO NÚMERO IGUAL A ZEROS")
            Case "09"
                Return ("CNPJ/CPF DO SACADOR/AVALISTA INVÁLIDO")
            Case "10"
                Return ("VALOR DO ABATIMENTO IGUAL OU MAIOR QUE O VALOR DO TÍTULO")
            Case "11"
                Return ("SEGUNDA INSTRUÇÃO/OCORRÊNCIA NÃO EXISTENTE")
            Case "14"
                Return ("REGISTRO EM DUPLICIDADE")
            Case "15"
                Return ("CNPJ/CPF INFORMADO SEM NOME DO SACADOR/AVALISTA")
            Case "19"
                Return ("VALOR DO ABATIMENTO MAIOR QUE 90% DO VALOR DO TÍTULO")
            Case "21"
                Return ("TÍTULO NÃO REGISTRADO NO SISTEMA")
            Case "22"
                Return ("TÍTULO BAIXADO OU LIQUIDADO")
            Case "23"
                Return ("INSTRUÇÃO NÃO ACEITA POR TER SIDO EMITIDO ÚLTIMO AVISO AO PAGADOR")
            Case "24"
                Return ("INSTRUÇÃO INCOMPATÍVEL – EXISTE INSTRUÇÃO DE PROTESTO PARA O TÍTULO")
            Case "25"
                Return ("INSTRUÇÃO INCOMPATÍVEL – NÃO EXISTE INSTRUÇÃO DE PROTESTO PARA O TÍTULO")
            Case "26"
                Return ("INSTRUÇÃO NÃO ACEITA POR JÁ TER SIDO EMITIDA A ORDEM DE PROTESTO AO CARTÓRIO")
            Case "27"
                Return ("INSTRUÇÃO NÃO ACEITA POR NÃO TER SIDO EMITIDA A ORDEM DE PROTESTO AO CARTÓRIO")
            Case "28"
                Return ("JÁ EXISTE UMA MESMA INSTRUÇÃO CADASTRADA ANTERIORMENTE PARA O TÍTULO")
            Case "29"
                Return ("VALOR LÍQUIDO + VALOR DO ABATIMENTO DIFERENTE DO VALOR DO TÍTULO REGISTRADO")
            Case "30"
                Return ("EXISTE UMA INSTRUÇÃO DE NÃO PROTESTAR ATIVA PARA O TÍTULO")
            Case "31"
                Return ("EXISTE UMA OCORRÊNCIA DO PAGADOR QUE BLOQUEIA A INSTRUÇÃO")
            Case "32"
                Return ("DEPOSITÁRIA DO TÍTULO = 9999 OU CARTEIRA NÃO ACEITA PROTESTO")
            Case "33"
                Return ("ALTERAÇÃO DE VENCIMENTO IGUAL À REGISTRADA NO SISTEMA OU QUE TORNA O TÍTULO VENCIDO")
            Case "34"
                Return ("INSTRUÇÃO DE EMISSÃO DE AVISO DE COBRANÇA PARA TÍTULO VENCIDO ANTES DO VENCIMENTO")
            Case "35"
                Return ("SOLICITAÇÃO DE CANCELAMENTO DE INSTRUÇÃO INEXISTENTE")
            Case "36"
                Return ("TÍTULO SOFRENDO ALTERAÇÃO DE CONTROLE (AGÊNCIA/CONTA/CARTEIRA/NOSSO NÚMERO)")
            Case "37"
                Return ("INSTRUÇÃO NÃO PERMITIDA PARA A CARTEIRA/AGÊNCIA/CONTA DE COBRANÇA")
            Case "38"
                Return ("INSTRUÇÃO NÃO PERMITIDA PARA TÍTULO COM RATEIO DE CRÉDITO")
            Case "40"
                Return ("INSTRUÇÃO INCOMPATÍVEL – NÃO EXISTE INSTRUÇÃO DE NEGATIVAÇÃO EXPRESSA PARA O TÍTULO")
            Case "41"
                Return ("INSTRUÇÃO NÃO PERMITIDA – TÍTULO DEU ENTRADA EM NEGATIVAÇÃO EXPRESSA")
            Case "42"
                Return ("INSTRUÇÃO NÃO PERMITIDA – TÍTULO JÁ NEGATIVADO")
            Case "43"
                Return ("PRAZO INVÁLIDO PARA NEGATIVAÇÃO – MÍNIMO DOIS DIAS CORRIDOS APÓS VENCIMENTO")
            Case "45"
                Return ("INSTRUÇÃO INCOMPATÍVEL PARA O MESMO TÍTULO NESTA DATA")
            Case "47"
                Return ("INSTRUÇÃO NÃO PERMITIDA – ESPÉCIE INVÁLIDA")
            Case "48"
                Return ("DADOS DO PAGADOR INVÁLIDOS (CPF/CNPJ/NOME)")
            Case "49"
                Return ("DADOS DO ENDEREÇO DO PAGADOR INVÁLIDOS")
            Case "50"
                Return ("DATA DE EMISSÃO DO TÍTULO INVÁLIDA")
            Case "51"
                Return ("INSTRUÇÃO NÃO PERMITIDA – TÍTULO COM NEGATIVAÇÃO AGENDADA")
            Case Else
                Return ("CÓDIGO NÃO ENCONTRADO")
        End Select
    End Function

    ''' <summary>
    ''' Descriptions for rejected write-offs (occurrence 15), with the same contract for blank and
    ''' unknown codes as table 01.
    ''' </summary>
    Private Function GetOcorrenciaTabela04(ByVal pCodigoOcorrencia As String) As String
        Select Case pCodigoOcorrencia
            Case "  "
                Return ("")
            Case "01"
                Return ("CARTEIRA/Nº NÚMERO NÃO NUMÉRICO")
            Case "04"
                Return ("NOSSO NÚMERO EM DUPLICIDADE NUM MESMO MOVIMENTO")
            Case "05"
                Return ("SOLICITAÇÃO DE BAIXA PARA TÍTULO JÁ BAIXADO OU LIQUIDADO")
            Case "06"
                Return ("SOLICITAÇÃO DE BAIXA PARA TÍTULO NÃO REGISTRADO NO SISTEMA")
            Case "07"
                Return ("COBRANÇA PRAZO CURTO – SOLICITAÇÃO DE BAIXA P/ TÍTULO NÃO REGISTRADO NO SISTEMA")
            Case "08"
                Return ("SOLICITAÇÃO DE BAIXA PARA TÍTULO EM FLOATING")
            Case "10"
                Return ("VALOR DO TITULO FAZ PARTE DE GARANTIA DE EMPRESTIMO")
            Case "11"
                Return ("PAGO ATRAVÉS DE CRÉDITO EM C/C E NÃO BAIXADO")
            Case Else
                Return ("CÓDIGO NÃO ENCONTRADO")
        End Select
    End Function

    ''' <summary>
    ''' Descriptions for contractual rejections or pending items (occurrence 18), with the same
    ''' contract for blank and unknown codes as table 01.
    ''' </summary>
    Private Function GetOcorrenciaTabela05(ByVal pCodigoOcorrencia As String) As String
        Select Case pCodigoOcorrencia
            Case "  "
                Return ("")
            Case "16"
                Return ("ABATIMENTO/ALTERAÇÃO DO VALOR DO TÍTULO OU SOLICITAÇÃO DE BAIXA BLOQUEADOS")
            Case "40"
                Return ("NÃO APROVADA DEVIDO AO IMPACTO NA EXIGIBILIDADE DE GARANTIAS")
            Case "41"
                Return ("AUTOMATICAMENTE REJEITADA")
            Case "42"
                Return ("CONFIRMA RECEBIMENTO DE INSTRUÇÃO – PENDENTE DE ANÁLISE")
            Case Else
                Return ("CÓDIGO NÃO ENCONTRADO")
        End Select
    End Function

    ''' <summary>
    ''' Finds the installment whose nosso_numero equals pNossoNumero and rebuilds the identification
    ''' written in the remittance detail, without its 25-character padding. The identification is
    ''' codigo_ons, then the invoice padded to 6, then the installment padded to 2, then the
    ''' sub-installment, for example 1001000123021. Only the first matching row is used.
    ''' </summary>
    Public Function GetIdentificacaoBoleto(ByVal pNossoNumero As String) As String
        Dim sql As String = ""
        Dim rst As New ADODB.Recordset
        Dim retorno As String = ""

        sql = "SELECT c.codigo_ons, p.id_fatura, p.id_parcela, p.id_sub_parcela "
        sql &= "FROM " & strTabelaClientes & " c, faturas f, faturas_det p "
        sql &= "WHERE c.codigo_ons = f.codigo_ons "
        sql &= "AND f.id_fatura = p.id_fatura "
        ' Backslashes and single quotes in pNossoNumero are doubled so that they are read as
        ' literal characters and do not end the quoted value.
        sql &= "AND `p`.`nosso_numero` = '" & Replace(Replace(pNossoNumero, "\", "\\"), "'", "''") & "' "

        retorno = Consultar(sql, rst)
        ' The text returned by Consultar selects the outcome: "" is handled as success and reads
        ' the row, while "-1" and any other text both give an empty string.
        Select Case retorno
            Case ""
                retorno = (rst.Fields("codigo_ons").Value & Format(rst.Fields("id_fatura").Value, "000000") & Format(rst.Fields("id_parcela").Value, "00") & rst.Fields("id_sub_parcela").Value)
                rst.Close()
                Return (retorno)
            Case "-1"
                Return ("")
            Case Else
                Return ("")
        End Select
    End Function

    ''' <summary>
    ''' Parses an identification in the layout built by GetIdentificacaoBoleto and returns that
    ''' installment's due date. The fixed positions (6 characters from position 5, 2 from position
    ''' 11, then the last character) fit only a four-character codigo_ons and a one-digit
    ''' sub-installment; for 1001000123021 they give 000123, 02 and 1. DateSerial(0, 0, 0) is
    ''' returned for a malformed identification, for a query result other than "", and for a null
    ''' date. Callers must compare the result with that same expression.
    ''' </summary>
    Public Function GetDataVencimentoBoleto(ByVal pIdentificacao As String) As Date
        Dim sql As String = ""
        Dim retorno As String = ""
        Dim rst As New ADODB.Recordset

        ' The numeric checks run before the fragments are placed into the SQL. The codigo_ons part
        ' at positions 1 to 4 is neither checked nor used.
        If Not IsNumeric(Mid(pIdentificacao, 5, 6)) OrElse Not IsNumeric(Mid(pIdentificacao, 11, 2)) OrElse Not IsNumeric(Right(pIdentificacao, 1)) Then
            Return (DateSerial(0, 0, 0))
        End If

        sql = "SELECT `data_vencimento` "
        sql &= "FROM `faturas_det` "
        sql &= "WHERE `id_fatura` = " & Mid(pIdentificacao, 5, 6) & " "
        sql &= "AND `id_parcela` = " & Mid(pIdentificacao, 11, 2) & " "
        sql &= "AND `id_sub_parcela` = " & Right(pIdentificacao, 1) & " "

        retorno = Consultar(sql, rst)
        Select Case retorno
            Case ""
                ' A null due date is reported with the same DateSerial(0, 0, 0) value as a failed
                ' lookup.
                If IsDBNull(rst.Fields("data_vencimento").Value) Then
                    rst.Close()
                    Return (DateSerial(0, 0, 0))
                Else
                    ' The value is copied into a local before Close so that it can still be
                    ' returned after the recordset is closed.
                    Dim dataVencimento As Date = rst.Fields("data_vencimento").Value
                    rst.Close()
                    Return (dataVencimento)
                End If
            Case Else
                Return (DateSerial(0, 0, 0))
        End Select
    End Function

#End Region

End Module
