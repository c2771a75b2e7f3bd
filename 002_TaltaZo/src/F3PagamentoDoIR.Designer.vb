<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F3PagamentoDoIR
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F3PagamentoDoIR))
        Me.LbMes = New System.Windows.Forms.Label()
        Me.DGV = New System.Windows.Forms.DataGridView()
        Me.btnRegistrar = New System.Windows.Forms.Button()
        Me.TBVrComu = New System.Windows.Forms.TextBox()
        Me.LbArqSelect = New System.Windows.Forms.Label()
        Me.LbValorIR = New System.Windows.Forms.Label()
        Me.TBVrFII = New System.Windows.Forms.TextBox()
        Me.LbVrComum = New System.Windows.Forms.Label()
        Me.LbVrFII = New System.Windows.Forms.Label()
        Me.LbEmAmb = New System.Windows.Forms.Label()
        Me.TBMes = New System.Windows.Forms.TextBox()
        Me.LbDigite = New System.Windows.Forms.Label()
        Me.btnFechar = New System.Windows.Forms.Button()
        Me.LbIRPago = New System.Windows.Forms.Label()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LbMes
        '
        Me.LbMes.Location = New System.Drawing.Point(12, 102)
        Me.LbMes.Name = "LbMes"
        Me.LbMes.Size = New System.Drawing.Size(121, 40)
        Me.LbMes.TabIndex = 146
        Me.LbMes.Text = "MÊS DE REFERÊNCIA" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "mês em que ocorreu o fato gerad" & _
            "or do IR"
        '
        'DGV
        '
        Me.DGV.AllowUserToAddRows = False
        Me.DGV.AllowUserToDeleteRows = False
        Me.DGV.ColumnHeadersHeight = 4
        Me.DGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DGV.ColumnHeadersVisible = False
        Me.DGV.Location = New System.Drawing.Point(15, 179)
        Me.DGV.Name = "DGV"
        Me.DGV.ReadOnly = True
        Me.DGV.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.DGV.Size = New System.Drawing.Size(441, 268)
        Me.DGV.TabIndex = 3
        '
        'btnRegistrar
        '
        Me.btnRegistrar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRegistrar.Location = New System.Drawing.Point(476, 148)
        Me.btnRegistrar.Name = "btnRegistrar"
        Me.btnRegistrar.Size = New System.Drawing.Size(189, 24)
        Me.btnRegistrar.TabIndex = 3
        Me.btnRegistrar.Text = "Registrar imposto pago"
        Me.btnRegistrar.UseVisualStyleBackColor = True
        '
        'TBVrComu
        '
        Me.TBVrComu.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBVrComu.Location = New System.Drawing.Point(170, 149)
        Me.TBVrComu.Name = "TBVrComu"
        Me.TBVrComu.Size = New System.Drawing.Size(140, 22)
        Me.TBVrComu.TabIndex = 1
        Me.TBVrComu.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LbArqSelect
        '
        Me.LbArqSelect.AutoSize = True
        Me.LbArqSelect.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbArqSelect.Location = New System.Drawing.Point(12, 8)
        Me.LbArqSelect.Name = "LbArqSelect"
        Me.LbArqSelect.Size = New System.Drawing.Size(62, 13)
        Me.LbArqSelect.TabIndex = 149
        Me.LbArqSelect.Text = "ArqSelect"
        '
        'LbValorIR
        '
        Me.LbValorIR.AutoSize = True
        Me.LbValorIR.Location = New System.Drawing.Point(179, 78)
        Me.LbValorIR.Name = "LbValorIR"
        Me.LbValorIR.Size = New System.Drawing.Size(264, 13)
        Me.LbValorIR.TabIndex = 150
        Me.LbValorIR.Text = "Valor do imposto RECOLHIDO  (sem multa e correção)"
        '
        'TBVrFII
        '
        Me.TBVrFII.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBVrFII.Location = New System.Drawing.Point(316, 149)
        Me.TBVrFII.Name = "TBVrFII"
        Me.TBVrFII.Size = New System.Drawing.Size(140, 22)
        Me.TBVrFII.TabIndex = 2
        Me.TBVrFII.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LbVrComum
        '
        Me.LbVrComum.Location = New System.Drawing.Point(179, 116)
        Me.LbVrComum.Name = "LbVrComum"
        Me.LbVrComum.Size = New System.Drawing.Size(122, 26)
        Me.LbVrComum.TabIndex = 152
        Me.LbVrComum.Text = "Referente a operação Comum e Day-Trade"
        Me.LbVrComum.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbVrFII
        '
        Me.LbVrFII.Location = New System.Drawing.Point(324, 116)
        Me.LbVrFII.Name = "LbVrFII"
        Me.LbVrFII.Size = New System.Drawing.Size(122, 26)
        Me.LbVrFII.TabIndex = 153
        Me.LbVrFII.Text = "Referente a operação FII - Fundos Inv Imob"
        Me.LbVrFII.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbEmAmb
        '
        Me.LbEmAmb.Location = New System.Drawing.Point(557, 197)
        Me.LbEmAmb.Name = "LbEmAmb"
        Me.LbEmAmb.Size = New System.Drawing.Size(245, 175)
        Me.LbEmAmb.TabIndex = 141
        Me.LbEmAmb.Text = resources.GetString("LbEmAmb.Text")
        '
        'TBMes
        '
        Me.TBMes.BackColor = System.Drawing.Color.White
        Me.TBMes.Enabled = False
        Me.TBMes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBMes.Location = New System.Drawing.Point(15, 149)
        Me.TBMes.Name = "TBMes"
        Me.TBMes.Size = New System.Drawing.Size(149, 22)
        Me.TBMes.TabIndex = 154
        Me.TBMes.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LbDigite
        '
        Me.LbDigite.AutoSize = True
        Me.LbDigite.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbDigite.Location = New System.Drawing.Point(184, 58)
        Me.LbDigite.Name = "LbDigite"
        Me.LbDigite.Size = New System.Drawing.Size(252, 13)
        Me.LbDigite.TabIndex = 221
        Me.LbDigite.Text = "Clique na linha do mês e digite nos campos"
        '
        'btnFechar
        '
        Me.btnFechar.BackColor = System.Drawing.Color.LemonChiffon
        Me.btnFechar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFechar.Image = Global.TaltaZo.My.Resources.Resources.W95MBX01
        Me.btnFechar.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnFechar.Location = New System.Drawing.Point(690, 395)
        Me.btnFechar.Name = "btnFechar"
        Me.btnFechar.Size = New System.Drawing.Size(112, 52)
        Me.btnFechar.TabIndex = 222
        Me.btnFechar.Text = "Voltar"
        Me.btnFechar.UseVisualStyleBackColor = False
        '
        'LbIRPago
        '
        Me.LbIRPago.AutoSize = True
        Me.LbIRPago.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbIRPago.Location = New System.Drawing.Point(233, 24)
        Me.LbIRPago.Name = "LbIRPago"
        Me.LbIRPago.Size = New System.Drawing.Size(143, 25)
        Me.LbIRPago.TabIndex = 223
        Me.LbIRPago.Text = "Imposto Pago"
        '
        'F3PagamentoDoIR
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(841, 489)
        Me.Controls.Add(Me.LbIRPago)
        Me.Controls.Add(Me.btnFechar)
        Me.Controls.Add(Me.LbDigite)
        Me.Controls.Add(Me.TBMes)
        Me.Controls.Add(Me.LbVrFII)
        Me.Controls.Add(Me.LbVrComum)
        Me.Controls.Add(Me.TBVrFII)
        Me.Controls.Add(Me.LbValorIR)
        Me.Controls.Add(Me.LbArqSelect)
        Me.Controls.Add(Me.LbMes)
        Me.Controls.Add(Me.DGV)
        Me.Controls.Add(Me.btnRegistrar)
        Me.Controls.Add(Me.LbEmAmb)
        Me.Controls.Add(Me.TBVrComu)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F3PagamentoDoIR"
        Me.Text = "Imposto Recolhido - para operações em bolsa"
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LbMes As System.Windows.Forms.Label
    Friend WithEvents DGV As System.Windows.Forms.DataGridView
    Friend WithEvents btnRegistrar As System.Windows.Forms.Button
    Friend WithEvents TBVrComu As System.Windows.Forms.TextBox
    Friend WithEvents LbArqSelect As System.Windows.Forms.Label
    Friend WithEvents LbValorIR As System.Windows.Forms.Label
    Friend WithEvents TBVrFII As System.Windows.Forms.TextBox
    Friend WithEvents LbVrComum As System.Windows.Forms.Label
    Friend WithEvents LbVrFII As System.Windows.Forms.Label
    Friend WithEvents LbEmAmb As System.Windows.Forms.Label
    Friend WithEvents TBMes As System.Windows.Forms.TextBox
    Friend WithEvents LbDigite As System.Windows.Forms.Label
    Friend WithEvents btnFechar As System.Windows.Forms.Button
    Friend WithEvents LbIRPago As System.Windows.Forms.Label
End Class
