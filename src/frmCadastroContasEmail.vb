''' <summary>
''' As contas SMTP de onde saem as faturas e os avisos (CarregaComboContasEmail as lista).
''' </summary>
Public Class frmCadastroContasEmail

    ' Código da conta exibida na tela; 0 quando a conta ainda não foi gravada
    Private intIdConta As Integer = 0

    ''' <summary>
    ''' Resets the screen to an unsaved account. intIdConta 0 makes the next Salvar insert, and the
    ''' port is preset to 587 with SSL unchecked.
    ''' </summary>
    Private Sub Limpar()

        intIdConta = 0
        txtCodigo.Clear()
        txtNomeRemetente.Clear()
        txtEmailRemetente.Clear()
        txtSmtpHost.Clear()
        txtSmtpPorta.Text = "587"
        txtSmtpUsuario.Clear()
        txtSmtpSenha.Clear()
        chkEnableSsl.Checked = False
        chkContaPadrao.Checked = False
        txtCodigo.Select()

    End Sub

    ''' <summary>
    ''' Public for the callback made through PesquisarContasEmail, and called by the Enter key in
    ''' txtCodigo with the text converted to Integer.
    ''' </summary>
    Public Sub LocalizarContaEmail(ByVal pIdConta As Integer)

        Dim strSQL As String = ""
        Dim strErro As String = ""
        Dim rs As New ADODB.Recordset

        strSQL = "SELECT * "
        strSQL &= "FROM `contas_email` "
        strSQL &= "WHERE `id` = ? "

        strErro = ConsultarParametros(strSQL, rs, pIdConta)

        Select Case strErro
            Case ""
                ' The id is read from the row and shown zero-padded, so 7 becomes 00007.
                intIdConta = rs("id").Value
                txtCodigo.Text = Format(intIdConta, "00000")
                txtNomeRemetente.Text = rs("nome_remetente").Value.ToString
                txtEmailRemetente.Text = rs("email_remetente").Value.ToString
                txtSmtpHost.Text = rs("smtp_host").Value.ToString
                txtSmtpPorta.Text = rs("smtp_port").Value.ToString
                txtSmtpUsuario.Text = rs("smtp_user").Value.ToString
                ' The password is shown as stored and written back from this box on save.
                txtSmtpSenha.Text = rs("smtp_pass").Value.ToString
                chkEnableSsl.Checked = CBool(rs("enable_ssl").Value)
                chkContaPadrao.Checked = CBool(rs("conta_padrao").Value)
            ' Unlike the customer screen, an unknown code clears the screen after the warning,
            ' since account codes are assigned on insert through GetLastInsertID.
            Case "-1"
                ShowMsgBox(Me, "A conta de e-mail especificada não foi encontrada!", nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Call Limpar()
            Case Else
                ShowMsgBox(Me, "Ocorreu um erro ao consultar a conta de e-mail!" & vbCrLf & vbCrLf & strErro, nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Select

        txtCodigo.Select()
        txtCodigo.SelectAll()

    End Sub

    ''' <summary>
    ''' Validates, inserts or updates, and on success clears the default flag of every other account
    ''' when this one is marked as default.
    ''' </summary>
    Private Sub Salvar()

        Dim strSQL As String = ""
        Dim strErro As String = ""

        If Trim(txtNomeRemetente.Text) = "" Then
            ShowMsgBox(Me, "Por favor, informe o nome do remetente!", nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtNomeRemetente.Select()
            Exit Sub
        End If

        If Not EmailAddressCheck(Trim(txtEmailRemetente.Text)) Then
            ShowMsgBox(Me, "Por favor, informe um e-mail de remetente válido!", nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtEmailRemetente.Select()
            Exit Sub
        End If

        ' Only emptiness is checked here; CInt converts the port text further down.
        If Trim(txtSmtpHost.Text) = "" Or txtSmtpPorta.Text = "" Then
            ShowMsgBox(Me, "Por favor, informe o servidor e a porta SMTP!", nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtSmtpHost.Select()
            Exit Sub
        End If

        strSQL = "`nome_remetente` = ?, "
        strSQL &= "`email_remetente` = ?, "
        strSQL &= "`smtp_host` = ?, "
        strSQL &= "`smtp_port` = ?, "
        strSQL &= "`smtp_user` = ?, "
        strSQL &= "`smtp_pass` = ?, "
        strSQL &= "`enable_ssl` = ?, "
        strSQL &= "`conta_padrao` = ?, "
        strSQL &= "`id_usuario` = ?, "
        ' The timestamp comes from the database, so it has no placeholder. The nine placeholders
        ' match the nine values below in order.
        strSQL &= "`data_hora_usuario` = CURRENT_TIMESTAMP() "

        ' User and password are kept untrimmed, unlike the other texts. usuario.id records who
        ' saved the account.
        Dim valores As New List(Of Object) From {Trim(txtNomeRemetente.Text), Trim(txtEmailRemetente.Text), Trim(txtSmtpHost.Text), CInt(txtSmtpPorta.Text),
                                                 txtSmtpUsuario.Text, txtSmtpSenha.Text, IIf(chkEnableSsl.Checked, 1, 0), IIf(chkContaPadrao.Checked, 1, 0), usuario.id}

        If intIdConta = 0 Then
            strErro = ExecutarParametros("INSERT INTO `contas_email` SET " & strSQL, valores.ToArray())
            ' The new id is read right after the insert so the screen and the default-flag update
            ' refer to the new row. If the insert fails, intIdConta stays 0 and the next save
            ' inserts again.
            If strErro = "" Then intIdConta = GetLastInsertID("`contas_email`")
        Else
            valores.Add(intIdConta)
            ' The appended id fills the WHERE placeholder as the tenth value.
            strErro = ExecutarParametros("UPDATE `contas_email` SET " & strSQL & "WHERE `id` = ? ", valores.ToArray())
        End If

        If strErro = "" Then

            ' Runs only after a successful write, so intIdConta holds the saved id. Saving account
            ' 3 as default then sets conta_padrao to 0 on every other account.
            txtCodigo.Text = Format(intIdConta, "00000")

            ' Só uma conta fica como padrão
            If chkContaPadrao.Checked Then Call ExecutarParametros("UPDATE `contas_email` SET `conta_padrao` = 0 WHERE `id` != ? ", intIdConta)

            ShowMsgBox(Me, "Dados gravados com sucesso!", nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Information)

        Else
            ShowMsgBox(Me, "Ocorreu um erro ao salvar os dados da conta de e-mail!" & vbCrLf & vbCrLf & strErro, nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

        txtCodigo.Select()
        txtCodigo.SelectAll()

    End Sub

    Private Sub Excluir()

        ' Nothing happens until a saved account is on screen.
        If intIdConta = 0 Then Exit Sub

        If ShowMsgBox(Me, "Tem certeza de que deseja excluir a conta de e-mail selecionada?", nomeSistema, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then

            Dim strErro As String = ExecutarParametros("DELETE FROM `contas_email` WHERE `id` = ? ", intIdConta)

            If strErro = "" Then
                ' Limpar runs only on success, so after an error the account stays on screen.
                Call Limpar()
            Else
                ShowMsgBox(Me, "Ocorreu um erro ao excluir a conta de e-mail!" & vbCrLf & vbCrLf & strErro, nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

        End If

    End Sub

    Private Sub btNova_Click(sender As Object, e As EventArgs) Handles btNova.Click
        Call Limpar()
    End Sub

    Private Sub btSalvar_Click(sender As Object, e As EventArgs) Handles btSalvar.Click
        Call Salvar()
    End Sub

    Private Sub btExcluir_Click(sender As Object, e As EventArgs) Handles btExcluir.Click
        Call Excluir()
    End Sub

    ''' <summary>
    ''' The method is named as text for the callback, so renaming LocalizarContaEmail would break
    ''' the lookup.
    ''' </summary>
    Private Sub btLocalizar_Click(sender As Object, e As EventArgs) Handles btLocalizar.Click
        ' O formulário de pesquisa devolve o código escolhido por LocalizarContaEmail
        Call PesquisarContasEmail(Me, "LocalizarContaEmail")
    End Sub

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub txtCodigo_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCodigo.KeyDown

        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            If txtCodigo.Text = "" Then
                Call Limpar()
            Else
                ' The text is converted implicitly to Integer, so typing 00005 loads account 5.
                Call LocalizarContaEmail(txtCodigo.Text)
            End If
        End If

    End Sub

    ''' <summary>
    ''' One handler serves both integer boxes, the code and the SMTP port.
    ''' </summary>
    Private Sub Numero_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigo.KeyPress, txtSmtpPorta.KeyPress
        SomenteInteger(e.KeyChar, sender)
    End Sub

    Private Sub frmCadastroContasEmail_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        ' The shortcuts go through PerformClick, so they run exactly what the buttons run.
        If e.Control Then
            Select Case e.KeyCode
                Case Keys.N : e.SuppressKeyPress = True : btNova.PerformClick() ' CTRL + N, Nova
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

    Private Sub frmCadastroContasEmail_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The taskbar button follows the stored setting, as on the customer screen.
        ShowInTaskbar = CBool(GetConfig("sistema.forms.showInTaskbar", True))
        Me.BringToFront()
    End Sub

End Class
