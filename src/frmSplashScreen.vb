Public Class frmSplashScreen
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Sobre o Fat-T"
    End Sub

End Class
