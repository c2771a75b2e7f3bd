Imports TaltaZo.Module1

Public Class FuturoTests
    Private Shared ReadOnly Ano As String = CStr(Today.Year - 1)

    ''' <summary>A new exercise with the BM&amp;F form open and broker "C1 - XP" added with its "i".</summary>
    Friend Shared Function FormularioComCorretora() As TaltaZo.F3NCorretagem_2
        ExercicioTests.AbrirNovo().ToolBMF.PerformClick()
        Dim n = TaltaZo.My.MyProject.Forms.F3NCorretagem_2
        ' The name is answered before btCoInse is clicked because the click asks for it; the form
        ' then lists the broker as C1 plus that name, as the test below asserts.
        Modais.Responder("XP")
        Clicar(n.btCoInse)
        Return n
    End Function

    ''' <summary>
    ''' Fills one operation line field by field in screen order and adds it with btnAdicionar; the
    ''' due date is always 15/04 of Ano, the quantity 1, CBoxDTr N and the fee 1, so only side,
    ''' contract, price, value and D/C vary.
    ''' </summary>
    Friend Shared Sub Operacao(ByVal n As TaltaZo.F3NCorretagem_2, ByVal cv As String, ByVal mercadoria As String, ByVal preco As String, ByVal valor As String, ByVal dc As String)
        Digitar(n.CBoxCV, cv)
        Digitar(n.CBoxMercadoria, mercadoria)
        Digitar(n.CBoxVencimento, "15/04/" & Ano)
        Digitar(n.TBoxQuant, "1")
        Digitar(n.TBoxPreco, preco)
        Digitar(n.CBoxDTr, "N")
        Digitar(n.TBoxOpAju, valor)
        Digitar(n.CBoxDC1, dc)
        Digitar(n.TBoxTaxa, "1")
        Clicar(n.btnAdicionar)
    End Sub

    ''' <summary>Note 2001: buys 1 WINJ20 with an adjustment of 20,00 C and a fee of 1,00.</summary>
    Friend Shared Sub NotaDeFuturo(ByVal n As TaltaZo.F3NCorretagem_2)
        Digitar(n.TBoxNN, "2001")
        ' The day comes from BovespaTests.DiaDeMarco(0) and the month is 03, so the note always
        ' falls in March.
        Digitar(n.TBDia, BovespaTests.DiaDeMarco(0))
        Digitar(n.TBMes, "03")
        Operacao(n, "C", "WINJ20", "100000", "20", "C")
    End Sub

    Private Shared Sub Fechamento(ByVal n As TaltaZo.F3NCorretagem_2, ByVal liquido As String, ByVal dc As String)
        Digitar(n.TBVrLiqNota, liquido)
        Digitar(n.CBVrLiqNota, dc)
    End Sub

    <Fact>
    Public Sub Sem_corretora_a_nota_nao_e_salva()
        ExercicioTests.AbrirNovo().ToolBMF.PerformClick()
        Dim n = TaltaZo.My.MyProject.Forms.F3NCorretagem_2
        NotaDeFuturo(n)
        Fechamento(n, "19", "C")
        Clicar(n.btnSalvarNota)
        ' Any message naming CORRETORA is enough here; the empty tbNotaFu is what shows that
        ' nothing was saved.
        Assert.Contains(Modais.Mensagens, Function(m) m.Contains("CORRETORA"))
        Assert.Equal(0, tbNotaFu.Rows.Count)
    End Sub

    <Fact>
    Public Sub Corretora_e_nota_de_futuro_digitada_e_salva()
        Dim n = FormularioComCorretora()
        Assert.Equal("C1 - XP", tbCorFut.Rows.Cast(Of DataRow)().Single()(0))
        Assert.Contains("C1 - XP", n.CBCoInse.Items.Cast(Of String)())
        NotaDeFuturo(n)
        Assert.Equal("20,00", n.TBVrNegoc.Text)
        Assert.Equal("1,00", n.TBTotalDes.Text)
        ' TBControle is the 20,00 credited minus the 1,00 fee, which gives 19,00; Fechamento types
        ' the same 19 C as the note's net before saving.
        Assert.Equal("19,00", n.TBControle.Text)
        Fechamento(n, "19", "C")
        Clicar(n.btnSalvarNota)
        Assert.Equal("2001", tbNotaFu.Rows.Cast(Of DataRow)().Single()(0))
        Dim op = tbOper2.Rows.Cast(Of DataRow)().Single()
        Assert.Equal("FUTURO", op("Mercado"))
        ' The saved asset name is the contract with the broker code C1 appended, so WINJ20 becomes
        ' WINJ20C1, and the position is counted under that name.
        Assert.Equal("WINJ20C1", op("Item.Ativo"))
        Assert.Equal("1", BovespaTests.Quantidade("WINJ20C1"))
        ' Reading the file shows that the note reached the exercise file on disk as well as the
        ' in-memory tables.
        Assert.Contains("WINJ20C1", IO.File.ReadAllText(ArquivoDoExercicio()))
    End Sub

    <Fact>
    Public Sub Nota_de_futuro_navegada_alterada_e_deletada()
        Dim n = FormularioComCorretora()
        NotaDeFuturo(n)
        Fechamento(n, "19", "C")
        Clicar(n.btnSalvarNota)
        ' After the save, btnDir loads note 2001 back into the form; the count skips the grid's
        ' blank new row and leaves its single operation.
        Clicar(n.btnDir)
        Assert.Equal("2001", n.TBoxNN.Text)
        Assert.Equal(1, n.DGVFut.Rows.Cast(Of DataGridViewRow)().Count(Function(r) Not r.IsNewRow))

        ' The second line already uses the suffixed WINJ20C1, so both lines add to one position
        ' and the quantity goes from 1 to 2; the new net of 58 C is 20 + 40 credited minus two
        ' fees of 1.
        Operacao(n, "C", "WINJ20C1", "100100", "40", "C")
        Fechamento(n, "58", "C")
        ' Two Yes answers are given for the confirmations btnAlterar raises; deleting below needs
        ' the same pair, and it also removes the note's operations from tbOper2.
        Modais.Responder(DialogResult.Yes, DialogResult.Yes)
        Clicar(n.btnAlterar)
        Assert.Equal(2, tbOper2.Rows.Count)
        Assert.Equal("2", BovespaTests.Quantidade("WINJ20C1"))

        Modais.Responder(DialogResult.Yes, DialogResult.Yes)
        Clicar(n.btnDeletar)
        Assert.Equal(0, tbNotaFu.Rows.Count)
        Assert.Equal(0, tbOper2.Rows.Count)
    End Sub

    <Fact>
    Public Sub Opcao_sobre_futuro_soma_nas_opcoes_e_nao_nos_ajustes()
        Dim n = FormularioComCorretora()
        Digitar(n.TBoxNN, "2002")
        Digitar(n.TBDia, BovespaTests.DiaDeMarco(0))
        Digitar(n.TBMes, "03")
        ' A contract written with a leading O is taken as an option on a future: its 100 debit
        ' goes to TBCompOp, and TBAjustePos stays at 0,00.
        Operacao(n, "C", "O DOLJ20C4000", "100", "100", "D")
        Assert.Equal("100,00", n.TBCompOp.Text)
        Assert.Equal("0,00", n.TBAjustePos.Text)
    End Sub

    <Fact>
    Public Sub Assistente_de_futuro_sufixo_e_troca_para_BOVESPA()
        Dim n = FormularioComCorretora()
        NotaDeFuturo(n)
        Fechamento(n, "19", "C")
        Clicar(n.btnSalvarNota)

        ' n is read again from My.Forms after the menu click, so the asserts act on the instance
        ' the assistant works in.
        TaltaZo.My.MyProject.Forms.F1Principal.AssistenteDeFuturoToolStripMenuItem1.PerformClick()
        n = TaltaZo.My.MyProject.Forms.F3NCorretagem_2
        ' btnAssistente is clicked only while PanelOpen is hidden, so the panel ends up shown
        ' whatever state the menu left it in.
        If Not n.PanelOpen.Visible Then Clicar(n.btnAssistente)
        n.DGVOpen.CurrentCell = n.DGVOpen.Rows(0).Cells(0)
        ' With the first open position selected, btn2 fills the closing line: a sale (V) of the
        ' same WINJ20C1 with the bought quantity of 1.
        Clicar(n.btn2)
        Assert.Equal("V", n.CBoxCV.Text)
        Assert.Equal("WINJ20C1", n.CBoxMercadoria.Text)
        Assert.Equal("1", n.TBoxQuant.Text)

        Clicar(n.btnLimpar)
        ' A second broker is added and note 2001 is re-suffixed with No answered; its contract
        ' then carries C2, where the first broker gave C1.
        n.CBoxNNot.SelectedItem = "2001"
        Modais.Responder("BTG")
        Clicar(n.btCoInse)
        Modais.Responder(DialogResult.No)
        Clicar(n.btnsufixar)
        Assert.Equal("WINJ20C2", tbDGriFu.Rows(0)(1))

        ' btnBOV switches to the BOVESPA form and disposes this one.
        Clicar(n.btnBOV)
        Assert.True(TaltaZo.My.MyProject.Forms.F3NCorretagem.Visible)
        Assert.True(n.IsDisposed)
    End Sub
End Class
