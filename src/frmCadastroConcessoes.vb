' Edits one row of the `concessoes` table: a code, contract number, ONS code, description and a
' set of ledger account fields used for billing and collection entries. LocalizarConcessao copies
' a row into the text boxes, SalvarConcessao writes every box back in a single UPDATE or INSERT,
' and the delete button removes the row whose id is shown. txtCodigoPrincipal is the shared state:
' when it is non-empty the form holds a saved row and saves update it; when it is empty, saves
' insert. Keyboard shortcuts reuse the button handlers, and the PIS/COFINS check box reads and
' writes a global setting rather than a column of the row.
Imports ADODB

Public Class frmCadastroConcessoes

    ''' <summary>
    ''' Both answers clear the id and text fields, so the next save inserts a new row. The answer
    ''' only decides whether the account boxes receive the fixed default codes or are left empty.
    ''' </summary>
    Private Sub btNova_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNova.Click
        If MsgBox("Deseja que o sistema preencha o início das contas contábeis de acordo com o Manual de Contabilidade?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            LimparCampos(True)
        Else
            LimparCampos(False)
        End If
    End Sub

    Private Sub btSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSalvar.Click
        SalvarConcessao()
    End Sub

    Private Sub btExcluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExcluir.Click
        ' ExecutarParametros binds txtCodigoPrincipal.Text to the ? placeholder. It returns an
        ' empty string on success; any other value is error text, which is shown to the user.
        Dim strRetorno As String = ""

        If MsgBox("Tem certeza de que deseja excluir a concessão selecionada?" & vbNewLine & vbNewLine & _
                    "Esta operação não possui retorno.", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            strRetorno = ExecutarParametros("DELETE FROM `concessoes` WHERE `id` = ? ", txtCodigoPrincipal.Text)
            ' Clearing after a successful delete drops the removed id. Without it, a later save
            ' would run an UPDATE against an id that no longer exists.
            If strRetorno = "" Then
                LimparCampos(False)
                MsgBox("Concessão excluída com sucesso!", MsgBoxStyle.Information)
            Else
                MsgBox("Ocorreu um erro ao excluir a concessão selecionada!" & vbNewLine & vbNewLine & strRetorno, MsgBoxStyle.Exclamation)
            End If
        End If
    End Sub

    Private Sub btLocalizar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btLocalizar.Click
        Call PesquisarConcessao(Me, "LocalizarConcessao", "")
    End Sub

    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Owner is used without a check, so this form has to be shown with an owner form set.
    ''' </summary>
    Private Sub frmCadastroConcessoes_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Owner.BringToFront()
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Resets the form for a new record by emptying the id, code, contract, ONS and description
    ''' boxes. With preencherContas True, each account box gets a fixed default code and the check
    ''' box is reset from the global setting. With False, the account boxes are emptied and the
    ''' check box keeps its current state. Focus always ends on txtCodigo.
    ''' </summary>
    Private Sub LimparCampos(ByVal preencherContas As Boolean)
        txtCodigoPrincipal.Clear()
        txtCodigo.Clear()
        txtContrato.Clear()
        txtCodigoOns.Clear()
        txtDescricao.Clear()
        If preencherContas = True Then
            txtContaFatCredRedeBasica.Text = "6101201"
            txtContaFatCredCct.Text = "6101202"
            txtContaFatCredCci.Text = "6101201"
            txtContaFatCredJuros.Text = "6301299"
            txtContaFatCredAvulsa.Text = "6101201"
            txtContaFatCredPis.Text = "2105101"
            txtContaFatCredCofins.Text = "2105101"
            txtContaFatDebRedeBasica.Text = "1103201"
            txtContaFatDebCct.Text = "1103201"
            txtContaFatDebCci.Text = "1103201"
            txtContaFatDebJuros.Text = "1103201"
            txtContaFatDebAvulsa.Text = "1103201"
            txtContaFatDebPis.Text = "610123001"
            txtContaFatDebCofins.Text = "610123002"
            ' The check box follows the global setting, so any CheckedChanged raised here saves
            ' the value it already has.
            chkContabilizarPisCofins.Checked = GetConfig("contabilizacao.contabilizarPisCofins", False, False, 0)
            txtContaArrecCredRedeBasica.Text = "1103201"
            txtContaArrecCredCct.Text = "1103201"
            txtContaArrecCredCci.Text = "1103201"
            txtContaArrecCredJuros.Text = "1103201"
            txtContaArrecCredAvulsa.Text = "1103201"
            txtContaArrecCredArred.Text = "611112009"
            txtContaArrecCredDevolucao.Text = "21193"
            txtContaArrecDebImpCofins.Text = "1105105"
            txtContaArrecDebImpCsll.Text = "1105102"
            txtContaArrecDebImpIrrf.Text = "1105101"
            txtContaArrecDebImpPis.Text = "1105104"
            txtContaArrecDebArred.Text = "611511999"
        Else
            txtContaFatCredRedeBasica.Clear()
            txtContaFatCredCct.Clear()
            txtContaFatCredCci.Clear()
            txtContaFatCredJuros.Clear()
            txtContaFatCredAvulsa.Clear()
            txtContaFatCredPis.Clear()
            txtContaFatCredCofins.Clear()
            txtContaFatDebRedeBasica.Clear()
            txtContaFatDebCct.Clear()
            txtContaFatDebCci.Clear()
            txtContaFatDebJuros.Clear()
            txtContaFatDebAvulsa.Clear()
            txtContaFatDebPis.Clear()
            txtContaFatDebCofins.Clear()
            txtContaArrecCredRedeBasica.Clear()
            txtContaArrecCredCct.Clear()
            txtContaArrecCredCci.Clear()
            txtContaArrecCredJuros.Clear()
            txtContaArrecCredAvulsa.Clear()
            txtContaArrecCredArred.Clear()
            txtContaArrecCredDevolucao.Clear()
            txtContaArrecDebImpCofins.Clear()
            txtContaArrecDebImpCsll.Clear()
            txtContaArrecDebImpIrrf.Clear()
            txtContaArrecDebImpPis.Clear()
            txtContaArrecDebArred.Clear()
        End If
        ' Focus returns to the code box so the user can type the next code to load.
        txtCodigo.Select()
    End Sub

    ''' <summary>
    ''' Public and named "LocalizarConcessao"; this name is also the string the search buttons pass
    ''' to PesquisarConcessao together with this form. It branches on Consultar's return: an empty
    ''' string means the row was read into rs, "-1" means no row matched, and any other text is an
    ''' error message.
    ''' </summary>
    Public Sub LocalizarConcessao(ByVal pCodigo As Integer)
        Dim sql As String = ""
        Dim strRetorno As String = ""

        Dim rs As New Recordset

        sql = "SELECT * "
        sql &= "FROM `concessoes` "
        ' pCodigo is an Integer, so only digits are concatenated into the WHERE clause.
        sql &= "WHERE `id` = " & pCodigo & " "

        strRetorno = Consultar(sql, rs)

        Select Case strRetorno
            Case ""
                'A consulta retornou o registro corretamente!

                txtCodigoPrincipal.Text = Format(rs("id").Value, "00000")
                txtCodigo.Text = txtCodigoPrincipal.Text
                ' Value.ToString turns a DBNull column into an empty string, so NULL accounts load
                ' as empty boxes instead of raising an error.
                txtContrato.Text = rs("contrato").Value.ToString
                txtCodigoOns.Text = rs("codigo_ons").Value.ToString
                txtDescricao.Text = rs("descricao").Value.ToString
                txtContaFatCredRedeBasica.Text = rs("conta_fat_cred_rede_basica").Value.ToString
                txtContaFatCredCct.Text = rs("conta_fat_cred_cct").Value.ToString
                txtContaFatCredCci.Text = rs("conta_fat_cred_cci").Value.ToString
                txtContaFatCredJuros.Text = rs("conta_fat_cred_juros").Value.ToString
                txtContaFatCredAvulsa.Text = rs("conta_fat_cred_avulsa").Value.ToString
                txtContaFatCredPis.Text = rs("conta_fat_cred_pis").Value.ToString
                txtContaFatCredCofins.Text = rs("conta_fat_cred_cofins").Value.ToString
                txtContaFatDebRedeBasica.Text = rs("conta_fat_deb_rede_basica").Value.ToString
                txtContaFatDebCct.Text = rs("conta_fat_deb_cct").Value.ToString
                txtContaFatDebCci.Text = rs("conta_fat_deb_cci").Value.ToString
                txtContaFatDebJuros.Text = rs("conta_fat_deb_juros").Value.ToString
                txtContaFatDebAvulsa.Text = rs("conta_fat_deb_avulsa").Value.ToString
                txtContaFatDebPis.Text = rs("conta_fat_deb_pis").Value.ToString
                txtContaFatDebCofins.Text = rs("conta_fat_deb_cofins").Value.ToString
                ' The check box is not taken from the row; it follows the global setting. If the
                ' assignment changes its state, CheckedChanged fires, which toggles the two group
                ' boxes and writes the same value back to the setting.
                chkContabilizarPisCofins.Checked = GetConfig("contabilizacao.contabilizarPisCofins", False, False, 0)
                txtContaArrecCredRedeBasica.Text = rs("conta_arrec_cred_rede_basica").Value.ToString
                txtContaArrecCredCct.Text = rs("conta_arrec_cred_cct").Value.ToString
                txtContaArrecCredCci.Text = rs("conta_arrec_cred_cci").Value.ToString
                txtContaArrecCredJuros.Text = rs("conta_arrec_cred_juros").Value.ToString
                txtContaArrecCredAvulsa.Text = rs("conta_arrec_cred_avulsa").Value.ToString
                ' The "ganho" column loads into txtContaArrecCredArred. Its "perda" counterpart
                ' loads into txtContaArrecDebArred further down, and SalvarConcessao writes both
                ' back to the same columns.
                txtContaArrecCredArred.Text = rs("conta_arrec_cred_arred_ganho").Value.ToString
                txtContaArrecCredDevolucao.Text = rs("conta_arrec_cred_devolucao").Value.ToString
                txtContaArrecDebImpCofins.Text = rs("conta_arrec_deb_cofins").Value.ToString
                txtContaArrecDebImpCsll.Text = rs("conta_arrec_deb_csll").Value.ToString
                txtContaArrecDebImpIrrf.Text = rs("conta_arrec_deb_irrf").Value.ToString
                txtContaArrecDebImpPis.Text = rs("conta_arrec_deb_pis").Value.ToString
                txtContaArrecDebArred.Text = rs("conta_arrec_deb_arred_perda").Value.ToString

            ' When the id is not found, the form is cleared, so no id from a previously loaded row
            ' remains and the next save inserts.
            Case "-1"
                'A consulta não retornou nenhum registro!

                MsgBox("A concessão especificada não foi encontrada!", MsgBoxStyle.Exclamation)
                Call LimparCampos(False)

            Case Else
                'Ocorreu algum erro na consulta do registro!

                MsgBox("Ocorreu um erro ao consultar a concessão especificada!" & vbCrLf & vbCrLf & strRetorno, MsgBoxStyle.Exclamation)
                Call LimparCampos(False)

        End Select

        ' The code box is reselected with its text highlighted, so typing the next code replaces
        ' the current one.
        txtCodigo.Select()
        txtCodigo.SelectAll()

    End Sub

    ''' <summary>
    ''' Prepares a value for a single-quoted SQL literal: backslashes are doubled, then single
    ''' quotes are doubled. For example, a\b'c becomes a\\b''c. SalvarConcessao passes every text
    ''' field through this function.
    ''' </summary>
    Private Function EscaparSql(ByVal valor As String) As String
        Return Replace(Replace(valor, "\", "\\"), "'", "''")
    End Function

    ''' <summary>
    ''' The three required fields are checked in this order, and the first one that fails gets the
    ''' message and the focus. The account boxes are not validated, so empty accounts are saved as
    ''' empty strings.
    ''' </summary>
    Private Sub SalvarConcessao()
        Dim sql As String = ""
        Dim strRetorno As String = ""
        Dim rs As New Recordset

        ' Com a máscara 000/0000, o Text da caixa vazia é "   /", nunca "".
        If Not txtContrato.MaskCompleted Then
            MsgBox("Por favor, informe o número do contrato de concessão!", MsgBoxStyle.Exclamation)
            txtContrato.Select()
            Exit Sub
        End If

        ' The ONS code is only checked for an empty string; unlike the description, it is not
        ' trimmed.
        If txtCodigoOns.Text = "" Then
            MsgBox("Por favor, informe o código ONS da concessão!", MsgBoxStyle.Exclamation)
            txtCodigoOns.Select()
            Exit Sub
        End If

        If Trim(txtDescricao.Text) = "" Then
            MsgBox("Por favor, digite a descrição da concessão!", MsgBoxStyle.Exclamation)
            txtDescricao.Select()
            Exit Sub
        End If

        ' Both statements use the column = value SET form, so the single column list that follows
        ' serves both the UPDATE and the INSERT.
        If txtCodigoPrincipal.Text <> "" Then
            sql = "UPDATE `concessoes` SET "
        Else
            sql = "INSERT INTO `concessoes` SET "
        End If
        sql &= "`contrato` = '" & EscaparSql(txtContrato.Text) & "', "
        sql &= "`codigo_ons` = '" & EscaparSql(txtCodigoOns.Text) & "', "
        sql &= "`descricao` = '" & EscaparSql(txtDescricao.Text) & "', "
        sql &= "`conta_fat_cred_rede_basica` = '" & EscaparSql(txtContaFatCredRedeBasica.Text) & "', "
        sql &= "`conta_fat_cred_cct` = '" & EscaparSql(txtContaFatCredCct.Text) & "', "
        sql &= "`conta_fat_cred_cci` = '" & EscaparSql(txtContaFatCredCci.Text) & "', "
        sql &= "`conta_fat_cred_juros` = '" & EscaparSql(txtContaFatCredJuros.Text) & "', "
        sql &= "`conta_fat_cred_avulsa` = '" & EscaparSql(txtContaFatCredAvulsa.Text) & "', "
        sql &= "`conta_fat_cred_pis` = '" & EscaparSql(txtContaFatCredPis.Text) & "', "
        sql &= "`conta_fat_cred_cofins` = '" & EscaparSql(txtContaFatCredCofins.Text) & "', "
        sql &= "`conta_fat_deb_rede_basica` = '" & EscaparSql(txtContaFatDebRedeBasica.Text) & "', "
        sql &= "`conta_fat_deb_cct` = '" & EscaparSql(txtContaFatDebCct.Text) & "', "
        sql &= "`conta_fat_deb_cci` = '" & EscaparSql(txtContaFatDebCci.Text) & "', "
        sql &= "`conta_fat_deb_juros` = '" & EscaparSql(txtContaFatDebJuros.Text) & "', "
        sql &= "`conta_fat_deb_avulsa` = '" & EscaparSql(txtContaFatDebAvulsa.Text) & "', "
        sql &= "`conta_fat_deb_pis` = '" & EscaparSql(txtContaFatDebPis.Text) & "', "
        sql &= "`conta_fat_deb_cofins` = '" & EscaparSql(txtContaFatDebCofins.Text) & "', "
        sql &= "`conta_arrec_cred_rede_basica` = '" & EscaparSql(txtContaArrecCredRedeBasica.Text) & "', "
        sql &= "`conta_arrec_cred_cct` = '" & EscaparSql(txtContaArrecCredCct.Text) & "', "
        sql &= "`conta_arrec_cred_cci` = '" & EscaparSql(txtContaArrecCredCci.Text) & "', "
        sql &= "`conta_arrec_cred_juros` = '" & EscaparSql(txtContaArrecCredJuros.Text) & "', "
        sql &= "`conta_arrec_cred_avulsa` = '" & EscaparSql(txtContaArrecCredAvulsa.Text) & "', "
        sql &= "`conta_arrec_cred_arred_ganho` = '" & EscaparSql(txtContaArrecCredArred.Text) & "', "
        sql &= "`conta_arrec_cred_devolucao` = '" & EscaparSql(txtContaArrecCredDevolucao.Text) & "', "
        sql &= "`conta_arrec_deb_cofins` = '" & EscaparSql(txtContaArrecDebImpCofins.Text) & "', "
        sql &= "`conta_arrec_deb_csll` = '" & EscaparSql(txtContaArrecDebImpCsll.Text) & "', "
        sql &= "`conta_arrec_deb_irrf` = '" & EscaparSql(txtContaArrecDebImpIrrf.Text) & "', "
        sql &= "`conta_arrec_deb_pis` = '" & EscaparSql(txtContaArrecDebImpPis.Text) & "', "
        sql &= "`conta_arrec_deb_arred_perda` = '" & EscaparSql(txtContaArrecDebArred.Text) & "', "
        ' Each save stamps the current user's id and the local clock, in 24-hour yyyy-MM-dd
        ' HH:mm:ss text.
        sql &= "`id_usuario` = " & usuario.id & ", "
        sql &= "`data_hora_usuario` = '" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "' "
        If txtCodigoPrincipal.Text <> "" Then
            ' Only UPDATE gets a WHERE clause. The padded id, such as 00042, matches the numeric
            ' id 42.
            sql &= "WHERE `id` = " & txtCodigoPrincipal.Text & " "
        End If

        ' Executar follows the same convention as the other helpers: an empty string means
        ' success, and anything else is the error text.
        strRetorno = Executar(sql, 0)

        If strRetorno = "" Then
            If txtCodigoPrincipal.Text = "" Then
                ' After an INSERT, the new id is read and padded into txtCodigoPrincipal. This
                ' switches the form to update mode, so saving again updates this row instead of
                ' inserting a second one.
                txtCodigoPrincipal.Text = Format(GetLastInsertID("concessoes"), "00000")
            End If
            ' txtCodigo is reset to the saved id, which discards any code typed into it without
            ' pressing Enter.
            txtCodigo.Text = txtCodigoPrincipal.Text
            MsgBox("Dados gravados com sucesso!", MsgBoxStyle.Information)
        Else
            MsgBox("Ocorreu um erro ao salvar os dados da concessao!" & vbCrLf & vbCrLf & strRetorno, MsgBoxStyle.Exclamation)
        End If

        txtCodigo.Select()
        txtCodigo.SelectAll()
    End Sub

    Private Sub TextBox_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoOns.GotFocus, txtContrato.GotFocus, txtCodigo.GotFocus, txtDescricao.GotFocus, txtContaFatCredRedeBasica.GotFocus, txtContaFatCredCct.GotFocus, txtContaFatCredJuros.GotFocus, txtContaFatCredAvulsa.GotFocus, txtContaFatDebRedeBasica.GotFocus, txtContaFatDebCct.GotFocus, txtContaFatDebJuros.GotFocus, txtContaFatDebAvulsa.GotFocus, txtContaArrecCredRedeBasica.GotFocus, txtContaArrecCredCct.GotFocus, txtContaArrecCredJuros.GotFocus, txtContaArrecCredAvulsa.GotFocus, txtContaArrecDebImpIrrf.GotFocus, txtContaArrecDebImpPis.GotFocus, txtContaArrecDebImpCofins.GotFocus, txtContaArrecDebImpCsll.GotFocus, txtContaFatDebPis.GotFocus, txtContaFatDebCofins.GotFocus, txtContaFatCredPis.GotFocus, txtContaFatCredCofins.GotFocus, txtContaArrecCredArred.GotFocus, txtContaArrecCredDevolucao.GotFocus, txtContaArrecDebArred.GotFocus
        ' sender is typed as Object, so SelectAll is called late bound. Every control listed in
        ' Handles has to expose SelectAll.
        sender.SelectAll()
    End Sub

    Private Sub txtCodigo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigo.KeyDown
        ' Enter loads the typed code, and SuppressKeyPress keeps the keystroke from reaching the
        ' box. An empty box is ignored, so pressing Enter with no code does nothing.
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            If txtCodigo.Text <> "" Then
                ' txtCodigo.Text is converted implicitly to the Integer parameter. Keystrokes in
                ' this box pass through SomenteInteger in the KeyPress handler.
                Call LocalizarConcessao(txtCodigo.Text)
            End If
        End If

        ' F3 opens the same search as the Localizar button, with the same method name as the
        ' callback target.
        If e.KeyCode = Keys.F3 Then
            e.SuppressKeyPress = True
            Call PesquisarConcessao(Me, "LocalizarConcessao", "")
        End If
    End Sub

    Private Sub txtCodigo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo.KeyPress
        SomenteInteger(e.KeyChar, txtCodigo, False)
    End Sub

    Private Sub txtCodigoOns_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigoOns.KeyPress
        Call SomenteInteger(e.KeyChar, txtCodigoOns, False)
    End Sub

    Private Sub frmCadastroConcessoes_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' The shortcuts go through PerformClick, so they follow the same paths as mouse clicks,
        ' including the prompt for new records and the delete confirmation.
        If e.Control = True Then
            'O botão Control foi pressionado!
            Select Case e.KeyCode
                Case Keys.N
                    e.SuppressKeyPress = True
                    btNova.PerformClick()
                Case Keys.S
                    e.SuppressKeyPress = True
                    btSalvar.PerformClick()
                Case Keys.E
                    e.SuppressKeyPress = True
                    btExcluir.PerformClick()
                Case Keys.L
                    e.SuppressKeyPress = True
                    btLocalizar.PerformClick()
            End Select
        Else
            'o botão Control não foi pressionado!
            Select Case e.KeyCode
                ' Without Control, F3 searches and Escape closes the form through btFechar, which
                ' then runs the FormClosed handling.
                Case Keys.F3
                    e.SuppressKeyPress = True
                    btLocalizar.PerformClick()
                Case Keys.Escape
                    e.SuppressKeyPress = True
                    btFechar.PerformClick()
            End Select
        End If
    End Sub

    Private Sub frmCadastroConcessoes_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The mask comes from configuration, with a fallback when no value is set. The same mask
        ' is applied to every account box, so the default codes written by LimparCampos and the
        ' values loaded from the database are both shown in this layout.
        Dim Mascara As String = GetConfig("contabilizacao.mascara", "####,#,##,##,##,#,###", False, 0)

        'Aplicar mascara nos campos:
        txtContaArrecCredArred.Mask = Mascara
        txtContaArrecCredAvulsa.Mask = Mascara
        txtContaArrecCredCct.Mask = Mascara
        txtContaArrecCredCci.Mask = Mascara
        txtContaArrecCredDevolucao.Mask = Mascara
        txtContaArrecCredJuros.Mask = Mascara
        txtContaArrecCredRedeBasica.Mask = Mascara
        txtContaArrecDebArred.Mask = Mascara
        txtContaArrecDebImpCofins.Mask = Mascara
        txtContaArrecDebImpCsll.Mask = Mascara
        txtContaArrecDebImpIrrf.Mask = Mascara
        txtContaArrecDebImpPis.Mask = Mascara
        txtContaFatCredAvulsa.Mask = Mascara
        txtContaFatCredCct.Mask = Mascara
        txtContaFatCredCci.Mask = Mascara
        txtContaFatCredCofins.Mask = Mascara
        txtContaFatCredJuros.Mask = Mascara
        txtContaFatCredPis.Mask = Mascara
        txtContaFatCredRedeBasica.Mask = Mascara
        txtContaFatDebAvulsa.Mask = Mascara
        txtContaFatDebCct.Mask = Mascara
        txtContaFatDebCci.Mask = Mascara
        txtContaFatDebCofins.Mask = Mascara
        txtContaFatDebJuros.Mask = Mascara
        txtContaFatDebPis.Mask = Mascara
        txtContaFatDebRedeBasica.Mask = Mascara

        'Verifica se o aplicativo deve ser exibido na barra de tarefas do Windows:
        Me.ShowInTaskbar = GetConfig("sistema.forms.showInTaskbar", True, False, 0)

        Me.BringToFront()
    End Sub

    ''' <summary>
    ''' The check box enables or disables GroupBox6 and GroupBox7. It also saves the global setting
    ''' immediately, without waiting for Salvar, so the change affects every concession rather than
    ''' only the one being edited.
    ''' </summary>
    Private Sub chkContabilizarPisCofins_CheckedChanged(sender As Object, e As EventArgs) Handles chkContabilizarPisCofins.CheckedChanged
        GroupBox6.Enabled = chkContabilizarPisCofins.Checked
        GroupBox7.Enabled = chkContabilizarPisCofins.Checked
        SetConfig("contabilizacao.contabilizarPisCofins", "Boolean", chkContabilizarPisCofins.Checked.ToString, chkContabilizarPisCofins.Checked.ToString, "Indica se os valores de PIS e COFINS sobre a receita devem ser contabilizados.", 1)
    End Sub

    Private Sub btConvCTB_Click(sender As Object, e As EventArgs)
        'Chamar a rotina de convenção das contas contábeis do antigo plano para o novo plano:
        Call ProcessarConversaoContas2015()
    End Sub

    Private Sub ProcessarConversaoContas2015()

    End Sub

End Class
