''' <summary>
''' Maintenance form that runs DELETE, OPTIMIZE TABLE and an AUTO_INCREMENT reset on the tables
''' checked in two lists. Load titles the group boxes and calls ListarTabelas, which fills
''' listTabelas from SHOW TABLE STATUS and listTabelasPrincipal from information_schema for the
''' schema named by strPrefixoTabelas, with every table checked at first. btExecutar then walks the
''' checked items of each list in turn, running the chosen statements through Executar while a
''' frmAguarde window stays open. Escape and btFechar close the form, and closing brings the owner
''' forward and disposes the form.
''' </summary>
Public Class frmManutencaoLimparTabelas

    Private Sub btExecutar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btExecutar.Click
        ' With no operation ticked the method returns before showing frmAguarde, so no SQL runs.
        ' Checked tables alone are not tested, so an empty selection still opens and closes the
        ' wait window.
        If chkExcluir.Checked = False And chkOtimizar.Checked = False And chkResetAutoIncrement.Checked = False Then
            MsgBox("Nada a fazer!", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim frm As New frmAguarde

        frm.Show(Me)

        Dim intRetorno As Integer

        For i As Integer = 0 To listTabelas.CheckedItems.Count - 1
            Dim strSQL As String
            ' Backticks are doubled so the name stays one quoted MySQL identifier, e.g. a`b
            ' becomes `a``b` in the statement.
            Dim strTabela As String = Replace(CStr(listTabelas.CheckedItems(i)), "`", "``")

            ' Per table the order is DELETE, OPTIMIZE, then the reset. MySQL raises an
            ' AUTO_INCREMENT below the current maximum key to that maximum plus one, so only a
            ' table already emptied by the DELETE restarts at 1.
            If chkExcluir.Checked Then
                strSQL = "DELETE FROM `" & strTabela & "` "
                intRetorno = 0
                Executar(strSQL, intRetorno)
            End If

            If chkOtimizar.Checked Then
                strSQL = "OPTIMIZE TABLE `" & strTabela & "` "
                intRetorno = 0
                Executar(strSQL, intRetorno)
            End If

            If chkResetAutoIncrement.Checked Then
                strSQL = "ALTER TABLE `" & strTabela & "` AUTO_INCREMENT 1 "
                intRetorno = 0
                Executar(strSQL, intRetorno)
            End If

        Next

        For i As Integer = 0 To listTabelasPrincipal.CheckedItems.Count - 1
            Dim strSQL As String
            ' The schema name is escaped like the table name and joined as `schema`.`table`, so
            ' these statements reach tables outside the current database.
            Dim strBanco As String = Replace(strPrefixoTabelas, "`", "``")
            Dim strTabela As String = Replace(CStr(listTabelasPrincipal.CheckedItems(i)), "`", "``")

            If chkExcluir.Checked Then
                strSQL = "DELETE FROM `" & strBanco & "`.`" & strTabela & "` "
                intRetorno = 0
                Executar(strSQL, intRetorno)
            End If

            If chkOtimizar.Checked Then
                strSQL = "OPTIMIZE TABLE `" & strBanco & "`.`" & strTabela & "` "
                intRetorno = 0
                Executar(strSQL, intRetorno)
            End If

            If chkResetAutoIncrement.Checked Then
                strSQL = "ALTER TABLE `" & strBanco & "`.`" & strTabela & "` AUTO_INCREMENT 1 "
                intRetorno = 0
                Executar(strSQL, intRetorno)
            End If

        Next


        frm.Close()
        MsgBox("Manutenção concluída!", MsgBoxStyle.Information)
    End Sub

    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub ListarTabelas()
        Dim strSQL As String = ""
        Dim rs As New ADODB.Recordset

        listTabelas.Items.Clear()
        listTabelasPrincipal.Items.Clear()

        strSQL = "SHOW TABLE STATUS "
        ' The recordset is read and closed only when Consultar returns an empty string. Otherwise
        ' the list stays empty after the Clear calls above.
        If (Consultar(strSQL, rs) = "") Then
            While rs.EOF = False
                listTabelas.Items.Add(rs.Fields("name").Value)
                ' Each new row is checked as soon as it is added, so by default everything listed
                ' is processed.
                listTabelas.SetItemChecked(listTabelas.Items.Count - 1, True)
                rs.MoveNext()
            End While
            rs.Close()
        End If

        strSQL = "SELECT `TABLE_NAME` "
        strSQL = strSQL & "FROM `information_schema`.`TABLES` "
        ' Backslashes and single quotes are doubled so the schema name stays inside the string
        ' literal.
        strSQL = strSQL & "WHERE `TABLE_SCHEMA` = '" & Replace(Replace(strPrefixoTabelas, "\", "\\"), "'", "''") & "' "
        If (Consultar(strSQL, rs) = "") Then
            While rs.EOF = False
                listTabelasPrincipal.Items.Add(rs.Fields("TABLE_NAME").Value)
                listTabelasPrincipal.SetItemChecked(listTabelasPrincipal.Items.Count - 1, True)
                rs.MoveNext()
            End While
            rs.Close()
        End If
    End Sub

    Private Sub frmManutencaoLimparTabelas_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Uses the owner passed when the form was shown, then disposes the form.
        Me.Owner.BringToFront()
        Me.Dispose()
    End Sub

    Private Sub frmManutencaoLimparTabelas_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.Control = True Then
            Select Case e.KeyCode
            End Select
        Else
            Select Case e.KeyCode
                Case Keys.Escape ' Fechar
                    ' SuppressKeyPress stops Escape from also raising KeyPress, and the close goes
                    ' through btFechar so both paths share one handler.
                    e.SuppressKeyPress = True
                    btFechar.PerformClick()
            End Select
        End If
    End Sub

    Private Sub frmManutencaoLimparTabelas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ShowInTaskbar = GetConfig("sistema.forms.showInTaskbar", True, False, 0)

        Me.BringToFront()

        ' Both titles are set before ListarTabelas runs, so they appear whether or not either
        ' query succeeds.
        gbTabelas.Text = "Tabelas (" & strBancoDados & ")"
        gbTabelasPrincipal.Text = "Tabelas (" & strPrefixoTabelas & ")"

        ListarTabelas()
    End Sub

    Private Sub chkSelTodas_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSelTodas.CheckedChanged
        For i As Integer = 0 To listTabelas.Items.Count - 1
            ' Every item follows the box state, so unticking it clears all checks, including ones
            ' set by hand.
            listTabelas.SetItemChecked(i, chkSelTodas.Checked)
        Next
    End Sub

    Private Sub chkSelTodasPrincipal_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSelTodasPrincipal.CheckedChanged
        For i As Integer = 0 To listTabelasPrincipal.Items.Count - 1
            listTabelasPrincipal.SetItemChecked(i, chkSelTodasPrincipal.Checked)
        Next
    End Sub
End Class
