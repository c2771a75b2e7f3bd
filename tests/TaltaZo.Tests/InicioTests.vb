Imports System.IO

Public Class InicioTests
    <Fact>
    Public Sub Primeiro_inicio_mostra_termos_e_segundo_le_aabcini()
        ' The fresh folder has no aabcini.xml yet, so the first start shows the terms and then
        ' writes that file.
        Dim pasta As String = Programa.NovaUnidade()
        Modais.Responder()
        Dim f = Programa.Iniciar()
        Assert.True(f.PanelTer.Visible)
        Assert.True(File.Exists(Path.Combine(pasta, "aabcini.xml")))
        f.RBNaoAceito.Checked = True
        Assert.False(f.MenuStrip1.Enabled)
        Assert.Contains("Agradecemos", Modais.Mensagens.Single())
        f.RBLiEAceito.Checked = True
        Assert.True(f.MenuStrip1.Enabled)
        Assert.True(TaltaZo.My.MyProject.Forms.F1Exercicio.Visible)

        ' The second start reads aabcini.xml, so the terms stay hidden, the menu is enabled and no
        ' message appears.
        Modais.Responder()
        f = Programa.Iniciar()
        Assert.False(f.PanelTer.Visible)
        Assert.True(f.MenuStrip1.Enabled)
        Assert.False(f.LbEstaDi.Visible)
        Assert.Empty(Modais.Mensagens)
    End Sub
End Class
