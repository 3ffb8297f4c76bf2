<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRelatorioContatos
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRelatorioContatos))
        Me.rbOrdemDecrescente = New System.Windows.Forms.RadioButton()
        Me.gbOrdem = New System.Windows.Forms.GroupBox()
        Me.rbOrdemCrescente = New System.Windows.Forms.RadioButton()
        Me.gbOrdenarPor = New System.Windows.Forms.GroupBox()
        Me.rbOrdenarCodigo = New System.Windows.Forms.RadioButton()
        Me.rbOrdenarNomeCompleto = New System.Windows.Forms.RadioButton()
        Me.ToolStripEx1 = New FatTransmissão.NET.ToolStripEx()
        Me.btVisualizar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btFechar = New System.Windows.Forms.ToolStripButton()
        Me.gbOrdem.SuspendLayout()
        Me.gbOrdenarPor.SuspendLayout()
        Me.ToolStripEx1.SuspendLayout()
        Me.SuspendLayout()
        '
        'rbOrdemDecrescente
        '
        Me.rbOrdemDecrescente.AutoSize = True
        Me.rbOrdemDecrescente.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbOrdemDecrescente.Location = New System.Drawing.Point(111, 23)
        Me.rbOrdemDecrescente.Name = "rbOrdemDecrescente"
        Me.rbOrdemDecrescente.Size = New System.Drawing.Size(89, 19)
        Me.rbOrdemDecrescente.TabIndex = 1
        Me.rbOrdemDecrescente.Text = "Decrescente"
        Me.rbOrdemDecrescente.UseVisualStyleBackColor = True
        '
        'gbOrdem
        '
        Me.gbOrdem.Controls.Add(Me.rbOrdemDecrescente)
        Me.gbOrdem.Controls.Add(Me.rbOrdemCrescente)
        Me.gbOrdem.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbOrdem.Location = New System.Drawing.Point(12, 118)
        Me.gbOrdem.Name = "gbOrdem"
        Me.gbOrdem.Padding = New System.Windows.Forms.Padding(15, 3, 15, 7)
        Me.gbOrdem.Size = New System.Drawing.Size(243, 55)
        Me.gbOrdem.TabIndex = 1
        Me.gbOrdem.TabStop = False
        Me.gbOrdem.Text = "Ordem"
        '
        'rbOrdemCrescente
        '
        Me.rbOrdemCrescente.AutoSize = True
        Me.rbOrdemCrescente.Checked = True
        Me.rbOrdemCrescente.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbOrdemCrescente.Location = New System.Drawing.Point(18, 23)
        Me.rbOrdemCrescente.Name = "rbOrdemCrescente"
        Me.rbOrdemCrescente.Size = New System.Drawing.Size(77, 19)
        Me.rbOrdemCrescente.TabIndex = 0
        Me.rbOrdemCrescente.TabStop = True
        Me.rbOrdemCrescente.Text = "Crescente"
        Me.rbOrdemCrescente.UseVisualStyleBackColor = True
        '
        'gbOrdenarPor
        '
        Me.gbOrdenarPor.Controls.Add(Me.rbOrdenarCodigo)
        Me.gbOrdenarPor.Controls.Add(Me.rbOrdenarNomeCompleto)
        Me.gbOrdenarPor.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbOrdenarPor.Location = New System.Drawing.Point(12, 57)
        Me.gbOrdenarPor.Name = "gbOrdenarPor"
        Me.gbOrdenarPor.Padding = New System.Windows.Forms.Padding(15, 3, 15, 7)
        Me.gbOrdenarPor.Size = New System.Drawing.Size(243, 55)
        Me.gbOrdenarPor.TabIndex = 0
        Me.gbOrdenarPor.TabStop = False
        Me.gbOrdenarPor.Text = "Ordenar Listagem Por"
        '
        'rbOrdenarCodigo
        '
        Me.rbOrdenarCodigo.AutoSize = True
        Me.rbOrdenarCodigo.CausesValidation = False
        Me.rbOrdenarCodigo.Checked = True
        Me.rbOrdenarCodigo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbOrdenarCodigo.Location = New System.Drawing.Point(18, 23)
        Me.rbOrdenarCodigo.Name = "rbOrdenarCodigo"
        Me.rbOrdenarCodigo.Size = New System.Drawing.Size(64, 19)
        Me.rbOrdenarCodigo.TabIndex = 0
        Me.rbOrdenarCodigo.TabStop = True
        Me.rbOrdenarCodigo.Text = "Código"
        Me.rbOrdenarCodigo.UseVisualStyleBackColor = True
        '
        'rbOrdenarNomeCompleto
        '
        Me.rbOrdenarNomeCompleto.AutoSize = True
        Me.rbOrdenarNomeCompleto.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbOrdenarNomeCompleto.Location = New System.Drawing.Point(111, 23)
        Me.rbOrdenarNomeCompleto.Name = "rbOrdenarNomeCompleto"
        Me.rbOrdenarNomeCompleto.Size = New System.Drawing.Size(114, 19)
        Me.rbOrdenarNomeCompleto.TabIndex = 1
        Me.rbOrdenarNomeCompleto.Text = "Nome Completo"
        Me.rbOrdenarNomeCompleto.UseVisualStyleBackColor = True
        '
        'ToolStripEx1
        '
        Me.ToolStripEx1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStripEx1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btVisualizar, Me.ToolStripSeparator1, Me.btFechar})
        Me.ToolStripEx1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripEx1.Name = "ToolStripEx1"
        Me.ToolStripEx1.Size = New System.Drawing.Size(267, 54)
        Me.ToolStripEx1.TabIndex = 2
        Me.ToolStripEx1.Text = "ToolStripEx1"
        '
        'btVisualizar
        '
        Me.btVisualizar.Image = CType(resources.GetObject("btVisualizar.Image"), System.Drawing.Image)
        Me.btVisualizar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btVisualizar.Name = "btVisualizar"
        Me.btVisualizar.Size = New System.Drawing.Size(60, 51)
        Me.btVisualizar.Text = "Visualizar"
        Me.btVisualizar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 54)
        '
        'btFechar
        '
        Me.btFechar.Image = CType(resources.GetObject("btFechar.Image"), System.Drawing.Image)
        Me.btFechar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btFechar.Name = "btFechar"
        Me.btFechar.Size = New System.Drawing.Size(46, 51)
        Me.btFechar.Text = "Fechar"
        Me.btFechar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'frmRelatorioContatos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(267, 185)
        Me.Controls.Add(Me.ToolStripEx1)
        Me.Controls.Add(Me.gbOrdem)
        Me.Controls.Add(Me.gbOrdenarPor)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmRelatorioContatos"
        Me.Text = "Listagem de Contatos"
        Me.gbOrdem.ResumeLayout(False)
        Me.gbOrdem.PerformLayout()
        Me.gbOrdenarPor.ResumeLayout(False)
        Me.gbOrdenarPor.PerformLayout()
        Me.ToolStripEx1.ResumeLayout(False)
        Me.ToolStripEx1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rbOrdemDecrescente As System.Windows.Forms.RadioButton
    Friend WithEvents gbOrdem As System.Windows.Forms.GroupBox
    Friend WithEvents rbOrdemCrescente As System.Windows.Forms.RadioButton
    Friend WithEvents gbOrdenarPor As System.Windows.Forms.GroupBox
    Friend WithEvents rbOrdenarCodigo As System.Windows.Forms.RadioButton
    Friend WithEvents rbOrdenarNomeCompleto As System.Windows.Forms.RadioButton
    Friend WithEvents ToolStripEx1 As ToolStripEx
    Friend WithEvents btVisualizar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btFechar As System.Windows.Forms.ToolStripButton
End Class
