<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F4Subscricao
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F4Subscricao))
        Me.lbSubscricao = New System.Windows.Forms.Label()
        Me.lbVerifique = New System.Windows.Forms.Label()
        Me.lb2 = New System.Windows.Forms.Label()
        Me.lb1 = New System.Windows.Forms.Label()
        Me.lb3 = New System.Windows.Forms.Label()
        Me.lb4 = New System.Windows.Forms.Label()
        Me.lbOsEventos = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lbSubscricao
        '
        Me.lbSubscricao.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbSubscricao.Location = New System.Drawing.Point(9, 18)
        Me.lbSubscricao.Name = "lbSubscricao"
        Me.lbSubscricao.Size = New System.Drawing.Size(809, 69)
        Me.lbSubscricao.TabIndex = 0
        Me.lbSubscricao.Text = resources.GetString("lbSubscricao.Text")
        '
        'lbVerifique
        '
        Me.lbVerifique.AutoSize = True
        Me.lbVerifique.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbVerifique.Location = New System.Drawing.Point(9, 146)
        Me.lbVerifique.Name = "lbVerifique"
        Me.lbVerifique.Size = New System.Drawing.Size(414, 15)
        Me.lbVerifique.TabIndex = 151
        Me.lbVerifique.Text = "Veja se alguma das situações abaixo se enquadra no seu caso."
        '
        'lb2
        '
        Me.lb2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb2.Location = New System.Drawing.Point(9, 226)
        Me.lb2.Name = "lb2"
        Me.lb2.Size = New System.Drawing.Size(809, 34)
        Me.lb2.TabIndex = 153
        Me.lb2.Text = "2 - Se você compou ou vendeu DIREITOS de subscrição de alguma ação na bolsa de v" & _
            "alores, registre normalmente esta operação de compra ou venda dos direitos, confo" & _
            "rme está na sua nota de corretagem."
        '
        'lb1
        '
        Me.lb1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb1.Location = New System.Drawing.Point(6, 178)
        Me.lb1.Name = "lb1"
        Me.lb1.Size = New System.Drawing.Size(812, 36)
        Me.lb1.TabIndex = 154
        Me.lb1.Text = resources.GetString("lb1.Text")
        '
        'lb3
        '
        Me.lb3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb3.Location = New System.Drawing.Point(9, 274)
        Me.lb3.Name = "lb3"
        Me.lb3.Size = New System.Drawing.Size(809, 82)
        Me.lb3.TabIndex = 155
        Me.lb3.Text = resources.GetString("lb3.Text")
        '
        'lb4
        '
        Me.lb4.BackColor = System.Drawing.Color.Beige
        Me.lb4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lb4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb4.Location = New System.Drawing.Point(9, 381)
        Me.lb4.Name = "lb4"
        Me.lb4.Size = New System.Drawing.Size(809, 38)
        Me.lb4.TabIndex = 156
        Me.lb4.Text = resources.GetString("lb4.Text")
        '
        'lbOsEventos
        '
        Me.lbOsEventos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbOsEventos.Location = New System.Drawing.Point(9, 90)
        Me.lbOsEventos.Name = "lbOsEventos"
        Me.lbOsEventos.Size = New System.Drawing.Size(809, 46)
        Me.lbOsEventos.TabIndex = 157
        Me.lbOsEventos.Text = resources.GetString("lbOsEventos.Text")
        '
        'F4Subscricao
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(890, 442)
        Me.Controls.Add(Me.lbOsEventos)
        Me.Controls.Add(Me.lb4)
        Me.Controls.Add(Me.lb3)
        Me.Controls.Add(Me.lb1)
        Me.Controls.Add(Me.lb2)
        Me.Controls.Add(Me.lbVerifique)
        Me.Controls.Add(Me.lbSubscricao)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "F4Subscricao"
        Me.Text = "Subscrição de Ações"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbSubscricao As System.Windows.Forms.Label
    Friend WithEvents lbVerifique As System.Windows.Forms.Label
    Friend WithEvents lb2 As System.Windows.Forms.Label
    Friend WithEvents lb1 As System.Windows.Forms.Label
    Friend WithEvents lb3 As System.Windows.Forms.Label
    Friend WithEvents lb4 As System.Windows.Forms.Label
    Friend WithEvents lbOsEventos As System.Windows.Forms.Label
End Class
