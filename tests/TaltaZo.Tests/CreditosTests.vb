Imports TaltaZo.Module1

Public Class CreditosTests
    ''' <summary>The two BOVESPA notes, the Carteira worked out, and F6SuaConta open from the menu.</summary>
    Friend Shared Function SuaConta() As TaltaZo.F6SuaConta
        BovespaTests.DuasNotas()
        Return AbrirSuaConta()
    End Function

    Friend Shared Function AbrirSuaConta() As TaltaZo.F6SuaConta
        Dim f = TaltaZo.My.MyProject.Forms.F1Principal
        ' iSelect is set to 3 before F5Apuracao is shown. The planilhas are then updated and the
        ' form closed, so F6SuaConta opens over updated tables.
        iSelect = 3
        TaltaZo.My.MyProject.Forms.F5Apuracao.Show()
        Clicar(TaltaZo.My.MyProject.Forms.F5Apuracao.btnATUALIZAR_PLANILHAS)
        TaltaZo.My.MyProject.Forms.F5Apuracao.Close()
        f.ToolSuaconta.PerformClick()
        Return TaltaZo.My.MyProject.Forms.F6SuaConta
    End Function

    ''' <summary>Types the Captcha's number on the form's keypad.</summary>
    Friend Shared Sub DigitarImagem(ByVal c As TaltaZo.F6SuaConta, ByVal numero As String)
        ' Find searches nested controls for btn0 to btn9, and the (0) index throws if a digit
        ' button is missing.
        Dim teclas = Enumerable.Range(0, 10).Select(Function(i) CType(c.Controls.Find("btn" & i, True)(0), Button)).ToList()
        For Each digito As Char In numero
            ' Each digit is matched against a button's Text, so a character with no button makes
            ' First throw.
            Clicar(teclas.First(Function(b) b.Text = digito))
        Next
    End Sub

    Friend Shared Sub ConvalidarComCreditosPagos()
        Dim c = AbrirSuaConta()
        ' Pago is set only for this request. Finally clears it even when Pedir throws, so later
        ' tests meet an unpaid service.
        PegaKR.webserv.Pago = True
        Try
            Pedir(c, "12345678")
        Finally
            PegaKR.webserv.Pago = False
        End Try
    End Sub

    ''' <summary>Fills in the user, the password and the Captcha's number, as each request needs.</summary>
    Friend Shared Sub Identificar(ByVal c As TaltaZo.F6SuaConta, ByVal senha As String)
        Digitar(c.CBUsuario, "fulano")
        Digitar(c.TBSenha, senha)
        ' btnLimpar comes before the keypad digits, the same order the three-attempt test uses on
        ' each try.
        Clicar(c.btnLimpar)
        DigitarImagem(c, c.Captcha1.CaptchaText)
    End Sub

    Friend Shared Sub Pedir(ByVal c As TaltaZo.F6SuaConta, ByVal senha As String)
        Identificar(c, senha)
        Clicar(c.btnUsarC)
    End Sub

    <Fact>
    Public Sub Imagem_e_tentativas_erradas_seguem_a_regra_de_3()
        Dim c = SuaConta()
        ' Before any try LbFaltam shows 2.
        Assert.Equal("2", c.LbFaltam.Text)
        Assert.Matches("^[0-9]{4}$", c.Captcha1.CaptchaText)
        Dim anterior As String = c.Captcha1.CaptchaText
        Clicar(c.btnOutro)
        Assert.Matches("^[0-9]{4}$", c.Captcha1.CaptchaText)
        Assert.NotEqual(anterior, c.Captcha1.CaptchaText)
        Digitar(c.CBUsuario, "fulano")
        Digitar(c.TBSenha, "curta")
        DigitarImagem(c, c.Captcha1.CaptchaText)
        ' The correct Captcha with a password under 8 characters is refused for its length.
        Clicar(c.btnUsarC)
        Assert.Contains("mínimo 8", Modais.Mensagens.Last())
        Digitar(c.TBSenha, "12345678")
        For i As Integer = 1 To 3
            Clicar(c.btnLimpar)
            ' The typed number is 0000, or 1111 when the Captcha is 0000, so each of the three
            ' tries is wrong.
            DigitarImagem(c, If(c.Captcha1.CaptchaText = "0000", "1111", "0000"))
            Clicar(c.btnUsarC)
        Next
        Assert.Contains("3 tentativas inválidas", Modais.Mensagens.Last())
        ' After the third wrong try the 3-attempts message is the last one and the form is hidden.
        Assert.False(c.Visible)
    End Sub

    <Fact>
    Public Sub Usar_creditos_sem_saldo_registra_o_pedido_e_pode_cancelar_ou_refazer()
        Dim c = SuaConta()
        Pedir(c, "12345678")
        ' Without paid credits the request is refused as insufficient. Still, one row is stored in
        ' each of tb1Odide and tb2Odide, row 2 of tbCentss holds N, and the red label shows on
        ' F1Principal.
        Assert.Contains("insuficiente", Modais.Mensagens.Last())
        Assert.Equal(1, tb1Odide.Rows.Count)
        Assert.Equal(1, tb2Odide.Rows.Count)
        Assert.Equal("N", tbCentss.Rows(2).Item(0))
        Assert.True(TaltaZo.My.MyProject.Forms.F1Principal.lbVermelho.Visible)
        Assert.True(c.PPedNaoE.Visible)

        ' Responder is called with no replies before btnRefazer, which again ends with the
        ' insufficient message.
        Modais.Responder()
        Identificar(c, "12345678")
        Clicar(c.btnRefazer)
        Assert.Contains("insuficiente", Modais.Mensagens.Last())

        Modais.Responder(DialogResult.Yes)
        Identificar(c, "12345678")
        ' Cancelling, confirmed with Yes, hides PPedNaoE and sets row 2 of tbCentss back to S.
        Clicar(c.btnCancelar)
        Assert.False(c.PPedNaoE.Visible)
        Assert.Equal("S", tbCentss.Rows(2).Item(0))
    End Sub

    <Fact>
    Public Sub Com_creditos_pagos_a_convalidacao_assina_as_notas_como_pagas()
        BovespaTests.DuasNotas()
        ConvalidarComCreditosPagos()
        Assert.Contains(Modais.Mensagens, Function(m) m.Contains("CONCLUIDA"))
        Assert.Equal("S", tbCentss.Rows(2).Item(0))
        For Each operacao As DataRow In tbOper2.Rows
            ' Column 12 joined with the note number in column 0 reads back as 1010, the result DK2
            ' gives for a KR3 code in CodecTests.
            Assert.Equal("1010", BCcl.DK2(operacao.Item(12).ToString() & ";" & operacao.Item(0).ToString()))
        Next
        ' The convalidation leaves F5Apuracao on screen.
        Assert.True(TaltaZo.My.MyProject.Forms.F5Apuracao.Visible)
    End Sub
End Class

Public Class BonusTests
    Private Shared Function Bonus() As TaltaZo.F1Bonus
        Programa.IniciarComTermosAceitos().BonusToolStripMenuItem.PerformClick()
        Return TaltaZo.My.MyProject.Forms.F1Bonus
    End Function

    Private Shared Function Soma(ByVal b As TaltaZo.F1Bonus) As String
        ' Lb1mais2 holds a sum such as 3+4=. Removing = and splitting at + gives 3 and 4, so Soma
        ' returns 7.
        Dim partes = b.Lb1mais2.Text.Replace("=", "").Split("+"c)
        Return CStr(CInt(partes(0)) + CInt(partes(1)))
    End Function

    <Fact>
    Public Sub Soma_errada_e_login_vazio_sao_recusados()
        Dim b = Bonus()
        Digitar(b.CBUsuario, "fulano")
        ' One more than the right sum is a wrong answer in every case.
        Digitar(b.TBSoma, CStr(CInt(Soma(b)) + 1))
        Clicar(b.btnSolicitar)
        Assert.Contains("Soma errada", Modais.Mensagens.Last())
        Digitar(b.CBUsuario, "")
        Digitar(b.TBSoma, Soma(b))
        Clicar(b.btnSolicitar)
        Assert.Contains("LOGIN", Modais.Mensagens.Last())
    End Sub

    <Fact>
    Public Sub Soma_certa_pede_o_bonus_ao_servico()
        Dim b = Bonus()
        Digitar(b.CBUsuario, "fulano")
        Digitar(b.TBSoma, Soma(b))
        Clicar(b.btnSolicitar)
        ' With the service unpaid, the request is refused as an unregistered user; the same click
        ' with Pago set earns 10 credits.
        Assert.Contains("Usuário não cadastrado", Modais.Mensagens.Last())

        PegaKR.webserv.Pago = True
        Try
            Clicar(b.btnSolicitar)
        Finally
            PegaKR.webserv.Pago = False
        End Try
        Assert.Contains("Você ganhou 10 créditos", Modais.Mensagens.Last())
    End Sub
End Class

Public Class ConvalidacaoInterrompidaTests
    ''' <summary>Marks each credits request of a table as a convalidation that stopped midway.</summary>
    Private Shared Sub Interromper(ByVal t As DataTable)
        For Each r As DataRow In t.Rows
            ' Column 1 is decoded, its fields 7 and 8 are replaced, and the text is encoded again
            ' with KR1. A row with fewer than nine fields makes the assignment throw.
            Dim campos() As String = BCcl.DK(r.Item(1).ToString()).Split(";"c)
            campos(7) = "sim" : campos(8) = "em processo"
            r.Item(1) = BCcl.KR1(String.Join(";", campos))
        Next
    End Sub

    <Fact>
    Public Sub Pedido_em_processo_avisa_no_inicio_e_Abrir_volta_a_Sua_Conta()
        Dim c = CreditosTests.SuaConta()
        CreditosTests.Pedir(c, "12345678")
        Interromper(tb1Odide)
        Interromper(tb2Odide)
        ' The exercise is written, and ds2 goes to aabcini.xml, so the restart below reads the
        ' interrupted request.
        WRITE_XML_NO_ARQUIVO()
        ds2.WriteXml("C:\TaltaZo\aabcini.xml")
        ' The path is read before the restart, while the written exercise is still the open one.
        Dim arquivo As String = ArquivoDoExercicio()

        Modais.Responder()
        Dim f = Programa.Iniciar()
        ' Starting the program shows a single message naming the interrupted convalidation.
        Assert.Contains("INTERROMPIDA", Modais.Mensagens.Single())

        ' OK and the path answer the open dialog, and opening that exercise brings F6SuaConta
        ' back.
        Modais.Responder(DialogResult.OK, arquivo)
        f.Abrir_ToolStripMenutem2.PerformClick()
        Assert.True(TaltaZo.My.MyProject.Forms.F6SuaConta.Visible)
    End Sub
End Class
