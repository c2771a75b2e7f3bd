' Applies one brokerage-note operation, held in the shared sOper array, to the open-positions
' table tbPosFin and, when it reduces or closes a position, records the realized result in
' tbRealiz and tbReali2. The operation's net value is classified by market, added to the
' form-level gross totals, and then matched against an existing position by asset, market and
' buy/day-trade flag. Futures that are not tickers starting with "O " only accumulate until their
' quantity reaches zero. Every other market is either opened, increased, reduced, reversed or
' closed, using proportional cost. The caller must fill sOper and the tables first, because the
' method reads and mutates that shared state directly.
Option Strict Off
Option Explicit On

Partial Public Class F5Apuracao
    Inherits System.Windows.Forms.Form

#Region "Atualizar arquivos das Operações Finais e Resultados"
    Private Sub REALIZAR_A_OPERACAO()

#Region "Guarda Valores"
        ' sOp_Val1 and dValLuqAtual act as "sim"/"nao" flags. They record whether a matching
        ' position exists and whether a realized result must be written.
        Dim sOp_Val1, sOpValTotal() As String

        Dim dValLuqAtual As String = "nao"

        Dim iPosOpFin As Integer

        Dim iQtAtual As Integer
        Dim iQtOper As Integer
        Dim iQtTot As Integer
        Dim dValAtua As Double
        Dim dValOper As Double
        Dim dValTot As Double
        ' Realized result, kept as an N2-formatted string because it is written straight into the
        ' result tables.
        Dim dValLuqApurado As String = "0,00"
        ' Index of a fully closed position. It stays -1 unless the quantities cancel exactly, and
        ' the row is deleted only after the result rows have been added.
        Dim iPosFinTrS As Integer = -1

        Dim sTpMerca As String

        ' Matching key for the position side. For futures it is replaced below, so the A/N/L codes
        ' collapse into "C" and everything else into "D".
        Dim sCv As String = sOper(5)

        Dim i As Integer
        Dim gg, hh As Integer
#End Region

#Region "Preenchimento dos Valores"

        iQtOper = CInt(sOper(6))

        ' sOper(9) must hold two amounts joined by "+". Both are subtracted from the gross value,
        ' so "1000" with "10+5" gives a net dValOper of 985.
        sOpValTotal = sOper(9).Split("+"c)
        dValOper = CDbl(sOper(7)) - CDbl(sOpValTotal(0)) - CDbl(sOpValTotal(1))
        sOpValTotal = Nothing

        sTpMerca = ""

        ' InStr(...) = 1 tests that the description starts with the keyword. Odd-lot and
        ' option-exercise trades are treated as spot.
        If InStr(sOper(2), "VISTA") = 1 Or InStr(sOper(2), "FRAC") = 1 Or InStr(sOper(2), "EXERC OPC") = 1 Then
            sTpMerca = "VISTA"
        ElseIf InStr(sOper(2), "OPCAO DE COMPRA") = 1 Then
            sTpMerca = "OPCAO DE COMPRA"
        ElseIf InStr(sOper(2), "OPCAO DE VENDA") = 1 Then
            sTpMerca = "OPCAO DE VENDA"
        ElseIf InStr(sOper(2), "TERMO") = 1 Then
            sTpMerca = "TERMO"
            ' On the "C" side, sOper(3) arrives as a day count and becomes the maturity date,
            ' counted from the trading date in sOper(10). The trading date is then kept in
            ' sDPregTe.
            If sOper(1) = "C" Then
                sOper(3) = Format(CDate(sOper(10)).AddDays(CInt(sOper(3))), "dd/MM/yyyy")
                sDPregTe = sOper(10)
            Else
                ' Otherwise sOper(3) arrives as "maturity=days". The trading date is recovered by
                ' going back that many days from the maturity.
                Dim sDPregTeTmp As String() = sOper(3).Split("="c)
                sOper(3) = sDPregTeTmp(0)
                sDPregTe = Format(CDate(sDPregTeTmp(0)).AddDays(-1 * CInt(sDPregTeTmp(1))), "dd/MM/yyyy")
                sDPregTeTmp = Nothing
            End If
        ElseIf sOper(2) = "FUTURO" Then
            sTpMerca = "FUTURO"
            Select Case sOper(5)
                Case "A"
                    sCv = "C"
                    ' Code "A" keeps the side "C" but zeroes the quantity, so only its value moves
                    ' the position.
                    iQtOper = 0
                Case "N"
                    sCv = "C"
                Case "L"
                    sCv = "C"
                Case Else
                    sCv = "D"
            End Select
        End If

        ' Adds the absolute gross value, before the deductions taken from sOper(9), to the running
        ' total for its market. Asset names starting "FII" get their own total, and "D" operations
        ' are counted separately from the others.
        Select Case sTpMerca
            Case "VISTA"
                If Strings.Left(sOper(4), 3) = "FII" Then
                    dFII = dFII + Math.Abs(CDbl(sOper(7)))
                Else
                    If sOper(5) = "D" Then
                        dVistaDT = dVistaDT + Math.Abs(CDbl(sOper(7)))
                    Else
                        dVistaCo = dVistaCo + Math.Abs(CDbl(sOper(7)))
                    End If
                End If
            Case "OPCAO DE COMPRA"
                If sOper(5) = "D" Then
                    dOpcaoDT = dOpcaoDT + Math.Abs(CDbl(sOper(7)))
                Else
                    dOpcaoCo = dOpcaoCo + Math.Abs(CDbl(sOper(7)))
                End If
            Case "OPCAO DE VENDA"
                If sOper(5) = "D" Then
                    dOpcaoDT = dOpcaoDT + Math.Abs(CDbl(sOper(7)))
                Else
                    dOpcaoCo = dOpcaoCo + Math.Abs(CDbl(sOper(7)))
                End If
            Case "TERMO"
                dTermoCo = dTermoCo + Math.Abs(CDbl(sOper(7)))
            Case "FUTURO"
                If sOper(5) = "D" Then
                    dFuturDT = dFuturDT + Math.Abs(CDbl(sOper(7)))
                Else
                    dFuturCo = dFuturCo + Math.Abs(CDbl(sOper(7)))
                End If
        End Select

        iPosOpFin = 0
        sOp_Val1 = "nao"

        iCntPosF = tbPosFin.Rows.Count

        If iCntPosF > 0 Then
            For i = 0 To iCntPosF - 1
                ' First match wins. A row matches on asset (col 3), market (col 1) and side key
                ' (col 6). Forward contracts must also match maturity (col 2) and start date (col
                ' 7), so each forward lot stays separate.
                If tbPosFin.Rows(i).Item(3).ToString = sOper(4) And tbPosFin.Rows(i).Item(1).ToString = sTpMerca And tbPosFin.Rows(i).Item(6).ToString = sCv Then
                    If sTpMerca = "TERMO" Then
                        If tbPosFin.Rows(i).Item(2).ToString = sOper(3) And tbPosFin.Rows(i).Item(7).ToString = sDPregTe Then
                            sOp_Val1 = "sim"
                            iPosOpFin = i
                            Exit For
                        End If
                    Else
                        sOp_Val1 = "sim"
                        iPosOpFin = i
                        Exit For
                    End If
                End If

            Next i
        End If

        If sOp_Val1 = "sim" Then
            iQtAtual = tbPosFin.Rows(iPosOpFin).Item(4)
            dValAtua = CDbl(tbPosFin.Rows(iPosOpFin).Item(5))

            ' Quantities and values are signed. Adding them lets the branches below tell apart
            ' growth (same sign) from reduction or reversal (opposite signs).
            iQtTot = iQtAtual + iQtOper
            dValTot = dValAtua + dValOper

            Dim sTicker As String = Strings.Left(sOper(4), 2)

            ' Matching futures, except tickers starting "O ", just accumulate quantity and value
            ' and take the latest trading date.
            If sOper(2) = "FUTURO" And Not sTicker = "O " Then

                tbPosFin.Rows(iPosOpFin).Item(4) = Format(CDbl(iQtTot), "###,###,##0")

                tbPosFin.Rows(iPosOpFin).Item(5) = Format(dValTot, "#,###,##0.00")
                tbPosFin.Rows(iPosOpFin).Item(7) = sOper(10)
                ' On "C" rows the direction column is re-derived from the sign of the running
                ' quantity.
                If sCv = "C" Then
                    If iQtTot >= 0 Then
                        tbPosFin.Rows(iPosOpFin).Item(0) = "C"
                    Else
                        tbPosFin.Rows(iPosOpFin).Item(0) = "V"
                    End If
                End If

                ' When the accumulated quantity is zero, the whole accumulated value becomes the
                ' result. In tbRealiz the "D" rows use the last column and the others use column
                ' 6. In tbReali2 the column also depends on whether the asset prefix equals
                ' sSete1, sSete2 or neither.
                If CInt(tbPosFin.Rows(iPosOpFin).Item(4)) = 0 Then

                    If tbPosFin.Rows(iPosOpFin).Item(6).ToString = "D" Then

                        tbRealiz.Rows.Add(sOper(10), sOper(0), sOper(4), "", "", "", "", "", "", "", tbPosFin.Rows(iPosOpFin).Item(5).ToString)

                        Select Case Strings.Left(sOper(4), 3)
                            Case sSete1
                                tbReali2.Rows.Add(sOper(10), sOper(0), sOper(4), "", "", "", "", "", "", "", "", "", tbPosFin.Rows(iPosOpFin).Item(5).ToString, "", "")
                            Case sSete2
                                tbReali2.Rows.Add(sOper(10), sOper(0), sOper(4), "", "", "", "", "", "", "", "", "", "", tbPosFin.Rows(iPosOpFin).Item(5).ToString, "")
                            Case Else
                                tbReali2.Rows.Add(sOper(10), sOper(0), sOper(4), "", "", "", "", "", "", "", "", "", "", "", tbPosFin.Rows(iPosOpFin).Item(5).ToString)
                        End Select

                    Else
                        tbRealiz.Rows.Add(sOper(10), sOper(0), sOper(4), "", "", "", tbPosFin.Rows(iPosOpFin).Item(5).ToString, "", "", "", "")

                        Select Case Strings.Left(sOper(4), 3)
                            Case sSete1
                                tbReali2.Rows.Add(sOper(10), sOper(0), sOper(4), "", "", "", tbPosFin.Rows(iPosOpFin).Item(5).ToString, "", "", "", "", "", "", "", "")
                            Case sSete2
                                tbReali2.Rows.Add(sOper(10), sOper(0), sOper(4), "", "", "", "", tbPosFin.Rows(iPosOpFin).Item(5).ToString, "", "", "", "", "", "", "")
                            Case Else
                                tbReali2.Rows.Add(sOper(10), sOper(0), sOper(4), "", "", "", "", "", tbPosFin.Rows(iPosOpFin).Item(5).ToString, "", "", "", "", "", "")
                        End Select
                    End If

                End If

                If iQtTot = 0 Then

                    ' Rebuilds tbPosFin without the closed row by copying the other rows into the
                    ' clone's schema and back. The file strFilename is rewritten only when at
                    ' least one row remains.
                    tbPFClon = tbPosFin.Clone
                    tbPFClon.Clear()

                    For gg = 0 To iCntPosF - 1
                        If Not gg = iPosOpFin Then
                            tbPFClon.Rows.Add(tbPosFin.Rows(gg).ItemArray)
                        End If
                    Next gg

                    tbPosFin.Clear()
                    iCntPosF = tbPFClon.Rows.Count
                    If iCntPosF > 0 Then
                        For hh = 0 To iCntPosF - 1
                            tbPosFin.Rows.Add(tbPFClon.Rows(hh).ItemArray)
                        Next hh

                        tbPosFin.WriteXml(strFilename)

                        tbPFClon.Clear()
                    End If
                End If

            ElseIf Math.Abs(iQtTot) = Math.Abs(iQtAtual) + Math.Abs(iQtOper) Then

                tbPosFin.Rows(iPosOpFin).Item(4) = Format(CDbl(iQtTot), "###,###,##0")
                tbPosFin.Rows(iPosOpFin).Item(5) = CDec(dValTot).ToString("N2")
                If sTpMerca = "TERMO" Then
                    tbPosFin.Rows(iPosOpFin).Item(7) = sDPregTe
                Else
                    tbPosFin.Rows(iPosOpFin).Item(7) = sOper(10)
                End If

            Else

#Region "Cálculo do Valor Líquido"

                dValLuqAtual = "sim"

                ' Partial close. The cost removed is proportional to the quantity closed. For
                ' example, holding 100 at -1000 and operating -40 for 480 gives dValAULua = 0.4 ×
                ' -1000 = -400, a result of 80, and a remaining position of 60 at -600.
                If Math.Abs(iQtOper) < Math.Abs(iQtAtual) Then
                    Dim dValAULua As Double

                    dValAULua = (Math.Abs(iQtOper) / Math.Abs(iQtAtual)) * dValAtua
                    dValLuqApurado = CDec(dValAULua + dValOper).ToString("N2")

                    tbPosFin.Rows(iPosOpFin).Item(4) = Format(CDbl(iQtTot), "###,###,##0")
                    tbPosFin.Rows(iPosOpFin).Item(5) = CDec(CDbl(tbPosFin.Rows(iPosOpFin).Item(5)) - dValAULua).ToString("N2")

                    If sTpMerca = "TERMO" Then
                        tbPosFin.Rows(iPosOpFin).Item(7) = sDPregTe
                    Else
                        tbPosFin.Rows(iPosOpFin).Item(7) = sOper(10)
                    End If

                ElseIf Math.Abs(iQtOper) > Math.Abs(iQtAtual) Then

                    Dim dValAULoper As Double

                    ' Reversal. The part of the operation beyond the old quantity opens the new
                    ' position at proportional value, and the rest is realized against the full
                    ' old cost. For example, 100 at -1000 followed by -150 for 1800 leaves -50
                    ' valued at 600 and a result of -1000 + 1200 = 200.
                    dValAULoper = Math.Abs(iQtTot) / Math.Abs(iQtOper) * dValOper
                    dValLuqApurado = CDec(dValAtua + (dValOper - dValAULoper)).ToString("N2")

                    ' After a reversal the row's direction column takes the operation's side.
                    tbPosFin.Rows(iPosOpFin).Item(0) = sOper(1)
                    tbPosFin.Rows(iPosOpFin).Item(4) = Format(CDbl(iQtTot), "###,###,##0")
                    tbPosFin.Rows(iPosOpFin).Item(5) = CDec(dValAULoper).ToString("N2")
                    If sTpMerca = "TERMO" Then
                        tbPosFin.Rows(iPosOpFin).Item(7) = sDPregTe
                    Else
                        tbPosFin.Rows(iPosOpFin).Item(7) = sOper(10)
                    End If

                Else

                    ' Exact close. The combined value is the result, and the row is only marked
                    ' here so it can be deleted after the result rows are written.
                    dValLuqApurado = CDec(dValTot).ToString("N2")
                    iPosFinTrS = iPosOpFin

                End If
#End Region

            End If

            If dValLuqAtual = "sim" Then

                ' Each market and side maps to its own column in tbRealiz (11 columns) and
                ' tbReali2 (15 columns). The first three columns are always trading date, note
                ' number and asset.
                Select Case sTpMerca
                    Case "VISTA"
                        If sCv = "C" Then
                            tbRealiz.Rows.Add(sOper(10), sOper(0), sOper(4), dValLuqApurado, "", "", "", "", "", "", "")
                            tbReali2.Rows.Add(sOper(10), sOper(0), sOper(4), dValLuqApurado, "", "", "", "", "", "", "", "", "", "", "")
                        Else
                            tbRealiz.Rows.Add(sOper(10), sOper(0), sOper(4), "", "", "", "", "", dValLuqApurado, "", "")
                            tbReali2.Rows.Add(sOper(10), sOper(0), sOper(4), "", "", "", "", "", "", "", dValLuqApurado, "", "", "", "")
                        End If
                    Case "OPCAO DE COMPRA"
                        If sCv = "C" Then
                            tbRealiz.Rows.Add(sOper(10), sOper(0), sOper(4), "", dValLuqApurado, "", "", "", "", "", "")
                            tbReali2.Rows.Add(sOper(10), sOper(0), sOper(4), "", dValLuqApurado, "", "", "", "", "", "", "", "", "", "")
                        Else
                            tbRealiz.Rows.Add(sOper(10), sOper(0), sOper(4), "", "", "", "", "", "", dValLuqApurado, "")
                            tbReali2.Rows.Add(sOper(10), sOper(0), sOper(4), "", "", "", "", "", "", "", "", dValLuqApurado, "", "", "")
                        End If
                    Case "OPCAO DE VENDA"
                        If sCv = "C" Then
                            tbRealiz.Rows.Add(sOper(10), sOper(0), sOper(4), "", dValLuqApurado, "", "", "", "", "", "")
                            tbReali2.Rows.Add(sOper(10), sOper(0), sOper(4), "", dValLuqApurado, "", "", "", "", "", "", "", "", "", "")
                        Else
                            tbRealiz.Rows.Add(sOper(10), sOper(0), sOper(4), "", "", "", "", "", "", dValLuqApurado, "")
                            tbReali2.Rows.Add(sOper(10), sOper(0), sOper(4), "", "", "", "", "", "", "", "", dValLuqApurado, "", "", "")
                        End If
                    Case "TERMO"
                        tbRealiz.Rows.Add(sOper(10), sOper(0), sOper(4), "", "", dValLuqApurado, "", "", "", "", "")
                        tbReali2.Rows.Add(sOper(10), sOper(0), sOper(4), "", "", dValLuqApurado, "", "", "", "", "", "", "", "", "")

                    Case "FUTURO"
                        If sCv = "C" Then
                            tbRealiz.Rows.Add(sOper(10), sOper(0), sOper(4), "", "", "", dValLuqApurado, "", "", "", "")
                            tbReali2.Rows.Add(sOper(10), sOper(0), sOper(4), "", "", "", "", "", dValLuqApurado, "", "", "", "", "", "")

                        Else
                            tbRealiz.Rows.Add(sOper(10), sOper(0), sOper(4), "", "", "", "", "", "", "", dValLuqApurado)
                            tbReali2.Rows.Add(sOper(10), sOper(0), sOper(4), "", "", "", "", "", "", "", "", "", "", "", dValLuqApurado)
                        End If

                    ' Reached only when no market keyword matched, so sTpMerca is still empty.
                    Case Else
                        MsgBox("Erro: Mercado inexistente: " & sTpMerca & "      número da nota: " & sOper(0))
                End Select

            End If

            If Not iPosFinTrS = -1 Then
                ' DataRow.Delete changes the row's state rather than rebuilding the table the way
                ' the futures path does.
                tbPosFin.Rows.Item(iPosFinTrS).Delete()
            End If
        Else
            ' No match opens a new position. The columns are direction, market, maturity, asset,
            ' quantity, value, side key and start date. Forward contracts use the derived trading
            ' date; all others use sOper(10).
            tbPosFin.Rows.Add(sOper(1), sTpMerca, sOper(3), sOper(4), Format(CDbl(iQtOper), "###,###,##0"), Format(dValOper, "###,###,##0.00"), sCv, If(sTpMerca = "TERMO", sDPregTe, sOper(10)))
        End If

#End Region

    End Sub
#End Region

End Class
