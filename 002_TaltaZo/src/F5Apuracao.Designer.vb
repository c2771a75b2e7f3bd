Partial Class F5Apuracao
    Inherits System.Windows.Forms.Form

    'NOTA: o procedimento a seguir é necessário pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F5Apuracao))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage0 = New System.Windows.Forms.TabPage()
        Me.CBConsid = New System.Windows.Forms.CheckBox()
        Me.lbVejaGI = New System.Windows.Forms.Label()
        Me.LbPago0 = New System.Windows.Forms.Label()
        Me.DGVAJ = New System.Windows.Forms.DataGridView()
        Me.LbTituGI = New System.Windows.Forms.Label()
        Me.lbGIMes = New System.Windows.Forms.Label()
        Me.DGV0b = New System.Windows.Forms.DataGridView()
        Me.lbReCLP = New System.Windows.Forms.Label()
        Me.lbReCPC = New System.Windows.Forms.Label()
        Me.lbReCTe = New System.Windows.Forms.Label()
        Me.lbReCSo = New System.Windows.Forms.Label()
        Me.lbReCFu = New System.Windows.Forms.Label()
        Me.lbReCOp = New System.Windows.Forms.Label()
        Me.lbReCVi = New System.Windows.Forms.Label()
        Me.lbReCOd = New System.Windows.Forms.Label()
        Me.lbReCGI = New System.Windows.Forms.Label()
        Me.lbReCMe = New System.Windows.Forms.Label()
        Me.LbArqSelect0 = New System.Windows.Forms.Label()
        Me.LbOutras = New System.Windows.Forms.Label()
        Me.LbTitulo0 = New System.Windows.Forms.Label()
        Me.LbGanhosI = New System.Windows.Forms.Label()
        Me.DGV0 = New System.Windows.Forms.DataGridView()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LbPago1 = New System.Windows.Forms.Label()
        Me.lbReDLP = New System.Windows.Forms.Label()
        Me.lbReDPC = New System.Windows.Forms.Label()
        Me.lbReDSo = New System.Windows.Forms.Label()
        Me.lbReDFu = New System.Windows.Forms.Label()
        Me.lbReDOp = New System.Windows.Forms.Label()
        Me.lbReDVi = New System.Windows.Forms.Label()
        Me.lbReDMe = New System.Windows.Forms.Label()
        Me.LbArqSelect1 = New System.Windows.Forms.Label()
        Me.LbTitulo1 = New System.Windows.Forms.Label()
        Me.DGV1 = New System.Windows.Forms.DataGridView()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.btLPago1 = New System.Windows.Forms.Button()
        Me.LbIRRFaC = New System.Windows.Forms.Label()
        Me.LbCompen = New System.Windows.Forms.Label()
        Me.LbDoMes = New System.Windows.Forms.Label()
        Me.DGV_IR = New System.Windows.Forms.DataGridView()
        Me.LbDayMes = New System.Windows.Forms.Label()
        Me.LbComMes = New System.Windows.Forms.Label()
        Me.LbPago2 = New System.Windows.Forms.Label()
        Me.LbIRRFDT = New System.Windows.Forms.Label()
        Me.LbIRRFCo = New System.Windows.Forms.Label()
        Me.LbRestDT = New System.Windows.Forms.Label()
        Me.LbRestCO = New System.Windows.Forms.Label()
        Me.LbApos2 = New System.Windows.Forms.Label()
        Me.LbApos3 = New System.Windows.Forms.Label()
        Me.LbApos = New System.Windows.Forms.Label()
        Me.LbTotal2 = New System.Windows.Forms.Label()
        Me.LbTotal3 = New System.Windows.Forms.Label()
        Me.LbTotais1 = New System.Windows.Forms.Label()
        Me.lbIRCoMe = New System.Windows.Forms.Label()
        Me.lbIRaPa = New System.Windows.Forms.Label()
        Me.lbIRMeD = New System.Windows.Forms.Label()
        Me.lbIRDT20 = New System.Windows.Forms.Label()
        Me.lbIRSo = New System.Windows.Forms.Label()
        Me.lbIRIg = New System.Windows.Forms.Label()
        Me.lbIRLDT = New System.Windows.Forms.Label()
        Me.lbIRCoM1 = New System.Windows.Forms.Label()
        Me.lbIRCo15 = New System.Windows.Forms.Label()
        Me.lbIRLuCo = New System.Windows.Forms.Label()
        Me.lbIRCMe = New System.Windows.Forms.Label()
        Me.btnSimular = New System.Windows.Forms.Button()
        Me.LbArqSelect2 = New System.Windows.Forms.Label()
        Me.LbTitulo2 = New System.Windows.Forms.Label()
        Me.DGV2 = New System.Windows.Forms.DataGridView()
        Me.btnDayTr = New System.Windows.Forms.Button()
        Me.btnComum = New System.Windows.Forms.Button()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.btnItemAtivo = New System.Windows.Forms.Button()
        Me.PAlugada = New System.Windows.Forms.Panel()
        Me.CBAlugada = New System.Windows.Forms.CheckBox()
        Me.btnDiagnostico = New System.Windows.Forms.Button()
        Me.LbPago3 = New System.Windows.Forms.Label()
        Me.LbUltima = New System.Windows.Forms.Label()
        Me.TBCdeFII = New System.Windows.Forms.TextBox()
        Me.LbCdeFII = New System.Windows.Forms.Label()
        Me.TBVFutur = New System.Windows.Forms.TextBox()
        Me.LbVFuturo = New System.Windows.Forms.Label()
        Me.TBCFutur = New System.Windows.Forms.TextBox()
        Me.LbCFuturo = New System.Windows.Forms.Label()
        Me.TBCTermo = New System.Windows.Forms.TextBox()
        Me.TBVOpcao = New System.Windows.Forms.TextBox()
        Me.TBCOpcao = New System.Windows.Forms.TextBox()
        Me.TBVaVis = New System.Windows.Forms.TextBox()
        Me.TBCaVis = New System.Windows.Forms.TextBox()
        Me.LbCompradoTer = New System.Windows.Forms.Label()
        Me.LbVendidoOpc = New System.Windows.Forms.Label()
        Me.LbCompradoOpc = New System.Windows.Forms.Label()
        Me.LbVendidoAVis = New System.Windows.Forms.Label()
        Me.LbCompradoAVis = New System.Windows.Forms.Label()
        Me.LbTotais = New System.Windows.Forms.Label()
        Me.DGV_PF = New System.Windows.Forms.DataGridView()
        Me.LbCarVM = New System.Windows.Forms.Label()
        Me.LbCarVP = New System.Windows.Forms.Label()
        Me.LbCarQt = New System.Windows.Forms.Label()
        Me.LbCarIt = New System.Windows.Forms.Label()
        Me.LbCarPr = New System.Windows.Forms.Label()
        Me.LbCarMe = New System.Windows.Forms.Label()
        Me.LbCarCV = New System.Windows.Forms.Label()
        Me.LbCarDt = New System.Windows.Forms.Label()
        Me.LbArqSelect3 = New System.Windows.Forms.Label()
        Me.LbTitulo3 = New System.Windows.Forms.Label()
        Me.DGV3 = New System.Windows.Forms.DataGridView()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.RSintetico = New System.Windows.Forms.RadioButton()
        Me.RAnalitico = New System.Windows.Forms.RadioButton()
        Me.btPDFRea = New System.Windows.Forms.Button()
        Me.btnImprimir = New System.Windows.Forms.Button()
        Me.LbPago4 = New System.Windows.Forms.Label()
        Me.LbQtReal = New System.Windows.Forms.Label()
        Me.LbReaMei = New System.Windows.Forms.Label()
        Me.LbReaDFu = New System.Windows.Forms.Label()
        Me.LbReaDO = New System.Windows.Forms.Label()
        Me.LbReaDV = New System.Windows.Forms.Label()
        Me.LbReaCFu = New System.Windows.Forms.Label()
        Me.LbReaCT = New System.Windows.Forms.Label()
        Me.LbReaDt = New System.Windows.Forms.Label()
        Me.LbReaNt = New System.Windows.Forms.Label()
        Me.LbReaIt = New System.Windows.Forms.Label()
        Me.LbReaCV = New System.Windows.Forms.Label()
        Me.LbReaCO = New System.Windows.Forms.Label()
        Me.LbArqSelect4 = New System.Windows.Forms.Label()
        Me.LbTitulo5 = New System.Windows.Forms.Label()
        Me.DGV4 = New System.Windows.Forms.DataGridView()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.Lb2 = New System.Windows.Forms.Label()
        Me.Lb1 = New System.Windows.Forms.Label()
        Me.btnInfo5 = New System.Windows.Forms.Button()
        Me.LbReaDF25 = New System.Windows.Forms.Label()
        Me.LbReaDF15 = New System.Windows.Forms.Label()
        Me.LbReaCFOu5 = New System.Windows.Forms.Label()
        Me.LbReaCF25 = New System.Windows.Forms.Label()
        Me.btAtuCol = New System.Windows.Forms.Button()
        Me.TBoxIte2 = New System.Windows.Forms.TextBox()
        Me.TBoxIte1 = New System.Windows.Forms.TextBox()
        Me.LbDigite = New System.Windows.Forms.Label()
        Me.LbPago5 = New System.Windows.Forms.Label()
        Me.LbQtReal5 = New System.Windows.Forms.Label()
        Me.LbReaMei5 = New System.Windows.Forms.Label()
        Me.LbReaDFOu5 = New System.Windows.Forms.Label()
        Me.LbReaDO5 = New System.Windows.Forms.Label()
        Me.LbReaDV5 = New System.Windows.Forms.Label()
        Me.LbReaCF15 = New System.Windows.Forms.Label()
        Me.LbReaCT5 = New System.Windows.Forms.Label()
        Me.LbReaDt5 = New System.Windows.Forms.Label()
        Me.LbReaNt5 = New System.Windows.Forms.Label()
        Me.LbReaIt5 = New System.Windows.Forms.Label()
        Me.LbReaCV5 = New System.Windows.Forms.Label()
        Me.LbReaCO5 = New System.Windows.Forms.Label()
        Me.LbArqSelect5 = New System.Windows.Forms.Label()
        Me.LbTitDeta = New System.Windows.Forms.Label()
        Me.DGV5 = New System.Windows.Forms.DataGridView()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.LbSeREst = New System.Windows.Forms.Label()
        Me.LbIRaPagar = New System.Windows.Forms.Label()
        Me.LbIRaComp = New System.Windows.Forms.Label()
        Me.LbIRdMes = New System.Windows.Forms.Label()
        Me.LbIRAnte = New System.Windows.Forms.Label()
        Me.LbAtencao = New System.Windows.Forms.Label()
        Me.Lb_FII = New System.Windows.Forms.Label()
        Me.LbPago6 = New System.Windows.Forms.Label()
        Me.LbIRPago = New System.Windows.Forms.Label()
        Me.LbPrej = New System.Windows.Forms.Label()
        Me.LbImpDev = New System.Windows.Forms.Label()
        Me.LbAliqu = New System.Windows.Forms.Label()
        Me.LbBaseC = New System.Windows.Forms.Label()
        Me.LbRNeg = New System.Windows.Forms.Label()
        Me.LbRLMes = New System.Windows.Forms.Label()
        Me.LbMesFii = New System.Windows.Forms.Label()
        Me.LbArqSelect6 = New System.Windows.Forms.Label()
        Me.LbTitulo6 = New System.Windows.Forms.Label()
        Me.DGV6 = New System.Windows.Forms.DataGridView()
        Me.btLPago2 = New System.Windows.Forms.Button()
        Me.btItemAtivo2 = New System.Windows.Forms.Button()
        Me.LbConclu = New System.Windows.Forms.Label()
        Me.lbDica = New System.Windows.Forms.Label()
        Me.pd0 = New System.Drawing.Printing.PrintDocument()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.CBDtLimi = New System.Windows.Forms.ComboBox()
        Me.LbData = New System.Windows.Forms.Label()
        Me.btnLiberar = New System.Windows.Forms.Button()
        Me.pd0_pdf = New System.Drawing.Printing.PrintDocument()
        Me.btAnalis = New System.Windows.Forms.Button()
        Me.btConval = New System.Windows.Forms.Button()
        Me.btnOper1 = New System.Windows.Forms.Button()
        Me.btnBOV = New System.Windows.Forms.Button()
        Me.btnRegistros = New System.Windows.Forms.Button()
        Me.btnBMF = New System.Windows.Forms.Button()
        Me.btnATUALIZAR_PLANILHAS = New System.Windows.Forms.Button()
        Me.btnFechar = New System.Windows.Forms.Button()
        Me.btnParaQ = New System.Windows.Forms.Button()
        Me.btnPI = New System.Windows.Forms.Button()
        Me.btnPreju = New System.Windows.Forms.Button()
        Me.btnCusto = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.TabPage0.SuspendLayout()
        CType(Me.DGVAJ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGV0b, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGV0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage1.SuspendLayout()
        CType(Me.DGV1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.DGV_IR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGV2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        Me.PAlugada.SuspendLayout()
        CType(Me.DGV_PF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGV3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        CType(Me.DGV4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        CType(Me.DGV5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage6.SuspendLayout()
        CType(Me.DGV6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage0)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Location = New System.Drawing.Point(2, 12)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(1)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Padding = New System.Drawing.Point(1, 2)
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1068, 482)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage0
        '
        Me.TabPage0.Controls.Add(Me.CBConsid)
        Me.TabPage0.Controls.Add(Me.lbVejaGI)
        Me.TabPage0.Controls.Add(Me.LbPago0)
        Me.TabPage0.Controls.Add(Me.DGVAJ)
        Me.TabPage0.Controls.Add(Me.LbTituGI)
        Me.TabPage0.Controls.Add(Me.lbGIMes)
        Me.TabPage0.Controls.Add(Me.DGV0b)
        Me.TabPage0.Controls.Add(Me.lbReCLP)
        Me.TabPage0.Controls.Add(Me.lbReCPC)
        Me.TabPage0.Controls.Add(Me.lbReCTe)
        Me.TabPage0.Controls.Add(Me.lbReCSo)
        Me.TabPage0.Controls.Add(Me.lbReCFu)
        Me.TabPage0.Controls.Add(Me.lbReCOp)
        Me.TabPage0.Controls.Add(Me.lbReCVi)
        Me.TabPage0.Controls.Add(Me.lbReCOd)
        Me.TabPage0.Controls.Add(Me.lbReCGI)
        Me.TabPage0.Controls.Add(Me.lbReCMe)
        Me.TabPage0.Controls.Add(Me.LbArqSelect0)
        Me.TabPage0.Controls.Add(Me.LbOutras)
        Me.TabPage0.Controls.Add(Me.LbTitulo0)
        Me.TabPage0.Controls.Add(Me.LbGanhosI)
        Me.TabPage0.Controls.Add(Me.DGV0)
        Me.TabPage0.Location = New System.Drawing.Point(4, 20)
        Me.TabPage0.Name = "TabPage0"
        Me.TabPage0.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage0.Size = New System.Drawing.Size(1060, 458)
        Me.TabPage0.TabIndex = 0
        Me.TabPage0.Text = " Resultados - Op. COMUNS    "
        Me.TabPage0.UseVisualStyleBackColor = True
        '
        'CBConsid
        '
        Me.CBConsid.AutoSize = True
        Me.CBConsid.BackColor = System.Drawing.Color.Yellow
        Me.CBConsid.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBConsid.Location = New System.Drawing.Point(100, 371)
        Me.CBConsid.Name = "CBConsid"
        Me.CBConsid.Size = New System.Drawing.Size(361, 16)
        Me.CBConsid.TabIndex = 249
        Me.CBConsid.Text = "Considerar os Outros Custos/Despesas para o cálculo da Apuração de Resultados"
        Me.CBConsid.UseVisualStyleBackColor = False
        '
        'lbVejaGI
        '
        Me.lbVejaGI.BackColor = System.Drawing.Color.Yellow
        Me.lbVejaGI.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbVejaGI.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbVejaGI.ForeColor = System.Drawing.Color.Blue
        Me.lbVejaGI.Location = New System.Drawing.Point(917, 40)
        Me.lbVejaGI.Name = "lbVejaGI"
        Me.lbVejaGI.Size = New System.Drawing.Size(119, 161)
        Me.lbVejaGI.TabIndex = 224
        Me.lbVejaGI.Text = "Se houver " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Ganhos Isentos" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "nesta tab" & _
            "ela lance os valores em ""Rendimentos Isentos e Não Tributáveis""."
        Me.lbVejaGI.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LbPago0
        '
        Me.LbPago0.BackColor = System.Drawing.Color.Aqua
        Me.LbPago0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbPago0.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbPago0.Location = New System.Drawing.Point(160, 130)
        Me.LbPago0.Name = "LbPago0"
        Me.LbPago0.Padding = New System.Windows.Forms.Padding(105, 0, 105, 0)
        Me.LbPago0.Size = New System.Drawing.Size(590, 230)
        Me.LbPago0.TabIndex = 223
        Me.LbPago0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DGVAJ
        '
        Me.DGVAJ.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVAJ.Location = New System.Drawing.Point(700, 16)
        Me.DGVAJ.Name = "DGVAJ"
        Me.DGVAJ.Size = New System.Drawing.Size(12, 12)
        Me.DGVAJ.TabIndex = 45
        Me.DGVAJ.Visible = False
        '
        'LbTituGI
        '
        Me.LbTituGI.AutoSize = True
        Me.LbTituGI.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbTituGI.Location = New System.Drawing.Point(758, 16)
        Me.LbTituGI.Name = "LbTituGI"
        Me.LbTituGI.Size = New System.Drawing.Size(154, 15)
        Me.LbTituGI.TabIndex = 44
        Me.LbTituGI.Text = "Venda à Vista < 20.000"
        '
        'lbGIMes
        '
        Me.lbGIMes.BackColor = System.Drawing.Color.Khaki
        Me.lbGIMes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbGIMes.Location = New System.Drawing.Point(756, 40)
        Me.lbGIMes.Name = "lbGIMes"
        Me.lbGIMes.Size = New System.Drawing.Size(77, 33)
        Me.lbGIMes.TabIndex = 42
        Me.lbGIMes.Text = "Mês"
        Me.lbGIMes.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DGV0b
        '
        Me.DGV0b.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV0b.ColumnHeadersVisible = False
        Me.DGV0b.Enabled = False
        Me.DGV0b.Location = New System.Drawing.Point(756, 74)
        Me.DGV0b.Name = "DGV0b"
        Me.DGV0b.ReadOnly = True
        Me.DGV0b.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.DGV0b.Size = New System.Drawing.Size(155, 289)
        Me.DGV0b.TabIndex = 41
        '
        'lbReCLP
        '
        Me.lbReCLP.BackColor = System.Drawing.Color.Khaki
        Me.lbReCLP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbReCLP.Location = New System.Drawing.Point(626, 40)
        Me.lbReCLP.Name = "lbReCLP"
        Me.lbReCLP.Size = New System.Drawing.Size(86, 33)
        Me.lbReCLP.TabIndex = 37
        Me.lbReCLP.Text = "Lucro/Prejuízo fim deste Mês"
        Me.lbReCLP.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbReCPC
        '
        Me.lbReCPC.BackColor = System.Drawing.Color.Khaki
        Me.lbReCPC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbReCPC.Location = New System.Drawing.Point(546, 40)
        Me.lbReCPC.Name = "lbReCPC"
        Me.lbReCPC.Size = New System.Drawing.Size(80, 33)
        Me.lbReCPC.TabIndex = 36
        Me.lbReCPC.Text = "Prej anterior a Compensar"
        Me.lbReCPC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbReCTe
        '
        Me.lbReCTe.BackColor = System.Drawing.Color.Khaki
        Me.lbReCTe.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbReCTe.Location = New System.Drawing.Point(302, 40)
        Me.lbReCTe.Name = "lbReCTe"
        Me.lbReCTe.Size = New System.Drawing.Size(80, 33)
        Me.lbReCTe.TabIndex = 35
        Me.lbReCTe.Text = "Termo"
        Me.lbReCTe.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbReCSo
        '
        Me.lbReCSo.BackColor = System.Drawing.Color.Khaki
        Me.lbReCSo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbReCSo.Location = New System.Drawing.Point(462, 40)
        Me.lbReCSo.Name = "lbReCSo"
        Me.lbReCSo.Size = New System.Drawing.Size(84, 33)
        Me.lbReCSo.TabIndex = 34
        Me.lbReCSo.Text = "Soma Vis+Op+Te+Fu"
        Me.lbReCSo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbReCFu
        '
        Me.lbReCFu.BackColor = System.Drawing.Color.Khaki
        Me.lbReCFu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbReCFu.Location = New System.Drawing.Point(382, 40)
        Me.lbReCFu.Name = "lbReCFu"
        Me.lbReCFu.Size = New System.Drawing.Size(80, 33)
        Me.lbReCFu.TabIndex = 33
        Me.lbReCFu.Text = "Futuro"
        Me.lbReCFu.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbReCOp
        '
        Me.lbReCOp.BackColor = System.Drawing.Color.Khaki
        Me.lbReCOp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbReCOp.Location = New System.Drawing.Point(222, 40)
        Me.lbReCOp.Name = "lbReCOp"
        Me.lbReCOp.Size = New System.Drawing.Size(80, 33)
        Me.lbReCOp.TabIndex = 32
        Me.lbReCOp.Text = "Opção"
        Me.lbReCOp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbReCVi
        '
        Me.lbReCVi.BackColor = System.Drawing.Color.Khaki
        Me.lbReCVi.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbReCVi.Location = New System.Drawing.Point(142, 40)
        Me.lbReCVi.Name = "lbReCVi"
        Me.lbReCVi.Size = New System.Drawing.Size(80, 33)
        Me.lbReCVi.TabIndex = 31
        Me.lbReCVi.Text = "À Vista Ação"
        Me.lbReCVi.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbReCOd
        '
        Me.lbReCOd.BackColor = System.Drawing.Color.Khaki
        Me.lbReCOd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbReCOd.Location = New System.Drawing.Point(80, 40)
        Me.lbReCOd.Name = "lbReCOd"
        Me.lbReCOd.Size = New System.Drawing.Size(62, 33)
        Me.lbReCOd.TabIndex = 30
        Me.lbReCOd.Text = "Outros Custos/D"
        Me.lbReCOd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbReCGI
        '
        Me.lbReCGI.BackColor = System.Drawing.Color.Khaki
        Me.lbReCGI.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbReCGI.Location = New System.Drawing.Point(833, 40)
        Me.lbReCGI.Name = "lbReCGI"
        Me.lbReCGI.Size = New System.Drawing.Size(78, 33)
        Me.lbReCGI.TabIndex = 29
        Me.lbReCGI.Text = "Ganhos Isentos"
        Me.lbReCGI.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbReCMe
        '
        Me.lbReCMe.BackColor = System.Drawing.Color.Khaki
        Me.lbReCMe.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbReCMe.Location = New System.Drawing.Point(4, 40)
        Me.lbReCMe.Name = "lbReCMe"
        Me.lbReCMe.Size = New System.Drawing.Size(76, 33)
        Me.lbReCMe.TabIndex = 28
        Me.lbReCMe.Text = "Mês"
        Me.lbReCMe.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbArqSelect0
        '
        Me.LbArqSelect0.AutoSize = True
        Me.LbArqSelect0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbArqSelect0.Location = New System.Drawing.Point(0, 8)
        Me.LbArqSelect0.Name = "LbArqSelect0"
        Me.LbArqSelect0.Size = New System.Drawing.Size(62, 13)
        Me.LbArqSelect0.TabIndex = 4
        Me.LbArqSelect0.Text = "ArqSelect"
        '
        'LbOutras
        '
        Me.LbOutras.Location = New System.Drawing.Point(6, 390)
        Me.LbOutras.Name = "LbOutras"
        Me.LbOutras.Size = New System.Drawing.Size(1030, 30)
        Me.LbOutras.TabIndex = 3
        Me.LbOutras.Text = resources.GetString("LbOutras.Text")
        '
        'LbTitulo0
        '
        Me.LbTitulo0.AutoSize = True
        Me.LbTitulo0.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbTitulo0.Location = New System.Drawing.Point(220, 18)
        Me.LbTitulo0.Name = "LbTitulo0"
        Me.LbTitulo0.Size = New System.Drawing.Size(375, 16)
        Me.LbTitulo0.TabIndex = 2
        Me.LbTitulo0.Text = "Lucro/Prejuízo de Operações COMUNS  -  Tributadas"
        '
        'LbGanhosI
        '
        Me.LbGanhosI.Location = New System.Drawing.Point(6, 424)
        Me.LbGanhosI.Name = "LbGanhosI"
        Me.LbGanhosI.Size = New System.Drawing.Size(1030, 28)
        Me.LbGanhosI.TabIndex = 1
        Me.LbGanhosI.Text = resources.GetString("LbGanhosI.Text")
        '
        'DGV0
        '
        Me.DGV0.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV0.ColumnHeadersVisible = False
        Me.DGV0.Enabled = False
        Me.DGV0.Location = New System.Drawing.Point(3, 74)
        Me.DGV0.Name = "DGV0"
        Me.DGV0.ReadOnly = True
        Me.DGV0.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.DGV0.Size = New System.Drawing.Size(709, 289)
        Me.DGV0.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.LbPago1)
        Me.TabPage1.Controls.Add(Me.lbReDLP)
        Me.TabPage1.Controls.Add(Me.lbReDPC)
        Me.TabPage1.Controls.Add(Me.lbReDSo)
        Me.TabPage1.Controls.Add(Me.lbReDFu)
        Me.TabPage1.Controls.Add(Me.lbReDOp)
        Me.TabPage1.Controls.Add(Me.lbReDVi)
        Me.TabPage1.Controls.Add(Me.lbReDMe)
        Me.TabPage1.Controls.Add(Me.LbArqSelect1)
        Me.TabPage1.Controls.Add(Me.LbTitulo1)
        Me.TabPage1.Controls.Add(Me.DGV1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 20)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1060, 458)
        Me.TabPage1.TabIndex = 5
        Me.TabPage1.Text = " Resultados - Op. DAY-TRADE    "
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(6, 400)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(940, 30)
        Me.Label2.TabIndex = 225
        Me.Label2.Text = resources.GetString("Label2.Text")
        '
        'LbPago1
        '
        Me.LbPago1.BackColor = System.Drawing.Color.Aqua
        Me.LbPago1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbPago1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbPago1.Location = New System.Drawing.Point(100, 130)
        Me.LbPago1.Name = "LbPago1"
        Me.LbPago1.Padding = New System.Windows.Forms.Padding(105, 0, 105, 0)
        Me.LbPago1.Size = New System.Drawing.Size(590, 230)
        Me.LbPago1.TabIndex = 224
        Me.LbPago1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbReDLP
        '
        Me.lbReDLP.BackColor = System.Drawing.Color.Khaki
        Me.lbReDLP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbReDLP.Location = New System.Drawing.Point(484, 40)
        Me.lbReDLP.Name = "lbReDLP"
        Me.lbReDLP.Size = New System.Drawing.Size(86, 33)
        Me.lbReDLP.TabIndex = 50
        Me.lbReDLP.Text = "Lucro/Prejuízo fim deste Mês"
        Me.lbReDLP.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbReDPC
        '
        Me.lbReDPC.BackColor = System.Drawing.Color.Khaki
        Me.lbReDPC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbReDPC.Location = New System.Drawing.Point(404, 40)
        Me.lbReDPC.Name = "lbReDPC"
        Me.lbReDPC.Size = New System.Drawing.Size(80, 33)
        Me.lbReDPC.TabIndex = 49
        Me.lbReDPC.Text = "Prej anterior a Compensar"
        Me.lbReDPC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbReDSo
        '
        Me.lbReDSo.BackColor = System.Drawing.Color.Khaki
        Me.lbReDSo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbReDSo.Location = New System.Drawing.Point(320, 40)
        Me.lbReDSo.Name = "lbReDSo"
        Me.lbReDSo.Size = New System.Drawing.Size(84, 33)
        Me.lbReDSo.TabIndex = 47
        Me.lbReDSo.Text = "Soma Vis+Opç+Fut"
        Me.lbReDSo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbReDFu
        '
        Me.lbReDFu.BackColor = System.Drawing.Color.Khaki
        Me.lbReDFu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbReDFu.Location = New System.Drawing.Point(240, 40)
        Me.lbReDFu.Name = "lbReDFu"
        Me.lbReDFu.Size = New System.Drawing.Size(80, 33)
        Me.lbReDFu.TabIndex = 46
        Me.lbReDFu.Text = "Futuro"
        Me.lbReDFu.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbReDOp
        '
        Me.lbReDOp.BackColor = System.Drawing.Color.Khaki
        Me.lbReDOp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbReDOp.Location = New System.Drawing.Point(160, 40)
        Me.lbReDOp.Name = "lbReDOp"
        Me.lbReDOp.Size = New System.Drawing.Size(80, 33)
        Me.lbReDOp.TabIndex = 45
        Me.lbReDOp.Text = "Opção"
        Me.lbReDOp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbReDVi
        '
        Me.lbReDVi.BackColor = System.Drawing.Color.Khaki
        Me.lbReDVi.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbReDVi.Location = New System.Drawing.Point(80, 40)
        Me.lbReDVi.Name = "lbReDVi"
        Me.lbReDVi.Size = New System.Drawing.Size(80, 33)
        Me.lbReDVi.TabIndex = 44
        Me.lbReDVi.Text = "À Vista Ação"
        Me.lbReDVi.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbReDMe
        '
        Me.lbReDMe.BackColor = System.Drawing.Color.Khaki
        Me.lbReDMe.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbReDMe.Location = New System.Drawing.Point(4, 40)
        Me.lbReDMe.Name = "lbReDMe"
        Me.lbReDMe.Size = New System.Drawing.Size(76, 33)
        Me.lbReDMe.TabIndex = 41
        Me.lbReDMe.Text = "Mês"
        Me.lbReDMe.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbArqSelect1
        '
        Me.LbArqSelect1.AutoSize = True
        Me.LbArqSelect1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbArqSelect1.Location = New System.Drawing.Point(0, 8)
        Me.LbArqSelect1.Name = "LbArqSelect1"
        Me.LbArqSelect1.Size = New System.Drawing.Size(62, 13)
        Me.LbArqSelect1.TabIndex = 5
        Me.LbArqSelect1.Text = "ArqSelect"
        '
        'LbTitulo1
        '
        Me.LbTitulo1.AutoSize = True
        Me.LbTitulo1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbTitulo1.Location = New System.Drawing.Point(220, 18)
        Me.LbTitulo1.Name = "LbTitulo1"
        Me.LbTitulo1.Size = New System.Drawing.Size(302, 16)
        Me.LbTitulo1.TabIndex = 3
        Me.LbTitulo1.Text = "Lucro/Prejuízo de Operações DAY-TRADE"
        '
        'DGV1
        '
        Me.DGV1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV1.ColumnHeadersVisible = False
        Me.DGV1.Enabled = False
        Me.DGV1.Location = New System.Drawing.Point(3, 74)
        Me.DGV1.Name = "DGV1"
        Me.DGV1.ReadOnly = True
        Me.DGV1.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.DGV1.Size = New System.Drawing.Size(567, 289)
        Me.DGV1.TabIndex = 1
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.btLPago1)
        Me.TabPage2.Controls.Add(Me.LbIRRFaC)
        Me.TabPage2.Controls.Add(Me.LbCompen)
        Me.TabPage2.Controls.Add(Me.LbDoMes)
        Me.TabPage2.Controls.Add(Me.DGV_IR)
        Me.TabPage2.Controls.Add(Me.LbDayMes)
        Me.TabPage2.Controls.Add(Me.LbComMes)
        Me.TabPage2.Controls.Add(Me.LbPago2)
        Me.TabPage2.Controls.Add(Me.LbIRRFDT)
        Me.TabPage2.Controls.Add(Me.LbIRRFCo)
        Me.TabPage2.Controls.Add(Me.LbRestDT)
        Me.TabPage2.Controls.Add(Me.LbRestCO)
        Me.TabPage2.Controls.Add(Me.LbApos2)
        Me.TabPage2.Controls.Add(Me.LbApos3)
        Me.TabPage2.Controls.Add(Me.LbApos)
        Me.TabPage2.Controls.Add(Me.LbTotal2)
        Me.TabPage2.Controls.Add(Me.LbTotal3)
        Me.TabPage2.Controls.Add(Me.LbTotais1)
        Me.TabPage2.Controls.Add(Me.lbIRCoMe)
        Me.TabPage2.Controls.Add(Me.lbIRaPa)
        Me.TabPage2.Controls.Add(Me.lbIRMeD)
        Me.TabPage2.Controls.Add(Me.lbIRDT20)
        Me.TabPage2.Controls.Add(Me.lbIRSo)
        Me.TabPage2.Controls.Add(Me.lbIRIg)
        Me.TabPage2.Controls.Add(Me.lbIRLDT)
        Me.TabPage2.Controls.Add(Me.lbIRCoM1)
        Me.TabPage2.Controls.Add(Me.lbIRCo15)
        Me.TabPage2.Controls.Add(Me.lbIRLuCo)
        Me.TabPage2.Controls.Add(Me.lbIRCMe)
        Me.TabPage2.Controls.Add(Me.btnSimular)
        Me.TabPage2.Controls.Add(Me.LbArqSelect2)
        Me.TabPage2.Controls.Add(Me.LbTitulo2)
        Me.TabPage2.Controls.Add(Me.DGV2)
        Me.TabPage2.Controls.Add(Me.btnDayTr)
        Me.TabPage2.Controls.Add(Me.btnComum)
        Me.TabPage2.Location = New System.Drawing.Point(4, 20)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1060, 458)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = " Imposto de Renda    "
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'btLPago1
        '
        Me.btLPago1.BackColor = System.Drawing.Color.Yellow
        Me.btLPago1.Image = My.Resources.Resources.Imposto
        Me.btLPago1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btLPago1.Location = New System.Drawing.Point(806, 340)
        Me.btLPago1.Name = "btLPago1"
        Me.btLPago1.Size = New System.Drawing.Size(126, 23)
        Me.btLPago1.TabIndex = 234
        Me.btLPago1.Text = "        Imposto Pago"
        Me.btLPago1.UseVisualStyleBackColor = False
        '
        'LbIRRFaC
        '
        Me.LbIRRFaC.AutoSize = True
        Me.LbIRRFaC.Location = New System.Drawing.Point(572, 26)
        Me.LbIRRFaC.Name = "LbIRRFaC"
        Me.LbIRRFaC.Size = New System.Drawing.Size(106, 13)
        Me.LbIRRFaC.TabIndex = 240
        Me.LbIRRFaC.Text = "IRRFs compensados"
        '
        'LbCompen
        '
        Me.LbCompen.BackColor = System.Drawing.Color.Ivory
        Me.LbCompen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbCompen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbCompen.Location = New System.Drawing.Point(604, 240)
        Me.LbCompen.Name = "LbCompen"
        Me.LbCompen.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.LbCompen.Size = New System.Drawing.Size(196, 119)
        Me.LbCompen.TabIndex = 238
        Me.LbCompen.Text = "*   Restou R$ 708,55 de IRRF de operações COMUNS não compensado." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Lance este valo" & _
            "r em ""Imposto Pago/Retido"", na Declaração Anual do IR, conforme Lei 11.033/2004."
        Me.LbCompen.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LbCompen.Visible = False
        '
        'LbDoMes
        '
        Me.LbDoMes.AutoSize = True
        Me.LbDoMes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbDoMes.Location = New System.Drawing.Point(14, 386)
        Me.LbDoMes.Name = "LbDoMes"
        Me.LbDoMes.Size = New System.Drawing.Size(81, 13)
        Me.LbDoMes.TabIndex = 239
        Me.LbDoMes.Text = "IRRF do Mês"
        '
        'DGV_IR
        '
        Me.DGV_IR.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_IR.Enabled = False
        Me.DGV_IR.Location = New System.Drawing.Point(110, 380)
        Me.DGV_IR.Name = "DGV_IR"
        Me.DGV_IR.ReadOnly = True
        Me.DGV_IR.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.DGV_IR.Size = New System.Drawing.Size(822, 66)
        Me.DGV_IR.TabIndex = 0
        Me.DGV_IR.TabStop = False
        '
        'LbDayMes
        '
        Me.LbDayMes.AutoSize = True
        Me.LbDayMes.Location = New System.Drawing.Point(14, 428)
        Me.LbDayMes.Name = "LbDayMes"
        Me.LbDayMes.Size = New System.Drawing.Size(90, 13)
        Me.LbDayMes.TabIndex = 234
        Me.LbDayMes.Text = "IR Day-Tr. Retido"
        '
        'LbComMes
        '
        Me.LbComMes.AutoSize = True
        Me.LbComMes.Location = New System.Drawing.Point(14, 408)
        Me.LbComMes.Name = "LbComMes"
        Me.LbComMes.Size = New System.Drawing.Size(90, 13)
        Me.LbComMes.TabIndex = 233
        Me.LbComMes.Text = "IR Comum Retido"
        '
        'LbPago2
        '
        Me.LbPago2.BackColor = System.Drawing.Color.Aqua
        Me.LbPago2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbPago2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbPago2.Location = New System.Drawing.Point(180, 130)
        Me.LbPago2.Name = "LbPago2"
        Me.LbPago2.Padding = New System.Windows.Forms.Padding(105, 0, 105, 0)
        Me.LbPago2.Size = New System.Drawing.Size(590, 230)
        Me.LbPago2.TabIndex = 224
        Me.LbPago2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbIRRFDT
        '
        Me.LbIRRFDT.BackColor = System.Drawing.Color.Khaki
        Me.LbIRRFDT.Location = New System.Drawing.Point(824, 134)
        Me.LbIRRFDT.Name = "LbIRRFDT"
        Me.LbIRRFDT.Size = New System.Drawing.Size(62, 16)
        Me.LbIRRFDT.TabIndex = 137
        Me.LbIRRFDT.Text = "0,00"
        Me.LbIRRFDT.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LbIRRFCo
        '
        Me.LbIRRFCo.BackColor = System.Drawing.Color.Khaki
        Me.LbIRRFCo.Location = New System.Drawing.Point(824, 94)
        Me.LbIRRFCo.Name = "LbIRRFCo"
        Me.LbIRRFCo.Size = New System.Drawing.Size(62, 16)
        Me.LbIRRFCo.TabIndex = 136
        Me.LbIRRFCo.Text = "0,00"
        Me.LbIRRFCo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LbRestDT
        '
        Me.LbRestDT.BackColor = System.Drawing.Color.Khaki
        Me.LbRestDT.Location = New System.Drawing.Point(824, 306)
        Me.LbRestDT.Name = "LbRestDT"
        Me.LbRestDT.Size = New System.Drawing.Size(62, 16)
        Me.LbRestDT.TabIndex = 135
        Me.LbRestDT.Text = "0,00"
        Me.LbRestDT.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LbRestCO
        '
        Me.LbRestCO.BackColor = System.Drawing.Color.Khaki
        Me.LbRestCO.Location = New System.Drawing.Point(824, 266)
        Me.LbRestCO.Name = "LbRestCO"
        Me.LbRestCO.Size = New System.Drawing.Size(62, 16)
        Me.LbRestCO.TabIndex = 134
        Me.LbRestCO.Text = "0,00"
        Me.LbRestCO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LbApos2
        '
        Me.LbApos2.AutoSize = True
        Me.LbApos2.Location = New System.Drawing.Point(814, 250)
        Me.LbApos2.Name = "LbApos2"
        Me.LbApos2.Size = New System.Drawing.Size(99, 13)
        Me.LbApos2.TabIndex = 58
        Me.LbApos2.Text = "* Operação Comum"
        '
        'LbApos3
        '
        Me.LbApos3.AutoSize = True
        Me.LbApos3.Location = New System.Drawing.Point(814, 290)
        Me.LbApos3.Name = "LbApos3"
        Me.LbApos3.Size = New System.Drawing.Size(118, 13)
        Me.LbApos3.TabIndex = 57
        Me.LbApos3.Text = "** Operação Day-Trade"
        '
        'LbApos
        '
        Me.LbApos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbApos.Location = New System.Drawing.Point(800, 170)
        Me.LbApos.Name = "LbApos"
        Me.LbApos.Size = New System.Drawing.Size(136, 78)
        Me.LbApos.TabIndex = 56
        Me.LbApos.Text = "Estes são os IRRFs que não puderam ser compensados com o IR a Pagar até 31/12, ne" & _
            "m nesta tabela, nem na tabela FII."
        '
        'LbTotal2
        '
        Me.LbTotal2.AutoSize = True
        Me.LbTotal2.Location = New System.Drawing.Point(798, 78)
        Me.LbTotal2.Name = "LbTotal2"
        Me.LbTotal2.Size = New System.Drawing.Size(148, 13)
        Me.LbTotal2.TabIndex = 55
        Me.LbTotal2.Text = "Operação Comum- 11.033/04"
        '
        'LbTotal3
        '
        Me.LbTotal3.AutoSize = True
        Me.LbTotal3.Location = New System.Drawing.Point(806, 118)
        Me.LbTotal3.Name = "LbTotal3"
        Me.LbTotal3.Size = New System.Drawing.Size(107, 13)
        Me.LbTotal3.TabIndex = 54
        Me.LbTotal3.Text = "Operação Day-Trade"
        '
        'LbTotais1
        '
        Me.LbTotais1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbTotais1.Location = New System.Drawing.Point(800, 47)
        Me.LbTotais1.Name = "LbTotais1"
        Me.LbTotais1.Size = New System.Drawing.Size(136, 26)
        Me.LbTotais1.TabIndex = 53
        Me.LbTotais1.Text = "Totais do Imposto Retido - IRRF de:"
        '
        'lbIRCoMe
        '
        Me.lbIRCoMe.BackColor = System.Drawing.Color.Khaki
        Me.lbIRCoMe.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbIRCoMe.Location = New System.Drawing.Point(624, 40)
        Me.lbIRCoMe.Name = "lbIRCoMe"
        Me.lbIRCoMe.Size = New System.Drawing.Size(66, 33)
        Me.lbIRCoMe.TabIndex = 52
        Me.lbIRCoMe.Text = "( - ) IRRF Comum"
        Me.lbIRCoMe.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbIRaPa
        '
        Me.lbIRaPa.BackColor = System.Drawing.Color.Khaki
        Me.lbIRaPa.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbIRaPa.Location = New System.Drawing.Point(690, 40)
        Me.lbIRaPa.Name = "lbIRaPa"
        Me.lbIRaPa.Size = New System.Drawing.Size(84, 33)
        Me.lbIRaPa.TabIndex = 50
        Me.lbIRaPa.Text = "Imp. Renda" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "a Pagar"
        Me.lbIRaPa.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbIRMeD
        '
        Me.lbIRMeD.BackColor = System.Drawing.Color.Khaki
        Me.lbIRMeD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbIRMeD.Location = New System.Drawing.Point(558, 40)
        Me.lbIRMeD.Name = "lbIRMeD"
        Me.lbIRMeD.Size = New System.Drawing.Size(66, 33)
        Me.lbIRMeD.TabIndex = 49
        Me.lbIRMeD.Text = "( - ) IRRF DayTrade"
        Me.lbIRMeD.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbIRDT20
        '
        Me.lbIRDT20.BackColor = System.Drawing.Color.Khaki
        Me.lbIRDT20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbIRDT20.Location = New System.Drawing.Point(372, 40)
        Me.lbIRDT20.Name = "lbIRDT20"
        Me.lbIRDT20.Size = New System.Drawing.Size(80, 33)
        Me.lbIRDT20.TabIndex = 48
        Me.lbIRDT20.Text = "IR  Day-Trade" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "( B )   20%"
        Me.lbIRDT20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbIRSo
        '
        Me.lbIRSo.BackColor = System.Drawing.Color.Khaki
        Me.lbIRSo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbIRSo.Location = New System.Drawing.Point(476, 40)
        Me.lbIRSo.Name = "lbIRSo"
        Me.lbIRSo.Size = New System.Drawing.Size(82, 33)
        Me.lbIRSo.TabIndex = 47
        Me.lbIRSo.Text = "Soma  IR" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "( A  +  B )"
        Me.lbIRSo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbIRIg
        '
        Me.lbIRIg.BackColor = System.Drawing.Color.LightGray
        Me.lbIRIg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbIRIg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbIRIg.Location = New System.Drawing.Point(452, 40)
        Me.lbIRIg.Name = "lbIRIg"
        Me.lbIRIg.Size = New System.Drawing.Size(24, 33)
        Me.lbIRIg.TabIndex = 46
        Me.lbIRIg.Text = "="
        Me.lbIRIg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbIRLDT
        '
        Me.lbIRLDT.BackColor = System.Drawing.Color.Khaki
        Me.lbIRLDT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbIRLDT.Location = New System.Drawing.Point(278, 40)
        Me.lbIRLDT.Name = "lbIRLDT"
        Me.lbIRLDT.Size = New System.Drawing.Size(94, 33)
        Me.lbIRLDT.TabIndex = 45
        Me.lbIRLDT.Text = "Lucro em" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "DAY-TRADE"
        Me.lbIRLDT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbIRCoM1
        '
        Me.lbIRCoM1.BackColor = System.Drawing.Color.LightGray
        Me.lbIRCoM1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbIRCoM1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbIRCoM1.Location = New System.Drawing.Point(254, 40)
        Me.lbIRCoM1.Name = "lbIRCoM1"
        Me.lbIRCoM1.Size = New System.Drawing.Size(24, 33)
        Me.lbIRCoM1.TabIndex = 44
        Me.lbIRCoM1.Text = "+"
        Me.lbIRCoM1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbIRCo15
        '
        Me.lbIRCo15.BackColor = System.Drawing.Color.Khaki
        Me.lbIRCo15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbIRCo15.Location = New System.Drawing.Point(174, 40)
        Me.lbIRCo15.Name = "lbIRCo15"
        Me.lbIRCo15.Size = New System.Drawing.Size(80, 33)
        Me.lbIRCo15.TabIndex = 43
        Me.lbIRCo15.Text = " IR   Comum" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "( A )   15%"
        Me.lbIRCo15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbIRLuCo
        '
        Me.lbIRLuCo.BackColor = System.Drawing.Color.Khaki
        Me.lbIRLuCo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbIRLuCo.Location = New System.Drawing.Point(80, 40)
        Me.lbIRLuCo.Name = "lbIRLuCo"
        Me.lbIRLuCo.Size = New System.Drawing.Size(94, 33)
        Me.lbIRLuCo.TabIndex = 42
        Me.lbIRLuCo.Text = "Lucro em" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "COMUM"
        Me.lbIRLuCo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbIRCMe
        '
        Me.lbIRCMe.BackColor = System.Drawing.Color.Khaki
        Me.lbIRCMe.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbIRCMe.Location = New System.Drawing.Point(4, 40)
        Me.lbIRCMe.Name = "lbIRCMe"
        Me.lbIRCMe.Size = New System.Drawing.Size(76, 33)
        Me.lbIRCMe.TabIndex = 41
        Me.lbIRCMe.Text = "Mês"
        Me.lbIRCMe.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnSimular
        '
        Me.btnSimular.BackColor = System.Drawing.Color.Yellow
        Me.btnSimular.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSimular.Location = New System.Drawing.Point(743, 8)
        Me.btnSimular.Name = "btnSimular"
        Me.btnSimular.Size = New System.Drawing.Size(189, 23)
        Me.btnSimular.TabIndex = 15
        Me.btnSimular.Text = "Simular o formulário da Receita"
        Me.btnSimular.UseVisualStyleBackColor = False
        '
        'LbArqSelect2
        '
        Me.LbArqSelect2.AutoSize = True
        Me.LbArqSelect2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbArqSelect2.Location = New System.Drawing.Point(0, 8)
        Me.LbArqSelect2.Name = "LbArqSelect2"
        Me.LbArqSelect2.Size = New System.Drawing.Size(62, 13)
        Me.LbArqSelect2.TabIndex = 6
        Me.LbArqSelect2.Text = "ArqSelect"
        '
        'LbTitulo2
        '
        Me.LbTitulo2.AutoSize = True
        Me.LbTitulo2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbTitulo2.Location = New System.Drawing.Point(220, 18)
        Me.LbTitulo2.Name = "LbTitulo2"
        Me.LbTitulo2.Size = New System.Drawing.Size(297, 16)
        Me.LbTitulo2.TabIndex = 4
        Me.LbTitulo2.Text = "Imposto de Renda dos Lucros Tributáveis"
        '
        'DGV2
        '
        Me.DGV2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV2.ColumnHeadersVisible = False
        Me.DGV2.Enabled = False
        Me.DGV2.Location = New System.Drawing.Point(3, 74)
        Me.DGV2.Name = "DGV2"
        Me.DGV2.ReadOnly = True
        Me.DGV2.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.DGV2.Size = New System.Drawing.Size(771, 289)
        Me.DGV2.TabIndex = 3
        Me.DGV2.TabStop = False
        '
        'btnDayTr
        '
        Me.btnDayTr.Image = CType(resources.GetObject("btnDayTr.Image"), System.Drawing.Image)
        Me.btnDayTr.Location = New System.Drawing.Point(906, 302)
        Me.btnDayTr.Name = "btnDayTr"
        Me.btnDayTr.Size = New System.Drawing.Size(26, 24)
        Me.btnDayTr.TabIndex = 237
        Me.btnDayTr.TabStop = False
        Me.btnDayTr.UseVisualStyleBackColor = True
        '
        'btnComum
        '
        Me.btnComum.Image = CType(resources.GetObject("btnComum.Image"), System.Drawing.Image)
        Me.btnComum.Location = New System.Drawing.Point(906, 262)
        Me.btnComum.Name = "btnComum"
        Me.btnComum.Size = New System.Drawing.Size(26, 24)
        Me.btnComum.TabIndex = 236
        Me.btnComum.TabStop = False
        Me.btnComum.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.btnItemAtivo)
        Me.TabPage3.Controls.Add(Me.PAlugada)
        Me.TabPage3.Controls.Add(Me.btnDiagnostico)
        Me.TabPage3.Controls.Add(Me.LbPago3)
        Me.TabPage3.Controls.Add(Me.LbUltima)
        Me.TabPage3.Controls.Add(Me.TBCdeFII)
        Me.TabPage3.Controls.Add(Me.LbCdeFII)
        Me.TabPage3.Controls.Add(Me.TBVFutur)
        Me.TabPage3.Controls.Add(Me.LbVFuturo)
        Me.TabPage3.Controls.Add(Me.TBCFutur)
        Me.TabPage3.Controls.Add(Me.LbCFuturo)
        Me.TabPage3.Controls.Add(Me.TBCTermo)
        Me.TabPage3.Controls.Add(Me.TBVOpcao)
        Me.TabPage3.Controls.Add(Me.TBCOpcao)
        Me.TabPage3.Controls.Add(Me.TBVaVis)
        Me.TabPage3.Controls.Add(Me.TBCaVis)
        Me.TabPage3.Controls.Add(Me.LbCompradoTer)
        Me.TabPage3.Controls.Add(Me.LbVendidoOpc)
        Me.TabPage3.Controls.Add(Me.LbCompradoOpc)
        Me.TabPage3.Controls.Add(Me.LbVendidoAVis)
        Me.TabPage3.Controls.Add(Me.LbCompradoAVis)
        Me.TabPage3.Controls.Add(Me.LbTotais)
        Me.TabPage3.Controls.Add(Me.DGV_PF)
        Me.TabPage3.Controls.Add(Me.LbCarVM)
        Me.TabPage3.Controls.Add(Me.LbCarVP)
        Me.TabPage3.Controls.Add(Me.LbCarQt)
        Me.TabPage3.Controls.Add(Me.LbCarIt)
        Me.TabPage3.Controls.Add(Me.LbCarPr)
        Me.TabPage3.Controls.Add(Me.LbCarMe)
        Me.TabPage3.Controls.Add(Me.LbCarCV)
        Me.TabPage3.Controls.Add(Me.LbCarDt)
        Me.TabPage3.Controls.Add(Me.LbArqSelect3)
        Me.TabPage3.Controls.Add(Me.LbTitulo3)
        Me.TabPage3.Controls.Add(Me.DGV3)
        Me.TabPage3.Location = New System.Drawing.Point(4, 20)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.TabPage3.Size = New System.Drawing.Size(1060, 458)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = " Carteira    "
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'btnItemAtivo
        '
        Me.btnItemAtivo.BackColor = System.Drawing.Color.Yellow
        Me.btnItemAtivo.Image = CType(resources.GetObject("btnItemAtivo.Image"), System.Drawing.Image)
        Me.btnItemAtivo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnItemAtivo.Location = New System.Drawing.Point(782, 8)
        Me.btnItemAtivo.Name = "btnItemAtivo"
        Me.btnItemAtivo.Size = New System.Drawing.Size(147, 23)
        Me.btnItemAtivo.TabIndex = 236
        Me.btnItemAtivo.Text = "      Adequar  Itens/Ativos"
        Me.btnItemAtivo.UseVisualStyleBackColor = False
        '
        'PAlugada
        '
        Me.PAlugada.BackColor = System.Drawing.Color.Red
        Me.PAlugada.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PAlugada.Controls.Add(Me.CBAlugada)
        Me.PAlugada.Location = New System.Drawing.Point(665, 140)
        Me.PAlugada.Name = "PAlugada"
        Me.PAlugada.Size = New System.Drawing.Size(264, 22)
        Me.PAlugada.TabIndex = 235
        Me.PAlugada.Visible = False
        '
        'CBAlugada
        '
        Me.CBAlugada.AutoSize = True
        Me.CBAlugada.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBAlugada.ForeColor = System.Drawing.Color.White
        Me.CBAlugada.Location = New System.Drawing.Point(12, 2)
        Me.CBAlugada.Name = "CBAlugada"
        Me.CBAlugada.Size = New System.Drawing.Size(115, 17)
        Me.CBAlugada.TabIndex = 234
        Me.CBAlugada.Text = "é Ação alugada"
        Me.CBAlugada.UseVisualStyleBackColor = True
        '
        'btnDiagnostico
        '
        Me.btnDiagnostico.AutoSize = True
        Me.btnDiagnostico.BackColor = System.Drawing.Color.Red
        Me.btnDiagnostico.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDiagnostico.ForeColor = System.Drawing.Color.White
        Me.btnDiagnostico.Location = New System.Drawing.Point(710, 93)
        Me.btnDiagnostico.Name = "btnDiagnostico"
        Me.btnDiagnostico.Size = New System.Drawing.Size(231, 26)
        Me.btnDiagnostico.TabIndex = 232
        Me.btnDiagnostico.Text = "Ver pendência do item selecionado"
        Me.btnDiagnostico.UseVisualStyleBackColor = False
        '
        'LbPago3
        '
        Me.LbPago3.BackColor = System.Drawing.Color.Aqua
        Me.LbPago3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbPago3.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbPago3.Location = New System.Drawing.Point(640, 200)
        Me.LbPago3.Name = "LbPago3"
        Me.LbPago3.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.LbPago3.Size = New System.Drawing.Size(312, 230)
        Me.LbPago3.TabIndex = 224
        Me.LbPago3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbUltima
        '
        Me.LbUltima.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbUltima.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LbUltima.Location = New System.Drawing.Point(665, 224)
        Me.LbUltima.Name = "LbUltima"
        Me.LbUltima.Size = New System.Drawing.Size(264, 16)
        Me.LbUltima.TabIndex = 228
        Me.LbUltima.Text = "( última operação registrada: 01/01/2012 )"
        Me.LbUltima.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TBCdeFII
        '
        Me.TBCdeFII.BackColor = System.Drawing.SystemColors.Window
        Me.TBCdeFII.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBCdeFII.Location = New System.Drawing.Point(808, 392)
        Me.TBCdeFII.Name = "TBCdeFII"
        Me.TBCdeFII.ReadOnly = True
        Me.TBCdeFII.Size = New System.Drawing.Size(97, 20)
        Me.TBCdeFII.TabIndex = 172
        Me.TBCdeFII.TabStop = False
        Me.TBCdeFII.Text = "0,00"
        Me.TBCdeFII.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LbCdeFII
        '
        Me.LbCdeFII.AutoSize = True
        Me.LbCdeFII.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbCdeFII.Location = New System.Drawing.Point(676, 392)
        Me.LbCdeFII.Name = "LbCdeFII"
        Me.LbCdeFII.Size = New System.Drawing.Size(102, 13)
        Me.LbCdeFII.TabIndex = 171
        Me.LbCdeFII.Text = "Comprado em FII"
        '
        'TBVFutur
        '
        Me.TBVFutur.BackColor = System.Drawing.SystemColors.Window
        Me.TBVFutur.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBVFutur.Location = New System.Drawing.Point(808, 372)
        Me.TBVFutur.Name = "TBVFutur"
        Me.TBVFutur.ReadOnly = True
        Me.TBVFutur.Size = New System.Drawing.Size(97, 20)
        Me.TBVFutur.TabIndex = 170
        Me.TBVFutur.TabStop = False
        Me.TBVFutur.Text = "0,00"
        Me.TBVFutur.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LbVFuturo
        '
        Me.LbVFuturo.AutoSize = True
        Me.LbVFuturo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbVFuturo.Location = New System.Drawing.Point(676, 372)
        Me.LbVFuturo.Name = "LbVFuturo"
        Me.LbVFuturo.Size = New System.Drawing.Size(113, 13)
        Me.LbVFuturo.TabIndex = 169
        Me.LbVFuturo.Text = "Vendido em Futuro"
        '
        'TBCFutur
        '
        Me.TBCFutur.BackColor = System.Drawing.SystemColors.Window
        Me.TBCFutur.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBCFutur.Location = New System.Drawing.Point(808, 352)
        Me.TBCFutur.Name = "TBCFutur"
        Me.TBCFutur.ReadOnly = True
        Me.TBCFutur.Size = New System.Drawing.Size(97, 20)
        Me.TBCFutur.TabIndex = 168
        Me.TBCFutur.TabStop = False
        Me.TBCFutur.Text = "0,00"
        Me.TBCFutur.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LbCFuturo
        '
        Me.LbCFuturo.AutoSize = True
        Me.LbCFuturo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbCFuturo.Location = New System.Drawing.Point(676, 352)
        Me.LbCFuturo.Name = "LbCFuturo"
        Me.LbCFuturo.Size = New System.Drawing.Size(123, 13)
        Me.LbCFuturo.TabIndex = 167
        Me.LbCFuturo.Text = "Comprado em Futuro"
        '
        'TBCTermo
        '
        Me.TBCTermo.BackColor = System.Drawing.SystemColors.Window
        Me.TBCTermo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBCTermo.Location = New System.Drawing.Point(808, 332)
        Me.TBCTermo.Name = "TBCTermo"
        Me.TBCTermo.ReadOnly = True
        Me.TBCTermo.Size = New System.Drawing.Size(97, 20)
        Me.TBCTermo.TabIndex = 166
        Me.TBCTermo.TabStop = False
        Me.TBCTermo.Text = "0,00"
        Me.TBCTermo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TBVOpcao
        '
        Me.TBVOpcao.BackColor = System.Drawing.SystemColors.Window
        Me.TBVOpcao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBVOpcao.Location = New System.Drawing.Point(808, 312)
        Me.TBVOpcao.Name = "TBVOpcao"
        Me.TBVOpcao.ReadOnly = True
        Me.TBVOpcao.Size = New System.Drawing.Size(97, 20)
        Me.TBVOpcao.TabIndex = 165
        Me.TBVOpcao.TabStop = False
        Me.TBVOpcao.Text = "0,00"
        Me.TBVOpcao.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TBCOpcao
        '
        Me.TBCOpcao.BackColor = System.Drawing.SystemColors.Window
        Me.TBCOpcao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBCOpcao.Location = New System.Drawing.Point(808, 292)
        Me.TBCOpcao.Name = "TBCOpcao"
        Me.TBCOpcao.ReadOnly = True
        Me.TBCOpcao.Size = New System.Drawing.Size(97, 20)
        Me.TBCOpcao.TabIndex = 164
        Me.TBCOpcao.TabStop = False
        Me.TBCOpcao.Text = "0,00"
        Me.TBCOpcao.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TBVaVis
        '
        Me.TBVaVis.BackColor = System.Drawing.SystemColors.Window
        Me.TBVaVis.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBVaVis.Location = New System.Drawing.Point(808, 272)
        Me.TBVaVis.Name = "TBVaVis"
        Me.TBVaVis.ReadOnly = True
        Me.TBVaVis.Size = New System.Drawing.Size(97, 20)
        Me.TBVaVis.TabIndex = 163
        Me.TBVaVis.TabStop = False
        Me.TBVaVis.Text = "0,00"
        Me.TBVaVis.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TBCaVis
        '
        Me.TBCaVis.BackColor = System.Drawing.SystemColors.Window
        Me.TBCaVis.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBCaVis.Location = New System.Drawing.Point(808, 252)
        Me.TBCaVis.Name = "TBCaVis"
        Me.TBCaVis.ReadOnly = True
        Me.TBCaVis.Size = New System.Drawing.Size(97, 20)
        Me.TBCaVis.TabIndex = 162
        Me.TBCaVis.TabStop = False
        Me.TBCaVis.Text = "0,00"
        Me.TBCaVis.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LbCompradoTer
        '
        Me.LbCompradoTer.AutoSize = True
        Me.LbCompradoTer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbCompradoTer.Location = New System.Drawing.Point(676, 332)
        Me.LbCompradoTer.Name = "LbCompradoTer"
        Me.LbCompradoTer.Size = New System.Drawing.Size(122, 13)
        Me.LbCompradoTer.TabIndex = 161
        Me.LbCompradoTer.Text = "Comprado em Termo"
        '
        'LbVendidoOpc
        '
        Me.LbVendidoOpc.AutoSize = True
        Me.LbVendidoOpc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbVendidoOpc.Location = New System.Drawing.Point(676, 312)
        Me.LbVendidoOpc.Name = "LbVendidoOpc"
        Me.LbVendidoOpc.Size = New System.Drawing.Size(120, 13)
        Me.LbVendidoOpc.TabIndex = 160
        Me.LbVendidoOpc.Text = "Vendido em Opções"
        '
        'LbCompradoOpc
        '
        Me.LbCompradoOpc.AutoSize = True
        Me.LbCompradoOpc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbCompradoOpc.Location = New System.Drawing.Point(676, 292)
        Me.LbCompradoOpc.Name = "LbCompradoOpc"
        Me.LbCompradoOpc.Size = New System.Drawing.Size(130, 13)
        Me.LbCompradoOpc.TabIndex = 159
        Me.LbCompradoOpc.Text = "Comprado em Opções"
        '
        'LbVendidoAVis
        '
        Me.LbVendidoAVis.AutoSize = True
        Me.LbVendidoAVis.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbVendidoAVis.Location = New System.Drawing.Point(676, 272)
        Me.LbVendidoAVis.Name = "LbVendidoAVis"
        Me.LbVendidoAVis.Size = New System.Drawing.Size(116, 13)
        Me.LbVendidoAVis.TabIndex = 158
        Me.LbVendidoAVis.Text = "Vendido em à Vista"
        '
        'LbCompradoAVis
        '
        Me.LbCompradoAVis.AutoSize = True
        Me.LbCompradoAVis.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbCompradoAVis.Location = New System.Drawing.Point(676, 252)
        Me.LbCompradoAVis.Name = "LbCompradoAVis"
        Me.LbCompradoAVis.Size = New System.Drawing.Size(126, 13)
        Me.LbCompradoAVis.TabIndex = 157
        Me.LbCompradoAVis.Text = "Comprado em à Vista"
        '
        'LbTotais
        '
        Me.LbTotais.AutoSize = True
        Me.LbTotais.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbTotais.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LbTotais.Location = New System.Drawing.Point(665, 205)
        Me.LbTotais.Name = "LbTotais"
        Me.LbTotais.Size = New System.Drawing.Size(264, 16)
        Me.LbTotais.TabIndex = 156
        Me.LbTotais.Text = "Totais da Última Posição da Carteira"
        Me.LbTotais.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DGV_PF
        '
        Me.DGV_PF.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_PF.Location = New System.Drawing.Point(902, 16)
        Me.DGV_PF.Name = "DGV_PF"
        Me.DGV_PF.Size = New System.Drawing.Size(12, 12)
        Me.DGV_PF.TabIndex = 18
        Me.DGV_PF.Visible = False
        '
        'LbCarVM
        '
        Me.LbCarVM.BackColor = System.Drawing.Color.Khaki
        Me.LbCarVM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbCarVM.Location = New System.Drawing.Point(564, 40)
        Me.LbCarVM.Name = "LbCarVM"
        Me.LbCarVM.Size = New System.Drawing.Size(79, 33)
        Me.LbCarVM.TabIndex = 14
        Me.LbCarVM.Text = "Valor" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Médio"
        Me.LbCarVM.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbCarVP
        '
        Me.LbCarVP.BackColor = System.Drawing.Color.Khaki
        Me.LbCarVP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbCarVP.Location = New System.Drawing.Point(480, 40)
        Me.LbCarVP.Name = "LbCarVP"
        Me.LbCarVP.Size = New System.Drawing.Size(84, 33)
        Me.LbCarVP.TabIndex = 13
        Me.LbCarVP.Text = "Valor da" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Posição"
        Me.LbCarVP.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbCarQt
        '
        Me.LbCarQt.BackColor = System.Drawing.Color.PaleGreen
        Me.LbCarQt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbCarQt.Location = New System.Drawing.Point(410, 40)
        Me.LbCarQt.Name = "LbCarQt"
        Me.LbCarQt.Size = New System.Drawing.Size(70, 33)
        Me.LbCarQt.TabIndex = 12
        Me.LbCarQt.Text = "Quantidades"
        Me.LbCarQt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbCarIt
        '
        Me.LbCarIt.BackColor = System.Drawing.Color.Khaki
        Me.LbCarIt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbCarIt.Location = New System.Drawing.Point(300, 40)
        Me.LbCarIt.Name = "LbCarIt"
        Me.LbCarIt.Size = New System.Drawing.Size(110, 33)
        Me.LbCarIt.TabIndex = 11
        Me.LbCarIt.Text = "Item/Ativo"
        Me.LbCarIt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbCarPr
        '
        Me.LbCarPr.BackColor = System.Drawing.Color.Khaki
        Me.LbCarPr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbCarPr.Location = New System.Drawing.Point(227, 40)
        Me.LbCarPr.Name = "LbCarPr"
        Me.LbCarPr.Size = New System.Drawing.Size(73, 33)
        Me.LbCarPr.TabIndex = 10
        Me.LbCarPr.Text = "Prazo Vencimento"
        Me.LbCarPr.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbCarMe
        '
        Me.LbCarMe.BackColor = System.Drawing.Color.Khaki
        Me.LbCarMe.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbCarMe.Location = New System.Drawing.Point(131, 40)
        Me.LbCarMe.Name = "LbCarMe"
        Me.LbCarMe.Size = New System.Drawing.Size(96, 33)
        Me.LbCarMe.TabIndex = 9
        Me.LbCarMe.Text = "Mercado"
        Me.LbCarMe.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbCarCV
        '
        Me.LbCarCV.BackColor = System.Drawing.Color.Khaki
        Me.LbCarCV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbCarCV.Location = New System.Drawing.Point(100, 40)
        Me.LbCarCV.Name = "LbCarCV"
        Me.LbCarCV.Size = New System.Drawing.Size(31, 33)
        Me.LbCarCV.TabIndex = 8
        Me.LbCarCV.Text = "C/V"
        Me.LbCarCV.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbCarDt
        '
        Me.LbCarDt.BackColor = System.Drawing.Color.Khaki
        Me.LbCarDt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbCarDt.Location = New System.Drawing.Point(4, 40)
        Me.LbCarDt.Name = "LbCarDt"
        Me.LbCarDt.Size = New System.Drawing.Size(96, 33)
        Me.LbCarDt.TabIndex = 7
        Me.LbCarDt.Text = "Mês"
        Me.LbCarDt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbArqSelect3
        '
        Me.LbArqSelect3.AutoSize = True
        Me.LbArqSelect3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbArqSelect3.Location = New System.Drawing.Point(0, 8)
        Me.LbArqSelect3.Name = "LbArqSelect3"
        Me.LbArqSelect3.Size = New System.Drawing.Size(62, 13)
        Me.LbArqSelect3.TabIndex = 6
        Me.LbArqSelect3.Text = "ArqSelect"
        '
        'LbTitulo3
        '
        Me.LbTitulo3.AutoSize = True
        Me.LbTitulo3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbTitulo3.Location = New System.Drawing.Point(220, 18)
        Me.LbTitulo3.Name = "LbTitulo3"
        Me.LbTitulo3.Size = New System.Drawing.Size(325, 16)
        Me.LbTitulo3.TabIndex = 5
        Me.LbTitulo3.Text = "Posições da Carteira nos Finais de Cada Mês"
        '
        'DGV3
        '
        Me.DGV3.AllowUserToAddRows = False
        Me.DGV3.AllowUserToDeleteRows = False
        Me.DGV3.AllowUserToResizeColumns = False
        Me.DGV3.AllowUserToResizeRows = False
        Me.DGV3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV3.ColumnHeadersVisible = False
        Me.DGV3.Location = New System.Drawing.Point(3, 74)
        Me.DGV3.Name = "DGV3"
        Me.DGV3.ReadOnly = True
        Me.DGV3.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DGV3.Size = New System.Drawing.Size(640, 377)
        Me.DGV3.TabIndex = 4
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.RSintetico)
        Me.TabPage4.Controls.Add(Me.RAnalitico)
        Me.TabPage4.Controls.Add(Me.btPDFRea)
        Me.TabPage4.Controls.Add(Me.btnImprimir)
        Me.TabPage4.Controls.Add(Me.LbPago4)
        Me.TabPage4.Controls.Add(Me.LbQtReal)
        Me.TabPage4.Controls.Add(Me.LbReaMei)
        Me.TabPage4.Controls.Add(Me.LbReaDFu)
        Me.TabPage4.Controls.Add(Me.LbReaDO)
        Me.TabPage4.Controls.Add(Me.LbReaDV)
        Me.TabPage4.Controls.Add(Me.LbReaCFu)
        Me.TabPage4.Controls.Add(Me.LbReaCT)
        Me.TabPage4.Controls.Add(Me.LbReaDt)
        Me.TabPage4.Controls.Add(Me.LbReaNt)
        Me.TabPage4.Controls.Add(Me.LbReaIt)
        Me.TabPage4.Controls.Add(Me.LbReaCV)
        Me.TabPage4.Controls.Add(Me.LbReaCO)
        Me.TabPage4.Controls.Add(Me.LbArqSelect4)
        Me.TabPage4.Controls.Add(Me.LbTitulo5)
        Me.TabPage4.Controls.Add(Me.DGV4)
        Me.TabPage4.Location = New System.Drawing.Point(4, 20)
        Me.TabPage4.Margin = New System.Windows.Forms.Padding(1)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(1)
        Me.TabPage4.Size = New System.Drawing.Size(1060, 458)
        Me.TabPage4.TabIndex = 4
        Me.TabPage4.Text = " Realizações    "
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'RSintetico
        '
        Me.RSintetico.AutoSize = True
        Me.RSintetico.Location = New System.Drawing.Point(833, 228)
        Me.RSintetico.Name = "RSintetico"
        Me.RSintetico.Size = New System.Drawing.Size(109, 17)
        Me.RSintetico.TabIndex = 234
        Me.RSintetico.Text = "Relatório sintético"
        Me.RSintetico.UseVisualStyleBackColor = True
        '
        'RAnalitico
        '
        Me.RAnalitico.AutoSize = True
        Me.RAnalitico.Location = New System.Drawing.Point(833, 195)
        Me.RAnalitico.Name = "RAnalitico"
        Me.RAnalitico.Size = New System.Drawing.Size(111, 17)
        Me.RAnalitico.TabIndex = 233
        Me.RAnalitico.Text = "Relatório analítico"
        Me.RAnalitico.UseVisualStyleBackColor = True
        '
        'btPDFRea
        '
        Me.btPDFRea.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btPDFRea.ForeColor = System.Drawing.Color.Red
        Me.btPDFRea.Location = New System.Drawing.Point(835, 116)
        Me.btPDFRea.Name = "btPDFRea"
        Me.btPDFRea.Size = New System.Drawing.Size(100, 23)
        Me.btPDFRea.TabIndex = 232
        Me.btPDFRea.Text = "Salvar em PDF"
        Me.btPDFRea.UseVisualStyleBackColor = True
        '
        'btnImprimir
        '
        Me.btnImprimir.Location = New System.Drawing.Point(835, 74)
        Me.btnImprimir.Name = "btnImprimir"
        Me.btnImprimir.Size = New System.Drawing.Size(100, 23)
        Me.btnImprimir.TabIndex = 225
        Me.btnImprimir.Text = "Imprimir"
        Me.btnImprimir.UseVisualStyleBackColor = True
        '
        'LbPago4
        '
        Me.LbPago4.BackColor = System.Drawing.Color.Aqua
        Me.LbPago4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbPago4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbPago4.Location = New System.Drawing.Point(220, 130)
        Me.LbPago4.Name = "LbPago4"
        Me.LbPago4.Padding = New System.Windows.Forms.Padding(105, 0, 105, 0)
        Me.LbPago4.Size = New System.Drawing.Size(590, 230)
        Me.LbPago4.TabIndex = 224
        Me.LbPago4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbQtReal
        '
        Me.LbQtReal.AutoSize = True
        Me.LbQtReal.Location = New System.Drawing.Point(692, 17)
        Me.LbQtReal.Name = "LbQtReal"
        Me.LbQtReal.Size = New System.Drawing.Size(98, 13)
        Me.LbQtReal.TabIndex = 36
        Me.LbQtReal.Text = "Não há realizações"
        Me.LbQtReal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbReaMei
        '
        Me.LbReaMei.BackColor = System.Drawing.Color.LightGray
        Me.LbReaMei.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbReaMei.Location = New System.Drawing.Point(555, 40)
        Me.LbReaMei.Name = "LbReaMei"
        Me.LbReaMei.Size = New System.Drawing.Size(13, 33)
        Me.LbReaMei.TabIndex = 35
        Me.LbReaMei.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbReaDFu
        '
        Me.LbReaDFu.BackColor = System.Drawing.Color.Khaki
        Me.LbReaDFu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbReaDFu.Location = New System.Drawing.Point(710, 40)
        Me.LbReaDFu.Name = "LbReaDFu"
        Me.LbReaDFu.Size = New System.Drawing.Size(84, 33)
        Me.LbReaDFu.TabIndex = 32
        Me.LbReaDFu.Text = "DayTrade       " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Futuro       "
        Me.LbReaDFu.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbReaDO
        '
        Me.LbReaDO.BackColor = System.Drawing.Color.Khaki
        Me.LbReaDO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbReaDO.Location = New System.Drawing.Point(644, 40)
        Me.LbReaDO.Name = "LbReaDO"
        Me.LbReaDO.Size = New System.Drawing.Size(66, 33)
        Me.LbReaDO.TabIndex = 31
        Me.LbReaDO.Text = "DayTrade Opção"
        Me.LbReaDO.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbReaDV
        '
        Me.LbReaDV.BackColor = System.Drawing.Color.Khaki
        Me.LbReaDV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbReaDV.Location = New System.Drawing.Point(568, 40)
        Me.LbReaDV.Name = "LbReaDV"
        Me.LbReaDV.Size = New System.Drawing.Size(76, 33)
        Me.LbReaDV.TabIndex = 30
        Me.LbReaDV.Text = "DayTrade à_Vista"
        Me.LbReaDV.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbReaCFu
        '
        Me.LbReaCFu.BackColor = System.Drawing.Color.Khaki
        Me.LbReaCFu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbReaCFu.Location = New System.Drawing.Point(489, 40)
        Me.LbReaCFu.Name = "LbReaCFu"
        Me.LbReaCFu.Size = New System.Drawing.Size(66, 33)
        Me.LbReaCFu.TabIndex = 28
        Me.LbReaCFu.Text = "Comum Futuro"
        Me.LbReaCFu.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbReaCT
        '
        Me.LbReaCT.BackColor = System.Drawing.Color.Khaki
        Me.LbReaCT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbReaCT.Location = New System.Drawing.Point(423, 40)
        Me.LbReaCT.Name = "LbReaCT"
        Me.LbReaCT.Size = New System.Drawing.Size(66, 33)
        Me.LbReaCT.TabIndex = 27
        Me.LbReaCT.Text = "Comum Termo"
        Me.LbReaCT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbReaDt
        '
        Me.LbReaDt.BackColor = System.Drawing.Color.Khaki
        Me.LbReaDt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbReaDt.Location = New System.Drawing.Point(4, 40)
        Me.LbReaDt.Name = "LbReaDt"
        Me.LbReaDt.Size = New System.Drawing.Size(96, 33)
        Me.LbReaDt.TabIndex = 26
        Me.LbReaDt.Text = "Data da" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Realização"
        Me.LbReaDt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbReaNt
        '
        Me.LbReaNt.BackColor = System.Drawing.Color.Khaki
        Me.LbReaNt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbReaNt.Location = New System.Drawing.Point(100, 40)
        Me.LbReaNt.Name = "LbReaNt"
        Me.LbReaNt.Size = New System.Drawing.Size(65, 33)
        Me.LbReaNt.TabIndex = 23
        Me.LbReaNt.Text = "Nota"
        Me.LbReaNt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbReaIt
        '
        Me.LbReaIt.BackColor = System.Drawing.Color.Khaki
        Me.LbReaIt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbReaIt.Location = New System.Drawing.Point(165, 40)
        Me.LbReaIt.Name = "LbReaIt"
        Me.LbReaIt.Size = New System.Drawing.Size(108, 33)
        Me.LbReaIt.TabIndex = 19
        Me.LbReaIt.Text = "Item/Ativo"
        Me.LbReaIt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbReaCV
        '
        Me.LbReaCV.BackColor = System.Drawing.Color.Khaki
        Me.LbReaCV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbReaCV.Location = New System.Drawing.Point(273, 40)
        Me.LbReaCV.Name = "LbReaCV"
        Me.LbReaCV.Size = New System.Drawing.Size(75, 33)
        Me.LbReaCV.TabIndex = 18
        Me.LbReaCV.Text = "Comum à_Vista"
        Me.LbReaCV.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbReaCO
        '
        Me.LbReaCO.BackColor = System.Drawing.Color.Khaki
        Me.LbReaCO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbReaCO.Location = New System.Drawing.Point(348, 40)
        Me.LbReaCO.Name = "LbReaCO"
        Me.LbReaCO.Size = New System.Drawing.Size(75, 33)
        Me.LbReaCO.TabIndex = 17
        Me.LbReaCO.Text = "Comum Opção"
        Me.LbReaCO.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbArqSelect4
        '
        Me.LbArqSelect4.AutoSize = True
        Me.LbArqSelect4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbArqSelect4.Location = New System.Drawing.Point(0, 8)
        Me.LbArqSelect4.Name = "LbArqSelect4"
        Me.LbArqSelect4.Size = New System.Drawing.Size(62, 13)
        Me.LbArqSelect4.TabIndex = 6
        Me.LbArqSelect4.Text = "ArqSelect"
        '
        'LbTitulo5
        '
        Me.LbTitulo5.AutoSize = True
        Me.LbTitulo5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbTitulo5.Location = New System.Drawing.Point(258, 16)
        Me.LbTitulo5.Name = "LbTitulo5"
        Me.LbTitulo5.Size = New System.Drawing.Size(296, 16)
        Me.LbTitulo5.TabIndex = 4
        Me.LbTitulo5.Text = "Relação das Realizações  -  L/P Analítico"
        '
        'DGV4
        '
        Me.DGV4.AllowUserToAddRows = False
        Me.DGV4.AllowUserToDeleteRows = False
        Me.DGV4.AllowUserToResizeColumns = False
        Me.DGV4.AllowUserToResizeRows = False
        Me.DGV4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV4.ColumnHeadersVisible = False
        Me.DGV4.Location = New System.Drawing.Point(3, 74)
        Me.DGV4.Name = "DGV4"
        Me.DGV4.ReadOnly = True
        Me.DGV4.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DGV4.Size = New System.Drawing.Size(791, 377)
        Me.DGV4.TabIndex = 3
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.Lb2)
        Me.TabPage5.Controls.Add(Me.Lb1)
        Me.TabPage5.Controls.Add(Me.btnInfo5)
        Me.TabPage5.Controls.Add(Me.LbReaDF25)
        Me.TabPage5.Controls.Add(Me.LbReaDF15)
        Me.TabPage5.Controls.Add(Me.LbReaCFOu5)
        Me.TabPage5.Controls.Add(Me.LbReaCF25)
        Me.TabPage5.Controls.Add(Me.btAtuCol)
        Me.TabPage5.Controls.Add(Me.TBoxIte2)
        Me.TabPage5.Controls.Add(Me.TBoxIte1)
        Me.TabPage5.Controls.Add(Me.LbDigite)
        Me.TabPage5.Controls.Add(Me.LbPago5)
        Me.TabPage5.Controls.Add(Me.LbQtReal5)
        Me.TabPage5.Controls.Add(Me.LbReaMei5)
        Me.TabPage5.Controls.Add(Me.LbReaDFOu5)
        Me.TabPage5.Controls.Add(Me.LbReaDO5)
        Me.TabPage5.Controls.Add(Me.LbReaDV5)
        Me.TabPage5.Controls.Add(Me.LbReaCF15)
        Me.TabPage5.Controls.Add(Me.LbReaCT5)
        Me.TabPage5.Controls.Add(Me.LbReaDt5)
        Me.TabPage5.Controls.Add(Me.LbReaNt5)
        Me.TabPage5.Controls.Add(Me.LbReaIt5)
        Me.TabPage5.Controls.Add(Me.LbReaCV5)
        Me.TabPage5.Controls.Add(Me.LbReaCO5)
        Me.TabPage5.Controls.Add(Me.LbArqSelect5)
        Me.TabPage5.Controls.Add(Me.LbTitDeta)
        Me.TabPage5.Controls.Add(Me.DGV5)
        Me.TabPage5.Location = New System.Drawing.Point(4, 20)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(1060, 458)
        Me.TabPage5.TabIndex = 7
        Me.TabPage5.Text = " Realizações c/ 3 Futuro    "
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'Lb2
        '
        Me.Lb2.AutoSize = True
        Me.Lb2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lb2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb2.Location = New System.Drawing.Point(873, 31)
        Me.Lb2.Name = "Lb2"
        Me.Lb2.Size = New System.Drawing.Size(12, 14)
        Me.Lb2.TabIndex = 294
        Me.Lb2.Text = "2"
        '
        'Lb1
        '
        Me.Lb1.AutoSize = True
        Me.Lb1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lb1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb1.Location = New System.Drawing.Point(828, 31)
        Me.Lb1.Name = "Lb1"
        Me.Lb1.Size = New System.Drawing.Size(12, 14)
        Me.Lb1.TabIndex = 293
        Me.Lb1.Text = "1"
        '
        'btnInfo5
        '
        Me.btnInfo5.Image = CType(resources.GetObject("btnInfo5.Image"), System.Drawing.Image)
        Me.btnInfo5.Location = New System.Drawing.Point(790, 7)
        Me.btnInfo5.Name = "btnInfo5"
        Me.btnInfo5.Size = New System.Drawing.Size(26, 24)
        Me.btnInfo5.TabIndex = 292
        Me.btnInfo5.TabStop = False
        Me.btnInfo5.UseVisualStyleBackColor = True
        '
        'LbReaDF25
        '
        Me.LbReaDF25.BackColor = System.Drawing.Color.Khaki
        Me.LbReaDF25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbReaDF25.ForeColor = System.Drawing.Color.Red
        Me.LbReaDF25.Location = New System.Drawing.Point(908, 63)
        Me.LbReaDF25.Name = "LbReaDF25"
        Me.LbReaDF25.Size = New System.Drawing.Size(66, 33)
        Me.LbReaDF25.TabIndex = 291
        Me.LbReaDF25.Text = "DTr Futuro 2"
        Me.LbReaDF25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbReaDF15
        '
        Me.LbReaDF15.BackColor = System.Drawing.Color.Khaki
        Me.LbReaDF15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbReaDF15.ForeColor = System.Drawing.Color.Red
        Me.LbReaDF15.Location = New System.Drawing.Point(842, 63)
        Me.LbReaDF15.Name = "LbReaDF15"
        Me.LbReaDF15.Size = New System.Drawing.Size(66, 33)
        Me.LbReaDF15.TabIndex = 290
        Me.LbReaDF15.Text = "DTr Futuro 1"
        Me.LbReaDF15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbReaCFOu5
        '
        Me.LbReaCFOu5.BackColor = System.Drawing.Color.Khaki
        Me.LbReaCFOu5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbReaCFOu5.Location = New System.Drawing.Point(621, 63)
        Me.LbReaCFOu5.Name = "LbReaCFOu5"
        Me.LbReaCFOu5.Size = New System.Drawing.Size(66, 33)
        Me.LbReaCFOu5.TabIndex = 289
        Me.LbReaCFOu5.Text = "Comum Fut Outros"
        Me.LbReaCFOu5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbReaCF25
        '
        Me.LbReaCF25.BackColor = System.Drawing.Color.Khaki
        Me.LbReaCF25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbReaCF25.ForeColor = System.Drawing.Color.Red
        Me.LbReaCF25.Location = New System.Drawing.Point(555, 63)
        Me.LbReaCF25.Name = "LbReaCF25"
        Me.LbReaCF25.Size = New System.Drawing.Size(66, 33)
        Me.LbReaCF25.TabIndex = 288
        Me.LbReaCF25.Text = "Comum Fut 2"
        Me.LbReaCF25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btAtuCol
        '
        Me.btAtuCol.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btAtuCol.ForeColor = System.Drawing.Color.Red
        Me.btAtuCol.Location = New System.Drawing.Point(925, 8)
        Me.btAtuCol.Name = "btAtuCol"
        Me.btAtuCol.Size = New System.Drawing.Size(123, 23)
        Me.btAtuCol.TabIndex = 287
        Me.btAtuCol.Text = "Atualizar Colunas"
        Me.btAtuCol.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btAtuCol.UseVisualStyleBackColor = True
        '
        'TBoxIte2
        '
        Me.TBoxIte2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBoxIte2.ForeColor = System.Drawing.Color.Red
        Me.TBoxIte2.Location = New System.Drawing.Point(868, 11)
        Me.TBoxIte2.Name = "TBoxIte2"
        Me.TBoxIte2.Size = New System.Drawing.Size(36, 20)
        Me.TBoxIte2.TabIndex = 286
        Me.TBoxIte2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TBoxIte1
        '
        Me.TBoxIte1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBoxIte1.ForeColor = System.Drawing.Color.Red
        Me.TBoxIte1.Location = New System.Drawing.Point(823, 11)
        Me.TBoxIte1.Name = "TBoxIte1"
        Me.TBoxIte1.Size = New System.Drawing.Size(36, 20)
        Me.TBoxIte1.TabIndex = 285
        Me.TBoxIte1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LbDigite
        '
        Me.LbDigite.AutoSize = True
        Me.LbDigite.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbDigite.ForeColor = System.Drawing.Color.Red
        Me.LbDigite.Location = New System.Drawing.Point(236, 12)
        Me.LbDigite.Name = "LbDigite"
        Me.LbDigite.Size = New System.Drawing.Size(551, 16)
        Me.LbDigite.TabIndex = 284
        Me.LbDigite.Text = "Digite os códigos dos itens que você quer ver nas 2 colunas em VERMELHO  - Ex.: DO" & _
            "L  -->"
        '
        'LbPago5
        '
        Me.LbPago5.BackColor = System.Drawing.Color.Aqua
        Me.LbPago5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbPago5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbPago5.Location = New System.Drawing.Point(310, 179)
        Me.LbPago5.Name = "LbPago5"
        Me.LbPago5.Padding = New System.Windows.Forms.Padding(105, 0, 105, 0)
        Me.LbPago5.Size = New System.Drawing.Size(590, 230)
        Me.LbPago5.TabIndex = 283
        Me.LbPago5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbQtReal5
        '
        Me.LbQtReal5.AutoSize = True
        Me.LbQtReal5.Location = New System.Drawing.Point(930, 44)
        Me.LbQtReal5.Name = "LbQtReal5"
        Me.LbQtReal5.Size = New System.Drawing.Size(98, 13)
        Me.LbQtReal5.TabIndex = 282
        Me.LbQtReal5.Text = "Não há realizações"
        Me.LbQtReal5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbReaMei5
        '
        Me.LbReaMei5.BackColor = System.Drawing.Color.LightGray
        Me.LbReaMei5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbReaMei5.Location = New System.Drawing.Point(687, 63)
        Me.LbReaMei5.Name = "LbReaMei5"
        Me.LbReaMei5.Size = New System.Drawing.Size(13, 33)
        Me.LbReaMei5.TabIndex = 281
        Me.LbReaMei5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbReaDFOu5
        '
        Me.LbReaDFOu5.BackColor = System.Drawing.Color.Khaki
        Me.LbReaDFOu5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbReaDFOu5.Location = New System.Drawing.Point(974, 63)
        Me.LbReaDFOu5.Name = "LbReaDFOu5"
        Me.LbReaDFOu5.Size = New System.Drawing.Size(84, 33)
        Me.LbReaDFOu5.TabIndex = 280
        Me.LbReaDFOu5.Text = "Day Tr Futuro Outros"
        Me.LbReaDFOu5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbReaDO5
        '
        Me.LbReaDO5.BackColor = System.Drawing.Color.Khaki
        Me.LbReaDO5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbReaDO5.Location = New System.Drawing.Point(776, 63)
        Me.LbReaDO5.Name = "LbReaDO5"
        Me.LbReaDO5.Size = New System.Drawing.Size(66, 33)
        Me.LbReaDO5.TabIndex = 279
        Me.LbReaDO5.Text = "DayTrade Opção"
        Me.LbReaDO5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbReaDV5
        '
        Me.LbReaDV5.BackColor = System.Drawing.Color.Khaki
        Me.LbReaDV5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbReaDV5.Location = New System.Drawing.Point(700, 63)
        Me.LbReaDV5.Name = "LbReaDV5"
        Me.LbReaDV5.Size = New System.Drawing.Size(76, 33)
        Me.LbReaDV5.TabIndex = 278
        Me.LbReaDV5.Text = "DayTrade à_Vista"
        Me.LbReaDV5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbReaCF15
        '
        Me.LbReaCF15.BackColor = System.Drawing.Color.Khaki
        Me.LbReaCF15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbReaCF15.ForeColor = System.Drawing.Color.Red
        Me.LbReaCF15.Location = New System.Drawing.Point(489, 63)
        Me.LbReaCF15.Name = "LbReaCF15"
        Me.LbReaCF15.Size = New System.Drawing.Size(66, 33)
        Me.LbReaCF15.TabIndex = 277
        Me.LbReaCF15.Text = "Comum Fut 1"
        Me.LbReaCF15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbReaCT5
        '
        Me.LbReaCT5.BackColor = System.Drawing.Color.Khaki
        Me.LbReaCT5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbReaCT5.Location = New System.Drawing.Point(423, 63)
        Me.LbReaCT5.Name = "LbReaCT5"
        Me.LbReaCT5.Size = New System.Drawing.Size(66, 33)
        Me.LbReaCT5.TabIndex = 276
        Me.LbReaCT5.Text = "Comum Termo"
        Me.LbReaCT5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbReaDt5
        '
        Me.LbReaDt5.BackColor = System.Drawing.Color.Khaki
        Me.LbReaDt5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbReaDt5.Location = New System.Drawing.Point(4, 63)
        Me.LbReaDt5.Name = "LbReaDt5"
        Me.LbReaDt5.Size = New System.Drawing.Size(96, 33)
        Me.LbReaDt5.TabIndex = 275
        Me.LbReaDt5.Text = "Data da" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Realização"
        Me.LbReaDt5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbReaNt5
        '
        Me.LbReaNt5.BackColor = System.Drawing.Color.Khaki
        Me.LbReaNt5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbReaNt5.Location = New System.Drawing.Point(100, 63)
        Me.LbReaNt5.Name = "LbReaNt5"
        Me.LbReaNt5.Size = New System.Drawing.Size(65, 33)
        Me.LbReaNt5.TabIndex = 274
        Me.LbReaNt5.Text = "Nota"
        Me.LbReaNt5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbReaIt5
        '
        Me.LbReaIt5.BackColor = System.Drawing.Color.Khaki
        Me.LbReaIt5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbReaIt5.Location = New System.Drawing.Point(165, 63)
        Me.LbReaIt5.Name = "LbReaIt5"
        Me.LbReaIt5.Size = New System.Drawing.Size(108, 33)
        Me.LbReaIt5.TabIndex = 273
        Me.LbReaIt5.Text = "Item/Ativo"
        Me.LbReaIt5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbReaCV5
        '
        Me.LbReaCV5.BackColor = System.Drawing.Color.Khaki
        Me.LbReaCV5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbReaCV5.Location = New System.Drawing.Point(273, 63)
        Me.LbReaCV5.Name = "LbReaCV5"
        Me.LbReaCV5.Size = New System.Drawing.Size(75, 33)
        Me.LbReaCV5.TabIndex = 272
        Me.LbReaCV5.Text = "Comum à_Vista"
        Me.LbReaCV5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbReaCO5
        '
        Me.LbReaCO5.BackColor = System.Drawing.Color.Khaki
        Me.LbReaCO5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbReaCO5.Location = New System.Drawing.Point(348, 63)
        Me.LbReaCO5.Name = "LbReaCO5"
        Me.LbReaCO5.Size = New System.Drawing.Size(75, 33)
        Me.LbReaCO5.TabIndex = 271
        Me.LbReaCO5.Text = "Comum Opção"
        Me.LbReaCO5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbArqSelect5
        '
        Me.LbArqSelect5.AutoSize = True
        Me.LbArqSelect5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbArqSelect5.Location = New System.Drawing.Point(0, 8)
        Me.LbArqSelect5.Name = "LbArqSelect5"
        Me.LbArqSelect5.Size = New System.Drawing.Size(62, 13)
        Me.LbArqSelect5.TabIndex = 270
        Me.LbArqSelect5.Text = "ArqSelect"
        '
        'LbTitDeta
        '
        Me.LbTitDeta.AutoSize = True
        Me.LbTitDeta.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbTitDeta.Location = New System.Drawing.Point(250, 42)
        Me.LbTitDeta.Name = "LbTitDeta"
        Me.LbTitDeta.Size = New System.Drawing.Size(529, 16)
        Me.LbTitDeta.TabIndex = 269
        Me.LbTitDeta.Text = "Relação das Realizações  -  Futuro detalhado em 3 colunas  -  L/P Analítico"
        '
        'DGV5
        '
        Me.DGV5.AllowUserToAddRows = False
        Me.DGV5.AllowUserToDeleteRows = False
        Me.DGV5.AllowUserToResizeColumns = False
        Me.DGV5.AllowUserToResizeRows = False
        Me.DGV5.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV5.ColumnHeadersVisible = False
        Me.DGV5.Location = New System.Drawing.Point(3, 97)
        Me.DGV5.Name = "DGV5"
        Me.DGV5.ReadOnly = True
        Me.DGV5.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DGV5.Size = New System.Drawing.Size(1055, 356)
        Me.DGV5.TabIndex = 268
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.LbSeREst)
        Me.TabPage6.Controls.Add(Me.LbIRaPagar)
        Me.TabPage6.Controls.Add(Me.LbIRaComp)
        Me.TabPage6.Controls.Add(Me.LbIRdMes)
        Me.TabPage6.Controls.Add(Me.LbIRAnte)
        Me.TabPage6.Controls.Add(Me.LbAtencao)
        Me.TabPage6.Controls.Add(Me.Lb_FII)
        Me.TabPage6.Controls.Add(Me.LbPago6)
        Me.TabPage6.Controls.Add(Me.LbIRPago)
        Me.TabPage6.Controls.Add(Me.LbPrej)
        Me.TabPage6.Controls.Add(Me.LbImpDev)
        Me.TabPage6.Controls.Add(Me.LbAliqu)
        Me.TabPage6.Controls.Add(Me.LbBaseC)
        Me.TabPage6.Controls.Add(Me.LbRNeg)
        Me.TabPage6.Controls.Add(Me.LbRLMes)
        Me.TabPage6.Controls.Add(Me.LbMesFii)
        Me.TabPage6.Controls.Add(Me.LbArqSelect6)
        Me.TabPage6.Controls.Add(Me.LbTitulo6)
        Me.TabPage6.Controls.Add(Me.DGV6)
        Me.TabPage6.Controls.Add(Me.btLPago2)
        Me.TabPage6.Controls.Add(Me.btItemAtivo2)
        Me.TabPage6.Location = New System.Drawing.Point(4, 20)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(1060, 458)
        Me.TabPage6.TabIndex = 6
        Me.TabPage6.Text = " FII - Fundos Inv. Imobiliário    "
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'LbSeREst
        '
        Me.LbSeREst.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbSeREst.Location = New System.Drawing.Point(3, 420)
        Me.LbSeREst.Name = "LbSeREst"
        Me.LbSeREst.Size = New System.Drawing.Size(941, 26)
        Me.LbSeREst.TabIndex = 249
        Me.LbSeREst.Text = resources.GetString("LbSeREst.Text")
        '
        'LbIRaPagar
        '
        Me.LbIRaPagar.BackColor = System.Drawing.Color.Khaki
        Me.LbIRaPagar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbIRaPagar.Location = New System.Drawing.Point(770, 40)
        Me.LbIRaPagar.Name = "LbIRaPagar"
        Me.LbIRaPagar.Size = New System.Drawing.Size(80, 33)
        Me.LbIRaPagar.TabIndex = 247
        Me.LbIRaPagar.Text = "Imposto a pagar"
        Me.LbIRaPagar.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbIRaComp
        '
        Me.LbIRaComp.BackColor = System.Drawing.Color.Khaki
        Me.LbIRaComp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbIRaComp.Location = New System.Drawing.Point(690, 40)
        Me.LbIRaComp.Name = "LbIRaComp"
        Me.LbIRaComp.Size = New System.Drawing.Size(80, 33)
        Me.LbIRaComp.TabIndex = 246
        Me.LbIRaComp.Text = "IRRF a cmp. Lei 11.033/04"
        Me.LbIRaComp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbIRdMes
        '
        Me.LbIRdMes.BackColor = System.Drawing.Color.Khaki
        Me.LbIRdMes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbIRdMes.Location = New System.Drawing.Point(610, 40)
        Me.LbIRdMes.Name = "LbIRdMes"
        Me.LbIRdMes.Size = New System.Drawing.Size(80, 33)
        Me.LbIRdMes.TabIndex = 245
        Me.LbIRdMes.Text = "IRRF no mês Lei 11.033/04"
        Me.LbIRdMes.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbIRAnte
        '
        Me.LbIRAnte.BackColor = System.Drawing.Color.Khaki
        Me.LbIRAnte.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbIRAnte.Location = New System.Drawing.Point(530, 40)
        Me.LbIRAnte.Name = "LbIRAnte"
        Me.LbIRAnte.Size = New System.Drawing.Size(80, 33)
        Me.LbIRAnte.TabIndex = 244
        Me.LbIRAnte.Text = "Saldo IRRF da Lei 11.033/04"
        Me.LbIRAnte.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbAtencao
        '
        Me.LbAtencao.AutoSize = True
        Me.LbAtencao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbAtencao.Location = New System.Drawing.Point(3, 382)
        Me.LbAtencao.Name = "LbAtencao"
        Me.LbAtencao.Size = New System.Drawing.Size(78, 13)
        Me.LbAtencao.TabIndex = 243
        Me.LbAtencao.Text = "A t e n ç ã o"
        '
        'Lb_FII
        '
        Me.Lb_FII.AutoSize = True
        Me.Lb_FII.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb_FII.Location = New System.Drawing.Point(3, 400)
        Me.Lb_FII.Name = "Lb_FII"
        Me.Lb_FII.Size = New System.Drawing.Size(908, 13)
        Me.Lb_FII.TabIndex = 225
        Me.Lb_FII.Text = "O nome de um Item/Ativo de FII (Fundos Investimento Imobiliário) deverá iniciar c" & _
            "om as letras ""FII"" para se ter o processamento correto.  Para alterar seu nome " & _
            "acesse ""Adequar Itens/Ativos""."
        '
        'LbPago6
        '
        Me.LbPago6.BackColor = System.Drawing.Color.Aqua
        Me.LbPago6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbPago6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbPago6.Location = New System.Drawing.Point(110, 130)
        Me.LbPago6.Name = "LbPago6"
        Me.LbPago6.Padding = New System.Windows.Forms.Padding(105, 0, 105, 0)
        Me.LbPago6.Size = New System.Drawing.Size(590, 230)
        Me.LbPago6.TabIndex = 224
        Me.LbPago6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbIRPago
        '
        Me.LbIRPago.BackColor = System.Drawing.Color.Khaki
        Me.LbIRPago.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbIRPago.Location = New System.Drawing.Point(850, 40)
        Me.LbIRPago.Name = "LbIRPago"
        Me.LbIRPago.Size = New System.Drawing.Size(81, 33)
        Me.LbIRPago.TabIndex = 52
        Me.LbIRPago.Text = "Imposto pago"
        Me.LbIRPago.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbPrej
        '
        Me.LbPrej.BackColor = System.Drawing.Color.Khaki
        Me.LbPrej.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbPrej.Location = New System.Drawing.Point(320, 40)
        Me.LbPrej.Name = "LbPrej"
        Me.LbPrej.Size = New System.Drawing.Size(80, 33)
        Me.LbPrej.TabIndex = 51
        Me.LbPrej.Text = "Prejuízo a compensar"
        Me.LbPrej.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbImpDev
        '
        Me.LbImpDev.BackColor = System.Drawing.Color.Khaki
        Me.LbImpDev.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbImpDev.Location = New System.Drawing.Point(450, 40)
        Me.LbImpDev.Name = "LbImpDev"
        Me.LbImpDev.Size = New System.Drawing.Size(80, 33)
        Me.LbImpDev.TabIndex = 50
        Me.LbImpDev.Text = "Imposto devido"
        Me.LbImpDev.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbAliqu
        '
        Me.LbAliqu.BackColor = System.Drawing.Color.Khaki
        Me.LbAliqu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbAliqu.Location = New System.Drawing.Point(400, 40)
        Me.LbAliqu.Name = "LbAliqu"
        Me.LbAliqu.Size = New System.Drawing.Size(50, 33)
        Me.LbAliqu.TabIndex = 49
        Me.LbAliqu.Text = "Alíquota imposto"
        Me.LbAliqu.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbBaseC
        '
        Me.LbBaseC.BackColor = System.Drawing.Color.Khaki
        Me.LbBaseC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbBaseC.Location = New System.Drawing.Point(240, 40)
        Me.LbBaseC.Name = "LbBaseC"
        Me.LbBaseC.Size = New System.Drawing.Size(80, 33)
        Me.LbBaseC.TabIndex = 47
        Me.LbBaseC.Text = "Base de cálc. do imposto"
        Me.LbBaseC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbRNeg
        '
        Me.LbRNeg.BackColor = System.Drawing.Color.Khaki
        Me.LbRNeg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbRNeg.Location = New System.Drawing.Point(160, 40)
        Me.LbRNeg.Name = "LbRNeg"
        Me.LbRNeg.Size = New System.Drawing.Size(80, 33)
        Me.LbRNeg.TabIndex = 46
        Me.LbRNeg.Text = "Res. neg. até mês anterior"
        Me.LbRNeg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbRLMes
        '
        Me.LbRLMes.BackColor = System.Drawing.Color.Khaki
        Me.LbRLMes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbRLMes.Location = New System.Drawing.Point(80, 40)
        Me.LbRLMes.Name = "LbRLMes"
        Me.LbRLMes.Size = New System.Drawing.Size(80, 33)
        Me.LbRLMes.TabIndex = 45
        Me.LbRLMes.Text = "Resultado líq. do mês"
        Me.LbRLMes.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbMesFii
        '
        Me.LbMesFii.BackColor = System.Drawing.Color.Khaki
        Me.LbMesFii.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbMesFii.Location = New System.Drawing.Point(4, 40)
        Me.LbMesFii.Name = "LbMesFii"
        Me.LbMesFii.Size = New System.Drawing.Size(76, 33)
        Me.LbMesFii.TabIndex = 44
        Me.LbMesFii.Text = "Mês"
        Me.LbMesFii.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbArqSelect6
        '
        Me.LbArqSelect6.AutoSize = True
        Me.LbArqSelect6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbArqSelect6.Location = New System.Drawing.Point(0, 8)
        Me.LbArqSelect6.Name = "LbArqSelect6"
        Me.LbArqSelect6.Size = New System.Drawing.Size(62, 13)
        Me.LbArqSelect6.TabIndex = 43
        Me.LbArqSelect6.Text = "ArqSelect"
        '
        'LbTitulo6
        '
        Me.LbTitulo6.AutoSize = True
        Me.LbTitulo6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbTitulo6.Location = New System.Drawing.Point(220, 18)
        Me.LbTitulo6.Name = "LbTitulo6"
        Me.LbTitulo6.Size = New System.Drawing.Size(449, 16)
        Me.LbTitulo6.TabIndex = 42
        Me.LbTitulo6.Text = "Resultado com Operações de FII (Fundos de Invest. Imobiliário)"
        '
        'DGV6
        '
        Me.DGV6.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV6.ColumnHeadersVisible = False
        Me.DGV6.Enabled = False
        Me.DGV6.Location = New System.Drawing.Point(3, 74)
        Me.DGV6.Name = "DGV6"
        Me.DGV6.ReadOnly = True
        Me.DGV6.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.DGV6.Size = New System.Drawing.Size(928, 289)
        Me.DGV6.TabIndex = 41
        '
        'btLPago2
        '
        Me.btLPago2.BackColor = System.Drawing.Color.Yellow
        Me.btLPago2.Image = My.Resources.Resources.Imposto
        Me.btLPago2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btLPago2.Location = New System.Drawing.Point(805, 8)
        Me.btLPago2.Name = "btLPago2"
        Me.btLPago2.Size = New System.Drawing.Size(126, 23)
        Me.btLPago2.TabIndex = 248
        Me.btLPago2.Text = "        Imposto Pago"
        Me.btLPago2.UseVisualStyleBackColor = False
        '
        'btItemAtivo2
        '
        Me.btItemAtivo2.BackColor = System.Drawing.Color.Yellow
        Me.btItemAtivo2.Image = CType(resources.GetObject("btItemAtivo2.Image"), System.Drawing.Image)
        Me.btItemAtivo2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btItemAtivo2.Location = New System.Drawing.Point(784, 372)
        Me.btItemAtivo2.Name = "btItemAtivo2"
        Me.btItemAtivo2.Size = New System.Drawing.Size(147, 23)
        Me.btItemAtivo2.TabIndex = 226
        Me.btItemAtivo2.Text = "      Adequar  Itens/Ativos"
        Me.btItemAtivo2.UseVisualStyleBackColor = False
        '
        'LbConclu
        '
        Me.LbConclu.AutoSize = True
        Me.LbConclu.BackColor = System.Drawing.Color.Red
        Me.LbConclu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbConclu.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbConclu.ForeColor = System.Drawing.Color.White
        Me.LbConclu.Location = New System.Drawing.Point(308, 541)
        Me.LbConclu.Name = "LbConclu"
        Me.LbConclu.Size = New System.Drawing.Size(148, 18)
        Me.LbConclu.TabIndex = 14
        Me.LbConclu.Text = "Apuração concluida"
        Me.LbConclu.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LbConclu.Visible = False
        '
        'lbDica
        '
        Me.lbDica.BackColor = System.Drawing.Color.GreenYellow
        Me.lbDica.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbDica.Location = New System.Drawing.Point(169, 496)
        Me.lbDica.Name = "lbDica"
        Me.lbDica.Size = New System.Drawing.Size(242, 23)
        Me.lbDica.TabIndex = 224
        Me.lbDica.Text = "Analisar por Item/Ativo"
        Me.lbDica.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbDica.Visible = False
        '
        'pd0
        '
        Me.pd0.DocumentName = "Realizacoes"
        '
        'PrintDialog1
        '
        Me.PrintDialog1.Document = Me.pd0
        Me.PrintDialog1.UseEXDialog = True
        '
        'Timer1
        '
        Me.Timer1.Interval = 800
        '
        'CBDtLimi
        '
        Me.CBDtLimi.FormattingEnabled = True
        Me.CBDtLimi.Location = New System.Drawing.Point(9, 510)
        Me.CBDtLimi.MaxDropDownItems = 12
        Me.CBDtLimi.Name = "CBDtLimi"
        Me.CBDtLimi.Size = New System.Drawing.Size(100, 21)
        Me.CBDtLimi.TabIndex = 227
        '
        'LbData
        '
        Me.LbData.AutoSize = True
        Me.LbData.Location = New System.Drawing.Point(7, 496)
        Me.LbData.Name = "LbData"
        Me.LbData.Size = New System.Drawing.Size(122, 13)
        Me.LbData.TabIndex = 228
        Me.LbData.Text = "Apurar Até  - Data Limite"
        '
        'btnLiberar
        '
        Me.btnLiberar.Location = New System.Drawing.Point(152, 508)
        Me.btnLiberar.Name = "btnLiberar"
        Me.btnLiberar.Size = New System.Drawing.Size(103, 23)
        Me.btnLiberar.TabIndex = 230
        Me.btnLiberar.Text = "Alterar Data Limite"
        Me.btnLiberar.UseVisualStyleBackColor = True
        '
        'pd0_pdf
        '
        Me.pd0_pdf.DocumentName = "Realizacoes_pdf"
        '
        'btAnalis
        '
        Me.btAnalis.BackColor = System.Drawing.Color.Yellow
        Me.btAnalis.Image = CType(resources.GetObject("btAnalis.Image"), System.Drawing.Image)
        Me.btAnalis.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btAnalis.Location = New System.Drawing.Point(474, 506)
        Me.btAnalis.Name = "btAnalis"
        Me.btAnalis.Size = New System.Drawing.Size(100, 23)
        Me.btAnalis.TabIndex = 223
        Me.btAnalis.Text = "          Item/Ativo"
        Me.btAnalis.UseVisualStyleBackColor = False
        '
        'btConval
        '
        Me.btConval.BackColor = System.Drawing.Color.Yellow
        Me.btConval.Image = CType(resources.GetObject("btConval.Image"), System.Drawing.Image)
        Me.btConval.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btConval.Location = New System.Drawing.Point(688, 506)
        Me.btConval.Name = "btConval"
        Me.btConval.Size = New System.Drawing.Size(30, 23)
        Me.btConval.TabIndex = 222
        Me.btConval.UseVisualStyleBackColor = False
        '
        'btnOper1
        '
        Me.btnOper1.BackColor = System.Drawing.Color.Yellow
        Me.btnOper1.Image = CType(resources.GetObject("btnOper1.Image"), System.Drawing.Image)
        Me.btnOper1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOper1.Location = New System.Drawing.Point(580, 506)
        Me.btnOper1.Name = "btnOper1"
        Me.btnOper1.Size = New System.Drawing.Size(100, 23)
        Me.btnOper1.TabIndex = 217
        Me.btnOper1.Text = "     Operações"
        Me.btnOper1.UseVisualStyleBackColor = False
        '
        'btnBOV
        '
        Me.btnBOV.BackColor = System.Drawing.Color.Yellow
        Me.btnBOV.Image = CType(resources.GetObject("btnBOV.Image"), System.Drawing.Image)
        Me.btnBOV.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBOV.Location = New System.Drawing.Point(688, 539)
        Me.btnBOV.Name = "btnBOV"
        Me.btnBOV.Size = New System.Drawing.Size(60, 23)
        Me.btnBOV.TabIndex = 217
        Me.btnBOV.Text = "       BOV"
        Me.btnBOV.UseVisualStyleBackColor = False
        '
        'btnRegistros
        '
        Me.btnRegistros.AutoSize = True
        Me.btnRegistros.BackColor = System.Drawing.Color.Yellow
        Me.btnRegistros.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRegistros.Image = CType(resources.GetObject("btnRegistros.Image"), System.Drawing.Image)
        Me.btnRegistros.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRegistros.Location = New System.Drawing.Point(368, 506)
        Me.btnRegistros.Name = "btnRegistros"
        Me.btnRegistros.Size = New System.Drawing.Size(100, 23)
        Me.btnRegistros.TabIndex = 226
        Me.btnRegistros.Text = "     Pendências"
        Me.btnRegistros.UseVisualStyleBackColor = False
        '
        'btnBMF
        '
        Me.btnBMF.BackColor = System.Drawing.Color.Yellow
        Me.btnBMF.Image = CType(resources.GetObject("btnBMF.Image"), System.Drawing.Image)
        Me.btnBMF.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBMF.Location = New System.Drawing.Point(766, 539)
        Me.btnBMF.Name = "btnBMF"
        Me.btnBMF.Size = New System.Drawing.Size(60, 23)
        Me.btnBMF.TabIndex = 216
        Me.btnBMF.Text = "       BMF"
        Me.btnBMF.UseVisualStyleBackColor = False
        '
        'btnATUALIZAR_PLANILHAS
        '
        Me.btnATUALIZAR_PLANILHAS.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnATUALIZAR_PLANILHAS.Image = CType(resources.GetObject("btnATUALIZAR_PLANILHAS.Image"), System.Drawing.Image)
        Me.btnATUALIZAR_PLANILHAS.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnATUALIZAR_PLANILHAS.Location = New System.Drawing.Point(9, 537)
        Me.btnATUALIZAR_PLANILHAS.Name = "btnATUALIZAR_PLANILHAS"
        Me.btnATUALIZAR_PLANILHAS.Size = New System.Drawing.Size(280, 25)
        Me.btnATUALIZAR_PLANILHAS.TabIndex = 13
        Me.btnATUALIZAR_PLANILHAS.Text = "     Fazer a Apuração de Resultados"
        Me.btnATUALIZAR_PLANILHAS.UseVisualStyleBackColor = True
        '
        'btnFechar
        '
        Me.btnFechar.BackColor = System.Drawing.Color.LemonChiffon
        Me.btnFechar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFechar.Image = CType(resources.GetObject("btnFechar.Image"), System.Drawing.Image)
        Me.btnFechar.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnFechar.Location = New System.Drawing.Point(850, 510)
        Me.btnFechar.Name = "btnFechar"
        Me.btnFechar.Size = New System.Drawing.Size(112, 52)
        Me.btnFechar.TabIndex = 12
        Me.btnFechar.Text = "Voltar"
        Me.btnFechar.UseVisualStyleBackColor = False
        '
        'btnParaQ
        '
        Me.btnParaQ.Image = CType(resources.GetObject("btnParaQ.Image"), System.Drawing.Image)
        Me.btnParaQ.Location = New System.Drawing.Point(120, 508)
        Me.btnParaQ.Name = "btnParaQ"
        Me.btnParaQ.Size = New System.Drawing.Size(26, 24)
        Me.btnParaQ.TabIndex = 229
        Me.btnParaQ.TabStop = False
        Me.btnParaQ.UseVisualStyleBackColor = True
        '
        'btnPI
        '
        Me.btnPI.BackColor = System.Drawing.Color.Yellow
        Me.btnPI.Image = My.Resources.Resources.PosIni_Mini
        Me.btnPI.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnPI.Location = New System.Drawing.Point(724, 506)
        Me.btnPI.Name = "btnPI"
        Me.btnPI.Size = New System.Drawing.Size(30, 23)
        Me.btnPI.TabIndex = 231
        Me.btnPI.UseVisualStyleBackColor = False
        '
        'btnPreju
        '
        Me.btnPreju.BackColor = System.Drawing.Color.Yellow
        Me.btnPreju.Image = My.Resources.Resources.Prejuizo_Mini
        Me.btnPreju.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnPreju.Location = New System.Drawing.Point(760, 506)
        Me.btnPreju.Name = "btnPreju"
        Me.btnPreju.Size = New System.Drawing.Size(30, 23)
        Me.btnPreju.TabIndex = 232
        Me.btnPreju.UseVisualStyleBackColor = False
        '
        'btnCusto
        '
        Me.btnCusto.BackColor = System.Drawing.Color.Yellow
        Me.btnCusto.Image = My.Resources.Resources.Custo_Mini
        Me.btnCusto.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCusto.Location = New System.Drawing.Point(796, 506)
        Me.btnCusto.Name = "btnCusto"
        Me.btnCusto.Size = New System.Drawing.Size(30, 23)
        Me.btnCusto.TabIndex = 233
        Me.btnCusto.UseVisualStyleBackColor = False
        '
        'F5Apuracao
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.AutoScrollMargin = New System.Drawing.Size(20, 20)
        Me.ClientSize = New System.Drawing.Size(1094, 566)
        Me.Controls.Add(Me.LbData)
        Me.Controls.Add(Me.lbDica)
        Me.Controls.Add(Me.btAnalis)
        Me.Controls.Add(Me.btConval)
        Me.Controls.Add(Me.btnOper1)
        Me.Controls.Add(Me.btnBOV)
        Me.Controls.Add(Me.btnRegistros)
        Me.Controls.Add(Me.btnBMF)
        Me.Controls.Add(Me.LbConclu)
        Me.Controls.Add(Me.btnATUALIZAR_PLANILHAS)
        Me.Controls.Add(Me.btnFechar)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.btnLiberar)
        Me.Controls.Add(Me.btnParaQ)
        Me.Controls.Add(Me.CBDtLimi)
        Me.Controls.Add(Me.btnPI)
        Me.Controls.Add(Me.btnPreju)
        Me.Controls.Add(Me.btnCusto)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F5Apuracao"
        Me.Text = "Apuração"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage0.ResumeLayout(False)
        Me.TabPage0.PerformLayout()
        CType(Me.DGVAJ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGV0b, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGV0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.DGV1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.DGV_IR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGV2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.PAlugada.ResumeLayout(False)
        Me.PAlugada.PerformLayout()
        CType(Me.DGV_PF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGV3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.DGV4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        CType(Me.DGV5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        CType(Me.DGV6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
