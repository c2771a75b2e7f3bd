' Turns the rows of tbLido into provisional brokerage notes. Each row's column 1 holds one
' space-separated operation line: date, C or V, market type, an optional term, the item code, and
' quantity and value as the third-last and last tokens. Consecutive lines are grouped while the
' date stays the same and the lines stay on the same side of the option/non-option split. Each
' group becomes a note numbered "P" plus three digits, built row by row in tbDGrid2 and then saved
' through SALVAR_PARA_A_TABELA_tbOper2 and SALVAR_PARA_A_TABELA_tbNotas2. The note counter in
' tbCentss row 3 carries the numbering from one import to the next.
Imports System.ComponentModel.Component

Imports System.Drawing

Partial Public Class F3NCorretagem
    Inherits System.Windows.Forms.Form

    Private Sub FILTRAR_DO_EXCEL()

        ' The bar runs from 1 to 1000, so the 100 steps below leave it at 101, about a tenth full,
        ' before the rows are read.
        ProgressBar1.Minimum = 1
        ProgressBar1.Maximum = 1000
        ProgressBar1.Value = 1
        ProgressBar1.Step = 1

        Dim i As Integer
        For i = 1 To 100
            ProgressBar1.PerformStep()       'anima¸ao
        Next i

        ProgressBar1.Visible = True
        ProgressBar1.Refresh()


        ' ALIMENTAR_TABELA_tbLido returns "abortar" to cancel the import, so nothing below runs
        ' and the bar is hidden again.
        If ALIMENTAR_TABELA_tbLido() = "abortar" Then
            ProgressBar1.Visible = False
            Exit Sub
        End If

        Dim sPtos As String = ""
        Dim iNN As Integer = 0
        Dim iNFolhas As Integer = 0
        ' The stored counter is offset by 1000 so that Right(…, 3) keeps leading zeros. A stored
        ' 45 gives 1045, and the first group becomes 1046, which is note "P046".
        Dim sNota As Integer = CInt(tbCentss.Rows(3)(0).ToString) + 1000
        Dim sMudarNota As String = "sim"
        Dim sTipoMerAnterior As String = ""
        Dim k As Integer = 0
        Dim sOpera As String = "" 'lê a linha
        Dim sProv As String = ""
        Dim sPtoNF As String = ""
        Dim iItdaPesq As Integer = 0

        ' Clears the note fields and the grid before the first group, so that no rows from an
        ' earlier note join it.
        LIMPAR_NotaFolhaPregao()

        tbDGrid2.Clear()
        PREENCHER_DataGrid()

        'inicio agrupar operações-----------------------------------------------------
        Dim vets() As String
        ' p is set to iCntLido - 1 in several places below to stop reading. Next then moves p past
        ' the end and the loop ends after the current iteration.
        For p = 0 To iCntLido - 1 ' iCntLido é o numero de linhas lidas
            Dim bOper As Boolean = False
            sOpera = tbLido.Rows(p)(1).ToString
            ' An empty column 1 marks the end of the data.
            If sOpera = "" Then
                p = iCntLido - 1
            Else                        'SE HOUVER DADOS NA LINHA

                ' The split is on single spaces, so two spaces in a row give an empty token. The
                ' count checks and the fixed positions below depend on this.
                vets = sOpera.Split(New Char() {" "c})
                Dim iQBranc As Integer = vets.Count
                ' The line is accepted only when it has 8 to 14 tokens, its second token is C or
                ' V, and its first token contains "/". Any other line ends the reading.
                If iQBranc > 7 And iQBranc < 15 Then  'se a qtde de horizont tiver tamanho normal
                    If vets(1) = "C" Or vets(1) = "V" Then

                        If InStr(vets(0), "/") > 0 Then   'procura "/", diferentes numero de digitos a esquerda é date
                            '"PRAZO", etiqueta opcional, podendo estar vazia
                            '"ITEM - ATIVO", etiqueta obrigatória
                            sDtPregao = vets(0)
                            bOper = True
                            sCompVen = vets(1)
                            sTipoMer = vets(2)
                            ' The first two letters of the market type choose the layout. "TE" and
                            ' "OP" lines have a term token before the item, so the item moves from
                            ' index 3 to index 4.
                            sProv = Microsoft.VisualBasic.Left(sTipoMer, 2)
                            If sProv = "TE" Or sProv = "OP" Then  'TERMO ou OPÇÃO
                                sPrazoTe = vets(3)
                                sItemAti = vets(4)
                            Else
                                sPrazoTe = ""
                                sItemAti = vets(3)
                            End If

                            sComumDT = "C"
                            ' Quantity and value are taken from the end of the line. With 9
                            ' tokens, the quantity is vets(6) and the value is vets(8), whatever
                            ' the middle holds.
                            sQuantid = vets(iQBranc - 3)
                            sVlrOper = vets(iQBranc - 1)

                            ' sMudarNota is "sim" only on the first operation of a group. The date
                            ' checks, the duplicate search and the new note number therefore run
                            ' once per group.
                            If sMudarNota = "sim" Then

                                '' >>> verificando o tamanho da data recém lida
                                Dim vetsd() As String
                                vetsd = sDtPregao.Split(New Char() {"/"c})
                                Dim iQBrancd As Integer = vetsd.Count
                                If iQBrancd = 3 Then
                                    ' A two-digit year is moved into the 2000s, so "24" becomes
                                    ' 2024, before the year is compared with the exercise year.
                                    If Len(vetsd(2)) = 2 Then vetsd(2) = 2000 + CInt(vetsd(2))
                                    'preenchendo TextBox DATA
                                    TBDia.Text = vetsd(0)
                                    TBMes.Text = vetsd(1)
                                    TBAno.Text = vetsd(2)
                                    ' A date outside the exercise year stops the whole import, and
                                    ' groups that were already saved are kept.
                                    If vetsd(2) <> AnoExerc Then
                                        MsgBox("Na linha " & p + iCaExcel + 1 & " a data do pregão ," & sDtPregao & ", está fora do Exercício." & vbCrLf & vbCrLf &
                                               "O processo foi interrompido.",
                                               MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, "Data fora do Exercício")
                                        ProgressBar1.Visible = False
                                        Exit Sub
                                    End If
                                Else
                                    ' Only a date with exactly three parts separated by "/" is
                                    ' accepted here.
                                    MsgBox("Na linha " & p + iCaExcel + 1 & " a data do pregão ," & sDtPregao & ", está errada." & vbCrLf &
                                           "A ""Data Negócio"" deveria estar no formato ""dd/mm/aa"" ou ""dd/mm/aaaa""." & vbCrLf & vbCrLf &
                                           "O processo foi interrompido.",
                                           MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, "Data errada")
                                    ProgressBar1.Visible = False
                                    Exit Sub
                                End If
                                vetsd = Nothing
                                '< verificando o tamanho da data recém lida <<<

                                ' >>> verificando se a operação já consta no tbOper2
                                iCntOp = tbOper2.Rows.Count
                                Dim jx As Integer
                                Dim sITAt As String
                                If iCntOp > 0 Then
                                    ' The scan starts at iItdaPesq, the last index where a date
                                    ' matched, and stops at the first stored date later than the
                                    ' trading date. It relies on tbOper2 being kept in date order
                                    ' in column 10.
                                    For jx = iItdaPesq To iCntOp - 1
                                        If CDate(sDtPregao) = CDate(tbOper2.Rows(jx)(10)) Then
                                            iItdaPesq = jx
                                            sITAt = sItemAti
                                            ' The trailing T, E or F is stripped the same way the
                                            ' Select Case below strips term, exercise and odd-lot
                                            ' codes. This lets the code match the stored item in
                                            ' column 4.
                                            If Microsoft.VisualBasic.Right(sITAt, 1) = "T" Then sITAt = Microsoft.VisualBasic.Left(sITAt, Microsoft.VisualBasic.Len(sITAt) - 1)
                                            If Microsoft.VisualBasic.Right(sITAt, 1) = "E" Then sITAt = Microsoft.VisualBasic.Left(sITAt, Microsoft.VisualBasic.Len(sITAt) - 1)
                                            If Microsoft.VisualBasic.Right(sITAt, 1) = "F" Then sITAt = Microsoft.VisualBasic.Left(sITAt, Microsoft.VisualBasic.Len(sITAt) - 1)
                                            ' The stored quantity and value carry signs, as the
                                            ' sign handling further down shows, so their absolute
                                            ' values are compared with the unsigned figures from
                                            ' the line.
                                            If sCompVen = tbOper2.Rows(jx)(1).ToString And
                                               sITAt = tbOper2.Rows(jx)(4).ToString And
                                               CType(sQuantid, Integer) = Math.Abs(CDbl(tbOper2.Rows(jx)(6))) And
                                               CType(sVlrOper, Double) = Math.Abs(CDbl(tbOper2.Rows(jx)(7))) Then
                                                Dim x4 As System.Windows.Forms.DialogResult = MessageBox.Show(
                                                        "O P E R A Ç Ã O   I G U A L" & vbCrLf & vbCrLf &
                                                        "Na nota registrada " & tbOper2.Rows(jx)(0).ToString & " já existe a operação abaixo." & vbCrLf & vbCrLf &
                                                        sDtPregao & "  " & sCompVen & "  " & sTipoMer & "  " &
                                                        sITAt & "  " & sQuantid & "  " & sVlrOper & vbCrLf & vbCrLf &
                                                        "Antes de continuar, veja ""Operações"" e compare com o arquivo que você obteve da Bovespa. " &
                                                        "Certifique-se de que não está duplicando o arquivo." & vbCrLf & vbCrLf &
                                                        "Você quer continuar? ",
                                                        "Filtrando dados", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                                                ' Forcing jx to the end stops the scan after the
                                                ' first matching operation. Only one duplicate is
                                                ' reported per group, and the user may go on or stop
                                                ' the import.
                                                jx = iCntOp - 1
                                                If x4 = System.Windows.Forms.DialogResult.No Then
                                                    ProgressBar1.Visible = False
                                                    Exit Sub
                                                End If
                                            End If
                                        ElseIf CDate(sDtPregao) < CDate(tbOper2.Rows(jx)(10)) Then
                                            ' The stored dates have passed the trading date, so no
                                            ' later row can match and the scan stops.
                                            jx = iCntOp - 1
                                        End If
                                    Next jx
                                End If

                                ' Opens the new group. The option class of the first line is
                                ' remembered for the read-ahead test, the suffix counter for
                                ' exercise rows restarts at 101, and k counts the groups.
                                sMudarNota = "nao"
                                sTipoMerAnterior = sProv
                                sSufixo = " 101"
                                k += 1
                                tbDGrid2.Clear() 'elimina todas as linhas
                                sNota += 1
                                ' With sNota at 1046, Right gives "046", which becomes "P046". A
                                ' counter past 1999 would give "000" again.
                                sPtoNF = Microsoft.VisualBasic.Right(sNota, 3)
                                sNNota = "P" & sPtoNF
                                TBoxNN.Text = sNNota
                                TBoxNN.Refresh()
                                btnProvi.Visible = True
                                TBoxNN.BackColor = System.Drawing.Color.Red
                                TBoxNFo.Text = "1"

                            End If
                        Else 'onde fica "vets(1) = "C""
                            p = iCntLido - 1
                        End If
                    Else
                        p = iCntLido - 1
                    End If
                Else
                    p = iCntLido - 1
                End If
                vets = Nothing

            End If

            ' This is reached when the current line held no operation. If no trading date has been
            ' read, no data followed the header and the import stops. Otherwise the loop ends
            ' quietly.
            If p = iCntLido - 1 And Not bOper Then 'fez uma loop ao longo do tbLido
                If sDtPregao = "" Then
                    MsgBox("Não encontrou operação após a linha do cabeçalho.", MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, "Não filtrou dados")
                    ProgressBar1.Visible = False
                    Exit Sub
                End If
            Else

                'INICIO DOS PROCEDIMENTOS PARA ATUALIZAR DATAGRID2, e OUTROS-------------------------------------------
                Select Case sProv
                    ' A spot line whose item ends in "E" is an option exercise. The fifth letter
                    ' of the remaining code is looked up in sLetraC or sLetraV, and its index also
                    ' selects the expiry date row in tbDtExer.
                    Case "VI"
                        If Microsoft.VisualBasic.Right(sItemAti, 1) = "E" Then
                            sItemAti = Microsoft.VisualBasic.Left(sItemAti, Microsoft.VisualBasic.Len(sItemAti) - 1)
                            Dim sLetraD As String = Microsoft.VisualBasic.Mid(sItemAti, 5, 1)
                            If Char.IsLetter(sLetraD) Then
                                Dim sPrazoTe1 As String = ""
                                dr = tbDGrid2.NewRow
                                Dim ix As Integer = 0
                                ' The loop covers indexes 0 to 11. Setting ix to 11 on a match
                                ' makes the following ix += 1 reach 12, which ends the loop at
                                ' once.
                                Do Until ix > 11
                                    If sLetraD = sLetraC(ix) Then
                                        sTipoMer = "EXERC OPC COMPRA"
                                        sPrazoTe1 = tbDtExer.Rows(ix)(0).ToString
                                        dr("Mercado") = "OPCAO DE COMPRA" & sSufixo
                                        ' The extra row records the option side of a call
                                        ' exercise. A buy of the stock becomes a sale of the call
                                        ' with a negative quantity, and a sale becomes a positive
                                        ' call purchase.
                                        If sCompVen = "C" Then
                                            dr("CV") = "V"
                                            dr("Quantida") = "-" & Format(CType(sQuantid, Double), "###,###,##0")
                                        Else
                                            dr("CV") = "C"
                                            dr("Quantida") = Format(CType(sQuantid, Double), "###,###,##0")
                                        End If
                                        ix = 11
                                    ElseIf sLetraD = sLetraV(ix) Then
                                        sTipoMer = "EXERC OPC VENDA"
                                        sPrazoTe1 = tbDtExer.Rows(ix)(0).ToString
                                        dr("Mercado") = "OPCAO DE VENDA" & sSufixo
                                        ' For a put exercise, the option row keeps the line's C or
                                        ' V. Only a sale gets a negative quantity.
                                        dr("CV") = sCompVen
                                        If sCompVen = "C" Then
                                            dr("Quantida") = Format(CType(sQuantid, Double), "###,###,##0")
                                        Else
                                            dr("Quantida") = "-" & Format(CType(sQuantid, Double), "###,###,##0")
                                        End If
                                        ix = 11
                                    End If
                                    ix += 1
                                Loop
                                ' The option row carries no money, with value "0,00". The stock
                                ' row for the same exercise is built below with the same suffix
                                ' number.
                                dr("Prazo") = sPrazoTe1
                                dr("Item-Ati") = sItemAti
                                dr("DayTrade") = "C"
                                dr("Vr-Opera") = "0,00"
                                dr("DC") = "C"
                                tbDGrid2.Rows.Add(dr)
                                iCntOpDG = tbDGrid2.Rows.Count
                                PREENCHER_DataGrid()
                                DataGridView2.Refresh()
                            Else
                                ' A fifth character that is not a letter, or an item with no
                                ' trailing "E", is treated as a plain spot trade.
                                sTipoMer = "VISTA"
                            End If
                        Else
                            sTipoMer = "VISTA"
                        End If
                    ' OPC and OPV are renamed for the grid. When the line's term token was empty,
                    ' the expiry is taken from tbDtExer through the fifth letter of the option
                    ' code, as in the exercise case.
                    Case "OP"
                        If sTipoMer = "OPC" Then
                            sTipoMer = "OPCAO DE COMPRA"
                            If sPrazoTe = "" Then
                                Dim sLetraD As String = Microsoft.VisualBasic.Mid(sItemAti, 5, 1)
                                Dim ix As Integer = 0
                                Do Until ix > 11
                                    If sLetraD = sLetraC(ix) Then
                                        sPrazoTe = tbDtExer.Rows(ix)(0).ToString
                                        ix = 11
                                    End If
                                    ix += 1
                                Loop
                            End If
                        ElseIf sTipoMer = "OPV" Then
                            sTipoMer = "OPCAO DE VENDA"
                            If sPrazoTe = "" Then
                                Dim sLetraD As String = Microsoft.VisualBasic.Mid(sItemAti, 5, 1)
                                Dim ix As Integer = 0
                                Do Until ix > 11
                                    If sLetraD = sLetraV(ix) Then
                                        sPrazoTe = tbDtExer.Rows(ix)(0).ToString
                                        ix = 11
                                    End If
                                    ix += 1
                                Loop
                            End If
                        End If
                    ' Only forward buys fill the entry controls and call TERMO. A result of "sim"
                    ' marks the row "TERMO 1C" and any other result marks it "TERMO 2C". Forward
                    ' sales keep "TERMO".
                    Case "TE"
                        sTipoMer = "TERMO"
                        If Microsoft.VisualBasic.Right(sItemAti, 1) = "T" Then
                            sItemAti = Microsoft.VisualBasic.Left(sItemAti, Microsoft.VisualBasic.Len(sItemAti) - 1)
                        End If
                        If sCompVen = "C" Then
                            CB_ItemAt.BackColor = System.Drawing.Color.Red
                            TB_Quant.BackColor = System.Drawing.Color.Red
                            CBox_CV.Text = sCompVen
                            CB_TipoM.Text = sTipoMer
                            CB_Prazo.Text = sPrazoTe
                            CB_ItemAt.Text = sItemAti
                            CB_Day.Text = sComumDT
                            TB_Quant.Text = sQuantid
                            TB_OpAju.Text = sVlrOper
                            TBoxDC.Text = "D"
                            If TERMO(sQuantid, sItemAti) = "sim" Then
                                sTipoMer = "TERMO 1C"
                            Else
                                sTipoMer = "TERMO 2C"
                            End If
                            ' The item and quantity boxes are red only while TERMO runs and are
                            ' set back to white afterwards.
                            CB_ItemAt.BackColor = System.Drawing.Color.White
                            TB_Quant.BackColor = System.Drawing.Color.White
                        End If
                    ' Odd-lot lines lose their trailing "F", so the item matches the plain code.
                    Case "FR"
                        sTipoMer = "FRACIONARIO"
                        If Microsoft.VisualBasic.Right(sItemAti, 1) = "F" Then
                            sItemAti = Microsoft.VisualBasic.Left(sItemAti, Microsoft.VisualBasic.Len(sItemAti) - 1)
                        End If
                End Select


                dr = tbDGrid2.NewRow

                ' Exercise rows take the suffix that was current when their option row was added.
                ' The suffix then advances, so the first exercise in a group is 101, the next is
                ' 102, and so on.
                If Microsoft.VisualBasic.Left(sTipoMer, 9) = "EXERC OPC" Then 'se for uma opção

                    dr("Mercado") = sTipoMer & sSufixo
                    ' CInt(" 101") is 101, so the suffix becomes " 102", keeping its leading
                    ' space.
                    sSufixo = " " & CInt(sSufixo) + 1

                    'pegar o código item-ativo final da opção para verificar se existe a ação correspondente vinculada
                    'na tbOpAcao. Não havendo, o usuário deverá informá-la.
                    Dim sAcaoVin As String = "nao"
                    ' The first four letters of the option code are the key in tbOpAcao. Column 2
                    ' of a matching row is the stock code written into the exercise row.
                    Dim sIteAtCor As String = Microsoft.VisualBasic.Left(sItemAti, 4)
                    If iCnOpA > 0 Then
                        For l = 0 To iCnOpA - 1
                            If sIteAtCor = tbOpAcao.Rows(l)(0).ToString Then
                                dr("Item-Ati") = tbOpAcao.Rows(l)(2).ToString
                                sAcaoVin = "sim"
                                Exit For
                            End If
                        Next l
                    End If

                    ' With no link found, the user is asked for the stock code, and the answer is
                    ' stored in tbOpAcao and written to the XML file. Later exercises of the same
                    ' option family then find it without asking.
                    If sAcaoVin = "nao" Then

Inicio:
                        Dim PergInput As String = "Encontrou Exercício de Opção, " & sItemAti & ", porém esta opção não tem uma ação " &
                        "vinculada." & vbCrLf & vbCrLf & "Informe o ""código"" da AÇÃO que deverá ser vinculada a esta opção."

                        Dim sTitInput As String = "Vinculando a OPÇÃO com a AÇÃO correspondente"
                        ' For an option starting "ABCD", the suggested answer is "ABCD11".
                        Dim sPdeFault As String = sIteAtCor & "11"
                        Dim nPosiX As Integer = 100

                        ' Obter resposta do usuário.
                        Dim sAcao As String = InputBox(PergInput, sTitInput, sPdeFault, nPosiX, 160)
                        ' An empty answer, for example from Cancel, is replaced by the four
                        ' letters plus "11" instead of asking again.
                        If sAcao = "" Then
                            MsgBox("O ""código"" da AÇÃO não pode ser vazio. " & vbCrLf & vbCrLf &
                                    "O programa vai inserir o código -->  " & sIteAtCor & "11")
                            dr("Item-Ati") = sIteAtCor & "11"
                            tbOpAcao.Rows.Add(sIteAtCor, sIteAtCor & "11", sIteAtCor & "11")
                            iCnOpA = tbOpAcao.Rows.Count
                            ds2.WriteXml("C:\TaltaZo\aabcini.xml")
                        ElseIf Len(sAcao) > 4 And Len(sAcao) < 7 Then
                            ' An answer of 5 or 6 characters must start with the same four
                            ' letters. Any other answer leads back to the prompt, which repeats
                            ' until an acceptable code or an empty answer is given.
                            If Microsoft.VisualBasic.Left(sAcao, 4) = sIteAtCor Then
                                dr("Item-Ati") = sAcao
                                tbOpAcao.Rows.Add(sIteAtCor, sAcao, sAcao)
                                iCnOpA = tbOpAcao.Rows.Count
                                ds2.WriteXml("C:\TaltaZo\aabcini.xml")
                            Else
                                MsgBox("Em  " & sAcao & "  faltam as 4 letras da Opção.")
                                GoTo Inicio
                            End If
                        Else
                            MsgBox("O código informado tem tamanho inválido (menor que 5 ou maior que 6)")
                            GoTo Inicio
                        End If

                    End If

                Else
                    ' All rows except exercise rows use the market name and item code as they were
                    ' cleaned above.
                    dr("Mercado") = sTipoMer
                    dr("Item-Ati") = sItemAti
                End If

                'agrupando operações-----------------------------------------------------
                dr("CV") = sCompVen
                sComumDT = "C"
                ' A buy stores a negative value as a debit, and a sale stores a negative quantity
                ' as a credit. A buy of 100 for 2500 is therefore stored as quantity 100 and value
                ' -2500.
                If sCompVen = "C" Then
                    sVlrOper = "-" & sVlrOper
                    sDebCred = "D"
                Else
                    sQuantid = "-" & sQuantid
                    sDebCred = "C"
                End If
                dr("Prazo") = sPrazoTe
                dr("DayTrade") = sComumDT
                ' The thousands formats are applied after the sign is added, so the sign is kept
                ' in the displayed text.
                dr("Quantida") = Format(CType(sQuantid, Double), "###,###,##0")
                dr("Vr-Opera") = Format(CType(sVlrOper, Double), "###,###,##0.00")
                dr("DC") = sDebCred

                'adicionar registro na tbDGrid2
                tbDGrid2.Rows.Add(dr)
                iCntOpDG = tbDGrid2.Rows.Count
                PREENCHER_DataGrid()

                PREENCHER_VALOR_DAS_OPERACOES_E_VALOR_LIQUIDO()

                ' On the last row there is no next line, so it is treated as empty. The next
                ' line is read ahead to decide whether the current group goes on.
                If p + 1 < iCntLido Then sOpera = tbLido.Rows(p + 1)(1).ToString Else sOpera = ""
                ' An empty next line, or one that fails the same layout checks as above, ends the
                ' loop. The current group is still saved below in this same pass.
                If sOpera = "" Then
                    p = iCntLido - 1
                Else                        'SE HOUVER DADOS NA LINHA

                    vets = sOpera.Split(New Char() {" "c})
                    Dim iQBranc As Integer = vets.Count
                    If iQBranc > 7 And iQBranc < 15 Then  'se a qtde de horizont tiver tamanho normal
                        If vets(1) = "C" Or vets(1) = "V" Then

                            If InStr(vets(0), "/") > 0 Then   'procura "/", diferentes numero de digitos a esquerda é date
                                '"PRAZO", etiqueta opcional, podendo estar vazia
                                '"ITEM - ATIVO", etiqueta obrigatória
                                sTipoMer = vets(2)

                                ' A next line on the same date joins the group only if both lines
                                ' are options or both are not. For example, two spot lines and
                                ' then an OPC line on one date give two notes.
                                If CDate(sDtPregao) = CDate(vets(0)) Then
                                    If sTipoMerAnterior = "OP" Then
                                        If Microsoft.VisualBasic.Left(sTipoMer, 2) = "OP" Then
                                            ' Continue For skips the save, so the group stays
                                            ' open. Because sMudarNota is still "nao", the next
                                            ' line is appended without starting a new note.
                                            Continue For
                                        Else
                                            sTipoMerAnterior = Microsoft.VisualBasic.Left(sTipoMer, 2)
                                            sMudarNota = "sim"
                                        End If
                                    Else
                                        If Microsoft.VisualBasic.Left(sTipoMer, 2) = "OP" Then
                                            sTipoMerAnterior = Microsoft.VisualBasic.Left(sTipoMer, 2)
                                            sMudarNota = "sim"
                                        Else
                                            Continue For
                                        End If
                                    End If
                                Else
                                    ' A new date always starts a new group. The date and the
                                    ' option class are updated here, and the current group is
                                    ' saved below.
                                    sDtPregao = vets(0)
                                    sTipoMerAnterior = Microsoft.VisualBasic.Left(sTipoMer, 2)
                                    sMudarNota = "sim"
                                End If

                            Else 'onde fica "vets(1) = "C""
                                p = iCntLido - 1
                            End If
                        Else
                            p = iCntLido - 1
                        End If
                    Else
                        p = iCntLido - 1
                    End If
                    vets = Nothing

                End If

                ' The group is saved only if rows were added to the grid. sBtnFilt is "sim" only
                ' for the duration of the save, and sDeuErro reports whether it failed.
                If iCntOpDG > 0 Then
                    sBtnFilt = "sim"
                    sDeuErro = "nao"
                    sDP = "0"
                    SALVAR_PARA_A_TABELA_tbOper2()
                    sBtnFilt = "nao"

                    ' Notes whose operations failed to save are not completed. Their numbers are
                    ' collected in sPtos, separated by ";", and iNN counts them.
                    If sDeuErro = "sim" Then
                        sDeuErro = "nao"
                        If iNN = 0 Then
                            sPtos = sNNota
                        Else
                            sPtos = sPtos & ";" & sNNota
                        End If
                        iNN += 1

                    Else
                        '>>>salvar nota data e primer líquido  
                        TBoxVrTOpd = BCcl.KR2(sNumOdid & ";" & iCntOpDG & ";" & TBoxNN.Text)

                        ' TBoxVrTOpd is filled just before this save and cleared right after, so
                        ' its value only reaches this one note.
                        SALVAR_PARA_A_TABELA_tbNotas2()
                        TBoxVrTOpd = ""
                        sDP = "0"

                        'preenchendo o XML
                        iNFolhas += 1
                        ' iNFolhas counts completed notes. Only when it is above zero does the
                        ' final step below run after the loop.
                        WRITE_XML_NO_ARQUIVO()


                        ' A "HA_QUANTIDADES_DIFERENTES" result from the day-trade check sends the
                        ' note that was just saved to ALTERAR_NOTA.
                        If VERIFICAR_DAY_TRADE() = "HA_QUANTIDADES_DIFERENTES" Then
                            ALTERAR_NOTA(TBoxNN.Text)
                        End If

                        ' The form and grid are cleared so that the next group starts empty.
                        LIMPAR_NotaFolhaPregao()
                        tbDGrid2.Clear()
                        PREENCHER_DataGrid()
                        DataGridView2.Refresh()
                        My.Application.DoEvents()

                        LIMPAR_PAINEL1()

                        ' The tables are sorted after each note. This keeps tbOper2 in date order
                        ' for the duplicate scan of the next group.
                        ORDENAR_TABELA_NOTAS()
                        ORDENAR_TABELA_OPERACOES()
                        ORDENAR_TABELA_ITENS_ATIVOS()

                        ' When tbLPrejF has rows, the result tables are cleared. Otherwise the XML
                        ' file is written.
                        iCntPreF = tbLPrejF.Rows.Count
                        If iCntPreF > 0 Then
                            LIMPAR_TABELAS_DE_RESULTADOS()
                        Else
                            WRITE_XML_NO_ARQUIVO()
                        End If

                        sCrAtualizado = "nao"
                        FAZER_BACKUP()

                        ALIMENTA_COMBOBOX_COM_NUM_DAS_NOTAS()

                        sDev = "sim"

                    End If

                End If

            End If

        Next p


        'fim agrupar------------------------------------------------------------


        If iNFolhas > 0 Then

            ' The final step repeats the sorting and adds
            ' DIFERENCIAR_AS_NOTAS_COM_NUMEROS_REPETIDOS over tbNotaFu. It runs only when at least
            ' one note was completed.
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

            Dim mmm As String
            ' k counts groups that were started, including groups whose save failed, so it can be
            ' higher than iNFolhas.
            If k = 1 Then
                mmm = "  -  Foi encontrado apenas um grupo. "
            ElseIf k > 1 Then
                mmm = "  -  Foram encontrados " & k & " grupos. "
            Else
                MsgBox("  -  Não encontrou operações.")
                ProgressBar1.Visible = False
                Exit Sub
            End If

            ALIMENTA_COMBOBOX_COM_NUM_DAS_NOTAS()

            ' The last three digits of the counter are written back. With "P046" as the last note,
            ' the next import starts from 1046 and its first note is "P047".
            tbCentss.Rows(3)(0) = Microsoft.VisualBasic.Right(sNota, 3)


            ' This write saves the updated note counter together with the rest of the data.
            WRITE_XML_NO_ARQUIVO()

            MsgBox("F I L T R A G E M   C O N C L U I D A" & vbCrLf & vbCrLf &
                   "As operaçõs da planilha Bovespa foram agrupadas por data e por tipo de mercado." & mmm & vbCrLf & vbCrLf &
                   "Cada grupo de operações, caso tenha sido registrado, recebeu um número provisório de nota de corretagem, o qual está precedido pela letra ""P"", a fim de destacar a sua condição de NOTA PROVISÓRIA." & vbCrLf & vbCrLf &
                   "Agora você terá que acessar aquela(s) nota(s), a fim de ""Alterar"", substituindo o número provisório pelo número correto, e também digitar os dados que estão faltando para o fechamento da(s) nota(s), copiando-os da(s) nota(s) em PDF.")

        End If

        ' The normal end hides the bar. Each early Exit Sub above hides it as well.
        ProgressBar1.Visible = False

    End Sub

End Class
