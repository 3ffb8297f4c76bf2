' Lets the user pick a billing month and fills in NF-e access keys, series and numbers on that
' month's non-cancelled invoices by looking them up in a per-month folder of the NF-e repository.
' Importar does all the work: it builds the folder path from configuration plus the picked month,
' queries the invoice rows, looks up each key by file name, by XML tag or by a forced search, and
' writes each key found back with an UPDATE. The Enabled state of btFechar doubles as a busy flag
' that FormClosing reads. Load preselects the previous month.
Imports Microsoft.VisualBasic
Imports System.Drawing.Color
Imports System.Drawing.SystemColors
Imports System.Resources
Imports ADODB
Imports System.IO
Imports System.IO.File

Public Class frmNFeImportarChavesAcesso
    Private Sub btImportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btImportar.Click
        ' The Finally block re-enables the buttons when Importar throws, because the exception
        ' skips Importar's own re-enable at its end.
        Try
            Me.Importar()
        Finally
            'Habilita os botões também após um erro, para que a janela possa ser fechada
            Me.btImportar.Enabled = True
            Me.btFechar.Enabled = True
        End Try
    End Sub

    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub frmNFeImportarChavesAcesso_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'Não permite fechar enquanto a importação está em andamento
        If Me.btFechar.Enabled = False And e.CloseReason = CloseReason.UserClosing Then
            ' Only closes started by the user are cancelled, so closes made by code or by the
            ' system still go through while the import runs.
            e.Cancel = True
        End If
    End Sub

    Private Sub frmNFeImportarChavesAcesso_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        'Traz para frente do form Owner
        If Not (Me.Owner Is Nothing) Then
            Me.Owner.BringToFront()
        End If

        'Libera memória utilizada pelo formulário
        Me.Dispose()
    End Sub

    Private Sub frmNFeImportarChavesAcesso_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.ShowInTaskbar = GetConfig("sistema.forms.showInTaskbar", True, False, 0)
        Me.BringToFront()

        ' DateSerial rolls month zero back, so in January this gives December 1 of the previous
        ' year.
        Me.dtpCompetencia.Value = DateSerial(Now.Year, Now.Month - 1, 1)
    End Sub

    Public Sub Importar()
        Dim mstrSQL As String = ""
        Dim mstrErro As String = ""

        Dim mrstGeral As Recordset = New Recordset

        Me.ProgressBarEx1.Minimum = 0
        Me.ProgressBarEx1.Maximum = 100
        Me.ProgressBarEx1.Value = 0

        'REPOSITÓRIO DE NOTAS FISCAIS
        Dim mstrCaminhoRepositorio As String = GetConfig("sistema.nfe.caminhoRepositorio", Nothing, False, 0) & Strings.Right(Me.dtpCompetencia.Text, 4) & "-" & Strings.Left(Me.dtpCompetencia.Text, 2)

        'IMPORTAR CHAVE DE ACESSO PELO NOME DO ARQUIVO
        Dim mbooImportarChaveAcessoPorNomeDoArquivo As Boolean = GetConfig("sistema.nfe.importarChaveAcessoPorNomeDoArquivo", True, True, 1)

        'LISTA DE NOTAS FISCAIS JÁ VERIFICADAS
        Dim mListaNotasFiscaisVerificadas As List(Of String) = New List(Of String)

        'CNPJ DA EMPRESA
        Dim mstrCNPJEmitente As String = ""

        'Caso não seja para importar chave de acesso pelo nome do arquivo, pega o CNPJ da Empresa
        If mbooImportarChaveAcessoPorNomeDoArquivo = False Then
            ' The company CNPJ is read only when keys are found by XML tag. In file-name mode it
            ' stays empty, and the forced search then also receives an empty CNPJ.
            mstrCNPJEmitente = GetNumericFromString(GetValorCampoTabela("`cnpj`", "`empresa`", "`id_empresa` = `id_empresa`", ""))
        End If

        ' The folder is the configured base path with "yyyy-MM" appended straight on, taken from
        ' the picker text read as "MM/yyyy" (for example "03" and year text "2024" give
        ' "2024-03"). The base value must therefore end with a path separator.
        If Directory.Exists(mstrCaminhoRepositorio) = True Then
            'VERIFICA QUAIS FATURAS SÃO PASSÍVEIS DE BUSCA DE CHAVE DE ACESSO
            mstrSQL = "SELECT `id_fatura`, `id_nfe` "
            mstrSQL = mstrSQL & "FROM `faturas` "
            mstrSQL = mstrSQL & "WHERE `mes_fatura` = " & Strings.Left(Me.dtpCompetencia.Text, 2) & " "
            mstrSQL = mstrSQL & "AND `ano_fatura` = " & Strings.Right(Me.dtpCompetencia.Text, 4) & " "
            If mbooImportarChaveAcessoPorNomeDoArquivo = True Then
                ' File-name lookup needs the NF-e number to find the file, so invoices without one
                ' are left out in that mode.
                mstrSQL = mstrSQL & "AND `id_nfe` IS NOT NULL "
            End If
            If Me.chkImportarSomenteAusentes.Checked = True Then
                mstrSQL = mstrSQL & "AND `chave_acesso_nfe` IS NULL "
            End If
            mstrSQL = mstrSQL & "AND `flag_cancelada` = 'N' "
            ' Consultar returns "" on success, "-1" when no rows match, and an error message
            ' otherwise, as the Select Case below handles.
            mstrErro = Consultar(mstrSQL, mrstGeral)

            Select Case mstrErro
                Case "" 'OK
                    'Desabilita Botões
                    Me.btImportar.Enabled = False
                    ' With btFechar disabled, FormClosing refuses user closes until the loop ends.
                    ' DoEvents below would otherwise let the form close mid-import.
                    Me.btFechar.Enabled = False

                    'Barra de progresso
                    Me.ProgressBarEx1.Minimum = 0
                    Me.ProgressBarEx1.Maximum = mrstGeral.RecordCount
                    Me.ProgressBarEx1.Value = 0

                    Do While mrstGeral.EOF = False
                        Dim mstrChaveAcesso As String = ""

                        ' In file-name mode a null id_nfe is skipped so that CInt never receives
                        ' DBNull. In tag mode every row is processed.
                        If IsDBNull(mrstGeral.Fields("id_nfe").Value) = False Or mbooImportarChaveAcessoPorNomeDoArquivo = False Then
                            If Me.chkBuscaForcada.Checked = False Then
                                'Chave de Acesso Normal
                                'SE FOR PELO NOME DO ARQUIVO PASSA mrstGeral.Fields("id_nfe").Value, SENÃO PASSA mstrCNPJEmitente
                                If mbooImportarChaveAcessoPorNomeDoArquivo = True Then
                                    mstrChaveAcesso = GetChaveAcessoNfeByFilename(mstrCaminhoRepositorio, CInt(mrstGeral.Fields("id_nfe").Value))
                                Else
                                    ' The same verified-invoice list is passed for every row, so
                                    ' whatever the lookup records in it carries over from one
                                    ' invoice to the next.
                                    mstrChaveAcesso = GetChaveAcessoNfeByTag(mstrCaminhoRepositorio, mstrCNPJEmitente, CStr(mrstGeral.Fields("id_fatura").Value), mListaNotasFiscaisVerificadas)
                                End If
                            Else
                                'Chave de Acesso para sistema antigos
                                mstrChaveAcesso = GetChaveAcessoNfeForced(mstrCaminhoRepositorio, mstrCNPJEmitente, CStr(mrstGeral.Fields("id_fatura").Value), mListaNotasFiscaisVerificadas)
                            End If

                            'SE ACHOU A CHAVE GRAVA NA FATURA
                            If mstrChaveAcesso <> "" Then
                                ' Backslashes and single quotes are doubled so the key can sit
                                ' inside a MySQL string literal.
                                Dim mstrChaveAcessoSQL As String = Strings.Replace(Strings.Replace(mstrChaveAcesso, "\", "\\"), "'", "''")
                                mstrSQL = "UPDATE `faturas` SET "
                                ' MID is 1-based. In the 44-digit NF-e key, state (2), year-month
                                ' (4), CNPJ (14) and model (2) take positions 1-22, so the series
                                ' is positions 23-25 and the number is positions 26-34.
                                mstrSQL = mstrSQL & "`serie_nfe` = MID('" & mstrChaveAcessoSQL & "', 23, 3), "
                                mstrSQL = mstrSQL & "`id_nfe` = MID('" & mstrChaveAcessoSQL & "', 26, 9), "
                                mstrSQL = mstrSQL & "`chave_acesso_nfe` = '" & mstrChaveAcessoSQL & "' "
                                mstrSQL = mstrSQL & "WHERE `id_fatura` = " & mrstGeral.Fields("id_fatura").Value & " "
                                ' A failed update is reported, but the loop goes on with the next
                                ' invoice.
                                mstrErro = Executar(mstrSQL, 0)
                                If mstrErro <> "" Then
                                    ShowCenteredMessageBox.ShowMsgBox(Me, "Ocorreu um erro ao atualizar a fatura " & mrstGeral.Fields("id_fatura").Value & "!" & vbNewLine & vbNewLine & "Mensagem de erro: " & mstrErro, nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Error)
                                End If
                            End If
                        End If

                        mrstGeral.MoveNext()
                        ' The bar's maximum is the row count, and each row advances it by one
                        ' step.
                        Me.ProgressBarEx1.PerformStep()
                        System.Windows.Forms.Application.DoEvents()
                        Me.Refresh()
                    Loop

                    ShowCenteredMessageBox.ShowMsgBox(Me, "Importação concluída!", nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' This message appears whenever the query returns no rows, including when the
                ' "only missing" filter excludes every invoice.
                Case "-1" 'Não encontrou nenhum registro
                    ShowCenteredMessageBox.ShowMsgBox(Me, "As Chaves de Acesso para o período selecionado já foram importadas!", nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Case Else
                    ShowCenteredMessageBox.ShowMsgBox(Me, "Ocorreu um erro ao consultar as faturas do mês " & Me.dtpCompetencia.Text & "!" & vbNewLine & vbNewLine & "Mensagem de erro: " & mstrErro, nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Select
        Else
            ShowCenteredMessageBox.ShowMsgBox(Me, "O caminho do repositório de NF-e não existe ou não está disponível no momento!" & vbNewLine & vbNewLine & "Altere o caminho nas configuções (" & "sistema.nfe.caminhoRepositorio" & ")." & vbNewLine & vbNewLine & "Caminho atual: " & mstrCaminhoRepositorio, nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

        'Habilita Botões
        Me.btImportar.Enabled = True
        ' The buttons are re-enabled here on every normal path, including a missing folder or a
        ' query error.
        Me.btFechar.Enabled = True

        ' The recordset is open only when Consultar ran, so it is closed conditionally.
        If mrstGeral.State <> ObjectStateEnum.adStateClosed Then
            mrstGeral.Close()
        End If
    End Sub
End Class
