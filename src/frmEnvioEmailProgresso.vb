''' <summary>
''' Shows a timestamped progress log in a list box, placed along the right edge of the screen's
''' working area on load. Callers add entries with AddLog and reset with ClearLog; double-clicking a
''' single entry shows its text in a message box.
''' </summary>
Public Class frmEnvioEmailProgresso

    Sub AddLog(ByVal pMensagem As String, ByVal pNovaLinhaAntes As Boolean, ByVal pNovaLinhaDepois As Boolean)

        If pNovaLinhaAntes Then
            ListBox1.Items.Add("")
        End If

        ListBox1.Items.Add("[" & Format(Now, "HH:mm:ss") & "] " & pMensagem)

        If pNovaLinhaDepois Then
            ListBox1.Items.Add("")
        End If

        ' Selecting the last item scrolls the list so the newest entry, or the trailing blank,
        ' stays visible.
        ListBox1.SelectedIndex = ListBox1.Items.Count - 1

    End Sub

    Sub ClearLog()
        ListBox1.Items.Clear()
    End Sub

    Private Sub frmEnvioEmailProgresso_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ShowInTaskbar = CBool(GetConfig("sistema.forms.showInTaskbar", True, False, 0))
        BringToFront()
        Top = 10
        ' For example, a working width of 1920 and form width of 300 give Left 1610.
        Left = My.Computer.Screen.WorkingArea.Width - Width - 10
        Height = My.Computer.Screen.WorkingArea.Height - 20
    End Sub

    Private Sub ListBox1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.DoubleClick
        If ListBox1.SelectedItems.Count = 1 Then
            MsgBox(ListBox1.SelectedItem, vbInformation)
        End If
    End Sub

End Class
