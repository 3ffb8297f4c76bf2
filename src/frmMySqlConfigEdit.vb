''' <summary>
''' Nome de um perfil de conexão do frmMySqlConfig (o dono): um perfil novo (inserindo) ou o novo
''' nome de nomeAnterior.
''' </summary>
Public Class frmMySqlConfigEdit

    Public keyValue As String = ""
    ''' <summary>
    ''' Chooses what btConfirmar does with the typed name: True adds a new profile, False renames
    ''' the profile held in nomeAnterior, so the caller sets both fields before showing the form.
    ''' </summary>
    Public inserindo As Boolean = True
    Public nomeAnterior As String = ""

    ''' <summary>
    ''' Only a rename fills the box with the old name; an insert leaves the box as designed.
    ''' </summary>
    Private Sub frmMySqlConfigEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If inserindo = False Then
            txtNome.Text = nomeAnterior
        End If
    End Sub

    ''' <summary>
    ''' Blank or space-only names are refused. Otherwise the trimmed name goes to the owner, so the
    ''' form must be shown with a frmMySqlConfig as Owner or the call fails.
    ''' </summary>
    Private Sub btConfirmar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btConfirmar.Click
        If Trim(txtNome.Text) = "" Then
            ShowMsgBox(Me, "Informe o nome do perfil!", nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If inserindo Then
            CType(Me.Owner, frmMySqlConfig).InserirPerfil(Trim(txtNome.Text))
        Else
            CType(Me.Owner, frmMySqlConfig).RenomearPerfil(nomeAnterior, Trim(txtNome.Text))
        End If
        Me.Close()
    End Sub

    Private Sub btCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancelar.Click
        Me.Close()
    End Sub

    Private Sub frmMySqlConfigEdit_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Instância padrão: a próxima abertura volta a ser de inclusão.
        inserindo = True
    End Sub

    ''' <summary>
    ''' Enter confirms and Escape cancels; SuppressKeyPress keeps the key from reaching the focused
    ''' control. Keys typed in the text box reach this form handler only when KeyPreview is on.
    ''' </summary>
    Private Sub frmMySqlConfigEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Windows.Forms.Keys.Enter
                e.SuppressKeyPress = True
                btConfirmar.PerformClick()
            Case Windows.Forms.Keys.Escape
                e.SuppressKeyPress = True
                btCancelar.PerformClick()
        End Select
    End Sub

End Class
