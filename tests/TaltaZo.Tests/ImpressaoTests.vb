Imports System.IO

Public Class ImpressaoTests
    ''' <summary>The text of the newest PDF that the printer stand-in wrote into $PRINT_OUT.</summary>
    Friend Shared Function UltimoPdf() As String
        Dim pdf As String = Directory.GetFiles(Environment.GetEnvironmentVariable("PRINT_OUT"), "*.pdf").OrderBy(Function(p) File.GetLastWriteTimeUtc(p)).Last()
        Using p As Process = Process.Start(New ProcessStartInfo("pdftotext", "-enc UTF-8 """ & pdf & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True, .StandardOutputEncoding = Text.Encoding.UTF8})
            Return p.StandardOutput.ReadToEnd()
        End Using
    End Function

    Friend Shared Function Impressos() As Integer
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
        f.RadioButton1.Checked = True
        Return f
    End Function

    <Fact>
    Public Sub Salvar_em_PDF_os_resultados()
        Dim f = PainelDeImpressao()
        Dim antes As Integer = Impressos()
        f.btnSaPDF.PerformClick()
        Assert.Equal(antes + 1, Impressos())
        Assert.Contains("Fulano_" & (Today.Year - 1) & " - Pessoa Física", UltimoPdf())
    End Sub

    <Fact>
    Public Sub Imprimir_os_resultados_na_impressora_escolhida()
        Dim f = PainelDeImpressao()
        Dim antes As Integer = Impressos()
        f.btnImpri.PerformClick()
        Assert.Equal(antes + 1, Impressos())
        Assert.Contains("Lucro / Prejuízo de Operações COMUNS", UltimoPdf())
    End Sub
End Class
