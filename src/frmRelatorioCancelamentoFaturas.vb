' Builds and shows a report of cancelled invoices from the filters on this form.
' VisualizarImpressao builds a SQL join of clients, invoices and cancellations from the client
' code, cancellation period, billing month, invoice-type boxes and sort choice. It runs the query
' through Consultar, loads the .rpt file and hands the report to a frmRelatorio window. The client
' code fields can be filled by typing, or from frmPesquisaSimples, which is given the name of the
' public LocalizarCliente method.
Imports ADODB
Imports CrystalDecisions.CrystalReports.Engine

Public Class frmRelatorioCancelamentoFaturas

    ''' <summary>
    ''' The wait window is opened without blocking, then closed once VisualizarImpressao returns,
    ''' including when it leaves early on an error.
    ''' </summary>
    Private Sub btVisualizar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btVisualizar.Click
        'Exibe a tela de "Aguarde"
        Dim vfrmAguarde As New frmAguarde()
        vfrmAguarde.Show(Me)

        'Visualizar
        VisualizarImpressao()

        'Fecha a tela de "Aguarde"
        vfrmAguarde.Close()
    End Sub

    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Close()
    End Sub

    Private Sub frmRelatorioCancelamentoFaturas_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Brings the calling form back to the front, then disposes this form once it has closed.
        Owner.BringToFront()
        Me.Dispose()
    End Sub

    ''' <summary>Monta e exibe o relatório das faturas canceladas.</summary>
    Private Sub VisualizarImpressao()
        Dim strSql As String = ""
        Dim rsTemp As Recordset = New Recordset
        Dim cryRpt As ReportDocument = New ReportDocument
        Dim strSelectionFormula As String

        '---------------------
        '1.Monta a string SQL

        strSql = "SELECT `cli`.`codigo_ons`, `cli`.`razao_social`, `f`.`id_fatura`, " & _
                 "`valor_fatura`, `data_cancelamento`, `motivo` "
        ' strTabelaClientes is put into the SQL as it stands, under the alias cli.
        strSql += "FROM " & strTabelaClientes & " `cli`, `faturas` `f`, `cancelamentos` `c` "
        strSql += "WHERE `cli`.`codigo_ons` = `f`.`codigo_ons` "
        strSql += "AND `cli`.`codigo_ons` = `c`.`codigo_ons` "
        strSql += "AND `f`.`codigo_ons` = `c`.`codigo_ons` "
        strSql += "AND `f`.`id_fatura` = `c`.`id_fatura` "
        strSql += "AND `flag_tipo` = 'F' "

        'Filtra pelo cliente
        If txtCodigoCliente.Text <> "" Then _
            strSql += "AND `cli`.`codigo_ons` = " & CLng(Val(txtCodigoCliente.Text)) & " "

        'Filtra pelo período
        If dtpDataIni.Checked = True And dtpDataFim.Checked = True Then _
            strSql += "AND `data_cancelamento` BETWEEN '" & Format(dtpDataIni.Value, "yyyy-MM-dd") & _
                      "' AND '" & Format(dtpDataFim.Value, "yyyy-MM-dd") & "' "

        'Filtra pela competência
        If dtpCompetencia.Checked = True Then
            ' Only the month and year of the picker are used, so any day in March 2024 selects
            ' mes_fatura 3 and ano_fatura 2024.
            strSql += "AND `mes_fatura` = " & dtpCompetencia.Value.Month & " "
            strSql += "AND `ano_fatura` = " & dtpCompetencia.Value.Year & " "
        End If

        'Filtra pelo tipo de fatura
        If chkFaturasAvc.Checked = True Or chkFaturasAvulsas.Checked = True Or _
           chkFaturasCct.Checked = True Or chkFaturasCci.Checked = True Or chkFaturasJuros.Checked = True Then
            ' Each checked type adds a quoted value and a trailing ", ", so the list always ends
            ' in a comma that must be removed.
            strSql += "AND tipo_fatura IN ("
            If chkFaturasAvc.Checked = True Then strSql += "'avc', "
            If chkFaturasAvulsas.Checked = True Then strSql += "'avulsa', "
            If chkFaturasCct.Checked = True Then strSql += "'cct', "
            If chkFaturasCci.Checked Then strSql += "'cci', "
            If chkFaturasJuros.Checked = True Then strSql += "'juros', "
            ' Removes the last ", ". With avc and juros checked, "IN ('avc', 'juros', " becomes
            ' "IN ('avc', 'juros'" before the closing bracket is added.
            strSql = Microsoft.VisualBasic.Left(strSql, strSql.Length - 2)
            strSql += ") "
        End If

        'Filtra pela ordenação
        Select Case True
            Case rbOrdemCodigoOns.Checked
                strSql += "ORDER BY `cli`.`codigo_ons` " & IIf(chkOrdemCrescente.Checked, "ASC", "DESC") & " "
            Case rbOrdemRazaoSocial.Checked
                strSql += "ORDER BY `cli`.`razao_social` " & IIf(chkOrdemCrescente.Checked, "ASC", "DESC") & " "
            Case rbOrdemFatura.Checked
                strSql += "ORDER BY `f`.`id_fatura` " & IIf(chkOrdemCrescente.Checked, "ASC", "DESC") & " "
            Case rbOrdemValorFatura.Checked
                strSql += "ORDER BY `f`.`valor_total` " & IIf(chkOrdemCrescente.Checked, "ASC", "DESC") & " "
            Case rbOrdemDataCancelamento.Checked
                strSql += "ORDER BY `c`.`data_cancelamento` " & IIf(chkOrdemCrescente.Checked, "ASC", "DESC") & " "
        End Select

        '------------------------
        '2. Executa a consulta SQL
        If Consultar(strSql, rsTemp) <> "" Then
            MsgBox("Não foram encontradas faturas canceladas de acordo com seus critérios de busca!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        '-----------------------
        '3.Informa o relatório a ser impresso e injeta a consulta SQL
        Try
            ' The .rpt path is relative to the program's folder; any load error shows the message
            ' and stops.
            cryRpt.Load(My.Application.Info.DirectoryPath + "\Report\relatorioCancelamentoFaturas.rpt")
        Catch ex As Exception
            MsgBox("Não foi possível localizar o arquivo `relatorioCancelamentoFaturas.rpt`!", MsgBoxStyle.Critical)
            Exit Sub
        End Try

        ' The selection formula stays empty, so the header subreport gets only the report title.
        strSelectionFormula = ""
        cryRpt.SetDataSource(rsTemp)
        ' The header subreport is looked up by name and must exist in the loaded .rpt.
        cryRpt.Subreports.Item("relatorioCabecalhoRetrato.rpt").SetDataSource(GetCabecalhoRelatorio("Relatório de Faturas Canceladas", strSelectionFormula))

        Dim vfrmRelatorio As New frmRelatorio()
        vfrmRelatorio.Text = "Relatório de Faturas Canceladas"
        ' The filled ReportDocument is handed to the viewer form, which is shown as a non-modal
        ' child of this form.
        vfrmRelatorio.cryRpt = cryRpt 'Passa o relatório para ser exibido
        vfrmRelatorio.Show(Me)
    End Sub

    ''' <summary>Valida a data de início do filtro de datas.</summary>
    Private Sub dtpDataIni_Validated(sender As Object, e As EventArgs) Handles dtpDataIni.Validated
        ' The end picker always follows the start picker's checkbox, and an end date before the
        ' start is raised to it. For example, a start of 10/03 and an end of 05/03 leaves both at
        ' 10/03.
        dtpDataFim.Checked = dtpDataIni.Checked
        If dtpDataIni.Checked Then
            If dtpDataFim.Value < dtpDataIni.Value Then _
                dtpDataFim.Value = dtpDataIni.Value
        End If
    End Sub

    ''' <summary>Valida a data de fim do filtro de datas.</summary>
    Private Sub dtpDataFim_Validated(sender As Object, e As EventArgs) Handles dtpDataFim.Validated
        ' Runs the same rule when leaving the end picker, so its checkbox cannot differ from the
        ' start's.
        dtpDataFim.Checked = dtpDataIni.Checked
        If dtpDataIni.Checked Then
            If dtpDataFim.Value < dtpDataIni.Value Then _
                dtpDataFim.Value = dtpDataIni.Value
        End If
    End Sub

    ''' <summary>Seleciona o código do cliente ao receber o foco.</summary>
    Private Sub txtCodigoCliente_GotFocus(sender As Object, e As EventArgs) Handles txtCodigoCliente.GotFocus
        txtCodigoCliente.SelectAll()
    End Sub

    ''' <summary>Valida o código do cliente.</summary>
    Private Sub txtCodigoCliente_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCodigoCliente.KeyDown
        ' Enter in a non-empty box starts the lookup at once, and the key press is suppressed.
        If txtCodigoCliente.Text <> "" And e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            LocalizarCliente(txtCodigoCliente.Text)
        End If
    End Sub

    ''' <summary>Valida o código do cliente.</summary>
    Private Sub txtCodigoCliente_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigoCliente.KeyPress
        SomenteInteger(e.KeyChar, txtCodigoCliente, False)
    End Sub

    ''' <summary>Valida o código do cliente.</summary>
    Private Sub txtCodigoCliente_Validated(sender As Object, e As EventArgs) Handles txtCodigoCliente.Validated
        ' Clearing the code also clears the name, so no stale name is left behind.
        If txtCodigoCliente.Text = "" Then
            txtNomeCliente.Clear()
            Exit Sub
        End If
        LocalizarCliente(txtCodigoCliente.Text)
    End Sub

    ''' <summary>Localiza um cliente com base em seu código.</summary>
    ''' <param name="pIdCliente">Código de identificação do cliente.</param>
    Public Sub LocalizarCliente(pIdCliente As Integer)
        ' After the Integer to Text round trip, the box shows the number in normal form.
        txtCodigoCliente.Text = pIdCliente
        txtNomeCliente.Text = GetRazaoSocialCliente(pIdCliente)
        ' An empty company name from GetRazaoSocialCliente means no client was found, so the code
        ' is cleared too.
        If txtNomeCliente.Text = "" Then
            txtCodigoCliente.Clear()
        Else
            txtCodigoCliente.SelectAll()
        End If
    End Sub

    ''' <summary>Exibe uma lista para a pesquisa de clientes.</summary>
    Private Sub btPesqCliente_Click(sender As Object, e As EventArgs) Handles btPesqCliente.Click
        Dim frm As New frmPesquisaSimples
        frm.p1FormOrigem = Me
        ' Names the public LocalizarCliente method of this form, given with p1FormOrigem as the
        ' form to receive the result.
        frm.p2MetodoOrigem = "LocalizarCliente"
        frm.p3Tabela = strTabelaClientes
        frm.p4CriterioOpcional = ""
        frm.p5OrdemListagem = "`codigo_ons`"
        ' 15 column headers with a one-letter code each, in the same order as the 15 field names
        ' in p7ColunasLista.
        frm.p6Colunas = {{"Código ONS", "D"}, _
                         {"Código SAMP", "D"}, _
                         {"CUST", "D"}, _
                         {"Sigla", "E"}, _
                         {"Razão Social", "E"}, _
                         {"CNPJ", "E"}, _
                         {"Inscrição Estadual", "E"}, _
                         {"Inscrição Municipal", "E"}, _
                         {"Endereço", "E"}, _
                         {"Número", "D"}, _
                         {"CEP", "E"}, _
                         {"Complemento", "E"}, _
                         {"Bairro", "E"}, _
                         {"Cidade", "E"}, _
                         {"UF", "C"}}
        frm.p7ColunasLista = {"codigo_ons", _
                              "codigo_samp", _
                              "cust", _
                              "sigla", _
                              "razao_social", _
                              "cnpj", _
                              "inscricao_estadual", _
                              "inscricao_municipal", _
                              "endereco", _
                              "numero", _
                              "cep", _
                              "complemento", _
                              "bairro", _
                              "cidade", _
                              "uf"}
        ' All listed fields can also be used as search filters.
        frm.p8ColunasFiltro = {"codigo_ons", _
                               "codigo_samp", _
                               "cust", _
                               "sigla", _
                               "razao_social", _
                               "cnpj", _
                               "inscricao_estadual", _
                               "inscricao_municipal", _
                               "endereco", _
                               "numero", _
                               "cep", _
                               "complemento", _
                               "bairro", _
                               "cidade", _
                               "uf"}
        frm.Show(Me)
    End Sub

    ''' <summary>Valida os atalhos do teclado no formulário.</summary>
    Private Sub frmRelatorioCancelamentoFaturas_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' Ctrl+P triggers the preview button and Escape the close button, so shortcuts go through
        ' the same handlers as the mouse.
        If e.Control Then
            Select Case e.KeyCode
                Case Keys.P
                    e.SuppressKeyPress = True
                    btVisualizar.PerformClick()
            End Select
        Else
            Select Case e.KeyCode
                Case Keys.Escape
                    e.SuppressKeyPress = True
                    btFechar.PerformClick()
            End Select
        End If
    End Sub

    ''' <summary>Carrega as configurações iniciais do formulário.</summary>
    Private Sub frmRelatorioCancelamentoFaturas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The value returned by GetConfig decides whether this form shows in the taskbar.
        ShowInTaskbar = GetConfig("sistema.forms.showInTaskbar", True, False, 0) 'Exibe na barra de tarefas?
        BringToFront() 'Traz o formulário à frente
        ' DateSerial rolls month 0 back a year, so in January 2024 this gives December 2023.
        dtpCompetencia.Value = DateSerial(Now.Year, Now.Month - 1, 1) 'Mês anterior
    End Sub

End Class
