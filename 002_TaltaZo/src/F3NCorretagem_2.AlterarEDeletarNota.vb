' Handles changing, deleting and saving brokerage notes for the futures market on this form,
' keeping several in-memory tables in step. tbNotaFu holds one row per note, tbOper2 one row per
' operation keyed by note number in column 0, and the grid DGVFut shows the operations of the note
' being edited. Altering and deleting both rebuild tbOper2 without the note's rows, feeding each
' non-"A" operation to ALIMENTAR_TABELA_tbItemAti with its quantity negated. Altering then calls
' SALVAR_PARA_A_TABELA_tbOper2 and rewrites the note's tbNotaFu row in place. Each change ends by
' clearing the result tables when tbLPrejF has rows, or else writing the XML file, with state
' shared through module-level fields such as sNNota_PR, iCntDGFu and the sM* values.
Imports System.Globalization.CultureInfo
Partial Public Class F3NCorretagem_2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Binds DGVFut to tbDGriFu and applies fixed widths and alignments by column index, so
    ''' tbDGriFu must expose at least nine columns. iCntDGFu is taken from the table, not the grid.
    ''' When there is a first row it is deselected, leaving no operation highlighted after the
    ''' refill.
    ''' </summary>
    Private Sub PREENCHER_DataGrid()

        DGVFut.DataSource = tbDGriFu

        DGVFut.RowHeadersWidth = 24
        DGVFut.Columns(0).Width = 34
        DGVFut.Columns(1).Width = 90
        DGVFut.Columns(2).Width = 84
        DGVFut.Columns(3).Width = 60
        DGVFut.Columns(4).Width = 80
        DGVFut.Columns(5).Width = 50
        DGVFut.Columns(6).Width = 89
        DGVFut.Columns(7).Width = 34
        DGVFut.Columns(8).Width = 51
        DGVFut.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DGVFut.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DGVFut.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DGVFut.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DGVFut.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DGVFut.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        iCntDGFu = tbDGriFu.Rows.Count
        LbNumOP.Text = iCntDGFu & "  Oper."
        LbNumOP.Refresh()
        If iCntDGFu > 0 Then
            DGVFut.Rows(0).Selected = False
        End If
    End Sub
    Private Sub btnAlterar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAlterar.Click
        Call ALTERAR_NOTA_CLICK()
    End Sub
    ''' <summary>
    ''' Validates the form in a fixed order and stops at the first failure. A number must be typed,
    ''' and a provisional "P..." number must be replaced first. A changed number triggers a date
    ''' check, and a note flagged invalid or left with no operations is refused. Then the date,
    ''' totals and day-trade checks run before ALTERAR_NOTA does the work.
    ''' </summary>
    Private Sub ALTERAR_NOTA_CLICK()
        If TBoxNN.Text = "" Then
            TBoxNN.Focus()
            MsgBox("Por favor, informe o ""Número da Nota"".", MsgBoxStyle.Information, "Falta o número da nota")
            Exit Sub
        End If
        ' InStr is 1-based, so a result of 1 means the number starts with "P", the prefix this
        ' code treats as provisional. "P123" is sent back for renumbering, while "12P3" passes.
        If InStr(TBoxNN.Text, "P") = 1 Then
            TBoxNN.Focus()
            MsgBox("Para alterar esta nota é preciso: " & vbNewLine &
                   "   1) Substituir o número ""P..."" (nº provisório) pelo ""Número da Nota""," & vbNewLine &
                   "   2) Verificar se a ""Data do Pregão"" está correta," & vbNewLine & _
                   "   3) Fazer os consertos necessários, copiando dados que faltam da nota em .PDF." & _
                   vbNewLine & vbNewLine & _
                   "Se existe ""Diferença"" nos totais, ao final da nota, verifique e corrija os valores, " & _
                   "ou tente marcar a caixa de ""mais os IRRFs"", ou então altere o valor de ""+Outros Custos"", " & _
                   "de modo que resulte ""Diferença: 0,00""." & vbNewLine & vbNewLine & _
                   "Pode acontecer de corretoras emitirem notas de corretagens com erro no fechamento, " & _
                   "e neste caso você terá que fazer o acerto.", _
                   MsgBoxStyle.Information, "Alterando nota provisória")
            Exit Sub
        End If
        ' sMsgDayT and sMsgDay2 are set to "sim" on every attempt, before the date and day-trade
        ' checks run. sNNota_NV is the number the note is stored under. When sNNota_PR is set, the
        ' stored rows are still found by sNNota_PR, while TBoxNN already holds the new number that
        ' ALTERAR_NOTA writes into tbNotaFu.
        sMsgDayT = "sim" : sMsgDay2 = "sim" : Dim sNNota_NV As String
        If sNNota_PR <> "" Then ' o número da nota foi alterado:
            sNNota_NV = sNNota_PR
            If CHECAR_A_DATA_DO_PREGAO() = "data invalida" Then _
                Exit Sub
        Else
            sNNota_NV = TBoxNN.Text
        End If
        ' The check depends on the exact label text, so this string must match the text shown for
        ' an invalid note.
        If LbNtViol.Text = "Nota Inválida - clique aqui" Then
            MsgBox("O programa não alterou a nota, pois ela está inválida/violada. " & vbNewLine & _
                   vbNewLine & "Esta nota precisa ser corrigida ou deletada." & vbNewLine & _
                   "Para corrigir clique no aviso ""Nota Inválida - clique aqui"", que está com a cor preta.", _
                 vbOKOnly + MsgBoxStyle.Information, "Nota inválida/violada")
            Exit Sub
        End If
        ' iCntDGFu here is the value left by the last grid refill. Zero means every operation was
        ' removed from the grid, and the message points the user to Deletar instead.
        If iCntDGFu = 0 Then
            MsgBox("Não foi possível alterar a nota, pois não restaram operações. " & vbNewLine & vbNewLine & _
                   "Se você quer apagar a nota clique em ""Deletar"";  mas " & _
                   "se quer sair desta nota, vá para a nota seguinte, ou clique em ""Limpar formulário"".", _
                   vbOKOnly + MsgBoxStyle.Information, "Faltam operações")
            Exit Sub
        End If
        If CHECAR_A_DATA_DO_PREGAO() = "data invalida" Then _
            Exit Sub

        ' Recounted from the grid itself before the totals check, so the count used later matches
        ' the rows actually shown.
        iCntDGFu = DGVFut.Rows.Count
        If iCntDGFu > 0 Then
            If VERIFICAR_TOTAIS_ANTES_DE_INSERIR() = "TOTAIS COM PROBLEMA" Then _
                Exit Sub
            ' PanelOpen is hidden and note navigation through CBoxNNot, btnEsq and btnDir is
            ' re-enabled only after the totals check passes.
            PanelOpen.Visible = False : CBoxNNot.Enabled = True : btnEsq.Enabled = True : btnDir.Enabled = True
            sTemOpca = "sim"
            ' The two exit codes differ. "EXIT_FUNCTION" clears the panel and calls ACESSAR_NOTA
            ' before telling the user nothing was altered, while "EXIT_FUNCTION+DE_UM" returns
            ' without a message here.
            Dim strDTrade As String : strDTrade = VERIFICAR_DAY_TRADE()
            If strDTrade = "EXIT_FUNCTION" Then
                LIMPAR_PAINEL1()
                ACESSAR_NOTA()
                MsgBox("Não alterou esta nota.  " & vbNewLine & vbNewLine & _
                       "É preciso corrigí-la para fazer a alteração. ", MsgBoxStyle.OkOnly, "O Day-Trade está incorreto")
                Exit Sub
            ElseIf strDTrade = "EXIT_FUNCTION+DE_UM" Then
                Exit Sub
            End If
        End If

        Call ALTERAR_NOTA(sNNota_NV)

        ' After a renumbering, ALTERAR_NOTA has already copied the new number into sNNota_PR. The
        ' refilled combo is therefore pointed at the new number, and sNNota_PR is then cleared;
        ' otherwise the same note is reloaded.
        If sNNota_PR <> "" Then
            ALIMENTA_COMBOBOX_COM_NUM_DAS_NOTAS()
            LIMPAR_PAINEL1()
            CBoxNNot.Text = sNNota_PR
            sNNota_PR = ""
        Else
            LIMPAR_PAINEL1() 'limpar o mais tarde possível, pois os valores serão calculados aqui
            ACESSAR_NOTA()
        End If
        MsgBox("Alterou a nota.", MsgBoxStyle.OkOnly, "TaltaZo")
        ' The note is also dropped from tbNoAdeq if listed there, matched by sNNota_NV in column
        ' 0. Setting i to the last index ends the For loop after the first match, so only that row
        ' is deleted.
        sCrAtualizado = "nao" : iCnNAdeq = tbNoAdeq.Rows.Count
        If iCnNAdeq > 0 Then
            Dim iSitu As Integer : iSitu = -1
            For i As Integer = 0 To iCnNAdeq - 1
                If sNNota_NV = tbNoAdeq.Rows(i).Item(0).ToString Then _
                    iSitu = i : i = iCnNAdeq - 1
            Next
            If iSitu > -1 Then : tbNoAdeq.Rows(iSitu).Delete() : iCnNAdeq -= 1 : lbCliAlt.Visible = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Rewrites a stored note from the form. An empty sNtAlter falls back to TBoxNN.Text, and the
    ''' note's operations are removed from tbOper2. SALVAR_PARA_A_TABELA_tbOper2 is then called with
    ''' sBnAlter = "sim", and the tbNotaFu row found by sNtAlter is overwritten column by column.
    ''' </summary>
    Sub ALTERAR_NOTA(ByVal sNtAlter As String)
        If sNtAlter = "" Then sNtAlter = TBoxNN.Text
        iCntDGFu = DGVFut.Rows.Count    'conto as operações que restaram
        ' DataTable.Clone copies only the schema of tbOper2, so tbOpeClo starts empty with the
        ' same columns. It collects every row of other notes, while this note's rows are left out.
        tbOpeClo = tbOper2.Clone : tbOpeClo.Clear() : iCntOp = tbOper2.Rows.Count
        For k As Integer = 0 To iCntOp - 1 ' k volta a zero toda vez que for usar tbOpeClo - tabela auxiliar limpa!
            If sNtAlter = tbOper2.Rows(k).Item(0).ToString Then
                ' Rows marked "A" in column 5 only blank the sM* fields. Any other row passes
                ' columns 1, 2, 4, 3 and 10 into sMPos, sMMer, sMIte, sMDtV and sMDtP, then calls
                ' ALIMENTAR_TABELA_tbItemAti with the quantity sign flipped, e.g. 3 in column 6
                ' becomes "-3".
                If tbOper2.Rows(k).Item(5).ToString = "A" Then
                    sMPos = "" : sMMer = "" : sMIte = "" : sMQtd = "" : sMDtV = "" : sMDtP = ""
                Else
                    sMPos = tbOper2.Rows(k).Item(1).ToString : sMQtd = CStr(-1 * CInt(tbOper2.Rows(k).Item(6)))
                    sMMer = tbOper2.Rows(k).Item(2).ToString : sMIte = tbOper2.Rows(k).Item(4).ToString
                    sMDtV = tbOper2.Rows(k).Item(3).ToString : sMDtP = tbOper2.Rows(k).Item(10).ToString
                    ALIMENTAR_TABELA_tbItemAti()
                End If
            Else ' caso não seja igual, então passe todas as operações desta nota para a tabela de operações auxliar:
                tbOpeClo.Rows.Add(tbOper2.Rows(k).ItemArray)
            End If
        Next
        ' tbOper2 is emptied and refilled from tbOpeClo, leaving it with only other notes'
        ' operations, in their original order.
        tbOper2.Clear() : iCntOp = tbOpeClo.Rows.Count
        For k As Integer = 0 To iCntOp - 1
            tbOper2.Rows.Add(tbOpeClo.Rows(k).ItemArray)
        Next
        ' tbOpeClo is cleared first so no copied rows linger, and sBnAlter is "sim" only for the
        ' duration of SALVAR_PARA_A_TABELA_tbOper2.
        tbOpeClo.Clear() : sBnAlter = "sim" : SALVAR_PARA_A_TABELA_tbOper2() : sBnAlter = "nao"
        ORDENAR_TABELA_OPERACOES() : ORDENAR_TABELA_ITENS_ATIVOS()
        iCntNtFu = tbNotaFu.Rows.Count
        ' iLocaliza becomes the index of the first tbNotaFu row whose column 0 equals sNtAlter;
        ' Exit For keeps that first match.
        Dim iLocaliza, i As Integer : iLocaliza = Nothing
        If iCntNtFu > 0 Then
            For i = 0 To iCntNtFu - 1
                If sNtAlter = tbNotaFu.Rows(i).Item(0).ToString Then : iLocaliza = i : Exit For : End If
            Next
        End If
        ' sDP decides whether BCcl.KR3 or BCcl.KR2 computes TBoxVrTOpd. Both receive sNumOdid, the
        ' remaining operation count and the note number joined by ";", so 4 operations on note
        ' 12345 give sNumOdid followed by ";4;12345".
        If sDP = "1" Then : TBoxVrTOpd = BCcl.KR3(sNumOdid & ";" & iCntDGFu & ";" & TBoxNN.Text)
        Else : TBoxVrTOpd = BCcl.KR2(sNumOdid & ";" & iCntDGFu & ";" & TBoxNN.Text) : End If
        ' Runs before the row is written, so the panel fields copied below, TBTaxaOpe among them,
        ' hold current values.
        PREENCHER_VALOR_DAS_OPERACOES_Pos_e_DayT_e_TBTaxaOpe()
        '... tabela Notas Future: atualizar os novos valores:
        tbNotaFu.Rows(iLocaliza).Item(0) = TBoxNN.Text
        ' Column 0 takes TBoxNN.Text, so a renumbered note gets its new number here. Column 2
        ' joins the day, month and year boxes with "/" and adds no padding. Column 20 stores the
        ' operation count as text.
        tbNotaFu.Rows(iLocaliza).Item(1) = TBoxNFo.Text
        tbNotaFu.Rows(iLocaliza).Item(2) = TBDia.Text & "/" & TBMes.Text & "/" & TBAno.Text
        tbNotaFu.Rows(iLocaliza).Item(3) = TBIRRF.Text : tbNotaFu.Rows(iLocaliza).Item(4) = TBoxVrTOpd
        tbNotaFu.Rows(iLocaliza).Item(5) = TBIRRFDay.Text : tbNotaFu.Rows(iLocaliza).Item(6) = TBTaxaOpe.Text
        tbNotaFu.Rows(iLocaliza).Item(7) = TBTaxaReg.Text : tbNotaFu.Rows(iLocaliza).Item(8) = TBTaxaEmo.Text
        tbNotaFu.Rows(iLocaliza).Item(9) = TBOutrosCu.Text : tbNotaFu.Rows(iLocaliza).Item(10) = TBISS.Text
        tbNotaFu.Rows(iLocaliza).Item(11) = TBAjustePos.Text : tbNotaFu.Rows(iLocaliza).Item(12) = LbAjuPos.Text
        tbNotaFu.Rows(iLocaliza).Item(13) = TBAjusteDay.Text : tbNotaFu.Rows(iLocaliza).Item(14) = LbAjuDay.Text
        tbNotaFu.Rows(iLocaliza).Item(15) = TBVrNegoc.Text : tbNotaFu.Rows(iLocaliza).Item(16) = LbVrNeg.Text
        tbNotaFu.Rows(iLocaliza).Item(17) = TBTotalDes.Text : tbNotaFu.Rows(iLocaliza).Item(18) = TBVrLiqNota.Text
        tbNotaFu.Rows(iLocaliza).Item(19) = CBVrLiqNota.Text : tbNotaFu.Rows(iLocaliza).Item(20) = CStr(iCntDGFu)
        ' The table is re-sorted after the edit, since column 0 may have changed.
        ORDENAR_TABELA_NOTAS_FUTURO()
        ' When the note was renumbered, sNNota_PR takes the new number for the caller. tbNotaFu
        ' and tbNotas2 are then scanned for any number still starting with "P", and tbCentss row 3
        ' column 0 is set to "000" only when neither table has one.
        If sNNota_PR <> "" Then ' o número da nota foi alterado:
            sNNota_PR = TBoxNN.Text : Dim sNtProv As String = "nao"
            iCntNtFu = tbNotaFu.Rows.Count
            If iCntNtFu > 0 Then
                'verificar se há mais notas provisórias; se não houver, então zerar o PIS e o COFINS :
                For i = 0 To iCntNtFu - 1
                    If InStr(tbNotaFu.Rows(i).Item(0).ToString, "P") = 1 Then
                        sNtProv = "sim" : Exit For
                    End If
                Next
            End If
            If sNtProv = "nao" Then
                iCntNt2 = tbNotas2.Rows.Count
                If iCntNt2 > 0 Then
                    For i = 0 To iCntNt2 - 1
                        If InStr(tbNotas2.Rows(i).Item(0).ToString, "P") = 1 Then
                            sNtProv = "sim" : Exit For
                        End If
                    Next
                End If
            End If
            If sNtProv = "nao" Then tbCentss.Rows(3).Item(0) = "000"
        End If

        'Verificar se existe dados na TABELA DE PREJUÍZOS:
        iCntPreF = tbLPrejF.Rows.Count
        ' Only one of the two runs: with rows in tbLPrejF the result tables are cleared, otherwise
        ' the XML file is written.
        If iCntPreF > 0 Then
            LIMPAR_TABELAS_DE_RESULTADOS()
        Else
            Call WRITE_XML_NO_ARQUIVO()
        End If
    End Sub

    ''' <summary>
    ''' Deletes the note whose number is in TBoxNN after a Yes/No confirmation. bEncontrou records a
    ''' match even when the user answers No, so the "not found" message appears only when no
    ''' tbNotaFu row carries that number.
    ''' </summary>
    Private Sub btnDeletar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeletar.Click
        PanelOpen.Visible = False : Dim bEncontrou As String
        bEncontrou = "nao"
        If tbNotaFu.Rows.Count > 0 Then
            iCntNtFu = tbNotaFu.Rows.Count
            For i As Integer = 0 To iCntNtFu - 1
                If TBoxNN.Text = tbNotaFu.Rows(i).Item(0).ToString Then
                    bEncontrou = "sim"
                    Dim vbRes As DialogResult = MessageBox.Show("Você quer mesmo DELETAR a nota " & TBoxNN.Text & _
                    " ? ", "Deletando uma nota de corretagem", _
                    MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                    If vbRes = DialogResult.Yes Then
                        'Apalgar do datagrid e retirar das tabelas (Op e ItensAuxiliar) todas as operações
                        'e itens inseridas anteriormente.
                        'deletar nota de Tabela de não aprovadas se houver;
                        'caso esteja acessada, limpá-la.
                        iCnNAdeq = tbNoAdeq.Rows.Count
                        ' Same lookup as in ALTERAR_NOTA_CLICK: the first tbNoAdeq row with this
                        ' number is removed and lbCliAlt is hidden.
                        If iCnNAdeq > 0 Then
                            Dim iSitu As Integer : iSitu = -1
                            For j As Integer = 0 To iCnNAdeq - 1
                                If TBoxNN.Text = tbNoAdeq.Rows(j).Item(0).ToString Then
                                    iSitu = j : j = iCnNAdeq - 1
                                End If
                            Next
                            If iSitu > -1 Then : tbNoAdeq.Rows(iSitu).Delete() : iCnNAdeq -= 1 : lbCliAlt.Visible = False
                            End If
                        End If
                        ' Setting i to the last index makes this the final pass of the outer loop,
                        ' so at most one note is deleted per click.
                        tbNotaFu.Rows(i).Delete()
                        i = iCntNtFu - 1
                        ' Same rebuild as in ALTERAR_NOTA: other notes' operations are kept, and
                        ' each non-"A" row of this note goes to ALIMENTAR_TABELA_tbItemAti with
                        ' its quantity negated. Unlike alteration, no operations are saved back.
                        tbOpeClo = tbOper2.Clone() : tbOpeClo.Clear() : iCntOp = tbOper2.Rows.Count
                        For j As Integer = 0 To iCntOp - 1
                            If TBoxNN.Text = tbOper2.Rows(j).Item(0).ToString Then
                                If tbOper2.Rows(j).Item(5).ToString = "A" Then
                                    sMPos = "" : sMMer = "" : sMIte = "" : sMQtd = "" : sMDtV = "" : sMDtP = ""
                                Else
                                    sMPos = tbOper2.Rows(j).Item(1).ToString : sMQtd = CStr(-1 * CInt(tbOper2.Rows(j).Item(6)))
                                    sMMer = tbOper2.Rows(j).Item(2).ToString : sMIte = tbOper2.Rows(j).Item(4).ToString
                                    sMDtV = tbOper2.Rows(j).Item(3).ToString : sMDtP = tbOper2.Rows(j).Item(10).ToString
                                    ALIMENTAR_TABELA_tbItemAti()
                                End If
                            Else ' caso não seja igual, então passe todas as operações desta nota para a tabela de operações auxliar:
                                tbOpeClo.Rows.Add(tbOper2.Rows(j).ItemArray)
                            End If
                        Next
                        tbOper2.Clear() : iCntOp = tbOpeClo.Rows.Count
                        For j As Integer = 0 To iCntOp - 1
                            tbOper2.Rows.Add(tbOpeClo.Rows(j).ItemArray)
                        Next
                        tbOpeClo.Clear()

                        ' Clearing sNNota_PR drops any pending renumbering of the deleted note.
                        ' The provisional-number scan then decides whether tbCentss row 3 is reset
                        ' to "000".
                        If sNNota_PR <> "" Then ' o número da nota foi alterado:
                            sNNota_PR = ""
                            Dim sNtProv As String = "nao"
                            iCntNtFu = tbNotaFu.Rows.Count
                            If iCntNtFu > 0 Then
                                'verificar se há mais notas provisórias; se não houver, então zerar o PIS e o COFINS :
                                For j As Integer = 0 To iCntNtFu - 1
                                    If InStr(tbNotaFu.Rows(j).Item(0).ToString, "P") = 1 Then
                                        sNtProv = "sim" : Exit For
                                    End If
                                Next
                            End If
                            If sNtProv = "nao" Then
                                If iCntNt2 > 0 Then
                                    For j As Integer = 0 To iCntNt2 - 1
                                        If InStr(tbNotas2.Rows(j).Item(0).ToString, "P") = 1 Then
                                            sNtProv = "sim" : Exit For
                                        End If
                                    Next
                                End If
                            End If
                            If sNtProv = "nao" Then tbCentss.Rows(3).Item(0) = "000"
                        End If
                        ' The panel is cleared, LbPosicao is set from iCntNtFu less one, and
                        ' CBoxNNot is blanked before the combo is refilled, so no removed number
                        ' stays selected.
                        Call LIMPAR_PAINEL1()
                        LbPosicao.Text = (iCntNtFu - 1) & "  notas" : CBoxNNot.Text = ""
                        Call ALIMENTA_COMBOBOX_COM_NUM_DAS_NOTAS()
                        'Verificar se existe dados na TABELA DE PREJUÍZOS:
                        iCntPreF = tbLPrejF.Rows.Count
                        If iCntPreF > 0 Then
                            LIMPAR_TABELAS_DE_RESULTADOS()
                        Else
                            Call WRITE_XML_NO_ARQUIVO()
                        End If
                        ' sCrAtualizado becomes "nao" after each change, and the totals boxes are
                        ' reset to "0,00", the comma-decimal format the form uses.
                        sCrAtualizado = "nao" : TBTotalDes.Text = "0,00" : TBControle.Text = "0,00"
                    End If
                End If
            Next
        Else
            MsgBox("Nenhuma nota está registrada.", MsgBoxStyle.OkOnly, "Não deletou a nota")
        End If
        If bEncontrou = "nao" Then
            MsgBox("Não encontrou a nota  " & TBoxNN.Text, MsgBoxStyle.ApplicationModal + MsgBoxStyle.OkOnly, "Não deletou a nota")
        End If
    End Sub

    ''' <summary>
    ''' Resets the note header. The number, TBoxNFo and day and month boxes are emptied, the
    ''' number's background goes back to white and btnProvi is hidden. The year box defaults to
    ''' AnoExerc instead of blank.
    ''' </summary>
    Private Sub LIMPAR_NOTA_FOLHA_PREGAO()
        TBoxNN.Text = "" : btnProvi.Visible = False
        TBoxNN.BackColor = Color.White
        TBoxNFo.Text = "" : TBDia.Text = "" : TBMes.Text = "" : TBAno.Text = AnoExerc
    End Sub
    ''' <summary>
    ''' Empties each operation entry control and hides both warning labels, ready for the next
    ''' operation.
    ''' </summary>
    Private Sub LIMPAR_OPERACAO()
        CBoxCV.Text = "" : CBoxMercadoria.Text = "" : CBoxVencimento.Text = ""
        TBoxQuant.Text = "" : TBoxPreco.Text = "" : CBoxDTr.Text = ""
        TBoxOpAju.Text = "" : CBoxDC1.Text = "" : TBoxTaxa.Text = ""
        LbAviso1.Visible = False : LbAviso2.Visible = False
    End Sub
    ''' <summary>
    ''' Sets sERepeti to "sim" and stops at the first tbOper2 row whose column 0 equals TBoxNN,
    ''' showing one message. The caller must test sERepeti afterwards, because this Sub returns
    ''' nothing.
    ''' </summary>
    Private Sub VER_SE_E_NOTA_REPETIDA_NA_tbOper2()
        'verificar se já existe a nota repetida na TabelaOper:
        sERepeti = "nao" : iCntOp = tbOper2.Rows.Count
        If iCntOp > 0 Then
            For i As Integer = 0 To iCntOp - 1
                If TBoxNN.Text = tbOper2.Rows(i).Item(0).ToString Then
                    sERepeti = "sim"
                    ' Numbers starting with "FEO" or "FET" must be handled by opening the stored
                    ' note. Any other duplicate re-enables the number and date boxes and suggests
                    ' adding a letter, e.g. 12345 becomes 12345B.
                    If InStr(TBoxNN.Text, "FEO") = 1 Or InStr(TBoxNN.Text, "FET") = 1 Then
                        MsgBox("Uma nota exclusiva com este mesmo número já está registrada.  " & vbNewLine & vbNewLine & _
                               "Você terá que acessá-la para então refazer este procedimento.", _
                               MsgBoxStyle.Information, "Não salvou a nota")
                        Exit Sub
                    Else 'já existe ao menos uma nota com este mesmo número - no caso de válidas essas serão sempre exclusivas;
                        'a nota não é só com "A", e portanto é uma nota com caixa Exclusiva:
                        TBoxNN.Enabled = True : TBDia.Enabled = True : TBMes.Enabled = True
                        MsgBox("Uma nota com este mesmo número ," & TBoxNN.Text & ", já está registrada." & vbNewLine & vbNewLine & _
                            "Para salvar esta nota, tente alterar o ""Número da Nota"" acrescentando uma letra na parte final do número, por exemplo: " & _
                            TBoxNN.Text & "B" & vbNewLine & vbNewLine & _
                            "Mas se você usou o botão ""Filtrar dados"", então terá que alterar seu  arquivo de texto, .txt, mudando o número " & _
                            "da nota repetida em todas as páginas, se esta nota tiver mais de uma página. Para fazer " & _
                            "isso, vá na pasta de BosaCalc e abra o arquivo usando o ""Bloco de Notas"".", _
                            MsgBoxStyle.Information, "NOTA REPETIDA - Não salvou a nota")
                        Exit Sub
                    End If
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Inserts the note on screen as a new one. Each check returns before any table is touched:
    ''' operations present, number typed and not starting with "P", date check, totals check, no
    ''' duplicate, day trade accepted, and a broker set in aCodCorr.
    ''' </summary>
    Private Sub btnSalvarNota_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalvarNota.Click
        iCntDGFu = DGVFut.Rows.Count
        If iCntDGFu = 0 Then
            MsgBox("Não há operações nesta nota!  ", MsgBoxStyle.Information, "Faltam dados")
            Exit Sub
        End If
        If TBoxNN.Text = "" Then
            TBoxNN.Focus()
            MsgBox("Por favor, informe o  ""Número da Nota"". ", MsgBoxStyle.Information, "Falta o número da nota")
            Exit Sub
        End If
        If InStr(TBoxNN.Text, "P") = 1 Then
            TBoxNN.Focus()
            MsgBox("Está impedido inserir nota iniciando com ""P""." & vbNewLine & vbNewLine & _
                   "Digite outro ""Número da Nota"". ", MsgBoxStyle.Information, "Inserindo nota")
            Exit Sub
        End If
        'verificar se a data-do-pregão está correta: o número da nota que ela corresponde e o número da página têm que ser iguais
        sMsgDayT = "sim" : sMsgDay2 = "sim"
        If CHECAR_A_DATA_DO_PREGAO() = "data invalida" Then
            Exit Sub
        End If
        If VERIFICAR_TOTAIS_ANTES_DE_INSERIR() = "TOTAIS COM PROBLEMA" Then
            Exit Sub
        End If
        VER_SE_E_NOTA_REPETIDA_NA_tbOper2()
        If sERepeti = "sim" Then Exit Sub
        sTemOpca = "sim"

        Dim strDTrade As String : strDTrade = VERIFICAR_DAY_TRADE()

        If strDTrade = "EXIT_FUNCTION" Then
            LIMPAR_PAINEL1()
            MsgBox("Não salvou esta nota.  " & vbNewLine & vbNewLine & _
                   "É preciso corrigí-la para salvá-la.", MsgBoxStyle.Information, "O Day-Trade está incorreto")
            Exit Sub
        ElseIf strDTrade = "EXIT_FUNCTION+DE_UM" Then
            Exit Sub
        End If
        If aCodCorr = "" Then
            MsgBox("FALTA DEFINIR A CORRETORA DE MERCADO FUTURO" & vbNewLine & vbNewLine & _
                   "Selecione -->  ""Corretora p/ inserir M. FUTURO"",   acima à esquerda." & vbNewLine & vbNewLine & _
                   "Para adicionar corretoras, clique em  ""i""." _
                   & vbNewLine & vbNewLine & _
                   "Nota:" & vbNewLine & _
                   "É necessário definir a corretora pois o investidor poderá usar mais de uma corretora para operar um " & _
                   "mesmo Item/Ativo no Merdado Futuro, e cada corretora faz seus ajustes.", _
                   MsgBoxStyle.Information, "NÃO SALVOU A NOTA")
            Exit Sub
        End If
        ' Unlike ALTERAR_NOTA, this handler always uses BCcl.KR2. TBoxVrTOpd is filled just before
        ' SALVAR_PARA_A_TABELA_tbNotasFu and blanked right after, and sDP is set to "0" before the
        ' operations are saved.
        TBoxVrTOpd = BCcl.KR2(sNumOdid & ";" & iCntDGFu & ";" & TBoxNN.Text)

        SALVAR_PARA_A_TABELA_tbNotasFu()

        TBoxVrTOpd = "" : sDP = "0" : SALVAR_PARA_A_TABELA_tbOper2() : tbOpeClo.Clear() : LIMPAR_PAINEL1()
        ' All three tables are sorted after both saves, then the same choice between clearing the
        ' result tables and writing the XML file is made.
        ORDENAR_TABELA_NOTAS_FUTURO() : ORDENAR_TABELA_OPERACOES() : ORDENAR_TABELA_ITENS_ATIVOS()

        'Verificar se existe dados na TABELA DE PREJUÍZOS:
        iCntPreF = tbLPrejF.Rows.Count
        If iCntPreF > 0 Then
            LIMPAR_TABELAS_DE_RESULTADOS()
        Else
            Call WRITE_XML_NO_ARQUIVO()
        End If

        ' Finally CBOXMERCADORIA_E_CBOXVENVIMENTO and ALIMENTA_COMBOBOX_COM_NUM_DAS_NOTAS refresh
        ' the combos, and sDev is set to "sim".
        sCrAtualizado = "nao" : Call CBOXMERCADORIA_E_CBOXVENVIMENTO() : ALIMENTA_COMBOBOX_COM_NUM_DAS_NOTAS() : sDev = "sim"
    End Sub
End Class
