<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F3PosicaoInicial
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F3PosicaoInicial))
        Me.LbDigite = New System.Windows.Forms.Label
        Me.DataGridView = New System.Windows.Forms.DataGridView
        Me.CBoxItemAt = New System.Windows.Forms.ComboBox
        Me.btnAdicionarItem = New System.Windows.Forms.Button
        Me.CBoxTipoM = New System.Windows.Forms.ComboBox
        Me.CBoxCV = New System.Windows.Forms.ComboBox
        Me.TBoxQuant = New System.Windows.Forms.TextBox
        Me.TBoxVrPo = New System.Windows.Forms.TextBox
        Me.labMedio = New System.Windows.Forms.Label
        Me.labValorPos = New System.Windows.Forms.Label
        Me.labQuant = New System.Windows.Forms.Label
        Me.labItem = New System.Windows.Forms.Label
        Me.labMe = New System.Windows.Forms.Label
        Me.labCV = New System.Windows.Forms.Label
        Me.btnApagarItem = New System.Windows.Forms.Button
        Me.TBoxVrMe = New System.Windows.Forms.TextBox
        Me.btnFechar = New System.Windows.Forms.Button
        Me.CBoxPrazo = New System.Windows.Forms.ComboBox
        Me.LbPrazo = New System.Windows.Forms.Label
        Me.LbAviso1 = New System.Windows.Forms.Label
        Me.LbEAqui = New System.Windows.Forms.Label
        Me.LbEndereco = New System.Windows.Forms.Label
        Me.LbTotais = New System.Windows.Forms.Label
        Me.LbCompradoAVis = New System.Windows.Forms.Label
        Me.LbVendidoAVis = New System.Windows.Forms.Label
        Me.LbCompradoOpc = New System.Windows.Forms.Label
        Me.LbVendidoOpc = New System.Windows.Forms.Label
        Me.LbCompradoTer = New System.Windows.Forms.Label
        Me.TBCaVis = New System.Windows.Forms.TextBox
        Me.TBVaVis = New System.Windows.Forms.TextBox
        Me.TBCOpcao = New System.Windows.Forms.TextBox
        Me.TBVOpcao = New System.Windows.Forms.TextBox
        Me.TBCTermo = New System.Windows.Forms.TextBox
        Me.LbAviso2 = New System.Windows.Forms.Label
        Me.btnItemAtivo = New System.Windows.Forms.Button
        Me.LbAviso3 = New System.Windows.Forms.Label
        Me.LbQtItens = New System.Windows.Forms.Label
        Me.btnImportarPI = New System.Windows.Forms.Button
        Me.LbArqSelect = New System.Windows.Forms.Label
        Me.TBCFutur = New System.Windows.Forms.TextBox
        Me.LbCFuturo = New System.Windows.Forms.Label
        Me.TBVFutur = New System.Windows.Forms.TextBox
        Me.LbVFuturo = New System.Windows.Forms.Label
        Me.DGV = New System.Windows.Forms.DataGridView
        Me.LbParaAl = New System.Windows.Forms.Label
        Me.TBCdeFII = New System.Windows.Forms.TextBox
        Me.LbCdeFII = New System.Windows.Forms.Label
        Me.lbVermelho = New System.Windows.Forms.Label
        Me.lbDica = New System.Windows.Forms.Label
        CType(Me.DataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LbDigite
        '
        Me.LbDigite.AutoSize = True
        Me.LbDigite.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbDigite.Location = New System.Drawing.Point(3, 40)
        Me.LbDigite.Name = "LbDigite"
        Me.LbDigite.Size = New System.Drawing.Size(552, 16)
        Me.LbDigite.TabIndex = 9
        Me.LbDigite.Text = "Digite os dados dos Itens/Ativos existentes na carteira no final do ano anterior."
        '
        'DataGridView
        '
        Me.DataGridView.AllowUserToAddRows = False
        Me.DataGridView.AllowUserToDeleteRows = False
        Me.DataGridView.ColumnHeadersHeight = 5
        Me.DataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DataGridView.ColumnHeadersVisible = False
        Me.DataGridView.Location = New System.Drawing.Point(7, 148)
        Me.DataGridView.Name = "DataGridView"
        Me.DataGridView.ReadOnly = True
        Me.DataGridView.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridView.Size = New System.Drawing.Size(616, 154)
        Me.DataGridView.TabIndex = 119
        Me.DataGridView.TabStop = False
        '
        'CBoxItemAt
        '
        Me.CBoxItemAt.BackColor = System.Drawing.SystemColors.Window
        Me.CBoxItemAt.FormattingEnabled = True
        Me.CBoxItemAt.Location = New System.Drawing.Point(251, 122)
        Me.CBoxItemAt.MaxDropDownItems = 30
        Me.CBoxItemAt.Name = "CBoxItemAt"
        Me.CBoxItemAt.Size = New System.Drawing.Size(121, 21)
        Me.CBoxItemAt.TabIndex = 3
        '
        'btnAdicionarItem
        '
        Me.btnAdicionarItem.Location = New System.Drawing.Point(622, 120)
        Me.btnAdicionarItem.Name = "btnAdicionarItem"
        Me.btnAdicionarItem.Size = New System.Drawing.Size(164, 23)
        Me.btnAdicionarItem.TabIndex = 7
        Me.btnAdicionarItem.Text = "Adicionar este Item/Ativo"
        Me.btnAdicionarItem.UseVisualStyleBackColor = True
        '
        'CBoxTipoM
        '
        Me.CBoxTipoM.FormattingEnabled = True
        Me.CBoxTipoM.Items.AddRange(New Object() {"VISTA", "OPCAO DE COMPRA", "OPCAO DE VENDA", "TERMO", "FUTURO"})
        Me.CBoxTipoM.Location = New System.Drawing.Point(62, 122)
        Me.CBoxTipoM.Name = "CBoxTipoM"
        Me.CBoxTipoM.Size = New System.Drawing.Size(105, 21)
        Me.CBoxTipoM.TabIndex = 1
        '
        'CBoxCV
        '
        Me.CBoxCV.FormattingEnabled = True
        Me.CBoxCV.Items.AddRange(New Object() {"C", "V"})
        Me.CBoxCV.Location = New System.Drawing.Point(7, 122)
        Me.CBoxCV.Name = "CBoxCV"
        Me.CBoxCV.Size = New System.Drawing.Size(54, 21)
        Me.CBoxCV.TabIndex = 0
        '
        'TBoxQuant
        '
        Me.TBoxQuant.Location = New System.Drawing.Point(373, 122)
        Me.TBoxQuant.Name = "TBoxQuant"
        Me.TBoxQuant.Size = New System.Drawing.Size(74, 20)
        Me.TBoxQuant.TabIndex = 4
        Me.TBoxQuant.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TBoxVrPo
        '
        Me.TBoxVrPo.Location = New System.Drawing.Point(448, 122)
        Me.TBoxVrPo.Name = "TBoxVrPo"
        Me.TBoxVrPo.Size = New System.Drawing.Size(95, 20)
        Me.TBoxVrPo.TabIndex = 5
        Me.TBoxVrPo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'labMedio
        '
        Me.labMedio.AutoSize = True
        Me.labMedio.Location = New System.Drawing.Point(544, 105)
        Me.labMedio.Name = "labMedio"
        Me.labMedio.Size = New System.Drawing.Size(57, 13)
        Me.labMedio.TabIndex = 118
        Me.labMedio.Text = "Pr. /Médio"
        '
        'labValorPos
        '
        Me.labValorPos.Location = New System.Drawing.Point(454, 77)
        Me.labValorPos.Name = "labValorPos"
        Me.labValorPos.Size = New System.Drawing.Size(82, 42)
        Me.labValorPos.TabIndex = 117
        Me.labValorPos.Text = "Soma Algébrica" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- - -" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Vr. da Posição"
        Me.labValorPos.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'labQuant
        '
        Me.labQuant.AutoSize = True
        Me.labQuant.Location = New System.Drawing.Point(380, 105)
        Me.labQuant.Name = "labQuant"
        Me.labQuant.Size = New System.Drawing.Size(62, 13)
        Me.labQuant.TabIndex = 116
        Me.labQuant.Text = "Quantidade"
        '
        'labItem
        '
        Me.labItem.AutoSize = True
        Me.labItem.Location = New System.Drawing.Point(278, 105)
        Me.labItem.Name = "labItem"
        Me.labItem.Size = New System.Drawing.Size(56, 13)
        Me.labItem.TabIndex = 115
        Me.labItem.Text = "Item/Ativo"
        '
        'labMe
        '
        Me.labMe.AutoSize = True
        Me.labMe.Location = New System.Drawing.Point(76, 105)
        Me.labMe.Name = "labMe"
        Me.labMe.Size = New System.Drawing.Size(73, 13)
        Me.labMe.TabIndex = 113
        Me.labMe.Text = "Tipo Mercado"
        '
        'labCV
        '
        Me.labCV.Location = New System.Drawing.Point(4, 92)
        Me.labCV.Name = "labCV"
        Me.labCV.Size = New System.Drawing.Size(55, 27)
        Me.labCV.TabIndex = 111
        Me.labCV.Text = "Comprado Vendido"
        '
        'btnApagarItem
        '
        Me.btnApagarItem.Location = New System.Drawing.Point(640, 215)
        Me.btnApagarItem.Name = "btnApagarItem"
        Me.btnApagarItem.Size = New System.Drawing.Size(146, 23)
        Me.btnApagarItem.TabIndex = 8
        Me.btnApagarItem.Text = "Apagar item selecionado"
        Me.btnApagarItem.UseVisualStyleBackColor = True
        '
        'TBoxVrMe
        '
        Me.TBoxVrMe.BackColor = System.Drawing.SystemColors.Window
        Me.TBoxVrMe.Enabled = False
        Me.TBoxVrMe.Location = New System.Drawing.Point(544, 122)
        Me.TBoxVrMe.Name = "TBoxVrMe"
        Me.TBoxVrMe.Size = New System.Drawing.Size(60, 20)
        Me.TBoxVrMe.TabIndex = 6
        Me.TBoxVrMe.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnFechar
        '
        Me.btnFechar.BackColor = System.Drawing.Color.LemonChiffon
        Me.btnFechar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFechar.Image = My.Resources.Resources.W95MBX01
        Me.btnFechar.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnFechar.Location = New System.Drawing.Point(674, 462)
        Me.btnFechar.Name = "btnFechar"
        Me.btnFechar.Size = New System.Drawing.Size(112, 52)
        Me.btnFechar.TabIndex = 10
        Me.btnFechar.Text = "Voltar"
        Me.btnFechar.UseVisualStyleBackColor = False
        '
        'CBoxPrazo
        '
        Me.CBoxPrazo.FormattingEnabled = True
        Me.CBoxPrazo.Location = New System.Drawing.Point(168, 122)
        Me.CBoxPrazo.MaxDropDownItems = 15
        Me.CBoxPrazo.Name = "CBoxPrazo"
        Me.CBoxPrazo.Size = New System.Drawing.Size(82, 21)
        Me.CBoxPrazo.TabIndex = 2
        '
        'LbPrazo
        '
        Me.LbPrazo.Location = New System.Drawing.Point(169, 77)
        Me.LbPrazo.Name = "LbPrazo"
        Me.LbPrazo.Size = New System.Drawing.Size(72, 42)
        Me.LbPrazo.TabIndex = 126
        Me.LbPrazo.Text = "Venc. Futuro" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Venc. Termo" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Exerc. Opção"
        '
        'LbAviso1
        '
        Me.LbAviso1.BackColor = System.Drawing.Color.GreenYellow
        Me.LbAviso1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbAviso1.Location = New System.Drawing.Point(168, 61)
        Me.LbAviso1.Name = "LbAviso1"
        Me.LbAviso1.Size = New System.Drawing.Size(81, 59)
        Me.LbAviso1.TabIndex = 127
        Me.LbAviso1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LbAviso1.Visible = False
        '
        'LbEAqui
        '
        Me.LbEAqui.AutoSize = True
        Me.LbEAqui.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbEAqui.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LbEAqui.Location = New System.Drawing.Point(3, 366)
        Me.LbEAqui.Name = "LbEAqui"
        Me.LbEAqui.Size = New System.Drawing.Size(184, 20)
        Me.LbEAqui.TabIndex = 129
        Me.LbEAqui.Text = "Se preferir não digitar"
        '
        'LbEndereco
        '
        Me.LbEndereco.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbEndereco.Location = New System.Drawing.Point(3, 390)
        Me.LbEndereco.Name = "LbEndereco"
        Me.LbEndereco.Size = New System.Drawing.Size(278, 66)
        Me.LbEndereco.TabIndex = 130
        Me.LbEndereco.Text = "O programa poderá procurar a Posição Final da carteira no EXERCÍCIO ANTERIOR deste" & _
            " investidor, e importá-la para a Posição Inicial deste exercício."
        '
        'LbTotais
        '
        Me.LbTotais.AutoSize = True
        Me.LbTotais.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbTotais.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LbTotais.Location = New System.Drawing.Point(393, 330)
        Me.LbTotais.Name = "LbTotais"
        Me.LbTotais.Size = New System.Drawing.Size(297, 20)
        Me.LbTotais.TabIndex = 131
        Me.LbTotais.Text = "Totais da Posição Inicial da Carteira"
        '
        'LbCompradoAVis
        '
        Me.LbCompradoAVis.AutoSize = True
        Me.LbCompradoAVis.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbCompradoAVis.Location = New System.Drawing.Point(394, 357)
        Me.LbCompradoAVis.Name = "LbCompradoAVis"
        Me.LbCompradoAVis.Size = New System.Drawing.Size(124, 13)
        Me.LbCompradoAVis.TabIndex = 132
        Me.LbCompradoAVis.Text = "Comprado no à Vista"
        '
        'LbVendidoAVis
        '
        Me.LbVendidoAVis.AutoSize = True
        Me.LbVendidoAVis.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbVendidoAVis.Location = New System.Drawing.Point(394, 377)
        Me.LbVendidoAVis.Name = "LbVendidoAVis"
        Me.LbVendidoAVis.Size = New System.Drawing.Size(114, 13)
        Me.LbVendidoAVis.TabIndex = 133
        Me.LbVendidoAVis.Text = "Vendido no à Vista"
        '
        'LbCompradoOpc
        '
        Me.LbCompradoOpc.AutoSize = True
        Me.LbCompradoOpc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbCompradoOpc.Location = New System.Drawing.Point(394, 397)
        Me.LbCompradoOpc.Name = "LbCompradoOpc"
        Me.LbCompradoOpc.Size = New System.Drawing.Size(130, 13)
        Me.LbCompradoOpc.TabIndex = 134
        Me.LbCompradoOpc.Text = "Comprado em Opções"
        '
        'LbVendidoOpc
        '
        Me.LbVendidoOpc.AutoSize = True
        Me.LbVendidoOpc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbVendidoOpc.Location = New System.Drawing.Point(394, 417)
        Me.LbVendidoOpc.Name = "LbVendidoOpc"
        Me.LbVendidoOpc.Size = New System.Drawing.Size(120, 13)
        Me.LbVendidoOpc.TabIndex = 135
        Me.LbVendidoOpc.Text = "Vendido em Opções"
        '
        'LbCompradoTer
        '
        Me.LbCompradoTer.AutoSize = True
        Me.LbCompradoTer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbCompradoTer.Location = New System.Drawing.Point(394, 437)
        Me.LbCompradoTer.Name = "LbCompradoTer"
        Me.LbCompradoTer.Size = New System.Drawing.Size(122, 13)
        Me.LbCompradoTer.TabIndex = 136
        Me.LbCompradoTer.Text = "Comprado em Termo"
        '
        'TBCaVis
        '
        Me.TBCaVis.BackColor = System.Drawing.SystemColors.Window
        Me.TBCaVis.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBCaVis.Location = New System.Drawing.Point(526, 354)
        Me.TBCaVis.Name = "TBCaVis"
        Me.TBCaVis.ReadOnly = True
        Me.TBCaVis.Size = New System.Drawing.Size(97, 20)
        Me.TBCaVis.TabIndex = 137
        Me.TBCaVis.TabStop = False
        Me.TBCaVis.Text = "0,00"
        Me.TBCaVis.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TBVaVis
        '
        Me.TBVaVis.BackColor = System.Drawing.SystemColors.Window
        Me.TBVaVis.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBVaVis.Location = New System.Drawing.Point(526, 374)
        Me.TBVaVis.Name = "TBVaVis"
        Me.TBVaVis.ReadOnly = True
        Me.TBVaVis.Size = New System.Drawing.Size(97, 20)
        Me.TBVaVis.TabIndex = 138
        Me.TBVaVis.TabStop = False
        Me.TBVaVis.Text = "0,00"
        Me.TBVaVis.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TBCOpcao
        '
        Me.TBCOpcao.BackColor = System.Drawing.SystemColors.Window
        Me.TBCOpcao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBCOpcao.Location = New System.Drawing.Point(526, 394)
        Me.TBCOpcao.Name = "TBCOpcao"
        Me.TBCOpcao.ReadOnly = True
        Me.TBCOpcao.Size = New System.Drawing.Size(97, 20)
        Me.TBCOpcao.TabIndex = 139
        Me.TBCOpcao.TabStop = False
        Me.TBCOpcao.Text = "0,00"
        Me.TBCOpcao.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TBVOpcao
        '
        Me.TBVOpcao.BackColor = System.Drawing.SystemColors.Window
        Me.TBVOpcao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBVOpcao.Location = New System.Drawing.Point(526, 414)
        Me.TBVOpcao.Name = "TBVOpcao"
        Me.TBVOpcao.ReadOnly = True
        Me.TBVOpcao.Size = New System.Drawing.Size(97, 20)
        Me.TBVOpcao.TabIndex = 140
        Me.TBVOpcao.TabStop = False
        Me.TBVOpcao.Text = "0,00"
        Me.TBVOpcao.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TBCTermo
        '
        Me.TBCTermo.BackColor = System.Drawing.SystemColors.Window
        Me.TBCTermo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBCTermo.Location = New System.Drawing.Point(526, 434)
        Me.TBCTermo.Name = "TBCTermo"
        Me.TBCTermo.ReadOnly = True
        Me.TBCTermo.Size = New System.Drawing.Size(97, 20)
        Me.TBCTermo.TabIndex = 141
        Me.TBCTermo.TabStop = False
        Me.TBCTermo.Text = "0,00"
        Me.TBCTermo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LbAviso2
        '
        Me.LbAviso2.BackColor = System.Drawing.Color.GreenYellow
        Me.LbAviso2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbAviso2.Location = New System.Drawing.Point(68, 61)
        Me.LbAviso2.Name = "LbAviso2"
        Me.LbAviso2.Size = New System.Drawing.Size(90, 59)
        Me.LbAviso2.TabIndex = 142
        Me.LbAviso2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LbAviso2.Visible = False
        '
        'btnItemAtivo
        '
        Me.btnItemAtivo.BackColor = System.Drawing.Color.Yellow
        Me.btnItemAtivo.Image = CType(resources.GetObject("btnItemAtivo.Image"), System.Drawing.Image)
        Me.btnItemAtivo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnItemAtivo.Location = New System.Drawing.Point(480, 2)
        Me.btnItemAtivo.Name = "btnItemAtivo"
        Me.btnItemAtivo.Size = New System.Drawing.Size(147, 23)
        Me.btnItemAtivo.TabIndex = 11
        Me.btnItemAtivo.Text = "      Adequar  Itens/Ativos"
        Me.btnItemAtivo.UseVisualStyleBackColor = False
        '
        'LbAviso3
        '
        Me.LbAviso3.BackColor = System.Drawing.Color.GreenYellow
        Me.LbAviso3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbAviso3.Location = New System.Drawing.Point(258, 61)
        Me.LbAviso3.Name = "LbAviso3"
        Me.LbAviso3.Size = New System.Drawing.Size(102, 59)
        Me.LbAviso3.TabIndex = 146
        Me.LbAviso3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LbAviso3.Visible = False
        '
        'LbQtItens
        '
        Me.LbQtItens.AutoSize = True
        Me.LbQtItens.Location = New System.Drawing.Point(663, 164)
        Me.LbQtItens.Name = "LbQtItens"
        Me.LbQtItens.Size = New System.Drawing.Size(89, 13)
        Me.LbQtItens.TabIndex = 148
        Me.LbQtItens.Text = "0  Lançamento(s)"
        '
        'btnImportarPI
        '
        Me.btnImportarPI.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImportarPI.Location = New System.Drawing.Point(24, 462)
        Me.btnImportarPI.Name = "btnImportarPI"
        Me.btnImportarPI.Size = New System.Drawing.Size(200, 28)
        Me.btnImportarPI.TabIndex = 9
        Me.btnImportarPI.Text = "Importar a Posição Inicial"
        Me.btnImportarPI.UseVisualStyleBackColor = True
        '
        'LbArqSelect
        '
        Me.LbArqSelect.AutoSize = True
        Me.LbArqSelect.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbArqSelect.Location = New System.Drawing.Point(3, 8)
        Me.LbArqSelect.Name = "LbArqSelect"
        Me.LbArqSelect.Size = New System.Drawing.Size(62, 13)
        Me.LbArqSelect.TabIndex = 151
        Me.LbArqSelect.Text = "ArqSelect"
        '
        'TBCFutur
        '
        Me.TBCFutur.BackColor = System.Drawing.SystemColors.Window
        Me.TBCFutur.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBCFutur.Location = New System.Drawing.Point(526, 454)
        Me.TBCFutur.Name = "TBCFutur"
        Me.TBCFutur.ReadOnly = True
        Me.TBCFutur.Size = New System.Drawing.Size(97, 20)
        Me.TBCFutur.TabIndex = 153
        Me.TBCFutur.TabStop = False
        Me.TBCFutur.Text = "0,00"
        Me.TBCFutur.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LbCFuturo
        '
        Me.LbCFuturo.AutoSize = True
        Me.LbCFuturo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbCFuturo.Location = New System.Drawing.Point(394, 457)
        Me.LbCFuturo.Name = "LbCFuturo"
        Me.LbCFuturo.Size = New System.Drawing.Size(123, 13)
        Me.LbCFuturo.TabIndex = 152
        Me.LbCFuturo.Text = "Comprado em Futuro"
        '
        'TBVFutur
        '
        Me.TBVFutur.BackColor = System.Drawing.SystemColors.Window
        Me.TBVFutur.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBVFutur.Location = New System.Drawing.Point(526, 474)
        Me.TBVFutur.Name = "TBVFutur"
        Me.TBVFutur.ReadOnly = True
        Me.TBVFutur.Size = New System.Drawing.Size(97, 20)
        Me.TBVFutur.TabIndex = 155
        Me.TBVFutur.TabStop = False
        Me.TBVFutur.Text = "0,00"
        Me.TBVFutur.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LbVFuturo
        '
        Me.LbVFuturo.AutoSize = True
        Me.LbVFuturo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbVFuturo.Location = New System.Drawing.Point(394, 477)
        Me.LbVFuturo.Name = "LbVFuturo"
        Me.LbVFuturo.Size = New System.Drawing.Size(113, 13)
        Me.LbVFuturo.TabIndex = 154
        Me.LbVFuturo.Text = "Vendido em Futuro"
        '
        'DGV
        '
        Me.DGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV.Location = New System.Drawing.Point(7, 70)
        Me.DGV.Name = "DGV"
        Me.DGV.Size = New System.Drawing.Size(10, 10)
        Me.DGV.TabIndex = 156
        Me.DGV.Visible = False
        '
        'LbParaAl
        '
        Me.LbParaAl.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbParaAl.ForeColor = System.Drawing.Color.DarkSlateBlue
        Me.LbParaAl.Location = New System.Drawing.Point(638, 250)
        Me.LbParaAl.Name = "LbParaAl"
        Me.LbParaAl.Size = New System.Drawing.Size(148, 24)
        Me.LbParaAl.TabIndex = 218
        Me.LbParaAl.Text = "PARA ALTERAR: Apague a linha e depois adicione"
        Me.LbParaAl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TBCdeFII
        '
        Me.TBCdeFII.BackColor = System.Drawing.SystemColors.Window
        Me.TBCdeFII.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBCdeFII.Location = New System.Drawing.Point(526, 494)
        Me.TBCdeFII.Name = "TBCdeFII"
        Me.TBCdeFII.ReadOnly = True
        Me.TBCdeFII.Size = New System.Drawing.Size(97, 20)
        Me.TBCdeFII.TabIndex = 220
        Me.TBCdeFII.TabStop = False
        Me.TBCdeFII.Text = "0,00"
        Me.TBCdeFII.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LbCdeFII
        '
        Me.LbCdeFII.AutoSize = True
        Me.LbCdeFII.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbCdeFII.Location = New System.Drawing.Point(394, 497)
        Me.LbCdeFII.Name = "LbCdeFII"
        Me.LbCdeFII.Size = New System.Drawing.Size(102, 13)
        Me.LbCdeFII.TabIndex = 219
        Me.LbCdeFII.Text = "Comprado em FII"
        '
        'lbVermelho
        '
        Me.lbVermelho.BackColor = System.Drawing.Color.Red
        Me.lbVermelho.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbVermelho.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbVermelho.ForeColor = System.Drawing.Color.White
        Me.lbVermelho.Location = New System.Drawing.Point(251, 120)
        Me.lbVermelho.Name = "lbVermelho"
        Me.lbVermelho.Size = New System.Drawing.Size(564, 120)
        Me.lbVermelho.TabIndex = 221
        Me.lbVermelho.Text = resources.GetString("lbVermelho.Text")
        Me.lbVermelho.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbVermelho.Visible = False
        '
        'lbDica
        '
        Me.lbDica.BackColor = System.Drawing.Color.GreenYellow
        Me.lbDica.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbDica.Location = New System.Drawing.Point(255, 2)
        Me.lbDica.Name = "lbDica"
        Me.lbDica.Size = New System.Drawing.Size(219, 23)
        Me.lbDica.TabIndex = 227
        Me.lbDica.Text = "Adequar os nomes dos Itens/Ativos"
        Me.lbDica.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbDica.Visible = False
        '
        'F3PosicaoInicial
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(838, 522)
        Me.Controls.Add(Me.lbDica)
        Me.Controls.Add(Me.lbVermelho)
        Me.Controls.Add(Me.LbAviso1)
        Me.Controls.Add(Me.LbAviso3)
        Me.Controls.Add(Me.LbAviso2)
        Me.Controls.Add(Me.TBCdeFII)
        Me.Controls.Add(Me.LbCdeFII)
        Me.Controls.Add(Me.LbParaAl)
        Me.Controls.Add(Me.DGV)
        Me.Controls.Add(Me.TBVFutur)
        Me.Controls.Add(Me.LbVFuturo)
        Me.Controls.Add(Me.TBCFutur)
        Me.Controls.Add(Me.LbCFuturo)
        Me.Controls.Add(Me.LbArqSelect)
        Me.Controls.Add(Me.btnImportarPI)
        Me.Controls.Add(Me.LbQtItens)
        Me.Controls.Add(Me.btnItemAtivo)
        Me.Controls.Add(Me.TBCTermo)
        Me.Controls.Add(Me.TBVOpcao)
        Me.Controls.Add(Me.TBCOpcao)
        Me.Controls.Add(Me.TBVaVis)
        Me.Controls.Add(Me.TBCaVis)
        Me.Controls.Add(Me.LbCompradoTer)
        Me.Controls.Add(Me.LbVendidoOpc)
        Me.Controls.Add(Me.LbCompradoOpc)
        Me.Controls.Add(Me.LbVendidoAVis)
        Me.Controls.Add(Me.LbCompradoAVis)
        Me.Controls.Add(Me.LbTotais)
        Me.Controls.Add(Me.LbEndereco)
        Me.Controls.Add(Me.LbEAqui)
        Me.Controls.Add(Me.LbPrazo)
        Me.Controls.Add(Me.CBoxPrazo)
        Me.Controls.Add(Me.btnFechar)
        Me.Controls.Add(Me.TBoxVrMe)
        Me.Controls.Add(Me.DataGridView)
        Me.Controls.Add(Me.CBoxItemAt)
        Me.Controls.Add(Me.btnAdicionarItem)
        Me.Controls.Add(Me.CBoxTipoM)
        Me.Controls.Add(Me.CBoxCV)
        Me.Controls.Add(Me.TBoxQuant)
        Me.Controls.Add(Me.TBoxVrPo)
        Me.Controls.Add(Me.labMedio)
        Me.Controls.Add(Me.labValorPos)
        Me.Controls.Add(Me.labQuant)
        Me.Controls.Add(Me.labItem)
        Me.Controls.Add(Me.labMe)
        Me.Controls.Add(Me.labCV)
        Me.Controls.Add(Me.btnApagarItem)
        Me.Controls.Add(Me.LbDigite)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "F3PosicaoInicial"
        Me.Text = "Posição Inicial da Carteira"
        CType(Me.DataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LbDigite As System.Windows.Forms.Label
    Friend WithEvents DataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents CBoxItemAt As System.Windows.Forms.ComboBox
    Friend WithEvents btnAdicionarItem As System.Windows.Forms.Button
    Friend WithEvents CBoxTipoM As System.Windows.Forms.ComboBox
    Friend WithEvents CBoxCV As System.Windows.Forms.ComboBox
    Friend WithEvents TBoxQuant As System.Windows.Forms.TextBox
    Friend WithEvents TBoxVrPo As System.Windows.Forms.TextBox
    Friend WithEvents labMedio As System.Windows.Forms.Label
    Friend WithEvents labValorPos As System.Windows.Forms.Label
    Friend WithEvents labQuant As System.Windows.Forms.Label
    Friend WithEvents labItem As System.Windows.Forms.Label
    Friend WithEvents labMe As System.Windows.Forms.Label
    Friend WithEvents labCV As System.Windows.Forms.Label
    Friend WithEvents btnApagarItem As System.Windows.Forms.Button
    Friend WithEvents TBoxVrMe As System.Windows.Forms.TextBox
    Friend WithEvents btnFechar As System.Windows.Forms.Button
    Friend WithEvents CBoxPrazo As System.Windows.Forms.ComboBox
    Friend WithEvents LbPrazo As System.Windows.Forms.Label
    Friend WithEvents LbAviso1 As System.Windows.Forms.Label
    Friend WithEvents LbEAqui As System.Windows.Forms.Label
    Friend WithEvents LbEndereco As System.Windows.Forms.Label
    Friend WithEvents LbTotais As System.Windows.Forms.Label
    Friend WithEvents LbCompradoAVis As System.Windows.Forms.Label
    Friend WithEvents LbVendidoAVis As System.Windows.Forms.Label
    Friend WithEvents LbCompradoOpc As System.Windows.Forms.Label
    Friend WithEvents LbVendidoOpc As System.Windows.Forms.Label
    Friend WithEvents LbCompradoTer As System.Windows.Forms.Label
    Friend WithEvents TBCaVis As System.Windows.Forms.TextBox
    Friend WithEvents TBVaVis As System.Windows.Forms.TextBox
    Friend WithEvents TBCOpcao As System.Windows.Forms.TextBox
    Friend WithEvents TBVOpcao As System.Windows.Forms.TextBox
    Friend WithEvents TBCTermo As System.Windows.Forms.TextBox
    Friend WithEvents LbAviso2 As System.Windows.Forms.Label
    Friend WithEvents btnItemAtivo As System.Windows.Forms.Button
    Friend WithEvents LbAviso3 As System.Windows.Forms.Label
    Friend WithEvents LbQtItens As System.Windows.Forms.Label
    Friend WithEvents btnImportarPI As System.Windows.Forms.Button
    Friend WithEvents LbArqSelect As System.Windows.Forms.Label
    Friend WithEvents TBCFutur As System.Windows.Forms.TextBox
    Friend WithEvents LbCFuturo As System.Windows.Forms.Label
    Friend WithEvents TBVFutur As System.Windows.Forms.TextBox
    Friend WithEvents LbVFuturo As System.Windows.Forms.Label
    Friend WithEvents DGV As System.Windows.Forms.DataGridView
    Friend WithEvents LbParaAl As System.Windows.Forms.Label
    Friend WithEvents TBCdeFII As System.Windows.Forms.TextBox
    Friend WithEvents LbCdeFII As System.Windows.Forms.Label
    Friend WithEvents lbVermelho As System.Windows.Forms.Label
    Friend WithEvents lbDica As System.Windows.Forms.Label
End Class
