Partial Class frmPrincipal
    Inherits System.Windows.Forms.Form

    Friend WithEvents MenuFerramentasConfiguracoesFaturasDadosPagamento As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFerramentasConfiguracoesFaturasDadosPagamentoAvc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFerramentasConfiguracoesFaturasDadosPagamentoCct As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFerramentasConfiguracoesFaturasDadosPagamentoCci As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFerramentasConfiguracoesFaturasDadosPagamentoJuros As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFerramentasConfiguracoesFaturasDadosPagamentoAvulsa As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AjustesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ParcelasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ProcessarArqDeRetornoExternoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
