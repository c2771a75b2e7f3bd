' Shows one month's net gains or losses, tax base and tax due, and prints all twelve months across
' two pages. The data comes from the tables tbResulC, tbResulD, tbResuSF, tbIDevid, tbIRRFon and
' tbIRPago, with one row per month index. Each month button sets the field i and calls
' PREENCHER_SIMULAR, which resets the text boxes and copies row i into them. The print and PDF
' buttons first check the completion label on F5Apuracao. Both documents' PrintPage handlers call
' EXECUTAR_RELATORIO_SIMULA, which uses iNumPagi to pick months 0–5 or 6–11, and the click
' handlers set iNumPagi back to 1 afterwards.
Imports System.Drawing.Printing
Public Class F5Simular
    ''' <summary>
    ''' Month index 0–11 set by the month buttons and used as the row index into every table in
    ''' PREENCHER_SIMULAR; the print routine declares its own local i, so printing leaves this value
    ''' alone.
    ''' </summary>
    Dim i As Integer
    Dim printFont As Font
    ''' <summary>
    ''' Page counter for the two-page report: EXECUTAR_RELATORIO_SIMULA reads it to choose the month
    ''' range and adds 1 after each page, and the click handlers set it back to 1 after a print job.
    ''' </summary>
    Dim iNumPagi As Integer = 1
    ''' <summary>
    ''' First and last month index drawn on the current page, set from iNumPagi at the start of each
    ''' page: 0–5 on page 1, 6–11 on page 2.
    ''' </summary>
    Dim iMIni As Integer
    Dim iMFin As Integer

    Private Sub F5Simular_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Location = New Point(530, 60)
        LbFutur1.Text = "Mercado Futuro - " & sSete1
        LbFutur2.Text = "Mercado Futuro - " & sSete2
        btn1.Focus()
        ' The form opens on January by going through the same path as the January button.
        btn1PRE()
    End Sub
    Private Sub btn1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn1.Click
        btn1PRE()
    End Sub
    ''' <summary>
    ''' Shared by Load and the January button so both set the same title and index.
    ''' </summary>
    Private Sub btn1PRE()
        LbTitulo.Text = "GANHOS LÍQUIDOS OU PERDAS - JANEIRO"
        i = 0
        PREENCHER_SIMULAR()
    End Sub
    ''' <summary>
    ''' Each month button sets the title and the index before calling PREENCHER_SIMULAR, because
    ''' that routine reads i; reversing the order would fill in the previously chosen month.
    ''' </summary>
    Private Sub btn2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn2.Click
        LbTitulo.Text = "GANHOS LÍQUIDOS OU PERDAS - FEVEREIRO"
        i = 1
        PREENCHER_SIMULAR()
    End Sub
    Private Sub btn3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn3.Click
        LbTitulo.Text = "GANHOS LÍQUIDOS OU PERDAS - MARÇO"
        i = 2
        PREENCHER_SIMULAR()
    End Sub
    Private Sub btn4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn4.Click
        LbTitulo.Text = "GANHOS LÍQUIDOS OU PERDAS - ABRIL"
        i = 3
        PREENCHER_SIMULAR()
    End Sub
    Private Sub btn5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn5.Click
        LbTitulo.Text = "GANHOS LÍQUIDOS OU PERDAS - MAIO"
        i = 4
        PREENCHER_SIMULAR()
    End Sub
    Private Sub btn6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn6.Click
        LbTitulo.Text = "GANHOS LÍQUIDOS OU PERDAS - JUNHO"
        i = 5
        PREENCHER_SIMULAR()
    End Sub
    Private Sub btn7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn7.Click
        LbTitulo.Text = "GANHOS LÍQUIDOS OU PERDAS - JULHO"
        i = 6
        PREENCHER_SIMULAR()
    End Sub
    Private Sub btn8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn8.Click
        LbTitulo.Text = "GANHOS LÍQUIDOS OU PERDAS - AGOSTO"
        i = 7
        PREENCHER_SIMULAR()
    End Sub
    Private Sub btn9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn9.Click
        LbTitulo.Text = "GANHOS LÍQUIDOS OU PERDAS - SETEMBRO"
        i = 8
        PREENCHER_SIMULAR()
    End Sub
    Private Sub btn10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn10.Click
        LbTitulo.Text = "GANHOS LÍQUIDOS OU PERDAS - OUTUBRO"
        i = 9
        PREENCHER_SIMULAR()
    End Sub
    Private Sub btn11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn11.Click
        LbTitulo.Text = "GANHOS LÍQUIDOS OU PERDAS - NOVEMBRO"
        i = 10
        PREENCHER_SIMULAR()
    End Sub
    Private Sub btn12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn12.Click
        LbTitulo.Text = "GANHOS LÍQUIDOS OU PERDAS - DEZEMBRO"
        i = 11
        PREENCHER_SIMULAR()
    End Sub
    Private Sub PREENCHER_SIMULAR()
        ' Any failing row or column access or conversion below is skipped and the next statement
        ' runs, so a missing value leaves that box at the "0,00" placeholder set just below.
        On Error Resume Next

        ' Clears every TextBox placed directly on the form; boxes inside containers are not in
        ' Me.Controls and keep their old text.
        For Each c In Me.Controls
            If TypeOf c Is TextBox Then
                c.text = "0,00"
            End If
        Next
        ' The rate boxes are written after the reset loop; otherwise they would be set to "0,00"
        ' too. The rates are fixed text, 15 % for common operations and 20 % for day-trade.
        TBAliqC.Text = "15 %"
        TBAliqD.Text = "20 %"

        ' The row count of tbIDevid decides which months have data, e.g. with 3 rows January to
        ' March are filled, while clicking April (i = 3) leaves every box at "0,00"; the other
        ' tables are indexed by the same i without their own check.
        iCntIDev = tbIDevid.Rows.Count

        If iCntIDev > 0 Then
            If i < iCntIDev Then   'em ORDER BY DtApu há pelo menos um mês
                TBVisC.Text = tbResulC.Rows(i).Item(2)
                TBOpcC.Text = tbResulC.Rows(i).Item(3)
                TBTerC.Text = tbResulC.Rows(i).Item(4)
                TBFutC1.Text = tbResuSF.Rows(i).Item(0)
                TBFutC2.Text = tbResuSF.Rows(i).Item(1)
                TBFutCOu.Text = tbResuSF.Rows(i).Item(2)
                TBRLiqMC.Text = tbResulC.Rows(i).Item(6)
                TBRNegAntC.Text = tbResulC.Rows(i).Item(7)
                ' A negative item 8 fills only the loss-to-compensate box and leaves base and tax
                ' at "0,00"; e.g. "-150,00" goes to TBPCompC. Otherwise the tax base and tax due
                ' come from tbIDevid items 1 and 2.
                If tbResulC.Rows(i).Item(8) < 0 Then
                    TBPCompC.Text = tbResulC.Rows(i).Item(8)
                Else
                    TBBCalC.Text = tbIDevid.Rows(i).Item(1)
                    TBIDevC.Text = tbIDevid.Rows(i).Item(2)
                End If


                ' Day-trade column: tbResulD items 1, 2, 4 and 5, with futures from tbResuSF items
                ' 3–5.
                TBVisD.Text = tbResulD.Rows(i).Item(1)
                TBOpcD.Text = tbResulD.Rows(i).Item(2)
                TBFutD1.Text = tbResuSF.Rows(i).Item(3)
                TBFutD2.Text = tbResuSF.Rows(i).Item(4)
                TBFutDOu.Text = tbResuSF.Rows(i).Item(5)
                TBRLiqMD.Text = tbResulD.Rows(i).Item(4)
                TBRNegAntD.Text = tbResulD.Rows(i).Item(5)
                ' Same rule as for common operations, using tbResulD item 6 and tbIDevid items 4
                ' and 5.
                If tbResulD.Rows(i).Item(6) < 0 Then
                    TBPCompD.Text = tbResulD.Rows(i).Item(6)
                Else
                    TBBCalD.Text = tbIDevid.Rows(i).Item(4)
                    TBIDevD.Text = tbIDevid.Rows(i).Item(5)
                End If


                ' Month consolidation: total tax due and tax to pay from tbIDevid items 7 and 10,
                ' withholding values from tbIRRFon items 1–7, and tax paid from tbIRPago item 1.
                TBTIDev.Text = tbIDevid.Rows(i).Item(7)
                TBIRRFDTMes.Text = tbIRRFon.Rows(i).Item(4)
                TBIRRFDTAnt.Text = tbIRRFon.Rows(i).Item(5)
                TBIRRFDTComp.Text = tbIRRFon.Rows(i).Item(6)
                TBIRRFLeiMes.Text = tbIRRFon.Rows(i).Item(1)
                TBIRRFLeiAnt.Text = tbIRRFon.Rows(i).Item(2)
                TBCompNoFII.Text = tbIRRFon.Rows(i).Item(7)
                TBIRRFLeiComp.Text = tbIRRFon.Rows(i).Item(3)
                TBImpPagar.Text = tbIDevid.Rows(i).Item(10)
                TBImpPago.Text = tbIRPago.Rows(i).Item(1)
            End If
        End If
    End Sub
    Private Sub btnImprimir_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImprimir.MouseHover
        LbImprimir.Text = "Imprimir os 12 meses em 2 páginas"
        LbImprimir.Visible = True
    End Sub
    Private Sub btnImprimir_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImprimir.MouseLeave
        LbImprimir.Visible = False
    End Sub
    ''' <summary>
    ''' Printing is allowed only when F5Apuracao's label is visible and its text matches "  Apuração
    ''' concluida  " exactly, including the surrounding spaces.
    ''' </summary>
    Private Sub btnImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImprimir.Click
        If F5Apuracao.LbConclu.Visible = True Then
            If F5Apuracao.LbConclu.Text = "  Apuração concluida  " Then
                If PrintDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                    pd1.Print()
                End If
                ' Runs whether the dialog was accepted or cancelled, so the next print always
                ' starts with the page-1 layout.
                iNumPagi = 1
            Else
                MENSAGEM_NAO_EXECUTOU_NAO_CONVALIDOU()
                Exit Sub
            End If
        Else
            MsgBox("Clique em ""Fazer a Apuração de Resultados"".", vbInformation, "Não fez a Apuração de Resultados")
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Draws one page. The header is the same on both pages; iNumPagi picks the month range. Each
    ''' page has a top block at y = 200 and a bottom block at y = 650, each with a label column at x
    ''' = 70 and three month columns. Common-operation values are right-aligned to one column edge,
    ''' and day-trade values to the same edge plus 70.
    ''' </summary>
    Private Sub EXECUTAR_RELATORIO_SIMULA(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        printFont = New Font("Arial", 8)
        Dim iHei As Integer = 0
        Dim iWid As Integer = 0
        Dim iFIni As Integer = 15
        Dim sTEX As String
        Dim pFont As Font
        Dim pFontNIt As Font 'B
        Dim pFontItl As Font
        Dim g As Graphics = e.Graphics
        Dim iWid2 As Integer
        ' Local counter that shadows the form's i, so drawing pages never changes the month shown
        ' on screen.
        Dim i As Integer


        pFont = New Font("Arial", 12, FontStyle.Bold, GraphicsUnit.Point)
        pFontNIt = New Font("Arial", 8, FontStyle.Bold, GraphicsUnit.Point)
        pFontItl = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point)
        sTEX = ""

        ' Pages 1 and 2 differ only in the month range; both redraw the owner line, the rule under
        ' it and the title.
        If iNumPagi = 1 Then
            g.DrawString(sArqSXml + "  -  " + sPessoa, pFontNIt, Brushes.Black, 70, e.MarginBounds.Top)
            g.DrawLine(Pens.Black, 70, e.MarginBounds.Top + iFIni, 770, e.MarginBounds.Top + iFIni)
            g.DrawString("Renda Variável - Ganhos Líquidos ou Perdas", pFont, Brushes.Black, 220, 135)
            iMIni = 0
            iMFin = 5
        End If
        If iNumPagi = 2 Then
            g.DrawString(sArqSXml + "  -  " + sPessoa, pFontNIt, Brushes.Black, 70, e.MarginBounds.Top)
            g.DrawLine(Pens.Black, 70, e.MarginBounds.Top + iFIni, 770, e.MarginBounds.Top + iFIni)
            g.DrawString("Renda Variável - Ganhos Líquidos ou Perdas", pFont, Brushes.Black, 220, 135)
            iMIni = 6
            iMFin = 11
        End If

        ' Draws the row labels once for each block. The extra 5, 10 and 10 added to iHei between
        ' groups match the offsets in the value loop below, so any change to the spacing must be
        ' made in both loops or labels and values stop lining up.
        For i = 0 To 1
            If i = 0 Then
                iHei = 200
            Else
                iHei = 650
            End If
            g.DrawLine(Pens.Black, 70, iHei - 30, 770, iHei - 30)

            g.DrawString("Tipo de Mercado/Ativo", pFontNIt, Brushes.Black, 70, iHei + 1 * iFIni)
            iHei += 5
            g.DrawString("Mercado à Vista - ações", pFontItl, Brushes.Black, 70, iHei + 2 * iFIni)
            g.DrawString("Mercado Opções - ações", pFontItl, Brushes.Black, 70, iHei + 3 * iFIni)
            g.DrawString("Mercado Futuro - " & sSete1, pFontItl, Brushes.Black, 70, iHei + 4 * iFIni)
            g.DrawString("Mercado Futuro - " & sSete2, pFontItl, Brushes.Black, 70, iHei + 5 * iFIni)
            g.DrawString("Mercado Futuro - Outros", pFontItl, Brushes.Black, 70, iHei + 6 * iFIni)
            g.DrawString("Mercado a Termo - ações", pFontItl, Brushes.Black, 70, iHei + 7 * iFIni)
            iHei += 10
            g.DrawString("RESULTADO LÍQUIDO DO MÊS", pFontNIt, Brushes.Black, 70, iHei + 8 * iFIni)
            g.DrawString("Resultado negativo até o mês anterior", pFontItl, Brushes.Black, 70, iHei + 9 * iFIni)
            g.DrawString("BASE DE CÁLCULO DO IMPOSTO", pFontItl, Brushes.Black, 70, iHei + 10 * iFIni)
            g.DrawString("Prejuízo a compensar", pFontItl, Brushes.Black, 70, iHei + 11 * iFIni)
            g.DrawString("Alíquota do imposto", pFontItl, Brushes.Black, 70, iHei + 12 * iFIni)
            g.DrawString("IMPOSTO DEVIDO", pFontItl, Brushes.Black, 70, iHei + 13 * iFIni)
            iHei += 10
            g.DrawString("CONSOLIDAÇÃO DO MÊS", pFontNIt, Brushes.Black, 70, iHei + 14 * iFIni)
            g.DrawString("Total do imposto devido .  .  .  .  .   .  .  .  .", pFontItl, Brushes.Black, 70, iHei + 15 * iFIni)
            g.DrawString("IR fonte de Day-Trade no mês   .  .  .  .  .  .  .", pFontItl, Brushes.Black, 70, iHei + 16 * iFIni)
            g.DrawString("IR fonte de Day-Trade nos meses anteriores .  .  .", pFontItl, Brushes.Black, 70, iHei + 17 * iFIni)
            g.DrawString("IR fonte de Day-Trade a compensar .  .  .  .  .  .", pFontItl, Brushes.Black, 70, iHei + 18 * iFIni)
            g.DrawString("IR fonte (Lei nº 11.033/2004) no mês .  .  .  .  .", pFontItl, Brushes.Black, 70, iHei + 19 * iFIni)
            g.DrawString("IR fonte (Lei nº 11.033/2004) nos meses anteriores", pFontItl, Brushes.Black, 70, iHei + 20 * iFIni)
            g.DrawString("IR fonte (Lei nº 11.033/2004) compensado em FII  .", pFontItl, Brushes.Black, 70, iHei + 21 * iFIni)
            g.DrawString("IR fonte (Lei nº 11.033/2004) a compensar  .  .  .", pFontItl, Brushes.Black, 70, iHei + 22 * iFIni)
            g.DrawString("Imposto a pagar .  .  .  .  .  .  .  .  .  .  .  .", pFontItl, Brushes.Black, 70, iHei + 23 * iFIni)
            g.DrawString("Imposto pago .  .  .  .  .  .  .  .  .  .  .  .  .", pFontItl, Brushes.Black, 70, iHei + 24 * iFIni)
        Next

        ' Months k and k + 6 get the same position because they fall on different pages. For
        ' example, i = 4 (May) gives iHei 650 and iWid 460, which becomes 520 after the +60:
        ' common values end at x = 520 and day-trade values at x = 590.
        For i = iMIni To iMFin
            Select Case i
                Case 0
                    iHei = 200
                    iWid = 280
                Case 1
                    iHei = 200
                    iWid = 460
                Case 2
                    iHei = 200
                    iWid = 640
                Case 3
                    iHei = 650
                    iWid = 280
                Case 4
                    iHei = 650
                    iWid = 460
                Case 5
                    iHei = 650
                    iWid = 640
                Case 6
                    iHei = 200
                    iWid = 280
                Case 7
                    iHei = 200
                    iWid = 460
                Case 8
                    iHei = 200
                    iWid = 640
                Case 9
                    iHei = 650
                    iWid = 280
                Case 10
                    iHei = 650
                    iWid = 460
                Case 11
                    iHei = 650
                    iWid = 640
            End Select
            iWid += 60
            g.DrawString(sM(i), pFontNIt, Brushes.Black, iWid - 15, iHei - 5)
            g.DrawString("Op. Comuns     Day-Trade", pFontNIt, Brushes.Black, iWid - 71, iHei + 1 * iFIni)
            iHei += 5
            sTEX = tbResulC.Rows(i).Item(2)
            ' Right alignment: x is the column edge minus the width estimate POSICIONAR_O_VALOR
            ' gives for the text's length.
            iWid2 = iWid - POSICIONAR_O_VALOR(sTEX)
            g.DrawString(sTEX, pFontItl, Brushes.Black, iWid2, iHei + 2 * iFIni)

            sTEX = tbResulC.Rows(i).Item(3)
            iWid2 = iWid - POSICIONAR_O_VALOR(sTEX)
            g.DrawString(sTEX, pFontItl, Brushes.Black, iWid2, iHei + 3 * iFIni)

            sTEX = tbResuSF.Rows(i).Item(0)
            iWid2 = iWid - POSICIONAR_O_VALOR(sTEX)
            g.DrawString(sTEX, pFontItl, Brushes.Black, iWid2, iHei + 4 * iFIni)

            sTEX = tbResuSF.Rows(i).Item(1)
            iWid2 = iWid - POSICIONAR_O_VALOR(sTEX)
            g.DrawString(sTEX, pFontItl, Brushes.Black, iWid2, iHei + 5 * iFIni)

            sTEX = tbResuSF.Rows(i).Item(2)
            iWid2 = iWid - POSICIONAR_O_VALOR(sTEX)
            g.DrawString(sTEX, pFontItl, Brushes.Black, iWid2, iHei + 6 * iFIni)

            sTEX = tbResulC.Rows(i).Item(4)
            iWid2 = iWid - POSICIONAR_O_VALOR(sTEX)
            g.DrawString(sTEX, pFontItl, Brushes.Black, iWid2, iHei + 7 * iFIni)

            sTEX = tbResulD.Rows(i).Item(1)
            iWid2 = (iWid + 70) - POSICIONAR_O_VALOR(sTEX)
            g.DrawString(sTEX, pFontItl, Brushes.Black, iWid2, iHei + 2 * iFIni)

            sTEX = tbResulD.Rows(i).Item(2)
            iWid2 = (iWid + 70) - POSICIONAR_O_VALOR(sTEX)
            g.DrawString(sTEX, pFontItl, Brushes.Black, iWid2, iHei + 3 * iFIni)

            sTEX = tbResuSF.Rows(i).Item(3)
            iWid2 = (iWid + 70) - POSICIONAR_O_VALOR(sTEX)
            g.DrawString(sTEX, pFontItl, Brushes.Black, iWid2, iHei + 4 * iFIni)

            sTEX = tbResuSF.Rows(i).Item(4)
            iWid2 = (iWid + 70) - POSICIONAR_O_VALOR(sTEX)
            g.DrawString(sTEX, pFontItl, Brushes.Black, iWid2, iHei + 5 * iFIni)

            sTEX = tbResuSF.Rows(i).Item(5)
            iWid2 = (iWid + 70) - POSICIONAR_O_VALOR(sTEX)
            g.DrawString(sTEX, pFontItl, Brushes.Black, iWid2, iHei + 6 * iFIni)

            ' The day-trade row for the term market is always printed as "0,00"; no table value is
            ' read for it.
            sTEX = "0,00"
            iWid2 = (iWid + 70) - POSICIONAR_O_VALOR(sTEX)
            g.DrawString(sTEX, pFontItl, Brushes.Black, iWid2, iHei + 7 * iFIni)


            iHei += 10

            sTEX = tbResulC.Rows(i).Item(6)
            iWid2 = iWid - POSICIONAR_O_VALOR(sTEX)
            g.DrawString(sTEX, pFontItl, Brushes.Black, iWid2, iHei + 8 * iFIni)

            sTEX = tbResulC.Rows(i).Item(7)
            iWid2 = iWid - POSICIONAR_O_VALOR(sTEX)
            g.DrawString(sTEX, pFontItl, Brushes.Black, iWid2, iHei + 9 * iFIni)

            ' Unlike the on-screen view, the page always prints both the tax base and the loss to
            ' compensate, whatever the sign of item 8.
            sTEX = tbIDevid.Rows(i).Item(1)
            iWid2 = iWid - POSICIONAR_O_VALOR(sTEX)
            g.DrawString(sTEX, pFontItl, Brushes.Black, iWid2, iHei + 10 * iFIni)

            sTEX = tbResulC.Rows(i).Item(8)
            iWid2 = iWid - POSICIONAR_O_VALOR(sTEX)
            g.DrawString(sTEX, pFontItl, Brushes.Black, iWid2, iHei + 11 * iFIni)

            ' The fixed rate text uses a constant 34-unit offset instead of the length lookup.
            sTEX = "15 %"
            iWid2 = iWid - 34
            g.DrawString(sTEX, pFontItl, Brushes.Black, iWid2, iHei + 12 * iFIni)

            sTEX = tbIDevid.Rows(i).Item(2)
            iWid2 = iWid - POSICIONAR_O_VALOR(sTEX)
            g.DrawString(sTEX, pFontItl, Brushes.Black, iWid2, iHei + 13 * iFIni)

            sTEX = tbResulD.Rows(i).Item(4)
            iWid2 = (iWid + 70) - POSICIONAR_O_VALOR(sTEX)
            g.DrawString(sTEX, pFontItl, Brushes.Black, iWid2, iHei + 8 * iFIni)

            sTEX = tbResulD.Rows(i).Item(5)
            iWid2 = (iWid + 70) - POSICIONAR_O_VALOR(sTEX)
            g.DrawString(sTEX, pFontItl, Brushes.Black, iWid2, iHei + 9 * iFIni)

            sTEX = tbIDevid.Rows(i).Item(4)
            iWid2 = (iWid + 70) - POSICIONAR_O_VALOR(sTEX)
            g.DrawString(sTEX, pFontItl, Brushes.Black, iWid2, iHei + 10 * iFIni)

            sTEX = tbResulD.Rows(i).Item(6)
            iWid2 = (iWid + 70) - POSICIONAR_O_VALOR(sTEX)
            g.DrawString(sTEX, pFontItl, Brushes.Black, iWid2, iHei + 11 * iFIni)

            sTEX = "20 %"
            iWid2 = (iWid + 70) - 34
            g.DrawString(sTEX, pFontItl, Brushes.Black, iWid2, iHei + 12 * iFIni)

            sTEX = tbIDevid.Rows(i).Item(5)
            iWid2 = (iWid + 70) - POSICIONAR_O_VALOR(sTEX)
            g.DrawString(sTEX, pFontItl, Brushes.Black, iWid2, iHei + 13 * iFIni)

            ' The extra 10 matches the gap before "CONSOLIDAÇÃO DO MÊS" in the label loop;
            ' consolidation values appear only in the day-trade column (iWid + 70).
            iHei += 10
            sTEX = tbIDevid.Rows(i).Item(7)
            iWid2 = (iWid + 70) - POSICIONAR_O_VALOR(sTEX)
            g.DrawString(sTEX, pFontItl, Brushes.Black, iWid2, iHei + 15 * iFIni)

            sTEX = tbIRRFon.Rows(i).Item(4)
            iWid2 = (iWid + 70) - POSICIONAR_O_VALOR(sTEX)
            g.DrawString(sTEX, pFontItl, Brushes.Black, iWid2, iHei + 16 * iFIni)


            sTEX = tbIRRFon.Rows(i).Item(5)
            iWid2 = (iWid + 70) - POSICIONAR_O_VALOR(sTEX)
            g.DrawString(sTEX, pFontItl, Brushes.Black, iWid2, iHei + 17 * iFIni)


            sTEX = tbIRRFon.Rows(i).Item(6)
            iWid2 = (iWid + 70) - POSICIONAR_O_VALOR(sTEX)
            g.DrawString(sTEX, pFontItl, Brushes.Black, iWid2, iHei + 18 * iFIni)


            sTEX = tbIRRFon.Rows(i).Item(1)
            iWid2 = (iWid + 70) - POSICIONAR_O_VALOR(sTEX)
            g.DrawString(sTEX, pFontItl, Brushes.Black, iWid2, iHei + 19 * iFIni)

            sTEX = tbIRRFon.Rows(i).Item(2)
            iWid2 = (iWid + 70) - POSICIONAR_O_VALOR(sTEX)
            g.DrawString(sTEX, pFontItl, Brushes.Black, iWid2, iHei + 20 * iFIni)

            sTEX = tbIRRFon.Rows(i).Item(7)
            iWid2 = (iWid + 70) - POSICIONAR_O_VALOR(sTEX)
            g.DrawString(sTEX, pFontItl, Brushes.Black, iWid2, iHei + 21 * iFIni)

            sTEX = tbIRRFon.Rows(i).Item(3)
            iWid2 = (iWid + 70) - POSICIONAR_O_VALOR(sTEX)
            g.DrawString(sTEX, pFontItl, Brushes.Black, iWid2, iHei + 22 * iFIni)

            sTEX = tbIDevid.Rows(i).Item(10)
            iWid2 = (iWid + 70) - POSICIONAR_O_VALOR(sTEX)
            g.DrawString(sTEX, pFontItl, Brushes.Black, iWid2, iHei + 23 * iFIni)

            sTEX = tbIRPago.Rows(i).Item(1)
            iWid2 = (iWid + 70) - POSICIONAR_O_VALOR(sTEX)
            g.DrawString(sTEX, pFontItl, Brushes.Black, iWid2, iHei + 24 * iFIni)
        Next

        ' All four fonts are created on every call, so they are disposed on every page.
        printFont.Dispose()
        pFont.Dispose()
        pFontNIt.Dispose()
        pFontItl.Dispose()

        ' Starting from 1, page 1 raises the counter to 2 and asks for another page, and page 2
        ' raises it to 3 and ends the job, so each job has two pages.
        iNumPagi = iNumPagi + 1
        If iNumPagi < 3 Then
            e.HasMorePages = True
        Else
            e.HasMorePages = False
        End If
    End Sub
    ''' <summary>
    ''' The printer and PDF documents share the same layout routine and the same iNumPagi counter.
    ''' </summary>
    Private Sub pd1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles pd1.PrintPage
        EXECUTAR_RELATORIO_SIMULA(e)
    End Sub
    Private Sub pd1_pdf_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles pd1_pdf.PrintPage
        EXECUTAR_RELATORIO_SIMULA(e)
    End Sub
    ''' <summary>
    ''' Estimates the printed width of a value from its character count only, using a table for
    ''' lengths 1–14. A leading "-" takes 2 off the result. For example, "1.234,56" (8 characters)
    ''' gives 49, and "-1.234,56" (9 characters) gives 52 − 2 = 50.
    ''' </summary>
    Private Function POSICIONAR_O_VALOR(ByVal sTEX As String) As Integer
        Dim iPos As Integer = 0
        Dim iTamTex As Integer


        iTamTex = Len(sTEX)
        If iTamTex > 0 Then
            If Microsoft.VisualBasic.Left(sTEX, 1) = "-" Then
                iPos = 2
            End If
            Select Case iTamTex
                Case 1
                    Return 9 - iPos
                Case 2
                    Return 15 - iPos
                Case 3
                    Return 21 - iPos
                Case 4
                    Return 28 - iPos
                Case 5
                    Return 31 - iPos
                Case 6
                    Return 37 - iPos
                Case 7
                    Return 43 - iPos
                Case 8
                    Return 49 - iPos
                Case 9
                    Return 52 - iPos
                Case 10
                    Return 58 - iPos
                Case 11
                    Return 64 - iPos
                Case 12
                    Return 67 - iPos
                Case 13
                    Return 73 - iPos
                Case 14
                    Return 80 - iPos
            End Select
        End If
        ' Fallback for an empty string (6) and for text longer than 14 characters (6, or 4 with a
        ' leading minus).
        Return 6 - iPos
    End Function
    '------------------------------------------------------------------------------------------------------------------------------------
    Private Sub btnPDF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPDF.Click
        ' Same completion check as the print button. The job goes straight to the PDF printer
        ' named below with no dialog shown; the local PrintDialog1 hides the form's own and is
        ' used only to set the document name "Simula_IR_" plus sArqSXml.
        If F5Apuracao.LbConclu.Visible = True Then
            If F5Apuracao.LbConclu.Text = "  Apuração concluida  " Then
                Dim PrintDialog1 As New PrintDialog
                Dim pDefs As New PrinterSettings

                PrintDialog1.Document = pd1_pdf
                PrintDialog1.Document.DocumentName = "Simula_IR_" + sArqSXml

                ' Forcing the printer name here means the job goes to that printer instead of the
                ' system default; if the printer is missing, Print throws and the Catch below
                ' handles it.
                pDefs.PrinterName = "CutePDF Writer"
                pDefs.PrintToFile = False
                pd1_pdf.PrinterSettings = pDefs

                ' On failure the exception text is kept in sQlqCois and a message about the PDF
                ' printer is shown instead of letting the error escape.
                Try
                    pd1_pdf.Print()
                Catch ex As Exception
                    sQlqCois = ex.ToString
                    MENSAGEM_SOBRE_CUTEPDFWRITER()
                End Try
                ' Reset after the Try as well, since a failure during the job could leave the
                ' counter at 2 and make the next job start with months 6–11.
                iNumPagi = 1
            Else
                MENSAGEM_NAO_EXECUTOU_NAO_CONVALIDOU()
                Exit Sub
            End If
        Else
            MsgBox("Clique em ""Fazer a Apuração de Resultados"".", MsgBoxStyle.Information, "Não fez a Apuração de Resultados")
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Hover text shared with the print button's label; MouseLeave hides it again.
    ''' </summary>
    Private Sub btnPDF_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPDF.MouseHover
        LbImprimir.Text = "Salvar em arquivo PDF os 12 meses"
        LbImprimir.Visible = True
    End Sub
    Private Sub btnPDF_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPDF.MouseLeave
        LbImprimir.Visible = False
    End Sub
    '------------------------------------------------------------------------------------------------------------------------------------
End Class
