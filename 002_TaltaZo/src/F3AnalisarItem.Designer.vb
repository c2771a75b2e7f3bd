<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F3AnalisarItem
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F3AnalisarItem))
        Me.LbArqSelect4 = New System.Windows.Forms.Label()
        Me.LbTitulo = New System.Windows.Forms.Label()
        Me.LbOpData = New System.Windows.Forms.Label()
        Me.LbOpCus = New System.Windows.Forms.Label()
        Me.LbOpDC = New System.Windows.Forms.Label()
        Me.LbOpDay = New System.Windows.Forms.Label()
        Me.LbOpVOp = New System.Windows.Forms.Label()
        Me.LbOpQt = New System.Windows.Forms.Label()
        Me.LbOpIt = New System.Windows.Forms.Label()
        Me.LbOpPr = New System.Windows.Forms.Label()
        Me.LbOpMerc = New System.Windows.Forms.Label()
        Me.LbOpCV = New System.Windows.Forms.Label()
        Me.LbOpNota = New System.Windows.Forms.Label()
        Me.DGV4 = New System.Windows.Forms.DataGridView()
        Me.btnImprimir = New System.Windows.Forms.Button()
        Me.LbSelecione = New System.Windows.Forms.Label()
        Me.btnFechar = New System.Windows.Forms.Button()
        Me.DGV1 = New System.Windows.Forms.DataGridView()
        Me.lbPosInicial = New System.Windows.Forms.Label()
        Me.lbPosFinal = New System.Windows.Forms.Label()
        Me.DGV2 = New System.Windows.Forms.DataGridView()
        Me.lbPosPre = New System.Windows.Forms.Label()
        Me.lbPosVlr = New System.Windows.Forms.Label()
        Me.lbPosQtd = New System.Windows.Forms.Label()
        Me.lbPosIte = New System.Windows.Forms.Label()
        Me.lbPosVen = New System.Windows.Forms.Label()
        Me.lbPosMer = New System.Windows.Forms.Label()
        Me.lbPosCV = New System.Windows.Forms.Label()
        Me.CBoxItem = New System.Windows.Forms.ComboBox()
        Me.btnOpera = New System.Windows.Forms.Button()
        Me.btnItemAtivo = New System.Windows.Forms.Button()
        Me.DGV = New System.Windows.Forms.DataGridView()
        Me.lbNaoPI = New System.Windows.Forms.Label()
        Me.lbNaoPF = New System.Windows.Forms.Label()
        Me.lbRealiz = New System.Windows.Forms.Label()
        Me.lbVrComu = New System.Windows.Forms.Label()
        Me.lbDayTr = New System.Windows.Forms.Label()
        Me.lbVrDayT = New System.Windows.Forms.Label()
        Me.btnApura = New System.Windows.Forms.Button()
        Me.btnDica2 = New System.Windows.Forms.Button()
        Me.lbDicas = New System.Windows.Forms.Label()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.pd0 = New System.Drawing.Printing.PrintDocument()
        Me.lbDica = New System.Windows.Forms.Label()
        Me.LbQtOper = New System.Windows.Forms.Label()
        Me.TBRateios = New System.Windows.Forms.TextBox()
        Me.LbRateios = New System.Windows.Forms.Label()
        Me.TBCustos = New System.Windows.Forms.TextBox()
        Me.LbCustos = New System.Windows.Forms.Label()
        Me.TBoxItem1 = New System.Windows.Forms.Label()
        Me.TBoxItem2 = New System.Windows.Forms.Label()
        Me.btnDica1 = New System.Windows.Forms.Button()
        Me.btnApagar = New System.Windows.Forms.Button()
        CType(Me.DGV4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGV1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGV2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LbArqSelect4
        '
        Me.LbArqSelect4.AutoSize = True
        Me.LbArqSelect4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbArqSelect4.Location = New System.Drawing.Point(12, 8)
        Me.LbArqSelect4.Name = "LbArqSelect4"
        Me.LbArqSelect4.Size = New System.Drawing.Size(62, 13)
        Me.LbArqSelect4.TabIndex = 32
        Me.LbArqSelect4.Text = "ArqSelect"
        '
        'LbTitulo
        '
        Me.LbTitulo.AutoSize = True
        Me.LbTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbTitulo.Location = New System.Drawing.Point(300, 200)
        Me.LbTitulo.Name = "LbTitulo"
        Me.LbTitulo.Size = New System.Drawing.Size(191, 15)
        Me.LbTitulo.TabIndex = 33
        Me.LbTitulo.Text = "Relação das Operações com"
        '
        'LbOpData
        '
        Me.LbOpData.BackColor = System.Drawing.Color.Khaki
        Me.LbOpData.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbOpData.Location = New System.Drawing.Point(755, 219)
        Me.LbOpData.Name = "LbOpData"
        Me.LbOpData.Size = New System.Drawing.Size(91, 33)
        Me.LbOpData.TabIndex = 141
        Me.LbOpData.Text = "Data do    " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Pregão    "
        Me.LbOpData.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbOpCus
        '
        Me.LbOpCus.BackColor = System.Drawing.Color.Khaki
        Me.LbOpCus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbOpCus.Location = New System.Drawing.Point(668, 219)
        Me.LbOpCus.Name = "LbOpCus"
        Me.LbOpCus.Size = New System.Drawing.Size(87, 33)
        Me.LbOpCus.TabIndex = 140
        Me.LbOpCus.Text = "Custo da Oper." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "+  Rateio"
        Me.LbOpCus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbOpDC
        '
        Me.LbOpDC.BackColor = System.Drawing.Color.Khaki
        Me.LbOpDC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbOpDC.Location = New System.Drawing.Point(636, 219)
        Me.LbOpDC.Name = "LbOpDC"
        Me.LbOpDC.Size = New System.Drawing.Size(32, 33)
        Me.LbOpDC.TabIndex = 139
        Me.LbOpDC.Text = "D/C"
        Me.LbOpDC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbOpDay
        '
        Me.LbOpDay.BackColor = System.Drawing.Color.Khaki
        Me.LbOpDay.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbOpDay.Location = New System.Drawing.Point(428, 219)
        Me.LbOpDay.Name = "LbOpDay"
        Me.LbOpDay.Size = New System.Drawing.Size(54, 33)
        Me.LbOpDay.TabIndex = 138
        Me.LbOpDay.Text = "Comum DayTrade"
        Me.LbOpDay.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbOpVOp
        '
        Me.LbOpVOp.BackColor = System.Drawing.Color.Khaki
        Me.LbOpVOp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbOpVOp.Location = New System.Drawing.Point(552, 219)
        Me.LbOpVOp.Name = "LbOpVOp"
        Me.LbOpVOp.Size = New System.Drawing.Size(84, 33)
        Me.LbOpVOp.TabIndex = 137
        Me.LbOpVOp.Text = "Valor da" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Operação"
        Me.LbOpVOp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbOpQt
        '
        Me.LbOpQt.BackColor = System.Drawing.Color.Khaki
        Me.LbOpQt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbOpQt.Location = New System.Drawing.Point(482, 219)
        Me.LbOpQt.Name = "LbOpQt"
        Me.LbOpQt.Size = New System.Drawing.Size(70, 33)
        Me.LbOpQt.TabIndex = 136
        Me.LbOpQt.Text = "Quantidade"
        Me.LbOpQt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbOpIt
        '
        Me.LbOpIt.BackColor = System.Drawing.Color.Khaki
        Me.LbOpIt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbOpIt.Location = New System.Drawing.Point(318, 219)
        Me.LbOpIt.Name = "LbOpIt"
        Me.LbOpIt.Size = New System.Drawing.Size(110, 33)
        Me.LbOpIt.TabIndex = 135
        Me.LbOpIt.Text = "Item/Ativo"
        Me.LbOpIt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbOpPr
        '
        Me.LbOpPr.BackColor = System.Drawing.Color.Khaki
        Me.LbOpPr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbOpPr.Location = New System.Drawing.Point(245, 219)
        Me.LbOpPr.Name = "LbOpPr"
        Me.LbOpPr.Size = New System.Drawing.Size(73, 33)
        Me.LbOpPr.TabIndex = 134
        Me.LbOpPr.Text = "Prazo Vencimento"
        Me.LbOpPr.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbOpMerc
        '
        Me.LbOpMerc.BackColor = System.Drawing.Color.Khaki
        Me.LbOpMerc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbOpMerc.Location = New System.Drawing.Point(151, 219)
        Me.LbOpMerc.Name = "LbOpMerc"
        Me.LbOpMerc.Size = New System.Drawing.Size(94, 33)
        Me.LbOpMerc.TabIndex = 133
        Me.LbOpMerc.Text = "Mercado"
        Me.LbOpMerc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbOpCV
        '
        Me.LbOpCV.BackColor = System.Drawing.Color.Khaki
        Me.LbOpCV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbOpCV.Location = New System.Drawing.Point(119, 219)
        Me.LbOpCV.Name = "LbOpCV"
        Me.LbOpCV.Size = New System.Drawing.Size(32, 33)
        Me.LbOpCV.TabIndex = 132
        Me.LbOpCV.Text = "C/V"
        Me.LbOpCV.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbOpNota
        '
        Me.LbOpNota.BackColor = System.Drawing.Color.Khaki
        Me.LbOpNota.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbOpNota.Location = New System.Drawing.Point(15, 219)
        Me.LbOpNota.Name = "LbOpNota"
        Me.LbOpNota.Size = New System.Drawing.Size(104, 33)
        Me.LbOpNota.TabIndex = 131
        Me.LbOpNota.Text = "Nota"
        Me.LbOpNota.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DGV4
        '
        Me.DGV4.AllowUserToAddRows = False
        Me.DGV4.AllowUserToDeleteRows = False
        Me.DGV4.AllowUserToResizeColumns = False
        Me.DGV4.AllowUserToResizeRows = False
        Me.DGV4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV4.ColumnHeadersVisible = False
        Me.DGV4.Location = New System.Drawing.Point(14, 253)
        Me.DGV4.Name = "DGV4"
        Me.DGV4.ReadOnly = True
        Me.DGV4.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DGV4.Size = New System.Drawing.Size(832, 290)
        Me.DGV4.TabIndex = 130
        '
        'btnImprimir
        '
        Me.btnImprimir.Location = New System.Drawing.Point(882, 219)
        Me.btnImprimir.Name = "btnImprimir"
        Me.btnImprimir.Size = New System.Drawing.Size(100, 23)
        Me.btnImprimir.TabIndex = 145
        Me.btnImprimir.Text = "Imprimir"
        Me.btnImprimir.UseVisualStyleBackColor = True
        '
        'LbSelecione
        '
        Me.LbSelecione.AutoSize = True
        Me.LbSelecione.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbSelecione.Location = New System.Drawing.Point(824, 8)
        Me.LbSelecione.Name = "LbSelecione"
        Me.LbSelecione.Size = New System.Drawing.Size(161, 15)
        Me.LbSelecione.TabIndex = 142
        Me.LbSelecione.Text = "Selecione um Item/Ativo"
        '
        'btnFechar
        '
        Me.btnFechar.BackColor = System.Drawing.Color.LemonChiffon
        Me.btnFechar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFechar.Image = CType(resources.GetObject("btnFechar.Image"), System.Drawing.Image)
        Me.btnFechar.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnFechar.Location = New System.Drawing.Point(870, 440)
        Me.btnFechar.Name = "btnFechar"
        Me.btnFechar.Size = New System.Drawing.Size(112, 52)
        Me.btnFechar.TabIndex = 146
        Me.btnFechar.Text = "Voltar"
        Me.btnFechar.UseVisualStyleBackColor = False
        '
        'DGV1
        '
        Me.DGV1.AllowUserToAddRows = False
        Me.DGV1.AllowUserToDeleteRows = False
        Me.DGV1.ColumnHeadersHeight = 5
        Me.DGV1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DGV1.ColumnHeadersVisible = False
        Me.DGV1.Location = New System.Drawing.Point(119, 76)
        Me.DGV1.Name = "DGV1"
        Me.DGV1.ReadOnly = True
        Me.DGV1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DGV1.Size = New System.Drawing.Size(616, 48)
        Me.DGV1.TabIndex = 148
        Me.DGV1.TabStop = False
        '
        'lbPosInicial
        '
        Me.lbPosInicial.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbPosInicial.Location = New System.Drawing.Point(22, 76)
        Me.lbPosInicial.Name = "lbPosInicial"
        Me.lbPosInicial.Size = New System.Drawing.Size(87, 31)
        Me.lbPosInicial.TabIndex = 149
        Me.lbPosInicial.Text = "Posição Inicial   --->"
        '
        'lbPosFinal
        '
        Me.lbPosFinal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbPosFinal.Location = New System.Drawing.Point(22, 136)
        Me.lbPosFinal.Name = "lbPosFinal"
        Me.lbPosFinal.Size = New System.Drawing.Size(86, 31)
        Me.lbPosFinal.TabIndex = 151
        Me.lbPosFinal.Text = "Posição Final    --->"
        '
        'DGV2
        '
        Me.DGV2.AllowUserToAddRows = False
        Me.DGV2.AllowUserToDeleteRows = False
        Me.DGV2.ColumnHeadersHeight = 5
        Me.DGV2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DGV2.ColumnHeadersVisible = False
        Me.DGV2.Location = New System.Drawing.Point(119, 136)
        Me.DGV2.Name = "DGV2"
        Me.DGV2.ReadOnly = True
        Me.DGV2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DGV2.Size = New System.Drawing.Size(616, 48)
        Me.DGV2.TabIndex = 150
        Me.DGV2.TabStop = False
        '
        'lbPosPre
        '
        Me.lbPosPre.BackColor = System.Drawing.Color.Khaki
        Me.lbPosPre.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbPosPre.Location = New System.Drawing.Point(654, 41)
        Me.lbPosPre.Name = "lbPosPre"
        Me.lbPosPre.Size = New System.Drawing.Size(81, 33)
        Me.lbPosPre.TabIndex = 160
        Me.lbPosPre.Text = "Preço" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Médio"
        Me.lbPosPre.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbPosVlr
        '
        Me.lbPosVlr.BackColor = System.Drawing.Color.Khaki
        Me.lbPosVlr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbPosVlr.Location = New System.Drawing.Point(552, 41)
        Me.lbPosVlr.Name = "lbPosVlr"
        Me.lbPosVlr.Size = New System.Drawing.Size(102, 33)
        Me.lbPosVlr.TabIndex = 157
        Me.lbPosVlr.Text = "Valor da" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Posição"
        Me.lbPosVlr.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbPosQtd
        '
        Me.lbPosQtd.BackColor = System.Drawing.Color.Khaki
        Me.lbPosQtd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbPosQtd.Location = New System.Drawing.Point(482, 41)
        Me.lbPosQtd.Name = "lbPosQtd"
        Me.lbPosQtd.Size = New System.Drawing.Size(70, 33)
        Me.lbPosQtd.TabIndex = 156
        Me.lbPosQtd.Text = "Quantidade"
        Me.lbPosQtd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbPosIte
        '
        Me.lbPosIte.BackColor = System.Drawing.Color.Khaki
        Me.lbPosIte.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbPosIte.Location = New System.Drawing.Point(318, 41)
        Me.lbPosIte.Name = "lbPosIte"
        Me.lbPosIte.Size = New System.Drawing.Size(164, 33)
        Me.lbPosIte.TabIndex = 155
        Me.lbPosIte.Text = "Item/Ativo"
        Me.lbPosIte.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbPosVen
        '
        Me.lbPosVen.BackColor = System.Drawing.Color.Khaki
        Me.lbPosVen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbPosVen.Location = New System.Drawing.Point(245, 41)
        Me.lbPosVen.Name = "lbPosVen"
        Me.lbPosVen.Size = New System.Drawing.Size(73, 33)
        Me.lbPosVen.TabIndex = 154
        Me.lbPosVen.Text = "Vencimento"
        Me.lbPosVen.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbPosMer
        '
        Me.lbPosMer.BackColor = System.Drawing.Color.Khaki
        Me.lbPosMer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbPosMer.Location = New System.Drawing.Point(151, 41)
        Me.lbPosMer.Name = "lbPosMer"
        Me.lbPosMer.Size = New System.Drawing.Size(94, 33)
        Me.lbPosMer.TabIndex = 153
        Me.lbPosMer.Text = "Mercado"
        Me.lbPosMer.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbPosCV
        '
        Me.lbPosCV.BackColor = System.Drawing.Color.Khaki
        Me.lbPosCV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbPosCV.Location = New System.Drawing.Point(119, 41)
        Me.lbPosCV.Name = "lbPosCV"
        Me.lbPosCV.Size = New System.Drawing.Size(32, 33)
        Me.lbPosCV.TabIndex = 152
        Me.lbPosCV.Text = "C/V"
        Me.lbPosCV.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CBoxItem
        '
        Me.CBoxItem.FormattingEnabled = True
        Me.CBoxItem.ItemHeight = 13
        Me.CBoxItem.Location = New System.Drawing.Point(824, 27)
        Me.CBoxItem.MaxDropDownItems = 37
        Me.CBoxItem.Name = "CBoxItem"
        Me.CBoxItem.Size = New System.Drawing.Size(158, 21)
        Me.CBoxItem.TabIndex = 161
        '
        'btnOpera
        '
        Me.btnOpera.BackColor = System.Drawing.Color.Yellow
        Me.btnOpera.Image = My.Resources.Resources.NOTE08
        Me.btnOpera.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOpera.Location = New System.Drawing.Point(882, 132)
        Me.btnOpera.Name = "btnOpera"
        Me.btnOpera.Size = New System.Drawing.Size(100, 23)
        Me.btnOpera.TabIndex = 216
        Me.btnOpera.Text = "     Operações"
        Me.btnOpera.UseVisualStyleBackColor = False
        '
        'btnItemAtivo
        '
        Me.btnItemAtivo.BackColor = System.Drawing.Color.Yellow
        Me.btnItemAtivo.Image = CType(resources.GetObject("btnItemAtivo.Image"), System.Drawing.Image)
        Me.btnItemAtivo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnItemAtivo.Location = New System.Drawing.Point(835, 103)
        Me.btnItemAtivo.Name = "btnItemAtivo"
        Me.btnItemAtivo.Size = New System.Drawing.Size(147, 23)
        Me.btnItemAtivo.TabIndex = 217
        Me.btnItemAtivo.Text = "      Adequar  Itens/Ativos"
        Me.btnItemAtivo.UseVisualStyleBackColor = False
        '
        'DGV
        '
        Me.DGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV.Location = New System.Drawing.Point(15, 33)
        Me.DGV.Name = "DGV"
        Me.DGV.Size = New System.Drawing.Size(10, 10)
        Me.DGV.TabIndex = 218
        Me.DGV.Visible = False
        '
        'lbNaoPI
        '
        Me.lbNaoPI.AutoSize = True
        Me.lbNaoPI.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbNaoPI.ForeColor = System.Drawing.Color.Red
        Me.lbNaoPI.Location = New System.Drawing.Point(22, 108)
        Me.lbNaoPI.Name = "lbNaoPI"
        Me.lbNaoPI.Size = New System.Drawing.Size(70, 15)
        Me.lbNaoPI.TabIndex = 220
        Me.lbNaoPI.Text = "Não há PI"
        Me.lbNaoPI.Visible = False
        '
        'lbNaoPF
        '
        Me.lbNaoPF.AutoSize = True
        Me.lbNaoPF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbNaoPF.ForeColor = System.Drawing.Color.Red
        Me.lbNaoPF.Location = New System.Drawing.Point(22, 168)
        Me.lbNaoPF.Name = "lbNaoPF"
        Me.lbNaoPF.Size = New System.Drawing.Size(74, 15)
        Me.lbNaoPF.TabIndex = 221
        Me.lbNaoPF.Text = "Não há PF"
        Me.lbNaoPF.Visible = False
        '
        'lbRealiz
        '
        Me.lbRealiz.AutoSize = True
        Me.lbRealiz.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbRealiz.Location = New System.Drawing.Point(170, 22)
        Me.lbRealiz.Name = "lbRealiz"
        Me.lbRealiz.Size = New System.Drawing.Size(302, 13)
        Me.lbRealiz.TabIndex = 222
        Me.lbRealiz.Text = "Valor apurado em ""Realizações"" -->  em Comum: R$"
        '
        'lbVrComu
        '
        Me.lbVrComu.AutoSize = True
        Me.lbVrComu.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbVrComu.Location = New System.Drawing.Point(474, 22)
        Me.lbVrComu.Name = "lbVrComu"
        Me.lbVrComu.Size = New System.Drawing.Size(32, 13)
        Me.lbVrComu.TabIndex = 223
        Me.lbVrComu.Text = "0,00"
        '
        'lbDayTr
        '
        Me.lbDayTr.AutoSize = True
        Me.lbDayTr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbDayTr.Location = New System.Drawing.Point(554, 22)
        Me.lbDayTr.Name = "lbDayTr"
        Me.lbDayTr.Size = New System.Drawing.Size(133, 13)
        Me.lbDayTr.TabIndex = 224
        Me.lbDayTr.Text = "-->  em Day-Trade: R$"
        '
        'lbVrDayT
        '
        Me.lbVrDayT.AutoSize = True
        Me.lbVrDayT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbVrDayT.Location = New System.Drawing.Point(688, 22)
        Me.lbVrDayT.Name = "lbVrDayT"
        Me.lbVrDayT.Size = New System.Drawing.Size(32, 13)
        Me.lbVrDayT.TabIndex = 225
        Me.lbVrDayT.Text = "0,00"
        '
        'btnApura
        '
        Me.btnApura.BackColor = System.Drawing.Color.Yellow
        Me.btnApura.Image = My.Resources.Resources.NOTE04
        Me.btnApura.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnApura.Location = New System.Drawing.Point(882, 161)
        Me.btnApura.Name = "btnApura"
        Me.btnApura.Size = New System.Drawing.Size(100, 23)
        Me.btnApura.TabIndex = 226
        Me.btnApura.Text = "     Carteira"
        Me.btnApura.UseVisualStyleBackColor = False
        '
        'btnDica2
        '
        Me.btnDica2.Image = CType(resources.GetObject("btnDica2.Image"), System.Drawing.Image)
        Me.btnDica2.Location = New System.Drawing.Point(742, 38)
        Me.btnDica2.Name = "btnDica2"
        Me.btnDica2.Size = New System.Drawing.Size(26, 24)
        Me.btnDica2.TabIndex = 243
        Me.btnDica2.TabStop = False
        Me.btnDica2.UseVisualStyleBackColor = True
        Me.btnDica2.Visible = False
        '
        'lbDicas
        '
        Me.lbDicas.BackColor = System.Drawing.Color.Aqua
        Me.lbDicas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbDicas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbDicas.Location = New System.Drawing.Point(522, 36)
        Me.lbDicas.Name = "lbDicas"
        Me.lbDicas.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.lbDicas.Size = New System.Drawing.Size(207, 133)
        Me.lbDicas.TabIndex = 244
        Me.lbDicas.Text = resources.GetString("lbDicas.Text")
        Me.lbDicas.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbDicas.Visible = False
        '
        'PrintDialog1
        '
        Me.PrintDialog1.Document = Me.pd0
        Me.PrintDialog1.UseEXDialog = True
        '
        'pd0
        '
        Me.pd0.DocumentName = "Analisar Item"
        '
        'lbDica
        '
        Me.lbDica.BackColor = System.Drawing.Color.GreenYellow
        Me.lbDica.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbDica.Location = New System.Drawing.Point(659, 161)
        Me.lbDica.Name = "lbDica"
        Me.lbDica.Size = New System.Drawing.Size(217, 23)
        Me.lbDica.TabIndex = 245
        Me.lbDica.Text = "Operações Registradas"
        Me.lbDica.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbDica.Visible = False
        '
        'LbQtOper
        '
        Me.LbQtOper.AutoSize = True
        Me.LbQtOper.Location = New System.Drawing.Point(732, 202)
        Me.LbQtOper.Name = "LbQtOper"
        Me.LbQtOper.Size = New System.Drawing.Size(98, 13)
        Me.LbQtOper.TabIndex = 246
        Me.LbQtOper.Text = "Não há  operações"
        Me.LbQtOper.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TBRateios
        '
        Me.TBRateios.Enabled = False
        Me.TBRateios.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBRateios.Location = New System.Drawing.Point(870, 375)
        Me.TBRateios.Name = "TBRateios"
        Me.TBRateios.Size = New System.Drawing.Size(112, 22)
        Me.TBRateios.TabIndex = 250
        Me.TBRateios.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LbRateios
        '
        Me.LbRateios.AutoSize = True
        Me.LbRateios.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbRateios.Location = New System.Drawing.Point(868, 356)
        Me.LbRateios.Name = "LbRateios"
        Me.LbRateios.Size = New System.Drawing.Size(112, 13)
        Me.LbRateios.TabIndex = 249
        Me.LbRateios.Text = "Soma Rateios da nota"
        '
        'TBCustos
        '
        Me.TBCustos.Enabled = False
        Me.TBCustos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBCustos.Location = New System.Drawing.Point(870, 331)
        Me.TBCustos.Name = "TBCustos"
        Me.TBCustos.Size = New System.Drawing.Size(112, 22)
        Me.TBCustos.TabIndex = 248
        Me.TBCustos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LbCustos
        '
        Me.LbCustos.AutoSize = True
        Me.LbCustos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbCustos.Location = New System.Drawing.Point(868, 312)
        Me.LbCustos.Name = "LbCustos"
        Me.LbCustos.Size = New System.Drawing.Size(125, 13)
        Me.LbCustos.TabIndex = 247
        Me.LbCustos.Text = "Soma Custos Op da nota"
        '
        'TBoxItem1
        '
        Me.TBoxItem1.AutoSize = True
        Me.TBoxItem1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBoxItem1.ForeColor = System.Drawing.Color.Red
        Me.TBoxItem1.Location = New System.Drawing.Point(12, 51)
        Me.TBoxItem1.Name = "TBoxItem1"
        Me.TBoxItem1.Size = New System.Drawing.Size(66, 13)
        Me.TBoxItem1.TabIndex = 251
        Me.TBoxItem1.Text = "Item/Ativo"
        '
        'TBoxItem2
        '
        Me.TBoxItem2.AutoSize = True
        Me.TBoxItem2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBoxItem2.Location = New System.Drawing.Point(494, 200)
        Me.TBoxItem2.Name = "TBoxItem2"
        Me.TBoxItem2.Size = New System.Drawing.Size(69, 15)
        Me.TBoxItem2.TabIndex = 252
        Me.TBoxItem2.Text = "Item/Ativo"
        '
        'btnDica1
        '
        Me.btnDica1.Image = CType(resources.GetObject("btnDica1.Image"), System.Drawing.Image)
        Me.btnDica1.Location = New System.Drawing.Point(668, 195)
        Me.btnDica1.Name = "btnDica1"
        Me.btnDica1.Size = New System.Drawing.Size(26, 24)
        Me.btnDica1.TabIndex = 253
        Me.btnDica1.TabStop = False
        Me.btnDica1.UseVisualStyleBackColor = True
        '
        'btnApagar
        '
        Me.btnApagar.Location = New System.Drawing.Point(988, 25)
        Me.btnApagar.Name = "btnApagar"
        Me.btnApagar.Size = New System.Drawing.Size(55, 49)
        Me.btnApagar.TabIndex = 254
        Me.btnApagar.Text = "Apagar item vazio"
        Me.btnApagar.UseVisualStyleBackColor = True
        '
        'F3AnalisarItem
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1060, 548)
        Me.Controls.Add(Me.btnApagar)
        Me.Controls.Add(Me.btnDica1)
        Me.Controls.Add(Me.TBoxItem2)
        Me.Controls.Add(Me.TBoxItem1)
        Me.Controls.Add(Me.LbQtOper)
        Me.Controls.Add(Me.lbDica)
        Me.Controls.Add(Me.lbDicas)
        Me.Controls.Add(Me.btnDica2)
        Me.Controls.Add(Me.btnApura)
        Me.Controls.Add(Me.lbVrDayT)
        Me.Controls.Add(Me.lbDayTr)
        Me.Controls.Add(Me.lbVrComu)
        Me.Controls.Add(Me.lbRealiz)
        Me.Controls.Add(Me.lbNaoPF)
        Me.Controls.Add(Me.lbNaoPI)
        Me.Controls.Add(Me.DGV)
        Me.Controls.Add(Me.btnItemAtivo)
        Me.Controls.Add(Me.btnOpera)
        Me.Controls.Add(Me.CBoxItem)
        Me.Controls.Add(Me.lbPosPre)
        Me.Controls.Add(Me.lbPosVlr)
        Me.Controls.Add(Me.lbPosQtd)
        Me.Controls.Add(Me.lbPosIte)
        Me.Controls.Add(Me.lbPosVen)
        Me.Controls.Add(Me.lbPosMer)
        Me.Controls.Add(Me.lbPosCV)
        Me.Controls.Add(Me.lbPosFinal)
        Me.Controls.Add(Me.DGV2)
        Me.Controls.Add(Me.lbPosInicial)
        Me.Controls.Add(Me.DGV1)
        Me.Controls.Add(Me.btnFechar)
        Me.Controls.Add(Me.btnImprimir)
        Me.Controls.Add(Me.LbSelecione)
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
        Me.Controls.Add(Me.DGV4)
        Me.Controls.Add(Me.LbTitulo)
        Me.Controls.Add(Me.LbArqSelect4)
        Me.Controls.Add(Me.TBRateios)
        Me.Controls.Add(Me.LbRateios)
        Me.Controls.Add(Me.TBCustos)
        Me.Controls.Add(Me.LbCustos)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "F3AnalisarItem"
        Me.Text = "Analisar por Item/Ativo"
        CType(Me.DGV4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGV1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGV2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LbArqSelect4 As System.Windows.Forms.Label
    Friend WithEvents LbTitulo As System.Windows.Forms.Label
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
    Friend WithEvents DGV4 As System.Windows.Forms.DataGridView
    Friend WithEvents btnImprimir As System.Windows.Forms.Button
    Friend WithEvents LbSelecione As System.Windows.Forms.Label
    Friend WithEvents btnFechar As System.Windows.Forms.Button
    Friend WithEvents DGV1 As System.Windows.Forms.DataGridView
    Friend WithEvents lbPosInicial As System.Windows.Forms.Label
    Friend WithEvents lbPosFinal As System.Windows.Forms.Label
    Friend WithEvents DGV2 As System.Windows.Forms.DataGridView
    Friend WithEvents lbPosPre As System.Windows.Forms.Label
    Friend WithEvents lbPosVlr As System.Windows.Forms.Label
    Friend WithEvents lbPosQtd As System.Windows.Forms.Label
    Friend WithEvents lbPosIte As System.Windows.Forms.Label
    Friend WithEvents lbPosVen As System.Windows.Forms.Label
    Friend WithEvents lbPosMer As System.Windows.Forms.Label
    Friend WithEvents lbPosCV As System.Windows.Forms.Label
    Friend WithEvents CBoxItem As System.Windows.Forms.ComboBox
    Friend WithEvents btnOpera As System.Windows.Forms.Button
    Friend WithEvents btnItemAtivo As System.Windows.Forms.Button
    Friend WithEvents DGV As System.Windows.Forms.DataGridView
    Friend WithEvents lbNaoPI As System.Windows.Forms.Label
    Friend WithEvents lbNaoPF As System.Windows.Forms.Label
    Friend WithEvents lbRealiz As System.Windows.Forms.Label
    Friend WithEvents lbVrComu As System.Windows.Forms.Label
    Friend WithEvents lbDayTr As System.Windows.Forms.Label
    Friend WithEvents lbVrDayT As System.Windows.Forms.Label
    Friend WithEvents btnApura As System.Windows.Forms.Button
    Friend WithEvents btnDica2 As System.Windows.Forms.Button
    Friend WithEvents lbDicas As System.Windows.Forms.Label
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents pd0 As System.Drawing.Printing.PrintDocument
    Friend WithEvents lbDica As System.Windows.Forms.Label
    Friend WithEvents LbQtOper As System.Windows.Forms.Label
    Friend WithEvents TBRateios As System.Windows.Forms.TextBox
    Friend WithEvents LbRateios As System.Windows.Forms.Label
    Friend WithEvents TBCustos As System.Windows.Forms.TextBox
    Friend WithEvents LbCustos As System.Windows.Forms.Label
    Friend WithEvents TBoxItem1 As System.Windows.Forms.Label
    Friend WithEvents TBoxItem2 As System.Windows.Forms.Label
    Friend WithEvents btnDica1 As System.Windows.Forms.Button
    Friend WithEvents btnApagar As System.Windows.Forms.Button
End Class
