''' <summary>
''' Shows a pending-issues screen for the current exercise: a summary grid of logged records, a
''' notice listing notes to change, and per-market lists of items, each with a coloured explanation
''' panel. All data comes from shared variables and tables that this form reads and overwrites
''' (tbRegist, tbReClon, tbItemAt, tbNoAdeq, tbAClone, sNotasVi, sCrAtualizado, sOndeVai), so other
''' code must fill them before the form opens. On load, and when the records button is clicked, it
''' calls VER_REGISTROS_LANCADOS only while sCrAtualizado is "nao". It then pushes a status message
''' to F6SuaConta and redraws the summary grid. The market buttons filter tbItemAt into tbAClone and
''' show it in the single grid DGVOpen. btnIrPara opens a correction form chosen by the current
''' panel title, then closes this and related forms.
''' </summary>
Public Class F1Pendencias

    Private Sub F1Pendencias_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The window position comes from the shared iXX and iYY values, so whatever set them last
        ' decides where the form appears.
        Me.Location = New Point(iXX, iYY)

        LbPesoa.Text = sPessoa

        ' The count is kept in the shared iCnNAdeq rather than a local. The form is 100 pixels
        ' taller only when tbNoAdeq has rows to report.
        iCnNAdeq = tbNoAdeq.Rows.Count
        If iCnNAdeq = 0 Then
            Me.Size = New Size(674, 355)
        Else
            Me.Size = New Size(674, 455)
            ' "não há." is both the starting text and the marker for an empty list. The first
            ' match replaces it, and later matches are appended after ", ". For example, rows
            ' ("101","B"), ("102","F") and ("103","B") give a BOVESPA list of "101, 103" and a
            ' FUTURO list of "102".
            Dim sNAdF As String = "não há."
            Dim sNAdB As String = "não há."
            For u As Integer = 0 To iCnNAdeq - 1
                ' Only the exact text "B" in column 1 counts as BOVESPA. Any other value,
                ' including an empty one, lands in the FUTURO list.
                If tbNoAdeq.Rows.Item(u).Item(1).ToString = "B" Then
                    If sNAdB = "não há." Then
                        sNAdB = tbNoAdeq.Rows.Item(u).Item(0).ToString
                    Else
                        sNAdB = sNAdB & ", " & tbNoAdeq.Rows.Item(u).Item(0).ToString
                    End If
                Else
                    If sNAdF = "não há." Then
                        sNAdF = tbNoAdeq.Rows.Item(u).Item(0).ToString
                    Else
                        sNAdF = sNAdF & ", " & tbNoAdeq.Rows.Item(u).Item(0).ToString
                    End If
                End If
            Next
            TBNotasQ.Text = _
    "NOTA(S) QUE PRECISA(M) SER ALTERADA(S)  -  pois mudou o nome de Item/Ativo c/ Day-Trade em ""Adequar Itens/Ativos""" & vbCrLf & _
    "Notas de BOVESPA:  " & sNAdB & vbCrLf & _
    "Notas de FUTURO:  " & sNAdF
        End If

        ' The refresh runs only when sCrAtualizado is the literal "nao". With Maximum 2 and one
        ' PerformStep, the bar stops half full. The Refresh calls and the short Sleep let the bar
        ' paint, because the work that follows runs on the UI thread.
        If sCrAtualizado = "nao" Then

            F6Processando.ProgressBar1.Value = 0
            F6Processando.ProgressBar1.Step = 1
            F6Processando.ProgressBar1.Maximum = 2
            F6Processando.Text = "Atualizando ..."
            F6Processando.Show()
            F6Processando.ProgressBar1.Refresh()
            System.Threading.Thread.Sleep(50)

            F6Processando.ProgressBar1.PerformStep()
            F6Processando.ProgressBar1.Refresh()

            VER_REGISTROS_LANCADOS()

            ' MOSTRA_INFORMACAO reads tbRegist rows 4 and 5. It is called after
            ' VER_REGISTROS_LANCADOS so it sees those rows as they stand after that call.
            Call MOSTRA_INFORMACAO()

            F6Processando.Close()

        End If

        ' This runs whether or not the refresh above happened, so the summary grid is always
        ' rebuilt on opening.
        Call MOSTRA_REGISTROS()

        ' This runs after MOSTRA_REGISTROS so the caller can hide a button shown there. The flag is
        ' cleared so it affects only this opening.
        If sMostBtn = "nao" Then btnUsarCr.Visible = False
        sMostBtn = ""

    End Sub

    ''' <summary>
    ''' The two other forms close first, then this one, and F6SuaConta is shown last.
    ''' </summary>
    Private Sub btnUsarCr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUsarCr.Click
        F5Apuracao.Close()
        F5Simular.Close()
        Me.Close()
        F6SuaConta.Show()
    End Sub

    Private Sub btnVioladas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVioladas.Click
        Call MOSTRA_NOTAS_VIOLADAS()
    End Sub

    Private Sub btnRegistros_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegistros.Click

        ' MOSTRA_REGISTROS, called at the end of this handler, sets btnUsarCr's visibility again
        ' from sNotasVi.
        btnUsarCr.Visible = False

        If sCrAtualizado = "nao" Then

            F6Processando.ProgressBar1.Value = 0
            F6Processando.ProgressBar1.Step = 1
            F6Processando.ProgressBar1.Maximum = 2
            F6Processando.Text = "Atualizando ..."
            F6Processando.Show()
            F6Processando.ProgressBar1.Refresh()
            System.Threading.Thread.Sleep(50)

            F6Processando.ProgressBar1.PerformStep()
            F6Processando.ProgressBar1.Refresh()

            VER_REGISTROS_LANCADOS()

            Call MOSTRA_INFORMACAO()

            F6Processando.Close()

        End If

        MOSTRA_REGISTROS()

    End Sub

    ''' <summary>
    ''' The button on F6SuaConta is disabled first, so it ends up enabled only in the single case
    ''' where both checks pass. tbRegist rows hold their values as text in column 1.
    ''' </summary>
    Private Sub MOSTRA_INFORMACAO()

        F6SuaConta.btnUsarC.Enabled = False

        ' The row-4 value passes through BCcl.DK before being compared with "- - -". Any other
        ' result takes the invalid-notes branch, whatever row 5 holds.
        If BCcl.DK(tbRegist.Rows(4).Item(1).ToString) = "- - -" Then
            ' não tem violadas

            If tbRegist.Rows(5).Item(1).ToString = "0" Then
                ' não há pendências
                F6SuaConta.btnUsarC.Enabled = True
                ' Row 5 must be exactly "0" for this branch. Otherwise its text is shown as the
                ' count of pending items.
                F6SuaConta.LbInform.Text = " Não há pendências neste Exercício "
            Else
                ' há pendências
                F6SuaConta.LbInform.Text = " Nº de pendências na Posição Final da Carteira:  " & tbRegist.Rows(5).Item(1).ToString & "  "
            End If
        Else
            F6SuaConta.LbInform.Text = " Há notas inválidas.  Veja ""Pendências"" "
        End If

    End Sub

    ''' <summary>
    ''' The list in sNotasVi is shown as it stands, after the fixed instructions and heading. An
    ''' empty list leaves the heading with nothing under it.
    ''' </summary>
    Private Sub MOSTRA_NOTAS_VIOLADAS()
        LbTituloEX.Text = "Notas Inválidas"
        LbExplica.Text = "Por favor, anote os números das notas relacionadas abaixo, em seguida para acessar as notas e corrigí-las, no menu, clique em: --> ""Inserir dados"" --> ""BOVESPA..."" ou ""BM FUTURO...""," & vbCrLf & vbCrLf & _
        "Ao acessar cada nota relacionada, clique no aviso ""Nota Inválida"", que está com a cor preta, em seguida escolha a opção ""Reinserir corrigindo""." & vbCrLf & vbCrLf & "NOTAS INVÁLIDAS/VIOLADAS" & vbCrLf & sNotasVi
    End Sub

    ''' <summary>
    ''' The grid is refilled first. An empty sNotasVi hides the invalid-notes button and shows
    ''' btnUsarCr. A non-empty one does the reverse and adds one hint line to the explanation.
    ''' </summary>
    Private Sub MOSTRA_REGISTROS()
        Dim sEx As String = ""
        Call PREENCHER_DGV_Registros()
        If sNotasVi = "" Then
            btnVioladas.Visible = False
            btnUsarCr.Visible = True
            sEx = ""
        Else
            btnVioladas.Visible = True
            btnUsarCr.Visible = False
            sEx = vbCrLf & "Se houver notas inválidas/violadas clique em ""Ver notas inválidas""."
        End If
        Lb1.Text = "REGISTROS LANÇADOS"
        PanelEx.BackColor = Color.White
        LbTituloEX.Text = "Pendências"
        ' sOndeVai is reset to "A" here, the same value the share button uses, so leaving the
        ' market views restores the default.
        sOndeVai = "A"
        LbExplica.Text = "Se houver pendências, estas poderão ser resolvidas com a ajuda do Assistente. " & vbCrLf & vbCrLf & "Primeiramente resolva as pendências de Opções e de Termo, porque muitas vezes, apenas fazendo estes consertos já resolve as pendências do à Vista. " & vbCrLf & vbCrLf & "Clique nos botões ""A"", ""O"", ""T"" ou ""F"", " & vbCrLf & "dependendo do Tipo de Mercado." & vbCrLf & sEx
    End Sub

    ''' <summary>
    ''' Each market button follows the same steps. It hides btnUsarCr, colours the panel, sets a
    ''' title that btnIrPara later matches, records the market letter in sOndeVai, picks the text
    ''' from one tbRegist row, and fills the grid.
    ''' </summary>
    Private Sub btnAcoes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAcoes.Click
        btnUsarCr.Visible = False
        PanelEx.BackColor = Color.LightYellow
        LbTituloEX.Text = "Ação VENDIDA na Carteira"
        sOndeVai = "A"
        ' Row 6 holds the count for sold shares. Only the literal text "0" gives the
        ' nothing-to-fix message.
        If tbRegist.Rows(6).Item(1).ToString = "0" Then
            LbExplica.Text = vbCrLf & "Não há AÇÃO vendida na Posição Final da Carteira, ou se houver, a mesma está alugada."
        Else
            LbExplica.Text = "Esta situação precisa ser corrigida." & vbCrLf & vbCrLf & "1) Pode estar faltando registrar alguma operação, ou " & vbCrLf & "2) a Posição Inicial ainda não foi lançada, ou " & vbCrLf & "3) pode ser que a venda do À Vista seja uma Liquidação de Termo, use o ""Assistente"" para fazer a mudança, ou" & vbCrLf & "4) compare o nome da Ação nas notas PDF com o nome inserido; talvez falta ""Adequar Itens/Ativos"", ou" & vbCrLf & "5) a Ação pode estar " & _
        " alugada. Para corrigir vá na tela ""Apuração da Carteira"", clique na linha da Ação, para selecioná-la, e marque a caixa ""...é Ação alugada""."
        End If
        Call PREENCHER_DGVOpen_Opcoes_e_aVista("VISTA")
        Dim iCntA As Integer = 0
        ' The label depends on tbAClone after filtering, so it reflects what the grid shows, not
        ' the tbRegist count.
        iCntA = tbAClone.Rows.Count
        If iCntA = 0 Then
            Lb1.Text = "NÃO HÁ NEGOCIADAS A VISTA"
        Else
            Lb1.Text = "NEGOCIADAS A VISTA"
        End If
    End Sub

    Private Sub btnOpcoes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpcoes.Click
        btnUsarCr.Visible = False
        PanelEx.BackColor = Color.LightGreen
        LbTituloEX.Text = "Opção após exercício"
        sOndeVai = "O"
        ' Row 7 holds the count of expired options.
        If tbRegist.Rows(7).Item(1).ToString = "0" Then
            LbExplica.Text = vbCrLf & "Não há OPÇÃO, ""comprada"" ou ""vendida"", com a Data de Vencimento expirada na Posição Final da Carteira."
        Else
            LbExplica.Text = "Esta situação precisa ser corrigida. " & vbCrLf & vbCrLf & "1) Pode estar faltando registrar alguma operação, ou " & vbCrLf & "2) a Posição Inicial ainda não foi registrada, ou " & vbCrLf & "3) talvez falta ""Adequar Itens/Ativos""." & vbCrLf & vbCrLf & "Se uma opção ""micou"" ou ""foi realizada"", não haverá nota de corretagem, e neste caso será preciso criar uma operação fictícia para zerar a quantidade daquela opção na Carteira. Use o ""Assistente"" para ajudá-lo nesta tarefa."
        End If
        Call PREENCHER_DGVOpen_Opcoes_e_aVista("OPCAO")
        Dim iCntA As Integer = 0
        iCntA = tbAClone.Rows.Count
        If iCntA = 0 Then
            Lb1.Text = "NÃO HÁ OPÇÕES NEGOCIADAS"
        Else
            Lb1.Text = "OPÇÕES NEGOCIADAS"
        End If
    End Sub

    Private Sub btnTermos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTermos.Click
        btnUsarCr.Visible = False
        PanelEx.BackColor = Color.Wheat
        LbTituloEX.Text = "Termo após o vencimento"
        sOndeVai = "T"
        ' Row 8 holds the count of expired forward contracts.
        If tbRegist.Rows(8).Item(1).ToString = "0" Then
            LbExplica.Text = vbCrLf & "Não há TERMO com a Data de Vencimento expirada na Posição Final da Carteira."
        Else
            LbExplica.Text = "Esta situação precisa ser corrigida." & vbCrLf & vbCrLf & "O Termo que não é encerrado até a Data de Vencimento, permanecerá aberto indevidamente na Carteira." & vbCrLf & vbCrLf & "Temos duas situações possíveis:" & vbCrLf & "1) Termo liquidado (vendeu), ou" & vbCrLf & "2) Termo pago (ficou com a ação)." & vbCrLf & vbCrLf & "Nos dois casos você precisa encerrar o Termo que está aberto. Acesse o formulário BOVESPA e use o ""Assistente"" para ajudá-lo nesta tarefa."
        End If
        Call PREENCHER_DGVOpen_Opcoes_e_aVista("TERMO")
        Dim iCntA As Integer = 0
        iCntA = tbAClone.Rows.Count
        If iCntA = 0 Then
            Lb1.Text = "NÃO HÁ TERMOS"
        Else
            Lb1.Text = "TERMOS REGISTRADOS"
        End If
    End Sub

    Private Sub btnFuturo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFuturo.Click
        btnUsarCr.Visible = False
        PanelEx.BackColor = Color.LavenderBlush
        LbTituloEX.Text = "Futuro após o vencimento"
        sOndeVai = "F"
        ' Row 9 holds the count of expired futures items. The panel colour matches the row colour
        ' that PREENCHER_DGVOpen_Opcoes_e_aVista uses for "FUTURO".
        If tbRegist.Rows(9).Item(1).ToString = "0" Then
            LbExplica.Text = vbCrLf & "Não há item do FUTURO com a Data de Vencimento expirada na Posição Final da Carteira."
        Else
            LbExplica.Text = "Esta situação precisa ser corrigida. " & vbCrLf & vbCrLf & "Verifique se estão corretos os nomes em ""Adequar Itens/Ativos""." & vbCrLf & vbCrLf & "O Item/Ativo do mercado Futuro que não é encerrada até a Data de Vencimento, permanecerá indevidamente na Carteira do investidor."
        End If
        Call PREENCHER_DGVOpen_Opcoes_e_aVista("FUTURO")
        Dim iCntA As Integer = 0
        iCntA = tbAClone.Rows.Count
        If iCntA = 0 Then
            Lb1.Text = "FUTURO - SEM NEGÓCIOS"
        Else
            Lb1.Text = "FUTURO"
        End If
    End Sub

    Private Sub btnRegistros_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRegistros.MouseHover
        ' All the buttons share the single label lbMerca. Each hover handler moves it beside its
        ' own button at a fixed Y, and each leave handler hides it.
        lbMerca.Location = New Point(334, 72)
        lbMerca.Visible = True
        lbMerca.Text = "Registros"
    End Sub
    Private Sub btnRegistros_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRegistros.MouseLeave
        lbMerca.Visible = False
    End Sub

    Private Sub btnAcoes_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAcoes.MouseHover
        lbMerca.Location = New Point(334, 196)
        lbMerca.Visible = True
        lbMerca.Text = "À Vista"
    End Sub
    Private Sub btnAcoes_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAcoes.MouseLeave
        lbMerca.Visible = False
    End Sub

    Private Sub btnOpcoes_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOpcoes.MouseHover
        lbMerca.Location = New Point(334, 218)
        lbMerca.Visible = True
        lbMerca.Text = "Opção"
    End Sub
    Private Sub btnOpcoes_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOpcoes.MouseLeave
        lbMerca.Visible = False
    End Sub

    Private Sub btnTermos_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTermos.MouseHover
        lbMerca.Location = New Point(334, 240)
        lbMerca.Visible = True
        lbMerca.Text = "Termo"
    End Sub
    Private Sub btnTermos_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTermos.MouseLeave
        lbMerca.Visible = False
    End Sub

    Private Sub btnFuturo_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFuturo.MouseHover
        lbMerca.Location = New Point(334, 272)
        lbMerca.Visible = True
        lbMerca.Text = "Futuro"
    End Sub
    Private Sub btnFuturo_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFuturo.MouseLeave
        lbMerca.Visible = False
    End Sub

    ''' <summary>
    ''' tbAClone takes tbItemAt's columns but none of its rows. It receives only the rows whose
    ''' column 0 begins with the market text, since InStr returns 1 only for a match at the first
    ''' character. For example, a value with "OPCAO" further in gives a result above 1 and is left
    ''' out.
    ''' </summary>
    Private Sub PREENCHER_DGVOpen_Opcoes_e_aVista(ByVal Mercado As String)
        tbAClone = tbItemAt.Clone
        tbAClone.Clear()
        iCntIA = tbItemAt.Rows.Count
        If iCntIA > 0 Then
            For i As Integer = 0 To iCntIA - 1 Step 1
                If InStr(tbItemAt.Rows.Item(i).Item(0).ToString, Mercado) = 1 Then
                    tbAClone.Rows.Add(tbItemAt.Rows(i).ItemArray)
                End If
            Next
            Dim iCnA As Integer = 0
            iCnA = tbAClone.Rows.Count
            If iCnA > 0 Then
                Dim tbA2 As New DataTable("tbA2")
                tbA2 = tbAClone.Clone
                tbA2.Clear()
                ' Options and forward contracts are sorted by expiry. The other markets are sorted
                ' by the "Posição" column.
                If Mercado = "TERMO" Or Mercado = "OPCAO" Then
                    Dim sDVenc5 As String = ""
                    For g As Integer = 0 To iCnA - 1
                        tbA2.Rows.Add(tbAClone.Rows.Item(g).ItemArray)
                        ' tbA2 was cleared, so row g is the row just added. Rewriting column 1
                        ' from day-first to year-first text makes a plain string sort
                        ' chronological. Day-first text would put the 31st of an early month after
                        ' the 1st of a later one.
                        sDVenc5 = tbA2.Rows.Item(g).Item(1).ToString
                        If IsDate(sDVenc5) Then
                            sDVenc5 = Format(CDate(sDVenc5), "yyyy/MM/dd")
                            tbA2.Rows.Item(g).Item(1) = sDVenc5
                        End If
                    Next
                    ' The grid is bound before the sort is set. Because the grid shows
                    ' DefaultView, its rows come out in sorted order. The loop below copies them
                    ' back in that order to rebuild tbAClone.
                    DGVOpen.DataSource = tbA2
                    tbA2.DefaultView.Sort = "DataVenc ASC"
                    tbAClone.Clear()
                    Dim k As Integer = 0
                    ' DTt has six slots, indexes 0 to 5, so exactly the first six grid cells of
                    ' each row are copied. The date in cell 1 is turned back into day-first text
                    ' so the final grid shows the usual format.
                    Dim DTt(5) As String
                    For R As Integer = 0 To iCnA - 1 Step 1
                        k = 0
                        Do
                            DTt(k) = (DGVOpen.Rows.Item(R).Cells(k).Value).ToString
                            If k = 1 Then
                                If IsDate(DTt(1)) Then
                                    DTt(1) = Format(CDate(DTt(1)), "dd/MM/yyyy")
                                End If
                            End If
                            k = k + 1
                        Loop While k < 6
                        tbAClone.Rows.Add(DTt)
                    Next
                    ' tbA2 is emptied only after its rows have been copied into tbAClone. The grid
                    ' is rebound to tbAClone below.
                    tbA2.Clear()
                Else
                    For y As Integer = 0 To iCnA - 1 Step 1
                        tbA2.Rows.Add(tbAClone.Rows.Item(y).ItemArray)
                    Next
                    DGVOpen.DataSource = tbA2
                    tbA2.DefaultView.Sort = "Posição ASC"
                    tbAClone.Clear()
                    Dim k As Integer = 0
                    Dim DTt(5) As String
                    For R As Integer = 0 To iCnA - 1 Step 1
                        k = 0
                        Do
                            DTt(k) = (DGVOpen.Rows.Item(R).Cells(k).Value).ToString
                            k = k + 1
                        Loop While k < 6
                        tbAClone.Rows.Add(DTt)
                    Next
                    tbA2.Clear()
                End If
            End If
        End If
        ' Clearing DataSource first unbinds the sorted tbA2 view before tbAClone is bound. The
        ' fixed widths assume at least five columns, and column 5 is hidden for "VISTA" and
        ' "OPCAO" only.
        DGVOpen.DataSource = Nothing
        DGVOpen.DataSource = tbAClone
        DGVOpen.RowHeadersWidth = 20
        DGVOpen.Columns(0).Width = 82
        DGVOpen.Columns(1).Width = 70
        DGVOpen.Columns(2).Width = 96
        DGVOpen.Columns(3).Width = 62
        DGVOpen.Columns(4).Width = 55
        If Mercado = "VISTA" Or Mercado = "OPCAO" Then
            DGVOpen.Columns(5).Visible = False
        End If
        ' The first row is unselected so no row looks highlighted when the list appears.
        If DGVOpen.Rows.Count > 0 Then DGVOpen.Rows(0).Selected = False
        DGVOpen.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DGVOpen.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ' The inner loop exits after its first cell, so each row's style is set once. The colour
        ' follows the market and matches the panel colour set by the calling button.
        For Each Nrow As DataGridViewRow In DGVOpen.Rows
            If Not Nrow.IsNewRow Then
                For Each Cell As DataGridViewCell In Nrow.Cells
                    With DGVOpen.Rows(Nrow.Index).DefaultCellStyle
                        If Mercado = "VISTA" Then
                            .BackColor = Color.LightYellow
                        ElseIf Mercado = "OPCAO" Then
                            .BackColor = Color.LightGreen
                        ElseIf Mercado = "TERMO" Then
                            .BackColor = Color.Wheat
                        Else
                            .BackColor = Color.LavenderBlush
                        End If
                    End With
                    Exit For
                Next
            End If
        Next
        DGVOpen.Refresh()
    End Sub

    ''' <summary>
    ''' The summary grid shows tbReClon and indexes rows 0, 4 and 5 directly, so that table needs at
    ''' least six rows. Row 4 turns yellow only when sNotasVi is not empty.
    ''' </summary>
    Private Sub PREENCHER_DGV_Registros()
        DGVOpen.DataSource = tbReClon
        DGVOpen.RowHeadersWidth = 20
        DGVOpen.Columns(0).Width = 228
        DGVOpen.Columns(1).Width = 136
        DGVOpen.Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DGVOpen.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        If sNotasVi <> "" Then DGVOpen.Rows(4).DefaultCellStyle.BackColor = Color.Yellow
        DGVOpen.Rows(0).Selected = False
        DGVOpen.Rows(0).DefaultCellStyle.BackColor = Color.Moccasin
        DGVOpen.Rows(5).DefaultCellStyle.BackColor = Color.Moccasin
    End Sub

    Private Sub btnIrPara_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIrPara.Click

        ' A third row in tbCentss with "N" in column 0 blocks the jump with a message. Fewer than
        ' three rows skips this check.
        If tbCentss.Rows.Count > 2 Then
            If tbCentss.Rows.Item(2).Item(0).ToString = "N" Then
                MsgBox("Este Exercício tem um pedido de créditos FORMULADO em andamento." & vbCrLf & vbCrLf & _
                "Alguns BOTÕES FICAM DESATIVADOS se houver pedido em andamento." & vbCrLf & vbCrLf & _
                "Acesse ""Usar créditos..."" " & " para " & " ""Refazer o pedido...""  ou  ""Cancelar pedido"".")
                Exit Sub
            End If
        End If

        ' The target form is chosen from the panel title text, so the titles set in the market
        ' buttons must match these cases exactly. "Futuro após o vencimento" opens
        ' F3NCorretagem_2. Every other title, including "Pendências" and "Notas Inválidas", falls
        ' to F3NCorretagem.
        Select Case LbTituloEX.Text
            Case "Ação VENDIDA na Carteira"
                F3NCorretagem.Show()
                F3NCorretagem.BOTAO_ASSISTENTE()
            Case "Opção após exercício"
                F3NCorretagem.Show()
                F3NCorretagem.BOTAO_ASSISTENTE()
            Case "Termo após o vencimento"
                F3NCorretagem.Show()
                F3NCorretagem.BOTAO_ASSISTENTE()
            Case "Futuro após o vencimento"
                F3NCorretagem_2.Show()
                F3NCorretagem_2.BOTAO_ASSISTENTE()
            Case Else
                F3NCorretagem.Show()
                F3NCorretagem.BOTAO_ASSISTENTE()
        End Select

        ' The correction form is shown before F6SuaConta, F5Apuracao, F5Simular and this form are
        ' closed.
        F6SuaConta.Close()
        F5Apuracao.Close()
        F5Simular.Close()
        Me.Close()

    End Sub

End Class
