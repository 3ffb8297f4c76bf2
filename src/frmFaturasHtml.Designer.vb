<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFaturasHtml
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFaturasHtml))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.pBar = New ProgressBarEx
        Me.btCarregarComboContasEmail = New System.Windows.Forms.Button
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.cbContasEmail = New System.Windows.Forms.ComboBox
        Me.chkIncluirBoletos = New System.Windows.Forms.CheckBox
        Me.btExecutar = New System.Windows.Forms.Button
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.rbGerarDisco = New System.Windows.Forms.RadioButton
        Me.rbEnviarSelecionada = New System.Windows.Forms.RadioButton
        Me.rbEnviarTodas = New System.Windows.Forms.RadioButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtNFe = New System.Windows.Forms.TextBox
        Me.rbPorNFe = New System.Windows.Forms.RadioButton
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmbTipoFaturas = New System.Windows.Forms.ComboBox
        Me.cbContratoConcessao = New System.Windows.Forms.ComboBox
        Me.txtCodigoOns = New System.Windows.Forms.TextBox
        Me.txtCodigoConcessao = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.chkListarFaturasEnviadas = New System.Windows.Forms.CheckBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.txtFatura = New System.Windows.Forms.TextBox
        Me.rbPorCompetencia = New System.Windows.Forms.RadioButton
        Me.txtFaixaInicial = New System.Windows.Forms.TextBox
        Me.btLocalizar = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.rbPorFatura = New System.Windows.Forms.RadioButton
        Me.txtFaixaFinal = New System.Windows.Forms.TextBox
        Me.dtpCompetencia = New System.Windows.Forms.DateTimePicker
        Me.rbPorFaixaFatura = New System.Windows.Forms.RadioButton
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.lvFaturas = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.colNFe = New System.Windows.Forms.ColumnHeader
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel
        Me.ToolStrip1 = New ToolStripEx
        Me.btSalvar = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.btImprimir = New System.Windows.Forms.ToolStripSplitButton
        Me.MenuConfigurarPagina = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuVisualizarImpressao = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuImprimir = New System.Windows.Forms.ToolStripMenuItem
        Me.cbVisualizar = New System.Windows.Forms.ToolStripComboBox
        Me.labelVisualizar = New System.Windows.Forms.ToolStripLabel
        Me.WebBrowser = New System.Windows.Forms.WebBrowser
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.llExportarLog = New System.Windows.Forms.LinkLabel
        Me.lbLog = New System.Windows.Forms.ListBox
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.pBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 329.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.SplitContainer1, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1104, 662)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.GroupBox2, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.GroupBox1, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.GroupBox4, 0, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 247.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 184.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(329, 662)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.pBar)
        Me.GroupBox2.Controls.Add(Me.btCarregarComboContasEmail)
        Me.GroupBox2.Controls.Add(Me.Panel4)
        Me.GroupBox2.Controls.Add(Me.cbContasEmail)
        Me.GroupBox2.Controls.Add(Me.chkIncluirBoletos)
        Me.GroupBox2.Controls.Add(Me.btExecutar)
        Me.GroupBox2.Controls.Add(Me.Panel3)
        Me.GroupBox2.Controls.Add(Me.rbGerarDisco)
        Me.GroupBox2.Controls.Add(Me.rbEnviarSelecionada)
        Me.GroupBox2.Controls.Add(Me.rbEnviarTodas)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(10, 483)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(10, 5, 10, 5)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(15, 3, 15, 7)
        Me.GroupBox2.Size = New System.Drawing.Size(309, 174)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Opções"
        '
        'pBar
        '
        Me.pBar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pBar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pBar.Location = New System.Drawing.Point(18, 141)
        Me.pBar.Name = "pBar"
        Me.pBar.Size = New System.Drawing.Size(178, 22)
        Me.pBar.TabIndex = 8
        Me.pBar.TabStop = False
        '
        'btCarregarComboContasEmail
        '
        Me.btCarregarComboContasEmail.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btCarregarComboContasEmail.Image = CType(resources.GetObject("btCarregarComboContasEmail.Image"), System.Drawing.Image)
        Me.btCarregarComboContasEmail.Location = New System.Drawing.Point(267, 71)
        Me.btCarregarComboContasEmail.Name = "btCarregarComboContasEmail"
        Me.btCarregarComboContasEmail.Size = New System.Drawing.Size(24, 25)
        Me.btCarregarComboContasEmail.TabIndex = 3
        Me.btCarregarComboContasEmail.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel4.Location = New System.Drawing.Point(18, 101)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(273, 1)
        Me.Panel4.TabIndex = 4
        '
        'cbContasEmail
        '
        Me.cbContasEmail.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbContasEmail.DropDownWidth = 300
        Me.cbContasEmail.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbContasEmail.FormattingEnabled = True
        Me.cbContasEmail.Location = New System.Drawing.Point(18, 72)
        Me.cbContasEmail.Name = "cbContasEmail"
        Me.cbContasEmail.Size = New System.Drawing.Size(249, 23)
        Me.cbContasEmail.TabIndex = 2
        '
        'chkIncluirBoletos
        '
        Me.chkIncluirBoletos.AutoSize = True
        Me.chkIncluirBoletos.Checked = True
        Me.chkIncluirBoletos.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIncluirBoletos.Enabled = False
        Me.chkIncluirBoletos.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIncluirBoletos.Location = New System.Drawing.Point(190, 109)
        Me.chkIncluirBoletos.Name = "chkIncluirBoletos"
        Me.chkIncluirBoletos.Size = New System.Drawing.Size(101, 19)
        Me.chkIncluirBoletos.TabIndex = 6
        Me.chkIncluirBoletos.Text = "Incluir boletos"
        Me.chkIncluirBoletos.UseVisualStyleBackColor = True
        '
        'btExecutar
        '
        Me.btExecutar.Enabled = False
        Me.btExecutar.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btExecutar.Image = CType(resources.GetObject("btExecutar.Image"), System.Drawing.Image)
        Me.btExecutar.Location = New System.Drawing.Point(202, 140)
        Me.btExecutar.Name = "btExecutar"
        Me.btExecutar.Size = New System.Drawing.Size(89, 24)
        Me.btExecutar.TabIndex = 8
        Me.btExecutar.Text = "Executar"
        Me.btExecutar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btExecutar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btExecutar.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel3.Location = New System.Drawing.Point(18, 133)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(273, 1)
        Me.Panel3.TabIndex = 7
        '
        'rbGerarDisco
        '
        Me.rbGerarDisco.AutoSize = True
        Me.rbGerarDisco.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbGerarDisco.Location = New System.Drawing.Point(18, 108)
        Me.rbGerarDisco.Name = "rbGerarDisco"
        Me.rbGerarDisco.Size = New System.Drawing.Size(143, 19)
        Me.rbGerarDisco.TabIndex = 5
        Me.rbGerarDisco.Text = "Gerar faturas em disco"
        Me.rbGerarDisco.UseVisualStyleBackColor = True
        '
        'rbEnviarSelecionada
        '
        Me.rbEnviarSelecionada.AutoSize = True
        Me.rbEnviarSelecionada.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbEnviarSelecionada.Location = New System.Drawing.Point(18, 47)
        Me.rbEnviarSelecionada.Name = "rbEnviarSelecionada"
        Me.rbEnviarSelecionada.Size = New System.Drawing.Size(214, 19)
        Me.rbEnviarSelecionada.TabIndex = 1
        Me.rbEnviarSelecionada.Text = "Enviar fatura selecionada por e-mail"
        Me.rbEnviarSelecionada.UseVisualStyleBackColor = True
        '
        'rbEnviarTodas
        '
        Me.rbEnviarTodas.AutoSize = True
        Me.rbEnviarTodas.Checked = True
        Me.rbEnviarTodas.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbEnviarTodas.Location = New System.Drawing.Point(18, 22)
        Me.rbEnviarTodas.Name = "rbEnviarTodas"
        Me.rbEnviarTodas.Size = New System.Drawing.Size(200, 19)
        Me.rbEnviarTodas.TabIndex = 0
        Me.rbEnviarTodas.TabStop = True
        Me.rbEnviarTodas.Text = "Enviar todas as faturas por e-mail"
        Me.rbEnviarTodas.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtNFe)
        Me.GroupBox1.Controls.Add(Me.rbPorNFe)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.cmbTipoFaturas)
        Me.GroupBox1.Controls.Add(Me.cbContratoConcessao)
        Me.GroupBox1.Controls.Add(Me.txtCodigoOns)
        Me.GroupBox1.Controls.Add(Me.txtCodigoConcessao)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.chkListarFaturasEnviadas)
        Me.GroupBox1.Controls.Add(Me.Panel2)
        Me.GroupBox1.Controls.Add(Me.txtFatura)
        Me.GroupBox1.Controls.Add(Me.rbPorCompetencia)
        Me.GroupBox1.Controls.Add(Me.txtFaixaInicial)
        Me.GroupBox1.Controls.Add(Me.btLocalizar)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.rbPorFatura)
        Me.GroupBox1.Controls.Add(Me.txtFaixaFinal)
        Me.GroupBox1.Controls.Add(Me.dtpCompetencia)
        Me.GroupBox1.Controls.Add(Me.rbPorFaixaFatura)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(10, 5)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(10, 5, 10, 5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(15, 3, 15, 7)
        Me.GroupBox1.Size = New System.Drawing.Size(309, 237)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Localizar Faturas"
        '
        'txtNFe
        '
        Me.txtNFe.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNFe.Location = New System.Drawing.Point(130, 138)
        Me.txtNFe.Name = "txtNFe"
        Me.txtNFe.Size = New System.Drawing.Size(63, 23)
        Me.txtNFe.TabIndex = 14
        Me.txtNFe.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'rbPorNFe
        '
        Me.rbPorNFe.AutoSize = True
        Me.rbPorNFe.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbPorNFe.Location = New System.Drawing.Point(18, 139)
        Me.rbPorNFe.Name = "rbPorNFe"
        Me.rbPorNFe.Size = New System.Drawing.Size(54, 19)
        Me.rbPorNFe.TabIndex = 13
        Me.rbPorNFe.Text = "NF-e:"
        Me.rbPorNFe.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(18, 170)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 15)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Pesquisar:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(225, 33)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(47, 15)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Cliente:"
        '
        'cmbTipoFaturas
        '
        Me.cmbTipoFaturas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipoFaturas.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTipoFaturas.FormattingEnabled = True
        Me.cmbTipoFaturas.Items.AddRange(New Object() {"Todas as faturas", "Somente faturas do AVC", "Somente faturas de CCT", "Somente faturas de CCI", "Somente faturas de Juros", "Somente faturas Avulsas"})
        Me.cmbTipoFaturas.Location = New System.Drawing.Point(130, 167)
        Me.cmbTipoFaturas.Name = "cmbTipoFaturas"
        Me.cmbTipoFaturas.Size = New System.Drawing.Size(161, 23)
        Me.cmbTipoFaturas.TabIndex = 16
        '
        'cbContratoConcessao
        '
        Me.cbContratoConcessao.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbContratoConcessao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbContratoConcessao.FormattingEnabled = True
        Me.cbContratoConcessao.Location = New System.Drawing.Point(91, 22)
        Me.cbContratoConcessao.Name = "cbContratoConcessao"
        Me.cbContratoConcessao.Size = New System.Drawing.Size(102, 23)
        Me.cbContratoConcessao.TabIndex = 2
        '
        'txtCodigoOns
        '
        Me.txtCodigoOns.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigoOns.Location = New System.Drawing.Point(228, 51)
        Me.txtCodigoOns.Name = "txtCodigoOns"
        Me.txtCodigoOns.Size = New System.Drawing.Size(63, 23)
        Me.txtCodigoOns.TabIndex = 6
        Me.txtCodigoOns.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCodigoConcessao
        '
        Me.txtCodigoConcessao.Enabled = False
        Me.txtCodigoConcessao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigoConcessao.Location = New System.Drawing.Point(156, 7)
        Me.txtCodigoConcessao.Name = "txtCodigoConcessao"
        Me.txtCodigoConcessao.Size = New System.Drawing.Size(37, 23)
        Me.txtCodigoConcessao.TabIndex = 0
        Me.txtCodigoConcessao.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtCodigoConcessao.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(18, 25)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(67, 15)
        Me.Label10.TabIndex = 1
        Me.Label10.Text = "Concessão:"
        '
        'chkListarFaturasEnviadas
        '
        Me.chkListarFaturasEnviadas.AutoSize = True
        Me.chkListarFaturasEnviadas.Checked = True
        Me.chkListarFaturasEnviadas.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkListarFaturasEnviadas.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkListarFaturasEnviadas.Location = New System.Drawing.Point(18, 207)
        Me.chkListarFaturasEnviadas.Name = "chkListarFaturasEnviadas"
        Me.chkListarFaturasEnviadas.Size = New System.Drawing.Size(144, 19)
        Me.chkListarFaturasEnviadas.TabIndex = 18
        Me.chkListarFaturasEnviadas.Text = "Listar Faturas Enviadas"
        Me.chkListarFaturasEnviadas.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel2.Location = New System.Drawing.Point(18, 196)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(273, 1)
        Me.Panel2.TabIndex = 17
        '
        'txtFatura
        '
        Me.txtFatura.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFatura.Location = New System.Drawing.Point(130, 80)
        Me.txtFatura.Name = "txtFatura"
        Me.txtFatura.Size = New System.Drawing.Size(63, 23)
        Me.txtFatura.TabIndex = 8
        Me.txtFatura.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'rbPorCompetencia
        '
        Me.rbPorCompetencia.AutoSize = True
        Me.rbPorCompetencia.Checked = True
        Me.rbPorCompetencia.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbPorCompetencia.Location = New System.Drawing.Point(18, 52)
        Me.rbPorCompetencia.Name = "rbPorCompetencia"
        Me.rbPorCompetencia.Size = New System.Drawing.Size(99, 19)
        Me.rbPorCompetencia.TabIndex = 3
        Me.rbPorCompetencia.TabStop = True
        Me.rbPorCompetencia.Text = "Competência:"
        Me.rbPorCompetencia.UseVisualStyleBackColor = True
        '
        'txtFaixaInicial
        '
        Me.txtFaixaInicial.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFaixaInicial.Location = New System.Drawing.Point(130, 109)
        Me.txtFaixaInicial.Name = "txtFaixaInicial"
        Me.txtFaixaInicial.Size = New System.Drawing.Size(63, 23)
        Me.txtFaixaInicial.TabIndex = 10
        Me.txtFaixaInicial.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btLocalizar
        '
        Me.btLocalizar.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btLocalizar.Image = CType(resources.GetObject("btLocalizar.Image"), System.Drawing.Image)
        Me.btLocalizar.Location = New System.Drawing.Point(202, 203)
        Me.btLocalizar.Name = "btLocalizar"
        Me.btLocalizar.Size = New System.Drawing.Size(89, 24)
        Me.btLocalizar.TabIndex = 19
        Me.btLocalizar.Text = "Procurar"
        Me.btLocalizar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btLocalizar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btLocalizar.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(199, 112)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(23, 15)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "até"
        '
        'rbPorFatura
        '
        Me.rbPorFatura.AutoSize = True
        Me.rbPorFatura.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbPorFatura.Location = New System.Drawing.Point(18, 81)
        Me.rbPorFatura.Name = "rbPorFatura"
        Me.rbPorFatura.Size = New System.Drawing.Size(61, 19)
        Me.rbPorFatura.TabIndex = 7
        Me.rbPorFatura.Text = "Fatura:"
        Me.rbPorFatura.UseVisualStyleBackColor = True
        '
        'txtFaixaFinal
        '
        Me.txtFaixaFinal.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFaixaFinal.Location = New System.Drawing.Point(228, 109)
        Me.txtFaixaFinal.Name = "txtFaixaFinal"
        Me.txtFaixaFinal.Size = New System.Drawing.Size(63, 23)
        Me.txtFaixaFinal.TabIndex = 12
        Me.txtFaixaFinal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'dtpCompetencia
        '
        Me.dtpCompetencia.Checked = False
        Me.dtpCompetencia.CustomFormat = "MM/yyyy"
        Me.dtpCompetencia.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpCompetencia.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpCompetencia.Location = New System.Drawing.Point(130, 51)
        Me.dtpCompetencia.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.dtpCompetencia.Name = "dtpCompetencia"
        Me.dtpCompetencia.ShowUpDown = True
        Me.dtpCompetencia.Size = New System.Drawing.Size(63, 23)
        Me.dtpCompetencia.TabIndex = 4
        '
        'rbPorFaixaFatura
        '
        Me.rbPorFaixaFatura.AutoSize = True
        Me.rbPorFaixaFatura.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbPorFaixaFatura.Location = New System.Drawing.Point(18, 110)
        Me.rbPorFaixaFatura.Name = "rbPorFaixaFatura"
        Me.rbPorFaixaFatura.Size = New System.Drawing.Size(106, 19)
        Me.rbPorFaixaFatura.TabIndex = 9
        Me.rbPorFaixaFatura.Text = "Faixa de Fatura:"
        Me.rbPorFaixaFatura.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.lvFaturas)
        Me.GroupBox4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(10, 252)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(10, 5, 10, 5)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(15, 3, 15, 7)
        Me.GroupBox4.Size = New System.Drawing.Size(309, 221)
        Me.GroupBox4.TabIndex = 1
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Resultado da Pesquisa"
        '
        'lvFaturas
        '
        Me.lvFaturas.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.colNFe})
        Me.lvFaturas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvFaturas.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvFaturas.FullRowSelect = True
        Me.lvFaturas.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvFaturas.Location = New System.Drawing.Point(15, 19)
        Me.lvFaturas.Margin = New System.Windows.Forms.Padding(50)
        Me.lvFaturas.MultiSelect = False
        Me.lvFaturas.Name = "lvFaturas"
        Me.lvFaturas.Size = New System.Drawing.Size(279, 195)
        Me.lvFaturas.TabIndex = 0
        Me.lvFaturas.UseCompatibleStateImageBehavior = False
        Me.lvFaturas.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Fatura"
        Me.ColumnHeader1.Width = 55
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.DisplayIndex = 2
        Me.ColumnHeader2.Text = "Concessão"
        Me.ColumnHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader2.Width = 0
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.DisplayIndex = 3
        Me.ColumnHeader3.Text = "Período"
        Me.ColumnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader3.Width = 63
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.DisplayIndex = 4
        Me.ColumnHeader4.Text = "Cliente"
        Me.ColumnHeader4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader4.Width = 58
        '
        'colNFe
        '
        Me.colNFe.DisplayIndex = 1
        Me.colNFe.Text = "NF-e"
        Me.colNFe.Width = 82
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer1.Location = New System.Drawing.Point(329, 0)
        Me.SplitContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox3)
        Me.SplitContainer1.Panel1.Padding = New System.Windows.Forms.Padding(5)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBox5)
        Me.SplitContainer1.Panel2.Padding = New System.Windows.Forms.Padding(5)
        Me.SplitContainer1.Size = New System.Drawing.Size(775, 662)
        Me.SplitContainer1.SplitterDistance = 519
        Me.SplitContainer1.TabIndex = 1
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Panel1)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(5, 5)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(10, 5, 10, 5)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(8, 0, 8, 8)
        Me.GroupBox3.Size = New System.Drawing.Size(761, 505)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Visualização da Fatura em HTML"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.TableLayoutPanel3)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(8, 16)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(745, 481)
        Me.Panel1.TabIndex = 0
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.ToolStrip1, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.WebBrowser, 0, 1)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 2
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(743, 479)
        Me.TableLayoutPanel3.TabIndex = 4
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btSalvar, Me.ToolStripSeparator1, Me.btImprimir, Me.cbVisualizar, Me.labelVisualizar})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(743, 25)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btSalvar
        '
        Me.btSalvar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btSalvar.Image = CType(resources.GetObject("btSalvar.Image"), System.Drawing.Image)
        Me.btSalvar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btSalvar.Name = "btSalvar"
        Me.btSalvar.Size = New System.Drawing.Size(23, 22)
        Me.btSalvar.Text = "Salvar"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'btImprimir
        '
        Me.btImprimir.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btImprimir.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuConfigurarPagina, Me.MenuVisualizarImpressao, Me.MenuImprimir})
        Me.btImprimir.Image = CType(resources.GetObject("btImprimir.Image"), System.Drawing.Image)
        Me.btImprimir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btImprimir.Name = "btImprimir"
        Me.btImprimir.Size = New System.Drawing.Size(32, 22)
        Me.btImprimir.ToolTipText = "Opções de Impressão"
        '
        'MenuConfigurarPagina
        '
        Me.MenuConfigurarPagina.Name = "MenuConfigurarPagina"
        Me.MenuConfigurarPagina.Size = New System.Drawing.Size(189, 22)
        Me.MenuConfigurarPagina.Text = "Configurar página..."
        '
        'MenuVisualizarImpressao
        '
        Me.MenuVisualizarImpressao.Name = "MenuVisualizarImpressao"
        Me.MenuVisualizarImpressao.Size = New System.Drawing.Size(189, 22)
        Me.MenuVisualizarImpressao.Text = "Visualizar impressão..."
        '
        'MenuImprimir
        '
        Me.MenuImprimir.Name = "MenuImprimir"
        Me.MenuImprimir.Size = New System.Drawing.Size(189, 22)
        Me.MenuImprimir.Text = "Imprimir..."
        '
        'cbVisualizar
        '
        Me.cbVisualizar.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.cbVisualizar.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbVisualizar.Items.AddRange(New Object() {"Fatura", "Nota Fiscal", "Boleto (Parcela 01)", "Boleto (Parcela 02)", "Boleto (Parcela 03)"})
        Me.cbVisualizar.Name = "cbVisualizar"
        Me.cbVisualizar.Size = New System.Drawing.Size(121, 25)
        '
        'labelVisualizar
        '
        Me.labelVisualizar.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.labelVisualizar.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.labelVisualizar.Name = "labelVisualizar"
        Me.labelVisualizar.Size = New System.Drawing.Size(59, 21)
        Me.labelVisualizar.Text = "Visualizar:"
        '
        'WebBrowser
        '
        Me.WebBrowser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser.IsWebBrowserContextMenuEnabled = False
        Me.WebBrowser.Location = New System.Drawing.Point(0, 25)
        Me.WebBrowser.Margin = New System.Windows.Forms.Padding(0)
        Me.WebBrowser.MinimumSize = New System.Drawing.Size(23, 23)
        Me.WebBrowser.Name = "WebBrowser"
        Me.WebBrowser.Size = New System.Drawing.Size(743, 454)
        Me.WebBrowser.TabIndex = 1
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.llExportarLog)
        Me.GroupBox5.Controls.Add(Me.lbLog)
        Me.GroupBox5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.Location = New System.Drawing.Point(5, 5)
        Me.GroupBox5.Margin = New System.Windows.Forms.Padding(10, 5, 10, 5)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Padding = New System.Windows.Forms.Padding(8, 0, 8, 8)
        Me.GroupBox5.Size = New System.Drawing.Size(761, 125)
        Me.GroupBox5.TabIndex = 0
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Log de Eventos"
        '
        'llExportarLog
        '
        Me.llExportarLog.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.llExportarLog.AutoSize = True
        Me.llExportarLog.Location = New System.Drawing.Point(678, 0)
        Me.llExportarLog.Name = "llExportarLog"
        Me.llExportarLog.Size = New System.Drawing.Size(78, 15)
        Me.llExportarLog.TabIndex = 1
        Me.llExportarLog.TabStop = True
        Me.llExportarLog.Text = "Exportar Log"
        '
        'lbLog
        '
        Me.lbLog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbLog.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbLog.FormattingEnabled = True
        Me.lbLog.IntegralHeight = False
        Me.lbLog.ItemHeight = 15
        Me.lbLog.Location = New System.Drawing.Point(8, 16)
        Me.lbLog.Name = "lbLog"
        Me.lbLog.Size = New System.Drawing.Size(745, 101)
        Me.lbLog.TabIndex = 0
        '
        'frmFaturasHtml
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1104, 662)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Name = "frmFaturasHtml"
        Me.Text = "Visualização e Envio de Faturas por Email"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.pBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents rbPorCompetencia As System.Windows.Forms.RadioButton
    Friend WithEvents btLocalizar As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents rbPorFatura As System.Windows.Forms.RadioButton
    Friend WithEvents txtFaixaFinal As System.Windows.Forms.TextBox
    Friend WithEvents txtFaixaInicial As System.Windows.Forms.TextBox
    Friend WithEvents dtpCompetencia As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtFatura As System.Windows.Forms.TextBox
    Friend WithEvents rbPorFaixaFatura As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents chkListarFaturasEnviadas As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents lvFaturas As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents rbEnviarTodas As System.Windows.Forms.RadioButton
    Friend WithEvents rbEnviarSelecionada As System.Windows.Forms.RadioButton
    Friend WithEvents btExecutar As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents rbGerarDisco As System.Windows.Forms.RadioButton
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents lbLog As System.Windows.Forms.ListBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cbContratoConcessao As System.Windows.Forms.ComboBox
    Friend WithEvents txtCodigoConcessao As System.Windows.Forms.TextBox
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents WebBrowser As System.Windows.Forms.WebBrowser
    Friend WithEvents ToolStrip1 As ToolStripEx
    Friend WithEvents btSalvar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btImprimir As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents MenuConfigurarPagina As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuImprimir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuVisualizarImpressao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents chkIncluirBoletos As System.Windows.Forms.CheckBox
    Friend WithEvents cbVisualizar As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents labelVisualizar As System.Windows.Forms.ToolStripLabel
    Friend WithEvents txtCodigoOns As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents llExportarLog As System.Windows.Forms.LinkLabel
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbTipoFaturas As System.Windows.Forms.ComboBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents cbContasEmail As System.Windows.Forms.ComboBox
    Friend WithEvents btCarregarComboContasEmail As System.Windows.Forms.Button
    Friend WithEvents pBar As ProgressBarEx
    Friend WithEvents txtNFe As System.Windows.Forms.TextBox
    Friend WithEvents rbPorNFe As System.Windows.Forms.RadioButton
    Friend WithEvents colNFe As System.Windows.Forms.ColumnHeader
End Class
