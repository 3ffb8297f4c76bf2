<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCadastroContasEmail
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
        Me.btNova = New System.Windows.Forms.ToolStripButton()
        Me.btSalvar = New System.Windows.Forms.ToolStripButton()
        Me.btExcluir = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btLocalizar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btFechar = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtCodigo = New System.Windows.Forms.TextBox()
        Me.chkContaPadrao = New System.Windows.Forms.CheckBox()
        Me.chkEnableSsl = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtNomeRemetente = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtEmailRemetente = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtSmtpHost = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtSmtpPorta = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtSmtpUsuario = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtSmtpSenha = New System.Windows.Forms.TextBox()
        Me.ToolStripEx1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStripEx1
        '
        Me.ToolStripEx1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btNova, Me.btSalvar, Me.btExcluir, Me.ToolStripSeparator1, Me.btLocalizar, Me.ToolStripSeparator2, Me.btFechar})
        Me.ToolStripEx1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripEx1.Name = "ToolStripEx1"
        Me.ToolStripEx1.TabIndex = 1
        '
        'btNova
        '
        Me.btNova.Name = "btNova"
        Me.btNova.Text = "Nova"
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
        Me.GroupBox1.Controls.Add(Me.chkContaPadrao)
        Me.GroupBox1.Controls.Add(Me.chkEnableSsl)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtNomeRemetente)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtEmailRemetente)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtSmtpHost)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtSmtpPorta)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtSmtpUsuario)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.txtSmtpSenha)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 34)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(496, 175)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Dados da Conta de E-mail"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Código:"
        '
        'txtCodigo
        '
        Me.txtCodigo.Location = New System.Drawing.Point(140, 22)
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(60, 23)
        Me.txtCodigo.TabIndex = 1
        '
        'chkContaPadrao
        '
        Me.chkContaPadrao.AutoSize = True
        Me.chkContaPadrao.Location = New System.Drawing.Point(220, 24)
        Me.chkContaPadrao.Name = "chkContaPadrao"
        Me.chkContaPadrao.TabIndex = 2
        Me.chkContaPadrao.Text = "Conta padrão"
        Me.chkContaPadrao.UseVisualStyleBackColor = True
        '
        'chkEnableSsl
        '
        Me.chkEnableSsl.AutoSize = True
        Me.chkEnableSsl.Location = New System.Drawing.Point(340, 24)
        Me.chkEnableSsl.Name = "chkEnableSsl"
        Me.chkEnableSsl.TabIndex = 3
        Me.chkEnableSsl.Text = "Usar SSL"
        Me.chkEnableSsl.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(15, 54)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Nome do remetente:"
        '
        'txtNomeRemetente
        '
        Me.txtNomeRemetente.Location = New System.Drawing.Point(140, 51)
        Me.txtNomeRemetente.MaxLength = 255
        Me.txtNomeRemetente.Name = "txtNomeRemetente"
        Me.txtNomeRemetente.Size = New System.Drawing.Size(340, 23)
        Me.txtNomeRemetente.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(15, 83)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "E-mail do remetente:"
        '
        'txtEmailRemetente
        '
        Me.txtEmailRemetente.Location = New System.Drawing.Point(140, 80)
        Me.txtEmailRemetente.MaxLength = 255
        Me.txtEmailRemetente.Name = "txtEmailRemetente"
        Me.txtEmailRemetente.Size = New System.Drawing.Size(340, 23)
        Me.txtEmailRemetente.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(15, 112)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Servidor SMTP:"
        '
        'txtSmtpHost
        '
        Me.txtSmtpHost.Location = New System.Drawing.Point(140, 109)
        Me.txtSmtpHost.MaxLength = 255
        Me.txtSmtpHost.Name = "txtSmtpHost"
        Me.txtSmtpHost.Size = New System.Drawing.Size(220, 23)
        Me.txtSmtpHost.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(375, 112)
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Porta:"
        '
        'txtSmtpPorta
        '
        Me.txtSmtpPorta.Location = New System.Drawing.Point(420, 109)
        Me.txtSmtpPorta.Text = "587"
        Me.txtSmtpPorta.Name = "txtSmtpPorta"
        Me.txtSmtpPorta.Size = New System.Drawing.Size(60, 23)
        Me.txtSmtpPorta.TabIndex = 11
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(15, 141)
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Usuário SMTP:"
        '
        'txtSmtpUsuario
        '
        Me.txtSmtpUsuario.Location = New System.Drawing.Point(140, 138)
        Me.txtSmtpUsuario.MaxLength = 255
        Me.txtSmtpUsuario.Name = "txtSmtpUsuario"
        Me.txtSmtpUsuario.Size = New System.Drawing.Size(180, 23)
        Me.txtSmtpUsuario.TabIndex = 13
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(330, 141)
        Me.Label7.Name = "Label7"
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Senha:"
        '
        'txtSmtpSenha
        '
        Me.txtSmtpSenha.Location = New System.Drawing.Point(375, 138)
        Me.txtSmtpSenha.MaxLength = 255
        Me.txtSmtpSenha.UseSystemPasswordChar = True
        Me.txtSmtpSenha.Name = "txtSmtpSenha"
        Me.txtSmtpSenha.Size = New System.Drawing.Size(105, 23)
        Me.txtSmtpSenha.TabIndex = 15
        '
        'frmCadastroContasEmail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(520, 221)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ToolStripEx1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmCadastroContasEmail"
        Me.Text = "Cadastro de Contas de E-mail"
        Me.ToolStripEx1.ResumeLayout(False)
        Me.ToolStripEx1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStripEx1 As FatTransmissão.NET.ToolStripEx
    Friend WithEvents btNova As System.Windows.Forms.ToolStripButton
    Friend WithEvents btSalvar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btExcluir As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btLocalizar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btFechar As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCodigo As System.Windows.Forms.TextBox
    Friend WithEvents chkContaPadrao As System.Windows.Forms.CheckBox
    Friend WithEvents chkEnableSsl As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtNomeRemetente As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtEmailRemetente As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtSmtpHost As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtSmtpPorta As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtSmtpUsuario As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtSmtpSenha As System.Windows.Forms.TextBox
End Class
