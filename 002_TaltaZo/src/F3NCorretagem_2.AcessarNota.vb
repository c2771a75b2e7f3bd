' Loads the brokerage note chosen in CBoxNNot into the form. It finds the note's row in tbNotaFu
' and copies its header values into the text boxes. It then gathers that note's operations from
' tbOper2 into tbDGriFu and totals them in TBoxLP. BCcl.DK2 results for the note and for each
' operation set the shared sDP code and the LbNtViol label, and when sCorrige is "nao" the stored
' totals are checked against the ones the helper routines recompute. A note with no operations is
' deleted and the combo box rebuilt; otherwise the buttons and the number and date fields are
' enabled by whether the number starts with "P", and any exception shows a message with code 4.
Partial Public Class F3NCorretagem_2
    Inherits System.Windows.Forms.Form


    Private Sub ACESSAR_NOTA()

        Dim sContrNum As String, iAux1 As Integer
        Dim iCnt3 As Integer
        Dim sVeOps() As String
        Dim sReciO As String
        Dim sTxOP As String
        Dim v As Integer
        Dim w As Double
        Dim sVrlPos As String
        Dim sVrlDay As String
        Dim sVrlNN As String
        Dim sVrlTxO As String
        Dim sVrlTdD As String
        Dim sD As String
        Dim sVePt() As String
        Dim sNvaL As String
        Dim iCnt4 As Integer, iCnt5 As Integer  'Last Edit 20120326

        ' An empty selection does nothing, and picking the note already shown in TBoxNN is refused
        ' so that unsaved edits are not silently replaced.
        If Me.CBoxNNot.Text = "" Then '  RESOLVE O ERRO ACUSADO QUANDO CLICAVA BÀ ESQUERDA NO VAZIO DO COMBOBOX
            Exit Sub
        ElseIf CBoxNNot.Text = Me.TBoxNN.Text Then
            MsgBox("Se você quer desistir das alterações e repor neste formulário a nota " & CBoxNNot.Text & _
                   ", tal como ela está registrada, basta clicar no botão ""Limpar formulário"".", MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, _
                   "A nota " & CBoxNNot.Text & " já está no formulário")
            Exit Sub
        End If

        Try

            ' The form is emptied before the lookup, so on every early exit below the fields stay
            ' blank.
            Call LIMPAR_PAINEL1()  ''''''''''''''''''  LIMPA (ESVAZIA) TODOS OS CAMPOS

            ' sContrNum serves as a "sim"/"não" found flag twice: first for the note row here,
            ' then, after being reset further down, for that note's operations.
            sContrNum = "não"
            iAux1 = 0
            sVrlPos = ""
            sVrlDay = ""
            sVrlTxO = ""
            sVrlNN = ""
            ' The "0,00" default lets an empty stored total match a zero in TBTotalDes in the
            ' string comparison further down.
            sVrlTdD = "0,00"

            ' iCntNtFu is a form-level count, also read by the position label and by the error
            ' handler.
            iCntNtFu = tbNotaFu.Rows.Count

            If iCntNtFu > 0 Then

                sD = ""

                ' The first row whose column 0 equals the selected number wins, and iAux1 keeps
                ' its index so the same row can be written back when a mismatch is found.
                For iCnt3 = 0 To iCntNtFu - 1
                    If Me.CBoxNNot.Text = tbNotaFu.Rows(iCnt3).Item(0).ToString Then

                        sContrNum = "sim"
                        iAux1 = iCnt3

                        PanelOpen.Visible = False

                        TBoxNN.Text = tbNotaFu.Rows(iCnt3).Item(0).ToString
                        TBoxNN.Refresh()
                        Call AVISA_N_PROVISORIA()

                        Me.TBoxNFo.Text = tbNotaFu.Rows(iCnt3).Item(1).ToString
                        sD = tbNotaFu.Rows(iCnt3).Item(2).ToString


                        ' The date column is read by fixed character positions 1-2, 4-5 and 7-10,
                        ' so it must be stored as day, month and four-digit year separated by one
                        ' character each.
                        Me.TBDia.Text = Mid(sD, 1, 2)
                        Me.TBMes.Text = Mid(sD, 4, 2)
                        Me.TBAno.Text = Mid(sD, 7, 4)

                        Me.TBIRRF.Text = tbNotaFu.Rows(iCnt3).Item(3).ToString
                        If Me.TBIRRF.Text = "" Then
                            TBIRRF.Text = "0,00"
                        End If

                        ' Column 4 is kept as text because it is passed, joined to the note
                        ' number, to BCcl.DK2 below.
                        TBoxVrTOpd = tbNotaFu.Rows(iCnt3).Item(4).ToString

                        Me.TBIRRFDay.Text = tbNotaFu.Rows(iCnt3).Item(5).ToString
                        If Me.TBIRRFDay.Text = "" Then
                            TBIRRFDay.Text = "0,00"
                        End If

                        Me.TBTaxaReg.Text = tbNotaFu.Rows(iCnt3).Item(7).ToString
                        Me.TBTaxaEmo.Text = tbNotaFu.Rows(iCnt3).Item(8).ToString
                        Me.TBOutrosCu.Text = tbNotaFu.Rows(iCnt3).Item(9).ToString
                        Me.TBISS.Text = tbNotaFu.Rows(iCnt3).Item(10).ToString
                        Me.TBVrLiqNota.Text = tbNotaFu.Rows(iCnt3).Item(18).ToString
                        Me.CBVrLiqNota.Text = tbNotaFu.Rows(iCnt3).Item(19).ToString


                        ' These stored totals are not displayed; they are kept only to compare, as
                        ' strings, with the values the helper routines put into the text boxes.
                        sVrlTxO = tbNotaFu.Rows(iCnt3).Item(6).ToString
                        sVrlPos = tbNotaFu.Rows(iCnt3).Item(11).ToString
                        sVrlDay = tbNotaFu.Rows(iCnt3).Item(13).ToString
                        sVrlNN = tbNotaFu.Rows(iCnt3).Item(15).ToString
                        sVrlTdD = tbNotaFu.Rows(iCnt3).Item(17).ToString
                        If sVrlTdD = "" Then
                            sVrlTdD = "0,00"
                        End If

                        Exit For


                    End If
                Next

                ' When no row matches, the label falls back to the plain note count and the combo
                ' box is dropped open for a new choice.
                If sContrNum = "não" Then
                    Me.LbPosicao.Text = CStr(iCntNtFu) & "  notas"
                    MsgBox("Selecione uma nota de corretagem.  ", MsgBoxStyle.OkOnly, "Não achou a nota " & CBoxNNot.Text)
                    Me.CBoxNNot.DroppedDown = True
                    Me.CBoxNNot.Focus()
                    Exit Sub
                End If

                lbCliAlt.Visible = False


                ' lbCliAlt is shown when the note number appears in column 0 of tbNoAdeq; setting
                ' the counter to its last value ends the loop after the first match.
                If iCnNAdeq > 0 Then
                    For iCnt4 = 0 To iCnNAdeq - 1
                        If TBoxNN.Text = tbNoAdeq.Rows(iCnt4).Item(0).ToString Then
                            lbCliAlt.Visible = True
                            iCnt4 = iCnNAdeq - 1
                        End If
                    Next
                End If


                ' Only the first character of the result is used: "0", "1" or "2" sets sDP and the
                ' label; any other character leaves sDP as it was.
                sReciO = BCcl.DK2(TBoxVrTOpd + ";" + TBoxNN.Text)
                Select Case Strings.Left(sReciO, 1)
                    Case Is = "0"
                        sDP = "0"

                        LbNtViol.Visible = False
                        LbNtViol.Text = ""

                    Case Is = "1"
                        sDP = "1"
                        LbNtViol.Visible = True
                        LbNtViol.Text = "c"

                    Case Is = "2"
                        sDP = "2"
                        LbNtViol.Visible = True
                        LbNtViol.Text = "Nota Inválida - clique aqui"


                End Select
            Else
                ' With tbNotaFu empty the routine ends with the form cleared.
                Exit Sub
            End If


            sContrNum = "não"
            iCntOp = tbOper2.Rows.Count

            ' When tbOper2 has no rows, this block is skipped and control goes straight to the
            ' button setup.
            If iCntOp > 0 Then
                w = 0
                tbDGriFu.Clear()
                For v = 0 To iCntOp - 1
                    If Me.CBoxNNot.Text = tbOper2.Rows(v).Item(0).ToString Then
                        ' For "D" rows the total adds column 7 and subtracts both "+"-separated
                        ' parts of column 9; for example column 7 = 100 and column 9 = "3+2" add
                        ' 95. A column 9 without a "+" raises an exception here, caught below.
                        If tbOper2.Rows(v).Item(5).ToString = "D" Then
                            w = w + CDbl(tbOper2.Rows(v).Item(7))
                            sVePt = tbOper2.Rows(v).Item(9).ToString.Split("+"c)
                            w = w - (CDbl(sVePt(0)) + CDbl(sVePt(1)))
                            sVePt = Nothing
                        End If

                        ' Only the part of column 9 before the first "+" goes into the grid's last
                        ' column.
                        sVeOps = CStr(tbOper2.Rows(v).Item(9)).Split("+"c)

                        tbDGriFu.Rows.Add(tbOper2.Rows(v).Item(1).ToString, tbOper2.Rows(v).Item(4).ToString, tbOper2.Rows(v).Item(3).ToString, tbOper2.Rows(v).Item(6).ToString, _
                                          tbOper2.Rows(v).Item(11).ToString, tbOper2.Rows(v).Item(5).ToString, tbOper2.Rows(v).Item(7).ToString, tbOper2.Rows(v).Item(8).ToString, _
                                          sVeOps(0))
                        sVeOps = Nothing

                        sContrNum = "sim"

                        ' Once the note is marked invalid no further checks run; otherwise each
                        ' operation's column 12, joined to the note number, must give a result
                        ' starting with the same character as sDP.
                        If LbNtViol.Text <> "Nota Inválida - clique aqui" Then
                            sTxOP = BCcl.DK2(tbOper2.Rows(v).Item(12).ToString + ";" + TBoxNN.Text)
                            If Strings.Left(sTxOP, 1) <> sDP Then
                                LbNtViol.Visible = True
                                LbNtViol.Text = "Nota Inválida - clique aqui"
                            End If
                        End If
                    End If
                Next


                If sContrNum = "sim" Then

                    ' The format uses the current culture's separators, so 1234.5 shows as
                    ' "1.234,50" under a Brazilian culture.
                    Me.TBoxLP.Text = CStr(Format(CDbl(w), "###,###,##0.00"))


                    ' The comparison below reads TBTaxaOpe, TBAjustePos, TBAjusteDay, TBVrNegoc
                    ' and TBTotalDes, so these calls must run before it.
                    Call PREENCHER_DataGrid()
                    Call PREENCHER_VALOR_DAS_OPERACOES_Pos_e_DayT_e_TBTaxaOpe()

                    Call TOTAL_DESPESAS_E_TOTAL_CUSTOS_PARA_RATEIO()

                    ' The position is 1-based: combo index 2 of 10 notes shows "3 ª de 10".
                    iKursor = CBoxNNot.Items.IndexOf(CBoxNNot.Text)
                    Me.LbPosicao.Text = CStr(iKursor + 1) & " ª de " & CStr(iCntNtFu)

                    If sCorrige = "nao" Then
                        ' Every value is compared as exact text, so a value equal in amount but
                        ' formatted differently also counts as a mismatch.
                        If sVrlTxO = TBTaxaOpe.Text And sVrlPos = TBAjustePos.Text And sVrlDay = TBAjusteDay.Text And sVrlNN = TBVrNegoc.Text And sVrlTdD = TBTotalDes.Text Then
                            '  acertivo
                        Else
                            ' Only the first detected mismatch rewrites column 4 of the note row
                            ' with BCcl.KR1 of the note number and calls VER_REGISTROS_LANCADOS;
                            ' the warning message appears on every mismatch.
                            If LbNtViol.Text <> "Nota Inválida - clique aqui" Then
                                LbNtViol.Visible = True
                                LbNtViol.Text = "Nota Inválida - clique aqui"
                                tbNotaFu.Rows(iAux1).Item(4) = BCcl.KR1(CBoxNNot.Text)
                                Call VER_REGISTROS_LANCADOS()
                            End If

                            MsgBox("Compare as operações deste formulário com as da nota em PDF." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & _
                                   "Também pode estar alterado nesta nota algum dos valores abaixo:  " & Chr(13) & Chr(10) & _
                                   "  -->   Dados das operações (Ex.: O nome da Opção de Futuro), e/ou" & Chr(13) & Chr(10) & _
                                   "  -->   Taxa operacional, e/ou" & Chr(13) & Chr(10) & _
                                   "  -->   Ajuste Posição, e/ou" & Chr(13) & Chr(10) & _
                                   "  -->   Ajuste DayTrade, e/ou" & Chr(13) & Chr(10) & _
                                   "  -->   Valor dos Negócios, e/ou" & Chr(13) & Chr(10) & _
                                   "  -->   Total das Despesas." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & _
                                   "Esta nota deverá ser corrigida ou deletada. " & Chr(13) & Chr(10) & _
                                   "Para tentar corrigir clique em ""Nota Inválida - clique aqui"". ", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "NOTA INVÁLIDA")
                        End If

                    End If


                Else

                    MsgBox("Não encontrou as operações da nota de corretagem " & CBoxNNot.Text & Chr(13) & Chr(10) & Chr(13) & Chr(10) & _
                           "O programa vai deletar esta nota.", MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly)

                    ' The number is captured before any clearing, and the first row with that
                    ' number is deleted, the loop ending by jumping its counter to the end.
                    sNvaL = TBoxNN.Text
                    iCntNtFu = tbNotaFu.Rows.Count

                    If iCntNtFu > 0 Then
                        For iCnt5 = 0 To iCntNtFu - 1
                            If sNvaL = tbNotaFu.Rows(iCnt5).Item(0).ToString Then
                                tbNotaFu.Rows(iCnt5).Delete()
                                iCnt5 = iCntNtFu - 1
                            End If
                        Next
                    End If

                    ' The combo box is rebuilt after the deletion so the removed note can no
                    ' longer be selected.
                    Call ALIMENTA_COMBOBOX_COM_NUM_DAS_NOTAS()

                    Call LIMPAR_PAINEL1()  ''''''''''''''''''  LIMPA (ESVAZIA) TODOS OS CAMPOS

                    Exit Sub

                End If

            End If

            ' A loaded note can be changed or deleted but not saved again as new.
            Me.btnSalvarNota.Enabled = False
            Me.btnAlterar.Enabled = True
            Me.btnDeletar.Enabled = True

            ' InStr returns 1 only when the number starts with an uppercase "P"; such notes keep
            ' their number in sNNota_PR and leave the number and date editable, all others are
            ' locked.
            If InStr(TBoxNN.Text, "P", CompareMethod.Binary) = 1 Then
                sNNota_PR = TBoxNN.Text
                TBoxNN.Enabled = True

                TBDia.Enabled = True
                TBMes.Enabled = True
                TBAno.Enabled = True

            Else
                sNNota_PR = ""
                TBoxNN.Enabled = False

                TBDia.Enabled = False
                TBMes.Enabled = False
                TBAno.Enabled = False

            End If

            LbPisca.Visible = True

            ' sVrContr keeps the TBControle value as it was right after loading.
            sVrContr = TBControle.Text


        Catch ex As Exception

            ' On any error the label reverts to the plain note count.
            Me.LbPosicao.Text = CStr(iCntNtFu) & "  notas"
            MsgBox(ex.Message, 48, "erro encontrado: 4")
            Exit Sub

        Finally

        End Try


    End Sub

End Class
