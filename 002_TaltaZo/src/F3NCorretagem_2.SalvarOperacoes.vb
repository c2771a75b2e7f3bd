Imports Microsoft.VisualBasic
Imports System
Imports System.Data.OleDb
Imports System.Data.Common
Imports System.Math
Imports BCcomplement

Partial Public Class F3NCorretagem_2
    Inherits System.Windows.Forms.Form

    Private Sub SALVAR_PARA_A_TABELA_tbOper2()

        ' Errors jump to LIdent only while sBtnFilt is "sim". Otherwise a bad cell raises out of
        ' this routine.
        If sBtnFilt = "sim" Then On Error GoTo LIdent
        Dim iCtrAV As Double 'contador de avistas
        Dim iTotCus As Double
        Dim sNumFrmt As String = "0,00" 'numero formatado

        ' Rebuilds tbDGriFu with the "A" rows first, keeping their order within each group.
        ' iCntDGFu must equal tbDGriFu's row count, or rows are lost or the index overflows.
        tbCloneQ = tbDGriFu.Clone()
        tbCloneQ.Clear()

        For x As Integer = 0 To iCntDGFu - 1
            'retirar o avista (posição A) do DGVFut, e selecionar os outros
            If tbDGriFu.Rows(x)(5).ToString = "A" Then
                tbCloneQ.Rows.Add(tbDGriFu.Rows(x).ItemArray)
            End If
        Next

        For y As Integer = 0 To iCntDGFu - 1
            'retirar o avista (posição A) do DGVFut, e selecionar os outros
            If tbDGriFu.Rows(y)(5).ToString <> "A" Then
                tbCloneQ.Rows.Add(tbDGriFu.Rows(y).ItemArray)
            End If
        Next

        tbDGriFu.Clear()
        For z As Integer = 0 To iCntDGFu - 1
            tbDGriFu.Rows.Add(tbCloneQ.Rows(z).ItemArray) 'alimenta o DGVFut que alimenta o sOper   (c/tudo)
        Next
        tbCloneQ.Clear()

        ' LOOP DE VALIDAÇÃO ANTES DE GRAVAR NO DataGridView

        For bnN As Integer = 0 To iCntDGFu - 1

            Dim sOp As String = ""

            If sBtnFilt = "sim" Then
                sOp = DGVFut.Rows(bnN).Cells(0).Value.ToString 'salvando o tipo de operação   oper1
                If sOp <> "C" And sOp <> "V" Then
                    GoTo LIdent
                End If

                sOp = DGVFut.Rows(bnN).Cells(1).Value.ToString 'item ativos
                If sOp = "" Then
                    GoTo LIdent
                End If

                sOp = DGVFut.Rows(bnN).Cells(2).Value.ToString 'data de validade
                If sOp <> "AVISTA" And Not IsDate(sOp) Then
                    GoTo LIdent
                End If

                sOp = DGVFut.Rows(bnN).Cells(3).Value.ToString 'PREÇO (VALOR)
                If Not IsNumeric(sOp) Then
                    GoTo LIdent
                End If

                sOp = DGVFut.Rows(bnN).Cells(4).Value.ToString 'QTDE
                If Not IsNumeric(sOp) Then
                    GoTo LIdent
                End If

                sOp = DGVFut.Rows(bnN).Cells(5).Value.ToString 'POSICAO
                If sOp <> "A" And sOp <> "D" And sOp <> "N" And sOp <> "L" Then
                    GoTo LIdent
                End If

                sOp = DGVFut.Rows(bnN).Cells(6).Value.ToString
                If Not IsNumeric(sOp) Then
                    GoTo LIdent
                End If

                sOp = DGVFut.Rows(bnN).Cells(7).Value.ToString 'D/C NA APURAÇÃO
                If sOp <> "D" And sOp <> "C" Then
                    GoTo LIdent
                End If

                sOp = DGVFut.Rows(bnN).Cells(8).Value.ToString 'VALOR NA APURAÇÃO
                If Not IsNumeric(sOp) Then
                    GoTo LIdent
                End If

                sDeuErro = "nao"

            End If

            If DGVFut.Rows(bnN).Cells(5).Value.ToString <> "A" Then
                ' The share base is the sum of absolute column 6 values over rows whose position
                ' is not "A". For example, rows with 3 and -1 give 4.
                iCtrAV += Abs(CDbl(DGVFut.Rows(bnN).Cells(6).Value))
            End If

        Next

        TOTAL_DESPESAS_E_TOTAL_CUSTOS_PARA_RATEIO()
        iTotCus = TBTotCustos.Text

        Dim TBdI As String = "" : Dim TBrev As String = "" : Dim TBoxNtF As String = ""
        Dim iTam As Integer = 0

        Dim iTotRate As Double 'total rateado

        For bnN As Integer = 0 To iCntDGFu - 1
            'CAPTANDO O ITEM ATIVO E RETIRANDO O [C ou D] para buscar o CorComp
            If DGVFut.Rows(bnN).Cells(5).Value.ToString = "A" Then
                iTotRate = 0
            Else
                iTotRate = Abs(CDbl(DGVFut.Rows(bnN).Cells(6).Value))
            End If

            ' The base is a sum of absolute values, so it is never negative. Zero means only "A"
            ' rows or zero quantities, and then the division is skipped.
            If iCtrAV > 0 Then
                ' Each row gets total costs times its weight over the base. With costs 10,00 and a
                ' base of 4, weight 3 gets 7,50, weight -1 gets 2,50 and "A" rows get 0,00. The
                ' text uses the current culture's separators.
                sNumFrmt = Format((iTotCus * iTotRate / iCtrAV), "###,##0.00")
                'rateando os custos pelas posições (positivas ou negativas), se elas são de avistas alteradas
            ElseIf iCtrAV = 0 Then
                sNumFrmt = "0,00"
            End If

            sOper(0) = TBoxNN.Text 'numero da nota
            ' Fields come from tbDGriFu while the weights came from DGVFut at the same index. Both
            ' must hold their rows in the same order.
            sOper(1) = tbDGriFu.Rows(bnN).Item(0).ToString 'valor [tbDGriFu.Rows(bnN).Item(0) pode ser avista colocar INATIVO]
            sOper(2) = "FUTURO"
            sOper(3) = tbDGriFu.Rows(bnN).Item(2).ToString 'vencimento [tbDGriFu.Rows(bnN).Item(2)]

            If sBnAlter = "sim" Then 'item ativo
                sOper(4) = tbDGriFu.Rows(bnN).Item(1).ToString 'item ativo exatamente como foi digitado
            Else 'item ativo
                TBdI = tbDGriFu.Rows(bnN).Item(1).ToString 'item ativo
                iTam = Len(TBdI)
                ' Items of two characters or fewer are stored as typed, without the aCodCorr
                ' suffix.
                If iTam > 2 Then
                    TBrev = Microsoft.VisualBasic.Right(TBdI, 2)
                    'partindo do final da string, reconhecer os 2 ultimos caracteres
                    If Microsoft.VisualBasic.Left(TBrev, 1) = "C" And IsNumeric(Microsoft.VisualBasic.Right(TBrev, 1)) Then
                        ' A trailing "C" plus one digit is cut before the suffix is added. For
                        ' example, "XYZC2" becomes "XYZ" followed by aCodCorr.
                        TBoxNtF = Microsoft.VisualBasic.Left(TBdI, (iTam - 2))
                        'se identificar o 'C' CONTRATO no ultimo digito, retirar os 2 ultimos'   
                    Else 'item ativo
                        TBoxNtF = TBdI
                    End If
                    TBdI = TBoxNtF & aCodCorr 'item ativo
                    ' The new item name is written back into tbDGriFu, not only into sOper.
                    tbDGriFu.Rows(bnN).Item(1) = TBdI
                End If
                sOper(4) = TBdI
            End If

            sOper(5) = tbDGriFu.Rows(bnN).Item(5).ToString 'posição
            sOper(6) = tbDGriFu.Rows(bnN).Item(3).ToString 'preço, valor do contrato
            sOper(7) = tbDGriFu.Rows(bnN).Item(6).ToString 'qtde
            sOper(8) = tbDGriFu.Rows(bnN).Item(7).ToString 'd/c
            ' The value and its cost share are kept in one text, joined by "+", for example
            ' "150,00+7,50".
            sOper(9) = tbDGriFu.Rows(bnN).Item(8).ToString + "+" + sNumFrmt 'VALOR +Rateio
            ' The date is built as day/month/year, the same dd/MM/yyyy form that
            ' ORDENAR_TABELA_OPERACOES restores in column 10.
            sOper(10) = TBDia.Text & "/" & TBMes.Text & "/" & TBAno.Text 'data de hoje que é xx/xx/xxxx  
            sOper(11) = tbDGriFu.Rows(bnN).Item(4).ToString 'controle de ida

            If sDP = "1" Then ' "1" é despesa pequena (BC.KR)             " & " OBS.: Os compl. complement vão entrar pela TELA "F5 Complementos KR/KA"
                ' The argument is "sNumOdid;quantity;note number". The quantity in sOper(7) is
                ' part of the key.
                TBoxVrOp = BCcl.KR3(sNumOdid & ";" & sOper(7) & ";" & TBoxNN.Text) 'qtde em sOper(7) é chave no relacionamento das 2 tabelas
            Else
                TBoxVrOp = BCcl.KR2(sNumOdid & ";" & sOper(7) & ";" & TBoxNN.Text) 'claculando o resultado da operação
            End If
            sOper(12) = TBoxVrOp
            tbOper2.Rows.Add(sOper)
            ' Cleared so the next row cannot reuse this result.
            TBoxVrOp = ""

            If sOper(5) = "A" Then
                ' "A" rows are registered with an empty position and quantity "0". The sM fields
                ' must be set before each call.
                sMPos = "" : sMMer = sOper(2) : sMDtV = sOper(3) : sMIte = sOper(4) : sMQtd = "0"
                sMDtP = sOper(10) : ALIMENTAR_TABELA_tbItemAti()

            Else
                sMPos = sOper(1) : sMMer = sOper(2) : sMDtV = sOper(3) : sMIte = sOper(4) : sMQtd = sOper(6)
                sMDtP = sOper(10) : ALIMENTAR_TABELA_tbItemAti()

            End If
        Next

        ' A clean run leaves here, so only a failed check or a runtime error reaches LIdent.
        Exit Sub
' A failed check and a runtime error both land here, and both set sDeuErro to "sim". A failed
' check stores no row.
LIdent:
        If Err.Number <> 0 Then 'tipo não corresponde   predomina tipagem   nao executa gravação   pula out
            Err.Clear()
        End If
        sDeuErro = "sim"

    End Sub

    Private Sub ORDENAR_TABELA_NOTAS_FUTURO()
        'há a opção de ordenar por pregão ou por número da nota sem garantir a ordem cronológica
        'porque pode haver um dado incorreto

        iCntNtFu = tbNotaFu.Rows.Count
        If iCntNtFu = 0 Then
            'não faz nada
        Else
            tbNFuClo = tbNotaFu.Clone()
            tbNFuClo.Clear()

            Dim TBDat As String = ""
            For x As Integer = 0 To iCntNtFu - 1
                tbNFuClo.Rows.Add(tbNotaFu.Rows(x).ItemArray)
                TBDat = tbNFuClo.Rows(x).Item(2).ToString
                If IsDate(TBDat) Then
                    ' The date becomes yyyy/MM/dd so that the text sort in the view is
                    ' chronological. Values that are not dates keep their text and sort as text.
                    TBDat = Format(CDate(TBDat), "yyyy/MM/dd")
                    tbNFuClo.Rows(x).Item(2) = TBDat
                End If
            Next

            ' From here until the refill, the rows exist only in tbNFuClo.
            tbNotaFu.Clear()
            DGV.DataSource = tbNFuClo

            tbNFuClo.DefaultView.Sort = "Pregao ASC, NNota ASC"

            'para as duas ordenações funcionar é preciso setar o campo data agrupando por mês/dia/ano

            Dim tbodix(20) As String

            For x As Integer = 0 To iCntNtFu - 1
                For y As Integer = 0 To 20
                    ' Reads through the grid because it shows DefaultView in sorted order. Needs
                    ' 21 columns in the same order as the table.
                    tbodix(y) = DGV.Rows(x).Cells(y).Value.ToString
                    If y = 2 Then
                        If IsDate(tbodix(2)) Then
                            ' Restores dd/MM/yyyy before the row goes back into tbNotaFu.
                            tbodix(2) = Format(CDate(tbodix(2)), "dd/MM/yyyy")
                        End If
                    End If
                Next
                tbNotaFu.Rows.Add(tbodix)
            Next

            ' DGV stays bound to tbNFuClo, so it is left empty.
            tbNFuClo.Clear()

        End If

    End Sub

    Private Sub ORDENAR_TABELA_OPERACOES()
        iCntOp = tbOper2.Rows.Count

        If iCntOp = 0 Then
            'não há registros
            '1 - já foi feito o 1o
            '2 - vai colocar o primeiro

        Else
            'há regsitros gravados

            tbOpeClo = tbOper2.Clone()
            tbOpeClo.Clear()

            Dim TBDat As String = ""
            For x As Integer = 0 To iCntOp - 1
                tbOpeClo.Rows.Add(tbOper2.Rows(x).ItemArray)
                TBDat = tbOpeClo.Rows(x).Item(10).ToString
                If IsDate(TBDat) Then
                    ' Same yyyy/MM/dd step as for notes, so "Data ASC" sorts by date.
                    TBDat = Format(CDate(TBDat), "yyyy/MM/dd")
                    tbOpeClo.Rows(x).Item(10) = TBDat
                End If
            Next

            tbOper2.Clear()
            DGV.DataSource = tbOpeClo

            tbOpeClo.DefaultView.Sort = "Data ASC, Nota ASC"

            For x As Integer = 0 To iCntOp - 1
                For y As Integer = 0 To 12
                    ' Reuses the shared sOper array. It needs 13 grid columns in table order.
                    sOper(y) = DGV.Rows(x).Cells(y).Value.ToString
                    If y = 10 Then
                        If IsDate(sOper(10)) Then
                            sOper(10) = Format(CDate(sOper(10)), "dd/MM/yyyy")
                        End If
                    End If
                Next
                tbOper2.Rows.Add(sOper)
            Next

            tbOpeClo.Clear()

        End If
    End Sub

    ''' <summary>
    ''' Stops at the first failing check and returns "TOTAIS CORRETOS" only when all of them pass.
    ''' </summary>
    Private Function VERIFICAR_TOTAIS_ANTES_DE_INSERIR() As String
        Dim sL As String = "TOTAIS COM PROBLEMA"
        'sMensagem que aparece se não tiver as condições de verdade
        If Not IsNumeric(TBVrNegoc.Text) Then
            'caixa de apresentação que indica os erros prováveis
            MsgBox("O campo  ""Valor dos Negócios"" (na cor VERDE) está vazio. ", , "Verifique a nota de número " & TBoxNN.Text)
        ElseIf Not IsNumeric(TBVrLiqNota.Text) Then
            MsgBox("O campo  ""Valor Líquido da Nota""  está vazio. ", , "Verifique a nota de número " & TBoxNN.Text)
            TBVrLiqNota.Focus()
        ElseIf CBVrLiqNota.Text = "" Then
            MsgBox("O campo ""D/C""  do  ""Valor Líquido da Nota""  está vazio.   ", , "Verifique a nota de número " & TBoxNN.Text)
            CBVrLiqNota.Focus()
        ElseIf TBControle.Text <> TBVrLiqNota.Text Or LbContr.Text <> CBVrLiqNota.Text Then
            MsgBox("O  ""Valor líquido da nota""  e  ""Controle do fechamento""  estão diferentes ...   e eles precisam estar iguais." & vbCrLf & vbCrLf & "Abra a nota em PDF e compare os valores." & vbCrLf & vbCrLf & "1 - Tente marcar a caixa de ""mais os IRRFs"", e veja se zerou a ""Diferença""." & vbCrLf & vbCrLf & "2 - Pode ser que o valor do ""ISS"" foi somado ao ""Total das Despesas"", neste caso, para igualar à nota, adicione aquele valor ao campo ""+Outros Custos"", e verifique se igualou. " & vbCrLf & vbCrLf & "3 - Ou pode ter havido algum erro na inserção dos dados.  Os campos na COR VERDE devem ser IGUAIS aos valores que estão na nota de corretagem.  Por favor, verifique os campos na COR VERDE:  " & vbCrLf & "               ""Valor dos Negócios"" " & vbCrLf & "               ""Total das Despesas"" ", MsgBoxStyle.Exclamation, "Verifique os campos na COR VERDE")
        Else
            sL = "TOTAIS CORRETOS"
        End If

        Return sL
    End Function

    Private Sub btnLimpar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLimpar.Click

        LIMPAR_PAINEL1()
        CBoxNNot.Text = ""
        CBoxNNot.Enabled = True
        btnEsq.Enabled = True
        btnDir.Enabled = True
        PanelOpen.Visible = False

        iCntNtFu = tbNotaFu.Rows.Count
        LbPosicao.Text = iCntNtFu & "  notas"

        TBoxNN.Focus()
    End Sub

    ''' <summary>
    ''' Empties every TextBox and ComboBox in Panel1 first. The defaults below must come after that
    ''' loop.
    ''' </summary>
    Private Sub LIMPAR_PAINEL1()
        For Each ctl As Control In Panel1.Controls
            If TypeOf ctl Is TextBox Or TypeOf ctl Is ComboBox Then
                ctl.Text = ""
            End If
        Next

        TBoxNN.BackColor = Color.White
        If aCodCorr <> "" Then
            ' The insertion combo is restored only when aCodCorr is set.
            CBCoInse.Text = sTboxCMF
        End If

        LbNtViol.Visible = False

        ' Resets the control total to the value and side that VERIFICAR_TOTAIS_ANTES_DE_INSERIR
        ' compares with the net note value.
        TBControle.Text = "0,00"
        LbContr.Text = "C"

        tbDGriFu.Clear()
        PREENCHER_DataGrid()

        btnSalvarNota.Enabled = True
        btnAlterar.Enabled = False
        btnDeletar.Enabled = False
        TBoxNN.Enabled = True
        TBDia.Enabled = True
        TBMes.Enabled = True

        LbPisca.Visible = False

        TBAno.Text = AnoExerc
        LbNumOP.Text = "0  Oper."

        ProgressBar1.Visible = False

    End Sub

    Private Sub btnItemAtivo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnItemAtivo.Click
        PanelOpen.Visible = False
        F3ItemAtivos.Show()
        Me.Close()
    End Sub

    Private Sub btnItemAtivo_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnItemAtivo.MouseHover
        lbDica.Location = New System.Drawing.Point(601, 136)
        lbDica.Text = "Adequar os nomes dos itens"
        lbDica.Visible = True
    End Sub


    Private Sub btnItemAtivo_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnItemAtivo.MouseLeave
        lbDica.Visible = False
    End Sub

    Private Sub btnRegistros_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRegistros.Click
        ' Refreshes the records only when sCrAtualizado is "nao". The bar has a maximum of 2 and
        ' takes one step.
        If sCrAtualizado = "nao" Then
            F6Processando.ProgressBar1.Value = 0
            F6Processando.ProgressBar1.Step = 1 : F6Processando.ProgressBar1.Maximum = 2
            F6Processando.Text = "Atualizando ..." : F6Processando.Refresh() : F6Processando.Show()
            F6Processando.ProgressBar1.Refresh() : System.Threading.Thread.Sleep(50) : F6Processando.ProgressBar1.PerformStep()
            F6Processando.ProgressBar1.Refresh()
            VER_REGISTROS_LANCADOS()
            F6Processando.Close()
        End If

        MOSTRAR_Registros() ' mostrar assistente

    End Sub

    Private Sub btnRegistros_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRegistros.MouseHover
        lbMerca.Location = New System.Drawing.Point(334, 92)
        lbMerca.Visible = True
        lbMerca.Text = "Registros"
    End Sub

    Private Sub btnRegistros_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRegistros.MouseLeave
        lbMerca.Visible = False
    End Sub

    Private Sub btnAcoes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAcoes.Click

        ' Closes this form, then shows and switches the default instance of F3NCorretagem.
        Me.Close()
        F3NCorretagem.Show()
        F3NCorretagem.MOSTRAR_Acoes()

    End Sub

    Private Sub btnVista_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAcoes.MouseHover
        lbMerca.Location = New System.Drawing.Point(334, 216)
        lbMerca.Visible = True
        lbMerca.Text = " À Vista "
    End Sub

    Private Sub btnVista_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAcoes.MouseLeave
        lbMerca.Visible = False
    End Sub

    Private Sub btnOpcoes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpcoes.Click

        Me.Close()
        F3NCorretagem.Show()
        F3NCorretagem.MOSTRAR_Opcoes()

    End Sub

    Private Sub btnOpcoes_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOpcoes.MouseHover
        lbMerca.Location = New System.Drawing.Point(334, 238)
        lbMerca.Visible = True
        lbMerca.Text = " Opção "
    End Sub

    Private Sub btnOpcoes_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOpcoes.MouseLeave
        lbMerca.Visible = False
    End Sub

    Private Sub btnTermos_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTermos.Click
        Me.Close()
        F3NCorretagem.Show()
        F3NCorretagem.MOSTRAR_Termos()
    End Sub

    Private Sub btnTermos_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTermos.MouseHover
        lbMerca.Location = New System.Drawing.Point(334, 260)
        lbMerca.Visible = True
        lbMerca.Text = " Termo "
    End Sub

    Private Sub btnTermos_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTermos.MouseLeave
        lbMerca.Visible = False
    End Sub

    Private Sub btnFuturo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFuturo.Click
        ' Skips rebuilding when the futures view is already on screen.
        If Lb1.Text <> "FUTURO" And Lb1.Text <> "FUTURO - SEM NEGÓCIOS" Then
            MOSTRAR_Futuro()
        End If
    End Sub

    Private Sub btnFuturo_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFuturo.MouseHover
        lbMerca.Location = New System.Drawing.Point(334, 292)
        lbMerca.Visible = True
        lbMerca.Text = " Futuro "
    End Sub

    Private Sub btnFuturo_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFuturo.MouseLeave
        lbMerca.Visible = False
    End Sub

    Private Sub MOSTRAR_Registros()
        ' esta rotina mostra o assistente em FUTURO marcando com √ as opções com cadastros
        sOndeVai = "R"

        btn1.Text = "Usar créditos"
        btn2.Text = ""
        btn3.Text = ""
        btn1.Enabled = True
        btn2.Enabled = False
        btn3.Enabled = False

        PanelOpen.Visible = True
        ' maior montagem de tela de todo o sistema
        Lb1.Text = "REGISTROS LANÇADOS"
        LbAviso.Text = "Assistente"
        PREENCHER_DGVOpen_Registros()

        ' When sNotasVi holds violated notes, only btn3 ("Ver violadas") is active.
        If sNotasVi <> "" Then
            btn3.Text = "Ver violadas"
            btn3.Enabled = True

            btn1.Text = ""
            btn1.Enabled = False
        End If

    End Sub

    Sub MOSTRAR_Futuro()

        sOndeVai = "F"

        btn1.Text = "Comprou"
        btn2.Text = "Vendeu"
        btn3.Text = ""
        PanelOpen.Visible = True
        LbAviso.Text = "Assistente em Futuro"
        PREENCHER_DGVOpen_FUTURO()

        ' Counted after PREENCHER_DGVOpen_FUTURO rebuilds tbAClone, so the call must come first.
        Dim iVArtA As Integer = tbAClone.Rows.Count    'contar quantos itens de AVISTA tem em   tbItemAt
        If iVArtA = 0 Then     'no registro consta o  tbAClone    o numero de itens em AVISTA
            Lb1.Text = "FUTURO - SEM NEGÓCIOS"
            btn1.Enabled = False
            btn2.Enabled = False
            btn3.Enabled = False
        Else
            Lb1.Text = "FUTURO"
            btn1.Enabled = True
            btn2.Enabled = True
            btn3.Enabled = False
        End If

    End Sub

    Private Sub PREENCHER_DGVOpen_FUTURO()

        tbAClone = tbItemAt.Clone() : tbAClone.Clear()
        iCntIA = tbItemAt.Rows.Count

        If iCntIA > 0 Then   'coloque em tbItemAti os itens de AVISTA para serem seleciondos
            For x As Integer = 0 To iCntIA - 1
                ' Keeps only rows whose column 0 starts with "FUTURO".
                If InStr(tbItemAt.Rows(x).Item(0).ToString, "FUTURO") = 1 Then
                    'identifica os itens ORDENADOS em ORDEM CRESCENTE DA DATA DE EMISSÃO (POSIÇÃO 10)
                    tbAClone.Rows.Add(tbItemAt.Rows(x).ItemArray)
                End If
            Next
        End If

        ' Unbinding first makes the grid rebuild its columns. Columns 0 to 4 must exist for the
        ' widths below.
        DGVOpen.DataSource = Nothing     'coloca os itens cadastrados na CAIXA DE ITENS no DATAGrid
        DGVOpen.DataSource = tbAClone                     'tabela que está com os itens de AVISTA    e tb em ORDEM ALFABETICA
        DGVOpen.RowHeadersWidth = 20
        DGVOpen.Columns(0).Width = 82 : DGVOpen.Columns(1).Width = 70 : DGVOpen.Columns(2).Width = 96
        DGVOpen.Columns(3).Width = 62 : DGVOpen.Columns(4).Width = 55
        DGVOpen.Rows(0).Selected = False
        DGVOpen.Columns(3).DefaultCellStyle.Alignment = Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DGVOpen.Columns(4).DefaultCellStyle.Alignment = Windows.Forms.DataGridViewContentAlignment.MiddleCenter

        For Each row As DataGridViewRow In DGVOpen.Rows
            If Not row.IsNewRow Then
                For Each cel As DataGridViewCell In row.Cells
                    DGVOpen.Rows(row.Index).DefaultCellStyle.BackColor = Color.LavenderBlush
                Next
            End If
        Next
        DGVOpen.Refresh()
    End Sub

    Private Sub PREENCHER_DGVOpen_Registros()
        'coloca os itens cadastrados na CAIXA DE ITENS no DATAGrid

        DGVOpen.DataSource = tbReClon                     'tabela que está com os itens de AVISTA    e tb em ORDEM ALFABETICA
        DGVOpen.RowHeadersWidth = 20
        DGVOpen.Columns(0).Width = 228 : DGVOpen.Columns(1).Width = 136
        DGVOpen.Columns(1).HeaderCell.Style.Alignment = Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DGVOpen.Columns(1).DefaultCellStyle.Alignment = Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        If sNotasVi <> "" Then
            ' tbReClon must have at least six rows, because rows 0, 4 and 5 are styled by index.
            DGVOpen.Rows(4).DefaultCellStyle.BackColor = Color.Yellow     'coloca o item "Ver as notas com erros" em amarelo
        End If
        DGVOpen.Rows(0).Selected = False
        DGVOpen.Rows(0).DefaultCellStyle.BackColor = Color.Moccasin       'coloca o item "REGISTROS EXISTENTES" em bege
        DGVOpen.Rows(5).DefaultCellStyle.BackColor = Color.Moccasin       'coloca o item "REGISTROS EXCLUÍDOS" em bege

    End Sub

    Private Sub btnFechaT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFechaT.Click
        PanelOpen.Visible = False
    End Sub

    Private Sub btnEsq_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEsq.Click
        '05/2017 retira 1 do cursor
        Dim iKurs As Integer = CBoxNNot.Items.Count 'contador de linhas do cursor
        If iKurs > 0 Then
            If CBoxNNot.Text = "" Then
                ' An empty text, or one not in the list, gives -1.
                iKursor = -1
            Else
                iKursor = CBoxNNot.Items.IndexOf(CBoxNNot.Text)
            End If
            ' Does nothing on the first item or when there is no position. LbPosicao counts from
            ' 1.
            If iKursor > 0 Then
                iKursor -= 1
                CBoxNNot.Text = CBoxNNot.Items.Item(iKursor).ToString
                LbPosicao.Text = CStr(iKursor + 1) & " ª de " & iKurs
            End If
        End If

    End Sub

    Private Sub btnDir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDir.Click
        '05/2017  acrescenta 1 ao cursor
        Dim iKurs As Integer = CBoxNNot.Items.Count 'contador de linhas do cursor
        If iKurs > 0 Then
            If CBoxNNot.Text = "" Then
                iKursor = -1
            Else
                iKursor = CBoxNNot.Items.IndexOf(CBoxNNot.Text)
            End If
            ' From -1 this moves to the first item. It stops at the last one.
            If iKurs > iKursor + 1 Then
                iKursor += 1
                CBoxNNot.Text = CBoxNNot.Items.Item(iKursor).ToString
                LbPosicao.Text = CStr(iKursor + 1) & " ª de " & iKurs
            End If
        End If
    End Sub

    Private Sub CBoxNNot_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CBoxNNot.KeyPress
        '05/2017 interceptação das teclas alterada para formaulário próprio
        e.Handled = True    '05/2017   add  desativa keypress para as funções especiais do comboBox
    End Sub

    Private Sub CBoxNNot_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CBoxNNot.MouseClick
        CBoxNNot.DroppedDown = True
    End Sub

    Private Sub CBoxNNot_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBoxNNot.SelectedIndexChanged
        CBoxNNot.Refresh()      '05/2017 add  atualiza o campo para o combo e o texto ficarem juntos
        ' Every change of selection loads that note.
        ACESSAR_NOTA()
    End Sub

End Class
