<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMySqlConfigEdit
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
        Me.LabelNome = New System.Windows.Forms.Label
        Me.txtNome = New System.Windows.Forms.TextBox
        Me.ToolStripEx1 = New FatTransmissão.NET.ToolStripEx
        Me.btCancelar = New System.Windows.Forms.ToolStripButton
        Me.btConfirmar = New System.Windows.Forms.ToolStripButton
        Me.ToolStripEx1.SuspendLayout()
        Me.SuspendLayout()
        '
        'LabelNome
        '
        Me.LabelNome.AutoSize = True
        Me.LabelNome.Location = New System.Drawing.Point(12, 18)
        Me.LabelNome.Name = "LabelNome"
        Me.LabelNome.Size = New System.Drawing.Size(95, 15)
        Me.LabelNome.TabIndex = 0
        Me.LabelNome.Text = "Nome do perfil:"
        '
        'txtNome
        '
        Me.txtNome.Location = New System.Drawing.Point(113, 15)
        Me.txtNome.Name = "txtNome"
        Me.txtNome.Size = New System.Drawing.Size(180, 23)
        Me.txtNome.TabIndex = 1
        '
        'ToolStripEx1
        '
        Me.ToolStripEx1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStripEx1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStripEx1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btCancelar, Me.btConfirmar})
        Me.ToolStripEx1.Location = New System.Drawing.Point(0, 53)
        Me.ToolStripEx1.Name = "ToolStripEx1"
        Me.ToolStripEx1.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.ToolStripEx1.Size = New System.Drawing.Size(305, 25)
        Me.ToolStripEx1.TabIndex = 2
        Me.ToolStripEx1.Text = "ToolStripEx1"
        '
        'btCancelar
        '
        Me.btCancelar.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btCancelar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btCancelar.Name = "btCancelar"
        Me.btCancelar.Size = New System.Drawing.Size(57, 22)
        Me.btCancelar.Text = "Cancelar"
        '
        'btConfirmar
        '
        Me.btConfirmar.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btConfirmar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btConfirmar.Name = "btConfirmar"
        Me.btConfirmar.Size = New System.Drawing.Size(65, 22)
        Me.btConfirmar.Text = "Confirmar"
        '
        'frmMySqlConfigEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(305, 78)
        Me.Controls.Add(Me.ToolStripEx1)
        Me.Controls.Add(Me.txtNome)
        Me.Controls.Add(Me.LabelNome)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMySqlConfigEdit"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Perfil de Conexão"
        Me.ToolStripEx1.ResumeLayout(False)
        Me.ToolStripEx1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelNome As System.Windows.Forms.Label
    Friend WithEvents txtNome As System.Windows.Forms.TextBox
    Friend WithEvents ToolStripEx1 As FatTransmissão.NET.ToolStripEx
    Friend WithEvents btCancelar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btConfirmar As System.Windows.Forms.ToolStripButton
End Class
