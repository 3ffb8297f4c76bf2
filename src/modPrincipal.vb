Imports System.IO
Imports System.Net

Partial Module modPrincipal

    '********************************************************************************
    '* DECLARAÇÕES DO MÓDULO
    '********************************************************************************
    '= Variáveis

    '************************************************
    'Sistema
    '************************************************
    Public nomeSistema As String = "Fat-T"
    Public usuario As tipoUsuario 'Informações do usuário corrente
    ''' <summary>
    ''' Table references are spliced verbatim into SQL text, so they must already carry any quoting
    ''' or schema prefix. strTabelaClientes is used this way in ClienteExiste and in the client rate
    ''' lookup of BaixarParcela.
    ''' </summary>
    Public strTabelaClientes As String = ""
    Public strTabelaContatos As String = ""
    Public strTabelaClientesContatos As String = ""
    Public strTabelaGrupoEmpresarial As String = ""
    Public mySqlHostName As String = ""
    Public mySqlDataBase As String = ""
    Public mySqlUserName As String = ""
    Public mySqlPassWord As String = ""
    Public mySqlPort As String = ""
    ''' <summary>
    ''' Used as the schema qualifier in BackupExiste, so with this default the backup table is read
    ''' as `fatt`.`backup`, independent of the connection's current database.
    ''' </summary>
    Public strPrefixoTabelas As String = "fatt"
    Public intIdEmpresa As Integer
    Public strNomeEmpresa As String = ""
    Public strRazaoSocial As String = ""
    Public strBancoDados As String = ""

    'Cores
    Public cor_zebra As Color = Color.FromArgb(0, 235, 235, 235)
    Public cor_foco As Color = Color.Wheat

    'MessageBox
    Public MessageBoxAtiva As TipoMessageBox = TipoMessageBox.ShowMsgBox

    '************************************************
    'Ferramentas do windows
    '************************************************
    Private Const WM_SETREDRAW As Integer = 11

    ''' <summary>
    ''' Raw user32 message call. Paired with WM_SETREDRAW (11, declared above), it lets a caller
    ''' switch a control's repainting off during bulk updates and back on afterwards.
    ''' </summary>
    Public Declare Auto Function SendMessage Lib "user32.dll" _
         (ByVal hWnd As IntPtr, _
          ByVal wMsg As UInteger, _
          ByVal wParam As IntPtr, _
          ByVal lParam As IntPtr) As IntPtr

    ''' <summary>
    ''' The body is empty because DllImport binds the call to uxtheme at run time; strings are
    ''' marshalled as Unicode to match the wide-character signature.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("uxtheme.dll", EntryPoint:="SetWindowTheme", CharSet:=System.Runtime.InteropServices.CharSet.Unicode)>
    Public Function SetWindowTheme(ByVal hWnd As IntPtr, ByVal textSubAppName As String, ByVal textSubIdList As String) As Integer
    End Function

    '********************************************************************************
    '* PROCEDIMENTOS GLOBAIS
    '********************************************************************************

    Public Function BackupExiste(ByVal pDatabase As String, ByVal pData As Date) As Boolean

        Dim strSQL As String = ""
        Dim strErrorDesc As String = ""
        Dim rs As New ADODB.Recordset

        ' Counts backup rows for the given database on the given calendar day. The date is
        ' rendered as yyyy-MM-dd, so only the day part of pData matters.
        strSQL = "SELECT COUNT(*) "
        strSQL = strSQL & "FROM `" & strPrefixoTabelas & "`.`backup` "
        strSQL = strSQL & "WHERE `data` = '" & Format(pData, "yyyy-MM-dd") & "' "
        strSQL = strSQL & "AND `database` = '" & TextoSql(pDatabase) & "' "

        strErrorDesc = Consultar(strSQL, rs)
        ' Any non-empty result from Consultar, including the no-data marker, leaves the function's
        ' default return value, so a failed query reads as False.
        If strErrorDesc <> "" Then

            Exit Function
        End If

        ' COUNT(*) returns exactly one row, so Fields(0) holds the count; any count above zero,
        ' duplicates included, gives True.
        If rs.Fields(0).Value = 0 Then
            BackupExiste = False
        Else
            BackupExiste = True
        End If

    End Function

    ''' <summary>
    ''' Records the payment of one invoice installment and its withheld taxes, in a fixed order.
    ''' First an optional difference sub-installment is inserted, then the installment itself is
    ''' updated. Earlier tax rows are deleted when this is sub-installment 1, then four tax rows are
    ''' inserted when something was withheld. Failures of the update, the tax deletion or the two
    ''' lookups stop the routine; failed inserts are only reported and processing continues.
    ''' </summary>
    Public Sub BaixarParcela(pIdConcessao As Integer, _
                             pIdFatura As Long, _
                             pIdParcela As Integer, _
                             pIdSubParcela As Integer, _
                             pValorPago As Double, _
                             pValorRetido As Double, _
                             pValorParcela As Double, _
                             pAceitaNovaParcela As Boolean, _
                             pDataPagamento As Date, _
                             pDataVencimento As Date, _
                             pContaContabilReceita As String, _
                             pMetodoBaixa As String, _
                             Optional pDataOcorrenciaBoleto As String = "")

        Dim strSQL As String = ""
        Dim rs As New ADODB.Recordset
        Dim strErrorDesc As String = ""
        Dim dblValorParcelaDif As Double = 0

        ' Shortfall rounded to cents: for a 1000.00 installment paid with 900.00 plus 50.00
        ' withheld, the difference is 50.00. An overpayment gives a negative value.
        dblValorParcelaDif = Math.Round((pValorParcela - (pValorPago + pValorRetido)), 2)

        ' The new sub-installment is only created when the shortfall reaches the configured
        ' rounding tolerance and the caller allows it. With a tolerance of 0.05, a 0.03 shortfall
        ' is absorbed while 50.00 yields a new row.
        If dblValorParcelaDif >= GetConfig("fatura.toleranciaArredondamento", Nothing, False, 0) And pAceitaNovaParcela Then
            'Se houve pagamento a menor e o sistema aceita novas parcelas, deve lançar uma nova parcela com a diferença do valor a menor

            strSQL = "INSERT INTO `faturas_det` SET "
            strSQL = strSQL & "`id_fatura` = " & pIdFatura & ", "
            strSQL = strSQL & "`id_parcela` = " & pIdParcela & ", "
            ' The difference row takes the next sub-installment number under the same installment
            ' and keeps the original due date; paying sub-installment 1 short creates
            ' sub-installment 2.
            strSQL = strSQL & "`id_sub_parcela` = " & pIdSubParcela + 1 & ", "
            ' Converts the Double through the current culture's text form: dots are stripped and
            ' the decimal comma becomes a dot, so 1234,56 is written as 1234.56 in the SQL.
            strSQL = strSQL & "`valor_parcela` = " & Replace(Replace(dblValorParcelaDif, ".", ""), ",", ".") & ", "
            strSQL = strSQL & "`data_vencimento` = '" & Format(pDataVencimento, "yyyy-MM-dd") & "', "
            ' The creation date is the payment date rather than today, so the difference row dates
            ' from when the shortfall occurred.
            strSQL = strSQL & "`data_criacao` = '" & Format(pDataPagamento, "yyyy-MM-dd") & "', "
            strSQL = strSQL & "`id_usuario` = " & usuario.id & ", "
            strSQL = strSQL & "`data_hora_usuario` = '" & Format(Now(), "yyyy-MM-dd HH:mm:ss") & "' "

            ' A failure here is only reported; the original installment is still settled below.
            strErrorDesc = Executar(strSQL, 0)
            If strErrorDesc <> "" Then
                MsgBox("Ocorreu um erro ao inserir a parcela de diferença referente ao pagamento a menor da parcela selecionada!" & vbNewLine & vbNewLine & strErrorDesc, vbExclamation)
            End If
        End If

        ' Settles exactly one row, identified by invoice, installment and sub-installment, and
        ' runs even if the difference insert above failed.
        strSQL = "UPDATE `faturas_det` SET "
        strSQL = strSQL & "`valor_pago` = " & Replace(Replace(pValorPago, ".", ""), ",", ".") & ", "
        strSQL = strSQL & "`valor_retido` = " & Replace(Replace(pValorRetido, ".", ""), ",", ".") & ", "
        strSQL = strSQL & "`data_pagamento` = '" & Format(pDataPagamento, "yyyy-MM-dd") & "', "
        strSQL = strSQL & "`conta_contabil` = '" & TextoSql(pContaContabilReceita) & "', "
        strSQL = strSQL & "`metodo_baixa` = '" & TextoSql(pMetodoBaixa) & "' "
        ' The bank-slip occurrence date arrives as optional text; when given, CDate must be able
        ' to parse it under the current culture before it is reformatted.
        If pDataOcorrenciaBoleto <> "" Then strSQL = strSQL & ", `data_ocorrencia_boleto`='" & Format(CDate(pDataOcorrenciaBoleto), "yyyy-MM-dd") & "' "
        strSQL = strSQL & "WHERE `id_fatura` = " & pIdFatura & " "
        strSQL = strSQL & "AND `id_parcela` = " & pIdParcela & " "
        strSQL = strSQL & "AND `id_sub_parcela` = " & pIdSubParcela & " "

        strErrorDesc = Executar(strSQL, 0)
        If strErrorDesc <> "" Then
            MsgBox("Ocorreu um erro ao realizar a baixa da parcela selecionada!" & vbNewLine & vbNewLine & strErrorDesc, vbExclamation)
            ' Stopping here prevents tax rows from being written for an installment that was not
            ' marked as paid.
            Exit Sub
        End If

        'Exclui possíveis impostos atribuídos a esta parcela
        If pIdSubParcela = 1 Then
            ' The delete is keyed by invoice and installment only, so settling sub-installment 1
            ' clears that installment's tax rows. Later sub-installments add their rows beside the
            ' existing ones.
            strSQL = "DELETE "
            strSQL = strSQL & "FROM `faturas_impostos` "
            strSQL = strSQL & "WHERE `id_fatura` = " & pIdFatura & " "
            strSQL = strSQL & "AND `id_parcela` = " & pIdParcela & " "

            strErrorDesc = Executar(strSQL, 0)
            If strErrorDesc <> "" Then
                MsgBox("Ocorreu um erro ao excluir possíveis impostos atribuídos a esta parcela!" & vbNewLine & vbNewLine & strErrorDesc, vbExclamation)
                Exit Sub
            End If
        End If

        'Lançamento de impostos retidos
        If pValorRetido > 0 Then

            Dim strContaConcCofins, strContaConcCsll, strContaConcIrrf, strContaConcPis As String

            strContaConcCofins = ""
            strContaConcCsll = ""
            strContaConcIrrf = ""
            strContaConcPis = ""

            ' Looks up the concession's debit account for each withheld tax. If the concession has
            ' no row, all four accounts stay empty strings and the inserts below still run.
            strSQL = "SELECT `conta_arrec_deb_cofins`, `conta_arrec_deb_csll`, `conta_arrec_deb_irrf`, `conta_arrec_deb_pis` "
            strSQL = strSQL & "FROM `concessoes` "
            strSQL = strSQL & "WHERE `id` = " & pIdConcessao & " "

            strErrorDesc = Consultar(strSQL, rs)
            If strErrorDesc <> "" Then
                ' The -1 marker means no row came back, which is not treated as an error; the
                ' recordset is closed so the next Consultar can reopen it.
                If strErrorDesc = "-1" Then
                    'Esta marcação deve ser usada quando a consulta não retorna dados (não executa commit no banco de dados)
                    rs.Close()
                Else
                    MsgBox("Ocorreu um erro ao consultar as contas contábeis dos impostos retidos!" & vbNewLine & vbNewLine & strErrorDesc, vbExclamation)
                    Exit Sub
                End If
            Else
                ' Appending an empty string turns a Null field into an empty string instead of
                ' raising an error.
                strContaConcCofins = rs.Fields("conta_arrec_deb_cofins").Value & ""
                strContaConcCsll = rs.Fields("conta_arrec_deb_csll").Value & ""
                strContaConcIrrf = rs.Fields("conta_arrec_deb_irrf").Value & ""
                strContaConcPis = rs.Fields("conta_arrec_deb_pis").Value & ""
                rs.Close()
            End If

            ' Stays 0 when the client lookup returns nothing, which sends the IRRF calculation
            ' down the differentiated-rate branch.
            Dim dblAliquotaCliente As Double = 0

            'Consulta a alíquota de retenção para definir a alíquota de retenção de IRRF do cliente
            strSQL = "SELECT `aliquota_retencao` "
            ' Joins client, invoice and installment to reach the client's withholding rate through
            ' codigo_ons.
            strSQL = strSQL & "FROM " & strTabelaClientes & " `c`, `faturas` `f`, `faturas_det` `p` "
            strSQL = strSQL & "WHERE `c`.`codigo_ons` = `f`.`codigo_ons` "
            strSQL = strSQL & "AND `f`.`id_fatura` = `p`.`id_fatura` "
            strSQL = strSQL & "AND `p`.`id_fatura` = " & pIdFatura & " "
            strSQL = strSQL & "AND `p`.`id_parcela` = " & pIdParcela & " "
            strSQL = strSQL & "AND `p`.`id_sub_parcela` = " & pIdSubParcela & " "

            ' Same three-way handling as the account lookup: real errors abort, and no data keeps
            ' the rate at 0.
            strErrorDesc = Consultar(strSQL, rs)
            If strErrorDesc <> "" Then
                If strErrorDesc = "-1" Then
                    'Esta marcação deve ser usada quando a consulta não retorna dados (não executa commit no banco de dados)
                    rs.Close()
                Else
                    MsgBox("Ocorreu um erro ao consultar a alíquota de retenção praticada pelo cliente!" & vbNewLine & vbNewLine & strErrorDesc, vbExclamation)
                    Exit Sub
                End If
            Else
                dblAliquotaCliente = rs.Fields("aliquota_retencao").Value
                rs.Close()
            End If

            'COFINS
            strSQL = "INSERT INTO `faturas_impostos` SET "
            strSQL = strSQL & "`id_fatura` = " & pIdFatura & ", "
            strSQL = strSQL & "`id_parcela` = " & pIdParcela & ", "
            strSQL = strSQL & "`tipo` = 'COFINS', "
            ' The rate comes from configuration, while the amount is computed from the full
            ' installment value rather than from pValorRetido. Commas become dots for SQL.
            strSQL = strSQL & "`aliquota` = " & Replace(GetConfig("aliquota.retencao.cofins", Nothing, False, 0), ",", ".") & ", "
            strSQL = strSQL & "`valor` = " & Replace(GetValorRetencaoCofins(pValorParcela), ",", ".") & ", "
            strSQL = strSQL & "`conta_contabil` = '" & TextoSql(strContaConcCofins) & "' "

            ' Each tax insert reports its own failure and the next one still runs, so only some of
            ' the four tax rows may end up written.
            strErrorDesc = Executar(strSQL, 0)
            If strErrorDesc <> "" Then
                MsgBox("Ocorreu um erro ao lançar o valor de COFINS da parcela selecionada!" & vbNewLine & vbNewLine & strErrorDesc, vbExclamation)
            End If

            'CSLL
            strSQL = "INSERT INTO `faturas_impostos` SET "
            strSQL = strSQL & "`id_fatura` = " & pIdFatura & ", "
            strSQL = strSQL & "`id_parcela` = " & pIdParcela & ", "
            strSQL = strSQL & "`tipo` = 'CSLL', "
            strSQL = strSQL & "`aliquota` = " & Replace(GetConfig("aliquota.retencao.csll", Nothing, False, 0), ",", ".") & ", "
            strSQL = strSQL & "`valor` = " & Replace(GetValorRetencaoCsll(pValorParcela), ",", ".") & ", "
            strSQL = strSQL & "`conta_contabil` = '" & TextoSql(strContaConcCsll) & "' "

            strErrorDesc = Executar(strSQL, 0)
            If strErrorDesc <> "" Then
                MsgBox("Ocorreu um erro ao lançar o valor de CSLL da parcela selecionada!" & vbNewLine & vbNewLine & strErrorDesc, vbExclamation)
            End If

            'IRRF
            strSQL = "INSERT INTO `faturas_impostos` SET "
            strSQL = strSQL & "`id_fatura` = " & pIdFatura & ", "
            strSQL = strSQL & "`id_parcela` = " & pIdParcela & ", "
            strSQL = strSQL & "`tipo` = 'IRRF', "
            ' A client rate of exactly 5.85 selects the standard IRRF rate setting; any other
            ' value, including 0 from a missing lookup, selects the irrfDif setting.
            strSQL = strSQL & "`aliquota` = " & Replace(IIf(dblAliquotaCliente = 5.85, GetConfig("aliquota.retencao.irrf", Nothing, False, 0), GetConfig("aliquota.retencao.irrfDif", Nothing, False, 0)), ",", ".") & ", "
            ' The same 5.85 test decides the second argument, False for the standard rate and True
            ' otherwise, so the stored rate and the amount follow the same branch.
            strSQL = strSQL & "`valor` = " & Replace(GetValorRetencaoIrrf(pValorParcela, IIf(dblAliquotaCliente = 5.85, False, True)), ",", ".") & ", "
            strSQL = strSQL & "`conta_contabil` = '" & TextoSql(strContaConcIrrf) & "' "

            strErrorDesc = Executar(strSQL, 0)
            If strErrorDesc <> "" Then
                MsgBox("Ocorreu um erro ao lançar o valor de IRRF da parcela selecionada!" & vbNewLine & vbNewLine & strErrorDesc, vbExclamation)
            End If

            'PIS
            strSQL = "INSERT INTO `faturas_impostos` SET "
            strSQL = strSQL & "`id_fatura` = " & pIdFatura & ", "
            strSQL = strSQL & "`id_parcela` = " & pIdParcela & ", "
            strSQL = strSQL & "`tipo` = 'PIS', "
            strSQL = strSQL & "`aliquota` = " & Replace(GetConfig("aliquota.retencao.pis", Nothing, False, 0), ",", ".") & ", "
            strSQL = strSQL & "`valor` = " & Replace(GetValorRetencaoPis(pValorParcela), ",", ".") & ", "
            strSQL = strSQL & "`conta_contabil` = '" & TextoSql(strContaConcPis) & "' "

            strErrorDesc = Executar(strSQL, 0)
            If strErrorDesc <> "" Then
                MsgBox("Ocorreu um erro ao lançar o valor de PIS da parcela selecionada!" & vbNewLine & vbNewLine & strErrorDesc, vbExclamation)
            End If

        End If

    End Sub

    ''' <summary>
    ''' True only when exactly one bank row has this ledger account; zero matches, duplicates or a
    ''' failed query all yield False.
    ''' </summary>
    Public Function BancoExiste(ByVal pBanco As String) As Boolean

        Dim strSQL As String = ""
        Dim strErrorDesc As String = ""
        Dim rs As New ADODB.Recordset

        strSQL = "SELECT COUNT(*) AS `qtde` "
        strSQL = strSQL & "FROM `bancos` "
        strSQL = strSQL & "WHERE `conta_contabil` = '" & TextoSql(pBanco) & "' "

        strErrorDesc = Consultar(strSQL, rs)
        If strErrorDesc <> "" Then

            Exit Function
        End If

        If rs.Fields("qtde").Value = 1 Then
            BancoExiste = True
        Else
            BancoExiste = False
        End If

    End Function

    ''' <summary>
    ''' Fills the combo with one entry per e-mail account, ordered by id, and preselects the default
    ''' account. Entries start with the id padded to five digits. Id 7 becomes 00007 -
    ''' sender&lt;address&gt; when showSenderNameAndAdress is set, or 00007 - address otherwise.
    ''' </summary>
    Public Sub CarregaComboContasEmail(ByRef pComboBox As ComboBox,
                                       Optional showSenderNameAndAdress As Boolean = False)

        Dim strSQL As String = ""
        Dim strErrorDesc As String = ""
        Dim rs As New ADODB.Recordset
        Dim idContaPadrao As Integer = 0

        ' The combo is cleared first, so a failed or empty query leaves it with no items.
        pComboBox.Items.Clear()

        strSQL = "SELECT `id`, `nome_remetente`, `email_remetente`, `conta_padrao` "
        strSQL = strSQL & "FROM `contas_email` "
        strSQL = strSQL & "ORDER BY `id` "

        strErrorDesc = Consultar(strSQL, rs)
        If strErrorDesc <> "" Then
            If strErrorDesc = "-1" Then
                'Esta marcação deve ser usada quando a consulta não retorna dados (não executa commit no banco de dados)
                Exit Sub
            Else
                Exit Sub
            End If
        Else
            ' Walks every row; entries are added in id order, as the ORDER BY returns them.
            While Not rs.EOF
                If showSenderNameAndAdress Then

                    pComboBox.Items.Add(Format(rs.Fields("id").Value, "00000") & " - " &
                                        rs.Fields("nome_remetente").Value.ToString & "<" & rs.Fields("email_remetente").Value.ToString & ">")
                Else

                    pComboBox.Items.Add(Format(rs.Fields("id").Value, "00000") & " - " &
                                        rs.Fields("email_remetente").Value.ToString)

                End If
                ' When several accounts are flagged as default, the last one in id order wins.
                If CBool(rs.Fields("conta_padrao").Value) Then idContaPadrao = CInt(rs.Fields("id").Value)
                rs.MoveNext()
            End While

            If idContaPadrao > 0 Then

                ' FindString matches by prefix, and the fixed-width padded id plus separator picks
                ' out that one entry.
                pComboBox.SelectedIndex = pComboBox.FindString(Format(idContaPadrao, "00000") & " - ")

            Else

                ' Without a default account the first entry is chosen.
                pComboBox.SelectedIndex = 0

            End If
        End If

    End Sub

    Public Sub CenterFormByOwner(ByRef pForm As System.Windows.Forms.Form, ByRef pOwner As System.Windows.Forms.Form)
        ' Centres the form on the owner's bounds. An owner at Left 100 and 800 wide, with a
        ' 400-wide form, gives 100 + 400 - 200 = 300. The division yields a Double that VB rounds
        ' when assigning to the Integer property.
        pForm.Left = (pOwner.Width / 2) - (pForm.Width / 2) + pOwner.Left
        pForm.Top = (pOwner.Height / 2) - (pForm.Height / 2) + pOwner.Top
    End Sub

    ''' <summary>
    ''' Existence depends only on whether Consultar reports rows; any error, not just the no-data
    ''' marker, also reads as False.
    ''' </summary>
    Public Function ClienteExiste(ByVal pCodigoOns As Integer) As Boolean

        Dim strSQL As String = ""
        Dim strErrorDesc As String = ""
        Dim rs As New ADODB.Recordset

        strSQL = "SELECT `codigo_ons` "
        strSQL = strSQL & "FROM " & strTabelaClientes & " "
        strSQL = strSQL & "WHERE `codigo_ons` = " & pCodigoOns & " "

        strErrorDesc = Consultar(strSQL, rs)
        If strErrorDesc <> "" Then
            If strErrorDesc = "-1" Then
                'Esta marcação deve ser usada quando a consulta não retorna dados (não executa commit no banco de dados)
                ClienteExiste = False
            Else
                ClienteExiste = False
            End If
        Else
            ClienteExiste = True
        End If

    End Function

    ''' <summary>
    ''' Returns True and passes the stored value back through paramValue when the setting exists.
    ''' Otherwise it returns False and leaves paramValue untouched.
    ''' </summary>
    Public Function ConfigExists(ByVal paramName As String, Optional ByRef paramValue As Object = Nothing) As Boolean

        Dim strSQL As String = ""
        Dim strErrorDesc As String = ""
        Dim rs As New ADODB.Recordset

        strSQL = "SELECT `valor` "
        strSQL = strSQL & "FROM `configuracoes` "
        strSQL = strSQL & "WHERE `nome` = '" & TextoSql(paramName) & "' "

        strErrorDesc = Consultar(strSQL, rs)
        If strErrorDesc <> "" Then

            Exit Function
        End If

        ' Only the first row is read if several settings share the name.
        paramValue = rs.Fields("valor").Value

        ConfigExists = True

    End Function

    ''' <summary>
    ''' Cria as pastas na string (path) passada,
    ''' </summary>
    ''' <param name="pCaminho"></param>
    ''' <remarks></remarks>
    Public Sub CriarPastas(ByVal pCaminho As String)

        ' Builds the folder path one segment at a time. C:\dados\saida\arq.txt creates C:\,
        ' C:\dados\ and C:\dados\saida\ as needed, because GetDirectoryName drops the file name.
        Dim strCaminho As String = ""
        Dim arrDiretorio = Split(System.IO.Path.GetDirectoryName(pCaminho), "\")

        For Each Diretorio In arrDiretorio

            strCaminho = strCaminho & Diretorio & "\"

            If Not System.IO.Directory.Exists(strCaminho) Then
                System.IO.Directory.CreateDirectory(strCaminho)
            End If

        Next

    End Sub

    ''' <summary>
    ''' Criptografa uma string. Basta passar a string como parãmetro que o valor logo é retornado criptografado.
    ''' </summary>
    ''' <param name="Texto">Parâmetro. Espera-se uma string.</param>
    ''' <returns>A string criptografada</returns>
    ''' <remarks></remarks>
    Public Function Crypt(ByVal Texto As String) As String
        ' Flips the high bit of each character code: codes below 128 move up by 128 and codes
        ' above 128 move down. So 65 becomes 193 and 193 becomes 65 again, which means applying
        ' Crypt twice restores the text.
        Dim intLen As Integer
        Dim Contador As Integer
        Dim strTemp As String = ""

        intLen = Len(Texto)
        For Contador = 1 To intLen
            If Asc(Mid(Texto, Contador, 1)) < 128 Then
                strTemp = Asc(Mid(Texto, Contador, 1)) + 128
            ElseIf Asc(Mid(Texto, Contador, 1)) > 128 Then
                strTemp = Asc(Mid(Texto, Contador, 1)) - 128
            End If
            ' Used as a statement, Mid$ overwrites the character in place, so the length of Texto
            ' never changes.
            Mid$(Texto, Contador, 1) = Chr(strTemp)
        Next Contador
        Crypt = Texto
        Return Crypt
    End Function

    ''' <summary>
    ''' Baixa um arquivo da Internet.
    ''' </summary>
    ''' <param name="pArquivoOrigem">Caminho do diretório e do arquivo na Internet.</param>
    ''' <param name="pProxy">Indica se o download deverá ser feito através de um proxy.</param>
    ''' <param name="pProxyHost">O host do proxy.</param>
    ''' <param name="pProxyUser">O usuário do proxy, se necessário.</param>
    ''' <param name="pProxyPass">A senha do usuário do proxy, se necessário.</param>
    ''' <returns>
    ''' Um stream com o conteúdo baixado, se o download foi bem sucedido.
    ''' Nothing, se o download falhou.
    ''' </returns>
    ''' <remarks></remarks>
    ''' 
    Public Function DownloadFile(ByVal pArquivoOrigem As String, _
                                 Optional ByVal pProxy As Boolean = False, _
                                 Optional ByVal pProxyHost As String = "", _
                                 Optional ByVal pProxyUser As String = "", _
                                 Optional ByVal pProxyPass As String = "") As Stream

        ' Returns the whole response body as a MemoryStream, or Nothing on any exception,
        ' including HTTP error statuses raised by GetResponse. The response is closed in Finally
        ' whatever the outcome.
        Dim wresp As System.Net.HttpWebResponse = Nothing

        Try

            ' Force the use of Tls because (some) old ciphers have been
            ' deprecated
            ' now it's doing Tls12
            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12

            ' The TLS setting above goes through ServicePointManager and is process-wide, so later
            ' requests made elsewhere in the application also use TLS 1.2.
            Dim wreq As System.Net.HttpWebRequest = CType(HttpWebRequest.Create(pArquivoOrigem), System.Net.HttpWebRequest)

            If pProxy Then
                Dim proxy As WebProxy
                ' The True argument bypasses the proxy for local addresses; credentials are
                ' attached even when user and password are empty.
                proxy = New WebProxy(pProxyHost, True, Nothing, New NetworkCredential(pProxyUser, pProxyPass))
                wreq.Proxy = proxy
            End If

            wresp = CType(wreq.GetResponse(), System.Net.HttpWebResponse)

            Dim file As System.IO.Stream = wresp.GetResponseStream()
            ' Each Read waits at most ten seconds before raising, which ends the download through
            ' the Catch.
            file.ReadTimeout = 10000
            Dim total As Integer = CInt(wresp.ContentLength)
            ' With a known Content-Length the buffer is sized exactly; 2048 bytes gives indices 0
            ' to 2047. An unknown length (-1) gives an empty buffer and skips the loop.
            Dim reading = New Byte(Math.Max(total, 0) - 1) {}
            Dim totalBytesRead As Integer = reading.Length
            Dim startPos As Integer = 0
            ' Loops because Read may return fewer bytes than asked; a zero read means the server
            ' closed the stream.
            While totalBytesRead > 0
                Dim bytesRead As Integer = file.Read(reading, startPos, totalBytesRead)
                If bytesRead = 0 Then
                    Exit While
                End If
                startPos += bytesRead
                totalBytesRead -= bytesRead
                ' Lets the UI process messages between chunks so the window stays responsive
                ' during the download.
                Application.DoEvents()
            End While
            ' When the length is unknown, the rest of the stream is copied into memory in one go
            ' and replaces the empty buffer.
            If total < 0 Then
                Dim conteudo As New MemoryStream()
                file.CopyTo(conteudo)
                reading = conteudo.ToArray()
            End If

            DownloadFile = New MemoryStream(reading)

        Catch ex As Exception

            DownloadFile = Nothing

        Finally

            If wresp IsNot Nothing Then wresp.Close()

        End Try

    End Function

    ''' <summary>
    ''' Baixa um arquivo da Internet.
    ''' </summary>
    ''' <param name="pArquivoOrigem">Caminho do diretório e do arquivo na Internet.</param>
    ''' <param name="pArquivoDestino">Caminho do diretório e do arquivo a ser criado.</param>
    ''' <param name="pProgressBarEx">O objeto ProgressBarEx que irá mostrar o progresso.</param>
    ''' <param name="pLabelArquivo">O objeto Label que irá mostrar o nome do arquivo baixado.</param>
    ''' <param name="pLabelProgresso">O objeto Label que irá mostrar o progresso.</param>
    ''' <param name="pProxy">Indica se o download deverá ser feito através de um proxy.</param>
    ''' <param name="pProxyHost">O host do proxy.</param>
    ''' <param name="pProxyUser">O usuário do proxy, se necessário.</param>
    ''' <param name="pProxyPass">A senha do usuário do proxy, se necessário.</param>
    ''' <returns>
    ''' Uma string em branco, se o download foi bem sucedido.
    ''' Uma string com a mensagem de erro, se o download falhou.
    ''' </returns>
    ''' <remarks></remarks>
    Public Function DownloadFile(ByVal pArquivoOrigem As String, _
                                 ByVal pArquivoDestino As String, _
                                 Optional ByRef pProgressBarEx As ProgressBarEx = Nothing, _
                                 Optional ByRef pLabelArquivo As Label = Nothing, _
                                 Optional ByRef pLabelProgresso As Label = Nothing, _
                                 Optional ByVal pProxy As Boolean = False, _
                                 Optional ByVal pProxyHost As String = "", _
                                 Optional ByVal pProxyUser As String = "", _
                                 Optional ByVal pProxyPass As String = "") As String

        ' Downloads to a file, showing progress on the optional controls. Returns an empty string
        ' on success or the exception message on failure. The streams are also closed in Finally,
        ' so an error mid-download still releases them.
        Dim wresp As System.Net.HttpWebResponse = Nothing
        Dim file As System.IO.Stream = Nothing
        Dim output As FileStream = Nothing

        Try


            Dim wreq As System.Net.HttpWebRequest = CType(HttpWebRequest.Create(pArquivoOrigem), System.Net.HttpWebRequest)

            If pProxy Then
                Dim proxy As WebProxy
                proxy = New WebProxy(pProxyHost, True, Nothing, New NetworkCredential(pProxyUser, pProxyPass))
                wreq.Proxy = proxy
            End If

            wresp = CType(wreq.GetResponse(), System.Net.HttpWebResponse)

            file = wresp.GetResponseStream()
            file.ReadTimeout = 10000
            Dim total As Integer = CInt(wresp.ContentLength)
            ' VB array bounds are inclusive, so the buffer is one byte larger than Content-Length.
            ' For 1000 bytes the loop asks for 1001 and stops when the server ends the stream
            ' after 1000.
            Dim reading = New Byte((total)) {}
            Dim totalBytesRead As Integer = reading.Length
            Dim startPos As Integer = 0
            ' When the length is unknown, the whole body is read at once. startPos is set to its
            ' size, so the loop below is skipped and the write uses that size.
            If total < 0 Then
                Dim conteudo As New MemoryStream()
                file.CopyTo(conteudo)
                reading = conteudo.ToArray()
                startPos = reading.Length
            End If
            If pProgressBarEx IsNot Nothing Then
                pProgressBarEx.Minimum = startPos
                ' For 1000 bytes the bar runs from 0 to 1000; when the length is unknown, minimum
                ' and maximum both equal the downloaded size.
                pProgressBarEx.Maximum = Math.Max(startPos, totalBytesRead - 1)
            End If
            If pLabelArquivo IsNot Nothing Then
                pLabelArquivo.Text = "Baixando arquivo '" & System.IO.Path.GetFileName(pArquivoDestino) & "'..."
            End If
            If pLabelProgresso IsNot Nothing Then
                ' A count of zero renders as an empty string, because the pattern has no mandatory
                ' digit.
                pLabelProgresso.Text = "Progresso: " & Format(startPos, "###,###,###,###") & " de " & Format(startPos + (totalBytesRead - 1), "###,###,###,###") & " bytes."
            End If
            While totalBytesRead > 0
                Dim bytesRead As Integer = file.Read(reading, startPos, totalBytesRead)
                If bytesRead = 0 Then
                    Exit While
                End If
                startPos += bytesRead
                totalBytesRead -= bytesRead
                ' The progress value is the number of bytes received so far, which stays within
                ' the range set above.
                If pProgressBarEx IsNot Nothing Then pProgressBarEx.Value = startPos
                If pLabelArquivo IsNot Nothing Then
                    pLabelArquivo.Text = "Baixando arquivo '" & System.IO.Path.GetFileName(pArquivoDestino) & "'..."
                End If
                If pLabelProgresso IsNot Nothing Then
                    pLabelProgresso.Text = "Progresso: " & Format(startPos, "###,###,###,###") & " de " & Format(startPos + totalBytesRead - 1, "###,###,###,###") & " bytes."
                End If
                Application.DoEvents()
            End While

            'Salva o arquivo no disco
            CriarPastas(pArquivoDestino)
            ' Folders are created first so FileStream does not fail on a missing directory;
            ' FileMode.Create overwrites an existing file.
            output = New FileStream(pArquivoDestino, FileMode.Create, FileAccess.Write)
            ' Writes only the bytes actually received, startPos, so the spare trailing byte of the
            ' buffer is never saved.
            output.Write(reading, 0, startPos)

            'Fecha os arquivos abertos
            file.Close()
            output.Close()

            Return ""

        Catch ex As Exception

            Return ex.Message

        Finally

            If output IsNot Nothing Then output.Close()
            If file IsNot Nothing Then file.Close()
            If wresp IsNot Nothing Then wresp.Close()

        End Try

    End Function

    ''' <summary>
    ''' Prepara um texto para ser usado entre aspas simples numa instrução SQL.
    ''' </summary>
    Private Function TextoSql(ByVal pTexto As String) As String
        ' Backslashes are doubled before quotes so the added characters are not escaped twice;
        ' d'agua\x becomes d''agua\\x.
        Return Replace(Replace(pTexto, "\", "\\"), "'", "''")
    End Function

End Module
