Module modBoletoBradesco

  Public Function GetArquivoRemessa(rst As ADODB.Recordset) As String

    Dim strSQL As String = ""
    Dim strRemessa As String = ""
    ' The next remittance number is the stored counter plus one. When nothing is stored, the
    ' default of 0 makes the first file number 1.
    Dim pSeqRemessa As Integer = modPrincipal.GetConfig("boleto.sequencialRemessa", Nothing, False, 0) + 1
    Dim lngSequencial As Integer = 1

    Dim rstEmpresa As New ADODB.Recordset
    modDatabase.Consultar("SELECT * FROM `empresa` ", rstEmpresa)

    Dim rst2 As New ADODB.Recordset

    'header
    strRemessa &= "0" 'TAMANHO 1 pos 001 Código do registro Constante - ‘0’ (Número)
    strRemessa &= "1" 'TAMANHO 1 pos 002 Código do arquivo remessa Constante - ‘1’ ( "1" remessa; "2" retorno ) (Número)
    strRemessa &= "REMESSA"  'TAMANHO 7 pos 003 Literal de remessa Constante - ‘REMESSA’ (Alfanumérico)
    strRemessa &= "01"  'TAMANHO 2 pos 010 Código do serviço Constante - ‘01’ (Número)
    strRemessa &= "COBRANCA".PadRight(15, " ") 'TAMANHO 15 pos 012 Literal do serviço Constante - ‘COBRANCA’  (Alfanumérico)
    strRemessa &= CStr(modPrincipal.GetConfig("boleto.codigoEmpresa", Nothing, False, 0)).PadLeft(20, "0")  'TAMANHO 20 pos 027 Código da Empresa (Numérico)
    strRemessa &= modPrincipal.RemoveSpecialChar(Microsoft.VisualBasic.Left(rstEmpresa.Fields("razao_social").Value.PadRight(30, " "), 30), False, False) 'TAMANHO 30 pos 047 Nome da Empresa (Alfanumérico)
    strRemessa &= modPrincipal.GetConfig("boleto.numeroBanco", Nothing, False, 0)  'TAMANHO 3 pos 077 Número do Bradesco (Numérico)
    strRemessa &= "Bradesco".PadRight(15, " ") 'TAMANHO 15 pos 080 Nome do Bradesco Constante - ‘BRADESCO’ (Alfanumérico)
    strRemessa &= Format(Now(), "ddMMyy")  'TAMANHO 6 pos 095 Data da gravação do arquivo (DDMMAA) (Numérico)
    strRemessa &= Space(8) 'TAMANHO 8 pos 101 Branco (Alfanumérico)
    strRemessa &= "MX"     'TAMANHO 2 pos 109 Identificação do sistema – “MX” (Alfanumérico)
    strRemessa &= Format(pSeqRemessa, "0000000") 'TAMANHO 7 pos 111 Número seqüencial de remessa (Numérico)
    strRemessa &= Space(277) 'TAMANHO 277 pos 118 Branco (Alfanumérico)
    ' The record sequence runs 1 for the header, 2 upward for details and count+1 for the trailer.
    ' Every record must total 400 characters before this 6-digit field.
    strRemessa &= Format(lngSequencial, "000000") & vbNewLine 'TAMANHO 6 pos 395 Número seqüencial no arquivo (Numérico)

    lngSequencial += 1

    ' This loop reads the caller's recordset through to EOF, so the caller gets it back positioned
    ' at the end.
    While Not rst.EOF
      strSQL = "SELECT * "
      strSQL &= "FROM " & modPrincipal.strTabelaClientes & " c, faturas f, faturas_det p "
      strSQL &= "WHERE c.codigo_ons = f.codigo_ons "
      strSQL &= "AND f.id_fatura = p.id_fatura "
      strSQL &= "AND p.id_fatura = " & rst.Fields("id_fatura").Value & " "
      strSQL &= "AND p.id_parcela = " & rst.Fields("id_parcela").Value & " "
      strSQL &= "AND p.id_sub_parcela = " & rst.Fields("id_sub_parcela").Value & " "

      modDatabase.Consultar(strSQL, rst2)

      strRemessa &= "1"      'TAMANHO 1 pos 001 Código do registro Constante - ‘1’ (Número)
      strRemessa &= "".PadLeft(5, "0") 'TAMANHO 5 pos 002 Agência de débito (Número)
      strRemessa &= "".PadRight(1, " ")  'TAMANHO 1 pos 007 Dígito da Agência de débito (Alfanumérico)
      strRemessa &= "".PadLeft(5, "0") 'TAMANHO 5 pos 008 Razão da conta corrente (Número)
      strRemessa &= "".PadLeft(7, "0") 'TAMANHO 7 pos 013 Conta corrente (Número)
      strRemessa &= "".PadRight(1, " ") 'TAMANHO 1 pos 020 Dígito da conta corrente ou digito de verificação (DAC) da Ag/CC (Alfanumérico)
      strRemessa &= "0" & CStr(GetConfig("boleto.carteira", Nothing, False, 0)).PadLeft(3, "0") & CStr(GetConfig("boleto.cedente.agencia", Nothing, False, 0)).PadLeft(5, "0") & CStr(GetConfig("boleto.cedente.contaCorrente", Nothing, False, 0)).PadLeft(7, "0") & GetConfig("boleto.cedente.contaCorrenteDigito", Nothing, False, 0) 'TAMANHO 17 pos 021 Código da Carteira mais a Agência e a Conta Corrente do Cedente (Número)
      ' This control number uses the same layout GetIdentificacaoBoleto rebuilds: client code,
      ' then the 6-digit invoice id, the 2-digit instalment and the sub-instalment. Keep both in
      ' step so return files map back to the instalment.
      strRemessa &= String.Concat(New Object() {rst2.Fields("codigo_ons").Value, Format(rst.Fields("id_fatura").Value, "000000"), Format(rst.Fields("id_parcela").Value, "00"), rst.Fields("id_sub_parcela").Value}).PadRight(25, " ") 'TAMANHO 25 pos 038 Nº de Controle do certificado (Alfanumérico)
      strRemessa &= "".PadLeft(3, "0") 'TAMANHO 3 pos 063 Código da carteira (Número)
      strRemessa &= "0" 'TAMANHO 1 pos 066 Identificação de Boleto para déb. automático (Número)
      strRemessa &= "".PadLeft(4, "0") 'TAMANHO 4 pos 067 Instruções/Alegações (Alfanumérico)
      ' nosso_numero is stored with its check digit as the twelfth character, as GetNossoNumero
      ' returns it. The first 11 characters go here and the last one goes into the next field.
      strRemessa &= Microsoft.VisualBasic.Left(rst.Fields("nosso_numero").Value, 11) 'TAMANHO 11 pos 071 Nosso Número – sem DV (Alfanumérico)
      strRemessa &= Microsoft.VisualBasic.Right(rst.Fields("nosso_numero").Value, 1) 'TAMANHO 1 pos 082 DV do Nosso Número (Alfanumérico)
      strRemessa &= "".PadLeft(10, "0") 'TAMANHO 10 pos 083 Valor do desconto (Número)
      strRemessa &= "2" 'TAMANHO 1 pos 093 Produto - codigo fixo "2" Sem Emissão de aviso/papeleta (Numérico)
      strRemessa &= "".PadRight(1, " ") 'TAMANHO 1 pos 094 Nº da filial / Sucursal Cliente (Alfanumérico)
      strRemessa &= Space(10) 'TAMANHO 10 pos 095 Observações/Mensagens – Alegações (Alfanumérico)
      strRemessa &= "".PadRight(1, " ") 'TAMANHO 1 pos 105 Banco Bradesco (Alfanumérico)
      strRemessa &= "2" 'TAMANHO 1 pos 106 Código da Moeda 2 - Real (Numérico)
      strRemessa &= Space(2) 'TAMANHO 2 pos 107 Reservado (Alfanumérico)
      strRemessa &= "01"  'TAMANHO 2 pos 109 Código da Instrução/Alegação Constante - ‘01’ (Número)
      strRemessa &= Format(CInt(CStr(rst.Fields("id_fatura").Value) & CStr(rst.Fields("id_parcela").Value) & "1"), "0000000000")  'TAMANHO 10 pos 111 Nº Documento, nota fiscal / Duplicata (Alfanumérico)
      strRemessa &= Format(rst.Fields("data_vencimento").Value, "ddMMyy") 'TAMANHO 6 pos 121 Data de vencimento do título (DDMMAA) (Numérico)
      ' Value in cents, left-padded to 13. For example, 150.25 becomes 0000000015025.
      strRemessa &= CStr(CLng(Math.Round(rst.Fields("valor_parcela").Value * 100))).PadLeft(13, "0") 'TAMANHO 13 pos 127 Valor do título (Numérico)
      strRemessa &= "".PadLeft(3, "0") 'TAMANHO 3 pos 140 Código do Banco (Numérico)
      strRemessa &= "".PadLeft(5, "0") 'TAMANHO 5 pos 143 Agência Cobradora (Alfanumérico)
      strRemessa &= "01" 'TAMANHO 2 pos 148 Espécie do Título NOTA PROMISSORIA 01 (Numérico)
      strRemessa &= "N" 'TAMANHO 1 pos 150 Aceite  N não/S sim (Alfanumérico)
      strRemessa &= Format(rst.Fields("data_emissao").Value, "ddMMyy") 'TAMANHO 6 pos 151 Data da emissão do título (DDMMAA)(Numérico)
      strRemessa &= "".PadLeft(2, "0") 'TAMANHO 2 pos 157 Primeira instrução (Numérico)
      strRemessa &= "".PadLeft(2, "0") 'TAMANHO 2 pos 159 Segunda instrução (Numérico)
      strRemessa &= "".PadLeft(13, "0")  'TAMANHO 13 pos 161 Valor de mora por dia de atraso (Numérico)
      strRemessa &= "".PadLeft(6, "0")  'TAMANHO 6 pos 174 Data limite de concessão de desconto (DDMMAA) (Numérico)
      strRemessa &= "".PadLeft(13, "0")   'TAMANHO 13 pos 180 Valor do desconto a ser concedido (Numérico)
      strRemessa &= "".PadLeft(13, "0")   'TAMANHO 13 pos 193 Valor do IOF a ser recolhido (Numérico)
      strRemessa &= "".PadLeft(13, "0")   'TAMANHO 13 pos 206 Valor do abatimento (Numérico)
      strRemessa &= "02"   'TAMANHO 2 pos 219 Código da inscrição do Pagador (Numérico)
      ' Dots, slash and hyphen are removed so only the digits fill the 14-character field.
      strRemessa &= Replace(Replace(Replace(rst2.Fields("cnpj").Value, ".", ""), "/", ""), "-", "").Trim().PadLeft(14, "0")   'TAMANHO 14 pos 221 Número da inscrição do Pagador (CPF / CNPJ) (Numérico)
      strRemessa &= modPrincipal.RemoveSpecialChar(Microsoft.VisualBasic.Left(rst2.Fields("razao_social").Value.PadRight(40, " "), 40), False, False) 'TAMANHO 40 pos 235 Nome do Pagador (Alfanumérico)
      strRemessa &= modPrincipal.RemoveSpecialChar(Microsoft.VisualBasic.Left(String.Concat(rst2.Fields("endereco").Value, ", ", rst2.Fields("numero").Value, " - ", rst2.Fields("complemento").Value).PadRight(40, " "), 40), False, False) 'TAMANHO 40 pos 275 Endereço do Pagador (Alfanumérico)
      strRemessa &= "".PadRight(12, " ")  'TAMANHO 12 pos 315 FIXO - Branco (Alfanumérico)
      ' A CEP that is empty once the hyphen is removed is written as zeros. Otherwise the raw
      ' value is split, so "12345-678" gives "12345" here and "678" in the suffix.
      strRemessa &= IIf(Replace(rst2.Fields("cep").Value, "-", "") = "", "00000", Microsoft.VisualBasic.Left(rst2.Fields("cep").Value, 5)) 'TAMANHO 5 pos 327 CEP Coincidente com o endereço (Número)
      strRemessa &= IIf(Replace(rst2.Fields("cep").Value, "-", "") = "", "000", Microsoft.VisualBasic.Right(rst2.Fields("cep").Value, 3))  'TAMANHO 3 pos 332 Sufixo do CEP – Coincidente com o endereço (Número)
      strRemessa &= "".PadRight(60, " ") 'TAMANHO 60 pos 335 Sacador/Avalista ou Mensagem (Alfanumérico)
      strRemessa &= Format(lngSequencial, "000000") & vbNewLine 'TAMANHO 6 pos 395 Número Sequencial de Registro (Número)
      lngSequencial += 1
      rst.MoveNext()
      ' rst2 is reused for every instalment, so it is closed each time before the next query opens
      ' it.
      rst2.Close()
    End While

    strRemessa &= "9" 'TAMANHO 1 pos 001 Código do registro constante ‘9’ (Alfanumérico)
    strRemessa &= Space(393) 'TAMANHO 393 pos 002 Branco (Alfanumérico)
    ' The trailer gets no line break after it, so the file ends without a trailing newline.
    strRemessa &= Format(lngSequencial, "000000") 'TAMANHO 6 pos 395 Número Sequencial de Registro de Trailer no Arquivo (Número)

    ' The remittance counter is saved only after the whole file is built, so an exception above
    ' leaves the stored sequence unchanged.
    modPrincipal.SetConfig("boleto.sequencialRemessa", "Número Inteiro", pSeqRemessa, "", "", 0)

    rstEmpresa.Close()

    Return strRemessa

  End Function

  Public Function GetCodigoBarras(pFatorVencimento As String, pValorDocumento As Double, pNossoNumero As String)

    Dim strCodigoBarras As String = ""
    Dim strLivre As String = ""
    Dim strReferenciaBanco As String = ""

    'Bank Digit 3
    strCodigoBarras &= modPrincipal.GetConfig("boleto.numeroBanco", Nothing, False, 0)
    strCodigoBarras &= "9"

    'fator de vencimento (4 dígitos)
    strLivre &= pFatorVencimento

    'value digits
    strLivre &= CStr(CLng(Math.Round(pValorDocumento * 100))).PadLeft(10, "0")

    'agência
    strReferenciaBanco &= CStr(modPrincipal.GetConfig("boleto.cedente.agencia", Nothing, False, 0)).PadLeft(4, "0")

    'carteira
    strReferenciaBanco &= CStr(modPrincipal.GetConfig("boleto.carteira", Nothing, False, 0)).PadLeft(2, "0")

    'nossoNumero (11) - sem dígito
    strReferenciaBanco &= Microsoft.VisualBasic.Left(pNossoNumero, 11)

    'conta corrente
    strReferenciaBanco &= CStr(modPrincipal.GetConfig("boleto.cedente.contaCorrente", Nothing, False, 0)).PadLeft(7, "0")

    'Zero
    strReferenciaBanco &= "0"

    'DV Module11
    Dim dblSoma As Integer = 0
    Dim dblPeso As Integer = 2
    Dim dblResto As Integer = 0
    Dim strDV As String = ""

    ' Module 11 runs over every barcode digit except the check digit itself. Weights go 2 through
    ' 9 starting from the rightmost digit and then repeat.
    For i As Integer = (strCodigoBarras & strLivre & strReferenciaBanco).Length To 1 Step -1
      dblSoma += CInt(Mid(strCodigoBarras & strLivre & strReferenciaBanco, i, 1)) * dblPeso
      If dblPeso < 9 Then
        dblPeso += 1
      Else
        dblPeso = 2
      End If
    Next

    'resto da divisão por 11
    dblResto = (dblSoma Mod 11)

    strDV = CStr(11 - dblResto)

    ' A remainder of 0, 1 or 10 would give a check digit of 11, 10 or 1, so all three cases
    ' produce "1".
    If dblResto = 0 Or _
                dblResto = 1 Or _
                dblResto > 9 Then
      strDV = "1"
    End If

    ' The check digit is inserted after the bank code and currency digit, at position 5.
    Return strCodigoBarras & strDV & strLivre & strReferenciaBanco

  End Function

  Private Function GetDvModulo10(pConteudo As String) As String

    Dim lngParcial As Integer = 0
    Dim lngTotal As Integer = 0
    Dim lngMultiplicador As Integer = 2
    Dim lngSoma As Integer = 0
    Dim strDV As String = ""
    Dim L As Integer

    For L = pConteudo.Length To 1 Step -1

      lngParcial = CInt(Mid(pConteudo, L, 1)) * lngMultiplicador

      ' Products of 10 or more add their two digits together. For example, 7*2=14 counts as 1+4=5.
      If lngParcial >= 10 Then
        lngParcial = CInt(Microsoft.VisualBasic.Left(lngParcial, 1)) + CInt(Microsoft.VisualBasic.Right(lngParcial, 1))
      End If

      lngTotal += lngParcial
      lngParcial = 0

      If lngMultiplicador = 2 Then
        lngMultiplicador = 1
      Else
        lngMultiplicador = 2
      End If

    Next

    lngSoma = 0

    ' The check digit is the distance from the total up to the next multiple of ten. A total of 15
    ' gives 5, and a total of 10 or 0 gives 0.
    Do While lngSoma < lngTotal
      lngSoma += 10
    Loop

    'final
    Return CStr(lngSoma - lngTotal)

  End Function

  ''' <summary>
  ''' The factor counts days from the base date, capped at 9999. From the cut-off date onward it
  ''' restarts at 1000, so the cut-off date itself gives 1000 and the day after gives 1001. Dates
  ''' before the base give negative values.
  ''' </summary>
  Public Function GetFatorVencimento(pDataVencimento As Date) As Integer

    Dim dtInicial As Date = #10/7/1997#
    Dim dtFinal As Date = #2/22/2025#
    Dim lngResto As Integer = DateDiff(DateInterval.Day, dtInicial, pDataVencimento)

    If pDataVencimento < dtFinal Then
      If lngResto < 9999 Then
        Return lngResto
      Else
        Return 9999
      End If

    Else

      Dim lngVencto As Integer = DateDiff(DateInterval.Day, dtFinal, pDataVencimento)
      Return 1000 + lngVencto

    End If

  End Function

  Public Function GetLinhaDigitavel(pNossoNumero As String, pCodigoBarras As String, _
                                    pDvCodigoBarras As String, pFatorVencimento As String, _
                                    pValorDocumento As Double) As String
    'Composição da formatação:
    'BBBMC.CCCCX DDDDD.DDDDDY EEEEE.EEEEEZ K UUUUVVVVVVVVVV

    'B = Código do banco (sempre 3 dígitos)
    'M = Moeda (9= Real)
    'C = Campo livre
    'X = Digito verificador Módulo 10 do Campo 1
    'D = Campo livre
    'Y = Digito verificador Módulo 10 do Campo 2
    'E = Campo livre
    'Z = Digito verificador Módulo 10 do Campo 3
    'K = Digito verificador do Código de Barras
    'U = Valor do Fator de Vencimento
    'V = Valor do Documento (Numérico)

    Dim strLinhaDigitavel1 As String = ""
    Dim strLinhaDigitavel2 As String = ""
    Dim strLinhaDigitavel3 As String = ""
    Dim strLDCodigoBarras As String = ""
    Dim strLDFatorVenctoValor As String = ""

    'banco  campo 1
    strLinhaDigitavel1 &= modPrincipal.GetConfig("boleto.numeroBanco", Nothing, False, 0)

    '  trecho #CCCCX
    strLinhaDigitavel1 &= "9"
    ' Barcode positions 20 to 44 hold the free field, split across the three typeable fields. This
    ' assumes a 44-character barcode.
    strLinhaDigitavel1 &= Mid(pCodigoBarras, 20, 5)

    '  DV Campo 1
    strLinhaDigitavel1 &= GetDvModulo10(strLinhaDigitavel1)
    ' Field 1 is 10 characters and is split 5.5. Fields 2 and 3 are 11 characters and are split
    ' 5.6.
    strLinhaDigitavel1 = Left(strLinhaDigitavel1, 5) & "." & Right(strLinhaDigitavel1, 5)


    'campo 2
    strLinhaDigitavel2 &= Mid(pCodigoBarras, 25, 10)

    '  DV Campo 2
    strLinhaDigitavel2 &= GetDvModulo10(strLinhaDigitavel2)
    strLinhaDigitavel2 = Left(strLinhaDigitavel2, 5) & "." & Right(strLinhaDigitavel2, 6)

    'campo 3
    strLinhaDigitavel3 &= Mid(pCodigoBarras, 35, 10)

    '  DV Campo 3
    strLinhaDigitavel3 &= GetDvModulo10(strLinhaDigitavel3)
    strLinhaDigitavel3 = Left(strLinhaDigitavel3, 5) & "." & Right(strLinhaDigitavel3, 6)

    ' campo 4
    strLDCodigoBarras &= pDvCodigoBarras 'Digito Verificador do Código de Barras!

    ' campo 5 - Fator Vencimento e Valor
    strLDFatorVenctoValor &= pFatorVencimento
    ' Field 5 is rebuilt from the arguments rather than read from the barcode, so it must receive
    ' the same factor and value used for the barcode.
    strLDFatorVenctoValor &= CStr(CLng(Math.Round(pValorDocumento * 100))).PadLeft(10, "0")

    Return strLinhaDigitavel1 & " " & strLinhaDigitavel2 & " " & strLinhaDigitavel3 & " " & strLDCodigoBarras & " " & strLDFatorVenctoValor


  End Function

  ''' <summary>
  ''' The carteira enters the check-digit sum but is left out of the result. Only the 11-digit
  ''' identification and its digit are returned.
  ''' </summary>
  Public Function GetNossoNumero(pCarteira As Integer, pIdentificacao As Long) As String

    Dim pCarteiraStr As String = Format(pCarteira, "00")
    Dim pIdentificacaoStr As String = Format(pIdentificacao, "00000000000")
    Dim strConteudo As String = pCarteiraStr & pIdentificacaoStr
    Dim lngSoma As Integer = 0
    Dim dblPeso As Integer = 2
    Dim dblResto As Integer = 0
    Dim strDV As String = ""

    ' Weights run 2 through 7 from the right and then repeat. For carteira 9 and identification 1,
    ' "0900000000001" sums 1*2 + 9*7 = 65. 65 Mod 11 = 10, so the digit is 1 and the result is
    ' "000000000011".
    For i As Integer = strConteudo.Length To 1 Step -1
      lngSoma += CInt(Mid(strConteudo, i, 1)) * dblPeso
      If dblPeso < 7 Then
        dblPeso += 1
      Else
        dblPeso = 2
      End If
    Next

    dblResto = lngSoma Mod 11

    strDV = CStr(11 - dblResto)

    ' A remainder of 0 gives "0" and a remainder of 1 gives "P". Any other remainder keeps 11
    ' minus the remainder.
    Select Case dblResto
      Case 0
        strDV = "0"
      Case 1
        strDV = "P"
    End Select

    Return pIdentificacaoStr & strDV

  End Function

  Public Function GetCodigoOcorrencia(pCodOcorrencia As String, pCodigoNota As String) As String
    Dim dia As String = Mid(pCodigoNota, 1, 2)
    Dim mes As String = Mid(pCodigoNota, 3, 2)
    Dim hora As String = Mid(pCodigoNota, 5, 2)
    Dim min As String = Mid(pCodigoNota, 7, 2)
    Dim seg As String = Mid(pCodigoNota, 9, 2)
    ' Codes are compared as two-character text, so "2" does not match "02". Unknown codes fall to
    ' the default text.
    Select Case pCodOcorrencia
      Case "02"
        Return "Entrada confirmada"
      Case "03"
        Return "Entrada rejeitada"
      Case "06"
        Return "Liquidação normal"
      Case "09"
        Return "Baixado automat. via arquivo"
      Case "10"
        Return "Baixado conforme instruções da agência"
      Case "11"
        Return "Em ser - arquivo de títulos pendentes"
      Case "12"
        Return "Abatimento concedido"
      Case "13"
        Return "Abatimento cancelado"
      Case "14"
        Return "Vencimento alterado"
      Case "15"
        Return "Liquidação em cartório"
      Case "16"
        Return "Título pago em cheque – vinculado"
      Case "17"
        Return "Liquidação após baixa ou título não registrado"
      Case "18"
        Return "Acerto de depositária"
      Case "19"
        Return "Confirmação receb. inst. de protesto"
      Case "20"
        Return "Confirmação recebimento instrução sustação de protesto"
      Case "21"
        Return "Acerto do Controle do Participante"
      Case "22"
        Return "Título Com Pagamento Cancelado"
      Case "23"
        Return "Entrada do Título em Cartório"
      Case "24"
        Return "Entrada rejeitada por CEP Irregular (verificar motivo posição 319 a 328)"
      Case "25"
        Return "Confirmação Receb. Inst. de Protesto Falimentar (verificar posição 295 a 295)"
      Case "27"
        Return "Baixa Rejeitada (verificar motivo posição 319 a 328)"
      Case "28"
        Return "Débito de tarifas/custas (verificar motivo na posição 319 a 328)"
      Case "29"
        Return "Ocorrências do Sacado"
      Case "30"
        Return "Alteração de Outros Dados Rejeitados (verificar motivo posição 319 a 328)"
      Case "32"
        Return "Instrução Rejeitada (verificar motivo posição 319 a 328)"
      Case "33"
        Return "Confirmação Pedido Alteração Outros Dados"
      Case "34"
        Return "Retirado de Cartório e Manutenção Carteira"
      Case "35"
        Return "Desagendamento do débito automático (verificar motivos posição 319 a 328)"
      Case "40"
        Return "Estorno de pagamento"
      Case "55"
        Return "Sustado judicial"
      Case "68"
        Return "Acerto dos dados do rateio de Crédito (verificar motivo posição de status do registro tipo 3)"
      Case "69"
        Return "Cancelamento dos dados do rateio (verificar motivo posição de status do registro tipo 3)"
      Case Else
        Return "Ocorrência não tratada"
    End Select
  End Function

  Public Function GetIdentificacaoBoleto(pNossoNumero As String) As String

    Dim strSQL As String = ""
    Dim rst As New ADODB.Recordset
    Dim resultado As String = ""

    strSQL = "SELECT c.codigo_ons, p.id_fatura, p.id_parcela, p.id_sub_parcela "
    strSQL &= "FROM " & modPrincipal.strTabelaClientes & " c, faturas f, faturas_det p "
    strSQL &= "WHERE c.codigo_ons = f.codigo_ons "
    strSQL &= "AND f.id_fatura = p.id_fatura "
    ' Backslashes are doubled before quotes so the value stays inside the SQL literal.
    strSQL &= "AND p.nosso_numero = '" & Replace(Replace(pNossoNumero, "\", "\\"), "'", "''") & "' "

    resultado = modDatabase.Consultar(strSQL, rst)

    Try

    ' Only an empty result from Consultar reads the row. "-1" and any other result return an empty
    ' identification.
    If resultado = "" Then

      Return rst.Fields("codigo_ons").Value & _
             Format(rst.Fields("id_fatura").Value, "000000") & _
             Format(rst.Fields("id_parcela").Value, "00") & _
             rst.Fields("id_sub_parcela").Value

    ElseIf resultado = "-1" Then

      Return ""

    Else

      Return ""

    End If

    Finally
      If rst.State = ADODB.ObjectStateEnum.adStateOpen Then rst.Close()
    End Try

  End Function

End Module
