''' <summary>
''' Shows, for one Item/Ativo picked in a combo box, its realized results, its initial and final
''' positions and its operations, and can print the same report. On load the combo box gets the
''' distinct item names. Each selection runs MOSTRAR_REALIZACOES, then PREENCHER_DataGrid, then the
''' initial- and final-position fills. Each fill copies the matching rows from the shared tables
''' into a clone bound to a grid. MOSTRAR_REALIZACOES must run before the final-position fill
''' because it sets sMostra, which decides whether final values are blanked. The counters and grids
''' filled here are read again by printing, by DGV4_Click and by the delete button, and printing
''' keeps its progress in iLinhasImpressas across PrintPage calls.
''' </summary>
Public Class F3AnalisarItem
    ''' <summary>
    ''' Holds "sim" or "nao". MOSTRAR_REALIZACOES sets it, and PREENCHER_POSICAO_FINAL reads it to
    ''' blank the final position value and the average price when results are not available.
    ''' </summary>
    Dim sMostra As String = "sim"
    ''' <summary>
    ''' Each clone holds only the selected item's rows and is rebuilt on every selection: tbPIClon
    ''' feeds DGV1, tbPFClon feeds DGV2 and tbOpClon feeds DGV4. DGV4_Click also reads tbOpClon
    ''' directly.
    ''' </summary>
    Dim tbPIClon As DataTable = New DataTable("tbPIClon")
    Dim tbPFClon As DataTable = New DataTable("tbPFClon")
    Dim tbOpClon As DataTable = New DataTable("tbOpClon")
    Dim iCnt1 As Integer = 0                            '//quantidade na posição inicial
    Dim iCnt2 As Integer = 0                            '//quantidade na posição final
    ''' <summary>
    ''' Drives the operations label, the page estimate, the print loop and DGV4_Click. It is also
    ''' the index bound when rows of DGV4 and tbOpClon are read.
    ''' </summary>
    Dim iCnt3 As Integer = 0                            '//quantidade de operações com o item
    ' impressão
    Dim printFont As Font                               '//fonte
    ''' <summary>
    ''' A field, not a local, because PrintPage runs once per page and must resume where the last
    ''' page stopped. btnImprimir_Click resets it to 0, and 0 also means the page header has not
    ''' been drawn yet.
    ''' </summary>
    Dim iLinhasImpressas As Integer                     '//quantas linhas já foram impressas
    ''' <summary>
    ''' Position of the selected name in the combo list. After a deletion it is used to select
    ''' whichever name now sits at the same position.
    ''' </summary>
    Dim iKursor As Integer

    Private Sub F3AnalisarItem_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Location = New System.Drawing.Point(10, 58)
        TBCustos.Text = ""
        TBRateios.Text = ""
        ' The cost and apportionment boxes appear only when sDev is "nao". The same flag decides
        ' which DGV4 columns show and whether printing is allowed.
        If sDev <> "nao" Then
            LbCustos.Visible = False
            TBCustos.Visible = False
            LbRateios.Visible = False
            TBRateios.Visible = False
        End If
        LbArqSelect4.Text = sArqSXml
        ' These counters are cached for the later steps: iCntOp bounds the operations filter, and
        ' an iCntPreF of zero makes MOSTRAR_REALIZACOES show "não apurado".
        iCntOp = tbOper2.Rows.Count                          '//carrega Operações
        iCntPreF = tbLPrejF.Rows.Count              '//carrega prejuízos
        Dim tbAClon2 As DataTable = New DataTable("tbAClon2")    '//cria Item/Ativos
        tbAClon2.Clear()
        CBoxItem.Items.Clear()                                   '//limpa controle combo-box
        iCntIA = tbItemAt.Rows.Count                            '//já existem Itens/Ativos ?
        If iCntIA > 0 Then
            ' Clone copies only the schema. The rows are then copied one by one, so sorting the
            ' copy leaves tbItemAt in its own order.
            tbAClon2 = tbItemAt.Clone
            tbAClon2.Clear()
            For iS1 = 0 To iCntIA - 1
                tbAClon2.Rows.Add(tbItemAt.Rows(iS1).ItemArray)
            Next
            DGV.DataSource = tbAClon2                        '//carregar a tabela no DataGridView
            ' The grid shows the sorted DefaultView, so the loop below reads names in sorted
            ' order. Equal names end up next to each other, which lets a comparison with the
            ' previous name drop duplicates: rows A, B, A display as A, A, B and give the list A,
            ' B.
            tbAClon2.DefaultView.Sort = "Item.Ativo ASC"    '//ordena ascendentemente por Item/Ativo
            Dim I2x As String = ""
            Dim i2z As Integer = DGV.Rows.Count
            For iKu = 0 To i2z - 1
                ' The grid's blank append row has no cell values and is skipped.
                If DGV.Rows.Item(iKu).IsNewRow Then
                Else
                    ' Grid column 2 holds the item name, and a name is added only when it differs
                    ' from the one just before it.
                    If I2x <> DGV.Rows.Item(iKu).Cells(2).Value.ToString Then
                        I2x = DGV.Rows.Item(iKu).Cells(2).Value.ToString
                        CBoxItem.Items.Add(I2x)    '//carrega o controle combo-box
                    End If
                End If
            Next iKu
            If CBoxItem.Items.Count > 0 Then
                ' Setting the index raises SelectedIndexChanged, which fills every panel for the
                ' first name.
                CBoxItem.SelectedIndex = 0
            End If
            ' Emptying the copy also empties DGV once the names have been gathered.
            tbAClon2.Clear()
        End If
    End Sub
    ' Fazer combo-box abrir, ainda que com um só item 
    Private Sub CBoxItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBoxItem.Click
        CBoxItem.DroppedDown = True
    End Sub
    ' Torna combo-box não digitável
    Private Sub CBoxItem_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CBoxItem.KeyPress
        e.Handled = True
    End Sub
    ''' <summary>
    ''' Refreshes the whole screen for the chosen name, and clears the cost and apportionment boxes
    ''' that DGV4_Click filled for the previous item.
    ''' </summary>
    Private Sub CBoxItem_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBoxItem.SelectedIndexChanged
        If CBoxItem.Text <> "" Then

            ' Kept for btnApagar_Click, which reselects by position after a deletion.
            iKursor = CBoxItem.Items.IndexOf(CBoxItem.Text)

            TBoxItem1.Text = CBoxItem.Text
            TBoxItem2.Text = CBoxItem.Text
            TBCustos.Text = ""
            TBRateios.Text = ""

            Dim iS1 As Integer = CBoxItem.Items.Count
            If iS1 > 0 Then
                Dim S2 As String = CBoxItem.Text
                Dim S4 As String = "nao"
                ' Confirms the text is one of the listed names. Typing is blocked by the KeyPress
                ' handler, so a selection normally matches.
                For iS3 = 0 To iS1 - 1
                    If S2 = CBoxItem.Items.Item(iS3).ToString Then
                        S4 = "sim"
                        Exit For
                    End If
                Next
                If S4 = "sim" Then
                    ' The order matters: sMostra must be set here before PREENCHER_POSICAO_FINAL
                    ' reads it.
                    MOSTRAR_REALIZACOES()
                    PREENCHER_DataGrid()
                    PREENCHER_POSICAO_INICIAL()
                    PREENCHER_POSICAO_FINAL()
                Else
                    MsgBox("selecione um Item/Ativo da lista. ")
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Adds up the selected item's realized results into two totals, Comum and Day-Trade. There are
    ''' three outcomes: "não apurado" when there are no loss records, "não convalidado" when
    ''' operations exist but tbRegist row 2, column 1 differs from a fixed text, or the formatted
    ''' totals. The first two set sMostra to "nao" and show btnDica2.
    ''' </summary>
    Private Sub MOSTRAR_REALIZACOES()
        Dim dTCom As Double = 0
        Dim dTDayT As Double = 0
        If iCntPreF = 0 Then                                                         '//se não houver o arquivo PreF, então não foram acionados "Prejuízo" nem "Exercício".
            lbVrComu.Text = "não apurado"
            lbVrDayT.Text = "não apurado"
            lbVrComu.ForeColor = Color.Red
            lbVrDayT.ForeColor = Color.Red
            btnDica2.Visible = True
            sMostra = "nao"
        ElseIf iCntOp > 0 And tbRegist.Rows(2)(1).ToString <> "4MGb+Gj3MolauWZb5axt8w==" Then
            lbVrComu.Text = "não convalidado"
            lbVrDayT.Text = "não convalidado"
            lbVrComu.ForeColor = Color.Red
            lbVrDayT.ForeColor = Color.Red
            btnDica2.Visible = True
            sMostra = "nao"
        Else
            btnDica2.Visible = False
            sMostra = "sim"
            iCntReal = tbRealiz.Rows.Count                      '//carrega Realizações
            If iCntReal > 0 Then
                For iR1 = 0 To iCntReal - 1
                    ' Realizations column 2 holds the item name. Columns 3 to 6 hold the Comum
                    ' amounts, and columns 8 to 10 hold the Day-Trade amounts.
                    If tbRealiz.Rows(iR1)(2).ToString = CBoxItem.Text Then  '//se é o item selecionado...
                        For iR2 = 3 To 6                                    '//comum (de 3 a 6 colunas)
                            ' Blank cells are skipped so CDbl never receives an empty text. Any
                            ' other cell must convert to a number.
                            If tbRealiz.Rows(iR1)(iR2).ToString <> "" Then
                                dTCom = dTCom + CDbl(tbRealiz.Rows(iR1)(iR2))       '//soma comum
                            End If
                        Next
                        For iR3 = 8 To 10                                   '//day-trade(de 8 a 10 colunas)
                            If tbRealiz.Rows(iR1)(iR3).ToString <> "" Then
                                dTDayT = dTDayT + CDbl(tbRealiz.Rows(iR1)(iR3))     '//soma day-trade
                            End If
                        Next
                    End If
                Next
            End If
            ' Grouping and decimal separators follow the current culture. For example, -1500 shows
            ' as -1,500.00 under en-US, and the negative sign then turns the label red below.
            lbVrComu.Text = Format(dTCom, "###,###,##0.00")       '//valor da apuração em Comum
            lbVrDayT.Text = Format(dTDayT, "###,###,##0.00")      '//valor da apuração em Day-Trade

            If dTCom < 0 Then
                lbVrComu.ForeColor = Color.Red
            Else
                lbVrComu.ForeColor = Color.Black
            End If
            If dTDayT < 0 Then
                lbVrDayT.ForeColor = Color.Red
            Else
                lbVrDayT.ForeColor = Color.Black
            End If
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds tbPIClon with the tbPosIni rows whose column 3 equals the selected name, binds it
    ''' to DGV1 and shows lbNaoPI when there are none.
    ''' </summary>
    Private Sub PREENCHER_POSICAO_INICIAL()
        ' A fresh clone on every call drops the previous item's rows. Binding it before filling
        ' means DGV1 shows an empty grid even when nothing matches.
        tbPIClon = tbPosIni.Clone
        tbPIClon.Clear()
        DGV1.DataSource = tbPIClon
        iCntPI = tbPosIni.Rows.Count                            '//já existem posições Iniciais?
        If iCntPI > 0 Then
            For iB1 = 0 To iCntPI - 1                           '//coloca a linha no clone somente se ela for do CBoxItem
                If tbPosIni.Rows(iB1)(3).ToString = CBoxItem.Text Then
                    tbPIClon.Rows.Add(tbPosIni.Rows(iB1).ItemArray)
                End If
            Next
        End If
        ' Kept in iCnt1, and lbNaoPI's visibility is later one of the conditions btnApagar_Click
        ' checks.
        iCnt1 = tbPIClon.Rows.Count     '//quantidade de itens selecionados no clone
        If iCnt1 = 0 Then               '//mensagem na falta de itens
            lbNaoPI.Visible = True
        Else                            '//se houver itens, carregar o clone no dgv1
            lbNaoPI.Visible = False
            DGV1.DataSource = tbPIClon
            DGV1.RowHeadersWidth = 4                                                 '//margem da esquerda do dgv1
            DGV1.Columns(0).Width = 28                                               '// ### da nota de corretagem
            DGV1.Columns(1).Width = 94                                               '// C/V
            DGV1.Columns(2).Width = 73                                               '// Mercado
            DGV1.Columns(3).Width = 164                                              '// Item/Ativo
            DGV1.Columns(4).Width = 70                                               '// Quantidade
            DGV1.Columns(5).Width = 102                                              '// Valor da posição
            DGV1.Columns(6).Width = 61                                               '// Preço Médio
            DGV1.Columns(7).Visible = False                                          '// num Pregão escondido
            DGV1.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight  '//alinhar colunas à direita
            DGV1.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight   '//alinhar colunas à direita
            DGV1.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight   '//alinhar colunas à direita
            ' In this branch the clone has at least one row, so DGV1 row 0 exists when it is
            ' deselected.
            If tbPosIni.Rows.Count > 0 Then
                DGV1.Rows(0).Selected = False                                   '//retirar o cursor do DGV1
            End If
        End If
    End Sub
    ''' <summary>
    ''' Builds tbPFClon from the tbPosFin rows for the selected name. For each matching row it
    ''' writes display values into the shared row, snapshots the row into the clone, then restores
    ''' the original value and average price, so tbPosFin ends with columns 5 and 6 as they were.
    ''' </summary>
    Private Sub PREENCHER_POSICAO_FINAL()
        tbPFClon = tbPosFin.Clone
        tbPFClon.Clear()
        DGV2.DataSource = tbPFClon
        iCntPosF = tbPosFin.Rows.Count                          '//já existem posições Finais
        ' dVlp2 and dMed2 hold the original texts of columns 5 and 6 for the current row, so they
        ' can be put back after the copy.
        If iCntPosF > 0 Then
            Dim dMed2 As String = ""
            Dim dVlp2 As String = ""
            For iB1 = 0 To iCntPosF - 1                         '//coloca a linha no clone somente se ela for do CBoxItem
                If tbPosFin.Rows(iB1)(3).ToString = CBoxItem.Text Then
                    dVlp2 = tbPosFin.Rows(iB1)(5).ToString                              '// guarda a Posição Financeira original para preservá-la
                    dMed2 = tbPosFin.Rows(iB1)(6).ToString                              '// guarda o custo médio para preservá-lo
                    ' The exact text "FUTURO" in column 1, or a zero quantity, skips the average price.
                    If tbPosFin.Rows(iB1)(1).ToString = "FUTURO" OrElse CDbl(tbPosFin.Rows(iB1)(4)) = 0 Then                      '// é futuro?
                        tbPosFin.Rows(iB1)(6) = ""                                  '// no futuro não tem custo médio de valor 
                    Else
                        ' Average price is the position value over the quantity with the sign
                        ' flipped: value -1500 and quantity 100 give 15.00, with separators per
                        ' the current culture. A zero quantity does not reach this branch, since
                        ' the quotient would be infinite or NaN.
                        tbPosFin.Rows(iB1)(6) = CDec(CDbl(tbPosFin.Rows(iB1)(5)) / CDbl(tbPosFin.Rows(iB1)(4)) * -1).ToString("N2")   '// o custo médio é a posição financeira dividido por quantidade
                    End If
                    ' When results were not available, the copy shows blanks in value and average
                    ' price. The restore below undoes this in tbPosFin.
                    If sMostra = "nao" Then
                        tbPosFin.Rows(iB1)(5) = "" '// esconder a posição final
                        tbPosFin.Rows(iB1)(6) = ""
                    End If
                    ' ItemArray is read at this moment, so the clone keeps the altered values even
                    ' though the next two lines restore the source row.
                    tbPFClon.Rows.Add(tbPosFin.Rows(iB1).ItemArray)                     '// adiciona ao clone com os dados alterados
                    tbPosFin.Rows(iB1)(5) = dVlp2                                       '// devolve a Posição Financeira original
                    tbPosFin.Rows(iB1)(6) = dMed2
                End If
            Next
        End If
        ' lbNaoPF's visibility, set from this count, is one of the checks btnApagar_Click uses
        ' before allowing a deletion.
        iCnt2 = tbPFClon.Rows.Count     '//quantidade de itens selecionados no clone
        If iCnt2 = 0 Then
            lbNaoPF.Visible = True                                              '//mensagem na falta de itens no clone
        Else                                                                    '//se houver itens, carregar o clone no dgv2
            lbNaoPF.Visible = False
            DGV2.DataSource = tbPFClon
            DGV2.RowHeadersWidth = 4                                                 '//esta linha dá a margem da esquerda na dgv2
            DGV2.Columns(0).Width = 28                                               '// ### da nota de corretagem
            DGV2.Columns(1).Width = 94                                               '// C/V
            DGV2.Columns(2).Width = 73                                               '// Mercado
            DGV2.Columns(3).Width = 164                                              '// Item/Ativo
            DGV2.Columns(4).Width = 70                                               '// Quantidade
            DGV2.Columns(5).Width = 102                                              '// Valor da posição
            DGV2.Columns(6).Width = 61                                               '// Preço Médio
            DGV2.Columns(7).Visible = False                                          '// num Pregão escondido
            DGV2.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight  '//alinhar coluna à direita
            DGV2.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight   '//alinhar coluna à direita
            DGV2.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight   '//alinhar coluna à direita
            If tbPosFin.Rows.Count > 0 Then
                DGV2.Rows(0).Selected = False                                   '// retirar o cursor do DGV2
            End If
        End If
    End Sub
    ''' <summary>
    ''' Filters tbOper2 by column 4 (the item name) into tbOpClon, sets the operation-count label,
    ''' binds DGV4 and lays out its columns. The layout depends on sDev, and the table needs at
    ''' least 13 columns because columns 11 and 12 are hidden by index.
    ''' </summary>
    Public Sub PREENCHER_DataGrid()

        tbOpClon = tbOper2.Clone
        tbOpClon.Clear()
        If iCntOp > 0 Then                                              '// coloca a linha no clone somente se ela for do CBoxItem
            For iB1 = 0 To iCntOp - 1
                If tbOper2.Rows(iB1)(4).ToString = CBoxItem.Text Then
                    tbOpClon.Rows.Add(tbOper2.Rows(iB1).ItemArray)
                End If
            Next
        End If
        ' Example: 1234 matching operations give "Há  1,234  operações" under en-US separators.
        iCnt3 = tbOpClon.Rows.Count
        If iCnt3 = 0 Then
            LbQtOper.Text = "Não há operações"
        ElseIf iCnt3 = 1 Then
            LbQtOper.Text = "Há 1 operação"
        Else
            LbQtOper.Text = "Há  " & Format(CDbl(iCnt3), "###,###,##0") & "  operações"
        End If

        ' Bound even when empty, so the column setup below still has columns to address.
        DGV4.DataSource = tbOpClon
        DGV4.RowHeadersWidth = 24                                                '//esta linha dá a margem da esquerda na DGV4
        DGV4.Columns(0).Width = 80                                               '// #### da nota
        DGV4.Columns(1).Width = 32                                               '// C/V
        DGV4.Columns(2).Width = 94                                               '// mercado
        DGV4.Columns(3).Width = 73                                               '// prazo
        DGV4.Columns(4).Width = 110                                              '// Item/ativo
        DGV4.Columns(5).Width = 54                                               '// Quantidade
        DGV4.Columns(6).Width = 70                                               '// Total operação
        ' With sDev "nao" the cost, D/C and apportionment columns are shown. Otherwise they are
        ' hidden, and column 10 is labelled as the trading date through LbOpVOp.
        If sDev = "nao" Then                                                     '// projeto SXML não...
            DGV4.Columns(7).Width = 84                                           '// Custo da operação
            DGV4.Columns(8).Width = 32                                           '// D/C
            DGV4.Columns(9).Width = 87                                           '// numpreg e Rateio escondido
            DGV4.Columns(10).Width = 72                                          '// Custo da Operação + Rateio
            btnDica1.Visible = True
        Else                         '// projeto SXML sim
            DGV4.Columns(7).Visible = False                                      '// Custo da operação
            DGV4.Columns(8).Visible = False                                      '// D/C
            DGV4.Columns(9).Visible = False                                      '// numpreg e Rateio escondido
            LbOpVOp.Text = "Data do Pregão"                                      '// altera o cabeçalho na posição 6
            DGV4.Columns(10).Width = 84                                          '// data do pregão
            LbOpDC.Text = ""
            LbOpCus.Text = ""
            LbOpData.Text = ""
            btnDica1.Visible = False
        End If
        ' Columns 11 and 12 are never displayed, whatever sDev is.
        DGV4.Columns(11).Visible = False
        DGV4.Columns(12).Visible = False
        DGV4.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter   '//centralizar coluna
        DGV4.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter   '//centralizar coluna
        DGV4.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight    '//alinhar coluna à direita
        DGV4.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight    '//alinhar colunas à direita
        DGV4.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter   '//centralizar coluna
        DGV4.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight    '//alinhar colunas à direita
        DGV4.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight   '//alinhar colunas à direita
        ' Row 0 exists only when at least one operation matched.
        If iCnt3 <> 0 Then
            DGV4.Rows(0).Selected = False                                        '// retirar o cursor do DGV4
        End If
    End Sub
    ''' <summary>
    ''' Opens the operations form and closes this one. Because this form is closed, its clones are
    ''' rebuilt on the next load.
    ''' </summary>
    Private Sub btnOpera_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpera.Click
        F3Operacoes.Show()
        Me.Close()
    End Sub
    Private Sub btnItemAtivo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnItemAtivo.Click
        F3ItemAtivos.Show()
        Me.Close()
    End Sub
    Private Sub btnFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFechar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The form is closed before APURACAO_DA_CARTEIRA runs.
    ''' </summary>
    Private Sub btnApura_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnApura.Click
        Me.Close()
        APURACAO_DA_CARTEIRA()
    End Sub

    ''' <summary>
    ''' Explains how to reach the states that make MOSTRAR_REALIZACOES show totals instead of "não
    ''' apurado" or "não convalidado".
    ''' </summary>
    Private Sub btnDica2_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDica2.MouseHover
        lbDicas.Visible = True
        lbDicas.Text = "Para APURAR RESULTADOS acesse ""Carteira"" e clique no botão ""Fazer a Apuração de Resultados""." + vbCrLf + vbCrLf + _
                        "Para CONVALIDAR REGISTROS acesse ""Exercício"" e ""Usar créditos para convalidar registros de operações""."
    End Sub

    Private Sub btnDica2_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDica2.MouseLeave
        lbDicas.Visible = False
    End Sub

    ''' <summary>
    ''' Hint shown only when btnDica1 is visible, which PREENCHER_DataGrid allows only when sDev is
    ''' "nao".
    ''' </summary>
    Private Sub btnDica1_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDica1.MouseHover
        lbDicas.Visible = True
        lbDicas.Text = """Custo da Operação"" é usado quando cada ordem tem um custo fixo, e não depende do valor da operação." + vbCrLf + vbCrLf + _
                       """Rateio"" é usado quando os custos da nota de corretagem são divididos proporcionalmente aos valores das operações da nota."

    End Sub

    Private Sub btnDica1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDica1.MouseLeave
        lbDicas.Visible = False
    End Sub

    ''' <summary>
    ''' Printing is allowed only when sDev is "nao". Otherwise the message routine runs and nothing
    ''' prints.
    ''' </summary>
    Private Sub btnImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImprimir.Click
        If sDev <> "nao" Then
            MENSAGEM_NAO_EXECUTOU_NAO_CONVALIDOU()
        Else
            iLinhasImpressas = 0
            ' The estimate assumes 48 operation lines on the first page and 72 on each later page.
            ' For example, 200 lines give Int(152 / 72) = 2, plus 2 for the first page and the
            ' partial last page, so 4 pages.
            If iCnt3 <= 48 Then
                MsgBox("Quantidade de páginas aproximada:  " & "1" & "  " & vbCrLf & vbCrLf & "Quantidade de linhas:  " & iCnt3, MsgBoxStyle.Information, "Imprimindo Análise por Item/Ativo")
            ElseIf iCnt3 > 48 Then
                Dim iPaginas As Integer
                Dim iDiferenca As Integer = iCnt3 - 48
                iPaginas = Int(iDiferenca / 72)
                MsgBox("Quantidade de páginas aproximada:  " & iPaginas + 2 & "  " & vbCrLf & vbCrLf & "Quantidade de linhas:  " & iCnt3, MsgBoxStyle.Information, "Imprimindo Análise por Item/Ativo")
            End If
            ' pd0 raises PrintPage once per page until a handler sets HasMorePages to False.
            PrintDialog1.Document = pd0
            If PrintDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                pd0.Print()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Draws one printed page. The first page (iLinhasImpressas = 0) starts with the file and
    ''' person line, the title, the realized totals and the PI and PF blocks. Every page then draws
    ''' the operation headings and as many operation rows as fit before the vertical limit. Progress
    ''' is carried in iLinhasImpressas, and HasMorePages is set from it.
    ''' </summary>
    Private Sub pd0_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles pd0.PrintPage
        ' Recreated on every page because it is disposed at the end of each call.
        printFont = New Font("Arial", 8)
        Dim iLinha As Integer = 0
        Dim iPosHor As Integer = 0                '   // posição horizontal corrente no papel
        Dim iLinhasImptsNaTela As Integer = 0
        Dim g As System.Drawing.Graphics = e.Graphics

        Dim fontTmon As New Font("Arial", 12, _
              FontStyle.Bold, GraphicsUnit.Point)
        Dim fontTPF As New Font("Arial", 8, _
                FontStyle.Bold, GraphicsUnit.Point)
        Dim fontTime As New Font("Arial", 8, _
                FontStyle.Regular, GraphicsUnit.Point)
        Dim sfCel As New StringFormat()
        ' Continuation pages start their headings at the top margin. The first page replaces this
        ' value with fixed positions.
        iLinha = e.MarginBounds.Top               '//posição vertical inicial (margem superior)
        ' Counts printed lines in units of printFont's height below the top margin. A value of 4
        ' on continuation pages leaves room for the two heading rows and the rule.
        Dim iLinAtu As Integer = 4                '   // número e posição das linhas impressas
        If iLinhasImpressas = 0 Then
            g.DrawString(sArqSXml & "  -  " & sPessoa, fontTPF, System.Drawing.Brushes.Black, _
                 70, e.MarginBounds.Top)
            g.DrawLine(System.Drawing.Pens.Black, _
                70, e.MarginBounds.Top + 15, 770, e.MarginBounds.Top + 15)

            g.DrawString("Relatório por Item/Ativo" & "   -   " & CBoxItem.Text, fontTmon, System.Drawing.Brushes.Black, _
                 250, 135)

            g.DrawString("Valor apurado nas Realizações     --> em Comum: R$ " & lbVrComu.Text & "       --> em Day-Trade: R$ " & lbVrDayT.Text, fontTPF, System.Drawing.Brushes.Black, _
                70, 180)
            '//totalizações em rótulos do form....

            iLinha = 225       '//posição da primeira linha

            g.DrawString("Posição Inicial  (PI)    e    Posição Final  (PF)", fontTPF, System.Drawing.Brushes.Black, _
                70, iLinha)

            iLinha = iLinha + 20

            g.DrawString("C/V", fontTime, System.Drawing.Brushes.Black, _
                111, iLinha + 15)
            g.DrawString("Mercado", fontTime, System.Drawing.Brushes.Black, _
                139, iLinha + 15)
            g.DrawString("Vencimen", fontTime, System.Drawing.Brushes.Black, _
                225, iLinha + 15)
            g.DrawString("Item/Ativo", fontTime, System.Drawing.Brushes.Black, _
                303, iLinha + 15)
            g.DrawString("Quant", fontTime, System.Drawing.Brushes.Black, _
                464, iLinha + 15)
            g.DrawString("Valor da", fontTime, System.Drawing.Brushes.Black, _
                534, iLinha)
            g.DrawString("Posição", fontTime, System.Drawing.Brushes.Black, _
                535, iLinha + 15)
            g.DrawString("Preço", fontTime, System.Drawing.Brushes.Black, _
                638, iLinha)
            g.DrawString("Médio", fontTime, System.Drawing.Brushes.Black, _
                638, iLinha + 15)

            g.DrawLine(System.Drawing.Pens.Black, _
                70, iLinha + 30, 770, iLinha + 30)


            '// carregas os dados com as seleções de PI e PF

            iLinha = iLinha + 40     '//salto (40 linhas) entre o início do bloco de títulos e o início do bloco de dados nas tabelas

            ' Every PI or PF row after the first pushes the operation listing down one line. For
            ' example, 3 PI rows add 2 to iLinhasImptsNaTela.
            Dim iLin1 As Integer = DGV1.Rows.Count
            If iLin1 > 0 Then
                If iLin1 > 1 Then
                    iLinhasImptsNaTela = iLinhasImptsNaTela + iLin1 - 1
                End If
                Dim S0 As String
                For iL1 = 0 To iLin1 - 1                    '//posição inicial
                    If iL1 > 0 Then iLinha = iLinha + 15 '//salto (15 linhas) entre as linhas do bloco de dados nas Tabelas
                    g.DrawString("PI -->", fontTPF, System.Drawing.Brushes.Black, _
                         70, iLinha)
                    g.DrawString(DGV1.Rows.Item(iL1).Cells(0).Value.ToString, fontTime, System.Drawing.Brushes.Black, _
                            118, iLinha)
                    g.DrawString(DGV1.Rows.Item(iL1).Cells(1).Value.ToString, fontTime, System.Drawing.Brushes.Black, _
                            139, iLinha)
                    g.DrawString(DGV1.Rows.Item(iL1).Cells(2).Value.ToString, fontTime, System.Drawing.Brushes.Black, _
                            225, iLinha)
                    g.DrawString(DGV1.Rows.Item(iL1).Cells(3).Value.ToString, fontTime, System.Drawing.Brushes.Black, _
                            303, iLinha)

                    S0 = DGV1.Rows.Item(iL1).Cells(4).Value.ToString   '//quantidade
                    ' Numbers are right-aligned by subtracting an estimated text width from the
                    ' column's right edge at 496. For example, "1,500" has 5 characters, so it is
                    ' drawn at 496 - 31 = 465.
                    g.DrawString(S0, fontTime, System.Drawing.Brushes.Black, _
                            496 - POSICIONAR_O_VALOR(S0), iLinha)

                    S0 = DGV1.Rows.Item(iL1).Cells(5).Value.ToString   '//Valor da posição
                    g.DrawString(S0, fontTime, System.Drawing.Brushes.Black, _
                            578 - POSICIONAR_O_VALOR(S0), iLinha)

                    S0 = DGV1.Rows.Item(iL1).Cells(6).Value.ToString   '//preço médio
                    g.DrawString(S0, fontTime, System.Drawing.Brushes.Black, _
                            670 - POSICIONAR_O_VALOR(S0), iLinha)

                Next iL1
            Else
                ' With no PI rows, one line says so, and the layout keeps the same spacing as a
                ' single row.
                g.DrawString("PI -->", fontTPF, System.Drawing.Brushes.Black, 70, iLinha)
                g.DrawString("Não há " & CBoxItem.Text & " na Posição Inicial.", fontTime, System.Drawing.Brushes.Black, _
                            111, iLinha)
            End If
            iLinha = iLinha + 30
            Dim iLin2 As Integer = DGV2.Rows.Count
            If iLin2 > 0 Then       '//posição Final
                If iLin2 > 1 Then
                    iLinhasImptsNaTela = iLinhasImptsNaTela + iLin2 - 1
                End If
                Dim S0 As String
                For iL2 = 0 To iLin2 - 1
                    If iL2 > 0 Then iLinha = iLinha + 15 '//salto (15 linhas) entre as linhas do bloco de dados nas Tabelas
                    g.DrawString("PF -->", fontTPF, System.Drawing.Brushes.Black, _
                         70, iLinha)
                    g.DrawString(DGV2.Rows.Item(iL2).Cells(0).Value.ToString, fontTime, System.Drawing.Brushes.Black, _
                            118, iLinha)
                    g.DrawString(DGV2.Rows.Item(iL2).Cells(1).Value.ToString, fontTime, System.Drawing.Brushes.Black, _
                            139, iLinha)
                    g.DrawString(DGV2.Rows.Item(iL2).Cells(2).Value.ToString, fontTime, System.Drawing.Brushes.Black, _
                            225, iLinha)
                    g.DrawString(DGV2.Rows.Item(iL2).Cells(3).Value.ToString, fontTime, System.Drawing.Brushes.Black, _
                            303, iLinha)

                    S0 = DGV2.Rows.Item(iL2).Cells(4).Value.ToString   '//quantidade
                    g.DrawString(S0, fontTime, System.Drawing.Brushes.Black, _
                            496 - POSICIONAR_O_VALOR(S0), iLinha)

                    S0 = DGV2.Rows.Item(iL2).Cells(5).Value.ToString   '//Valor da posição
                    g.DrawString(S0, fontTime, System.Drawing.Brushes.Black, _
                            578 - POSICIONAR_O_VALOR(S0), iLinha)

                    S0 = DGV2.Rows.Item(iL2).Cells(6).Value.ToString   '//preço médio
                    g.DrawString(S0, fontTime, System.Drawing.Brushes.Black, _
                            670 - POSICIONAR_O_VALOR(S0), iLinha)

                Next iL2

            Else
                g.DrawString("PF -->", fontTPF, System.Drawing.Brushes.Black, 70, iLinha)
                g.DrawString("Não há " & CBoxItem.Text & " na Posição Final.", fontTime, System.Drawing.Brushes.Black, _
                        111, iLinha)
            End If

            iLinha = iLinha + 55      '//salto entre PF e início das Operações
            g.DrawString("Relação das Operações", fontTPF, System.Drawing.Brushes.Black, _
                        70, iLinha)
            iLinha = iLinha + 20      '//salto entre subtítulo e títulos
            ' On the first page, operation rows start about 26 font lines below the top margin,
            ' plus one line per extra PI or PF row. For example, 2 PI rows and 1 PF row give 27.
            iLinAtu = 26 + iLinhasImptsNaTela
        End If
        g.DrawString("Nota", fontTime, System.Drawing.Brushes.Black, _
            70, iLinha + 15)
        g.DrawString("C/V", fontTime, System.Drawing.Brushes.Black, _
            111, iLinha + 15)
        g.DrawString("Mercado", fontTime, System.Drawing.Brushes.Black, _
            139, iLinha + 15)
        g.DrawString("Prazo", fontTime, System.Drawing.Brushes.Black, _
            225, iLinha)
        g.DrawString("Vencimen", fontTime, System.Drawing.Brushes.Black, _
            225, iLinha + 15)
        g.DrawString("Item/Ativo", fontTime, System.Drawing.Brushes.Black, _
            303, iLinha + 15)
        g.DrawString("Comum", fontTime, System.Drawing.Brushes.Black, _
            410, iLinha)
        g.DrawString("Day-Tr", fontTime, System.Drawing.Brushes.Black, _
            413, iLinha + 15)
        g.DrawString("Quant", fontTime, System.Drawing.Brushes.Black, _
            464, iLinha + 15)
        g.DrawString("Valor da", fontTime, System.Drawing.Brushes.Black, _
            534, iLinha)
        g.DrawString("Operação", fontTime, System.Drawing.Brushes.Black, _
            528, iLinha + 15)
        g.DrawString("D/C", fontTime, System.Drawing.Brushes.Black, _
            595, iLinha + 15)
        g.DrawString("Custo Op.", fontTime, System.Drawing.Brushes.Black, _
            638, iLinha)
        g.DrawString("+ Rateio", fontTime, System.Drawing.Brushes.Black, _
            642, iLinha + 15)
        g.DrawString("Data do", fontTime, System.Drawing.Brushes.Black, _
            720, iLinha)
        g.DrawString("Pregão", fontTime, System.Drawing.Brushes.Black, _
            723, iLinha + 15)

        g.DrawLine(System.Drawing.Pens.Black, _
            70, iLinha + 30, 770, iLinha + 30)

        iLinha = iLinha + 50        '//salto entre títulos e início das operações
        Dim S3 As String
        ' With no operations, the count is set to 1, which makes the test below (1 < 0) false, so
        ' printing ends on this page.
        If iCnt3 = 0 Then                                                   '//não há operações com o item selecionado
            g.DrawString("Não houve operações com o Item/Ativo " & CBoxItem.Text, fontTime, System.Drawing.Brushes.Black, _
                        70, iLinha)
            iLinhasImpressas = 1
        Else
            ' Continues from the first operation not printed yet. The row's y comes from iLinAtu
            ' rather than iLinha, so the earlier pixel positions only affect the headings.
            While iLinhasImpressas < iCnt3
                iLinha = CInt(e.MarginBounds.Top + (iLinAtu * printFont.GetHeight(e.Graphics)))
                ' mostra as linhas impressas e os dados 
                For iC1 = 0 To 10
                    ' DGV4 rows are read by the same index as the count of printed lines, in the
                    ' grid's displayed order. Only cells 0 to 10 are printed, so the hidden
                    ' columns 11 and 12 are left out.
                    S3 = DGV4.Rows.Item(iLinhasImpressas).Cells(iC1).Value.ToString
                    ' The market text is cut to 11 characters so it does not run into the next
                    ' column at 224.
                    If iC1 = 2 And Len(S3) > 11 Then
                        S3 = Microsoft.VisualBasic.Left(S3, 11)
                    End If
                    ' Fixed x positions per column. Columns 6, 7 and 9 are right-aligned using
                    ' POSICIONAR_O_VALOR.
                    Select Case iC1
                        Case 0
                            iPosHor = 70
                        Case 1
                            iPosHor = 118
                        Case 2
                            iPosHor = 140
                        Case 3
                            iPosHor = 224
                        Case 4
                            iPosHor = 303
                        Case 5
                            iPosHor = 426
                        Case 6  '//valor da operação (quantidade . preço)
                            iPosHor = 498 - POSICIONAR_O_VALOR(S3)
                        Case 7  '//custo da operação
                            iPosHor = 580 - POSICIONAR_O_VALOR(S3)
                        Case 8  '//D/C
                            iPosHor = 602
                        Case 9  '//rateio
                            iPosHor = 693 - POSICIONAR_O_VALOR(S3)
                        Case 10 '//data da operação
                            iPosHor = 712
                    End Select
                    e.Graphics.DrawString(S3, printFont, _
                        System.Drawing.Brushes.Black, iPosHor, iLinha, _
                        sfCel)
                Next
                iLinhasImpressas = iLinhasImpressas + 1
                iLinAtu = iLinAtu + 1
                iLinha = CInt(e.MarginBounds.Top + (iLinAtu * printFont.GetHeight(e.Graphics)))
                ' Once the next line's y passes 1050, the page ends. For example, with a top
                ' margin of 100 and a line height of 13, that happens after iLinAtu reaches 74.
                If iLinha > 1050 Then       '// esperamos uma nova página
                    Exit While
                End If
            End While
        End If
        ' Any rows left make pd0 raise PrintPage again. The next call skips the header block
        ' because iLinhasImpressas is then above 0.
        If iLinhasImpressas < iCnt3 Then
            e.HasMorePages = True
        Else
            e.HasMorePages = False
        End If
        ' All fonts and the format object are disposed because each page creates them anew.
        sfCel.Dispose()
        fontTmon.Dispose()
        fontTPF.Dispose()
        fontTime.Dispose()
        printFont.Dispose()
    End Sub
    ''' <summary>
    ''' Estimates the drawn width of a text from its character count, so callers can subtract it
    ''' from a right edge and line up numbers on the right. For example, "1,500.00" (8 characters)
    ''' gives 49 and "-15.00" (6 characters, leading minus) gives 37 - 2 = 35. An empty text gives
    ''' 6, and a text longer than 14 characters falls through to 6 minus the minus-sign adjustment.
    ''' </summary>
    Private Function POSICIONAR_O_VALOR(ByVal sTEX As String) As Integer  '//tamanho do string
        Dim iRec As Integer = 0
        Dim iTam As Integer = Len(sTEX)  '//tamanho do string
        If iTam > 0 Then                          '//não vazio
            ' se negativo com traço, a posição horizontal diminui 2 para centralizar
            If Microsoft.VisualBasic.Left(sTEX, 1) = "-" Then
                iRec = 2
            End If
            ' The widths grow by about 6 per character, with smaller steps at lengths 5, 9 and 12.
            Select Case iTam
                Case 1
                    Return 9 - iRec                           '//posição horizontal
                Case 2
                    Return 15 - iRec
                Case 3
                    Return 21 - iRec
                Case 4
                    Return 28 - iRec
                Case 5
                    Return 31 - iRec
                Case 6
                    Return 37 - iRec
                Case 7
                    Return 43 - iRec
                Case 8
                    Return 49 - iRec
                Case 9
                    Return 52 - iRec
                Case 10
                    Return 58 - iRec
                Case 11
                    Return 64 - iRec
                Case 12
                    Return 67 - iRec
                Case 13
                    Return 73 - iRec
                Case 14
                    Return 80 - iRec
            End Select
        End If
        ' Reached for an empty text and for any text longer than 14 characters.
        Return 6 - iRec
    End Function

    ''' <summary>
    ''' Each button hover places the shared lbDica label near its button with its own text. The
    ''' matching MouseLeave handler hides it again.
    ''' </summary>
    Private Sub btnApura_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnApura.MouseHover
        lbDica.Location = New Point(659, 161)
        lbDica.Text = "Apuração da Carteira"
        lbDica.Visible = True
    End Sub

    Private Sub btnApura_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnApura.MouseLeave
        lbDica.Visible = False
    End Sub

    ''' <summary>
    ''' Same shared hint label as the other buttons, placed beside btnOpera.
    ''' </summary>
    Private Sub btnOpera_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOpera.MouseHover
        lbDica.Location = New Point(659, 132)
        lbDica.Text = "Operações Registradas"
        lbDica.Visible = True
    End Sub

    Private Sub btnOpera_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOpera.MouseLeave
        lbDica.Visible = False
    End Sub

    ''' <summary>
    ''' Placed further left than the other hints, presumably to fit the longer text.
    ''' </summary>
    Private Sub btnItemAtivo_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnItemAtivo.MouseHover
        lbDica.Location = New Point(612, 103)
        lbDica.Text = "Adequar os nomes dos Itens/Ativos"
        lbDica.Visible = True
    End Sub

    Private Sub btnItemAtivo_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnItemAtivo.MouseLeave
        lbDica.Visible = False
    End Sub

    ''' <summary>
    ''' Totals the cost and apportionment of every operation in the selected item's list that shares
    ''' the clicked row's note number (column 0). Column 9 holds text with a cost and an
    ''' apportionment separated by '+'. For example, rows "10+2" and "5+1" on the same note give
    ''' 15.00 and 3.00. Each such value must contain a '+' with a number on both sides.
    ''' </summary>
    Private Sub DGV4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGV4.Click
        If iCnt3 > 0 Then
            Dim dCusto As Double = 0
            Dim dRateio As Double = 0
            ' The match is by note number, so a sorted grid still finds the right rows in
            ' tbOpClon.
            Dim i0 As Integer = DGV4.CurrentRow.Index
            Dim sNOp As String = DGV4.Rows(i0).Cells(0).Value.ToString
            Dim sCuR As String = ""
            Dim aCuR() As String
            For iC1 = 0 To iCnt3 - 1
                If tbOpClon.Rows(iC1)(0).ToString = sNOp Then
                    sCuR = tbOpClon.Rows(iC1)(9).ToString
                    aCuR = sCuR.Split("+"c)
                    dCusto = dCusto + CDbl(aCuR(0))
                    dRateio = dRateio + CDbl(aCuR(1))
                End If
            Next
            TBCustos.Text = Format(dCusto, "###,###,##0.00")
            TBRateios.Text = Format(dRateio, "###,###,##0.00")
        End If
    End Sub
    ''' <summary>
    ''' Removes the selected name from tbItemAt only when the screen shows no initial position, no
    ''' final position and no operations for it, then rebuilds the combo list and reselects by the
    ''' saved position.
    ''' </summary>
    Private Sub btnApagar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApagar.Click
        If CBoxItem.Text <> "" Then
            ' These labels reflect the last fill for the current selection, so they stand in for
            ' checking the tables again.
            If lbNaoPI.Visible And lbNaoPF.Visible And LbQtOper.Text = "Não há operações" Then
                Dim sQues As DialogResult = MessageBox.Show(CBoxItem.Text & "    está desvinculado de tudo. " & vbCrLf & vbCrLf & _
                        "Você quer mesmo apagá-lo da lista de Itens/Ativos?  ", "Apagando da lista", _
                        MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                If sQues = Windows.Forms.DialogResult.Yes Then
                    iCntIA = tbItemAt.Rows.Count                  '//carrega Itens/Ativos
                    If iCntIA > 0 Then
                        Dim iJ1 As Integer = -1
                        ' Setting the loop variable to the last index ends the loop after this
                        ' pass, so the first matching row is the one kept.
                        For iJ = 0 To iCntIA - 1
                            If CBoxItem.Text = tbItemAt.Rows(iJ)(2).ToString Then
                                iJ1 = iJ
                                iJ = iCntIA - 1
                            End If
                        Next
                        If iJ1 > -1 Then
                            ' After the delete, the combo list is rebuilt from tbItemAt in table
                            ' order, not in the sorted order used on load.
                            tbItemAt.Rows(iJ1).Delete()
                            CBoxItem.Items.Clear()
                            iCntIA = iCntIA - 1
                            If iCntIA > 0 Then
                                For iK1 = 0 To iCntIA - 1
                                    CBoxItem.Items.Add(tbItemAt.Rows(iK1)(2).ToString)
                                Next iK1
                                ' If the old position still exists, the name now at that position
                                ' is selected.
                                If iKursor < iCntIA Then
                                    CBoxItem.Text = CBoxItem.Items(iKursor).ToString
                                    btnApagar.Focus()
                                End If
                            Else
                                ' No names are left, so the combo text is cleared.
                                CBoxItem.Text = ""
                            End If
                        End If
                    End If
                End If
            Else
                MsgBox("Não pode apagar, porque existem operações ou Posições Inicial ou Final.")
            End If
            ' Also runs after a refusal or a "No" answer. It reselects the name at iKursor unless
            ' that is the last position.
            If iKursor < iCntIA - 1 Then
                CBoxItem.Text = CBoxItem.Items(iKursor).ToString
            End If
        End If
    End Sub

End Class
