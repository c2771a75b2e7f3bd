' Turns a broker statement saved as plain text into categorized entries. The chosen file is
' normalized into tbLido. The user then names the broker and confirms the opening balance. Each
' line that starts with a date and carries money values is added to tbExtrat with a running
' balance, a type code and the broker code. Rows of that broker are then routed by type into
' tbDGrDes, tbDividR, tbJurosR and tbAluguR, and F3Despesas recomputes its totals. Radio buttons
' bind DGV1 to one of these tables or to tbCloneQ, which serves as both search result and scratch
' table, and pd0 prints a category page by page.
Imports System.Windows.Forms
Imports System.IO   'input output streams

Public Class F3Extrato

    ''' <summary>
    ''' Set to "sim" by TRATAR_DATA whenever it completes or replaces the year of a date.
    ''' </summary>
    Dim sAlterDt As String = "nao"
    ''' <summary>
    ''' Path and reader filled by the file picker. The reader is closed right after the dialog, and
    ''' later reads reopen the file from the path kept in TBoxArquivo.
    ''' </summary>
    Dim FileName As String
    Dim sr As StreamReader   ' An input output stream used for this form. 
    ''' <summary>
    ''' Row counts cached between handlers: iCntLido for tbLido, iCnClone for tbCloneQ, iCnExtra for
    ''' tbExtrat and iCnt3 for the category table shown. iCnt3 is also the number of rows
    ''' pd0_PrintPage prints, so printing uses the count of the view last opened. Most handlers
    ''' recount before use; RPesquisa_CheckedChanged and btnOK_Click use the stored iCnExtra as it
    ''' stands.
    ''' </summary>
    Dim iCntLido, iCnClone, iCnExtra, iCnt3 As Integer
    ''' <summary>
    ''' Recreated at the start of each PrintPage call and disposed at its end.
    ''' </summary>
    Dim printFont As Font
    ''' <summary>
    ''' Index of the next category row to print. It is reset to 0 before each print job and carries
    ''' over between PrintPage calls. A value of 0 also tells pd0_PrintPage to draw the first-page
    ''' header.
    ''' </summary>
    Dim iLinhasImpressas As Integer
    ''' <summary>
    ''' Both totals are copied as formatted text from TBoxTDeb and TBoxTCre when printing starts,
    ''' and drawn in the first-page header.
    ''' </summary>
    Dim sSomaDeb As String = ""   'soma de todos os débitos de aluguéis recebidos
    Dim sSomaCre As String = ""   'soma de todos os créditos de aluguéis recebidos
    ''' <summary>
    ''' Index of the last line matched in LBLinha by the word search. -1 makes the next search start
    ''' at the first line.
    ''' </summary>
    Dim iPosL As Integer
    ''' <summary>
    ''' x coordinate of the column being printed. A column with no case in pd0_PrintPage reuses the
    ''' previous column's value.
    ''' </summary>
    Dim iD_Flut As Integer
    Dim iD_Valo As Integer

    ''' <summary>
    ''' tbCloneQ is emptied so no search or scratch rows remain after closing.
    ''' </summary>
    Private Sub btnFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFechar.Click
        tbCloneQ.Clear()
        Me.Close()
    End Sub


    Private Sub F3Extrato_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Location = New Point(2, 30)
        '
        tbCloneQ = tbExtrat.Clone
        tbCloneQ.Clear()
        iCnExtra = tbExtrat.Rows.Count
        '
        Select Case sSelTipo
            Case "OCD"
                ROutrosC.Checked = True
            Case "DIV"
                RDivideR.Checked = True
            Case "JUR"
                RJurosR.Checked = True
            Case "ALU"
                RAlugueR.Checked = True
            Case "PES"
                RPesquisa.Checked = True
            Case Else
                RExtrato.Checked = True
        End Select
        '
    End Sub


    Private Sub PREENCHER_DataGrid()
        ' Lays out the seven columns in tbExtrat order: 0 type code, 1 date, 2 description, 3
        ' debit, 4 credit, 5 balance, 6 broker code. The three amount columns are right-aligned.
        ' It indexes columns 0 to 6, so it must run after DataSource is set to a seven-column
        ' table.
        DGV1.RowHeadersWidth = 4
        DGV1.Columns(0).Width = 36
        DGV1.Columns(1).Width = 72
        DGV1.Columns(2).Width = 246
        DGV1.Columns(3).Width = 80
        DGV1.Columns(4).Width = 80
        DGV1.Columns(5).Width = 80
        DGV1.Columns(6).Width = 43
        DGV1.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DGV1.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DGV1.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
    End Sub


    Private Sub btnProcurarArquivo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProcurarArquivo.Click
        ' The path box is cleared first, so a cancelled dialog leaves no path and
        ' btnFiltrarDados_Click asks for one.
        Me.TBoxArquivo.Text = ""
        Try
            With Me.OpenFileDialog1
                .Filter = "Arquivos de texto (*.txt)|*.txt|Todos os arquivos|*.*"
                ' Starts in the folder built from Investidor and AnoExerc under the program folder
                ' on drive C.
                .InitialDirectory = "C:\TaltaZo\" & Investidor & "\" + AnoExerc & "\"
                If (.ShowDialog = DialogResult.OK) Then
                    FileName = .FileName
                    sr = New StreamReader(.OpenFile)
                    Me.TBoxArquivo.Text = FileName
                End If
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            ' Check this again, since we need to make sure we didn't throw an exception on open.
            If (Not (sr Is Nothing)) Then
                sr.Close()
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Uppercases the text and replaces the accented capitals listed below with plain letters, so
    ''' file lines, the broker code and the search word compare without case or accents. Only these
    ''' letters are replaced; others, such as Â or Ô, stay and are later dropped as separators by
    ''' ALIMENTAR_TABELA_tbLido. Example: "Ação" becomes "AÇÃO", then "AÇAO", then "ACAO".
    ''' </summary>
    Private Function LETRA_MAIUSCULA_SEM_ACENTO(ByVal sLin As String) As String
        sLin = UCase(sLin)
        sLin = sLin.Replace("Ã", "A")
        sLin = sLin.Replace("Á", "A")
        sLin = sLin.Replace("À", "A")
        sLin = sLin.Replace("É", "E")
        sLin = sLin.Replace("Ê", "E")
        sLin = sLin.Replace("Ë", "E")
        sLin = sLin.Replace("Í", "I")
        sLin = sLin.Replace("Õ", "O")
        sLin = sLin.Replace("Ó", "O")
        sLin = sLin.Replace("Ö", "O")
        sLin = sLin.Replace("Ú", "U")
        sLin = sLin.Replace("Ç", "C")
        Return sLin
    End Function


    ''' <summary>
    ''' Completes a date typed as day/month, or as day/month/two-digit year, with the exercise year
    ''' AnoExerc, and returns other text unchanged. Example: "05/03" gives "05/03/" &amp; AnoExerc,
    ''' and "05/03/23" gives the same, since the two-digit year is replaced rather than expanded.
    ''' The assignment to a Date raises an error when sData is not a date, before any splitting.
    ''' </summary>
    Private Function TRATAR_DATA(ByVal sData As String) As String
        Dim dtn31_12 As Date = "26/12/" & AnoExeAn
        Dim dtdata As Date = sData
        If dtdata < dtn31_12 Then
        End If

        Dim iQanto As Integer
        ' Splitting on "/" gives two parts for day/month and three for a full date. A four-digit
        ' year falls through to the unchanged return.
        Dim sGr() As String = sData.Split(CChar("/"c))
        iQanto = sGr.Count
        If iQanto = 2 Then
            sAlterDt = "sim"
            Return sData & "/" & AnoExerc     'se a data veio incompleta, incluir o ano.
        ElseIf iQanto = 3 Then
            If Len(sGr(2)) = 2 Then
                'trocar o ano de 2 dígitos para 4
                sAlterDt = "sim"
                Return sGr(0) & "/" & sGr(1) & "/" & AnoExerc
            End If
        End If
        sGr = Nothing
        Return sData
    End Function


    ''' <summary>
    ''' Loads the file named in TBoxArquivo into tbLido, one row per non-empty line, numbered from 1
    ''' in column 0 with the normalized text in column 1. Returns "abortar" after a message when the
    ''' file is missing or yields no rows, and "continuar" otherwise; btnFiltrarDados_Click stops on
    ''' "abortar".
    ''' </summary>
    Private Function ALIMENTAR_TABELA_tbLido() As String
        Dim sr1 As StreamReader
        Dim sLin As String
        Dim i As Integer

        Dim sRes As String = "continuar"
        ' tbLido is emptied first so a second filtering does not append to the previous file's
        ' lines.
        tbLido.Clear()
        iCntLido = 0
        sLin = ""

        If File.Exists(TBoxArquivo.Text) Then
            ' Read with Encoding.Default rather than the reader's UTF-8 default.
            sr1 = New StreamReader(TBoxArquivo.Text, System.Text.Encoding.Default)
            i = 0
            While (Not sr1.EndOfStream)
                sLin = sr1.ReadLine()
                ' Empty lines are skipped before normalization. A line holding only separator
                ' characters still becomes an empty row after Trim and keeps its number.
                If sLin <> "" Then
                    sLin = LETRA_MAIUSCULA_SEM_ACENTO(sLin)
                    Dim sNova As String = ""
                    Dim sSimN As String = "sim"
                    Dim ch1 As Char
                    ' Keeps characters with codes 33 to 93 (digits, capitals and common
                    ' punctuation such as , . / - $). Each run of any other characters, including
                    ' spaces and tabs, becomes one space. After this, splitting on a single space
                    ' gives one token per word. Example: "05/03   TAXA" becomes "05/03 TAXA".
                    For Each ch1 In sLin
                        If Asc(ch1) > 32 And Asc(ch1) < 94 Then
                            sSimN = "sim"
                            sNova = sNova & ch1
                        Else
                            If sSimN = "sim" Then
                                sNova = sNova & " "
                                sSimN = "nao"
                            End If
                        End If
                    Next
                    sLin = sNova
                    ' The currency sign is removed with and without a following space, so amounts
                    ' become bare tokens such as "1.250,00" that DINHEIRO recognizes.
                    sLin = sLin.Replace("R$ ", "")
                    sLin = sLin.Replace("R$", "")
                    sLin = sLin.Trim
                    i += 1
                    tbLido.Rows.Add(i, sLin)
                End If
            End While
            sr1.Close()
        Else
            MsgBox("Não existe o arquivo na pasta que você informou. ", MsgBoxStyle.Information,
                   "erro encontrado: 6" & "I")
            Return "abortar"
        End If
        ' iCntLido is read back from the table so btnFiltrarDados_Click loops over exactly the
        ' rows added.
        iCntLido = tbLido.Rows.Count
        If iCntLido = 0 Then
            MsgBox("Nenhuma linha foi copiada do arquivo de texto, .txt." + vbCrLf +
                   vbCrLf + "Por favor, abra o arquivo .txt e verifique seu conteúdo.", MsgBoxStyle.Information,
                   "O arquivo de extrato está vazio")
            Return "abortar"
        End If
        Return sRes
    End Function


    'função usada para identificar se uma observação é dinheiro
    '------------------------------------------------------------------------------
    Private Function DINHEIRO(ByVal sD) As String
        '------------------------------------------------------------------------------
        If IsNumeric(sD) Then
            'verifica se a expressão possui casas decimais  ",DD"
            sD = Strings.Right(sD, 3)
            ' A token counts as money only when IsNumeric accepts it under the current culture and
            ' its third character from the end is a comma, that is, it has exactly two decimals
            ' after a comma. Examples: "1.250,00" and "-35,10" are money; "1250" and "12,5" are
            ' not, so plain numbers go into the description instead.
            If Mid(sD, 1, 1) = "," Then
                Return "DINHEIRO"
            Else
                Return "NÃO É DINHEIRO"
            End If
        Else
            Return "NÃO É DINHEIRO"
        End If
    End Function
    '-------------------------------------------------------------------------------


    Private Sub btnFiltrarDados_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFiltrarDados.Click

        ' Nothing can be filtered until a file has been picked.
        If TBoxArquivo.Text = "" Then
            MsgBox("Clique em ""Procurar extrato .txt""  para informar o caminho do arquivo de texto que contém os extratos desejados." + vbCrLf +
                   vbCrLf + "Para saber como obter o arquivo de texto, .txt, clique no botão ""i"".", MsgBoxStyle.Information, "Informe o caminho do arquivo de texto .txt")
            Exit Sub
        End If

        iCnExtra = tbExtrat.Rows.Count
        ' A second filtering is allowed, with only a warning, so the same text filtered twice
        ' would add its entries again. The broker-code check below refuses a code already present
        ' in tbExtrat.
        If iCnExtra > 0 Then
            MsgBox("Já existem os dados de uma filtragem anterior." + vbCrLf +
                   vbCrLf + "Certifique-se de que o extrato que você está filtrando agora é diferente, pois se for repetido seus dados ficarão duplicados. ",
                   MsgBoxStyle.Exclamation, "Mais uma filtragem de extrato")
        End If

        Err.Clear()
        ' From here on, any runtime error jumps to L1, such as CDbl on text that is not a number
        ' or an index past the end of an array. L1 shows Err.Number and Err.Description with
        ' advice about the text file. Rows already added to tbExtrat before the error stay there.
        On Error GoTo L1

        If ALIMENTAR_TABELA_tbLido() = "abortar" Then
            Exit Sub
        End If

        Dim sGr() As String
        Dim sRes As String = ""    'as variáveis que tem a doc. (Documento Fiscal) preenchida serão inseridas na tabela "tbExtrat"
        Dim iCntPalav As Integer = 0    'contador da quantidade de palavras de cada linha do arquivo texto 
        Dim iCtCluster As Integer = -1    'este é para a programação de WHILE, este é para ter o valor da linha do cluster
        Dim sSimNao As String
        ' dSaldoAn is the running balance. It starts as the opening balance and, after each entry,
        ' holds the balance computed from it.
        Dim dSaldoAn As Double = 0
        Dim sFiltra As String = "naosei"
        Dim sGraNat As String = "nao"
        Dim sCtlVia As String = ""
        ' sDtMov first holds the opening balance text, found or typed. Inside the main loop it
        ' then holds the date chosen for each entry.
        Dim sDtMov As String = ""
        ' Unchecking the full-statement view here lets the later Checked = True raise
        ' RExtrato_CheckedChanged again and rebind the grid with the new rows.
        RExtrato.Checked = False
        Dim sLinha As String, sTipoLanc As String, sDocFiscal As String, sDate As String
        Dim dSaldo As Double, dDebit As Double, dCredit As Double, sCorret As String


        Dim sPerg As String = "Identifique a CORRETORA  -  máx. 5 letras  "
        Dim sTitu As String = "Informe a CORRETORA   "
        Dim sPadr As String = ""
        Dim sResp As String
        Dim bt_Sim As String
        Dim i As Integer
        ' Asks for a broker code until it is not already used in column 6 of tbExtrat; a blank
        ' answer or Cancel stops the filtering. The answer is uppercased without accents and cut
        ' to five characters, so "Corretora X" becomes "CORRE". This code marks every row this run
        ' adds, and btnApagar_Click later deletes by it.
        Do While True
            sResp = InputBox(sPerg, sTitu, sPadr, 250, 370)
            If sResp = "" Then
                MsgBox("O nome da corretora não pode ficar em branco.  ",
                       MsgBoxStyle.Information, "Procedimento interrompido")
                Exit Sub
            End If
            sResp = LETRA_MAIUSCULA_SEM_ACENTO(sResp)
            If Len(sResp) > 5 Then
                sResp = Strings.Left(sResp, 5)
            End If
            iCnExtra = tbExtrat.Rows.Count
            If iCnExtra > 0 Then
                bt_Sim = "nao"
                ' Setting i to the last index ends the For after the first match, since Next then
                ' steps past the bound.
                For i = 0 To iCnExtra - 1
                    If tbExtrat.Rows(i).Item(6).ToString = sResp Then
                        bt_Sim = "sim"
                        i = iCnExtra - 1
                    End If
                Next
                If bt_Sim = "sim" Then
                    MsgBox("Extrato com este nome de corretora já foi registrado anteriormente. " + vbCrLf +
                           vbCrLf + "Não pode ter o mesmo nome.   ",
                           MsgBoxStyle.Exclamation, "Informe a CORRETORA")
                Else
                    Exit Do
                End If
            Else
                Exit Do
            End If
        Loop

        ' Looks for the opening balance in the first line of more than two words that contains the
        ' word SALDO. Its value is the last word when that is money, or else the first word of the
        ' next line. On Yes the value is kept and k jumps to the end; on No the search goes on
        ' with later SALDO lines.
        For k As Integer = 0 To iCntLido - 1
            bt_Sim = "nao"
            sLinha = tbLido.Rows(k).Item(1).ToString
            sGr = sLinha.Split(CChar(" "c))
            iCntPalav = sGr.Count
            If iCntPalav > 2 Then
                For i = 0 To iCntPalav - 1
                    If sGr(i) = "SALDO" Then
                        bt_Sim = "sim"
                        i = iCntPalav - 1
                    End If
                Next
                If bt_Sim = "nao" Then
                    Continue For
                End If
                If DINHEIRO(sGr(iCntPalav - 1)) = "DINHEIRO" Then
                    sDtMov = sGr(iCntPalav - 1)
                Else
                    Dim sGrMes() As String = tbLido.Rows(k + 1).Item(1).ToString.Split(CChar(" "c))
                    If DINHEIRO(sGrMes(0)) = "DINHEIRO" Then
                        sDtMov = sGrMes(0)
                    End If
                    sGrMes = Nothing
                End If


                ' The proposed value is shown as found in the file, with thousands dots and a
                ' decimal comma. CDbl then reads it under the current culture.
                Dim result = MessageBox.Show("Confirma o SALDO INICIAL em 01/01/" & AnoExerc & "  =  " & sDtMov,
                                             "FILTRANDO DADOS DO EXTRATO - Por favor, consulte o arquivo PDF",
                                             MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                                             MessageBoxDefaultButton.Button1)
                If result = DialogResult.Yes Then
                    dSaldoAn = CDbl(sDtMov)
                    k = iCntLido - 1
                Else
                    sDtMov = ""
                End If

            End If
            sGr = Nothing
        Next

        ' Runs only when no SALDO value was confirmed. The typed balance must pass IsNumeric: an
        ' invalid value asks again, and a blank answer or Cancel stops the filtering before any
        ' row is added.
        Do While True
            If sDtMov = "" Then
                Dim sPro As String = "Digite o ""Saldo Inicial"", ou ""Saldo Anterior"", " + vbCrLf +
                                     "o valor que está no início do extrato." + vbCrLf + vbCrLf +
                                     "Durante a filtragem, serão calculados e conferidos os saldos após cada ""Liquidação"".",
                    sMen As String = "SALDO INICIAL - Por favor, consulte o arquivo PDF"
                Dim sCli As String = InputBox(sPro, sMen, sDtMov, 100, 270)
                If sCli = "" Then
                    MsgBox("O procedimento foi cancelado.  ",
                           MsgBoxStyle.Information, "Não filtrou dados")
                    Exit Sub
                End If
                If IsNumeric(sCli) Then
                    dSaldoAn = CDbl(sCli)
                    sDtMov = Format(dSaldoAn, "###,###,##0.00")
                    Exit Do
                Else
                    sDtMov = ""
                    MsgBox("O valor é inválido.  ",
                           MsgBoxStyle.Information, "Não filtrou dados")
                End If
            Else
                Exit Do
            End If
        Loop
        ' Every filtering starts with a SALDO ANTERIOR row dated 01/01 of AnoExerc, tagged with
        ' the broker code. It has an empty type code, no amounts and the opening balance in column
        ' 5. Because its type is empty, the routing below sends it to no category table.
        tbExtrat.Rows.Add("", "01/01/" & AnoExerc,
                          "SALDO ANTERIOR  -  01/01/" & AnoExerc, "", "",
                          Format(dSaldoAn, "###,###,##0.00"), sResp)
        iCnExtra = tbExtrat.Rows.Count

        ProgressBar1.Minimum = 0
        ' Maximum is the number of lines. The extra step before the loop does no harm, as
        ' PerformStep stops at Maximum.
        ProgressBar1.Maximum = iCntLido
        ProgressBar1.Value = 0
        ProgressBar1.Step = 1
        ProgressBar1.PerformStep()
        ProgressBar1.Visible = True
        ProgressBar1.Refresh()

        iCntLido = tbLido.Rows.Count
        ' Main pass over each line of more than two words whose first word contains "/". Up to
        ' three dates go to sDtMovi, up to four money values to dGraNat, and every other token is
        ' joined into the description sCtlVia. A fifth money token or a fourth date indexes past
        ' these arrays and ends the run through L1.
        For j As Integer = 0 To iCntLido - 1
            sCtlVia = ""
            Dim sDtMovi(0 To 2) As String
            Dim k2 As Integer
            For k2 = 0 To 2
                sDtMovi(k2) = ""
            Next
            Dim iC As Integer = 0
            Dim dGraNat(0 To 3) As Double
            For k2 = 0 To 3
                dGraNat(k2) = 0.0
            Next
            Dim iGraNat As Integer = 0
            sLinha = tbLido.Rows(j).Item(1).ToString
            sGr = sLinha.Split(CChar(" "c))
            iCntPalav = sGr.Count
            If iCntPalav > 2 Then
                sGraNat = "nao"
                ' A first word of exactly five characters (day/month) must form a valid date with
                ' the exercise year, or the line is skipped through L0. First words of other
                ' lengths with "/" are not checked here, and lines whose first word has no "/" add
                ' nothing.
                If InStr(sGr(0), "/") > 0 Then
                    If Len(sGr(0)) = 5 Then
                        If Not IsDate(sGr(0) & "/" & AnoExerc) Then
                            GoTo L0
                        End If
                    End If
                    Dim k1 As Integer
                    For k1 = 0 To iCntPalav - 1
                        ' Tokens are classified in this order: money, other numbers, date-like
                        ' tokens with "/", then text. sGraNat becomes "sim" only when the last
                        ' token is money, which decides how amount and balance are read below.
                        ' Example: "05/03 07/03 DIVIDENDOS 150,00 1.150,00" gives two dates with
                        ' AnoExerc appended, description "DIVIDENDOS", money 150 and 1150, and
                        ' sGraNat "sim".
                        If DINHEIRO(sGr(k1)) = "DINHEIRO" Then
                            dGraNat(iGraNat) = CDbl(sGr(k1))
                            If k1 = iCntPalav - 1 Then
                                sGraNat = "sim"
                            End If
                            iGraNat += 1
                        ElseIf IsNumeric(sGr(k1)) Then
                            If sCtlVia = "" Then
                                sCtlVia = sGr(k1)
                            Else
                                sCtlVia = sCtlVia & " " & sGr(k1)
                            End If
                        ElseIf InStr(sGr(k1), "/") > 0 Then
                            ' Five characters is day/month, so the year is appended. A token that
                            ' does not form a date is treated as text.
                            If Len(sGr(k1)) = 5 Then
                                If IsDate(sGr(k1) & "/" & AnoExerc) Then
                                    sDtMovi(iC) = sGr(k1) & "/" & AnoExerc
                                    iC += 1
                                ElseIf sCtlVia = "" Then
                                    sCtlVia = sGr(k1)
                                Else
                                    sCtlVia = sCtlVia & " " & sGr(k1)
                                End If
                            ElseIf Len(sGr(k1)) = 8 Then
                                ' Eight characters is a day/month/two-digit-year date. Its first
                                ' six characters are kept and AnoExerc is appended, so "05/03/23"
                                ' is stored as "05/03/" followed by the exercise year.
                                If IsDate(sGr(k1)) Then
                                    sDtMovi(iC) = Strings.Left(sGr(k1), 6) &
                                                  AnoExerc
                                    iC += 1
                                ElseIf sCtlVia = "" Then
                                    sCtlVia = sGr(k1)
                                Else
                                    sCtlVia = sCtlVia & " " & sGr(k1)
                                End If
                            ElseIf Len(sGr(k1)) = 10 Then
                                ' Ten characters is a full date, kept as written with its own
                                ' year, which is checked against AnoExerc below.
                                If IsDate(sGr(k1)) Then
                                    sDtMovi(iC) = sGr(k1)
                                    iC += 1
                                ElseIf sCtlVia = "" Then
                                    sCtlVia = sGr(k1)
                                Else
                                    sCtlVia = sCtlVia & " " & sGr(k1)
                                End If
                            Else
                                If sCtlVia = "" Then
                                    sCtlVia = sGr(k1)
                                Else
                                    sCtlVia = sCtlVia & " " & sGr(k1)
                                End If
                            End If
                        Else
                            If sCtlVia = "" Then
                                sCtlVia = sGr(k1)
                            Else
                                sCtlVia = sCtlVia & " " & sGr(k1)
                            End If
                        End If
                    Next
                    ' Only lines with at least one money token become entries, and iCtCluster
                    ' counts them. dSaldo keeps the balance before the line. sCorret and
                    ' sDocFiscal receive the debit and the credit, respectively, as formatted
                    ' text.
                    If iGraNat <> 0 Then
                        iCtCluster += 1
                        sCorret = ""
                        sDocFiscal = ""
                        dSaldo = dSaldoAn
                        ' When the line ends in a money token, that token is read as the new
                        ' balance and the one before it as the amount. The amount is a credit if
                        ' previous balance + amount matches the balance within 0.001 (on a line
                        ' with two money tokens a negative amount is a debit), and a debit
                        ' if previous balance - amount does. Example: a previous balance of
                        ' 1.000,00 with tokens "250,00 1.250,00" gives a credit of 250,00 and a
                        ' balance of 1.250,00. Money tokens before the last two are ignored.
                        If sGraNat = "sim" Then
                            '----------------------------------------------
                            If iGraNat = 1 Then
                                ' With a single money token there is no balance to check against,
                                ' so the token is the signed amount added to the running balance.
                                ' A negative value goes to the debit column with its minus sign
                                ' kept, and a positive one to the credit column. Example: previous
                                ' 1.000,00 and token "-35,10" give debit "-35,10" and balance
                                ' 964,90.
                                dDebit = 0
                                dCredit = 0
                                If dGraNat(0) < 0 Then
                                    sCorret = Format(dGraNat(0), "###,###,##0.00")
                                Else
                                    sDocFiscal = Format(dGraNat(0), "###,###,##0.00")
                                End If
                                dSaldoAn = dSaldo + dGraNat(0)
                            ElseIf iGraNat = 2 Then
                                ' When neither sum matches the balance within 0.001, no amount is
                                ' recorded and dSaldoAn keeps the previous balance. The row is
                                ' still added, with empty debit and credit.
                                If Math.Abs(dSaldo + dGraNat(0) - dGraNat(1)) < 0.001 Then
                                    If dGraNat(0) < 0 Then
                                        sCorret = Format(-dGraNat(0), "###,###,##0.00")
                                    Else
                                        sDocFiscal = Format(dGraNat(0), "###,###,##0.00")
                                    End If
                                    dSaldoAn = dSaldo + dGraNat(0)
                                ElseIf Math.Abs(dSaldo - dGraNat(0) - dGraNat(1)) < 0.001 Then
                                    sCorret = Format(dGraNat(0), "###,###,##0.00")
                                    dSaldoAn = dSaldo - dGraNat(0)
                                End If
                            ElseIf iGraNat = 3 Then
                                If Math.Abs(dSaldo + dGraNat(1) - dGraNat(2)) < 0.001 Then
                                    sDocFiscal = Format(dGraNat(1), "###,###,##0.00")
                                    dSaldoAn = dSaldo + dGraNat(1)
                                ElseIf Math.Abs(dSaldo - dGraNat(1) - dGraNat(2)) < 0.001 Then
                                    sCorret = Format(dGraNat(1), "###,###,##0.00")
                                    dSaldoAn = dSaldo - dGraNat(1)
                                End If
                            Else
                                If Math.Abs(dSaldo + dGraNat(2) - dGraNat(3)) < 0.001 Then
                                    sDocFiscal = Format(dGraNat(2), "###,###,##0.00")
                                    dSaldoAn = dSaldo + dGraNat(2)
                                ElseIf Math.Abs(dSaldo - dGraNat(2) - dGraNat(3)) < 0.001 Then
                                    sCorret = Format(dGraNat(2), "###,###,##0.00")
                                    dSaldoAn = dSaldo - dGraNat(2)
                                End If
                            End If
                        Else
                            ' Here the line does not end in money, and the first two money tokens
                            ' are read in the opposite order: the first is the new balance and the
                            ' second the amount. Example: previous balance 1.000,00 with tokens
                            ' "1.250,00" then "250,00" gives a credit of 250,00 and a balance of
                            ' 1.250,00. Money tokens after the second are ignored; with no match,
                            ' both amounts stay empty.
                            If iGraNat = 1 Then
                                dDebit = 0
                                dCredit = 0
                                If dGraNat(0) < 0 Then
                                    sCorret = Format(dGraNat(0), "###,###,##0.00")
                                Else
                                    sDocFiscal = Format(dGraNat(0), "###,###,##0.00")
                                End If
                                dSaldoAn = dSaldo + dGraNat(0)
                            Else
                                If Math.Abs(dSaldo + dGraNat(1) - dGraNat(0)) < 0.001 Then
                                    sDocFiscal = Format(dGraNat(1), "###,###,##0.00")
                                    dSaldoAn = dSaldo + dGraNat(1)
                                ElseIf Math.Abs(dSaldo - dGraNat(1) - dGraNat(0)) < 0.001 Then
                                    sCorret = Format(dGraNat(1), "###,###,##0.00")
                                    dSaldoAn = dSaldo - dGraNat(1)
                                End If
                            End If
                        End If
                        ' With one date it is used as is; with two, the later one is used.
                        ' Example: 05/03 and 07/03 give 07/03.
                        If iC = 1 Then
                            sDate = sDtMovi(0)
                        ElseIf iC = 2 Then
                            If CDate(sDtMovi(0)) = CDate(sDtMovi(1)) Then
                                sDate = sDtMovi(0)
                            ElseIf CDate(sDtMovi(0)) > CDate(sDtMovi(1)) Then
                                sDate = sDtMovi(0)
                            Else
                                sDate = sDtMovi(1)
                            End If
                        ElseIf iC = 3 Then
                            If sDate < CDate(sDtMovi(2)) Then
                                sDate = sDtMovi(2)
                            End If
                        End If
                        sDtMov = sDate

                        ' The chosen date must end in the exercise year. A date outside it stops
                        ' the filtering with a message. Entries added before this line, including
                        ' the SALDO ANTERIOR row, stay in tbExtrat without being routed to the
                        ' category tables.
                        If Strings.Right(sDtMov, 4) <> AnoExerc Then
                            MsgBox(sLinha + vbCrLf + vbCrLf + "Na linha do extrato número " & j &
                                   ", a data está fora do período deste Exercício." + vbCrLf +
                                   vbCrLf + "Não é possível filtrar dados com movimentações fora do período.",
                                   MsgBoxStyle.Exclamation, "VERIFIQUE O EXTRATO EM PDF")
                            Exit Sub
                        End If
                        '----------------------------------------------
                        sTipoLanc = "ND"

                        ' Credits are classified by substrings of the description. JUR is tested
                        ' before DIV, so a description holding both is JUR; REND alone counts as
                        ' DIV. For TX or TAXA, REM gives ALU and EST gives OCD, with EST winning
                        ' when both appear; IR with OPER gives OCD. InStr is 1-based, so a test
                        ' for > 1 means the word appears, but not at the very start.
                        If sDocFiscal <> "" Then
                            If InStr(sCtlVia, "JUR") > 0 Then
                                sTipoLanc = "JUR"
                            ElseIf InStr(sCtlVia, "DIV") > 0 Then
                                sTipoLanc = "DIV"
                            ElseIf InStr(sCtlVia, "REND") > 0 Then
                                sTipoLanc = "DIV"
                            ElseIf InStr(sCtlVia, "TX") > 0 Or InStr(sCtlVia, "TAXA") > 0 Then
                                'TX REMUN
                                If InStr(sCtlVia, "REM") > 1 Then
                                    sTipoLanc = "ALU"
                                End If
                                If InStr(sCtlVia, "EST") > 0 Then
                                    sTipoLanc = "OCD"
                                End If
                            ElseIf InStr(sCtlVia, "IR") > 0 Then
                                If InStr(sCtlVia, "OPER") > 1 Then
                                    sTipoLanc = "OCD"
                                End If
                            End If
                            ' DOADOR or REPASSE anywhere in a credit description overrides every
                            ' earlier result with ALU. Example: "REND DOADOR" first gives DIV,
                            ' then ALU.
                            If InStr(sCtlVia, "DOADOR") > 0 Then
                                sTipoLanc = "ALU"
                            End If
                            If InStr(sCtlVia, "REPASSE") > 0 Then
                                sTipoLanc = "ALU"
                            End If

                        ElseIf sCorret <> "" Then

                            ' Debits are classified by substrings too. Within TX or TAXA, any of
                            ' CUST, REM, MENSAL, MANUT or TED after the start gives OCD. Otherwise
                            ' CORRET, REEMB with DIV or JUR, COMISSAO or MULTA give OCD. IR or
                            ' IRRF with DOADOR, BTC or REND gives IRA, and with OPER gives OCD.
                            ' Because this is an ElseIf chain, a TAXA line with none of its words
                            ' stays ND even if it also holds CORRET.
                            If InStr(sCtlVia, "TX") > 0 Or InStr(sCtlVia, "TAXA") > 0 Then
                                If InStr(sCtlVia, "CUST") > 1 Then
                                    sTipoLanc = "OCD"
                                End If
                                If InStr(sCtlVia, "REM") > 1 Then
                                    sTipoLanc = "OCD"
                                End If
                                If InStr(sCtlVia, "MENSAL") > 1 Then
                                    sTipoLanc = "OCD"
                                End If
                                If InStr(sCtlVia, "MANUT") > 1 Then
                                    sTipoLanc = "OCD"
                                End If
                                If InStr(sCtlVia, "TED") > 1 Then
                                    sTipoLanc = "OCD"
                                End If
                            ElseIf InStr(sCtlVia, "CORRET") > 0 Then
                                sTipoLanc = "OCD"
                            ElseIf InStr(sCtlVia, "REEMB") > 0 Then
                                If InStr(sCtlVia, "DIV") > 1 Then
                                    sTipoLanc = "OCD"
                                End If
                                If InStr(sCtlVia, "JUR") > 1 Then
                                    sTipoLanc = "OCD"
                                End If
                            ElseIf InStr(sCtlVia, "COMISSAO") > 0 Or InStr(sCtlVia, "MULTA") > 0 Then
                                sTipoLanc = "OCD"
                            ElseIf InStr(sCtlVia, "IR") > 0 Or InStr(sCtlVia, "IRRF") > 0 Then
                                If InStr(sCtlVia, "DOADOR") > 1 Or InStr(sCtlVia, "BTC") > 1 Or InStr(sCtlVia, "REND") > 1 Then
                                    sTipoLanc = "IRA"
                                ElseIf InStr(sCtlVia, "OPER") > 1 Then
                                    sTipoLanc = "OCD"
                                End If
                            End If

                        End If
                        ' Column order: type, date, description, debit, credit, balance, broker
                        ' code. The balance written is dSaldoAn, so each row shows the running
                        ' balance after its amount.
                        tbExtrat.Rows.Add(sTipoLanc, sDtMov, sCtlVia, sCorret, sDocFiscal, Format(dSaldoAn, "###,###,##0.00"), sResp)
                    End If
                End If
            End If

' Skipped and processed lines both come here to advance the progress bar. DoEvents lets the form
' repaint during long files, which also lets other form events run in the middle of filtering.
L0:         sGr = Nothing
            ProgressBar1.PerformStep()
            ProgressBar1.Visible = True
            ProgressBar1.Refresh()
            My.Application.DoEvents()
        Next j

        '************************************************************************

        If iCtCluster = -1 Then
            ' No entry was found, so error number 9999 is set and L1 shows the message about the
            ' text file's format. The SALDO ANTERIOR row already added remains in tbExtrat.
            Err.Number = 9999
            GoTo L1
        End If

        iCnExtra = tbExtrat.Rows.Count
        ' Rechecking the full-statement view raises RExtrato_CheckedChanged, which binds tbExtrat
        ' to DGV1 and colors the type cells.
        RExtrato.Checked = True

        ' transferir as despesas para a sua tabela.
        If iCnExtra > 0 Then
            For i = 0 To iCnExtra - 1
                ' Only rows with this run's broker code are routed, so earlier brokers' rows are
                ' not copied twice. OCD debits go to tbDGrDes as date, description, amount and
                ' broker; an OCD credit gets a leading "-", which ROutrosC_CheckedChanged reads
                ' back as a credit. DIV, JUR and ALU keep only the credit, and IRA only the debit,
                ' in tbAluguR. ND rows and the empty-type SALDO ANTERIOR row go nowhere.
                If tbExtrat.Rows(i).Item(6).ToString = sResp Then
                    Dim ssTip As String = tbExtrat.Rows(i).Item(0).ToString
                    Select Case ssTip
                        Case "OCD"
                            If tbExtrat.Rows(i).Item(3).ToString <> "" Then
                                tbDGrDes.Rows.Add(tbExtrat.Rows(i).Item(1).ToString,
                                                  tbExtrat.Rows(i).Item(2).ToString,
                                                  tbExtrat.Rows(i).Item(3).ToString,
                                                  tbExtrat.Rows(i).Item(6).ToString)
                            Else
                                tbDGrDes.Rows.Add(tbExtrat.Rows(i).Item(1).ToString,
                                                  tbExtrat.Rows(i).Item(2).ToString,
                                                  "-" & tbExtrat.Rows(i).Item(4).ToString,
                                                  tbExtrat.Rows(i).Item(6).ToString)
                            End If
                        Case "DIV"
                            tbDividR.Rows.Add(tbExtrat.Rows(i).Item(0).ToString,
                                                tbExtrat.Rows(i).Item(1).ToString,
                                                tbExtrat.Rows(i).Item(2).ToString,
                                                "",
                                                tbExtrat.Rows(i).Item(4).ToString,
                                                "",
                                                tbExtrat.Rows(i).Item(6).ToString)
                        Case "JUR"
                            tbJurosR.Rows.Add(tbExtrat.Rows(i).Item(0).ToString,
                                                tbExtrat.Rows(i).Item(1).ToString,
                                                tbExtrat.Rows(i).Item(2).ToString,
                                                "",
                                                tbExtrat.Rows(i).Item(4).ToString,
                                                "",
                                                tbExtrat.Rows(i).Item(6).ToString)
                        Case "ALU"
                            tbAluguR.Rows.Add(
                                tbExtrat.Rows(i).Item(0).ToString,
                                tbExtrat.Rows(i).Item(1).ToString,
                                tbExtrat.Rows(i).Item(2).ToString,
                                "",
                                tbExtrat.Rows(i).Item(4).ToString,
                                "",
                                tbExtrat.Rows(i).Item(6).ToString)
                        Case "IRA"
                            tbAluguR.Rows.Add(
                                tbExtrat.Rows(i).Item(0).ToString,
                                tbExtrat.Rows(i).Item(1).ToString,
                                tbExtrat.Rows(i).Item(2).ToString,
                                tbExtrat.Rows(i).Item(3).ToString,
                                 "",
                                "",
                                tbExtrat.Rows(i).Item(6).ToString)
                    End Select
                End If
            Next
            ' iCtCluster started at -1, so the number of entries is iCtCluster + 1. The SALDO
            ' ANTERIOR row is not counted.
            MsgBox("Filtragem executada. Inseriu " & (iCtCluster + 1) & " lançamentos.", MsgBoxStyle.Information, "Fim da filtragem")
        Else
            MsgBox("Nenhum lançamento foi filtrado.", MsgBoxStyle.Information, "Fim da filtragem")
        End If

        ' F3Despesas recomputes its monthly sums, grids and percentages from tbDGrDes so the new
        ' OCD rows show there. LIMPAR_TABELAS_DE_RESULTADOS then runs and sCrAtualizado is set to
        ' "nao".
        F3Despesas.SOMA_DESPESAS_POR_MES()
        F3Despesas.PREENCHER_OS_DOIS_DataGrids()
        F3Despesas.SOMA_TODOS_OS_CUSTOS_E_CALCULAR_PERCENTUAIS()
        '--
        LIMPAR_TABELAS_DE_RESULTADOS()
        '
        sCrAtualizado = "nao"
        ProgressBar1.Visible = False


L1:
        ' Normal completion also falls through to L1 with Err.Number still 0, so the message
        ' appears only after an error or in the no-entry case. On those paths the progress bar
        ' stays visible.
        If Err.Number <> 0 Then
            MsgBox(Err.Number & Err.Description + vbCrLf +
                   "Talvez você tenha que corrigir o arquivo de texto, txt. Acesse a pasta de TaltaZo e abra o arquivo com o ""Bloco de Notas""." + vbCrLf +
                   TBoxArquivo.Text + "." + vbCrLf + vbCrLf +
                   "Você pode clicar no botão ""VER LINHAS do Arquivo de Texto"" para examiná-lo." + vbCrLf + vbCrLf +
                   "O arquivo de texto deve manter as linhas na mesma seguência que está no arquivo em PDF. E para que o programa considere como sendo um lançamento de MOVIMENTAÇÃO a linha deve começar com uma ""DATA"", e deve conter pelo menos um ""VALOR FINANCEIRO"". ",
                   MsgBoxStyle.Information, "NÃO FILTROU OS DADOS DO EXTRATO")
            Err.Clear()
        Else
        End If
    End Sub


    ''' <summary>
    ''' Colors the type cell of each DGV1 row by the code in the same row of tbExtrat, so DGV1 must
    ''' show tbExtrat in its own row order and iCnExtra must be current. cData is never assigned, so
    ''' it is Color.Empty. That leaves ND rows and the SALDO ANTERIOR row with the grid's default
    ''' back color.
    ''' </summary>
    Private Sub COLORIR_POR_TIPO()
        Dim sTip As String
        Dim i As Integer
        Dim cData As Color
        If iCnExtra > 0 Then
            sTip = ""
            For i = 0 To iCnExtra - 1
                sTip = tbExtrat.Rows(i).Item(0).ToString
                Select Case sTip
                    Case "OCD"
                        DGV1.Rows(i).Cells(0).Style.BackColor = Color.Red
                    Case "DIV"
                        DGV1.Rows(i).Cells(0).Style.BackColor = Color.SteelBlue
                    Case "JUR"
                        DGV1.Rows(i).Cells(0).Style.BackColor = Color.SkyBlue
                    Case "ALU"
                        DGV1.Rows(i).Cells(0).Style.BackColor = Color.LimeGreen
                    Case "IRA"
                        DGV1.Rows(i).Cells(0).Style.BackColor = Color.Yellow
                    Case Else
                        DGV1.Rows(i).Cells(0).Style.BackColor = cData
                End Select
            Next
        End If
    End Sub


    Private Sub btnClique_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClique.Click
        ' Toggles the help panel, giving it its full size each time it opens.
        If Panel3.Visible = True Then
            Panel3.Visible = False
        Else
            Panel3.Size = New Size(790, 254)
            Panel3.Visible = True
        End If
    End Sub

    Private Sub btnFechaP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFechaP.Click
        Panel3.Visible = False
    End Sub


    Private Sub ROutrosC_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ROutrosC.CheckedChanged
        ' CheckedChanged also fires when a button is unchecked, so each view handler returns at
        ' once unless its own button is now checked. This view shows tbDGrDes through tbCloneQ,
        ' because tbDGrDes rows hold date, description, amount and broker in columns 0 to 3, while
        ' the grid layout expects the seven columns of tbExtrat.
        If ROutrosC.Checked = False Then
            Exit Sub
        End If
        LbOpcoes.Text = "Outros Custos/Despesas"
        btnApagar.Visible = False
        TBoxOK.Visible = False
        btnOK.Visible = False
        PLevar.Visible = False

        iCntDesp = tbDGrDes.Rows.Count
        If iCntDesp > 0 Then
            ' sSelTipo records the open view. The form reopens it on load, and btnApag2_Click,
            ' btnImprimir_Click and btPDF_Click use it to pick the table to act on.
            sSelTipo = "OCD"
            btnApag2.Visible = True
            btnImprimir.Visible = True
            btPDF.Visible = True
            TBoxTDeb.Visible = True
            LbTotDeb.Visible = True
            TBoxTCre.Visible = True
            LbTotCre.Visible = True
            LbExplicOpcoes.Text = "São as despesas relativas às operações na bolsa: taxas cobradas pela Bovespa, CBLC e outras taxas, que constituem os custo para atuar no mercado. " + vbCrLf +
                vbCrLf + "Os dados do extrato são filtrados do arquivo de texto usando a palavra ""TAXA"", dentre outras, para valores a débito."
            tbCloneQ.Clear()
            Dim dSoma As Double = 0   'o valor filtrado
            Dim dSomaCre As Double = 0   'o valor filtrado
            For i As Integer = 0 To iCntDesp - 1
                ' A leading "-" marks a credit stored by the filter or by btnLevar_Click. It is
                ' shown without the sign in the credit column and summed as a negative number,
                ' hence the sign flip for TBoxTCre. Example: "-12,50" shows 12,50 as credit and
                ' adds -12.5 to dSomaCre, so TBoxTCre shows 12,50.
                If Strings.Left(tbDGrDes.Rows(i).Item(2).ToString, 1) = "-" Then
                    tbCloneQ.Rows.Add("OCD", tbDGrDes.Rows(i).Item(0).ToString,
                                             tbDGrDes.Rows(i).Item(1).ToString,
                                             "", Mid(tbDGrDes.Rows(i).Item(2).ToString, 2),
                                             "", tbDGrDes.Rows(i).Item(3).ToString)
                    dSomaCre += CDbl(tbDGrDes.Rows(i).Item(2))
                Else
                    tbCloneQ.Rows.Add("OCD", tbDGrDes.Rows(i).Item(0).ToString,
                                             tbDGrDes.Rows(i).Item(1).ToString,
                                             tbDGrDes.Rows(i).Item(2).ToString,
                                             "", "", tbDGrDes.Rows(i).Item(3).ToString)
                    dSoma += CDbl(tbDGrDes.Rows(i).Item(2))
                End If
            Next
            iCnClone = tbCloneQ.Rows.Count
            DGV1.DataSource = tbCloneQ
            PREENCHER_DataGrid()
            If iCnClone > 0 Then
                ' Setting CurrentCell and then deselecting row 0 leaves no row highlighted, so a
                ' selection seen later by btnApag2_Click or btnLevar_Click comes from the user.
                DGV1.CurrentCell = DGV1.Rows(0).Cells(0)
                DGV1.Rows(0).Selected = False
            End If
            TBoxTDeb.Text = Format(dSoma, "###,###,##0.00")
            TBoxTCre.Text = Format(dSomaCre * -1, "###,###,##0.00")
        Else
            btnApag2.Visible = False
            btnImprimir.Visible = False
            btPDF.Visible = False
            TBoxTDeb.Visible = False
            LbTotDeb.Visible = False
            TBoxTCre.Visible = False
            LbTotCre.Visible = False
            LbExplicOpcoes.Text = "Não há registrados ""Outros Custos/Despesas"".  "
        End If
    End Sub


    Private Sub RDivideR_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RDivideR.CheckedChanged
        If RDivideR.Checked = False Then
            Exit Sub
        End If
        LbOpcoes.Text = "Dividendos Recebidos"
        btnApagar.Visible = False
        TBoxOK.Visible = False
        btnOK.Visible = False
        PLevar.Visible = False

        iCnt3 = tbDividR.Rows.Count
        ' Shows tbDividR directly, since its rows have the seven-column layout. The total sums
        ' column 4 with CDbl. The filter and btnLevar_Click add rows here only when that credit
        ' column is filled.
        If iCnt3 > 0 Then
            sSelTipo = "DIV"
            btnApag2.Visible = True
            btnImprimir.Visible = True
            btPDF.Visible = True
            TBoxTDeb.Visible = False
            LbTotDeb.Visible = False
            TBoxTCre.Visible = True
            LbTotCre.Visible = True
            LbExplicOpcoes.Text = "Os dividendos recebidos deverão ser lançados na sua Declaração de Ajuste Anual do IR, no quadro ""Rendimentos Isentos e não Tributáveis""." + vbCrLf +
                vbCrLf + "Os dados do extrato são filtrados do arquivo de texto usando a palavra ""DIV"", para valores a crédito."
            Dim dSomaCre As Double = 0   'o valor filtrado
            DGV1.DataSource = tbDividR
            PREENCHER_DataGrid()
            DGV1.CurrentCell = DGV1.Rows(0).Cells(0)
            DGV1.Rows(0).Selected = False
            For i As Integer = 0 To iCnt3 - 1
                dSomaCre += CDbl(tbDividR.Rows(i).Item(4))
            Next
            TBoxTCre.Text = Format(dSomaCre, "###,###,##0.00")
        Else
            btnApag2.Visible = False
            btnImprimir.Visible = False
            btPDF.Visible = False
            TBoxTDeb.Visible = False
            LbTotDeb.Visible = False
            TBoxTCre.Visible = False
            LbTotCre.Visible = False
            tbCloneQ.Clear()
            LbExplicOpcoes.Text = "Não há dividendos filtrados dos extratos.  "
            ' With no rows, the empty table is still bound so the grid no longer shows the
            ' previous view's rows.
            DGV1.DataSource = tbDividR
            PREENCHER_DataGrid()
        End If
    End Sub


    Private Sub RJurosR_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RJurosR.CheckedChanged
        If RJurosR.Checked = False Then
            Exit Sub
        End If
        LbOpcoes.Text = "Juros Recebidos"
        btnApagar.Visible = False
        TBoxOK.Visible = False
        btnOK.Visible = False
        PLevar.Visible = False

        iCnt3 = tbJurosR.Rows.Count
        ' Same as the dividends view, for tbJurosR. JUR rows likewise get a credit in column 4
        ' whenever they are added.
        If iCnt3 > 0 Then
            sSelTipo = "JUR"
            btnApag2.Visible = True
            btnImprimir.Visible = True
            btPDF.Visible = True
            TBoxTDeb.Visible = False
            LbTotDeb.Visible = False
            TBoxTCre.Visible = True
            LbTotCre.Visible = True
            LbExplicOpcoes.Text = "Os juros sobre Ações recebidos deverão ser lançados na sua Declaração de Ajuste Anual do IR, no quadro ""Rendimentos Sujeitos à Tributação Exclusiva""." + vbCrLf +
                                  vbCrLf + "Os dados do extrato são filtrados do arquivo de texto usando a palavra ""JUR"", para valores a crédito."
            Dim dSomaCre As Double = 0   'o valor filtrado
            DGV1.DataSource = tbJurosR
            PREENCHER_DataGrid()
            DGV1.CurrentCell = DGV1.Rows(0).Cells(0)
            DGV1.Rows(0).Selected = False
            For i As Integer = 0 To iCnt3 - 1
                dSomaCre += CDbl(tbJurosR.Rows(i).Item(4))
            Next
            TBoxTCre.Text = Format(dSomaCre, "###,###,##0.00")
        Else
            btnApag2.Visible = False
            btnImprimir.Visible = False
            btPDF.Visible = False
            TBoxTDeb.Visible = False
            LbTotDeb.Visible = False
            TBoxTCre.Visible = False
            LbTotCre.Visible = False
            tbCloneQ.Clear()
            LbExplicOpcoes.Text = "Não há juros filtrados dos extratos.  "
            DGV1.DataSource = tbJurosR
            PREENCHER_DataGrid()
        End If
    End Sub


    Private Sub RAlugueR_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RAlugueR.CheckedChanged
        If RAlugueR.Checked = False Then
            Exit Sub
        End If
        LbOpcoes.Text = "Alugueis de Ações Recebidos"
        btnApagar.Visible = False
        TBoxOK.Visible = False
        btnOK.Visible = False
        PLevar.Visible = False

        iCnt3 = tbAluguR.Rows.Count
        ' tbAluguR mixes ALU rows, with the rent credit in column 4, and IRA rows, with the
        ' withheld-tax debit in column 3. Each column is summed only where it is filled, so the
        ' two totals give rents and tax separately.
        If iCnt3 > 0 Then
            sSelTipo = "ALU"
            btnApag2.Visible = True
            btnImprimir.Visible = True
            btPDF.Visible = True
            TBoxTDeb.Visible = True
            LbTotDeb.Visible = True
            TBoxTCre.Visible = True
            LbTotCre.Visible = True
            LbExplicOpcoes.Text = "      Soma dos Débitos  =  IR retido sobre Alugueis de Ações" + vbCrLf +
                "      Soma dos Créditos  =  Alugueis de Ações Recebidos" + vbCrLf +
                "O valor líquido (Créditos - Débitos) poderá ser lançado na sua Declaração de Ajuste Anual do IR, no quadro ""Rendimentos Sujeitos à Tributação Exclusiva""." + vbCrLf +
                vbCrLf + "Os dados do extrato são filtrados do arquivo de texto usando a palavra ""DOADOR"", para débito e para crédito."
            Dim dSomaCre As Double = 0   'o valor filtrado
            Dim dSomaDeb As Double = 0   'o valor filtrado
            DGV1.DataSource = tbAluguR
            PREENCHER_DataGrid()
            DGV1.CurrentCell = DGV1.Rows(0).Cells(0)
            DGV1.Rows(0).Selected = False
            For i As Integer = 0 To iCnt3 - 1
                If tbAluguR.Rows(i).Item(3).ToString <> "" Then
                    dSomaDeb += CDbl(tbAluguR.Rows(i).Item(3))
                End If
                If tbAluguR.Rows(i).Item(4).ToString <> "" Then
                    dSomaCre += CDbl(tbAluguR.Rows(i).Item(4))
                End If
            Next
            TBoxTDeb.Text = Format(dSomaDeb, "###,###,##0.00")
            TBoxTCre.Text = Format(dSomaCre, "###,###,##0.00")
        Else
            btnApag2.Visible = False
            btnImprimir.Visible = False
            btPDF.Visible = False
            TBoxTDeb.Visible = False
            LbTotDeb.Visible = False
            TBoxTCre.Visible = False
            LbTotCre.Visible = False
            tbCloneQ.Clear()
            LbExplicOpcoes.Text = "Não há aluguéis filtrados dos extratos.  "
            DGV1.DataSource = tbAluguR
            PREENCHER_DataGrid()
        End If
    End Sub


    Private Sub RExtrato_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RExtrato.CheckedChanged
        If RExtrato.Checked = False Then
            Exit Sub
        End If
        LbOpcoes.Text = "Extratos Completos"
        TBoxTDeb.Visible = False
        LbTotDeb.Visible = False
        TBoxTCre.Visible = False
        LbTotCre.Visible = False
        TBoxOK.Visible = False
        btnOK.Visible = False
        PLevar.Visible = False
        btnApag2.Visible = False
        btnImprimir.Visible = False
        btPDF.Visible = False

        iCnExtra = tbExtrat.Rows.Count
        ' The full statement is the only view that offers deletion by broker and per-type
        ' coloring. The totals and print buttons stay hidden here.
        If iCnExtra > 0 Then
            LbExplicOpcoes.Text = ""
            sSelTipo = "EXT"
            DGV1.DataSource = tbExtrat
            PREENCHER_DataGrid()
            DGV1.CurrentCell = DGV1.Rows(0).Cells(0)
            DGV1.Rows(0).Selected = False
            COLORIR_POR_TIPO()
            btnApagar.Visible = True
        Else
            LbExplicOpcoes.Text = "Não há dados filtrados dos extratos.  "
        End If
    End Sub


    Private Sub RPesquisa_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RPesquisa.CheckedChanged
        If RPesquisa.Checked = False Then
            Exit Sub
        End If
        ' Opens an empty search view bound to tbCloneQ, which btnOK_Click fills. It uses the
        ' stored iCnExtra without recounting tbExtrat.
        tbCloneQ.Clear()
        LbOpcoes.Text = "Pesquisar no(s) Extrato(s)"
        btnApagar.Visible = False
        btnApag2.Visible = False
        btnImprimir.Visible = False
        btPDF.Visible = False
        If iCnExtra > 0 Then
            sSelTipo = "PES"
            TBoxTDeb.Visible = True
            TBoxTDeb.Text = ""
            LbTotDeb.Visible = True
            TBoxTCre.Visible = True
            TBoxTCre.Text = ""
            LbTotCre.Visible = True
            TBoxOK.Visible = True
            btnOK.Visible = True
            LbExplicOpcoes.Text = vbCrLf & "Digite uma palavra ou parte dela  --->" + vbCrLf +
                                  "               Exemplo:  ""margem"" "
            DGV1.DataSource = tbCloneQ
            PREENCHER_DataGrid()
        Else
            TBoxTDeb.Visible = False
            LbTotDeb.Visible = False
            TBoxTCre.Visible = False
            LbTotCre.Visible = False
            TBoxOK.Visible = False
            btnOK.Visible = False
            tbCloneQ.Clear()
            LbExplicOpcoes.Text = "Não há dados filtrados dos extratos.  "
        End If
    End Sub


    Private Sub btnFecPa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFecPa.Click
        FECHAR_PANEL_LINHAS()
    End Sub


    Private Sub FECHAR_PANEL_LINHAS()
        ' Shrinks and hides the line viewer and restores the buttons. btnFiltrarDados is enabled
        ' again only when the first column of row 2 of tbCentss holds "S".
        PaLinhas.Height = 8
        PaLinhas.Visible = False
        If tbCentss.Rows.Item(2).Item(0).ToString = "S" Then
            btnFiltrarDados.Enabled = True
        Else
            btnFiltrarDados.Enabled = False
        End If
        btnProcurarArquivo.Enabled = True
        btnVerLinha.Enabled = True

    End Sub

    Private Sub btnVerLinha_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVerLinha.Click
        ' Toggles a panel listing the raw file lines, each prefixed with its number counted from 1
        ' over all lines, empty ones included. These numbers can differ from tbLido's, which skip
        ' empty lines. Filtering is disabled while the panel is open, and FECHAR_PANEL_LINHAS
        ' restores it. If the file does not exist, the list stays empty with no message.
        If PaLinhas.Visible = True Then
            PaLinhas.Visible = False
            Exit Sub
        End If
        If TBoxArquivo.Text = "" Then
            MsgBox("Clique em ""Procurar extrato .txt""" + vbCrLf +
                   vbCrLf + "e selecione o arquivo de texto que contém o extrato desejado.", MsgBoxStyle.Information, "Informe o caminho do arquivo de texto .txt")
            Exit Sub
        End If
        LBLinha.Items.Clear()
        ' iPosL = -1 makes the first search in btnLocal_Click start at the first list line.
        iPosL = -1
        PaLinhas.Height = 580
        LBLinha.Height = 498
        PaLinhas.Visible = True
        btnFiltrarDados.Enabled = False
        LbNumero.Refresh()
        LbOConte.Refresh()
        TBPalavra.Text = ""
        TBPalavra.Refresh()
        btnLocal.Refresh()
        Dim sr1 As StreamReader, sLin As String, i As Integer
        sr1 = Nothing
        sLin = ""
        i = 0

        If File.Exists(TBoxArquivo.Text) Then
            sr1 = New StreamReader(TBoxArquivo.Text, System.Text.Encoding.Default)
            While (Not sr1.EndOfStream)
                sLin = sr1.ReadLine()
                i += 1
                LBLinha.Items.Add(i & " " & sLin)
            End While
            sr1.Close()
            LbCont.Text = i
            LbCont.Refresh()
        End If
    End Sub

    'Apagar tudo de uma corretora
    Private Sub btnApagar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApagar.Click
        Dim iLinCont As Integer
        Dim iLinPos As Integer
        Dim sLinPos As String
        ' Deletes every row of one broker from tbExtrat and from the category tables. The broker
        ' is read from column 6 of the first grid row with any selected cell. Only the
        ' full-statement view shows this button, so that row belongs to tbExtrat.
        iLinCont = DGV1.Rows.Count
        If iLinCont = 0 Then
            MsgBox("Não há itens nesta tabela.  ", MsgBoxStyle.OkOnly, "Apagar linhas ???")
            Exit Sub
        End If
        Dim sSimOuN As String = "nao"
        For i As Integer = 0 To iLinCont - 1
            For c As Integer = 0 To 6
                If DGV1.Rows(i).Cells(c).Selected = True Then
                    iLinPos = i
                    sSimOuN = "sim"
                    Exit For
                End If
            Next
            If sSimOuN = "sim" Then
                Exit For
            End If
        Next
        If sSimOuN = "nao" Then
            MsgBox("Selecione qualquer linha da corretora que você deseja deletar. ",
                       MsgBoxStyle.Information, "Deletar extrato de uma corretora")
            Exit Sub
        End If
        sLinPos = ""
        sLinPos = DGV1.Rows(iLinPos).Cells(6).Value.ToString
        Dim result = MessageBox.Show("Você quer mesmo APAGAR todas as linhas da CORRETORA  " & sLinPos & " ?   ", "Apagando todas as linhas da corretora", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
        If result = DialogResult.No Then
            Exit Sub
        End If

        iCnExtra = tbExtrat.Rows.Count
        If iCnExtra > 0 Then
            ' Each table is rebuilt the same way: rows of other brokers are copied into a scratch
            ' table, the table is cleared, and the kept rows are copied back. The tables therefore
            ' stay the same objects, still bound to any grid. tbCloneQ is recreated from
            ' tbExtrat's layout and the category tables are copied through it too, so they need
            ' the same seven columns in the same order.
            tbCloneQ = tbExtrat.Clone
            tbCloneQ.Clear()
            For i As Integer = 0 To iCnExtra - 1
                If tbExtrat.Rows(i).Item(6).ToString <> sLinPos Then
                    tbCloneQ.Rows.Add(tbExtrat.Rows(i).ItemArray)
                End If
            Next
            tbExtrat.Clear()
            iCnClone = tbCloneQ.Rows.Count
            If iCnClone > 0 Then
                For i As Integer = 0 To iCnClone - 1
                    tbExtrat.Rows.Add(tbCloneQ.Rows(i).ItemArray)
                Next
            End If
            tbCloneQ.Clear()
            iCnExtra = tbExtrat.Rows.Count
            If iCnExtra = 0 Then
                btnApagar.Visible = False
                LbExplicOpcoes.Text = "Não há dados filtrados dos extratos. "
            End If

            ' In tbDGrDes the broker code is column 3, not 6, because its rows hold only date,
            ' description, amount and broker.
            iCntDesp = tbDGrDes.Rows.Count
            If iCntDesp > 0 Then
                tbDClone = tbDGrDes.Clone
                tbDClone.Clear()
                For i As Integer = 0 To iCntDesp - 1
                    If sLinPos <> tbDGrDes.Rows(i).Item(3).ToString Then
                        tbDClone.Rows.Add(tbDGrDes.Rows(i).ItemArray)
                    End If
                Next
            End If
            tbDGrDes.Clear()
            iCntDesp = tbDClone.Rows.Count
            If iCntDesp > 0 Then
                For i As Integer = 0 To iCntDesp - 1
                    tbDGrDes.Rows.Add(tbDClone.Rows(i).ItemArray)
                Next
                tbDClone.Clear()
            End If

            iCnt3 = tbDividR.Rows.Count
            If iCnt3 > 0 Then
                tbCloneQ.Clear()
                For i As Integer = 0 To iCnt3 - 1
                    If sLinPos <> tbDividR.Rows(i).Item(6).ToString Then
                        tbCloneQ.Rows.Add(tbDividR.Rows(i).ItemArray)
                    End If
                Next
                tbDividR.Clear()
                iCnClone = tbCloneQ.Rows.Count
                If iCnClone > 0 Then
                    For i As Integer = 0 To iCnClone - 1
                        tbDividR.Rows.Add(tbCloneQ.Rows(i).ItemArray)
                    Next
                End If
            End If

            iCnt3 = tbJurosR.Rows.Count
            If iCnt3 > 0 Then
                tbCloneQ.Clear()
                For i As Integer = 0 To iCnt3 - 1
                    If sLinPos <> tbJurosR.Rows(i).Item(6).ToString Then
                        tbCloneQ.Rows.Add(tbJurosR.Rows(i).ItemArray)
                    End If
                Next
                tbJurosR.Clear()
                iCnClone = tbCloneQ.Rows.Count
                If iCnClone > 0 Then
                    For i As Integer = 0 To iCnClone - 1
                        tbJurosR.Rows.Add(tbCloneQ.Rows(i).ItemArray)
                    Next
                End If
            End If

            iCnt3 = tbAluguR.Rows.Count
            If iCnt3 > 0 Then
                tbCloneQ.Clear()
                For i As Integer = 0 To iCnt3 - 1
                    If sLinPos <> tbAluguR.Rows(i).Item(6).ToString Then
                        tbCloneQ.Rows.Add(tbAluguR.Rows(i).ItemArray)
                    End If
                Next
                tbAluguR.Clear()
                iCnClone = tbCloneQ.Rows.Count
                If iCnClone > 0 Then
                    For i As Integer = 0 To iCnClone - 1
                        tbAluguR.Rows.Add(tbCloneQ.Rows(i).ItemArray)
                    Next
                End If
            End If

            tbCloneQ.Clear()

            ' As after filtering, F3Despesas recomputes from tbDGrDes. The grid is then laid out
            ' and recolored for the shorter tbExtrat.
            F3Despesas.SOMA_DESPESAS_POR_MES()
            F3Despesas.PREENCHER_OS_DOIS_DataGrids()
            F3Despesas.SOMA_TODOS_OS_CUSTOS_E_CALCULAR_PERCENTUAIS()
            LIMPAR_TABELAS_DE_RESULTADOS()
            sCrAtualizado = "nao"
            PREENCHER_DataGrid()
            COLORIR_POR_TIPO()
        End If

    End Sub


    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If TBoxOK.Text = "" Then
            Exit Sub
        End If
        ' Searches tbExtrat descriptions for the typed text, normalized like the file lines, so
        ' "margem" looks for "MARGEM". Each description is split into words, and a row matches
        ' when any word contains the text; single-word descriptions are not searched. Matching
        ' rows are copied into tbCloneQ with the balance blanked, and their debits and credits are
        ' summed into the totals.
        Dim sP = LETRA_MAIUSCULA_SEM_ACENTO(TBoxOK.Text)
        Dim sDocFiscal As String = ""
        Dim k As Integer
        tbCloneQ.Clear()
        Dim iL As Integer = 0
        Dim dTDeb As Double = 0.0
        Dim dTCre As Double = 0.0

        For i As Integer = 0 To iCnExtra - 1
            sDocFiscal = tbExtrat.Rows(i).Item(2).ToString
            Dim sGr() As String = sDocFiscal.Split(CChar(" "c))
            k = sGr.Count
            If k > 1 Then
                For s As Integer = 0 To k - 1
                    If InStr(sGr(s), sP) > 0 Then
                        tbCloneQ.Rows.Add(tbExtrat.Rows(i).ItemArray)
                        If tbExtrat.Rows(i).Item(3).ToString <> "" Then
                            dTDeb += CDbl(tbExtrat.Rows(i).Item(3))
                        End If
                        If tbExtrat.Rows(i).Item(4).ToString <> "" Then
                            dTCre += CDbl(tbExtrat.Rows(i).Item(4))
                        End If
                        tbCloneQ.Rows(iL).Item(5) = ""
                        iL += 1
                        ' Ending the word loop after the first match adds each row once. iL points
                        ' to the row just added so its balance cell can be blanked.
                        s = k - 1
                    End If
                Next
            End If
            sGr = Nothing
        Next

        iCnClone = tbCloneQ.Rows.Count
        DGV1.DataSource = tbCloneQ
        PREENCHER_DataGrid()
        If iCnClone > 0 Then
            DGV1.CurrentCell = DGV1.Rows(0).Cells(0)
            DGV1.Rows(0).Selected = False
        End If
        TBoxTDeb.Text = Format(dTDeb, "###,###,##0.00")
        TBoxTCre.Text = Format(dTCre, "###,###,##0.00")
        ' The panel for moving rows to a category table appears only when something was found.
        If iCnClone > 0 Then
            PLevar.Visible = True
        Else
            PLevar.Visible = False
        End If
    End Sub


    Private Sub btnLevar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLevar.Click
        Dim sDestin As String = ""
        Dim iLinhaDo As Integer

        ' Copies the search rows the user selected into the chosen category table and saves. Row
        ' indexes come from DGV1 and are applied to tbCloneQ, so the grid must be showing the
        ' search results in tbCloneQ's order.
        If R2Outros.Checked = True Then sDestin = "Outros Custos/Despesas"
        If R2Divide.Checked = True Then sDestin = "Dividendos Recebidos"
        If R2Juros.Checked = True Then sDestin = "Juros Recebidos"
        If R2Alugue.Checked = True Then sDestin = "Aluguéis Recebidos"

        If sDestin = "" Then
            MsgBox("Selecione a tabela de DESTINO.", MsgBoxStyle.Exclamation, "Tabela de destino?")
            Exit Sub
        End If

        iLinhaDo = DGV1.Rows.Count
        If iLinhaDo = 0 Then
            MsgBox("Não há linha nesta tabela.  ", MsgBoxStyle.OkOnly, "Levar linhas ???")
            Exit Sub
        End If

        Dim sLinMarq As String = ""
        ' Collects each row with any selected cell once, as indexes joined by ";", for example
        ' "0;3;4". Setting c to 6 ends the cell loop after a row's first selected cell.
        For i As Integer = 0 To iLinhaDo - 1
            For c As Integer = 0 To 6
                If DGV1.Rows(i).Cells(c).Selected = True Then
                    c = 6
                    If sLinMarq = "" Then
                        sLinMarq = i
                    Else
                        sLinMarq = sLinMarq & ";" & i
                    End If
                End If
            Next
        Next
        If sLinMarq = "" Then
            MsgBox("Nenhuma linha foi selecionada." + vbCrLf + vbCrLf +
                   "Clique na linha, ou arraste o mouse para selecionar várias linhas. ",
                   MsgBoxStyle.OkOnly)
            Exit Sub
        End If
        Dim result = MessageBox.Show("Você quer mesmo levar a(s) linha(s) selecionada(s) para a " + vbCrLf +
                                     "tabela """ & sDestin & """ ?   ",
                    "Levando linha(s) para outra tabela", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
        If result = DialogResult.No Then
            Exit Sub
        End If
        '
        Dim sGr() As String = sLinMarq.Split(CChar(";"c)), k As Integer = sGr.Count

        Select Case sDestin
            ' Routing mirrors the filter. Outros Custos stores debits as they are and credits with
            ' a leading "-". Dividends and interest take only rows with a credit, and rents take
            ' every selected row. Whole rows are copied, so the type column keeps the code the row
            ' had in tbExtrat, and the balance stays blank.
            Case "Outros Custos/Despesas"
                For i As Integer = 0 To k - 1
                    If tbCloneQ.Rows(CInt(sGr(i))).Item(3).ToString <> "" Then
                        tbDGrDes.Rows.Add(tbCloneQ.Rows(CInt(sGr(i))).Item(1).ToString,
                                          tbCloneQ.Rows(CInt(sGr(i))).Item(2).ToString,
                                          tbCloneQ.Rows(CInt(sGr(i))).Item(3).ToString,
                                          tbCloneQ.Rows(CInt(sGr(i))).Item(6).ToString)
                    Else
                        tbDGrDes.Rows.Add(tbCloneQ.Rows(CInt(sGr(i))).Item(1).ToString,
                                          tbCloneQ.Rows(CInt(sGr(i))).Item(2).ToString,
                                          "-" & tbCloneQ.Rows(CInt(sGr(i))).Item(4).ToString,
                                          tbCloneQ.Rows(CInt(sGr(i))).Item(6).ToString)
                    End If
                Next
            Case "Dividendos Recebidos"
                For i As Integer = 0 To k - 1
                    If tbCloneQ.Rows(CInt(sGr(i))).Item(4).ToString <> "" Then
                        tbDividR.Rows.Add(tbCloneQ.Rows(CInt(sGr(i))).ItemArray)
                    End If
                Next
            Case "Juros Recebidos"
                For i As Integer = 0 To k - 1
                    If tbCloneQ.Rows(CInt(sGr(i))).Item(4).ToString <> "" Then
                        tbJurosR.Rows.Add(tbCloneQ.Rows(CInt(sGr(i))).ItemArray)
                    End If
                Next
            Case "Aluguéis Recebidos"
                For i As Integer = 0 To k - 1
                    tbAluguR.Rows.Add(tbCloneQ.Rows(CInt(sGr(i))).ItemArray)
                Next
        End Select
        sGr = Nothing

        ' Totals in F3Despesas are recomputed and WRITE_XML_NO_ARQUIVO is called so the moved rows
        ' are written out.
        F3Despesas.SOMA_DESPESAS_POR_MES()
        F3Despesas.PREENCHER_OS_DOIS_DataGrids()
        F3Despesas.SOMA_TODOS_OS_CUSTOS_E_CALCULAR_PERCENTUAIS()
        WRITE_XML_NO_ARQUIVO()
        MsgBox("Levou a(s) linha(s) para  """ & sDestin & """.")
    End Sub


    Private Sub btnApag2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApag2.Click
        ' Deletes one row of the category shown, using the first row with any selected cell; its
        ' grid index is applied directly to the table bound to the grid. Outros Custos are not
        ' deleted here: both forms are closed and F3Despesas is shown again for that.
        Dim iLinhaDo As Integer = DGV1.Rows.Count
        Dim iLinPos As Integer
        Dim sSimOuN As String = "nao"
        For i As Integer = 0 To iLinhaDo - 1
            For c As Integer = 0 To 6
                If DGV1.Rows(i).Cells(c).Selected = True Then
                    iLinPos = i
                    sSimOuN = "sim"
                    c = 6
                End If
            Next
            If sSimOuN = "sim" Then
                i = iLinhaDo - 1
            End If
        Next

        If sSimOuN = "nao" Then
            MsgBox("Nenhuma linha foi selecionada." + vbCrLf + vbCrLf +
                   "Clique em qualquer parte da linha, e depois no botão  ""Apagar uma linha"".  ",
                   MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        Select Case sSelTipo
            Case "OCD"
                F3Despesas.Close()
                Me.Close()
                F3Despesas.Show()
                MsgBox("Para apagar ""Outros Custos/Despesas""   " + vbCrLf +
                       vbCrLf + "por favor, use esta tela de ""CUSTOS E DESPESAS"".")
            Case "DIV"
                ' The row is removed through DataRow.Delete and WRITE_XML_NO_ARQUIVO writes the
                ' table out. The credit total is then summed again from the table, or shown as
                ' 0,00 when its row count is 0.
                tbDividR.Rows(iLinPos).Delete()
                WRITE_XML_NO_ARQUIVO()
                iCnt3 = tbDividR.Rows.Count
                If iCnt3 > 0 Then
                    Dim dSomaCre As Double = 0
                    For i As Integer = 0 To iCnt3 - 1
                        dSomaCre += CDbl(tbDividR.Rows(i).Item(4))
                    Next
                    TBoxTCre.Text = Format(dSomaCre, "###,###,##0.00")
                Else
                    TBoxTCre.Text = Format(0.0, "###,###,##0.00")
                End If

            Case "JUR"
                tbJurosR.Rows(iLinPos).Delete()
                WRITE_XML_NO_ARQUIVO()
                iCnt3 = tbJurosR.Rows.Count
                If iCnt3 > 0 Then
                    Dim dSomaCre As Double = 0
                    For i As Integer = 0 To iCnt3 - 1
                        dSomaCre += CDbl(tbJurosR.Rows(i).Item(4))
                    Next
                    TBoxTCre.Text = Format(dSomaCre, "###,###,##0.00")
                Else
                    TBoxTCre.Text = Format(0.0, "###,###,##0.00")
                End If

            Case "ALU"
                tbAluguR.Rows(iLinPos).Delete()
                WRITE_XML_NO_ARQUIVO()
                iCnt3 = tbAluguR.Rows.Count
                If iCnt3 > 0 Then
                    Dim dSomaCre As Double = 0
                    Dim dSomaDeb As Double = 0
                    For i As Integer = 0 To iCnt3 - 1
                        If tbAluguR.Rows(i).Item(3).ToString <> "" Then
                            dSomaDeb += CDbl(tbAluguR.Rows(i).Item(3))
                        End If
                        If tbAluguR.Rows(i).Item(4).ToString <> "" Then
                            dSomaCre += CDbl(tbAluguR.Rows(i).Item(4))
                        End If

                    Next
                    TBoxTDeb.Text = Format(dSomaDeb, "###,###,##0.00")
                    TBoxTCre.Text = Format(dSomaCre, "###,###,##0.00")
                Else
                    TBoxTDeb.Text = Format(0.0, "###,###,##0.00")
                    TBoxTCre.Text = Format(0.0, "###,###,##0.00")
                End If

        End Select
    End Sub


    Private Sub btnImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImprimir.Click
        ' Outros Custos are printed from F3Despesas instead. For the other categories, the print
        ' position is reset and the totals are captured before pd0 starts.
        If sSelTipo = "OCD" Then
            F3Despesas.Close()
            Me.Close()
            F3Despesas.Show()
            MsgBox("Para imprimir ""Outros Custos/Despesas""   " + vbCrLf +
                   vbCrLf + "por favor, use esta tela de ""CUSTOS E DESPESAS"".")
        Else
            iLinhasImpressas = 0
            sSomaDeb = TBoxTDeb.Text
            sSomaCre = TBoxTCre.Text
            ' The page estimate assumes 64 rows on the first page and 75 on each later one.
            ' Example: 200 rows give 200 - 64 = 136 and Int(136 / 75) = 1, shown as 1 + 2 = 3
            ' pages.
            If iCnt3 <= 64 Then
                MsgBox("Quantidade de páginas aproximada:  1  " + vbCrLf +
                       vbCrLf + "Quantidade de linhas:  " & iCnt3, MsgBoxStyle.Information, "Imprimindo")
            ElseIf iCnt3 > 64 Then
                Dim itrd As Integer
                itrd = iCnt3 - 64
                Dim iQP As Integer = CInt(Int(itrd / 75))
                MsgBox("Quantidade de páginas aproximada:  " & iQP + 2 & "  " + vbCrLf +
                       vbCrLf + "Quantidade de linhas:  " & iCnt3, MsgBoxStyle.Information, "Imprimindo")
            End If
            ' Print raises pd0_PrintPage once per page for as long as it sets HasMorePages.
            PrintDialog1.Document = pd0
            If (PrintDialog1.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                pd0.Print()
            End If
        End If
    End Sub


    Private Sub pd0_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles pd0.PrintPage
        ' PRINTING COM MÚLTIPLAS PAGINAS
        Dim i As Integer = 0
        ' Draws one page of the category in sSelTipo, starting at row iLinhasImpressas.
        Dim j As Integer = 0
        Dim iPosY As Integer = 0
        Dim lineCount As Single = 0
        printFont = New Font("Arial", 8)
        lineCount = e.MarginBounds.Height / printFont.GetHeight(e.Graphics)

        With e.Graphics
            Dim printFontH As Font = New Font("Arial", 12, FontStyle.Bold, GraphicsUnit.Point)
            Dim printFontT As Font = New Font("Arial", 8, FontStyle.Bold, GraphicsUnit.Point)
            Dim printFontR As Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point)

            ' Only the first page has the header: file name and person, title, the captured totals
            ' and the column headings. j = 12 then puts the first data row twelve font heights
            ' below the top margin, under the headings. Later pages start with j = 0, at the top
            ' margin.
            If iLinhasImpressas = 0 Then
                'Escreve o cabeçalho da página 
                .DrawString(sArqSXml & "  -  " & sPessoa, printFontT, Brushes.Black, 70, e.MarginBounds.Top)
                .DrawLine(Pens.Black, 70, e.MarginBounds.Top + 15, 770, e.MarginBounds.Top + 15)
                Select Case sSelTipo
                    Case "DIV"
                        .DrawString("Relação dos Dividendos Recebidos ", printFontH, Brushes.Black, 200, 135)
                        .DrawString("Soma dos dividendos recebidos: ............ ", printFontT, Brushes.Black, 70,
                                    175)
                        Dim sTEX As String = sSomaCre
                        .DrawString(sTEX, printFontT, Brushes.Black, 360 - POSICIONAR_O_VALOR(sTEX), 175)
                        .DrawString("A soma dos dividendos recebidos poderá ser lançada em ""Rendimentos Isentos e não Tributáveis"".",
                                    printFontT, Brushes.Black, 70, 205)
                    Case "JUR"
                        .DrawString("Relação dos Juros Recebidos ", printFontH, Brushes.Black, 200, 135)
                        .DrawString("Soma dos juros recebidos: ............ ", printFontT, Brushes.Black, 70, 175)
                        Dim sTEX As String = sSomaCre
                        .DrawString(sTEX, printFontT, Brushes.Black, 360 - POSICIONAR_O_VALOR(sTEX), 175)
                        .DrawString("A soma dos juros sobre capital poderá ser lançada em ""Rendimentos Sujeitos à Tributação Exclusiva"".",
                                    printFontT, Brushes.Black, 70, 205)

                    Case "ALU"
                        .DrawString("Relação dos Aluguéis Recebidos ", printFontH, Brushes.Black, 200, 135)
                        .DrawString("Soma dos aluguéis recebidos: ............ ", printFontT, Brushes.Black, 70,
                                    175)
                        Dim sTEX As String = sSomaCre
                        .DrawString(sTEX, printFontT, Brushes.Black, 360 - POSICIONAR_O_VALOR(sTEX), 175)
                        .DrawString("Soma dos IRRF sobre os aluguéis: .... ", printFontT, Brushes.Black, 70, 190)
                        sTEX = sSomaDeb
                        .DrawString(sTEX, printFontT, Brushes.Black, 360 - POSICIONAR_O_VALOR(sTEX), 190)
                        .DrawString("O valor líquido (créditos - débitos) poderá ser lançado em ""Rendimentos Sujeitos à Tributação Exclusiva"".",
                                    printFontT, Brushes.Black, 70, 205)
                End Select
                iPosY = 230
                .DrawString("Data liq.", printFontR, Brushes.Black, 70, iPosY)
                .DrawString("Descrição", printFontR, Brushes.Black, 150, iPosY)
                .DrawString("Débito", printFontR, Brushes.Black, 474, iPosY)
                .DrawString("Crédito", printFontR, Brushes.Black, 567, iPosY)
                .DrawString("Corretora", printFontR, Brushes.Black, 620, iPosY)
                .DrawLine(Pens.Black, 70, iPosY + 15, 770, iPosY + 15)
                j = 12
            End If

            While iLinhasImpressas < iCnt3
                ' A row's y position is the top margin plus j font heights, so rows are spaced by
                ' the height of the 8-point font.
                iPosY = CInt(e.MarginBounds.Top + (j * printFont.GetHeight(e.Graphics)))

                If sSelTipo = "DIV" Then
                    ' Columns 1 to 6 are drawn: date, description, debit, credit, balance, broker.
                    ' Amounts are right-aligned by subtracting POSICIONAR_O_VALOR from a right
                    ' edge. Columns without a case keep the previous column's x; these are the
                    ' columns the filter leaves empty in that table.
                    For i = 1 To 6
                        Dim sTEX As String = tbDividR.Rows(iLinhasImpressas).Item(i).ToString
                        Select Case i
                            Case 1 : iD_Flut = 70
                            Case 2 : iD_Flut = 150
                            Case 4 : iD_Flut = 610 - POSICIONAR_O_VALOR(sTEX)
                            Case 6 : iD_Flut = 630
                        End Select
                        e.Graphics.DrawString(sTEX, printFont, Brushes.Black, iD_Flut, iPosY, New StringFormat)
                    Next
                End If
                If sSelTipo = "JUR" Then
                    For i = 1 To 6
                        Dim sTEX As String = tbJurosR.Rows(iLinhasImpressas).Item(i).ToString
                        Select Case i
                            Case 1 : iD_Flut = 70
                            Case 2 : iD_Flut = 150
                            Case 4 : iD_Flut = 610 - POSICIONAR_O_VALOR(sTEX)
                            Case 6 : iD_Flut = 630
                        End Select
                        e.Graphics.DrawString(sTEX, printFont, Brushes.Black, iD_Flut, iPosY, New StringFormat)
                    Next
                End If

                If sSelTipo = "ALU" Then
                    For i = 1 To 6
                        Dim sTEX As String = tbAluguR.Rows(iLinhasImpressas).Item(i).ToString
                        Select Case i
                            Case 1 : iD_Flut = 70
                            Case 2 : iD_Flut = 150
                            Case 3 : iD_Flut = 510 - POSICIONAR_O_VALOR(sTEX)
                            Case 4 : iD_Flut = 610 - POSICIONAR_O_VALOR(sTEX)
                            Case 6 : iD_Flut = 630
                        End Select
                        e.Graphics.DrawString(sTEX, printFont, Brushes.Black, iD_Flut, iPosY, New StringFormat)
                    Next
                End If

                iLinhasImpressas += 1
                j += 1
                iPosY = CInt(e.MarginBounds.Top + (j * printFont.GetHeight(e.Graphics)))
                ' The page ends when the next row would start below y = 1050, and the remaining
                ' rows go on the next call.
                If iPosY > 1050 Then
                    Exit While
                End If
            End While

            ' Se mais linhas existem, imprimir outra página: "HasMorePages" deve ser verdadeira."
            If iLinhasImpressas < iCnt3 Then
                e.HasMorePages = True
            Else
                e.HasMorePages = False
            End If
            ' Fonts are created and disposed on every page, so none outlive the PrintPage call.
            printFontH.Dispose() : printFontT.Dispose() : printFontR.Dispose() : printFont.Dispose()
        End With
    End Sub


    'RECEBE QUANT. D CARACTERES EM STRING 
    Private Function POSICIONAR_O_VALOR(ByVal sTEX As String) As Integer
        'posição para dar o alinhamento correto do valor da despesa
        'ao imprimir, e também ao colocar na tela do conputador
        Dim iPos As Integer = 0
        ' Approximates the drawn width of a formatted amount from its character count. Callers
        ' subtract the result from a right edge so amounts of different lengths end near the same
        ' x. A leading minus takes 2 off, and texts of 0 or more than 14 characters give the
        ' default of 6. Example: "1.250,00" has 8 characters, giving 49, so at right edge 610 it
        ' starts at x 561.
        Dim iCaractereT As Integer = 0
        iCaractereT = Len(sTEX)   'informa a quantidade de caracteres

        If iCaractereT > 0 Then
            If Strings.Left(sTEX, 1) = "-" Then
                iPos = 2
            End If
            Select Case iCaractereT
                Case 1 : Return 9 - iPos
                Case 2 : Return 15 - iPos
                Case 3 : Return 21 - iPos
                Case 4 : Return 28 - iPos
                Case 5 : Return 31 - iPos
                Case 6 : Return 37 - iPos
                Case 7 : Return 43 - iPos
                Case 8 : Return 49 - iPos
                Case 9 : Return 52 - iPos
                Case 10 : Return 58 - iPos
                Case 11 : Return 64 - iPos
                Case 12 : Return 67 - iPos
                Case 13 : Return 73 - iPos
                Case 14 : Return 80 - iPos
            End Select
        End If
        Return 6 - iPos
    End Function


    Private Sub btPDF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPDF.Click
        ' Prints the category straight to a fixed printer name without showing a dialog, under a
        ' document name built from the category and sArqSXml. PrintDialog2 is never shown; it only
        ' serves to reach pd0 through its Document property.
        If sSelTipo = "OCD" Then
            F3Despesas.Close()
            Me.Close()
            F3Despesas.Show()
            MsgBox("Para salvar PDF de ""Outros Custos/Despesas""   " + vbCrLf +
                   vbCrLf + "por favor, use esta tela de ""CUSTOS E DESPESAS"".")
            Exit Sub
        End If
        iLinhasImpressas = 0
        sSomaDeb = TBoxTDeb.Text
        sSomaCre = TBoxTCre.Text
        Dim PrintDialog2 As New PrintDialog
        Dim PS As New Printing.PrinterSettings
        PrintDialog2.Document = pd0
        Select Case sSelTipo
            Case "DIV"
                PrintDialog2.Document.DocumentName = "Dividendos_Recebidos_" & sArqSXml
            Case "JUR"
                PrintDialog2.Document.DocumentName = "Juros_Recebidos_" & sArqSXml
            Case "ALU"
                PrintDialog2.Document.DocumentName = "Alugueis_Recebidos_" & sArqSXml
        End Select

        PS.PrinterName = "CutePDF Writer"
        PS.PrintToFile = False   'ao invés de imprimir na m´quina grava em arquivo pdf
        pd0.PrinterSettings = PS
        Dim erx As Exception
        Try
            pd0.Print()
        Catch erx
            ' Any failure, such as no installed printer with that name, is kept as text in
            ' sQlqCois, and the form's message about the PDF printer is shown instead of an error.
            sQlqCois = erx.ToString
            MENSAGEM_SOBRE_CUTEPDFWRITER()
        End Try

    End Sub


    Private Sub btnLocal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLocal.Click
        ' Finds the next list line after iPosL that contains the typed word, ignoring case, and
        ' selects it. The listed text includes the line-number prefix, so digits can also match
        ' the number. When no later line matches, iPosL returns to -1, the selection is cleared
        ' and "FIM !!!" is shown, so the next click starts over from the top.
        Dim k As Integer
        k = LBLinha.Items.Count
        If k > 1 Then
            If TBPalavra.Text = "" Then
                MsgBox("Digite a palavra que você quer localizar.")
                Exit Sub
            End If
            Dim sNumm = "nao"
            For i As Integer = iPosL + 1 To k - 1
                ' Reaching the last index sets iPosL to 0 before that line is tested; a match
                ' there overwrites it.
                If i = k - 1 Then
                    iPosL = 0
                End If
                Dim sLinha As String = LBLinha.Items(i)
                If InStr(1, sLinha, TBPalavra.Text, CompareMethod.Text) > 0 Then
                    sNumm = "sim"
                    iPosL = i
                    i = k - 1
                End If
            Next
            LBLinha.SelectedIndex = iPosL
            If sNumm = "nao" Then
                iPosL = -1
                LBLinha.ClearSelected()
                MsgBox("FIM !!!")
            End If
        End If
    End Sub


    Private Sub LOCALIZAR_PALAVRA()
        ' Variant of the search that compares case-sensitively and starts at iPosL itself, so a
        ' repeated call finds the same line again until iPosL moves. When nothing matches and
        ' iPosL was the last index, it goes back to 0.
        Dim k As Integer = LBLinha.Items.Count
        Dim sNumm As String
        If k > 0 And k > iPosL Then
            sNumm = "nao"
            For i As Integer = iPosL To k - 1
                Dim sLinha As String = LBLinha.Items(i)
                If InStr(sLinha, TBPalavra.Text) > 0 Then
                    sNumm = "sim"
                    iPosL = i
                    i = k - 1
                End If
            Next
            If sNumm = "sim" Then
                LBLinha.SelectedIndex = iPosL
            Else
                If iPosL = k - 1 Then
                    iPosL = 0
                End If
                LBLinha.ClearSelected()
                MsgBox("O programa não encontrou a palavra " & TBPalavra.Text)
            End If
        End If
    End Sub


    Private Sub TBPalavra_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TBPalavra.KeyPress
        ' Lowercase keystrokes are replaced by their uppercase form through SelectedText, and
        ' e.Handled stops the original character from being inserted, so the search word is typed
        ' in capitals.
        If Char.IsLower(e.KeyChar) Then
            Me.TBPalavra.SelectedText = Char.ToUpper(e.KeyChar)
            e.Handled = True 'Não dispara evento de tecla
        End If
    End Sub


End Class
