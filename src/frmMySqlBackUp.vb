' Lets the user choose tables from a MySQL schema and dump them to a .sql file by running the
' mysqldump.exe that sits in the application folder. Loading the form and toggling rbBancoEmpresa
' both call ListarTabelas, which refills listTabelas from either strBancoDados or
' strPrefixoTabelas. The same radio button then picks the schema and file name used by Exportar.
' The checked items in listTabelas are the shared state that decides both whether an export may
' start and which tables go on the command line.
Option Explicit On

Imports System.Windows.Forms

Public Class frmMySqlBackUp

    Private Sub btExecutar_Click(sender As Object, e As EventArgs) Handles btExecutar.Click
        If listTabelas.CheckedItems.Count > 0 Then
            Exportar()
        Else
            MsgBox("Você precisa selecionar pelo menos uma tabela!", MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub frmMySqlBackUp_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.Control Then
            Select Case (e.KeyCode)
            End Select
        Else
            Select Case (e.KeyCode)
                Case Keys.Escape
                    e.SuppressKeyPress = True
                    btFechar.PerformClick()
            End Select
        End If
    End Sub

    Private Sub frmMySqlBackUp_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Sets ShowInTaskbar before the form is first drawn; the list starts on the company
        ' schema.
        ShowInTaskbar = GetConfig("sistema.forms.showInTaskbar", True, False, 0)

        Me.BringToFront()

        ListarTabelas(True)
    End Sub

    Private Sub frmMySqlBackUp_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Owner is dereferenced here, so the form expects to be shown with an owner form.
        Owner.BringToFront()

        Me.Dispose()
    End Sub

    Private Sub ListarTabelas(pEmpresa As Boolean)
        Dim strSQL As String = "SHOW TABLE STATUS "
        Dim datRec As New ADODB.Recordset

        '-- versão compatível com o MySql 5.6
        strSQL = "SELECT `TABLE_NAME` "
        strSQL &= "FROM `information_schema`.`TABLES` "
        ' Backslashes and single quotes in the schema name are doubled so the name stays inside
        ' the quoted SQL literal.
        strSQL &= "WHERE `TABLE_SCHEMA` = '" & Replace(Replace(CStr(IIf(pEmpresa, strBancoDados, strPrefixoTabelas)), "\", "\\"), "'", "''") & "' "
        strSQL &= "ORDER BY `TABLE_NAME` "

        listTabelas.Items.Clear()

        ' Consultar returning an empty string is treated as success; on any other result the list
        ' stays empty.
        If Consultar(strSQL, datRec) = "" Then
            GroupBox2.Text = "Banco de dados (" & IIf(pEmpresa, strBancoDados, strPrefixoTabelas) & ")"

            Do While Not datRec.EOF
                listTabelas.Items.Add(datRec.Fields("TABLE_NAME").Value)
                ' Every listed table starts checked, so exporting right away dumps the whole
                ' schema.
                listTabelas.SetItemChecked(listTabelas.Items.Count - 1, True)
                datRec.MoveNext()
            Loop
        End If
    End Sub

    Private Sub Exportar()
        Dim strCMD As String, strFile As String, i As Integer

        If Not IO.File.Exists(My.Application.Info.DirectoryPath & "\mysqldump.exe") Then
            MsgBox("O arquivo `mysqldump.exe` não foi encontrado na pasta do sistema." & vbNewLine & vbNewLine & _
                   "Sem esse arquivo é impossível realizar o back-up do banco de dados.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If openDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
        Else
            Exit Sub
        End If

        Dim frmWaitWindow As frmAguarde = New frmAguarde
        frmWaitWindow.Show(Me)

        ' The file name is the upper-cased company name or prefix, with any pipe turned into an
        ' underscore, plus a timestamp. For example, prefix "a|b" gives "A_B yyyyMMdd HHmmss.sql".
        strFile = openDialog.SelectedPath & "\" & IIf(rbBancoEmpresa.Checked, UCase(strNomeEmpresa), UCase(Replace(strPrefixoTabelas, "|", "_"))) & " " & Format(Now, "yyyyMMdd HHmmss") & ".sql"

        strCMD = """" & My.Application.Info.DirectoryPath & "\mysqldump.exe"" " & IIf(chkSkipExtentedInsert.Checked, "--skip-extended-insert", "")
        strCMD &= " -h """ & mySqlHostName & """"
        strCMD &= " -P " & mySqlPort
        strCMD &= " -u """ & mySqlUserName & """"
        strCMD &= " -p""" & mySqlPassWord & """"
        strCMD &= " """ & IIf(rbBancoEmpresa.Checked, strBancoDados, strPrefixoTabelas) & """ "

        ' With a partial selection, the checked table names follow the schema name, e.g. 3 of 8
        ' checked gives "db" "t1" "t2" "t3". Only when all tables are checked is --databases used
        ' instead, and that also makes the dump contain the database-creation statements.
        If listTabelas.CheckedItems.Count <> listTabelas.Items.Count Then
            For i = 0 To listTabelas.CheckedItems.Count - 1
                strCMD &= """" & listTabelas.CheckedItems(i) & """"
                If i < listTabelas.CheckedItems.Count - 1 Then strCMD &= " "
            Next
            strCMD &= " --skip-lock-tables --result-file=""" & strFile & """"
        Else
            strCMD &= " --skip-lock-tables --databases --result-file=""" & strFile & """"
        End If

        ' Wait=True with timeout -1 blocks until mysqldump exits, which is why the wait window is
        ' opened before this call and closed after it.
        Shell(strCMD, AppWinStyle.Hide, True, -1)

        frmWaitWindow.Close()

        MsgBox("Back-up realizado com sucesso!", MsgBoxStyle.Information)
    End Sub

    Private Sub chkSelTodas_CheckedChanged(sender As Object, e As EventArgs) Handles chkSelTodas.CheckedChanged
        Dim i As Integer

        For i = 0 To listTabelas.Items.Count - 1
            listTabelas.SetItemChecked(i, chkSelTodas.Checked)
        Next
    End Sub

    Private Sub rbBancoEmpresa_CheckedChanged(sender As Object, e As EventArgs) Handles rbBancoEmpresa.CheckedChanged
        ' CheckedChanged fires both when this button gains and when it loses its check, so
        ' switching either way reloads the list.
        ListarTabelas(rbBancoEmpresa.Checked)
    End Sub

End Class
