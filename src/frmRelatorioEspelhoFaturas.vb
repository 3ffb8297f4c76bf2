Imports ADODB
Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Builds the invoice mirror report for one billing month. The form's filters become a
''' parameterized query, its rows fill the espelho table of a typed dataset, and that dataset feeds
''' a Crystal report shown in frmRelatorio. A client can be picked by code or through
''' frmPesquisaSimples, which reports back through LocalizarCliente.
''' </summary>
Public Class frmRelatorioEspelhoFaturas

    ''' <summary>
    ''' The wait window stays up while the query and report load run on this thread; each early exit
    ''' in VisualizarImpressao returns normally, so the window is closed in those cases too.
    ''' </summary>
    Private Sub btVisualizar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btVisualizar.Click
        Dim vfrmAguarde As New frmAguarde()
        vfrmAguarde.Show(Me)
        VisualizarImpressao()
        vfrmAguarde.Close()
    End Sub

    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Close()
    End Sub

    ''' <summary>
    ''' The form is disposed on close, so each opening needs a new instance; Owner must be set, as
    ''' Show(owner) does, or BringToFront fails.
    ''' </summary>
    Private Sub frmRelatorioEspelhoFaturas_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Owner.BringToFront()
        Me.Dispose()
    End Sub

    ''' <summary>Monta e exibe o espelho das faturas emitidas na competência.</summary>
    Private Sub VisualizarImpressao()
        Dim strSql As String = ""
        Dim valores As New List(Of Object)
        Dim rsTemp As New Recordset
        Dim dsEspelho As New dsRelatorioEspelhoFaturas
        Dim cryRpt As New ReportDocument

        '1. Monta a consulta: as parcelas das faturas não canceladas da competência
        strSql = "SELECT `cli`.`codigo_ons`, `cli`.`sigla`, `cli`.`razao_social`, `cli`.`cnpj`, `cli`.`endereco`, `cli`.`numero`, " & _
                 "`cli`.`complemento`, `cli`.`cep`, `cli`.`bairro`, `cli`.`cidade`, `cli`.`uf`, `f`.`id_fatura`, `f`.`id_nfe`, " & _
                 "`f`.`mes_fatura`, `f`.`ano_fatura`, `f`.`valor_total`, `p`.`id_parcela`, `p`.`valor_parcela`, `p`.`data_vencimento`, " & _
                 "IF(`p`.`valor_pago` > 0, 'Sim', 'Não') AS `pago`, `f`.`tipo_fatura`, `con`.`contrato` AS `concessao` "
        ' Every alias in the SELECT must match a column name of dsEspelho.espelho, because the
        ' fill loop below copies values by name. A parcel counts as paid once valor_pago is above
        ' zero, and the concession join is LEFT so invoices without one still appear with an empty
        ' concessao.
        strSql &= "FROM " & strTabelaClientes & " `cli`, `faturas_det` `p`, `faturas` `f` "
        strSql &= "LEFT JOIN `concessoes` `con` ON `con`.`id` = `f`.`id_concessao` "
        strSql &= "WHERE `cli`.`codigo_ons` = `f`.`codigo_ons` "
        strSql &= "AND `f`.`id_fatura` = `p`.`id_fatura` "
        strSql &= "AND `f`.`flag_cancelada` = 'N' "
        ' Values go into valores in the same order as the ? markers appear in strSql: the month as
        ' 1 to 12, then the full year.
        strSql &= "AND `f`.`mes_fatura` = ? AND `f`.`ano_fatura` = ? "
        valores.Add(dtpCompetencia.Value.Month)
        valores.Add(dtpCompetencia.Value.Year)

        'Filtra pelo cliente
        If txtCodigoCliente.Text <> "" Then
            strSql &= "AND `cli`.`codigo_ons` = ? "
            ' The KeyPress handler lets only digits into this box, so CInt receives a number.
            valores.Add(CInt(txtCodigoCliente.Text))
        End If

        'Filtra pelo tipo de fatura
        Dim tipos As New List(Of Object)
        ' When no box is checked, no type filter is added and every type is listed.
        If chkFaturasAvc.Checked Then tipos.Add("avc")
        If chkFaturasAvulsas.Checked Then tipos.Add("avulsa")
        If chkFaturasCct.Checked Then tipos.Add("cct")
        If chkFaturasCci.Checked Then tipos.Add("cci")
        If chkFaturasJuros.Checked Then tipos.Add("juros")
        If tipos.Count > 0 Then
            ' Adds one ? per checked type. With avc and cct checked this adds IN (?, ?) and
            ' appends both values after month, year and client.
            strSql &= "AND `f`.`tipo_fatura` IN (" & String.Join(", ", tipos.Select(Function(t) "?")) & ") "
            valores.AddRange(tipos)
        End If

        'Ordenação
        Select Case True
            ' Select Case True takes the first checked ordering option.
            Case rbOrdemCodigoOns.Checked
                strSql &= "ORDER BY `cli`.`codigo_ons` "
            Case rbOrdemRazaoSocial.Checked
                strSql &= "ORDER BY `cli`.`razao_social` "
            Case rbOrdemFatura.Checked
                strSql &= "ORDER BY `f`.`id_fatura` "
        End Select
        ' The direction applies only to the chosen key; ties then fall back to invoice, parcel and
        ' sub-parcel, ascending. With the name option and the box unchecked the clause ends as
        ' ORDER BY razao_social DESC, id_fatura, id_parcela, id_sub_parcela.
        strSql &= IIf(chkOrdemCrescente.Checked, "ASC", "DESC") & ", `f`.`id_fatura`, `p`.`id_parcela`, `p`.`id_sub_parcela` "

        '2. Executa a consulta e preenche a tabela "espelho"
        If ConsultarParametros(strSql, rsTemp, valores.ToArray()) <> "" Then
            MsgBox("Não foram encontradas faturas emitidas de acordo com seus critérios de busca!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' Each DataColumn is read from the recordset field of the same name, so a column added to
        ' the dataset table must also be added to the SELECT.
        Do While Not rsTemp.EOF
            Dim linha As DataRow = dsEspelho.espelho.NewRow()
            For Each coluna As DataColumn In dsEspelho.espelho.Columns
                linha(coluna.ColumnName) = rsTemp.Fields(coluna.ColumnName).Value
            Next
            dsEspelho.espelho.Rows.Add(linha)
            rsTemp.MoveNext()
        Loop

        '3. Informa o relatório a ser impresso
        Try
            ' The report file is looked for in the Report folder beside the executable; if it
            ' cannot be loaded, the method stops after the message.
            cryRpt.Load(My.Application.Info.DirectoryPath + "\Report\relatorioEspelhoFaturas.rpt")
        Catch ex As Exception
            MsgBox("Não foi possível localizar o arquivo `relatorioEspelhoFaturas.rpt`!", MsgBoxStyle.Critical)
            Exit Sub
        End Try

        cryRpt.SetDataSource(dsEspelho)
        ' The header subreport gets its own data source: the title and the month formatted as
        ' MM/yyyy.
        cryRpt.Subreports.Item("relatorioCabecalhoRetrato.rpt").SetDataSource(GetCabecalhoRelatorio("Espelho das Faturas Emitidas", "Competência " & Format(dtpCompetencia.Value, "MM/yyyy")))

        Dim vfrmRelatorio As New frmRelatorio()
        vfrmRelatorio.Text = "Espelho das Faturas Emitidas"
        vfrmRelatorio.cryRpt = cryRpt
        ' The report is shown modeless, so the wait window closes as soon as this method returns
        ' while the report stays open.
        vfrmRelatorio.Show(Me)
    End Sub

    Private Sub txtCodigoCliente_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCodigoCliente.KeyDown
        ' Enter looks the client up at once instead of waiting for Validated; the text converts to
        ' the Integer parameter, which works because KeyPress keeps the box to digits.
        If txtCodigoCliente.Text <> "" And e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            LocalizarCliente(txtCodigoCliente.Text)
        End If
    End Sub

    Private Sub txtCodigoCliente_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigoCliente.KeyPress
        SomenteInteger(e.KeyChar, txtCodigoCliente, False)
    End Sub

    Private Sub txtCodigoCliente_Validated(sender As Object, e As EventArgs) Handles txtCodigoCliente.Validated
        ' Clearing the code also clears the name; any other code is looked up.
        If txtCodigoCliente.Text = "" Then
            txtNomeCliente.Clear()
            Exit Sub
        End If
        LocalizarCliente(txtCodigoCliente.Text)
    End Sub

    ''' <summary>Localiza um cliente com base em seu código.</summary>
    Public Sub LocalizarCliente(pIdCliente As Integer)
        ' btPesqCliente_Click names this method as the one frmPesquisaSimples calls back with the
        ' chosen code, so its name and public scope must stay. An unknown code yields an empty
        ' name and clears the code box too.
        txtCodigoCliente.Text = pIdCliente
        txtNomeCliente.Text = GetRazaoSocialCliente(pIdCliente)
        If txtNomeCliente.Text = "" Then txtCodigoCliente.Clear()
    End Sub

    ''' <summary>Exibe uma lista para a pesquisa de clientes.</summary>
    Private Sub btPesqCliente_Click(sender As Object, e As EventArgs) Handles btPesqCliente.Click
        ' The search lists codigo_ons, sigla, razao_social and cnpj from the client table, ordered
        ' by code, and filters on the same four columns.
        Dim frm As New frmPesquisaSimples
        frm.p1FormOrigem = Me
        frm.p2MetodoOrigem = "LocalizarCliente"
        frm.p3Tabela = strTabelaClientes
        frm.p4CriterioOpcional = ""
        frm.p5OrdemListagem = "`codigo_ons`"
        frm.p6Colunas = {{"Código ONS", "D"}, {"Sigla", "E"}, {"Razão Social", "E"}, {"CNPJ", "E"}}
        frm.p7ColunasLista = {"codigo_ons", "sigla", "razao_social", "cnpj"}
        frm.p8ColunasFiltro = {"codigo_ons", "sigla", "razao_social", "cnpj"}
        frm.Show(Me)
    End Sub

    Private Sub frmRelatorioEspelhoFaturas_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' Ctrl+P previews the report and Escape closes the form.
        If e.Control And e.KeyCode = Keys.P Then
            e.SuppressKeyPress = True
            btVisualizar.PerformClick()
        ElseIf e.KeyCode = Keys.Escape Then
            e.SuppressKeyPress = True
            btFechar.PerformClick()
        End If
    End Sub

    Private Sub frmRelatorioEspelhoFaturas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ShowInTaskbar = GetConfig("sistema.forms.showInTaskbar", True, False, 0)
        BringToFront()
        ' The month argument rolls over: in January it is 0, and DateSerial returns December of
        ' the previous year.
        dtpCompetencia.Value = DateSerial(Now.Year, Now.Month - 1, 1) 'Mês anterior
    End Sub

End Class
