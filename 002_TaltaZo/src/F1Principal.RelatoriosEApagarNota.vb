' Draws two printed reports and manages brokerage notes for the open exercise. The portfolio
' report can span several pages: its PrintPage handler is called again while HasMorePages is True,
' and the class-level iLinhasImpressas carries the next tbCartei row from one call to the next.
' The FII report is one fixed-layout page built from tbFIIFun. Each report is drawn the same way
' for two PrintDocument objects. IMPRIMIR_RELATORIO checks the exercise state before it shows the
' print panel, whose radio buttons record the choice in sQualRad. APAGAR_NOTA_DE_CORRETAGEM
' removes a note and its operations from the shared tables, and COPIAR_BACKUP copies a backup file
' into a folder.
Imports System.IO
Partial Public Class F1Principal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws one page per call. iLinhasImpressas is both the index of the next tbCartei row and the
    ''' first-page flag: at 0 the page gets the header, the totals block and the section title, and
    ''' the row table starts lower down. On later pages the column header sits at the top margin and
    ''' rows start 4 font heights below it. The method sets e.HasMorePages so the print engine calls
    ''' it again until every row is drawn.
    ''' </summary>
    Private Sub EXECUTAR_RELATORIO_DE_CARTEIRA(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim fARRIAL_8 As Font
        Dim TexyY As Integer = 0 : Dim TexxX As Integer = 0
        Dim Graphics = e.Graphics

        ' printFont is a class field used for the table rows and for row spacing, so it is
        ' disposed before it is rebuilt on each page rather than left open.
        If printFont IsNot Nothing Then printFont.Dispose()
        printFont = New Font("Arial", 8)
        Dim fARRIAL_12_Negrito As New Font("Arial", 12, FontStyle.Bold)
        Dim fARRIAL_8_Negrito As New Font("Arial", 8, FontStyle.Bold)
        fARRIAL_8 = New Font("Arial", 8, FontStyle.Regular)

        TexyY = e.MarginBounds.Top
        Dim iPulaLinhas As Integer = 4

        Dim sTEXTov As String
        ' This is True only on the first page. It is also True again on a new print run if
        ' something has reset the cursor to 0, as RadioButton2 does.
        If iLinhasImpressas = 0 Then
            Graphics.DrawString(Module1.sArqSXml & "  -  " & Module1.sPessoa, fARRIAL_8_Negrito, Brushes.Black, 70, e.MarginBounds.Top)
            Graphics.DrawLine(Pens.Black, 70, e.MarginBounds.Top + 15, 770, e.MarginBounds.Top + 15)
            ' Runs before the sCaVista…sCdeFII strings below are read.
            F5Apuracao.PREENCHER_TOTAIS()

            iCntOp = tbOper2.Rows.Count
            ' With no operations, the report shows January 1st of AnoExerc as the last date.
            ' Otherwise it uses column 10 of the last tbOper2 row, so row order is taken as
            ' chronological.
            If iCntOp = 0 Then
                sDtUltOp = "01/01/" & AnoExerc
                Graphics.DrawString("Totais da Última Posição da Carteira - não há operações registradas", fARRIAL_12_Negrito, Brushes.Black, 70, 135)
            Else
                sDtUltOp = tbOper2.Rows(iCntOp - 1).Item(10).ToString
                Graphics.DrawString("Totais da Última Posição da Carteira - última operação registrada: " & sDtUltOp, fARRIAL_12_Negrito, Brushes.Black, 70, 135)
            End If

            Graphics.DrawString("Comprado em à Vista:", fARRIAL_8, Brushes.Black, 70, 160)
            sTEXTov = sCaVista
            ' Right-aligns the amount against x = 272 by subtracting an estimated text width. For
            ' example, an 8-character value gives 272 - 49 = 223.
            Graphics.DrawString(sTEXTov, fARRIAL_8, Brushes.Black, 272 - POSICIONAR_O_VALOR(sTEXTov), 160)
            Graphics.DrawString("Vendido em à Vista:", fARRIAL_8, Brushes.Black, 70, 175)
            sTEXTov = sVaVista
            Graphics.DrawString(sTEXTov, fARRIAL_8, Brushes.Black, 272 - POSICIONAR_O_VALOR(sTEXTov), 175)
            Graphics.DrawString("Comprado em Opções:", fARRIAL_8, Brushes.Black, 70, 190)
            sTEXTov = sCOpcao
            Graphics.DrawString(sTEXTov, fARRIAL_8, Brushes.Black, 272 - POSICIONAR_O_VALOR(sTEXTov), 190)
            Graphics.DrawString("Vendido em Opções:", fARRIAL_8, Brushes.Black, 70, 205)
            sTEXTov = sVOpcao
            Graphics.DrawString(sTEXTov, fARRIAL_8, Brushes.Black, 272 - POSICIONAR_O_VALOR(sTEXTov), 205)
            Graphics.DrawString("Comprado em Termo:", fARRIAL_8, Brushes.Black, 70, 220)
            sTEXTov = sCTermo
            Graphics.DrawString(sTEXTov, fARRIAL_8, Brushes.Black, 272 - POSICIONAR_O_VALOR(sTEXTov), 220)
            Graphics.DrawString("Comprado em Futuro:", fARRIAL_8, Brushes.Black, 70, 235)
            sTEXTov = sCFuturo
            Graphics.DrawString(sTEXTov, fARRIAL_8, Brushes.Black, 272 - POSICIONAR_O_VALOR(sTEXTov), 235)
            Graphics.DrawString("Vendido em Futuro:", fARRIAL_8, Brushes.Black, 70, 250)
            sTEXTov = sVFuturo
            Graphics.DrawString(sTEXTov, fARRIAL_8, Brushes.Black, 272 - POSICIONAR_O_VALOR(sTEXTov), 250)
            Graphics.DrawString("Comprado em FII:", fARRIAL_8, Brushes.Black, 70, 265)
            sTEXTov = sCdeFII
            Graphics.DrawString(sTEXTov, fARRIAL_8, Brushes.Black, 272 - POSICIONAR_O_VALOR(sTEXTov), 265)


            Graphics.DrawString("Posições da Carteira nos finais de cada mês", fARRIAL_12_Negrito, Brushes.Black, 226, 305)

            ' After the first-page block, the column header moves to y = 335 and the first data
            ' row to 22 font heights below the top margin.
            TexyY = 335 : iPulaLinhas = 22
        End If

        Graphics.DrawString("Mês", fARRIAL_8, Brushes.Black, 70, (TexyY + 15))
        Graphics.DrawString("C / V", fARRIAL_8, Brushes.Black, 138, (TexyY + 15))
        Graphics.DrawString("Mercado", fARRIAL_8, Brushes.Black, 180, (TexyY + 15))
        Graphics.DrawString("Prazo", fARRIAL_8, Brushes.Black, 321, TexyY)
        Graphics.DrawString("Vencimen", fARRIAL_8, Brushes.Black, 321, (TexyY + 15))
        Graphics.DrawString("Item/Ativo", fARRIAL_8, Brushes.Black, 399, (TexyY + 15))
        Graphics.DrawString("Quantidades", fARRIAL_8, Brushes.Black, 524, (TexyY + 15))
        Graphics.DrawString("Valor da", fARRIAL_8, Brushes.Black, 632, TexyY)
        Graphics.DrawString("Posição", fARRIAL_8, Brushes.Black, 634, (TexyY + 15))
        Graphics.DrawString("Valor", fARRIAL_8, Brushes.Black, 698, TexyY)
        Graphics.DrawString("Médio", fARRIAL_8, Brushes.Black, 694, (TexyY + 15))

        Graphics.DrawLine(Pens.Black, 70, TexyY + 30, 730, TexyY + 30)
        ' This offset matters only for the empty-portfolio message. The row loop recomputes TexyY
        ' from iPulaLinhas.
        TexyY += 50

        ' iCntCart is the row total the loop compares against. When it is zero, the method draws a
        ' message and exits without setting HasMorePages, so the job ends on this page. The cursor
        ' becomes 1, so a later run skips the first-page block unless the cursor is reset.
        If iCntCart = 0 Then
            Graphics.DrawString("Não há Item/Ativo na Carteira.", fARRIAL_8, Brushes.Black, 70, TexyY)
            iLinhasImpressas = 1
            fARRIAL_12_Negrito.Dispose() : fARRIAL_8_Negrito.Dispose() : fARRIAL_8.Dispose()
            Exit Sub
        End If

        While iLinhasImpressas < iCntCart

            ' The row position is the top margin plus iPulaLinhas font heights. The Single result
            ' is rounded when it is stored in the Integer.
            TexyY = e.MarginBounds.Top + (iPulaLinhas * printFont.GetHeight(e.Graphics))
            Dim ii As Integer = 0
            ' Columns 0–4 of the row are left-aligned at fixed x values. Columns 5–7 are numeric
            ' and are right-aligned against x = 590, 678 and 728.
            For ii = 0 To 7
                sTEXTov = tbCartei.Rows(iLinhasImpressas).Item(ii).ToString()
                Select Case ii
                    Case 0 : TexxX = 70
                    Case 1 : TexxX = 150
                    Case 2 : TexxX = 180
                    Case 3 : TexxX = 320
                    Case 4 : TexxX = 400
                    Case 5 : TexxX = 590 - POSICIONAR_O_VALOR(sTEXTov)
                    Case 6 : TexxX = 678 - POSICIONAR_O_VALOR(sTEXTov)
                    Case 7 : TexxX = 728 - POSICIONAR_O_VALOR(sTEXTov)
                End Select
                e.Graphics.DrawString(sTEXTov, printFont, Brushes.Black, TexxX, TexyY, New StringFormat)
            Next

            iLinhasImpressas += 1
            iPulaLinhas += 1
            TexyY = (e.MarginBounds.Top + (iPulaLinhas * printFont.GetHeight(e.Graphics)))
            ' Stops once the next row would start below y = 1050. The remaining rows wait for the
            ' next page and resume at iLinhasImpressas.
            If TexyY > (1030 + 20) Then Exit While
        End While

        ' Setting HasMorePages to True makes the print engine raise PrintPage again with a new
        ' page.
        If iLinhasImpressas < iCntCart Then
            e.HasMorePages = True
        Else
            e.HasMorePages = False
        End If
        fARRIAL_12_Negrito.Dispose() : fARRIAL_8_Negrito.Dispose() : fARRIAL_8.Dispose()
    End Sub

    ''' <summary>
    ''' Both pd2 and pd2_pdf render the same content, so they share the page cursor and its reset
    ''' rules.
    ''' </summary>
    Private Sub pd2_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles pd2.PrintPage
        EXECUTAR_RELATORIO_DE_CARTEIRA(e)
    End Sub

    Private Sub pd2_pdf_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles pd2_pdf.PrintPage
        EXECUTAR_RELATORIO_DE_CARTEIRA(e)
    End Sub

    ''' <summary>
    ''' Draws the whole FII report on one page at fixed coordinates, with no paging. It reads rows
    ''' 0–12 of tbFIIFun. The upper table shows columns 0–6 and the lower table shows column 0 plus
    ''' columns 7–11, so the table must have at least 13 rows and 12 columns.
    ''' </summary>
    Private Sub EXECUTAR_RELATORIO_DE_FII(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim TexyY As Integer
        Dim TexxX As Integer
        Dim Graphics = e.Graphics

        Dim fARRIAL_8_Negrito As New Font("Arial", 8, FontStyle.Bold)
        Dim fARRIAL_12_Negrito As New Font("Arial", 12, FontStyle.Bold)
        Dim fARRIAL_8 As New Font("Arial", 8, FontStyle.Regular)

        Graphics.DrawString(Module1.sArqSXml & "  -  " & Module1.sPessoa, fARRIAL_8_Negrito, Brushes.Black, 70, e.MarginBounds.Top)
        Graphics.DrawLine(Pens.Black, 70, e.MarginBounds.Top + 15, 770, e.MarginBounds.Top + 15)

        Graphics.DrawString("Resultado com Operações de FII - Fundos de Investimento Imobiliário", fARRIAL_12_Negrito, Brushes.Black, 114, 135)

        Dim sTEXTov As String = ""
        Graphics.DrawString("Mês", fARRIAL_8, Brushes.Black, 70, 185)
        Graphics.DrawString("Resultado", fARRIAL_8, Brushes.Black, 151, 170)
        Graphics.DrawString("Líq. do mês", fARRIAL_8, Brushes.Black, 143, 185)
        Graphics.DrawString("Res.Neg.até", fARRIAL_8, Brushes.Black, 218, 170)
        Graphics.DrawString("mês anterior", fARRIAL_8, Brushes.Black, 218, 185)
        Graphics.DrawString("Base Cálculo", fARRIAL_8, Brushes.Black, 295, 170)
        Graphics.DrawString("do Imposto", fARRIAL_8, Brushes.Black, 305, 185)
        Graphics.DrawString("Prejuízo a", fARRIAL_8, Brushes.Black, 391, 170)
        Graphics.DrawString("Compensar", fARRIAL_8, Brushes.Black, 383, 185)
        Graphics.DrawString("Alíquota", fARRIAL_8, Brushes.Black, 485, 170)
        Graphics.DrawString("do Imposto", fARRIAL_8, Brushes.Black, 469, 185)
        Graphics.DrawString("Imposto", fARRIAL_8, Brushes.Black, 562, 170)
        Graphics.DrawString("Devido", fARRIAL_8, Brushes.Black, 567, 185)

        ' The two horizontal rules bracket the first table. Row 12 is drawn just below the lower
        ' rule.
        Graphics.DrawLine(Pens.Black, 70, 200, 685, 200)
        Graphics.DrawLine(Pens.Black, 70, 385, 685, 385)
        ' Row i goes at y = 205 + 15·i, so row 11 lands at 370. Row 12 gets 3 extra units and
        ' lands at 388, which places it past the rule at 385.
        For i = 0 To 12
            For ii = 0 To 6
                sTEXTov = tbFIIFun.Rows(i).Item(ii).ToString()
                If ii = 0 Then
                    TexxX = 70
                Else
                    ' Column 0 is left-aligned at 70. Column ii is right-aligned against ii·80 +
                    ' 128; for example, column 1 ends near 208 and column 6 near 608.
                    TexxX = (ii * 80) + 128 - POSICIONAR_O_VALOR(sTEXTov)
                End If
                If i < 12 Then
                    Graphics.DrawString(sTEXTov, fARRIAL_8, Brushes.Black, TexxX, 205 + (i * 15))
                Else
                    Graphics.DrawString(sTEXTov, fARRIAL_8, Brushes.Black, TexxX, 205 + ((i * 15) + 3))
                End If

            Next

        Next

        Graphics.DrawString("Mês", fARRIAL_8, Brushes.Black, 70, 485)
        Graphics.DrawString("Saldo IRRF da", fARRIAL_8, Brushes.Black, 153, 470)
        Graphics.DrawString("Lei 11.033/04", fARRIAL_8, Brushes.Black, 153, 485)
        Graphics.DrawString("IRRF no mês", fARRIAL_8, Brushes.Black, 238, 470)
        Graphics.DrawString("Lei 11.033/04", fARRIAL_8, Brushes.Black, 238, 485)
        Graphics.DrawString("IRRF a compen", fARRIAL_8, Brushes.Black, 325, 470)
        Graphics.DrawString("Lei 11.033/04", fARRIAL_8, Brushes.Black, 325, 485)
        Graphics.DrawString("Imposto", fARRIAL_8, Brushes.Black, 440, 470)
        Graphics.DrawString("a Pagar", fARRIAL_8, Brushes.Black, 440, 485)
        Graphics.DrawString("Imposto", fARRIAL_8, Brushes.Black, 535, 470)
        Graphics.DrawString("Pago", fARRIAL_8, Brushes.Black, 535, 485)

        Graphics.DrawLine(Pens.Black, 70, 500, 685, 500)
        Graphics.DrawLine(Pens.Black, 70, 685, 685, 685)
        Dim sTexxooo As String
        ' The second table walks the same 13 rows again. It skips columns 1–6 because the first
        ' table already printed them.
        For i = 0 To 12
            For ii = 0 To 11
                ' "sim" means draw this column and "nao" means skip it. The flag is set to "sim"
                ' again for every column.
                sTexxooo = "sim"
                sTEXTov = tbFIIFun.Rows(i).Item(ii).ToString()
                If ii = 0 Then
                    TexxX = 70
                ElseIf ii = 1 Or ii = 2 Or ii = 3 Or ii = 4 Or ii = 5 Or ii = 6 Then
                    sTexxooo = "nao"
                Else
                    ' Columns 7–11 are right-aligned against (ii − 6)·90 + 128, which gives 218,
                    ' 308, 398, 488 and 578.
                    TexxX = ((ii - 6) * 90) + 128 - POSICIONAR_O_VALOR(sTEXTov)
                End If
                If sTexxooo = "sim" Then
                    If i < 12 Then
                        Graphics.DrawString(sTEXTov, fARRIAL_8, Brushes.Black, TexxX, 505 + (i * 15))
                    Else
                        ' The row-12 line lands at 505 + 183 = 688, just below the rule at 685,
                        ' which mirrors the first table.
                        Graphics.DrawString(sTEXTov, fARRIAL_8, Brushes.Black, TexxX, 505 + ((i * 15) + 3))
                    End If
                End If
            Next
        Next

        Graphics.DrawString("O IRRF (da lei 11.033/04) é compensado mês a mês, primeiramente na tabela de Operações Comuns, e depois o saldo é trazido para FII.", fARRIAL_8, Brushes.Black, 70, 740)
        Graphics.DrawString("A coluna ""IRRF no mês"" só será lançada se houver ""Saldo IRRF da Lei 11.033/04"", e se aqui houver ""Imposto devido"".", fARRIAL_8, Brushes.Black, 70, 755)
        Graphics.DrawString("O saldo de IRRF que restar em dezembro poderá ser lançado em  ""Imposto Pago/Retido"", na Declaração de Ajuste Anual do IR.", fARRIAL_8, Brushes.Black, 70, 770)
        fARRIAL_8_Negrito.Dispose() : fARRIAL_12_Negrito.Dispose() : fARRIAL_8.Dispose()
    End Sub

    Private Sub pd3_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles pd3.PrintPage
        ' pd3 and pd3_pdf both produce this same single page.
        Me.EXECUTAR_RELATORIO_DE_FII(e)
    End Sub

    Private Sub pd3_pdf_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles pd3_pdf.PrintPage
        Me.EXECUTAR_RELATORIO_DE_FII(e)
    End Sub

    ''' <summary>
    ''' Estimates the drawn width of a value from its character count so callers can right-align it
    ''' by subtracting the result from a column's right edge. A leading minus sign takes 2 off. An
    ''' empty string, Nothing (Len gives 0) or a string longer than 14 characters falls through to
    ''' 6. For example, "-12,50" has length 6 and returns 37 − 2 = 35.
    ''' </summary>
    Private Function POSICIONAR_O_VALOR(ByVal sTEX As String) As Integer
        Dim iTamanho As Integer : Dim iPosic As Integer = 0

        iTamanho = Len(sTEX)
        If iTamanho > 0 Then
            If Strings.Left(sTEX, 1) = "-" Then iPosic = 2
            Select Case iTamanho
                Case 1 : Return 9 - iPosic
                Case 2 : Return 15 - iPosic
                Case 3 : Return 21 - iPosic
                Case 4 : Return 28 - iPosic
                Case 5 : Return 31 - iPosic
                Case 6 : Return 37 - iPosic
                Case 7 : Return 43 - iPosic
                Case 8 : Return 49 - iPosic
                Case 9 : Return 52 - iPosic
                Case 10 : Return 58 - iPosic
                Case 11 : Return 64 - iPosic
                Case 12 : Return 67 - iPosic
                Case 13 : Return 73 - iPosic
                Case 14 : Return 80 - iPosic
            End Select
        End If
        Return 6 - iPosic
    End Function

    Private Sub ImprimirApuraçãoToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ImprimirApuraçãoToolStripMenuItem.Click
        Me.IMPRIMIR_RELATORIO()
    End Sub

    Private Sub ToolImprimir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolImprimir.Click
        Me.IMPRIMIR_RELATORIO()
    End Sub

    ''' <summary>
    ''' Each guard shows a message and returns, so the panel opens only when an exercise is open,
    ''' there are no invalid notes, results have been computed and sDev is "nao". The radio buttons
    ''' and sQualRad are then cleared so the user has to choose again.
    ''' </summary>
    Private Sub IMPRIMIR_RELATORIO()
        If ArqSelec = "nenhum" Then
            Me.MENSAGEM_PARA_ABRIR_UM_EXERCICIO() : Exit Sub
        End If
        ' Any value from BCcl.DK other than "- - -" blocks printing and opens F1Pendencias.
        If BCcl.DK(tbRegist.Rows(4).Item(1).ToString) <> "- - -" Then
            F1Pendencias.Show()
            MsgBox("Há notas inválidas.  É impossível imprimir/salvar." & vbCrLf & vbCrLf & "Por favor, verifique as pendências deste Exercício." & vbCrLf, MsgBoxStyle.Exclamation, "Há notas inválidas/violadas") : Exit Sub
        End If
        ' An empty tbLPrejF means no results exist yet, so the user is sent to F5Apuracao with
        ' iSelect = 3.
        If tbLPrejF.Rows.Count = 0 Then
            iSelect = 3 : F5Apuracao.Show()
            MsgBox("Para imprimir/salvar é preciso fazer a ""Apuração da Carteira"". " & vbCrLf & vbCrLf & "Clique no botão --> ""Fazer a Apuração de Resultados""        ", MsgBoxStyle.OkOnly, "Imprimir/Salvar relatórios") : Exit Sub
        End If
        If sDev <> "nao" Then MENSAGEM_NAO_EXECUTOU_NAO_CONVALIDOU() : Exit Sub

        PanelIMP.Visible = True
        ' Unchecking raises CheckedChanged, but the handlers act only when a button is checked, so
        ' sQualRad stays as it was until the next line clears it.
        RadioButton1.Checked = False
        RadioButton2.Checked = False
        RadioButton3.Checked = False
        RadioButton4.Checked = False
        RadioButton5.Checked = False
        sQualRad = ""
    End Sub

    Private Sub btnFechaP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFechaP.Click
        PanelIMP.Visible = False
    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        If RadioButton1.Checked Then sQualRad = "1"
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        ' Besides recording the choice, this resets the row cursor so the portfolio report's next
        ' run starts with its first-page block.
        If RadioButton2.Checked Then sQualRad = "2" : iLinhasImpressas = 0
    End Sub

    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        If RadioButton3.Checked Then sQualRad = "3"
    End Sub

    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        If RadioButton4.Checked Then sQualRad = "4"
    End Sub

    Private Sub RadioButton5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton5.CheckedChanged
        If RadioButton5.Checked Then sQualRad = "5"
    End Sub

    Private Sub SobreComoPreencherDarfToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SobreComoPreencherDarfToolStripMenuItem.Click
        MsgBox("O arquivo ""Modelo de Documento de Arrecadação"", que traz uma cópia do formulário do DARF, e ensina como preenchê-lo, está na pasta:  ""C:\TaltaZo\"".", MsgBoxStyle.Information, "Sobre o DARF")
    End Sub

    Private Sub LEIAMEToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LEIAMEToolStripMenuItem.Click
        MsgBox("O arquivo ""LEIA_ME"", que traz informações de como instalar, atualizar a versão e usar o programa, está na pasta:  ""C:\TaltaZo\"".", MsgBoxStyle.Information, "LEIA_ME")
    End Sub

    Private Sub ApagarNotaDeCorretagemToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApagarNotaDeCorretagemToolStripMenuItem.Click
        Me.APAGAR_NOTA_DE_CORRETAGEM()
    End Sub

    Private Sub ToolApagar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolApagar.Click
        Me.APAGAR_NOTA_DE_CORRETAGEM()
    End Sub

    ''' <summary>
    ''' Keeps asking for note numbers until the input is empty or a confirmation is refused. It
    ''' looks for the number in tbNotas2 first and in tbNotaFu only if it was not found there. It
    ''' also drops the note's tbNoAdeq row. Every tbOper2 operation with that number is reversed
    ''' through ALIMENTAR_TABELA_tbItemAti and removed.
    ''' </summary>
    Private Sub APAGAR_NOTA_DE_CORRETAGEM()
        If ArqSelec = "nenhum" Then
            Me.MENSAGEM_PARA_ABRIR_UM_EXERCICIO() : Exit Sub
        End If

        ' When row 2 of tbCentss holds "N" in column 0, deletion is blocked.
        If tbCentss.Rows.Count > 2 Then
            If tbCentss.Rows(2).Item(0).ToString = "N" Then
                MsgBox("Este Exercício tem um pedido de créditos FORMULADO em andamento." & vbCrLf & vbCrLf & "Alguns BOTÕES FICAM DESATIVADOS se houver pedido em andamento." & vbCrLf & vbCrLf & "Acesse ""Usar créditos...""  para  ""Refazer o pedido...""  ou  ""Cancelar pedido"".")
                Exit Sub
            End If
        End If
        Dim sNUMas As String = "Digite o ""Número da Nota"" para apagar.  "
        Dim iPosNUMn As Integer
        Dim sNNota As String, sAchNt2 As String, sAchNtFu As String
        Dim j As Integer, k As Integer, l As Integer
        Dim sLstrr() As String
NOVAtentaAPAGAR:
        sNNota = InputBox(sNUMas, "Apagando nota de corretagem", "", 100, 160)

        ' InputBox returns an empty string on Cancel, so Cancel also ends the loop.
        If sNNota = "" Then Exit Sub

        sAchNt2 = "nao" : sAchNtFu = "nao"
        iCntNt2 = tbNotas2.Rows.Count
        If iCntNt2 > 0 Then
            For k = 0 To (iCntNt2 - 1)
                If sNNota = tbNotas2.Rows.Item(k).Item(0).ToString() Then
                    sAchNt2 = "sim"

                    Dim DialogOREntk As DialogResult = MessageBox.Show("Você quer mesmo DELETAR a nota " & sNNota & " ? ", "Deletando uma nota de corretagem", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                    ' Answering No ends the whole routine, not just this note.
                    If DialogOREntk <> Windows.Forms.DialogResult.Yes Then Exit Sub

                    iCnNAdeq = tbNoAdeq.Rows.Count
                    If iCnNAdeq > 0 Then
                        iPosNUMn = -1
                        For j = 0 To (iCnNAdeq - 1)
                            If sNNota = tbNoAdeq.Rows(j).Item(0).ToString Then
                                iPosNUMn = j
                                ' Forcing the loop variable to its limit ends the For after this
                                ' pass, so only the first matching tbNoAdeq row is used.
                                j = iCnNAdeq - 1
                            End If
                        Next
                        ' DataRow.Delete marks the row as deleted, or removes it outright if it
                        ' was only added. The loop ends right after, so later indexes are never
                        ' read in a shifted table.
                        If iPosNUMn > -1 Then tbNoAdeq.Rows(iPosNUMn).Delete() : iCnNAdeq -= 1
                    End If
                    tbNotas2.Rows(k).Delete()
                    ' Ends the search after the first matching note, so a duplicate number
                    ' elsewhere in the table survives this pass.
                    k = iCntNt2 - 1
                End If
            Next
        End If
        If sAchNt2 = "nao" Then
            iCntNtFu = tbNotaFu.Rows.Count
            If iCntNtFu > 0 Then
                For k = 0 To (iCntNtFu - 1)
                    If sNNota = tbNotaFu.Rows.Item(k).Item(0).ToString() Then
                        sAchNt2 = "sim"

                        Dim DialogOREntk As DialogResult = MessageBox.Show("Você quer mesmo DELETAR a nota " & sNNota & " ? ", "Deletando uma nota de corretagem", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                        If DialogOREntk <> Windows.Forms.DialogResult.Yes Then Exit Sub

                        iCnNAdeq = tbNoAdeq.Rows.Count
                        If iCnNAdeq > 0 Then
                            iPosNUMn = -1
                            For j = 0 To (iCnNAdeq - 1)
                                If sNNota = tbNoAdeq.Rows(j).Item(0).ToString Then
                                    iPosNUMn = j
                                    j = iCnNAdeq - 1
                                End If
                            Next
                            If iPosNUMn > -1 Then tbNoAdeq.Rows(iPosNUMn).Delete() : iCnNAdeq -= 1
                        End If
                        tbNotaFu.Rows(k).Delete()
                        k = iCntNtFu - 1
                    End If
                Next
            End If
        End If
        ' Clone copies only the schema. Rows to keep are gathered in tbOpeClo while the matching
        ' rows are handed, one by one, to ALIMENTAR_TABELA_tbItemAti.
        tbOpeClo = tbOper2.Clone : tbOpeClo.Clear() : iCntOp = tbOper2.Rows.Count
        For k = 0 To (iCntOp - 1)
            ' Operations are linked to notes by column 0. They are removed even when the number is
            ' in neither note table, and sAchNtFu records that at least one was found.
            If sNNota = tbOper2.Rows.Item(k).Item(0).ToString() Then
                sAchNtFu = "sim"
                sMPos = tbOper2.Rows.Item(k).Item(1).ToString
                sMMer = tbOper2.Rows.Item(k).Item(2).ToString
                sMDtV = tbOper2.Rows.Item(k).Item(3).ToString
                sMIte = tbOper2.Rows.Item(k).Item(4).ToString
                ' Negating the quantity reverses the operation's effect: an operation of 100 is
                ' fed back as −100. A non-numeric column 6 makes CInt throw.
                sMQtd = (-1 * CInt(tbOper2.Rows.Item(k).Item(6)))
                sMDtP = tbOper2.Rows.Item(k).Item(10).ToString
                ' For TERMO buys, column 3 holds a day count, and the maturity becomes the
                ' column-10 date plus those days. For sells, column 3 holds "date=days": sMDtV
                ' takes the date, and sMDtP becomes that date minus the days. For example, "D=30"
                ' gives sMDtP 30 days before D.
                If InStr(sMMer, "TERMO") = 1 Then
                    If sMPos = "C" Then
                        Dim sDtConcts As Date = CDate(sMDtP).AddDays(CInt(sMDtV))
                        sMDtV = Format(sDtConcts, "dd/MM/yyyy")
                    Else                                            'sMPos = "V"
                        sLstrr = sMDtV.Split("="c)
                        sMDtV = sLstrr(0)
                        sMDtP = Format(CDate(sMDtV).AddDays(-1 * CInt(sLstrr(1))), "dd/MM/yyyy")
                        Erase sLstrr
                    End If
                End If
                ALIMENTAR_TABELA_tbItemAti()
            Else
                tbOpeClo.Rows.Add(tbOper2.Rows.Item(k).ItemArray)
            End If
        Next
        ' tbOper2 is rebuilt only when operations were removed, by copying back the kept rows. If
        ' no note and no operation matched, the prompt repeats with a not-found message. A note
        ' with no operations leaves tbOper2 untouched.
        If sAchNtFu = "sim" Then
            tbOper2.Clear() : iCntOp = tbOpeClo.Rows.Count
            For l = 0 To (iCntOp - 1)
                tbOper2.Rows.Add(tbOpeClo.Rows.Item(l).ItemArray)
            Next

        ElseIf sAchNt2 = "nao" Then
            sNUMas = "Não achou o registro da nota  " & sNNota & ".  " & vbCrLf & vbCrLf & "Digite o ""Número da Nota"" para apagar.  "
            GoTo NOVAtentaAPAGAR
        End If

        tbOpeClo.Clear()
        ' If result rows exist, the result tables are cleared. Otherwise the data is written
        ' straight to the file.
        iCntPreF = tbLPrejF.Rows.Count
        If iCntPreF > 0 Then
            LIMPAR_TABELAS_DE_RESULTADOS()
        Else
            WRITE_XML_NO_ARQUIVO()
        End If
        ' Marks the data as changed, then loops back to offer another deletion.
        sCrAtualizado = "nao"
        sNUMas = "Quer apagar mais uma nota?  "
        GoTo NOVAtentaAPAGAR
    End Sub

    ''' <summary>
    ''' Both paths are joined to file names by plain concatenation, so they must end with a
    ''' directory separator. The parent of the destination must exist, while the destination itself
    ''' is created if missing. With Sobrepor, any existing target is first kept as
    ''' "_Substituido_pelo_Backup.dat", and then the "aa_Backup_de_" copy overwrites it.
    ''' </summary>
    Private Sub COPIAR_BACKUP(ByVal CaminhoOrigem As String, ByVal CaminhoDestino As String, Optional ByVal Sobrepor As Boolean = True)
        Dim DirOrigem As DirectoryInfo = New DirectoryInfo(CaminhoOrigem)
        Dim DirDestino As DirectoryInfo = New DirectoryInfo(CaminhoDestino)
        If DirOrigem.Exists Then
            If Not DirDestino.Parent.Exists Then Throw New DirectoryNotFoundException("O diretório de destino não existe:  " & DirDestino.FullName)
            If Not DirDestino.Exists Then DirDestino.Create()

            If Sobrepor Then
                If File.Exists(CaminhoDestino & ArqSelec) Then File.Copy(CaminhoDestino & ArqSelec, CaminhoDestino & "_Substituido_pelo_Backup.dat", True)
            ElseIf Not File.Exists(CaminhoDestino & ArqSelec) Then
                File.Copy(CaminhoOrigem & ArqSelec, CaminhoDestino & "_Substituido_pelo_Backup.dat", False)
            End If

            If Sobrepor Then
                File.Copy(CaminhoOrigem & "aa_Backup_de_" & ArqSelec, CaminhoDestino & ArqSelec, True)
            ElseIf Not File.Exists(CaminhoDestino & ArqSelec) Then
                File.Copy(CaminhoOrigem & "aa_Backup_de_" & ArqSelec, CaminhoDestino & ArqSelec, False)
            End If

        Else
            Throw New DirectoryNotFoundException("O diretório origem não existe:  " & DirOrigem.FullName)
        End If
    End Sub

End Class
