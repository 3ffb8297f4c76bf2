Module modBoletoBancoDoBrasil


    ''' <summary>
    ''' Expects the 44-digit barcode from GetCodigoBarras. Fields 1 to 3 each get their own Modulo
    ''' 10 digit. Field 4 is the barcode's check digit, and field 5 is the due factor plus the
    ''' value. The result is 47 digits plus dots and spaces.
    ''' </summary>
    Public Function GetLinhaDigitavel(ByVal pCodigoBarras As String) As String

        Dim strCampo1 As String = ""
        Dim strCampo2 As String = ""
        Dim strCampo3 As String = ""
        Dim strCampo4 As String = ""
        Dim strCampo5 As String = ""

        '--------------------------------------------------------------------------
        'Campo 1 - Cálculo DV Módulo 10
        strCampo1 &= Mid(pCodigoBarras, 1, 4)
        ' Positions 20 to 24 are the first five free-field digits. With bank and currency they
        ' make nine, so field 1 has 10 digits with its check digit and splits 5.5.
        strCampo1 &= Mid(pCodigoBarras, 20, 5)
        strCampo1 &= GetDvModulo10(strCampo1)

        strCampo1 = Left(strCampo1, 5) & "." & Right(strCampo1, 5)

        '--------------------------------------------------------------------------
        'Campo 2 - Cálculo DV Módulo 10
        strCampo2 &= Mid(pCodigoBarras, 25, 10)
        strCampo2 &= GetDvModulo10(strCampo2)

        ' Fields 2 and 3 have 11 digits with their check digit, hence the 5.6 split.
        strCampo2 = Left(strCampo2, 5) & "." & Right(strCampo2, 6)

        '--------------------------------------------------------------------------
        'Campo 3 - Cálculo DV Módulo 10
        strCampo3 &= Mid(pCodigoBarras, 35, 10)
        strCampo3 &= GetDvModulo10(strCampo3)

        strCampo3 = Left(strCampo3, 5) & "." & Right(strCampo3, 6)

        '--------------------------------------------------------------------------
        'Campo 4 - DV do Código de Barras
        strCampo4 &= Mid(pCodigoBarras, 5, 1)

        '--------------------------------------------------------------------------
        'Campo 5
        strCampo5 &= Mid(pCodigoBarras, 6, 4)
        strCampo5 &= Mid(pCodigoBarras, 10, 10)

        Return strCampo1 & " " & strCampo2 & " " & strCampo3 & " " & strCampo4 & " " & strCampo5

    End Function

    ''' <summary>
    ''' Returns 44 digits only when pFatorVencimento has 4 digits, pNossoNumero 17 and pCarteira 2.
    ''' No length is checked, and a wrong length shifts every position that GetLinhaDigitavel reads.
    ''' The value goes in as cents, so 1234.56 becomes 0000123456. Math.Round uses banker's
    ''' rounding, and PadLeft never truncates, so 100,000,000.00 or more widens the barcode. The
    ''' return type is undeclared, so callers get an Object holding a String.
    ''' </summary>
    Public Function GetCodigoBarras(ByVal pFatorVencimento As String, ByVal pValorDocumento As Double, ByVal pNossoNumero As String, ByVal pCarteira As String)

        Dim strCampoLivre As String = ""
        Dim strCodigoBarras As String = ""

        '--------------------------------------------------------------------------
        'Posição 01-03 - Número do Banco
        strCodigoBarras &= "001"

        '--------------------------------------------------------------------------
        'Posição 04-04 - Código da Moeda (Real)
        strCodigoBarras &= "9"

        '--------------------------------------------------------------------------
        'Posição 06-09 - Fator de Vencimento
        strCampoLivre &= pFatorVencimento

        '--------------------------------------------------------------------------
        'Posição 10-19 - Valor
        strCampoLivre &= CStr(Math.Round(pValorDocumento * 100)).PadLeft(10, "0")

        '--------------------------------------------------------------------------
        'Posição 20-25 - Código do Cedente (Parte 1)
        strCampoLivre &= "000000"

        '--------------------------------------------------------------------------
        'Posição 26-42 - Nosso Número do Cliente + Código do Cedente (Parte 2)
        strCampoLivre &= pNossoNumero

        '--------------------------------------------------------------------------
        'Posição 43-44 - Carteira
        strCampoLivre &= pCarteira

        '--------------------------------------------------------------------------
        'Módulo 11

        Dim intTotal As Integer = 0
        Dim intFator As Integer = 2
        Dim intResto As Integer = 0
        Dim strDv As String = ""

        ' The check digit covers the other 43 digits: bank, currency and free field. They are read
        ' right to left with weights 2 to 9 repeating. The digit is then inserted at position 5,
        ' between those parts, in the Return below. Any non-digit makes CInt throw here.
        Dim intTamanhoCampoLivre As Integer = (strCodigoBarras & strCampoLivre).Length
        For intContador As Integer = intTamanhoCampoLivre To 1 Step -1
            intTotal += CInt(Mid(strCodigoBarras & strCampoLivre, intContador, 1)) * intFator
            If intFator < 9 Then
                intFator += 1
            Else
                intFator = 2
            End If
        Next

        intResto = intTotal Mod 11
        strDv = CStr(11 - intResto)

        ' A remainder of 0 or 1 gives 11 or 10, and both become "1", so this digit is never 0.
        Select Case CInt(strDv)
            Case 0, 10, 11
                strDv = "1"
            Case Else
        End Select

        Return strCodigoBarras & strDv & strCampoLivre

    End Function

    ''' <summary>
    ''' Worked values: 2025-02-21 gives 9999, 2025-02-22 gives 1000, and 2025-03-01 gives 1007.
    ''' Dates before 1997-10-07 give negative values. From 9000 days after 2025-02-22 the result has
    ''' five digits; neither case is wrapped here.
    ''' </summary>
    Public Function GetFatorVencimento(ByVal pDataVencimento As Date) As Integer

        Dim dtmDataTrava00 As New Date(1997, 10, 7)
        Dim dtmDataTrava10 As New Date(2025, 2, 22)
        Dim ivlFator00 As Integer = DateDiff(DateInterval.Day, dtmDataTrava00, pDataVencimento)

        'Para datas a partir de "2025-02-22" o fator recomeça em 1000,
        'somando o número de dias acima dessa data.

        If pDataVencimento >= dtmDataTrava10 Then
            Dim ivlFator10 As Integer = DateDiff(DateInterval.Day, dtmDataTrava10, pDataVencimento)
            Return 1000 + ivlFator10
        ElseIf ivlFator00 < 9999 Then
            Return ivlFator00
        Else
            Return 9999
        End If

    End Function

    ''' <summary>
    ''' Weights alternate 2, 1 from the rightmost digit. A product above 9 has 9 subtracted, which
    ''' equals summing its digits. For example, "12" gives 2×2=4 and 1×1=1, total 5, digit 5. A
    ''' total that is a multiple of 10 gives "0", never "10".
    ''' </summary>
    Private Function GetDvModulo10(ByVal pConteudo As String) As String

        Dim intTotal As Integer = 0
        Dim intParcial As Integer = 0
        Dim intFator As Integer = 2
        Dim intDac As Integer = 0
        Dim strDac As String = ""

        For intContador As Integer = pConteudo.Length To 1 Step -1
            intParcial = CInt(Mid(pConteudo, intContador, 1)) * intFator
            If intParcial > 9 Then intParcial -= 9
            intTotal += intParcial
            intParcial = 0
            If intFator = 2 Then
                intFator = 1
            Else
                intFator = 2
            End If
        Next

        intDac = intTotal Mod 10

        If intDac = 0 Then
            strDac = "0"
        Else
            strDac = CStr(10 - intDac)
        End If

        Return strDac
    End Function

    ''' <summary>
    ''' For example, convenio "1234567" and 42 give "12345670000000042". The id is zero-padded to at
    ''' least 10 digits but never cut. So the result has 17 digits only when pConvenio has 7 and the
    ''' id fits.
    ''' </summary>
    Public Function GetNossoNumero(ByVal pConvenio As String, ByVal pIdentificacao As Long) As String

        Return pConvenio & Format(pIdentificacao, "0000000000")

    End Function

    ''' <summary>
    ''' Consumes rst up to EOF and does not rewind it. Each installment adds one P and one Q record.
    ''' rst must supply id_fatura, id_parcela, id_sub_parcela, nosso_numero, data_vencimento,
    ''' valor_parcela and data_emissao. Company data comes from the first row of empresa.
    ''' </summary>
    Public Function GetArquivoRemessa(ByVal rst As ADODB.Recordset) As String
        Dim strSQL As String = ""
        Dim sArquivo As String = ""
        ' The remittance number is the stored one plus 1. It is written back only after the whole
        ' file is built, so an exception along the way leaves it unused and the next run reuses
        ' it. The file header and the batch header both carry it.
        Dim intSequencial As Integer = modPrincipal.GetConfig("boleto.sequencialRemessa", Nothing, False, 0) + 1
        Dim intQtdeLinhasRegistro9 As Integer = 1
        Dim intQtdeLinhasRegistro1 As Integer = 1
        Dim intQtdeLinhasRegistro2 As Integer = 1
        Dim intQtdeLinhasFatura As Integer = 0
        Dim intQtdeLinhasRegistro3Q As Integer = 1
        Dim intQtdeLinhasRegistro5 As Integer = 1

        Dim RsBanco As String = modPrincipal.GetConfig("boleto.numeroBanco", 0, False, 0).ToString.PadLeft(3, "0")
        Dim strAgencia As String = CStr(modPrincipal.GetConfig("boleto.cedente.agencia", "", True, 0))
        Dim sAgenciaDigito = modPrincipal.GetConfig("boleto.cedente.agenciaDigito", " ", True, 0)
        Dim RsCC = modPrincipal.GetConfig("boleto.cedente.contaCorrente", "", True, 0)
        Dim sCCDigito = modPrincipal.GetConfig("boleto.cedente.contaCorrenteDigito", " ", True, 0)

        Dim intNumeroConvenio = CStr(modPrincipal.GetConfig("boleto.convenio", "", True, 0))
        Dim intCarteira As String = CStr(modPrincipal.GetConfig("boleto.carteira", "", True, 0))
        Dim intVariacaoCarteira As String = CStr(modPrincipal.GetConfig("boleto.carteira.variacao", "", True, 0))

        Dim rstEmpresa As New ADODB.Recordset

        '==========================================================================
        '0 - Registro Header do Arquivo
        '==========================================================================

        modDatabase.Consultar("SELECT * FROM `empresa` ", rstEmpresa)

        Dim rstCliente As New ADODB.Recordset

        ' Pad widths here are minimums. PadLeft and PadRight never truncate, so only values
        ' wrapped in Left are capped. A long convenio, CNPJ or customer field widens the record
        ' past 240 columns.
        sArquivo &= RsBanco 'Cód.Banco
        sArquivo &= "0000" 'Lote
        sArquivo &= "0" 'Código do Registro
        sArquivo &= Space(9) 'Filler
        sArquivo &= "2" 'Inscrição
        sArquivo &= GetNumericFromString(rstEmpresa.Fields("cnpj").Value).Trim.PadLeft(14, "0") 'Cnpj
        sArquivo &= intNumeroConvenio.PadLeft(9, "0")
        sArquivo &= "0014"
        sArquivo &= intCarteira.PadLeft(2, "0")
        sArquivo &= intVariacaoCarteira.PadLeft(3, "0")
        sArquivo &= Space(2) 'Filler 
        sArquivo &= Left(strAgencia.PadLeft(5, "0"), 5) 'Agência
        ' The agency and account check digits are written unpadded, so each must be exactly one
        ' character.
        sArquivo &= sAgenciaDigito
        sArquivo &= Left(RsCC.PadLeft(12, "0"), 12) 'Conta
        sArquivo &= sCCDigito
        sArquivo &= Space(1) 'Filler
        sArquivo &= modPrincipal.RemoveSpecialChar(Left(rstEmpresa.Fields("razao_social").Value.PadRight(30, " "), 30), False, False) 'Nome Cedente
        sArquivo &= "BANCO DO BRASIL S.A.".PadRight(30, " ")
        sArquivo &= Space(10)
        sArquivo &= "1"
        sArquivo &= Format(Now, "ddMMyyyy")
        sArquivo &= Format(Now, "HHmmss")
        sArquivo &= Format(intSequencial, "000000")
        sArquivo &= "083" 'versao do layout
        sArquivo &= "00000"
        sArquivo &= Space(20)
        sArquivo &= Space(20) 'Reservado para o uso do banco
        sArquivo &= Space(29) & vbCrLf

        '==========================================================================
        '1 - Registro Cedente - Calculo da Precificação
        '==========================================================================
        'Lote de Serviço Descrição
        '1 - Total das parcelas
        '2 - Total dos Valores retidos

        sArquivo &= RsBanco 'Cód.Banco
        sArquivo &= "0001" 'Lote
        sArquivo &= "1" 'Código do Registro
        sArquivo &= "R" 'Tipo Operação
        sArquivo &= "01" 'Tipo de serviço "Cobrança"
        sArquivo &= Space(2) 'Filler
        sArquivo &= "042" 'versao do layout
        sArquivo &= Space(1)
        sArquivo &= "2" 'Inscrição
        sArquivo &= modPrincipal.GetNumericFromString(rstEmpresa.Fields("cnpj").Value).Trim.PadLeft(15, "0") 'Cnpj
        sArquivo &= intNumeroConvenio.PadLeft(9, "0")
        sArquivo &= "0014"
        sArquivo &= intCarteira.PadLeft(2, "0")
        sArquivo &= intVariacaoCarteira.PadLeft(3, "0")
        sArquivo &= Space(2)
        sArquivo &= Left(strAgencia.PadLeft(5, "0"), 5) 'Agência
        sArquivo &= sAgenciaDigito
        sArquivo &= Left(RsCC.PadLeft(12, "0"), 12) 'Conta
        sArquivo &= sCCDigito
        sArquivo &= Space(1)
        sArquivo &= modPrincipal.RemoveSpecialChar(Left(rstEmpresa.Fields("razao_social").Value.PadRight(30, " "), 30), False, False) 'Razão social
        sArquivo &= Space(40)
        sArquivo &= Space(40) 'Reservado para o uso do banco
        sArquivo &= Format(intSequencial, "00000000")
        sArquivo &= Format(Now, "ddMMyyyy")
        sArquivo &= "00000000"
        sArquivo &= Space(33) & vbCrLf

        Dim dblValorOnus As Double

        Do While Not rst.EOF
            strSQL = "SELECT c.codigo_ons, c.cnpj, c.razao_social, con.endereco, con.numero, con.bairro, con.cep, con.cidade, con.uf "
            strSQL &= "FROM " & strTabelaClientes & " c, " & strTabelaClientesContatos & " cc, " & strTabelaContatos & " con, faturas f, faturas_det p "
            strSQL &= "WHERE c.codigo_ons = cc.id_cliente "
            strSQL &= "AND cc.id_contato = con.id "
            strSQL &= "AND c.codigo_ons = f.codigo_ons "
            strSQL &= "AND f.id_fatura = p.id_fatura "
            strSQL &= "AND p.id_fatura = " & rst.Fields("id_fatura").Value & " "
            strSQL &= "AND p.id_parcela = " & rst.Fields("id_parcela").Value & " "
            strSQL &= "AND p.id_sub_parcela = " & rst.Fields("id_sub_parcela").Value & " "
            strSQL &= "AND cc.tipo = 'DOC' "
            ' Only the first row of this result is read below. Several 'DOC' contacts still yield
            ' one P/Q pair. With no matching row, reading its fields fails.
            modDatabase.Consultar(strSQL, rstCliente)

            '==========================================================================
            '3P - Segmento P (Titulos a zerar)
            '==========================================================================

            'Lote de Serviço Descrição
            '1 - Total das parcelas

            sArquivo &= RsBanco 'Cód.Banco
            sArquivo &= "0001" 'Lote
            sArquivo &= "3" 'Código do Registro
            ' Starts at 1 and rises after each segment, so the first P is 00001, its Q is 00002,
            ' and the next P is 00003.
            sArquivo &= Format(intQtdeLinhasRegistro9, "00000") 'Número sequencial do registro
            sArquivo &= "P" 'Segmento
            sArquivo &= Space(1) 'Filler
            sArquivo &= "01" 'Código de movimento
            sArquivo &= Left(strAgencia.PadLeft(5, "0"), 5) 'Agência
            sArquivo &= sAgenciaDigito
            sArquivo &= Left(RsCC.PadLeft(12, "0"), 12) 'Conta
            sArquivo &= sCCDigito
            sArquivo &= Space(1) 'Filler
            sArquivo &= rst.Fields("nosso_numero").Value.ToString.PadRight(20, " ")
            sArquivo &= "7" 'Código da carteria
            sArquivo &= ("0") 'Forma de cadastro do título no banco
            sArquivo &= (" ") 'Tipo de documento
            sArquivo &= Space(1) 'Filler
            sArquivo &= Space(1) 'Código da carteria

            'Sequência da instrução a ser cancelada == usar o ID da parcela
            sArquivo &= String.Concat(New Object() {rstCliente.Fields("codigo_ons").Value, Format(rst.Fields("id_fatura").Value, _
                                        "000000"), Format(rst.Fields("id_parcela").Value, "00"), rst.Fields("id_sub_parcela").Value}).PadRight(15, " ")

            sArquivo &= Format(rst.Fields("data_vencimento").Value, "ddMMyyyy") 'data limite

            'Cálculo do valor do ônus
            dblValorOnus = GetValorRetencaoTotal(rst.Fields("valor_parcela").Value, rstCliente.Fields("codigo_ons").Value)
            ' The amount sent is the installment minus the retention, in cents. For example,
            ' 1000.00 minus 15.00 becomes 000000000098500.
            sArquivo &= CStr(Math.Round(CDbl((rst.Fields("valor_parcela").Value - dblValorOnus) * 100))).PadLeft(15, "0")

            sArquivo &= "00000" 'Filler
            sArquivo &= Space(1) 'Filler
            sArquivo &= "02" 'Identificação do segmento
            sArquivo &= "N" 'Indicativo de aceite
            sArquivo &= Format(rst.Fields("data_emissao").Value, "ddMMyyyy") 'Data da Emissão
            sArquivo &= "3" 'Tipo de juro(0=Isento, 1=Usar taxa informada, 2=Usar taxa CDI, 3=Usar taxa de projeto)
            sArquivo &= "".PadLeft(8, "0") 'Data de juro
            sArquivo &= "".PadLeft(15, "0") 'Taxa de juro
            sArquivo &= "".PadLeft(1, "0") 'Tipo de desconto
            sArquivo &= "".PadLeft(8, "0") 'Data de desconto
            sArquivo &= "".PadLeft(15, "0") 'Taxa de desconto ou valor do desconto
            sArquivo &= "".PadLeft(15, "0") 'Percentual máximo de desconto a conceder
            sArquivo &= "".PadLeft(15, "0") 'Percentual mínimo de desconto a conceder
            sArquivo &= Space(25) 'Mensagem 3
            sArquivo &= "3" '0=em dia, 3=baixado/liquidado
            sArquivo &= "00" 'Código nfi de moeda
            sArquivo &= "0" 'Tipo de inscrição do sacador/avalista == isento para 0
            sArquivo &= "000" 'Reservado para FEBRABAN
            sArquivo &= "09" 'Isento
            sArquivo &= "".PadLeft(10, "0") 'Número do lote remessa == zerar para não prejudicar outras movimentações
            sArquivo &= Space(1) & vbCrLf 'Filler
            intQtdeLinhasRegistro9 += 1 'Número sequencial do registro
            intQtdeLinhasFatura += 1

            '==========================================================================
            '3Q - Segmento Q (Titulos a zerar)
            '==========================================================================
            'Lote de Serviço Descrição
            '1 - Total das parcelas
            '2 - Total dos Valores retidos

            sArquivo &= RsBanco 'Cód.Banco
            sArquivo &= "0001" 'Lote
            sArquivo &= "3" 'Código do Registro
            sArquivo &= Format(intQtdeLinhasRegistro9, "00000") 'Número sequencial do registro
            sArquivo &= "Q" 'Segmento
            sArquivo &= Space(1) 'Filler
            sArquivo &= "01"

            'Inscrição (tipo)
            sArquivo &= "2"
            sArquivo &= modPrincipal.GetNumericFromString(rstCliente.Fields("cnpj").Value.ToString).Trim.PadLeft(15, "0") 'Cnpj

            sArquivo &= modPrincipal.RemoveSpecialChar(Left(rstCliente.Fields("razao_social").Value.ToString.PadRight(40, " "), 40), False, False) 'Nome do Sacado
            sArquivo &= modPrincipal.RemoveSpecialChar(Left((rstCliente.Fields("endereco").Value.ToString & ", " & rstCliente.Fields("numero").Value.ToString).PadRight(40, " "), 40), False, False) 'Endereço do Sacado
            sArquivo &= modPrincipal.RemoveSpecialChar(Left(rstCliente.Fields("bairro").Value.ToString.PadRight(15, " "), 15), False, False) 'Bairro
            ' The hyphen is removed, then the first 5 and last 3 characters are taken, so
            ' "01310-100" gives 01310 and 100. A CEP that is not 8 digits long repeats or drops
            ' digits.
            sArquivo &= Left(Replace(rstCliente.Fields("cep").Value.ToString, "-", ""), 5) 'CEP
            sArquivo &= Right(Replace(rstCliente.Fields("cep").Value.ToString, "-", ""), 3) 'CEP
            sArquivo &= modPrincipal.RemoveSpecialChar(Left(rstCliente.Fields("cidade").Value.ToString.PadRight(15, " "), 15), False, False) 'Cidade
            ' UF is written unpadded, so the record keeps its width only with a 2-letter value.
            sArquivo &= rstCliente.Fields("uf").Value.ToString 'UF

            sArquivo &= "".PadLeft(1, "0") 'Inscrição sacador (Numero zerado)
            sArquivo &= "".PadLeft(15, "0") 'Inscrição sacador (Zero para avalista)
            sArquivo &= Space(40) 'Nome sacador/avalista
            sArquivo &= "".PadLeft(3, "0") 'Filler
            sArquivo &= "".PadRight(20, "0") 'Nosso número
            sArquivo &= Space(8) & vbCrLf 'Filer

            intQtdeLinhasRegistro9 += 1 'Número sequencial do registro
            intQtdeLinhasFatura += 1

            rst.MoveNext()

            rstCliente.Close()

        Loop

        '==========================================================================
        '5 - Registro final de lote (Tabela III.3a)
        '==========================================================================

        sArquivo &= RsBanco 'Cód.Banco
        sArquivo &= "0001" 'Lote
        sArquivo &= "5" 'Código do Registro
        sArquivo &= Space(9) 'Filler
        'Acumular a quantidade de linhas gravadas no arquivo
        sArquivo &= Format((intQtdeLinhasRegistro2 + intQtdeLinhasFatura + intQtdeLinhasRegistro3Q), "000000")
        sArquivo &= Space(217) & vbCrLf

        'Registro trailler de arquivo
        sArquivo &= RsBanco 'Cód.Banco
        sArquivo &= "9999" 'Lote
        sArquivo &= "9" 'Código do Registro
        sArquivo &= Space(9) 'Filler
        ' The file always holds exactly one batch, numbered 0001.
        sArquivo &= "000001" 'Acumular a quantidade de lotes
        ' Counts every line of the file, including both headers and both trailers. For example, 3
        ' installments give 000010.
        sArquivo &= Format((intQtdeLinhasRegistro1 + intQtdeLinhasRegistro2 + intQtdeLinhasFatura + intQtdeLinhasRegistro3Q + intQtdeLinhasRegistro5), "000000")
        sArquivo &= "000000"
        sArquivo &= Space(205) & vbCrLf

        rstEmpresa.Close()

        modPrincipal.SetConfig("boleto.sequencialRemessa", "Número Inteiro", intSequencial, "", "", 0)
        Return sArquivo

    End Function

End Module
