' Checks a brokerage note for day trades and lets the user search and inspect its text lines. The
' day-trade button totals the rows of tbDGriFu per asset into tbDayTra and shows a message for
' each asset whose column-3 value is positive. Choosing a line in LBLinha splits it on spaces into
' a one-row grid. The find button and LOCALIZAR_PALAVRA move the selection to a line that contains
' the TBPalavra text. The current line is shared through iLSele: the selection handler sets it,
' and both searches start from it, re-entering that handler whenever they set SelectedIndex.
Partial Public Class F3NCorretagem_2
    Inherits System.Windows.Forms.Form

    Private Sub btnLP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLP.Click
        If TBoxNN.Text = "" Then
            MsgBox("Nenhuma nota foi acessada.     ") : Exit Sub
        End If
        ' A difference between sVrContr and TBControle is treated as unsaved edits, so the check
        ' stops rather than run on the current data.
        If sVrContr <> TBControle.Text Then
            MsgBox("As alterações feitas nesta nota ainda não estão salvas.   " & vbCrLf & vbCrLf & "             Ao terminar clique  " & Chr(34) & "Alterar" & Chr(34) & " para salvar nota.") : Exit Sub
        End If
        ' sDT stays "nao" unless some asset is reported, and the loop is skipped when the grid has
        ' fewer than two rows. In both cases the "no day-trade" message shows.
        Dim sDT As String = "nao" : iCntDGFu = tbDGriFu.Rows.Count
        If iCntDGFu > 1 Then
            ' tbDayTra is rebuilt on each click. Rows.Add fills its columns in this order: asset,
            ' bought, sold, matched value, day-trade bought, day-trade sold, adjustment flag.
            tbDayTra.Clear()
            Dim iQVen As Integer, iQCom As Integer, iIxDeVe As Integer, iQComDT As Integer
            Dim iQVenDT As Integer, iAD As Integer : Dim sDTSN As String = "nao", iAt As Integer
            For i = 0 To iCntDGFu - 1
                Dim sAtivoDF As String = "" : iQVen = 0 : iIxDeVe = 0 : iQCom = 0 : iQComDT = 0
                iQVenDT = 0 : iAD = 0 : sAtivoDF = tbDGriFu.Rows(i)(1).ToString : sDTSN = "nao"
                ' A linear lookup of the asset among the rows already totalled; iAt is the row to
                ' update when it is found.
                Dim iQtItemTD As Integer = tbDayTra.Rows.Count : iAt = 0
                If iQtItemTD > 0 Then
                    For j = 0 To iQtItemTD - 1
                        If sAtivoDF = tbDayTra.Rows(j)(0).ToString Then
                            sDTSN = "sim"
                            iAt = j
                            Exit For
                        End If
                    Next
                End If
                If sDTSN = "sim" Then
                    ' Adjustment and liquidation rows for an asset already in the table are
                    ' ignored. A "D" in column 5 also adds the quantity to that side's day-trade
                    ' subtotal.
                    If tbDGriFu.Rows(i)(5).ToString <> "A" And tbDGriFu.Rows(i)(5).ToString <> "L" Then
                        'A=AJUSTE ; L=LIQUIDAÇÃO
                        If tbDGriFu.Rows(i)(0).ToString = "C" Then
                            iQCom = CInt(tbDayTra.Rows(iAt)(1)) + CInt(tbDGriFu.Rows(i)(3))
                            tbDayTra.Rows(iAt)(1) = iQCom : iQVen = CInt(tbDayTra.Rows(iAt)(2))
                            If tbDGriFu.Rows(i)(5).ToString = "D" Then
                                iQComDT = CInt(tbDayTra.Rows(iAt)(4)) + CInt(tbDGriFu.Rows(i)(3))
                                tbDayTra.Rows(iAt)(4) = iQComDT
                            End If
                        Else
                            iQVen = CInt(tbDayTra.Rows(iAt)(2)) + CInt(tbDGriFu.Rows(i)(3))
                            tbDayTra.Rows(iAt)(2) = iQVen : iQCom = CInt(tbDayTra.Rows(iAt)(1))
                            If tbDGriFu.Rows(i)(5).ToString = "D" Then
                                iQVenDT = CInt(tbDayTra.Rows(iAt)(5)) + CInt(tbDGriFu.Rows(i)(3))
                                tbDayTra.Rows(iAt)(5) = iQVenDT
                            End If
                        End If
                        ' The value is set only when both totals are nonzero and is written as 0
                        ' otherwise. For opposite signs it equals the smaller magnitude: 100 and
                        ' -60 sum to 40 and give 60; 50 and -100 sum to -50 and give 50; 100 and
                        ' -100 give 100.
                        If iQCom <> 0 And iQVen <> 0 Then
                            If iQCom + iQVen = 0 Then : iIxDeVe = iQCom
                            ElseIf iQCom + iQVen > 0 Then : iIxDeVe = -1 * iQVen
                            Else : iIxDeVe = iQCom
                            End If
                        End If
                        tbDayTra.Rows(iAt)(3) = iIxDeVe
                    End If
                Else 'sDTSN=nao
                    ' The first row of an asset creates its entry with that row's quantity alone.
                    ' An "A" row only sets the flag, and an "L" row adds zero totals. The matched
                    ' value starts at 0 because it needs both sides.
                    If tbDGriFu.Rows(i)(5).ToString = "A" Then
                        iAD = 1
                    ElseIf tbDGriFu.Rows(i)(5).ToString = "L" Then
                    Else
                        If tbDGriFu.Rows(i)(0).ToString = "C" Then
                            iQCom = CInt(tbDGriFu.Rows(i)(3))
                            If tbDGriFu.Rows(i)(5).ToString = "D" Then
                                iQComDT = CInt(tbDGriFu.Rows(i)(3))
                            End If
                        Else
                            iQVen = CInt(tbDGriFu.Rows(i)(3))
                            If tbDGriFu.Rows(i)(5).ToString = "D" Then
                                iQVenDT = CInt(tbDGriFu.Rows(i)(3))
                            End If
                        End If
                    End If
                    tbDayTra.Rows.Add(sAtivoDF, iQCom, iQVen, iIxDeVe, iQComDT, iQVenDT, iAD)
                End If
            Next
            Dim iQtItemTD1 As Integer = tbDayTra.Rows.Count
            If iQtItemTD1 > 0 Then
                For k = 0 To iQtItemTD1 - 1
                    ' Each asset with a positive value gets its own message box with the four
                    ' totals.
                    If tbDayTra.Rows(k)(3) > 0 Then
                        sDT = "sim"
                        MsgBox("QUANTIDADES  DO  DAY-TRADE         " & vbCrLf & vbCrLf & "     Item/Ativo:   " & tbDayTra.Rows(k)(0).ToString & vbCrLf & vbCrLf & "Total Comprado:   " & Format((CDbl(tbDayTra.Rows(k)(1))), "###,###,##0") & vbCrLf & "Total Vendido:      " & Format((CDbl(tbDayTra.Rows(k)(2))), "###,###,##0") & vbCrLf & vbCrLf & "Day-Trade Comprado:   " & Format((CDbl(tbDayTra.Rows(k)(4))), "###,###,##0") & vbCrLf & "Day-Trade Vendido:     " & Format((CDbl(tbDayTra.Rows(k)(5))), "###,###,##0"))
                    End If
                Next
            End If
        End If
        If sDT = "nao" Then
            MsgBox("Não existe Day-Trade nesta nota.      ")
        End If
    End Sub
    Private Sub LBLinha_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LBLinha.SelectedIndexChanged
        ' Also returns when the selection is cleared, because Nothing compares equal to an empty
        ' string in Visual Basic.
        If LBLinha.SelectedItem = "" Then : Exit Sub : End If

        iLSele = LBLinha.SelectedIndex

        ' While sEmCurso is "sim" and iPula is between 2 and 10, the line stored in column 7 of
        ' tbNoFoPr's first row is locked. The selection is put back, which re-enters this handler,
        ' and the step is reset to sProc(2).
        If sEmCurso = "sim" AndAlso iLSele <> CInt(tbNoFoPr.Rows(0)(7)) Then
            If iPula > 1 And iPula < 11 Then 'Deu SPLIT numa nota e na seqüência alterou linha selecionada.
                LBLinha.SelectedIndex = tbNoFoPr.Rows(0)(7)
                iPula = 2 : sProcura = sProc(2) : LbProcur.Text = sProcura : LbProcur.Refresh()
                MsgBox("Por favor, não mude de linha selecionada." & vbCrLf & vbCrLf & "Para criar o esquema é necessário permanecer na linha que foi selecionada, até o final, por isso o programa retornou a esta linha.", vbExclamation, "Mudou a linha")
            End If
        End If

        Dim S1 As String = CStr(LBLinha.SelectedItem)
        ' Splitting on single spaces keeps an empty entry for each repeated space, so those become
        ' empty cells. The first two words are skipped.
        Dim arrayDelims() As String = S1.Split(New Char() {CChar(" ")})

        Dim iqpalavras As Integer = arrayDelims.Count

        If iqpalavras > 0 Then
            dgvC.DataSource = Nothing : tbCloneQ.Clear() : tbCloneQ.Columns.Clear()
            ' One string column is added per word after the second, named Campo 1, Campo 2 and so
            ' on. A line with fewer than three words gives no columns and an empty row.
            For i = 2 To iqpalavras - 1
                tbCloneQ.Columns.Add("Campo " & i - 1, GetType(String))
            Next
            Dim iQCa As Integer = tbCloneQ.Columns.Count
            ' 14 columns at width 70 need 980, more than the 960 width, so the taller size leaves
            ' room for a horizontal scroll bar.
            If iQCa <= 13 Then : dgvC.Size = New Size(960, 44) : Else : dgvC.Size = New Size(960, 61) : End If
            Dim arrayi(iQCa - 1) As Object
            For i = 0 To iQCa - 1
                arrayi(i) = arrayDelims(i + 2)
            Next
            tbCloneQ.Rows.Add(arrayi)
            dgvC.DataSource = tbCloneQ
            For i = 0 To iQCa - 1
                dgvC.Columns(i).Width = 70
            Next
            ' Setting the current cell and then deselecting the row leaves no row highlighted.
            If iQCa > 0 Then : dgvC.CurrentCell = dgvC.Rows(0).Cells(0) : dgvC.Rows(0).Selected = False : End If 'Para preto
        End If
        Erase arrayDelims
    End Sub
    Private Sub btnLocal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLocal.Click
        ' A search needs at least two lines and a typed word, and it starts just after the current
        ' line iLSele.
        Dim iQt As Integer = LBLinha.Items.Count
        If iQt > 1 Then
            If TBPalavra.Text = "" Then
                MsgBox("Digite a palavra que você quer localizar.") : Exit Sub
            End If

            Dim sAchou As String = "nao"
            For i = iLSele + 1 To iQt - 1
                ' When the loop reaches the last line, iLSele drops to 0 so that a miss restarts
                ' the next search near the top. A match on that line overwrites it.
                If i = iQt - 1 Then : iLSele = 0 : End If
                Dim sL As String = CStr(LBLinha.Items(i))
                Dim iPr As Integer = InStr(sL, TBPalavra.Text)
                If iPr > 0 Then
                    sAchou = "sim"
                    iLSele = i
                    ' Setting the loop variable to the last index ends the For loop after this
                    ' pass, so the first match is kept.
                    i = iQt - 1
                End If
            Next
            If sAchou = "sim" Then
                ' Selecting the following line and then the match scrolls the next line into view.
                ' Each assignment runs SelectedIndexChanged, so iLSele ends on the match.
                If iQt > iLSele + 1 Then
                    Dim iAchado As Integer = iLSele
                    LBLinha.SelectedIndex = iAchado + 1
                    LBLinha.Refresh()
                    LBLinha.SelectedIndex = iAchado
                Else
                    LBLinha.SelectedIndex = iLSele
                End If
            Else
                ' ClearSelected fires the selection handler, which returns at once because nothing
                ' is selected.
                If iLSele = iQt - 1 Then : iLSele = 0 : End If
                LBLinha.ClearSelected() : MsgBox("Voltou para o início")
            End If
        End If
    End Sub
    Private Sub LOCALIZAR_PALAVRA()
        Dim iQt As Integer = LBLinha.Items.Count
        If iQt <= 0 Then : GoTo FIM : End If

        Dim sAchou As String = "nao"
        If iLSele < 0 Then : iLSele = 0 : End If
        For i = iLSele To iQt - 1
            Dim sL As String = CStr(LBLinha.Items(i))
            Dim iPr As Integer = InStr(sL, TBPalavra.Text)
            If iPr > 0 Then
                sAchou = "sim"
                iLSele = i
                i = iQt - 1
            End If
        Next
        If sAchou = "sim" Then
            If iQt > iLSele + 1 Then
                Dim iAchado As Integer = iLSele
                LBLinha.SelectedIndex = iAchado + 1
                LBLinha.Refresh()
                LBLinha.SelectedIndex = iAchado
            Else
                LBLinha.SelectedIndex = iLSele
            End If
        Else
            LBLinha.SelectedIndex = 0
            MsgBox("Não encontrou palavra(s)  -->  " + TBPalavra.Text + vbCrLf + vbCrLf + "Marque a posição do dado que está piscando.")
        End If
FIM:
    End Sub
    Private Sub TBPalavra_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TBPalavra.KeyPress
        ' Each typed lowercase letter is inserted at the caret in its uppercase form, and the
        ' original key is suppressed. Pasted text is not converted.
        If Char.IsLower(e.KeyChar) Then
            TBPalavra.SelectedText = Char.ToUpper(e.KeyChar)
            e.Handled = True
        End If
    End Sub
End Class
