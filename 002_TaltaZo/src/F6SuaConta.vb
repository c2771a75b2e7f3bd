Imports System.Text
Imports System.Security.Cryptography

''' <summary>
''' Form for spending account credits to validate the open Exercise's operation records: it shows
''' counts and bonus, keeps at most one pending order per Exercise in tb1Odide/tb2Odide, checks
''' user, password and an image code typed on a shuffled keypad, and sends an MD5-prefixed encoded
''' order to the PegaKR web service.
''' </summary>
Public Class F6SuaConta
    Dim iEnviar As Integer
    ''' <summary>
    ''' Semicolon-joined record of eleven order fields, built from ArrP1, ArrP2 or ArrRe just before
    ''' it is encoded or stored in column 1 of the order tables; callers clear it once it has been
    ''' used.
    ''' </summary>
    Dim sEnviar As String
    ''' <summary>
    ''' Set by MOSTRAR_OU_NÃO_MOSTRAR_PEDIDO_NAO_EFETIVADO to the tb1Odide row of the pending order,
    ''' and by PROCURAR_PARA_SALVAR_NA_TABELA_tb1Odide to the row it is about to overwrite.
    ''' </summary>
    Dim iLiPe1Od As Integer         '<-1(menos 1) se ainda não foi salva/<>-1 está salva
    ''' <summary>
    ''' Only PROCURAR_PARA_SALVAR_NA_TABELA_tb2Odide sets this, to the tb2Odide row whose column 1
    ''' it then replaces.
    ''' </summary>
    Dim iLiPe2Od As Integer         '<-1(menos 1) se ainda não foi salva/<>-1 está salva
    ''' <summary>
    ''' Eleven slots (0 to 10), one per field of a new order built in BOTAO_USAR_CREDITOS; the same
    ''' layout is split back out of tb1Odide, where exactly 11 fields are required.
    ''' </summary>
    Dim ArrP1(10) As String
    ''' <summary>
    ''' Fields of the order last parsed from tb1Odide by
    ''' MOSTRAR_OU_NÃO_MOSTRAR_PEDIDO_NAO_EFETIVADO; btnRefazer and btnCancelar compare against it,
    ''' and index 2 (order timestamp) is the source of the row key sKR1QPed.
    ''' </summary>
    Dim ArrP2(10) As String
    ''' <summary>
    ''' Digits typed with the keypad buttons, at most four, mirrored into LbNTenta; TENTATIVAS
    ''' compares LbNTenta with Captcha1.CaptchaText.
    ''' </summary>
    Dim sLbNTent As String
    ''' <summary>
    ''' User name written as column 2 when an order row is added; it comes from the first combo
    ''' entry on load, from CBUsuario_Leave, or from btnOK.
    ''' </summary>
    Dim sUsuario As String
    ''' <summary>
    ''' Order fields rebuilt from the web-service reply (its first 11 of 12 fields), or copied from
    ''' ArrP2 when cancelling, before being saved back over the order row.
    ''' </summary>
    Dim ArrRe(10) As String
    ''' <summary>
    ''' Key compared with column 3 of tb1Odide and tb2Odide to find the row to update; it is
    ''' BCcl.KR1 of the order's timestamp field, which is the same value BOTAO_USAR_CREDITOS put in
    ''' column 3 as BCcl.KR1(sDtAgora).
    ''' </summary>
    Dim sKR1QPed As String
    ''' <summary>
    ''' Set to "nao" only while btnCancelar_Click runs PREPARADO_PARA_ENVIAR, so cancelling skips
    ''' the wallet, password and image-code checks.
    ''' </summary>
    Dim sFazPedi As String = "sim"
    ''' <summary>
    ''' Password for the pending order's user, read from tb1Ilepa column 1, or taken from field 11
    ''' of a valid web-service reply and then stored for that user.
    ''' </summary>
    Dim sSenha As String
    ''' <summary>
    ''' Text made of the Exercise name, the marker " Texto-código: =====" and the encoded payload;
    ''' emptied when the password is missing or the order is cancelled.
    ''' </summary>
    Dim sVaiVem As String
    ''' <summary>
    ''' Outgoing request: 32 uppercase hex characters of GeraMD5 over the BCcl.EN result, followed
    ''' by that same result, so the service can check it the way ENVIAR_PARA_WEBSERV checks the
    ''' reply.
    ''' </summary>
    Dim sCripto As String
    ''' <summary>
    ''' Becomes "sim" when CBUsuario_Leave finds the typed name in tb2Ilepa; otherwise the new-user
    ''' panel is shown.
    ''' </summary>
    Dim sAchouUs As String = "nao"

    ''' <summary>
    ''' Clicking this form, or closing it, closes the F1Pendencias window.
    ''' </summary>
    Private Sub F6SuaConta_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click
        F1Pendencias.Close()
    End Sub

    Private Sub F6SuaConta_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        F1Pendencias.Close()
    End Sub

    ''' <summary>
    ''' Flashes the two labels that point at the image code: the Static counter survives between
    ''' ticks, even values paint OrangeRed and odd values Black; after 1000 ticks it resets and
    ''' stops the timer. PREPARADO_PARA_ENVIAR starts it when the code is still empty and stops it
    ''' once the code is accepted.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Static h As Integer = 0
        If h Mod 2 = 0 Then
            LbCliNos.ForeColor = Color.OrangeRed    'Mudar cor do Label
            LbImagem.ForeColor = Color.OrangeRed
        Else
            LbCliNos.ForeColor = Color.Black    'Mudar cor do Label
            LbImagem.ForeColor = Color.Black
        End If
        h = h + 1
        If h = 1000 Then
            h = 0
            Timer1.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Fills the counters and the bonus, chooses the status banner and whether the use button is
    ''' enabled, loads users and any pending order, then rebuilds the encoded order text and
    ''' shuffles the keypad.
    ''' </summary>
    Private Sub F6SuaConta_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' When sCrAtualizado is "nao", VER_REGISTROS_LANCADOS runs first so the counts below are
        ' read after it; the same flag later disables btnUsarC.
        If sCrAtualizado = "nao" Then
            VER_REGISTROS_LANCADOS()
        End If
        iCntCart = tbCartei.Rows.Count
        LbNoExer.Text = sArqSXml
        ' Total quantity comes from tbCentss row 6; this request (iVai) and the missing count
        ' (iFaltam) come from tbRegist row 2 columns 0 and 1 through BCcl.DK; iAnterio is the
        ' total that existed before this request.
        iVaiTudo = tbCentss.Rows(6).Item(0)
        iVai = BCcl.DK(tbRegist.Rows(2).Item(0).ToString)
        iFaltam = BCcl.DK(tbRegist.Rows(2).Item(1).ToString)
        iAnterio = iVaiTudo - iVai
        iCntOp = tbOper2.Rows.Count

        ' The "###,###,##0" mask turns zero into "0", which is what the "0" checks here and in
        ' PREPARADO_PARA_ENVIAR compare against; the later Replace(".", "") on these texts assumes
        ' a culture that groups thousands with a dot.
        LbFaltam.Text = Format(iFaltam, "###,###,##0")
        LbFalta2.Text = LbFaltam.Text
        LbQJaTar.Text = Format(iVaiTudo - iVai, "###,###,##0")

        ' With nothing left to validate, every label describing the request, bonus and charge is
        ' hidden; otherwise they are all shown.
        If LbFaltam.Text = "0" Then
            LbQtdDes.Visible = False        'Quantidade deste pedido
            LbNuVaiC.Visible = False        'Quantidade deste pedido
            LbBonusS.Visible = False        '+ Bônus sobre quantidade
            LbBonus.Visible = False         'Bônus
            LbVCobra.Visible = False        'Vai cobrar
            LbNuEnvi.Visible = False        'Quantidade que envia
            LbCredit.Visible = False        'créditos para convalidar
            LbFalta2.Visible = False        'que sobra
            LbRegist.Visible = False        'registros de operações
        Else
            LbQtdDes.Visible = True         'Quantidade deste pedido
            LbNuVaiC.Visible = True         'Quantidade deste pedido
            LbBonusS.Visible = True         '+ Bônus sobre quantidade
            LbBonus.Visible = True          'Bônus
            LbVCobra.Visible = True         'Vai cobrar
            LbNuEnvi.Visible = True         'Quantidade que envia
            LbCredit.Visible = True         'créditos para convalidar
            LbFalta2.Visible = True         'que sobra
            LbRegist.Visible = True         'registros de operações
        End If

        ' LbVrD99 shows how much the missing count exceeds this request, or "0" when it does not.
        If iVai < iFaltam Then
            LbVrD99.Text = Format(iFaltam - iVai, "###,###,##0")
        Else
            LbVrD99.Text = "0"
        End If
        LbNuVaiC.Text = Format(iVai, "###,###,##0")

        ' The quantity bonus is cumulative by tier: 10% above 250, 20% above 750, 30% above 2200,
        ' 40% above 7000, with the constants being the bonus already earned below each tier (750
        ' gives 50, 2200 gives 50+290=340, 7000 gives 340+1440=1780). Results are rounded to
        ' Integer, with halves going to the even neighbour.
        Dim n300 As Integer = 0
        Dim n300a As Integer = 0
        If iVaiTudo > 7000 Then
            n300 = (iVaiTudo - 7000) * 0.4 + 1780
        ElseIf iVaiTudo > 2200 Then
            n300 = (iVaiTudo - 2200) * 0.3 + 340
        ElseIf iVaiTudo > 750 Then
            n300 = (iVaiTudo - 750) * 0.2 + 50
        ElseIf iVaiTudo > 250 Then
            n300 = (iVaiTudo - 250) * 0.1
        Else
            n300 = 0
        End If
        ' The same tiers applied to the earlier total, so n300 - n300a is only the bonus earned by
        ' this request; for example, a total of 1000 with a request of 400 gives n300 = 100 and
        ' n300a = 35 (from 600), so the bonus is 65.
        If iAnterio > 7000 Then
            n300a = (iAnterio - 7000) * 0.4 + 1780
        ElseIf iAnterio > 2200 Then
            n300a = (iAnterio - 2200) * 0.3 + 340
        ElseIf iAnterio > 750 Then
            n300a = (iAnterio - 750) * 0.2 + 50
        ElseIf iAnterio > 250 Then
            n300a = (iAnterio - 250) * 0.1
        Else
            n300a = 0
        End If
        ' Credits to be charged = request minus its bonus; in the example above, 400 - 65 = 335.
        ' This text, with dots removed, becomes field 6 of a new order and must match for Refazer.
        LbNuEnvi.Text = Format(iVai - (n300 - n300a), "###,###,##0")
        LbBonus.Text = Format(n300 - n300a, "###,###,##0")

        ' Three states: tables not updated; no invalid notes (tbRegist row 4 column 1 equals "- -
        ' -"), where the button is enabled only if row 5 column 1 is "0"; or invalid notes, where
        ' LbFaltam is forced to "0" so PREPARADO_PARA_ENVIAR refuses any request.
        If sCrAtualizado = "nao" Then
            btnUsarC.Enabled = False
            LbInform.BackColor = Color.Red
            LbInform.ForeColor = Color.White
            LbInform.Text = "  Clique ""Pendências"" para atualizar  "

        ElseIf BCcl.DK(tbRegist.Rows(4).Item(1).ToString) = "- - -" Then
            If tbRegist.Rows(5).Item(1).ToString = "0" Then
                btnUsarC.Enabled = True
                LbInform.BackColor = Color.GreenYellow
                LbInform.ForeColor = Color.Black
                LbInform.Text = "  Não há pendências neste Exercício  "
            Else
                btnUsarC.Enabled = False
                LbInform.BackColor = Color.Red
                LbInform.ForeColor = Color.White
                LbInform.Text = "  Há pendências na Posição Final da Carteira:  " & tbRegist.Rows(5).Item(1).ToString & "  "
            End If

        Else 'há notas inválidas
            btnUsarC.Enabled = False
            LbFaltam.Text = "0"
            LbFalta2.Text = LbFaltam.Text
            LbInform.BackColor = Color.Red
            LbInform.ForeColor = Color.White
            LbInform.Text = " Há notas inválidas.  Veja ""Pendências"" "
            MsgBox(" Há notas inválidas.  Veja ""Pendências"" ")
        End If

        ' The combo is filled before the pending-order scan so that the pending order's user can
        ' overwrite the default first entry.
        Call ALIMENTA_COMBO_USUARIO()
        Call MOSTRAR_OU_NÃO_MOSTRAR_PEDIDO_NAO_EFETIVADO()

        ' Re-encodes the order currently held in ArrP2 with a fresh field 9 timestamp, together
        ' with sSenha found during the scan, the missing count, the total and the disk and C:
        ' volume serials.
        ArrP2(9) = Now               '    Atualizar DateTime para cadastrar
        sEnviar = ArrP2(0)
        For n As Integer = 1 To 10
            sEnviar = sEnviar & ";" & ArrP2(n)
        Next n
        sVaiVem = sArqSXml & " Texto-código: =====" & BCcl.EN(sEnviar & ";" & sSenha & ";" & LbFaltam.Text & ";" & iVaiTudo & ";" & Trim(GetHDSerial()) & "VoC" & GetVolumeSerial("C"))
        sEnviar = ""

        ' Builds a permutation of the digits 0 to 9 for the keypad: each draw is Int(Rnd*10), and
        ' a draw that repeats an earlier slot is cleared and i is stepped back so the same slot is
        ' drawn again (e.g. Rand(0)=3, then 3 again for slot 1 retries slot 1).
        sLbNTent = ""
        LbNTenta.Text = sLbNTent
        Dim Rand(9) As String
        Dim j As Double
        Dim i As Integer
        For i = 0 To 9                           ' Fazer 9 números sorteados
            j = Rnd()                                     ' Gera o número do array
            Rand(i) = Int(j * 10)
            If i > 0 Then
                For k As Integer = 0 To i - 1
                    If Rand(k) = Rand(i) Then
                        Rand(i) = ""
                        i = i - 1
                        Exit For
                    End If
                Next
            End If
        Next
        btn0.Text = Rand(0)                                     'Formar os botões
        btn1.Text = Rand(1)
        btn2.Text = Rand(2)
        btn3.Text = Rand(3)
        btn4.Text = Rand(4)
        btn5.Text = Rand(5)
        btn6.Text = Rand(6)
        btn7.Text = Rand(7)
        btn8.Text = Rand(8)
        btn9.Text = Rand(9)
        ' iTenta is shared outside this form, so the label shows the failures counted so far
        ' rather than starting at zero.
        LbTentativas.Text = iTenta & " de 3 Tentativas"
    End Sub

    ''' <summary>
    ''' Rebuilds the combo from tb2Ilepa column 0 through BCcl.DK; only when the combo text is empty
    ''' does the first row become the selected user and sUsuario. An empty table leaves the combo as
    ''' it is.
    ''' </summary>
    Private Sub ALIMENTA_COMBO_USUARIO()
        Dim eX As Integer
        Dim sX As String = ""

        eX = tb2Ilepa.Rows.Count
        If eX > 0 Then
            CBUsuario.Items.Clear()
            For i As Integer = 0 To eX - 1
                sX = BCcl.DK(tb2Ilepa.Rows(i).Item(0).ToString)
                If i = 0 AndAlso CBUsuario.Text = "" Then
                    CBUsuario.Text = sX
                    sUsuario = sX
                End If
                CBUsuario.Items.Add(sX)
            Next i
        End If
    End Sub

    ''' <summary>
    ''' Looks in tb1Odide for this Exercise's pending order in two passes: first an interrupted one
    ''' (field 7 "sim", field 8 "em processo"), and only if none is found, a formulated one (field 7
    ''' not "sim", field 8 "nao"). A hit fills ArrP2, selects its user, loads sSenha and shows the
    ''' PPedNaoE panel, which blocks new orders.
    ''' </summary>
    Private Sub MOSTRAR_OU_NÃO_MOSTRAR_PEDIDO_NAO_EFETIVADO()

        iLiPe1Od = -1
        Dim sX As String
        Dim iZ As Integer
        PPedNaoE.Visible = False
        iCn1Odid = tb1Odide.Rows.Count
        If iCn1Odid > 0 Then
            Dim sAchou As String = "nao"

            For i As Integer = 0 To iCn1Odid - 1
                sX = BCcl.DK(tb1Odide.Rows(i).Item(1).ToString) 'pedido
                ' Only records with exactly 11 fields are copied; otherwise ArrP2 keeps whatever
                ' it held before the test that follows.
                Dim aSs1() As String = sX.Split(";")
                iZ = aSs1.Count
                If iZ = 11 Then
                    For j As Integer = 0 To iZ - 1
                        ArrP2(j) = aSs1(j)
                    Next
                End If
                aSs1 = Nothing
                ' Field 5 is the Exercise file name; field 7 "sim" together with field 8 "em
                ' processo" marks an order whose local processing was started.
                If ArrP2(5) = sArqSXml AndAlso (ArrP2(7) = "sim" And ArrP2(8) = "em processo") Then        'Exercicio da planilha,  foi impresso,  em processo
                    iLiPe1Od = i                                    'tb1Odide => ,  então = 0;  se não achar = -1
                    PPedNaoE.Visible = True
                    CBUsuario.Text = ArrP2(3)
                    ' Password lookup by user name in tb1Ilepa column 0; the first match supplies
                    ' sSenha from column 1.
                    Dim iCnIlepa As Integer = tb1Ilepa.Rows.Count
                    If iCnIlepa > 0 Then
                        For q As Integer = 0 To iCnIlepa - 1
                            If CBUsuario.Text = BCcl.DK(tb1Ilepa.Rows(q).Item(0).ToString) Then
                                sSenha = BCcl.DK(tb1Ilepa.Rows(q).Item(1).ToString)
                                Exit For
                            End If
                        Next q
                    End If
                    LbHaPed1.Text = "A convalidação foi INTERROMPIDA - refere-se a " & iCnNConv & " notas"
                    LbHaPed2.Text = "Em " & ArrP2(2) & ", o usuário " & ArrP2(3) & " " & ArrP2(4) & " de " & ArrP2(6) & " / " & LbFaltam.Text & " crédios relativos ao Exercício de " & ArrP2(5) & vbCrLf & "Tente novamente ""Convalidar os Registros"".    "
                    sAchou = "sim"

                    MsgBox("A convalidação de registros foi INTERROMPIDA em  -->  " & ArrP2(5) & vbCrLf & vbCrLf & "Por favor, tente ""Convalidar os Registros"" novamente; " & _
                    "se isso não for possível clique no botão ""Cancelar pedido"", depois use o arquivo ""aa_Backup_"" para reaver o arquivo original e formular novo pedido. " & vbCrLf & vbCrLf & _
                        "Após este processo, se ainda não foi possível convalidar os registros, pense na alternativa de novamente ""Cancelar pedido"", depois deletar o arquivo original .xml, para " & _
                        "reiniciar do zero, ou seja, criar novo Exercício com o mesmo Nome de investidor e Ano. ", MsgBoxStyle.Exclamation, "A V I S O")

                    Call LIMPAR_LbNTenta()
                    ' Moving i to the last index makes this the final pass, so the first matching
                    ' row wins.
                    i = iCn1Odid - 1

                End If
            Next
            ' A formulated order is searched for only when no interrupted order exists.
            If sAchou = "nao" Then
                For i As Integer = 0 To iCn1Odid - 1
                    sX = BCcl.DK(tb1Odide.Rows(i).Item(1).ToString) 'pedido
                    Dim aSs1() As String = sX.Split(";")
                    iZ = aSs1.Count
                    If iZ = 11 Then
                        For j As Integer = 0 To iZ - 1
                            ArrP2(j) = aSs1(j)
                        Next
                    End If
                    aSs1 = Nothing
                    ' New orders are saved with field 7 "v" and field 8 "nao", which is the state
                    ' this pass looks for.
                    If ArrP2(5) = sArqSXml AndAlso (ArrP2(7) <> "sim" And ArrP2(8) = "nao") Then        'Exercicio da planilha, ESTÁ retido, 
                        iLiPe1Od = i                                    'tb1Odide => ,  então = 0;  se não achar = -1
                        i = iCn1Odid - 1
                        PPedNaoE.Visible = True
                        CBUsuario.Text = ArrP2(3)

                        Dim iCnIlepa As Integer = tb1Ilepa.Rows.Count
                        If iCnIlepa > 0 Then
                            For q As Integer = 0 To iCnIlepa - 1
                                If CBUsuario.Text = BCcl.DK(tb1Ilepa.Rows(q).Item(0).ToString) Then
                                    sSenha = BCcl.DK(tb1Ilepa.Rows(q).Item(1).ToString)
                                    Exit For
                                End If
                            Next q
                        End If

                        LbHaPed1.Text = "Este pedido de crédito está FORMULADO - refere-se a " & iCnNConv & " notas"
                        LbHaPed2.Text = "Em " & ArrP2(2) & ", o usuário " & ArrP2(3) & " " & ArrP2(4) & " de " & ArrP2(6) & " / " & LbFaltam.Text & " créditos relativos ao Exercício de " & ArrP2(5) & "." & vbCrLf & _
                        "I M P O R T A N T E  -  " _
                        & "Você poderá ""Refazer o pedido ..."" (re-enviá-lo), ou ""Cancelar pedido""; se cancelar poderá fazer novos pedidos."

                        Call LIMPAR_LbNTenta()
                        ' Attempts restart at zero for a formulated order, so the image-code count
                        ' starts over.
                        iTenta = 0
                        i = iCn1Odid - 1
                    End If
                Next
            End If
        End If

    End Sub

    Private Sub btnLimpar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLimpar.Click
        Call LIMPAR_LbNTenta()
    End Sub

    ''' <summary>
    ''' Empties both the typed digits and their label, and repaints at once so the change shows
    ''' while a message box is open.
    ''' </summary>
    Private Sub LIMPAR_LbNTenta()
        sLbNTent = ""
        LbNTenta.Text = sLbNTent
        LbNTenta.Refresh()
    End Sub

    ''' <summary>
    ''' Each keypad button appends its current shuffled digit, capped at four digits; btn2 through
    ''' btn0 below follow the same rule.
    ''' </summary>
    Private Sub btn1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn1.Click
        If Len(sLbNTent) < 4 Then
            sLbNTent = sLbNTent & btn1.Text
            LbNTenta.Text = sLbNTent
        End If
        LbNTenta.Refresh()
    End Sub

    Private Sub btn2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn2.Click
        If Len(sLbNTent) < 4 Then
            sLbNTent = sLbNTent & btn2.Text
            LbNTenta.Text = sLbNTent
        End If
        LbNTenta.Refresh()
    End Sub

    Private Sub btn3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn3.Click
        If Len(sLbNTent) < 4 Then
            sLbNTent = sLbNTent & btn3.Text
            LbNTenta.Text = sLbNTent
        End If
        LbNTenta.Refresh()
    End Sub

    Private Sub btn4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn4.Click
        If Len(sLbNTent) < 4 Then
            sLbNTent = sLbNTent & btn4.Text
            LbNTenta.Text = sLbNTent
        End If
        LbNTenta.Refresh()
    End Sub

    Private Sub btn5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn5.Click
        If Len(sLbNTent) < 4 Then
            sLbNTent = sLbNTent & btn5.Text
            LbNTenta.Text = sLbNTent
        End If
        LbNTenta.Refresh()
    End Sub

    Private Sub btn6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn6.Click
        If Len(sLbNTent) < 4 Then
            sLbNTent = sLbNTent & btn6.Text
            LbNTenta.Text = sLbNTent
        End If
        LbNTenta.Refresh()
    End Sub

    Private Sub btn7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn7.Click
        If Len(sLbNTent) < 4 Then
            sLbNTent = sLbNTent & btn7.Text
            LbNTenta.Text = sLbNTent
        End If
        LbNTenta.Refresh()
    End Sub

    Private Sub btn8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn8.Click
        If Len(sLbNTent) < 4 Then
            sLbNTent = sLbNTent & btn8.Text
            LbNTenta.Text = sLbNTent
        End If
        LbNTenta.Refresh()
    End Sub

    Private Sub btn9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn9.Click
        If Len(sLbNTent) < 4 Then
            sLbNTent = sLbNTent & btn9.Text
            LbNTenta.Text = sLbNTent
        End If
        LbNTenta.Refresh()
    End Sub

    Private Sub btn0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn0.Click
        If Len(sLbNTent) < 4 Then
            sLbNTent = sLbNTent & btn0.Text
            LbNTenta.Text = sLbNTent
        End If
        LbNTenta.Refresh()
    End Sub

    ''' <summary>
    ''' Returns "valida" when the typed digits equal Captcha1.CaptchaText. Otherwise it increments
    ''' the shared iTenta: 1 and 2 warn and clear the digits; 3 closes the form; 4 and 5 close the
    ''' form and the Exercise; above 5 also exits the application.
    ''' </summary>
    Private Function TENTATIVAS() As String
        If LbNTenta.Text = Captcha1.CaptchaText Then
            Return "valida"
        End If

        'Inválida
        iTenta = iTenta + 1
        LbTentativas.Text = iTenta & " de 3 Tentativas"
        LbTentativas.Refresh()

        If iTenta < 3 Then
            MsgBox("O número está diferente da imagem." & vbCrLf & vbCrLf & _
                    "Esta foi a  " & iTenta & "ª  de  3  tentativas.  ")
            Call LIMPAR_LbNTenta()
        ElseIf iTenta = 3 Then
            MsgBox("Ocorreram 3 tentativas inválidas." & vbCrLf & vbCrLf & _
                    "      A JANELA SERÁ FECHADA.  ", MsgBoxStyle.Critical, "Fechar")
            Close()
        ElseIf iTenta > 5 Then
            MsgBox("Excedeu o limite !" & vbCrLf & vbCrLf & _
                    "Não insista com tentativas inválidas." & vbCrLf & vbCrLf & _
                    "      O PROGRAMA SERÁ FECHADO.  ", MsgBoxStyle.Critical, "Fechar")
            Close()
            F1Principal.FECHAR_EXERCICIO()
            Application.Exit()
        Else
            MsgBox("Ocorreram mais 3 tentativas inválidas." & vbCrLf & vbCrLf & _
                     "      O EXERCÍCIO SERÁ FECHADO.  ", MsgBoxStyle.Critical, "Fechar")
            Close()
            F1Principal.FECHAR_EXERCICIO()
        End If

        Return "invalida"
    End Function

    ''' <summary>
    ''' Guard used by the use, resend and cancel buttons; returns "sim" or "nao". It checks the
    ''' missing count and the user, then, when sFazPedi is "sim", an assessed wallet (iCntCart
    ''' rows), a password of at least 8 characters, a confirmation if the password differs from the
    ''' stored one, a non-empty image code, and finally TENTATIVAS.
    ''' </summary>
    Private Function PREPARADO_PARA_ENVIAR() As String
        PREPARADO_PARA_ENVIAR = "sim"
        ' LbFaltam is also forced to "0" when there are invalid notes, so those cases stop here as
        ' well.
        If LbFaltam.Text = "0" Then
            MsgBox("Não faltam créditos! " & vbCrLf & vbCrLf & _
                    "Não há registros de operações sem convalidação.  ")
            Return "nao"
        End If

        If CBUsuario.Text = "" Then
            MsgBox("Preencha o campo  ""Usuário"".  ", , "Faltam dados")
            CBUsuario.DroppedDown = True
            Return "nao"
        End If

        If sFazPedi = "sim" Then
            If iCntCart = 0 Then        'Validações
                MsgBox("Antes de ""Usar créditos da sua conta"", acesse a tela da ""Carteira"" e clique no botão   " & vbCrLf & vbCrLf & _
                       "            -->    ""Fazer a Apuração de Resultados"" ", , "A  ""Carteira""  não está apurada")
                Return "nao"
            End If

            If TBSenha.Text = "" Then
                sVaiVem = ""
                MsgBox("Preencha o campo  ""Senha"".  ", , "Faltam dados")
                TBSenha.Focus()
                Return "nao"
            End If

            Dim iSenha As Integer = 0
            iSenha = Len(TBSenha.Text)
            If iSenha < 8 Then
                MsgBox("A Senha deve ter no mínimo 8 carcteres. ", , "Senha inválida")
                TBSenha.Focus()
                Return "nao"
            End If

            ' Starts the flashing labels when the image code has not been typed yet; the
            ' empty-code check further down then returns "nao".
            If IsNumeric(LbFaltam.Text) Then
                If LbFaltam.Text <> "0" AndAlso LbNTenta.Text = "" Then
                    Timer1.Enabled = True
                End If
            End If

            ' For the selected user's tb2Ilepa row, a column 2 holding the literal below and a
            ' typed password different from column 1 asks for confirmation; answering No cancels.
            Dim eX As Integer = tb2Ilepa.Rows.Count
            If eX > 0 Then
                For i As Integer = 0 To eX - 1
                    If CBUsuario.Text = BCcl.DK(tb2Ilepa.Rows(i).Item(0).ToString) Then
                        If tb2Ilepa.Rows(i).Item(2).ToString = "FueQoh1h9R+e1ArIJVDKqw==" AndAlso TBSenha.Text <> BCcl.DK(tb2Ilepa.Rows(i).Item(1).ToString) Then
                            Dim msgboxResp As DialogResult = MessageBox.Show("Esta Senha é diferente daquela usada no seu último pedido de créditos. " & vbCrLf & vbCrLf & _
                                "Talvez você alterou-a no site, mas ainda não foi atualizada neste computador. " & vbCrLf & _
                                "SE a senha " & TBSenha.Text & ", que você digitou agora, está correta, ela ficará atualizada no momento do retorno deste novo pedido. " & _
                                vbCrLf & vbCrLf & "Quer continuar? ", "A Senha é DIFERENTE", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                            If msgboxResp = Windows.Forms.DialogResult.No Then
                                Return "nao"
                            End If
                        End If
                        ' Ends the loop after the first row with this user name.
                        i = eX - 1
                    End If
                Next
            End If

            If LbNTenta.Text = "" Then
                MsgBox("Clique nos botões amarelos o número da imagem.", MsgBoxStyle.Information, "Veja a imagem")
                Return "nao"
            End If
            If TENTATIVAS() = "invalida" Then
                Return "nao"
            End If
            ' The code was accepted, so the flashing stops.
            Timer1.Enabled = False
        End If
        Return PREPARADO_PARA_ENVIAR

    End Function

    Private Sub btnUsarC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUsarC.Click
        Call BOTAO_USAR_CREDITOS()
    End Sub

    ''' <summary>
    ''' Creates and sends a new order: it refuses while a pending order is shown, validates, copies
    ''' unvalidated notes into tbNtVerm, builds an 11-field "formulado" record, marks the wallet as
    ''' retained, saves the record to both order tables and files, encodes it and calls the web
    ''' service.
    ''' </summary>
    Private Sub BOTAO_USAR_CREDITOS()
        Dim sX As String

        If PPedNaoE.Visible = True Then
            MsgBox("Escolha:  --> ""Refazer o pedido ..."",  ou  --> ""Cancelar pedido""," & _
                    "  pois  " & vbCrLf & vbCrLf & _
                    "já existe um pedido formulado deste Exercício, que está no quadro vermelho." & vbCrLf & vbCrLf & _
                    "Enquanto aquele pedido não for atendido, ou cancelado, você não poderá fazer outro pedido.", , _
                    "Já existe um pedido formulado")
            Exit Sub
        End If

        If PREPARADO_PARA_ENVIAR() = "nao" Then
            Exit Sub
        End If

        'Inicializar as tabelas ds2(que são escritas no backup aabcini),
        tbNtVerm.Clear()

        ' Notes are copied only when the decoded missing count is numeric and above zero; the
        ' string-to-number comparison relies on late binding.
        If IsNumeric(BCcl.DK(tbRegist.Rows(2).Item(1).ToString)) AndAlso _
            BCcl.DK(tbRegist.Rows(2).Item(1).ToString) > 0 Then
            iCnNConv = tbNConva.Rows.Count
            If iCnNConv > 0 Then
                For i As Integer = 0 To iCnNConv - 1
                    tbNtVerm.Rows.Add(tbNConva.Rows(i).ItemArray)
                Next
            End If
        End If

        ' One timestamp fills fields 2 and 9 and, through BCcl.KR1, column 3, which later becomes
        ' the row key sKR1QPed.
        sDtAgora = Now                                                                      '1
        ArrP1(0) = "v"                          'Inicio 0 é sempre letra v            'tb1Odide 3
        ArrP1(1) = sVersao                      'Versão de TaltaZo
        ArrP1(2) = sDtAgora
        ArrP1(3) = CBUsuario.Text
        ArrP1(4) = "fez pedido"
        ArrP1(5) = sArqSXml                     'xml com extensão
        ' Field 6 is the charged amount without group separators, e.g. "1.234" becomes "1234";
        ' btnRefazer compares it the same way.
        sX = LbNuEnvi.Text : ArrP1(6) = sX.Replace(".", "") 'Convalidar este número        '2 
        ArrP1(7) = "v"                          'Se foi impresso
        ArrP1(8) = "nao"                        'Não foi transmitido ao webservice
        ArrP1(9) = sDtAgora                     'Only de controle                          '3
        ArrP1(10) = "formulado"                 'Final OK          'tb1Odide 3

        ' Row 2 of tbCentss stays "N" while an order is outstanding; it returns to "S" when the
        ' order is consumed or cancelled.
        tbCentss.Rows(2).Item(0) = "N"       'a carteira retida ReteCa

        F1Principal.lbVermelho.Visible = True
        sEnviar = ArrP1(0) : For j As Integer = 1 To 10
            sEnviar = sEnviar & ";" & ArrP1(j)
        Next j

        ' The same encoded row goes into both order tables; the tb2 copy is saved by ds2.WriteXml
        ' to the fixed backup path.
        tb1Odide.Rows.Add(BCcl.KR1(sArqSXml), BCcl.KR1(sEnviar), BCcl.KR1(sUsuario), BCcl.KR1(sDtAgora)) 'tb1Odide 3
        tb2Odide.Rows.Add(BCcl.KR1(sArqSXml), BCcl.KR1(sEnviar), BCcl.KR1(sUsuario), BCcl.KR1(sDtAgora)) 'tb2Odide 3

        ds2.WriteXml("C:\TaltaZo\aabcini.xml")                                                'Grava backup

        ' Payload fields are the order record, the typed password, the missing count, the total
        ' quantity, and the disk serial joined to the C: volume serial by "VoC", encoded by
        ' BCcl.EN.
        sCripto = BCcl.EN(sEnviar & ";" & TBSenha.Text & ";" & LbFaltam.Text & ";" & iVaiTudo & ";" & Trim(GetHDSerial()) & "VoC" & GetVolumeSerial("C"))
        sVaiVem = sArqSXml & " Texto-código: =====" & sCripto
        ' The 32-character MD5 prefix lets the receiver check the body; ENVIAR_PARA_WEBSERV checks
        ' replies with the same layout.
        sCripto = UCase(GeraMD5(sCripto)) & sCripto
        sEnviar = ""

        ' Re-scanning now finds the new row (field 7 "v", field 8 "nao"), shows the panel and
        ' loads it into ArrP2, whose index 2 later selects the row to update.
        Call MOSTRAR_OU_NÃO_MOSTRAR_PEDIDO_NAO_EFETIVADO()
        Call WRITE_XML_NO_ARQUIVO()
        Call FAZER_BACKUP()

        Call ENVIAR_PARA_WEBSERV()
    End Sub

    ''' <summary>
    ''' Calls getProd with sCripto and handles the reply. Any error while creating the client or
    ''' calling it jumps to PulaFora and ends the method. A reply starting with "** " is a reported
    ''' failure. Otherwise the first 32 characters must equal the MD5 of the rest, which passed
    ''' through BCcl.RE must give 12 fields; the order is then stored as "em processo" and
    ''' DERC_SO_RASU runs.
    ''' </summary>
    Private Sub ENVIAR_PARA_WEBSERV()
        Err.Clear()
        On Error GoTo PulaFora

        Dim sRetornou As String
        Dim cServ As New PegaKR.webserv
        sRetornou = cServ.getProd(sCripto)

' Execution also falls through to this label after a successful call, with Err.Number at 0.
PulaFora:
        If Err.Number <> 0 Then
            Err.Clear()
            MsgBox("Falha na conexão da Internet, por favor tente mais tarde.")
            Exit Sub
        End If
        ' Known failure texts map to specific messages; any other "** " text suggests an outdated
        ' version and shows the raw reply.
        If Strings.Left(sRetornou, 3) = "** " Then             'Com falha
            Select Case sRetornou

                Case "** pedido em branco"
                    MsgBox("** O pedido foi em branco, tente novamente. ")
                Case "** tabela usuario"
                    MsgBox("** Não foi possível consultar tabela usuários. Por favor, informe-nos. ")
                Case "** nao esta ativo"
                    MsgBox("** Sua conta não está ativa. " & vbCrLf & _
                            "** É preciso fazer uma compra de créditos para ativar sua conta. ")
                Case "** cadastrando"
                    MsgBox("** Sua conta não está ativa. " & vbCrLf & _
                            "** É preciso fazer sua primeira compra de créditos para ativar sua conta. ")
                Case "** distribuidor"
                    MsgBox("** Distribuidores não poderão consumir créditos utilizando o aplicativo TaltaZo, " & _
                            "apenas distribuir créditos para seus clientes. ")
                Case "** tabela movi1"
                    MsgBox("** Não foi possível consultar tabela movi1. Por favor, informe-nos. ")
                Case "** insuficiente"
                    MsgBox("** O saldo de créditos da sua conta é insuficiente. " & vbCrLf & _
                            "É preciso fazer uma compra de créditos para recarregá-la. ")
                Case "** tabela movi2"
                    MsgBox("** Não foi possível consultar tabela movi2. Por favor, informe-nos. ")
                Case "** login e senha invalidos"
                    MsgBox("** Login e senha inválidos. Por favor, acesse sua conta e verifique. ")
                Case "** existe mais de um usuario"
                    MsgBox("** Existe mais de um usuário com este login. Por favor, entre em contato conosco. ")
                Case "** Texto-codigo errado!"
                    MsgBox("** Ocorreu erro na transmissão de envio dos dados. Por favor, tente mais tarde.")
                Case Else
                    MsgBox("É possível que a versão do seu TaltaZo esteja desatualizada. " & _
                           "Porfavor, atualize. " & sRetornou)
            End Select

        Else    'Retornou o pedido

            ' The reply is split into a 32-character hash and a body, and the body is hashed again
            ' to compare.
            Dim i As Int32 = Len(sRetornou)
            Dim myRt1 As String = Strings.Left(sRetornou, 32)
            Dim myRt2 As String = Strings.Right(sRetornou, i - 32)
            Dim myFol As String = UCase(GeraMD5(myRt2))

            If myRt1 = myFol Then
                Dim Verifica As String = BCcl.RE(myRt2)
                If Verifica = "Código inválido!" Then
                    MsgBox("O ""Texto-código"" não é válido! " & vbCrLf & vbCrLf & _
                        "Ele pode ter sido alterado.", MsgBoxStyle.Exclamation, "TaltaZo")
                    Exit Sub
                End If
                Dim aRe() As String = Verifica.Split(";")
                Dim lRe As Int32 = aRe.Count
                ' The 12th field (index 11) is the account password; the first 11 fields go into
                ' ArrRe with the same layout as an order record.
                If lRe <> 12 Then
                    MsgBox("O ""Texto-código"" não é válido! " & vbCrLf & vbCrLf & _
                        "Ele pode ter sido alterado.", MsgBoxStyle.Exclamation, "TaltaZo")
                    aRe = Nothing
                    Exit Sub
                End If
                Dim lVRe As String = aRe(1)     'Última versão de TaltaZo
                sSenha = aRe(11)
                For i = 0 To lRe - 2
                    ArrRe(i) = aRe(i)
                Next
                ' Field 1 is replaced with the local version before saving; the version from the
                ' service is kept in lVRe for the update notice.
                ArrRe(1) = sVersao
                aRe = Nothing

                ' The key comes from ArrP2(2), the order loaded by the last scan, so the row
                ' updated is the one shown in the panel.
                sKR1QPed = BCcl.KR1(ArrP2(2))

                iCntMax = 4
                ' F6Processando's progress bar is advanced in steps with 500 ms pauses while the
                ' work below runs.
                F6Processando.Show()
                F6Processando.Text = "Convalidando os registros"
                F6Processando.ProgressBar1.PerformStep()
                F6Processando.ProgressBar1.Refresh()
                Threading.Thread.Sleep(500)
                sDtAgora = Now

                ' Stores the returned password and "sim" for this user in tb1Ilepa, adding a row
                ' when the user is missing, and writes the working file.
                Dim Achou1 As String = "nao"
                Dim ilIlepa As Int32 = tb1Ilepa.Rows.Count
                If ilIlepa > 0 Then
                    For i = 0 To ilIlepa - 1
                        If CBUsuario.Text = BCcl.DK(tb1Ilepa.Rows(i).Item(0).ToString) Then
                            Achou1 = "sim"
                            tb1Ilepa.Rows(i).Item(1) = BCcl.KR1(sSenha)
                            tb1Ilepa.Rows(i).Item(2) = BCcl.KR1("sim")
                            Call WRITE_XML_NO_ARQUIVO()
                            Exit For
                        End If
                    Next
                End If


                If Achou1 = "nao" Then
                    tb1Ilepa.Rows.Add(BCcl.KR1(CBUsuario.Text), BCcl.KR1(sSenha), BCcl.KR1("sim"), BCcl.KR1("v"))
                    Call WRITE_XML_NO_ARQUIVO()
                End If

                ' The same update for tb2Ilepa, saved into the ds2 backup file.
                Achou1 = "nao"
                Dim iiIlepa As Int32 = tb2Ilepa.Rows.Count
                If iiIlepa > 0 Then
                    For i = 0 To iiIlepa - 1
                        If CBUsuario.Text = BCcl.DK(tb2Ilepa.Rows(i).Item(0).ToString) Then
                            Achou1 = "sim"
                            tb2Ilepa.Rows(i).Item(1) = BCcl.KR1(sSenha)
                            tb2Ilepa.Rows(i).Item(2) = BCcl.KR1("sim")
                            ds2.WriteXml("C:\TaltaZo\aabcini.xml")
                            Exit For
                        End If
                    Next
                End If

                If Achou1 = "nao" Then
                    tb2Ilepa.Rows.Add(BCcl.KR1(CBUsuario.Text), BCcl.KR1(sSenha), BCcl.KR1("sim"), BCcl.KR1("v"))
                    ds2.WriteXml("C:\TaltaZo\aabcini.xml")
                End If


                ' The order is saved as "em processo" in both tables before DERC_SO_RASU runs;
                ' MOSTRAR's first pass treats field 7 "sim" with field 8 "em processo" as an
                ' interrupted order.
                ArrRe(8) = "em processo"
                ArrRe(9) = sDtAgora                         '3
                sEnviar = ArrRe(0) : For i = 1 To 10
                    sEnviar = sEnviar & ";" & ArrRe(i)
                Next
                'ArrRe() é sEnviar que vai para o Arquivo de Distribuição 
                'Comandar a gravação das tabelas xml
                Call PROCURAR_PARA_SALVAR_NA_TABELA_tb1Odide()
                Call WRITE_XML_NO_ARQUIVO()
                Call PROCURAR_PARA_SALVAR_NA_TABELA_tb2Odide()
                ds2.WriteXml("C:\TaltaZo\aabcini.xml")

                ' Snapshots tbOper2, tbNotas2 and tbNotaFu into tbOpConv, tbNtConv and tbFuConv:
                ' Clone copies only the schema, then each row's ItemArray is added.
                iCntOp = tbOper2.Rows.Count
                iCntNt2 = tbNotas2.Rows.Count
                iCntNtFu = tbNotaFu.Rows.Count
                tbOpConv = tbOper2.Clone()
                tbOpConv.Clear()
                If iCntOp > 0 Then
                    For i = 0 To iCntOp - 1
                        tbOpConv.Rows.Add(tbOper2.Rows(i).ItemArray)
                    Next
                End If
                tbNtConv = tbNotas2.Clone()
                tbNtConv.Clear()
                If iCntNt2 > 0 Then
                    For i = 0 To iCntNt2 - 1
                        tbNtConv.Rows.Add(tbNotas2.Rows(i).ItemArray)
                    Next
                End If
                tbFuConv = tbNotaFu.Clone()
                tbFuConv.Clear()
                If iCntNtFu > 0 Then
                    For i = 0 To iCntNtFu - 1
                        tbFuConv.Rows.Add(tbNotaFu.Rows(i).ItemArray)
                    Next
                End If
                Call WRITE_XML_NO_ARQUIVO()

                ' On "ok", field 6 is negated (e.g. "335" becomes "-335"), field 8 becomes "sim"
                ' and field 10 "consumido"; the wallet is released and the retained-notes table is
                ' cleared.
                If DERC_SO_RASU() = "ok" Then
                    ArrRe(6) = "-" & ArrRe(6)
                    ArrRe(8) = "sim"
                    ArrRe(10) = "consumido" 'Final dos OK

                    tbCentss.Rows(2).Item(0) = "S"
                    F1Principal.lbVermelho.Visible = False

                    tbNtVerm.Clear()
                    sEnviar = ArrRe(0) : For i = 1 To 10
                        sEnviar = sEnviar & ";" & ArrRe(i)
                    Next
                    'ArrRe() é sEnviar que vai para o Arquivo de Distribuição 
                    'Comandar a gravação das tabelas xml
                    Call PROCURAR_PARA_SALVAR_NA_TABELA_tb1Odide()
                    Call WRITE_XML_NO_ARQUIVO()                            'Grava o arquivo xml de Trab
                    Call FAZER_BACKUP()
                    Call PROCURAR_PARA_SALVAR_NA_TABELA_tb2Odide()
                    ds2.WriteXml("C:\TaltaZo\aabcini.xml")

                    PPedNaoE.Visible = False
                    F6Processando.ProgressBar1.PerformStep()
                    F6Processando.ProgressBar1.Refresh()
                    Threading.Thread.Sleep(500)
                    F6Processando.Close()

                    ' iSelect is set before F5Apuracao is shown, then this form closes.
                    iSelect = 3
                    F5Apuracao.Show()
                    Close()

                    MsgBox("               A convalidação está CONCLUIDA ! " & vbCrLf & vbCrLf &
                       "Por favor, clique em  ""Fazer a Apuração de Resultados"" ")
                    ' Any difference between the local version and the version in the reply
                    ' triggers the update notice.
                    If sVersao <> lVRe Then
                        MsgBox("Existe uma versão mais atual deste programa, já disponível no site de TaltaZo." & vbCrLf & _
                                        vbCrLf & "É importante atualizar TaltaZo para a nova versão: " & lVRe, MsgBoxStyle.Information, "Nova Versão de TaltaZo")

                    End If


                Else
                    ' On failure the order stays "em processo" in fields 8 and 10, so it can be
                    ' found again as interrupted.
                    ArrRe(8) = "em processo"
                    ArrRe(10) = "em processo"
                    MsgBox("O processamento de convalidação falhou.  ", MsgBoxStyle.Critical)
                    sEnviar = ArrRe(0) : For i = 1 To 10
                        sEnviar = sEnviar & ";" & ArrRe(i)
                    Next
                    'ArrRe() é sEnviar que vai para o Arquivo de Distribuição 
                    'Comandar a gravação das tabelas xml
                    Call PROCURAR_PARA_SALVAR_NA_TABELA_tb1Odide()
                    Call WRITE_XML_NO_ARQUIVO()
                    Call PROCURAR_PARA_SALVAR_NA_TABELA_tb2Odide()
                    ds2.WriteXml("C:\TaltaZo\aabcini.xml")

                End If

                ' Advances and closes the progress window, then rebuilds the pending-order panel
                ' from tb1Odide.
                F6Processando.ProgressBar1.PerformStep()
                F6Processando.ProgressBar1.Refresh()
                Threading.Thread.Sleep(500)
                F6Processando.Close()

                Call MOSTRAR_OU_NÃO_MOSTRAR_PEDIDO_NAO_EFETIVADO()
            Else
                ' Reached when the hash prefix does not match the body.
                MsgBox("Ocorreu falha na transmissão de retorno dos dados. Tente mais tarde.")
            End If
        End If

    End Sub

    ''' <summary>
    ''' MD5 over the UTF-8 bytes; BitConverter gives uppercase hex pairs joined by dashes, so
    ''' removing the dashes leaves 32 uppercase hex characters.
    ''' </summary>
    Private Function GeraMD5(ByVal texto As String) As String
        Dim md5Provider As New MD5CryptoServiceProvider()
        Dim Resultado As String = String.Empty
        Dim arrayHash() As Byte

        arrayHash = md5Provider.ComputeHash(Encoding.UTF8.GetBytes(texto))
        md5Provider.Clear()
        Resultado = BitConverter.ToString(arrayHash).Replace("-", String.Empty)
        Return Resultado
    End Function

    Private Sub btnFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFechar.Click
        Close()
    End Sub

    ''' <summary>
    ''' iXX and iYY are set before F1Pendencias is shown; closing it first makes Show open it fresh.
    ''' </summary>
    Private Sub btnRegistros_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegistros.Click
        iXX = 90                    'Apuração
        iYY = 124                   'Apuração
        F1Pendencias.Close()
        F1Pendencias.Show()
    End Sub

    ''' <summary>
    ''' Closes this form before running APURACAO_DA_CARTEIRA.
    ''' </summary>
    Private Sub btnApura_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApura.Click
        Me.Close()
        Call APURACAO_DA_CARTEIRA()
    End Sub

    Private Sub CBUsuario_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBUsuario.GotFocus
        PaAviso1.Visible = False
    End Sub

    ''' <summary>
    ''' User names accept only letters, digits, backspace and space; every other key is swallowed.
    ''' </summary>
    Private Sub CBUsuario_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CBUsuario.KeyPress
        If Not Char.IsLetterOrDigit(e.KeyChar) And _
                Not e.KeyChar = ChrW(Keys.Back) And _
                    Not e.KeyChar = " " Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' On leaving the combo, accents are removed and the name is looked up in tb2Ilepa; an unknown
    ''' name opens the new-user panel and locks the combo until btnOK or btnCancelar2 runs. sUsuario
    ''' always takes the final text.
    ''' </summary>
    Private Sub CBUsuario_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBUsuario.Leave
        sAchouUs = "nao"
        If CBUsuario.Text = "" Then
            PaAviso1.Visible = False
            CBUsuario.Enabled = True
        Else
            CBUsuario.Text = REMOVE_ACENTOS(CBUsuario.Text)
            Dim iX As Integer = tb2Ilepa.Rows.Count
            If iX > 0 Then
                For i As Integer = 0 To iX - 1
                    If CBUsuario.Text = BCcl.DK(tb2Ilepa.Rows(i).Item(0).ToString) Then
                        sAchouUs = "sim"
                        i = iX - 1
                    End If
                Next
            End If
            If sAchouUs = "nao" Then
                LbNomeUs.Text = "Novo Usuário  -->  " & CBUsuario.Text
                PaAviso1.Visible = True
                CBUsuario.Enabled = False
            End If
        End If
        sUsuario = CBUsuario.Text
    End Sub

    ''' <summary>
    ''' Resends the pending order in ArrP2. It requires an open Exercise, passing validation, the
    ''' same user as field 3 and the same charged amount as field 6 (dots removed on both sides).
    ''' Field 9 gets a new timestamp, the payload is built as in BOTAO_USAR_CREDITOS, and the
    ''' password box is cleared before sending.
    ''' </summary>
    Private Sub btnRefazer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefazer.Click
        Dim sX As String
        Dim [oN] As String

        If ArqSelec = "nenhum" Then
            MsgBox("ABRA UM EXERCÍCIO, OU CRIE UM NOVO." & vbCrLf & vbCrLf & _
                     "Para abrir um Exercício, clique em:  -->  ""Exercício""  -->  ""Abrir"" ", MsgBoxStyle.Information, "Não há um Exercício aberto ")
            Exit Sub
        End If

        If PREPARADO_PARA_ENVIAR() = "nao" Then
            Exit Sub
        End If

        If CBUsuario.Text <> ArrP2(3) Then
            MsgBox("O ""Usuário"" é diferente daquele que está no pedido de créditos do quadro vermelho. " & vbCrLf & vbCrLf & _
                  "Por favor, altere o nome de ""Usuário"" para adequá-lo ao pedido.", , "Usuário diferente")
            Exit Sub
        End If

        sX = LbNuEnvi.Text
        sX = sX.Replace(".", "")
        [oN] = ArrP2(6)
        [oN] = [oN].Replace(".", "")

        If sX <> [oN] Then
            MsgBox("A quantidade de créditos que ""Vai usar"" é diferente daquela que está no pedido do quadro vermelho, " & _
            "por esta razão não será possível ""Refazer o pedido ..."". ", MsgBoxStyle.Critical, "As quantidades de créditos são diferentes")
            Exit Sub
        End If

        ArrP2(9) = Now               '    Atualizar DateTime para cadastrar
        sEnviar = ArrP2(0)
        For i As Integer = 1 To 10
            sEnviar = sEnviar & ";" & ArrP2(i)
        Next i

        sCripto = BCcl.EN(sEnviar & ";" & TBSenha.Text & ";" & LbFaltam.Text & ";" & iVaiTudo & ";" & Trim(GetHDSerial()) & "VoC" & GetVolumeSerial("C"))
        sVaiVem = sArqSXml & " Texto-código: =====" & sCripto
        sCripto = UCase(GeraMD5(sCripto)) & sCripto
        sEnviar = ""

        TBSenha.Text = ""

        Call ENVIAR_PARA_WEBSERV()
    End Sub

    ''' <summary>
    ''' Cancels the pending order. With sFazPedi "nao" only the missing-count and user checks apply;
    ''' after confirmation ArrP2 is copied to ArrRe (indexes 0 to 10), marked "cancelou
    ''' pedido"/"cancelado", the wallet is released and the row is overwritten in both tables and
    ''' files.
    ''' </summary>
    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Dim msgboxResp As DialogResult

        sFazPedi = "nao"
        Timer1.Enabled = False

        If PREPARADO_PARA_ENVIAR() = "nao" Then
            sFazPedi = "sim"
            Exit Sub
        End If

        sFazPedi = "sim"

        If CBUsuario.Text <> ArrP2(3) Then
            MsgBox("O ""Usuário"" é diferente daquele que está no pedido de créditos do quadro vermelho. " & vbCrLf & vbCrLf & _
                  "Por favor, altere o nome de ""Usuário"" para adequá-lo ao pedido.", , "Usuário diferente")
            Exit Sub
        End If

        msgboxResp = MessageBox.Show("Se você já enviou o pedido, mas por qualquer motivo, os créditos não chegaram " & _
                                     "(verifique seu saldo no site de TaltaZo, em ""Minha conta""), você poderá ""Refazer o pedido ..."" " & _
                            "(re-enviá-lo), ou então ""Cancelar pedido""." & vbCrLf & vbCrLf & _
                               "Você quer mesmo CANCELAR o pedido do quadro em vermelho? ", "Cancelando o pedido", _
                                MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
        If msgboxResp = Windows.Forms.DialogResult.Yes Then

            sDtAgora = Now                                                                      '1
            'ArrRe() é sEnviar que vai para o Arquivo de Distribuição
            For P As Int16 = 0 To UBound(ArrP2)
                ArrRe(P) = ArrP2(P)
            Next P
            ArrRe(4) = "cancelou pedido"                                                        '2
            ArrRe(7) = "v"
            ArrRe(8) = "cancelado"
            ArrRe(9) = sDtAgora          'Only de controle                                       '4
            ArrRe(10) = "cancelado"     'Despois deste pedido, o exercicio deixa de ser vermelho
            tbCentss.Rows(2).Item(0) = "S"           'a carteira retida ReteCa
            F1Principal.lbVermelho.Visible = False
            tbNtVerm.Clear()        'Zera o quadro de retida
            sVaiVem = ""
            sEnviar = ArrRe(0) : For i As Integer = 1 To 10
                sEnviar = sEnviar & ";" & ArrRe(i)
            Next
            ' Key from field 2 of the copied order, which locates the same row in both tables.
            sKR1QPed = BCcl.KR1(ArrRe(2))
            Call PROCURAR_PARA_SALVAR_NA_TABELA_tb1Odide()
            'Comandar a gravação do arquivo xml
            Call WRITE_XML_NO_ARQUIVO()                      'Grava o arquivo xml de Trab
            Call PROCURAR_PARA_SALVAR_NA_TABELA_tb2Odide()
            ds2.WriteXml("C:\TaltaZo\aabcini.xml")
            Call MOSTRAR_OU_NÃO_MOSTRAR_PEDIDO_NAO_EFETIVADO()
        End If

    End Sub

    ''' <summary>
    ''' Finds the first tb1Odide row whose column 3 equals sKR1QPed and replaces its column 1 with
    ''' the encoded sEnviar; with no match it appends a new row using sKR1QPed as column 3.
    ''' </summary>
    Private Sub PROCURAR_PARA_SALVAR_NA_TABELA_tb1Odide()
        Dim Achou1 As String = "nao"
        iCn1Odid = tb1Odide.Rows.Count
        If iCn1Odid > 0 Then
            For i As Integer = 0 To iCn1Odid - 1
                If sKR1QPed = tb1Odide.Rows(i).Item(3).ToString Then
                    Achou1 = "sim"
                    iLiPe1Od = i
                    i = iCn1Odid - 1
                End If
            Next
        End If
        If Achou1 = "sim" Then
            tb1Odide.Rows(iLiPe1Od).Item(1) = BCcl.KR1(sEnviar)
        Else
            tb1Odide.Rows.Add(BCcl.KR1(sArqSXml), BCcl.KR1(sEnviar), BCcl.KR1(sUsuario), sKR1QPed)
        End If

    End Sub

    ''' <summary>
    ''' Same find-or-append for tb2Odide, recording the matched row in iLiPe2Od.
    ''' </summary>
    Private Sub PROCURAR_PARA_SALVAR_NA_TABELA_tb2Odide()
        Dim Achou1 As String = "nao"
        Dim sAr As String = BCcl.KR1(sArqSXml)
        iCn2Odid = tb2Odide.Rows.Count
        If iCn2Odid > 0 Then
            For i As Integer = 0 To iCn2Odid - 1
                If sKR1QPed = tb2Odide.Rows(i).Item(3).ToString Then
                    Achou1 = "sim"
                    iLiPe2Od = i
                    i = iCn2Odid - 1
                End If
            Next
        End If
        If Achou1 = "sim" Then
            tb2Odide.Rows(iLiPe2Od).Item(1) = BCcl.KR1(sEnviar)
        Else
            tb2Odide.Rows.Add(BCcl.KR1(sArqSXml), BCcl.KR1(sEnviar), BCcl.KR1(sUsuario), sKR1QPed)
        End If

    End Sub

    ''' <summary>
    ''' Removes every space, one per pass: "a b c" becomes "ab c", then "abc", which is returned
    ''' once InStr finds no space. The return type is Object because none is declared.
    ''' </summary>
    Private Function RemoveSpaces(ByVal sX As String)
        Do While True
            If InStr(sX, " ") = 0 Then
                RemoveSpaces = sX
                Exit Function
            Else
                sX = Strings.Left(sX, InStr(sX, " ") - 1) & Strings.Right(sX, Len(sX) - InStr(sX, " "))
            End If
        Loop
    End Function

    ''' <summary>
    ''' Registers the new user in both user tables with password "v" and column 2 "nao", saves the
    ''' ds2 backup, reloads the combo, unlocks it and moves to the password box.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If CBUsuario.Text <> "" Then
            Dim s1User As String = CBUsuario.Text
            sUsuario = s1User
            tb1Ilepa.Rows.Add(BCcl.KR1(s1User), BCcl.KR1("v"), BCcl.KR1("nao"), BCcl.KR1("v"))
            tb2Ilepa.Rows.Add(BCcl.KR1(s1User), BCcl.KR1("v"), BCcl.KR1("nao"), BCcl.KR1("v"))
            ds2.WriteXml("C:\TaltaZo\aabcini.xml")
            Call ALIMENTA_COMBO_USUARIO()     'Acrescentar Apelido de Novo Usuário no Combo Box
            PaAviso1.Visible = False
            CBUsuario.Enabled = True
            TBSenha.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Drops the unknown name and unlocks the combo so another name can be typed.
    ''' </summary>
    Private Sub btnCancelar2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelar2.Click
        CBUsuario.Text = ""
        PaAviso1.Visible = False
        CBUsuario.Enabled = True
        CBUsuario.Focus()
    End Sub

    ''' <summary>
    ''' With no user, each key in the password box shows a message and moves focus back; otherwise
    ''' only letters, digits and backspace are accepted.
    ''' </summary>
    Private Sub TBSenha_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TBSenha.KeyPress
        If CBUsuario.Text = "" Then
            MsgBox("O ""Usuário"" está vazio.", , "Digite um Apelido/Nome de Usuário")
            CBUsuario.Focus()
        Else
            If Not Char.IsLetterOrDigit(e.KeyChar) And _
                Not e.KeyChar = ChrW(Keys.Back) Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' The hover text describes the same tiers used for n300 in F6SuaConta_Load.
    ''' </summary>
    Private Sub btnBonus_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBonus.MouseHover
        LbDica2.Visible = True
        LbDica2.Text = "        1 - BÔNUS  +D99" & vbCrLf & _
"Você ganha bônus sempre que a nota de corretagem tiver mais de 99 operações. " & vbCrLf & _
"Para as notas grandes, é cobrado só pelas primeiras 99 operações, para as operações restantes da nota o processamento é grátis." & vbCrLf & vbCrLf & _
"        2 - BÔNUS SOBRE QUANTIDADE" & vbCrLf & _
"Você ganha bônus como descontos de:" & vbCrLf & _
"- 10 %  para a quantidade de 251 a 750" & vbCrLf & _
"- 20 %  para a quantidade de 751 a 2.200" & vbCrLf & _
"- 30 %  para a quantidade de 2.201 a 7.000" & vbCrLf & _
"- 40 %  para a quantidade acima de 7.000"
    End Sub

    Private Sub btnBonus_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBonus.MouseLeave
        LbDica2.Visible = False
    End Sub

    Private Sub btnDica2_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDica2.MouseHover
        LbDica2.Visible = True
        LbDica2.Text = "O botão ""Usar créditos da sua conta"" fica habilitado quando não há pendências." & vbCrLf & vbCrLf &
            "Se houver pendências, primeiramente resolva aquelas de Opções e Termos, se houver." & vbCrLf & vbCrLf &
            "Seus créditos serão utilizados para convalidar os registros de operações."
    End Sub

    Private Sub btnDica2_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDica2.MouseLeave
        LbDica2.Visible = False
    End Sub

    ''' <summary>
    ''' The shared lbDica label is moved next to whichever button is hovered.
    ''' </summary>
    Private Sub btnApura_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnApura.MouseHover
        lbDica.Location = New System.Drawing.Point(622, 172)
        lbDica.Text = "Apuração da Carteira"
        lbDica.Visible = True
    End Sub

    Private Sub btnApura_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnApura.MouseLeave
        lbDica.Visible = False
    End Sub

    Private Sub btnRegistros_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRegistros.MouseHover
        lbDica.Location = New System.Drawing.Point(132, 180)
        lbDica.Text = "Registros do Exercício - Pendências"
        lbDica.Visible = True
    End Sub

    Private Sub btnRegistros_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRegistros.MouseLeave
        lbDica.Visible = False
    End Sub

    Private Sub CBUsuario_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CBUsuario.MouseClick
        CBUsuario.DroppedDown = True
    End Sub

    ''' <summary>
    ''' Changing the user, by selection or by typing, clears the password box.
    ''' </summary>
    Private Sub CBUsuario_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBUsuario.SelectedIndexChanged
        TBSenha.Text = ""
    End Sub

    Private Sub CBUsuario_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBUsuario.TextChanged
        TBSenha.Text = ""
    End Sub

    ''' <summary>
    ''' Closes this form and opens the BOVESPA brokerage-note form; btnBMF does the same for the BM
    ''' and futures form.
    ''' </summary>
    Private Sub btnBOV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBOV.Click
        Me.Close()
        F3NCorretagem.Show()
    End Sub

    Private Sub btnBMF_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBMF.MouseHover
        lbDica.Location = New System.Drawing.Point(662, 210)
        lbDica.Text = "Formulário BM e FUTURO"
        lbDica.Visible = True
    End Sub

    Private Sub btnBMF_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBMF.MouseLeave
        lbDica.Visible = False
    End Sub

    Private Sub btnBMF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBMF.Click
        Me.Close()
        F3NCorretagem_2.Show()
    End Sub

    Private Sub btnBOV_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBOV.MouseHover
        lbDica.Location = New System.Drawing.Point(580, 210)
        lbDica.Text = "Formulário BOVESPA"
        lbDica.Visible = True
    End Sub

    Private Sub btnBOV_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBOV.MouseLeave
        lbDica.Visible = False
    End Sub

    ''' <summary>
    ''' Draws a new image code and clears the digits typed so far.
    ''' </summary>
    Private Sub btnOutro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOutro.Click
        Captcha1.Refresh()
        Call LIMPAR_LbNTenta()
    End Sub

    Private Sub btnDica3_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDica3.MouseHover
        LbDica2.Visible = True
        LbDica2.Text = "Você poderá ""Refazer o pedido ..."" (re-enviar) " & vbCrLf & vbCrLf & _
                        "1) Se já existe um pedido formulado deste Exercício, e" & vbCrLf & vbCrLf & _
                        "2) Se o pedido não foi enviado, ou o retorno do mesmo não chegou para você, por qualquer motivo."
    End Sub

    Private Sub btnDica3_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDica3.MouseLeave
        LbDica2.Visible = False
    End Sub

End Class
