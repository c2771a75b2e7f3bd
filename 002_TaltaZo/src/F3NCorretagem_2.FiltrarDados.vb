' Filters futures-market trades out of brokerage-note text that ALIMENTAR_TABELA_tbLido_E_tbNoFoPr
' loads into tbLido (one text line per row) and tbNoFoPr (one row per page, holding line indexes),
' and saves each note through the form's panel, grid and save routines. The click handler first
' takes a saved column scheme from tbEsqFUT that fits the first note, or starts the scheme wizard
' and stops. It then numbers and dates every page, marks pages to skip in column 9 of tbNoFoPr,
' and reads operations into tbDGriFu and closing values into the panel boxes, page by page. It
' checks the net value against the control total and saves each note, merging consecutive pages
' that share a number so the closing is read only on the last one. Results, skipped notes and any
' runtime error are reported in message boxes at the end.
Partial Public Class F3NCorretagem_2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Once On Error GoTo L3 is armed below, any runtime error raised here, or left unhandled
    ''' inside a called routine, jumps to L3, which reports the note number held in sNNota at that
    ''' moment.
    ''' </summary>
    Private Sub btnFiltrarDados_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFiltrarDados.Click
        Dim iCtFut As Integer, iCtRepe As Integer, iCtAntg As Integer, iCtSemOpe As Integer
        Dim iCtAjuDu As Integer, iCtSemErr As Integer, iNumNP As Integer, iCnLin As Integer, iMNum As Integer
        Dim sRepete As String, sAntiga As String, sSemOpe As String, sAjuDu As String, sSemErr As String
        Dim sNotaPai As String, sFecham As String, sFimFut As String, sNNP As String, sID_Filtro As String
        Dim sTaxReg As String, sTaxEmo As String, sIRRF As String, sIRRFDay As String, sOutrosCu As String
        Dim sISS As String, sOutros2 As String, sVrLiqNota As String, sVrLiqNotN As String
        Dim sNotaOk As String, sSimProxP As String, sTexto As String

        ' Nothing is loaded or changed until both a file path and a futures broker (aCodCorr) are
        ' set.
        If TBoxArquivo.Text = "" Then
            MsgBox("Clique em  " & Chr(34) & "Procurar arquivo" & Chr(34) & " " & vbCrLf & vbCrLf & _
                   "e selecione o arquivo que contém as operações que deseja filtrar.", _
                   MsgBoxStyle.Information, "Informe o caminho do arquivo desejado")
            Exit Sub
        End If

        If aCodCorr = "" Then
            MsgBox("FALTA DEFINIR A CORRETORA DE MERCADO FUTURO" & vbCrLf & vbCrLf & _
                   "Selecione -->  " & Chr(34) & "Corretora p/ inserir M. FUTURO" & Chr(34) & _
                   ",   acima à esquerda." & vbCrLf & vbCrLf & _
                   "Para adicionar corretoras, clique em  " & Chr(34) & "i" & Chr(34) & "." & vbCrLf & vbCrLf & _
                   "Nota:" & vbCrLf & _
                   "É necessário definir a corretora pois o investidor poderá usar mais de uma corretora para operar um mesmo Item/Ativo no Merdado Futuro, e cada corretora faz seus ajustes.", MsgBoxStyle.Information, "NÃO FILTROU NOTAS")
            Exit Sub
        End If

        Dim sDtP As String
        ' The same-broker question is asked only while sMostIMP is "sim". The flag is set to "nao"
        ' first, so later clicks skip the question. Answering No leaves everything untouched.
        If sMostIMP = "sim" Then
            sMostIMP = "nao"
            Dim dlgx As DialogResult
            dlgx = MessageBox.Show("A FILTRAGEM É POR CORRETORA." & vbCrLf & vbCrLf & _
                                   "No arquivo " & vbCrLf & TBoxArquivo.Text() & vbCrLf & _
                                   "As notas são todas da mesma corretora ???" & vbCrLf & vbCrLf & vbCrLf & _
                                    "Se não são, NÃO CONTINUE, e SEPARE suas notas por corretora." & vbCrLf & vbCrLf & _
                                   "Você quer continuar agora? ", _
                                   "Filtrando dados das notas", MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                                   MessageBoxDefaultButton.Button1)
            If dlgx = DialogResult.No Then Exit Sub

        End If

        ' These flags are reset on every run. From here on sTexto is reused as the text of the
        ' line currently being read.
        sTexto = ""
        sMsgDayT = "sim" : sMsgDay2 = "sim" : sTemOpca = "nao"
        ' From here on, runtime errors jump to L3. A normal run also falls through to L3, but with
        ' Err.Number zero, so no message is shown there.
        Err.Clear() : On Error GoTo L3

        Call LIMPAR_PAINEL1()

        CBoxNNot.Text = "" : CBoxNNot.Enabled = True
        btnEsq.Enabled = True : btnDir.Enabled = True

        PanelOpen.Visible = False

        ' The label shows the value iCntNtFu holds before loading. The save loop later overwrites
        ' it with the page index.
        LbPosicao.Text = iCntNtFu & "  notas"

        ' An "abortar" result stops the run before any page is numbered or any note is saved.
        If ALIMENTAR_TABELA_tbLido_E_tbNoFoPr("sim") = "abortar" Then
            Exit Sub
        End If

        ' iCtFut counts notes actually saved. It decides at the end whether sorting, backup and
        ' the success message run.
        iCtFut = 0
        sID_Filtro = "1"
        Dim sJaTemNota As String, XX As Integer, I As Integer
        Dim iMaxCol As Integer, iCol As Integer, sObjeMF As String, sAtivo As String
        Dim sNumNota As String, iCnTb As Integer

        ' A scheme chosen in an earlier run (sElegeu) is reused without searching. The iD_/iC_
        ' position variables keep the values set when it was chosen.
        If sElegeu <> "" Then GoTo L0

        ' Each saved scheme is tested against the first note, and its operation columns against the
        ' first note that has operations. The first scheme whose note
        ' number, date and operation columns all pass is chosen.
        iCnEsq = tbEsqFUT.Rows.Count
        Dim sLinha() As String
        ' iPriOpe stops at the first page whose column 7 (first operation line) is filled, or at
        ' the last page if none is. For example, with column 7 empty on pages 0 and 1 and set on
        ' page 2, iPriOpe is 2.
        Dim iPriOpe As Integer = 0
        While iPriOpe < tbNoFoPr.Rows.Count - 1 AndAlso tbNoFoPr.Rows(iPriOpe)(7).ToString = ""
            iPriOpe = iPriOpe + 1
        End While
        If iCnEsq > 0 Then
            ' Column 0 of each scheme row holds its id. Columns 1 to 4 give the note-number and
            ' trade-date positions as a line offset plus a word index. Columns 5 to 13 give the
            ' word index of each operation field. They are copied into the shared iD_/iC_
            ' variables that the save loops read later.
            For XX = 0 To iCnEsq - 1
                iD_Nota = tbEsqFUT.Rows(XX)(1)
                iC_Nota = tbEsqFUT.Rows(XX)(2)

                iD_Preg = tbEsqFUT.Rows(XX)(3)
                iC_Preg = tbEsqFUT.Rows(XX)(4)

                iC_Item = tbEsqFUT.Rows(XX)(5)
                iC_CV = tbEsqFUT.Rows(XX)(6)
                iC_Venc = tbEsqFUT.Rows(XX)(7)
                iC_Quan = tbEsqFUT.Rows(XX)(8)
                iC_Prec = tbEsqFUT.Rows(XX)(9)
                iC_Dayt = tbEsqFUT.Rows(XX)(10)
                iC_VOpe = tbEsqFUT.Rows(XX)(11)
                iC_DC = tbEsqFUT.Rows(XX)(12)
                iC_Taxa = tbEsqFUT.Rows(XX)(13)

                iLFlutua = tbNoFoPr.Rows(0)(0)  '1a linha de cada nota -.. é a mesma...

                If iLFlutua + iD_Nota < 0 Or iLFlutua + iD_Preg < 0 Then Continue For
                sNNota = ""
                '' Coloquei ' ' (espaço), pois há possibilidade de aparecer o número da nota
                'com maiores degraus ( intervalos de espaço )
                sTexto = tbLido.Rows(iLFlutua + iD_Nota).Item(1).ToString
                ' Splitting on single spaces keeps an empty entry for each extra space, so scheme
                ' word indexes count those gaps too. For example, "A  B" gives three entries, and
                ' B is index 2.
                sLinha = sTexto.Split(New Char() {" "c})
                Dim sVLinh As Integer = Split(sTexto, " ").Count
                If iC_Nota < sVLinh Then
                    sNNota = sLinha(iC_Nota)
                    sNNota = RETIRAR_BARRA_TRACO_PONTO(sNNota)
                    iMNum = Len(sNNota)
                    sJaTemNota = "nao"
                    For I = 1 To iMNum
                        If IsNumeric(Mid(sNNota, I, 1)) = True Then
                            sJaTemNota = "sim"
                            I = iMNum
                        End If
                    Next

                    ' Without any digit the word cannot be the note number, so the next scheme is
                    ' tried.
                    If sJaTemNota = "nao" Then Continue For
                    sLinha = Nothing

                    sDtPregao = ""
                    sTexto = tbLido.Rows(iLFlutua + iD_Preg).Item(1).ToString
                    sLinha = sTexto.Split(New Char() {" "c})
                    Dim sVLinh2 As Integer = Split(sTexto, " ").Count
                    If iC_Preg < sVLinh2 Then
                        sDtPregao = sLinha(iC_Preg)
                        ' The date word must parse as a date but not as a plain number. A scheme
                        ' pointing at a numeric field, such as the note number, is rejected here.
                        If IsNumeric(sDtPregao) = True Then Continue For
                        If IsDate(sDtPregao) = False Then Continue For
                        sLinha = Nothing

                        Dim iLCnt As Integer
                        ' Operation columns are tested on the row in column 7 of the first note
                        ' that has operations, the same row where the save loop starts reading
                        ' operations.
                        If tbNoFoPr.Rows(iPriOpe)(7).ToString = "" Then Continue For
                        ' Column 7 holds a tbLido row index. CInt turns it into the operation line
                        ' whose words are tested against the scheme.
                        sTexto = tbLido.Rows(CInt(tbNoFoPr.Rows(iPriOpe)(7))).Item(1).ToString
                        sLinha = sTexto.Split(New Char() {" "c})
                        iLCnt = Split(sTexto, " ").Count

                        ' iMaxCol is the highest word index the scheme uses for operations
                        ' (columns 5 to 13). It is compared with the line's last index before any
                        ' sLinha lookup below, so those lookups stay inside the array.
                        iMaxCol = 0
                        For iCol = 5 To 13
                            If iMaxCol < tbEsqFUT.Rows(XX)(iCol) Then iMaxCol = tbEsqFUT.Rows(XX)(iCol)
                        Next
                        If iMaxCol > iLCnt - 1 Then '' se for maior está estourando o lim. sup., e não prosseguir!
                            Continue For
                        End If

                        ' Each field is tested by shape. C/V and D/C must be those letters, the
                        ' asset must have a known prefix, and quantity, price, value and fee must
                        ' be numeric.
                        If sLinha(iC_CV) <> "C" And sLinha(iC_CV) <> "V" Then Continue For

                        ' The first three letters of the asset must match a row of tbObjeMF. The
                        ' loop ends early by pushing iMNum to its last value. Names shorter than
                        ' three letters always fail.
                        sObjeMF = "nao" : sAtivo = sLinha(iC_Item)
                        If Len(sAtivo) >= 3 Then '' Realmente os 3 primeiros ítens de um ativo de merc. futuro é isso:
                            For iMNum = 0 To iCnObjet - 1
                                If Strings.Left(sAtivo, 3) = tbObjeMF.Rows(iMNum)(0).ToString Then
                                    sObjeMF = "sim" : iMNum = iCnObjet - 1
                                End If
                            Next
                        End If
                        If sObjeMF = "nao" Then Continue For

                        If IsNumeric(sLinha(iC_Quan)) = False Then Continue For
                        If IsNumeric(sLinha(iC_Prec)) = False Then Continue For
                        ' The type word must be text such as "NORMAL" or "DAYTRADE". A number or a
                        ' date there means the scheme points at the wrong word.
                        If IsNumeric(sLinha(iC_Dayt)) = True Or IsDate(sLinha(iC_Dayt)) = True Then Continue For
                        If IsNumeric(sLinha(iC_VOpe)) = False Then Continue For

                        If sLinha(iC_DC) <> "D" And sLinha(iC_DC) <> "C" Then Continue For

                        If IsNumeric(sLinha(iC_Taxa)) = False Then Continue For

                        sLinha = Nothing

                        ' Setting XX to its last value ends the For loop after this pass. The
                        ' first scheme that passes wins, even if a later one would also fit.
                        sElegeu = tbEsqFUT.Rows(XX)(0).ToString : XX = iCnEsq - 1  '' SAIR
                    End If
                End If
            Next
        End If

        ' When no scheme fits, the operations wizard is prepared instead and the handler stops
        ' without filtering anything.
        If sElegeu <> "" Then GoTo L0

        ' sProc holds the on-screen prompt and sWord the search word for each field. Indexes 0 to
        ' 10 follow the scheme's column order. iPula is 0 here and 11 in the closing wizard, the
        ' index of each wizard's first prompt.
        LbEsq.Text = 1
        sProc(0) = "NUMERO DA NOTA" : sWord(0) = "NOTA"
        sProc(1) = "DATA DO PREGAO" : sWord(1) = "PREGAO"

        sProc(2) = Chr(34) & "C" & Chr(34) & " ou " & Chr(34) & "V" & Chr(34) & ", de " & Chr(34) & "Compra" & Chr(34) & " ou " & Chr(34) & "Venda" & Chr(34) & _
            "  -  é a letra " & Chr(34) & "C" & Chr(34) & " ou " & Chr(34) & "V" & Chr(34) & " mais próxima do Nome do Ativo"
        sProc(3) = "o Nome do Ativo negociado"
        sProc(4) = "a Data de Vencimento"
        sProc(5) = "a Quantidade da operação"
        sProc(6) = "o Preço/Auste" _
            & "   -   Atenção:  não confunda com o Valor da Operação. Veja o arquivo .pdf."
        sProc(7) = "Tipo:  " & Chr(34) & "NORMAL" & Chr(34) & ", " & Chr(34) & "DAYTRADE" & Chr(34) & _
            ", " & Chr(34) & "AJUPOS" & Chr(34) & ", ou " & Chr(34) & "LIQU" & Chr(34)
        sProc(8) = "o Valor da Operação"
        sProc(9) = Chr(34) & "D" & Chr(34) & " ou " & Chr(34) & "C" & Chr(34) & _
            ", de " & Chr(34) & "Débito" & Chr(34) & " ou " & Chr(34) & "Crédito" & Chr(34) & _
            "  -  é a letra " & Chr(34) & "D" & Chr(34) & " ou " & Chr(34) & "C" & Chr(34) & _
            " mais afastada do Nome do Ativo"
        sProc(10) = "a Taxa da operação"
        iPula = 0 : btnVoltar.Enabled = False
        sProcura = sProc(0) : LbProcur.Text = sProcura
        Call MOSTRAR_PANEL_PaLinhas_PARA_PROCURAR_DADOS()
        TBPalavra.Text = sWord(0) : iLSele = 0
        Call LOCALIZAR_PALAVRA()

        MsgBox("FALTA UM ESQUEMA PARA LOCALIZAR DADOS DAS OPERAÇÕES" & vbCrLf & vbCrLf & _
               "Você poderá criar um esquema agora. " & vbCrLf & vbCrLf & _
               "Observe que ao mudar a linha selecionada, acima, também muda o " & Chr(34) & "Procurando" & Chr(34) & _
               ", que está piscando nesta tela." & vbCrLf & vbCrLf & _
               "Vamos começar com o NÚMERO DA NOTA: Clique no campo correspondente para selecionar, e em seguida no botão " & Chr(34) & "Marcar Posição do Dado" & Chr(34) & "." & vbCrLf & vbCrLf & _
               "D I C A - Mantenha o arquivo .PDF aberto para fazer consultas rápidas." _
               , MsgBoxStyle.Information, "Criando um esquema de filtragem de dados")
        Exit Sub

L0:
        ' Provisional numbers come from the counter stored in tbCentss row 3 plus 1000, so
        ' Strings.Right(…, 3) keeps leading zeros. For example, a stored 7 gives 1007, and the
        ' next provisional note takes 1008 and is named "P008".
        iNumNP = CInt(tbCentss.Rows(3).Item(0).ToString) + 1000 : sNNP = "000" : sNotaPai = "" : sFecham = "" : sFimFut = ""

        ' Maximum is the page count plus one. One step is taken here, one after the numbering pass
        ' and one per page in the save loop.
        ProgressBar1.Minimum = 0 : ProgressBar1.Maximum = iCnNoFoP + 1
        ProgressBar1.Value = 0 : ProgressBar1.Step = 1 : ProgressBar1.PerformStep()
        ProgressBar1.Visible = True : ProgressBar1.Refresh()

        ' tbCloneQ gets tbRegist's columns but no rows. It serves as a scratch list of (number,
        ' date) pairs for the pages seen in this run.
        tbCloneQ = tbRegist.Clone() : tbCloneQ.Clear()
        ' First pass: every page gets its number in column 2, "1" in column 3 and its trade date
        ' in column 4 of tbNoFoPr. Both later loops read these values.
        For XX = 0 To iCnNoFoP - 1
            sNNota = ""

            iLFlutua = tbNoFoPr.Rows(XX)(0)

            iCnLin = iLFlutua + iD_Nota  '' Linha corresp. a nº da Nota
            sTexto = tbLido.Rows(iCnLin).Item(1).ToString
            sLinha = sTexto.Split(New Char() {" "c})
            Dim sVLinh3 As Integer = Split(sTexto, " ").Count
            ' If the scheme's word index is past the end of the line, sNNota stays empty and is
            ' stored that way.
            If iC_Nota < sVLinh3 Then
                sNNota = sLinha(iC_Nota)

                ' An empty word gets a provisional number such as "P008". Any other word goes
                ' through RETIRAR_BARRA_TRACO_PONTO, the same routine the scheme search applies
                ' before testing a note number.
                If sNNota = "" Then
                    iNumNP = iNumNP + 1 : sNNP = Strings.Right(iNumNP, 3)
                    sNNota = "P" & sNNP
                Else
                    sNNota = RETIRAR_BARRA_TRACO_PONTO(sNNota)
                End If
            End If

            sLinha = Nothing

            sDtPregao = ""
            iCnLin = iLFlutua + iD_Preg '' Linha corresp. a Data do Pregão
            sTexto = tbLido.Rows(iCnLin).Item(1).ToString
            sLinha = sTexto.Split(New Char() {" "c})
            Dim sVLinh4 As Integer = Split(sTexto, " ").Count
            If iC_Preg < sVLinh4 Then
                sDtPregao = sLinha(iC_Preg)
                ' An unreadable date is replaced by 1 January of AnoExerc, which lets the year
                ' check below pass. The note is then marked provisional, so "12345" becomes, for
                ' example, "P009_12345". A name already starting with "P" is kept.
                If IsDate(sDtPregao) = False Then
                    sDtPregao = "01/01/" & AnoExerc
                    If Strings.Left(sNNota, 1) <> "P" Then
                        iNumNP = iNumNP + 1 : sNNP = Strings.Right(iNumNP, 3)
                        sNNota = "P" & sNNP & "_" & sNNota
                    End If
                End If
            End If
            sLinha = Nothing
            tbNoFoPr.Rows(XX)(2) = sNNota
            tbNoFoPr.Rows(XX)(3) = "1"
            tbNoFoPr.Rows(XX)(4) = sDtPregao

            iMNum = tbCloneQ.Rows.Count
            If iMNum > 0 Then
                For iCnLin = 0 To iMNum - 1
                    ' The same number with the same date is a further page of one note and is
                    ' allowed. The same number with another date shows that note in the panel and
                    ' aborts the whole run before anything is saved.
                    If sNNota = tbCloneQ.Rows(iCnLin)(0).ToString And sDtPregao <> tbCloneQ.Rows(iCnLin)(1).ToString Then
                        TBoxNN.Text = sNNota : TBoxNN.Refresh() : Call AVISA_N_PROVISORIA()
                        TBDia.Text = Mid(sDtPregao, 1, 2) : TBMes.Text = Mid(sDtPregao, 4, 2) : TBAno.Text = Mid(sDtPregao, 7, 4)
                        MsgBox("O número de nota  " & TBoxNN.Text & "  já passou nesta filtragem com outra data." & vbCrLf & vbCrLf & _
                               "Será preciso alterar o arquivo de texto, .txt, mudando o número desta nota repetida em todas as páginas da nota, se esta nota tiver mais de uma página." & vbCrLf & vbCrLf & _
                                "Abra seu arquivo de texto, e no menu clique em " & Chr(34) & "Editar" & Chr(34) & _
                                " e " & Chr(34) & "Localizar" & Chr(34) & ", e mude o " & Chr(34) & "Nº Nota" & Chr(34) & _
                                " acrescentando uma letra depois do número." & vbCrLf & vbCrLf & _
                                 "EXEMPLO:  o número ficaria  " & TBoxNN.Text & "B" _
                               , MsgBoxStyle.Information, "NÚMERO DE NOTA REPETIDO NESTE LOTE - Não salvou")
                        tbCloneQ.Clear() : Exit Sub
                    End If
                Next
            End If
            tbCloneQ.Rows.Add(sNNota, sDtPregao)
        Next

        ' Second pass: column 9 receives the reason a page is not filtered ("rep", "ano" or
        ' "sop"), or stays empty for pages to be saved.
        tbCloneQ.Clear()

        ProgressBar1.PerformStep() : ProgressBar1.Visible = True : ProgressBar1.Refresh()

        ' Each skip category has a counter and a string of note numbers joined with ";". These
        ' feed the summary boxes shown after the save loop.
        iCtRepe = 0 : sRepete = "" : iCtAntg = 0 : sAntiga = ""
        iCtSemOpe = 0 : sSemOpe = "" : iCtAjuDu = 0 : sAjuDu = "" : iCtSemErr = 0 : sSemErr = ""
        For XX = 0 To iCnNoFoP - 1
            sNotaPai = tbNoFoPr.Rows(XX)(0).ToString  '' linha da página 1 das linhas das operações
            sNNota = tbNoFoPr.Rows(XX)(2).ToString  '' nº da nota na página 1 das linhas das operações
            sID_Filtro = tbNoFoPr.Rows(XX)(3).ToString '' =1 quando refere-se a página 1 das linhas das operações
            sDtPregao = tbNoFoPr.Rows(XX)(4).ToString  '' Data do pregão referente a esta nota
            sFecham = tbNoFoPr.Rows(XX)(7).ToString  '' linha da página 1 dos fechamentos
            sFimFut = tbNoFoPr.Rows(XX)(8).ToString  '' linha da página 2 dos fechamentos

            tbNoFoPr.Rows(XX)(9) = "" 'zerar para testar depois
            ' A page with the same number as the previous page copies that page's status and skips
            ' the checks, so all pages of a note are kept or skipped together. This depends on the
            ' pages of one note being adjacent in tbNoFoPr.
            If XX > 0 Then
                If sNNota = tbNoFoPr.Rows(XX - 1)(2).ToString Then

                    tbNoFoPr.Rows(XX)(9) = tbNoFoPr.Rows(XX - 1)(9).ToString
                    Continue For  '' desviar por causa de uma mesma nota em mais de uma pág, evitando assim repetir a filtragem de notas ERRADAS
                End If
            End If

            sJaTemNota = "nao" : sNumNota = ""

            ' Stored names are compared in their plain form. "P" plus three digits (length 4)
            ' becomes "SemNum", and "P###_" plus a number drops its first five characters. For
            ' example, "P008_12345" compares as "12345", so a note saved as provisional still
            ' counts as registered when it is loaded again under its plain number.
            iCntNtFu = tbNotaFu.Rows.Count
            If iCntNtFu > 0 Then
                For iCnTb = 0 To iCntNtFu - 1
                    sNumNota = tbNotaFu.Rows(iCnTb)(0).ToString
                    If Strings.Left(sNumNota, 1) = "P" Then
                        If Len(sNumNota) = 4 Then
                            sNumNota = "SemNum"
                        Else
                            sNumNota = Strings.Right(sNumNota, Len(sNumNota) - 5)
                        End If
                    End If
                    If sNNota = sNumNota Then
                        sJaTemNota = "sim"
                        iCnTb = iCntNtFu - 1  '' SAIR
                    End If
                Next
            End If

            ' tbNotas2 is searched with the same rule only when tbNotaFu has no match.
            If sJaTemNota = "nao" Then
                iCntNt2 = tbNotas2.Rows.Count
                If iCntNt2 > 0 Then
                    For iCnTb = 0 To iCntNt2 - 1
                        sNumNota = tbNotas2.Rows(iCnTb)(0).ToString
                        '' Usar o Trecho abaixo para comparar com Nota porvisória:
                        If Strings.Left(sNumNota, 1) = "P" Then
                            If Len(sNumNota) = 4 Then
                                sNumNota = "SemNum"
                            Else
                                sNumNota = Strings.Right(sNumNota, Len(sNumNota) - 5)
                            End If
                        End If
                        If sNNota = sNumNota Then
                            sJaTemNota = "sim"
                            iCnTb = iCntNt2 - 1  '' SAIR
                        End If
                    Next
                End If
            End If

            ' A registered note gets no further checks. It is listed in sRepete, counted, and
            ' marked "rep".
            If sJaTemNota = "sim" Then
                If iCtRepe = 0 Then
                    sRepete = sNNota
                Else
                    sRepete = sRepete & ";" & sNNota
                End If
                tbNoFoPr.Rows(XX)(9) = "rep"
                iCtRepe = iCtRepe + 1 : Continue For
            End If

            ' The last four characters of the trade date must equal AnoExerc. Any other year marks
            ' the page "ano".
            If Strings.Right(sDtPregao, 4) <> AnoExerc Then
                If iCtAntg = 0 Then
                    sAntiga = sNNota
                Else
                    sAntiga = sAntiga & ";" & sNNota
                End If
                tbNoFoPr.Rows(XX)(9) = "ano"
                iCtAntg = iCtAntg + 1
                Continue For
            End If

            ' A page with no first operation line in column 7 is marked "sop". This is the last
            ' check, so no Continue is needed.
            If sFecham = "" Then
                If iCtSemOpe = 0 Then
                    sSemOpe = sNNota
                Else
                    sSemOpe = sSemOpe & ";" & sNNota
                End If
                tbNoFoPr.Rows(XX)(9) = "sop"
                iCtSemOpe = iCtSemOpe + 1
            End If
        Next

        sTaxReg = "" : sTaxEmo = "" : sIRRF = "" : sIRRFDay = "" : sOutrosCu = ""
        sISS = "" : sOutros2 = "" : sVrLiqNota = "" : sVrLiqNotN = ""
        sNotaOk = "sim" : sSimProxP = "nao"

        If iDelta = 0 Then
            For XX = 0 To iCnNoFoP - 1
                If tbNoFoPr.Rows(XX)(7).ToString <> "" And tbNoFoPr.Rows(XX)(9).ToString = "" Then
                    If sQVemPri = "NOTA DE CORRETAGEM" Then
                        iDelta = CInt(tbNoFoPr.Rows(XX)(7)) - CInt(tbNoFoPr.Rows(XX)(0))
                    Else
                        iDelta = CInt(tbNoFoPr.Rows(XX)(8)) - CInt(tbNoFoPr.Rows(XX)(0))
                    End If

                    XX = iCnNoFoP - 1 '' SAIR - nota encontrada
                End If
            Next
        End If

        Dim sReverte As String, cnLIO As Integer, sProxLinha As String, sDifere As String, iSinal As Integer
        Dim dOutros As Double, dOutros2 As Double, iNaoAchou As Integer, sDCLiq As String, sRetDT As String
        Dim asAchou() As String, asVal() As String, iFec As Integer, iColAchou As Integer
        Dim iCntPal As Integer, iNumDin As Integer, iPal As Integer, iCtVal As Integer

        ' Save loop: operations from consecutive pages with one number pile up in tbDGriFu.
        ' Closing values, checks and the save happen only on the note's last page.
        For XX = 0 To iCnNoFoP - 1  '' Salvar NOTAS DE CORRETAGEM
            BoxISS.Checked = False
            LbPosicao.Text = XX & "  páginas" : LbPosicao.Refresh()
            ProgressBar1.PerformStep() : ProgressBar1.Visible = True : ProgressBar1.Refresh()

            ' Pages marked in column 9 jump straight to L2 without reading anything.
            If tbNoFoPr.Rows(XX)(9).ToString <> "" Then GoTo L2 '' não filtrar

            sNotaPai = tbNoFoPr.Rows(XX)(0).ToString
            sNNota = tbNoFoPr.Rows(XX)(2).ToString  '' nº da nota na página 1 das linhas das operações
            sID_Filtro = tbNoFoPr.Rows(XX)(3).ToString '' =1 quando refere-se a página 1 das linhas das operações
            sDtPregao = tbNoFoPr.Rows(XX)(4).ToString  '' Data do pregão referente a esta nota

            sFecham = tbNoFoPr.Rows(XX)(7).ToString  '' linha da página 1 dos fechamentos
            sFimFut = tbNoFoPr.Rows(XX)(8).ToString  '' linha da página 2 dos fechamentos

            TBoxNN.Text = sNNota : TBoxNN.Refresh() : Call AVISA_N_PROVISORIA()
            TBoxNFo.Text = tbNoFoPr.Rows(XX)(3).ToString

            sDtP = tbNoFoPr.Rows(XX)(4).ToString
            TBDia.Text = Mid(sDtP, 1, 2) : TBDia.Refresh()
            TBMes.Text = Mid(sDtP, 4, 2) : TBMes.Refresh()
            TBAno.Text = Mid(sDtP, 7, 4) : TBAno.Refresh()

            ' Operation lines run from column 7 to column 8 of the page, both included. Each line
            ' is read with the chosen scheme's word indexes.
            If sFecham <> "" Then
                sReverte = "nao"
                iLFlutua = CInt(sNotaPai)
                iIniFUT = CInt(sFecham)
                iFimFUT = CInt(sFimFut)

                For cnLIO = iIniFUT To iFimFUT
                    sCompVen = "" : sItemAti = "" : sTipoMer = "FUTURO" : sPrazoTe = "" : sQuantid = ""
                    sPreco = "" : sComumDT = "" : sVlrOper = "" : sDebCred = "" : sTaxa = ""

                    ' Each operation line is split the same way as in the scheme test, so the word
                    ' indexes mean the same thing here.
                    sTexto = tbLido.Rows(cnLIO).Item(1).ToString
                    sLinha = sTexto.Split(New Char() {" "c})

                    sCompVen = sLinha(iC_CV) : sItemAti = sLinha(iC_Item)
                    ' Asset names longer than six characters get the "O " prefix, which marks them
                    ' as options. A seven-character name, for example, becomes "O " followed by
                    ' that name.
                    If Len(sItemAti) > 6 Then
                        sItemAti = "O " & sItemAti
                    End If
                    sPrazoTe = sLinha(iC_Venc)
                    ' Only the first character of the type word is kept, so "DAYTRADE" is stored
                    ' as "D" and "NORMAL" as "N".
                    sQuantid = sLinha(iC_Quan) : sPreco = sLinha(iC_Prec) : sComumDT = Strings.Left(sLinha(iC_Dayt), 1)
                    sVlrOper = sLinha(iC_VOpe)
                    sDebCred = sLinha(iC_DC) : sTaxa = sLinha(iC_Taxa)
                    sLinha = Nothing
                    dr = tbDGriFu.NewRow()

                    ' Sales are stored as negative quantities and debits as negative values. For
                    ' example, "V" with quantity 2 is stored as "-2".
                    If sCompVen = "V" Then
                        sQuantid = "-" & sQuantid
                    End If
                    If sDebCred = "D" Then
                        sVlrOper = "-" & sVlrOper
                    End If

                    dr("CV") = sCompVen
                    dr("Mercadoria") = sItemAti
                    dr("Vencimento") = sPrazoTe
                    dr("Quantidade") = sQuantid
                    dr("Preco") = sPreco
                    dr("DayTrade") = sComumDT
                    dr("ValorOp") = sVlrOper
                    dr("DC") = sDebCred
                    dr("Taxa") = sTaxa

                    tbDGriFu.Rows.Add(dr)

                    ' The grid is refilled after every line. iCntDGFu later tells whether the note
                    ' had any operation at all.
                    iCntDGFu = tbDGriFu.Rows.Count
                    Call PREENCHER_DataGrid()
                    DGVFut.Refresh()

                    If sReverte = "sim" Then
                        sReverte = "nao"
                        CBoxCV.Text = "" : CBoxMercadoria.Text = "" : CBoxVencimento.Text = ""
                        TBoxQuant.Text = "" : TBoxPreco.Text = "" : CBoxDTr.Text = "" : TBoxOpAju.Text = ""
                        CBoxDC1.Text = "" : TBoxTaxa.Text = ""
                    End If
                Next
            End If

            ' When the next page carries the same number, the closing step is deferred. sSimProxP
            ' = "sim" also stops L2 from clearing the panel, so the rows already in tbDGriFu carry
            ' over to the next page.
            If XX < iCnNoFoP - 1 Then
                If sNNota = tbNoFoPr.Rows(XX + 1)(2).ToString Then
                    sSimProxP = "sim" : GoTo L2
                Else

                    sSimProxP = "nao"
                End If
            End If

            Call PREENCHER_VALOR_DAS_OPERACOES_Pos_e_DayT_e_TBTaxaOpe()

            sTaxReg = "" : sTaxEmo = "" : sIRRF = "" : sIRRFDay = "" : sOutrosCu = ""
            sISS = "" : sOutros2 = "" : sVrLiqNota = "" : sVrLiqNotN = ""
            sNotaOk = "sim" : sProxLinha = ""

            ' The closing block starts at the last operation line when column 8 is set, otherwise
            ' at the page start plus iDelta. iParar bounds the text searches below: four lines
            ' before the next page starts, or three lines before the end of tbLido for the last
            ' page.
            If sFimFut <> "" Then
                iFecham = iFimFUT
            Else
                iFecham = iLFlutua + iDelta
            End If
            If XX < iCnNoFoP - 1 Then
                iParar = CInt(tbNoFoPr.Rows(XX + 1)(0)) - 4
            Else
                iParar = iCntLido - 3
            End If

            ' sPriNota "sim" means no closing scheme exists. The second wizard is set up from the
            ' eight tbEsqFec rows (prompt in column 0, search word in column 4), starting at
            ' prompt 11, and the run stops here. Notes saved earlier in this run stay saved.
            If sPriNota = "sim" Then
                LbEsq.Text = 2
                For iCol = 0 To 7
                    sProc(11 + iCol) = tbEsqFec.Rows(iCol)(0).ToString
                    sWord(11 + iCol) = tbEsqFec.Rows(iCol)(4).ToString
                Next
                iPula = 11 : btnVoltar.Enabled = False
                sProcura = sProc(11) : LbProcur.Text = sProcura
                Call MOSTRAR_PANEL_PaLinhas_PARA_PROCURAR_DADOS()
                TBPalavra.Text = sWord(11) : TBPalavra.Refresh()
                iLSele = 0
                MsgBox("Ops!  FALTAM OS DADOS DE FECHAMENTO DAS NOTAS" & vbCrLf & _
                       "( faz-se em cada lote de notas )" & vbCrLf & vbCrLf & _
                       "Crie um esquema de fechamento. " & vbCrLf & vbCrLf & _
                       "Observe que ao mudar a linha selecionada, acima, também muda o " & Chr(34) & "Procurando" & Chr(34) & _
                       ", que está piscando nesta tela." & vbCrLf & _
                       "Depois clique no botão " & Chr(34) & "Marcar Posição do Dado" & Chr(34) & "." & vbCrLf & vbCrLf & vbCrLf & _
                       "I M P O R T A N T E   -   Se errar aqui, filtrará DADOS ERRADOS." & vbCrLf & _
                       "Abra a nota em .PDF e confira se o valor que você marcou realmente é o valor procurado." _
                       , MsgBoxStyle.Information, "Criando um esquema de filtragem de dados")
                Call LOCALIZAR_PALAVRA()
                Exit Sub
            End If

            ' For each of the eight closing values, column 2 of tbEsqFec is a line offset from
            ' iFecham. Column 3 picks the nth word that DINHEIRO accepts, counting from 0. For
            ' example, with column 3 = 1 on "Taxa 0,50 x 1,20", and DINHEIRO accepting only the
            ' two amounts, 1,20 is taken.
            iNaoAchou = 0
            ReDim asAchou(7)
            sDCLiq = ""
            For iFec = 0 To 7
                iDFec(iFec) = tbEsqFec.Rows(iFec)(2)
                iCFec(iFec) = tbEsqFec.Rows(iFec)(3)
                sTexto = tbLido.Rows(iFecham + iDFec(iFec)).Item(1).ToString
                iColAchou = -1
                sLinha = sTexto.Split(New Char() {" "c})
                iCntPal = sLinha.Count
                iNumDin = -1
                For iPal = 0 To iCntPal - 1
                    If DINHEIRO(sLinha(iPal)) = "SIM" Then
                        iNumDin = iNumDin + 1
                        If iNumDin = iCFec(iFec) Then
                            iColAchou = iPal
                            iPal = iCntPal - 1  '' SAIR
                        End If
                    End If
                Next
                ' A value not found leaves its asAchou slot empty, which triggers the matching
                ' text search below. iNaoAchou only counts these misses.
                If iColAchou = -1 Then
                    asAchou(iFec) = ""
                    iNaoAchou = iNaoAchou + 1
                Else
                    ' Slots 0 to 7 fill sTaxReg, sTaxEmo, sIRRF, sIRRFDay, sOutrosCu, sISS,
                    ' sOutros2 and sVrLiqNota, in that order.
                    Select Case iFec
                        Case 0
                            sTaxReg = sLinha(iColAchou) : asAchou(iFec) = "achou"
                        Case 1
                            sTaxEmo = sLinha(iColAchou) : asAchou(iFec) = "achou"
                        Case 2
                            sIRRF = sLinha(iColAchou) : asAchou(iFec) = "achou"
                        Case 3
                            sIRRFDay = sLinha(iColAchou) : asAchou(iFec) = "achou"
                        Case 4
                            sOutrosCu = sLinha(iColAchou) : asAchou(iFec) = "achou"
                        Case 5
                            sISS = sLinha(iColAchou) : asAchou(iFec) = "achou"
                        Case 6
                            sOutros2 = sLinha(iColAchou) : asAchou(iFec) = "achou"
                        Case 7
                            sVrLiqNota = sLinha(iColAchou) : asAchou(iFec) = "achou"
                            ' The D/C letter of the net value is taken from the word right after
                            ' it, and only if that word exists.
                            If iColAchou + 1 < iCntPal AndAlso (sLinha(iColAchou + 1) = "C" Or sLinha(iColAchou + 1) = "D") Then
                                sDCLiq = sLinha(iColAchou + 1)
                            End If
                    End Select
                End If
            Next

            ' The search looks for a line that starts with "IRRF" and also contains "REGISTRO",
            ' then reads the money-like words on the following line. With at least five of them,
            ' words 3, 4, 0 and 1 fill only the values still empty. For example, words v0 to v4
            ' give sIRRF = v0 and sTaxReg = v3.
            If asAchou(0) = "" Or asAchou(1) = "" Or asAchou(2) = "" Or asAchou(3) = "" Then
                iCtVal = 0
                ReDim asVal(5)
                For iPal = 0 To 5
                    asVal(iPal) = ""
                Next
                For iCnLin = iFecham + 1 To iParar
                    sTexto = tbLido.Rows(iCnLin).Item(1).ToString
                    If InStr(sTexto, "IRRF") = 1 And InStr(sTexto, "REGISTRO") > 0 Then
                        sProxLinha = tbLido.Rows(iCnLin + 1).Item(1).ToString
                        sLinha = sProxLinha.Split(New Char() {" "c})
                        iCntPal = sLinha.Count
                        For iPal = 0 To iCntPal - 1
                            If DINHEIRO(sLinha(iPal)) = "SIM" Then
                                asVal(iCtVal) = sLinha(iPal)
                                iCtVal = iCtVal + 1
                            End If
                        Next
                        If iCtVal > 4 Then
                            If sTaxReg = "" Then sTaxReg = asVal(3)
                            If sTaxEmo = "" Then sTaxEmo = asVal(4)
                            If sIRRF = "" Then sIRRF = asVal(0)
                            If sIRRFDay = "" Then sIRRFDay = asVal(1)
                        End If
                        sLinha = Nothing
                    End If
                Next
            End If

            ' The same search is done for a line starting with "+OUTROS" that mentions "I.S.S".
            ' With at least five money-like words, the first fills sOutrosCu and the second fills
            ' sISS, again only where they are still empty.
            If asAchou(4) = "" Or asAchou(5) = "" Then
                iCtVal = 0
                ReDim asVal(5)
                For iPal = 0 To 5
                    asVal(iPal) = ""
                Next
                For iCnLin = iFecham + 1 To iParar
                    sTexto = tbLido.Rows(iCnLin).Item(1).ToString
                    If InStr(sTexto, "+OUTROS") = 1 And InStr(sTexto, "I.S.S") > 0 Then
                        sProxLinha = tbLido.Rows(iCnLin + 1).Item(1).ToString
                        sLinha = sProxLinha.Split(New Char() {" "c})
                        iCntPal = sLinha.Count
                        For iPal = 0 To iCntPal - 1
                            If DINHEIRO(sLinha(iPal)) = "SIM" Then
                                asVal(iCtVal) = sLinha(iPal)
                                iCtVal = iCtVal + 1
                            End If
                        Next
                        If iCtVal > 4 Then
                            If sOutrosCu = "" Then sOutrosCu = asVal(0)
                            If sISS = "" Then sISS = asVal(1)
                        End If
                        sLinha = Nothing
                    End If
                Next
            End If

            ' On the line after "TOTAL LIQUIDO DA NOTA", if it has more than three words, a
            ' numeric first word fills sOutros2. A trailing C or D sets sDCLiq and lets the word
            ' before it fill sVrLiqNota. sDCLiq is replaced here even if the scheme already found
            ' one.
            If asAchou(6) = "" Or asAchou(7) = "" Then
                For iCnLin = iFecham + 1 To iParar
                    sTexto = tbLido.Rows(iCnLin).Item(1).ToString
                    If InStr(sTexto, "TOTAL LIQUIDO DA NOTA") > 0 Then
                        sProxLinha = tbLido.Rows(iCnLin + 1).Item(1).ToString
                        sLinha = sProxLinha.Split(New Char() {" "c})
                        iCntPal = sLinha.Count
                        If iCntPal > 3 Then
                            If sOutros2 = "" AndAlso IsNumeric(sLinha(0)) Then
                                sOutros2 = sLinha(0)
                            End If
                            If sLinha(iCntPal - 1) = "C" Or sLinha(iCntPal - 1) = "D" Then
                                sDCLiq = sLinha(iCntPal - 1)
                                If sVrLiqNota = "" AndAlso IsNumeric(sLinha(iCntPal - 2)) Then
                                    sVrLiqNota = sLinha(iCntPal - 2)
                                End If
                            End If
                        End If
                        sLinha = Nothing
                    End If
                Next
            End If

            TBTaxaReg.Text = sTaxReg : TBTaxaReg.Refresh()
            TBTaxaEmo.Text = sTaxEmo : TBTaxaEmo.Refresh()
            TBIRRF.Text = sIRRF : TBIRRF.Refresh()
            TBIRRFDay.Text = sIRRFDay : TBIRRFDay.Refresh()
            ' Both other-cost values are summed into one box. For example, 1.50 and 2.25 show as
            ' 3.75 with two decimals. If neither value is numeric, the box shows "0,00".
            dOutros = 0 : dOutros2 = 0
            If IsNumeric(sOutrosCu) Then dOutros = CDbl(sOutrosCu)
            If IsNumeric(sOutros2) Then dOutros2 = CDbl(sOutros2)
            If IsNumeric(sOutrosCu) Or IsNumeric(sOutros2) Then
                TBOutrosCu.Text = Format(dOutros + dOutros2, "###,##0.00")
            Else
                TBOutrosCu.Text = "0,00"
            End If
            TBOutrosCu.Refresh()
            TBISS.Text = sISS : TBISS.Refresh()
            TBVrLiqNota.Text = sVrLiqNota
            CBVrLiqNota.Text = sDCLiq
            Call TOTAL_DESPESAS_E_TOTAL_CUSTOS_PARA_RATEIO()

            ' A missing net value marks the note not OK. A net value more than 0.001 away from
            ' TBControle gets a second try with ISS added, signed by LbContr ("C" subtracts). For
            ' example, with LbContr "D", control 100.00, ISS 0.50 and net 100.50, the values
            ' match, so BoxISS is checked and TOTAL_CONTROLE runs. A non-numeric ISS or a
            ' remaining gap marks the note not OK.
            sDifere = "nao"
            If TBVrLiqNota.Text = "" Then
                sNotaOk = "nao"
            ElseIf Math.Abs(CDbl(TBControle.Text) - CDbl(TBVrLiqNota.Text)) > 0.001 Then
                sDifere = "sim"
            End If
            If sDifere = "sim" Then
                sDifere = "nao"
                iSinal = 1
                If LbContr.Text = "C" Then iSinal = -1
                If Not IsNumeric(TBISS.Text) OrElse Math.Abs(CDbl(TBControle.Text) + iSinal * CDbl(TBISS.Text) - CDbl(TBVrLiqNota.Text)) > 0.001 Then
                    sDifere = "sim" : sNotaOk = "nao"
                Else
                    BoxISS.Checked = True
                    Call TOTAL_CONTROLE()
                End If
            End If

            ' A note that fails the check is still saved, but renamed "P###_number", coloured red
            ' and flagged through btnProvi so it can be corrected by hand. A name that is already
            ' provisional is kept.
            If sNotaOk = "nao" Then
                sNotaOk = "sim"
                If Strings.Left(sNNota, 1) <> "P" Then
                    iNumNP = iNumNP + 1 : sNNP = Strings.Right(iNumNP, 3)
                    sNNota = "P" & sNNP & "_" & sNNota
                    TBoxNN.Text = sNNota : TBoxNN.Refresh()
                    btnProvi.Visible = True
                    TBoxNN.BackColor = Color.Red
                    sID_Filtro = "1"
                End If
            End If
            ' The counter's last three digits are written back to tbCentss whenever the current
            ' name is provisional, so the next run continues after the highest number used.
            If Strings.Left(TBoxNN.Text, 1) = "P" Then
                tbCentss.Rows(3)(0) = Strings.Right(iNumNP, 3)
            End If

            ' sDeuErro is set to "nao" before saving and read after SALVAR_PARA_A_TABELA_tbOper2.
            ' A note with no grid rows, or with "sim" left at that point, is not saved and goes
            ' into the error list.
            sBtnFilt = "sim" : sDeuErro = "nao" : sDP = "0"
            If iCntDGFu = 0 Then
                sDeuErro = "sim"
            Else
                Call SALVAR_PARA_A_TABELA_tbOper2()
                sBtnFilt = "nao"
            End If

            If sDeuErro = "sim" Then
                sDeuErro = "nao"
                If iCtSemErr = 0 Then
                    sSemErr = sNNota
                Else
                    sSemErr = sSemErr & ";" & sNNota
                End If
                iCtSemErr = iCtSemErr + 1
            Else
                ' TBoxVrTOpd holds the BCcl.KR2 value of sNumOdid, the row count and the note name
                ' joined by ";" only while SALVAR_PARA_A_TABELA_tbNotasFu runs, and is cleared
                ' right after.
                TBoxVrTOpd = BCcl.KR2(sNumOdid & ";" & iCntDGFu & ";" & TBoxNN.Text)
                Call SALVAR_PARA_A_TABELA_tbNotasFu()
                TBoxVrTOpd = ""
                iCtFut = iCtFut + 1
                Call WRITE_XML_NO_ARQUIVO()

                ' The result of VERIFICAR_DAY_TRADE picks the follow-up.
                ' "HA_QUANTIDADES_DIFERENTES" reopens the saved note through ALTERAR_NOTA, and
                ' "EXIT_FUNCTION+DE_UM" lists it among notes with more than one position
                ' adjustment.
                sRetDT = VERIFICAR_DAY_TRADE()
                If sRetDT = "HA_QUANTIDADES_DIFERENTES" Then
                    Call ALTERAR_NOTA(TBoxNN.Text)
                ElseIf sRetDT = "EXIT_FUNCTION+DE_UM" Then
                    If iCtAjuDu = 0 Then
                        sAjuDu = sNNota
                    Else
                        sAjuDu = sAjuDu & ";" & sNNota
                    End If
                    iCtAjuDu = iCtAjuDu + 1
                    If Strings.Left(sNNota, 1) <> "P" Then
                        iNumNP = iNumNP + 1 : sNNP = Strings.Right(iNumNP, 3)
                        sNNota = "P" & sNNP & "_" & sNNota
                        sID_Filtro = "1"
                    End If
                End If

                ' After each saved note the panel, the grid and the value boxes are reset to
                ' blanks or zero, and DoEvents lets the form repaint, so the next note starts from
                ' empty boxes.
                Call LIMPAR_NotaFolhaPregao()
                tbDGrid2.Clear()
                Call PREENCHER_DataGrid()
                DGVFut.Refresh()
                My.Application.DoEvents()

                TBVrNegoc.Text = "" : LbVrNeg.Text = ""
                TBAjustePos.Text = "" : LbAjuPos.Text = ""
                TBAjusteDay.Text = "" : LbAjuDay.Text = ""
                TBIRRF.Text = "0,00" : TBIRRFDay.Text = "0,00"
                TBTaxaOpe.Text = "" : TBTaxaReg.Text = "" : TBTaxaEmo.Text = ""
                TBOutrosCu.Text = "" : TBISS.Text = "" : TBTotalDes.Text = "0,00"
                TBVrLiqNota.Text = "" : CBVrLiqNota.Text = ""
                TBControle.Text = "0,00" : LbContr.Text = "C" : LbDifer.Text = "Diferença"

                TBVrNegoc.Refresh() : LbVrNeg.Refresh()
                TBAjustePos.Refresh() : LbAjuPos.Refresh()
                TBAjusteDay.Refresh() : LbAjuDay.Refresh()
                TBIRRF.Refresh() : TBIRRFDay.Refresh()
                TBTaxaOpe.Refresh() : TBTaxaReg.Refresh() : TBTaxaEmo.Refresh()
                TBOutrosCu.Refresh() : TBISS.Refresh() : TBTotalDes.Refresh()
                TBVrLiqNota.Refresh() : CBVrLiqNota.Refresh() : TBControle.Refresh()
            End If

' Every page ends here. The panel is cleared unless the next page continues the same note.
L2:
            If sSimProxP = "nao" Then
                Call LIMPAR_PAINEL1()
            End If
        Next

        LbPosicao.Text = ""

        '' Zerar e Desocupar espaço das 3 tabelas principais: tbLido, tbNoFoPr e tbNotaFu (mantida)
        tbLido.Clear() : tbNoFoPr.Clear()

        ' Sorting, renumbering of repeated numbers, backup and the success message run only when
        ' at least one note was saved.
        If iCtFut > 0 Then
            Call ORDENAR_TABELA_NOTAS_FUTURO()
            ORDENAR_TABELA_OPERACOES()

            iCntNt2 = tbNotas2.Rows.Count

            DIFERENCIAR_AS_NOTAS_COM_NUMEROS_REPETIDOS()

            ORDENAR_TABELA_ITENS_ATIVOS()
            iCntPreF = tbLPrejF.Rows.Count   '' Contagem do futuro é independente da Bolsa de Ações!!!
            ' When tbLPrejF already has rows, LIMPAR_TABELAS_DE_RESULTADOS handles them. Otherwise
            ' the XML file is written directly.
            If iCntPreF > 0 Then  '. Zera, para adaptar à nova filtragem
                LIMPAR_TABELAS_DE_RESULTADOS()
            Else
                WRITE_XML_NO_ARQUIVO()
            End If

            sCrAtualizado = "nao" : FAZER_BACKUP()


            CBOXMERCADORIA_E_CBOXVENVIMENTO()

            TBoxNN.Focus()

            Dim sErr2 As String, iCnDez As Integer, iMx As Integer
            sErr2 = ""
            ' Provisional notes are counted by a leading "P" in tbNotaFu. One or more switches the
            ' closing message to the provisional warning, with separate singular and plural texts.
            If iCntNtFu > 0 Then
                iCnDez = 0
                For iMx = 0 To iCntNtFu - 1
                    If Strings.Left(tbNotaFu.Rows(iMx)(0).ToString, 1) = "P" Then
                        iCnDez = iCnDez + 1
                    End If
                Next
                If iCnDez = 1 Then
                    sErr2 = "A T E N Ç Ã O" & vbCrLf & _
                            "Dentre as notas registradas, há uma NOTA PROVISÓRIA" & _
                            ", cujo número foi modificado e começa com a letra " & Chr(34) & "P" & Chr(34) & ", a fim de sinalizá-la. " & vbCrLf & vbCrLf & _
                            "Como não foi possível filtrar todos os dados desta nota corretamente, você terá que consertar e/ou digitar os dados que faltam, copiando-os da nota em PDF." & vbCrLf & vbCrLf & _
                            "Muitas vezes você só precisa zerar a " & Chr(34) & "Diferença" & Chr(34) & " no final da nota."

                ElseIf iCnDez > 1 Then

                    sErr2 = "A T E N Ç Ã O" & vbCrLf & _
                            "Dentre as notas registradas, há " & iCnDez & " NOTAS PROVISÓRIAS" & _
                            ", cujos números foram modificados e começam com a letra " & Chr(34) & "P" & Chr(34) & ", a fim de sinalizá-las." & vbCrLf & vbCrLf & _
                            "Como não foi possível filtrar todos os dados destas notas corretamente, você terá que consertar e/ou digitar os dados que faltam, copiando-os da nota em PDF." & vbCrLf & vbCrLf & _
                            "Muitas vezes você só precisa zerar a " & Chr(34) & "Diferença" & Chr(34) & " no final da nota."

                End If
            End If
            If sErr2 = "" Then
                MsgBox("F I L T R A G E M   C O N C L U I D A" & vbCrLf & vbCrLf & _
                       "Salvou " & iCtFut & " nota(s) de corretagem, " & vbCrLf & vbCrLf & _
                       "Depois de inserir todas as notas do Exercício, verifique se existe operação com " & Chr(34) & "Opção do Mercado Futuro" & Chr(34) & " (" & Chr(34) & "O " & Chr(34) & _
                       "). Normalmente o programa detecta estes itens, pois tem 7 digitos, mas você poderá checar suas notas em .PDF e comparar os valores de " & Chr(34) & "Venda opção" & Chr(34) & " e " & Chr(34) & "Compra opção" & Chr(34) & _
                       ". Se estes valores estiverem igual a zero, indica que não há Opção." & vbCrLf & vbCrLf & _
                       "Se houver Opção que não foi detectada, acesse a nota por este mesmo formulário e modifique o nome do item. Você deverá colocar " & Chr(34) & "O " & Chr(34) & _
                       ",a letra mais um espaço no início, por exemplo: " & vbCrLf & _
                       "DOLHC8P  deverá ficar  O DOLHC8P. Observe também que uma Opção de Futuro têm o nome composto com 3 + 4 caracteres.", MsgBoxStyle.Information, "Filtrando dados")
            Else
                MsgBox("F I L T R A G E M   C O N C L U I D A" & vbCrLf & vbCrLf & _
                       "Salvou " & iCtFut & " nota(s) de corretagem, " & vbCrLf & vbCrLf & _
                       sErr2 & vbCrLf & vbCrLf & _
                       "Depois de consertar as notas, verifique se é preciso " & Chr(34) & "Adequar Itens/Ativos" & Chr(34) & ".", _
                       MsgBoxStyle.Information, "Filtrando dados - EXISTE NOTA PROVISÓRIA")
            End If

            Call VER_REGISTROS_LANCADOS()
        End If

        ' The note combo is refilled even when nothing was saved. Each skip category with a
        ' non-zero counter then gets its own box, listing the note numbers gathered in the second
        ' pass and the save loop.
        Call ALIMENTA_COMBOBOX_COM_NUM_DAS_NOTAS()

        If iCtSemOpe > 0 Then
            MsgBox("Não salvou " & iCtSemOpe & " nota(s) de corretagem, porque não achou operações na primeira página desta(s) nota(s)." & vbCrLf & vbCrLf & _
                   "É possível que, na hora de " & Chr(34) & "copiar-e-colar" & Chr(34) & ", não copiou integralmente a nota. Tente copiar uma a uma, abrindo o PDF e clicando em " & Chr(34) & "Editar" & Chr(34) & _
                    " e " & Chr(34) & "Selecionar tudo" & Chr(34) & "." & vbCrLf & vbCrLf & _
                   "RELAÇÃO DAS NOTAS" & vbCrLf & sSemOpe _
                   , MsgBoxStyle.Information, "Não localizou operações")
        End If

        If iCtAntg > 0 Then
            MsgBox("A data do pregão está com o ANO diferente de " & AnoExerc & ", em " & iCtAntg & " nota(s) de corretagem." & vbCrLf & vbCrLf & _
                   "RELAÇÃO DAS NOTAS COM ANO DIFERENTE" & vbCrLf & sAntiga _
                   , MsgBoxStyle.Information, "Ano diferente")
        End If

        If iCtRepe > 0 Then
            MsgBox("Não salvou " & iCtRepe & " nota(s) de corretagem, porque a(s) mesma(s) já está(ão) registrada(s)." & vbCrLf & vbCrLf & _
                    "RELAÇÃO DAS NOTAS REPETIDAS" & vbCrLf & _
                    sRepete & vbCrLf & vbCrLf & _
                   "Se você deseja substituí-las, primeiramente delete as notas que serão substituidas, em seguida clique em " & Chr(34) & "Filtrar dados" & Chr(34) & "." _
                   , MsgBoxStyle.Information, "Notas repetidas")
        End If
        If iCtAjuDu > 0 Then
            MsgBox("Há " & iCtAjuDu & " nota(s) com mais de um " & Chr(34) & "Ajuste de Posição" & Chr(34) & "." & vbCrLf & vbCrLf & _
                   "RELAÇÃO DAS NOTAS COM MAIS DE UM AJUSTE" & vbCrLf & sAjuDu _
                   , MsgBoxStyle.Information, "Nota com mais de um " & Chr(34) & "Ajuste" & Chr(34) & "  " & Chr(34) & "A" & Chr(34))
        End If
        If iCtSemErr > 0 Then
            MsgBox("Não salvou " & iCtSemErr & " nota(s) porque apresenta(m) erro de impressão nas linhas de operações." & vbCrLf & vbCrLf & _
                    "Você terá que digitar estas notas, porque elas não podem ser filtradas em razão de existir algum erro nas linhas das operações." & vbCrLf & vbCrLf & _
                    "Alternativamente você poderá tentar corrigir o arquivo de TEXTO, com extensão .txt, usando o Bloco de Notas; mas tenha cuidado para não alterar o layout padrão do arquivo. Depois de corrigir você poderá tentar " & Chr(34) & "Filtrar dados" & Chr(34) & " novamente." & vbCrLf & vbCrLf & _
                    "RELAÇÃO DAS NOTAS COM ERRO NAS LINHAS DAS OPERAÇÕES" & vbCrLf & sSemErr _
                    , MsgBoxStyle.Information, "Nota com erro de impressão")
        End If

        Call LIMPAR_PAINEL1()

        If iCntNtFu > 0 Then CBoxNNot.DroppedDown = True

' L3 is reached both by falling through after a finished run and by the On Error jump. Only a
' non-zero Err.Number shows the interruption message, which names the note that sNNota held when
' the error occurred.
L3:
        If Err.Number <> 0 Then

            Err.Clear()
            MsgBox("FILTRAGEM INTERROMPIDA NA NOTA DE Nº " & sNNota & vbCrLf & _
                   "Talvez você tenha que corrigir seu arquivo de texto, txt. Acesse a pasta de TaltaZo e abra o arquivo com o " & Chr(34) & "Bloco de Notas" & Chr(34) & "." & vbCrLf & TBoxArquivo.Text() & vbCrLf & vbCrLf & _
                   "Você pode clicar no botão " & Chr(34) & "VER LINHAS do Arquivo de Texto" & Chr(34) & " e examinar." & vbCrLf & vbCrLf & _
                   "Cada página da nota deve ter o título " & Chr(34) & "NOTA DE CORRETAGEM" & Chr(34) & "." & vbCrLf & vbCrLf & _
                   "EXEMPLO DE OPERAÇÃO FUTURO  (podendo estar na ordem inversa):" & vbCrLf & _
                   "C/V Mercadoria Vencimento Quantidade Preço/Ajuste TipoNegócio Vlr.Opera./Ajuste D/C Tx.Oper" & vbCrLf & vbCrLf & _
                   "Procure o que pode ter interrompido a filtragem das operações.  Veja se há alguma palavra, ou elemento estranho: @, #, *, ou %C, etc.", MsgBoxStyle.Information, "Não filtrou dados")
        Else

        End If

    End Sub

End Class
