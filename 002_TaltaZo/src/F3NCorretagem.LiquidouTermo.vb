' Turns the selected row of an open-positions table into a new operation on the current brokerage
' note. The text of Lb1 picks the mode. For traded options, the handler copies the row into the
' entry fields and hands off to ADICIONAR_OPERACAO. For traded forward contracts, it checks the
' dates, asks for quantity and value through input boxes, and appends a row marked "V" with a
' negated quantity straight to tbDGrid2, then refreshes the grid and the totals. Form-level fields
' such as ixPos, sDtVeTTa, sNomeIte and sQtTeTab carry the selected row's data from one step to
' the next.
Partial Public Class F3NCorretagem
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The selected row index ixPos is found by scanning the grid, so it must be set here before
    ''' either Select branch reads tbAClone.Rows(ixPos).
    ''' </summary>
    Private Sub btn3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn3.Click
        iCntAClo = tbAClone.Rows.Count 'Esta rotina funciona para os três tipos, ou seja: "Opções Negociadas" / "Termos Negociados" / "Registros Lançados"

        ' Only the two traded-item modes need a selected row. The row count comes from tbAClone
        ' but the selection is read from DGVOpen, so the two must list rows in the same order.
        If Lb1.Text <> "REGISTROS LANÇADOS" Then
            If iCntAClo = 0 Then
                MsgBox("Não há Itens/Ativos nesta tabela.  ")
                Exit Sub
            End If
            ' The string flag "sim"/"nao" breaks out of both loops at the first selected cell
            ' among the first six columns. For example, a selected cell 3 of row 2 sets ixPos to 2
            ' and stops the scan.
            Dim sv1 As String = "nao"
            For i = 0 To iCntAClo - 1
                For j = 0 To 5
                    If DGVOpen.Rows(i).Cells(j).Selected Then
                        ixPos = i
                        sv1 = "sim"
                        Exit For
                    End If
                Next j
                If sv1 = "sim" Then Exit For
            Next i
            If sv1 = "nao" Then
                MsgBox("Nenhuma linha foi selecionada." & vbCrLf & vbCrLf & "Clique em qualquer parte da linha, e depois no botão. ")
                Exit Sub
            End If
        End If

        Select Case Lb1.Text

            'OPÇÕES NEGOCIADAS..
            Case "OPÇÕES NEGOCIADAS"
                iCntAClo = tbAClone.Rows.Count
                If iCntAClo = 0 Then
                    MsgBox("Não há Opções neste Exercício.")
                    Exit Sub
                End If
                ' Every row, not only the selected one, must have a value in column 1, so a single
                ' blank date blocks the whole procedure.
                For j = 0 To iCntAClo - 1
                    If tbAClone.Rows(j).Item(1).ToString = "" Then
                        MsgBox("OPÇÃO SEM DATA DE VENCIMENTO." & vbCrLf & vbCrLf & "Nesta tabela há pelo menos uma Opção sem Data de Vencimento, a qual está ""comprado"" ou ""vendido""." & vbCrLf & vbCrLf & "É possível que esteja faltando ""Adequar Itens/Ativos"" para substituir os nomes das Opções sem a Data de Vencimento por seu equivalente com data." & vbCrLf & vbCrLf & "Clique no botão --> ""Adequar Itens/Ativos"". ", MsgBoxStyle.Information, "Procedimento ""Comprou/Vendeu""")
                        Exit Sub
                    End If
                Next j

                ' InStr returns 1 only when the note number starts with "FEO", so such notes go to
                ' their own routine and this handler ends.
                If InStr(TBoxNN.Text, "FEO") = 1 Then
                    FEO__ESTE_NUMERO_DE_NOTA_INDICA()
                    Exit Sub
                End If

                If InStr(TBoxNN.Text, "FET") = 1 Then
                    FET__ESTE_NUMERO_DE_NOTA_INDICA()
                    Exit Sub
                End If

                ' Columns 0, 1 and 2 of the selected row fill market type, term and item, and the
                ' remaining entry fields are cleared before ADICIONAR_OPERACAO runs.
                CBox_CV.Text = ""
                CB_TipoM.Text = tbAClone.Rows(ixPos).Item(0).ToString
                CB_Prazo.Text = tbAClone.Rows(ixPos).Item(1).ToString
                CB_ItemAt.Text = tbAClone.Rows(ixPos).Item(2).ToString
                CB_Day.Text = "C"
                TB_Quant.Text = ""
                TB_OpAju.Text = ""
                TBoxDC.Text = ""
                PanelOpen.Visible = False
                ADICIONAR_OPERACAO()

                'TERMOS NEGOCIADOS..
            Case "TERMOS NEGOCIADOS"
                ' Column 4 holds a status, and a row marked "encerrado" cannot be settled again.
                If tbAClone.Rows(ixPos).Item(4).ToString = "encerrado" Then
                    MsgBox("Este Termo já foi ""encerrado"".  ", MsgBoxStyle.OkOnly, "Procedimento ""Liquidou Termo""")
                    Exit Sub
                End If
                If InStr(TBoxNN.Text, "FEO") = 1 Then
                    FEO__ESTE_NUMERO_DE_NOTA_INDICA()
                    Exit Sub
                End If

                If InStr(TBoxNN.Text, "FET") = 1 Then
                    FET__ESTE_NUMERO_DE_NOTA_INDICA()
                    Exit Sub
                End If

                ' A note must be open before an operation can be added. This is checked only after
                ' the FEO and FET prefixes are handled.
                If TBoxNN.Text = "" Then
                    TBoxNN.Focus()
                    MsgBox("Por favor, primeiramente acesse a nota onde a operação será inserida.", MsgBoxStyle.Information, "Falta a nota")
                    Exit Sub
                End If


                ' Column 1 is the due date and column 5 the start date. Both go through CDate, so
                ' they must parse as dates in the current culture.
                sDtVeTTa = tbAClone.Rows(ixPos).Item(1).ToString
                sDtPreTe = tbAClone.Rows(ixPos).Item(5).ToString

                If sDtVeTTa = "" Then
                    MsgBox("O Termo selecionado está sem a Data de Vencimento, por esta razão não conseguiu executar o procedimento.", MsgBoxStyle.Information, "Procedimento ""Liquidou Termo""")
                    Exit Sub
                End If

                ' The day count is due date minus start date. For example, a start on day 1 and a
                ' due date on day 31 of the same month gives 30, which becomes part of the Prazo
                ' text.
                Dim diasPrazo As TimeSpan = CDate(sDtVeTTa).Subtract(CDate(sDtPreTe))
                Dim dias As Integer = diasPrazo.Days '(Tempo em dias no prazo)  (3)

                sNomeIte = tbAClone.Rows(ixPos).Item(2).ToString
                sQtTeTab = tbAClone.Rows(ixPos).Item(3).ToString

                ' Only the return value "data invalida" stops the handler here, and sDtPregao is
                ' compared with the term's dates right after.
                If CHECAR_A_DATA_DO_PREGAO() = "data invalida" Then Exit Sub

                ' The trading date must fall within start..due inclusive, so a date equal to
                ' either bound passes.
                If CDate(sDtPregao) > CDate(tbAClone.Rows(ixPos).Item(1).ToString) Or CDate(sDtPregao) < CDate(tbAClone.Rows(ixPos).Item(5).ToString) Then
                    MsgBox("Este botão deve ser acionado SE o usuário deseja inserir nesta nota uma operação para Liquidar o Termo selecionado, entretanto a Data do Pregão desta nota está fora do período, " & vbCrLf & vbCrLf & "que vai do início deste Termo (" & tbAClone.Rows(ixPos).Item(5).ToString & ") até seu Vencimento (" & tbAClone.Rows(ixPos).Item(1).ToString & ")." & vbCrLf & vbCrLf & "A liquidação deste Termo não pode ser adicionada nesta data." & vbCrLf & vbCrLf & "Clique em --> ""Limpar formulário"", para refazer procedimento.", , "Procedimento ""Liquidou Termo""")
                    Exit Sub
                End If

                ' Day and month are locked so the note date cannot change after it has been
                ' checked against the term's period.
                TBDia.Enabled = False : TBMes.Enabled = False
                'mudar CV para "V"
                CBox_CV.Text = "V"
                CB_TipoM.Text = "TERMO Liquidou"
                sDtVeTTa = tbAClone.Rows(ixPos).Item(1).ToString
                ' Prazo is the due date text, then "=", then the day count. The loop below matches
                ' earlier settlements by this exact string, so both places must build it the same
                ' way.
                CB_Prazo.Text = sDtVeTTa & "=" & dias
                CB_ItemAt.Text = tbAClone.Rows(ixPos).Item(2).ToString
                CB_Day.Text = "C"
                TB_Quant.Text = tbAClone.Rows(ixPos).Item(3).ToString
                TBoxDC.Text = "C"
                TB_OpAju.Text = ""
                TB_OpAju.Focus()
                PanelOpen.Visible = False

                ' The open quantity is made positive and formatted with thousands grouping. It
                ' serves both as the default answer and as the upper limit for the quantity
                ' entered.
                sQtTeTab = Format(Math.Abs(CDbl(sQtTeTab)), "###,###,##0")

                ' The prompt repeats until a quantity passes every check. Only an empty answer
                ' leaves the loop without adding anything.
                Do
                    Dim sMsg1 As String = "Informe a QUANTIDADE de Ações vendidas referente a liquidação do Termo " & vbCrLf & "de " & sNomeIte & ". "
                    Dim sTitle1 As String = "Procedimento ""Liquidou Termo"""
                    Dim sDefault1 As String = sQtTeTab
                    Dim sQtd1 As String = InputBox(sMsg1, sTitle1, sDefault1, 150, 370)

                    ' InputBox returns an empty string both for a blank entry and for Cancel.
                    ' Either one clears the entry fields, and when the table has no rows it also
                    ' resets the note fields.
                    If sQtd1 = "" Then
                        MsgBox("A  ""QUANTIDADE""  não pode ser vazio.     ", , "Procedimento interrompido")
                        LIMPAR_OPERACAO()
                        iCntAClo = tbAClone.Rows.Count
                        If iCntAClo = 0 Then
                            TBoxNN.Text = ""
                            btnProvi.Visible = False : TBoxNN.BackColor = Color.White
                            TBDia.Text = "" : TBMes.Text = ""
                            TBoxNN.Enabled = True : TBDia.Enabled = True : TBMes.Enabled = True
                            Exit Sub
                        End If

                        Exit Sub
                    ElseIf IsNumeric(sQtd1) Then
                        ' A fractional entry is rounded to whole shares before the range check.
                        sQtd1 = CStr(Math.Round(CDbl(sQtd1)))
                        ' The accepted range is 1 to the open quantity. For example, with 1,000
                        ' open, an entry of 1200 is rejected and the prompt repeats.
                        If CDbl(sQtd1) <= 0 Or CDbl(sQtd1) > CDbl(sQtTeTab) Then
                            MsgBox("Quantidade inválida  ")
                        Else
                            TB_Quant.Text = Format(CDbl(sQtd1), "###,###,##0")
                            iCntTDG2 = tbDGrid2.Rows.Count
                            ' Rows already on the note whose Mercado starts with "TERMO Liquidou"
                            ' and that match this Prazo and item are summed with the new quantity.
                            ' For example, 600 already settled plus 500 new gives 1,100, which is
                            ' over an open 1,000, so the prompt repeats.
                            If iCntTDG2 > 0 Then
                                Dim dbSoma2 As Double = 0.0
                                For j = 0 To iCntTDG2 - 1
                                    If InStr(tbDGrid2.Rows(j).Item(1).ToString, "TERMO Liquidou") = 1 Then
                                        If tbDGrid2.Rows(j).Item(2).ToString = sDtVeTTa & "=" & dias Then
                                            If tbDGrid2.Rows(j).Item(3).ToString = sNomeIte Then
                                                dbSoma2 += Math.Abs(CDbl(tbDGrid2.Rows(j).Item(5)))
                                            End If
                                        End If
                                    End If
                                Next j
                                dbSoma2 += CDbl(sQtd1)
                                If dbSoma2 > CDbl(sQtTeTab) Then
                                    MsgBox("A Quantidade é maior do que há na Carteira!" & vbCrLf & vbCrLf & "Com mais esta operação, a quantidade de Termo liquidado de " & sNomeIte & " somaria " & Format(dbSoma2, "###,###,##0") & ", nesta nota, portanto uma quantidade superior à quantidade do Termo em aberto na Carteira." & vbCrLf & vbCrLf & "Quantidade em Carteira:  " & sQtTeTab, MsgBoxStyle.Information, "Procedimento ""Liquidou Termo""")
                                Else
                                    Exit Do
                                End If
                            Else
                                ' With no rows on the note, there are no earlier settlements to
                                ' add, so the range check alone is enough.
                                Exit Do
                            End If
                        End If
                    Else
                        MsgBox("Quantidade inválida  ")
                    End If
                Loop

                PanelOpen.Visible = False
                ' Non-numeric text repeats the prompt without a message and zero is rejected.
                ' TBoxVrTOp gets the raw text, while TB_OpAju gets the formatted value that goes
                ' into the row.
                Do
                    Dim sMsg3 As String = "Informe o  ""VALOR DA OPERAÇÃO"".    "
                    Dim sTitle3 As String = "Procedimento ""Liquidou Termo"""
                    Dim sDefault3 As String = "0,00"
                    Dim sVrOp As String = InputBox(sMsg3, sTitle3, sDefault3, 250, 370)
                    If sVrOp = "" Then
                        TB_OpAju.Text = ""
                        MsgBox("Procedimento interrompido" & vbCrLf & vbCrLf & "O  ""VALOR DA OPERAÇÃO""  não pode ser vazio.   ")
                        LIMPAR_OPERACAO()
                        iCntAClo = tbAClone.Rows.Count
                        If iCntAClo = 0 Then
                            TBoxNN.Text = ""
                            btnProvi.Visible = False : TBoxNN.BackColor = Color.White
                            TBDia.Text = "" : TBMes.Text = ""
                            TBoxNN.Enabled = True : TBDia.Enabled = True : TBMes.Enabled = True
                            Exit Sub
                        End If

                        Exit Sub
                    ElseIf IsNumeric(sVrOp) Then
                        TB_OpAju.Text = Format(CDbl(sVrOp), "###,###,##0.00")
                        If CDbl(sVrOp) = 0 Then
                            MsgBox("O  ""VALOR DA OPERAÇÃO""  não pode ser zero. ", MsgBoxStyle.OkOnly, "Procedimento ""Liquidou Termo""")
                        Else
                            TBoxVrTOp.Text = sVrOp
                            Exit Do
                        End If
                    End If
                Loop
                ' The quantity is stored with a leading "-", which is why the summing loop above
                ' takes its absolute value.
                dr = tbDGrid2.NewRow
                dr("CV") = CBox_CV.Text
                dr("Mercado") = CB_TipoM.Text & sSufixo
                dr("Prazo") = CB_Prazo.Text
                dr("Item-Ati") = CB_ItemAt.Text
                dr("DayTrade") = CB_Day.Text
                dr("Quantida") = "-" & TB_Quant.Text
                dr("Vr-Opera") = TB_OpAju.Text
                dr("DC") = TBoxDC.Text
                sQOpcao = ""
                tbDGrid2.Rows.Add(dr)
                ' After the row is added, the grid and totals are rebuilt and the entry cleared.
                ' The note number and date then stay locked so further operations go onto this
                ' same note.
                PREENCHER_DataGrid()
                PREENCHER_VALOR_DAS_OPERACOES_E_VALOR_LIQUIDO()
                LIMPAR_OPERACAO()
                CBox_CV.Focus() : TBoxNN.Enabled = False : TBDia.Enabled = False : TBMes.Enabled = False


                MsgBox("Adicionou a operação de --> ""Liquidou Termo"".  " & vbCrLf & vbCrLf & "Quando terminar clique em --> ""Salvar esta nota""  ou --> ""Alterar"".", , "Procedimento ""Liquidou Termo"" ")

                'REGISTROS LANÇADOS..
            Case "REGISTROS LANÇADOS"

                'VIOLADAS..
                MOSTRAR_MSGBOX_VIOLADAS(sNotasVi)


        End Select
    End Sub

End Class
