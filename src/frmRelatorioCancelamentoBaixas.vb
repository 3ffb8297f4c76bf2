''' <summary>
''' Builds and opens a report of cancelled payment records, optionally filtered by one client and by
''' a cancellation date range. The client code is either typed and looked up on Enter or on leaving
''' the box, or picked in a generic search form that calls LocalizarCliente back by name. The two
''' date pickers are kept switched on or off together. The Visualizar button or Ctrl+P queries the
''' data through Consultar, loads the Crystal Reports file, binds the data and the header subreport,
''' and opens the result in a frmRelatorio window.
''' </summary>
Public Class frmRelatorioCancelamentoBaixas

    ''' <summary>
    ''' A wait form owned by this one stays up while the report is built, and Finally closes it even
    ''' when building the report raises an exception.
    ''' </summary>
    Private Sub btVisualizar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btVisualizar.Click
        Dim frmX As New frmAguarde()
        frmX.Show(Me)

        Try
            VisualizarImpressao()
        Finally
            frmX.Close()
        End Try
    End Sub

    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub frmRelatorioCancelamentoFaturas_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Owner.BringToFront()
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Runs in a fixed order: build the SQL, run it, load the .rpt file, bind the data, then show
    ''' the viewer; any failure shows a message and stops before the viewer opens.
    ''' </summary>
    Private Sub VisualizarImpressao()
        Dim SQL As String = ""
        Dim RS As New ADODB.Recordset
        Dim cryRpt As New CrystalDecisions.CrystalReports.Engine.ReportDocument

        ' Joins the client table, whose name comes from strTabelaClientes, with cancelamentos on
        ' codigo_ons and keeps only rows whose flag_tipo is 'P'.
        SQL = "SELECT `cli`.`codigo_ons`, `cli`.`razao_social`, `id_fatura`, `id_parcela`, `id_sub_parcela`, `valor_fatura`, `valor_pago`, `data_pagamento`, `data_cancelamento`, `motivo` "
        SQL = SQL & "FROM " & strTabelaClientes & " `cli`, `cancelamentos` `c` "
        SQL = SQL & "WHERE `cli`.`codigo_ons` = `c`.`codigo_ons` "
        SQL = SQL & "AND `flag_tipo` = 'P' "
        ' The client filter applies only when the code box has text; CInt puts the code into the
        ' SQL as a number.
        If txtCodigoCliente.Text <> "" Then SQL = SQL & "AND `cli`.`codigo_ons` = " & CInt(txtCodigoCliente.Text) & " "
        ' The date range is applied only when both pickers are checked, as year-month-day strings;
        ' BETWEEN includes both ends.
        If (dtpDataIni.Checked = True And dtpDataFim.Checked = True) Then
            SQL = SQL & "AND `data_cancelamento` BETWEEN '" & Format(dtpDataIni.Value, "yyyy-MM-dd") & "' AND '" & Format(dtpDataFim.Value, "yyyy-MM-dd") & "' "
        End If
        ' Orders rows by client, then invoice, parcel and sub-parcel, then cancellation date.
        SQL = SQL & "ORDER BY `codigo_ons`, `id_fatura`, `id_parcela`, `id_sub_parcela`, `data_cancelamento` "

        ' Consultar fills RS and returns an empty string on success, "-1" when no rows match, or
        ' an error text that is shown to the user.
        Dim strRetorno As String = Consultar(SQL, RS)
        Select Case strRetorno
            Case "" 'Sucesso

            Case "-1" 'Não encontrou registros
                MsgBox("Não foram encontradas baixas canceladas de acordo com seus critérios de busca!", MsgBoxStyle.Exclamation)
                Exit Sub

            Case Else
                MsgBox("Ocorreu um erro ao gerar o relatório!" & vbCrLf & vbCrLf & strRetorno, MsgBoxStyle.Critical)
                Exit Sub
        End Select

        Try
            ' The report file is looked for in a Report folder under the application directory,
            ' and any load error is reported as a missing file.
            cryRpt.Load(My.Application.Info.DirectoryPath & "\Report\relatorioCancelamentoBaixas.rpt")
        Catch ex As Exception
            MsgBox("Não foi possível localizar o arquivo `relatorioCancelamentoBaixas.rpt`!", MsgBoxStyle.Critical)
            Exit Sub
        End Try

        Dim xFatura As String = ""

        ' The main report is bound to the recordset, while the header subreport gets its own data
        ' from GetCabecalhoRelatorio with the report title and an empty xFatura.
        cryRpt.SetDataSource(RS)
        cryRpt.Subreports.Item("relatorioCabecalhoRetrato.rpt").SetDataSource( _
        GetCabecalhoRelatorio("Relatório de Baixas Canceladas", xFatura))

        ' The viewer is shown modeless and owned by this form, and it receives the loaded
        ' document.
        Dim frmRelatorio As New frmRelatorio
        frmRelatorio.Text = "Relatório de Baixas Canceladas"
        frmRelatorio.cryRpt = cryRpt
        frmRelatorio.Show(Me)
    End Sub

    ''' <summary>
    ''' PerformClick sends the shortcuts through the button handlers, so Ctrl+P and Esc act exactly
    ''' like clicks; SuppressKeyPress keeps the key from reaching the focused control.
    ''' </summary>
    Private Sub frmRelatorioCancelamentoBaixas_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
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

    Private Sub frmRelatorioCancelamentoBaixas_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.ShowInTaskbar = GetConfig("sistema.forms.showInTaskbar", True, False, 0)

        Me.BringToFront()
    End Sub

    ''' <summary>
    ''' The search form is set up with the client table, its sort order and three parallel 15-entry
    ''' arrays: captions paired with a one-letter code, the listed columns and the filterable
    ''' columns, which must stay aligned index by index.
    ''' </summary>
    Private Sub btPesqCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesqCliente.Click
        Dim frmX As New frmPesquisaSimples

        'Definição dos parâmetros da consulta
        frmX.p1FormOrigem = Me
        ' The callback is named by a string, so renaming LocalizarCliente breaks the search
        ' without a compile error.
        frmX.p2MetodoOrigem = "LocalizarCliente"
        frmX.p3Tabela = strTabelaClientes
        frmX.p4CriterioOpcional = ""
        frmX.p5OrdemListagem = "`codigo_ons`"
        frmX.p6Colunas = New String(,) _
        { _
            {"Código ONS", "D"}, _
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
            {"UF", "C"} _
        }
        frmX.p7ColunasLista = New String() _
        { _
            "codigo_ons", _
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
            "uf" _
        }
        frmX.p8ColunasFiltro = New String() _
        { _
            "codigo_ons", _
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
            "uf" _
        }
        frmX.Show(Me)
    End Sub

    ''' <summary>
    ''' An empty name from GetRazaoSocialCliente means the client was not found, so the code is
    ''' cleared and an unknown code never stays in the box; when found, the code is selected so it
    ''' can be typed over.
    ''' </summary>
    Public Sub LocalizarCliente(ByVal pIdCliente As Integer)
        txtCodigoCliente.Text = pIdCliente
        txtNomeCliente.Text = GetRazaoSocialCliente(pIdCliente)
        If txtNomeCliente.Text = "" Then
            txtCodigoCliente.Clear()
        Else
            txtCodigoCliente.SelectAll()
        End If
    End Sub

    Private Sub txtCodigoCliente_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoCliente.GotFocus
        txtCodigoCliente.SelectAll()
    End Sub

    Private Sub txtCodigoCliente_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigoCliente.KeyDown
        ' Enter runs the lookup at once; the text is converted implicitly to the Integer
        ' parameter.
        If txtCodigoCliente.Text <> "" And e.KeyCode = Keys.Return Then
            e.SuppressKeyPress = True
            LocalizarCliente(txtCodigoCliente.Text)
        End If
    End Sub

    Private Sub txtCodigoCliente_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigoCliente.KeyPress
        ' Keystroke filtering is handed to SomenteInteger.
        SomenteInteger(e.KeyChar, txtCodigoCliente, False)
    End Sub

    Private Sub txtCodigoCliente_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoCliente.Validated
        ' Re-running the lookup on leaving the box keeps the name matched to the code, and an
        ' empty code clears the name.
        If txtCodigoCliente.Text = "" Then
            txtNomeCliente.Clear()
        Else
            LocalizarCliente(txtCodigoCliente.Text)
        End If
    End Sub

    Private Sub dtpDataIni_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDataIni.Validated
        ' The end picker follows the start picker's checkbox, so the report's date filter, which
        ' needs both checked, is switched by the start box alone.
        dtpDataFim.Checked = dtpDataIni.Checked

        If dtpDataIni.Checked = True Then
            If dtpDataFim.Value < dtpDataIni.Value Then
                dtpDataFim.Value = dtpDataIni.Value
            End If
        End If
    End Sub

    Private Sub dtpDataFim_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDataFim.Validated
        ' Resets the end checkbox to the start checkbox, so the end date cannot be turned on or
        ' off by itself. An end date before the start date is moved up to match.
        dtpDataFim.Checked = dtpDataIni.Checked

        If dtpDataIni.Checked = True Then
            If dtpDataFim.Value < dtpDataIni.Value Then
                dtpDataFim.Value = dtpDataIni.Value
            End If
        End If
    End Sub
End Class
