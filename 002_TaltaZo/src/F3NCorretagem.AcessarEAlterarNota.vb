' Loads a stored brokerage note into the form and writes edits back to the in-memory tables.
' ACESSAR_NOTA finds the note chosen in CBoxNNot in tbNotas2 and fills the header fields. It
' copies that note's operations from tbOper2 into tbDGrid2 and compares BCcl.DK2 results with
' stored values, recording a bad note through LbNtViol's text. btnAlterar_Click runs a chain of
' guards, then calls ALTERAR_NOTA, which replaces the note's operations and rewrites its tbNotas2
' row from the form. ALTERAR_NOTA reads sDP and sNNota_PR as ACESSAR_NOTA left them, so the note
' must be loaded before it is altered.
Imports BCcomplement


Partial Public Class F3NCorretagem
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the form from tbNotas2 and tbOper2 for the note typed or selected in CBoxNNot, then
    ''' enables Alterar and Deletar and disables Salvar. Any exception is caught and shown as "erro
    ''' encontrado: 7".
    ''' </summary>
    Private Sub ACESSAR_NOTA()
        If CBoxNNot.Text = "" Then Exit Sub
        ' Reloading the note already on screen would discard the user's edits without warning, so
        ' that case is refused and the user is pointed to "Limpar formulário".
        If CBoxNNot.Text = TBoxNN.Text Then
            MsgBox("Se você quer desistir das alterações e repor neste formulário a nota " & CBoxNNot.Text & ", tal como ela está registrada, basta clicar no botão ""Limpar formulário"". ",
                   MsgBoxStyle.OkOnly, "A nota " & CBoxNNot.Text & " já está no formulário")
            Exit Sub
        End If
        Try
            LIMPAR_PAINEL1()
            Dim iTraco, iItato, iCliNAdeq, x As Integer, sAch, Sh1, Sh2, sNota1, sMsgDV3 As String
            Dim sShCv, sCCFor, sCCDc, sCCTo, sQlidOp, sTozD As String, sOutras() As String, TVrOp As Double

            ' sAch works as a "sim"/"nao" found flag and is reused for the operation search
            ' further down. iTraco keeps the tbNotas2 row index so the row can be written to
            ' later.
            sAch = "nao" : iTraco = 0 : sCCTo = "" : sCCFor = "" : sCCDc = ""
            iCntNt2 = tbNotas2.Rows.Count
            If iCntNt2 > 0 Then
                Sh2 = ""
                For x = 0 To iCntNt2 - 1
                    ' Columns are positional: 0 is the note number, 1 feeds TBoxNFo, 2 is the
                    ' date, and 3, 5 and 6 are stored totals that are compared again after the
                    ' grid is rebuilt. Column 19 is not read here.
                    If CBoxNNot.Text = tbNotas2.Rows(x).Item(0).ToString Then
                        sAch = "sim" : iTraco = x
                        PanelOpen.Visible = False
                        TBoxNN.Text = tbNotas2.Rows(x).Item(0).ToString : TBoxNN.Refresh() : AVISA_N_PROVISORIA()
                        TBoxNFo.Text = tbNotas2.Rows(x).Item(1).ToString : Sh2 = tbNotas2.Rows(x).Item(2).ToString
                        ' The date is sliced by position and assumes dd/MM/yyyy: characters 1-2
                        ' give the day, 4-5 the month and 7-10 the year.
                        TBDia.Text = Mid(Sh2, 1, 2) : TBMes.Text = Mid(Sh2, 4, 2) : TBAno.Text = Mid(Sh2, 7, 4)
                        sCCTo = tbNotas2.Rows(x).Item(3).ToString : TBoxVrTOpd = tbNotas2.Rows(x).Item(4).ToString
                        sCCFor = tbNotas2.Rows(x).Item(5).ToString : sCCDc = tbNotas2.Rows(x).Item(6).ToString
                        TBoxCBLC.Text = tbNotas2.Rows(x).Item(7).ToString : CBoxDC3.Text = tbNotas2.Rows(x).Item(8).ToString
                        TBoxBOVE.Text = tbNotas2.Rows(x).Item(9).ToString : TBoxCorr.Text = tbNotas2.Rows(x).Item(10).ToString
                        TBoxISS.Text = tbNotas2.Rows(x).Item(11).ToString : CBoxD4.Text = tbNotas2.Rows(x).Item(12).ToString
                        TBoxIRRFcom.Text = tbNotas2.Rows(x).Item(13).ToString : CBoxD5.Text = tbNotas2.Rows(x).Item(14).ToString
                        TBoxOutras.Text = tbNotas2.Rows(x).Item(15).ToString : CBoxDC6.Text = tbNotas2.Rows(x).Item(16).ToString
                        TBoxIRRFday.Text = tbNotas2.Rows(x).Item(17).ToString : CBoxD7.Text = tbNotas2.Rows(x).Item(18).ToString
                        TBoxVLiqNota.Text = tbNotas2.Rows(x).Item(20).ToString : CBoxDC2.Text = tbNotas2.Rows(x).Item(21).ToString
                        Exit For
                    End If
                Next
                If sAch = "nao" Then
                    ' When no row matches, only the note count is shown and the combo box is
                    ' opened so the user can pick a valid number.
                    LbPosicao.Text = iCntNt2 & "  notas"
                    MsgBox("Selecione uma nota de corretagem.  ", MsgBoxStyle.OkOnly, "Não achou a nota " & CBoxNNot.Text)
                    CBoxNNot.DroppedDown = True : CBoxNNot.Focus()
                    Exit Sub
                Else
                    lbCliAlt.Visible = False
                    iCnNAdeq = tbNoAdeq.Rows.Count
                    If iCnNAdeq > 0 Then
                        ' Setting the loop variable to its last value makes Next leave the loop
                        ' after the first match. lbCliAlt shows only when the note number appears
                        ' in tbNoAdeq.
                        For iCliNAdeq = 0 To iCnNAdeq - 1 : If TBoxNN.Text = tbNoAdeq.Rows(iCliNAdeq).Item(0).ToString Then lbCliAlt.Visible = True : iCliNAdeq = iCnNAdeq - 1
                        Next
                    End If
                    ' Only the first character of the DK2 result is used. It selects one of three
                    ' states, is kept in sDP for comparison with each operation and for
                    ' ALTERAR_NOTA, and sets the LbNtViol label. Any other first character leaves
                    ' sDP and the label unchanged.
                    sShCv = BCcl.DK2(TBoxVrTOpd & ";" & TBoxNN.Text)
                    Select Case Microsoft.VisualBasic.Left(sShCv, 1)
                        Case "0" : sDP = "0" : LbNtViol.Visible = False : LbNtViol.Text = ""
                        Case "1" : sDP = "1" : LbNtViol.Visible = True : LbNtViol.Text = "c"
                        Case "2" : sDP = "2" : LbNtViol.Visible = True : LbNtViol.Text = "Nota Inválida - clique aqui"
                    End Select
                End If
            Else : Exit Sub
            End If

            ' Second pass: copies every tbOper2 row of this note into tbDGrid2 and, for rows whose
            ' column 5 is "D", builds a day-trade sum in TVrOp.
            sAch = "nao" : iCntOp = tbOper2.Rows.Count
            If iCntOp > 0 Then
                TVrOp = 0 : sQlidOp = "" : sTozD = "nao"
                For iItato = 0 To (iCntOp - 1)
                    If CBoxNNot.Text = tbOper2.Rows(iItato).Item(0).ToString Then
                        If tbOper2.Rows(iItato).Item(5).ToString = "D" Then
                            ' Column 9 holds two amounts joined by "+" and parsed by CDbl with the
                            ' current culture's decimal comma. An empty value becomes zero.
                            ' Example: value 100 with "1,50+0,25" adds 100 and then subtracts
                            ' 1.75, so TVrOp grows by 98.25.
                            TVrOp = TVrOp + CDbl(tbOper2.Rows(iItato).Item(7)) : Sh1 = tbOper2.Rows(iItato).Item(9).ToString : If Sh1 = "" Then Sh1 = "0,00+0,00"
                            sOutras = Sh1.Split("+"c) : TVrOp = TVrOp - (CDbl(sOutras(0)) + CDbl(sOutras(1)))
                            Erase sOutras
                        End If
                        sQlidOp = tbOper2.Rows(iItato).Item(4).ToString
                        ' Any item beginning with "VENC_" marks the note as provisional, and that
                        ' triggers the warning after the loop.
                        If Microsoft.VisualBasic.Left(sQlidOp, 5) = "VENC_" Then sTozD = "sim"
                        dr = tbDGrid2.NewRow()
                        dr.Item("CV") = tbOper2.Rows(iItato).Item(1).ToString
                        dr.Item("Mercado") = tbOper2.Rows(iItato).Item(2).ToString
                        dr.Item("Prazo") = tbOper2.Rows(iItato).Item(3).ToString
                        dr.Item("Item-Ati") = sQlidOp
                        dr.Item("DayTrade") = tbOper2.Rows(iItato).Item(5).ToString
                        dr.Item("Quantida") = tbOper2.Rows(iItato).Item(6).ToString
                        dr.Item("Vr-Opera") = tbOper2.Rows(iItato).Item(7).ToString
                        dr.Item("DC") = tbOper2.Rows(iItato).Item(8).ToString
                        tbDGrid2.Rows.Add(dr)
                        sAch = "sim"
                        ' Once the label shows the invalid text, later rows are no longer checked.
                        ' Otherwise each operation's column 12 must give a DK2 first character
                        ' equal to the note's sDP, and one mismatch marks the whole note invalid.
                        If LbNtViol.Text <> "Nota Inválida - clique aqui" Then
                            sMsgDV3 = BCcl.DK2(tbOper2.Rows(iItato).Item(12).ToString & ";" & TBoxNN.Text)
                            If Microsoft.VisualBasic.Left(sMsgDV3, 1) <> sDP Then LbNtViol.Visible = True : LbNtViol.Text = "Nota Inválida - clique aqui"
                        End If
                    End If
                Next
                If sAch = "sim" Then
                    ' TVrOp goes to TBoxLP only when at least one operation was found.
                    TBoxLP.Text = Format(TVrOp, "###,###,##0.00")
                    ' These calls recompute TBoxVrTOp, TextVLOp and LbDCliq from the grid, so they
                    ' must run before the stored totals are compared below.
                    PREENCHER_DataGrid() : PREENCHER_VALOR_DAS_OPERACOES_E_VALOR_LIQUIDO()
                    iKursor = CBoxNNot.Items.IndexOf(CBoxNNot.Text)
                    ' The position is one-based. Example: the note at combo index 2 out of 10
                    ' notes shows "3 ª de 10".
                    LbPosicao.Text = iKursor + 1 & " ª de " & iCntNt2
                    ' Any difference between the stored totals (columns 3, 5 and 6) and the
                    ' recomputed ones marks the note invalid. The first time this happens, column
                    ' 4 of the note's row is overwritten with BCcl.KR1 of the note number before
                    ' VER_REGISTROS_LANCADOS runs.
                    If (sCCTo <> TBoxVrTOp.Text) Or (sCCFor <> TextVLOp.Text) Or (sCCDc <> LbDCliq.Text) Then
                        If LbNtViol.Text <> "Nota Inválida - clique aqui" Then
                            LbNtViol.Visible = True : LbNtViol.Text = "Nota Inválida - clique aqui"
                            tbNotas2.Rows(iTraco).Item(4) = BCcl.KR1(CBoxNNot.Text)
                            VER_REGISTROS_LANCADOS()
                        End If
                        MsgBox("Compare as operações deste formulário com as da nota em PDF." & vbNewLine & vbNewLine _
                               & "Também pode estar alterado nesta nota algum dos valores abaixo:  " & vbNewLine _
                               & "  -->   Dados das operações, e/ou " & vbNewLine _
                               & "  -->   Valor das operações + Compras + Vendas, e/ou" & vbNewLine _
                               & "  -->   Valor líquido das operações." & vbNewLine _
                               & vbNewLine & "Esta nota deverá ser corrigida ou deletada. " & vbNewLine _
                               & "Para tentar corrigir clique em ""Nota Inválida - clique aqui"". ",
                               MsgBoxStyle.Exclamation, "NOTA INVÁLIDA")
                    End If
                    ' A non-empty sQlqCois suppresses the VENC_ warning for this one load and is
                    ' then reset, so the next load shows the warning again.
                    If sQlqCois = "" Then
                        If sTozD = "sim" Then MsgBox("Nesta nota há Item/Ativo que está sinalizado com ""VENC_""." & vbNewLine & vbNewLine _
                               & "É preciso corrigir o Vencimento/Prazo (que está colocado provisoriamente), e o Nome do Item/Ativo, " _
                               & vbNewLine & vbNewLine & "             Ao terminar clique  ""Alterar"" para salvar nota.", _
                               MsgBoxStyle.Information, "NOTA PROVISÓRIA")
                    Else : sQlqCois = ""
                    End If
                Else
                    ' A note with no operations is removed from tbNotas2. Only the first row with
                    ' that number is deleted, because the loop counter is pushed to its end, and
                    ' then the combo box and the form are refreshed.
                    MsgBox("Não encontrou as operações da nota de corretagem " & CBoxNNot.Text & vbNewLine & vbNewLine & "O programa vai deletar esta nota.", MsgBoxStyle.Critical) : sNota1 = TBoxNN.Text
                    iCntNt2 = tbNotas2.Rows.Count
                    If iCntNt2 > 0 Then
                        For x = 0 To iCntNt2 - 1 : If sNota1 = tbNotas2.Rows(x).Item(0).ToString Then tbNotas2.Rows(x).Delete() : x = iCntNt2 - 1
                        Next
                    End If
                    ALIMENTA_COMBOBOX_COM_NUM_DAS_NOTAS() : LIMPAR_PAINEL1()
                    Exit Sub
                End If
            End If

            btnSalvarNota.Enabled = False : btnAlterar.Enabled = True : btnDeletar.Enabled = True
            ' A number starting with "P" is provisional. Its old number is kept in sNNota_PR and
            ' the number and date fields stay editable so the real values can be typed in.
            If InStr(TBoxNN.Text, "P") = 1 Then
                sNNota_PR = TBoxNN.Text : TBoxNN.Enabled = True : TBDia.Enabled = True : TBMes.Enabled = True : TBAno.Enabled = True
                ' For provisional notes, a TBoxCBLC value equal to the recomputed TextVLOp is
                ' cleared so that it must be entered again.
                If TBoxCBLC.Text = TextVLOp.Text Then TBoxCBLC.Text = ""
            Else
                sNNota_PR = "" : TBoxNN.Enabled = False : TBDia.Enabled = False : TBMes.Enabled = False : TBAno.Enabled = False
            End If
            LbPisca.Visible = True : VER_TOTAL_DOS_CUSTOS_DA_NOTA()
            ' These snapshots of the net value and total costs are taken after
            ' VER_TOTAL_DOS_CUSTOS_DA_NOTA has run, so they match what is on screen.
            sVrLiqOp = TextVLOp.Text : sCustNot = TBTotCustos.Text
        Catch ex As Exception
            LbPosicao.Text = iCntNt2 & "  notas"
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "erro encontrado: 7")
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' Guards run in order, and the first one that fails stops the change. The order is: a note
    ''' number must exist, the number must not still start with "P", no item may begin with "VENC_",
    ''' the note must not be flagged invalid, at least one operation must remain, the date must be
    ''' valid, and the totals and day-trade checks must pass.
    ''' </summary>
    Private Sub btnAlterar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAlterar.Click
        LbD.Visible = False : If TBoxNN.Text = "" Then TBoxNN.Focus() : MsgBox("Por favor, informe o ""Número da Nota"".", MsgBoxStyle.Information, "Falta o número da nota") : Exit Sub
        ' While the number still starts with "P" the change is refused. The user must first
        ' replace it, and sNNota_PR then still holds the old number used to find the stored rows.
        If InStr(TBoxNN.Text, "P") = 1 Then
            TBoxNN.Focus()
            MsgBox("Para alterar esta nota é preciso: " & vbNewLine & "   1) Substituir o número ""P..."" (nº provisório) pelo ""Número da Nota""," _
                   & vbNewLine & "   2) Verificar se a ""Data do Pregão"" está correta," & vbNewLine & "   3) Fazer os consertos necessários, copiando dados que faltam da nota em PDF." & vbNewLine & vbNewLine & "Se existe ""Diferença"" nos totais, ao final da nota, verifique e corrija os valores, " _
                   & "ou tente alterar o valor de ""Outras"" para + ou -, de modo que resulte ""Diferença: 0,00""." _
                   & vbNewLine & vbNewLine & "Pode acontecer de corretoras emitirem notas de corretagens com erro no fechamento, e neste caso você terá que fazer o acerto.",
                   MsgBoxStyle.Information, "Alterando nota provisória")
            Exit Sub

        Else
            If iCntTDG2 > 0 Then
                Dim x As Integer
                ' Selects the first grid cell whose item begins with "VENC_" so the user sees what
                ' must be corrected, then stops.
                For x = 0 To iCntTDG2 - 1 : If Microsoft.VisualBasic.Left(tbDGrid2.Rows(x).Item(3).ToString(), 5) = "VENC_" Then DataGridView2.CurrentCell = DataGridView2.Rows(x).Cells(3) : DataGridView2.CurrentCell.Selected = True : MsgBox("Nesta nota há Item/Ativo que está sinalizado com ""VENC_""." & vbNewLine & vbNewLine & "É preciso corrigir o Vencimento/Prazo (que está colocado provisoriamente), e o Nome do Item/Ativo.", MsgBoxStyle.Information, "Alterando Nota Provisória") : Exit Sub
                Next
            End If
            sMsgDayT = "sim" : sMsgDay2 = "sim" : Dim sCNota As String
            ' For a former provisional note, the old "P" number from sNNota_PR is the key for the
            ' stored rows, because TBoxNN already holds the new number.
            If sNNota_PR <> "" Then
                sCNota = sNNota_PR
                If CHECAR_A_DATA_DO_PREGAO() = "data invalida" Then Exit Sub
            Else
                sCNota = TBoxNN.Text
            End If

            If LbNtViol.Text = "Nota Inválida - clique aqui" Then
                MsgBox("O programa não alterou a nota, pois ela está inválida/violada. " & vbNewLine & vbNewLine _
                       & "Esta nota precisa ser corrigida ou deletada." & vbNewLine _
                       & "Para corrigir clique no aviso ""Nota Inválida - clique aqui"", que está com a cor preta.", MsgBoxStyle.OkOnly, "Nota inválida/violada")
                Exit Sub
            End If

            If LbNumOP.Text = "0  Oper." Then
                MsgBox("Não foi possível alterar a nota, pois não restaram operações. " & vbNewLine & vbNewLine _
                       & "Se você quer apagar a nota clique em ""Deletar""; mas se quer sair desta nota, vá para a nota seguinte, " _
                       & "ou clique em ""Limpar formulário"".", MsgBoxStyle.OkOnly, "Faltam operações")
                Exit Sub
            End If
            ' Numbers containing "FET" skip the date check. A former provisional note has already
            ' been checked above and is checked again here unless it contains "FET".
            If InStr(TBoxNN.Text, "FET") = 0 Then
                If CHECAR_A_DATA_DO_PREGAO() = "data invalida" Then Exit Sub
            End If
            iCntOpDG = DataGridView2.Rows.Count
            If iCntTDG2 > 0 Then
                If VERIFICAR_TOTAIS_ANTES_DE_INSERIR() = "TOTAIS COM PROBLEMA" Then Exit Sub
                PanelOpen.Visible = False : CBoxPossivel.Items.Clear() : Panel5.Visible = False : Panel5.Refresh() : sTemOpca = "sim"
                ' A failed day-trade check reloads the note from the tables, which throws away the
                ' unsaved edits.
                If VERIFICAR_DAY_TRADE() = "EXIT_FUNCTION" Then
                    LIMPAR_PAINEL1() : ACESSAR_NOTA() : MsgBox("Não salvou.  " & vbNewLine & vbNewLine & "Voltou para a situação anterior às alterações. ", MsgBoxStyle.OkOnly, "O Day-Trade está incorreto")
                    Exit Sub
                End If
            End If
            ALTERAR_NOTA(sCNota)
            ' A former provisional note changes its key. The combo box is rebuilt and pointed at
            ' the new number, which ALTERAR_NOTA copied into sNNota_PR, and then sNNota_PR is
            ' cleared. Other notes are simply reloaded.
            If sNNota_PR <> "" Then
                ALIMENTA_COMBOBOX_COM_NUM_DAS_NOTAS() : LIMPAR_PAINEL1() : CBoxNNot.Text = sNNota_PR : sNNota_PR = ""
            Else
                LIMPAR_PAINEL1() : ACESSAR_NOTA()
            End If
            iCnNAdeq = tbNoAdeq.Rows.Count
            If iCnNAdeq > 0 Then
                Dim y As Integer = -1 : Dim i As Integer
                For i = 0 To iCnNAdeq - 1
                    ' Only the first tbNoAdeq entry for the old key is removed, and the alteration
                    ' label is hidden.
                    If sCNota = tbNoAdeq.Rows(i).Item(0).ToString Then y = i : i = iCnNAdeq - 1
                Next
                If y > -1 Then tbNoAdeq.Rows(y).Delete() : iCnNAdeq = iCnNAdeq - 1 : lbCliAlt.Visible = False
            End If
            MsgBox("Alterou a nota.", MsgBoxStyle.Information, "TaltaZo") : sCrAtualizado = "nao"
        End If
    End Sub
    ''' <summary>
    ''' Replaces a note's data by key sNtAlter. Its old operations are dropped from tbOper2, the
    ''' grid operations are saved, the tables are re-sorted, the tbNotas2 row is rewritten from the
    ''' form, and then results are cleared or the XML file is written.
    ''' </summary>
    Private Sub ALTERAR_NOTA(ByVal sNtAlter As String)
        Dim sDataDaOp() As String : Dim dDataVcto1, dDataPg As Date
        Dim x, y, z As Integer
        ' tbOpeClo is an empty table with tbOper2's schema. It collects every row that belongs to
        ' other notes.
        iCntOpDG = DataGridView2.Rows.Count : tbOpeClo = tbOper2.Clone : tbOpeClo.Clear()
        iCntOp = tbOper2.Rows.Count
        For x = 0 To (iCntOp - 1)
            If sNtAlter = tbOper2.Rows(x).Item(0).ToString Then
                ' The shared sM* fields carry each removed operation into
                ' ALIMENTAR_TABELA_tbItemAti, with the quantity sign inverted before the call.
                sMPos = tbOper2.Rows(x).Item(1).ToString : sMMer = tbOper2.Rows(x).Item(2).ToString : sMDtV = tbOper2.Rows(x).Item(3).ToString : sMIte = tbOper2.Rows(x).Item(4).ToString
                sMQtd = -1 * CInt(tbOper2.Rows(x).Item(6)) : sMDtP = tbOper2.Rows(x).Item(10).ToString
                ' For "TERMO" markets the two dates are reshaped. With position "C", column 3
                ' holds a day count: a column 10 date plus 30 gives the due date formatted
                ' dd/MM/yyyy. Otherwise column 3 is "due=days", and the column 10 value becomes
                ' the due date minus that many days.
                If InStr(sMMer, "TERMO") = 1 Then
                    If sMPos = "C" Then
                        dDataVcto1 = CDate(sMDtP) : dDataPg = dDataVcto1.AddDays(CInt(sMDtV)) : sMDtV = Format(dDataPg, "dd/MM/yyyy")
                    Else
                        sDataDaOp = sMDtV.Split("="c) : sMDtV = sDataDaOp(0) : dDataVcto1 = CDate(sMDtV) : sMDtP = Format(dDataVcto1.AddDays(-1 * CInt(sDataDaOp(1))), "dd/MM/yyyy")
                        Erase sDataDaOp
                    End If
                End If
                Call ALIMENTAR_TABELA_tbItemAti()
            Else : tbOpeClo.Rows.Add(tbOper2.Rows(x).ItemArray)
            End If
        Next

        ' tbOper2 is refilled from the kept rows by copying item arrays, so only rows of other
        ' notes remain before the grid rows are saved.
        tbOper2.Clear() : iCntOp = tbOpeClo.Rows.Count
        For y = 0 To iCntOp - 1 : tbOper2.Rows.Add(tbOpeClo.Rows(y).ItemArray)
        Next

        tbOpeClo.Clear() : SALVAR_PARA_A_TABELA_tbOper2() : ORDENAR_TABELA_OPERACOES() : ORDENAR_TABELA_ITENS_ATIVOS()
        Dim iNota As Integer : iCntNt2 = tbNotas2.Rows.Count
        If iCntNt2 > 0 Then
            For z = 0 To iCntNt2 - 1
                ' iNota defaults to 0 and takes the index of the first row whose number matches
                ' the old key.
                If sNtAlter = tbNotas2.Rows(z).Item(0).ToString Then iNota = z : Exit For
            Next
        End If
        ' sDP, set when the note was loaded, chooses between KR3 and KR2 to build the value stored
        ' in column 4 from sNumOdid, the grid row count and the note number.
        If sDP = "1" Then
            TBoxVrTOpd = BCcl.KR3(sNumOdid & ";" & CStr(iCntOpDG) & ";" & TBoxNN.Text)
        Else
            TBoxVrTOpd = BCcl.KR2(sNumOdid & ";" & CStr(iCntOpDG) & ";" & TBoxNN.Text)
        End If
        ' Column 0 takes TBoxNN.Text, so a former provisional note is stored under its new number.
        ' Column 22 holds the operation count.
        tbNotas2.Rows(iNota).Item(0) = TBoxNN.Text : tbNotas2.Rows(iNota).Item(1) = TBoxNFo.Text : tbNotas2.Rows(iNota).Item(2) = TBDia.Text & "/" & TBMes.Text & "/" & TBAno.Text
        tbNotas2.Rows(iNota).Item(3) = TBoxVrTOp.Text : tbNotas2.Rows(iNota).Item(4) = TBoxVrTOpd : tbNotas2.Rows(iNota).Item(5) = TextVLOp.Text : tbNotas2.Rows(iNota).Item(6) = LbDCliq.Text
        tbNotas2.Rows(iNota).Item(7) = TBoxCBLC.Text : tbNotas2.Rows(iNota).Item(8) = CBoxDC3.Text : tbNotas2.Rows(iNota).Item(9) = TBoxBOVE.Text
        tbNotas2.Rows(iNota).Item(10) = TBoxCorr.Text : tbNotas2.Rows(iNota).Item(11) = TBoxISS.Text : tbNotas2.Rows(iNota).Item(12) = CBoxD4.Text : tbNotas2.Rows(iNota).Item(13) = TBoxIRRFcom.Text
        tbNotas2.Rows(iNota).Item(14) = CBoxD5.Text : tbNotas2.Rows(iNota).Item(15) = TBoxOutras.Text : tbNotas2.Rows(iNota).Item(16) = CBoxDC6.Text
        tbNotas2.Rows(iNota).Item(17) = TBoxIRRFday.Text : tbNotas2.Rows(iNota).Item(18) = CBoxD7.Text : tbNotas2.Rows(iNota).Item(19) = TBoxTDesp.Text
        tbNotas2.Rows(iNota).Item(20) = TBoxVLiqNota.Text : tbNotas2.Rows(iNota).Item(21) = CBoxDC2.Text : tbNotas2.Rows(iNota).Item(22) = CStr(iCntOpDG)
        Call ORDENAR_TABELA_NOTAS()

        Dim sNovaNota As String, iAchou As Integer
        ' After a provisional note is renamed, tbNotas2 and tbNotaFu are searched for any number
        ' still starting with "P". Only when none is left is tbCentss row 3, column 0 set to
        ' "000".
        If sNNota_PR <> "" Then
            sNNota_PR = TBoxNN.Text : sNovaNota = "nao"
            iCntNt2 = tbNotas2.Rows.Count
            If iCntNt2 > 0 Then
                For iAchou = 0 To iCntNt2 - 1
                    If InStr(tbNotas2.Rows(iAchou).Item(0).ToString, "P") = 1 Then sNovaNota = "sim" : Exit For
                Next
            End If
            If sNovaNota = "nao" Then
                iCntNtFu = tbNotaFu.Rows.Count
                If iCntNtFu > 0 Then
                    For iAchou = 0 To iCntNtFu - 1
                        If InStr(tbNotaFu.Rows(iAchou).Item(0).ToString, "P") = 1 Then sNovaNota = "sim" : Exit For
                    Next
                End If

            End If
            If sNovaNota = "nao" Then tbCentss.Rows(3).Item(0) = "000"
        End If
        iCntPreF = tbLPrejF.Rows.Count
        ' When tbLPrejF has rows, the result tables are cleared through
        ' LIMPAR_TABELAS_DE_RESULTADOS. Otherwise WRITE_XML_NO_ARQUIVO writes the data out
        ' directly.
        If iCntPreF > 0 Then
            LIMPAR_TABELAS_DE_RESULTADOS()
        Else
            WRITE_XML_NO_ARQUIVO()
        End If

    End Sub
End Class
