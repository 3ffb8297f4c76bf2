<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNFeExportarArquivoTexto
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
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNFeExportarArquivoTexto))
		Me.lvFaturas = New System.Windows.Forms.ListView()
		Me.colIdFatura = New System.Windows.Forms.ColumnHeader()
		Me.colCliente = New System.Windows.Forms.ColumnHeader()
		Me.colDataEmissao = New System.Windows.Forms.ColumnHeader()
		Me.colValorTotal = New System.Windows.Forms.ColumnHeader()
		Me.colNroNFe = New System.Windows.Forms.ColumnHeader()
		Me.colUpdateIdNFe = New System.Windows.Forms.ColumnHeader()
		Me.colTipoFatura = New System.Windows.Forms.ColumnHeader()
		Me.GroupBox1 = New System.Windows.Forms.GroupBox()
		Me.llListarSemNumeroNFe = New System.Windows.Forms.LinkLabel()
		Me.llListarTodos = New System.Windows.Forms.LinkLabel()
		Me.Label6 = New System.Windows.Forms.Label()
		Me.llMarcarNenhum = New System.Windows.Forms.LinkLabel()
		Me.llMarcarTodos = New System.Windows.Forms.LinkLabel()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.txtValorTotal = New System.Windows.Forms.TextBox()
		Me.GroupBox2 = New System.Windows.Forms.GroupBox()
		Me.dtpCompetencia = New System.Windows.Forms.DateTimePicker()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.GroupBox3 = New System.Windows.Forms.GroupBox()
		Me.btProcurarPasta = New System.Windows.Forms.Button()
		Me.txtCaminhoTxt = New System.Windows.Forms.TextBox()
		Me.dialogCaminhoTxt = New System.Windows.Forms.FolderBrowserDialog()
		Me.gbOpcoes = New System.Windows.Forms.GroupBox()
		Me.btAtualizarBancos = New System.Windows.Forms.Button()
		Me.cbBancos = New System.Windows.Forms.ComboBox()
		Me.chkExibirDadosBancariosDanfe = New System.Windows.Forms.CheckBox()
		Me.chkExibirParcelasDanfe = New System.Windows.Forms.CheckBox()
		Me.GroupBox4 = New System.Windows.Forms.GroupBox()
		Me.cbDataSaida = New System.Windows.Forms.ComboBox()
		Me.Label7 = New System.Windows.Forms.Label()
		Me.cbDataEmissao = New System.Windows.Forms.ComboBox()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.chkExportarParcelas = New System.Windows.Forms.CheckBox()
		Me.GroupBox5 = New System.Windows.Forms.GroupBox()
		Me.cbContratoConcessao = New System.Windows.Forms.ComboBox()
		Me.txtCodigoConcessao = New System.Windows.Forms.TextBox()
		Me.GroupBox6 = New System.Windows.Forms.GroupBox()
		Me.GroupBox7 = New System.Windows.Forms.GroupBox()
		Me.pBar = New FatTransmissão.NET.ProgressBarEx()
		Me.tsMenuPrincipal = New FatTransmissão.NET.ToolStripEx()
		Me.btAnalisar = New System.Windows.Forms.ToolStripButton()
		Me.btExportar = New System.Windows.Forms.ToolStripButton()
		Me.separador1 = New System.Windows.Forms.ToolStripSeparator()
		Me.btFechar = New System.Windows.Forms.ToolStripButton()
		Me.GroupBox1.SuspendLayout()
		Me.GroupBox2.SuspendLayout()
		Me.GroupBox3.SuspendLayout()
		Me.gbOpcoes.SuspendLayout()
		Me.GroupBox4.SuspendLayout()
		Me.GroupBox5.SuspendLayout()
		Me.GroupBox6.SuspendLayout()
		Me.GroupBox7.SuspendLayout()
		CType(Me.pBar, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.tsMenuPrincipal.SuspendLayout()
		Me.SuspendLayout()
		'
		'lvFaturas
		'
		Me.lvFaturas.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lvFaturas.CheckBoxes = True
		Me.lvFaturas.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colIdFatura, Me.colCliente, Me.colDataEmissao, Me.colValorTotal, Me.colNroNFe, Me.colUpdateIdNFe, Me.colTipoFatura})
		Me.lvFaturas.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lvFaturas.FullRowSelect = True
		Me.lvFaturas.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
		Me.lvFaturas.HideSelection = False
		Me.lvFaturas.Location = New System.Drawing.Point(18, 22)
		Me.lvFaturas.Name = "lvFaturas"
		Me.lvFaturas.Size = New System.Drawing.Size(756, 218)
		Me.lvFaturas.TabIndex = 0
		Me.lvFaturas.UseCompatibleStateImageBehavior = False
		Me.lvFaturas.View = System.Windows.Forms.View.Details
		'
		'colIdFatura
		'
		Me.colIdFatura.Text = "Fatura"
		Me.colIdFatura.Width = 70
		'
		'colCliente
		'
		Me.colCliente.DisplayIndex = 2
		Me.colCliente.Text = "Cliente"
		Me.colCliente.Width = 356
		'
		'colDataEmissao
		'
		Me.colDataEmissao.DisplayIndex = 3
		Me.colDataEmissao.Text = "Data Emissão"
		Me.colDataEmissao.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.colDataEmissao.Width = 90
		'
		'colValorTotal
		'
		Me.colValorTotal.DisplayIndex = 5
		Me.colValorTotal.Text = "Valor Total (R$)"
		Me.colValorTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.colValorTotal.Width = 100
		'
		'colNroNFe
		'
		Me.colNroNFe.DisplayIndex = 1
		Me.colNroNFe.Text = "Nº NFe"
		Me.colNroNFe.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'colUpdateIdNFe
		'
		Me.colUpdateIdNFe.DisplayIndex = 6
		Me.colUpdateIdNFe.Text = "Update?"
		Me.colUpdateIdNFe.Width = 0
		'
		'colTipoFatura
		'
		Me.colTipoFatura.DisplayIndex = 4
		Me.colTipoFatura.Text = "Tipo"
		'
		'GroupBox1
		'
		Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.GroupBox1.Controls.Add(Me.llListarSemNumeroNFe)
		Me.GroupBox1.Controls.Add(Me.llListarTodos)
		Me.GroupBox1.Controls.Add(Me.Label6)
		Me.GroupBox1.Controls.Add(Me.llMarcarNenhum)
		Me.GroupBox1.Controls.Add(Me.llMarcarTodos)
		Me.GroupBox1.Controls.Add(Me.Label4)
		Me.GroupBox1.Controls.Add(Me.Label3)
		Me.GroupBox1.Controls.Add(Me.txtValorTotal)
		Me.GroupBox1.Controls.Add(Me.lvFaturas)
		Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GroupBox1.Location = New System.Drawing.Point(12, 208)
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.Padding = New System.Windows.Forms.Padding(15, 3, 15, 7)
		Me.GroupBox1.Size = New System.Drawing.Size(792, 279)
		Me.GroupBox1.TabIndex = 5
		Me.GroupBox1.TabStop = False
		Me.GroupBox1.Text = "Faturas encontradas no período selecionado"
		'
		'llListarSemNumeroNFe
		'
		Me.llListarSemNumeroNFe.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.llListarSemNumeroNFe.AutoSize = True
		Me.llListarSemNumeroNFe.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.llListarSemNumeroNFe.Location = New System.Drawing.Point(105, 249)
		Me.llListarSemNumeroNFe.Name = "llListarSemNumeroNFe"
		Me.llListarSemNumeroNFe.Size = New System.Drawing.Size(120, 15)
		Me.llListarSemNumeroNFe.TabIndex = 3
		Me.llListarSemNumeroNFe.TabStop = True
		Me.llListarSemNumeroNFe.Text = "Sem número de NF-e"
		'
		'llListarTodos
		'
		Me.llListarTodos.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.llListarTodos.AutoSize = True
		Me.llListarTodos.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.llListarTodos.Location = New System.Drawing.Point(59, 249)
		Me.llListarTodos.Name = "llListarTodos"
		Me.llListarTodos.Size = New System.Drawing.Size(39, 15)
		Me.llListarTodos.TabIndex = 2
		Me.llListarTodos.TabStop = True
		Me.llListarTodos.Text = "Todos"
		'
		'Label6
		'
		Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.Label6.AutoSize = True
		Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label6.Location = New System.Drawing.Point(15, 249)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(38, 15)
		Me.Label6.TabIndex = 1
		Me.Label6.Text = "Listar:"
		'
		'llMarcarNenhum
		'
		Me.llMarcarNenhum.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.llMarcarNenhum.AutoSize = True
		Me.llMarcarNenhum.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.llMarcarNenhum.Location = New System.Drawing.Point(401, 249)
		Me.llMarcarNenhum.Name = "llMarcarNenhum"
		Me.llMarcarNenhum.Size = New System.Drawing.Size(54, 15)
		Me.llMarcarNenhum.TabIndex = 6
		Me.llMarcarNenhum.TabStop = True
		Me.llMarcarNenhum.Text = "Nenhum"
		'
		'llMarcarTodos
		'
		Me.llMarcarTodos.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.llMarcarTodos.AutoSize = True
		Me.llMarcarTodos.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.llMarcarTodos.Location = New System.Drawing.Point(355, 249)
		Me.llMarcarTodos.Name = "llMarcarTodos"
		Me.llMarcarTodos.Size = New System.Drawing.Size(39, 15)
		Me.llMarcarTodos.TabIndex = 5
		Me.llMarcarTodos.TabStop = True
		Me.llMarcarTodos.Text = "Todos"
		'
		'Label4
		'
		Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.Label4.AutoSize = True
		Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.Location = New System.Drawing.Point(302, 249)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(47, 15)
		Me.Label4.TabIndex = 4
		Me.Label4.Text = "Marcar:"
		'
		'Label3
		'
		Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Label3.AutoSize = True
		Me.Label3.Location = New System.Drawing.Point(532, 249)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(94, 15)
		Me.Label3.TabIndex = 7
		Me.Label3.Text = "Valor Total (R$):"
		'
		'txtValorTotal
		'
		Me.txtValorTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.txtValorTotal.Location = New System.Drawing.Point(634, 246)
		Me.txtValorTotal.Name = "txtValorTotal"
		Me.txtValorTotal.Size = New System.Drawing.Size(140, 23)
		Me.txtValorTotal.TabIndex = 8
		Me.txtValorTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'GroupBox2
		'
		Me.GroupBox2.Controls.Add(Me.dtpCompetencia)
		Me.GroupBox2.Controls.Add(Me.Label1)
		Me.GroupBox2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GroupBox2.Location = New System.Drawing.Point(167, 57)
		Me.GroupBox2.Name = "GroupBox2"
		Me.GroupBox2.Padding = New System.Windows.Forms.Padding(15, 3, 15, 7)
		Me.GroupBox2.Size = New System.Drawing.Size(164, 55)
		Me.GroupBox2.TabIndex = 0
		Me.GroupBox2.TabStop = False
		Me.GroupBox2.Text = "Competência"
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
		'GroupBox3
		'
		Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.GroupBox3.Controls.Add(Me.btProcurarPasta)
		Me.GroupBox3.Controls.Add(Me.txtCaminhoTxt)
		Me.GroupBox3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GroupBox3.Location = New System.Drawing.Point(337, 57)
		Me.GroupBox3.Name = "GroupBox3"
		Me.GroupBox3.Padding = New System.Windows.Forms.Padding(15, 3, 15, 7)
		Me.GroupBox3.Size = New System.Drawing.Size(467, 55)
		Me.GroupBox3.TabIndex = 1
		Me.GroupBox3.TabStop = False
		Me.GroupBox3.Text = "Pasta de gravação do arquivo exportado"
		'
		'btProcurarPasta
		'
		Me.btProcurarPasta.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.btProcurarPasta.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btProcurarPasta.Image = CType(resources.GetObject("btProcurarPasta.Image"), System.Drawing.Image)
		Me.btProcurarPasta.Location = New System.Drawing.Point(425, 21)
		Me.btProcurarPasta.Name = "btProcurarPasta"
		Me.btProcurarPasta.Size = New System.Drawing.Size(25, 25)
		Me.btProcurarPasta.TabIndex = 1
		Me.btProcurarPasta.UseVisualStyleBackColor = True
		'
		'txtCaminhoTxt
		'
		Me.txtCaminhoTxt.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.txtCaminhoTxt.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtCaminhoTxt.Location = New System.Drawing.Point(18, 22)
		Me.txtCaminhoTxt.Name = "txtCaminhoTxt"
		Me.txtCaminhoTxt.ReadOnly = True
		Me.txtCaminhoTxt.Size = New System.Drawing.Size(407, 23)
		Me.txtCaminhoTxt.TabIndex = 0
		'
		'dialogCaminhoTxt
		'
		Me.dialogCaminhoTxt.Description = "Caminho de gravação do arquivo TXT..."
		Me.dialogCaminhoTxt.ShowNewFolderButton = False
		'
		'gbOpcoes
		'
		Me.gbOpcoes.Controls.Add(Me.btAtualizarBancos)
		Me.gbOpcoes.Controls.Add(Me.cbBancos)
		Me.gbOpcoes.Controls.Add(Me.chkExibirDadosBancariosDanfe)
		Me.gbOpcoes.Controls.Add(Me.chkExibirParcelasDanfe)
		Me.gbOpcoes.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.gbOpcoes.Location = New System.Drawing.Point(316, 118)
		Me.gbOpcoes.Name = "gbOpcoes"
		Me.gbOpcoes.Padding = New System.Windows.Forms.Padding(15, 3, 15, 7)
		Me.gbOpcoes.Size = New System.Drawing.Size(341, 84)
		Me.gbOpcoes.TabIndex = 3
		Me.gbOpcoes.TabStop = False
		Me.gbOpcoes.Text = "Opções do Campo `Info. Adicionais`"
		'
		'btAtualizarBancos
		'
		Me.btAtualizarBancos.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.btAtualizarBancos.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btAtualizarBancos.Image = CType(resources.GetObject("btAtualizarBancos.Image"), System.Drawing.Image)
		Me.btAtualizarBancos.Location = New System.Drawing.Point(299, 50)
		Me.btAtualizarBancos.Name = "btAtualizarBancos"
		Me.btAtualizarBancos.Size = New System.Drawing.Size(24, 25)
		Me.btAtualizarBancos.TabIndex = 2
		Me.btAtualizarBancos.UseVisualStyleBackColor = True
		'
		'cbBancos
		'
		Me.cbBancos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cbBancos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cbBancos.DropDownWidth = 400
		Me.cbBancos.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cbBancos.FormattingEnabled = True
		Me.cbBancos.Location = New System.Drawing.Point(18, 51)
		Me.cbBancos.Name = "cbBancos"
		Me.cbBancos.Size = New System.Drawing.Size(281, 23)
		Me.cbBancos.TabIndex = 1
		'
		'chkExibirDadosBancariosDanfe
		'
		Me.chkExibirDadosBancariosDanfe.AutoSize = True
		Me.chkExibirDadosBancariosDanfe.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkExibirDadosBancariosDanfe.Location = New System.Drawing.Point(18, 24)
		Me.chkExibirDadosBancariosDanfe.Name = "chkExibirDadosBancariosDanfe"
		Me.chkExibirDadosBancariosDanfe.Size = New System.Drawing.Size(143, 19)
		Me.chkExibirDadosBancariosDanfe.TabIndex = 0
		Me.chkExibirDadosBancariosDanfe.Text = "Exibir dados bancários"
		Me.chkExibirDadosBancariosDanfe.UseVisualStyleBackColor = True
		'
		'chkExibirParcelasDanfe
		'
		Me.chkExibirParcelasDanfe.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.chkExibirParcelasDanfe.AutoSize = True
		Me.chkExibirParcelasDanfe.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkExibirParcelasDanfe.Location = New System.Drawing.Point(223, 24)
		Me.chkExibirParcelasDanfe.Name = "chkExibirParcelasDanfe"
		Me.chkExibirParcelasDanfe.Size = New System.Drawing.Size(100, 19)
		Me.chkExibirParcelasDanfe.TabIndex = 3
		Me.chkExibirParcelasDanfe.Text = "Exibir parcelas"
		Me.chkExibirParcelasDanfe.UseVisualStyleBackColor = True
		'
		'GroupBox4
		'
		Me.GroupBox4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.GroupBox4.Controls.Add(Me.cbDataSaida)
		Me.GroupBox4.Controls.Add(Me.Label7)
		Me.GroupBox4.Controls.Add(Me.cbDataEmissao)
		Me.GroupBox4.Controls.Add(Me.Label5)
		Me.GroupBox4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GroupBox4.Location = New System.Drawing.Point(12, 118)
		Me.GroupBox4.Name = "GroupBox4"
		Me.GroupBox4.Padding = New System.Windows.Forms.Padding(15, 3, 15, 7)
		Me.GroupBox4.Size = New System.Drawing.Size(298, 84)
		Me.GroupBox4.TabIndex = 2
		Me.GroupBox4.TabStop = False
		Me.GroupBox4.Text = "Opções de Datas"
		'
		'cbDataSaida
		'
		Me.cbDataSaida.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cbDataSaida.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cbDataSaida.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cbDataSaida.FormattingEnabled = True
		Me.cbDataSaida.Items.AddRange(New Object() {"Data de emissão da fatura", "Data de hoje"})
		Me.cbDataSaida.Location = New System.Drawing.Point(120, 51)
		Me.cbDataSaida.Name = "cbDataSaida"
		Me.cbDataSaida.Size = New System.Drawing.Size(160, 23)
		Me.cbDataSaida.TabIndex = 3
		'
		'Label7
		'
		Me.Label7.AutoSize = True
		Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label7.Location = New System.Drawing.Point(33, 54)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(81, 15)
		Me.Label7.TabIndex = 2
		Me.Label7.Text = "Data de Saída:"
		'
		'cbDataEmissao
		'
		Me.cbDataEmissao.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cbDataEmissao.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cbDataEmissao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cbDataEmissao.FormattingEnabled = True
		Me.cbDataEmissao.Items.AddRange(New Object() {"Data de emissão da fatura", "Data de hoje"})
		Me.cbDataEmissao.Location = New System.Drawing.Point(120, 22)
		Me.cbDataEmissao.Name = "cbDataEmissao"
		Me.cbDataEmissao.Size = New System.Drawing.Size(160, 23)
		Me.cbDataEmissao.TabIndex = 1
		'
		'Label5
		'
		Me.Label5.AutoSize = True
		Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.Location = New System.Drawing.Point(18, 25)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(96, 15)
		Me.Label5.TabIndex = 0
		Me.Label5.Text = "Data de Emissão:"
		'
		'chkExportarParcelas
		'
		Me.chkExportarParcelas.AutoSize = True
		Me.chkExportarParcelas.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkExportarParcelas.Location = New System.Drawing.Point(18, 24)
		Me.chkExportarParcelas.Name = "chkExportarParcelas"
		Me.chkExportarParcelas.Size = New System.Drawing.Size(115, 19)
		Me.chkExportarParcelas.TabIndex = 0
		Me.chkExportarParcelas.Text = "Exportar Parcelas"
		Me.chkExportarParcelas.UseVisualStyleBackColor = True
		'
		'GroupBox5
		'
		Me.GroupBox5.Controls.Add(Me.cbContratoConcessao)
		Me.GroupBox5.Controls.Add(Me.txtCodigoConcessao)
		Me.GroupBox5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GroupBox5.Location = New System.Drawing.Point(12, 57)
		Me.GroupBox5.Name = "GroupBox5"
		Me.GroupBox5.Padding = New System.Windows.Forms.Padding(15, 3, 15, 7)
		Me.GroupBox5.Size = New System.Drawing.Size(149, 55)
		Me.GroupBox5.TabIndex = 8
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
		'GroupBox6
		'
		Me.GroupBox6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.GroupBox6.Controls.Add(Me.pBar)
		Me.GroupBox6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GroupBox6.Location = New System.Drawing.Point(12, 493)
		Me.GroupBox6.Name = "GroupBox6"
		Me.GroupBox6.Padding = New System.Windows.Forms.Padding(15, 3, 15, 7)
		Me.GroupBox6.Size = New System.Drawing.Size(792, 55)
		Me.GroupBox6.TabIndex = 6
		Me.GroupBox6.TabStop = False
		Me.GroupBox6.Text = "Progresso"
		'
		'GroupBox7
		'
		Me.GroupBox7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.GroupBox7.Controls.Add(Me.chkExportarParcelas)
		Me.GroupBox7.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GroupBox7.Location = New System.Drawing.Point(663, 118)
		Me.GroupBox7.Name = "GroupBox7"
		Me.GroupBox7.Padding = New System.Windows.Forms.Padding(15, 3, 15, 7)
		Me.GroupBox7.Size = New System.Drawing.Size(140, 84)
		Me.GroupBox7.TabIndex = 4
		Me.GroupBox7.TabStop = False
		Me.GroupBox7.Text = "Outras Opções"
		'
		'pBar
		'
		Me.pBar.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.pBar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
		Me.pBar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.pBar.Location = New System.Drawing.Point(18, 22)
		Me.pBar.Name = "pBar"
		Me.pBar.ShowReflection = False
		Me.pBar.Size = New System.Drawing.Size(756, 23)
		Me.pBar.TabIndex = 1
		Me.pBar.TabStop = False
		'
		'tsMenuPrincipal
		'
		Me.tsMenuPrincipal.ImageScalingSize = New System.Drawing.Size(32, 32)
		Me.tsMenuPrincipal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btAnalisar, Me.btExportar, Me.separador1, Me.btFechar})
		Me.tsMenuPrincipal.Location = New System.Drawing.Point(0, 0)
		Me.tsMenuPrincipal.Name = "tsMenuPrincipal"
		Me.tsMenuPrincipal.Size = New System.Drawing.Size(816, 54)
		Me.tsMenuPrincipal.TabIndex = 7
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
		'btExportar
		'
		Me.btExportar.Image = CType(resources.GetObject("btExportar.Image"), System.Drawing.Image)
		Me.btExportar.ImageTransparentColor = System.Drawing.Color.Silver
		Me.btExportar.Name = "btExportar"
		Me.btExportar.Size = New System.Drawing.Size(54, 51)
		Me.btExportar.Text = "Exportar"
		Me.btExportar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.btExportar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
		'
		'separador1
		'
		Me.separador1.Name = "separador1"
		Me.separador1.Size = New System.Drawing.Size(6, 54)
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
		'frmNFeExportarArquivoTexto
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(816, 560)
		Me.Controls.Add(Me.GroupBox7)
		Me.Controls.Add(Me.GroupBox6)
		Me.Controls.Add(Me.GroupBox5)
		Me.Controls.Add(Me.GroupBox4)
		Me.Controls.Add(Me.gbOpcoes)
		Me.Controls.Add(Me.GroupBox3)
		Me.Controls.Add(Me.GroupBox2)
		Me.Controls.Add(Me.GroupBox1)
		Me.Controls.Add(Me.tsMenuPrincipal)
		Me.KeyPreview = True
		Me.MaximizeBox = False
		Me.Name = "frmNFeExportarArquivoTexto"
		Me.Text = "Exportação de Arquivo Texto Para o Emissor de NF-e"
		Me.GroupBox1.ResumeLayout(False)
		Me.GroupBox1.PerformLayout()
		Me.GroupBox2.ResumeLayout(False)
		Me.GroupBox2.PerformLayout()
		Me.GroupBox3.ResumeLayout(False)
		Me.GroupBox3.PerformLayout()
		Me.gbOpcoes.ResumeLayout(False)
		Me.gbOpcoes.PerformLayout()
		Me.GroupBox4.ResumeLayout(False)
		Me.GroupBox4.PerformLayout()
		Me.GroupBox5.ResumeLayout(False)
		Me.GroupBox5.PerformLayout()
		Me.GroupBox6.ResumeLayout(False)
		Me.GroupBox7.ResumeLayout(False)
		Me.GroupBox7.PerformLayout()
		CType(Me.pBar, System.ComponentModel.ISupportInitialize).EndInit()
		Me.tsMenuPrincipal.ResumeLayout(False)
		Me.tsMenuPrincipal.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents lvFaturas As System.Windows.Forms.ListView
	Friend WithEvents colIdFatura As System.Windows.Forms.ColumnHeader
	Friend WithEvents colCliente As System.Windows.Forms.ColumnHeader
	Friend WithEvents colDataEmissao As System.Windows.Forms.ColumnHeader
	Friend WithEvents colValorTotal As System.Windows.Forms.ColumnHeader
	Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents dtpCompetencia As System.Windows.Forms.DateTimePicker
	Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
	Friend WithEvents txtCaminhoTxt As System.Windows.Forms.TextBox
	Friend WithEvents btProcurarPasta As System.Windows.Forms.Button
	Friend WithEvents dialogCaminhoTxt As System.Windows.Forms.FolderBrowserDialog
	Friend WithEvents gbOpcoes As System.Windows.Forms.GroupBox
	Friend WithEvents chkExibirParcelasDanfe As System.Windows.Forms.CheckBox
	Friend WithEvents chkExibirDadosBancariosDanfe As System.Windows.Forms.CheckBox
	Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
	Friend WithEvents chkExportarParcelas As System.Windows.Forms.CheckBox
	Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
	Friend WithEvents cbContratoConcessao As System.Windows.Forms.ComboBox
	Friend WithEvents txtCodigoConcessao As System.Windows.Forms.TextBox
	Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
	Friend WithEvents cbBancos As System.Windows.Forms.ComboBox
	Friend WithEvents txtValorTotal As System.Windows.Forms.TextBox
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents tsMenuPrincipal As FatTransmissão.NET.ToolStripEx
	Friend WithEvents btAnalisar As System.Windows.Forms.ToolStripButton
	Friend WithEvents btExportar As System.Windows.Forms.ToolStripButton
	Friend WithEvents separador1 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents btFechar As System.Windows.Forms.ToolStripButton
	Friend WithEvents llMarcarNenhum As System.Windows.Forms.LinkLabel
	Friend WithEvents llMarcarTodos As System.Windows.Forms.LinkLabel
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents btAtualizarBancos As System.Windows.Forms.Button
	Friend WithEvents colNroNFe As System.Windows.Forms.ColumnHeader
	Friend WithEvents cbDataEmissao As System.Windows.Forms.ComboBox
	Friend WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents colUpdateIdNFe As System.Windows.Forms.ColumnHeader
	Friend WithEvents llListarSemNumeroNFe As System.Windows.Forms.LinkLabel
	Friend WithEvents llListarTodos As System.Windows.Forms.LinkLabel
	Friend WithEvents Label6 As System.Windows.Forms.Label
	Friend WithEvents pBar As FatTransmissão.NET.ProgressBarEx
	Friend WithEvents colTipoFatura As System.Windows.Forms.ColumnHeader
	Friend WithEvents cbDataSaida As System.Windows.Forms.ComboBox
	Friend WithEvents Label7 As System.Windows.Forms.Label
	Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
End Class
