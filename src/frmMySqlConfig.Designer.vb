<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMySqlConfig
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMySqlConfig))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.LabelPrefixo = New System.Windows.Forms.Label
        Me.txtHost = New System.Windows.Forms.TextBox
        Me.txtPref = New System.Windows.Forms.TextBox
        Me.txtUser = New System.Windows.Forms.TextBox
        Me.LabelPorta = New System.Windows.Forms.Label
        Me.txtPass = New System.Windows.Forms.TextBox
        Me.LabelHostname = New System.Windows.Forms.Label
        Me.LabelSenha = New System.Windows.Forms.Label
        Me.txtPort = New System.Windows.Forms.TextBox
        Me.LabelUsuario = New System.Windows.Forms.Label
        Me.LabelPerfis = New System.Windows.Forms.Label
        Me.cmbConexoes = New System.Windows.Forms.ComboBox
        Me.ToolStripEx2 = New FatTransmissão.NET.ToolStripEx
        Me.btCancelar = New System.Windows.Forms.ToolStripButton
        Me.btConfirmar = New System.Windows.Forms.ToolStripButton
        Me.ToolStripEx1 = New FatTransmissão.NET.ToolStripEx
        Me.btNova = New System.Windows.Forms.ToolStripButton
        Me.btSalvar = New System.Windows.Forms.ToolStripButton
        Me.btRenomear = New System.Windows.Forms.ToolStripButton
        Me.btExcluir = New System.Windows.Forms.ToolStripButton
        Me.GroupBox1.SuspendLayout()
        Me.ToolStripEx2.SuspendLayout()
        Me.ToolStripEx1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.LabelPrefixo)
        Me.GroupBox1.Controls.Add(Me.txtHost)
        Me.GroupBox1.Controls.Add(Me.txtPref)
        Me.GroupBox1.Controls.Add(Me.txtUser)
        Me.GroupBox1.Controls.Add(Me.LabelPorta)
        Me.GroupBox1.Controls.Add(Me.txtPass)
        Me.GroupBox1.Controls.Add(Me.LabelHostname)
        Me.GroupBox1.Controls.Add(Me.LabelSenha)
        Me.GroupBox1.Controls.Add(Me.txtPort)
        Me.GroupBox1.Controls.Add(Me.LabelUsuario)
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(12, 86)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(15, 3, 15, 7)
        Me.GroupBox1.Size = New System.Drawing.Size(323, 171)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Dados Necessários"
        '
        'LabelPrefixo
        '
        Me.LabelPrefixo.AutoSize = True
        Me.LabelPrefixo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPrefixo.Location = New System.Drawing.Point(18, 141)
        Me.LabelPrefixo.Name = "LabelPrefixo"
        Me.LabelPrefixo.Size = New System.Drawing.Size(151, 15)
        Me.LabelPrefixo.TabIndex = 8
        Me.LabelPrefixo.Text = "Prefixo do Banco de Dados:"
        '
        'txtHost
        '
        Me.txtHost.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHost.Location = New System.Drawing.Point(175, 22)
        Me.txtHost.Name = "txtHost"
        Me.txtHost.Size = New System.Drawing.Size(130, 23)
        Me.txtHost.TabIndex = 1
        '
        'txtPref
        '
        Me.txtPref.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPref.Location = New System.Drawing.Point(175, 138)
        Me.txtPref.Name = "txtPref"
        Me.txtPref.Size = New System.Drawing.Size(130, 23)
        Me.txtPref.TabIndex = 9
        '
        'txtUser
        '
        Me.txtUser.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUser.Location = New System.Drawing.Point(175, 51)
        Me.txtUser.Name = "txtUser"
        Me.txtUser.Size = New System.Drawing.Size(130, 23)
        Me.txtUser.TabIndex = 3
        '
        'LabelPorta
        '
        Me.LabelPorta.AutoSize = True
        Me.LabelPorta.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPorta.Location = New System.Drawing.Point(131, 112)
        Me.LabelPorta.Name = "LabelPorta"
        Me.LabelPorta.Size = New System.Drawing.Size(38, 15)
        Me.LabelPorta.TabIndex = 6
        Me.LabelPorta.Text = "Porta:"
        '
        'txtPass
        '
        Me.txtPass.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPass.Location = New System.Drawing.Point(175, 80)
        Me.txtPass.Name = "txtPass"
        Me.txtPass.Size = New System.Drawing.Size(130, 23)
        Me.txtPass.TabIndex = 5
        Me.txtPass.UseSystemPasswordChar = True
        '
        'LabelHostname
        '
        Me.LabelHostname.AutoSize = True
        Me.LabelHostname.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelHostname.Location = New System.Drawing.Point(83, 25)
        Me.LabelHostname.Name = "LabelHostname"
        Me.LabelHostname.Size = New System.Drawing.Size(86, 15)
        Me.LabelHostname.TabIndex = 0
        Me.LabelHostname.Text = "Hostname / IP:"
        '
        'LabelSenha
        '
        Me.LabelSenha.AutoSize = True
        Me.LabelSenha.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSenha.Location = New System.Drawing.Point(127, 83)
        Me.LabelSenha.Name = "LabelSenha"
        Me.LabelSenha.Size = New System.Drawing.Size(42, 15)
        Me.LabelSenha.TabIndex = 4
        Me.LabelSenha.Text = "Senha:"
        '
        'txtPort
        '
        Me.txtPort.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPort.Location = New System.Drawing.Point(175, 109)
        Me.txtPort.Name = "txtPort"
        Me.txtPort.Size = New System.Drawing.Size(130, 23)
        Me.txtPort.TabIndex = 7
        '
        'LabelUsuario
        '
        Me.LabelUsuario.AutoSize = True
        Me.LabelUsuario.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelUsuario.Location = New System.Drawing.Point(119, 54)
        Me.LabelUsuario.Name = "LabelUsuario"
        Me.LabelUsuario.Size = New System.Drawing.Size(50, 15)
        Me.LabelUsuario.TabIndex = 2
        Me.LabelUsuario.Text = "Usuário:"
        '
        'LabelPerfis
        '
        Me.LabelPerfis.AutoSize = True
        Me.LabelPerfis.Location = New System.Drawing.Point(12, 60)
        Me.LabelPerfis.Name = "LabelPerfis"
        Me.LabelPerfis.Size = New System.Drawing.Size(96, 15)
        Me.LabelPerfis.TabIndex = 0
        Me.LabelPerfis.Text = "Conexões Salvas:"
        '
        'cmbConexoes
        '
        Me.cmbConexoes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbConexoes.FormattingEnabled = True
        Me.cmbConexoes.Location = New System.Drawing.Point(114, 57)
        Me.cmbConexoes.Name = "cmbConexoes"
        Me.cmbConexoes.Size = New System.Drawing.Size(221, 23)
        Me.cmbConexoes.Sorted = True
        Me.cmbConexoes.TabIndex = 1
        '
        'ToolStripEx2
        '
        Me.ToolStripEx2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStripEx2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStripEx2.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStripEx2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btCancelar, Me.btConfirmar})
        Me.ToolStripEx2.Location = New System.Drawing.Point(0, 268)
        Me.ToolStripEx2.Name = "ToolStripEx2"
        Me.ToolStripEx2.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.ToolStripEx2.Size = New System.Drawing.Size(347, 39)
        Me.ToolStripEx2.TabIndex = 3
        Me.ToolStripEx2.Text = "ToolStripEx2"
        '
        'btCancelar
        '
        Me.btCancelar.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btCancelar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btCancelar.Image = CType(resources.GetObject("btCancelar.Image"), System.Drawing.Image)
        Me.btCancelar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btCancelar.Name = "btCancelar"
        Me.btCancelar.Size = New System.Drawing.Size(36, 36)
        Me.btCancelar.Text = "Cancelar"
        '
        'btConfirmar
        '
        Me.btConfirmar.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btConfirmar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btConfirmar.Image = CType(resources.GetObject("btConfirmar.Image"), System.Drawing.Image)
        Me.btConfirmar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btConfirmar.Name = "btConfirmar"
        Me.btConfirmar.Size = New System.Drawing.Size(36, 36)
        Me.btConfirmar.Text = "Confirmar"
        '
        'ToolStripEx1
        '
        Me.ToolStripEx1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStripEx1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStripEx1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btNova, Me.btSalvar, Me.btRenomear, Me.btExcluir})
        Me.ToolStripEx1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripEx1.Name = "ToolStripEx1"
        Me.ToolStripEx1.Padding = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.ToolStripEx1.Size = New System.Drawing.Size(347, 54)
        Me.ToolStripEx1.TabIndex = 4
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
        'btRenomear
        '
        Me.btRenomear.Image = CType(resources.GetObject("btRenomear.Image"), System.Drawing.Image)
        Me.btRenomear.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btRenomear.Name = "btRenomear"
        Me.btRenomear.Size = New System.Drawing.Size(65, 51)
        Me.btRenomear.Text = "Renomear"
        Me.btRenomear.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btExcluir
        '
        Me.btExcluir.Image = CType(resources.GetObject("btExcluir.Image"), System.Drawing.Image)
        Me.btExcluir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btExcluir.Name = "btExcluir"
        Me.btExcluir.Size = New System.Drawing.Size(45, 51)
        Me.btExcluir.Text = "Excluir"
        Me.btExcluir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'frmMySqlConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(347, 307)
        Me.Controls.Add(Me.ToolStripEx2)
        Me.Controls.Add(Me.ToolStripEx1)
        Me.Controls.Add(Me.cmbConexoes)
        Me.Controls.Add(Me.LabelPerfis)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMySqlConfig"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Gerenciador de Conexões"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ToolStripEx2.ResumeLayout(False)
        Me.ToolStripEx2.PerformLayout()
        Me.ToolStripEx1.ResumeLayout(False)
        Me.ToolStripEx1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelPrefixo As System.Windows.Forms.Label
    Friend WithEvents txtHost As System.Windows.Forms.TextBox
    Friend WithEvents txtPref As System.Windows.Forms.TextBox
    Friend WithEvents txtUser As System.Windows.Forms.TextBox
    Friend WithEvents LabelPorta As System.Windows.Forms.Label
    Friend WithEvents txtPass As System.Windows.Forms.TextBox
    Friend WithEvents LabelHostname As System.Windows.Forms.Label
    Friend WithEvents LabelSenha As System.Windows.Forms.Label
    Friend WithEvents txtPort As System.Windows.Forms.TextBox
    Friend WithEvents LabelUsuario As System.Windows.Forms.Label
    Friend WithEvents LabelPerfis As System.Windows.Forms.Label
    Friend WithEvents cmbConexoes As System.Windows.Forms.ComboBox
    Friend WithEvents ToolStripEx1 As FatTransmissão.NET.ToolStripEx
    Friend WithEvents btNova As System.Windows.Forms.ToolStripButton
    Friend WithEvents btSalvar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btRenomear As System.Windows.Forms.ToolStripButton
    Friend WithEvents btExcluir As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripEx2 As FatTransmissão.NET.ToolStripEx
    Friend WithEvents btCancelar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btConfirmar As System.Windows.Forms.ToolStripButton
End Class
