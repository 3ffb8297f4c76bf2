Imports System.IO

''' <summary>
''' Lê o arquivo de retorno do banco de boleto.numeroBanco, decodifica cada ocorrência com o módulo
''' do banco, baixa as parcelas liquidadas (BaixarParcela), atualiza o estado dos boletos e lista
''' o que aconteceu. O item [TESTES] do menu abre esta mesma tela.
''' </summary>
Public Class frmBoletosProcessarArquivoRetornoExterno

#Region " Eventos do Formulário "
    Private Sub frmBoletosProcessarArquivoRetornoExterno_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.ShowInTaskbar = GetConfig("sistema.forms.showInTaskbar", True, False, 0)
        Me.BringToFront()
    End Sub

    ''' <summary>
    ''' Closing brings the owner forward and disposes the form, as the other boleto windows do.
    ''' </summary>
    Private Sub frmBoletosProcessarArquivoRetornoExterno_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles MyBase.FormClosed
        If Me.Owner IsNot Nothing Then
            Me.Owner.BringToFront()
        End If
        Me.Dispose()
    End Sub
#End Region

#Region " Botões "
    Private Sub btProcessar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btProcessar.Click
        ProcessarArquivo()
    End Sub

    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub btProcurarArquivo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btProcurarArquivo.Click
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtArquivo.Text = OpenFileDialog1.FileName
        End If
    End Sub
#End Region

    ''' <summary>
    ''' CNAB 240 (BB, Caixa, Santander): cada título vem num segmento T seguido do seu segmento U.
    ''' CNAB 400 (BNB, Bradesco, Itaú): cada título vem num registro de transação tipo 1.
    ''' </summary>
    Private Sub ProcessarArquivo()
        Dim strSQL As String = ""
        Dim rs As New ADODB.Recordset
        Dim strContaContabil As String = ""
        ' This uses the same three-digit bank number as the remittance screen, so 1 becomes "001".
        Dim strBanco As String = Format(Val(GetConfig("boleto.numeroBanco", 0, False, 0)), "000")

        If txtArquivo.Text = "" OrElse Not File.Exists(txtArquivo.Text) Then
            ShowCenteredMessageBox.ShowMsgBox(Me, "Por favor, selecione um arquivo de retorno existente!", nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If

        Dim vLinhas() As String = File.ReadAllLines(txtArquivo.Text, System.Text.Encoding.Default)
        ' O header CNAB 400 começa com "02RETORNO" e traz o banco em 77-79; o CNAB 240, em 1-3.
        Dim bln400 As Boolean = vLinhas.Length > 0 AndAlso Strings.Left(vLinhas(0), 2) = "02"

        ' For CNAB 400 the bank comes from columns 77-79 of the header, otherwise from its first
        ' three characters; an empty file or another bank stops before the database is touched.
        If vLinhas.Length = 0 OrElse IIf(bln400, Mid(vLinhas(0), 77, 3), Strings.Left(vLinhas(0), 3)) <> strBanco Then
            ShowCenteredMessageBox.ShowMsgBox(Me, "O arquivo selecionado não é um arquivo de retorno do banco " & strBanco & " (configuração boleto.numeroBanco)!", nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If

        ' Conta contábil da conta bancária deste banco (a conta padrão primeiro), gravada na baixa
        strSQL = "SELECT `conta_contabil` FROM `bancos` WHERE CAST(`numero` AS UNSIGNED) = ? ORDER BY `conta_padrao` DESC "
        If ConsultarParametros(strSQL, rs, CInt(strBanco)) = "" Then strContaContabil = rs.Fields("conta_contabil").Value & ""

        ' The list is cleared only after the file checks pass.
        lvOcorrencias.Items.Clear()

        ' Trailer lines and other non-detail records fail the record-type tests below and are
        ' skipped.
        For i As Integer = 1 To vLinhas.Length - 1
            Dim strLinha As String = vLinhas(i)
            Dim strNossoNumero As String = ""
            Dim strIdentificacao As String = ""
            Dim strTexto As String = ""
            Dim strOcorrencia As String = ""
            Dim dblValorPago As Double = 0
            Dim dtmOcorrencia, dtmVencimento As Date

            If bln400 Then
                ' Only transaction records (type 1) count. Values are in cents, e.g.
                ' "0000000095350" in columns 254-266 gives 953.50; dates are ddMMaa.
                If Strings.Left(strLinha, 1) <> "1" Then Continue For
                strOcorrencia = Mid(strLinha, 109, 2)
                dtmOcorrencia = GetDataRetorno(Mid(strLinha, 111, 6))
                dtmVencimento = GetDataRetorno(Mid(strLinha, 147, 6))
                dblValorPago = Val(Mid(strLinha, 254, 13)) / 100
            Else
                ' Only detail records of segment T count. The occurrence date and paid value come
                ' from the next line, taken as its U segment, so a T on the last line is skipped
                ' because there is no next line.
                If Mid(strLinha, 8, 1) <> "3" OrElse Mid(strLinha, 14, 1) <> "T" OrElse i = vLinhas.Length - 1 Then Continue For
                strOcorrencia = Mid(strLinha, 16, 2)
                dtmOcorrencia = GetDataRetorno(Mid(vLinhas(i + 1), 138, 8))
                dtmVencimento = GetDataRetorno(Mid(strLinha, 74, 8))
                dblValorPago = Val(Mid(vLinhas(i + 1), 78, 15)) / 100
            End If

            ' Each bank fills the nosso número, an identification ending with the installment ids,
            ' and the occurrence text; the Santander and Itaú branches also replace the due date
            ' read above.
            Select Case strBanco
                Case "001" ' O módulo do BB não tem decodificadores: a identificação volta no número do documento
                    strNossoNumero = Trim(Mid(strLinha, 38, 20))
                    strIdentificacao = Trim(Mid(strLinha, 59, 15))
                    strTexto = "Ocorrência " & strOcorrencia
                Case "104"
                    strNossoNumero = modBoletoCaixaEconomica.GetNossoNumero(Val(Mid(strLinha, 42, 15)))
                    strIdentificacao = modBoletoCaixaEconomica.GetIdentificacaoBoleto(strNossoNumero)
                    If strIdentificacao = "" Then strIdentificacao = modBoletoCaixaEconomica.GetIdentificacaoBoletoCNPJ(Strings.Right(Mid(strLinha, 134, 15), 14), dtmVencimento, Val(Mid(strLinha, 82, 15)) / 100, Mid(strLinha, 59, 6), Mid(strLinha, 65, 2), Mid(strLinha, 67, 1), strNossoNumero)
                    strTexto = modBoletoCaixaEconomica.GetCodigoOcorrencia(strOcorrencia, Mid(strLinha, 214, 10))
                Case "033"
                    strNossoNumero = Mid(strLinha, 41, 13)
                    strIdentificacao = modBoletoSantander.GetIdentificacaoBoleto(strNossoNumero)
                    strTexto = modBoletoSantander.GetCodigoOcorrencia(strOcorrencia, Mid(strLinha, 209, 10))
                    dtmVencimento = GetDataRetorno(Mid(strLinha, 70, 8))
                Case "004" ' O módulo do BNB não localiza o título: a identificação volta no número de controle
                    strNossoNumero = Mid(strLinha, 63, 8)
                    strIdentificacao = Trim(Mid(strLinha, 38, 25))
                    strTexto = modBoletoBancoDoNordeste.GetOcorrencia(strOcorrencia) & " " & modBoletoBancoDoNordeste.GetMensagemErro(Mid(strLinha, 280, 77))
                Case "237"
                    strNossoNumero = Mid(strLinha, 71, 12)
                    strIdentificacao = modBoletoBradesco.GetIdentificacaoBoleto(strNossoNumero)
                    strTexto = modBoletoBradesco.GetCodigoOcorrencia(strOcorrencia, Mid(strLinha, 319, 10))
                Case "341" ' Nosso número como GetNossoNumero o grava: carteira/número-DAC
                    ' For example, columns reading 109, 12345678 and 9 give "109/12345678-9".
                    strNossoNumero = Mid(strLinha, 83, 3) & "/" & Mid(strLinha, 86, 8) & "-" & Mid(strLinha, 94, 1)
                    strIdentificacao = modBoletoItau.GetIdentificacaoBoleto(strNossoNumero)
                    strTexto = modBoletoItau.GetCodigoOcorrencia(strOcorrencia, Mid(strLinha, 378, 8))
                    dtmVencimento = modBoletoItau.GetDataVencimentoBoleto(strIdentificacao)
            End Select

            ' A identificação termina com a fatura (6), a parcela (2) e a sub-parcela (1).
            Dim strIds As String = Strings.Right(strIdentificacao, 9)
            ' The last nine characters split as invoice, installment and sub-installment, e.g.
            ' "000123041" gives invoice 123, installment 4 and sub-installment 1.
            Dim item As ListViewItem = lvOcorrencias.Items.Add(strNossoNumero)
            item.SubItems.Add(strIds)
            ' Line breaks in the decoded text are replaced so it fits in one list column.
            item.SubItems.Add(strOcorrencia & " - " & Replace(Trim(strTexto & ""), vbNewLine, " "))
            item.SubItems.Add(Format(dblValorPago, "Standard"))

            ' A non-numeric tail, including an empty identification, is listed as not found and
            ' changes nothing.
            If IsNumeric(strIds) Then
                item.SubItems.Add(RegistrarOcorrencia(CLng(Strings.Left(strIds, 6)), CInt(Mid(strIds, 7, 2)), CInt(Strings.Right(strIds, 1)), strOcorrencia, dblValorPago, dtmOcorrencia, dtmVencimento, strContaContabil))
            Else
                item.SubItems.Add("Boleto não encontrado")
            End If
        Next

        ' The message appears after the whole loop, whatever each line's result; the per-line
        ' outcomes are only in the list.
        ShowCenteredMessageBox.ShowMsgBox(Me, "Arquivo de retorno processado!", nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' 02 entrada confirmada, 06 liquidação (baixa a parcela), 03 (51 no BNB) entrada rejeitada;
    ''' as outras ocorrências só são listadas. Devolve o que foi feito.
    ''' </summary>
    Private Function RegistrarOcorrencia(ByVal pIdFatura As Long, ByVal pIdParcela As Integer, ByVal pIdSubParcela As Integer, ByVal pOcorrencia As String, _
                                         ByVal pValorPago As Double, ByVal pDataOcorrencia As Date, ByVal pDataVencimento As Date, ByVal pContaContabil As String) As String
        Dim strSQL As String = ""
        Dim strErro As String = ""
        Dim strStatus As String = ""
        Dim strResultado As String = ""
        Dim rs As New ADODB.Recordset

        Select Case pOcorrencia
            Case "02"
                strStatus = "Aprovado"
                strResultado = "Entrada confirmada"
            Case "06"
                strSQL = "SELECT `f`.`id_concessao`, `f`.`codigo_ons`, CAST(`p`.`valor_parcela` AS DOUBLE) AS `valor_parcela` "
                strSQL &= "FROM `faturas` `f`, `faturas_det` `p` "
                strSQL &= "WHERE `f`.`id_fatura` = `p`.`id_fatura` "
                strSQL &= "AND `p`.`id_fatura` = ? AND `p`.`id_parcela` = ? AND `p`.`id_sub_parcela` = ? "
                strSQL &= "AND `p`.`valor_pago` = 0 "
                ' The query only finds the installment while valor_pago is 0. "-1" therefore means
                ' it is already settled or the ids match no installment, and the method returns
                ' before touching boletos; a second liquidation record for the same installment
                ' lands here.
                strErro = ConsultarParametros(strSQL, rs, pIdFatura, pIdParcela, pIdSubParcela)
                If strErro = "-1" Then Return "Parcela já baixada"
                If strErro <> "" Then Return strErro

                ' The retention is recomputed from the stored installment value and client code,
                ' as GerarBoletos did for the boleto value. The paid value comes from the file,
                ' and the occurrence date is both the payment date and, formatted dd/MM/yyyy, the
                ' last argument.
                BaixarParcela(rs.Fields("id_concessao").Value, pIdFatura, pIdParcela, pIdSubParcela, pValorPago, _
                              GetValorRetencaoTotal(rs.Fields("valor_parcela").Value, rs.Fields("codigo_ons").Value), rs.Fields("valor_parcela").Value, _
                              True, pDataOcorrencia, pDataVencimento, pContaContabil, "Boleto", Format(pDataOcorrencia, "dd/MM/yyyy"))
                strStatus = "Pago"
                strResultado = "Parcela baixada"
            Case "03", "51"
                strStatus = "Rejeitado"
                strResultado = "Entrada rejeitada"
            Case Else
                ' Other codes return before the UPDATE, leaving the boleto status as it was.
                Return "Sem alteração"
        End Select

        strSQL = "UPDATE `boletos` SET `status` = ? "
        strSQL &= "WHERE `id_fatura` = ? AND `id_parcela` = ? AND `id_sub_parcela` = ? "
        ' The status UPDATE runs for 02, 06, 03 and 51; the result is the action text or the error
        ' text.
        strErro = ExecutarParametros(strSQL, strStatus, pIdFatura, pIdParcela, pIdSubParcela)

        Return IIf(strErro = "", strResultado, strErro)
    End Function

    ''' <summary>
    ''' Datas do retorno: ddMMaa no CNAB 400 e ddMMaaaa no CNAB 240.
    ''' </summary>
    Private Function GetDataRetorno(ByVal pData As String) As Date
        ' A six-character date is ddMMaa, with the year taken as 2000 plus its last two digits;
        ' any other length is read as ddMMaaaa.
        If Len(pData) = 6 Then
            Return DateSerial(2000 + Val(Strings.Right(pData, 2)), Val(Mid(pData, 3, 2)), Val(Strings.Left(pData, 2)))
        Else
            Return DateSerial(Val(Strings.Right(pData, 4)), Val(Mid(pData, 3, 2)), Val(Strings.Left(pData, 2)))
        End If
    End Function

End Class
