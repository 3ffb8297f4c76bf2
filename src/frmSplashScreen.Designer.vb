<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSplashScreen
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
        Me.LabelSistema = New System.Windows.Forms.Label
        Me.LabelDescricao = New System.Windows.Forms.Label
        Me.LabelVersao = New System.Windows.Forms.Label
        Me.LabelEmpresa = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'LabelSistema
        '
        Me.LabelSistema.Font = New System.Drawing.Font("Segoe UI", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSistema.Location = New System.Drawing.Point(12, 20)
        Me.LabelSistema.Name = "LabelSistema"
        Me.LabelSistema.Size = New System.Drawing.Size(396, 40)
        Me.LabelSistema.TabIndex = 0
        Me.LabelSistema.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelDescricao
        '
        Me.LabelDescricao.Location = New System.Drawing.Point(12, 64)
        Me.LabelDescricao.Name = "LabelDescricao"
        Me.LabelDescricao.Size = New System.Drawing.Size(396, 20)
        Me.LabelDescricao.TabIndex = 1
        Me.LabelDescricao.Text = "Sistema de Faturamento para Transmissoras de Energia Elétrica"
        Me.LabelDescricao.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelVersao
        '
        Me.LabelVersao.Location = New System.Drawing.Point(12, 94)
        Me.LabelVersao.Name = "LabelVersao"
        Me.LabelVersao.Size = New System.Drawing.Size(396, 20)
        Me.LabelVersao.TabIndex = 2
        Me.LabelVersao.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelEmpresa
        '
        Me.LabelEmpresa.Location = New System.Drawing.Point(12, 124)
        Me.LabelEmpresa.Name = "LabelEmpresa"
        Me.LabelEmpresa.Size = New System.Drawing.Size(396, 20)
        Me.LabelEmpresa.TabIndex = 3
        Me.LabelEmpresa.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmSplashScreen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(420, 170)
        Me.Controls.Add(Me.LabelEmpresa)
        Me.Controls.Add(Me.LabelVersao)
        Me.Controls.Add(Me.LabelDescricao)
        Me.Controls.Add(Me.LabelSistema)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmSplashScreen"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sobre o Fat-T"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LabelSistema As System.Windows.Forms.Label
    Friend WithEvents LabelDescricao As System.Windows.Forms.Label
    Friend WithEvents LabelVersao As System.Windows.Forms.Label
    Friend WithEvents LabelEmpresa As System.Windows.Forms.Label
End Class
