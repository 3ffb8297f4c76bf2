''' <summary>
''' O menu principal do sistema.
''' </summary>
Public Class MenuStripEx
    Inherits MenuStrip

End Class
