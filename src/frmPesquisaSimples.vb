Public Class frmPesquisaSimples

    ' Parametros de configuração das colunas
    Public p0TituloJanelaPesquisa As String = Nothing
    Public p1FormOrigem As Form = Nothing
    Public p2MetodoOrigem As String = Nothing
    Public p3Tabela As String = Nothing
    Public p4CriterioOpcional As String = Nothing
    Public p5OrdemListagem As String = Nothing
    Public p6Colunas(,) As String = Nothing
    Public p7ColunasLista() As String = Nothing
    Public p8ColunasFiltro() As String = Nothing
    Public p9RetornarResultado As Boolean = True
    Public p10GroupBy As String = Nothing

#Region "Eventos do Form"

    Private Sub frmPesquisaSimples_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        txtCriterios.Select()
    End Sub

    Private Sub frmPesquisaSimples_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If p9RetornarResultado Then
            Owner.Enabled = True
        End If
        Owner.BringToFront()
        Me.Dispose()
    End Sub

    Private Sub frmPesquisaSimples_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub frmPesquisaSimples_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.Escape Then
            e.SuppressKeyPress = True
            Me.Close()
        End If
    End Sub

    Private Sub frmPesquisaSimples_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Exibe o Form na barra de tarefas
        ShowInTaskbar = GetConfig("sistema.forms.showInTaskbar", True, False, 0)

        ' Traz o form para frente
        Me.BringToFront()

        ' Desabilita o form que avocou o papel de proprietário
        If p9RetornarResultado Then
            Owner.Enabled = False
        End If

        ' Verifica se há um Título parametrizado
        If p0TituloJanelaPesquisa IsNot Nothing Then
            Me.Text = p0TituloJanelaPesquisa
        End If

        AjustarColunas()
    End Sub

    Private Sub txtCriterios_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCriterios.KeyDown

        ' Processa conforme a tecla pressionada
        Select Case e.KeyCode

            ' Pesquisa
            Case Keys.Enter

                ' Suprime o som de ENTER
                e.SuppressKeyPress = True

                ' Realiza a pesquisa
                Pesquisar(txtCriterios.Text, DataGridView1)

            Case Keys.Down

                e.SuppressKeyPress = True

                ' Seta foco no Grid de resultados
                If DataGridView1.RowCount > 0 Then
                    DataGridView1.Select()
                End If

        End Select

    End Sub

    Private Sub Pesquisar(ByVal pCriterios As String, ByRef pDataGridView As DataGridView)

        Dim vFormAguarde As New frmAguarde("Aguarde! Pesquisando...")
        vFormAguarde.Show(Me)

        ' Prepara o critério
        pCriterios = Replace(pCriterios, "\", "\\")
        pCriterios = Replace(pCriterios, "'", "''")

        ' Sentença SQL
        Dim vSQL As String = ""

        ' Divide os critérios utilizando como delimitador o ESPACO
        Dim vCriterios As String() = Split(pCriterios, " ")

        ' Controla o tempo de execução da pesquisa
        Dim vTempoInicial As Date = Now
        Dim vTempoFinal As Date = Nothing

        '
        ' COMPÕE A SENTENÇA SQL A SER EXECUTADA
        '

        ' SELECT ID, Modelo, Modelo_Reduzido
        vSQL = "SELECT "
        For Each vColuna In p7ColunasLista
            vSQL = vSQL & vColuna & ", "
        Next
        vSQL = Microsoft.VisualBasic.Left(vSQL, vSQL.Length - 2) & " "

        ' FROM tbModelos
        vSQL = vSQL & "FROM " & p3Tabela & " "

        ' WHERE
        vSQL = vSQL & "WHERE "
        ' Insere o criterio opcional caso informado
        If p4CriterioOpcional <> "" Then
            vSQL = vSQL & p4CriterioOpcional & " AND "
        End If
        ' (Modelo LIKE '%A%') AND
        For Each vCriterio In vCriterios
            vSQL = vSQL & "("
            For Each vColuna In p8ColunasFiltro
                vSQL = vSQL & vColuna & " LIKE('%" & vCriterio & "%') OR "
            Next
            vSQL = Microsoft.VisualBasic.Left(vSQL, vSQL.Length - 4) & ")"
            vSQL = vSQL & " AND "
        Next
        vSQL = Microsoft.VisualBasic.Left(vSQL, vSQL.Length - 4) & " "

        ' GROUP BY
        If p10GroupBy <> "" Then
            vSQL = vSQL & "GROUP BY " & p10GroupBy & " "
        End If

        ' ORDER BY Modelo_Reduzido ASC
        If p5OrdemListagem <> "" Then
            vSQL = vSQL & "ORDER BY " & p5OrdemListagem & " "
        End If

        ' Prepara o DataGridView
        DataGridView1.Columns.Clear()

        ' Faz a consulta
        FillDataGrid(vSQL, pDataGridView)

        ' Ajusta as colunas
        AjustarColunas()

        vTempoFinal = Now

        ' Exibe o tempo investido na busca
        labelTempoPesquisa.Text = "Tempo: " & Format(New Date(vTempoFinal.Ticks - vTempoInicial.Ticks), "HH:mm:ss:fff")

        ' Fecha o Form de espera
        vFormAguarde.Close()

        ' Seta foco no Grid de resultados
        If pDataGridView.RowCount > 0 Then
            pDataGridView.Select()
        End If

    End Sub

    Private Sub DataGridView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.DoubleClick
        If DataGridView1.SelectedRows.Count = 1 And p9RetornarResultado Then

            ' Envia resultado do item selecionado de volta e fecha a janela
            CallByName(p1FormOrigem, p2MetodoOrigem, CallType.Method, DataGridView1.SelectedRows(0).Cells(0).Value)

            ' Fecha o Form
            Me.Close()
        End If
    End Sub

    Private Sub DataGridView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyDown
        Select Case e.KeyCode
            Case Keys.A To Keys.Z, Keys.D0 To Keys.D9
                txtCriterios.Select()
                txtCriterios.Text += LCase(Chr(e.KeyCode))
                If txtCriterios.Text <> "" Then
                    txtCriterios.SelectionStart = txtCriterios.Text.Length
                End If
            Case Keys.NumPad0 To Keys.NumPad9
                txtCriterios.Select()
                Select Case e.KeyCode
                    Case Keys.NumPad0
                        txtCriterios.Text += "0"
                    Case Keys.NumPad1
                        txtCriterios.Text += "1"
                    Case Keys.NumPad2
                        txtCriterios.Text += "2"
                    Case Keys.NumPad3
                        txtCriterios.Text += "3"
                    Case Keys.NumPad4
                        txtCriterios.Text += "4"
                    Case Keys.NumPad5
                        txtCriterios.Text += "5"
                    Case Keys.NumPad6
                        txtCriterios.Text += "6"
                    Case Keys.NumPad7
                        txtCriterios.Text += "7"
                    Case Keys.NumPad8
                        txtCriterios.Text += "8"
                    Case Keys.NumPad9
                        txtCriterios.Text += "9"
                End Select
                If txtCriterios.Text <> "" Then
                    txtCriterios.SelectionStart = txtCriterios.Text.Length
                End If
            Case Keys.Space
                txtCriterios.Select()
                txtCriterios.Text += " "
                If txtCriterios.Text <> "" Then
                    txtCriterios.SelectionStart = txtCriterios.Text.Length
                End If
            Case Keys.Back
                txtCriterios.Select()
                If txtCriterios.Text <> "" Then
                    txtCriterios.Text = Microsoft.VisualBasic.Left(txtCriterios.Text, txtCriterios.Text.Length - 1)
                    txtCriterios.SelectionStart = txtCriterios.Text.Length
                End If
            Case Keys.Enter
                If DataGridView1.SelectedRows.Count = 1 And p9RetornarResultado Then

                    ' Envia resultado do item selecionado de volta e fecha a janela
                    CallByName(p1FormOrigem, p2MetodoOrigem, CallType.Method, DataGridView1.SelectedRows(0).Cells(0).Value)

                    ' Fecha o Form
                    Me.Close()
                End If
        End Select
    End Sub

    Private Sub AjustarColunas()

        ' Se o Grid não tiver nenhum objeto adiciona da contagem do array p6Colunas
        Try
            If DataGridView1.Columns().Count = 0 Then
                For vCol As Integer = 0 To p6Colunas.GetUpperBound(0) Step 1
                    DataGridView1.Columns.Add(p6Colunas(vCol, 0), p6Colunas(vCol, 0))
                Next
            End If

            ' Nomeia e alinha os objetos retornados
            For vCol As Integer = 0 To (p6Colunas.Length / 2) - 1 Step 1
                ' Modifica o cabeçalho
                DataGridView1.Columns(vCol).HeaderText = p6Colunas(vCol, 0)

                ' Ajusta o alinhamento
                Select Case p6Colunas(vCol, 1)
                    Case "E"
                        DataGridView1.Columns(vCol).DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft
                    Case "C"
                        DataGridView1.Columns(vCol).DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopCenter
                    Case "D"
                        DataGridView1.Columns(vCol).DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopRight
                End Select
            Next
        Catch ex As Exception

        End Try

        ' Atualiza a quantidade de resultados encontrados
        labelQtdeRegistros.Text = DataGridView1.RowCount & " registro(s) encontrado(s)."

    End Sub

#End Region

#Region "Eventos do Form"

    Private Sub btPesquisar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesquisar.Click
        Pesquisar(txtCriterios.Text, DataGridView1)
    End Sub

#End Region

End Class
