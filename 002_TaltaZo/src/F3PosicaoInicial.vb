''' <summary>
''' Keeps the initial-position table tbPosIni for the exercise year. The user fills in side (C/V),
''' market, due date, item, quantity and position value, and each valid entry is appended as a row.
''' The table is then re-sorted and saved to XML, and the grid and the per-market totals are rebuilt
''' from it. Removing a row first loads its values back into the inputs, so removing and re-adding
''' edits an entry. The combo boxes are chained: choosing a market clears the due-date and item
''' lists and refills them from sDExe and tbItemAt. Every change, and every import of the previous
''' year's final position, ends by calling LIMPAR_TABELAS_DE_RESULTADOS and setting sCrAtualizado to
''' "nao".
''' </summary>
Public Class F3PosicaoInicial
    ''' <summary>
    ''' Running totals per market and side. PREENCHER_TOTAIS zeroes them and rebuilds them from
    ''' every tbPosIni row. Bought rows store negative position values, so the C totals come out
    ''' negative.
    ''' </summary>
    Public dCaVista, dVaVista, dCOpcao, dVOpcao, dCTermo, dCFuturo, dVFuturo, dCdeFII As Double
    ''' <summary>
    ''' Index of the grid's last row, set after an add so the current cell lands on the newest
    ''' entry.
    ''' </summary>
    Public iCursor As Integer = 0
    ''' <summary>
    ''' Grid row count shown in LbQtItens; it is refreshed after load, add and delete.
    ''' </summary>
    Private iQtLanc As Integer = 0

    ''' <summary>
    ''' Turns Enter into Tab so Enter moves to the next control in tab order.
    ''' </summary>
    Private Sub F3PosicaoInicial_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub F3PosicaoInicial_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The first cell of the third tbCentss row selects the mode. "S" hides lbVermelho; any
        ' other value shows it and disables importing.
        If tbCentss.Rows(2).Item(0).ToString = "S" Then
            lbVermelho.Visible = False
        Else
            lbVermelho.Visible = True
            btnImportarPI.Enabled = False
        End If

        Me.Location = New Point(20, 76)
        LbArqSelect.Text = sArqSXml

        Dim iAnoExeAn As Integer
        iAnoExeAn = CInt(AnoExerc) - 1

        'PREENCHER O GRID E TOTAIS
        Try
            ' Grid and totals are built only when tbPosIni already has rows. Any failure is shown
            ' under the title "erro encontrado: 1" and the form still opens.
            iCntPI = tbPosIni.Rows.Count
            If iCntPI > 0 Then
                Call PREENCHER_DataGrid()
                Call PREENCHER_TOTAIS()
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "erro encontrado: 1")
        End Try

        ' Counted after the Try block, so the label is set even when filling failed.
        iQtLanc = DataGridView.Rows.Count
        LbQtItens.Text = iQtLanc & "  Lançamento(s)"

        'Fim Load
    End Sub

    ''' <summary>
    ''' Adds column 5 (position value) of each row into one bucket, chosen by market in column 1 and
    ''' side in column 0. Both option markets share dCOpcao/dVOpcao. TERMO adds to dCTermo whatever
    ''' the side. Any market not listed goes to the futures pair. Example: VISTA C rows "-1.000,00"
    ''' and "-500,00" give dCaVista = -1500.
    ''' </summary>
    Public Sub PREENCHER_TOTAIS()
        dCaVista = 0
        dVaVista = 0
        dCOpcao = 0
        dVOpcao = 0
        dCTermo = 0
        dCFuturo = 0
        dVFuturo = 0
        dCdeFII = 0
        Dim sDest As String = ""
        ' Recounted here because this is also called after adds, deletes and imports, when the
        ' count has changed.
        iCntPI = tbPosIni.Rows.Count
        If iCntPI > 0 Then
            For i As Integer = 0 To iCntPI - 1
                sDest = CStr(tbPosIni.Rows(i).Item(1)) 'Mercado
                ' Market names are matched as exact uppercase text, the same strings the market
                ' combo accepts.
                Select Case sDest
                    Case "VISTA"  'Mercado
                        If CStr(tbPosIni.Rows(i).Item(0)) = "C" Then    'Compra ou Vende
                            ' Bought VISTA items whose name starts with "FII" (case-sensitive) go
                            ' to dCdeFII instead of dCaVista.
                            If Strings.Left(CStr(tbPosIni.Rows(i).Item(3)), 3) = "FII" Then    'Item/Ativo
                                dCdeFII = dCdeFII + CDbl(tbPosIni.Rows(i).Item(5))    'Valor da Posição
                            Else
                                dCaVista = dCaVista + CDbl(tbPosIni.Rows(i).Item(5))    'Valor da Posição
                            End If
                        Else
                            dVaVista = dVaVista + CDbl(tbPosIni.Rows(i).Item(5))    'Valor da Posição
                        End If
                    Case "OPCAO DE COMPRA"   'Mercado
                        If CStr(tbPosIni.Rows(i).Item(0)) = "C" Then    'Compra ou Vende
                            dCOpcao = dCOpcao + CDbl(tbPosIni.Rows(i).Item(5))    'Valor da Posição
                        Else
                            dVOpcao = dVOpcao + CDbl(tbPosIni.Rows(i).Item(5))    'Valor da Posição
                        End If
                    Case "OPCAO DE VENDA"   'Mercado
                        If CStr(tbPosIni.Rows(i).Item(0)) = "C" Then    'Compra ou Vende
                            dCOpcao = dCOpcao + CDbl(tbPosIni.Rows(i).Item(5))    'Valor da Posição
                        Else
                            dVOpcao = dVOpcao + CDbl(tbPosIni.Rows(i).Item(5))    'Valor da Posição
                        End If
                    Case "TERMO"   'Mercado
                        dCTermo = dCTermo + CDbl(tbPosIni.Rows(i).Item(5)) 'Valor da Posição
                    Case Else
                        If CStr(tbPosIni.Rows(i).Item(0)) = "C" Then
                            dCFuturo = dCFuturo + CDbl(tbPosIni.Rows(i).Item(5))
                        Else
                            dVFuturo = dVFuturo + CDbl(tbPosIni.Rows(i).Item(5))
                        End If
                End Select
                ' The boxes are rewritten after every row, so after the loop they show the final
                ' sums. Formatting uses the current culture's group and decimal separators.
                TBCaVis.Text = Format(dCaVista, "###,###,##0.00")
                TBVaVis.Text = Format(dVaVista, "###,###,##0.00")
                TBCOpcao.Text = Format(dCOpcao, "###,###,##0.00")
                TBVOpcao.Text = Format(dVOpcao, "###,###,##0.00")
                TBCTermo.Text = Format(dCTermo, "###,###,##0.00")
                TBCFutur.Text = Format(dCFuturo, "###,###,##0.00")
                TBVFutur.Text = Format(dVFuturo, "###,###,##0.00")
                TBCdeFII.Text = Format(dCdeFII, "###,###,##0.00")
            Next i
        Else
            ' With no rows the boxes get the literal "0,00" instead of a formatted zero.
            TBCaVis.Text = "0,00"
            TBVaVis.Text = "0,00"
            TBCOpcao.Text = "0,00"
            TBVOpcao.Text = "0,00"
            TBCTermo.Text = "0,00"
            TBCFutur.Text = "0,00"
            TBVFutur.Text = "0,00"
            TBCdeFII.Text = "0,00"
        End If
    End Sub

    ''' <summary>
    ''' Checks run in a fixed order and stop at the first problem, putting focus or a warning on
    ''' that field. The order is: side, market, the "O " prefix rule, the due-date rule for the
    ''' market, then item, quantity and value.
    ''' </summary>
    Private Sub btnAdicionarItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdicionarItem.Click
        LbAviso2.Visible = False
        If CBoxCV.Text = "" Then
            CBoxCV.Focus()
            MsgBox("Selecione  ""C""  ou  ""V""  -  ""Comprado""  ou  ""Vendido"".   ", , "Faltam dados da operação")
            Exit Sub
        End If

        If CBoxTipoM.Text = "" Then
            CBoxTipoM.Focus()
            LbAviso2.Visible = True
            LbAviso2.Text = "Selecione o  Tipo de Mercado"
            Exit Sub
        End If

        ' An item name starting with "O " is accepted only under FUTURO.
        If CBoxTipoM.Text <> "FUTURO" Then
            If Strings.Left(CBoxItemAt.Text, 2) = "O " Then
                LbAviso3.Visible = True
                LbAviso3.Text = """O  "" é exclusivo para Opções do Mercado Futuro"
                LbAviso2.Visible = True
                LbAviso2.Text = "Selecione o Tipo de Mercado correto"
                Exit Sub
            End If
        End If

        Dim sExiste As String = "nao"
        Dim i2, i3 As Integer
        Dim sDtTer, sDtFut As String
        Select Case CBoxTipoM.Text
            Case "VISTA"  'Mercado
                ' A VISTA position has no due date, so any text in CBoxPrazo blocks the add.
                If CBoxPrazo.Text <> "" Then
                    CBoxPrazo.Focus()
                    LbAviso1.Visible = True
                    LbAviso1.Text = "Sendo À VISTA não preencha este campo"
                    Exit Sub
                End If

            Case "OPCAO DE COMPRA"  'Mercado
                ' The option due date must equal one of sDExe(0) to sDExe(23). These are the same
                ' 24 entries CBoxTipoM_Leave loads into the list, and sExiste records the match.
                i2 = 0
                Do
                    If CBoxPrazo.Text = sDExe(i2) Then
                        sExiste = "sim" : Exit Do
                    End If
                    i2 = i2 + 1
                Loop Until i2 > 23
                If sExiste = "nao" Then
                    CBoxPrazo.Focus()
                    LbAviso1.Visible = True
                    LbAviso1.Text = "Selecione a Data de Vencimento da Opção"
                    Exit Sub
                End If
            Case "OPCAO DE VENDA"  'Mercado
                i3 = 0
                Do
                    If CBoxPrazo.Text = sDExe(i3) Then
                        sExiste = "sim" : Exit Do
                    End If
                    i3 = i3 + 1
                Loop Until i3 > 23
                If sExiste = "nao" Then
                    CBoxPrazo.Focus()
                    LbAviso1.Visible = True
                    LbAviso1.Text = "Selecione a Data de Vencimento da Opção"
                    Exit Sub
                End If

            ' TERMO positions may only be bought.
            Case "TERMO"   'Comprado no Termo - Cv
                If CBoxCV.Text = "V" Then
                    LbAviso2.Visible = True
                    LbAviso2.Text = "O Termo não pode estar VENDIDO"
                    Exit Sub
                End If
                ' Text that parses as a date is rewritten as dd/MM/yyyy in the box, and its year
                ' must equal AnoExerc.
                If IsDate(CBoxPrazo.Text) Then
                    sDtTer = ""
                    sDtTer = Format(CDate(CBoxPrazo.Text), "dd/MM/yyyy")
                    CBoxPrazo.Text = sDtTer
                    If AnoExerc = CStr(Year(CDate(sDtTer))) Then
                        LbAviso1.Text = ""
                        LbAviso1.Visible = False
                        CBoxPrazo.DroppedDown = False
                    Else
                        CBoxPrazo.Focus()
                        LbAviso1.Visible = True
                        LbAviso1.Text = "O ANO do vencimento do Termo deve ser " & AnoExerc
                        Exit Sub
                    End If
                Else
                    CBoxPrazo.Focus()
                    LbAviso1.Visible = True
                    LbAviso1.Text = "Data de Vencimento do Termo dia/mês/" & AnoExerc
                    Exit Sub
                End If

            ' FUTURO accepts either a date whose year is AnoExerc or the literal text "AVISTA".
            Case "FUTURO"   'Mkt Futuro  --  Cv - Aqui podem vir multiplos anos
                If IsDate(CBoxPrazo.Text) Then
                    sDtFut = ""
                    sDtFut = Format(CDate(CBoxPrazo.Text), "dd/MM/yyyy")
                    CBoxPrazo.Text = sDtFut
                    If AnoExerc = CStr(Year(CDate(sDtFut))) Then
                        LbAviso1.Text = ""
                        LbAviso1.Visible = False
                        CBoxPrazo.DroppedDown = False
                    Else
                        CBoxPrazo.Focus()
                        LbAviso1.Visible = True
                        LbAviso1.Text = "O ANO do vencimento do Futuro deve ser " & AnoExerc
                        Exit Sub
                    End If
                Else
                    If CBoxPrazo.Text <> "AVISTA" Then
                        CBoxPrazo.Focus()
                        LbAviso1.Visible = True
                        LbAviso1.Text = "Digite a ""Data de Venc."" (dd/mm/aaaa) ou AVISTA"
                        Exit Sub
                    End If
                End If
            ' Reached when typed market text matches none of the five names.
            Case Else  'Mercado ainda nao incluido  ou TIPO = ""
                CBoxTipoM.Focus()
                LbAviso2.Visible = True
                LbAviso2.Text = "Selecione o  Tipo de Mercado"
                Exit Sub
        End Select

        If CBoxItemAt.Text = "" Then
            CBoxItemAt.Focus()
            MsgBox("Preencha o campo:  ""Item/Ativo"".   ", , "Faltam dados da operação")
            Exit Sub
        End If
        If TBoxQuant.Text = "" Then
            TBoxQuant.Focus()
            MsgBox("Preencha o campo:  ""Quantidade"".   ", , "Faltam dados da operação")
            Exit Sub
        End If
        If TBoxVrPo.Text = "" Then
            TBoxVrPo.Focus()
            MsgBox("Preencha o campo:  ""Valor da Posição"".   ", , "Faltam dados da operação")
            Exit Sub
        End If

        'Não pode acatar o preenchimento quando o Item existir
        iCntPI = tbPosIni.Rows.Count
        Dim i As Integer
        ' Rejects a row with the same item (column 3) and the same market (column 1), compared as
        ' exact text. TERMO entries skip this check, so one item may appear several times under
        ' TERMO.
        If iCntPI > 0 Then
            For i = 0 To iCntPI - 1
                If CBoxTipoM.Text <> "TERMO" Then
                    If CBoxItemAt.Text = tbPosIni.Rows(i).Item(3).ToString Then
                        If CBoxTipoM.Text = tbPosIni.Rows(i).Item(1).ToString Then
                            MsgBox("Já existe um Item/Ativo com este nome na PI." & vbNewLine & vbNewLine & _
                                   "Você pode alterar a posição existente.", MsgBoxStyle.Information, "O Item/Ativo já existe na Posição Inicial")
                            Exit Sub
                        End If
                    End If
                End If
            Next i
        End If
        'Fim da não existência de Item no DataGrid

        Dim sMVPo As String = ""
        sMPos = CBoxCV.Text
        sMMer = CBoxTipoM.Text
        sMIte = CBoxItemAt.Text
        sMDtV = CBoxPrazo.Text
        ' The position date is the last day of the year before AnoExerc. It is kept in column 7,
        ' which the grid hides.
        AnoExeAn = CInt(AnoExerc) - 1
        sMDtP = "31/12/" & AnoExeAn
        ' Sign convention: bought rows keep the quantity positive and prefix the value with "-";
        ' sold rows prefix the quantity with "-". Example: C, 100, "1.500,00" is stored as "100"
        ' and "-1.500,00". PREENCHER_TOTAIS and btnApagarItem_Click both depend on this.
        If CBoxCV.Text = "C" Then
            sMQtd = TBoxQuant.Text
            sMVPo = "-" & TBoxVrPo.Text
        Else
            sMQtd = "-" & TBoxQuant.Text
            sMVPo = TBoxVrPo.Text
        End If
        ' FUTURO rows are stored with a blank average value.
        If CBoxTipoM.Text = "FUTURO" Then
            TBoxVrMe.Text = ""
        End If
        ' Column order must match PREENCHER_DataGrid and every index used in this form: side,
        ' market, due date, item, quantity, value, average value, position date.
        tbPosIni.Rows.Add(New Object() {sMPos, sMMer, sMDtV, sMIte, sMQtd, sMVPo, TBoxVrMe.Text, sMDtP})
        'Fim do preenchimento do Item

        'Preencher o DataGrid ordenando
        Call ORDENAR_TABELA_tbPosIni()

        'Preencher Totais e DataGrid
        Call PREENCHER_DataGrid()
        ' Sorting, which also writes the XML, comes before the rebind so the grid shows the new
        ' order. Totals, the item tables and the result tables follow, and sCrAtualizado "nao"
        ' marks earlier results as out of date.
        Call PREENCHER_TOTAIS()
        Call ALIMENTAR_TABELA_tbItemAti()       ' TABELA DETALHADA DOS ITENS  tbItemAt
        Call ORDENAR_TABELA_ITENS_ATIVOS()      ' ORDENA PARA MOSTRAR NO DATAGRID
        Call LIMPAR_TABELAS_DE_RESULTADOS()
        sCrAtualizado = "nao"    'apurou result time

        iQtLanc = DataGridView.Rows.Count
        LbQtItens.Text = iQtLanc & "  Lançamento(s)"

        LbAviso1.Visible = False
        LbAviso2.Visible = False
        LbAviso3.Visible = False
        ' Clearing CBoxTipoM fires its TextChanged handler, which also empties the due-date and
        ' item lists.
        CBoxCV.Text = ""
        CBoxTipoM.Text = ""
        CBoxPrazo.Text = ""
        CBoxItemAt.Text = ""
        TBoxQuant.Text = ""
        TBoxVrPo.Text = ""
        TBoxVrMe.Text = ""
        CBoxCV.Focus()

        ' Puts the current cell on the grid's last row.
        iCursor = DataGridView.Rows.Count - 1
        DataGridView.CurrentCell = DataGridView.Rows(iCursor).Cells(0)
    End Sub

    ''' <summary>
    ''' Removes the chosen row and loads its values into the inputs first, so changing a field and
    ''' pressing Add re-enters it.
    ''' </summary>
    Private Sub btnApagarItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApagarItem.Click

        'IDENTIFICA QUAL É O ITEM A  A P A G A R
        Dim iReg As Integer = DataGridView.Rows.Count   'numero de linhas
        ' An empty grid is reported and nothing else runs.
        If iReg = 0 Then
            MsgBox("Não há itens nesta tabela.  ", , "Apagar item ???")
            Exit Sub
        End If
        Dim sListiSel As String = "nao"
        Dim iRow, iCol As Integer
        ' Looks for any selected cell in columns 0 to 6 of any row. PREENCHER_DataGrid clears row
        ' 0's selection after each refresh, so the user must click a row first.
        For iRow = 0 To iReg - 1
            For iCol = 0 To 6
                If DataGridView.Rows(iRow).Cells(iCol).Selected = True Then  'VERIFICA SE A LINHA ESTÁ SELECIONADA
                    sListiSel = "sim" : Exit For
                End If
            Next
            If sListiSel = "sim" Then
                Exit For
            End If
        Next
        If sListiSel = "nao" Then
            MsgBox("Clique em qualquer parte da linha, " & vbNewLine & vbNewLine & _
                   "e depois no botão --> ""Apagar item selecionado"". ", MsgBoxStyle.Information, "Nenhuma linha foi selecionada")
            Exit Sub
        End If
        'FIM DA IDENTIFICAÇÃO DO       A P A G A R


        Dim recIndex, i As Integer

        Try

            'VISUALIZAR O ITEM SELECIONADO
            If DataGridView.Rows.Count > 0 Then
                ' The row acted on is CurrentRow. The same index is used on tbPosIni.Rows, which
                ' relies on the table's row order matching the grid, as ORDENAR_TABELA_tbPosIni
                ' leaves it.
                recIndex = DataGridView.CurrentRow.Index
                CBoxCV.Text = DataGridView.Rows(recIndex).Cells(0).Value.ToString
                ' The market is set before due date and item because its TextChanged handler
                ' clears those two boxes. Setting it later would wipe them.
                CBoxTipoM.Text = DataGridView.Rows(recIndex).Cells(1).Value.ToString
                CBoxPrazo.Text = DataGridView.Rows(recIndex).Cells(2).Value.ToString
                CBoxItemAt.Text = DataGridView.Rows(recIndex).Cells(3).Value.ToString
                If CBoxCV.Text = "C" Then
                    TBoxQuant.Text = DataGridView.Rows(recIndex).Cells(4).Value.ToString
                    ' Right(s, Len(s) - 1) drops the first character, removing the "-" added on
                    ' insert. A bought value "-1.500,00" becomes "1.500,00", and a sold quantity
                    ' "-100" becomes "100".
                    TBoxVrPo.Text = Strings.Right(DataGridView.Rows(recIndex).Cells(5).Value.ToString, Len(DataGridView.Rows(recIndex).Cells(5).Value.ToString) - 1)
                    sMQtd = "-" & TBoxQuant.Text
                Else
                    TBoxQuant.Text = Strings.Right(DataGridView.Rows(recIndex).Cells(4).Value.ToString, Len(DataGridView.Rows(recIndex).Cells(4).Value.ToString) - 1)
                    TBoxVrPo.Text = DataGridView.Rows(recIndex).Cells(5).Value.ToString
                    sMQtd = TBoxQuant.Text
                End If
                TBoxVrMe.Text = DataGridView.Rows(recIndex).Cells(6).Value.ToString
                'FIM DO PREENCHER O DataGrid COM DADOS

                'PREENCHER o SUB APAGAR DO ITEM existente
                sMPos = CBoxCV.Text
                sMMer = CBoxTipoM.Text
                sMIte = CBoxItemAt.Text
                sMDtV = CBoxPrazo.Text
                ' The position date is taken from the table because its grid column is hidden.
                sMDtP = tbPosIni.Rows(recIndex).Item(7).ToString
                ' After removal the table is re-sorted only if more than one row remains, and
                ' rebound only if any row remains. Totals are recomputed either way, giving zeros
                ' for an empty table.
                tbPosIni.Rows(recIndex).Delete()
                Call ALIMENTAR_TABELA_tbItemAti()    ' TABELA DETALHADA DOS ITENS  tbItemAt

                If tbPosIni.Rows.Count > 1 Then
                    Call ORDENAR_TABELA_tbPosIni()
                End If

                If tbPosIni.Rows.Count > 0 Then
                    Call PREENCHER_DataGrid()
                End If

                Call PREENCHER_TOTAIS()
                Call LIMPAR_TABELAS_DE_RESULTADOS()
                sCrAtualizado = "nao"    'apurou result time

                iQtLanc = DataGridView.Rows.Count
                LbQtItens.Text = iQtLanc & "  Lançamento(s)"

                'Repreencher CBoxItemAt - Itens para colocar no combo box de Item/Ativos
                CBoxItemAt.Items.Clear()
                ' Refills the item list. For markets starting with "OPCAO" it keeps only tbItemAt
                ' rows whose market starts with "OPCAO"; otherwise it adds every row. The loop
                ' uses iCntIA as CBoxTipoM_Leave last set it.
                If InStr(CBoxTipoM.Text, "OPCAO", CompareMethod.Binary) = 1 Then
                    For i = 0 To iCntIA - 1
                        If InStr(tbItemAt.Rows(i).Item(0).ToString, "OPCAO", CompareMethod.Binary) = 1 Then
                            CBoxItemAt.Items.Add(tbItemAt.Rows(i).Item(2).ToString)
                        End If
                    Next i
                Else
                    For i = 0 To iCntIA - 1
                        CBoxItemAt.Items.Add(tbItemAt.Rows(i).Item(2).ToString)
                    Next i
                End If
                ' Focus goes to the value box so the reloaded entry can be corrected and re-added.
                TBoxVrPo.Focus()
                'FIM DO       A P A G A R
            End If

        Catch ex As Exception
            ' Any exception in the block is reported as a missing operation, with the grid row
            ' count in the message.
            MsgBox("Não há operação na linha " & DataGridView.Rows.Count, MsgBoxStyle.Exclamation, "Posicione na operação")
        End Try
    End Sub

    ''' <summary>
    ''' Binds the grid to tbPosIni and sets the widths of the eight columns. The position date
    ''' column is hidden and quantity, value and average are right-aligned.
    ''' </summary>
    Public Sub PREENCHER_DataGrid()
        DataGridView.DataSource = tbPosIni
        DataGridView.RowHeadersWidth = 4
        DataGridView.Columns(0).Width = 50 : DataGridView.Columns(1).Width = 107    'C/V - Merc
        DataGridView.Columns(2).Width = 82 : DataGridView.Columns(3).Width = 124    'Prazo - Item/Ativo
        DataGridView.Columns(4).Width = 75 : DataGridView.Columns(5).Width = 93     'Quant - VPosicao
        DataGridView.Columns(6).Width = 60 : DataGridView.Columns(7).Visible = False  'Vr. Medio - data

        DataGridView.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ' Clearing row 0's selection means btnApagarItem_Click finds no selection until the user
        ' clicks a row.
        If tbPosIni.Rows.Count > 0 Then
            DataGridView.Rows(0).Selected = False
        End If
    End Sub

    ''' <summary>
    ''' Physically reorders tbPosIni and saves it to strFilename. It sorts the default view by
    ''' market descending, then item ascending, reads the rows back through the bound grid in
    ''' display order into tbPIClon, clears tbPosIni and re-adds them in that order. Example:
    ''' FUTURO, VISTA, OPCAO DE COMPRA, TERMO, OPCAO DE VENDA come out as VISTA, TERMO, OPCAO DE
    ''' VENDA, OPCAO DE COMPRA, FUTURO.
    ''' </summary>
    Private Sub ORDENAR_TABELA_tbPosIni()
        iCntPI = tbPosIni.Rows.Count
        'ordenar o grid
        Dim i As Integer
        If iCntPI > 0 Then
            tbPIClon = tbPosIni.Clone
            tbPIClon.Clear()
            ' Binding here makes the grid show the sorted DefaultView, so grid row i is the i-th
            ' row in sorted order.
            DataGridView.DataSource = tbPosIni
            tbPosIni.DefaultView.Sort = "Mercado DESC, Item-Ati ASC"
            Dim j As Integer = 0
            Dim strDadosTipoMerc(7) As String
            For i = 0 To iCntPI - 1
                For j = 0 To 7
                    ' Each cell is copied as text, so the re-added rows hold string values.
                    strDadosTipoMerc(j) = DataGridView.Rows(i).Cells(j).Value.ToString
                Next j
                tbPIClon.Rows.Add(strDadosTipoMerc)
            Next i
            ' The sort stays set on DefaultView, so the re-added rows still display sorted, and
            ' the table's own row order now matches the grid.
            tbPosIni.Clear()
            For i = 0 To iCntPI - 1
                tbPosIni.Rows.Add(tbPIClon.Rows(i).ItemArray)
            Next i
            ' The file is rewritten on every reorder, so each add and multi-row delete is saved at
            ' once.
            tbPosIni.WriteXml(strFilename)
            tbPIClon.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Accepts only c, v, C, V and backspace. A lowercase letter is inserted as uppercase and the
    ''' original key is suppressed.
    ''' </summary>
    Private Sub CBoxCV_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CBoxCV.KeyPress
        If (e.KeyChar <> vbBack) And (e.KeyChar <> "c") And (e.KeyChar <> "v") And (e.KeyChar <> "C") And (e.KeyChar <> "V") Then
            e.Handled = True
        ElseIf Char.IsLower(e.KeyChar) Then
            CBoxCV.SelectedText = Char.ToUpper(e.KeyChar)
            e.Handled = True
        End If
    End Sub
    Private Sub CBoxCV_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CBoxCV.KeyUp
        ' Any non-empty side moves focus straight to the market box.
        If CBoxCV.Text <> "" Then
            CBoxTipoM.Focus()
        End If
    End Sub
    Private Sub CBoxCV_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CBoxCV.MouseClick
        CBoxCV.DroppedDown = True
    End Sub
    Private Sub CBoxCV_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBoxCV.SelectedValueChanged
        CBoxTipoM.Focus()
    End Sub
    Private Sub CBoxCV_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBoxCV.LostFocus
        CBoxCV.DroppedDown = False
    End Sub

    Private Sub CBoxTipoM_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CBoxTipoM.KeyPress
        ' Accepts letters, spaces and backspace, uppercasing letters so typed text can match the
        ' uppercase market names.
        If Not Char.IsLetter(e.KeyChar) And e.KeyChar <> vbBack And e.KeyChar <> " " Then
            e.Handled = True
        ElseIf Char.IsLower(e.KeyChar) Then
            CBoxTipoM.SelectedText = Char.ToUpper(e.KeyChar)
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Due dates and items depend on the market, so any market change discards both lists and their
    ''' text. They are refilled when the box is left.
    ''' </summary>
    Private Sub CBoxTipoM_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBoxTipoM.TextChanged
        CBoxPrazo.Items.Clear()
        CBoxItemAt.Items.Clear()
        CBoxPrazo.Text = ""
        CBoxItemAt.Text = ""
        LbAviso3.Visible = False
    End Sub
    Private Sub CBoxTipoM_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CBoxTipoM.MouseClick
        CBoxTipoM.DroppedDown = True
    End Sub
    Private Sub CBoxTipoM_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBoxTipoM.SelectedIndexChanged
        CBoxPrazo.Focus()
    End Sub
    Private Sub CBoxTipoM_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBoxTipoM.Leave
        LbAviso2.Text = ""
        LbAviso2.Visible = False

        ' Empty text does nothing. Only the five known market names refill the lists; any other
        ' text shows the market warning.
        If CBoxTipoM.Text <> "" Then
            If CBoxTipoM.Text = "VISTA" Or _
                CBoxTipoM.Text = "OPCAO DE COMPRA" Or _
                CBoxTipoM.Text = "OPCAO DE VENDA" Or _
                CBoxTipoM.Text = "TERMO" Or _
                CBoxTipoM.Text = "FUTURO" Then
                Dim iReg, i As Integer
                Dim sItemAt As String
                ' Also updates iCntIA, which btnApagarItem_Click later uses to rebuild the item
                ' list.
                iCntIA = tbItemAt.Rows.Count

                ' VISTA and TERMO share one item list. Their tbItemAt rows are copied into
                ' tbAClon2, shown in DGV sorted by item and read back in order, skipping
                ' consecutive repeats. Example: sorted items X, X, Y add X and Y once each.
                If CBoxTipoM.Text = "VISTA" Or CBoxTipoM.Text = "TERMO" Then
                    'Itens para colocar no combo box de Item/Ativos
                    CBoxItemAt.Items.Clear()
                    Dim tbAClon2 As New DataTable("tbAClon2")
                    tbAClon2 = tbItemAt.Clone
                    tbAClon2.Clear()
                    If iCntIA > 0 Then
                        For i = 0 To iCntIA - 1
                            If tbItemAt.Rows(i).Item(0).ToString = "VISTA" Or _
                            tbItemAt.Rows(i).Item(0).ToString = "TERMO" Then
                                tbAClon2.Rows.Add(tbItemAt.Rows(i).ItemArray)
                            End If
                        Next i
                    End If
                    DGV.DataSource = tbAClon2
                    tbAClon2.DefaultView.Sort = "Item.Ativo ASC"
                    sItemAt = ""
                    iReg = DGV.Rows.Count
                    For i = 0 To iReg - 1
                        ' Skips DGV's placeholder new row, whose cells have no value.
                        If DGV.Rows(i).IsNewRow = False Then
                            If sItemAt <> DGV.Rows(i).Cells(2).Value.ToString Then      'cell(2) é o Item/Ativo
                                sItemAt = DGV.Rows(i).Cells(2).Value.ToString           'cell(2) é o Item/Ativo
                                CBoxItemAt.Items.Add(sItemAt)
                            End If
                        End If
                    Next i
                    tbAClon2.Clear()
                ElseIf CBoxTipoM.Text = "FUTURO" Then
                    CBoxItemAt.Items.Clear()    'Itens para colocar no combo box de Item/Ativos
                    CBoxPrazo.Items.Add("")     'Itens para colocar no combo box de vencimentos
                    CBoxPrazo.Items.Add("AVISTA")     'Itens para colocar no combo box de vencimentos
                    If iCntIA > 0 Then
                        For i = 0 To iCntIA - 1
                            If tbItemAt.Rows(i).Item(0).ToString = "FUTURO" Then
                                CBoxPrazo.Items.Add(tbItemAt.Rows(i).Item(1).ToString)    'Itens para colocar no combo box de vencimentos
                                CBoxItemAt.Items.Add(tbItemAt.Rows(i).Item(2).ToString)    'Itens para colocar no combo box de Item/Ativos
                            End If
                        Next i
                    End If
                    TBoxVrMe.Text = ""
                Else        'É OPÇÃO - PARA TER ITENS E VENCIMENTOS
                    'Itens para colocar no combo box de Item/Ativos
                    CBoxItemAt.Items.Clear()
                    ' Options: the due-date list gets the 24 entries of sDExe. Items come from
                    ' rows whose market starts with "OPCAO"; InStr returns 1 only for a match at
                    ' the first character.
                    For i = 0 To 23
                        CBoxPrazo.Items.Add(sDExe(i))
                    Next
                    If iCntIA > 0 Then
                        For i = 0 To iCntIA - 1
                            If InStr(tbItemAt.Rows(i).Item(0).ToString, "OPCAO", CompareMethod.Binary) = 1 Then
                                CBoxItemAt.Items.Add(tbItemAt.Rows(i).Item(2).ToString)
                            End If
                        Next i
                    End If
                End If
            Else
                LbAviso2.Visible = True
                LbAviso2.Text = "Selecione o  Tipo de Mercado"
            End If
        End If
    End Sub

    Private Sub CBoxPrazo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CBoxPrazo.KeyPress
        ' For TERMO and FUTURO the box acts as a dd/MM/yyyy mask. Only digits, backspace and Enter
        ' pass, and Enter is replaced by Tab.
        If CBoxTipoM.Text = "TERMO" Or CBoxTipoM.Text = "FUTURO" Then
            If Not Char.IsNumber(e.KeyChar) And (e.KeyChar <> ChrW(8)) And (e.KeyChar <> Chr(13)) Then
                e.Handled = True 'barrinha, que equivale ao backspace 
            End If
            'Repetir o TAB para sair da data
            If e.KeyChar = Convert.ToChar(Keys.Enter) Then
                e.Handled = True
                SendKeys.Send("{TAB}")
            End If
            Dim lenBoxPrazo As Integer
            ' Length of the text before the current key is applied.
            lenBoxPrazo = Len(CBoxPrazo.Text)
            If IsNumeric(e.KeyChar) Then
                ' When a digit arrives at length 2 or 5, a "/" is appended first and the caret
                ' moved past it. Eight digits therefore build the ten-character dd/MM/yyyy form.
                Select Case lenBoxPrazo
                    Case 0
                        CBoxPrazo.Text = ""
                    Case 2, 5
                        CBoxPrazo.Text = CBoxPrazo.Text + "/"
                        If lenBoxPrazo = 2 Then CBoxPrazo.SelectionStart = 4
                        If lenBoxPrazo = 5 Then CBoxPrazo.SelectionStart = 7
                End Select
            End If
            ' At 10 characters every key except backspace is swallowed.
            If lenBoxPrazo = 10 AndAlso e.KeyChar <> ChrW(8) Then
                e.Handled = True
                CBoxPrazo.SelectionStart = lenBoxPrazo
            End If
            ' Backspace on text ending in "/" removes the slash here, and the default handling
            ' then removes the digit before it. One key clears both.
            If lenBoxPrazo <> 0 Then
                If e.KeyChar = ChrW(8) And lenBoxPrazo = CBoxPrazo.Text.LastIndexOf("/") + 1 Then
                    CBoxPrazo.Text = CBoxPrazo.Text.Substring(0, lenBoxPrazo - 1)
                    CBoxPrazo.SelectionStart = lenBoxPrazo
                End If
            End If

        ElseIf CBoxTipoM.Text = "VISTA" Then
            ' VISTA takes no due date, so typing is refused with a warning.
            e.Handled = True
            LbAviso1.Visible = True
            LbAviso1.Text = "Sendo À VISTA não preencha este campo"

        ElseIf InStr(CBoxTipoM.Text, "OPCAO", CompareMethod.Binary) = 1 Then
            e.Handled = True    'permite que aparecam apenas as datas existentes 
            LbAviso1.Visible = True
            LbAviso1.Text = "Selecione a Data de Vencimento da Opção"

        Else    'é duplicado, mas ainda está aqui de anterior
            ' Market text that matches nothing: typing is refused and focus returns to the market
            ' box.
            e.Handled = True
            CBoxTipoM.Focus()
            LbAviso2.Visible = True
            LbAviso2.Text = "Selecione o  Tipo de Mercado"
        End If
    End Sub
    Private Sub CBoxPrazo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CBoxPrazo.KeyUp
        ' More than 9 characters means a full date, so focus moves to the item box.
        If Len(CBoxPrazo.Text) > 9 Then
            CBoxItemAt.Focus()
        End If
    End Sub
    Private Sub CBoxPrazo_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CBoxPrazo.MouseClick
        ' Clicking clears the date warning and opens the list.
        LbAviso1.Text = ""
        LbAviso1.Visible = False
        CBoxPrazo.DroppedDown = True
    End Sub
    Private Sub CBoxPrazo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBoxPrazo.GotFocus
        If CBoxTipoM.Text = "OPCAO DE COMPRA" Or CBoxTipoM.Text = "OPCAO DE VENDA" Then
        End If
    End Sub
    Private Sub CBoxPrazo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBoxPrazo.SelectedIndexChanged
        CBoxItemAt.Focus()
    End Sub

    Private Sub CBoxItemAt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CBoxItemAt.KeyPress
        ' Accepts letters, digits, spaces and backspace, uppercasing letters.
        If Not Char.IsLetterOrDigit(e.KeyChar) And (e.KeyChar <> vbBack) And e.KeyChar <> " " Then
            e.Handled = True
        ElseIf Char.IsLower(e.KeyChar) Then
            CBoxItemAt.SelectedText = Char.ToUpper(e.KeyChar)
            e.Handled = True
        End If
    End Sub
    Private Sub CBoxItemAt_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CBoxItemAt.MouseClick
        LbAviso2.Visible = False
        LbAviso3.Visible = False
        ' Opens the item list only when a known market is chosen; otherwise focus goes back to the
        ' market box.
        If CBoxTipoM.Text = "VISTA" Or _
            CBoxTipoM.Text = "OPCAO DE COMPRA" Or _
            CBoxTipoM.Text = "OPCAO DE VENDA" Or _
            CBoxTipoM.Text = "TERMO" Or _
            CBoxTipoM.Text = "FUTURO" Then
            CBoxItemAt.DroppedDown = True
        Else
            LbAviso2.Visible = True
            LbAviso2.Text = "Selecione o  Tipo de Mercado"
            CBoxTipoM.Focus()
        End If
    End Sub
    Private Sub CBoxItemAt_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBoxItemAt.SelectedIndexChanged
        TBoxQuant.Focus()
    End Sub
    Private Sub CBoxItemAt_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBoxItemAt.Leave
        CBoxItemAt.DroppedDown = False
        ' Text not found in the current list, or any text when the list is empty, gets a warning
        ' that a new item will be created on Add.
        If CBoxItemAt.Text <> "" Then          'Possivel existencia de um Item NOVO
            If CBoxTipoM.Text = "VISTA" Or _
               CBoxTipoM.Text = "OPCAO DE COMPRA" Or _
               CBoxTipoM.Text = "OPCAO DE VENDA" Or _
               CBoxTipoM.Text = "TERMO" Or _
               CBoxTipoM.Text = "FUTURO" Then
                Dim i As Integer = CBoxItemAt.Items.Count
                Dim sListiSelic As String
                If i = 0 Then
                    LbAviso3.Visible = True
                    LbAviso3.Text = "Item NOVO - Será incluido quando clicar ""Adicionar"""
                Else
                    sListiSelic = "nao"
                    For i2 As Integer = 0 To i - 1
                        If CBoxItemAt.Text = CBoxItemAt.Items(i2).ToString Then    'Item Existente
                            sListiSelic = "sim" : Exit For
                        End If
                    Next
                    If sListiSelic = "nao" Then
                        LbAviso3.Visible = True
                        LbAviso3.Text = "Item NOVO - Será incluido quando clicar ""Adicionar"""
                    End If
                End If
            End If
            ' Repeats the "O " rule from btnAdicionarItem_Click so the warning shows before Add is
            ' pressed. An empty market is excluded so nothing shows before a market is chosen.
            If CBoxTipoM.Text <> "" And CBoxTipoM.Text <> "FUTURO" Then
                If Strings.Left(CBoxItemAt.Text, 2) = "O " Then
                    LbAviso3.Visible = True
                    LbAviso3.Text = """O  "" é exclusivo para Opções do Mercado Futuro"
                    LbAviso2.Visible = True
                    LbAviso2.Text = "Selecione o Tipo de Mercado correto"
                End If
            End If
        End If
    End Sub

    Private Sub TBoxQuant_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TBoxQuant.KeyPress
        ' Only digits and backspace, so the CDbl in the LostFocus handler receives a plain digit
        ' string.
        If Not Char.IsNumber(e.KeyChar) And (e.KeyChar <> vbBack) Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' A zero quantity is cleared, which also keeps the average from dividing by zero. Otherwise,
    ''' except for FUTURO, the average is value / quantity to two decimals; with a comma-decimal
    ''' culture, "1.500,00" over 100 gives "15,00". The quantity is then shown with group
    ''' separators.
    ''' </summary>
    Private Sub TBoxQuant_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBoxQuant.LostFocus
        TBoxVrMe.Text = ""
        If TBoxQuant.Text <> "" Then
            Dim dQNeg As Double = CDbl(TBoxQuant.Text)
            If dQNeg = 0 Then
                TBoxQuant.Text = ""
                Exit Sub
            End If
            If TBoxVrPo.Text <> "" Then
                If CBoxTipoM.Text <> "FUTURO" Then
                    TBoxVrMe.Text = CDec(CDbl(TBoxVrPo.Text) / dQNeg).ToString("N2")
                End If
            End If
            TBoxQuant.Text = Format(dQNeg, "###,###,##0")
        End If
    End Sub

    Private Sub TBoxVrPo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TBoxVrPo.KeyPress
        ' Digits, backspace and a single comma. A second comma is refused.
        If Not Char.IsNumber(e.KeyChar) And e.KeyChar <> vbBack And e.KeyChar <> "," Then
            e.Handled = True
        ElseIf e.KeyChar = ","c Then
            Dim sValueToTest As String = TBoxVrPo.Text
            If InStr(sValueToTest, ",", CompareMethod.Binary) > 0 Then
                e.Handled = True
            End If
        End If
    End Sub
    Private Sub TBoxVrPo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TBoxVrPo.KeyUp
        ' A leading "." causes every dot to be removed. Once two characters follow the comma, the
        ' value is reformatted with N2 and focus jumps to Add. Example: "12,5" waits (comma at 3,
        ' length 4); "12,50" completes (3 + 1 < 5).
        If TBoxVrPo.Text <> "" Then
            Dim sNovoVPos As String = TBoxVrPo.Text
            If InStr(sNovoVPos, ".", CompareMethod.Binary) = 1 Then
                sNovoVPos = sNovoVPos.Replace(".", "")
            End If

            'Reconhece se tem "," - num, e se é o ultimo caracter 
            If InStr(sNovoVPos, ",", CompareMethod.Binary) > 0 Then
                If InStr(sNovoVPos, ",", CompareMethod.Binary) + 1 < Len(sNovoVPos) Then
                    TBoxVrPo.Text = CDec(sNovoVPos).ToString("N2")
                    btnAdicionarItem.Focus()
                End If
            End If
        End If
    End Sub
    Private Sub TBoxVrPo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBoxVrPo.LostFocus
        ' A lone comma becomes "0,00"; anything else is reformatted to two decimals. The average
        ' is recomputed with the same rule as TBoxQuant_LostFocus.
        TBoxVrMe.Text = ""
        If TBoxVrPo.Text <> "" Then
            If TBoxVrPo.Text = "," Then
                TBoxVrPo.Text = "0,00"
            Else
                TBoxVrPo.Text = CDec(TBoxVrPo.Text).ToString("N2")
            End If
            If TBoxQuant.Text <> "" Then
                If CBoxTipoM.Text <> "FUTURO" Then
                    TBoxVrMe.Text = CDec(CDbl(TBoxVrPo.Text) / CDbl(TBoxQuant.Text)).ToString("N2")
                End If
            End If
        End If
    End Sub

    Private Sub btnFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFechar.Click
        Me.Close()
    End Sub

    Private Sub btnItemAtivo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnItemAtivo.Click
        ' Opens F3ItemAtivos and closes this form.
        F3ItemAtivos.Show()
        Me.Close()
    End Sub

    Private Sub btnItemAtivo_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnItemAtivo.MouseHover
        ' Hovering over the button shows lbDica, and leaving hides it.
        lbDica.Visible = True
    End Sub

    Private Sub btnItemAtivo_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnItemAtivo.MouseLeave
        lbDica.Visible = False
    End Sub

    Private Sub btnImportarPI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImportarPI.Click
        ' The previous year's file name is built into ArqSelAn as Investidor, "_", AnoExerc minus
        ' one and ".xml", for use in the messages.
        AnoExeAn = CInt(AnoExerc) - 1
        ArqSelAn = Investidor & "_" & AnoExeAn & ".xml"

        Dim sRpstaImport As String = IMPORTAR_POSICAO_INICIAL()

        ' Codes "1" to "3" are failures and leave the screen untouched. Any other code, including
        ' an unrecognized one, refreshes grid, totals and item order and writes the XML before its
        ' message. An unrecognized code is appended to the error text.
        If sRpstaImport = "1" Then
            MsgBox("Não achou o arquivo com o EXERCÍCIO ANTERIOR, """ & ArqSelAn & """.   ", , "Não importou dados")
        ElseIf sRpstaImport = "2" Then
            MsgBox("Achou o arquivo com o EXERCÍCIO ANTERIOR, """ & ArqSelAn & """," & vbNewLine & vbNewLine & _
                   "mas não foi possível obter os dados daquele exercício, porque não foi feita a apuração de resultados em """ & ArqSelAn & """.", , "Não importou dados")
        ElseIf sRpstaImport = "3" Then
            MsgBox("Na Posição Final do Exercício anterior há pelo menos um Termo ou Opção que está sem vencimento, ou com vencimento anterior a 01/01/" & AnoExerc & ", e os itens que estão com tais situações NÃO podem ser importados. " & vbNewLine & vbNewLine & _
                   "ANTES de importar é preciso fazer reparos no Exercício anterior, a fim de ZERAR os itens que estiverem com vencimento errado. ", , "Não importou dados")
        Else
            Call PREENCHER_DataGrid()
            Call PREENCHER_TOTAIS()
            Call ORDENAR_TABELA_ITENS_ATIVOS()
            Call WRITE_XML_NO_ARQUIVO()
            If sRpstaImport = "4" Then
                MsgBox("Achou o arquivo com o EXERCÍCIO ANTERIOR, """ & ArqSelAn & """," & vbNewLine & vbNewLine & _
                       "porém na Posição Final do ano anterior não há itens (nenhum Item/Ativo). ", , "Importou a Posição Inicial")
            ElseIf sRpstaImport = "5" Then
                MsgBox("Os Itens/Ativos da Posição Inicial foram importados com sucesso. ", , "Importou a Posição Inicial")
            Else
                MsgBox("Ocorreu algum erro imprevisível" & sRpstaImport, , "Não importou dados")
            End If
            'Recalcular
            Call LIMPAR_TABELAS_DE_RESULTADOS()        'LIMPAR AS TABELAS DE RESULTADOS TBCLON, TBRESUL, TBPREJU, tbOperAux 
            sCrAtualizado = "nao"    'apurou result time
        End If
    End Sub
    'FIM CLASSE
End Class
