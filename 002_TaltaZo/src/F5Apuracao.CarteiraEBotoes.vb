' Part of the results form: it copies the month-end position into the portfolio table, reacts to
' the portfolio grid DGV3 with diagnostics and a rented-share toggle, opens the other forms, shows
' hover hints and prints the realizations report. LEVAR_POSICAO_FINAL_DO_MES_PARA_CARTEIRA first
' calls ORDENAR_TABELA_tbPosFin, which reorders tbPosFin and saves it to XML, and then appends its
' rows to tbCartei. DGV3_SelectionChanged fills the shared sItemL, iPosDGV3 and iCntDGCa, which
' btnDiagnostico_Click and CBAlugada_CheckedChanged read later, so a grid row must be selected
' before either one acts. btnImprimir_Click resets iLinhasImpressas to zero and starts pd0
' printing. EXECUTAR_RELATORIO_REALIZACOES then advances that counter page by page until it has
' drawn every row of tbRealiz or tbRealSi.
Partial Public Class F5Apuracao
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Appends a separator row to tbCartei and then one row per final-position item. Every row
    ''' takes its first column from sM at index sMesUlRe minus one, so sMesUlRe "3" uses sM(2).
    ''' </summary>
    Private Sub LEVAR_POSICAO_FINAL_DO_MES_PARA_CARTEIRA()

        ' encerrado o mês, este é o procedimento para salvar a posição final no vetor CARTEIRA
        ' grava a posição final juntamente com o mês, na tabela da carteira (tbCartei ou DGV2).

        Dim sPrcMd As String

        ' inclui uma linha azul
        tbCartei.Rows.Add("   -   ", "", "", "", "", "", "", "")

        ' The loop below depends on the sort leaving the same number of rows, because the count is
        ' taken here before ORDENAR_TABELA_tbPosFin runs.
        iCntPosF = tbPosFin.Rows.Count

        ' With no final position the month still gets one row saying there is no item, and nothing
        ' is sorted or written to XML.
        If iCntPosF = 0 Then
            tbCartei.Rows.Add(sM(CInt(sMesUlRe) - 1), "", "", "", "Nenhum Item/Ativo", "", "", "")
            Exit Sub
        End If

        ' Sorting first makes the rows below reach tbCartei grouped by market in descending order
        ' and by item within each market.
        ORDENAR_TABELA_tbPosFin()

        For X = 0 To iCntPosF - 1

            ' Only FUTURO rows whose column 3 does not start with "O " are left without a price;
            ' every other row gets one, options included.
            If tbPosFin.Rows(X)(1).ToString = "FUTURO" And Strings.Left(tbPosFin.Rows(X)(3).ToString, 2) <> "O " Then   ' não é Opção
                sPrcMd = ""
            Else
                ' The price is column 5 divided by column 4 with the sign flipped, shown with two
                ' decimals: column 4 = 200 and column 5 = -5000 gives 25.00. A zero in column 4
                ' yields an infinite or NaN Double, which CDec cannot convert, so it throws.
                sPrcMd = CDec(CDbl(tbPosFin.Rows(X)(5)) / CDbl(tbPosFin.Rows(X)(4)) * (-1)).ToString("N2")
            End If

            ' grava na carteira
            tbCartei.Rows.Add(sM(CInt(sMesUlRe) - 1), tbPosFin.Rows(X)(0).ToString, tbPosFin.Rows(X)(1).ToString, tbPosFin.Rows(X)(2).ToString, _
                              tbPosFin.Rows(X)(3).ToString, tbPosFin.Rows(X)(4).ToString, tbPosFin.Rows(X)(5).ToString, sPrcMd)
        Next

    End Sub
    ''' <summary>
    ''' Reorders the rows of tbPosFin physically, not only in a view, and writes the result to
    ''' strFilename. The table is bound to DGV_PF and the DefaultView sort is set, and then the grid
    ''' rows are read back, because the grid lists rows in view order while tbPosFin.Rows keeps
    ''' insertion order.
    ''' </summary>
    Private Sub ORDENAR_TABELA_tbPosFin()

        iCntPosF = tbPosFin.Rows.Count      ' quantidade de operações CONVALIDADAS

        If iCntPosF > 0 Then
            ' Clone copies the column layout without any rows, so tbPFClon starts as an empty
            ' table with the same shape.
            tbPFClon = tbPosFin.Clone
            tbPFClon.Clear()

            DGV_PF.DataSource = tbPosFin
            ' The sort stays set on DefaultView after this method, so DGV_PF and anything else
            ' bound to the view keeps this order.
            tbPosFin.DefaultView.Sort = "Mercado DESC, Item.Ativo ASC"

            Dim ii As Integer = 0
            Dim dado(7) As String

            ' Exactly cells 0 to 7 are copied from each row, so the grid must show at least eight
            ' columns in table order; any later column is not copied back.
            For X = 0 To iCntPosF - 1
                ii = 0
                Do
                    dado(ii) = DGV_PF.Rows(X).Cells(ii).Value.ToString
                    ii = ii + 1
                Loop Until ii > 7

                ' The values go back in as strings, and Rows.Add converts each one to the type of
                ' its column.
                tbPFClon.Rows.Add(dado)
            Next

            ' Clearing the bound table also empties the grid. The rows are then re-added from the
            ' clone in sorted order, so the table's own order matches the view.
            tbPosFin.Clear()

            ' Refilling before WriteXml makes the saved file follow the sorted order too.
            For X = 0 To iCntPosF - 1
                tbPosFin.Rows.Add(tbPFClon.Rows(X).ItemArray)
            Next

            ' salva no arquivo .XML
            tbPosFin.WriteXml(strFilename)
            tbPFClon.Clear()
        End If

    End Sub
    ''' <summary>
    ''' Closing before showing replaces an already open F3Operacoes with a newly loaded default
    ''' instance, so its load runs again.
    ''' </summary>
    Private Sub btnOper1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOper1.Click
        F3Operacoes.Close()
        F3Operacoes.Show()
    End Sub
    Private Sub btnRegistros_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegistros.Click
        iXX = 492
        iYY = 124
        TabControl1.SelectedIndex = 3
        F1Pendencias.Close()
        F1Pendencias.Show()
    End Sub
    ''' <summary>
    ''' Clicking this tab page closes any open F1Pendencias window.
    ''' </summary>
    Private Sub TabPage3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage3.Click
        F1Pendencias.Close()
    End Sub
    ''' <summary>
    ''' Explains why the selected final-position item in DGV3 is flagged. It reads row iPosDGV3 of
    ''' tbCartei, so grid row indexes must match table row indexes. A sold VISTA item is checked
    ''' against tbAlugad, and other markets are checked for a date in column 3 earlier than
    ''' sDtLimit. Anything else ends with the no-pending message.
    ''' </summary>
    Private Sub btnDiagnostico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDiagnostico.Click
        Dim iCntNac As Integer
        Dim sFixou As String
        Dim txtX, txtY As String
        DGV3.Focus()

        ' iCntDGCa is the grid row count stored by DGV3_SelectionChanged. With fewer than 3 rows
        ' the click does nothing and shows no message.
        If iCntDGCa < 3 Then Exit Sub

        ' DGV3_SelectionChanged fills sItemL only when a "Pos. Final" row is current, so an empty
        ' value means another kind of row or none.
        If sItemL = "" Then
            MsgBox("Nenhuma linha da Posição Final foi selecionada.  " _
            & vbCrLf & vbCrLf & "Clique numa linha da Posição Final e depois no botão " _
            & vbCrLf & """Ver pendência do item selecionado""  ", MsgBoxStyle.OkOnly, "Diagnóstico")
            Exit Sub
        End If


        ' A VISTA row whose column 1 is not "V" skips both branches and falls through to the
        ' no-pending message at the end.
        If tbCartei.Rows(iPosDGV3)(2).ToString = "VISTA" Then
            If tbCartei.Rows(iPosDGV3)(1).ToString = "V" Then

                txtX = ""
                txtY = ""
                sFixou = "nao"

                ' This is a linear search by item name over column 0 of tbAlugad, and the first
                ' match decides; the same search appears in both grid handlers below.
                iCntNac = tbAlugad.Rows.Count   ' verifica se está marcada como ALUGADA
                If iCntNac > 0 Then
                    For X = 0 To iCntNac - 1
                        If sItemL = tbAlugad.Rows(X)(0).ToString Then
                            sFixou = "sim"
                            Exit For
                        End If
                    Next
                End If

                ' When the item is sold but not marked as rented, the message points the user to
                ' the red checkbox; when it is marked, the sale is reported as acceptable.
                If sFixou = "nao" Then
                    txtX = ", e NÃO está marcado como ALUGADO."
                    txtY = vbCrLf & "Para sanar esta pendência, SE a ação foi alugada para vender, marque a caixa que está em vermelho:   """ _
                     & sItemL & " - é Ação alugada""." & vbCrLf & vbCrLf _
                     & "Se um ativo não foi alugado e está vendido na carteira, é preciso achar o que causou a pendência. " _
                     & "Clique no botão ""Pendências"", depois em letra ""A"", para orientar sua busca."
                Else
                    txtX = ", mas está marcado como ALUGADO."
                    txtY = vbCrLf & "Neste caso, não há pendências por estar vendido."
                End If

                MsgBox(sItemL & " está VENDIDO na Posição Final" & txtX & txtY, MsgBoxStyle.OkOnly, "Diagnóstico")
                Exit Sub
            End If

        Else

            ' Column 3 is treated as an expiry date. A value that does not parse as a date, or
            ' that is not earlier than sDtLimit, ends in the no-pending message.
            If IsDate(tbCartei.Rows(iPosDGV3)(3).ToString) = True Then
                If CDate(tbCartei.Rows(iPosDGV3)(3).ToString) < CDate(sDtLimit) Then

                    If tbCartei.Rows(iPosDGV3)(2).ToString = "TERMO" Then

                        MsgBox("Esta situação precisa ser corrigida. " & vbCrLf & vbCrLf & _
                        "O Termo que não é encerrado até a Data de Vencimento, permanecerá aberto indevidamente na Carteira." & _
                        vbCrLf & vbCrLf & "Temos duas situações possíveis:" & _
                        vbCrLf & "1) o Termo foi liquidado (vendeu para encerrar), ou" & _
                        vbCrLf & "2) o Termo foi pago (ficou com a ação)." & vbCrLf & vbCrLf & _
                        "Nos dois casos você precisa encerrar o Termo que está aberto." & _
                        " Acesse o formulário BOVESPA e use o ""Assistente"" para ajudá-lo nesta tarefa.", MsgBoxStyle.Information, "Diagnóstico")

                        Exit Sub
                    End If


                    ' Any expired non-VISTA row that is neither TERMO nor FUTURO gets the option
                    ' message.
                    If tbCartei.Rows(iPosDGV3)(2).ToString = "FUTURO" Then
                        MsgBox("A data do item " & sItemL & ", do mercado Futuro, está expirada. Esta situação deverá ser corrigida. " & vbCrLf & vbCrLf & _
                        "O Item/Ativo do mercado Futuro que não é encerrada até a Data de Vencimento, permanecerá indevidamente na Carteira do investidor." & _
                        vbCrLf & vbCrLf & "Verifique se estão corretos os nomes em ""Adequar Itens/Ativos"".", MsgBoxStyle.OkOnly, "Diagnóstico")
                    Else
                        MsgBox("A data da Opção " & sItemL & " está expirada. Esta situação deverá ser corrigida. " & vbCrLf & vbCrLf & _
                        "A Opção que não é zerada até a data do seu exercício, permanecerá indevidamente na Carteira do investidor. " & vbCrLf & vbCrLf & _
                        "Se a Opção não foi negociada, porque micou, ou porque foi exercida, acesse o ""Formulário BOVESPA"" e " & _
                        "use o ""Assistente em Opções"" para ajudar a resolver a pendência." & _
                        vbCrLf & vbCrLf & "Também verifique se estão corretos os nomes em ""Adequar Itens/Ativos"".", MsgBoxStyle.OkOnly, "Diagnóstico")
                    End If
                    Exit Sub
                End If
            End If
        End If

        MsgBox("Não encontou pendências em " & sItemL & vbCrLf & " ", MsgBoxStyle.OkOnly, "Diagnóstico")

    End Sub
    ''' <summary>
    ''' Adds or removes the selected item in tbAlugad to match the checkbox and recolours cell 1:
    ''' white with black text when marked, red with white text when unmarked. It also fires when
    ''' DGV3_SelectionChanged sets Checked from tbAlugad. In that case the state already matches,
    ''' neither branch changes anything, and only the red-cell scan runs.
    ''' </summary>
    Private Sub CBAlugada_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles CBAlugada.CheckedChanged
        Dim iCntNac, x, iPosAcao, iPosDG3, iCntCart As Integer
        Dim sFixou, sTem As String

        sFixou = "nao"
        iCntNac = tbAlugad.Rows.Count   ' verifica se já tem a Ação como alugada

        If iCntNac > 0 Then
            For X = 0 To iCntNac - 1
                If sItemL = tbAlugad.Rows(X)(0).ToString Then
                    sFixou = "sim"
                    ' iPosAcao keeps the index of the match so the unmark branch deletes that
                    ' exact row.
                    iPosAcao = X
                    Exit For
                End If
            Next
        End If

        ' iPosDGV3 is saved and restored around the changes, so the method ends with it pointing
        ' at the row it started on.
        iPosDG3 = iPosDGV3
        If Me.CBAlugada.Checked = True Then
            If sFixou = "nao" Then  ' adiciona
                tbAlugad.Rows.Add(sItemL)
                DGV3.Rows(iPosDGV3).Cells(1).Style.BackColor = Color.White
                DGV3.Rows(iPosDGV3).Cells(1).Style.ForeColor = Color.Black

                ' sCrAtualizado is set to "nao" only when tbAlugad actually changed, in this
                ' branch and in the delete branch.
                sCrAtualizado = "nao"
            End If
        Else
            If sFixou = "sim" Then  ' exclui
                tbAlugad.Rows(iPosAcao).Delete()
                DGV3.Rows(iPosDGV3).Cells(1).Style.BackColor = Color.Red
                DGV3.Rows(iPosDGV3).Cells(1).Style.ForeColor = Color.White

                sCrAtualizado = "nao"
            End If
        End If

        iPosDGV3 = iPosDG3
        DGV3.Focus()

        ' verifica se ainda há células vermelhas para prsistir com o botão DIAGNÓSTICO
        sTem = "nao"
        ' Scans the final-position rows from iPriPFin to the last grid row for any of cells 1 to 4
        ' that is still red, reading tbCartei and DGV3 at the same index. Exit For leaves only the
        ' inner cell loop, which does not change the result.
        iCntCart = iCntDGCa
        For X = iPriPFin To iCntCart - 1
            If tbCartei.Rows(X)(0).ToString = "Pos. Final" Then

                For Y = 1 To 4
                    If DGV3.Rows(X).Cells(Y).Style.BackColor = Color.Red Then
                        sTem = "sim"
                        Exit For
                    End If
                Next
            End If
        Next

        ' The diagnostic button stays visible only while at least one red cell remains.
        If sTem = "sim" Then
            Me.btnDiagnostico.Visible = True
        Else
            Me.btnDiagnostico.Visible = False
        End If

    End Sub
    ''' <summary>
    ''' Refreshes the shared selection state each time the current row changes. sItemL is cleared
    ''' and PAlugada hidden first, so both stay that way unless the new row is a final-position row.
    ''' For a sold VISTA item it shows the checkbox labelled with the item name and sets it from
    ''' tbAlugad, which raises CBAlugada_CheckedChanged if the value differs.
    ''' </summary>
    Private Sub DGV3_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles DGV3.SelectionChanged
        Dim iCntNac As Integer
        Dim sFixou As String

        sItemL = ""
        PAlugada.Visible = False
        iCntDGCa = DGV3.Rows.Count

        If iCntDGCa > 0 Then
            ' When the grid is empty, iPosDGV3 is not updated and keeps its previous value.
            iPosDGV3 = DGV3.CurrentRow.Index
            If DGV3.Rows(iPosDGV3).Cells(0).Value.ToString = "Pos. Final" Then

                ' Cell 4 holds the item name, which is the value matched against tbAlugad and
                ' shown by the diagnostic messages.
                sItemL = DGV3.Rows(iPosDGV3).Cells(4).Value.ToString
                If DGV3.Rows(iPosDGV3).Cells(2).Value.ToString = "VISTA" Then
                    If DGV3.Rows(iPosDGV3).Cells(1).Value.ToString = "V" Then

                        sFixou = "nao"
                        iCntNac = tbAlugad.Rows.Count   ' verifica se já tem a Ação como alugada
                        If iCntNac > 0 Then
                            For X = 0 To iCntNac - 1
                                If sItemL = tbAlugad.Rows(X)(0).ToString Then
                                    sFixou = "sim"
                                    Exit For
                                End If
                            Next
                        End If

                        PAlugada.Visible = True
                        CBAlugada.Text = sItemL & " - é Ação alugada"
                        If sFixou = "sim" Then
                            CBAlugada.Checked = True
                        Else
                            CBAlugada.Checked = False
                        End If
                    End If

                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' LbRestCO.Text must parse as a number. Above zero the amount is put into the hint; zero or
    ''' less gives the no-balance text. LbCompen is shared with the day-trade button and hidden
    ''' again on MouseLeave.
    ''' </summary>
    Private Sub btnComum_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnComum.MouseHover
        If CDbl(LbRestCO.Text) > 0 Then
            Me.LbCompen.Text = "*   Restou R$ " & LbRestCO.Text _
            & " de IRRF de operações COMUNS, pois não foi possível compensá-lo até dezembro. " & vbCrLf & vbCrLf _
            & "Lance este valor em ""Imposto Pago/Retido"", na Declaração Anual do IR, conforme Lei 11.033/2004."
        Else
            Me.LbCompen.Text = "*   Não há IRRF de operações COMUNS não compensado." & vbCrLf _
            & "Portanto não lance ""Imposto Pago/Retido"", na Declaração Anual do IR, conforme Lei 11.033/2004."
        End If

        Me.LbCompen.Visible = True
    End Sub
    Private Sub btnComum_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnComum.MouseLeave
        Me.LbCompen.Visible = False
    End Sub
    Private Sub btnDayTr_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDayTr.MouseHover
        ' Same pattern as the common-operations hint, reading LbRestDT and writing into the same
        ' LbCompen label.
        If CDbl(LbRestDT.Text) > 0 Then
            Me.LbCompen.Text = "**  Restou R$ " & LbRestDT.Text _
            & " de IRRF de operações DAY-TRADE, pois não foi possível compensá-lo até dezembro. " & vbCrLf & vbCrLf _
            & "Este poderá ser restituido mediante pedido, conforme IN-SRF 600/2005."
        Else
            Me.LbCompen.Text = "*   Não há IRRF de operações DAY-TRADE não compensado."
        End If

        Me.LbCompen.Visible = True
    End Sub
    Private Sub btnDayTr_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDayTr.MouseLeave
        Me.LbCompen.Visible = False
    End Sub
    ''' <summary>
    ''' Each navigation button closes F5Simular and this form before showing its target form.
    ''' Me.Close does not end the handler, so the Show on the next line still runs.
    ''' </summary>
    Private Sub btnBOV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBOV.Click
        F5Simular.Close()
        Me.Close()
        F3NCorretagem.Show()
    End Sub
    Private Sub btnBOV_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBOV.MouseHover

        ' lbDica is one hint label shared by all buttons. Each hover moves it to a fixed point
        ' near that button, and each MouseLeave hides it.
        lbDica.Location = New Point(448, 524)
        Me.lbDica.Text = "Formulário BOVESPA"
        Me.lbDica.Visible = True

    End Sub
    Private Sub btnBOV_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBOV.MouseLeave
        Me.lbDica.Visible = False
    End Sub
    Private Sub btnBMF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBMF.Click
        F5Simular.Close()
        Me.Close()
        F3NCorretagem_2.Show()
    End Sub
    Private Sub btnBMF_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBMF.MouseHover

        lbDica.Location = New Point(526, 524)
        Me.lbDica.Text = "Formulário BM e FUTURO"
        Me.lbDica.Visible = True

    End Sub
    Private Sub btnBMF_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBMF.MouseLeave
        Me.lbDica.Visible = False
    End Sub
    Private Sub btnItemAtivo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnItemAtivo.Click
        F5Simular.Close()
        Me.Close()
        F3ItemAtivos.Show()
    End Sub
    ''' <summary>
    ''' Opens the same form as btnItemAtivo_Click, from a second button.
    ''' </summary>
    Private Sub btItemAtivo2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btItemAtivo2.Click
        F5Simular.Close()
        Me.Close()
        F3ItemAtivos.Show()
    End Sub
    Private Sub btConval_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btConval.Click
        F5Simular.Close()
        Me.Close()
        F6SuaConta.Show()
    End Sub
    Private Sub btConval_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btConval.MouseHover
        lbDica.Location = New Point(448, 495)
        Me.lbDica.Text = "Usar créditos / Convalidar registros"
        Me.lbDica.Visible = True

    End Sub
    Private Sub btConval_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btConval.MouseLeave
        Me.lbDica.Visible = False
    End Sub
    Private Sub btnPI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPI.Click
        F5Simular.Close()
        Me.Close()
        F3PosicaoInicial.Show()
    End Sub
    Private Sub btnPI_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPI.MouseHover

        lbDica.Location = New Point(482, 495)
        Me.lbDica.Text = "Posição Inicial"
        Me.lbDica.Visible = True

    End Sub
    Private Sub btnPI_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPI.MouseLeave
        Me.lbDica.Visible = False
    End Sub
    Private Sub btnPreju_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreju.Click
        F5Simular.Close()
        Me.Close()
        F3Prejuizos.Show()
    End Sub
    Private Sub btnPreju_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreju.MouseHover

        lbDica.Location = New Point(520, 495)
        Me.lbDica.Text = "Prejuízos a Compensar"
        Me.lbDica.Visible = True

    End Sub
    Private Sub btnPreju_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPreju.MouseLeave
        Me.lbDica.Visible = False
    End Sub
    Private Sub btnCusto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCusto.Click
        F5Simular.Close()
        Me.Close()
        F3Despesas.Show()
    End Sub
    Private Sub btnCusto_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCusto.MouseHover

        lbDica.Location = New Point(556, 495)
        Me.lbDica.Text = "Custos e Despesas"
        Me.lbDica.Visible = True

    End Sub
    Private Sub btnCusto_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCusto.MouseLeave
        Me.lbDica.Visible = False
    End Sub
    Private Sub btLPago1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btLPago1.Click
        F5Simular.Close()
        Me.Close()
        F3PagamentoDoIR.Show()
    End Sub
    Private Sub btLPago2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btLPago2.Click
        F5Simular.Close()
        Me.Close()
        F3PagamentoDoIR.Show()
    End Sub
    Private Sub btAnalis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAnalis.Click
        ' Like btnOper1_Click, this reopens the analysis form without closing this one.
        F3AnalisarItem.Close()
        F3AnalisarItem.Show()
    End Sub
    Private Sub btAnalis_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAnalis.MouseHover

        lbDica.Location = New Point(234, 495)
        Me.lbDica.Text = "Analisar por Item/Ativo"
        Me.lbDica.Visible = True

    End Sub
    Private Sub btAnalis_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btAnalis.MouseLeave
        Me.lbDica.Visible = False
    End Sub
    Private Sub btnOper1_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOper1.MouseHover

        lbDica.Location = New Point(340, 495)
        Me.lbDica.Text = "Relação das Operações"
        Me.lbDica.Visible = True

    End Sub
    Private Sub btnOper1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOper1.MouseLeave
        Me.lbDica.Visible = False

    End Sub
    ''' <summary>
    ''' Checks that results exist, picks the analytic table (tbRealiz) or the synthetic one
    ''' (tbRealSi), shows a page estimate and sends pd0 to the printer. iLinhasImpressas is reset
    ''' first because EXECUTAR_RELATORIO_REALIZACOES uses it both as the next row to print and as
    ''' its first-page test.
    ''' </summary>
    Private Sub btnImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImprimir.Click

        iLinhasImpressas = 0

        ' An empty tbLPrejF is taken to mean the results have not been computed yet.
        If tbLPrejF.Rows.Count = 0 Then
            MsgBox("Para imprimir/salvar é preciso fazer a ""Apuração da Carteira"". " & vbCrLf & vbCrLf & _
            "Clique no botão --> ""Fazer a Apuração de Resultados""        ", MsgBoxStyle.OkOnly, "Imprimir/Salvar relatórios")
            Exit Sub
        End If


        If RAnalitico.Checked = True Then
            iCntReal = tbRealiz.Rows.Count
            If iCntReal = 0 Then
                MsgBox("Não há Realizações.  ", MsgBoxStyle.OkOnly, "Imprimir Realizações")
                Exit Sub
            End If
            sTitulo = "Relação das Realizações  -  L/P Analítico"
            ' This notice is shown before the LbConclu check below, so it appears even when
            ' printing is then refused.
            MsgBox("Imprimindo o relatório  ""ANALÍTICO"".", MsgBoxStyle.Information, "Relatório Analítico")

        Else

            iCntReSi = tbRealSi.Rows.Count
            If iCntReSi = 0 Then
                MsgBox("Não há Realizações.  ", MsgBoxStyle.OkOnly, "Imprimir Realizações")
                Exit Sub
            End If
            sTitulo = "Relação das Realizações  -  L/P Sintético"
            MsgBox("Imprimindo o relatório  ""SINTÉTICO"".", MsgBoxStyle.Information, "Relatório Analítico")

        End If

        Dim sTx, sTt As String
        sTx = "Quantidade de páginas aproximada:  1  "
        sTt = "Quantidade de linhas:  "
        Dim iQtdLin As Integer = If(RAnalitico.Checked = True, iCntReal, iCntReSi)


        ' Printing goes ahead only when LbConclu shows exactly this text, spaces included.
        If LbConclu.Text = "  Apuração concluida  " Then
            If iQtdLin <= 67 Then
                MsgBox(sTx & vbCrLf & vbCrLf & sTt & iQtdLin, MsgBoxStyle.Information, "Imprimindo Relação das Realizações")
            Else
                If iQtdLin > 67 Then
                    Dim sTmp As Double
                    Dim iP As Integer
                    ' Up to 67 lines the estimate is one page. Above that it is CInt((lines - 67)
                    ' / 75) + 2, where CInt rounds to the nearest integer with halves going to
                    ' even. For example, 200 lines gives 133 / 75 = 1.77, which rounds to 2, so 4
                    ' pages are announced.
                    sTmp = iQtdLin - 67
                    iP = CInt(sTmp / 75)
                    sTx = "Quantidade de páginas aproximada:  " & iP + 2 & "  "
                    MsgBox(sTx & vbCrLf & vbCrLf & sTt & iQtdLin, MsgBoxStyle.Information, "Imprimindo Relação das Realizações")
                End If
            End If

            ' Linking the dialog to pd0 means the printer chosen in the dialog goes into pd0's
            ' settings before Print.
            Me.PrintDialog1.Document = Me.pd0 'connect Print Dialog and Print Document

            If Me.PrintDialog1.ShowDialog = DialogResult.OK Then
                Me.pd0.Print()
            End If

        Else
            MENSAGEM_NAO_EXECUTOU_NAO_CONVALIDOU()
            Exit Sub
        End If


    End Sub
    ''' <summary>
    ''' Draws one page of the realizations report and sets whether another page follows. The header
    ''' is drawn only while iLinhasImpressas is 0, which is the first page. On later pages iC keeps
    ''' its default of 0, so rows start at the top margin instead of below the header.
    ''' </summary>
    Private Sub EXECUTAR_RELATORIO_REALIZACOES(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim Alt As Integer
        Dim sTx As String
        printFont = New Font("Arial", 8)
        Dim iC, iEixoX, iEixoY, iLimite As Integer

        iEixoX = 0
        iEixoY = 0

        ' Calculate the number of lines per page.
        Dim linesPerPage As Single = 0
        linesPerPage = e.MarginBounds.Height / printFont.GetHeight(e.Graphics)

        Dim printFont1 As Font
        Dim printFont2 As Font
        Dim printFont3 As Font

        Dim objGr As Graphics = e.Graphics

        printFont1 = New Font("Arial", 12, FontStyle.Bold, GraphicsUnit.Point)
        printFont2 = New Font("Arial", 8, FontStyle.Bold, GraphicsUnit.Point)
        printFont3 = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point)
        Dim sfCel As New StringFormat()


        If iLinhasImpressas = 0 Then

            ' Arquivo de trabalho - Nome da Empresa
            objGr.DrawString(sArqSXml & "  -  " & sPessoa, printFont2, Brushes.Black, 70, e.MarginBounds.Top)
            objGr.DrawLine(Pens.Black, 70, e.MarginBounds.Top + 15, 770, e.MarginBounds.Top + 15)

            ' The title and column headings use fixed coordinates, not positions relative to the
            ' margins, unlike the top line above them.
            objGr.DrawString(sTitulo, printFont1, Brushes.Black, 250, 135)

            Alt = 165   ' altura

            If RAnalitico.Checked = True Then
                objGr.DrawString("Data da", printFont3, Brushes.Black, 70, Alt)
                objGr.DrawString("Nota", printFont3, Brushes.Black, 134, Alt + 15)
            Else
                objGr.DrawString("Mês da", printFont3, Brushes.Black, 70, Alt)
                objGr.DrawString("Qtd.", printFont3, Brushes.Black, 134, Alt + 15)
            End If

            objGr.DrawString("Realização", printFont3, Brushes.Black, 70, Alt + 15)
            objGr.DrawString("Item/Ativo", printFont3, Brushes.Black, 188, Alt + 15)

            objGr.DrawString("Comum", printFont3, Brushes.Black, 305, Alt)
            objGr.DrawString("à_Vista", printFont3, Brushes.Black, 306, Alt + 15)

            objGr.DrawString("Comum", printFont3, Brushes.Black, 370, Alt)
            objGr.DrawString("Opção", printFont3, Brushes.Black, 375, Alt + 15)

            objGr.DrawString("Comum", printFont3, Brushes.Black, 438, Alt)
            objGr.DrawString("Termo", printFont3, Brushes.Black, 444, Alt + 15)

            objGr.DrawString("Comum", printFont3, Brushes.Black, 506, Alt)
            objGr.DrawString("Futuro", printFont3, Brushes.Black, 512, Alt + 15)

            objGr.DrawString("|", printFont3, Brushes.Black, 562, Alt)
            objGr.DrawString("|", printFont3, Brushes.Black, 562, Alt + 15)

            objGr.DrawString("DayTrade", printFont3, Brushes.Black, 585, Alt)
            objGr.DrawString("à_Vista", printFont3, Brushes.Black, 595, Alt + 15)

            objGr.DrawString("DayTrade", printFont3, Brushes.Black, 654, Alt)
            objGr.DrawString("Opção", printFont3, Brushes.Black, 668, Alt + 15)

            objGr.DrawString("DayTrade", printFont3, Brushes.Black, 720, Alt)
            objGr.DrawString("Futuro", printFont3, Brushes.Black, 735, Alt + 15)

            objGr.DrawLine(Pens.Black, 70, Alt + 30, 770, Alt + 30)

            iC = 8

        End If

        ' The row count is chosen by RSintetico here, while the header used RAnalitico, so the two
        ' options are treated as opposites.
        If RSintetico.Checked = True Then
            iLimite = iCntReSi
        Else
            iLimite = iCntReal
        End If

        ' Each row reads columns 0 to 10 of the chosen table, so that table needs at least eleven
        ' columns.
        While iLinhasImpressas < iLimite

            ' Calculate the position on the printed page.
            iEixoY = e.MarginBounds.Top + (iC * CInt(printFont.GetHeight(e.Graphics)))

            Dim X As Integer = 0
            Do
                If RSintetico.Checked = True Then
                    sTx = tbRealSi.Rows(iLinhasImpressas)(X).ToString
                Else
                    sTx = tbRealiz.Rows(iLinhasImpressas)(X).ToString
                End If

                ' The item name is cut to 12 characters so it fits before the first value column.
                If X = 2 Then   ' ITEM ou ATIVO
                    If Len(sTx) > 12 Then
                        sTx = Strings.Left(sTx, 12)
                    End If
                End If

                ' Column 7's value is never printed. A bar is drawn in its place at x = 562, the
                ' same position as the header bar that separates the common columns from the
                ' day-trade columns.
                If X = 7 Then
                    sTx = "|"
                End If


                Select Case X

                    Case 0
                        iEixoX = 70

                    Case 1
                        iEixoX = 134

                    Case 2
                        iEixoX = 188

                    Case 3
                        ' Each value column is placed at a fixed right edge (346, 414, 482, 550,
                        ' 636, 704, 772) minus the offset that POSICIONAR_O_VALOR returns for the
                        ' text.
                        iEixoX = 346 - POSICIONAR_O_VALOR(sTx)

                    Case 4
                        iEixoX = 414 - POSICIONAR_O_VALOR(sTx)

                    Case 5
                        iEixoX = 482 - POSICIONAR_O_VALOR(sTx)

                    Case 6
                        iEixoX = 550 - POSICIONAR_O_VALOR(sTx)

                    Case 7
                        iEixoX = 562

                    Case 8
                        iEixoX = 636 - POSICIONAR_O_VALOR(sTx)

                    Case 9
                        iEixoX = 704 - POSICIONAR_O_VALOR(sTx)

                    Case 10
                        iEixoX = 772 - POSICIONAR_O_VALOR(sTx)

                End Select

                e.Graphics.DrawString(sTx, printFont, Brushes.Black, _
                  iEixoX, iEixoY, sfCel)
                X = X + 1
            Loop Until X > 10

            iLinhasImpressas = iLinhasImpressas + 1
            iC = iC + 1

            ' Calculate the position on the printed page.
            iEixoY = e.MarginBounds.Top + (iC * CInt(printFont.GetHeight(e.Graphics)))

            ' The page ends once the next line would start below y = 1050, a fixed limit that does
            ' not depend on the page margins.
            If iEixoY > 1050 Then
                Exit While
            End If

        End While

        ' Check to see if more pages are to be printed.
        If iLinhasImpressas < iLimite Then
            ' True makes the PrintDocument raise another page, which resumes at the row held in
            ' iLinhasImpressas.
            e.HasMorePages = True
        Else
            e.HasMorePages = False
        End If

        ' All fonts are disposed at the end of each page, and printFont is created again at the
        ' start of each call.
        sfCel.Dispose()
        printFont1.Dispose()
        printFont2.Dispose()
        printFont3.Dispose()
        printFont.Dispose()

    End Sub

End Class
