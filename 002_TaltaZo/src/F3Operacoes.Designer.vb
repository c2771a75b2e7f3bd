<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F3Operacoes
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F3Operacoes))
        Me.LbQtOper = New System.Windows.Forms.Label
        Me.LbOpData = New System.Windows.Forms.Label
        Me.LbOpCus = New System.Windows.Forms.Label
        Me.LbOpDC = New System.Windows.Forms.Label
        Me.LbOpDay = New System.Windows.Forms.Label
        Me.LbOpVOp = New System.Windows.Forms.Label
        Me.LbOpQt = New System.Windows.Forms.Label
        Me.LbOpIt = New System.Windows.Forms.Label
        Me.LbOpPr = New System.Windows.Forms.Label
        Me.LbOpMerc = New System.Windows.Forms.Label
        Me.LbOpCV = New System.Windows.Forms.Label
        Me.LbOpNota = New System.Windows.Forms.Label
        Me.LbArqSelect4 = New System.Windows.Forms.Label
        Me.LbTitulo4 = New System.Windows.Forms.Label
        Me.DGV4 = New System.Windows.Forms.DataGridView
        Me.LbProcur = New System.Windows.Forms.Label
        Me.TBProcur = New System.Windows.Forms.TextBox
        Me.LbAchou = New System.Windows.Forms.Label
        Me.LbDicas = New System.Windows.Forms.Label
        Me.pd0 = New System.Drawing.Printing.PrintDocument
        Me.btnImprimir = New System.Windows.Forms.Button
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.btnFechar = New System.Windows.Forms.Button
        Me.btnDir = New System.Windows.Forms.Button
        Me.btAnalis = New System.Windows.Forms.Button
        Me.lbDica = New System.Windows.Forms.Label
        Me.btPDF = New System.Windows.Forms.Button
        Me.TBCustos = New System.Windows.Forms.TextBox
        Me.LbCustos = New System.Windows.Forms.Label
        Me.TBRateios = New System.Windows.Forms.TextBox
        Me.LbRateios = New System.Windows.Forms.Label
        Me.btnDica1 = New System.Windows.Forms.Button
        CType(Me.DGV4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LbQtOper
        '
        Me.LbQtOper.AutoSize = True
        Me.LbQtOper.Location = New System.Drawing.Point(718, 9)
        Me.LbQtOper.Name = "LbQtOper"
        Me.LbQtOper.Size = New System.Drawing.Size(98, 13)
        Me.LbQtOper.TabIndex = 43
        Me.LbQtOper.Text = "Não há  operações"
        Me.LbQtOper.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LbOpData
        '
        Me.LbOpData.BackColor = System.Drawing.Color.Khaki
        Me.LbOpData.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbOpData.Location = New System.Drawing.Point(742, 31)
        Me.LbOpData.Name = "LbOpData"
        Me.LbOpData.Size = New System.Drawing.Size(91, 33)
        Me.LbOpData.TabIndex = 42
        Me.LbOpData.Text = "Data do    " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Pregão    "
        Me.LbOpData.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbOpCus
        '
        Me.LbOpCus.BackColor = System.Drawing.Color.Khaki
        Me.LbOpCus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbOpCus.Location = New System.Drawing.Point(659, 31)
        Me.LbOpCus.Name = "LbOpCus"
        Me.LbOpCus.Size = New System.Drawing.Size(83, 33)
        Me.LbOpCus.TabIndex = 41
        Me.LbOpCus.Text = "Custo da Oper." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "+  Rateio"
        Me.LbOpCus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbOpDC
        '
        Me.LbOpDC.BackColor = System.Drawing.Color.Khaki
        Me.LbOpDC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbOpDC.Location = New System.Drawing.Point(629, 31)
        Me.LbOpDC.Name = "LbOpDC"
        Me.LbOpDC.Size = New System.Drawing.Size(30, 33)
        Me.LbOpDC.TabIndex = 40
        Me.LbOpDC.Text = "D/C"
        Me.LbOpDC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbOpDay
        '
        Me.LbOpDay.BackColor = System.Drawing.Color.Khaki
        Me.LbOpDay.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbOpDay.Location = New System.Drawing.Point(425, 31)
        Me.LbOpDay.Name = "LbOpDay"
        Me.LbOpDay.Size = New System.Drawing.Size(54, 33)
        Me.LbOpDay.TabIndex = 39
        Me.LbOpDay.Text = "Comum DayTrade"
        Me.LbOpDay.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbOpVOp
        '
        Me.LbOpVOp.BackColor = System.Drawing.Color.Khaki
        Me.LbOpVOp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbOpVOp.Location = New System.Drawing.Point(545, 31)
        Me.LbOpVOp.Name = "LbOpVOp"
        Me.LbOpVOp.Size = New System.Drawing.Size(84, 33)
        Me.LbOpVOp.TabIndex = 38
        Me.LbOpVOp.Text = "Valor da" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Operação"
        Me.LbOpVOp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbOpQt
        '
        Me.LbOpQt.BackColor = System.Drawing.Color.Khaki
        Me.LbOpQt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbOpQt.Location = New System.Drawing.Point(479, 31)
        Me.LbOpQt.Name = "LbOpQt"
        Me.LbOpQt.Size = New System.Drawing.Size(66, 33)
        Me.LbOpQt.TabIndex = 37
        Me.LbOpQt.Text = "Quantidade"
        Me.LbOpQt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbOpIt
        '
        Me.LbOpIt.BackColor = System.Drawing.Color.Khaki
        Me.LbOpIt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbOpIt.Location = New System.Drawing.Point(315, 31)
        Me.LbOpIt.Name = "LbOpIt"
        Me.LbOpIt.Size = New System.Drawing.Size(110, 33)
        Me.LbOpIt.TabIndex = 36
        Me.LbOpIt.Text = "Item/Ativo"
        Me.LbOpIt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbOpPr
        '
        Me.LbOpPr.BackColor = System.Drawing.Color.Khaki
        Me.LbOpPr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbOpPr.Location = New System.Drawing.Point(244, 31)
        Me.LbOpPr.Name = "LbOpPr"
        Me.LbOpPr.Size = New System.Drawing.Size(71, 33)
        Me.LbOpPr.TabIndex = 35
        Me.LbOpPr.Text = "Prazo Vencimento"
        Me.LbOpPr.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbOpMerc
        '
        Me.LbOpMerc.BackColor = System.Drawing.Color.Khaki
        Me.LbOpMerc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbOpMerc.Location = New System.Drawing.Point(150, 31)
        Me.LbOpMerc.Name = "LbOpMerc"
        Me.LbOpMerc.Size = New System.Drawing.Size(94, 33)
        Me.LbOpMerc.TabIndex = 34
        Me.LbOpMerc.Text = "Mercado"
        Me.LbOpMerc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbOpCV
        '
        Me.LbOpCV.BackColor = System.Drawing.Color.Khaki
        Me.LbOpCV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbOpCV.Location = New System.Drawing.Point(120, 31)
        Me.LbOpCV.Name = "LbOpCV"
        Me.LbOpCV.Size = New System.Drawing.Size(30, 33)
        Me.LbOpCV.TabIndex = 33
        Me.LbOpCV.Text = "C/V"
        Me.LbOpCV.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbOpNota
        '
        Me.LbOpNota.BackColor = System.Drawing.Color.Khaki
        Me.LbOpNota.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbOpNota.Location = New System.Drawing.Point(16, 31)
        Me.LbOpNota.Name = "LbOpNota"
        Me.LbOpNota.Size = New System.Drawing.Size(104, 33)
        Me.LbOpNota.TabIndex = 32
        Me.LbOpNota.Text = "Nota"
        Me.LbOpNota.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbArqSelect4
        '
        Me.LbArqSelect4.AutoSize = True
        Me.LbArqSelect4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbArqSelect4.Location = New System.Drawing.Point(12, 8)
        Me.LbArqSelect4.Name = "LbArqSelect4"
        Me.LbArqSelect4.Size = New System.Drawing.Size(62, 13)
        Me.LbArqSelect4.TabIndex = 31
        Me.LbArqSelect4.Text = "ArqSelect"
        '
        'LbTitulo4
        '
        Me.LbTitulo4.AutoSize = True
        Me.LbTitulo4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbTitulo4.Location = New System.Drawing.Point(322, 10)
        Me.LbTitulo4.Name = "LbTitulo4"
        Me.LbTitulo4.Size = New System.Drawing.Size(178, 16)
        Me.LbTitulo4.TabIndex = 30
        Me.LbTitulo4.Text = "Relação das Operações"
        '
        'DGV4
        '
        Me.DGV4.AllowUserToAddRows = False
        Me.DGV4.AllowUserToDeleteRows = False
        Me.DGV4.AllowUserToResizeColumns = False
        Me.DGV4.AllowUserToResizeRows = False
        Me.DGV4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV4.ColumnHeadersVisible = False
        Me.DGV4.Location = New System.Drawing.Point(15, 65)
        Me.DGV4.Name = "DGV4"
        Me.DGV4.ReadOnly = True
        Me.DGV4.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DGV4.Size = New System.Drawing.Size(818, 377)
        Me.DGV4.TabIndex = 29
        '
        'LbProcur
        '
        Me.LbProcur.AutoSize = True
        Me.LbProcur.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbProcur.Location = New System.Drawing.Point(843, 79)
        Me.LbProcur.Name = "LbProcur"
        Me.LbProcur.Size = New System.Drawing.Size(59, 16)
        Me.LbProcur.TabIndex = 44
        Me.LbProcur.Text = "Procurar"
        '
        'TBProcur
        '
        Me.TBProcur.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBProcur.Location = New System.Drawing.Point(846, 98)
        Me.TBProcur.Name = "TBProcur"
        Me.TBProcur.Size = New System.Drawing.Size(112, 22)
        Me.TBProcur.TabIndex = 45
        '
        'LbAchou
        '
        Me.LbAchou.BackColor = System.Drawing.Color.Ivory
        Me.LbAchou.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbAchou.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbAchou.Location = New System.Drawing.Point(846, 154)
        Me.LbAchou.Name = "LbAchou"
        Me.LbAchou.Size = New System.Drawing.Size(100, 50)
        Me.LbAchou.TabIndex = 128
        Me.LbAchou.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LbAchou.Visible = False
        '
        'LbDicas
        '
        Me.LbDicas.BackColor = System.Drawing.Color.Aqua
        Me.LbDicas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbDicas.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbDicas.Location = New System.Drawing.Point(316, 166)
        Me.LbDicas.Name = "LbDicas"
        Me.LbDicas.Size = New System.Drawing.Size(369, 127)
        Me.LbDicas.TabIndex = 129
        Me.LbDicas.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LbDicas.Visible = False
        '
        'pd0
        '
        Me.pd0.DocumentName = "Operacoes"
        '
        'btnImprimir
        '
        Me.btnImprimir.Location = New System.Drawing.Point(846, 9)
        Me.btnImprimir.Name = "btnImprimir"
        Me.btnImprimir.Size = New System.Drawing.Size(100, 23)
        Me.btnImprimir.TabIndex = 131
        Me.btnImprimir.Text = "Imprimir"
        Me.btnImprimir.UseVisualStyleBackColor = True
        '
        'PrintDialog1
        '
        Me.PrintDialog1.Document = Me.pd0
        Me.PrintDialog1.UseEXDialog = True
        '
        'btnFechar
        '
        Me.btnFechar.BackColor = System.Drawing.Color.LemonChiffon
        Me.btnFechar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFechar.Image = CType(resources.GetObject("btnFechar.Image"), System.Drawing.Image)
        Me.btnFechar.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnFechar.Location = New System.Drawing.Point(846, 390)
        Me.btnFechar.Name = "btnFechar"
        Me.btnFechar.Size = New System.Drawing.Size(112, 52)
        Me.btnFechar.TabIndex = 130
        Me.btnFechar.Text = "Voltar"
        Me.btnFechar.UseVisualStyleBackColor = False
        '
        'btnDir
        '
        Me.btnDir.Image = CType(resources.GetObject("btnDir.Image"), System.Drawing.Image)
        Me.btnDir.Location = New System.Drawing.Point(846, 122)
        Me.btnDir.Name = "btnDir"
        Me.btnDir.Size = New System.Drawing.Size(30, 30)
        Me.btnDir.TabIndex = 47
        Me.btnDir.UseVisualStyleBackColor = True
        '
        'btAnalis
        '
        Me.btAnalis.BackColor = System.Drawing.Color.Yellow
        Me.btAnalis.Image = My.Resources.Resources.LETRAA
        Me.btAnalis.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btAnalis.Location = New System.Drawing.Point(846, 341)
        Me.btAnalis.Name = "btAnalis"
        Me.btAnalis.Size = New System.Drawing.Size(100, 23)
        Me.btAnalis.TabIndex = 219
        Me.btAnalis.Text = "          Item/Ativo"
        Me.btAnalis.UseVisualStyleBackColor = False
        '
        'lbDica
        '
        Me.lbDica.BackColor = System.Drawing.Color.GreenYellow
        Me.lbDica.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbDica.Location = New System.Drawing.Point(623, 341)
        Me.lbDica.Name = "lbDica"
        Me.lbDica.Size = New System.Drawing.Size(217, 23)
        Me.lbDica.TabIndex = 226
        Me.lbDica.Text = "Analisar por Item/Ativo"
        Me.lbDica.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbDica.Visible = False
        '
        'btPDF
        '
        Me.btPDF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btPDF.ForeColor = System.Drawing.Color.Red
        Me.btPDF.Location = New System.Drawing.Point(846, 38)
        Me.btPDF.Name = "btPDF"
        Me.btPDF.Size = New System.Drawing.Size(100, 23)
        Me.btPDF.TabIndex = 233
        Me.btPDF.Text = "Salvar em PDF"
        Me.btPDF.UseVisualStyleBackColor = True
        '
        'TBCustos
        '
        Me.TBCustos.Enabled = False
        Me.TBCustos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBCustos.Location = New System.Drawing.Point(845, 252)
        Me.TBCustos.Name = "TBCustos"
        Me.TBCustos.Size = New System.Drawing.Size(112, 22)
        Me.TBCustos.TabIndex = 235
        Me.TBCustos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LbCustos
        '
        Me.LbCustos.AutoSize = True
        Me.LbCustos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbCustos.Location = New System.Drawing.Point(843, 233)
        Me.LbCustos.Name = "LbCustos"
        Me.LbCustos.Size = New System.Drawing.Size(125, 13)
        Me.LbCustos.TabIndex = 234
        Me.LbCustos.Text = "Soma Custos Op da nota"
        '
        'TBRateios
        '
        Me.TBRateios.Enabled = False
        Me.TBRateios.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBRateios.Location = New System.Drawing.Point(845, 296)
        Me.TBRateios.Name = "TBRateios"
        Me.TBRateios.Size = New System.Drawing.Size(112, 22)
        Me.TBRateios.TabIndex = 237
        Me.TBRateios.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LbRateios
        '
        Me.LbRateios.AutoSize = True
        Me.LbRateios.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbRateios.Location = New System.Drawing.Point(843, 277)
        Me.LbRateios.Name = "LbRateios"
        Me.LbRateios.Size = New System.Drawing.Size(112, 13)
        Me.LbRateios.TabIndex = 236
        Me.LbRateios.Text = "Soma Rateios da nota"
        '
        'btnDica1
        '
        Me.btnDica1.Image = CType(resources.GetObject("btnDica1.Image"), System.Drawing.Image)
        Me.btnDica1.Location = New System.Drawing.Point(659, 7)
        Me.btnDica1.Name = "btnDica1"
        Me.btnDica1.Size = New System.Drawing.Size(26, 24)
        Me.btnDica1.TabIndex = 254
        Me.btnDica1.TabStop = False
        Me.btnDica1.UseVisualStyleBackColor = True
        '
        'F3Operacoes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(984, 455)
        Me.Controls.Add(Me.btnDica1)
        Me.Controls.Add(Me.TBRateios)
        Me.Controls.Add(Me.LbRateios)
        Me.Controls.Add(Me.TBCustos)
        Me.Controls.Add(Me.LbCustos)
        Me.Controls.Add(Me.btPDF)
        Me.Controls.Add(Me.lbDica)
        Me.Controls.Add(Me.btAnalis)
        Me.Controls.Add(Me.btnImprimir)
        Me.Controls.Add(Me.btnFechar)
        Me.Controls.Add(Me.LbDicas)
        Me.Controls.Add(Me.LbAchou)
        Me.Controls.Add(Me.btnDir)
        Me.Controls.Add(Me.TBProcur)
        Me.Controls.Add(Me.LbProcur)
        Me.Controls.Add(Me.LbQtOper)
        Me.Controls.Add(Me.LbOpData)
        Me.Controls.Add(Me.LbOpCus)
        Me.Controls.Add(Me.LbOpDC)
        Me.Controls.Add(Me.LbOpDay)
        Me.Controls.Add(Me.LbOpVOp)
        Me.Controls.Add(Me.LbOpQt)
        Me.Controls.Add(Me.LbOpIt)
        Me.Controls.Add(Me.LbOpPr)
        Me.Controls.Add(Me.LbOpMerc)
        Me.Controls.Add(Me.LbOpCV)
        Me.Controls.Add(Me.LbOpNota)
        Me.Controls.Add(Me.LbArqSelect4)
        Me.Controls.Add(Me.LbTitulo4)
        Me.Controls.Add(Me.DGV4)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F3Operacoes"
        Me.Text = "Relação de todas as operações"
        CType(Me.DGV4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LbQtOper As System.Windows.Forms.Label
    Friend WithEvents LbOpData As System.Windows.Forms.Label
    Friend WithEvents LbOpCus As System.Windows.Forms.Label
    Friend WithEvents LbOpDC As System.Windows.Forms.Label
    Friend WithEvents LbOpDay As System.Windows.Forms.Label
    Friend WithEvents LbOpVOp As System.Windows.Forms.Label
    Friend WithEvents LbOpQt As System.Windows.Forms.Label
    Friend WithEvents LbOpIt As System.Windows.Forms.Label
    Friend WithEvents LbOpPr As System.Windows.Forms.Label
    Friend WithEvents LbOpMerc As System.Windows.Forms.Label
    Friend WithEvents LbOpCV As System.Windows.Forms.Label
    Friend WithEvents LbOpNota As System.Windows.Forms.Label
    Friend WithEvents LbArqSelect4 As System.Windows.Forms.Label
    Friend WithEvents LbTitulo4 As System.Windows.Forms.Label
    Friend WithEvents DGV4 As System.Windows.Forms.DataGridView
    Friend WithEvents LbProcur As System.Windows.Forms.Label
    Friend WithEvents TBProcur As System.Windows.Forms.TextBox
    Friend WithEvents btnDir As System.Windows.Forms.Button
    Friend WithEvents LbAchou As System.Windows.Forms.Label
    Friend WithEvents LbDicas As System.Windows.Forms.Label
    Friend WithEvents btnFechar As System.Windows.Forms.Button
    Friend WithEvents btnImprimir As System.Windows.Forms.Button
    Friend WithEvents pd0 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents btAnalis As System.Windows.Forms.Button
    Friend WithEvents lbDica As System.Windows.Forms.Label
    Friend WithEvents btPDF As System.Windows.Forms.Button
    Friend WithEvents TBCustos As System.Windows.Forms.TextBox
    Friend WithEvents LbCustos As System.Windows.Forms.Label
    Friend WithEvents TBRateios As System.Windows.Forms.TextBox
    Friend WithEvents LbRateios As System.Windows.Forms.Label
    Friend WithEvents btnDica1 As System.Windows.Forms.Button
End Class
