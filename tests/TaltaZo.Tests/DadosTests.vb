Imports TaltaZo.Module1

''' <summary>The forms of "Inserir dados" and "Adequar dados" other than the notes.</summary>
Public Class DadosTests
    Private Shared ReadOnly Ano As Integer = Today.Year - 1

    Private Shared Function Dump(ByVal t As DataTable) As String
        Return t.TableName & ": " & String.Join(" / ", t.Rows.Cast(Of DataRow)().Select(Function(r) String.Join("|", r.ItemArray)))
    End Function

    Friend Shared Sub LinhaDaPosicao(ByVal p As TaltaZo.F3PosicaoInicial, ByVal cv As String, ByVal mercado As String, ByVal prazo As String, ByVal item As String, ByVal qtd As String, ByVal valor As String)
        Digitar(p.CBoxCV, cv)
        Digitar(p.CBoxTipoM, mercado)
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
        Assert.Equal({"C", "VISTA", "", "PETR4", "100", "-2.000,00"}, tbPosIni.Rows(0).ItemArray.Take(6).Select(Function(v) v.ToString()))
        Assert.Equal({"V", "OPCAO DE COMPRA", sDExe(3), "PETRD30", "-200", "100,00"}, tbPosIni.Rows(1).ItemArray.Take(6).Select(Function(v) v.ToString()))
        Assert.Equal("100", BovespaTests.Quantidade("PETR4"))
        Assert.Equal("-200", BovespaTests.Quantidade("PETRD30"))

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
        Assert.Contains("Não achou o arquivo", Modais.Mensagens.Single())
        TaltaZo.My.MyProject.Forms.F3PosicaoInicial.Close()
        f.Fechar_ToolStripMenuItem.PerformClick()

        ExercicioTests.Novo(f, "Fulano", CStr(Ano - 1))
        f.PosiçãoInicialToolStripMenuItem.PerformClick()
        LinhaDaPosicao(TaltaZo.My.MyProject.Forms.F3PosicaoInicial, "C", "VISTA", "", "PETR4", "100", "2.000,00")
        TaltaZo.My.MyProject.Forms.F3PosicaoInicial.Close()
        f.ToolCarteira.PerformClick()
        Clicar(TaltaZo.My.MyProject.Forms.F5Apuracao.btnATUALIZAR_PLANILHAS)
        TaltaZo.My.MyProject.Forms.F5Apuracao.Close()
        f.Fechar_ToolStripMenuItem.PerformClick()

        Modais.Responder(DialogResult.OK, IO.Path.Combine(Environment.GetEnvironmentVariable("DRIVE_C"), "TaltaZo", "Fulano", CStr(Ano), "Fulano_" & Ano & ".xml"))
        f.Abrir_ToolStripMenutem2.PerformClick()
        f.PosiçãoInicialToolStripMenuItem.PerformClick()
        Modais.Responder()
        Clicar(TaltaZo.My.MyProject.Forms.F3PosicaoInicial.btnImportarPI)
        Assert.Contains("importados com sucesso", Modais.Mensagens.Last())
        Assert.Equal("PETR4", tbPosIni.Rows(0)("Item-Ati"))
        Assert.Equal("100", tbPosIni.Rows(0)("Quantida"))
    End Sub

    Private Shared Sub DigitarPrejuizos(ByVal p As TaltaZo.F3Prejuizos, ByVal comum As String, ByVal dayTrade As String, ByVal fii As String)
        Digitar(p.TBComum, comum)
        Digitar(p.TBDayTrade, dayTrade)
        Digitar(p.TBFII, fii)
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
        Assert.Equal({"300,00", "20,00", "5,00"}, tbLPrejI.Rows(0).ItemArray.Take(3).Select(Function(v) v.ToString()))
        TaltaZo.My.MyProject.Forms.F3Prejuizos.Close()
        f.ToolCarteira.PerformClick()
        Clicar(TaltaZo.My.MyProject.Forms.F5Apuracao.btnATUALIZAR_PLANILHAS)
        TaltaZo.My.MyProject.Forms.F5Apuracao.Close()
        Dim final As String() = tbLPrejF.Rows(0).ItemArray.Take(3).Select(Function(v) v.ToString()).ToArray()
        f.Fechar_ToolStripMenuItem.PerformClick()

        Modais.Responder(DialogResult.OK, IO.Path.Combine(Environment.GetEnvironmentVariable("DRIVE_C"), "TaltaZo", "Fulano", CStr(Ano), "Fulano_" & Ano & ".xml"))
        f.Abrir_ToolStripMenutem2.PerformClick()
        f.PrejuízoACompensarToolStripMenuItem.PerformClick()
        Modais.Responder()
        Clicar(TaltaZo.My.MyProject.Forms.F3Prejuizos.btnImportarPrej)
        Assert.Contains("importados com sucesso", Modais.Mensagens.Single())
        Assert.Equal(final, tbLPrejI.Rows(0).ItemArray.Take(3).Select(Function(v) v.ToString()))
        Assert.Equal(300.0, Math.Abs(CDbl(tbLPrejI.Rows(0)(0))))
    End Sub

    <Fact>
    Public Sub Imposto_recolhido_no_mes_escolhido()
        ExercicioTests.AbrirNovo().PAGAMENTODoIRToolStripMenuItem.PerformClick()
        Dim p = TaltaZo.My.MyProject.Forms.F3PagamentoDoIR
        p.DGV.CurrentCell = p.DGV.Rows(2).Cells(0)
        Assert.Equal("Março", p.TBMes.Text)
        Digitar(p.TBVrComu, "150")
        Digitar(p.TBVrFII, "20")
        Clicar(p.btnRegistrar)
        Assert.Equal({"Março", "150,00", "20,00"}, tbIRPago.Rows(2).ItemArray.Select(Function(v) v.ToString()))
    End Sub
End Class
