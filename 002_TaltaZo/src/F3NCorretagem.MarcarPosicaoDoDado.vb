' Drives a step-by-step wizard in which the user marks, in a grid holding one parsed line of a
' note, the field that holds each wanted value. For each step the code records that field's column
' and its line offset from an anchor line, building a filtering scheme. btnGrava_Click validates
' the pick, stores column and offset for the current step, advances the step counter iPula and
' moves the LBLinha selection to the line where the next value is expected, either by scanning the
' listed lines for a matching total row or by calling LOCALIZAR_PALAVRA; btnVoltar_Click steps
' iPula back and repositions the list the same way. LbEsq.Text selects the scheme: with 1, steps 0
' and 1 record the note number and the trading date; with 2, steps run from 3 to 3 + iT and record
' values that DINHEIRO accepts. Both handlers share form-level state such as iPula, iLSele,
' iFixaFec, sProc, sWord and the anchor table tbNoFoPr, whose column 0 holds a line number and
' column 6 an optional replacement line.
Option Explicit On

Partial Public Class F3NCorretagem
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Handles the record button: it checks that exactly one field of grid row 0 is selected, works
    ''' out the pick's line offset from the anchor rows in tbNoFoPr, stores column and offset for
    ''' the current step iPula, then prepares the next step. Every rejection exits before the
    ''' closing lines that re-enable btnVoltar and clear the grid selection.
    ''' </summary>
    Private Sub btnGrava_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGrava.Click
        Dim iMxCol As Integer
        Dim iCol As Integer
        Dim iTCol As Integer
        Dim iCol2 As Integer
        Dim iLinD As Integer
        Dim iLine As Integer
        Dim iNoFoP As Integer
        Dim sPala As String
        Dim sVPermit As String
        Dim sVNNumer As String
        Dim iCNNumer As Integer
        Dim iRNNumer As Integer
        Dim sAResp As DialogResult
        Dim iDeltaLin As Integer
        Dim iNoFoP2 As Integer
        Dim iLinha As Integer
        Dim sDelta As String
        Dim iEmolArt As Integer
        Dim iFP As Integer
        Dim iLSeleTMP As Integer
        Dim sPL_Cbl_TMP As String
        Dim sPL_Cbl() As String
        Dim iPlit_Cbl As Integer
        Dim sPL_Bov_TMP As String
        Dim sPL_Bov() As String
        Dim iPlit_Bov As Integer
        Dim sPL_Corr_TMP As String
        Dim sPL_Corr() As String
        Dim iPlit_Corr As Integer
        Dim sPL_Outr_TMP As String
        Dim sPL_Outr() As String
        Dim iPlit_Outr As Integer

        ' The column count is taken from tbCloneQ, not dgvC; zero columns is treated as no line
        ' picked yet, which is why the message asks for a line click before a field click.
        iMxCol = tbCloneQ.Columns.Count
        If iMxCol = 0 Then
            MsgBox("Selecione a linha e o campo que contém o dado procurado." & vbCrLf & vbCrLf & "C L I Q U E   N A   L I N H A   D E P O I S   N O   C A M P O", vbOKOnly + vbInformation, "Procurando dados")
            Exit Sub
        End If
        iTCol = 0
        ' Counts the selected cells of row 0 and keeps the index of the last one in iCol; only a
        ' count of exactly one lets the method go on.
        For iCol2 = 0 To iMxCol - 1
            If dgvC.Rows(0).Cells(iCol2).Selected = True Then
                iCol = iCol2
                iTCol = iTCol + 1
            End If
        Next iCol2
        If iTCol = 0 Then
            MsgBox("Selecione o campo que contém o dado procurado." & vbCrLf & vbCrLf & "C L I Q U E   N O   C A M P O", vbOKOnly + vbExclamation, "Procurando dados")
            Exit Sub
        End If
        If iTCol > 1 Then
            MsgBox("Selecione SOMENTE um campo.", vbOKOnly)
            Exit Sub
        End If
        'here is the difference between empty nota and the one that has one common forward line of "POS":
        '-1           for the first one;
        '1            for the other;
        'END OF line for both, if cblc, bov,...  . etc.
        iLSele = LBLinha.SelectedIndex
        If iLSele < 0 Then
            'when it is Empty Nota, but some nota has one row of POS: positizons:  then goes back to before this one; then to zero.
            iLSele = 0
            LBLinha.SelectedIndex = iLSele
            Exit Sub
        End If
        ' iCnNoFoP is read by both scheme branches below as the number of anchor rows.
        iCnNoFoP = tbNoFoPr.Rows.Count
        ' LbEsq.Text is a string compared with a number, so the match on "1" relies on Visual
        ' Basic's implicit numeric conversion.
        If LbEsq.Text = 1 Then
            If iCnNoFoP > 0 Then
                ' Finds the anchor line nearest above the pick. Each pass sets iD_Flut from that
                ' row's column 0, and once a row's line is past iLSele the previous row is used
                ' and the loop is ended by pushing iNoFoP to its last value. Example: anchors 10,
                ' 50, 90 with iLSele 62 end with iLFlutua 50 and iD_Flut 12; if no anchor is past
                ' the pick, the last row's line is used.
                For iNoFoP = 0 To iCnNoFoP - 1
                    iLFlutua = tbNoFoPr.Rows(iNoFoP).Item(0)
                    iD_Flut = iLSele - iLFlutua
                    If iLFlutua > iLSele Then
                        If iNoFoP > 0 Then
                            iLFlutua = tbNoFoPr.Rows(iNoFoP - 1).Item(0)
                            iD_Flut = iLSele - iLFlutua
                            iNoFoP = iCnNoFoP - 1
                        End If
                    End If
                Next
            End If
            ' sProcura names the current step; each accepted case stores the column in an iC_
            ' field and the offset in an iD_ field, then moves on.
            Select Case sProcura
                Case "NUMERO DA NOTA" 'SELECIONOU O NUMERO DA NOTA
                    iC_Nota = iCol
                    iD_Nota = iD_Flut
                    sVNNumer = dgvC.Rows(0).Cells(iC_Nota).Value.ToString
                    ' A value that is not numeric as a whole is inspected character by character:
                    ' a mix of digits and other characters needs the user's confirmation, while a
                    ' value with no digit at all is rejected. An empty value leaves both flags at
                    ' "nao" and is accepted without a prompt.
                    If Not IsNumeric(sVNNumer) Then
                        iCNNumer = Len(sVNNumer)
                        Dim sTNNumer As String = "nao"
                        Dim sPNNumer As String = "nao"
                        If iCNNumer > 0 Then
                            For iRNNumer = 1 To iCNNumer
                                If IsNumeric(Mid(sVNNumer, iRNNumer, 1)) = True Then
                                    sTNNumer = "sim"
                                Else
                                    sPNNumer = "sim"
                                End If
                            Next iRNNumer
                        End If
                        If sPNNumer = "sim" Then
                            If sTNNumer = "sim" Then
                                sAResp = MessageBox.Show("O dado do Campo " & iC_Nota + 1 & " é:  " & sVNNumer & vbCrLf & vbCrLf & "Você quer selecioná-lo como o NÚMERO DA NOTA?  ", "Criando um esquema de filtragem de dados", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                                If sAResp = DialogResult.No Then Exit Sub
                            Else
                                MsgBox("O dado do Campo " & iC_Nota + 1 & " não é o NÚMERO DA NOTA! " & vbCrLf & vbCrLf & "Tente novamente.", vbOKOnly + vbCritical, "Criando um esquema de filtragem de dados")
                                Exit Sub
                            End If
                        End If
                    End If
                    ' Advances to step 1 and shows the next target in the labels and word box;
                    ' iLSele is reset to 0 so LOCALIZAR_PALAVRA starts from the first list line.
                    iPula = 1
                    sProcura = sProc(1)
                    LbProcur.Text = sProcura
                    TBPalavra.Text = sWord(1)
                    TBPalavra.Refresh()
                    iLSele = 0
                    Call LOCALIZAR_PALAVRA()
                Case "DATA DO PREGAO" 'SELECIONOU A DATA DO PREGAO
                    iC_Preg = iCol
                    iD_Preg = iD_Flut
                    sVPermit = dgvC.Rows(0).Cells(iC_Preg).Value.ToString
                    ' Only a value IsDate accepts is taken as the trading date; on a rejection
                    ' iPula stays on the same step so the user can pick again.
                    If Not IsDate(sVPermit) Then
                        MsgBox("O dado do Campo " & iC_Preg + 1 & " não é uma data! " & vbCrLf & vbCrLf & "Tente novamente.", vbOKOnly + vbCritical, "Criando um esquema de filtragem de dados")
                        Exit Sub
                    End If
                    ' Step 2 ends scheme 1: recording is disabled, saving enabled and the grid
                    ' hidden, leaving btnVoltar as the way to redo a step.
                    iPula = 2
                    btnVoltar.Enabled = True
                    btnGrava.Enabled = False
                    btnSave.Enabled = True
                    LbProcu1.Visible = False
                    LbProcur.Visible = False
                    dgvC.Visible = False
                    MsgBox("Completou esta etapa!" & vbCrLf & vbCrLf & "Clique em  " & Chr(34) & "Salvar Esquema" & Chr(34) & "," & vbCrLf & vbCrLf & "ou  " & Chr(34) & "Voltar" & Chr(34) & "  para alterá-lo.", vbOKOnly + vbInformation, "Criando um esquema de filtragem de dados")
            End Select
        End If
        ' Scheme 2 records values lying between the last operation and the end of the note
        ' currently shown. iLinha keeps the picked line for the message shown when the pick lies
        ' in another note.
        If LbEsq.Text = 2 Then
            iLinha = iLSele
            sDelta = ""
            ' Builds the line window of the note holding iLSele. Each anchor row gives a start
            ' line, taken from column 6 when filled, otherwise column 0 plus iDelta. The first
            ' start past iLSele sets the upper bound iLine to that row's column 0 minus 4, the
            ' previous row's start becomes the lower bound iDeltaLin, and iD_Fec is the pick's
            ' offset from it. Example: column 0 values 10 and 60, column 6 empty, iDelta 5 and
            ' iLSele 40 give iDeltaLin 15, iLine 56 and iD_Fec 25.
            If iCnNoFoP > 0 Then
                ' Upper bound kept when no anchor start lies past the pick, so the pick belongs to
                ' the last note; it sits three lines above iCntLido.
                iLine = iCntLido - 3
                For iNoFoP2 = 0 To iCnNoFoP - 1
                    sDelta = tbNoFoPr.Rows(iNoFoP2).Item(6).ToString
                    If sDelta = "" Then
                        iLinD = tbNoFoPr.Rows(iNoFoP2).Item(0)
                        iDeltaLin = iLinD + iDelta
                    Else
                        ' The column 6 text is assigned to an Integer through implicit conversion,
                        ' so a filled column 6 has to hold a whole number.
                        iDeltaLin = sDelta
                    End If
                    iD_Fec = iLSele - iDeltaLin
                    If iLSele < iDeltaLin Then
                        iLine = CInt(tbNoFoPr.Rows(iNoFoP2).Item(0)) - 4
                        If iNoFoP2 > 0 Then
                            sDelta = tbNoFoPr.Rows(iNoFoP2 - 1).Item(6).ToString
                            If sDelta = "" Then
                                iLinD = tbNoFoPr.Rows(iNoFoP2 - 1).Item(0)
                                iDeltaLin = iLinD + iDelta
                            Else
                                iDeltaLin = sDelta
                            End If
                            iD_Fec = iLSele - iDeltaLin
                            iNoFoP2 = iCnNoFoP - 1
                        End If
                    End If
                Next
            End If
            ' Decides whether the pick lies in another note by testing one reference line against
            ' the window from iDeltaLin to iLine. The reference is iIRRFCom when iIRRF2 is set;
            ' otherwise, while the current word is not "IRRF DAY-TRADE:", it is iIRRFCom, then
            ' iEmolume, then the line after column 6 of the first anchor row, each tried only when
            ' the one before is -1. A reference outside the window sets sFecha to "sim".
            Dim sFecha As String = "nao"
            If iIRRF2 > -1 Then
                If iIRRFCom < iDeltaLin Or iIRRFCom > iLine Then 'nota que nao comporta este outro IRRF2
                    sFecha = "sim"
                End If
            ElseIf sWord(iPula) <> "IRRF DAY-TRADE:" And iIRRFCom > -1 Then
                If iIRRFCom < iDeltaLin Or iIRRFCom > iLine Then 'para caso em que nao tem corretagem nenhuma
                    sFecha = "sim"
                End If
            ElseIf sWord(iPula) <> "IRRF DAY-TRADE:" And iEmolume > -1 Then
                If iEmolume < iDeltaLin Or iEmolume > iLine Then 'para caso em que nao tem corretagem nenhuma
                    sFecha = "sim"
                End If
            ElseIf sWord(iPula) <> "IRRF DAY-TRADE:" AndAlso IsNumeric(tbNoFoPr.Rows(0).Item(6).ToString) Then
                'caso em que nao existe emolumento: criar um artificial, para fechar comm return de parte inferior: usando primeira linha de pos:
                iEmolArt = CInt(tbNoFoPr.Rows(0).Item(6).ToString) + 1
                If iEmolArt < iDeltaLin Or iEmolArt > iLine Then
                    sFecha = "sim"
                End If
            End If

            ' On a pick outside the window the scheme restarts at step 3: the list goes back to
            ' iFixaFec and the first target word is searched from there. If the line after the
            ' found one holds "TOTAL", that line is selected instead. Nothing is stored, and the
            ' message reports the picked line iLinha.
            If sFecha = "sim" Then
                LBLinha.SelectedIndex = iFixaFec
                LBLinha.Refresh()
                iPula = 3
                sProcura = sProc(iPula)
                LbProcur.Text = sProcura
                TBPalavra.Text = sWord(iPula)
                TBPalavra.Refresh()
                iLSele = iFixaFec
                Call LOCALIZAR_PALAVRA()
                If sAchPala = "sim" Then
                    iFP = LBLinha.SelectedIndex
                    If InStr(LBLinha.Items.Item(iFP + 1), "TOTAL") > 0 Then
                        LBLinha.SelectedIndex = iFP + 1 'para caso em que nao tem corretagem nenhuma:
                    End If
                End If
                MsgBox("O dado procurado terá que ser selecionado na nota que está mostrada na tela." & vbCrLf & vbCrLf & "Você selecionou o dado em outra nota, na linha " & iLinha & ", por isso o esquema voltou e recomeçou." & vbCrLf & vbCrLf & vbCrLf & "Ou pode estar acontecendo que a nota esteja fora do padrão para filtragem, pois o programa espera que o dado esteja entre a última operação e o fim da da nota mostrada.")
                Exit Sub
            End If


            ' Stores the pick in the slot for the current step, iL = iPula - 3, then ends the loop
            ' by setting iL to iT. When iIRRFCom is -1 the slot shifts up by one, so for iPula 5
            ' the column and offset go to iCFec(3) and iDFec(3) instead of index 2.
            For iL = 0 To iT
                If iL + 3 = iPula Then
                    sVPermit = dgvC.Rows(0).Cells(iCol).Value.ToString
                    sPala = DINHEIRO(sVPermit)
                    ' A value for which DINHEIRO answers "NAO" is refused, and iPula stays on the
                    ' same step.
                    If sPala = "NAO" Then
                        MsgBox("O campo selecionado NÃO É DINHEIRO." & vbCrLf & vbCrLf & "Verifique no arquivo PDF se o dado procurado de fato existe.", vbOKOnly + vbCritical, "Criando um esquema de filtragem de dados")
                        Exit Sub
                    End If
                    If iIRRFCom = -1 Then 'caso em que nao tem corretagem nenhuma
                        iDFec(iL + 1) = iD_Fec
                        iCFec(iL + 1) = iCol
                    Else
                        iDFec(iL) = iD_Fec
                        iCFec(iL) = iCol
                    End If
                    iL = iT
                End If
            Next iL
            ' Step numbers run from 3 to 3 + iT; passing the last one completes scheme 2 with the
            ' same button and grid changes as the end of scheme 1.
            iPula = iPula + 1
            If iPula > 3 + iT Then
                btnVoltar.Enabled = True
                btnGrava.Enabled = False
                btnSave.Enabled = True
                LbProcu1.Visible = False
                LbProcur.Visible = False
                dgvC.Visible = False
                MsgBox("Clique em  " & Chr(34) & "Salvar Esquema" & Chr(34) & "," & vbCrLf & vbCrLf & "ou  " & Chr(34) & "Voltar" & Chr(34) & "  para alterá-lo.", vbOKOnly + vbInformation, "Criando um esquema de filtragem de dados")
            Else
                sProcura = sProc(iPula)
                LbProcur.Text = sProcura
                TBPalavra.Text = sWord(iPula)
                TBPalavra.Refresh()
                ' Before the next pick the list is moved to the line where the next label is
                ' expected. For four labels, the lines from iFixaFec to the end are scanned for a
                ' row whose last space-separated token meets a per-label rule and whose token
                ' before it passes DINHEIRO. Other words go straight to LOCALIZAR_PALAVRA.
                iLSeleTMP = LBLinha.Items.Count
                Select Case sWord(iPula)
                    Case "REGISTRO"
                        sPL_Cbl_TMP = "nao"
                        If iLSeleTMP > iFixaFec Then
                            Dim iLCbl_TMP As Integer
                            Dim strNota_TMP As String
                            ' Takes the first "TOTAL CBLC" line whose last token is "D" or "C";
                            ' setting the loop variable to its last value ends the scan. Example:
                            ' "TOTAL CBLC 100 D" splits into four tokens, index 3 is "D" and index
                            ' 2 goes to DINHEIRO. Splitting on single spaces means a trailing
                            ' space leaves an empty last token, so such a line does not match.
                            For iLCbl_TMP = iFixaFec To iLSeleTMP - 1
                                strNota_TMP = LBLinha.Items.Item(iLCbl_TMP)
                                If InStr(strNota_TMP, "TOTAL CBLC") > 0 Then
                                    sPL_Cbl = strNota_TMP.Split(New Char() {" "c})
                                    iPlit_Cbl = sPL_Cbl.Count
                                    If (sPL_Cbl(iPlit_Cbl - 1) = "D" Or sPL_Cbl(iPlit_Cbl - 1) = "C") And DINHEIRO(sPL_Cbl(iPlit_Cbl - 2)) = "SIM" Then
                                        LBLinha.SelectedIndex = iLCbl_TMP
                                        sPL_Cbl_TMP = "sim"
                                        iLCbl_TMP = iLSeleTMP - 1
                                    End If
                                    sPL_Cbl = Nothing
                                End If
                            Next iLCbl_TMP
                        End If
                        ' Without a matching total line the word is searched from iFixaFec, and a
                        ' found line directly followed by a "TOTAL" line gives way to that line.
                        If sPL_Cbl_TMP = "nao" Then
                            iLSele = iFixaFec
                            Call LOCALIZAR_PALAVRA()
                            If sAchPala = "sim" Then
                                iFP = LBLinha.SelectedIndex
                                If InStr(LBLinha.Items.Item(iFP + 1), "TOTAL") > 0 Then
                                    LBLinha.SelectedIndex = iFP + 1 'para caso em que nao tem corretagem nenhuma:
                                End If
                            End If
                        End If
                    Case "EMOLUMENTOS"
                        sPL_Bov_TMP = "nao"
                        If iLSeleTMP > iFixaFec Then
                            Dim iLBov_TMP As Integer
                            Dim strNota_TMP As String
                            ' Same scan for "TOTAL BOVESPA" lines, but only a final "D" is
                            ' accepted.
                            For iLBov_TMP = iFixaFec To iLSeleTMP - 1
                                strNota_TMP = LBLinha.Items.Item(iLBov_TMP)
                                If InStr(strNota_TMP, "TOTAL BOVESPA") > 0 Then
                                    sPL_Bov = strNota_TMP.Split(New Char() {" "c})
                                    iPlit_Bov = sPL_Bov.Count
                                    If sPL_Bov(iPlit_Bov - 1) = "D" And DINHEIRO(sPL_Bov(iPlit_Bov - 2)) = "SIM" Then
                                        LBLinha.SelectedIndex = iLBov_TMP
                                        sPL_Bov_TMP = "sim"
                                        iLBov_TMP = iLSeleTMP - 1
                                    End If
                                    sPL_Bov = Nothing
                                End If
                            Next iLBov_TMP
                        End If
                        If sPL_Bov_TMP = "nao" Then
                            iLSele = iFixaFec
                            Call LOCALIZAR_PALAVRA()
                            If sAchPala = "sim" Then
                                iFP = LBLinha.SelectedIndex
                                If InStr(LBLinha.Items.Item(iFP + 1), "TOTAL") > 0 Then
                                    LBLinha.SelectedIndex = iFP + 1 'para caso em que nao tem corretagem nenhuma:
                                End If
                            End If
                        End If
                    Case "CORRETAGEM"
                        sPL_Corr_TMP = "nao"
                        If iLSeleTMP > iFixaFec Then
                            Dim iLCorr_TMP As Integer
                            Dim strNota_TMP As String
                            ' Matches lines naming CORRETAGEM or CLEARING, excluding any that also
                            ' contain DESPESAS, and needs a final "D". Its fallback search keeps
                            ' the found line without the TOTAL adjustment.
                            For iLCorr_TMP = iFixaFec To iLSeleTMP - 1
                                strNota_TMP = LBLinha.Items.Item(iLCorr_TMP)
                                If (InStr(strNota_TMP, "CORRETAGEM") > 0 Or InStr(strNota_TMP, "CLEARING") > 0) And InStr(strNota_TMP, "DESPESAS") = 0 Then
                                    sPL_Corr = strNota_TMP.Split(New Char() {" "c})
                                    iPlit_Corr = sPL_Corr.Count
                                    If sPL_Corr(iPlit_Corr - 1) = "D" AndAlso DINHEIRO(sPL_Corr(iPlit_Corr - 2)) = "SIM" Then
                                        LBLinha.SelectedIndex = iLCorr_TMP
                                        sPL_Corr_TMP = "sim"
                                        iLCorr_TMP = iLSeleTMP - 1
                                    End If
                                    sPL_Corr = Nothing
                                End If
                            Next iLCorr_TMP
                        End If
                        If sPL_Corr_TMP = "nao" Then
                            iLSele = iFixaFec
                            Call LOCALIZAR_PALAVRA()
                        End If
                    Case "OUTR"
                        sPL_Outr_TMP = "nao"
                        If iLSeleTMP > iFixaFec Then
                            Dim iLOutr_TMP As Integer
                            Dim strNota_TMP As String
                            ' OUTR and TRIBUTOS lines need no final mark: the first line with at
                            ' least two tokens whose next-to-last token passes DINHEIRO is taken.
                            For iLOutr_TMP = iFixaFec To iLSeleTMP - 1
                                strNota_TMP = LBLinha.Items.Item(iLOutr_TMP)
                                If InStr(strNota_TMP, "OUTR") > 0 Or InStr(strNota_TMP, "TRIBUTOS") > 0 Then
                                    sPL_Outr = strNota_TMP.Split(New Char() {" "c})
                                    iPlit_Outr = sPL_Outr.Count
                                    If iPlit_Outr > 1 AndAlso DINHEIRO(sPL_Outr(iPlit_Outr - 2)) = "SIM" Then
                                        LBLinha.SelectedIndex = iLOutr_TMP
                                        sPL_Outr_TMP = "sim"
                                        iLOutr_TMP = iLSeleTMP - 1
                                    End If
                                    sPL_Outr = Nothing
                                End If
                            Next iLOutr_TMP
                        End If
                        If sPL_Outr_TMP = "nao" Then
                            iLSele = iFixaFec
                            Call LOCALIZAR_PALAVRA()
                        End If

                    ' This label is searched from iIRRFDay instead of iFixaFec.
                    Case "IRRF DAY-TRADE:"
                        iLSele = iIRRFDay
                        Call LOCALIZAR_PALAVRA()
                    Case Else
                        iLSele = iFixaFec
                        Call LOCALIZAR_PALAVRA()
                End Select
            End If
        End If
        ' Reached only when no check above exited, so after a rejected pick the grid selection is
        ' left in place.
        btnVoltar.Enabled = True
        dgvC.Rows(0).Selected = False
    End Sub

    ''' <summary>
    ''' Handles the back button: it steps iPula down one, shows the grid and labels again,
    ''' re-enables recording and repositions the list for the step now current. Stored columns and
    ''' offsets are not cleared; recording that step again overwrites its slot.
    ''' </summary>
    Private Sub btnVoltar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVoltar.Click
        iPula = iPula - 1
        dgvC.Visible = True
        dgvC.Rows(0).Selected = False
        LbProcu1.Visible = True
        LbProcur.Visible = True
        btnGrava.Enabled = True
        btnSave.Enabled = False
        If LbEsq.Text = 1 Then
            'AQUI DISTINGUIR QUAL CONSULTA: 1A OU 2A, OU FIM: DEPENDE DO {iPula}
            If iPula <= 0 Then
                btnVoltar.Enabled = False
                iPula = 0
            End If
            sProcura = sProc(iPula)
            LbProcur.Text = sProcura
            TBPalavra.Text = sWord(iPula)
            TBPalavra.Refresh()
            iLSele = 0
            Call LOCALIZAR_PALAVRA()
        End If
        If LbEsq.Text = 2 Then
            'AQUI DISTINGUIR QUAL CONSULTA: 1A OU 2A, OU FIM: DEPENDE DO {iPula}
            If iPula <= 3 Then
                btnVoltar.Enabled = False
                iPula = 3
            End If
            sProcura = sProc(iPula)
            LbProcur.Text = sProcura
            TBPalavra.Text = sWord(iPula)
            TBPalavra.Refresh()
            Dim iLSeleTMP As Integer = LBLinha.Items.Count
            Dim iFP As Integer
            Dim sPL_Cbl_TMP As String
            Dim sPL_Cbl() As String
            Dim iPlit_Cbl As Integer
            Dim sPL_Bov_TMP As String
            Dim sPL_Bov() As String
            Dim iPlit_Bov As Integer
            Dim sPL_Corr_TMP As String
            Dim sPL_Corr() As String
            Dim iPlit_Corr As Integer
            Dim sPL_Outr_TMP As String
            Dim sPL_Outr() As String
            Dim iPlit_Outr As Integer
            ' Repeats the positioning rules of btnGrava_Click for the current word; a change to
            ' one copy has to be made in both handlers, or forward and back moves will land on
            ' different lines.
            Select Case sWord(iPula)
                Case "REGISTRO"
                    sPL_Cbl_TMP = "nao"
                    If iLSeleTMP > iFixaFec Then
                        Dim iLCbl_TMP As Integer
                        Dim strNota_TMP As String
                        For iLCbl_TMP = iFixaFec To iLSeleTMP - 1
                            strNota_TMP = LBLinha.Items.Item(iLCbl_TMP)
                            If InStr(strNota_TMP, "TOTAL CBLC") > 0 Then
                                sPL_Cbl = strNota_TMP.Split(New Char() {" "c})
                                iPlit_Cbl = sPL_Cbl.Count
                                If (sPL_Cbl(iPlit_Cbl - 1) = "D" Or sPL_Cbl(iPlit_Cbl - 1) = "C") And DINHEIRO(sPL_Cbl(iPlit_Cbl - 2)) = "SIM" Then
                                    LBLinha.SelectedIndex = iLCbl_TMP
                                    sPL_Cbl_TMP = "sim"
                                    iLCbl_TMP = iLSeleTMP - 1
                                End If
                                sPL_Cbl = Nothing
                            End If
                        Next iLCbl_TMP
                    End If
                    If sPL_Cbl_TMP = "nao" Then
                        iLSele = iFixaFec
                        Call LOCALIZAR_PALAVRA()
                        If sAchPala = "sim" Then
                            iFP = LBLinha.SelectedIndex
                            If InStr(LBLinha.Items.Item(iFP + 1), "TOTAL") > 0 Then
                                LBLinha.SelectedIndex = iFP + 1 'para caso em que nao tem corretagem nenhuma:
                            End If
                        End If
                    End If
                Case "EMOLUMENTOS"
                    sPL_Bov_TMP = "nao"
                    If iLSeleTMP > iFixaFec Then
                        Dim iLBov_TMP As Integer
                        Dim strNota_TMP As String
                        For iLBov_TMP = iFixaFec To iLSeleTMP - 1
                            strNota_TMP = LBLinha.Items.Item(iLBov_TMP)
                            If InStr(strNota_TMP, "TOTAL BOVESPA") > 0 Then
                                sPL_Bov = strNota_TMP.Split(New Char() {" "c})
                                iPlit_Bov = sPL_Bov.Count
                                If sPL_Bov(iPlit_Bov - 1) = "D" And DINHEIRO(sPL_Bov(iPlit_Bov - 2)) = "SIM" Then
                                    LBLinha.SelectedIndex = iLBov_TMP
                                    sPL_Bov_TMP = "sim"
                                    iLBov_TMP = iLSeleTMP - 1
                                End If
                                sPL_Bov = Nothing
                            End If
                        Next iLBov_TMP
                    End If
                    If sPL_Bov_TMP = "nao" Then
                        iLSele = iFixaFec
                        Call LOCALIZAR_PALAVRA()
                        If sAchPala = "sim" Then
                            iFP = LBLinha.SelectedIndex
                            If InStr(LBLinha.Items.Item(iFP + 1), "TOTAL") > 0 Then
                                LBLinha.SelectedIndex = iFP + 1 'para caso em que nao tem corretagem nenhuma:
                            End If
                        End If
                    End If
                Case "CORRETAGEM"
                    sPL_Corr_TMP = "nao"
                    If iLSeleTMP > iFixaFec Then
                        Dim iLCorr_TMP As Integer
                        Dim strNota_TMP As String
                        For iLCorr_TMP = iFixaFec To iLSeleTMP - 1
                            strNota_TMP = LBLinha.Items.Item(iLCorr_TMP)
                            If (InStr(strNota_TMP, "CORRETAGEM") > 0 Or InStr(strNota_TMP, "CLEARING") > 0) And InStr(strNota_TMP, "DESPESAS") = 0 Then
                                sPL_Corr = strNota_TMP.Split(New Char() {" "c})
                                iPlit_Corr = sPL_Corr.Count
                                If sPL_Corr(iPlit_Corr - 1) = "D" AndAlso DINHEIRO(sPL_Corr(iPlit_Corr - 2)) = "SIM" Then
                                    LBLinha.SelectedIndex = iLCorr_TMP
                                    sPL_Corr_TMP = "sim"
                                    iLCorr_TMP = iLSeleTMP - 1
                                End If
                                sPL_Corr = Nothing
                            End If
                        Next iLCorr_TMP
                    End If
                    If sPL_Corr_TMP = "nao" Then
                        iLSele = iFixaFec
                        Call LOCALIZAR_PALAVRA()
                    End If
                Case "OUTR"
                    sPL_Outr_TMP = "nao"
                    If iLSeleTMP > iFixaFec Then
                        Dim iLOutr_TMP As Integer
                        Dim strNota_TMP As String
                        For iLOutr_TMP = iFixaFec To iLSeleTMP - 1
                            strNota_TMP = LBLinha.Items.Item(iLOutr_TMP)
                            If InStr(strNota_TMP, "OUTR") > 0 Or InStr(strNota_TMP, "TRIBUTOS") > 0 Then
                                sPL_Outr = strNota_TMP.Split(New Char() {" "c})
                                iPlit_Outr = sPL_Outr.Count
                                If iPlit_Outr > 1 AndAlso DINHEIRO(sPL_Outr(iPlit_Outr - 2)) = "SIM" Then
                                    LBLinha.SelectedIndex = iLOutr_TMP
                                    sPL_Outr_TMP = "sim"
                                    iLOutr_TMP = iLSeleTMP - 1
                                End If
                                sPL_Outr = Nothing
                            End If
                        Next iLOutr_TMP
                    End If
                    If sPL_Outr_TMP = "nao" Then
                        iLSele = iFixaFec
                        Call LOCALIZAR_PALAVRA()
                    End If

                Case "IRRF DAY-TRADE:"
                    iLSele = iIRRFDay
                    Call LOCALIZAR_PALAVRA()
                Case Else
                    iLSele = iFixaFec
                    Call LOCALIZAR_PALAVRA()
            End Select

        End If
    End Sub


End Class
