Imports System.IO

Public Class ImpressaoTests
    ''' <summary>The text of the newest PDF that the printer stand-in wrote into $PRINT_OUT.</summary>
    Friend Shared Function UltimoPdf() As String
        ' Picks the PDF with the latest UTC write time in the PRINT_OUT folder; Last throws if
        ' there is none, and an unset variable gives Nothing, which GetFiles rejects.
        Dim pdf As String = Directory.GetFiles(Environment.GetEnvironmentVariable("PRINT_OUT"), "*.pdf").OrderBy(Function(p) File.GetLastWriteTimeUtc(p)).Last()
        ' The output argument - makes pdftotext write to standard output, which is read as UTF-8
        ' so accented words such as Prejuízo survive; redirection requires UseShellExecute to be
        ' False.
        Using p As Process = Process.Start(New ProcessStartInfo("pdftotext", "-enc UTF-8 """ & pdf & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True, .StandardOutputEncoding = Text.Encoding.UTF8})
            Return p.StandardOutput.ReadToEnd()
        End Using
    End Function

    Friend Shared Function Impressos() As Integer
        ' Counts every file in PRINT_OUT, not only PDFs; the tests compare this count before and
        ' after their clicks.
        Return Directory.GetFiles(Environment.GetEnvironmentVariable("PRINT_OUT")).Length
    End Function

    ''' <summary>Runs the Apuração of a new, empty exercise and opens the main window's print panel.</summary>
    Private Shared Function PainelDeImpressao() As TaltaZo.F1Principal
        Dim f = ExercicioTests.AbrirNovo()
        TaltaZo.Module1.iSelect = 3
        TaltaZo.My.MyProject.Forms.F5Apuracao.Show()
        TaltaZo.My.MyProject.Forms.F5Apuracao.btnATUALIZAR_PLANILHAS.PerformClick()
        f.SalvarRelatóriosEmArquivoPDFToolStripMenuItem.PerformClick()
        Assert.True(f.PanelIMP.Visible)
        ' With RadioButton1 checked, the output holds the exercise title and the results of COMUNS
        ' operations, as the two tests below check.
        f.RadioButton1.Checked = True
        Return f
    End Function

    <Fact>
    Public Sub Salvar_em_PDF_os_resultados()
        Dim f = PainelDeImpressao()
        Dim antes As Integer = Impressos()
        f.btnSaPDF.PerformClick()
        ' A single save adds exactly one file.
        Assert.Equal(antes + 1, Impressos())
        ' The title joins the investor name, the year and the kind of the exercise.
        Assert.Contains("Fulano_" & (Today.Year - 1) & " - Pessoa Física", UltimoPdf())
    End Sub

    <Fact>
    Public Sub Imprimir_os_resultados_na_impressora_escolhida()
        Dim f = PainelDeImpressao()
        Dim antes As Integer = Impressos()
        f.btnImpri.PerformClick()
        ' Printing also ends as a new PDF in PRINT_OUT, so the same count and text checks work for
        ' the printer.
        Assert.Equal(antes + 1, Impressos())
        Assert.Contains("Lucro / Prejuízo de Operações COMUNS", UltimoPdf())
    End Sub
End Class

Public Class ImpressaoDosFormulariosTests
    <Fact>
    Public Sub Custos_e_extratos_vao_para_a_impressora_e_operacoes_nao_convalidadas_sao_recusadas()
        ' Starts from the two notes BovespaTests.DuasNotas records and reuses the main form left
        ' in My.Forms.
        BovespaTests.DuasNotas()
        Dim f = TaltaZo.My.MyProject.Forms.F1Principal
        f.ToolCustos.PerformClick()
        Dim d = TaltaZo.My.MyProject.Forms.F3Despesas
        Digitar(d.TBDia, "15")
        Digitar(d.TBMes, "03")
        Digitar(d.TBDescricao, "Taxa de custodia")
        Digitar(d.TBValor, "12,50")
        Clicar(d.btnAdicionar)
        Dim antes As Integer = ImpressaoTests.Impressos()
        Clicar(d.btPDF)
        Clicar(d.btnImprimir)
        ' btPDF and btnImprimir each add one file, which gives antes + 2.
        Assert.Equal(antes + 2, ImpressaoTests.Impressos())
        Assert.Contains("Taxa de custodia", ImpressaoTests.UltimoPdf())
        d.Close()

        f.DividendosEJurosRecebidos.PerformClick()
        Dim x = TaltaZo.My.MyProject.Forms.F3Extrato
        Dim arquivo As String = NaPastaDoExercicio("extrato.txt")
        ' A two-line statement: an opening balance of 1.000,00, then a 120,00 dividend bringing it
        ' to 1.120,00.
        IO.File.WriteAllText(arquivo, "SALDO ANTERIOR 1.000,00" & vbCrLf & "15/03 DIVIDENDOS PETR4 120,00 1.120,00")
        Modais.Responder(arquivo)
        Clicar(x.btnProcurarArquivo)
        ' Three answers are given for the filtering, in order: the broker name, then two Yes
        ' confirmations.
        Modais.Responder("XP", DialogResult.Yes, DialogResult.Yes)
        Clicar(x.btnFiltrarDados)
        ' RDivideR is checked before btPDF so that the PDF holds the dividend line; it is the
        ' third file, antes + 3.
        x.RDivideR.Checked = True
        Clicar(x.btPDF)
        Assert.Equal(antes + 3, ImpressaoTests.Impressos())
        Assert.Contains("DIVIDENDOS PETR4", ImpressaoTests.UltimoPdf())
        x.Close()

        ' The operations are not convalidated, so F3Operacoes.btPDF and F3AnalisarItem.btnImprimir
        ' each give one incomplete-reports message and print nothing, which keeps the count at
        ' antes + 3.
        Modais.Responder()
        f.ToolRelOper.PerformClick()
        Clicar(TaltaZo.My.MyProject.Forms.F3Operacoes.btPDF)
        f.ToolAnalisar.PerformClick()
        TaltaZo.My.MyProject.Forms.F3AnalisarItem.CBoxItem.SelectedItem = "PETR4"
        Clicar(TaltaZo.My.MyProject.Forms.F3AnalisarItem.btnImprimir)
        Assert.Equal(2, Modais.Mensagens.Count)
        Assert.All(Modais.Mensagens, Sub(m) Assert.Contains("relatórios incompletos", m))
        Assert.Equal(antes + 3, ImpressaoTests.Impressos())
    End Sub
End Class

Public Class ImpressaoDaApuracaoTests
    <Fact>
    Public Sub Convalidado_imprime_e_salva_os_relatorios_da_apuracao()
        BovespaTests.DuasNotas()
        ' Convalidating with paid credits is what lets these reports print instead of giving the
        ' incomplete-reports message of the test above.
        CreditosTests.ConvalidarComCreditosPagos()
        Dim a = TaltaZo.My.MyProject.Forms.F5Apuracao
        Clicar(a.btnATUALIZAR_PLANILHAS)
        Dim antes As Integer = ImpressaoTests.Impressos()
        Modais.Responder()

        Dim f = TaltaZo.My.MyProject.Forms.F1Principal
        f.SalvarRelatóriosEmArquivoPDFToolStripMenuItem.PerformClick()
        ' The menu item is clicked again before each save so that the panel is shown and the next
        ' RadioButton choice applies.
        f.RadioButton2.Checked = True
        Clicar(f.btnSaPDF)
        Assert.Contains("PETR4", ImpressaoTests.UltimoPdf())
        f.SalvarRelatóriosEmArquivoPDFToolStripMenuItem.PerformClick()
        f.RadioButton3.Checked = True
        Clicar(f.btnSaPDF)
        Assert.Contains("FII", ImpressaoTests.UltimoPdf())

        ' Eight files from antes: the two saves above, then btnImprimir and btPDFRea, two on
        ' F5Desempenho and two on F5Simular.
        a.TabControl1.SelectedIndex = 4
        Clicar(a.btnImprimir)
        Clicar(a.btPDFRea)
        f.DesempenhoDosNegociosToolStripMenuItem.PerformClick()
        Clicar(TaltaZo.My.MyProject.Forms.F5Desempenho.btnImprimir)
        Clicar(TaltaZo.My.MyProject.Forms.F5Desempenho.btPDF)
        a.TabControl1.SelectedIndex = 2
        Clicar(a.btnSimular)
        Clicar(TaltaZo.My.MyProject.Forms.F5Simular.btnImprimir)
        Clicar(TaltaZo.My.MyProject.Forms.F5Simular.btnPDF)
        Assert.DoesNotContain(Modais.Mensagens, Function(m) m.Contains("relatórios incompletos") OrElse m.StartsWith("Exceção"))
        Assert.Equal(antes + 8, ImpressaoTests.Impressos())
        ' ToUpper lets the last PDF, written by F5Simular.btnPDF, match in any letter case.
        Assert.Contains("RENDA VARIÁVEL", ImpressaoTests.UltimoPdf().ToUpper())
    End Sub
End Class
