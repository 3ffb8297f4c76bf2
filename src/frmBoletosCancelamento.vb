''' <summary>
''' Localiza o boleto de uma parcela, mostra o seu estado (GetEstadoBoleto) e o cancela. Só o
''' usuário 0 vê o item de menu.
''' </summary>
Public Class frmBoletosCancelamento

#Region " Eventos do Formulário "
    Private Sub frmBoletosCancelamento_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.ShowInTaskbar = GetConfig("sistema.forms.showInTaskbar", True, False, 0)
        Me.BringToFront()
    End Sub

    ''' <summary>
    ''' On closing, the owner is brought forward and the form disposes itself, so a closed instance
    ''' cannot be shown again.
    ''' </summary>
    Private Sub frmBoletosCancelamento_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles MyBase.FormClosed
        If Me.Owner IsNot Nothing Then
            Me.Owner.BringToFront()
        End If
        Me.Dispose()
    End Sub
#End Region

#Region " Botões "
    Private Sub btLocalizar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btLocalizar.Click
        LocalizarBoleto()
    End Sub

    Private Sub btCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancelar.Click
        CancelarBoleto()
    End Sub

    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub
#End Region

    Private Sub LocalizarBoleto()
        ' Val reads the leading digits of each box and gives 0 for empty text; CancelarBoleto
        ' branches on the state text returned here.
        txtEstado.Text = GetEstadoBoleto(Val(txtFatura.Text), Val(txtParcela.Text), Val(txtSubParcela.Text))
    End Sub

    Private Sub CancelarBoleto()
        Dim strSQL As String = ""
        Dim strErro As String = ""

        ' The state is read again from the current field values before deciding, so an older
        ' result left in txtEstado cannot drive the cancellation.
        LocalizarBoleto()

        ' Only the four listed texts block the cancellation; any other state text reaches the
        ' confirmation and can be cancelled.
        Select Case txtEstado.Text
            Case "Não existe", "Erro!"
                ShowCenteredMessageBox.ShowMsgBox(Me, "Boleto não encontrado! Informe a fatura, a parcela e a sub-parcela do boleto.", nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Case "Pago", "Cancelado"
                ShowCenteredMessageBox.ShowMsgBox(Me, "Este boleto já está " & LCase(txtEstado.Text) & " e não pode ser cancelado!", nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Case Else
                If ShowCenteredMessageBox.ShowMsgBox(Me, "Tem certeza de que deseja cancelar o boleto da parcela " & txtParcela.Text & " da fatura " & txtFatura.Text & "?", nomeSistema, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    strSQL = "UPDATE `boletos` SET `status` = 'Cancelado' "
                    strSQL &= "WHERE `id_fatura` = ? AND `id_parcela` = ? AND `id_sub_parcela` = ? "
                    ' The UPDATE targets the boletos row by its three ids; CInt(Val(...)) turns a
                    ' text such as "12a" into 12.
                    strErro = ExecutarParametros(strSQL, CInt(Val(txtFatura.Text)), CInt(Val(txtParcela.Text)), CInt(Val(txtSubParcela.Text)))

                    If strErro = "" Then
                        ShowCenteredMessageBox.ShowMsgBox(Me, "Boleto cancelado com sucesso!", nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        ShowCenteredMessageBox.ShowMsgBox(Me, "Ocorreu um erro ao cancelar o boleto!" & vbNewLine & vbNewLine & strErro, nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                    ' Reading the state again shows the value as stored after the update.
                    LocalizarBoleto()
                End If
        End Select
    End Sub

End Class
