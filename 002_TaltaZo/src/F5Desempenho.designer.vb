<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F5Desempenho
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F5Desempenho))
        Me.btnFechar = New System.Windows.Forms.Button
        Me.LbArqSelect = New System.Windows.Forms.Label
        Me.lbReCTe = New System.Windows.Forms.Label
        Me.LbSomaCo = New System.Windows.Forms.Label
        Me.lbReCFu = New System.Windows.Forms.Label
        Me.lbReCOp = New System.Windows.Forms.Label
        Me.lbReCVi = New System.Windows.Forms.Label
        Me.DGV = New System.Windows.Forms.DataGridView
        Me.LbTitulo0 = New System.Windows.Forms.Label
        Me.LbComuns = New System.Windows.Forms.Label
        Me.lbReDSo = New System.Windows.Forms.Label
        Me.lbReDFu = New System.Windows.Forms.Label
        Me.lbReDOp = New System.Windows.Forms.Label
        Me.lbReDVi = New System.Windows.Forms.Label
        Me.LbDayTra = New System.Windows.Forms.Label
        Me.LbFII = New System.Windows.Forms.Label
        Me.LbMeio1 = New System.Windows.Forms.Label
        Me.LbMeio2 = New System.Windows.Forms.Label
        Me.btPDF = New System.Windows.Forms.Button
        Me.btnImprimir = New System.Windows.Forms.Button
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.pd1 = New System.Drawing.Printing.PrintDocument
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnFechar
        '
        Me.btnFechar.BackColor = System.Drawing.Color.LemonChiffon
        Me.btnFechar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFechar.Image = CType(resources.GetObject("btnFechar.Image"), System.Drawing.Image)
        Me.btnFechar.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnFechar.Location = New System.Drawing.Point(872, 294)
        Me.btnFechar.Name = "btnFechar"
        Me.btnFechar.Size = New System.Drawing.Size(112, 52)
        Me.btnFechar.TabIndex = 222
        Me.btnFechar.Text = "Voltar"
        Me.btnFechar.UseVisualStyleBackColor = False
        '
        'LbArqSelect
        '
        Me.LbArqSelect.AutoSize = True
        Me.LbArqSelect.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbArqSelect.Location = New System.Drawing.Point(8, 8)
        Me.LbArqSelect.Name = "LbArqSelect"
        Me.LbArqSelect.Size = New System.Drawing.Size(62, 13)
        Me.LbArqSelect.TabIndex = 223
        Me.LbArqSelect.Text = "ArqSelect"
        '
        'lbReCTe
        '
        Me.lbReCTe.BackColor = System.Drawing.Color.Khaki
        Me.lbReCTe.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbReCTe.Location = New System.Drawing.Point(286, 135)
        Me.lbReCTe.Name = "lbReCTe"
        Me.lbReCTe.Size = New System.Drawing.Size(82, 33)
        Me.lbReCTe.TabIndex = 231
        Me.lbReCTe.Text = "Termo"
        Me.lbReCTe.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbSomaCo
        '
        Me.LbSomaCo.BackColor = System.Drawing.Color.Khaki
        Me.LbSomaCo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbSomaCo.Location = New System.Drawing.Point(450, 135)
        Me.LbSomaCo.Name = "LbSomaCo"
        Me.LbSomaCo.Size = New System.Drawing.Size(88, 33)
        Me.LbSomaCo.TabIndex = 230
        Me.LbSomaCo.Text = "Soma Vis+Op+Te+Fu"
        Me.LbSomaCo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbReCFu
        '
        Me.lbReCFu.BackColor = System.Drawing.Color.Khaki
        Me.lbReCFu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbReCFu.Location = New System.Drawing.Point(368, 135)
        Me.lbReCFu.Name = "lbReCFu"
        Me.lbReCFu.Size = New System.Drawing.Size(82, 33)
        Me.lbReCFu.TabIndex = 229
        Me.lbReCFu.Text = "Futuro"
        Me.lbReCFu.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbReCOp
        '
        Me.lbReCOp.BackColor = System.Drawing.Color.Khaki
        Me.lbReCOp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbReCOp.Location = New System.Drawing.Point(204, 135)
        Me.lbReCOp.Name = "lbReCOp"
        Me.lbReCOp.Size = New System.Drawing.Size(82, 33)
        Me.lbReCOp.TabIndex = 228
        Me.lbReCOp.Text = "Opção"
        Me.lbReCOp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbReCVi
        '
        Me.lbReCVi.BackColor = System.Drawing.Color.Khaki
        Me.lbReCVi.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbReCVi.Location = New System.Drawing.Point(122, 135)
        Me.lbReCVi.Name = "lbReCVi"
        Me.lbReCVi.Size = New System.Drawing.Size(82, 33)
        Me.lbReCVi.TabIndex = 227
        Me.lbReCVi.Text = "À Vista Ação"
        Me.lbReCVi.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DGV
        '
        Me.DGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV.ColumnHeadersVisible = False
        Me.DGV.Enabled = False
        Me.DGV.Location = New System.Drawing.Point(11, 169)
        Me.DGV.Name = "DGV"
        Me.DGV.ReadOnly = True
        Me.DGV.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.DGV.Size = New System.Drawing.Size(973, 70)
        Me.DGV.TabIndex = 224
        '
        'LbTitulo0
        '
        Me.LbTitulo0.AutoSize = True
        Me.LbTitulo0.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbTitulo0.Location = New System.Drawing.Point(126, 70)
        Me.LbTitulo0.Name = "LbTitulo0"
        Me.LbTitulo0.Size = New System.Drawing.Size(724, 16)
        Me.LbTitulo0.TabIndex = 234
        Me.LbTitulo0.Text = "Comparativo dos montantes negociados com os resultados obtidos neste Exercício  / " & _
            " Tipo de mercado"
        '
        'LbComuns
        '
        Me.LbComuns.BackColor = System.Drawing.Color.Khaki
        Me.LbComuns.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbComuns.Location = New System.Drawing.Point(122, 113)
        Me.LbComuns.Name = "LbComuns"
        Me.LbComuns.Size = New System.Drawing.Size(416, 22)
        Me.LbComuns.TabIndex = 235
        Me.LbComuns.Text = "Em Operações Comuns"
        Me.LbComuns.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbReDSo
        '
        Me.lbReDSo.BackColor = System.Drawing.Color.Khaki
        Me.lbReDSo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbReDSo.Location = New System.Drawing.Point(798, 135)
        Me.lbReDSo.Name = "lbReDSo"
        Me.lbReDSo.Size = New System.Drawing.Size(88, 33)
        Me.lbReDSo.TabIndex = 239
        Me.lbReDSo.Text = "Soma Vis+Opç+Fut"
        Me.lbReDSo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbReDFu
        '
        Me.lbReDFu.BackColor = System.Drawing.Color.Khaki
        Me.lbReDFu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbReDFu.Location = New System.Drawing.Point(716, 135)
        Me.lbReDFu.Name = "lbReDFu"
        Me.lbReDFu.Size = New System.Drawing.Size(82, 33)
        Me.lbReDFu.TabIndex = 238
        Me.lbReDFu.Text = "Futuro"
        Me.lbReDFu.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbReDOp
        '
        Me.lbReDOp.BackColor = System.Drawing.Color.Khaki
        Me.lbReDOp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbReDOp.Location = New System.Drawing.Point(634, 135)
        Me.lbReDOp.Name = "lbReDOp"
        Me.lbReDOp.Size = New System.Drawing.Size(82, 33)
        Me.lbReDOp.TabIndex = 237
        Me.lbReDOp.Text = "Opção"
        Me.lbReDOp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbReDVi
        '
        Me.lbReDVi.BackColor = System.Drawing.Color.Khaki
        Me.lbReDVi.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbReDVi.Location = New System.Drawing.Point(552, 135)
        Me.lbReDVi.Name = "lbReDVi"
        Me.lbReDVi.Size = New System.Drawing.Size(82, 33)
        Me.lbReDVi.TabIndex = 236
        Me.lbReDVi.Text = "À Vista Ação"
        Me.lbReDVi.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbDayTra
        '
        Me.LbDayTra.BackColor = System.Drawing.Color.Khaki
        Me.LbDayTra.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbDayTra.Location = New System.Drawing.Point(552, 113)
        Me.LbDayTra.Name = "LbDayTra"
        Me.LbDayTra.Size = New System.Drawing.Size(334, 22)
        Me.LbDayTra.TabIndex = 240
        Me.LbDayTra.Text = "Em Operações Day-Trades"
        Me.LbDayTra.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbFII
        '
        Me.LbFII.BackColor = System.Drawing.Color.Khaki
        Me.LbFII.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbFII.Location = New System.Drawing.Point(900, 135)
        Me.LbFII.Name = "LbFII"
        Me.LbFII.Size = New System.Drawing.Size(84, 33)
        Me.LbFII.TabIndex = 241
        Me.LbFII.Text = "FII - Fundos"
        Me.LbFII.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbMeio1
        '
        Me.LbMeio1.BackColor = System.Drawing.Color.LightGray
        Me.LbMeio1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbMeio1.Location = New System.Drawing.Point(538, 113)
        Me.LbMeio1.Name = "LbMeio1"
        Me.LbMeio1.Size = New System.Drawing.Size(14, 55)
        Me.LbMeio1.TabIndex = 242
        Me.LbMeio1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbMeio2
        '
        Me.LbMeio2.BackColor = System.Drawing.Color.LightGray
        Me.LbMeio2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbMeio2.Location = New System.Drawing.Point(886, 135)
        Me.LbMeio2.Name = "LbMeio2"
        Me.LbMeio2.Size = New System.Drawing.Size(14, 33)
        Me.LbMeio2.TabIndex = 243
        Me.LbMeio2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btPDF
        '
        Me.btPDF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btPDF.ForeColor = System.Drawing.Color.Red
        Me.btPDF.Location = New System.Drawing.Point(884, 41)
        Me.btPDF.Name = "btPDF"
        Me.btPDF.Size = New System.Drawing.Size(100, 23)
        Me.btPDF.TabIndex = 245
        Me.btPDF.Text = "Salvar em PDF"
        Me.btPDF.UseVisualStyleBackColor = True
        '
        'btnImprimir
        '
        Me.btnImprimir.Location = New System.Drawing.Point(884, 12)
        Me.btnImprimir.Name = "btnImprimir"
        Me.btnImprimir.Size = New System.Drawing.Size(100, 23)
        Me.btnImprimir.TabIndex = 244
        Me.btnImprimir.Text = "Imprimir"
        Me.btnImprimir.UseVisualStyleBackColor = True
        '
        'PrintDialog1
        '
        Me.PrintDialog1.Document = Me.pd1
        Me.PrintDialog1.UseEXDialog = True
        '
        'pd1
        '
        Me.pd1.DocumentName = "Desempenho"
        '
        'F5Desempenho
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(996, 369)
        Me.Controls.Add(Me.btPDF)
        Me.Controls.Add(Me.btnImprimir)
        Me.Controls.Add(Me.LbMeio2)
        Me.Controls.Add(Me.LbMeio1)
        Me.Controls.Add(Me.LbFII)
        Me.Controls.Add(Me.LbDayTra)
        Me.Controls.Add(Me.lbReDSo)
        Me.Controls.Add(Me.lbReDFu)
        Me.Controls.Add(Me.lbReDOp)
        Me.Controls.Add(Me.lbReDVi)
        Me.Controls.Add(Me.LbComuns)
        Me.Controls.Add(Me.LbTitulo0)
        Me.Controls.Add(Me.lbReCTe)
        Me.Controls.Add(Me.LbSomaCo)
        Me.Controls.Add(Me.lbReCFu)
        Me.Controls.Add(Me.lbReCOp)
        Me.Controls.Add(Me.lbReCVi)
        Me.Controls.Add(Me.DGV)
        Me.Controls.Add(Me.LbArqSelect)
        Me.Controls.Add(Me.btnFechar)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F5Desempenho"
        Me.Text = "Desempenho dos Negócios"
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnFechar As System.Windows.Forms.Button
    Friend WithEvents LbArqSelect As System.Windows.Forms.Label
    Friend WithEvents lbReCTe As System.Windows.Forms.Label
    Friend WithEvents LbSomaCo As System.Windows.Forms.Label
    Friend WithEvents lbReCFu As System.Windows.Forms.Label
    Friend WithEvents lbReCOp As System.Windows.Forms.Label
    Friend WithEvents lbReCVi As System.Windows.Forms.Label
    Friend WithEvents DGV As System.Windows.Forms.DataGridView
    Friend WithEvents LbTitulo0 As System.Windows.Forms.Label
    Friend WithEvents LbComuns As System.Windows.Forms.Label
    Friend WithEvents lbReDSo As System.Windows.Forms.Label
    Friend WithEvents lbReDFu As System.Windows.Forms.Label
    Friend WithEvents lbReDOp As System.Windows.Forms.Label
    Friend WithEvents lbReDVi As System.Windows.Forms.Label
    Friend WithEvents LbDayTra As System.Windows.Forms.Label
    Friend WithEvents LbFII As System.Windows.Forms.Label
    Friend WithEvents LbMeio1 As System.Windows.Forms.Label
    Friend WithEvents LbMeio2 As System.Windows.Forms.Label
    Friend WithEvents btPDF As System.Windows.Forms.Button
    Friend WithEvents btnImprimir As System.Windows.Forms.Button
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents pd1 As System.Drawing.Printing.PrintDocument
End Class
