<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F3Extrato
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F3Extrato))
        Me.btnFechar = New System.Windows.Forms.Button()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.LbFiltrarDados = New System.Windows.Forms.Label()
        Me.LbAviso = New System.Windows.Forms.Label()
        Me.RPesquisa = New System.Windows.Forms.RadioButton()
        Me.RExtrato = New System.Windows.Forms.RadioButton()
        Me.RAlugueR = New System.Windows.Forms.RadioButton()
        Me.RJurosR = New System.Windows.Forms.RadioButton()
        Me.RDivideR = New System.Windows.Forms.RadioButton()
        Me.DGV = New System.Windows.Forms.DataGridView()
        Me.ROutrosC = New System.Windows.Forms.RadioButton()
        Me.btnClique = New System.Windows.Forms.Button()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.LbExemplo = New System.Windows.Forms.Label()
        Me.btnProcurarArquivo = New System.Windows.Forms.Button()
        Me.TBoxArquivo = New System.Windows.Forms.TextBox()
        Me.LbEndereco = New System.Windows.Forms.Label()
        Me.btnFiltrarDados = New System.Windows.Forms.Button()
        Me.lbExplicativo1 = New System.Windows.Forms.Label()
        Me.TBoxOK = New System.Windows.Forms.TextBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.LbSeOPro = New System.Windows.Forms.Label()
        Me.btnFechaP = New System.Windows.Forms.Button()
        Me.lbTodos = New System.Windows.Forms.Label()
        Me.lbComoFa = New System.Windows.Forms.Label()
        Me.lbOQueE = New System.Windows.Forms.Label()
        Me.lbOProgr = New System.Windows.Forms.Label()
        Me.DGV1 = New System.Windows.Forms.DataGridView()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.LbOpcoes = New System.Windows.Forms.Label()
        Me.PaLinhas = New System.Windows.Forms.Panel()
        Me.LbCont = New System.Windows.Forms.Label()
        Me.btnLocal = New System.Windows.Forms.Button()
        Me.TBPalavra = New System.Windows.Forms.TextBox()
        Me.LbOConte = New System.Windows.Forms.Label()
        Me.LbNumero = New System.Windows.Forms.Label()
        Me.LBLinha = New System.Windows.Forms.ListBox()
        Me.btnFecPa = New System.Windows.Forms.Button()
        Me.btnVerLinha = New System.Windows.Forms.Button()
        Me.btnApagar = New System.Windows.Forms.Button()
        Me.LbDescri = New System.Windows.Forms.Label()
        Me.LbDebito = New System.Windows.Forms.Label()
        Me.LbDLiqui = New System.Windows.Forms.Label()
        Me.LbTipo = New System.Windows.Forms.Label()
        Me.LbSaldo = New System.Windows.Forms.Label()
        Me.LbCredit = New System.Windows.Forms.Label()
        Me.LbCorre = New System.Windows.Forms.Label()
        Me.TBoxTDeb = New System.Windows.Forms.TextBox()
        Me.TBoxTCre = New System.Windows.Forms.TextBox()
        Me.LbTotDeb = New System.Windows.Forms.Label()
        Me.LbTotCre = New System.Windows.Forms.Label()
        Me.LbExplicOpcoes = New System.Windows.Forms.Label()
        Me.PLevar = New System.Windows.Forms.Panel()
        Me.btnLevar = New System.Windows.Forms.Button()
        Me.R2Alugue = New System.Windows.Forms.RadioButton()
        Me.R2Juros = New System.Windows.Forms.RadioButton()
        Me.R2Divide = New System.Windows.Forms.RadioButton()
        Me.R2Outros = New System.Windows.Forms.RadioButton()
        Me.LbMarque = New System.Windows.Forms.Label()
        Me.LbVocePo = New System.Windows.Forms.Label()
        Me.btnApag2 = New System.Windows.Forms.Button()
        Me.btPDF = New System.Windows.Forms.Button()
        Me.btnImprimir = New System.Windows.Forms.Button()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.pd0 = New System.Drawing.Printing.PrintDocument()
        Me.Panel5.SuspendLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me.DGV1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PaLinhas.SuspendLayout()
        Me.PLevar.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnFechar
        '
        Me.btnFechar.BackColor = System.Drawing.Color.LemonChiffon
        Me.btnFechar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFechar.Image = CType(resources.GetObject("btnFechar.Image"), System.Drawing.Image)
        Me.btnFechar.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnFechar.Location = New System.Drawing.Point(876, 521)
        Me.btnFechar.Name = "btnFechar"
        Me.btnFechar.Size = New System.Drawing.Size(112, 52)
        Me.btnFechar.TabIndex = 223
        Me.btnFechar.Text = "Voltar"
        Me.btnFechar.UseVisualStyleBackColor = False
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.SystemColors.Window
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.LbFiltrarDados)
        Me.Panel5.Controls.Add(Me.LbAviso)
        Me.Panel5.Controls.Add(Me.RPesquisa)
        Me.Panel5.Controls.Add(Me.RExtrato)
        Me.Panel5.Controls.Add(Me.RAlugueR)
        Me.Panel5.Controls.Add(Me.RJurosR)
        Me.Panel5.Controls.Add(Me.RDivideR)
        Me.Panel5.Controls.Add(Me.DGV)
        Me.Panel5.Controls.Add(Me.ROutrosC)
        Me.Panel5.Controls.Add(Me.btnClique)
        Me.Panel5.Controls.Add(Me.ProgressBar1)
        Me.Panel5.Controls.Add(Me.LbExemplo)
        Me.Panel5.Controls.Add(Me.btnProcurarArquivo)
        Me.Panel5.Controls.Add(Me.TBoxArquivo)
        Me.Panel5.Controls.Add(Me.LbEndereco)
        Me.Panel5.Controls.Add(Me.btnFiltrarDados)
        Me.Panel5.Controls.Add(Me.lbExplicativo1)
        Me.Panel5.Location = New System.Drawing.Point(12, 4)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(988, 147)
        Me.Panel5.TabIndex = 252
        '
        'LbFiltrarDados
        '
        Me.LbFiltrarDados.AutoSize = True
        Me.LbFiltrarDados.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbFiltrarDados.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LbFiltrarDados.Location = New System.Drawing.Point(2, 12)
        Me.LbFiltrarDados.Name = "LbFiltrarDados"
        Me.LbFiltrarDados.Size = New System.Drawing.Size(332, 24)
        Me.LbFiltrarDados.TabIndex = 275
        Me.LbFiltrarDados.Text = "Dados dos Extratos das Corretoras"
        Me.LbFiltrarDados.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbAviso
        '
        Me.LbAviso.BackColor = System.Drawing.Color.Yellow
        Me.LbAviso.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbAviso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbAviso.ForeColor = System.Drawing.Color.Red
        Me.LbAviso.Location = New System.Drawing.Point(864, 12)
        Me.LbAviso.Name = "LbAviso"
        Me.LbAviso.Size = New System.Drawing.Size(116, 126)
        Me.LbAviso.TabIndex = 113
        Me.LbAviso.Text = "A T E N Ç Ã O" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Os dados filtrados dos extratos devem ser verificados, pois o método de filtrage" & _
            "m utiliza palavras que podem não estar no texto dos extratos."
        Me.LbAviso.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'RPesquisa
        '
        Me.RPesquisa.AutoSize = True
        Me.RPesquisa.Location = New System.Drawing.Point(700, 121)
        Me.RPesquisa.Name = "RPesquisa"
        Me.RPesquisa.Size = New System.Drawing.Size(144, 17)
        Me.RPesquisa.TabIndex = 111
        Me.RPesquisa.TabStop = True
        Me.RPesquisa.Text = "Pesquisar no(s) Extrato(s)"
        Me.RPesquisa.UseVisualStyleBackColor = True
        '
        'RExtrato
        '
        Me.RExtrato.AutoSize = True
        Me.RExtrato.Location = New System.Drawing.Point(700, 31)
        Me.RExtrato.Name = "RExtrato"
        Me.RExtrato.Size = New System.Drawing.Size(127, 17)
        Me.RExtrato.TabIndex = 108
        Me.RExtrato.TabStop = True
        Me.RExtrato.Text = "Extrato(s) Completo(s)"
        Me.RExtrato.UseVisualStyleBackColor = True
        '
        'RAlugueR
        '
        Me.RAlugueR.AutoSize = True
        Me.RAlugueR.Location = New System.Drawing.Point(700, 103)
        Me.RAlugueR.Name = "RAlugueR"
        Me.RAlugueR.Size = New System.Drawing.Size(119, 17)
        Me.RAlugueR.TabIndex = 107
        Me.RAlugueR.TabStop = True
        Me.RAlugueR.Text = "Alugueis Recebidos"
        Me.RAlugueR.UseVisualStyleBackColor = True
        '
        'RJurosR
        '
        Me.RJurosR.AutoSize = True
        Me.RJurosR.Location = New System.Drawing.Point(700, 85)
        Me.RJurosR.Name = "RJurosR"
        Me.RJurosR.Size = New System.Drawing.Size(104, 17)
        Me.RJurosR.TabIndex = 106
        Me.RJurosR.TabStop = True
        Me.RJurosR.Text = "Juros Recebidos"
        Me.RJurosR.UseVisualStyleBackColor = True
        '
        'RDivideR
        '
        Me.RDivideR.AutoSize = True
        Me.RDivideR.Location = New System.Drawing.Point(700, 67)
        Me.RDivideR.Name = "RDivideR"
        Me.RDivideR.Size = New System.Drawing.Size(132, 17)
        Me.RDivideR.TabIndex = 105
        Me.RDivideR.TabStop = True
        Me.RDivideR.Text = "Dividendos Recebidos"
        Me.RDivideR.UseVisualStyleBackColor = True
        '
        'DGV
        '
        Me.DGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV.Location = New System.Drawing.Point(6, 101)
        Me.DGV.Name = "DGV"
        Me.DGV.Size = New System.Drawing.Size(10, 16)
        Me.DGV.TabIndex = 103
        Me.DGV.TabStop = False
        Me.DGV.Visible = False
        '
        'ROutrosC
        '
        Me.ROutrosC.AutoSize = True
        Me.ROutrosC.Location = New System.Drawing.Point(700, 49)
        Me.ROutrosC.Name = "ROutrosC"
        Me.ROutrosC.Size = New System.Drawing.Size(143, 17)
        Me.ROutrosC.TabIndex = 104
        Me.ROutrosC.TabStop = True
        Me.ROutrosC.Text = "Outros Custos/Despesas"
        Me.ROutrosC.UseVisualStyleBackColor = True
        '
        'btnClique
        '
        Me.btnClique.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClique.Image = My.Resources.Resources.MSGBOX04
        Me.btnClique.Location = New System.Drawing.Point(529, 40)
        Me.btnClique.Name = "btnClique"
        Me.btnClique.Size = New System.Drawing.Size(26, 24)
        Me.btnClique.TabIndex = 44
        Me.btnClique.TabStop = False
        Me.btnClique.UseVisualStyleBackColor = True
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(514, 125)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(143, 5)
        Me.ProgressBar1.TabIndex = 75
        Me.ProgressBar1.Visible = False
        '
        'LbExemplo
        '
        Me.LbExemplo.AutoSize = True
        Me.LbExemplo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbExemplo.Location = New System.Drawing.Point(56, 101)
        Me.LbExemplo.Name = "LbExemplo"
        Me.LbExemplo.Size = New System.Drawing.Size(328, 13)
        Me.LbExemplo.TabIndex = 89
        Me.LbExemplo.Text = "Exemplo:    C:\ TaltaZo \ NOME investidor \ ANO \ EXTRATO.txt"
        '
        'btnProcurarArquivo
        '
        Me.btnProcurarArquivo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnProcurarArquivo.Location = New System.Drawing.Point(413, 79)
        Me.btnProcurarArquivo.Name = "btnProcurarArquivo"
        Me.btnProcurarArquivo.Size = New System.Drawing.Size(131, 24)
        Me.btnProcurarArquivo.TabIndex = 3
        Me.btnProcurarArquivo.Text = "Procurar extrato .txt"
        Me.btnProcurarArquivo.UseVisualStyleBackColor = True
        '
        'TBoxArquivo
        '
        Me.TBoxArquivo.BackColor = System.Drawing.SystemColors.ControlLight
        Me.TBoxArquivo.Location = New System.Drawing.Point(37, 79)
        Me.TBoxArquivo.Name = "TBoxArquivo"
        Me.TBoxArquivo.Size = New System.Drawing.Size(370, 20)
        Me.TBoxArquivo.TabIndex = 1
        '
        'LbEndereco
        '
        Me.LbEndereco.AutoSize = True
        Me.LbEndereco.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbEndereco.Location = New System.Drawing.Point(700, 10)
        Me.LbEndereco.Name = "LbEndereco"
        Me.LbEndereco.Size = New System.Drawing.Size(135, 15)
        Me.LbEndereco.TabIndex = 57
        Me.LbEndereco.Text = "Selecione os Dados"
        '
        'btnFiltrarDados
        '
        Me.btnFiltrarDados.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFiltrarDados.Location = New System.Drawing.Point(550, 79)
        Me.btnFiltrarDados.Name = "btnFiltrarDados"
        Me.btnFiltrarDados.Size = New System.Drawing.Size(107, 24)
        Me.btnFiltrarDados.TabIndex = 2
        Me.btnFiltrarDados.Text = "Filtrar dados"
        Me.btnFiltrarDados.UseVisualStyleBackColor = True
        '
        'lbExplicativo1
        '
        Me.lbExplicativo1.AutoSize = True
        Me.lbExplicativo1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbExplicativo1.Location = New System.Drawing.Point(3, 44)
        Me.lbExplicativo1.Name = "lbExplicativo1"
        Me.lbExplicativo1.Size = New System.Drawing.Size(480, 15)
        Me.lbExplicativo1.TabIndex = 28
        Me.lbExplicativo1.Text = "Aqui você pode filtrar os dados dos extratos.  Para saber como fazer,  clique   " & _
            """ i """ & "      --->"
        '
        'TBoxOK
        '
        Me.TBoxOK.Location = New System.Drawing.Point(886, 291)
        Me.TBoxOK.Name = "TBoxOK"
        Me.TBoxOK.Size = New System.Drawing.Size(92, 20)
        Me.TBoxOK.TabIndex = 110
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(886, 318)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(27, 23)
        Me.btnOK.TabIndex = 109
        Me.btnOK.Text = "ok"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.LbSeOPro)
        Me.Panel3.Controls.Add(Me.btnFechaP)
        Me.Panel3.Controls.Add(Me.lbTodos)
        Me.Panel3.Controls.Add(Me.lbComoFa)
        Me.Panel3.Controls.Add(Me.lbOQueE)
        Me.Panel3.Controls.Add(Me.lbOProgr)
        Me.Panel3.Location = New System.Drawing.Point(2, 130)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(7, 248)
        Me.Panel3.TabIndex = 253
        Me.Panel3.Visible = False
        '
        'LbSeOPro
        '
        Me.LbSeOPro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbSeOPro.Location = New System.Drawing.Point(3, 187)
        Me.LbSeOPro.Name = "LbSeOPro"
        Me.LbSeOPro.Size = New System.Drawing.Size(776, 40)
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
        Me.lbTodos.Location = New System.Drawing.Point(3, 96)
        Me.lbTodos.Name = "lbTodos"
        Me.lbTodos.Size = New System.Drawing.Size(776, 83)
        Me.lbTodos.TabIndex = 92
        Me.lbTodos.Text = resources.GetString("lbTodos.Text")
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
        'lbOProgr
        '
        Me.lbOProgr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbOProgr.Location = New System.Drawing.Point(3, 42)
        Me.lbOProgr.Name = "lbOProgr"
        Me.lbOProgr.Size = New System.Drawing.Size(776, 28)
        Me.lbOProgr.TabIndex = 76
        Me.lbOProgr.Text = resources.GetString("lbOProgr.Text")
        '
        'DGV1
        '
        Me.DGV1.AllowUserToAddRows = False
        Me.DGV1.AllowUserToDeleteRows = False
        Me.DGV1.ColumnHeadersHeight = 20
        Me.DGV1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DGV1.ColumnHeadersVisible = False
        Me.DGV1.Location = New System.Drawing.Point(12, 188)
        Me.DGV1.Name = "DGV1"
        Me.DGV1.ReadOnly = True
        Me.DGV1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DGV1.Size = New System.Drawing.Size(660, 384)
        Me.DGV1.TabIndex = 254
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'LbOpcoes
        '
        Me.LbOpcoes.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbOpcoes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LbOpcoes.Location = New System.Drawing.Point(728, 171)
        Me.LbOpcoes.Name = "LbOpcoes"
        Me.LbOpcoes.Size = New System.Drawing.Size(250, 20)
        Me.LbOpcoes.TabIndex = 107
        Me.LbOpcoes.Text = "Selecione acima"
        Me.LbOpcoes.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PaLinhas
        '
        Me.PaLinhas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PaLinhas.Controls.Add(Me.LbCont)
        Me.PaLinhas.Controls.Add(Me.btnLocal)
        Me.PaLinhas.Controls.Add(Me.TBPalavra)
        Me.PaLinhas.Controls.Add(Me.LbOConte)
        Me.PaLinhas.Controls.Add(Me.LbNumero)
        Me.PaLinhas.Controls.Add(Me.LBLinha)
        Me.PaLinhas.Controls.Add(Me.btnFecPa)
        Me.PaLinhas.Location = New System.Drawing.Point(3, 2)
        Me.PaLinhas.Name = "PaLinhas"
        Me.PaLinhas.Size = New System.Drawing.Size(985, 8)
        Me.PaLinhas.TabIndex = 255
        Me.PaLinhas.Visible = False
        '
        'LbCont
        '
        Me.LbCont.Enabled = False
        Me.LbCont.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbCont.Location = New System.Drawing.Point(486, 8)
        Me.LbCont.Name = "LbCont"
        Me.LbCont.Size = New System.Drawing.Size(50, 20)
        Me.LbCont.TabIndex = 144
        Me.LbCont.Text = "000"
        Me.LbCont.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnLocal
        '
        Me.btnLocal.Location = New System.Drawing.Point(681, 7)
        Me.btnLocal.Name = "btnLocal"
        Me.btnLocal.Size = New System.Drawing.Size(119, 23)
        Me.btnLocal.TabIndex = 143
        Me.btnLocal.Text = "Localizar Palavra"
        Me.btnLocal.UseVisualStyleBackColor = True
        '
        'TBPalavra
        '
        Me.TBPalavra.Location = New System.Drawing.Point(562, 9)
        Me.TBPalavra.Name = "TBPalavra"
        Me.TBPalavra.Size = New System.Drawing.Size(112, 20)
        Me.TBPalavra.TabIndex = 142
        '
        'LbOConte
        '
        Me.LbOConte.AutoSize = True
        Me.LbOConte.Location = New System.Drawing.Point(140, 14)
        Me.LbOConte.Name = "LbOConte"
        Me.LbOConte.Size = New System.Drawing.Size(150, 13)
        Me.LbOConte.TabIndex = 120
        Me.LbOConte.Text = "Arquivo de texto para filtragem"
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
        'LBLinha
        '
        Me.LBLinha.FormattingEnabled = True
        Me.LBLinha.Location = New System.Drawing.Point(9, 33)
        Me.LBLinha.Name = "LBLinha"
        Me.LBLinha.Size = New System.Drawing.Size(923, 368)
        Me.LBLinha.TabIndex = 118
        '
        'btnFecPa
        '
        Me.btnFecPa.Image = My.Resources.Resources.W95MBX01
        Me.btnFecPa.Location = New System.Drawing.Point(906, 8)
        Me.btnFecPa.Name = "btnFecPa"
        Me.btnFecPa.Size = New System.Drawing.Size(26, 20)
        Me.btnFecPa.TabIndex = 117
        Me.btnFecPa.UseVisualStyleBackColor = True
        '
        'btnVerLinha
        '
        Me.btnVerLinha.Location = New System.Drawing.Point(740, 526)
        Me.btnVerLinha.Name = "btnVerLinha"
        Me.btnVerLinha.Size = New System.Drawing.Size(105, 47)
        Me.btnVerLinha.TabIndex = 256
        Me.btnVerLinha.Text = "VER LINHAS do Arquivo de Texto"
        Me.btnVerLinha.UseVisualStyleBackColor = True
        '
        'btnApagar
        '
        Me.btnApagar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnApagar.Location = New System.Drawing.Point(708, 231)
        Me.btnApagar.Name = "btnApagar"
        Me.btnApagar.Size = New System.Drawing.Size(280, 24)
        Me.btnApagar.TabIndex = 258
        Me.btnApagar.Text = "Apagar TODAS as linhas de uma corretora"
        Me.btnApagar.UseVisualStyleBackColor = True
        Me.btnApagar.Visible = False
        '
        'LbDescri
        '
        Me.LbDescri.BackColor = System.Drawing.Color.Khaki
        Me.LbDescri.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbDescri.Location = New System.Drawing.Point(124, 154)
        Me.LbDescri.Name = "LbDescri"
        Me.LbDescri.Size = New System.Drawing.Size(246, 33)
        Me.LbDescri.TabIndex = 262
        Me.LbDescri.Text = "Descrição"
        Me.LbDescri.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbDebito
        '
        Me.LbDebito.BackColor = System.Drawing.Color.Khaki
        Me.LbDebito.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbDebito.Location = New System.Drawing.Point(370, 154)
        Me.LbDebito.Name = "LbDebito"
        Me.LbDebito.Size = New System.Drawing.Size(80, 33)
        Me.LbDebito.TabIndex = 261
        Me.LbDebito.Text = "Débito"
        Me.LbDebito.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbDLiqui
        '
        Me.LbDLiqui.BackColor = System.Drawing.Color.Khaki
        Me.LbDLiqui.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbDLiqui.Location = New System.Drawing.Point(52, 154)
        Me.LbDLiqui.Name = "LbDLiqui"
        Me.LbDLiqui.Size = New System.Drawing.Size(72, 33)
        Me.LbDLiqui.TabIndex = 260
        Me.LbDLiqui.Text = "Data Liquidação"
        Me.LbDLiqui.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbTipo
        '
        Me.LbTipo.BackColor = System.Drawing.Color.Khaki
        Me.LbTipo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbTipo.Location = New System.Drawing.Point(12, 154)
        Me.LbTipo.Name = "LbTipo"
        Me.LbTipo.Size = New System.Drawing.Size(40, 33)
        Me.LbTipo.TabIndex = 259
        Me.LbTipo.Text = "Tipo"
        Me.LbTipo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbSaldo
        '
        Me.LbSaldo.BackColor = System.Drawing.Color.Khaki
        Me.LbSaldo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbSaldo.Location = New System.Drawing.Point(530, 154)
        Me.LbSaldo.Name = "LbSaldo"
        Me.LbSaldo.Size = New System.Drawing.Size(80, 33)
        Me.LbSaldo.TabIndex = 264
        Me.LbSaldo.Text = "Saldo"
        Me.LbSaldo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbCredit
        '
        Me.LbCredit.BackColor = System.Drawing.Color.Khaki
        Me.LbCredit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbCredit.Location = New System.Drawing.Point(450, 154)
        Me.LbCredit.Name = "LbCredit"
        Me.LbCredit.Size = New System.Drawing.Size(80, 33)
        Me.LbCredit.TabIndex = 263
        Me.LbCredit.Text = "Crédito"
        Me.LbCredit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbCorre
        '
        Me.LbCorre.BackColor = System.Drawing.Color.Khaki
        Me.LbCorre.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbCorre.Location = New System.Drawing.Point(610, 154)
        Me.LbCorre.Name = "LbCorre"
        Me.LbCorre.Size = New System.Drawing.Size(62, 33)
        Me.LbCorre.TabIndex = 265
        Me.LbCorre.Text = "Corretora"
        Me.LbCorre.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TBoxTDeb
        '
        Me.TBoxTDeb.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBoxTDeb.Location = New System.Drawing.Point(736, 216)
        Me.TBoxTDeb.Name = "TBoxTDeb"
        Me.TBoxTDeb.Size = New System.Drawing.Size(100, 22)
        Me.TBoxTDeb.TabIndex = 266
        Me.TBoxTDeb.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TBoxTCre
        '
        Me.TBoxTCre.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBoxTCre.Location = New System.Drawing.Point(872, 216)
        Me.TBoxTCre.Name = "TBoxTCre"
        Me.TBoxTCre.Size = New System.Drawing.Size(100, 22)
        Me.TBoxTCre.TabIndex = 267
        Me.TBoxTCre.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LbTotDeb
        '
        Me.LbTotDeb.AutoSize = True
        Me.LbTotDeb.Location = New System.Drawing.Point(738, 241)
        Me.LbTotDeb.Name = "LbTotDeb"
        Me.LbTotDeb.Size = New System.Drawing.Size(93, 13)
        Me.LbTotDeb.TabIndex = 268
        Me.LbTotDeb.Text = "Soma dos Débitos"
        '
        'LbTotCre
        '
        Me.LbTotCre.AutoSize = True
        Me.LbTotCre.Location = New System.Drawing.Point(874, 241)
        Me.LbTotCre.Name = "LbTotCre"
        Me.LbTotCre.Size = New System.Drawing.Size(95, 13)
        Me.LbTotCre.TabIndex = 269
        Me.LbTotCre.Text = "Soma dos Créditos"
        '
        'LbExplicOpcoes
        '
        Me.LbExplicOpcoes.Location = New System.Drawing.Point(700, 274)
        Me.LbExplicOpcoes.Name = "LbExplicOpcoes"
        Me.LbExplicOpcoes.Size = New System.Drawing.Size(300, 120)
        Me.LbExplicOpcoes.TabIndex = 270
        '
        'PLevar
        '
        Me.PLevar.BackColor = System.Drawing.Color.Yellow
        Me.PLevar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PLevar.Controls.Add(Me.btnLevar)
        Me.PLevar.Controls.Add(Me.R2Alugue)
        Me.PLevar.Controls.Add(Me.R2Juros)
        Me.PLevar.Controls.Add(Me.R2Divide)
        Me.PLevar.Controls.Add(Me.R2Outros)
        Me.PLevar.Controls.Add(Me.LbMarque)
        Me.PLevar.Controls.Add(Me.LbVocePo)
        Me.PLevar.Location = New System.Drawing.Point(700, 351)
        Me.PLevar.Name = "PLevar"
        Me.PLevar.Size = New System.Drawing.Size(298, 164)
        Me.PLevar.TabIndex = 271
        Me.PLevar.Visible = False
        '
        'btnLevar
        '
        Me.btnLevar.Location = New System.Drawing.Point(12, 124)
        Me.btnLevar.Name = "btnLevar"
        Me.btnLevar.Size = New System.Drawing.Size(104, 23)
        Me.btnLevar.TabIndex = 109
        Me.btnLevar.Text = "Levar ao Destino"
        Me.btnLevar.UseVisualStyleBackColor = True
        '
        'R2Alugue
        '
        Me.R2Alugue.AutoSize = True
        Me.R2Alugue.ForeColor = System.Drawing.Color.Blue
        Me.R2Alugue.Location = New System.Drawing.Point(134, 123)
        Me.R2Alugue.Name = "R2Alugue"
        Me.R2Alugue.Size = New System.Drawing.Size(119, 17)
        Me.R2Alugue.TabIndex = 108
        Me.R2Alugue.TabStop = True
        Me.R2Alugue.Text = "Alugueis Recebidos"
        Me.R2Alugue.UseVisualStyleBackColor = True
        '
        'R2Juros
        '
        Me.R2Juros.AutoSize = True
        Me.R2Juros.ForeColor = System.Drawing.Color.Blue
        Me.R2Juros.Location = New System.Drawing.Point(134, 104)
        Me.R2Juros.Name = "R2Juros"
        Me.R2Juros.Size = New System.Drawing.Size(104, 17)
        Me.R2Juros.TabIndex = 107
        Me.R2Juros.TabStop = True
        Me.R2Juros.Text = "Juros Recebidos"
        Me.R2Juros.UseVisualStyleBackColor = True
        '
        'R2Divide
        '
        Me.R2Divide.AutoSize = True
        Me.R2Divide.ForeColor = System.Drawing.Color.Blue
        Me.R2Divide.Location = New System.Drawing.Point(134, 85)
        Me.R2Divide.Name = "R2Divide"
        Me.R2Divide.Size = New System.Drawing.Size(132, 17)
        Me.R2Divide.TabIndex = 106
        Me.R2Divide.TabStop = True
        Me.R2Divide.Text = "Dividendos Recebidos"
        Me.R2Divide.UseVisualStyleBackColor = True
        '
        'R2Outros
        '
        Me.R2Outros.AutoSize = True
        Me.R2Outros.ForeColor = System.Drawing.Color.Blue
        Me.R2Outros.Location = New System.Drawing.Point(134, 66)
        Me.R2Outros.Name = "R2Outros"
        Me.R2Outros.Size = New System.Drawing.Size(143, 17)
        Me.R2Outros.TabIndex = 105
        Me.R2Outros.TabStop = True
        Me.R2Outros.Text = "Outros Custos/Despesas"
        Me.R2Outros.UseVisualStyleBackColor = True
        '
        'LbMarque
        '
        Me.LbMarque.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbMarque.ForeColor = System.Drawing.Color.Blue
        Me.LbMarque.Location = New System.Drawing.Point(23, 76)
        Me.LbMarque.Name = "LbMarque"
        Me.LbMarque.Size = New System.Drawing.Size(80, 45)
        Me.LbMarque.TabIndex = 1
        Me.LbMarque.Text = "Marque aqui tabela de DESTINO"
        '
        'LbVocePo
        '
        Me.LbVocePo.Location = New System.Drawing.Point(4, 10)
        Me.LbVocePo.Name = "LbVocePo"
        Me.LbVocePo.Size = New System.Drawing.Size(288, 39)
        Me.LbVocePo.TabIndex = 0
        Me.LbVocePo.Text = "Você poderá levar as linhas selecionadas desta tabela para outras tabelas. Para s" & _
            "elecionar linha, clique na linha ou arrate o mouse na vertical."
        '
        'btnApag2
        '
        Me.btnApag2.Location = New System.Drawing.Point(700, 401)
        Me.btnApag2.Name = "btnApag2"
        Me.btnApag2.Size = New System.Drawing.Size(100, 23)
        Me.btnApag2.TabIndex = 272
        Me.btnApag2.Text = "Apagar uma linha"
        Me.btnApag2.UseVisualStyleBackColor = True
        '
        'btPDF
        '
        Me.btPDF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btPDF.ForeColor = System.Drawing.Color.Red
        Me.btPDF.Location = New System.Drawing.Point(888, 430)
        Me.btPDF.Name = "btPDF"
        Me.btPDF.Size = New System.Drawing.Size(100, 23)
        Me.btPDF.TabIndex = 274
        Me.btPDF.Text = "Salvar em PDF"
        Me.btPDF.UseVisualStyleBackColor = True
        '
        'btnImprimir
        '
        Me.btnImprimir.Location = New System.Drawing.Point(888, 401)
        Me.btnImprimir.Name = "btnImprimir"
        Me.btnImprimir.Size = New System.Drawing.Size(100, 23)
        Me.btnImprimir.TabIndex = 273
        Me.btnImprimir.Text = "Imprimir"
        Me.btnImprimir.UseVisualStyleBackColor = True
        '
        'PrintDialog1
        '
        Me.PrintDialog1.Document = Me.pd0
        Me.PrintDialog1.UseEXDialog = True
        '
        'pd0
        '
        '
        'F3Extrato
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1020, 592)
        Me.Controls.Add(Me.PaLinhas)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.PLevar)
        Me.Controls.Add(Me.btnVerLinha)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.btnFechar)
        Me.Controls.Add(Me.DGV1)
        Me.Controls.Add(Me.LbCorre)
        Me.Controls.Add(Me.LbSaldo)
        Me.Controls.Add(Me.LbCredit)
        Me.Controls.Add(Me.LbDescri)
        Me.Controls.Add(Me.LbDebito)
        Me.Controls.Add(Me.LbDLiqui)
        Me.Controls.Add(Me.LbTipo)
        Me.Controls.Add(Me.LbTotCre)
        Me.Controls.Add(Me.LbTotDeb)
        Me.Controls.Add(Me.TBoxTCre)
        Me.Controls.Add(Me.TBoxTDeb)
        Me.Controls.Add(Me.LbOpcoes)
        Me.Controls.Add(Me.btnApagar)
        Me.Controls.Add(Me.TBoxOK)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.LbExplicOpcoes)
        Me.Controls.Add(Me.btnApag2)
        Me.Controls.Add(Me.btnImprimir)
        Me.Controls.Add(Me.btPDF)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "F3Extrato"
        Me.Text = "Filtrar os Dados dos Extratos das Corretoras"
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.DGV1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PaLinhas.ResumeLayout(False)
        Me.PaLinhas.PerformLayout()
        Me.PLevar.ResumeLayout(False)
        Me.PLevar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnFechar As System.Windows.Forms.Button
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents DGV As System.Windows.Forms.DataGridView
    Friend WithEvents btnClique As System.Windows.Forms.Button
    Friend WithEvents LbExemplo As System.Windows.Forms.Label
    Friend WithEvents btnProcurarArquivo As System.Windows.Forms.Button
    Friend WithEvents TBoxArquivo As System.Windows.Forms.TextBox
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents LbEndereco As System.Windows.Forms.Label
    Friend WithEvents btnFiltrarDados As System.Windows.Forms.Button
    Friend WithEvents lbExplicativo1 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents LbSeOPro As System.Windows.Forms.Label
    Friend WithEvents btnFechaP As System.Windows.Forms.Button
    Friend WithEvents lbTodos As System.Windows.Forms.Label
    Friend WithEvents lbComoFa As System.Windows.Forms.Label
    Friend WithEvents lbOQueE As System.Windows.Forms.Label
    Friend WithEvents lbOProgr As System.Windows.Forms.Label
    Friend WithEvents RDivideR As System.Windows.Forms.RadioButton
    Friend WithEvents ROutrosC As System.Windows.Forms.RadioButton
    Friend WithEvents DGV1 As System.Windows.Forms.DataGridView
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents RJurosR As System.Windows.Forms.RadioButton
    Friend WithEvents LbOpcoes As System.Windows.Forms.Label
    Friend WithEvents RAlugueR As System.Windows.Forms.RadioButton
    Friend WithEvents PaLinhas As System.Windows.Forms.Panel
    Friend WithEvents LbOConte As System.Windows.Forms.Label
    Friend WithEvents LbNumero As System.Windows.Forms.Label
    Friend WithEvents LBLinha As System.Windows.Forms.ListBox
    Friend WithEvents btnFecPa As System.Windows.Forms.Button
    Friend WithEvents btnVerLinha As System.Windows.Forms.Button
    Friend WithEvents btnApagar As System.Windows.Forms.Button
    Friend WithEvents RExtrato As System.Windows.Forms.RadioButton
    Friend WithEvents LbDescri As System.Windows.Forms.Label
    Friend WithEvents LbDebito As System.Windows.Forms.Label
    Friend WithEvents LbDLiqui As System.Windows.Forms.Label
    Friend WithEvents LbTipo As System.Windows.Forms.Label
    Friend WithEvents LbSaldo As System.Windows.Forms.Label
    Friend WithEvents LbCredit As System.Windows.Forms.Label
    Friend WithEvents LbCorre As System.Windows.Forms.Label
    Friend WithEvents TBoxTDeb As System.Windows.Forms.TextBox
    Friend WithEvents TBoxTCre As System.Windows.Forms.TextBox
    Friend WithEvents LbTotDeb As System.Windows.Forms.Label
    Friend WithEvents LbTotCre As System.Windows.Forms.Label
    Friend WithEvents LbExplicOpcoes As System.Windows.Forms.Label
    Friend WithEvents TBoxOK As System.Windows.Forms.TextBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents RPesquisa As System.Windows.Forms.RadioButton
    Friend WithEvents PLevar As System.Windows.Forms.Panel
    Friend WithEvents LbVocePo As System.Windows.Forms.Label
    Friend WithEvents LbMarque As System.Windows.Forms.Label
    Friend WithEvents R2Divide As System.Windows.Forms.RadioButton
    Friend WithEvents R2Outros As System.Windows.Forms.RadioButton
    Friend WithEvents R2Alugue As System.Windows.Forms.RadioButton
    Friend WithEvents R2Juros As System.Windows.Forms.RadioButton
    Friend WithEvents btnLevar As System.Windows.Forms.Button
    Friend WithEvents btnApag2 As System.Windows.Forms.Button
    Friend WithEvents btPDF As System.Windows.Forms.Button
    Friend WithEvents btnImprimir As System.Windows.Forms.Button
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents pd0 As System.Drawing.Printing.PrintDocument
    Friend WithEvents LbCont As System.Windows.Forms.Label
    Friend WithEvents btnLocal As System.Windows.Forms.Button
    Friend WithEvents TBPalavra As System.Windows.Forms.TextBox
    Friend WithEvents LbAviso As System.Windows.Forms.Label
    Friend WithEvents LbFiltrarDados As System.Windows.Forms.Label
End Class
