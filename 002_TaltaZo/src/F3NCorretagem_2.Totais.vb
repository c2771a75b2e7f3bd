' Computes the totals of a brokerage note from the futures grid DGVFut and turns them into a net
' control value shown in the form's text boxes. The routine that fills the operation totals scans
' each grid row, stops at the first malformed one, and writes the purchase, sale, adjustment and
' fee totals. It then calls the net-value, expense and control routines in that order, because
' each reads the boxes written by the one before. The boxes hold absolute amounts, and a companion
' label or combo holds "C" or "D" for the sign. The subs share state only through these controls
' and class-level fields such as iCntDGFu.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Data.OleDb

Partial Public Class F3NCorretagem_2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sums the grid into five totals and compares each with the value already in its box. Any
    ''' blank box or changed total sets Alt_dblDespTot to "sim", which triggers the three dependent
    ''' recalculations at the end.
    ''' </summary>
    Private Sub PREENCHER_VALOR_DAS_OPERACOES_Pos_e_DayT_e_TBTaxaOpe()

        Dim dblCompraPos As Double
        Dim dblVendaTota As Double
        Dim dblAjuPosTot As Double
        Dim dblAjuDayTot As Double
        Dim dblTaxaOpTot As Double
        Dim Alt_dblDespTot As String

        Alt_dblDespTot = "nao"

        iCntDGFu = DGVFut.Rows.Count()

        dblCompraPos = 0
        dblVendaTota = 0
        dblAjuPosTot = 0
        dblAjuDayTot = 0
        dblTaxaOpTot = 0

        If iCntDGFu > 0 Then

            Dim sN_D_A_L As String
            Dim FATOR As String

            FATOR = ""

            For I = 0 To iCntDGFu - 1

                ' A row is valid only if column 5 is one of N, D, A, L and columns 6 and 8 are
                ' both numeric. Anything else marks it "nao".
                sN_D_A_L = "sim"
                FATOR = DGVFut.Rows(I).Cells(1).Value
                'MODIFICACAO incluido negociacao PAPEL
                Dim sNDAL As String
                sNDAL = DGVFut.Rows(I).Cells(5).Value.ToString
                If sNDAL = "N" Or sNDAL = "D" Or sNDAL = "A" Or sNDAL = "L" Then
                    If Not (IsNumeric(DGVFut.Rows(I).Cells(6).Value) And IsNumeric(DGVFut.Rows(I).Cells(8).Value)) Then
                        sN_D_A_L = "nao"
                    End If
                Else
                    sN_D_A_L = "nao"
                End If

                If sN_D_A_L = "nao" Then

                    Dim sNLinha As String = ""

                    ' Moves the current cell to the bad row and selects it, so the user sees it
                    ' behind the message box.
                    DGVFut.CurrentCell = DGVFut.Rows(I).Cells(0)
                    DGVFut.Rows(I).Selected = True

                    ' Writes column 1 back to tbDGriFu without its first three characters. This
                    ' assumes that table's rows line up with the grid's rows by index.
                    If VB.Left(DGVFut.Rows(I).Cells(1).Value.ToString, 2) = "O " Then
                        tbDGriFu.Rows(I)(1) = Mid(DGVFut.Rows(I).Cells(1).Value.ToString, 4)
                    End If

                    For NN = 0 To 8
                        sNLinha = sNLinha & DGVFut.Rows(I).Cells(NN).Value.ToString & " "
                    Next
                    MsgBox("LINHA DE OPERAÇÃO COM PROBLEMA   -   ANOTE NUM PAPEL" & vbNewLine & vbNewLine & _
                           "               -  o Número da Nota:   " & sNNota & vbNewLine & _
                           "               -  a Data do Pregão:   " & sDtPregao & _
                           vbNewLine & vbNewLine & _
                           "Existe algum elemento estranho (@, %C, etc.) na operação selecionada:" & vbNewLine & sNLinha & vbNewLine & _
                           vbNewLine & "Esta nota não será filtrada,  VAI FICAR FORA!" & vbNewLine & vbNewLine & _
                           "Você poderá ""VER LINHAS do Arquivo de Texto"", e então procurar nesta nota o que causou a descontinuação da filtragem.")
                    ' Leaves at the first bad row, before any box is written or any recalculation
                    ' is called, so the previous totals stay on screen.
                    Exit Sub
                End If

                ' Rows whose column 1 starts with "O " are trades: "C" in column 0 counts as a
                ' purchase, and any other value counts as a sale. The remaining rows are
                ' adjustments, split into day-trade ("D" in column 5) and position adjustments.
                ' Every row adds column 8 to the fee total.
                If VB.Left(FATOR, 2) = "O " Then
                    Select Case CStr(DGVFut.Rows(I).Cells(0).Value)
                        Case "C"
                            dblCompraPos = dblCompraPos + CDbl(DGVFut.Rows(I).Cells(6).Value)
                        Case Else
                            dblVendaTota = dblVendaTota + CDbl(DGVFut.Rows(I).Cells(6).Value)
                    End Select

                    dblTaxaOpTot = dblTaxaOpTot + CDbl(DGVFut.Rows(I).Cells(8).Value)

                Else

                    Select Case sNDAL
                        Case "D"
                            dblAjuDayTot = dblAjuDayTot + CDbl(DGVFut.Rows(I).Cells(6).Value)
                        Case Else
                            dblAjuPosTot = dblAjuPosTot + CDbl(DGVFut.Rows(I).Cells(6).Value)
                    End Select

                    dblTaxaOpTot = dblTaxaOpTot + CDbl(DGVFut.Rows(I).Cells(8).Value)
                End If

            Next
        End If

        If TBCompOp.Text = "" Then
            Alt_dblDespTot = "sim"
        Else
            If dblCompraPos <> CDbl(TBCompOp.Text) Then
                Alt_dblDespTot = "sim"
            End If
        End If

        ' The purchase total is shown negated, while the adjustments below are shown as absolute
        ' values with their sign in the D/C label.
        TBCompOp.Text = Format(-1 * dblCompraPos, "###,###,##0.00")

        If TBVendOp.Text = "" Then
            Alt_dblDespTot = "sim"
        Else
            If dblVendaTota <> CDbl(TBVendOp.Text) Then
                Alt_dblDespTot = "sim"
            End If
        End If
        TBVendOp.Text = Format(dblVendaTota, "###,###,##0.00")

        If TBAjustePos.Text = "" Then
            Alt_dblDespTot = "sim"
        Else
            If dblAjuPosTot <> CDbl(TBAjustePos.Text) Then
                Alt_dblDespTot = "sim"
            End If
        End If

        If dblAjuPosTot < 0 Then
            LbAjuPos.Text = "D"
            TBAjustePos.Text = Format(-1 * dblAjuPosTot, "###,###,##0.00")
        Else
            LbAjuPos.Text = "C"
            TBAjustePos.Text = Format(dblAjuPosTot, "###,###,##0.00")
        End If

        If TBAjusteDay.Text = "" Then
            Alt_dblDespTot = "sim"
        Else
            If dblAjuDayTot <> CDbl(TBAjusteDay.Text) Then
                Alt_dblDespTot = "sim"
            End If
        End If

        If dblAjuDayTot < 0 Then
            LbAjuDay.Text = "D"
            TBAjusteDay.Text = Format(-1 * dblAjuDayTot, "###,###,##0.00")
        Else
            LbAjuDay.Text = "C"
            TBAjusteDay.Text = Format(dblAjuDayTot, "###,###,##0.00")
        End If

        If TBTaxaOpe.Text = "" Then
            Alt_dblDespTot = "sim"
        Else
            If dblTaxaOpTot <> CDbl(TBTaxaOpe.Text) Then
                Alt_dblDespTot = "sim"
            End If
        End If

        TBTaxaOpe.Text = Format(dblTaxaOpTot, "###,###,##0.00")

        ' Order matters: VALOR_DOS_NEGOCIOS fills TBVrNegoc and
        ' TOTAL_DESPESAS_E_TOTAL_CUSTOS_PARA_RATEIO fills TBTotalDes, and TOTAL_CONTROLE reads
        ' both.
        If Alt_dblDespTot = "sim" Then
            Call VALOR_DOS_NEGOCIOS()
            Call TOTAL_DESPESAS_E_TOTAL_CUSTOS_PARA_RATEIO()
            Call TOTAL_CONTROLE()
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the signed net trade value from the boxes. Non-numeric boxes are skipped. For
    ''' example, purchase "-500", sale "800", position adjustment "100" with label D and a blank day
    ''' box give 500 + 800 - 100 = 1200. The result is shown as C 1200.
    ''' </summary>
    Private Sub VALOR_DOS_NEGOCIOS()

        Dim DblVrNeg As Double

        DblVrNeg = 0

        If IsNumeric(TBCompOp.Text) Then
            DblVrNeg = DblVrNeg + (-1 * CDbl(TBCompOp.Text))
        End If
        If IsNumeric(TBVendOp.Text) Then
            DblVrNeg = DblVrNeg + CDbl(TBVendOp.Text)
        End If
        If IsNumeric(TBAjustePos.Text) Then
            If LbAjuPos.Text = "C" Then
                DblVrNeg = DblVrNeg + CDbl(TBAjustePos.Text)
            Else
                DblVrNeg = DblVrNeg + (-1 * CDbl(TBAjustePos.Text))
            End If
        End If
        If IsNumeric(TBAjusteDay.Text) Then
            If LbAjuDay.Text = "C" Then
                DblVrNeg = DblVrNeg + CDbl(TBAjusteDay.Text)
            Else
                DblVrNeg = DblVrNeg + (-1 * CDbl(TBAjusteDay.Text))
            End If
        End If

        ' Sets CBVrLiqNota here as well; TOTAL_CONTROLE later overwrites it with the control
        ' value's sign.
        If DblVrNeg < 0 Then
            LbVrNeg.Text = "D"
            CBVrLiqNota.Text = "D"
            TBVrNegoc.Text = Format(-1 * DblVrNeg, "###,###,##0.00")
        Else
            LbVrNeg.Text = "C"
            CBVrLiqNota.Text = "C"
            TBVrNegoc.Text = Format(DblVrNeg, "###,###,##0.00")
        End If

    End Sub

    ''' <summary>
    ''' TBTotCustos gets registration, emoluments and other costs. TBTotalDes gets the same sum plus
    ''' the operation fee. Expenses are always labelled D.
    ''' </summary>
    Private Sub TOTAL_DESPESAS_E_TOTAL_CUSTOS_PARA_RATEIO()

        Dim DblTotDesp As Double
        Dim DblTotDespComTaxa As Double

        DblTotDesp = 0

        If IsNumeric(TBTaxaReg.Text) Then
            DblTotDesp = DblTotDesp + CDbl(TBTaxaReg.Text)
        End If
        If IsNumeric(TBTaxaEmo.Text) Then
            DblTotDesp = DblTotDesp + CDbl(TBTaxaEmo.Text)
        End If
        If IsNumeric(TBOutrosCu.Text) Then
            DblTotDesp = DblTotDesp + CDbl(TBOutrosCu.Text)
        End If

        DblTotDespComTaxa = DblTotDesp
        If IsNumeric(TBTaxaOpe.Text) Then
            DblTotDespComTaxa = DblTotDespComTaxa + CDbl(TBTaxaOpe.Text)
        End If

        LbTotDesp.Text = "D"
        TBTotalDes.Text = Format(DblTotDespComTaxa, "###,###,##0.00")
        TBTotCustos.Text = Format(DblTotDesp, "###,###,##0.00")
        ' Refresh forces the box to repaint immediately.
        TBTotCustos.Refresh()

    End Sub

    ''' <summary>
    ''' Computes the control value as signed net value minus expenses and withholding taxes. Checked
    ''' boxes add back withheld amounts or deduct ISS.
    ''' </summary>
    Private Sub TOTAL_CONTROLE()

        Dim DblRet As Double
        Dim DblIRRFDay As Double
        Dim DblISS As Double
        Dim DblControle As Double

        DblControle = 0

        If IsNumeric(TBVrNegoc.Text) Then
            If LbVrNeg.Text = "C" Then
                DblControle = DblControle + CDbl(TBVrNegoc.Text)
            Else
                DblControle = DblControle + (-1 * CDbl(TBVrNegoc.Text))
            End If
        End If

        ' Blank or non-numeric inputs are filled with "0,00" so the CDbl calls below and later
        ' runs find a number.
        If TBTotalDes.Text = "" Then
            TBTotalDes.Text = "0,00"
        End If

        If IsNumeric(TBIRRF.Text) Then
            DblRet = CDbl(TBIRRF.Text)
        Else
            TBIRRF.Text = "0,00"
            DblRet = 0
        End If

        If IsNumeric(TBIRRFDay.Text) Then
            DblIRRFDay = CDbl(TBIRRFDay.Text)
        Else
            TBIRRFDay.Text = "0,00"
            DblIRRFDay = 0
        End If

        If IsNumeric(TBISS.Text) Then
            DblISS = CDbl(TBISS.Text)
        Else
            TBISS.Text = "0,00"
            DblISS = 0
        End If

        ' An IRRF below 1 is treated as zero in the calculation, but the box keeps its typed
        ' value.
        If DblRet < 1 Then
            DblRet = 0
        End If

        ' Example: net C 1200, total expenses 30, IRRF 0.5 (so 0) and day IRRF 2 give 1200 - 32 =
        ' 1168. With BoxIRRF2 checked, 2 is added back for a result of 1170, shown as C.
        DblControle = DblControle + (-1 * (CDbl(TBTotalDes.Text) + DblRet + DblIRRFDay))
        If BoxIRRF1.Checked Then DblControle = DblControle + DblRet
        If BoxIRRF2.Checked Then DblControle = DblControle + DblIRRFDay
        If BoxISS.Checked Then DblControle = DblControle - DblISS

        If DblControle < 0 Then
            LbContr.Text = "D"
            TBControle.Text = Format(-1 * DblControle, "###,###,##0.00")
            CBVrLiqNota.Text = "D"
        Else
            LbContr.Text = "C"
            TBControle.Text = Format(DblControle, "###,###,##0.00")
            CBVrLiqNota.Text = "C"
        End If

        ' CBVrLiqNota was just set to D or C, so in practice only a numeric TBVrLiqNota decides
        ' this. The difference compares the two absolute amounts and ignores their signs.
        If CBVrLiqNota.Text <> "" And IsNumeric(TBVrLiqNota.Text) Then
            LbDifer.Text = "Diferença: " & Format(CDbl(TBControle.Text) - CDbl(TBVrLiqNota.Text), "###,###,##0.00")
        Else
            LbDifer.Text = "Diferença: "
        End If

    End Sub

    ''' <summary>
    ''' Removes every "/", "-" and "." from the argument. For example, "1.234/5-6" becomes "123456".
    ''' Other characters, including spaces and commas, are kept.
    ''' </summary>
    Private Function RETIRAR_BARRA_TRACO_PONTO(ByVal sX) As String
        Dim X As String
        Dim Y As String
        Dim Z As String
        X = sX.Replace("/", "")
        Y = X.Replace("-", "")
        Z = Y.Replace(".", "")
        Return Z
    End Function

End Class
