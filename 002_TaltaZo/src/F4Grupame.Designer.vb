<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F4Grupame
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F4Grupame))
        Me.lb1 = New System.Windows.Forms.Label()
        Me.lbVerifique = New System.Windows.Forms.Label()
        Me.lbGrupame = New System.Windows.Forms.Label()
        Me.lb4 = New System.Windows.Forms.Label()
        Me.lbOsEventos = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lb1
        '
        Me.lb1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb1.Location = New System.Drawing.Point(12, 163)
        Me.lb1.Name = "lb1"
        Me.lb1.Size = New System.Drawing.Size(795, 67)
        Me.lb1.TabIndex = 166
        Me.lb1.Text = resources.GetString("lb1.Text")
        '
        'lbVerifique
        '
        Me.lbVerifique.AutoSize = True
        Me.lbVerifique.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbVerifique.Location = New System.Drawing.Point(12, 131)
        Me.lbVerifique.Name = "lbVerifique"
        Me.lbVerifique.Size = New System.Drawing.Size(340, 15)
        Me.lbVerifique.TabIndex = 165
        Me.lbVerifique.Text = "Veja se a situação abaixo se enquadra no seu caso."
        '
        'lbGrupame
        '
        Me.lbGrupame.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbGrupame.Location = New System.Drawing.Point(12, 22)
        Me.lbGrupame.Name = "lbGrupame"
        Me.lbGrupame.Size = New System.Drawing.Size(795, 53)
        Me.lbGrupame.TabIndex = 163
        Me.lbGrupame.Text = resources.GetString("lbGrupame.Text")
        '
        'lb4
        '
        Me.lb4.BackColor = System.Drawing.Color.Beige
        Me.lb4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lb4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb4.Location = New System.Drawing.Point(15, 259)
        Me.lb4.Name = "lb4"
        Me.lb4.Size = New System.Drawing.Size(793, 38)
        Me.lb4.TabIndex = 168
        Me.lb4.Text = resources.GetString("lb4.Text")
        '
        'lbOsEventos
        '
        Me.lbOsEventos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbOsEventos.Location = New System.Drawing.Point(12, 75)
        Me.lbOsEventos.Name = "lbOsEventos"
        Me.lbOsEventos.Size = New System.Drawing.Size(795, 46)
        Me.lbOsEventos.TabIndex = 169
        Me.lbOsEventos.Text = resources.GetString("lbOsEventos.Text")
        '
        'F4Grupame
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(886, 334)
        Me.Controls.Add(Me.lbOsEventos)
        Me.Controls.Add(Me.lb4)
        Me.Controls.Add(Me.lb1)
        Me.Controls.Add(Me.lbVerifique)
        Me.Controls.Add(Me.lbGrupame)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "F4Grupame"
        Me.Text = "Grupamento de Ações"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lb1 As System.Windows.Forms.Label
    Friend WithEvents lbVerifique As System.Windows.Forms.Label
    Friend WithEvents lbGrupame As System.Windows.Forms.Label
    Friend WithEvents lb4 As System.Windows.Forms.Label
    Friend WithEvents lbOsEventos As System.Windows.Forms.Label
End Class
