<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmComunicacaoInadimplencia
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmComunicacaoInadimplencia))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkListarParcelasNotificadas = New System.Windows.Forms.CheckBox()
        Me.txtDiasAtraso = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dtpCompetencia = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cbVencimento = New System.Windows.Forms.ComboBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.colFatura = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colCodigoOns = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colSigla = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colValor = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colVencimento = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colDiasAtraso = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colEmpresa = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colDatabase = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.btMarcarNenhum = New System.Windows.Forms.LinkLabel()
        Me.btMarcarTodos = New System.Windows.Forms.LinkLabel()
        Me.CheckedListBox1 = New System.Windows.Forms.CheckedListBox()
        Me.ToolStripEx1 = New FatTransmissão.NET.ToolStripEx()
        Me.btAnalisar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btEnviar = New System.Windows.Forms.ToolStripButton()
        Me.btCancelar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btFechar = New System.Windows.Forms.ToolStripButton()
        Me.gbRemetente = New System.Windows.Forms.GroupBox()
        Me.btCarregarComboContasEmail = New System.Windows.Forms.Button()
        Me.cbContasEmail = New System.Windows.Forms.ComboBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.ToolStripEx1.SuspendLayout()
        Me.gbRemetente.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkListarParcelasNotificadas)
        Me.GroupBox1.Controls.Add(Me.txtDiasAtraso)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.dtpCompetencia)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.cbVencimento)
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(12, 57)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(15, 3, 15, 7)
        Me.GroupBox1.Size = New System.Drawing.Size(366, 113)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Filtros"
        '
        'chkListarParcelasNotificadas
        '
        Me.chkListarParcelasNotificadas.AutoSize = True
        Me.chkListarParcelasNotificadas.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkListarParcelasNotificadas.Location = New System.Drawing.Point(175, 82)
        Me.chkListarParcelasNotificadas.Name = "chkListarParcelasNotificadas"
        Me.chkListarParcelasNotificadas.Size = New System.Drawing.Size(173, 19)
        Me.chkListarParcelasNotificadas.TabIndex = 5
        Me.chkListarParcelasNotificadas.Text = "Listar parcelas já notificadas"
        Me.chkListarParcelasNotificadas.UseVisualStyleBackColor = True
        '
        'txtDiasAtraso
        '
        Me.txtDiasAtraso.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDiasAtraso.Location = New System.Drawing.Point(109, 80)
        Me.txtDiasAtraso.Name = "txtDiasAtraso"
        Me.txtDiasAtraso.Size = New System.Drawing.Size(50, 23)
        Me.txtDiasAtraso.TabIndex = 3
        Me.txtDiasAtraso.Text = "1"
        Me.txtDiasAtraso.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(18, 83)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(85, 15)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Dias de Atraso:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(44, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 15)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Mês/Ano:"
        '
        'dtpCompetencia
        '
        Me.dtpCompetencia.CustomFormat = "MM/yyyy"
        Me.dtpCompetencia.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpCompetencia.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpCompetencia.Location = New System.Drawing.Point(109, 22)
        Me.dtpCompetencia.Name = "dtpCompetencia"
        Me.dtpCompetencia.ShowUpDown = True
        Me.dtpCompetencia.Size = New System.Drawing.Size(63, 23)
        Me.dtpCompetencia.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(30, 54)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(73, 15)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Vencimento:"
        '
        'cbVencimento
        '
        Me.cbVencimento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbVencimento.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbVencimento.FormattingEnabled = True
        Me.cbVencimento.Items.AddRange(New Object() {"Primeiro (Dia 15)", "Segundo (Dia 25)", "Terceiro (Dia 05)"})
        Me.cbVencimento.Location = New System.Drawing.Point(109, 51)
        Me.cbVencimento.Name = "cbVencimento"
        Me.cbVencimento.Size = New System.Drawing.Size(170, 23)
        Me.cbVencimento.TabIndex = 3
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.LinkLabel2)
        Me.GroupBox2.Controls.Add(Me.LinkLabel1)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.ListView1)
        Me.GroupBox2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(12, 237)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(15, 3, 15, 7)
        Me.GroupBox2.Size = New System.Drawing.Size(984, 512)
        Me.GroupBox2.TabIndex = 6
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Resultado da Análise"
        '
        'LinkLabel2
        '
        Me.LinkLabel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel2.Location = New System.Drawing.Point(115, 490)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(60, 15)
        Me.LinkLabel2.TabIndex = 3
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "Nenhuma"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel1.Location = New System.Drawing.Point(71, 490)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(38, 15)
        Me.LinkLabel1.TabIndex = 2
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Todas"
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(18, 490)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(47, 15)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Marcar:"
        '
        'ListView1
        '
        Me.ListView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView1.CheckBoxes = True
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colFatura, Me.colCodigoOns, Me.colSigla, Me.colValor, Me.colVencimento, Me.colDiasAtraso, Me.colEmpresa, Me.colDatabase})
        Me.ListView1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView1.FullRowSelect = True
        Me.ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New System.Drawing.Point(18, 22)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(948, 465)
        Me.ListView1.TabIndex = 0
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'colFatura
        '
        Me.colFatura.Text = "Fatura"
        '
        'colCodigoOns
        '
        Me.colCodigoOns.Text = "Código ONS"
        '
        'colSigla
        '
        Me.colSigla.Text = "Sigla"
        '
        'colValor
        '
        Me.colValor.Text = "Valor (R$)"
        Me.colValor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'colVencimento
        '
        Me.colVencimento.Text = "Data Vencimento"
        '
        'colDiasAtraso
        '
        Me.colDiasAtraso.Text = "Dias de Atraso"
        '
        'colEmpresa
        '
        Me.colEmpresa.Text = "Empresa"
        '
        'colDatabase
        '
        Me.colDatabase.Text = "Database"
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.btMarcarNenhum)
        Me.GroupBox3.Controls.Add(Me.btMarcarTodos)
        Me.GroupBox3.Controls.Add(Me.CheckedListBox1)
        Me.GroupBox3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(384, 57)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(15, 3, 15, 7)
        Me.GroupBox3.Size = New System.Drawing.Size(612, 113)
        Me.GroupBox3.TabIndex = 8
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Listar Parcelas das Empresas [ Marcar:                                    ]"
        '
        'btMarcarNenhum
        '
        Me.btMarcarNenhum.AutoSize = True
        Me.btMarcarNenhum.Location = New System.Drawing.Point(267, 0)
        Me.btMarcarNenhum.Name = "btMarcarNenhum"
        Me.btMarcarNenhum.Size = New System.Drawing.Size(55, 15)
        Me.btMarcarNenhum.TabIndex = 3
        Me.btMarcarNenhum.TabStop = True
        Me.btMarcarNenhum.Text = "Nenhum"
        '
        'btMarcarTodos
        '
        Me.btMarcarTodos.AutoSize = True
        Me.btMarcarTodos.Location = New System.Drawing.Point(224, 0)
        Me.btMarcarTodos.Name = "btMarcarTodos"
        Me.btMarcarTodos.Size = New System.Drawing.Size(39, 15)
        Me.btMarcarTodos.TabIndex = 1
        Me.btMarcarTodos.TabStop = True
        Me.btMarcarTodos.Text = "Todos"
        '
        'CheckedListBox1
        '
        Me.CheckedListBox1.CheckOnClick = True
        Me.CheckedListBox1.ColumnWidth = 170
        Me.CheckedListBox1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckedListBox1.FormattingEnabled = True
        Me.CheckedListBox1.Location = New System.Drawing.Point(18, 22)
        Me.CheckedListBox1.MultiColumn = True
        Me.CheckedListBox1.Name = "CheckedListBox1"
        Me.CheckedListBox1.Size = New System.Drawing.Size(576, 76)
        Me.CheckedListBox1.TabIndex = 0
        '
        'ToolStripEx1
        '
        Me.ToolStripEx1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStripEx1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btAnalisar, Me.ToolStripSeparator1, Me.btEnviar, Me.btCancelar, Me.ToolStripSeparator2, Me.btFechar})
        Me.ToolStripEx1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripEx1.Name = "ToolStripEx1"
        Me.ToolStripEx1.Size = New System.Drawing.Size(1008, 54)
        Me.ToolStripEx1.TabIndex = 5
        Me.ToolStripEx1.Text = "ToolStripEx1"
        '
        'btAnalisar
        '
        Me.btAnalisar.Image = CType(resources.GetObject("btAnalisar.Image"), System.Drawing.Image)
        Me.btAnalisar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btAnalisar.Name = "btAnalisar"
        Me.btAnalisar.Size = New System.Drawing.Size(53, 51)
        Me.btAnalisar.Text = "Analisar"
        Me.btAnalisar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 54)
        '
        'btEnviar
        '
        Me.btEnviar.Enabled = False
        Me.btEnviar.Image = CType(resources.GetObject("btEnviar.Image"), System.Drawing.Image)
        Me.btEnviar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btEnviar.Name = "btEnviar"
        Me.btEnviar.Size = New System.Drawing.Size(43, 51)
        Me.btEnviar.Text = "Enviar"
        Me.btEnviar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btCancelar
        '
        Me.btCancelar.Enabled = False
        Me.btCancelar.Image = CType(resources.GetObject("btCancelar.Image"), System.Drawing.Image)
        Me.btCancelar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btCancelar.Name = "btCancelar"
        Me.btCancelar.Size = New System.Drawing.Size(57, 51)
        Me.btCancelar.Text = "Cancelar"
        Me.btCancelar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btCancelar.ToolTipText = "Cancelar"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 54)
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
        'gbRemetente
        '
        Me.gbRemetente.Controls.Add(Me.btCarregarComboContasEmail)
        Me.gbRemetente.Controls.Add(Me.cbContasEmail)
        Me.gbRemetente.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbRemetente.Location = New System.Drawing.Point(12, 176)
        Me.gbRemetente.Name = "gbRemetente"
        Me.gbRemetente.Padding = New System.Windows.Forms.Padding(15, 3, 15, 7)
        Me.gbRemetente.Size = New System.Drawing.Size(984, 55)
        Me.gbRemetente.TabIndex = 9
        Me.gbRemetente.TabStop = False
        Me.gbRemetente.Text = "Remetente"
        '
        'btCarregarComboContasEmail
        '
        Me.btCarregarComboContasEmail.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btCarregarComboContasEmail.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btCarregarComboContasEmail.Image = CType(resources.GetObject("btCarregarComboContasEmail.Image"), System.Drawing.Image)
        Me.btCarregarComboContasEmail.Location = New System.Drawing.Point(942, 21)
        Me.btCarregarComboContasEmail.Name = "btCarregarComboContasEmail"
        Me.btCarregarComboContasEmail.Size = New System.Drawing.Size(24, 25)
        Me.btCarregarComboContasEmail.TabIndex = 1
        Me.btCarregarComboContasEmail.UseVisualStyleBackColor = True
        '
        'cbContasEmail
        '
        Me.cbContasEmail.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbContasEmail.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbContasEmail.DropDownWidth = 300
        Me.cbContasEmail.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbContasEmail.FormattingEnabled = True
        Me.cbContasEmail.Location = New System.Drawing.Point(18, 22)
        Me.cbContasEmail.Name = "cbContasEmail"
        Me.cbContasEmail.Size = New System.Drawing.Size(924, 23)
        Me.cbContasEmail.TabIndex = 0
        '
        'frmComunicacaoInadimplencia
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 761)
        Me.Controls.Add(Me.gbRemetente)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.ToolStripEx1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "frmComunicacaoInadimplencia"
        Me.Text = "Comunicação de Inadimplência"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ToolStripEx1.ResumeLayout(False)
        Me.ToolStripEx1.PerformLayout()
        Me.gbRemetente.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtDiasAtraso As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtpCompetencia As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cbVencimento As System.Windows.Forms.ComboBox
    Friend WithEvents ToolStripEx1 As FatTransmissão.NET.ToolStripEx
    Friend WithEvents btAnalisar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btCancelar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btFechar As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents colFatura As System.Windows.Forms.ColumnHeader
    Friend WithEvents colCodigoOns As System.Windows.Forms.ColumnHeader
    Friend WithEvents colSigla As System.Windows.Forms.ColumnHeader
    Friend WithEvents colVencimento As System.Windows.Forms.ColumnHeader
    Friend WithEvents colDiasAtraso As System.Windows.Forms.ColumnHeader
    Friend WithEvents colEmpresa As System.Windows.Forms.ColumnHeader
    Friend WithEvents colValor As System.Windows.Forms.ColumnHeader
    Friend WithEvents chkListarParcelasNotificadas As System.Windows.Forms.CheckBox
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents colDatabase As System.Windows.Forms.ColumnHeader
    Friend WithEvents btEnviar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckedListBox1 As System.Windows.Forms.CheckedListBox
    Friend WithEvents btMarcarNenhum As System.Windows.Forms.LinkLabel
    Friend WithEvents btMarcarTodos As System.Windows.Forms.LinkLabel
    Friend WithEvents gbRemetente As System.Windows.Forms.GroupBox
    Friend WithEvents btCarregarComboContasEmail As System.Windows.Forms.Button
    Friend WithEvents cbContasEmail As System.Windows.Forms.ComboBox
End Class
