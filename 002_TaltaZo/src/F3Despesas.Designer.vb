<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F3Despesas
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F3Despesas))
        Me.Label2 = New System.Windows.Forms.Label
        Me.TBDescricao = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.TBValor = New System.Windows.Forms.TextBox
        Me.btnAdicionar = New System.Windows.Forms.Button
        Me.LBEstes = New System.Windows.Forms.Label
        Me.DGV1 = New System.Windows.Forms.DataGridView
        Me.btnApagarItem = New System.Windows.Forms.Button
        Me.LbAqui = New System.Windows.Forms.Label
        Me.TBAno = New System.Windows.Forms.TextBox
        Me.TBMes = New System.Windows.Forms.TextBox
        Me.TBDia = New System.Windows.Forms.TextBox
        Me.LbData = New System.Windows.Forms.Label
        Me.LbQtItens = New System.Windows.Forms.Label
        Me.LbArqSelect = New System.Windows.Forms.Label
        Me.LbDica3 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.LbVrTotC = New System.Windows.Forms.Label
        Me.LbTotalC = New System.Windows.Forms.Label
        Me.LbVrSoF2 = New System.Windows.Forms.Label
        Me.LbOuCust = New System.Windows.Forms.Label
        Me.LbVrDeTx = New System.Windows.Forms.Label
        Me.LbVrTxCo = New System.Windows.Forms.Label
        Me.LbDTaxas = New System.Windows.Forms.Label
        Me.LbTxCorr = New System.Windows.Forms.Label
        Me.LbDaNota = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.LBPerc = New System.Windows.Forms.Label
        Me.LbVrPST = New System.Windows.Forms.Label
        Me.LbSomaTD = New System.Windows.Forms.Label
        Me.LbPerODe = New System.Windows.Forms.Label
        Me.LbVrPODe = New System.Windows.Forms.Label
        Me.LbVrPDTN = New System.Windows.Forms.Label
        Me.LbVrPTCo = New System.Windows.Forms.Label
        Me.LbPerDTa = New System.Windows.Forms.Label
        Me.LbPerTCo = New System.Windows.Forms.Label
        Me.LbPerTDe = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.LbVrPCBC = New System.Windows.Forms.Label
        Me.LbPerCBC = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.LbCredd = New System.Windows.Forms.Label
        Me.LbOperTa = New System.Windows.Forms.Label
        Me.LBTarifa = New System.Windows.Forms.Label
        Me.LbDespe = New System.Windows.Forms.Label
        Me.LbBonus = New System.Windows.Forms.Label
        Me.btnBonus = New System.Windows.Forms.Button
        Me.btnDica2 = New System.Windows.Forms.Button
        Me.LbOpera = New System.Windows.Forms.Label
        Me.LbQuant = New System.Windows.Forms.Label
        Me.TBoxCred = New System.Windows.Forms.TextBox
        Me.LbNesteE = New System.Windows.Forms.Label
        Me.LbGanhou = New System.Windows.Forms.Label
        Me.LbVrCuBC = New System.Windows.Forms.Label
        Me.LbDigite = New System.Windows.Forms.Label
        Me.LbCuBCal = New System.Windows.Forms.Label
        Me.LbIMPORT = New System.Windows.Forms.Label
        Me.DGV2 = New System.Windows.Forms.DataGridView
        Me.LbODFora = New System.Windows.Forms.Label
        Me.LbVrSoFo = New System.Windows.Forms.Label
        Me.LbParaAl = New System.Windows.Forms.Label
        Me.btnFechar = New System.Windows.Forms.Button
        Me.btnDica3 = New System.Windows.Forms.Button
        Me.LbOutosC = New System.Windows.Forms.Label
        Me.btnApura = New System.Windows.Forms.Button
        Me.btnRelacao = New System.Windows.Forms.Button
        Me.btnImprimir = New System.Windows.Forms.Button
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.pd0 = New System.Drawing.Printing.PrintDocument
        Me.lbDica2 = New System.Windows.Forms.Label
        Me.lbDica = New System.Windows.Forms.Label
        Me.btPDF = New System.Windows.Forms.Button
        Me.CBConsid = New System.Windows.Forms.CheckBox
        Me.LbDesmar = New System.Windows.Forms.Label
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.LbEAqui = New System.Windows.Forms.Label
        Me.LbEndereco = New System.Windows.Forms.Label
        Me.btnFiltrarDados = New System.Windows.Forms.Button
        Me.TBoxCorr = New System.Windows.Forms.TextBox
        Me.LbCorr = New System.Windows.Forms.Label
        Me.lbVermelho = New System.Windows.Forms.Label
        Me.btnVerTx = New System.Windows.Forms.Button
        Me.PaTaxas = New System.Windows.Forms.Panel
        Me.LbOutrTx = New System.Windows.Forms.Label
        Me.LbCorrTx = New System.Windows.Forms.Label
        Me.LbNotaTx = New System.Windows.Forms.Label
        Me.LbDataTx = New System.Windows.Forms.Label
        Me.LbVocePo = New System.Windows.Forms.Label
        Me.LbRelac = New System.Windows.Forms.Label
        Me.DGVTaxas = New System.Windows.Forms.DataGridView
        Me.btnFechT = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        CType(Me.DGV1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.DGV2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel5.SuspendLayout()
        Me.PaTaxas.SuspendLayout()
        CType(Me.DGVTaxas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(112, 252)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(182, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Descrição - Outros Custos/Despesas"
        '
        'TBDescricao
        '
        Me.TBDescricao.Location = New System.Drawing.Point(109, 268)
        Me.TBDescricao.Name = "TBDescricao"
        Me.TBDescricao.Size = New System.Drawing.Size(194, 20)
        Me.TBDescricao.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(327, 252)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(31, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Valor"
        '
        'TBValor
        '
        Me.TBValor.Location = New System.Drawing.Point(309, 268)
        Me.TBValor.Name = "TBValor"
        Me.TBValor.Size = New System.Drawing.Size(74, 20)
        Me.TBValor.TabIndex = 3
        Me.TBValor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnAdicionar
        '
        Me.btnAdicionar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdicionar.Location = New System.Drawing.Point(412, 266)
        Me.btnAdicionar.Name = "btnAdicionar"
        Me.btnAdicionar.Size = New System.Drawing.Size(77, 23)
        Me.btnAdicionar.TabIndex = 4
        Me.btnAdicionar.Text = "Adicionar"
        Me.btnAdicionar.UseVisualStyleBackColor = True
        '
        'LBEstes
        '
        Me.LBEstes.Location = New System.Drawing.Point(12, 200)
        Me.LBEstes.Name = "LBEstes"
        Me.LBEstes.Size = New System.Drawing.Size(954, 40)
        Me.LBEstes.TabIndex = 6
        Me.LBEstes.Text = resources.GetString("LBEstes.Text")
        '
        'DGV1
        '
        Me.DGV1.AllowUserToAddRows = False
        Me.DGV1.AllowUserToDeleteRows = False
        Me.DGV1.ColumnHeadersHeight = 5
        Me.DGV1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DGV1.ColumnHeadersVisible = False
        Me.DGV1.Location = New System.Drawing.Point(15, 294)
        Me.DGV1.Name = "DGV1"
        Me.DGV1.ReadOnly = True
        Me.DGV1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DGV1.Size = New System.Drawing.Size(387, 376)
        Me.DGV1.TabIndex = 95
        '
        'btnApagarItem
        '
        Me.btnApagarItem.Location = New System.Drawing.Point(412, 371)
        Me.btnApagarItem.Name = "btnApagarItem"
        Me.btnApagarItem.Size = New System.Drawing.Size(100, 23)
        Me.btnApagarItem.TabIndex = 7
        Me.btnApagarItem.Text = "Apagar uma linha"
        Me.btnApagarItem.UseVisualStyleBackColor = True
        '
        'LbAqui
        '
        Me.LbAqui.AutoSize = True
        Me.LbAqui.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbAqui.Location = New System.Drawing.Point(12, 176)
        Me.LbAqui.Name = "LbAqui"
        Me.LbAqui.Size = New System.Drawing.Size(472, 20)
        Me.LbAqui.TabIndex = 125
        Me.LbAqui.Text = "Outros Custos/Despesas - Fora das Notas (tabela abaixo)"
        '
        'TBAno
        '
        Me.TBAno.Enabled = False
        Me.TBAno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBAno.Location = New System.Drawing.Point(63, 268)
        Me.TBAno.Name = "TBAno"
        Me.TBAno.Size = New System.Drawing.Size(40, 20)
        Me.TBAno.TabIndex = 20
        Me.TBAno.TabStop = False
        Me.TBAno.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TBMes
        '
        Me.TBMes.Location = New System.Drawing.Point(39, 268)
        Me.TBMes.Name = "TBMes"
        Me.TBMes.Size = New System.Drawing.Size(24, 20)
        Me.TBMes.TabIndex = 1
        Me.TBMes.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TBDia
        '
        Me.TBDia.Location = New System.Drawing.Point(15, 268)
        Me.TBDia.Name = "TBDia"
        Me.TBDia.Size = New System.Drawing.Size(24, 20)
        Me.TBDia.TabIndex = 0
        Me.TBDia.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LbData
        '
        Me.LbData.AutoSize = True
        Me.LbData.Location = New System.Drawing.Point(12, 252)
        Me.LbData.Name = "LbData"
        Me.LbData.Size = New System.Drawing.Size(30, 13)
        Me.LbData.TabIndex = 133
        Me.LbData.Text = "Data"
        '
        'LbQtItens
        '
        Me.LbQtItens.AutoSize = True
        Me.LbQtItens.Location = New System.Drawing.Point(412, 321)
        Me.LbQtItens.Name = "LbQtItens"
        Me.LbQtItens.Size = New System.Drawing.Size(89, 13)
        Me.LbQtItens.TabIndex = 134
        Me.LbQtItens.Text = "0  Lançamento(s)"
        '
        'LbArqSelect
        '
        Me.LbArqSelect.AutoSize = True
        Me.LbArqSelect.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbArqSelect.Location = New System.Drawing.Point(12, 8)
        Me.LbArqSelect.Name = "LbArqSelect"
        Me.LbArqSelect.Size = New System.Drawing.Size(62, 13)
        Me.LbArqSelect.TabIndex = 150
        Me.LbArqSelect.Text = "ArqSelect"
        '
        'LbDica3
        '
        Me.LbDica3.BackColor = System.Drawing.Color.Aqua
        Me.LbDica3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbDica3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbDica3.Location = New System.Drawing.Point(408, 306)
        Me.LbDica3.Name = "LbDica3"
        Me.LbDica3.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.LbDica3.Size = New System.Drawing.Size(240, 240)
        Me.LbDica3.TabIndex = 152
        Me.LbDica3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LbDica3.Visible = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Moccasin
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.LbVrTotC)
        Me.Panel1.Controls.Add(Me.LbTotalC)
        Me.Panel1.Controls.Add(Me.LbVrSoF2)
        Me.Panel1.Controls.Add(Me.LbOuCust)
        Me.Panel1.Controls.Add(Me.LbVrDeTx)
        Me.Panel1.Controls.Add(Me.LbVrTxCo)
        Me.Panel1.Controls.Add(Me.LbDTaxas)
        Me.Panel1.Controls.Add(Me.LbTxCorr)
        Me.Panel1.Controls.Add(Me.LbDaNota)
        Me.Panel1.Location = New System.Drawing.Point(252, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(354, 93)
        Me.Panel1.TabIndex = 153
        '
        'LbVrTotC
        '
        Me.LbVrTotC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbVrTotC.Location = New System.Drawing.Point(269, 70)
        Me.LbVrTotC.Name = "LbVrTotC"
        Me.LbVrTotC.Size = New System.Drawing.Size(78, 13)
        Me.LbVrTotC.TabIndex = 139
        Me.LbVrTotC.Text = "0,00"
        Me.LbVrTotC.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LbTotalC
        '
        Me.LbTotalC.AutoSize = True
        Me.LbTotalC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbTotalC.Location = New System.Drawing.Point(108, 70)
        Me.LbTotalC.Name = "LbTotalC"
        Me.LbTotalC.Size = New System.Drawing.Size(152, 13)
        Me.LbTotalC.TabIndex = 137
        Me.LbTotalC.Text = "TOTAL  Custos Despesas"
        '
        'LbVrSoF2
        '
        Me.LbVrSoF2.Location = New System.Drawing.Point(275, 50)
        Me.LbVrSoF2.Name = "LbVrSoF2"
        Me.LbVrSoF2.Size = New System.Drawing.Size(72, 13)
        Me.LbVrSoF2.TabIndex = 132
        Me.LbVrSoF2.Text = "0,00"
        Me.LbVrSoF2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LbOuCust
        '
        Me.LbOuCust.AutoSize = True
        Me.LbOuCust.Location = New System.Drawing.Point(108, 50)
        Me.LbOuCust.Name = "LbOuCust"
        Me.LbOuCust.Size = New System.Drawing.Size(167, 13)
        Me.LbOuCust.TabIndex = 131
        Me.LbOuCust.Text = "Outros Custos/Despesas - Fora...:"
        '
        'LbVrDeTx
        '
        Me.LbVrDeTx.Location = New System.Drawing.Point(275, 30)
        Me.LbVrDeTx.Name = "LbVrDeTx"
        Me.LbVrDeTx.Size = New System.Drawing.Size(72, 13)
        Me.LbVrDeTx.TabIndex = 130
        Me.LbVrDeTx.Text = "0,00"
        Me.LbVrDeTx.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LbVrTxCo
        '
        Me.LbVrTxCo.Location = New System.Drawing.Point(275, 10)
        Me.LbVrTxCo.Name = "LbVrTxCo"
        Me.LbVrTxCo.Size = New System.Drawing.Size(72, 13)
        Me.LbVrTxCo.TabIndex = 129
        Me.LbVrTxCo.Text = "0,00"
        Me.LbVrTxCo.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LbDTaxas
        '
        Me.LbDTaxas.AutoSize = True
        Me.LbDTaxas.Location = New System.Drawing.Point(108, 30)
        Me.LbDTaxas.Name = "LbDTaxas"
        Me.LbDTaxas.Size = New System.Drawing.Size(170, 13)
        Me.LbDTaxas.TabIndex = 128
        Me.LbDTaxas.Text = "Soma das demais taxas das notas:"
        '
        'LbTxCorr
        '
        Me.LbTxCorr.AutoSize = True
        Me.LbTxCorr.Location = New System.Drawing.Point(108, 10)
        Me.LbTxCorr.Name = "LbTxCorr"
        Me.LbTxCorr.Size = New System.Drawing.Size(170, 13)
        Me.LbTxCorr.TabIndex = 127
        Me.LbTxCorr.Text = "Soma taxas corretagem das notas:"
        '
        'LbDaNota
        '
        Me.LbDaNota.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbDaNota.Location = New System.Drawing.Point(8, 10)
        Me.LbDaNota.Name = "LbDaNota"
        Me.LbDaNota.Size = New System.Drawing.Size(88, 53)
        Me.LbDaNota.TabIndex = 126
        Me.LbDaNota.Text = "Custos das Operações" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "( R$ )"
        Me.LbDaNota.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Moccasin
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.LBPerc)
        Me.Panel2.Controls.Add(Me.LbVrPST)
        Me.Panel2.Controls.Add(Me.LbSomaTD)
        Me.Panel2.Controls.Add(Me.LbPerODe)
        Me.Panel2.Controls.Add(Me.LbVrPODe)
        Me.Panel2.Controls.Add(Me.LbVrPDTN)
        Me.Panel2.Controls.Add(Me.LbVrPTCo)
        Me.Panel2.Controls.Add(Me.LbPerDTa)
        Me.Panel2.Controls.Add(Me.LbPerTCo)
        Me.Panel2.Controls.Add(Me.LbPerTDe)
        Me.Panel2.Location = New System.Drawing.Point(616, 4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(350, 93)
        Me.Panel2.TabIndex = 154
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(330, 70)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(16, 13)
        Me.Label6.TabIndex = 141
        Me.Label6.Text = "%"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(330, 50)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(15, 13)
        Me.Label4.TabIndex = 139
        Me.Label4.Text = "%"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(330, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(15, 13)
        Me.Label1.TabIndex = 138
        Me.Label1.Text = "%"
        '
        'LBPerc
        '
        Me.LBPerc.AutoSize = True
        Me.LBPerc.Location = New System.Drawing.Point(330, 10)
        Me.LBPerc.Name = "LBPerc"
        Me.LBPerc.Size = New System.Drawing.Size(15, 13)
        Me.LBPerc.TabIndex = 137
        Me.LBPerc.Text = "%"
        '
        'LbVrPST
        '
        Me.LbVrPST.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbVrPST.Location = New System.Drawing.Point(280, 70)
        Me.LbVrPST.Name = "LbVrPST"
        Me.LbVrPST.Size = New System.Drawing.Size(48, 13)
        Me.LbVrPST.TabIndex = 136
        Me.LbVrPST.Text = "100,00"
        Me.LbVrPST.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LbSomaTD
        '
        Me.LbSomaTD.AutoSize = True
        Me.LbSomaTD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbSomaTD.Location = New System.Drawing.Point(108, 70)
        Me.LbSomaTD.Name = "LbSomaTD"
        Me.LbSomaTD.Size = New System.Drawing.Size(163, 13)
        Me.LbSomaTD.TabIndex = 135
        Me.LbSomaTD.Text = "TOTAL  Custos e Despesas"
        '
        'LbPerODe
        '
        Me.LbPerODe.AutoSize = True
        Me.LbPerODe.Location = New System.Drawing.Point(108, 50)
        Me.LbPerODe.Name = "LbPerODe"
        Me.LbPerODe.Size = New System.Drawing.Size(167, 13)
        Me.LbPerODe.TabIndex = 134
        Me.LbPerODe.Text = "Outros Custos/Despesas - Fora...:"
        '
        'LbVrPODe
        '
        Me.LbVrPODe.Location = New System.Drawing.Point(288, 50)
        Me.LbVrPODe.Name = "LbVrPODe"
        Me.LbVrPODe.Size = New System.Drawing.Size(40, 13)
        Me.LbVrPODe.TabIndex = 133
        Me.LbVrPODe.Text = "0,00"
        Me.LbVrPODe.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LbVrPDTN
        '
        Me.LbVrPDTN.Location = New System.Drawing.Point(288, 30)
        Me.LbVrPDTN.Name = "LbVrPDTN"
        Me.LbVrPDTN.Size = New System.Drawing.Size(40, 13)
        Me.LbVrPDTN.TabIndex = 130
        Me.LbVrPDTN.Text = "0,00"
        Me.LbVrPDTN.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LbVrPTCo
        '
        Me.LbVrPTCo.Location = New System.Drawing.Point(288, 10)
        Me.LbVrPTCo.Name = "LbVrPTCo"
        Me.LbVrPTCo.Size = New System.Drawing.Size(40, 13)
        Me.LbVrPTCo.TabIndex = 129
        Me.LbVrPTCo.Text = "0,00"
        Me.LbVrPTCo.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LbPerDTa
        '
        Me.LbPerDTa.AutoSize = True
        Me.LbPerDTa.Location = New System.Drawing.Point(108, 30)
        Me.LbPerDTa.Name = "LbPerDTa"
        Me.LbPerDTa.Size = New System.Drawing.Size(170, 13)
        Me.LbPerDTa.TabIndex = 128
        Me.LbPerDTa.Text = "Soma das demais taxas das notas:"
        '
        'LbPerTCo
        '
        Me.LbPerTCo.AutoSize = True
        Me.LbPerTCo.Location = New System.Drawing.Point(108, 10)
        Me.LbPerTCo.Name = "LbPerTCo"
        Me.LbPerTCo.Size = New System.Drawing.Size(170, 13)
        Me.LbPerTCo.TabIndex = 127
        Me.LbPerTCo.Text = "Soma taxas corretagem das notas:"
        '
        'LbPerTDe
        '
        Me.LbPerTDe.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbPerTDe.Location = New System.Drawing.Point(8, 10)
        Me.LbPerTDe.Name = "LbPerTDe"
        Me.LbPerTDe.Size = New System.Drawing.Size(90, 47)
        Me.LbPerTDe.TabIndex = 126
        Me.LbPerTDe.Text = "Percentuais" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "dos Custos" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "      ( % )"
        Me.LbPerTDe.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label5.Location = New System.Drawing.Point(928, 29)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(16, 13)
        Me.Label5.TabIndex = 140
        Me.Label5.Text = "%"
        '
        'LbVrPCBC
        '
        Me.LbVrPCBC.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbVrPCBC.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.LbVrPCBC.Location = New System.Drawing.Point(892, 29)
        Me.LbVrPCBC.Name = "LbVrPCBC"
        Me.LbVrPCBC.Size = New System.Drawing.Size(34, 13)
        Me.LbVrPCBC.TabIndex = 132
        Me.LbVrPCBC.Text = "0,00"
        Me.LbVrPCBC.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LbPerCBC
        '
        Me.LbPerCBC.AutoSize = True
        Me.LbPerCBC.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbPerCBC.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.LbPerCBC.Location = New System.Drawing.Point(766, 29)
        Me.LbPerCBC.Name = "LbPerCBC"
        Me.LbPerCBC.Size = New System.Drawing.Size(130, 12)
        Me.LbPerCBC.TabIndex = 131
        Me.LbPerCBC.Text = "Percentual c/ TaltaZo:"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Khaki
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.LbCredd)
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Controls.Add(Me.LbOperTa)
        Me.Panel3.Controls.Add(Me.LBTarifa)
        Me.Panel3.Controls.Add(Me.LbDespe)
        Me.Panel3.Controls.Add(Me.LbBonus)
        Me.Panel3.Controls.Add(Me.btnBonus)
        Me.Panel3.Controls.Add(Me.btnDica2)
        Me.Panel3.Controls.Add(Me.LbOpera)
        Me.Panel3.Controls.Add(Me.LbQuant)
        Me.Panel3.Controls.Add(Me.LbVrPCBC)
        Me.Panel3.Controls.Add(Me.TBoxCred)
        Me.Panel3.Controls.Add(Me.LbPerCBC)
        Me.Panel3.Controls.Add(Me.LbNesteE)
        Me.Panel3.Controls.Add(Me.LbGanhou)
        Me.Panel3.Controls.Add(Me.LbVrCuBC)
        Me.Panel3.Controls.Add(Me.LbDigite)
        Me.Panel3.Controls.Add(Me.LbCuBCal)
        Me.Panel3.Location = New System.Drawing.Point(16, 103)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(950, 48)
        Me.Panel3.TabIndex = 154
        '
        'LbCredd
        '
        Me.LbCredd.AutoSize = True
        Me.LbCredd.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.LbCredd.Location = New System.Drawing.Point(759, 11)
        Me.LbCredd.Name = "LbCredd"
        Me.LbCredd.Size = New System.Drawing.Size(44, 13)
        Me.LbCredd.TabIndex = 260
        Me.LbCredd.Text = "créditos"
        '
        'LbOperTa
        '
        Me.LbOperTa.AutoSize = True
        Me.LbOperTa.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.LbOperTa.Location = New System.Drawing.Point(365, 29)
        Me.LbOperTa.Name = "LbOperTa"
        Me.LbOperTa.Size = New System.Drawing.Size(92, 13)
        Me.LbOperTa.TabIndex = 259
        Me.LbOperTa.Text = "Créditos cobrados"
        '
        'LBTarifa
        '
        Me.LBTarifa.BackColor = System.Drawing.Color.White
        Me.LBTarifa.Location = New System.Drawing.Point(460, 29)
        Me.LBTarifa.Name = "LBTarifa"
        Me.LBTarifa.Size = New System.Drawing.Size(50, 14)
        Me.LBTarifa.TabIndex = 258
        Me.LBTarifa.Text = "0"
        Me.LBTarifa.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbDespe
        '
        Me.LbDespe.AutoSize = True
        Me.LbDespe.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.LbDespe.Location = New System.Drawing.Point(556, 29)
        Me.LbDespe.Name = "LbDespe"
        Me.LbDespe.Size = New System.Drawing.Size(130, 13)
        Me.LbDespe.TabIndex = 257
        Me.LbDespe.Text = "Despesa c/ TaltaZo R$"
        '
        'LbBonus
        '
        Me.LbBonus.BackColor = System.Drawing.Color.White
        Me.LbBonus.Location = New System.Drawing.Point(705, 11)
        Me.LbBonus.Name = "LbBonus"
        Me.LbBonus.Size = New System.Drawing.Size(50, 14)
        Me.LbBonus.TabIndex = 256
        Me.LbBonus.Text = "0"
        Me.LbBonus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnBonus
        '
        Me.btnBonus.Image = My.Resources.Resources.MSGBOX04
        Me.btnBonus.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnBonus.Location = New System.Drawing.Point(851, 2)
        Me.btnBonus.Name = "btnBonus"
        Me.btnBonus.Size = New System.Drawing.Size(77, 23)
        Me.btnBonus.TabIndex = 255
        Me.btnBonus.Text = "      BÔNUS"
        Me.btnBonus.UseVisualStyleBackColor = True
        '
        'btnDica2
        '
        Me.btnDica2.Image = CType(resources.GetObject("btnDica2.Image"), System.Drawing.Image)
        Me.btnDica2.Location = New System.Drawing.Point(559, 1)
        Me.btnDica2.Name = "btnDica2"
        Me.btnDica2.Size = New System.Drawing.Size(26, 24)
        Me.btnDica2.TabIndex = 242
        Me.btnDica2.TabStop = False
        Me.btnDica2.UseVisualStyleBackColor = True
        '
        'LbOpera
        '
        Me.LbOpera.AutoSize = True
        Me.LbOpera.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.LbOpera.Location = New System.Drawing.Point(181, 29)
        Me.LbOpera.Name = "LbOpera"
        Me.LbOpera.Size = New System.Drawing.Size(107, 13)
        Me.LbOpera.TabIndex = 134
        Me.LbOpera.Text = "Quant. de operações"
        '
        'LbQuant
        '
        Me.LbQuant.BackColor = System.Drawing.Color.White
        Me.LbQuant.Location = New System.Drawing.Point(289, 28)
        Me.LbQuant.Name = "LbQuant"
        Me.LbQuant.Size = New System.Drawing.Size(50, 14)
        Me.LbQuant.TabIndex = 133
        Me.LbQuant.Text = "0"
        Me.LbQuant.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TBoxCred
        '
        Me.TBoxCred.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBoxCred.Location = New System.Drawing.Point(497, 5)
        Me.TBoxCred.Name = "TBoxCred"
        Me.TBoxCred.Size = New System.Drawing.Size(60, 20)
        Me.TBoxCred.TabIndex = 130
        Me.TBoxCred.Text = "0,10"
        Me.TBoxCred.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LbNesteE
        '
        Me.LbNesteE.AutoSize = True
        Me.LbNesteE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbNesteE.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.LbNesteE.Location = New System.Drawing.Point(181, 11)
        Me.LbNesteE.Name = "LbNesteE"
        Me.LbNesteE.Size = New System.Drawing.Size(123, 13)
        Me.LbNesteE.TabIndex = 132
        Me.LbNesteE.Text = "Para este Exercício "
        '
        'LbGanhou
        '
        Me.LbGanhou.AutoSize = True
        Me.LbGanhou.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.LbGanhou.Location = New System.Drawing.Point(613, 11)
        Me.LbGanhou.Name = "LbGanhou"
        Me.LbGanhou.Size = New System.Drawing.Size(92, 13)
        Me.LbGanhou.TabIndex = 131
        Me.LbGanhou.Text = "Ganhou bônus de"
        '
        'LbVrCuBC
        '
        Me.LbVrCuBC.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.LbVrCuBC.Location = New System.Drawing.Point(686, 29)
        Me.LbVrCuBC.Name = "LbVrCuBC"
        Me.LbVrCuBC.Size = New System.Drawing.Size(46, 13)
        Me.LbVrCuBC.TabIndex = 129
        Me.LbVrCuBC.Text = "0,00"
        Me.LbVrCuBC.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LbDigite
        '
        Me.LbDigite.AutoSize = True
        Me.LbDigite.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.LbDigite.Location = New System.Drawing.Point(321, 11)
        Me.LbDigite.Name = "LbDigite"
        Me.LbDigite.Size = New System.Drawing.Size(172, 13)
        Me.LbDigite.TabIndex = 127
        Me.LbDigite.Text = "--->   ""preço médio do crédito"": R$ "
        '
        'LbCuBCal
        '
        Me.LbCuBCal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbCuBCal.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.LbCuBCal.Location = New System.Drawing.Point(3, 9)
        Me.LbCuBCal.Name = "LbCuBCal"
        Me.LbCuBCal.Size = New System.Drawing.Size(118, 33)
        Me.LbCuBCal.TabIndex = 126
        Me.LbCuBCal.Text = "Despesa com TaltaZo"
        '
        'LbIMPORT
        '
        Me.LbIMPORT.BackColor = System.Drawing.Color.Red
        Me.LbIMPORT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbIMPORT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbIMPORT.ForeColor = System.Drawing.Color.White
        Me.LbIMPORT.Location = New System.Drawing.Point(360, 90)
        Me.LbIMPORT.Name = "LbIMPORT"
        Me.LbIMPORT.Size = New System.Drawing.Size(163, 176)
        Me.LbIMPORT.TabIndex = 258
        Me.LbIMPORT.Text = "A T E N Ç Ã O" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Existe pelo menos uma " & _
            "NOTA PROVISÓRIA," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "por isso não foi possível somar as taxas no quadro acim" & _
            "a." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "É preciso conse" & _
            "rtar as Notas Provisórias. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Acesse formulário BOVESPA e/ou FUTURO."
        Me.LbIMPORT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LbIMPORT.Visible = False
        '
        'DGV2
        '
        Me.DGV2.AllowUserToAddRows = False
        Me.DGV2.AllowUserToDeleteRows = False
        Me.DGV2.ColumnHeadersHeight = 5
        Me.DGV2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DGV2.ColumnHeadersVisible = False
        Me.DGV2.Enabled = False
        Me.DGV2.Location = New System.Drawing.Point(586, 294)
        Me.DGV2.Name = "DGV2"
        Me.DGV2.ReadOnly = True
        Me.DGV2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DGV2.Size = New System.Drawing.Size(180, 268)
        Me.DGV2.TabIndex = 155
        '
        'LbODFora
        '
        Me.LbODFora.AutoSize = True
        Me.LbODFora.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbODFora.Location = New System.Drawing.Point(596, 277)
        Me.LbODFora.Name = "LbODFora"
        Me.LbODFora.Size = New System.Drawing.Size(79, 13)
        Me.LbODFora.TabIndex = 157
        Me.LbODFora.Text = "Soma Ano  ="
        '
        'LbVrSoFo
        '
        Me.LbVrSoFo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbVrSoFo.Location = New System.Drawing.Point(676, 277)
        Me.LbVrSoFo.Name = "LbVrSoFo"
        Me.LbVrSoFo.Size = New System.Drawing.Size(80, 13)
        Me.LbVrSoFo.TabIndex = 158
        Me.LbVrSoFo.Text = "0,00"
        Me.LbVrSoFo.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LbParaAl
        '
        Me.LbParaAl.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbParaAl.ForeColor = System.Drawing.Color.DarkSlateBlue
        Me.LbParaAl.Location = New System.Drawing.Point(412, 402)
        Me.LbParaAl.Name = "LbParaAl"
        Me.LbParaAl.Size = New System.Drawing.Size(94, 77)
        Me.LbParaAl.TabIndex = 218
        Me.LbParaAl.Text = "PARA ALTERAR" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Apague a linha, " & _
            "altere nos campos acima, e depois adicione novamente"
        Me.LbParaAl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnFechar
        '
        Me.btnFechar.BackColor = System.Drawing.Color.LemonChiffon
        Me.btnFechar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFechar.Image = CType(resources.GetObject("btnFechar.Image"), System.Drawing.Image)
        Me.btnFechar.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnFechar.Location = New System.Drawing.Point(854, 510)
        Me.btnFechar.Name = "btnFechar"
        Me.btnFechar.Size = New System.Drawing.Size(112, 52)
        Me.btnFechar.TabIndex = 221
        Me.btnFechar.Text = "Voltar"
        Me.btnFechar.UseVisualStyleBackColor = False
        '
        'btnDica3
        '
        Me.btnDica3.Image = CType(resources.GetObject("btnDica3.Image"), System.Drawing.Image)
        Me.btnDica3.Location = New System.Drawing.Point(495, 265)
        Me.btnDica3.Name = "btnDica3"
        Me.btnDica3.Size = New System.Drawing.Size(26, 24)
        Me.btnDica3.TabIndex = 237
        Me.btnDica3.TabStop = False
        Me.btnDica3.UseVisualStyleBackColor = True
        '
        'LbOutosC
        '
        Me.LbOutosC.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbOutosC.Location = New System.Drawing.Point(586, 244)
        Me.LbOutosC.Name = "LbOutosC"
        Me.LbOutosC.Size = New System.Drawing.Size(180, 33)
        Me.LbOutosC.TabIndex = 238
        Me.LbOutosC.Text = "Outros Custos/Despesas (subtotal mês a mês)"
        Me.LbOutosC.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnApura
        '
        Me.btnApura.BackColor = System.Drawing.Color.Yellow
        Me.btnApura.Image = CType(resources.GetObject("btnApura.Image"), System.Drawing.Image)
        Me.btnApura.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnApura.Location = New System.Drawing.Point(866, 388)
        Me.btnApura.Name = "btnApura"
        Me.btnApura.Size = New System.Drawing.Size(100, 23)
        Me.btnApura.TabIndex = 239
        Me.btnApura.Text = "     Carteira"
        Me.btnApura.UseVisualStyleBackColor = False
        '
        'btnRelacao
        '
        Me.btnRelacao.BackColor = System.Drawing.Color.Yellow
        Me.btnRelacao.Image = CType(resources.GetObject("btnRelacao.Image"), System.Drawing.Image)
        Me.btnRelacao.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRelacao.Location = New System.Drawing.Point(866, 348)
        Me.btnRelacao.Name = "btnRelacao"
        Me.btnRelacao.Size = New System.Drawing.Size(100, 23)
        Me.btnRelacao.TabIndex = 240
        Me.btnRelacao.Text = "     Operações"
        Me.btnRelacao.UseVisualStyleBackColor = False
        '
        'btnImprimir
        '
        Me.btnImprimir.Location = New System.Drawing.Point(815, 255)
        Me.btnImprimir.Name = "btnImprimir"
        Me.btnImprimir.Size = New System.Drawing.Size(151, 23)
        Me.btnImprimir.TabIndex = 241
        Me.btnImprimir.Text = "Imprimir Custos e Despesas"
        Me.btnImprimir.UseVisualStyleBackColor = True
        '
        'PrintDialog1
        '
        Me.PrintDialog1.Document = Me.pd0
        Me.PrintDialog1.UseEXDialog = True
        '
        'pd0
        '
        Me.pd0.DocumentName = "Custos e Despesas"
        '
        'lbDica2
        '
        Me.lbDica2.BackColor = System.Drawing.Color.Aqua
        Me.lbDica2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbDica2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbDica2.Location = New System.Drawing.Point(530, 154)
        Me.lbDica2.Name = "lbDica2"
        Me.lbDica2.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.lbDica2.Size = New System.Drawing.Size(242, 210)
        Me.lbDica2.TabIndex = 242
        Me.lbDica2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbDica2.Visible = False
        '
        'lbDica
        '
        Me.lbDica.BackColor = System.Drawing.Color.GreenYellow
        Me.lbDica.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbDica.Location = New System.Drawing.Point(643, 348)
        Me.lbDica.Name = "lbDica"
        Me.lbDica.Size = New System.Drawing.Size(217, 23)
        Me.lbDica.TabIndex = 246
        Me.lbDica.Text = "Operações Registradas"
        Me.lbDica.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbDica.Visible = False
        '
        'btPDF
        '
        Me.btPDF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btPDF.ForeColor = System.Drawing.Color.Red
        Me.btPDF.Location = New System.Drawing.Point(866, 284)
        Me.btPDF.Name = "btPDF"
        Me.btPDF.Size = New System.Drawing.Size(100, 23)
        Me.btPDF.TabIndex = 247
        Me.btPDF.Text = "Salvar em PDF"
        Me.btPDF.UseVisualStyleBackColor = True
        '
        'CBConsid
        '
        Me.CBConsid.AutoSize = True
        Me.CBConsid.BackColor = System.Drawing.Color.Yellow
        Me.CBConsid.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBConsid.Location = New System.Drawing.Point(412, 562)
        Me.CBConsid.Name = "CBConsid"
        Me.CBConsid.Size = New System.Drawing.Size(159, 16)
        Me.CBConsid.TabIndex = 248
        Me.CBConsid.Text = "Considerar Outros Custos/Desp."
        Me.CBConsid.UseVisualStyleBackColor = False
        '
        'LbDesmar
        '
        Me.LbDesmar.Location = New System.Drawing.Point(409, 582)
        Me.LbDesmar.Name = "LbDesmar"
        Me.LbDesmar.Size = New System.Drawing.Size(140, 78)
        Me.LbDesmar.TabIndex = 249
        Me.LbDesmar.Text = "MARQUE  esta caixa se você  QUER  que  " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & """Outros Custos" & _
            "/Despesas"" desta tabela sejam considerados no cálculo da Apuração de Resultados."
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.PowderBlue
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.LbEAqui)
        Me.Panel5.Controls.Add(Me.LbEndereco)
        Me.Panel5.Controls.Add(Me.btnFiltrarDados)
        Me.Panel5.Location = New System.Drawing.Point(586, 578)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(380, 92)
        Me.Panel5.TabIndex = 251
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
        'LbEndereco
        '
        Me.LbEndereco.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbEndereco.Location = New System.Drawing.Point(5, 24)
        Me.LbEndereco.Name = "LbEndereco"
        Me.LbEndereco.Size = New System.Drawing.Size(370, 30)
        Me.LbEndereco.TabIndex = 57
        Me.LbEndereco.Text = "Alternativamente, ao invés de digitar os ""Outros Custos/Despesas"", você poderá fi" & _
            "ltrar os dados dos extratos das corretoras."
        '
        'btnFiltrarDados
        '
        Me.btnFiltrarDados.BackColor = System.Drawing.Color.Yellow
        Me.btnFiltrarDados.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFiltrarDados.Location = New System.Drawing.Point(126, 60)
        Me.btnFiltrarDados.Name = "btnFiltrarDados"
        Me.btnFiltrarDados.Size = New System.Drawing.Size(221, 28)
        Me.btnFiltrarDados.TabIndex = 2
        Me.btnFiltrarDados.Text = "Ir para  ""Dados dos Extratos"""
        Me.btnFiltrarDados.UseVisualStyleBackColor = False
        '
        'TBoxCorr
        '
        Me.TBoxCorr.Location = New System.Drawing.Point(385, 268)
        Me.TBoxCorr.Name = "TBoxCorr"
        Me.TBoxCorr.Size = New System.Drawing.Size(11, 20)
        Me.TBoxCorr.TabIndex = 252
        Me.TBoxCorr.Visible = False
        '
        'LbCorr
        '
        Me.LbCorr.AutoSize = True
        Me.LbCorr.Location = New System.Drawing.Point(369, 252)
        Me.LbCorr.Name = "LbCorr"
        Me.LbCorr.Size = New System.Drawing.Size(32, 13)
        Me.LbCorr.TabIndex = 253
        Me.LbCorr.Text = "Corre"
        Me.LbCorr.Visible = False
        '
        'lbVermelho
        '
        Me.lbVermelho.BackColor = System.Drawing.Color.Red
        Me.lbVermelho.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbVermelho.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbVermelho.ForeColor = System.Drawing.Color.White
        Me.lbVermelho.Location = New System.Drawing.Point(228, 546)
        Me.lbVermelho.Name = "lbVermelho"
        Me.lbVermelho.Size = New System.Drawing.Size(564, 120)
        Me.lbVermelho.TabIndex = 254
        Me.lbVermelho.Text = resources.GetString("lbVermelho.Text")
        Me.lbVermelho.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbVermelho.Visible = False
        '
        'btnVerTx
        '
        Me.btnVerTx.BackColor = System.Drawing.Color.Yellow
        Me.btnVerTx.Location = New System.Drawing.Point(16, 70)
        Me.btnVerTx.Name = "btnVerTx"
        Me.btnVerTx.Size = New System.Drawing.Size(199, 23)
        Me.btnVerTx.TabIndex = 255
        Me.btnVerTx.Text = "Ver taxas relacionadas às notas"
        Me.btnVerTx.UseVisualStyleBackColor = False
        '
        'PaTaxas
        '
        Me.PaTaxas.BackColor = System.Drawing.Color.Yellow
        Me.PaTaxas.Controls.Add(Me.LbOutrTx)
        Me.PaTaxas.Controls.Add(Me.LbCorrTx)
        Me.PaTaxas.Controls.Add(Me.LbNotaTx)
        Me.PaTaxas.Controls.Add(Me.LbDataTx)
        Me.PaTaxas.Controls.Add(Me.LbVocePo)
        Me.PaTaxas.Controls.Add(Me.LbRelac)
        Me.PaTaxas.Controls.Add(Me.DGVTaxas)
        Me.PaTaxas.Controls.Add(Me.btnFechT)
        Me.PaTaxas.Location = New System.Drawing.Point(1, 99)
        Me.PaTaxas.Name = "PaTaxas"
        Me.PaTaxas.Size = New System.Drawing.Size(6, 300)
        Me.PaTaxas.TabIndex = 256
        Me.PaTaxas.Visible = False
        '
        'LbOutrTx
        '
        Me.LbOutrTx.AutoSize = True
        Me.LbOutrTx.Location = New System.Drawing.Point(312, 60)
        Me.LbOutrTx.Name = "LbOutrTx"
        Me.LbOutrTx.Size = New System.Drawing.Size(74, 13)
        Me.LbOutrTx.TabIndex = 137
        Me.LbOutrTx.Text = "Demais Taxas"
        '
        'LbCorrTx
        '
        Me.LbCorrTx.AutoSize = True
        Me.LbCorrTx.Location = New System.Drawing.Point(216, 60)
        Me.LbCorrTx.Name = "LbCorrTx"
        Me.LbCorrTx.Size = New System.Drawing.Size(61, 13)
        Me.LbCorrTx.TabIndex = 136
        Me.LbCorrTx.Text = "Corretagem"
        '
        'LbNotaTx
        '
        Me.LbNotaTx.AutoSize = True
        Me.LbNotaTx.Location = New System.Drawing.Point(126, 60)
        Me.LbNotaTx.Name = "LbNotaTx"
        Me.LbNotaTx.Size = New System.Drawing.Size(30, 13)
        Me.LbNotaTx.TabIndex = 135
        Me.LbNotaTx.Text = "Nota"
        '
        'LbDataTx
        '
        Me.LbDataTx.AutoSize = True
        Me.LbDataTx.Location = New System.Drawing.Point(30, 60)
        Me.LbDataTx.Name = "LbDataTx"
        Me.LbDataTx.Size = New System.Drawing.Size(30, 13)
        Me.LbDataTx.TabIndex = 134
        Me.LbDataTx.Text = "Data"
        '
        'LbVocePo
        '
        Me.LbVocePo.AutoSize = True
        Me.LbVocePo.Location = New System.Drawing.Point(8, 249)
        Me.LbVocePo.Name = "LbVocePo"
        Me.LbVocePo.Size = New System.Drawing.Size(403, 13)
        Me.LbVocePo.TabIndex = 128
        Me.LbVocePo.Text = "Você poderá copiar e colar os dados desta tabela para o Excel arrastando o mouse."
        '
        'LbRelac
        '
        Me.LbRelac.AutoSize = True
        Me.LbRelac.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbRelac.Location = New System.Drawing.Point(8, 11)
        Me.LbRelac.Name = "LbRelac"
        Me.LbRelac.Size = New System.Drawing.Size(330, 16)
        Me.LbRelac.TabIndex = 127
        Me.LbRelac.Text = "Relação das Taxas das Notas de Corretagens"
        Me.LbRelac.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'DGVTaxas
        '
        Me.DGVTaxas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVTaxas.ColumnHeadersVisible = False
        Me.DGVTaxas.Location = New System.Drawing.Point(11, 77)
        Me.DGVTaxas.Name = "DGVTaxas"
        Me.DGVTaxas.Size = New System.Drawing.Size(404, 158)
        Me.DGVTaxas.TabIndex = 118
        '
        'btnFechT
        '
        Me.btnFechT.Image = My.Resources.Resources.W95MBX01
        Me.btnFechT.Location = New System.Drawing.Point(389, 7)
        Me.btnFechT.Name = "btnFechT"
        Me.btnFechT.Size = New System.Drawing.Size(26, 20)
        Me.btnFechT.TabIndex = 117
        Me.btnFechT.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(620, 181)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(346, 13)
        Me.Label7.TabIndex = 257
        Me.Label7.Text = "Observação: IRRFs (retidos) não são custos nem despesas."
        '
        'F3Despesas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(994, 676)
        Me.Controls.Add(Me.lbDica2)
        Me.Controls.Add(Me.LbIMPORT)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.PaTaxas)
        Me.Controls.Add(Me.btnVerTx)
        Me.Controls.Add(Me.lbVermelho)
        Me.Controls.Add(Me.LbDica3)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.btPDF)
        Me.Controls.Add(Me.lbDica)
        Me.Controls.Add(Me.btnImprimir)
        Me.Controls.Add(Me.btnRelacao)
        Me.Controls.Add(Me.btnApura)
        Me.Controls.Add(Me.LbOutosC)
        Me.Controls.Add(Me.btnDica3)
        Me.Controls.Add(Me.btnFechar)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.LbParaAl)
        Me.Controls.Add(Me.LbVrSoFo)
        Me.Controls.Add(Me.LbODFora)
        Me.Controls.Add(Me.DGV2)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.LbArqSelect)
        Me.Controls.Add(Me.LbQtItens)
        Me.Controls.Add(Me.LbData)
        Me.Controls.Add(Me.TBAno)
        Me.Controls.Add(Me.TBMes)
        Me.Controls.Add(Me.TBDia)
        Me.Controls.Add(Me.LbAqui)
        Me.Controls.Add(Me.btnApagarItem)
        Me.Controls.Add(Me.DGV1)
        Me.Controls.Add(Me.LBEstes)
        Me.Controls.Add(Me.btnAdicionar)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TBValor)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TBDescricao)
        Me.Controls.Add(Me.LbDesmar)
        Me.Controls.Add(Me.CBConsid)
        Me.Controls.Add(Me.LbCorr)
        Me.Controls.Add(Me.TBoxCorr)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F3Despesas"
        Me.Text = "CUSTOS e DESPESAS - decorrentes de operações na bolsa"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.DGV1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.DGV2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.PaTaxas.ResumeLayout(False)
        Me.PaTaxas.PerformLayout()
        CType(Me.DGVTaxas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TBDescricao As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TBValor As System.Windows.Forms.TextBox
    Friend WithEvents btnAdicionar As System.Windows.Forms.Button
    Friend WithEvents LBEstes As System.Windows.Forms.Label
    Friend WithEvents DGV1 As System.Windows.Forms.DataGridView
    Friend WithEvents btnApagarItem As System.Windows.Forms.Button
    Friend WithEvents LbAqui As System.Windows.Forms.Label
    Friend WithEvents TBAno As System.Windows.Forms.TextBox
    Friend WithEvents TBMes As System.Windows.Forms.TextBox
    Friend WithEvents TBDia As System.Windows.Forms.TextBox
    Friend WithEvents LbData As System.Windows.Forms.Label
    Friend WithEvents LbQtItens As System.Windows.Forms.Label
    Friend WithEvents LbArqSelect As System.Windows.Forms.Label
    Friend WithEvents LbDica3 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents LbDaNota As System.Windows.Forms.Label
    Friend WithEvents LbTxCorr As System.Windows.Forms.Label
    Friend WithEvents LbVrTxCo As System.Windows.Forms.Label
    Friend WithEvents LbDTaxas As System.Windows.Forms.Label
    Friend WithEvents LbVrDeTx As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents LbVrPDTN As System.Windows.Forms.Label
    Friend WithEvents LbVrPTCo As System.Windows.Forms.Label
    Friend WithEvents LbPerDTa As System.Windows.Forms.Label
    Friend WithEvents LbPerTCo As System.Windows.Forms.Label
    Friend WithEvents LbPerTDe As System.Windows.Forms.Label
    Friend WithEvents LbVrPCBC As System.Windows.Forms.Label
    Friend WithEvents LbPerCBC As System.Windows.Forms.Label
    Friend WithEvents LbVrPODe As System.Windows.Forms.Label
    Friend WithEvents LbPerODe As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents LbVrCuBC As System.Windows.Forms.Label
    Friend WithEvents LbDigite As System.Windows.Forms.Label
    Friend WithEvents LbCuBCal As System.Windows.Forms.Label
    Friend WithEvents TBoxCred As System.Windows.Forms.TextBox
    Friend WithEvents LbGanhou As System.Windows.Forms.Label
    Friend WithEvents LbNesteE As System.Windows.Forms.Label
    Friend WithEvents LbVrPST As System.Windows.Forms.Label
    Friend WithEvents LbSomaTD As System.Windows.Forms.Label
    Friend WithEvents LBPerc As System.Windows.Forms.Label
    Friend WithEvents DGV2 As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LbODFora As System.Windows.Forms.Label
    Friend WithEvents LbVrSoFo As System.Windows.Forms.Label
    Friend WithEvents LbQuant As System.Windows.Forms.Label
    Friend WithEvents LbOpera As System.Windows.Forms.Label
    Friend WithEvents LbParaAl As System.Windows.Forms.Label
    Friend WithEvents btnFechar As System.Windows.Forms.Button
    Friend WithEvents btnDica3 As System.Windows.Forms.Button
    Friend WithEvents LbOutosC As System.Windows.Forms.Label
    Friend WithEvents btnApura As System.Windows.Forms.Button
    Friend WithEvents btnRelacao As System.Windows.Forms.Button
    Friend WithEvents btnImprimir As System.Windows.Forms.Button
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents pd0 As System.Drawing.Printing.PrintDocument
    Friend WithEvents btnDica2 As System.Windows.Forms.Button
    Friend WithEvents lbDica2 As System.Windows.Forms.Label
    Friend WithEvents lbDica As System.Windows.Forms.Label
    Friend WithEvents btPDF As System.Windows.Forms.Button
    Friend WithEvents CBConsid As System.Windows.Forms.CheckBox
    Friend WithEvents LbDesmar As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents LbEAqui As System.Windows.Forms.Label
    Friend WithEvents LbEndereco As System.Windows.Forms.Label
    Friend WithEvents btnFiltrarDados As System.Windows.Forms.Button
    Friend WithEvents TBoxCorr As System.Windows.Forms.TextBox
    Friend WithEvents LbCorr As System.Windows.Forms.Label
    Friend WithEvents btnBonus As System.Windows.Forms.Button
    Friend WithEvents LbBonus As System.Windows.Forms.Label
    Friend WithEvents LBTarifa As System.Windows.Forms.Label
    Friend WithEvents LbDespe As System.Windows.Forms.Label
    Friend WithEvents LbOperTa As System.Windows.Forms.Label
    Friend WithEvents lbVermelho As System.Windows.Forms.Label
    Friend WithEvents LbCredd As System.Windows.Forms.Label
    Friend WithEvents LbVrSoF2 As System.Windows.Forms.Label
    Friend WithEvents LbOuCust As System.Windows.Forms.Label
    Friend WithEvents LbTotalC As System.Windows.Forms.Label
    Friend WithEvents LbVrTotC As System.Windows.Forms.Label
    Friend WithEvents btnVerTx As System.Windows.Forms.Button
    Friend WithEvents PaTaxas As System.Windows.Forms.Panel
    Friend WithEvents btnFechT As System.Windows.Forms.Button
    Friend WithEvents DGVTaxas As System.Windows.Forms.DataGridView
    Friend WithEvents LbRelac As System.Windows.Forms.Label
    Friend WithEvents LbVocePo As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents LbOutrTx As System.Windows.Forms.Label
    Friend WithEvents LbCorrTx As System.Windows.Forms.Label
    Friend WithEvents LbNotaTx As System.Windows.Forms.Label
    Friend WithEvents LbDataTx As System.Windows.Forms.Label
    Friend WithEvents LbIMPORT As System.Windows.Forms.Label
End Class
