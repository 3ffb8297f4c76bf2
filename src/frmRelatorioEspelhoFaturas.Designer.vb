<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRelatorioEspelhoFaturas
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ToolStripEx1 = New FatTransmissão.NET.ToolStripEx()
        Me.btVisualizar = New System.Windows.Forms.ToolStripButton()
        Me.btFechar = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtCodigoCliente = New System.Windows.Forms.TextBox()
        Me.btPesqCliente = New System.Windows.Forms.Button()
        Me.txtNomeCliente = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.dtpCompetencia = New System.Windows.Forms.DateTimePicker()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.chkFaturasAvc = New System.Windows.Forms.CheckBox()
        Me.chkFaturasAvulsas = New System.Windows.Forms.CheckBox()
        Me.chkFaturasCct = New System.Windows.Forms.CheckBox()
        Me.chkFaturasCci = New System.Windows.Forms.CheckBox()
        Me.chkFaturasJuros = New System.Windows.Forms.CheckBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.rbOrdemCodigoOns = New System.Windows.Forms.RadioButton()
        Me.rbOrdemRazaoSocial = New System.Windows.Forms.RadioButton()
        Me.rbOrdemFatura = New System.Windows.Forms.RadioButton()
        Me.chkOrdemCrescente = New System.Windows.Forms.CheckBox()
        Me.ToolStripEx1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStripEx1
        '
        Me.ToolStripEx1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btVisualizar, Me.btFechar})
        Me.ToolStripEx1.Name = "ToolStripEx1"
        Me.ToolStripEx1.Text = "ToolStripEx1"
        Me.btVisualizar.Name = "btVisualizar"
        Me.btVisualizar.Text = "&Visualizar"
        Me.btVisualizar.ToolTipText = "Visualizar (Ctrl+P)"
        Me.btFechar.Name = "btFechar"
        Me.btFechar.Text = "&Fechar"
        Me.btFechar.ToolTipText = "Fechar (Esc)"
        '
        'GroupBox1: cliente
        '
        Me.GroupBox1.Controls.Add(Me.txtCodigoCliente)
        Me.GroupBox1.Controls.Add(Me.btPesqCliente)
        Me.GroupBox1.Controls.Add(Me.txtNomeCliente)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 32)
        Me.GroupBox1.Size = New System.Drawing.Size(460, 50)
        Me.GroupBox1.Text = "Cliente (todos, se em branco)"
        Me.txtCodigoCliente.Location = New System.Drawing.Point(10, 20)
        Me.txtCodigoCliente.Size = New System.Drawing.Size(70, 20)
        Me.txtCodigoCliente.Name = "txtCodigoCliente"
        Me.btPesqCliente.Location = New System.Drawing.Point(84, 19)
        Me.btPesqCliente.Size = New System.Drawing.Size(26, 22)
        Me.btPesqCliente.Text = "..."
        Me.btPesqCliente.Name = "btPesqCliente"
        Me.txtNomeCliente.Location = New System.Drawing.Point(114, 20)
        Me.txtNomeCliente.Size = New System.Drawing.Size(336, 20)
        Me.txtNomeCliente.ReadOnly = True
        Me.txtNomeCliente.TabStop = False
        Me.txtNomeCliente.Name = "txtNomeCliente"
        '
        'GroupBox2: competência
        '
        Me.GroupBox2.Controls.Add(Me.dtpCompetencia)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 88)
        Me.GroupBox2.Size = New System.Drawing.Size(140, 50)
        Me.GroupBox2.Text = "Competência"
        Me.dtpCompetencia.CustomFormat = "MM/yyyy"
        Me.dtpCompetencia.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpCompetencia.ShowUpDown = True
        Me.dtpCompetencia.Location = New System.Drawing.Point(10, 20)
        Me.dtpCompetencia.Size = New System.Drawing.Size(120, 20)
        Me.dtpCompetencia.Name = "dtpCompetencia"
        '
        'GroupBox3: tipos de fatura
        '
        Me.GroupBox3.Controls.AddRange(New System.Windows.Forms.Control() {Me.chkFaturasAvc, Me.chkFaturasAvulsas, Me.chkFaturasCct, Me.chkFaturasCci, Me.chkFaturasJuros})
        Me.GroupBox3.Location = New System.Drawing.Point(158, 88)
        Me.GroupBox3.Size = New System.Drawing.Size(314, 50)
        Me.GroupBox3.Text = "Tipos de fatura (todos, se nenhum)"
        Me.chkFaturasAvc.Text = "AVC"
        Me.chkFaturasAvc.Location = New System.Drawing.Point(10, 20)
        Me.chkFaturasAvulsas.Text = "Avulsas"
        Me.chkFaturasAvulsas.Location = New System.Drawing.Point(65, 20)
        Me.chkFaturasCct.Text = "CCT"
        Me.chkFaturasCct.Location = New System.Drawing.Point(135, 20)
        Me.chkFaturasCci.Text = "CCI"
        Me.chkFaturasCci.Location = New System.Drawing.Point(190, 20)
        Me.chkFaturasJuros.Text = "Juros"
        Me.chkFaturasJuros.Location = New System.Drawing.Point(245, 20)
        For Each chk As System.Windows.Forms.CheckBox In Me.GroupBox3.Controls
            chk.AutoSize = True
            chk.Checked = True
        Next
        '
        'GroupBox4: ordenação
        '
        Me.GroupBox4.Controls.AddRange(New System.Windows.Forms.Control() {Me.rbOrdemCodigoOns, Me.rbOrdemRazaoSocial, Me.rbOrdemFatura, Me.chkOrdemCrescente})
        Me.GroupBox4.Location = New System.Drawing.Point(12, 144)
        Me.GroupBox4.Size = New System.Drawing.Size(460, 50)
        Me.GroupBox4.Text = "Ordenar por"
        Me.rbOrdemCodigoOns.Text = "Código ONS"
        Me.rbOrdemCodigoOns.Checked = True
        Me.rbOrdemCodigoOns.AutoSize = True
        Me.rbOrdemCodigoOns.Location = New System.Drawing.Point(10, 20)
        Me.rbOrdemRazaoSocial.Text = "Razão Social"
        Me.rbOrdemRazaoSocial.AutoSize = True
        Me.rbOrdemRazaoSocial.Location = New System.Drawing.Point(110, 20)
        Me.rbOrdemFatura.Text = "Fatura"
        Me.rbOrdemFatura.AutoSize = True
        Me.rbOrdemFatura.Location = New System.Drawing.Point(215, 20)
        Me.chkOrdemCrescente.Text = "Ordem crescente"
        Me.chkOrdemCrescente.Checked = True
        Me.chkOrdemCrescente.AutoSize = True
        Me.chkOrdemCrescente.Location = New System.Drawing.Point(320, 20)
        '
        'frmRelatorioEspelhoFaturas
        '
        Me.ClientSize = New System.Drawing.Size(484, 206)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.GroupBox1, Me.GroupBox2, Me.GroupBox3, Me.GroupBox4, Me.ToolStripEx1})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmRelatorioEspelhoFaturas"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Espelho das Faturas Emitidas"
        Me.ToolStripEx1.ResumeLayout(False)
        Me.ToolStripEx1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents ToolStripEx1 As FatTransmissão.NET.ToolStripEx
    Friend WithEvents btVisualizar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btFechar As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtCodigoCliente As System.Windows.Forms.TextBox
    Friend WithEvents btPesqCliente As System.Windows.Forms.Button
    Friend WithEvents txtNomeCliente As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents dtpCompetencia As System.Windows.Forms.DateTimePicker
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents chkFaturasAvc As System.Windows.Forms.CheckBox
    Friend WithEvents chkFaturasAvulsas As System.Windows.Forms.CheckBox
    Friend WithEvents chkFaturasCct As System.Windows.Forms.CheckBox
    Friend WithEvents chkFaturasCci As System.Windows.Forms.CheckBox
    Friend WithEvents chkFaturasJuros As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents rbOrdemCodigoOns As System.Windows.Forms.RadioButton
    Friend WithEvents rbOrdemRazaoSocial As System.Windows.Forms.RadioButton
    Friend WithEvents rbOrdemFatura As System.Windows.Forms.RadioButton
    Friend WithEvents chkOrdemCrescente As System.Windows.Forms.CheckBox
End Class
