' Totals the financial position table by market and side, and checks the operations of one futures
' brokerage note against that position. PREENCHER_TOTAIS sums the value column of tbPosFin into
' form-level numeric fields and their formatted string twins. COLHER_OPERACOES_DA_NOTA_FUTURO
' reads the rows of note sNNotaFu in tbOper2, starting at row iW, and condenses them into
' tbAjuste. It then compares tbAjuste with tbPosFin. On the first inconsistency it hands the note
' to F3NCorretagem_2 with a fato code, sets the shared sAbort to "sim" and closes this form.
Partial Public Class F5Apuracao
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Rebuilds every total from zero on each call, so it can be rerun after tbPosFin changes
    ''' without double counting. Column 1 picks the market and column 0 the side: "C" counts as a
    ''' purchase and any other value as a sale. Column 5 is the amount added.
    ''' </summary>
    Sub PREENCHER_TOTAIS()
        Dim sValor As String
        dCaVista = 0
        dVaVista = 0
        dCOpcao = 0
        dVOpcao = 0
        dCTermo = 0
        dCFuturo = 0
        dVFuturo = 0
        dCdeFII = 0
        ' The string totals start as "0,00", so an empty tbPosFin still leaves displayable values.
        sCaVista = "0,00"
        sVaVista = "0,00"
        sCOpcao = "0,00"
        sVOpcao = "0,00"
        sCTermo = "0,00"
        sCFuturo = "0,00"
        sVFuturo = "0,00"
        sCdeFII = "0,00"
        sValor = ""
        iCntPosF = tbPosFin.Rows.Count
        If iCntPosF > 0 Then
            For i = 0 To iCntPosF - 1

                sValor = tbPosFin.Rows(i).Item(1)
                Select Case sValor

                    Case "VISTA"
                        If CStr(tbPosFin.Rows(i).Item(0)) = "C" Then
                            ' Cash-market purchases whose column 3 starts with "FII" are kept
                            ' apart in dCdeFII. Sales of those rows still fall into dVaVista.
                            If Microsoft.VisualBasic.Left(tbPosFin.Rows(i).Item(3), 3) = "FII" Then
                                dCdeFII = dCdeFII + CDbl(tbPosFin.Rows(i).Item(5))
                            Else
                                dCaVista = dCaVista + CDbl(tbPosFin.Rows(i).Item(5))
                            End If
                        Else
                            dVaVista = dVaVista + CDbl(tbPosFin.Rows(i).Item(5))
                        End If
                    ' Call and put options share the same purchase and sale totals.
                    Case "OPCAO DE COMPRA"
                        If CStr(tbPosFin.Rows(i).Item(0)) = "C" Then
                            dCOpcao = dCOpcao + CDbl(tbPosFin.Rows(i).Item(5))
                        Else
                            dVOpcao = dVOpcao + CDbl(tbPosFin.Rows(i).Item(5))
                        End If
                    Case "OPCAO DE VENDA"
                        If CStr(tbPosFin.Rows(i).Item(0)) = "C" Then
                            dCOpcao = dCOpcao + CDbl(tbPosFin.Rows(i).Item(5))
                        Else
                            dVOpcao = dVOpcao + CDbl(tbPosFin.Rows(i).Item(5))
                        End If
                    ' TERMO rows are summed into dCTermo whatever their side.
                    Case "TERMO"
                        dCTermo = dCTermo + CDbl(tbPosFin.Rows(i).Item(5))
                    ' Any market not named above lands in the futures totals, not only rows marked
                    ' as futures.
                    Case Else
                        If CStr(tbPosFin.Rows(i).Item(0)) = "C" Then
                            dCFuturo = dCFuturo + CDbl(tbPosFin.Rows(i).Item(5))
                        Else
                            dVFuturo = dVFuturo + CDbl(tbPosFin.Rows(i).Item(5))
                        End If
                End Select
                ' Formatting runs after every row, so the strings hold the final sums only once
                ' the loop ends. The pattern groups thousands and keeps two decimals in the
                ' current culture; for example, 1234.5 becomes 1.234,50 under a Brazilian culture.
                sCaVista = Format(dCaVista, "###,###,##0.00")
                sVaVista = Format(dVaVista, "###,###,##0.00")
                sCOpcao = Format(dCOpcao, "###,###,##0.00")
                sVOpcao = Format(dVOpcao, "###,###,##0.00")
                sCTermo = Format(dCTermo, "###,###,##0.00")
                sCFuturo = Format(dCFuturo, "###,###,##0.00")
                sVFuturo = Format(dVFuturo, "###,###,##0.00")
                sCdeFII = Format(dCdeFII, "###,###,##0.00")
            Next
        End If
    End Sub
    ''' <summary>
    ''' Builds tbAjuste from the note's rows, then runs three checks in order. The first runs on
    ''' each row while collecting, the second compares every "A" row with the purchased position,
    ''' and the third compares purchased future positions with tbAjuste. The first failing check
    ''' redirects and exits, so later checks run only when earlier ones pass.
    ''' </summary>
    Private Sub COLHER_OPERACOES_DA_NOTA_FUTURO()
        Dim sAcaoF As String
        Dim iflag2 As String
        Dim iflag3 As String
        Dim iflag4 As String
        Dim sTP1 As String
        Dim sAcao1 As String
        Dim sData1 As String
        Dim iQtd4 As Integer
        Dim iCntAju As Integer
        Dim sCV1 As String
        Dim sTP111 As String
        Dim imask As Integer
        Dim sTPac As String
        Dim sPreco As String
        Dim sAcaoP As String
        Dim sCIX As String
        Dim sVCv As String
        Dim sAjuste3 As String

        ' COLHER TODAS AS OPERACOES COM OS MESMOS DADOS DO PREGAO E DO TIPO DE INVESTIMENTO
        '==============================================================================
        tbAjuste.Clear()
        sCIX = ""
        sTP111 = tbOper2.Rows(iW).Item(4).ToString
        sPreco = ""
        sAcaoP = ""
        iflag2 = "nao"
        sAjuste3 = ""
        iQtd4 = 0
        sAcaoF = ""
        sTPac = ""
        sTP1 = ""
        sVCv = ""
        sCV1 = ""
        sData1 = ""
        sAcao1 = ""

        ' sCIX takes the last two characters of the first row's asset code when they are "C"
        ' followed by a digit; for example, "ABCC2" gives "C2". Codes of two characters or fewer,
        ' or with other endings, leave it empty. The third check only looks at positions with the
        ' same suffix.
        If Len(sTP111) > 2 Then
            sAjuste3 = Microsoft.VisualBasic.Right(sTP111, 2)
            If Microsoft.VisualBasic.Left(sAjuste3, 1) = "C" And IsNumeric(Microsoft.VisualBasic.Right(sAjuste3, 1)) Then
                sCIX = sAjuste3
            Else
                sCIX = ""
            End If
        End If

        ' The note's rows are expected to be contiguous from iW. The first row with another note
        ' number ends the loop by pushing ix to its last value.
        For ix = iW To iCntOp - 1
            If sNNotaFu = tbOper2.Rows(ix).Item(0).ToString Then
                sTP111 = tbOper2.Rows(ix).Item(4).ToString
                sTP1 = tbOper2.Rows(ix).Item(1).ToString
                sTPac = tbOper2.Rows(ix).Item(3).ToString
                sVCv = tbOper2.Rows(ix).Item(5).ToString
                sCV1 = tbOper2.Rows(ix).Item(6).ToString

                ' Rows whose asset code starts with "O ", or whose column 3 reads "AVISTA", are
                ' skipped. For the remaining rows, column 3 is converted to a date.
                If Not Microsoft.VisualBasic.Left(sTP111, 2) = "O " And Not sTPac = "AVISTA" Then

                    ' An operation dated before sOper(10) sends the note back with fato2. Every
                    ' redirect follows the same steps: close the progress form, and open
                    ' F3NCorretagem_2 on this note with a fato code, a quantity or "0" in sPreco,
                    ' and the asset. Then mark sAbort and close this form.
                    If CType(sTPac, Date) < CType(sOper(10), Date) Then
                        sQueFato = "fato2"
                        sPreco = "0"
                        sAcaoP = sTP111
                        F6Processando.Close()
                        F3NCorretagem_2.Show()
                        F3NCorretagem_2.ACESSAR_NOTA_PARA_ALTERAR_NOTA_FUTURO(sNNotaFu, sQueFato, sPreco, sAcaoP)
                        sAbort = "sim"
                        Me.Close()
                        Exit Sub
                    End If
                    ' tbAjuste rows hold the asset, the kind (A, N or L), the quantity, column 1
                    ' of the operation and its date. An asset may appear only once with kind "A";
                    ' a second one triggers fato1.
                    If sVCv = "A" Then
                        iCntAju = tbAjuste.Rows.Count
                        If iCntAju > 0 Then
                            For iz = 0 To iCntAju - 1
                                If sTP111 = tbAjuste.Rows(iz).Item(0).ToString And tbAjuste.Rows(iz).Item(1).ToString = "A" Then
                                    sQueFato = "fato1"
                                    sPreco = "0"
                                    sAcaoP = sTP111
                                    F6Processando.Close()
                                    F3NCorretagem_2.Show()
                                    F3NCorretagem_2.ACESSAR_NOTA_PARA_ALTERAR_NOTA_FUTURO(sNNotaFu, sQueFato, sPreco, sAcaoP)
                                    sAbort = "sim"
                                    Me.Close()
                                    Exit Sub
                                End If
                            Next
                        End If

                        tbAjuste.Rows.Add(sTP111, "A", sCV1, sTP1, sTPac)
                    ElseIf sVCv = "N" Then

                        ' N rows for the same asset are merged by adding quantities. For example,
                        ' stored "5" plus "-8" gives "-3", and column 3 becomes "V"; a sum of zero
                        ' leaves column 3 as it was. Both quantities must convert with CInt.
                        iCntAju = tbAjuste.Rows.Count
                        If iCntAju > 0 Then
                            iflag2 = "nao"
                            iQtd4 = 0
                            For z1 = 0 To iCntAju - 1
                                If sTP111 = tbAjuste.Rows(z1).Item(0).ToString And tbAjuste.Rows(z1).Item(1).ToString = "N" Then
                                    iflag2 = "sim"
                                    iQtd4 = CInt(sCV1) + CInt(tbAjuste.Rows(z1).Item(2))
                                    tbAjuste.Rows(z1).Item(2) = CStr(iQtd4)
                                    If iQtd4 > 0 Then
                                        tbAjuste.Rows(z1).Item(3) = "C"
                                    ElseIf iQtd4 < 0 Then
                                        tbAjuste.Rows(z1).Item(3) = "V"
                                    End If
                                    ' Setting z1 to the last index stops the search after the
                                    ' first match.
                                    z1 = iCntAju - 1
                                End If
                            Next
                        End If

                        If iflag2 = "nao" Then
                            tbAjuste.Rows.Add(sTP111, "N", sCV1, sTP1, sTPac)
                        End If

                    ElseIf sVCv = "L" Then

                        ' L rows merge the same way as N rows, keyed by asset and kind "L".
                        iCntAju = tbAjuste.Rows.Count
                        If iCntAju > 0 Then
                            iflag2 = "nao"
                            iQtd4 = 0
                            For z1 = 0 To iCntAju - 1
                                If sTP111 = tbAjuste.Rows(z1).Item(0).ToString And tbAjuste.Rows(z1).Item(1).ToString = "L" Then
                                    iflag2 = "sim"
                                    iQtd4 = CInt(sCV1) + CInt(tbAjuste.Rows(z1).Item(2))
                                    tbAjuste.Rows(z1).Item(2) = CStr(iQtd4)
                                    If iQtd4 > 0 Then
                                        tbAjuste.Rows(z1).Item(3) = "C"
                                    ElseIf iQtd4 < 0 Then
                                        tbAjuste.Rows(z1).Item(3) = "V"
                                    End If
                                    z1 = iCntAju - 1
                                End If
                            Next
                        End If

                        If iflag2 = "nao" Then
                            tbAjuste.Rows.Add(sTP111, "L", sCV1, sTP1, sTPac)
                        End If

                    End If

                End If
            Else
                ix = iCntOp - 1
            End If
        Next

        ' VERIFICAR SE EXISTEM EXERCICIO SEM FUTURO
        '===============================================================
        iCntAju = tbAjuste.Rows.Count
        If iCntAju > 0 Then
            ' Each "A" row needs a purchased tbPosFin row (column 6 "C") with the same asset in
            ' column 3 and the same quantity in column 4. A different quantity gives fato4, with
            ' the position quantity in sPreco; no matching row gives fato6. When tbPosFin is
            ' empty, this check is skipped.
            For ixy = 0 To iCntAju - 1
                sVCv = tbAjuste.Rows(ixy).Item(1).ToString
                If sVCv = "A" Then
                    sTP111 = tbAjuste.Rows(ixy).Item(0).ToString
                    sCV1 = tbAjuste.Rows(ixy).Item(2).ToString
                    sTP1 = tbAjuste.Rows(ixy).Item(3).ToString
                    sTPac = tbAjuste.Rows(ixy).Item(4).ToString

                    iCntPosF = tbPosFin.Rows.Count
                    If iCntPosF > 0 Then
                        iflag4 = "nao"
                        For ixy6 = 0 To iCntPosF - 1
                            If sTP111 = tbPosFin.Rows(ixy6).Item(3).ToString And tbPosFin.Rows(ixy6).Item(6).ToString = "C" Then
                                iflag4 = "sim"
                                sAcaoF = tbPosFin.Rows(ixy6).Item(4).ToString
                                If CType(sAcaoF, Integer) <> CType(sCV1, Integer) Then
                                    sQueFato = "fato4"
                                    sPreco = sAcaoF
                                    sAcaoP = sTP111
                                    F6Processando.Close()
                                    F3NCorretagem_2.Show()
                                    F3NCorretagem_2.ACESSAR_NOTA_PARA_ALTERAR_NOTA_FUTURO(sNNotaFu, sQueFato, sPreco, sAcaoP)
                                    sAbort = "sim"
                                    Me.Close()
                                    Exit Sub
                                Else
                                    ' The first matching position with an equal quantity settles
                                    ' this asset.
                                    ixy6 = iCntPosF - 1
                                End If
                            End If
                        Next
                        If iflag4 = "nao" Then
                            sQueFato = "fato6"
                            sPreco = "0"
                            sAcaoP = sTP111
                            F6Processando.Close()
                            F3NCorretagem_2.Show()
                            F3NCorretagem_2.ACESSAR_NOTA_PARA_ALTERAR_NOTA_FUTURO(sNNotaFu, sQueFato, sPreco, sAcaoP)
                            sAbort = "sim"
                            Me.Close()
                            Exit Sub
                        End If
                    End If
                End If
            Next


            ' PROCURAR NA POSICAO FINANCEIRA SE TEM FUTURO CONTENDO ESSA 
            ' COMPOSICAO COM POSICAO FINANCEIRA COMPRADA HOJE
            '=============================================================
            iCntPosF = tbPosFin.Rows.Count
            ' This check is reached only when tbAjuste has rows. It covers purchased FUTURO
            ' positions whose code does not start with "O " and whose column 2 is not "AVISTA".
            If iCntPosF > 0 Then
                For i = 0 To iCntPosF - 1
                    If tbPosFin.Rows(i).Item(1).ToString = "FUTURO" And tbPosFin.Rows(i).Item(6).ToString = "C" And Not Microsoft.VisualBasic.Left(tbPosFin.Rows(i).Item(3).ToString, 2) = "O " And Not tbPosFin.Rows(i).Item(2).ToString = "AVISTA" Then
                        sTPac = tbPosFin.Rows(i).Item(3).ToString
                        sAjuste3 = ""
                        imask = 0
                        imask = Len(sTPac)
                        ' sPreco is reused here to hold the position's suffix, built by the same
                        ' rule as sCIX. Only positions whose suffix equals sCIX are checked, so
                        ' when sCIX is empty, a longer code without a C-digit ending matches.
                        If imask > 2 Then
                            sAjuste3 = Microsoft.VisualBasic.Right(sTPac, 2)
                            If Microsoft.VisualBasic.Left(sAjuste3, 1) = "C" And IsNumeric(Microsoft.VisualBasic.Right(sAjuste3, 1)) Then
                                sPreco = sAjuste3
                            Else
                                sPreco = ""
                            End If
                        End If

                        If sPreco = sCIX Then

                            sAcao1 = tbPosFin.Rows(i).Item(0).ToString
                            sData1 = tbPosFin.Rows(i).Item(2).ToString
                            sAcaoF = tbPosFin.Rows(i).Item(4).ToString
                            ' A blank quantity counts as zero, and zero positions are not checked
                            ' further.
                            If sAcaoF = "" Then
                                sAcaoF = "0"
                            End If

                            If CType(sAcaoF, Integer) <> 0 Then

                                ' A nonzero purchased position needs an "A" row for its asset in
                                ' tbAjuste; otherwise the note goes back with fato4 and the
                                ' position quantity.
                                iflag3 = "nao"
                                iCntAju = tbAjuste.Rows.Count
                                If iCntAju > 0 Then
                                    For iz = 0 To iCntAju - 1
                                        If sTPac = tbAjuste.Rows(iz).Item(0).ToString And tbAjuste.Rows(iz).Item(1).ToString = "A" Then
                                            iflag3 = "sim"
                                            iz = iCntAju - 1
                                        End If
                                    Next
                                End If
                                If iflag3 = "nao" Then
                                    sQueFato = "fato4"
                                    sPreco = sAcaoF
                                    sAcaoP = sTPac
                                    F6Processando.Close()
                                    F3NCorretagem_2.Show()
                                    F3NCorretagem_2.ACESSAR_NOTA_PARA_ALTERAR_NOTA_FUTURO(sNNotaFu, sQueFato, sPreco, sAcaoP)
                                    sAbort = "sim"
                                    Me.Close()
                                    Exit Sub
                                End If

                                ' For a position dated sOper(10), any "L" row of the asset must
                                ' hold the position quantity with the opposite sign. A position of
                                ' 10 accepts -10, but -7 gives fato3.
                                If CType(sData1, Date) = CType(sOper(10), Date) Then
                                    iflag3 = "nao"
                                    For iz1 = 0 To iCntAju - 1
                                        If sTPac = tbAjuste.Rows(iz1).Item(0).ToString And tbAjuste.Rows(iz1).Item(1).ToString = "L" And Not CType(sAcaoF, Integer) = CType(tbAjuste.Rows(iz1).Item(2).ToString, Integer) * -1 Then
                                            iflag3 = "sim"
                                            sQueFato = "fato3"
                                            sPreco = sAcaoF
                                            sAcaoP = sTPac

                                            F6Processando.Close()
                                            F3NCorretagem_2.Show()
                                            F3NCorretagem_2.ACESSAR_NOTA_PARA_ALTERAR_NOTA_FUTURO(sNNotaFu, sQueFato, sPreco, sAcaoP)
                                            sAbort = "sim"
                                            Me.Close()
                                            Exit Sub
                                        End If
                                    Next
                                End If

                            End If
                        End If
                    End If
                Next i
            End If
        End If

    End Sub

End Class
