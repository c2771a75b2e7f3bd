Imports System.IO

Public Class ExercicioTests
    ''' <summary>
    ''' Ano is today's year minus one, and every expected label, file name and note date built in
    ''' this class follows from it.
    ''' </summary>
    Private Shared ReadOnly Ano As String = CStr(Today.Year - 1)

    ''' <summary>A second start, with the terms accepted, and a new exercise of Fulano for last year.</summary>
    Friend Shared Function AbrirNovo(Optional ByVal nome As String = "Fulano") As TaltaZo.F1Principal
        Dim f = Programa.IniciarComTermosAceitos()
        Novo(f, nome, Ano)
        Return f
    End Function

    ''' <summary>Exercício, Novo: a Pessoa Física exercise of that investor and year, left open.</summary>
    Friend Shared Sub Novo(ByVal f As TaltaZo.F1Principal, ByVal nome As String, ByVal ano As String)
        ' The menu click has to come first, because the F2Novo default instance is filled only
        ' after this click; the create button then writes the exercise.
        f.NovoExerc_ToolStripMenuItem.PerformClick()
        Dim novo = TaltaZo.My.MyProject.Forms.F2Novo
        novo.CBoxNome.Text = nome
        novo.CBoxAno.Text = ano
        novo.RadioButton1.Checked = True
        novo.btnCriarArquivoDeTrabalho.PerformClick()
        ' F2Novo is closed after the create button, so the new exercise stays open in the main
        ' form that AbrirNovo returns.
        novo.Close()
    End Sub

    <Fact>
    Public Sub Novo_Fechar_e_Abrir_o_exercicio()
        Dim f = AbrirNovo()
        Assert.True(File.Exists(ArquivoDoExercicio()))
        Assert.True(File.Exists(BackupDoExercicio()))
        Assert.Contains("Fulano_" & Ano, f.Lb_Ex_Aberto.Text)

        f.Fechar_ToolStripMenuItem.PerformClick()
        Assert.Contains("nenhum", f.Lb_Ex_Aberto.Text)

        ' The answers are given before the click: OK for the open dialog, then the path it
        ' returns.
        Modais.Responder(DialogResult.OK, ArquivoDoExercicio())
        f.Abrir_ToolStripMenutem2.PerformClick()
        Assert.Contains("Fulano_" & Ano, f.Lb_Ex_Aberto.Text)
        ' ArqSelec holds only the file name, without the folder that ArquivoDoExercicio includes.
        Assert.Equal("Fulano_" & Ano & ".xml", TaltaZo.Module1.ArqSelec)
    End Sub

    <Fact>
    Public Sub Abrir_sem_pasta_de_investidor_avisa()
        Dim f = Programa.IniciarComTermosAceitos()
        f.Abrir_ToolStripMenutem2.PerformClick()
        ' Single requires the missing investor folder to produce exactly one message.
        Assert.Contains("Não há pasta de investidor", Modais.Mensagens.Single())
    End Sub
End Class
