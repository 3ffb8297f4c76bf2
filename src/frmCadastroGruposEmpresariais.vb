''' <summary>
''' Maintains business groups, one description per row in strTabelaGrupoEmpresarial. intIdGrupo
''' holds the loaded record's code. When it is 0, Salvar inserts and then reads the new code with
''' GetLastInsertID; any other value makes Salvar update that row. Limpar resets it to 0, and
''' LocalizarGrupoEmpresarial sets it from the row it reads. A record is loaded by typing its code
''' and pressing Enter, or through PesquisarGruposEmpresariais, which receives this form and the
''' method name as text. Excluir deletes only a loaded record the user confirms, then clears the
''' form, and keyboard shortcuts repeat the button clicks.
''' </summary>
Public Class frmCadastroGruposEmpresariais

    ' Código do grupo exibido na tela; 0 quando o grupo ainda não foi gravado
    Private intIdGrupo As Integer = 0

    Private Sub Limpar()

        intIdGrupo = 0
        txtCodigo.Clear()
        txtDescricao.Clear()
        txtCodigo.Select()

    End Sub

    Public Sub LocalizarGrupoEmpresarial(ByVal pIdGrupo As Integer)

        Dim strSQL As String = ""
        Dim strErro As String = ""
        Dim rs As New ADODB.Recordset

        strSQL = "SELECT * "
        strSQL &= "FROM " & strTabelaGrupoEmpresarial & " "
        strSQL &= "WHERE `id` = ? "

        strErro = ConsultarParametros(strSQL, rs, pIdGrupo)

        Select Case strErro
            Case ""
                intIdGrupo = rs("id").Value
                txtCodigo.Text = Format(intIdGrupo, "00000")
                txtDescricao.Text = rs("descricao").Value.ToString
            Case "-1"
                ShowMsgBox(Me, "O grupo empresarial especificado não foi encontrado!", nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Call Limpar()
            Case Else
                ShowMsgBox(Me, "Ocorreu um erro ao consultar o grupo empresarial!" & vbCrLf & vbCrLf & strErro, nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Select

        txtCodigo.Select()
        txtCodigo.SelectAll()

    End Sub

    Private Sub Salvar()

        Dim strSQL As String = ""
        Dim strErro As String = ""

        If Trim(txtDescricao.Text) = "" Then
            ShowMsgBox(Me, "Por favor, informe a descrição do grupo empresarial!", nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtDescricao.Select()
            Exit Sub
        End If

        If intIdGrupo = 0 Then
            strSQL = "INSERT INTO " & strTabelaGrupoEmpresarial & " SET `descricao` = ? "
            strErro = ExecutarParametros(strSQL, Trim(txtDescricao.Text))
            If strErro = "" Then intIdGrupo = GetLastInsertID(strTabelaGrupoEmpresarial)
        Else
            strSQL = "UPDATE " & strTabelaGrupoEmpresarial & " SET `descricao` = ? WHERE `id` = ? "
            strErro = ExecutarParametros(strSQL, Trim(txtDescricao.Text), intIdGrupo)
        End If

        If strErro = "" Then
            txtCodigo.Text = Format(intIdGrupo, "00000")
            ShowMsgBox(Me, "Dados gravados com sucesso!", nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            ShowMsgBox(Me, "Ocorreu um erro ao salvar os dados do grupo empresarial!" & vbCrLf & vbCrLf & strErro, nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

        txtCodigo.Select()
        txtCodigo.SelectAll()

    End Sub

    Private Sub Excluir()

        If intIdGrupo = 0 Then Exit Sub

        If ShowMsgBox(Me, "Tem certeza de que deseja excluir o grupo empresarial selecionado?", nomeSistema, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then

            Dim strErro As String = ExecutarParametros("DELETE FROM " & strTabelaGrupoEmpresarial & " WHERE `id` = ? ", intIdGrupo)

            If strErro = "" Then
                Call Limpar()
            Else
                ShowMsgBox(Me, "Ocorreu um erro ao excluir o grupo empresarial!" & vbCrLf & vbCrLf & strErro, nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Warning)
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
        ' O formulário de pesquisa devolve o código escolhido por LocalizarGrupoEmpresarial
        Call PesquisarGruposEmpresariais(Me, "LocalizarGrupoEmpresarial")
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
                Call LocalizarGrupoEmpresarial(txtCodigo.Text)
            End If
        End If

    End Sub

    Private Sub txtCodigo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigo.KeyPress
        SomenteInteger(e.KeyChar, txtCodigo)
    End Sub

    Private Sub frmCadastroGruposEmpresariais_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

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

    Private Sub frmCadastroGruposEmpresariais_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ShowInTaskbar = CBool(GetConfig("sistema.forms.showInTaskbar", True))
        Me.BringToFront()
    End Sub

End Class
