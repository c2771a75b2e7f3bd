Partial Public Class F3NCorretagem
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Single handler for the one button. The action depends on which table Lb1 currently shows. A
    ''' spot position is closed, an option exercise is recorded, or a forward ("TERMO") is settled,
    ''' each against the row selected in DGVOpen. When Lb1 shows "REGISTROS LANÇADOS", no Case
    ''' matches and the click does nothing.
    ''' </summary>
    Private Sub btn2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn2.Click
        Dim s11 As String = ""
        iCntAClo = tbAClone.Rows.Count

        ' Row selection is checked only for the tables that need a selected position. ixPos is a
        ' shared field, so any later use relies on it having been set here.
        If Lb1.Text <> "REGISTROS LANÇADOS" Then
            ' checar box sem nenhuma linha selecionada
            Dim sBoxSelecionou As String
            If iCntAClo = 0 Then
                MsgBox("Não há Itens/Ativos nesta tabela.  ")
                Exit Sub
            End If

            ' checar em qual linha da DataGridView foi clicado (iRowDGV)
            '-------------------------------------------------------------------
            sBoxSelecionou = "nao"
            ' Only the first six cells of each row are inspected, and the first row with a
            ' selected cell wins. The grid row index is used directly as a tbAClone row index, so
            ' DGVOpen must list tbAClone rows in the same order.
            For ix = 0 To iCntAClo - 1
                For iy = 0 To 5
                    If DGVOpen.Rows(ix).Cells(iy).Selected = True Then
                        ixPos = ix
                        sBoxSelecionou = "sim"
                        Exit For
                    End If
                Next
                If sBoxSelecionou = "sim" Then Exit For
            Next
            '------------------------------------------------------------------ 
            If sBoxSelecionou = "nao" Then
                MsgBox("Nenhuma linha foi selecionada." & vbCrLf & vbCrLf & _
                        "Clique em qualquer parte da linha, e depois no botão. ")
                Exit Sub
            End If
        End If
        Select Case Lb1.Text

            Case "NEGOCIADAS A VISTA"
                ' InStr(...) = 1 means the note number starts with FEO or FET. Those notes are
                ' reserved for exercise and forward adjustments, so a spot close is never added to
                ' them.
                If InStr(TBoxNN.Text, "FEO") = 1 Then
                    FEO__ESTE_NUMERO_DE_NOTA_INDICA()
                    Exit Sub
                ElseIf InStr(TBoxNN.Text, "FET") = 1 Then
                    FET__ESTE_NUMERO_DE_NOTA_INDICA()
                    Exit Sub
                End If

                ' Closing a spot position is recorded as a sale ("V") with credit "C" and day
                ' trade "C". ADICIONAR_OPERACAO then adds it to the current note.
                CBox_CV.Text = "V"
                CB_TipoM.Text = "VISTA"
                CB_Prazo.Text = ""
                CB_ItemAt.Text = tbAClone.Rows(ixPos).Item(2).ToString
                CB_Day.Text = "C"
                TBoxDC.Text = "C"
                PanelOpen.Visible = False
                ADICIONAR_OPERACAO()

            Case "OPÇÕES NEGOCIADAS"
                ' "x" in column 4 marks an option position already zeroed.
                If tbAClone.Rows(ixPos).Item(4).ToString = "x" Then
                    MsgBox("Esta Opção já está ""zerada"". ", MsgBoxStyle.Information, "Procedimento ""OPÇÃO - Foi exercida""")
                    Exit Sub
                End If

                Dim xAx As Integer
                Dim sx1, sx2, sx3, sx4, sxT, sxN, sxD, xOp, xKt, sxAjuste, sxx, sx0 As String
                Dim xVDG2 As Double
                ' Every row of the table is checked, not only the selected one. One option without
                ' an expiry date blocks the whole procedure.
                For xAx = 0 To iCntAClo - 1
                    If tbAClone.Rows(xAx).Item(1).ToString = "" Then
                        MsgBox("OPÇÃO SEM DATA DE VENCIMENTO." & vbCrLf & vbCrLf & _
                           "Nesta tabela há pelo menos uma Opção sem Data de Vencimento, a qual está ""comprado"" ou ""vendido""." & vbCrLf & vbCrLf & _
                           "É possível que esteja faltando ""Adequar Itens/Ativos"" para substituir os nomes das Opções sem a Data de Vencimento por seu equivalente com data." & vbCrLf & vbCrLf & _
                           "Clique no botão --> ""Adequar Itens/Ativos"". ", MsgBoxStyle.Information, "Procedimento ""OPÇÃO - Foi exercida""")
                        Exit Sub
                    End If
                Next

                ' The expiry date is read before the FEO/FET diversion, so those routines can see
                ' the selected option's expiry.
                sDtExOTa = tbAClone.Rows(ixPos).Item(1).ToString

                If InStr(TBoxNN.Text, "FEO") = 1 Then
                    FEO__ESTE_NUMERO_DE_NOTA_INDICA()
                    Exit Sub
                ElseIf InStr(TBoxNN.Text, "FET") = 1 Then
                    FET__ESTE_NUMERO_DE_NOTA_INDICA()
                    Exit Sub
                End If

                sSufixo = ""

                ' checar se  TBoxNN.Text está vazio
                If TBoxNN.Text = "" Then
                    TBoxNN.Focus()
                    MsgBox("Por favor, primeiramente acesse a nota onde a operação será inserida.", MsgBoxStyle.Information, "Falta acessar a nota")
                    Exit Sub
                End If

                ' checar a data digitada (ou pelo usuário ou verificada na nota que foi acessada)
                If CHECAR_A_DATA_DO_PREGAO() = "data invalida" Then Exit Sub

                ' limitar a data do pregão com a data de hoje
                If CDate(sDtPregao) > CDate(sDtLimit) Then
                    ' precisa limitar a data do pregão
                    MsgBox("A ""Data Limite"" será a data de hoje, ou a que está selecionada na tela da ""Apuração de Resultados"", a menor delas." & vbCrLf & vbCrLf & _
                      "Para este procedimento a ""Data Limite"" é: " & sDtLimit & "." & vbCrLf & vbCrLf & _
                      "A Data do Pregão desta nota está posterior, " & sDtPregao & ", por esta razão o procedimento não será executado.", MsgBoxStyle.Information, _
                      "Procedimento ""OPÇÃO - Foi exercida""")
                    Exit Sub
                End If

                ' Exercise is allowed up to and including the expiry day. Only a trade date
                ' strictly after expiry is rejected.
                If CDate(sDtPregao) > CDate(sDtExOTa) Then
                    ' a data do pregão digitada está além da data de vencimento
                    MsgBox("Data do pregão está posterior a Data de Vencimento." & vbCrLf & _
                        "A Opção selecionada não pode ser exercida nesta data: " & sDtPregao & ".  ", MsgBoxStyle.Information, _
                        "Procedimento ""OPÇÃO - Foi exercida""")
                    Exit Sub
                End If
                ' This is only a warning and execution continues. With expiry on day 20 of a
                ' month, a trade date on day 13 or earlier warns, while day 14 does not.
                If CDate(sDtPregao) <= CDate(sDtExOTa).AddDays(-7) Then
                    ' a data do pregão é MENOR OU IGUAL QUE 7 DIAS ANTES de vencer -- impróprio
                    MsgBox("A T E N Ç Ã O -  verifique a DATA se está correta" & vbCrLf & vbCrLf & _
                    "A Opção selecionada está sendo exercida ANTECIPADAMENTE. " & vbCrLf & _
                    "          Data do Pregão:  " & sDtPregao & vbCrLf & "          Data do Vencimento:  " & sDtExOTa, MsgBoxStyle.Information, _
                    "Procedimento ""OPÇÃO - Foi exercida""")
                End If

                ' DIGITAR O NOME DA AÇÃO - SE NECESSÁRIO
                ' vincular a Opção com o nome da ação

                sQMerc = tbAClone.Rows(ixPos).Item(0).ToString ' o tipo "opcao de compra" ou "opcao de venda"
                sQOpcao = tbAClone.Rows(ixPos).Item(2).ToString ' Nome da OPCAO comprada a exercer
                s11 = tbAClone.Rows(ixPos).Item(4).ToString ' COMPRADO ou VENDIDO a EXERCER

                ' Definir o Tipo de operação (CB_TipoM.Text) 
                If sQMerc = "OPCAO DE COMPRA" Then
                    CB_TipoM.Text = "EXERC OPC COMPRA"
                Else
                    CB_TipoM.Text = "EXERC OPC VENDA"
                End If
                CB_TipoM.Refresh()

                ' Os dois casos ficam assim:
                ' ."EXERC OPC COMPRA = compra COMPRADO, e venda de DADO (passou a) - exercicio ant. c/ medidas
                ' ."EXERC OPC VENDA = compra de DADO (foi acionado), e vende COMPRADO - exercicio ant. c/ medidas

                ' - começar com a lógica "caso de compra original" 
                If s11 = "comprado" Then
                    ' --------------------------------------------------------------------------     PRIMEIRO CASO: COMECE PARTINDO DE UMA POSIÇÃO "COMPRADO"
                    ' Se s11 = comprado, começa com a lógica "caso de compra original" 
                    If CB_TipoM.Text = "EXERC OPC COMPRA" Then
                        CBox_CV.Text = "C"
                        TBoxDC.Text = "D"
                    ElseIf CB_TipoM.Text = "EXERC OPC VENDA" Then
                        CBox_CV.Text = "V"
                        TBoxDC.Text = "C"
                    End If

                ElseIf s11 = "vendido" Then
                    ' --------------------------------------------------------------------------     SEGUNDO CASO: COMECE PARTINDO DE UMA POSIÇÃO "VENDIDO"
                    ' Se s11 = vendido; começar com a lógica "caso de venda original"
                    If CB_TipoM.Text = "EXERC OPC COMPRA" Then
                        CBox_CV.Text = "V"
                        TBoxDC.Text = "C"
                    ElseIf CB_TipoM.Text = "EXERC OPC VENDA" Then
                        CBox_CV.Text = "C"
                        TBoxDC.Text = "D"
                    End If
                End If

                ' A trailing "E" is removed from the option name. The stripped name is used both
                ' for the lookup and for the recorded rows.
                If Strings.Right(sQOpcao, 1) = "E" Then
                    sQOpcao = Strings.Left(sQOpcao, Len(sQOpcao) - 1)
                End If

                ' Vinculando com a opção (item/ativo em tbAcao) corr.
                sx1 = ""
                sx2 = "nao"
                ' The first four characters of the option code are the key into tbOpAcao. Column 1
                ' of the matching row gives the linked stock.
                sx4 = Strings.Left(sQOpcao, 4)
                If iCnOpA > 0 Then
                    For ix2 = 0 To iCnOpA - 1
                        If sx4 = tbOpAcao.Rows(ix2).Item(0).ToString Then
                            sx1 = tbOpAcao.Rows(ix2).Item(1).ToString
                            sx2 = "sim"
                            Exit For
                        End If
                    Next
                End If

                If sx2 = "nao" Then
                    ' a ação correspondente ao exercício não existe, então não há registro em tbOpAcao ainda
                    Do
                        sxT = "EXERCÍCIO DE OPÇÃO --> " & sQOpcao & vbCrLf & vbCrLf & _
                        "Informe o ""código"" ou ""nome"" da AÇÃO que é vinculada a esta opção." & vbCrLf & vbCrLf & _
                        "Poderá ser corrigido em ""Adequar Item/Ativo""."
                        sxN = "Vinculando a OPÇÃO com a AÇÃO correspondente"
                        sxD = sx4 & "11"
                        sx3 = InputBox(sxT, sxN, sxD, 100, 270)
                        If sx3 = "" Then
                            MsgBox("Procedimento interrompido" & vbCrLf & vbCrLf & _
                                    "O ""código"" ou o ""nome"" da AÇÃO não pode ser vazio.")
                            Exit Sub
                        End If
                        If Len(sx3) >= 5 Then Exit Do
                        MsgBox("O nome informado tem tamanho inválido (menor que 5)")
                    Loop

                    ' The typed stock name is only used for this entry. It is not added to
                    ' tbOpAcao here.
                    sx3 = UCase(sx3)
                    sx1 = Trim(sx3)

                    My.Application.DoEvents()
                End If


                CB_ItemAt.Text = sx1
                CB_ItemAt.Refresh()

                CB_Day.Text = "C"
                CB_Day.Refresh()

                ' digite a quantidade referentes às opções, a qual será zerada
                ' exercicio com posição inicial - no tab "opçoes"
                xOp = tbAClone.Rows(ixPos).Item(3).ToString
                ' Sold positions are stored as negative quantities. The prompt default is the
                ' absolute value with group separators, so -1500 is offered as 1500 in the
                ' culture's format.
                xOp = Format(Math.Abs(CDbl(xOp)), "###,###,##0")
                Do
                    sxT = "Informe a QUANTIDADE exercida de " & sQOpcao
                    sxN = "Procedimento ""OPÇÃO - Foi exercida"""
                    sxD = xOp
                    xKt = InputBox(sxT, sxN, sxD, 150, 370)

                    ' InputBox returns "" both for Cancel and for an empty entry, so either one
                    ' aborts. If the clone table is empty afterwards, the note number and date
                    ' fields are reset and unlocked.
                    If xKt = "" Then
                        MsgBox("Procedimento interrompido" & vbCrLf & vbCrLf & _
                            "A  ""QUANTIDADE""  não pode ser vazio.     ", MsgBoxStyle.Information, "Procedimento ""OPÇÃO - Foi exercida""")
                        ' limpar o formulário grande e o provisorio
                        LIMPAR_OPERACAO()
                        iCntAClo = tbAClone.Rows.Count
                        If iCntAClo = 0 Then ' BOTAO VISIBLE SE FORMULARIO ESTA VAZIO E TIVER DADO INPUTBOX "cancelar" 
                            TBDia.Text = ""
                            TBMes.Text = ""
                            TBoxNN.Text = ""
                            btnProvi.Visible = False
                            TBoxNN.BackColor = Color.White
                            TBoxNN.Enabled = True
                            TBDia.Enabled = True
                            TBMes.Enabled = True
                        End If
                        Exit Sub
                    End If

                    If IsNumeric(xKt) = True Then
                        xKt = CInt(xKt)
                        ' The typed quantity must lie between 1 and the portfolio quantity.
                        If CInt(xKt) <= 0 Or CInt(xKt) > CInt(xOp) Then
                            MsgBox("Quantidade inválida   ")
                        Else
                            ' With no rows in the note yet, any valid quantity is accepted.
                            ' Otherwise, quantities already recorded in this note for the same
                            ' option are added first. Those rows are found by Mercado starting
                            ' with sQMerc and the same item.
                            iCntTDG2 = tbDGrid2.Rows.Count
                            If iCntTDG2 <= 0 Then Exit Do

                            xVDG2 = 0
                            For i2 = 0 To iCntTDG2 - 1
                                If InStr(tbDGrid2.Rows(i2).Item(1).ToString, sQMerc) = 1 AndAlso _
                                        tbDGrid2.Rows(i2).Item(3).ToString = sQOpcao Then
                                    xVDG2 += Math.Abs(CDbl(tbDGrid2.Rows(i2).Item(5)))
                                End If
                            Next
                            ' xVDG2 = total de unidades vendidas (ou compradas) da mesma opção na mesma nota
                            ' xKt = a quantidade que está sendo digitada agora, a ser vendida.
                            xVDG2 = xVDG2 + xKt

                            ' Example: portfolio 1000, the note already holds 600, and 500 is
                            ' typed. The total of 1100 exceeds 1000, so the prompt repeats.
                            If xVDG2 > xOp Then
                                MsgBox("A Quantidade é maior do que há na Carteira!" & vbCrLf & vbCrLf & _
                                    "Com mais esta operação, a quantidade de Opções exercidas de " & sQOpcao & " somaria " & Format(xVDG2, "###,###,##0") & ", nesta nota, portanto uma quantidade superior àquela da Carteira." & vbCrLf & vbCrLf & _
                                    "Quantidade em Carteira:  " & xOp, MsgBoxStyle.Information, "Procedimento ""OPÇÃO - Foi exercida""")
                            Else
                                Exit Do
                            End If
                        End If
                    Else
                        MsgBox("Quantidade inválida   ")
                    End If
                Loop


                TB_Quant.Text = Format(CDbl(xKt), "###,###,##0")

                '---> sxAjuste = valor de venda ou compra da(s) Ação(ões) comprado-Zerado-Vendido com as opcoes
                Do
                    sxT = "Informe o  ""VALOR DA OPERAÇÃO""  "
                    sxN = "Procedimento ""OPÇÃO - Foi exercida"""
                    sxD = "0,00"
                    ' Cancel or empty aborts and clears the form the same way as the quantity
                    ' prompt. The raw text goes to TBoxVrTOp and the formatted value to TB_OpAju.
                    sxAjuste = InputBox(sxT, sxN, sxD, 250, 370)
                    If sxAjuste = "" Then
                        TB_OpAju.Text = ""
                        MsgBox("Procedimento interrompido" & vbCrLf & vbCrLf & _
                            "O  ""VALOR DA OPERAÇÃO""  não pode ser vazio.   ", MsgBoxStyle.OkOnly)
                        ' limpar o formulário grande e o provisorio
                        LIMPAR_OPERACAO()
                        iCntAClo = tbAClone.Rows.Count
                        If iCntAClo = 0 Then ' BOTAO VISIBLE SE FORMULARIO ESTA VAZIO E TIVER DADO INPUTBOX "cancelar" 
                            TBDia.Text = ""
                            TBMes.Text = ""
                            TBoxNN.Text = ""
                            btnProvi.Visible = False
                            TBoxNN.BackColor = Color.White
                            TBoxNN.Enabled = True
                            TBDia.Enabled = True
                            TBMes.Enabled = True
                        End If
                        Exit Sub
                    End If
                    If IsNumeric(sxAjuste) = True Then
                        TB_OpAju.Text = Format(CDbl(sxAjuste), "###,###,##0.00")
                        Exit Do
                    Else
                        MsgBox("Valor inválido ")
                    End If
                Loop
                PanelOpen.Visible = False
                TBoxVrTOp.Text = sxAjuste

                ' Regravar a ação(exercida)/ item(de opção) - COMPRADO-Zerado-Vendido
                ' definir o sufixo ( 101,102,103 etc ) para a Ação comprado - Zerado - vendido
                iCntIA = tbItemAt.Rows.Count
                ' The zeroing row is added only when tbItemAt has rows. Otherwise sSufixo stays ""
                ' from above, and only the exercise row is recorded.
                If iCntIA > 0 Then
                    iCntTDG2 = tbDGrid2.Rows.Count
                    sSufixo = " 101"
                    '----------------------------------------------------------------------‘ localizar o sufixo da ação comprada - Zerar - vendida (ação vinculada com a opção)
                    If iCntTDG2 > 0 Then

                        sxx = "A"
                        ' This finds the lowest suffix from 101 upward that no Mercado in the note
                        ' ends with. Example: rows ending in 101 and 102 give " 103". The scan
                        ' restarts after each increment.
                        Do
                            sx0 = "nao"
                            For i2 = 0 To iCntTDG2 - 1
                                sxx = Strings.Right(tbDGrid2.Rows(i2).Item(1).ToString, 3)
                                If IsNumeric(sxx) = True Then
                                    If " " & sxx = sSufixo Then
                                        sx0 = "sim"
                                        Exit For
                                    End If
                                End If
                            Next

                            If sx0 <> "sim" Then Exit Do 'Se não tem mais repetição com este código - saída
                            ' CInt(" 101") + 1 is 102, and the leading space is put back so the
                            ' suffix can be compared with " " & sxx.
                            sSufixo = " " & CInt(sSufixo) + 1
                        Loop
                    End If ' Se é a primeira repetição de exercicio, sSufixo = " 101 "
                    '--------------------------------------------------------------------------- identificação de Sufixo concluída

                    ' regravar o ITEM sQOpcao 
                    dr = tbDGrid2.NewRow
                    'o registro em tbdGrid2 é um rastro da operação exercida
                    If s11 = "comprado" Then ' então é "vendido"
                        ' regravar o item exercido e zerado - POSIÇÕES INICIAIS 
                        dr.Item("CV") = "V"
                    Else ' s11 = "vendido" Então é "comprado"
                        ' regravar o item exercido e zerado - POSIÇÕES INICIAIS 
                        dr.Item("CV") = "C"
                    End If
                    ' The zeroing row takes the side opposite the held position, the expiry in
                    ' Prazo, and value 0,00. It only removes the option quantity from the
                    ' portfolio.
                    dr.Item("Mercado") = sQMerc & sSufixo
                    dr.Item("Prazo") = sDtExOTa
                    dr.Item("Item-Ati") = sQOpcao
                    dr.Item("DayTrade") = "C"

                    ' The sign of the quantity follows the side: positive for "C", negative for
                    ' "V".
                    If dr.Item("CV") = "C" Then
                        dr.Item("Quantida") = TB_Quant.Text
                    Else
                        dr.Item("Quantida") = "-" & TB_Quant.Text
                    End If
                    dr.Item("Vr-Opera") = "0,00"
                    dr.Item("DC") = "C"

                    ' This row is added before the exercise row, and both carry the same sSufixo,
                    ' which ties the pair together.
                    tbDGrid2.Rows.Add(dr)

                    ' ZERAR A OPCAO EXERCIDA, na NOTA que está sendo gravada
                    sQOpcao = "" ' Zerar o ítem da Opção, pois é um registro que so' serviu para alterar a ação da carteira, e zerar a opção   
                End If
                ' ------------------------------------------------------------------------------ encerramento e gravação concluído

                ' Registrar o exercício no DataGrid2 e no array tbDgrid2
                dr = tbDGrid2.NewRow

                dr.Item("CV") = CBox_CV.Text
                ' This row shares the suffix of the zeroing row, when that row was added.
                dr.Item("Mercado") = CB_TipoM.Text & sSufixo
                dr.Item("Prazo") = CB_Prazo.Text
                dr.Item("Item-Ati") = CB_ItemAt.Text
                dr.Item("DayTrade") = CB_Day.Text

                ' On a buy, the value is negated unless it is exactly "0,00", which avoids storing
                ' "-0,00". On a sale, the quantity is negative and the value positive.
                If CBox_CV.Text = "C" Then
                    dr.Item("Quantida") = TB_Quant.Text
                    If TB_OpAju.Text = "0,00" Then
                        dr.Item("Vr-Opera") = "0,00"
                    Else
                        dr.Item("Vr-Opera") = "-" & TB_OpAju.Text
                    End If
                Else
                    dr.Item("Quantida") = "-" & TB_Quant.Text
                    dr.Item("Vr-Opera") = TB_OpAju.Text
                End If
                dr.Item("DC") = TBoxDC.Text

                sQOpcao = "" ' Zerar o ítem da Opção, pois é um registro que so' serviu para alterar a ação da carteira, e zerar a opção   
                tbDGrid2.Rows.Add(dr)

                PREENCHER_DataGrid()
                PREENCHER_VALOR_DAS_OPERACOES_E_VALOR_LIQUIDO()

                LIMPAR_OPERACAO()

                CBox_CV.Focus()
                ' The note number and date are locked once rows are added, so further entries go
                ' to the same note.
                TBoxNN.Enabled = False
                TBDia.Enabled = False
                TBMes.Enabled = False

                iCntTDG2 = tbDGrid2.Rows.Count
                ' This message is shown only when these are the note's first rows, that is, when
                ' the note holds at most the two just added.
                If iCntTDG2 <= 2 Then
                    MsgBox("ESTA NOTA FOI CRIADA PARA AJUSTES" & vbCrLf & _
                "Há duas operações vinculadas com a finalidade de:" & vbCrLf & vbCrLf & _
                "1) zerar a QUANTIDADE da Opção exercida da Carteira, e " & vbCrLf & vbCrLf & _
                "2) somar ou subtrair a Ação da Carteira, referente ao Exercício da Opção. " & vbCrLf & vbCrLf & _
                "Quando terminar clique em --> ""Salvar esta nota""  ou --> ""Alterar"".", , _
                "Procedimento ""OPÇÃO - Foi exercida"" ")
                End If

            Case "TERMOS NEGOCIADOS"
                ' "encerrado" in column 4 marks a forward already closed.
                If tbAClone.Rows(ixPos).Item(4).ToString = "encerrado" Then
                    MsgBox("Este Termo já foi ""encerrado"".        ", MsgBoxStyle.Information, "Procedimento ""TERMO - Ficou c/ a ação""")
                    Exit Sub
                End If

                Dim sNN, sxx, sx0, sxT, sxN, sxD, Ixt As String
                Dim iCamt, itot, sxMe, xVDG2 As Double
                Dim xo2() As String

                ' Conferir se as datas digitadas para pregão estão entre a data e compra e a data do vencimento.

                sDtVeTTa = tbAClone.Rows(ixPos).Item(1).ToString 'Data do vencimento do Termo que está sendo vendido
                sDtPreTe = tbAClone.Rows(ixPos).Item(5).ToString ' Data de compra do Termo
                sNomeIte = tbAClone.Rows(ixPos).Item(2).ToString ' Nome da COMPRA de termo a fechar
                sQtTeTab = tbAClone.Rows(ixPos).Item(3).ToString ' Quantidade do Termo a Fechar na Carteira

                If sDtVeTTa = "" Then
                    ' o termo (tbAClon(ixPos).item(1) está sem data de vencimento, por ser de exercicios anteriores, alguns ainda com essa falha
                    MsgBox("O Termo selecionado está sem a Data de Vencimento, por esta razão não conseguiu executar o procedimento.", MsgBoxStyle.Information, _
                         "Procedimento ""TERMO - Ficou c/ a ação""")
                    Exit Sub
                End If
                ' iCntDias5 is the forward's term in calendar days: a purchase on day 1 with
                ' expiry on day 31 of the same month gives 30. It must match tbOper2 column 3
                ' below and is written into Prazo as "expiry=days".
                Dim tdiff As TimeSpan = CDate(sDtVeTTa).Subtract(CDate(sDtPreTe))
                Dim iCntDias5 As Integer = tdiff.Days  ' Total de dias corridos de prazo dos Termos 
                If CDate(sDtPreTe) > CDate(sDtLimit) Then
                    MsgBox("A ""Data Limite"" será a data de hoje, ou a que está selecionada na tela da ""Apuração de Resultados"", a menor delas." & vbCrLf & vbCrLf & _
                    "Para este procedimento a ""Data Limite"" é: " & sDtLimit & "." & vbCrLf & vbCrLf & _
                    "O Termo tem data de compra posterior à data acima, por esta razão o procedimento não será executado.", MsgBoxStyle.Information, _
                    "Procedimento ""TERMO - Ficou c/ a ação""")
                    Exit Sub
                End If

                ' Começar mostrando a nota com o formulário
                If TBDia.Text = "" Or TBMes.Text = "" Then
                    ' With no trade date typed yet, the user is asked for one. The allowed window
                    ' in the message depends on whether the expiry falls after the limit date.
                    If CDate(sDtVeTTa) > CDate(sDtLimit) Then
                        MsgBox("Digite a ""Data do Pregão"" para o procedimento " & vbCrLf & _
                            "                    ""Termo - Ficou c/ a Ação""." & vbCrLf & vbCrLf & _
                        "A data deverá estar entre a data da compra do Termo e a ""Data Limite"", que será a data de hoje, ou a que está selecionada na tela da ""Apuração de Resultados"", a menor delas." & vbCrLf & vbCrLf & _
                        "Para este procedimento a ""Data Limite"" é: " & sDtLimit & ".", MsgBoxStyle.Information, _
                        "Data do ""Termo - Ficou c/ Ação""")
                        TBDia.Focus()
                        Exit Sub
                    Else
                        MsgBox("Digite a ""Data do Pregão"" para o procedimento " & vbCrLf & _
                            "                    ""Termo - Ficou c/ a Ação""." & vbCrLf & vbCrLf & _
                        "A data deverá estar entre a data da compra do Termo e a data do seu vencimento.", MsgBoxStyle.Information, _
                        "Data do ""Termo - Ficou c/ Ação""")
                        TBDia.Focus()
                        Exit Sub
                    End If
                End If

                ' checar a data digitada (ou pelo usuário ou verificada na nota que foi acessada)
                If CHECAR_A_DATA_DO_PREGAO() = "data invalida" Then Exit Sub

                'conferir a data do pregão com a data do vencimento NAS DUAS SITUAÇÕES EM QUE ISSO ACONTECE
                If CDate(sDtVeTTa) > CDate(sDtLimit) Then
                    ' The trade date must be strictly after the purchase date. The upper bound is
                    ' the limit date when expiry falls after it, and the expiry otherwise.
                    If CDate(sDtPregao) <= CDate(sDtPreTe) Or CDate(sDtPregao) > CDate(sDtLimit) Then
                        MsgBox("Digite a ""Data do Pregão"" para o procedimento " & vbCrLf & _
                        "                    ""Termo - Ficou c/ a Ação""." & vbCrLf & vbCrLf & _
                        "A data deverá estar entre a data da compra do Termo e a ""Data Limite"", que será a data de hoje, ou a que está selecionada na tela da ""Apuração de Resultados"", a menor delas." & vbCrLf & vbCrLf & _
                        "Para este procedimento a ""Data Limite"" é: " & sDtLimit & ".", MsgBoxStyle.Exclamation, _
                        "Data ERRADA!")
                        TBDia.Focus()
                        Exit Sub
                    End If
                Else ' quando sDtVeTTa <= sDtLimit
                    If CDate(sDtPregao) <= CDate(sDtPreTe) Or CDate(sDtPregao) > CDate(sDtVeTTa) Then
                        MsgBox("Digite a ""Data do Pregão"" para o procedimento " & vbCrLf & _
                            "                    ""Termo - Ficou c/ a Ação""." & vbCrLf & vbCrLf & _
                        "A data deverá estar entre a data da compra do Termo e a data do seu vencimento.", MsgBoxStyle.Exclamation, _
                        "Data ERRADA!")
                        TBDia.Focus()
                        Exit Sub
                    End If
                End If

                ' montar o sNN -no caso FET mais dia e mes, exemplo "FET1006"
                sNN = "FET" & TBDia.Text & TBMes.Text

                ' Começar por checar se o número da nota indica que é uma NOTA DE TERMOS FEITOS
                If TBoxNN.Text = "" Then
                    ' TBoxNN.Text vazio: nota de Encerramento de Posição relativo aos termos, com FET mais DIA e MES
                    ' serve para registrar várias operações de quitação de mais de um Termo, em notas com letras FET, fora de pregão
                    sx0 = "nao"
                    ' Looks for an existing FET note for this day. All forwards settled on the
                    ' same day go into one note.
                    iCntNt2 = tbNotas2.Rows.Count
                    If iCntNt2 > 0 Then
                        For i45 = 0 To iCntNt2 - 1
                            If sNN = tbNotas2.Rows(i45).Item(0).ToString Then
                                ' já tem a nota de termos feitos
                                CBoxNNot.Text = sNN
                                CBoxNNot.Refresh()
                                ' The note is reloaded only when it is not the one already shown.
                                If CBoxNNot.Text <> TBoxNN.Text Then
                                    ACESSAR_NOTA()
                                End If
                                LbD.Location = New Point(8, 310)
                                LbD.Text = "A nota de número " & sNN & ", mostrado na tela, já registra outro Termo liquidado anteriormente, e agora você poderá adicionar mais este" & _
                                vbCrLf & """Termo - Ficou c/ a ação"" de " & sNomeIte & "." & vbCrLf & vbCrLf & _
                                             "             Ao terminar clique  ""Alterar"" para salvar nota."

                                LbD.TextAlign = ContentAlignment.MiddleCenter
                                LbD.Visible = True
                                sx0 = "sim"
                                ' Setting the loop variable to its last value ends the For after
                                ' this pass.
                                i45 = iCntNt2 - 1
                            End If
                        Next
                    End If
                    ' First settlement for this day: the panel is cleared and a note number "FET"
                    ' + day + month is built. This relies on sDtPregao being in dd/mm/yyyy form.
                    If sx0 = "nao" Then
                        ' primeiro termo liquidado nesta data
                        LIMPAR_PAINEL1()            ' Limpar TODOS OS ARRAYS que serão regravados
                        LbPosicao.Text = iCntNt2 & "  notas"
                        CBoxNNot.Text = ""
                        TBDia.Text = Strings.Left(sDtPregao, 2)
                        TBMes.Text = Mid(sDtPregao, 4, 2)
                        TBoxNN.Text = "FET" & TBDia.Text & TBMes.Text
                        TBoxNN.Enabled = False
                        TBDia.Enabled = False
                        TBMes.Enabled = False
                    End If
                Else
                    ' nota de Termo fora de pregão (FET) ou FEO (nota de exercicio de opcoes)
                    If InStr(TBoxNN.Text, "FEO") = 1 Then
                        FEO__ESTE_NUMERO_DE_NOTA_INDICA()
                        Exit Sub
                    ElseIf TBoxNN.Text = sNN Then
                        TBoxNN.Enabled = False
                        TBDia.Enabled = False
                        TBMes.Enabled = False
                    Else
                        MsgBox("Número da nota impróprio." & vbCrLf & vbCrLf & _
                               "As operações do tipo ""TERMO - Ficou c/ a ação"" só poderão ser adicionadas em notas de encerramento de Termos, criadas pelo programa, e com as letras ""FET"" no número." & vbCrLf & vbCrLf & _
                               "Você poderá terminar o que estava fazendo nesta nota, e ""Salvar"" ou ""Alterar"", e depois ""Limpar formulário"" para recomeçar o procedimento ""TERMO - Ficou c/ a ação"".", MsgBoxStyle.Information, "Procedimento ""TERMO - Ficou c/ a ação""")
                        PanelOpen.Visible = False
                        Exit Sub
                    End If

                    ' Checked only when a note was already open. A forward expiring in a later
                    ' year than AnoExerc is refused.
                    If CInt(Strings.Right(sDtVeTTa, 4)) > CInt(AnoExerc) Then
                        MsgBox("A Data de Vencimento deste Termo está no próximo ano. A quitação de Termo deverá ocorrer na Data de Vencimento. ", MsgBoxStyle.Information, _
                        "Procedimento ""TERMO - Ficou c/ a ação""")
                        Exit Sub
                    End If
                    iCntTDG2 = tbDGrid2.Rows.Count
                    ' Advisory only: the procedure continues after the message.
                    If iCntTDG2 = 0 Then
                        MsgBox("Se você tem dúvidas sobre o que de fato aconteceu com este Termo, " & vbCrLf & vbCrLf & _
                        "recomenda-se começar pela alternativa do botão --> ""Achar a venda"", pois normalmente quando o investidor liquida sua posição de Termo, vendendo a Ação no mercado À Vista, ele tem a nota de corretagem desta operação.", MsgBoxStyle.Information, "Procedimento ""TERMO - Ficou c/ a ação""")
                    End If
                End If

                iCamt = 0.0
                itot = 0.0
                sxMe = 0.0

                ' Obter o valor unitário de compra do Termo (Posição Inicial ou tbOper2)
                If Strings.Right(sDtPreTe, 4) = AnoExeAn Then
                    ' A forward bought in the previous exercise year is priced from the initial
                    ' position. Otherwise it is priced from this year's buy operations.
                    iCntPI = tbPosIni.Rows.Count
                    If iCntPI > 0 Then
                        For iA = 0 To iCntPI - 1
                            If InStr(tbPosIni.Rows(iA).Item(1).ToString, "TERMO") = 1 And _
                                        tbPosIni.Rows(iA).Item(2).ToString = sDtVeTTa And _
                                        tbPosIni.Rows(iA).Item(3).ToString = sNomeIte Then
                                ' If several initial-position rows match, the last one overwrites
                                ' the earlier ones instead of being summed.
                                iCamt = CDbl(tbPosIni.Rows(iA).Item(4)) 'qtd
                                itot = CDbl(tbPosIni.Rows(iA).Item(5)) 'val total
                            End If
                        Next
                        If iCamt = 0 Then
                            MsgBox("Não existe o Termo selecionado na Posição Inicial", MsgBoxStyle.OkOnly, "Procedimento ""TERMO - Ficou c/ a Ação""")
                            Exit Sub
                        End If
                        ' iCamt is already known to be nonzero here, so the division cannot be by
                        ' zero.
                        sxMe = itot / iCamt ' valor unitario de cada termo da carteira
                    Else
                        MsgBox("A Posição Inicial está vazia", MsgBoxStyle.OkOnly, "Procedimento ""TERMO - Ficou c/ a Ação""")
                        Exit Sub
                    End If

                Else ' não é de Exercicio Anterior
                    iCntOp = tbOper2.Rows.Count
                    If iCntOp > 0 Then
                        For iB = 0 To iCntOp - 1
                            If tbOper2.Rows(iB).Item(10).ToString = sDtPreTe And _
                               InStr(tbOper2.Rows(iB).Item(2).ToString, "TERMO") = 1 And _
                               tbOper2.Rows(iB).Item(4).ToString = sNomeIte And _
                               tbOper2.Rows(iB).Item(1).ToString = "C" And _
                               tbOper2.Rows(iB).Item(3).ToString = CStr(iCntDias5) Then
                                ' Same-day buys of this forward with the same term are summed.
                                iCamt += CDbl(tbOper2.Rows(iB).Item(6)) 'qtd
                                ' Column 9 holds two parts separated by "+". Both are subtracted
                                ' from column 7, so the unit price excludes them. Example: 10000 -
                                ' 12.5 - 3 = 9984.5 over 1000 units gives 9.9845.
                                Dim xCamb As String = tbOper2.Rows(iB).Item(9) 'camb+op
                                xo2 = xCamb.Split("+") ' valor num array de 2 (dois) pontos, que foram captados no string original
                                itot = itot + CDbl(tbOper2.Rows(iB).Item(7)) - CDbl(xo2(0)) - CDbl(xo2(1)) 'val total - valor das taxas de cada operação de compra
                            End If
                        Next
                        If iCamt = 0 Then
                            MsgBox("Não há operação de COMPRA de Termo no pregão do dia " & sDtPreTe, MsgBoxStyle.OkOnly, "Procedimento ""TERMO - Ficou c/ a Ação""")
                            Exit Sub
                        End If
                        ' iCamt is nonzero here, so the division is safe from zero.
                        sxMe = itot / iCamt ' valor unitario de cada termo da carteira
                    Else
                        MsgBox("Não há operações registradas.  ", MsgBoxStyle.OkOnly, "Procedimento ""TERMO - Ficou c/ a Ação""")
                        Exit Sub
                    End If
                End If

                ' Definir o Sufixo do novo termo para registro da liquidação antecipada
                iCntTDG2 = tbDGrid2.Rows.Count
                ' Same suffix search as for options: the lowest free suffix from 101 upward.
                sSufixo = " 101"
                '----------------------------------------------------------------------‘ localizar o sufixo da compra do Termo a quitar (virtual) 
                If iCntTDG2 > 0 Then
                    ' SUFIXO UTILIZADO PARA COMPORTAR DIVERSOS TERMOS ..
                    ' QUE COMPARTILHEM DO MESMO NOME - COD e VENCIMENTO
                    sxx = "A"
                    Do
                        sx0 = "nao"
                        For i2 = 0 To iCntTDG2 - 1
                            sxx = Strings.Right(tbDGrid2.Rows(i2).Item(1).ToString, 3)
                            If IsNumeric(sxx) = True Then
                                If " " & sxx = sSufixo Then
                                    sx0 = "sim"
                                    Exit For
                                End If
                            End If
                        Next

                        If sx0 <> "sim" Then Exit Do 'Se não tem mais repetição de Termo, com este código - saída
                        sSufixo = " " & CInt(sSufixo) + 1
                    Loop
                End If ' Se é a primeira repetição de Termo, sSufixo = " 101 "

                ' Unidades de termo de compra, no mesmo padrão de formato
                sQtTeTab = Format(Math.Abs(CDbl(sQtTeTab)), "###,###,##0")

                ' Digitar a quantidade a ser zerada de Termos Comprados
                Do
                    sxT = "Informe a QUANTIDADE de Ações pagas referente ao Termo de " & sNomeIte & ". "
                    sxN = "Procedimento ""TERMO - Ficou c/ a Ação"""
                    sxD = sQtTeTab
                    Ixt = InputBox(sxT, sxN, sxD, 250, 370)

                    If Ixt = "" Then
                        MsgBox("A  ""QUANTIDADE""  não pode ser vazio.     ", MsgBoxStyle.Information, "Procedimento interrompido")
                        ' limpar o formulário grande e o provisorio
                        LIMPAR_OPERACAO()
                        iCntAClo = tbAClone.Rows.Count
                        If iCntAClo = 0 Then ' BOTAO VISIBLE SE FORMULARIO ESTA VAZIO E TIVER DADO INPUTBOX "cancelar" 
                            TBoxNN.Text = ""
                            btnProvi.Visible = False
                            TBoxNN.BackColor = Color.White
                            TBDia.Text = ""
                            TBMes.Text = ""
                            TBoxNN.Enabled = True
                            TBDia.Enabled = True
                            TBMes.Enabled = True
                        End If
                        Exit Sub
                    End If

                    If IsNumeric(Ixt) = True Then
                        ' Ixt keeps the integer as text, so CDbl(Ixt) below works on the converted
                        ' value.
                        Ixt = CInt(Ixt)
                        If CInt(Ixt) <= 0 Or CInt(Ixt) > CInt(sQtTeTab) Then
                            MsgBox("Quantidade inválida")
                        Else
                            ' Checar se não está a quitar mais Termos do que existe na Carteira
                            ' xVDG2 = total de unidades quitadas deste Termo nesta nota
                            iCntTDG2 = tbDGrid2.Rows.Count
                            If iCntTDG2 <= 0 Then Exit Do

                            xVDG2 = 0
                            For i2 = 0 To iCntTDG2 - 1
                                ' These match the key written into the "TERMO Pago" rows below:
                                ' Mercado prefix, "expiry=days" in Prazo, and the item name.
                                ' Earlier partial settlements of this forward in the same note
                                ' therefore count.
                                If InStr(tbDGrid2.Rows(i2).Item(1).ToString, "TERMO Pago") = 1 AndAlso _
                                         tbDGrid2.Rows(i2).Item(2).ToString = sDtVeTTa & "=" & iCntDias5 AndAlso _
                                         tbDGrid2.Rows(i2).Item(3).ToString = sNomeIte Then
                                    xVDG2 += Math.Abs(CDbl(tbDGrid2.Rows(i2).Item(5)))
                                End If
                            Next
                            ' mais a quantidade que está sendo digitada agora
                            xVDG2 += CDbl(Ixt)

                            If xVDG2 > CDbl(sQtTeTab) Then
                                MsgBox("A Quantidade é maior do que há na Carteira!" & vbCrLf & vbCrLf & _
                                    "Com mais esta operação, a quantidade de Termo pago de " & sNomeIte & " somaria " & Format(xVDG2, "###,###,##0") & ", nesta nota, portanto uma quantidade superior à quantidade do Termo em aberto na Carteira." & vbCrLf & vbCrLf & _
                                    "Quantidade em Carteira:  " & sQtTeTab, MsgBoxStyle.Information, "Procedimento ""TERMO - Ficou c/ a Ação""")
                            Else
                                Exit Do
                            End If
                        End If
                    Else
                        MsgBox("Quantidade inválida")
                    End If
                Loop
                '------------------------------------------------------------------------------------------------------- Fim de verificação de erros ou incoerencias

                '-------------------------------------------------------------------------------------------------------Começar o registro das operações, Zerar Termo e Registrar Ação

                ' começar o registro da operação de VENDA de Termo do pagamento de Ações referente a eles
                dr = tbDGrid2.NewRow

                dr.Item("CV") = "V"
                ' The settlement is a fictitious sale on the forward. Quantity and value are both
                ' negative. Example: 500 × 9.9845 gives a value of -4992.25.
                dr.Item("Mercado") = "TERMO Pago" & sSufixo
                dr.Item("Prazo") = sDtVeTTa & "=" & iCntDias5
                dr.Item("Item-Ati") = sNomeIte
                dr.Item("DayTrade") = "C"
                dr.Item("Quantida") = Format(CDbl("-" & Ixt), "###,###,##0")
                dr.Item("Vr-Opera") = Format(-1 * (CDbl(Ixt) * sxMe), "###,###,##0.00")
                dr.Item("DC") = "C"
                tbDGrid2.Rows.Add(dr)
                '-------------------------------------------REGISTRO DA NOTA COMPLETO quanto a zerar o Termo devedor  E A COMPRA DA AÇAO TOTALMENTE PAGA
                'começar o registro da operação de COMPRA de Ações totalmente pagas a vista

                dr = tbDGrid2.NewRow

                ' The matching fictitious spot buy has the same quantity and unit price, a
                ' positive value, and DC "D". It shares the forward row's suffix.
                dr.Item("CV") = "C"
                dr.Item("Mercado") = "VISTA Ter." & sSufixo
                dr.Item("Prazo") = ""
                dr.Item("Item-Ati") = sNomeIte
                dr.Item("DayTrade") = "C"
                dr.Item("Quantida") = Format(CDbl(Ixt), "###,###,##0")
                dr.Item("Vr-Opera") = Format(CDbl(Ixt) * sxMe, "###,###,##0.00")
                dr.Item("DC") = "D"
                tbDGrid2.Rows.Add(dr)

                PREENCHER_DataGrid()
                PREENCHER_VALOR_DAS_OPERACOES_E_VALOR_LIQUIDO()
                PanelOpen.Visible = False
                LIMPAR_OPERACAO()
                CBox_CV.Focus()

                ' An empty TBoxCBLC means these are the note's first operations. The note totals
                ' are then seeded from the computed values, with fees at zero.
                If TBoxCBLC.Text = "" Then ' significa que seja a primeira operação a ser registrada na nota
                    TBoxCBLC.Text = TextVLOp.Text
                    CBoxDC3.Text = LbDCliq.Text
                    TBoxBOVE.Text = "0,00"
                    LbDsoma.Text = "D"
                    TBoxCorr.Text = "0,00"
                    TBoxVLiqNota.Text = "0,00"
                    CBoxDC2.Text = "C"
                End If

                iCntTDG2 = tbDGrid2.Rows.Count
                ' This message is shown only when the two fictitious rows are the only ones in the
                ' note.
                If iCntTDG2 <= 2 Then
                    MsgBox("NOTA CRIADA PARA AJUSTES" & vbCrLf & _
               "São criadas duas operações fictícias, já que na realidade elas não aconteceram na bolsa. " & vbCrLf & vbCrLf & _
               "          Aqui, a finalidade de criar esta nota é:" & vbCrLf & vbCrLf & _
               "1) ""zerar"" o Termo para sair da Carteira (uma VENDA ficticia no Termo); e " & vbCrLf & _
               "2) posicionar as Ações na Carteira (uma COMPRA fictícia no à Vista)." & vbCrLf & vbCrLf & _
               "Quando terminar clique em --> ""Salvar esta nota""  ou --> ""Alterar"".", , "Procedimento ""TERMO - Ficou c/ a Ação""")
                End If

        End Select

    End Sub


End Class
