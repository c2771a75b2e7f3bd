<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F4Dividendos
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F4Dividendos))
        Me.LbDivide = New System.Windows.Forms.Label
        Me.LbJuros = New System.Windows.Forms.Label
        Me.LbDiv = New System.Windows.Forms.Label
        Me.LbJur = New System.Windows.Forms.Label
        Me.lb4 = New System.Windows.Forms.Label
        Me.LbOInves = New System.Windows.Forms.Label
        Me.LbImport = New System.Windows.Forms.Label
        Me.btnFiltrarDados = New System.Windows.Forms.Button
        Me.LbVoceP = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'LbDivide
        '
        Me.LbDivide.AutoSize = True
        Me.LbDivide.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbDivide.Location = New System.Drawing.Point(26, 20)
        Me.LbDivide.Name = "LbDivide"
        Me.LbDivide.Size = New System.Drawing.Size(78, 15)
        Me.LbDivide.TabIndex = 152
        Me.LbDivide.Text = "Dividendos"
        '
        'LbJuros
        '
        Me.LbJuros.AutoSize = True
        Me.LbJuros.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbJuros.Location = New System.Drawing.Point(26, 100)
        Me.LbJuros.Name = "LbJuros"
        Me.LbJuros.Size = New System.Drawing.Size(191, 15)
        Me.LbJuros.TabIndex = 153
        Me.LbJuros.Text = "Juros sobre capital de ações"
        '
        'LbDiv
        '
        Me.LbDiv.AutoSize = True
        Me.LbDiv.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbDiv.Location = New System.Drawing.Point(26, 44)
        Me.LbDiv.Name = "LbDiv"
        Me.LbDiv.Size = New System.Drawing.Size(669, 15)
        Me.LbDiv.TabIndex = 154
        Me.LbDiv.Text = "Devem ser lançados na Declaração de Ajuste Anual do Imposto de Renda como  ""Rendim" & _
            "entos Isentos e não tributáveis""."
        '
        'LbJur
        '
        Me.LbJur.AutoSize = True
        Me.LbJur.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbJur.Location = New System.Drawing.Point(26, 124)
        Me.LbJur.Name = "LbJur"
        Me.LbJur.Size = New System.Drawing.Size(699, 15)
        Me.LbJur.TabIndex = 155
        Me.LbJur.Text = "Devem ser lançados na Declaração de Ajuste Anual do Imposto de Renda como  ""Rendim" & _
            "entos sujeito à Tributação Exclusiva""."
        '
        'lb4
        '
        Me.lb4.BackColor = System.Drawing.Color.Beige
        Me.lb4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lb4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb4.Location = New System.Drawing.Point(29, 324)
        Me.lb4.Name = "lb4"
        Me.lb4.Size = New System.Drawing.Size(809, 38)
        Me.lb4.TabIndex = 157
        Me.lb4.Text = resources.GetString("lb4.Text")
        '
        'LbOInves
        '
        Me.LbOInves.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbOInves.Location = New System.Drawing.Point(26, 204)
        Me.LbOInves.Name = "LbOInves"
        Me.LbOInves.Size = New System.Drawing.Size(809, 48)
        Me.LbOInves.TabIndex = 158
        Me.LbOInves.Text = resources.GetString("LbOInves.Text")
        '
        'LbImport
        '
        Me.LbImport.AutoSize = True
        Me.LbImport.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbImport.Location = New System.Drawing.Point(26, 180)
        Me.LbImport.Name = "LbImport"
        Me.LbImport.Size = New System.Drawing.Size(76, 15)
        Me.LbImport.TabIndex = 159
        Me.LbImport.Text = "Importante"
        '
        'btnFiltrarDados
        '
        Me.btnFiltrarDados.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFiltrarDados.Location = New System.Drawing.Point(358, 260)
        Me.btnFiltrarDados.Name = "btnFiltrarDados"
        Me.btnFiltrarDados.Size = New System.Drawing.Size(171, 24)
        Me.btnFiltrarDados.TabIndex = 160
        Me.btnFiltrarDados.Text = "Ir para Filtrar dados"
        Me.btnFiltrarDados.UseVisualStyleBackColor = True
        '
        'LbVoceP
        '
        Me.LbVoceP.AutoSize = True
        Me.LbVoceP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbVoceP.Location = New System.Drawing.Point(26, 264)
        Me.LbVoceP.Name = "LbVoceP"
        Me.LbVoceP.Size = New System.Drawing.Size(312, 15)
        Me.LbVoceP.TabIndex = 161
        Me.LbVoceP.Text = "Você poderá filtrar os dados dos extratos das corretoras:"
        '
        'F4Dividendos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(954, 398)
        Me.Controls.Add(Me.LbVoceP)
        Me.Controls.Add(Me.btnFiltrarDados)
        Me.Controls.Add(Me.LbImport)
        Me.Controls.Add(Me.LbOInves)
        Me.Controls.Add(Me.lb4)
        Me.Controls.Add(Me.LbJur)
        Me.Controls.Add(Me.LbDiv)
        Me.Controls.Add(Me.LbJuros)
        Me.Controls.Add(Me.LbDivide)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F4Dividendos"
        Me.Text = "Dividendos e Juros pagos ao investidor"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LbDivide As System.Windows.Forms.Label
    Friend WithEvents LbJuros As System.Windows.Forms.Label
    Friend WithEvents LbDiv As System.Windows.Forms.Label
    Friend WithEvents LbJur As System.Windows.Forms.Label
    Friend WithEvents lb4 As System.Windows.Forms.Label
    Friend WithEvents LbOInves As System.Windows.Forms.Label
    Friend WithEvents LbImport As System.Windows.Forms.Label
    Friend WithEvents btnFiltrarDados As System.Windows.Forms.Button
    Friend WithEvents LbVoceP As System.Windows.Forms.Label
End Class
