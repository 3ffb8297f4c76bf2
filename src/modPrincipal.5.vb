Imports System.Data.OleDb
Imports System.IO
Imports System.Security.Cryptography
Imports ADODB
Imports System.Net.NetworkInformation
Imports System.Net.Mail
Imports System.Web
Imports System.Reflection
Imports System.Runtime.InteropServices
Imports System.Windows.Forms.ComponentModel
Imports GemBox.Spreadsheet

Partial Module modPrincipal

#Region "Declarações"

    ''' <summary>
    ''' Collects every network adapter that is up and reports a non-empty physical address, wrapping
    ''' each formatted address in brackets followed by a space. Two such adapters give "[a] [b] "
    ''' with a trailing space, and none gives "".
    ''' </summary>
    Public Function GetMacAddress() As String
        Dim fisicAddress As String = ""

        For Each adaptador As NetworkInterface In NetworkInterface.GetAllNetworkInterfaces()
            If adaptador.OperationalStatus = OperationalStatus.Up And adaptador.GetPhysicalAddress().ToString() <> "" Then
                fisicAddress &= "[" & FormatMacAddress(adaptador.GetPhysicalAddress().ToString()) & "] "
            End If
        Next

        Return fisicAddress
    End Function

    ''' <summary>
    ''' Writes one audit row: the current user's id and login, the machine name, the MAC list from
    ''' GetMacAddress, the given description and the local time. It uses MySQL's INSERT ... SET form
    ''' and hands the statement to Executar.
    ''' </summary>
    Public Sub GravaRastreamento(descricao As String)
        Dim sql As String = ""

        sql = "INSERT INTO `rastreamento` SET "
        sql &= "`cod_usuario` = " & usuario.id & ", "
        ' Backslashes and single quotes in the login are doubled so the text stays inside its
        ' quoted literal. The description on the next lines gets the same treatment.
        sql &= "`login_usuario` = '" & Replace(Replace(usuario.login, "\", "\\"), "'", "''") & "', "
        sql &= "`nome_computador` = '" & My.Computer.Name & "', "
        sql &= "`mac_address` = '" & GetMacAddress() & "', "
        sql &= "`descricao` = '" & Replace(Replace(descricao, "\", "\\"), "'", "''") & "', "
        ' The 24-hour yyyy-MM-dd HH:mm:ss layout is the literal form a MySQL DATETIME column
        ' accepts. The time is the local clock of this machine.
        sql &= "`data` = '" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "' "
        Executar(sql, 0)
    End Sub

#End Region

#Region "Mensagens de CCI e CCT"

    ''' <summary>
    ''' Reads the stored CCT invoice message for one client. A Consultar result of "" means the
    ''' first returned row is used. "-1" gives "" silently, and any other text is shown to the user
    ''' and also gives "". The CCI and AVULSA readers below follow the same pattern.
    ''' </summary>
    Private Function GetHistoricoCctCliente(pCodigoOns As Integer) As String
        Dim sql As String = ""
        Dim rst As New Recordset
        Dim erro As String = ""

        sql = "SELECT `mensagem` "
        sql &= "FROM `mensagens_cct` "
        sql &= "WHERE `codigo_ons` = " & pCodigoOns & " "
        erro = Consultar(sql, rst)

        Select Case erro
            Case ""
                ' Concatenating with "" turns a NULL column (DBNull) into an empty string instead
                ' of failing the conversion to String.
                Return rst.Fields("mensagem").Value & ""
            Case "-1"
                Return ""
            Case Else
                MsgBox("Ocorreu um erro ao consultar a mensagem da fatura de CCT para o cliente " & pCodigoOns & "!" & vbCrLf & vbCrLf & erro, MsgBoxStyle.Exclamation)
                Return ""
        End Select
    End Function

    Private Function GetHistoricoCciCliente(pCodigoOns As Integer) As String
        Dim sql As String = ""
        Dim rst As New Recordset
        Dim erro As String = ""

        sql = "SELECT `mensagem` "
        sql &= "FROM `mensagens_cci` "
        sql &= "WHERE `codigo_ons` = " & pCodigoOns & " "
        erro = Consultar(sql, rst)

        Select Case erro
            Case ""
                Return rst.Fields("mensagem").Value & ""
            Case "-1"
                Return ""
            Case Else
                MsgBox("Ocorreu um erro ao consultar a mensagem da fatura de CCI para o cliente " & pCodigoOns & "!" & vbCrLf & vbCrLf & erro, MsgBoxStyle.Exclamation)
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' When pCodigoFatura is left at 0, there is no invoice filter. With several messages for the
    ''' client, whichever row comes first is returned, because the query has no ORDER BY.
    ''' </summary>
    Private Function GetHistoricoAvulsaCliente(pCodigoOns As Integer, Optional pCodigoFatura As Integer = 0) As String
        Dim sql As String = ""
        Dim rst As New Recordset
        Dim erro As String = ""

        sql = "SELECT `mensagem` "
        sql &= "FROM `mensagens_avulsa` "
        sql &= "WHERE `codigo_ons` = " & pCodigoOns & " "
        If pCodigoFatura <> 0 Then sql &= "AND `id_fatura` = " & pCodigoFatura & " "
        erro = Consultar(sql, rst)

        Select Case erro
            Case ""
                Return rst.Fields("mensagem").Value & ""
            Case "-1"
                Return ""
            Case Else
                MsgBox("Ocorreu um erro ao consultar a mensagem da fatura de AVULSA para o cliente " & pCodigoOns & "!" & vbCrLf & vbCrLf & erro, MsgBoxStyle.Exclamation)
                Return ""
        End Select
    End Function

#End Region

#Region "Rotina de genéricos"

    ''' <summary>
    ''' FileInfo.Length throws when the file does not exist, so a missing path raises an exception
    ''' rather than returning 0.
    ''' </summary>
    Public Function GetFileSize(pCaminhoArquivo As String) As Long
        Dim arquivo As New FileInfo(pCaminhoArquivo)
        Dim tamanho As Long = arquivo.Length
        Return tamanho
    End Function

    ''' <summary>
    ''' Spells a currency amount in Portuguese words by splitting it into whole reais and cents. For
    ''' example, 250 becomes GetInteger(250) = "Duzentos e Cinquenta " plus "Reais". The trailing
    ''' space that GetInteger leaves supplies the gap before "Reais". Any exception yields "".
    ''' </summary>
    Public Function GetNumeroPorExtenso(ByVal pNumero As Double) As String

        Try
            If pNumero = 0 Then Return "Zero Reais"

            ' Cents are the fractional part times 100, rounded to even. Rounding absorbs binary
            ' error, so 0.29 gives 28.999… and then 29. The next line keeps only the whole part.
            Dim CENTAVOS As Integer = CInt(Math.Round((pNumero - Int(pNumero)) * 100, MidpointRounding.ToEven))
            pNumero = Int(pNumero)

            'Caso tenhaa centavos, efetua o cálculo
            If CENTAVOS > 0 Then
                ' One real takes the singular "Real". An amount under one real is spelled with
                ' cents only, since GetInteger(0) would add nothing.
                If pNumero = 1 Then
                    Return "Um Real e " & GetDecimal(CENTAVOS) & "centavos"
                ElseIf pNumero = 0 Then
                    Return GetDecimal(CENTAVOS) & "centavos"
                Else
                    Return GetInteger(pNumero) & "Reais e " & GetDecimal(CENTAVOS) & "centavos"
                End If
            Else
                If pNumero = 1 Then
                    Return "Um Real"
                Else
                    Return GetInteger(pNumero) & "Reais"
                End If
            End If
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Recursively spells a whole number. Each branch writes the word for the leading group and
    ''' recurses on the remainder, and every word ends with a space. For example, 1234 gives "Mil, "
    ''' + GetInteger(234) = "Mil, Duzentos e Trinta e Quatro ". Exceptions yield "".
    ''' </summary>
    Private Function GetInteger(ByVal pNumero As Double) As String

        Try
            pNumero = Int(pNumero)

            ' The value is already whole after Int, so the Double matches the integer ranges below
            ' exactly. Negative values are handled first by recursing on the absolute value.
            Select Case pNumero
                Case Is < 0 'NEGATIVO
                    Return "-" & GetInteger(-pNumero)

                Case 0 'ZERO
                    Return ""

                Case 1 To 19 'UM AO DEZENOVE
                    ' The array is zero-based, so 1 maps to index 0 ("Um") and 19 to index 18.
                    Return {"Um", "Dois", "Três", "Quatro", "Cinco", "Seis", "Sete", "Oito", "Nove", "Dez", "Onze", "Doze", "Treze", "Quatorze", "Quinze", "Dezesseis", "Dezessete", "Dezoito", "Dezenove"}(pNumero - 1) & " "

                Case 20 To 99 'VINTE A NOVENTA
                    Dim Descrição As String() = "Vinte Trinta Quarenta Cinquenta Sessenta Setenta Oitenta Noventa".Split(" ")
                    ' Integer division picks the tens word, so 47 gives 47 \ 10 - 2 = 2
                    ' ("Quarenta"), and a non-zero unit is appended after " e ", giving "Quarenta
                    ' e Sete ".
                    If pNumero Mod 10 = 0 Then Return Descrição(pNumero \ 10 - 2) & " " Else Return Descrição(pNumero \ 10 - 2) & " e " & GetInteger(pNumero Mod 10)

                Case 100 'CEM EXCATO
                    ' Exactly 100 is "Cem". From 101 on, the form is "Cento", so 105 gives "Cento
                    ' e Cinco ".
                    Return "Cem "

                Case 101 To 999 'CENTO A NOVECENTOS E NOVENTA E NOVE
                    Dim Descrição As String() = "Cento Duzentos Trezentos Quatrocentos Quinhentos Seiscentos Setecentos Oitocentos Novecentos".Split(" ")
                    ' 305 gives 305 \ 100 - 1 = 2 ("Trezentos") followed by " e " and
                    ' GetInteger(5).
                    If pNumero Mod 100 = 0 Then Return Descrição(pNumero \ 100 - 1) & " " Else Return Descrição(pNumero \ 100 - 1) & " e " & GetInteger(pNumero Mod 100)

                Case 1000 To 1999 'UM MIL AO UM MIL E NOVECENTOS E NOVENTA E NOVE
                    Select Case (pNumero Mod 1000)
                        Case 0
                            Return "Mil "
                        ' A remainder up to 100 is joined with " e ", and a larger one with a
                        ' comma. So 1050 gives "Mil e Cinquenta ", and 1234 gives "Mil,
                        ' Duzentos…".
                        Case Is <= 100
                            Return "Mil e " & GetInteger(pNumero Mod 1000)
                        Case Else
                            Return "Mil, " & GetInteger(pNumero Mod 1000)
                    End Select

                Case 2000 To 999999 'DOIS MIL AOS NOVECENTOS E NOVENTA E NOVE MIL E NOVENTA E NOVE
                    Select Case (pNumero Mod 1000)
                        Case 0
                            ' 2050 gives GetInteger(2) = "Dois " + "Mil e " + "Cinquenta ".
                            Return GetInteger(pNumero \ 1000) & "Mil "
                        Case Is <= 100
                            Return GetInteger(pNumero \ 1000) & "Mil e " & GetInteger(pNumero Mod 1000)
                        Case Else
                            Return GetInteger(pNumero \ 1000) & "Mil, " & GetInteger(pNumero Mod 1000)
                    End Select

                Case 1000000 To 1999999 'UM MILHÃO AO UM MILHÃO MILHÃO E NOVECENTOS E NOVENTA E NOVE MIL E NOVECENTOS E NOVENTA E NOVE
                    Select Case (pNumero Mod 1000000)
                        Case 0
                            ' An exact million ends in "de " so the currency word reads "Um Milhão
                            ' de Reais". Exact billions below do the same.
                            Return "Um Milhão de "
                        Case Is <= 100
                            Return GetInteger(pNumero \ 1000000) & "Milhão e " & GetInteger(pNumero Mod 1000000)
                        Case Else
                            Return GetInteger(pNumero \ 1000000) & "Milhão, " & GetInteger(pNumero Mod 1000000)
                    End Select

                Case 2000000 To 999999999 'DOIS MILHÕES AOS NOVECENTOS E NOVENTA E NOVE MILHÕES NOVECENTOS E NOVENTA E NOVE MIL E NOVECENTOS E NOVENTA E NOVE
                    Select Case (pNumero Mod 1000000)
                        Case 0
                            Return GetInteger(pNumero \ 1000000) & "Milhões de "
                        Case Is <= 100
                            Return GetInteger(pNumero \ 1000000) & "Milhões e " & GetInteger(pNumero Mod 1000000)
                        Case Else
                            Return GetInteger(pNumero \ 1000000) & "Milhões, " & GetInteger(pNumero Mod 1000000)
                    End Select

                Case 1000000000 To 1999999999 'UM BILHÃO AO UM BILHÃO NOVECENTOS E NOVENTA E NOVE MILHÕES NOVECENTOS E NOVENTA E NOVE MIL E NOVECENTOS E NOVENTA E NOVE
                    Select Case (pNumero Mod 1000000000)
                        Case 0
                            Return "Um Bilhão de "
                        Case Is <= 100
                            Return GetInteger(pNumero \ 1000000000) & "Bilhão e " & GetInteger(pNumero Mod 1000000000)
                        Case Else
                            Return GetInteger(pNumero \ 1000000000) & "Bilhão, " & GetInteger(pNumero Mod 1000000000)
                    End Select

                ' Every value of two billion or more falls here. The count of billions is itself
                ' spelled recursively.
                Case Else 'DOIS BILHÕES EM DIANTE
                    Select Case (pNumero Mod 1000000000)
                        Case 0
                            Return GetInteger(pNumero \ 1000000000) & "Bilhões de "
                        Case Is <= 100
                            Return GetInteger(pNumero \ 1000000000) & "Bilhões e " & GetInteger(pNumero Mod 1000000000)
                        Case Else
                            Return GetInteger(pNumero \ 1000000000) & "Bilhões, " & GetInteger(pNumero Mod 1000000000)
                    End Select
            End Select

        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Returns the invoice logo either as an inline base64 data URI or as the configured location.
    ''' The logo is first copied from the configured location as a file path. If that throws (for a
    ''' URL, or when the temporary file already exists, since File.Copy does not overwrite), it is
    ''' downloaded instead through the registry proxy settings.
    ''' </summary>
    Public Function GetLogotipoFatura() As String
        Dim logotipo As String

        Try
            File.Copy(GetConfig("fatura.urlLogotipo", Nothing, False, 0), My.Application.Info.DirectoryPath & "\qwerty.uio")
        Catch ex As Exception
            DownloadFile(GetConfig("fatura.urlLogotipo", Nothing, False, 0), My.Application.Info.DirectoryPath & "\qwerty.uio", Nothing, Nothing, Nothing, GetProxyStatus(), GetProxyHost() & ":" & GetProxyPort(), GetProxyUser(), GetProxyPass())
        End Try

        ' The temporary copy is encoded and deleted on every call, even when the embed option is
        ' off and the encoded text is not used.
        logotipo = modBase64.EncodeFile(My.Application.Info.DirectoryPath & "\qwerty.uio")
        File.Delete(My.Application.Info.DirectoryPath & "\qwerty.uio")

        If GetConfig("sistema.email.embedLogoEmpresa", Nothing, False, 0) Then
            ' The prefix always declares image/gif, whatever format the fetched file has.
            Return "data:image/gif;base64," & logotipo
        Else
            Return GetConfig("fatura.urlLogotipo", Nothing, False, 0)
        End If
    End Function

    ''' <summary>
    ''' Any lookup result other than "" (including "-1") returns "" without a message.
    ''' </summary>
    Public Function GetRazaoSocialCliente(pCodigoOns As Integer) As String
        Dim sql As String = "SELECT `razao_social` FROM " & strTabelaClientes & " WHERE `codigo_ons` = " & pCodigoOns & " "
        Dim rst As New Recordset
        Dim erro As String = ""

        erro = Consultar(sql, rst)

        Select Case erro
            Case ""
                Return rst.Fields("razao_social").Value
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' On failure this returns readable placeholder text instead of "", so callers cannot detect a
    ''' missing client by checking for an empty result.
    ''' </summary>
    Public Function GetSiglaCliente(pCodigoOns As Integer) As String
        Dim sql As String = "SELECT `sigla` FROM " & strTabelaClientes & " WHERE `codigo_ons` = " & pCodigoOns & " "
        Dim rst As New Recordset
        Dim erro As String = ""

        erro = Consultar(sql, rst)

        Select Case erro
            Case ""
                Return rst.Fields("sigla").Value
            Case Else
                Return "CLIENTE NÃO LOCALIZADO!"
        End Select
    End Function

    Public Function GetTipoFatura(pIdFatura As Integer) As String
        Dim sql As String = ""
        Dim rst As New Recordset
        Dim erro As String = ""

        sql = "SELECT `tipo_fatura` "
        sql &= "FROM `faturas` "
        sql &= "WHERE `id_fatura` = " & pIdFatura & " "
        erro = Consultar(sql, rst)

        Select Case erro
            Case ""
                Return rst.Fields("tipo_fatura").Value
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' Keeps each character that IsNumeric accepts, using 1-based Mid. For example, "12.345-6"
    ''' gives "123456". Nothing gives "".
    ''' </summary>
    Public Function GetNumericFromString(pTexto As String) As String
        Dim novoNumero As String = ""

        If pTexto Is Nothing Then Return ""

        For i As Integer = 1 To pTexto.Length
            If IsNumeric(Mid(pTexto, i, 1)) Then novoNumero &= Mid(pTexto, i, 1)
        Next

        Return novoNumero
    End Function

    ''' <summary>
    ''' In MySQL, LAST_INSERT_ID() is kept per connection and does not depend on the table named. It
    ''' only reflects an insert made on the connection Consultar uses. The FROM clause needs at
    ''' least one row in pTabela; on any lookup failure, Return Nothing yields 0 for this Integer
    ''' function.
    ''' </summary>
    Public Function GetLastInsertID(pTabela As String) As Integer
        Dim sql As String = ""
        Dim rst As New Recordset
        Dim erro As String = ""

        sql = "SELECT LAST_INSERT_ID() AS `novo_id` "
        sql &= "FROM " & pTabela & " "
        erro = Consultar(sql, rst)

        Select Case erro
            Case ""
                Return rst.Fields("novo_id").Value
            Case Else
                Return Nothing
        End Select
    End Function

    ''' <summary>
    ''' Finds the last weekday of the month, ignoring holidays. With Sunday as day 1, a month ending
    ''' on Sunday steps back two days to Friday, and one ending on Saturday steps back one. A 31-day
    ''' month ending on a Sunday gives 29.
    ''' </summary>
    Public Function GetUltimoDiaUtilDoMes(pAno As Integer, pMes As Integer) As Integer
        Dim ultimoDiaUtil As Integer
        Dim ultimoDia As Integer = Date.DaysInMonth(pAno, pMes)

        Select Case Weekday(DateSerial(pAno, pMes, ultimoDia), FirstDayOfWeek.Sunday)
            Case 2, 3, 4, 5, 6
                ultimoDiaUtil = ultimoDia
            Case 1
                ultimoDiaUtil = ultimoDia - 2
            Case 7
                ultimoDiaUtil = ultimoDia - 1
        End Select

        Return ultimoDiaUtil
    End Function

    ''' <summary>
    ''' The proxy getters read named values under the program's per-system key in HKEY_CURRENT_USER.
    ''' A missing value returns the given default ("0" or ""). Here "0" converts to False.
    ''' </summary>
    Public Function GetProxyStatus() As Boolean
        Return My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CalvaBex\" & nomeSistema & "\Proxy", "ProxyAtivo", "0")
    End Function

    Public Function GetProxyHost() As String
        Return My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CalvaBex\" & nomeSistema & "\Proxy", "ProxyHostname", "")
    End Function

    Public Function GetProxyPort() As String
        Return My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CalvaBex\" & nomeSistema & "\Proxy", "ProxyPort", "")
    End Function

    Public Function GetProxyUser() As String
        Return My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CalvaBex\" & nomeSistema & "\Proxy", "ProxyUsername", "")
    End Function

    Public Function GetProxyPass() As String
        ' SetProxyPass grava a senha passada por Crypt; Crypt de novo a devolve como foi digitada.
        Return Crypt(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CalvaBex\" & nomeSistema & "\Proxy", "ProxyPassword", ""))
    End Function

#End Region

#Region "Trabalhando com AVC"

    ''' <summary>
    ''' Finds the zero-based row where data starts in the first worksheet of a legacy .xls file,
    ''' meaning the first numeric cell in column 0 at index 5 or below. Load errors are passed to
    ''' the calling form's AddLog method by name, and -1 is returned. The form must therefore expose
    ''' a public AddLog that takes one argument.
    ''' </summary>
    Public Function GetInicioAvc(pArquivo As String, pFormOrigem As Form) As Integer
        Dim avc As New ExcelFile
        Dim linha As Integer = 5

        Try
            avc.LoadXls(pArquivo)
        Catch ex As Exception
            ' A message that mentions OLE2 is replaced with a hint that the file must be in the
            ' Excel 97-2003 format. Any other load error is logged as is.
            CallByName(pFormOrigem, "AddLog", CallType.Method, IIf(ex.Message.Contains("OLE2"), "O formato do arquivo deve ser `Pasta de Trabalho do Excel 97-2003`! ", ex.Message))
            Return -1
        End Try

        While Not IsNumeric(avc.Worksheets(0).Cells(linha, 0).Value)
            linha += 1
            ' The scan stops at index 100. In that case 100 is returned, the same value as when a
            ' numeric cell is actually found there.
            If linha = 100 Then Exit While
        End While

        Return linha
    End Function

#End Region

#Region "Cálculos de Impostos"

    ''' <summary>
    ''' The configured rate is a percentage. The result is rounded to two decimals with Math.Round's
    ''' default round-half-to-even rule, so base 1000 at rate 1.5 gives 15.
    ''' </summary>
    Public Function GetValorRetencaoIrrf(pBase As Double, pAliquotaDiferenciada As Boolean) As Double
        If pAliquotaDiferenciada Then
            Return Math.Round((pBase * GetConfig("aliquota.retencao.irrfDif", Nothing, False, 0)) / 100, 2)
        Else
            Return Math.Round((pBase * GetConfig("aliquota.retencao.irrf", Nothing, False, 0)) / 100, 2)
        End If
    End Function

    ''' <summary>
    ''' COFINS, PIS and CSLL use the same formula as IRRF, each with its own configured percentage.
    ''' </summary>
    Public Function GetValorRetencaoCofins(pBase As Double) As Double
        Return Math.Round((pBase * GetConfig("aliquota.retencao.cofins", Nothing, False, 0)) / 100, 2)
    End Function

    Public Function GetValorRetencaoPis(pBase As Double) As Double
        Return Math.Round((pBase * GetConfig("aliquota.retencao.pis", Nothing, False, 0)) / 100, 2)
    End Function

    Public Function GetValorRetencaoCsll(pBase As Double) As Double
        Return Math.Round((pBase * GetConfig("aliquota.retencao.csll", Nothing, False, 0)) / 100, 2)
    End Function


    ''' <summary>
    ''' Totals the four retentions for a client. The stored aliquota_retencao only acts as a switch:
    ''' 0 means no retention. 5.85 selects the standard IRRF rate, and any other non-zero value
    ''' selects the differentiated one. Each component is rounded before the sum is rounded again.
    ''' Lookup failures return 0.
    ''' </summary>
    Public Function GetValorRetencaoTotal(pBase As Double, pCodigoOns As Integer) As Double
        Dim sql As String = ""
        Dim rst As New Recordset
        Dim erro As String = ""
        Dim cofins, csll, irrf, pis As Double

        sql = "SELECT `aliquota_retencao` "
        sql &= "FROM " & strTabelaClientes & " "
        sql &= "WHERE `codigo_ons` = " & pCodigoOns & " "
        erro = Consultar(sql, rst)

        Select Case erro
            Case ""
                If rst.Fields("aliquota_retencao").Value = 0 Then Return 0
                cofins = GetValorRetencaoCofins(pBase)
                csll = GetValorRetencaoCsll(pBase)
                irrf = GetValorRetencaoIrrf(pBase, IIf(rst.Fields("aliquota_retencao").Value = 5.85, False, True))
                pis = GetValorRetencaoPis(pBase)
                Return Math.Round(cofins + csll + irrf + pis, 2)
            Case "-1"
                Return 0
            Case Else
                Return 0
        End Select
    End Function

    ''' <summary>
    ''' Reads one index value from the table named by pTipoIndice for a month/year key. Doubling
    ''' backticks keeps the name a single quoted identifier. A missing period shows a message and
    ''' returns 0.0, as does any other lookup error.
    ''' </summary>
    Public Function GetIndice(pMesAno As String, pTipoIndice As String) As Double
        Dim sql As String = ""
        Dim rst As New Recordset
        Dim erro As String = ""

        sql = "SELECT `indice` "
        sql &= "FROM `" & Replace(pTipoIndice, "`", "``") & "` "
        sql &= "WHERE `mesano` = '" & Replace(Replace(pMesAno, "\", "\\"), "'", "''") & "' "
        erro = Consultar(sql, rst)

        Select Case erro
            Case ""
                Return rst.Fields("indice").Value
            Case "-1"
                MsgBox("O índice de " & UCase(pTipoIndice) & " do período `" & pMesAno & "` não está cadastrado!", MsgBoxStyle.Exclamation)
                Return 0.0
            Case Else
                MsgBox("Ocorreu um erro ao consultar o índice do período especificado!" & vbCrLf & vbCrLf & erro, MsgBoxStyle.Exclamation)
                Return 0.0
        End Select
    End Function

    ''' <summary>
    ''' Grosses the base up so that PIS plus COFINS are charged on the gross amount: bruto = base ×
    ''' 100 / (100 − (pis + cofins)). With base 1000, PIS 2 and COFINS 8, bruto is 1111.11, PIS is
    ''' 22.22 and COFINS is 88.89. Together they make up the 111.11 difference. The result is not
    ''' rounded.
    ''' </summary>
    Public Function GetPisCofins(base As Double, indicePis As Double, indiceCofins As Double, tipo As String) As Double
        Dim bruto As Double = base * (1 + ((indicePis + indiceCofins) / (100 - (indicePis + indiceCofins))))

        ' Only the exact strings "PIS" and "COFINS" are handled. Any other tipo falls through with
        ' no Return, so the function yields 0.
        If tipo = "PIS" Then
            Return bruto * (indicePis / 100)
        ElseIf tipo = "COFINS" Then
            Return bruto * (indiceCofins / 100)
        End If
    End Function

    ''' <summary>
    ''' Runs a SELECT built from the caller's field, table and criterion text exactly as given. It
    ''' returns the first column of the first row. A NULL value, no result ("-1") and any other
    ''' error all return pValorPadrao, which defaults to "" and becomes Nothing only when the caller
    ''' passes Nothing.
    ''' </summary>
    Public Function GetValorCampoTabela(pCampo As String, pTabela As String, pCriterio As String, Optional pValorPadrao As Object = "") As Object
        Dim sql As String = ""
        Dim rst As New Recordset
        Dim erro As String = ""

        sql = "SELECT " & pCampo & " "
        sql &= "FROM " & pTabela & " "
        sql &= "WHERE " & pCriterio & " "
        erro = Consultar(sql, rst)

        Select Case erro
            Case ""
                If IsDBNull(rst.Fields(0).Value) Then
                    If pValorPadrao IsNot Nothing Then Return pValorPadrao Else Return Nothing
                Else
                    Return rst.Fields(0).Value
                End If
            Case "-1"
                If pValorPadrao IsNot Nothing Then Return pValorPadrao Else Return Nothing
            Case Else
                If pValorPadrao IsNot Nothing Then Return pValorPadrao Else Return Nothing
        End Select
    End Function

#End Region

End Module
