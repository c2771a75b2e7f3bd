' Handlers for a form that records operations from a trading note and moves between related
' windows. The "Mudar" button turns the selected spot-market sale rows in tbDGrid2 into term
' liquidations, row by row, until the shared balance dQtSaldo reaches zero. Where a row holds more
' than the balance, the row is split in two. The assistant panel opens a view chosen by sOndeVai,
' and a click on the invalid-note label runs checks and then rewrites the note. A separate panel
' lists the lines of a loaded text file and records the line indexes of the emoluments and IRRF
' entries. The remaining handlers show tooltips and move focus with the arrow keys.
Imports System.Data.OleDb

Partial Public Class F3NCorretagem
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works on the current row of DataGridView2 and reads and writes the form-level fields
    ''' iCntTDG2, dQtSaldo, sNomeIte, sDtVeTTa and sDtPreTe. Those fields must already hold the term
    ''' being liquidated before the button is used. A row qualifies only if its item matches
    ''' sNomeIte, its column 0 is "V", its column 4 is "C" and its market is VISTA or FRACIONARIO.
    ''' </summary>
    Private Sub btnMudar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMudar.Click

        ' When the grid table is empty, the click does nothing, with no message.
        iCntTDG2 = tbDGrid2.Rows.Count
        If iCntTDG2 > 0 Then
            Dim myTimeSpan As TimeSpan
            Dim dDifVle As Double, iDifDay As Integer
            Dim iLin As Integer = DataGridView2.CurrentRow.Index
            dDifVle = 0.0
            ' Both date strings are parsed with CDate, and only the whole days between them are
            ' kept. For example, a due date 30 days after the other date gives iDifDay = 30, so
            ' column 2 later reads "<due date>=30".
            myTimeSpan = CDate(sDtVeTTa).Subtract(CDate(sDtPreTe))
            iDifDay = myTimeSpan.Days
            If tbDGrid2.Rows(iLin).Item(3).ToString = sNomeIte And tbDGrid2.Rows(iLin).Item(0).ToString = "V" And tbDGrid2.Rows(iLin).Item(4).ToString = "C" And (tbDGrid2.Rows(iLin).Item(1).ToString = "VISTA" Or tbDGrid2.Rows(iLin).Item(1).ToString = "FRACIONARIO") Then
                ' Sale quantities are stored as negatives in column 5, so negating makes dQtLin
                ' positive. For example, -1000 gives 1000.
                Dim dQtLin As Double = -1.0 * CDbl(tbDGrid2.Rows(iLin).Item(5))
                ' The whole row fits within the remaining balance, so the entire row is relabelled
                ' as a term liquidation without being split.
                If dQtLin <= dQtSaldo Then
                    'MOVER ESTA LINHA PARA TERMO
                    tbDGrid2.Rows(iLin).Item(1) = "TERMO Liquidou"
                    tbDGrid2.Rows(iLin).Item(2) = sDtVeTTa & "=" & iDifDay
                    dQtSaldo = dQtSaldo - dQtLin
                    ' When the balance is used up exactly, the helper panel and hint are hidden
                    ' and the user is told to save with "Alterar".
                    If dQtSaldo = 0.0 Then
                        Panel5.Visible = False
                        LbDica2.Visible = False
                        MsgBox("Liquidou.   Clique em ""Alterar"" para salvar a nota.", vbInformation, "Procedimento ""Achar a venda"" ")
                        Exit Sub
                    End If
                    LbDica2.BringToFront()
                    LbDica2.Location = New Point(350, 308)
                    ' Balance remains, so the hint is rewritten to show the updated amount still
                    ' to be liquidated.
                    LbDica2.Text = "LIQUIDAÇÃO  DE  TERMO  de  " & sQtTeTab & "   " & sNomeIte & vbCrLf & vbCrLf & "- - - - - - - - - -   Saldo a liquidar  =  " & Format(dQtSaldo, "###,###,##0") & vbCrLf & vbCrLf & vbCrLf & "Clique em  ""Mudar de À Vista para Termo"",  até zerar o saldo."
                    LbDica2.TextAlign = ContentAlignment.MiddleLeft
                    iCntTDG2 = tbDGrid2.Rows.Count
                    Dim j As Integer
                    ' Looks for the first remaining candidate row from the top. The row just
                    ' changed now reads "TERMO Liquidou", so it no longer matches and is skipped.
                    For j = 0 To iCntTDG2 - 1
                        If tbDGrid2.Rows(j).Item(3).ToString = sNomeIte And tbDGrid2.Rows(j).Item(0).ToString = "V" And tbDGrid2.Rows(j).Item(4).ToString = "C" And (tbDGrid2.Rows(j).Item(1).ToString = "VISTA" Or tbDGrid2.Rows(j).Item(1).ToString = "FRACIONARIO") Then
                            ' Only row 0's selection is cleared before the candidate's item cell
                            ' becomes the current cell. The next click therefore acts on that row.
                            DataGridView2.Rows(0).Selected = False : DataGridView2.Rows(j).Cells(3).Selected = True : DataGridView2.CurrentCell = DataGridView2.Rows(j).Cells(3)
                            Exit For
                        End If
                    Next
                Else
                    ' The row holds more than the balance, so it is split. The part equal to the
                    ' balance becomes the term liquidation, and the rest stays as a spot sale.
                    Dim dSalvQt, dSalvVl, dFatorV As Double
                    dSalvQt = 0.0 : dSalvVl = 0.0 : dFatorV = 0.0
                    'MOVER PARTE DESTA LINHA PARA TERMO
                    dFatorV = dQtSaldo / dQtLin
                    dSalvVl = CDbl(tbDGrid2.Rows(iLin).Item(6)) * dFatorV
                    dSalvQt = dQtLin - dQtSaldo
                    dDifVle = CDbl(tbDGrid2.Rows(iLin).Item(6)) - dSalvVl
                    tbDGrid2.Rows(iLin).Item(1) = "TERMO Liquidou"  'grid dados
                    tbDGrid2.Rows(iLin).Item(2) = sDtVeTTa & "=" & iDifDay '              mudar a descrição do termo
                    ' The edited row keeps the balance quantity, negated, and the proportional
                    ' value. With the numbers above, that is -400 and 2000.00.
                    tbDGrid2.Rows(iLin).Item(5) = Format(-1.0 * dQtSaldo, "###,###,##0")
                    tbDGrid2.Rows(iLin).Item(6) = Format(dSalvVl, "###,###,##0.00")
                    ' The remainder is appended as a new spot sale at the end of the table. With
                    ' the numbers above, it has quantity -600.00 and value 3000.00, an empty date
                    ' column and "C" in the last column. dQtSaldo is not changed on this path.
                    tbDGrid2.Rows.Add("V", "VISTA", "", sNomeIte, "C", Format(-1.0 * dSalvQt, "###,###,##0.00"), Format(dDifVle, "###,###,##0.00"), "C")
                    Panel5.Visible = False
                    LbDica2.Visible = False
                    'CRIAR MsgBox INFORMANDO QUE UMA LINHA FOI DESMEMBRADA
                    MsgBox("Liquidou." & vbCrLf & vbCrLf & "A linha da operação foi desmembrada porque a quantidade que havia na linha era maior do que o saldo.  A parte complementar foi colocada após a última linha." & vbCrLf & vbCrLf & "Clique em  ""Alterar""  para salvar a nota.", vbInformation, "Procedimento ""Achar a venda"" ")
                    Exit Sub
                End If
            Else
                ' The selected row does not meet the rules of the condition above, so nothing is
                ' changed.
                MsgBox("LINHA INVÁLIDA!" & vbCrLf & vbCrLf & "Clique numa linha com VENDA de """ & sNomeIte & """, " & vbCrLf & "com operação ""Comum"", ""C"", " & vbCrLf & "e que o ""Tipo Mercado"" seja ""VISTA"" ou ""FRACIONARIO"".", vbInformation, "Linha inválida")
            End If
        End If

    End Sub

    Private Sub btnAssistente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAssistente.Click

        ' LbD is hidden after the assistant panel is toggled, whether the panel opened or closed.
        Call BOTAO_ASSISTENTE()
        LbD.Visible = False

    End Sub

    ''' <summary>
    ''' Toggles PanelOpen. When it opens, it first refreshes the registers if sCrAtualizado is
    ''' "nao", and then fills the panel with the view named by sOndeVai.
    ''' </summary>
    Public Sub BOTAO_ASSISTENTE()

        If PanelOpen.Visible = False Then
            PanelOpen.Visible = True
            If sCrAtualizado = "nao" Then
                ' A two-step progress bar on F6Processando is shown while VER_REGISTROS_LANCADOS
                ' runs. The window is closed as soon as that call returns.
                F6Processando.ProgressBar1.Value = 0
                F6Processando.ProgressBar1.Step = 1
                F6Processando.ProgressBar1.Maximum = 2
                F6Processando.Text = "Atualizando ..."
                F6Processando.Refresh()
                F6Processando.Show()
                F6Processando.ProgressBar1.Refresh()

                ' Blocks the UI thread for 50 ms before the bar advances one step.
                System.Threading.Thread.Sleep(50)
                F6Processando.ProgressBar1.PerformStep()
                F6Processando.ProgressBar1.Refresh()
                Call VER_REGISTROS_LANCADOS()
                F6Processando.Close()
            End If
            Select Case sOndeVai
                Case Is = "A"
                    Call MOSTRAR_Acoes()

                Case Is = "O"
                    Call MOSTRAR_Opcoes()

                Case Is = "T"
                    Call MOSTRAR_Termos()

                Case Is = "R"
                    Call MOSTRAR_Registros()

                ' Any value of sOndeVai other than A, O, T or R falls back to the Acoes view.
                Case Else
                    Call MOSTRAR_Acoes()
            End Select

        Else
            PanelOpen.Visible = False
        End If

    End Sub

    Private Sub btnRelacao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRelacao.Click

        ' Closing the default form instance before showing it makes VB open a fresh instance
        ' instead of just bringing an existing one forward.
        F3Operacoes.Close()
        F3Operacoes.Show()

    End Sub

    ''' <summary>
    ''' On hover, the abbreviation "c" is expanded to "convalidada". An invalid-note label is
    ''' highlighted in blue to show that it is clickable.
    ''' </summary>
    Private Sub LbV_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles LbNtViol.MouseHover

        If LbNtViol.Text = "c" Then
            LbNtViol.Text = "convalidada"
        End If
        If LbNtViol.Text = "Nota Inválida - clique aqui" Then
            LbNtViol.BackColor = Color.Blue
        End If

    End Sub

    Private Sub LbV_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LbNtViol.MouseLeave

        ' Puts the abbreviation back. The background is reset to black for any label text.
        If LbNtViol.Text = "convalidada" Then
            LbNtViol.Text = "c"
        End If
        LbNtViol.BackColor = Color.Black

    End Sub

    ''' <summary>
    ''' Runs only when the label shows the invalid-note text, and only after the user answers Yes.
    ''' The checks run in order, and each can abort before anything is written.
    ''' </summary>
    Private Sub LbNtViol_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LbNtViol.Click
        If LbNtViol.Text = "Nota Inválida - clique aqui" Then
            Dim mbResult As DialogResult
            mbResult = MessageBox.Show("Esta nota precisa ser corrigida ou deletada." & vbCrLf & "Se haviam créditos na nota, de qualquer modo estes ficaram perdidos." & vbCrLf & vbCrLf & "O programa poderá aproveitar os dados aqui digitados e tentar corrigir a nota. " & vbCrLf & vbCrLf & "Você quer ""corrigir a nota"" agora ? ", "Nota inválida/violada", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)

            If mbResult = DialogResult.Yes Then
                ' sDP is reset to "0" before the date and totals checks, which both return
                ' sentinel strings that are compared here.
                sDP = "0"
                If CHECAR_A_DATA_DO_PREGAO() = "data invalida" Then Exit Sub
                If VERIFICAR_TOTAIS_ANTES_DE_INSERIR() = "TOTAIS COM PROBLEMA" Then Exit Sub
                PanelOpen.Visible = False
                CBoxPossivel.Items.Clear()
                Panel5.Visible = False
                ' The panels are hidden and sTemOpca is set to "sim" before the day-trade check
                ' runs.
                sTemOpca = "sim"

                ' When the day-trade check fails, the form is cleared and the stored note is
                ' reloaded without calling ALTERAR_NOTA, so the saved note stays as it was.
                If VERIFICAR_DAY_TRADE() = "EXIT_FUNCTION" Then
                    Call LIMPAR_PAINEL1()
                    Call ACESSAR_NOTA()
                    MsgBox("Não ""corrigiu a nota"".  " & vbCrLf & vbCrLf & "Primeiramente é preciso corrigir o Day-Trade. ", MsgBoxStyle.OkOnly, "O Day-Trade está incorreto")
                    Exit Sub
                End If
                ' The note number from TBoxNN is used to rewrite the note. The form is then
                ' cleared and the note reloaded, so the screen shows what was saved. Finally the
                ' registers are recalculated.
                ALTERAR_NOTA(TBoxNN.Text)
                Call LIMPAR_PAINEL1()
                Call ACESSAR_NOTA()
                MsgBox("Ok, corrigiu a nota.  ", MsgBoxStyle.OkOnly, "TaltaZo")
                VER_REGISTROS_LANCADOS()
            End If
        End If


    End Sub

    Private Sub btnFechaP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFechaP.Click

        PaComoFa.Visible = False

    End Sub

    ''' <summary>
    ''' The help panel is toggled between a 7-pixel and a 790-pixel width, both 384 pixels high.
    ''' </summary>
    Private Sub btnClique_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClique.Click

        If PaComoFa.Visible = True Then
            PaComoFa.Size = New Size(7, 384)
            PaComoFa.Visible = False
        Else
            PaComoFa.Size = New Size(790, 384)
            PaComoFa.Visible = True
        End If

    End Sub

    Private Sub btnApura_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApura.Click

        ' This form is closed before the portfolio calculation is started.
        Me.Close()
        APURACAO_DA_CARTEIRA()

    End Sub

    Private Sub btnParaQ_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnParaQ.MouseHover

        ' The text is cleared first, so a value of sOndeVai that matches no case shows an empty
        ' label at its previous size.
        LbParaQ.Text = ""
        Select Case sOndeVai
            Case Is = "R"
                LbParaQ.Text = "Clique no BOTÃO:" & vbCrLf & vbCrLf & """Usar créditos"" - para ir ao formulário de ""Usar créditos para convalidar registros de operações""."
                LbParaQ.Size = New Size(404, 100)

            Case Is = "A"
                LbParaQ.Text = "Clique nos BOTÕES:            (considere os Ativos que estão listados)" & vbCrLf & vbCrLf & """Comprou"" - se você quer registrar uma operação de compra de um Ativo que já tem um registro." & vbCrLf & vbCrLf & """Vendeu"" - se você quer registrar uma operação de venda de um Ativo que já tem um registro."
                LbParaQ.Size = New Size(404, 150)

            Case Is = "O"
                LbParaQ.Text = "Clique nos BOTÕES:            (considere as Opções que estão listadas)" & vbCrLf & vbCrLf & """A opção micou"" - o Assistente cria uma operação para zerar a Quantidade da Opção, uma vez que a mesma ficou valendo zero na data do vencimento." & vbCrLf & vbCrLf & """Foi exercida"" - o Assistente cria uma operação para zerar a Opção exercida, e outra operação para adicionar/subtrair o Ativo correspondente na Carteira." & vbCrLf & vbCrLf & """Compra/Venda"" - se você quer registrar uma operação de compra/venda de uma Opção que já tem um registro." & vbCrLf & vbCrLf & """O resto micou"" - o Assistente trata como ""micadas"" as Opções que ainda restam como ""comprado"" ou ""vendido"", e cria operações para zerá-las todas de uma vez."
                LbParaQ.Size = New Size(404, 220)

            Case Is = "T"
                LbParaQ.Text = "Clique nos BOTÕES:            (considere os Termos que estão ""abertos"")" & vbCrLf & vbCrLf & """Achar a venda"" - o Assistente procura dentre as operações de vendas no À Vista aquela que poderia ser a venda do Termo, que está faltando para zerá-lo." & vbCrLf & vbCrLf & """Ficou c/ a ação"" - o Assistente cria uma operação de venda do Termo, para zerá-lo, e outra operação de compra no À Vista, para registrar o ativo na Carteira." & vbCrLf & vbCrLf & """Liquidou Termo"" - se você quer registrar uma operação de venda para zerar um Termo. A venda sempre ocorre no mercado À vista, mas precisa ser registrado como venda de Termo."
                LbParaQ.Size = New Size(404, 200)
        End Select

        LbParaQ.Visible = True

    End Sub

    Private Sub btnParaQ_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnParaQ.MouseLeave

        LbParaQ.Visible = False

    End Sub

    ''' <summary>
    ''' Tells the user that the note number shown is reserved for the "A opção micou" procedure,
    ''' then clears the operation fields and returns focus to CBox_CV.
    ''' </summary>
    Private Sub FEO__ESTE_NUMERO_DE_NOTA_INDICA()

        MsgBox("Você clicou num procedimento diferente do previsto para esta nota." & vbCrLf & vbCrLf & "O número da nota ( " & TBoxNN.Text & " ), que está no formulário, indica que ela é destinada somente para o procedimento do tipo ""A opção micou""." & vbCrLf & vbCrLf & "Você poderá terminar o que estava fazendo nesta nota, e ""Salvar"" ou ""Alterar"", e depois ""Limpar formulário"" para recomeçar procedimento.", vbInformation, "Procedimento inválido""")
        Call LIMPAR_OPERACAO()
        CBox_CV.Focus()

    End Sub

    ''' <summary>
    ''' Same as the previous warning, but for notes reserved for "TERMO - Ficou c/ a ação".
    ''' </summary>
    Private Sub FET__ESTE_NUMERO_DE_NOTA_INDICA()

        MsgBox("Você clicou num procedimento diferente do previsto para esta nota." & vbCrLf & vbCrLf & "O número da nota ( " & TBoxNN.Text & " ), que está no formulário, indica que ela é destinada somente para o procedimento do tipo  ""TERMO - Ficou c/ a ação""." & vbCrLf & vbCrLf & "Você poderá terminar o que estava fazendo nesta nota, e ""Salvar"" ou ""Alterar"", e depois ""Limpar formulário"" para recomeçar procedimento.", vbInformation, "Procedimento inválido")
        Call LIMPAR_OPERACAO()
        CBox_CV.Focus()

    End Sub

    Private Sub btnVerLinha_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVerLinha.Click

        ' When the lines panel is already open and filled, the button acts as a close toggle.
        If PaLinhas.Visible = True Then
            Dim iCnt As Integer
            iCnt = LBLinha.Items.Count
            If iCnt > 0 Then
                FECHAR_PANEL_LINHAS()
                Exit Sub
            End If
        End If

        If TBoxArquivo.Text = "" Then
            MsgBox("Clique em ""Procurar arquivo"" " & vbCrLf & vbCrLf & "e selecione o arquivo com as operações que deseja filtrar. ", vbInformation, "Informe o caminho do arquivo desejado")
            Exit Sub
        End If

        ' The extension check is an exact comparison of the last four characters, so a name ending
        ' in ".TXT" is rejected.
        If Microsoft.VisualBasic.Right(TBoxArquivo.Text, 4) <> ".txt" Then
            MsgBox("Somente para arquivos de TEXTO, com extensão .txt ", vbInformation, "Este não é arquivo de TEXTO")
            Exit Sub
        End If
        ' The search and save controls are hidden, so this panel only shows the raw lines. A panel
        ' of 588 pixels with a 490-pixel list is used here, against 654 and 420 in the search
        ' layout.
        LbTitulo.Visible = False
        LbProcu1.Visible = False
        LbProcur.Visible = False
        LbExpli1.Visible = False
        btnVoltar.Visible = False
        btnGrava.Visible = False
        btnSave.Visible = False
        dgvC.Visible = False
        LBLinha.Items.Clear()
        PaLinhas.Height = 588
        LBLinha.Height = 490
        PaLinhas.Visible = True
        ' The file, filter and view buttons stay disabled until FECHAR_PANEL_LINHAS turns them
        ' back on.
        btnFiltrarDados.Enabled = False
        btnProcurarArquivo.Enabled = False
        LbNumero.Refresh() : LbOConte.Refresh() : TBPalavra.Text = "" : TBPalavra.Refresh() : btnLocal.Refresh()
        ' tbLido is loaded only when it is empty. Lines already read are reused on later clicks.
        iCntLido = tbLido.Rows.Count
        If iCntLido = 0 Then 'se nao alimentou "tbLido", então pegar só as linhas de "entrada"
            Call ALIMENTAR_TABELA_tbLido_E_tbNoFoPr("nao") 'ALIMENTA "tbLido"
        End If
        LbCont.Text = iCntLido
        LbCont.Refresh()
        If iCntLido > 0 Then
            Dim i As Integer
            For i = 0 To iCntLido - 1
                ' Each entry is prefixed with its row index, so the user can refer to a line by
                ' number.
                LBLinha.Items.Add(i & " - " & tbLido.Rows(i).Item(1).ToString)
            Next
        End If

    End Sub

    ''' <summary>
    ''' Fills the list with every line in tbLido and shows the search layout. When LbEsq reads 2, it
    ''' also records in shared fields the line indexes of the emoluments and IRRF entries. Each
    ''' index is filled only while it is still -1, so the caller must reset them to -1 beforehand.
    ''' Timer1 is started here and stopped in FECHAR_PANEL_LINHAS.
    ''' </summary>
    Private Sub MOSTRAR_PANEL_PaLinhas_PARA_PROCURAR_DADOS()
        Timer1.Enabled = True
        PaLinhas.Height = 654
        LBLinha.Height = 420
        LBLinha.Items.Clear()
        If iCntLido > 0 Then
            ProgressBar2.Minimum = 0
            ProgressBar2.Maximum = iCntLido
            ProgressBar2.Value = 0
            ProgressBar2.Step = 1
            Dim sMontaLi, sLinha As String, iCnt As Integer
            Dim iCntNLin As Integer = 0, iCntDLin As Integer = 0, iCntNota As Integer = 0
            Dim iCntIRRFCom As Integer = 0, iCntIRRFDay As Integer = 0

            For iCnt = 0 To iCntLido - 1
                ProgressBar2.PerformStep()
                ProgressBar2.Refresh()
                sLinha = tbLido.Rows(iCnt).Item(1).ToString
                LBLinha.Items.Add(iCnt & " - " & sLinha)

                If CDbl(LbEsq.Text) = 2.0 Then

                    ' Keeps the first line that contains "EMOLUMENTOS".
                    If iEmolume = -1 Then
                        If InStr(sLinha, "EMOLUMENTOS", CompareMethod.Binary) > 0 Then iEmolume = iCnt
                    End If

                    ' Keeps the first line that contains "I.R.R.F". If that same line also holds
                    ' "IRRF DAY-TRADE:", it also becomes the day-trade index and the paired index.
                    If iIRRFCom = -1 Then
                        If InStr(sLinha, "I.R.R.F", CompareMethod.Binary) > 0 Then
                            iIRRFCom = iCnt
                            If InStr(sLinha, "IRRF DAY-TRADE:", CompareMethod.Binary) > 0 Then
                                iIRRFDay = iCnt
                                iIRRF2 = iCnt
                            End If
                        End If
                    End If

                    If iIRRFDay = -1 Then
                        If InStr(sLinha, "IRRF DAY-TRADE:", CompareMethod.Binary) > 0 Then iIRRFDay = iCnt
                    End If

                    ' Until a pair is found, the loop looks for an "I.R.R.F" line and an "IRRF
                    ' DAY-TRADE:" line that both fall within one note. When a pair is found, it
                    ' overrides the first-found indexes.
                    If iIRRF2 = -1 Then
                        If iCntNota > 0 Then iCntNota = iCntNota + 1
                        If iCntNota > 20 Then 'porque já se esgotou as linhas de custo após a última linha de nota, então esta deve ser mais uma nota.
                            iCntNota = 0 : iCntNLin = 0 : iCntDLin = 0
                        End If
                        If InStr(sLinha, "I.R.R.F", CompareMethod.Binary) > 0 Then
                            iCntIRRFCom = iCnt
                            If iCntNota = 0 Then iCntNota = 1
                            iCntNLin = 1
                            If iCntNLin + iCntDLin = 2 Then
                                iIRRF2 = iCnt
                                iIRRFCom = iCnt
                                iIRRFDay = iCntIRRFDay
                            End If
                        End If
                        ' This test also runs on the same line as the I.R.R.F test, so both
                        ' markers on one line pair with each other.
                        If InStr(sLinha, "IRRF DAY-TRADE:", CompareMethod.Binary) > 0 Then
                            iCntIRRFDay = iCnt
                            If iCntNota = 0 Then iCntNota = 1
                            iCntDLin = 1
                            If iCntNLin + iCntDLin = 2 Then
                                iIRRF2 = iCntIRRFCom
                                iIRRFCom = iCntIRRFCom
                                iIRRFDay = iCnt
                            End If
                        End If
                    End If

                End If

            Next
        End If
        PaLinhas.Visible = True
        LbTitulo.Visible = True
        LbProcu1.Visible = True
        LbProcur.Visible = True
        LbExpli1.Visible = True
        btnVoltar.Visible = True
        ' Voltar and Save are shown but start disabled, while Grava is usable at once. The three
        ' file buttons are blocked until the panel is closed.
        btnVoltar.Enabled = False
        btnGrava.Visible = True
        btnGrava.Enabled = True
        btnSave.Visible = True
        btnSave.Enabled = False
        dgvC.Visible = True
        btnProcurarArquivo.Enabled = False
        btnFiltrarDados.Enabled = False
        btnVerLinha.Enabled = False

    End Sub

    Private Sub btnFecPa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFecPa.Click

        FECHAR_PANEL_LINHAS()

    End Sub
    Private Sub FECHAR_PANEL_LINHAS()

        ' The panel is collapsed to 8 pixels and hidden.
        PaLinhas.Height = 8
        PaLinhas.Visible = False
        LbTitulo.Visible = False
        LbProcu1.Visible = False
        LbProcur.Visible = False
        LbExpli1.Visible = False
        btnGrava.Visible = False
        dgvC.Visible = False
        ' Filtering is re-enabled only when row 2, column 0 of tbCentss is "S". That row must
        ' exist when the panel closes.
        If tbCentss.Rows(2).Item(0).ToString = "S" Then
            btnFiltrarDados.Enabled = True
        Else
            btnFiltrarDados.Enabled = False
        End If
        btnProcurarArquivo.Enabled = True
        btnVerLinha.Enabled = True
        ' Stops the timer that MOSTRAR_PANEL_PaLinhas_PARA_PROCURAR_DADOS started.
        Timer1.Enabled = False

    End Sub

    Private Sub btnBMF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBMF.Click

        ' This form is closed before the BM and futures form is shown.
        Me.Close()
        F3NCorretagem_2.Show()

    End Sub

    Private Sub btnBMF_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBMF.MouseHover

        ' All tooltips share the one lbDica label, moved to a fixed spot next to the button it
        ' describes. Each MouseLeave handler hides it.
        lbDica.Location = New Point(688, 308)
        lbDica.Text = "Formulário BM e FUTURO"
        lbDica.Visible = True

    End Sub

    Private Sub btnBMF_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBMF.MouseLeave

        lbDica.Visible = False

    End Sub

    Private Sub btAnalis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAnalis.Click

        F3AnalisarItem.Close()
        F3AnalisarItem.Show()

    End Sub

    Private Sub btAnalis_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAnalis.MouseHover

        lbDica.Location = New Point(648, 179)
        lbDica.Text = "Analisar por Item/Ativo"
        lbDica.Visible = True

    End Sub

    Private Sub btAnalis_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAnalis.MouseLeave

        lbDica.Visible = False

    End Sub

    Private Sub btnRelacao_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRelacao.MouseHover

        lbDica.Location = New Point(648, 222)
        lbDica.Text = "Relação das Operações"
        lbDica.Visible = True

    End Sub

    Private Sub btnRelacao_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRelacao.MouseLeave

        lbDica.Visible = False

    End Sub

    Private Sub btnApura_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApura.MouseHover

        lbDica.Location = New Point(648, 265)
        lbDica.Text = "Apuração da Carteira"
        lbDica.Visible = True

    End Sub
    ''' <summary>
    ''' Left moves focus to the previous control in tab order, while Right or Enter moves it to the
    ''' next. Other keys are ignored. The Nothing checks cover the ends of the tab order, where
    ''' GetNextControl has no control to return.
    ''' </summary>
    Private Sub MoverFoco(ByVal sender As Object, ByVal e As KeyEventArgs)
        If e.KeyCode = Keys.Left Then
            If Not GetNextControl(CType(sender, Control), False) Is Nothing Then
                GetNextControl(CType(sender, Control), False).Focus()
            End If
        Else
            If e.KeyCode = Keys.Right Or e.KeyCode = Keys.Enter Then
                If Not GetNextControl(CType(sender, Control), True) Is Nothing Then
                    GetNextControl(CType(sender, Control), True).Focus()
                End If
            End If
        End If

    End Sub

    Private Sub btnApura_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApura.MouseLeave

        lbDica.Visible = False

    End Sub

    ''' <summary>
    ''' Each of the KeyDown handlers that follow sends its key to MoverFoco, so all these fields
    ''' share the same arrow and Enter navigation.
    ''' </summary>
    Private Sub CBox_CV_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles CBox_CV.KeyDown
        MoverFoco(sender, e)

    End Sub

    Private Sub CB_TipoM_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles CB_TipoM.KeyDown
        MoverFoco(sender, e)

    End Sub

    Private Sub CB_Prazo_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles CB_Prazo.KeyDown
        MoverFoco(sender, e)

    End Sub

    Private Sub CB_ItemAt_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles CB_ItemAt.KeyDown
        MoverFoco(sender, e)

    End Sub

    Private Sub CB_Day_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles CB_Day.KeyDown
        MoverFoco(sender, e)

    End Sub

    Private Sub TB_Quant_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TB_Quant.KeyDown
        MoverFoco(sender, e)

    End Sub

    Private Sub TB_OpAju_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TB_OpAju.KeyDown
        MoverFoco(sender, e)

    End Sub

    Private Sub TBoxCBLC_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TBoxCBLC.KeyDown
        MoverFoco(sender, e)

    End Sub

    Private Sub CBoxDC3_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles CBoxDC3.KeyDown
        MoverFoco(sender, e)

    End Sub

    Private Sub TBoxBOVE_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TBoxBOVE.KeyDown
        MoverFoco(sender, e)

    End Sub

    Private Sub TBoxCorr_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TBoxCorr.KeyDown
        MoverFoco(sender, e)

    End Sub

    Private Sub TBoxISS_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TBoxISS.KeyDown
        MoverFoco(sender, e)

    End Sub

    Private Sub CBoxD4_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles CBoxD4.KeyDown
        MoverFoco(sender, e)

    End Sub

    Private Sub TBoxIRRFday_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TBoxIRRFday.KeyDown
        MoverFoco(sender, e)

    End Sub

    Private Sub CBoxD7_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles CBoxD7.KeyDown
        MoverFoco(sender, e)

    End Sub

    Private Sub TBoxIRRFcom_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TBoxIRRFcom.KeyDown
        MoverFoco(sender, e)

    End Sub

    Private Sub CBoxD5_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles CBoxD5.KeyDown
        MoverFoco(sender, e)

    End Sub

End Class
