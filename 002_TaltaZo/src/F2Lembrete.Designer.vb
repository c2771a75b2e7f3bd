<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F2Lembrete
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F2Lembrete))
        Me.LbPorExe = New System.Windows.Forms.Label
        Me.LbAqui = New System.Windows.Forms.Label
        Me.TBAviso = New System.Windows.Forms.TextBox
        Me.btnAdici = New System.Windows.Forms.Button
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.btnApagar = New System.Windows.Forms.Button
        Me.btnFechar = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'LbPorExe
        '
        Me.LbPorExe.Location = New System.Drawing.Point(12, 37)
        Me.LbPorExe.Name = "LbPorExe"
        Me.LbPorExe.Size = New System.Drawing.Size(834, 84)
        Me.LbPorExe.TabIndex = 0
        Me.LbPorExe.Text = resources.GetString("LbPorExe.Text")
        '
        'LbAqui
        '
        Me.LbAqui.AutoSize = True
        Me.LbAqui.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbAqui.Location = New System.Drawing.Point(12, 9)
        Me.LbAqui.Name = "LbAqui"
        Me.LbAqui.Size = New System.Drawing.Size(781, 16)
        Me.LbAqui.TabIndex = 126
        Me.LbAqui.Text = "Aqui são lançados os aviso para que o usuário possa lembrar de alguns detalhes da" & _
            "s operações do investidor."
        '
        'TBAviso
        '
        Me.TBAviso.Location = New System.Drawing.Point(15, 135)
        Me.TBAviso.Name = "TBAviso"
        Me.TBAviso.Size = New System.Drawing.Size(714, 20)
        Me.TBAviso.TabIndex = 127
        '
        'btnAdici
        '
        Me.btnAdici.Location = New System.Drawing.Point(747, 133)
        Me.btnAdici.Name = "btnAdici"
        Me.btnAdici.Size = New System.Drawing.Size(75, 23)
        Me.btnAdici.TabIndex = 128
        Me.btnAdici.Text = "Adicionar"
        Me.btnAdici.UseVisualStyleBackColor = True
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Location = New System.Drawing.Point(15, 161)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(714, 134)
        Me.ListBox1.TabIndex = 129
        '
        'btnApagar
        '
        Me.btnApagar.Location = New System.Drawing.Point(747, 200)
        Me.btnApagar.Name = "btnApagar"
        Me.btnApagar.Size = New System.Drawing.Size(75, 23)
        Me.btnApagar.TabIndex = 130
        Me.btnApagar.Text = "Apagar"
        Me.btnApagar.UseVisualStyleBackColor = True
        '
        'btnFechar
        '
        Me.btnFechar.BackColor = System.Drawing.Color.LemonChiffon
        Me.btnFechar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFechar.Image = My.Resources.Resources.W95MBX01
        Me.btnFechar.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnFechar.Location = New System.Drawing.Point(747, 262)
        Me.btnFechar.Name = "btnFechar"
        Me.btnFechar.Size = New System.Drawing.Size(112, 52)
        Me.btnFechar.TabIndex = 131
        Me.btnFechar.Text = "Voltar"
        Me.btnFechar.UseVisualStyleBackColor = False
        '
        'F2Lembrete
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(868, 326)
        Me.Controls.Add(Me.btnFechar)
        Me.Controls.Add(Me.btnApagar)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.btnAdici)
        Me.Controls.Add(Me.TBAviso)
        Me.Controls.Add(Me.LbAqui)
        Me.Controls.Add(Me.LbPorExe)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F2Lembrete"
        Me.Text = "Gravar lembretes"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LbPorExe As System.Windows.Forms.Label
    Friend WithEvents LbAqui As System.Windows.Forms.Label
    Friend WithEvents TBAviso As System.Windows.Forms.TextBox
    Friend WithEvents btnAdici As System.Windows.Forms.Button
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents btnApagar As System.Windows.Forms.Button
    Friend WithEvents btnFechar As System.Windows.Forms.Button
End Class
