<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F1Pendencias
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F1Pendencias))
        Me.PanelOpen = New System.Windows.Forms.Panel
        Me.TBNotasQ = New System.Windows.Forms.TextBox
        Me.LbPesoa = New System.Windows.Forms.Label
        Me.lbMerca = New System.Windows.Forms.Label
        Me.DGVOpen = New System.Windows.Forms.DataGridView
        Me.btnIrPara = New System.Windows.Forms.Button
        Me.PanelEx = New System.Windows.Forms.Panel
        Me.LbExplica = New System.Windows.Forms.Label
        Me.LbTituloEX = New System.Windows.Forms.Label
        Me.btnRegistros = New System.Windows.Forms.Button
        Me.btnFuturo = New System.Windows.Forms.Button
        Me.btnAcoes = New System.Windows.Forms.Button
        Me.btnOpcoes = New System.Windows.Forms.Button
        Me.btnTermos = New System.Windows.Forms.Button
        Me.btnVioladas = New System.Windows.Forms.Button
        Me.btnUsarCr = New System.Windows.Forms.Button
        Me.Lb1 = New System.Windows.Forms.Label
        Me.PanelOpen.SuspendLayout()
        CType(Me.DGVOpen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelEx.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelOpen
        '
        Me.PanelOpen.BackColor = System.Drawing.Color.Orange
        Me.PanelOpen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelOpen.Controls.Add(Me.TBNotasQ)
        Me.PanelOpen.Controls.Add(Me.LbPesoa)
        Me.PanelOpen.Controls.Add(Me.lbMerca)
        Me.PanelOpen.Controls.Add(Me.DGVOpen)
        Me.PanelOpen.Controls.Add(Me.btnIrPara)
        Me.PanelOpen.Controls.Add(Me.PanelEx)
        Me.PanelOpen.Controls.Add(Me.btnRegistros)
        Me.PanelOpen.Controls.Add(Me.btnFuturo)
        Me.PanelOpen.Controls.Add(Me.btnAcoes)
        Me.PanelOpen.Controls.Add(Me.btnOpcoes)
        Me.PanelOpen.Controls.Add(Me.btnTermos)
        Me.PanelOpen.Controls.Add(Me.btnVioladas)
        Me.PanelOpen.Controls.Add(Me.btnUsarCr)
        Me.PanelOpen.Controls.Add(Me.Lb1)
        Me.PanelOpen.Location = New System.Drawing.Point(2, 2)
        Me.PanelOpen.Name = "PanelOpen"
        Me.PanelOpen.Size = New System.Drawing.Size(654, 415)
        Me.PanelOpen.TabIndex = 133
        '
        'TBNotasQ
        '
        Me.TBNotasQ.Location = New System.Drawing.Point(6, 316)
        Me.TBNotasQ.Multiline = True
        Me.TBNotasQ.Name = "TBNotasQ"
        Me.TBNotasQ.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TBNotasQ.Size = New System.Drawing.Size(642, 86)
        Me.TBNotasQ.TabIndex = 128
        '
        'LbPesoa
        '
        Me.LbPesoa.AutoSize = True
        Me.LbPesoa.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbPesoa.Location = New System.Drawing.Point(276, 6)
        Me.LbPesoa.Name = "LbPesoa"
        Me.LbPesoa.Size = New System.Drawing.Size(95, 13)
        Me.LbPesoa.TabIndex = 126
        Me.LbPesoa.Text = "Pessoa Física"
        '
        'lbMerca
        '
        Me.lbMerca.BackColor = System.Drawing.Color.GreenYellow
        Me.lbMerca.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbMerca.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbMerca.Location = New System.Drawing.Point(334, 72)
        Me.lbMerca.Name = "lbMerca"
        Me.lbMerca.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbMerca.Size = New System.Drawing.Size(80, 23)
        Me.lbMerca.TabIndex = 125
        Me.lbMerca.Text = "Registros"
        Me.lbMerca.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbMerca.Visible = False
        '
        'DGVOpen
        '
        Me.DGVOpen.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVOpen.Location = New System.Drawing.Point(6, 53)
        Me.DGVOpen.Name = "DGVOpen"
        Me.DGVOpen.ReadOnly = True
        Me.DGVOpen.Size = New System.Drawing.Size(404, 242)
        Me.DGVOpen.TabIndex = 0
        '
        'btnIrPara
        '
        Me.btnIrPara.BackColor = System.Drawing.Color.Yellow
        Me.btnIrPara.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIrPara.Image = My.Resources.Resources.POINT06
        Me.btnIrPara.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnIrPara.Location = New System.Drawing.Point(500, 24)
        Me.btnIrPara.Name = "btnIrPara"
        Me.btnIrPara.Size = New System.Drawing.Size(100, 23)
        Me.btnIrPara.TabIndex = 124
        Me.btnIrPara.Text = "     Assistente"
        Me.btnIrPara.UseVisualStyleBackColor = False
        '
        'PanelEx
        '
        Me.PanelEx.BackColor = System.Drawing.Color.White
        Me.PanelEx.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelEx.Controls.Add(Me.LbExplica)
        Me.PanelEx.Controls.Add(Me.LbTituloEX)
        Me.PanelEx.Location = New System.Drawing.Point(448, 53)
        Me.PanelEx.Name = "PanelEx"
        Me.PanelEx.Size = New System.Drawing.Size(200, 242)
        Me.PanelEx.TabIndex = 115
        '
        'LbExplica
        '
        Me.LbExplica.Location = New System.Drawing.Point(3, 16)
        Me.LbExplica.Name = "LbExplica"
        Me.LbExplica.Size = New System.Drawing.Size(192, 223)
        Me.LbExplica.TabIndex = 1
        Me.LbExplica.Text = "Descrição"
        '
        'LbTituloEX
        '
        Me.LbTituloEX.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbTituloEX.Location = New System.Drawing.Point(6, 1)
        Me.LbTituloEX.Name = "LbTituloEX"
        Me.LbTituloEX.Size = New System.Drawing.Size(186, 13)
        Me.LbTituloEX.TabIndex = 0
        Me.LbTituloEX.Text = "Título"
        Me.LbTituloEX.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnRegistros
        '
        Me.btnRegistros.AutoSize = True
        Me.btnRegistros.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRegistros.Location = New System.Drawing.Point(414, 72)
        Me.btnRegistros.Name = "btnRegistros"
        Me.btnRegistros.Size = New System.Drawing.Size(33, 23)
        Me.btnRegistros.TabIndex = 123
        Me.btnRegistros.Text = "Re"
        Me.btnRegistros.UseVisualStyleBackColor = True
        '
        'btnFuturo
        '
        Me.btnFuturo.AutoSize = True
        Me.btnFuturo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFuturo.Location = New System.Drawing.Point(414, 272)
        Me.btnFuturo.Name = "btnFuturo"
        Me.btnFuturo.Size = New System.Drawing.Size(27, 23)
        Me.btnFuturo.TabIndex = 122
        Me.btnFuturo.Text = "F"
        Me.btnFuturo.UseVisualStyleBackColor = True
        '
        'btnAcoes
        '
        Me.btnAcoes.AutoSize = True
        Me.btnAcoes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAcoes.Location = New System.Drawing.Point(414, 196)
        Me.btnAcoes.Name = "btnAcoes"
        Me.btnAcoes.Size = New System.Drawing.Size(27, 23)
        Me.btnAcoes.TabIndex = 119
        Me.btnAcoes.Text = "A"
        Me.btnAcoes.UseVisualStyleBackColor = True
        '
        'btnOpcoes
        '
        Me.btnOpcoes.AutoSize = True
        Me.btnOpcoes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOpcoes.Location = New System.Drawing.Point(414, 218)
        Me.btnOpcoes.Name = "btnOpcoes"
        Me.btnOpcoes.Size = New System.Drawing.Size(27, 23)
        Me.btnOpcoes.TabIndex = 120
        Me.btnOpcoes.Text = "O"
        Me.btnOpcoes.UseVisualStyleBackColor = True
        '
        'btnTermos
        '
        Me.btnTermos.AutoSize = True
        Me.btnTermos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTermos.Location = New System.Drawing.Point(414, 240)
        Me.btnTermos.Name = "btnTermos"
        Me.btnTermos.Size = New System.Drawing.Size(27, 23)
        Me.btnTermos.TabIndex = 121
        Me.btnTermos.Text = "T"
        Me.btnTermos.UseVisualStyleBackColor = True
        '
        'btnVioladas
        '
        Me.btnVioladas.BackColor = System.Drawing.Color.Yellow
        Me.btnVioladas.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVioladas.Location = New System.Drawing.Point(184, 25)
        Me.btnVioladas.Name = "btnVioladas"
        Me.btnVioladas.Size = New System.Drawing.Size(146, 23)
        Me.btnVioladas.TabIndex = 118
        Me.btnVioladas.Text = "Ver notas inválidas"
        Me.btnVioladas.UseVisualStyleBackColor = False
        Me.btnVioladas.Visible = False
        '
        'btnUsarCr
        '
        Me.btnUsarCr.BackColor = System.Drawing.Color.Yellow
        Me.btnUsarCr.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUsarCr.Location = New System.Drawing.Point(6, 25)
        Me.btnUsarCr.Name = "btnUsarCr"
        Me.btnUsarCr.Size = New System.Drawing.Size(104, 23)
        Me.btnUsarCr.TabIndex = 117
        Me.btnUsarCr.Text = "Usar créditos"
        Me.btnUsarCr.UseVisualStyleBackColor = False
        '
        'Lb1
        '
        Me.Lb1.AutoSize = True
        Me.Lb1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb1.Location = New System.Drawing.Point(3, 6)
        Me.Lb1.Name = "Lb1"
        Me.Lb1.Size = New System.Drawing.Size(151, 13)
        Me.Lb1.TabIndex = 1
        Me.Lb1.Text = "REGISTROS LANÇADOS"
        '
        'F1Pendencias
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(658, 417)
        Me.Controls.Add(Me.PanelOpen)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F1Pendencias"
        Me.Text = "Registros"
        Me.PanelOpen.ResumeLayout(False)
        Me.PanelOpen.PerformLayout()
        CType(Me.DGVOpen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelEx.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelOpen As System.Windows.Forms.Panel
    Friend WithEvents lbMerca As System.Windows.Forms.Label
    Friend WithEvents btnIrPara As System.Windows.Forms.Button
    Friend WithEvents PanelEx As System.Windows.Forms.Panel
    Friend WithEvents LbExplica As System.Windows.Forms.Label
    Friend WithEvents LbTituloEX As System.Windows.Forms.Label
    Friend WithEvents btnRegistros As System.Windows.Forms.Button
    Friend WithEvents btnFuturo As System.Windows.Forms.Button
    Friend WithEvents btnAcoes As System.Windows.Forms.Button
    Friend WithEvents btnOpcoes As System.Windows.Forms.Button
    Friend WithEvents btnTermos As System.Windows.Forms.Button
    Friend WithEvents btnVioladas As System.Windows.Forms.Button
    Friend WithEvents btnUsarCr As System.Windows.Forms.Button
    Friend WithEvents Lb1 As System.Windows.Forms.Label
    Friend WithEvents DGVOpen As System.Windows.Forms.DataGridView
    Friend WithEvents LbPesoa As System.Windows.Forms.Label
    Friend WithEvents TBNotasQ As System.Windows.Forms.TextBox
End Class
