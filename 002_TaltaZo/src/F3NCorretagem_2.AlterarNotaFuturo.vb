' Loads one futures brokerage note into the form by its number, then checks it and explains why
' result calculation was stopped. The method first copies the note's row from tbNotaFu into the
' panel fields. It then rebuilds tbDGriFu from the matching rows of tbOper2 and compares the
' recomputed totals with the values stored in the note. Along the way it reads and writes
' form-level state: sDP, iCntNtFu, iCntOp, iKursor, sCorrige, sOper and TBoxVrTOpd. The numeric
' text boxes share a pattern: KeyPress limits typing to digits, backspace and a single comma, and
' Leave rewrites the text with two decimals. Changes to the net value or its C/D box recompute the
' difference label from TBControle.
Partial Public Class F3NCorretagem_2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' NumNota is matched against column 0 of both tbNotaFu and tbOper2, and sFato selects the
    ''' closing explanation message. sQtItem is a signed quantity whose CInt conversion runs before
    ''' the Try, so a non-numeric value throws outside the handler below.
    ''' </summary>
    Public Sub ACESSAR_NOTA_PARA_ALTERAR_NOTA_FUTURO(ByVal NumNota As String, ByVal sFato As String, ByVal sQtItem As String, ByVal sNomeI As String)
        Dim sQC As String
        ' A negative quantity reads as sold and zero or positive as bought, so "-5" gives VENDIDO
        ' and "0" gives COMPRADO. The word appears only in the fato4 message.
        If CInt(sQtItem) < 0 Then
            sQC = "VENDIDO"
        Else
            sQC = "COMPRADO"
        End If
        Try
            ' The panel is cleared first so that fields from a previously shown note do not remain
            ' when this note is not found or has no operations.
            LIMPAR_PAINEL1()
            Dim iCnt, iLinha As Integer
            Dim sOK1, sAPTN, sRAA, vD2() As String
            Dim sOpeAL, sOpeRA, sOpeTax, sOpeND, sTaxaO, sDataN, sRetDK As String
            ' localiza posição do dataset tbNOtaFu  correspondente ao número de nota   tbNotaFu(iLinha)  index da nota 
            sOK1 = "não"
            iLinha = 0
            sOpeAL = ""
            sOpeRA = ""
            sOpeTax = ""
            sOpeND = ""
            ' sTaxaO starts at "0,00" so the later comparison with TBTotalDes has a value even
            ' when the note row leaves its column 17 empty.
            sTaxaO = "0,00"
            ' iCntNtFu is a form field that is also read by the position label and the Catch
            ' block. When there are no notes at all, the method exits silently through the Else
            ' branch below.
            iCntNtFu = tbNotaFu.Rows.Count
            If iCntNtFu > 0 Then
                ' acessa dados da Nota 
                CBoxNNot.Text = NumNota
                sDataN = ""
                ' The scan is linear and Exit For keeps the first matching row. iLinha remembers
                ' that row's index for the write-back to column 4 when the note is flagged as
                ' invalid.
                For iCnt = 0 To iCntNtFu - 1
                    If NumNota = tbNotaFu.Rows(iCnt).Item(0).ToString Then
                        sOK1 = "sim"
                        iLinha = iCnt
                        PanelOpen.Visible = False
                        TBoxNN.Text = tbNotaFu.Rows(iCnt).Item(0).ToString
                        TBoxNN.Refresh()
                        AVISA_N_PROVISORIA()
                        TBoxNFo.Text = tbNotaFu.Rows(iCnt).Item(1).ToString
                        sDataN = tbNotaFu.Rows(iCnt).Item(2).ToString
                        ' The date column is cut by fixed positions: characters 1-2 give the day,
                        ' 4-5 the month and 7-10 the year. This only works for a dd/mm/yyyy text
                        ' layout.
                        TBDia.Text = Mid(sDataN, 1, 2)
                        TBMes.Text = Mid(sDataN, 4, 2)
                        TBAno.Text = Mid(sDataN, 7, 4)

                        TBIRRF.Text = tbNotaFu.Rows(iCnt).Item(3).ToString
                        ' TBoxVrTOpd takes the string directly rather than through .Text. Its
                        ' value, joined to the note number with ";", is what BCcl.DK2 receives at
                        ' the integrity check.
                        TBoxVrTOpd = tbNotaFu.Rows(iCnt).Item(4).ToString
                        TBIRRFDay.Text = tbNotaFu.Rows(iCnt).Item(5).ToString
                        TBTaxaReg.Text = tbNotaFu.Rows(iCnt).Item(7).ToString
                        TBTaxaEmo.Text = tbNotaFu.Rows(iCnt).Item(8).ToString
                        TBOutrosCu.Text = tbNotaFu.Rows(iCnt).Item(9).ToString
                        TBISS.Text = tbNotaFu.Rows(iCnt).Item(10).ToString
                        TBVrLiqNota.Text = tbNotaFu.Rows(iCnt).Item(18).ToString
                        CBVrLiqNota.Text = tbNotaFu.Rows(iCnt).Item(19).ToString

                        ' Columns 6, 11, 13, 15 and 17 are kept aside rather than shown. After the
                        ' grid and totals are rebuilt, they are compared with TBTaxaOpe,
                        ' TBAjustePos, TBAjusteDay, TBVrNegoc and TBTotalDes. Any mismatch marks
                        ' the note as invalid.
                        sOpeTax = tbNotaFu.Rows(iCnt).Item(6).ToString
                        sOpeAL = tbNotaFu.Rows(iCnt).Item(11).ToString
                        sOpeRA = tbNotaFu.Rows(iCnt).Item(13).ToString
                        sOpeND = tbNotaFu.Rows(iCnt).Item(15).ToString
                        sTaxaO = tbNotaFu.Rows(iCnt).Item(17).ToString
                        If sTaxaO = "" Then
                            sTaxaO = "0,00"
                        End If
                        Exit For
                    End If
                Next
                ' When no row matched, the label shows the note count and the number combo drops
                ' open so the user can pick a valid note, then the method leaves.
                If sOK1 = "não" Then
                    LbPosicao.Text = iCntNtFu & "  notas"
                    MsgBox("Selecione uma nota de corretagem.  ", MsgBoxStyle.OkOnly, "Não achou a nota " & NumNota)
                    CBoxNNot.DroppedDown = True
                    CBoxNNot.Focus()
                    Exit Sub
                Else
                    ' Only the first character of the result is used. Its value is stored in sDP,
                    ' and every operation checked later must produce the same first character. Any
                    ' value other than "0", "1" or "2" leaves sDP and LbNtViol as they were
                    ' before.
                    sRetDK = BCcl.DK2(TBoxVrTOpd & ";" & TBoxNN.Text)
                    Select Case Strings.Left(sRetDK, 1)
                        Case "0"
                            sDP = "0"
                            LbNtViol.Visible = False
                            LbNtViol.Text = ""
                        Case "1"
                            sDP = "1"
                            LbNtViol.Visible = True
                            LbNtViol.Text = "c"
                        Case "2"
                            sDP = "2"
                            LbNtViol.Visible = True
                            LbNtViol.Text = "Nota Inválida - clique aqui"
                    End Select
                End If
            Else
                Exit Sub
            End If

            ' sOK1 is reused here to record whether at least one operation belongs to this note.
            sOK1 = "não"
            If tbOper2.Rows.Count > 0 Then
                iCntOp = tbOper2.Rows.Count
                ' The grid table is emptied first so it holds only this note's operations.
                tbDGriFu.Clear()
                For iCnt = 0 To iCntOp - 1
                    If NumNota = tbOper2.Rows(iCnt).Item(0).ToString Then
                        sAPTN = CStr(tbOper2.Rows(iCnt).Item(9))
                        vD2 = sAPTN.Split("+"c)
                        ' Grid columns take tbOper2 columns 1, 4, 3, 6, 11, 5, 7 and 8 in that
                        ' order, then the part of column 9 before the first "+". For example,
                        ' "X+Y" yields "X", and a value without "+" is passed whole.
                        tbDGriFu.Rows.Add(tbOper2.Rows(iCnt).Item(1).ToString, tbOper2.Rows(iCnt).Item(4).ToString, tbOper2.Rows(iCnt).Item(3).ToString,
                                          tbOper2.Rows(iCnt).Item(6).ToString, tbOper2.Rows(iCnt).Item(11).ToString, tbOper2.Rows(iCnt).Item(5).ToString,
                                          tbOper2.Rows(iCnt).Item(7).ToString, tbOper2.Rows(iCnt).Item(8).ToString, vD2(0))
                        vD2 = Nothing
                        sOK1 = "sim"
                        ' Once the note is marked invalid, the per-operation checks stop. Until
                        ' then, column 12 of each operation, joined to the note number, must give
                        ' a first character equal to sDP.
                        If LbNtViol.Text <> "Nota Inválida - clique aqui" Then
                            sRAA = BCcl.DK2(tbOper2.Rows(iCnt).Item(12).ToString & ";" & TBoxNN.Text)
                            If Strings.Left(sRAA, 1) <> sDP Then
                                LbNtViol.Visible = True
                                LbNtViol.Text = "Nota Inválida - clique aqui"
                            End If
                        End If
                    End If
                Next
                ' These three calls run before the comparison below, which reads the totals text
                ' boxes after they finish, so they must stay ahead of it.
                If sOK1 = "sim" Then
                    PREENCHER_DataGrid()
                    PREENCHER_VALOR_DAS_OPERACOES_Pos_e_DayT_e_TBTaxaOpe()
                    TOTAL_DESPESAS_E_TOTAL_CUSTOS_PARA_RATEIO()
                    ' iKursor is the note's index among the combo items. It is -1 when the number
                    ' is not listed, which makes the label read "0 ª de n".
                    iKursor = CBoxNNot.Items.IndexOf(CBoxNNot.Text)
                    LbPosicao.Text = iKursor + 1 & " ª de " & iCntNtFu
                    ' The stored-versus-recomputed check runs only when sCorrige is exactly "nao".
                    ' The comparison is by text, so stored values must carry the same formatting
                    ' as the recomputed boxes to count as equal.
                    If sCorrige = "nao" Then
                        If sOpeTax <> TBTaxaOpe.Text Or sOpeAL <> TBAjustePos.Text Or
                           sOpeRA <> TBAjusteDay.Text Or sOpeND <> TBVrNegoc.Text Or
                           sTaxaO <> TBTotalDes.Text Then
                            ' Column 4 of the note row is rewritten and the entries are rechecked
                            ' only the first time the note is flagged. The warning message below
                            ' is shown in either case.
                            If LbNtViol.Text <> "Nota Inválida - clique aqui" Then
                                LbNtViol.Visible = True
                                LbNtViol.Text = "Nota Inválida - clique aqui"
                                tbNotaFu.Rows(iLinha).Item(4) = BCcl.KR1(CBoxNNot.Text)
                                VER_REGISTROS_LANCADOS()
                            End If
                            MsgBox("Compare as operações deste formulário com as da nota em PDF." & Chr(13) & Chr(10) & Chr(13) & Chr(10) &
                                   "Também pode estar alterado nesta nota algum dos valores abaixo:  " & Chr(13) & Chr(10) &
                                   "  -->   Dados das operações (Ex.: O nome da Opção de Futuro), e/ou" & Chr(13) & Chr(10) &
                                   "  -->   Taxa operacional, e/ou" & Chr(13) & Chr(10) &
                                   "  -->   Ajuste Posição, e/ou" & Chr(13) & Chr(10) &
                                   "  -->   Ajuste DayTrade, e/ou" & Chr(13) & Chr(10) &
                                   "  -->   Valor dos Negócios, e/ou" & Chr(13) & Chr(10) &
                                   "  -->   Total das Despesas." & Chr(13) & Chr(10) & Chr(13) & Chr(10) &
                                   "Esta nota deverá ser corrigida ou deletada. " & Chr(13) & Chr(10) &
                                   "Para tentar corrigir clique em ""Nota Inválida - clique aqui"". ",
                                              MsgBoxStyle.Exclamation, "NOTA INVÁLIDA")
                        End If
                    End If
                    ' sFato selects the explanation for the stopped calculation, and any other
                    ' value, including empty, shows nothing. fato3 and fato6 also read sOper(4)
                    ' and sOper(10), so the caller must have filled that array.
                    Select Case sFato
                        Case "fato1"
                            MsgBox("Não foi possível prosseguir com a apuração de resultados. " & Chr(13) & Chr(10) & Chr(13) & Chr(10) &
                                   "Você terá que verificar a nota de número " & NumNota & ", que é mostrada nesta tela, " &
                                   "pois há mais de um Ajuste  (""A"")  para um mesmo Item/Ativo (" & sNomeI & "), " &
                                   "o que não é aceitável.  " &
                                   "É preciso alterar a nota de maneira que fique somente um Ajuste ""A"" para cada Item/Ativo." & Chr(13) & Chr(10) & Chr(13) & Chr(10) &
                                   "Para ver todas as operações deste item, clique " & Chr(13) & Chr(10) & "no botão  ""|A| Item/Ativo"".", MsgBoxStyle.Information, "Nota de Futuro em análise")
                        Case "fato2"
                            MsgBox("Não foi possível prosseguir com a apuração de resultados." & Chr(13) & Chr(10) & Chr(13) & Chr(10) &
                                   "Você terá que verificar a nota de número " & NumNota & ", que é mostrada nesta tela, pois a Data de Vencimento de " & sNomeI &
                                   " é anterior à data do Pregão, o que não é aceitável." & Chr(13) & Chr(10) & Chr(13) & Chr(10) &
                                   "Para ver todas as operações deste item, clique " & Chr(13) & Chr(10) & "no botão  ""|A| Item/Ativo"".", MsgBoxStyle.Information, "Nota de Futuro em análise")

                        Case "fato3"
                            MsgBox("Não foi possível prosseguir com a apuração de resultados. " & Chr(13) & Chr(10) & Chr(13) & Chr(10) &
                                   "Caso " & sNomeI & " seja uma Opção de Mercado Futuro é preciso alterar o seu nome, " &
                                   "adicionando a letra ""O"" mais um espaço, por exemplo: ""O DOLK15"". Para alterar o nome " &
                                   "acesse ""Adequar Itens/Ativos""." & Chr(13) & Chr(10) & Chr(13) & Chr(10) &
                                   "CASO CONTRÁRIO (se " & sNomeI & " não é Opção), na nota de número " &
                                   NumNota & ", que é mostrada nesta tela, a Data de Vencimento de " & sOper(4) &
                                   " é igual à data do Pregão, portanto esta data é o último dia deste Item/Ativo, e por esta razão " & sOper(4) &
                                   " precisa ser liquidado" & Chr(13) & Chr(10) & Chr(13) & Chr(10) &
                                   "Você terá que, nesta nota, fazer a ""Liquidação"" (""L"")  de " & sOper(4) &
                                   ", a fim de zerar a quantidade de " & sQtItem & " deste Item/Ativo. ",
                                   MsgBoxStyle.Information, "Nota de Futuro em análise")
                        Case "fato4"
                            MsgBox("Não foi possível prosseguir com a apuração de resultados. " & Chr(13) & Chr(10) & Chr(13) & Chr(10) &
                                   "Caso " & sNomeI & " seja uma Opção de Mercado Futuro é preciso alterar o seu nome, " &
                                   "adicionando a letra ""O"" mais um espaço, por exemplo: ""O DOLK15"". Para alterar o nome " &
                                   "acesse ""Adequar Itens/Ativos""." & Chr(13) & Chr(10) & Chr(13) & Chr(10) &
                                   "CASO CONTRÁRIO (se " & sNomeI & " não é Opção), na nota de número " & NumNota &
                                   ", que é mostrada nesta tela, " &
                                   "ERA ESPERADO haver uma operação de ""Ajuste de Posição"" (""A"") com os seguintes dados:" & Chr(13) & Chr(10) &
                                    "Item/Ativo: " & sNomeI & "    -->  C/V: " & sQC & "    -->  Quantidade: " & sQtItem &
                                   Chr(13) & Chr(10) & Chr(13) & Chr(10) &
                                       "... pois esta era a posição na Carteira imediatamente ANTERIOR, considerando que a corretora do Item/Ativo em questão " &
                                       "é a mesma desta nota. " & Chr(13) & Chr(10) & Chr(13) & Chr(10) &
                                       "Você poderá corrigir adicionando uma operação de ""Ajuste"" nesta mesma nota com os dados que ERAM ESPERADOS, " &
                                       "e com o ""Preço"", ""Valor da Operação"", e ""Taxa"" iguais a 0,00 (zero); ou ainda, poderá acertar a posição de " &
                                       sNomeI & " nas notas anteriores desta corretora. " & Chr(13) & Chr(10) & Chr(13) & Chr(10) &
                                       "Para ver todas as operações deste item, clique " & Chr(13) & Chr(10) & "no botão  ""|A| Item/Ativo"".",
                                   MsgBoxStyle.Information, "Nota de Futuro em análise")
                        Case "fato6"
                            MsgBox("Não foi possível prosseguir com a apuração de resultados. " & Chr(13) & Chr(10) & Chr(13) & Chr(10) &
                                "Na nota de número " & NumNota & ", do dia " & sOper(10) & ", que é mostrada nesta tela, " &
                                "traz um ""Ajuste de Posição"" (""A"") de  " & sNomeI & Chr(13) & Chr(10) &
                                "Porém não havia o item " & sNomeI & " na Carteira, imediatamente ANTERIOR a esta nota. " & Chr(13) & Chr(10) & Chr(13) & Chr(10) &
                                    "1) Verifique se não está faltando inserir alguma nota; ou" & Chr(13) & Chr(10) &
                                    "2) Você poderá corrigir a posição de " & sNomeI & " nas notas anteriores desta corretora, " &
                                    "adicionado a operação que, por ventura, esteja faltando; ou" & Chr(13) & Chr(10) &
                                    "3) Se realmente não existe posição anterior deste Item/Ativo, você deverá apagar a operação de ""Ajuste"" " &
                                    "nesta mesma. " & Chr(13) & Chr(10) & Chr(13) & Chr(10) &
                                    "Para ver todas as operações deste Item/Ativo, e assim poder chegar a uma conclusão mais precisa, clique no botão " &
                                    " ""|A| Item/Ativo"".",
                                    MsgBoxStyle.Information, "Nota de Futuro em análise")
                    End Select
                Else
                    ' A note without any operations is removed from tbNotaFu. The combo and the
                    ' panel are then refreshed and the method returns before the button states
                    ' below are set.
                    MsgBox("Não encontrou as operações da nota de corretagem " & NumNota & Chr(13) & Chr(10) & Chr(13) & Chr(10) &
                           "O programa vai deletar esta nota.", MsgBoxStyle.Critical)
                    Dim snNota As String
                    snNota = TBoxNN.Text
                    iCntNtFu = tbNotaFu.Rows.Count
                    If iCntNtFu > 0 Then
                        For iCnt = 0 To iCntNtFu - 1
                            If snNota = tbNotaFu.Rows(iCnt).Item(0).ToString Then
                                tbNotaFu.Rows(iCnt).Delete()
                                ' Setting the counter to the last index makes Next end the loop
                                ' right after the first matching row is deleted.
                                iCnt = iCntNtFu - 1
                            End If
                        Next
                    End If
                    ALIMENTA_COMBOBOX_COM_NUM_DAS_NOTAS()
                    LIMPAR_PAINEL1()
                    Exit Sub
                End If
            End If
            ' This point is reached only when a note and its operations were loaded. The form
            ' switches to viewing mode: saving is off, altering and deleting are on, and the
            ' number, day and month are locked.
            btnSalvarNota.Enabled = False
            btnAlterar.Enabled = True
            btnDeletar.Enabled = True
            TBoxNN.Enabled = False
            TBDia.Enabled = False
            TBMes.Enabled = False
            LbPisca.Visible = True
        Catch ex As Exception
            ' On any exception the position label falls back to the plain note count. Fields
            ' filled before the failure stay on screen.
            LbPosicao.Text = iCntNtFu & "  notas"
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "erro encontrado: 4")
        Finally
        End Try
    End Sub

#Region "Validação das Telas"

    ''' <summary>
    ''' Keys other than digits, backspace and comma are swallowed. A comma is refused whenever the
    ''' text already holds one, even if that comma sits in the selection about to be replaced.
    ''' Pasted text does not pass through KeyPress, which is why Leave checks the value again.
    ''' </summary>
    Private Sub TBIRRF_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TBIRRF.KeyPress
        If Char.IsNumber(e.KeyChar) = False And e.KeyChar <> vbBack And e.KeyChar <> "," Then
            e.Handled = True
        Else
            If e.KeyChar = ","c Then
                Dim sx As String = TBIRRF.Text
                ' achou uma vírgula a mais
                If InStr(sx, ",") > 0 Then
                    e.Handled = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' A numeric value is rewritten with two decimals and group separators under the current
    ''' culture; for example, "1234,5" becomes "1.234,50" where comma is the decimal mark. Anything
    ''' else, including empty, becomes "0,00". The control total is then recomputed.
    ''' </summary>
    Private Sub TBIRRF_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBIRRF.Leave
        If IsNumeric(TBIRRF.Text) = True Then
            TBIRRF.Text = CDec((TBIRRF.Text)).ToString("N2")
        Else
            TBIRRF.Text = "0,00"
        End If
        TOTAL_CONTROLE()
    End Sub

    ''' <summary>
    ''' Same key filter as TBIRRF: only digits, backspace and a single comma get through.
    ''' </summary>
    Private Sub TBIRRFDay_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TBIRRFDay.KeyPress
        If Char.IsNumber(e.KeyChar) = False And e.KeyChar <> vbBack And e.KeyChar <> "," Then
            e.Handled = True
        Else
            If e.KeyChar = ","c Then
                Dim sx As String = TBIRRFDay.Text
                ' achou uma vírgula a mais
                If InStr(sx, ",") > 0 Then
                    e.Handled = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same normalisation as TBIRRF_Leave, including the call that recomputes the control total.
    ''' </summary>
    Private Sub TBIRRFDay_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBIRRFDay.Leave
        If IsNumeric(TBIRRFDay.Text) = True Then
            TBIRRFDay.Text = CDec((TBIRRFDay.Text)).ToString("N2")
        Else
            TBIRRFDay.Text = "0,00"
        End If
        TOTAL_CONTROLE()
    End Sub

    ''' <summary>
    ''' Same key filter: only digits, backspace and a single comma are accepted.
    ''' </summary>
    Private Sub TBOutrosCu_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TBOutrosCu.KeyPress
        If Char.IsNumber(e.KeyChar) = False And e.KeyChar <> vbBack And e.KeyChar <> "," Then
            e.Handled = True
        Else
            If e.KeyChar = ","c Then
                Dim sx As String = TBOutrosCu.Text
                ' achou uma vírgula a mais
                If InStr(sx, ",") > 0 Then
                    e.Handled = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Normalises to two decimals or "0,00". Unlike the IRRF fields, it does not recompute the
    ''' control total.
    ''' </summary>
    Private Sub TBOutrosCu_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBOutrosCu.Leave
        If IsNumeric(TBOutrosCu.Text) = True Then
            TBOutrosCu.Text = CDec((TBOutrosCu.Text)).ToString("N2")
        Else
            TBOutrosCu.Text = "0,00"
        End If
    End Sub

    ''' <summary>
    ''' Same key filter: digits, backspace and at most one comma.
    ''' </summary>
    Private Sub TBTaxaReg_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TBTaxaReg.KeyPress
        If Char.IsNumber(e.KeyChar) = False And e.KeyChar <> vbBack And e.KeyChar <> "," Then
            e.Handled = True
        Else
            If e.KeyChar = ","c Then
                Dim sx As String = TBTaxaReg.Text
                ' achou uma vírgula a mais
                If InStr(sx, ",") > 0 Then
                    e.Handled = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Normalises to two decimals or "0,00" without recomputing the control total.
    ''' </summary>
    Private Sub TBTaxaReg_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBTaxaReg.Leave
        If IsNumeric(TBTaxaReg.Text) = True Then
            TBTaxaReg.Text = CDec((TBTaxaReg.Text)).ToString("N2")
        Else
            TBTaxaReg.Text = "0,00"
        End If
    End Sub

    ''' <summary>
    ''' Same key filter: digits, backspace and at most one comma.
    ''' </summary>
    Private Sub TBTaxaEmo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TBTaxaEmo.KeyPress
        If Char.IsNumber(e.KeyChar) = False And e.KeyChar <> vbBack And e.KeyChar <> "," Then
            e.Handled = True
        Else
            If e.KeyChar = ","c Then
                Dim sx As String = TBTaxaEmo.Text
                ' achou uma vírgula a mais
                If InStr(sx, ",") > 0 Then
                    e.Handled = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Normalises to two decimals or "0,00" without recomputing the control total.
    ''' </summary>
    Private Sub TBTaxaEmo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBTaxaEmo.Leave
        If IsNumeric(TBTaxaEmo.Text) = True Then
            TBTaxaEmo.Text = CDec((TBTaxaEmo.Text)).ToString("N2")
        Else
            TBTaxaEmo.Text = "0,00"
        End If
    End Sub

    ''' <summary>
    ''' Same key filter: digits, backspace and at most one comma.
    ''' </summary>
    Private Sub TBISS_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TBISS.KeyPress
        If Char.IsNumber(e.KeyChar) = False And e.KeyChar <> vbBack And e.KeyChar <> "," Then
            e.Handled = True
        Else
            If e.KeyChar = ","c Then
                Dim sx As String = TBISS.Text
                ' achou uma vírgula a mais
                If InStr(sx, ",") > 0 Then
                    e.Handled = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Normalises to two decimals or "0,00" without recomputing the control total.
    ''' </summary>
    Private Sub TBISS_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBISS.Leave
        If IsNumeric(TBISS.Text) = True Then
            TBISS.Text = CDec((TBISS.Text)).ToString("N2")
        Else
            TBISS.Text = "0,00"
        End If
    End Sub

    ''' <summary>
    ''' Same key filter: digits, backspace and at most one comma.
    ''' </summary>
    Private Sub TBVrLiqNota_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TBVrLiqNota.KeyPress
        If Char.IsNumber(e.KeyChar) = False And e.KeyChar <> vbBack And e.KeyChar <> "," Then
            e.Handled = True
        Else
            If e.KeyChar = ","c Then
                Dim sx As String = TBVrLiqNota.Text
                ' achou uma vírgula a mais
                If InStr(sx, ",") > 0 Then
                    e.Handled = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Unlike the other fields, an invalid net value is cleared instead of set to "0,00". That
    ''' makes the difference label fall back to the bare caption.
    ''' </summary>
    Private Sub TBVrLiqNota_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBVrLiqNota.Leave
        If IsNumeric(TBVrLiqNota.Text) = True Then
            TBVrLiqNota.Text = CDec((TBVrLiqNota.Text)).ToString("N2")
        Else
            TBVrLiqNota.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' The difference is TBControle minus the net value, shown only when both the value and its C/D
    ''' are filled. For example, a control of 1.000,00 and a net of 950,00 give "Diferença: 50,00".
    ''' TBControle must hold a number or CDbl throws.
    ''' </summary>
    Private Sub TBVrLiqNota_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBVrLiqNota.TextChanged
        If TBVrLiqNota.Text <> "" And CBVrLiqNota.Text <> "" Then
            If IsNumeric(TBVrLiqNota.Text) = True Then
                LbDifer.Text = "Diferença: " & Format(CDbl(TBControle.Text) - CDbl(TBVrLiqNota.Text), "###,###,##0.00")
            End If
        Else
            LbDifer.Text = "Diferença: "
        End If
    End Sub

    ''' <summary>
    ''' While empty, the box accepts only C, D or backspace, and a lowercase letter is inserted as
    ''' uppercase with the original keystroke swallowed. Once it holds a letter, only backspace is
    ''' allowed, so the box never holds more than one character typed this way.
    ''' </summary>
    Private Sub CBVrLiqNota_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CBVrLiqNota.KeyPress
        If CBVrLiqNota.Text = "" Then
            If e.KeyChar <> vbBack And e.KeyChar <> "c" And e.KeyChar <> "d" And e.KeyChar <> "C" And e.KeyChar <> "D" Then
                e.Handled = True
            Else
                If Char.IsLower(e.KeyChar) = True Then
                    CBVrLiqNota.SelectedText = CStr(Char.ToUpper(e.KeyChar))
                    e.Handled = True
                End If
            End If
        Else
            If e.KeyChar <> vbBack Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' A click opens the list so the user can pick C or D instead of typing.
    ''' </summary>
    Private Sub CBVrLiqNota_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CBVrLiqNota.MouseClick
        CBVrLiqNota.DroppedDown = True
    End Sub

    ''' <summary>
    ''' Repeats the difference calculation so that changing either the net value or its C/D
    ''' refreshes the label.
    ''' </summary>
    Private Sub CBVrLiqNota_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBVrLiqNota.TextChanged
        If TBVrLiqNota.Text <> "" And CBVrLiqNota.Text <> "" Then
            If IsNumeric(TBVrLiqNota.Text) = True Then
                LbDifer.Text = "Diferença: " & Format(CDbl(TBControle.Text) - CDbl(TBVrLiqNota.Text), "###,###,##0.00")
            End If
        Else
            LbDifer.Text = "Diferença: "
        End If
    End Sub

#End Region

End Class
