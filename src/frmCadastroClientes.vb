''' <summary>
''' Os clientes (usuários da transmissão), pelo código ONS, e os contatos que recebem as faturas deles
''' (strTabelaClientesContatos: tipo 'DOC' é o destinatário e o endereço de cobrança, os demais vão em cópia;
''' só os com enviar_fatura 'Sim' recebem).
''' </summary>
Public Class frmCadastroClientes

    ' Código ONS do cliente carregado na tela; 0 quando nenhum cliente gravado foi carregado
    Private intClienteCarregado As Integer = 0

    ' Colunas de texto da tabela de clientes e os campos que as mostram
    Private Function CamposTexto() As Dictionary(Of String, Control)
        ' Each key is both the column read in LocalizarCliente and the column written in Salvar,
        ' so adding a pair here loads and saves a new field. The four NF-e combo boxes are stored
        ' through their Text like the text boxes. Salvar appends each column name and its value in
        ' the same loop pass, so placeholders and values stay paired whatever the order.
        Return New Dictionary(Of String, Control) From {
            {"cust", txtCust}, {"sigla", txtSigla}, {"razao_social", txtRazaoSocial}, {"cnpj", txtCnpj},
            {"inscricao_estadual", txtInscricaoEstadual}, {"inscricao_municipal", txtInscricaoMunicipal},
            {"endereco", txtEndereco}, {"numero", txtNumero}, {"complemento", txtComplemento}, {"bairro", txtBairro},
            {"cep", txtCep}, {"cidade", txtCidade}, {"uf", txtUf}, {"nfe_icms_cst", txtNfeIcmsCst}, {"nfe_produto_unidade", txtNfeProdutoUnidade},
            {"emitir_nfe_fatura_avc", cboNfeAvc}, {"emitir_nfe_fatura_avulsa", cboNfeAvulsa},
            {"emitir_nfe_fatura_cci", cboNfeCci}, {"emitir_nfe_fatura_cct", cboNfeCct}}
    End Function

    ' Colunas numéricas; o campo vazio grava NULL
    Private Function CamposNumero() As Dictionary(Of String, TextBox)
        ' Used the same way as CamposTexto. Salvar converts any non-empty text with CDbl, so each
        ' of these boxes must hold a number when saving.
        Return New Dictionary(Of String, TextBox) From {
            {"codigo_samp", txtCodigoSamp}, {"cod_cidade", txtCodCidade}, {"cod_uf", txtCodUf}, {"aliquota_retencao", txtAliquotaRetencao},
            {"nfe_icms_orig", txtNfeIcmsOrig}, {"nfe_icms_modbc", txtNfeIcmsModBc}, {"nfe_icms_picms", txtNfeIcmsPIcms}}
    End Function

    ''' <summary>
    ''' Resets the screen to an unsaved customer. Zeroing intClienteCarregado makes the next Salvar
    ''' treat whatever code is typed as a new customer and run the duplicate check.
    ''' </summary>
    Private Sub Limpar()

        intClienteCarregado = 0
        txtCodigo.Clear()
        ' Concat joins the controls of both maps so one loop blanks every mapped field, text or
        ' numeric.
        For Each campo As Control In CamposTexto().Values.Concat(CamposNumero().Values)
            campo.Text = ""
        Next
        ' The retention rate starts at zero rather than empty, so saving a new customer without
        ' touching it stores a zero rate instead of NULL.
        txtAliquotaRetencao.Text = "0,00"
        chkEmitirNfe.Checked = True
        ' Only the grid is cleared; stored contact links stay as they are until a Salvar rewrites
        ' them.
        dgvContatos.Rows.Clear()
        txtCodigo.Select()

    End Sub

    ''' <summary>
    ''' Public because frmPesquisaSimples calls it back by name with the chosen code.
    ''' txtCodigo_KeyDown also calls it with the typed text, which VB converts to Integer
    ''' implicitly.
    ''' </summary>
    Public Sub LocalizarCliente(ByVal idCliente As Integer)

        Dim strSQL As String = ""
        Dim strErro As String = ""
        Dim rs As New ADODB.Recordset

        strSQL = "SELECT * "
        strSQL &= "FROM " & strTabelaClientes & " "
        strSQL &= "WHERE `codigo_ons` = ? "

        ' An empty return means a row was read and "-1" means the code has no row. Any other value
        ' is an error message, which the Case Else branch shows.
        strErro = ConsultarParametros(strSQL, rs, idCliente)

        Select Case strErro
            Case ""
                ' Recording the code as loaded makes a later Salvar with the same code an UPDATE
                ' instead of an INSERT.
                intClienteCarregado = idCliente
                txtCodigo.Text = idCliente
                For Each campo In CamposTexto()
                    ' Each box shows the column with the same key; ToString turns a NULL into an
                    ' empty text.
                    campo.Value.Text = rs(campo.Key).Value.ToString
                Next
                For Each campo In CamposNumero()
                    campo.Value.Text = rs(campo.Key).Value.ToString
                Next
                chkEmitirNfe.Checked = CBool(rs("emitir_nfe").Value)
                ' Must run after intClienteCarregado is set, because CarregarContatos filters the
                ' links by that field.
                Call CarregarContatos()
            Case "-1"
                ' Código ainda não cadastrado: a tela fica limpa, com o código, para o cliente novo
                Call Limpar()
                txtCodigo.Text = idCliente
            ' On an error the screen keeps what it showed before, including the previously loaded
            ' code in intClienteCarregado.
            Case Else
                ShowMsgBox(Me, "Ocorreu um erro ao consultar o cliente!" & vbCrLf & vbCrLf & strErro, nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Select

        txtCodigo.Select()
        txtCodigo.SelectAll()

    End Sub

    ''' <summary>
    ''' Refills the grid from the link table joined to the contacts table. The LEFT JOIN keeps a
    ''' link even when its contact row is gone, and that link then shows an empty name.
    ''' </summary>
    Private Sub CarregarContatos()

        Dim strSQL As String = ""
        Dim rs As New ADODB.Recordset

        dgvContatos.Rows.Clear()

        strSQL = "SELECT `cc`.`id_contato`, `c`.`nome`, `cc`.`tipo`, `cc`.`enviar_fatura` "
        strSQL &= "FROM " & strTabelaClientesContatos & " AS `cc` "
        strSQL &= "LEFT JOIN " & strTabelaContatos & " AS `c` ON (`cc`.`id_contato` = `c`.`id`) "
        strSQL &= "WHERE `cc`.`id_cliente` = ? "
        ' Descending order places DOC rows above CC rows.
        strSQL &= "ORDER BY `cc`.`tipo` DESC "

        ' An error or an empty result leaves the grid empty without any message.
        If ConsultarParametros(strSQL, rs, intClienteCarregado) = "" Then
            Do While Not rs.EOF
                ' The two checkbox columns are derived from the stored texts, so a tipo other than
                ' "DOC" shows unchecked, and an enviar_fatura other than "Sim" shows unchecked
                ' too.
                dgvContatos.Rows.Add(rs("id_contato").Value, rs("nome").Value.ToString, rs("tipo").Value.ToString = "DOC", rs("enviar_fatura").Value.ToString = "Sim")
                rs.MoveNext()
            Loop
        End If

    End Sub

    ''' <summary>
    ''' Devolvido pela pesquisa de contatos: põe o contato na lista do cliente (o primeiro como DOC).
    ''' </summary>
    Public Sub AdicionarContato(ByVal pIdContato As Integer)

        Dim rs As New ADODB.Recordset

        ' A contact already in the grid is ignored, so picking it twice from the search adds no
        ' duplicate row.
        For Each linha As DataGridViewRow In dgvContatos.Rows
            If linha.Cells("colIdContato").Value = pIdContato Then Exit Sub
        Next

        If ConsultarParametros("SELECT `nome` FROM " & strTabelaContatos & " WHERE `id` = ? ", rs, pIdContato) = "" Then
            ' Adding to an empty list gives (id, name, True, True); a second contact gives (id,
            ' name, False, True). Send-invoice always starts checked.
            dgvContatos.Rows.Add(pIdContato, rs("nome").Value.ToString, dgvContatos.Rows.Count = 0, True)
        End If

    End Sub

    ''' <summary>
    ''' Validates, writes the customer row, then replaces its contact links. Each database step runs
    ''' only while strErro is still empty, so the first failure skips the remaining steps and its
    ''' message is shown.
    ''' </summary>
    Private Sub Salvar()

        Dim strSQL As String = ""
        Dim strErro As String = ""
        ' Only the digits are kept. A masked CPF of 14 characters becomes 11 digits, which selects
        ' the CPF check below.
        Dim strDocumento As String = GetNumericFromString(txtCnpj.Text)

        ' Commits a pending checkbox edit in the grid so the contact loop reads the value the user
        ' just clicked.
        dgvContatos.EndEdit()

        If txtCodigo.Text = "" Then
            ShowMsgBox(Me, "Por favor, informe o código ONS do cliente!", nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtCodigo.Select()
            Exit Sub
        End If

        If Trim(txtSigla.Text) = "" Then
            ShowMsgBox(Me, "Por favor, informe a sigla do cliente!", nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtSigla.Select()
            Exit Sub
        End If

        If Trim(txtRazaoSocial.Text) = "" Then
            ShowMsgBox(Me, "Por favor, informe a razão social do cliente!", nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtRazaoSocial.Select()
            Exit Sub
        End If

        ' Com 11 dígitos é um CPF; senão, um CNPJ
        If Not IIf(strDocumento.Length = 11, IsCpfValido(strDocumento), IsCnpjValido(strDocumento)) Then
            ShowMsgBox(Me, "O CNPJ/CPF informado não é válido!", nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtCnpj.Select()
            Exit Sub
        End If

        ' A blank box or exactly "ISENTO" skips the check. Any other text must be valid for the UF
        ' currently typed in txtUf.
        If txtInscricaoEstadual.Text <> "" And txtInscricaoEstadual.Text <> "ISENTO" Then
            If IsIeValida(txtInscricaoEstadual.Text, txtUf.Text) <> modValidaIe.RetIE.IEValida Then
                ShowMsgBox(Me, "A inscrição estadual informada não é válida para a UF do cliente!", nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtInscricaoEstadual.Select()
                Exit Sub
            End If
        End If

        ' Um código diferente do carregado é um cliente novo, e não pode repetir o de outro cliente
        Dim intCodigo As Integer = CInt(txtCodigo.Text)
        ' Example: after loading 123, saving with 123 updates it; typing 456 over it inserts a new
        ' customer 456 and leaves 123 untouched.
        Dim bolNovo As Boolean = intCodigo <> intClienteCarregado

        ' The duplicate check runs only for a new code, so updating the loaded customer never
        ' clashes with its own row.
        If bolNovo AndAlso ClienteExiste(intCodigo) Then
            ShowMsgBox(Me, "Já existe um cliente cadastrado com o código ONS informado!", nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtCodigo.Select()
            Exit Sub
        End If

        ' CNPJ/CPF e inscrição estadual são gravados formatados, mesmo que o campo ainda tenha o foco
        txtCnpj.Text = IIf(strDocumento.Length = 11, Format(CLng(strDocumento), "000\.000\.000\-00"), FormatCnpj(strDocumento))
        ' A throwaway masked box applies the mask for that UF to the bare digits. When GetIEMask
        ' returns no mask, the typed text is kept as it is.
        Dim mtbInscricaoEstadual As New MaskedTextBoxEx With {.Mask = GetIEMask(txtInscricaoEstadual.Text, txtUf.Text)}
        If mtbInscricaoEstadual.Mask <> "" Then
            mtbInscricaoEstadual.Text = GetNumericFromString(txtInscricaoEstadual.Text)
            txtInscricaoEstadual.Text = mtbInscricaoEstadual.Text
        End If

        ' Values must follow the placeholder order exactly: the code, the text columns, the
        ' numeric columns and emitir_nfe, plus the code again for the WHERE of an UPDATE.
        Dim valores As New List(Of Object) From {intCodigo}
        strSQL = "`codigo_ons` = ?, "
        For Each campo In CamposTexto()
            strSQL &= "`" & campo.Key & "` = ?, "
            ' Text is trimmed, so surrounding spaces never reach the table.
            valores.Add(Trim(campo.Value.Text))
        Next
        For Each campo In CamposNumero()
            strSQL &= "`" & campo.Key & "` = ?, "
            ' CObj makes the If expression typed Object. Without it, the result would be Double,
            ' and Nothing would become 0 instead of NULL.
            valores.Add(If(campo.Value.Text = "", Nothing, CObj(CDbl(campo.Value.Text))))
        Next
        strSQL &= "`emitir_nfe` = ? "
        ' Stored as 1 or 0, which the CBool in LocalizarCliente reads back.
        valores.Add(IIf(chkEmitirNfe.Checked, 1, 0))

        If bolNovo Then
            strErro = ExecutarParametros("INSERT INTO " & strTabelaClientes & " SET " & strSQL, valores.ToArray())
        Else
            valores.Add(intCodigo)
            ' The final placeholder receives the code appended just above.
            strErro = ExecutarParametros("UPDATE " & strTabelaClientes & " SET " & strSQL & "WHERE `codigo_ons` = ? ", valores.ToArray())
        End If

        ' Os contatos do cliente são regravados como estão na lista
        If strErro = "" Then strErro = ExecutarParametros("DELETE FROM " & strTabelaClientesContatos & " WHERE `id_cliente` = ? ", intCodigo)
        ' Deleting first and then inserting each row replaces the whole list. A contact removed
        ' from the grid disappears from the table, and an empty grid leaves the customer with no
        ' links. After a failure, the remaining rows are skipped.
        For Each linha As DataGridViewRow In dgvContatos.Rows
            strSQL = "INSERT INTO " & strTabelaClientesContatos & " SET `id_cliente` = ?, `id_contato` = ?, `tipo` = ?, `enviar_fatura` = ? "
            ' The checkboxes map back to the texts CarregarContatos compares: DOC or CC, and Sim
            ' or Não.
            If strErro = "" Then strErro = ExecutarParametros(strSQL, intCodigo, linha.Cells("colIdContato").Value,
                                                               IIf(linha.Cells("colDoc").Value, "DOC", "CC"), IIf(linha.Cells("colEnviarFatura").Value, "Sim", "Não"))
        Next

        If strErro = "" Then
            ' After a successful insert the screen now counts as the loaded customer, so saving
            ' again updates instead of failing the duplicate check.
            intClienteCarregado = intCodigo
            ShowMsgBox(Me, "Dados gravados com sucesso!", nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            ShowMsgBox(Me, "Ocorreu um erro ao salvar os dados do cliente!" & vbCrLf & vbCrLf & strErro, nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

        txtCodigo.Select()
        txtCodigo.SelectAll()

    End Sub

    ''' <summary>
    ''' Nothing happens unless a saved customer is loaded.
    ''' </summary>
    Private Sub Excluir()

        If intClienteCarregado = 0 Then Exit Sub

        If ShowMsgBox(Me, "Tem certeza de que deseja excluir o cliente selecionado?", nomeSistema, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then

            ' The links are deleted before the customer row, and that row is deleted only if the
            ' link delete succeeded.
            Dim strErro As String = ExecutarParametros("DELETE FROM " & strTabelaClientesContatos & " WHERE `id_cliente` = ? ", intClienteCarregado)
            If strErro = "" Then strErro = ExecutarParametros("DELETE FROM " & strTabelaClientes & " WHERE `codigo_ons` = ? ", intClienteCarregado)

            If strErro = "" Then
                ' Limpar runs only on success, so after an error the customer stays on screen.
                Call Limpar()
            Else
                ShowMsgBox(Me, "Ocorreu um erro ao excluir o cliente!" & vbCrLf & vbCrLf & strErro, nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

        End If

    End Sub

    Private Sub btNovo_Click(sender As Object, e As EventArgs) Handles btNovo.Click
        Call Limpar()
    End Sub

    Private Sub btSalvar_Click(sender As Object, e As EventArgs) Handles btSalvar.Click
        Call Salvar()
    End Sub

    Private Sub btExcluir_Click(sender As Object, e As EventArgs) Handles btExcluir.Click
        Call Excluir()
    End Sub

    Private Sub btLocalizar_Click(sender As Object, e As EventArgs) Handles btLocalizar.Click

        ' O formulário de pesquisa devolve o código escolhido por LocalizarCliente
        Dim localizar As New frmPesquisaSimples

        localizar.p0TituloJanelaPesquisa = "Pesquisar Clientes"
        localizar.p1FormOrigem = Me
        ' The method is named as text and called back by the search form, so renaming
        ' LocalizarCliente would break this lookup.
        localizar.p2MetodoOrigem = "LocalizarCliente"
        localizar.p3Tabela = strTabelaClientes
        localizar.p4CriterioOpcional = ""
        localizar.p5OrdemListagem = "`codigo_ons`"
        localizar.p6Colunas = New String(,) {{"Código ONS", "D"}, {"Sigla", "E"}, {"Razão Social", "E"}, {"CNPJ", "E"}, {"Cidade", "E"}, {"UF", "C"}}
        localizar.p7ColunasLista = New String() {"`codigo_ons`", "`sigla`", "`razao_social`", "`cnpj`", "`cidade`", "`uf`"}
        ' The search filters on the same six columns it lists.
        localizar.p8ColunasFiltro = localizar.p7ColunasLista
        localizar.Show(Me)

    End Sub

    Private Sub btAdicionarContato_Click(sender As Object, e As EventArgs) Handles btAdicionarContato.Click

        ' O formulário de pesquisa devolve o contato escolhido por AdicionarContato
        Dim localizar As New frmPesquisaSimples

        localizar.p0TituloJanelaPesquisa = "Pesquisar Contatos"
        localizar.p1FormOrigem = Me
        localizar.p2MetodoOrigem = "AdicionarContato"
        localizar.p3Tabela = strTabelaContatos
        localizar.p4CriterioOpcional = ""
        localizar.p5OrdemListagem = "`nome`"
        localizar.p6Colunas = New String(,) {{"Código", "E"}, {"Nome", "E"}, {"E-mail", "E"}}
        ' The id is zero-padded to five digits and converted to utf8 text, so 42 is listed as
        ' 00042. The filter repeats the expression without the alias.
        localizar.p7ColunasLista = New String() {"CONVERT(LPAD(`id`, 5, '0') USING utf8) AS `id`", "`nome`", "`email`"}
        localizar.p8ColunasFiltro = New String() {"CONVERT(LPAD(`id`, 5, '0') USING utf8)", "`nome`", "`email`"}
        localizar.Show(Me)

    End Sub

    Private Sub btRemoverContato_Click(sender As Object, e As EventArgs) Handles btRemoverContato.Click
        ' Removal only changes the grid; the table follows on the next Salvar.
        If dgvContatos.CurrentRow IsNot Nothing Then dgvContatos.Rows.Remove(dgvContatos.CurrentRow)
    End Sub

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub txtCodigo_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCodigo.KeyDown

        ' Enter loads the typed code, or clears the screen when the box is empty; SuppressKeyPress
        ' keeps the key from reaching the box.
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            If txtCodigo.Text = "" Then
                Call Limpar()
            Else
                Call LocalizarCliente(txtCodigo.Text)
            End If
        End If

    End Sub

    Private Sub Inteiro_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigo.KeyPress, txtCodigoSamp.KeyPress, txtCodCidade.KeyPress,
                                                                                   txtCodUf.KeyPress, txtNfeIcmsOrig.KeyPress, txtNfeIcmsModBc.KeyPress
        SomenteInteger(e.KeyChar, sender)
    End Sub

    Private Sub Decimal_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtAliquotaRetencao.KeyPress, txtNfeIcmsPIcms.KeyPress
        SomenteDouble(e.KeyChar, sender, False)
    End Sub

    Private Sub txtInscricaoEstadual_GotFocus(sender As Object, e As EventArgs) Handles txtInscricaoEstadual.GotFocus
        ' The current UF text is passed, so the handling follows the state typed at that moment.
        modInscricaoEstadual.GotFocus(sender, txtUf.Text)
    End Sub

    Private Sub txtInscricaoEstadual_LostFocus(sender As Object, e As EventArgs) Handles txtInscricaoEstadual.LostFocus
        modInscricaoEstadual.LostFocus(sender, txtUf.Text)
    End Sub

    Private Sub frmCadastroClientes_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        ' The shortcuts go through PerformClick, so they run exactly what the buttons run.
        If e.Control Then
            Select Case e.KeyCode
                Case Keys.N : e.SuppressKeyPress = True : btNovo.PerformClick() ' CTRL + N, Novo
                Case Keys.S : e.SuppressKeyPress = True : btSalvar.PerformClick() ' CTRL + S, Salvar
                Case Keys.E : e.SuppressKeyPress = True : btExcluir.PerformClick() ' CTRL + E, Excluir
                Case Keys.L : e.SuppressKeyPress = True : btLocalizar.PerformClick() ' CTRL + L, Localizar
            End Select
        Else
            Select Case e.KeyCode
                Case Keys.F3 : e.SuppressKeyPress = True : btLocalizar.PerformClick()
                Case Keys.Escape : e.SuppressKeyPress = True : btFechar.PerformClick()
            End Select
        End If

    End Sub

    Private Sub frmCadastroClientes_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The taskbar button follows the stored setting.
        ShowInTaskbar = CBool(GetConfig("sistema.forms.showInTaskbar", True))
        Me.BringToFront()
    End Sub

End Class
