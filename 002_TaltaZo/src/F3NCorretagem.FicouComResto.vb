Option Explicit On

Partial Public Class F3NCorretagem
    Inherits System.Windows.Forms.Form

    Private Sub btn4_Click(sender As Object, e As System.EventArgs) Handles btn4.Click
        'F3NCorr - btn4_Click - Botão nº 4 - Procedimento "O resto micou"
        'Coloca as opções "micadas" que ainda restam em aberto ("comprado" ou "vendido") em notas de encerramento,
        'separadas por "Data de Vencimento", até a "Data Limite".

        iCntAClo = tbAClone.Rows.Count
        If iCntAClo = 0 Then
            MsgBox("Não há Itens/Ativos nesta tabela.  ")
            Exit Sub
        End If

        '# ! ! ! Início: Evitar clones ... com data de vencimento em branco ... !!!!
        Dim x As Integer
        ' A blank expiry would give a note number of only "FEO" and would make the CDate at the
        ' end of each group fail. The whole procedure stops before anything is changed.
        For x = 0 To iCntAClo - 1
            If tbAClone.Rows(x).Item(1).ToString = "" Then
                MsgBox("Existe Opção sem Data de Vencimento." & vbNewLine & vbNewLine & _
                       "Nesta tabela há pelo menos uma Opção sem Data de Vencimento, a qual está ""comprado"" ou ""vendido""." & vbNewLine & vbNewLine & _
                       "É possível que esteja faltando ""Adequar Itens/Ativos"" para substituir os nomes das Opções sem a Data de Vencimento por seu correspondente com data." & vbNewLine & vbNewLine & _
                       "Clique no botão --> ""Adequar Itens/Ativos"". ", MsgBoxStyle.Information, "Procedimento ""O resto micou""")
                Exit Sub
            End If
        Next x
        '# ! ! ! Fim: Evitar clones ... com data de vencimento em branco ... !!!!

        '& ! : Aviso: Período da Apuração de Resultados será menor do que um ano
        Dim msgBoxResult As System.Windows.Forms.DialogResult
        ' The shorter-period warning appears only when neither sDtLimit nor the stored date in
        ' tbCentss row 5 is the last day of AnoExerc.
        If sDtLimit <> "31/12/" & AnoExerc And tbCentss.Rows(5).Item(0).ToString <> "31/12/" & AnoExerc Then
            msgBoxResult = MessageBox.Show("A ""Data Limite"" será a data de hoje, ou a que está selecionada na tela da ""Apuração de Resultados"", a menor delas." & vbNewLine & vbNewLine & _
                                           "Para este procedimento a ""Data Limite"" é: " & sDtLimit & "." & vbNewLine & vbNewLine & _
                                           "Por esta razão será executado um período MENOR do que um ano:" & vbNewLine & _
                                           "                  somente de" & "  01/01/" & AnoExerc & "  até  " & sDtLimit & vbNewLine & vbNewLine & _
                                           "Você quer continuar?", _
                                            "Período da Apuração de Resultados MENOR", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            If msgBoxResult = System.Windows.Forms.DialogResult.No Then Exit Sub
        End If

        'tbAClon2: Esta tabela tem a coluna [Pertence ao...]: "comprado" OU "vendido"
        Dim tbAClon2 As DataTable
        tbAClon2 = New DataTable("tbAClon2")
        ' Clone gives tbAClon2 the column layout of tbItemAt without its rows. The table built on
        ' the line above is discarded.
        tbAClon2 = tbItemAt.Clone
        tbAClon2.Clear()

        '& ! Filtro: coluna [Pertence ao...] diferente de "x"
        Dim iCntOp As Integer
        For iTWx = 0 To iCntAClo - 1
            'Está filtrando apenas as Opções "comprado" ou "vendido":
            If tbAClone.Rows(iTWx).Item(4).ToString <> "x" Then
                tbAClon2.Rows.Add(tbAClone.Rows(iTWx).ItemArray)
            End If
        Next
        iCntOp = 0
        iCntOp = tbAClon2.Rows.Count

        If iCntOp = 0 Then
            MsgBox("Não há Opção ""comprado"" nem ""vendido"".", MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        '& ! : Mensagem de aviso: Concordar ou não com o periodo de tempo dos resultados
        Dim sTitL, sMsgL As String
        Dim msgBoxContinuar As System.Windows.Forms.DialogResult

        sTitL = "Procedimento ""O resto micou"""
        sMsgL = "Este procedimento vai colocar todas as opções ""micadas"", QUE AINDA RESTAM em aberto (""comprado"" ou ""vendido""), em notas separadas para o encerramento, por ""Data de Vencimento""." & vbNewLine & vbNewLine & _
                "Entretanto vai fazer isto somente com as Opções que tenham suas Datas de Vencimento ANTERIOR à ""Data Limite""." & vbNewLine & vbNewLine & _
                "A ""Data Limite"" será a MENOR das seguintes:  1) a data de hoje, ou  2) a que está selecionada na tela da ""Apuração de Resultados""." & vbNewLine & vbNewLine & _
                "Para este procedimento a ""Data Limite"" é: " & sDtLimit & "." & vbNewLine & vbNewLine & _
                "                    Você quer continuar ? "

        msgBoxContinuar = MessageBox.Show(sMsgL, sTitL, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
        If msgBoxContinuar = System.Windows.Forms.DialogResult.No Then Exit Sub
        'Precisa que o usuário clique Yes para que prossiga

        LIMPAR_FORMULARIO()
        ' The cleared form is repainted before the loop starts.
        My.Application.DoEvents()

        'Variáveis:
        Dim sControVA As String 'Vencimento seguinte (comparação com o atual)
        Dim sControlDt As String 'Vencimento atual
        Dim sIgualNI, sIgualNota As String 'Se a nota de encerramento já existe ("sim") ou não ("nao")
        Dim iPositNT As Integer
        Dim strNotas As String
        Dim iCntOpNt As Integer 'Quantidade de operações da nota
        Dim sNumFEO As String 'Número da nota de encerramento

        'Zerando variaveis:
        sControVA = ""
        sControlDt = ""
        iCntOpNt = 0
        sIgualNota = "nao"
        sIgualNI = "nao"
        strNotas = ""
        sNumFEO = ""

        'Alimentando as colunas das operações a partir de cada Opção que restou em aberto:
        For iX1 = 0 To 12
            sOper(iX1) = ""
        Next
        sDP = "0"

        For iPro = 0 To iCntOp - 1

            'Vencimento posterior à "Data Limite": não gera nota
            If CDate(tbAClon2.Rows(iPro).Item(1).ToString) > CDate(sDtLimit) Then Exit For

            ' This looks ahead one row so the summary step below knows whether this row ends its
            ' expiry group.
            If iPro < iCntOp - 1 Then
                sControVA = tbAClon2.Rows(iPro + 1).Item(1).ToString 'Próximo vencimento
            Else
                sControVA = tbAClon2.Rows(iPro).Item(1).ToString  'Vencimento atual
            End If

            '& Colunas do Painel Inferior:
            sOper(1) = tbAClon2.Rows(iPro).Item(4).ToString  '[Pertence ao ...]
            ' The closing side is the opposite of the open position: a "comprado" row is closed
            ' with a sale ("V"), anything else with a purchase ("C").
            If sOper(1) = "comprado" Then sOper(1) = "V" Else sOper(1) = "C"
            sOper(2) = tbAClon2.Rows(iPro).Item(0).ToString  'Mercado
            sOper(3) = tbAClon2.Rows(iPro).Item(1).ToString 'Vencimento
            sOper(4) = tbAClon2.Rows(iPro).Item(2).ToString 'Nome Titulo = Item
            sOper(5) = "C"
            sOper(6) = tbAClon2.Rows(iPro).Item(3).ToString 'Quantidade
            ' The quantity is negated through implicit string-to-number conversion. For example,
            ' "1500" becomes -1500, shown as "-1.500" under a culture that groups with dots.
            sOper(6) = Format(-1 * sOper(6), "###,###,##0")
            ' The note number is "FEO" plus the day and month of the dd/mm/yyyy expiry, so day 15
            ' and month 03 give "FEO1503". The year is not part of it, so expiries with the same
            ' day and month in different years share one note number.
            sNumFEO = "FEO" & Mid(sOper(3), 1, 2) & Mid(sOper(3), 4, 2)  'Número da nota pelo vencimento
            sOper(0) = sNumFEO
            ' Price and value fields are fixed at zero because these options are closed as expired
            ' worthless.
            sOper(7) = "0,00"
            sOper(8) = "C"
            sOper(9) = "0,00+0,00"
            sOper(10) = tbAClon2.Rows(iPro).Item(1).ToString    'Data do Pagamento
            sOper(11) = ""
            sOper(12) = ""

            '& Estrutura: Se há mesmo vencimento, a operação entra na mesma nota:
            If sControlDt = sOper(3) Then

                If sDP = "1" Then
                    TBoxVrOp = BCcl.KR3(sNumOdid & ";" & sOper(7) & ";" & sNumFEO)
                Else
                    TBoxVrOp = BCcl.KR2(sNumOdid & ";" & sOper(7) & ";" & sNumFEO)
                End If

                sOper(12) = TBoxVrOp
                tbOper2.Rows.Add(sOper)
                TBoxVrOp = "" 'Importante zerar !

                '* Acrescentando os ITENS:
                sMPos = sOper(1)
                sMMer = sOper(2)
                sMIte = sOper(4)
                sMQtd = sOper(6)
                sMDtV = sOper(3)
                sMDtP = sOper(10)

                Call ALIMENTAR_TABELA_tbItemAti()

                '& Comum
                iCntOpNt = iCntOpNt + 1

            Else
                'Novo vencimento:
                sControlDt = sOper(3)

                'Lê tbNotas2 para verificar se a nota deste vencimento já está registrada
                sIgualNota = "nao"

                ' For an existing note this count is replaced by the stored count in column 22.
                ' New operations then continue its numbering instead of restarting at zero.
                iCntOpNt = 0
                iCntNt2 = tbNotas2.Rows.Count

                If iCntNt2 > 0 Then
                    For iCont8 = 0 To iCntNt2 - 1
                        If sNumFEO = tbNotas2.Rows(iCont8).Item(0).ToString Then
                            sIgualNota = "sim"
                            iPositNT = iCont8
                            iCntOpNt = tbNotas2.Rows(iCont8).Item(22) 'Número de operações da nota

                            TBoxVrTOpd = tbNotas2.Rows(iCont8).Item(4).ToString
                            strNotas = BCcl.DK2(TBoxVrTOpd & ";" & sNumFEO)
                            'DK2 retorna o sinal do valor da nota: 0, 1 ou 2
                            Select Case Strings.Left(strNotas, 1)
                                Case "0" : sDP = "0"
                                Case "1" : sDP = "1"
                                Case "2" : sDP = "0"
                            End Select

                            ' Setting the counter to its last value makes Next leave the loop, so
                            ' only the first matching note is used. The same device is used at 342
                            ' and 507.
                            iCont8 = iCntNt2 - 1
                        End If
                    Next
                End If

                If sIgualNota = "sim" Then
                    If sDP = "1" Then
                        TBoxVrOp = BCcl.KR3(sNumOdid & ";" & sOper(7) & ";" & sNumFEO)
                    Else
                        TBoxVrOp = BCcl.KR2(sNumOdid & ";" & sOper(7) & ";" & sNumFEO)

                    End If

                    sOper(12) = TBoxVrOp
                    tbOper2.Rows.Add(sOper)
                    TBoxVrOp = "" 'Zera depois

                    '& Acrescentando os ITENS:
                    sMPos = sOper(1)
                    sMMer = sOper(2)
                    sMIte = sOper(4)
                    sMQtd = sOper(6)
                    sMDtV = sOper(3)
                    sMDtP = sOper(10)

                    Call ALIMENTAR_TABELA_tbItemAti()

                    '& Comum
                    iCntOpNt = iCntOpNt + 1

                Else
                    'A nota ainda não existe: alimentando o formulário com uma nova nota:

                    LIMPAR_PAINEL1()
                    ' A new note always starts with sDP = "0", so its first operation and its
                    ' summary both use KR2.
                    sDP = "0"

                    TBoxNN.Text = sNumFEO
                    TBoxNN.Refresh()

                    AVISA_N_PROVISORIA()

                    TBoxNFo.Text = ""
                    TBDia.Text = Mid(sOper(3), 1, 2)
                    TBMes.Text = Mid(sOper(3), 4, 2)
                    TBoxVrTOp.Text = "0,00"
                    TextVLOp.Text = "0,00"
                    LbDCliq.Text = "C"
                    TBoxCBLC.Text = "0,00"
                    CBoxDC3.Text = "D"
                    TBoxBOVE.Text = "0,00"
                    TBoxCorr.Text = "0,00"
                    TBoxISS.Text = "0,00"
                    CBoxD4.Text = ""
                    TBoxIRRFcom.Text = "0,00"
                    CBoxD5.Text = ""
                    TBoxOutras.Text = "0,00"
                    CBoxDC6.Text = ""
                    TBoxIRRFday.Text = "0,00"
                    CBoxD7.Text = ""
                    TBoxTDesp.Text = "0,00"
                    TBoxVLiqNota.Text = "0,00"
                    CBoxDC2.Text = "C"

                    TBoxVrOp = BCcl.KR2(sNumOdid & ";" & sOper(7) & ";" & sNumFEO)

                    sOper(12) = TBoxVrOp
                    tbOper2.Rows.Add(sOper)
                    TBoxVrOp = "" 'Zera depois

                    '* Acrescentando os ITENS:
                    sMPos = sOper(1)
                    sMMer = sOper(2)
                    sMIte = sOper(4)
                    sMQtd = sOper(6)
                    sMDtV = sOper(3)
                    sMDtP = sOper(10)

                    Call ALIMENTAR_TABELA_tbItemAti()

                    '& Comum
                    iCntOpNt = iCntOpNt + 1
                End If
            End If

            '& NOTAS RESUMO:
            If iPro = iCntOp - 1 Or sControlDt <> sControVA Then  'Saiu de um vencimento e entrou em outro.
                If sIgualNota = "sim" Then
                    'Atualizando a nota já existente:
                    If sDP = "1" Then
                        TBoxVrTOpd = BCcl.KR3(sNumOdid & ";" & iCntOpNt & ";" & sNumFEO)
                    Else
                        TBoxVrTOpd = BCcl.KR2(sNumOdid & ";" & iCntOpNt & ";" & sNumFEO)
                    End If
                    tbNotas2.Rows(iPositNT).Item(4) = TBoxVrTOpd
                    tbNotas2.Rows(iPositNT).Item(22) = CStr(iCntOpNt)
                    TBoxVrTOpd = ""
                    ' sDP is reset so the next expiry group does not inherit this note's choice
                    ' between KR2 and KR3.
                    sDP = "0"
                Else
                    'Gerando a nova nota:
                    TBoxVrTOpd = BCcl.KR2(sNumOdid & ";" & iCntOpNt & ";" & sNumFEO)

                    ' iCntOpDG must hold this note's operation count before
                    ' SALVAR_PARA_A_TABELA_tbNotas2 is called.
                    iCntOpDG = iCntOpNt
                    'Salvando a nota na tabela secundária das notas:
                    Call SALVAR_PARA_A_TABELA_tbNotas2()

                    iPositNT = iCntNt2
                    ' iCntNt2 is advanced here rather than re-read. Its final value decides, after
                    ' the loop, whether the last note number is shown.
                    iCntNt2 = iCntNt2 + 1
                    TBoxVrTOpd = ""
                End If

                'Vencimento posterior à "Data Limite": encerra o procedimento
                If CDate(sControVA) > CDate(sDtLimit) Then
                    iPro = iCntOp - 1
                End If
            End If
        Next

        '- ORDENAR TABELAS "Notas" e "Operações":
        ORDENAR_TABELA_NOTAS()

        ORDENAR_TABELA_OPERACOES()

        'Alimentando a caixa com os números das notas:
        ALIMENTA_COMBOBOX_COM_NUM_DAS_NOTAS()

        'Zerando as tabelas de resultados:
        LIMPAR_TABELAS_DE_RESULTADOS()

        'Ajustando no módulo, encerramento de atualizar os resultados = "nao":
        sCrAtualizado = "nao"

        'Fazendo o backup:
        FAZER_BACKUP()

        tbAClon2.Clear()
        LIMPAR_FORMULARIO()

        If iCntNt2 > 0 Then
            ' This shows the note of the last group processed, which is why sNumFEO is cleared
            ' only after this point.
            CBoxNNot.Text = sNumFEO

            MsgBox("Notas com as letras ""FEO"" no seu número indicam notas de encerramento de opções micadas.", MsgBoxStyle.Information, "Procedimento ""O resto micou""")
        End If
        sNumFEO = ""
    End Sub


    Private Sub btnEsq_Click(sender As Object, e As System.EventArgs) Handles btnEsq.Click
        'F3Notas - Botão < ('<|')
        'Este botão navega na caixa de notas para trás, no sentido da primeira.

        Dim iNtComb As Integer

        iNtComb = CBoxNNot.Items.Count

        If iNtComb > 0 Then

            'Local do cursor:
            If CBoxNNot.Text = "" Then
                ' IndexOf also returns -1 when the text is not in the list. From there, and from
                ' the first item, this button does nothing.
                iKursor = -1
            Else
                'Posição atual do cursor:
                iKursor = CBoxNNot.Items.IndexOf(CBoxNNot.Text)
            End If

            If iKursor > 0 Then
                iKursor = iKursor - 1
                CBoxNNot.Text = CBoxNNot.Items(iKursor).ToString
                ' The label is one-based with an ordinal mark, so index 2 of 5 items shows "3ª de
                ' 5".
                LbPosicao.Text = iKursor + 1 & " " & ChrW(170) & " de " & iNtComb
                Exit Sub
            End If
        End If
    End Sub

    Private Sub btnDir_Click(sender As Object, e As System.EventArgs) Handles btnDir.Click
        'F3Notas - Botão > ('|>')
        'Este botão navega na caixa de notas para a frente, no sentido da última.

        Dim iNtComb As Integer

        iNtComb = CBoxNNot.Items.Count

        If iNtComb > 0 Then

            'Local do cursor:
            If CBoxNNot.Text = "" Then
                ' With no current note, pressing this button moves to the first item. At the last
                ' item it does nothing.
                iKursor = -1
            Else
                'Posição atual do cursor:
                iKursor = CBoxNNot.Items.IndexOf(CBoxNNot.Text)
            End If

            If iNtComb > iKursor + 1 Then
                iKursor = iKursor + 1
                CBoxNNot.Text = CBoxNNot.Items(iKursor).ToString
                LbPosicao.Text = iKursor + 1 & " " & ChrW(170) & " de " & iNtComb
            End If
        End If
    End Sub

    Private Sub btnFechar_Click(sender As Object, e As System.EventArgs) Handles btnFechar.Click
        'F3NCorr - btnFechar_Click - Botão Sair

        TaltaZo.F3Operacoes.Close()
        TaltaZo.F3AnalisarItem.Close()
        Me.Close()

    End Sub

    Private Sub CBoxPossivel_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles CBoxPossivel.KeyPress
        ' Typing is discarded so the text can change only through a list selection.
        e.Handled = True
    End Sub


    Private Sub CBoxPossivel_TextChanged(sender As Object, e As System.EventArgs) Handles CBoxPossivel.TextChanged
        'F3NCorr - CBxPssvl_TextChngd - Procedimento que vai coletar o número da Nota para o Formulário Principal

        CBoxPossivel.Refresh()

        '## ! "Processa" depois que tem texto selecionado
        If CBoxPossivel.SelectedIndex = -1 Then Exit Sub

        ' This runs only for a list selection: typed text is blocked in KeyPress, and a
        ' SelectedIndex of -1 returns above.
        CBoxNNot.Text = CBoxPossivel.Text
        CBoxNNot.Refresh()

        Dim dOpCompSomXAtiv As Double

        'Primeiro a nota correspondente ao clique de CBoxPossivel é trazida para a tela:
        If TBoxNN.Text <> CBoxNNot.Text Then
            ' The note is reloaded only when a different one is on screen.
            Call ACESSAR_NOTA()
        End If

        If TBoxNN.Text = CBoxPossivel.Text Then

            'Vendas "À VISTA/FRACIONÁRIO" DO MESMO ITEM nesta nota

            iCntTDG2 = tbDGrid2.Rows.Count
            Dim sControl As String
            If iCntTDG2 > 0 Then

                sControl = "nao"
                dOpCompSomXAtiv = 0

                For iOx = 0 To iCntTDG2 - 1
                    ' Only sales ("V") of sNomeIte with "C" in column 4 on the VISTA or
                    ' FRACIONARIO markets count toward settling the term.
                    If tbDGrid2.Rows(iOx).Item(3).ToString = sNomeIte And tbDGrid2.Rows(iOx).Item(0).ToString = "V" And tbDGrid2.Rows(iOx).Item(4).ToString = "C" And _
                                                (tbDGrid2.Rows(iOx).Item(1).ToString = "VISTA" Or tbDGrid2.Rows(iOx).Item(1).ToString = "FRACIONARIO") Then
                        dOpCompSomXAtiv = dOpCompSomXAtiv + CDbl(tbDGrid2.Rows(iOx).Item(5))

                        ' Only the first matching row is selected and made current.
                        If sControl = "nao" Then
                            DataGridView2.Rows(0).Selected = False
                            DataGridView2.Rows(iOx).Cells(3).Selected = True
                            DataGridView2.CurrentCell = DataGridView2.Rows(iOx).Cells(3)
                            sControl = "sim"
                        End If
                    End If
                Next

                ' Sales are stored as negative quantities, so the sum is negated. For example,
                ' sales of -300 and -200 sum to -500, giving 500; against a dQtSaldo of 600 the
                ' term cannot be settled here and btnMudar is disabled.
                If dOpCompSomXAtiv * -1 < dQtSaldo Then
                    MsgBox("Não será possível liquidar o Termo de " & sQtTeTab & "  " & sNomeIte & _
                        ", nesta nota, porque a quantidade vendida aqui é menor que a do Termo.")
                    btnMudar.Enabled = False
                Else : btnMudar.Enabled = True
                End If
            End If

            btnMudar.Focus()

            'Pesquisa da quantidade comprada no À VISTA deste ITEM até a nota selecionada:

            dQtAtiv2 = dQtAtiv1

            ' When the first item is selected, nothing is added and dQtAtiv1 is used as is.
            If CBoxPossivel.SelectedIndex > 0 Then
                For iCont3 = iPosTer + 1 To iCntOp - 1
                    For dcol5 = 0 To 12    'Alimentando a sOper
                        sOper(dcol5) = tbOper2.Rows(iCont3).Item(dcol5).ToString  'Alimenta o String com a Linha toda
                    Next
                    If sOper(0) = CBoxPossivel.Text Then
                        'Sai do LOOP ao chegar na nota selecionada:
                        iCont3 = iCntOp - 1
                    Else
                        ' Purchases on any market containing "VISTA" or "EXERC", or exactly
                        ' "FRACIONARIO", are added until the selected note is reached. These are
                        ' the notes listed after the term's own position, iPosTer.
                        If sOper(4) = sNomeIte And sOper(5) = "C" AndAlso (InStr(sOper(2), "VISTA") > 0 Or sOper(2) = "FRACIONARIO" Or InStr(sOper(2), "EXERC") > 0) Then
                            dQtAtiv2 = dQtAtiv2 + sOper(6)
                        End If
                    End If
                Next
            End If

            '& Avisa se a quantidade comprada no À VISTA é igual ou maior que a do Termo:
            If dQtAtiv2 >= sQtTeTab Then
                ' The quantity held at spot is dQtAtiv1 plus purchases before this note, compared
                ' numerically with sQtTeTab. For example, 1000 plus 500 gives 1500, which is at
                ' least a term of 1200 and triggers the warning.
                MsgBox("O programa detectou que havia na Carteira " & Format(dQtAtiv2, "###,###,##0") & " ações de " & sNomeIte & _
                ", que estavam COMPRADAS, no À VISTA, e isso até anterior a nota nº " & CBoxPossivel.Text & ", que está mostrada nesta tela." & vbNewLine & vbNewLine & _
                    "Neste caso, como existe uma quantidade COMPRADA no À VISTA igual ou maior do que " & sQtTeTab & " (quantidade do Termo), é preci" & _
                    "so saber se de fato esta venda refere-se à ""Liquidação de Termo"", ou a uma venda ""Comum"" desta ação." & vbNewLine & vbNewLine & _
                    "Se houver dúvida sobre o tipo de operação, consulte o extrato da corretora.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, _
                    "ESTA AÇÃO ESTAVA COMPRADA NO À VISTA")
            End If
        End If

    End Sub

    Private Sub PanelOpen_VisibleChanged(sender As Object, e As System.EventArgs) Handles PanelOpen.VisibleChanged
        'F3NCorr - PnlOpn_VsblCngd

        If PanelOpen.Visible = True Then
            CBoxPossivel.Items.Clear()
            ' If Panel5 was visible, hiding it runs its own handler, which re-enables navigation
            ' and deletion.
            Panel5.Visible = False
            LbD.Visible = False
        End If

    End Sub


    Private Sub Panel5_VisibleChanged(sender As Object, e As System.EventArgs) Handles Panel5.VisibleChanged
        'F3Notas Pnle Vsble Chngd - Painel que bloqueia a navegação e a exclusão das notas
        'Enquanto o painel está visível, os botões de navegação e de exclusão ficam desligados.

        If Panel5.Visible = True Then
            CBoxNNot.Enabled = False
            btnEsq.Enabled = False
            btnDir.Enabled = False
            btnDeletar.Enabled = False
        Else
            CBoxNNot.Enabled = True
            btnEsq.Enabled = True
            btnDir.Enabled = True
            btnDeletar.Enabled = True
            ' LbDica2 is hidden only when the lock is lifted. Showing Panel5 leaves it as it was.
            LbDica2.Visible = False
        End If

    End Sub
End Class
