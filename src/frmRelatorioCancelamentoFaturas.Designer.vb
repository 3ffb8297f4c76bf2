<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRelatorioCancelamentoFaturas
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRelatorioCancelamentoFaturas))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.chkFaturasCci = New System.Windows.Forms.CheckBox
        Me.chkFaturasAvulsas = New System.Windows.Forms.CheckBox
        Me.chkFaturasJuros = New System.Windows.Forms.CheckBox
        Me.chkFaturasCct = New System.Windows.Forms.CheckBox
        Me.chkFaturasAvc = New System.Windows.Forms.CheckBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtNomeCliente = New System.Windows.Forms.TextBox
        Me.btPesqCliente = New System.Windows.Forms.Button
        Me.txtCodigoCliente = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Gb = New System.Windows.Forms.GroupBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.dtpCompetencia = New System.Windows.Forms.DateTimePicker
        Me.Label1 = New System.Windows.Forms.Label
        Me.dtpDataFim = New System.Windows.Forms.DateTimePicker
        Me.dtpDataIni = New System.Windows.Forms.DateTimePicker
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.rbOrdemDataCancelamento = New System.Windows.Forms.RadioButton
        Me.rbOrdemValorFatura = New System.Windows.Forms.RadioButton
        Me.rbOrdemFatura = New System.Windows.Forms.RadioButton
        Me.rbOrdemRazaoSocial = New System.Windows.Forms.RadioButton
        Me.rbOrdemCodigoOns = New System.Windows.Forms.RadioButton
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.chkOrdemCrescente = New System.Windows.Forms.CheckBox
        Me.ToolStripEx1 = New FatTransmissão.NET.ToolStripEx
        Me.btVisualizar = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.btFechar = New System.Windows.Forms.ToolStripButton
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Gb.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.ToolStripEx1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkFaturasCci)
        Me.GroupBox1.Controls.Add(Me.chkFaturasAvulsas)
        Me.GroupBox1.Controls.Add(Me.chkFaturasJuros)
        Me.GroupBox1.Controls.Add(Me.chkFaturasCct)
        Me.GroupBox1.Controls.Add(Me.chkFaturasAvc)
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(12, 208)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(15, 3, 15, 7)
        Me.GroupBox1.Size = New System.Drawing.Size(413, 84)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Tipo de Fatura"
        '
        'chkFaturasCci
        '
        Me.chkFaturasCci.AutoSize = True
        Me.chkFaturasCci.Checked = True
        Me.chkFaturasCci.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFaturasCci.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFaturasCci.Location = New System.Drawing.Point(292, 24)
        Me.chkFaturasCci.Name = "chkFaturasCci"
        Me.chkFaturasCci.Size = New System.Drawing.Size(102, 19)
        Me.chkFaturasCci.TabIndex = 2
        Me.chkFaturasCci.Text = "Faturas de CCI"
        Me.chkFaturasCci.UseVisualStyleBackColor = True
        '
        'chkFaturasAvulsas
        '
        Me.chkFaturasAvulsas.AutoSize = True
        Me.chkFaturasAvulsas.Checked = True
        Me.chkFaturasAvulsas.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFaturasAvulsas.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFaturasAvulsas.Location = New System.Drawing.Point(155, 53)
        Me.chkFaturasAvulsas.Name = "chkFaturasAvulsas"
        Me.chkFaturasAvulsas.Size = New System.Drawing.Size(107, 19)
        Me.chkFaturasAvulsas.TabIndex = 4
        Me.chkFaturasAvulsas.Text = "Faturas Avulsas"
        Me.chkFaturasAvulsas.UseVisualStyleBackColor = True
        '
        'chkFaturasJuros
        '
        Me.chkFaturasJuros.AutoSize = True
        Me.chkFaturasJuros.Checked = True
        Me.chkFaturasJuros.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFaturasJuros.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFaturasJuros.Location = New System.Drawing.Point(18, 53)
        Me.chkFaturasJuros.Name = "chkFaturasJuros"
        Me.chkFaturasJuros.Size = New System.Drawing.Size(110, 19)
        Me.chkFaturasJuros.TabIndex = 3
        Me.chkFaturasJuros.Text = "Faturas de Juros"
        Me.chkFaturasJuros.UseVisualStyleBackColor = True
        '
        'chkFaturasCct
        '
        Me.chkFaturasCct.AutoSize = True
        Me.chkFaturasCct.Checked = True
        Me.chkFaturasCct.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFaturasCct.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFaturasCct.Location = New System.Drawing.Point(155, 24)
        Me.chkFaturasCct.Name = "chkFaturasCct"
        Me.chkFaturasCct.Size = New System.Drawing.Size(106, 19)
        Me.chkFaturasCct.TabIndex = 1
        Me.chkFaturasCct.Text = "Faturas de CCT"
        Me.chkFaturasCct.UseVisualStyleBackColor = True
        '
        'chkFaturasAvc
        '
        Me.chkFaturasAvc.AutoSize = True
        Me.chkFaturasAvc.Checked = True
        Me.chkFaturasAvc.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFaturasAvc.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFaturasAvc.Location = New System.Drawing.Point(18, 24)
        Me.chkFaturasAvc.Name = "chkFaturasAvc"
        Me.chkFaturasAvc.Size = New System.Drawing.Size(106, 19)
        Me.chkFaturasAvc.TabIndex = 0
        Me.chkFaturasAvc.Text = "Faturas do AVC"
        Me.chkFaturasAvc.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.txtNomeCliente)
        Me.GroupBox2.Controls.Add(Me.btPesqCliente)
        Me.GroupBox2.Controls.Add(Me.txtCodigoCliente)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(12, 57)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(15, 3, 15, 7)
        Me.GroupBox2.Size = New System.Drawing.Size(749, 55)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Dados do Cliente"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(174, 25)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(75, 15)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Razão Social:"
        '
        'txtNomeCliente
        '
        Me.txtNomeCliente.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNomeCliente.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomeCliente.Location = New System.Drawing.Point(255, 22)
        Me.txtNomeCliente.Name = "txtNomeCliente"
        Me.txtNomeCliente.ReadOnly = True
        Me.txtNomeCliente.Size = New System.Drawing.Size(476, 23)
        Me.txtNomeCliente.TabIndex = 4
        Me.txtNomeCliente.TabStop = False
        '
        'btPesqCliente
        '
        Me.btPesqCliente.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btPesqCliente.Image = CType(resources.GetObject("btPesqCliente.Image"), System.Drawing.Image)
        Me.btPesqCliente.Location = New System.Drawing.Point(129, 21)
        Me.btPesqCliente.Name = "btPesqCliente"
        Me.btPesqCliente.Size = New System.Drawing.Size(25, 25)
        Me.btPesqCliente.TabIndex = 2
        Me.btPesqCliente.UseVisualStyleBackColor = True
        '
        'txtCodigoCliente
        '
        Me.txtCodigoCliente.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigoCliente.Location = New System.Drawing.Point(73, 22)
        Me.txtCodigoCliente.MaxLength = 4
        Me.txtCodigoCliente.Name = "txtCodigoCliente"
        Me.txtCodigoCliente.Size = New System.Drawing.Size(50, 23)
        Me.txtCodigoCliente.TabIndex = 1
        Me.txtCodigoCliente.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(18, 25)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(49, 15)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Código:"
        '
        'Gb
        '
        Me.Gb.Controls.Add(Me.Label7)
        Me.Gb.Controls.Add(Me.Label2)
        Me.Gb.Controls.Add(Me.dtpCompetencia)
        Me.Gb.Controls.Add(Me.Label1)
        Me.Gb.Controls.Add(Me.dtpDataFim)
        Me.Gb.Controls.Add(Me.dtpDataIni)
        Me.Gb.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Gb.Location = New System.Drawing.Point(12, 118)
        Me.Gb.Name = "Gb"
        Me.Gb.Padding = New System.Windows.Forms.Padding(15, 3, 15, 7)
        Me.Gb.Size = New System.Drawing.Size(413, 84)
        Me.Gb.TabIndex = 1
        Me.Gb.TabStop = False
        Me.Gb.Text = "Opções de Datas"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(35, 54)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(95, 15)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Mês/Ano Fatura:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(259, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(13, 15)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "e"
        '
        'dtpCompetencia
        '
        Me.dtpCompetencia.Checked = False
        Me.dtpCompetencia.CustomFormat = "MM/yyyy"
        Me.dtpCompetencia.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpCompetencia.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpCompetencia.Location = New System.Drawing.Point(137, 51)
        Me.dtpCompetencia.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.dtpCompetencia.Name = "dtpCompetencia"
        Me.dtpCompetencia.ShowCheckBox = True
        Me.dtpCompetencia.ShowUpDown = True
        Me.dtpCompetencia.Size = New System.Drawing.Size(85, 23)
        Me.dtpCompetencia.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(30, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Canceladas Entre:"
        '
        'dtpDataFim
        '
        Me.dtpDataFim.Checked = False
        Me.dtpDataFim.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpDataFim.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDataFim.Location = New System.Drawing.Point(279, 22)
        Me.dtpDataFim.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.dtpDataFim.Name = "dtpDataFim"
        Me.dtpDataFim.ShowCheckBox = True
        Me.dtpDataFim.Size = New System.Drawing.Size(115, 23)
        Me.dtpDataFim.TabIndex = 3
        '
        'dtpDataIni
        '
        Me.dtpDataIni.Checked = False
        Me.dtpDataIni.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpDataIni.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDataIni.Location = New System.Drawing.Point(137, 22)
        Me.dtpDataIni.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.dtpDataIni.Name = "dtpDataIni"
        Me.dtpDataIni.ShowCheckBox = True
        Me.dtpDataIni.Size = New System.Drawing.Size(115, 23)
        Me.dtpDataIni.TabIndex = 1
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.rbOrdemDataCancelamento)
        Me.GroupBox3.Controls.Add(Me.rbOrdemValorFatura)
        Me.GroupBox3.Controls.Add(Me.rbOrdemFatura)
        Me.GroupBox3.Controls.Add(Me.rbOrdemRazaoSocial)
        Me.GroupBox3.Controls.Add(Me.rbOrdemCodigoOns)
        Me.GroupBox3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(431, 118)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(15, 3, 15, 7)
        Me.GroupBox3.Size = New System.Drawing.Size(330, 84)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Opções de Ordenação"
        '
        'rbOrdemDataCancelamento
        '
        Me.rbOrdemDataCancelamento.AutoSize = True
        Me.rbOrdemDataCancelamento.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbOrdemDataCancelamento.Location = New System.Drawing.Point(136, 52)
        Me.rbOrdemDataCancelamento.Name = "rbOrdemDataCancelamento"
        Me.rbOrdemDataCancelamento.Size = New System.Drawing.Size(146, 19)
        Me.rbOrdemDataCancelamento.TabIndex = 4
        Me.rbOrdemDataCancelamento.Text = "Data do Cancelamento"
        Me.rbOrdemDataCancelamento.UseVisualStyleBackColor = True
        '
        'rbOrdemValorFatura
        '
        Me.rbOrdemValorFatura.AutoSize = True
        Me.rbOrdemValorFatura.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbOrdemValorFatura.Location = New System.Drawing.Point(18, 52)
        Me.rbOrdemValorFatura.Name = "rbOrdemValorFatura"
        Me.rbOrdemValorFatura.Size = New System.Drawing.Size(103, 19)
        Me.rbOrdemValorFatura.TabIndex = 3
        Me.rbOrdemValorFatura.Text = "Valor da Fatura"
        Me.rbOrdemValorFatura.UseVisualStyleBackColor = True
        '
        'rbOrdemFatura
        '
        Me.rbOrdemFatura.AutoSize = True
        Me.rbOrdemFatura.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbOrdemFatura.Location = New System.Drawing.Point(253, 23)
        Me.rbOrdemFatura.Name = "rbOrdemFatura"
        Me.rbOrdemFatura.Size = New System.Drawing.Size(58, 19)
        Me.rbOrdemFatura.TabIndex = 2
        Me.rbOrdemFatura.Text = "Fatura"
        Me.rbOrdemFatura.UseVisualStyleBackColor = True
        '
        'rbOrdemRazaoSocial
        '
        Me.rbOrdemRazaoSocial.AutoSize = True
        Me.rbOrdemRazaoSocial.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbOrdemRazaoSocial.Location = New System.Drawing.Point(136, 23)
        Me.rbOrdemRazaoSocial.Name = "rbOrdemRazaoSocial"
        Me.rbOrdemRazaoSocial.Size = New System.Drawing.Size(90, 19)
        Me.rbOrdemRazaoSocial.TabIndex = 1
        Me.rbOrdemRazaoSocial.Text = "Razão Social"
        Me.rbOrdemRazaoSocial.UseVisualStyleBackColor = True
        '
        'rbOrdemCodigoOns
        '
        Me.rbOrdemCodigoOns.AutoSize = True
        Me.rbOrdemCodigoOns.Checked = True
        Me.rbOrdemCodigoOns.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbOrdemCodigoOns.Location = New System.Drawing.Point(18, 23)
        Me.rbOrdemCodigoOns.Name = "rbOrdemCodigoOns"
        Me.rbOrdemCodigoOns.Size = New System.Drawing.Size(91, 19)
        Me.rbOrdemCodigoOns.TabIndex = 0
        Me.rbOrdemCodigoOns.TabStop = True
        Me.rbOrdemCodigoOns.Text = "Código ONS"
        Me.rbOrdemCodigoOns.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.chkOrdemCrescente)
        Me.GroupBox4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(431, 208)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(15, 3, 15, 7)
        Me.GroupBox4.Size = New System.Drawing.Size(330, 84)
        Me.GroupBox4.TabIndex = 4
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Ordem"
        '
        'chkOrdemCrescente
        '
        Me.chkOrdemCrescente.AutoSize = True
        Me.chkOrdemCrescente.Checked = True
        Me.chkOrdemCrescente.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkOrdemCrescente.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkOrdemCrescente.Location = New System.Drawing.Point(18, 24)
        Me.chkOrdemCrescente.Name = "chkOrdemCrescente"
        Me.chkOrdemCrescente.Size = New System.Drawing.Size(78, 19)
        Me.chkOrdemCrescente.TabIndex = 0
        Me.chkOrdemCrescente.Text = "Crescente"
        Me.chkOrdemCrescente.UseVisualStyleBackColor = True
        '
        'ToolStripEx1
        '
        Me.ToolStripEx1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStripEx1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btVisualizar, Me.ToolStripSeparator1, Me.btFechar})
        Me.ToolStripEx1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripEx1.Name = "ToolStripEx1"
        Me.ToolStripEx1.Size = New System.Drawing.Size(773, 54)
        Me.ToolStripEx1.TabIndex = 5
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
        'frmRelatorioCancelamentoFaturas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(773, 304)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ToolStripEx1)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.Gb)
        Me.Controls.Add(Me.GroupBox2)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmRelatorioCancelamentoFaturas"
        Me.Text = "Relatório de Cancelamento de Faturas"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.Gb.ResumeLayout(False)
        Me.Gb.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ToolStripEx1.ResumeLayout(False)
        Me.ToolStripEx1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtNomeCliente As System.Windows.Forms.TextBox
    Friend WithEvents btPesqCliente As System.Windows.Forms.Button
    Friend WithEvents txtCodigoCliente As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Gb As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtpCompetencia As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtpDataFim As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpDataIni As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkFaturasAvulsas As System.Windows.Forms.CheckBox
    Friend WithEvents chkFaturasJuros As System.Windows.Forms.CheckBox
    Friend WithEvents chkFaturasCct As System.Windows.Forms.CheckBox
    Friend WithEvents chkFaturasAvc As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents rbOrdemRazaoSocial As System.Windows.Forms.RadioButton
    Friend WithEvents rbOrdemCodigoOns As System.Windows.Forms.RadioButton
    Friend WithEvents rbOrdemDataCancelamento As System.Windows.Forms.RadioButton
    Friend WithEvents rbOrdemValorFatura As System.Windows.Forms.RadioButton
    Friend WithEvents rbOrdemFatura As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents chkOrdemCrescente As System.Windows.Forms.CheckBox
    Friend WithEvents ToolStripEx1 As FatTransmissão.NET.ToolStripEx
    Friend WithEvents btVisualizar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btFechar As System.Windows.Forms.ToolStripButton
    Friend WithEvents chkFaturasCci As System.Windows.Forms.CheckBox
End Class
