' Lets the user pick a sort column and direction for the contact list, then queries the contacts
' table and loads a Crystal Reports file with the rows plus a header subreport. It then opens the
' result in a preview form. The preview button shows a wait form around the query and report
' setup, while Ctrl+P and Escape trigger the preview and close buttons. On each failure path the
' report and recordset are released; on success the report goes to the preview form.
Imports ADODB

Public Class frmRelatorioContatos
    Private Sub btVisualizar_Click(sender As Object, e As EventArgs) Handles btVisualizar.Click
        Dim frmAguarde As New frmAguarde
        frmAguarde.Show(Me)
        Call VisualizarImpressao()
        frmAguarde.Close()
    End Sub

    Private Sub btFechar_Click_1(sender As Object, e As EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub VisualizarImpressao()
        Dim sSQL As String = ""
        Dim rs As New Recordset
        Dim report As New CrystalDecisions.CrystalReports.Engine.ReportDocument

        sSQL = "SELECT `id`, `nome`, `email` "
        sSQL &= "FROM " & strTabelaContatos & " "

        ' The sort column comes from the two ordering radio buttons and the direction is appended
        ' after it, so name plus descending yields ORDER BY nome DESC.
        If rbOrdenarCodigo.Checked Then sSQL &= "ORDER BY id "
        If rbOrdenarNomeCompleto.Checked Then sSQL &= "ORDER BY nome "
        If rbOrdemCrescente.Checked Then
            sSQL &= "ASC "
        Else
            sSQL &= "DESC "
        End If

        ' Consultar fills rs and returns an empty string on success, "-1" when the table has no
        ' contacts, or error text otherwise.
        Dim erro As String = Consultar(sSQL, rs)

        If (erro = "") Then
            Dim subtitulo As String
            Dim frmVisualizarRelatorio As frmRelatorio

            Try
                report.Load(My.Application.Info.DirectoryPath & "\Report\relatorioListagemContato.rpt")
            Catch ex As Exception
                MsgBox("Não foi possível localizar o arquivo `relatorioListagemContato.rpt`!", MsgBoxStyle.Critical)
                report.Dispose()
                If rs.State <> ObjectStateEnum.adStateClosed Then rs.Close()
                Exit Sub
            End Try

            ' Any choice other than ordering by code is labeled as name ordering in the subtitle.
            subtitulo = "Ordenado por " & IIf(rbOrdenarCodigo.Checked, "código", "nome") & " :: " & "Ordem " & IIf(rbOrdemCrescente.Checked, "crescente", "descrescente")

            report.SetDataSource(rs)
            report.Subreports("relatorioCabecalhoRetrato.rpt").SetDataSource(GetCabecalhoRelatorio("Listagem de Contatos", subtitulo))

            frmVisualizarRelatorio = New frmRelatorio
            frmVisualizarRelatorio.Text = "Listagem de Contatos"
            ' The preview form receives the open report, so this method does not dispose it on
            ' success.
            frmVisualizarRelatorio.cryRpt = report
            frmVisualizarRelatorio.Show(Me)

        ElseIf (erro = "-1") Then
            MsgBox("Não existem contatos cadastrados!", MsgBoxStyle.Exclamation)
            report.Dispose()
            If rs.State <> ObjectStateEnum.adStateClosed Then rs.Close()
        Else
            MsgBox("Ocorreu um erro ao gerar o relatório!" & vbNewLine & vbNewLine & erro, MsgBoxStyle.Critical)
            report.Dispose()
            If rs.State <> ObjectStateEnum.adStateClosed Then rs.Close()
        End If
    End Sub

    Private Sub frmListagemContatos_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Owner.BringToFront()
        Me.Dispose()
    End Sub

    Private Sub frmRelatorioContatos_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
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

    Private Sub frmListagemContatos_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Whether the form appears in the taskbar is read from the stored configuration each time
        ' it loads.
        Me.ShowInTaskbar = GetConfig("sistema.forms.showInTaskbar", True, False, 0)
        Me.BringToFront()
    End Sub
End Class
