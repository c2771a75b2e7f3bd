''' <summary>
''' Lets the user rename an item/asset of one market group (VISTA/TERMO, options or FUTURO) across
''' the shared operations table tbOper2, the initial-position table tbPosIni and the item table
''' tbItemAt. Choosing a market radio button fills ListBox1 with that group's names. Selecting a
''' name puts it in the read-only TBoxUso and shows where it is used, while the new name is typed
''' into TBoxSubs, which upper-cases and trims it. btnSubstituir validates the pair and locks the
''' controls behind a confirmation panel; btnNão unlocks them, and btnSim unlocks them, checks for
''' name clashes, renames, flags notes and merges duplicate positions. Work is shared with the rest
''' of the program through module-level tables and variables such as sOndeVai, sNoAtual and
''' sCorrige, and tables are saved with WriteXml.
''' </summary>
Public Class F3ItemAtivos

    ''' <summary>
    ''' Market group in use, "Acao", "Opcao" or "Futuro"; set by Form Load and by the CHECK_
    ''' routines, and read by btnSim to choose the clash test and which list to rebuild afterwards.
    ''' </summary>
    Dim sQCheck As String
    ''' <summary>
    ''' Last selected ListBox1 index for each market group (iACAO, iOPCAO, iFUTU), saved by
    ''' ListBox1_SelectedIndexChanged and restored when CHECK_ rebuilds the list, so switching
    ''' markets back and forth keeps each group's position.
    ''' </summary>
    Dim iACAO As Integer = 0
    Dim iOPCAO As Integer = 0
    Dim iFUTU As Integer = 0

    ''' <summary>
    ''' Clicking the form background dismisses the inline message label used instead of message
    ''' boxes for input errors.
    ''' </summary>
    Private Sub F3ItemAtivos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click
        LbMsgBox.Visible = False
    End Sub

    Private Sub F3ItemAtivos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Replacement is allowed only when the first column of the third row of tbCentss is "S";
        ' any other value shows lbVermelho and leaves btnSubstituir disabled for the life of the
        ' form.
        If tbCentss.Rows(2).Item(0).ToString = "S" Then
            lbVermelho.Visible = False
        Else
            lbVermelho.Visible = True
            btnSubstituir.Enabled = False
        End If
        ' sOndeVai picks the starting market; setting Checked raises CheckedChanged only when the
        ' value actually changes, and that handler fills ListBox1 through CHECK_. An unknown code
        ' falls back to the Acao group.
        Select Case sOndeVai
            Case "A"
                sQCheck = "Acao"
                OpcaoAcao.Checked = True
            Case "O"
                sQCheck = "Opcao"
                OpcaoOpcao.Checked = True
            Case "F"
                sQCheck = "Futuro"
                OpcaoFuturo.Checked = True
            Case Else
                sQCheck = "Acao"
                OpcaoAcao.Checked = True
        End Select
    End Sub

    Private Sub btnSubstituir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSubstituir.Click

        ' The three checks run in order and each stops at the first problem; nothing has been
        ' locked or changed yet, so the user can just correct the fields.
        If TBoxUso.Text = "" Then
            LbMsgBox.Visible = True
            LbMsgBox.Text = "O nome do item para ser substituido está em branco."
            Exit Sub
        End If

        If TBoxSubs.Text = "" Then
            LbMsgBox.Visible = True
            LbMsgBox.Text = "Preencha o campo  ""Substituir por ..."" "
            Exit Sub
        End If
        ' Exact text comparison; TBoxSubs text has already been upper-cased as it was typed, and
        ' is trimmed each time the box loses focus.
        If TBoxUso.Text = TBoxSubs.Text Then
            LbMsgBox.Visible = True
            LbMsgBox.Text = "Os dois nomes são iguais."
            Exit Sub
        End If

        ' Everything that could change the chosen name or market is locked while PanelYes waits,
        ' so btnSim works on the same pair that was shown in the confirmation text.
        OpcaoAcao.Enabled = False
        OpcaoOpcao.Enabled = False
        OpcaoFuturo.Enabled = False
        ListBox1.Enabled = False
        ListBox2.Enabled = False
        btnSEL.Enabled = False
        TBoxSubs.Enabled = False
        btnSubstituir.Enabled = False
        PanelYes.Visible = True

        ' The message names ArqSelec as the exercise whose tables will be changed.
        LbTodos.Text = "Todos os nomes  """ & TBoxUso.Text & """  serão substituidos" _
                   & vbCrLf & "por  """ & TBoxSubs.Text & """,  nas tabelas de ""Operações""" _
                   & vbCrLf + "e de ""Posição Inicial""." _
                   & vbCrLf & vbCrLf & "Somente no Exercício  " & ArqSelec & "." _
                   & vbCrLf & vbCrLf & "Você quer continuar?"

    End Sub

    Private Sub btnSim_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSim.Click

        ' Controls are unlocked before any check, so each cancelling Exit Sub below still leaves
        ' the form usable.
        PanelYes.Visible = False

        OpcaoAcao.Enabled = True
        OpcaoOpcao.Enabled = True
        OpcaoFuturo.Enabled = True
        ListBox1.Enabled = True
        ListBox2.Enabled = True
        btnSEL.Enabled = True
        TBoxSubs.Enabled = True
        btnSubstituir.Enabled = True

        ' TBoxSubs must keep this value for the whole run, because
        ' JUNTAR_OS_ITENS_QUE_SAO_IGUAIS_NA_tbPosIni reads the new name from TBoxSubs again.
        Dim sNovoNome As String = TBoxSubs.Text

        ' sNoAtual holds the old name for the run; it is cleared only at the end of a run that is
        ' not cancelled, so early exits leave it set.
        sNoAtual = TBoxUso.Text
        sCorrige = "nao"

        ' Row counts are taken once here; the clash checks below only read the tables.
        iCntOp = tbOper2.Rows.Count
        iCntIA = tbItemAt.Rows.Count

        'Existe algum nome usado para mudar (sNovoNome) que já está sendo usado por outro item/ativo?
        If iCntIA > 0 Then

            Dim sJaUsado As String = ""
            ' The Do loop runs a single pass ending in Exit Do; Continue Do is used as a jump back
            ' to the top, where a non-empty sJaUsado cancels the run. Example: renaming to "PETR4"
            ' under Acao when a row named "PETR4" has market "OPCAO DE COMPRA" sets sJaUsado to
            ' that market, jumps back, shows it and exits before any table is touched.
            Do

                Dim iii As Integer

                ' On the first pass sJaUsado is empty; it is non-empty here only after a Continue
                ' Do from a clash below.
                If sJaUsado <> "" Then

                    MsgBox("O nome que iria substituir o ""Nome do item"" já está" _
                         & " sendo usado por outro Item/Ativo, em outro Mercado:  " _
                         & sJaUsado & vbCrLf & vbCrLf _
                         & "O procedimento foi cancelado")
                    Exit Sub

                End If

                Select Case sQCheck
                    'Os itens terão nomes diferentes dos que estão em "tbItemAt"
                    Case "Acao"

                        ' Names beginning with "O " are refused for the Acao and Opcao groups
                        ' only; the Futuro group accepts them.
                        If Strings.Left(sNovoNome, 2) = "O " Then
                            MsgBox("O nome começando com a letra ""O"" mais um espaço" _
                                 & " são exclusivos para ""Opções do Mercado Futuro"". " _
                                 & vbCrLf & vbCrLf + "O procedimento foi cancelado")
                            Exit Sub
                        End If

                        ' Column 2 is the item name and column 0 the market. A match inside the
                        ' group's own markets (VISTA or TERMO) also sets sJaUsado but does not
                        ' cancel, because the loop then ends through Exit Do.
                        For iii = 0 To iCntIA - 1
                            If tbItemAt.Rows.Item(iii).Item(2).ToString = sNovoNome Then
                                sJaUsado = tbItemAt.Rows.Item(iii).Item(0).ToString
                                If sJaUsado <> "VISTA" And sJaUsado <> "TERMO" Then
                                    Continue Do
                                End If
                            End If
                        Next

                    Case "Opcao"
                        ' Same clash test for the option group, whose own markets are OPCAO DE
                        ' COMPRA and OPCAO DE VENDA; the "O " test inside the loop depends only on
                        ' sNovoNome, so it gives the same answer on every pass.
                        For iii = 0 To iCntIA - 1
                            If Strings.Left(sNovoNome, 2) = "O " Then
                                MsgBox("O nome começando com a letra ""O"" mais um espaço" _
                                     & " são exclusivos para ""Opções do Mercado Futuro"". " _
                                     & vbCrLf & vbCrLf + "O procedimento foi cancelado")
                                Exit Sub
                            End If
                            If tbItemAt.Rows.Item(iii).Item(2).ToString = sNovoNome Then
                                sJaUsado = tbItemAt.Rows.Item(iii).Item(0).ToString
                                If sJaUsado <> "OPCAO DE COMPRA" And sJaUsado <> "OPCAO DE VENDA" Then
                                    Continue Do
                                End If
                            End If
                        Next

                    Case "Futuro"
                        ' Clash test for the futures group: any matching row whose market is not
                        ' FUTURO cancels the run.
                        For iii = 0 To iCntIA - 1
                            If tbItemAt.Rows.Item(iii).Item(2).ToString = sNovoNome Then
                                sJaUsado = tbItemAt.Rows.Item(iii).Item(0).ToString
                                If sJaUsado <> "FUTURO" Then
                                    Continue Do
                                End If
                            End If
                        Next

                        'começa a verificar possíveis problemas com as notas de corretagem.
                        If iCntOp > 0 Then

                            Dim sProcNota As String = ""

                            ' tbCloneQ takes the schema of tbAAA and collects note numbers to be
                            ' recalculated after the rename; it is only filled on this futures
                            ' path, and is read again near the end of the method.
                            tbCloneQ = tbAAA.Clone
                            tbCloneQ.Clear()

                            'Está passando de "Opção de Mercado Futuro" para um nome
                            ' --- não ou --no nome mudado há "O "
                            'sNoAtual é um item com "O " ... e .... sNovoNome não tem "O "
                            If (Strings.Left(sNoAtual, 2) <> "O ") And (Strings.Left(sNovoNome, 2) = "O ") _
                            Or (Strings.Left(sNoAtual, 2) = "O ") And (Strings.Left(sNovoNome, 2) <> "O ") Then

                                'Vai varrer a tabela de Operações para procurar quais notas têm
                                'a ocorrência de "Ajuste de posição" com "Opção de Mercado Futuro"
                                Dim iQui As Integer

                                For iQui = 0 To iCntOp - 1
                                    ' Column 4 of tbOper2 is the item name, column 5 holds "A" for
                                    ' a position adjustment, and column 0 is the note number.
                                    If tbOper2.Rows.Item(iQui).Item(4).ToString = sNoAtual Then
                                        ' A single adjustment row for the old name cancels the
                                        ' whole rename, and tbCloneQ is emptied so no notes from
                                        ' this run are recalculated.
                                        If tbOper2.Rows.Item(iQui).Item(5).ToString = "A" Then
                                            MsgBox("O nome deste Item/Ativo não pode começar com ""O ""," _
                                                 & " de ""Opção de Mercado Futuro"", porque existe um ""A""," _
                                                 & " de ""Ajuste de Posição"", na operação." _
                                                 & vbCrLf & vbCrLf & "Você precisa verificar a nota nº " _
                                                 & tbOper2.Rows.Item(iQui).Item(0).ToString _
                                                 & ". " & vbCrLf + vbCrLf & "O procedimento foi cancelado")

                                            tbCloneQ.Clear()
                                            Exit Sub
                                        Else
                                            ' Only repeats of the note just added are skipped, so
                                            ' a note whose rows are not next to each other is
                                            ' added once per block.
                                            If sProcNota <> tbOper2.Rows.Item(iQui).Item(0).ToString Then
                                                tbCloneQ.Rows.Add(tbOper2.Rows.Item(iQui).Item(0).ToString)
                                                sProcNota = tbOper2.Rows.Item(iQui).Item(0).ToString
                                            End If
                                        End If
                                    End If
                                Next

                            End If

                        End If

                End Select

                Exit Do

            Loop

        End If

        'Começa a substituição dos nomes.
        'Substituindo na tabela de Operações
        Dim i As Integer
        Dim iQue As Integer
        ' bSegue becomes True as soon as any of the three tables holds the old name, and decides
        ' between the "not found" message and the final refresh.
        Dim bSegue As Boolean = False

        If iCntOp > 0 Then

            Dim sNNota As String = ""
            Dim sProcV As String = ""
            Dim sProcC As String = ""
            Dim iQtC As Integer = 0
            Dim iQtV As Integer = 0

            'escreve no tabela de Operações> tbOpeClo os itens onde serão feitas trocas.
            tbOpeClo = tbOper2.Clone
            tbOpeClo.Clear()

            For iQue = 0 To iCntOp - 1
                ' Every row with the old name is renamed in place, whatever its market or side.
                If tbOper2.Rows.Item(iQue).Item(4).ToString = sNoAtual Then
                    bSegue = True
                    'Troca o item da nota "sNoAtual" para "sNovoNome" em tbOper2
                    tbOper2.Rows.Item(iQue).Item(4) = sNovoNome
                    If sNNota <> tbOper2.Rows.Item(iQue).Item(0).ToString Then
                        tbOpeClo.Rows.Add(tbOper2.Rows.Item(iQue).ItemArray)
                        sNNota = tbOper2.Rows.Item(iQue).Item(0).ToString
                    End If
                End If
            Next

            'Começa a checar se as operações em tbOpeClo estão adequadas
            Dim iQtos As Integer = tbOpeClo.Rows.Count

            If iQtos > 0 Then

                Dim iQui As Integer = 0
                Dim iQua As Integer
                Dim sBuscar As String = "nao"

                ' Second pass over each affected note: counts renamed rows by side and, when a
                ' note has both a buy and a sell of the new name, records it once in tbNoAdeq.
                ' iQui carries the start position forward from one note to the next, and sBuscar
                ' marks that the current note's block has been entered.
                For iQue = 0 To iQtos - 1

                    sNNota = tbOpeClo.Rows.Item(iQue).Item(0).ToString

                    ' Scanning from iQui assumes each note's rows are contiguous in tbOper2 and
                    ' that tbOpeClo lists notes in the same order as tbOper2.
                    For iQua = iQui To iCntOp - 1

                        If sNNota = tbOper2.Rows.Item(iQua).Item(0).ToString Then

                            sBuscar = "sim"

                            If tbOper2.Rows.Item(iQua).Item(4).ToString = sNovoNome Then

                                ' Column 1 "C" counts as a buy; any other value counts as a sell.
                                If tbOper2.Rows.Item(iQua).Item(1).ToString = "C" Then
                                    iQtC = iQtC + 1
                                Else
                                    iQtV = iQtV + 1
                                End If
                            End If

                            'fechando a busca na tabela de "Nota de Corretagem e checando possível inadequação.

                            If iQua = iCntOp - 1 Then
                                ' Example: note 123 holding "C PETR4" and "V PETR4" after the
                                ' rename gives iQtC = 1 and iQtV = 1, so note 123 is added to
                                ' tbNoAdeq.
                                If (iQtC > 0 And iQtV > 0) Then

                                    sProcC = "nao"

                                    iCnNAdeq = tbNoAdeq.Rows.Count

                                    Dim iNA As Integer
                                    ' Setting the counter to its last value ends the For after
                                    ' this pass, so the search stops at the first match.
                                    For iNA = 0 To iCnNAdeq - 1
                                        If sNNota = tbNoAdeq.Rows.Item(iNA).Item(0).ToString Then
                                            sProcC = "sim"
                                            iNA = iCnNAdeq - 1
                                        End If
                                    Next

                                    If sProcC = "nao" Then
                                        ' The stored flag is "F" when column 2 (market) is FUTURO
                                        ' and "B" otherwise.
                                        If tbOper2.Rows.Item(iQua).Item(2).ToString = "FUTURO" Then
                                            sProcV = "F"
                                        Else
                                            sProcV = "B"
                                        End If
                                        tbNoAdeq.Rows.Add(sNNota, sProcV)
                                    End If

                                End If
                                iQtC = 0
                                iQtV = 0
                            End If
                        Else
                            ' First row after the note's block: the block is closed here and iQui
                            ' keeps this position as the start for the next note.
                            If sBuscar = "sim" Then
                                sBuscar = "nao"
                                iQui = iQua
                                If iQtC > 0 And iQtV > 0 Then
                                    sProcC = "nao"

                                    iCnNAdeq = tbNoAdeq.Rows.Count

                                    Dim iNA As Integer
                                    For iNA = 0 To iCnNAdeq - 1
                                        If sNNota = tbNoAdeq.Rows.Item(iNA).Item(0).ToString Then
                                            sProcC = "sim"
                                            iNA = iCnNAdeq - 1
                                        End If
                                    Next

                                    If sProcC = "nao" Then
                                        ' The market is taken from iQua - 1, the last row that
                                        ' belonged to the note.
                                        If tbOper2.Rows.Item(iQua - 1).Item(2).ToString = "FUTURO" Then
                                            sProcV = "F"
                                        Else
                                            sProcV = "B"
                                        End If
                                        tbNoAdeq.Rows.Add(sNNota, sProcV)
                                    End If
                                End If
                                iQtC = 0
                                iQtV = 0
                                ' Forces the inner For to end, since the note's block has been
                                ' passed.
                                iQua = iCntOp - 1
                            End If
                        End If
                    Next
                Next

            End If
        End If

        'Fazendo a substituição em tbPosIni
        iCntPI = tbPosIni.Rows.Count
        If iCntPI > 0 Then
            Dim bAdeq As String = "nao"
            For i = 0 To iCntPI - 1
                ' Column 3 of tbPosIni holds the item name.
                If tbPosIni.Rows.Item(i).Item(3).ToString = sNoAtual Then
                    bSegue = True
                    bAdeq = "sim"
                    tbPosIni.Rows.Item(i).Item(3) = sNovoNome
                End If
            Next
            ' Sorting comes first because the merge step only compares neighbouring rows.
            If bAdeq = "sim" Then
                ORDENAR_TABELA_tbPosIni()
                JUNTAR_OS_ITENS_QUE_SAO_IGUAIS_NA_tbPosIni()
            End If
        End If

        'Fazendo a substituição em tbItemAt
        iCntIA = tbItemAt.Rows.Count
        If iCntIA > 0 Then
            Dim sMat(0 To 5) As String
            Dim bAdeq As String = "nao"
            For i = 0 To iCntIA - 1
                ' TERMO rows are renamed in place and the table is written at once; the pass below
                ' then sees only rows of other markets still holding the old name.
                If tbItemAt.Rows.Item(i).Item(2).ToString = sNoAtual _
                And tbItemAt.Rows.Item(i).Item(0).ToString = "TERMO" Then
                    bSegue = True
                    bAdeq = "sim"
                    tbItemAt.Rows.Item(i).Item(2) = sNovoNome
                End If
            Next
            If bAdeq = "sim" Then
                tbItemAt.WriteXml(strFilename)
            End If
            bAdeq = "nao"
            ' Handles only the first remaining row with the old name: its data is passed twice to
            ' ALIMENTAR_TABELA_tbItemAti, and afterwards every row with the old name is removed.
            For i = 0 To iCntIA - 1
                If tbItemAt.Rows.Item(i).Item(2).ToString = sNoAtual Then
                    bSegue = True
                    bAdeq = "sim"
                    Dim j As Integer
                    'Vai passar as informações de tbItemAt para a matriz sMat,
                    'para escolher apenas um nome para cada item/ativo e depois decidir qual deles ficará. Se mercado, data ou qualquer
                    'outra coisa for diferente, apesar do nome ser o mesmo, vai gerar uma inconsistência.
                    For j = 0 To 5
                        sMat(j) = tbItemAt.Rows.Item(i).Item(j).ToString
                    Next
                    'sMat(0) = Mercado
                    'sMat(1) = datavenc
                    'sMat(2) = nome do item/ativo
                    'sMat(3) = quantidade na posicã
                    'sMat(4) = tipo de posição
                    'sMat(5) = data posição inicial

                    Dim sQueDatav As String = sMat(1) 'data de vencimento

                    ' These module-level variables are the input to ALIMENTAR_TABELA_tbItemAti.
                    ' The first call gets the old name with the quantity negated, e.g. 300 becomes
                    ' -300; CInt throws if column 3 is not an integer.
                    sMMer = sMat(0)
                    sMDtV = sMat(1)
                    sMIte = sMat(2)
                    sMQtd = -1 * CInt(sMat(3))
                    ' "comprado" maps to "C", "vendido" to "V", anything else to "x"; the letter
                    ' is kept in sMat(4) for the second call.
                    If sMat(4) = "comprado" Then
                        sMPos = "C"
                    ElseIf sMat(4) = "vendido" Then
                        sMPos = "V"
                    Else : sMPos = "x"
                    End If
                    sMat(4) = sMPos 'passou para letra: C ou V
                    sMDtP = sMat(5)
                    ALIMENTAR_TABELA_tbItemAti()
                    sMMer = sMat(0)
                    sMDtV = sMat(1)
                    ' The second call repeats the row under the new name, with the original
                    ' quantity and the same position letter.
                    sMIte = sNovoNome
                    sMQtd = sMat(3)
                    sMPos = sMat(4)
                    sMDtP = sMat(5)
                    ALIMENTAR_TABELA_tbItemAti()
                    ' Setting i to its last value stops the loop after this first match.
                    i = iCntIA - 1 'vai parar o "For" nesta situação , passando para a próxima linha.

                End If
            Next
            If bAdeq = "sim" Then

                iCntIA = tbItemAt.Rows.Count

                'Criando tabela virtual onde será lançado os itens/ativos
                Dim tbCloItA As New DataTable("tbCloItA")
                ' tbItemAt is rebuilt through a copy holding every row except those still named
                ' with the old name, then written to strFilename.
                tbCloItA = tbItemAt.Clone
                tbCloItA.Clear()
                iCntIA = tbItemAt.Rows.Count
                For i = 0 To iCntIA - 1
                    If tbItemAt.Rows.Item(i).Item(2).ToString <> sNoAtual Then
                        tbCloItA.Rows.Add(tbItemAt.Rows.Item(i).ItemArray)
                    End If
                Next
                Dim iC As Integer
                tbItemAt.Clear()
                Dim iQts As Integer = tbCloItA.Rows.Count
                If iQts > 0 Then
                    For iC = 0 To iQts - 1
                        tbItemAt.Rows.Add(tbCloItA.Rows.Item(iC).ItemArray)
                    Next
                End If
                tbCloItA.Clear()
                tbItemAt.WriteXml(strFilename)
            End If

        End If

        If bSegue = False Then
            ' Reached only when none of the three tables held the old name; in that case none of
            ' the tables was changed.
            LbMsgBox.Visible = True
            LbMsgBox.Text = "Não há Item/Ativo com este nome."
        Else

            ORDENAR_TABELA_ITENS_ATIVOS()

            LIMPAR_TABELAS_DE_RESULTADOS()

            ' The replaced name is kept in ListBox2, where selecting it copies it into TBoxSubs so
            ' it can be used as a new name later.
            ListBox2.Items.Add(sNoAtual)

            'atualizando o checkAcao / Opcao / Futuro
            Select Case sQCheck
                Case "Acao"
                    CHECK_ACAO()
                Case "Opcao"
                    CHECK_OPCAO()
                Case "Futuro"
                    CHECK_FUTURO()
            End Select
            Dim iQc As Integer
            ' Non-empty only when the futures path found notes using the old name while the "O "
            ' prefix was being added or removed.
            iQc = tbCloneQ.Rows.Count
            If iQc > 0 Then
                ' sCorrige is "sim" only while these notes are being processed by F3NCorretagem_2,
                ' and it is set back to "nao" afterwards.
                sCorrige = "sim"
                F3NCorretagem_2.Show()
                MsgBox("As operações que mudam de/para ""O "", ""Opção de Mercado " _
                     & "Futuro"", irão passar por novo cálculo para " _
                     & vbCrLf & vbCrLf & "          ""Venda opções""  e  ""Compra opções"". ",
                     MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "ALTERANDO NOME DO " _
                     & "Item/Ativo")
                Dim cj As Integer
                For cj = 0 To iQc - 1

                    ' Each note number is placed in the form's combo box, and DoEvents lets that
                    ' form handle the change before ALTERAR_NOTA runs for the note.
                    F3NCorretagem_2.CBoxNNot.Text = tbCloneQ.Rows.Item(cj).Item(0).ToString
                    My.Application.DoEvents()

                    F3NCorretagem_2.ALTERAR_NOTA("")
                Next
                sCorrige = "nao"
                F3NCorretagem_2.Close()
            End If
            tbCloneQ.Clear()
            ' The final save runs after every table has been updated and after the notes have been
            ' processed.
            WRITE_XML_NO_ARQUIVO()
        End If
        sNoAtual = ""
    End Sub

    ''' <summary>
    ''' Cancels the confirmation: only hides the panel and unlocks the controls; no table has been
    ''' touched.
    ''' </summary>
    Private Sub btnNão_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNão.Click
        PanelYes.Visible = False
        OpcaoAcao.Enabled = True
        OpcaoOpcao.Enabled = True
        OpcaoFuturo.Enabled = True
        ListBox1.Enabled = True
        ListBox2.Enabled = True
        btnSEL.Enabled = True
        TBoxSubs.Enabled = True
        btnSubstituir.Enabled = True
    End Sub

    ''' <summary>
    ''' Sorts tbPosIni by Mercado descending and Item-Ati ascending. The table is bound to DGV with
    ''' a sorted DefaultView, the first eight cells of each grid row are read in view order into
    ''' tbPIClon, and tbPosIni is then refilled from that copy and written.
    ''' </summary>
    Private Sub ORDENAR_TABELA_tbPosIni()
        iCntPI = tbPosIni.Rows.Count
        If iCntPI > 0 Then
            tbPIClon = tbPosIni.Clone
            tbPIClon.Clear()
            DGV.DataSource = tbPosIni
            tbPosIni.DefaultView.Sort = "Mercado DESC, Item-Ati ASC"
            Dim i As Integer = 0
            Dim sCritData(0 To 7) As String
            ' The loop stops at the table's row count, so a grid placeholder row for new entries
            ' is never read.
            For j = 0 To iCntPI - 1
                For i = 0 To 7
                    sCritData(i) = DGV.Rows(j).Cells(i).Value.ToString
                Next
                tbPIClon.Rows.Add(sCritData)
            Next
            tbPosIni.Clear()
            For j = 0 To iCntPI - 1
                tbPosIni.Rows.Add(tbPIClon.Rows.Item(j).ItemArray)
            Next
            tbPosIni.WriteXml(strFilename)
            tbPIClon.Clear()
        End If
    End Sub

    ''' <summary>
    ''' After a rename two initial positions can share the new name; the first adjacent pair with
    ''' the same name and market (TERMO excluded) is merged into one row. It relies on the sort done
    ''' just before to place such rows next to each other.
    ''' </summary>
    Private Sub JUNTAR_OS_ITENS_QUE_SAO_IGUAIS_NA_tbPosIni()
        iCntPI = tbPosIni.Rows.Count
        If iCntPI > 1 Then
            ' The new name is read from TBoxSubs, which still holds it while btnSim runs.
            Dim gg As String = TBoxSubs.Text
            Dim sCriPI(0 To 7) As String
            For j = 0 To iCntPI - 1
                For d = 0 To 7
                    sCriPI(d) = tbPosIni.Rows.Item(j).Item(d).ToString
                Next

                If sCriPI(3) = gg And sCriPI(1) <> "TERMO" Then
                    '"Mercado DESC, Item-Ati ASC" nesta ordem os itens têm que ficar na tabela de "Posição inicial"
                    If j < iCntPI - 1 Then
                        If sCriPI(3) = tbPosIni.Rows.Item(j + 1).Item(3).ToString _
                        And sCriPI(1) = tbPosIni.Rows.Item(j + 1).Item(1).ToString Then

                            ' Column 4 is the quantity and column 5 the position value; both rows
                            ' are summed.
                            Dim D1 As Double = CDbl(sCriPI(4)) + CDbl(tbPosIni.Rows.Item(j + 1).Item(4).ToString)
                            Dim D2 As Double = CDbl(sCriPI(5)) + CDbl(tbPosIni.Rows.Item(j + 1).Item(5).ToString)

                            If D1 = 0 Then

                                MsgBox("Após a troca de nomes ocorreram dois itens com o nome " & gg _
                                     & " na ""Posição Inicial""; suas quantidades foram somadas e resultou" _
                                     & " quantidade igual a zero." _
                                     & vbCrLf & vbCrLf & "Por esta razão este item foi retirado da Posição Inicial.", _
                                     MsgBoxStyle.Information, "Itens/Ativos iguais na Posição Inicial")
                                ' Row j + 1 is deleted first, so index j still points to the
                                ' intended row when it is deleted.
                                tbPosIni.Rows.Item(j + 1).Delete()
                                tbPosIni.Rows.Item(j).Delete()
                                ' Forcing j to its last value ends the loop after this merge,
                                ' since the row count has changed.
                                j = iCntPI - 1

                            Else

                                ' Example: quantities 100 and 50 with values 1000 and 600 give D1
                                ' = 150 and D2 = 1600, so column 0 becomes "C", column 4 "150",
                                ' column 5 "1.600,00" or "1,600.00" depending on culture, and
                                ' column 6 the average 10.67.
                                If D1 > 0 Then
                                    tbPosIni.Rows.Item(j).Item(0) = "C"
                                Else
                                    tbPosIni.Rows.Item(j).Item(0) = "V"
                                End If
                                tbPosIni.Rows.Item(j).Item(4) = Format(D1, "###,###,##0")
                                tbPosIni.Rows.Item(j).Item(5) = Format(D2, "###,###,##0.00")
                                tbPosIni.Rows.Item(j).Item(6) = Format(D2 / D1, "###,###,##0.00")
                                tbPosIni.Rows.Item(j + 1).Delete()

                                MsgBox("Após a troca de nomes ocorreram dois itens com o nome " & gg _
                                     & " na ""Posição Inicial"", e suas quantidades foram somadas." _
                                     & vbCrLf & vbCrLf & "É preciso verificar na tela da ""Posição Inicial""" _
                                     & " se esta juntada resultou num Valor da Posição correto." _
                                     & vbCrLf & vbCrLf & "   - COMPRADO deve ter o valor negativo, e " _
                                     & vbCrLf & "   - VENDIDO deve ter o valor positivo, nos mercados À vista e Opção." & vbCrLf & vbCrLf & "Se estiver errado, corrija o valor.", _
                                MsgBoxStyle.Information, "Itens/Ativos iguais na Posição Inicial")
                                j = iCntPI - 1
                            End If ' D1 = 0 Then

                        End If
                    End If
                End If

            Next
        End If
    End Sub

    Private Sub ListBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox2.SelectedIndexChanged
        TBoxSubs.Text = ListBox2.SelectedItem
    End Sub

    Private Sub OpcaoAcao_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpcaoAcao.CheckedChanged
        CHECK_ACAO()
    End Sub
    ''' <summary>
    ''' Fills ListBox1 with the distinct names of VISTA and TERMO items. The rows are copied to
    ''' tbAClon2, sorted through DGV on the "Item.Ativo" column, and repeated neighbours are
    ''' skipped.
    ''' </summary>
    Private Sub CHECK_ACAO()

        sQCheck = "Acao"
        sOndeVai = "A"

        ListBox1.Items.Clear()
        TBoxUso.Text = ""
        LbItemSel.Text = "Não há itens"
        LbEstaEmOper.Text = ""
        LbENaPI.Text = ""

        Dim i As Integer
        iCntIA = tbItemAt.Rows.Count
        If iCntIA > 0 Then
            Dim tbAClon2 As New DataTable("tbAClon2")
            tbAClon2 = tbItemAt.Clone
            tbAClon2.Clear()

            ' CheckedChanged fires both when this button is checked and when it is unchecked; the
            ' fields above are reset either way, but the list is filled only for the checked
            ' button.
            If OpcaoAcao.Checked = True Then
                For i = 0 To iCntIA - 1
                    If tbItemAt.Rows.Item(i).Item(0).ToString = "VISTA" _
                    Or tbItemAt.Rows.Item(i).Item(0).ToString = "TERMO" Then

                        tbAClon2.Rows.Add(tbItemAt.Rows.Item(i).ItemArray)

                    End If
                Next
                DGV.DataSource = tbAClon2
                tbAClon2.DefaultView.Sort = "Item.Ativo ASC"

                Dim sNAtual As String = ""
                Dim iQuant As Integer = DGV.Rows.Count
                Dim itB As Integer

                ' After sorting, equal names are adjacent, so comparing with the previous name
                ' keeps one entry each; the grid's placeholder row is skipped.
                For itB = 0 To iQuant - 1
                    If DGV.Rows(itB).IsNewRow = False Then
                        If sNAtual <> DGV.Rows(itB).Cells(2).Value.ToString Then
                            sNAtual = DGV.Rows(itB).Cells(2).Value.ToString
                            ListBox1.Items.Add(sNAtual)
                        End If
                    End If
                Next
                tbAClon2.Clear()
                ListBox1.Focus()
                Dim GC As Integer = ListBox1.Items.Count
                If GC > 0 Then
                    ' The saved index is reused when it still fits, otherwise the last item is
                    ' chosen; setting SelectedIndex raises ListBox1_SelectedIndexChanged, which
                    ' fills TBoxUso.
                    If GC > iACAO Then
                        ListBox1.SelectedIndex = iACAO
                    Else
                        ListBox1.SelectedIndex = GC - 1
                    End If
                End If
            End If
        End If

    End Sub
    Private Sub OpcaoOpcao_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpcaoOpcao.CheckedChanged
        CHECK_OPCAO()
    End Sub
    ''' <summary>
    ''' Lists the names of rows whose market starts with "OPCAO" (InStr returns 1), in table order
    ''' and without removing repeats.
    ''' </summary>
    Private Sub CHECK_OPCAO()

        sQCheck = "Opcao"
        sOndeVai = "O"

        ListBox1.Items.Clear()
        TBoxUso.Text = ""
        LbItemSel.Text = "Não há itens"
        LbEstaEmOper.Text = ""
        LbENaPI.Text = ""

        iCntIA = tbItemAt.Rows.Count

        If iCntIA > 0 Then
            If OpcaoOpcao.Checked = True Then
                Dim i As Integer
                For i = 0 To iCntIA - 1
                    If InStr(tbItemAt.Rows.Item(i).Item(0).ToString, "OPCAO") = 1 Then
                        ListBox1.Items.Add(tbItemAt.Rows.Item(i).Item(2).ToString)
                    End If
                Next
                ListBox1.Focus()
                Dim GC As Integer = ListBox1.Items.Count
                If GC > 0 Then
                    If GC > iOPCAO Then
                        ListBox1.SelectedIndex = iOPCAO
                    Else
                        ListBox1.SelectedIndex = GC - 1
                    End If
                End If
            End If
        End If
    End Sub
    Private Sub OpcaoFuturo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpcaoFuturo.CheckedChanged
        CHECK_FUTURO()
    End Sub
    ''' <summary>
    ''' Lists the names of FUTURO rows, in table order and without removing repeats.
    ''' </summary>
    Private Sub CHECK_FUTURO()

        sQCheck = "Futuro"
        sOndeVai = "F"

        ListBox1.Items.Clear()
        TBoxUso.Text = ""
        LbItemSel.Text = "Não há itens"
        LbEstaEmOper.Text = ""
        LbENaPI.Text = ""

        iCntIA = tbItemAt.Rows.Count

        If iCntIA > 0 Then
            If OpcaoFuturo.Checked = True Then
                Dim i As Integer
                For i = 0 To iCntIA - 1
                    If tbItemAt.Rows.Item(i).Item(0).ToString = "FUTURO" Then
                        ListBox1.Items.Add(tbItemAt.Rows.Item(i).Item(2).ToString)
                    End If
                Next
                ListBox1.Focus()
                Dim GC As Integer = ListBox1.Items.Count
                If GC > 0 Then
                    If GC > iFUTU Then
                        ListBox1.SelectedIndex = iFUTU
                    Else
                        ListBox1.SelectedIndex = GC - 1
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub TBoxSubs_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TBoxSubs.KeyPress

        ' Only letters, digits, backspace and space get through. A lowercase letter is inserted as
        ' uppercase in its place, so "a" becomes "A".
        If Char.IsLetterOrDigit(e.KeyChar) = False And CStr(e.KeyChar) <> ControlChars.Back _
        And CStr(e.KeyChar) <> " " Then
            e.Handled = True
        ElseIf Char.IsLower(e.KeyChar) Then
            TBoxSubs.SelectedText = Char.ToUpper(e.KeyChar) 'aqui vou fazer uma condição para ser Maiúsculo
            e.Handled = True
        End If
        ' Enter is swallowed and a TAB keystroke is sent, moving focus on to the next control.
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    ''' <summary>
    ''' Strips trailing spaces, then leading ones. Example: "  AB " becomes "  AB", then "AB"; a
    ''' text of only spaces ends up empty, which btnSubstituir then refuses.
    ''' </summary>
    Private Sub TBoxSubs_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBoxSubs.Leave
        If Len(TBoxSubs.Text) > 0 Then
            Dim ij As Integer
            Dim sTBox As String = ""
            Dim QuanL As String = "não"
            sTBox = TBoxSubs.Text
            ij = Len(sTBox)
            While QuanL = "não"
                If Strings.Right(sTBox, 1) = " " Then
                    sTBox = Strings.Left(sTBox, ij - 1)
                    ij = ij - 1
                Else
                    QuanL = "sim"
                End If
            End While
            QuanL = "não"
            While QuanL = "não"
                If Strings.Left(sTBox, 1) = " " Then
                    sTBox = Strings.Right(sTBox, ij - 1)
                    ij = ij - 1
                Else
                    QuanL = "sim"
                End If
            End While
            TBoxSubs.Text = sTBox
        End If
    End Sub

    Private Sub TBoxUso_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TBoxUso.KeyPress
        ' Every key is swallowed, so TBoxUso changes only through a ListBox1 selection or from
        ' code.
        e.Handled = True
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    ''' <summary>
    ''' Copies the current name into TBoxSubs as a starting point for editing.
    ''' </summary>
    Private Sub btnSEL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSEL.Click
        TBoxSubs.Text = TBoxUso.Text
        TBoxSubs.Select()
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        TBoxUso.Text = ListBox1.SelectedItem
        LbItemSel.Text = ListBox1.SelectedItem
        ' The index is stored under the current market, so CHECK_ can restore it when the list is
        ' rebuilt.
        Select Case sOndeVai
            Case "A"
                iACAO = ListBox1.SelectedIndex
            Case "O"
                iOPCAO = ListBox1.SelectedIndex
            Case "F"
                iFUTU = ListBox1.SelectedIndex
            Case Else
                iACAO = ListBox1.SelectedIndex
        End Select
        Dim iA As Integer = 0
        Dim iB As Integer
        Dim iC As Integer
        ' Counts the tbOper2 rows naming the item in column 4, and checks whether any tbPosIni row
        ' names it in column 3.
        iCntOp = tbOper2.Rows.Count
        If iCntOp > 0 Then
            For iB = 0 To iCntOp - 1
                If tbOper2.Rows.Item(iB).Item(4).ToString = TBoxUso.Text Then
                    iA = iA + 1
                End If
            Next
        End If
        LbEstaEmOper.Text = "--> está em " & iA & " operações"
        iA = 0
        iCntPI = tbPosIni.Rows.Count
        If iCntPI > 0 Then
            For iC = 0 To iCntPI - 1
                If tbPosIni.Rows.Item(iC).Item(3).ToString = TBoxUso.Text Then
                    iA = iA + 1
                End If
            Next
        End If
        If iA = 0 Then
            LbENaPI.Text = "--> não está na Posição Inicial"
        Else
            LbENaPI.Text = "--> está na Posição Inicial"
        End If
    End Sub
    Private Sub TBoxSubs_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TBoxSubs.MouseClick
        LbMsgBox.Visible = False
    End Sub
    ''' <summary>
    ''' Changing the operations-count text on a new selection also hides a pending error message; it
    ''' fires only when the text actually changes.
    ''' </summary>
    Private Sub LbEstaEmOper_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LbEstaEmOper.TextChanged
        LbMsgBox.Visible = False
    End Sub
    Private Sub btnFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFechar.Click
        Me.Close()
    End Sub

    Private Sub btAnalis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAnalis.Click
        ' Closing the default instance before Show makes the other form open fresh.
        F3AnalisarItem.Close()
        F3AnalisarItem.Show()
    End Sub
    Private Sub btAnalis_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAnalis.MouseHover
        ' lbDica is a shared hint label, moved beside the hovered button and hidden again when the
        ' mouse leaves.
        lbDica.Location = New Point(510, 182)
        lbDica.Text = "Analisar por Item/Ativo"
        lbDica.Visible = True
    End Sub
    Private Sub btAnalis_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAnalis.MouseLeave
        lbDica.Visible = False
    End Sub

    Private Sub btnRelacao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRelacao.Click
        F3Operacoes.Close()
        F3Operacoes.Show()
    End Sub
    Private Sub btnRelacao_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRelacao.MouseHover
        lbDica.Location = New Point(510, 217)
        lbDica.Text = "Relação das Operações"
        lbDica.Visible = True
    End Sub
    Private Sub btnRelacao_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRelacao.MouseLeave
        lbDica.Visible = False
    End Sub

    Private Sub btnApura_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApura.Click
        ' This form closes first, then the portfolio calculation runs.
        Me.Close()
        APURACAO_DA_CARTEIRA()
    End Sub
    Private Sub btnApura_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApura.MouseHover
        lbDica.Location = New Point(510, 251)
        lbDica.Text = "Apuração da Carteira"
        lbDica.Visible = True
    End Sub
    Private Sub btnApura_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApura.MouseLeave
        lbDica.Visible = False
    End Sub

    Private Sub btnBOV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBOV.Click
        Me.Close()
        F3NCorretagem.Show()
    End Sub
    Private Sub btnBOV_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBOV.MouseHover
        lbDica.Location = New Point(460, 285)
        lbDica.Text = "Formulário BOVESPA"
        lbDica.Visible = True
    End Sub
    Private Sub btnBOV_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBOV.MouseLeave
        lbDica.Visible = False
    End Sub

    Private Sub btnBMF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBMF.Click
        Me.Close()
        F3NCorretagem_2.Show()
    End Sub
    Private Sub btnBMF_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBMF.MouseHover
        lbDica.Location = New Point(540, 285)
        lbDica.Text = "Formulário BM e FUTURO"
        lbDica.Visible = True
    End Sub
    Private Sub btnBMF_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBMF.MouseLeave
        lbDica.Visible = False
    End Sub

End Class
