' Runs the yearly results calculation for the form. It walks the operations in tbOper2 in order,
' up to sDtLimit, and executes each one through REALIZAR_A_OPERACAO. It closes each month's
' position into the portfolio table and inserts placeholder rows for months without operations. It
' then groups the realized results of tbRealiz by month and by column 2, buffering them in
' tbSintCl and flushing each month with a total row to the displayed tbRealSi through
' ULTIMA_LINHA_DA_TABELA_REALIZA. The same pass adds the detail columns of tbReali2 into the
' twelve-row monthly tables tbResulC, tbResulD, tbResuSF and tbFIIFun. When the flag in tbCentss
' is "F", a month's swing result moves to tbGIsent if that month's qualifying cash-market sales
' total at most 20,000.
Partial Public Class F5Apuracao
    Inherits System.Windows.Forms.Form

    Private Sub APURAR_RESULTADOS()

        ' Module-level totals are zeroed so that a repeated run does not add onto the previous
        ' one.
        dVistaCo = 0 : dOpcaoCo = 0 : dTermoCo = 0 : dFuturCo = 0 : dSomarCo = 0
        dVistaDT = 0 : dOpcaoDT = 0 : dFuturDT = 0 : dSomarDT = 0 : dFII = 0

        ' operações que acontecerão ainda neste mês (18/06/2012)
        ' não poderão ser guardadas para futuro report no próximo mês

        tbPFClon = tbPosFin.Clone
        tbPFClon.Clear()

        ' Seeds the last-processed date as the first day of the fiscal year in day/month/year
        ' form. The month is later read with Mid(..., 4, 2), so a value like "dd/03/yyyy" gives
        ' "03".
        sDtUlRes = "01/01/" & AnoExerc    ' para leitura inicial desta variável
        sMesUlRe = "01"                   ' para leitura inicial desta variável

        iCntMax = iCntOp

        F6Processando.Show()
        F6Processando.Text = "Fazendo a apuração"

        sNNotaFu = ""

        Dim sPartec As String
        Dim sMesCad As String
        Dim sSubSti As String

        ' determinar o preço de compra/venda final de cada ativo para posição básica no fim do mês anterior

        For z = 0 To iCntOp - 1

            F6Processando.ProgressBar1.PerformStep()
            F6Processando.ProgressBar1.Refresh()

            For i = 0 To 12
                ' Copies the first 13 columns of the current row into sOper: index 10 is the
                ' operation date, 0 the note number and 2 the market type tested below.
                sOper(i) = tbOper2.Rows(z)(i).ToString
            Next i

            ' Setting z to the last index ends the loop, so no row after the first one dated past
            ' sDtLimit is processed.
            If CDate(sOper(10)) > sDtLimit Then
                z = iCntOp - 1
            Else

                ' verifica se existe próxima operação dentro do mesmo mês
                sProxNt = "Não_Existe_Prox_Nota"
                ' AndAlso keeps the z + 1 read from running on the last row. sProxNt stays at the
                ' sentinel when there is no following row or that row lies past sDtLimit, and the
                ' sentinel is what triggers the month-end transfer below.
                If (z < iCntOp - 1) AndAlso (CDate(tbOper2.Rows(z + 1).Item(10).ToString) <= sDtLimit) Then
                    sProxNt = tbOper2.Rows(z + 1).Item(0).ToString
                End If

                ' se não tiver o dólar totalizado, faz-se isso por aqui previamente
                sPartec = BCcl.DK3(sOper(12))
                ' When the value from BCcl.DK3 for column 12 differs from column 7, it replaces
                ' column 7 for this run and raises sBranco. That flag later zeroes the value
                ' columns of tbRealiz and tbReali2.
                If sOper(7) <> sPartec Then
                    sOper(7) = sPartec
                    sBranco = "sim"
                End If

                ' neste ponto, no caso de ser um registro da compra, executar todas as operações
                ' de compra/venda realizadas dividindo-as em operações de "swing" e "day trade"
                ' e acumulando a posição do ativo que mudou.

                If sOper(2) = "FUTURO" Then
                    ' COLHER_OPERACOES_DA_NOTA_FUTURO runs once per futures note: consecutive rows
                    ' sharing the note number are collected only on the first of them, with iW
                    ' pointing at it. A "sim" in sAbort stops the whole calculation.
                    If sNNotaFu <> sOper(0) Then
                        sNNotaFu = sOper(0)
                        iW = z
                        COLHER_OPERACOES_DA_NOTA_FUTURO()
                        If sAbort = "sim" Then
                            Exit Sub
                        End If
                    End If
                End If

                ' Same date as the last executed operation: no month change is possible, so the
                ' operation runs directly.
                If CDate(sDtUlRes) = CDate(sOper(10)) Then

                    REALIZAR_A_OPERACAO()

                    If sProxNt = "Não_Existe_Prox_Nota" Then
                        LEVAR_POSICAO_FINAL_DO_MES_PARA_CARTEIRA()
                    End If

                Else

                    sMesUlRe = Mid(sDtUlRes, 4, 2)
                    sMesCad = Mid(sOper(10), 4, 2)
                    ' Only the month part is compared, so any later date within the same month
                    ' takes this branch and becomes the new last date.
                    If CInt(sMesUlRe) = CInt(sMesCad) Then

                        REALIZAR_A_OPERACAO()
                        sDtUlRes = sOper(10)
                        sMesUlRe = Mid(sDtUlRes, 4, 2)

                        If sProxNt = "Não_Existe_Prox_Nota" Then
                            LEVAR_POSICAO_FINAL_DO_MES_PARA_CARTEIRA()
                        End If

                    Else

                        ' The month changed, so the previous month's position is closed before any
                        ' operation of the new month is executed.
                        LEVAR_POSICAO_FINAL_DO_MES_PARA_CARTEIRA()

                        ' Example: last month 02 and new month 05 give j = 2 and 3, adding a
                        ' separator row plus rows for sM(2) and sM(3). Since sM is indexed from 0
                        ' elsewhere, these are the third and fourth months, which had no
                        ' operations. The text says whether the position table was empty or just
                        ' unchanged.
                        If (CInt(sMesCad) - CInt(sMesUlRe)) > 1 Then
                            iCntPosF = tbPosFin.Rows.Count
                            sSubSti = If(iCntPosF = 0, _
                                         "Nenhum Item/Ativo", "Não alterou Posição")
                            For j = CInt(sMesUlRe) To CInt(sMesCad) - 2
                                tbCartei.Rows.Add("   -   ", "", "", "", "", "", "", "")
                                tbCartei.Rows.Add(sM(j), "", "", "", sSubSti, "", "", "")
                            Next j
                        End If

                        ' operação limítrofe inicio de mês que deve ser executada
                        ' e repetida a partir daqui no mês corrente apenas porque uma 
                        ' posição que foi executada no final do mês anterior vai iniciar
                        ' o mês sendo apresentada aqui sem estar sendo encerrada.
                        ' Em outras palavras, vai ocorrer uma repetição de data para um
                        ' novo item.

                        REALIZAR_A_OPERACAO()
                        ' The new month's first operation has now run, so its date becomes the
                        ' reference for the next comparison.
                        sDtUlRes = sOper(10)
                        sMesUlRe = Mid(sDtUlRes, 4, 2)

                        If sProxNt = "Não_Existe_Prox_Nota" Then
                            LEVAR_POSICAO_FINAL_DO_MES_PARA_CARTEIRA()
                        End If

                    End If

                End If

            End If

        Next z

        tbAjuste.Clear()

        iCntReal = tbRealiz.Rows.Count
        iCntRea2 = tbReali2.Rows.Count

        ' The zeroing leaves column 7 of tbRealiz and column 9 of tbReali2 untouched, and the
        ' tbReali2 pass runs only when tbRealiz has rows.
        If sBranco = "sim" Then
            If iCntReal > 0 Then
                For t = 0 To iCntReal - 1
                    For w = 3 To 10
                        If w <> 7 Then
                            tbRealiz.Rows(t)(w) = "0,00"
                        End If
                    Next w
                Next t

                For t = 0 To iCntRea2 - 1
                    For x = 3 To 14
                        If x <> 9 Then
                            tbReali2.Rows(t)(x) = "0,00"
                        End If
                    Next x
                Next t
            End If
        End If

        ' tbSintCl gets tbRealSi's layout and serves as the per-month buffer; both start empty so
        ' the summary is rebuilt from scratch.
        tbSintCl = tbRealSi.Clone
        tbSintCl.Clear()
        tbRealSi.Clear()

        ' The grid is bound before the summary is built and shows either the monthly summary or
        ' the full realized list.
        If RSintetico.Checked Then
            DGV4.DataSource = tbRealSi
        Else
            DGV4.DataSource = tbRealiz
        End If

        ' rotina que muda o mês do data grid de realizadas quando acabam as operações de um mês
        ' e começam as operações de outro. Zera a apuração de c/v e d/t e adiciona a linha de 
        ' resumo de apuração (sintético)

        Dim iCC As Integer       ' controle de passagem de mês para mês para resumo mensal no data grid 
        Dim sDsCtrl As String    ' controle do "daytrade" para o mês
        Dim sAchou As String     ' controle de registro encontrado no resumo
        Dim iC1 As Integer
        Dim iC As Integer
        Dim iCRes As Integer

        ' iCC = -1 marks that no month has been opened yet, so the first row never flushes a
        ' previous month.
        iCC = -1
        sDsCtrl = ""
        sAchou = "nao"

        If iCntReal > 0 Then
            For ic = 0 To iCntReal - 1
                ' Rows with a blank date are skipped entirely, including the tbReali2 accumulation
                ' below for the same index.
                If tbRealiz.Rows(ic)(0).ToString = "" Then
                    Continue For
                End If
                ' The month index 0 to 11 is also the row used in the monthly tables below, so
                ' those tables need twelve rows. tbReali2 is read with the same index ic as
                ' tbRealiz.
                iC1 = Month(CDate(tbRealiz.Rows(ic)(0))) - 1  ' contador pode evoluir de 0 a 11
                sDsCtrl = tbRealiz.Rows(ic)(2).ToString
                If iC1 = iCC Then      ' verificando se mantém o mês anterior ou foi a uma mudança

                    sAchou = "nao"
                    iCRes = tbSintCl.Rows.Count  ' quantidade de registros no resumo mensal

                    If iCRes > 0 Then
                        For i = 0 To iCRes - 1
                            ' Rows of the same month are merged by the text in column 2: the count
                            ' in column 1 goes up by one and the value is added into the matching
                            ' column.
                            If sDsCtrl = tbSintCl.Rows(i)(2).ToString Then
                                sAchou = "sim"
                                tbSintCl.Rows(i)(1) = CInt(tbSintCl.Rows(i)(1)) + 1
                                For z = 3 To 10
                                    If z <> 7 Then
                                        If tbRealiz.Rows(ic)(z).ToString <> "" Then
                                            If tbSintCl.Rows(i)(z).ToString = "" Then
                                                tbSintCl.Rows(i)(z) = Format(CDbl(tbRealiz.Rows(ic)(z)), "###,###,##0.00")
                                            Else
                                                tbSintCl.Rows(i)(z) = Format(CDbl(tbSintCl.Rows(i)(z)) + CDbl(tbRealiz.Rows(ic)(z)), "###,###,##0.00")
                                            End If
                                            ' Only the first non-blank value column among 3 to 10
                                            ' (skipping 7) is added. For example, with column 4
                                            ' blank and column 5 holding 150,00, only column 5
                                            ' grows by 150.
                                            z = 10  ' para finalizar após somar o registro lido para o acumulado 
                                        End If
                                    End If
                                Next z
                                i = iCRes - 1     ' para finalizar "For...Next" já que achou a linha do resumo
                            End If
                        Next i
                    End If

                    If sAchou = "nao" Then
                        ' No matching row yet: the realized row is copied in at index iCRes, the
                        ' old row count, and then labelled with the month name and a count of 1.
                        tbSintCl.Rows.Add(tbRealiz.Rows(ic).ItemArray)
                        tbSintCl.Rows(iCRes)(0) = sM(iC1)
                        tbSintCl.Rows(iCRes)(1) = "1"
                    End If

                    ' The last row of tbRealiz also flushes the open month, since no later month
                    ' change will do it.
                    If ic = iCntReal - 1 Then
                        ULTIMA_LINHA_DA_TABELA_REALIZA()
                    End If

                Else

                    ' A new month flushes the previous one to tbRealSi with its total row,
                    ' followed by two blank separator rows. ULTIMA_LINHA_DA_TABELA_REALIZA also
                    ' empties tbSintCl, which is why the new month's first row can be labelled at
                    ' index 0.
                    If iCC <> -1 Then
                        ULTIMA_LINHA_DA_TABELA_REALIZA()
                        tbRealSi.Rows.Add("", "", "", "", "", "", "", "", "", "", "")
                        tbRealSi.Rows.Add("", "", "", "", "", "", "", "", "", "", "")
                    End If

                    iCC = iC1
                    tbSintCl.Rows.Add(tbRealiz.Rows(ic).ItemArray)
                    tbSintCl.Rows(0)(0) = sM(iC1)
                    tbSintCl.Rows(0)(1) = "1"

                    If ic = iCntReal - 1 Then
                        ULTIMA_LINHA_DA_TABELA_REALIZA()
                    End If

                End If

                ' apuração de c/v e d/t, quando for o caso
                For l = 3 To 14
                    If l <> 9 Then
                        ' Values are stored in the monthly tables as formatted strings and read
                        ' back with CDbl. Every target cell must therefore already hold a number
                        ' that the current culture parses in the same format as "0,00".
                        If tbReali2.Rows(ic)(l).ToString <> "" Then
                            Select Case l
                                Case 3
                                    If Strings.Left(tbReali2.Rows(ic).Item(2).ToString, 3) = "FII" Then
                                        tbFIIFun.Rows(iC1)(1) = Format(CDbl(tbFIIFun.Rows(iC1)(1)) + _
                                             CDbl(tbReali2.Rows(ic).Item(3)), "###,###,##0.00")
                                    Else
                                        tbResulC.Rows(iC1).Item(2) = Format(CDbl(tbResulC.Rows(iC1).Item(2)) + _
                                           CDbl(tbReali2.Rows(ic).Item(3)), "###,###,##0.00")
                                    End If
                                Case 4
                                    tbResulC.Rows(iC1).Item(3) = Format(CDbl(tbResulC.Rows(iC1).Item(3)) + _
                                           CDbl(tbReali2.Rows(ic).Item(4)), "###,###,##0.00")
                                Case 5
                                    tbResulC.Rows(iC1).Item(4) = Format(CDbl(tbResulC.Rows(iC1).Item(4)) + _
                                           CDbl(tbReali2.Rows(ic).Item(5)), "###,###,##0.00")
                                ' Columns 6 to 8 are kept separately in tbResuSF items 0 to 2, and
                                ' tbResulC item 5 is recomputed as their sum. For example, 100, 50
                                ' and 0 with 25 arriving in column 7 give 75 in item 1 and 175,00
                                ' in item 5.
                                Case 6
                                    tbResuSF.Rows(iC1).Item(0) = Format(CDbl(tbResuSF.Rows(iC1).Item(0)) + _
                                           CDbl(tbReali2.Rows(ic).Item(6)), "###,###,##0.00")
                                    tbResulC.Rows(iC1).Item(5) = Format(CDbl(tbResuSF.Rows(iC1).Item(0)) + _
                                           CDbl(tbResuSF.Rows(iC1).Item(1)) + _
                                           CDbl(tbResuSF.Rows(iC1).Item(2)), "###,###,##0.00")
                                Case 7
                                    tbResuSF.Rows(iC1).Item(1) = Format(CDbl(tbResuSF.Rows(iC1).Item(1)) + _
                                           CDbl(tbReali2.Rows(ic).Item(7)), "###,###,##0.00")
                                    tbResulC.Rows(iC1).Item(5) = Format(CDbl(tbResuSF.Rows(iC1).Item(0)) + _
                                           CDbl(tbResuSF.Rows(iC1).Item(1)) + _
                                           CDbl(tbResuSF.Rows(iC1).Item(2)), "###,###,##0.00")
                                Case 8
                                    tbResuSF.Rows(iC1).Item(2) = Format(CDbl(tbResuSF.Rows(iC1).Item(2)) + _
                                       CDbl(tbReali2.Rows(ic).Item(8)), "###,###,##0.00")
                                    tbResulC.Rows(iC1).Item(5) = Format(CDbl(tbResuSF.Rows(iC1).Item(0)) + _
                                           CDbl(tbResuSF.Rows(iC1).Item(1)) + _
                                           CDbl(tbResuSF.Rows(iC1).Item(2)), "###,###,##0.00")
                                Case 10
                                    ' As with column 3, an asset in column 2 starting with "FII"
                                    ' sends the amount to tbFIIFun instead of the monthly result
                                    ' table.
                                    If Strings.Left(tbReali2.Rows(ic).Item(2).ToString, 3) = "FII" Then
                                        tbFIIFun.Rows(iC1)(1) = Format(CDbl(tbFIIFun.Rows(iC1)(1)) + _
                                              CDbl(tbReali2.Rows(ic).Item(10)), "###,###,##0.00")
                                    Else
                                        tbResulD.Rows(iC1).Item(1) = Format(CDbl(tbResulD.Rows(iC1).Item(1)) + _
                                               CDbl(tbReali2.Rows(ic).Item(10)), "###,###,##0.00")
                                    End If
                                Case 11
                                    tbResulD.Rows(iC1).Item(2) = Format(CDbl(tbResulD.Rows(iC1).Item(2)) + _
                                           CDbl(tbReali2.Rows(ic).Item(11)), "###,###,##0.00")
                                Case 12
                                    ' Columns 12 to 14 follow the same scheme as 6 to 8: tbResuSF
                                    ' items 3 to 5 hold the parts and tbResulD item 3 holds their
                                    ' sum.
                                    tbResuSF.Rows(iC1).Item(3) = Format(CDbl(tbResuSF.Rows(iC1).Item(3)) + _
                                           CDbl(tbReali2.Rows(ic).Item(12)), "###,###,##0.00")
                                    tbResulD.Rows(iC1).Item(3) = Format(CDbl(tbResuSF.Rows(iC1).Item(3)) + _
                                           CDbl(tbResuSF.Rows(iC1).Item(4)) + _
                                           CDbl(tbResuSF.Rows(iC1).Item(5)), "###,###,##0.00")
                                Case 13
                                    tbResuSF.Rows(iC1).Item(4) = Format(CDbl(tbResuSF.Rows(iC1).Item(4)) + _
                                           CDbl(tbReali2.Rows(ic).Item(13)), "###,###,##0.00")
                                    tbResulD.Rows(iC1).Item(3) = Format(CDbl(tbResuSF.Rows(iC1).Item(3)) + _
                                           CDbl(tbResuSF.Rows(iC1).Item(4)) + _
                                           CDbl(tbResuSF.Rows(iC1).Item(5)), "###,###,##0.00")
                                Case 14
                                    tbResuSF.Rows(iC1).Item(5) = Format(CDbl(tbResuSF.Rows(iC1).Item(5)) + _
                                           CDbl(tbReali2.Rows(ic).Item(14)), "###,###,##0.00")
                                    tbResulD.Rows(iC1).Item(3) = Format(CDbl(tbResuSF.Rows(iC1).Item(3)) + _
                                           CDbl(tbResuSF.Rows(iC1).Item(4)) + _
                                           CDbl(tbResuSF.Rows(iC1).Item(5)), "###,###,##0.00")
                            End Select
                        End If
                    End If
                Next l
            Next ic
        End If

        Dim sTCV As String
        Dim dValor As Double

        ' apurar imposto para os meses que a apuração de "Swing Trade" foi menor ou igual à R$ 20.000,00
        If tbCentss.Rows(1)(0).ToString = "F" Then

            ' Each month with a positive tbResulC item 2 gets the test. It sums column 7 over that
            ' month's tbOper2 rows with "V" in column 1, "C" in column 5, market VISTA or
            ' FRACIONARIO and an asset not starting with "FII".
            For i = 0 To 11
                If CStr(tbResulC.Rows(i)(2)) <> "" Then
                    If CDbl(tbResulC.Rows(i)(2)) > 0 Then
                        iC1 = i + 1  ' mês do resultado
                        dValor = 0
                        ' iCntOp is overwritten with the full row count of tbOper2, and this value
                        ' stays in the shared field after the method returns.
                        iCntOp = tbOper2.Rows.Count
                        For z = 0 To iCntOp - 1
                            If iC1 = Month(CDate(tbOper2.Rows(z).Item(10))) Then
                                If tbOper2.Rows(z).Item(1).ToString = "V" AndAlso tbOper2.Rows(z).Item(5).ToString = "C" Then
                                    sTCV = tbOper2.Rows(z).Item(2).ToString
                                    If sTCV = "VISTA" Or sTCV = "FRACIONARIO" Then
                                        If Strings.Left(tbOper2.Rows(z).Item(4).ToString, 3) <> "FII" Then
                                            dValor = dValor + CDbl(tbOper2.Rows(z).Item(7))
                                        End If
                                    End If
                                End If
                            End If
                        Next z
                        ' Example: a result of 1.200,00 with qualifying sales of 18,000 moves
                        ' 1.200,00 to tbGIsent and sets the month's item 2 to 0,00, while sales of
                        ' 25,000 leave it unchanged. The comparison keeps exactly 20,000 on the
                        ' exempt side.
                        If dValor <= 20000 Then
                            tbGIsent.Rows(i)(1) = tbResulC.Rows(i)(2).ToString
                            tbResulC.Rows(i)(2) = "0,00"
                        End If
                    End If
                End If
            Next i
        End If

    End Sub

    ''' <summary>
    ''' Copies every buffered row of tbSintCl to tbRealSi, then appends a "Soma" row with the totals
    ''' of columns 3 to 10 except 7, and empties the buffer for the next month.
    ''' </summary>
    Private Sub ULTIMA_LINHA_DA_TABELA_REALIZA()
        ' função deve adicionar a última linha de soma dos resultados da tabela de realizadas

        Dim dSoma(10) As Double
        Dim sSoma() As String

        For z = 0 To 10
            dSoma(z) = 0
        Next z

        ' sSoma gets 11 entries, matching the 11-column rows added to tbRealSi elsewhere; the
        ' unsummed positions 1, 2 and 7 are set blank below.
        ReDim sSoma(10)

        iCSintCl = tbSintCl.Rows.Count

        ' An empty buffer adds nothing, not even a total row.
        If iCSintCl = 0 Then
            Exit Sub  ' não implementou nada na tabela de resultado (tbSintCl)
        End If

        For i = 0 To iCSintCl - 1
            For j = 3 To 10
                If j <> 7 Then
                    ' Blank cells are skipped so that CDbl never receives an empty string.
                    If tbSintCl.Rows(i)(j).ToString() <> "" Then
                        dSoma(j) = dSoma(j) + CDbl(tbSintCl.Rows(i)(j))
                    End If
                End If
            Next j
            tbRealSi.Rows.Add(tbSintCl.Rows(i).ItemArray)
        Next i

        sSoma(0) = "Soma"
        sSoma(1) = ""
        sSoma(2) = ""
        sSoma(7) = ""

        For z = 3 To 10
            If z <> 7 Then
                sSoma(z) = Format(dSoma(z), "###,###,##0.00")
            End If
        Next z

        tbRealSi.Rows.Add(sSoma)
        ' Clearing the buffer is required by the caller, which writes the next month's first
        ' summary row at index 0.
        tbSintCl.Clear()

    End Sub

End Class
