''' <summary>
''' A caixa de texto com máscara das telas de cadastro; Text traz os literais da máscara.
''' </summary>
Public Class MaskedTextBoxEx
    Inherits MaskedTextBox

End Class
