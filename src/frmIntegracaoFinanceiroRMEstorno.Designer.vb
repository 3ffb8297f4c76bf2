<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmIntegracaoFinanceiroRmEstorno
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmIntegracaoFinanceiroRmEstorno))
        Me.colCodFatura = New System.Windows.Forms.ColumnHeader()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.txtCodigoConcessao = New System.Windows.Forms.TextBox()
        Me.cbContratoConcessao = New System.Windows.Forms.ComboBox()
        Me.colNomeCliente = New System.Windows.Forms.ColumnHeader()
        Me.colParcela = New System.Windows.Forms.ColumnHeader()
        Me.txtValorTotal = New System.Windows.Forms.TextBox()
        Me.colSubParcela = New System.Windows.Forms.ColumnHeader()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.llMarcarNenhum = New System.Windows.Forms.LinkLabel()
        Me.colValor = New System.Windows.Forms.ColumnHeader()
        Me.colDtPagto = New System.Windows.Forms.ColumnHeader()
        Me.btEstornar = New System.Windows.Forms.ToolStripButton()
        Me.separador2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btAnalisar = New System.Windows.Forms.ToolStripButton()
        Me.tsMenuPrincipal = New FatTransmissão.NET.ToolStripEx()
        Me.btFechar = New System.Windows.Forms.ToolStripButton()
        Me.colTipoFatura = New System.Windows.Forms.ColumnHeader()
        Me.colCodCliente = New System.Windows.Forms.ColumnHeader()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.dtFinal = New System.Windows.Forms.DateTimePicker()
        Me.lblAteh = New System.Windows.Forms.Label()
        Me.dtpCompetencia = New System.Windows.Forms.DateTimePicker()
        Me.dtInicial = New System.Windows.Forms.DateTimePicker()
        Me.rbFaturamento = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.rbArrecadacao = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.llMarcarTodos = New System.Windows.Forms.LinkLabel()
        Me.listLanctos = New System.Windows.Forms.ListView()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.pBar = New FatTransmissão.NET.ProgressBarEx()
        Me.GroupBox5.SuspendLayout
        Me.tsMenuPrincipal.SuspendLayout
        Me.GroupBox4.SuspendLayout
        Me.GroupBox1.SuspendLayout
        Me.GroupBox2.SuspendLayout
        CType(Me.pBar,System.ComponentModel.ISupportInitialize).BeginInit
        Me.SuspendLayout
        '
        'colCodFatura
        '
        Me.colCodFatura.Text = "Fatura"
        Me.colCodFatura.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.colCodFatura.Width = 50
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.txtCodigoConcessao)
        Me.GroupBox5.Controls.Add(Me.cbContratoConcessao)
        Me.GroupBox5.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.GroupBox5.Location = New System.Drawing.Point(12, 57)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Padding = New System.Windows.Forms.Padding(15, 3, 15, 7)
        Me.GroupBox5.Size = New System.Drawing.Size(149, 55)
        Me.GroupBox5.TabIndex = 0
        Me.GroupBox5.TabStop = false
        Me.GroupBox5.Text = "Concessão"
        '
        'txtCodigoConcessao
        '
        Me.txtCodigoConcessao.Enabled = false
        Me.txtCodigoConcessao.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtCodigoConcessao.Location = New System.Drawing.Point(49, 32)
        Me.txtCodigoConcessao.Name = "txtCodigoConcessao"
        Me.txtCodigoConcessao.Size = New System.Drawing.Size(100, 23)
        Me.txtCodigoConcessao.TabIndex = 1
        Me.txtCodigoConcessao.Visible = false
        '
        'cbContratoConcessao
        '
        Me.cbContratoConcessao.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbContratoConcessao.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cbContratoConcessao.FormattingEnabled = true
        Me.cbContratoConcessao.Location = New System.Drawing.Point(18, 22)
        Me.cbContratoConcessao.Name = "cbContratoConcessao"
        Me.cbContratoConcessao.Size = New System.Drawing.Size(113, 23)
        Me.cbContratoConcessao.TabIndex = 0
        '
        'colNomeCliente
        '
        Me.colNomeCliente.Text = "Cliente"
        Me.colNomeCliente.Width = 190
        '
        'colParcela
        '
        Me.colParcela.Text = "Parcela"
        Me.colParcela.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.colParcela.Width = 55
        '
        'txtValorTotal
        '
        Me.txtValorTotal.BackColor = System.Drawing.Color.White
        Me.txtValorTotal.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtValorTotal.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtValorTotal.Location = New System.Drawing.Point(589, 246)
        Me.txtValorTotal.Name = "txtValorTotal"
        Me.txtValorTotal.ReadOnly = true
        Me.txtValorTotal.Size = New System.Drawing.Size(125, 23)
        Me.txtValorTotal.TabIndex = 5
        Me.txtValorTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'colSubParcela
        '
        Me.colSubParcela.Text = "Sub-Parcela"
        Me.colSubParcela.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.colSubParcela.Width = 80
        '
        'Label2
        '
        Me.Label2.AutoSize = true
        Me.Label2.Location = New System.Drawing.Point(519, 249)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 15)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Total (R$):"
        '
        'llMarcarNenhum
        '
        Me.llMarcarNenhum.AutoSize = true
        Me.llMarcarNenhum.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.llMarcarNenhum.Location = New System.Drawing.Point(117, 249)
        Me.llMarcarNenhum.Name = "llMarcarNenhum"
        Me.llMarcarNenhum.Size = New System.Drawing.Size(54, 15)
        Me.llMarcarNenhum.TabIndex = 3
        Me.llMarcarNenhum.TabStop = true
        Me.llMarcarNenhum.Text = "Nenhum"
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
        'btEstornar
        '
        Me.btEstornar.Image = CType(resources.GetObject("btEstornar.Image"),System.Drawing.Image)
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
        'btAnalisar
        '
        Me.btAnalisar.Image = CType(resources.GetObject("btAnalisar.Image"),System.Drawing.Image)
        Me.btAnalisar.ImageTransparentColor = System.Drawing.Color.Silver
        Me.btAnalisar.Name = "btAnalisar"
        Me.btAnalisar.Size = New System.Drawing.Size(53, 51)
        Me.btAnalisar.Text = "Analisar"
        Me.btAnalisar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btAnalisar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsMenuPrincipal
        '
        Me.tsMenuPrincipal.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.tsMenuPrincipal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btAnalisar, Me.btEstornar, Me.separador2, Me.btFechar})
        Me.tsMenuPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.tsMenuPrincipal.Name = "tsMenuPrincipal"
        Me.tsMenuPrincipal.Size = New System.Drawing.Size(756, 54)
        Me.tsMenuPrincipal.TabIndex = 5
        Me.tsMenuPrincipal.Text = "ToolStrip1"
        '
        'btFechar
        '
        Me.btFechar.Image = CType(resources.GetObject("btFechar.Image"),System.Drawing.Image)
        Me.btFechar.ImageTransparentColor = System.Drawing.Color.Silver
        Me.btFechar.Name = "btFechar"
        Me.btFechar.Size = New System.Drawing.Size(46, 51)
        Me.btFechar.Text = "Fechar"
        Me.btFechar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btFechar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'colTipoFatura
        '
        Me.colTipoFatura.Text = "Tipo"
        '
        'colCodCliente
        '
        Me.colCodCliente.Text = "Código"
        '
        'Label1
        '
        Me.Label1.AutoSize = true
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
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
        Me.GroupBox4.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(463, 57)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(15, 3, 15, 7)
        Me.GroupBox4.Size = New System.Drawing.Size(281, 55)
        Me.GroupBox4.TabIndex = 2
        Me.GroupBox4.TabStop = false
        Me.GroupBox4.Text = "Período"
        '
        'dtFinal
        '
        Me.dtFinal.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.dtFinal.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtFinal.Location = New System.Drawing.Point(168, 22)
        Me.dtFinal.Name = "dtFinal"
        Me.dtFinal.Size = New System.Drawing.Size(95, 23)
        Me.dtFinal.TabIndex = 3
        Me.dtFinal.Visible = false
        '
        'lblAteh
        '
        Me.lblAteh.AutoSize = true
        Me.lblAteh.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblAteh.Location = New System.Drawing.Point(129, 25)
        Me.lblAteh.Name = "lblAteh"
        Me.lblAteh.Size = New System.Drawing.Size(23, 15)
        Me.lblAteh.TabIndex = 2
        Me.lblAteh.Text = "até"
        Me.lblAteh.Visible = false
        '
        'dtpCompetencia
        '
        Me.dtpCompetencia.CustomFormat = "MM/yyyy"
        Me.dtpCompetencia.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.dtpCompetencia.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpCompetencia.Location = New System.Drawing.Point(18, 22)
        Me.dtpCompetencia.Name = "dtpCompetencia"
        Me.dtpCompetencia.ShowUpDown = true
        Me.dtpCompetencia.Size = New System.Drawing.Size(63, 23)
        Me.dtpCompetencia.TabIndex = 0
        '
        'dtInicial
        '
        Me.dtInicial.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.dtInicial.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtInicial.Location = New System.Drawing.Point(18, 22)
        Me.dtInicial.Name = "dtInicial"
        Me.dtInicial.Size = New System.Drawing.Size(95, 23)
        Me.dtInicial.TabIndex = 1
        Me.dtInicial.Visible = false
        '
        'rbFaturamento
        '
        Me.rbFaturamento.AutoSize = true
        Me.rbFaturamento.Checked = true
        Me.rbFaturamento.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.rbFaturamento.Location = New System.Drawing.Point(68, 23)
        Me.rbFaturamento.Name = "rbFaturamento"
        Me.rbFaturamento.Size = New System.Drawing.Size(93, 19)
        Me.rbFaturamento.TabIndex = 1
        Me.rbFaturamento.TabStop = true
        Me.rbFaturamento.Text = "Faturamento"
        Me.rbFaturamento.UseVisualStyleBackColor = true
        '
        'Label4
        '
        Me.Label4.AutoSize = true
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label4.Location = New System.Drawing.Point(18, 249)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(47, 15)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Marcar:"
        '
        'rbArrecadacao
        '
        Me.rbArrecadacao.AutoSize = true
        Me.rbArrecadacao.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.rbArrecadacao.Location = New System.Drawing.Point(177, 23)
        Me.rbArrecadacao.Name = "rbArrecadacao"
        Me.rbArrecadacao.Size = New System.Drawing.Size(95, 19)
        Me.rbArrecadacao.TabIndex = 2
        Me.rbArrecadacao.Text = "Recebimento"
        Me.rbArrecadacao.UseVisualStyleBackColor = true
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbArrecadacao)
        Me.GroupBox1.Controls.Add(Me.rbFaturamento)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(167, 57)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(15, 3, 15, 7)
        Me.GroupBox1.Size = New System.Drawing.Size(290, 55)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = false
        Me.GroupBox1.Text = "Parâmetros"
        '
        'llMarcarTodos
        '
        Me.llMarcarTodos.AutoSize = true
        Me.llMarcarTodos.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.llMarcarTodos.Location = New System.Drawing.Point(71, 249)
        Me.llMarcarTodos.Name = "llMarcarTodos"
        Me.llMarcarTodos.Size = New System.Drawing.Size(40, 15)
        Me.llMarcarTodos.TabIndex = 2
        Me.llMarcarTodos.TabStop = true
        Me.llMarcarTodos.Text = "Todos"
        '
        'listLanctos
        '
        Me.listLanctos.CheckBoxes = true
        Me.listLanctos.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colCodCliente, Me.colNomeCliente, Me.colCodFatura, Me.colParcela, Me.colSubParcela, Me.colValor, Me.colDtPagto, Me.colTipoFatura})
        Me.listLanctos.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.listLanctos.FullRowSelect = true
        Me.listLanctos.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.listLanctos.HideSelection = false
        Me.listLanctos.Location = New System.Drawing.Point(18, 22)
        Me.listLanctos.MultiSelect = false
        Me.listLanctos.Name = "listLanctos"
        Me.listLanctos.Size = New System.Drawing.Size(696, 218)
        Me.listLanctos.TabIndex = 0
        Me.listLanctos.UseCompatibleStateImageBehavior = false
        Me.listLanctos.View = System.Windows.Forms.View.Details
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtValorTotal)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.llMarcarNenhum)
        Me.GroupBox2.Controls.Add(Me.llMarcarTodos)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.listLanctos)
        Me.GroupBox2.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(12, 118)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(15, 3, 15, 7)
        Me.GroupBox2.Size = New System.Drawing.Size(732, 279)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = false
        Me.GroupBox2.Text = "Lançamentos"
        '
        'pBar
        '
        Me.pBar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pBar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pBar.Location = New System.Drawing.Point(12, 403)
        Me.pBar.Name = "pBar"
        Me.pBar.Size = New System.Drawing.Size(732, 23)
        Me.pBar.TabIndex = 6
        Me.pBar.TabStop = false
        Me.pBar.Visible = false
        '
        'frmIntegracaoFinanceiroRmEstorno
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7!, 15!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(756, 438)
        Me.Controls.Add(Me.pBar)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.tsMenuPrincipal)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = true
        Me.MaximizeBox = false
        Me.Name = "frmIntegracaoFinanceiroRmEstorno"
        Me.Text = "Integração RM Fluxus (Estorno)"
        Me.GroupBox5.ResumeLayout(false)
        Me.GroupBox5.PerformLayout
        Me.tsMenuPrincipal.ResumeLayout(false)
        Me.tsMenuPrincipal.PerformLayout
        Me.GroupBox4.ResumeLayout(false)
        Me.GroupBox4.PerformLayout
        Me.GroupBox1.ResumeLayout(false)
        Me.GroupBox1.PerformLayout
        Me.GroupBox2.ResumeLayout(false)
        Me.GroupBox2.PerformLayout
        CType(Me.pBar,System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Friend WithEvents colCodFatura As System.Windows.Forms.ColumnHeader
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents txtCodigoConcessao As System.Windows.Forms.TextBox
    Friend WithEvents cbContratoConcessao As System.Windows.Forms.ComboBox
    Friend WithEvents colNomeCliente As System.Windows.Forms.ColumnHeader
    Friend WithEvents colParcela As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtValorTotal As System.Windows.Forms.TextBox
    Friend WithEvents colSubParcela As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents llMarcarNenhum As System.Windows.Forms.LinkLabel
    Friend WithEvents colValor As System.Windows.Forms.ColumnHeader
    Friend WithEvents colDtPagto As System.Windows.Forms.ColumnHeader
    Friend WithEvents btEstornar As System.Windows.Forms.ToolStripButton
    Friend WithEvents separador2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btAnalisar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsMenuPrincipal As FatTransmissão.NET.ToolStripEx
    Friend WithEvents btFechar As System.Windows.Forms.ToolStripButton
    Friend WithEvents colTipoFatura As System.Windows.Forms.ColumnHeader
    Friend WithEvents colCodCliente As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents dtFinal As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblAteh As System.Windows.Forms.Label
    Friend WithEvents dtpCompetencia As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtInicial As System.Windows.Forms.DateTimePicker
    Friend WithEvents rbFaturamento As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents rbArrecadacao As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents llMarcarTodos As System.Windows.Forms.LinkLabel
    Friend WithEvents listLanctos As System.Windows.Forms.ListView
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents pBar As FatTransmissão.NET.ProgressBarEx
End Class
