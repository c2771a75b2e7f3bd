' Builds the results form at startup and rebuilds its starting state from shared DataTables and
' form-level fields. On load, the form checks for invalid notes and then either warns or runs
' LOAD_APURACAO. That method fills labels, decides whether the results are already computed or
' must be reset to blank month rows, and marks portfolio rows that need attention.
' PREENCHE_QUADRO_AMARELO must run before the completion label is set, because it writes sDev,
' which later picks that label's text and colour and the text btnInfo5 restores on mouse leave.
Imports System.Data.SqlClient
Imports BCcomplement.BCcl
Imports System.Threading


Partial Public Class F5Apuracao
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Sets sDev and the warning labels from the value in row 2, column 1 of tbRegist after it
    ''' passes through BCcl.DK. If that value is not numeric, neither sDev nor the labels change, so
    ''' sDev keeps whatever it held before.
    ''' </summary>
    Private Sub PREENCHE_QUADRO_AMARELO()
        Dim sFalta As String

        sFalta = BCcl.DK(tbRegist.Rows(2)(1).ToString)
        If IsNumeric(sFalta) Then
            ' A count of zero means nothing awaits credits, so all seven warning labels are hidden
            ' and sDev becomes "nao".
            If CInt(sFalta) = 0 Then
                sDev = "nao"
                LbPago0.Visible = False
                LbPago1.Visible = False
                LbPago2.Visible = False
                LbPago3.Visible = False
                LbPago4.Visible = False
                LbPago5.Visible = False
                LbPago6.Visible = False
            Else
                sDev = "sim"
                LbPago0.Visible = True
                LbPago1.Visible = True
                LbPago2.Visible = True
                LbPago3.Visible = True
                LbPago4.Visible = True
                LbPago5.Visible = True
                LbPago6.Visible = True
                ' The same text is written in btnInfo5_MouseLeave, so a change here must be
                ' repeated there.
                Dim sMSG As String = "Prezado(a) usuário(a)," & vbNewLine & vbNewLine &
                                        "Não foi possível completar a apuração dos resultados," & vbNewLine &
                                        "porque existem registros ainda não convalidados," & vbNewLine &
                                        "decorrentes de operações aguardando créditos." & vbNewLine & vbNewLine &
                                        "Acesse" & vbNewLine &
                                        "-> ""Exercício"" -> ""Usar créditos para convalidar registros""" & vbNewLine & vbNewLine &
                                        "O cálculo das QUANTIDADES de Itens/Ativos na Carteira" & vbNewLine &
                                        "já está apurado corretamente, e vai ficar disponível na " & vbNewLine &
                                        "aba ""Carteira""."
                LbPago0.Text = sMSG
                LbPago1.Text = sMSG
                LbPago2.Text = sMSG
                LbPago3.Text = sMSG
                LbPago4.Text = sMSG
                LbPago5.Text = sMSG
                LbPago6.Text = sMSG

            End If
        End If
    End Sub

    Private Sub btnInfo5_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInfo5.MouseHover
        ' LbPago5 is reused as a help panel while the mouse is over btnInfo5, which overwrites the
        ' pending-credits warning until MouseLeave puts it back.
        LbPago5.Text = "O MERCADO FUTURO PODE SER ESPECIFICADO PARA DOIS ITENS" & vbNewLine & vbNewLine &
                        "Para ver as realizações separadas em 3 colunas digite nos campos 1 e 2, acima, os códigos dos objetos desejados, por exemplo:  ""DOL"", ""OZ1"", ""WIN"", ""IND"" etc." & vbNewLine &
                        "Depois clique no botão ""Atualizar Colunas""." & vbNewLine & vbNewLine &
                        "O mesmo detalhamento que foi definido aqui é mostrado em ""Simular o formulário da Receita""." & vbNewLine & vbNewLine &
                        "Para limpar as colunas é só apagar os códigos nos campos 1 e 2." 'completo,ok-06/11
        LbPago5.Visible = True
    End Sub

    Private Sub btnInfo5_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInfo5.MouseLeave
        ' Restores LbPago5 according to sDev: hidden when nothing is pending, otherwise the
        ' pending-credits warning again.
        If sDev = "nao" Then
            LbPago5.Visible = False
        Else
            Dim sMSG As String = "Prezado(a) usuário(a)," & vbNewLine & vbNewLine &
                                "Não foi possível completar a apuração dos resultados," & vbNewLine &
                                "porque existem registros ainda não convalidados," & vbNewLine &
                                "decorrentes de operações aguardando créditos." & vbNewLine & vbNewLine &
                                "Acesse" & vbNewLine &
                                "-> ""Exercício"" -> ""Usar créditos para convalidar registros""" & vbNewLine & vbNewLine &
                                "O cálculo das QUANTIDADES de Itens/Ativos na Carteira" & vbNewLine &
                                "já está apurado corretamente, e vai ficar disponível na " & vbNewLine &
                                "aba ""Carteira""."
            LbPago5.Text = sMSG
            LbPago5.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' A click anywhere on the form closes these three helper forms through their default
    ''' instances.
    ''' </summary>
    Private Sub F5Apuracao_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click
        F1Pendencias.Close()
        F3Operacoes.Close()
        F3AnalisarItem.Close()

    End Sub

    ''' <summary>
    ''' Closing also closes F5Simular, which the click handler leaves open.
    ''' </summary>
    Private Sub F5Apuracao_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        F1Pendencias.Close()
        F3Operacoes.Close()
        F3AnalisarItem.Close()
        F5Simular.Close()

    End Sub

    Private Sub F5Apuracao_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The date-limit combo starts disabled unless row 2 of tbCentss holds "S". LOAD_APURACAO
        ' can enable it again when it has to reset the result tables.
        If tbCentss.Rows(2)(0).ToString <> "S" Then
            CBDtLimi.Enabled = False
        End If
        ' Any value other than "- - -" means an invalid note exists. In that case the
        ' pending-items form is shown and LOAD_APURACAO does not run, so the labels and grids stay
        ' unfilled.
        If BCcl.DK(tbRegist.Rows(4)(1).ToString) <> "- - -" Then
            F1Pendencias.Show()
            MsgBox("Há pelo menos uma nota inválida, por isso não pode fazer a Apuração de Resultados." & vbNewLine & vbNewLine &
                   "1) Clique no botão ""Ver notas inválidas"", para saber o(s) número(s); " & vbNewLine &
                   "2) Acesse o formulário Bovespa, ou BM&F; e " & vbNewLine &
                   "3) Compare com a nota em PDF. " & vbNewLine & vbNewLine &
                   "Se não for possível corrigir, delete a nota e após insira novamente.", vbExclamation, "Há notas inválidas/violadas")
        Else
            LOAD_APURACAO() : Exit Sub
        End If

    End Sub

    Private Sub LOAD_APURACAO()
        ' Resets the flag that COLORIR_AS_PENDENCIAS sets to "sim" once it has coloured the grid.
        sJaColor = "não"

        iCntOp = tbOper2.Rows.Count
        ' With no operations, the last-operation date falls back to 1 January of the exercise
        ' year. Otherwise it is column 10 of the last row of tbOper2.
        If iCntOp = 0 Then
            sDtUltOp = "01/01/" + AnoExerc
            LbUltima.Text = "( não há operações registradas )"
        Else
            sDtUltOp = tbOper2.Rows(iCntOp - 1)(10).ToString
            LbUltima.Text = "( última operação registrada: " & sDtUltOp & " )"
        End If

        ' The same selected file name appears on each of the seven tabs.
        LbArqSelect0.Text = sArqSXml
        LbArqSelect1.Text = sArqSXml
        LbArqSelect2.Text = sArqSXml
        LbArqSelect3.Text = sArqSXml
        LbArqSelect4.Text = sArqSXml
        LbArqSelect5.Text = sArqSXml
        LbArqSelect6.Text = sArqSXml

        TBoxIte1.Text = sSete1 : TBoxIte2.Text = sSete2 'novo,ok-09/02
        LbReaCF15.Text = "Comum Fut " + sSete1 : LbReaCF25.Text = "Comum Fut " + sSete2 'novo,ok-09/02
        LbReaDF15.Text = "DTr Futuro " + sSete1 : LbReaDF25.Text = "DTr Futuro " + sSete2 'novo,ok-09/02

        ' Must come before the completion check below, which reads the sDev value set here.
        PREENCHE_QUADRO_AMARELO()
        ALIMENTA_COMBO_DATA_LIMITE()
        CBDtLimi.Text = tbCentss.Rows(5)(0).ToString

        If RSintetico.Checked = False Then
            LbTitulo5.Text = "Relação das Realizações  -  L/P Analítico"
            LbReaDt.Text = "Data da Realização"
            LbReaNt.Text = "Nota"
            RAnalitico.Checked = True
        End If

        iCntReal = tbRealiz.Rows.Count
        iCntRea2 = tbReali2.Rows.Count 'novo,ok-30/09
        ' Zero and one get their own wording. For two or more, LbQtReal5 shows the tbReali2 count
        ' while LbQtReal shows the tbRealiz count, e.g. 1234 formats as "1,234  realizações"
        ' (separators follow the culture).
        If iCntReal = 0 Then
            LbQtReal.Text = "Não há realizações"
            LbQtReal5.Text = "Não há realizações"
        ElseIf iCntReal = 1 Then
            LbQtReal.Text = "Há 1 realização"
            LbQtReal5.Text = "Há 1 realização"
        Else
            LbQtReal.Text = Format(iCntReal, "###,###,##0") + "  realizações"
            LbQtReal5.Text = Format(iCntRea2, "###,###,##0") + "  realizações"
        End If

        'verificar se há alguma tabela de resultados vazia
        iCntPreF = tbLPrejF.Rows.Count
        iCntResC = tbResulC.Rows.Count
        iCntResD = tbResulD.Rows.Count

        ' The results count as computed only when all three tables have rows. Then recalculation
        ' and the date combo are locked and release is allowed. If any table is empty, every
        ' result table is cleared and refilled with blank month rows.
        If iCntPreF > 0 And iCntResC > 0 And iCntResD > 0 Then
            btnATUALIZAR_PLANILHAS.Enabled = False
            CBDtLimi.Enabled = False

            LbConclu.Visible = True
            btnLiberar.Enabled = True

            If sDev = "nao" Then
                LbConclu.Text = "  Apuração concluida  "
                LbConclu.BackColor = Color.Green
            Else
                LbConclu.Text = "  Apuração concluida - Não convalidada  "
                LbConclu.BackColor = Color.Red
            End If
        Else
            CBDtLimi.Enabled = True
            btnLiberar.Enabled = False
            REINICIAR_AS_TABELAS_DE_RESULTADO()
        End If

        ' Row 1 of tbCentss equal to "F" shows the labels and grid for the DGV0b section. Any
        ' other value hides them.
        If tbCentss.Rows(1)(0).ToString = "F" Then
            LbTituGI.Visible = True
            lbGIMes.Visible = True
            lbReCGI.Visible = True
            DGV0b.Visible = True
        Else
            LbTituGI.Visible = False
            lbGIMes.Visible = False
            lbReCGI.Visible = False
            DGV0b.Visible = False
        End If
        PREENCHER_DataGrid()

        TabControl1.SelectedIndex = iSelect

        ' Row 12 is the 13th row of tbIRRFon. REINICIAR_AS_TABELAS_DE_RESULTADO adds exactly 13
        ' rows (0 to 12), so this index exists after a reset.
        LbIRRFCo.Text = tbIRRFon.Rows(12)(1).ToString
        LbIRRFDT.Text = tbIRRFon.Rows(12)(4).ToString
        LbRestCO.Text = tbIRRFon.Rows(12)(2).ToString
        LbRestDT.Text = tbIRRFon.Rows(12)(5).ToString

        PREENCHER_TOTAIS()


        TBCaVis.Text = sCaVista
        TBVaVis.Text = sVaVista
        TBCOpcao.Text = sCOpcao
        TBVOpcao.Text = sVOpcao
        TBCTermo.Text = sCTermo
        TBCFutur.Text = sCFuturo
        TBVFutur.Text = sVFuturo
        TBCdeFII.Text = sCdeFII

        ' Finds the first "Pos. Final" row. COLORIR_AS_PENDENCIAS starts its scan there. The loop
        ' runs over the DGV3 row count but reads tbCartei, so both must have the same rows in the
        ' same order. With two or fewer rows, iPriPFin keeps its previous value.
        iCntDGCa = DGV3.Rows.Count
        If iCntDGCa > 2 Then
            For ii = 0 To iCntDGCa - 1
                If tbCartei.Rows(ii)(0).ToString = "Pos. Final" Then
                    iPriPFin = ii
                    Exit For
                End If
            Next
        End If

        If iSelect = 3 Then
            If iCntDGCa > 0 Then
                COLORIR_AS_PENDENCIAS()
                ' Moving the current cell to the last row and then clearing its selection leaves
                ' the grid scrolled to the end with no highlighted cell.
                DGV3.CurrentCell = DGV3.Rows.Item(iCntDGCa - 1).Cells(0)
                DGV3.Rows.Item(iCntDGCa - 1).Cells(0).Selected = False
                PAlugada.Visible = False
            End If
        End If

        ' The update button flashes only while the results are not concluded, i.e. while LbConclu
        ' is hidden.
        If LbConclu.Visible = True Then
            Timer1.Enabled = False
        Else
            Timer1.Enabled = True
        End If
        sItemL = ""
        ' Keeps CBConsid in line with row 4 of tbCentss: "N" means unchecked, and any other value
        ' means checked. The property is written only when it differs.
        If tbCentss.Rows(4)(0).ToString = "N" Then
            If CBConsid.Checked = True Then
                CBConsid.Checked = False
            End If
        Else
            If CBConsid.Checked = False Then
                CBConsid.Checked = True
            End If
        End If

    End Sub


    ''' <summary>
    ''' Fills the combo with the last day of each month of AnoExerc. For February 2024, DaysInMonth
    ''' gives 29, so the text "29/2/2024" becomes "29/02/2024". The day-first string assumes CDate
    ''' parses with a day/month/year culture. The array sM here is local and is not the sM read by
    ''' REINICIAR_AS_TABELAS_DE_RESULTADO.
    ''' </summary>
    Private Sub ALIMENTA_COMBO_DATA_LIMITE()
        Dim sM(11) As String, dMesN As Integer

        CBDtLimi.Items.Clear()
        For ii = 0 To 11
            dMesN = DateTime.DaysInMonth(CInt(AnoExerc), ii + 1)
            sM(ii) = Format(CDate(CStr(dMesN) + "/" & CStr(ii + 1) + "/" + AnoExerc), "dd/MM/yyyy")
            CBDtLimi.Items.Add(sM(ii))
        Next
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        ' The counter is Static, so it survives between ticks and between enablings. It is reset
        ' only when it reaches 1000.
        Static i As Integer = 0

        ' Even counts paint the text white and odd counts paint it black, so the button blinks
        ' once every two ticks. After 1000 ticks the timer stops and the text is left black.
        If i Mod 2 = 0 Then
            btnATUALIZAR_PLANILHAS.ForeColor = Color.White
        Else
            btnATUALIZAR_PLANILHAS.ForeColor = Color.Black
        End If
        i += 1

        If i = 1000 Then
            i = 0
            Timer1.Enabled = False
            btnATUALIZAR_PLANILHAS.ForeColor = Color.Black
        End If


    End Sub

    ''' <summary>
    ''' Leaves the form in its "not yet computed" state. It clears the tables, hides the diagnostic
    ''' button and the completion label, and enables recalculation before adding the blank rows.
    ''' </summary>
    Private Sub REINICIAR_AS_TABELAS_DE_RESULTADO()
        'Apaga os dados das tabelas de resultado
        LIMPAR_TABELAS_DE_RESULTADOS()
        btnDiagnostico.Visible = False
        btnATUALIZAR_PLANILHAS.Enabled = True
        LbConclu.Visible = False

        Dim sLImp0, sLImp1, sLImp2 As String

        ' The first row of tbLPrejI holds three amounts, which are negated and formatted with two
        ' decimals. For example, a stored -150 becomes "150.00" (separators follow the culture).
        ' Each of the three seeds a column of every month row in one table.
        sLImp0 = (CDec(tbLPrejI.Rows(0)(0)) * -1).ToString("N2")
        sLImp1 = (CDec(tbLPrejI.Rows(0)(1)) * -1).ToString("N2")
        sLImp2 = (CDec(tbLPrejI.Rows(0)(2)) * -1).ToString("N2")

        ' Twelve month rows plus a closing "Soma/Últ" row, the same shape used for tbGIsent,
        ' tbResulD, tbFIIFun and tbIDevid.
        For ii = 0 To 11
            tbResulC.Rows.Add(sM(ii), "0,00", "0,00", "0,00", "0,00", "0,00", "0,00", sLImp0, "0,00")
        Next
        tbResulC.Rows.Add("Soma/Últ", "", "", "", "", "", "", sLImp0, "Último      ")
        For ii = 0 To 11
            tbGIsent.Rows.Add(sM(ii), "0,00")
        Next
        tbGIsent.Rows.Add("Soma", "")
        For ii = 0 To 11
            tbResulD.Rows.Add(sM(ii), "0,00", "0,00", "0,00", "0,00", sLImp1, "0,00")
        Next
        tbResulD.Rows.Add("Soma/Últ", "", "", "", "", sLImp1, "Último      ")
        ' tbResuSF gets 13 rows of zeros with no month label.
        For ii = 0 To 12
            tbResuSF.Rows.Add("0,00", "0,00", "0,00", "0,00", "0,00", "0,00")
        Next
        For ii = 0 To 11
            ' Each month row copies column 2 of the same month in tbIRPago, so tbIRPago needs at
            ' least 12 rows.
            tbFIIFun.Rows.Add(sM(ii), "0,00", sLImp2, "0,00", "0,00", "20", "0,00", "0,00", "0,00", "0,00", "0,00", tbIRPago.Rows(ii)(2).ToString)
        Next
        tbFIIFun.Rows.Add("Soma/Últ", "", sLImp2, "Último      ", "", "", "", "", "", "Compensado ", "", "")

        For ii = 0 To 11
            tbIDevid.Rows.Add(sM(ii), "0,00", "0,00", "", "0,00", "0,00", "", "0,00", "0,00", "0,00", "0,00")
        Next
        tbIDevid.Rows.Add("Soma", "", "", "", "", "", "", "", "", "", "")

        ' Thirteen rows (indices 0 to 12) use sM(12), so sM must have 13 entries. LOAD_APURACAO
        ' reads row 12 of tbIRRFon right after this.
        For ii = 0 To 12
            tbIRRFon.Rows.Add(sM(ii), "0,00", "0,00", "0,00", "0,00", "0,00", "0,00", "0,00")
        Next

        ' tbIR_Mes gets two rows, each with twelve zero columns.
        tbIR_Mes.Rows.Add("0,00", "0,00", "0,00", "0,00", "0,00", "0,00", "0,00", "0,00", "0,00", "0,00", "0,00", "0,00")
        tbIR_Mes.Rows.Add("0,00", "0,00", "0,00", "0,00", "0,00", "0,00", "0,00", "0,00", "0,00", "0,00", "0,00", "0,00")

    End Sub

    ''' <summary>
    ''' Scans the "Pos. Final" rows of tbCartei from iPriPFin and paints DGV3 cells red for two
    ''' cases. The first is a cash sale whose item is not in tbAlugad. The second is any other type
    ''' whose date in column 3 is before sDtLimit. If any cell is painted, the diagnostic button is
    ''' shown.
    ''' </summary>
    Private Sub COLORIR_AS_PENDENCIAS()
        Dim sTipoOp, sArret, Sn1ou0 As String
        Dim iAlu1 As Integer
        sArret = "nao"

        If iCntDGCa > 2 Then
            Dim iCnt As Integer

            iCnt = 0

            ' tbAlugad is searched by item code in column 0, and the count is read once before the
            ' loop.
            iAlu1 = tbAlugad.Rows.Count 'obter a qtd dos itens alugados

            For ii = iPriPFin To iCntDGCa - 1
                If tbCartei.Rows(ii)(0).ToString = "Pos. Final" Then
                    sTipoOp = tbCartei.Rows(ii)(2).ToString
                    If sTipoOp = "VISTA" Then
                        If tbCartei.Rows(ii)(1).ToString = "V" Then
                            ' sItemL keeps the last item checked. LOAD_APURACAO sets it back to ""
                            ' after this method.
                            sItemL = tbCartei.Rows(ii)(4).ToString
                            Sn1ou0 = "nao"
                            If iAlu1 > 0 Then
                                For pp = 0 To iAlu1 - 1
                                    If sItemL = tbAlugad.Rows(pp)(0).ToString Then
                                        Sn1ou0 = "sim"
                                        Exit For
                                    End If
                                Next
                            End If
                            If Sn1ou0 = "nao" Then
                                DGV3.Rows(ii).Cells(1).Style.BackColor = Color.Red
                                DGV3.Rows(ii).Cells(1).Style.ForeColor = Color.White
                                sArret = "sim"
                            End If
                        End If
                    Else
                        ' A non-date value in column 3 is skipped, so those rows are never marked.
                        If IsDate(tbCartei.Rows(ii)(3).ToString) Then
                            'datas passadas (obriga incluir nota)
                            If CDate(tbCartei.Rows(ii)(3).ToString) < CDate(sDtLimit) Then
                                DGV3.CurrentCell = DGV3.Rows(ii).Cells(3)
                                DGV3.Rows(ii).Cells(3).Style.BackColor = Color.Red
                                DGV3.Rows(ii).Cells(3).Style.ForeColor = Color.White
                                sArret = "sim"
                            End If
                        End If
                    End If
                End If
            Next
        End If

        If sArret = "nao" Then
            btnDiagnostico.Visible = False
        Else
            btnDiagnostico.Visible = True
        End If

        sJaColor = "sim"
    End Sub

End Class
