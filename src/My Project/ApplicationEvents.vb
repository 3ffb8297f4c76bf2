Namespace My

    Partial Friend Class MyApplication

        ''' <summary>
        ''' Um erro sem tratamento numa mensagem de janela é mostrado ao usuário, e o sistema continua,
        ''' como no Windows. No Mono, sem este tratamento, o erro fecharia todas as janelas; e uma
        ''' janela que se descarta no próprio FormClosed ainda recebe mensagens depois do Dispose.
        ''' </summary>
        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            AddHandler System.Windows.Forms.Application.ThreadException, _
                Sub(s, ex)
                    If TypeOf ex.Exception IsNot ObjectDisposedException Then MsgBox(ex.Exception.Message, MsgBoxStyle.Critical, nomeSistema)
                End Sub
        End Sub

    End Class

End Namespace
