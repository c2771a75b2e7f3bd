' Checks whether the day-trade marking on a brokerage note's operations in tbDGriFu agrees with
' the quantities actually bought and sold, rewrites those rows when it does not, and stores the
' note header as a row of tbNotaFu. VERIFICAR_DAY_TRADE first totals each item's buys, sells and
' "D"-marked quantities into tbDayTra. It then compares the matched quantity with the marked
' quantities. On any mismatch it copies the operations in sorted order into tbDGClon, re-marks or
' splits rows there, and copies the result back into tbDGriFu. Its string result tells the caller
' whether to continue or stop, or that rows were changed. The field iCntDGFu is set from the
' grid's row count by that check and later written by SALVAR_PARA_A_TABELA_tbNotasFu, so the saved
' count is the one read by the latest check.
Partial Public Class F3NCorretagem_2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns "" when there are fewer than two operations or no mismatch. Returns
    ''' "EXIT_FUNCTION+DE_UM" when an item has two "A" rows, "HA_QUANTIDADES_DIFERENTES" after a
    ''' correction, and "EXIT_FUNCTION" when sTemOpca is "sim" and the user rejects the correction.
    ''' In each operation row, column 0 is "C" for a buy and anything else for a sell. Column 1 is
    ''' the item, column 3 the quantity, with sells negative as the day-trade arithmetic shows, and
    ''' column 5 the kind: "A", "L", "D" or another value.
    ''' </summary>
    Private Function VERIFICAR_DAY_TRADE() As String
        Dim sRet As String = ""
        Dim II, ID, iDTQ, iNegClon, iQtdVend, iQtdComp As Integer
        Dim dValClon As Double
        Dim sLin() As String
        Dim iExcluC, iExcluV, iQTA, iConsCl As Integer

        ' iCntDGFu is a form field, so the count read here is also used by the save routine and
        ' bounds the copy loop below.
        iCntDGFu = tbDGriFu.Rows.Count
        If iCntDGFu > 1 Then

            Dim sAA, sTemD As String
            Dim iComp, iVend, iCompDay, iVendDay, iCntNavega, iNLin, iCntNFo, iNumCoDGFC As Integer
            VERIFICAR_DAY_TRADE = ""
            Dim sMudar As String = "nao"
            Dim iNumAjDay As Integer

            Dim sCertoNCorrigir As DialogResult

            ' tbDayTra is rebuilt on every call with one row per item. Its columns are item, total
            ' bought, total sold, matched day-trade quantity, "D" bought, "D" sold, and an
            ' adjustment flag.
            tbDayTra.Clear()

            sAA = ""
            iComp = 0
            iVend = 0
            iDTQ = 0
            iCompDay = 0
            iVendDay = 0
            iNumAjDay = 0
            sTemD = "nao"
            For II = 0 To iCntDGFu - 1
                sTemD = "nao"
                sAA = tbDGriFu.Rows(II).Item(1).ToString
                ' Linear search for the item's summary row. When sTemD becomes "sim", iNegClon
                ' holds that row's index.
                iNLin = tbDayTra.Rows.Count

                iNegClon = 0

                If iNLin > 0 Then

                    For ID = 0 To iNLin - 1
                        If sAA = tbDayTra.Rows(ID).Item(0).ToString Then
                            sTemD = "sim"
                            iNegClon = ID
                            Exit For
                        End If
                    Next
                End If

                If sTemD = "sim" Then
                    If tbDGriFu.Rows(II)(5).ToString = "A" Then
                        ' Column 6 becomes "1" once an adjustment is seen, either here or as the 1
                        ' written when the item's first row was an "A", so a second "A" for the
                        ' same item stops the check.
                        If tbDayTra.Rows(iNegClon)(6).ToString <> "0" Then
                            ' Há mais de um Ajuste por Item, "A"
                            MsgBox("Esta nota, de número  " & TBoxNN.Text & ",  apresenta o Item  " & sAA & "  com mais de um Ajuste de Posição, ""A"", o que não é aceitável. " & vbCrLf & vbCrLf & _
                                  "Por favor, anote o número desta nota, para depois inserí-la, ou corrigí-la, manualmente lançando apenas um Auste de Posição para cada ""Item/Ativo"". ", _
                                   MsgBoxStyle.OkOnly, "Nota com mais de um Ajuste de Posição por Item/Ativo")
                            VERIFICAR_DAY_TRADE = "EXIT_FUNCTION+DE_UM"
                            Exit Function
                        End If
                        tbDayTra.Rows(iNegClon)(6) = "1"
                    ElseIf tbDGriFu.Rows(II)(5).ToString <> "L" Then
                        If tbDGriFu.Rows(II)(0).ToString = "C" Then

                            ' The buy total is updated in place, and the stored sell total is
                            ' reloaded so both sides are available for the matched quantity below.
                            iComp = CInt(tbDayTra.Rows(iNegClon)(1)) + CInt(tbDGriFu.Rows(II)(3))
                            tbDayTra.Rows(iNegClon)(1) = iComp
                            iVend = CInt(tbDayTra.Rows(iNegClon)(2))

                            If tbDGriFu.Rows(II)(5).ToString = "D" Then
                                iCompDay = CInt(tbDayTra.Rows(iNegClon)(4)) + CInt(tbDGriFu.Rows(II)(3))
                                tbDayTra.Rows(iNegClon)(4) = iCompDay
                            End If
                        Else
                            iVend = CInt(tbDayTra.Rows(iNegClon)(2)) + CInt(tbDGriFu.Rows(II)(3))
                            tbDayTra.Rows(iNegClon)(2) = iVend
                            iComp = CInt(tbDayTra.Rows(iNegClon)(1))
                            If tbDGriFu.Rows(II)(5).ToString = "D" Then
                                iVendDay = CInt(tbDayTra.Rows(iNegClon)(5)) + CInt(tbDGriFu.Rows(II)(3))
                                tbDayTra.Rows(iNegClon)(5) = iVendDay
                            End If
                        End If
                        ' iDTQ is the smaller of the bought and sold magnitudes, i.e. the quantity
                        ' closed within the note. Bought 10 and sold -4 sum to 6 > 0, giving 4.
                        ' Bought 3 and sold -5 sum to -2, giving 3. Bought 6 and sold -6 give 6.
                        ' If either side is 0, iDTQ stays at its reset value 0.
                        If iComp <> 0 And iVend <> 0 Then
                            If iComp + iVend = 0 Then
                                iDTQ = iComp
                            ElseIf iComp + iVend > 0 Then
                                iDTQ = -1 * iVend
                            Else
                                iDTQ = iComp
                            End If
                        End If
                        tbDayTra.Rows(iNegClon)(3) = iDTQ
                    End If
                Else
                    ' The first row of an item creates its summary row with only this operation's
                    ' quantity in its own column, so iDTQ is still 0.
                    If tbDGriFu.Rows(II)(5).ToString = "A" Then
                        iNumAjDay = 1
                    ElseIf tbDGriFu.Rows(II)(5).ToString <> "L" Then
                        If tbDGriFu.Rows(II)(0).ToString = "C" Then
                            iComp = CInt(tbDGriFu.Rows(II)(3))
                            If tbDGriFu.Rows(II)(5).ToString = "D" Then
                                iCompDay = CInt(tbDGriFu.Rows(II)(3))
                            End If
                        Else
                            iVend = CInt(tbDGriFu.Rows(II)(3))
                            If tbDGriFu.Rows(II)(5).ToString = "D" Then
                                iVendDay = CInt(tbDGriFu.Rows(II)(3))
                            End If
                        End If
                    End If

                    tbDayTra.Rows.Add(sAA, iComp, iVend, iDTQ, iCompDay, iVendDay, iNumAjDay)

                End If
                ' Resets the working values so the next row starts from zero; the accumulating
                ' branch reloads what it needs from tbDayTra.
                sAA = "" : iComp = 0 : iVend = 0 : iDTQ = 0 : iCompDay = 0 : iVendDay = 0 : iNumAjDay = 0
            Next

            Dim sDTr As String

            iExcluC = 0
            iExcluV = 0
            dValClon = 0

            sDTr = "nao"

            iNLin = tbDayTra.Rows.Count
            If iNLin > 0 Then
                For II = 0 To iNLin - 1
                    iDTQ = CInt(tbDayTra.Rows(II)(3))
                    ' An item is consistent only when its "D" buys equal iDTQ and its "D" sells
                    ' equal -iDTQ. With bought 10, sold -4, D buy 4 and D sell -4 it passes; a D
                    ' buy of 10 would fail.
                    If iDTQ <> CInt(tbDayTra.Rows(II)(4)) Or iDTQ <> (-1 * CInt(tbDayTra.Rows(II)(5))) Then
                        sRet = "HA_QUANTIDADES_DIFERENTES"
                        ' Column 7 of the copied rows gets 1001, 1002 and so on in original order.
                        ' Split rows added later continue from 1001 + iCntDGFu, because iCntNavega
                        ' is incremented before each use.
                        iCntNavega = 1000 + iCntDGFu
                        tbDGFClo.Clear()
                        ' tbDGClon takes tbDGriFu's columns but none of its rows.
                        tbDGClon = tbDGriFu.Clone
                        tbDGClon.Clear()
                        For iCntNFo = 0 To iCntDGFu - 1
                            tbDGFClo.Rows.Add(tbDGriFu.Rows(iCntNFo).ItemArray)
                            tbDGFClo.Rows(iCntNFo)(7) = CStr(1001 + iCntNFo)
                            If tbDGFClo.Rows(iCntNFo)(0).ToString = "C" Then
                                ' Column 9 receives the column 4 value, negated for buys and
                                ' unchanged for sells.
                                tbDGFClo.Rows(iCntNFo)(9) = -1.0# * CDbl(tbDGFClo.Rows(iCntNFo)(4))
                            Else
                                tbDGFClo.Rows(iCntNFo)(9) = CDbl(tbDGFClo.Rows(iCntNFo)(4))
                            End If
                        Next
                        iNumCoDGFC = tbDGFClo.Rows.Count
                        ' Binding the grid and sorting the table's default view lets the grid rows
                        ' be read back in sorted order. Only the first nine cells of each row go
                        ' into tbDGClon, so its later columns stay unset.
                        DGV.DataSource = tbDGFClo
                        tbDGFClo.DefaultView.Sort = "DayTrade DESC, PrecoUni ASC, Mercadoria ASC"
                        ReDim sLin(8)
                        For iCntNFo = 0 To iNumCoDGFC - 1
                            For ID = 0 To 8
                                sLin(ID) = DGV.Rows(iCntNFo).Cells(ID).Value.ToString
                            Next
                            tbDGClon.Rows.Add(sLin)
                        Next
                        ' The sorted copy is built only once; the staging table is emptied
                        ' afterwards.
                        tbDGFClo.Clear()

                        ' Setting the counter to its final value makes Next end the loop, because
                        ' one mismatch is enough to start the correction pass.
                        II = iNLin - 1
                    End If
                Next

                If sRet = "HA_QUANTIDADES_DIFERENTES" Then
                    ' The correction pass handles every inconsistent item in tbDGClon, with
                    ' counters reset per item.
                    For II = 0 To iNLin - 1
                        iExcluC = 0
                        iExcluV = 0
                        iQtdComp = 0
                        iQtdVend = 0
                        iDTQ = CInt(tbDayTra.Rows(II)(3))
                        If iDTQ <> CInt(tbDayTra.Rows(II)(4)) Or iDTQ <> (-1 * CInt(tbDayTra.Rows(II)(5))) Then

                            sAA = tbDayTra.Rows(II)(0).ToString
                            ' The bound is read before any split, so rows appended during the buy
                            ' pass are not rescanned by that pass.
                            iNegClon = tbDGClon.Rows.Count

                            ' With no matched quantity, no "D" for this item can be right, so all
                            ' of its rows other than "A" and "L" become "N".
                            If iDTQ = 0 Then
                                If sMsgDay2 = "sim" Then
                                    sCertoNCorrigir = MessageBox.Show("Anote o número desta nota, pois a correção de ""Day-Trade"" para ""Normal"" poderá causar problema de falta de ""Ajuste de Posição"", ""A"", na nota seguinte a ela." & vbCrLf & vbCrLf & "Nesta nota não há Day-Trade com " & sAA & ", portanto não teria que existir operação com " & sAA & " mostrando a letra ""D"" na coluna ""Comum/Day-Trade""." & vbCrLf & vbCrLf & _
                                                                        "A operação será corrigida para ""Normal""." & vbCrLf & vbCrLf & vbCrLf & "Clique ""Cancelar"" - para fazer as próximas correções deste tipo sem repetir esta mensagem.", "Day-Trade  INCORRETO  nesta nota", MessageBoxButtons.OKCancel, _
                                                                         MessageBoxIcon.None, MessageBoxDefaultButton.Button1)
                                    ' Cancel turns sMsgDay2 off so later corrections of this kind
                                    ' skip the prompt; the correction runs whichever button is
                                    ' pressed.
                                    If sCertoNCorrigir = Windows.Forms.DialogResult.Cancel Then
                                        sMsgDay2 = "nao"
                                    End If

                                    My.Application.DoEvents()
                                End If


                                For iConsCl = 0 To iNegClon - 1
                                    If tbDGClon.Rows(iConsCl).Item(1).ToString = sAA And tbDGClon.Rows(iConsCl)(5).ToString <> "A" And tbDGClon.Rows(iConsCl)(5).ToString <> "L" Then
                                        tbDGClon.Rows(iConsCl)(5) = "N"
                                    End If
                                Next
                            Else
                                If sMsgDayT = "sim" Then
                                    sCertoNCorrigir = MessageBox.Show("Há um Day-Trade incorreto de " & iDTQ & " " & sAA & ", e será corrigido." & vbCrLf & vbCrLf & "As quantidades com a letra ""D"" na coluna ""Comum/Day-Trade"" são:" & vbCrLf & "          ""COMPRADAS"" --> Qtd = " & tbDayTra.Rows(II)(4).ToString & vbCrLf & _
                                    "          ""VENDIDAS""   --> Qtd = " & CStr(-1 * tbDayTra.Rows(II)(5)) & _
                                    vbCrLf & "As quantidades são desiguais, ou falta a letra ""D"" em ""Comum/Day-Trade""." & vbCrLf & vbCrLf & vbCrLf & "Clique ""Cancelar"" - para fazer as próximas correções deste tipo sem repetir esta mensagem.", "Day-Trade  INCORRETO  nesta nota", _
                                                   MessageBoxButtons.OKCancel, MessageBoxIcon.None, MessageBoxDefaultButton.Button1)
                                    If sCertoNCorrigir = Windows.Forms.DialogResult.Cancel Then
                                        sMsgDayT = "nao"
                                    End If

                                    My.Application.DoEvents()
                                End If


                                ' Walks this item's buys in sorted order, marking each "D" until
                                ' the running total reaches iDTQ; buys after that become "N". A
                                ' row that overshoots is split: it keeps the needed part, and a
                                ' new "N" row takes the excess with a proportional share of column
                                ' 6. Example: iDTQ 5 and buys of 3 and 4 worth 400 give a total of
                                ' 7 and an excess of 2. The share is 2/4*400 = 200, so the row
                                ' becomes 2 worth 200 plus a new row of 2 worth 200.
                                If iDTQ <> CInt(tbDayTra.Rows(II)(4)) Then
                                    sDTr = "nao"

                                    For iConsCl = 0 To iNegClon - 1
                                        If tbDGClon.Rows(iConsCl).Item(1).ToString = sAA And tbDGClon.Rows(iConsCl)(5).ToString <> "A" And tbDGClon.Rows(iConsCl)(5).ToString <> "L" Then
                                            If tbDGClon.Rows(iConsCl)(0).ToString = "C" Then
                                                If sDTr = "nao" Then
                                                    tbDGClon.Rows(iConsCl)(5) = "D"
                                                    iQtdComp += CInt(tbDGClon.Rows(iConsCl)(3))
                                                    If iQtdComp = iDTQ Then
                                                        sDTr = "sim"
                                                    Else
                                                        If iQtdComp > iDTQ Then
                                                            iExcluC = iQtdComp - iDTQ
                                                            dValClon = (iExcluC / CInt(tbDGClon.Rows(iConsCl)(3))) * CDbl(tbDGClon.Rows(iConsCl)(6))
                                                            tbDGClon.Rows(iConsCl)(5) = "D"
                                                            tbDGClon.Rows(iConsCl)(3) = Format(CDbl(tbDGClon.Rows(iConsCl)(3)) - iExcluC, "###,###,##0")
                                                            tbDGClon.Rows(iConsCl)(6) = (CDbl(tbDGClon.Rows(iConsCl)(6)) - dValClon).ToString("N2")
                                                            iCntNavega += 1
                                                            ' The new row repeats the item, column 2 and price,
                                                            ' gets the next sequence number, and ends with
                                                            ' "0,00".
                                                            tbDGClon.Rows.Add("C", sAA, tbDGClon.Rows(iConsCl)(2).ToString, _
                                                                Format(CDbl(iExcluC), "###,###,##0"), tbDGClon.Rows(iConsCl)(4).ToString, "N", dValClon.ToString("N2"), CStr(iCntNavega), "0,00")
                                                            sDTr = "sim"
                                                        End If
                                                    End If
                                                Else
                                                    tbDGClon.Rows(iConsCl)(5) = "N"
                                                End If
                                            End If
                                        End If
                                    Next

                                End If
                                ' The sell pass mirrors the buy pass with negative quantities,
                                ' summing iQtdVend toward -iDTQ. With iDTQ 5 and one sell of -7,
                                ' iExcluV = -7 + 5 = -2 and the ratio -2/-7 stays positive; the
                                ' row keeps -5 and a new row gets -2. The bound is re-read so
                                ' buy-pass splits fall inside it but are skipped by the "V" test.
                                If iDTQ <> (-1 * CInt(tbDayTra.Rows(II)(5))) Then
                                    sDTr = "nao"
                                    iNegClon = tbDGClon.Rows.Count
                                    For iConsCl = 0 To iNegClon - 1
                                        If tbDGClon.Rows(iConsCl).Item(1).ToString = sAA And tbDGClon.Rows(iConsCl)(5).ToString <> "A" And tbDGClon.Rows(iConsCl)(5).ToString <> "L" Then
                                            If tbDGClon.Rows(iConsCl)(0).ToString = "V" Then
                                                If sDTr = "nao" Then
                                                    tbDGClon.Rows(iConsCl)(5) = "D"
                                                    iQtdVend += CInt(tbDGClon.Rows(iConsCl)(3))
                                                    If iDTQ = -1 * iQtdVend Then
                                                        sDTr = "sim"
                                                    Else
                                                        If -1 * iQtdVend > iDTQ Then
                                                            iExcluV = iQtdVend + iDTQ
                                                            dValClon = (iExcluV / CInt(tbDGClon.Rows(iConsCl)(3))) * CDbl(tbDGClon.Rows(iConsCl)(6))
                                                            tbDGClon.Rows(iConsCl)(5) = "D"
                                                            tbDGClon.Rows(iConsCl)(3) = Format((CInt(tbDGClon.Rows(iConsCl)(3)) - CDbl(iExcluV)), "###,###,##0")
                                                            tbDGClon.Rows(iConsCl)(6) = (CDbl(tbDGClon.Rows(iConsCl)(6)) - dValClon).ToString("N2")
                                                            iCntNavega += 1
                                                            tbDGClon.Rows.Add("V", sAA, tbDGClon.Rows(iConsCl)(2).ToString, _
                                                                Format(CDbl(iExcluV), "###,###,##0"), tbDGClon.Rows(iConsCl)(4).ToString, "N", dValClon.ToString("N2"), CStr(iCntNavega), "0,00")
                                                            sDTr = "sim"
                                                        End If
                                                    End If
                                                Else
                                                    tbDGClon.Rows(iConsCl)(5) = "N"
                                                End If
                                            End If
                                        End If
                                    Next

                                End If

                            End If
                            ' Any inconsistent item makes tbDGriFu be replaced below.
                            sMudar = "sim"
                        End If
                    Next
                End If

                If sMudar = "sim" Then

                    ' ToTable fixes the row order sorted on the DC column before tbDGriFu is
                    ' refilled from it.
                    tbDGClon.DefaultView.Sort = "DC ASC"
                    tbDGClon = tbDGClon.DefaultView.ToTable()
                    tbDGriFu.Clear()

                    iNegClon = tbDGClon.Rows.Count
                    For iQTA = 0 To iNegClon - 1
                        ' Column 7, which held the sequence numbers, is overwritten with "D" for a
                        ' negative column 6 value and "C" otherwise.
                        If CDbl(tbDGClon.Rows(iQTA)(6)) < 0 Then
                            tbDGClon.Rows(iQTA)(7) = "D"
                        Else
                            tbDGClon.Rows(iQTA)(7) = "C"
                        End If
                        ' tbDGriFu now holds the corrected rows, split rows included, in place of
                        ' the originals.
                        tbDGriFu.Rows.Add(tbDGClon.Rows(iQTA).ItemArray)
                    Next

                    tbDGClon.Clear()

                    ' The rows are already replaced at this point; answering No only changes the
                    ' result to "EXIT_FUNCTION" for the caller to act on.
                    If sTemOpca = "sim" Then

                        Dim sCertoNCorrigir1 As DialogResult
                        sCertoNCorrigir1 = MessageBox.Show("A nota foi corrigida. " & _
                                                                        vbCrLf & vbCrLf & "Você aceita as alterações feitas?  ", "Re-arranjou o Day-Trade", MessageBoxButtons.YesNo, _
                                         MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                        If sCertoNCorrigir1 = Windows.Forms.DialogResult.No Then
                            sRet = "EXIT_FUNCTION"
                        End If

                    End If
                End If
            End If
        End If

        VERIFICAR_DAY_TRADE = sRet

    End Function

    ''' <summary>
    ''' Appends one header row to tbNotaFu from the form's fields. The date is assembled as
    ''' day/month/year from three boxes without any check.
    ''' </summary>
    Private Sub SALVAR_PARA_A_TABELA_tbNotasFu()
        Dim sLin(20) As String

        sLin(0) = TBoxNN.Text
        sLin(1) = TBoxNFo.Text
        sLin(2) = TBDia.Text & "/" & TBMes.Text & "/" & TBAno.Text
        sLin(3) = TBIRRF.Text
        sLin(4) = TBoxVrTOpd
        sLin(5) = TBIRRFDay.Text
        sLin(6) = TBTaxaOpe.Text
        sLin(7) = TBTaxaReg.Text
        sLin(8) = TBTaxaEmo.Text
        sLin(9) = TBOutrosCu.Text
        sLin(10) = TBISS.Text
        sLin(11) = TBAjustePos.Text
        sLin(12) = LbAjuPos.Text
        sLin(13) = TBAjusteDay.Text
        sLin(14) = LbAjuDay.Text
        sLin(15) = TBVrNegoc.Text
        sLin(16) = LbVrNeg.Text
        sLin(17) = TBTotalDes.Text
        sLin(18) = TBVrLiqNota.Text
        sLin(19) = CBVrLiqNota.Text
        ' This is the operation count read at the start of the latest VERIFICAR_DAY_TRADE call,
        ' taken before any split rows were added.
        sLin(20) = CStr(iCntDGFu)
        tbNotaFu.Rows.Add(sLin)
    End Sub

End Class
