Imports ADODB
Imports System.ComponentModel
Imports System.Reflection
Imports System.Security.Cryptography
Imports System.Threading
Imports GemBox.Spreadsheet
Imports System.Runtime.InteropServices

Partial Module modPrincipal

    ''' <summary>
    ''' Função responsável por verificar se um fatura está travada
    ''' </summary>
    ''' <param name="pIdFatura">O Id da Fatura</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IsFaturaBloqueada(pIdFatura As Integer) As String

        Dim sSql As String = ""
        Dim rsLocal As New Recordset
        Dim sRet As String = ""
        Dim sMensagem As String = ""

        sSql = "SELECT `data_exportacao_contabil`, `flag_cancelada` "
        sSql &= "FROM `faturas` "
        sSql &= "WHERE `id_fatura` = " & pIdFatura & " "

        ' The result is treated as "" for success, "-1" for no rows, and any other text as an
        ' error message to show.
        sRet = Consultar(sSql, rsLocal)

        If sRet <> "" Then
            If sRet = "-1" Then
                ' Não retornou registros
                rsLocal.Close()
            Else
                MsgBox("Ocorreu um erro ao verificar se a fatura está bloqueada!" & _
                vbNewLine & vbNewLine & _
                sRet, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
            End If
        Else
            ' A non-null export date means the invoice has been posted to accounting, and a flag
            ' of "S" means it is cancelled.
            If Not (IsDBNull(rsLocal.Fields("data_exportacao_contabil").Value)) Then
                sMensagem &= " ● A fatura já foi contabilizada." & vbNewLine
            End If

            If rsLocal.Fields("flag_cancelada").Value = "S" Then
                sMensagem &= " ● A fatura já está Cancelada." & vbNewLine
            End If
            rsLocal.Close()
        End If

        sSql = "SELECT `id_parcela`, `id_sub_parcela`, `valor_pago`, `data_exportacao_contabil` "
        sSql &= "FROM `faturas_det` "
        sSql &= "WHERE `id_fatura` = " & pIdFatura & " "
        ' The ordering keeps the messages in instalment order.
        sSql &= "ORDER BY `id_parcela`, `id_sub_parcela` "

        sRet = Consultar(sSql, rsLocal)

        If sRet <> "" Then
            If sRet = "-1" Then
                ' Não retornou registros
                rsLocal.Close()
            Else
                MsgBox("Ocorreu um erro ao verificar se a fatura está bloqueada!" & _
                vbNewLine & vbNewLine & _
                sRet, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
            End If
        Else
            While Not rsLocal.EOF

                If rsLocal.Fields("valor_pago").Value > 0 Then
                    ' The "00" format pads the instalment number. For example, instalment 3,
                    ' sub-instalment 1 gives "03-1".
                    sMensagem &= " ● A parcela " & Format(rsLocal.Fields("id_parcela").Value, "00") & "-" & _
                                                        rsLocal.Fields("id_sub_parcela").Value & " já foi quitada." & vbNewLine
                End If

                If Not (IsDBNull(rsLocal.Fields("data_exportacao_contabil").Value)) Then
                    sMensagem &= " ● A parcela " & Format(rsLocal.Fields("id_parcela").Value, "00") & "-" & _
                                                        rsLocal.Fields("id_sub_parcela").Value & " já foi contabilizada." & vbNewLine
                End If

                rsLocal.MoveNext()
            End While
            rsLocal.Close()
        End If

        ' An empty string means nothing blocks the invoice. After a query error the message box is
        ' shown and only the lines collected so far are returned.
        Return sMensagem
    End Function

    ''' <summary>
    ''' Função responsável por verificar se o pendente de uma fatura está liquidado
    ''' </summary>
    ''' <param name="pIdFatura">O Id da Fatura</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IsFaturaBloqueadaPar(pIdFatura As Integer) As Boolean

        Dim sSql As String = ""
        Dim sMsgErro As String = ""
        Dim rsLocal As New Recordset

        sSql = "SELECT `valor_pago`, `data_exportacao_contabil` "
        sSql &= "FROM `faturas_det` "
        sSql &= "WHERE `id_fatura` = " & pIdFatura & " "
        sSql &= "ORDER BY `id_parcela`, `id_sub_parcela` "

        sMsgErro = Consultar(sSql, rsLocal)

        If sMsgErro <> "" Then
            'erro
        Else
            ' Every instalment row is checked, as in IsFaturaBloqueada: any paid or exported one
            ' blocks the invoice. When the query returns an error no Return runs, so the function
            ' yields False, the Boolean default.
            While Not rsLocal.EOF
                If rsLocal.Fields("valor_pago").Value > 0 Or Not IsDBNull(rsLocal.Fields("data_exportacao_contabil").Value) Then Return True
                rsLocal.MoveNext()
            End While
        End If
    End Function

    ''' <summary>
    ''' Função responsável por verificar se uma fatura está cancelada
    ''' </summary>
    ''' <param name="pIdFatura">O Id da Fatura</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IsFaturaCancelada(pIdFatura As Integer) As Boolean

        Dim sSql As String = ""
        Dim sMsgErro As String = ""
        Dim rsLocal As New Recordset

        sSql = "SELECT `flag_cancelada` "
        sSql &= "FROM `faturas` "
        sSql &= "WHERE `id_fatura` = " & pIdFatura & " "

        sMsgErro = Consultar(sSql, rsLocal)

        If sMsgErro <> "" Then
            'erro
        Else
            Return IIf(rsLocal.Fields("flag_cancelada").Value = "S", True, False)
        End If
    End Function

    ''' <summary>
    ''' Função responsável por verificar se uma fatura está contabilizada
    ''' </summary>
    ''' <param name="pIdFatura">O Id da Fatura</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IsFaturaContabilizada(pIdFatura As Integer) As Boolean

        Dim sSql As String = ""
        Dim sMsgErro As String = ""
        Dim rsLocal As New Recordset

        sSql = "SELECT `data_exportacao_contabil` "
        sSql &= "FROM `faturas` "
        sSql &= "WHERE `id_fatura` = " & pIdFatura & " "

        sMsgErro = Consultar(sSql, rsLocal)

        If sMsgErro <> "" Then
            'erro
        Else
            Return Not (IsDBNull(rsLocal.Fields("data_exportacao_contabil").Value))
        End If
    End Function

    ''' <summary>
    ''' Função responsável por verificar se uma Janela está aberta (baseado no Nome)
    ''' </summary>
    ''' <param name="pFormName">O nome da Janela</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IsFormOpen(pFormName As String) As Boolean
        IsFormOpen = False

        For Each form As Form In Application.OpenForms
            ' The match is on the form's Name property, not its caption, and the comparison is
            ' case-sensitive.
            If form.Name = pFormName Then
                IsFormOpen = True
                Exit Function
            End If
        Next
    End Function

    ''' <summary>
    ''' Função responsável por verificar se o pendente de uma fatura está liquidado
    ''' </summary>
    ''' <param name="pIdFatura">O Id da Fatura</param>
    ''' <param name="pIdParcela">O Id da parcela (Boleto)</param>
    ''' <param name="pIdSubParcela">O Id da Sub-Parcela</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IsParcelaBloqueada(pIdFatura As Integer, pIdParcela As Integer, pIdSubParcela As Integer, pModo As String) As String

        Dim sSql As String = ""
        Dim rsLocal As New Recordset
        Dim sRet As String = ""
        Dim sMensagem As String = ""

        sSql = "SELECT `id_fatura`, `id_parcela`, `id_sub_parcela`, `valor_pago`, `data_pagamento`, `data_exportacao_contabil` "
        sSql &= "FROM `faturas_det` "
        sSql &= "WHERE `id_fatura` = " & pIdFatura & " "
        sSql &= "AND `id_parcela` = " & pIdParcela & " "
        sSql &= "AND `id_sub_parcela` = " & pIdSubParcela & " "

        sRet = Consultar(sSql, rsLocal)

        If sRet <> "" Then
            If sRet = "-1" Then
                ' Não retornou registros
            Else
                MsgBox("Ocorreu um erro ao verificar se a fatura está bloqueada!" & _
                vbNewLine & vbNewLine & _
                sRet, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
            End If
        Else
            While Not rsLocal.EOF
                ' The mode selects the checks: "P" for paid, "C" for posted, and "PC" for both. A
                ' mode without either letter always returns "".
                If rsLocal.Fields("valor_pago").Value > 0 And pModo.Contains("P") Then
                    sMensagem &= " * A parcela " & Format(rsLocal.Fields("id_parcela").Value, "00") & "-" & _
                                                        rsLocal.Fields("id_sub_parcela").Value & " já foi quitada." & vbNewLine
                End If

                If Not (IsDBNull(rsLocal.Fields("data_exportacao_contabil").Value)) And pModo.Contains("C") Then
                    sMensagem &= " * A parcela " & Format(rsLocal.Fields("id_parcela").Value, "00") & "-" & _
                                                        rsLocal.Fields("id_sub_parcela").Value & " já foi contabilizada." & vbNewLine
                End If

                rsLocal.MoveNext()
            End While
        End If

        Return sMensagem
    End Function

    ''' <summary>
    ''' Função responsável por localizar campos em uma string geralmente criada por uma consulta
    ''' TIP: Esta função efetua leituras dentro de string dentro de uma Tabela retornada do MySQL, contendo informações da estrutura da string.
    ''' </summary>
    ''' <param name="Descricao">A string contendo a estrutura para validação</param>
    ''' <param name="Tabela">A tabela contendo para retorno</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function LocalizaCampoDescricao(Descricao As String, ByRef Tabela As ADODB.Recordset) As String
        Dim sCampo As String = ""
        Dim sRet As String = ""
        Dim sChar As String = ""
        Dim blnCampo As Boolean = False
        Dim sTmp As String = ""
        Dim blnMascara As Boolean = False

        ' Reads a template where each "[field]" or "[field,mask]" is replaced by that column of
        ' the current row and all other text is copied as is. For example, "NF [numero]" with
        ' numero 15 gives "NF 15". Brackets and the comma after a field name are dropped, and a
        ' field with no closing bracket is discarded.
        For i As Integer = 1 To Descricao.Length
            sChar = Mid(Descricao, i, 1)
            If sChar = "[" Then
                blnCampo = True
                sChar = ""
            End If

            If blnCampo And sChar = "," Then
                blnMascara = True
                sChar = ""
            End If

            If sChar = "]" Then
                blnCampo = False
                blnMascara = False

                ' The field name is trimmed before lookup, and a mask made only of spaces counts
                ' as no mask. The mask applies to the column's own value, and NULL gives "".
                Dim valorCampo As Object = Tabela.Fields(Trim(sCampo)).Value
                sCampo = If(Len(Trim(sTmp)) > 0, Format(valorCampo, sTmp), valorCampo.ToString)
                sRet &= sCampo

                sCampo = ""
                sChar = ""
                sTmp = ""
            End If

            If blnCampo Then
                If blnMascara Then
                    sTmp &= sChar
                Else
                    sCampo &= sChar
                End If
            Else
                sRet &= sChar
            End If
        Next
        Return sRet
    End Function

    ''' <summary>
    ''' Função resposável por verificar se o diretório do Registro existe no Windows
    ''' </summary>
    ''' <param name="i_RegKey">String contendo o diretório do Registro</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function RegKeyExists(ByVal i_RegKey As String) As Boolean
        On Error GoTo CustomError
        Dim objWSH, objLastCall
        ' RegRead raises an error for a missing key or value. Any error at all ends here and
        ' yields False.
        objWSH = CreateObject("WScript.Shell")
        objLastCall = objWSH.RegRead(i_RegKey)
        RegKeyExists = True
        Exit Function
CustomError:
        RegKeyExists = False
    End Function

    ''' <summary>
    ''' Função responsável por remover caracteres especiais de uma String
    ''' </summary>
    ''' <param name="strString">A String para ser formatada</param>
    ''' <param name="removeCrLf">Opcional: Substituir os caracteres de Colocação de Carro e Nova Linha</param>
    ''' <param name="pTrim"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function RemoveSpecialChar(ByVal strString As String, Optional ByVal removeCrLf As Boolean = False, Optional pTrim As Boolean = False) As String

        Dim specials As String
        Dim normals As String
        Dim strOut As String = ""
        Dim strKey As String = ""
        Dim pos As Integer = 0

        '--- Remove Special Characters ---------------------------------------

        If strString = "" Then Return strString

        ' Both strings map by position, so they must keep the same length and order: the n-th
        ' special character becomes the n-th normal one. For example, "São" gives "Sao". Empty
        ' input is returned at once, and in VB Nothing also compares equal to "".
        specials = "àáâãäèéêëìíîïòóôõöùúûüÀÁÂÃÄÈÉÊËÌÍÎÒÓÔÕÖÙÚÛÜçÇñÑ°ºª–´`’"
        normals = "aaaaaeeeeiiiiooooouuuuAAAAAEEEEIIIOOOOOUUUUcCnNooa-'''"

        For y As Integer = 1 To Len(strString)
            strKey = Mid(strString, y, 1)
            pos = InStr(specials, strKey)

            If pos > 0 Then
                strKey = Mid(normals, pos, 1)
            End If
            strOut &= strKey
        Next y

        ' Tabs become spaces before the trim step, so they also take part in collapsing spaces.
        strOut = strOut.Replace(ChrW(9), " ")

        If removeCrLf Then
            ' Only the CR+LF pair is removed; a lone CR or LF stays.
            strOut = Replace(strOut, vbCrLf, "")
        End If

        If pTrim = True Then
            ' Each pass roughly halves a run of spaces (n becomes n/2 rounded up). Three passes
            ' reduce any run of up to 8 spaces to one, e.g. 8 → 4 → 2 → 1, while 9 spaces end as
            ' 2.
            strOut = Replace(strOut, ChrW(32) & ChrW(32), ChrW(32))
            strOut = Replace(strOut, ChrW(32) & ChrW(32), ChrW(32))
            strOut = Replace(strOut, ChrW(32) & ChrW(32), ChrW(32))
            Return strOut.Trim()
        Else
            Return strOut
        End If
    End Function

    ''' <summary>
    ''' Função responsável por gravar as configurações do sistema
    ''' </summary>
    ''' <param name="pParametro">O nome do Parâmetro</param>
    ''' <param name="pTipo">O Tipo de Dado</param>
    ''' <param name="pValor">O Valor</param>
    ''' <param name="pValorPadrao">O Valor Padrão</param>
    ''' <param name="pDescricao">Descrição das configurações (Opcional)</param>
    ''' <param name="pAcesso">Nível de Acesso (Opcional)</param>
    ''' <remarks></remarks>
    Public Sub SetConfig(pParametro As String, pTipo As String, pValor As Object, Optional pValorPadrao As Object = "", Optional pDescricao As String = "", Optional pAcesso As Integer = 0)

        Dim sSql As String = ""
        Dim rsLocal As New Recordset

        ' Quotes and backslashes are doubled so the value can sit inside a single-quoted MySQL
        ' literal. Neither replacement adds the other character, so the order makes no difference.
        pValor = Replace(pValor, "\", "\\")
        pValor = Replace(pValor, "'", "''")
        pParametro = SetStringMySql(pParametro)
        pTipo = SetStringMySql(pTipo)
        pDescricao = SetStringMySql(pDescricao)
        ' The default value is escaped only when it is a String. Other types are concatenated as
        ' they are.
        If TypeOf pValorPadrao Is String Then pValorPadrao = SetStringMySql(pValorPadrao)

        sSql = "SELECT COUNT(*) `qtde` "
        sSql &= "FROM `configuracoes` "
        sSql &= "WHERE `nome` = '" & pParametro & "' "
        Dim sRet As String = Consultar(sSql, rsLocal)

        If sRet <> "" Then
            If sRet = "-1" Then
                ' Não retornou nenhum registro
            Else
                MsgBox("Erro ao gravar o parâmetro!" & _
                vbNewLine & vbNewLine & _
                sRet, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
            End If
        Else
            ' Zero matching rows inserts and exactly one updates. With more than one row neither
            ' case runs and nothing is written.
            Select Case rsLocal.Fields("qtde").Value
                Case 0
                    sSql = "INSERT INTO `configuracoes` SET "
                    sSql &= "`nome` = '" & pParametro & "', "
                    sSql &= "`tipo` = '" & pTipo & "', "
                    sSql &= "`valor` = '" & pValor & "', "
                    sSql &= "`valor_padrao` = '" & pValorPadrao & "', "
                    sSql &= "`descricao` = '" & pDescricao & "', "
                    sSql &= "`acesso` = " & pAcesso & " "
                    Executar(sSql, 0)
                Case 1
                    ' An update leaves valor_padrao and acesso as they are; those two are only
                    ' written on insert.
                    sSql = "UPDATE `configuracoes` SET "
                    sSql &= "`tipo` = '" & pTipo & "', "
                    sSql &= "`valor` = '" & pValor & "', "
                    sSql &= "`descricao` = '" & pDescricao & "' "
                    sSql &= "WHERE `nome` = '" & pParametro & "' "
                    Executar(sSql, 0)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Função resposável por transformar um Número Flutuante em String própria para utilização com o MySQL
    ''' </summary>
    ''' <param name="pDouble">Número Flutuante</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetDoubleMySql(pDouble As Double) As String
        ' Expects a culture whose decimal separator is a comma and whose group separator is a
        ' period. For example, 1234,5 becomes "1234.5", the form MySQL accepts as a literal.
        Return Replace(Replace(Convert.ToString(pDouble), ".", ""), ",", ".")
    End Function

    ''' <summary>
    ''' Procedimento responsável por definir o tamanho correto da coluna em um ListView, isso inclui as colunas sem width definido
    ''' </summary>
    ''' <param name="pListView"></param>
    ''' <remarks></remarks>
    Public Sub SetListViewColumnWidth(ByRef pListView As ListView)
        Const WM_SETREDRAW As Integer = 11

        ' wParam 0 stops redrawing while each column is resized twice, so the list does not
        ' flicker. The second call resumes drawing with a nonzero wParam.
        SendMessage(pListView.Handle, WM_SETREDRAW, IntPtr.Zero, IntPtr.Zero)

        For x As Integer = 0 To pListView.Columns.Count - 1
            Dim lColWidth As Integer = 0
            Dim lCntWidth As Integer = 0

            pListView.Columns(x).AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
            lColWidth = pListView.Columns(x).Width

            pListView.Columns(x).AutoResize(ColumnHeaderAutoResizeStyle.ColumnContent)
            lCntWidth = pListView.Columns(x).Width

            ' The wider of header and content is kept. For example, a header of 80 and content of
            ' 120 gives 120.
            If lColWidth < lCntWidth Then
                lColWidth = lCntWidth
            End If

            pListView.Columns(x).Width = lColWidth
        Next

        SendMessage(pListView.Handle, WM_SETREDRAW, CType(-1, IntPtr), IntPtr.Zero)
    End Sub

    ''' <summary>
    ''' Define o nome do Host do proxy
    ''' </summary>
    ''' <param name="pHost">Nome do Host</param>
    ''' <remarks></remarks>
    Public Sub SetProxyHost(ByVal pHost As String)
        ' nomeSistema must be set before any proxy setter, since it forms the registry path. The
        ' value is stored as a string.
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CalvaBex\" & nomeSistema & "\Proxy", "ProxyHostname", pHost)
    End Sub

    ''' <summary>
    ''' Define o a senha do utilizador do proxy
    ''' </summary>
    ''' <param name="pPass">Senha</param>
    ''' <remarks></remarks>
    Public Sub SetProxyPass(ByVal pPass As String)
        ' The password is stored only after passing through Crypt; the text passed in is never
        ' written to the registry.
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CalvaBex\" & nomeSistema & "\Proxy", "ProxyPassword", Crypt(pPass))
    End Sub

    ''' <summary>
    ''' Define a Porta de acesso ao Proxy
    ''' </summary>
    ''' <param name="pPort">A porta</param>
    ''' <remarks></remarks>
    Public Sub SetProxyPort(ByVal pPort As String)
        ' The port is kept as a string value, not a number.
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CalvaBex\" & nomeSistema & "\Proxy", "ProxyPort", pPort)
    End Sub

    ''' <summary>
    ''' Define o se o Proxy está Ativo
    ''' </summary>
    ''' <param name="pStatus">Status do proxy</param>
    ''' <remarks></remarks>
    Public Sub SetProxyStatus(ByVal pStatus As Boolean)
        ' The value is stored as a DWORD, so True is written as 1 and False as 0.
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CalvaBex\" & nomeSistema & "\Proxy", "ProxyAtivo", pStatus, Microsoft.Win32.RegistryValueKind.DWord)
    End Sub

    ''' <summary>
    ''' Define o nome do Usuário do proxy
    ''' </summary>
    ''' <param name="pUser">Usuário</param>
    ''' <remarks></remarks>
    Public Sub SetProxyUser(ByVal pUser As String)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CalvaBex\" & nomeSistema & "\Proxy", "ProxyUsername", pUser)
    End Sub

    ''' <summary>
    ''' Função resposável por transformar uma String em uma String própria para utilização com o MySQL
    ''' </summary>
    ''' <param name="pString">A String para conversão</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetStringMySql(pString As String) As String
        Return Replace(Replace(pString, "'", "''"), "\", "\\")
    End Function

    ''' <summary>
    ''' Substitui o Thread.Sleep por uma compreensível "espera"
    ''' </summary>
    ''' <param name="millisecondsTimeout">Valores aceitos: 0 - 2147483647</param>
    ''' <returns></returns>
    ''' <remarks>Dica ('milésegundos') de utilização: use o valor '1000' para que faça uma "espera" de 1 segundo.</remarks>
    Public Function Sleep(ByVal millisecondsTimeout As Integer) As Boolean
        Dim tick As Integer = My.Computer.Clock.TickCount
        ' This is checked Integer arithmetic, so a tick count plus timeout above 2147483647 throws
        ' OverflowException.
        Do While tick + millisecondsTimeout > My.Computer.Clock.TickCount
            ' Pumping messages keeps the UI responsive but lets other event handlers run during
            ' the wait.
            Application.DoEvents()
            System.Threading.Thread.Sleep(1)
        Loop
        ' Always True; the value only reports that the wait ended.
        Return True
    End Function

    ''' <summary>
    ''' Função responsável por tratar o acesso de teclas e aceitar apenas Números e Caracteres Especiais compatíveis com Números
    ''' </summary>
    ''' <param name="pKeyAscii">Valor do conteúdo a ser verificado</param>
    ''' <param name="pTextBox">A TextBox que está recebendo o conteúdo</param>
    ''' <param name="pNegativo">Indica ao sistema com valores Negativos serão aceitos</param>
    ''' <remarks></remarks>
    Public Sub SomenteDouble(ByRef pKeyAscii As Char, ByRef pTextBox As TextBox, pNegativo As Boolean)


        ' Made for a KeyPress handler: setting the key to ChrW(0) discards it, and the change
        ' reaches the caller through ByRef. Digits and backspace (ChrW(8)) pass unchanged.
        If CStr(pKeyAscii) < "0" Or CStr(pKeyAscii) > "9" Then
            If Not (CStr(pKeyAscii) = "." Or CStr(pKeyAscii) = "," Or CStr(pKeyAscii) = "-" Or pKeyAscii = ChrW(8)) Then
                pKeyAscii = ChrW(0)
                Exit Sub
            Else
                ' Both "." and "," are accepted and stored as a comma, the decimal separator used
                ' throughout.
                If CStr(pKeyAscii) = "." Then
                    ' Permite receber vírgula e ponto, trocamos o ponto por vírgula
                    pKeyAscii = ","
                End If

                ' Se o campo estiver vazio e quiser inserir uma vírgula
                ' automaticamente colocamos um '0,'
                If CStr(pKeyAscii) = "," Then
                    ' A separator typed into an empty box becomes "0,", with the caret placed at
                    ' the end and the keystroke itself discarded.
                    If pTextBox.Text = "" Then
                        pTextBox.Text = "0,"
                        pTextBox.SelectionStart = pTextBox.Text.Length
                        pKeyAscii = ChrW(0)
                    Else
                        ' Se já existir uma vírgula, não permitimos que
                        ' outro seja colocado.
                        If pTextBox.Text.Contains(",") Then pKeyAscii = ChrW(0)
                    End If
                End If

                If CStr(pKeyAscii) = "-" Then
                    ' Se o valor é aceita Negativo
                    ' Se não retornando erro
                    If pNegativo Then
                        ' A minus sign is accepted only as the first character of an empty box.
                        If pTextBox.Text = "" Then
                            ' Se é o primeiro caracador então podemos
                            ' liberar o menos
                            pKeyAscii = "-"
                        Else
                            ' Não permite menos se já tiver caracter
                            If pTextBox.Text.Length > 0 Then pKeyAscii = ChrW(0)
                        End If
                    Else
                        pKeyAscii = ChrW(0)
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Função responsável por tratar o acesso de teclas e aceitar apenas Números inteiros
    ''' </summary>
    ''' <param name="pKeyAscii">Valor do conteúdo a ser verificado</param>
    ''' <param name="pTextBox">A textBox que está recebendo o conteúdo</param>
    ''' <param name="pNegativo">Indica ao sistema com valores Negativos serão aceitos</param>
    ''' <remarks></remarks>
    Public Sub SomenteInteger(ByRef pKeyAscii As Char, ByRef pTextBox As TextBox, Optional pNegativo As Boolean = False)

        ' O teste abaixo se assegura de que o usuário
        ' digitará no campo somente números.
        ' Mais nada será aceito, exceto Backspace e o sinal de menos

        If CStr(pKeyAscii) < "0" Or CStr(pKeyAscii) > "9" Then
            ' Only digits, backspace and, when allowed, a leading minus get through.
            If Not (CStr(pKeyAscii) = "-" Or pKeyAscii = ChrW(8)) Then
                pKeyAscii = ChrW(0)
                Exit Sub
            Else
                If CStr(pKeyAscii) = "-" Then
                    ' Se o valor é aceita Negativo
                    ' Se não retornando erro
                    If pNegativo Then
                        If pTextBox.Text = "" Then
                            ' Se é o primeiro caracador então podemos
                            ' liberar o menos
                            pKeyAscii = "-"
                        Else
                            ' Não permite menos se já tiver caracter
                            If pTextBox.Text.Length > 0 Then pKeyAscii = ChrW(0)
                        End If
                    Else
                        pKeyAscii = ChrW(0)
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Estrutura de Dados contendo os requisitos para definição do Servidor de SMTP
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure SmtpServer
        Public Host As String
        Public Port As Integer
        Public EnableSsl As Boolean
        Public userName As String
        Public password As String
        Public address As String
        Public displayName As String
        Public msgLimit As Integer
    End Structure

    Public Structure Destinatario
        Public id As Integer
        Public mailAddress As System.Net.Mail.MailAddress
    End Structure

    Public Structure tipoUsuario
        Public id As Integer
        Public nome As String
        Public login As String
        Public senha As String
        Public tipoAcesso As String
        Public perfil_menus As Integer
    End Structure

    Public Enum TipoMessageBox
        Msgbox
        ShowMsgBox
    End Enum

End Module

Public Class ListViewDoubleBuffered
    Inherits ListView

    ''' <summary>
    ''' The property is declared without a type, so it is Object; the assigned value is converted to
    ''' Boolean when set.
    ''' </summary>
    Public Property DBuffered
        Get
            ' DoubleBuffered is protected on Control; this property exposes it so the owning form
            ' can turn it on.
            Return DoubleBuffered
        End Get
        Set(ByVal value)
            DoubleBuffered = value
        End Set
    End Property

    Public Sub SetDBufferedEnabled()
        DBuffered() = True
    End Sub
End Class
