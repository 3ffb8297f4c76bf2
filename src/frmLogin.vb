Public Class frmLogin
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtUsuario As New TextBox
    Friend WithEvents txtSenha As New TextBox

End Class
