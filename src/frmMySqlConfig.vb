' Edits named MySQL connection profiles kept in the current user's registry and chooses which one
' the application uses. Each profile name is a value name under the conexoes key. Each profile's
' host, user, password, port and table prefix are kept under conexoes\detalhes as values named
' "profile;Field". Selecting a profile in the combo box loads those values into the text boxes and
' snapshots them in the *_old fields. Saving refreshes the snapshot, and confirming compares
' against it to detect unsaved edits. Creating and renaming go through a separate edit form, while
' InserirPerfil and RenomearPerfil rewrite the registry and reselect the profile afterwards.
Imports Microsoft.Win32

Public Class frmMySqlConfig

    ''' <summary>
    ''' Set by whoever opens this form. The value "frmLogin" makes confirming reopen the login form,
    ''' and an empty value makes closing bring the owner to the front.
    ''' </summary>
    Public formQueChamou As String = ""

    Dim keyValueV1 As String = "Software\New Service System\Fat-T\"
    Dim keyValueV2 As String = "Software\New Service System\Fat-T v2\"

    ''' <summary>
    ''' Values last loaded or saved for the selected profile. btConfirmar compares the text boxes
    ''' against them to decide whether to offer saving. The password is kept as shown in the box,
    ''' not as stored.
    ''' </summary>
    Dim host_old As String = ""
    Dim user_old As String = ""
    Dim pass_old As String = ""
    Dim port_old As String = ""
    Dim pref_old As String = ""

    ''' <summary>
    ''' Opens the edit form with only the registry root. inserindo and nomeAnterior are not set
    ''' here, so they keep whatever values the edit form already holds.
    ''' </summary>
    Private Sub btNova_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNova.Click
        frmMySqlConfigEdit.keyValue = keyValueV2
        frmMySqlConfigEdit.Show(Me)
    End Sub
    Private Sub btSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSalvar.Click

        ' Overwrites the five detail values of the selected profile; with no selection nothing is
        ' written.
        If cmbConexoes.SelectedIndex > -1 Then
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\" + keyValueV2 + "conexoes\detalhes", CStr(cmbConexoes.SelectedItem) & ";Host", txtHost.Text, RegistryValueKind.String)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\" + keyValueV2 + "conexoes\detalhes", CStr(cmbConexoes.SelectedItem) & ";User", txtUser.Text, RegistryValueKind.String)
            ' The password passes through Crypt before storage, and
            ' cmbConexoes_SelectedIndexChanged passes the stored text through Crypt again when
            ' loading.
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\" + keyValueV2 + "conexoes\detalhes", CStr(cmbConexoes.SelectedItem) & ";Pass", Crypt(txtPass.Text), RegistryValueKind.String)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\" + keyValueV2 + "conexoes\detalhes", CStr(cmbConexoes.SelectedItem) & ";Port", txtPort.Text, RegistryValueKind.String)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\" + keyValueV2 + "conexoes\detalhes", CStr(cmbConexoes.SelectedItem) & ";Pref", txtPref.Text, RegistryValueKind.String)

            ' Refreshing the snapshot means a following confirm sees no pending changes.
            host_old = txtHost.Text
            user_old = txtUser.Text
            pass_old = txtPass.Text
            port_old = txtPort.Text
            pref_old = txtPref.Text
        End If

    End Sub
    Private Sub btRenomear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btRenomear.Click
        If cmbConexoes.SelectedIndex > -1 Then
            ' Marks the edit as a rename and hands over the current name so the old registry
            ' values can be found.
            frmMySqlConfigEdit.inserindo = False
            frmMySqlConfigEdit.keyValue = keyValueV2
            frmMySqlConfigEdit.nomeAnterior = CStr(cmbConexoes.SelectedItem)
            frmMySqlConfigEdit.Show(Me)
        End If
    End Sub
    Private Sub btExcluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExcluir.Click
        If cmbConexoes.SelectedIndex > -1 Then
            If MsgBox("Excluir perfil selecionado?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Dim key As Microsoft.Win32.RegistryKey
                ' Removes the name from the profile list first, then its five detail values; each
                ' DeleteValue call expects its value to exist.
                key = My.Computer.Registry.CurrentUser.OpenSubKey(keyValueV2 + "conexoes", True)
                key.DeleteValue(CStr(cmbConexoes.SelectedItem))
                key.Close()
                key = My.Computer.Registry.CurrentUser.OpenSubKey(keyValueV2 + "conexoes\detalhes", True)
                key.DeleteValue(CStr(cmbConexoes.SelectedItem) & ";Host")
                key.DeleteValue(CStr(cmbConexoes.SelectedItem) & ";User")
                key.DeleteValue(CStr(cmbConexoes.SelectedItem) & ";Pass")
                key.DeleteValue(CStr(cmbConexoes.SelectedItem) & ";Port")
                key.DeleteValue(CStr(cmbConexoes.SelectedItem) & ";Pref")
                key.Close()
                ' After reloading nothing is selected, and the change handler ignores index -1, so
                ' the text boxes are cleared here instead.
                CarregaConexoes()
                txtHost.Clear()
                txtUser.Clear()
                txtPass.Clear()
                txtPort.Clear()
                txtPref.Clear()
            End If
        End If
    End Sub

    Private Sub btConfirmar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btConfirmar.Click
        If cmbConexoes.SelectedIndex > -1 Then
            ' The active connection is written to fixed values at the root key from the text
            ' boxes, whether or not the profile's own details get saved below.
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\" + keyValueV2, "MySqlPerfil", cmbConexoes.SelectedItem, RegistryValueKind.String)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\" + keyValueV2, "MySqlHostName", txtHost.Text, RegistryValueKind.String)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\" + keyValueV2, "MySqlUserName", txtUser.Text, RegistryValueKind.String)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\" + keyValueV2, "MySqlPassWord", Crypt(txtPass.Text), RegistryValueKind.String)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\" + keyValueV2, "MySqlPort", txtPort.Text, RegistryValueKind.String)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\" + keyValueV2, "PrefixoTabelas", txtPref.Text, RegistryValueKind.String)
            ' Any field that differs from the snapshot counts as an edit. For example, changing
            ' the port from 3306 to 3307 without pressing Salvar triggers the question, and
            ' answering Yes copies the boxes into the profile details through btSalvar.
            If (host_old <> txtHost.Text) Or (user_old <> txtUser.Text) Or (pass_old <> txtPass.Text) Or (port_old <> txtPort.Text) Or (pref_old <> txtPref.Text) Then
                If MsgBox("Você alterou os detalhes da conexão." + vbCrLf + vbCrLf + "Deseja salvar as alterações?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    btSalvar.PerformClick()
                End If
            End If

            ' Only the login form is reopened; any other caller is left as it is.
            If formQueChamou = "frmLogin" Then
                frmLogin.Show()
            End If
            Me.Close()
        Else
            MsgBox("Selecione um perfil!", MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub btCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancelar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Fills the combo box with the value names under conexoes. If that key does not exist yet, the
    ''' list is simply left empty.
    ''' </summary>
    Private Sub CarregaConexoes()
        Dim key As Microsoft.Win32.RegistryKey
        key = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(keyValueV2 + "conexoes", False)
        Me.cmbConexoes.Items.Clear()
        If key IsNot Nothing Then
            Dim itemNome As String
            For Each itemNome In key.GetValueNames()
                Me.cmbConexoes.Items.Add(itemNome) ' Adiciona a conecção.
            Next
            key.Close()
        End If
    End Sub
    Private Sub frmMySqlConfig_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' With no caller recorded, the owner that was passed to Show is raised again before the
        ' form is disposed.
        If formQueChamou = "" Then
            Me.Owner.BringToFront()
        End If
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Ctrl+N, Ctrl+S and Ctrl+E map to new, save and delete; F2, Enter and Escape map to rename,
    ''' confirm and cancel. SuppressKeyPress keeps the handled key from reaching the focused
    ''' control.
    ''' </summary>
    Private Sub frmMySqlConfig_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.Control Then

            Select Case e.KeyCode
                Case Windows.Forms.Keys.N
                    e.SuppressKeyPress = True
                    btNova.PerformClick()
                Case Windows.Forms.Keys.S
                    e.SuppressKeyPress = True
                    btSalvar.PerformClick()
                Case Windows.Forms.Keys.E
                    e.SuppressKeyPress = True
                    btExcluir.PerformClick()
            End Select

        Else

            Select Case e.KeyCode
                Case Windows.Forms.Keys.F2
                    e.SuppressKeyPress = True
                    btRenomear.PerformClick()
                Case Windows.Forms.Keys.Enter
                    e.SuppressKeyPress = True
                    btConfirmar.PerformClick()
                Case Windows.Forms.Keys.Escape
                    e.SuppressKeyPress = True
                    btCancelar.PerformClick()
            End Select

        End If
    End Sub

    Private Sub frmMySqlConfig_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CarregaConexoes()
        ' Preselects the profile recorded by the last confirm. FindStringExact returns -1 when the
        ' name is missing or empty, which leaves nothing selected. A match raises
        ' SelectedIndexChanged, which loads the fields.
        cmbConexoes.SelectedIndex = cmbConexoes.FindStringExact(CStr(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\" + keyValueV2, "MySqlPerfil", "")))
    End Sub

    Public Sub InserirPerfil(ByVal pNome As String)
        ' The list entry carries no data; only its name matters.
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\" + keyValueV2 + "conexoes", pNome, "", RegistryValueKind.String)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\" + keyValueV2 + "conexoes\detalhes", pNome & ";Host", "127.0.0.1", RegistryValueKind.String)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\" + keyValueV2 + "conexoes\detalhes", pNome & ";User", "root", RegistryValueKind.String)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\" + keyValueV2 + "conexoes\detalhes", pNome & ";Pass", "", RegistryValueKind.String)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\" + keyValueV2 + "conexoes\detalhes", pNome & ";Port", "3306", RegistryValueKind.String)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\" + keyValueV2 + "conexoes\detalhes", pNome & ";Pref", "fatt", RegistryValueKind.String)
        CarregaConexoes()
        cmbConexoes.SelectedIndex = cmbConexoes.FindStringExact(pNome)
    End Sub
    ''' <summary>
    ''' Renames by deleting every value of the old name and writing the new name with the current
    ''' text box contents. Any unsaved edits in the boxes therefore become the renamed profile's
    ''' details.
    ''' </summary>
    Public Sub RenomearPerfil(ByVal pNomeAnterior As String, ByVal pNomeNovo As String)
        Dim key As Microsoft.Win32.RegistryKey
        key = My.Computer.Registry.CurrentUser.OpenSubKey(keyValueV2 + "conexoes", True)
        key.DeleteValue(pNomeAnterior)
        key.Close()
        key = My.Computer.Registry.CurrentUser.OpenSubKey(keyValueV2 + "conexoes\detalhes", True)
        key.DeleteValue(pNomeAnterior & ";Host")
        key.DeleteValue(pNomeAnterior & ";User")
        key.DeleteValue(pNomeAnterior & ";Pass")
        key.DeleteValue(pNomeAnterior & ";Port")
        key.DeleteValue(pNomeAnterior & ";Pref")
        key.Close()
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\" + keyValueV2 + "conexoes", pNomeNovo, "", RegistryValueKind.String)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\" + keyValueV2 + "conexoes\detalhes", pNomeNovo & ";Host", txtHost.Text, RegistryValueKind.String)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\" + keyValueV2 + "conexoes\detalhes", pNomeNovo & ";User", txtUser.Text, RegistryValueKind.String)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\" + keyValueV2 + "conexoes\detalhes", pNomeNovo & ";Pass", Crypt(txtPass.Text), RegistryValueKind.String)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\" + keyValueV2 + "conexoes\detalhes", pNomeNovo & ";Port", txtPort.Text, RegistryValueKind.String)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\" + keyValueV2 + "conexoes\detalhes", pNomeNovo & ";Pref", txtPref.Text, RegistryValueKind.String)
        CarregaConexoes()
        ' Reselecting reloads the boxes from what was just written and refreshes the snapshot.
        cmbConexoes.SelectedIndex = cmbConexoes.FindStringExact(pNomeNovo)
    End Sub

    Private Sub cmbConexoes_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbConexoes.SelectedIndexChanged
        ' Missing values read back as empty strings because of the default argument. An empty
        ' stored password still goes through Crypt.
        If cmbConexoes.SelectedIndex > -1 Then
            txtHost.Text = CStr(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\" + keyValueV2 + "conexoes\detalhes", CStr(cmbConexoes.SelectedItem) & ";Host", ""))
            txtUser.Text = CStr(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\" + keyValueV2 + "conexoes\detalhes", CStr(cmbConexoes.SelectedItem) & ";User", ""))
            txtPass.Text = Crypt(CStr(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\" + keyValueV2 + "conexoes\detalhes", CStr(cmbConexoes.SelectedItem) & ";Pass", "")))
            txtPort.Text = CStr(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\" + keyValueV2 + "conexoes\detalhes", CStr(cmbConexoes.SelectedItem) & ";Port", ""))
            txtPref.Text = CStr(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\" + keyValueV2 + "conexoes\detalhes", CStr(cmbConexoes.SelectedItem) & ";Pref", ""))

            ' Snapshot of what was just loaded, which btConfirmar uses to spot edits.
            host_old = txtHost.Text
            user_old = txtUser.Text
            pass_old = txtPass.Text
            port_old = txtPort.Text
            pref_old = txtPref.Text
        End If
    End Sub

    ''' <summary>
    ''' Each box selects its whole content on focus, so typing replaces the old value.
    ''' </summary>
    Private Sub txtHost_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtHost.GotFocus
        txtHost.SelectAll()
    End Sub

    Private Sub txtUser_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUser.GotFocus
        txtUser.SelectAll()
    End Sub

    Private Sub txtPass_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPass.GotFocus
        txtPass.SelectAll()
    End Sub

    Private Sub txtPort_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPort.GotFocus
        txtPort.SelectAll()
    End Sub

    Private Sub txtPref_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPref.GotFocus
        txtPref.SelectAll()
    End Sub
End Class
