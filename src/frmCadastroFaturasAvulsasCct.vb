''' <summary>
''' A Windows Forms screen for creating, loading and editing stand-alone invoices of type avulsa,
''' cct or cci: it computes PIS/COFINS and the total from a base value, splits the total into one or
''' three instalments, and saves both the invoice and its instalments through SQL built in code. The
''' form-level fields track the competence month so that month scrolling can carry the year.
''' Calcular fills the instalment list, and Salvar reads that list back, so the list is the only
''' source of the instalments that are stored. LocalizarFatura and LocalizarCliente are public and
''' are named by string to frmPesquisaSimples, which calls them back with the chosen key. Invoices
''' that IsFaturaBloqueada reports as locked are shown read-only by disabling the Save and Calculate
''' buttons.
''' </summary>
Public Class frmCadastroFaturasAvulsasCct

    ''' <summary>
    ''' The previous and current month and year of dtpCompetencia, seeded from the clock so that the
    ''' first ValueChanged has something to compare against.
    ''' </summary>
    Dim anoAtual As Integer = Now.Year
    Dim anoAnterior As Integer = Now.Year
    Dim mesAtual As Integer = Now.Month
    Dim mesAnterior As Integer = Now.Month

    ''' <summary>
    ''' Handles a month that wraps without its year moving along with it.
    ''' </summary>
    Private Sub dtpCompetencia_ValueChanged(sender As Object, e As EventArgs) Handles dtpCompetencia.ValueChanged
        mesAnterior = mesAtual
        mesAtual = dtpCompetencia.Value.Month
        anoAnterior = anoAtual
        anoAtual = dtpCompetencia.Value.Year

        ' Going from December of year Y to January of year Y is read as stepping forward, so the
        ' value is moved to January of Y+1. Going from January to December of the same year is
        ' read as stepping back and becomes December of Y-1. Setting Value here raises this
        ' handler again, but by then the stored years differ, so neither branch runs a second
        ' time.
        If dtpCompetencia.Value.Month = 1 And mesAnterior = 12 And anoAtual = anoAnterior Then
            dtpCompetencia.Value = DateSerial(anoAnterior + 1, 1, 1)
        ElseIf dtpCompetencia.Value.Month = 12 And mesAnterior = 1 And anoAtual = anoAnterior Then
            dtpCompetencia.Value = DateSerial(anoAnterior - 1, 12, 1)
        End If
    End Sub

    ''' <summary>
    ''' Starts a new invoice. The buttons are re-enabled because LocalizarFatura disables them for
    ''' locked invoices.
    ''' </summary>
    Private Sub btNova_Click(sender As Object, e As EventArgs) Handles btNova.Click
        LimparCampos()
        btSalvar.Enabled = True
        btCalcular.Enabled = True
    End Sub

    Private Sub btSalvar_Click(sender As Object, e As EventArgs) Handles btSalvar.Click
        Call Salvar()
    End Sub

    ''' <summary>
    ''' Calcular parses txtValor with CDbl, so it is skipped while the field is empty.
    ''' </summary>
    Private Sub btCalcular_Click(sender As Object, e As EventArgs) Handles btCalcular.Click
        If Not txtValor.Text = "" Then
            Call Calcular()
        End If
    End Sub

    ''' <summary>
    ''' Opens the invoice search over non-cancelled avulsa, cct and cci invoices. The form calls
    ''' back the method named in p2MetodoOrigem on p1FormOrigem.
    ''' </summary>
    Private Sub btLocalizar_Click(sender As Object, e As EventArgs) Handles btLocalizar.Click
        Dim pesquisa As New frmPesquisaSimples

        pesquisa.p1FormOrigem = Me
        ' This string must match the name of the public method LocalizarFatura below.
        pesquisa.p2MetodoOrigem = "LocalizarFatura"
        pesquisa.p3Tabela = "faturas"
        pesquisa.p4CriterioOpcional = "tipo_fatura IN ('avulsa', 'cct', 'cci') AND flag_cancelada = 'N'"
        pesquisa.p5OrdemListagem = "id_fatura"
        pesquisa.p6Colunas = {
            {"Fatura", "D"},
            {"Código ONS", "D"},
            {"Mês/Ano", "C"},
            {"Tipo", "E"},
            {"Data Emissão", "C"},
            {"Valor Total (R$)", "D"}
        }
        ' These are the SQL expressions shown in each grid column, with the id zero-padded to 6
        ' digits. The money column swaps separators through a placeholder, so MySQL FORMAT output
        ' of 1,234.56 becomes 1.234,56.
        pesquisa.p7ColunasLista = {
            "CONVERT(LPAD(id_fatura, 6, '0') USING utf8)",
            "codigo_ons",
            "CONVERT(CONCAT(LPAD(mes_fatura, 2, '0'), '/', ano_fatura) USING utf8) AS `mes_ano`",
            "UCASE(`tipo_fatura`)",
            "DATE_FORMAT(`data_emissao`, '%d/%m/%Y')",
            "REPLACE(REPLACE(REPLACE(FORMAT(valor_total, 2), '.', '|'), ',', '.'), '|', ',')"
        }
        ' These are the expressions that typed filters are matched against. Here the value drops
        ' its thousands commas and turns the dot into a comma, so 1234.56 is matched as 1234,56.
        pesquisa.p8ColunasFiltro = {
            "id_fatura",
            "codigo_ons",
            "CONVERT(CONCAT(LPAD(mes_fatura, 2, '0'), '/', ano_fatura) USING utf8)",
            "tipo_fatura",
            "DATE_FORMAT(`data_emissao`, '%d/%m/%Y')",
            "REPLACE(REPLACE(FORMAT(valor_total, 2), ',', ''), '.', ',')"
        }
        pesquisa.Show(Me)
    End Sub


    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Derives the tax rates, the tax values, the total, the due dates and the instalment amounts
    ''' from txtValor and the competence, then rebuilds lvParcelas, which Salvar later stores row by
    ''' row.
    ''' </summary>
    Private Sub Calcular()
        Dim dataVencimento1 As Date = Nothing
        Dim dataVencimento2 As Date = Nothing
        Dim dataVencimento3 As Date = Nothing
        Dim valorPis As Double = 0
        Dim valorCofins As Double = 0
        Dim aliquotaCofins As Double = 0
        Dim aliquotaPis As Double = 0
        Dim valorParcela1 As Double = 0
        Dim valorParcela2 As Double = 0
        Dim valorParcela3 As Double = 0

        ' When the box is unchecked, both rates and both values stay 0, so the total equals the
        ' base value.
        If chkIncluirPisCofins.Checked Then
            aliquotaCofins = GetAliquotaPisCofins("COFINS", Format(dtpCompetencia.Value, "MM/yyyy"))
            aliquotaPis = GetAliquotaPisCofins("PIS", Format(dtpCompetencia.Value, "MM/yyyy"))

            ' The result requested with "COFINS" is held in valorPis and shown in txtValorCofins,
            ' and the "PIS" result is held in valorCofins and shown in txtValorPis. The screen
            ' therefore pairs each label with the tax that was asked for.
            valorPis = GetPisCofins(txtValor.Text, aliquotaPis, aliquotaCofins, "COFINS")
            valorCofins = GetPisCofins(txtValor.Text, aliquotaPis, aliquotaCofins, "PIS")
        End If

        txtAliquotaCofins.Text = aliquotaCofins
        txtAliquotaPis.Text = aliquotaPis

        labelAliqCofins.Text = "COFINS (" & aliquotaCofins & "%):"
        labelAliqPis.Text = "PIS (" & aliquotaPis & "%):"

        txtValorCofins.Text = Format(valorPis, "Standard")
        txtValorPis.Text = Format(valorCofins, "Standard")

        ' The total adds each tax rounded to 2 places. With a base of 1000 and taxes of 16.5 and
        ' 76.0, it shows 1,092.50 in the Standard format of the current culture.
        txtValorTotal.Text = Format(CDbl(txtValor.Text) + Math.Round(valorPis, 2) + Math.Round(valorCofins, 2), "Standard")

        ' DateSerial normalises months past 12. For a December competence, Month+1 falls in
        ' January of the next year and Month+2 in February.
        If chkParcelaUnica.Checked Then
            ' A single instalment falls due on day 25 of the month after the competence.
            dataVencimento1 = DateSerial(dtpCompetencia.Value.Year, dtpCompetencia.Value.Month + 1, 25)
        Else
            ' Three instalments fall due on days 15 and 25 of the next month and on day 5 of the
            ' month after that.
            dataVencimento1 = DateSerial(dtpCompetencia.Value.Year, dtpCompetencia.Value.Month + 1, 15)
            dataVencimento2 = DateSerial(dtpCompetencia.Value.Year, dtpCompetencia.Value.Month + 1, 25)
            dataVencimento3 = DateSerial(dtpCompetencia.Value.Year, dtpCompetencia.Value.Month + 2, 5)
        End If

        If chkParcelaUnica.Checked Then
            valorParcela1 = CDbl(txtValorTotal.Text)
        Else
            ' Each instalment is a third of the total, rounded to cents. The last one absorbs any
            ' rounding difference.
            valorParcela1 = Math.Round((CDbl(txtValorTotal.Text)) / 3, 2)
            valorParcela2 = valorParcela1
            valorParcela3 = valorParcela2

            ' For a total of 100.00, each third is 33.33 and they sum to 99.99. The third
            ' instalment then becomes 33.33 + 0.01 = 33.34, so the three always add back to the
            ' total.
            If Math.Round(valorParcela1 + valorParcela2 + valorParcela3, 2) <> CDbl(txtValorTotal.Text) Then
                valorParcela3 = Math.Round(valorParcela3 + (CDbl(txtValorTotal.Text) - (valorParcela1 + valorParcela2 + valorParcela3)), 2)
            End If
        End If

        ' Each row holds the instalment number as item text, then the sub-instalment "1", the due
        ' date and the amount. Salvar reads these same four positions.
        lvParcelas.Items.Clear()

        If chkParcelaUnica.Checked Then
            lvParcelas.Items.Add("01")
            lvParcelas.Items(lvParcelas.Items.Count - 1).SubItems.Add("1")
            lvParcelas.Items(lvParcelas.Items.Count - 1).SubItems.Add(dataVencimento1)
            lvParcelas.Items(lvParcelas.Items.Count - 1).SubItems.Add(Format(valorParcela1, "Standard"))
        Else
            lvParcelas.Items.Add("01")
            lvParcelas.Items(lvParcelas.Items.Count - 1).SubItems.Add("1")
            lvParcelas.Items(lvParcelas.Items.Count - 1).SubItems.Add(dataVencimento1)
            lvParcelas.Items(lvParcelas.Items.Count - 1).SubItems.Add(Format(valorParcela1, "Standard"))
            lvParcelas.Items.Add("02")
            lvParcelas.Items(lvParcelas.Items.Count - 1).SubItems.Add("1")
            lvParcelas.Items(lvParcelas.Items.Count - 1).SubItems.Add(dataVencimento2)
            lvParcelas.Items(lvParcelas.Items.Count - 1).SubItems.Add(Format(valorParcela2, "Standard"))
            lvParcelas.Items.Add("03")
            lvParcelas.Items(lvParcelas.Items.Count - 1).SubItems.Add("1")
            lvParcelas.Items(lvParcelas.Items.Count - 1).SubItems.Add(dataVencimento3)
            lvParcelas.Items(lvParcelas.Items.Count - 1).SubItems.Add(Format(valorParcela3, "Standard"))
        End If
    End Sub

    ''' <summary>
    ''' Resolves the chosen contract to its concession id, which Salvar writes into id_concessao.
    ''' </summary>
    Private Sub cbContratoConcessao_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbContratoConcessao.SelectedIndexChanged
        If cbContratoConcessao.SelectedIndex > -1 Then
            GetDadosConcessao(cbContratoConcessao.SelectedItem)
        End If
    End Sub

    ''' <summary>
    ''' Returns focus to the owner form and disposes this one, so each opening builds a new
    ''' instance.
    ''' </summary>
    Private Sub frmCadastroFaturasAvulsasCct_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Owner.BringToFront()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Keyboard shortcuts: Ctrl+N for new, Ctrl+S for save and Ctrl+L for search; F3 also searches
    ''' and Esc closes. They go through PerformClick, so each behaves like a click on its button.
    ''' </summary>
    Private Sub frmCadastroFaturasAvulsasCct_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.Control Then
            Select Case e.KeyCode
                Case Keys.N
                    e.SuppressKeyPress = True
                    btNova.PerformClick()
                Case Keys.S
                    e.SuppressKeyPress = True
                    btSalvar.PerformClick()
                Case Keys.L
                    e.SuppressKeyPress = True
                    btLocalizar.PerformClick()
                Case Else
            End Select
        Else
            Select Case e.KeyCode
                Case Keys.F3
                    e.SuppressKeyPress = True
                    btLocalizar.PerformClick()
                Case Keys.Escape
                    e.SuppressKeyPress = True
                    btFechar.PerformClick()
                Case Else
            End Select
        End If
    End Sub

    Private Sub frmCadastroFaturasAvulsasCct_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Whether the form appears in the taskbar comes from the configuration key, and this call
        ' passes it True as its second argument.
        Me.ShowInTaskbar = GetConfig("sistema.forms.showInTaskbar", True, False, 0)
        Me.BringToFront()

        ' The competence is always kept on day 1 of a month.
        dtpCompetencia.Value = DateSerial(Now.Year, Now.Month, 1)
        dtpDataEmissao.Value = Now
        ' Fills the contract combo. SelectedIndexChanged then looks up the concession id.
        FillComboConcessoes(cbContratoConcessao, False)
    End Sub

    ''' <summary>
    ''' Looks up the concession id for a contract name. The code treats an empty return from
    ''' Consultar as a row found, "-1" as no row, and any other text as an error message.
    ''' </summary>
    Private Sub GetDadosConcessao(pContrato As String)
        Dim strSql As String = ""
        Dim recDados As New ADODB.Recordset
        Dim strErro As String = ""

        strSql = "SELECT `id` " &
                 "FROM `concessoes` " &
                 "WHERE `contrato` = '" & SetStringMySql(pContrato) & "' "

        strErro = Consultar(strSql, recDados)

        If strErro = "" Then
            txtCodigoConcessao.Text = recDados("id").Value
        ElseIf strErro = "-1" Then
            ' With no matching concession the id is cleared, so Salvar cannot reuse one from a
            ' previous contract.
            txtCodigoConcessao.Clear()
        Else
            MsgBox("Ocorre um erro ao pesquisar as informações da concessão!" & vbCrLf & vbCrLf & strErro, MsgBoxStyle.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Puts the form back into new-invoice state. An empty txtId is what makes Salvar insert
    ''' instead of update.
    ''' </summary>
    Private Sub LimparCampos()
        txtId.Clear()
        txtIdFatura.Clear()

        dtpCompetencia.Value = DateSerial(Now.Year, Now.Month, 1)
        dtpDataEmissao.Value = Now
        txtValor.Clear()

        ' When there is only one contract it is pre-selected. Otherwise nothing is selected, so
        ' Salvar's check forces a choice.
        If cbContratoConcessao.Items.Count = 1 Then
            cbContratoConcessao.SelectedIndex = 0
        Else
            cbContratoConcessao.SelectedIndex = -1
        End If
        rbTipoAvulsa.Checked = True
        rbTipoCct.Checked = False
        rbTipoCci.Checked = False

        chkParcelaUnica.Checked = True

        txtCodigoOns.Clear()
        txtRazaoSocial.Clear()

        lvParcelas.Items.Clear()

        txtAliquotaCofins.Clear()
        txtAliquotaPis.Clear()
        labelAliqCofins.Text = "COFINS (%):"
        labelAliqPis.Text = "PIS (%):"
        ' The totals are reset to the literal "0,00", which CDbl reads as zero under a
        ' comma-decimal culture.
        txtValorCofins.Text = "0,00"
        txtValorPis.Text = "0,00"
        txtValorTotal.Text = "0,00"

        txtIdFatura.Select()
    End Sub

    ''' <summary>
    ''' Fills the client code and name from the clients table whose name is held in
    ''' strTabelaClientes. It is called from the search form, from the code box and from
    ''' LocalizarFatura. When no client is found, both fields are blanked, which makes Salvar refuse
    ''' to save.
    ''' </summary>
    Public Sub LocalizarCliente(pCodigoOns As Integer)
        Dim strSql As String = ""
        Dim recDadosCliente As New ADODB.Recordset
        Dim strErro As String = ""

        strSql = "SELECT `razao_social` "
        strSql = strSql & "FROM " & strTabelaClientes & " "
        strSql = strSql & "WHERE `codigo_ons` = " & pCodigoOns & " "

        strErro = Consultar(strSql, recDadosCliente)

        If strErro = "" Then
            txtCodigoOns.Text = pCodigoOns
            txtRazaoSocial.Text = recDadosCliente("razao_social").Value & ""
        ElseIf strErro = "-1" Then
            txtCodigoOns.Text = ""
            txtRazaoSocial.Text = ""
            MsgBox("O cliente especificado não foi encontrado!", MsgBoxStyle.Exclamation)
        Else
            MsgBox("Ocorreu um erro ao localizar os dados dao cliente especificado!" & vbCrLf & vbCrLf & strErro, MsgBoxStyle.Exclamation)
        End If

        ' Selecting the text lets the next keystroke replace the code.
        txtCodigoOns.SelectAll()
    End Sub

    ''' <summary>
    ''' Loads an invoice of type avulsa, cct or cci into the form, then its instalments, then
    ''' decides from IsFaturaBloqueada whether it may be edited. When no such invoice exists, the
    ''' form is reset.
    ''' </summary>
    Public Sub LocalizarFatura(pIdFatura As Integer)
        Dim strSql As String = ""
        Dim recDados As New ADODB.Recordset
        Dim recParcelas As New ADODB.Recordset
        Dim strErro As String = ""

        lvParcelas.Items.Clear()

        ' Pega os dados da fatura
        strSql = "SELECT * "
        strSql = strSql & "FROM `faturas` "
        strSql = strSql & "WHERE `id_fatura` = " & pIdFatura & " "
        strSql = strSql & "AND `tipo_fatura` IN ('avulsa', 'cct', 'cci') "

        strErro = Consultar(strSql, recDados)

        If strErro = "" Then
            txtId.Text = pIdFatura
            txtIdFatura.Text = pIdFatura
            ' The stored month and year are placed on day 1, which keeps dtpCompetencia's day-1
            ' rule.
            dtpCompetencia.Value = DateSerial(recDados("ano_fatura").Value, recDados("mes_fatura").Value, 1)
            dtpDataEmissao.Value = recDados("data_emissao").Value
            txtValor.Text = Format(recDados("valor_rede_basica").Value, "Standard")
            ' The concession is selected by finding its contract text in the combo. If it is not
            ' found, FindStringExact returns -1 and the selection is left empty.
            cbContratoConcessao.SelectedIndex = cbContratoConcessao.FindStringExact(GetContratoConcessao(recDados("id_concessao").Value))
            ' Exactly one radio button ends up checked for any of the three types, because the
            ' query only admits those types.
            rbTipoAvulsa.Checked = IIf(recDados("tipo_fatura").Value = "avulsa", True, False)
            rbTipoCct.Checked = IIf(recDados("tipo_fatura").Value = "cct", True, False)
            rbTipoCci.Checked = IIf(recDados("tipo_fatura").Value = "cci", True, False)
            ' Changing these check boxes can raise their CheckedChanged handlers and recalculate
            ' from txtValor, which is already filled at this point. The stored rates and values
            ' set just below then overwrite what the recalculation showed.
            chkIncluirPisCofins.Checked = IIf(recDados("flag_pis_cofins").Value = "S", True, False)
            chkParcelaUnica.Checked = IIf(recDados("qtde_parcelas").Value = 1, True, False)
            txtCodigoOns.Text = recDados("codigo_ons").Value
            LocalizarCliente(txtCodigoOns.Text)
            ' The stored rates and amounts take precedence over any recalculation, so a loaded
            ' invoice shows exactly what was saved.
            txtAliquotaCofins.Text = recDados("aliquota_cofins").Value
            txtAliquotaPis.Text = recDados("aliquota_pis").Value
            txtValorCofins.Text = Format(recDados("valor_cofins").Value, "Standard")
            txtValorPis.Text = Format(recDados("valor_pis").Value, "Standard")
            txtValorTotal.Text = Format(recDados("valor_total").Value, "Standard")
            labelAliqCofins.Text = "COFINS (" & recDados("aliquota_cofins").Value & "%):"
            labelAliqPis.Text = "PIS (" & recDados("aliquota_pis").Value & "%):"

            ' Pega as parcelas da fatura
            strSql = "SELECT * "
            strSql = strSql & "FROM `faturas_det` "
            strSql = strSql & "WHERE `id_fatura` = " & pIdFatura & " "

            strErro = Consultar(strSql, recParcelas)

            If strErro = "" Then
                ' The list is cleared again because the check-box assignments above may have
                ' refilled it through Calcular.
                lvParcelas.Items.Clear()
                While recParcelas.EOF = False
                    ' The instalment number is padded to two digits to match the rows that
                    ' Calcular builds.
                    lvParcelas.Items.Add(Format(recParcelas("id_parcela").Value, "00"))
                    lvParcelas.Items(lvParcelas.Items.Count - 1).SubItems.Add(recParcelas("id_sub_parcela").Value)
                    lvParcelas.Items(lvParcelas.Items.Count - 1).SubItems.Add(recParcelas("data_vencimento").Value)
                    ' Instalments with any amount paid get a "(QUITADA) " prefix in the amount
                    ' column.
                    lvParcelas.Items(lvParcelas.Items.Count - 1).SubItems.Add(IIf(recParcelas("valor_pago").Value > 0, "(QUITADA) ", "") & Format(recParcelas("valor_parcela").Value, "Standard"))
                    recParcelas.MoveNext()
                End While
                ' The column is resized so the prefixed amounts stay visible.
                lvParcelas.Columns(3).AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
            ElseIf strErro = "-1" Then

            Else
                MsgBox("Ocorreu um erro ao carregar as parcelas da fatura especificada!" & vbCrLf & vbCrLf & strErro, MsgBoxStyle.Exclamation)
            End If

            ' From here on, a non-empty text lists the reasons the invoice may not be changed.
            strErro = IsFaturaBloqueada(pIdFatura)

            If strErro <> "" Then
                MsgBox("A fatura especificada não pode sofrer alterações pelo(s) seguinte(s) motivo(s): " & vbCrLf & vbCrLf & strErro, MsgBoxStyle.Exclamation)

                ' A locked invoice stays visible but cannot be recalculated or saved until another
                ' one is loaded or a new one is started.
                btSalvar.Enabled = False
                btCalcular.Enabled = False
            Else
                btSalvar.Enabled = True
                btCalcular.Enabled = True
            End If
        ElseIf strErro = "-1" Then
            MsgBox("A fatura especificada não existe ou não é uma fatura avulsa/CCT!", MsgBoxStyle.Exclamation)
            LimparCampos()
        Else
            MsgBox("Ocorreu um erro ao localizar a fatura especificada!" & vbCrLf & vbCrLf & strErro, MsgBoxStyle.Exclamation)
        End If

        txtIdFatura.SelectAll()
    End Sub

    ''' <summary>
    ''' Validates the form, then inserts or updates the invoice row, then replaces all of its
    ''' instalments with the rows of lvParcelas. For CCT and CCI it also writes the billing history
    ''' from the client's message.
    ''' </summary>
    Private Sub Salvar()
        Dim strSql As String = ""
        Dim strErro As String = ""
        Dim recDados As New ADODB.Recordset
        ' An empty hidden txtId means a new invoice. After the first successful save, it holds the
        ' id and later saves become updates.
        Dim blnInclusao As Boolean = txtId.Text = ""

        ' The checks run in order, and only the first failing one is reported.
        If cbContratoConcessao.SelectedIndex = -1 Then
            MsgBox("Por favor, selecione uma concessão!", MsgBoxStyle.Exclamation)
            cbContratoConcessao.Select()
        ElseIf txtCodigoOns.Text = "" Then
            MsgBox("Por favor, informe o cliente!", MsgBoxStyle.Exclamation)
            txtCodigoOns.Select()
        ElseIf lvParcelas.Items.Count = 0 Then
            MsgBox("As parcelas não foram calculadas!" & vbCrLf & vbCrLf & "Preencha as informações corretamente e clique no botão `Calcular`.", MsgBoxStyle.Exclamation)
        Else
            ' MySQL accepts the same SET list for INSERT and UPDATE, so only the opening words and
            ' the WHERE clause differ.
            If blnInclusao Then
                strSql = "INSERT INTO `faturas` SET "
            Else
                strSql = "UPDATE `faturas` SET "
            End If

            ' Dados da concessão
            strSql = strSql & "id_concessao = " & txtCodigoConcessao.Text & ", "

            ' Dados do cliente
            strSql = strSql & "codigo_ons = " & txtCodigoOns.Text & ", "

            ' Dados da avc
            strSql = strSql & "avc_numero = 0, "
            strSql = strSql & "avc_data = '" & Format(dtpDataEmissao.Value, "yyyy-MM-dd") & "', "

            ' Dados da fatura
            strSql = strSql & "mes_fatura = " & dtpCompetencia.Value.Month & ", "
            strSql = strSql & "ano_fatura = " & dtpCompetencia.Value.Year & ", "
            ' CDbl parses the culture-formatted text and the number is turned back into a string,
            ' so a comma decimal is swapped for the dot SQL expects. For example, 1.234,50 becomes
            ' 1234,5 and then 1234.5.
            strSql = strSql & "valor_rede_basica = " & Replace(CDbl(txtValor.Text), ",", ".") & ", "
            strSql = strSql & "aliquota_pis = " & Replace(CDbl(txtAliquotaPis.Text), ",", ".") & ", "
            strSql = strSql & "valor_pis = " & Replace(CDbl(txtValorPis.Text), ",", ".") & ", "
            strSql = strSql & "aliquota_cofins = " & Replace(CDbl(txtAliquotaCofins.Text), ",", ".") & ", "
            strSql = strSql & "valor_cofins = " & Replace(CDbl(txtValorCofins.Text), ",", ".") & ", "
            strSql = strSql & "valor_total = " & Replace(CDbl(txtValorTotal.Text), ",", ".") & ", "
            ' The instalment count is derived only from the check box, so it matches the 1 or 3
            ' rows that Calcular produces.
            strSql = strSql & "qtde_parcelas = " & IIf(chkParcelaUnica.Checked, "1", "3") & ", "

            ' Parcelas
            strSql = strSql & "data_emissao = '" & Format(dtpDataEmissao.Value, "yyyy-MM-dd") & "', "

            ' Outras
            strSql = strSql & "tipo_fatura = '" & IIf(rbTipoAvulsa.Checked, "avulsa", IIf(rbTipoCct.Checked, "cct", IIf(rbTipoCci.Checked, "cci", ""))) & "', "
            strSql = strSql & "flag_pis_cofins = '" & IIf(chkIncluirPisCofins.Checked, "S", "N") & "', "
            strSql = strSql & "flag_cancelada = 'N', "
            strSql = strSql & "`id_usuario` = " & usuario.id & ", "
            strSql = strSql & "`data_hora_usuario` = '" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "' "

            If Not blnInclusao Then
                strSql = strSql & "WHERE `id_fatura` = " & txtId.Text & " "
            End If

            strErro = Executar(strSql, 0)

            If strErro = "" Then
                If txtId.Text = "" Then
                    ' A new invoice takes its generated id, padded to 6 digits, so the instalment
                    ' inserts below can reference it.
                    txtId.Text = Format(GetLastInsertID("faturas"), "000000")
                End If

                txtIdFatura.Text = txtId.Text

                ' Exclui as parcelas existentes
                Executar("DELETE FROM faturas_det WHERE id_fatura = " & txtId.Text & " ", 0)

                ' Salva as parcelas no banco de dados
                For Each parcela As ListViewItem In lvParcelas.Items
                    ' The instalments already stored for the invoice are deleted just before this
                    ' loop, so every save rewrites them all from the list. An error on one row is
                    ' reported, and the loop moves on to the next row.
                    strSql = "INSERT INTO faturas_det SET "
                    strSql = strSql & "id_fatura = " & txtId.Text & ", "
                    ' SubItems(0) is the item's own text, that is, the instalment number.
                    strSql = strSql & "id_parcela = " & parcela.SubItems(0).Text & ", "
                    strSql = strSql & "id_sub_parcela = " & parcela.SubItems(1).Text & ", "
                    strSql = strSql & "valor_parcela = " & Replace(CDbl(parcela.SubItems(3).Text), ",", ".") & ", "
                    ' The due date is read back from the displayed text with CDate, including
                    ' dates edited through the in-place picker.
                    strSql = strSql & "data_vencimento = '" & Format(CDate(parcela.SubItems(2).Text), "yyyy-MM-dd") & "', "
                    strSql = strSql & "data_criacao = '" & Format(Now, "yyyy-MM-dd") & "', "
                    strSql = strSql & "`id_usuario` = " & usuario.id & ", "
                    strSql = strSql & "`data_hora_usuario` = '" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "' "

                    strErro = Executar(strSql, 0)

                    If strErro = "" Then
                    Else
                        MsgBox("Ocorreu um erro ao gravar as parcelas da fatura " & txtId.Text & "!" & vbCrLf & vbCrLf & strErro, MsgBoxStyle.Exclamation)
                    End If
                Next

                ' This stays True unless the user declines to rebuild the history of an existing
                ' invoice.
                Dim blnContinuar As Boolean = True

                ' Tenta atualizar o histório do faturamento de CCT e CCI
                If rbTipoCct.Checked = True Or rbTipoCci.Checked = True Then
                    ' A new invoice has no history yet, so it skips the question and goes straight
                    ' to the insert.
                    If Not blnInclusao Then
                        ' Answering Yes removes the existing history of this type so that it can
                        ' be written again from the current message.
                        If MsgBox("Deseja atualizar o histórico do faturamento de acordo com o cadastro de mensagem de faturas de " & IIf(rbTipoCct.Checked, "CCT", "CCI") & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                            ' Remove o histórico do faturamento
                            strSql = "DELETE "
                            strSql = strSql & "FROM `faturas_historico` "
                            strSql = strSql & "WHERE `id_fatura` = " & txtId.Text & " "
                            strSql = strSql & "AND `tipo_fatura` = '" & IIf(rbTipoCct.Checked, "cct", "cci") & "' "
                            strErro = Executar(strSql, 0)

                            If strErro <> "" Then
                                MsgBox("Ocorreu um erro ao remover o histórico existente!" & vbCrLf & vbCrLf & "Mensagem de erro: " & strErro, MsgBoxStyle.Exclamation)
                            End If
                        Else
                            blnContinuar = False
                        End If
                    End If

                    If blnContinuar Then
                        ' Fetches the message registered for this client in the mensagens_cct or
                        ' mensagens_cci table.
                        Dim msgEmail As String = GetValorCampoTabela("`mensagem`", "`mensagens_" & IIf(rbTipoCct.Checked, "cct", "cci") & "`", "`codigo_ons` = " & txtCodigoOns.Text, "")

                        ' A missing message only produces a warning, and the history row is still
                        ' inserted with the blank text.
                        If Trim(msgEmail) = "" Then
                            MsgBox("Atenção!" & vbCrLf & vbCrLf &
                                   "Não foi possível localizar a mensagem da fatura de " & IIf(rbTipoCct.Checked, "CCT", "CCI") & " para a usuária " & txtCodigoOns.Text & "! " &
                                   "Utilize o menu [Cadastros] -> [Mensagens das faturas de " & IIf(rbTipoCct.Checked, "CCT", "CCI") & "] para cadastrar uma mensagem e salve a fatura novamente.", MsgBoxStyle.Exclamation)
                        End If

                        strSql = "INSERT INTO `faturas_historico` SET "
                        strSql = strSql & "`id_fatura` = " & txtId.Text & ", "
                        strSql = strSql & "`tipo_fatura` = '" & IIf(rbTipoAvulsa.Checked, "avulsa", IIf(rbTipoCct.Checked, "cct", IIf(rbTipoCci.Checked, "cci", ""))) & "', "
                        ' SetStringMySql is applied to the free-text message before it is put
                        ' inside quotes.
                        strSql = strSql & "`historico` = '" & SetStringMySql(msgEmail) & "' "
                        strErro = Executar(strSql, 0)

                        If strErro <> "" Then
                            MsgBox("Ocorreu um erro ao gravar o histórico do faturamento!" & vbCrLf & vbCrLf & "Mensagem de erro: " & strErro, MsgBoxStyle.Exclamation)
                        End If
                    End If
                End If

                ' This confirmation depends only on the invoice row having been saved.
                MsgBox("Fatura gravada com sucesso!", MsgBoxStyle.Information)
            Else
                MsgBox("Ocorreu um erro ao gravar os dados da fatura!" & vbCrLf & vbCrLf & strErro, MsgBoxStyle.Exclamation)
            End If

            ' Focus returns to the invoice number, ready for the next lookup.
            txtIdFatura.Select()
            txtIdFatura.SelectAll()
        End If
    End Sub

    Private Sub txtCodigoOns_GotFocus(sender As Object, e As EventArgs) Handles txtCodigoOns.GotFocus
        txtCodigoOns.SelectAll()
    End Sub

    Private Sub txtCodigoOns_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCodigoOns.KeyDown
        ' Enter looks up the typed code. Leaving the field does the same through the Validated
        ' handler below.
        If Not txtCodigoOns.Text = "" And e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            LocalizarCliente(txtCodigoOns.Text)
        End If
    End Sub

    Private Sub txtCodigoOns_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigoOns.KeyPress
        ' Each typed character is passed to SomenteInteger along with the text box.
        SomenteInteger(e.KeyChar, txtCodigoOns, False)
    End Sub

    Private Sub txtValor_GotFocus(sender As Object, e As EventArgs) Handles txtValor.GotFocus
        txtValor.SelectAll()
    End Sub

    Private Sub txtValor_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtValor.KeyPress
        SomenteDouble(e.KeyChar, txtValor, False)
    End Sub

    Private Sub txtIdFatura_GotFocus(sender As Object, e As EventArgs) Handles txtIdFatura.GotFocus
        txtIdFatura.SelectAll()
    End Sub

    Private Sub txtIdFatura_KeyDown(sender As Object, e As KeyEventArgs) Handles txtIdFatura.KeyDown
        If Not txtIdFatura.Text = "" Then
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                ' The typed text is converted implicitly to the Integer parameter. The KeyPress
                ' handler passes each character to SomenteInteger.
                LocalizarFatura(txtIdFatura.Text)
            End If
        End If

        ' F3 is checked here as well as in the form-level KeyDown handler.
        If e.KeyCode = Keys.F3 Then
            e.SuppressKeyPress = True
            btLocalizar.PerformClick()
        End If
    End Sub

    Private Sub txtIdFatura_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtIdFatura.KeyPress
        SomenteInteger(e.KeyChar, txtIdFatura, False)
    End Sub

    ''' <summary>
    ''' Switching between one and three instalments rebuilds the list if there is a value to work
    ''' from.
    ''' </summary>
    Private Sub chkParcelaUnica_CheckedChanged(sender As Object, e As EventArgs) Handles chkParcelaUnica.CheckedChanged
        If Not txtValor.Text = "" Then
            btCalcular.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Leaving the value field normalises it to the Standard format and recalculates. Clearing the
    ''' field drops the instalments, so Salvar refuses to save.
    ''' </summary>
    Private Sub txtValor_LostFocus(sender As Object, e As EventArgs) Handles txtValor.LostFocus
        If Not txtValor.Text = "" Then
            txtValor.Text = Format(CDbl(txtValor.Text), "Standard")
            btCalcular.PerformClick()
        Else
            lvParcelas.Items.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Opens the client search, whose chosen code is passed back to LocalizarCliente.
    ''' </summary>
    Private Sub btPesqCliente_Click(sender As Object, e As EventArgs) Handles btPesqCliente.Click
        Dim pesquisa As New frmPesquisaSimples

        pesquisa.p1FormOrigem = Me
        ' This string must match the name of the public method LocalizarCliente.
        pesquisa.p2MetodoOrigem = "LocalizarCliente"
        pesquisa.p3Tabela = strTabelaClientes
        pesquisa.p4CriterioOpcional = ""
        pesquisa.p5OrdemListagem = "`codigo_ons`"
        pesquisa.p6Colunas = {
            {"Código ONS", "D"},
            {"Código SAMP", "D"},
            {"CUST", "D"},
            {"Sigla", "E"},
            {"Razão Social", "E"},
            {"CNPJ", "E"},
            {"Inscrição Estadual", "E"},
            {"Inscrição Municipal", "E"},
            {"Endereço", "E"},
            {"Número", "D"},
            {"CEP", "E"},
            {"Complemento", "E"},
            {"Bairro", "E"},
            {"Cidade", "E"},
            {"UF", "C"}
        }
        pesquisa.p7ColunasLista = {
            "codigo_ons",
            "codigo_samp",
            "cust",
            "sigla",
            "razao_social",
            "cnpj",
            "inscricao_estadual",
            "inscricao_municipal",
            "endereco",
            "numero",
            "cep",
            "complemento",
            "bairro",
            "cidade",
            "uf"
        }
        pesquisa.p8ColunasFiltro = {
            "codigo_ons",
            "codigo_samp",
            "cust",
            "sigla",
            "razao_social",
            "cnpj",
            "inscricao_estadual",
            "inscricao_municipal",
            "endereco",
            "numero",
            "cep",
            "complemento",
            "bairro",
            "cidade",
            "uf"
        }
        pesquisa.Show(Me)
    End Sub

    ''' <summary>
    ''' Runs after the field passes validation, so every exit with a code refreshes the client name,
    ''' and an empty code clears it.
    ''' </summary>
    Private Sub txtCodigoOns_Validated(sender As Object, e As EventArgs) Handles txtCodigoOns.Validated
        If Not txtCodigoOns.Text = "" Then
            LocalizarCliente(txtCodigoOns.Text)
        Else
            txtRazaoSocial.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Starts in-place editing of one instalment's due date. Everything else is disabled until
    ''' btConfirmaData is clicked, which re-enables the same controls.
    ''' </summary>
    Private Sub lvParcelas_DoubleClick(sender As Object, e As EventArgs) Handles lvParcelas.DoubleClick
        If lvParcelas.SelectedItems.Count = 1 Then
            lvParcelas.Enabled = False
            ToolStripEx1.Enabled = False
            GroupBox1.Enabled = False
            GroupBox2.Enabled = False
            GroupBox3.Enabled = False
            GroupBox4.Enabled = False
            GroupBox5.Enabled = False

            ' The picker is seeded from the cell text before the cell is blanked while the picker
            ' covers it.
            dtpDataVencimento.Value = CDate(lvParcelas.SelectedItems(0).SubItems(2).Text)
            lvParcelas.SelectedItems(0).SubItems(2).Text = ""
            ' The picker sits over the due-date column, starting after the widths of the first two
            ' columns, with a 3-pixel offset. The confirm button sits 2 pixels to the right of the
            ' picker.
            dtpDataVencimento.Left = ColumnHeader1.Width + ColumnHeader2.Width + lvParcelas.Location.X + 3
            dtpDataVencimento.Top = lvParcelas.SelectedItems(0).Position.Y + lvParcelas.Location.Y
            btConfirmaData.Left = ColumnHeader1.Width + ColumnHeader2.Width + lvParcelas.Location.X + 3 + dtpDataVencimento.Width + 2
            btConfirmaData.Top = lvParcelas.SelectedItems(0).Position.Y + lvParcelas.Location.Y - 1
            dtpDataVencimento.Enabled = True
            dtpDataVencimento.Visible = True
            btConfirmaData.Enabled = True
            btConfirmaData.Visible = True

        End If
    End Sub

    ''' <summary>
    ''' Writes the chosen date back into the selected row and hides the editor again. The row is
    ''' still the selected one because the list was disabled while editing.
    ''' </summary>
    Private Sub btConfirmaData_Click(sender As Object, e As EventArgs) Handles btConfirmaData.Click
        lvParcelas.Enabled = True
        ToolStripEx1.Enabled = True
        GroupBox1.Enabled = True
        GroupBox2.Enabled = True
        GroupBox3.Enabled = True
        GroupBox4.Enabled = True
        GroupBox5.Enabled = True

        ' The picker's displayed text is stored, and Salvar later parses it with CDate.
        lvParcelas.SelectedItems(0).SubItems(2).Text = dtpDataVencimento.Text
        dtpDataVencimento.Enabled = False
        dtpDataVencimento.Visible = False
        btConfirmaData.Enabled = False
        btConfirmaData.Visible = False
        lvParcelas.Select()
    End Sub

    ''' <summary>
    ''' Including or excluding PIS/COFINS recalculates immediately when a value is present.
    ''' </summary>
    Private Sub chkIncluirPisCofins_CheckedChanged(sender As Object, e As EventArgs) Handles chkIncluirPisCofins.CheckedChanged
        If Not txtValor.Text = "" Then
            btCalcular.PerformClick()
        End If
    End Sub

End Class
