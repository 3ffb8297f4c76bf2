<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNFeImportarChavesAcesso
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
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

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNFeImportarChavesAcesso))
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.dtpCompetencia = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ProgressBarEx1 = New ProgressBarEx()
        Me.ToolStripEx1 = New ToolStripEx()
        Me.btImportar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btFechar = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkImportarSomenteAusentes = New System.Windows.Forms.CheckBox()
        Me.chkBuscaForcada = New System.Windows.Forms.CheckBox()
        Me.GroupBox3.SuspendLayout()
        CType(Me.ProgressBarEx1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStripEx1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.dtpCompetencia)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(12, 57)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(15, 3, 15, 7)
        Me.GroupBox3.Size = New System.Drawing.Size(164, 78)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Competência"
        '
        'dtpCompetencia
        '
        Me.dtpCompetencia.CustomFormat = "MM/yyyy"
        Me.dtpCompetencia.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpCompetencia.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpCompetencia.Location = New System.Drawing.Point(83, 22)
        Me.dtpCompetencia.Name = "dtpCompetencia"
        Me.dtpCompetencia.ShowUpDown = True
        Me.dtpCompetencia.Size = New System.Drawing.Size(63, 23)
        Me.dtpCompetencia.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(18, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Mês/Ano:"
        '
        'ProgressBarEx1
        '
        Me.ProgressBarEx1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBarEx1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ProgressBarEx1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ProgressBarEx1.Location = New System.Drawing.Point(12, 141)
        Me.ProgressBarEx1.Name = "ProgressBarEx1"
        Me.ProgressBarEx1.ShowReflection = False
        Me.ProgressBarEx1.Size = New System.Drawing.Size(560, 23)
        Me.ProgressBarEx1.TabIndex = 5
        Me.ProgressBarEx1.TabStop = False
        '
        'ToolStripEx1
        '
        Me.ToolStripEx1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStripEx1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btImportar, Me.ToolStripSeparator1, Me.btFechar})
        Me.ToolStripEx1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripEx1.Name = "ToolStripEx1"
        Me.ToolStripEx1.Size = New System.Drawing.Size(584, 54)
        Me.ToolStripEx1.TabIndex = 2
        Me.ToolStripEx1.Text = "ToolStripEx1"
        '
        'btImportar
        '
        Me.btImportar.Image = CType(resources.GetObject("btImportar.Image"), System.Drawing.Image)
        Me.btImportar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btImportar.Name = "btImportar"
        Me.btImportar.Size = New System.Drawing.Size(57, 51)
        Me.btImportar.Text = "Importar"
        Me.btImportar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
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
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.chkBuscaForcada)
        Me.GroupBox1.Controls.Add(Me.chkImportarSomenteAusentes)
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(182, 57)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(15, 3, 15, 7)
        Me.GroupBox1.Size = New System.Drawing.Size(390, 78)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Opções"
        '
        'chkImportarSomenteAusentes
        '
        Me.chkImportarSomenteAusentes.AutoSize = True
        Me.chkImportarSomenteAusentes.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkImportarSomenteAusentes.Location = New System.Drawing.Point(18, 24)
        Me.chkImportarSomenteAusentes.Name = "chkImportarSomenteAusentes"
        Me.chkImportarSomenteAusentes.Size = New System.Drawing.Size(267, 19)
        Me.chkImportarSomenteAusentes.TabIndex = 0
        Me.chkImportarSomenteAusentes.Text = "Importar somente Chaves de Acesso ausentes"
        Me.chkImportarSomenteAusentes.UseVisualStyleBackColor = True
        '
        'chkBuscaForcada
        '
        Me.chkBuscaForcada.AutoSize = True
        Me.chkBuscaForcada.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkBuscaForcada.Location = New System.Drawing.Point(18, 49)
        Me.chkBuscaForcada.Name = "chkBuscaForcada"
        Me.chkBuscaForcada.Size = New System.Drawing.Size(196, 19)
        Me.chkBuscaForcada.TabIndex = 1
        Me.chkBuscaForcada.Text = "Busca Forçada (Sistema Legado)"
        Me.chkBuscaForcada.UseVisualStyleBackColor = True
        '
        'frmNFeImportarChavesAcesso
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(584, 176)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ProgressBarEx1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.ToolStripEx1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmNFeImportarChavesAcesso"
        Me.Text = "Importar Chaves de Acesso"
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.ProgressBarEx1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStripEx1.ResumeLayout(False)
        Me.ToolStripEx1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStripEx1 As ToolStripEx
    Friend WithEvents btImportar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btFechar As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents dtpCompetencia As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ProgressBarEx1 As ProgressBarEx
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkImportarSomenteAusentes As System.Windows.Forms.CheckBox
    Friend WithEvents chkBuscaForcada As System.Windows.Forms.CheckBox
End Class
