Partial Class F3NCorretagem
    Inherits System.Windows.Forms.Form

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F3NCorretagem))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.lbOperacoes = New System.Windows.Forms.Label
        Me.LbNuNota = New System.Windows.Forms.Label
        Me.LbDtPreg = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnProvi = New System.Windows.Forms.Button
        Me.LbDica2 = New System.Windows.Forms.Label
        Me.LbD = New System.Windows.Forms.Label
        Me.lbCliAlt = New System.Windows.Forms.Label
        Me.lbVermelho = New System.Windows.Forms.Label
        Me.PanelOpen = New System.Windows.Forms.Panel
        Me.LbParaQ = New System.Windows.Forms.Label
        Me.btnParaQ = New System.Windows.Forms.Button
        Me.lbMerca = New System.Windows.Forms.Label
        Me.btn4 = New System.Windows.Forms.Button
        Me.btnFuturo = New System.Windows.Forms.Button
        Me.btn3 = New System.Windows.Forms.Button
        Me.btn2 = New System.Windows.Forms.Button
        Me.btn1 = New System.Windows.Forms.Button
        Me.btnFechaT = New System.Windows.Forms.Button
        Me.Lb1 = New System.Windows.Forms.Label
        Me.DGVOpen = New System.Windows.Forms.DataGridView
        Me.LbAviso = New System.Windows.Forms.Label
        Me.btnRegistros = New System.Windows.Forms.Button
        Me.btnTermos = New System.Windows.Forms.Button
        Me.btnAcoes = New System.Windows.Forms.Button
        Me.btnOpcoes = New System.Windows.Forms.Button
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.btnFecha5 = New System.Windows.Forms.Button
        Me.LbAoFina = New System.Windows.Forms.Label
        Me.LbNumNot = New System.Windows.Forms.Label
        Me.LbLiquida = New System.Windows.Forms.Label
        Me.btnMudar = New System.Windows.Forms.Button
        Me.CBoxPossivel = New System.Windows.Forms.ComboBox
        Me.LbRelacao = New System.Windows.Forms.Label
        Me.LbSelecione = New System.Windows.Forms.Label
        Me.btnAssistente = New System.Windows.Forms.Button
        Me.btnAdicionar = New System.Windows.Forms.Button
        Me.LbDsoma = New System.Windows.Forms.Label
        Me.LbControle = New System.Windows.Forms.Label
        Me.LbAviso3 = New System.Windows.Forms.Label
        Me.labItem = New System.Windows.Forms.Label
        Me.LbAviso2 = New System.Windows.Forms.Label
        Me.LbAviso1 = New System.Windows.Forms.Label
        Me.LbPrazo = New System.Windows.Forms.Label
        Me.LbDtdma = New System.Windows.Forms.Label
        Me.TBAno = New System.Windows.Forms.TextBox
        Me.TBMes = New System.Windows.Forms.TextBox
        Me.TBDia = New System.Windows.Forms.TextBox
        Me.btnVerde = New System.Windows.Forms.Button
        Me.btnSEL = New System.Windows.Forms.Button
        Me.LbDiferenca = New System.Windows.Forms.Label
        Me.TBoxTDesp = New System.Windows.Forms.TextBox
        Me.TBcontrole = New System.Windows.Forms.TextBox
        Me.btnSalvarNota = New System.Windows.Forms.Button
        Me.CBoxDC6 = New System.Windows.Forms.ComboBox
        Me.CBoxD7 = New System.Windows.Forms.ComboBox
        Me.CBoxD5 = New System.Windows.Forms.ComboBox
        Me.CBoxD4 = New System.Windows.Forms.ComboBox
        Me.TBoxVrTOp = New System.Windows.Forms.TextBox
        Me.LBVrLiqNota = New System.Windows.Forms.Label
        Me.CBoxDC3 = New System.Windows.Forms.ComboBox
        Me.LbDdespe = New System.Windows.Forms.Label
        Me.LbDcorret = New System.Windows.Forms.Label
        Me.LbDCliq = New System.Windows.Forms.Label
        Me.TBoxNFo = New System.Windows.Forms.TextBox
        Me.LbFolhas = New System.Windows.Forms.Label
        Me.LbLiquidoPara = New System.Windows.Forms.Label
        Me.LbIRRFDayTr = New System.Windows.Forms.Label
        Me.TBoxOutras = New System.Windows.Forms.TextBox
        Me.LbOutros = New System.Windows.Forms.Label
        Me.LbIRRFCom = New System.Windows.Forms.Label
        Me.TBoxISS = New System.Windows.Forms.TextBox
        Me.TBoxCorr = New System.Windows.Forms.TextBox
        Me.LbISS = New System.Windows.Forms.Label
        Me.LbCorretagem = New System.Windows.Forms.Label
        Me.LbToBovespa = New System.Windows.Forms.Label
        Me.LbToCBLC = New System.Windows.Forms.Label
        Me.TBoxBOVE = New System.Windows.Forms.TextBox
        Me.TBoxCBLC = New System.Windows.Forms.TextBox
        Me.DataGridView2 = New System.Windows.Forms.DataGridView
        Me.TBoxIRRFday = New System.Windows.Forms.TextBox
        Me.btnLimpar = New System.Windows.Forms.Button
        Me.LbExplica1 = New System.Windows.Forms.Label
        Me.TBoxIRRFcom = New System.Windows.Forms.TextBox
        Me.LbToDesp = New System.Windows.Forms.Label
        Me.TBoxNN = New System.Windows.Forms.TextBox
        Me.TBoxVLiqNota = New System.Windows.Forms.TextBox
        Me.CBoxDC2 = New System.Windows.Forms.ComboBox
        Me.LbVLiqOp = New System.Windows.Forms.Label
        Me.LbDC1 = New System.Windows.Forms.Label
        Me.labDC = New System.Windows.Forms.Label
        Me.labValorOp = New System.Windows.Forms.Label
        Me.labQuant = New System.Windows.Forms.Label
        Me.labMe = New System.Windows.Forms.Label
        Me.labDayT = New System.Windows.Forms.Label
        Me.labCV = New System.Windows.Forms.Label
        Me.btnApagarOper = New System.Windows.Forms.Button
        Me.LbVrDasOp = New System.Windows.Forms.Label
        Me.TextVLOp = New System.Windows.Forms.TextBox
        Me.LbNumOP = New System.Windows.Forms.Label
        Me.LbParaAl = New System.Windows.Forms.Label
        Me.btnDica = New System.Windows.Forms.Button
        Me.TBoxDC = New System.Windows.Forms.TextBox
        Me.TB_OpAju = New System.Windows.Forms.TextBox
        Me.TB_Quant = New System.Windows.Forms.TextBox
        Me.CB_Day = New System.Windows.Forms.ComboBox
        Me.CB_ItemAt = New System.Windows.Forms.ComboBox
        Me.CB_Prazo = New System.Windows.Forms.ComboBox
        Me.CB_TipoM = New System.Windows.Forms.ComboBox
        Me.CBox_CV = New System.Windows.Forms.ComboBox
        Me.CBLimparCampos = New System.Windows.Forms.CheckBox
        Me.btnAlt = New System.Windows.Forms.Button
        Me.LbDifer = New System.Windows.Forms.Label
        Me.TBTotCustos = New System.Windows.Forms.TextBox
        Me.LbCustosNota = New System.Windows.Forms.Label
        Me.btnCustos = New System.Windows.Forms.Button
        Me.btnLP = New System.Windows.Forms.Button
        Me.LbLucro = New System.Windows.Forms.Label
        Me.TBoxLP = New System.Windows.Forms.TextBox
        Me.btnCBLC = New System.Windows.Forms.Button
        Me.btnDifer = New System.Windows.Forms.Button
        Me.LbNtViol = New System.Windows.Forms.Label
        Me.lbExplicativo1 = New System.Windows.Forms.Label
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
        Me.btnEsquema = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.PaComoFa = New System.Windows.Forms.Panel
        Me.lbAcesse = New System.Windows.Forms.Label
        Me.lbComoC1 = New System.Windows.Forms.Label
        Me.LbEsteRo = New System.Windows.Forms.Label
        Me.LbSeOPro = New System.Windows.Forms.Label
        Me.btnFechaP = New System.Windows.Forms.Button
        Me.lbTodos = New System.Windows.Forms.Label
        Me.lbComoC2 = New System.Windows.Forms.Label
        Me.lbOQueE = New System.Windows.Forms.Label
        Me.lbOProgr = New System.Windows.Forms.Label
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.LbPosicao = New System.Windows.Forms.Label
        Me.btnEsq = New System.Windows.Forms.Button
        Me.btnDir = New System.Windows.Forms.Button
        Me.LbPisca = New System.Windows.Forms.Label
        Me.CBoxNNot = New System.Windows.Forms.ComboBox
        Me.btnDeletar = New System.Windows.Forms.Button
        Me.btnAlterar = New System.Windows.Forms.Button
        Me.lbNotasSalvas = New System.Windows.Forms.Label
        Me.btnVerLinha = New System.Windows.Forms.Button
        Me.PaLinhas = New System.Windows.Forms.Panel
        Me.ProgressBar2 = New System.Windows.Forms.ProgressBar
        Me.LBLinha = New System.Windows.Forms.ListBox
        Me.lbTitul2 = New System.Windows.Forms.Label
        Me.LbExpli2 = New System.Windows.Forms.Label
        Me.LbEsq = New System.Windows.Forms.Label
        Me.LbTotalL = New System.Windows.Forms.Label
        Me.LbCont = New System.Windows.Forms.Label
        Me.LbProcu1 = New System.Windows.Forms.Label
        Me.btnVoltar = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnLocal = New System.Windows.Forms.Button
        Me.TBPalavra = New System.Windows.Forms.TextBox
        Me.LbProcur = New System.Windows.Forms.Label
        Me.btnGrava = New System.Windows.Forms.Button
        Me.dgvC = New System.Windows.Forms.DataGridView
        Me.LbExpli1 = New System.Windows.Forms.Label
        Me.LbTitulo = New System.Windows.Forms.Label
        Me.LbOConte = New System.Windows.Forms.Label
        Me.LbNumero = New System.Windows.Forms.Label
        Me.btnFecPa = New System.Windows.Forms.Button
        Me.lbDica = New System.Windows.Forms.Label
        Me.btnBMF = New System.Windows.Forms.Button
        Me.btnFechar = New System.Windows.Forms.Button
        Me.btAnalis = New System.Windows.Forms.Button
        Me.btnApura = New System.Windows.Forms.Button
        Me.btnRelacao = New System.Windows.Forms.Button
        Me.btnItemAtivo = New System.Windows.Forms.Button
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Panel1.SuspendLayout()
        Me.PanelOpen.SuspendLayout()
        CType(Me.DGVOpen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel5.SuspendLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PaComoFa.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.PaLinhas.SuspendLayout()
        CType(Me.dgvC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbOperacoes
        '
        Me.lbOperacoes.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbOperacoes.Location = New System.Drawing.Point(4, 2)
        Me.lbOperacoes.Name = "lbOperacoes"
        Me.lbOperacoes.Size = New System.Drawing.Size(184, 40)
        Me.lbOperacoes.TabIndex = 8
        Me.lbOperacoes.Text = "Formulário BOVESPA" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Nota de Corretagem"
        '
        'LbNuNota
        '
        Me.LbNuNota.AutoSize = True
        Me.LbNuNota.Location = New System.Drawing.Point(570, 4)
        Me.LbNuNota.Name = "LbNuNota"
        Me.LbNuNota.Size = New System.Drawing.Size(45, 13)
        Me.LbNuNota.TabIndex = 11
        Me.LbNuNota.Text = "Nº Nota"
        '
        'LbDtPreg
        '
        Me.LbDtPreg.AutoSize = True
        Me.LbDtPreg.Location = New System.Drawing.Point(711, 4)
        Me.LbDtPreg.Name = "LbDtPreg"
        Me.LbDtPreg.Size = New System.Drawing.Size(67, 13)
        Me.LbDtPreg.TabIndex = 12
        Me.LbDtPreg.Text = "Data Pregão"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Khaki
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.btnProvi)
        Me.Panel1.Controls.Add(Me.LbDica2)
        Me.Panel1.Controls.Add(Me.LbD)
        Me.Panel1.Controls.Add(Me.lbCliAlt)
        Me.Panel1.Controls.Add(Me.lbVermelho)
        Me.Panel1.Controls.Add(Me.PanelOpen)
        Me.Panel1.Controls.Add(Me.Panel5)
        Me.Panel1.Controls.Add(Me.btnAssistente)
        Me.Panel1.Controls.Add(Me.btnAdicionar)
        Me.Panel1.Controls.Add(Me.LbDsoma)
        Me.Panel1.Controls.Add(Me.LbControle)
        Me.Panel1.Controls.Add(Me.LbAviso3)
        Me.Panel1.Controls.Add(Me.labItem)
        Me.Panel1.Controls.Add(Me.LbAviso2)
        Me.Panel1.Controls.Add(Me.LbAviso1)
        Me.Panel1.Controls.Add(Me.LbPrazo)
        Me.Panel1.Controls.Add(Me.LbDtdma)
        Me.Panel1.Controls.Add(Me.TBAno)
        Me.Panel1.Controls.Add(Me.TBMes)
        Me.Panel1.Controls.Add(Me.TBDia)
        Me.Panel1.Controls.Add(Me.btnVerde)
        Me.Panel1.Controls.Add(Me.btnSEL)
        Me.Panel1.Controls.Add(Me.LbDiferenca)
        Me.Panel1.Controls.Add(Me.TBoxTDesp)
        Me.Panel1.Controls.Add(Me.TBcontrole)
        Me.Panel1.Controls.Add(Me.btnSalvarNota)
        Me.Panel1.Controls.Add(Me.CBoxDC6)
        Me.Panel1.Controls.Add(Me.CBoxD7)
        Me.Panel1.Controls.Add(Me.CBoxD5)
        Me.Panel1.Controls.Add(Me.CBoxD4)
        Me.Panel1.Controls.Add(Me.TBoxVrTOp)
        Me.Panel1.Controls.Add(Me.LBVrLiqNota)
        Me.Panel1.Controls.Add(Me.CBoxDC3)
        Me.Panel1.Controls.Add(Me.LbDdespe)
        Me.Panel1.Controls.Add(Me.LbDcorret)
        Me.Panel1.Controls.Add(Me.LbDCliq)
        Me.Panel1.Controls.Add(Me.TBoxNFo)
        Me.Panel1.Controls.Add(Me.LbFolhas)
        Me.Panel1.Controls.Add(Me.LbLiquidoPara)
        Me.Panel1.Controls.Add(Me.LbIRRFDayTr)
        Me.Panel1.Controls.Add(Me.TBoxOutras)
        Me.Panel1.Controls.Add(Me.LbOutros)
        Me.Panel1.Controls.Add(Me.LbIRRFCom)
        Me.Panel1.Controls.Add(Me.TBoxISS)
        Me.Panel1.Controls.Add(Me.TBoxCorr)
        Me.Panel1.Controls.Add(Me.LbISS)
        Me.Panel1.Controls.Add(Me.LbCorretagem)
        Me.Panel1.Controls.Add(Me.LbToBovespa)
        Me.Panel1.Controls.Add(Me.LbToCBLC)
        Me.Panel1.Controls.Add(Me.TBoxBOVE)
        Me.Panel1.Controls.Add(Me.TBoxCBLC)
        Me.Panel1.Controls.Add(Me.DataGridView2)
        Me.Panel1.Controls.Add(Me.TBoxIRRFday)
        Me.Panel1.Controls.Add(Me.btnLimpar)
        Me.Panel1.Controls.Add(Me.LbExplica1)
        Me.Panel1.Controls.Add(Me.TBoxIRRFcom)
        Me.Panel1.Controls.Add(Me.LbToDesp)
        Me.Panel1.Controls.Add(Me.TBoxNN)
        Me.Panel1.Controls.Add(Me.TBoxVLiqNota)
        Me.Panel1.Controls.Add(Me.CBoxDC2)
        Me.Panel1.Controls.Add(Me.LbVLiqOp)
        Me.Panel1.Controls.Add(Me.LbNuNota)
        Me.Panel1.Controls.Add(Me.LbDC1)
        Me.Panel1.Controls.Add(Me.LbDtPreg)
        Me.Panel1.Controls.Add(Me.labDC)
        Me.Panel1.Controls.Add(Me.labValorOp)
        Me.Panel1.Controls.Add(Me.labQuant)
        Me.Panel1.Controls.Add(Me.labMe)
        Me.Panel1.Controls.Add(Me.labDayT)
        Me.Panel1.Controls.Add(Me.labCV)
        Me.Panel1.Controls.Add(Me.btnApagarOper)
        Me.Panel1.Controls.Add(Me.LbVrDasOp)
        Me.Panel1.Controls.Add(Me.TextVLOp)
        Me.Panel1.Controls.Add(Me.lbOperacoes)
        Me.Panel1.Controls.Add(Me.LbNumOP)
        Me.Panel1.Controls.Add(Me.LbParaAl)
        Me.Panel1.Controls.Add(Me.btnDica)
        Me.Panel1.Controls.Add(Me.TBoxDC)
        Me.Panel1.Controls.Add(Me.TB_OpAju)
        Me.Panel1.Controls.Add(Me.TB_Quant)
        Me.Panel1.Controls.Add(Me.CB_Day)
        Me.Panel1.Controls.Add(Me.CB_ItemAt)
        Me.Panel1.Controls.Add(Me.CB_Prazo)
        Me.Panel1.Controls.Add(Me.CB_TipoM)
        Me.Panel1.Controls.Add(Me.CBox_CV)
        Me.Panel1.Controls.Add(Me.CBLimparCampos)
        Me.Panel1.Controls.Add(Me.btnAlt)
        Me.Panel1.Controls.Add(Me.LbDifer)
        Me.Panel1.Controls.Add(Me.TBTotCustos)
        Me.Panel1.Controls.Add(Me.LbCustosNota)
        Me.Panel1.Controls.Add(Me.btnCustos)
        Me.Panel1.Controls.Add(Me.btnLP)
        Me.Panel1.Controls.Add(Me.LbLucro)
        Me.Panel1.Controls.Add(Me.TBoxLP)
        Me.Panel1.Controls.Add(Me.btnCBLC)
        Me.Panel1.Controls.Add(Me.btnDifer)
        Me.Panel1.Location = New System.Drawing.Point(12, 2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(800, 505)
        Me.Panel1.TabIndex = 156
        '
        'btnProvi
        '
        Me.btnProvi.Image = My.Resources.Resources.MSGBOX04
        Me.btnProvi.Location = New System.Drawing.Point(512, 15)
        Me.btnProvi.Name = "btnProvi"
        Me.btnProvi.Size = New System.Drawing.Size(26, 24)
        Me.btnProvi.TabIndex = 268
        Me.btnProvi.TabStop = False
        Me.btnProvi.UseVisualStyleBackColor = True
        Me.btnProvi.Visible = False
        '
        'LbDica2
        '
        Me.LbDica2.BackColor = System.Drawing.Color.Aqua
        Me.LbDica2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbDica2.Location = New System.Drawing.Point(323, 118)
        Me.LbDica2.Name = "LbDica2"
        Me.LbDica2.Padding = New System.Windows.Forms.Padding(10, 5, 5, 5)
        Me.LbDica2.Size = New System.Drawing.Size(380, 150)
        Me.LbDica2.TabIndex = 225
        Me.LbDica2.Text = resources.GetString("LbDica2.Text")
        Me.LbDica2.Visible = False
        '
        'LbD
        '
        Me.LbD.BackColor = System.Drawing.Color.Aqua
        Me.LbD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbD.Location = New System.Drawing.Point(8, 344)
        Me.LbD.Name = "LbD"
        Me.LbD.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.LbD.Size = New System.Drawing.Size(340, 120)
        Me.LbD.TabIndex = 124
        Me.LbD.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LbD.Visible = False
        '
        'lbCliAlt
        '
        Me.lbCliAlt.AutoSize = True
        Me.lbCliAlt.BackColor = System.Drawing.Color.Red
        Me.lbCliAlt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbCliAlt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCliAlt.ForeColor = System.Drawing.Color.White
        Me.lbCliAlt.Location = New System.Drawing.Point(399, 487)
        Me.lbCliAlt.Name = "lbCliAlt"
        Me.lbCliAlt.Size = New System.Drawing.Size(394, 15)
        Me.lbCliAlt.TabIndex = 269
        Me.lbCliAlt.Text = "Clique em  ""Alterar"",  pois mudou o nome em ""Adequar tens/Ativos"""
        Me.lbCliAlt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbCliAlt.Visible = False
        '
        'lbVermelho
        '
        Me.lbVermelho.BackColor = System.Drawing.Color.Red
        Me.lbVermelho.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbVermelho.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbVermelho.ForeColor = System.Drawing.Color.White
        Me.lbVermelho.Location = New System.Drawing.Point(28, 159)
        Me.lbVermelho.Name = "lbVermelho"
        Me.lbVermelho.Size = New System.Drawing.Size(564, 120)
        Me.lbVermelho.TabIndex = 222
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
        Me.PanelOpen.Controls.Add(Me.btn4)
        Me.PanelOpen.Controls.Add(Me.btnFuturo)
        Me.PanelOpen.Controls.Add(Me.btn3)
        Me.PanelOpen.Controls.Add(Me.btn2)
        Me.PanelOpen.Controls.Add(Me.btn1)
        Me.PanelOpen.Controls.Add(Me.btnFechaT)
        Me.PanelOpen.Controls.Add(Me.Lb1)
        Me.PanelOpen.Controls.Add(Me.DGVOpen)
        Me.PanelOpen.Controls.Add(Me.LbAviso)
        Me.PanelOpen.Controls.Add(Me.btnRegistros)
        Me.PanelOpen.Controls.Add(Me.btnTermos)
        Me.PanelOpen.Controls.Add(Me.btnAcoes)
        Me.PanelOpen.Controls.Add(Me.btnOpcoes)
        Me.PanelOpen.Location = New System.Drawing.Point(339, 54)
        Me.PanelOpen.Name = "PanelOpen"
        Me.PanelOpen.Size = New System.Drawing.Size(454, 324)
        Me.PanelOpen.TabIndex = 112
        Me.PanelOpen.Visible = False
        '
        'LbParaQ
        '
        Me.LbParaQ.BackColor = System.Drawing.Color.Aqua
        Me.LbParaQ.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbParaQ.Location = New System.Drawing.Point(3, 80)
        Me.LbParaQ.Name = "LbParaQ"
        Me.LbParaQ.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.LbParaQ.Size = New System.Drawing.Size(409, 200)
        Me.LbParaQ.TabIndex = 221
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
        Me.btnParaQ.TabIndex = 127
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
        Me.lbMerca.TabIndex = 126
        Me.lbMerca.Text = "Registros"
        Me.lbMerca.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbMerca.Visible = False
        '
        'btn4
        '
        Me.btn4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn4.Location = New System.Drawing.Point(336, 45)
        Me.btn4.Name = "btn4"
        Me.btn4.Size = New System.Drawing.Size(104, 23)
        Me.btn4.TabIndex = 121
        Me.btn4.Text = "Ficou c/ resto"
        Me.btn4.UseVisualStyleBackColor = True
        '
        'btnFuturo
        '
        Me.btnFuturo.AutoSize = True
        Me.btnFuturo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFuturo.Location = New System.Drawing.Point(416, 292)
        Me.btnFuturo.Name = "btnFuturo"
        Me.btnFuturo.Size = New System.Drawing.Size(27, 23)
        Me.btnFuturo.TabIndex = 120
        Me.btnFuturo.Text = "F"
        Me.btnFuturo.UseVisualStyleBackColor = True
        '
        'btn3
        '
        Me.btn3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn3.Location = New System.Drawing.Point(226, 45)
        Me.btn3.Name = "btn3"
        Me.btn3.Size = New System.Drawing.Size(104, 23)
        Me.btn3.TabIndex = 119
        Me.btn3.Text = "Liquidou Termo"
        Me.btn3.UseVisualStyleBackColor = True
        '
        'btn2
        '
        Me.btn2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn2.Location = New System.Drawing.Point(116, 45)
        Me.btn2.Name = "btn2"
        Me.btn2.Size = New System.Drawing.Size(104, 23)
        Me.btn2.TabIndex = 118
        Me.btn2.Text = "Ficou c/ a ação"
        Me.btn2.UseVisualStyleBackColor = True
        '
        'btn1
        '
        Me.btn1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn1.Location = New System.Drawing.Point(6, 45)
        Me.btn1.Name = "btn1"
        Me.btn1.Size = New System.Drawing.Size(104, 23)
        Me.btn1.TabIndex = 117
        Me.btn1.Text = "Achar a venda"
        Me.btn1.UseVisualStyleBackColor = True
        '
        'btnFechaT
        '
        Me.btnFechaT.Image = My.Resources.Resources.W95MBX01
        Me.btnFechaT.Location = New System.Drawing.Point(415, 3)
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
        Me.Lb1.Size = New System.Drawing.Size(178, 13)
        Me.Lb1.TabIndex = 1
        Me.Lb1.Text = "Não há negociadas a vista"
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
        'LbAviso
        '
        Me.LbAviso.BackColor = System.Drawing.Color.Red
        Me.LbAviso.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbAviso.ForeColor = System.Drawing.SystemColors.Window
        Me.LbAviso.Location = New System.Drawing.Point(144, 0)
        Me.LbAviso.Name = "LbAviso"
        Me.LbAviso.Size = New System.Drawing.Size(168, 20)
        Me.LbAviso.TabIndex = 118
        Me.LbAviso.Text = "Assistente"
        Me.LbAviso.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnRegistros
        '
        Me.btnRegistros.AutoSize = True
        Me.btnRegistros.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRegistros.Location = New System.Drawing.Point(416, 92)
        Me.btnRegistros.Name = "btnRegistros"
        Me.btnRegistros.Size = New System.Drawing.Size(33, 23)
        Me.btnRegistros.TabIndex = 36
        Me.btnRegistros.Text = "Re"
        Me.btnRegistros.UseVisualStyleBackColor = True
        '
        'btnTermos
        '
        Me.btnTermos.AutoSize = True
        Me.btnTermos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTermos.Location = New System.Drawing.Point(416, 260)
        Me.btnTermos.Name = "btnTermos"
        Me.btnTermos.Size = New System.Drawing.Size(27, 23)
        Me.btnTermos.TabIndex = 35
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
        Me.btnAcoes.TabIndex = 33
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
        Me.btnOpcoes.TabIndex = 34
        Me.btnOpcoes.Text = "O"
        Me.btnOpcoes.UseVisualStyleBackColor = True
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.Yellow
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel5.Controls.Add(Me.btnFecha5)
        Me.Panel5.Controls.Add(Me.LbAoFina)
        Me.Panel5.Controls.Add(Me.LbNumNot)
        Me.Panel5.Controls.Add(Me.LbLiquida)
        Me.Panel5.Controls.Add(Me.btnMudar)
        Me.Panel5.Controls.Add(Me.CBoxPossivel)
        Me.Panel5.Controls.Add(Me.LbRelacao)
        Me.Panel5.Controls.Add(Me.LbSelecione)
        Me.Panel5.Location = New System.Drawing.Point(622, 50)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(174, 266)
        Me.Panel5.TabIndex = 129
        Me.Panel5.Visible = False
        '
        'btnFecha5
        '
        Me.btnFecha5.Image = My.Resources.Resources.W95MBX01
        Me.btnFecha5.Location = New System.Drawing.Point(144, 0)
        Me.btnFecha5.Name = "btnFecha5"
        Me.btnFecha5.Size = New System.Drawing.Size(26, 20)
        Me.btnFecha5.TabIndex = 117
        Me.btnFecha5.UseVisualStyleBackColor = True
        '
        'LbAoFina
        '
        Me.LbAoFina.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbAoFina.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LbAoFina.Location = New System.Drawing.Point(25, 214)
        Me.LbAoFina.Margin = New System.Windows.Forms.Padding(0)
        Me.LbAoFina.Name = "LbAoFina"
        Me.LbAoFina.Size = New System.Drawing.Size(120, 40)
        Me.LbAoFina.TabIndex = 8
        Me.LbAoFina.Text = "Ao liquidar o Termo clique ""Alterar"" nota para salvar"
        Me.LbAoFina.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LbNumNot
        '
        Me.LbNumNot.AutoSize = True
        Me.LbNumNot.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbNumNot.Location = New System.Drawing.Point(1, 89)
        Me.LbNumNot.Name = "LbNumNot"
        Me.LbNumNot.Size = New System.Drawing.Size(85, 13)
        Me.LbNumNot.TabIndex = 6
        Me.LbNumNot.Text = "nº da nota -->"
        '
        'LbLiquida
        '
        Me.LbLiquida.AutoSize = True
        Me.LbLiquida.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbLiquida.ForeColor = System.Drawing.Color.Red
        Me.LbLiquida.Location = New System.Drawing.Point(6, 11)
        Me.LbLiquida.Name = "LbLiquida"
        Me.LbLiquida.Size = New System.Drawing.Size(145, 24)
        Me.LbLiquida.TabIndex = 5
        Me.LbLiquida.Text = "Achar a venda"
        '
        'btnMudar
        '
        Me.btnMudar.Location = New System.Drawing.Point(5, 183)
        Me.btnMudar.Name = "btnMudar"
        Me.btnMudar.Size = New System.Drawing.Size(158, 23)
        Me.btnMudar.TabIndex = 3
        Me.btnMudar.Text = "Mudar de À Vista para Termo"
        Me.btnMudar.UseVisualStyleBackColor = True
        '
        'CBoxPossivel
        '
        Me.CBoxPossivel.FormattingEnabled = True
        Me.CBoxPossivel.Location = New System.Drawing.Point(87, 85)
        Me.CBoxPossivel.Name = "CBoxPossivel"
        Me.CBoxPossivel.Size = New System.Drawing.Size(78, 21)
        Me.CBoxPossivel.TabIndex = 1
        '
        'LbRelacao
        '
        Me.LbRelacao.Location = New System.Drawing.Point(0, 41)
        Me.LbRelacao.Name = "LbRelacao"
        Me.LbRelacao.Size = New System.Drawing.Size(170, 39)
        Me.LbRelacao.TabIndex = 0
        Me.LbRelacao.Text = "Selecione abaixo o nº  da nota c/ a venda do Termo:  5.000.000  PETROBRAS PN"
        Me.LbRelacao.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbSelecione
        '
        Me.LbSelecione.Location = New System.Drawing.Point(0, 125)
        Me.LbSelecione.Name = "LbSelecione"
        Me.LbSelecione.Padding = New System.Windows.Forms.Padding(2)
        Me.LbSelecione.Size = New System.Drawing.Size(170, 44)
        Me.LbSelecione.TabIndex = 2
        Me.LbSelecione.Text = "Clique na linha para selecionar a operação, em seguida clique em" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & """Mudar para Termo"""
        Me.LbSelecione.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnAssistente
        '
        Me.btnAssistente.BackColor = System.Drawing.Color.Yellow
        Me.btnAssistente.Image = My.Resources.Resources.POINT06
        Me.btnAssistente.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAssistente.Location = New System.Drawing.Point(350, 2)
        Me.btnAssistente.Name = "btnAssistente"
        Me.btnAssistente.Size = New System.Drawing.Size(100, 23)
        Me.btnAssistente.TabIndex = 214
        Me.btnAssistente.Text = "     Assistente"
        Me.btnAssistente.UseVisualStyleBackColor = False
        '
        'btnAdicionar
        '
        Me.btnAdicionar.BackColor = System.Drawing.SystemColors.Control
        Me.btnAdicionar.Image = My.Resources.Resources.ARW06DN
        Me.btnAdicionar.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnAdicionar.Location = New System.Drawing.Point(628, 80)
        Me.btnAdicionar.Name = "btnAdicionar"
        Me.btnAdicionar.Size = New System.Drawing.Size(160, 23)
        Me.btnAdicionar.TabIndex = 237
        Me.btnAdicionar.Text = "     Adicionar esta operação"
        Me.btnAdicionar.UseVisualStyleBackColor = False
        '
        'LbDsoma
        '
        Me.LbDsoma.BackColor = System.Drawing.SystemColors.Window
        Me.LbDsoma.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbDsoma.Location = New System.Drawing.Point(393, 354)
        Me.LbDsoma.Name = "LbDsoma"
        Me.LbDsoma.Size = New System.Drawing.Size(17, 20)
        Me.LbDsoma.TabIndex = 81
        Me.LbDsoma.Text = "D"
        Me.LbDsoma.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbControle
        '
        Me.LbControle.BackColor = System.Drawing.SystemColors.Window
        Me.LbControle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbControle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbControle.ForeColor = System.Drawing.Color.DarkBlue
        Me.LbControle.Location = New System.Drawing.Point(594, 433)
        Me.LbControle.Name = "LbControle"
        Me.LbControle.Size = New System.Drawing.Size(17, 20)
        Me.LbControle.TabIndex = 128
        Me.LbControle.Text = "C"
        Me.LbControle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbAviso3
        '
        Me.LbAviso3.BackColor = System.Drawing.Color.GreenYellow
        Me.LbAviso3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbAviso3.Location = New System.Drawing.Point(257, 19)
        Me.LbAviso3.Name = "LbAviso3"
        Me.LbAviso3.Size = New System.Drawing.Size(102, 59)
        Me.LbAviso3.TabIndex = 125
        Me.LbAviso3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LbAviso3.Visible = False
        '
        'labItem
        '
        Me.labItem.AutoSize = True
        Me.labItem.Location = New System.Drawing.Point(270, 64)
        Me.labItem.Name = "labItem"
        Me.labItem.Size = New System.Drawing.Size(56, 13)
        Me.labItem.TabIndex = 36
        Me.labItem.Text = "Item/Ativo"
        '
        'LbAviso2
        '
        Me.LbAviso2.BackColor = System.Drawing.Color.GreenYellow
        Me.LbAviso2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbAviso2.Location = New System.Drawing.Point(70, 19)
        Me.LbAviso2.Name = "LbAviso2"
        Me.LbAviso2.Size = New System.Drawing.Size(90, 59)
        Me.LbAviso2.TabIndex = 115
        Me.LbAviso2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LbAviso2.Visible = False
        '
        'LbAviso1
        '
        Me.LbAviso1.BackColor = System.Drawing.Color.GreenYellow
        Me.LbAviso1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbAviso1.Location = New System.Drawing.Point(170, 19)
        Me.LbAviso1.Name = "LbAviso1"
        Me.LbAviso1.Size = New System.Drawing.Size(81, 59)
        Me.LbAviso1.TabIndex = 111
        Me.LbAviso1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LbAviso1.Visible = False
        '
        'LbPrazo
        '
        Me.LbPrazo.Location = New System.Drawing.Point(174, 51)
        Me.LbPrazo.Name = "LbPrazo"
        Me.LbPrazo.Size = New System.Drawing.Size(70, 27)
        Me.LbPrazo.TabIndex = 110
        Me.LbPrazo.Text = "Venc. Opção Prazo Termo"
        '
        'LbDtdma
        '
        Me.LbDtdma.AutoSize = True
        Me.LbDtdma.Location = New System.Drawing.Point(705, 39)
        Me.LbDtdma.Name = "LbDtdma"
        Me.LbDtdma.Size = New System.Drawing.Size(81, 13)
        Me.LbDtdma.TabIndex = 108
        Me.LbDtdma.Text = "dd / mm / aaaa"
        '
        'TBAno
        '
        Me.TBAno.Enabled = False
        Me.TBAno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBAno.Location = New System.Drawing.Point(750, 18)
        Me.TBAno.Name = "TBAno"
        Me.TBAno.Size = New System.Drawing.Size(38, 20)
        Me.TBAno.TabIndex = 3
        Me.TBAno.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TBMes
        '
        Me.TBMes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBMes.Location = New System.Drawing.Point(726, 18)
        Me.TBMes.Name = "TBMes"
        Me.TBMes.Size = New System.Drawing.Size(24, 20)
        Me.TBMes.TabIndex = 2
        Me.TBMes.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TBDia
        '
        Me.TBDia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBDia.Location = New System.Drawing.Point(702, 18)
        Me.TBDia.Name = "TBDia"
        Me.TBDia.Size = New System.Drawing.Size(24, 20)
        Me.TBDia.TabIndex = 1
        Me.TBDia.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnVerde
        '
        Me.btnVerde.Image = My.Resources.Resources.MSGBOX04
        Me.btnVerde.Location = New System.Drawing.Point(114, 318)
        Me.btnVerde.Name = "btnVerde"
        Me.btnVerde.Size = New System.Drawing.Size(26, 24)
        Me.btnVerde.TabIndex = 43
        Me.btnVerde.TabStop = False
        Me.btnVerde.UseVisualStyleBackColor = True
        '
        'btnSEL
        '
        Me.btnSEL.Image = My.Resources.Resources.MSGBOX04
        Me.btnSEL.Location = New System.Drawing.Point(438, 405)
        Me.btnSEL.Name = "btnSEL"
        Me.btnSEL.Size = New System.Drawing.Size(26, 24)
        Me.btnSEL.TabIndex = 41
        Me.btnSEL.TabStop = False
        Me.btnSEL.UseVisualStyleBackColor = True
        '
        'LbDiferenca
        '
        Me.LbDiferenca.AutoSize = True
        Me.LbDiferenca.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbDiferenca.ForeColor = System.Drawing.Color.DarkBlue
        Me.LbDiferenca.Location = New System.Drawing.Point(496, 418)
        Me.LbDiferenca.Name = "LbDiferenca"
        Me.LbDiferenca.Size = New System.Drawing.Size(142, 13)
        Me.LbDiferenca.TabIndex = 101
        Me.LbDiferenca.Text = "Controle do fechamento"
        '
        'TBoxTDesp
        '
        Me.TBoxTDesp.BackColor = System.Drawing.Color.LawnGreen
        Me.TBoxTDesp.Enabled = False
        Me.TBoxTDesp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBoxTDesp.Location = New System.Drawing.Point(303, 465)
        Me.TBoxTDesp.Name = "TBoxTDesp"
        Me.TBoxTDesp.Size = New System.Drawing.Size(84, 20)
        Me.TBoxTDesp.TabIndex = 98
        Me.TBoxTDesp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TBcontrole
        '
        Me.TBcontrole.BackColor = System.Drawing.SystemColors.Window
        Me.TBcontrole.Enabled = False
        Me.TBcontrole.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBcontrole.ForeColor = System.Drawing.Color.DarkBlue
        Me.TBcontrole.Location = New System.Drawing.Point(498, 433)
        Me.TBcontrole.Name = "TBcontrole"
        Me.TBcontrole.Size = New System.Drawing.Size(90, 20)
        Me.TBcontrole.TabIndex = 97
        Me.TBcontrole.Text = "0,00"
        Me.TBcontrole.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnSalvarNota
        '
        Me.btnSalvarNota.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSalvarNota.Location = New System.Drawing.Point(675, 436)
        Me.btnSalvarNota.Name = "btnSalvarNota"
        Me.btnSalvarNota.Size = New System.Drawing.Size(118, 48)
        Me.btnSalvarNota.TabIndex = 256
        Me.btnSalvarNota.Text = "Salvar esta nota"
        Me.btnSalvarNota.UseVisualStyleBackColor = True
        '
        'CBoxDC6
        '
        Me.CBoxDC6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBoxDC6.FormattingEnabled = True
        Me.CBoxDC6.Items.AddRange(New Object() {"D", "C"})
        Me.CBoxDC6.Location = New System.Drawing.Point(393, 444)
        Me.CBoxDC6.Name = "CBoxDC6"
        Me.CBoxDC6.Size = New System.Drawing.Size(39, 21)
        Me.CBoxDC6.TabIndex = 252
        '
        'CBoxD7
        '
        Me.CBoxD7.FormattingEnabled = True
        Me.CBoxD7.Items.AddRange(New Object() {"", "D"})
        Me.CBoxD7.Location = New System.Drawing.Point(71, 424)
        Me.CBoxD7.Name = "CBoxD7"
        Me.CBoxD7.Size = New System.Drawing.Size(38, 21)
        Me.CBoxD7.TabIndex = 248
        '
        'CBoxD5
        '
        Me.CBoxD5.FormattingEnabled = True
        Me.CBoxD5.Items.AddRange(New Object() {"", "D"})
        Me.CBoxD5.Location = New System.Drawing.Point(393, 424)
        Me.CBoxD5.Name = "CBoxD5"
        Me.CBoxD5.Size = New System.Drawing.Size(39, 21)
        Me.CBoxD5.TabIndex = 250
        '
        'CBoxD4
        '
        Me.CBoxD4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBoxD4.FormattingEnabled = True
        Me.CBoxD4.Items.AddRange(New Object() {"", "D"})
        Me.CBoxD4.Location = New System.Drawing.Point(393, 404)
        Me.CBoxD4.Name = "CBoxD4"
        Me.CBoxD4.Size = New System.Drawing.Size(39, 21)
        Me.CBoxD4.TabIndex = 246
        '
        'TBoxVrTOp
        '
        Me.TBoxVrTOp.BackColor = System.Drawing.Color.LawnGreen
        Me.TBoxVrTOp.Enabled = False
        Me.TBoxVrTOp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBoxVrTOp.Location = New System.Drawing.Point(9, 344)
        Me.TBoxVrTOp.Name = "TBoxVrTOp"
        Me.TBoxVrTOp.Size = New System.Drawing.Size(100, 20)
        Me.TBoxVrTOp.TabIndex = 91
        Me.TBoxVrTOp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LBVrLiqNota
        '
        Me.LBVrLiqNota.AutoSize = True
        Me.LBVrLiqNota.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBVrLiqNota.ForeColor = System.Drawing.Color.DarkSlateBlue
        Me.LBVrLiqNota.Location = New System.Drawing.Point(497, 327)
        Me.LBVrLiqNota.Name = "LBVrLiqNota"
        Me.LBVrLiqNota.Size = New System.Drawing.Size(126, 13)
        Me.LBVrLiqNota.TabIndex = 89
        Me.LBVrLiqNota.Text = "Valor líquido da nota"
        '
        'CBoxDC3
        '
        Me.CBoxDC3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBoxDC3.FormattingEnabled = True
        Me.CBoxDC3.Items.AddRange(New Object() {"D", "C"})
        Me.CBoxDC3.Location = New System.Drawing.Point(393, 334)
        Me.CBoxDC3.Name = "CBoxDC3"
        Me.CBoxDC3.Size = New System.Drawing.Size(39, 21)
        Me.CBoxDC3.TabIndex = 242
        '
        'LbDdespe
        '
        Me.LbDdespe.BackColor = System.Drawing.Color.LawnGreen
        Me.LbDdespe.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbDdespe.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbDdespe.Location = New System.Drawing.Point(393, 465)
        Me.LbDdespe.Name = "LbDdespe"
        Me.LbDdespe.Size = New System.Drawing.Size(17, 20)
        Me.LbDdespe.TabIndex = 86
        Me.LbDdespe.Text = "D"
        Me.LbDdespe.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbDcorret
        '
        Me.LbDcorret.BackColor = System.Drawing.SystemColors.Window
        Me.LbDcorret.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbDcorret.Location = New System.Drawing.Point(393, 384)
        Me.LbDcorret.Name = "LbDcorret"
        Me.LbDcorret.Size = New System.Drawing.Size(17, 20)
        Me.LbDcorret.TabIndex = 82
        Me.LbDcorret.Text = "D"
        Me.LbDcorret.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbDCliq
        '
        Me.LbDCliq.BackColor = System.Drawing.Color.LawnGreen
        Me.LbDCliq.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbDCliq.Location = New System.Drawing.Point(393, 314)
        Me.LbDCliq.Name = "LbDCliq"
        Me.LbDCliq.Size = New System.Drawing.Size(17, 20)
        Me.LbDCliq.TabIndex = 79
        Me.LbDCliq.Text = "D"
        Me.LbDCliq.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TBoxNFo
        '
        Me.TBoxNFo.Enabled = False
        Me.TBoxNFo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBoxNFo.Location = New System.Drawing.Point(648, 18)
        Me.TBoxNFo.Name = "TBoxNFo"
        Me.TBoxNFo.Size = New System.Drawing.Size(49, 20)
        Me.TBoxNFo.TabIndex = 77
        Me.TBoxNFo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LbFolhas
        '
        Me.LbFolhas.AutoSize = True
        Me.LbFolhas.Location = New System.Drawing.Point(654, 4)
        Me.LbFolhas.Name = "LbFolhas"
        Me.LbFolhas.Size = New System.Drawing.Size(33, 13)
        Me.LbFolhas.TabIndex = 78
        Me.LbFolhas.Text = "Folha"
        '
        'LbLiquidoPara
        '
        Me.LbLiquidoPara.AutoSize = True
        Me.LbLiquidoPara.ForeColor = System.Drawing.Color.DarkSlateBlue
        Me.LbLiquidoPara.Location = New System.Drawing.Point(497, 342)
        Me.LbLiquidoPara.Name = "LbLiquidoPara"
        Me.LbLiquidoPara.Size = New System.Drawing.Size(98, 13)
        Me.LbLiquidoPara.TabIndex = 76
        Me.LbLiquidoPara.Text = "Líquido para _/_/_"
        '
        'LbIRRFDayTr
        '
        Me.LbIRRFDayTr.AutoSize = True
        Me.LbIRRFDayTr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbIRRFDayTr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LbIRRFDayTr.Location = New System.Drawing.Point(6, 410)
        Me.LbIRRFDayTr.Name = "LbIRRFDayTr"
        Me.LbIRRFDayTr.Size = New System.Drawing.Size(85, 13)
        Me.LbIRRFDayTr.TabIndex = 75
        Me.LbIRRFDayTr.Text = "IRRF Day-Trade"
        Me.LbIRRFDayTr.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TBoxOutras
        '
        Me.TBoxOutras.Location = New System.Drawing.Point(303, 444)
        Me.TBoxOutras.Name = "TBoxOutras"
        Me.TBoxOutras.Size = New System.Drawing.Size(84, 20)
        Me.TBoxOutras.TabIndex = 251
        Me.TBoxOutras.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LbOutros
        '
        Me.LbOutros.AutoSize = True
        Me.LbOutros.Location = New System.Drawing.Point(226, 447)
        Me.LbOutros.Name = "LbOutros"
        Me.LbOutros.Size = New System.Drawing.Size(72, 13)
        Me.LbOutros.TabIndex = 72
        Me.LbOutros.Text = "Outros custos"
        '
        'LbIRRFCom
        '
        Me.LbIRRFCom.AutoSize = True
        Me.LbIRRFCom.Location = New System.Drawing.Point(150, 427)
        Me.LbIRRFCom.Name = "LbIRRFCom"
        Me.LbIRRFCom.Size = New System.Drawing.Size(150, 13)
        Me.LbIRRFCom.TabIndex = 71
        Me.LbIRRFCom.Text = "I.R.R.F. s/ operações comuns"
        '
        'TBoxISS
        '
        Me.TBoxISS.Location = New System.Drawing.Point(303, 404)
        Me.TBoxISS.Name = "TBoxISS"
        Me.TBoxISS.Size = New System.Drawing.Size(84, 20)
        Me.TBoxISS.TabIndex = 245
        Me.TBoxISS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TBoxCorr
        '
        Me.TBoxCorr.Location = New System.Drawing.Point(303, 384)
        Me.TBoxCorr.Name = "TBoxCorr"
        Me.TBoxCorr.Size = New System.Drawing.Size(84, 20)
        Me.TBoxCorr.TabIndex = 244
        Me.TBoxCorr.Text = "0,00"
        Me.TBoxCorr.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LbISS
        '
        Me.LbISS.AutoSize = True
        Me.LbISS.Location = New System.Drawing.Point(212, 407)
        Me.LbISS.Name = "LbISS"
        Me.LbISS.Size = New System.Drawing.Size(88, 13)
        Me.LbISS.TabIndex = 67
        Me.LbISS.Text = "ISS ( São Paulo )"
        '
        'LbCorretagem
        '
        Me.LbCorretagem.AutoSize = True
        Me.LbCorretagem.Location = New System.Drawing.Point(239, 387)
        Me.LbCorretagem.Name = "LbCorretagem"
        Me.LbCorretagem.Size = New System.Drawing.Size(61, 13)
        Me.LbCorretagem.TabIndex = 66
        Me.LbCorretagem.Text = "Corretagem"
        '
        'LbToBovespa
        '
        Me.LbToBovespa.AutoSize = True
        Me.LbToBovespa.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbToBovespa.Location = New System.Drawing.Point(145, 358)
        Me.LbToBovespa.Name = "LbToBovespa"
        Me.LbToBovespa.Size = New System.Drawing.Size(154, 12)
        Me.LbToBovespa.TabIndex = 65
        Me.LbToBovespa.Text = "Tot. SOMA = Tx ANA, Emolu."
        '
        'LbToCBLC
        '
        Me.LbToCBLC.AutoSize = True
        Me.LbToCBLC.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbToCBLC.Location = New System.Drawing.Point(145, 338)
        Me.LbToCBLC.Name = "LbToCBLC"
        Me.LbToCBLC.Size = New System.Drawing.Size(156, 12)
        Me.LbToCBLC.TabIndex = 64
        Me.LbToCBLC.Text = "Tot. CBLC = VL - Tx liq. e reg."
        '
        'TBoxBOVE
        '
        Me.TBoxBOVE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBoxBOVE.Location = New System.Drawing.Point(303, 354)
        Me.TBoxBOVE.Name = "TBoxBOVE"
        Me.TBoxBOVE.Size = New System.Drawing.Size(84, 20)
        Me.TBoxBOVE.TabIndex = 243
        Me.TBoxBOVE.Text = "0,00"
        Me.TBoxBOVE.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TBoxCBLC
        '
        Me.TBoxCBLC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBoxCBLC.Location = New System.Drawing.Point(303, 334)
        Me.TBoxCBLC.Name = "TBoxCBLC"
        Me.TBoxCBLC.Size = New System.Drawing.Size(84, 20)
        Me.TBoxCBLC.TabIndex = 241
        Me.TBoxCBLC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.ColumnHeadersHeight = 5
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DataGridView2.ColumnHeadersVisible = False
        Me.DataGridView2.Location = New System.Drawing.Point(8, 106)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.ReadOnly = True
        Me.DataGridView2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridView2.Size = New System.Drawing.Size(614, 201)
        Me.DataGridView2.TabIndex = 61
        Me.DataGridView2.TabStop = False
        '
        'TBoxIRRFday
        '
        Me.TBoxIRRFday.Location = New System.Drawing.Point(9, 424)
        Me.TBoxIRRFday.Name = "TBoxIRRFday"
        Me.TBoxIRRFday.Size = New System.Drawing.Size(56, 20)
        Me.TBoxIRRFday.TabIndex = 247
        Me.TBoxIRRFday.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnLimpar
        '
        Me.btnLimpar.Location = New System.Drawing.Point(675, 402)
        Me.btnLimpar.Name = "btnLimpar"
        Me.btnLimpar.Size = New System.Drawing.Size(119, 23)
        Me.btnLimpar.TabIndex = 255
        Me.btnLimpar.Text = "Limpar formulário"
        Me.btnLimpar.UseVisualStyleBackColor = True
        '
        'LbExplica1
        '
        Me.LbExplica1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbExplica1.ForeColor = System.Drawing.Color.DarkSlateBlue
        Me.LbExplica1.Location = New System.Drawing.Point(640, 354)
        Me.LbExplica1.Name = "LbExplica1"
        Me.LbExplica1.Size = New System.Drawing.Size(145, 24)
        Me.LbExplica1.TabIndex = 30
        Me.LbExplica1.Text = "<= É o valor que foi lançado" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "      na sua conta bancária."
        '
        'TBoxIRRFcom
        '
        Me.TBoxIRRFcom.Location = New System.Drawing.Point(303, 424)
        Me.TBoxIRRFcom.Name = "TBoxIRRFcom"
        Me.TBoxIRRFcom.Size = New System.Drawing.Size(84, 20)
        Me.TBoxIRRFcom.TabIndex = 249
        Me.TBoxIRRFcom.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LbToDesp
        '
        Me.LbToDesp.AutoSize = True
        Me.LbToDesp.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbToDesp.ForeColor = System.Drawing.Color.DarkGreen
        Me.LbToDesp.Location = New System.Drawing.Point(156, 469)
        Me.LbToDesp.Name = "LbToDesp"
        Me.LbToDesp.Size = New System.Drawing.Size(144, 12)
        Me.LbToDesp.TabIndex = 55
        Me.LbToDesp.Text = "Total corretagem/Despesas"
        Me.LbToDesp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        'TBoxVLiqNota
        '
        Me.TBoxVLiqNota.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBoxVLiqNota.Location = New System.Drawing.Point(499, 358)
        Me.TBoxVLiqNota.Name = "TBoxVLiqNota"
        Me.TBoxVLiqNota.Size = New System.Drawing.Size(90, 20)
        Me.TBoxVLiqNota.TabIndex = 253
        Me.TBoxVLiqNota.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CBoxDC2
        '
        Me.CBoxDC2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBoxDC2.FormattingEnabled = True
        Me.CBoxDC2.Items.AddRange(New Object() {"D", "C"})
        Me.CBoxDC2.Location = New System.Drawing.Point(595, 358)
        Me.CBoxDC2.Name = "CBoxDC2"
        Me.CBoxDC2.Size = New System.Drawing.Size(39, 21)
        Me.CBoxDC2.TabIndex = 254
        '
        'LbVLiqOp
        '
        Me.LbVLiqOp.AutoSize = True
        Me.LbVLiqOp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbVLiqOp.ForeColor = System.Drawing.Color.DarkGreen
        Me.LbVLiqOp.Location = New System.Drawing.Point(162, 317)
        Me.LbVLiqOp.Name = "LbVLiqOp"
        Me.LbVLiqOp.Size = New System.Drawing.Size(141, 13)
        Me.LbVLiqOp.TabIndex = 52
        Me.LbVLiqOp.Text = "Valor líquido das operaç. VL"
        Me.LbVLiqOp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbDC1
        '
        Me.LbDC1.AutoSize = True
        Me.LbDC1.ForeColor = System.Drawing.Color.DarkSlateBlue
        Me.LbDC1.Location = New System.Drawing.Point(601, 342)
        Me.LbDC1.Name = "LbDC1"
        Me.LbDC1.Size = New System.Drawing.Size(27, 13)
        Me.LbDC1.TabIndex = 25
        Me.LbDC1.Text = "D/C"
        '
        'labDC
        '
        Me.labDC.AutoSize = True
        Me.labDC.Location = New System.Drawing.Point(580, 64)
        Me.labDC.Name = "labDC"
        Me.labDC.Size = New System.Drawing.Size(27, 13)
        Me.labDC.TabIndex = 39
        Me.labDC.Text = "D/C"
        '
        'labValorOp
        '
        Me.labValorOp.AutoSize = True
        Me.labValorOp.Location = New System.Drawing.Point(494, 64)
        Me.labValorOp.Name = "labValorOp"
        Me.labValorOp.Size = New System.Drawing.Size(85, 13)
        Me.labValorOp.TabIndex = 38
        Me.labValorOp.Text = "Vr. da Operação"
        '
        'labQuant
        '
        Me.labQuant.AutoSize = True
        Me.labQuant.Location = New System.Drawing.Point(426, 64)
        Me.labQuant.Name = "labQuant"
        Me.labQuant.Size = New System.Drawing.Size(62, 13)
        Me.labQuant.TabIndex = 37
        Me.labQuant.Text = "Quantidade"
        '
        'labMe
        '
        Me.labMe.AutoSize = True
        Me.labMe.Location = New System.Drawing.Point(71, 64)
        Me.labMe.Name = "labMe"
        Me.labMe.Size = New System.Drawing.Size(73, 13)
        Me.labMe.TabIndex = 34
        Me.labMe.Text = "Tipo Mercado"
        '
        'labDayT
        '
        Me.labDayT.Location = New System.Drawing.Point(376, 51)
        Me.labDayT.Name = "labDayT"
        Me.labDayT.Size = New System.Drawing.Size(44, 27)
        Me.labDayT.TabIndex = 33
        Me.labDayT.Text = "Comum Day-Tr"
        '
        'labCV
        '
        Me.labCV.AutoSize = True
        Me.labCV.Location = New System.Drawing.Point(30, 64)
        Me.labCV.Name = "labCV"
        Me.labCV.Size = New System.Drawing.Size(26, 13)
        Me.labCV.TabIndex = 32
        Me.labCV.Text = "C/V"
        '
        'btnApagarOper
        '
        Me.btnApagarOper.Image = My.Resources.Resources.ARW06UP
        Me.btnApagarOper.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.btnApagarOper.Location = New System.Drawing.Point(628, 178)
        Me.btnApagarOper.Name = "btnApagarOper"
        Me.btnApagarOper.Size = New System.Drawing.Size(160, 23)
        Me.btnApagarOper.TabIndex = 240
        Me.btnApagarOper.Text = "     Apagar oper. selecionada"
        Me.btnApagarOper.UseVisualStyleBackColor = True
        '
        'LbVrDasOp
        '
        Me.LbVrDasOp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbVrDasOp.ForeColor = System.Drawing.Color.DarkGreen
        Me.LbVrDasOp.Location = New System.Drawing.Point(6, 314)
        Me.LbVrDasOp.Name = "LbVrDasOp"
        Me.LbVrDasOp.Size = New System.Drawing.Size(106, 28)
        Me.LbVrDasOp.TabIndex = 29
        Me.LbVrDasOp.Text = "Valor das operações + Compras + Vendas"
        Me.LbVrDasOp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextVLOp
        '
        Me.TextVLOp.BackColor = System.Drawing.Color.LawnGreen
        Me.TextVLOp.Enabled = False
        Me.TextVLOp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextVLOp.Location = New System.Drawing.Point(303, 314)
        Me.TextVLOp.Name = "TextVLOp"
        Me.TextVLOp.Size = New System.Drawing.Size(84, 20)
        Me.TextVLOp.TabIndex = 27
        Me.TextVLOp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LbNumOP
        '
        Me.LbNumOP.AutoSize = True
        Me.LbNumOP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbNumOP.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbNumOP.Location = New System.Drawing.Point(645, 138)
        Me.LbNumOP.Name = "LbNumOP"
        Me.LbNumOP.Size = New System.Drawing.Size(67, 22)
        Me.LbNumOP.TabIndex = 121
        Me.LbNumOP.Text = "0  Oper."
        '
        'LbParaAl
        '
        Me.LbParaAl.AutoSize = True
        Me.LbParaAl.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbParaAl.ForeColor = System.Drawing.Color.DarkSlateBlue
        Me.LbParaAl.Location = New System.Drawing.Point(627, 215)
        Me.LbParaAl.Name = "LbParaAl"
        Me.LbParaAl.Size = New System.Drawing.Size(138, 12)
        Me.LbParaAl.TabIndex = 216
        Me.LbParaAl.Text = "Quer ALTERAR operação?"
        Me.LbParaAl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnDica
        '
        Me.btnDica.Image = My.Resources.Resources.MSGBOX04
        Me.btnDica.Location = New System.Drawing.Point(736, 56)
        Me.btnDica.Name = "btnDica"
        Me.btnDica.Size = New System.Drawing.Size(26, 24)
        Me.btnDica.TabIndex = 239
        Me.btnDica.TabStop = False
        Me.btnDica.UseVisualStyleBackColor = True
        '
        'TBoxDC
        '
        Me.TBoxDC.Enabled = False
        Me.TBoxDC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBoxDC.Location = New System.Drawing.Point(577, 80)
        Me.TBoxDC.Name = "TBoxDC"
        Me.TBoxDC.Size = New System.Drawing.Size(30, 20)
        Me.TBoxDC.TabIndex = 227
        Me.TBoxDC.TabStop = False
        Me.TBoxDC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_OpAju
        '
        Me.TB_OpAju.Location = New System.Drawing.Point(494, 80)
        Me.TB_OpAju.Name = "TB_OpAju"
        Me.TB_OpAju.Size = New System.Drawing.Size(82, 20)
        Me.TB_OpAju.TabIndex = 236
        Me.TB_OpAju.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TB_Quant
        '
        Me.TB_Quant.Location = New System.Drawing.Point(421, 80)
        Me.TB_Quant.Name = "TB_Quant"
        Me.TB_Quant.Size = New System.Drawing.Size(72, 20)
        Me.TB_Quant.TabIndex = 235
        Me.TB_Quant.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CB_Day
        '
        Me.CB_Day.FormattingEnabled = True
        Me.CB_Day.Items.AddRange(New Object() {"C", "D"})
        Me.CB_Day.Location = New System.Drawing.Point(376, 80)
        Me.CB_Day.Name = "CB_Day"
        Me.CB_Day.Size = New System.Drawing.Size(44, 21)
        Me.CB_Day.TabIndex = 234
        '
        'CB_ItemAt
        '
        Me.CB_ItemAt.FormattingEnabled = True
        Me.CB_ItemAt.Location = New System.Drawing.Point(253, 80)
        Me.CB_ItemAt.MaxDropDownItems = 30
        Me.CB_ItemAt.Name = "CB_ItemAt"
        Me.CB_ItemAt.Size = New System.Drawing.Size(122, 21)
        Me.CB_ItemAt.TabIndex = 233
        '
        'CB_Prazo
        '
        Me.CB_Prazo.FormattingEnabled = True
        Me.CB_Prazo.Location = New System.Drawing.Point(170, 80)
        Me.CB_Prazo.MaxDropDownItems = 25
        Me.CB_Prazo.Name = "CB_Prazo"
        Me.CB_Prazo.Size = New System.Drawing.Size(82, 21)
        Me.CB_Prazo.TabIndex = 232
        '
        'CB_TipoM
        '
        Me.CB_TipoM.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_TipoM.FormattingEnabled = True
        Me.CB_TipoM.Items.AddRange(New Object() {"VISTA", "OPCAO DE COMPRA", "OPCAO DE VENDA", "TERMO", "FRACIONARIO", "EXERC OPC COMPRA", "EXERC OPC VENDA"})
        Me.CB_TipoM.Location = New System.Drawing.Point(64, 80)
        Me.CB_TipoM.Name = "CB_TipoM"
        Me.CB_TipoM.Size = New System.Drawing.Size(105, 20)
        Me.CB_TipoM.TabIndex = 231
        '
        'CBox_CV
        '
        Me.CBox_CV.FormattingEnabled = True
        Me.CBox_CV.Items.AddRange(New Object() {"C", "V"})
        Me.CBox_CV.Location = New System.Drawing.Point(28, 80)
        Me.CBox_CV.Name = "CBox_CV"
        Me.CBox_CV.Size = New System.Drawing.Size(34, 21)
        Me.CBox_CV.TabIndex = 230
        '
        'CBLimparCampos
        '
        Me.CBLimparCampos.AutoSize = True
        Me.CBLimparCampos.Location = New System.Drawing.Point(629, 62)
        Me.CBLimparCampos.Name = "CBLimparCampos"
        Me.CBLimparCampos.Size = New System.Drawing.Size(111, 17)
        Me.CBLimparCampos.TabIndex = 238
        Me.CBLimparCampos.Text = "Limpar os campos"
        Me.CBLimparCampos.UseVisualStyleBackColor = True
        '
        'btnAlt
        '
        Me.btnAlt.Image = My.Resources.Resources.MSGBOX04
        Me.btnAlt.Location = New System.Drawing.Point(766, 208)
        Me.btnAlt.Name = "btnAlt"
        Me.btnAlt.Size = New System.Drawing.Size(26, 24)
        Me.btnAlt.TabIndex = 257
        Me.btnAlt.TabStop = False
        Me.btnAlt.UseVisualStyleBackColor = True
        '
        'LbDifer
        '
        Me.LbDifer.AutoSize = True
        Me.LbDifer.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbDifer.ForeColor = System.Drawing.Color.DarkBlue
        Me.LbDifer.Location = New System.Drawing.Point(496, 456)
        Me.LbDifer.Name = "LbDifer"
        Me.LbDifer.Size = New System.Drawing.Size(58, 12)
        Me.LbDifer.TabIndex = 258
        Me.LbDifer.Text = "Diferença:"
        '
        'TBTotCustos
        '
        Me.TBTotCustos.Enabled = False
        Me.TBTotCustos.Location = New System.Drawing.Point(9, 466)
        Me.TBTotCustos.Name = "TBTotCustos"
        Me.TBTotCustos.Size = New System.Drawing.Size(76, 20)
        Me.TBTotCustos.TabIndex = 259
        Me.TBTotCustos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LbCustosNota
        '
        Me.LbCustosNota.AutoSize = True
        Me.LbCustosNota.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbCustosNota.Location = New System.Drawing.Point(6, 453)
        Me.LbCustosNota.Name = "LbCustosNota"
        Me.LbCustosNota.Size = New System.Drawing.Size(134, 12)
        Me.LbCustosNota.TabIndex = 261
        Me.LbCustosNota.Text = "Custos p/ Rateio exceto IRRFs"
        '
        'btnCustos
        '
        Me.btnCustos.Image = My.Resources.Resources.MSGBOX04
        Me.btnCustos.Location = New System.Drawing.Point(91, 466)
        Me.btnCustos.Name = "btnCustos"
        Me.btnCustos.Size = New System.Drawing.Size(26, 24)
        Me.btnCustos.TabIndex = 263
        Me.btnCustos.TabStop = False
        Me.btnCustos.UseVisualStyleBackColor = True
        '
        'btnLP
        '
        Me.btnLP.Image = My.Resources.Resources.MSGBOX04
        Me.btnLP.Location = New System.Drawing.Point(91, 381)
        Me.btnLP.Name = "btnLP"
        Me.btnLP.Size = New System.Drawing.Size(26, 24)
        Me.btnLP.TabIndex = 266
        Me.btnLP.TabStop = False
        Me.btnLP.UseVisualStyleBackColor = True
        '
        'LbLucro
        '
        Me.LbLucro.AutoSize = True
        Me.LbLucro.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbLucro.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LbLucro.Location = New System.Drawing.Point(6, 370)
        Me.LbLucro.Name = "LbLucro"
        Me.LbLucro.Size = New System.Drawing.Size(119, 12)
        Me.LbLucro.TabIndex = 264
        Me.LbLucro.Text = "L/P Day-Trade (informativo)"
        Me.LbLucro.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TBoxLP
        '
        Me.TBoxLP.BackColor = System.Drawing.Color.Aquamarine
        Me.TBoxLP.Location = New System.Drawing.Point(9, 384)
        Me.TBoxLP.Name = "TBoxLP"
        Me.TBoxLP.Size = New System.Drawing.Size(76, 20)
        Me.TBoxLP.TabIndex = 265
        Me.TBoxLP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnCBLC
        '
        Me.btnCBLC.Image = My.Resources.Resources.MSGBOX04
        Me.btnCBLC.Location = New System.Drawing.Point(438, 340)
        Me.btnCBLC.Name = "btnCBLC"
        Me.btnCBLC.Size = New System.Drawing.Size(26, 24)
        Me.btnCBLC.TabIndex = 269
        Me.btnCBLC.TabStop = False
        Me.btnCBLC.UseVisualStyleBackColor = True
        '
        'btnDifer
        '
        Me.btnDifer.Image = My.Resources.Resources.MSGBOX04
        Me.btnDifer.Location = New System.Drawing.Point(464, 450)
        Me.btnDifer.Name = "btnDifer"
        Me.btnDifer.Size = New System.Drawing.Size(26, 24)
        Me.btnDifer.TabIndex = 270
        Me.btnDifer.TabStop = False
        Me.btnDifer.UseVisualStyleBackColor = True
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
        Me.LbNtViol.TabIndex = 214
        Me.LbNtViol.Text = "Nota Inválida"
        Me.LbNtViol.Visible = False
        '
        'lbExplicativo1
        '
        Me.lbExplicativo1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbExplicativo1.Location = New System.Drawing.Point(5, 43)
        Me.lbExplicativo1.Name = "lbExplicativo1"
        Me.lbExplicativo1.Size = New System.Drawing.Size(602, 39)
        Me.lbExplicativo1.TabIndex = 28
        Me.lbExplicativo1.Text = resources.GetString("lbExplicativo1.Text")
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
        Me.DGV.Location = New System.Drawing.Point(9, 94)
        Me.DGV.Name = "DGV"
        Me.DGV.Size = New System.Drawing.Size(21, 29)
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
        Me.LbEAqui.Size = New System.Drawing.Size(551, 20)
        Me.LbEAqui.TabIndex = 96
        Me.LbEAqui.Text = "Se preferir não digitar, há duas alternativas para se obter os dados:"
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
        Me.btnProcurarArquivo.Location = New System.Drawing.Point(489, 94)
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
        Me.ProgressBar1.Location = New System.Drawing.Point(552, 76)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(201, 6)
        Me.ProgressBar1.TabIndex = 75
        Me.ProgressBar1.Visible = False
        '
        'LbEndereco
        '
        Me.LbEndereco.AutoSize = True
        Me.LbEndereco.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbEndereco.Location = New System.Drawing.Point(5, 24)
        Me.LbEndereco.Name = "LbEndereco"
        Me.LbEndereco.Size = New System.Drawing.Size(583, 15)
        Me.LbEndereco.TabIndex = 57
        Me.LbEndereco.Text = "Poderão ser filtrados a partir do arquivo InfoCEI.xls, ou das notas de corretagens" & _
            " em PDF."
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
        'btnEsquema
        '
        Me.btnEsquema.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEsquema.Location = New System.Drawing.Point(604, 4)
        Me.btnEsquema.Name = "btnEsquema"
        Me.btnEsquema.Size = New System.Drawing.Size(190, 24)
        Me.btnEsquema.TabIndex = 105
        Me.btnEsquema.Text = "O Esquema está errando ?"
        Me.btnEsquema.UseVisualStyleBackColor = True
        '
        'PaComoFa
        '
        Me.PaComoFa.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.PaComoFa.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PaComoFa.Controls.Add(Me.lbAcesse)
        Me.PaComoFa.Controls.Add(Me.lbComoC1)
        Me.PaComoFa.Controls.Add(Me.LbEsteRo)
        Me.PaComoFa.Controls.Add(Me.LbSeOPro)
        Me.PaComoFa.Controls.Add(Me.btnFechaP)
        Me.PaComoFa.Controls.Add(Me.lbTodos)
        Me.PaComoFa.Controls.Add(Me.lbComoC2)
        Me.PaComoFa.Controls.Add(Me.lbOQueE)
        Me.PaComoFa.Controls.Add(Me.lbOProgr)
        Me.PaComoFa.Location = New System.Drawing.Point(3, 205)
        Me.PaComoFa.Name = "PaComoFa"
        Me.PaComoFa.Size = New System.Drawing.Size(8, 396)
        Me.PaComoFa.TabIndex = 93
        Me.PaComoFa.Visible = False
        '
        'lbAcesse
        '
        Me.lbAcesse.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbAcesse.Location = New System.Drawing.Point(3, 259)
        Me.lbAcesse.Name = "lbAcesse"
        Me.lbAcesse.Size = New System.Drawing.Size(776, 81)
        Me.lbAcesse.TabIndex = 123
        Me.lbAcesse.Text = resources.GetString("lbAcesse.Text")
        '
        'lbComoC1
        '
        Me.lbComoC1.AutoSize = True
        Me.lbComoC1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbComoC1.Location = New System.Drawing.Point(3, 239)
        Me.lbComoC1.Name = "lbComoC1"
        Me.lbComoC1.Size = New System.Drawing.Size(569, 15)
        Me.lbComoC1.TabIndex = 122
        Me.lbComoC1.Text = "Como criar o arquivo de TEXTO (extensão .txt) a partir de um arquivo Excel (InfoCE" & _
            "I.xls)"
        '
        'LbEsteRo
        '
        Me.LbEsteRo.AutoSize = True
        Me.LbEsteRo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbEsteRo.ForeColor = System.Drawing.Color.Blue
        Me.LbEsteRo.Location = New System.Drawing.Point(456, 12)
        Me.LbEsteRo.Name = "LbEsteRo"
        Me.LbEsteRo.Size = New System.Drawing.Size(245, 15)
        Me.LbEsteRo.TabIndex = 121
        Me.LbEsteRo.Text = "Este roteiro está no arquivo LEIA_ME"
        '
        'LbSeOPro
        '
        Me.LbSeOPro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbSeOPro.Location = New System.Drawing.Point(3, 348)
        Me.LbSeOPro.Name = "LbSeOPro"
        Me.LbSeOPro.Size = New System.Drawing.Size(776, 28)
        Me.LbSeOPro.TabIndex = 118
        Me.LbSeOPro.Text = resources.GetString("LbSeOPro.Text")
        '
        'btnFechaP
        '
        Me.btnFechaP.Image = My.Resources.Resources.W95MBX01
        Me.btnFechaP.Location = New System.Drawing.Point(750, 10)
        Me.btnFechaP.Name = "btnFechaP"
        Me.btnFechaP.Size = New System.Drawing.Size(26, 20)
        Me.btnFechaP.TabIndex = 117
        Me.btnFechaP.UseVisualStyleBackColor = True
        '
        'lbTodos
        '
        Me.lbTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbTodos.Location = New System.Drawing.Point(3, 124)
        Me.lbTodos.Name = "lbTodos"
        Me.lbTodos.Size = New System.Drawing.Size(776, 109)
        Me.lbTodos.TabIndex = 92
        Me.lbTodos.Text = resources.GetString("lbTodos.Text")
        '
        'lbComoC2
        '
        Me.lbComoC2.AutoSize = True
        Me.lbComoC2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbComoC2.Location = New System.Drawing.Point(3, 104)
        Me.lbComoC2.Name = "lbComoC2"
        Me.lbComoC2.Size = New System.Drawing.Size(651, 15)
        Me.lbComoC2.TabIndex = 91
        Me.lbComoC2.Text = "Como criar o arquivo de TEXTO (extensão .txt) a partir de um arquivo PDF fornecido" & _
            " pelas corretoras"
        '
        'lbOQueE
        '
        Me.lbOQueE.AutoSize = True
        Me.lbOQueE.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbOQueE.Location = New System.Drawing.Point(3, 22)
        Me.lbOQueE.Name = "lbOQueE"
        Me.lbOQueE.Size = New System.Drawing.Size(131, 15)
        Me.lbOQueE.TabIndex = 90
        Me.lbOQueE.Text = "O que é necessário"
        '
        'lbOProgr
        '
        Me.lbOProgr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbOProgr.Location = New System.Drawing.Point(3, 42)
        Me.lbOProgr.Name = "lbOProgr"
        Me.lbOProgr.Size = New System.Drawing.Size(776, 54)
        Me.lbOProgr.TabIndex = 76
        Me.lbOProgr.Text = resources.GetString("lbOProgr.Text")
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
        Me.LbPisca.Location = New System.Drawing.Point(444, 33)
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
        Me.lbNotasSalvas.Location = New System.Drawing.Point(5, 11)
        Me.lbNotasSalvas.Name = "lbNotasSalvas"
        Me.lbNotasSalvas.Size = New System.Drawing.Size(269, 20)
        Me.lbNotasSalvas.TabIndex = 57
        Me.lbNotasSalvas.Text = "Acessar as notas de corretagem"
        '
        'btnVerLinha
        '
        Me.btnVerLinha.Location = New System.Drawing.Point(867, 590)
        Me.btnVerLinha.Name = "btnVerLinha"
        Me.btnVerLinha.Size = New System.Drawing.Size(105, 47)
        Me.btnVerLinha.TabIndex = 223
        Me.btnVerLinha.Text = "VER LINHAS do Arquivo de Texto"
        Me.btnVerLinha.UseVisualStyleBackColor = True
        '
        'PaLinhas
        '
        Me.PaLinhas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PaLinhas.Controls.Add(Me.ProgressBar2)
        Me.PaLinhas.Controls.Add(Me.LBLinha)
        Me.PaLinhas.Controls.Add(Me.lbTitul2)
        Me.PaLinhas.Controls.Add(Me.LbExpli2)
        Me.PaLinhas.Controls.Add(Me.LbEsq)
        Me.PaLinhas.Controls.Add(Me.LbTotalL)
        Me.PaLinhas.Controls.Add(Me.LbCont)
        Me.PaLinhas.Controls.Add(Me.LbProcu1)
        Me.PaLinhas.Controls.Add(Me.btnVoltar)
        Me.PaLinhas.Controls.Add(Me.btnSave)
        Me.PaLinhas.Controls.Add(Me.btnLocal)
        Me.PaLinhas.Controls.Add(Me.TBPalavra)
        Me.PaLinhas.Controls.Add(Me.LbProcur)
        Me.PaLinhas.Controls.Add(Me.btnGrava)
        Me.PaLinhas.Controls.Add(Me.dgvC)
        Me.PaLinhas.Controls.Add(Me.LbExpli1)
        Me.PaLinhas.Controls.Add(Me.LbTitulo)
        Me.PaLinhas.Controls.Add(Me.LbOConte)
        Me.PaLinhas.Controls.Add(Me.LbNumero)
        Me.PaLinhas.Controls.Add(Me.btnFecPa)
        Me.PaLinhas.Location = New System.Drawing.Point(3, 2)
        Me.PaLinhas.Name = "PaLinhas"
        Me.PaLinhas.Size = New System.Drawing.Size(980, 8)
        Me.PaLinhas.TabIndex = 221
        Me.PaLinhas.Visible = False
        '
        'ProgressBar2
        '
        Me.ProgressBar2.Location = New System.Drawing.Point(319, 14)
        Me.ProgressBar2.Name = "ProgressBar2"
        Me.ProgressBar2.Size = New System.Drawing.Size(140, 13)
        Me.ProgressBar2.TabIndex = 147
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
        Me.lbTitul2.Location = New System.Drawing.Point(244, 468)
        Me.lbTitul2.Name = "lbTitul2"
        Me.lbTitul2.Size = New System.Drawing.Size(316, 20)
        Me.lbTitul2.TabIndex = 146
        Me.lbTitul2.Text = "-  selecione os campos com os valores"
        '
        'LbExpli2
        '
        Me.LbExpli2.AutoSize = True
        Me.LbExpli2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbExpli2.ForeColor = System.Drawing.Color.DarkBlue
        Me.LbExpli2.Location = New System.Drawing.Point(6, 544)
        Me.LbExpli2.Name = "LbExpli2"
        Me.LbExpli2.Size = New System.Drawing.Size(583, 15)
        Me.LbExpli2.TabIndex = 145
        Me.LbExpli2.Text = "Use o botão ""Localizar Palavra"", acima, para verificar se o dado procurado realme" & _
            "nte existe neste arquivo."
        '
        'LbEsq
        '
        Me.LbEsq.AutoSize = True
        Me.LbEsq.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbEsq.Location = New System.Drawing.Point(771, 493)
        Me.LbEsq.Name = "LbEsq"
        Me.LbEsq.Size = New System.Drawing.Size(13, 13)
        Me.LbEsq.TabIndex = 143
        Me.LbEsq.Text = "1"
        Me.LbEsq.Visible = False
        '
        'LbTotalL
        '
        Me.LbTotalL.AutoSize = True
        Me.LbTotalL.Location = New System.Drawing.Point(493, 14)
        Me.LbTotalL.Name = "LbTotalL"
        Me.LbTotalL.Size = New System.Drawing.Size(76, 13)
        Me.LbTotalL.TabIndex = 142
        Me.LbTotalL.Text = "Total de linhas"
        '
        'LbCont
        '
        Me.LbCont.Enabled = False
        Me.LbCont.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbCont.Location = New System.Drawing.Point(583, 10)
        Me.LbCont.Name = "LbCont"
        Me.LbCont.Size = New System.Drawing.Size(50, 20)
        Me.LbCont.TabIndex = 141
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
        Me.LbProcu1.TabIndex = 131
        Me.LbProcu1.Text = "Procurando:"
        '
        'btnVoltar
        '
        Me.btnVoltar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVoltar.ForeColor = System.Drawing.Color.DarkBlue
        Me.btnVoltar.Location = New System.Drawing.Point(711, 466)
        Me.btnVoltar.Name = "btnVoltar"
        Me.btnVoltar.Size = New System.Drawing.Size(60, 24)
        Me.btnVoltar.TabIndex = 130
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
        Me.btnSave.TabIndex = 129
        Me.btnSave.Text = "Salvar Esquema"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnLocal
        '
        Me.btnLocal.Location = New System.Drawing.Point(786, 5)
        Me.btnLocal.Name = "btnLocal"
        Me.btnLocal.Size = New System.Drawing.Size(119, 23)
        Me.btnLocal.TabIndex = 127
        Me.btnLocal.Text = "Localizar Palavra"
        Me.btnLocal.UseVisualStyleBackColor = True
        '
        'TBPalavra
        '
        Me.TBPalavra.Location = New System.Drawing.Point(667, 7)
        Me.TBPalavra.Name = "TBPalavra"
        Me.TBPalavra.Size = New System.Drawing.Size(112, 20)
        Me.TBPalavra.TabIndex = 126
        '
        'LbProcur
        '
        Me.LbProcur.AutoSize = True
        Me.LbProcur.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbProcur.ForeColor = System.Drawing.Color.YellowGreen
        Me.LbProcur.Location = New System.Drawing.Point(114, 504)
        Me.LbProcur.Name = "LbProcur"
        Me.LbProcur.Size = New System.Drawing.Size(125, 20)
        Me.LbProcur.TabIndex = 125
        Me.LbProcur.Text = "Número da Nota"
        '
        'btnGrava
        '
        Me.btnGrava.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGrava.ForeColor = System.Drawing.Color.DarkBlue
        Me.btnGrava.Location = New System.Drawing.Point(779, 466)
        Me.btnGrava.Name = "btnGrava"
        Me.btnGrava.Size = New System.Drawing.Size(190, 24)
        Me.btnGrava.TabIndex = 124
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
        Me.dgvC.RowHeadersWidth = 20
        Me.dgvC.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
        Me.dgvC.Size = New System.Drawing.Size(960, 60)
        Me.dgvC.TabIndex = 123
        '
        'LbExpli1
        '
        Me.LbExpli1.AutoSize = True
        Me.LbExpli1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbExpli1.ForeColor = System.Drawing.Color.DarkBlue
        Me.LbExpli1.Location = New System.Drawing.Point(6, 528)
        Me.LbExpli1.Name = "LbExpli1"
        Me.LbExpli1.Size = New System.Drawing.Size(934, 15)
        Me.LbExpli1.TabIndex = 122
        Me.LbExpli1.Text = "Se necessário mude a linha selecionada, após clique no CAMPO onde está o dado proc" & _
            "urado, e depois em ""Marcar Posição do Dado"",  ou clique em ""Voltar"" para refazer" & _
            "."
        '
        'LbTitulo
        '
        Me.LbTitulo.AutoSize = True
        Me.LbTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbTitulo.ForeColor = System.Drawing.Color.DarkBlue
        Me.LbTitulo.Location = New System.Drawing.Point(3, 466)
        Me.LbTitulo.Name = "LbTitulo"
        Me.LbTitulo.Size = New System.Drawing.Size(234, 25)
        Me.LbTitulo.TabIndex = 121
        Me.LbTitulo.Text = "Criando um esquema"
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
        'lbDica
        '
        Me.lbDica.BackColor = System.Drawing.Color.GreenYellow
        Me.lbDica.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbDica.Location = New System.Drawing.Point(647, 222)
        Me.lbDica.Name = "lbDica"
        Me.lbDica.Size = New System.Drawing.Size(219, 28)
        Me.lbDica.TabIndex = 226
        Me.lbDica.Text = "Analisar por Item/Ativo"
        Me.lbDica.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbDica.Visible = False
        '
        'btnBMF
        '
        Me.btnBMF.BackColor = System.Drawing.Color.Yellow
        Me.btnBMF.Image = CType(resources.GetObject("btnBMF.Image"), System.Drawing.Image)
        Me.btnBMF.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBMF.Location = New System.Drawing.Point(912, 308)
        Me.btnBMF.Name = "btnBMF"
        Me.btnBMF.Size = New System.Drawing.Size(60, 23)
        Me.btnBMF.TabIndex = 221
        Me.btnBMF.Text = "       BMF"
        Me.btnBMF.UseVisualStyleBackColor = False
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
        Me.btAnalis.TabIndex = 224
        Me.btAnalis.Text = "          Item/Ativo"
        Me.btAnalis.UseVisualStyleBackColor = False
        '
        'btnApura
        '
        Me.btnApura.BackColor = System.Drawing.Color.Yellow
        Me.btnApura.Image = My.Resources.Resources.NOTE04
        Me.btnApura.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnApura.Location = New System.Drawing.Point(872, 265)
        Me.btnApura.Name = "btnApura"
        Me.btnApura.Size = New System.Drawing.Size(100, 23)
        Me.btnApura.TabIndex = 222
        Me.btnApura.Text = "     Carteira"
        Me.btnApura.UseVisualStyleBackColor = False
        '
        'btnRelacao
        '
        Me.btnRelacao.BackColor = System.Drawing.Color.Yellow
        Me.btnRelacao.Image = My.Resources.Resources.NOTE08
        Me.btnRelacao.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRelacao.Location = New System.Drawing.Point(872, 222)
        Me.btnRelacao.Name = "btnRelacao"
        Me.btnRelacao.Size = New System.Drawing.Size(100, 23)
        Me.btnRelacao.TabIndex = 215
        Me.btnRelacao.Text = "     Operações"
        Me.btnRelacao.UseVisualStyleBackColor = False
        '
        'btnItemAtivo
        '
        Me.btnItemAtivo.BackColor = System.Drawing.Color.Yellow
        Me.btnItemAtivo.Image = CType(resources.GetObject("btnItemAtivo.Image"), System.Drawing.Image)
        Me.btnItemAtivo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnItemAtivo.Location = New System.Drawing.Point(825, 136)
        Me.btnItemAtivo.Name = "btnItemAtivo"
        Me.btnItemAtivo.Size = New System.Drawing.Size(147, 23)
        Me.btnItemAtivo.TabIndex = 32
        Me.btnItemAtivo.Text = "      Adequar  Itens/Ativos"
        Me.btnItemAtivo.UseVisualStyleBackColor = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 400
        '
        'F3NCorretagem
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1004, 702)
        Me.Controls.Add(Me.PaLinhas)
        Me.Controls.Add(Me.PaComoFa)
        Me.Controls.Add(Me.lbDica)
        Me.Controls.Add(Me.btnVerLinha)
        Me.Controls.Add(Me.btnBMF)
        Me.Controls.Add(Me.btnFechar)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btAnalis)
        Me.Controls.Add(Me.btnApura)
        Me.Controls.Add(Me.btnRelacao)
        Me.Controls.Add(Me.btnItemAtivo)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "F3NCorretagem"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Dados da nota de corretagem"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.PanelOpen.ResumeLayout(False)
        Me.PanelOpen.PerformLayout()
        CType(Me.DGVOpen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PaComoFa.ResumeLayout(False)
        Me.PaComoFa.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.PaLinhas.ResumeLayout(False)
        Me.PaLinhas.PerformLayout()
        CType(Me.dgvC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
