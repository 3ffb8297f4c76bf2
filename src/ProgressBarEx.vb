''' <summary>
''' A barra de progresso das telas de processamento: avança de um em um a cada PerformStep.
''' </summary>
Public Class ProgressBarEx
    Inherits ProgressBar
    Implements System.ComponentModel.ISupportInitialize

    Public Property ShowReflection As Boolean
    Public Property BorderStyle As BorderStyle = BorderStyle.FixedSingle

    Public Sub New()
        Me.Step = 1
    End Sub

    Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
    End Sub

End Class
