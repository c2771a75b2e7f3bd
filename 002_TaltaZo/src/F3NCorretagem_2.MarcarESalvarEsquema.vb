' Guides the user through marking, on a sample line shown in dgvC, which column holds each field
' of a brokerage note, and stores those marks as a filtering scheme. The mode in LbEsq.Text
' decides what btnGrava does. In mode 1 the step counter iPula advances through the operation
' fields up to 11, saving a line offset and a column for each in form-level fields. In mode 2 it
' advances from 11 to 18 through the closing rows that TBoxArquivo_TextChanged seeds into tbEsqFec
' and into slots 11–18 of sProc and sWord. btnVoltar steps back one prompt, btnSave writes mode 1
' marks as a new tbEsqFUT row in the XML file or mode 2 marks into tbEsqFec, and btnEsquema clears
' all futures schemes.
Partial Public Class F3NCorretagem_2
    Inherits System.Windows.Forms.Form


    Private Sub btnGrava_Click(ByVal sender As System.Object, _
                              ByVal e As System.EventArgs) _
    Handles btnGrava.Click

        Dim intColu As Integer
        Dim intSele As Integer
        Dim iSele As Integer
        Dim iNoSele As Integer
        Dim intLoop As Integer
        Dim sLetra As String
        Dim sNumer As String
        Dim sLetr As String
        Dim interr As DialogResult
        Dim intLoop1 As Integer
        Dim sProcurado As String
        Dim iContana As Integer
        Dim iUmaLetra As Integer
        Dim InteirA As DialogResult
        Dim InteirB As DialogResult
        Dim InteirC As DialogResult
        Dim InteirD As DialogResult
        Dim sDebCre As String
        Dim iCntALinha As Integer
        Dim iCColuQ As Integer


        ' An empty tbCloneQ means no line has been cloned into dgvC yet, so there is nothing to
        ' mark.
        intColu = tbCloneQ.Columns.Count
        If intColu = 0 Then
            MsgBox("Selecione a linha com o campo que tenha o dado procurado." & vbNewLine & _
                   vbNewLine & "C L I Q U E   N A   L I N H A !", vbExclamation, "Procurando dados")
            Exit Sub
        End If
        Dim iAtivo As Integer
        Dim iSele2 As Integer
        iSele2 = 0
        iAtivo = 0
        ' Counts the selected cells in row 0 of dgvC and keeps the last selected index in iAtivo.
        ' The loop runs over tbCloneQ's column count, so it relies on dgvC showing that table's
        ' columns.
        For iSele = iSele2 To intColu - 1
            If dgvC.Rows(0).Cells(iSele).Selected = True Then
                iAtivo = iSele
                intSele = intSele + 1
            End If
        Next iSele
        ' Exactly one cell must be selected; zero or several selections leave every step variable
        ' unchanged.
        If intSele = 0 Then
            MsgBox("Selecione o campo que contém o dado procurado." & vbNewLine & _
                   vbNewLine & "C L I Q U E   N O   C A M P O", vbExclamation, "Procurando dados")
            Exit Sub
        End If
        If intSele > 1 Then
            MsgBox("Selecione SOMENTE um campo.")

            Exit Sub
        End If
        ' With no line chosen in LBLinha, the first line is selected and the click ends without
        ' recording anything, so the user has to click again.
        iLSele = LBLinha.SelectedIndex
        If iLSele < 0 Then
            iLSele = 0
            LBLinha.SelectedIndex = iLSele
            Exit Sub
        End If

        ' tbNoFoPr is treated as a list of starting lines in ascending order, with the start in
        ' column 0; both modes search it to measure the selected line relative to its block.
        iCnNoFoP = tbNoFoPr.Rows.Count
        ' Mode 1 handles the operation fields. sProcura holds the current prompt text, and the
        ' Case labels must match the entries of sProc exactly.
        If LbEsq.Text = 1 Then
            If iCnNoFoP > 0 Then
                For iNoSele = 0 To iCnNoFoP - 1
                    iLFlutua = tbNoFoPr.Rows(iNoSele).Item(0)
                    iD_Flut = iLSele - iLFlutua
                    If iLFlutua > iLSele Then
                        If iNoSele > 0 Then
                            iLFlutua = tbNoFoPr.Rows(iNoSele - 1).Item(0)
                            iD_Flut = iLSele - iLFlutua
                            iNoSele = iCnNoFoP - 1
                        End If
                    End If
                Next iNoSele
            End If
            ' In every accepted case the field's column is saved as iAtivo, iPula moves to the
            ' next index, and the next prompt is read from sProc. A rejected mark exits before
            ' iPula changes, so the same prompt stays on screen.
            Select Case sProcura
                Case "NUMERO DA NOTA"
                    iD_Nota = iD_Flut
                    iC_Nota = iAtivo
                    ' Only the note number and trade date store a line offset as well as a column;
                    ' the remaining fields store just the column.
                    sLetra = dgvC.Rows(0).Cells(iC_Nota).Value.ToString
                    ' A non-numeric value is scanned one character at a time. Mixed letters and
                    ' digits such as "12A" prompt for confirmation, letters only such as "ABC" are
                    ' rejected, and an empty cell sets neither flag and is accepted without a
                    ' prompt.
                    If IsNumeric(sLetra) = False Then
                        iContana = Len(sLetra)
                        sNumer = "nao"
                        sLetr = "nao"
                        If iContana > 0 Then
                            For iUmaLetra = 1 To iContana
                                If IsNumeric(Mid(sLetra, iUmaLetra, 1)) = True Then
                                    sNumer = "sim"
                                Else
                                    sLetr = "sim"
                                End If
                            Next iUmaLetra
                        End If
                        If sLetr = "sim" Then
                            If sNumer = "sim" Then
                                interr = MessageBox.Show("O dado do Campo " & iC_Nota + 1 & " é:  " & sLetra & vbNewLine & vbNewLine & _
                                                         "Você quer selecioná-lo como o NÚMERO DA NOTA?  ", _
                                                         "Criando um esquema de filtragem de dados", _
                                                         MessageBoxButtons.YesNo, _
                                                         MessageBoxIcon.Question, _
                                                         MessageBoxDefaultButton.Button1)
                                If interr = DialogResult.No Then
                                    Exit Sub
                                End If
                            Else
                                MsgBox("O dado do Campo " & iC_Nota + 1 & " não é o NÚMERO DA NOTA! " & vbNewLine & vbNewLine & _
                                       "Tente novamente.", vbCritical, "Criando um esquema de filtragem de dados")
                                Exit Sub
                            End If
                        End If
                    End If
                    ' Only this step also loads TBPalavra with the word for the next step, which
                    ' is sWord(1).
                    iPula = 1
                    sProcura = sProc(iPula)
                    LbProcur.Text = sProcura
                    TBPalavra.Text = sWord(iPula)
                ' The trade date must pass IsDate. Once it does, sEmCurso is set to "sim" and
                ' LBLinha jumps to the line index held in column 7 of tbNoFoPr's first row, so the
                ' later fields are marked on that operation line.
                Case "DATA DO PREGAO"
                    iD_Preg = iD_Flut
                    iC_Preg = iAtivo
                    sLetra = dgvC.Rows(0).Cells(iC_Preg).Value.ToString
                    If IsDate(sLetra) = False Then
                        MsgBox("O dado do Campo " & iC_Preg + 1 & " não é uma data! " & vbNewLine & vbNewLine & _
                               "Tente novamente.", vbCritical, "Criando um esquema de filtragem de dados")
                        Exit Sub
                    End If
                    sEmCurso = "sim"
                    iPula = 2
                    sProcura = sProc(iPula)
                    LbProcur.Text = sProcura
                    LBLinha.SelectedIndex = tbNoFoPr.Rows.Item(0).Item(7)

                    MsgBox("O programa selecionou a linha de operação " & tbNoFoPr.Rows.Item(0).Item(7).ToString & vbNewLine & vbNewLine & _
                           "Por favor, VERIFIQUE:" & vbNewLine & _
                           "Caso seja necessário consertar algma operação, ou que contenha algum elemento estranho na linha de operação, abra o arquivo de texto, e use ""Editar"" e ""Localizar"", para consertar o arquivo.", _
                          MsgBoxStyle.Exclamation, "Criando um esquema de filtragem de dados")
                ' The Case text must equal sProc(2) character for character, including the doubled
                ' quotes, or this step never matches.
                Case """C"" ou ""V"", de ""Compra"" ou ""Venda""  -  é a letra ""C"" ou ""V"" mais próxima do Nome do Ativo"
                    iC_CV = iAtivo
                    sLetra = dgvC.Rows(0).Cells(iC_CV).Value.ToString
                    If sLetra <> "C" And sLetra <> "V" Then
                        MsgBox("O dado do Campo " & iC_CV + 1 & " não é ""C"" e nem ""V"". " & vbNewLine & vbNewLine & _
                               "Tente novamente.", vbCritical, "Criando um esquema de filtragem de dados")
                        Exit Sub
                    End If
                    iPula = 3
                    sProcura = sProc(iPula)
                    LbProcur.Text = sProcura
                ' The asset name is accepted when its first three characters equal column 0 of one
                ' of the first iCnObjet rows of tbObjeMF. Values shorter than three characters are
                ' rejected without searching.
                Case "o Nome do Ativo negociado"
                    iC_Item = iAtivo
                    sLetra = dgvC.Rows(0).Cells(iC_Item).Value.ToString
                    sProcurado = "nao"
                    If Len(sLetra) >= 3 Then
                        For intLoop = 0 To iCnObjet - 1
                            If Strings.Left(sLetra, 3) = tbObjeMF.Rows(intLoop).Item(0).ToString Then
                                intLoop = iCnObjet - 1
                                sProcurado = "sim"
                            End If
                        Next intLoop
                    End If
                    If sProcurado = "sim" Then
                        iPula = 4
                        sProcura = sProc(iPula)
                        LbProcur.Text = sProcura
                    Else
                        MsgBox("O dado do Campo " & iC_Item + 1 & " não tem o código do Ativo ! " & vbNewLine & vbNewLine & _
                               "Tente novamente.", vbCritical, "Criando um esquema de filtragem de dados")
                        Exit Sub
                    End If
                ' The literal "AVISTA" is accepted as a maturity in place of a date. A failed date
                ' also clears the row selection before exiting.
                Case "a Data de Vencimento"
                    iC_Venc = iAtivo
                    sLetra = dgvC.Rows(0).Cells(iC_Venc).Value.ToString
                    If sLetra <> "AVISTA" Then
                        If IsDate(sLetra) = False Then
                            MsgBox("O dado do Campo " & iC_Venc + 1 & " não é uma data! " & vbNewLine & vbNewLine & _
                                   "Tente novamente.", vbCritical, "Criando um esquema de filtragem de dados")
                            dgvC.Rows(0).Selected = False
                            Exit Sub
                        End If
                    End If
                    iPula = 5
                    sProcura = sProc(iPula)
                    LbProcur.Text = sProcura
                ' The quantity must be numeric. A comma in it only triggers a confirmation,
                ' because quantities are expected to be whole numbers while prices carry a comma.
                Case "a Quantidade da operação"
                    iC_Quan = iAtivo
                    sLetra = dgvC.Rows(0).Cells(iC_Quan).Value.ToString
                    If IsNumeric(sLetra) = False Then
                        MsgBox("O dado do Campo " & iC_Quan + 1 & " não é número. " & vbNewLine & vbNewLine & _
                               "Tente novamente.", vbCritical, "Criando um esquema de filtragem de dados")
                        Exit Sub
                    End If
                    If InStr(sLetra, ",") > 0 Then
                        InteirA = MessageBox.Show("O campo selecionado tem uma VÍRGULA." & vbNewLine & vbNewLine & _
                                              "Você confirma que este é a ""Quantidade"" ? ", _
                                              "Esquema de Filtragem de Dados", _
                                              MessageBoxButtons.YesNo, _
                                              MessageBoxIcon.Question, _
                                              MessageBoxDefaultButton.Button1)
                        If InteirA = DialogResult.No Then
                            Exit Sub
                        End If
                    End If
                    iPula = 6
                    sProcura = sProc(iPula)
                    LbProcur.Text = sProcura
                ' This is the reverse of the quantity check: a numeric value without a comma asks
                ' for confirmation as a price.
                Case "o Preço/Auste   -   Atenção:  não confunda com o Valor da Operação. Veja o arquivo .pdf."
                    iC_Prec = iAtivo
                    sLetra = dgvC.Rows(0).Cells(iC_Prec).Value.ToString
                    If IsNumeric(sLetra) = False Then
                        MsgBox("O dado do Campo " & iC_Prec + 1 & " não é número. " & vbNewLine & vbNewLine & _
                               "Tente novamente.", vbCritical, "Criando um esquema de filtragem de dados")
                        Exit Sub
                    End If
                    If InStr(sLetra, ",") = 0 Then
                        InteirB = MessageBox.Show("O campo selecionado não parece ser preço (sem vírgula)." & vbNewLine & vbNewLine & _
                                               "Você confirma que este é o ""Preço/Auste"" ? ", _
                                               "Esquema de Filtragem de Dados", _
                                               MessageBoxButtons.YesNo, _
                                               MessageBoxIcon.Question, _
                                               MessageBoxDefaultButton.Button1)
                        If InteirB = DialogResult.No Then
                            Exit Sub
                        End If
                    End If
                    iPula = 7
                    sProcura = sProc(iPula)
                    LbProcur.Text = sProcura
                ' Exact matches for NORMAL, DAYTRADE and AJUPOS are accepted, and any value that
                ' merely contains "LIQU" is accepted too.
                Case "Tipo:  ""NORMAL"", ""DAYTRADE"", ""AJUPOS"", ou ""LIQU"""
                    iC_Dayt = iAtivo
                    sLetra = dgvC.Rows(0).Cells(iC_Dayt).Value.ToString
                    If sLetra <> "DAYTRADE" And sLetra <> "AJUPOS" And sLetra <> "NORMAL" And InStr(sLetra, "LIQU") = 0 Then
                        MsgBox("O dado do Campo " & iC_Dayt + 1 & " não é ""NORMAL"", ""DAYTRADE"", ""AJUPOS"", ou ""LIQU"". " & vbNewLine & vbNewLine & _
                               "Tente novamente.", vbCritical, "Criando um esquema de filtragem de dados")
                        Exit Sub
                    End If
                    iPula = 8
                    sProcura = sProc(iPula)
                    LbProcur.Text = sProcura
                ' Besides being numeric, the value is passed to DINHEIRO; a result of "NAO" only
                ' asks for confirmation and does not reject the mark.
                Case "o Valor da Operação"
                    iC_VOpe = iAtivo
                    sLetra = dgvC.Rows(0).Cells(iC_VOpe).Value.ToString
                    If IsNumeric(sLetra) = False Then
                        MsgBox("O dado do Campo " & iC_VOpe + 1 & " não é número. " & vbNewLine & vbNewLine & _
                               "Tente novamente.", vbCritical, "Criando um esquema de filtragem de dados")
                        Exit Sub
                    End If
                    If DINHEIRO(sLetra) = "NAO" Then
                        InteirC = MessageBox.Show("O campo selecionado NÃO É DINHEIRO." & vbNewLine & vbNewLine & _
                                               "Você confirma que este é o ""Valor da Operação"" ? ", _
                                               "Esquema de Filtragem de Dados", _
                                               MessageBoxButtons.YesNo, _
                                               MessageBoxIcon.Question, _
                                               MessageBoxDefaultButton.Button1)
                        If InteirC = DialogResult.No Then
                            Exit Sub
                        End If
                    End If
                    iPula = 9
                    sProcura = sProc(iPula)
                    LbProcur.Text = sProcura
                ' Step 9 takes the debit/credit letter as a separate column from the buy/sell
                ' letter of step 2, even though both accept "C".
                Case """D"" ou ""C"", de ""Débito"" ou ""Crédito""  -  é a letra ""D"" ou ""C"" mais afastada do Nome do Ativo"
                    iC_DC = iAtivo
                    sLetra = dgvC.Rows(0).Cells(iC_DC).Value.ToString
                    If sLetra <> "D" And sLetra <> "C" Then
                        MsgBox("O dado do Campo " & iC_DC + 1 & " não é ""D"" ou ""C"", de ""Débito"" ou ""Crédito"". " & vbNewLine & vbNewLine & _
                               "Tente novamente.", vbCritical, "Criando um esquema de filtragem de dados")
                        Exit Sub
                    End If
                    iPula = 10
                    sProcura = sProc(iPula)
                    LbProcur.Text = sProcura
                ' The fee is the last operation field. Accepting it sets iPula to 11 and moves the
                ' form to its save state: Grava off, Salvar on, prompts and grid hidden.
                Case "a Taxa da operação"
                    iC_Taxa = iAtivo
                    sLetra = dgvC.Rows(0).Cells(iC_Taxa).Value.ToString
                    If IsNumeric(sLetra) = False Then
                        MsgBox("O dado do Campo " & iC_Taxa + 1 & " não é número. " & vbNewLine & vbNewLine & _
                               "Tente novamente.", vbCritical, "Criando um esquema de filtragem de dados")
                        Exit Sub
                    End If
                    If DINHEIRO(sLetra) = "NAO" Then
                        InteirD = MessageBox.Show("O campo selecionado NÃO É DINHEIRO." & vbNewLine & vbNewLine & _
                                               "Você confirma que este é a ""Taxa da operação"" ? ", _
                                               "Esquema de Filtragem de Dados", _
                                               MessageBoxButtons.YesNo, _
                                               MessageBoxIcon.Question, _
                                               MessageBoxDefaultButton.Button1)
                        If InteirD = DialogResult.No Then
                            Exit Sub
                        End If
                    End If
                    iPula = 11
                    btnVoltar.Enabled = True
                    btnGrava.Enabled = False
                    btnSave.Enabled = True
                    LbProcu1.Visible = False
                    LbProcur.Visible = False
                    dgvC.Visible = False
                    MsgBox("Completou esta etapa!" & vbNewLine & vbNewLine & _
                           "Clique em  ""Salvar Esquema""," & vbNewLine & vbNewLine & _
                           "ou  ""Voltar""  para alterá-lo.", _
                    vbInformation, "Criando um esquema de filtragem de dados")
            End Select
        End If
        ' Mode 2 maps the eight closing rows of tbEsqFec to steps 11–18. Each closing value must
        ' be money and is stored by position among the money cells of its line.
        If LbEsq.Text = 2 Then
            sDebCre = ""
            ' Closing line search: column 8 of tbNoFoPr, when filled, gives the closing line
            ' directly; otherwise it is the start in column 0 plus iDelta. The offset is measured
            ' from the last closing line at or before the selection, in the same way as the mode 1
            ' search.
            If iCnNoFoP > 0 Then
                For iNoSele = 0 To iCnNoFoP - 1
                    sDebCre = tbNoFoPr.Rows(iNoSele).Item(8).ToString
                    If sDebCre = "" Then
                        iLFlutua = tbNoFoPr.Rows(iNoSele).Item(0)
                        iFecham = iLFlutua + iDelta
                    Else
                        iFecham = CInt(sDebCre)
                    End If
                    iD_Fec = iLSele - iFecham
                    If iFecham > iLSele Then
                        If iNoSele > 0 Then
                            sDebCre = tbNoFoPr.Rows(iNoSele - 1).Item(8).ToString
                            If sDebCre = "" Then
                                iLFlutua = tbNoFoPr.Rows(iNoSele - 1).Item(0)
                                iFecham = iLFlutua + iDelta
                            Else
                                iFecham = CInt(sDebCre)
                            End If
                            iD_Fec = iLSele - iFecham
                            iNoSele = iCnNoFoP - 1
                        End If
                    End If
                Next iNoSele
            End If
            ' Only the pass where iCntALinha equals iPula does any work, and setting iCntALinha to
            ' 18 at its end stops the loop, so each click handles one closing step.
            For iCntALinha = 11 To 18
                If iCntALinha = iPula Then
                    sLetra = dgvC.Rows(0).Cells(iAtivo).Value.ToString
                    ' Closing values must be money, unlike the mode 1 checks that only ask for
                    ' confirmation.
                    If DINHEIRO(sLetra) = "NAO" Then
                        MsgBox("O campo selecionado NÃO É DINHEIRO." & vbNewLine & vbNewLine & _
                               "Tente novamente.", vbCritical, "Criando um esquema de filtragem de dados")
                        Exit Sub
                    End If
                    ' Counts the cells left of the selection for which DINHEIRO returns "NAO" and
                    ' subtracts them, so the stored column counts only money cells. Example:
                    ' selecting index 3 when indices 0 and 1 are not money and index 2 is gives
                    ' stored column 1.
                    intColu = dgvC.ColumnCount
                    iCColuQ = 0
                    For intLoop1 = 0 To intColu - 1
                        If intLoop1 < iAtivo Then
                            sLetra = dgvC.Rows(0).Cells(intLoop1).Value.ToString
                            sNumer = DINHEIRO(sLetra)
                            If sNumer = "NAO" Then
                                iCColuQ = iCColuQ + 1
                            End If
                        End If
                    Next intLoop1
                    iAtivo = iAtivo - iCColuQ
                    ' Index iCntALinha - 11 lines iDFec and iCFec up with the rows of tbEsqFec,
                    ' which btnSave copies back in the same order.
                    iDFec(iCntALinha - 11) = iD_Fec
                    iCFec(iCntALinha - 11) = iAtivo
                    iPula = iPula + 1
                    ' Steps 15 and 17 look for the words "+OUTROS" and "LIQUIDO DA NOTA" from
                    ' tbEsqFec, so the word in TBPalavra is searched for again to move LBLinha to
                    ' the line that contains it.
                    If iPula = 15 Or iPula = 17 Then
                        TBPalavra.Text = sWord(iPula)
                        TBPalavra.Refresh()
                        iLSele = 0    'A palavra escolhida anteriormente, SEMPRE negrita, será localizada.
                        LOCALIZAR_PALAVRA()
                    End If
                    ' Step 18, the net total, is the last closing row, so the form moves to its
                    ' save state instead of showing another prompt.
                    If iCntALinha = 18 Then
                        btnVoltar.Enabled = True
                        btnGrava.Enabled = False
                        btnSave.Enabled = True
                        LbProcu1.Visible = False
                        LbProcur.Visible = False
                        dgvC.Visible = False
                        MsgBox("Clique em  ""Salvar Esquema""," & vbNewLine & vbNewLine & _
                               "ou  ""Voltar""  para alterá-lo.", _
                        vbInformation, "Criando um esquema de filtragem de dados")
                    Else
                        sProcura = sProc(iPula)
                        LbProcur.Text = sProcura
                    End If
                    iCntALinha = 18
                End If
            Next iCntALinha
        End If

        ' Back stays disabled only at the very first step, because btnVoltar reads sProc(iPula -
        ' 1).
        If iPula = 0 Then
            btnVoltar.Enabled = False
        Else
            btnVoltar.Enabled = True
        End If

        ' The selection is cleared after every click, whether the mark was accepted or not, so the
        ' next field has to be picked again.
        dgvC.Rows(0).Selected = False

    End Sub


    ''' <summary>
    ''' Steps back one prompt and restores the marking controls; the value stored for the step being
    ''' revisited stays as it was until it is marked again.
    ''' </summary>
    Private Sub btnVoltar_Click(ByVal sender As System.Object, _
                             ByVal e As System.EventArgs) _
    Handles btnVoltar.Click

        ' This depends on btnVoltar being disabled at the lowest step of each mode, so iPula never
        ' goes below 0 or below 11 in mode 2.
        iPula = iPula - 1
        dgvC.Visible = True
        dgvC.Rows(0).Selected = False
        LbProcu1.Visible = True
        LbProcur.Visible = True
        btnGrava.Enabled = True
        btnSave.Enabled = False
        sProcura = sProc(iPula)
        LbProcur.Text = sProcura
        ' In mode 1, steps 2–10 are marked on the operation line, so LBLinha jumps back to the
        ' index in column 7 of tbNoFoPr's first row. Steps 0, 1 and 11 search again for the step's
        ' word instead.
        If LbEsq.Text = 1 Then
            If iPula = 0 Then
                btnVoltar.Enabled = False
            End If
            TBPalavra.Text = sWord(iPula)
            TBPalavra.Refresh()
            If iPula > 1 And iPula < 11 Then
                LBLinha.SelectedIndex = tbNoFoPr.Rows.Item(0).Item(7)
            Else
                iLSele = 0    'A palavra escolhida anteriormente, SEMPRE negrita, será localizada.
                LOCALIZAR_PALAVRA()
            End If
        End If
        ' Mode 2 cannot go back past step 11, the first closing row, so Back is disabled there.
        If LbEsq.Text = 2 Then
            If iPula <= 11 Then
                btnVoltar.Enabled = False
            End If
            TBPalavra.Text = sWord(iPula)
            TBPalavra.Refresh()
            iLSele = 0    'A palavra escolhida anteriormente, SEMPRE negrita, será localizada.
            LOCALIZAR_PALAVRA()
        End If

    End Sub

    ''' <summary>
    ''' Commits the marked scheme and restores the main controls. What is written depends on the
    ''' mode.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, _
                             ByVal e As System.EventArgs) _
    Handles btnSave.Click

        Dim iIg As Integer

        PaLinhas.Visible = False
        btnProcurarArquivo.Enabled = True
        btnFiltrarDados.Enabled = True
        btnVerLinha.Enabled = True
        Timer1.Enabled = False
        ' In mode 1, sEmCurso is reset and the new scheme becomes the chosen one (sElegeu).
        If LbEsq.Text = 1 Then
            sEmCurso = "nao"
            ' The new scheme number is the row count of tbEsqFUT.
            iCnEsq = tbEsqFUT.Rows.Count
            sNoEsq = CStr(iCnEsq)
            sElegeu = sNoEsq
            ' Column order: scheme number, note offset and column, trade date offset and column,
            ' then the columns for asset, buy/sell, maturity, quantity, price, type, value,
            ' debit/credit and fee. The readers of tbEsqFUT depend on this order.
            tbEsqFUT.Rows.Add(sNoEsq,
                          iD_Nota,
                          iC_Nota,
                          iD_Preg,
                          iC_Preg,
                          iC_Item,
                          iC_CV,
                          iC_Venc,
                          iC_Quan,
                          iC_Prec,
                          iC_Dayt,
                          iC_VOpe,
                          iC_DC,
                          iC_Taxa)
            ' Saving ds2 stores the new scheme, together with the rest of that dataset, in the
            ' fixed XML file.
            ds2.WriteXml("C:\TaltaZo\aabcini.xml")

            MsgBox("Ok." & vbNewLine & vbNewLine & _
                   "Clique em  ""Filtrar dados"".",
                    MsgBoxStyle.Information, "Filtrando dados")
        ElseIf LbEsq.Text = 2 Then

            ' Requires tbEsqFec to hold the eight rows added in TBoxArquivo_TextChanged. Each row
            ' is marked "sim" with its offset and money-column position.
            For iIg = 0 To 7
                tbEsqFec.Rows(iIg).Item(1) = "sim"
                tbEsqFec.Rows(iIg).Item(2) = iDFec(iIg)
                tbEsqFec.Rows(iIg).Item(3) = iCFec(iIg)
            Next iIg
            ' Setting sPriNota to "nao" undoes the "sim" set when a new file is chosen; the user
            ' is then asked to filter again.
            sPriNota = "nao"
            MsgBox("Ok." & vbNewLine & vbNewLine & _
                   "Novamente clique em  ""Filtrar dados"".",
                    MsgBoxStyle.Information, "Filtrando dados")
        End If


    End Sub

    ''' <summary>
    ''' Choosing another file resets the chosen scheme and the read data, then rebuilds the eight
    ''' closing rows with their flags cleared.
    ''' </summary>
    Private Sub TBoxArquivo_TextChanged(ByVal sender As System.Object, _
                                  ByVal e As System.EventArgs) _
  Handles TBoxArquivo.TextChanged
        Dim iClar As Integer

        sElegeu = ""
        sPriNota = "sim"
        tbLido.Clear()
        tbEsqFec.Clear()

        ' Columns are: prompt label, marked flag, line offset, column, and search word. The last
        ' two rows share the word "LIQUIDO DA NOTA", so both are found on the same line.
        tbEsqFec.Rows.Add("Taxa registro BM&F", "nao", 0, 0, "REGISTRO")
        tbEsqFec.Rows.Add("Taxas BM&F (emol+f.gar)", "nao", 0, 0, "EMOL")
        tbEsqFec.Rows.Add("IRRF - ( NÃO é de Day Trade )", "nao", 0, 0, "IRRF")
        tbEsqFec.Rows.Add("IRRF Day Trade (projecao)", "nao", 0, 0, "DAYTRADE")
        tbEsqFec.Rows.Add("+Outros Custos  (Geralmente na mesma linha do ""I.S.S"")", "nao", 0, 0, "+OUTROS")
        tbEsqFec.Rows.Add("I.S.S", "nao", 0, 0, "I.S.S")
        tbEsqFec.Rows.Add("Outros  (Outros valores a deduzir. Geralmente, na mesma linha do ""Total líquido da nota"")", "nao", 0, 0, "LIQUIDO DA NOTA")
        tbEsqFec.Rows.Add("Total líquido da nota", "nao", 0, 0, "LIQUIDO DA NOTA")

        ' Copies each row's label and word into sProc and sWord at 11 + row index, which is how
        ' steps 11–18 of btnGrava and btnVoltar get their prompts.
        For iClar = 0 To 7
            sProc(11 + iClar) = tbEsqFec.Rows(iClar).Item(0).ToString
            sWord(11 + iClar) = tbEsqFec.Rows(iClar).Item(4).ToString
        Next iClar

    End Sub

    ''' <summary>
    ''' After confirmation, removes every futures scheme and rewrites the XML file. Resetting iCnEsq
    ''' to 0 makes the next saved scheme number 0.
    ''' </summary>
    Private Sub btnEsquema_Click(ByVal sender As System.Object, _
                                  ByVal e As System.EventArgs) _
  Handles btnEsquema.Click
        Dim iSim As DialogResult

        iSim = MessageBox.Show("Se o esquema de filtragem que você criou anteriormente está falhando ao captar os dados, você poderá apagar o esquema, e depois refazê-lo. Não esqueça que você terá que apagar as notas erradas, ou se deletar o arquivo todo, .xml, terá que recomeçar, criando novo Exercício (""Exercício"" -> ""Novo"" ->, etc.). " & vbNewLine & vbNewLine & _
                               "LEMBRE-SE que no caso de apagar notas, também ficam perdidas as convalidações que, por ventura, já tenham sido feitas nestas notas." & vbNewLine & vbNewLine & _
                               "Você quer apagar o Esquema AGORA ?    (só apaga o Esquema de mercado Futuro)", "Refazendo um Esquema de Filtragem de Dados", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
        If iSim = DialogResult.Yes Then
            ' Only tbEsqFUT is cleared; tbEsqFec and the notes already read are left as they are.
            tbEsqFUT.Clear()
            ds2.WriteXml("C:\TaltaZo\aabcini.xml")
            MsgBox("Os Esquemas do mercado de FUTURO foram apagados.")
            sElegeu = ""
            iCnEsq = 0
        End If
    End Sub

    ''' <summary>
    ''' Shows the hint label at a fixed spot while the pointer rests on btnAlterar.
    ''' </summary>
    Private Sub btnAlterar_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAlterar.MouseHover
        lbDica.Location = New System.Drawing.Point(572, 550)
        lbDica.Text = "Salvar as alterações desta nota"
        lbDica.Visible = True
    End Sub

End Class
