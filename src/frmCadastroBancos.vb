Imports ADODB

Public Class frmCadastroBancos

    ''' <summary>
    ''' With the defaults, the 9 digits here plus the 6 digits of mascaraEmpresa fill the 15 digit
    ''' places of mascara. Changing one of the three settings without the others breaks the full
    ''' account shown in txtContaContabilCompleta.
    ''' </summary>
    Private contaBancaria As String = GetConfig("contabilizacao.contaBancaria", "110110200") ' Conta Caixa (modelo RM)
    Private mascara As String = GetConfig("contabilizacao.mascara", "####,#,##,##,##,#,###")
    Private mascaraEmpresa As String = GetConfig("contabilizacao.mascaraEmpresa", "##,#,###")

    Private Sub btNovo_Click(sender As Object, e As EventArgs) Handles btNovo.Click

        Call Limpar()

    End Sub

    Private Sub Limpar()

        ' Códigos
        txtCodigo.Clear()
        txtCodigoPrincipal.Clear()

        ' Dados
        txtNumero.Clear()
        txtNome.Clear()

        ' Flag de padrão
        chkContaPadrao.Checked = False

        ' Outros dados bancários
        txtAgencia.Clear()
        txtConta.Clear()
        txtDigito.Clear()

        ' Dados de Contabilização
        txtContaContabil.Clear()
        txtContaContabilCompleta.Clear()
        txtCodigoContaCaixa.Clear()

        ' Foca o primeiro campo
        txtCodigo.Select()

    End Sub

    Public Sub LocalizarBancosCadastro(pIdBanco As Integer)

        Dim strQuery As String = ""
        Dim strResultadoConsulta As String = ""

        Dim rsBanco As New ADODB.Recordset

        ' *** Query para pesquisa ***
        strQuery = "SELECT * "
        strQuery = strQuery & "FROM `bancos` "
        strQuery = strQuery & "WHERE `id` = '" & pIdBanco & "' "
        strResultadoConsulta = Consultar(strQuery, rsBanco)

        If strResultadoConsulta = "" Then

            ' *** Achou o banco especificado ***

            txtCodigoPrincipal.Text = Format(pIdBanco, "00000")
            txtCodigo.Text = txtCodigoPrincipal.Text

            ' Preenche cada um dos campos
            ' Dados
            txtNumero.Text = rsBanco("numero").Value.ToString
            txtNome.Text = rsBanco("nome").Value.ToString

            ' Flag de padrão
            chkContaPadrao.Checked = rsBanco("conta_padrao").Value

            ' Outros dados bancários
            txtAgencia.Text = rsBanco("agencia").Value.ToString
            txtConta.Text = rsBanco("conta").Value.ToString
            txtDigito.Text = rsBanco("digito_conta").Value.ToString

            ' Dados de Contabilização
            txtContaContabil.Text = rsBanco("conta_contabil").Value.ToString
            txtCodigoContaCaixa.Text = rsBanco("codigo_conta_caixa").Value.ToString

        ElseIf strResultadoConsulta = "-1" Then

            ' *** Não achou o banco especificado ***

            Call Limpar()

        Else

            ' *** Ocorreu algum erro na consulta ***

            Select Case MessageBoxAtiva

                Case TipoMessageBox.Msgbox
                    MsgBox("Ocorreu um erro ao consultar o banco especificado!" & vbCrLf & vbCrLf & strResultadoConsulta, MsgBoxStyle.Exclamation)

                Case TipoMessageBox.ShowMsgBox
                    ShowMsgBox(Me, "Ocorreu um erro ao consultar o banco especificado!", nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Warning)

            End Select

        End If
        ' The code stays selected so that the next code typed replaces it.
        txtCodigo.SelectAll()


    End Sub

    Private Sub btLocalizar_Click(sender As Object, e As EventArgs) Handles btLocalizar.Click

        ' The search form is shown modeless and returns its choice through
        ' LocalizarBancosCadastro.
        Dim localizar As New frmPesquisaSimples()

        ' *** Informa o procedimento de retorno e a tabela utilizada na pesquisa ***
        localizar.p1FormOrigem = Me
        localizar.p2MetodoOrigem = "LocalizarBancosCadastro"
        localizar.p3Tabela = "`bancos`"

        ' *** Critério opcional ***
        localizar.p4CriterioOpcional = ""

        ' Ordem de listagem
        localizar.p5OrdemListagem = "`numero`, `agencia`, `conta`"

        ' This depends on the height that Load sets: 240 when the RM integration is off, 320 when
        ' it is on. The cash-account column is listed and searched only on the taller form, so the
        ' two numbers must be changed together.
        If Me.Size.Height = 240 Then
            ' *** Informa as colunas da tabela que serão exibidas na lista de pesquisa ***
            localizar.p6Colunas = {{"Código", "E"}, {"Número", "E"}, {"Agência/Dígito", "E"}, {"Conta/Dígito", "E"}, {"Nome", "E"}, {"Conta Contábil", "E"}}
            ' The padded id is also in the filter columns, so a code typed with leading zeros such
            ' as 00042 still matches.
            localizar.p7ColunasLista = {"CONVERT(LPAD(id, 5, '0') USING utf8) AS `id`", "numero", "agencia", "CONCAT(`conta`, '-', `digito_conta`)", "nome", "conta_contabil"}

            ' *** Informa as colunas em que será realizada a pesquisa integrada
            localizar.p8ColunasFiltro = {"CONVERT(LPAD(id, 5, '0') USING utf8)", "numero", "agencia", "conta", "digito_conta", "nome", "conta_contabil"}
        Else
            ' *** Informa as colunas da tabela que serão exibidas na lista de pesquisa ***
            localizar.p6Colunas = {{"Código", "E"}, {"Número", "E"}, {"Agência/Dígito", "E"}, {"Conta/Dígito", "E"}, {"Nome", "E"}, {"Conta Contábil", "E"}, {"Código da Conta/Caixa", "E"}}
            localizar.p7ColunasLista = {"CONVERT(LPAD(id, 5, '0') USING utf8) AS `id`", "numero", "agencia", "CONCAT(`conta`, '-', `digito_conta`)", "nome", "conta_contabil", "codigo_conta_caixa"}

            ' *** Informa as colunas em que será realizada a pesquisa integrada
            localizar.p8ColunasFiltro = {"CONVERT(LPAD(id, 5, '0') USING utf8)", "numero", "agencia", "conta", "digito_conta", "nome", "conta_contabil", "codigo_conta_caixa"}
        End If

        localizar.Show(Me)

    End Sub

    Private Sub Salvar()

        Dim strQuery As String = ""

        Dim rsBanco As New ADODB.Recordset

        Dim strResultadoExecução As String = ""

        ' An empty txtCodigoPrincipal means insert and a filled one means update. Limpar empties
        ' it, which is how Novo switches the next save to an insert.
        If txtCodigoPrincipal.Text = "" Then
            ' *** Novo Banco ***

            ' *** Faz o Insert na tabela `bancos` ***
            strQuery = "INSERT INTO `bancos` SET "

        Else
            ' *** Editar Banco ***

            ' *** Faz o Update na tabela `bancos` ***
            strQuery = "UPDATE `bancos` SET "

        End If

        ' *** Define o novo registro com os dados informados ***

        ' Informações do Banco
        strQuery = strQuery & "`numero` = '" & Trim(SetStringMySql(txtNumero.Text)) & "', "
        strQuery = strQuery & "`agencia` = '" & Trim(SetStringMySql(txtAgencia.Text)) & "', "
        strQuery = strQuery & "`conta` = '" & Trim(SetStringMySql(txtConta.Text)) & "', "
        strQuery = strQuery & "`digito_conta` = '" & Trim(SetStringMySql(txtDigito.Text)) & "', "
        strQuery = strQuery & "`nome` = '" & Trim(SetStringMySql(txtNome.Text)) & "', "
        ' This value is not trimmed and is stored as shown, so after LostFocus it keeps the
        ' company mask's separators.
        strQuery = strQuery & "`conta_contabil` = '" & SetStringMySql(txtContaContabil.Text) & "', "
        strQuery = strQuery & "`codigo_conta_caixa` = '" & SetStringMySql(txtCodigoContaCaixa.Text) & "', "

        ' Flag de padrão
        strQuery = strQuery & "`conta_padrao` = " & chkContaPadrao.Checked & ", "

        ' Usuário logado e data/hora do registro
        strQuery = strQuery & "`id_usuario` = " & usuario.id & ", "
        ' This is the last SET column and has no trailing comma, because only a WHERE clause or
        ' nothing may follow it.
        strQuery = strQuery & "`data_hora_usuario` = CURRENT_TIMESTAMP() "

        ' *** Define a condição do registro a ser alterado ***

        If txtCodigoPrincipal.Text <> "" Then
            strQuery = strQuery & "WHERE `id` = '" & SetStringMySql(txtCodigoPrincipal.Text) & "' "
        End If

        ' *** Executa a query ***

        strResultadoExecução = Executar(strQuery)

        If strResultadoExecução = "" Then

            ' *** Obtém o código do banco editado, caso seja um novo banco ***
            If txtCodigoPrincipal.Text = "" Then
                ' The new id is read back into txtCodigoPrincipal so that saving again updates
                ' this record instead of inserting a copy.
                txtCodigoPrincipal.Text = Format(GetLastInsertID("bancos"), "00000")
            End If

            ' Atualiza o label com o código do registro, para caso de alteração salvar no mesmo registro
            txtCodigo.Text = txtCodigoPrincipal.Text

            ' This runs only after the save worked. It clears the flag on every other row so that
            ' at most one account stays the default.
            If chkContaPadrao.Checked Then

                ' *** Atualiza para 0 (zero) a Conta Padrão para todos os demais bancos ***

                ' Limpa e atribui nova consulta ***
                strQuery = "UPDATE `bancos` SET "
                strQuery = strQuery & "`conta_padrao` = 0 "
                strQuery = strQuery & "WHERE `id` != '" & SetStringMySql(txtCodigoPrincipal.Text) & "' "

                ' Executa a query ***
                Call Executar(strQuery)

            End If

            ' Exibe uma mensagem de acerto!
            ShowMsgBox(Me, "Dados gravados com sucesso!", nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Information)

        Else

            ' Houve um erro ao salvar os dados, exibe uma mensagem de erro
            ShowMsgBox(Me, "Ocorreu um erro ao salvar os dados da conta bancária!" & vbCrLf & vbCrLf & strResultadoExecução, nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Warning)

        End If
        txtCodigo.Select()
        txtCodigo.SelectAll()


    End Sub

    Private Sub btSalvar_Click(sender As Object, e As EventArgs) Handles btSalvar.Click

        Call Salvar()

    End Sub

    Private Sub Excluir()

        ' The delete runs only after the user confirms. It removes the row named by
        ' txtCodigoPrincipal, not by the editable txtCodigo.
        If ShowMsgBox(Me, "Tem certeza de que deseja excluir a conta bancária selecionada?", nomeSistema, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

            Dim strQuery As String = ""
            Dim strResultadoExecução As String = ""

            ' *** Monta o DELETE ***
            strQuery = "DELETE "
            strQuery = strQuery & "FROM `bancos` "
            strQuery = strQuery & "WHERE `id` = '" & SetStringMySql(txtCodigoPrincipal.Text) & "' "

            ' *** Executa sem exibição de msg de resultado positivo ***
            strResultadoExecução = Executar(strQuery)

            If strResultadoExecução = "" Then

                Call Limpar()

            Else

                ShowMsgBox(Me, "Ocorreu um erro ao excluir a conta bancária selecionada!" & vbCrLf & vbCrLf & strResultadoExecução, nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Warning)

            End If

        End If

    End Sub

    Private Sub btExcluir_Click(sender As Object, e As EventArgs) Handles btExcluir.Click

        Call Excluir()

    End Sub

    Private Sub frmCadastroBancos_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

        ' This requires the form to have been shown with an owner. With no owner this line throws.
        Owner.BringToFront()
        Me.Dispose() ' Libera toda a memória usada pelo formulário

    End Sub

    Private Sub txtCodigo_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCodigo.KeyDown

        ' Enter with an empty code clears the form, and any other code loads that record.
        ' SuppressKeyPress stops the beep of Enter in a single-line box.
        If e.KeyCode = Keys.Enter Then

            If txtCodigo.Text = "" Then

                ' *** Limpa os dados caso tenha excluído o código ***
                Limpar()

            Else

                ' *** Desabilita o alerta de pressionar as teclas ***
                e.SuppressKeyPress = True

                ' *** Localiza o código informado ***
                Dim intCodigo As Integer
                If Integer.TryParse(txtCodigo.Text, intCodigo) Then
                    LocalizarBancosCadastro(intCodigo)
                Else
                    txtCodigo.SelectAll()
                End If

            End If

        End If

    End Sub

    Private Sub frmCadastroBancos_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        ' *** Processando as teclas digitadas com CTRL ***
        If e.Control Then

            ' *** As combinações que o CTRL + vai executar ***
            Select Case e.KeyCode

                    ' *** Roteia para cada botão ***

                Case Keys.N : e.SuppressKeyPress = True : btNovo.PerformClick() ' CTRL + N, Novo
                Case Keys.S : e.SuppressKeyPress = True : btSalvar.PerformClick() ' CTRL + S, Salvar
                Case Keys.E : e.SuppressKeyPress = True : btExcluir.PerformClick() ' CTRL + E, Excluir
                Case Keys.L : e.SuppressKeyPress = True : btLocalizar.PerformClick() ' CTRL + L, Localizar

            End Select

        Else

            ' *** Processando as teclas não combinadas ***
            Select Case e.KeyCode

                    ' *** Roteia para cada botão ***

                Case Keys.F3 : e.SuppressKeyPress = True : btLocalizar.PerformClick()

                ' Because KeyPreview is on, Escape closes the form from any field.
                Case Keys.Escape : e.SuppressKeyPress = True : btFechar.PerformClick()

            End Select
        End If

    End Sub

    Private Sub frmCadastroBancos_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ShowInTaskbar = CBool(GetConfig("sistema.forms.showInTaskbar", True))
        Me.BringToFront()

        ' Exibe o campo `codigo_principal` somente para o admin
        txtCodigoPrincipal.Visible = usuario.login = "admin"

        ' Both integration settings must be true to reach 320. At 240 the form clips the RM Fluxus
        ' section, which starts near y 164, and so hides it.
        Dim intHeight As Integer = IIf(GetConfig("integracao.financeiro", False) And GetConfig("integracao.financeiro.rm", False), 320, 240) : Me.Size = New Size(Me.Size.Width, intHeight)

    End Sub

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click

        Me.Close()

    End Sub

    Private Sub TextBox_GotFocus(sender As Object, e As EventArgs) Handles txtNumero.GotFocus, txtNome.GotFocus, _
                                                                           txtDigito.GotFocus, txtConta.GotFocus, txtAgencia.GotFocus

        ' *** Seleciona todo o conteúdo do campo no foco ***
        sender.SelectAll()

    End Sub

    ''' <summary>
    ''' On focus the field goes back to bare digits, limited to the digit count of mascaraEmpresa (6
    ''' with the default), so the user edits the number without separators.
    ''' </summary>
    Private Sub txtContaContabil_GotFocus(sender As Object, e As EventArgs) Handles txtContaContabil.GotFocus

        ' *** Informa o tamanho máximo que o controle permitirá que seja digitado (varia conforme a máscara da empresa) ***
        sender.MaxLength = Replace(mascaraEmpresa, ",", "").Length

        ' *** Remove todo o caracter não-numérico da string ***
        sender.Text = GetNumericFromString(sender.Text)

        ' *** Seleciona todo o conteúdo ***
        sender.Select()
        sender.SelectAll()

    End Sub

    Private Sub txtContaContabil_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtContaContabil.KeyPress

        ' *** Permite apenas a digitação de números ***
        SomenteInteger(e.KeyChar, sender)

    End Sub

    Private Sub txtContaContabil_LostFocus(sender As Object, e As EventArgs) Handles txtContaContabil.LostFocus

        ' *** Exibe a máscara de conta contábil somente na perda de foco caso esteja com o tamanho exato ***
        If Len(sender.Text) = Replace(mascaraEmpresa, ",", "").Length Then

            ' *** Verifica se o campo pode ser numérico para lançar a máscara (evita erro caso a TextBox tenha Mask assinalada) ***
            If IsNumeric(sender.Text) Then

                ' *** Informa o tamanho máximo que o controle permitirá que seja digitado (nova formatação) ***
                sender.MaxLength = mascaraEmpresa.Length

                ' *** Cria o objeto de manipulação e atribui a máscara ***
                Dim mtbMascaraEmpresa As New MaskedTextBoxEx
                ' The MaskedTextBoxEx is used only to format the text and is never added to the
                ' form.
                mtbMascaraEmpresa.Mask = mascaraEmpresa

                ' *** Atribui o valor ao objeto de máscara ***
                mtbMascaraEmpresa.Text = sender.Text

                ' *** Passa novamente o valor mascarado ***
                sender.Text = mtbMascaraEmpresa.Text

            End If

        End If

    End Sub

    Private Sub txtContaContabil_TextChanged(sender As Object, e As EventArgs) Handles txtContaContabil.TextChanged

        ' *** Concatena a conta bancária com o conteúdo do campo `txtContaContabil`
        Dim mtbContaContabil As New MaskedTextBoxEx
        mtbContaContabil.Mask = mascara
        ' The full account is the fixed prefix followed by the typed ledger account, then
        ' formatted with mascara. It is rebuilt on every change, including when a record is loaded
        ' or cleared.
        mtbContaContabil.Text = contaBancaria & sender.Text
        txtContaContabilCompleta.Text = mtbContaContabil.Text

    End Sub

End Class
