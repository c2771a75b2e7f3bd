' Computes a brokerage note's cost total, checks the note for day-trades, and searches the text
' lines listed in LBLinha. VER_TOTAL_DOS_CUSTOS_DA_NOTA turns the note's signed amounts into
' TBTotCustos. btnLP_Click checks that this total and TextVLOp still match the saved sCustNot and
' sVrLiqOp, then sums the trades in tbDGrid2 per asset into tbDayTra. btnLocal_Click and
' LOCALIZAR_PALAVRA select the next LBLinha item containing TBPalavra, and that selection makes
' LBLinha_SelectedIndexChanged split the line into the one-row grid dgvC. LOCALIZAR_PALAVRA reads
' and writes iLSele and sAchPala, which it does not declare itself, so callers set iLSele before
' the call and read both afterwards.
Partial Public Class F3NCorretagem
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each of these four KeyDown handlers passes its event unchanged to MoverFoco, so key handling
    ''' for these boxes lives in that one routine.
    ''' </summary>
    Private Sub TBoxOutras_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TBoxOutras.KeyDown
        MoverFoco(sender, e)
    End Sub

    Private Sub CBoxDC6_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles CBoxDC6.KeyDown
        MoverFoco(sender, e)
    End Sub

    Private Sub TBoxVLiqNota_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TBoxVLiqNota.KeyDown
        MoverFoco(sender, e)
    End Sub

    Private Sub CBoxDC2_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles CBoxDC2.KeyDown
        MoverFoco(sender, e)
    End Sub


    ''' <summary>
    ''' Recomputes TBTotCustos from the note fields. The operation value is negated when LbDCliq
    ''' shows D, CBLC when CBoxDC3 shows D, and other costs when CBoxDC6 shows C; CBLC is then
    ''' subtracted. Example: value 1000 (C), CBLC 10 (D), BOVE 5, brokerage 20, no ISS, other 3 (D)
    ''' gives 1000 - (-10) + 5 + 20 + 0 + 3 = 1038.00.
    ''' </summary>
    Private Sub VER_TOTAL_DOS_CUSTOS_DA_NOTA()
        ' If any of the five required boxes is empty, the total is blanked rather than treating
        ' the field as zero; non-numeric text in them later counts as 0.
        If TextVLOp.Text = "" Or TBoxCBLC.Text = "" Or CBoxDC3.Text = "" Or TBoxBOVE.Text = "" Or TBoxTDesp.Text = "" Then TBTotCustos.Text = "" : Exit Sub

        Dim dVlores, dCBLC, dIss, dOutras, dBove, dTotalCust As Double

        dVlores = 0
        If IsNumeric(TextVLOp.Text) Then dVlores = CDbl(TextVLOp.Text)
        If LbDCliq.Text = "D" Then dVlores = -1 * dVlores

        dCBLC = 0
        If IsNumeric(TBoxCBLC.Text) Then dCBLC = CDbl(TBoxCBLC.Text)
        If CBoxDC3.Text = "D" Then dCBLC = -1 * dCBLC

        dBove = 0
        If IsNumeric(TBoxBOVE.Text) Then dBove = CDbl(TBoxBOVE.Text)

        Dim dCorretag As Double = 0
        If IsNumeric(TBoxCorr.Text) Then dCorretag = CDbl(TBoxCorr.Text)

        dIss = 0
        ' ISS counts only when CBoxD4 has some entry, and its sign is never flipped.
        If TBoxISS.Text <> "" And IsNumeric(TBoxISS.Text) And CBoxD4.Text <> "" Then dIss = CDbl(TBoxISS.Text)

        dOutras = 0
        If TBoxOutras.Text <> "" And CBoxDC6.Text <> "" Then
            ' The second If sits on the same single-line Then, so the C sign flip runs only when
            ' the text is numeric.
            If IsNumeric(TBoxOutras.Text) Then dOutras = CDbl(TBoxOutras.Text) : If CBoxDC6.Text = "C" Then dOutras = -1 * CDbl(TBoxOutras.Text)
        End If

        dTotalCust = dVlores - dCBLC + dBove + dCorretag + dIss + dOutras
        TBTotCustos.Text = Format(dTotalCust, "###,###,##0.00")

    End Sub


    ''' <summary>
    ''' Reports day-trade quantities per asset, but only for a loaded and saved note: the net value
    ''' and the cost total must still equal sVrLiqOp and sCustNot.
    ''' </summary>
    Private Sub btnLP_Click(sender As Object, e As System.EventArgs) Handles btnLP.Click
        If TBoxNN.Text = "" Then MsgBox("Nenhuma nota foi acessada.     ") : Exit Sub
        If sVrLiqOp <> TextVLOp.Text Then MsgBox("As alterações feitas nesta nota ainda não estão salvas.   " & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "             Ao terminar clique  ""Alterar"" para salvar nota.") : Exit Sub
        If sCustNot <> TBTotCustos.Text Then MsgBox("As alterações feitas nesta nota ainda não estão salvas.   " & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "             Ao terminar clique  ""Alterar"" para salvar nota.") : Exit Sub

        Dim sTemDTrade As String = "nao"

        ' With one grid row or none, nothing is analyzed and the method ends on the no-day-trade
        ' message.
        iCntTDG2 = tbDGrid2.Rows.Count
        If iCntTDG2 > 1 Then
            Dim iCntDt1, i1, iQtdeCom1, iQtdeVen1, iDTQtdeCom1, iDTQtdeVen1, iQtdeNatu1 As Integer
            Dim sPesq1, sTemPap As String
            Dim sCV1, sTip1, sDC1 As String
            Dim iQtdeN1, iQtdeCF1 As Integer

            Dim sDayT As String = "nao"

            ' tbDayTra is rebuilt on every click. Its columns are asset, total bought, total sold,
            ' day-trade quantity, bought and sold on rows flagged D, and a trailing zero.
            tbDayTra.Clear()

            sTemPap = "nao"
            For i1 = 0 To iCntTDG2 - 1
                sPesq1 = "" : iQtdeCom1 = 0 : iQtdeVen1 = 0 : iQtdeNatu1 = 0 : iDTQtdeCom1 = 0 : iDTQtdeVen1 = 0
                sTip1 = tbDGrid2.Rows(i1).Item(1).ToString
                ' Only spot, odd-lot, option and option-exercise rows count; rows of any other
                ' type are skipped.
                If sTip1 = "VISTA" Or sTip1 = "FRACIONARIO" Or sTip1 = "OPCAO DE COMPRA" Or sTip1 = "OPCAO DE VENDA" Or InStr(sTip1, "EXERC OPC") = 1 Then
                    sTemPap = "nao"
                    sPesq1 = tbDGrid2.Rows(i1).Item(3).ToString
                    iCntDt1 = tbDayTra.Rows.Count
                    iQtdeCF1 = 0
                    If iCntDt1 > 0 Then
                        ' Linear search by asset code; setting the counter to the last index ends
                        ' the loop after the first match.
                        For iQtdeN1 = 0 To iCntDt1 - 1
                            If sPesq1 = tbDayTra.Rows(iQtdeN1).Item(0).ToString Then
                                sTemPap = "sim"
                                iQtdeCF1 = iQtdeN1
                                iQtdeN1 = iCntDt1 - 1
                            End If
                        Next
                    End If
                    If sTemPap = "sim" Then
                        sCV1 = tbDGrid2.Rows(i1).Item(0).ToString
                        sDC1 = tbDGrid2.Rows(i1).Item(4).ToString
                        ' Column 0 equal to C means a purchase and anything else a sale; column 5
                        ' is the quantity added to the matching running total.
                        If sCV1 = "C" Then
                            iQtdeCom1 = CInt(tbDayTra.Rows(iQtdeCF1).Item(1)) + CInt(tbDGrid2.Rows(i1).Item(5))
                            iQtdeVen1 = CInt(tbDayTra.Rows(iQtdeCF1).Item(2))
                            tbDayTra.Rows(iQtdeCF1).Item(1) = iQtdeCom1
                            If sDC1 = "D" Then
                                iDTQtdeCom1 = CInt(tbDayTra.Rows(iQtdeCF1).Item(4)) + CInt(tbDGrid2.Rows(i1).Item(5))
                                tbDayTra.Rows(iQtdeCF1).Item(4) = iDTQtdeCom1
                            End If
                        Else
                            iQtdeCom1 = CInt(tbDayTra.Rows(iQtdeCF1).Item(1))
                            iQtdeVen1 = CInt(tbDayTra.Rows(iQtdeCF1).Item(2)) + CInt(tbDGrid2.Rows(i1).Item(5))
                            tbDayTra.Rows(iQtdeCF1).Item(2) = iQtdeVen1
                            If sDC1 = "D" Then
                                iDTQtdeVen1 = CInt(tbDayTra.Rows(iQtdeCF1).Item(5)) + CInt(tbDGrid2.Rows(i1).Item(5))
                                tbDayTra.Rows(iQtdeCF1).Item(5) = iDTQtdeVen1
                            End If
                        End If
                        ' The day-trade quantity is set only when both sides are non-zero and
                        ' otherwise stays 0. When sales are negative it picks the smaller
                        ' magnitude: bought 100 and sold -60 sum to 40 > 0, giving 60; bought 50
                        ' and sold -80 sum to -30, giving 50.
                        If iQtdeCom1 <> 0 And iQtdeVen1 <> 0 Then
                            Dim iTestaTot1 As Integer
                            iTestaTot1 = iQtdeCom1 + iQtdeVen1
                            If iTestaTot1 = 0 Then
                                iQtdeNatu1 = iQtdeCom1
                            ElseIf iTestaTot1 > 0 Then
                                iQtdeNatu1 = -1 * iQtdeVen1
                            Else
                                iQtdeNatu1 = iQtdeCom1
                            End If
                        End If
                        ' Column 3 is recomputed from the cumulative totals on every later row of
                        ' the same asset.
                        tbDayTra.Rows(iQtdeCF1).Item(3) = iQtdeNatu1
                    Else
                        sCV1 = tbDGrid2.Rows(i1).Item(0).ToString
                        sDC1 = tbDGrid2.Rows(i1).Item(4).ToString
                        If sCV1 = "C" Then
                            iQtdeCom1 = CInt(tbDGrid2.Rows(i1).Item(5))
                            If sDC1 = "D" Then
                                iDTQtdeCom1 = CInt(tbDGrid2.Rows(i1).Item(5))
                            End If
                        Else
                            iQtdeVen1 = CInt(tbDGrid2.Rows(i1).Item(5))
                            If sDC1 = "D" Then
                                iDTQtdeVen1 = CInt(tbDGrid2.Rows(i1).Item(5))
                            End If
                        End If
                        ' The first row seen for an asset always starts with day-trade quantity 0.
                        tbDayTra.Rows.Add(sPesq1, iQtdeCom1, iQtdeVen1, iQtdeNatu1, iDTQtdeCom1, iDTQtdeVen1, 0)
                    End If
                End If
            Next

            iCntDt1 = tbDayTra.Rows.Count
            If iCntDt1 > 0 Then
                For i1 = 0 To iCntDt1 - 1
                    ' Only assets with a positive day-trade quantity are reported, with one
                    ' message box each.
                    If tbDayTra.Rows(i1).Item(3) > 0 Then
                        sTemDTrade = "sim"
                        MsgBox("QUANTIDADES  DO  DAY-TRADE         " & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "     Item/Ativo:   " & tbDayTra.Rows(i1).Item(0).ToString & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "Total Comprado:   " & Format(CDbl(tbDayTra.Rows(i1).Item(1)), "###,###,##0") & Chr(13) & Chr(10) & "Total Vendido:      " & Format(CDbl(tbDayTra.Rows(i1).Item(2)), "###,###,##0") & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "Day-Trade Comprado:   " & Format(CDbl(tbDayTra.Rows(i1).Item(4)), "###,###,##0") & Chr(13) & Chr(10) & "Day-Trade Vendido:      " & Format(CDbl(tbDayTra.Rows(i1).Item(5)), "###,###,##0"))
                    End If
                Next
            End If
        End If

        If sTemDTrade = "nao" Then MsgBox("Não existe Day-Trade nesta nota.      ") : Exit Sub

    End Sub

    ''' <summary>
    ''' Splits the selected line on single spaces and shows every piece after the first two as a
    ''' string column of a one-row grid. For example, "A B 10 20 30" gives Campo 1 to Campo 3
    ''' holding 10, 20 and 30. Repeated spaces produce empty columns.
    ''' </summary>
    Private Sub LBLinha_SelectedIndexChanged(sender As Object, e As EventArgs) Handles LBLinha.SelectedIndexChanged
        If LBLinha.SelectedItem = "" Then Exit Sub

        Dim sCont As String = LBLinha.SelectedItem
        Dim sDivide() As String : Dim i1, iDiv1 As Integer
        sDivide = sCont.Split(" ")
        iDiv1 = sDivide.Count
        If iDiv1 > 2 Then
            Dim iC1 As Integer
            Dim iaValor() As Object

            ' The grid is unbound and the table's rows and columns are cleared, so each selection
            ' rebuilds the column set from scratch.
            dgvC.DataSource = Nothing : tbCloneQ.Clear() : tbCloneQ.Columns.Clear()
            For i1 = 2 To iDiv1 - 1
                tbCloneQ.Columns.Add("Campo " & i1 - 1, GetType(String))
            Next
            iC1 = tbCloneQ.Columns.Count

            ' Thirteen columns of width 70 take 910 and fit in 960, but fourteen take 980 and do
            ' not; the grid gets the larger height in that case.
            If iC1 <= 13 Then
                dgvC.Size = New Size(960, 44)
            Else
                dgvC.Size = New Size(960, 61)
            End If

            ReDim iaValor(iC1 - 1)
            For i1 = 0 To iC1 - 1
                iaValor(i1) = sDivide(i1 + 2)
            Next
            tbCloneQ.Rows.Add(iaValor)
            dgvC.DataSource = tbCloneQ

            For i1 = 0 To iC1 - 1
                dgvC.Columns(i1).Width = 70
            Next
            ' Setting the current cell and then deselecting leaves the first field current with no
            ' row highlighted.
            dgvC.CurrentCell = dgvC.Rows(0).Cells(0)
            dgvC.Rows(0).Selected = False
        End If
        sDivide = Nothing
    End Sub

    ''' <summary>
    ''' Finds the next item after the selection that contains TBPalavra; with nothing selected the
    ''' search starts at index 1. No match, or a selection already on the last item, returns to the
    ''' first item with a message.
    ''' </summary>
    Private Sub btnLocal_Click(sender As Object, e As System.EventArgs) Handles btnLocal.Click

        Dim iCntLBC, iLSele As Integer
        iCntLBC = LBLinha.Items.Count
        ' A list with one item or none has nothing to move to.
        If iCntLBC <= 1 Then Exit Sub

        iLSele = LBLinha.SelectedIndex
        If iLSele < 0 Then iLSele = 0
        If TBPalavra.Text = "" Then MsgBox("Digite a palavra que você quer localizar.") : Exit Sub

        Dim sAchPala As String = "nao"

        For i1 = iLSele + 1 To iCntLBC - 1
            If i1 = iCntLBC - 1 Then iLSele = 0
            Dim sCpoN As String = LBLinha.Items(i1)
            If InStr(sCpoN, TBPalavra.Text) > 0 Then sAchPala = "sim" : iLSele = i1 : i1 = iCntLBC - 1
        Next
        If sAchPala = "sim" Then
            ' Selecting the following item and then the match fires SelectedIndexChanged for both,
            ' so dgvC ends up showing the match's fields. On the last item there is no following
            ' item to select.
            If iCntLBC > iLSele + 1 Then
                LBLinha.SelectedIndex = iLSele + 1
                LBLinha.Refresh()
                LBLinha.SelectedIndex = iLSele
            Else
                LBLinha.SelectedIndex = iLSele
            End If
        Else
            iLSele = 0
            LBLinha.SelectedIndex = iLSele
            MsgBox("Não encontrou palavra(s)  -->  " & TBPalavra.Text & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "Voltou ao início.")
        End If

    End Sub

    ''' <summary>
    ''' Works like btnLocal_Click but searches from iLSele inclusive and stores the result in the
    ''' shared iLSele and sAchPala. Jumping to the next item before the match makes
    ''' SelectedIndexChanged fire even when the match is already selected.
    ''' </summary>
    Private Sub LOCALIZAR_PALAVRA()

        Dim iCntLBC As Integer
        iCntLBC = LBLinha.Items.Count
        If iCntLBC <= 0 Then Exit Sub

        sAchPala = "nao"
        If iLSele < 0 Then iLSele = 0
        For i1 = iLSele To iCntLBC - 1
            Dim curLinha As String = LBLinha.Items(i1)
            If InStr(curLinha, TBPalavra.Text) > 0 Then
                sAchPala = "sim"
                iLSele = i1
                i1 = iCntLBC - 1
            End If
        Next
        If sAchPala = "sim" Then
            If iCntLBC > iLSele + 1 Then
                LBLinha.SelectedIndex = iLSele + 1
                LBLinha.Refresh()
                LBLinha.SelectedIndex = iLSele
            Else
                LBLinha.SelectedIndex = iLSele
            End If
        ElseIf TBPalavra.Text = "IRRF DAY-TRADE:" Then
            If iIRRFDay > -1 Then
                iLSele = iIRRFDay
                LBLinha.SelectedIndex = iLSele + 1
                LBLinha.Refresh()
                LBLinha.SelectedIndex = iLSele
                sAchPala = "sim"
            Else
                LBLinha.SelectedIndex = 0
                MsgBox("Não encontrou palavra(s)  -->  " & TBPalavra.Text & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "Marque a posição do dado que está piscando.")
            End If
        Else
            LBLinha.SelectedIndex = 0
            MsgBox("Não encontrou palavra(s)  -->  " & TBPalavra.Text & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "Marque a posição do dado que está piscando.")
        End If

    End Sub

    ''' <summary>
    ''' Typed lowercase letters replace the selection in uppercase form, and Handled suppresses the
    ''' original key, so letters typed into TBPalavra appear in uppercase.
    ''' </summary>
    Private Sub TBPalavra_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TBPalavra.KeyPress
        If Char.IsLower(e.KeyChar) = True Then
            TBPalavra.SelectedText = Char.ToUpper(e.KeyChar)
            e.Handled = True
        End If
    End Sub

End Class
