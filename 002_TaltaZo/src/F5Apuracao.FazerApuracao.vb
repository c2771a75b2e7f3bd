' Runs the year's assessment of results on this form and fills the portfolio, monthly result,
' tax-due, withheld-tax and real-estate-fund tables that the form and its XML file use. It first
' asks the user to confirm a period shorter than a year and refuses to run while any note number
' starts with "P". It then seeds the initial and final positions and calls APURAR_RESULTADOS when
' there are operations. Next it walks the twelve months in order, carrying losses and unused
' withheld tax into the next month's row. Because month 11 carries into row 12, that totals row
' ends up holding December's carry-forwards, which the closing summary reads back; the progress
' bar on F6Processando advances through the same stages.
Imports System.Data.OleDb
Imports BCcomplement.Datas_e_datas

Partial Public Class F5Apuracao
    Inherits Form

#Region " FAZER_APURACAO_DE_RESULTADOS "

    ''' <summary>
    ''' Shares many form-level fields with the other parts of F5Apuracao. The flags sAbort, sBranco,
    ''' iSelect and sEImpost are read here after other routines run, and the finishing steps at the
    ''' end lock the form so that the assessment runs at most once until it is released.
    ''' </summary>
    Public Sub FAZER_APURACAO_DE_RESULTADOS()

        ' The prompt appears only when both sDtLimit and tbCentss row 5 differ from 31/12 of the
        ' exercise year. The default button is Yes, and answering No leaves every table untouched.
        If sDtLimit <> "31/12/" & AnoExerc And tbCentss.Rows(5)(0).ToString <> "31/12/" & AnoExerc Then

            Dim smsgB As String
            Dim answer As DialogResult

            smsgB = "A ""Data Limite"" que está selecionada na tela ""Apuração"" é  " & CBDtLimi.Text & _
            "." & vbCrLf & vbCrLf & "          Será executado um período " & _
                    "MENOR do que um ano:" & vbCrLf & "                        " & _
                    "de  01/01/" & AnoExerc & "  até  " & CBDtLimi.Text & vbCrLf & vbCrLf & "Você quer continuar?"

            answer = MessageBox.Show(smsgB, "Período da Apuração de Resultados MENOR", MessageBoxButtons.YesNo, _
                                     MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)

            If answer = DialogResult.No Then
                Exit Sub
            End If

        End If

        ' Closes the simulation form before any table is rebuilt.
        F5Simular.Close()

        ' Stops the timer and resets the update button's colour before the tables are
        ' recalculated.
        Timer1.Enabled = False
        btnATUALIZAR_PLANILHAS.ForeColor = Color.Black

        Dim i, e As Integer
        Dim sNNota, sNNot2 As String
        Dim iCntNot As Integer
        Dim jTot As Double
        Dim sTempo, sCompl, sVNeto As String

        ' A value of "000" in tbCentss row 3 means no notes were entered, so the provisional-note
        ' check is skipped.
        If tbCentss.Rows(3)(0).ToString <> "000" Then          ' há no mínimo 1 nota digitada
            sNNota = ""
            sNNot2 = ""
' On the first pass both note numbers are empty and the scans below run. When a scan finds a
' number starting with "P", it opens the matching correction form on that note and jumps back
' here. The number is then non-empty, so this form closes and the assessment stops.
NãoConsist:
            If sNNota <> "" Or sNNot2 <> "" Then

                Close()
                MsgBox("Não foi possível ""Fazer a Apuração de Resultados"", porque existe pelo menos uma NOTA PROVISÓRIA." & _
                       vbCrLf & vbCrLf & "Faltam alguns dados de fechamento da nota, ou há dados incorretos, por isso você terá que " & _
                       "verificar a nota em PDF, e fazer os consertos necessários." & vbCrLf & vbCrLf & _
                       "Para ter mais informações, clique em ""Alterar"" nota.", MsgBoxStyle.Information, "Esta é NOTA PROVISÓRIA")
                Exit Sub
            End If

            ' Stock notes are scanned before futures notes. sQlqCois is set only for the first
            ' correction form, so that form knows which routine called it.
            iCntNt2 = tbNotas2.Rows.Count
            If iCntNt2 > 0 Then
                For i = 0 To iCntNt2 - 1
                    sNNot2 = tbNotas2.Rows(i)(0).ToString
                    If Strings.Left(sNNot2, 1) = "P" Then
                        sQlqCois = "fazer_apuracao"
                        F3NCorretagem.Show()
                        F3NCorretagem.CBoxNNot.Text = sNNot2
                        GoTo NãoConsist
                    End If
                Next
            End If

            ' Futures notes are checked the same way but open F3NCorretagem_2.
            iCntNtFu = tbNotaFu.Rows.Count
            If iCntNtFu > 0 Then
                For e = 0 To iCntNtFu - 1
                    sNNota = tbNotaFu.Rows(e)(0).ToString
                    If Strings.Left(sNNota, 1) = "P" Then
                        F3NCorretagem_2.Show()
                        F3NCorretagem_2.CBoxNNot.Text = sNNota
                        GoTo NãoConsist
                    End If
                Next
            End If

        End If                                 ' há pelo menos 1 nota

        ' Resets the flags before APURAR_RESULTADOS runs, so the checks at the abort test and at
        ' the sBranco test see only values set in this run.
        sAbort = "nao"
        sJaColor = "não"
        sBranco = "nao"

        ' LbConclu is made visible at the end of a finished run, so a second run is refused until
        ' the form is released.
        If LbConclu.Visible = True Then
            MsgBox("A apuração de resultados já está concluida!  ")
            Exit Sub
        End If


        ' With "S" in tbCentss row 4, the twelve monthly values of tbDesMes become column 1 of
        ' tbResulC. If tbDesMes does not hold exactly 12 rows, it is rebuilt with the month names
        ' in sM and "0,00", and every month's column 1 is zeroed. Without "S", column 1 is zeroed
        ' too.
        If tbCentss.Rows(4)(0).ToString = "S" Then
            iCntNot = tbDesMes.Rows.Count
            If iCntNot = 12 Then
                For i = 0 To 11                             ' já está preenchida
                    tbResulC.Rows(i)(1) = tbDesMes.Rows(i)(1).ToString
                Next
            Else
                tbDesMes.Clear()
                For i = 0 To 11
                    tbDesMes.Rows.Add(sM(i), "0,00")          ' PRIMENDO para não dar erro
                    tbResulC.Rows(i)(1) = "0,00"
                Next
            End If
        Else
            For i = 0 To 11
                tbResulC.Rows(i)(1) = "0,00"
            Next
        End If

        ' Each initial position goes into tbCartei labelled "Pos. Inicial" and is copied into
        ' tbPosFin with column 6 set to "C". tbPosFin starts from the initial holdings and later
        ' becomes the final position.
        tbCartei.Clear()
        tbPosFin.Clear()

        iCntPI = tbPosIni.Rows.Count
        If iCntPI = 0 Then
            tbCartei.Rows.Add("Pos. Inicial", "", "", "", "Nenhum Item/Ativo", "", "", "")
        Else
            For i = 0 To iCntPI - 1
                tbCartei.Rows.Add("Pos. Inicial", tbPosIni.Rows(i)(0).ToString, tbPosIni.Rows(i)(1).ToString, _
                                tbPosIni.Rows(i)(2).ToString, tbPosIni.Rows(i)(3).ToString, tbPosIni.Rows(i)(4).ToString, _
                                tbPosIni.Rows(i)(5).ToString, tbPosIni.Rows(i)(6).ToString)
                tbPosFin.Rows.Add(tbPosIni.Rows(i).ItemArray)
                tbPosFin.Rows(i)(6) = "C"                                      'Compra
            Next
        End If

        ' When there are operations but the first one (column 10 of tbOper2) falls after sDtLimit,
        ' this block does nothing. tbCartei then holds only the initial rows and the run continues
        ' at the sBranco test.
        If iCntOp > 0 Then

            If CDate(tbOper2.Rows(0)(10).ToString) <= CDate(sDtLimit) Then

                APURAR_RESULTADOS()

                ' An aborted run clears every result table and writes the XML with those tables
                ' empty, then closes the progress form.
                If sAbort = "sim" Then
                    tbLPrejF.Clear()
                    tbPosFin.Clear()
                    tbCartei.Clear()
                    tbRealiz.Clear()
                    tbRealSi.Clear()
                    tbReali2.Clear()
                    tbIRRFon.Clear()
                    tbIR_Mes.Clear()
                    tbFIIFun.Clear()
                    tbDesemp.Clear()
                    WRITE_XML_NO_ARQUIVO()
                    F6Processando.Close()
                    Exit Sub
                End If

                ' The maximum of 17 counts the steps this routine performs: 1 here, 12 in the
                ' monthly loop and 4 in the totals stages below.
                F6Processando.ProgressBar1.Value = 0                 ' reset
                F6Processando.ProgressBar1.Refresh()
                F6Processando.ProgressBar1.Step = 1
                F6Processando.ProgressBar1.Maximum = 17
                F6Processando.ProgressBar1.PerformStep()
                F6Processando.ProgressBar1.Refresh()
                Threading.Thread.Sleep(50)

                tbCartei.Rows.Add("   -   ", "", "", "", "", "", "", "")

                iCntPosF = tbPosFin.Rows.Count
                If iCntPosF = 0 Then
                    tbCartei.Rows.Add("Pos. Final", "", "", "", "Nenhum Item/Ativo", "", "", "")
                Else
                    For i = 0 To iCntPosF - 1
                        sTempo = tbPosFin.Rows(i)(4).ToString
                        sCompl = tbPosFin.Rows(i)(5).ToString
                        ' Both strings are converted to numbers for the division, so sVNeto is
                        ' column 5 divided by column 4 with the sign flipped. For example, "100"
                        ' and "-2500" give 25,00.
                        sVNeto = (sCompl / sTempo * -1).ToString("N2")
                        tbCartei.Rows.Add("Pos. Final", tbPosFin.Rows(i)(0).ToString, tbPosFin.Rows(i)(1).ToString, _
                                        tbPosFin.Rows(i)(2).ToString, tbPosFin.Rows(i)(3).ToString, sTempo, _
                                        sCompl, sVNeto)
                    Next
                End If

            End If                      ' abortar se a data da 1ª. operação é maior do que a Data Limite da apuração

        Else            ' não há operações
            ' With no operations, the final position repeats the initial one. The final carried
            ' losses are added with the totals, like those of a run with operations.
            tbCartei.Rows.Add("   -   ", "", "", "", "", "", "", "")

            iCntPI = tbPosIni.Rows.Count
            If iCntPI = 0 Then
                tbCartei.Rows.Add("Pos. Final", "", "", "", "Nenhum Item/Ativo", "", "", "")
            Else
                For i = 0 To iCntPI - 1
                    tbCartei.Rows.Add("Pos. Final", tbPosIni.Rows(i)(0).ToString, tbPosIni.Rows(i)(1).ToString, _
                                tbPosIni.Rows(i)(2).ToString, tbPosIni.Rows(i)(3).ToString, tbPosIni.Rows(i)(4).ToString, _
                                tbPosIni.Rows(i)(5).ToString, tbPosIni.Rows(i)(6).ToString)
                Next
            End If

            Dim lVali, lVaiC As Double

            lVaiC = 0
            lVali = 0
            jTot = 0

            ' Same monthly chain as the run with operations: column 2 minus column 1, plus columns
            ' 3 to 5, gives column 6; adding the carried loss in column 7 gives column 8. Example:
            ' 1000 minus 1200 with zeros elsewhere gives -200, which becomes next month's column
            ' 7. A profit leaves next month's column 7 unchanged here.
            For i = 0 To 11
                lVaiC = CDbl(tbResulC.Rows(i)(2)) - CDbl(tbResulC.Rows(i)(1))
                tbResulC.Rows(i)(2) = lVaiC.ToString("N2")
                lVali = lVaiC + CDbl(tbResulC.Rows(i)(3)) + CDbl(tbResulC.Rows(i)(4)) + CDbl(tbResulC.Rows(i)(5))
                tbResulC.Rows(i)(6) = lVali.ToString("N2")
                jTot = lVali + CDbl(tbResulC.Rows(i)(7))
                tbResulC.Rows(i)(8) = jTot.ToString("N2")
                If jTot < 0 Then
                    ' For December (i = 11) this writes into row 12, the totals row, whose column
                    ' 7 the totals stage never overwrites.
                    tbResulC.Rows(i + 1)(7) = tbResulC.Rows(i)(8).ToString              ' mandar prejuízo ao mês seguinte
                End If
            Next

            MsgBox("Não há operações registradas no período da Apuração. ", vbInformation, "Sem operações")
            ' Skips the tax block and goes straight to the totals, which read the carry-forward
            ' values left in row 12.
            GoTo Totais
        End If

        ' When sBranco is "sim", the monthly tax block is skipped. If tbCartei has more than 3
        ' rows, columns 6 and 7 are cleared on every row except the separator and the "Nenhum
        ' Item/Ativo" rows.
        If sBranco = "sim" Then
            iCntCart = tbCartei.Rows.Count
            If iCntCart > 3 Then
                For e = 0 To iCntCart - 1
                    If tbCartei.Rows(e)(0).ToString <> "   -   " And tbCartei.Rows(e)(4).ToString <> "Nenhum Item/Ativo" Then
                        tbCartei.Rows(e)(6) = ""
                        tbCartei.Rows(e)(7) = ""
                    End If
                Next
            End If

        Else

            Dim mR, mTIF, jIF As Double
            Dim mRRR, msRRR As Double
            Dim ltb(11) As Double
            Dim ltb2(11) As Double
            Dim jMes As Integer
            Dim eMes As Double

            mTIF = 0
            mRRR = 0
            For i = 0 To 11
                ltb(i) = 0
                ltb2(i) = 0
            Next

            ' Sums per month the amounts in columns 13 and 17 of tbNotas2 and columns 3 and 5 of
            ' tbNotaFu. The month index is the note date's month minus 1, so January goes to 0,
            ' and blank cells are skipped.
            iCntNt2 = tbNotas2.Rows.Count
            If iCntNt2 > 0 Then
                For i = 0 To iCntNt2 - 1
                    If tbNotas2.Rows(i)(13).ToString <> "" Then
                        jMes = Month(tbNotas2.Rows(i)(2)) - 1
                        ltb(jMes) += CDbl(tbNotas2.Rows(i)(13))
                    End If
                    If tbNotas2.Rows(i)(17).ToString <> "" Then                ' licença pra fazer
                        jMes = Month(tbNotas2.Rows(i)(2)) - 1
                        ltb2(jMes) += CDbl(tbNotas2.Rows(i)(17))
                    End If
                Next
            End If

            iCntNtFu = tbNotaFu.Rows.Count
            If iCntNtFu > 0 Then
                For e = 0 To iCntNtFu - 1
                    If tbNotaFu.Rows(e)(3).ToString <> "" Then
                        jMes = Month(tbNotaFu.Rows(e)(2)) - 1
                        ltb(jMes) += CDbl(tbNotaFu.Rows(e)(3))
                    End If
                    If tbNotaFu.Rows(e)(5).ToString <> "" Then                 ' licença
                        jMes = Month(tbNotaFu.Rows(e)(2)) - 1
                        ltb2(jMes) += CDbl(tbNotaFu.Rows(e)(5))
                    End If
                Next
            End If

            ' Each month's sums go to tbIRRFon columns 1 and 4 and to rows 0 and 1 of tbIR_Mes.
            ' The yearly sums go to tbIRRFon row 12 and to the two labels.
            For e = 0 To 11
                tbIRRFon.Rows(e)(1) = ltb(e).ToString("N2")
                mTIF += ltb(e)
                tbIR_Mes.Rows(0)(e) = ltb(e).ToString("N2")

                tbIRRFon.Rows(e)(4) = ltb2(e).ToString("N2")
                mRRR += ltb2(e)
                tbIR_Mes.Rows(1)(e) = ltb2(e).ToString("N2")
            Next
            tbIRRFon.Rows(12)(1) = mTIF.ToString("N2")
            tbIRRFon.Rows(12)(4) = mRRR.ToString("N2")
            LbIRRFCo.Text = mTIF.ToString("N2")            ' Lançado no Apuração de Resultados
            LbIRRFDT.Text = mRRR.ToString("N2")

            Dim lVali, lVaiC, vRR, vIRs As Double

            ' Same chain as the run without operations, except that a profit also resets next
            ' month's carried loss to zero. A profit also records the base and 15% of it in
            ' tbIDevid: 1000 gives 1.000,00 and 150,00.
            For i = 0 To 11
                lVaiC = CDbl(tbResulC.Rows(i)(2)) - CDbl(tbResulC.Rows(i)(1))
                tbResulC.Rows(i)(2) = lVaiC.ToString("N2")
                lVali = lVaiC + CDbl(tbResulC.Rows(i)(3)) + CDbl(tbResulC.Rows(i)(4)) + CDbl(tbResulC.Rows(i)(5))
                tbResulC.Rows(i)(6) = lVali.ToString("N2")                          ' Resultado Líquido
                jTot = lVali + CDbl(tbResulC.Rows(i)(7))

                tbResulC.Rows(i)(8) = jTot.ToString("N2")

                If jTot < 0 Then
                    tbResulC.Rows(i + 1)(7) = jTot.ToString("N2")
                Else
                    tbResulC.Rows(i + 1)(7) = "0,00"
                    tbIDevid.Rows(i)(1) = jTot.ToString("N2")
                    tbIDevid.Rows(i)(2) = (jTot * 0.15).ToString("N2")              '  IRRF/D Posição
                End If

                ' ############  VERIFICAR IRRF/D
                vRR = CDbl(tbResulD.Rows(i)(1)) + CDbl(tbResulD.Rows(i)(2)) + CDbl(tbResulD.Rows(i)(3))
                tbResulD.Rows(i)(4) = vRR.ToString("N2")                  '  Resultado Líquido
                jTot = vRR + CDbl(tbResulD.Rows(i)(5))

                tbResulD.Rows(i)(6) = jTot.ToString("N2")

                If jTot < 0 Then
                    tbResulD.Rows(i + 1)(5) = jTot.ToString("N2")
                Else
                    tbResulD.Rows(i + 1)(5) = "0,00"
                    tbIDevid.Rows(i)(4) = jTot.ToString("N2")
                    tbIDevid.Rows(i)(5) = (jTot * 0.2).ToString("N2")              '  IRRF/D Posição
                End If

                ' vIRs is the month's total tax due, taken from tbIDevid columns 2 and 5. mR and
                ' msRRR each add this month's withheld amount to the balance carried in from the
                ' previous month through row i+1.
                vIRs = CDbl(tbIDevid.Rows(i)(2)) + CDbl(tbIDevid.Rows(i)(5))
                tbIDevid.Rows(i)(7) = vIRs.ToString("N2")
                mR = CDbl(tbIRRFon.Rows(i)(1)) + CDbl(tbIRRFon.Rows(i)(2))      ' total do IRRF retido das operações, e do Fundo, pela Corretora no mês
                msRRR = CDbl(tbIRRFon.Rows(i)(4)) + CDbl(tbIRRFon.Rows(i)(5))    ' total do IRRF retido das operações, e do Fundo, pela Corretora no mês
                ' With no tax due, the whole msRRR balance is carried forward. Otherwise the msRRR
                ' balance is used first (column 8) and then mR (column 9), and column 10 keeps
                ' what is left to pay. Example: vIRs 150, msRRR 40 and mR 50 give column 8 = 40,
                ' column 9 = 50, column 10 = 60 and mR = 0.
                If vIRs = 0 Then                              ' em vencedor mensal não há mais nada a pagar
                    tbIRRFon.Rows(i)(6) = msRRR.ToString("N2")
                    tbIRRFon.Rows(i + 1)(5) = msRRR.ToString("N2")
                ElseIf msRRR = 0 Then
                    If mR = 0 Then
                        tbIDevid.Rows(i)(10) = vIRs.ToString("N2")                           ' para apurar o quanto paga
                    ElseIf mR <= vIRs Then
                        vIRs = vIRs - mR
                        tbIDevid.Rows(i)(9) = mR.ToString("N2")
                        tbIDevid.Rows(i)(10) = vIRs.ToString("N2")
                        mR = 0
                    Else
                        tbIDevid.Rows(i)(9) = vIRs.ToString("N2")
                        tbIDevid.Rows(i)(10) = "0,00"
                        mR = mR - vIRs
                    End If
                Else                                                          ' ### RR
                    If msRRR <= vIRs Then
                        vIRs = vIRs - msRRR
                        tbIDevid.Rows(i)(8) = msRRR.ToString("N2")
                        tbIDevid.Rows(i)(10) = vIRs.ToString("N2")                              ' para apurar o quanto paga
                        If vIRs > 0 Then
                            If mR = 0 Then
                                tbIDevid.Rows(i)(10) = vIRs.ToString("N2")                           ' para apurar o quanto paga
                            ElseIf mR <= vIRs Then
                                vIRs = vIRs - mR
                                tbIDevid.Rows(i)(9) = mR.ToString("N2")
                                tbIDevid.Rows(i)(10) = vIRs.ToString("N2")
                                mR = 0
                            Else
                                tbIDevid.Rows(i)(9) = vIRs.ToString("N2")
                                tbIDevid.Rows(i)(10) = "0,00"
                                mR = mR - vIRs
                            End If
                        End If
                    Else
                        ' Here msRRR exceeds the tax due, so the whole tax is covered by column 8.
                        ' The surplus becomes column 6 and next month's column 5.
                        tbIDevid.Rows(i)(8) = vIRs.ToString("N2")
                        tbIDevid.Rows(i)(9) = "0,00"
                        tbIDevid.Rows(i)(10) = "0,00"
                        tbIRRFon.Rows(i)(6) = (msRRR - vIRs).ToString("N2")
                        tbIRRFon.Rows(i + 1)(5) = (msRRR - vIRs).ToString("N2")                ' mandando saldo do RR retido para o mês que vem
                    End If
                End If

                ' Whatever mR is left after offsetting the month's tax is recorded as the balance
                ' available to the fund.
                tbFIIFun.Rows(i)(7) = mR.ToString("N2")      ' alterar saldo do IRRF disponível Operações no Fundo Imobiliário

                ' Column 1 of tbFIIFun plus the loss carried in column 2 gives the fund result.
                ' eMes starts from the leftover mR, and only eMes is reduced here.
                jIF = CDbl(tbFIIFun.Rows(i)(1)) + CDbl(tbFIIFun.Rows(i)(2))     ' vendedor mensal do Fundo Imobiliário mais o prejuizo que vem do mês anterior
                eMes = mR               ' a apuração do FII não interfere no IRRF contra as Operações

                ' A zero or negative fund result means no tax, and the result itself is carried
                ' into next month's column 2.
                If jIF <= 0 Then
                    tbFIIFun.Rows(i)(3) = "0,00"
                    tbFIIFun.Rows(i)(4) = jIF.ToString("N2")
                    tbFIIFun.Rows(i)(6) = "0,00"
                    tbFIIFun.Rows(i)(8) = "0,00"
                    tbFIIFun.Rows(i)(9) = "0,00"
                    tbFIIFun.Rows(i)(10) = "0,00"
                    tbFIIFun.Rows(i)(11) = tbIRPago.Rows(i)(2).ToString
                    tbFIIFun.Rows(i + 1)(2) = jIF.ToString("N2")
                    tbIRRFon.Rows(i)(7) = "0,00"

                Else
                    ' A positive fund result is taxed at 20% and offset with eMes. Example: 1000
                    ' gives 200; eMes 50 leaves 150 to pay, while eMes 300 pays it all and leaves
                    ' 100.
                    vIRs = jIF * 0.2
                    tbFIIFun.Rows(i)(3) = jIF.ToString("N2")
                    tbFIIFun.Rows(i)(4) = "0,00"
                    tbFIIFun.Rows(i)(6) = vIRs.ToString("N2")

                    If eMes <= vIRs Then

                        tbFIIFun.Rows(i)(8) = eMes.ToString("N2")
                        tbFIIFun.Rows(i)(9) = eMes.ToString("N2")
                        tbFIIFun.Rows(i)(10) = (vIRs - eMes).ToString("N2")
                        tbFIIFun.Rows(i)(11) = tbIRPago.Rows(i)(2).ToString
                        tbFIIFun.Rows(i + 1)(2) = "0,00"
                        tbIRRFon.Rows(i)(7) = eMes.ToString("N2")
                        eMes = 0
                    Else
                        tbFIIFun.Rows(i)(8) = vIRs.ToString("N2")
                        tbFIIFun.Rows(i)(9) = vIRs.ToString("N2")           ' vai ser zero, porque eMes é MAIOR
                        tbFIIFun.Rows(i)(10) = "0,00"
                        tbFIIFun.Rows(i)(11) = tbIRPago.Rows(i)(2).ToString
                        tbFIIFun.Rows(i + 1)(2) = "0,00"
                        tbIRRFon.Rows(i)(7) = vIRs.ToString("N2")
                        eMes = eMes - vIRs
                    End If
                End If
                ' The remaining balance becomes next month's column 2 in tbIRRFon, which feeds mR
                ' for that month. For December it lands in row 12, where LbRestCO reads it.
                tbIRRFon.Rows(i)(3) = eMes.ToString("N2")
                tbIRRFon.Rows(i + 1)(2) = eMes.ToString("N2")         ' passando para o mês seguinte

                F6Processando.ProgressBar1.PerformStep()        '     Apuração de resultados 1/12 mês
                F6Processando.ProgressBar1.Refresh()
            Next

        End If

Totais:
        ' iSelect moves from 2 to 3 for the marking step near the end, and sEImpost records that
        ' it must be set back to 2 afterwards.
        If iSelect = 2 Then
            sEImpost = "sim"                          ' para poder marcar só o mais recente, no mês
            iSelect = 3
        End If

        LbRestCO.Text = tbIRRFon.Rows(12)(2).ToString
        LbRestDT.Text = tbIRRFon.Rows(12)(5).ToString

        Dim sTot As Double

        ' Only columns 1 to 6 are summed, so row 12 column 7 still holds December's carried loss
        ' for tbLPrejF.
        For i = 1 To 6                      ' linhas de totais Custo e Venda Líquidos
            sTot = 0
            For e = 0 To 11
                sTot += CDbl(tbResulC.Rows(e)(i))
            Next
            tbResulC.Rows(12)(i) = sTot.ToString("N2")
        Next

        F6Processando.ProgressBar1.PerformStep()        '   tbResulC
        F6Processando.ProgressBar1.Refresh()
        Threading.Thread.Sleep(50)

        sTot = 0
        For e = 0 To 11
            sTot += CDbl(tbGIsent.Rows(e)(1))
        Next
        tbGIsent.Rows(12)(1) = sTot.ToString("N2")

        F6Processando.ProgressBar1.PerformStep()        '    tbGIsent
        F6Processando.ProgressBar1.Refresh()
        Threading.Thread.Sleep(50)

        ' Columns 1 to 4 are summed, and row 12 column 5 keeps the December loss carried by the
        ' second result table.
        For i = 1 To 4                            ' começa na coluna Vaivem Neto
            sTot = 0
            For e = 0 To 11
                sTot += CDbl(tbResulD.Rows(e)(i))
            Next
            tbResulD.Rows(12)(i) = sTot.ToString("N2")
        Next
        ' The empty Then branch skips columns 3 and 6, which get no total.
        For i = 1 To 10             ' linhas de totais IRRF/D       (3)=IRRF/C; 6=RRR
            If i = 3 Or i = 6 Then
            Else
                sTot = 0
                For e = 0 To 11
                    sTot += CDbl(tbIDevid.Rows(e)(i))
                Next
                tbIDevid.Rows(12)(i) = sTot.ToString("N2")
            End If
        Next

        F6Processando.ProgressBar1.PerformStep()        '    tbResulD + tbIDevid
        F6Processando.ProgressBar1.Refresh()
        Threading.Thread.Sleep(50)

        Dim VnF, iFII As Double

        iFII = 0
        VnF = 0

        '###################    Calcula e passa os totais para FII do Período - Fundo Imobiliário

        For e = 0 To 11
            ' Only columns 1 and 8 are totalled, so row 12 column 2 keeps the fund loss carried
            ' past December.
            VnF += CDbl(tbFIIFun.Rows(e)(1))            ' vendedor mensal do Fundo
            iFII += CDbl(tbFIIFun.Rows(e)(8))               ' total IR pago para compensar com o  Fundo Imobiliário
        Next

        tbFIIFun.Rows(12)(1) = VnF.ToString("N2")
        tbFIIFun.Rows(12)(8) = iFII.ToString("N2")

        ' Stores the three losses carried past December as positive numbers: a carry of -200 is
        ' stored as 200,00.
        tbLPrejF.Rows.Add((CDbl(tbResulC.Rows(12)(7)) * -1).ToString("N2"), (CDbl(tbResulD.Rows(12)(5)) * -1).ToString("N2"), _
                          (CDbl(tbFIIFun.Rows(12)(2)) * -1).ToString("N2"))         ' guardar o Prejuizo Final

        tbDesemp.Clear()                    ' Panorama final

        Dim jTotOp, jTotDBT, jTotGer As Double

        ' The three totals are built from form-level amounts. The percentage row divides by
        ' jTotGer only when it is positive; for example, 300 out of 1200 shows "25.0 %". Otherwise
        ' that row is blank.
        jTotOp = dVistaCo + dOpcaoCo + dTermoCo + dFuturCo
        jTotDBT = dVistaDT + dOpcaoDT + dFuturDT
        jTotGer = jTotOp + jTotDBT + dFII

        tbDesemp.Rows.Add("Negociado = C + V", dVistaCo.ToString("N2"), dOpcaoCo.ToString("N2"), dTermoCo.ToString("N2"), _
                          dFuturCo.ToString("N2"), jTotOp.ToString("N2"), "", dVistaDT.ToString("N2"), dOpcaoDT.ToString("N2"), _
                          dFuturDT.ToString("N2"), jTotDBT.ToString("N2"), "", dFII.ToString("N2"))

        If jTotGer > 0 Then

            tbDesemp.Rows.Add("% do Negociado", Format(dVistaCo / jTotGer * 100, "##0.0") & " %", Format(dOpcaoCo / jTotGer * 100, "##0.0") & " %", _
                          Format(dTermoCo / jTotGer * 100, "##0.0") & " %", Format(dFuturCo / jTotGer * 100, "##0.0") & " %", _
                          Format(jTotOp / jTotGer * 100, "##0.0") & " %", "", Format(dVistaDT / jTotGer * 100, "##0.0") & " %", _
                          Format(dOpcaoDT / jTotGer * 100, "##0.0") & " %", Format(dFuturDT / jTotGer * 100, "##0.0") & " %", _
                          Format(jTotDBT / jTotGer * 100, "##0.0") & " %", "", Format(dFII / jTotGer * 100, "##0.0") & " %")
        Else
            tbDesemp.Rows.Add("% do Negociado", "", "", "", "", "", "", "", "", "", "", "", "")
        End If

        ' The results row is read from the row-12 totals filled above.
        tbDesemp.Rows.Add("Resultado Obtido", tbResulC.Rows(12)(2).ToString, tbResulC.Rows(12)(3).ToString, _
                          tbResulC.Rows(12)(4).ToString, tbResulC.Rows(12)(5).ToString, tbResulC.Rows(12)(6).ToString, "", _
                          tbResulD.Rows(12)(1).ToString, tbResulD.Rows(12)(2).ToString, tbResulD.Rows(12)(3).ToString, _
                          tbResulD.Rows(12)(4).ToString, "", tbFIIFun.Rows(12)(1).ToString)

        ' Both calls run only after every table and total above is filled.
        VER_REGISTROS_LANCADOS()

        WRITE_XML_NO_ARQUIVO()

        ' The loop bound is the row count of DGV3, while the rows read are those of tbCartei.
        ' iPriPFin gets the index of the first "Pos. Final" row.
        iCntDGCa = DGV3.Rows.Count
        For e = 0 To iCntDGCa - 1
            If tbCartei.Rows(e)(0).ToString = "Pos. Final" Then
                iPriPFin = e
                Exit For
            End If
        Next

        ' When iSelect is 3, the pending items are coloured, the current cell moves to the last
        ' row and is then deselected. iSelect is set back to 2 only when the step at the Totais
        ' label raised it.
        If iSelect = 3 Then
            If iCntDGCa > 0 Then
                COLORIR_AS_PENDENCIAS()
                DGV3.CurrentCell = DGV3.Rows(iCntDGCa - 1).Cells(0)
                DGV3.Rows(iCntDGCa - 1).Cells(0).Selected = False
            End If
            If sEImpost = "sim" Then                    ' foi chamada para marcar
                iSelect = 2
                sEImpost = "nao"
            End If
        End If

        ' Locks the date choice and the update button and shows LbConclu. That label's visibility
        ' is what refuses a repeat run, and btnLiberar is enabled to release it.
        sItemL = ""
        PAlugada.Visible = False
        btnATUALIZAR_PLANILHAS.Enabled = False
        LbConclu.Visible = True
        btnLiberar.Enabled = True
        CBDtLimi.Enabled = False

        ' sDev decides between the green concluded label and the red not-validated label.
        If sDev = "nao" Then
            LbConclu.Text = "  Apuração concluida  "
            LbConclu.BackColor = Color.Green
        Else
            LbConclu.Text = "  Apuração concluida - Não convalidada  "
            LbConclu.BackColor = Color.Red
        End If

        PREENCHE_QUADRO_AMARELO()
        PREENCHER_TOTAIS()

        ' Copies the form-level limit strings into the limits map text boxes.
        TBCaVis.Text = sCaVista                 ' Preencher mapa de límites

        TBVaVis.Text = sVaVista
        TBCOpcao.Text = sCOpcao
        TBVOpcao.Text = sVOpcao
        TBCTermo.Text = sCTermo
        TBCFutur.Text = sCFuturo
        TBVFutur.Text = sVFuturo
        TBCdeFII.Text = sCdeFII

        F6Processando.ProgressBar1.PerformStep()        '    tbIRRFon  + tbFIIFun
        F6Processando.ProgressBar1.Refresh()
        Threading.Thread.Sleep(50)

        ' The progress form closes after the last of the 17 steps.
        F6Processando.Close()

        ' Sets the count labels. With one realization both labels use iCntReal; with more,
        ' LbQtReal5 shows the count of tbReali2. Grid selections are cleared only when
        ' realizations exist.
        iCntReal = tbRealiz.Rows.Count
        iCntRea2 = tbReali2.Rows.Count
        If iCntReal = 0 Then
            LbQtReal.Text = "Não há realizações"
            LbQtReal5.Text = "Não há realizações"
        Else
            If iCntReal = 1 Then
                LbQtReal.Text = "Há 1 realização"
                LbQtReal5.Text = "Há 1 realização"
            Else
                LbQtReal.Text = Format(iCntReal, "###,###,##0") & "  realizações"
                LbQtReal5.Text = Format(iCntRea2, "###,###,##0") & "  realizações"
            End If
            DGV4.ClearSelection()
            DGV5.ClearSelection()
        End If

    End Sub

#End Region

End Class
