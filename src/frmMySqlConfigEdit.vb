Public Class frmMySqlConfigEdit
    Inherits System.Windows.Forms.Form

    Public keyValue As String = ""
    Public inserindo As Boolean = True
    Public nomeAnterior As String = ""

End Class
