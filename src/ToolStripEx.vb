''' <summary>
''' A barra de ferramentas das telas de cadastro.
''' </summary>
Public Class ToolStripEx
    Inherits ToolStrip

    Public Sub New()
        MyBase.New()
    End Sub

End Class
