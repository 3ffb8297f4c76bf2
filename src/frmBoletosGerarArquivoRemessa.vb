Imports System.IO

''' <summary>
''' Gera os boletos das parcelas em aberto marcadas (nosso número, código de barras, linha digitável)
''' e grava o arquivo de remessa, pelo módulo do banco de boleto.numeroBanco.
''' </summary>
Public Class frmBoletosGerarArquivoRemessa

#Region " Eventos do Formulário "
    Private Sub frmBoletosGerarArquivoRemessa_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.ShowInTaskbar = GetConfig("sistema.forms.showInTaskbar", True, False, 0)
        Me.BringToFront()

        ' The list is filled on load and refilled at the end of each generation.
        ListarParcelas()
    End Sub

    Private Sub frmBoletosGerarArquivoRemessa_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles MyBase.FormClosed
        If Me.Owner IsNot Nothing Then
            Me.Owner.BringToFront()
        End If
        ' Disposing in FormClosed means each opening needs a new instance.
        Me.Dispose()
    End Sub
#End Region

#Region " Botões "
    Private Sub btGerar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btGerar.Click
        GerarBoletos()
    End Sub

    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub btProcurarArquivo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btProcurarArquivo.Click
        ' Only the path is chosen here; GerarBoletos writes the file.
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtArquivo.Text = SaveFileDialog1.FileName
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Parcelas não pagas de faturas não canceladas que ainda não têm boleto (ou cujo boleto foi cancelado).
    ''' </summary>
    Private Sub ListarParcelas()
        Dim strSQL As String = ""
        Dim strErro As String = ""
        Dim rs As New ADODB.Recordset

        lvParcelas.Items.Clear()

        ' The LEFT JOIN keeps installments without a boletos row, whose status then reads NULL,
        ' and the WHERE also admits installments whose boleto was cancelled. Any other status,
        ' such as the 'Gerado' written by GerarBoletos, hides the installment. Rows come ordered
        ' by due date first.
        strSQL = "SELECT `p`.`id_fatura`, `p`.`id_parcela`, `p`.`id_sub_parcela`, `f`.`codigo_ons`, `c`.`razao_social`, `p`.`data_vencimento`, `p`.`valor_parcela` "
        strSQL &= "FROM `faturas` `f` "
        strSQL &= "INNER JOIN `faturas_det` `p` ON `p`.`id_fatura` = `f`.`id_fatura` "
        strSQL &= "INNER JOIN " & strTabelaClientes & " `c` ON `c`.`codigo_ons` = `f`.`codigo_ons` "
        strSQL &= "LEFT JOIN `boletos` `b` ON `b`.`id_fatura` = `p`.`id_fatura` AND `b`.`id_parcela` = `p`.`id_parcela` AND `b`.`id_sub_parcela` = `p`.`id_sub_parcela` "
        strSQL &= "WHERE `f`.`flag_cancelada` = 'N' "
        strSQL &= "AND `p`.`valor_pago` = 0 "
        strSQL &= "AND (`b`.`status` IS NULL OR `b`.`status` = 'Cancelado') "
        strSQL &= "ORDER BY `p`.`data_vencimento`, `p`.`id_fatura`, `p`.`id_parcela`, `p`.`id_sub_parcela` "

        strErro = Consultar(strSQL, rs)
        Select Case strErro
            Case ""
                Do While Not rs.EOF
                    ' O código ONS vai na Tag: a retenção do cliente entra no valor do boleto.
                    Dim item As ListViewItem = lvParcelas.Items.Add(Format(rs.Fields("id_fatura").Value, "000000"))
                    item.SubItems.Add(Format(rs.Fields("id_parcela").Value, "00"))
                    item.SubItems.Add(rs.Fields("id_sub_parcela").Value)
                    item.SubItems.Add(rs.Fields("codigo_ons").Value & " - " & rs.Fields("razao_social").Value)
                    item.SubItems.Add(Format(rs.Fields("data_vencimento").Value, "dd/MM/yyyy"))
                    item.SubItems.Add(Format(rs.Fields("valor_parcela").Value, "Standard"))
                    item.Tag = rs.Fields("codigo_ons").Value
                    rs.MoveNext()
                Loop
            ' "-1" means no rows, so the list stays empty without a message.
            Case "-1"
                ' Nenhuma parcela em aberto sem boleto
            Case Else
                ShowCenteredMessageBox.ShowMsgBox(Me, "Ocorreu um erro ao listar as parcelas em aberto!" & vbNewLine & vbNewLine & strErro, nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Select
    End Sub

    Private Sub GerarBoletos()
        Dim strSQL As String = ""
        Dim strErro As String = ""
        Dim strFiltro As String = ""
        Dim lstChaves As New List(Of Object)
        Dim strRemessa As String = ""
        Dim rs As New ADODB.Recordset
        ' The bank number is padded to three digits, so a setting of 1 gives "001"; a non-numeric
        ' setting gives "000", which the check below rejects.
        Dim strBanco As String = Format(Val(GetConfig("boleto.numeroBanco", 0, False, 0)), "000")

        ' All three checks run before any write, so a missing selection, a missing path or an
        ' unsupported bank leaves the database untouched.
        If lvParcelas.CheckedItems.Count = 0 Then
            ShowCenteredMessageBox.ShowMsgBox(Me, "Por favor, marque as parcelas para as quais deseja gerar os boletos!", nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If

        If txtArquivo.Text = "" Then
            ShowCenteredMessageBox.ShowMsgBox(Me, "Por favor, informe o arquivo de remessa a ser gravado!", nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If

        If Not {"001", "004", "033", "104", "237", "341"}.Contains(strBanco) Then
            ShowCenteredMessageBox.ShowMsgBox(Me, "Não há boletos para o banco " & strBanco & " (configuração boleto.numeroBanco)!", nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If

        For Each item As ListViewItem In lvParcelas.CheckedItems
            ' The padded texts convert back to numbers, e.g. "000123" to 123 and "04" to 4.
            Dim lngIdFatura As Long = CLng(item.Text)
            Dim intIdParcela As Integer = CInt(item.SubItems(1).Text)
            Dim intIdSubParcela As Integer = CInt(item.SubItems(2).Text)
            Dim dtmVencimento As Date = CDate(item.SubItems(4).Text)
            Dim dblValorParcela As Double = CDbl(item.SubItems(5).Text)
            ' O boleto cobra a parcela menos os impostos que o cliente retém, como a remessa do BB e do Santander.
            Dim dblValorDocumento As Double = Math.Round(dblValorParcela - GetValorRetencaoTotal(dblValorParcela, item.Tag), 2)
            ' Fatura, parcela com 2 dígitos e sub-parcela: o número do documento e a identificação do nosso número.
            Dim strNumeroDocumento As String = lngIdFatura & Format(intIdParcela, "00") & intIdSubParcela
            ' With invoice 123, installment 4 and sub-installment 1, the document number is "123"
            ' & "04" & "1" = "123041", and its numeric value feeds each bank's GetNossoNumero.
            ' With a retention of 46.50 on 1000.00, the boleto value is 953.50.
            Dim strNossoNumero As String = ""
            Dim strFator As String = ""
            Dim strCodigoBarras As String = ""
            Dim strLinhaDigitavel As String = ""

            ' Every branch yields the nosso número, the due-date factor, the barcode and the
            ' typeable line, each step feeding the next. Every GetLinhaDigitavel call except the
            ' modBoletoBancoDoBrasil one also receives the fifth barcode character, which in the
            ' boleto barcode layout is the general check digit. Extra settings are read by the
            ' modBoletoBancoDoBrasil branch (convenio, carteira), the modBoletoBradesco branch
            ' (carteira) and the modBoletoItau branch (agency, account, carteira).
            Select Case strBanco
                Case "001"
                    strNossoNumero = modBoletoBancoDoBrasil.GetNossoNumero(GetConfig("boleto.convenio", "", True, 0), CLng(strNumeroDocumento))
                    strFator = modBoletoBancoDoBrasil.GetFatorVencimento(dtmVencimento)
                    strCodigoBarras = modBoletoBancoDoBrasil.GetCodigoBarras(strFator, dblValorDocumento, strNossoNumero, GetConfig("boleto.carteira", "", True, 0))
                    strLinhaDigitavel = modBoletoBancoDoBrasil.GetLinhaDigitavel(strCodigoBarras)
                Case "004"
                    strNossoNumero = modBoletoBancoDoNordeste.GetNossoNumero(CLng(strNumeroDocumento))
                    strFator = modBoletoBancoDoNordeste.GetFatorVencimento(dtmVencimento)
                    strCodigoBarras = modBoletoBancoDoNordeste.GetCodigoBarras(strFator, dblValorDocumento, strNossoNumero)
                    strLinhaDigitavel = modBoletoBancoDoNordeste.GetLinhaDigitavel(strNossoNumero, strCodigoBarras, Mid(strCodigoBarras, 5, 1), strFator, dblValorDocumento)
                Case "237"
                    strNossoNumero = modBoletoBradesco.GetNossoNumero(GetConfig("boleto.carteira", Nothing, False, 0), CLng(strNumeroDocumento))
                    strFator = modBoletoBradesco.GetFatorVencimento(dtmVencimento)
                    strCodigoBarras = modBoletoBradesco.GetCodigoBarras(strFator, dblValorDocumento, strNossoNumero)
                    strLinhaDigitavel = modBoletoBradesco.GetLinhaDigitavel(strNossoNumero, strCodigoBarras, Mid(strCodigoBarras, 5, 1), strFator, dblValorDocumento)
                Case "104"
                    strNossoNumero = modBoletoCaixaEconomica.GetNossoNumero(CLng(strNumeroDocumento))
                    strFator = modBoletoCaixaEconomica.GetFatorVencimento(dtmVencimento)
                    strCodigoBarras = modBoletoCaixaEconomica.GetCodigoBarras(strFator, dblValorDocumento, strNossoNumero)
                    strLinhaDigitavel = modBoletoCaixaEconomica.GetLinhaDigitavel(strNossoNumero, strCodigoBarras, Mid(strCodigoBarras, 5, 1), strFator, dblValorDocumento)
                Case "341"
                    strNossoNumero = modBoletoItau.GetNossoNumero(GetConfig("boleto.cedente.agencia", Nothing, False, 0), GetConfig("boleto.cedente.contaCorrente", Nothing, False, 0), GetConfig("boleto.carteira", Nothing, False, 0), CLng(strNumeroDocumento))
                    strFator = modBoletoItau.GetFatorVencimento(dtmVencimento)
                    strCodigoBarras = modBoletoItau.GetCodigoBarras(strFator, dblValorDocumento, strNossoNumero)
                    strLinhaDigitavel = modBoletoItau.GetLinhaDigitavel(strCodigoBarras, Mid(strCodigoBarras, 5, 1), strFator, dblValorDocumento)
                Case "033"
                    strNossoNumero = modBoletoSantander.GetNossoNumero(CLng(strNumeroDocumento))
                    strFator = modBoletoSantander.GetFatorVencimento(dtmVencimento)
                    strCodigoBarras = modBoletoSantander.GetCodigoBarras(strFator, dblValorDocumento, strNossoNumero)
                    strLinhaDigitavel = modBoletoSantander.GetLinhaDigitavel(strNossoNumero, strCodigoBarras, Mid(strCodigoBarras, 5, 1), strFator, dblValorDocumento)
            End Select

            strSQL = "UPDATE `faturas_det` SET `nosso_numero` = ? "
            strSQL &= "WHERE `id_fatura` = ? AND `id_parcela` = ? AND `id_sub_parcela` = ? "
            ' The nosso número is stored on the installment first, and the boletos row is written
            ' only when that UPDATE succeeded. The row goes in with status 'Gerado', which removes
            ' the installment from ListarParcelas.
            strErro = ExecutarParametros(strSQL, strNossoNumero, lngIdFatura, intIdParcela, intIdSubParcela)

            If strErro = "" Then
                strSQL = "REPLACE INTO `boletos` (`id_fatura`, `id_parcela`, `id_sub_parcela`, `status`, `numero_documento`, `valor_documento`, `cod_barras`, `linha_digitavel`) "
                strSQL &= "VALUES (?, ?, ?, 'Gerado', ?, ?, ?, ?) "
                strErro = ExecutarParametros(strSQL, lngIdFatura, intIdParcela, intIdSubParcela, strNumeroDocumento, dblValorDocumento, strCodigoBarras, strLinhaDigitavel)
            End If

            ' A failure stops both the loop and the method: installments already handled in this
            ' run keep their 'Gerado' boleto, but no remittance file is written and the list is
            ' not reloaded.
            If strErro <> "" Then
                ShowCenteredMessageBox.ShowMsgBox(Me, "Ocorreu um erro ao gravar o boleto da parcela " & item.SubItems(1).Text & " da fatura " & item.Text & "!" & vbNewLine & vbNewLine & strErro, nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If

            ' Each checked item adds one "(?, ?, ?)" group and three keys in the same order, e.g.
            ' two items give "(?, ?, ?), (?, ?, ?)" with six parameters; the final count divides
            ' the keys by 3.
            strFiltro &= IIf(strFiltro = "", "", ", ") & "(?, ?, ?)"
            lstChaves.AddRange(New Object() {lngIdFatura, intIdParcela, intIdSubParcela})
        Next

        ' As colunas que os GetArquivoRemessa leem. Os valores vêm como Double: os módulos os
        ' multiplicam por 100 e os escrevem como texto, e um Decimal manteria as casas decimais.
        strSQL = "SELECT `p`.`id_fatura`, `p`.`id_parcela`, `p`.`id_sub_parcela`, `p`.`nosso_numero`, `p`.`data_vencimento`, `f`.`data_emissao`, "
        strSQL &= "CAST(`p`.`valor_parcela` AS DOUBLE) AS `valor_parcela`, CAST(`b`.`valor_documento` AS DOUBLE) AS `valor_documento` "
        strSQL &= "FROM `faturas` `f`, `faturas_det` `p`, `boletos` `b` "
        strSQL &= "WHERE `f`.`id_fatura` = `p`.`id_fatura` "
        strSQL &= "AND `b`.`id_fatura` = `p`.`id_fatura` AND `b`.`id_parcela` = `p`.`id_parcela` AND `b`.`id_sub_parcela` = `p`.`id_sub_parcela` "
        ' The row-value IN list picks back exactly the installments just written, ordered by ids,
        ' and reads the stored nosso_numero and valor_documento rather than the values held in
        ' memory.
        strSQL &= "AND (`p`.`id_fatura`, `p`.`id_parcela`, `p`.`id_sub_parcela`) IN (" & strFiltro & ") "
        strSQL &= "ORDER BY `p`.`id_fatura`, `p`.`id_parcela`, `p`.`id_sub_parcela` "

        strErro = ConsultarParametros(strSQL, rs, lstChaves.ToArray())
        If strErro <> "" Then
            ShowCenteredMessageBox.ShowMsgBox(Me, "Ocorreu um erro ao consultar os boletos gerados!" & vbNewLine & vbNewLine & strErro, nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If

        ' Cada módulo soma 1 ao boleto.sequencialRemessa e o grava de volta (o Itaú não o usa).
        Select Case strBanco
            ' The bank was checked against these six numbers above, so exactly one branch fills
            ' strRemessa.
            Case "001" : strRemessa = modBoletoBancoDoBrasil.GetArquivoRemessa(rs)
            Case "004" : strRemessa = modBoletoBancoDoNordeste.GetArquivoRemessa(rs, 1) ' Serviço 01: entrada de títulos
            Case "237" : strRemessa = modBoletoBradesco.GetArquivoRemessa(rs)
            Case "104" : strRemessa = modBoletoCaixaEconomica.GetArquivoRemessa(rs)
            Case "341" : strRemessa = modBoletoItau.GetArquivoRemessa(rs)
            Case "033" : strRemessa = modBoletoSantander.GetArquivoRemessa(rs)
        End Select

        ' WriteAllText creates the file or overwrites an existing one at that path.
        File.WriteAllText(txtArquivo.Text, strRemessa, System.Text.Encoding.Default)

        ' For example, six collected keys report 2 boletos.
        ShowCenteredMessageBox.ShowMsgBox(Me, lstChaves.Count \ 3 & " boleto(s) gerado(s) e arquivo de remessa gravado em:" & vbNewLine & vbNewLine & txtArquivo.Text, nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Information)

        ' The generated installments now have status 'Gerado', so the reload drops them from the
        ' list.
        ListarParcelas()
    End Sub

End Class
