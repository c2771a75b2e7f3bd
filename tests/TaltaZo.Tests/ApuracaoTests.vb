Imports TaltaZo.Module1

''' <summary>
''' Each test builds its notes through helper calls, drives the forms by clicking their buttons and
''' menu items, and then reads the results from the shared tables brought in by the Module1 import.
''' </summary>
Public Class ApuracaoTests
    ''' <summary>The BOVESPA notes and the Apuração done from "da Carteira", unpaid.</summary>
    Private Shared Function Apurar() As TaltaZo.F5Apuracao
        ' The notes are created first, then the portfolio toolbar button opens F5Apuracao, and
        ' only after that click is the form instance taken from My.Forms.
        BovespaTests.DuasNotas()
        TaltaZo.My.MyProject.Forms.F1Principal.ToolCarteira.PerformClick()
        Dim a = TaltaZo.My.MyProject.Forms.F5Apuracao
        Clicar(a.btnATUALIZAR_PLANILHAS)
        Return a
    End Function

    Private Shared Function PosicaoFinal() As DataRow
        ' Single throws unless exactly one row has Data equal to "Pos. Final", so a missing or
        ' duplicated final-position row fails the test right here.
        Return tbCartei.Select("Data = 'Pos. Final'").Single()
    End Function

    <Fact>
    Public Sub Sem_convalidar_a_carteira_sai_mascarada_e_os_relatorios_recusam()
        Dim a = Apurar()
        Assert.Contains("Não convalidada", a.LbConclu.Text)
        Assert.Equal("PETR4", PosicaoFinal()("Item.Ativo"))
        Assert.Equal("50", PosicaoFinal()("Quantidade"))
        ' Before convalidation the final position keeps its ticker and quantity but leaves the
        ' position value blank.
        Assert.Equal("", PosicaoFinal()("Vr.Posição"))

        Dim f = TaltaZo.My.MyProject.Forms.F1Principal
        ' Five report actions follow, yet exactly four messages are expected. Messages 0, 2 and 3
        ' must carry the incomplete-report warning, and message 1 is not checked.
        Modais.Responder()
        f.ImprimirApuraçãoToolStripMenuItem.PerformClick()
        f.DesempenhoDosNegociosToolStripMenuItem.PerformClick()
        Clicar(TaltaZo.My.MyProject.Forms.F5Desempenho.btnImprimir)
        a.TabControl1.SelectedIndex = 2
        Clicar(a.btnSimular)
        Clicar(TaltaZo.My.MyProject.Forms.F5Simular.btnImprimir)
        Assert.Equal(4, Modais.Mensagens.Count)
        Assert.Contains("relatórios incompletos", Modais.Mensagens(0))
        Assert.Contains("relatórios incompletos", Modais.Mensagens(2))
        Assert.Contains("relatórios incompletos", Modais.Mensagens(3))
        ' None of the refused reports may leave the print panel showing.
        Assert.False(f.PanelIMP.Visible)
    End Sub

    <Fact>
    Public Sub Convalidada_mostra_o_lucro_isento_de_marco_e_a_carteira()
        BovespaTests.DuasNotas()
        CreditosTests.ConvalidarComCreditosPagos()
        Dim a = TaltaZo.My.MyProject.Forms.F5Apuracao
        Clicar(a.btnATUALIZAR_PLANILHAS)
        ' The label is compared exactly, including its leading and trailing spaces.
        Assert.Equal("  Apuração concluida  ", a.LbConclu.Text)
        ' 50 sold for 1.300,00 that cost 50 x 25,00: 50,00 of profit, exempt under R$ 20.000 of sales.
        Assert.Equal(50.0, CDbl(tbGIsent.Select("MReferen = 'Março'").Single()("GIsento")))
        Assert.Equal(50.0, CDbl(tbRealiz.Rows.Cast(Of DataRow)().Single()("Comum àVista")))
        ' Every cell of tbIR_Mes must convert to 0, so tax due in any month, on any column, fails
        ' the test.
        Assert.All(tbIR_Mes.Rows.Cast(Of DataRow)().SelectMany(Function(r) r.ItemArray), Sub(v) Assert.Equal(0.0, CDbl(v)))
        Assert.Equal("50", PosicaoFinal()("Quantidade"))
        ' Math.Abs checks only the size of the position value, not its sign. For example, 50 x
        ' 25,00 gives 1.250,00.
        Assert.Equal(1250.0, Math.Abs(CDbl(PosicaoFinal()("Vr.Posição"))))
        Assert.Equal(25.0, CDbl(PosicaoFinal()("Vr.Médio")))

        TaltaZo.My.MyProject.Forms.F1Principal.DesempenhoDosNegociosToolStripMenuItem.PerformClick()
        ' Volume 2.500,00 + 1.300,00; the month's taxable result is nil, its 50,00 being exempt.
        Assert.Equal(3800.0, CDbl(TaltaZo.My.MyProject.Forms.F5Desempenho.DGV.Rows(0).Cells(1).Value))
        Assert.Equal(0.0, CDbl(TaltaZo.My.MyProject.Forms.F5Desempenho.DGV.Rows(2).Cells(1).Value))

        a.TabControl1.SelectedIndex = 2
        Clicar(a.btnSimular)
        Dim s = TaltaZo.My.MyProject.Forms.F5Simular
        Clicar(s.btn3)
        ' After btn3 the simulation title must end with the month and the spot field must read
        ' "0,00".
        Assert.EndsWith("MARÇO", s.LbTitulo.Text)
        Assert.Equal("0,00", s.TBVisC.Text)
    End Sub

    <Fact>
    Public Sub Tres_vendas_do_mesmo_ativo_no_mes_somam_no_resultado()
        BovespaTests.DuasNotas()
        ' Note 1003 sells 20 for 520 and note 1004 sells 10 for 260, which is 26,00 a unit in both
        ' cases.
        BovespaTests.Nota("1003", BovespaTests.DiaDeMarco(3), "V", "20", "520")
        BovespaTests.Nota("1004", BovespaTests.DiaDeMarco(4), "V", "10", "260")
        CreditosTests.ConvalidarComCreditosPagos()
        Clicar(TaltaZo.My.MyProject.Forms.F5Apuracao.btnATUALIZAR_PLANILHAS)
        ' 50, 20 and 10 sold at 26,00 that cost 25,00 each: 50,00 + 20,00 + 10,00.
        Assert.Equal(80.0, CDbl(tbGIsent.Select("MReferen = 'Março'").Single()("GIsento")))
    End Sub

    <Fact>
    Public Sub Cada_aba_abre_pelo_menu_com_sua_tabela()
        Dim a = Apurar()
        Dim f = TaltaZo.My.MyProject.Forms.F1Principal
        ' The items are listed in tab order, so item i must open tab i with the matching grid
        ' bound. The form is closed before each click so that the item opens it again.
        Dim itens As ToolStripItem() = {f.DeResultadosDeCOMUNSToolStripMenuItem, f.DeResultadosDeDAYTRADEToolStripMenuItem,
            f.ImpostoDeRendaToolStripMenuItem, f.CarteiraToolStripMenuItem, f.RelacaoDeRealizacoesToolStripMenuItem}
        For i As Integer = 0 To itens.Length - 1
            a.Close()
            itens(i).PerformClick()
            a = TaltaZo.My.MyProject.Forms.F5Apuracao
            Assert.Equal(i, a.TabControl1.SelectedIndex)
            Assert.NotNull({a.DGV0, a.DGV1, a.DGV_IR, a.DGV3, a.DGV4}(i).DataSource)
        Next
        ' Tab 6 is selected directly rather than through a menu item, and its grid must be bound
        ' too.
        a.TabControl1.SelectedIndex = 6
        Assert.NotNull(a.DGV6.DataSource)
        ' No message starting with "Exceção" may appear during any of these openings.
        Assert.DoesNotContain(Modais.Mensagens, Function(m) m.StartsWith("Exceção"))
    End Sub

    <Fact>
    Public Sub Day_trade_convalidado_da_resultado_de_day_trade()
        BovespaTests.NotaDeDayTrade()
        CreditosTests.ConvalidarComCreditosPagos()
        ' Convalidation comes before the click, so the day-trade result is filled in as a real
        ' value.
        Clicar(TaltaZo.My.MyProject.Forms.F5Apuracao.btnATUALIZAR_PLANILHAS)
        Assert.Equal(100.0, CDbl(tbResulD.Select("Mês = 'Março'").Single()("À Vista Ação")))
    End Sub

    <Fact>
    Public Sub Nota_a_adequar_e_nota_invalida_impedem_a_apuracao()
        BovespaTests.DuasNotas()
        Dim f = TaltaZo.My.MyProject.Forms.F1Principal
        ' A tbNoAdeq row for note 1001 blocks the Apuração. The table is cleared afterwards so the
        ' second half runs without that block.
        tbNoAdeq.Rows.Add("1001", "B")
        f.ToolCarteira.PerformClick()
        Clicar(TaltaZo.My.MyProject.Forms.F5Apuracao.btnATUALIZAR_PLANILHAS)
        Assert.Contains("Adequar Itens/Ativos", Modais.Mensagens.Last())
        tbNoAdeq.Clear()


        ' A note whose signature was altered in the file is invalid once the exercise is opened again.
        tbOper2.Rows(0)(12) = BCcl.KR1("violada")
        TaltaZo.My.MyProject.Forms.F5Apuracao.Close()
        f.Fechar_ToolStripMenuItem.PerformClick()
        Dim arquivo As String = ArquivoDoExercicio()
        ' The answer for the open dialog, OK with the exercise file, is set before the open
        ' command is clicked.
        Modais.Responder(DialogResult.OK, arquivo)
        f.Abrir_ToolStripMenutem2.PerformClick()
        Modais.Responder()
        f.DeResultadosDeCOMUNSToolStripMenuItem.PerformClick()
        ' Asking for the COMUNS results after reopening reports the invalid note and leaves the
        ' pendencies form visible.
        Assert.Contains("nota inválida", Modais.Mensagens.Last())
        Assert.True(TaltaZo.My.MyProject.Forms.F1Pendencias.Visible)
    End Sub
End Class
