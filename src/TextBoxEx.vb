''' <summary>
''' A caixa de texto das telas de cadastro.
''' </summary>
Public Class TextBoxEx
    Inherits TextBox

End Class
