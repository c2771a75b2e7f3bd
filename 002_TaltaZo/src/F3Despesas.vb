''' <summary>
''' Keeps the year's expenses paid outside the brokerage notes, sums them per month and weighs them
''' against the costs charged inside the notes and the cost of credits. On load and after each add
''' or delete, four steps run in a fixed order: note costs are totalled into labels, the expense
''' rows are summed per month, the grids and the yearly total are refreshed, and then overall totals
''' and percentages are worked out from those labels. The labels therefore act as shared state,
''' because each later step parses the text that an earlier step wrote. Printing and PDF output
''' share one PrintPage handler, which continues across pages through the form's row counter.
''' </summary>
Public Class F3Despesas

    ''' <summary>
    ''' Credit price text captured when the credit box gains focus, so that Leave can tell whether
    ''' the user really changed it before it updates the shared table.
    ''' </summary>
    Dim sCent As String
    ''' <summary>
    ''' Display copy of the monthly totals with month names in the first column, rebuilt on every
    ''' refresh so the bound grid never edits the monthly table directly.
    ''' </summary>
    Dim tbD2Clon As New DataTable("tbD2Clon")
    ''' <summary>
    ''' These three strings are snapshots of the cost labels taken when printing starts, so every
    ''' page of one print job shows the same header values.
    ''' </summary>
    Dim sSomCorr As String = ""
    Dim sSomDema As String = ""
    Dim sOutrDes As String = ""
    Private printFont As System.Drawing.Font
    ''' <summary>
    ''' iLinhasImpressas is the index of the next expense row to print and carries over between
    ''' PrintPage calls; iCODes is the expense row count fixed at print start.
    ''' </summary>
    Private iLinhasImpressas, iCODes As Integer



    Private Sub F3Despesas_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click
        F3Operacoes.Close()
    End Sub

    Private Sub F3Despesas_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LbIMPORT.Visible = False
        ' Row 2 of the shared settings table must hold "S" before adding or deleting expenses is
        ' allowed; any other value shows the warning label and disables both buttons.
        If tbCentss.Rows(2).Item(0).ToString = "S" Then
            lbVermelho.Visible = False
        Else
            lbVermelho.Visible = True
            btnAdicionar.Enabled = False
            btnApagarItem.Enabled = False
        End If

        iCntOp = tbOper2.Rows.Count
        LbArqSelect.Text = sArqSXml
        TBAno.Text = AnoExerc
        ' The discount tiers match the bonus tooltip: 10% on the part above 250, 20% above 750,
        ' 30% above 2200, 40% above 7000, each added to the full discount of the lower tiers. The
        ' constants are those running totals: 50 = 500 × 0.1, 340 = 50 + 1450 × 0.2, 1780 = 340 +
        ' 4800 × 0.3.
        iVaiTudo = CInt(tbCentss.Rows(6).Item(0))
        iVai = CInt(BCcl.DK(tbRegist.Rows(2).Item(0).ToString))
        Dim iExced As Integer = 0
        ' Worked example: 1000 gives (1000 − 750) × 0.2 + 50 = 100, so the charged quantity is
        ' 900. CInt rounds halves to even, so 255 gives 0.5, which becomes 0.
        If iVaiTudo > 7000 Then
            iExced = CInt(((iVaiTudo - 7000) * 0.4) + 1780)
        ElseIf iVaiTudo > 2200 Then
            iExced = CInt(((iVaiTudo - 2200) * 0.3) + 340)
        ElseIf iVaiTudo > 750 Then
            iExced = CInt(((iVaiTudo - 750) * 0.2) + 50)
        ElseIf iVaiTudo > 250 Then
            iExced = CInt((iVaiTudo - 250) * 0.1)
        Else
            iExced = 0
        End If
        TBoxCred.Text = tbCentss.Rows(0).Item(0).ToString
        ' An empty stored price becomes 0,00 so the CDbl calls below cannot fail on blank text;
        ' the literal assumes a culture that uses the comma as its decimal separator.
        If TBoxCred.Text = "" Then TBoxCred.Text = "0,00"
        LbQuant.Text = Format(iCntOp, "###,###,##0")
        LBTarifa.Text = Format(iVaiTudo - iExced, "###,###,##0")
        ' The bonus is the number of registered operations minus the charged quantity, so it also
        ' takes in operations outside the counted total, not only the tier discount.
        LbBonus.Text = Format((iCntOp) - (iVaiTudo - iExced), "###,###,##0")
        LbVrCuBC.Text = Format((CDbl(TBoxCred.Text) * CDbl(LBTarifa.Text)), "###,##0.00")
        ' With no operations, the last-operation date falls back to the first day of the exercise
        ' year; otherwise column 10 of the last operation row is used.
        If iCntOp = 0 Then
            sDtUltOp = "01/01/" & AnoExerc
        Else
            sDtUltOp = tbOper2.Rows(iCntOp - 1).Item(10).ToString
        End If
        ' These four calls must run in this order: each one reads labels or tables filled by the
        ' one before it, and the last one reads all three cost labels.
        ATUALIZA_DESPESAS_DAS_NOTAS()
        SOMA_DESPESAS_POR_MES()
        PREENCHER_OS_DOIS_DataGrids()
        SOMA_TODOS_OS_CUSTOS_E_CALCULAR_PERCENTUAIS()
        ' The checkbox is set to match row 4, which is already in that state, so the
        ' CheckedChanged guard makes no change and loading does not mark results as stale.
        If tbCentss.Rows(4).Item(0).ToString = "N" Then
            If CBConsid.Checked Then CBConsid.Checked = False
        Else
            If CBConsid.Checked = False Then CBConsid.Checked = True
        End If
    End Sub


    ''' <summary>
    ''' Totals brokerage and other fees over both note tables and rebuilds the per-note fee table
    ''' shown in the fee panel. If any note number in either table starts with "P", both totals are
    ''' set to 0,00, the provisional-notes label is shown, and the method returns before the fee
    ''' table is cleared, so that table keeps its earlier rows.
    ''' </summary>
    Public Sub ATUALIZA_DESPESAS_DAS_NOTAS()

        Dim sItem As String = "não"
        Dim sEleContem As String = ""
        iCntNt2 = tbNotas2.Rows.Count
        If iCntNt2 > 0 Then
            Dim i As Integer = 0
            Do While i <= iCntNt2 - 1
                sEleContem = tbNotas2.Rows(i).Item(0).ToString
                If Microsoft.VisualBasic.Left(sEleContem, 1) = "P" Then
                    sItem = "sim"
                    i = iCntNt2 - 1
                    LbVrTxCo.Text = "0,00"
                    LbVrDeTx.Text = "0,00"
                    LbIMPORT.Visible = True
                    Exit Sub
                End If
                i = i + 1
            Loop
        End If

        iCntNtFu = tbNotaFu.Rows.Count
        If iCntNtFu > 0 Then
            Dim i As Integer = 0
            Do While i <= iCntNtFu - 1
                sEleContem = tbNotaFu.Rows(i).Item(0).ToString
                If Microsoft.VisualBasic.Left(sEleContem, 1) = "P" Then
                    sItem = "sim"
                    i = iCntNtFu - 1
                    LbVrTxCo.Text = "0,00"
                    LbVrDeTx.Text = "0,00"
                    LbIMPORT.Visible = True
                    Exit Sub
                End If
                i = i + 1
            Loop
        End If

        Dim sAtual As String = ""
        Dim ValCorre As Double = 0
        Dim ValOutDem As Double = 0
        Dim SomCorre As Double = 0
        Dim SomOuDem As Double = 0
        Dim ValorDebit, ValorCredi, ValorOutro As Double


        ' The fee table is cleared only after both provisional checks pass, so every exit that
        ' reaches this point rebuilds it from scratch.
        tbTaxas.Clear()

        iCntNt2 = tbNotas2.Rows.Count
        If iCntNt2 > 0 Then
            Dim i As Integer = 0
            Do While i <= iCntNt2 - 1
                ValorDebit = 0
                ' Columns 14 and 18 hold D/C flags for the amounts in columns 13 and 17. Only
                ' amounts flagged D and above 0.99 count as debits, so sub-unit values are
                ' ignored.
                If tbNotas2.Rows(i).Item(14).ToString = "D" Then
                    sAtual = CStr(tbNotas2.Rows(i).Item(13))
                    If sAtual = "" Then sAtual = "0"
                    If CDbl(sAtual) > 0.99 Then
                        ValorDebit = ValorDebit + CDbl(sAtual)
                    End If
                End If

                If tbNotas2.Rows(i).Item(18).ToString = "D" Then
                    sAtual = CStr(tbNotas2.Rows(i).Item(17))
                    If sAtual = "" Then sAtual = "0"
                    If CDbl(sAtual) > 0.99 Then
                        ValorDebit = ValorDebit + CDbl(sAtual)
                    End If
                End If

                sAtual = CStr(tbNotas2.Rows(i).Item(10))
                If sAtual = "" Then sAtual = "0"
                ValCorre = CDbl(sAtual)
                SomCorre = SomCorre + ValCorre

                ' Column 5 is a signed credit and column 20 a signed other amount, each made
                ' negative when its flag column holds "D".
                sAtual = CStr(tbNotas2.Rows(i).Item(5))
                If sAtual = "" Then sAtual = "0"
                If tbNotas2.Rows(i).Item(6).ToString = "D" Then
                    ValorCredi = (-1) * CDbl(sAtual)
                Else
                    ValorCredi = CDbl(sAtual)
                End If

                sAtual = CStr(tbNotas2.Rows(i).Item(20))
                If sAtual = "" Then sAtual = "0"
                If tbNotas2.Rows(i).Item(21).ToString = "D" Then
                    ValorOutro = (-1) * CDbl(sAtual)
                Else
                    ValorOutro = CDbl(sAtual)
                End If
                ' The other fees are whatever remains after removing the other amount, the debits
                ' and the brokerage from the credit. Example: credit 1000, other 900, no debits,
                ' brokerage 10 gives 1000 − 900 − 0 − 10 = 90.
                ValOutDem = ValorCredi - ValorOutro - ValorDebit - ValCorre

                SomOuDem = SomOuDem + ValOutDem
                dr = tbTaxas.NewRow()
                dr("Data") = tbNotas2.Rows(i).Item(2).ToString
                dr("Nota") = tbNotas2.Rows(i).Item(0).ToString
                dr("Corretagem") = ValCorre.ToString("N2")
                dr("Outras Taxas") = ValOutDem.ToString("N2")
                tbTaxas.Rows.Add(dr)
                i = i + 1
            Loop
        End If

        iCntNtFu = tbNotaFu.Rows.Count
        If iCntNtFu > 0 Then
            Dim i As Integer = 0
            Do While i <= iCntNtFu - 1
                ' For rows in the second note table, column 6 is the brokerage and column 17 a
                ' total that includes it, so the other fees are column 17 minus the brokerage.
                sAtual = CStr(tbNotaFu.Rows(i).Item(6))
                If sAtual = "" Then sAtual = "0"
                ValCorre = CDbl(sAtual)
                SomCorre = SomCorre + ValCorre

                sAtual = CStr(tbNotaFu.Rows(i).Item(17))
                If sAtual = "" Then sAtual = "0"
                ValOutDem = CDbl(sAtual) - ValCorre

                SomOuDem = SomOuDem + ValOutDem
                dr = tbTaxas.NewRow()
                dr("Data") = tbNotaFu.Rows(i).Item(2).ToString
                dr("Nota") = tbNotaFu.Rows(i).Item(0).ToString
                dr("Corretagem") = ValCorre.ToString("N2")
                dr("Outras Taxas") = ValOutDem.ToString("N2")
                tbTaxas.Rows.Add(dr)
                i = i + 1
            Loop
        End If

        ' N2 output here is later parsed back with CDbl by the percentage step, so these labels
        ' must stay numeric text.
        LbVrTxCo.Text = SomCorre.ToString("N2")
        LbVrDeTx.Text = SomOuDem.ToString("N2")
    End Sub


    ''' <summary>
    ''' Adds each expense into one of twelve month slots and writes the formatted totals into rows 0
    ''' to 11 of the monthly table, which must already have twelve rows.
    ''' </summary>
    Public Sub SOMA_DESPESAS_POR_MES()
        Dim TOTDES(11) As Double
        Dim i As Integer = 0
        Do While i <= 11
            TOTDES(i) = 0
            i = i + 1
        Loop
        iCntDesp = tbDGrDes.Rows.Count
        If iCntDesp > 0 Then
            Dim mes As String
            Dim j As Integer = 0
            Do While j <= iCntDesp - 1
                ' Dates are stored as dd/MM/yyyy, so characters 4 and 5 are the month: a date in
                ' month 03 goes to slot 2. Adding and sorting rewrite dates into this form before
                ' they get here.
                mes = Mid(tbDGrDes.Rows(j).Item(0).ToString, 4, 2)
                TOTDES(CInt(mes) - 1) = TOTDES(CInt(mes) - 1) + CDbl(tbDGrDes.Rows(j).Item(2))
                j = j + 1
            Loop
        End If
        Dim iFLR As Integer = 0
        Do While iFLR <= 11
            ' The monthly table stores formatted text rather than numbers; the grid refresh parses
            ' it back with CDbl to build the yearly total.
            tbDesMes.Rows(iFLR).Item(1) = Format(TOTDES(iFLR), "###,###,##0.00")
            iFLR = iFLR + 1
        Loop

    End Sub

    Private Sub btnAdicionar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdicionar.Click
        ' The year box defaults to the exercise year but can be edited. An invalid date resets it
        ' to that year and stops before anything is stored.
        Dim sDT As String = TBDia.Text & "/" & TBMes.Text & "/" & TBAno.Text
        If IsDate(sDT) Then
            ' The date is reformatted and written back into the boxes so that single-digit day or
            ' month input is zero-padded in both the stored row and the form.
            sDT = Format(CDate(sDT), "dd/MM/yyyy")
            TBDia.Text = Microsoft.VisualBasic.Left(sDT, 2)
            TBMes.Text = Mid(sDT, 4, 2)
            TBAno.Text = Microsoft.VisualBasic.Right(sDT, 4)
        Else
            TBAno.Text = AnoExerc
            MsgBox("Informe a data - dd/mm/aaaa.  ", , "Data inválida")
            Exit Sub
        End If

        If TBDescricao.Text = "" Then
            MsgBox("Informe a ""Descrição"".  ")
            TBDescricao.Focus()
            Exit Sub
        End If

        If TBValor.Text = "" Then
            MsgBox("Informe o ""Valor"".")
            TBValor.Focus()
            Exit Sub
        End If

        dr = tbDGrDes.NewRow()
        dr("Data") = sDT
        dr("Descrição") = TBDescricao.Text
        dr("Valor") = TBValor.Text
        dr("Corr") = TBoxCorr.Text
        tbDGrDes.Rows.Add(dr)

        ' Sorting rebuilds the table rows in date order, so the row just added is not assumed to
        ' be last; the count is read again afterwards.
        ORDENAR_TABELA_DESPESAS()
        iCntDesp = tbDGrDes.Rows.Count
        ' Setting the current cell and then deselecting the row scrolls the grid to the end
        ' without leaving a selection for the delete button to pick up.
        DGV1.CurrentCell = DGV1.Rows(iCntDesp - 1).Cells(0)
        DGV1.Rows(iCntDesp - 1).Selected = False

        SOMA_DESPESAS_POR_MES()
        PREENCHER_OS_DOIS_DataGrids()
        SOMA_TODOS_OS_CUSTOS_E_CALCULAR_PERCENTUAIS()

        TBDia.Text = ""
        TBMes.Text = ""
        TBDescricao.Text = ""
        TBValor.Text = ""
        ' Any change to the expenses clears the computed result tables and sets the stale flag, so
        ' results must be worked out again before they can be trusted.
        LIMPAR_TABELAS_DE_RESULTADOS()
        sCrAtualizado = "nao"
        TBDia.Focus()
    End Sub

    ''' <summary>
    ''' Deletes the first grid row that has any selected cell and copies its values back into the
    ''' input boxes, so the user can correct the item and add it again.
    ''' </summary>
    Private Sub btnApagarItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApagarItem.Click
        Dim iQtoLi As Integer
        iQtoLi = DGV1.Rows.Count
        If iQtoLi = 0 Then
            MsgBox("Não há itens nesta tabela.  ", , "Apagar item ???")
            Exit Sub
        End If
        Dim iLin As Integer
        Dim sEle As String
        Dim sEleClick As String = "nao"

        Dim j As Integer = 0
        Do While j <= iQtoLi - 1
            ' All four cells are checked because a single clicked cell counts as selecting its
            ' row; setting i and j to their last values ends both loops at the first match.
            For i As Integer = 0 To 3
                If DGV1.Rows(j).Cells(i).Selected Then
                    iLin = j
                    sEleClick = "sim"
                    i = 3
                End If
            Next i
            If sEleClick = "sim" Then
                j = iQtoLi - 1
            End If
            j = j + 1
        Loop

        If sEleClick = "nao" Then
            MsgBox("Nenhuma linha foi selecionada." & vbCrLf & vbCrLf & _
            "Clique em qualquer parte da linha, e depois no botão ""Apagar uma linha"".")
            Exit Sub
        End If

        ' The grid row index is used directly on the table; this relies on the grid being bound to
        ' the expense table in its own row order, which the sort routine restores when it rebinds.
        sEle = DGV1.Rows.Item(iLin).Cells(0).Value.ToString
        TBDia.Text = Mid(sEle, 1, 2)
        TBMes.Text = Mid(sEle, 4, 2)
        TBDescricao.Text = DGV1.Rows.Item(iLin).Cells(1).Value.ToString
        TBValor.Text = DGV1.Rows.Item(iLin).Cells(2).Value.ToString
        TBoxCorr.Text = DGV1.Rows.Item(iLin).Cells(3).Value.ToString
        tbDGrDes.Rows(iLin).Delete()
        iCntDesp = tbDGrDes.Rows.Count
        SOMA_DESPESAS_POR_MES()
        PREENCHER_OS_DOIS_DataGrids()
        SOMA_TODOS_OS_CUSTOS_E_CALCULAR_PERCENTUAIS()
        LIMPAR_TABELAS_DE_RESULTADOS()
        sCrAtualizado = "nao"
    End Sub

    ''' <summary>
    ''' Binds the expense grid, builds the monthly display table from the monthly totals and writes
    ''' their yearly sum to both total labels.
    ''' </summary>
    Public Sub PREENCHER_OS_DOIS_DataGrids()
        Dim TOTOUTCUST As Double = 0
        iCntDesp = tbDGrDes.Rows.Count
        If iCntDesp > 0 Then
            ' Binding and column setup happen only when rows exist, because the widths and the
            ' Rows(0) access need columns and at least one row.
            DGV1.DataSource = tbDGrDes
            DGV1.RowHeadersWidth = 4
            DGV1.Columns(0).Width = 87
            DGV1.Columns(1).Width = 200
            DGV1.Columns(2).Width = 76
            DGV1.Columns(3).Width = 50
            DGV1.Rows(0).Selected = False
            DGV1.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End If

        LbQtItens.Text = iCntDesp & "  Lançamento(s)"

        ' Clone copies only the structure of the monthly table, and the rows are rebuilt with
        ' month names from the shared sM array in place of the stored first column.
        tbD2Clon = tbDesMes.Clone
        tbD2Clon.Clear()
        Dim i As Integer = 0
        Do While i <= 11
            TOTOUTCUST = TOTOUTCUST + CDbl(tbDesMes.Rows(i).Item(1))
            tbD2Clon.Rows.Add(sM(i), tbDesMes.Rows(i).Item(1).ToString)
            i = i + 1
        Loop
        LbVrSoFo.Text = TOTOUTCUST.ToString("N2")
        LbVrSoF2.Text = TOTOUTCUST.ToString("N2")

        DGV2.DataSource = tbD2Clon
        DGV2.RowHeadersWidth = 4
        DGV2.Columns(0).Width = 80
        DGV2.Columns(1).Width = 92
        DGV2.Rows(0).Selected = False
        DGV2.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
    End Sub

    ''' <summary>
    ''' The overall total is brokerage plus other note fees plus outside expenses, each parsed from
    ''' its label. Example: 10 + 90 + 100 = 200 gives 5%, 45% and 50%. When the total is zero the
    ''' percentage labels keep their earlier text.
    ''' </summary>
    Public Sub SOMA_TODOS_OS_CUSTOS_E_CALCULAR_PERCENTUAIS()
        Dim TOTOUTCUST As Double = CDbl(LbVrTxCo.Text) + CDbl(LbVrDeTx.Text) + CDbl(LbVrSoFo.Text)
        LbVrTotC.Text = TOTOUTCUST.ToString("N2")
        If Not TOTOUTCUST = 0 Then
            LbVrPTCo.Text = (CDbl(LbVrTxCo.Text) / TOTOUTCUST * 100).ToString("N2")
            LbVrPDTN.Text = (CDbl(LbVrDeTx.Text) / TOTOUTCUST * 100).ToString("N2")
            LbVrPODe.Text = (CDbl(LbVrSoFo.Text) / TOTOUTCUST * 100).ToString("N2")

            ' The credit cost percentage is measured against the same total but is not part of it,
            ' so the four percentages need not add up to 100. It is blanked while provisional
            ' notes exist.
            LbVrPCBC.Text = (CDbl(LbVrCuBC.Text) / TOTOUTCUST * 100).ToString("N2")
            If LbIMPORT.Visible = True Then LbVrPCBC.Text = ""
        End If


    End Sub

    ''' <summary>
    ''' Sorts the expense table by date. Dates are rewritten as yyyy/MM/dd in a copy so that the
    ''' text sort on the Data column is chronological, the rows are read back in view order and
    ''' turned into dd/MM/yyyy, and the rows are added again to the original table.
    ''' </summary>
    Private Sub ORDENAR_TABELA_DESPESAS()
        iCntDesp = tbDGrDes.Rows.Count
        If iCntDesp > 0 Then
            tbDClone = tbDGrDes.Clone
            tbDClone.Clear()
            Dim sDtF As String = ""
            Dim i As Integer = 0
            Do While i <= iCntDesp - 1
                tbDClone.Rows.Add(tbDGrDes.Rows(i).ItemArray)
                sDtF = tbDClone.Rows(i).Item(0).ToString
                If IsDate(sDtF) Then
                    sDtF = Format(CDate(sDtF), "yyyy/MM/dd")
                    tbDClone.Rows(i).Item(0) = sDtF
                End If
                i = i + 1
            Loop
            tbDGrDes.Clear()
            ' The grid is bound to the copy so that its rows follow the sorted default view;
            ' reading cells through the grid is how the sorted order is obtained.
            DGV1.DataSource = tbDClone
            tbDClone.DefaultView.Sort = "Data ASC"
            Dim tbiCodes(3) As String
            i = 0
            Do While i <= iCntDesp - 1
                For j As Integer = 0 To 3
                    ' Every cell is turned into a string, so the value column goes back as text,
                    ' just as it is entered.
                    tbiCodes(j) = DGV1.Rows(i).Cells(j).Value.ToString
                    If j = 0 Then
                        If IsDate(tbiCodes(0)) Then tbiCodes(0) = Format(CDate(tbiCodes(0)), "dd/MM/yyyy")
                    End If
                Next j
                tbDGrDes.Rows.Add(tbiCodes)
                i = i + 1
            Loop
            tbDClone.Clear()
            ' Rebinding to the original table puts the grid rows back in step with table indices,
            ' which the delete handler depends on.
            DGV1.DataSource = tbDGrDes
        End If
    End Sub

    ''' <summary>
    ''' Accepts only digits, backspace and one comma, and refuses a comma as the first character.
    ''' Enter is swallowed and turned into Tab to move to the next field.
    ''' </summary>
    Private Sub TBValor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TBValor.KeyPress
        If Not Char.IsNumber(e.KeyChar) And e.KeyChar <> ChrW(Keys.Back) _
          And e.KeyChar <> "," Then
            e.Handled = True
        Else
            If e.KeyChar = "," Then
                If TBValor.Text <> "" Then
                    Dim s As String
                    s = TBValor.Text
                    If InStr(s, ",") > 0 Then
                        e.Handled = True
                    End If
                Else
                    e.Handled = True
                End If
            End If
        End If
        If e.KeyChar = Convert.ToChar(13) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub TBValor_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TBValor.KeyUp
        If TBValor.Text = "" Then Exit Sub
        Dim s As String = TBValor.Text
        If InStr(s, ",") > 0 Then
            ' Formatting runs once at least two characters follow the comma. Example: in "12,50"
            ' the comma is at 3 and 3 + 1 < 5, so it formats; "12,5" does not, because 4 < 4 is
            ' false.
            If InStr(s, ",") + 1 < Len(s) Then
                TBValor.Text = CDbl(s).ToString("N2")
                btnAdicionar.Focus()
            End If
        End If

    End Sub

    Private Sub TBValor_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBValor.Leave
        If TBValor.Text = "" Then Exit Sub
        ' A lone comma would make CDbl fail, so it is replaced first; blank text is left blank,
        ' and the add handler rejects it there.
        If TBValor.Text = "," Then TBValor.Text = "0,00"
        TBValor.Text = CDbl(TBValor.Text).ToString("N2")
    End Sub

    Private Sub TBDia_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TBDia.KeyPress
        If Not Char.IsNumber(e.KeyChar) And e.KeyChar <> ChrW(Keys.Back) Then
            e.Handled = True
        End If
        If e.KeyChar = Convert.ToChar(13) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub TBDia_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TBDia.KeyUp
        ' Focus moves on once two digits are typed, so a day and month can be entered without
        ' pressing Tab.
        If Len(TBDia.Text) > 1 Then
            TBMes.Focus()
        End If
    End Sub

    Private Sub TBMes_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TBMes.KeyPress
        If Not Char.IsNumber(e.KeyChar) And e.KeyChar <> ChrW(Keys.Back) Then
            e.Handled = True
        End If
        If e.KeyChar = Convert.ToChar(13) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub TBMes_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TBMes.KeyUp
        If Len(TBMes.Text) > 1 Then
            TBDescricao.Focus()
        End If
    End Sub

    Private Sub TBDescricao_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TBDescricao.KeyPress
        ' Keys other than backspace are refused once the description reaches 24 characters.
        If Len(TBDescricao.Text) >= 24 And e.KeyChar <> ChrW(Keys.Back) Then
            e.Handled = True
        End If
        If e.KeyChar = Convert.ToChar(13) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub TBoxCred_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBoxCred.Enter
        ' Taking the text on entry lets Leave skip the settings update and the recalculation when
        ' the price was not changed.
        sCent = TBoxCred.Text
    End Sub

    ''' <summary>
    ''' Same filter as the value box but without the Enter-to-Tab step, and a leading comma is
    ''' allowed here.
    ''' </summary>
    Private Sub TBoxCred_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TBoxCred.KeyPress
        If Not Char.IsNumber(e.KeyChar) And e.KeyChar <> ChrW(Keys.Back) _
          And e.KeyChar <> "," Then
            e.Handled = True
        Else
            If e.KeyChar = "," Then  ' Qdo tiver uma vírgula
                Dim s As String
                s = TBoxCred.Text
                If InStr(s, ",") > 0 Then ' Indica que já existe uma vírgula
                    e.Handled = True
                End If
            End If
        End If
    End Sub

    Private Sub TBoxCred_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TBoxCred.KeyUp
        If TBoxCred.Text = "" Then Exit Sub
        Dim s As String = TBoxCred.Text
        If InStr(s, ",") > 0 Then
            ' Once two characters follow the comma, focus jumps to the day box; the Leave handler
            ' then formats and stores the price.
            If InStr(s, ",") + 1 < Len(s) Then
                TBDia.Focus()
            End If
        End If
    End Sub

    Private Sub TBoxCred_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBoxCred.Leave
        ' Blank or non-numeric input becomes 0,00, so the stored price and the multiplication
        ' below always get numeric text.
        If TBoxCred.Text = "" Then
            TBoxCred.Text = "0,00"
        Else
            Dim s As String = TBoxCred.Text
            If IsNumeric(s) Then
                TBoxCred.Text = CDbl(s).ToString("N2")
            Else
                TBoxCred.Text = "0,00"
            End If
        End If
        If TBoxCred.Text <> sCent Then
            sCent = TBoxCred.Text
            ' The new price is written to row 0 of the shared settings table, which is where the
            ' load handler reads it the next time the form opens.
            tbCentss.Rows(0).Item(0) = sCent
            LbVrCuBC.Text = Format((CDbl(TBoxCred.Text) * CDbl(LBTarifa.Text)), "###,##0.00")
            ' Only the credit cost and its percentage change here; the overall total does not
            ' include the credit cost, so the other labels stay valid.
            If Not CDbl(LbVrTotC.Text) = 0 Then LbVrPCBC.Text = (CDbl(LbVrCuBC.Text) / CDbl(LbVrTotC.Text) * 100).ToString("N2")
            If LbIMPORT.Visible = True Then LbVrPCBC.Text = ""
        End If
    End Sub

    Private Sub TBDia_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBDia.Leave
        ' Pads a single digit to two so that the assembled date text and the day field keep a
        ' two-digit form.
        If Len(TBDia.Text) = 1 Then TBDia.Text = "0" & TBDia.Text
    End Sub

    Private Sub TBMes_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBMes.Leave
        If Len(TBMes.Text) = 1 Then TBMes.Text = "0" & TBMes.Text
    End Sub
    Private Sub btnFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFechar.Click
        ' The operations form is closed along with this one, as the form click handler does.
        F3Operacoes.Close()
        Close()
    End Sub

    Private Sub btnDica3_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDica3.MouseHover
        LbDica3.Visible = True
        LbDica3.Text = "D I C A" & vbCrLf & vbCrLf & _
                       "O investidor poderá solicitar para que a sua corretora lhe envie o extrato de toda " & _
                       "a movimentação financeira do período. Neste extrato deverá constar, além dos lançamentos " & _
                       "referentes às notas de corretagens, os dividendos e os juros recebidos, os rendimentos de " & _
                       "aluguéis de Ações, e todos os demais lançamentos realizados na sua conta." & vbCrLf & vbCrLf & _
                       "Deste modo o usuário poderá separar os Outros Custos/Despesas (custos fora da nota) " & _
                       "de cada mês, e com isso considerá-los ao fazer a apuração de resultados."

    End Sub

    Private Sub btnDica3_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDica3.MouseLeave
        LbDica3.Visible = False
    End Sub


    Private Sub btnApura_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApura.Click
        ' The form is closed before the portfolio calculation starts, so that calculation runs
        ' after this screen is gone.
        Me.Close()
        APURACAO_DA_CARTEIRA()
    End Sub

    Private Sub btnRelacao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRelacao.Click
        ' The operations form is closed and shown again, so it is rebuilt rather than just brought
        ' back into view.
        WindowState = FormWindowState.Maximized
        F3Operacoes.Close()
        F3Operacoes.Show()
    End Sub

    Private Sub btnImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImprimir.Click
        ' The row counter must be reset before each print because the PrintPage handler resumes
        ' from it; the header values are also captured here.
        iLinhasImpressas = 0
        sSomCorr = LbVrTxCo.Text
        sSomDema = LbVrDeTx.Text
        sOutrDes = LbVrSoFo.Text
        iCODes = tbDGrDes.Rows.Count
        If iCODes = 0 Then
            MsgBox("Não há custos/despesas.  ", , "Imprimindo custos/despesas")
            Exit Sub
        ElseIf iCODes <= 62 Then
            MsgBox("Quantidade de páginas aproximada:  1  " & vbCrLf & vbCrLf & "Quantidade de linhas:  " & iCODes, MsgBoxStyle.Information, "Imprimindo custos/despesas")
        ElseIf iCODes > 62 Then
            Dim iPgOp As Integer
            Dim jKs As Integer = iCODes - 62
            iPgOp = CInt(Int(jKs / 75))
            MsgBox("Quantidade de páginas aproximada:  " & iPgOp + 2 & "  " & vbCrLf & vbCrLf & "Quantidade de linhas:  " & iCODes, MsgBoxStyle.Information, "Imprimindo custos/despesas")
        End If
        PrintDialog1.Document = pd0
        If PrintDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            pd0.Print()
        End If
    End Sub

    ''' <summary>
    ''' Prints one page per call. The first page, found by the counter still being zero, draws the
    ''' header and the cost summary and starts the rows 13 line heights below the top margin; later
    ''' pages start at the top margin. Rows are drawn until the next line would pass y 1050, and
    ''' HasMorePages asks for another call while rows remain.
    ''' </summary>
    Private Sub pd0_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles pd0.PrintPage

        printFont = New Font("Arial", 8)
        Dim iPosLinY As Integer = 0
        Dim iPosLinX As Integer = 0
        Dim iPosCol As Integer = 0
        Dim fltTamPag As Single = 0
        Dim PrintFontMaior As Font
        Dim PrintFontMedia As Font
        Dim PrintFontNormal As Font
        Dim sfCel As New StringFormat()
        fltTamPag = e.MarginBounds.Height / printFont.GetHeight(e.Graphics)

        With e.Graphics
            PrintFontMaior = New Font("Arial", 12, FontStyle.Bold, GraphicsUnit.Point)
            PrintFontMedia = New Font("Arial", 8, FontStyle.Bold, GraphicsUnit.Point)
            PrintFontNormal = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point)

            If iCODes = 0 Then
                .DrawString("Não há custos/despesas fora das notas.", PrintFontNormal, Brushes.Black, 70, 225)
                PrintFontMaior.Dispose()
                PrintFontMedia.Dispose()
                PrintFontNormal.Dispose()
                printFont.Dispose()
                sfCel.Dispose()
                Exit Sub
            End If

            If iLinhasImpressas = 0 Then
                .DrawString(sArqSXml & "  -  " & sPessoa, PrintFontMedia, Brushes.Black, 70, e.MarginBounds.Top)
                .DrawLine(Pens.Black, 70, e.MarginBounds.Top + 15, 770, e.MarginBounds.Top + 15)
                .DrawString("Soma das taxas de corretagem das notas:", PrintFontMedia, Brushes.Black, 70, 135)
                Dim sSomCorr2 As String = sSomCorr
                ' Values are right-aligned by hand: the helper returns an approximate width for
                ' the text, which is taken away from a fixed right edge.
                .DrawString(sSomCorr2, PrintFontMedia, Brushes.Black, 360 - POSICIONAR_O_VALOR(sSomCorr2), 135)
                .DrawString("Soma das demais taxas das notas: . . .", PrintFontMedia, Brushes.Black, 70, 150)
                Dim sSomDema2 As String = sSomDema
                .DrawString(sSomDema2, PrintFontMedia, Brushes.Black, 360 - POSICIONAR_O_VALOR(sSomDema2), 150)
                Dim sOutrDes2 As String = sOutrDes
                .DrawString("Soma dos Outros Custos/Despesas:  " & sOutrDes2, PrintFontMaior, Brushes.Black, 70, 180)
                .DrawString("Relação dos Outros Custos/Despesas do Exercício (fora das notas)", PrintFontMaior, Brushes.Black, 70, 210)
                iPosLinY = 245
                .DrawString("Data Liqui.", PrintFontNormal, Brushes.Black, 70, iPosLinY)
                .DrawString("Descrição", PrintFontNormal, Brushes.Black, 150, iPosLinY)
                .DrawString("Valor", PrintFontNormal, Brushes.Black, 480, iPosLinY)
                .DrawString("Corretora", PrintFontNormal, Brushes.Black, 520, iPosLinY)
                .DrawLine(Pens.Black, 70, iPosLinY + 15, 770, iPosLinY + 15)
                iPosLinX = 13
            End If
            Do While iLinhasImpressas < iCODes
                ' Row position is worked out from the line index times the font height, so spacing
                ' follows the font rather than a fixed pixel step.
                iPosLinY = CInt(CSng(e.MarginBounds.Top + (iPosLinX * printFont.GetHeight(e.Graphics))))
                Dim i As Integer
                For i = 0 To 3
                    Dim sDesp As String = tbDGrDes.Rows(iLinhasImpressas).Item(i).ToString
                    Select Case i
                        Case 0
                            iPosCol = 70
                        Case 1
                            iPosCol = 150
                        Case 2
                            ' Only the value column is right-aligned, against x 510; date,
                            ' description and broker columns start at fixed left positions.
                            iPosCol = 510 - POSICIONAR_O_VALOR(sDesp)
                        Case 3
                            iPosCol = 530
                    End Select
                    e.Graphics.DrawString(sDesp, printFont, Brushes.Black, iPosCol, iPosLinY, sfCel)
                Next i
                iLinhasImpressas = iLinhasImpressas + 1
                iPosLinX = iPosLinX + 1
                iPosLinY = CInt(CSng(e.MarginBounds.Top + (iPosLinX * printFont.GetHeight(e.Graphics))))
                ' The next row's position is checked after each row, so a page never starts a row
                ' below the limit; the loop stops there and the remaining rows go to the next
                ' page.
                If iPosLinY > 1050 Then Exit Do
            Loop
        End With
        PrintFontMaior.Dispose()
        PrintFontMedia.Dispose()
        PrintFontNormal.Dispose()
        printFont.Dispose()
        sfCel.Dispose()
        ' Fonts are created again on each page and disposed here, so nothing carries over between
        ' calls except the row counter.
        If iLinhasImpressas < iCODes Then
            e.HasMorePages = True
        Else
            e.HasMorePages = False
        End If
    End Sub

    ''' <summary>
    ''' Returns an approximate drawn width for a string of a given length, for right-aligning
    ''' numbers. A leading minus takes 2 off. Example: "1.234,56" has 8 characters, gives 49 and
    ''' lands at 510 − 49 = 461. Empty text or text over 14 characters gives the default of 6.
    ''' </summary>
    Private Function POSICIONAR_O_VALOR(ByVal sTEX As String) As Integer
        Dim iLen, iDeloc As Integer
        iDeloc = 0
        iLen = Len(sTEX)
        If iLen > 0 Then
            If Microsoft.VisualBasic.Left(sTEX, 1) = "-" Then iDeloc = 2
            Select Case iLen
                Case 1
                    Return 9 - iDeloc
                Case 2
                    Return 15 - iDeloc
                Case 3
                    Return 21 - iDeloc
                Case 4
                    Return 28 - iDeloc
                Case 5
                    Return 31 - iDeloc
                Case 6
                    Return 37 - iDeloc
                Case 7
                    Return 43 - iDeloc
                Case 8
                    Return 49 - iDeloc
                Case 9
                    Return 52 - iDeloc
                Case 10
                    Return 58 - iDeloc
                Case 11
                    Return 64 - iDeloc
                Case 12
                    Return 67 - iDeloc
                Case 13
                    Return 73 - iDeloc
                Case 14
                    Return 80 - iDeloc
            End Select
        End If
        Return 6 - iDeloc
    End Function

    Private Sub btnBonus_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBonus.MouseHover
        lbDica2.Visible = True
        lbDica2.Text = "        1 - BÔNUS  +D99" & vbCrLf & _
                       "Você ganha bônus sempre que " & _
                       "a nota de corretagem tiver mais de 99 operações. " & vbCrLf & _
                       "Para as notas grandes, é cobrado só pelas primeiras 99 " & _
                       "operações, para as operações restantes da nota o processamento é grátis." & _
                         vbCrLf & vbCrLf & _
                          "        2 - BÔNUS SOBRE QUANTIDADE" & vbCrLf & _
                       "Você ganha bônus como descontos de:" & vbCrLf & _
                       "- 10 %  para a quantidade de 251 a 750" & vbCrLf & _
                       "- 20 %  para a quantidade de 751 a 2.200" & vbCrLf & _
                       "- 30 %  para a quantidade de 2.201 a 7.000" & vbCrLf & _
                       "- 40 %  para a quantidade acima de 7.000"

    End Sub

    Private Sub btnBonus_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBonus.MouseLeave
        lbDica2.Visible = False
    End Sub

    ''' <summary>
    ''' The tooltip matches the credit price handler, which recalculates the credit cost whenever
    ''' the price changes.
    ''' </summary>
    Private Sub btnDica2_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDica2.MouseHover
        lbDica2.Visible = True
        lbDica2.Text = "Ao mudar o ""preço médio do crédito"", também se altera a " & _
                   """Despesa c/ TaltaZo""." & vbCrLf & vbCrLf & _
                   "Você poderá simular alterando o preço do crédito, sempre que desejar."
    End Sub

    Private Sub btnDica2_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDica2.MouseLeave
        lbDica2.Visible = False
    End Sub


    Private Sub btnRelacao_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRelacao.MouseHover
        lbDica.Location = New Point(643, 346)
        lbDica.Text = "Operações Registradas"
        lbDica.Visible = True
    End Sub

    Private Sub btnRelacao_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRelacao.MouseLeave
        lbDica.Visible = False
    End Sub

    Private Sub btnApura_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnApura.MouseHover
        lbDica.Location = New Point(643, 386)
        lbDica.Text = "Apuração da Carteira"
        lbDica.Visible = True
    End Sub

    Private Sub btnApura_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnApura.MouseLeave
        lbDica.Visible = False
    End Sub


    ''' <summary>
    ''' Prints the same report straight to a fixed printer name with no dialog, naming the document
    ''' after the loaded file. Failures are caught, their text is kept in the shared sQlqCois
    ''' variable and a message routine is called in place of an error dialog.
    ''' </summary>
    Private Sub btPDF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPDF.Click
        iLinhasImpressas = 0
        sSomCorr = LbVrTxCo.Text
        sSomDema = LbVrDeTx.Text
        sOutrDes = LbVrSoFo.Text
        iCODes = tbDGrDes.Rows.Count
        If iCODes = 0 Then
            MsgBox("Não há custos/despesas.  ", , "Imprimindo custos/despesas")
            Exit Sub
        End If
        Dim printDialog1 As New PrintDialog
        Dim printerSettings As New System.Drawing.Printing.PrinterSettings
        printDialog1.Document = pd0
        printDialog1.Document.DocumentName = "Despesas_" & sArqSXml

        ' PrinterSettings are replaced with a new object, so this choice of printer stays on pd0
        ' until other settings are given to it.
        printerSettings.PrinterName = "CutePDF Writer"
        printerSettings.PrintToFile = False
        pd0.PrinterSettings = printerSettings
        Try
            pd0.Print()
        Catch ex As Exception
            sQlqCois = ex.ToString
            MENSAGEM_SOBRE_CUTEPDFWRITER()
        End Try
    End Sub

    ''' <summary>
    ''' Keeps row 4 of the settings table in step with the checkbox as "S" or "N". Results are
    ''' cleared and marked stale only when the stored value really changes, so setting the box
    ''' during load does not invalidate them.
    ''' </summary>
    Private Sub CBConsid_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBConsid.CheckedChanged
        If CBConsid.Checked Then
            If tbCentss.Rows(4).Item(0).ToString = "N" Then
                tbCentss.Rows(4).Item(0) = "S"
                LIMPAR_TABELAS_DE_RESULTADOS()
                sCrAtualizado = "nao"
            End If
        Else
            If Not tbCentss.Rows(4).Item(0).ToString = "N" Then
                tbCentss.Rows(4).Item(0) = "N"
                LIMPAR_TABELAS_DE_RESULTADOS()
                sCrAtualizado = "nao"
            End If
        End If
    End Sub


    Private Sub btnFiltrarDados_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFiltrarDados.Click
        ' The selection type is set before the extract form is closed and shown again, so it is
        ' already in place when that form next reads it.
        sSelTipo = "OCD"
        F3Extrato.Close()
        F3Extrato.Show()

    End Sub

    Private Sub btnVerTx_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVerTx.Click
        ' The fee table is not rebuilt while provisional notes exist, so the panel is refused in
        ' that case instead of showing stale rows.
        If LbIMPORT.Visible = True Then
            MsgBox("Há NOTAS PROVISÓRIAS" & vbCrLf & vbCrLf & _
            "É preciso consertar as Notas Provisórias. " & vbCrLf & vbCrLf & _
            "Acesse formulário BOVESPA e/ou BM e FUTURO.")
            Exit Sub
        End If
        ' The panel works as a toggle: it is widened to 460 when shown and shrunk to width 4 when
        ' hidden, and the grid is bound again each time it opens.
        If PaTaxas.Visible = False Then
            PaTaxas.Size = New System.Drawing.Size(460, 300)
            PaTaxas.Visible = True
            DGVTaxas.DataSource = tbTaxas
            DGVTaxas.RowHeadersWidth = 4
            DGVTaxas.Columns(0).Width = 100
            DGVTaxas.Columns(1).Width = 80
            DGVTaxas.Columns(2).Width = 97
            DGVTaxas.Columns(3).Width = 100
            ' Deselects the first row so nothing looks selected on open; the guard avoids an index
            ' error when the fee table is empty.
            If DGVTaxas.Rows.Count > 0 Then DGVTaxas.Rows(0).Selected = False
            DGVTaxas.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DGVTaxas.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        Else
            PaTaxas.Size = New System.Drawing.Size(4, 300)
            PaTaxas.Visible = False
        End If
    End Sub

    Private Sub btnFechT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFechT.Click
        ' Closing the panel uses the same size and visibility as the toggle's hide branch, so the
        ' next click on the fees button opens it again.
        PaTaxas.Size = New System.Drawing.Size(4, 300)
        PaTaxas.Visible = False
    End Sub


End Class
