' Windows form for cancelling an invoice. The user types an invoice id and presses Enter, and the
' form loads that row from the faturas table and shows its data and blocking flags. The cancel
' button then writes a cancellation record and marks the invoice as cancelled. The field
' mIdFaturaCarregada ties these steps together: loading sets it, clearing resets it to zero, and
' the cancel button acts only on it. Cancellation is refused while the invoice is already
' cancelled, accounted or has blocked instalments, and it needs a reason and a confirmation.
Imports System.Windows.Forms
Imports System.Drawing

Public Class frmCancelamentoFatura

    ''' <summary>
    ''' Id of the invoice whose data is on screen; zero means none is loaded. It is set only after a
    ''' successful lookup and reset by LimparCampos, so a failed lookup never leaves an old id
    ''' behind for the cancel button.
    ''' </summary>
    Private mIdFaturaCarregada As Integer = 0

#Region "Métodos/Funções Privadas"

    ''' <summary>
    ''' Loads one invoice by id into the form and decides whether it may be cancelled.
    ''' pExibirMensagem is False when this is called after a cancellation, so the block warning that
    ''' now applies is not shown on the refresh.
    ''' </summary>
    Private Sub LocalizarFatura(ByVal pIdFatura As Integer, _
                                Optional ByVal pExibirMensagem As Boolean = True)

        Dim strSQL As String = ""
        Dim strErro As String = ""
        Dim dst As ADODB.Recordset = New ADODB.Recordset()

        strSQL = "SELECT * "
        strSQL = strSQL + "FROM `faturas` "
        strSQL = strSQL + "WHERE `id_fatura` = " & pIdFatura & " "
        ' Consultar reports its outcome as text: an empty string is a successful lookup, "-1" is
        ' handled as no matching row, and any other text is an error message shown to the user.
        strErro = Consultar(strSQL, dst)

        Select Case strErro
            Case ""
                'OK
                txtIdFatura.Text = Format(pIdFatura, "000000")
                mIdFaturaCarregada = pIdFatura
                chkCancelada.Checked = IsFaturaCancelada(pIdFatura)
                chkContabilizada.Checked = IsFaturaContabilizada(pIdFatura)
                chkParcelasBloqueadas.Checked = IsFaturaBloqueadaPar(pIdFatura)
                txtCodigoCliente.Text = dst.Fields("codigo_ons").Value
                txtNomeCliente.Text = GetRazaoSocialCliente(dst.Fields("codigo_ons").Value)
                ' The month is padded to two digits before the slash and the year, so month 3
                ' shows as 03/ followed by the year.
                txtMesAno.Text = Format(dst.Fields("mes_fatura").Value, "00") + "/" & dst.Fields("ano_fatura").Value
                txtNumeroAVC.Text = dst.Fields("avc_numero").Value
                txtValorPis.Text = Format(dst.Fields("valor_pis").Value, "Standard")
                txtDtEmissao.Text = Format(dst.Fields("data_emissao").Value, "dd/MM/yyyy")
                txtDtAVC.Text = Format(dst.Fields("avc_data").Value, "dd/MM/yyyy")
                txtValorCofins.Text = Format(dst.Fields("valor_cofins").Value, "Standard")
                txtParcelas.Text = dst.Fields("qtde_parcelas").Value
                txtTipoFatura.Text = UCase(dst.Fields("tipo_fatura").Value.ToString())
                txtValorTotal.Text = Format(dst.Fields("valor_total").Value, "Standard")
                ' The stored reason is read only for a cancelled invoice; otherwise the box is
                ' emptied so a reason from a previous invoice does not remain.
                If chkCancelada.Checked Then
                    txtMotivo.Text = GetMotivoCancelamentoFatura(pIdFatura)
                Else
                    txtMotivo.Clear()
                End If

                ' Any one of the three flags blocks cancellation: the button is disabled and the
                ' reason box is locked.
                If chkCancelada.Checked Or _
                    chkContabilizada.Checked Or _
                    chkParcelasBloqueadas.Checked Then
                    btCancelar.Enabled = False
                    txtMotivo.ReadOnly = True
                    If pExibirMensagem Then
                        MsgBox("A fatura informada possui bloqueios e não pode ser cancelada!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
                    End If
                Else
                    btCancelar.Enabled = True
                    txtMotivo.ReadOnly = False
                End If
                Exit Select

            Case "-1"
                MsgBox("A fatura informada não existe!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
                LimparCampos()
                Exit Select

            Case Else
                'Exception
                MsgBox("Ocorreu um erro ao consultar a fatura!" + vbCrLf + vbCrLf + strErro, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
                LimparCampos()
                Exit Select
        End Select

        ' Focus goes back to the id box with its text selected after every outcome, so the next id
        ' can be typed over it.
        txtIdFatura.Select()
        txtIdFatura.SelectAll()
    End Sub

    ''' <summary>
    ''' Fills the client code and name from the clients table for the given code. On no match or an
    ''' error, both boxes are cleared, and focus returns to the code box in every case.
    ''' </summary>
    Public Sub LocalizarCliente(ByVal pCodigo As Integer)

        Dim strSQL As String = ""
        Dim strErro As String = ""
        Dim dst As ADODB.Recordset = New ADODB.Recordset()

        strSQL = "SELECT `codigo_ons`, `razao_social` "
        strSQL = strSQL + "FROM " + strTabelaClientes + " "
        strSQL = strSQL + "WHERE `codigo_ons` = " & pCodigo & " "
        strErro = Consultar(strSQL, dst)

        Select Case strErro
            Case ""
                'OK
                txtCodigoCliente.Text = dst.Fields("codigo_ons").Value
                txtNomeCliente.Text = dst.Fields("razao_social").Value.ToString()
                Exit Select

            Case "-1"
                MsgBox("O cliente especificado não foi encontrado!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
                txtCodigoCliente.Clear()
                txtNomeCliente.Clear()
                Exit Select

            Case Else
                'Exception
                MsgBox("Ocorreu um erro ao consultar o cliente especificado!" + vbCrLf + vbCrLf + strErro, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
                txtCodigoCliente.Clear()
                txtNomeCliente.Clear()
                Exit Select
        End Select

        txtCodigoCliente.Select()
        txtCodigoCliente.SelectAll()

    End Sub

    Public Sub CancelarFatura(ByVal pIdFatura As Integer)

        Dim strSQL As String = ""
        Dim strErro As String = ""
        Dim dst As ADODB.Recordset = New ADODB.Recordset()

        ' Trim makes a reason made only of spaces count as empty.
        If txtMotivo.Text.Trim = "" Then
            MsgBox("Por favor, informe o motivo do cancelamento da fatura!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
            txtMotivo.Select()
            Exit Sub
        End If

        ' Any answer but Yes leaves before the SQL is built, so nothing is written.
        If MsgBox("Tem certeza de que deseja cancelar a fatura " + Format(pIdFatura, "000000") + "?" + vbCrLf + vbCrLf + "Esta operação não possui retorno.", _
                  MsgBoxStyle.Question + MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then
            Exit Sub
        End If

        'Inclui o cancelamento da fatura
        strSQL = "INSERT INTO `cancelamentos` SET "
        strSQL += "`id_fatura` =  " & pIdFatura & " , "
        strSQL += "`codigo_ons` = " + txtCodigoCliente.Text + ", "
        ' The shown total carries the culture's separators from the Standard format. CDbl parses
        ' it back, and Replace turns a comma decimal into the dot the SQL needs: under a
        ' comma-decimal culture, 1.234,56 becomes 1234.56.
        strSQL += "`valor_fatura` = " + Replace(CDbl(txtValorTotal.Text), ",", ".") + ", "
        strSQL += "`data_cancelamento` = '" & Format(Now(), "yyyy-MM-dd") + "' , "
        ' Backslashes and single quotes are doubled so the reason stays inside its quoted literal;
        ' for example, it's becomes it''s.
        strSQL += "`motivo` = '" + Replace(Replace(txtMotivo.Text, "\", "\\"), "'", "''") + "', "
        strSQL += "`flag_tipo` = 'F', "
        strSQL += "`id_usuario` = " & usuario.id & ", "
        strSQL += "`data_hora_usuario` = '" & Format(Now(), "yyyy-MM-dd HH:mm:ss") + "' "
        ' The cancellation row and the invoice's flag are written in one transaction, so neither
        ' stays without the other.
        Executar("START TRANSACTION", 0)
        strErro = Executar(strSQL, 0)

        Select Case strErro
            Case ""
                'OK
                strSQL = "UPDATE `faturas` SET "
                strSQL += "`flag_cancelada` = 'S' "
                strSQL += "WHERE `id_fatura` = " & pIdFatura & " "

                strErro = Executar(strSQL, 0)
                ' The commit happens only when the UPDATE also succeeded; if it failed, the
                ' rollback also undoes the INSERT above.
                Executar(IIf(strErro = "", "COMMIT", "ROLLBACK"), 0)
                If strErro <> "" Then
                    MsgBox("Ocorreu um erro ao cancelar a fatura!" + vbCrLf + vbCrLf + strErro, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
                    Exit Select
                End If
                ' Reloads from the database so the checkboxes show the new cancelled state, which
                ' disables the button and locks the reason box.
                LocalizarFatura(pIdFatura, False)
                MsgBox("Fatura cancelada com sucesso!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                Exit Select

            Case Else
                'Exception
                Executar("ROLLBACK", 0)
                MsgBox("Ocorreu um erro ao cancelar a fatura!" + vbCrLf + vbCrLf + strErro, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
                Exit Select
        End Select

    End Sub

    ''' <summary>
    ''' Returns the form to its empty state. Resetting mIdFaturaCarregada to zero and disabling the
    ''' button means no cancellation can run until another invoice is loaded.
    ''' </summary>
    Private Sub LimparCampos()
        txtIdFatura.Clear()
        chkCancelada.Checked = False
        chkContabilizada.Checked = False
        chkParcelasBloqueadas.Checked = False
        txtCodigoCliente.Clear()
        txtNomeCliente.Clear()
        txtMesAno.Clear()
        txtNumeroAVC.Clear()
        txtValorPis.Clear()
        txtDtEmissao.Clear()
        txtDtAVC.Clear()
        txtValorCofins.Clear()
        txtParcelas.Clear()
        txtTipoFatura.Clear()
        txtValorTotal.Clear()
        txtMotivo.Clear()

        mIdFaturaCarregada = 0
        btCancelar.Enabled = False
        txtIdFatura.Select()

    End Sub

#End Region

#Region "Métodos/Funções de Banco de Dados"
    ''' <summary>
    ''' Returns the stored cancellation reason for an invoice, read from the first matching row. A
    ''' query error, or any result Consultar reports as non-empty, yields an empty string.
    ''' </summary>
    Private Function GetMotivoCancelamentoFatura(ByVal pIdFatura As Integer) As String
        Dim strSQL As String = ""
        Dim strErro As String = ""
        Dim dst As ADODB.Recordset = New ADODB.Recordset()

        strSQL = "SELECT `motivo` "
        strSQL += "FROM `cancelamentos` "
        strSQL = strSQL + "WHERE `id_fatura` = " & pIdFatura & " "
        strErro = Consultar(strSQL, dst)

        Select Case strErro
            Case ""
                'OK
                Return dst.Fields("motivo").Value.ToString

            Case Else
                'Um erro ocorreu.
                Return ""
        End Select
    End Function
#End Region

#Region "Eventos"
    Private Sub btNova_Click(ByVal sender As System.Object, _
                            ByVal e As System.EventArgs) Handles btNova.Click

        ' Starts over for a new lookup; Ctrl+N reaches this through the form's KeyDown handler.
        LimparCampos()
        txtIdFatura.Clear()

    End Sub

    Private Sub btFechar_Click(ByVal sender As System.Object, _
                               ByVal e As System.EventArgs) Handles btFechar.Click

        Close()

    End Sub

    ''' <summary>
    ''' Enter on an empty box does nothing. Otherwise the text is parsed as an Integer, and
    ''' suppressing the key stops the Enter from reaching the text box.
    ''' </summary>
    Private Sub txtCodigoFatura_KeyDown(ByVal sender As System.Object, _
                                        ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtIdFatura.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                If txtIdFatura.Text = "" Then
                    Exit Select
                End If
                e.SuppressKeyPress = True
                Dim intIdFatura As Integer
                ' Text that is not an Integer, such as 12a, gets the same not-found message as an
                ' id with no row.
                If Not Integer.TryParse(txtIdFatura.Text, intIdFatura) Then
                    MsgBox("A fatura informada não existe!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
                    Exit Select
                End If
                LocalizarFatura(intIdFatura)

            Case Else
                'Não faz nada.
        End Select
    End Sub

#End Region

    Private Sub frmCancelamentoFatura_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Focus returns to the owning form, which must be set when this form is shown, and then
        ' this form's resources are released.
        Me.Owner.BringToFront()
        Me.Dispose()
    End Sub

    Private Sub frmCancelamentoFatura_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Ctrl+N clicks the new button and Escape clicks the close button, so their own handlers
        ' run; the key is suppressed so it goes no further.
        If e.Control Then
            Select Case e.KeyCode
                Case Keys.N
                    e.SuppressKeyPress = True
                    btNova.PerformClick()
                    Exit Select


                Case Else
                    'Não faz nada    
            End Select
        Else
            Select Case e.KeyCode
                Case Keys.Escape
                    e.SuppressKeyPress = True
                    btFechar.PerformClick()
                    Exit Select


                Case Else
                    'Não faz nada    
            End Select
        End If
    End Sub

    Private Sub frmcancelamento_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Whether the form shows in the taskbar comes from the sistema.forms.showInTaskbar
        ' setting.
        Me.ShowInTaskbar = GetConfig("sistema.forms.showInTaskbar", True, False, 0)
        Me.BringToFront()
        ' Starting from the cleared state keeps the cancel button disabled until an invoice loads.
        LimparCampos()
    End Sub

    Private Sub btCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancelar.Click
        ' Zero means no invoice is loaded, so the click does nothing.
        If mIdFaturaCarregada = 0 Then
            'Não faz nada.
        Else
            ' The id of the invoice last loaded is used, so the data shown matches the invoice
            ' that is cancelled.
            CancelarFatura(mIdFaturaCarregada)
        End If

    End Sub
End Class
