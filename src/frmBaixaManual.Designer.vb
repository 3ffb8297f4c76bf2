<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBaixaManual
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
        Dim fonte As New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Dim fonteGrupo As New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsMenuPrincipal = New FatTransmissão.NET.ToolStripEx
        Me.btBaixar = New System.Windows.Forms.ToolStripButton
        Me.btNova = New System.Windows.Forms.ToolStripButton
        Me.separador1 = New System.Windows.Forms.ToolStripSeparator
        Me.btFechar = New System.Windows.Forms.ToolStripButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtCodigoFatura = New System.Windows.Forms.TextBox
        Me.btProcurarFatura = New System.Windows.Forms.Button
        Me.txtRazaoSocial = New System.Windows.Forms.TextBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.lvParcelas = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.dtpDataPagamento = New System.Windows.Forms.DateTimePicker
        Me.Label3 = New System.Windows.Forms.Label
        Me.cbBancos = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtValorPago = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtValorRetido = New System.Windows.Forms.TextBox
        Me.tsMenuPrincipal.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'tsMenuPrincipal
        '
        Me.tsMenuPrincipal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btBaixar, Me.btNova, Me.separador1, Me.btFechar})
        Me.tsMenuPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.tsMenuPrincipal.Name = "tsMenuPrincipal"
        Me.tsMenuPrincipal.Size = New System.Drawing.Size(539, 25)
        Me.tsMenuPrincipal.TabIndex = 3
        '
        'btBaixar
        '
        Me.btBaixar.Name = "btBaixar"
        Me.btBaixar.Text = "Baixar"
        Me.btBaixar.ToolTipText = "Baixar a parcela selecionada"
        '
        'btNova
        '
        Me.btNova.Name = "btNova"
        Me.btNova.Text = "Nova"
        Me.btNova.ToolTipText = "Nova (Ctrl+N)"
        '
        'separador1
        '
        Me.separador1.Name = "separador1"
        '
        'btFechar
        '
        Me.btFechar.Name = "btFechar"
        Me.btFechar.Text = "Fechar"
        Me.btFechar.ToolTipText = "Fechar (Esc)"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtCodigoFatura)
        Me.GroupBox1.Controls.Add(Me.btProcurarFatura)
        Me.GroupBox1.Controls.Add(Me.txtRazaoSocial)
        Me.GroupBox1.Font = fonteGrupo
        Me.GroupBox1.Location = New System.Drawing.Point(12, 31)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(515, 55)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Fatura"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = fonte
        Me.Label1.Location = New System.Drawing.Point(18, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Código:"
        '
        'txtCodigoFatura
        '
        Me.txtCodigoFatura.Font = fonte
        Me.txtCodigoFatura.Location = New System.Drawing.Point(73, 22)
        Me.txtCodigoFatura.Name = "txtCodigoFatura"
        Me.txtCodigoFatura.Size = New System.Drawing.Size(60, 23)
        Me.txtCodigoFatura.TabIndex = 1
        Me.txtCodigoFatura.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btProcurarFatura
        '
        Me.btProcurarFatura.Font = fonte
        Me.btProcurarFatura.Location = New System.Drawing.Point(139, 21)
        Me.btProcurarFatura.Name = "btProcurarFatura"
        Me.btProcurarFatura.Size = New System.Drawing.Size(25, 25)
        Me.btProcurarFatura.TabIndex = 2
        Me.btProcurarFatura.Text = "..."
        '
        'txtRazaoSocial
        '
        Me.txtRazaoSocial.Font = fonte
        Me.txtRazaoSocial.Location = New System.Drawing.Point(170, 22)
        Me.txtRazaoSocial.Name = "txtRazaoSocial"
        Me.txtRazaoSocial.ReadOnly = True
        Me.txtRazaoSocial.Size = New System.Drawing.Size(327, 23)
        Me.txtRazaoSocial.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lvParcelas)
        Me.GroupBox2.Font = fonteGrupo
        Me.GroupBox2.Location = New System.Drawing.Point(12, 92)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(515, 155)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Parcelas em Aberto"
        '
        'lvParcelas
        '
        Me.lvParcelas.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4})
        Me.lvParcelas.Font = fonte
        Me.lvParcelas.FullRowSelect = True
        Me.lvParcelas.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvParcelas.HideSelection = False
        Me.lvParcelas.Location = New System.Drawing.Point(18, 22)
        Me.lvParcelas.MultiSelect = False
        Me.lvParcelas.Name = "lvParcelas"
        Me.lvParcelas.Size = New System.Drawing.Size(479, 123)
        Me.lvParcelas.TabIndex = 0
        Me.lvParcelas.View = System.Windows.Forms.View.Details
        '
        'ColumnHeaders
        '
        Me.ColumnHeader1.Text = "Parcela"
        Me.ColumnHeader1.Width = 70
        Me.ColumnHeader2.Text = "Sub-Parcela"
        Me.ColumnHeader2.Width = 90
        Me.ColumnHeader3.Text = "Vencimento"
        Me.ColumnHeader3.Width = 100
        Me.ColumnHeader4.Text = "Valor Parcela"
        Me.ColumnHeader4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader4.Width = 110
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.dtpDataPagamento)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.cbBancos)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.txtValorPago)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.txtValorRetido)
        Me.GroupBox3.Font = fonteGrupo
        Me.GroupBox3.Location = New System.Drawing.Point(12, 253)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(515, 84)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Pagamento"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = fonte
        Me.Label2.Location = New System.Drawing.Point(18, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Data do Pagamento:"
        '
        'dtpDataPagamento
        '
        Me.dtpDataPagamento.Font = fonte
        Me.dtpDataPagamento.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDataPagamento.Location = New System.Drawing.Point(140, 22)
        Me.dtpDataPagamento.Name = "dtpDataPagamento"
        Me.dtpDataPagamento.Size = New System.Drawing.Size(100, 23)
        Me.dtpDataPagamento.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = fonte
        Me.Label3.Location = New System.Drawing.Point(255, 25)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Conta:"
        '
        'cbBancos
        '
        Me.cbBancos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbBancos.Font = fonte
        Me.cbBancos.Location = New System.Drawing.Point(300, 22)
        Me.cbBancos.Name = "cbBancos"
        Me.cbBancos.Size = New System.Drawing.Size(197, 23)
        Me.cbBancos.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = fonte
        Me.Label4.Location = New System.Drawing.Point(18, 54)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Valor Pago:"
        '
        'txtValorPago
        '
        Me.txtValorPago.Font = fonte
        Me.txtValorPago.Location = New System.Drawing.Point(140, 51)
        Me.txtValorPago.Name = "txtValorPago"
        Me.txtValorPago.Size = New System.Drawing.Size(100, 23)
        Me.txtValorPago.TabIndex = 2
        Me.txtValorPago.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = fonte
        Me.Label5.Location = New System.Drawing.Point(255, 54)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Valor Retido:"
        '
        'txtValorRetido
        '
        Me.txtValorRetido.Font = fonte
        Me.txtValorRetido.Location = New System.Drawing.Point(340, 51)
        Me.txtValorRetido.Name = "txtValorRetido"
        Me.txtValorRetido.Size = New System.Drawing.Size(100, 23)
        Me.txtValorRetido.TabIndex = 3
        Me.txtValorRetido.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'frmBaixaManual
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(539, 349)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.tsMenuPrincipal)
        Me.Font = fonte
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmBaixaManual"
        Me.Text = "Baixa Manual"
        Me.tsMenuPrincipal.ResumeLayout(False)
        Me.tsMenuPrincipal.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tsMenuPrincipal As FatTransmissão.NET.ToolStripEx
    Friend WithEvents btBaixar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btNova As System.Windows.Forms.ToolStripButton
    Friend WithEvents separador1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btFechar As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCodigoFatura As System.Windows.Forms.TextBox
    Friend WithEvents btProcurarFatura As System.Windows.Forms.Button
    Friend WithEvents txtRazaoSocial As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lvParcelas As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtpDataPagamento As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cbBancos As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtValorPago As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtValorRetido As System.Windows.Forms.TextBox
End Class
