Partial Class F3NCorretagem_2
    Inherits System.Windows.Forms.Form

    'NOTA: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique nesta área usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F3NCorretagem_2))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.LbDtdma = New System.Windows.Forms.Label
        Me.TBAno = New System.Windows.Forms.TextBox
        Me.TBMes = New System.Windows.Forms.TextBox
        Me.TBDia = New System.Windows.Forms.TextBox
        Me.TBoxNFo = New System.Windows.Forms.TextBox
        Me.LbFolhas = New System.Windows.Forms.Label
        Me.TBoxNN = New System.Windows.Forms.TextBox
        Me.LbNuNota = New System.Windows.Forms.Label
        Me.LbDtPreg = New System.Windows.Forms.Label
        Me.lbOperacoes = New System.Windows.Forms.Label
        Me.labItem = New System.Windows.Forms.Label
        Me.LbAviso2 = New System.Windows.Forms.Label
        Me.CBoxVencimento = New System.Windows.Forms.ComboBox
        Me.LbAviso1 = New System.Windows.Forms.Label
        Me.LbPrazo = New System.Windows.Forms.Label
        Me.DGVFut = New System.Windows.Forms.DataGridView
        Me.CBoxMercadoria = New System.Windows.Forms.ComboBox
        Me.CBoxDTr = New System.Windows.Forms.ComboBox
        Me.btnAdicionar = New System.Windows.Forms.Button
        Me.CBoxDC1 = New System.Windows.Forms.ComboBox
        Me.CBoxCV = New System.Windows.Forms.ComboBox
        Me.TBoxQuant = New System.Windows.Forms.TextBox
        Me.TBoxOpAju = New System.Windows.Forms.TextBox
        Me.labDC = New System.Windows.Forms.Label
        Me.labValorOp = New System.Windows.Forms.Label
        Me.labQuant = New System.Windows.Forms.Label
        Me.labDayT = New System.Windows.Forms.Label
        Me.labCV = New System.Windows.Forms.Label
        Me.btnApagarOper = New System.Windows.Forms.Button
        Me.LbNumOP = New System.Windows.Forms.Label
        Me.TBoxPreco = New System.Windows.Forms.TextBox
        Me.LbDayTr = New System.Windows.Forms.Label
        Me.TBoxTaxa = New System.Windows.Forms.TextBox
        Me.LbTaxa = New System.Windows.Forms.Label
        Me.PaComoFa = New System.Windows.Forms.Panel
        Me.LbEsteRo = New System.Windows.Forms.Label
        Me.LbSeOPro = New System.Windows.Forms.Label
        Me.btnFechaP = New System.Windows.Forms.Button
        Me.lbExplicativo3 = New System.Windows.Forms.Label
        Me.lbComoFa = New System.Windows.Forms.Label
        Me.lbOQueE = New System.Windows.Forms.Label
        Me.lbExplicativo2 = New System.Windows.Forms.Label
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.LbNtViol = New System.Windows.Forms.Label
        Me.LbPosicao = New System.Windows.Forms.Label
        Me.btnEsq = New System.Windows.Forms.Button
        Me.btnDir = New System.Windows.Forms.Button
        Me.LbPisca = New System.Windows.Forms.Label
        Me.CBoxNNot = New System.Windows.Forms.ComboBox
        Me.btnDeletar = New System.Windows.Forms.Button
        Me.btnAlterar = New System.Windows.Forms.Button
        Me.lbNotasSalvas = New System.Windows.Forms.Label
        Me.btnRelacao = New System.Windows.Forms.Button
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.DGV = New System.Windows.Forms.DataGridView
        Me.LbEAqui = New System.Windows.Forms.Label
        Me.btnClique = New System.Windows.Forms.Button
        Me.LbExemplo = New System.Windows.Forms.Label
        Me.btnProcurarArquivo = New System.Windows.Forms.Button
        Me.TBoxArquivo = New System.Windows.Forms.TextBox
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.LbEndereco = New System.Windows.Forms.Label
        Me.btnFiltrarDados = New System.Windows.Forms.Button
        Me.lbExplicativo1 = New System.Windows.Forms.Label
        Me.btnEsquema = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnImpos = New System.Windows.Forms.Button
        Me.BoxISS = New System.Windows.Forms.CheckBox
        Me.BoxIRRF2 = New System.Windows.Forms.CheckBox
        Me.lbCliAlt = New System.Windows.Forms.Label
        Me.btnProvi = New System.Windows.Forms.Button
        Me.LbDica2 = New System.Windows.Forms.Label
        Me.LbD = New System.Windows.Forms.Label
        Me.lbVermelho = New System.Windows.Forms.Label
        Me.PanelOpen = New System.Windows.Forms.Panel
        Me.LbParaQ = New System.Windows.Forms.Label
        Me.btnParaQ = New System.Windows.Forms.Button
        Me.lbMerca = New System.Windows.Forms.Label
        Me.btnTermos = New System.Windows.Forms.Button
        Me.btnAcoes = New System.Windows.Forms.Button
        Me.btnOpcoes = New System.Windows.Forms.Button
        Me.btn3 = New System.Windows.Forms.Button
        Me.btn2 = New System.Windows.Forms.Button
        Me.btn1 = New System.Windows.Forms.Button
        Me.btnFechaT = New System.Windows.Forms.Button
        Me.Lb1 = New System.Windows.Forms.Label
        Me.DGVOpen = New System.Windows.Forms.DataGridView
        Me.btnRegistros = New System.Windows.Forms.Button
        Me.btnFuturo = New System.Windows.Forms.Button
        Me.LbAviso = New System.Windows.Forms.Label
        Me.btnAssistente = New System.Windows.Forms.Button
        Me.LbExplica1 = New System.Windows.Forms.Label
        Me.TBControle = New System.Windows.Forms.TextBox
        Me.LbContr = New System.Windows.Forms.Label
        Me.LbVrNeg = New System.Windows.Forms.Label
        Me.LbTotDesp = New System.Windows.Forms.Label
        Me.btnVerde = New System.Windows.Forms.Button
        Me.LbControle = New System.Windows.Forms.Label
        Me.LbTaxaRegistro = New System.Windows.Forms.Label
        Me.LbTaxaOper = New System.Windows.Forms.Label
        Me.LbIRRFDay = New System.Windows.Forms.Label
        Me.LbIRRF = New System.Windows.Forms.Label
        Me.LbTotalLiqNt = New System.Windows.Forms.Label
        Me.LbTaxasBMF = New System.Windows.Forms.Label
        Me.LbVrNegocios = New System.Windows.Forms.Label
        Me.LbTotalDesp = New System.Windows.Forms.Label
        Me.LbISS = New System.Windows.Forms.Label
        Me.LbOutrosCus = New System.Windows.Forms.Label
        Me.LbAjusDay = New System.Windows.Forms.Label
        Me.LbAjusPos = New System.Windows.Forms.Label
        Me.CBVrLiqNota = New System.Windows.Forms.ComboBox
        Me.TBVrLiqNota = New System.Windows.Forms.TextBox
        Me.TBTotalDes = New System.Windows.Forms.TextBox
        Me.TBAjusteDay = New System.Windows.Forms.TextBox
        Me.TBAjustePos = New System.Windows.Forms.TextBox
        Me.TBISS = New System.Windows.Forms.TextBox
        Me.TBOutrosCu = New System.Windows.Forms.TextBox
        Me.TBTaxaEmo = New System.Windows.Forms.TextBox
        Me.TBTaxaReg = New System.Windows.Forms.TextBox
        Me.TBTaxaOpe = New System.Windows.Forms.TextBox
        Me.TBIRRFDay = New System.Windows.Forms.TextBox
        Me.TBIRRF = New System.Windows.Forms.TextBox
        Me.TBVrNegoc = New System.Windows.Forms.TextBox
        Me.btnSalvarNota = New System.Windows.Forms.Button
        Me.btnLimpar = New System.Windows.Forms.Button
        Me.LbParaAl = New System.Windows.Forms.Label
        Me.CBLimparCampos = New System.Windows.Forms.CheckBox
        Me.btnDica = New System.Windows.Forms.Button
        Me.LbAjuPos = New System.Windows.Forms.Label
        Me.LbAjuDay = New System.Windows.Forms.Label
        Me.btnAlt = New System.Windows.Forms.Button
        Me.LbDifer = New System.Windows.Forms.Label
        Me.BoxIRRF1 = New System.Windows.Forms.CheckBox
        Me.TBTotCustos = New System.Windows.Forms.TextBox
        Me.LbCustosNota = New System.Windows.Forms.Label
        Me.btnCustos = New System.Windows.Forms.Button
        Me.LbVendOp = New System.Windows.Forms.Label
        Me.TBVendOp = New System.Windows.Forms.TextBox
        Me.LbCompOp = New System.Windows.Forms.Label
        Me.TBCompOp = New System.Windows.Forms.TextBox
        Me.btnOpcao = New System.Windows.Forms.Button
        Me.LbLP = New System.Windows.Forms.Label
        Me.TBoxLP = New System.Windows.Forms.TextBox
        Me.btnLP = New System.Windows.Forms.Button
        Me.LbCoInse = New System.Windows.Forms.Label
        Me.CBCoInse = New System.Windows.Forms.ComboBox
        Me.btCoInse = New System.Windows.Forms.Button
        Me.btnsufixar = New System.Windows.Forms.Button
        Me.btnBOV = New System.Windows.Forms.Button
        Me.btnItemAtivo = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.btnApura = New System.Windows.Forms.Button
        Me.btnVerLinha = New System.Windows.Forms.Button
        Me.PaLinhas = New System.Windows.Forms.Panel
        Me.ProgressBar2 = New System.Windows.Forms.ProgressBar
        Me.LBLinha = New System.Windows.Forms.ListBox
        Me.lbTitul2 = New System.Windows.Forms.Label
        Me.LbEsq = New System.Windows.Forms.Label
        Me.LbExpli2 = New System.Windows.Forms.Label
        Me.LbTotalL = New System.Windows.Forms.Label
        Me.LbCont = New System.Windows.Forms.Label
        Me.LbProcu1 = New System.Windows.Forms.Label
        Me.btnVoltar = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.LbProcur = New System.Windows.Forms.Label
        Me.btnGrava = New System.Windows.Forms.Button
        Me.dgvC = New System.Windows.Forms.DataGridView
        Me.LbExpli1 = New System.Windows.Forms.Label
        Me.LbTitulo = New System.Windows.Forms.Label
        Me.btnLocal = New System.Windows.Forms.Button
        Me.TBPalavra = New System.Windows.Forms.TextBox
        Me.LbOConte = New System.Windows.Forms.Label
        Me.LbNumero = New System.Windows.Forms.Label
        Me.btnFecPa = New System.Windows.Forms.Button
        Me.btnFechar = New System.Windows.Forms.Button
        Me.btAnalis = New System.Windows.Forms.Button
        Me.lbDica = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.DGVFut, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PaComoFa.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.PanelOpen.SuspendLayout()
        CType(Me.DGVOpen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PaLinhas.SuspendLayout()
        CType(Me.dgvC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LbDtdma
        '
        Me.LbDtdma.AutoSize = True
        Me.LbDtdma.Location = New System.Drawing.Point(705, 39)
        Me.LbDtdma.Name = "LbDtdma"
        Me.LbDtdma.Size = New System.Drawing.Size(81, 13)
        Me.LbDtdma.TabIndex = 117
        Me.LbDtdma.Text = "dd / mm / aaaa"
        '
        'TBAno
        '
        Me.TBAno.Enabled = False
        Me.TBAno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBAno.Location = New System.Drawing.Point(750, 18)
        Me.TBAno.Name = "TBAno"
        Me.TBAno.Size = New System.Drawing.Size(38, 20)
        Me.TBAno.TabIndex = 4
        Me.TBAno.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TBMes
        '
        Me.TBMes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBMes.Location = New System.Drawing.Point(726, 18)
        Me.TBMes.Name = "TBMes"
        Me.TBMes.Size = New System.Drawing.Size(24, 20)
        Me.TBMes.TabIndex = 3
        Me.TBMes.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TBDia
        '
        Me.TBDia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBDia.Location = New System.Drawing.Point(702, 18)
        Me.TBDia.Name = "TBDia"
        Me.TBDia.Size = New System.Drawing.Size(24, 20)
        Me.TBDia.TabIndex = 2
        Me.TBDia.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TBoxNFo
        '
        Me.TBoxNFo.Enabled = False
        Me.TBoxNFo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBoxNFo.Location = New System.Drawing.Point(648, 18)
        Me.TBoxNFo.Name = "TBoxNFo"
        Me.TBoxNFo.Size = New System.Drawing.Size(49, 20)
        Me.TBoxNFo.TabIndex = 1
        Me.TBoxNFo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LbFolhas
        '
        Me.LbFolhas.AutoSize = True
        Me.LbFolhas.Location = New System.Drawing.Point(654, 4)
        Me.LbFolhas.Name = "LbFolhas"
        Me.LbFolhas.Size = New System.Drawing.Size(33, 13)
        Me.LbFolhas.TabIndex = 116
        Me.LbFolhas.Text = "Folha"
        '
        'TBoxNN
        '
        Me.TBoxNN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBoxNN.Location = New System.Drawing.Point(540, 18)
        Me.TBoxNN.Name = "TBoxNN"
        Me.TBoxNN.Size = New System.Drawing.Size(102, 20)
        Me.TBoxNN.TabIndex = 0
        Me.TBoxNN.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LbNuNota
        '
        Me.LbNuNota.AutoSize = True
        Me.LbNuNota.Location = New System.Drawing.Point(570, 4)
        Me.LbNuNota.Name = "LbNuNota"
        Me.LbNuNota.Size = New System.Drawing.Size(45, 13)
        Me.LbNuNota.TabIndex = 113
        Me.LbNuNota.Text = "Nº Nota"
        '
        'LbDtPreg
        '
        Me.LbDtPreg.AutoSize = True
        Me.LbDtPreg.Location = New System.Drawing.Point(711, 4)
        Me.LbDtPreg.Name = "LbDtPreg"
        Me.LbDtPreg.Size = New System.Drawing.Size(67, 13)
        Me.LbDtPreg.TabIndex = 114
        Me.LbDtPreg.Text = "Data Pregão"
        '
        'lbOperacoes
        '
        Me.lbOperacoes.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbOperacoes.Location = New System.Drawing.Point(4, 2)
        Me.lbOperacoes.Name = "lbOperacoes"
        Me.lbOperacoes.Size = New System.Drawing.Size(219, 40)
        Me.lbOperacoes.TabIndex = 118
        Me.lbOperacoes.Text = "Formulário BM e FUTURO" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Nota de Corretagem"
        '
        'labItem
        '
        Me.labItem.AutoSize = True
        Me.labItem.Location = New System.Drawing.Point(70, 81)
        Me.labItem.Name = "labItem"
        Me.labItem.Size = New System.Drawing.Size(60, 13)
        Me.labItem.TabIndex = 140
        Me.labItem.Text = "Mercadoria"
        '
        'LbAviso2
        '
        Me.LbAviso2.BackColor = System.Drawing.Color.GreenYellow
        Me.LbAviso2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbAviso2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbAviso2.Location = New System.Drawing.Point(65, 119)
        Me.LbAviso2.Name = "LbAviso2"
        Me.LbAviso2.Size = New System.Drawing.Size(80, 14)
        Me.LbAviso2.TabIndex = 148
        Me.LbAviso2.Text = "Item NOVO"
        Me.LbAviso2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.LbAviso2.Visible = False
        '
        'CBoxVencimento
        '
        Me.CBoxVencimento.FormattingEnabled = True
        Me.CBoxVencimento.Location = New System.Drawing.Point(155, 97)
        Me.CBoxVencimento.MaxDropDownItems = 18
        Me.CBoxVencimento.Name = "CBoxVencimento"
        Me.CBoxVencimento.Size = New System.Drawing.Size(84, 21)
        Me.CBoxVencimento.TabIndex = 244
        '
        'LbAviso1
        '
        Me.LbAviso1.BackColor = System.Drawing.Color.GreenYellow
        Me.LbAviso1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbAviso1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbAviso1.Location = New System.Drawing.Point(155, 119)
        Me.LbAviso1.Name = "LbAviso1"
        Me.LbAviso1.Size = New System.Drawing.Size(220, 14)
        Me.LbAviso1.TabIndex = 146
        Me.LbAviso1.Text = "Digite ""Vencimento"" (dd/mm/aaaa) ou ""AVISTA"""
        Me.LbAviso1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.LbAviso1.Visible = False
        '
        'LbPrazo
        '
        Me.LbPrazo.AutoSize = True
        Me.LbPrazo.Location = New System.Drawing.Point(160, 81)
        Me.LbPrazo.Name = "LbPrazo"
        Me.LbPrazo.Size = New System.Drawing.Size(63, 13)
        Me.LbPrazo.TabIndex = 145
        Me.LbPrazo.Text = "Vencimento"
        '
        'DGVFut
        '
        Me.DGVFut.AllowUserToAddRows = False
        Me.DGVFut.AllowUserToDeleteRows = False
        Me.DGVFut.ColumnHeadersHeight = 5
        Me.DGVFut.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DGVFut.ColumnHeadersVisible = False
        Me.DGVFut.Location = New System.Drawing.Point(8, 124)
        Me.DGVFut.Name = "DGVFut"
        Me.DGVFut.ReadOnly = True
        Me.DGVFut.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DGVFut.Size = New System.Drawing.Size(614, 201)
        Me.DGVFut.TabIndex = 144
        Me.DGVFut.TabStop = False
        '
        'CBoxMercadoria
        '
        Me.CBoxMercadoria.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.CBoxMercadoria.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CBoxMercadoria.BackColor = System.Drawing.SystemColors.Window
        Me.CBoxMercadoria.FormattingEnabled = True
        Me.CBoxMercadoria.Location = New System.Drawing.Point(65, 97)
        Me.CBoxMercadoria.MaxDropDownItems = 40
        Me.CBoxMercadoria.Name = "CBoxMercadoria"
        Me.CBoxMercadoria.Size = New System.Drawing.Size(90, 21)
        Me.CBoxMercadoria.TabIndex = 243
        '
        'CBoxDTr
        '
        Me.CBoxDTr.FormattingEnabled = True
        Me.CBoxDTr.Items.AddRange(New Object() {"A", "D", "N", "L"})
        Me.CBoxDTr.Location = New System.Drawing.Point(379, 97)
        Me.CBoxDTr.Name = "CBoxDTr"
        Me.CBoxDTr.Size = New System.Drawing.Size(50, 21)
        Me.CBoxDTr.TabIndex = 247
        '
        'btnAdicionar
        '
        Me.btnAdicionar.Image = My.Resources.Resources.ARW06DN
        Me.btnAdicionar.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnAdicionar.Location = New System.Drawing.Point(628, 97)
        Me.btnAdicionar.Name = "btnAdicionar"
        Me.btnAdicionar.Size = New System.Drawing.Size(160, 23)
        Me.btnAdicionar.TabIndex = 251
        Me.btnAdicionar.Text = "     Adicionar esta operação"
        Me.btnAdicionar.UseVisualStyleBackColor = True
        '
        'CBoxDC1
        '
        Me.CBoxDC1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBoxDC1.FormattingEnabled = True
        Me.CBoxDC1.Items.AddRange(New Object() {"D", "C"})
        Me.CBoxDC1.Location = New System.Drawing.Point(519, 97)
        Me.CBoxDC1.Name = "CBoxDC1"
        Me.CBoxDC1.Size = New System.Drawing.Size(34, 21)
        Me.CBoxDC1.TabIndex = 249
        '
        'CBoxCV
        '
        Me.CBoxCV.FormattingEnabled = True
        Me.CBoxCV.Items.AddRange(New Object() {"C", "V"})
        Me.CBoxCV.Location = New System.Drawing.Point(31, 97)
        Me.CBoxCV.Name = "CBoxCV"
        Me.CBoxCV.Size = New System.Drawing.Size(34, 21)
        Me.CBoxCV.TabIndex = 242
        '
        'TBoxQuant
        '
        Me.TBoxQuant.Location = New System.Drawing.Point(239, 97)
        Me.TBoxQuant.Name = "TBoxQuant"
        Me.TBoxQuant.Size = New System.Drawing.Size(60, 20)
        Me.TBoxQuant.TabIndex = 245
        Me.TBoxQuant.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TBoxOpAju
        '
        Me.TBoxOpAju.Location = New System.Drawing.Point(429, 97)
        Me.TBoxOpAju.Name = "TBoxOpAju"
        Me.TBoxOpAju.Size = New System.Drawing.Size(90, 20)
        Me.TBoxOpAju.TabIndex = 248
        Me.TBoxOpAju.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'labDC
        '
        Me.labDC.AutoSize = True
        Me.labDC.Location = New System.Drawing.Point(522, 81)
        Me.labDC.Name = "labDC"
        Me.labDC.Size = New System.Drawing.Size(27, 13)
        Me.labDC.TabIndex = 143
        Me.labDC.Text = "D/C"
        '
        'labValorOp
        '
        Me.labValorOp.AutoSize = True
        Me.labValorOp.Location = New System.Drawing.Point(432, 81)
        Me.labValorOp.Name = "labValorOp"
        Me.labValorOp.Size = New System.Drawing.Size(85, 13)
        Me.labValorOp.TabIndex = 142
        Me.labValorOp.Text = "Valor Oper/Ajust"
        '
        'labQuant
        '
        Me.labQuant.AutoSize = True
        Me.labQuant.Location = New System.Drawing.Point(240, 81)
        Me.labQuant.Name = "labQuant"
        Me.labQuant.Size = New System.Drawing.Size(56, 13)
        Me.labQuant.TabIndex = 141
        Me.labQuant.Text = "Quantidad"
        '
        'labDayT
        '
        Me.labDayT.Location = New System.Drawing.Point(380, 40)
        Me.labDayT.Name = "labDayT"
        Me.labDayT.Size = New System.Drawing.Size(44, 55)
        Me.labDayT.TabIndex = 138
        Me.labDayT.Text = "AjuPos" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Day-Tr" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Normal" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Liquida"
        '
        'labCV
        '
        Me.labCV.AutoSize = True
        Me.labCV.Location = New System.Drawing.Point(33, 81)
        Me.labCV.Name = "labCV"
        Me.labCV.Size = New System.Drawing.Size(26, 13)
        Me.labCV.TabIndex = 137
        Me.labCV.Text = "C/V"
        '
        'btnApagarOper
        '
        Me.btnApagarOper.Image = My.Resources.Resources.ARW06UP
        Me.btnApagarOper.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.btnApagarOper.Location = New System.Drawing.Point(628, 180)
        Me.btnApagarOper.Name = "btnApagarOper"
        Me.btnApagarOper.Size = New System.Drawing.Size(160, 23)
        Me.btnApagarOper.TabIndex = 254
        Me.btnApagarOper.Text = "     Apagar oper. selecionada"
        Me.btnApagarOper.UseVisualStyleBackColor = True
        '
        'LbNumOP
        '
        Me.LbNumOP.AutoSize = True
        Me.LbNumOP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbNumOP.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbNumOP.Location = New System.Drawing.Point(645, 143)
        Me.LbNumOP.Name = "LbNumOP"
        Me.LbNumOP.Size = New System.Drawing.Size(67, 22)
        Me.LbNumOP.TabIndex = 149
        Me.LbNumOP.Text = "0  Oper."
        '
        'TBoxPreco
        '
        Me.TBoxPreco.Location = New System.Drawing.Point(299, 97)
        Me.TBoxPreco.Name = "TBoxPreco"
        Me.TBoxPreco.Size = New System.Drawing.Size(80, 20)
        Me.TBoxPreco.TabIndex = 246
        Me.TBoxPreco.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LbDayTr
        '
        Me.LbDayTr.AutoSize = True
        Me.LbDayTr.Location = New System.Drawing.Point(303, 81)
        Me.LbDayTr.Name = "LbDayTr"
        Me.LbDayTr.Size = New System.Drawing.Size(69, 13)
        Me.LbDayTr.TabIndex = 153
        Me.LbDayTr.Text = "Preço/Ajuste"
        '
        'TBoxTaxa
        '
        Me.TBoxTaxa.Location = New System.Drawing.Point(553, 97)
        Me.TBoxTaxa.Name = "TBoxTaxa"
        Me.TBoxTaxa.Size = New System.Drawing.Size(52, 20)
        Me.TBoxTaxa.TabIndex = 250
        Me.TBoxTaxa.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LbTaxa
        '
        Me.LbTaxa.AutoSize = True
        Me.LbTaxa.Location = New System.Drawing.Point(560, 81)
        Me.LbTaxa.Name = "LbTaxa"
        Me.LbTaxa.Size = New System.Drawing.Size(31, 13)
        Me.LbTaxa.TabIndex = 155
        Me.LbTaxa.Text = "Taxa"
        '
        'PaComoFa
        '
        Me.PaComoFa.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.PaComoFa.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PaComoFa.Controls.Add(Me.LbEsteRo)
        Me.PaComoFa.Controls.Add(Me.LbSeOPro)
        Me.PaComoFa.Controls.Add(Me.btnFechaP)
        Me.PaComoFa.Controls.Add(Me.lbExplicativo3)
        Me.PaComoFa.Controls.Add(Me.lbComoFa)
        Me.PaComoFa.Controls.Add(Me.lbOQueE)
        Me.PaComoFa.Controls.Add(Me.lbExplicativo2)
        Me.PaComoFa.Location = New System.Drawing.Point(3, 302)
        Me.PaComoFa.Name = "PaComoFa"
        Me.PaComoFa.Size = New System.Drawing.Size(8, 285)
        Me.PaComoFa.TabIndex = 158
        Me.PaComoFa.Visible = False
        '
        'LbEsteRo
        '
        Me.LbEsteRo.AutoSize = True
        Me.LbEsteRo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbEsteRo.ForeColor = System.Drawing.Color.Blue
        Me.LbEsteRo.Location = New System.Drawing.Point(457, 12)
        Me.LbEsteRo.Name = "LbEsteRo"
        Me.LbEsteRo.Size = New System.Drawing.Size(245, 15)
        Me.LbEsteRo.TabIndex = 120
        Me.LbEsteRo.Text = "Este roteiro está no arquivo LEIA_ME"
        '
        'LbSeOPro
        '
        Me.LbSeOPro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbSeOPro.Location = New System.Drawing.Point(3, 215)
        Me.LbSeOPro.Name = "LbSeOPro"
        Me.LbSeOPro.Size = New System.Drawing.Size(776, 40)
        Me.LbSeOPro.TabIndex = 119
        Me.LbSeOPro.Text = resources.GetString("LbSeOPro.Text")
        '
        'btnFechaP
        '
        Me.btnFechaP.Image = My.Resources.Resources.W95MBX01
        Me.btnFechaP.Location = New System.Drawing.Point(750, 10)
        Me.btnFechaP.Name = "btnFechaP"
        Me.btnFechaP.Size = New System.Drawing.Size(26, 20)
        Me.btnFechaP.TabIndex = 118
        Me.btnFechaP.UseVisualStyleBackColor = True
        '
        'lbExplicativo3
        '
        Me.lbExplicativo3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbExplicativo3.Location = New System.Drawing.Point(3, 96)
        Me.lbExplicativo3.Name = "lbExplicativo3"
        Me.lbExplicativo3.Size = New System.Drawing.Size(776, 108)
        Me.lbExplicativo3.TabIndex = 92
        Me.lbExplicativo3.Text = resources.GetString("lbExplicativo3.Text")
        '
        'lbComoFa
        '
        Me.lbComoFa.AutoSize = True
        Me.lbComoFa.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbComoFa.Location = New System.Drawing.Point(3, 78)
        Me.lbComoFa.Name = "lbComoFa"
        Me.lbComoFa.Size = New System.Drawing.Size(706, 15)
        Me.lbComoFa.TabIndex = 91
        Me.lbComoFa.Text = "Como fazer para criar o arquivo de texto (extensão .txt) a partir de um arquivo PD" & _
            "F  -  Siga o seguinte roteiro:"
        '
        'lbOQueE
        '
        Me.lbOQueE.AutoSize = True
        Me.lbOQueE.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbOQueE.Location = New System.Drawing.Point(3, 24)
        Me.lbOQueE.Name = "lbOQueE"
        Me.lbOQueE.Size = New System.Drawing.Size(131, 15)
        Me.lbOQueE.TabIndex = 90
        Me.lbOQueE.Text = "O que é necessário"
        '
        'lbExplicativo2
        '
        Me.lbExplicativo2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbExplicativo2.Location = New System.Drawing.Point(3, 42)
        Me.lbExplicativo2.Name = "lbExplicativo2"
        Me.lbExplicativo2.Size = New System.Drawing.Size(776, 28)
        Me.lbExplicativo2.TabIndex = 76
        Me.lbExplicativo2.Text = resources.GetString("lbExplicativo2.Text")
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Chocolate
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.LbNtViol)
        Me.Panel4.Controls.Add(Me.LbPosicao)
        Me.Panel4.Controls.Add(Me.btnEsq)
        Me.Panel4.Controls.Add(Me.btnDir)
        Me.Panel4.Controls.Add(Me.LbPisca)
        Me.Panel4.Controls.Add(Me.CBoxNNot)
        Me.Panel4.Controls.Add(Me.btnDeletar)
        Me.Panel4.Controls.Add(Me.btnAlterar)
        Me.Panel4.Controls.Add(Me.lbNotasSalvas)
        Me.Panel4.Location = New System.Drawing.Point(12, 508)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(800, 50)
        Me.Panel4.TabIndex = 157
        '
        'LbNtViol
        '
        Me.LbNtViol.AutoSize = True
        Me.LbNtViol.BackColor = System.Drawing.Color.Black
        Me.LbNtViol.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbNtViol.ForeColor = System.Drawing.SystemColors.Window
        Me.LbNtViol.Location = New System.Drawing.Point(448, 0)
        Me.LbNtViol.Name = "LbNtViol"
        Me.LbNtViol.Size = New System.Drawing.Size(73, 12)
        Me.LbNtViol.TabIndex = 213
        Me.LbNtViol.Text = "Nota Inválida"
        Me.LbNtViol.Visible = False
        '
        'LbPosicao
        '
        Me.LbPosicao.BackColor = System.Drawing.Color.White
        Me.LbPosicao.Location = New System.Drawing.Point(317, 13)
        Me.LbPosicao.Name = "LbPosicao"
        Me.LbPosicao.Size = New System.Drawing.Size(84, 16)
        Me.LbPosicao.TabIndex = 0
        Me.LbPosicao.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnEsq
        '
        Me.btnEsq.Image = My.Resources.Resources.ARW06UP
        Me.btnEsq.Location = New System.Drawing.Point(285, 4)
        Me.btnEsq.Name = "btnEsq"
        Me.btnEsq.Size = New System.Drawing.Size(30, 35)
        Me.btnEsq.TabIndex = 1
        Me.btnEsq.UseVisualStyleBackColor = True
        '
        'btnDir
        '
        Me.btnDir.Image = My.Resources.Resources.ARW06DN
        Me.btnDir.Location = New System.Drawing.Point(403, 4)
        Me.btnDir.Name = "btnDir"
        Me.btnDir.Size = New System.Drawing.Size(30, 35)
        Me.btnDir.TabIndex = 2
        Me.btnDir.UseVisualStyleBackColor = True
        '
        'LbPisca
        '
        Me.LbPisca.AutoSize = True
        Me.LbPisca.Location = New System.Drawing.Point(440, 33)
        Me.LbPisca.Name = "LbPisca"
        Me.LbPisca.Size = New System.Drawing.Size(128, 13)
        Me.LbPisca.TabIndex = 58
        Me.LbPisca.Text = "Esta nota está no arquivo"
        Me.LbPisca.Visible = False
        '
        'CBoxNNot
        '
        Me.CBoxNNot.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBoxNNot.FormattingEnabled = True
        Me.CBoxNNot.Location = New System.Drawing.Point(449, 10)
        Me.CBoxNNot.MaxDropDownItems = 35
        Me.CBoxNNot.Name = "CBoxNNot"
        Me.CBoxNNot.Size = New System.Drawing.Size(114, 24)
        Me.CBoxNNot.TabIndex = 3
        '
        'btnDeletar
        '
        Me.btnDeletar.Enabled = False
        Me.btnDeletar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDeletar.Location = New System.Drawing.Point(670, 11)
        Me.btnDeletar.Name = "btnDeletar"
        Me.btnDeletar.Size = New System.Drawing.Size(78, 24)
        Me.btnDeletar.TabIndex = 5
        Me.btnDeletar.Text = "Deletar"
        Me.btnDeletar.UseVisualStyleBackColor = True
        '
        'btnAlterar
        '
        Me.btnAlterar.Enabled = False
        Me.btnAlterar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAlterar.Location = New System.Drawing.Point(578, 11)
        Me.btnAlterar.Name = "btnAlterar"
        Me.btnAlterar.Size = New System.Drawing.Size(78, 24)
        Me.btnAlterar.TabIndex = 4
        Me.btnAlterar.Text = "Alterar"
        Me.btnAlterar.UseVisualStyleBackColor = True
        '
        'lbNotasSalvas
        '
        Me.lbNotasSalvas.AutoSize = True
        Me.lbNotasSalvas.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbNotasSalvas.ForeColor = System.Drawing.SystemColors.Window
        Me.lbNotasSalvas.Location = New System.Drawing.Point(6, 11)
        Me.lbNotasSalvas.Name = "lbNotasSalvas"
        Me.lbNotasSalvas.Size = New System.Drawing.Size(269, 20)
        Me.lbNotasSalvas.TabIndex = 57
        Me.lbNotasSalvas.Text = "Acessar as notas de corretagem"
        '
        'btnRelacao
        '
        Me.btnRelacao.BackColor = System.Drawing.Color.Yellow
        Me.btnRelacao.Image = My.Resources.Resources.NOTE08
        Me.btnRelacao.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRelacao.Location = New System.Drawing.Point(872, 222)
        Me.btnRelacao.Name = "btnRelacao"
        Me.btnRelacao.Size = New System.Drawing.Size(100, 23)
        Me.btnRelacao.TabIndex = 214
        Me.btnRelacao.Text = "     Operações"
        Me.btnRelacao.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.PowderBlue
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.DGV)
        Me.Panel2.Controls.Add(Me.LbEAqui)
        Me.Panel2.Controls.Add(Me.btnClique)
        Me.Panel2.Controls.Add(Me.LbExemplo)
        Me.Panel2.Controls.Add(Me.btnProcurarArquivo)
        Me.Panel2.Controls.Add(Me.TBoxArquivo)
        Me.Panel2.Controls.Add(Me.ProgressBar1)
        Me.Panel2.Controls.Add(Me.LbEndereco)
        Me.Panel2.Controls.Add(Me.btnFiltrarDados)
        Me.Panel2.Controls.Add(Me.lbExplicativo1)
        Me.Panel2.Controls.Add(Me.btnEsquema)
        Me.Panel2.Location = New System.Drawing.Point(12, 560)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(800, 140)
        Me.Panel2.TabIndex = 158
        '
        'DGV
        '
        Me.DGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV.Location = New System.Drawing.Point(21, 94)
        Me.DGV.Name = "DGV"
        Me.DGV.Size = New System.Drawing.Size(16, 22)
        Me.DGV.TabIndex = 103
        Me.DGV.TabStop = False
        Me.DGV.Visible = False
        '
        'LbEAqui
        '
        Me.LbEAqui.AutoSize = True
        Me.LbEAqui.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbEAqui.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LbEAqui.Location = New System.Drawing.Point(4, 4)
        Me.LbEAqui.Name = "LbEAqui"
        Me.LbEAqui.Size = New System.Drawing.Size(184, 20)
        Me.LbEAqui.TabIndex = 96
        Me.LbEAqui.Text = "Se preferir não digitar"
        '
        'btnClique
        '
        Me.btnClique.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClique.Image = My.Resources.Resources.MSGBOX04
        Me.btnClique.Location = New System.Drawing.Point(450, 68)
        Me.btnClique.Name = "btnClique"
        Me.btnClique.Size = New System.Drawing.Size(26, 24)
        Me.btnClique.TabIndex = 44
        Me.btnClique.TabStop = False
        Me.btnClique.UseVisualStyleBackColor = True
        '
        'LbExemplo
        '
        Me.LbExemplo.AutoSize = True
        Me.LbExemplo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbExemplo.Location = New System.Drawing.Point(58, 116)
        Me.LbExemplo.Name = "LbExemplo"
        Me.LbExemplo.Size = New System.Drawing.Size(348, 13)
        Me.LbExemplo.TabIndex = 89
        Me.LbExemplo.Text = "Exemplo:    C:\ TaltaZo \ NOME investidor \ ANO \ NotasDeJunho.txt"
        '
        'btnProcurarArquivo
        '
        Me.btnProcurarArquivo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnProcurarArquivo.Location = New System.Drawing.Point(490, 94)
        Me.btnProcurarArquivo.Name = "btnProcurarArquivo"
        Me.btnProcurarArquivo.Size = New System.Drawing.Size(140, 24)
        Me.btnProcurarArquivo.TabIndex = 3
        Me.btnProcurarArquivo.Text = "Procurar arquivo"
        Me.btnProcurarArquivo.UseVisualStyleBackColor = True
        '
        'TBoxArquivo
        '
        Me.TBoxArquivo.BackColor = System.Drawing.SystemColors.ControlLight
        Me.TBoxArquivo.Location = New System.Drawing.Point(61, 94)
        Me.TBoxArquivo.Name = "TBoxArquivo"
        Me.TBoxArquivo.Size = New System.Drawing.Size(415, 20)
        Me.TBoxArquivo.TabIndex = 1
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(545, 76)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(208, 6)
        Me.ProgressBar1.TabIndex = 75
        Me.ProgressBar1.Visible = False
        '
        'LbEndereco
        '
        Me.LbEndereco.AutoSize = True
        Me.LbEndereco.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbEndereco.Location = New System.Drawing.Point(5, 24)
        Me.LbEndereco.Name = "LbEndereco"
        Me.LbEndereco.Size = New System.Drawing.Size(442, 15)
        Me.LbEndereco.TabIndex = 57
        Me.LbEndereco.Text = "Os dados podem ser filtrados diretamente das notas de corretagens"
        '
        'btnFiltrarDados
        '
        Me.btnFiltrarDados.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFiltrarDados.Location = New System.Drawing.Point(640, 94)
        Me.btnFiltrarDados.Name = "btnFiltrarDados"
        Me.btnFiltrarDados.Size = New System.Drawing.Size(114, 24)
        Me.btnFiltrarDados.TabIndex = 2
        Me.btnFiltrarDados.Text = "Filtrar dados"
        Me.btnFiltrarDados.UseVisualStyleBackColor = True
        '
        'lbExplicativo1
        '
        Me.lbExplicativo1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbExplicativo1.Location = New System.Drawing.Point(5, 43)
        Me.lbExplicativo1.Name = "lbExplicativo1"
        Me.lbExplicativo1.Size = New System.Drawing.Size(673, 39)
        Me.lbExplicativo1.TabIndex = 28
        Me.lbExplicativo1.Text = resources.GetString("lbExplicativo1.Text")
        '
        'btnEsquema
        '
        Me.btnEsquema.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEsquema.Location = New System.Drawing.Point(582, 4)
        Me.btnEsquema.Name = "btnEsquema"
        Me.btnEsquema.Size = New System.Drawing.Size(205, 24)
        Me.btnEsquema.TabIndex = 104
        Me.btnEsquema.Text = "O Esquema está errando ?"
        Me.btnEsquema.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.LightYellow
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.btnImpos)
        Me.Panel1.Controls.Add(Me.BoxISS)
        Me.Panel1.Controls.Add(Me.BoxIRRF2)
        Me.Panel1.Controls.Add(Me.lbCliAlt)
        Me.Panel1.Controls.Add(Me.btnProvi)
        Me.Panel1.Controls.Add(Me.LbDica2)
        Me.Panel1.Controls.Add(Me.LbD)
        Me.Panel1.Controls.Add(Me.lbVermelho)
        Me.Panel1.Controls.Add(Me.PanelOpen)
        Me.Panel1.Controls.Add(Me.btnAssistente)
        Me.Panel1.Controls.Add(Me.LbExplica1)
        Me.Panel1.Controls.Add(Me.TBControle)
        Me.Panel1.Controls.Add(Me.LbContr)
        Me.Panel1.Controls.Add(Me.LbVrNeg)
        Me.Panel1.Controls.Add(Me.LbTotDesp)
        Me.Panel1.Controls.Add(Me.btnVerde)
        Me.Panel1.Controls.Add(Me.LbControle)
        Me.Panel1.Controls.Add(Me.LbTaxaRegistro)
        Me.Panel1.Controls.Add(Me.LbTaxaOper)
        Me.Panel1.Controls.Add(Me.LbIRRFDay)
        Me.Panel1.Controls.Add(Me.LbIRRF)
        Me.Panel1.Controls.Add(Me.LbTotalLiqNt)
        Me.Panel1.Controls.Add(Me.LbTaxasBMF)
        Me.Panel1.Controls.Add(Me.LbVrNegocios)
        Me.Panel1.Controls.Add(Me.LbTotalDesp)
        Me.Panel1.Controls.Add(Me.LbISS)
        Me.Panel1.Controls.Add(Me.LbOutrosCus)
        Me.Panel1.Controls.Add(Me.LbAjusDay)
        Me.Panel1.Controls.Add(Me.LbAjusPos)
        Me.Panel1.Controls.Add(Me.CBVrLiqNota)
        Me.Panel1.Controls.Add(Me.TBVrLiqNota)
        Me.Panel1.Controls.Add(Me.TBTotalDes)
        Me.Panel1.Controls.Add(Me.TBAjusteDay)
        Me.Panel1.Controls.Add(Me.TBAjustePos)
        Me.Panel1.Controls.Add(Me.TBISS)
        Me.Panel1.Controls.Add(Me.TBOutrosCu)
        Me.Panel1.Controls.Add(Me.TBTaxaEmo)
        Me.Panel1.Controls.Add(Me.TBTaxaReg)
        Me.Panel1.Controls.Add(Me.TBTaxaOpe)
        Me.Panel1.Controls.Add(Me.TBIRRFDay)
        Me.Panel1.Controls.Add(Me.TBIRRF)
        Me.Panel1.Controls.Add(Me.TBVrNegoc)
        Me.Panel1.Controls.Add(Me.LbAviso1)
        Me.Panel1.Controls.Add(Me.LbAviso2)
        Me.Panel1.Controls.Add(Me.btnSalvarNota)
        Me.Panel1.Controls.Add(Me.btnLimpar)
        Me.Panel1.Controls.Add(Me.TBAno)
        Me.Panel1.Controls.Add(Me.LbDtPreg)
        Me.Panel1.Controls.Add(Me.LbNuNota)
        Me.Panel1.Controls.Add(Me.btnApagarOper)
        Me.Panel1.Controls.Add(Me.TBoxTaxa)
        Me.Panel1.Controls.Add(Me.LbNumOP)
        Me.Panel1.Controls.Add(Me.TBoxNN)
        Me.Panel1.Controls.Add(Me.LbTaxa)
        Me.Panel1.Controls.Add(Me.LbFolhas)
        Me.Panel1.Controls.Add(Me.TBoxPreco)
        Me.Panel1.Controls.Add(Me.TBoxNFo)
        Me.Panel1.Controls.Add(Me.LbDayTr)
        Me.Panel1.Controls.Add(Me.TBDia)
        Me.Panel1.Controls.Add(Me.labItem)
        Me.Panel1.Controls.Add(Me.CBoxVencimento)
        Me.Panel1.Controls.Add(Me.TBMes)
        Me.Panel1.Controls.Add(Me.LbPrazo)
        Me.Panel1.Controls.Add(Me.LbDtdma)
        Me.Panel1.Controls.Add(Me.CBoxMercadoria)
        Me.Panel1.Controls.Add(Me.lbOperacoes)
        Me.Panel1.Controls.Add(Me.CBoxDTr)
        Me.Panel1.Controls.Add(Me.btnAdicionar)
        Me.Panel1.Controls.Add(Me.labCV)
        Me.Panel1.Controls.Add(Me.CBoxDC1)
        Me.Panel1.Controls.Add(Me.labDayT)
        Me.Panel1.Controls.Add(Me.CBoxCV)
        Me.Panel1.Controls.Add(Me.labQuant)
        Me.Panel1.Controls.Add(Me.TBoxQuant)
        Me.Panel1.Controls.Add(Me.labValorOp)
        Me.Panel1.Controls.Add(Me.TBoxOpAju)
        Me.Panel1.Controls.Add(Me.labDC)
        Me.Panel1.Controls.Add(Me.DGVFut)
        Me.Panel1.Controls.Add(Me.LbParaAl)
        Me.Panel1.Controls.Add(Me.CBLimparCampos)
        Me.Panel1.Controls.Add(Me.btnDica)
        Me.Panel1.Controls.Add(Me.LbAjuPos)
        Me.Panel1.Controls.Add(Me.LbAjuDay)
        Me.Panel1.Controls.Add(Me.btnAlt)
        Me.Panel1.Controls.Add(Me.LbDifer)
        Me.Panel1.Controls.Add(Me.BoxIRRF1)
        Me.Panel1.Controls.Add(Me.TBTotCustos)
        Me.Panel1.Controls.Add(Me.LbCustosNota)
        Me.Panel1.Controls.Add(Me.btnCustos)
        Me.Panel1.Controls.Add(Me.LbVendOp)
        Me.Panel1.Controls.Add(Me.TBVendOp)
        Me.Panel1.Controls.Add(Me.LbCompOp)
        Me.Panel1.Controls.Add(Me.TBCompOp)
        Me.Panel1.Controls.Add(Me.btnOpcao)
        Me.Panel1.Controls.Add(Me.LbLP)
        Me.Panel1.Controls.Add(Me.TBoxLP)
        Me.Panel1.Controls.Add(Me.btnLP)
        Me.Panel1.Controls.Add(Me.LbCoInse)
        Me.Panel1.Controls.Add(Me.CBCoInse)
        Me.Panel1.Controls.Add(Me.btCoInse)
        Me.Panel1.Controls.Add(Me.btnsufixar)
        Me.Panel1.Location = New System.Drawing.Point(12, 2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(800, 505)
        Me.Panel1.TabIndex = 156
        '
        'btnImpos
        '
        Me.btnImpos.Image = My.Resources.Resources.MSGBOX04
        Me.btnImpos.Location = New System.Drawing.Point(175, 472)
        Me.btnImpos.Name = "btnImpos"
        Me.btnImpos.Size = New System.Drawing.Size(26, 24)
        Me.btnImpos.TabIndex = 286
        Me.btnImpos.TabStop = False
        Me.btnImpos.UseVisualStyleBackColor = True
        '
        'BoxISS
        '
        Me.BoxISS.AutoSize = True
        Me.BoxISS.ForeColor = System.Drawing.Color.DarkBlue
        Me.BoxISS.Location = New System.Drawing.Point(160, 404)
        Me.BoxISS.Name = "BoxISS"
        Me.BoxISS.Size = New System.Drawing.Size(29, 17)
        Me.BoxISS.TabIndex = 285
        Me.BoxISS.Text = "-"
        Me.BoxISS.UseVisualStyleBackColor = True
        '
        'BoxIRRF2
        '
        Me.BoxIRRF2.AutoSize = True
        Me.BoxIRRF2.ForeColor = System.Drawing.Color.DarkBlue
        Me.BoxIRRF2.Location = New System.Drawing.Point(160, 366)
        Me.BoxIRRF2.Name = "BoxIRRF2"
        Me.BoxIRRF2.Size = New System.Drawing.Size(32, 17)
        Me.BoxIRRF2.TabIndex = 284
        Me.BoxIRRF2.Text = "+"
        Me.BoxIRRF2.UseVisualStyleBackColor = True
        '
        'lbCliAlt
        '
        Me.lbCliAlt.AutoSize = True
        Me.lbCliAlt.BackColor = System.Drawing.Color.Red
        Me.lbCliAlt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbCliAlt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCliAlt.ForeColor = System.Drawing.Color.White
        Me.lbCliAlt.Location = New System.Drawing.Point(394, 488)
        Me.lbCliAlt.Name = "lbCliAlt"
        Me.lbCliAlt.Size = New System.Drawing.Size(398, 15)
        Me.lbCliAlt.TabIndex = 270
        Me.lbCliAlt.Text = "Clique em  ""Alterar"",  pois mudou o nome em ""Adequar Itens/Ativos"""
        Me.lbCliAlt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbCliAlt.Visible = False
        '
        'btnProvi
        '
        Me.btnProvi.Image = My.Resources.Resources.MSGBOX04
        Me.btnProvi.Location = New System.Drawing.Point(512, 15)
        Me.btnProvi.Name = "btnProvi"
        Me.btnProvi.Size = New System.Drawing.Size(26, 24)
        Me.btnProvi.TabIndex = 283
        Me.btnProvi.TabStop = False
        Me.btnProvi.UseVisualStyleBackColor = True
        Me.btnProvi.Visible = False
        '
        'LbDica2
        '
        Me.LbDica2.BackColor = System.Drawing.Color.Aqua
        Me.LbDica2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbDica2.Location = New System.Drawing.Point(244, 120)
        Me.LbDica2.Name = "LbDica2"
        Me.LbDica2.Padding = New System.Windows.Forms.Padding(10, 5, 5, 5)
        Me.LbDica2.Size = New System.Drawing.Size(424, 170)
        Me.LbDica2.TabIndex = 241
        Me.LbDica2.Text = resources.GetString("LbDica2.Text")
        Me.LbDica2.Visible = False
        '
        'LbD
        '
        Me.LbD.BackColor = System.Drawing.Color.Aqua
        Me.LbD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbD.Location = New System.Drawing.Point(240, 114)
        Me.LbD.Name = "LbD"
        Me.LbD.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.LbD.Size = New System.Drawing.Size(420, 130)
        Me.LbD.TabIndex = 205
        Me.LbD.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LbD.Visible = False
        '
        'lbVermelho
        '
        Me.lbVermelho.BackColor = System.Drawing.Color.Red
        Me.lbVermelho.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbVermelho.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbVermelho.ForeColor = System.Drawing.Color.White
        Me.lbVermelho.Location = New System.Drawing.Point(31, 152)
        Me.lbVermelho.Name = "lbVermelho"
        Me.lbVermelho.Size = New System.Drawing.Size(564, 120)
        Me.lbVermelho.TabIndex = 228
        Me.lbVermelho.Text = resources.GetString("lbVermelho.Text")
        Me.lbVermelho.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbVermelho.Visible = False
        '
        'PanelOpen
        '
        Me.PanelOpen.BackColor = System.Drawing.Color.Orange
        Me.PanelOpen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelOpen.Controls.Add(Me.LbParaQ)
        Me.PanelOpen.Controls.Add(Me.btnParaQ)
        Me.PanelOpen.Controls.Add(Me.lbMerca)
        Me.PanelOpen.Controls.Add(Me.btnTermos)
        Me.PanelOpen.Controls.Add(Me.btnAcoes)
        Me.PanelOpen.Controls.Add(Me.btnOpcoes)
        Me.PanelOpen.Controls.Add(Me.btn3)
        Me.PanelOpen.Controls.Add(Me.btn2)
        Me.PanelOpen.Controls.Add(Me.btn1)
        Me.PanelOpen.Controls.Add(Me.btnFechaT)
        Me.PanelOpen.Controls.Add(Me.Lb1)
        Me.PanelOpen.Controls.Add(Me.DGVOpen)
        Me.PanelOpen.Controls.Add(Me.btnRegistros)
        Me.PanelOpen.Controls.Add(Me.btnFuturo)
        Me.PanelOpen.Controls.Add(Me.LbAviso)
        Me.PanelOpen.Location = New System.Drawing.Point(267, 54)
        Me.PanelOpen.Name = "PanelOpen"
        Me.PanelOpen.Size = New System.Drawing.Size(454, 324)
        Me.PanelOpen.TabIndex = 161
        Me.PanelOpen.Visible = False
        '
        'LbParaQ
        '
        Me.LbParaQ.BackColor = System.Drawing.Color.Aqua
        Me.LbParaQ.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbParaQ.Location = New System.Drawing.Point(2, 77)
        Me.LbParaQ.Name = "LbParaQ"
        Me.LbParaQ.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.LbParaQ.Size = New System.Drawing.Size(409, 150)
        Me.LbParaQ.TabIndex = 222
        Me.LbParaQ.Text = resources.GetString("LbParaQ.Text")
        Me.LbParaQ.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LbParaQ.Visible = False
        '
        'btnParaQ
        '
        Me.btnParaQ.Image = My.Resources.Resources.MSGBOX04
        Me.btnParaQ.Location = New System.Drawing.Point(50, 1)
        Me.btnParaQ.Name = "btnParaQ"
        Me.btnParaQ.Size = New System.Drawing.Size(26, 24)
        Me.btnParaQ.TabIndex = 167
        Me.btnParaQ.TabStop = False
        Me.btnParaQ.UseVisualStyleBackColor = True
        '
        'lbMerca
        '
        Me.lbMerca.BackColor = System.Drawing.Color.GreenYellow
        Me.lbMerca.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbMerca.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbMerca.Location = New System.Drawing.Point(332, 292)
        Me.lbMerca.Name = "lbMerca"
        Me.lbMerca.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbMerca.Size = New System.Drawing.Size(80, 23)
        Me.lbMerca.TabIndex = 166
        Me.lbMerca.Text = "Registros"
        Me.lbMerca.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbMerca.Visible = False
        '
        'btnTermos
        '
        Me.btnTermos.AutoSize = True
        Me.btnTermos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTermos.Location = New System.Drawing.Point(416, 260)
        Me.btnTermos.Name = "btnTermos"
        Me.btnTermos.Size = New System.Drawing.Size(27, 23)
        Me.btnTermos.TabIndex = 165
        Me.btnTermos.Text = "T"
        Me.btnTermos.UseVisualStyleBackColor = True
        '
        'btnAcoes
        '
        Me.btnAcoes.AutoSize = True
        Me.btnAcoes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAcoes.Location = New System.Drawing.Point(416, 216)
        Me.btnAcoes.Name = "btnAcoes"
        Me.btnAcoes.Size = New System.Drawing.Size(27, 23)
        Me.btnAcoes.TabIndex = 163
        Me.btnAcoes.Text = "A"
        Me.btnAcoes.UseVisualStyleBackColor = True
        '
        'btnOpcoes
        '
        Me.btnOpcoes.AutoSize = True
        Me.btnOpcoes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOpcoes.Location = New System.Drawing.Point(416, 238)
        Me.btnOpcoes.Name = "btnOpcoes"
        Me.btnOpcoes.Size = New System.Drawing.Size(27, 23)
        Me.btnOpcoes.TabIndex = 164
        Me.btnOpcoes.Text = "O"
        Me.btnOpcoes.UseVisualStyleBackColor = True
        '
        'btn3
        '
        Me.btn3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn3.Location = New System.Drawing.Point(222, 45)
        Me.btn3.Name = "btn3"
        Me.btn3.Size = New System.Drawing.Size(102, 23)
        Me.btn3.TabIndex = 119
        Me.btn3.UseVisualStyleBackColor = True
        '
        'btn2
        '
        Me.btn2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn2.Location = New System.Drawing.Point(114, 45)
        Me.btn2.Name = "btn2"
        Me.btn2.Size = New System.Drawing.Size(102, 23)
        Me.btn2.TabIndex = 118
        Me.btn2.Text = "Vendeu"
        Me.btn2.UseVisualStyleBackColor = True
        '
        'btn1
        '
        Me.btn1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn1.Location = New System.Drawing.Point(6, 45)
        Me.btn1.Name = "btn1"
        Me.btn1.Size = New System.Drawing.Size(102, 23)
        Me.btn1.TabIndex = 117
        Me.btn1.Text = "Comprou"
        Me.btn1.UseVisualStyleBackColor = True
        '
        'btnFechaT
        '
        Me.btnFechaT.Image = My.Resources.Resources.W95MBX01
        Me.btnFechaT.Location = New System.Drawing.Point(417, 3)
        Me.btnFechaT.Name = "btnFechaT"
        Me.btnFechaT.Size = New System.Drawing.Size(26, 20)
        Me.btnFechaT.TabIndex = 116
        Me.btnFechaT.UseVisualStyleBackColor = True
        '
        'Lb1
        '
        Me.Lb1.AutoSize = True
        Me.Lb1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb1.Location = New System.Drawing.Point(3, 26)
        Me.Lb1.Name = "Lb1"
        Me.Lb1.Size = New System.Drawing.Size(58, 13)
        Me.Lb1.TabIndex = 1
        Me.Lb1.Text = "FUTURO"
        '
        'DGVOpen
        '
        Me.DGVOpen.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVOpen.Location = New System.Drawing.Point(6, 73)
        Me.DGVOpen.Name = "DGVOpen"
        Me.DGVOpen.ReadOnly = True
        Me.DGVOpen.Size = New System.Drawing.Size(404, 243)
        Me.DGVOpen.TabIndex = 0
        '
        'btnRegistros
        '
        Me.btnRegistros.AutoSize = True
        Me.btnRegistros.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRegistros.Location = New System.Drawing.Point(416, 92)
        Me.btnRegistros.Name = "btnRegistros"
        Me.btnRegistros.Size = New System.Drawing.Size(33, 23)
        Me.btnRegistros.TabIndex = 38
        Me.btnRegistros.Text = "Re"
        Me.btnRegistros.UseVisualStyleBackColor = True
        '
        'btnFuturo
        '
        Me.btnFuturo.AutoSize = True
        Me.btnFuturo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFuturo.Location = New System.Drawing.Point(416, 292)
        Me.btnFuturo.Name = "btnFuturo"
        Me.btnFuturo.Size = New System.Drawing.Size(27, 23)
        Me.btnFuturo.TabIndex = 37
        Me.btnFuturo.Text = "F"
        Me.btnFuturo.UseVisualStyleBackColor = True
        '
        'LbAviso
        '
        Me.LbAviso.BackColor = System.Drawing.Color.Red
        Me.LbAviso.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbAviso.ForeColor = System.Drawing.SystemColors.Window
        Me.LbAviso.Location = New System.Drawing.Point(144, 0)
        Me.LbAviso.Name = "LbAviso"
        Me.LbAviso.Size = New System.Drawing.Size(168, 20)
        Me.LbAviso.TabIndex = 162
        Me.LbAviso.Text = "Assistente"
        Me.LbAviso.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnAssistente
        '
        Me.btnAssistente.BackColor = System.Drawing.Color.Yellow
        Me.btnAssistente.Image = My.Resources.Resources.POINT06
        Me.btnAssistente.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAssistente.Location = New System.Drawing.Point(350, 2)
        Me.btnAssistente.Name = "btnAssistente"
        Me.btnAssistente.Size = New System.Drawing.Size(100, 23)
        Me.btnAssistente.TabIndex = 213
        Me.btnAssistente.Text = "     Assistente"
        Me.btnAssistente.UseVisualStyleBackColor = False
        '
        'LbExplica1
        '
        Me.LbExplica1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbExplica1.ForeColor = System.Drawing.Color.DarkSlateBlue
        Me.LbExplica1.Location = New System.Drawing.Point(596, 462)
        Me.LbExplica1.Name = "LbExplica1"
        Me.LbExplica1.Size = New System.Drawing.Size(161, 24)
        Me.LbExplica1.TabIndex = 212
        Me.LbExplica1.Text = "<==  É o valor que foi lançado" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "        na sua conta bancária."
        '
        'TBControle
        '
        Me.TBControle.BackColor = System.Drawing.SystemColors.Window
        Me.TBControle.Enabled = False
        Me.TBControle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBControle.ForeColor = System.Drawing.Color.DarkBlue
        Me.TBControle.Location = New System.Drawing.Point(327, 462)
        Me.TBControle.Name = "TBControle"
        Me.TBControle.Size = New System.Drawing.Size(90, 20)
        Me.TBControle.TabIndex = 211
        Me.TBControle.TabStop = False
        Me.TBControle.Text = "0,00"
        Me.TBControle.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LbContr
        '
        Me.LbContr.BackColor = System.Drawing.SystemColors.Window
        Me.LbContr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbContr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbContr.ForeColor = System.Drawing.Color.DarkBlue
        Me.LbContr.Location = New System.Drawing.Point(418, 462)
        Me.LbContr.Name = "LbContr"
        Me.LbContr.Size = New System.Drawing.Size(17, 20)
        Me.LbContr.TabIndex = 210
        Me.LbContr.Text = "C"
        Me.LbContr.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbVrNeg
        '
        Me.LbVrNeg.BackColor = System.Drawing.Color.LawnGreen
        Me.LbVrNeg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbVrNeg.Location = New System.Drawing.Point(548, 343)
        Me.LbVrNeg.Name = "LbVrNeg"
        Me.LbVrNeg.Size = New System.Drawing.Size(17, 20)
        Me.LbVrNeg.TabIndex = 209
        Me.LbVrNeg.Text = "C"
        Me.LbVrNeg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbTotDesp
        '
        Me.LbTotDesp.BackColor = System.Drawing.SystemColors.Window
        Me.LbTotDesp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbTotDesp.Location = New System.Drawing.Point(549, 419)
        Me.LbTotDesp.Name = "LbTotDesp"
        Me.LbTotDesp.Size = New System.Drawing.Size(17, 20)
        Me.LbTotDesp.TabIndex = 207
        Me.LbTotDesp.Text = "D"
        Me.LbTotDesp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnVerde
        '
        Me.btnVerde.Image = My.Resources.Resources.MSGBOX04
        Me.btnVerde.Location = New System.Drawing.Point(580, 341)
        Me.btnVerde.Name = "btnVerde"
        Me.btnVerde.Size = New System.Drawing.Size(26, 24)
        Me.btnVerde.TabIndex = 206
        Me.btnVerde.TabStop = False
        Me.btnVerde.UseVisualStyleBackColor = True
        '
        'LbControle
        '
        Me.LbControle.AutoSize = True
        Me.LbControle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbControle.ForeColor = System.Drawing.Color.DarkBlue
        Me.LbControle.Location = New System.Drawing.Point(313, 448)
        Me.LbControle.Name = "LbControle"
        Me.LbControle.Size = New System.Drawing.Size(142, 13)
        Me.LbControle.TabIndex = 204
        Me.LbControle.Text = "Controle do fechamento"
        '
        'LbTaxaRegistro
        '
        Me.LbTaxaRegistro.AutoSize = True
        Me.LbTaxaRegistro.Location = New System.Drawing.Point(335, 367)
        Me.LbTaxaRegistro.Name = "LbTaxaRegistro"
        Me.LbTaxaRegistro.Size = New System.Drawing.Size(87, 13)
        Me.LbTaxaRegistro.TabIndex = 201
        Me.LbTaxaRegistro.Text = "Taxa regis BMeF"
        '
        'LbTaxaOper
        '
        Me.LbTaxaOper.AutoSize = True
        Me.LbTaxaOper.Location = New System.Drawing.Point(205, 367)
        Me.LbTaxaOper.Name = "LbTaxaOper"
        Me.LbTaxaOper.Size = New System.Drawing.Size(89, 13)
        Me.LbTaxaOper.TabIndex = 200
        Me.LbTaxaOper.Text = "Taxa operacional"
        '
        'LbIRRFDay
        '
        Me.LbIRRFDay.AutoSize = True
        Me.LbIRRFDay.Location = New System.Drawing.Point(104, 367)
        Me.LbIRRFDay.Name = "LbIRRFDay"
        Me.LbIRRFDay.Size = New System.Drawing.Size(54, 13)
        Me.LbIRRFDay.TabIndex = 199
        Me.LbIRRFDay.Text = "IRRF Day"
        '
        'LbIRRF
        '
        Me.LbIRRF.AutoSize = True
        Me.LbIRRF.Location = New System.Drawing.Point(5, 367)
        Me.LbIRRF.Name = "LbIRRF"
        Me.LbIRRF.Size = New System.Drawing.Size(32, 13)
        Me.LbIRRF.TabIndex = 198
        Me.LbIRRF.Text = "IRRF"
        '
        'LbTotalLiqNt
        '
        Me.LbTotalLiqNt.AutoSize = True
        Me.LbTotalLiqNt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbTotalLiqNt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LbTotalLiqNt.Location = New System.Drawing.Point(459, 448)
        Me.LbTotalLiqNt.Name = "LbTotalLiqNt"
        Me.LbTotalLiqNt.Size = New System.Drawing.Size(126, 13)
        Me.LbTotalLiqNt.TabIndex = 193
        Me.LbTotalLiqNt.Text = "Total líquido da nota"
        '
        'LbTaxasBMF
        '
        Me.LbTaxasBMF.AutoSize = True
        Me.LbTaxasBMF.Location = New System.Drawing.Point(459, 367)
        Me.LbTaxasBMF.Name = "LbTaxasBMF"
        Me.LbTaxasBMF.Size = New System.Drawing.Size(96, 13)
        Me.LbTaxasBMF.TabIndex = 192
        Me.LbTaxasBMF.Text = "Tx BMeF (emol + f)"
        '
        'LbVrNegocios
        '
        Me.LbVrNegocios.AutoSize = True
        Me.LbVrNegocios.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LbVrNegocios.Location = New System.Drawing.Point(458, 329)
        Me.LbVrNegocios.Name = "LbVrNegocios"
        Me.LbVrNegocios.Size = New System.Drawing.Size(99, 13)
        Me.LbVrNegocios.TabIndex = 191
        Me.LbVrNegocios.Text = "Valor dos Negócios"
        '
        'LbTotalDesp
        '
        Me.LbTotalDesp.AutoSize = True
        Me.LbTotalDesp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LbTotalDesp.Location = New System.Drawing.Point(459, 405)
        Me.LbTotalDesp.Name = "LbTotalDesp"
        Me.LbTotalDesp.Size = New System.Drawing.Size(101, 13)
        Me.LbTotalDesp.TabIndex = 190
        Me.LbTotalDesp.Text = "Total das Despesas"
        '
        'LbISS
        '
        Me.LbISS.AutoSize = True
        Me.LbISS.Location = New System.Drawing.Point(104, 405)
        Me.LbISS.Name = "LbISS"
        Me.LbISS.Size = New System.Drawing.Size(24, 13)
        Me.LbISS.TabIndex = 189
        Me.LbISS.Text = "ISS"
        '
        'LbOutrosCus
        '
        Me.LbOutrosCus.AutoSize = True
        Me.LbOutrosCus.Location = New System.Drawing.Point(5, 406)
        Me.LbOutrosCus.Name = "LbOutrosCus"
        Me.LbOutrosCus.Size = New System.Drawing.Size(82, 13)
        Me.LbOutrosCus.TabIndex = 188
        Me.LbOutrosCus.Text = "+ Outros Custos"
        '
        'LbAjusDay
        '
        Me.LbAjusDay.AutoSize = True
        Me.LbAjusDay.Location = New System.Drawing.Point(334, 405)
        Me.LbAjusDay.Name = "LbAjusDay"
        Me.LbAjusDay.Size = New System.Drawing.Size(86, 13)
        Me.LbAjusDay.TabIndex = 187
        Me.LbAjusDay.Text = "Ajuste DayTrade"
        '
        'LbAjusPos
        '
        Me.LbAjusPos.AutoSize = True
        Me.LbAjusPos.Location = New System.Drawing.Point(204, 405)
        Me.LbAjusPos.Name = "LbAjusPos"
        Me.LbAjusPos.Size = New System.Drawing.Size(77, 13)
        Me.LbAjusPos.TabIndex = 186
        Me.LbAjusPos.Text = "Ajuste Posição"
        '
        'CBVrLiqNota
        '
        Me.CBVrLiqNota.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBVrLiqNota.FormattingEnabled = True
        Me.CBVrLiqNota.Items.AddRange(New Object() {"D", "C"})
        Me.CBVrLiqNota.Location = New System.Drawing.Point(551, 461)
        Me.CBVrLiqNota.Name = "CBVrLiqNota"
        Me.CBVrLiqNota.Size = New System.Drawing.Size(39, 21)
        Me.CBVrLiqNota.TabIndex = 262
        '
        'TBVrLiqNota
        '
        Me.TBVrLiqNota.Location = New System.Drawing.Point(462, 462)
        Me.TBVrLiqNota.Name = "TBVrLiqNota"
        Me.TBVrLiqNota.Size = New System.Drawing.Size(86, 20)
        Me.TBVrLiqNota.TabIndex = 261
        Me.TBVrLiqNota.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TBTotalDes
        '
        Me.TBTotalDes.BackColor = System.Drawing.SystemColors.Window
        Me.TBTotalDes.Enabled = False
        Me.TBTotalDes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBTotalDes.Location = New System.Drawing.Point(462, 419)
        Me.TBTotalDes.Name = "TBTotalDes"
        Me.TBTotalDes.Size = New System.Drawing.Size(86, 20)
        Me.TBTotalDes.TabIndex = 178
        Me.TBTotalDes.TabStop = False
        Me.TBTotalDes.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TBAjusteDay
        '
        Me.TBAjusteDay.BackColor = System.Drawing.Color.LawnGreen
        Me.TBAjusteDay.Enabled = False
        Me.TBAjusteDay.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBAjusteDay.Location = New System.Drawing.Point(336, 419)
        Me.TBAjusteDay.Name = "TBAjusteDay"
        Me.TBAjusteDay.Size = New System.Drawing.Size(80, 20)
        Me.TBAjusteDay.TabIndex = 20
        Me.TBAjusteDay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TBAjustePos
        '
        Me.TBAjustePos.BackColor = System.Drawing.Color.LawnGreen
        Me.TBAjustePos.Enabled = False
        Me.TBAjustePos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBAjustePos.Location = New System.Drawing.Point(207, 419)
        Me.TBAjustePos.Name = "TBAjustePos"
        Me.TBAjustePos.Size = New System.Drawing.Size(80, 20)
        Me.TBAjustePos.TabIndex = 18
        Me.TBAjustePos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TBISS
        '
        Me.TBISS.Location = New System.Drawing.Point(107, 419)
        Me.TBISS.Name = "TBISS"
        Me.TBISS.Size = New System.Drawing.Size(80, 20)
        Me.TBISS.TabIndex = 260
        Me.TBISS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TBOutrosCu
        '
        Me.TBOutrosCu.Location = New System.Drawing.Point(8, 420)
        Me.TBOutrosCu.Name = "TBOutrosCu"
        Me.TBOutrosCu.Size = New System.Drawing.Size(80, 20)
        Me.TBOutrosCu.TabIndex = 257
        Me.TBOutrosCu.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TBTaxaEmo
        '
        Me.TBTaxaEmo.Location = New System.Drawing.Point(462, 381)
        Me.TBTaxaEmo.Name = "TBTaxaEmo"
        Me.TBTaxaEmo.Size = New System.Drawing.Size(86, 20)
        Me.TBTaxaEmo.TabIndex = 259
        Me.TBTaxaEmo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TBTaxaReg
        '
        Me.TBTaxaReg.Location = New System.Drawing.Point(337, 381)
        Me.TBTaxaReg.Name = "TBTaxaReg"
        Me.TBTaxaReg.Size = New System.Drawing.Size(80, 20)
        Me.TBTaxaReg.TabIndex = 258
        Me.TBTaxaReg.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TBTaxaOpe
        '
        Me.TBTaxaOpe.BackColor = System.Drawing.Color.LawnGreen
        Me.TBTaxaOpe.Enabled = False
        Me.TBTaxaOpe.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBTaxaOpe.Location = New System.Drawing.Point(208, 381)
        Me.TBTaxaOpe.Name = "TBTaxaOpe"
        Me.TBTaxaOpe.Size = New System.Drawing.Size(80, 20)
        Me.TBTaxaOpe.TabIndex = 19
        Me.TBTaxaOpe.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TBIRRFDay
        '
        Me.TBIRRFDay.Location = New System.Drawing.Point(107, 381)
        Me.TBIRRFDay.Name = "TBIRRFDay"
        Me.TBIRRFDay.Size = New System.Drawing.Size(80, 20)
        Me.TBIRRFDay.TabIndex = 256
        Me.TBIRRFDay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TBIRRF
        '
        Me.TBIRRF.Location = New System.Drawing.Point(8, 381)
        Me.TBIRRF.Name = "TBIRRF"
        Me.TBIRRF.Size = New System.Drawing.Size(80, 20)
        Me.TBIRRF.TabIndex = 255
        Me.TBIRRF.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TBVrNegoc
        '
        Me.TBVrNegoc.BackColor = System.Drawing.Color.LawnGreen
        Me.TBVrNegoc.Enabled = False
        Me.TBVrNegoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBVrNegoc.Location = New System.Drawing.Point(461, 343)
        Me.TBVrNegoc.Name = "TBVrNegoc"
        Me.TBVrNegoc.Size = New System.Drawing.Size(86, 20)
        Me.TBVrNegoc.TabIndex = 168
        Me.TBVrNegoc.TabStop = False
        Me.TBVrNegoc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnSalvarNota
        '
        Me.btnSalvarNota.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSalvarNota.Location = New System.Drawing.Point(671, 369)
        Me.btnSalvarNota.Name = "btnSalvarNota"
        Me.btnSalvarNota.Size = New System.Drawing.Size(116, 48)
        Me.btnSalvarNota.TabIndex = 264
        Me.btnSalvarNota.Text = "Salvar esta nota"
        Me.btnSalvarNota.UseVisualStyleBackColor = True
        '
        'btnLimpar
        '
        Me.btnLimpar.Location = New System.Drawing.Point(671, 329)
        Me.btnLimpar.Name = "btnLimpar"
        Me.btnLimpar.Size = New System.Drawing.Size(116, 23)
        Me.btnLimpar.TabIndex = 263
        Me.btnLimpar.Text = "Limpar formulário"
        Me.btnLimpar.UseVisualStyleBackColor = True
        '
        'LbParaAl
        '
        Me.LbParaAl.AutoSize = True
        Me.LbParaAl.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbParaAl.ForeColor = System.Drawing.Color.DarkSlateBlue
        Me.LbParaAl.Location = New System.Drawing.Point(626, 216)
        Me.LbParaAl.Name = "LbParaAl"
        Me.LbParaAl.Size = New System.Drawing.Size(138, 12)
        Me.LbParaAl.TabIndex = 217
        Me.LbParaAl.Text = "Quer ALTERAR operação?"
        Me.LbParaAl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CBLimparCampos
        '
        Me.CBLimparCampos.AutoSize = True
        Me.CBLimparCampos.Location = New System.Drawing.Point(628, 78)
        Me.CBLimparCampos.Name = "CBLimparCampos"
        Me.CBLimparCampos.Size = New System.Drawing.Size(111, 17)
        Me.CBLimparCampos.TabIndex = 252
        Me.CBLimparCampos.Text = "Limpar os campos"
        Me.CBLimparCampos.UseVisualStyleBackColor = True
        '
        'btnDica
        '
        Me.btnDica.Image = My.Resources.Resources.MSGBOX04
        Me.btnDica.Location = New System.Drawing.Point(738, 72)
        Me.btnDica.Name = "btnDica"
        Me.btnDica.Size = New System.Drawing.Size(26, 24)
        Me.btnDica.TabIndex = 253
        Me.btnDica.TabStop = False
        Me.btnDica.UseVisualStyleBackColor = True
        '
        'LbAjuPos
        '
        Me.LbAjuPos.BackColor = System.Drawing.Color.LawnGreen
        Me.LbAjuPos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbAjuPos.Location = New System.Drawing.Point(288, 419)
        Me.LbAjuPos.Name = "LbAjuPos"
        Me.LbAjuPos.Size = New System.Drawing.Size(17, 20)
        Me.LbAjuPos.TabIndex = 255
        Me.LbAjuPos.Text = "C"
        Me.LbAjuPos.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbAjuDay
        '
        Me.LbAjuDay.BackColor = System.Drawing.Color.LawnGreen
        Me.LbAjuDay.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbAjuDay.Location = New System.Drawing.Point(417, 419)
        Me.LbAjuDay.Name = "LbAjuDay"
        Me.LbAjuDay.Size = New System.Drawing.Size(17, 20)
        Me.LbAjuDay.TabIndex = 256
        Me.LbAjuDay.Text = "C"
        Me.LbAjuDay.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnAlt
        '
        Me.btnAlt.Image = My.Resources.Resources.MSGBOX04
        Me.btnAlt.Location = New System.Drawing.Point(766, 209)
        Me.btnAlt.Name = "btnAlt"
        Me.btnAlt.Size = New System.Drawing.Size(26, 24)
        Me.btnAlt.TabIndex = 265
        Me.btnAlt.TabStop = False
        Me.btnAlt.UseVisualStyleBackColor = True
        '
        'LbDifer
        '
        Me.LbDifer.AutoSize = True
        Me.LbDifer.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbDifer.ForeColor = System.Drawing.Color.DarkBlue
        Me.LbDifer.Location = New System.Drawing.Point(325, 484)
        Me.LbDifer.Name = "LbDifer"
        Me.LbDifer.Size = New System.Drawing.Size(58, 12)
        Me.LbDifer.TabIndex = 259
        Me.LbDifer.Text = "Diferença:"
        '
        'BoxIRRF1
        '
        Me.BoxIRRF1.AutoSize = True
        Me.BoxIRRF1.ForeColor = System.Drawing.Color.DarkBlue
        Me.BoxIRRF1.Location = New System.Drawing.Point(58, 366)
        Me.BoxIRRF1.Name = "BoxIRRF1"
        Me.BoxIRRF1.Size = New System.Drawing.Size(32, 17)
        Me.BoxIRRF1.TabIndex = 266
        Me.BoxIRRF1.Text = "+"
        Me.BoxIRRF1.UseVisualStyleBackColor = True
        '
        'TBTotCustos
        '
        Me.TBTotCustos.Enabled = False
        Me.TBTotCustos.Location = New System.Drawing.Point(8, 472)
        Me.TBTotCustos.Name = "TBTotCustos"
        Me.TBTotCustos.Size = New System.Drawing.Size(80, 20)
        Me.TBTotCustos.TabIndex = 267
        Me.TBTotCustos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LbCustosNota
        '
        Me.LbCustosNota.AutoSize = True
        Me.LbCustosNota.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbCustosNota.Location = New System.Drawing.Point(5, 459)
        Me.LbCustosNota.Name = "LbCustosNota"
        Me.LbCustosNota.Size = New System.Drawing.Size(134, 12)
        Me.LbCustosNota.TabIndex = 268
        Me.LbCustosNota.Text = "Custos p/ Rateio exceto IRRFs"
        '
        'btnCustos
        '
        Me.btnCustos.Image = My.Resources.Resources.MSGBOX04
        Me.btnCustos.Location = New System.Drawing.Point(94, 472)
        Me.btnCustos.Name = "btnCustos"
        Me.btnCustos.Size = New System.Drawing.Size(26, 24)
        Me.btnCustos.TabIndex = 269
        Me.btnCustos.TabStop = False
        Me.btnCustos.UseVisualStyleBackColor = True
        '
        'LbVendOp
        '
        Me.LbVendOp.AutoSize = True
        Me.LbVendOp.Location = New System.Drawing.Point(204, 329)
        Me.LbVendOp.Name = "LbVendOp"
        Me.LbVendOp.Size = New System.Drawing.Size(76, 13)
        Me.LbVendOp.TabIndex = 273
        Me.LbVendOp.Text = "Venda opções"
        '
        'TBVendOp
        '
        Me.TBVendOp.BackColor = System.Drawing.Color.LawnGreen
        Me.TBVendOp.Enabled = False
        Me.TBVendOp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBVendOp.Location = New System.Drawing.Point(207, 343)
        Me.TBVendOp.Name = "TBVendOp"
        Me.TBVendOp.Size = New System.Drawing.Size(80, 20)
        Me.TBVendOp.TabIndex = 272
        Me.TBVendOp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LbCompOp
        '
        Me.LbCompOp.AutoSize = True
        Me.LbCompOp.Location = New System.Drawing.Point(333, 329)
        Me.LbCompOp.Name = "LbCompOp"
        Me.LbCompOp.Size = New System.Drawing.Size(81, 13)
        Me.LbCompOp.TabIndex = 271
        Me.LbCompOp.Text = "Compra opções"
        '
        'TBCompOp
        '
        Me.TBCompOp.BackColor = System.Drawing.Color.LawnGreen
        Me.TBCompOp.Enabled = False
        Me.TBCompOp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBCompOp.Location = New System.Drawing.Point(336, 343)
        Me.TBCompOp.Name = "TBCompOp"
        Me.TBCompOp.Size = New System.Drawing.Size(80, 20)
        Me.TBCompOp.TabIndex = 270
        Me.TBCompOp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnOpcao
        '
        Me.btnOpcao.Image = My.Resources.Resources.MSGBOX04
        Me.btnOpcao.Location = New System.Drawing.Point(175, 339)
        Me.btnOpcao.Name = "btnOpcao"
        Me.btnOpcao.Size = New System.Drawing.Size(26, 24)
        Me.btnOpcao.TabIndex = 274
        Me.btnOpcao.TabStop = False
        Me.btnOpcao.UseVisualStyleBackColor = True
        '
        'LbLP
        '
        Me.LbLP.AutoSize = True
        Me.LbLP.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbLP.Location = New System.Drawing.Point(5, 329)
        Me.LbLP.Name = "LbLP"
        Me.LbLP.Size = New System.Drawing.Size(116, 12)
        Me.LbLP.TabIndex = 275
        Me.LbLP.Text = "L/P DayTrade (informativo)"
        '
        'TBoxLP
        '
        Me.TBoxLP.BackColor = System.Drawing.Color.Aquamarine
        Me.TBoxLP.Location = New System.Drawing.Point(8, 343)
        Me.TBoxLP.Name = "TBoxLP"
        Me.TBoxLP.Size = New System.Drawing.Size(80, 20)
        Me.TBoxLP.TabIndex = 276
        Me.TBoxLP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnLP
        '
        Me.btnLP.Image = My.Resources.Resources.MSGBOX04
        Me.btnLP.Location = New System.Drawing.Point(94, 339)
        Me.btnLP.Name = "btnLP"
        Me.btnLP.Size = New System.Drawing.Size(26, 24)
        Me.btnLP.TabIndex = 277
        Me.btnLP.TabStop = False
        Me.btnLP.UseVisualStyleBackColor = True
        '
        'LbCoInse
        '
        Me.LbCoInse.AutoSize = True
        Me.LbCoInse.ForeColor = System.Drawing.Color.Blue
        Me.LbCoInse.Location = New System.Drawing.Point(5, 46)
        Me.LbCoInse.Name = "LbCoInse"
        Me.LbCoInse.Size = New System.Drawing.Size(160, 13)
        Me.LbCoInse.TabIndex = 278
        Me.LbCoInse.Text = "Corretora p/ inserir M. FUTURO:"
        '
        'CBCoInse
        '
        Me.CBCoInse.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.CBCoInse.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CBCoInse.BackColor = System.Drawing.SystemColors.Window
        Me.CBCoInse.ForeColor = System.Drawing.Color.Blue
        Me.CBCoInse.FormattingEnabled = True
        Me.CBCoInse.Location = New System.Drawing.Point(165, 44)
        Me.CBCoInse.MaxDropDownItems = 40
        Me.CBCoInse.Name = "CBCoInse"
        Me.CBCoInse.Size = New System.Drawing.Size(82, 21)
        Me.CBCoInse.TabIndex = 279
        '
        'btCoInse
        '
        Me.btCoInse.Image = My.Resources.Resources.MSGBOX04
        Me.btCoInse.Location = New System.Drawing.Point(254, 41)
        Me.btCoInse.Name = "btCoInse"
        Me.btCoInse.Size = New System.Drawing.Size(26, 24)
        Me.btCoInse.TabIndex = 280
        Me.btCoInse.TabStop = False
        Me.btCoInse.UseVisualStyleBackColor = True
        '
        'btnsufixar
        '
        Me.btnsufixar.Font = New System.Drawing.Font("Verdana", 5.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnsufixar.ForeColor = System.Drawing.Color.Blue
        Me.btnsufixar.Location = New System.Drawing.Point(8, 60)
        Me.btnsufixar.Name = "btnsufixar"
        Me.btnsufixar.Size = New System.Drawing.Size(116, 16)
        Me.btnsufixar.TabIndex = 281
        Me.btnsufixar.Text = "SUFIXAR  MERCADORIAS"
        Me.btnsufixar.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnsufixar.UseVisualStyleBackColor = True
        '
        'btnBOV
        '
        Me.btnBOV.BackColor = System.Drawing.Color.Yellow
        Me.btnBOV.Image = CType(resources.GetObject("btnBOV.Image"), System.Drawing.Image)
        Me.btnBOV.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBOV.Location = New System.Drawing.Point(912, 308)
        Me.btnBOV.Name = "btnBOV"
        Me.btnBOV.Size = New System.Drawing.Size(60, 23)
        Me.btnBOV.TabIndex = 220
        Me.btnBOV.Text = "       BOV"
        Me.btnBOV.UseVisualStyleBackColor = False
        '
        'btnItemAtivo
        '
        Me.btnItemAtivo.BackColor = System.Drawing.Color.Yellow
        Me.btnItemAtivo.Image = CType(resources.GetObject("btnItemAtivo.Image"), System.Drawing.Image)
        Me.btnItemAtivo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnItemAtivo.Location = New System.Drawing.Point(825, 136)
        Me.btnItemAtivo.Name = "btnItemAtivo"
        Me.btnItemAtivo.Size = New System.Drawing.Size(147, 23)
        Me.btnItemAtivo.TabIndex = 36
        Me.btnItemAtivo.Text = "      Adequar  Itens/Ativos"
        Me.btnItemAtivo.UseVisualStyleBackColor = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'btnApura
        '
        Me.btnApura.BackColor = System.Drawing.Color.Yellow
        Me.btnApura.Image = My.Resources.Resources.NOTE04
        Me.btnApura.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnApura.Location = New System.Drawing.Point(872, 265)
        Me.btnApura.Name = "btnApura"
        Me.btnApura.Size = New System.Drawing.Size(100, 23)
        Me.btnApura.TabIndex = 223
        Me.btnApura.Text = "     Carteira"
        Me.btnApura.UseVisualStyleBackColor = False
        '
        'btnVerLinha
        '
        Me.btnVerLinha.Location = New System.Drawing.Point(867, 590)
        Me.btnVerLinha.Name = "btnVerLinha"
        Me.btnVerLinha.Size = New System.Drawing.Size(105, 47)
        Me.btnVerLinha.TabIndex = 224
        Me.btnVerLinha.Text = "VER LINHAS do Arquivo de Texto"
        Me.btnVerLinha.UseVisualStyleBackColor = True
        '
        'PaLinhas
        '
        Me.PaLinhas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PaLinhas.Controls.Add(Me.ProgressBar2)
        Me.PaLinhas.Controls.Add(Me.LBLinha)
        Me.PaLinhas.Controls.Add(Me.lbTitul2)
        Me.PaLinhas.Controls.Add(Me.LbEsq)
        Me.PaLinhas.Controls.Add(Me.LbExpli2)
        Me.PaLinhas.Controls.Add(Me.LbTotalL)
        Me.PaLinhas.Controls.Add(Me.LbCont)
        Me.PaLinhas.Controls.Add(Me.LbProcu1)
        Me.PaLinhas.Controls.Add(Me.btnVoltar)
        Me.PaLinhas.Controls.Add(Me.btnSave)
        Me.PaLinhas.Controls.Add(Me.LbProcur)
        Me.PaLinhas.Controls.Add(Me.btnGrava)
        Me.PaLinhas.Controls.Add(Me.dgvC)
        Me.PaLinhas.Controls.Add(Me.LbExpli1)
        Me.PaLinhas.Controls.Add(Me.LbTitulo)
        Me.PaLinhas.Controls.Add(Me.btnLocal)
        Me.PaLinhas.Controls.Add(Me.TBPalavra)
        Me.PaLinhas.Controls.Add(Me.LbOConte)
        Me.PaLinhas.Controls.Add(Me.LbNumero)
        Me.PaLinhas.Controls.Add(Me.btnFecPa)
        Me.PaLinhas.Location = New System.Drawing.Point(3, 2)
        Me.PaLinhas.Name = "PaLinhas"
        Me.PaLinhas.Size = New System.Drawing.Size(980, 8)
        Me.PaLinhas.TabIndex = 225
        Me.PaLinhas.Visible = False
        '
        'ProgressBar2
        '
        Me.ProgressBar2.Location = New System.Drawing.Point(327, 14)
        Me.ProgressBar2.Name = "ProgressBar2"
        Me.ProgressBar2.Size = New System.Drawing.Size(140, 13)
        Me.ProgressBar2.TabIndex = 149
        '
        'LBLinha
        '
        Me.LBLinha.FormattingEnabled = True
        Me.LBLinha.Location = New System.Drawing.Point(9, 33)
        Me.LBLinha.Name = "LBLinha"
        Me.LBLinha.Size = New System.Drawing.Size(960, 420)
        Me.LBLinha.TabIndex = 118
        '
        'lbTitul2
        '
        Me.lbTitul2.AutoSize = True
        Me.lbTitul2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbTitul2.ForeColor = System.Drawing.Color.DarkBlue
        Me.lbTitul2.Location = New System.Drawing.Point(244, 470)
        Me.lbTitul2.Name = "lbTitul2"
        Me.lbTitul2.Size = New System.Drawing.Size(316, 20)
        Me.lbTitul2.TabIndex = 148
        Me.lbTitul2.Text = "-  selecione os campos com os valores"
        '
        'LbEsq
        '
        Me.LbEsq.AutoSize = True
        Me.LbEsq.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbEsq.Location = New System.Drawing.Point(746, 469)
        Me.LbEsq.Name = "LbEsq"
        Me.LbEsq.Size = New System.Drawing.Size(13, 13)
        Me.LbEsq.TabIndex = 147
        Me.LbEsq.Text = "1"
        Me.LbEsq.Visible = False
        '
        'LbExpli2
        '
        Me.LbExpli2.AutoSize = True
        Me.LbExpli2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbExpli2.ForeColor = System.Drawing.Color.DarkBlue
        Me.LbExpli2.Location = New System.Drawing.Point(6, 544)
        Me.LbExpli2.Name = "LbExpli2"
        Me.LbExpli2.Size = New System.Drawing.Size(583, 15)
        Me.LbExpli2.TabIndex = 146
        Me.LbExpli2.Text = "Use o botão ""Localizar Palavra"", acima, para verificar se o dado procurado realmen" & _
            "te existe neste arquivo."
        '
        'LbTotalL
        '
        Me.LbTotalL.AutoSize = True
        Me.LbTotalL.Location = New System.Drawing.Point(501, 14)
        Me.LbTotalL.Name = "LbTotalL"
        Me.LbTotalL.Size = New System.Drawing.Size(76, 13)
        Me.LbTotalL.TabIndex = 143
        Me.LbTotalL.Text = "Total de linhas"
        '
        'LbCont
        '
        Me.LbCont.Enabled = False
        Me.LbCont.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbCont.Location = New System.Drawing.Point(591, 10)
        Me.LbCont.Name = "LbCont"
        Me.LbCont.Size = New System.Drawing.Size(50, 20)
        Me.LbCont.TabIndex = 140
        Me.LbCont.Text = "000"
        Me.LbCont.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbProcu1
        '
        Me.LbProcu1.AutoSize = True
        Me.LbProcu1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbProcu1.ForeColor = System.Drawing.Color.YellowGreen
        Me.LbProcu1.Location = New System.Drawing.Point(5, 504)
        Me.LbProcu1.Name = "LbProcu1"
        Me.LbProcu1.Size = New System.Drawing.Size(106, 20)
        Me.LbProcu1.TabIndex = 139
        Me.LbProcu1.Text = "Procurando:"
        '
        'btnVoltar
        '
        Me.btnVoltar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVoltar.ForeColor = System.Drawing.Color.DarkBlue
        Me.btnVoltar.Location = New System.Drawing.Point(660, 466)
        Me.btnVoltar.Name = "btnVoltar"
        Me.btnVoltar.Size = New System.Drawing.Size(75, 24)
        Me.btnVoltar.TabIndex = 138
        Me.btnVoltar.Text = "Voltar"
        Me.btnVoltar.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Enabled = False
        Me.btnSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.ForeColor = System.Drawing.Color.DarkBlue
        Me.btnSave.Location = New System.Drawing.Point(814, 499)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(154, 24)
        Me.btnSave.TabIndex = 137
        Me.btnSave.Text = "Salvar Esquema"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'LbProcur
        '
        Me.LbProcur.AutoSize = True
        Me.LbProcur.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbProcur.ForeColor = System.Drawing.Color.YellowGreen
        Me.LbProcur.Location = New System.Drawing.Point(114, 504)
        Me.LbProcur.Name = "LbProcur"
        Me.LbProcur.Size = New System.Drawing.Size(125, 20)
        Me.LbProcur.TabIndex = 136
        Me.LbProcur.Text = "Número da Nota"
        '
        'btnGrava
        '
        Me.btnGrava.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGrava.ForeColor = System.Drawing.Color.DarkBlue
        Me.btnGrava.Location = New System.Drawing.Point(778, 466)
        Me.btnGrava.Name = "btnGrava"
        Me.btnGrava.Size = New System.Drawing.Size(190, 24)
        Me.btnGrava.TabIndex = 135
        Me.btnGrava.Text = "Marcar Posição do Dado"
        Me.btnGrava.UseVisualStyleBackColor = True
        '
        'dgvC
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvC.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvC.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvC.Location = New System.Drawing.Point(9, 564)
        Me.dgvC.Name = "dgvC"
        Me.dgvC.RowHeadersWidth = 15
        Me.dgvC.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
        Me.dgvC.Size = New System.Drawing.Size(960, 60)
        Me.dgvC.TabIndex = 134
        '
        'LbExpli1
        '
        Me.LbExpli1.AutoSize = True
        Me.LbExpli1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbExpli1.ForeColor = System.Drawing.Color.DarkBlue
        Me.LbExpli1.Location = New System.Drawing.Point(6, 528)
        Me.LbExpli1.Name = "LbExpli1"
        Me.LbExpli1.Size = New System.Drawing.Size(921, 15)
        Me.LbExpli1.TabIndex = 133
        Me.LbExpli1.Text = "Se necessário mude a linha selecionada, após clique no CAMPO onde está o dado proc" & _
            "urado, e depois em ""Marcar Posição do Dado"".   Para refazer clique em ""Voltar""."
        '
        'LbTitulo
        '
        Me.LbTitulo.AutoSize = True
        Me.LbTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbTitulo.ForeColor = System.Drawing.Color.DarkBlue
        Me.LbTitulo.Location = New System.Drawing.Point(3, 466)
        Me.LbTitulo.Name = "LbTitulo"
        Me.LbTitulo.Size = New System.Drawing.Size(234, 25)
        Me.LbTitulo.TabIndex = 132
        Me.LbTitulo.Text = "Criando um esquema"
        '
        'btnLocal
        '
        Me.btnLocal.Location = New System.Drawing.Point(794, 5)
        Me.btnLocal.Name = "btnLocal"
        Me.btnLocal.Size = New System.Drawing.Size(119, 23)
        Me.btnLocal.TabIndex = 130
        Me.btnLocal.Text = "Localizar Palavra"
        Me.btnLocal.UseVisualStyleBackColor = True
        '
        'TBPalavra
        '
        Me.TBPalavra.Location = New System.Drawing.Point(675, 7)
        Me.TBPalavra.Name = "TBPalavra"
        Me.TBPalavra.Size = New System.Drawing.Size(112, 20)
        Me.TBPalavra.TabIndex = 129
        '
        'LbOConte
        '
        Me.LbOConte.AutoSize = True
        Me.LbOConte.Location = New System.Drawing.Point(140, 14)
        Me.LbOConte.Name = "LbOConte"
        Me.LbOConte.Size = New System.Drawing.Size(148, 13)
        Me.LbOConte.TabIndex = 120
        Me.LbOConte.Text = "Texto adaptado para filtragem"
        '
        'LbNumero
        '
        Me.LbNumero.AutoSize = True
        Me.LbNumero.Location = New System.Drawing.Point(9, 14)
        Me.LbNumero.Name = "LbNumero"
        Me.LbNumero.Size = New System.Drawing.Size(84, 13)
        Me.LbNumero.TabIndex = 119
        Me.LbNumero.Text = "Número da linha"
        '
        'btnFecPa
        '
        Me.btnFecPa.Image = My.Resources.Resources.W95MBX01
        Me.btnFecPa.Location = New System.Drawing.Point(943, 10)
        Me.btnFecPa.Name = "btnFecPa"
        Me.btnFecPa.Size = New System.Drawing.Size(26, 20)
        Me.btnFecPa.TabIndex = 117
        Me.btnFecPa.UseVisualStyleBackColor = True
        '
        'btnFechar
        '
        Me.btnFechar.BackColor = System.Drawing.Color.LemonChiffon
        Me.btnFechar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFechar.Image = My.Resources.Resources.W95MBX01
        Me.btnFechar.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnFechar.Location = New System.Drawing.Point(860, 380)
        Me.btnFechar.Name = "btnFechar"
        Me.btnFechar.Size = New System.Drawing.Size(112, 52)
        Me.btnFechar.TabIndex = 0
        Me.btnFechar.Text = "Voltar"
        Me.btnFechar.UseVisualStyleBackColor = False
        '
        'btAnalis
        '
        Me.btAnalis.BackColor = System.Drawing.Color.Yellow
        Me.btAnalis.Image = My.Resources.Resources.LETRAA
        Me.btAnalis.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btAnalis.Location = New System.Drawing.Point(872, 179)
        Me.btAnalis.Name = "btAnalis"
        Me.btAnalis.Size = New System.Drawing.Size(100, 23)
        Me.btAnalis.TabIndex = 226
        Me.btAnalis.Text = "          Item/Ativo"
        Me.btAnalis.UseVisualStyleBackColor = False
        '
        'lbDica
        '
        Me.lbDica.BackColor = System.Drawing.Color.GreenYellow
        Me.lbDica.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbDica.Location = New System.Drawing.Point(647, 222)
        Me.lbDica.Name = "lbDica"
        Me.lbDica.Size = New System.Drawing.Size(219, 28)
        Me.lbDica.TabIndex = 227
        Me.lbDica.Text = "Analisar por Item/Ativo"
        Me.lbDica.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbDica.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 400
        '
        'F3NCorretagem_2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1004, 702)
        Me.Controls.Add(Me.PaLinhas)
        Me.Controls.Add(Me.PaComoFa)
        Me.Controls.Add(Me.lbDica)
        Me.Controls.Add(Me.btnVerLinha)
        Me.Controls.Add(Me.btnBOV)
        Me.Controls.Add(Me.btnFechar)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.btAnalis)
        Me.Controls.Add(Me.btnApura)
        Me.Controls.Add(Me.btnRelacao)
        Me.Controls.Add(Me.btnItemAtivo)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "F3NCorretagem_2"
        Me.Text = "Dados da nota de corretagem"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.DGVFut, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PaComoFa.ResumeLayout(False)
        Me.PaComoFa.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.PanelOpen.ResumeLayout(False)
        Me.PanelOpen.PerformLayout()
        CType(Me.DGVOpen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PaLinhas.ResumeLayout(False)
        Me.PaLinhas.PerformLayout()
        CType(Me.dgvC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
