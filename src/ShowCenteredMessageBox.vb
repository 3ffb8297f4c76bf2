''' <summary>
''' Caixa de mensagem centralizada sobre o formulário que a chamou.
''' </summary>
Public Module ShowCenteredMessageBox

    Public Function ShowMsgBox(ByVal owner As IWin32Window, ByVal text As String, ByVal caption As String, _
                               ByVal buttons As MessageBoxButtons, ByVal icon As MessageBoxIcon) As DialogResult
        Return MessageBox.Show(owner, text, caption, buttons, icon)
    End Function

End Module
