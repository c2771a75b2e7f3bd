Imports TaltaZo.Module1

Public Class ImportacaoTests
    Private Shared ReadOnly Ano As String = CStr(Today.Year - 1)

    ''' <summary>
    ''' Writes a one-note text file with CRLF breaks into the exercise folder: note 1001 on a March
    ''' day of Ano, one spot buy of 100 at 25,00, which is 2.500,00 debited, and every fee zero, so
    ''' the net to settle equals the operation value.
    ''' </summary>
    Friend Shared Function ArquivoDeNotas() As String
        Dim dia As String = BovespaTests.DiaDeMarco(0) & "/03/" & Ano
        Dim arquivo As String = NaPastaDoExercicio("notas.txt")
        IO.File.WriteAllText(arquivo, String.Join(vbCrLf, {
            "NOTA DE CORRETAGEM",
            "NR. NOTA FOLHA DATA PREGAO",
            "1001 1 " & dia,
            "XP INVESTIMENTOS CCTVM S/A",
            "NEGOCIOS REALIZADOS",
            "Q NEGOCIACAO C/V TIPO MERCADO PRAZO ESPECIFICACAO DO TITULO OBS QUANTIDADE PRECO/AJUSTE VALOR OPERACAO/AJUSTE D/C",
            "1-BOVESPA C VISTA PETROBRAS PN 100 25,00 2.500,00 D",
            "RESUMO DOS NEGOCIOS",
            "VALOR DAS OPERACOES 2.500,00",
            "RESUMO FINANCEIRO",
            "VALOR LIQUIDO DAS OPERACOES 2.500,00 D",
            "TAXA DE LIQUIDACAO 0,00 D",
            "TAXA DE REGISTRO 0,00 D",
            "TOTAL CBLC 2.500,00 D",
            "EMOLUMENTOS 0,00 D",
            "TOTAL BOVESPA / SOMA 0,00 D",
            "CORRETAGEM 0,00 D",
            "ISS 0,00 D",
            "OUTRAS 0,00 C",
            "LIQUIDO PARA " & dia & " 2.500,00 D"}))
        Return arquivo
    End Function

    <Fact>
    Public Sub Notas_de_um_arquivo_de_texto_com_o_esquema_criado_pelo_usuario()
        ExercicioTests.AbrirNovo().ToolBOVESPA.PerformClick()
        Dim n = TaltaZo.My.MyProject.Forms.F3NCorretagem
        Modais.Responder(ArquivoDeNotas())
        ' The path answers the file dialog that btnProcurarArquivo opens; the Yes below answers
        ' the question btnFiltrarDados asks before it filters.
        Clicar(n.btnProcurarArquivo)
        Modais.Responder(DialogResult.Yes)
        Clicar(n.btnFiltrarDados)
        ' No esquema has been saved for this layout, so the filtering stops and the form first
        ' asks for the note number.
        Assert.Contains("FALTA UM ESQUEMA", Modais.Mensagens.Last())
        Assert.Equal("NUMERO DA NOTA", n.LbProcur.Text)
        Marcar(n, 2, 0)
        Marcar(n, 2, 2)
        ' The partial esquema is saved and filtering runs again, so the form now asks for the
        ' closing values.
        Clicar(n.btnSave)
        Modais.Responder(DialogResult.Yes)
        Clicar(n.btnFiltrarDados)
        Assert.Contains("FALTAM OS DADOS DE FECHAMENTO", Modais.Mensagens.Last())
        ' Each closing value the form asks for is on the line it proposes, in its field that holds money.
        Do While n.btnGrava.Enabled AndAlso n.PaLinhas.Visible
            ' The proposed line is the current LBLinha selection; selecting it again makes dgvC
            ' hold that line's fields before the money field is looked for.
            Dim linha As Integer = n.LBLinha.SelectedIndex
            n.LBLinha.SelectedIndex = linha
            ' The money field is the first one whose text ends in a comma and two digits, such as
            ' 2.500,00; if none matches, FindIndex gives -1, and Cells(-1) inside Marcar throws.
            Marcar(n, linha, n.dgvC.Rows(0).Cells.Cast(Of DataGridViewCell)().ToList().FindIndex(Function(c) c.Value.ToString() Like "*,##"))
        Loop
        Clicar(n.btnSave)
        Modais.Responder(DialogResult.Yes)
        Clicar(n.btnFiltrarDados)
        Assert.Contains("C O N C L U I D A", Modais.Mensagens.Last())
        ' The imported note keeps the number 1001 read from the text.
        Assert.Equal("1001", tbNotas2.Rows.Cast(Of DataRow)().Single()(0))
        Dim op = tbOper2.Rows.Cast(Of DataRow)().Single()
        ' A buy is stored with a negative operation value, -2.500,00, while its quantity stays
        ' positive at 100.
        Assert.Equal({"C", "VISTA", "PETROBRAS PN", "100", "-2.500,00"}, {op("CV"), op("Mercado"), op("Item.Ativo"), op("Quantidade"), op("Vr.Operação")})
        ' The key passed to BCcl.DK2 is column 12 of the operation row joined to the note number
        ' with a semicolon.
        Assert.Equal("0100", BCcl.DK2(op(12).ToString() & ";1001"))
        Assert.Equal("100", BovespaTests.Quantidade("PETROBRAS PN"))

        ' A last page cut short while copying stops the filtering with its message.
        IO.File.AppendAllText(NaPastaDoExercicio("notas.txt"), vbCrLf & "NOTA DE CORRETAGEM" & vbCrLf & "NR. NOTA FOLHA DATA PREGAO")
        ' Responder is called with no answers so that Single below sees only this filtering's
        ' message.
        Modais.Responder()
        Clicar(n.btnFiltrarDados)
        Assert.Contains("FILTRAGEM INTERROMPIDA", Modais.Mensagens.Single())
    End Sub

    <Fact>
    Public Sub Planilha_InfoCEI_vira_nota_provisoria_que_impede_a_apuracao()
        Dim f = ExercicioTests.AbrirNovo()
        f.ToolBOVESPA.PerformClick()
        Dim n = TaltaZo.My.MyProject.Forms.F3NCorretagem
        Dim arquivo As String = NaPastaDoExercicio("infocei.txt")
        ' A sheet with one header, one trade line (date, C/V, market, code, name, quantity, price,
        ' total) and a Total line; unlike the note file, it needs no esquema or confirmation.
        IO.File.WriteAllText(arquivo, String.Join(vbCrLf, {"Data Negócio C/V Mercado Prazo Código Especificação do Ativo Quantidade Preço Valor Total",
            BovespaTests.DiaDeMarco(0) & "/03/" & Ano & " C Mercado a Vista PETR4 PETROBRAS PN 100 25,00 2.500,00", "Total 2.500,00"}))
        Modais.Responder(arquivo)
        Clicar(n.btnProcurarArquivo)
        Clicar(n.btnFiltrarDados)
        Assert.Contains("C O N C L U I D A", Modais.Mensagens.Last())
        ' The sheet carries no note number, so the note is numbered P001, and the asset is stored
        ' by its code rather than its name.
        Assert.Equal("P001", tbNotas2.Rows.Cast(Of DataRow)().Single()(0))
        Assert.Equal("PETR4", tbOper2.Rows.Cast(Of DataRow)().Single()("Item.Ativo"))
        n.Close()

        ' Running the Apuração from Carteira while the provisional note exists gives a message
        ' naming NOTA PROVISÓRIA.
        f.ToolCarteira.PerformClick()
        Modais.Responder()
        Clicar(TaltaZo.My.MyProject.Forms.F5Apuracao.btnATUALIZAR_PLANILHAS)
        Assert.Contains(Modais.Mensagens, Function(m) m.Contains("NOTA PROVISÓRIA"))
    End Sub

    <Fact>
    Public Sub Planilha_InfoCEI_que_termina_numa_operacao_importa_todas()
        ExercicioTests.AbrirNovo().ToolBOVESPA.PerformClick()
        Dim n = TaltaZo.My.MyProject.Forms.F3NCorretagem
        Dim arquivo As String = NaPastaDoExercicio("infocei.txt")
        Dim dia As String = BovespaTests.DiaDeMarco(0) & "/03/" & Ano
        ' This file ends right after the second trade line and has no Total line, yet both trades
        ' must be imported.
        IO.File.WriteAllText(arquivo, String.Join(vbCrLf, {"Data Negócio C/V Mercado Prazo Código Especificação do Ativo Quantidade Preço Valor Total",
            dia & " C Mercado a Vista PETR4 PETROBRAS PN 100 25,00 2.500,00", dia & " C Mercado a Vista VALE3 VALE ON 10 60,00 600,00"}))
        Modais.Responder(arquivo)
        Clicar(n.btnProcurarArquivo)
        Clicar(n.btnFiltrarDados)
        ' Sorting the names makes the check independent of the row order in tbOper2.
        Assert.Equal({"PETR4", "VALE3"}, tbOper2.Rows.Cast(Of DataRow)().Select(Function(r) r("Item.Ativo").ToString()).OrderBy(Function(s) s))
    End Sub

    <Fact>
    Public Sub Planilha_xls_e_recusada()
        ExercicioTests.AbrirNovo().ToolBOVESPA.PerformClick()
        Dim n = TaltaZo.My.MyProject.Forms.F3NCorretagem
        ' The path is typed into TBoxArquivo instead of going through the dialog, and no such file
        ' is written; the .xls name alone leads to the refusal.
        n.TBoxArquivo.Text = NaPastaDoExercicio("notas.xls")
        Clicar(n.btnFiltrarDados)
        Assert.Contains("arquivos de TEXTO", Modais.Mensagens.Single())
        Assert.Equal(0, tbNotas2.Rows.Count)
    End Sub

    ''' <summary>Marks, in the esquema panel, the field of a line of the text as the data the form asks for.</summary>
    Private Shared Sub Marcar(ByVal n As TaltaZo.F3NCorretagem, ByVal linha As Integer, ByVal campo As Integer)
        ' Selects the text line, then makes field campo of dgvC's single row both current and
        ' selected before btnGrava records it; two Yes answers are given for its confirmations.
        n.LBLinha.SelectedIndex = linha
        n.dgvC.CurrentCell = n.dgvC.Rows(0).Cells(campo)
        n.dgvC.Rows(0).Cells(campo).Selected = True
        Modais.Responder(DialogResult.Yes, DialogResult.Yes)
        Clicar(n.btnGrava)
    End Sub

    ''' <summary>
    ''' Marks, in the BM&amp;F form's esquema panel, each datum the form asks for: the note's number
    ''' and date, each field of the operation line, then each closing value, on the line the form
    ''' proposes, in the money field after its search word.
    ''' </summary>
    Private Shared Sub MarcarEsquemaBMF(ByVal n As TaltaZo.F3NCorretagem_2)
        ' The prompts of the operation line are matched by prefix against LbProcur, and a match's
        ' index is also its field on that line: a Quantidade prompt gives index 3, the 1 in C
        ' WINJ20 15/04/yyyy 1 100.000,0000 NORMAL 20,00 C 1,00.
        Dim operacao = {"""C"" ou ""V""", "o Nome do Ativo", "a Data de Vencimento", "a Quantidade", "o Preço", "Tipo", "o Valor da Operação", """D"" ou ""C""", "a Taxa"}
        Do While n.btnGrava.Enabled AndAlso n.PaLinhas.Visible
            Dim pedido As String = n.LbProcur.Text
            ' Math.Max keeps the line at 0 when LBLinha has no selection and returns -1.
            Dim linha As Integer = Math.Max(n.LBLinha.SelectedIndex, 0)
            Dim campo As Integer = Array.FindIndex(operacao, Function(k) pedido.StartsWith(k))
            If pedido = "NUMERO DA NOTA" OrElse pedido = "DATA DO PREGAO" Then
                linha = 2 : campo = If(pedido = "NUMERO DA NOTA", 0, 2)
            ElseIf campo >= 0 Then
                linha = 5
            Else
                n.LBLinha.SelectedIndex = linha
                Dim campos = n.dgvC.Rows(0).Cells.Cast(Of DataGridViewCell)().Select(Function(c) c.Value.ToString()).ToList()
                ' A closing value is looked for from the field the search word begins with: if it
                ' begins with TOTAL, then on OUTROS 0,00 TOTAL LIQUIDO DA NOTA 19,00 C the 0,00 is
                ' skipped and 19,00 is picked; Outros prompts search from field 0, and a search
                ' word with no match also gives 0 through Max.
                Dim inicio As Integer = If(pedido.StartsWith("Outros"), 0, Math.Max(0, campos.FindIndex(Function(c) n.TBPalavra.Text.StartsWith(c))))
                campo = campos.FindIndex(inicio, Function(c) c Like "*,##")
            End If
            n.LBLinha.SelectedIndex = linha
            n.dgvC.CurrentCell = n.dgvC.Rows(0).Cells(campo)
            n.dgvC.Rows(0).Cells(campo).Selected = True
            Modais.Responder(DialogResult.Yes, DialogResult.Yes)
            Clicar(n.btnGrava)
            ' An unchanged prompt with btnGrava still enabled means the mark was refused; throwing
            ' with the messages keeps the loop from repeating the same mark forever.
            If n.LbProcur.Text = pedido AndAlso n.btnGrava.Enabled Then Throw New InvalidOperationException("O esquema recusou " & pedido & ": " & String.Join("|", Modais.Mensagens))
        Loop
        Clicar(n.btnSave)
        Modais.Responder(DialogResult.Yes)
        Clicar(n.btnFiltrarDados)
    End Sub

    <Fact>
    Public Sub Notas_BMF_de_um_arquivo_de_texto_e_recusa_de_notas_BOVESPA()
        Dim n = FuturoTests.FormularioComCorretora()
        Dim dia As String = BovespaTests.DiaDeMarco(0) & "/03/" & Ano
        ' The BOVESPA note file is fed to the BM&F form first, which must refuse it with a message
        ' naming BOVESPA and save nothing.
        Modais.Responder(ArquivoDeNotas())
        Clicar(n.btnProcurarArquivo)
        Modais.Responder(DialogResult.Yes)
        Clicar(n.btnFiltrarDados)
        Assert.Contains(Modais.Mensagens, Function(m) m.Contains("BOVESPA"))
        Assert.Equal(0, tbNotaFu.Rows.Count)

        Dim arquivo As String = NaPastaDoExercicio("bmf.txt")
        ' The same note that FuturoTests.NotaDeFuturo types by hand: 1 WINJ20 bought, 20,00
        ' credited, a fee of 1,00 and a net of 19,00 C.
        IO.File.WriteAllText(arquivo, String.Join(vbCrLf, {
            "NOTA DE CORRETAGEM",
            "NR. NOTA FOLHA DATA PREGAO",
            "2001 1 " & dia,
            "XP INVESTIMENTOS CCTVM S/A",
            "C/V MERCADORIA VENCIMENTO QUANTIDADE PRECO/AJUSTE TIPO NEGOCIO VALOR OPERACAO/AJUSTE D/C TAXA OPERACIONAL",
            "C WINJ20 15/04/" & Ano & " 1 100.000,0000 NORMAL 20,00 C 1,00",
            "VALOR DOS NEGOCIOS 20,00 C",
            "TAXA REGISTRO BM&F 0,00 D",
            "TAXAS BM&F EMOL+F.GAR 0,00 D",
            "IRRF 0,00",
            "IRRF DAYTRADE 0,00",
            "+OUTROS CUSTOS 0,00 I.S.S 0,00",
            "OUTROS 0,00 TOTAL LIQUIDO DA NOTA 19,00 C"}))
        Modais.Responder(arquivo)
        Clicar(n.btnProcurarArquivo)
        Modais.Responder(DialogResult.Yes)
        Clicar(n.btnFiltrarDados)
        Assert.Contains("FALTA UM ESQUEMA", Modais.Mensagens.Last())
        ' Each round saves the esquema and filters again, so a later round answers whatever is
        ' still asked; after three rounds, or as soon as a note is saved or the panel is hidden,
        ' the loop stops.
        For rodada As Integer = 1 To 3
            If tbNotaFu.Rows.Count > 0 OrElse Not n.PaLinhas.Visible Then Exit For
            MarcarEsquemaBMF(n)
        Next
        Assert.Equal("2001", tbNotaFu.Rows.Cast(Of DataRow)().Single()(0))
        Dim op = tbOper2.Rows.Cast(Of DataRow)().Single()
        ' The imported operation gets the same suffixed name and values as the one typed in
        ' FuturoTests.
        Assert.Equal({"FUTURO", "WINJ20C1", "1", "20,00", "C"}, {op("Mercado"), op("Item.Ativo"), op("Quantidade"), op("Vr.Operação"), op("DC")})
    End Sub
End Class
