<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmIntegracaoContabilidadeRmEstorno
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmIntegracaoContabilidadeRmEstorno))
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.txtCodigoConcessao = New System.Windows.Forms.TextBox()
        Me.cbContratoConcessao = New System.Windows.Forms.ComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rbArrecadacao = New System.Windows.Forms.RadioButton()
        Me.rbFaturamento = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.dtFinal = New System.Windows.Forms.DateTimePicker()
        Me.lblAteh = New System.Windows.Forms.Label()
        Me.dtpCompetencia = New System.Windows.Forms.DateTimePicker()
        Me.dtInicial = New System.Windows.Forms.DateTimePicker()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtValorTotal = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.llMarcarNenhum = New System.Windows.Forms.LinkLabel()
        Me.llMarcarTodos = New System.Windows.Forms.LinkLabel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.listLanctos = New System.Windows.Forms.ListView()
        Me.colCodCliente = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colNomeCliente = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colCodFatura = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colParcela = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colSubParcela = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colValor = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colDtPagto = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colTipoFatura = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.pBar = New System.Windows.Forms.ProgressBar()
        Me.tsMenuPrincipal = New FatTransmissão.NET.ToolStripEx()
        Me.btAnalisar = New System.Windows.Forms.ToolStripButton()
        Me.btEstornar = New System.Windows.Forms.ToolStripButton()
        Me.separador2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btFechar = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.tsMenuPrincipal.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.txtCodigoConcessao)
        Me.GroupBox5.Controls.Add(Me.cbContratoConcessao)
        Me.GroupBox5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.Location = New System.Drawing.Point(12, 57)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Padding = New System.Windows.Forms.Padding(15, 3, 15, 7)
        Me.GroupBox5.Size = New System.Drawing.Size(149, 55)
        Me.GroupBox5.TabIndex = 5
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Concessão"
        '
        'txtCodigoConcessao
        '
        Me.txtCodigoConcessao.Enabled = False
        Me.txtCodigoConcessao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigoConcessao.Location = New System.Drawing.Point(49, 32)
        Me.txtCodigoConcessao.Name = "txtCodigoConcessao"
        Me.txtCodigoConcessao.Size = New System.Drawing.Size(100, 23)
        Me.txtCodigoConcessao.TabIndex = 1
        Me.txtCodigoConcessao.Visible = False
        '
        'cbContratoConcessao
        '
        Me.cbContratoConcessao.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbContratoConcessao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbContratoConcessao.FormattingEnabled = True
        Me.cbContratoConcessao.Location = New System.Drawing.Point(18, 22)
        Me.cbContratoConcessao.Name = "cbContratoConcessao"
        Me.cbContratoConcessao.Size = New System.Drawing.Size(113, 23)
        Me.cbContratoConcessao.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbArrecadacao)
        Me.GroupBox1.Controls.Add(Me.rbFaturamento)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(167, 57)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(15, 3, 15, 7)
        Me.GroupBox1.Size = New System.Drawing.Size(290, 55)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Parâmetros"
        '
        'rbArrecadacao
        '
        Me.rbArrecadacao.AutoSize = True
        Me.rbArrecadacao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbArrecadacao.Location = New System.Drawing.Point(177, 23)
        Me.rbArrecadacao.Name = "rbArrecadacao"
        Me.rbArrecadacao.Size = New System.Drawing.Size(95, 19)
        Me.rbArrecadacao.TabIndex = 2
        Me.rbArrecadacao.TabStop = True
        Me.rbArrecadacao.Text = "Recebimento"
        Me.rbArrecadacao.UseVisualStyleBackColor = True
        '
        'rbFaturamento
        '
        Me.rbFaturamento.AutoSize = True
        Me.rbFaturamento.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbFaturamento.Location = New System.Drawing.Point(68, 23)
        Me.rbFaturamento.Name = "rbFaturamento"
        Me.rbFaturamento.Size = New System.Drawing.Size(93, 19)
        Me.rbFaturamento.TabIndex = 1
        Me.rbFaturamento.TabStop = True
        Me.rbFaturamento.Text = "Faturamento"
        Me.rbFaturamento.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(18, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(34, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Tipo:"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.dtFinal)
        Me.GroupBox4.Controls.Add(Me.lblAteh)
        Me.GroupBox4.Controls.Add(Me.dtpCompetencia)
        Me.GroupBox4.Controls.Add(Me.dtInicial)
        Me.GroupBox4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(463, 57)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(15, 3, 15, 7)
        Me.GroupBox4.Size = New System.Drawing.Size(281, 55)
        Me.GroupBox4.TabIndex = 1
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Período"
        '
        'dtFinal
        '
        Me.dtFinal.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtFinal.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtFinal.Location = New System.Drawing.Point(168, 22)
        Me.dtFinal.Name = "dtFinal"
        Me.dtFinal.Size = New System.Drawing.Size(95, 23)
        Me.dtFinal.TabIndex = 3
        Me.dtFinal.Visible = False
        '
        'lblAteh
        '
        Me.lblAteh.AutoSize = True
        Me.lblAteh.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAteh.Location = New System.Drawing.Point(129, 25)
        Me.lblAteh.Name = "lblAteh"
        Me.lblAteh.Size = New System.Drawing.Size(23, 15)
        Me.lblAteh.TabIndex = 2
        Me.lblAteh.Text = "até"
        Me.lblAteh.Visible = False
        '
        'dtpCompetencia
        '
        Me.dtpCompetencia.CustomFormat = "MM/yyyy"
        Me.dtpCompetencia.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpCompetencia.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpCompetencia.Location = New System.Drawing.Point(18, 22)
        Me.dtpCompetencia.Name = "dtpCompetencia"
        Me.dtpCompetencia.ShowUpDown = True
        Me.dtpCompetencia.Size = New System.Drawing.Size(63, 23)
        Me.dtpCompetencia.TabIndex = 0
        '
        'dtInicial
        '
        Me.dtInicial.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtInicial.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtInicial.Location = New System.Drawing.Point(18, 22)
        Me.dtInicial.Name = "dtInicial"
        Me.dtInicial.Size = New System.Drawing.Size(95, 23)
        Me.dtInicial.TabIndex = 1
        Me.dtInicial.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtValorTotal)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.llMarcarNenhum)
        Me.GroupBox2.Controls.Add(Me.llMarcarTodos)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.listLanctos)
        Me.GroupBox2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(12, 118)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(15, 3, 15, 7)
        Me.GroupBox2.Size = New System.Drawing.Size(732, 279)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Lançamentos"
        '
        'txtValorTotal
        '
        Me.txtValorTotal.BackColor = System.Drawing.Color.White
        Me.txtValorTotal.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorTotal.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtValorTotal.Location = New System.Drawing.Point(589, 246)
        Me.txtValorTotal.Name = "txtValorTotal"
        Me.txtValorTotal.ReadOnly = True
        Me.txtValorTotal.Size = New System.Drawing.Size(125, 23)
        Me.txtValorTotal.TabIndex = 5
        Me.txtValorTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(519, 249)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 15)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Total (R$):"
        '
        'llMarcarNenhum
        '
        Me.llMarcarNenhum.AutoSize = True
        Me.llMarcarNenhum.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.llMarcarNenhum.Location = New System.Drawing.Point(117, 249)
        Me.llMarcarNenhum.Name = "llMarcarNenhum"
        Me.llMarcarNenhum.Size = New System.Drawing.Size(54, 15)
        Me.llMarcarNenhum.TabIndex = 3
        Me.llMarcarNenhum.TabStop = True
        Me.llMarcarNenhum.Text = "Nenhum"
        '
        'llMarcarTodos
        '
        Me.llMarcarTodos.AutoSize = True
        Me.llMarcarTodos.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.llMarcarTodos.Location = New System.Drawing.Point(71, 249)
        Me.llMarcarTodos.Name = "llMarcarTodos"
        Me.llMarcarTodos.Size = New System.Drawing.Size(40, 15)
        Me.llMarcarTodos.TabIndex = 2
        Me.llMarcarTodos.TabStop = True
        Me.llMarcarTodos.Text = "Todos"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(18, 249)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(47, 15)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Marcar:"
        '
        'listLanctos
        '
        Me.listLanctos.CheckBoxes = True
        Me.listLanctos.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colCodCliente, Me.colNomeCliente, Me.colCodFatura, Me.colParcela, Me.colSubParcela, Me.colValor, Me.colDtPagto, Me.colTipoFatura})
        Me.listLanctos.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.listLanctos.FullRowSelect = True
        Me.listLanctos.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.listLanctos.HideSelection = False
        Me.listLanctos.Location = New System.Drawing.Point(18, 22)
        Me.listLanctos.MultiSelect = False
        Me.listLanctos.Name = "listLanctos"
        Me.listLanctos.Size = New System.Drawing.Size(696, 218)
        Me.listLanctos.TabIndex = 0
        Me.listLanctos.UseCompatibleStateImageBehavior = False
        Me.listLanctos.View = System.Windows.Forms.View.Details
        '
        'colCodCliente
        '
        Me.colCodCliente.Text = "Código"
        '
        'colNomeCliente
        '
        Me.colNomeCliente.Text = "Cliente"
        Me.colNomeCliente.Width = 190
        '
        'colCodFatura
        '
        Me.colCodFatura.Text = "Fatura"
        Me.colCodFatura.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.colCodFatura.Width = 50
        '
        'colParcela
        '
        Me.colParcela.Text = "Parcela"
        Me.colParcela.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.colParcela.Width = 55
        '
        'colSubParcela
        '
        Me.colSubParcela.Text = "Sub-Parcela"
        Me.colSubParcela.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.colSubParcela.Width = 80
        '
        'colValor
        '
        Me.colValor.Text = "Valor (R$)"
        Me.colValor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.colValor.Width = 100
        '
        'colDtPagto
        '
        Me.colDtPagto.Text = "Pagamento"
        Me.colDtPagto.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.colDtPagto.Width = 80
        '
        'colTipoFatura
        '
        Me.colTipoFatura.Text = "Tipo"
        '
        'pBar
        '
        Me.pBar.Location = New System.Drawing.Point(12, 403)
        Me.pBar.Name = "pBar"
        Me.pBar.Size = New System.Drawing.Size(732, 23)
        Me.pBar.Step = 1
        Me.pBar.TabIndex = 3
        Me.pBar.Visible = False
        '
        'tsMenuPrincipal
        '
        Me.tsMenuPrincipal.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.tsMenuPrincipal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btAnalisar, Me.btEstornar, Me.separador2, Me.btFechar})
        Me.tsMenuPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.tsMenuPrincipal.Name = "tsMenuPrincipal"
        Me.tsMenuPrincipal.Size = New System.Drawing.Size(756, 54)
        Me.tsMenuPrincipal.TabIndex = 4
        Me.tsMenuPrincipal.Text = "ToolStrip1"
        '
        'btAnalisar
        '
        Me.btAnalisar.Image = CType(resources.GetObject("btAnalisar.Image"), System.Drawing.Image)
        Me.btAnalisar.ImageTransparentColor = System.Drawing.Color.Silver
        Me.btAnalisar.Name = "btAnalisar"
        Me.btAnalisar.Size = New System.Drawing.Size(53, 51)
        Me.btAnalisar.Text = "Analisar"
        Me.btAnalisar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btAnalisar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btEstornar
        '
        Me.btEstornar.Image = CType(resources.GetObject("btEstornar.Image"), System.Drawing.Image)
        Me.btEstornar.ImageTransparentColor = System.Drawing.Color.Silver
        Me.btEstornar.Name = "btEstornar"
        Me.btEstornar.Size = New System.Drawing.Size(54, 51)
        Me.btEstornar.Text = "Estornar"
        Me.btEstornar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btEstornar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'separador2
        '
        Me.separador2.Name = "separador2"
        Me.separador2.Size = New System.Drawing.Size(6, 54)
        '
        'btFechar
        '
        Me.btFechar.Image = CType(resources.GetObject("btFechar.Image"), System.Drawing.Image)
        Me.btFechar.ImageTransparentColor = System.Drawing.Color.Silver
        Me.btFechar.Name = "btFechar"
        Me.btFechar.Size = New System.Drawing.Size(46, 51)
        Me.btFechar.Text = "Fechar"
        Me.btFechar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btFechar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'frmIntegracaoContabilidadeRmEstorno
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(756, 438)
        Me.Controls.Add(Me.pBar)
        Me.Controls.Add(Me.tsMenuPrincipal)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox5)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmIntegracaoContabilidadeRmEstorno"
        Me.Text = "Contabilização RM (Estorno)"
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.tsMenuPrincipal.ResumeLayout(False)
        Me.tsMenuPrincipal.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents txtCodigoConcessao As System.Windows.Forms.TextBox
    Friend WithEvents cbContratoConcessao As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbArrecadacao As System.Windows.Forms.RadioButton
    Friend WithEvents rbFaturamento As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents dtFinal As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblAteh As System.Windows.Forms.Label
    Friend WithEvents dtpCompetencia As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtInicial As System.Windows.Forms.DateTimePicker
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents pBar As System.Windows.Forms.ProgressBar
    Friend WithEvents listLanctos As System.Windows.Forms.ListView
    Friend WithEvents colCodCliente As System.Windows.Forms.ColumnHeader
    Friend WithEvents colNomeCliente As System.Windows.Forms.ColumnHeader
    Friend WithEvents colCodFatura As System.Windows.Forms.ColumnHeader
    Friend WithEvents colParcela As System.Windows.Forms.ColumnHeader
    Friend WithEvents colSubParcela As System.Windows.Forms.ColumnHeader
    Friend WithEvents colValor As System.Windows.Forms.ColumnHeader
    Friend WithEvents colDtPagto As System.Windows.Forms.ColumnHeader
    Friend WithEvents colTipoFatura As System.Windows.Forms.ColumnHeader
    Friend WithEvents tsMenuPrincipal As FatTransmissão.NET.ToolStripEx
    Friend WithEvents btAnalisar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btEstornar As System.Windows.Forms.ToolStripButton
    Friend WithEvents separador2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btFechar As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtValorTotal As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents llMarcarNenhum As System.Windows.Forms.LinkLabel
    Friend WithEvents llMarcarTodos As System.Windows.Forms.LinkLabel
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
