''' <summary>
''' Caixa de mensagem centralizada sobre o formulário que a chamou.
''' </summary>
Public Module ShowCenteredMessageBox

    Public Function ShowMsgBox(ByVal owner As IWin32Window, ByVal text As String, ByVal caption As String, _
                               ByVal buttons As MessageBoxButtons, ByVal icon As MessageBoxIcon) As DialogResult
        ' A caixa abre no centro da tela; quando aparece, é levada para o centro do dono.
        Dim frmDono As Form = TryCast(owner, Form)
        Dim centralizar As EventHandler = Nothing
        centralizar = Sub(sender, e)
                          Dim caixa As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault()
                          If caixa Is Nothing OrElse caixa Is frmDono OrElse Not caixa.Visible Then Exit Sub
                          RemoveHandler Application.Idle, centralizar
                          If frmDono IsNot Nothing Then
                              caixa.Location = New Point(frmDono.Left + (frmDono.Width - caixa.Width) \ 2, frmDono.Top + (frmDono.Height - caixa.Height) \ 2)
                          End If
                      End Sub
        AddHandler Application.Idle, centralizar
        Try
            Return MessageBox.Show(owner, text, caption, buttons, icon)
        Finally
            RemoveHandler Application.Idle, centralizar
        End Try
    End Function

End Module
