Option Explicit On
Option Compare Binary
Option Strict On
Imports System.Drawing.Printing

Partial Public Class F5Apuracao
    Inherits System.Windows.Forms.Form

    '=========  ROTINAS PARA A IMPRESSÃO DO RELATÓRIO DE REALIZAÇÕES  ======================================================================
    Private Sub pd0_PrintPage(ByVal sender As Object, ByVal e As Printing.PrintPageEventArgs) Handles pd0.PrintPage
        EXECUTAR_RELATORIO_REALIZACOES(e)
    End Sub
    ''' <summary>
    ''' Both print documents go through the same routine, so the report layout is defined in one
    ''' place.
    ''' </summary>
    Private Sub pd0_pdf_PrintPage(ByVal sender As Object, ByVal e As Printing.PrintPageEventArgs) Handles pd0_pdf.PrintPage
        EXECUTAR_RELATORIO_REALIZACOES(e)
    End Sub
    ''' <summary>
    ''' Returns an offset chosen only from the text length, with a leading minus sign taking 2 off.
    ''' Example: "1234" gives 28 and "-123" gives 26. Empty text gives 6, and text longer than 14
    ''' characters gives 6, or 4 when it starts with a minus.
    ''' </summary>
    Private Function POSICIONAR_O_VALOR(ByVal sTEX As String) As Integer
        Dim iLe As Integer = 0
        Dim iTam As Integer
        iTam = Len(sTEX)
        If iTam > 0 Then
            If Microsoft.VisualBasic.Left(sTEX, 1) = "-" Then
                iLe = 2
            End If
            Select Case iTam
                Case 1
                    Return 9 - iLe
                Case 2
                    Return 15 - iLe
                Case 3
                    Return 21 - iLe
                Case 4
                    Return 28 - iLe
                Case 5
                    Return 31 - iLe
                Case 6
                    Return 37 - iLe
                Case 7
                    Return 43 - iLe
                Case 8
                    Return 49 - iLe
                Case 9
                    Return 52 - iLe
                Case 10
                    Return 58 - iLe
                Case 11
                    Return 64 - iLe
                Case 12
                    Return 67 - iLe
                Case 13
                    Return 73 - iLe
                Case 14
                    Return 80 - iLe
            End Select
        End If
        Return 6 - iLe
    End Function

    Private Sub btPDFRea_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPDFRea.Click
        ' Reset so each print run starts counting lines from zero.
        iLinhasImpressas = 0
        If tbLPrejF.Rows.Count = 0 Then
            MsgBox("Para imprimir/salvar é preciso fazer a ""Apuração da Carteira"". " &
                   vbCrLf & vbCrLf & "Clique no botão --> ""Fazer a Apuração de Resultados""        ", , "Imprimir/Salvar relatórios")
            Exit Sub
        End If
        If RAnalitico.Checked = True Then        'SE ESTÁ VISIVEL O DGV REALIZACOES ANALITICO, IMPRIME PDF ANALITICO
            iCntReal = tbRealiz.Rows.Count
            If iCntReal = 0 Then
                MsgBox("Não há Realizações.  ", , "Salvar PDF de Realizações")
                Exit Sub
            End If
            sTitulo = "Relação das Realizações  -  L/P Analítico"
            MsgBox("Salvando em PDF o relatório  ""ANALÍTICO"".", MsgBoxStyle.Information, "Relatório Analítico")
        Else
            iCntReSi = tbRealSi.Rows.Count                 'CONTEM AS REALIZAções SINTÉTICO
            If iCntReSi = 0 Then
                MsgBox("Não há Realizações.  ", , "Salvar PDF de Realizações")
                Exit Sub
            End If
            sTitulo = "Relação das Realizações  -  L/P Sintético"
            MsgBox("Salvando em PDF o relatório  ""SINTÉTICO"".", MsgBoxStyle.Information, "Relatório Sintético")
        End If
        ' The label text must match exactly, including the two spaces on each side, or printing is
        ' refused.
        If LbConclu.Text = "  Apuração concluida  " Then         'SÓ EXECUTA SE JÁ CONCLUIU TODA A APURAÇÃO
            Dim dlg0PDF As New PrintDialog    'CRIA NOVO OBJETO PRINTDIALOG: dlg0PDF , PARA A IMPRESSÃO DO RELATÓRIO DE REALIZAÇÕES DURANTE O EXERCICIO
            Dim pdfsett0 As New PrinterSettings    'DECLARA pdfsett0 COMO UMA DECLARAÇÃO DE OBJETO PRINTERSETTINGS.
            dlg0PDF.Document = pd0_pdf

            If RAnalitico.Checked = True Then
                dlg0PDF.Document.DocumentName = "Realizacoes_Analitico_" & sArqSXml
            Else
                dlg0PDF.Document.DocumentName = "Realizacoes_Sintetico_" & sArqSXml
            End If

            ' The printer is chosen by name. If no printer with that name is installed, Print
            ' throws and the catch shows the message about that printer instead.
            pdfsett0.PrinterName = "CutePDF Writer"   'NA LISTA DE IMPRESSORAS, SELECIONA: "CutePDF Writer".
            pdfsett0.PrintToFile = False               'desmarca a opção de imprimir para arquivo .
            pd0_pdf.PrinterSettings = pdfsett0
            Try
                pd0_pdf.Print()      'Salvar EM PDF 
            Catch ex As Exception
                ' The full exception text is kept in sQlqCois before the message is shown.
                sQlqCois = ex.ToString
                MENSAGEM_SOBRE_CUTEPDFWRITER()
                Exit Sub
            End Try
        Else
            MENSAGEM_NAO_EXECUTOU_NAO_CONVALIDOU()
            Exit Sub
        End If
    End Sub
    '=============  FIM DO RELATÓRIO DE REALIZAÇÕES  ==========================================================================================

    Private Sub ComboBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CBDtLimi.KeyPress
        ' Swallowing every key keeps typed text out of the date box, so the limit date comes from
        ' the list items.
        e.Handled = True
    End Sub

    Private Sub btnParaQ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnParaQ.Click
        MsgBox("Se este Exercício tem uma quantidade muito grande de operações, e isto está dificultando " &
               "a resolver as pendências, você poderá selecionar uma ""Data Limite"" anterior à 31 de dezembro, " &
               "e desta maneira você vai fazer a Apuração de um período menor do que um ano. " & vbCrLf & vbCrLf &
               "Fazendo assim você poderá ir avançando a ""Data Limite"", e mês a mês resolvendo as pendências, " &
               "até concluir o Exercício em dezembro.", MsgBoxStyle.Information, "DATA LIMITE DA APURAÇÃO DE RESULTADOS")
    End Sub

    Private Sub CBDtLimi_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBDtLimi.SelectedIndexChanged
        tbCentss.Rows(5).Item(0) = CBDtLimi.Text      'DATA LIMITE PARA O CÁLCULO
        sDtLimit = CBDtLimi.Text
        ' Only the working date is capped at today; row 5 of tbCentss keeps the date as chosen in
        ' the list.
        If CDate(sDtHoje) < CDate(sDtLimit) Then
            sDtLimit = sDtHoje
        End If
    End Sub

    Private Sub btnLiberar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLiberar.Click
        ' Order matters: results are cleared and marked out of date before LOAD_APURACAO rebuilds
        ' them, and the list is opened only afterwards so the user can pick the new limit date.
        LIMPAR_TABELAS_DE_RESULTADOS()     'LIMPAR TABELAS DE RESULTADO DA APURAÇÃO
        sCrAtualizado = "nao"
        LOAD_APURACAO()                    'REPROCESSAR A APURAÇÃO 
        CBDtLimi.DroppedDown = True        'ABRE A COMBOBOX NA LINHA SELECIONÁVEL 
    End Sub

    Private Sub RAnalitico_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RAnalitico.CheckedChanged
        'RADIOBOTÕES RELAÇÃO DAS REALIZAÇÕES ANALÍTICA E SINTÉTICA CONTEM AS REALIZAçÕES DO ANO DAS OPERAÇÕES COM VENDAS NA BOLSA 
        If RAnalitico.Checked = True Then           'CONTEM AS REALIZAções ANALÍTICAS 
            ' The guard skips rebinding when the analytic view is already shown; RSintetico has no
            ' such guard and rebinds each time it is checked.
            If LbTitulo5.Text = "Relação das Realizações  -  L/P Analítico" Then Exit Sub    'VERIFICA SE O RADIOBUTTON JÁ FOI TRABALHADO OU CARREGADO
            LbTitulo5.Text = "Relação das Realizações  -  L/P Analítico"    'MUDA O TEXTO DO TITULO DO RADIOBUTTON PARA O FOCO
            LbReaDt.Text = "Data da Realização"      'MUDA O TEXTO DO TITULO DO RADIOBUTTON PARA O FOCO
            LbReaNt.Text = "Nota"                    'MUDA O TEXTO DO TITULO DO RADIOBUTTON PARA O FOCO
            DGV4.DataSource = tbRealiz
            ANALITICO_E_SINTETICO()
            iCntReal = tbRealiz.Rows.Count
            ' Rows(0) on an empty grid would throw, hence the count check before clearing the
            ' default selection of the first row.
            If iCntReal > 0 Then
                DGV4.Rows(0).Selected = False
            End If
        End If
    End Sub

    Private Sub RSintetico_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RSintetico.CheckedChanged
        ' CheckedChanged also fires when a button is cleared, so only the newly checked button
        ' does any work.
        If RSintetico.Checked = True Then   'CONTEM AS REALIZAções SINTÉTICO
            LbTitulo5.Text = "Relação das Realizações  -  L/P Sintético"    'MUDA O TEXTO DO TITULO DO RADIOBUTTON PARA O FOCO
            LbReaDt.Text = "Mês da Realização"           'MUDA O TEXTO DO TITULO DO RADIOBUTTON PARA O FOCO
            LbReaNt.Text = "Quant. Operaç."              'MUDA O TEXTO DO TITULO DO RADIOBUTTON PARA O FOCO
            DGV4.DataSource = tbRealSi
            ANALITICO_E_SINTETICO()
            iCntReSi = tbRealSi.Rows.Count
            ' Same count check as in the analytic view before touching Rows(0).
            If iCntReSi > 0 Then
                DGV4.Rows(0).Selected = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Indexes columns 0 to 10, so both tbRealiz and tbRealSi must supply at least 11 columns. It
    ''' is called after each DataSource change so the widths and alignment reach the columns of the
    ''' newly bound table.
    ''' </summary>
    Private Sub ANALITICO_E_SINTETICO()
        DGV4.RowHeadersWidth = 24     ' (0 somente os nrs sequenciais da linha) ALT DAS COLUNAS
        DGV4.Columns(0).Width = 72   'DTREALIZ          LP SINTETICO até NT QTDADEOPERAÇÕES
        DGV4.Columns(1).Width = 65   'INVESTIMENTO      LP SINTETICO até NT QTDADEOPERAÇÕES
        DGV4.Columns(2).Width = 108  'TPCOMPRA          LP SINTETICO até NT QTDADEOPERAÇÕES
        DGV4.Columns(3).Width = 75   'QTDADE REALIZADA  LP SINTETICO até NT QTDADEOPERAÇÕES
        DGV4.Columns(4).Width = 75   'CUSTO MEDIO COMPR LP SINTETICO até NT QTDADEOPERAÇÕES
        DGV4.Columns(5).Width = 66   'VL PAGO/REALIZADO LP SINTETICO até NT QTDADEOPERAÇÕES
        DGV4.Columns(6).Width = 66   'VL LUCRO PREJUIZO LP SINTETICO até NT QTDADEOPERAÇÕES
        DGV4.Columns(7).Width = 14   'BR                LP SINTETICO até NT QTDADEOPERAÇÕES
        DGV4.Columns(8).Width = 75   'QTD ANTERIOR      LP ANALITICO atp NT
        DGV4.Columns(9).Width = 66   'VL P/A ESTA       LP ANALITICO atp NT
        DGV4.Columns(10).Width = 66  'VL MDA ANTERIOR   LP ANALITICO atp NT
        DGV4.Columns(7).DefaultCellStyle.BackColor = Color.LightGray
        DGV4.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight      'alinha valores à direita
        DGV4.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight      'alinha valores à direita
        DGV4.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight      'alinha valores à direita
        DGV4.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight      'alinha valores à direita
        DGV4.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight      'alinha valores à direita
        DGV4.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight      'alinha valores à direita
        DGV4.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight      'alinha valores à direita
    End Sub

    Private Sub btAtuCol_Click(sender As Object, e As EventArgs) Handles btAtuCol.Click

        TBoxIte1.Text = Trim(TBoxIte1.Text)
        TBoxIte2.Text = Trim(TBoxIte2.Text)

        ' Two empty fields pass this check; they then become "1" and "2", which differ.
        If (TBoxIte1.Text = TBoxIte2.Text) And (TBoxIte1.Text <> "") Then
            MsgBox("Digitou os dois campos IGUAIS !!!", MsgBoxStyle.Critical, "Tente novamente")
            TBoxIte1.Text = sSete1
            TBoxIte2.Text = sSete2
            Exit Sub
        End If

        Dim lOkGrav As String = "nao"

        If TBoxIte1.Text <> sSete1 Then
            If TBoxIte1.Text = "" Then
                lOkGrav = "sim"
                sSete1 = "1"
            Else
                Dim il As Integer
                Dim lAchou As String = "nao"
                For il = 0 To iCnObjet - 1
                    ' Only rows whose second column is "Objeto" count as valid codes. The match is
                    ' exact and case-sensitive, which is why the KeyPress handlers turn letters to
                    ' upper case.
                    If (tbObjeMF.Rows(il).Item(0).ToString = TBoxIte1.Text) And (tbObjeMF.Rows(il).Item(1).ToString = "Objeto") Then
                        lAchou = "sim"
                        sSete1 = TBoxIte1.Text
                        lOkGrav = "sim"
                        ' Setting the counter to the last index makes Next end the loop after this
                        ' pass, so the first matching row wins.
                        il = iCnObjet - 1
                    End If
                Next
                If lAchou = "nao" Then
                    MsgBox("O código digitado  -->  " & TBoxIte1.Text & vbCrLf & vbCrLf &
                                   "não está na lista de objetos do mercado FUTURO.", MsgBoxStyle.Information, "Tente novamente")
                    TBoxIte1.Text = sSete1
                    Exit Sub
                End If
            End If
        End If

        If TBoxIte2.Text <> sSete2 Then
            If TBoxIte2.Text = "" Then
                lOkGrav = "sim"
                ' An empty second field likewise becomes "2".
                sSete2 = "2"
            Else
                Dim ii As Integer
                Dim lAcho As String = "nao"
                For ii = 0 To iCnObjet - 1
                    If (tbObjeMF.Rows(ii).Item(0).ToString = TBoxIte2.Text) And (tbObjeMF.Rows(ii).Item(1).ToString = "Objeto") Then
                        lAcho = "sim"
                        sSete2 = TBoxIte2.Text
                        lOkGrav = "sim"
                        ' Same early exit as in the first loop: the first matching row wins.
                        ii = iCnObjet - 1
                    End If
                Next
                If lAcho = "nao" Then
                    MsgBox("O código digitado  -->  " & TBoxIte2.Text & vbCrLf & vbCrLf &
                                   "não está na lista de objetos do mercado FUTURO.", MsgBoxStyle.Information, "Tente novamente")
                    TBoxIte2.Text = sSete2
                    Exit Sub
                End If
            End If
        End If

        If lOkGrav = "sim" Then
            'SALVAR A ESCOLHA DE CÓDIGOS: SETE1 E SETE2 , NO ARQUIVO: XBolsa.SQLite, tabela: Centss na linha 7.
            'AO MUDAR QQ DOS 2 CÓDIGOS É PRECISO LIMPAR AS TABELAS DE RESULTADOS, E CARREGÁ-LAS NOVAMENTE
            tbCentss.Rows(7).Item(0) = sSete1 & " " & sSete2
            TBoxIte1.Text = sSete1     ' Devolve o código no campo da 1ª coluna, existente na tela 
            TBoxIte2.Text = sSete2     ' Devolve o código no campo da 2ª coluna, existente na tela 
            LbReaCF15.Text = "Comum Fut " & sSete1   'Muda os rótulos, com os códigos escolhidos.
            LbReaCF25.Text = "Comum Fut " & sSete2   'Muda os rótulos, com os códigos escolhidos.
            LbReaDF15.Text = "DTr Futuro " & sSete1  'Muda os rótulos, com os códigos escolhidos.
            LbReaDF25.Text = "DTr Futuro " & sSete2  'Muda os rótulos, com os códigos escolhidos.
            ' While tbLPrejF is empty, btPDFRea_Click refuses to print, so this clear keeps the
            ' old results from being printed until LOAD_APURACAO fills it again.
            tbLPrejF.Clear()
            LOAD_APURACAO()
        End If

    End Sub

    Private Sub TBoxIte1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TBoxIte1.KeyPress
        ' Letters, digits, backspace and space pass; anything else is dropped.
        If Not (Char.IsLetterOrDigit(e.KeyChar) Or (e.KeyChar = vbBack) Or (e.KeyChar = " ")) Then
            e.Handled = True
        ElseIf Char.IsLower(e.KeyChar) Then
            ' Writing through SelectedText inserts the upper-case letter at the caret, replacing
            ' any selection, so the original key is then discarded.
            TBoxIte1.SelectedText = Char.ToUpper(e.KeyChar)
            e.Handled = True
        End If
        ' Enter is already dropped by the first check; this moves focus to the next control as Tab
        ' would.
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub TBoxIte2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TBoxIte2.KeyPress
        If Not (Char.IsLetterOrDigit(e.KeyChar) Or (e.KeyChar = vbBack) Or (e.KeyChar = " ")) Then
            e.Handled = True
        ElseIf Char.IsLower(e.KeyChar) Then
            ' Same upper-case insertion as in the first code box.
            TBoxIte2.SelectedText = Char.ToUpper(e.KeyChar)
            e.Handled = True
        End If
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub CBConsid_CheckedChanged(sender As Object, e As EventArgs) Handles CBConsid.CheckedChanged
        'EXECUTA ATUALIZAÇÃO DO PARAMETRO F3>Fórmulas Cálculos>Opção 1>Atividade dtrda>opção Debend
        If CBConsid.Checked = True Then
            ' Reprocessing happens only when the stored flag really changes, so setting Checked to
            ' the value already saved does not rerun the apuração.
            If tbCentss.Rows(4).Item(0).ToString = "N" Then
                tbCentss.Rows(4).Item(0) = "S"
                LIMPAR_TABELAS_DE_RESULTADOS()     'LIMPAR TABELAS DE RESULTADO DA APURAÇÃO
                sCrAtualizado = "nao"
                LOAD_APURACAO()                    'REPROCESSAR A APURAÇÃO 
            End If
        Else
            ' Any stored value other than "N" counts as set here, while checking the box changes
            ' only an "N".
            If tbCentss.Rows(4).Item(0).ToString <> "N" Then
                tbCentss.Rows(4).Item(0) = "N"
                LIMPAR_TABELAS_DE_RESULTADOS()     'LIMPAR TABELAS DE RESULTADO DA APURAÇÃO
                sCrAtualizado = "nao"
                LOAD_APURACAO()                    'REPROCESSAR A APURAÇÃO 
            End If
        End If

    End Sub
End Class
