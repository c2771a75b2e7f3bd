' Validates and adds one operation (buy or sell, market, term, asset, quantity and value) to the
' open brokerage note held in tbDGrid2, then refreshes the note grid and totals.
' ADICIONAR_OPERACAO runs a fixed chain of checks. Any failure shows a message or a warning label,
' moves focus to the offending field and leaves without changing the table. Term sales, option
' exercises and notes whose number starts with FEO or FET are turned away from direct entry and
' sent to the assistants. The two PREENCHER_DGVOpen routines fill the side grid DGVOpen, either
' with the open items of one market or with the tbReClon records, and colour its rows.
Partial Public Class F3NCorretagem
    Inherits System.Windows.Forms.Form

#Region "declara variáveis"

#End Region

    Private Sub ADICIONAR_OPERACAO()
        ' Cleared at the start so that a suffix left in this form-level field by an earlier
        ' operation is not glued onto the Mercado column when the new row is built.
        sSufixo = ""  'abreviação para EXERCICIO, e FECHAMENTO de posição

        'checando os dados da operação
        If TBoxNN.Text = "" Then
            TBoxNN.Focus()
            MsgBox("Digite o número da nota, ou acesse uma nota para adicionar.",
                MsgBoxStyle.Information, "Falta o número da nota")
            Exit Sub
        End If

        ' A note number beginning with "P" is provisional. Operations are refused until it is
        ' replaced by the real number, so rows never end up under a temporary key.
        If InStr(TBoxNN.Text, "P") = 1 Then
            TBoxNN.Focus()
            MsgBox("Para adicionar operação é preciso: " & vbCrLf &
                   "   1) Substituir o número ""P..."" (nº provisório) pelo ""Número da Nota""," & vbCrLf &
                   "   2) Verificar se a ""Data do Pregão"" está correta," & vbCrLf &
                   "   3) Fazer os consertos necessários, copiando dados que faltam da nota em PDF." & vbCrLf & vbCrLf &
                   "Se existe ""Diferença"" nos totais, ao final da nota, verifique e corrija os valores, " &
                   "ou tente alterar o valor de ""Outras"" para + ou -, de modo que resulte ""Diferença: 0,00""." & vbCrLf & vbCrLf &
                   "Pode acontecer de corretoras emitirem notas de corretagens com erro no fechamento, " &
                   "e neste caso você terá que fazer o acerto.",
                    MsgBoxStyle.Information, "Adicionando operação")
            Exit Sub
        End If

        'Venda de Termos tem que ser acertada via  btn_fEx_Term

        If CBox_CV.Text = "V" And CB_TipoM.Text = "TERMO" Then
            PanelOpen.Visible = True 'aqui o painel abre como Form, ao invés de filete
            MOSTRAR_Termos()
            MsgBox("As vendas de Termo só poderão ser adicionadas pelo ""Assistente em Termos"". " & vbCrLf & vbCrLf &
                "Primeiramente é necessário que as ""Compras de Termos"" estejam lançadas nas notas já salvas, " &
                "ou que os Termos em aberto estejam na ""Posição Inicial"" do ano. Assim quando o ""Assistente em Termos"" " &
                "é acionado, vão estar relacionados todos os Termos em aberto. " & vbCrLf & vbCrLf &
                "Então, nesta relação, você precisa clicar na linha do Termo em aberto, para selecioná-lo, " &
                "e depois no botão --> ""Liquidou Termo"", e responder as perguntas sobre a quantidade " &
                "e o valor da operação que você quer inserir." & vbCrLf & vbCrLf &
                "A operação de ""Liquidação de Termo"" será inserida na nota que está aberta na tela.",
                        MsgBoxStyle.OKOnly, "Adicionando operação")
            ' The half-typed operation is wiped and the warning label hidden, so a second click on
            ' Adicionar does not trip this same check again.
            LIMPAR_OPERACAO()
            CBox_CV.Focus()
            LbAviso2.Visible = False
            Exit Sub
        End If

        ' Both exercise market types are matched by their exact combo text. Any other text falls
        ' through to the market Select below, where unknown values are rejected.
        If CB_TipoM.Text = "EXERC OPC COMPRA" Or CB_TipoM.Text = "EXERC OPC VENDA" Then
            PanelOpen.Visible = True
            MOSTRAR_Opcoes()
            MsgBox("As operações de ""EXERCÍCIO DE OPÇÃO"" somente poderão ser adicionadas através " &
                   "do ""Assistente em Opções"". " & vbCrLf & vbCrLf &
                   "Selecione a linha, e clique no botão --> ""Foi exercida"". ",
                    MsgBoxStyle.OKOnly, "Adicionando operação")
            LIMPAR_OPERACAO()
            CBox_CV.Focus()
            LbAviso2.Visible = False
            Exit Sub
        End If

        ' InStr returning 1 means the note number starts with the prefix. A number that only
        ' contains FEO or FET further along is not treated as reserved.
        If InStr(TBoxNN.Text, "FEO") = 1 Then
            MsgBox("Nesta nota ( " & TBoxNN.Text & " ) você não pode adicionar operações diretamente." & vbCrLf & vbCrLf &
                   "Aqui as operações são adicionadas somente através do ""Assistente em Opções"":  " &
                    "botão --> ""A opção micou"".",
                MsgBoxStyle.Information, "Procedimento inválido")
            LIMPAR_OPERACAO()
            CBox_CV.Focus()
            Exit Sub
        End If

        If InStr(TBoxNN.Text, "FET") = 1 Then
            MsgBox("Nesta nota ( " & TBoxNN.Text & " ) você não pode adicionar operações diretamente." & vbCrLf & vbCrLf &
                   "Aqui as operações são adicionadas somente através do ""Assistente em Termos"", " &
                    " botão --> ""Ficou c/ a ação"".",
                MsgBoxStyle.Information, "Procedimento inválido")
            LIMPAR_OPERACAO()
            CBox_CV.Focus()
            Exit Sub
        End If

        ' The date check runs only after every note-level rule has passed. Any result other than
        ' "data invalida" lets the operation continue.
        If CHECAR_A_DATA_DO_PREGAO() = "data invalida" Then
            Exit Sub
        End If

        If CBox_CV.Text = "" Then
            CBox_CV.Focus()
            MsgBox("Selecione ""C""  ou  ""V""  -  ""Compra""  ou  ""Venda"".   ",
                MsgBoxStyle.OKOnly, "Faltam dados da operação")
            Exit Sub
        End If

        If CB_TipoM.Text = "" Then
            CB_TipoM.Focus()
            LbAviso2.Visible = True
            LbAviso2.Text = "Selecione o Tipo de Mercado correto"
            Exit Sub
        End If

        ' Only a two-character prefix of "O" followed by a space is caught. An asset such as
        ' "OIBR3" passes because its second character is not a space.
        If Strings.Left(CB_ItemAt.Text, 2) = "O " Then
            LbAviso3.Visible = True
            LbAviso3.Text = """O  "" é exclusivo para Opções do Mercado Futuro"
            LbAviso2.Visible = True
            LbAviso2.Text = "Utilize o formulário BM_FUTURO"
            Exit Sub
        End If

        Dim sOpcao As String = "nao"  'para saber se a Opção tem série.
        Dim iCntDE As Integer 'contador de datas de exercício

        btnAdicionar.Focus()
        '===================== checa mais dados ============================
        Select Case CB_TipoM.Text
            Case "VISTA"
                If CB_Prazo.Text <> "" Then
                    LbAviso1.Visible = True
                    LbAviso1.Text = "Sendo À VISTA não preencha este campo"
                    Exit Sub
                End If

            Case "FRACIONARIO"
                If CB_Prazo.Text <> "" Then
                    LbAviso1.Visible = True
                    LbAviso1.Text = "Sendo FRACIONARIO não preencha este campo"
                    Exit Sub
                End If

            Case "OPCAO DE COMPRA"
                'primeiro checa se o item é uma opção com série
                For iCntDE = 0 To 23
                    If CB_Prazo.Text = sDExe(iCntDE) Then
                        sOpcao = "sim"
                        Exit For
                    End If
                Next

                If sOpcao = "nao" Then
                    CB_Prazo.Focus()
                    LbAviso1.Visible = True
                    LbAviso1.Text = "Selecione a Data de Vencimento da Opção"
                    Exit Sub
                End If

                ' Both strings are parsed with CDate under the current culture. A trading date
                ' equal to the maturity is accepted; only a later trading date is refused.
                If CDate(sDtPregao) > CDate(CB_Prazo.Text) Then
                    MsgBox("Data do pregão está POSTERIOR a Data de Vencimento da Opção. ",
                       MsgBoxStyle.OKOnly, "Verifique a Data de Vencimento")
                    CB_Prazo.Focus()
                    Exit Sub
                End If

            Case "OPCAO DE VENDA"
                'primeiro checa se o item é uma opção com série
                For iCntDE = 0 To 23
                    If CB_Prazo.Text = sDExe(iCntDE) Then
                        sOpcao = "sim"
                        Exit For
                    End If
                Next

                If sOpcao = "nao" Then
                    CB_Prazo.Focus()
                    LbAviso1.Visible = True
                    LbAviso1.Text = "Selecione a Data de Vencimento da Opção"
                    Exit Sub
                End If

                If CDate(sDtPregao) > CDate(CB_Prazo.Text) Then
                    MsgBox("Data do pregão está POSTERIOR a Data de Vencimento da Opção. ",
                       MsgBoxStyle.OKOnly, "Verifique a Data de Vencimento")
                    CB_Prazo.Focus()
                    Exit Sub
                End If

            Case "TERMO"
                ' A term purchase needs its length in days. Other CBox_CV values reach this Case
                ' only if they are not "C", and for them the day range is not checked.
                If CBox_CV.Text = "C" Then
                    If CB_Prazo.Text = "" Then
                        LbAviso1.Visible = True
                        LbAviso1.Text = "Prazo do Termo em DIAS - entre 10 e 365"
                        CB_Prazo.Focus()
                        Exit Sub
                    Else
                        Dim sBadTLim As String = "nao"
                        ' CB_Prazo should hold a whole number of days, and non-numeric text is
                        ' treated as out of range. The accepted range is 10 to 365, both ends inclusive.
                        If Not IsNumeric(CB_Prazo.Text) Then
                            sBadTLim = "sim"
                        ElseIf CInt(CB_Prazo.Text) < 10 Or CInt(CB_Prazo.Text) > 365 Then
                            sBadTLim = "sim"
                        End If

                        If sBadTLim = "sim" Then
                            LbAviso1.Visible = True
                            LbAviso1.Text = "Prazo do Termo em DIAS - Entre 10 e 365"
                            CB_Prazo.Focus()
                            Exit Sub
                        End If
                    End If

                End If

                ' Applied to any TERMO operation, whatever the side: a day-trade flag of "D" is
                ' rejected before the common field checks below.
                If CB_Day.Text = "D" Then
                    CB_Day.Focus()
                    MsgBox("No mercado de  ""TERMO""  não pode ser  ""Day-Trade"". " & "  ",
                    MsgBoxStyle.OKOnly, "Mercados incompatíveis")
                    Exit Sub
                End If

            ' Any market text not listed above is rejected, including free text typed into the
            ' combo.
            Case Else
                CB_TipoM.Focus()
                LbAviso2.Visible = True
                LbAviso2.Text = "Selecione o Tipo de Mercado correto"
                Exit Sub
        End Select

        If CB_ItemAt.Text = "" Then
            MsgBox("Preencha o campo  ""Item/Ativo"".     ",
                    MsgBoxStyle.OKOnly, "Faltam dados da operação")
            CB_ItemAt.Focus()
            Exit Sub
        End If

        If CB_Day.Text = "" Then
            MsgBox("Selecione  ""C""  ou  ""D""  -  ""Comum  ou  Day-Trade"".   ",
                    MsgBoxStyle.OKOnly, "Faltam dados da operação")
            CB_Day.Focus()
            Exit Sub
        End If

        ' Only an empty box or the literal "0" counts as missing. Text such as "00" or "0,0"
        ' passes this check.
        If TB_Quant.Text = "" Or TB_Quant.Text = "0" Then
            MsgBox("Preencha a  ""Quantidade"".       ",
                    MsgBoxStyle.OKOnly, "Faltam dados da operação")
            TB_Quant.Focus()
            Exit Sub
        End If

        ' When no value was entered, the user is asked for it. An empty answer, which is also what
        ' Cancel returns, aborts the whole addition. Non-numeric answers simply show the prompt
        ' again.
        If TB_OpAju.Text = "" Then 'esta operação, o ajuste é zero
            Dim sInputBox As String
            Const xMsg = "Informe o  ""VALOR DA OPERAÇÃO"".     "
            Dim xTitle As String
            Dim xDefault As String = "0,00"
            Do
                If InStr(CB_TipoM.Text, "EXERC") = 1 Then
                    xTitle = "Adicionando operação"
                Else
                    xTitle = "Adicionando operação"
                End If

                sInputBox = InputBox(xMsg, xTitle, xDefault, 100, 160)
                If sInputBox = "" Then
                    TB_OpAju.Text = ""
                    MsgBox("Procedimento interrompido" & vbCrLf & vbCrLf &
                       "O  ""VALOR DA OPERAÇÃO""  não pode ser vazio.   ")
                    Exit Sub
                End If
            Loop While Not IsNumeric(sInputBox)

            ' The answer is reformatted with thousands grouping and two decimals under the current
            ' culture. With comma decimals, an answer of "1234,5" becomes "1.234,50".
            TB_OpAju.Text = Format(CDbl(sInputBox), "###,###,##0.00")
        End If

        ' TERMO rows get a market label and term built here, while every other market copies the
        ' combo texts as they are. sTipoMer and sPrazoTe are form-level fields that the row below
        ' reads.
        If CB_TipoM.Text = "TERMO" Then
            Dim sP0C1 As String
            If CBox_CV.Text = "C" Then
                ' TERMO(quantity, item) decides between the two purchase labels. A result of "sim"
                ' gives "TERMO 1C" and anything else gives "TERMO 2C". Both keep the typed number
                ' of days as the term.
                sP0C1 = TERMO(TB_Quant.Text, CB_ItemAt.Text) 'se = sim é "P0", se = nao é "C"
                If sP0C1 = "sim" Then
                    sTipoMer = "TERMO 1C"
                    sPrazoTe = CB_Prazo.Text
                Else
                    sTipoMer = "TERMO 2C"
                    sPrazoTe = CB_Prazo.Text
                End If
            Else
                sTipoMer = "TERMO Liquidou"
                Dim sDiferenc As TimeSpan
                ' The term is stored as the maturity followed by "=" and the whole days from
                ' sDtPreTe to sDtVeTTa. A maturity 30 days after that start gives "<maturity>=30".
                sDiferenc = CDate(sDtVeTTa).Subtract(CDate(sDtPreTe))
                sPrazoTe = sDtVeTTa & "=" & sDiferenc.Days
            End If
        Else
            sTipoMer = CB_TipoM.Text
            sPrazoTe = CB_Prazo.Text
        End If


        'verifica Item-Ativo existente
        Dim sExiste As String = "nao"
        Dim sDeuEntrada As String = "nao"
        Dim sDT As String = "nao"
        Dim iCntLin, iCntDT As Integer
        iCntLin = 0
        iCntDT = 0
        If CB_ItemAt.Text <> "" Then
            If sExiste = "nao" Then
                If tbItemAt.Rows.Count > 0 Then
                    ' iCntIA is a form-level counter that PREENCHER_DGVOpen_Opcoes_e_aVista also
                    ' overwrites, so its value here is only meaningful right after this
                    ' assignment.
                    iCntIA = tbItemAt.Rows.Count
                    For iCnt As Integer = 0 To iCntIA - 1
                        If CB_ItemAt.Text = tbItemAt.Rows(iCnt)(2).ToString Then
                            sExiste = "sim"
                            Exit For
                        End If
                    Next

                End If
            End If

        End If

        'adiciona a operação ao BD0
        dr = tbDGrid2.NewRow
        dr("CV") = CBox_CV.Text
        dr("Mercado") = sTipoMer & sSufixo
        dr("Prazo") = sPrazoTe
        dr("Item-Ati") = CB_ItemAt.Text
        dr("DayTrade") = CB_Day.Text
        ' Signs follow the note layout. For a purchase, the quantity stays positive and the value
        ' becomes negative, so 100 units at "1.234,50" store "100" and "-1.234,50". For a sale,
        ' the quantity becomes negative and the value stays positive.
        If CBox_CV.Text = "C" Then
            dr("Quantida") = TB_Quant.Text
            ' Compared as text, so only the exact string "0,00" is kept unsigned. This avoids
            ' writing "-0,00".
            If TB_OpAju.Text = "0,00" Then
                dr("Vr-Opera") = "0,00"
            Else
                dr("Vr-Opera") = "-" & TB_OpAju.Text
            End If

        Else
            dr("Quantida") = "-" & TB_Quant.Text
            dr("Vr-Opera") = TB_OpAju.Text
        End If
        dr("DC") = TBoxDC.Text
        sQOpcao = ""
        ' The row is added to tbDGrid2 first. The grid refill and the recalculation of operation
        ' and net values then both see the new operation, in that order.
        tbDGrid2.Rows.Add(dr)
        PREENCHER_DataGrid()

        PREENCHER_VALOR_DAS_OPERACOES_E_VALOR_LIQUIDO()

        If CBLimparCampos.Checked = True Then
            LIMPAR_OPERACAO()
        End If

        CBox_CV.Focus()
        ' Once an operation exists, the note number and trading date fields are locked. Rows
        ' already added then stay tied to the same note and date.
        TBoxNN.Enabled = False
        TBDia.Enabled = False
        TBMes.Enabled = False

    End Sub

#Region "PREENCHER_DGVOpen_Opcoes_e_aVista"
    ''' <summary>
    ''' Lists the items of tbItemAt whose column 0 starts with Mercado in DGVOpen. TERMO and OPCAO
    ''' items are ordered by maturity; every other market is ordered by the Posição column.
    ''' </summary>
    Private Sub PREENCHER_DGVOpen_Opcoes_e_aVista(ByVal Mercado As String)

        ' Clone copies only the schema of tbItemAt. Clear guarantees the working table starts
        ' empty on every call.
        tbAClone = tbItemAt.Clone()
        tbAClone.Clear()
        iCntIA = tbItemAt.Rows.Count

        If iCntIA > 0 Then
            'filtra linhas de "vista"
            For iCntA As Integer = 0 To iCntIA - 1
                If InStr(tbItemAt.Rows(iCntA)(0).ToString, Mercado) = 1 Then
                    tbAClone.Rows.Add(tbItemAt.Rows(iCntA).ItemArray)
                End If
            Next

            iCntAClo = tbAClone.Rows.Count
            If iCntAClo > 0 Then
                Dim tbA2 As New DataTable("tbA2")
                tbA2 = tbAClone.Clone
                tbA2.Clear()
                ' Dates in column 1 are rewritten as yyyy/MM/dd text so that the string sort on
                ' DataVenc gives chronological order. Columns that are not valid dates are left as
                ' they are.
                If Mercado = "TERMO" Or Mercado = "OPCAO" Then
                    Dim sDataVen As String = ""
                    For I As Integer = 0 To iCntAClo - 1
                        tbA2.Rows.Add(tbAClone.Rows(I).ItemArray)
                        sDataVen = tbA2.Rows(I)(1).ToString
                        If IsDate(sDataVen) Then
                            sDataVen = Format(CDate(sDataVen), "yyyy/MM/dd")
                            tbA2.Rows(I)(1) = sDataVen
                        End If
                    Next

                    ' The sort is applied through the DefaultView that DGV displays. The loop
                    ' below reads DGV rows by index, which is how the sorted order is copied back
                    ' into tbAClone.
                    DGV.DataSource = tbA2
                    tbA2.DefaultView.Sort = "DataVenc ASC" 'ordena as Datas de Vencimento
                    tbAClone.Clear()

                    'Atualiza datagridview - com Layout da nota de corretagem
                    '====Rearranja datagridview - inverte linhas, e converte Data para dd/mm/yyyy
                    Dim iCntColunas As Integer = 0
                    ' Six cells, indices 0 to 5, are copied per row. The source table must have at
                    ' least six columns, and Rows.Add places them by position.
                    Dim sDadoCelula(5) As String
                    For J As Integer = 0 To iCntAClo - 1
                        iCntColunas = 0
                        Do While iCntColunas <= 5
                            sDadoCelula(iCntColunas) = DGV.Rows(J).Cells(iCntColunas).Value.ToString
                            If iCntColunas = 1 Then
                                If IsDate(sDadoCelula(1)) Then
                                    ' Turns the sortable yyyy/MM/dd text back into dd/MM/yyyy for
                                    ' display, matching the note layout.
                                    sDadoCelula(1) = Format(CDate(sDadoCelula(1)), "dd/MM/yyyy")
                                End If
                            End If
                            iCntColunas += 1
                        Loop
                        tbAClone.Rows.Add(sDadoCelula)
                    Next
                    tbA2.Clear()
                Else
                    'Atualiza datagridview - AS SELECIONADAS PRIMEIRO COM LAYOUT da nota de corretagem
                    For I As Integer = 0 To iCntAClo - 1
                        tbA2.Rows.Add(tbAClone.Rows(I).ItemArray)
                    Next

                    ' Same pattern as the dated branch: bind, sort by Posição through the view,
                    ' then copy the six columns back out of DGV in display order.
                    DGV.DataSource = tbA2
                    tbA2.DefaultView.Sort = "Posição ASC" 'ordena por tipo de Mercado
                    tbAClone.Clear()

                    '====Rearranja datagridview
                    Dim iCntColunas As Integer = 0
                    Dim iCntLinhas As Integer = 0
                    Dim sDadoCelula(5) As String
                    For iCntLinhas = 0 To iCntAClo - 1
                        iCntColunas = 0
                        Do While iCntColunas <= 5
                            sDadoCelula(iCntColunas) = DGV.Rows(iCntLinhas).Cells(iCntColunas).Value.ToString
                            iCntColunas += 1
                        Loop
                        tbAClone.Rows.Add(sDadoCelula)
                    Next
                    tbA2.Clear()
                End If

            End If

        End If

        ' Clearing DataSource before rebinding makes the grid rebuild its columns from tbAClone.
        ' The column indexes styled below therefore refer to that table's layout.
        DGVOpen.DataSource = Nothing
        DGVOpen.DataSource = tbAClone
        DGVOpen.RowHeadersWidth = 20

        'ajusta tamanho das colunas
        DGVOpen.Columns(0).Width = 82
        DGVOpen.Columns(1).Width = 70
        DGVOpen.Columns(2).Width = 96
        DGVOpen.Columns(3).Width = 62
        DGVOpen.Columns(4).Width = 55
        ' The sixth column is hidden for VISTA and OPCAO and stays visible for TERMO and any other
        ' market.
        If Mercado = "VISTA" Or Mercado = "OPCAO" Then
            DGVOpen.Columns(5).Visible = False
        End If

        DGVOpen.Rows(0).Selected = False
        DGVOpen.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DGVOpen.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        'colore as linhas do datagridview
        For Each row_da_vez As DataGridViewRow In DGVOpen.Rows
            ' The new-row placeholder gets no colour. The inner loop exits after the first cell
            ' because the style belongs to the row and only needs setting once.
            If row_da_vez.IsNewRow Then Continue For
            For Each cell_da_vez As DataGridViewCell In row_da_vez.Cells
                With DGVOpen.Rows(row_da_vez.Index).DefaultCellStyle
                    If Mercado = "VISTA" Then
                        .BackColor = Color.LightYellow
                    ElseIf Mercado = "OPCAO" Then
                        .BackColor = Color.LightGreen
                    Else
                        .BackColor = Color.Wheat
                    End If
                End With
                Exit For
            Next
        Next

        DGVOpen.Refresh()

    End Sub
#End Region

#Region "PREENCHER_DGVOpen_Registros"
    ''' <summary>
    ''' Shows the tbReClon records in DGVOpen. The fixed row indexes below need at least six rows in
    ''' that table.
    ''' </summary>
    Private Sub PREENCHER_DGVOpen_Registros()

        DGVOpen.DataSource = tbReClon

        DGVOpen.RowHeadersWidth = 20
        'ajusta tamanho das colunas
        DGVOpen.Columns(0).Width = 228
        DGVOpen.Columns(1).Width = 136
        DGVOpen.Columns(1).HeaderCell.Style.Alignment =
          DataGridViewContentAlignment.MiddleCenter
        DGVOpen.Columns(1).DefaultCellStyle.Alignment =
          DataGridViewContentAlignment.MiddleCenter

        'pinta de amarelo a linha Registro ZERO
        If sNotasVi <> "" Then
            ' Row 4 is painted yellow only while sNotasVi holds text. Rows 0 and 5 always get the
            ' Moccasin colour.
            DGVOpen.Rows(4).DefaultCellStyle.BackColor = Color.Yellow
        End If

        DGVOpen.Rows(0).Selected = False
        DGVOpen.Rows(0).DefaultCellStyle.BackColor = Color.Moccasin
        DGVOpen.Rows(5).DefaultCellStyle.BackColor = Color.Moccasin
    End Sub
#End Region

    Private Sub btnApagarOper_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnApagarOper.GotFocus
        ' The button turns lime while it has focus, so keyboard navigation makes it visible before
        ' Enter triggers a delete.
        btnApagarOper.BackColor = Color.Lime
    End Sub

    Private Sub btnApagarOper_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnApagarOper.LostFocus
        ' Restores the standard control colour when focus leaves, undoing the GotFocus highlight.
        btnApagarOper.BackColor = SystemColors.Control
    End Sub

End Class
