''' <summary>
''' Os contatos dos clientes: os e-mails que recebem as faturas e o endereço de cobrança dos boletos.
''' O vínculo com o cliente fica em strTabelaClientesContatos (cadastro de clientes).
''' </summary>
Public Class frmCadastroContatos

    ' Código do contato exibido na tela; 0 quando o contato ainda não foi gravado
    Private intIdContato As Integer = 0

    ''' <summary>
    ''' Returns the form to the new-record state; resetting intIdContato to 0 is what makes the next
    ''' Salvar insert instead of update, and makes Excluir do nothing.
    ''' </summary>
    Private Sub Limpar()

        intIdContato = 0
        txtCodigo.Clear()
        txtNome.Clear()
        txtEmail.Clear()
        txtEndereco.Clear()
        txtNumero.Clear()
        txtComplemento.Clear()
        txtBairro.Clear()
        txtCep.Clear()
        txtCidade.Clear()
        txtUf.Clear()
        txtCodigo.Select()

    End Sub

    ''' <summary>
    ''' Public so it can be called from outside the form; on success both the shown code and
    ''' intIdContato come from the row read, so a later Salvar updates that row.
    ''' </summary>
    Public Sub LocalizarContato(ByVal pIdContato As Integer)

        Dim strSQL As String = ""
        Dim strErro As String = ""
        Dim rs As New ADODB.Recordset

        strSQL = "SELECT * "
        strSQL &= "FROM " & strTabelaContatos & " "
        strSQL &= "WHERE `id` = ? "

        ' ConsultarParametros fills rs and returns a status text: empty means a row was read, "-1"
        ' is handled as not found, and anything else is shown as an error message.
        strErro = ConsultarParametros(strSQL, rs, pIdContato)

        Select Case strErro
            Case ""
                intIdContato = rs("id").Value
                ' Codes are shown zero-padded to five digits, e.g. 42 becomes "00042", the same
                ' form the search list uses.
                txtCodigo.Text = Format(intIdContato, "00000")
                txtNome.Text = rs("nome").Value.ToString
                txtEmail.Text = rs("email").Value.ToString
                txtEndereco.Text = rs("endereco").Value.ToString
                txtNumero.Text = rs("numero").Value.ToString
                txtComplemento.Text = rs("complemento").Value.ToString
                txtBairro.Text = rs("bairro").Value.ToString
                txtCep.Text = rs("cep").Value.ToString
                txtCidade.Text = rs("cidade").Value.ToString
                txtUf.Text = rs("uf").Value.ToString
            Case "-1"
                ShowMsgBox(Me, "O contato especificado não foi encontrado!", nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ' Not found clears the form and sets intIdContato to 0; the error branch below
                ' leaves the previous record and its code loaded.
                Call Limpar()
            Case Else
                ShowMsgBox(Me, "Ocorreu um erro ao consultar o contato!" & vbCrLf & vbCrLf & strErro, nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Select

        ' Focus returns to the code box with its text selected, so another code can be typed
        ' straight over it.
        txtCodigo.Select()
        txtCodigo.SelectAll()

    End Sub

    Private Sub Salvar()

        Dim strSQL As String = ""
        Dim strErro As String = ""

        ' The name is the only required field; the address fields may be left blank.
        If Trim(txtNome.Text) = "" Then
            ShowMsgBox(Me, "Por favor, informe o nome do contato!", nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtNome.Select()
            Exit Sub
        End If

        ' Os envios separam os endereços por ";" e usam cada um deles, por isso todos têm de ser válidos
        For Each strEmail As String In Split(txtEmail.Text, ";")
            If Not EmailAddressCheck(Trim(strEmail)) Then
                ShowMsgBox(Me, "Por favor, informe e-mails válidos, separados por "";""!", nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtEmail.Select()
                Exit Sub
            End If
        Next

        ' One SET list serves both INSERT and UPDATE; it ends with a space so the UPDATE can
        ' append its WHERE clause directly.
        strSQL = "`nome` = ?, "
        strSQL &= "`email` = ?, "
        strSQL &= "`endereco` = ?, "
        strSQL &= "`numero` = ?, "
        strSQL &= "`complemento` = ?, "
        strSQL &= "`bairro` = ?, "
        strSQL &= "`cep` = ?, "
        strSQL &= "`cidade` = ?, "
        strSQL &= "`uf` = ? "

        ' The values must stay in the same order as the placeholders above.
        Dim valores As New List(Of Object) From {Trim(txtNome.Text), Trim(txtEmail.Text), Trim(txtEndereco.Text), Trim(txtNumero.Text), Trim(txtComplemento.Text),
                                                 Trim(txtBairro.Text), Trim(txtCep.Text), Trim(txtCidade.Text), Trim(txtUf.Text)}

        If intIdContato = 0 Then
            strErro = ExecutarParametros("INSERT INTO " & strTabelaContatos & " SET " & strSQL, valores.ToArray())
            ' The new code is read only after a successful insert, so a second Salvar on the same
            ' screen updates this row instead of inserting another.
            If strErro = "" Then intIdContato = GetLastInsertID(strTabelaContatos)
        Else
            ' The id goes last because its WHERE placeholder comes after the nine SET
            ' placeholders.
            valores.Add(intIdContato)
            strErro = ExecutarParametros("UPDATE " & strTabelaContatos & " SET " & strSQL & "WHERE `id` = ? ", valores.ToArray())
        End If

        If strErro = "" Then
            txtCodigo.Text = Format(intIdContato, "00000")
            ShowMsgBox(Me, "Dados gravados com sucesso!", nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            ShowMsgBox(Me, "Ocorreu um erro ao salvar os dados do contato!" & vbCrLf & vbCrLf & strErro, nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

        txtCodigo.Select()
        txtCodigo.SelectAll()

    End Sub

    Private Sub Excluir()

        If intIdContato = 0 Then Exit Sub

        If ShowMsgBox(Me, "Tem certeza de que deseja excluir o contato selecionado?" & vbCrLf & "Ele também deixa de ser contato dos clientes.", nomeSistema, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then

            ' Um vínculo sem contato daria um destinatário vazio nos envios de e-mail
            Dim strErro As String = ExecutarParametros("DELETE FROM " & strTabelaClientesContatos & " WHERE `id_contato` = ? ", intIdContato)
            ' The contact row is deleted only if removing its links succeeded, so a failure in the
            ' first step leaves the contact in place.
            If strErro = "" Then strErro = ExecutarParametros("DELETE FROM " & strTabelaContatos & " WHERE `id` = ? ", intIdContato)

            If strErro = "" Then
                ' Clearing after a successful delete resets intIdContato, so Salvar and Excluir no
                ' longer use the removed code.
                Call Limpar()
            Else
                ShowMsgBox(Me, "Ocorreu um erro ao excluir o contato!" & vbCrLf & vbCrLf & strErro, nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Warning)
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

        ' O formulário de pesquisa devolve o código escolhido por LocalizarContato
        Dim localizar As New frmPesquisaSimples

        localizar.p0TituloJanelaPesquisa = "Pesquisar Contatos"
        localizar.p1FormOrigem = Me
        ' The method is named here as text, so renaming LocalizarContato also means changing this
        ' string.
        localizar.p2MetodoOrigem = "LocalizarContato"
        localizar.p3Tabela = strTabelaContatos
        localizar.p4CriterioOpcional = ""
        localizar.p5OrdemListagem = "`nome`"
        localizar.p6Colunas = New String(,) {{"Código", "E"}, {"Nome", "E"}, {"E-mail", "E"}, {"Cidade", "E"}, {"UF", "C"}}
        ' LPAD shows codes zero-padded like txtCodigo, e.g. 42 as "00042", and the filter column
        ' uses the same expression, so a padded code typed into the search matches.
        localizar.p7ColunasLista = New String() {"CONVERT(LPAD(`id`, 5, '0') USING utf8) AS `id`", "`nome`", "`email`", "`cidade`", "`uf`"}
        localizar.p8ColunasFiltro = New String() {"CONVERT(LPAD(`id`, 5, '0') USING utf8)", "`nome`", "`email`", "`cidade`", "`uf`"}
        localizar.Show(Me)

    End Sub

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub txtCodigo_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCodigo.KeyDown

        If e.KeyCode = Keys.Enter Then
            ' SuppressKeyPress stops Enter from going on as a key press, so it never reaches the
            ' KeyPress handler below.
            e.SuppressKeyPress = True
            ' An empty code clears the form; otherwise the text is converted to the Integer
            ' parameter of LocalizarContato.
            If txtCodigo.Text = "" Then
                Call Limpar()
            Else
                Call LocalizarContato(txtCodigo.Text)
            End If
        End If

    End Sub

    Private Sub txtCodigo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigo.KeyPress
        SomenteInteger(e.KeyChar, txtCodigo)
    End Sub

    Private Sub frmCadastroContatos_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        ' Shortcuts go through PerformClick, so they take the same path as clicking the buttons.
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

    Private Sub frmCadastroContatos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' True is passed as GetConfig's default, and CBool turns the stored value into the Boolean
        ' that ShowInTaskbar needs.
        ShowInTaskbar = CBool(GetConfig("sistema.forms.showInTaskbar", True))
        Me.BringToFront()
    End Sub

End Class
