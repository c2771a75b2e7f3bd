' Acts on the row picked in the open-positions grid and chooses a procedure from the heading text
' in Lb1. For spot trades, it fills the operation fields as a purchase and passes them to
' ADICIONAR_OPERACAO. For options, it checks the chosen option, finds or starts a closing note
' numbered FEO plus the expiry day and month, and appends an offsetting row to tbDGrid2. For
' forward contracts, it lists candidate sale notes in CBoxPossivel and opens Panel5 with the
' balance still to settle. Form-level fields carry state between these steps: ixPos is the
' selected row of tbAClone, sNomeIte holds the item name, sDtExOTa or sDtVeTTa hold the expiry,
' and sDtLimit is the latest expiry accepted.
Partial Public Class F3NCorretagem
    Inherits System.Windows.Forms.Form

    Private Sub btn1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn1.Click
        '
        iCntAClo = tbAClone.Rows.Count
        '
        If Lb1.Text = "REGISTROS LANÇADOS" Then GoTo PULAR1
        '
        If iCntAClo = 0 Then
            MsgBox("Não há Itens/Ativos nesta tabela.  ")
            Exit Sub
        End If
        Dim sSim As String = "nao"
        Dim J As Integer
        ' Finds the first row, top to bottom, with any of its first six cells selected; ixPos
        ' keeps that index for every branch below. The sSim flag lets the inner Exit For also
        ' leave the outer loop.
        For I As Integer = 0 To iCntAClo - 1
            For J = 0 To 5
                If DGVOpen.Rows(I).Cells(J).Selected = True Then
                    ixPos = I
                    sSim = "sim"
                    Exit For
                End If
            Next
            If sSim = "sim" Then
                Exit For
            End If
        Next
        ' If no cell in the first six columns of any row is selected, there is nothing to act on.
        If sSim = "nao" Then
            MsgBox("Nenhuma linha foi selecionada." & vbCrLf & vbCrLf & "Clique em qualquer parte da linha, e depois no botão. ")
            Exit Sub
        End If
PULAR1:
        Select Case Lb1.Text
            Case "NEGOCIADAS A VISTA"
                ' A note number beginning with FEO or FET is handed to its own handler instead of
                ' receiving a spot purchase.
                If InStr(TBoxNN.Text, "FEO") = 1 Then
                    FEO__ESTE_NUMERO_DE_NOTA_INDICA()
                    Exit Sub
                ElseIf InStr(TBoxNN.Text, "FET") = 1 Then
                    FET__ESTE_NUMERO_DE_NOTA_INDICA()
                    Exit Sub
                Else
                    ' Prefills the operation as a "VISTA" purchase of the item whose name is in
                    ' column 2, with an empty term. The picker panel is hidden before
                    ' ADICIONAR_OPERACAO records the operation.
                    CBox_CV.Text = "C"
                    CB_TipoM.Text = "VISTA"
                    CB_Prazo.Text = ""
                    CB_ItemAt.Text = tbAClone.Rows(ixPos).Item(2).ToString
                    CB_Day.Text = "C"
                    TBoxDC.Text = "D"
                    '
                    PanelOpen.Visible = False
                    '
                    ADICIONAR_OPERACAO()
                    '
                End If
            Case "OPÇÕES NEGOCIADAS"
                '
                Dim sQua3 As String = tbAClone.Rows(ixPos).Item(4).ToString
                '
                If sQua3 = "x" Then MsgBox("Esta Opção está " & Chr(34) & "zerada" & Chr(34) & ". ", MsgBoxStyle.OkOnly, _
                               "Procedimento " & Chr(34) & "A opção micou" & Chr(34) & "") : Exit Sub
                '
                Dim I As Integer
                ' Every row must have an expiry date in column 1, not only the selected one; a
                ' single blank date stops the whole procedure.
                For I = 0 To iCntAClo - 1
                    If tbAClone.Rows(I).Item(1).ToString = "" Then
                        MsgBox("Existe Opção sem Data de Vencimento." & vbCrLf & vbCrLf & "Nesta tabela há pelo menos uma Opção sem Data de Vencimento," & _
                        " a qual está " & Chr(34) & "comprado" & Chr(34) & " ou " & Chr(34) & "vendido" & Chr(34) & "." & vbCrLf & vbCrLf & _
                        "É possível que esteja faltando " & Chr(34) & "Adequar Itens/Ativos" & Chr(34) & " para substituir os nomes das Opções sem a Data de " & _
                        "Vencimento por seu correspondente com data." & _
                                                vbCrLf & vbCrLf & "Clique no botão --> " & Chr(34) & "Adequar Itens/Ativos" & Chr(34) & ". ", MsgBoxStyle.Information, _
                                                "Procedimento " & Chr(34) & "A opção micou" & Chr(34) & "") : Exit Sub
                    End If
                Next
                ' The expiry text is read as dd/mm/yyyy. CDate compares it with sDtLimit, the last
                ' four characters give the year, and characters 1-2 and 4-5 give the day and month
                ' used in the note number.
                sDtExOTa = tbAClone.Rows(ixPos).Item(1).ToString
                ' Options expiring after the limit date are refused here, whereas the forward
                ' branch only warns.
                If CDate(sDtExOTa) > CDate(sDtLimit) Then
                    MsgBox("A " & Chr(34) & "Data Limite" & Chr(34) & _
                           " será a data de hoje, ou a que está selecionada na tela da " & Chr(34) & "Apuração de Resultados" _
                           & Chr(34) & ", a menor delas." & vbCrLf & vbCrLf & "Para este procedimento a " & Chr(34) & "Data Limite" & _
                           Chr(34) & " é: " & sDtLimit & "." & vbCrLf & vbCrLf & _
                            "A Opção tem data de vencimento posterior àquela data, por esta razão o procedimento não será executado.", MsgBoxStyle.OkOnly Or _
                                                                    MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, "Procedimento " & Chr(34) & "A opção micou" & Chr(34) & "") : Exit Sub
                End If
                '
                If CInt(Microsoft.VisualBasic.Right(sDtExOTa, 4)) <> CInt(AnoExerc) Then
                    MsgBox("A Data de Vencimento desta Opção está em outro ano (é de " _
                           & Microsoft.VisualBasic.Right(sDtExOTa, 4) & "). " & vbCrLf & vbCrLf & _
                        "A Opção " & Chr(34) & "mica" & Chr(34) & " na data do seu exercício. ", MsgBoxStyle.OkOnly, "Fora deste Exercício") : Exit Sub
                End If
                '
                sNomeIte = tbAClone.Rows(ixPos).Item(2).ToString
                '
                If TBoxNN.Text = "" Then
                    ' Closing notes are named FEO followed by the two-digit expiry day and month,
                    ' so every option expiring on the same day lands in one note.
                    Dim sNtQM As String = "FEO" & Microsoft.VisualBasic.Left(sDtExOTa, 2) & Mid(sDtExOTa, 4, 2)
                    Dim sNotaOK As String = "nao"
                    iCntNt2 = tbNotas2.Rows.Count
                    If iCntNt2 > 0 Then
                        ' Looks for a saved note with exactly that number in column 0 of tbNotas2.
                        For I = 0 To iCntNt2 - 1
                            If sNtQM = tbNotas2.Rows(I).Item(0).ToString Then
                                CBoxNNot.Text = sNtQM
                                CBoxNNot.Refresh()
                                ' ACESSAR_NOTA runs only when the combo's number differs from the
                                ' note box.
                                If CBoxNNot.Text <> TBoxNN.Text Then
                                    ACESSAR_NOTA()
                                End If
                                LbD.Location = New Point(8, 310)
                                LbD.Text = "A nota de número " & sNtQM & ", mostrado na tela, já registra outra Opção micada, e agora você poderá adicionar mais este" & _
                                vbCrLf & Chr(34) & "A opção micou" & _
                                Chr(34) & " de " & sNomeIte & ". " & vbCrLf & vbCrLf & "             Ao terminar clique  " & Chr(34) & _
                                "Alterar" & Chr(34) & " para salvar nota."
                                LbD.TextAlign = ContentAlignment.MiddleCenter
                                LbD.Visible = True
                                sNotaOK = "sim"
                                ' Setting the counter to the last index makes Next end the loop
                                ' right after this match.
                                I = iCntNt2 - 1
                            End If
                        Next
                    End If
                    ' When no saved note matched, the panel is cleared and the new number is built
                    ' from the expiry. The day, month and number boxes are then disabled so the
                    ' number stays tied to that expiry.
                    If sNotaOK = "nao" Then
                        LIMPAR_PAINEL1()
                        LbPosicao.Text = iCntNt2 & "  notas"
                        CBoxNNot.Text = ""
                        TBDia.Text = Microsoft.VisualBasic.Left(sDtExOTa, 2)
                        TBMes.Text = Mid(sDtExOTa, 4, 2)
                        TBoxNN.Text = "FEO" & TBDia.Text & TBMes.Text
                        TBoxNN.Enabled = False : TBDia.Enabled = False : TBMes.Enabled = False
                    End If
                Else
                    ' A note already on screen is accepted only if it is the FEO note for this
                    ' option's expiry. Any other FEO number, or a number without the FEO prefix,
                    ' ends the procedure; the prefix case also hides the picker.
                    If InStr(TBoxNN.Text, "FEO") = 1 Then
                        If TBoxNN.Text <> "FEO" & Microsoft.VisualBasic.Left(sDtExOTa, 2) & Mid(sDtExOTa, 4, 2) Then
                            MsgBox("A Opção que você selecionou ( " & tbAClone.Rows(ixPos).Item(2).ToString & " ) não poderá ser adicionada nesta nota, porque" & _
                                                        " a sua Data de Vencimento ( " & sDtExOTa & " )" & _
                                    " é diferente da data desta nota." & vbCrLf & vbCrLf & "Você poderá terminar o que estava fazendo nesta" & _
                                    " nota, e " & Chr(34) & "Salvar" & Chr(34) & " ou " & Chr(34) & "Alterar" & Chr(34) & ", e depois " _
                                        & Chr(34) & "Limpar formulário" & Chr(34) & "" & _
                                                        " para recomeçar o procedimento " & Chr(34) & "A opção micou" & Chr(34) & ".", _
                                                        MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, "Procedimento " & Chr(34) & "A opção micou" & Chr(34) & "") : Exit Sub
                        End If
                    Else
                        MsgBox("Número da nota impróprio." & vbCrLf & vbCrLf & _
                        "As operações do tipo " & Chr(34) & "A opção micou" & Chr(34) & " só poderão ser adicionadas em notas de encerramento de opções micadas" & _
                        ", criadas pelo programa, e com as letras " & Chr(34) & "FEO" & Chr(34) & " no número." & vbCrLf & vbCrLf & "Você poderá terminar o que estava fazendo nesta" & _
                        " nota, e " & Chr(34) & "Salvar" & Chr(34) & " ou " & Chr(34) & "Alterar" & Chr(34) & ", e depois " & Chr(34) & "Limpar formulário" & Chr(34) & "" & _
                        " para recomeçar o procedimento " & Chr(34) & "A opção micou" & Chr(34) & ".", MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, _
                                                        "Procedimento " & Chr(34) & "A opção micou" & Chr(34) & "") : PanelOpen.Visible = False : Exit Sub
                    End If
                    If InStr(TBoxNN.Text, "FET") = 1 Then FET__ESTE_NUMERO_DE_NOTA_INDICA() : Exit Sub
                End If
                ' Column 3 holds the position quantity, which may be negative. It is turned into
                ' an absolute value with group separators and later read back with CDbl.
                Dim sQtTeTab As String = tbAClone.Rows(ixPos).Item(3).ToString
                sQtTeTab = Format(Math.Abs(CDbl(sQtTeTab)), "###,###,##0")
                '
                Dim dQtPosCarFeO As Double
                ' Adds up the absolute column-5 quantities of rows already in the note whose
                ' column 1 starts with "OPCAO" and whose column 3 matches this item, then adds the
                ' holding. Any earlier such row pushes the total past the holding: with 1,000 held
                ' and 1,000 already in the note, the total is 2,000 and the operation is refused.
                iCntTDG2 = tbDGrid2.Rows.Count
                If iCntTDG2 > 0 Then
                    dQtPosCarFeO = 0
                    For J = 0 To iCntTDG2 - 1
                        If InStr(tbDGrid2.Rows(J).Item(1).ToString, "OPCAO") = 1 Then
                            If tbDGrid2.Rows(J).Item(3).ToString = sNomeIte Then
                                dQtPosCarFeO = dQtPosCarFeO + Math.Abs(CDbl(tbDGrid2.Rows(J).Item(5)))
                            End If
                        End If
                    Next
                    dQtPosCarFeO = dQtPosCarFeO + CDbl(sQtTeTab)
                    If dQtPosCarFeO > CDbl(sQtTeTab) Then
                        MsgBox("A Quantidade é maior do que há na Carteira!" & vbCrLf & vbCrLf & "Com mais" & _
                        " esta operação, a quantidade " & Chr(34) & "micada" & Chr(34) & " de Opções " & sNomeIte & " somaria " & _
                        Format(dQtPosCarFeO, "###,###,##0") & ", nesta nota, portanto uma quantidade superior àquela da Carteira." & _
                        vbCrLf & vbCrLf & "Quantidade em Carteira:  " & sQtTeTab, MsgBoxStyle.OkOnly Or _
                                                        MsgBoxStyle.Information, "Procedimento " & Chr(34) & "A opção micou" _
                                                         & Chr(34) & " ") : Exit Sub
                    End If
                End If
                sQua3 = tbAClone.Rows(ixPos).Item(4).ToString
                Dim sCV As String
                Dim dQuanti As Double
                ' The new row reverses the position. A "comprado" holding is closed with "V" and a
                ' negative quantity; any other status gets "C" and a positive one. For a holding
                ' of 500 marked "comprado", the row carries V and -500.
                If sQua3 = "comprado" Then
                    sCV = "V" : dQuanti = -1 * CDbl(sQtTeTab)
                Else
                    sCV = "C" : dQuanti = CDbl(sQtTeTab)
                End If
                ' The row takes column 0 of the selected tbAClone row, the expiry as its date, the
                ' item name, the signed quantity, and the fixed texts "C", "0,00" and "C" in the
                ' remaining columns.
                tbDGrid2.Rows.Add(sCV, tbAClone.Rows(ixPos).Item(0).ToString,
                sDtExOTa, tbAClone.Rows(ixPos).Item(2).ToString, "C", _
                Format(dQuanti, "###,###,##0"), "0,00", "C")
                '
                PREENCHER_DataGrid()
                ' The totals routine runs after the grid fill, and both run before LIMPAR_OPERACAO
                ' clears the entry fields.
                PREENCHER_VALOR_DAS_OPERACOES_E_VALOR_LIQUIDO()
                '
                PanelOpen.Visible = False
                LIMPAR_OPERACAO()
                '
                CBox_CV.Focus()
                ' On a note with no settlement value yet, the settlement box copies TextVLOp and
                ' its debit/credit flag copies LbDCliq. The other fee and net fields start at
                ' "0,00".
                If TBoxCBLC.Text = "" Then
                    TBoxCBLC.Text = TextVLOp.Text
                    CBoxDC3.Text = LbDCliq.Text
                    TBoxBOVE.Text = "0,00" : LbDsoma.Text = "D" : TBoxCorr.Text = "0,00"
                    TBoxVLiqNota.Text = "0,00"
                    CBoxDC2.Text = "C"
                End If
                iCntTDG2 = tbDGrid2.Rows.Count
                ' A count of one or less means the row just added is the only one, so the note was
                ' started by this click. The message then asks the user to gather other options
                ' expiring that day into it.
                If iCntTDG2 <= 1 Then
                    MsgBox("NOTA CRIADA PARA AJUSTES" & vbCrLf & "Esta é a nota de encerramento de opções micadas ( " _
                           & "FEO" & TBDia.Text & TBMes.Text & " ) para as operações do procedimento --> " _
                           & Chr(34) & "A opção micou" & Chr(34) & ", com a Data de Vencimento em " _
                           & TBDia.Text & "/" & TBMes.Text & "/" & TBAno.Text & ".  " _
                           & vbCrLf & vbCrLf & _
                            "Se houver outras Opções que micaram nesta data, " & "coloque todas nesta nota. " _
                           & vbCrLf & vbCrLf & "Quando terminar clique em --> " & Chr(34) & _
                           "Salvar esta nota" & Chr(34) & "  ou --> " & _
                            Chr(34) & "Alterar" & Chr(34) & ".", MsgBoxStyle.OkOnly, "Procedimento " & _
                                                        Chr(34) & "A opção micou" & Chr(34) & " ")
                End If
                Exit Sub
                '
            Case "TERMOS NEGOCIADOS"
                Dim I As Integer
                ' A forward whose status column reads "encerrado" is not processed again.
                If tbAClone.Rows(ixPos).Item(4).ToString = "encerrado" Then
                    MsgBox("Este Termo já foi " & Chr(34) & "encerrado" & Chr(34) & ".         ", MsgBoxStyle.OkOnly, _
                                        "Procedimento " & Chr(34) & "TERMO - Achar a venda" & Chr(34) & "")
                    Exit Sub
                End If
                '
                If InStr(TBoxNN.Text, "FEO") = 1 Then
                    FEO__ESTE_NUMERO_DE_NOTA_INDICA()
                ElseIf InStr(TBoxNN.Text, "FET") = 1 Then
                    FET__ESTE_NUMERO_DE_NOTA_INDICA()
                Else
                    LIMPAR_PAINEL1()
                    '
                    sDtPreTe = tbAClone.Rows(ixPos).Item(5).ToString
                    sDtVeTTa = tbAClone.Rows(ixPos).Item(1).ToString
                    sNomeIte = tbAClone.Rows(ixPos).Item(2).ToString
                    sQtTeTab = tbAClone.Rows(ixPos).Item(3).ToString
                    LbPosicao.Text = iCntNt2 & "  notas"
                    ' A blank expiry stops the procedure. An expiry later than sDtLimit only shows
                    ' a warning in LbD, and the search continues.
                    If sDtVeTTa = "" Then
                        MsgBox("O Termo selecionado está sem a Data de Vencimento, por esta razão não conseguiu executar o procedimento.", MsgBoxStyle.OkOnly Or _
                        MsgBoxStyle.OkOnly Or _
                        MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, _
                        "Procedimento " & Chr(34) & "TERMO - Achar a venda" & Chr(34) & "")
                        Exit Sub
                    ElseIf CDate(sDtVeTTa) > CDate(sDtLimit) Then
                        LbD.Location = New Point(8, 310)
                        LbD.Text = "A T E N Ç Ã O" & vbCrLf & _
                        "A " & Chr(34) & "Data Limite" & Chr(34) & _
                        "  será a data de hoje, ou a que está selecionada na tela da " & Chr(34) & "Apuração de Resultados" _
                        & Chr(34) & ", a menor delas." & vbCrLf & vbCrLf & "Para este procedimento a " & Chr(34) & "Data Limite" & _
                            Chr(34) & " é: " & sDtLimit & "." & vbCrLf & vbCrLf & "O Termo selecionado," _
                            & " de " & sNomeIte & ", tem vencimento posterior à data acima, portanto só prossiga com esta Liquidação de" & _
                            " Termo, nesta nota, se de fato aconteceu. Veja o extrato da corretora."
                        LbD.TextAlign = ContentAlignment.MiddleCenter
                        LbD.Visible = True
                    End If
                    '
                    Dim sPssvel2 As String
                    sPssvel2 = ""
                    ' Collects note numbers (column 0) of operations that sell the same item:
                    ' column 4 equal to the name, "V" in column 1, "C" in column 5, and market
                    ' VISTA or FRACIONARIO.
                    iCntOp = tbOper2.Rows.Count
                    If iCntOp > 0 Then
                        CBoxPossivel.Items.Clear()
                        Dim iCntPerti As Integer = 0
                        For I = 0 To iCntOp - 1
                            ' A sale counts only if it is dated strictly after the column-5 date
                            ' and more than two days before expiry. With expiry on day 20, a sale
                            ' on day 17 is kept and one on day 18 is skipped.
                            If CDate(tbOper2.Rows(I).Item(10)) > CDate(sDtPreTe) Then
                                '
                                For J = 0 To 12
                                    sOper(J) = tbOper2.Rows(I).Item(J).ToString
                                Next
                                If CDate(sOper(10)) >= CDate(sDtVeTTa).AddDays(-2) Then Continue For
                                If sOper(4) = sNomeIte And sOper(1) = "V" And sOper(5) = "C" Then
                                    If sOper(2) = "VISTA" Or sOper(2) = "FRACIONARIO" Then
                                        ' A number is added only when it differs from the last one
                                        ' added, so repeats are dropped only when a note's rows
                                        ' are adjacent.
                                        If sPssvel2 <> sOper(0) Then
                                            sPssvel2 = sOper(0)
                                            CBoxPossivel.Items.Add(sPssvel2)
                                            iCntPerti = iCntPerti + 1
                                        End If
                                    End If
                                End If
                            End If
                        Next
                        ' Without any candidate note, the message lists possible reasons and the
                        ' procedure stops, so the combo read at the end always has an item.
                        If iCntPerti = 0 Then
                            MsgBox("Não encontrou VENDA de " & sNomeIte & " no mercado à VISTA que pudesse ser a venda deste Termo." _
                                   & vbCrLf & vbCrLf & "- O procedimento pode estar concluido, ou pode estar faltando inserir alguma nota, o" & _
                                   "u" & vbCrLf & vbCrLf & "- O investidor pode ter ficado com o Ativo na carteira (pagou o Termo), neste" & _
                                   " caso clique em --> " & Chr(34) & "Ficou c/ a ação" & Chr(34) & ", ou " & _
                                  vbCrLf & vbCrLf & "- Talvez o investidor tenha liquidado o Termo, neste caso clique no botão" & _
                                   " --> " & Chr(34) & "Liquidou Termo" & Chr(34) & ", ou " & _
                                   vbCrLf & vbCrLf & "- Talvez o nome do Item/Ativo esteja errado, compare com o nome na nota .PDF. Pa" & _
                                   "ra corrigir use --> " & Chr(34) & "Adequar Itens/Ativos" & Chr(34) & ".", MsgBoxStyle.OkOnly, _
                                   "Procedimento " & Chr(34) & "TERMO - Achar a venda" & Chr(34) & "")
                            Exit Sub
                        End If
                        ' dQtAtiv1 starts from the VISTA quantities in column 4 of the initial
                        ' position for this item.
                        dQtAtiv1 = 0
                        iCntPI = tbPosIni.Rows.Count
                        If iCntPI > 0 Then
                            For I = 0 To iCntPI - 1
                                If tbPosIni.Rows(I).Item(3).ToString = sNomeIte And tbPosIni.Rows(I).Item(1).ToString = "VISTA" Then
                                    dQtAtiv1 = dQtAtiv1 + CDbl(tbPosIni.Rows(I).Item(4))
                                End If
                            Next
                        End If
                        iCntOp = tbOper2.Rows.Count
                        If iCntOp > 0 Then
                            ' Adds column 6 of each operation dated on or before the column-5 date
                            ' that matches the item, has "C" in column 5, and whose market
                            ' contains VISTA or EXERC or equals FRACIONARIO. The first later-dated
                            ' row ends the loop, so tbOper2 is expected in date order; iPosTer is
                            ' left at the last row dated within the bound.
                            For I = 0 To iCntOp - 1
                                sOper(10) = tbOper2.Rows(I).Item(10).ToString
                                If CDate(sOper(10)) <= CDate(sDtPreTe) Then
                                    iPosTer = I
                                    For J = 0 To 12
                                        sOper(J) = tbOper2.Rows(I).Item(J).ToString
                                    Next
                                    If sOper(4) = sNomeIte And sOper(5) = "C" Then
                                        If InStr(sOper(2), "VISTA") > 0 Or sOper(2) = "FRACIONARIO" Or InStr(sOper(2), "EXERC") > 0 Then
                                            dQtAtiv1 = dQtAtiv1 + CDbl(sOper(6))
                                        End If
                                    End If
                                Else
                                    I = iCntOp - 1
                                End If
                            Next
                        End If
                        ' Switches from the picker to Panel5, where the user chooses the sale
                        ' note. dQtSaldo starts at the full forward quantity and is shown as the
                        ' balance still to settle.
                        PanelOpen.Visible = False
                        Panel5.Visible = True

                        LbRelacao.Text = "Selecione abaixo nº da nota com a venda do Termo: " & vbCrLf & sQtTeTab & " " & sNomeIte
                        dQtSaldo = CDbl(sQtTeTab)
                        LbDica2.BringToFront()
                        LbDica2.Text = "LIQUIDAÇÃO  DE  TERMO  de  " & sQtTeTab & "   " & sNomeIte & vbCrLf & vbCrLf & _
                                    "- - - - - - - - - -   Saldo a liquidar  =  " & Format(dQtSaldo, "###,###,##0") & _
                                    vbCrLf & vbCrLf & vbCrLf & "Clique em  " & Chr(34) & "Mudar de À Vista para Termo" _
                                    & Chr(34) & ",  até zerar o saldo."
                        LbDica2.TextAlign = ContentAlignment.MiddleLeft
                        LbDica2.Location = New Point(350, 308)
                        LbDica2.Visible = True

                        ' Preselects the first candidate note; the check above guarantees at least
                        ' one.
                        CBoxPossivel.Text = CBoxPossivel.Items(0).ToString
                        '
                    Else
                        ' An empty tbOper2 leaves no operations to match against.
                        MsgBox("Não há operações registradas.  ")
                    End If
                End If
                '
            Case "REGISTROS LANÇADOS"
                ' This heading closes the form and shows F6SuaConta.
                Me.Close() : F6SuaConta.Show()

        End Select
    End Sub
End Class
