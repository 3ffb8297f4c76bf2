<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMySqlBackUp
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMySqlBackUp))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.listTabelas = New System.Windows.Forms.CheckedListBox()
        Me.chkSelTodas = New System.Windows.Forms.CheckBox()
        Me.openDialog = New System.Windows.Forms.FolderBrowserDialog()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.rbBancoSistema = New System.Windows.Forms.RadioButton()
        Me.rbBancoEmpresa = New System.Windows.Forms.RadioButton()
        Me.chkSkipExtentedInsert = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.ToolStripEx1 = New FatTransmissão.NET.ToolStripEx()
        Me.btExecutar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btFechar = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.ToolStripEx1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.listTabelas)
        Me.GroupBox1.Controls.Add(Me.chkSelTodas)
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(12, 179)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(15, 3, 15, 7)
        Me.GroupBox1.Size = New System.Drawing.Size(336, 281)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Tabelas"
        '
        'listTabelas
        '
        Me.listTabelas.CheckOnClick = True
        Me.listTabelas.ColumnWidth = 148
        Me.listTabelas.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.listTabelas.FormattingEnabled = True
        Me.listTabelas.Location = New System.Drawing.Point(18, 22)
        Me.listTabelas.MultiColumn = True
        Me.listTabelas.Name = "listTabelas"
        Me.listTabelas.Size = New System.Drawing.Size(300, 220)
        Me.listTabelas.TabIndex = 0
        '
        'chkSelTodas
        '
        Me.chkSelTodas.AutoSize = True
        Me.chkSelTodas.Checked = True
        Me.chkSelTodas.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSelTodas.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSelTodas.Location = New System.Drawing.Point(18, 250)
        Me.chkSelTodas.Name = "chkSelTodas"
        Me.chkSelTodas.Size = New System.Drawing.Size(112, 19)
        Me.chkSelTodas.TabIndex = 1
        Me.chkSelTodas.Text = "Selecionar todas"
        Me.chkSelTodas.UseVisualStyleBackColor = True
        '
        'openDialog
        '
        Me.openDialog.Description = "Selecione a pasta onde o back-up será gravado:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rbBancoSistema)
        Me.GroupBox2.Controls.Add(Me.rbBancoEmpresa)
        Me.GroupBox2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(12, 57)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(15, 3, 15, 7)
        Me.GroupBox2.Size = New System.Drawing.Size(336, 55)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Banco de dados"
        '
        'rbBancoSistema
        '
        Me.rbBancoSistema.AutoSize = True
        Me.rbBancoSistema.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbBancoSistema.Location = New System.Drawing.Point(104, 23)
        Me.rbBancoSistema.Name = "rbBancoSistema"
        Me.rbBancoSistema.Size = New System.Drawing.Size(66, 19)
        Me.rbBancoSistema.TabIndex = 1
        Me.rbBancoSistema.Text = "Sistema"
        Me.rbBancoSistema.UseVisualStyleBackColor = True
        '
        'rbBancoEmpresa
        '
        Me.rbBancoEmpresa.AutoSize = True
        Me.rbBancoEmpresa.Checked = True
        Me.rbBancoEmpresa.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbBancoEmpresa.Location = New System.Drawing.Point(18, 23)
        Me.rbBancoEmpresa.Name = "rbBancoEmpresa"
        Me.rbBancoEmpresa.Size = New System.Drawing.Size(70, 19)
        Me.rbBancoEmpresa.TabIndex = 0
        Me.rbBancoEmpresa.TabStop = True
        Me.rbBancoEmpresa.Text = "Empresa"
        Me.rbBancoEmpresa.UseVisualStyleBackColor = True
        '
        'chkSkipExtentedInsert
        '
        Me.chkSkipExtentedInsert.AutoSize = True
        Me.chkSkipExtentedInsert.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSkipExtentedInsert.Location = New System.Drawing.Point(18, 24)
        Me.chkSkipExtentedInsert.Name = "chkSkipExtentedInsert"
        Me.chkSkipExtentedInsert.Size = New System.Drawing.Size(144, 19)
        Me.chkSkipExtentedInsert.TabIndex = 0
        Me.chkSkipExtentedInsert.Text = "--skip-extended-insert"
        Me.chkSkipExtentedInsert.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.chkSkipExtentedInsert)
        Me.GroupBox3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(12, 118)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(15, 3, 15, 7)
        Me.GroupBox3.Size = New System.Drawing.Size(336, 55)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Opções"
        '
        'ToolStripEx1
        '
        Me.ToolStripEx1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStripEx1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btExecutar, Me.ToolStripSeparator1, Me.btFechar})
        Me.ToolStripEx1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripEx1.Name = "ToolStripEx1"
        Me.ToolStripEx1.Size = New System.Drawing.Size(360, 54)
        Me.ToolStripEx1.TabIndex = 3
        Me.ToolStripEx1.Text = "ToolStripEx1"
        '
        'btExecutar
        '
        Me.btExecutar.Image = CType(resources.GetObject("btExecutar.Image"), System.Drawing.Image)
        Me.btExecutar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btExecutar.Name = "btExecutar"
        Me.btExecutar.Size = New System.Drawing.Size(55, 51)
        Me.btExecutar.Text = "Executar"
        Me.btExecutar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btExecutar.ToolTipText = "Executar Back-up (Ctrl+E)"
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
        Me.btFechar.ToolTipText = "Fechar (Esc)"
        '
        'frmMySqlBackUp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(360, 472)
        Me.Controls.Add(Me.ToolStripEx1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMySqlBackUp"
        ' True, como o Load o deixa sem a configuração sistema.forms.showInTaskbar: mudar o valor com a
        ' janela já criada recria a janela, e no Mono a janela recriada fica na tela depois de fechada.
        Me.ShowInTaskbar = True
        Me.Text = "Back-Up do Bando de Dados"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ToolStripEx1.ResumeLayout(False)
        Me.ToolStripEx1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents chkSelTodas As CheckBox
    Friend WithEvents listTabelas As CheckedListBox
    Friend WithEvents openDialog As FolderBrowserDialog
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents rbBancoSistema As RadioButton
    Friend WithEvents rbBancoEmpresa As RadioButton
    Friend WithEvents chkSkipExtentedInsert As CheckBox
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents ToolStripEx1 As ToolStripEx
    Friend WithEvents btExecutar As ToolStripButton
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents btFechar As ToolStripButton
End Class
