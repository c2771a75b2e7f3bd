Imports TaltaZo.Module1

Public Class AssistenteTests
    ''' <summary>Note 1004 buys 100 calls PETRD30, expiring on the exercise date of April, for 50,00.</summary>
    Friend Shared Function NotaDeOpcao() As TaltaZo.F3NCorretagem
        ' AbrirNovo starts a new exercise, so note 1004 is the only note and PETRD30 has no
        ' earlier position.
        ExercicioTests.AbrirNovo().ToolBOVESPA.PerformClick()
        Dim n = TaltaZo.My.MyProject.Forms.F3NCorretagem
        BovespaTests.Cabecalho(n, "1004", BovespaTests.DiaDeMarco(0))
        ' The expiry sDExe(3) is typed as the prazo, and the value 50 is also what Fechar puts in
        ' the CBLC and net value fields.
        BovespaTests.Operacao(n, "C", "PETRD30", "100", "50", "OPCAO DE COMPRA", sDExe(3))
        Fechar(n, "50", "D")
        Return n
    End Function

    ''' <summary>
    ''' Fechar zeroes the BOVESPA fee and brokerage fields. It types the same value and D/C side for
    ''' both the CBLC total and the net value, so the note balances. The three Yes replies are set
    ''' up before the save click so they are in place for the dialogs that saving opens.
    ''' </summary>
    Private Shared Sub Fechar(ByVal n As TaltaZo.F3NCorretagem, ByVal valor As String, ByVal dc As String)
        Digitar(n.TBoxBOVE, "0,00")
        Digitar(n.TBoxCorr, "0,00")
        Digitar(n.TBoxCBLC, valor)
        Digitar(n.CBoxDC3, dc)
        Digitar(n.TBoxVLiqNota, valor)
        Digitar(n.CBoxDC2, dc)
        Modais.Responder(DialogResult.Yes, DialogResult.Yes, DialogResult.Yes)
        Clicar(n.btnSalvarNota)
    End Sub

    ''' <summary>Opens the form's Assistente on one of its markets and selects the first line.</summary>
    Private Shared Sub Assistente(ByVal n As TaltaZo.F3NCorretagem, ByVal mercado As Button)
        ' btnAssistente is clicked only while PanelOpen is hidden, so a call on a form whose panel
        ' already shows goes straight to the market button.
        If Not n.PanelOpen.Visible Then Clicar(n.btnAssistente)
        Clicar(mercado)
        ' Selecting the first row gives btn1, btn2 and btn3 a line to act on.
        n.DGVOpen.CurrentCell = n.DGVOpen.Rows(0).Cells(0)
    End Sub

    <Fact>
    Public Sub Comprou_preenche_uma_operacao_a_vista()
        BovespaTests.DuasNotas()
        TaltaZo.My.MyProject.Forms.F1Principal.AssistenteDeAVistaToolStripMenuItem.PerformClick()
        Dim n = TaltaZo.My.MyProject.Forms.F3NCorretagem
        ' Note 1006 is dated DiaDeMarco(4), after notes 1001 and 1002 on days 0 and 2, while the
        ' 50 PETR4 left from them are still held.
        BovespaTests.Cabecalho(n, "1006", BovespaTests.DiaDeMarco(4))
        Assistente(n, n.btnAcoes)
        Assert.Equal("NEGOCIADAS A VISTA", n.Lb1.Text)
        Clicar(n.btn1)
        Assert.Equal({"C", "VISTA", "PETR4", "C"}, {n.CBox_CV.Text, n.CB_TipoM.Text, n.CB_ItemAt.Text, n.CB_Day.Text})
    End Sub

    <Fact>
    Public Sub A_opcao_micou_encerra_a_opcao_numa_nota_FEO()
        Dim n = NotaDeOpcao()
        Assistente(n, n.btnOpcoes)
        Assert.Equal("OPÇÕES NEGOCIADAS", n.Lb1.Text)
        Clicar(n.btn1)
        ' The FEO number joins characters 0–1 and 3–4 of sDExe(3), the expiry's day and month; an
        ' expiry beginning with day 17 and month 04 gives FEO1704.
        Dim feo As String = "FEO" & sDExe(3).Substring(0, 2) & sDExe(3).Substring(3, 2)
        Assert.Equal(feo, n.TBoxNN.Text)
        Modais.Responder(DialogResult.Yes, DialogResult.Yes)
        Clicar(n.btnSalvarNota)
        ' Closing the option sells the 100 bought in note 1004, so its row carries -100 and the
        ' PETRD30 position drops to 0.
        Assert.Equal("-100", tbOper2.Select("Nota = '" & feo & "'").Single()("Quantidade"))
        Assert.Equal("0", BovespaTests.Quantidade("PETRD30"))
    End Sub

    <Fact>
    Public Sub Opcao_exercida_entrega_a_acao()
        Dim n = NotaDeOpcao()
        Digitar(n.TBoxNN, "1005")
        ' Note 1005 takes the expiry's day and month, so it is dated on the exercise date.
        Digitar(n.TBDia, sDExe(3).Substring(0, 2))
        Digitar(n.TBMes, sDExe(3).Substring(3, 2))
        Assistente(n, n.btnOpcoes)
        ' The two replies are the quantity and value asked for while btn2 runs, and 3000 is then
        ' also the note's closing value.
        Modais.Responder("100", "3000")
        Clicar(n.btn2)
        ' Exercise yields two operations in note 1005: the option goes to 0 and the share is
        ' bought, in the row whose Mercado begins EXERC OPC COMPRA.
        Assert.Equal(2, n.DataGridView2.Rows.Cast(Of DataGridViewRow)().Count(Function(r) Not r.IsNewRow))
        Fechar(n, "3000", "D")
        Assert.Equal("0", BovespaTests.Quantidade("PETRD30"))
        Assert.Equal("100", BovespaTests.Quantidade("PETROBRAS"))
        Assert.StartsWith("EXERC OPC COMPRA", tbOper2.Select("Nota = '1005' AND CV = 'C'").Single()("Mercado").ToString())
    End Sub

    ''' <summary>Note 1007 buys 100 VALE3 on a 30-day term for 6.000,00; note 1008, on the day the term ends, is open.</summary>
    Private Shared Function NotaDeTermo() As TaltaZo.F3NCorretagem
        ExercicioTests.AbrirNovo().ToolBOVESPA.PerformClick()
        Dim n = TaltaZo.My.MyProject.Forms.F3NCorretagem
        BovespaTests.Cabecalho(n, "1007", BovespaTests.DiaDeMarco(0))
        BovespaTests.Operacao(n, "C", "VALE3", "100", "6000", "TERMO", "30")
        Fechar(n, "6000", "D")
        ' After note 1007 the VALE3 term is held with Posição aberto, which lets the Assistente
        ' list it for note 1008.
        Assert.Equal("aberto", tbItemAt.Select("[Item.Ativo] = 'VALE3'").Single()("Posição"))
        BovespaTests.Cabecalho(n, "1008", BovespaTests.DiaDeMarco(21))
        Assistente(n, n.btnTermos)
        Assert.Equal("TERMOS NEGOCIADOS", n.Lb1.Text)
        Return n
    End Function

    <Fact>
    Public Sub Termo_liquidado()
        Dim n = NotaDeTermo()
        Modais.Responder("100", "6100")
        ' btn3 settles the term with the replies 100 and 6100, and the note then closes with 6100
        ' as a credit.
        Clicar(n.btn3)
        Fechar(n, "6100", "C")
        Dim venda = tbOper2.Select("Nota = '1008'").Single()
        ' The settlement is stored as a sale of -100 marked TERMO Liquidou, which brings VALE3
        ' back to 0.
        Assert.Equal("TERMO Liquidou", venda("Mercado"))
        Assert.Equal("-100", venda("Quantidade"))
        Assert.Equal("0", BovespaTests.Quantidade("VALE3"))
    End Sub

    <Fact>
    Public Sub Termo_que_ficou_com_a_acao()
        Dim n = NotaDeTermo()
        ' btnLimpar clears note 1008, and the new note is dated DiaDeMarco(14), a week before the
        ' term's end; there btn2 keeps the share instead of settling it.
        Clicar(n.btnLimpar)
        Digitar(n.TBDia, BovespaTests.DiaDeMarco(14))
        Digitar(n.TBMes, "03")
        Assistente(n, n.btnTermos)
        Modais.Responder("100", "6000", DialogResult.Yes, DialogResult.Yes)
        Clicar(n.btn2)
        Assert.StartsWith("FET", n.TBoxNN.Text)
        Dim fet As String = n.TBoxNN.Text
        ' The FET note closes with 0, holds two operations and leaves 100 VALE3 in the spot
        ' market.
        Fechar(n, "0", "C")
        Assert.Equal(2, tbOper2.Select("Nota = '" & fet & "'").Length)
        Assert.Equal("100", tbItemAt.Select("[Item.Ativo] = 'VALE3' AND Mercado = 'VISTA'").Single()("Quant"))
    End Sub
End Class
