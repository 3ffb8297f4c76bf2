<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLogin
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
        Me.LabelUsuario = New System.Windows.Forms.Label
        Me.txtUsuario = New System.Windows.Forms.TextBox
        Me.LabelSenha = New System.Windows.Forms.Label
        Me.txtSenha = New System.Windows.Forms.TextBox
        Me.LabelEmpresa = New System.Windows.Forms.Label
        Me.cmbEmpresas = New System.Windows.Forms.ComboBox
        Me.ToolStripEx1 = New FatTransmissão.NET.ToolStripEx
        Me.btConexoes = New System.Windows.Forms.ToolStripButton
        Me.btEntrar = New System.Windows.Forms.ToolStripButton
        Me.ToolStripEx1.SuspendLayout()
        Me.SuspendLayout()
        '
        'LabelUsuario
        '
        Me.LabelUsuario.AutoSize = True
        Me.LabelUsuario.Location = New System.Drawing.Point(31, 21)
        Me.LabelUsuario.Name = "LabelUsuario"
        Me.LabelUsuario.Size = New System.Drawing.Size(50, 15)
        Me.LabelUsuario.TabIndex = 0
        Me.LabelUsuario.Text = "Usuário:"
        '
        'txtUsuario
        '
        Me.txtUsuario.Location = New System.Drawing.Point(87, 18)
        Me.txtUsuario.Name = "txtUsuario"
        Me.txtUsuario.Size = New System.Drawing.Size(180, 23)
        Me.txtUsuario.TabIndex = 1
        '
        'LabelSenha
        '
        Me.LabelSenha.AutoSize = True
        Me.LabelSenha.Location = New System.Drawing.Point(39, 50)
        Me.LabelSenha.Name = "LabelSenha"
        Me.LabelSenha.Size = New System.Drawing.Size(42, 15)
        Me.LabelSenha.TabIndex = 2
        Me.LabelSenha.Text = "Senha:"
        '
        'txtSenha
        '
        Me.txtSenha.Location = New System.Drawing.Point(87, 47)
        Me.txtSenha.Name = "txtSenha"
        Me.txtSenha.Size = New System.Drawing.Size(180, 23)
        Me.txtSenha.TabIndex = 3
        Me.txtSenha.UseSystemPasswordChar = True
        '
        'LabelEmpresa
        '
        Me.LabelEmpresa.AutoSize = True
        Me.LabelEmpresa.Location = New System.Drawing.Point(26, 79)
        Me.LabelEmpresa.Name = "LabelEmpresa"
        Me.LabelEmpresa.Size = New System.Drawing.Size(55, 15)
        Me.LabelEmpresa.TabIndex = 4
        Me.LabelEmpresa.Text = "Empresa:"
        '
        'cmbEmpresas
        '
        Me.cmbEmpresas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEmpresas.FormattingEnabled = True
        Me.cmbEmpresas.Location = New System.Drawing.Point(87, 76)
        Me.cmbEmpresas.Name = "cmbEmpresas"
        Me.cmbEmpresas.Size = New System.Drawing.Size(180, 23)
        Me.cmbEmpresas.TabIndex = 5
        '
        'ToolStripEx1
        '
        Me.ToolStripEx1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStripEx1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStripEx1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btConexoes, Me.btEntrar})
        Me.ToolStripEx1.Location = New System.Drawing.Point(0, 116)
        Me.ToolStripEx1.Name = "ToolStripEx1"
        Me.ToolStripEx1.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.ToolStripEx1.Size = New System.Drawing.Size(294, 25)
        Me.ToolStripEx1.TabIndex = 6
        Me.ToolStripEx1.Text = "ToolStripEx1"
        '
        'btConexoes
        '
        Me.btConexoes.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btConexoes.Name = "btConexoes"
        Me.btConexoes.Size = New System.Drawing.Size(66, 22)
        Me.btConexoes.Text = "Conexões"
        '
        'btEntrar
        '
        Me.btEntrar.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btEntrar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btEntrar.Name = "btEntrar"
        Me.btEntrar.Size = New System.Drawing.Size(43, 22)
        Me.btEntrar.Text = "Entrar"
        '
        'frmLogin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(294, 141)
        Me.Controls.Add(Me.ToolStripEx1)
        Me.Controls.Add(Me.cmbEmpresas)
        Me.Controls.Add(Me.LabelEmpresa)
        Me.Controls.Add(Me.txtSenha)
        Me.Controls.Add(Me.LabelSenha)
        Me.Controls.Add(Me.txtUsuario)
        Me.Controls.Add(Me.LabelUsuario)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLogin"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Fat-T - Acesso ao Sistema"
        Me.ToolStripEx1.ResumeLayout(False)
        Me.ToolStripEx1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelUsuario As System.Windows.Forms.Label
    Friend WithEvents txtUsuario As System.Windows.Forms.TextBox
    Friend WithEvents LabelSenha As System.Windows.Forms.Label
    Friend WithEvents txtSenha As System.Windows.Forms.TextBox
    Friend WithEvents LabelEmpresa As System.Windows.Forms.Label
    Friend WithEvents cmbEmpresas As System.Windows.Forms.ComboBox
    Friend WithEvents ToolStripEx1 As FatTransmissão.NET.ToolStripEx
    Friend WithEvents btConexoes As System.Windows.Forms.ToolStripButton
    Friend WithEvents btEntrar As System.Windows.Forms.ToolStripButton
End Class
