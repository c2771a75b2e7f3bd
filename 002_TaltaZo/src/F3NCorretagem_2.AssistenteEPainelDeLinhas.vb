Imports BCcomplement.Module1
Imports System.IO
Imports System.Threading
Partial Public Class F3NCorretagem_2
    Inherits System.Windows.Forms.Form


    Private Sub LIMPAR_NotaFolhaPregao()
        TBoxNN.Text = ""
        btnProvi.Visible = False
        TBoxNN.BackColor = Color.White
        TBoxNFo.Text = ""
        TBDia.Text = "" : TBMes.Text = "" : TBAno.Text = AnoExerc
    End Sub


    Private Sub btn1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn1.Click
        If Lb1.Text <> "REGISTROS LANÇADOS" Then
            Dim iQt As Integer = DGVOpen.Rows.Count
            If iQt = 0 Then MsgBox("Não há itens nesta tabela.  ") : Exit Sub
            Dim Es As String = "nao"
            For i As Integer = 0 To iQt - 1
                For i2 As Integer = 0 To 5
                    ' The first row with any selected cell among its first six columns wins, so
                    ' with several rows selected the topmost one is used. ixPos is assigned here
                    ' and read again in the Select Case below.
                    If DGVOpen.Rows(i).Cells(i2).Selected Then ixPos = i : Es = "sim" : Exit For
                Next
                If Es = "sim" Then Exit For
            Next
            If Es = "nao" Then MsgBox("Nenhuma linha foi selecionada" & vbCrLf & vbCrLf & _
                                         "Clique na linha, e depois no botão. ") : Exit Sub
            '
        End If
        Select Case Lb1.Text
            Case "FUTURO"
                Try
                    CBoxCV.Text = "C"
                    ' The grid row index is used directly as a row index into tbAClone. This only
                    ' picks the right item while DGVOpen shows tbAClone's rows in the same order.
                    ' A missing row or column throws and lands in the Catch below.
                    CBoxMercadoria.Text = tbAClone.Rows(ixPos).Item(2).ToString
                    CBoxVencimento.Text = tbAClone.Rows(ixPos).Item(1).ToString
                    '
                    TBoxPreco.Text = ""
                    CBoxDTr.Text = "N"
                    TBoxOpAju.Text = ""
                    CBoxDC1.Text = ""
                    TBoxTaxa.Text = ""
                    '
                    Dim sQ As String = ""
                    sQ = tbAClone.Rows(ixPos).Item(3).ToString
                    If IsNumeric(sQ) Then

                        ' Column 3 may hold a negative quantity. The sign is dropped because buy
                        ' or sell is carried by CBoxCV, not by the quantity. Example: "-1500"
                        ' becomes 1500 and is shown with the culture's group separator, as "1,500"
                        ' or "1.500". A non-numeric value leaves the box empty.
                        Dim iQ As Double = CDbl(sQ)
                        If iQ < 0 Then iQ = -1 * iQ
                        TBoxQuant.Text = Format(iQ, "###,###,##0")

                    Else
                        TBoxQuant.Text = ""

                    End If
                    PanelOpen.Visible = False

                Catch ex As Exception
                    ' The message shows the row number because any failure while reading the row
                    ' ends here, including an index past the end of tbAClone.
                    MsgBox("Não há Item/Ativo nesta linha:  " & ixPos, _
                           MsgBoxStyle.Exclamation, "Posicione na linha do item")
                Finally
                End Try
            Case "REGISTROS LANÇADOS"
                ' This form is closed before F6SuaConta is shown. Closing first means the account
                ' screen opens with this form already gone.
                Me.Close() : F6SuaConta.Show()
        End Select
    End Sub

    Private Sub btn2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn2.Click
        If Lb1.Text <> "REGISTROS LANÇADOS" Then
            Dim iQt As Integer = DGVOpen.Rows.Count
            If iQt = 0 Then MsgBox("Não há itens nesta tabela.  ") : Exit Sub
            Dim Es As String = "nao"
            For i As Integer = 0 To iQt - 1
                For i2 As Integer = 0 To 5
                    If DGVOpen.Rows(i).Cells(i2).Selected Then ixPos = i : Es = "sim" : Exit For
                Next
                If Es = "sim" Then Exit For
            Next
            If Es = "nao" Then MsgBox("Nenhuma linha foi selecionada." & vbCrLf & vbCrLf & _
                                         "Clique na linha, e depois no botão. ") : Exit Sub
        End If
        Select Case Lb1.Text
            Case "FUTURO"
                Try
                    CBoxCV.Text = "V"
                    CBoxMercadoria.Text = tbAClone.Rows(ixPos).Item(2).ToString
                    CBoxVencimento.Text = tbAClone.Rows(ixPos).Item(1).ToString
                    TBoxPreco.Text = ""
                    CBoxDTr.Text = "N"
                    TBoxOpAju.Text = ""
                    CBoxDC1.Text = ""
                    TBoxTaxa.Text = ""
                    Dim sQ As String = ""
                    sQ = tbAClone.Rows(ixPos).Item(3).ToString
                    If IsNumeric(sQ) Then

                        Dim iQ As Double = CDbl(sQ)
                        If iQ < 0 Then iQ = -1 * iQ
                        TBoxQuant.Text = Format(iQ, "###,###,##0")

                    Else
                        TBoxQuant.Text = ""

                    End If
                    PanelOpen.Visible = False
                Catch ex As Exception
                    MsgBox("Não há Item/Ativo nesta linha:  " & ixPos, _
                           MsgBoxStyle.Exclamation, "Posicione na linha do item")
                Finally
                End Try

        End Select

    End Sub

    Private Sub btn3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn3.Click
        If Lb1.Text <> "REGISTROS LANÇADOS" Then
            Dim iQt As Integer = DGVOpen.Rows.Count
            If iQt = 0 Then MsgBox("Não há itens nesta tabela.  ") : Exit Sub
            Dim Es As String = "nao"
            For i As Integer = 0 To iQt - 1
                For i2 As Integer = 0 To 5
                    If DGVOpen.Rows(i).Cells(i2).Selected Then ixPos = i : Es = "sim" : Exit For
                Next
                If Es = "sim" Then Exit For
            Next
            If Es = "nao" Then MsgBox("Nenhuma linha foi selecionada." & vbCrLf & vbCrLf & _
                                         "Clique na linha, e depois no botão. ") : Exit Sub
        End If
        Select Case Lb1.Text
            Case "REGISTROS LANÇADOS"
                ' When Lb1 reads "REGISTROS LANÇADOS" the row-selection check above is skipped
                ' entirely. The button only lists the violated notes held in sNotasVi.
                MOSTRAR_MSGBOX_VIOLADAS(sNotasVi)
        End Select

    End Sub

    Private Sub btnAssistente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAssistente.Click
        BOTAO_ASSISTENTE()

    End Sub

    Sub BOTAO_ASSISTENTE()

        'MOSTRAR PANEL

        If PanelOpen.Visible = False Then
            PanelOpen.Visible = True
            ' The records are reloaded only when sCrAtualizado is "nao". Otherwise opening the
            ' panel reuses what was loaded before.
            If sCrAtualizado = "nao" Then
                F6Processando.ProgressBar1.Value = 0 : F6Processando.ProgressBar1.Step = 1
                F6Processando.ProgressBar1.Maximum = 2 : F6Processando.Text = "Atualizando ..."
                ' VER_REGISTROS_LANCADOS runs on this same UI thread, so no paint messages are
                ' handled until it returns. These Refresh calls draw the progress form now.
                ' Maximum 2 with one step leaves the bar at half while the work runs.
                F6Processando.Refresh() : F6Processando.Show() : F6Processando.ProgressBar1.Refresh()
                Thread.Sleep(50)
                F6Processando.ProgressBar1.PerformStep()
                F6Processando.ProgressBar1.Refresh()
                VER_REGISTROS_LANCADOS()
                F6Processando.Close()
            End If
            ' Any value of sOndeVai other than "R" falls back to the futures list.
            Select Case sOndeVai
                Case "F"
                    MOSTRAR_Futuro()
                Case "R"
                    MOSTRAR_Registros()
                Case Else
                    MOSTRAR_Futuro()
            End Select
        Else
            'ESCONDER 
            PanelOpen.Visible = False
        End If
    End Sub

    Private Sub btnProcurarArquivo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProcurarArquivo.Click
        TBoxArquivo.Text = ""
        Try
            With OpenFileDialog1
                .Filter = "Arquivos de texto (*.txt)|*.txt|Todos os arquivos|*.*"
                ' Starts browsing in a folder made from the investor name and the exercise year.
                .InitialDirectory = "C:\TaltaZo\" & Investidor & "\" & AnoExerc & "\"
                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    FileName = .FileName
                    ' The reader is closed in Finally right after the dialog. Only the chosen path
                    ' in TBoxArquivo is kept for btnVerLinha.
                    sr = New System.IO.StreamReader(.OpenFile)
                    TBoxArquivo.Text = FileName
                End If
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            If Not (sr Is Nothing) Then sr.Close()
        End Try
    End Sub

    Private Sub btnRelacao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRelacao.Click
        ' Closing the default instance before Show makes the form open again with fresh state
        ' instead of being brought forward as it was.
        F3Operacoes.Close()
        F3Operacoes.Show()
    End Sub
    '
    Private Sub LbV_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LbNtViol.MouseHover
        ' "c" is expanded to "convalidada" only while the mouse is over the label, and MouseLeave
        ' shrinks it back. Only the invalid-note text gets the blue highlight.
        If LbNtViol.Text = "c" Then LbNtViol.Text = "convalidada"
        If LbNtViol.Text = "Nota Inválida - clique aqui" Then LbNtViol.BackColor = Color.Blue
    End Sub

    Private Sub LbV_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LbNtViol.MouseLeave
        If LbNtViol.Text = "convalidada" Then LbNtViol.Text = "c"
        ' The background is reset to black on every leave, whatever the text.
        LbNtViol.BackColor = Color.Black
    End Sub

    Private Sub LbNtViol_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LbNtViol.Click

        ' The click acts only on this exact text. Any other label content, including "c" or
        ' "convalidada", is ignored.
        If LbNtViol.Text <> "Nota Inválida - clique aqui" Then Exit Sub

        Dim msgBx As DialogResult = MessageBox.Show( _
            "Esta nota precisa ser corrigida ou deletada." & vbCrLf & _
            "Se haviam créditos na nota, de qualquer modo estes ficaram perdidos." & vbCrLf & vbCrLf & _
            "O programa poderá aproveitar os dados aqui digitados e tentar corrigir a nota. " & vbCrLf & vbCrLf & _
            "Você quer ""corrigir a nota"" agora ? ", _
            "Nota inválida/violada", _
            MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)

        If msgBx = DialogResult.Yes Then
            ' sDP is set before the checks run. The checks then run in order: date, totals, day
            ' trade. Any failing check stops before ALTERAR_NOTA, so the note is never altered in
            ' part.
            sDP = "0"
            If CHECAR_A_DATA_DO_PREGAO() = "data invalida" Then Exit Sub
            If VERIFICAR_TOTAIS_ANTES_DE_INSERIR() = "TOTAIS COM PROBLEMA" Then Exit Sub
            sTemOpca = "sim"
            Dim G0 As String
            ' With "EXIT_FUNCTION" the panel is cleared and the note reloaded before the message
            ' is shown. With "EXIT_FUNCTION+DE_UM" this sub exits with no further action here.
            G0 = VERIFICAR_DAY_TRADE()
            If G0 = "EXIT_FUNCTION" Then LIMPAR_PAINEL1() : ACESSAR_NOTA() : _
                   MsgBox("Não ""corrigiu a nota"".  " & vbCrLf & vbCrLf & _
                          "Primeiramente é preciso corrigir o Day-Trade desta nota, " & _
                          "clicando em ""Alterar"" nota. ", , _
                          "O Day-Trade está incorreto") : Exit Sub
            '
            If G0 = "EXIT_FUNCTION+DE_UM" Then Exit Sub
            '
            ALTERAR_NOTA(TBoxNN.Text) : LIMPAR_PAINEL1() : ACESSAR_NOTA() : _
            MsgBox("Ok, corrigiu a nota.  ", , "TaltaZo")
            ' Reloads the record list so the corrected note no longer shows as violated in the
            ' panel.
            VER_REGISTROS_LANCADOS()
        End If

    End Sub

    Private Sub btnFechaP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFechaP.Click
        PaComoFa.Visible = False
    End Sub

    Private Sub btnClique_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClique.Click
        If PaComoFa.Visible = True Then
            PaComoFa.Visible = False
        Else
            ' The size is set again every time the panel is shown, so a resize made elsewhere does
            ' not carry over.
            PaComoFa.Size = New Size(790, 285) : PaComoFa.Visible = True
        End If

    End Sub

    Private Sub btnApura_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApura.Click
        ' This form is closed first, then APURACAO_DA_CARTEIRA runs.
        Me.Close() : APURACAO_DA_CARTEIRA()
    End Sub
    '
    Private Sub btnParaQ_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnParaQ.MouseHover
        LbParaQ.Text = ""
        Select Case sOndeVai
            Case "R"
                LbParaQ.Text = "Clique no BOTÃO:" & vbCrLf & vbCrLf & _
                              """Usar créditos"" - para ir diretamente ao formulário de " & _
                              """Usar créditos para convalidar registros de operações""."
                ' The label height follows the amount of text. For any other sOndeVai the label
                ' stays empty but is still made visible below.
                LbParaQ.Size = New System.Drawing.Size(404, 100)
            Case "F"
                LbParaQ.Text = "Clique nos BOTÕES:            (considere os Itens que estão listados)" & _
                                vbCrLf & vbCrLf & _
              """Comprou"" - se você quer registrar uma operação de compra de um Item que já tem um registro." & vbCrLf & vbCrLf & _
              """Vendeu"" - se você quer registrar uma operação de venda de um Item que já tem um registro."
                LbParaQ.Size = New System.Drawing.Size(404, 150)
        End Select
        LbParaQ.Visible = True

    End Sub

    Private Sub btnParaQ_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnParaQ.MouseLeave
        LbParaQ.Visible = False
    End Sub

    Private Sub btnVerLinha_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVerLinha.Click
        'Verificar se já existem linhas do arquivo lidos ok
        If PaLinhas.Visible = True Then
            Dim iQty2 As Integer = LBLinha.Items.Count
            ' A second click while lines are already listed closes the panel instead of reloading
            ' it.
            If iQty2 > 0 Then FECHAR_PANEL_LINHAS() : Exit Sub
        End If
        If TBoxArquivo.Text = "" Then MsgBox("Clique em ""Procurar arquivo"" " & vbCrLf & vbCrLf & _
                                             "e selecione o arquivo com as operações que deseja filtrar. ", _
                 MsgBoxStyle.Information, "Informe o caminho do arquivo desejado") : Exit Sub
        ' Only the last four characters of the path are compared with ".txt".
        If Strings.Right(TBoxArquivo.Text, 4) <> ".txt" Then MsgBox("Somente para arquivos de TEXTO, com extensão .txt " & vbCrLf & vbCrLf & _
                                             "Não abre para Excel.", _
                 MsgBoxStyle.Information, "Este não é arquivo de TEXTO") : Exit Sub
        sProcura = "NUMERO DA NOTA"
        '
        LbTitulo.Visible = False : LbProcu1.Visible = False : LbProcur.Visible = False
        LbExpli1.Visible = False : btnGrava.Visible = False : btnVoltar.Visible = False
        btnSave.Visible = False : dgvC.Visible = False
        ' This is the plain viewing layout. MOSTRAR_PANEL_PaLinhas_PARA_PROCURAR_DADOS uses a
        ' taller panel with a shorter list to fit the search controls.
        LBLinha.Items.Clear() : PaLinhas.Height = 588 : LBLinha.Height = 490
        PaLinhas.Visible = True
        btnFiltrarDados.Enabled = False
        '
        LbNumero.Refresh() : LbOConte.Refresh() : TBPalavra.Text = "" : TBPalavra.Refresh() : btnLocal.Refresh()
        iCntLido = tbLido.Rows.Count
        ' iCntLido is read before the table is filled, and it is not read again after
        ' ALIMENTAR_TABELA_tbLido_E_tbNoFoPr. LbCont and the loop below use the count taken before
        ' the fill.
        If iCntLido = 0 Then ALIMENTAR_TABELA_tbLido_E_tbNoFoPr("nao")
        LbCont.Text = iCntLido : LbCont.Refresh()
        For i = 0 To iCntLido - 1
            ' Each entry is prefixed with its row index in tbLido. Example: "0 - " followed by the
            ' text in column 1.
            LBLinha.Items.Add(i & " - " & tbLido.Rows(i).Item(1).ToString)
        Next
    End Sub
    Private Sub MOSTRAR_PANEL_PaLinhas_PARA_PROCURAR_DADOS()
        sEmCurso = "nao"
        ' Timer1 runs only while this search layout is open. FECHAR_PANEL_LINHAS turns it off
        ' again.
        Timer1.Enabled = True
        PaLinhas.Height = 654 : LBLinha.Height = 420 : LBLinha.Items.Clear()
        If iCntLido > 0 Then
            ' Maximum is iCntLido + 1 while the loop performs only iCntLido steps, so the bar ends
            ' one step short of full. Example: with 10 lines, Maximum is 11 and the bar stops at
            ' 10.
            ProgressBar2.Minimum = 0 : ProgressBar2.Maximum = iCntLido + 1 : ProgressBar2.Value = 0 : ProgressBar2.Step = 1
            For i = 0 To iCntLido - 1
                ProgressBar2.PerformStep() : ProgressBar2.Refresh()
                LBLinha.Items.Add(i & " - " & tbLido.Rows(i).Item(1).ToString)
            Next
        End If
        PaLinhas.Visible = True
        '
        LbTitulo.Visible = True : LbProcu1.Visible = True : LbProcur.Visible = True
        LbExpli1.Visible = True : btnVoltar.Visible = True : btnVoltar.Enabled = False
        btnGrava.Visible = True : btnGrava.Enabled = True : btnSave.Visible = True : btnSave.Enabled = False
        ' Browsing, filtering and viewing stay disabled while the search layout is open, and
        ' FECHAR_PANEL_LINHAS enables them again. btnFiltrarDados is the exception: it comes back
        ' only under the tbCentss condition.
        dgvC.Visible = True : btnProcurarArquivo.Enabled = False : btnFiltrarDados.Enabled = False
        btnVerLinha.Enabled = False
    End Sub
    Private Sub btnFecPa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFecPa.Click
        FECHAR_PANEL_LINHAS()
    End Sub
    Private Sub FECHAR_PANEL_LINHAS()
        PaLinhas.Height = 8 : PaLinhas.Visible = False
        LbTitulo.Visible = False : LbProcu1.Visible = False : LbProcur.Visible = False
        LbExpli1.Visible = False : btnGrava.Visible = False : dgvC.Visible = False
        '
        Dim sG2 As String
        ' tbCentss must have at least three rows. btnFiltrarDados is enabled only when row 2,
        ' column 0 is exactly "S".
        sG2 = tbCentss.Rows(2).Item(0).ToString
        If sG2 = "S" Then btnFiltrarDados.Enabled = True Else btnFiltrarDados.Enabled = False
        btnProcurarArquivo.Enabled = True : btnVerLinha.Enabled = True
        Timer1.Enabled = False
    End Sub

    Private Sub btnBOV_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBOV.Click
        ' This form closes before F3NCorretagem is shown, so only one of the two entry forms is
        ' open at a time.
        Me.Close() : F3NCorretagem.Show()
    End Sub


    Private Sub btnBOV_MouseHover1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBOV.MouseHover
        ' All hint buttons share the single label lbDica, moved next to whichever button is
        ' hovered. Leaving any of those buttons hides it.
        lbDica.Location = New System.Drawing.Point(688, 308)
        lbDica.Text = "Formulário BOVESPA"
        lbDica.Visible = True
    End Sub

    Private Sub btnBOV_MouseLeave1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBOV.MouseLeave
        lbDica.Visible = False
    End Sub

    Private Sub btAnalis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAnalis.Click
        F3AnalisarItem.Close() : F3AnalisarItem.Show()
    End Sub

    Private Sub btAnalis_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAnalis.MouseHover
        lbDica.Location = New System.Drawing.Point(648, 179)
        lbDica.Text = "Analisar por Item/Ativo"
        lbDica.Visible = True
    End Sub

    Private Sub btAnalis_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAnalis.MouseLeave
        lbDica.Visible = False
    End Sub

    Private Sub btnRelacao_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRelacao.MouseHover
        lbDica.Location = New System.Drawing.Point(648, 222)
        lbDica.Text = "Relação das Operações"
        lbDica.Visible = True
    End Sub

    Private Sub btnRelacao_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRelacao.MouseLeave
        lbDica.Visible = False
    End Sub

    Private Sub btnApura_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApura.MouseHover
        lbDica.Location = New System.Drawing.Point(648, 265)
        lbDica.Text = "Apuração da Carteira"
        lbDica.Visible = True
    End Sub

    Private Sub btnApura_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApura.MouseLeave
        lbDica.Visible = False
    End Sub

    ''' <summary>
    ''' Left moves to the previous control in tab order, and Right or Enter to the next. Navigation
    ''' therefore follows TabIndex, not screen position. GetNextControl returns Nothing at either
    ''' end of the order, and then focus stays put.
    ''' </summary>
    Private Sub MoverFoco(ByVal sender As Object, _
     ByVal e As System.Windows.Forms.KeyEventArgs)
        'Se o usuário pressionou a tecla "esquerda"...
        If e.KeyCode = Keys.Left Then
            If Me.GetNextControl(sender, False) IsNot Nothing Then
                'Move o foco para o controle anterior
                Me.GetNextControl(sender, False).Focus()
            End If
        ElseIf e.KeyCode = Keys.Right Or _
               e.KeyCode = Keys.Enter Then
            If Me.GetNextControl(sender, True) IsNot Nothing Then
                'Move o foco para o próximo controle
                Me.GetNextControl(sender, True).Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Every KeyDown handler from here down only forwards to MoverFoco. Adding a field to arrow and
    ''' Enter navigation means adding one more handler like these.
    ''' </summary>
    Private Sub CBoxCV_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CBoxCV.KeyDown

        'Apenas movimentação de cursor
        'esta function não permitira apenas números, mas apenas movimentação de cursor

        'Chama a sub MoverFoco passando o textbox em foco e o evento
        MoverFoco(sender, e)


    End Sub
    Private Sub CBoxMercadoria_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CBoxMercadoria.KeyDown

        'Apenas movimentação de cursor
        'esta function não permitira apenas números, mas apenas movimentação de cursor

        'Chama a sub MoverFoco passando o textbox em foco e o evento
        MoverFoco(sender, e)


    End Sub
    Private Sub CBoxVencimento_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CBoxVencimento.KeyDown

        'Apenas movimentação de cursor
        'esta function não permitira apenas números, mas apenas movimentação de cursor

        'Chama a sub MoverFoco passando o textbox em foco e o evento
        MoverFoco(sender, e)


    End Sub

    Private Sub TBoxQuant_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TBoxQuant.KeyDown

        'Apenas movimentação de cursor
        'esta function não permitira apenas números, mas apenas movimentação de cursor

        'Chama a sub MoverFoco passando o textbox em foco e o evento
        MoverFoco(sender, e)


    End Sub
    Private Sub TBoxPreco_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TBoxPreco.KeyDown

        'Apenas movimentação de cursor
        'esta function não permitira apenas números, mas apenas movimentação de cursor

        'Chama a sub MoverFoco passando o textbox em foco e o evento
        MoverFoco(sender, e)


    End Sub
    Private Sub CBoxDTr_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CBoxDTr.KeyDown

        'Apenas movimentação de cursor
        'esta function não permitira apenas números, mas apenas movimentação de cursor

        'Chama a sub MoverFoco passando o textbox em foco e o evento
        MoverFoco(sender, e)


    End Sub
    Private Sub TBoxOpAju_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TBoxOpAju.KeyDown

        'Apenas movimentação de cursor
        'esta function não permitira apenas números, mas apenas movimentação de cursor

        'Chama a sub MoverFoco passando o textbox em foco e o evento
        MoverFoco(sender, e)


    End Sub

    Private Sub CBoxDC1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CBoxDC1.KeyDown

        'Apenas movimentação de cursor
        'esta function não permitira apenas números, mas apenas movimentação de cursor

        'Chama a sub MoverFoco passando o textbox em foco e o evento
        MoverFoco(sender, e)


    End Sub
    Private Sub TBoxTaxa_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TBoxTaxa.KeyDown

        'Apenas movimentação de cursor
        'esta function não permitira apenas números, mas apenas movimentação de cursor

        'Chama a sub MoverFoco passando o textbox em foco e o evento
        MoverFoco(sender, e)


    End Sub
    Private Sub TBIRRF_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TBIRRF.KeyDown

        'Apenas movimentação de cursor
        'esta function não permitira apenas números, mas apenas movimentação de cursor

        'Chama a sub MoverFoco passando o textbox em foco e o evento
        MoverFoco(sender, e)


    End Sub
    Private Sub TBIRRFDay_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TBIRRFDay.KeyDown

        'Apenas movimentação de cursor
        'esta function não permitira apenas números, mas apenas movimentação de cursor

        'Chama a sub MoverFoco passando o textbox em foco e o evento
        MoverFoco(sender, e)


    End Sub
    Private Sub TBOutrosCu_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TBOutrosCu.KeyDown

        'Apenas movimentação de cursor
        'esta function não permitira apenas números, mas apenas movimentação de cursor

        'Chama a sub MoverFoco passando o textbox em foco e o evento
        MoverFoco(sender, e)


    End Sub
    Private Sub TBTaxaReg_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TBTaxaReg.KeyDown

        'Apenas movimentação de cursor
        'esta function não permitira apenas números, mas apenas movimentação de cursor

        'Chama a sub MoverFoco passando o textbox em foco e o evento
        MoverFoco(sender, e)


    End Sub
    Private Sub TBTaxaEmo_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TBTaxaEmo.KeyDown

        'Apenas movimentação de cursor
        'esta function não permitira apenas números, mas apenas movimentação de cursor

        'Chama a sub MoverFoco passando o textbox em foco e o evento
        MoverFoco(sender, e)


    End Sub
    Private Sub TBISS_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TBISS.KeyDown

        'Apenas movimentação de cursor
        'esta function não permitira apenas números, mas apenas movimentação de cursor

        'Chama a sub MoverFoco passando o textbox em foco e o evento
        MoverFoco(sender, e)


    End Sub
    Private Sub TBVrLiqNota_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TBVrLiqNota.KeyDown

        'Apenas movimentação de cursor
        'esta function não permitira apenas números, mas apenas movimentação de cursor

        'Chama a sub MoverFoco passando o textbox em foco e o evento
        MoverFoco(sender, e)


    End Sub
    Private Sub CBVrLiqNota_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CBVrLiqNota.KeyDown

        'Apenas movimentação de cursor
        'esta function não permitira apenas números, mas apenas movimentação de cursor

        'Chama a sub MoverFoco passando o textbox em foco e o evento
        MoverFoco(sender, e)


    End Sub
    Private Sub BoxIRRF1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BoxIRRF1.CheckedChanged
        ' The checkboxes change only which items enter the control total, so only TOTAL_CONTROLE
        ' is rerun.
        TOTAL_CONTROLE()
    End Sub
    Private Sub BoxIRRF2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BoxIRRF2.CheckedChanged
        TOTAL_CONTROLE()
    End Sub
    Private Sub BoxISS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BoxISS.CheckedChanged
        TOTAL_CONTROLE()
    End Sub
    Private Sub TBTaxaReg_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBTaxaReg.TextChanged
        ' This runs on every keystroke in the fee boxes. The cost totals for apportioning are
        ' recomputed first, then TOTAL_CONTROLE.
        TOTAL_DESPESAS_E_TOTAL_CUSTOS_PARA_RATEIO() : TOTAL_CONTROLE()
    End Sub
    Private Sub TBTaxaEmo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBTaxaEmo.TextChanged
        TOTAL_DESPESAS_E_TOTAL_CUSTOS_PARA_RATEIO() : TOTAL_CONTROLE()
    End Sub
    Private Sub TBOutrosCu_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBOutrosCu.TextChanged
        TOTAL_DESPESAS_E_TOTAL_CUSTOS_PARA_RATEIO() : TOTAL_CONTROLE()
    End Sub
    Private Sub TBISS_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBISS.TextChanged
        TOTAL_DESPESAS_E_TOTAL_CUSTOS_PARA_RATEIO() : TOTAL_CONTROLE()
    End Sub

End Class
