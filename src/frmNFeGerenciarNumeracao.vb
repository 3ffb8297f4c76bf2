Imports ADODB

''' <summary>
''' Números de NF-e em uso (faturas.id_nfe) e cancelados (nfe_numeracao_cancelada), o próximo
''' número livre da numeração automática, o cancelamento de um número e a retirada do número de
''' uma fatura que ainda não tem chave de acesso.
''' </summary>
Public Class frmNFeGerenciarNumeracao

    ''' <summary>
    ''' The taskbar setting defaults to showing the window. The list is filled once here and again
    ''' after each change made on this form.
    ''' </summary>
    Private Sub frmNFeGerenciarNumeracao_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.ShowInTaskbar = GetConfig("sistema.forms.showInTaskbar", True)

        Listar()
    End Sub

    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Rebuilds the list and the next free number from the database; each action below ends by
    ''' calling it, so the screen shows the result of that action's own change.
    ''' </summary>
    Private Sub Listar()
        Dim strSQL As String = ""
        Dim strErro As String = ""
        Dim rsNumeros As New Recordset

        ' The next free number counts from sistema.nfe.numeracaoInicial, or from 1 when that
        ' setting is missing.
        lvNumeros.Items.Clear()
        ' O mesmo número inicial que a análise da exportação usa.
        txtProximoNumero.Text = GetFirstAvailableIdNFe(GetConfig("sistema.nfe.numeracaoInicial", 1, True, 0))

        ' UNION ALL puts numbers used by invoices and cancelled numbers in one list; cancelled
        ' rows carry NULL invoice, client and key, which is how the loop tells them apart. ORDER
        ' BY 1, 2 sorts by number, then invoice, so a number that is both cancelled and used shows
        ' the cancelled row first, because MySQL sorts NULL first in ascending order.
        strSQL = "SELECT `f`.`id_nfe`, `f`.`id_fatura`, `c`.`razao_social`, `f`.`chave_acesso_nfe` "
        ' The LEFT JOIN keeps invoices whose client is missing from the client table; their client
        ' column then shows empty.
        strSQL &= "FROM `faturas` `f` LEFT JOIN " & strTabelaClientes & " `c` ON `c`.`codigo_ons` = `f`.`codigo_ons` "
        strSQL &= "WHERE `f`.`id_nfe` IS NOT NULL "
        strSQL &= "UNION ALL "
        strSQL &= "SELECT `id_nfe`, NULL, NULL, NULL "
        strSQL &= "FROM `nfe_numeracao_cancelada` "
        strSQL &= "ORDER BY 1, 2 "

        ' An empty result string means there are rows to read; "-1" leaves the list empty, and any
        ' other text is shown as an error message.
        strErro = Consultar(strSQL, rsNumeros)
        Select Case strErro
            Case ""
                Do Until rsNumeros.EOF
                    ' The columns are number, invoice, client, status and key; the buttons below
                    ' read the invoice from SubItems(1) and the key from SubItems(4).
                    With lvNumeros.Items.Add(rsNumeros("id_nfe").Value.ToString)
                        If IsDBNull(rsNumeros("id_fatura").Value) Then
                            ' Cancelled rows leave the invoice column blank, which makes
                            ' btLimparNumero refuse them.
                            .SubItems.AddRange({"", "", "Cancelado", ""})
                        Else
                            ' The invoice is padded to six digits, so invoice 42 shows as 000042.
                            .SubItems.Add(Format(rsNumeros("id_fatura").Value, "000000"))
                            .SubItems.Add(rsNumeros("razao_social").Value.ToString)
                            .SubItems.Add(IIf(IsDBNull(rsNumeros("chave_acesso_nfe").Value), "Sem chave de acesso", "Com chave de acesso"))
                            .SubItems.Add(rsNumeros("chave_acesso_nfe").Value.ToString)
                        End If
                    End With
                    rsNumeros.MoveNext()
                Loop
            Case "-1"
                ' Nenhum número de NF-e usado ou cancelado
            Case Else
                MsgBox("Erro ao consultar a numeração das NF-e!" & vbNewLine & vbNewLine & strErro, MsgBoxStyle.Exclamation, nomeSistema)
        End Select
    End Sub

    ''' <summary>Registra o número como cancelado: a numeração automática deixa de usá-lo.</summary>
    Private Sub btCancelarNumero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancelarNumero.Click
        Dim intNumero As Integer
        Dim strErro As String = ""

        ' Text that is not an integer, or a value of zero or less such as "0" or "-5", is refused
        ' before any confirmation is asked.
        If Not Integer.TryParse(txtNumeroCancelar.Text, intNumero) OrElse intNumero <= 0 Then
            MsgBox("Informe um número de NF-e válido!", MsgBoxStyle.Exclamation, nomeSistema)
            txtNumeroCancelar.Select()
            Exit Sub
        End If

        If MsgBox("Confirma o cancelamento do número de NF-e " & intNumero & "?" & vbNewLine & vbNewLine & _
                  "O número não será mais usado na numeração automática.", MsgBoxStyle.Question + MsgBoxStyle.YesNo, nomeSistema) <> MsgBoxResult.Yes Then Exit Sub

        ' The list is reloaded even when the insert fails, so the next free number shown matches
        ' what the tables now hold.
        strErro = ExecutarParametros("INSERT INTO `nfe_numeracao_cancelada` (`id_nfe`) VALUES (?)", intNumero)
        If strErro <> "" Then
            MsgBox("Erro ao cancelar o número de NF-e!" & vbNewLine & vbNewLine & strErro, MsgBoxStyle.Exclamation, nomeSistema)
        End If

        Listar()
    End Sub

    ''' <summary>Retira o número de NF-e da fatura selecionada, se ela ainda não tem chave de acesso.</summary>
    Private Sub btLimparNumero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btLimparNumero.Click
        Dim strErro As String = ""

        ' Besides needing a selection, a blank invoice column marks a cancelled number, which has
        ' no invoice to clear.
        If lvNumeros.SelectedItems.Count = 0 OrElse lvNumeros.SelectedItems(0).SubItems(1).Text = "" Then
            MsgBox("Selecione na lista a fatura cujo número de NF-e será retirado!", MsgBoxStyle.Exclamation, nomeSistema)
            Exit Sub
        End If

        With lvNumeros.SelectedItems(0)
            ' Column 4 holds the access key as it was when the list was loaded.
            If .SubItems(4).Text <> "" Then
                MsgBox("A NF-e desta fatura já tem chave de acesso; o número não pode ser retirado.", MsgBoxStyle.Exclamation, nomeSistema)
                Exit Sub
            End If

            If MsgBox("Retirar o número de NF-e " & .Text & " da fatura " & .SubItems(1).Text & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, nomeSistema) <> MsgBoxResult.Yes Then Exit Sub

            ' The WHERE repeats the no-key condition, so an invoice that got a key after the list
            ' was loaded stays untouched; the series is cleared together with the number. CInt
            ' turns the padded text back, e.g. "000042" into 42.
            strErro = ExecutarParametros("UPDATE `faturas` SET `id_nfe` = NULL, `serie_nfe` = NULL WHERE `id_fatura` = ? AND `chave_acesso_nfe` IS NULL", CInt(.SubItems(1).Text))
        End With

        If strErro <> "" Then
            MsgBox("Erro ao retirar o número de NF-e!" & vbNewLine & vbNewLine & strErro, MsgBoxStyle.Exclamation, nomeSistema)
        End If

        Listar()
    End Sub

End Class
