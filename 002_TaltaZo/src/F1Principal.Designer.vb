Partial Class F1Principal
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F1Principal))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArquivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator27 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator22 = New System.Windows.Forms.ToolStripSeparator()
        Me.UmResumoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BonusToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.NovoExerc_ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Abrir_ToolStripMenutem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Fechar_ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.PendênciasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SuaContaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.FazerBackupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SubstituirOArquivoDeDadosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.SairToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.InserirDadosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator23 = New System.Windows.Forms.ToolStripSeparator()
        Me.PosiçãoInicialToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrejuízoACompensarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NotaBovespaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NotaBMeFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InserirOutrasDespesasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PAGAMENTODoIRToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DividendosEJurosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RendimentoDeAluguelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PesquisarNosExtratosDasCorretorasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.GravarLEMBRETEToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.RelacaoDeTodasAsOperacoesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AdequarDadosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.AdequarOsNomesDosItensAtivosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AnalisarCadaItemAtivoSeparadamenteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlterarADataDeExercícioDeOpçãoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ApagarNotaDeCorretagemToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AssistenteDeAVistaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AssistenteDeFuturoToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabelasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator24 = New System.Windows.Forms.ToolStripSeparator()
        Me.DeResultadosDeCOMUNSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeResultadosDeDAYTRADEToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImpostoDeRendaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CarteiraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RelacaoDeRealizacoesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FundosDeInvestimentoImobiliarioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DividendosEJurosRecebidos = New System.Windows.Forms.ToolStripMenuItem()
        Me.RendimentoDeAluguel = New System.Windows.Forms.ToolStripMenuItem()
        Me.DesempenhoDosNegociosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.ImprimirApuraçãoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalvarRelatóriosEmArquivoPDFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EventosDoMercadoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator32 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator31 = New System.Windows.Forms.ToolStripSeparator()
        Me.SubscriçãoDeAçõesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BonificaçãoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DesdobramentosSplitsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GrupamentoDeAçõesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DividendosEJurosPagosAoInvestidorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AjudaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator26 = New System.Windows.Forms.ToolStripSeparator()
        Me.UmResumoDoProgramaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TermosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SobreComoPreencherDarfToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LEIAMEToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SobreTaltaZoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolNovo = New System.Windows.Forms.ToolStripButton()
        Me.ToolAbrir = New System.Windows.Forms.ToolStripButton()
        Me.ToolFechar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel6 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolPendencias = New System.Windows.Forms.ToolStripButton()
        Me.ToolSuaconta = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolPosIni = New System.Windows.Forms.ToolStripButton()
        Me.ToolPrejuizo = New System.Windows.Forms.ToolStripButton()
        Me.ToolBOVESPA = New System.Windows.Forms.ToolStripButton()
        Me.ToolBMF = New System.Windows.Forms.ToolStripButton()
        Me.ToolCustos = New System.Windows.Forms.ToolStripButton()
        Me.ToolIRrecolhi = New System.Windows.Forms.ToolStripButton()
        Me.ToolLembrete = New System.Windows.Forms.ToolStripButton()
        Me.ToolRelOper = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolAdequar = New System.Windows.Forms.ToolStripButton()
        Me.ToolAnalisar = New System.Windows.Forms.ToolStripButton()
        Me.ToolAlterarDt = New System.Windows.Forms.ToolStripButton()
        Me.ToolApagar = New System.Windows.Forms.ToolStripButton()
        Me.ToolAssistente = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolResultados = New System.Windows.Forms.ToolStripButton()
        Me.ToolImpostoRenda = New System.Windows.Forms.ToolStripButton()
        Me.ToolCarteira = New System.Windows.Forms.ToolStripButton()
        Me.ToolImprimir = New System.Windows.Forms.ToolStripButton()
        Me.ToolPDF = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel5 = New System.Windows.Forms.ToolStripLabel()
        Me.PanelTer = New System.Windows.Forms.Panel()
        Me.LbVersao = New System.Windows.Forms.Label()
        Me.LbChave = New System.Windows.Forms.Label()
        Me.TBoxMarque = New System.Windows.Forms.Label()
        Me.RBLiEAceito = New System.Windows.Forms.RadioButton()
        Me.RBNaoAceito = New System.Windows.Forms.RadioButton()
        Me.TBTermo = New System.Windows.Forms.TextBox()
        Me.pd1 = New System.Drawing.Printing.PrintDocument()
        Me.PanelIMP = New System.Windows.Forms.Panel()
        Me.btnSaPDF = New System.Windows.Forms.Button()
        Me.btnImpri = New System.Windows.Forms.Button()
        Me.RadioButton5 = New System.Windows.Forms.RadioButton()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.LbSeleci = New System.Windows.Forms.Label()
        Me.btnFechaP = New System.Windows.Forms.Button()
        Me.pd2 = New System.Drawing.Printing.PrintDocument()
        Me.pd3 = New System.Drawing.Printing.PrintDocument()
        Me.PanelPrimeiro = New System.Windows.Forms.Panel()
        Me.LbFalta = New System.Windows.Forms.Label()
        Me.LabelPri = New System.Windows.Forms.Label()
        Me.PrintDialog_Carteira = New System.Windows.Forms.PrintDialog()
        Me.DGVPrinc = New System.Windows.Forms.DataGridView()
        Me.lbVermelho = New System.Windows.Forms.Label()
        Me.PrintDialog_Resultados = New System.Windows.Forms.PrintDialog()
        Me.PrintDialog_FII = New System.Windows.Forms.PrintDialog()
        Me.Lb_Ex_Aberto = New System.Windows.Forms.Label()
        Me.pd1_pdf = New System.Drawing.Printing.PrintDocument()
        Me.pd2_pdf = New System.Drawing.Printing.PrintDocument()
        Me.pd3_pdf = New System.Drawing.Printing.PrintDocument()
        Me.LbAbraUm = New System.Windows.Forms.Label()
        Me.LbEstaDi = New System.Windows.Forms.Label()
        Me.LbRecome = New System.Windows.Forms.Label()
        Me.btnVeja = New System.Windows.Forms.Button()
        Me.PanelROT = New System.Windows.Forms.Panel()
        Me.btnSaiba = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnFecROT = New System.Windows.Forms.Button()
        Me.LbRoteiro = New System.Windows.Forms.Label()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.PanelTer.SuspendLayout()
        Me.PanelIMP.SuspendLayout()
        Me.PanelPrimeiro.SuspendLayout()
        CType(Me.DGVPrinc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelROT.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Enabled = False
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArquivoToolStripMenuItem, Me.InserirDadosToolStripMenuItem, Me.AdequarDadosToolStripMenuItem, Me.TabelasToolStripMenuItem, Me.EventosDoMercadoToolStripMenuItem, Me.AjudaToolStripMenuItem, Me.ToolStripMenuItem1})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(842, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ArquivoToolStripMenuItem
        '
        Me.ArquivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator27, Me.ToolStripSeparator22, Me.UmResumoToolStripMenuItem, Me.BonusToolStripMenuItem, Me.ToolStripSeparator12, Me.NovoExerc_ToolStripMenuItem, Me.Abrir_ToolStripMenutem2, Me.Fechar_ToolStripMenuItem, Me.ToolStripSeparator3, Me.ToolStripSeparator4, Me.PendênciasToolStripMenuItem, Me.SuaContaToolStripMenuItem, Me.ToolStripSeparator9, Me.FazerBackupToolStripMenuItem, Me.SubstituirOArquivoDeDadosToolStripMenuItem, Me.ToolStripSeparator15, Me.SairToolStripMenuItem, Me.ToolStripSeparator14})
        Me.ArquivoToolStripMenuItem.Name = "ArquivoToolStripMenuItem"
        Me.ArquivoToolStripMenuItem.Size = New System.Drawing.Size(71, 20)
        Me.ArquivoToolStripMenuItem.Text = "Exercício  "
        '
        'ToolStripSeparator27
        '
        Me.ToolStripSeparator27.Name = "ToolStripSeparator27"
        Me.ToolStripSeparator27.Size = New System.Drawing.Size(344, 6)
        '
        'ToolStripSeparator22
        '
        Me.ToolStripSeparator22.Name = "ToolStripSeparator22"
        Me.ToolStripSeparator22.Size = New System.Drawing.Size(344, 6)
        '
        'UmResumoToolStripMenuItem
        '
        Me.UmResumoToolStripMenuItem.Name = "UmResumoToolStripMenuItem"
        Me.UmResumoToolStripMenuItem.Size = New System.Drawing.Size(347, 22)
        Me.UmResumoToolStripMenuItem.Text = "Um resumo do programa"
        '
        'BonusToolStripMenuItem
        '
        Me.BonusToolStripMenuItem.Name = "BonusToolStripMenuItem"
        Me.BonusToolStripMenuItem.Size = New System.Drawing.Size(347, 22)
        Me.BonusToolStripMenuItem.Text = "Bônus para usuário iniciante"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(344, 6)
        '
        'NovoExerc_ToolStripMenuItem
        '
        Me.NovoExerc_ToolStripMenuItem.Image = My.Resources.Resources.NOTE11
        Me.NovoExerc_ToolStripMenuItem.Name = "NovoExerc_ToolStripMenuItem"
        Me.NovoExerc_ToolStripMenuItem.Size = New System.Drawing.Size(347, 22)
        Me.NovoExerc_ToolStripMenuItem.Text = "Novo"
        '
        'Abrir_ToolStripMenutem2
        '
        Me.Abrir_ToolStripMenutem2.Image = My.Resources.Resources.OPENFOLD
        Me.Abrir_ToolStripMenutem2.Name = "Abrir_ToolStripMenutem2"
        Me.Abrir_ToolStripMenutem2.Size = New System.Drawing.Size(347, 22)
        Me.Abrir_ToolStripMenutem2.Text = "Abrir"
        '
        'Fechar_ToolStripMenuItem
        '
        Me.Fechar_ToolStripMenuItem.Image = My.Resources.Resources.CLSDFOLD
        Me.Fechar_ToolStripMenuItem.Name = "Fechar_ToolStripMenuItem"
        Me.Fechar_ToolStripMenuItem.Size = New System.Drawing.Size(347, 22)
        Me.Fechar_ToolStripMenuItem.Text = "Fechar"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(344, 6)
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(344, 6)
        '
        'PendênciasToolStripMenuItem
        '
        Me.PendênciasToolStripMenuItem.Image = My.Resources.Resources.CHECKMRK
        Me.PendênciasToolStripMenuItem.Name = "PendênciasToolStripMenuItem"
        Me.PendênciasToolStripMenuItem.Size = New System.Drawing.Size(347, 22)
        Me.PendênciasToolStripMenuItem.Text = "Registros do Exercício - Pendências"
        '
        'SuaContaToolStripMenuItem
        '
        Me.SuaContaToolStripMenuItem.Image = My.Resources.Resources.CLIP071
        Me.SuaContaToolStripMenuItem.Name = "SuaContaToolStripMenuItem"
        Me.SuaContaToolStripMenuItem.Size = New System.Drawing.Size(347, 22)
        Me.SuaContaToolStripMenuItem.Text = "Usar créditos para convalidar registros de operações"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(344, 6)
        '
        'FazerBackupToolStripMenuItem
        '
        Me.FazerBackupToolStripMenuItem.Name = "FazerBackupToolStripMenuItem"
        Me.FazerBackupToolStripMenuItem.Size = New System.Drawing.Size(347, 22)
        Me.FazerBackupToolStripMenuItem.Text = "Atualizar o Backup do Exercício"
        '
        'SubstituirOArquivoDeDadosToolStripMenuItem
        '
        Me.SubstituirOArquivoDeDadosToolStripMenuItem.Name = "SubstituirOArquivoDeDadosToolStripMenuItem"
        Me.SubstituirOArquivoDeDadosToolStripMenuItem.Size = New System.Drawing.Size(347, 22)
        Me.SubstituirOArquivoDeDadosToolStripMenuItem.Text = "Substituir o arquivo de dados .xml pelo Backup"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(344, 6)
        '
        'SairToolStripMenuItem
        '
        Me.SairToolStripMenuItem.Name = "SairToolStripMenuItem"
        Me.SairToolStripMenuItem.Size = New System.Drawing.Size(347, 22)
        Me.SairToolStripMenuItem.Text = "Sair do programa"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(344, 6)
        '
        'InserirDadosToolStripMenuItem
        '
        Me.InserirDadosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator2, Me.ToolStripSeparator23, Me.PosiçãoInicialToolStripMenuItem, Me.PrejuízoACompensarToolStripMenuItem, Me.NotaBovespaToolStripMenuItem, Me.NotaBMeFToolStripMenuItem, Me.InserirOutrasDespesasToolStripMenuItem, Me.PAGAMENTODoIRToolStripMenuItem, Me.DividendosEJurosToolStripMenuItem, Me.RendimentoDeAluguelToolStripMenuItem, Me.PesquisarNosExtratosDasCorretorasToolStripMenuItem, Me.ToolStripSeparator13, Me.GravarLEMBRETEToolStripMenuItem, Me.ToolStripSeparator5, Me.RelacaoDeTodasAsOperacoesToolStripMenuItem})
        Me.InserirDadosToolStripMenuItem.Name = "InserirDadosToolStripMenuItem"
        Me.InserirDadosToolStripMenuItem.Size = New System.Drawing.Size(92, 20)
        Me.InserirDadosToolStripMenuItem.Text = "Inserir dados  "
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(373, 6)
        '
        'ToolStripSeparator23
        '
        Me.ToolStripSeparator23.Name = "ToolStripSeparator23"
        Me.ToolStripSeparator23.Size = New System.Drawing.Size(373, 6)
        '
        'PosiçãoInicialToolStripMenuItem
        '
        Me.PosiçãoInicialToolStripMenuItem.Image = My.Resources.Resources.PosIni
        Me.PosiçãoInicialToolStripMenuItem.Name = "PosiçãoInicialToolStripMenuItem"
        Me.PosiçãoInicialToolStripMenuItem.Size = New System.Drawing.Size(376, 22)
        Me.PosiçãoInicialToolStripMenuItem.Text = "Posição Inicial da Carteira - existente no início do ano"
        '
        'PrejuízoACompensarToolStripMenuItem
        '
        Me.PrejuízoACompensarToolStripMenuItem.Image = My.Resources.Resources.Prejuizo
        Me.PrejuízoACompensarToolStripMenuItem.Name = "PrejuízoACompensarToolStripMenuItem"
        Me.PrejuízoACompensarToolStripMenuItem.Size = New System.Drawing.Size(376, 22)
        Me.PrejuízoACompensarToolStripMenuItem.Text = "Prejuízos do ano anterior a compensar neste Exercício"
        '
        'NotaBovespaToolStripMenuItem
        '
        Me.NotaBovespaToolStripMenuItem.Image = My.Resources.Resources.PEN04
        Me.NotaBovespaToolStripMenuItem.Name = "NotaBovespaToolStripMenuItem"
        Me.NotaBovespaToolStripMenuItem.Size = New System.Drawing.Size(376, 22)
        Me.NotaBovespaToolStripMenuItem.Text = "Formulário BOVESPA - dados da nota de corretagem"
        '
        'NotaBMeFToolStripMenuItem
        '
        Me.NotaBMeFToolStripMenuItem.Image = My.Resources.Resources.PEN05
        Me.NotaBMeFToolStripMenuItem.Name = "NotaBMeFToolStripMenuItem"
        Me.NotaBMeFToolStripMenuItem.Size = New System.Drawing.Size(376, 22)
        Me.NotaBMeFToolStripMenuItem.Text = "Formulário BM e FUTURO - dados da nota de corretagem"
        '
        'InserirOutrasDespesasToolStripMenuItem
        '
        Me.InserirOutrasDespesasToolStripMenuItem.Image = My.Resources.Resources.Custo
        Me.InserirOutrasDespesasToolStripMenuItem.Name = "InserirOutrasDespesasToolStripMenuItem"
        Me.InserirOutrasDespesasToolStripMenuItem.Size = New System.Drawing.Size(376, 22)
        Me.InserirOutrasDespesasToolStripMenuItem.Text = "Custos e Despesas - decorrentes de operações na bolsa"
        '
        'PAGAMENTODoIRToolStripMenuItem
        '
        Me.PAGAMENTODoIRToolStripMenuItem.Image = My.Resources.Resources.Imposto
        Me.PAGAMENTODoIRToolStripMenuItem.Name = "PAGAMENTODoIRToolStripMenuItem"
        Me.PAGAMENTODoIRToolStripMenuItem.Size = New System.Drawing.Size(376, 22)
        Me.PAGAMENTODoIRToolStripMenuItem.Text = "Imposto Recolhido - relativo às operações em bolsa"
        '
        'DividendosEJurosToolStripMenuItem
        '
        Me.DividendosEJurosToolStripMenuItem.Name = "DividendosEJurosToolStripMenuItem"
        Me.DividendosEJurosToolStripMenuItem.Size = New System.Drawing.Size(376, 22)
        Me.DividendosEJurosToolStripMenuItem.Text = "Dividendos e Juros recebidos"
        '
        'RendimentoDeAluguelToolStripMenuItem
        '
        Me.RendimentoDeAluguelToolStripMenuItem.Name = "RendimentoDeAluguelToolStripMenuItem"
        Me.RendimentoDeAluguelToolStripMenuItem.Size = New System.Drawing.Size(376, 22)
        Me.RendimentoDeAluguelToolStripMenuItem.Text = "Rendimento de Aluguel de Ações recebidos"
        '
        'PesquisarNosExtratosDasCorretorasToolStripMenuItem
        '
        Me.PesquisarNosExtratosDasCorretorasToolStripMenuItem.Name = "PesquisarNosExtratosDasCorretorasToolStripMenuItem"
        Me.PesquisarNosExtratosDasCorretorasToolStripMenuItem.Size = New System.Drawing.Size(376, 22)
        Me.PesquisarNosExtratosDasCorretorasToolStripMenuItem.Text = "Pesquisar nos extratos das corretoras"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(373, 6)
        '
        'GravarLEMBRETEToolStripMenuItem
        '
        Me.GravarLEMBRETEToolStripMenuItem.Image = My.Resources.Resources.CRDFLE13
        Me.GravarLEMBRETEToolStripMenuItem.Name = "GravarLEMBRETEToolStripMenuItem"
        Me.GravarLEMBRETEToolStripMenuItem.Size = New System.Drawing.Size(376, 22)
        Me.GravarLEMBRETEToolStripMenuItem.Text = "Gravar lembretes"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(373, 6)
        '
        'RelacaoDeTodasAsOperacoesToolStripMenuItem
        '
        Me.RelacaoDeTodasAsOperacoesToolStripMenuItem.Image = My.Resources.Resources.NOTE081
        Me.RelacaoDeTodasAsOperacoesToolStripMenuItem.Name = "RelacaoDeTodasAsOperacoesToolStripMenuItem"
        Me.RelacaoDeTodasAsOperacoesToolStripMenuItem.Size = New System.Drawing.Size(376, 22)
        Me.RelacaoDeTodasAsOperacoesToolStripMenuItem.Text = "Relação das operações"
        '
        'AdequarDadosToolStripMenuItem
        '
        Me.AdequarDadosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator7, Me.ToolStripSeparator8, Me.AdequarOsNomesDosItensAtivosToolStripMenuItem, Me.AnalisarCadaItemAtivoSeparadamenteToolStripMenuItem, Me.AlterarADataDeExercícioDeOpçãoToolStripMenuItem, Me.ApagarNotaDeCorretagemToolStripMenuItem, Me.AssistenteDeAVistaToolStripMenuItem, Me.AssistenteDeFuturoToolStripMenuItem1})
        Me.AdequarDadosToolStripMenuItem.Name = "AdequarDadosToolStripMenuItem"
        Me.AdequarDadosToolStripMenuItem.Size = New System.Drawing.Size(105, 20)
        Me.AdequarDadosToolStripMenuItem.Text = "Adequar dados  "
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(277, 6)
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(277, 6)
        '
        'AdequarOsNomesDosItensAtivosToolStripMenuItem
        '
        Me.AdequarOsNomesDosItensAtivosToolStripMenuItem.Image = My.Resources.Resources.WRENCH
        Me.AdequarOsNomesDosItensAtivosToolStripMenuItem.Name = "AdequarOsNomesDosItensAtivosToolStripMenuItem"
        Me.AdequarOsNomesDosItensAtivosToolStripMenuItem.Size = New System.Drawing.Size(280, 22)
        Me.AdequarOsNomesDosItensAtivosToolStripMenuItem.Text = "Adequar os Nomes dos Itens/Ativos"
        '
        'AnalisarCadaItemAtivoSeparadamenteToolStripMenuItem
        '
        Me.AnalisarCadaItemAtivoSeparadamenteToolStripMenuItem.Image = My.Resources.Resources.LETRAA
        Me.AnalisarCadaItemAtivoSeparadamenteToolStripMenuItem.Name = "AnalisarCadaItemAtivoSeparadamenteToolStripMenuItem"
        Me.AnalisarCadaItemAtivoSeparadamenteToolStripMenuItem.Size = New System.Drawing.Size(280, 22)
        Me.AnalisarCadaItemAtivoSeparadamenteToolStripMenuItem.Text = "Analisar por Item/Ativo"
        '
        'AlterarADataDeExercícioDeOpçãoToolStripMenuItem
        '
        Me.AlterarADataDeExercícioDeOpçãoToolStripMenuItem.Image = My.Resources.Resources.calend
        Me.AlterarADataDeExercícioDeOpçãoToolStripMenuItem.Name = "AlterarADataDeExercícioDeOpçãoToolStripMenuItem"
        Me.AlterarADataDeExercícioDeOpçãoToolStripMenuItem.Size = New System.Drawing.Size(280, 22)
        Me.AlterarADataDeExercícioDeOpçãoToolStripMenuItem.Text = "Alterar a Data de Vencimento de opção"
        '
        'ApagarNotaDeCorretagemToolStripMenuItem
        '
        Me.ApagarNotaDeCorretagemToolStripMenuItem.Image = My.Resources.Resources.ERASE01
        Me.ApagarNotaDeCorretagemToolStripMenuItem.Name = "ApagarNotaDeCorretagemToolStripMenuItem"
        Me.ApagarNotaDeCorretagemToolStripMenuItem.Size = New System.Drawing.Size(280, 22)
        Me.ApagarNotaDeCorretagemToolStripMenuItem.Text = "Apagar nota de corretagem"
        '
        'AssistenteDeAVistaToolStripMenuItem
        '
        Me.AssistenteDeAVistaToolStripMenuItem.Image = My.Resources.Resources.POINT06
        Me.AssistenteDeAVistaToolStripMenuItem.Name = "AssistenteDeAVistaToolStripMenuItem"
        Me.AssistenteDeAVistaToolStripMenuItem.Size = New System.Drawing.Size(280, 22)
        Me.AssistenteDeAVistaToolStripMenuItem.Text = "Assistente de:  À Vista, Opção e Termo"
        '
        'AssistenteDeFuturoToolStripMenuItem1
        '
        Me.AssistenteDeFuturoToolStripMenuItem1.Image = My.Resources.Resources.POINT06
        Me.AssistenteDeFuturoToolStripMenuItem1.Name = "AssistenteDeFuturoToolStripMenuItem1"
        Me.AssistenteDeFuturoToolStripMenuItem1.Size = New System.Drawing.Size(280, 22)
        Me.AssistenteDeFuturoToolStripMenuItem1.Text = "Assistente de Futuro"
        '
        'TabelasToolStripMenuItem
        '
        Me.TabelasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator1, Me.ToolStripSeparator24, Me.DeResultadosDeCOMUNSToolStripMenuItem, Me.DeResultadosDeDAYTRADEToolStripMenuItem, Me.ImpostoDeRendaToolStripMenuItem, Me.CarteiraToolStripMenuItem, Me.RelacaoDeRealizacoesToolStripMenuItem, Me.FundosDeInvestimentoImobiliarioToolStripMenuItem, Me.DividendosEJurosRecebidos, Me.RendimentoDeAluguel, Me.DesempenhoDosNegociosToolStripMenuItem, Me.ToolStripSeparator10, Me.ImprimirApuraçãoToolStripMenuItem, Me.SalvarRelatóriosEmArquivoPDFToolStripMenuItem})
        Me.TabelasToolStripMenuItem.Name = "TabelasToolStripMenuItem"
        Me.TabelasToolStripMenuItem.Size = New System.Drawing.Size(76, 20)
        Me.TabelasToolStripMenuItem.Text = "Apuração  "
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(457, 6)
        '
        'ToolStripSeparator24
        '
        Me.ToolStripSeparator24.Name = "ToolStripSeparator24"
        Me.ToolStripSeparator24.Size = New System.Drawing.Size(457, 6)
        '
        'DeResultadosDeCOMUNSToolStripMenuItem
        '
        Me.DeResultadosDeCOMUNSToolStripMenuItem.Image = My.Resources.Resources.CRDFLE08
        Me.DeResultadosDeCOMUNSToolStripMenuItem.Name = "DeResultadosDeCOMUNSToolStripMenuItem"
        Me.DeResultadosDeCOMUNSToolStripMenuItem.Size = New System.Drawing.Size(460, 22)
        Me.DeResultadosDeCOMUNSToolStripMenuItem.Text = "de Resultados com operações COMUNS - L/P mês a mês"
        '
        'DeResultadosDeDAYTRADEToolStripMenuItem
        '
        Me.DeResultadosDeDAYTRADEToolStripMenuItem.Name = "DeResultadosDeDAYTRADEToolStripMenuItem"
        Me.DeResultadosDeDAYTRADEToolStripMenuItem.Size = New System.Drawing.Size(460, 22)
        Me.DeResultadosDeDAYTRADEToolStripMenuItem.Text = "de Resultados com operações DAY-TRADE - L/P mês a mês"
        '
        'ImpostoDeRendaToolStripMenuItem
        '
        Me.ImpostoDeRendaToolStripMenuItem.Image = My.Resources.Resources.IR
        Me.ImpostoDeRendaToolStripMenuItem.Name = "ImpostoDeRendaToolStripMenuItem"
        Me.ImpostoDeRendaToolStripMenuItem.Size = New System.Drawing.Size(460, 22)
        Me.ImpostoDeRendaToolStripMenuItem.Text = "do Imposto de Renda - mês a mês"
        '
        'CarteiraToolStripMenuItem
        '
        Me.CarteiraToolStripMenuItem.Image = My.Resources.Resources.NOTE04
        Me.CarteiraToolStripMenuItem.Name = "CarteiraToolStripMenuItem"
        Me.CarteiraToolStripMenuItem.Size = New System.Drawing.Size(460, 22)
        Me.CarteiraToolStripMenuItem.Text = "da Carteira - a posição de Itens/Ativos mês a mês"
        '
        'RelacaoDeRealizacoesToolStripMenuItem
        '
        Me.RelacaoDeRealizacoesToolStripMenuItem.Name = "RelacaoDeRealizacoesToolStripMenuItem"
        Me.RelacaoDeRealizacoesToolStripMenuItem.Size = New System.Drawing.Size(460, 22)
        Me.RelacaoDeRealizacoesToolStripMenuItem.Text = "Relação das Realizações"
        '
        'FundosDeInvestimentoImobiliarioToolStripMenuItem
        '
        Me.FundosDeInvestimentoImobiliarioToolStripMenuItem.Name = "FundosDeInvestimentoImobiliarioToolStripMenuItem"
        Me.FundosDeInvestimentoImobiliarioToolStripMenuItem.Size = New System.Drawing.Size(460, 22)
        Me.FundosDeInvestimentoImobiliarioToolStripMenuItem.Text = "de Resultados com operações de FII - Fundos de Investimento Imobiliario"
        '
        'DividendosEJurosRecebidos
        '
        Me.DividendosEJurosRecebidos.Name = "DividendosEJurosRecebidos"
        Me.DividendosEJurosRecebidos.Size = New System.Drawing.Size(460, 22)
        Me.DividendosEJurosRecebidos.Text = "Dividendos e Juros recebidos"
        '
        'RendimentoDeAluguel
        '
        Me.RendimentoDeAluguel.Name = "RendimentoDeAluguel"
        Me.RendimentoDeAluguel.Size = New System.Drawing.Size(460, 22)
        Me.RendimentoDeAluguel.Text = "Rendimento de Aluguel de Acoes recebidos"
        '
        'DesempenhoDosNegociosToolStripMenuItem
        '
        Me.DesempenhoDosNegociosToolStripMenuItem.Name = "DesempenhoDosNegociosToolStripMenuItem"
        Me.DesempenhoDosNegociosToolStripMenuItem.Size = New System.Drawing.Size(460, 22)
        Me.DesempenhoDosNegociosToolStripMenuItem.Text = "Desempenho dos negócios"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(457, 6)
        '
        'ImprimirApuraçãoToolStripMenuItem
        '
        Me.ImprimirApuraçãoToolStripMenuItem.Image = My.Resources.Resources.printer7
        Me.ImprimirApuraçãoToolStripMenuItem.Name = "ImprimirApuraçãoToolStripMenuItem"
        Me.ImprimirApuraçãoToolStripMenuItem.Size = New System.Drawing.Size(460, 22)
        Me.ImprimirApuraçãoToolStripMenuItem.Text = "Imprimir relatórios"
        '
        'SalvarRelatóriosEmArquivoPDFToolStripMenuItem
        '
        Me.SalvarRelatóriosEmArquivoPDFToolStripMenuItem.Image = My.Resources.Resources.PDF10
        Me.SalvarRelatóriosEmArquivoPDFToolStripMenuItem.Name = "SalvarRelatóriosEmArquivoPDFToolStripMenuItem"
        Me.SalvarRelatóriosEmArquivoPDFToolStripMenuItem.Size = New System.Drawing.Size(460, 22)
        Me.SalvarRelatóriosEmArquivoPDFToolStripMenuItem.Text = "Salvar relatórios em arquivo PDF"
        '
        'EventosDoMercadoToolStripMenuItem
        '
        Me.EventosDoMercadoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator32, Me.ToolStripSeparator31, Me.SubscriçãoDeAçõesToolStripMenuItem, Me.BonificaçãoToolStripMenuItem, Me.DesdobramentosSplitsToolStripMenuItem, Me.GrupamentoDeAçõesToolStripMenuItem, Me.DividendosEJurosPagosAoInvestidorToolStripMenuItem})
        Me.EventosDoMercadoToolStripMenuItem.Name = "EventosDoMercadoToolStripMenuItem"
        Me.EventosDoMercadoToolStripMenuItem.Size = New System.Drawing.Size(133, 20)
        Me.EventosDoMercadoToolStripMenuItem.Text = "Eventos do mercado  "
        '
        'ToolStripSeparator32
        '
        Me.ToolStripSeparator32.Name = "ToolStripSeparator32"
        Me.ToolStripSeparator32.Size = New System.Drawing.Size(275, 6)
        '
        'ToolStripSeparator31
        '
        Me.ToolStripSeparator31.Name = "ToolStripSeparator31"
        Me.ToolStripSeparator31.Size = New System.Drawing.Size(275, 6)
        '
        'SubscriçãoDeAçõesToolStripMenuItem
        '
        Me.SubscriçãoDeAçõesToolStripMenuItem.Name = "SubscriçãoDeAçõesToolStripMenuItem"
        Me.SubscriçãoDeAçõesToolStripMenuItem.Size = New System.Drawing.Size(278, 22)
        Me.SubscriçãoDeAçõesToolStripMenuItem.Text = "Subscrição de ações"
        '
        'BonificaçãoToolStripMenuItem
        '
        Me.BonificaçãoToolStripMenuItem.Name = "BonificaçãoToolStripMenuItem"
        Me.BonificaçãoToolStripMenuItem.Size = New System.Drawing.Size(278, 22)
        Me.BonificaçãoToolStripMenuItem.Text = "Bonificação de ações"
        '
        'DesdobramentosSplitsToolStripMenuItem
        '
        Me.DesdobramentosSplitsToolStripMenuItem.Name = "DesdobramentosSplitsToolStripMenuItem"
        Me.DesdobramentosSplitsToolStripMenuItem.Size = New System.Drawing.Size(278, 22)
        Me.DesdobramentosSplitsToolStripMenuItem.Text = "Desdobramento de ações"
        '
        'GrupamentoDeAçõesToolStripMenuItem
        '
        Me.GrupamentoDeAçõesToolStripMenuItem.Name = "GrupamentoDeAçõesToolStripMenuItem"
        Me.GrupamentoDeAçõesToolStripMenuItem.Size = New System.Drawing.Size(278, 22)
        Me.GrupamentoDeAçõesToolStripMenuItem.Text = "Grupamento de ações"
        '
        'DividendosEJurosPagosAoInvestidorToolStripMenuItem
        '
        Me.DividendosEJurosPagosAoInvestidorToolStripMenuItem.Name = "DividendosEJurosPagosAoInvestidorToolStripMenuItem"
        Me.DividendosEJurosPagosAoInvestidorToolStripMenuItem.Size = New System.Drawing.Size(278, 22)
        Me.DividendosEJurosPagosAoInvestidorToolStripMenuItem.Text = "Dividendos e Juros pagos ao investidor"
        '
        'AjudaToolStripMenuItem
        '
        Me.AjudaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator11, Me.ToolStripSeparator26, Me.UmResumoDoProgramaToolStripMenuItem, Me.TermosToolStripMenuItem, Me.SobreComoPreencherDarfToolStripMenuItem, Me.LEIAMEToolStripMenuItem, Me.SobreTaltaZoToolStripMenuItem})
        Me.AjudaToolStripMenuItem.Name = "AjudaToolStripMenuItem"
        Me.AjudaToolStripMenuItem.Size = New System.Drawing.Size(123, 20)
        Me.AjudaToolStripMenuItem.Text = "Outras informações"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(305, 6)
        '
        'ToolStripSeparator26
        '
        Me.ToolStripSeparator26.Name = "ToolStripSeparator26"
        Me.ToolStripSeparator26.Size = New System.Drawing.Size(305, 6)
        '
        'UmResumoDoProgramaToolStripMenuItem
        '
        Me.UmResumoDoProgramaToolStripMenuItem.Name = "UmResumoDoProgramaToolStripMenuItem"
        Me.UmResumoDoProgramaToolStripMenuItem.Size = New System.Drawing.Size(308, 22)
        Me.UmResumoDoProgramaToolStripMenuItem.Text = "Um resumo do programa"
        '
        'TermosToolStripMenuItem
        '
        Me.TermosToolStripMenuItem.Name = "TermosToolStripMenuItem"
        Me.TermosToolStripMenuItem.Size = New System.Drawing.Size(308, 22)
        Me.TermosToolStripMenuItem.Text = "Termos e condições para o uso de TaltaZo"
        '
        'SobreComoPreencherDarfToolStripMenuItem
        '
        Me.SobreComoPreencherDarfToolStripMenuItem.Name = "SobreComoPreencherDarfToolStripMenuItem"
        Me.SobreComoPreencherDarfToolStripMenuItem.Size = New System.Drawing.Size(308, 22)
        Me.SobreComoPreencherDarfToolStripMenuItem.Text = "Sobre como preencher  DARF"
        '
        'LEIAMEToolStripMenuItem
        '
        Me.LEIAMEToolStripMenuItem.Name = "LEIAMEToolStripMenuItem"
        Me.LEIAMEToolStripMenuItem.Size = New System.Drawing.Size(308, 22)
        Me.LEIAMEToolStripMenuItem.Text = "O arquivo LEIA_ME"
        '
        'SobreTaltaZoToolStripMenuItem
        '
        Me.SobreTaltaZoToolStripMenuItem.Name = "SobreTaltaZoToolStripMenuItem"
        Me.SobreTaltaZoToolStripMenuItem.Size = New System.Drawing.Size(308, 22)
        Me.SobreTaltaZoToolStripMenuItem.Text = "A versão de TaltaZo"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(12, 20)
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.PaleGreen
        Me.ToolStrip1.Enabled = False
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolNovo, Me.ToolAbrir, Me.ToolFechar, Me.ToolStripLabel6, Me.ToolPendencias, Me.ToolSuaconta, Me.ToolStripLabel1, Me.ToolPosIni, Me.ToolPrejuizo, Me.ToolBOVESPA, Me.ToolBMF, Me.ToolCustos, Me.ToolIRrecolhi, Me.ToolLembrete, Me.ToolRelOper, Me.ToolStripLabel2, Me.ToolAdequar, Me.ToolAnalisar, Me.ToolAlterarDt, Me.ToolApagar, Me.ToolAssistente, Me.ToolStripLabel3, Me.ToolResultados, Me.ToolImpostoRenda, Me.ToolCarteira, Me.ToolImprimir, Me.ToolPDF, Me.ToolStripLabel4, Me.ToolStripLabel5})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(842, 25)
        Me.ToolStrip1.TabIndex = 128
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolNovo
        '
        Me.ToolNovo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolNovo.Image = CType(resources.GetObject("ToolNovo.Image"), System.Drawing.Image)
        Me.ToolNovo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolNovo.Name = "ToolNovo"
        Me.ToolNovo.Size = New System.Drawing.Size(23, 22)
        Me.ToolNovo.Text = "Novo Execício"
        '
        'ToolAbrir
        '
        Me.ToolAbrir.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolAbrir.Image = CType(resources.GetObject("ToolAbrir.Image"), System.Drawing.Image)
        Me.ToolAbrir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolAbrir.Name = "ToolAbrir"
        Me.ToolAbrir.Size = New System.Drawing.Size(23, 22)
        Me.ToolAbrir.Text = "Abrir Execício"
        '
        'ToolFechar
        '
        Me.ToolFechar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolFechar.Image = CType(resources.GetObject("ToolFechar.Image"), System.Drawing.Image)
        Me.ToolFechar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolFechar.Name = "ToolFechar"
        Me.ToolFechar.Size = New System.Drawing.Size(23, 22)
        Me.ToolFechar.Text = "Fechar Execício"
        '
        'ToolStripLabel6
        '
        Me.ToolStripLabel6.Name = "ToolStripLabel6"
        Me.ToolStripLabel6.Size = New System.Drawing.Size(10, 22)
        Me.ToolStripLabel6.Text = " "
        '
        'ToolPendencias
        '
        Me.ToolPendencias.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolPendencias.Image = My.Resources.Resources.CHECKMRK
        Me.ToolPendencias.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolPendencias.Name = "ToolPendencias"
        Me.ToolPendencias.Size = New System.Drawing.Size(23, 22)
        Me.ToolPendencias.Text = "Registros do Exercício - Pendências"
        '
        'ToolSuaconta
        '
        Me.ToolSuaconta.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolSuaconta.Image = CType(resources.GetObject("ToolSuaconta.Image"), System.Drawing.Image)
        Me.ToolSuaconta.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolSuaconta.Name = "ToolSuaconta"
        Me.ToolSuaconta.Size = New System.Drawing.Size(23, 22)
        Me.ToolSuaconta.Text = "Usar créditos / Convalidar registros"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(22, 22)
        Me.ToolStripLabel1.Text = "     "
        '
        'ToolPosIni
        '
        Me.ToolPosIni.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolPosIni.Image = CType(resources.GetObject("ToolPosIni.Image"), System.Drawing.Image)
        Me.ToolPosIni.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolPosIni.Name = "ToolPosIni"
        Me.ToolPosIni.Size = New System.Drawing.Size(23, 22)
        Me.ToolPosIni.Text = "Posição Inicial da Carteira"
        '
        'ToolPrejuizo
        '
        Me.ToolPrejuizo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolPrejuizo.Image = CType(resources.GetObject("ToolPrejuizo.Image"), System.Drawing.Image)
        Me.ToolPrejuizo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolPrejuizo.Name = "ToolPrejuizo"
        Me.ToolPrejuizo.Size = New System.Drawing.Size(23, 22)
        Me.ToolPrejuizo.Text = "Prejuízos do ano anterior a compensar"
        '
        'ToolBOVESPA
        '
        Me.ToolBOVESPA.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolBOVESPA.Image = CType(resources.GetObject("ToolBOVESPA.Image"), System.Drawing.Image)
        Me.ToolBOVESPA.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolBOVESPA.Name = "ToolBOVESPA"
        Me.ToolBOVESPA.Size = New System.Drawing.Size(23, 22)
        Me.ToolBOVESPA.Text = "Formulário BOVESPA"
        '
        'ToolBMF
        '
        Me.ToolBMF.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolBMF.Image = CType(resources.GetObject("ToolBMF.Image"), System.Drawing.Image)
        Me.ToolBMF.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolBMF.Name = "ToolBMF"
        Me.ToolBMF.Size = New System.Drawing.Size(23, 22)
        Me.ToolBMF.Text = "Formulário BM e FUTURO"
        '
        'ToolCustos
        '
        Me.ToolCustos.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolCustos.Image = CType(resources.GetObject("ToolCustos.Image"), System.Drawing.Image)
        Me.ToolCustos.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolCustos.Name = "ToolCustos"
        Me.ToolCustos.Size = New System.Drawing.Size(23, 22)
        Me.ToolCustos.Text = "Custos e Despesas"
        '
        'ToolIRrecolhi
        '
        Me.ToolIRrecolhi.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolIRrecolhi.Image = CType(resources.GetObject("ToolIRrecolhi.Image"), System.Drawing.Image)
        Me.ToolIRrecolhi.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolIRrecolhi.Name = "ToolIRrecolhi"
        Me.ToolIRrecolhi.Size = New System.Drawing.Size(23, 22)
        Me.ToolIRrecolhi.Text = "Imposto recolhido - relativo às operações em bolsa"
        '
        'ToolLembrete
        '
        Me.ToolLembrete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolLembrete.Image = CType(resources.GetObject("ToolLembrete.Image"), System.Drawing.Image)
        Me.ToolLembrete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolLembrete.Name = "ToolLembrete"
        Me.ToolLembrete.Size = New System.Drawing.Size(23, 22)
        Me.ToolLembrete.Text = "Gravar lembretes"
        '
        'ToolRelOper
        '
        Me.ToolRelOper.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolRelOper.Image = CType(resources.GetObject("ToolRelOper.Image"), System.Drawing.Image)
        Me.ToolRelOper.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolRelOper.Name = "ToolRelOper"
        Me.ToolRelOper.Size = New System.Drawing.Size(23, 22)
        Me.ToolRelOper.Text = "Relação das operações"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(22, 22)
        Me.ToolStripLabel2.Text = "     "
        '
        'ToolAdequar
        '
        Me.ToolAdequar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolAdequar.Image = CType(resources.GetObject("ToolAdequar.Image"), System.Drawing.Image)
        Me.ToolAdequar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolAdequar.Name = "ToolAdequar"
        Me.ToolAdequar.Size = New System.Drawing.Size(23, 22)
        Me.ToolAdequar.Text = "Adequar os nomes dos Itens/Ativos"
        '
        'ToolAnalisar
        '
        Me.ToolAnalisar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolAnalisar.Image = My.Resources.Resources.LETRAA
        Me.ToolAnalisar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolAnalisar.Name = "ToolAnalisar"
        Me.ToolAnalisar.Size = New System.Drawing.Size(23, 22)
        Me.ToolAnalisar.Text = "Analisar por Item/Ativo"
        '
        'ToolAlterarDt
        '
        Me.ToolAlterarDt.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolAlterarDt.Image = My.Resources.Resources.calend
        Me.ToolAlterarDt.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolAlterarDt.Name = "ToolAlterarDt"
        Me.ToolAlterarDt.Size = New System.Drawing.Size(23, 22)
        Me.ToolAlterarDt.Text = "Alterar a Data de Vencimento de opção"
        '
        'ToolApagar
        '
        Me.ToolApagar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolApagar.Image = My.Resources.Resources.ERASE01
        Me.ToolApagar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolApagar.Name = "ToolApagar"
        Me.ToolApagar.Size = New System.Drawing.Size(23, 22)
        Me.ToolApagar.Text = "Apagar nota de corretagem"
        '
        'ToolAssistente
        '
        Me.ToolAssistente.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolAssistente.Image = My.Resources.Resources.POINT06
        Me.ToolAssistente.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolAssistente.Name = "ToolAssistente"
        Me.ToolAssistente.Size = New System.Drawing.Size(23, 22)
        Me.ToolAssistente.Text = "Ir para Assistente"
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(22, 22)
        Me.ToolStripLabel3.Text = "     "
        '
        'ToolResultados
        '
        Me.ToolResultados.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolResultados.Image = CType(resources.GetObject("ToolResultados.Image"), System.Drawing.Image)
        Me.ToolResultados.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolResultados.Name = "ToolResultados"
        Me.ToolResultados.Size = New System.Drawing.Size(23, 22)
        Me.ToolResultados.Text = "Apuração de Resultados"
        '
        'ToolImpostoRenda
        '
        Me.ToolImpostoRenda.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolImpostoRenda.Image = My.Resources.Resources.IR
        Me.ToolImpostoRenda.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolImpostoRenda.Name = "ToolImpostoRenda"
        Me.ToolImpostoRenda.Size = New System.Drawing.Size(23, 22)
        Me.ToolImpostoRenda.Text = "Apuração do Imposto de Renda"
        '
        'ToolCarteira
        '
        Me.ToolCarteira.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolCarteira.Image = My.Resources.Resources.NOTE04
        Me.ToolCarteira.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolCarteira.Name = "ToolCarteira"
        Me.ToolCarteira.Size = New System.Drawing.Size(23, 22)
        Me.ToolCarteira.Text = "Apuração da Carteira"
        '
        'ToolImprimir
        '
        Me.ToolImprimir.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolImprimir.Image = CType(resources.GetObject("ToolImprimir.Image"), System.Drawing.Image)
        Me.ToolImprimir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolImprimir.Name = "ToolImprimir"
        Me.ToolImprimir.Size = New System.Drawing.Size(23, 22)
        Me.ToolImprimir.Text = "Imprimir relatórios"
        '
        'ToolPDF
        '
        Me.ToolPDF.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolPDF.Image = My.Resources.Resources.PDF10
        Me.ToolPDF.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolPDF.Name = "ToolPDF"
        Me.ToolPDF.Size = New System.Drawing.Size(23, 22)
        Me.ToolPDF.Text = "Salvar relatórios em PDF"
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(37, 22)
        Me.ToolStripLabel4.Text = "          "
        '
        'ToolStripLabel5
        '
        Me.ToolStripLabel5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripLabel5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ToolStripLabel5.Name = "ToolStripLabel5"
        Me.ToolStripLabel5.Size = New System.Drawing.Size(166, 22)
        Me.ToolStripLabel5.Text = "Exercício aberto:  nenhum"
        '
        'PanelTer
        '
        Me.PanelTer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelTer.Controls.Add(Me.LbVersao)
        Me.PanelTer.Controls.Add(Me.LbChave)
        Me.PanelTer.Controls.Add(Me.TBoxMarque)
        Me.PanelTer.Controls.Add(Me.RBLiEAceito)
        Me.PanelTer.Controls.Add(Me.RBNaoAceito)
        Me.PanelTer.Controls.Add(Me.TBTermo)
        Me.PanelTer.Location = New System.Drawing.Point(31, 68)
        Me.PanelTer.Name = "PanelTer"
        Me.PanelTer.Size = New System.Drawing.Size(800, 432)
        Me.PanelTer.TabIndex = 0
        Me.PanelTer.Visible = False
        '
        'LbVersao
        '
        Me.LbVersao.AutoSize = True
        Me.LbVersao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbVersao.Location = New System.Drawing.Point(676, 12)
        Me.LbVersao.Name = "LbVersao"
        Me.LbVersao.Size = New System.Drawing.Size(58, 13)
        Me.LbVersao.TabIndex = 5
        Me.LbVersao.Text = "Versão #"
        '
        'LbChave
        '
        Me.LbChave.Location = New System.Drawing.Point(411, 402)
        Me.LbChave.Name = "LbChave"
        Me.LbChave.Size = New System.Drawing.Size(376, 13)
        Me.LbChave.TabIndex = 4
        Me.LbChave.Text = "CHAVE = 5a072a74f8c6401aae63a65aec15050e *TERMOS E CONDIÇÕES"
        '
        'TBoxMarque
        '
        Me.TBoxMarque.AutoSize = True
        Me.TBoxMarque.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBoxMarque.Location = New System.Drawing.Point(10, 12)
        Me.TBoxMarque.Name = "TBoxMarque"
        Me.TBoxMarque.Size = New System.Drawing.Size(545, 13)
        Me.TBoxMarque.TabIndex = 3
        Me.TBoxMarque.Text = "Por favor, leia os Termos e Condições Para o Uso de TaltaZo, e marque abaixo su" & _
            "a escolha."
        '
        'RBLiEAceito
        '
        Me.RBLiEAceito.AutoSize = True
        Me.RBLiEAceito.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBLiEAceito.Location = New System.Drawing.Point(200, 398)
        Me.RBLiEAceito.Name = "RBLiEAceito"
        Me.RBLiEAceito.Size = New System.Drawing.Size(158, 17)
        Me.RBLiEAceito.TabIndex = 2
        Me.RBLiEAceito.Text = "Eu li e aceito os termos"
        Me.RBLiEAceito.UseVisualStyleBackColor = True
        '
        'RBNaoAceito
        '
        Me.RBNaoAceito.AutoSize = True
        Me.RBNaoAceito.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBNaoAceito.Location = New System.Drawing.Point(13, 398)
        Me.RBNaoAceito.Name = "RBNaoAceito"
        Me.RBNaoAceito.Size = New System.Drawing.Size(145, 17)
        Me.RBNaoAceito.TabIndex = 1
        Me.RBNaoAceito.Text = "Não aceito os termos"
        Me.RBNaoAceito.UseVisualStyleBackColor = True
        '
        'TBTermo
        '
        Me.TBTermo.BackColor = System.Drawing.SystemColors.Window
        Me.TBTermo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBTermo.Location = New System.Drawing.Point(13, 36)
        Me.TBTermo.Multiline = True
        Me.TBTermo.Name = "TBTermo"
        Me.TBTermo.ReadOnly = True
        Me.TBTermo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TBTermo.Size = New System.Drawing.Size(774, 339)
        Me.TBTermo.TabIndex = 3
        Me.TBTermo.TabStop = False
        Me.TBTermo.Text = resources.GetString("TBTermo.Text")
        '
        'pd1
        '
        Me.pd1.DocumentName = "Resultados"
        '
        'PanelIMP
        '
        Me.PanelIMP.BackColor = System.Drawing.Color.LightYellow
        Me.PanelIMP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelIMP.Controls.Add(Me.btnSaPDF)
        Me.PanelIMP.Controls.Add(Me.btnImpri)
        Me.PanelIMP.Controls.Add(Me.RadioButton5)
        Me.PanelIMP.Controls.Add(Me.RadioButton4)
        Me.PanelIMP.Controls.Add(Me.RadioButton3)
        Me.PanelIMP.Controls.Add(Me.RadioButton2)
        Me.PanelIMP.Controls.Add(Me.RadioButton1)
        Me.PanelIMP.Controls.Add(Me.LbSeleci)
        Me.PanelIMP.Controls.Add(Me.btnFechaP)
        Me.PanelIMP.Location = New System.Drawing.Point(12, 96)
        Me.PanelIMP.Name = "PanelIMP"
        Me.PanelIMP.Size = New System.Drawing.Size(550, 250)
        Me.PanelIMP.TabIndex = 133
        Me.PanelIMP.Visible = False
        '
        'btnSaPDF
        '
        Me.btnSaPDF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSaPDF.ForeColor = System.Drawing.Color.Red
        Me.btnSaPDF.Location = New System.Drawing.Point(350, 37)
        Me.btnSaPDF.Name = "btnSaPDF"
        Me.btnSaPDF.Size = New System.Drawing.Size(100, 23)
        Me.btnSaPDF.TabIndex = 233
        Me.btnSaPDF.Text = "Salvar em PDF"
        Me.btnSaPDF.UseVisualStyleBackColor = True
        '
        'btnImpri
        '
        Me.btnImpri.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImpri.Location = New System.Drawing.Point(235, 37)
        Me.btnImpri.Name = "btnImpri"
        Me.btnImpri.Size = New System.Drawing.Size(75, 23)
        Me.btnImpri.TabIndex = 232
        Me.btnImpri.Text = "Imprimir"
        Me.btnImpri.UseVisualStyleBackColor = True
        '
        'RadioButton5
        '
        Me.RadioButton5.AutoSize = True
        Me.RadioButton5.Location = New System.Drawing.Point(32, 200)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(146, 17)
        Me.RadioButton5.TabIndex = 226
        Me.RadioButton5.TabStop = True
        Me.RadioButton5.Text = "Relação das Realizações"
        Me.RadioButton5.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Location = New System.Drawing.Point(32, 170)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(337, 17)
        Me.RadioButton4.TabIndex = 225
        Me.RadioButton4.TabStop = True
        Me.RadioButton4.Text = "Simula o formulário da Declaração do IR relativo à Renda Variável"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(32, 140)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(433, 17)
        Me.RadioButton3.TabIndex = 224
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "Resultado com Operações de FII - Fundos de Investimento Imobiliário - e cálculo d" & _
            "o IR"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(32, 110)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(377, 17)
        Me.RadioButton2.TabIndex = 223
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "Posições da Carteira    -->    Pos. Inicial   +   Pos. mês a mês   +   Pos. Fina" & _
            "l"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(32, 80)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(426, 17)
        Me.RadioButton1.TabIndex = 222
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Resultado com Operações COMUNS e DAY-TRADE e cálculo do Imposto de Renda"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'LbSeleci
        '
        Me.LbSeleci.AutoSize = True
        Me.LbSeleci.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbSeleci.Location = New System.Drawing.Point(29, 40)
        Me.LbSeleci.Name = "LbSeleci"
        Me.LbSeleci.Size = New System.Drawing.Size(153, 16)
        Me.LbSeleci.TabIndex = 221
        Me.LbSeleci.Text = "Selecione o relatório"
        '
        'btnFechaP
        '
        Me.btnFechaP.Image = My.Resources.Resources.W95MBX01
        Me.btnFechaP.Location = New System.Drawing.Point(500, 8)
        Me.btnFechaP.Name = "btnFechaP"
        Me.btnFechaP.Size = New System.Drawing.Size(26, 20)
        Me.btnFechaP.TabIndex = 118
        Me.btnFechaP.UseVisualStyleBackColor = True
        '
        'pd2
        '
        Me.pd2.DocumentName = "Carteira"
        '
        'pd3
        '
        Me.pd3.DocumentName = "Resultado FII"
        '
        'PanelPrimeiro
        '
        Me.PanelPrimeiro.BackColor = System.Drawing.Color.Khaki
        Me.PanelPrimeiro.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelPrimeiro.Controls.Add(Me.LbFalta)
        Me.PanelPrimeiro.Controls.Add(Me.LabelPri)
        Me.PanelPrimeiro.Location = New System.Drawing.Point(4, 160)
        Me.PanelPrimeiro.Name = "PanelPrimeiro"
        Me.PanelPrimeiro.Size = New System.Drawing.Size(830, 310)
        Me.PanelPrimeiro.TabIndex = 134
        Me.PanelPrimeiro.Visible = False
        '
        'LbFalta
        '
        Me.LbFalta.AutoSize = True
        Me.LbFalta.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbFalta.Location = New System.Drawing.Point(7, 10)
        Me.LbFalta.Name = "LbFalta"
        Me.LbFalta.Size = New System.Drawing.Size(404, 24)
        Me.LbFalta.TabIndex = 1
        Me.LbFalta.Text = "Está faltando alguma coisa para funcionar!"
        '
        'LabelPri
        '
        Me.LabelPri.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPri.Location = New System.Drawing.Point(7, 40)
        Me.LabelPri.Name = "LabelPri"
        Me.LabelPri.Size = New System.Drawing.Size(817, 243)
        Me.LabelPri.TabIndex = 0
        Me.LabelPri.Text = resources.GetString("LabelPri.Text")
        '
        'PrintDialog_Carteira
        '
        Me.PrintDialog_Carteira.Document = Me.pd2
        Me.PrintDialog_Carteira.UseEXDialog = True
        '
        'DGVPrinc
        '
        Me.DGVPrinc.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVPrinc.Location = New System.Drawing.Point(4, 52)
        Me.DGVPrinc.Name = "DGVPrinc"
        Me.DGVPrinc.Size = New System.Drawing.Size(11, 12)
        Me.DGVPrinc.TabIndex = 135
        Me.DGVPrinc.Visible = False
        '
        'lbVermelho
        '
        Me.lbVermelho.BackColor = System.Drawing.Color.Red
        Me.lbVermelho.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbVermelho.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbVermelho.ForeColor = System.Drawing.Color.White
        Me.lbVermelho.Location = New System.Drawing.Point(142, 254)
        Me.lbVermelho.Name = "lbVermelho"
        Me.lbVermelho.Size = New System.Drawing.Size(560, 120)
        Me.lbVermelho.TabIndex = 222
        Me.lbVermelho.Text = resources.GetString("lbVermelho.Text")
        Me.lbVermelho.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbVermelho.Visible = False
        '
        'PrintDialog_Resultados
        '
        Me.PrintDialog_Resultados.Document = Me.pd1
        Me.PrintDialog_Resultados.UseEXDialog = True
        '
        'PrintDialog_FII
        '
        Me.PrintDialog_FII.Document = Me.pd3
        Me.PrintDialog_FII.UseEXDialog = True
        '
        'Lb_Ex_Aberto
        '
        Me.Lb_Ex_Aberto.AutoSize = True
        Me.Lb_Ex_Aberto.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb_Ex_Aberto.ForeColor = System.Drawing.Color.OliveDrab
        Me.Lb_Ex_Aberto.Location = New System.Drawing.Point(55, 77)
        Me.Lb_Ex_Aberto.Name = "Lb_Ex_Aberto"
        Me.Lb_Ex_Aberto.Size = New System.Drawing.Size(451, 42)
        Me.Lb_Ex_Aberto.TabIndex = 223
        Me.Lb_Ex_Aberto.Text = "Exercício aberto:  nenhum"
        '
        'pd1_pdf
        '
        Me.pd1_pdf.DocumentName = "Resultados_pdf"
        '
        'pd2_pdf
        '
        Me.pd2_pdf.DocumentName = "Carteira_pdf"
        '
        'pd3_pdf
        '
        Me.pd3_pdf.DocumentName = "Resultado FII_pdf"
        '
        'LbAbraUm
        '
        Me.LbAbraUm.AutoSize = True
        Me.LbAbraUm.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbAbraUm.ForeColor = System.Drawing.Color.OliveDrab
        Me.LbAbraUm.Location = New System.Drawing.Point(60, 135)
        Me.LbAbraUm.Name = "LbAbraUm"
        Me.LbAbraUm.Size = New System.Drawing.Size(410, 20)
        Me.LbAbraUm.TabIndex = 224
        Me.LbAbraUm.Text = "Para iniciar, crie um novo Exercício, ou abra um existente."
        '
        'LbEstaDi
        '
        Me.LbEstaDi.AutoSize = True
        Me.LbEstaDi.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbEstaDi.ForeColor = System.Drawing.Color.OliveDrab
        Me.LbEstaDi.Location = New System.Drawing.Point(60, 503)
        Me.LbEstaDi.Name = "LbEstaDi"
        Me.LbEstaDi.Size = New System.Drawing.Size(603, 25)
        Me.LbEstaDi.TabIndex = 225
        Me.LbEstaDi.Text = "Está disponível em ""atualizacoes.example"" uma versão mais atual."
        Me.LbEstaDi.Visible = False
        '
        'LbRecome
        '
        Me.LbRecome.AutoSize = True
        Me.LbRecome.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbRecome.ForeColor = System.Drawing.Color.OliveDrab
        Me.LbRecome.Location = New System.Drawing.Point(60, 530)
        Me.LbRecome.Name = "LbRecome"
        Me.LbRecome.Size = New System.Drawing.Size(561, 20)
        Me.LbRecome.TabIndex = 227
        Me.LbRecome.Text = "Recomendamos que você faça a atualização de TaltaZo neste computador."
        Me.LbRecome.Visible = False
        '
        'btnVeja
        '
        Me.btnVeja.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVeja.Location = New System.Drawing.Point(646, 135)
        Me.btnVeja.Name = "btnVeja"
        Me.btnVeja.Size = New System.Drawing.Size(173, 23)
        Me.btnVeja.TabIndex = 229
        Me.btnVeja.Text = "Veja um roteiro resumido"
        Me.btnVeja.UseVisualStyleBackColor = True
        '
        'PanelROT
        '
        Me.PanelROT.BackColor = System.Drawing.Color.LightYellow
        Me.PanelROT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelROT.Controls.Add(Me.btnSaiba)
        Me.PanelROT.Controls.Add(Me.Label1)
        Me.PanelROT.Controls.Add(Me.btnFecROT)
        Me.PanelROT.Controls.Add(Me.LbRoteiro)
        Me.PanelROT.Location = New System.Drawing.Point(269, 170)
        Me.PanelROT.Name = "PanelROT"
        Me.PanelROT.Size = New System.Drawing.Size(550, 324)
        Me.PanelROT.TabIndex = 230
        Me.PanelROT.Visible = False
        '
        'btnSaiba
        '
        Me.btnSaiba.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSaiba.Location = New System.Drawing.Point(446, 284)
        Me.btnSaiba.Name = "btnSaiba"
        Me.btnSaiba.Size = New System.Drawing.Size(75, 23)
        Me.btnSaiba.TabIndex = 232
        Me.btnSaiba.Text = "Saiba mais"
        Me.btnSaiba.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(83, 16)
        Me.Label1.TabIndex = 221
        Me.Label1.Text = "R o t e i r o"
        '
        'btnFecROT
        '
        Me.btnFecROT.Image = My.Resources.Resources.W95MBX01
        Me.btnFecROT.Location = New System.Drawing.Point(509, 8)
        Me.btnFecROT.Name = "btnFecROT"
        Me.btnFecROT.Size = New System.Drawing.Size(26, 20)
        Me.btnFecROT.TabIndex = 118
        Me.btnFecROT.UseVisualStyleBackColor = True
        '
        'LbRoteiro
        '
        Me.LbRoteiro.BackColor = System.Drawing.SystemColors.Window
        Me.LbRoteiro.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbRoteiro.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbRoteiro.Location = New System.Drawing.Point(15, 36)
        Me.LbRoteiro.Name = "LbRoteiro"
        Me.LbRoteiro.Padding = New System.Windows.Forms.Padding(10)
        Me.LbRoteiro.Size = New System.Drawing.Size(520, 275)
        Me.LbRoteiro.TabIndex = 228
        Me.LbRoteiro.Text = resources.GetString("LbRoteiro.Text")
        Me.LbRoteiro.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'F1Principal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(842, 612)
        Me.Controls.Add(Me.lbVermelho)
        Me.Controls.Add(Me.DGVPrinc)
        Me.Controls.Add(Me.PanelPrimeiro)
        Me.Controls.Add(Me.PanelIMP)
        Me.Controls.Add(Me.PanelTer)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.Lb_Ex_Aberto)
        Me.Controls.Add(Me.LbAbraUm)
        Me.Controls.Add(Me.LbEstaDi)
        Me.Controls.Add(Me.LbRecome)
        Me.Controls.Add(Me.btnVeja)
        Me.Controls.Add(Me.PanelROT)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "F1Principal"
        Me.Text = "TaltaZo"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.PanelTer.ResumeLayout(False)
        Me.PanelTer.PerformLayout()
        Me.PanelIMP.ResumeLayout(False)
        Me.PanelIMP.PerformLayout()
        Me.PanelPrimeiro.ResumeLayout(False)
        Me.PanelPrimeiro.PerformLayout()
        CType(Me.DGVPrinc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelROT.ResumeLayout(False)
        Me.PanelROT.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
