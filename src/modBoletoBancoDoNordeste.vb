''' <summary>
''' Builds the fixed-width files and printed values for bank payment slips (boletos), and turns the
''' bank's return codes and error maps into Portuguese text. GetArquivoRemessa writes a remittance
''' file with one header, one detail record per installment row and a trailer. It also stores the
''' next remittance sequence back into configuration. GetNossoNumero, GetFatorVencimento,
''' GetCodigoBarras and GetLinhaDigitavel compute the slip's own number, due-date factor, barcode
''' and typed line. The barcode check digit uses modulo 11 and the typed-line field digits use
''' modulo 10. Bank, agency, account and wallet all come from GetConfig, so the file and the barcode
''' share those settings.
''' </summary>
Module modBoletoBancoDoNordeste

    ''' <summary>
    ''' Reads the caller's recordset from its current row to EOF, so it must arrive positioned at
    ''' the first installment, and it is left at EOF. Each row needs id_fatura, id_parcela,
    ''' id_sub_parcela, nosso_numero, data_vencimento, valor_documento and data_emissao. Records are
    ''' joined with CRLF, and the trailer is the last record with no CRLF after it.
    ''' </summary>
    Function GetArquivoRemessa(ByVal rst As ADODB.Recordset, ByVal pServico As Integer) As String

        ' The whole file is built in this one string and returned at the end; nothing is written
        ' to disk here.
        Dim sBuffer As String = ""
        Dim sSql As String = ""

        ' Example: a stored value of 41 makes this run use 42, printed as "042" in the header.
        ' SetConfig at the end saves 42, so the next call uses 43. Format pads to three digits but
        ' never truncates, so 1000 prints as four.
        Dim sequencialRemessa As Integer = GetConfig("boleto.sequencialRemessa") + 1
        ' Counts physical records across the file. With three rows, the header is 1, the details
        ' are 2 to 4 and the trailer is 5.
        Dim sequencialLinha As Integer = 1

        Dim rstEmpresa As New ADODB.Recordset
        ' Only the first row's razao_social is used, for the company name in the header.
        Consultar("SELECT * FROM `empresa` ", rstEmpresa)

        ' One recordset is reused for every detail row. It is filled by Consultar on each pass and
        ' closed at the end of the pass, before the next query reopens it.
        Dim rstEmpresaSacador As New ADODB.Recordset

        '001-003-9(3)-ID. DO REGISTRO "0"
        sBuffer &= "0"

        '004-004-9(1)-ID. DO ARQUIVO REMESSA "1"
        sBuffer &= "1"

        '005-011-X(7)-LITERAL "REMESSA"
        sBuffer &= "REMESSA"

        '012-013-9(2)-CÓDIGO DO SERVIÇO "01"
        sBuffer &= "01"

        '014-028-X(15)-LITERAL "COBRANCA"
        sBuffer &= "COBRANCA".PadRight(15, " ")

        '029-032-9(4)-AGÊNCIA CEDENTE
        sBuffer &= GetConfig("boleto.cedente.agencia")

        '033-034-9(2)-ZEROS
        sBuffer &= "00"

        '035-041-9(7)-CONTA CORRENTE
        sBuffer &= GetConfig("boleto.cedente.contaCorrente")

        '042-042-9(1)-DAC CONTA CORRENTE
        sBuffer &= GetConfig("boleto.cedente.contaCorrenteDigito")

        '043-048-X(6)-BRANCOS
        sBuffer &= Space(6)

        '049-078-X(30)-NOME DA EMPRESA
        sBuffer &= RemoveSpecialChar(Left(rstEmpresa.Fields("razao_social").Value.PadRight(30, " "), 30))
        ' The company recordset is no longer needed once the header name is taken.
        rstEmpresa.Close()

        '079-081-9(3)-CÓDIGO DO BANCO
        sBuffer &= GetConfig("boleto.numeroBanco")

        '082-096-X(15)-NOME DO BANCO POR EXTENSO
        sBuffer &= "B. DO NORDESTE".PadRight(15, " ")

        '097-102-9(6)-DATA DE GERAÇÃO DO ARQUIVO
        sBuffer &= Format(Now, "ddMMyy")

        '103-108-X(6)-IDENTIFICAÇÃO DO SISTEMA
        sBuffer &= GetConfig("boleto.codigoUsuario")

        '107-391-X(285)-BRANCOS (os campos acima ocupam 106 posições)
        sBuffer &= Space(285)

        '392-394-9(3)-NÚMERO SEQUENCIAL DE REMESSA
        sBuffer &= Format(sequencialRemessa, "000")

        '395-400-9(6)-NÚMERO SEQUENCIAL DO REGISTRO
        sBuffer &= Format(sequencialLinha, "000000") & vbCrLf

        ' The header used number 1, so the first detail record gets 2.
        sequencialLinha = sequencialLinha + 1

        'LOOP
        While Not rst.EOF

            ' Looks up the client tied to the current installment by joining the client table,
            ' named in strTabelaClientes, with faturas and faturas_det. The three ids are pasted
            ' into the SQL text as-is, so they must be numeric values. The field reads below
            ' assume the query returns a row.
            sSql = "SELECT `c`.`codigo_ons`, `c`.`cnpj`, `c`.`razao_social`, `c`.`endereco`, `c`.`numero`, `c`.`complemento`, `c`.`cep`, `c`.`cidade`, `c`.`uf` "
            sSql &= "FROM " & strTabelaClientes & " `c`, `faturas` `f`, `faturas_det` `p` "
            sSql &= "WHERE `c`.`codigo_ons` = `f`.`codigo_ons` "
            sSql &= "AND `f`.`id_fatura` = `p`.`id_fatura` "
            sSql &= "AND `p`.`id_fatura` = " & rst.Fields("id_fatura").Value & " "
            sSql &= "AND `p`.`id_parcela` = " & rst.Fields("id_parcela").Value & " "
            sSql &= "AND `p`.`id_sub_parcela` = " & rst.Fields("id_sub_parcela").Value & " "

            ' Fills the reused recordset. It was closed at the end of the previous pass, so it can
            ' be opened again here.
            Consultar(sSql, rstEmpresaSacador)


            '*** DETALHE

            '001-003-9(3)-ID. DO REGISTRO "1"
            sBuffer &= "1"

            '004-007-9(4)-PREFIXO DA AGÉNCIA CEDENTE
            sBuffer &= Space(16)

            '017-018-9(2)-ZEROS (“00”)
            sBuffer &= GetConfig("boleto.cedente.agencia")

            '019-025-9(7)-CONTA CORRENTE DO CLIENTE
            sBuffer &= "00"

            '026-026-9(1)-DAC DA CONTA CORRENTE
            sBuffer &= GetConfig("boleto.cedente.contaCorrente")

            '027-035-9(9)-NÚMERO DO CONVÊNIO
            sBuffer &= GetConfig("boleto.cedente.contaCorrenteDigito")

            '036-037-9(2)-ZEROS
            sBuffer &= "00"

            '038-041-9(4)-BRANCOS
            sBuffer &= Space(4)

            '042-066-X(25)-IDENTIFICAÇÃO DO TÍTULO NA EMPRESA
            sBuffer &= CStr(rstEmpresaSacador.Fields("codigo_ons").Value & Format(rst.Fields("id_fatura").Value, "000000") _
                            & Format(rst.Fields("id_parcela").Value, "00") & rst.Fields("id_sub_parcela").Value).PadRight(25, " ")

            '067-073-9(7)-IDENTIFICAÇÃO DO TÍTULO NO BANCO
            sBuffer &= Left(CStr(rst.Fields("nosso_numero").Value), 7)

            '074-074-9(1)-DÍGITO DE CONTROLE DO NOSSO NÚMERO
            sBuffer &= Right(CStr(rst.Fields("nosso_numero").Value), 1)

            '075-084-9(9) Zeros
            sBuffer &= "0000000000"

            '085-090-9(6) Zeros
            sBuffer &= "000000"

            '091-103-9(9) Zeros
            sBuffer &= "0000000000000"

            '104-111-X(8) Brancos
            sBuffer &= Space(8)

            '112-113-9(2) Carteira 11, 21, 35, 41, 47
            sBuffer &= GetConfig("boleto.carteira")

            '114-115-9(2) Serviço
            sBuffer &= Format(pServico, "00")

            '116-126-X(11) Identificação do título na empresa
            sBuffer &= CStr(Format(rst.Fields("id_fatura").Value, "000000") _
                            & Format(rst.Fields("id_parcela").Value, "00") & rst.Fields("id_sub_parcela").Value).PadRight(10, " ")

            '127-132-9(6) Data de Vencimento
            sBuffer &= Format(rst.Fields("data_vencimento").Value, "ddMMyy")

            '133-145-9(13) Valor Documento
            sBuffer &= CStr(CLng(Math.Round(rst.Fields("valor_documento").Value * 100))).PadLeft(13, "0")

            '146-148-9(3) Zeros
            sBuffer &= "000"

            '149-152-9(4) Zeros
            sBuffer &= "0000"

            '153-153-X(1) Brancos
            sBuffer &= Space(1)

            '154-155-9(2) Tipo de Documento
            sBuffer &= "01"

            '156-156-X(1) Aceite
            sBuffer &= "N"

            '157-162-9(6) Data emissao
            sBuffer &= Format(rst.Fields("data_emissao").Value, "ddMMyy")

            '163-166-9(4) Zeros (Instrução 1 e 2)
            sBuffer &= "0000"

            '167-179-9(13) Zeros Juros/ Mora
            sBuffer &= "0000000000000"

            '180-185-9(6) Zeros
            sBuffer &= "000000"

            '186-198-9(13) Zeros Valor IOC
            sBuffer &= "0000000000000"

            '199-211-9(13) Zeros Valor Abatimento
            sBuffer &= "0000000000000"

            '212-224-9(13) Zeros Valor IOF
            sBuffer &= "0000000000000"


            '225-226-9(2) Identificação da empresa sacadora
            sBuffer &= "02"

            '227-240-9(14) Número de inscrição da empresa sacadora
            sBuffer &= GetNumericFromString(rstEmpresaSacador.Fields("cnpj").Value.ToString)

            '241-280-X(40) Nome da empresa sacadora
            sBuffer &= RemoveSpecialChar(Left(rstEmpresaSacador.Fields("razao_social").Value.PadRight(40, " "), 40))

            '281-320-X(40) Endereço da empresa sacadora
            sBuffer &= RemoveSpecialChar(Left((rstEmpresaSacador.Fields("endereco").Value & ", " & rstEmpresaSacador.Fields("numero").Value).PadRight(40, " "), 40))

            '321-332-X(12) Bairro da empresa sacadora
            sBuffer &= RemoveSpecialChar(Left(rstEmpresaSacador.Fields("complemento").Value.PadRight(12, " "), 12))

            '333-340-9(8) CEP da empresa sacadora
            sBuffer &= Replace(CStr(rstEmpresaSacador.Fields("cep").Value), "-", "", 1)

            '341-355-X(15) Cidade da empresa sacadora
            sBuffer &= RemoveSpecialChar(Left(rstEmpresaSacador.Fields("cidade").Value.PadRight(15, " "), 15))

            '356-357-X(2) UF da empresa sacadora
            sBuffer &= rstEmpresaSacador.Fields("uf").Value


            '358-394-X(37) Brancos
            sBuffer &= Space(40)

            '395-396-9(2) Código Unidade Federação
            sBuffer &= "99"
            '397-397-9(1) Autorizado tarifação "ZERO"
            sBuffer &= "0"

            '398-400-9(3) Nº sequencial
            '401-406-9(6) Número sequencial do Registro
            sBuffer &= Format(sequencialLinha, "000000") & vbCrLf

            ' Advances after each detail, so the trailer ends up holding the total record count
            ' including the header.
            sequencialLinha = sequencialLinha + 1

            ' Moves the caller's recordset forward. It must happen inside the loop or the While
            ' never reaches EOF.
            rst.MoveNext()

            'LOOP
            rstEmpresaSacador.Close()
        End While

        '*** TRAILLER

        '001-003-9(3)-ID. DO REGISTRO "1"
        sBuffer &= "9"

        '004-009-9(6)-IGNORADO
        sBuffer &= Space(393)

        '010-015-X(6)-NÚMERO SEQUENCIAL DO REGISTRO
        sBuffer &= Format(sequencialLinha, "000000")

        'Incrementa o sequencíal da remessa na configuração
        SetConfig("boleto.sequencialRemessa", "Número Inteiro", sequencialRemessa)

        ' By this point the sequence is already saved in configuration, even if the caller then
        ' discards the returned text.
        Return sBuffer
    End Function

    ''' <summary>
    ''' The digits are built in two parts: bank number plus currency "9", then everything after the
    ''' check digit. A modulo-11 digit is computed over both parts joined and inserted between them.
    ''' pNossoNumero is expected in GetNossoNumero's 8-character form: seven digits then the check
    ''' digit. Every appended character must be a digit, or CInt in the loop fails. No return type
    ''' is declared, so the String comes back as Object.
    ''' </summary>
    Function GetCodigoBarras(ByVal pFatorVencimento As String, ByVal pValorDocumento As Double, ByVal pNossoNumero As String)

        ' Holds the prefix that goes before the check digit.
        Dim sCodigoBarra As String = ""
        ' Holds the suffix that goes after the check digit.
        Dim sCodigoBarras As String = ""

        'Posição CB.01-02 Número do banco (3 posições) 
        sCodigoBarra &= GetConfig("boleto.numeroBanco")
        'Posição CB 03-03 Código da Moeda 
        sCodigoBarra &= "9"

        'Posição CB.06-09 Fator de vencimento (4 posições) 
        sCodigoBarras &= pFatorVencimento

        'Posição CB.10-19 Valor do título (10 posições)
        sCodigoBarras &= CStr(CLng(Math.Round(pValorDocumento * 100))).PadLeft(10, "0")

        'Posição CB.20-23 Agência (3 posições) 
        sCodigoBarras &= GetConfig("boleto.cedente.agencia")
        'Posição CB.26-31 Conta corrente do cliente (6 posições) 
        sCodigoBarras &= GetConfig("boleto.cedente.contaCorrente")
        'Posição CB.32-32 DAC da conta corrente (1 posição) 
        sCodigoBarras &= GetConfig("boleto.cedente.contaCorrenteDigito")

        'Posição CB.33-39 Nosso Número  
        sCodigoBarras &= Left(pNossoNumero, 7)

        'Posição CB.40-40 Dígito verificador do nosso número  
        sCodigoBarras &= Right(pNossoNumero, 1)

        'Posição CB.41-42 Carteira de cobrança do cliente (2 posições) 
        Select Case GetConfig("boleto.carteira")
            ' Maps the configured wallet to a two-digit code, and several wallet values share one
            ' code. A value with no Case appends nothing, so the barcode comes out two digits
            ' shorter.
            Case "1"
                sCodigoBarras &= "21"

            Case "2"
                sCodigoBarras &= "41"

            Case "3"
                sCodigoBarras &= "31"

            Case "4"
                sCodigoBarras &= "21"

            Case "5"
                sCodigoBarras &= "41"

            Case "6"
                sCodigoBarras &= "31"

            Case "7"
                sCodigoBarras &= "11"

            Case "I"
                sCodigoBarras &= "51"

        End Select

        'Posição CB.43-44 Zeros (2 posições) 
        sCodigoBarras &= "000"

        ' Weighted sum for the modulo-11 barcode digit.
        Dim iTotal As Integer = 0
        Dim iMultiplicador As Integer = 2
        Dim iResto As Integer = 0
        Dim sCodigoBarraDv As String = ""

        ' Walks from the rightmost digit leftward with weights 2, 3 … 9, then wraps to 2. Example:
        ' if the last two digits are 3 and 5, they add 5×2 + 3×3 = 19.
        For x = (sCodigoBarra & sCodigoBarras).Length To 1 Step -1
            iTotal += (CInt(Mid(sCodigoBarra & sCodigoBarras, x, 1)) * iMultiplicador)

            ' Wraps the weight after 9, so positions 9, 17, 25 … from the right all weigh 2 again.
            If iMultiplicador < 9 Then
                iMultiplicador = iMultiplicador + 1

            Else
                iMultiplicador = 2

            End If
        Next

        ' The remainder decides the digit. A total of 105 gives 105 mod 11 = 6, so the digit is 11
        ' − 6 = 5.
        iResto = iTotal Mod 11
        sCodigoBarraDv = CStr(11 - iResto)
        ' Remainders 0 and 1 would give 11 or 10, which are two characters, so they become 1.
        ' Remainder 10 already gives 1.
        If iResto <= 1 OrElse iResto = 10 Then
            sCodigoBarraDv = "1"
        End If

        ' With a three-digit bank number, the check digit lands at position 5 of the result.
        Return sCodigoBarra & sCodigoBarraDv & sCodigoBarras

    End Function

    ''' <summary>
    ''' Weights alternate 2, 1, 2 … starting at the rightmost digit, and any product of 10 or more
    ''' has 9 taken off. Example: "12" gives 2×2 = 4 and 1×1 = 1, so the sum is 5. Then 5 mod 10 =
    ''' 5, and the digit is 10 − 5 = 5. Non-digit characters make CInt fail.
    ''' </summary>
    Private Function GetDvModulo10(ByVal pConteudo As String) As String

        'Rotina para calculo do digito pelo Modulo 10, tipo chave do banco:
        'Banco do Brasil, Valor do Digito: 2 esquerda, 1 direita (alternado)
        Dim ponderador As Integer = 2
        Dim temp As Integer = 0
        Dim result As Integer = 0
        Dim soma As Integer = 0
        Dim dvCalculado As String = ""

        For x As Integer = pConteudo.Length To 1 Step -1
            temp = CInt(Mid(pConteudo, x, 1)) * ponderador

            ' Products range from 10 to 18 here, so subtracting 9 equals adding the product's two
            ' digits. For example, 7×2 = 14 becomes 5.
            If temp >= 10 Then
                temp = temp - 9
            End If

            soma += temp

            temp = 0

            ' Toggles the weight so neighbouring digits alternate between 2 and 1.
            If ponderador = 2 Then
                ponderador = 1

            Else
                ponderador = 2

            End If
        Next

        result = soma Mod 10

        ' A sum that is a multiple of 10 yields "0" rather than "10", keeping the digit to one
        ' character.
        If result = 0 Then
            dvCalculado = "0"

        Else
            dvCalculado = CStr(10 - result)

        End If

        Return dvCalculado

    End Function

    ''' <summary>
    ''' Counts days from the first base date. From the second base date onward, the count restarts
    ''' at 1000. Example: a due date 10 days after the second base date returns 1010. The value is
    ''' returned as an Integer, with no zero padding.
    ''' </summary>
    Function GetFatorVencimento(ByVal pDataVencimento As Date) As Integer

        ' VB date literals are written month/day/year.
        Dim dataBase As Date = #10/7/1997#
        Dim dataBase2 As Date = #2/22/2025#

        Dim dataDias1 As Integer = DateDiff(DateInterval.Day, dataBase, pDataVencimento, FirstDayOfWeek.Monday)
        Dim dataDias2 As Integer

        ' Uses >=, so the second base date itself maps to 1000.
        If pDataVencimento >= dataBase2 Then
            dataDias2 = DateDiff(DateInterval.Day, dataBase2, pDataVencimento, FirstDayOfWeek.Monday)
            Return 1000 + dataDias2

        Else
            ' Dates before the second base date are capped at 9999. Dates before the first base
            ' date give zero or negative counts.
            If dataDias1 < 9999 Then
                Return dataDias1

            Else
                Return 9999

            End If

        End If

    End Function

    ''' <summary>
    ''' Cuts the 44-digit barcode, which already includes its check digit, into the five typed-line
    ''' fields. Field 1 is the bank number, "9" and barcode positions 20 to 24. Fields 2 and 3 are
    ''' positions 25 to 34 and 35 to 44. Each of these three gets a modulo-10 digit from
    ''' GetDvModulo10. Field 4 is the barcode digit passed in, and field 5 is the factor followed by
    ''' the value in cents. The fields are joined with single spaces.
    ''' </summary>
    Function GetLinhaDigitavel(ByVal pNossoNumero As String, ByVal pCodigoBarras As String, ByVal pDvCodigoBarras As String, _
                               ByVal pFatorVencimento As String, ByVal pValorDocumento As Double) As String

        'ANALISE DO CODIGO DE BARRAS                                      
        '2687 2 00000000616 867 00053 57 08 895250141                 SEM DV 

        '42 57 08 89525014 1  SEM DV
        '31 00 00 00000015 9  CAMPO 1
        '21 61 48 92150009 4  CAMPO 2
        '11 70 70 40094139 4  CAMPO 3
        '1  2687             CAMPO 4
        '12 00000000616867   CAMPO 5

        '26872000000000061686700053570889525014 1 COM DV

        '26875 00000000616 86700053 5 70889525014 1
        '31 00 00 00000015 9
        '21 61 48 92150009 4
        '11 70 70 40094139 4
        '1  2687             
        '12 00000000616867         

        '11 12 13 14 15 16 17 18 19 20 21 22 23 24 25 26 27 28 29 30 31 32 33 34 35 36 37 38 39 40 41 42 43 44 
        '26 87 20 00 00 00 00 00 61 68 67 00 05 33 46 95 25 01 44

        Dim sCampo1 As String = ""
        Dim sCampo2 As String = ""
        Dim sCampo3 As String = ""
        Dim sCampo4 As String = ""
        Dim sCampo5 As String = ""

        'Campo 1 (AAABB.BBBBX) - 10 posições 
        '(AAA) Número do banco (001 a 999) 
        sCampo1 &= GetConfig("boleto.numeroBanco")
        '(Posição CB.03-03) Código da Moeda (Real = 9) 
        sCampo1 &= "9"
        '(BBBBB) 1ª parte do Código de Barras 
        sCampo1 &= Mid(pCodigoBarras, 20, 5)
        '(X) Dígito verificador do campo 1 - Será incluído no momento de formatação do números na nota 
        sCampo1 &= GetDvModulo10(sCampo1)

        ' With a 3-digit bank number, field 1 has 10 characters and is split 5 + 5 around a dot.
        sCampo1 = Left(sCampo1, 5) & "." & Right(sCampo1, 5)

        'Campo 2 (CCCCC.CCCCCY) - 11 posições 
        '(CCCCCCCCCC) 2ª parte do Código de Barras 

        sCampo2 &= Mid(pCodigoBarras, 25, 10)
        '(Y) Dígito verificador do campo 2 - Será incluído no momento de formatação do números na nota 
        sCampo2 &= GetDvModulo10(sCampo2)

        ' The 10 barcode digits plus their check digit make 11 characters, split 5 + 6.
        sCampo2 = Left(sCampo2, 5) & "." & Right(sCampo2, 6)

        'Campo 3 (DDDDD.DDDDDZ) - 11 posições 
        '(DDDDDDDDDD) 3ª parte do Código de Barras 
        sCampo3 &= Mid(pCodigoBarras, 35, 10)

        '(Z) Dígito verificador do campo 3 - Será incluído no momento de formatação do números na nota 
        sCampo3 &= GetDvModulo10(sCampo3)

        ' Same 5 + 6 split as field 2, over barcode positions 35 to 44.
        sCampo3 = Left(sCampo3, 5) & "." & Right(sCampo3, 6)

        'Campo 4 (K) - 1 posição 
        '(Posição CB.05-05) Dígito verificador do "Código de Barras" 
        sCampo4 &= pDvCodigoBarras

        'Campo 5 (UUUUVVVVVVVVVV) - 14 posições 
        '(UUUU) Fator de vencimento (4 inteiros - valor subtraído da data de vencimento 07/10/1997 até 99999) 
        sCampo5 &= pFatorVencimento

        '(VVVVVVVVVV) Valor nominal (10 posições) 
        sCampo5 &= CStr(CLng(Math.Round(pValorDocumento * 100))).PadLeft(10, "0")

        'Montagem da Linha Digitável 
        Return sCampo1 & " " & sCampo2 & " " & sCampo3 & " " & sCampo4 & " " & sCampo5
    End Function

    ''' <summary>
    ''' Pads the id to seven digits and appends a modulo-11 digit with weights 2 to 8 from the
    ''' right. Example: 1 becomes "0000001". Only the last digit counts, giving 1×2 = 2, and 2 mod
    ''' 11 = 2, so the digit is 9 and the result is "00000019". GetArquivoRemessa and
    ''' GetCodigoBarras take Left 7 and Right 1 of this value, so an id above 9999999 makes the
    ''' number wider than seven digits.
    ''' </summary>
    Function GetNossoNumero(ByVal pIdentificacao As Long) As String

        Dim identificacao As String = Format(pIdentificacao, "0000000")
        Dim ponderador As Integer = 2
        Dim temp As Integer = 0
        Dim result As Integer = 0
        Dim dvCalculado As String = ""

        For x As Integer = identificacao.Length To 1 Step -1
            temp += CInt(Mid(identificacao, x, 1)) * ponderador

            ' Wraps the weight after 8, not 9 as in GetCodigoBarras.
            If ponderador < 8 Then
                ponderador += 1

            Else
                ponderador = 2

            End If
        Next

        result = temp Mod 11

        ' Remainders 0 and 1 map to "0". For example, a total of 23 gives remainder 1, so the
        ' digit is "0".
        If result <= 1 Then
            dvCalculado = "0"

        Else
            dvCalculado = CStr(11 - result)

        End If

        Return identificacao & dvCalculado

    End Function

    ''' <summary>
    ''' The match is on exact two-character text, so "2" does not match "02". Any code without a
    ''' Case falls through to the generic text.
    ''' </summary>
    Function GetOcorrencia(ByVal pCodOcorrencia As String) As String

        Select Case pCodOcorrencia
            Case "02"
                Return "Entrada confirmada"
            Case "04"
                Return "Alteração"
            Case "06"
                Return "Liquidação normal"
            Case "07"
                Return "Pagamento por conta"
            Case "08"
                Return "Pagamento por cartório"
            Case "09"
                Return "Baixa simples"
            Case "10"
                Return "Devolvido / Protestado"
            Case "11"
                Return "Em ser"
            Case "12"
                Return "Abatimento concedido"
            Case "13"
                Return "Abatimento cancelado"
            Case "14"
                Return "Vencimento alterado"
            Case "15"
                Return "Baixa (automática)"
            Case "18"
                Return "Alteração depositária"
            Case "19"
                Return "Confirmação de protesto"
            Case "20"
                Return "Confirmação de sustar protesto"
            Case "21"
                Return "Alteração informações de controle da empresa"
            Case "22"
                Return "Alteração seu número"
            Case "51"
                Return "Entrada rejeitada"

        End Select

        Return "Ocorrência não tratada"

    End Function

    ''' <summary>
    ''' Each character position i holding "1" adds the message for position i as a bulleted line
    ''' ending in CRLF. Any other character is skipped. Example: "0100" yields only the message for
    ''' position 2, and a string with no "1" returns an empty string.
    ''' </summary>
    Function GetMensagemErro(ByVal pTabelaErros As String) As String

        Dim MensagemErro As String = ""

        For i As Integer = 1 To pTabelaErros.Length

            If Mid(pTabelaErros, i, 1) = "1" Then
                MensagemErro &= " ● " & GetMensagemPosicao(i) & vbCrLf
            End If
        Next

        Return MensagemErro

    End Function

    ''' <summary>
    ''' Formats the position as two digits so it can be compared with the Case labels. Example: 7
    ''' becomes "07".
    ''' </summary>
    Private Function GetMensagemPosicao(ByVal pPosicao As Integer) As String

        Select Case Format(pPosicao, "00")
            Case "01"
                Return "Falta valor do IOC."
            Case "02"
                Return "Não permite desconto/ abatimento."
            Case "03"
                Return "Código do serviço inválido."
            Case "04"
                Return "Novo vencimento igual/menor que o da entrada."
            Case "05"
                Return "Novo vencimento igual ao do Título."
            Case "06"
                Return "Espécie Documento Inválida."
            Case "07"
                Return "Espécie Documento Inexistente."
            Case "08"
                Return "Tipo Operação Inválida."
            Case "09"
                Return "Tipo Operação Inexistente."
            Case "10"
                Return "Contrato Proibido para esta Carteira."
            Case "11"
                Return "Falta Número do Contrato."
            Case "12"
                Return "Proibido Informar Tipo de Conta."
            Case "13"
                Return "Tipo de Conta do Contrato Inexistente."
            Case "14"
                Return "Dígito de Contrato não confere."
            Case "15"
                Return "Contrato Inexistente."
            Case "16"
                Return "Data de Emissão Inválida."
            Case "17"
                Return "Falta Valor do Título."
            Case "18"
                Return "Vencimento Inválido."
            Case "19"
                Return "Data Vencimento Anterior a Emissão."
            Case "20"
                Return "Falta Vencimento Desconto."
            Case "21"
                Return "Data Desconto Inválida."
            Case "22"
                Return "Data Desconto Posterior ao Vencimento."
            Case "23"
                Return "Falta Valor Desconto."
            Case "24"
                Return "Falta Mora-1-Dia."
            Case "25"
                Return "Banco/Agência Cobrador Inexistente."
            Case "26"
                Return "BCO/AGE Cobrador não Cadastrado."
            Case "27"
                Return "Código Pessoa Inválido."
            Case "28"
                Return "Falta CEP, Banco e Agência Cobrador."
            Case "29"
                Return "Falta Nome Sacado."
            Case "30"
                Return "Falta Endereço."
            Case "31"
                Return "Falta Cidade."
            Case "32"
                Return "Falta Estado."
            Case "33"
                Return "Estado Inválido."
            Case "34"
                Return "Falta CPF/ CGC do Sacado."
            Case "35"
                Return "Falta numeração - Bloquete emitido."
            Case "36"
                Return "Título Pré-Numerado já Existente."
            Case "37"
                Return "Dígito do Título Não Confere."
            Case "38"
                Return "Proibido Protestar."
            Case "39"
                Return "Proibido título pré-numerado p/ Correspondente."
            Case "40"
                Return "Dígito Cliente/ Contrato com Erro."
            Case "41"
                Return "Dígito Nosso Número com Erro."
            Case "42"
                Return "Título Inexistente."
            Case "43"
                Return "Título Liquidado."
            Case "44"
                Return "Título Não Pode Ser Baixado."
            Case "45"
                Return "Valor Nominal Incorreto."
            Case "46"
                Return "Proibido Taxa – Multa p/ Correspondente."
            Case "47"
                Return "Falta Tipo de Conta do Contrato."
            Case "48"
                Return "Tipo de Conta Inexistente."
            Case "49"
                Return "Dígito Contrato Não Confere."
            Case "50"
                Return "Dígito do Título Não Confere."
            Case "51"
                Return "Título Inexistente ou Liquidado."
            Case "52"
                Return "Valor Abatimento Inválido."
            Case "53"
                Return "Data Vencimento Inválida."
            Case "54"
                Return "Estado Inválido."
            Case "55"
                Return "Falta Tipo de Pessoa P/ Alteração de CGC/ CPF."
            Case "56"
                Return "CPF/ CGC com Erro."
            Case "57"
                Return "Data Emissão Inválida."
            Case "58"
                Return "Data Vencimento Desconto Inválida."
            Case "59"
                Return "Aceite Inválido para Espécie Documento."
            Case "60"
                Return "Não Aceite Inválido para Espécie Documento."
            Case "61"
                Return "Banco/ Agência Cobrador Inválido."
            Case "62"
                Return "Limite Operacional Não Cadastrado."
            Case "63"
                Return "Título já em situação de protesto."
            Case "64"
                Return "Proibido alterar vencimento título descontado."
            Case "65"
                Return "Proibido informar nosso número p/ cod. carteira."
            Case "66"
                Return "Falta vencimento desconto-2."
            Case "67"
                Return "Data desconto-2 inválida."
            Case "68"
                Return "Data desconto-2 posterior ao vencimento."
            Case "69"
                Return "Falta valor desconto-2."
            Case "70"
                Return "Data vencimento desconto-2 inválida."
            Case "71"
                Return "IOC maior que valor do título."
            Case "72"
                Return "CEP não pertence ao Estado."
            Case "73"
                Return "Seu número já existente."
            Case "74"
                Return "Moeda Inválida para o tipo de Operação."
            Case "75"
                Return "Moeda inexistente."
            Case "76"
                Return "Nosso número/ dígito com erro."
            Case "77"
                Return "Dias vencidos superior ao prazo de devolução."
        End Select

        ' Positions with no Case, such as 0 or anything above 77, return an empty string.
        ' GetMensagemErro then still adds a bullet line with no text.
        Return ""

    End Function


End Module
