<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCadastroFaturasAvulsasCct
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCadastroFaturasAvulsasCct))
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.cbContratoConcessao = New System.Windows.Forms.ComboBox()
        Me.txtCodigoConcessao = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtRazaoSocial = New System.Windows.Forms.TextBox()
        Me.btPesqCliente = New System.Windows.Forms.Button()
        Me.txtCodigoOns = New System.Windows.Forms.TextBox()
        Me.labelCodigo = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.labelValor = New System.Windows.Forms.Label()
        Me.txtValor = New System.Windows.Forms.TextBox()
        Me.labelEmissao = New System.Windows.Forms.Label()
        Me.labelMesAno = New System.Windows.Forms.Label()
        Me.dtpCompetencia = New System.Windows.Forms.DateTimePicker()
        Me.dtpDataEmissao = New System.Windows.Forms.DateTimePicker()
        Me.labelFatura = New System.Windows.Forms.Label()
        Me.txtIdFatura = New System.Windows.Forms.TextBox()
        Me.chkParcelaUnica = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.rbTipoCci = New System.Windows.Forms.RadioButton()
        Me.rbTipoCct = New System.Windows.Forms.RadioButton()
        Me.rbTipoAvulsa = New System.Windows.Forms.RadioButton()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.chkIncluirPisCofins = New System.Windows.Forms.CheckBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.btConfirmaData = New System.Windows.Forms.Button()
        Me.dtpDataVencimento = New System.Windows.Forms.DateTimePicker()
        Me.txtAliquotaPis = New System.Windows.Forms.TextBox()
        Me.txtAliquotaCofins = New System.Windows.Forms.TextBox()
        Me.labelValorTotal = New System.Windows.Forms.Label()
        Me.labelAliqCofins = New System.Windows.Forms.Label()
        Me.labelAliqPis = New System.Windows.Forms.Label()
        Me.txtValorPis = New System.Windows.Forms.TextBox()
        Me.txtValorCofins = New System.Windows.Forms.TextBox()
        Me.txtValorTotal = New System.Windows.Forms.TextBox()
        Me.lvParcelas = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.txtId = New System.Windows.Forms.TextBox()
        Me.ToolStripEx1 = New FatTransmissão.NET.ToolStripEx()
        Me.btNova = New System.Windows.Forms.ToolStripButton()
        Me.btSalvar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btCalcular = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btLocalizar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btFechar = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.ToolStripEx1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.cbContratoConcessao)
        Me.GroupBox5.Controls.Add(Me.txtCodigoConcessao)
        Me.GroupBox5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.Location = New System.Drawing.Point(12, 118)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Padding = New System.Windows.Forms.Padding(15, 3, 15, 7)
        Me.GroupBox5.Size = New System.Drawing.Size(149, 55)
        Me.GroupBox5.TabIndex = 1
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Concessão"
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
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.txtRazaoSocial)
        Me.GroupBox2.Controls.Add(Me.btPesqCliente)
        Me.GroupBox2.Controls.Add(Me.txtCodigoOns)
        Me.GroupBox2.Controls.Add(Me.labelCodigo)
        Me.GroupBox2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(12, 179)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(15, 3, 15, 7)
        Me.GroupBox2.Size = New System.Drawing.Size(624, 55)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Dados do Cliente"
        '
        'txtRazaoSocial
        '
        Me.txtRazaoSocial.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRazaoSocial.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRazaoSocial.Location = New System.Drawing.Point(160, 22)
        Me.txtRazaoSocial.Name = "txtRazaoSocial"
        Me.txtRazaoSocial.ReadOnly = True
        Me.txtRazaoSocial.Size = New System.Drawing.Size(446, 23)
        Me.txtRazaoSocial.TabIndex = 3
        Me.txtRazaoSocial.TabStop = False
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
        'txtCodigoOns
        '
        Me.txtCodigoOns.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigoOns.Location = New System.Drawing.Point(73, 22)
        Me.txtCodigoOns.MaxLength = 4
        Me.txtCodigoOns.Name = "txtCodigoOns"
        Me.txtCodigoOns.Size = New System.Drawing.Size(50, 23)
        Me.txtCodigoOns.TabIndex = 1
        Me.txtCodigoOns.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'labelCodigo
        '
        Me.labelCodigo.AutoSize = True
        Me.labelCodigo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelCodigo.Location = New System.Drawing.Point(18, 25)
        Me.labelCodigo.Name = "labelCodigo"
        Me.labelCodigo.Size = New System.Drawing.Size(49, 15)
        Me.labelCodigo.TabIndex = 0
        Me.labelCodigo.Text = "Código:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.labelValor)
        Me.GroupBox1.Controls.Add(Me.txtValor)
        Me.GroupBox1.Controls.Add(Me.labelEmissao)
        Me.GroupBox1.Controls.Add(Me.labelMesAno)
        Me.GroupBox1.Controls.Add(Me.dtpCompetencia)
        Me.GroupBox1.Controls.Add(Me.dtpDataEmissao)
        Me.GroupBox1.Controls.Add(Me.labelFatura)
        Me.GroupBox1.Controls.Add(Me.txtIdFatura)
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(12, 57)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(15, 3, 15, 7)
        Me.GroupBox1.Size = New System.Drawing.Size(624, 55)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Dados da Fatura"
        '
        'labelValor
        '
        Me.labelValor.AutoSize = True
        Me.labelValor.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelValor.Location = New System.Drawing.Point(453, 25)
        Me.labelValor.Name = "labelValor"
        Me.labelValor.Size = New System.Drawing.Size(60, 15)
        Me.labelValor.TabIndex = 6
        Me.labelValor.Text = "Valor (R$):"
        '
        'txtValor
        '
        Me.txtValor.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValor.Location = New System.Drawing.Point(520, 22)
        Me.txtValor.Name = "txtValor"
        Me.txtValor.Size = New System.Drawing.Size(100, 23)
        Me.txtValor.TabIndex = 7
        Me.txtValor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'labelEmissao
        '
        Me.labelEmissao.AutoSize = True
        Me.labelEmissao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelEmissao.Location = New System.Drawing.Point(283, 25)
        Me.labelEmissao.Name = "labelEmissao"
        Me.labelEmissao.Size = New System.Drawing.Size(53, 15)
        Me.labelEmissao.TabIndex = 4
        Me.labelEmissao.Text = "Emissão:"
        '
        'labelMesAno
        '
        Me.labelMesAno.AutoSize = True
        Me.labelMesAno.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelMesAno.Location = New System.Drawing.Point(139, 25)
        Me.labelMesAno.Name = "labelMesAno"
        Me.labelMesAno.Size = New System.Drawing.Size(59, 15)
        Me.labelMesAno.TabIndex = 2
        Me.labelMesAno.Text = "Mês/Ano:"
        '
        'dtpCompetencia
        '
        Me.dtpCompetencia.CustomFormat = "MM/yyyy"
        Me.dtpCompetencia.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpCompetencia.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpCompetencia.Location = New System.Drawing.Point(204, 22)
        Me.dtpCompetencia.Name = "dtpCompetencia"
        Me.dtpCompetencia.ShowUpDown = True
        Me.dtpCompetencia.Size = New System.Drawing.Size(63, 23)
        Me.dtpCompetencia.TabIndex = 3
        '
        'dtpDataEmissao
        '
        Me.dtpDataEmissao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpDataEmissao.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDataEmissao.Location = New System.Drawing.Point(342, 22)
        Me.dtpDataEmissao.Name = "dtpDataEmissao"
        Me.dtpDataEmissao.Size = New System.Drawing.Size(95, 23)
        Me.dtpDataEmissao.TabIndex = 5
        '
        'labelFatura
        '
        Me.labelFatura.AutoSize = True
        Me.labelFatura.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelFatura.Location = New System.Drawing.Point(24, 25)
        Me.labelFatura.Name = "labelFatura"
        Me.labelFatura.Size = New System.Drawing.Size(43, 15)
        Me.labelFatura.TabIndex = 0
        Me.labelFatura.Text = "Fatura:"
        '
        'txtIdFatura
        '
        Me.txtIdFatura.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIdFatura.Location = New System.Drawing.Point(73, 22)
        Me.txtIdFatura.Name = "txtIdFatura"
        Me.txtIdFatura.Size = New System.Drawing.Size(50, 23)
        Me.txtIdFatura.TabIndex = 1
        Me.txtIdFatura.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chkParcelaUnica
        '
        Me.chkParcelaUnica.AutoSize = True
        Me.chkParcelaUnica.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkParcelaUnica.Location = New System.Drawing.Point(148, 24)
        Me.chkParcelaUnica.Name = "chkParcelaUnica"
        Me.chkParcelaUnica.Size = New System.Drawing.Size(97, 19)
        Me.chkParcelaUnica.TabIndex = 1
        Me.chkParcelaUnica.Text = "Parcela Única"
        Me.chkParcelaUnica.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.rbTipoCci)
        Me.GroupBox3.Controls.Add(Me.rbTipoCct)
        Me.GroupBox3.Controls.Add(Me.rbTipoAvulsa)
        Me.GroupBox3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(167, 118)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(15, 3, 15, 7)
        Me.GroupBox3.Size = New System.Drawing.Size(200, 55)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Tipo da Fatura"
        '
        'rbTipoCci
        '
        Me.rbTipoCci.AutoSize = True
        Me.rbTipoCci.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbTipoCci.Location = New System.Drawing.Point(138, 23)
        Me.rbTipoCci.Name = "rbTipoCci"
        Me.rbTipoCci.Size = New System.Drawing.Size(44, 19)
        Me.rbTipoCci.TabIndex = 2
        Me.rbTipoCci.Text = "CCI"
        Me.rbTipoCci.UseVisualStyleBackColor = True
        '
        'rbTipoCct
        '
        Me.rbTipoCct.AutoSize = True
        Me.rbTipoCct.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbTipoCct.Location = New System.Drawing.Point(84, 23)
        Me.rbTipoCct.Name = "rbTipoCct"
        Me.rbTipoCct.Size = New System.Drawing.Size(48, 19)
        Me.rbTipoCct.TabIndex = 1
        Me.rbTipoCct.Text = "CCT"
        Me.rbTipoCct.UseVisualStyleBackColor = True
        '
        'rbTipoAvulsa
        '
        Me.rbTipoAvulsa.AutoSize = True
        Me.rbTipoAvulsa.Checked = True
        Me.rbTipoAvulsa.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbTipoAvulsa.Location = New System.Drawing.Point(18, 23)
        Me.rbTipoAvulsa.Name = "rbTipoAvulsa"
        Me.rbTipoAvulsa.Size = New System.Drawing.Size(60, 19)
        Me.rbTipoAvulsa.TabIndex = 0
        Me.rbTipoAvulsa.TabStop = True
        Me.rbTipoAvulsa.Text = "Avulsa"
        Me.rbTipoAvulsa.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Controls.Add(Me.chkIncluirPisCofins)
        Me.GroupBox4.Controls.Add(Me.chkParcelaUnica)
        Me.GroupBox4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(373, 118)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(15, 3, 15, 7)
        Me.GroupBox4.Size = New System.Drawing.Size(263, 55)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Opções"
        '
        'chkIncluirPisCofins
        '
        Me.chkIncluirPisCofins.AutoSize = True
        Me.chkIncluirPisCofins.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIncluirPisCofins.Location = New System.Drawing.Point(18, 24)
        Me.chkIncluirPisCofins.Name = "chkIncluirPisCofins"
        Me.chkIncluirPisCofins.Size = New System.Drawing.Size(124, 19)
        Me.chkIncluirPisCofins.TabIndex = 0
        Me.chkIncluirPisCofins.Text = "Incluir PIS/COFINS"
        Me.chkIncluirPisCofins.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox6.Controls.Add(Me.btConfirmaData)
        Me.GroupBox6.Controls.Add(Me.dtpDataVencimento)
        Me.GroupBox6.Controls.Add(Me.txtAliquotaPis)
        Me.GroupBox6.Controls.Add(Me.txtAliquotaCofins)
        Me.GroupBox6.Controls.Add(Me.labelValorTotal)
        Me.GroupBox6.Controls.Add(Me.labelAliqCofins)
        Me.GroupBox6.Controls.Add(Me.labelAliqPis)
        Me.GroupBox6.Controls.Add(Me.txtValorPis)
        Me.GroupBox6.Controls.Add(Me.txtValorCofins)
        Me.GroupBox6.Controls.Add(Me.txtValorTotal)
        Me.GroupBox6.Controls.Add(Me.lvParcelas)
        Me.GroupBox6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox6.Location = New System.Drawing.Point(12, 240)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Padding = New System.Windows.Forms.Padding(15, 3, 15, 7)
        Me.GroupBox6.Size = New System.Drawing.Size(624, 204)
        Me.GroupBox6.TabIndex = 5
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Parcelas"
        '
        'btConfirmaData
        '
        Me.btConfirmaData.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btConfirmaData.Enabled = False
        Me.btConfirmaData.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btConfirmaData.Location = New System.Drawing.Point(114, 170)
        Me.btConfirmaData.Name = "btConfirmaData"
        Me.btConfirmaData.Size = New System.Drawing.Size(42, 25)
        Me.btConfirmaData.TabIndex = 4
        Me.btConfirmaData.Text = "OK"
        Me.btConfirmaData.UseVisualStyleBackColor = True
        Me.btConfirmaData.Visible = False
        '
        'dtpDataVencimento
        '
        Me.dtpDataVencimento.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dtpDataVencimento.CustomFormat = "dd/MM/yyyy"
        Me.dtpDataVencimento.Enabled = False
        Me.dtpDataVencimento.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpDataVencimento.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDataVencimento.Location = New System.Drawing.Point(18, 171)
        Me.dtpDataVencimento.Name = "dtpDataVencimento"
        Me.dtpDataVencimento.Size = New System.Drawing.Size(95, 23)
        Me.dtpDataVencimento.TabIndex = 3
        Me.dtpDataVencimento.Visible = False
        '
        'txtAliquotaPis
        '
        Me.txtAliquotaPis.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtAliquotaPis.Enabled = False
        Me.txtAliquotaPis.Location = New System.Drawing.Point(18, 142)
        Me.txtAliquotaPis.Name = "txtAliquotaPis"
        Me.txtAliquotaPis.Size = New System.Drawing.Size(100, 23)
        Me.txtAliquotaPis.TabIndex = 2
        Me.txtAliquotaPis.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtAliquotaPis.Visible = False
        '
        'txtAliquotaCofins
        '
        Me.txtAliquotaCofins.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtAliquotaCofins.Enabled = False
        Me.txtAliquotaCofins.Location = New System.Drawing.Point(18, 113)
        Me.txtAliquotaCofins.Name = "txtAliquotaCofins"
        Me.txtAliquotaCofins.Size = New System.Drawing.Size(100, 23)
        Me.txtAliquotaCofins.TabIndex = 1
        Me.txtAliquotaCofins.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtAliquotaCofins.Visible = False
        '
        'labelValorTotal
        '
        Me.labelValorTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.labelValorTotal.AutoSize = True
        Me.labelValorTotal.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelValorTotal.Location = New System.Drawing.Point(404, 174)
        Me.labelValorTotal.Name = "labelValorTotal"
        Me.labelValorTotal.Size = New System.Drawing.Size(94, 15)
        Me.labelValorTotal.TabIndex = 9
        Me.labelValorTotal.Text = "Valor Total (R$):"
        '
        'labelAliqCofins
        '
        Me.labelAliqCofins.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.labelAliqCofins.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelAliqCofins.Location = New System.Drawing.Point(407, 116)
        Me.labelAliqCofins.Name = "labelAliqCofins"
        Me.labelAliqCofins.Size = New System.Drawing.Size(93, 15)
        Me.labelAliqCofins.TabIndex = 5
        Me.labelAliqCofins.Text = "COFINS (%):"
        Me.labelAliqCofins.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'labelAliqPis
        '
        Me.labelAliqPis.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.labelAliqPis.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelAliqPis.Location = New System.Drawing.Point(407, 145)
        Me.labelAliqPis.Name = "labelAliqPis"
        Me.labelAliqPis.Size = New System.Drawing.Size(93, 15)
        Me.labelAliqPis.TabIndex = 7
        Me.labelAliqPis.Text = "PIS (%):"
        Me.labelAliqPis.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtValorPis
        '
        Me.txtValorPis.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtValorPis.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorPis.Location = New System.Drawing.Point(506, 142)
        Me.txtValorPis.Name = "txtValorPis"
        Me.txtValorPis.ReadOnly = True
        Me.txtValorPis.Size = New System.Drawing.Size(100, 23)
        Me.txtValorPis.TabIndex = 8
        Me.txtValorPis.TabStop = False
        Me.txtValorPis.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtValorCofins
        '
        Me.txtValorCofins.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtValorCofins.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorCofins.Location = New System.Drawing.Point(506, 113)
        Me.txtValorCofins.Name = "txtValorCofins"
        Me.txtValorCofins.ReadOnly = True
        Me.txtValorCofins.Size = New System.Drawing.Size(100, 23)
        Me.txtValorCofins.TabIndex = 6
        Me.txtValorCofins.TabStop = False
        Me.txtValorCofins.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtValorTotal
        '
        Me.txtValorTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtValorTotal.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorTotal.Location = New System.Drawing.Point(506, 171)
        Me.txtValorTotal.Name = "txtValorTotal"
        Me.txtValorTotal.ReadOnly = True
        Me.txtValorTotal.Size = New System.Drawing.Size(100, 23)
        Me.txtValorTotal.TabIndex = 10
        Me.txtValorTotal.TabStop = False
        Me.txtValorTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lvParcelas
        '
        Me.lvParcelas.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvParcelas.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4})
        Me.lvParcelas.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvParcelas.FullRowSelect = True
        Me.lvParcelas.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvParcelas.HideSelection = False
        Me.lvParcelas.Location = New System.Drawing.Point(18, 22)
        Me.lvParcelas.MultiSelect = False
        Me.lvParcelas.Name = "lvParcelas"
        Me.lvParcelas.Size = New System.Drawing.Size(588, 85)
        Me.lvParcelas.TabIndex = 0
        Me.lvParcelas.UseCompatibleStateImageBehavior = False
        Me.lvParcelas.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Parcela"
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Sub-Parcela"
        Me.ColumnHeader2.Width = 90
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Data de Vencimento"
        Me.ColumnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader3.Width = 140
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Valor (R$)"
        Me.ColumnHeader4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader4.Width = 150
        '
        'txtId
        '
        Me.txtId.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtId.Enabled = False
        Me.txtId.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtId.Location = New System.Drawing.Point(536, 12)
        Me.txtId.Name = "txtId"
        Me.txtId.Size = New System.Drawing.Size(100, 23)
        Me.txtId.TabIndex = 7
        Me.txtId.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtId.Visible = False
        '
        'ToolStripEx1
        '
        Me.ToolStripEx1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStripEx1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btNova, Me.btSalvar, Me.ToolStripSeparator1, Me.btCalcular, Me.ToolStripSeparator2, Me.btLocalizar, Me.ToolStripSeparator3, Me.btFechar})
        Me.ToolStripEx1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripEx1.Name = "ToolStripEx1"
        Me.ToolStripEx1.Size = New System.Drawing.Size(648, 54)
        Me.ToolStripEx1.TabIndex = 6
        Me.ToolStripEx1.Text = "ToolStripEx1"
        '
        'btNova
        '
        Me.btNova.Image = CType(resources.GetObject("btNova.Image"), System.Drawing.Image)
        Me.btNova.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btNova.Name = "btNova"
        Me.btNova.Size = New System.Drawing.Size(39, 51)
        Me.btNova.Text = "Nova"
        Me.btNova.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btSalvar
        '
        Me.btSalvar.Image = CType(resources.GetObject("btSalvar.Image"), System.Drawing.Image)
        Me.btSalvar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btSalvar.Name = "btSalvar"
        Me.btSalvar.Size = New System.Drawing.Size(42, 51)
        Me.btSalvar.Text = "Salvar"
        Me.btSalvar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 54)
        '
        'btCalcular
        '
        Me.btCalcular.Image = CType(resources.GetObject("btCalcular.Image"), System.Drawing.Image)
        Me.btCalcular.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btCalcular.Name = "btCalcular"
        Me.btCalcular.Size = New System.Drawing.Size(54, 51)
        Me.btCalcular.Text = "Calcular"
        Me.btCalcular.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 54)
        '
        'btLocalizar
        '
        Me.btLocalizar.Image = CType(resources.GetObject("btLocalizar.Image"), System.Drawing.Image)
        Me.btLocalizar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btLocalizar.Name = "btLocalizar"
        Me.btLocalizar.Size = New System.Drawing.Size(57, 51)
        Me.btLocalizar.Text = "Localizar"
        Me.btLocalizar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 54)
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
        'frmCadastroFaturasAvulsasCct
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(648, 456)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.txtId)
        Me.Controls.Add(Me.ToolStripEx1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmCadastroFaturasAvulsasCct"
        Me.Text = "Cadastro de Faturas Avulsas, de CCT e de CCI"
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.ToolStripEx1.ResumeLayout(False)
        Me.ToolStripEx1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents txtCodigoConcessao As System.Windows.Forms.TextBox
    Friend WithEvents cbContratoConcessao As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtRazaoSocial As System.Windows.Forms.TextBox
    Friend WithEvents btPesqCliente As System.Windows.Forms.Button
    Friend WithEvents txtCodigoOns As System.Windows.Forms.TextBox
    Friend WithEvents labelCodigo As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtIdFatura As System.Windows.Forms.TextBox
    Friend WithEvents labelFatura As System.Windows.Forms.Label
    Friend WithEvents labelValor As System.Windows.Forms.Label
    Friend WithEvents txtValor As System.Windows.Forms.TextBox
    Friend WithEvents labelEmissao As System.Windows.Forms.Label
    Friend WithEvents labelMesAno As System.Windows.Forms.Label
    Friend WithEvents dtpCompetencia As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpDataEmissao As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkParcelaUnica As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents rbTipoAvulsa As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents lvParcelas As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtId As System.Windows.Forms.TextBox
    Friend WithEvents chkIncluirPisCofins As System.Windows.Forms.CheckBox
    Friend WithEvents labelAliqCofins As System.Windows.Forms.Label
    Friend WithEvents txtValorCofins As System.Windows.Forms.TextBox
    Friend WithEvents labelValorTotal As System.Windows.Forms.Label
    Friend WithEvents txtValorTotal As System.Windows.Forms.TextBox
    Friend WithEvents labelAliqPis As System.Windows.Forms.Label
    Friend WithEvents txtValorPis As System.Windows.Forms.TextBox
    Friend WithEvents txtAliquotaPis As System.Windows.Forms.TextBox
    Friend WithEvents txtAliquotaCofins As System.Windows.Forms.TextBox
    Friend WithEvents dtpDataVencimento As System.Windows.Forms.DateTimePicker
    Friend WithEvents btConfirmaData As System.Windows.Forms.Button
    Friend WithEvents ToolStripEx1 As FatTransmissão.NET.ToolStripEx
    Friend WithEvents btNova As System.Windows.Forms.ToolStripButton
    Friend WithEvents btSalvar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btCalcular As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btLocalizar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btFechar As System.Windows.Forms.ToolStripButton
    Friend WithEvents rbTipoCci As System.Windows.Forms.RadioButton
    Friend WithEvents rbTipoCct As System.Windows.Forms.RadioButton
End Class
