Imports System.IO
Imports TaltaZo.Module1

Public Class MenuPrincipalTests
    Private Shared ReadOnly Ano As String = CStr(Today.Year - 1)

    <Fact>
    Public Sub Novo_grava_as_tabelas_padrao_e_recusa_nome_curto_e_ano_antigo()
        Dim f = ExercicioTests.AbrirNovo()
        ' A new exercise fills every default table, and tbDesMes gets one row per month, which is
        ' 12.
        For Each t In {tbAAA, tbLPrejI, tbCentss, tbDesMes, tbIRPago, tbDtExer, tbRegist}
            Assert.NotEqual(0, t.Rows.Count)
        Next
        Assert.Equal(12, tbDesMes.Rows.Count)
        f.Fechar_ToolStripMenuItem.PerformClick()

        f.ToolNovo.PerformClick()
        Dim novo = TaltaZo.My.MyProject.Forms.F2Novo
        ' The name of the first exercise is already offered in CBoxNome for the next one.
        Assert.Contains("Fulano", novo.CBoxNome.Items.Cast(Of String)())
        novo.RadioButton1.Checked = True
        novo.CBoxNome.Text = "F"
        ' A one-letter name is refused, then a valid name with a year before 2004; ArqSelec still
        ' being nenhum shows that neither attempt opened an exercise.
        novo.btnCriarArquivoDeTrabalho.PerformClick()
        Assert.Contains("duas ou mais", novo.LbMsgBox.Text)
        novo.CBoxNome.Text = "Beltrano"
        novo.CBoxAno.Text = "2003"
        novo.btnCriarArquivoDeTrabalho.PerformClick()
        Assert.Contains("anterior a 2004", novo.LbMsgBox.Text)
        Assert.Equal("nenhum", ArqSelec)
    End Sub

    <Fact>
    Public Sub Abrir_recusa_arquivo_fora_do_padrao()
        Dim f = ExercicioTests.AbrirNovo()
        f.Fechar_ToolStripMenuItem.PerformClick()
        ' A well-formed XML file that is not an exercise: opening it gives two messages and leaves
        ' nothing open.
        File.WriteAllText(NaPastaDoExercicio("x.xml"), "<x/>")
        Modais.Responder(DialogResult.OK, NaPastaDoExercicio("x.xml"))
        f.ToolAbrir.PerformClick()
        Assert.Equal(2, Modais.Mensagens.Count)
        Assert.Contains("nenhum", f.Lb_Ex_Aberto.Text)
        Assert.Equal("nenhum", ArqSelec)
    End Sub

    <Fact>
    Public Sub Fechar_a_janela_grava_o_exercicio_e_o_backup()
        Dim f = ExercicioTests.AbrirNovo()
        ' The row exists only in memory, so finding it in both files proves that closing the
        ' window writes both of them.
        tbLembre.Rows.Add("lembrete ao fechar")
        f.Close()
        Assert.Contains("lembrete ao fechar", File.ReadAllText(ArquivoDoExercicio()))
        Assert.Contains("lembrete ao fechar", File.ReadAllText(BackupDoExercicio()))
    End Sub

    <Fact>
    Public Sub Sair_do_programa_grava_o_exercicio()
        Dim f = ExercicioTests.AbrirNovo()
        tbLembre.Rows.Add("lembrete ao sair")
        ' Only the backup file is checked after Sair.
        f.SairToolStripMenuItem.PerformClick()
        Assert.Contains("lembrete ao sair", File.ReadAllText(BackupDoExercicio()))
    End Sub

    <Fact>
    Public Sub Atualizar_o_backup_iguala_ao_arquivo_de_dados()
        Dim f = ExercicioTests.AbrirNovo()
        tbLembre.Rows.Add("lembrete do backup")
        ' WRITE_XML_NO_ARQUIVO writes the data file first, so after FazerBackup the two files must
        ' be identical.
        WRITE_XML_NO_ARQUIVO()
        f.FazerBackupToolStripMenuItem.PerformClick()
        Assert.Equal(File.ReadAllText(ArquivoDoExercicio()), File.ReadAllText(BackupDoExercicio()))
        Assert.Contains("foi atualizado", Modais.Mensagens.Last())
    End Sub

    <Fact>
    Public Sub Substituir_pelo_backup_guarda_o_original_e_recusa_o_proprio_backup()
        Dim f = ExercicioTests.AbrirNovo()
        f.Fechar_ToolStripMenuItem.PerformClick()
        ' Text appended after the XML damages the data file; the answers are OK and the path for
        ' the dialog, then Yes to confirm the replacement.
        File.AppendAllText(ArquivoDoExercicio(), "danificado")
        Modais.Responder(DialogResult.OK, ArquivoDoExercicio(), DialogResult.Yes)
        f.SubstituirOArquivoDeDadosToolStripMenuItem.PerformClick()
        ' The damaged original is kept as _Substituido_pelo_Backup.dat, and the data file becomes
        ' a copy of the backup.
        Assert.True(File.Exists(NaPastaDoExercicio("_Substituido_pelo_Backup.dat")))
        Assert.Equal(File.ReadAllText(BackupDoExercicio()), File.ReadAllText(ArquivoDoExercicio()))

        ' Choosing the backup itself as the source is refused with its own message.
        Modais.Responder(DialogResult.OK, BackupDoExercicio())
        f.SubstituirOArquivoDeDadosToolStripMenuItem.PerformClick()
        Assert.Contains(Modais.Mensagens, Function(m) m.Contains("não pode ser o arquivo Backup"))
    End Sub

    <Fact>
    Public Sub Pendencias_lista_os_registros_do_exercicio()
        Dim f = ExercicioTests.AbrirNovo()
        f.ToolPendencias.PerformClick()
        Dim p = TaltaZo.My.MyProject.Forms.F1Pendencias
        Assert.True(p.Visible)
        ' An empty exercise has no spot trades, so btnAcoes shows the no-trades text; the other
        ' buttons need only to run and leave an explanation.
        p.btnAcoes.PerformClick()
        Assert.Equal("NÃO HÁ NEGOCIADAS A VISTA", p.Lb1.Text)
        p.btnOpcoes.PerformClick()
        p.btnTermos.PerformClick()
        p.btnFuturo.PerformClick()
        Assert.NotEqual("", p.LbExplica.Text)
    End Sub

    <Fact>
    Public Sub Lembrete_gravado_fica_no_arquivo_e_pode_ser_apagado()
        Dim f = ExercicioTests.AbrirNovo()
        f.GravarLEMBRETEToolStripMenuItem.PerformClick()
        Dim l = TaltaZo.My.MyProject.Forms.F2Lembrete
        l.TBAviso.Text = "conferir a nota 1001"
        l.btnAdici.PerformClick()
        f.Fechar_ToolStripMenuItem.PerformClick()
        Modais.Responder(DialogResult.OK, ArquivoDoExercicio())
        ' The reminder is still there after closing and reopening, so it was written to the
        ' exercise file.
        f.Abrir_ToolStripMenutem2.PerformClick()
        Assert.Equal("conferir a nota 1001", tbLembre.Rows(0).Item(0))
        f.ToolLembrete.PerformClick()
        l = TaltaZo.My.MyProject.Forms.F2Lembrete
        l.TBAviso.Text = "conferir a nota 1001"
        ' btnApagar, given the same text in TBAviso, leaves tbLembre empty.
        l.btnApagar.PerformClick()
        Assert.Equal(0, tbLembre.Rows.Count)
    End Sub

    <Fact>
    Public Sub Resumo_saiba_mais_e_roteiro_abrem_e_fecham()
        Dim f = Programa.IniciarComTermosAceitos()
        f.UmResumoDoProgramaToolStripMenuItem.PerformClick()
        Assert.True(TaltaZo.My.MyProject.Forms.F1Exercicio.Visible)
        Dim resumo = TaltaZo.My.MyProject.Forms.F1Exercicio
        resumo.btnClique.PerformClick()
        Assert.True(resumo.Panel1.Visible)
        resumo.btnFechaT.PerformClick()
        Assert.False(resumo.Panel1.Visible)
        resumo.Close()
        ' btnVeja shows the roteiro panel, where btnSaiba opens F1Exercicio again and btnFecROT
        ' hides the panel.
        f.btnVeja.PerformClick()
        Assert.True(f.PanelROT.Visible)
        f.btnSaiba.PerformClick()
        Assert.True(TaltaZo.My.MyProject.Forms.F1Exercicio.Visible)
        f.btnFecROT.PerformClick()
        Assert.False(f.PanelROT.Visible)
    End Sub

    <Fact>
    Public Sub Eventos_do_mercado_abrem_com_seus_textos()
        Dim f = Programa.IniciarComTermosAceitos()
        f.SubscriçãoDeAçõesToolStripMenuItem.PerformClick()
        Assert.StartsWith("Subscrição é", TaltaZo.My.MyProject.Forms.F4Subscricao.lbSubscricao.Text)
        f.BonificaçãoToolStripMenuItem.PerformClick()
        Assert.StartsWith("Bonificação é", TaltaZo.My.MyProject.Forms.F4Bonificacao.lbBonificacao.Text)
        f.DesdobramentosSplitsToolStripMenuItem.PerformClick()
        Assert.StartsWith("Desdobramento", TaltaZo.My.MyProject.Forms.F4Desdobrame.lbDesdobrame.Text)
        f.GrupamentoDeAçõesToolStripMenuItem.PerformClick()
        Assert.StartsWith("Grupamento", TaltaZo.My.MyProject.Forms.F4Grupame.lbGrupame.Text)
        f.DividendosEJurosPagosAoInvestidorToolStripMenuItem.PerformClick()
        Dim d = TaltaZo.My.MyProject.Forms.F4Dividendos
        Assert.True(d.Visible)
        ' With no exercise open, the dividends filter asks for one instead of going on to
        ' F3Extrato, as it does in the next test.
        d.btnFiltrarDados.PerformClick()
        Assert.Contains("ABRA UM EXERCÍCIO", Modais.Mensagens.Single())
    End Sub

    <Fact>
    Public Sub Dividendos_leva_ao_filtro_dos_extratos()
        Dim f = ExercicioTests.AbrirNovo()
        f.DividendosEJurosPagosAoInvestidorToolStripMenuItem.PerformClick()
        TaltaZo.My.MyProject.Forms.F4Dividendos.btnFiltrarDados.PerformClick()
        Assert.True(TaltaZo.My.MyProject.Forms.F3Extrato.Visible)
    End Sub

    <Fact>
    Public Sub Outras_informacoes_mostram_termos_DARF_LEIA_ME_e_versao()
        Dim f = Programa.IniciarComTermosAceitos()
        ' Reopening the terms disables the menu until they are accepted again.
        f.TermosToolStripMenuItem.PerformClick()
        Assert.True(f.PanelTer.Visible)
        Assert.False(f.MenuStrip1.Enabled)
        f.RBLiEAceito.Checked = True
        Assert.True(f.MenuStrip1.Enabled)
        f.SobreComoPreencherDarfToolStripMenuItem.PerformClick()
        f.LEIAMEToolStripMenuItem.PerformClick()
        f.SobreTaltaZoToolStripMenuItem.PerformClick()
        ' Each of the three items shows one message, kept in click order at indexes 0 to 2.
        Assert.Contains("DARF", Modais.Mensagens(0))
        Assert.Contains("LEIA_ME", Modais.Mensagens(1))
        Assert.Contains("20180317", Modais.Mensagens(2))
    End Sub

    <Fact>
    Public Sub Comandos_sem_exercicio_aberto_pedem_que_se_abra_um()
        Dim f = Programa.IniciarComTermosAceitos()
        ' Nineteen commands that each need an open exercise.
        Dim itens As ToolStripItem() = {f.FazerBackupToolStripMenuItem, f.PendênciasToolStripMenuItem, f.GravarLEMBRETEToolStripMenuItem,
            f.ToolAnalisar, f.ToolApagar, f.ToolImprimir, f.ToolPDF, f.ToolCarteira, f.NotaBovespaToolStripMenuItem, f.NotaBMeFToolStripMenuItem,
            f.PosiçãoInicialToolStripMenuItem, f.PrejuízoACompensarToolStripMenuItem, f.InserirOutrasDespesasToolStripMenuItem,
            f.PAGAMENTODoIRToolStripMenuItem, f.AdequarOsNomesDosItensAtivosToolStripMenuItem, f.AlterarADataDeExercícioDeOpçãoToolStripMenuItem,
            f.SuaContaToolStripMenuItem, f.RelacaoDeTodasAsOperacoesToolStripMenuItem, f.ImpostoDeRendaToolStripMenuItem}
        For Each item In itens
            ' Responder is called before each click so that Single sees only that command's
            ' message.
            Modais.Responder()
            item.PerformClick()
            Assert.Contains("ABRA UM EXERCÍCIO", Modais.Mensagens.Single())
        Next
    End Sub
End Class
