' Handles the filter button by checking the chosen text file and handing files with a recognised
' column-header row to FILTRAR_DO_EXCEL. Otherwise it parses the note pages that
' ALIMENTAR_TABELA_tbLido_E_tbNoFoPr puts in tbLido (text lines) and tbNoFoPr (one row per page).
' The stages run in a fixed order: pick a note-number/date schema from tbEsqNPr, number and date
' every page, flag pages to skip, then parse each page's operation lines into tbDGrid2. After that
' it reads closing totals through the closing schema and by label search, and saves the note with
' SALVAR_PARA_A_TABELA_tbOper2 and SALVAR_PARA_A_TABELA_tbNotas2. Pages sharing a note number are
' merged, so grid rows build up until the note's last page; when a schema is missing it opens the
' marking panel and returns. All working state lives in fields declared outside this method and
' shared with those helpers.
Partial Public Class F3NCorretagem
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs from start to finish on one click. After On Error is set further down, any runtime
    ''' error jumps to L3, which names the note being processed when the error happened.
    ''' </summary>
    Private Sub btnFiltrarDados_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFiltrarDados.Click

        '---------- filtrar do arquivo de TEXTO --------
        If TBoxArquivo.Text = Nothing Then
            MsgBox("Clique em  ""Procurar arquivo"" " + vbCrLf + vbCrLf + _
             "e selecione o arquivo com as operações que você quer filtrar.", MsgBoxStyle.Information, "Informe o caminho do arquivo de TEXTO")
            Exit Sub
        End If
        ' A path containing ".xls" anywhere, which also matches ".xlsx", stops here with
        ' instructions to paste the sheet into a .txt file. No spreadsheet is ever read directly
        ' by this routine.
        If InStr(TBoxArquivo.Text, ".xls") > 0 Then
            MsgBox("Em razão das diferentes versões do Excel utilizadas, a partir da versão 20170815, TaltaZo deixou de filtrar os dados diretamente do Excel, e passou a usar somente arquivos de TEXTO para obter os dados, por isso será preciso que você crie um arquivo .txt, com os dados do Excel." + vbCrLf + vbCrLf + _
                   "Para fazer isso, abra o arquivo Excel, que foi obtido pelo investidor no site da Bovespa, e selecione todos os dados clicando no quadradinho do canto superior esquerdo da planilha, e depois faça Ctrl ""C"" para copiar, e Ctrl ""V"" para colar no ""Bloco de notas"". Depois salve o .txt na pasta do ""Investidor"" e ""Ano"".", MsgBoxStyle.Information, "Novo procedimento")
            Exit Sub
        End If

        ' Only paths whose last four characters are ".txt" continue, because the test looks at the
        ' suffix alone. A name such as "notas.txt.old" is refused even though it contains ".txt".
        If Strings.Right(TBoxArquivo.Text, 4) <> ".txt" Then
            MsgBox("Clique em  ""Procurar arquivo"" " + vbCrLf + vbCrLf + _
             "e selecione o arquivo com as operações que você deseja filtrar.", MsgBoxStyle.Information, "Informe o caminho do arquivo de TEXTO")
            Exit Sub
        End If
        Dim sTrcDta As String = ""
        Dim iCnDta, iCnDtb As Integer
        ' The existence check guards both the header probe and all of the text parsing below. A
        ' missing file ends the run with the 6H message and touches no table.
        If System.IO.File.Exists(TBoxArquivo.Text) = True Then
            Dim objWriter As New System.IO.StreamReader(TBoxArquivo.Text, System.Text.Encoding.Default)
            Dim Max As Integer
            ' iCaExcel stays -1 unless a header row is found, in which case it holds that row's
            ' zero-based line index. The sentinel is tested right after the probe.
            iCaExcel = -1
            For Max = 0 To 19 Step 1
                sTrcDta = objWriter.ReadLine
                If sTrcDta <> "" Then
                    If InStr(sTrcDta, "Data Negócio") > 0 And InStr(sTrcDta, "C/V") > 0 And InStr(sTrcDta, "Mercado") > 0 Then
                        iCaExcel = Max
                        Exit For
                    End If
                End If
            Next
            ' The reader is closed before either branch runs, so the file is not held open while
            ' FILTRAR_DO_EXCEL or the text parsing below works.
            objWriter.Close()
            ' A header found on, say, the fourth line sets iCaExcel to 3, and the whole job goes
            ' to FILTRAR_DO_EXCEL. Nothing below runs for that file.
            If iCaExcel > -1 Then
                FILTRAR_DO_EXCEL()
                Exit Sub
            End If

        Else
            MsgBox("Não existe o arquivo, na pasta que você informou. ", MsgBoxStyle.Information, "erro encontrado: 6H")
            Exit Sub
        End If

        sTrcDta = ""
        ' These message and option flags are reset on every run before any page is parsed, so
        ' nothing left from an earlier run carries into this one.
        sMsgDayT = "sim"
        sMsgDay2 = "sim"
        sTemOpca = "nao"
        Dim sString As String

        '-------------------------- ACESSAR O ARQUIVO DE TEXTO E FILTRAR TUDO -------------------------
        Dim arrWords() As String
        Dim arrWord() As String
        Dim arrWorE() As String
        Dim iWds, iNWds, iLrg, iCol As Integer
        Dim sTeste As String
        Dim sPess, sAchou As String
        Dim sPromisr As String
        Dim sIRRFcom, sCBLC, sBOVE, sCorre, sISS, sOutras, sLiquid, sIRRFday As String
        Dim sOpEncer, sOpExerc, sNota_REPETIDA As String
        Dim sErrFor, sErroPr, sErroAt, sErroZer, sErroFi, sTermoQ, sOpExer As String
        Dim iErrFor, iErroPr, iErroAt, iErrZer, iErroFi, iTermoQ, iOpExer As Integer
        Dim iFltNotz, iCnNota, iCnN As Integer
        Dim sNumeric As String

        ' The one-broker question appears only while sMostIMP is "sim". The flag is switched to
        ' "nao" before the answer is read, so even answering No suppresses the question on later
        ' runs.
        If sMostIMP = "sim" Then
            sMostIMP = "nao"
            Dim sRps As DialogResult = MessageBox.Show("A FILTRAGEM É POR CORRETORA." + vbCrLf + vbCrLf + _
                        "No arquivo " + vbCrLf + TBoxArquivo.Text + vbCrLf + "As notas são todas da mesma corretora ???" + vbCrLf + vbCrLf + vbCrLf + _
                       "Se não são, NÃO CONTINUE, e SEPARE suas notas por corretora." + vbCrLf + vbCrLf + _
                       "Você quer continuar agora? ", "Filtrando dados das notas", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            If sRps = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If

        ' From this point any runtime error jumps to L3. iFltNotz counts notes actually saved; the
        ' final summary, sorting and backup depend on it being above zero.
        Err.Clear() : On Error GoTo L3
        iFltNotz = 0
        LIMPAR_FORMULARIO()
        ' tbLido and tbNoFoPr are read by everything below, so this loader must run first. A
        ' returned "abortar" cancels the run before any parsing.
        If ALIMENTAR_TABELA_tbLido_E_tbNoFoPr("sim") = "abortar" Then
            Exit Sub
        End If
        Dim sNumReg As String
        Dim iC As Integer
        Dim iCnP As Integer
        Dim sAchoIni, sAchoFim, sAchou3, sPular As String
        sPular = "1"
        ' sElegeu keeps an already chosen schema as the text of a row index in tbEsqNPr. When it
        ' is set, the search is skipped and Deu_Certo converts it with CInt.
        If sElegeu <> "" Then
            GoTo Deu_Certo
        End If
        ' Each schema row gives a line offset and word index for the note number (columns 1 and 2)
        ' and for the session date (columns 3 and 4). The offsets are added to the first page's
        ' start line, taken from tbNoFoPr row 0.
        iCnEsq = tbEsqNPr.Rows.Count
        Dim iCtrl, iCqu As Integer
        If iCnEsq > 0 Then
            For iCtrl = 0 To iCnEsq - 1 Step 1  ' TEM QUE COMEÇAR NO PRIMEIRO, se começar no último vai invertendo invertendo, chegará num ponto em que não acha mais.
                sNoEsq = tbEsqNPr.Rows(iCtrl).Item(0).ToString  ' a primeira coluna e primeira linha é "0,0" fica sempre a mesma.
                iD_Nota = CInt(tbEsqNPr.Rows(iCtrl).Item(1)) ' a primeira coluna e segunda linha é "0,1" fica sempre a mesma.
                iC_Nota = CInt(tbEsqNPr.Rows(iCtrl).Item(2))
                iD_Preg = CInt(tbEsqNPr.Rows(iCtrl).Item(3))
                iC_Preg = CInt(tbEsqNPr.Rows(iCtrl).Item(4))

                iLFlutua = CInt(tbNoFoPr.Rows(0).Item(0))
                ' A negative sum would point before tbLido's first row. This schema is then
                ' skipped instead of raising an index error.
                If iLFlutua + iD_Nota < 0 Or iLFlutua + iD_Preg < 0 Then
                    Continue For
                End If

                sNNota = ""
                sTeste = tbLido.Rows(iLFlutua + iD_Nota).Item(1).ToString
                ' Lines are split on single spaces, so word indices count every space. Two spaces
                ' in a row produce an empty word and shift every later index by one.
                arrWords = sTeste.Split(" "c)
                iWds = arrWords.Count
                If iC_Nota < iWds Then
                    sNNota = arrWords(iC_Nota)
                    sNNota = RETIRAR_BARRA_TRACO_PONTO(sNNota)
                    iLrg = Len(sNNota)
                    sNumeric = "nao"
                    If iLrg > 0 Then
                        ' The number candidate qualifies if any character is a digit. Setting iCol
                        ' to iLrg ends the scan at the first digit, and a word with no digit at
                        ' all rejects the schema.
                        For iCol = 1 To iLrg Step 1
                            If IsNumeric(Mid(sNNota, iCol, 1)) = True Then
                                sNumeric = "sim"
                                iCol = iLrg
                            End If
                        Next
                    End If
                    If sNumeric = "nao" Then
                        Continue For
                    End If
                    arrWords = Nothing
                    sDtPregao = ""
                    sTeste = tbLido.Rows(iLFlutua + iD_Preg).Item(1).ToString
                    arrWords = sTeste.Split(" "c)
                    iNWds = arrWords.Count
                    If iC_Preg < iNWds Then
                        sDtPregao = arrWords(iC_Preg)
                        ' The date candidate must not be a plain number and must parse as a date.
                        ' A word like "12345" fails the first test, and a word like "Pregão" fails
                        ' the second.
                        If IsNumeric(sDtPregao) = True Then
                            Continue For
                        End If
                        If IsDate(sDtPregao) = False Then
                            Continue For
                        End If
                        arrWords = Nothing
                        ' The first schema that passes both tests wins. Pushing iCtrl to the last
                        ' index ends the For loop after this pass.
                        sElegeu = sNoEsq
                        iCtrl = iCnEsq - 1
                    End If
                End If
            Next
        End If
        If sElegeu <> "" Then
            GoTo Deu_Certo
        End If

        ' No schema matched, so the panel is prepared for marking the note number (sProc/sWord
        ' slot 0) and the date (slot 1). Slots 3 to 10 are blanked because the closing fields
        ' reuse them later.
        LbEsq.Text = 1

        sProc(0) = "NUMERO DA NOTA"
        sWord(0) = "NOTA"
        sProc(1) = "DATA DO PREGAO"
        sWord(1) = "PREGAO"
        For iCnP = 3 To 10 Step 1
            sProc(iCnP) = ""
            sWord(iCnP) = ""
        Next
        ' iPula and iLSele start the marking at the first search item and the first text line.
        ' LOCALIZAR_PALAVRA is called only after TBPalavra holds "NOTA".
        iPula = 0
        btnVoltar.Enabled = False
        sProcura = sProc(0)
        LbProcur.Text = sProcura
        MOSTRAR_PANEL_PaLinhas_PARA_PROCURAR_DADOS()
        TBPalavra.Text = sWord(0)
        TBPalavra.Refresh()
        iLSele = 0
        LOCALIZAR_PALAVRA()
        MsgBox("FALTA UM ESQUEMA p/ localizar o Nº.NOTA e DATA DO PREGÃO" + vbCrLf + vbCrLf + _
               "Você poderá criar um esquema agora. " + vbCrLf + vbCrLf + _
               "Observe que ao mudar a linha selecionada, acima, também muda o ""Procurando"", que está piscando nesta tela." + vbCrLf + vbCrLf + _
          "Vamos começar com o NÚMERO DA NOTA, clicando no campo para selecioná-lo, e em seguida no botão ""Marcar Posição do Dado""." + vbCrLf + vbCrLf + _
               "D I C A - Mantenha o arquivo .PDF aberto para fazer consultas rápidas.", MsgBoxStyle.Information, "Criando um esquema de filtragem de dados")
        ' The run ends here. The remainder executes only on a later click where the search above
        ' succeeds or sElegeu is already set.
        Exit Sub

Deu_Certo:
        ' The provisional-number counter starts from tbCentss row 3 plus 1000, so
        ' Strings.Right(iCnNota, 3) keeps leading zeros. A stored "7" becomes 1007; the next
        ' provisional note takes 1008 and the label "008".
        iCnNota = CInt(tbCentss.Rows(3).Item(0).ToString) + 1000
        sAchou3 = "000"
        sPess = ""
        sAchoIni = ""
        sAchoFim = ""

        '----------------------------------
        ProgressBar1.Minimum = 0
        ' Maximum is the page count plus one. One step is taken now, one after the numbering pass
        ' and one per page in the main loop, so the last steps leave the bar full at Maximum.
        ProgressBar1.Maximum = iCnNoFoP + 1
        ProgressBar1.Value = 0
        ProgressBar1.Step = 1
        ProgressBar1.PerformStep()
        ProgressBar1.Visible = True
        ProgressBar1.Refresh()

        '' --- coloca Número de nota normal se estiver com "P.000" e Posição da data no pregão, 2016.1
        iCqu = CInt(sElegeu)
        iD_Nota = CInt(tbEsqNPr.Rows(iCqu).Item(1))
        iC_Nota = CInt(tbEsqNPr.Rows(iCqu).Item(2))
        iD_Preg = CInt(tbEsqNPr.Rows(iCqu).Item(3))
        iC_Preg = CInt(tbEsqNPr.Rows(iCqu).Item(4))
        ' tbCloneQ copies only tbRegist's columns. Here column 0 holds a note number and column 1
        ' its date, to catch one number appearing with two dates in this file.
        tbCloneQ = tbRegist.Clone
        tbCloneQ.Clear()
        ' Numbering pass: every page gets its note number in column 2, "1" in column 3 and its
        ' date in column 4 of tbNoFoPr. Both are read with the chosen schema's offsets from the
        ' page's start line in column 0.
        For iCnP = 0 To iCnNoFoP - 1 Step 1
            sNNota = ""
            iLFlutua = CInt(tbNoFoPr.Rows(iCnP).Item(0))
            iCnN = iLFlutua + iD_Nota
            sTeste = tbLido.Rows(iCnN).Item(1).ToString
            arrWords = sTeste.Split(" "c)
            iWds = arrWords.Count
            If iC_Nota < iWds Then
                sNNota = arrWords(iC_Nota)
            End If
            arrWords = Nothing
            ' A page whose number word is missing gets a bare provisional label. With the counter
            ' at 1007, it becomes 1008 and the page is numbered "P008".
            If sNNota = "" Then
                iCnNota = iCnNota + 1
                sAchou3 = Strings.Right(iCnNota, 3)
                sNNota = "P" + sAchou3
            Else
                sNNota = RETIRAR_BARRA_TRACO_PONTO(sNNota)
            End If
            sDtPregao = ""
            iCnN = iLFlutua + iD_Preg
            sTeste = tbLido.Rows(iCnN).Item(1).ToString
            arrWords = sTeste.Split(" "c)
            iNWds = arrWords.Count
            ' If the date word is missing, sDtPregao stays empty and the page is flagged "ano"
            ' later. If it is present but not a date, 1 January of AnoExerc is used and a real
            ' number is marked provisional: "4567" with the counter at 1008 becomes "P009_4567". A
            ' number already starting with "P" is left unchanged.
            If iC_Preg < iNWds Then
                sDtPregao = arrWords(iC_Preg)
                If IsDate(sDtPregao) = False Then
                    sDtPregao = "01/01/" + AnoExerc
                    If Strings.Left(sNNota, 1) <> "P" Then
                        iCnNota = iCnNota + 1
                        sAchou3 = Strings.Right(iCnNota, 3)
                        sNNota = "P" + sAchou3 + "_" + sNNota
                    End If
                End If
            End If
            arrWords = Nothing
            tbNoFoPr.Rows(iCnP).Item(2) = sNNota
            tbNoFoPr.Rows(iCnP).Item(3) = "1"
            tbNoFoPr.Rows(iCnP).Item(4) = sDtPregao
            iCnDta = tbCloneQ.Rows.Count
            If iCnDta > 0 Then
                For iCnDtb = 0 To iCnDta - 1
                    ' Pages of one note repeat the same number and date and pass this test. The
                    ' same number with a different date aborts the whole run before anything from
                    ' it is saved, and tbCloneQ is emptied first.
                    If sNNota = tbCloneQ.Rows(iCnDtb).Item(0).ToString And sDtPregao <> tbCloneQ.Rows(iCnDtb).Item(1).ToString Then
                        TBoxNN.Text = sNNota
                        TBoxNN.Refresh()
                        AVISA_N_PROVISORIA()
                        ' Dates are handled as dd/mm/aaaa: characters 1–2 give the day, 4–5 the
                        ' month and 7–10 the year. The same split is used again when each page is
                        ' parsed.
                        TBDia.Text = Mid(sDtPregao, 1, 2)
                        TBMes.Text = Mid(sDtPregao, 4, 2)
                        TBAno.Text = Mid(sDtPregao, 7, 4)
                        MsgBox("O número de nota  " + TBoxNN.Text + "  já passou nesta filtragem com outra data." + vbCrLf + vbCrLf + _
                                "Será preciso alterar o arquivo de texto, .txt, mudando o número desta nota repetida em todas as páginas da nota, caso esta nota tenha mais de uma página." + vbCrLf + vbCrLf + _
                                "Abra seu arquivo de texto, e no menu clique em ""Editar"" e ""Localizar"", e mude o ""Nº Nota"" acrescentando uma letra depois do número." + vbCrLf + vbCrLf + _
                                "EXEMPLO:  o número ficaria  " + TBoxNN.Text + "B", MsgBoxStyle.Information, "NÚMERO DE NOTA REPETIDO NESTE LOTE - Não salvou")
                        tbCloneQ.Clear()
                        Exit Sub
                    End If
                Next
            End If
            tbCloneQ.Rows.Add(sNNota, sDtPregao)
        Next
        tbCloneQ.Clear()
        '-------------------
        ProgressBar1.PerformStep()
        ProgressBar1.Visible = True
        ProgressBar1.Refresh()

        ' These are counters and semicolon-joined note lists for the final reports. They cover
        ' repeated notes, wrong year, no operations found, failed saves, terms without a deadline
        ' and options without an expiry.
        sErrFor = ""
        iErrFor = 0
        sErroPr = ""
        iErroPr = 0
        sErroAt = ""
        iErroAt = 0
        sErroZer = ""
        iErrZer = 0
        sErroFi = ""
        iErroFi = 0
        sTermoQ = ""
        iTermoQ = 0
        sOpExer = ""
        iOpExer = 0
        ' Screening pass: column 9 of each page becomes "rep", "ano", "sop" or stays empty. The
        ' main loop skips every page whose column 9 is not empty.
        For iCnP = 0 To iCnNoFoP - 1 Step 1
            sPess = tbNoFoPr.Rows(iCnP).Item(0).ToString
            sNNota = tbNoFoPr.Rows(iCnP).Item(2).ToString
            sPular = tbNoFoPr.Rows(iCnP).Item(3).ToString
            sDtPregao = tbNoFoPr.Rows(iCnP).Item(4).ToString
            sAchoIni = tbNoFoPr.Rows(iCnP).Item(5).ToString
            sAchoFim = tbNoFoPr.Rows(iCnP).Item(6).ToString
            tbNoFoPr.Rows(iCnP).Item(9) = ""
            ' A continuation page (same number as the page before) copies that page's flag and
            ' skips the checks. All pages of a note are therefore kept or skipped together, and
            ' each note is reported once.
            If iCnP > 0 Then
                If sNNota = tbNoFoPr.Rows(iCnP - 1).Item(2).ToString Then
                    tbNoFoPr.Rows(iCnP).Item(9) = tbNoFoPr.Rows(iCnP - 1).Item(9).ToString
                    Continue For
                End If
            End If
            ' VERIFICAR SE A NOTA É REPETIDA, PARA NÃO REGISTRAR.
            sAchou = "nao"
            sNumReg = ""
            iCntNt2 = tbNotas2.Rows.Count
            If iCntNt2 > 0 Then
                For iC = 0 To iCntNt2 - 1
                    sNumReg = tbNotas2.Rows(iC).Item(0).ToString
                    ' Saved provisional numbers are compared by their original part: "P009_4567"
                    ' has length 9, and Right with 9 − 5 = 4 characters gives "4567". A bare
                    ' "P009" becomes the word "SemNum" and is compared as that word.
                    If Strings.Left(sNumReg, 1) = "P" Then
                        If Len(sNumReg) = 4 Then
                            sNumReg = "SemNum"
                        Else
                            sNumReg = Strings.Right(sNumReg, Len(sNumReg) - 5)
                        End If
                    End If
                    If sNNota = sNumReg Then
                        sAchou = "sim"
                        iC = iCntNt2 - 1
                    End If
                Next
            End If
            ' tbNotaFu is searched only when tbNotas2 had no match, and it uses the same prefix
            ' handling.
            If sAchou = "nao" Then
                iCntNtFu = tbNotaFu.Rows.Count
                If iCntNtFu > 0 Then
                    For iC = 0 To iCntNtFu - 1
                        sNumReg = tbNotaFu.Rows(iC).Item(0).ToString
                        If Strings.Left(sNumReg, 1) = "P" Then
                            If Len(sNumReg) = 4 Then
                                sNumReg = "SemNum"
                            Else
                                sNumReg = Strings.Right(sNumReg, Len(sNumReg) - 5)
                            End If
                        End If
                        If sNNota = sNumReg Then
                            sAchou = "sim"
                            iC = iCntNtFu - 1
                        End If
                    Next
                End If
            End If
            ' A duplicate is flagged "rep" and listed in sErrFor, and Continue For means no year
            ' or operations check runs for it.
            If sAchou = "sim" Then
                If iErrFor = 0 Then
                    sErrFor = sNNota
                Else
                    sErrFor = sErrFor + ";" + sNNota
                End If
                tbNoFoPr.Rows(iCnP).Item(9) = "rep"
                iErrFor = iErrFor + 1
                Continue For
            End If
            ' verificar se a nota é do ano específico.
            If Strings.Right(sDtPregao, 4) <> AnoExerc Then
                ' A page reaches here when the last four characters of its date differ from
                ' AnoExerc. An empty date also ends up here, so an unreadable date is reported as
                ' a wrong year.
                If iErroPr = 0 Then
                    sErroPr = sNNota
                Else
                    sErroPr = sErroPr + ";" + sNNota
                End If
                tbNoFoPr.Rows(iCnP).Item(9) = "ano"
                iErroPr = iErroPr + 1
                Continue For
            End If
            ' A page with no operations start line (column 5 empty) is flagged "sop". Because this
            ' is the last check, it needs no Continue For.
            If sAchoIni = "" Then
                If iErroAt = 0 Then
                    sErroAt = sNNota
                Else
                    sErroAt = sErroAt + ";" + sNNota
                End If
                tbNoFoPr.Rows(iCnP).Item(9) = "sop"
                iErroAt = iErroAt + 1
            End If

        Next

        '--------------------------
        sIRRFcom = ""
        sCBLC = ""
        sBOVE = ""
        sCorre = ""
        sISS = ""
        sOutras = ""
        sLiquid = ""
        sIRRFday = ""
        sPromisr = "sim"
        sNota_REPETIDA = "nao"
        sOpExerc = "nao"
        sOpEncer = "nao"
        Dim sDtprey1 As String
        Dim iD_Fech As Integer
        Dim iNtz As Integer
        Dim sTmCnvTrm As String

        ' iDelta is computed only while it is zero, from the first unflagged page that has an
        ' operations start. It measures from that page's start line to column 5 when sQVemPri is
        ' the note title, otherwise to column 6. A start of 120 and a column value of 158 give 38,
        ' which is later added to page starts that lack an end line.
        If iDelta = 0 Then
            For iCnP = 0 To iCnNoFoP - 1 Step 1
                If tbNoFoPr.Rows(iCnP).Item(5).ToString <> "" And tbNoFoPr.Rows(iCnP).Item(9).ToString = "" Then
                    If sQVemPri = "NOTA DE CORRETAGEM" Then
                        iDelta = CInt(tbNoFoPr.Rows(iCnP).Item(5)) - CInt(tbNoFoPr.Rows(iCnP).Item(0))
                    Else
                        iDelta = CInt(tbNoFoPr.Rows(iCnP).Item(6)) - CInt(tbNoFoPr.Rows(iCnP).Item(0)) ' faz o valor (da nota em pdf) ficar igual ao da Palavra-Destaque
                    End If
                    iCnP = iCnNoFoP - 1
                End If
            Next
        End If

        ' Main pass, one page per iteration. A page is either skipped by its flag or has its
        ' operation lines added to tbDGrid2. It then either jumps ahead because the next page
        ' carries the same number, or reads the closing totals and saves the whole note.
        For iCnP = 0 To iCnNoFoP - 1 Step 1
            LbPosicao.Text = CStr(iCnP) + "  páginas"
            LbPosicao.Refresh()
            '--------------------------
            ProgressBar1.PerformStep()
            ProgressBar1.Visible = True
            ProgressBar1.Refresh()
            ' Pages flagged in the screening pass are neither parsed nor saved, and jump straight
            ' to the panel-clearing step.
            If tbNoFoPr.Rows(iCnP).Item(9).ToString <> "" Then
                GoTo Proxima_Folha
            End If

            ' Both placeholder flags are cleared at the start of each parsed page, before its
            ' operation lines can set them again.
            sOpExerc = "nao"
            sOpEncer = "nao"

            sPess = tbNoFoPr.Rows(iCnP).Item(0).ToString
            sNNota = tbNoFoPr.Rows(iCnP).Item(2).ToString
            sPular = tbNoFoPr.Rows(iCnP).Item(3).ToString  ' serve para não repetir a mesma nota depois de achar a primeira vez
            sDtPregao = tbNoFoPr.Rows(iCnP).Item(4).ToString
            sAchoIni = tbNoFoPr.Rows(iCnP).Item(5).ToString
            sAchoFim = tbNoFoPr.Rows(iCnP).Item(6).ToString
            '-----
            TBoxNN.Text = sNNota
            TBoxNN.Refresh()
            AVISA_N_PROVISORIA()
            ' The header boxes show the page's column 3 and its dd/mm/aaaa date split into three
            ' fields. AVISA_N_PROVISORIA runs right after the note number is shown.
            TBoxNFo.Text = tbNoFoPr.Rows(iCnP).Item(3).ToString
            sTrcDta = tbNoFoPr.Rows(iCnP).Item(4).ToString
            TBDia.Text = Mid(sTrcDta, 1, 2)
            TBDia.Refresh()
            TBMes.Text = Mid(sTrcDta, 4, 2)
            TBMes.Refresh()
            TBAno.Text = Mid(sTrcDta, 7, 4)
            TBAno.Refresh()
            iLFlutua = CInt(sPess)
            ' A continuation page copied an empty flag from its first page, so it is not skipped
            ' even when its own operations start is empty. Such a page comes here and goes
            ' straight to the end-of-note handling.
            If sAchoIni = "" Then
                GoTo Final_da_Nota
            End If
            sTmCnvTrm = "nao"
            ' Columns 5 and 6 give the inclusive range of tbLido rows scanned for operation lines.
            iIniBOV = CInt(sAchoIni)
            iFimBOV = CInt(sAchoFim)
            For iNtz = iIniBOV To iFimBOV Step 1
                sDtprey1 = tbLido.Rows(iNtz).Item(1).ToString
                sCompVen = ""
                sTipoMer = ""
                sPrazoTe = ""
                sItemAti = ""
                sComumDT = ""
                sQuantid = ""
                sVlrOper = ""
                sDebCred = ""
                If InStr(sDtprey1, "1-BOVESPA") = 0 Then
                    Continue For  'Procura nas linhas abaixo, as que começam com "1-BOVESPA"
                End If
                Dim iGr2, iNum, iKlm As Integer
                Dim sTipoLet, sMerCorte As String
                iKlm = 0 ' "iKlm" é a posição da primeira coluna de sCompVen.
                arrWords = sDtprey1.Split(" "c)
                iGr2 = arrWords.Count  ' Na linha abaixo das principais, está a corretora e data do pregão.
                ' A marker line with eight words or fewer stops the run with the cleanup message.
                ' Longer lines go on to positional parsing.
                If iGr2 > 7 Then
                    ' iKlm ends at the index of the exact marker word. Only index 0 is accepted
                    ' below; any other position aborts with the left-side message. A marker that
                    ' is only part of a larger word also leaves iKlm at 0.
                    For iNum = 0 To iGr2 - 1 Step 1
                        If arrWords(iNum) = "1-BOVESPA" Then
                            iKlm = iNum
                            iNum = iGr2 - 1
                        End If
                    Next

                    ' With the marker first, the buy/sell letter C or V must be word 1 or word 2;
                    ' anything else aborts. iKlm is then moved past that letter.
                    If iKlm = 0 Then
                        If arrWords(1) = "C" Or arrWords(1) = "V" Then
                            sCompVen = arrWords(1)
                            iKlm = 1
                        ElseIf arrWords(2) = "C" Or arrWords(2) = "V" Then
                            sCompVen = arrWords(2)
                            iKlm = 2
                        Else
                            MsgBox("FILTRAGEM INTERROMPIDA" + vbCrLf + vbCrLf + "Há elementos estranhos na linha de operação " + sDtprey1 + ", que atrapalham a filtragem." + vbCrLf + "Por favor, abra o arquivo .txt e limpe a linha.", MsgBoxStyle.Information, "Filtrando dados")
                            Exit Sub
                        End If
                        ' The market word is the next word longer than two characters, looked for
                        ' at most two positions ahead. Its first letter picks the branch: V, F, T,
                        ' O or E.
                        iKlm = iKlm + 1
                        If Len(arrWords(iKlm)) > 2 Then
                            sTipoLet = Strings.Left(arrWords(iKlm), 1)
                        Else
                            iKlm = iKlm + 1
                            If Len(arrWords(iKlm)) > 2 Then
                                sTipoLet = Strings.Left(arrWords(iKlm), 1)
                            Else
                                MsgBox("FILTRAGEM INTERROMPIDA" + vbCrLf + vbCrLf + "Há elementos estranhos na linha de operação " + sDtprey1 + ", que atrapalham a filtragem." + vbCrLf + "Por favor, abra o arquivo .txt e limpe a linha.", MsgBoxStyle.Information, "Filtrando dados")
                                Exit Sub
                            End If
                        End If
                        ' Tracing the sample line shown in the abort message below (nine words): C
                        ' is word 1, the market word is word 2, and iKlm becomes 3. The item comes
                        ' from words 3 and 4, the quantity from word 5, the value from word 7 and
                        ' the flag from word 8, "D".
                        sMerCorte = ""
                        iKlm = iKlm + 1
                        Dim iKnd, iFrc, iTml, iPta, iCon As Integer
                        Dim iLet, iVld As Integer
                        Dim sFinal, sInicial, sIntens As String

                        '---------------------
                        Select Case sTipoLet
                            Case "V"
                                sTipoMer = "VISTA"
                                iCon = 0
                                ' Four words starting at iKlm are searched for DIR or REC, which
                                ' is then appended to the item name. The word after the first item
                                ' word is used, unless it is "-", in which case the word after
                                ' that is taken.
                                For iPta = iKlm To iKlm + 3 Step 1
                                    If arrWords(iPta) = "DIR" Or arrWords(iPta) = "REC" Then
                                        iCon = iPta
                                        iPta = iKlm + 3
                                    End If
                                Next
                                sString = arrWords(iKlm + 1)
                                If sString = "-" Then
                                    sString = arrWords(iKlm + 2)
                                End If
                                If iCon = 0 Then
                                    sItemAti = arrWords(iKlm) + " " + sString
                                Else
                                    sItemAti = arrWords(iKlm) + " " + sString + " " + arrWords(iCon)
                                End If
                                sPrazoTe = ""
                            ' The fractional market follows exactly the same item and DIR/REC
                            ' rules as the spot branch above, and it also leaves the deadline
                            ' empty.
                            Case "F"
                                sTipoMer = "FRACIONARIO"
                                iCon = 0
                                For iLet = iKlm To iKlm + 3 Step 1
                                    If arrWords(iLet) = "DIR" Or arrWords(iLet) = "REC" Then
                                        iCon = iLet
                                        iLet = iKlm + 3
                                    End If
                                Next
                                sString = arrWords(iKlm + 1)
                                If sString = "-" Then
                                    sString = arrWords(iKlm + 2)
                                End If
                                If iCon = 0 Then
                                    sItemAti = arrWords(iKlm) + " " + sString
                                Else
                                    sItemAti = arrWords(iKlm) + " " + sString + " " + arrWords(iCon)
                                End If
                                sPrazoTe = ""
                            ' For a term trade, the word at iKlm is the deadline when it is
                            ' numeric. Otherwise the deadline becomes "28" and the item gets the
                            ' "TVENC_" prefix, which later makes the note provisional and lists it
                            ' in sTermoQ.
                            Case "T"
                                sTipoMer = "TERMO"
                                sString = arrWords(iKlm + 2)
                                If sString = "-" Then
                                    sString = arrWords(iKlm + 3)
                                End If
                                If IsNumeric(arrWords(iKlm)) = True Then
                                    sPrazoTe = arrWords(iKlm)
                                    sItemAti = arrWords(iKlm + 1) + " " + sString
                                Else
                                    sPrazoTe = "28"
                                    sItemAti = "TVENC_" + arrWords(iKlm + 1) + " " + sString
                                End If
                            ' COMPRA or VENDA must appear in the next two words. If neither does,
                            ' sTipoMer, sPrazoTe and sItemAti stay empty for this line.
                            Case "O"
                                sIntens = ""
                                iVld = 0
                                sIntens = "nao"
                                For iFrc = iKlm To iKlm + 1 Step 1
                                    If arrWords(iFrc) = "COMPRA" Then
                                        sTipoMer = "OPCAO DE COMPRA"
                                        sIntens = "sim"
                                        iVld = iFrc
                                        iFrc = iKlm + 1
                                    ElseIf arrWords(iFrc) = "VENDA" Then
                                        sTipoMer = "OPCAO DE VENDA"
                                        sIntens = "sim"
                                        iVld = iFrc
                                        iFrc = iKlm + 1
                                    End If
                                Next
                                If sIntens = "sim" Then
                                    ' This is a date
                                    If IsDate("01/" + arrWords(iVld + 1)) = True Then
                                        ' The word after COMPRA/VENDA is taken as month/year once
                                        ' "01/" parses in front of it. Its first two and last two
                                        ' characters form "mm/20aa", which is matched against the
                                        ' last seven characters of sDExe entries 0 to 23 to get
                                        ' the full expiry. With no match the raw word is kept.
                                        sPrazoTe = arrWords(iVld + 1)
                                        sFinal = Strings.Right(sPrazoTe, 2)
                                        sInicial = Strings.Left(sPrazoTe, 2)
                                        For iTml = 0 To 23 Step 1
                                            If Strings.Right(sDExe(iTml), 7) = sInicial + "/20" + sFinal Then
                                                sPrazoTe = sDExe(iTml)
                                                iTml = 23
                                            End If
                                        Next
                                        sItemAti = arrWords(iVld + 2)

                                    Else
                                        sPrazoTe = sDExe(23) ' Faz a opção vencer depois do fim do ano seguinte.
                                        ' The "OVENC_" prefix later sets sOpEncer, which makes the
                                        ' note provisional and adds it to the sOpExer report.
                                        sItemAti = "OVENC_" + arrWords(iVld + 1)

                                    End If
                                End If

                            ' Exercise lines: after COMPRA or VENDA, a word with "/" or one that
                            ' parses as a date or number is the deadline, and the item follows it.
                            ' Otherwise the next word is the item and the deadline stays empty.
                            Case "E"
                                For iKnd = iKlm To iKlm + 1 Step 1
                                    If arrWords(iKnd) = "COMPRA" Then
                                        sTipoMer = "EXERC OPC COMPRA"
                                        If InStr(arrWords(iKnd + 1), "/") > 0 Or _
                                            IsDate(arrWords(iKnd + 1)) = True Or _
                                            IsNumeric(arrWords(iKnd + 1)) = True Then
                                            sPrazoTe = arrWords(iKnd + 1)
                                            sItemAti = arrWords(iKnd + 2)
                                            iKnd = iKlm + 1
                                        Else
                                            sPrazoTe = ""
                                            sItemAti = arrWords(iKnd + 1)
                                            iKnd = iKlm + 1
                                        End If
                                    ElseIf arrWords(iKnd) = "VENDA" Then
                                        sTipoMer = "EXERC OPC VENDA"
                                        If InStr(arrWords(iKnd + 1), "/") > 0 Or _
                                            IsDate(arrWords(iKnd + 1)) = True Or _
                                            IsNumeric(arrWords(iKnd + 1)) = True Then
                                            sPrazoTe = arrWords(iKnd + 1)
                                            sItemAti = arrWords(iKnd + 2)
                                            iKnd = iKlm + 1
                                        Else
                                            sPrazoTe = ""
                                            sItemAti = arrWords(iKnd + 1)
                                            iKnd = iKlm + 1
                                        End If
                                    End If
                                Next
                        End Select
                        '--- na penúltima coluna desta linha, normalmente está o VR-OPER e ao lado o D/C.
                        If arrWords(iGr2 - 1) = "C" Or arrWords(iGr2 - 1) = "D" Then
                            sDebCred = arrWords(iGr2 - 1)
                            If DINHEIRO(arrWords(iGr2 - 2)) = "SIM" Then
                                sVlrOper = arrWords(iGr2 - 2)
                            End If

                        ElseIf arrWords(iGr2 - 2) = "C" Or arrWords(iGr2 - 2) = "D" Then
                            sDebCred = arrWords(iGr2 - 2)
                            If DINHEIRO(arrWords(iGr2 - 1)) = "SIM" Then
                                sVlrOper = arrWords(iGr2 - 1)
                            End If

                        End If
                        ' The D/C flag is looked for as the last or next-to-last word, with the
                        ' amount beside it. If DINHEIRO rejected that neighbour, whichever of the
                        ' last two words it accepts is taken instead.
                        If sVlrOper = "" Then
                            If DINHEIRO(arrWords(iGr2 - 1)) = "SIM" Then
                                sVlrOper = arrWords(iGr2 - 1)
                            ElseIf DINHEIRO(arrWords(iGr2 - 2)) = "SIM" Then
                                sVlrOper = arrWords(iGr2 - 2)
                            End If
                        End If
                        ' Without a D/C word, the quantity is third from the end, the day-trade
                        ' mark fourth, and the flag is derived: a buy is a debit, a sell a credit.
                        ' With a D/C word both positions move one further left; in the sample line
                        ' the quantity is word 9 − 4 = 5.
                        If sDebCred = "" Then
                            If IsNumeric(arrWords(iGr2 - 3)) = True Then
                                sQuantid = arrWords(iGr2 - 3)
                            End If
                            ' Only "D", "HD" or "D#" in that position mark a day trade. Any other
                            ' word leaves sComumDT empty, and it then becomes "C".
                            If arrWords(iGr2 - 4) = "D" Or arrWords(iGr2 - 4) = "HD" Or arrWords(iGr2 - 4) = "D#" Then
                                sComumDT = "D"
                            End If
                            If sCompVen = "C" Then
                                sDebCred = "D"
                            Else
                                sDebCred = "C"
                            End If
                        Else
                            If IsNumeric(arrWords(iGr2 - 4)) = True Then
                                sQuantid = arrWords(iGr2 - 4)
                            End If
                            If arrWords(iGr2 - 5) = "D" Or arrWords(iGr2 - 5) = "HD" Or arrWords(iGr2 - 5) = "D#" Then
                                sComumDT = "D"
                            End If
                        End If
                        If sComumDT = "" Then
                            sComumDT = "C"
                        End If
                    Else
                        MsgBox("FILTRAGEM INTERROMPIDA" + vbCrLf + vbCrLf + "A palavra ""1-BOVESPA"" não está na esquerda da linha de operação." + vbCrLf + _
                               "EXEMPLO:  1-BOVESPA C VISTA PETROBRAS PN 200 33,45 6.690,00 D" + vbCrLf + "Por favor, abra o arquivo .txt e verifique.", MsgBoxStyle.Information, "Filtrando dados")
                        Exit Sub
                    End If
                Else
                    MsgBox("FILTRAGEM INTERROMPIDA" + vbCrLf + vbCrLf + "Há elementos estranhos na linha de operação " + sDtprey1 + ", que atrapalham a filtragem." + vbCrLf + "Por favor, abra o arquivo .txt e limpe a linha.", MsgBoxStyle.Information, "Filtrando dados")
                    Exit Sub
                End If


                '-------------------------------------
                If sCompVen = "C" Then
                    ' Signs are applied as text: a buy's value gets a leading "-" (6.690,00
                    ' becomes "-6.690,00") and a sell's quantity does instead. The exercise legs
                    ' below depend on this convention.
                    sVlrOper = "-" + sVlrOper
                Else
                    sQuantid = "-" + sQuantid
                End If

                If Strings.Left(sItemAti, 6) = "OVENC_" Then
                    ' OP-ENCERRADA - opção não exercida e encerrada sem valor
                    sOpEncer = "sim"
                End If
                If Strings.Left(sItemAti, 6) = "TVENC_" Then
                    ' Termo sem prazo encontrado
                    sOpExerc = "sim"
                End If
                ' Term trades are stored as not day trade whatever mark the line carried.
                If sTipoMer = "TERMO" Then 'TERMO --------------------------
                    sComumDT = "C"
                    ' A term buy fills the entry controls before TERMO is called, and two of them
                    ' stay red during the call; the result picks "TERMO 1C" or "TERMO 2C". A term
                    ' sell becomes "TERMO Liquidou". sTmCnvTrm makes the controls get blanked once
                    ' the grid row is added.
                    If sCompVen = "C" Then
                        '--- Deixa os dados preparados para salvar, e em seguida salvar
                        ' para preencher os campos que estão vazios.
                        CB_ItemAt.BackColor = Color.Red
                        TB_Quant.BackColor = Color.Red
                        CBox_CV.Text = sCompVen
                        CB_TipoM.Text = sTipoMer
                        CB_Prazo.Text = sPrazoTe
                        CB_ItemAt.Text = sItemAti
                        CB_Day.Text = sComumDT
                        TB_Quant.Text = sQuantid
                        TB_OpAju.Text = sVlrOper
                        TBoxDC.Text = sDebCred
                        sTmCnvTrm = "sim"
                        If TERMO(sQuantid, sItemAti) = "sim" Then
                            sTipoMer = "TERMO 1C"
                        Else
                            sTipoMer = "TERMO 2C"
                        End If
                        CB_ItemAt.BackColor = Color.White
                        TB_Quant.BackColor = Color.White
                        '---
                    Else
                        sTipoMer = "TERMO Liquidou"
                    End If
                    ' abre a data grid para receber as informações, parcialmente, antes do SALVAR.
                    dr = tbDGrid2.NewRow()
                    dr("CV") = sCompVen
                    dr("Mercado") = sTipoMer
                    dr("Prazo") = sPrazoTe
                    dr("Item-Ati") = sItemAti
                    dr("DayTrade") = sComumDT
                    dr("Quantida") = sQuantid
                    dr("Vr-Opera") = sVlrOper
                    dr("DC") = sDebCred
                    tbDGrid2.Rows.Add(dr)

                ElseIf sTipoMer = "EXERC OPC COMPRA" Or sTipoMer = "EXERC OPC VENDA" Then ' Exerc.Opção
                    '--- verifica se o último caracter na descrição do item é o "E", caso seja corta fora para redimensionar.
                    If Strings.Right(sItemAti, 1) = "E" Then
                        sItemAti = Strings.Left(sItemAti, Len(sItemAti) - 1)
                    End If
                    '--- verifica se já tem item de exerc deste mesmo tipo
                    iCntTDG2 = tbDGrid2.Rows.Count
                    ' The series suffix starts at " 101" and rises until no grid row's market
                    ' (column 1) ends in the same three digits. With rows ending "101" and "102"
                    ' present, the new pair uses " 103", so the option row and stock row of one
                    ' exercise share a suffix.
                    sSufixo = " 101"
                    Dim sSufx, sAchado As String
                    Dim iDG As Integer
                    If iCntTDG2 > 0 Then
                        sSufx = "A"
                        Do
                            sAchado = "nao"
                            For iDG = 0 To iCntTDG2 - 1
                                sSufx = Strings.Right(tbDGrid2.Rows(iDG).Item(1).ToString, 3)
                                If IsNumeric(sSufx) = True Then
                                    If " " + sSufx = sSufixo Then
                                        sAchado = "sim"
                                        Exit For
                                    End If
                                End If
                            Next
                            If sAchado <> "sim" Then
                                Exit Do
                            Else
                                sSufixo = " " + CStr(CInt(sSufixo) + 1)
                            End If
                        Loop
                    End If
                    sComumDT = "C"
                    ' Deixa os dados preparados para salvar, e em seguida salvar
                    CBox_CV.Text = sCompVen
                    CB_TipoM.Text = sTipoMer + sSufixo
                    CB_Prazo.Text = sPrazoTe
                    CB_ItemAt.Text = sItemAti
                    CB_Day.Text = sComumDT
                    TB_Quant.Text = sQuantid
                    TB_OpAju.Text = sVlrOper
                    TBoxDC.Text = sDebCred
                    sTmCnvTrm = "sim"
                    '------ procura a ação vinculada à opção, para lançar o item negociado--------------
                    Dim sCdAcao, sCoig As String
                    Dim sPergunta, sTitulo, sValPad, strReturnFromOpAc As String
                    sCdAcao = ""
                    sAchado = "nao"
                    ' The first four characters of the option name are its root. tbOpAcao maps a
                    ' root (column 0) to a stock code (column 1) and is scanned over its first
                    ' iCnOpA rows.
                    sCoig = Strings.Left(sItemAti, 4)
                    If iCnOpA > 0 Then
                        For iC = 0 To iCnOpA - 1
                            If sCoig = tbOpAcao.Rows(iC).Item(0).ToString Then
                                sCdAcao = tbOpAcao.Rows(iC).Item(1).ToString
                                sAchado = "sim"
                                Exit For
                            End If
                        Next
                    End If

                    ' Without a mapping the user is asked again until the answer is accepted. An
                    ' empty answer falls back to root + "11" (root "ABCD" gives "ABCD11"); any
                    ' other answer must be 5 or 6 characters and start with the root. The new
                    ' mapping is added, iCnOpA is refreshed and ds2 is written to the XML file
                    ' immediately.
                    If sAchado = "nao" Then
                        Do
                            sPergunta = "Encontrou Exercício de Opção, " + sItemAti + ", porém esta opção não tem uma ação vinculada." + vbCrLf + vbCrLf + _
                                            "Informe o ""código"" da AÇÃO que deverá ser vinculada a esta opção."
                            sTitulo = "Vinculando a OPÇÃO com a AÇÃO correspondente"
                            sValPad = sCoig + "11"
                            strReturnFromOpAc = InputBox(sPergunta, sTitulo, sValPad, 100, 270)
                            If strReturnFromOpAc = "" Then
                                MsgBox("O ""código"" da AÇÃO não pode ser vazio." + vbCrLf + vbCrLf + _
                                       "O programa vai inserir o código  -->  " + sCoig + "11")
                                strReturnFromOpAc = sCoig + "11"
                                sCdAcao = strReturnFromOpAc
                                tbOpAcao.Rows.Add(sCoig, strReturnFromOpAc, strReturnFromOpAc)
                                iCnOpA = tbOpAcao.Rows.Count()
                                ds2.WriteXml("C:\TaltaZo\aabcini.xml")
                                Exit Do
                            End If
                            If Len(strReturnFromOpAc) > 4 And Len(strReturnFromOpAc) < 7 Then
                                If Strings.Left(strReturnFromOpAc, 4) <> sCoig Then
                                    MsgBox("Em  " + strReturnFromOpAc + "  faltam as 4 letras da Opção.")
                                Else
                                    strReturnFromOpAc = UCase(strReturnFromOpAc)
                                    sCdAcao = Trim(strReturnFromOpAc)
                                    tbOpAcao.Rows.Add(sCoig, strReturnFromOpAc, strReturnFromOpAc)
                                    iCnOpA = tbOpAcao.Rows.Count()
                                    ds2.WriteXml("C:\TaltaZo\aabcini.xml")
                                    Exit Do
                                End If
                            Else
                                MsgBox("O código informado tem tamanho inválido (menor que 5 ou maior que 6)")
                            End If
                        Loop
                        My.Application.DoEvents()
                    End If
                    '-------------------------------------------------------
                    '------- Cria primeiro EXERCÍCIO (na data grid) ---------------------
                    dr = tbDGrid2.NewRow()
                    Dim sDtfim As String
                    Dim iCmn As Integer
                    ' The option leg's deadline comes from tbDtExer, using the row whose index
                    ' matches where the name's fifth character appears in sLetraC or sLetraV. If
                    ' the character is in neither, Prazo stays unset; the leg is recorded with a
                    ' zero value as a credit.
                    sDtfim = Mid(sItemAti, 5, 1)
                    For iCmn = 0 To 11
                        If sDtfim = sLetraC(iCmn) Or sDtfim = sLetraV(iCmn) Then
                            dr("Prazo") = tbDtExer.Rows(iCmn).Item(0).ToString
                        End If
                    Next
                    dr("Item-Ati") = sItemAti
                    dr("DayTrade") = sComumDT
                    dr("Vr-Opera") = "0,00"
                    dr("DC") = "C"
                    ' For a call exercise the option leg takes the opposite side. A stock buy of
                    ' "100" yields an option sell of "-100", and a stock sell of "-100" yields an
                    ' option buy with the minus stripped, "100". For a put both legs keep the
                    ' line's side and quantity.
                    If sTipoMer = "EXERC OPC COMPRA" Then
                        dr("Mercado") = "OPCAO DE COMPRA" + sSufixo
                        If sCompVen = "C" Then
                            dr("CV") = "V"
                            dr("Quantida") = "-" + sQuantid
                        Else
                            dr("CV") = "C"
                            dr("Quantida") = Strings.Right(sQuantid, Len(sQuantid) - 1)
                        End If
                    Else
                        dr("Mercado") = "OPCAO DE VENDA" + sSufixo
                        dr("CV") = sCompVen
                        dr("Quantida") = sQuantid
                    End If
                    tbDGrid2.Rows.Add(dr)
                    '------------------------------------------
                    '------- Cria segundo EXERCÍCIO (ação) na data grid-------------
                    dr = tbDGrid2.NewRow()
                    ' Second row: the stock leg, filed under the mapped stock code with the line's
                    ' value and flag and no deadline.
                    dr("CV") = sCompVen
                    dr("Mercado") = sTipoMer + sSufixo
                    dr("Prazo") = ""
                    dr("Item-Ati") = sCdAcao
                    dr("DayTrade") = sComumDT
                    dr("Quantida") = sQuantid
                    dr("Vr-Opera") = sVlrOper
                    dr("DC") = sDebCred
                    tbDGrid2.Rows.Add(dr)
                Else


                    ' All other markets add one row exactly as parsed, with no extra leg.
                    dr = tbDGrid2.NewRow()
                    dr("CV") = sCompVen
                    dr("Mercado") = sTipoMer
                    dr("Prazo") = sPrazoTe
                    dr("Item-Ati") = sItemAti
                    dr("DayTrade") = sComumDT
                    dr("Quantida") = sQuantid
                    dr("Vr-Opera") = sVlrOper
                    dr("DC") = sDebCred
                    tbDGrid2.Rows.Add(dr)
                End If
                ' iCntOpDG keeps the grid row count, which is later built into the value passed to
                ' BCcl.KR2 when the note is saved.
                iCntOpDG = tbDGrid2.Rows.Count
                PREENCHER_DataGrid()
                DataGridView2.Refresh()

                ' The controls are blanked only when a term buy or an exercise filled them, so a
                ' plain row leaves whatever the user had typed there.
                If sTmCnvTrm = "sim" Then ' RESETAR PARA O "nao"
                    sTmCnvTrm = "nao"
                    CBox_CV.Text = ""
                    CB_TipoM.Text = ""
                    CB_Prazo.Text = ""
                    CB_ItemAt.Text = ""
                    CB_Day.Text = ""
                    TB_Quant.Text = ""
                    TB_OpAju.Text = ""
                    TBoxDC.Text = ""
                End If

                arrWords = Nothing
            Next

' End of a page's operations. If the next page has the same number, the note continues there: the
' grid keeps its rows, closing values are not read and LIMPAR_PAINEL1 is skipped. Only a note's
' last page reaches the closing and save steps.
Final_da_Nota:

            If iCnP < iCnNoFoP - 1 Then
                If sNNota = tbNoFoPr.Rows(iCnP + 1).Item(2).ToString Then
                    sNota_REPETIDA = "sim"
                    GoTo Proxima_Folha
                Else
                    sNota_REPETIDA = "nao"
                End If
            End If
            ' Called once per note, after all of that note's operation rows are in tbDGrid2.
            PREENCHER_VALOR_DAS_OPERACOES_E_VALOR_LIQUIDO()

            sIRRFcom = ""
            sCBLC = ""
            sBOVE = ""
            sCorre = ""
            sISS = ""
            sOutras = ""
            sLiquid = ""
            sIRRFday = ""
            sPromisr = "sim"

            Dim sAchanndo As String
            sAchanndo = ""
            Dim iGooz, iPtx As Integer
            Dim iFeIRRante, iPss As Integer
            Dim iCnLin, iNumOl, iNum2Ol As Integer

            ' Closing totals are read from iFecham: the page's operations end line when it has
            ' one, otherwise its start line plus iDelta. The fallback searches stop at iParar,
            ' four lines before the next page's start, or three lines before the end of tbLido on
            ' the last page.
            If sAchoFim = "" Then
                iFecham = iLFlutua + iDelta
            Else
                iFecham = iFimBOV
            End If
            If iCnP < iCnNoFoP - 1 Then
                iParar = CInt(tbNoFoPr.Rows(iCnP + 1).Item(0)) - 4
            Else
                iParar = iCntLido - 3
            End If
            ' With sPriNota at "sim" there is no closing schema yet. Eight candidate fields are
            ' loaded into tbEsqFec with their search words, the panel is shown, and the run ends
            ' so the user can mark them.
            If sPriNota = "sim" Then
                LbEsq.Text = 2
                iT = 7
                tbEsqFec.Clear()
                tbEsqFec.Rows.Add("I.R.R.F. s/ operações - NÃO é de Day-Trade  -  ATENÇÃO para não confundir com valor BASE", "0", 0, 0, "I.R.R.F")
                tbEsqFec.Rows.Add("Total CBLC, ou Total A", "1", 0, 0, "REGISTRO")
                tbEsqFec.Rows.Add("Total Bovespa / Soma, ou Total B", "2", 0, 0, "EMOLUMENTOS")
                tbEsqFec.Rows.Add("Corretagem, ou Clearing", "3", 0, 0, "CORRETAGEM")
                tbEsqFec.Rows.Add("ISS ( SÃO PAULO )", "4", 0, 0, "ISS ")
                tbEsqFec.Rows.Add("Outras, ou Tributos", "5", 0, 0, "OUTR") ' Despesas
                tbEsqFec.Rows.Add("Valor em R$ de --> Líquido para dd/mm/aaaa", "6", 0, 0, "LIQUIDO PARA")
                tbEsqFec.Rows.Add("IRRF Day-Trade.  -  ATENÇÃO para não confundir com valor BASE", "7", 0, 0, "IRRF DAY-TRADE:")
                iEmolume = -1
                iIRRFCom = -1
                iIRRFDay = -1
                iIRRF2 = -1
                MOSTRAR_PANEL_PaLinhas_PARA_PROCURAR_DADOS()

                ' A tax row is removed when its index is still -1 after the panel call. Row 7 is
                ' deleted before row 0 so index 7 stays valid, and iT drops by one each time, so
                ' the loop below copies exactly the remaining rows into sProc/sWord slots 3
                ' onward.
                If iIRRFDay = -1 Then
                    tbEsqFec.Rows(7).Delete()
                    iT = iT - 1
                End If
                If iIRRFCom = -1 Then
                    tbEsqFec.Rows(0).Delete()
                    iT = iT - 1
                End If

                If iIRRFCom > -1 Then
                    iFixaFec = iIRRFCom - 20
                    If iFixaFec < 0 Then
                        iFixaFec = 0
                    End If
                ElseIf iEmolume > -1 Then
                    iFixaFec = iEmolume - 14
                    If iFixaFec < 0 Then
                        iFixaFec = 0
                    End If
                Else
                    If IsNumeric(tbNoFoPr.Rows(0).Item(6).ToString) = True Then
                        iFixaFec = CInt(tbNoFoPr.Rows(0).Item(6).ToString) + 1
                    End If
                End If

                ' All eight closing offsets and columns are set to -1 before marking starts, and
                ' the extraction loop skips any field still at -1.
                For iD_Fech = 0 To 7 Step 1
                    iDFec(iD_Fech) = -1
                    iCFec(iD_Fech) = -1
                Next

                Dim iP As Integer
                For iP = 0 To iT Step 1
                    sProc(3 + iP) = tbEsqFec.Rows(iP).Item(0).ToString
                    sWord(3 + iP) = tbEsqFec.Rows(iP).Item(4).ToString
                Next
                btnVoltar.Enabled = False
                iPula = 3
                sProcura = sProc(3)
                LbProcur.Text = sProcura
                TBPalavra.Text = sWord(3)
                TBPalavra.Refresh()
                iLSele = iFixaFec
                MsgBox("Ops!  FALTAM OS DADOS DE FECHAMENTO DAS NOTAS." + vbCrLf + "( faz-se em cada lote de notas )" + vbCrLf + vbCrLf + _
                          "Crie um esquema de fechamento. " + vbCrLf + vbCrLf + _
            "Observe que ao mudar a linha selecionada, acima, também muda o ""Procurando"", que está piscando nesta tela. " + vbCrLf + _
          "Depois clique no botão ""Marcar Posição do Dado""." + vbCrLf + vbCrLf + vbCrLf + _
                "I M P O R T A N T E   -   Se errar aqui, filtrará DADOS ERRADOS." + vbCrLf + _
              "Abra a nota em .PDF e confira se o valor que você marcou realmente é o valor procurado.", _
                     MsgBoxStyle.Information, "Criando um esquema de filtragem de dados")
                LOCALIZAR_PALAVRA()
                If sAchPala <> "sim" Then
                    Exit Sub
                End If
                ' After the search, if the next list line holds "TOTAL", that line is selected
                ' instead. In this branch the method returns without saving anything.
                iPtx = LBLinha.SelectedIndex
                If InStr(LBLinha.Items(iPtx + 1), "TOTAL") > 0 Then
                    LBLinha.SelectedIndex = iPtx + 1
                End If
                Exit Sub
            End If

            Dim iGetFec(7) As Integer
            For iPtx = 0 To 7 Step 1
                iGetFec(iPtx) = iDFec(iPtx)
            Next

            ' Schema extraction: each marked field's line is at iFecham plus its offset, and its
            ' amount is read from the end. Fields 1 to 3 take the next-to-last word as the amount
            ' and the last as D/C, so "... 0,57 D" gives 0,57 and D. Fields 0 and 4 to 7 look up
            ' to two lines either side of the marked line for their label.
            For iGooz = 0 To 7 Step 1
                If iDFec(iGooz) <> -1 Then
                    sTeste = ""
                    sDtprey1 = tbLido.Rows(iFecham + iDFec(iGooz)).Item(1).ToString
                    arrWords = sDtprey1.Split(" "c)
                    iWds = arrWords.Count
                    Select Case iGooz

                        Case 0


                            ' A trailing "D" marks a debit and fills the flag box, while a bare
                            ' amount leaves it empty. Setting the loop variable to 2 stops the
                            ' search at the first line carrying the label.
                            For iFeIRRante = -2 To 2 Step 1
                                sTeste = tbLido.Rows(iFecham + iDFec(iGooz) + iFeIRRante).Item(1).ToString
                                If InStr(sTeste, "I.R.R.F") > 0 Then
                                    arrWords = sTeste.Split(" "c)
                                    iWds = arrWords.Count
                                    If arrWords(iWds - 1) = "D" Then
                                        If DINHEIRO(arrWords(iWds - 2)) = "SIM" Then
                                            sIRRFcom = arrWords(iWds - 2)
                                            TBoxIRRFcom.Text = sIRRFcom
                                            CBoxD5.Text = "D"
                                        End If
                                    ElseIf DINHEIRO(arrWords(iWds - 1)) = "SIM" Then
                                        sIRRFcom = arrWords(iWds - 1)
                                        TBoxIRRFcom.Text = sIRRFcom
                                        CBoxD5.Text = ""
                                    End If
                                    arrWords = Nothing
                                    iFeIRRante = 2
                                End If
                            Next

                        Case 1

                            ' Registration total: the next-to-last word is the amount only if
                            ' DINHEIRO accepts it, and the last word goes to CBoxDC3 as given.
                            If DINHEIRO(arrWords(iWds - 2)) = "SIM" Then
                                sCBLC = arrWords(iWds - 2)
                                TBoxCBLC.Text = sCBLC
                                CBoxDC3.Text = arrWords(iWds - 1)
                            End If

                        Case 2

                            If DINHEIRO(arrWords(iWds - 2)) = "SIM" Then
                                sBOVE = arrWords(iWds - 2)
                                TBoxBOVE.Text = sBOVE
                                LbDsoma.Text = arrWords(iWds - 1)
                            End If

                        Case 3

                            If DINHEIRO(arrWords(iWds - 2)) = "SIM" Then
                                sCorre = arrWords(iWds - 2)
                                TBoxCorr.Text = sCorre
                            End If

                        Case 4

                            ' ISS gets the same debit-or-bare handling as I.R.R.F., searching two
                            ' lines either side for "ISS " with its trailing space.
                            For iPss = -2 To 2 Step 1
                                sTeste = tbLido.Rows(iFecham + iDFec(iGooz) + iPss).Item(1).ToString
                                If InStr(sTeste, "ISS ") > 0 Then
                                    arrWords = sTeste.Split(" "c)
                                    iWds = arrWords.Count
                                    If arrWords(iWds - 1) = "D" Then
                                        If DINHEIRO(arrWords(iWds - 2)) = "SIM" Then
                                            sISS = arrWords(iWds - 2)
                                            TBoxISS.Text = sISS
                                            CBoxD4.Text = "D"
                                        End If
                                    ElseIf DINHEIRO(arrWords(iWds - 1)) = "SIM" Then
                                        sISS = arrWords(iWds - 1)
                                        TBoxISS.Text = sISS
                                        CBoxD4.Text = ""
                                    End If
                                    arrWords = Nothing
                                    iPss = 2
                                End If
                            Next

                        Case 5

                            For iPss = -2 To 2 Step 1
                                sTeste = tbLido.Rows(iFecham + iDFec(iGooz) + iPss).Item(1).ToString
                                ' Other charges accept either "OUTR" or "TRIBUTOS" as label and
                                ' either D or C as flag. A bare amount clears CBoxDC6.
                                If InStr(sTeste, "OUTR") > 0 Or InStr(sTeste, "TRIBUTOS") > 0 Then
                                    arrWords = sTeste.Split(" "c)
                                    iWds = arrWords.Count
                                    If arrWords(iWds - 1) = "D" Or arrWords(iWds - 1) = "C" Then
                                        If DINHEIRO(arrWords(iWds - 2)) = "SIM" Then
                                            sOutras = arrWords(iWds - 2)
                                            TBoxOutras.Text = sOutras
                                            CBoxDC6.Text = arrWords(iWds - 1)
                                        End If
                                    ElseIf DINHEIRO(arrWords(iWds - 1)) = "SIM" Then
                                        sOutras = arrWords(iWds - 1)
                                        TBoxOutras.Text = sOutras
                                        CBoxDC6.Text = ""
                                    End If
                                    arrWords = Nothing
                                    iPss = 2
                                End If
                            Next

                        Case 6

                            For iPss = -2 To 2 Step 1
                                sTeste = tbLido.Rows(iFecham + iDFec(iGooz) + iPss).Item(1).ToString
                                ' The net value takes the next-to-last word as amount and the last
                                ' as D/C, with no bare-amount alternative.
                                If InStr(sTeste, "LIQUIDO PARA") > 0 Then
                                    arrWords = sTeste.Split(" "c)
                                    iWds = arrWords.Count
                                    If DINHEIRO(arrWords(iWds - 2)) = "SIM" Then
                                        sLiquid = arrWords(iWds - 2)
                                        TBoxVLiqNota.Text = sLiquid
                                        CBoxDC2.Text = arrWords(iWds - 1)
                                    End If
                                    arrWords = Nothing
                                    iPss = 2
                                End If
                            Next

                        Case 7

                            For iPss = -2 To 2 Step 1
                                sTeste = tbLido.Rows(iFecham + iDFec(iGooz) + iPss).Item(1).ToString
                                If InStr(sTeste, "IRRF DAY-TRADE:") > 0 Then
                                    arrWords = sTeste.Split(" "c)
                                    iWds = arrWords.Count
                                    ' IRRF day trade uses the marked word column iCFec instead of
                                    ' the line end. The flag becomes "D" only for amounts above
                                    ' 0.99.
                                    If iCFec(iGooz) < iWds Then
                                        If DINHEIRO(arrWords(iCFec(iGooz))) = "SIM" Then
                                            sIRRFday = arrWords(iCFec(iGooz))
                                            TBoxIRRFday.Text = sIRRFday
                                            If CDbl(sIRRFday) > 0.99 Then
                                                CBoxD7.Text = "D"
                                            End If
                                        End If
                                    End If
                                    arrWords = Nothing
                                    iPss = 2
                                End If
                            Next
                    End Select
                    arrWords = Nothing
                End If
            Next

            ' Each total still empty after the schema is searched by label from iFecham to iParar.
            ' Registration and emolument totals sit on the line after their label, which must
            ' contain TOTAL and have at least three words.
            If sCBLC = "" Then
                For iCnLin = iFecham To iParar Step 1
                    sDtprey1 = tbLido.Rows(iCnLin).Item(1).ToString
                    If InStr(sDtprey1, "REGISTRO") > 0 Then
                        sDtprey1 = tbLido.Rows(iCnLin + 1).Item(1).ToString
                        If InStr(sDtprey1, "TOTAL") > 0 Then
                            arrWorE = sDtprey1.Split(" "c)
                            iNumOl = arrWorE.Count
                            If iNumOl > 2 Then
                                If DINHEIRO(arrWorE(iNumOl - 2)) = "SIM" Then
                                    sCBLC = arrWorE(iNumOl - 2)
                                    TBoxCBLC.Text = sCBLC
                                    CBoxDC3.Text = arrWorE(iNumOl - 1)
                                    iCnLin = iParar
                                End If
                            End If
                            arrWorE = Nothing
                        End If
                    End If
                Next
            End If

            If sBOVE = "" Then
                For iCnLin = iFecham To iParar Step 1
                    sDtprey1 = tbLido.Rows(iCnLin).Item(1).ToString
                    If InStr(sDtprey1, "EMOLUMENTOS") > 0 Then
                        sDtprey1 = tbLido.Rows(iCnLin + 1).Item(1).ToString
                        If InStr(sDtprey1, "TOTAL") > 0 Then
                            arrWord = sDtprey1.Split(" "c)
                            iNum2Ol = arrWord.Count
                            If iNum2Ol > 2 Then
                                If DINHEIRO(arrWord(iNum2Ol - 2)) = "SIM" Then
                                    sBOVE = arrWord(iNum2Ol - 2)
                                    TBoxBOVE.Text = sBOVE
                                    LbDsoma.Text = arrWord(iNum2Ol - 1)
                                    iCnLin = iParar
                                End If
                            End If
                            arrWord = Nothing
                        End If
                    End If
                Next
            End If

            ' Brokerage lines that also contain DESPESAS are ignored, and only an amount followed
            ' by "D" is accepted.
            If sCorre = "" Then
                For iCnLin = iFecham To iParar Step 1
                    sDtprey1 = tbLido.Rows(iCnLin).Item(1).ToString
                    If InStr(sDtprey1, "CORRETAGEM") > 0 Or InStr(sDtprey1, "CLEARING") > 0 Then
                        If InStr(sDtprey1, "DESPESAS") = 0 Then
                            arrWord = sDtprey1.Split(" "c)
                            iNum2Ol = arrWord.Count
                            If iNum2Ol > 2 Then
                                If DINHEIRO(arrWord(iNum2Ol - 2)) = "SIM" And arrWord(iNum2Ol - 1) = "D" Then
                                    sCorre = arrWord(iNum2Ol - 2)
                                    TBoxCorr.Text = sCorre
                                    iCnLin = iParar
                                End If
                            End If
                            arrWord = Nothing
                        End If
                    End If
                Next
            End If

            ' ISS is searched on the label line itself, with the same debit-or-bare rule as the
            ' schema branch.
            If sISS = "" Then
                For iCnLin = iFecham To iParar Step 1
                    sDtprey1 = tbLido.Rows(iCnLin).Item(1).ToString
                    If InStr(sDtprey1, "ISS ") > 0 Then
                        arrWord = sDtprey1.Split(" "c)
                        iNum2Ol = arrWord.Count
                        If iNum2Ol > 2 Then
                            If arrWord(iNum2Ol - 1) = "D" Then
                                If DINHEIRO(arrWord(iNum2Ol - 2)) = "SIM" Then
                                    sISS = arrWord(iNum2Ol - 2)
                                    TBoxISS.Text = sISS
                                    CBoxD4.Text = "D"
                                    iCnLin = iParar
                                End If
                            ElseIf DINHEIRO(arrWord(iNum2Ol - 1)) = "SIM" Then
                                sISS = arrWord(iNum2Ol - 1)
                                TBoxISS.Text = sISS
                                CBoxD4.Text = ""
                                iCnLin = iParar
                            End If
                        End If
                        arrWord = Nothing
                    End If
                Next
            End If


            If sOutras = "" Then
                For iCnLin = iFecham To iParar Step 1
                    sDtprey1 = tbLido.Rows(iCnLin).Item(1).ToString
                    If InStr(sDtprey1, "OUTR") > 0 Or InStr(sDtprey1, "TRIBUTOS") > 0 Then
                        arrWord = sDtprey1.Split(" "c)
                        iNum2Ol = arrWord.Count
                        If iNum2Ol > 2 Then
                            If arrWord(iNum2Ol - 1) = "D" Or arrWord(iNum2Ol - 1) = "C" Then
                                If DINHEIRO(arrWord(iNum2Ol - 2)) = "SIM" Then
                                    sOutras = arrWord(iNum2Ol - 2)
                                    TBoxOutras.Text = sOutras
                                    CBoxDC6.Text = arrWord(iNum2Ol - 1)
                                    iCnLin = iParar
                                End If
                            ElseIf DINHEIRO(arrWord(iNum2Ol - 1)) = "SIM" Then
                                sOutras = arrWord(iNum2Ol - 1)
                                TBoxOutras.Text = sOutras
                                CBoxDC6.Text = ""
                                iCnLin = iParar
                            End If
                        End If
                        arrWord = Nothing
                    End If
                Next
            End If

            ' The net value is searched the same way and needs at least three words, so that the
            ' amount and its flag can both be taken.
            If sLiquid = "" Then
                For iCnLin = iFecham To iParar Step 1
                    sDtprey1 = tbLido.Rows(iCnLin).Item(1).ToString
                    If InStr(sDtprey1, "LIQUIDO PARA") > 0 Then
                        arrWord = sDtprey1.Split(" "c)
                        iNum2Ol = arrWord.Count
                        If iNum2Ol > 2 Then
                            If DINHEIRO(arrWord(iNum2Ol - 2)) = "SIM" Then
                                sLiquid = arrWord(iNum2Ol - 2)
                                TBoxVLiqNota.Text = sLiquid
                                CBoxDC2.Text = arrWord(iNum2Ol - 1)
                                iCnLin = iParar
                            End If
                        End If
                        arrWord = Nothing
                    End If
                Next
            End If

            ' A note missing registration, emoluments, brokerage or net value, or carrying a
            ' TVENC_/OVENC_ placeholder, is saved as provisional. Its number gets a fresh "P###_"
            ' prefix unless it already starts with "P", the number box turns red and btnProvi is
            ' shown. Missing ISS, other charges or I.R.R.F. alone do not do this.
            If sCBLC = "" Or sBOVE = "" Or sCorre = "" Or sLiquid = "" Then
                sPromisr = "nao"
            End If
            If sPromisr = "nao" Or sOpExerc = "sim" Or sOpEncer = "sim" Then
                sPromisr = "sim"
                If Strings.Left(sNNota, 1) <> "P" Then
                    iCnNota = iCnNota + 1
                    sAchou3 = Strings.Right(iCnNota, 3)
                    sNNota = "P" + sAchou3 + "_" + sNNota
                    TBoxNN.Text = sNNota
                    TBoxNN.Refresh()
                    btnProvi.Visible = True
                    TBoxNN.BackColor = Color.Red
                    sPular = "1"
                End If
            End If
            ' The counter is written back to tbCentss row 3 as three digits only when the shown
            ' number is provisional, so the next label continues from it. A counter of 1009 stores
            ' "009".
            If Strings.Left(TBoxNN.Text, 1) = "P" Then
                tbCentss.Rows(3).Item(0) = Strings.Right(iCnNota, 3)
            End If
            ' sBtnFilt is "sim" only for the duration of the save call. sDeuErro is reset to "nao"
            ' before the call and read afterwards as the failure signal.
            sBtnFilt = "sim"
            sDeuErro = "nao"
            sDP = "0" ' sinaliza filtragem de Detalhe normal sem Desdobramento (fluxo normal de salvar)
            SALVAR_PARA_A_TABELA_tbOper2()
            sBtnFilt = "nao"
            ' A failed save adds the note to sErroFi and skips the tbNotas2 save, the XML write
            ' and the grid clearing that follow.
            If sDeuErro = "sim" Then
                sDeuErro = "nao"
                If iErroFi = 0 Then
                    sErroFi = sNNota
                Else
                    sErroFi = sErroFi + ";" + sNNota
                End If
                iErroFi = iErroFi + 1
            Else
                If sOpExerc = "sim" Then
                    If iTermoQ = 0 Then
                        sTermoQ = sNNota
                    Else
                        sTermoQ = sTermoQ + ";" + sNNota
                    End If
                    iTermoQ = iTermoQ + 1
                End If
                If sOpEncer = "sim" Then
                    If iOpExer = 0 Then
                        sOpExer = sNNota
                    Else
                        sOpExer = sOpExer + ";" + sNNota
                    End If
                    iOpExer = iOpExer + 1
                End If
                ' TBoxVrTOpd holds BCcl.KR2's result for the text "sNumOdid;row count;note number"
                ' only while tbNotas2 is saved, and is emptied right after.
                TBoxVrTOpd = BCcl.KR2(sNumOdid + ";" + CStr(iCntOpDG) + ";" + TBoxNN.Text)
                SALVAR_PARA_A_TABELA_tbNotas2()
                TBoxVrTOpd = ""
                iFltNotz = iFltNotz + 1
                WRITE_XML_NO_ARQUIVO() ' deve acontecer depois do ORDENAR e antes do "VER_REGISTROS_LANCADOS()"
                ' When VERIFICAR_DAY_TRADE reports different quantities, ALTERAR_NOTA is called
                ' for the shown note. The per-note state and the grid are then cleared for the
                ' next note.
                If VERIFICAR_DAY_TRADE() = "HA_QUANTIDADES_DIFERENTES" Then
                    ALTERAR_NOTA(TBoxNN.Text)
                End If

                LIMPAR_NotaFolhaPregao()
                tbDGrid2.Clear()
                PREENCHER_DataGrid()
                DataGridView2.Refresh()
                My.Application.DoEvents()
            End If
Proxima_Folha:
            ' The panel is cleared between notes but not between pages of one note, so a
            ' multi-page note keeps its entries until its last page.
            If sNota_REPETIDA = "nao" Then
                LIMPAR_PAINEL1()
            End If

        Next
        ' Once every page is done, the loaded tables are emptied, so a new run has to load the
        ' file again.
        LbPosicao.Text = ""
        tbLido.Clear()
        tbNoFoPr.Clear()

        ' Sorting, renumbering of repeated numbers, the results reset or XML write, and the backup
        ' happen once per run, and only if at least one note was saved.
        If iFltNotz > 0 Then
            ORDENAR_TABELA_NOTAS()
            ORDENAR_TABELA_OPERACOES()
            iCntNtFu = tbNotaFu.Rows.Count
            DIFERENCIAR_AS_NOTAS_COM_NUMEROS_REPETIDOS()
            ORDENAR_TABELA_ITENS_ATIVOS()

            iCntPreF = tbLPrejF.Rows.Count
            If iCntPreF > 0 Then
                LIMPAR_TABELAS_DE_RESULTADOS()
            Else
                WRITE_XML_NO_ARQUIVO()
            End If
            sCrAtualizado = "nao"
            FAZER_BACKUP()
            TBoxNN.Focus()
            Dim sMsgPromis As String
            sMsgPromis = ""
            ' Provisional notes are counted by a leading "P" among the first iCntNt2 rows of
            ' tbNotas2. One adds the singular warning to the summary, more add the plural one, and
            ' none adds nothing.
            If iCntNt2 > 0 Then
                Dim iAchaP, iAch As Integer
                iAchaP = 0
                For iAch = 0 To iCntNt2 - 1 Step 1
                    If Strings.Left(tbNotas2.Rows(iAch).Item(0).ToString, 1) = "P" Then
                        iAchaP = iAchaP + 1
                    End If
                Next
                If iAchaP = 1 Then
                    sMsgPromis = vbCrLf + vbCrLf + "A T E N Ç Ã O" + vbCrLf + _
                 "Dentre as notas registradas, há uma NOTA PROVISÓRIA, cujo número foi modificado e começa com a letra ""P"", a fim de sinalizá-la. " + vbCrLf + vbCrLf + _
                 "Como não foi possível filtrar todos os dados desta nota corretamente, você terá que digitar os dados que faltam, copiando-os da nota em PDF." + vbCrLf + vbCrLf + _
                 "Muitas vezes você só precisa zerar a ""Diferença"" no final da nota."
                ElseIf iAchaP > 1 Then
                    sMsgPromis = vbCrLf + vbCrLf + "A T E N Ç Ã O" + vbCrLf + _
                 "Dentre as notas registradas, há " + CStr(iAchaP) + " NOTAS PROVISÓRIAS, cujos números estão precedidos da letra ""P"", a fim de sinalizá-las. Como não foi possível filtrar todos os dados destas notas, você terá que digitar os dados que faltam, copiando-os da nota em PDF." + vbCrLf + vbCrLf + _
                 "Muitas vezes você só precisa zerar a ""Diferença"" no final da nota."
                End If
            End If
            MsgBox("F I L T R A G E M   C O N C L U I D A" + vbCrLf + vbCrLf + _
            "Salvou " + CStr(iFltNotz) + " nota(s) de corretagem, " + sMsgPromis + vbCrLf + vbCrLf + _
            "Após inserir as notas do Exercício, é recomendável acessar " + vbCrLf + _
            """Adequar Itens/Ativos"", e corrigir os nomes.  Um item pode estar com dois nomes, por exemplo: GGBR4 e GERDAU PN;  neste caso substitua um nome pelo outro." + vbCrLf + vbCrLf + _
            "Também verifique o valor da ""Diferença"" no fechamento, se é = 0,00.", MsgBoxStyle.Information, "Filtrando dados")

            VER_REGISTROS_LANCADOS()

        End If
        ALIMENTA_COMBOBOX_COM_NUM_DAS_NOTAS()

        ' The reports follow in a fixed order, and each lists the affected note numbers joined
        ' with semicolons.
        If iErroAt > 0 Then
            MsgBox("Não salvou " + CStr(iErroAt) + " nota(s) de corretagem, porque não achou operações na primeira página desta(s) nota(s)." + vbCrLf + vbCrLf + _
                   "É possível que, na hora de ""copiar-e-colar"", não copiou integralmente a nota. Tente copiar uma a uma, abrindo o PDF e clicando em ""Editar"" e ""Selecionar tudo""." + vbCrLf + vbCrLf + _
                   "RELAÇÃO DAS NOTAS" + vbCrLf + sErroAt, MsgBoxStyle.Information, "Não localizou operações")
        End If
        If iErroPr > 0 Then

            MsgBox("A data do pregão está com o ANO diferente de " + AnoExerc + ", em " + CStr(iErroPr) + " nota(s) de corretagem." + vbCrLf + vbCrLf + _
                   "RELAÇÃO DAS NOTAS COM ANO DIFERENTE" + vbCrLf + sErroPr, MsgBoxStyle.Information, "Ano diferente")
        End If
        If iErrFor > 0 Then
            MsgBox("Não salvou " + CStr(iErrFor) + " nota(s) de corretagem, porque a(s) mesma(s) já está(ão) registrada(s)." + vbCrLf + vbCrLf + _
                   "RELAÇÃO DAS NOTAS REPETIDAS" + vbCrLf + sErrFor + vbCrLf + vbCrLf + _
                   "Se você deseja substituí-las, primeiramente delete as notas que serão substituidas, em seguida clique em ""Filtrar dados"".", MsgBoxStyle.Information, "Notas repetidas")
        End If
        If iErrZer > 0 Then
            MsgBox("Não salvou " + CStr(iErrZer) + " nota(s) de corretagem, porque a(s) mesma(s) é(são) do mercado BMeFuturo." + vbCrLf + vbCrLf + _
                   "RELAÇÃO DAS NOTAS DE BMeFuturo" + vbCrLf + sErroZer, MsgBoxStyle.Information, "Nota do Mercado FUTURO")
        End If
        If iErroFi > 0 Then
            MsgBox("Não salvou " + CStr(iErroFi) + " nota(s) porque apresenta(m) erro de impressão nas linhas de operações." + vbCrLf + vbCrLf + _
                   "Você terá que digitar estas notas, porque elas não podem ser filtradas em razão de existir algum erro nas linhas das operações. " + vbCrLf + vbCrLf + _
                   "Alternativamente você poderá tentar corrigir o arquivo de TEXTO, com extensão .txt, usando o Bloco de Notas; mas tenha cuidado para não alterar o layout padrão do arquivo. Depois de corrigir você poderá tentar ""Filtrar dados"" novamente." + vbCrLf + vbCrLf + _
                   "RELAÇÃO DAS NOTAS COM ERRO NAS LINHAS DAS OPERAÇÕES" + vbCrLf + sErroFi, MsgBoxStyle.Information, "Há nota com erro de impressão")
        End If

        If iTermoQ > 0 Then
            MsgBox("Dentre as NOTAS PROVISÓRIAS há " + CStr(iTermoQ) + " nota(s) com o Prazo do Termo a corrigir." + vbCrLf + vbCrLf + _
                   "Não foi encontrado o Prazo do Termo nas notas relacionadas abaixo, por isso o programa colocou provisoriamente o prazo de 28 dias, e renomeou o Item/Ativo acrescentando as letras ""VENC_""." + vbCrLf + vbCrLf + _
                   "Você terá que corrigir o Prazo do Termo e o nome do Item/Ativo." + vbCrLf + vbCrLf + _
                   "RELAÇÃO DAS NOTAS COM ERRO NO PRAZO" + vbCrLf + sTermoQ, MsgBoxStyle.Information, "Nota com erro de impressão")
        End If

        If iOpExer > 0 Then
            MsgBox("Dentre as NOTAS PROVISÓRIAS há " + CStr(iOpExer) + " nota(s) com a Data de Vencimento de Opção a corrigir." + vbCrLf + vbCrLf + _
                   "Não foi encontrado a Data de Vencimento de Opção nas notas relacionadas abaixo, por isso o programa colocou provisoriamente Vencimento no fim do próximo ano, e renomeou a Opção acrescentando as letras ""VENC_""." + vbCrLf + vbCrLf + _
                   "Você terá que corrigir a Data de Vencimento e o nome da Opção." + vbCrLf + vbCrLf + _
                   "RELAÇÃO DAS NOTAS COM ERRO NA DATA DE VENCIMENTO" + vbCrLf + sOpExer, MsgBoxStyle.Information, "Nota com erro de impressão")
        End If

        ' When there are notes, the note selector is dropped open at the end.
        If iCntNt2 > 0 Then
            CBoxNNot.DroppedDown = True
        End If

' L3 is also reached by normal fall-through, where Err.Number is 0 and nothing happens. After a
' runtime error it clears the error, names the note held in sNNota at that moment, and ends the
' run.
L3:
        If Err.Number <> 0 Then
            Err.Clear()
            MsgBox("FILTRAGEM INTERROMPIDA NA NOTA DE Nº " + sNNota + vbCrLf + _
            "Talvez você tenha que corrigir seu arquivo de texto, txt. Acesse a pasta de TaltaZo e abra o arquivo com o ""Bloco de Notas""." + vbCrLf + _
            TBoxArquivo.Text + vbCrLf + vbCrLf + _
            "Você pode clicar no botão ""VER LINHAS do Arquivo de Texto""." + vbCrLf + vbCrLf + _
            "Cada página da nota deve ter o título ""NOTA DE CORRETAGEM""." + vbCrLf + vbCrLf + _
            "Veja o exemplo de OPERAÇÕES BOVESPA (começa com ""1-BOVESPA"")" + vbCrLf + _
            "QNegociação C/V TipoMercado VencPrazo Quantidade Preço/Ajuste VlrOperação/Ajuste D/C" + vbCrLf + vbCrLf + _
            "Procure o que pode ter interrompido a filtragem das operações.  Veja se há alguma palavra ou elemento estranho: @, #, *, ou %C, etc.", MsgBoxStyle.Information, "Não filtrou nada de dados")
            Exit Sub
        End If

    End Sub

End Class
