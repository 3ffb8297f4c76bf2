<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCadastroConcessoes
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCadastroConcessoes))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtCodigoPrincipal = New FatTransmissão.NET.TextBoxEx()
        Me.txtCodigo = New FatTransmissão.NET.TextBoxEx()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtDescricao = New FatTransmissão.NET.TextBoxEx()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtCodigoOns = New FatTransmissão.NET.TextBoxEx()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtContrato = New FatTransmissão.NET.MaskedTextBoxEx()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.labelFatCr4 = New System.Windows.Forms.Label()
        Me.txtContaFatCredAvulsa = New FatTransmissão.NET.MaskedTextBoxEx()
        Me.txtContaFatCredJuros = New FatTransmissão.NET.MaskedTextBoxEx()
        Me.txtContaFatCredCct = New FatTransmissão.NET.MaskedTextBoxEx()
        Me.txtContaFatCredRedeBasica = New FatTransmissão.NET.MaskedTextBoxEx()
        Me.labelFatCr3 = New System.Windows.Forms.Label()
        Me.labelFatCr2 = New System.Windows.Forms.Label()
        Me.labelFatCr1 = New System.Windows.Forms.Label()
        Me.labelFatCr6 = New System.Windows.Forms.Label()
        Me.labelFatCr5 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.labelArrecCr5 = New System.Windows.Forms.Label()
        Me.txtContaArrecCredArred = New FatTransmissão.NET.MaskedTextBoxEx()
        Me.labelArrecCr6 = New System.Windows.Forms.Label()
        Me.labelArrecCr4 = New System.Windows.Forms.Label()
        Me.txtContaArrecCredAvulsa = New FatTransmissão.NET.MaskedTextBoxEx()
        Me.txtContaArrecCredDevolucao = New FatTransmissão.NET.MaskedTextBoxEx()
        Me.txtContaArrecCredJuros = New FatTransmissão.NET.MaskedTextBoxEx()
        Me.txtContaArrecCredCct = New FatTransmissão.NET.MaskedTextBoxEx()
        Me.txtContaArrecCredRedeBasica = New FatTransmissão.NET.MaskedTextBoxEx()
        Me.labelArrecCr3 = New System.Windows.Forms.Label()
        Me.labelArrecCr2 = New System.Windows.Forms.Label()
        Me.labelArrecCr1 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.labelFatDb4 = New System.Windows.Forms.Label()
        Me.txtContaFatDebAvulsa = New FatTransmissão.NET.MaskedTextBoxEx()
        Me.txtContaFatDebJuros = New FatTransmissão.NET.MaskedTextBoxEx()
        Me.txtContaFatDebCct = New FatTransmissão.NET.MaskedTextBoxEx()
        Me.txtContaFatDebRedeBasica = New FatTransmissão.NET.MaskedTextBoxEx()
        Me.labelFatDb3 = New System.Windows.Forms.Label()
        Me.labelFatDb2 = New System.Windows.Forms.Label()
        Me.labelFatDb1 = New System.Windows.Forms.Label()
        Me.labelFatDb6 = New System.Windows.Forms.Label()
        Me.labelFatDb5 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.labelArrecDb5 = New System.Windows.Forms.Label()
        Me.txtContaArrecDebArred = New FatTransmissão.NET.MaskedTextBoxEx()
        Me.labelArrecDb4 = New System.Windows.Forms.Label()
        Me.txtContaArrecDebImpPis = New FatTransmissão.NET.MaskedTextBoxEx()
        Me.txtContaArrecDebImpIrrf = New FatTransmissão.NET.MaskedTextBoxEx()
        Me.txtContaArrecDebImpCsll = New FatTransmissão.NET.MaskedTextBoxEx()
        Me.txtContaArrecDebImpCofins = New FatTransmissão.NET.MaskedTextBoxEx()
        Me.labelArrecDb3 = New System.Windows.Forms.Label()
        Me.labelArrecDb2 = New System.Windows.Forms.Label()
        Me.labelArrecDb1 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.chkContabilizarPisCofins = New System.Windows.Forms.CheckBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.txtContaFatDebPis = New FatTransmissão.NET.MaskedTextBoxEx()
        Me.txtContaFatDebCofins = New FatTransmissão.NET.MaskedTextBoxEx()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.txtContaFatCredPis = New FatTransmissão.NET.MaskedTextBoxEx()
        Me.txtContaFatCredCofins = New FatTransmissão.NET.MaskedTextBoxEx()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.ToolStripEx1 = New FatTransmissão.NET.ToolStripEx()
        Me.btNova = New System.Windows.Forms.ToolStripButton()
        Me.btSalvar = New System.Windows.Forms.ToolStripButton()
        Me.btExcluir = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btLocalizar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btFechar = New System.Windows.Forms.ToolStripButton()
        Me.txtContaFatCredCci = New FatTransmissão.NET.MaskedTextBoxEx()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtContaFatDebCci = New FatTransmissão.NET.MaskedTextBoxEx()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtContaArrecCredCci = New FatTransmissão.NET.MaskedTextBoxEx()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.ToolStripEx1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtCodigoPrincipal)
        Me.GroupBox1.Controls.Add(Me.txtCodigo)
        Me.GroupBox1.Controls.Add(Me.Label23)
        Me.GroupBox1.Controls.Add(Me.txtDescricao)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.txtCodigoOns)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtContrato)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(12, 57)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(15, 3, 15, 7)
        Me.GroupBox1.Size = New System.Drawing.Size(608, 84)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Informações da Concessão"
        '
        'txtCodigoPrincipal
        '
        Me.txtCodigoPrincipal.Enabled = False
        Me.txtCodigoPrincipal.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigoPrincipal.Location = New System.Drawing.Point(141, 22)
        Me.txtCodigoPrincipal.Name = "txtCodigoPrincipal"
        Me.txtCodigoPrincipal.Size = New System.Drawing.Size(50, 23)
        Me.txtCodigoPrincipal.TabIndex = 2
        Me.txtCodigoPrincipal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCodigo
        '
        Me.txtCodigo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigo.Location = New System.Drawing.Point(85, 22)
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(50, 23)
        Me.txtCodigo.TabIndex = 1
        Me.txtCodigo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(30, 25)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(49, 15)
        Me.Label23.TabIndex = 0
        Me.Label23.Text = "Código:"
        '
        'txtDescricao
        '
        Me.txtDescricao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescricao.Location = New System.Drawing.Point(85, 51)
        Me.txtDescricao.Name = "txtDescricao"
        Me.txtDescricao.Size = New System.Drawing.Size(485, 23)
        Me.txtDescricao.TabIndex = 8
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(18, 54)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(61, 15)
        Me.Label18.TabIndex = 7
        Me.Label18.Text = "Descrição:"
        '
        'txtCodigoOns
        '
        Me.txtCodigoOns.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigoOns.Location = New System.Drawing.Point(428, 22)
        Me.txtCodigoOns.Name = "txtCodigoOns"
        Me.txtCodigoOns.Size = New System.Drawing.Size(50, 23)
        Me.txtCodigoOns.TabIndex = 6
        Me.txtCodigoOns.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(346, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(76, 15)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Código ONS:"
        '
        'txtContrato
        '
        Me.txtContrato.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContrato.Location = New System.Drawing.Point(270, 22)
        Me.txtContrato.Mask = "000/0000"
        Me.txtContrato.Name = "txtContrato"
        Me.txtContrato.Size = New System.Drawing.Size(60, 23)
        Me.txtContrato.TabIndex = 4
        Me.txtContrato.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(207, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(57, 15)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Contrato:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.txtContaFatCredCci)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.labelFatCr4)
        Me.GroupBox2.Controls.Add(Me.txtContaFatCredAvulsa)
        Me.GroupBox2.Controls.Add(Me.txtContaFatCredJuros)
        Me.GroupBox2.Controls.Add(Me.txtContaFatCredCct)
        Me.GroupBox2.Controls.Add(Me.txtContaFatCredRedeBasica)
        Me.GroupBox2.Controls.Add(Me.labelFatCr3)
        Me.GroupBox2.Controls.Add(Me.labelFatCr2)
        Me.GroupBox2.Controls.Add(Me.labelFatCr1)
        Me.GroupBox2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(15, 3, 15, 7)
        Me.GroupBox2.Size = New System.Drawing.Size(291, 171)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Crédito"
        '
        'labelFatCr4
        '
        Me.labelFatCr4.AutoSize = True
        Me.labelFatCr4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelFatCr4.Location = New System.Drawing.Point(56, 141)
        Me.labelFatCr4.Name = "labelFatCr4"
        Me.labelFatCr4.Size = New System.Drawing.Size(91, 15)
        Me.labelFatCr4.TabIndex = 8
        Me.labelFatCr4.Text = "Faturas Avulsas:"
        '
        'txtContaFatCredAvulsa
        '
        Me.txtContaFatCredAvulsa.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContaFatCredAvulsa.Location = New System.Drawing.Point(153, 138)
        Me.txtContaFatCredAvulsa.Name = "txtContaFatCredAvulsa"
        Me.txtContaFatCredAvulsa.Size = New System.Drawing.Size(120, 23)
        Me.txtContaFatCredAvulsa.TabIndex = 9
        Me.txtContaFatCredAvulsa.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtContaFatCredJuros
        '
        Me.txtContaFatCredJuros.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContaFatCredJuros.Location = New System.Drawing.Point(153, 109)
        Me.txtContaFatCredJuros.Name = "txtContaFatCredJuros"
        Me.txtContaFatCredJuros.Size = New System.Drawing.Size(120, 23)
        Me.txtContaFatCredJuros.TabIndex = 7
        Me.txtContaFatCredJuros.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtContaFatCredCct
        '
        Me.txtContaFatCredCct.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContaFatCredCct.Location = New System.Drawing.Point(153, 51)
        Me.txtContaFatCredCct.Name = "txtContaFatCredCct"
        Me.txtContaFatCredCct.Size = New System.Drawing.Size(120, 23)
        Me.txtContaFatCredCct.TabIndex = 3
        Me.txtContaFatCredCct.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtContaFatCredRedeBasica
        '
        Me.txtContaFatCredRedeBasica.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContaFatCredRedeBasica.Location = New System.Drawing.Point(153, 22)
        Me.txtContaFatCredRedeBasica.Name = "txtContaFatCredRedeBasica"
        Me.txtContaFatCredRedeBasica.Size = New System.Drawing.Size(120, 23)
        Me.txtContaFatCredRedeBasica.TabIndex = 1
        Me.txtContaFatCredRedeBasica.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'labelFatCr3
        '
        Me.labelFatCr3.AutoSize = True
        Me.labelFatCr3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelFatCr3.Location = New System.Drawing.Point(53, 112)
        Me.labelFatCr3.Name = "labelFatCr3"
        Me.labelFatCr3.Size = New System.Drawing.Size(94, 15)
        Me.labelFatCr3.TabIndex = 6
        Me.labelFatCr3.Text = "Faturas de Juros:"
        '
        'labelFatCr2
        '
        Me.labelFatCr2.AutoSize = True
        Me.labelFatCr2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelFatCr2.Location = New System.Drawing.Point(57, 54)
        Me.labelFatCr2.Name = "labelFatCr2"
        Me.labelFatCr2.Size = New System.Drawing.Size(90, 15)
        Me.labelFatCr2.TabIndex = 2
        Me.labelFatCr2.Text = "Faturas de CCT:"
        '
        'labelFatCr1
        '
        Me.labelFatCr1.AutoSize = True
        Me.labelFatCr1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelFatCr1.Location = New System.Drawing.Point(18, 25)
        Me.labelFatCr1.Name = "labelFatCr1"
        Me.labelFatCr1.Size = New System.Drawing.Size(129, 15)
        Me.labelFatCr1.TabIndex = 0
        Me.labelFatCr1.Text = "Faturas de Rede Básica:"
        '
        'labelFatCr6
        '
        Me.labelFatCr6.AutoSize = True
        Me.labelFatCr6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelFatCr6.Location = New System.Drawing.Point(96, 54)
        Me.labelFatCr6.Name = "labelFatCr6"
        Me.labelFatCr6.Size = New System.Drawing.Size(51, 15)
        Me.labelFatCr6.TabIndex = 2
        Me.labelFatCr6.Text = "COFINS:"
        '
        'labelFatCr5
        '
        Me.labelFatCr5.AutoSize = True
        Me.labelFatCr5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelFatCr5.Location = New System.Drawing.Point(121, 25)
        Me.labelFatCr5.Name = "labelFatCr5"
        Me.labelFatCr5.Size = New System.Drawing.Size(26, 15)
        Me.labelFatCr5.TabIndex = 0
        Me.labelFatCr5.Text = "PIS:"
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.txtContaArrecCredCci)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.labelArrecCr5)
        Me.GroupBox3.Controls.Add(Me.txtContaArrecCredArred)
        Me.GroupBox3.Controls.Add(Me.labelArrecCr6)
        Me.GroupBox3.Controls.Add(Me.labelArrecCr4)
        Me.GroupBox3.Controls.Add(Me.txtContaArrecCredAvulsa)
        Me.GroupBox3.Controls.Add(Me.txtContaArrecCredDevolucao)
        Me.GroupBox3.Controls.Add(Me.txtContaArrecCredJuros)
        Me.GroupBox3.Controls.Add(Me.txtContaArrecCredCct)
        Me.GroupBox3.Controls.Add(Me.txtContaArrecCredRedeBasica)
        Me.GroupBox3.Controls.Add(Me.labelArrecCr3)
        Me.GroupBox3.Controls.Add(Me.labelArrecCr2)
        Me.GroupBox3.Controls.Add(Me.labelArrecCr1)
        Me.GroupBox3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(15, 3, 15, 7)
        Me.GroupBox3.Size = New System.Drawing.Size(291, 286)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Crédito"
        '
        'labelArrecCr5
        '
        Me.labelArrecCr5.AutoSize = True
        Me.labelArrecCr5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelArrecCr5.Location = New System.Drawing.Point(27, 170)
        Me.labelArrecCr5.Name = "labelArrecCr5"
        Me.labelArrecCr5.Size = New System.Drawing.Size(120, 15)
        Me.labelArrecCr5.TabIndex = 10
        Me.labelArrecCr5.Text = "Arredondamento (+):"
        '
        'txtContaArrecCredArred
        '
        Me.txtContaArrecCredArred.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContaArrecCredArred.Location = New System.Drawing.Point(153, 167)
        Me.txtContaArrecCredArred.Name = "txtContaArrecCredArred"
        Me.txtContaArrecCredArred.Size = New System.Drawing.Size(120, 23)
        Me.txtContaArrecCredArred.TabIndex = 11
        Me.txtContaArrecCredArred.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'labelArrecCr6
        '
        Me.labelArrecCr6.AutoSize = True
        Me.labelArrecCr6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelArrecCr6.Location = New System.Drawing.Point(18, 199)
        Me.labelArrecCr6.Name = "labelArrecCr6"
        Me.labelArrecCr6.Size = New System.Drawing.Size(129, 15)
        Me.labelArrecCr6.TabIndex = 12
        Me.labelArrecCr6.Text = "Provisão p/ Devolução:"
        '
        'labelArrecCr4
        '
        Me.labelArrecCr4.AutoSize = True
        Me.labelArrecCr4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelArrecCr4.Location = New System.Drawing.Point(56, 141)
        Me.labelArrecCr4.Name = "labelArrecCr4"
        Me.labelArrecCr4.Size = New System.Drawing.Size(91, 15)
        Me.labelArrecCr4.TabIndex = 8
        Me.labelArrecCr4.Text = "Faturas Avulsas:"
        '
        'txtContaArrecCredAvulsa
        '
        Me.txtContaArrecCredAvulsa.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContaArrecCredAvulsa.Location = New System.Drawing.Point(153, 138)
        Me.txtContaArrecCredAvulsa.Name = "txtContaArrecCredAvulsa"
        Me.txtContaArrecCredAvulsa.Size = New System.Drawing.Size(120, 23)
        Me.txtContaArrecCredAvulsa.TabIndex = 9
        Me.txtContaArrecCredAvulsa.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtContaArrecCredDevolucao
        '
        Me.txtContaArrecCredDevolucao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContaArrecCredDevolucao.Location = New System.Drawing.Point(153, 196)
        Me.txtContaArrecCredDevolucao.Name = "txtContaArrecCredDevolucao"
        Me.txtContaArrecCredDevolucao.Size = New System.Drawing.Size(120, 23)
        Me.txtContaArrecCredDevolucao.TabIndex = 13
        Me.txtContaArrecCredDevolucao.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtContaArrecCredJuros
        '
        Me.txtContaArrecCredJuros.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContaArrecCredJuros.Location = New System.Drawing.Point(153, 109)
        Me.txtContaArrecCredJuros.Name = "txtContaArrecCredJuros"
        Me.txtContaArrecCredJuros.Size = New System.Drawing.Size(120, 23)
        Me.txtContaArrecCredJuros.TabIndex = 7
        Me.txtContaArrecCredJuros.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtContaArrecCredCct
        '
        Me.txtContaArrecCredCct.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContaArrecCredCct.Location = New System.Drawing.Point(153, 51)
        Me.txtContaArrecCredCct.Name = "txtContaArrecCredCct"
        Me.txtContaArrecCredCct.Size = New System.Drawing.Size(120, 23)
        Me.txtContaArrecCredCct.TabIndex = 3
        Me.txtContaArrecCredCct.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtContaArrecCredRedeBasica
        '
        Me.txtContaArrecCredRedeBasica.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContaArrecCredRedeBasica.Location = New System.Drawing.Point(153, 22)
        Me.txtContaArrecCredRedeBasica.Name = "txtContaArrecCredRedeBasica"
        Me.txtContaArrecCredRedeBasica.Size = New System.Drawing.Size(120, 23)
        Me.txtContaArrecCredRedeBasica.TabIndex = 1
        Me.txtContaArrecCredRedeBasica.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'labelArrecCr3
        '
        Me.labelArrecCr3.AutoSize = True
        Me.labelArrecCr3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelArrecCr3.Location = New System.Drawing.Point(53, 112)
        Me.labelArrecCr3.Name = "labelArrecCr3"
        Me.labelArrecCr3.Size = New System.Drawing.Size(94, 15)
        Me.labelArrecCr3.TabIndex = 6
        Me.labelArrecCr3.Text = "Faturas de Juros:"
        '
        'labelArrecCr2
        '
        Me.labelArrecCr2.AutoSize = True
        Me.labelArrecCr2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelArrecCr2.Location = New System.Drawing.Point(57, 54)
        Me.labelArrecCr2.Name = "labelArrecCr2"
        Me.labelArrecCr2.Size = New System.Drawing.Size(90, 15)
        Me.labelArrecCr2.TabIndex = 2
        Me.labelArrecCr2.Text = "Faturas de CCT:"
        '
        'labelArrecCr1
        '
        Me.labelArrecCr1.AutoSize = True
        Me.labelArrecCr1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelArrecCr1.Location = New System.Drawing.Point(18, 25)
        Me.labelArrecCr1.Name = "labelArrecCr1"
        Me.labelArrecCr1.Size = New System.Drawing.Size(129, 15)
        Me.labelArrecCr1.TabIndex = 0
        Me.labelArrecCr1.Text = "Faturas de Rede Básica:"
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Controls.Add(Me.txtContaFatDebCci)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Controls.Add(Me.labelFatDb4)
        Me.GroupBox4.Controls.Add(Me.txtContaFatDebAvulsa)
        Me.GroupBox4.Controls.Add(Me.txtContaFatDebJuros)
        Me.GroupBox4.Controls.Add(Me.txtContaFatDebCct)
        Me.GroupBox4.Controls.Add(Me.txtContaFatDebRedeBasica)
        Me.GroupBox4.Controls.Add(Me.labelFatDb3)
        Me.GroupBox4.Controls.Add(Me.labelFatDb2)
        Me.GroupBox4.Controls.Add(Me.labelFatDb1)
        Me.GroupBox4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(303, 6)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(15, 3, 15, 7)
        Me.GroupBox4.Size = New System.Drawing.Size(291, 171)
        Me.GroupBox4.TabIndex = 1
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Débito"
        '
        'labelFatDb4
        '
        Me.labelFatDb4.AutoSize = True
        Me.labelFatDb4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelFatDb4.Location = New System.Drawing.Point(56, 141)
        Me.labelFatDb4.Name = "labelFatDb4"
        Me.labelFatDb4.Size = New System.Drawing.Size(91, 15)
        Me.labelFatDb4.TabIndex = 8
        Me.labelFatDb4.Text = "Faturas Avulsas:"
        '
        'txtContaFatDebAvulsa
        '
        Me.txtContaFatDebAvulsa.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContaFatDebAvulsa.Location = New System.Drawing.Point(153, 138)
        Me.txtContaFatDebAvulsa.Name = "txtContaFatDebAvulsa"
        Me.txtContaFatDebAvulsa.Size = New System.Drawing.Size(120, 23)
        Me.txtContaFatDebAvulsa.TabIndex = 9
        Me.txtContaFatDebAvulsa.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtContaFatDebJuros
        '
        Me.txtContaFatDebJuros.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContaFatDebJuros.Location = New System.Drawing.Point(153, 109)
        Me.txtContaFatDebJuros.Name = "txtContaFatDebJuros"
        Me.txtContaFatDebJuros.Size = New System.Drawing.Size(120, 23)
        Me.txtContaFatDebJuros.TabIndex = 7
        Me.txtContaFatDebJuros.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtContaFatDebCct
        '
        Me.txtContaFatDebCct.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContaFatDebCct.Location = New System.Drawing.Point(153, 51)
        Me.txtContaFatDebCct.Name = "txtContaFatDebCct"
        Me.txtContaFatDebCct.Size = New System.Drawing.Size(120, 23)
        Me.txtContaFatDebCct.TabIndex = 3
        Me.txtContaFatDebCct.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtContaFatDebRedeBasica
        '
        Me.txtContaFatDebRedeBasica.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContaFatDebRedeBasica.Location = New System.Drawing.Point(153, 22)
        Me.txtContaFatDebRedeBasica.Name = "txtContaFatDebRedeBasica"
        Me.txtContaFatDebRedeBasica.Size = New System.Drawing.Size(120, 23)
        Me.txtContaFatDebRedeBasica.TabIndex = 1
        Me.txtContaFatDebRedeBasica.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'labelFatDb3
        '
        Me.labelFatDb3.AutoSize = True
        Me.labelFatDb3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelFatDb3.Location = New System.Drawing.Point(53, 112)
        Me.labelFatDb3.Name = "labelFatDb3"
        Me.labelFatDb3.Size = New System.Drawing.Size(94, 15)
        Me.labelFatDb3.TabIndex = 6
        Me.labelFatDb3.Text = "Faturas de Juros:"
        '
        'labelFatDb2
        '
        Me.labelFatDb2.AutoSize = True
        Me.labelFatDb2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelFatDb2.Location = New System.Drawing.Point(57, 54)
        Me.labelFatDb2.Name = "labelFatDb2"
        Me.labelFatDb2.Size = New System.Drawing.Size(90, 15)
        Me.labelFatDb2.TabIndex = 2
        Me.labelFatDb2.Text = "Faturas de CCT:"
        '
        'labelFatDb1
        '
        Me.labelFatDb1.AutoSize = True
        Me.labelFatDb1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelFatDb1.Location = New System.Drawing.Point(18, 25)
        Me.labelFatDb1.Name = "labelFatDb1"
        Me.labelFatDb1.Size = New System.Drawing.Size(129, 15)
        Me.labelFatDb1.TabIndex = 0
        Me.labelFatDb1.Text = "Faturas de Rede Básica:"
        '
        'labelFatDb6
        '
        Me.labelFatDb6.AutoSize = True
        Me.labelFatDb6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelFatDb6.Location = New System.Drawing.Point(96, 54)
        Me.labelFatDb6.Name = "labelFatDb6"
        Me.labelFatDb6.Size = New System.Drawing.Size(51, 15)
        Me.labelFatDb6.TabIndex = 2
        Me.labelFatDb6.Text = "COFINS:"
        '
        'labelFatDb5
        '
        Me.labelFatDb5.AutoSize = True
        Me.labelFatDb5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelFatDb5.Location = New System.Drawing.Point(121, 25)
        Me.labelFatDb5.Name = "labelFatDb5"
        Me.labelFatDb5.Size = New System.Drawing.Size(26, 15)
        Me.labelFatDb5.TabIndex = 0
        Me.labelFatDb5.Text = "PIS:"
        '
        'GroupBox5
        '
        Me.GroupBox5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox5.Controls.Add(Me.labelArrecDb5)
        Me.GroupBox5.Controls.Add(Me.txtContaArrecDebArred)
        Me.GroupBox5.Controls.Add(Me.labelArrecDb4)
        Me.GroupBox5.Controls.Add(Me.txtContaArrecDebImpPis)
        Me.GroupBox5.Controls.Add(Me.txtContaArrecDebImpIrrf)
        Me.GroupBox5.Controls.Add(Me.txtContaArrecDebImpCsll)
        Me.GroupBox5.Controls.Add(Me.txtContaArrecDebImpCofins)
        Me.GroupBox5.Controls.Add(Me.labelArrecDb3)
        Me.GroupBox5.Controls.Add(Me.labelArrecDb2)
        Me.GroupBox5.Controls.Add(Me.labelArrecDb1)
        Me.GroupBox5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.Location = New System.Drawing.Point(303, 6)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Padding = New System.Windows.Forms.Padding(15, 3, 15, 7)
        Me.GroupBox5.Size = New System.Drawing.Size(291, 286)
        Me.GroupBox5.TabIndex = 1
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Débito"
        '
        'labelArrecDb5
        '
        Me.labelArrecDb5.AutoSize = True
        Me.labelArrecDb5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelArrecDb5.Location = New System.Drawing.Point(30, 141)
        Me.labelArrecDb5.Name = "labelArrecDb5"
        Me.labelArrecDb5.Size = New System.Drawing.Size(117, 15)
        Me.labelArrecDb5.TabIndex = 8
        Me.labelArrecDb5.Text = "Arredondamento (-):"
        '
        'txtContaArrecDebArred
        '
        Me.txtContaArrecDebArred.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContaArrecDebArred.Location = New System.Drawing.Point(153, 138)
        Me.txtContaArrecDebArred.Name = "txtContaArrecDebArred"
        Me.txtContaArrecDebArred.Size = New System.Drawing.Size(120, 23)
        Me.txtContaArrecDebArred.TabIndex = 9
        Me.txtContaArrecDebArred.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'labelArrecDb4
        '
        Me.labelArrecDb4.AutoSize = True
        Me.labelArrecDb4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelArrecDb4.Location = New System.Drawing.Point(61, 112)
        Me.labelArrecDb4.Name = "labelArrecDb4"
        Me.labelArrecDb4.Size = New System.Drawing.Size(86, 15)
        Me.labelArrecDb4.TabIndex = 6
        Me.labelArrecDb4.Text = "Impostos (PIS):"
        '
        'txtContaArrecDebImpPis
        '
        Me.txtContaArrecDebImpPis.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContaArrecDebImpPis.Location = New System.Drawing.Point(153, 109)
        Me.txtContaArrecDebImpPis.Name = "txtContaArrecDebImpPis"
        Me.txtContaArrecDebImpPis.Size = New System.Drawing.Size(120, 23)
        Me.txtContaArrecDebImpPis.TabIndex = 7
        Me.txtContaArrecDebImpPis.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtContaArrecDebImpIrrf
        '
        Me.txtContaArrecDebImpIrrf.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContaArrecDebImpIrrf.Location = New System.Drawing.Point(153, 80)
        Me.txtContaArrecDebImpIrrf.Name = "txtContaArrecDebImpIrrf"
        Me.txtContaArrecDebImpIrrf.Size = New System.Drawing.Size(120, 23)
        Me.txtContaArrecDebImpIrrf.TabIndex = 5
        Me.txtContaArrecDebImpIrrf.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtContaArrecDebImpCsll
        '
        Me.txtContaArrecDebImpCsll.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContaArrecDebImpCsll.Location = New System.Drawing.Point(153, 51)
        Me.txtContaArrecDebImpCsll.Name = "txtContaArrecDebImpCsll"
        Me.txtContaArrecDebImpCsll.Size = New System.Drawing.Size(120, 23)
        Me.txtContaArrecDebImpCsll.TabIndex = 3
        Me.txtContaArrecDebImpCsll.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtContaArrecDebImpCofins
        '
        Me.txtContaArrecDebImpCofins.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContaArrecDebImpCofins.Location = New System.Drawing.Point(153, 22)
        Me.txtContaArrecDebImpCofins.Name = "txtContaArrecDebImpCofins"
        Me.txtContaArrecDebImpCofins.Size = New System.Drawing.Size(120, 23)
        Me.txtContaArrecDebImpCofins.TabIndex = 1
        Me.txtContaArrecDebImpCofins.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'labelArrecDb3
        '
        Me.labelArrecDb3.AutoSize = True
        Me.labelArrecDb3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelArrecDb3.Location = New System.Drawing.Point(54, 83)
        Me.labelArrecDb3.Name = "labelArrecDb3"
        Me.labelArrecDb3.Size = New System.Drawing.Size(93, 15)
        Me.labelArrecDb3.TabIndex = 4
        Me.labelArrecDb3.Text = "Impostos (IRRF):"
        '
        'labelArrecDb2
        '
        Me.labelArrecDb2.AutoSize = True
        Me.labelArrecDb2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelArrecDb2.Location = New System.Drawing.Point(51, 54)
        Me.labelArrecDb2.Name = "labelArrecDb2"
        Me.labelArrecDb2.Size = New System.Drawing.Size(96, 15)
        Me.labelArrecDb2.TabIndex = 2
        Me.labelArrecDb2.Text = "Impostos (CSLL):"
        '
        'labelArrecDb1
        '
        Me.labelArrecDb1.AutoSize = True
        Me.labelArrecDb1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelArrecDb1.Location = New System.Drawing.Point(36, 25)
        Me.labelArrecDb1.Name = "labelArrecDb1"
        Me.labelArrecDb1.Size = New System.Drawing.Size(111, 15)
        Me.labelArrecDb1.TabIndex = 0
        Me.labelArrecDb1.Text = "Impostos (COFINS):"
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(12, 147)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(608, 326)
        Me.TabControl1.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.chkContabilizarPisCofins)
        Me.TabPage1.Controls.Add(Me.GroupBox7)
        Me.TabPage1.Controls.Add(Me.GroupBox6)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.GroupBox4)
        Me.TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(600, 298)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Contas Contábeis (Faturamento)"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'chkContabilizarPisCofins
        '
        Me.chkContabilizarPisCofins.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkContabilizarPisCofins.AutoSize = True
        Me.chkContabilizarPisCofins.Location = New System.Drawing.Point(6, 183)
        Me.chkContabilizarPisCofins.Name = "chkContabilizarPisCofins"
        Me.chkContabilizarPisCofins.Size = New System.Drawing.Size(161, 19)
        Me.chkContabilizarPisCofins.TabIndex = 2
        Me.chkContabilizarPisCofins.Text = "Contabilizar PIS e COFINS"
        Me.chkContabilizarPisCofins.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox7.Controls.Add(Me.labelFatDb6)
        Me.GroupBox7.Controls.Add(Me.txtContaFatDebPis)
        Me.GroupBox7.Controls.Add(Me.labelFatDb5)
        Me.GroupBox7.Controls.Add(Me.txtContaFatDebCofins)
        Me.GroupBox7.Enabled = False
        Me.GroupBox7.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox7.Location = New System.Drawing.Point(303, 208)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Padding = New System.Windows.Forms.Padding(15, 3, 15, 7)
        Me.GroupBox7.Size = New System.Drawing.Size(291, 84)
        Me.GroupBox7.TabIndex = 4
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Débito"
        '
        'txtContaFatDebPis
        '
        Me.txtContaFatDebPis.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContaFatDebPis.Location = New System.Drawing.Point(153, 22)
        Me.txtContaFatDebPis.Name = "txtContaFatDebPis"
        Me.txtContaFatDebPis.Size = New System.Drawing.Size(120, 23)
        Me.txtContaFatDebPis.TabIndex = 1
        Me.txtContaFatDebPis.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtContaFatDebCofins
        '
        Me.txtContaFatDebCofins.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContaFatDebCofins.Location = New System.Drawing.Point(153, 51)
        Me.txtContaFatDebCofins.Name = "txtContaFatDebCofins"
        Me.txtContaFatDebCofins.Size = New System.Drawing.Size(120, 23)
        Me.txtContaFatDebCofins.TabIndex = 3
        Me.txtContaFatDebCofins.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox6
        '
        Me.GroupBox6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox6.Controls.Add(Me.labelFatCr6)
        Me.GroupBox6.Controls.Add(Me.txtContaFatCredPis)
        Me.GroupBox6.Controls.Add(Me.txtContaFatCredCofins)
        Me.GroupBox6.Controls.Add(Me.labelFatCr5)
        Me.GroupBox6.Enabled = False
        Me.GroupBox6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox6.Location = New System.Drawing.Point(6, 208)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Padding = New System.Windows.Forms.Padding(15, 3, 15, 7)
        Me.GroupBox6.Size = New System.Drawing.Size(291, 84)
        Me.GroupBox6.TabIndex = 3
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Crédito"
        '
        'txtContaFatCredPis
        '
        Me.txtContaFatCredPis.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContaFatCredPis.Location = New System.Drawing.Point(153, 22)
        Me.txtContaFatCredPis.Name = "txtContaFatCredPis"
        Me.txtContaFatCredPis.Size = New System.Drawing.Size(120, 23)
        Me.txtContaFatCredPis.TabIndex = 1
        Me.txtContaFatCredPis.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtContaFatCredCofins
        '
        Me.txtContaFatCredCofins.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContaFatCredCofins.Location = New System.Drawing.Point(153, 51)
        Me.txtContaFatCredCofins.Name = "txtContaFatCredCofins"
        Me.txtContaFatCredCofins.Size = New System.Drawing.Size(120, 23)
        Me.txtContaFatCredCofins.TabIndex = 3
        Me.txtContaFatCredCofins.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox3)
        Me.TabPage2.Controls.Add(Me.GroupBox5)
        Me.TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(600, 298)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Contas Contábeis (Arrecadação)"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'ToolStripEx1
        '
        Me.ToolStripEx1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStripEx1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btNova, Me.btSalvar, Me.btExcluir, Me.ToolStripSeparator1, Me.btLocalizar, Me.ToolStripSeparator2, Me.btFechar})
        Me.ToolStripEx1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripEx1.Name = "ToolStripEx1"
        Me.ToolStripEx1.Size = New System.Drawing.Size(632, 54)
        Me.ToolStripEx1.TabIndex = 2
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
        'btExcluir
        '
        Me.btExcluir.Enabled = False
        Me.btExcluir.Image = CType(resources.GetObject("btExcluir.Image"), System.Drawing.Image)
        Me.btExcluir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btExcluir.Name = "btExcluir"
        Me.btExcluir.Size = New System.Drawing.Size(45, 51)
        Me.btExcluir.Text = "Excluir"
        Me.btExcluir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btExcluir.Visible = False
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 54)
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
        'txtContaFatCredCci
        '
        Me.txtContaFatCredCci.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContaFatCredCci.Location = New System.Drawing.Point(153, 80)
        Me.txtContaFatCredCci.Name = "txtContaFatCredCci"
        Me.txtContaFatCredCci.Size = New System.Drawing.Size(120, 23)
        Me.txtContaFatCredCci.TabIndex = 5
        Me.txtContaFatCredCci.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(61, 83)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(86, 15)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Faturas de CCI:"
        '
        'txtContaFatDebCci
        '
        Me.txtContaFatDebCci.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContaFatDebCci.Location = New System.Drawing.Point(153, 80)
        Me.txtContaFatDebCci.Name = "txtContaFatDebCci"
        Me.txtContaFatDebCci.Size = New System.Drawing.Size(120, 23)
        Me.txtContaFatDebCci.TabIndex = 5
        Me.txtContaFatDebCci.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(61, 83)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(86, 15)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Faturas de CCI:"
        '
        'txtContaArrecCredCci
        '
        Me.txtContaArrecCredCci.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContaArrecCredCci.Location = New System.Drawing.Point(153, 80)
        Me.txtContaArrecCredCci.Name = "txtContaArrecCredCci"
        Me.txtContaArrecCredCci.Size = New System.Drawing.Size(120, 23)
        Me.txtContaArrecCredCci.TabIndex = 5
        Me.txtContaArrecCredCci.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(61, 83)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(86, 15)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Faturas de CCI:"
        '
        'frmCadastroConcessoes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(632, 485)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ToolStripEx1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmCadastroConcessoes"
        Me.Text = "Cadastro de Concessões"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.ToolStripEx1.ResumeLayout(False)
        Me.ToolStripEx1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtCodigoOns As FatTransmissão.NET.TextBoxEx
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtContrato As FatTransmissão.NET.MaskedTextBoxEx
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtContaFatCredRedeBasica As FatTransmissão.NET.MaskedTextBoxEx
    Friend WithEvents labelFatCr3 As System.Windows.Forms.Label
    Friend WithEvents labelFatCr2 As System.Windows.Forms.Label
    Friend WithEvents labelFatCr1 As System.Windows.Forms.Label
    Friend WithEvents labelFatCr4 As System.Windows.Forms.Label
    Friend WithEvents txtContaFatCredAvulsa As FatTransmissão.NET.MaskedTextBoxEx
    Friend WithEvents txtContaFatCredJuros As FatTransmissão.NET.MaskedTextBoxEx
    Friend WithEvents txtContaFatCredCct As FatTransmissão.NET.MaskedTextBoxEx
    Friend WithEvents labelArrecCr4 As System.Windows.Forms.Label
    Friend WithEvents txtContaArrecCredAvulsa As FatTransmissão.NET.MaskedTextBoxEx
    Friend WithEvents txtContaArrecCredJuros As FatTransmissão.NET.MaskedTextBoxEx
    Friend WithEvents txtContaArrecCredCct As FatTransmissão.NET.MaskedTextBoxEx
    Friend WithEvents txtContaArrecCredRedeBasica As FatTransmissão.NET.MaskedTextBoxEx
    Friend WithEvents labelArrecCr3 As System.Windows.Forms.Label
    Friend WithEvents labelArrecCr2 As System.Windows.Forms.Label
    Friend WithEvents labelArrecCr1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents labelFatDb4 As System.Windows.Forms.Label
    Friend WithEvents txtContaFatDebAvulsa As FatTransmissão.NET.MaskedTextBoxEx
    Friend WithEvents txtContaFatDebJuros As FatTransmissão.NET.MaskedTextBoxEx
    Friend WithEvents txtContaFatDebCct As FatTransmissão.NET.MaskedTextBoxEx
    Friend WithEvents txtContaFatDebRedeBasica As FatTransmissão.NET.MaskedTextBoxEx
    Friend WithEvents labelFatDb3 As System.Windows.Forms.Label
    Friend WithEvents labelFatDb2 As System.Windows.Forms.Label
    Friend WithEvents labelFatDb1 As System.Windows.Forms.Label
    Friend WithEvents labelArrecCr5 As System.Windows.Forms.Label
    Friend WithEvents txtContaArrecCredArred As FatTransmissão.NET.MaskedTextBoxEx
    Friend WithEvents labelArrecCr6 As System.Windows.Forms.Label
    Friend WithEvents txtContaArrecCredDevolucao As FatTransmissão.NET.MaskedTextBoxEx
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents labelArrecDb5 As System.Windows.Forms.Label
    Friend WithEvents txtContaArrecDebArred As FatTransmissão.NET.MaskedTextBoxEx
    Friend WithEvents labelArrecDb4 As System.Windows.Forms.Label
    Friend WithEvents txtContaArrecDebImpPis As FatTransmissão.NET.MaskedTextBoxEx
    Friend WithEvents txtContaArrecDebImpIrrf As FatTransmissão.NET.MaskedTextBoxEx
    Friend WithEvents txtContaArrecDebImpCsll As FatTransmissão.NET.MaskedTextBoxEx
    Friend WithEvents txtContaArrecDebImpCofins As FatTransmissão.NET.MaskedTextBoxEx
    Friend WithEvents labelArrecDb3 As System.Windows.Forms.Label
    Friend WithEvents labelArrecDb2 As System.Windows.Forms.Label
    Friend WithEvents labelArrecDb1 As System.Windows.Forms.Label
    Friend WithEvents txtDescricao As FatTransmissão.NET.TextBoxEx
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtCodigo As FatTransmissão.NET.TextBoxEx
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents labelFatCr6 As System.Windows.Forms.Label
    Friend WithEvents txtContaFatCredCofins As FatTransmissão.NET.MaskedTextBoxEx
    Friend WithEvents labelFatCr5 As System.Windows.Forms.Label
    Friend WithEvents txtContaFatCredPis As FatTransmissão.NET.MaskedTextBoxEx
    Friend WithEvents labelFatDb6 As System.Windows.Forms.Label
    Friend WithEvents txtContaFatDebCofins As FatTransmissão.NET.MaskedTextBoxEx
    Friend WithEvents labelFatDb5 As System.Windows.Forms.Label
    Friend WithEvents txtContaFatDebPis As FatTransmissão.NET.MaskedTextBoxEx
    Friend WithEvents ToolStripEx1 As FatTransmissão.NET.ToolStripEx
    Friend WithEvents btNova As System.Windows.Forms.ToolStripButton
    Friend WithEvents btSalvar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btExcluir As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btLocalizar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btFechar As System.Windows.Forms.ToolStripButton
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents chkContabilizarPisCofins As System.Windows.Forms.CheckBox
    Friend WithEvents txtCodigoPrincipal As FatTransmissão.NET.TextBoxEx
    Friend WithEvents txtContaFatCredCci As FatTransmissão.NET.MaskedTextBoxEx
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtContaFatDebCci As FatTransmissão.NET.MaskedTextBoxEx
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtContaArrecCredCci As FatTransmissão.NET.MaskedTextBoxEx
    Friend WithEvents Label5 As System.Windows.Forms.Label
End Class
