' Checks a brokerage note on this form before it is saved: one function reconciles the day-trade
' marks of the note's stock-market operations, the other validates the totals typed from the note.
' The day-trade check first sums buys, sells and the quantities already marked "D" for each asset
' into tbDayTra. If any asset's "D" quantities disagree with its day-trade quantity (the smaller
' of its bought and sold totals), it builds a sorted working copy in tbDGClon. It re-marks or
' splits rows there until they match, then rewrites tbDGrid2 and refreshes the grid and values.
' Both functions report through a string result that the caller has to test, and the message flags
' sMsgDay2 and sMsgDayT are only ever switched off here, never back on.
Partial Public Class F3NCorretagem
    Inherits System.Windows.Forms.Form

    '--------------------------------------------------------------
    Private Function VERIFICAR_DAY_TRADE() As String
        ' Returns "" when nothing needs correcting or there are fewer than two operations,
        ' "HA_QUANTIDADES_DIFERENTES" after a correction, and "EXIT_FUNCTION" when the user
        ' rejects the corrected note.
        Dim sDayTra As String = ""
        ' The count is kept in a field and reused below as a loop bound and as the base for new
        ' row numbers; with zero or one operation the whole check is skipped.
        iCntTDG2 = tbDGrid2.Rows.Count
        If iCntTDG2 > 1 Then
            ' ==============================================================
            'In this case, if you run again the same query, the table tbDayTra will still have the previous values.
            'This is why YOU MUST RUN THE COMMAND below to erase them:
            tbDayTra.Clear()

            ' "sim"/"nao" strings act as booleans: sAchou marks that the current asset already has
            ' a tbDayTra row, sFound that at least one asset was corrected.
            Dim sAchou As String = "nao"
            Dim sFound As String = "nao"
            Dim sAatu As String
            Dim DC_DT As String = ""
            sAatu = ""

            Dim iPrA As Integer
            Dim iPrN As Integer
            Dim iSMA As Integer = 0
            Dim iSMN As Integer = 0
            Dim iDifer As Integer = 0
            Dim iDTD As Integer = 0
            Dim iDTV As Integer = 0
            Dim iPos As Integer = 0
            Dim iCorr As Integer
            Dim result As System.Windows.Forms.DialogResult

            ' Aggregation pass: each tbDayTra row holds asset, total bought, total sold, day-trade
            ' quantity, bought marked "D", sold marked "D", and a trailing 0.
            For x = 0 To iCntTDG2 - 1
                ' Column 1 is the market type; only spot, odd-lot, call and put rows and rows
                ' starting with "EXERC OPC" take part, and all other rows are ignored.
                DC_DT = tbDGrid2.Rows(x).Item(1).ToString
                ' Procuro pelas operacoes da Bolsa
                If DC_DT = "VISTA" Or DC_DT = "FRACIONARIO" Or DC_DT = "OPCAO DE COMPRA" Or DC_DT = "OPCAO DE VENDA" Or _
                    (InStr(DC_DT, "EXERC OPC") = 1) Then

                    iPos = 0
                    sAchou = "nao"
                    ' Column 3 is the asset code, used as the key into tbDayTra.
                    sAatu = tbDGrid2.Rows(x).Item(3).ToString

                    ' Já tem este Ativo em tbDayTra ?????
                    iPrA = tbDayTra.Rows.Count
                    If iPrA > 0 Then
                        For y = 0 To iPrA - 1
                            If sAatu = tbDayTra.Rows(y).Item(0).ToString Then
                                sAchou = "sim"
                                iPos = y
                                ' Forcing the loop variable to its last value ends the search
                                ' after the first match, so a second row for the same asset would
                                ' never be reached.
                                y = iPrA - 1
                            End If
                        Next
                    End If

                    ' Soma das quantidades
                    If sAchou = "sim" Then
                        ' somo
                        If tbDGrid2.Rows(x).Item(0).ToString = "C" Then
                            ' Column 0 "C" is a buy; its quantity (column 5) is added to the buy
                            ' total, and also to the "D" buy total when column 4 holds "D". The
                            ' sold total is only read, so the day-trade quantity can be
                            ' recomputed.
                            iSMA = CInt(tbDayTra.Rows(iPos).Item(1)) + CInt(tbDGrid2.Rows(x).Item(5))
                            tbDayTra.Rows(iPos).Item(1) = iSMA
                            iSMN = tbDayTra.Rows(iPos).Item(2)
                            If tbDGrid2.Rows(x).Item(4).ToString = "D" Then
                                iDTD = CInt(tbDayTra.Rows(iPos).Item(4)) + CInt(tbDGrid2.Rows(x).Item(5))
                                tbDayTra.Rows(iPos).Item(4) = iDTD
                            End If
                        Else
                            ' Any side other than "C" counts as a sale and is summed the same way
                            ' into columns 2 and 5.
                            iSMA = tbDayTra.Rows(iPos).Item(1)
                            iSMN = CInt(tbDayTra.Rows(iPos).Item(2)) + CInt(tbDGrid2.Rows(x).Item(5))
                            tbDayTra.Rows(iPos).Item(2) = iSMN
                            If tbDGrid2.Rows(x).Item(4).ToString = "D" Then
                                iDTV = CInt(tbDayTra.Rows(iPos).Item(5)) + CInt(tbDGrid2.Rows(x).Item(5))
                                tbDayTra.Rows(iPos).Item(5) = iDTV
                            End If
                        End If
                        ' ATENCAO. Imporatante:  
                        If iSMA <> 0 And iSMN <> 0 Then
                            ' The day-trade quantity is the smaller side, which works only with
                            ' sale quantities negative: buy 300 and sell -100 sum to 200, giving
                            ' iDifer = 100; buy 100 and sell -300 sum to -200, giving 100; buy 100
                            ' and sell -100 also give 100. While either side is still zero, iDifer
                            ' stays 0.
                            If iSMA + iSMN = 0 Then
                                iDifer = iSMA
                            ElseIf iSMA + iSMN > 0 Then
                                iDifer = -1 * iSMN
                            Else
                                iDifer = iSMA
                            End If
                        End If
                        ' Recomputed on every operation of the asset, so the stored value covers
                        ' all of its operations seen so far.
                        tbDayTra.Rows(iPos).Item(3) = iDifer
                        ' oS DOIS IF abaixo somente confirmam se há operação Day-Trade. Isso está certo.
                        ' pois somente vou mandar corrigir operacoes que podem ser
                        ' Vistas,  Fracionário,  PUT ou CALL, Exerc de Opc
                    Else
                        ' tem que INSERIR um novo item. Tem que iniciar tbDayTra
                        If tbDGrid2.Rows(x).Item(0).ToString = "C" Then
                            iSMA = tbDGrid2.Rows(x).Item(5)
                            If tbDGrid2.Rows(x).Item(4).ToString = "D" Then
                                iDTD = tbDGrid2.Rows(x).Item(5)
                            End If
                        Else
                            iSMN = tbDGrid2.Rows(x).Item(5)
                            If tbDGrid2.Rows(x).Item(4).ToString = "D" Then
                                iDTV = tbDGrid2.Rows(x).Item(5)
                            End If
                        End If
                        ' A first operation for an asset goes in with day-trade quantity 0,
                        ' because iDifer was reset after the previous operation.
                        tbDayTra.Rows.Add(sAatu, iSMA, iSMN, iDifer, iDTD, iDTV, 0)
                    End If

                    ' Para começar o próximo ...
                    sAatu = ""
                    ' Reset so the next operation starts clean; sums for an asset already in the
                    ' table are re-read from tbDayTra, not carried in these variables.
                    iSMA = 0
                    iSMN = 0
                    iDifer = 0
                    iDTD = 0
                    iDTV = 0

                End If
            Next

            '===============================================================================
            'Aqui vou corrigir, caso tenha mais de uma operaçao com o mesmo ativo e uma delas Day Trade
            Dim sDayTrade As String
            ' Working values for the correction pass: iDT and iDC are the excess buy and sale
            ' quantities to split off, and dValDC is the value moved with them.
            Dim iDT, iDC As Integer
            Dim dValDC As Double
            iDT = 0
            iDC = 0
            dValDC = 0
            sDayTrade = "nao"
            iPrA = tbDayTra.Rows.Count
            If iPrA > 0 Then
                For x = 0 To iPrA - 1
                    ' An asset passes only when its day-trade quantity equals both its "D"-marked
                    ' buys and its negated "D"-marked sales; because of the Or, a single mismatch
                    ' is enough to fail.
                    iDifer = tbDayTra.Rows(x).Item(3)
                    '' Se quantidade NAO for igual go day-trade OU igual -1*valor absoluto, entra
                    If iDifer <> CInt(tbDayTra.Rows(x).Item(4)) Or iDifer <> -1 * CInt(tbDayTra.Rows(x).Item(5)) Then
                        ' Ends the loop after this iteration, so the sorted copy is built once
                        ' however many assets disagree; the per-asset work is done in the next
                        ' pass.
                        x = iPrA - 1
                        sDayTra = "HA_QUANTIDADES_DIFERENTES"
                        ' New row numbers continue after the 1001-based numbers given to the
                        ' existing rows: with 5 operations numbered 1001 to 1005, the first split
                        ' row gets 1006.
                        iCorr = 1000 + iCntTDG2
                        ' tbDGClon takes tbDGrid2's columns but no rows; tbDG2Clo is the staging
                        ' table whose columns 7 and 8 receive the row number and the unit price.
                        tbDGClon = tbDGrid2.Clone()
                        tbDGClon.Clear()
                        tbDG2Clo.Clear()
                        For z = 0 To iCntTDG2 - 1
                            tbDG2Clo.Rows.Add(tbDGrid2.Rows(z).ItemArray)
                            tbDG2Clo.Rows(z).Item(7) = CStr(1001 + z)
                            ' Unit price is value over absolute quantity, e.g. 1500 over -100
                            ' gives 15, so buys and sales sort on the same scale.
                            tbDG2Clo.Rows(z).Item(8) = CDbl(tbDGrid2.Rows(z).Item(6)) / Math.Abs(CDbl(tbDGrid2.Rows(z).Item(5)))
                        Next
                        iPrN = tbDG2Clo.Rows.Count
                        ' Binding the table to the grid makes the DefaultView sort show in the
                        ' grid, and the rows are then read back from the grid in display order.
                        Me.DGV.DataSource = tbDG2Clo
                        ' Rows already marked as day trade come first, then rows by rising unit
                        ' price; this order decides which operations the correction below marks
                        ' "D" first.
                        tbDG2Clo.DefaultView.Sort = "DayTrade DESC, PrecoUni ASC"
                        Dim tbDataAux2(7) As String
                        ' Columns 0 to 7 are copied as text, so the row number comes along into
                        ' tbDGClon and the unit price is left behind.
                        For y = 0 To iPrN - 1
                            For z = 0 To 7
                                tbDataAux2(z) = DGV.Rows(y).Cells(z).Value.ToString
                            Next
                            tbDGClon.Rows.Add(tbDataAux2)
                        Next
                        ' Only the staging rows are dropped; tbDGClon now holds the sorted working
                        ' copy that all the corrections change.
                        tbDG2Clo.Clear()
                    End If
                Next
            End If
            ' ============================================================================
            ' Aqui somente se quantidades estavam diferentes (tbDayTra), e sDayTra = "HA_QUANTIDADES_DIFERENTES"
            If sDayTra = "HA_QUANTIDADES_DIFERENTES" Then
                ' Correction pass over every asset, using the same test as above to pick out the
                ' ones to fix.
                For x = 0 To iPrA - 1
                    iDT = 0
                    iDC = 0
                    iDTD = 0
                    iDTV = 0
                    ' The counters are reset for each asset because they accumulate inside the
                    ' loops below.
                    iDifer = tbDayTra.Rows(x).Item(3)
                    If iDifer <> CInt(tbDayTra.Rows(x).Item(4)) Or iDifer <> -1 * CInt(tbDayTra.Rows(x).Item(5)) Then
                        sAatu = tbDayTra.Rows(x).Item(0).ToString
                        iPrN = tbDGClon.Rows.Count
                        ' A day-trade quantity of 0 means the asset was only bought or only sold,
                        ' so every "D" on it is wrong and all its rows become "C".
                        If iDifer = 0 Then
                            ' Nao há Day-Trade  deste ativo nesta nota
                            If sMsgDay2 = "sim" Then
                                ' Shown only while sMsgDay2 is "sim"; choosing Cancel turns it
                                ' off, and the remaining assets are then corrected without the
                                ' message.
                                result = MessageBox.Show("Nesta nota não há Day-Trade com " & sAatu & _
                                    ", portanto não teria que existir operação com " & sAatu & _
                                    " mostrando a letra ""D"" na coluna ""Comum/Day-Trade""." & vbCrLf & vbCrLf & _
                                    "A operação será corrigida para ""Comum"", ""C""." & vbCrLf & vbCrLf & _
                                    vbCrLf & _
                                    "Clique ""Cancelar"" - para fazer as próximas correções deste tipo sem repetir esta mensagem.", _
                                    "Day-Trade  INCORRETO  nesta nota", _
                                    MessageBoxButtons.OKCancel, MessageBoxIcon.None, _
                                    MessageBoxDefaultButton.Button1)
                                If result = Windows.Forms.DialogResult.Cancel Then
                                    sMsgDay2 = "nao"
                                End If
                                ' DoEvents lets the form repaint after the dialog closes, before
                                ' the loops go on.
                                My.Application.DoEvents()
                            End If
                            For y = 0 To iPrN - 1
                                If tbDGClon.Rows(y).Item(3).ToString = sAatu Then
                                    tbDGClon.Rows(y).Item(4) = "C"
                                End If
                            Next
                        Else
                            If sMsgDayT = "sim" Then
                                result = MessageBox.Show("Há um Day-Trade incorreto de " & CStr(iDifer) & " " & sAatu & _
                                    ", e será corrigido." & vbCrLf & vbCrLf & _
                                    "As quantidades com a letra ""D"" na coluna ""Comum/Day-Trade"" são:" & vbCrLf & _
                                    "          ""COMPRADAS"" --> Qtd = " & tbDayTra.Rows(x).Item(4).ToString & vbCrLf & _
                                    "          ""VENDIDAS""   --> Qtd = " & CStr(-1 * tbDayTra.Rows(x).Item(5)) & vbCrLf & _
                                    "As quantidades são desiguais, ou falta a letra ""D"" em ""Comum/Day-Trade""." & vbCrLf & vbCrLf & _
                                    "Para Day-Trade também são consideradas os ""EXERC OPC"", se houver." & vbCrLf & vbCrLf & _
                                    vbCrLf & _
                                    "Clique ""Cancelar"" - para fazer as próximas correções deste tipo sem repetir esta mensagem.", _
                                    "Day-Trade  INCORRETO  nesta nota", _
                                    MessageBoxButtons.OKCancel, MessageBoxIcon.None, _
                                    MessageBoxDefaultButton.Button1)
                                If result = Windows.Forms.DialogResult.Cancel Then
                                    sMsgDayT = "nao"
                                End If
                                My.Application.DoEvents()
                            End If
                            ' Faco DayTrade para Compra e para Venda - Sempre TEM compra e Venda
                            If iDifer <> CInt(tbDayTra.Rows(x).Item(4)) Then
                                ' The buy side is walked only when its "D" total is off. In sorted
                                ' order, the asset's stock-market buys are marked "D" until their
                                ' quantities reach iDifer; once that is reached sDayTrade is
                                ' "sim", and every later buy becomes "C".
                                sDayTrade = "nao"
                                For y = 0 To iPrN - 1
                                    If tbDGClon.Rows(y).Item(3).ToString = sAatu Then
                                        If tbDGClon.Rows(y).Item(0).ToString = "C" Then
                                            DC_DT = tbDGClon.Rows(y).Item(1).ToString
                                            ' Idem do From acima. So operacoes da bolsa
                                            If DC_DT = "VISTA" Or DC_DT = "FRACIONARIO" Or DC_DT = "OPCAO DE COMPRA" Or DC_DT = "OPCAO DE VENDA" Or _
                                                (InStr(DC_DT, "EXERC OPC") = 1) Then
                                                If sDayTrade = "sim" Then
                                                    tbDGClon.Rows(y).Item(4) = "C"
                                                Else
                                                    ' é "D" Day-Trade
                                                    tbDGClon.Rows(y).Item(4) = "D"
                                                    ' iDTD started from 0 for this asset, so existing
                                                    ' "D" marks are ignored and recounted in sorted
                                                    ' order.
                                                    iDTD = iDTD + CInt(tbDGClon.Rows(y).Item(5))
                                                    If iDTD = iDifer Then
                                                        sDayTrade = "sim"
                                                    ElseIf iDTD > iDifer Then
                                                        ' Overshoot splits the row: with iDifer 100 and buys
                                                        ' of 60 and 80 in sort order, iDTD is 140 after the
                                                        ' second buy, so iDT = 40; that row keeps 40 as "D"
                                                        ' and a new "C" row of 40 is added.
                                                        iDT = iDTD - iDifer
                                                        ' The value moves in proportion to quantity: 40 of
                                                        ' 80 units worth 1200 moves 600 to the new row and
                                                        ' leaves 600 on the original.
                                                        dValDC = CDbl(iDT) / CInt(tbDGClon.Rows(y).Item(5)) * CDbl(tbDGClon.Rows(y).Item(6))
                                                        tbDGClon.Rows(y).Item(4) = "D"
                                                        ' Quantity is stored as text with thousand
                                                        ' separators and value as text with two decimals,
                                                        ' matching how the grid rows are kept.
                                                        tbDGClon.Rows(y).Item(5) = Format(CDbl(tbDGClon.Rows(y).Item(5)) - iDT, "###,###,##0")
                                                        ' não pode cometer erro de arredondamento de centavos aqui.
                                                        tbDGClon.Rows(y).Item(6) = (CDbl(tbDGClon.Rows(y).Item(6)) - dValDC).ToString("N2")
                                                        ' tem que RETIFICAR os dados das linhas CLONE.   Aqui incerimos nova linha
                                                        iCorr = iCorr + 1
                                                        ' The new row goes at the end of tbDGClon, past
                                                        ' iPrN, so this loop never visits it; it keeps the
                                                        ' split row's column 2 and takes the next iCorr
                                                        ' number.
                                                        tbDGClon.Rows.Add("C", DC_DT, _
                                                                            tbDGClon.Rows(y).Item(2).ToString, _
                                                                            sAatu, _
                                                                            "C", _
                                                                            Format(CDbl(iDT), "###,###,##0"), _
                                                                            dValDC.ToString("N2"), CStr(iCorr))
                                                        sDayTrade = "sim"
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                Next
                            End If

                            ' Inserido em  04/04/13.      Deu erro
                            ' Faco DayTrade para Compra e para Venda - Sempre TEM compra e Venda
                            If iDifer <> -1 * CInt(tbDayTra.Rows(x).Item(5)) Then
                                ' tenho compra a mais, do que operacao de day-trade e devo transformar algumas em day-trade
                                sDayTrade = "nao"
                                ' Mirror of the buy side for sales ("V"), with sale quantities
                                ' negative: iDTV runs down from 0, and the target is reached when
                                ' -iDTV equals iDifer.
                                For y = 0 To iPrN - 1
                                    If tbDGClon.Rows(y).Item(3).ToString = sAatu Then
                                        If tbDGClon.Rows(y).Item(0).ToString = "V" Then
                                            DC_DT = tbDGClon.Rows(y).Item(1).ToString
                                            ' Idem do From acima. So operacoes da bolsa
                                            If DC_DT = "VISTA" Or DC_DT = "FRACIONARIO" Or DC_DT = "OPCAO DE COMPRA" Or DC_DT = "OPCAO DE VENDA" Or _
                                                (InStr(DC_DT, "EXERC OPC") = 1) Then
                                                If sDayTrade = "sim" Then
                                                    tbDGClon.Rows(y).Item(4) = "C"
                                                Else
                                                    ' é "D" Day-Trade
                                                    tbDGClon.Rows(y).Item(4) = "D"
                                                    iDTV = iDTV + CInt(tbDGClon.Rows(y).Item(5))
                                                    If iDifer = -1 * iDTV Then
                                                        sDayTrade = "sim"
                                                    ElseIf -1 * iDTV > iDifer Then
                                                        ' Example: with iDifer 100 and sales of -60 and -80,
                                                        ' iDTV is -140 after the second sale, so iDC = -40;
                                                        ' that row keeps -40 as "D" and a new "C" row of -40
                                                        ' holds the rest.
                                                        iDC = iDTV + iDifer
                                                        ' Same proportional split as for buys; both
                                                        ' quantities are negative, so the ratio is positive,
                                                        ' e.g. -40 / -80 of the value.
                                                        dValDC = CDbl(iDC) / CInt(tbDGClon.Rows(y).Item(5)) * CDbl(tbDGClon.Rows(y).Item(6))
                                                        tbDGClon.Rows(y).Item(4) = "D"
                                                        ' Unlike the buy side, the remaining value is passed
                                                        ' through Decimal before it is formatted.
                                                        tbDGClon.Rows(y).Item(5) = Format(CDbl(tbDGClon.Rows(y).Item(5)) - iDC, "###,###,##0")
                                                        ' não pode cometer erro de arredondamento de centavos aqui.
                                                        tbDGClon.Rows(y).Item(6) = CDec(CDbl(tbDGClon.Rows(y).Item(6)) - dValDC).ToString("N2")
                                                        ' tem que RETIFICAR os dados das linhas CLONE.   Aqui incerimos nova linha
                                                        iCorr = iCorr + 1
                                                        tbDGClon.Rows.Add("V", DC_DT, _
                                                                            tbDGClon.Rows(y).Item(2).ToString, _
                                                                            sAatu, _
                                                                            "C", _
                                                                            Format(CDbl(iDC), "###,###,##0"), _
                                                                            dValDC.ToString("N2"), CStr(iCorr))
                                                        sDayTrade = "sim"
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                Next
                            End If

                        End If
                        ' Set for every asset that failed the test, including those whose
                        ' day-trade quantity was 0.
                        sFound = "sim"
                    End If
                Next
            End If
            ' ============================================
            If sFound = "sim" Then
                ' Inseri em tbDGClon. Agora tenho que Atualizar em tbDGrid2
                iPrN = tbDGClon.Rows.Count
                ' Binding and sorting by DC let the rows be read back from the grid in that order
                ' before tbDGrid2 is rebuilt.
                Me.DGV.DataSource = tbDGClon
                tbDGClon.DefaultView.Sort = "DC ASC"
                ' tbDGrid2 is emptied before it is refilled, so from here on the corrected rows
                ' replace the original ones for the routines that follow.
                tbDGrid2.Clear()
                Dim tbDataAux(7) As String
                ' Only columns 0 to 6 are copied; column 7 is rebuilt from column 0, which
                ' replaces the row numbers used during the correction.
                For x = 0 To iPrN - 1
                    For y = 0 To 6
                        tbDataAux(y) = DGV.Rows(x).Cells(y).Value.ToString
                    Next
                    ' Inverte a coluna DC.  D passa a ser C e C passa a ser D
                    If tbDataAux(0) = "C" Then
                        tbDataAux(7) = "D"
                    Else
                        tbDataAux(7) = "C"
                    End If
                    tbDGrid2.Rows.Add(tbDataAux)
                Next
                ' The working copy is cleared so the next call starts empty.
                tbDGClon.Clear()
                ' Both routines run on the rewritten tbDGrid2 to redisplay the operations and
                ' recompute the note's values.
                PREENCHER_DataGrid()
                PREENCHER_VALOR_DAS_OPERACOES_E_VALOR_LIQUIDO()
                ' The user is asked only when sTemOpca is "sim"; answering No does not restore the
                ' previous rows, it only makes the caller receive "EXIT_FUNCTION".
                If sTemOpca = "sim" Then
                    result = MessageBox.Show("A nota foi corrigida. " & vbCrLf & vbCrLf & _
                        "Você aceita as alterações feitas?  ", "Re-arranjou as operações do Day-Trade", _
                        MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                    If result = Windows.Forms.DialogResult.No Then
                        sDayTra = "EXIT_FUNCTION"
                    End If
                End If
            End If
        End If
        Return sDayTra
    End Function

    'Totais Verificados Antes de Inserir a nota
    Private Function VERIFICAR_TOTAIS_ANTES_DE_INSERIR() As String
        ' A maioria dos problemas  (na entrada de dados da Nota de Corretagem)
        ' só ocorrem se o TextBox34 corres. ao Tot-CBLC, é 0. Zero ou vazio.
        VERIFICAR_TOTAIS_ANTES_DE_INSERIR = "TOTAIS COM PROBLEMA"
        ' The result starts as failure; the ElseIf chain stops at the first failing field and
        ' shows its message, often also focusing that field, so only a note passing every check
        ' reaches "TOTAIS CORRETOS".
        If TBoxVrTOp.Text = "" Or Not IsNumeric(TBoxVrTOp.Text) Then
            MsgBox("O campo  ""Valor das operações + Compras + Vendas""  (na cor VERDE) está vazio.  " & vbCrLf & vbCrLf & _
                   "Existe algum erro. " & vbCrLf & vbCrLf & _
                   "Compare os dados deste formulário com os dados da nota em PDF. " & _
                   "Se não for possível corrigir, delete a nota e depois insira novamente.", _
                   vbOKOnly, "Verifique a nota de número " & TBoxNN.Text)

        ElseIf TextVLOp.Text = "" Or Not IsNumeric(TextVLOp.Text) Then
            MsgBox("O campo  ""Valor líquido das operações""  (na cor VERDE) está vazio.  " & vbCrLf & vbCrLf & _
                   "Existe algum erro. " & vbCrLf & vbCrLf & _
                   "Compare os dados deste formulário com os dados da nota em PDF. " & _
                   "Se não for possível corrigir, delete a nota e depois insira novamente.", _
                   vbOKOnly, "Verifique a nota de número " & TBoxNN.Text)
        ElseIf LbDCliq.Text = "" Then
            MsgBox("Esta nota não informa se o ""Valor líquido das operações""  (na cor VERDE) é Débito ou Crédito:  ""D/C"". " & vbCrLf & vbCrLf & _
                   "Existe algum erro. " & vbCrLf & vbCrLf & _
                   "Compare os dados deste formulário com os dados da nota em PDF. " & _
                   "Se não for possível corrigir, delete a nota e depois insira novamente.", _
                   vbOKOnly, "Verifique a nota de número " & TBoxNN.Text)
        ElseIf TBoxCBLC.Text = "" Or Not IsNumeric(TBoxCBLC.Text) Then
            ' Com Despesas e Corretagem os números não fecham com os arrendondamentos perfeitos

            MsgBox("O campo  ""Tot. CBLC = VL - Tx...""  está vazio.  Veja a nota em PDF." & vbCrLf & vbCrLf & _
                "Este campo corresponde ao ""Valor Líquido das Operações"" descontado da ""Taxa de Liquidação"" e da ""Taxa de Registro""." & vbCrLf & vbCrLf & _
                "" & vbCrLf & _
                "Se você não sabe qual é este valor, poderá digitar o mesmo ""Valor líquido das operações"", com isso as taxas de liquidação e registro valerão zero.", _
                vbInformation, "VERIFIQUE A NOTA EM PDF DE NÚMERO " & TBoxNN.Text)
            ' Focus moves to the field so the missing value can be typed at once.
            TBoxCBLC.Focus()
        ElseIf CBoxDC3.Text = "" Then
            MsgBox("Está vazio o campo  ""D/C""  do  ""Tot. CBLC = VL - Tx...""." & " ", _
                vbInformation, "VERIFIQUE A NOTA EM PDF DE NÚMERO " & TBoxNN.Text)
            CBoxDC3.Focus()
            ' A comparação entre Tot-CBLC e VLausRese (Valor das operações...) deve ser feita com mais de 1 casa de Diferença.
        ElseIf Math.Abs(CDbl(TextVLOp.Text) - CDbl(TBoxCBLC.Text)) > (0.002 * CDbl(TBoxVrTOp.Text)) Then
            ' By this point the three fields have passed their IsNumeric checks, so CDbl gets
            ' numeric text. The allowed gap is 0.2% of the operations value: with 10000 the limit
            ' is 20, so a net value of 9980 against a CBLC total of 9955 (gap 25) is rejected.
            MsgBox("A diferença entre o  ""Valor líquido das operações"" e o ""Tot. CBLC""  está fora do razoável (+ de 0,2%), considerando o ""Valor das operações""  (Compras + Vendas)." & _
                    vbCrLf & vbCrLf & _
                    "Existe algum erro não identificado. O procedimento foi interrompido! " & vbCrLf & vbCrLf & _
                    "Compare os dados deste formulário com os dados da nota em PDF. " & _
                    "Se não for possível corrigir, delete a nota e depois insira novamente.", _
                    vbInformation, "VERIFIQUE A NOTA EM PDF DE NÚMERO " & TBoxNN.Text)
        ElseIf TBoxBOVE.Text = "" Or Not IsNumeric(TBoxBOVE.Text) Then
            MsgBox("O campo  ""Tot. SOMA""  está vazio.    ", _
                    vbOKOnly, "Verifique a nota em PDF de número " & TBoxNN.Text)
            TBoxBOVE.Focus()
        ElseIf TBoxCorr.Text = "" Then
            MsgBox("O campo  ""Corretagem""  está vazio.   ", _
                    vbOKOnly, "Verifique a nota em PDF de número " & TBoxNN.Text)
            TBoxCorr.Focus()
        ElseIf TBoxVLiqNota.Text = "" Or Not IsNumeric(TBoxVLiqNota.Text) Then
            MsgBox("O campo  ""Valor líquido da nota""  está vazio.   ", _
                    vbOKOnly, "Verifique a nota em PDF de número " & TBoxNN.Text)
            TBoxVLiqNota.Focus()
        ElseIf CBoxDC2.Text = "" Then
            MsgBox("O campo de  ""D/C""  do  ""Valor Líquido da Nota""  está vazio.   ", _
                    vbOKOnly, "Verifique a nota em PDF de número " & TBoxNN.Text)
            CBoxDC2.Focus()
        ElseIf TBoxVLiqNota.Text <> TBcontrole.Text Or CBoxDC2.Text <> LbControle.Text Then
            ' The values are compared as text, so the net value and the closing control must be
            ' written identically, and their D/C choices must match as well.
            MsgBox("O  ""Valor líquido da nota""  e  ""Controle do fechamento""  estão diferentes ..." & vbCrLf & _
                   "Eles precisam estar iguais." & _
                  vbCrLf & vbCrLf & vbCrLf & vbCrLf & _
                  "1 - Pode ser que o valor do ""IRRF Day-Trade"", ou do ""ISS"", NÃO foi descontado do ""Valor líquido da nota"". Veja o que acontece quando você põe ou tira a letra ""D"" (Débito). " & vbCrLf & vbCrLf & _
                  "2 - Use o campo ""Outras"" e seu ""D/C"" para fazer pequenos ajustes, e assim zerar a ""Diferença""." & vbCrLf & vbCrLf & _
                  "3 - Ou pode ter havido algum erro na inserção dos dados. Isto fica evidenciado nos campos com a COR VERDE, que devem ser IGUAIS aos valores que estão na nota de corretagem.", _
                    vbExclamation, "Verifique a nota em PDF de número " & TBoxNN.Text)
        Else
            ' Reached only when none of the checks above failed.
            VERIFICAR_TOTAIS_ANTES_DE_INSERIR = "TOTAIS CORRETOS"
        End If
    End Function
End Class
