Imports TaltaZo.Module1

Public Class BovespaTests
    ''' <summary>
    ''' Ano is the previous year as text, and both DiaDeMarco and Nota build on it.
    ''' </summary>
    Private Shared ReadOnly Ano As String = CStr(Today.Year - 1)

    ''' <summary>A weekday of March in the exercise year: the first Monday, plus dias.</summary>
    Friend Shared Function DiaDeMarco(ByVal dias As Integer) As String
        Dim d As New Date(CInt(Ano), 3, 1)
        ' Stepping from March 1 to the first Monday keeps small offsets on weekdays. If March 1 is
        ' a Thursday, the Monday is the 5th and DiaDeMarco(2) returns "07". The first Monday falls
        ' on the 7th at the latest, so offsets up to 21, the largest the tests use, stay within
        ' March.
        Do While d.DayOfWeek <> DayOfWeek.Monday : d = d.AddDays(1) : Loop
        Return d.AddDays(dias).Day.ToString("00")
    End Function

    ''' <summary>Types the note's number and its trading day in March.</summary>
    Friend Shared Sub Cabecalho(ByVal n As TaltaZo.F3NCorretagem, ByVal numero As String, ByVal dia As String)
        Digitar(n.TBoxNN, numero)
        Digitar(n.TBDia, dia)
        Digitar(n.TBMes, "03")
    End Sub

    ''' <summary>Types one ordinary operation (spot unless told) into the open BOVESPA form and adds it.</summary>
    Friend Shared Sub Operacao(ByVal n As TaltaZo.F3NCorretagem, ByVal cv As String, ByVal item As String, ByVal qtd As String, ByVal valor As String, Optional ByVal mercado As String = "VISTA", Optional ByVal prazo As String = "")
        Digitar(n.CBox_CV, cv)
        Digitar(n.CB_TipoM, mercado)
        ' CB_Prazo is typed only when a prazo is given: an expiry for options, a number of days
        ' for terms.
        If prazo <> "" Then Digitar(n.CB_Prazo, prazo)
        Digitar(n.CB_ItemAt, item)
        ' CB_Day is always typed as C, even for the two operations that NotaDeDayTrade's note
        ' stores as day trade.
        Digitar(n.CB_Day, "C")
        Digitar(n.TB_Quant, qtd)
        Digitar(n.TB_OpAju, valor)
        Clicar(n.btnAdicionar)
    End Sub

    ''' <summary>Types and saves a one-operation note in the BOVESPA form, as a user does.</summary>
    Friend Shared Function Nota(ByVal numero As String, ByVal dia As String, ByVal cv As String, ByVal qtd As String, ByVal valor As String) As TaltaZo.F3NCorretagem
        Dim n = TaltaZo.My.MyProject.Forms.F3NCorretagem
        Cabecalho(n, numero, dia)
        ' Only Nota types the year; the other helpers leave TBAno as the form shows it.
        Digitar(n.TBAno, Ano)
        Operacao(n, cv, "PETR4", qtd, valor)
        Digitar(n.TBoxCBLC, valor)
        ' CBLC and net value take the operation's value, with D for a buy and C for a sale, so the
        ' totals agree and Nota needs no replies.
        Digitar(n.CBoxDC3, If(cv = "C", "D", "C"))
        Digitar(n.TBoxVLiqNota, valor)
        Digitar(n.CBoxDC2, If(cv = "C", "D", "C"))
        Clicar(n.btnSalvarNota)
        Return n
    End Function

    <Fact>
    Public Sub Digitar_e_salvar_notas_de_compra_e_venda()
        Dim f = ExercicioTests.AbrirNovo()
        f.NotaBovespaToolStripMenuItem.PerformClick()
        Dim n = Nota("1001", DiaDeMarco(0), "C", "100", "2500")
        Nota("1002", DiaDeMarco(2), "V", "50", "1300")
        ' Both saves end without a single message.
        Assert.Empty(Modais.Mensagens)
        Assert.Equal(2, tbNotas2.Rows.Count)
        Assert.Equal(2, tbOper2.Rows.Count)
        ' 100 bought minus 50 sold leaves 50 PETR4.
        Assert.Equal("50", Quantidade("PETR4"))
        ' Saving writes both the exercise file and its backup.
        Assert.Contains("PETR4", IO.File.ReadAllText(ArquivoDoExercicio()))
        Assert.Contains("PETR4", IO.File.ReadAllText(BackupDoExercicio()))
    End Sub

    Friend Shared Function Quantidade(ByVal item As String) As String
        ' The first row matching the item is read; an item with no row makes the (0) index throw.
        Return tbItemAt.Select("[Item.Ativo] = '" & item & "'")(0)("Quant").ToString()
    End Function

    ''' <summary>A new exercise with the two notes: 1001 buys 100 PETR4 for 2.500,00, 1002 sells 50 for 1.300,00.</summary>
    Friend Shared Function DuasNotas() As TaltaZo.F3NCorretagem
        Dim f = ExercicioTests.AbrirNovo()
        f.ToolBOVESPA.PerformClick()
        Nota("1001", DiaDeMarco(0), "C", "100", "2500")
        Return Nota("1002", DiaDeMarco(2), "V", "50", "1300")
    End Function

    <Fact>
    Public Sub Nota_sem_fechamento_ou_com_diferenca_recebe_aviso()
        Dim f = ExercicioTests.AbrirNovo()
        f.NotaBovespaToolStripMenuItem.PerformClick()
        Dim n = TaltaZo.My.MyProject.Forms.F3NCorretagem
        Cabecalho(n, "1001", DiaDeMarco(0))
        Operacao(n, "C", "PETR4", "100", "2500")
        ' Saving with no closing values gives exactly one warning, about the CBLC total.
        Clicar(n.btnSalvarNota)
        Assert.Contains("CBLC", Modais.Mensagens.Single())
        Digitar(n.TBoxCBLC, "2500")
        Digitar(n.CBoxDC3, "D")
        ' A CBLC of 2500 against a net value of 2400 brings the difference warning, and neither
        ' attempt stores a note.
        Digitar(n.TBoxVLiqNota, "2400")
        Digitar(n.CBoxDC2, "D")
        Clicar(n.btnSalvarNota)
        Assert.Contains("estão diferentes", Modais.Mensagens.Last())
        Assert.Equal(0, tbNotas2.Rows.Count)
    End Sub

    <Fact>
    Public Sub Navegar_pelas_notas_salvas()
        Dim n = DuasNotas()
        ' From the note just saved, the first btnDir shows 1001 with its single operation, and the
        ' next shows 1002.
        Clicar(n.btnDir)
        Assert.Equal("1001", n.TBoxNN.Text)
        Assert.Equal(1, n.DataGridView2.Rows.Count)
        Clicar(n.btnDir)
        Assert.Equal("1002", n.TBoxNN.Text)
        Clicar(n.btnEsq)
        Assert.Equal("1001", n.TBoxNN.Text)
        ' Column 5 of the operation grid holds the quantity, 100 for note 1001.
        Assert.Equal("100", n.DataGridView2.Rows(0).Cells(5).Value.ToString())
        ' Choosing a number in CBoxNNot loads that note just as the arrows do.
        n.CBoxNNot.SelectedItem = "1001"
        Assert.Equal("1001", n.TBoxNN.Text)
    End Sub

    <Fact>
    Public Sub Alterar_a_quantidade_de_uma_nota()
        Dim n = DuasNotas()
        n.CBoxNNot.SelectedItem = "1002"
        ' The 1002 operation is selected and erased before the new sale is added, so the altered
        ' note keeps one operation.
        n.DataGridView2.CurrentCell = n.DataGridView2.Rows(0).Cells(0)
        Clicar(n.btnApagarOper)
        Operacao(n, "V", "PETR4", "40", "1040")
        Digitar(n.TBoxCBLC, "1040")
        Digitar(n.CBoxDC3, "C")
        ' The net value is accepted formatted as 1.040,00, while CBLC takes the plain 1040.
        Digitar(n.TBoxVLiqNota, "1.040,00")
        Digitar(n.CBoxDC2, "C")
        Clicar(n.btnAlterar)
        Assert.Equal("Alterou a nota.", Modais.Mensagens.Last())
        ' 100 bought minus 40 sold gives 60, and the sale is stored as -40.
        Assert.Equal("60", Quantidade("PETR4"))
        Assert.Equal("-40", tbOper2.Select("Nota = '1002'")(0)("Quantidade").ToString())
    End Sub

    <Fact>
    Public Sub Deletar_uma_nota_reverte_a_carteira()
        Dim n = DuasNotas()
        n.CBoxNNot.SelectedItem = "1002"
        Modais.Responder(DialogResult.Yes)
        Clicar(n.btnDeletar)
        Assert.Equal(1, tbNotas2.Rows.Count)
        Assert.Equal(1, tbOper2.Rows.Count)
        ' With 1002 deleted its sale of 50 is undone, and the 100 from note 1001 remain.
        Assert.Equal("100", Quantidade("PETR4"))
    End Sub

    <Fact>
    Public Sub Apagar_nota_pelo_menu_principal()
        DuasNotas()
        ' The replies are the note number the menu command asks for and the Yes that confirms the
        ' deletion.
        Modais.Responder("1002", DialogResult.Yes)
        TaltaZo.My.MyProject.Forms.F1Principal.ApagarNotaDeCorretagemToolStripMenuItem.PerformClick()
        Assert.Equal(1, tbNotas2.Rows.Count)
        Assert.Equal("100", Quantidade("PETR4"))
    End Sub

    ''' <summary>A new exercise with note 1003, which buys 100 PETR4 for 2.500,00 and sells them for 2.600,00, both typed as ordinary.</summary>
    Friend Shared Function NotaDeDayTrade() As TaltaZo.F3NCorretagem
        ExercicioTests.AbrirNovo().ToolBOVESPA.PerformClick()
        Dim n = TaltaZo.My.MyProject.Forms.F3NCorretagem
        Cabecalho(n, "1003", DiaDeMarco(0))
        Operacao(n, "C", "PETR4", "100", "2500")
        Operacao(n, "V", "PETR4", "100", "2600")
        ' The closing is the 100 difference, 2600 sold minus 2500 bought, as a credit.
        Digitar(n.TBoxCBLC, "100")
        Digitar(n.CBoxDC3, "C")
        Digitar(n.TBoxVLiqNota, "100")
        Digitar(n.CBoxDC2, "C")
        Modais.Responder(DialogResult.Yes, DialogResult.Yes, DialogResult.Yes)
        Clicar(n.btnSalvarNota)
        Return n
    End Function

    <Fact>
    Public Sub Compra_e_venda_na_mesma_nota_sao_day_trade()
        NotaDeDayTrade()
        Assert.Equal(1, tbNotas2.Rows.Count)
        ' Though typed as ordinary, both operations are stored with DayTrade D, and the position
        ' returns to 0.
        Assert.All(tbOper2.Rows.Cast(Of DataRow)(), Sub(r) Assert.Equal("D", r("DayTrade")))
        Assert.Equal("0", Quantidade("PETR4"))
    End Sub
End Class
