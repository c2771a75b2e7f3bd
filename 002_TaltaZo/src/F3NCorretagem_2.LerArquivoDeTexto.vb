' Reads a brokerage-note text file named in TBoxArquivo and normalizes every line. Each kept line
' goes into tbLido with a running zero-based index. Each note gets one row in tbNoFoPr, holding
' the index of its NOTA DE CORRETAGEM line and the first and last operation lines found for it. A
' line counts as an operation when it has the right mix of token kinds (C/V/D letters, numbers,
' money values, a trade-type word and possibly a date) and one of its free words contains a code
' from tbObjeMF; month letters are checked against tbLetras. The counter estadoOper carries state
' from line to line and decides when a line is held back and when a note's row is closed. The
' caller gets the text continuar or abortar, and when sF is sim the result is also validated, with
' a message box explaining the first problem found.
Imports System.IO
Imports System.Text

Partial Public Class F3NCorretagem_2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns continuar when the tables were filled. Returns abortar when the file is missing,
    ''' when no line was kept or, with sF equal to sim, when a validation fails. The tables are
    ''' cleared first and stay filled when a later check aborts, so callers must rely on the return
    ''' value, not on row counts. sF is only compared with the text sim; any other value skips the
    ''' Bovespa, note-title, operation and expiry checks.
    ''' </summary>
    Private Function ALIMENTAR_TABELA_tbLido_E_tbNoFoPr(ByVal sF) As String
        ' XXXXXXXXXXXXXXXXXXXXX PREPARAR OS FILTROS XXXXXXXXXXXXXXXXXXXXX
        ' Nesta FUnção iremos completar as tabelas tbLido e tbNoFoPr, que tb filtrados
        ALIMENTAR_TABELA_tbLido_E_tbNoFoPr = "continuar"
        ' Both tables and their counters start empty, so a second call with another file does not
        ' append to the previous result.
        tbLido.Clear()
        tbNoFoPr.Clear()
        iCntLido = 0
        iCnNoFoP = 0
        ' sLNORMAL and sQVemPri are form-level fields. sQVemPri records whether a note title or an
        ' operation line came first in this file, and that choice changes how tbNoFoPr rows are
        ' closed.
        sLNORMAL = ""
        sQVemPri = ""
        ' qtdCV, qtdDin, qtdTexto and qtdNum count token kinds on the current line, and linhaData
        ' stays -1 until a date token is seen. estadoOper persists across lines: it is set to 1 on
        ' an operation line and raised to 2 before the next line. It becomes 3 on the first
        ' following non-operation line and returns to 0 on the second.
        Dim qtdCV, qtdDin, qtdTexto, qtdNum, estadoOper, linhaData As Integer
        ' qtdSemVenc counts operations marked Sem-Data-Venc. R17quanti counts the operation lines
        ' of the current block so that the first one can be recognized.
        Dim nObjeto, qtdSemVenc, R17quanti As Integer
        Dim sBovespa, achouLetra, achouNDA, achouOper, anoVenc As String
        Dim linhaTxt As String = ""
        estadoOper = 0
        sBovespa = "nao"
        qtdSemVenc = 0
        ' Comma-separated tbLido indices of the lines marked Sem-Data-Venc, shown in the last
        ' validation message.
        Dim linhasSDTVENC As String = ""

        ' One tag per word of the current line: Num, Din, a C/V/D letter, NDA, DATA, Objeto or
        ' empty. The 12 slots match the 12-word limit applied below.
        Dim linha(11) As String
        qtdTexto = 0 : qtdNum = 0 : qtdDin = 0 : qtdCV = 0 : linhaData = -1

        Dim conteudoObjeto As String = ""

        ' Início dos filtros:
        Dim linhaArr() As String
        Dim novaLinha, sObjeStr, conteudoLetra, Letra_coo_ver As String
        Dim hojeLetra As String = ""
        novaLinha = ""
        achouLetra = "nao"
        Letra_coo_ver = ""
        anoVenc = ""
        sObjeStr = ""
        conteudoLetra = ""
        nObjeto = -1
        achouOper = "nao"
        ' Read once per call, so the codes in tbObjeMF must already be loaded when this runs.
        iCnObjet = tbObjeMF.Rows.Count
        ' Row template for tbNoFoPr. Slot 0 is the title line index, slot 7 the first operation
        ' index and slot 8 the last one. Only these three are reset after a row is added, so the
        ' other slots carry into every row.
        Dim oArq(9) As String
        R17quanti = 0

        ''''''''''''''''''''' SE NÃO EXISTE O ARQUIVO ''''''''''''''''''''''''''''''
        If Not File.Exists(TBoxArquivo.Text) Then
            MsgBox("Não existe o arquivo na pasta que você informou. ", vbInformation, "erro encontrado: 6")
            ALIMENTAR_TABELA_tbLido_E_tbNoFoPr = "abortar"
            Exit Function
        End If
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        Dim srLeitor As New StreamReader(TBoxArquivo.Text, Encoding.Default)
        ' Slots 1 and 3 get fixed values once and are never changed, so every note row repeats
        ' them.
        oArq(0) = ""
        oArq(1) = "NC"
        oArq(2) = ""
        oArq(3) = "1"
        oArq(4) = ""
        oArq(5) = ""
        oArq(6) = ""
        oArq(7) = ""
        oArq(8) = ""
        oArq(9) = ""
        ' Index the next line written to tbLido will get. The indices stored in oArq and
        ' linhasSDTVENC come from it, so they point to tbLido rows, not to physical lines of the
        ' file.
        Dim ctLin As Integer = 0
        While srLeitor.EndOfStream <> True
            linhaTxt = srLeitor.ReadLine()
            ' Only lines that are empty as read are skipped. A line of spaces becomes empty after
            ' Trim and is normally still stored, as empty text, by the add at the end of the loop.
            If linhaTxt = "" Then ' nao considera outras linhas em brancos
                Continue While
            End If

            linhaTxt = linhaTxt.Trim()
            linhaTxt = UCase(linhaTxt)
            ' The market test runs on the upper-cased text before accents are mapped and uses
            ' substring search, so any word containing SOMA, for instance, also sets sBovespa. The
            ' flag matters only for the sF validation at the end.
            If InStr(linhaTxt, "BOVESPA") > 0 Or InStr(linhaTxt, "BVSP") > 0 Or InStr(linhaTxt, "SOMA") > 0 Or InStr(linhaTxt, "BM&FBOVE") > 0 Then
                sBovespa = "sim"
            End If
            ' Accented capitals are mapped to plain letters so that later comparisons, such as
            ' with LEILAO, do not depend on accents in the file. Only the letters listed here are
            ' mapped.
            linhaTxt = linhaTxt.Replace("Ã", "A")
            linhaTxt = linhaTxt.Replace("Á", "A")
            linhaTxt = linhaTxt.Replace("À", "A")
            linhaTxt = linhaTxt.Replace("É", "E")
            linhaTxt = linhaTxt.Replace("Ê", "E")
            linhaTxt = linhaTxt.Replace("Ë", "E")
            linhaTxt = linhaTxt.Replace("Í", "I")
            linhaTxt = linhaTxt.Replace("Õ", "O")
            linhaTxt = linhaTxt.Replace("Ó", "O")
            linhaTxt = linhaTxt.Replace("Ö", "O")
            linhaTxt = linhaTxt.Replace("Ú", "U")
            linhaTxt = linhaTxt.Replace("Ç", "C")
            ' Pipes become spaces, and two passes of pair replacement shrink runs of up to four
            ' spaces to one. Longer runs can leave a double space, which produces an empty word in
            ' the word count below.
            linhaTxt = linhaTxt.Replace("|", " ")
            linhaTxt = linhaTxt.Replace("  ", " ")
            linhaTxt = linhaTxt.Replace("  ", " ")
            ' Trade-type variants are rewritten to the fixed words NORMAL, DAYTRADE and AJUPOS
            ' that the classifier looks for.
            linhaTxt = linhaTxt.Replace("AJUSTE ", "AJUPOS ")
            linhaTxt = linhaTxt.Replace("AJU ", "AJUPOS ")
            ' Order matters here: DAY TRADE must become DAYTRADE before the generic space-TRADE
            ' rule, which would otherwise turn it into DAY NORMAL.
            linhaTxt = linhaTxt.Replace("DAY TRADE", "DAYTRADE")
            linhaTxt = linhaTxt.Replace("LEILAO", "NORMAL")
            linhaTxt = linhaTxt.Replace(" TRADE", " NORMAL")
            linhaTxt = linhaTxt.Replace("NOR ", "NORMAL ")
            ' Joining the plus sign to OUTROS removes one word from that line, which can move it
            ' into or out of the 8-to-12-word window.
            linhaTxt = linhaTxt.Replace("+ OUTROS CUSTOS", "+OUTROS CUSTOS")
            ' A line starting with BOVESPA C or BOVESPA V gets the prefix 1-, so its first word
            ' becomes 1-BOVESPA while the word count stays the same.
            If Microsoft.VisualBasic.Left(linhaTxt, 10) = "BOVESPA C " Or Microsoft.VisualBasic.Left(linhaTxt, 10) = "BOVESPA V " Then
                linhaTxt = "1-" + linhaTxt
            End If

            ' Only per-line results are reset here. estadoOper, conteudoObjeto, R17quanti and the
            ' oArq slots carry across lines.
            novaLinha = ""
            achouNDA = "nao"
            qtdTexto = 0 : qtdNum = 0 : qtdDin = 0 : qtdCV = 0 : linhaData = -1
            Letra_coo_ver = ""
            anoVenc = ""
            sObjeStr = ""
            nObjeto = -1
            conteudoLetra = ""

            ' Only a line that begins with the title counts as a note start. A line still held by
            ' the operation state is written first, then the previous note's row is added if one
            ' is open. After that, oArq(0) takes the index this title line will get at the add at
            ' the end of the loop.
            If InStr(linhaTxt, "NOTA DE CORRETAGEM") = 1 Then
                If sQVemPri = "" Then
                    sQVemPri = "NOTA DE CORRETAGEM"
                End If
                If conteudoObjeto <> "" Then
                    tbLido.Rows.Add(ctLin, conteudoObjeto)
                    ctLin = ctLin + 1
                    conteudoObjeto = ""
                End If
                estadoOper = 0
                R17quanti = 0
                If oArq(0) <> "" Then
                    tbNoFoPr.Rows.Add(oArq)
                    oArq(0) = ""
                    oArq(7) = ""
                    oArq(8) = ""
                End If
                ' Example: if 40 lines have been written so far, the title becomes tbLido row 40
                ' and oArq(0) is 40.
                oArq(0) = ctLin


                ' When an operation came before any title, each title closes the operations before
                ' it: the row is added at once with oArq(7) and oArq(8) from those operations. In
                ' this layout oArq(0) is empty again right away, so the adds at state 3 and after
                ' the loop do not fire.
                If sQVemPri = "OPERACAO" Then
                    tbNoFoPr.Rows.Add(oArq)
                    oArq(0) = ""
                    oArq(7) = ""
                    oArq(8) = ""
                End If

            Else


                ' Words are counted before @, % and # are removed and spaces collapsed. Only lines
                ' of 8 to 12 words as they stand are classified; other lines go straight to the
                ' state handling.
                Dim Vai_linhaArr() As String = linhaTxt.Split(" ")
                Dim num_palavras As Integer = Vai_linhaArr.Count()
                Vai_linhaArr = Nothing
                Dim linhaArray() As String
                Dim nAchEs As Integer

                ' The empty Then makes this an inverted test: classification happens only in the
                ' Else branch.
                If num_palavras < 8 Or num_palavras > 12 Then
                Else


                    If InStr(linhaTxt, "@") > 0 Then
                        linhaTxt = linhaTxt.Replace("@", "")
                    End If
                    If InStr(linhaTxt, "%") > 0 Then
                        linhaTxt = linhaTxt.Replace("%", "")
                    End If
                    If InStr(linhaTxt, "#") > 0 Then
                        linhaTxt = linhaTxt.Replace("#", "")
                    End If
                    If InStr(linhaTxt, "  ") > 0 Then
                        linhaTxt = linhaTxt.Replace("  ", " ")
                    End If
                    ' Removing characters never adds spaces, so nAchEs is at most num_palavras,
                    ' and linha(0) to linha(11) cover every word.
                    linhaArray = linhaTxt.Split(" ")
                    nAchEs = linhaArray.Count()
                    Dim ny As Integer = 0
                    ' Tags are cleared for each classified line, because the objeto search treats
                    ' any tagged slot as a claimed word.
                    Do
                        linha(ny) = ""
                        ny = ny + 1
                    Loop Until ny > 11

                    For nx = 0 To nAchEs - 1
                        hojeLetra = linhaArray(nx)

                        ' Numeric words are tagged Num, or Din when the third character from the
                        ' end is a comma, meaning exactly two decimals. For example, 2,20 and 1,00
                        ' are Din, while 70.050,0000 is Num. IsNumeric uses the current culture,
                        ' so whether such values count as numbers depends on it.
                        If IsNumeric(hojeLetra) Then
                            qtdNum = qtdNum + 1
                            linha(nx) = "Num"
                            If Mid(Microsoft.VisualBasic.Right(hojeLetra, 3), 1, 1) = "," Then
                                qtdDin = qtdDin + 1
                                linha(nx) = "Din"
                            End If
                        Else
                            qtdTexto = qtdTexto + 1

                            ' C, V and D are counted together. In the sample operation shown in
                            ' the messages below, one letter comes from the C/V column and one
                            ' from the D/C column, giving the required count of 2.
                            If hojeLetra = "C" Or hojeLetra = "V" Or hojeLetra = "D" Then
                                qtdCV = qtdCV + 1
                                linha(nx) = hojeLetra

                            ElseIf achouNDA = "nao" AndAlso (hojeLetra = "NORMAL" Or hojeLetra = "DAYTRADE" Or hojeLetra = "AJUPOS" Or InStr(hojeLetra, "LIQ") > 0) Then
                                achouNDA = "sim"
                                linha(nx) = "NDA"

                            ElseIf linhaData = -1 Then

                                If IsDate(hojeLetra) Then
                                    linhaData = ctLin
                                    linha(nx) = "DATA"
                                End If
                            End If
                        End If
                    Next


                    ' An operation needs exactly two C/V/D letters, exactly two money values and a
                    ' trade-type word. Without a date, more than three text words are needed; with
                    ' a date, more than four, because the date counts as text. Example: C OZ1 1
                    ' 112,0000 NORMAL 27.972,00 D 5,59 has C and D, 27.972,00 and 5,59, NORMAL,
                    ' and the text words C, OZ1, NORMAL and D, so it enters this undated search.
                    If linhaData = -1 Then
                        If qtdTexto > 3 And qtdCV = 2 And qtdDin = 2 And achouNDA = "sim" Then
                            ' aqui não achou data, mas acha objeto, e já tem nda, laiz, js, sc, preço, qtd
                            ' e achar o objeto quer dizer que esta linha tem objeto a ser tratada; o mesmo se deve fazer na linha acima, com data

                            For nx = 0 To nAchEs - 1
                                ' Tagged words are skipped, so the objeto is searched only among
                                ' words that are not numbers, C/V/D letters, the trade type or the
                                ' date.
                                If linha(nx) <> "" Then Continue For

                                hojeLetra = linhaArray(nx)

                                ' Each free word of 3 or more characters is tested against the
                                ' codes in tbObjeMF, in table order, by substring. The first code
                                ' found inside the word wins.
                                If Len(hojeLetra) >= 3 Then
                                    For nOb = 0 To iCnObjet - 1
                                        If InStr(hojeLetra, tbObjeMF.Rows(nOb).Item(0).ToString) > 0 Then

                                            ' Dashes are removed and the cleaned word is stored in
                                            ' linhaArray. It reaches linhaTxt only when the line
                                            ' is rebuilt from linhaArray in one of the joins
                                            ' below.
                                            hojeLetra = hojeLetra.Replace("-", "")
                                            linhaArray(nx) = hojeLetra

                                            linha(nx) = "Objeto"
                                            nObjeto = nx
                                            achouOper = "sim"
                                            ' estadoOper = 1 is what marks this line as an
                                            ' operation for the state handling after
                                            ' classification.
                                            estadoOper = 1
                                            sObjeStr = tbObjeMF.Rows(nOb).Item(0).ToString
                                            ' Position decides how the marker is placed. An objeto
                                            ' among the first four words sets sLNORMAL to sim, and
                                            ' the expiry marker is later inserted after it.
                                            ' Otherwise sLNORMAL is nao and the backward rebuild
                                            ' is used.
                                            If nx < 4 Then
                                                sLNORMAL = "sim"
                                                ' For OZ1 written alone, a number right after it
                                                ' marks a spot trade. Example: in C OZ1 1 112,0000
                                                ' ... the next word 1 is numeric, so conteudoLetra
                                                ' is AVISTA and the line later becomes C OZ1 AVISTA
                                                ' 1 112,0000 NORMAL 27.972,00 D 5,59.
                                                If sObjeStr = "OZ1" Then
                                                    If Len(hojeLetra) = 3 Then
                                                        If IsNumeric(linhaArray(nx + 1)) Then
                                                            conteudoLetra = "AVISTA"
                                                        ElseIf Len(linhaArray(nx + 1)) > 2 Then
                                                            ' A separate next word of 3 or more characters is
                                                            ' read as a letter plus a two-digit year; for
                                                            ' example, M10 gives M and 10. The letter is
                                                            ' searched in column 1 of rows 0 to 11 of tbLetras.
                                                            ' On a match, the line is marked Sem-Data-Venc when
                                                            ' the year is numeric, and the two words are joined.
                                                            Letra_coo_ver = Microsoft.VisualBasic.Left(linhaArray(nx + 1), 1)
                                                            anoVenc = Mid(linhaArray(nx + 1), 2, 2)
                                                            achouLetra = "nao"
                                                            For nz = 0 To 11
                                                                If Letra_coo_ver = tbLetras.Rows(nz).Item(1).ToString Then
                                                                    achouLetra = "sim"
                                                                    If IsNumeric(anoVenc) Then
                                                                        conteudoLetra = "Sem-Data-Venc"
                                                                    End If
                                                                    ' The forward rebuild copies the words and, at the
                                                                    ' objeto position, glues the next word to it and
                                                                    ' advances nj past it. Example: if WIN is a code in
                                                                    ' tbObjeMF, C WIN M10 1 ... becomes C WINM10 1 ...,
                                                                    ' and nObjeto still points at the joined word.
                                                                    novaLinha = linhaArray(0)
                                                                    For nj = 1 To nAchEs - 1
                                                                        If nj = nx Then
                                                                            novaLinha = novaLinha + " " + linhaArray(nj) + linhaArray(nj + 1)
                                                                            nj = nj + 1
                                                                        Else
                                                                            novaLinha = novaLinha + " " + linhaArray(nj)
                                                                        End If
                                                                    Next
                                                                    linhaTxt = novaLinha
                                                                    novaLinha = ""
                                                                    ' Setting nz to 11 ends the letter search after the
                                                                    ' first match.
                                                                    nz = 11
                                                                End If
                                                            Next
                                                            ' An unknown letter, or a next word shorter than 3
                                                            ' characters, also marks the line Sem-Data-Venc, but
                                                            ' without joining.
                                                            If achouLetra = "nao" Then
                                                                conteudoLetra = "Sem-Data-Venc"
                                                            End If
                                                        Else
                                                            conteudoLetra = "Sem-Data-Venc"
                                                        End If
                                                    ElseIf Len(hojeLetra) > 5 Then
                                                        Letra_coo_ver = Mid(hojeLetra, 4, 1)
                                                        anoVenc = Mid(hojeLetra, 5, 2)
                                                        achouLetra = "nao"
                                                        For nz = 0 To 11
                                                            If Letra_coo_ver = tbLetras.Rows(nz).Item(1).ToString Then
                                                                achouLetra = "sim"
                                                                If IsNumeric(anoVenc) Then
                                                                    conteudoLetra = "Sem-Data-Venc"
                                                                End If
                                                                nz = 11
                                                            End If
                                                        Next
                                                        If achouLetra = "nao" Then
                                                            conteudoLetra = "Sem-Data-Venc"
                                                        End If
                                                    End If
                                                Else
                                                    ' Other codes follow the same rules without the spot
                                                    ' case. A 3-character word is checked with the word
                                                    ' after it, a word of 6 or more characters with its
                                                    ' own characters 4 to 6, and a word of 4 or 5
                                                    ' characters gets no marker.
                                                    If Len(hojeLetra) = 3 Then
                                                        If Len(linhaArray(nx + 1)) > 2 Then
                                                            Letra_coo_ver = Microsoft.VisualBasic.Left(linhaArray(nx + 1), 1)
                                                            anoVenc = Mid(linhaArray(nx + 1), 2, 2)
                                                            achouLetra = "nao"
                                                            For nz = 0 To 11
                                                                If Letra_coo_ver = tbLetras.Rows(nz).Item(1).ToString Then
                                                                    achouLetra = "sim"
                                                                    If IsNumeric(anoVenc) Then
                                                                        conteudoLetra = "Sem-Data-Venc"
                                                                    End If
                                                                    novaLinha = linhaArray(0)
                                                                    For nj = 1 To nAchEs - 1
                                                                        If nj = nx Then
                                                                            novaLinha = novaLinha + " " + linhaArray(nj) + linhaArray(nj + 1)
                                                                            nj = nj + 1
                                                                        Else
                                                                            novaLinha = novaLinha + " " + linhaArray(nj)
                                                                        End If
                                                                    Next
                                                                    linhaTxt = novaLinha
                                                                    novaLinha = ""
                                                                    nz = 11
                                                                End If
                                                            Next
                                                            If achouLetra = "nao" Then
                                                                conteudoLetra = "Sem-Data-Venc"
                                                            End If
                                                        Else
                                                            conteudoLetra = "Sem-Data-Venc"
                                                        End If
                                                    ElseIf Len(hojeLetra) > 3 Then ' serve para excluir, por ex. C MOD6 
                                                        If Len(hojeLetra) > 5 Then
                                                            Letra_coo_ver = Mid(hojeLetra, 4, 1)
                                                            anoVenc = Mid(hojeLetra, 5, 2)
                                                            achouLetra = "nao"
                                                            For nz = 0 To 11
                                                                If Letra_coo_ver = tbLetras.Rows(nz).Item(1).ToString Then
                                                                    achouLetra = "sim"
                                                                    If IsNumeric(anoVenc) Then
                                                                        conteudoLetra = "Sem-Data-Venc"
                                                                    End If
                                                                    nz = 11
                                                                End If
                                                            Next
                                                            If achouLetra = "nao" Then
                                                                conteudoLetra = "Sem-Data-Venc"
                                                            End If
                                                        End If
                                                    End If
                                                End If
                                            Else
                                                ' aqui sLNORMAL é não porque objeto não está no começo.
                                                sLNORMAL = "nao"
                                                ' For OZ1 at position 4 or later, the spot test
                                                ' looks at the word before it. On AVISTA, nObjeto
                                                ' moves one place right, so the backward insert
                                                ' below puts AVISTA between OZ1 and the word after
                                                ' it.
                                                If sObjeStr = "OZ1" Then
                                                    linha(nx) = "Objeto"
                                                    nObjeto = nx
                                                    If Len(hojeLetra) = 3 Then
                                                        If IsNumeric(linhaArray(nx - 1)) Then
                                                            conteudoLetra = "AVISTA"
                                                            nObjeto = nObjeto + 1
                                                        ElseIf Len(linhaArray(nx + 1)) > 2 Then
                                                            Letra_coo_ver = Microsoft.VisualBasic.Left(linhaArray(nx + 1), 1)
                                                            anoVenc = Mid(linhaArray(nx + 1), 2, 2)
                                                            achouLetra = "nao"
                                                            For nz = 0 To 11
                                                                If Letra_coo_ver = tbLetras.Rows(nz).Item(1).ToString Then
                                                                    achouLetra = "sim"
                                                                    If IsNumeric(anoVenc) Then
                                                                        conteudoLetra = "Sem-Data-Venc"
                                                                    End If
                                                                    ' The backward rebuild starts from the last word and
                                                                    ' walks toward the first. When it reaches the word
                                                                    ' after the objeto, it glues the objeto in front of
                                                                    ' it and skips the objeto, so the joined word keeps
                                                                    ' reading order and index nx.
                                                                    novaLinha = linhaArray(nAchEs - 1)
                                                                    For nj = nAchEs - 2 To 0 Step -1
                                                                        If nj = nx + 1 Then
                                                                            novaLinha = linhaArray(nj - 1) + linhaArray(nj) + " " + novaLinha
                                                                            nj = nj - 1
                                                                        Else
                                                                            novaLinha = linhaArray(nj) + " " + novaLinha
                                                                        End If
                                                                    Next
                                                                    linhaTxt = novaLinha
                                                                    novaLinha = ""
                                                                    nz = 11
                                                                End If
                                                            Next
                                                            If achouLetra = "nao" Then
                                                                conteudoLetra = "Sem-Data-Venc"
                                                            End If
                                                        Else
                                                            conteudoLetra = "Sem-Data-Venc"
                                                        End If
                                                    ElseIf Len(hojeLetra) > 5 Then
                                                        Letra_coo_ver = Mid(hojeLetra, 4, 1)
                                                        anoVenc = Mid(hojeLetra, 5, 2)
                                                        achouLetra = "nao"
                                                        For nz = 0 To 11
                                                            If Letra_coo_ver = tbLetras.Rows(nz).Item(1).ToString Then
                                                                achouLetra = "sim"
                                                                If IsNumeric(anoVenc) Then
                                                                    conteudoLetra = "Sem-Data-Venc"
                                                                End If
                                                                nz = 11
                                                            End If
                                                        Next
                                                        If achouLetra = "nao" Then
                                                            conteudoLetra = "Sem-Data-Venc"
                                                        End If
                                                    End If
                                                Else
                                                    ' Same rules as for other codes at the start of the
                                                    ' line, but the words are joined with the backward
                                                    ' rebuild.
                                                    If Len(hojeLetra) = 3 Then
                                                        If Len(linhaArray(nx + 1)) > 2 Then
                                                            Letra_coo_ver = Microsoft.VisualBasic.Left(linhaArray(nx + 1), 1)
                                                            anoVenc = Mid(linhaArray(nx + 1), 2, 2)
                                                            achouLetra = "nao"
                                                            For nz = 0 To 11
                                                                If Letra_coo_ver = tbLetras.Rows(nz).Item(1).ToString Then
                                                                    achouLetra = "sim"
                                                                    If IsNumeric(anoVenc) Then
                                                                        conteudoLetra = "Sem-Data-Venc"
                                                                    End If
                                                                    novaLinha = linhaArray(nAchEs - 1)
                                                                    For nj = nAchEs - 2 To 0 Step -1
                                                                        If nj = nx + 1 Then
                                                                            novaLinha = linhaArray(nj - 1) + linhaArray(nj) + " " + novaLinha
                                                                            nj = nj - 1
                                                                        Else
                                                                            novaLinha = linhaArray(nj) + " " + novaLinha
                                                                        End If
                                                                    Next
                                                                    linhaTxt = novaLinha
                                                                    novaLinha = ""
                                                                    nz = 11
                                                                End If
                                                            Next
                                                            If achouLetra = "nao" Then
                                                                conteudoLetra = "Sem-Data-Venc"
                                                            End If
                                                        Else
                                                            conteudoLetra = "Sem-Data-Venc"
                                                        End If
                                                    ElseIf Len(hojeLetra) > 3 Then ' serve para excluir, por ex. C MOD6 
                                                        If Len(hojeLetra) > 5 Then
                                                            Letra_coo_ver = Mid(hojeLetra, 4, 1)
                                                            anoVenc = Mid(hojeLetra, 5, 2)
                                                            achouLetra = "nao"
                                                            For nz = 0 To 11
                                                                If Letra_coo_ver = tbLetras.Rows(nz).Item(1).ToString Then
                                                                    achouLetra = "sim"
                                                                    If IsNumeric(anoVenc) Then
                                                                        conteudoLetra = "Sem-Data-Venc"
                                                                    End If
                                                                    nz = 11
                                                                End If
                                                            Next
                                                            If achouLetra = "nao" Then
                                                                conteudoLetra = "Sem-Data-Venc"
                                                            End If
                                                        End If
                                                    End If
                                                End If
                                            End If
                                            ' Forcing both loop counters to their end values stops
                                            ' the code search and the word scan, so only one
                                            ' objeto per line is taken.
                                            nOb = iCnObjet - 1
                                            nx = nAchEs - 1
                                        End If
                                    Next
                                End If
                            Next


                        End If
                    Else
                        ' With a date present, no expiry marker is set; this branch only joins a
                        ' code with a letter-year word written apart from it.
                        If qtdTexto > 4 And qtdCV = 2 And qtdDin = 2 And achouNDA = "sim" Then
                            ' aqui já achou a data, os C/V, o preço e qtd,
                            ' e achar o objeto quer dizer que esta linha tem objeto a ser tratada; o mesmo se deve fazer na linha acima, que tem data

                            For nx = 0 To nAchEs - 1
                                If linha(nx) <> "" Then Continue For

                                hojeLetra = linhaArray(nx)

                                If Len(hojeLetra) >= 3 Then
                                    For nOb = 0 To iCnObjet - 1
                                        If InStr(hojeLetra, tbObjeMF.Rows(nOb).Item(0).ToString) > 0 Then

                                            hojeLetra = hojeLetra.Replace("-", "")
                                            linhaArray(nx) = hojeLetra

                                            linha(nx) = "Objeto"
                                            nObjeto = nx
                                            achouOper = "sim"
                                            estadoOper = 1
                                            sObjeStr = tbObjeMF.Rows(nOb).Item(0).ToString
                                            ' At the start of the line, a 3-character code is
                                            ' joined to a following word whose first letter is in
                                            ' tbLetras, using the same forward rebuild as above.
                                            If nx < 4 Then
                                                sLNORMAL = "sim"
                                                If Len(hojeLetra) = 3 Then
                                                    If Len(linhaArray(nx + 1)) > 2 Then
                                                        Letra_coo_ver = Microsoft.VisualBasic.Left(linhaArray(nx + 1), 1)
                                                        For nz = 0 To 11
                                                            If Letra_coo_ver = tbLetras.Rows(nz).Item(1).ToString Then
                                                                novaLinha = linhaArray(0)
                                                                For nj = 1 To nAchEs - 1
                                                                    If nj = nx Then
                                                                        novaLinha = novaLinha + " " + linhaArray(nj) + linhaArray(nj + 1)
                                                                        nj = nj + 1
                                                                    Else
                                                                        novaLinha = novaLinha + " " + linhaArray(nj)
                                                                    End If
                                                                Next
                                                                linhaTxt = novaLinha
                                                                novaLinha = ""
                                                                nz = 11
                                                            End If
                                                        Next

                                                    End If
                                                End If
                                            Else
                                                ' aqui sLNORMAL é não porque objeto não está no começo.
                                                sLNORMAL = "nao"
                                                ' Later in the line, the letter-year word is looked
                                                ' for before the code, and the backward rebuild puts
                                                ' the code first. For example, ... M10 WIN ...
                                                ' becomes ... WINM10 ....
                                                If Len(hojeLetra) = 3 Then
                                                    If Len(linhaArray(nx - 1)) > 2 Then
                                                        Letra_coo_ver = Microsoft.VisualBasic.Left(linhaArray(nx - 1), 1)
                                                        For nz = 0 To 11
                                                            If Letra_coo_ver = tbLetras.Rows(nz).Item(1).ToString Then
                                                                novaLinha = linhaArray(nAchEs - 1)
                                                                For nj = nAchEs - 2 To 0 Step -1
                                                                    If nj = nx Then
                                                                        novaLinha = linhaArray(nj) + linhaArray(nj - 1) + " " + novaLinha
                                                                        nj = nj - 1
                                                                    Else
                                                                        novaLinha = linhaArray(nj) + " " + novaLinha
                                                                    End If
                                                                Next
                                                                linhaTxt = novaLinha
                                                                novaLinha = ""
                                                                nz = 11
                                                            End If
                                                        Next
                                                    End If
                                                End If
                                            End If
                                            nOb = iCnObjet - 1
                                            nx = nAchEs - 1
                                        End If
                                    Next
                                End If
                            Next


                        End If
                    End If
                End If

                linhaArray = Nothing
            End If
            ' The state handling runs for every line, classified or not; at this point estadoOper
            ' 1 means the current line is an operation.
            If estadoOper > 0 Then
                If estadoOper = 1 Then
                    ' The first operation seen before any title sets OPERACAO, which makes each
                    ' later title close the row for the operations above it.
                    If sQVemPri = "" Then
                        sQVemPri = "OPERACAO"
                    End If
                    estadoOper = estadoOper + 1
                    ' A new operation discards any line held from the previous block. The first
                    ' operation of a block sets oArq(7), and every operation updates oArq(8).
                    ' Example: operations written as rows 12, 13 and 14 leave oArq(7) = 12 and
                    ' oArq(8) = 14.
                    conteudoObjeto = ""
                    R17quanti = R17quanti + 1
                    If R17quanti = 1 Then
                        oArq(7) = ctLin
                    End If
                    oArq(8) = ctLin
                    ' Only undated operations can carry a marker. Lines marked Sem-Data-Venc are
                    ' counted and their indices listed, for example 12, 15; lines marked AVISTA
                    ' are not counted.
                    If linhaData = -1 Then
                        If conteudoLetra = "Sem-Data-Venc" Then
                            qtdSemVenc = qtdSemVenc + 1
                            If linhasSDTVENC = "" Then
                                linhasSDTVENC = ctLin
                            Else
                                linhasSDTVENC = linhasSDTVENC & ", " & ctLin
                            End If

                        End If

                        ' The marker is inserted as a new word next to the objeto. The joins above
                        ' never change the words before the objeto, so nObjeto still indexes it
                        ' here. Example: C WINM10 1 ... with nObjeto = 1 and sLNORMAL sim becomes
                        ' C WINM10 Sem-Data-Venc 1 .... With sLNORMAL nao, the marker goes before
                        ' the word at nObjeto.
                        If conteudoLetra <> "" Then
                            linhaArr = linhaTxt.Split(" ")
                            Dim num_palav As Integer = linhaArr.Count()
                            If sLNORMAL = "sim" Then
                                novaLinha = linhaArr(0)
                                For nj = 1 To num_palav - 1
                                    If nj = nObjeto Then
                                        novaLinha = novaLinha + " " + linhaArr(nj) + " " + conteudoLetra
                                    Else
                                        novaLinha = novaLinha + " " + linhaArr(nj)
                                    End If
                                Next
                            ElseIf sLNORMAL = "nao" Then
                                novaLinha = linhaArr(num_palav - 1)
                                For nj = num_palav - 2 To 0 Step -1
                                    If nj = nObjeto Then
                                        novaLinha = conteudoLetra + " " + linhaArr(nj) + " " + novaLinha
                                    Else
                                        novaLinha = linhaArr(nj) + " " + novaLinha
                                    End If
                                Next
                            End If
                            If novaLinha <> "" Then
                                linhaTxt = novaLinha
                                novaLinha = ""
                            End If
                            conteudoLetra = ""
                            linhaArr = Nothing
                        End If
                    End If
                ElseIf estadoOper = 2 Then
                    ' On the line after a block, the text is held in conteudoObjeto and not
                    ' written yet, because of Continue While. It is written just before the next
                    ' line if that line closes the block, and dropped if an operation follows. A
                    ' line with two C/V/D letters and two money values but no objeto is blanked
                    ' here and so never written.
                    estadoOper = estadoOper + 1
                    conteudoObjeto = linhaTxt
                    If qtdCV = 2 And qtdDin = 2 Then
                        conteudoObjeto = ""
                    End If
                    Continue While
                ElseIf estadoOper = 3 Then
                    ' The second line after a block closes it. The held line gets the next index,
                    ' the open note row is added when oArq(0) is set, and only then is the current
                    ' line written, so file order is kept.
                    estadoOper = 0
                    R17quanti = 0
                    If conteudoObjeto <> "" Then
                        tbLido.Rows.Add(ctLin, conteudoObjeto)
                        ctLin = ctLin + 1
                        conteudoObjeto = ""
                    End If
                    If oArq(0) <> "" Then
                        tbNoFoPr.Rows.Add(oArq)
                        oArq(0) = ""
                        oArq(7) = ""
                        oArq(8) = ""
                    End If
                End If
            End If
            ' Every line that reaches this point, titles and operations included, is written with
            ' the next index.
            tbLido.Rows.Add(ctLin, linhaTxt)
            ctLin = ctLin + 1
        End While

        ' The reader is closed before the checks, so the file is released before any message box
        ' appears.
        srLeitor.Close()

        ' A line still held from an operation is written after the last line read.
        If conteudoObjeto <> "" Then
            tbLido.Rows.Add(ctLin, conteudoObjeto)
            ctLin = ctLin + 1
            conteudoObjeto = ""
        End If

        ' A note still open at the end of the file gets its row here, with oArq(7) and oArq(8) as
        ' its last block left them.
        If oArq(0) <> "" Then
            tbNoFoPr.Rows.Add(oArq)
        End If

        ' The counts stay in form-level fields after the call returns.
        iCnNoFoP = tbNoFoPr.Rows.Count
        iCntLido = tbLido.Rows.Count

        ' This check runs whatever the value of sF.
        If iCntLido = 0 Then
            MsgBox("Nenhuma linha foi captada do arquivo TXT." & vbCrLf & vbCrLf _
                   & "Por favor, abra o arquivo de texto, .txt, e verifique seu conteúdo.", _
                   vbInformation, "Não achou o texto do arquivo TXT")
            ALIMENTAR_TABELA_tbLido_E_tbNoFoPr = "abortar"
            Exit Function
        End If

        ' Validation runs in a fixed order: Bovespa words, then no note rows, then no operations,
        ' then operations without expiry. The first failure shows its message and returns abortar.
        If sF = "sim" Then
            If sBovespa = "sim" Then
                MsgBox("Foi encontrada uma das seguintes palavras neste arquivo:" & vbCrLf & """BOVESPA"" " & _
                       "ou ""BVSP"" ou ""SOMA"" ou ""BM&FBOVE"", e isto sugere que as operações são da BOVESPA e não da BM&F." & vbCrLf & vbCrLf & _
                       "Por favor, clique ""VER LINHAS do Arquivo de Texto"", ou use o ""Formulário BOVESPA"" para inserir notas daquele mercado, " & _
                       "mas se não é nota de BOVESPA você precisa retirar aquelas palavras do arquivo de texto, .txt." & vbCrLf & vbCrLf & _
                       "Para isso, abra com o Bloco de Notas o arquivo " & TBoxArquivo.Text & "  e faça as correções necessárias.", _
                       vbInformation, "Não filtrou dados")
                ALIMENTAR_TABELA_tbLido_E_tbNoFoPr = "abortar"
                Exit Function
            End If

            ' Zero rows happens exactly when no line began with NOTA DE CORRETAGEM, because every
            ' row add needs oArq(0), which only a title line sets.
            If iCnNoFoP = 0 Then
                MsgBox("O título ""NOTA DE CORRETAGEM"" deve estar em cada página de nota, no início de uma linha, porém esta " & _
                       "linha não foi encontada no arquivo de texto .txt : " & TBoxArquivo.Text & vbCrLf & vbCrLf _
                       & "Você pode clicar no botão ""VER LINHAS do Arquivo de Texto""." _
                       & vbCrLf & vbCrLf & "Se você quer corrigir este problema, terá que ir na pasta onde o arquivo está, abrir o arquivo " & _
                       "com o ""Bloco de Notas"", e inserir uma linha com o título ""NOTA DE CORRETAGEM"", sem aspas, " & _
                       "em cada página de nota; entretanto é necessário que esta linha fique EXATAMENTE na mesma posição em cada página, " & _
                       "pois o programa faz a contagem de linhas para localizar os dados.", _
                       vbInformation, "Não achou o título ""NOTA DE CORRETAGEM""")
                ALIMENTAR_TABELA_tbLido_E_tbNoFoPr = "abortar"
                Exit Function
            End If

            ' achouOper is set by any objeto match, with or without a date on the line.
            If achouOper = "nao" Then
                MsgBox("Não foram encontradas linhas de operações do mercado FUTURO neste arquivo .txt." & vbCrLf & vbCrLf & _
                       "Use o ""Formulário BOVESPA"" se estas notas são daquele mercado." & vbCrLf & vbCrLf & _
                       "EXEMPLO DE OPERAÇÃO FUTURO  (raramente está em outra ordem):" _
                       & vbCrLf & "C/V Mercadoria Vencim. Quant. Preço/Ajuste TipoNegócio Vlr.Opera./Ajuste D/C Tx.Oper" _
                       & vbCrLf & vbCrLf & "V WINM10 16/06/2010 1 70.050,0000 NORMAL 2,20 C 1,00" & _
                       vbCrLf & vbCrLf & "Você pode clicar no botão ""VER LINHAS do Arquivo de Texto"", a fim de verificar " _
                       & "as operações da nota.", _
                       vbInformation, "Não filtrou dados")
                ALIMENTAR_TABELA_tbLido_E_tbNoFoPr = "abortar"
                Exit Function
            Else
                ' Operations marked Sem-Data-Venc stop the filtering, and the message lists their
                ' tbLido indices from linhasSDTVENC. Lines marked AVISTA pass.
                If qtdSemVenc > 0 Then
                    MsgBox("Há operações do mercado FUTURO sem Data de Vencimento, e você precisa consertá-las antes de ""Filtrar dados""." & _
                           vbCrLf & vbCrLf & "Veja a seguir quais são os campos de uma operação:" _
                           & vbCrLf & "C/V Mercadoria Vencim. Quant. Preço/Ajuste TipoNegócio Vlr.Opera./Ajuste D/C Tx.Oper" _
                           & vbCrLf & vbCrLf & "V WINM10 16/06/2010 1 70.050,0000 NORMAL 2,20 C 1,00" _
                           & vbCrLf & vbCrLf & "Se for ""OZ1"" (250 gr de ouro), e se for À VISTA, não há Vencimento; neste caso " & _
                           "o programa aceita a operação (não precisa consertar), mas acrescenta a palavra ""AVISTA"" no lugar da data." _
                           & vbCrLf & "Exemplo:    C OZ1 AVISTA 1 112,0000 NORMAL 27.972,00 D 5,59" & vbCrLf & vbCrLf _
                           & "Nos ativos onde há a LETRA do mês de vencimento, mas falta uma data correta, o programa adiciona as " & _
                           "palavras ""Sem-Data-Venc"", somente no visualizador das linhas. Nesta caso será necessário consertar a " & _
                           "operação sem data de vencimento no arquivo de texto." & vbCrLf & vbCrLf _
                           & "Você pode clicar no botão ""VER LINHAS do Arquivo de Texto"", a fim de verificar as operações da nota." _
                           & vbCrLf & vbCrLf & "Abaixo estão as linhas sem Datas de Vencimento - Total de linhas: " & qtdSemVenc & vbCrLf & linhasSDTVENC, _
                           vbInformation, "Não filtrou dados")
                    ALIMENTAR_TABELA_tbLido_E_tbNoFoPr = "abortar"
                    Exit Function
                End If
            End If
        End If
    End Function

End Class
