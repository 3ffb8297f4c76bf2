''' <summary>
''' Janela de visualização dos relatórios: exibe o relatório recebido em cryRpt.
''' </summary>
Public Class frmRelatorio
    Inherits System.Windows.Forms.Form

    Public cryRpt As CrystalDecisions.CrystalReports.Engine.ReportDocument
    Friend WithEvents crvRelatorio As New CrystalDecisions.Windows.Forms.CrystalReportViewer With {.Dock = DockStyle.Fill}

    Public Sub New()
        Me.ClientSize = New Size(800, 600)
        Me.WindowState = FormWindowState.Maximized
        Me.Controls.Add(crvRelatorio)
    End Sub

    Private Sub frmRelatorio_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        crvRelatorio.ReportSource = cryRpt
    End Sub

End Class
