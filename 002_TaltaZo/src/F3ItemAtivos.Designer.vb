<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F3ItemAtivos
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F3ItemAtivos))
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.ListBox2 = New System.Windows.Forms.ListBox
        Me.lbSubstituirPor = New System.Windows.Forms.Label
        Me.TBoxUso = New System.Windows.Forms.TextBox
        Me.TBoxSubs = New System.Windows.Forms.TextBox
        Me.OpcaoAcao = New System.Windows.Forms.RadioButton
        Me.OpcaoOpcao = New System.Windows.Forms.RadioButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.lbSelTipo = New System.Windows.Forms.Label
        Me.DGV = New System.Windows.Forms.DataGridView
        Me.btnSEL = New System.Windows.Forms.Button
        Me.btnSubstituir = New System.Windows.Forms.Button
        Me.LbItemSel = New System.Windows.Forms.Label
        Me.LbEstaEmOper = New System.Windows.Forms.Label
        Me.LbENaPI = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.LbOcorre = New System.Windows.Forms.Label
        Me.OpcaoFuturo = New System.Windows.Forms.RadioButton
        Me.LbMsgBox = New System.Windows.Forms.Label
        Me.PanelYes = New System.Windows.Forms.Panel
        Me.LbTodos = New System.Windows.Forms.Label
        Me.btnNão = New System.Windows.Forms.Button
        Me.btnSim = New System.Windows.Forms.Button
        Me.btnFechar = New System.Windows.Forms.Button
        Me.btnApura = New System.Windows.Forms.Button
        Me.btnRelacao = New System.Windows.Forms.Button
        Me.btnBOV = New System.Windows.Forms.Button
        Me.btnBMF = New System.Windows.Forms.Button
        Me.btAnalis = New System.Windows.Forms.Button
        Me.lbDica = New System.Windows.Forms.Label
        Me.lbVermelho = New System.Windows.Forms.Label
        Me.LbListaAtual = New System.Windows.Forms.Label
        Me.LbSairam = New System.Windows.Forms.Label
        Me.LbNota2 = New System.Windows.Forms.Label
        Me.LbNotas = New System.Windows.Forms.Label
        Me.lbNomeItem = New System.Windows.Forms.Label
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.PanelYes.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Location = New System.Drawing.Point(224, 149)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(144, 277)
        Me.ListBox1.TabIndex = 3
        '
        'ListBox2
        '
        Me.ListBox2.FormattingEnabled = True
        Me.ListBox2.Location = New System.Drawing.Point(436, 149)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.Size = New System.Drawing.Size(144, 277)
        Me.ListBox2.TabIndex = 7
        '
        'lbSubstituirPor
        '
        Me.lbSubstituirPor.AutoSize = True
        Me.lbSubstituirPor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbSubstituirPor.Location = New System.Drawing.Point(432, 58)
        Me.lbSubstituirPor.Name = "lbSubstituirPor"
        Me.lbSubstituirPor.Size = New System.Drawing.Size(115, 16)
        Me.lbSubstituirPor.TabIndex = 3
        Me.lbSubstituirPor.Text = "Substituir por ..."
        '
        'TBoxUso
        '
        Me.TBoxUso.BackColor = System.Drawing.Color.White
        Me.TBoxUso.Enabled = False
        Me.TBoxUso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBoxUso.Location = New System.Drawing.Point(224, 78)
        Me.TBoxUso.Name = "TBoxUso"
        Me.TBoxUso.Size = New System.Drawing.Size(144, 20)
        Me.TBoxUso.TabIndex = 20
        Me.TBoxUso.TabStop = False
        '
        'TBoxSubs
        '
        Me.TBoxSubs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBoxSubs.Location = New System.Drawing.Point(435, 78)
        Me.TBoxSubs.Name = "TBoxSubs"
        Me.TBoxSubs.Size = New System.Drawing.Size(144, 20)
        Me.TBoxSubs.TabIndex = 5
        '
        'OpcaoAcao
        '
        Me.OpcaoAcao.AutoSize = True
        Me.OpcaoAcao.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OpcaoAcao.Location = New System.Drawing.Point(15, 145)
        Me.OpcaoAcao.Name = "OpcaoAcao"
        Me.OpcaoAcao.Size = New System.Drawing.Size(155, 24)
        Me.OpcaoAcao.TabIndex = 0
        Me.OpcaoAcao.Text = "À Vista e Termo"
        Me.OpcaoAcao.UseVisualStyleBackColor = True
        '
        'OpcaoOpcao
        '
        Me.OpcaoOpcao.AutoSize = True
        Me.OpcaoOpcao.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OpcaoOpcao.Location = New System.Drawing.Point(15, 175)
        Me.OpcaoOpcao.Name = "OpcaoOpcao"
        Me.OpcaoOpcao.Size = New System.Drawing.Size(79, 24)
        Me.OpcaoOpcao.TabIndex = 1
        Me.OpcaoOpcao.Text = "Opção"
        Me.OpcaoOpcao.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(820, 36)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "É possível que algum Item/Ativo esteja registrado com mais de um nome (veja ""Lista" & _
            " Atual de Nomes"", abaixo). Neste caso você terá que escolher apenas um nome para" & _
            " cada item, substituindo os demais."
        '
        'lbSelTipo
        '
        Me.lbSelTipo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbSelTipo.Location = New System.Drawing.Point(11, 93)
        Me.lbSelTipo.Name = "lbSelTipo"
        Me.lbSelTipo.Size = New System.Drawing.Size(122, 40)
        Me.lbSelTipo.TabIndex = 13
        Me.lbSelTipo.Text = "Selecione o tipo de Mercado"
        '
        'DGV
        '
        Me.DGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV.Location = New System.Drawing.Point(15, 63)
        Me.DGV.Name = "DGV"
        Me.DGV.Size = New System.Drawing.Size(10, 10)
        Me.DGV.TabIndex = 14
        Me.DGV.Visible = False
        '
        'btnSEL
        '
        Me.btnSEL.Image = My.Resources.Resources.ARW06RT
        Me.btnSEL.Location = New System.Drawing.Point(384, 78)
        Me.btnSEL.Name = "btnSEL"
        Me.btnSEL.Size = New System.Drawing.Size(36, 24)
        Me.btnSEL.TabIndex = 4
        Me.btnSEL.UseVisualStyleBackColor = True
        '
        'btnSubstituir
        '
        Me.btnSubstituir.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSubstituir.Image = My.Resources.Resources.KEY04
        Me.btnSubstituir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSubstituir.Location = New System.Drawing.Point(597, 75)
        Me.btnSubstituir.Name = "btnSubstituir"
        Me.btnSubstituir.Size = New System.Drawing.Size(112, 25)
        Me.btnSubstituir.TabIndex = 6
        Me.btnSubstituir.Text = "    Substituir"
        Me.btnSubstituir.UseVisualStyleBackColor = True
        '
        'LbItemSel
        '
        Me.LbItemSel.AutoSize = True
        Me.LbItemSel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbItemSel.Location = New System.Drawing.Point(3, 28)
        Me.LbItemSel.Name = "LbItemSel"
        Me.LbItemSel.Size = New System.Drawing.Size(122, 15)
        Me.LbItemSel.TabIndex = 94
        Me.LbItemSel.Text = "Item da lista atual"
        '
        'LbEstaEmOper
        '
        Me.LbEstaEmOper.AutoSize = True
        Me.LbEstaEmOper.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbEstaEmOper.Location = New System.Drawing.Point(3, 50)
        Me.LbEstaEmOper.Name = "LbEstaEmOper"
        Me.LbEstaEmOper.Size = New System.Drawing.Size(147, 15)
        Me.LbEstaEmOper.TabIndex = 95
        Me.LbEstaEmOper.Text = "--> está em __ operações"
        '
        'LbENaPI
        '
        Me.LbENaPI.AutoSize = True
        Me.LbENaPI.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbENaPI.Location = New System.Drawing.Point(3, 72)
        Me.LbENaPI.Name = "LbENaPI"
        Me.LbENaPI.Size = New System.Drawing.Size(171, 15)
        Me.LbENaPI.TabIndex = 96
        Me.LbENaPI.Text = "--> não está na Posição Inicial"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Window
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.LbOcorre)
        Me.Panel1.Controls.Add(Me.LbItemSel)
        Me.Panel1.Controls.Add(Me.LbENaPI)
        Me.Panel1.Controls.Add(Me.LbEstaEmOper)
        Me.Panel1.Location = New System.Drawing.Point(15, 276)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(180, 100)
        Me.Panel1.TabIndex = 97
        '
        'LbOcorre
        '
        Me.LbOcorre.AutoSize = True
        Me.LbOcorre.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbOcorre.Location = New System.Drawing.Point(48, 6)
        Me.LbOcorre.Name = "LbOcorre"
        Me.LbOcorre.Size = New System.Drawing.Size(98, 15)
        Me.LbOcorre.TabIndex = 97
        Me.LbOcorre.Text = "Onde ocorreu:"
        '
        'OpcaoFuturo
        '
        Me.OpcaoFuturo.AutoSize = True
        Me.OpcaoFuturo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OpcaoFuturo.Location = New System.Drawing.Point(15, 205)
        Me.OpcaoFuturo.Name = "OpcaoFuturo"
        Me.OpcaoFuturo.Size = New System.Drawing.Size(80, 24)
        Me.OpcaoFuturo.TabIndex = 2
        Me.OpcaoFuturo.Text = "Futuro"
        Me.OpcaoFuturo.UseVisualStyleBackColor = True
        '
        'LbMsgBox
        '
        Me.LbMsgBox.BackColor = System.Drawing.Color.Aqua
        Me.LbMsgBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbMsgBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbMsgBox.Location = New System.Drawing.Point(372, 215)
        Me.LbMsgBox.Name = "LbMsgBox"
        Me.LbMsgBox.Size = New System.Drawing.Size(336, 104)
        Me.LbMsgBox.TabIndex = 113
        Me.LbMsgBox.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LbMsgBox.Visible = False
        '
        'PanelYes
        '
        Me.PanelYes.BackColor = System.Drawing.Color.Aqua
        Me.PanelYes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelYes.Controls.Add(Me.LbTodos)
        Me.PanelYes.Controls.Add(Me.btnNão)
        Me.PanelYes.Controls.Add(Me.btnSim)
        Me.PanelYes.Location = New System.Drawing.Point(332, 235)
        Me.PanelYes.Name = "PanelYes"
        Me.PanelYes.Size = New System.Drawing.Size(382, 160)
        Me.PanelYes.TabIndex = 115
        Me.PanelYes.Visible = False
        '
        'LbTodos
        '
        Me.LbTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbTodos.Location = New System.Drawing.Point(3, 18)
        Me.LbTodos.Name = "LbTodos"
        Me.LbTodos.Size = New System.Drawing.Size(374, 84)
        Me.LbTodos.TabIndex = 2
        Me.LbTodos.Text = "Todos os nomes"
        Me.LbTodos.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnNão
        '
        Me.btnNão.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNão.Location = New System.Drawing.Point(215, 117)
        Me.btnNão.Name = "btnNão"
        Me.btnNão.Size = New System.Drawing.Size(75, 23)
        Me.btnNão.TabIndex = 1
        Me.btnNão.Text = "Não"
        Me.btnNão.UseVisualStyleBackColor = True
        '
        'btnSim
        '
        Me.btnSim.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSim.Location = New System.Drawing.Point(92, 117)
        Me.btnSim.Name = "btnSim"
        Me.btnSim.Size = New System.Drawing.Size(75, 23)
        Me.btnSim.TabIndex = 0
        Me.btnSim.Text = "Sim"
        Me.btnSim.UseVisualStyleBackColor = True
        '
        'btnFechar
        '
        Me.btnFechar.BackColor = System.Drawing.Color.LemonChiffon
        Me.btnFechar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFechar.Image = My.Resources.Resources.W95MBX01
        Me.btnFechar.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnFechar.Location = New System.Drawing.Point(720, 374)
        Me.btnFechar.Name = "btnFechar"
        Me.btnFechar.Size = New System.Drawing.Size(112, 52)
        Me.btnFechar.TabIndex = 13
        Me.btnFechar.Text = "Voltar"
        Me.btnFechar.UseVisualStyleBackColor = False
        '
        'btnApura
        '
        Me.btnApura.BackColor = System.Drawing.Color.Yellow
        Me.btnApura.Image = My.Resources.Resources.NOTE04
        Me.btnApura.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnApura.Location = New System.Drawing.Point(732, 251)
        Me.btnApura.Name = "btnApura"
        Me.btnApura.Size = New System.Drawing.Size(100, 23)
        Me.btnApura.TabIndex = 10
        Me.btnApura.Text = "     Carteira"
        Me.btnApura.UseVisualStyleBackColor = False
        '
        'btnRelacao
        '
        Me.btnRelacao.BackColor = System.Drawing.Color.Yellow
        Me.btnRelacao.Image = My.Resources.Resources.NOTE08
        Me.btnRelacao.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRelacao.Location = New System.Drawing.Point(732, 217)
        Me.btnRelacao.Name = "btnRelacao"
        Me.btnRelacao.Size = New System.Drawing.Size(100, 23)
        Me.btnRelacao.TabIndex = 9
        Me.btnRelacao.Text = "     Operações"
        Me.btnRelacao.UseVisualStyleBackColor = False
        '
        'btnBOV
        '
        Me.btnBOV.BackColor = System.Drawing.Color.Yellow
        Me.btnBOV.Image = CType(resources.GetObject("btnBOV.Image"), System.Drawing.Image)
        Me.btnBOV.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBOV.Location = New System.Drawing.Point(691, 285)
        Me.btnBOV.Name = "btnBOV"
        Me.btnBOV.Size = New System.Drawing.Size(60, 23)
        Me.btnBOV.TabIndex = 11
        Me.btnBOV.Text = "       BOV"
        Me.btnBOV.UseVisualStyleBackColor = False
        '
        'btnBMF
        '
        Me.btnBMF.BackColor = System.Drawing.Color.Yellow
        Me.btnBMF.Image = CType(resources.GetObject("btnBMF.Image"), System.Drawing.Image)
        Me.btnBMF.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBMF.Location = New System.Drawing.Point(772, 285)
        Me.btnBMF.Name = "btnBMF"
        Me.btnBMF.Size = New System.Drawing.Size(60, 23)
        Me.btnBMF.TabIndex = 12
        Me.btnBMF.Text = "       BMF"
        Me.btnBMF.UseVisualStyleBackColor = False
        '
        'btAnalis
        '
        Me.btAnalis.BackColor = System.Drawing.Color.Yellow
        Me.btAnalis.Image = My.Resources.Resources.LETRAA
        Me.btAnalis.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btAnalis.Location = New System.Drawing.Point(732, 182)
        Me.btAnalis.Name = "btAnalis"
        Me.btAnalis.Size = New System.Drawing.Size(100, 23)
        Me.btAnalis.TabIndex = 8
        Me.btAnalis.Text = "          Item/Ativo"
        Me.btAnalis.UseVisualStyleBackColor = False
        '
        'lbDica
        '
        Me.lbDica.BackColor = System.Drawing.Color.GreenYellow
        Me.lbDica.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbDica.Location = New System.Drawing.Point(510, 180)
        Me.lbDica.Name = "lbDica"
        Me.lbDica.Size = New System.Drawing.Size(217, 23)
        Me.lbDica.TabIndex = 225
        Me.lbDica.Text = "Analisar por Item/Ativo"
        Me.lbDica.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbDica.Visible = False
        '
        'lbVermelho
        '
        Me.lbVermelho.BackColor = System.Drawing.Color.Red
        Me.lbVermelho.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbVermelho.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbVermelho.ForeColor = System.Drawing.Color.White
        Me.lbVermelho.Location = New System.Drawing.Point(162, 230)
        Me.lbVermelho.Name = "lbVermelho"
        Me.lbVermelho.Size = New System.Drawing.Size(564, 120)
        Me.lbVermelho.TabIndex = 226
        Me.lbVermelho.Text = resources.GetString("lbVermelho.Text")
        Me.lbVermelho.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbVermelho.Visible = False
        '
        'LbListaAtual
        '
        Me.LbListaAtual.AutoSize = True
        Me.LbListaAtual.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbListaAtual.Location = New System.Drawing.Point(221, 130)
        Me.LbListaAtual.Name = "LbListaAtual"
        Me.LbListaAtual.Size = New System.Drawing.Size(155, 16)
        Me.LbListaAtual.TabIndex = 227
        Me.LbListaAtual.Text = "Lista Atual de Nomes"
        '
        'LbSairam
        '
        Me.LbSairam.AutoSize = True
        Me.LbSairam.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbSairam.Location = New System.Drawing.Point(432, 130)
        Me.LbSairam.Name = "LbSairam"
        Me.LbSairam.Size = New System.Drawing.Size(193, 16)
        Me.LbSairam.TabIndex = 228
        Me.LbSairam.Text = "Nomes que sairam da lista"
        '
        'LbNota2
        '
        Me.LbNota2.Location = New System.Drawing.Point(12, 454)
        Me.LbNota2.Name = "LbNota2"
        Me.LbNota2.Size = New System.Drawing.Size(820, 109)
        Me.LbNota2.TabIndex = 229
        Me.LbNota2.Text = resources.GetString("LbNota2.Text")
        '
        'LbNotas
        '
        Me.LbNotas.AutoSize = True
        Me.LbNotas.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbNotas.ForeColor = System.Drawing.Color.Red
        Me.LbNotas.Location = New System.Drawing.Point(12, 430)
        Me.LbNotas.Name = "LbNotas"
        Me.LbNotas.Size = New System.Drawing.Size(236, 20)
        Me.LbNotas.TabIndex = 230
        Me.LbNotas.Text = "A T E N Ç Ã O  -  Importante"
        '
        'lbNomeItem
        '
        Me.lbNomeItem.AutoSize = True
        Me.lbNomeItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbNomeItem.Location = New System.Drawing.Point(221, 58)
        Me.lbNomeItem.Name = "lbNomeItem"
        Me.lbNomeItem.Size = New System.Drawing.Size(104, 16)
        Me.lbNomeItem.TabIndex = 231
        Me.lbNomeItem.Text = "Nome do item"
        '
        'F3ItemAtivos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(856, 572)
        Me.Controls.Add(Me.lbNomeItem)
        Me.Controls.Add(Me.LbNotas)
        Me.Controls.Add(Me.LbNota2)
        Me.Controls.Add(Me.LbSairam)
        Me.Controls.Add(Me.LbListaAtual)
        Me.Controls.Add(Me.lbVermelho)
        Me.Controls.Add(Me.lbDica)
        Me.Controls.Add(Me.btAnalis)
        Me.Controls.Add(Me.btnBMF)
        Me.Controls.Add(Me.btnRelacao)
        Me.Controls.Add(Me.btnApura)
        Me.Controls.Add(Me.btnFechar)
        Me.Controls.Add(Me.PanelYes)
        Me.Controls.Add(Me.LbMsgBox)
        Me.Controls.Add(Me.DGV)
        Me.Controls.Add(Me.OpcaoFuturo)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnSEL)
        Me.Controls.Add(Me.lbSelTipo)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.OpcaoOpcao)
        Me.Controls.Add(Me.OpcaoAcao)
        Me.Controls.Add(Me.TBoxSubs)
        Me.Controls.Add(Me.TBoxUso)
        Me.Controls.Add(Me.btnSubstituir)
        Me.Controls.Add(Me.lbSubstituirPor)
        Me.Controls.Add(Me.ListBox2)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.btnBOV)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F3ItemAtivos"
        Me.Text = "Adequar os Nomes dos Itens/Ativos"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.PanelYes.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents ListBox2 As System.Windows.Forms.ListBox
    Friend WithEvents lbSubstituirPor As System.Windows.Forms.Label
    Friend WithEvents btnSubstituir As System.Windows.Forms.Button
    Friend WithEvents TBoxUso As System.Windows.Forms.TextBox
    Friend WithEvents TBoxSubs As System.Windows.Forms.TextBox
    Friend WithEvents OpcaoAcao As System.Windows.Forms.RadioButton
    Friend WithEvents OpcaoOpcao As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lbSelTipo As System.Windows.Forms.Label
    Friend WithEvents DGV As System.Windows.Forms.DataGridView
    Friend WithEvents btnSEL As System.Windows.Forms.Button
    Friend WithEvents LbItemSel As System.Windows.Forms.Label
    Friend WithEvents LbEstaEmOper As System.Windows.Forms.Label
    Friend WithEvents LbENaPI As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents OpcaoFuturo As System.Windows.Forms.RadioButton
    Friend WithEvents LbMsgBox As System.Windows.Forms.Label
    Friend WithEvents PanelYes As System.Windows.Forms.Panel
    Friend WithEvents btnNão As System.Windows.Forms.Button
    Friend WithEvents btnSim As System.Windows.Forms.Button
    Friend WithEvents LbTodos As System.Windows.Forms.Label
    Friend WithEvents LbOcorre As System.Windows.Forms.Label
    Friend WithEvents btnFechar As System.Windows.Forms.Button
    Friend WithEvents btnApura As System.Windows.Forms.Button
    Friend WithEvents btnRelacao As System.Windows.Forms.Button
    Friend WithEvents btnBOV As System.Windows.Forms.Button
    Friend WithEvents btnBMF As System.Windows.Forms.Button
    Friend WithEvents btAnalis As System.Windows.Forms.Button
    Friend WithEvents lbDica As System.Windows.Forms.Label
    Friend WithEvents lbVermelho As System.Windows.Forms.Label
    Friend WithEvents LbListaAtual As System.Windows.Forms.Label
    Friend WithEvents LbSairam As System.Windows.Forms.Label
    Friend WithEvents LbNota2 As System.Windows.Forms.Label
    Friend WithEvents LbNotas As System.Windows.Forms.Label
    Friend WithEvents lbNomeItem As System.Windows.Forms.Label
End Class
