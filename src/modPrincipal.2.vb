' Helper routines for a billing application: list and combo filling, text formatting for CNPJ,
' phone, MAC address and title case, e-mail checking, tax and retention rate lookups, city and
' state code lookups, report header data, accounting field sizes, and boleto rendering to PDF
' through Crystal Reports. Database access goes through Consultar, which fills an ADODB Recordset
' and returns "" on success, "-1" when nothing is found (as the messages shown for that case say),
' or the error text otherwise. Configuration is read through GetConfig, and
' GetCamposContabilizacaoRm writes defaults back with SetConfig. The two boleto routines share the
' same query, report file selection and parameter setup, and differ only in where the PDF goes.
Imports System.Data.OleDb
Imports System.Reflection
Imports System.Runtime.InteropServices
Imports ADODB
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Net.Mail
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Linq

Partial Module modPrincipal

    ''' <summary>
    ''' Colours only the last item, and only when the count is odd, so it must be called right after
    ''' each item is added. Adding three items this way colours indices 0 and 2 with cor_zebra and
    ''' leaves index 1 untouched.
    ''' </summary>
    Public Sub EfeitoZebradoListView(ByRef pListView As ListView)
        If pListView.Items.Count Mod 2 = 1 Then pListView.Items(pListView.Items.Count - 1).BackColor = cor_zebra

    End Sub

    Public Function EmailAddressCheck(ByVal emailAddress As String) As Boolean

        Dim pattern As String = "^([\w-]+\.)*?[\w-]+@[\w-]+\.([\w-]+\.)*?[\w]+$"
        Dim emailAddressMatch As Match = Regex.Match(emailAddress, pattern)
        If emailAddressMatch.Success Then
            EmailAddressCheck = True
        Else
            EmailAddressCheck = False
        End If


    End Function

    Public Sub ExportaBoletoPdf(ByVal pIdFatura As Integer, ByVal pIdParcela As Integer, ByVal pIdSubParcela As Integer, ByVal pCaminhoBoleto As String)

        ' ************************************************************************************************
        ' Função: ExportaBoletoPdf
        ' Objetivo: gerar o boleto em PDF
        ' Parâmetros: id da fatura e id da parcela do boleto
        ' ************************************************************************************************

        Dim strSQL As String = ""
        ' Filled from Consultar; any non-empty value ends the routine without showing a message.
        Dim strErro As String = ""
        Dim rsBoleto As New Recordset
        Dim oReportDocument As ReportDocument = New ReportDocument


        ' cria o SQL
        strSQL &= "SELECT f.codigo_ons, f.mes_fatura, f.ano_fatura, p.nosso_numero, b.* "
        strSQL &= "FROM faturas f, faturas_det p, boletos b "
        strSQL &= "WHERE f.id_fatura = p.id_fatura "
        strSQL &= "AND f.id_fatura = b.id_fatura "
        strSQL &= "AND p.id_parcela = b.id_parcela "
        strSQL &= "AND p.id_sub_parcela = b.id_sub_parcela "
        strSQL &= "AND f.flag_cancelada = 'N' "
        strSQL &= "AND p.valor_pago = 0 "
        ' The filter keeps only invoices that are not cancelled and instalments with valor_pago =
        ' 0, so a paid or cancelled instalment gives no rows and no PDF.
        strSQL &= "AND p.id_fatura = " & pIdFatura & " "
        strSQL &= "AND p.id_parcela = " & pIdParcela & " "

        ' executa e verifica se ocorreu algum erro
        strErro = Consultar(strSQL, rsBoleto)
        If strErro <> "" Then
            If strErro = "-1" Then
                Return
            Else
                Return
            End If
        End If

        ' Names the .rpt file inside the application's Report folder; its name also decides
        ' whether company data is needed.
        Dim ArquivoRelatorio As String = GetConfig("boleto.arquivoRpt", Nothing, False, 0)

        Dim rsEmpresa As New ADODB.Recordset
        'se o arquivo for banco brasil, ele vai obter os dados da empresa
        If LCase(ArquivoRelatorio).Contains("bancobrasil") Or LCase(ArquivoRelatorio).Contains("santander") Then
            Consultar("SELECT * FROM `empresa` ", rsEmpresa)
        End If

        Try
            ' When the file cannot be loaded, a message is shown and the document is disposed
            ' before returning, so no report handle is left open.
            oReportDocument.Load(My.Application.Info.DirectoryPath & "\Report\" & ArquivoRelatorio)
        Catch ex As Exception
            MsgBox("Não foi possível localizar o arquivo `" & ArquivoRelatorio & "`!", MsgBoxStyle.Critical)
            oReportDocument.Dispose()
            Return
        End Try

        oReportDocument.SetDataSource(rsBoleto)

        If LCase(ArquivoRelatorio).Contains("bancobrasil") Or LCase(ArquivoRelatorio).Contains("santander") Then


            ' Builds "endereco, numero - complemento - bairro - cep - cidade - uf" from the
            ' current empresa row. The " - complemento" part is left out when that field is empty.
            oReportDocument.SetParameterValue("EnderecoCedente", (((rsEmpresa.Fields("endereco").Value.ToString & ", ") &
                                          (rsEmpresa.Fields("numero").Value.ToString) & IIf(String.IsNullOrEmpty(rsEmpresa.Fields("complemento").Value.ToString), "", " - " & rsEmpresa.Fields("complemento").Value.ToString)) & " - " &
                                          (rsEmpresa.Fields("bairro").Value.ToString) & " - " &
                                          (rsEmpresa.Fields("cep").Value.ToString) & " - " &
                                          (rsEmpresa.Fields("cidade").Value.ToString) & " - " &
                                          (rsEmpresa.Fields("uf").Value.ToString)))

        End If

        Try
            ' Runs inside Try so that a layout without this parameter, or a failing read, still
            ' exports; the value stored in the report is then used.
            oReportDocument.SetParameterValue("InstrucaoBoleto", GetConfig("boleto.instrucao", Nothing, False, 0))
        Catch ex As Exception
            'passa o valor que já está no banco
        End Try

        ' Puts the cursor on the first row so the file name below is built from that row's fields.
        rsBoleto.MoveFirst()

        ' File name is codigo_ons, two-digit month, year, six-digit id_fatura and id_parcela. For
        ' example codigo_ons 123, mes_fatura 5, id_fatura 42 and id_parcela 1 give 123 + 05 + ano
        ' + 000042 + 1 + .pdf in pCaminhoBoleto.
        oReportDocument.ExportToDisk(CrystalDecisions.[Shared].ExportFormatType.PortableDocFormat, pCaminhoBoleto & "\" & rsBoleto.Fields("codigo_ons").Value & Format(rsBoleto.Fields("mes_fatura").Value, "00") & rsBoleto.Fields("ano_fatura").Value & Format(rsBoleto.Fields("id_fatura").Value, "000000") & rsBoleto.Fields("id_parcela").Value & ".pdf")
        oReportDocument.Dispose()

    End Sub

    ''' <summary>
    ''' Fills the combo with every contract from concessoes. An optional "TODAS" entry goes first,
    ''' and on no rows or an error a message is shown and the combo is left empty.
    ''' </summary>
    Public Sub FillComboConcessoes(ByRef pComboConcessoes As ComboBox, ByVal pAddTodas As Boolean)

        Dim strSQL As String = ""
        Dim strErro As String = ""
        Dim rsConcessoes As New Recordset

        ' limpa o combo
        pComboConcessoes.Items.Clear()

        ' cria o SQL
        strSQL = "SELECT `contrato` "
        strSQL &= "FROM `concessoes` "
        ' Sorts by the last four characters of the contract, then by its first two.
        strSQL &= "ORDER BY RIGHT(`contrato`, 4), LEFT(`contrato`, 2) "

        ' executa e verifica se ocorreu algum erro
        strErro = Consultar(strSQL, rsConcessoes)
        If strErro <> "" Then
            If strErro = "-1" Then
                MsgBox("Não existem concessões cadastradas!", MsgBoxStyle.Exclamation)
                Return
            Else
                MsgBox("Ocorreu um erro ao carregar as concessões cadastradas!" & vbNewLine & vbNewLine & strErro, MsgBoxStyle.Exclamation)
                Return
            End If
        End If

        ' se for para adicionar uma opção com todos como o primeiro item ele adiciona
        If pAddTodas Then pComboConcessoes.Items.Add("TODAS")

        ' exibe as concessões cadastradas
        While Not rsConcessoes.EOF
            pComboConcessoes.Items.Add(rsConcessoes.Fields("contrato").Value.ToString)
            rsConcessoes.MoveNext()
        End While

        ' se pediu para add uma opção para todos então seleciona ela por padrão
        ' caso seja somente uma concessão cadastrada ela já deixa como opção padrão
        If pAddTodas Then
            ' With "TODAS" added it is always at index 0 and becomes the default. Otherwise a
            ' single contract is preselected, and with several nothing is selected so the user
            ' must choose.
            pComboConcessoes.SelectedIndex = 0
        Else
            If pComboConcessoes.Items.Count = 1 Then
                pComboConcessoes.SelectedIndex = 0
            Else
                pComboConcessoes.SelectedIndex = -1
            End If
        End If

    End Sub

    ''' <summary>
    ''' Rewrites text word by word, with words split on spaces and slashes. Words longer than two
    ''' letters get an upper first letter and lower rest; two-letter words go lower case unless the
    ''' second character is a dot; single letters go upper case. "ponte DO rio" becomes "Ponte do
    ''' Rio", and "a. b" becomes "A. B".
    ''' </summary>
    Public Function FirstToUpper(ByVal entrada As String) As String

        ' coloco a primeira letra em maiusculo
        Dim i As Integer
        Dim variavel As String = ""
        Dim saida As String = ""
        Dim separador As String = ""

        Dim tamEntrada As Integer = entrada.Length
        For i = 1 To tamEntrada

            ' Advances the For counter itself to gather one word. Next then skips past the
            ' separator, so each pass of the For handles one word and the character after it.
            Do While Mid(entrada, i, 1) <> " " And Mid(entrada, i, 1) <> "/" And i <= entrada.Length
                variavel = variavel & Mid(entrada, i, 1)
                i += 1
            Loop
            ' Mid past the end returns "", so the last word gets an empty separator.
            separador = Mid(entrada, i, 1)


            If variavel.Length > 0 Then
                ' verificando se é preposição
                If variavel.Length > 2 Then
                    variavel = UCase(Mid(variavel, 1, 1)) & LCase(Mid(variavel, 2))
                ElseIf variavel.Length = 2 Then
                    If Mid(variavel, 2, 1) = "." Then
                        variavel = UCase(variavel)
                    Else
                        variavel = LCase(variavel)
                    End If
                ElseIf variavel.Length = 1 Then
                    variavel = UCase(variavel)
                Else
                    variavel = LCase(variavel)
                End If
            End If

            ' A separator is copied only when it lies before the last position, so a trailing
            ' space or slash is dropped. Repeated separators give empty words and are kept.
            If i < entrada.Length Then
                saida &= variavel & separador
            Else
                saida &= variavel
            End If

            variavel = ""

        Next

        ' retorna o valor
        Return saida

    End Function

    ''' <summary>
    ''' Keeps digits only. Exactly 14 digits are laid out as 12.345.678/0001-99 (from
    ''' 12345678000199); any other length comes back as bare digits.
    ''' </summary>
    Public Function FormatCnpj(ByVal pCnpj As String) As String

        ' retira os caracteres
        pCnpj = GetNumericFromString(pCnpj)

        ' verifica se tem o CNPJ completo
        If pCnpj.Length = 14 Then
            ' formata e retorna o CNPJ
            Return Left(pCnpj, 2) & "." & Mid(pCnpj, 3, 3) & "." & Mid(pCnpj, 6, 3) & "/" & Mid(pCnpj, 9, 4) & "-" & Right(pCnpj, 2)
        Else
            ' retorna sem formatação
            Return pCnpj
        End If

    End Function

    ''' <summary>
    ''' Expects twelve hex characters and puts a colon after every pair, so "001A2B3C4D5E" becomes
    ''' "00:1A:2B:3C:4D:5E". Shorter input leaves empty groups between the colons.
    ''' </summary>
    Private Function FormatMacAddress(ByVal pMacAddress As String) As String

        ' retorna o mac address formatado
        Return Mid(pMacAddress, 1, 2) & ":" & Mid(pMacAddress, 3, 2) & ":" & Mid(pMacAddress, 5, 2) & ":" & Mid(pMacAddress, 7, 2) & ":" & Mid(pMacAddress, 9, 2) & ":" & Mid(pMacAddress, 11, 2)

    End Function

    ''' <summary>
    ''' Keeps digits, removes leading zeros, then formats by length. 8 or 9 digits are local
    ''' numbers, prefixed with pDddPadrao unless it is "". 10 or 11 digits take the first two as
    ''' area code. Any other length returns the bare digits.
    ''' </summary>
    Public Function FormatTelefone(ByVal pTelefone As String, Optional ByVal pDddPadrao As String = "00") As String

        ' retira os caracteres
        pTelefone = GetNumericFromString(pTelefone)

        ' verifica se o telefone está vazio
        If String.IsNullOrEmpty(pTelefone) Then Return ""

        'remove os "0" do inicio da string/telefone
        While Left(pTelefone, 1) = "0"
            ' Drops trunk zeros, so "011 98765-4321" becomes 11987654321, 11 digits, and formats
            ' as "(11) 98765-4321".
            pTelefone = Mid(pTelefone, 2)
        End While

        ' faz a verificação do tamanho do telefone para saber se exibe ou não o ddd
        Select Case pTelefone.Length
            Case 8
                ' verifica se deve exibir o DDD padrão
                If pDddPadrao = "" Then
                    Return Left(pTelefone, 4) & "-" & Right(pTelefone, 4)
                Else
                    ' pDddPadrao must be numeric for Convert.ToInt16. Format pads it to two
                    ' digits, so "1" shows as "(01)".
                    Return "(" & Format(Convert.ToInt16(pDddPadrao), "00") & ") " & Left(pTelefone, 4) & "-" & Right(pTelefone, 4)
                End If

            Case 9
                ' verifica se deve exibir o DDD padrão
                If pDddPadrao = "" Then
                    Return Left(pTelefone, 5) & "-" & Right(pTelefone, 4)
                Else
                    Return "(" & Format(Convert.ToInt16(pDddPadrao), "00") & ") " & Left(pTelefone, 5) & "-" & Right(pTelefone, 4)
                End If

            Case 10
                Return "(" & Format(Convert.ToInt16(Left(pTelefone, 2)), "00") & ") " & Mid(pTelefone, 3, 4) & "-" & Right(pTelefone, 4)

            Case 11
                Return "(" & Format(Convert.ToInt16(Left(pTelefone, 2)), "00") & ") " & Mid(pTelefone, 3, 5) & "-" & Right(pTelefone, 4)

            Case Else
                Return pTelefone

        End Select

    End Function


    ''' <summary>
    ''' Reads the rate for pTipo from aliquotas_pis_cofins. When the aliquotasFixas setting is true
    ''' the month filter is skipped and the first row for the type is used. No row and query errors
    ''' both return 0.
    ''' </summary>
    Public Function GetAliquotaPisCofins(ByVal pTipo As String, ByVal pMesAno As String) As Double

        Dim strSQL As String = ""
        Dim strErro As String = ""
        Dim rsAliquota As New Recordset

        ' cria o SQL
        strSQL = "SELECT `aliquota` "
        strSQL &= "FROM `aliquotas_pis_cofins` "
        strSQL &= "WHERE `tipo` = '" & SetStringMySql(pTipo) & "' "
        ' Not applies to the value GetConfig returns, so that value must convert to Boolean.
        If Not GetConfig("fatura.pisCofins.aliquotasFixas", Nothing, False, 0) Then strSQL &= "AND `mesano` = '" & SetStringMySql(pMesAno) & "' "

        ' executa e verifica se ocorreu algum erro
        strErro = Consultar(strSQL, rsAliquota)
        If strErro <> "" Then
            If strErro = "-1" Then
                Return 0
            Else
                Return 0
            End If
        End If

        ' retorna o resultado
        Return rsAliquota.Fields("aliquota").Value

    End Function

    ''' <summary>
    ''' Rate comes from the client table named in strTabelaClientes. Any Consultar error, including
    ''' no row for the code, returns 0.
    ''' </summary>
    Public Function GetAliquotaRetencaoCliente(ByVal pCodigoOns As Integer) As Double

        Dim strSQL As String = ""
        Dim strErro As String = ""
        Dim rsAliquota As New Recordset

        ' cria o SQL
        strSQL = "SELECT `aliquota_retencao` "
        strSQL &= "FROM " & strTabelaClientes & " "
        strSQL &= "WHERE `codigo_ons` = " & pCodigoOns & " "

        ' executa e verifica se ocorreu algum erro
        strErro = Consultar(strSQL, rsAliquota)
        If strErro <> "" Then
            Return 0
        End If

        ' retorna o resultado
        Return rsAliquota.Fields("aliquota_retencao").Value

    End Function
 
    ''' <summary>
    ''' Same query and month rule as GetAliquotaPisCofins, but no row returns -1 and other errors
    ''' return 0, so callers can tell a missing rate from a failed query.
    ''' </summary>
    Public Function GetAliquotaRgrTfsee(ByVal pTipo As String, ByVal pMesAno As String) As Double

        Dim strSQL As String = ""
        Dim strErro As String = ""
        Dim rsAliquota As New Recordset

        ' cria o SQL
        strSQL = "SELECT `aliquota` "
        strSQL &= "FROM `aliquotas_pis_cofins` "
        strSQL &= "WHERE `tipo` = '" & SetStringMySql(pTipo) & "' "
        If Not GetConfig("fatura.pisCofins.aliquotasFixas", Nothing, False, 0) Then strSQL &= "AND `mesano` = '" & SetStringMySql(pMesAno) & "' "

        ' executa e verifica se ocorreu algum erro
        strErro = Consultar(strSQL, rsAliquota)
        If strErro <> "" Then
            If strErro = "-1" Then
                Return -1
            Else
                Return 0
            End If
        End If

        ' retorna o resultado
        Return rsAliquota.Fields("aliquota").Value

    End Function

    ''' <summary>
    ''' Renders the same boleto as ExportaBoletoPdf but returns the PDF as a Stream. Any failure
    ''' returns Nothing, and the caller owns and must close the returned stream.
    ''' </summary>
    Public Function GetBoletoStream(ByVal pIdFatura As Integer, ByVal pIdParcela As Integer, ByVal pIdSubParcela As Integer) As Stream

        ' ************************************************************************************************
        ' Função: GetBoletoStream
        ' Objetivo: obter o stream do boleto solicitado
        ' Parâmetros: id da fatura, id da parcela e id da sub-parcela da fatura
        ' ************************************************************************************************

        Dim strSQL As String = ""
        Dim strErro As String = ""
        Dim rsBoleto As New Recordset
        Dim oReportDocument As ReportDocument = New ReportDocument

        ' cria o SQL
        strSQL = "SELECT p.nosso_numero, b.* "
        strSQL &= "FROM faturas f, faturas_det p, boletos b "
        strSQL &= "WHERE f.id_fatura = p.id_fatura "
        strSQL &= "AND f.id_fatura = b.id_fatura "
        strSQL &= "AND p.id_parcela = b.id_parcela "
        strSQL &= "AND p.id_sub_parcela = b.id_sub_parcela "
        strSQL &= "AND f.flag_cancelada = 'N' "
        strSQL &= "AND p.valor_pago = 0 "
        strSQL &= "AND p.id_fatura = " & pIdFatura & " "
        strSQL &= "AND p.id_parcela = " & pIdParcela & " "

        ' executa e verifica se ocorreu algum erro
        strErro = Consultar(strSQL, rsBoleto)
        If strErro <> "" Then
            ' Unlike ExportaBoletoPdf, both "no rows" and query errors return Nothing here.
            Return Nothing
        End If

        Dim ArquivoRelatorio As String = GetConfig("boleto.arquivoRpt", Nothing, False, 0)

        Dim rsEmpresa As New Recordset
        'se o arquivo for banco brasil, ele vai obter os dados da empresa
        If LCase(ArquivoRelatorio).Contains("bancobrasil") Or LCase(ArquivoRelatorio).Contains("santander") Then
            Consultar("SELECT * FROM `empresa` ", rsEmpresa)
        End If

        'tenta abrir o arquivo
        Try
            oReportDocument.Load(My.Application.Info.DirectoryPath & "\Report\" & ArquivoRelatorio)
        Catch ex As Exception
            MsgBox("Não foi possível localizar o arquivo `" & ArquivoRelatorio & "`!", MsgBoxStyle.Critical)
            oReportDocument.Dispose()
            Return Nothing
        End Try

        oReportDocument.SetDataSource(rsBoleto)

        If LCase(ArquivoRelatorio).Contains("bancobrasil") Or LCase(ArquivoRelatorio).Contains("santander") Then

            ' Same issuer address layout as in ExportaBoletoPdf; it needs the empresa row loaded
            ' above.
            oReportDocument.SetParameterValue("EnderecoCedente", (((rsEmpresa.Fields("endereco").Value.ToString & ", ") & _
                                          (rsEmpresa.Fields("numero").Value.ToString) & IIf(String.IsNullOrEmpty(rsEmpresa.Fields("complemento").Value.ToString), "", " - " & rsEmpresa.Fields("complemento").Value.ToString)) & " - " & _
                                          (rsEmpresa.Fields("bairro").Value.ToString) & " - " & _
                                          (rsEmpresa.Fields("cep").Value.ToString) & " - " & _
                                          (rsEmpresa.Fields("cidade").Value.ToString) & " - " & _
                                          (rsEmpresa.Fields("uf").Value.ToString)))

        End If

        Try
            oReportDocument.SetParameterValue("InstrucaoBoleto", GetConfig("boleto.instrucao", Nothing, False, 0))
        Catch ex As Exception
            'passa o valor que já está no banco
        End Try


        ' retorna o boleto em PDF
        GetBoletoStream = oReportDocument.ExportToStream(CrystalDecisions.[Shared].ExportFormatType.PortableDocFormat)
        ' The export stream was taken before this call, so disposing the report does not dispose
        ' the returned stream.
        oReportDocument.Dispose()

    End Function

    ''' <summary>
    ''' Returns the empresa rows with two extra constant columns, titulo_relatorio and
    ''' subtitulo_relatorio, for use as a report header source. Both texts pass through
    ''' SetStringMySql before going into the SQL.
    ''' </summary>
    Public Function GetCabecalhoRelatorio(ByVal strTituloRelatorio As String, ByVal strSubTituloRelatorio As String) As Recordset

        Dim strErro As String = ""
        Dim rsEmpresa As New Recordset

        ' adiciona o titulo e subtitulo da tela
        strErro = Consultar("SELECT *, '" & SetStringMySql(strTituloRelatorio) & "' AS `titulo_relatorio`, '" & SetStringMySql(strSubTituloRelatorio) & "' AS `subtitulo_relatorio` FROM `empresa` ", rsEmpresa)
        If strErro <> "" Then
            ' No company row returns Nothing without a message; other errors show one and also
            ' return Nothing.
            If strErro = "-1" Then
                Return Nothing
            Else
                MsgBox("Ocorreu um erro ao consultar os dados do cabeçalho do relatório!" & vbNewLine & vbNewLine & strErro, MsgBoxStyle.Exclamation)
                Return Nothing
            End If
        End If

        ' retorna o resultado
        Return rsEmpresa

    End Function


    ''' <summary>
    ''' Fills each ByRef argument from configuration. When a size setting is empty, the default is
    ''' used and saved with SetConfig, so later calls find it stored. Sizes are returned as strings,
    ''' such as "40" for the account field.
    ''' </summary>
    Public Sub GetCamposContabilizacaoRm(ByRef pTamanhoConta As String, ByRef pTamanhoCentroCusto As String, ByRef pTamanhoCodigoFilial As String, ByRef pTamanhoComplementoHistorico As String, ByRef pTamanhoCodigoLoteOrigem As String, ByRef pTamanhoNumeroDocumento As String, ByRef pAnoQuatroDigitos As Boolean)

        pTamanhoConta = GetConfig("contabilizacao.rm.tamanhoCampoConta", Nothing, False, 0)
        If pTamanhoConta = "" Then
            pTamanhoConta = "40"
            SetConfig("contabilizacao.rm.tamanhoCampoConta", "Número Inteiro", pTamanhoConta, pTamanhoConta, "Define o tamanho do campo Conta Contábil.", 1)
        End If

        pTamanhoCentroCusto = GetConfig("contabilizacao.rm.tamanhoCampoCentroCusto", Nothing, False, 0)
        If pTamanhoCentroCusto = "" Then
            pTamanhoCentroCusto = "25"
            SetConfig("contabilizacao.rm.tamanhoCampoCentroCusto", "Número Inteiro", pTamanhoCentroCusto, pTamanhoCentroCusto, "Define o tamanho do campo Centro de Custo.", 1)
        End If

        pTamanhoCodigoFilial = GetConfig("contabilizacao.rm.TamanhoCampoCodigoFilial", Nothing, False, 0)
        If pTamanhoCodigoFilial = "" Then
            pTamanhoCodigoFilial = "3"
            SetConfig("contabilizacao.rm.tamanhoCampoCodigoFilial", "Número Inteiro", pTamanhoCodigoFilial, pTamanhoCodigoFilial, "Define o tamanho do campo Código da Filial.", 1)
        End If

        pTamanhoComplementoHistorico = GetConfig("contabilizacao.rm.TamanhoCampoComplementoHistorico", Nothing, False, 0)
        If pTamanhoComplementoHistorico = "" Then
            pTamanhoComplementoHistorico = "250"
            SetConfig("contabilizacao.rm.tamanhoCampoComplementoHistorico", "Número Inteiro", pTamanhoComplementoHistorico, pTamanhoComplementoHistorico, "Define o tamanho do campo Complemento de Histórico.", 1)
        End If

        pTamanhoCodigoLoteOrigem = GetConfig("contabilizacao.rm.TamanhoCampoCodigoLoteOrigem", Nothing, False, 0)
        If pTamanhoCodigoLoteOrigem = "" Then
            pTamanhoCodigoLoteOrigem = "6"
            SetConfig("contabilizacao.rm.tamanhoCampoCodigoLoteOrigem", "Número Inteiro", pTamanhoCodigoLoteOrigem, pTamanhoCodigoLoteOrigem, "Define o tamanho do campo Código do Lote de Origem.", 1)
        End If

        pTamanhoNumeroDocumento = GetConfig("contabilizacao.rm.tamanhoCampoNumeroDocumento", Nothing, False, 0)
        If pTamanhoNumeroDocumento = "" Then
            pTamanhoNumeroDocumento = "8"
            SetConfig("contabilizacao.rm.tamanhoCampoNumeroDocumento", "Número Inteiro", pTamanhoNumeroDocumento, pTamanhoNumeroDocumento, "Define o tamanho do campo Número do Documento.", 1)
        End If

        ' Converting the setting to Boolean throws when it is missing or unreadable. The Catch
        ' then uses True and stores it.
        Try
            pAnoQuatroDigitos = GetConfig("contabilizacao.rm.anoQuatroDigitos", Nothing, False, 0)
        Catch ex As Exception
            pAnoQuatroDigitos = True
            SetConfig("contabilizacao.rm.anoQuatroDigitos", "Boolean", True, True, "Define a quantidade de dígitos para o ano nos campos de data.", 1)
        End Try

    End Sub

    ''' <summary>
    ''' Returns cod_municipio for a city and state matched with LIKE on trimmed, escaped text. On
    ''' failure the returned string is Consultar's error ("-1" when not found), or " " when the
    ''' query throws.
    ''' </summary>
    Public Function GetCodMunicipio(ByVal strMunicipio As String, ByVal strUf As String) As String

        Dim strSQL As String = ""
        Dim strErro As String
        Dim rsMunicipio As New Recordset

        ' cria o SQL
        Try
            strSQL = "SELECT `cod_municipio` "
            strSQL &= "FROM `cod_uf_municipio` "
            strSQL &= "WHERE `nome_municipio` LIKE('" & SetStringMySql(strMunicipio).Trim & "') "
            strSQL &= "AND `uf` LIKE ('" & SetStringMySql(strUf).Trim & "') "

            ' executa e verifica se ocorreu algum erro
            strErro = Consultar(strSQL, rsMunicipio)
        Catch ex As Exception

            ' A single space marks an exception, so the check below returns it rather than reading
            ' an empty recordset.
            strErro = " "

        End Try

        If strErro <> "" Then
            Return strErro
        End If

        ' retorna o resultado
        Return rsMunicipio.Fields("cod_municipio").Value

    End Function

    ''' <summary>
    ''' Returns the state code matched by LIKE on the trimmed abbreviation. DISTINCT reduces the
    ''' city rows to one code per state, and the first row is read. On failure the string is
    ''' Consultar's error instead of a code.
    ''' </summary>
    Public Function GetCodUf(ByVal strUf As String) As String

        Dim strSQL As String = ""
        Dim strErro As String = ""
        Dim rsMunicipio As New Recordset

        ' cria o SQL
        strSQL = "SELECT DISTINCT(`cod_uf`) "
        strSQL &= "FROM `cod_uf_municipio` "
        strSQL &= "WHERE `uf` LIKE ('" & SetStringMySql(strUf).Trim & "') "

        ' executa e verifica se ocorreu algum erro
        strErro = Consultar(strSQL, rsMunicipio)
        If strErro <> "" Then
            Return strErro
        End If

        ' retorna o resultado
        Return rsMunicipio.Fields("cod_uf").Value

    End Function

End Module
