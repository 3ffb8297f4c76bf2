<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCadastroClientes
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
        Me.ToolStripEx1 = New FatTransmissão.NET.ToolStripEx()
        Me.btNovo = New System.Windows.Forms.ToolStripButton()
        Me.btSalvar = New System.Windows.Forms.ToolStripButton()
        Me.btExcluir = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btLocalizar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btFechar = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtCodigo = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtCodigoSamp = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtCust = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtSigla = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtRazaoSocial = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtCnpj = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtInscricaoEstadual = New FatTransmissão.NET.TextBoxEx()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtInscricaoMunicipal = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtEndereco = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtNumero = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtComplemento = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtBairro = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtCep = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtCidade = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtCodCidade = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtUf = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtCodUf = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtAliquotaRetencao = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.chkEmitirNfe = New System.Windows.Forms.CheckBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.cboNfeAvc = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.cboNfeAvulsa = New System.Windows.Forms.ComboBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.cboNfeCci = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.cboNfeCct = New System.Windows.Forms.ComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtNfeIcmsOrig = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtNfeIcmsCst = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtNfeIcmsModBc = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtNfeIcmsPIcms = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtNfeProdutoUnidade = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.dgvContatos = New System.Windows.Forms.DataGridView()
        Me.colIdContato = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colNome = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDoc = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colEnviarFatura = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.btAdicionarContato = New System.Windows.Forms.Button()
        Me.btRemoverContato = New System.Windows.Forms.Button()
        Me.ToolStripEx1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.dgvContatos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStripEx1
        '
        Me.ToolStripEx1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btNovo, Me.btSalvar, Me.btExcluir, Me.ToolStripSeparator1, Me.btLocalizar, Me.ToolStripSeparator2, Me.btFechar})
        Me.ToolStripEx1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripEx1.Name = "ToolStripEx1"
        Me.ToolStripEx1.TabIndex = 3
        '
        'btNovo
        '
        Me.btNovo.Name = "btNovo"
        Me.btNovo.Text = "Novo"
        '
        'btSalvar
        '
        Me.btSalvar.Name = "btSalvar"
        Me.btSalvar.Text = "Salvar"
        '
        'btExcluir
        '
        Me.btExcluir.Name = "btExcluir"
        Me.btExcluir.Text = "Excluir"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'btLocalizar
        '
        Me.btLocalizar.Name = "btLocalizar"
        Me.btLocalizar.Text = "Localizar"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'btFechar
        '
        Me.btFechar.Name = "btFechar"
        Me.btFechar.Text = "Fechar"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtCodigo)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtCodigoSamp)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtCust)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtSigla)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtRazaoSocial)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtCnpj)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.txtInscricaoEstadual)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.txtInscricaoMunicipal)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.txtEndereco)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.txtNumero)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.txtComplemento)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.txtBairro)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.txtCep)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.txtCidade)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.txtCodCidade)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.txtUf)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.txtCodUf)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.txtAliquotaRetencao)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 34)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(676, 228)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Dados do Cliente"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Código ONS:"
        '
        'txtCodigo
        '
        Me.txtCodigo.Location = New System.Drawing.Point(110, 22)
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(60, 23)
        Me.txtCodigo.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(185, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Código SAMP:"
        '
        'txtCodigoSamp
        '
        Me.txtCodigoSamp.Location = New System.Drawing.Point(270, 22)
        Me.txtCodigoSamp.Name = "txtCodigoSamp"
        Me.txtCodigoSamp.Size = New System.Drawing.Size(60, 23)
        Me.txtCodigoSamp.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(345, 25)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "CUST:"
        '
        'txtCust
        '
        Me.txtCust.Location = New System.Drawing.Point(385, 22)
        Me.txtCust.MaxLength = 50
        Me.txtCust.Name = "txtCust"
        Me.txtCust.Size = New System.Drawing.Size(100, 23)
        Me.txtCust.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(500, 25)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Sigla:"
        '
        'txtSigla
        '
        Me.txtSigla.Location = New System.Drawing.Point(540, 22)
        Me.txtSigla.MaxLength = 50
        Me.txtSigla.Name = "txtSigla"
        Me.txtSigla.Size = New System.Drawing.Size(120, 23)
        Me.txtSigla.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(15, 54)
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Razão Social:"
        '
        'txtRazaoSocial
        '
        Me.txtRazaoSocial.Location = New System.Drawing.Point(110, 51)
        Me.txtRazaoSocial.MaxLength = 255
        Me.txtRazaoSocial.Name = "txtRazaoSocial"
        Me.txtRazaoSocial.Size = New System.Drawing.Size(550, 23)
        Me.txtRazaoSocial.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(15, 83)
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "CNPJ/CPF:"
        '
        'txtCnpj
        '
        Me.txtCnpj.Location = New System.Drawing.Point(110, 80)
        Me.txtCnpj.MaxLength = 20
        Me.txtCnpj.Name = "txtCnpj"
        Me.txtCnpj.Size = New System.Drawing.Size(130, 23)
        Me.txtCnpj.TabIndex = 11
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(255, 83)
        Me.Label7.Name = "Label7"
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Insc. Estadual:"
        '
        'txtInscricaoEstadual
        '
        Me.txtInscricaoEstadual.Location = New System.Drawing.Point(345, 80)
        Me.txtInscricaoEstadual.MaxLength = 30
        Me.txtInscricaoEstadual.Name = "txtInscricaoEstadual"
        Me.txtInscricaoEstadual.Size = New System.Drawing.Size(120, 23)
        Me.txtInscricaoEstadual.TabIndex = 13
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(475, 83)
        Me.Label8.Name = "Label8"
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Insc. Municipal:"
        '
        'txtInscricaoMunicipal
        '
        Me.txtInscricaoMunicipal.Location = New System.Drawing.Point(570, 80)
        Me.txtInscricaoMunicipal.MaxLength = 30
        Me.txtInscricaoMunicipal.Name = "txtInscricaoMunicipal"
        Me.txtInscricaoMunicipal.Size = New System.Drawing.Size(90, 23)
        Me.txtInscricaoMunicipal.TabIndex = 15
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(15, 112)
        Me.Label9.Name = "Label9"
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "Endereço:"
        '
        'txtEndereco
        '
        Me.txtEndereco.Location = New System.Drawing.Point(110, 109)
        Me.txtEndereco.MaxLength = 255
        Me.txtEndereco.Name = "txtEndereco"
        Me.txtEndereco.Size = New System.Drawing.Size(400, 23)
        Me.txtEndereco.TabIndex = 17
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(525, 112)
        Me.Label10.Name = "Label10"
        Me.Label10.TabIndex = 18
        Me.Label10.Text = "Número:"
        '
        'txtNumero
        '
        Me.txtNumero.Location = New System.Drawing.Point(580, 109)
        Me.txtNumero.MaxLength = 20
        Me.txtNumero.Name = "txtNumero"
        Me.txtNumero.Size = New System.Drawing.Size(80, 23)
        Me.txtNumero.TabIndex = 19
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(15, 141)
        Me.Label11.Name = "Label11"
        Me.Label11.TabIndex = 20
        Me.Label11.Text = "Complemento:"
        '
        'txtComplemento
        '
        Me.txtComplemento.Location = New System.Drawing.Point(110, 138)
        Me.txtComplemento.MaxLength = 100
        Me.txtComplemento.Name = "txtComplemento"
        Me.txtComplemento.Size = New System.Drawing.Size(200, 23)
        Me.txtComplemento.TabIndex = 21
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(325, 141)
        Me.Label12.Name = "Label12"
        Me.Label12.TabIndex = 22
        Me.Label12.Text = "Bairro:"
        '
        'txtBairro
        '
        Me.txtBairro.Location = New System.Drawing.Point(375, 138)
        Me.txtBairro.MaxLength = 100
        Me.txtBairro.Name = "txtBairro"
        Me.txtBairro.Size = New System.Drawing.Size(285, 23)
        Me.txtBairro.TabIndex = 23
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(15, 170)
        Me.Label13.Name = "Label13"
        Me.Label13.TabIndex = 24
        Me.Label13.Text = "CEP:"
        '
        'txtCep
        '
        Me.txtCep.Location = New System.Drawing.Point(110, 167)
        Me.txtCep.MaxLength = 10
        Me.txtCep.Name = "txtCep"
        Me.txtCep.Size = New System.Drawing.Size(80, 23)
        Me.txtCep.TabIndex = 25
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(205, 170)
        Me.Label14.Name = "Label14"
        Me.Label14.TabIndex = 26
        Me.Label14.Text = "Cidade:"
        '
        'txtCidade
        '
        Me.txtCidade.Location = New System.Drawing.Point(255, 167)
        Me.txtCidade.MaxLength = 100
        Me.txtCidade.Name = "txtCidade"
        Me.txtCidade.Size = New System.Drawing.Size(255, 23)
        Me.txtCidade.TabIndex = 27
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(525, 170)
        Me.Label15.Name = "Label15"
        Me.Label15.TabIndex = 28
        Me.Label15.Text = "Cód. IBGE:"
        '
        'txtCodCidade
        '
        Me.txtCodCidade.Location = New System.Drawing.Point(595, 167)
        Me.txtCodCidade.Name = "txtCodCidade"
        Me.txtCodCidade.Size = New System.Drawing.Size(65, 23)
        Me.txtCodCidade.TabIndex = 29
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(15, 199)
        Me.Label16.Name = "Label16"
        Me.Label16.TabIndex = 30
        Me.Label16.Text = "UF:"
        '
        'txtUf
        '
        Me.txtUf.Location = New System.Drawing.Point(110, 196)
        Me.txtUf.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtUf.MaxLength = 2
        Me.txtUf.Name = "txtUf"
        Me.txtUf.Size = New System.Drawing.Size(35, 23)
        Me.txtUf.TabIndex = 31
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(160, 199)
        Me.Label17.Name = "Label17"
        Me.Label17.TabIndex = 32
        Me.Label17.Text = "Cód. UF:"
        '
        'txtCodUf
        '
        Me.txtCodUf.Location = New System.Drawing.Point(215, 196)
        Me.txtCodUf.Name = "txtCodUf"
        Me.txtCodUf.Size = New System.Drawing.Size(40, 23)
        Me.txtCodUf.TabIndex = 33
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(270, 199)
        Me.Label18.Name = "Label18"
        Me.Label18.TabIndex = 34
        Me.Label18.Text = "Alíquota de retenção (%):"
        '
        'txtAliquotaRetencao
        '
        Me.txtAliquotaRetencao.Location = New System.Drawing.Point(420, 196)
        Me.txtAliquotaRetencao.Text = "0,00"
        Me.txtAliquotaRetencao.Name = "txtAliquotaRetencao"
        Me.txtAliquotaRetencao.Size = New System.Drawing.Size(60, 23)
        Me.txtAliquotaRetencao.TabIndex = 35
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkEmitirNfe)
        Me.GroupBox2.Controls.Add(Me.Label19)
        Me.GroupBox2.Controls.Add(Me.Label20)
        Me.GroupBox2.Controls.Add(Me.cboNfeAvc)
        Me.GroupBox2.Controls.Add(Me.Label21)
        Me.GroupBox2.Controls.Add(Me.cboNfeAvulsa)
        Me.GroupBox2.Controls.Add(Me.Label22)
        Me.GroupBox2.Controls.Add(Me.cboNfeCci)
        Me.GroupBox2.Controls.Add(Me.Label23)
        Me.GroupBox2.Controls.Add(Me.cboNfeCct)
        Me.GroupBox2.Controls.Add(Me.Label24)
        Me.GroupBox2.Controls.Add(Me.txtNfeIcmsOrig)
        Me.GroupBox2.Controls.Add(Me.Label25)
        Me.GroupBox2.Controls.Add(Me.txtNfeIcmsCst)
        Me.GroupBox2.Controls.Add(Me.Label26)
        Me.GroupBox2.Controls.Add(Me.txtNfeIcmsModBc)
        Me.GroupBox2.Controls.Add(Me.Label27)
        Me.GroupBox2.Controls.Add(Me.txtNfeIcmsPIcms)
        Me.GroupBox2.Controls.Add(Me.Label28)
        Me.GroupBox2.Controls.Add(Me.txtNfeProdutoUnidade)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 268)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(676, 85)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "NF-e"
        '
        'chkEmitirNfe
        '
        Me.chkEmitirNfe.AutoSize = True
        Me.chkEmitirNfe.Location = New System.Drawing.Point(15, 24)
        Me.chkEmitirNfe.Checked = True
        Me.chkEmitirNfe.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkEmitirNfe.Name = "chkEmitirNfe"
        Me.chkEmitirNfe.TabIndex = 0
        Me.chkEmitirNfe.Text = "Emitir NF-e"
        Me.chkEmitirNfe.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(110, 25)
        Me.Label19.Name = "Label19"
        Me.Label19.TabIndex = 1
        Me.Label19.Text = "Por tipo de fatura (S/N; vazio segue a configuração):"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(460, 25)
        Me.Label20.Name = "Label20"
        Me.Label20.TabIndex = 2
        Me.Label20.Text = "AVC:"
        '
        'cboNfeAvc
        '
        Me.cboNfeAvc.Location = New System.Drawing.Point(492, 22)
        Me.cboNfeAvc.Items.AddRange(New Object() {"S", "N"})
        Me.cboNfeAvc.MaxLength = 1
        Me.cboNfeAvc.Name = "cboNfeAvc"
        Me.cboNfeAvc.Size = New System.Drawing.Size(45, 23)
        Me.cboNfeAvc.TabIndex = 3
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(548, 25)
        Me.Label21.Name = "Label21"
        Me.Label21.TabIndex = 4
        Me.Label21.Text = "Avulsa:"
        '
        'cboNfeAvulsa
        '
        Me.cboNfeAvulsa.Location = New System.Drawing.Point(595, 22)
        Me.cboNfeAvulsa.Items.AddRange(New Object() {"S", "N"})
        Me.cboNfeAvulsa.MaxLength = 1
        Me.cboNfeAvulsa.Name = "cboNfeAvulsa"
        Me.cboNfeAvulsa.Size = New System.Drawing.Size(45, 23)
        Me.cboNfeAvulsa.TabIndex = 5
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(15, 54)
        Me.Label22.Name = "Label22"
        Me.Label22.TabIndex = 6
        Me.Label22.Text = "CCI:"
        '
        'cboNfeCci
        '
        Me.cboNfeCci.Location = New System.Drawing.Point(45, 51)
        Me.cboNfeCci.Items.AddRange(New Object() {"S", "N"})
        Me.cboNfeCci.MaxLength = 1
        Me.cboNfeCci.Name = "cboNfeCci"
        Me.cboNfeCci.Size = New System.Drawing.Size(45, 23)
        Me.cboNfeCci.TabIndex = 7
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(100, 54)
        Me.Label23.Name = "Label23"
        Me.Label23.TabIndex = 8
        Me.Label23.Text = "CCT:"
        '
        'cboNfeCct
        '
        Me.cboNfeCct.Location = New System.Drawing.Point(132, 51)
        Me.cboNfeCct.Items.AddRange(New Object() {"S", "N"})
        Me.cboNfeCct.MaxLength = 1
        Me.cboNfeCct.Name = "cboNfeCct"
        Me.cboNfeCct.Size = New System.Drawing.Size(45, 23)
        Me.cboNfeCct.TabIndex = 9
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(190, 54)
        Me.Label24.Name = "Label24"
        Me.Label24.TabIndex = 10
        Me.Label24.Text = "ICMS orig.:"
        '
        'txtNfeIcmsOrig
        '
        Me.txtNfeIcmsOrig.Location = New System.Drawing.Point(255, 51)
        Me.txtNfeIcmsOrig.Name = "txtNfeIcmsOrig"
        Me.txtNfeIcmsOrig.Size = New System.Drawing.Size(35, 23)
        Me.txtNfeIcmsOrig.TabIndex = 11
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(300, 54)
        Me.Label25.Name = "Label25"
        Me.Label25.TabIndex = 12
        Me.Label25.Text = "CST:"
        '
        'txtNfeIcmsCst
        '
        Me.txtNfeIcmsCst.Location = New System.Drawing.Point(332, 51)
        Me.txtNfeIcmsCst.MaxLength = 3
        Me.txtNfeIcmsCst.Name = "txtNfeIcmsCst"
        Me.txtNfeIcmsCst.Size = New System.Drawing.Size(40, 23)
        Me.txtNfeIcmsCst.TabIndex = 13
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(382, 54)
        Me.Label26.Name = "Label26"
        Me.Label26.TabIndex = 14
        Me.Label26.Text = "Mod. BC:"
        '
        'txtNfeIcmsModBc
        '
        Me.txtNfeIcmsModBc.Location = New System.Drawing.Point(437, 51)
        Me.txtNfeIcmsModBc.Name = "txtNfeIcmsModBc"
        Me.txtNfeIcmsModBc.Size = New System.Drawing.Size(35, 23)
        Me.txtNfeIcmsModBc.TabIndex = 15
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(482, 54)
        Me.Label27.Name = "Label27"
        Me.Label27.TabIndex = 16
        Me.Label27.Text = "ICMS (%):"
        '
        'txtNfeIcmsPIcms
        '
        Me.txtNfeIcmsPIcms.Location = New System.Drawing.Point(540, 51)
        Me.txtNfeIcmsPIcms.Name = "txtNfeIcmsPIcms"
        Me.txtNfeIcmsPIcms.Size = New System.Drawing.Size(50, 23)
        Me.txtNfeIcmsPIcms.TabIndex = 17
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(598, 54)
        Me.Label28.Name = "Label28"
        Me.Label28.TabIndex = 18
        Me.Label28.Text = "Un.:"
        '
        'txtNfeProdutoUnidade
        '
        Me.txtNfeProdutoUnidade.Location = New System.Drawing.Point(625, 51)
        Me.txtNfeProdutoUnidade.MaxLength = 6
        Me.txtNfeProdutoUnidade.Name = "txtNfeProdutoUnidade"
        Me.txtNfeProdutoUnidade.Size = New System.Drawing.Size(40, 23)
        Me.txtNfeProdutoUnidade.TabIndex = 19
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.dgvContatos)
        Me.GroupBox3.Controls.Add(Me.btAdicionarContato)
        Me.GroupBox3.Controls.Add(Me.btRemoverContato)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 359)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(676, 185)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Contatos (o de documento recebe a fatura e o boleto; os demais, cópia)"
        '
        'dgvContatos
        '
        Me.dgvContatos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colIdContato, Me.colNome, Me.colDoc, Me.colEnviarFatura})
        Me.dgvContatos.Location = New System.Drawing.Point(15, 22)
        Me.dgvContatos.AllowUserToAddRows = False
        Me.dgvContatos.AllowUserToDeleteRows = False
        Me.dgvContatos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvContatos.RowHeadersVisible = False
        Me.dgvContatos.Name = "dgvContatos"
        Me.dgvContatos.Size = New System.Drawing.Size(560, 150)
        Me.dgvContatos.TabIndex = 0
        '
        'colIdContato
        '
        Me.colIdContato.HeaderText = "Código"
        Me.colIdContato.ReadOnly = True
        Me.colIdContato.Width = 70
        Me.colIdContato.Name = "colIdContato"
        '
        'colNome
        '
        Me.colNome.HeaderText = "Nome"
        Me.colNome.ReadOnly = True
        Me.colNome.Width = 300
        Me.colNome.Name = "colNome"
        '
        'colDoc
        '
        Me.colDoc.HeaderText = "DOC"
        Me.colDoc.Width = 90
        Me.colDoc.Name = "colDoc"
        '
        'colEnviarFatura
        '
        Me.colEnviarFatura.HeaderText = "Enviar fatura"
        Me.colEnviarFatura.Width = 90
        Me.colEnviarFatura.Name = "colEnviarFatura"
        '
        'btAdicionarContato
        '
        Me.btAdicionarContato.Location = New System.Drawing.Point(585, 22)
        Me.btAdicionarContato.Name = "btAdicionarContato"
        Me.btAdicionarContato.Size = New System.Drawing.Size(75, 25)
        Me.btAdicionarContato.TabIndex = 1
        Me.btAdicionarContato.Text = "Adicionar"
        Me.btAdicionarContato.UseVisualStyleBackColor = True
        '
        'btRemoverContato
        '
        Me.btRemoverContato.Location = New System.Drawing.Point(585, 52)
        Me.btRemoverContato.Name = "btRemoverContato"
        Me.btRemoverContato.Size = New System.Drawing.Size(75, 25)
        Me.btRemoverContato.TabIndex = 2
        Me.btRemoverContato.Text = "Remover"
        Me.btRemoverContato.UseVisualStyleBackColor = True
        '
        'frmCadastroClientes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(700, 556)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.ToolStripEx1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmCadastroClientes"
        Me.Text = "Cadastro de Clientes"
        Me.ToolStripEx1.ResumeLayout(False)
        Me.ToolStripEx1.PerformLayout()
        CType(Me.dgvContatos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStripEx1 As FatTransmissão.NET.ToolStripEx
    Friend WithEvents btNovo As System.Windows.Forms.ToolStripButton
    Friend WithEvents btSalvar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btExcluir As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btLocalizar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btFechar As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCodigo As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCodigoSamp As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtCust As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtSigla As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtRazaoSocial As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtCnpj As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtInscricaoEstadual As FatTransmissão.NET.TextBoxEx
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtInscricaoMunicipal As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtEndereco As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtNumero As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtComplemento As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtBairro As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtCep As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtCidade As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtCodCidade As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtUf As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtCodUf As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtAliquotaRetencao As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents chkEmitirNfe As System.Windows.Forms.CheckBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents cboNfeAvc As System.Windows.Forms.ComboBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents cboNfeAvulsa As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents cboNfeCci As System.Windows.Forms.ComboBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents cboNfeCct As System.Windows.Forms.ComboBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtNfeIcmsOrig As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtNfeIcmsCst As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtNfeIcmsModBc As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents txtNfeIcmsPIcms As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txtNfeProdutoUnidade As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvContatos As System.Windows.Forms.DataGridView
    Friend WithEvents colIdContato As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colNome As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDoc As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colEnviarFatura As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents btAdicionarContato As System.Windows.Forms.Button
    Friend WithEvents btRemoverContato As System.Windows.Forms.Button
End Class
