' Supports editing and importing brokerage notes on the F3NCorretagem form. btnApagarOper_Click
' removes the operation under the grid's current row from the note being edited, and for a plain
' row it first copies the values back into the entry controls. ALIMENTAR_TABELA_tbLido_E_tbNoFoPr
' reads a text file into two tables: tbLido holds one normalized line per row, and tbNoFoPr holds
' records built around each "NOTA DE CORRETAGEM" title that point at rows of tbLido.
' INVERTER_LINHA_OPERACAO splits one operation line into class-level fields. These methods share
' class-level state declared with the rest of the class, such as iCntTDG2, tbDGrid2, tbLido,
' tbNoFoPr and the sCompVen, sTipoMer and sItemAti group. The reader rewrites the exchange name of
' each operation line to "1-BOVESPA", which is also the string INVERTER_LINHA_OPERACAO returns
' when every field was filled.
Imports System
Imports System.Data.OleDb
Imports System.Security.Cryptography
Imports System.Text
Imports System.IO
Imports System.Text.RegularExpressions 'biblioteca para uso de Regex, expressões regulares
Imports System.Linq
Partial Public Class F3NCorretagem
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The For loop in btnApagarOper_Click declares its own a, so that loop reads and writes a
    ''' local variable rather than this field.
    ''' </summary>
    Private a As Integer

    ''' <summary>
    ''' Deletes from tbDGrid2 the row under DataGridView2.CurrentRow. If column 1 ends in a
    ''' three-digit code, the row is one of a linked pair and both rows are removed. Any other row
    ''' has its cells copied back into the entry controls first, so the operation can be edited and
    ''' added again. Afterwards the grid, the totals and the asset combo are rebuilt from the
    ''' changed table.
    ''' </summary>
    Private Sub btnApagarOper_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApagarOper.Click

        iCntTDG2 = tbDGrid2.Rows.Count
        If iCntTDG2 = 0 Then
            MsgBox("Não há itens nesta nota.  ", , "Apagar item ???")
            Exit Sub
        End If

        Dim i As Integer
        Dim sSim As String = "nao"

        ' Scans rows top to bottom and columns 0 to 7, and the first selected cell found ends both
        ' loops through sSim. Only the fact that a selection exists is used, because the loops
        ' below overwrite i.
        For a As Integer = 0 To iCntTDG2 - 1

            For b As Integer = 0 To 7
                If DataGridView2.Rows(a).Cells(b).Selected = True Then
                    i = a
                    sSim = "sim"
                    Exit For
                End If
            Next

            If sSim = "sim" Then
                Exit For
            End If
        Next

        If sSim = "nao" Then
            MsgBox("Clique em qualquer parte da linha, " & vbCrLf & vbCrLf & "e depois no botão " & "--> ""Apagar oper. selecionada"" ", MsgBoxStyle.Information, "Nenhuma linha foi selecionada")
            Exit Sub
        End If

        Try
            Dim sNC, sX As String
            Dim iCont3Ch As Integer
            Dim iRowIndexAtual As Integer
            sNC = ""
            sX = ""
            Dim iLinExerc, iLinTermo As Integer
            iLinExerc = 0
            iLinTermo = 0
            ' The row acted on is the current row. It can differ from the first selected row found
            ' above when cells in several rows are selected.
            iRowIndexAtual = DataGridView2.CurrentRow.Index

            If iRowIndexAtual > iCntTDG2 Then
                MsgBox("Nesta linha não há item. ")
                Exit Sub
            End If

            Dim sTTemp As String
            ' Column 1 holds the market type text, and upper-casing it lets the "TER", "OPC",
            ' "VISTA" and "TERMO" tests ignore case.
            sTTemp = UCase(tbDGrid2.Rows(iRowIndexAtual).Item(1).ToString)

            ' A numeric last three characters marks a row inserted as a linked pair, and both rows
            ' of a pair end with the same three characters, for example both with "007".
            If IsNumeric(Strings.Right(sTTemp, 3)) = True Then

                If InStr(sTTemp, "TER") > 0 Then 'Pela telinha do assist de inserção de NOTA, é Retinf
                    sNC = Strings.Right(sTTemp, 3)
                    MsgBox("No caso de deletar uma das operações do tipo " & """TERMO - Ficou c/ a Ação"", as duas operações vinculadas serão apagadas da nota. " & vbCrLf & vbCrLf & "Quando terminar clique em --> ""Salvar esta nota""  ou --> ""Alterar""." _
                           , , "Apagando operação")
                    ' Finds the two rows of the pair. The first match goes to iLinTermo, with
                    ' iCont3Ch set to 1 only as a flag. The index of the second match then
                    ' overwrites iCont3Ch and ends the search.
                    For i = 0 To iCntTDG2 - 1
                        If sNC = Strings.Right(tbDGrid2.Rows(i).Item(1).ToString, 3) Then
                            If iLinTermo = 0 And iCont3Ch = 0 Then
                                iLinTermo = i
                                iCont3Ch = 1
                            Else
                                iCont3Ch = i
                                Exit For
                            End If
                        End If
                    Next

                    iRowIndexAtual = iLinTermo
                    ' The later row of the pair is deleted here, and the earlier one, now in
                    ' iRowIndexAtual, at the common delete below. Deleting the higher index first
                    ' keeps the lower index pointing at the same row even if the deleted row
                    ' leaves the collection.
                    tbDGrid2.Rows(iCont3Ch).Delete()
                Else
                    If InStr(sTTemp, "OPC") > 0 Then 'Pela telinha do assist de inserção de NOTA, é IOpcao
                        sX = Strings.Right(sTTemp, 3)

                        'Aqui para este caso, EXE-DE-OPÇÃO, não irá apagar só um item. Irá apagar os dois que estão vinculados.
                        'Pois para esse caso irá abrir o Assist no mesmo set nova nota, e apagar só o exercício deixaria uma lacuna.
                        MsgBox("Uma vez que as duas operações estão vinculadas (EXERCÍCIO DA OPÇÃO + OPÇÃO), ambas serão apagadas." & vbCrLf & vbCrLf &
                               "Para inserí-las novamente, ou inserir um EXERCÍCIO DE OPÇÃO, use o ""Assistente""." & vbCrLf & vbCrLf &
                               "Para salvar as alterações, clique em ""Alterar"".", MsgBoxStyle.Information, "Apagando EXERCÍCIO DE OPÇÃO")
                        ' Same pairing search as the TERMO case, keyed on the three-character code
                        ' in sX.
                        For i = 0 To iCntTDG2 - 1
                            If sX = Strings.Right(tbDGrid2.Rows(i).Item(1).ToString, 3) Then
                                If iLinExerc = 0 And iCont3Ch = 0 Then
                                    iLinExerc = i
                                    iCont3Ch = 1
                                    ' Drops the last four characters, the code and the one before
                                    ' it, so the combo gets the bare type; for example "OPCAO DE
                                    ' COMPRA 012" becomes "OPCAO DE COMPRA".
                                    CB_TipoM.Text = Strings.Left(sTTemp, Len(sTTemp) - 4)
                                Else
                                    iCont3Ch = i
                                    Exit For
                                End If
                            End If
                        Next

                        iRowIndexAtual = iLinExerc
                        tbDGrid2.Rows(iCont3Ch).Delete()

                    End If
                End If
            Else 'Caso não seja NOTA, linha normal
                ' InStr returns 1 only when the text starts with the word. So any type beginning
                ' with "VISTA" maps to "VISTA", while a type that merely contains it falls to the
                ' last branch.
                If InStr(sTTemp, "VISTA") = 1 Then
                    CB_TipoM.Text = "VISTA"
                Else
                    If InStr(sTTemp, "TERMO") = 1 Then
                        CB_TipoM.Text = "TERMO"
                    Else 'caso seja alguma outra, como FUTURO, e não tenha sido inserida como Nota.
                        CB_TipoM.Text = sTTemp
                    End If
                End If

            End If

            ' True only when one of the pair branches above ran. A row with a numeric suffix but
            ' neither "TER" nor "OPC" leaves both strings empty, IsNumeric("") is False, and the
            ' row is treated as a plain one.
            If IsNumeric(sNC) = True Or IsNumeric(sX) = True Then 'Caso seja NOTA (TERMO ou OPCAO)
                LIMPAR_OPERACAO()
                CBox_CV.Focus()
            Else 'Caso NÃO seja NOTA, linha normal

                ' Cells 0 and 2 to 7 go back to the entry controls so the deleted operation can be
                ' changed and inserted again. Cell 1 was already handled through CB_TipoM.
                CBox_CV.Text = DataGridView2.Rows(iRowIndexAtual).Cells(0).Value.ToString 'COMPRA/VENDA
                CB_Prazo.Text = DataGridView2.Rows(iRowIndexAtual).Cells(2).Value.ToString
                CB_ItemAt.Text = DataGridView2.Rows(iRowIndexAtual).Cells(3).Value.ToString
                CB_Day.Text = DataGridView2.Rows(iRowIndexAtual).Cells(4).Value.ToString
                Dim sQuantidade As String = DataGridView2.Rows(iRowIndexAtual).Cells(5).Value.ToString

                ' The string is compared with 0 through late-bound numeric conversion. A negative
                ' value such as "-200" loses its first character and shows as "200".
                If sQuantidade >= 0 Then
                    TB_Quant.Text = sQuantidade
                Else
                    TB_Quant.Text = Strings.Right(sQuantidade, Len(sQuantidade) - 1)
                End If

                Dim sValor As String = DataGridView2.Rows(iRowIndexAtual).Cells(6).Value.ToString
                If sValor >= 0 Then
                    TB_OpAju.Text = sValor
                Else
                    TB_OpAju.Text = Strings.Right(sValor, Len(sValor) - 1)
                End If

                TBoxDC.Text = DataGridView2.Rows(iRowIndexAtual).Cells(7).Value.ToString
                CBox_CV.Focus()

            End If
            ' For pairs this removes the earlier row of the pair, and for plain rows the row just
            ' copied.
            tbDGrid2.Rows(iRowIndexAtual).Delete()
            ' Refreshes the class-level count so later members see the row total after the delete.
            iCntTDG2 = tbDGrid2.Rows.Count()

            ' Rebuilds the grid, the operation and net totals, and the asset list from the changed
            ' table.
            PREENCHER_DataGrid()
            PREENCHER_VALOR_DAS_OPERACOES_E_VALOR_LIQUIDO()
            ALIMENTA_COMBO_CB_ItemAt()

        Catch ex As Exception
            ' Any failure in the steps above, such as a missing cell value or a failed
            ' string-to-number comparison, is shown as the exception text, and the remaining steps
            ' are skipped.
            MsgBox(ex.ToString)
        Finally
        End Try

    End Sub

    ''' <summary>
    ''' Splits one space-separated operation line and fills class-level fields. sQuantid, sVlrOper
    ''' and sDebCred come from the start of the line, sTipoMer, sCompVen, sItemAti and sPrazoTe from
    ''' the market word near its end, and sComumDT from the first word. Returns "1-BOVESPA" when all
    ''' seven checked fields are non-empty, and "Não inverteu" otherwise.
    ''' </summary>
    Private Function INVERTER_LINHA_OPERACAO(ByVal sLin As Object) As String

        ' Splits on single spaces, so a double space yields an empty word that shifts the
        ' positions read below.
        Dim words() As String = sLin.Split(New Char() {CType(" ", Char)}) 'Splitando a linha toda pelo ESPAÇO.
        Dim iCnt = words.Count
        Dim i, iCnt1, iCntX As Integer
        Dim iWhile2 As String
        Dim sx As String = ""

        ' Eight words keep the fixed offsets read below inside the array. The market scan starts
        ' at iCnt - 5 and reads back to i - 2, which is at least index 1, and the front scan reads
        ' up to index 4. Shorter lines skip parsing, so the result depends only on values already
        ' in the fields.
        If iCnt >= 8 Then

            ' Whichever of "REC" or "DIR" appears last wins, and it is appended to the asset name
            ' with a leading space.
            For k = 0 To iCnt - 1
                If words(k) = "REC" Then
                    sx = " REC"
                End If
                If words(k) = "DIR" Then
                    sx = " DIR"
                End If

            Next

            ' Any first word containing D, HD included, marks day trade ("D"); anything else is
            ' common ("C").
            If InStr(words(0), "D") > 0 Or InStr(words(0), "HD") > 0 Then 'Pegar CV da linha que tenha D, Day Trade.
                sComumDT = "D"
            Else
                sComumDT = "C"
            End If

            ' Tries starts at word 0 and word 1, so a match at 1 overwrites one at 0. For example,
            ' words "12,50 D 2.500,00 200" give quantity "200", value "2.500,00" and D/C "D",
            ' provided DINHEIRO returns "SIM" for both money words.
            For i = 0 To 1
                If DINHEIRO(words(i)) = "SIM" Then
                    If (words(i + 1) = "D" Or words(i + 1) = "C") And DINHEIRO(words(i + 2)) = "SIM" And IsNumeric(words(i + 3)) = True Then
                        sQuantid = words(i + 3) 'Quantidade
                        sVlrOper = words(i + 2) 'Valor Operação
                        sDebCred = words(i + 1) 'D/C. Débito ou crédito.
                    End If
                End If
            Next

            ' The market word is looked for from the fifth-last to the third-last word, and in
            ' each case the word after it is taken as the buy/sell code.
            For i = iCnt - 5 To iCnt - 3 'Captura linha um pouco menor para pegar CompVen, que será a repeticao da linha 3, abaixo.
                If words(i) = "VISTA" Then 'CAPTURAR TIPO MERCADO COM MAIS CALMA.
                    sTipoMer = "VISTA"
                    sCompVen = words(i + 1)
                    ' The asset name is the one or two non-numeric words before the market word.
                    ' If the word just before is numeric, sItemAti keeps its earlier value.
                    If IsNumeric(words(i - 1)) = False Then 'no caso de VVI PN EJ NM
                        If IsNumeric(words(i - 2)) = False Then
                            sItemAti = words(i - 2) & " " & words(i - 1) & sx
                        Else
                            sItemAti = words(i - 1) & sx
                        End If
                    End If
                End If

                If InStr(words(i), "FRAC") > 0 Then 'CAPTURAR TIPO MERCADO COM MAIS CALMA.
                    sTipoMer = "FRACIONARIO"
                    sCompVen = words(i + 1)
                    If IsNumeric(words(i - 1)) = False Then 'no caso de VVI PN EJ NM
                        If IsNumeric(words(i - 2)) = False Then
                            sItemAti = words(i - 2) & " " & words(i - 1) & sx
                        Else
                            sItemAti = words(i - 1) & sx
                        End If
                    End If
                End If

                If words(i) = "TERMO" Then
                    sTipoMer = "TERMO"
                    sCompVen = words(i + 1)
                    ' With a numeric word before TERMO, that word is the term and the word before
                    ' it the asset. Otherwise the term defaults to "28" and the asset gets a
                    ' "TVENC_" prefix.
                    If IsNumeric(words(i - 1)) = True Then
                        sPrazoTe = words(i - 1)
                        sItemAti = words(i - 2)
                    Else
                        sPrazoTe = "28" 'dados demais
                        sItemAti = "TVENC_" & words(i - 1)
                    End If
                End If

                If words(i) = "OPCAO" Then
                    iWhile2 = "nao"
                    iCntX = 1
                    ' Checks the first and second words after OPCAO for COMPRA or VENDA. Setting
                    ' iCntX to 2 on a hit makes the following increment end the loop at 3.
                    Do Until iCntX > 2
                        If words(i + iCntX) = "COMPRA" Then
                            sTipoMer = "OPCAO DE COMPRA"
                            sCompVen = words(i + iCntX + 1)
                            iWhile2 = "sim"
                            iCntX = 2
                        End If
                        If words(i + iCntX) = "VENDA" Then
                            sTipoMer = "OPCAO DE VENDA"
                            sCompVen = words(i + iCntX + 1)
                            iWhile2 = "sim"
                            iCntX = 2
                        End If
                        iCntX = iCntX + 1
                    Loop

                    If iWhile2 = "sim" Then
                        ' A month/year word such as "12/03" becomes "01/12/03", which IsDate
                        ' accepts, so the word is taken as the expiry.
                        If IsDate("01/" & words(i - 1)) Then 'caso o prazo seja data - 01/12/03
                            sPrazoTe = words(i - 1)
                            Dim sA, sB As String
                            ' With "12/03", sA is "03" and sB is "12", and the search looks for an
                            ' sDExe entry ending in "12/2003". The first match replaces sPrazoTe,
                            ' and setting iDE to 23 ends the loop. With no match, sPrazoTe stays
                            ' "12/03".
                            sA = Strings.Right(sPrazoTe, 2)
                            sB = Strings.Left(sPrazoTe, 2)
                            Dim iDE As Integer
                            For iDE = 0 To 23
                                If Strings.Right(sDExe(iDE), 7) = sB & "/20" & sA Then
                                    sPrazoTe = sDExe(iDE)
                                    iDE = 23
                                End If
                            Next
                            sItemAti = words(i - 2)
                        Else
                            ' Without a date, the expiry comes from sDExe(23) and the asset gets
                            ' an "OVENC_" prefix.
                            sPrazoTe = sDExe(23)
                            sItemAti = "OVENC_" & words(i - 1)
                        End If
                    End If

                End If

                ' Any word containing "EXER" is an option exercise. The type comes from COMPRA or
                ' VENDA in the next one or two words, and the asset is the word just before.
                If InStr(words(i), "EXER") > 0 Then

                    Dim iEX As Integer
                    For iEX = 1 To 2
                        If words(i + iEX) = "COMPRA" Then
                            sTipoMer = "EXERC OPC COMPRA"
                            sCompVen = words(i + iEX + 1) 'não usará nas alterações
                            sItemAti = words(i - 1)
                            iEX = 2
                        End If
                        If words(i + iEX) = "VENDA" Then
                            sTipoMer = "EXERC OPC VENDA"
                            sCompVen = words(i + iEX + 1) 'não usará nas alterações
                            sItemAti = words(i - 1)
                            iEX = 2
                        End If
                    Next
                End If

            Next

        End If
        words = Nothing

        ' This function only assigns these fields and never clears them. Values left from an
        ' earlier call therefore also satisfy this check unless the caller clears them first.
        If sCompVen = "" Or sTipoMer = "" Or sItemAti = "" Or sComumDT = "" Or sQuantid = "" Or sVlrOper = "" Or sDebCred = "" Then
            Return "Não inverteu"
        Else
            Return "1-BOVESPA"
        End If

    End Function

    ''' <summary>
    ''' Removes every "/", "-" and "." from the text; for example "01/02-3.4" becomes "01234".
    ''' </summary>
    Private Function RETIRAR_BARRA_TRACO_PONTO(ByVal sX As Object) As String
        Dim sF, sG, sH As String
        sF = sX.Replace("/", "")
        sG = sF.Replace("-", "")
        sH = sG.Replace(".", "")

        Return sH
    End Function

    ''' <summary>
    ''' Reads the file named in TBoxArquivo and rebuilds tbLido and tbNoFoPr from it. Returns
    ''' "continuar" on success. Returns "abortar" when the file is missing or nothing was read, and
    ''' also, when sF is "sim", when no title or no operation line was found.
    ''' </summary>
    Private Function ALIMENTAR_TABELA_tbLido_E_tbNoFoPr(ByVal sF As Object) As String

        Dim sKN As String
        sKN = "continuar"

        ' Both tables and their counters start empty on each call, so rows from an earlier file
        ' never mix with this one.
        tbLido.Clear()
        tbNoFoPr.Clear()
        iCntLido = 0
        iCnNoFoP = 0
        sQVemPri = ""

        If File.Exists(TBoxArquivo.Text) Then 'Ver se existe o arquivo.

            ' Encoding.Default decodes the accented capitals before the replacements below try to
            ' match them.
            Dim objReader As New StreamReader(TBoxArquivo.Text, System.Text.Encoding.Default)

            Dim sLine As String
            Dim iCntLinTxt As Integer = 0
            Dim sPLA As String = ""
            Dim iStep As Integer = 0
            Dim iStepLin8(2) As Integer
            Dim sPrecoLin8(2) As String
            Dim sTRp As String = "nao"

            ' One tbNoFoPr record. Item 0 is the tbLido row of the title line, and items 5 and 6
            ' are the rows of the first and last operation lines seen. Items 1 and 3 are fixed at
            ' "NC" and "1", and the rest stay empty.
            Dim sLinNtFoPr(9) As String 'array para o tbNotaPrinc

            Dim sTempPri As String = ""

            sLinNtFoPr(0) = ""
            sLinNtFoPr(1) = "NC"
            sLinNtFoPr(2) = ""
            sLinNtFoPr(3) = "1"
            sLinNtFoPr(4) = ""
            sLinNtFoPr(5) = ""
            sLinNtFoPr(6) = ""
            sLinNtFoPr(7) = ""
            sLinNtFoPr(8) = ""
            sLinNtFoPr(9) = ""
            Dim iPassagem As Integer = 0

            Do While objReader.EndOfStream <> True
                sLine = objReader.ReadLine()

                ' Empty lines are skipped entirely and take no row number.
                If sLine <> "" Then

                    'Retirando espaços das pontas.
                    sLine = sLine.Trim()

                    'Retirar caracteres especial.
                    sLine = UCase(sLine)
                    sLine = sLine.Replace("Ã", "A")
                    sLine = sLine.Replace("Á", "A")
                    sLine = sLine.Replace("À", "A")

                    sLine = sLine.Replace("É", "E")
                    sLine = sLine.Replace("Ê", "E")
                    sLine = sLine.Replace("Ë", "E")

                    sLine = sLine.Replace("Í", "I")

                    sLine = sLine.Replace("Õ", "O")
                    sLine = sLine.Replace("Ó", "O")
                    sLine = sLine.Replace("Ö", "O")

                    sLine = sLine.Replace("Ú", "U")

                    sLine = sLine.Replace("Ç", "C")

                    'Retirar duplicidade de espaços.
                    sLine = sLine.Replace("R$", "")
                    sLine = sLine.Replace("D+3", "")
                    ' One pass halves runs of spaces, so four spaces become two, and later
                    ' splitting on single spaces can still meet an empty word where a long run
                    ' was.
                    sLine = sLine.Replace("  ", " ")

                    'Coloca 'VISTA' no lugar do LEILAO.
                    sLine = sLine.Replace("LEILAO", "VISTA")

                    'Colocando SOMA onde falta.
                    sLine = sLine.Replace("/SOMA", "/_SOMA")
                    sLine = sLine.Replace("/ SOMA", "/_SOMA")
                    sLine = sLine.Replace("IRRF SOBRE DAY TRADE", "IRRF DAY-TRADE:")

                    'BASE para o programa. ------ Não mexer nunca!
                    'volta as abreviações para o nome original
                    If Strings.Left(sLine, 7) = "SOMA C " Or Strings.Left(sLine, 7) = "SOMA V " Then
                        ' Lines starting with one of these exchange abbreviations followed by C or
                        ' V are rewritten to begin with "1-BOVESPA", the marker the operation
                        ' filter below looks for.
                        sLine = sLine.Replace("SOMA", "1-BOVESPA")
                    End If
                    If Strings.Left(sLine, 7) = "BVSP C " Or Strings.Left(sLine, 7) = "BVSP V " Then
                        sLine = sLine.Replace("BVSP", "1-BOVESPA")
                    End If
                    If Strings.Left(sLine, 11) = "BM&FBOVE C " Or Strings.Left(sLine, 11) = "BM&FBOVE V " Then
                        sLine = sLine.Replace("BM&FBOVE", "1-BOVESPA")
                    End If
                    If Strings.Left(sLine, 10) = "BOVESPA C " Or Strings.Left(sLine, 10) = "BOVESPA V " Then
                        sLine = "1-" & sLine
                    End If
                    If Strings.Left(sLine, 12) = "1 BOVESPA C " Or Strings.Left(sLine, 12) = "1 BOVESPA V " Then
                        sLine = sLine.Replace("1 BOVESPA", "1-BOVESPA")
                    End If

                    'fim substituição de nomes.

                    'Nota de Corretagem * Página Principal_____________________________________________________
                    If InStr(sLine, "NOTA DE CORRETAGEM") = 1 Then
                        ' 'pr' ACRESCENTADO PARA NÃO DAR ERRO QUANDO A NC ESTIVER COLADA EM CIMA DO TITULO NOTA DE CORRETAGEM. AS VEZES ACONTECE
                        ' no arquivo de texto, principalmente com nota do unibanco. 09-04-2014
                        If sQVemPri = "" Then
                            ' Records whether the file shows a title or an operation first. It is
                            ' set once per call and decides how page records are written below.
                            sQVemPri = "NOTA DE CORRETAGEM"
                        End If

                        ' A title ends any run of operations, so the line held after the last
                        ' operation is written now, before the title's own row.
                        If sPLA <> "" Then
                            'ALIMENTAR tabela primaria somente quando houver operação.
                            tbLido.Rows.Add(iCntLinTxt, sPLA)
                            iCntLinTxt = iCntLinTxt + 1
                            sPLA = ""
                        End If

                        iStep = 0
                        iPassagem = 0

                        'para gravar a tabela secundaria só uma vez.
                        If sLinNtFoPr(0) <> "" Then
                            ' Writes the record opened by the previous title, with its first and
                            ' last operation rows, before a new record starts.
                            tbNoFoPr.Rows.Add(sLinNtFoPr)
                            sLinNtFoPr(0) = ""
                            sLinNtFoPr(5) = ""
                            sLinNtFoPr(6) = ""
                        End If

                        ' iCntLinTxt is the row number the title line itself receives at the end
                        ' of this pass.
                        sLinNtFoPr(0) = CType(iCntLinTxt, String)

                        'caso a NC esteja em cima do Titulo: "NOTA DE CORRETAGEM"
                        If sQVemPri = "OPERACAO" Then
                            ' When operations come before the first title, each title writes its
                            ' record at once. That record pairs the title's row with the operation
                            ' rows seen since the last record was written.
                            tbNoFoPr.Rows.Add(sLinNtFoPr)
                            sLinNtFoPr(0) = ""
                            sLinNtFoPr(5) = ""
                            sLinNtFoPr(6) = ""
                        End If

                    End If
                    'Nota de Corretagem__________________________________________________________________________

                    'Começo do filtro para selecionar só as linhas de operação.
                    If InStr(sLine, "1-BOVESPA") > 0 Then

                        ' sTRp remembers that at least one operation line was found, and iStep 1
                        ' starts counting the lines after this one.
                        sTRp = "sim"
                        iStep = 1
                        sPLA = ""

                        If sQVemPri = "" Then
                            sQVemPri = "OPERACAO"
                        End If

                        'A primeira passagem é a primeira linha de operação.
                        iPassagem = iPassagem + 1
                        ' iPassagem counts operation lines since the last title or written record.
                        ' So item 5 gets only the first of them, while item 6 moves to each later
                        ' one.
                        If iPassagem = 1 Then
                            sLinNtFoPr(5) = CType(iCntLinTxt, String)
                        End If
                        sLinNtFoPr(6) = CType(iCntLinTxt, String)

                        ' Removes "01/00" and the "@", "%" and "#" marks from operation lines
                        ' only, then halves runs of spaces again.
                        If InStr(sLine, "01/00") > 0 Then
                            sLine = sLine.Replace("01/00", "") 'retirando dupla data.
                        End If

                        If InStr(sLine, "@") > 0 Then
                            sLine = sLine.Replace("@", "") 'retirando preço/ajuste.
                        End If

                        If InStr(sLine, "%") > 0 Then
                            sLine = sLine.Replace("%", "")
                        End If

                        If InStr(sLine, "#") > 0 Then
                            sLine = sLine.Replace("#", "")
                        End If

                        If InStr(sLine, "  ") > 0 Then
                            sLine = sLine.Replace("  ", " ") 'retirando espaços duplos.
                        End If

                    Else

                        ' iStep counts lines after the last operation line. The first is held
                        ' back, the second triggers the writes below, and after that iStep stays
                        ' at 0 until the next operation line.
                        If iStep > 0 Then
                            iStep = iStep + 1

                            If iStep = 2 Then
                                ' Continue Do skips the store at the end of the loop, so the held
                                ' line is written at step 3, at the next title or at the end of the
                                ' file and keeps its place in file order. If another operation line
                                ' comes first, the held line is dropped.
                                sPLA = sLine 'guardando a linha seguinte à operação.
                                Continue Do
                            End If

                            ' The open page record is written before the held line, so its item 6
                            ' still points at the last operation row. Resetting iPassagem to 0
                            ' lets the next operation line set item 5 again.
                            If iStep = 3 Then
                                If sLinNtFoPr(0) <> "" Then
                                    tbNoFoPr.Rows.Add(sLinNtFoPr)
                                    sLinNtFoPr(0) = ""
                                    sLinNtFoPr(5) = ""
                                    sLinNtFoPr(6) = ""
                                    iPassagem = 0
                                End If

                                ' The held line takes the row number just before the current
                                ' line's, so both keep their order from the file.
                                tbLido.Rows.Add(iCntLinTxt, sPLA)
                                iStep = 0
                                sPLA = ""
                                iCntLinTxt = iCntLinTxt + 1
                            End If
                        End If
                    End If

                    'PRINCIPAIS LINHAS IMPRESSAS ___________________________________________________
                    tbLido.Rows.Add(iCntLinTxt, sLine)
                    ' Every non-empty line, operation lines and titles included, gets a row with a
                    ' running number from 0. These are the row numbers that tbNoFoPr points to.
                    iCntLinTxt = iCntLinTxt + 1
                End If
            Loop

            objReader.Close()

            ' Writes the line still held after the last operation, if any.
            If sPLA <> "" Then
                tbLido.Rows.Add(iCntLinTxt, sPLA)
                iCntLinTxt = iCntLinTxt + 1
                sPLA = ""
            End If

            ' The last title's record stays open until here, and it is written only if its item 0
            ' is still set.
            If sLinNtFoPr(0) <> "" Then
                tbNoFoPr.Rows.Add(sLinNtFoPr)
            End If


            'numero de linhas de operacao.
            iCnNoFoP = tbNoFoPr.Rows.Count
            iCntLido = tbLido.Rows.Count

            ' Reached only when the file had no non-empty lines.
            If iCntLido = 0 Then
                MsgBox("Nenhuma linha foi copiada do arquivo de texto .txt." & vbCrLf & vbCrLf &
                       "Por favor, abra o arquivo de texto, .txt, e verifique seu conteúdo.", MsgBoxStyle.Information, "Não conseguiu captar o texto do arquivo.")
                Return "abortar"
            End If

            ' With sF "sim", the file must also yield at least one title record and at least one
            ' "1-BOVESPA" line. Otherwise these checks are skipped and only the line count
            ' matters.
            If sF = "sim" Then
                If iCnNoFoP = 0 Then
                    MsgBox("O título " & """NOTA DE CORRETAGEM"" deve estar em cada página de nota, no início de uma linha, porém esta linha não foi encontada no arquivo de texto .txt : " & TBoxArquivo.Text & vbCrLf & vbCrLf &
                           "Você pode clicar no botão ""VER LINHAS do Arquivo de Texto""." & vbCrLf & vbCrLf &
                           "Se você quer corrigir este problema, terá que ir na pasta onde o arquivo está, abrir o arquivo com o ""Bloco de Notas"", e inserir uma linha com o título ""NOTA DE CORRETAGEM"", sem aspas, em cada página de nota; entretanto é necessário que esta linha fique EXATAMENTE na mesma posição em cada página, pois o programa faz a contagem de linhas para localizar os dados." _
                           , MsgBoxStyle.Information, "Não achou o título ""NOTA DE CORRETAGEM""")
                    Return "abortar"
                End If

                If sTRp = "nao" Then
                    MsgBox("Não foram encontradas linhas de operações da BOVESPA neste arquivo .txt." & vbCrLf &
                           "Não achou a palavra ""1-BOVESPA""." & vbCrLf & vbCrLf & "Use o ""Formulário BM e FUTURO"" se estas notas são daquele mercado." & vbCrLf & vbCrLf &
                           "EXEMPLO DE OPERAÇÃO BOVESPA  (geralmente está nesta ordem):" & vbCrLf &
                           "QNegociação C/V TipoMercado VencPrazo Quantidade Preço/Ajuste VlrOperação/Ajuste D/C" & vbCrLf & vbCrLf &
                           "1-BOVESPA C VISTA PETROBRAS PN 200 33,45 6.690,00 D" & vbCrLf & vbCrLf &
                           "Você pode clicar no botão ""VER LINHAS do Arquivo de Texto"", a fim de verificar as operações da nota.", MsgBoxStyle.Information, "Não filtrou dados")
                    Return "abortar"
                End If


            End If

        Else
            ' A missing file returns "abortar" before anything is read, so both tables stay empty
            ' from the clearing above.
            MsgBox("Não existe o arquivo .txt na pasta que você informou. ", MsgBoxStyle.Information, "erro encontrado: 6")
            Return "abortar"
        End If

        ' sKN is never changed, so every path that reaches here returns "continuar".
        Return sKN
    End Function

End Class
