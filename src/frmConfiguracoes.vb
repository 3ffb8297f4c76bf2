Imports ADODB

''' <summary>
''' Parâmetros do sistema (tabela `configuracoes` do banco da empresa): lista filtrada pelo nome
''' e gravação do valor por SetConfig, conforme o tipo do parâmetro.
''' </summary>
Public Class frmConfiguracoes

    Private Sub frmConfiguracoes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Listar also runs here, so the list opens with every parameter, because an empty search
        ' text makes the pattern "%%".
        Me.ShowInTaskbar = GetConfig("sistema.forms.showInTaskbar", True)

        Listar()
    End Sub

    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub btLimpar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btLimpar.Click
        ' Clearing the text raises TextChanged, which reruns Listar with no filter.
        txtLocalizar.Clear()
        txtLocalizar.Select()
    End Sub

    Private Sub txtLocalizar_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLocalizar.TextChanged
        ' The query runs again on every change to the search text.
        Listar()
    End Sub

    ''' <summary>Lista os parâmetros cujo nome contém o texto de txtLocalizar.</summary>
    Private Sub Listar()
        Dim strSQL As String = ""
        Dim strErro As String = ""
        Dim rsParametros As New Recordset

        ' The fields are cleared first because the selected row disappears with the list, and
        ' LimparCampos also disables Save.
        LimparCampos()
        lvParametros.Items.Clear()

        strSQL = "SELECT `nome`, `tipo`, `valor`, `descricao` "
        strSQL &= "FROM `configuracoes` "
        strSQL &= "WHERE `nome` LIKE ? "
        strSQL &= "ORDER BY `nome` "

        ' The text is wrapped in %, so typing "forms" becomes "%forms%" and matches
        ' "sistema.forms.showInTaskbar"; a % or _ typed by the user also acts as a wildcard.
        strErro = ConsultarParametros(strSQL, rsParametros, "%" & txtLocalizar.Text & "%")
        Select Case strErro
            Case ""
                Do Until rsParametros.EOF
                    ' Subitems land at index 1 for tipo, 2 for valor and 3 for descricao; the
                    ' selection handler and btSalvar read them by those positions.
                    With lvParametros.Items.Add(rsParametros("nome").Value.ToString)
                        .SubItems.Add(rsParametros("tipo").Value.ToString)
                        .SubItems.Add(rsParametros("valor").Value.ToString)
                        .SubItems.Add(rsParametros("descricao").Value.ToString)
                    End With
                    rsParametros.MoveNext()
                Loop
            Case "-1"
                ' Nenhum parâmetro com este nome
            Case Else
                MsgBox("Erro ao consultar os parâmetros!" & vbNewLine & vbNewLine & strErro, MsgBoxStyle.Exclamation, nomeSistema)
        End Select
    End Sub

    Private Sub LimparCampos()
        txtParametro.Clear()
        txtTipo.Clear()
        txtValor.Clear()
        chkValor.Checked = False
        txtValor.Visible = True
        chkValor.Visible = False
        ' Save stays off until a row is selected, which is what lets btSalvar read
        ' SelectedItems(0).
        btSalvar.Enabled = False
    End Sub

    Private Sub lvParametros_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvParametros.SelectedIndexChanged
        ' The selection is also briefly empty when another row is clicked and when Listar clears
        ' the list.
        If lvParametros.SelectedItems.Count = 0 Then
            LimparCampos()
            Exit Sub
        End If

        With lvParametros.SelectedItems(0)
            txtParametro.Text = .Text
            txtTipo.Text = .SubItems(1).Text
            ' GetConfig só lê como verdadeiro o texto exato "True".
            chkValor.Checked = (.SubItems(2).Text = "True")
            txtValor.Text = .SubItems(2).Text
        End With

        ' Only the exact type text "Boolean" swaps the text box for the check box.
        chkValor.Visible = (txtTipo.Text = "Boolean")
        txtValor.Visible = Not chkValor.Visible
        btSalvar.Enabled = True
    End Sub

    ''' <summary>
    ''' Grava o valor no formato em que GetConfig o lê: números na cultura atual e Boolean como
    ''' "True"/"False". A descrição da linha é repassada, pois o UPDATE de SetConfig a regrava.
    ''' </summary>
    Private Sub btSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSalvar.Click
        ' Types other than the three handled below are saved as the typed text.
        Dim objValor As Object = txtValor.Text
        Dim intValor As Integer
        Dim dblValor As Double

        If txtParametro.Text = "" Then Exit Sub

        Select Case txtTipo.Text
            Case "Número Inteiro"
                ' Parsing follows the current culture: "12" becomes 12, while "1.5" is rejected.
                If Not Integer.TryParse(txtValor.Text, intValor) Then
                    MsgBox("O valor informado não é um número inteiro!", MsgBoxStyle.Exclamation, nomeSistema)
                    txtValor.Select()
                    Exit Sub
                End If
                objValor = intValor
            Case "Número Real"
                ' In a culture that uses a comma as the decimal separator, "1,5" becomes 1.5.
                If Not Double.TryParse(txtValor.Text, dblValor) Then
                    MsgBox("O valor informado não é um número real!", MsgBoxStyle.Exclamation, nomeSistema)
                    txtValor.Select()
                    Exit Sub
                End If
                objValor = dblValor
            Case "Boolean"
                objValor = chkValor.Checked.ToString
        End Select

        ' The empty argument skips an optional parameter of SetConfig.
        SetConfig(txtParametro.Text, txtTipo.Text, objValor, , lvParametros.SelectedItems(0).SubItems(3).Text)

        ' Reloading shows the saved value and clears the fields, which turns Save off until a row
        ' is picked again.
        Listar()
    End Sub

End Class
