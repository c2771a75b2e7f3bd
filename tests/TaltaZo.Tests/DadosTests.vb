Imports TaltaZo.Module1

''' <summary>The forms of "Inserir dados" and "Adequar dados" other than the notes.</summary>
Public Class DadosTests
    ''' <summary>
    ''' Ano is the year before the current one as an integer; Ano - 1 builds the exercise of the
    ''' year before that, which the imports read from.
    ''' </summary>
    Private Shared ReadOnly Ano As Integer = Today.Year - 1

    Friend Shared Sub LinhaDaPosicao(ByVal p As TaltaZo.F3PosicaoInicial, ByVal cv As String, ByVal mercado As String, ByVal prazo As String, ByVal item As String, ByVal qtd As String, ByVal valor As String)
        Digitar(p.CBoxCV, cv)
        Digitar(p.CBoxTipoM, mercado)
        ' Prazo is typed for every line, empty for spot items.
        Digitar(p.CBoxPrazo, prazo)
        Digitar(p.CBoxItemAt, item)
        Digitar(p.TBoxQuant, qtd)
        Digitar(p.TBoxVrPo, valor)
        Clicar(p.btnAdicionarItem)
    End Sub

    <Fact>
    Public Sub Posicao_inicial_digitada_e_apagada()
        ExercicioTests.AbrirNovo().PosiçãoInicialToolStripMenuItem.PerformClick()
        Dim p = TaltaZo.My.MyProject.Forms.F3PosicaoInicial
        LinhaDaPosicao(p, "C", "VISTA", "", "PETR4", "100", "2.000,00")
        LinhaDaPosicao(p, "V", "OPCAO DE COMPRA", sDExe(3), "PETRD30", "200", "100,00")
        ' A buy keeps its quantity positive and stores its value as -2.000,00. A sale stores its
        ' quantity as -200 and its value 100,00 positive.
        Assert.Equal({"C", "VISTA", "", "PETR4", "100", "-2.000,00"}, tbPosIni.Rows(0).ItemArray.Take(6).Select(Function(v) v.ToString()))
        Assert.Equal({"V", "OPCAO DE COMPRA", sDExe(3), "PETRD30", "-200", "100,00"}, tbPosIni.Rows(1).ItemArray.Take(6).Select(Function(v) v.ToString()))
        ' The position takes the signed quantities: 100 PETR4 and -200 PETRD30.
        Assert.Equal("100", BovespaTests.Quantidade("PETR4"))
        Assert.Equal("-200", BovespaTests.Quantidade("PETRD30"))

        ' Row 1 is the option line. Deleting it, confirmed with Yes, leaves one row and brings
        ' PETRD30 to 0, while its item row stays.
        p.DataGridView.CurrentCell = p.DataGridView.Rows(1).Cells(0)
        Modais.Responder(DialogResult.Yes)
        Clicar(p.btnApagarItem)
        Assert.Equal(1, tbPosIni.Rows.Count)
        Assert.Equal("0", BovespaTests.Quantidade("PETRD30"))
    End Sub

    <Fact>
    Public Sub Posicao_inicial_importada_do_ano_anterior()
        Dim f = ExercicioTests.AbrirNovo()
        f.PosiçãoInicialToolStripMenuItem.PerformClick()
        Modais.Responder()
        Clicar(TaltaZo.My.MyProject.Forms.F3PosicaoInicial.btnImportarPI)
        ' With no exercise for the year before, the import ends with one message that the file was
        ' not found.
        Assert.Contains("Não achou o arquivo", Modais.Mensagens.Single())
        TaltaZo.My.MyProject.Forms.F3PosicaoInicial.Close()
        f.Fechar_ToolStripMenuItem.PerformClick()

        ' An exercise of Ano - 1 gets one position line, and its Carteira is updated before it is
        ' closed, so there is an earlier year to import from.
        ExercicioTests.Novo(f, "Fulano", CStr(Ano - 1))
        f.PosiçãoInicialToolStripMenuItem.PerformClick()
        LinhaDaPosicao(TaltaZo.My.MyProject.Forms.F3PosicaoInicial, "C", "VISTA", "", "PETR4", "100", "2.000,00")
        TaltaZo.My.MyProject.Forms.F3PosicaoInicial.Close()
        f.ToolCarteira.PerformClick()
        Clicar(TaltaZo.My.MyProject.Forms.F5Apuracao.btnATUALIZAR_PLANILHAS)
        TaltaZo.My.MyProject.Forms.F5Apuracao.Close()
        f.Fechar_ToolStripMenuItem.PerformClick()

        ' OK and the path answer the open dialog.
        Modais.Responder(DialogResult.OK, ArquivoDoExercicio())
        f.Abrir_ToolStripMenutem2.PerformClick()
        f.PosiçãoInicialToolStripMenuItem.PerformClick()
        Modais.Responder()
        ' The file holds the whole exercise while the message is shown.
        Dim salvo As DataSet = ds.Clone()
        ' The hook runs while the success message is shown and reads the file at that moment.
        Modais.AoVerMensagem = Sub() salvo.ReadXml(ArquivoDoExercicio())
        Clicar(TaltaZo.My.MyProject.Forms.F3PosicaoInicial.btnImportarPI)
        Assert.Contains("importados com sucesso", Modais.Mensagens.Last())
        Assert.Equal("PETR4", salvo.Tables("tbPosIni").Rows(0)("Item-Ati"))
        ' The file read during the message has as many tbDtExer rows as the live table, so it
        ' holds the whole exercise and not only the position.
        Assert.Equal(tbDtExer.Rows.Count, salvo.Tables("tbDtExer").Rows.Count)
        Assert.Equal("PETR4", tbPosIni.Rows(0)("Item-Ati"))
        ' The import brings PETR4 with quantity 100 into tbPosIni.
        Assert.Equal("100", tbPosIni.Rows(0)("Quantida"))
    End Sub

    Private Shared Sub DigitarPrejuizos(ByVal p As TaltaZo.F3Prejuizos, ByVal comum As String, ByVal dayTrade As String, ByVal fii As String)
        Digitar(p.TBComum, comum)
        Digitar(p.TBDayTrade, dayTrade)
        Digitar(p.TBFII, fii)
        ' Moving focus to btnFechar and pumping messages lets the last typed field lose focus
        ' before the caller reads tbLPrejI.
        p.btnFechar.Focus()
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub Prejuizos_digitados_e_importados_do_ano_anterior()
        Dim f = ExercicioTests.AbrirNovo()
        f.Fechar_ToolStripMenuItem.PerformClick()
        ExercicioTests.Novo(f, "Fulano", CStr(Ano - 1))
        f.ToolPrejuizo.PerformClick()
        DigitarPrejuizos(TaltaZo.My.MyProject.Forms.F3Prejuizos, "300", "20", "5")
        ' The typed amounts are stored formatted with two decimals.
        Assert.Equal({"300,00", "20,00", "5,00"}, tbLPrejI.Rows(0).ItemArray.Take(3).Select(Function(v) v.ToString()))
        TaltaZo.My.MyProject.Forms.F3Prejuizos.Close()
        f.ToolCarteira.PerformClick()
        Clicar(TaltaZo.My.MyProject.Forms.F5Apuracao.btnATUALIZAR_PLANILHAS)
        TaltaZo.My.MyProject.Forms.F5Apuracao.Close()
        Assert.Equal(1, tbLPrejF.Rows.Count)
        ' Updating the Carteira gives one row of final losses, and its first three columns are
        ' kept as text for comparison after the import.
        Dim final As String() = tbLPrejF.Rows(0).ItemArray.Take(3).Select(Function(v) v.ToString()).ToArray()
        f.Fechar_ToolStripMenuItem.PerformClick()

        Modais.Responder(DialogResult.OK, ArquivoDoExercicio())
        f.Abrir_ToolStripMenutem2.PerformClick()
        f.PrejuízoACompensarToolStripMenuItem.PerformClick()
        Modais.Responder()
        Clicar(TaltaZo.My.MyProject.Forms.F3Prejuizos.btnImportarPrej)
        Assert.Contains("importados com sucesso", Modais.Mensagens.Single())
        ' The imported row equals the final losses of the earlier year, and its first value is 300
        ' in magnitude whatever its sign.
        Assert.Equal(final, tbLPrejI.Rows(0).ItemArray.Take(3).Select(Function(v) v.ToString()))
        Assert.Equal(300.0, Math.Abs(CDbl(tbLPrejI.Rows(0)(0))))
    End Sub

    <Fact>
    Public Sub Imposto_recolhido_no_mes_escolhido()
        ExercicioTests.AbrirNovo().PAGAMENTODoIRToolStripMenuItem.PerformClick()
        Dim p = TaltaZo.My.MyProject.Forms.F3PagamentoDoIR
        ' Row 2 is March, counting January as row 0.
        p.DGV.CurrentCell = p.DGV.Rows(2).Cells(0)
        Assert.Equal("Março", p.TBMes.Text)
        Digitar(p.TBVrComu, "150")
        Digitar(p.TBVrFII, "20")
        Clicar(p.btnRegistrar)
        ' The row holds the month name and both amounts formatted, 150,00 and 20,00.
        Assert.Equal({"Março", "150,00", "20,00"}, tbIRPago.Rows(2).ItemArray.Select(Function(v) v.ToString()))
    End Sub

    <Fact>
    Public Sub Custos_e_despesas_fora_das_notas()
        BovespaTests.DuasNotas()
        TaltaZo.My.MyProject.Forms.F1Principal.ToolCustos.PerformClick()
        Dim d = TaltaZo.My.MyProject.Forms.F3Despesas
        ' 31/02 is not a real date, so the add is refused with one message and nothing is stored.
        Digitar(d.TBDia, "31")
        Digitar(d.TBMes, "02")
        Digitar(d.TBDescricao, "Taxa de custódia")
        Digitar(d.TBValor, "12,50")
        Modais.Responder()
        Clicar(d.btnAdicionar)
        Assert.Contains("Informe a data", Modais.Mensagens.Single())
        Assert.Equal(0, tbDGrDes.Rows.Count)

        Digitar(d.TBDia, "15")
        Digitar(d.TBMes, "03")
        ' Description and value stay typed, so this add stores the 12,50 fee on 15/03.
        Clicar(d.btnAdicionar)
        Digitar(d.TBDia, "20")
        Digitar(d.TBMes, "03")
        Digitar(d.TBDescricao, "Assinatura")
        Digitar(d.TBValor, "7,50")
        Clicar(d.btnAdicionar)
        Assert.Equal(2, tbDGrDes.Rows.Count)
        ' Row 2 of tbDesMes, March, sums 12,50 + 7,50 = 20, while February's row 1 stays 0.
        Assert.Equal(20.0, CDbl(tbDesMes.Rows(2)("SomaDespesas")))
        Assert.Equal(0.0, CDbl(tbDesMes.Rows(1)("SomaDespesas")))

        Clicar(d.btnVerTx)
        Assert.Equal(2, d.DGVTaxas.Rows.Cast(Of DataGridViewRow)().Count(Function(r) Not r.IsNewRow))

        d.DGV1.CurrentCell = d.DGV1.Rows(0).Cells(0)
        Modais.Responder(DialogResult.Yes)
        Clicar(d.btnApagarItem)
        Assert.Equal(1, tbDGrDes.Rows.Count)
        ' Row 0 is the 12,50 fee; once it is erased, March sums 7,50.
        Assert.Equal(7.5, CDbl(tbDesMes.Rows(2)("SomaDespesas")))
    End Sub

    <Fact>
    Public Sub Extrato_filtrado_vai_para_as_tabelas_por_tipo()
        ExercicioTests.AbrirNovo().DividendosEJurosRecebidos.PerformClick()
        Dim x = TaltaZo.My.MyProject.Forms.F3Extrato
        ' The statement has a header, an opening balance and three dated lines: a dividend, a
        ' custody fee and interest on capital.
        Dim arquivo As String = NaPastaDoExercicio("extrato.txt")
        IO.File.WriteAllText(arquivo, String.Join(vbCrLf, {"CORRETORA XP - EXTRATO DE CONTA CORRENTE", "SALDO ANTERIOR 1.247,06",
            "15/03 DIVIDENDOS PETR4 120,00 1.367,06", "16/03 TAXA CUSTODIA 12,50 1.354,56", "20/03 JUROS S/CAPITAL ITUB4 30,00 1.384,56"}), Text.Encoding.UTF8)
        Modais.Responder(arquivo)
        Clicar(x.btnProcurarArquivo)
        ' After the path answers the file dialog, the filter is given a text reply and three Yes
        ' replies.
        Modais.Responder("XP", DialogResult.Yes, DialogResult.Yes, DialogResult.Yes)
        Clicar(x.btnFiltrarDados)
        Assert.Contains("Inseriu 3 lançamentos", Modais.Mensagens.Last())
        ' Three entries are inserted while tbExtrat holds four rows. Each entry lands by type: the
        ' dividend in column 4 of tbDividR, the interest in column 4 of tbJurosR, the fee in
        ' column 2 of tbDGrDes.
        Assert.Equal(4, tbExtrat.Rows.Count)
        Assert.Equal("120,00", tbDividR.Rows.Cast(Of DataRow)().Single()(4))
        Assert.Equal("30,00", tbJurosR.Rows.Cast(Of DataRow)().Single()(4))
        Assert.Equal("12,50", tbDGrDes.Rows.Cast(Of DataRow)().Single()(2))
        x.RDivideR.Checked = True
        Assert.Equal(1, x.DGV1.Rows.Cast(Of DataGridViewRow)().Count(Function(r) Not r.IsNewRow))

        x.RPesquisa.Checked = True
        Digitar(x.TBoxOK, "JUROS")
        Clicar(x.btnOK)
        x.DGV1.CurrentCell = x.DGV1.Rows(0).Cells(0)
        ' The interest row found by the search is carried to the dividend table after two Yes
        ' replies, giving tbDividR two rows.
        x.R2Divide.Checked = True
        Modais.Responder(DialogResult.Yes, DialogResult.Yes)
        Clicar(x.btnLevar)
        Assert.Equal(2, tbDividR.Rows.Count)

        x.RDivideR.Checked = True
        x.DGV1.CurrentCell = x.DGV1.Rows(0).Cells(0)
        Modais.Responder(DialogResult.Yes, DialogResult.Yes)
        ' Erasing row 0 of the dividend view leaves one dividend.
        Clicar(x.btnApag2)
        Assert.Equal(1, tbDividR.Rows.Count)

        x.RExtrato.Checked = True
        x.DGV1.CurrentCell = x.DGV1.Rows(1).Cells(0)
        Modais.Responder(DialogResult.Yes, DialogResult.Yes)
        ' Erasing statement row 1 with two Yes replies empties tbExtrat and the three tables it
        ' fed.
        Clicar(x.btnApagar)
        Assert.Equal(0, tbExtrat.Rows.Count)
        Assert.Equal(0, tbDividR.Rows.Count + tbJurosR.Rows.Count + tbDGrDes.Rows.Count)

        ' A line dated 15/03/2010 falls outside the exercise, so no dividend is stored and the
        ' last message says it is out of period.
        IO.File.WriteAllText(arquivo, String.Join(vbCrLf, {"SALDO ANTERIOR 1.000,00", "15/03/2010 DIVIDENDOS PETR4 120,00 1.120,00"}))
        Modais.Responder(arquivo)
        Clicar(x.btnProcurarArquivo)
        Modais.Responder("XP", DialogResult.Yes, DialogResult.Yes, DialogResult.Yes)
        Clicar(x.btnFiltrarDados)
        Assert.Equal(0, tbDividR.Rows.Count)
        Assert.Contains("fora do período", Modais.Mensagens.Last())
    End Sub

    <Fact>
    Public Sub Relacao_das_operacoes_lista_e_encontra_um_item()
        BovespaTests.DuasNotas()
        TaltaZo.My.MyProject.Forms.F1Principal.ToolRelOper.PerformClick()
        Dim o = TaltaZo.My.MyProject.Forms.F3Operacoes
        Assert.Equal(2, o.DGV4.Rows.Cast(Of DataGridViewRow)().Count(Function(r) Not r.IsNewRow))
        Digitar(o.TBProcur, "1002")
        Clicar(o.btnDir)
        ' Searching for 1002 and pressing btnDir selects row index 1, the second note's operation.
        Assert.Equal(1, o.DGV4.CurrentCell.RowIndex)
    End Sub

    <Fact>
    Public Sub Adequar_o_nome_de_um_item_troca_em_todas_as_tabelas()
        BovespaTests.DuasNotas()
        Dim f = TaltaZo.My.MyProject.Forms.F1Principal
        f.PosiçãoInicialToolStripMenuItem.PerformClick()
        LinhaDaPosicao(TaltaZo.My.MyProject.Forms.F3PosicaoInicial, "C", "VISTA", "", "PETR4", "100", "2.000,00")
        TaltaZo.My.MyProject.Forms.F3PosicaoInicial.Close()
        f.ToolAdequar.PerformClick()
        Dim a = TaltaZo.My.MyProject.Forms.F3ItemAtivos
        a.ListBox1.SelectedItem = "PETR4"
        Digitar(a.TBoxSubs, "PETR3")
        Clicar(a.btnSubstituir)
        Modais.Responder(DialogResult.Yes, DialogResult.Yes, DialogResult.Yes)
        Clicar(a.btnSim)
        Assert.All(tbOper2.Rows.Cast(Of DataRow)(), Sub(r) Assert.Equal("PETR3", r("Item.Ativo")))
        Assert.Equal("PETR3", tbPosIni.Rows(0)("Item-Ati"))
        ' The rename reaches every table: 100 from the position plus 100 bought minus 50 sold
        ' gives 150 PETR3, and no PETR4 row is left.
        Assert.Equal("150", BovespaTests.Quantidade("PETR3"))
        Assert.Empty(tbItemAt.Select("[Item.Ativo] = 'PETR4'"))
        ' The exercise file is written with the new name.
        Assert.Contains("PETR3", IO.File.ReadAllText(ArquivoDoExercicio()))
    End Sub

    <Fact>
    Public Sub Analisar_um_item_mostra_suas_operacoes_e_posicoes()
        BovespaTests.DuasNotas()
        TaltaZo.My.MyProject.Forms.F1Principal.ToolAnalisar.PerformClick()
        Dim a = TaltaZo.My.MyProject.Forms.F3AnalisarItem
        a.CBoxItem.SelectedItem = "PETR4"
        Assert.Equal("PETR4", a.TBoxItem1.Text)
        Assert.Equal(2, a.DGV4.Rows.Cast(Of DataGridViewRow)().Count(Function(r) Not r.IsNewRow))
        ' This test types no position line, and lbNaoPI is shown.
        Assert.True(a.lbNaoPI.Visible)
    End Sub

    <Fact>
    Public Sub Alterar_a_data_de_vencimento_de_opcao()
        Dim f = ExercicioTests.AbrirNovo()
        f.ToolAlterarDt.PerformClick()
        Dim d = TaltaZo.My.MyProject.Forms.F3AlterarData
        Dim antiga As String = tbDtExer.Rows(3)(0).ToString()
        d.ListBox1.SelectedIndex = 3
        ' The new date puts 14 in the first two characters, or 15 when the old date already starts
        ' with 14, and keeps the rest; an old 17… becomes 14….
        Dim nova As String = If(antiga.StartsWith("14"), "15", "14") & antiga.Substring(2)
        Digitar(d.TBDia, nova.Substring(0, 2))
        d.btnFechar.Focus()
        ' Focus leaves TBDia and messages are pumped so the change is applied.
        Application.DoEvents()
        Assert.Equal(nova, tbDtExer.Rows(3)(0))
        ' The new date reaches tbDtExer, sDExe(3) and the saved file.
        Assert.Equal(nova, sDExe(3))
        Assert.Contains("A data foi alterada", Modais.Mensagens.Last())
        Assert.Contains(nova, IO.File.ReadAllText(ArquivoDoExercicio()))
    End Sub
End Class
