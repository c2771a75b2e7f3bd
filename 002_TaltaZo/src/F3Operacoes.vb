' Shows the operations table tbOper2 in the DGV4 grid. The user can search it one hit at a time,
' total the costs of a brokerage note, and print the table or send it to a PDF printer. Load binds
' the grid and sizes its columns. When sDev is anything but "nao", the cost columns and boxes are
' hidden and both print buttons refuse to run. Search progress lives in iPos and sAchouAlgumaVez,
' and TBProcur_TextChanged resets both. Both print buttons zero iLinhasImpressas before pd0.Print,
' and pd0_PrintPage uses that counter to resume on each following page.
Imports System.Drawing
Imports System.Drawing.Graphics
Imports System.Drawing.Color
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Drawing.Rectangle
Imports System.Drawing.Text
Imports System.Drawing.Bitmap
Imports System.Drawing.Font


Public Class F3Operacoes

    ''' <summary>
    ''' Row index where the next search starts. After a hit it is one past the matched row, so the
    ''' next click continues below it. It goes back to 0 at the end of the table or when the search
    ''' text changes.
    ''' </summary>
    Private iPos As Integer
    ''' <summary>
    ''' Holds "sim" once the current pass found at least one match. Any other value means nothing
    ''' was found, which decides between "FIM" and the not-found hint when the last row is reached.
    ''' </summary>
    Private sAchouAlgumaVez As String
    Private printFont As Font
    ''' <summary>
    ''' Count of tbOper2 rows already printed. It carries over between PrintPage calls so each page
    ''' continues from the next unprinted row, and it must be zeroed before every print job.
    ''' </summary>
    Private iLinhasImpressas As Integer = 0

    Private Sub F3Operacoes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click
        If Me.LbDicas.Visible = True Then
            Me.LbDicas.Visible = False
        End If
    End Sub

    Private Sub F3Operacoes_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Location = New Point(20, 76)
        TBCustos.Text = ""
        TBRateios.Text = ""

        ' Any sDev value other than "nao" hides the cost and rateio boxes that DGV4_Click fills.
        If sDev <> "nao" Then
            LbCustos.Visible = False
            TBCustos.Visible = False
            LbRateios.Visible = False
            TBRateios.Visible = False
        End If

        iPos = 0

        LbArqSelect4.Text = sArqSXml
        ' iCntOp is the row bound reused by the search, the printing and DGV4_Click.
        iCntOp = tbOper2.Rows.Count
        If iCntOp = 0 Then
            LbQtOper.Text = "Não há operações"
        ElseIf iCntOp = 1 Then
            LbQtOper.Text = "Há 1 operação"
        Else
            ' The format adds the culture's thousands separator, so 1234 operations shows grouped
            ' digits.
            LbQtOper.Text = "Há  " & Format(CDbl(iCntOp), "###,###,##0") & "  operações"
        End If

        DGV4.DataSource = tbOper2
        DGV4.RowHeadersWidth = 24


        ' The column indices assume tbOper2's column order. Columns 7, 8 and 9 are kept only in
        ' full mode.
        DGV4.Columns(0).Width = 80  'Nota
        DGV4.Columns(1).Width = 30  'C/V
        DGV4.Columns(2).Width = 94  'Mercado
        DGV4.Columns(3).Width = 71   'Prazo Venc
        DGV4.Columns(4).Width = 110 'Item/Ativo
        DGV4.Columns(5).Width = 54  'Comum Day-Tr
        DGV4.Columns(6).Width = 66  'Quantidade

        If sDev = "nao" Then

            DGV4.Columns(7).Width = 84   'Op Val
            DGV4.Columns(8).Width = 30  '  D/C
            DGV4.Columns(9).Width = 84  '  Custo da operação + rateio
            DGV4.Columns(10).Width = 72  '  Data Pregão
            btnDica1.Visible = True
        Else

            DGV4.Columns(7).Visible = False   'Op Val
            DGV4.Columns(8).Visible = False  '  D/C
            DGV4.Columns(9).Visible = False  '  Custo da operação + rateio
            LbOpVOp.Text = "Data do Pregão"
            DGV4.Columns(10).Width = 84 '  Data Pregão
            LbOpDC.Text = ""
            LbOpCus.Text = ""
            LbOpData.Text = ""
            btnDica1.Visible = False
        End If


        ' Columns 11 and 12 are hidden in both modes and are never printed either.
        DGV4.Columns(11).Visible = False
        DGV4.Columns(12).Visible = False

        DGV4.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DGV4.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DGV4.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DGV4.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DGV4.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DGV4.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DGV4.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        ' Clears the grid's initial selection of the first row. The guard avoids indexing Rows(0)
        ' when the table is empty.
        If iCntOp <> 0 Then
            DGV4.Rows(0).Selected = False
        End If
    End Sub


    Private Sub btnDir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDir.Click
        LOCALIZAR_PALAVRA()
    End Sub

    ''' <summary>
    ''' Scans rows from iPos downward and checks each row's columns 0 to kMaxIC with InStr for the
    ''' first cell containing the typed text. On a hit it selects that cell and stops. Each further
    ''' click continues from the row after the hit.
    ''' </summary>
    Sub LOCALIZAR_PALAVRA()

        Dim k, kMaxIC As Integer
        Dim sBusca, sAcho As String
        Dim iColOK As Integer
        Dim j, iLinha As Integer

        LbDicas.Visible = False
        LbAchou.Visible = False

        sBusca = TBProcur.Text
        sAcho = "nao"
        iColOK = 0
        ' Full mode checks columns 0-10, while the reduced mode checks only the visible columns
        ' 0-6.
        If sDev = "nao" Then
            kMaxIC = 10
        Else
            kMaxIC = 6
        End If

        If sBusca <> "" Then
            ' With one row or none, nothing is searched.
            If iCntOp > 1 Then
                If iPos <= iCntOp - 1 Then
                    For j = iPos To iCntOp - 1
                        iLinha = j
                        For k = 0 To kMaxIC
                            ' Reads through DefaultView, the same view the bound grid shows, so
                            ' index j matches DGV4's row order.
                            If InStr(tbOper2.DefaultView(j).Item(k).ToString, sBusca) > 0 Then
                                ' iPos doubles as the 1-based row number in the label. For
                                ' example, a hit at index 4 sets iPos to 5, shows "linha 5", and
                                ' the next click starts at index 5.
                                iPos = j + 1
                                LbAchou.Visible = True
                                LbAchou.Text = "Localizou na" & vbCrLf & "linha " & iPos

                                sAchouAlgumaVez = "sim"
                                sAcho = "sim"
                                ' Forcing j to its last value and k past both limits (10 and 6)
                                ' ends both loops after this hit.
                                j = iCntOp - 1
                                iColOK = k
                                k = 10
                            End If
                        Next k
                    Next j
                End If

                ' Making the cell current also scrolls the grid to the match.
                If sAcho = "sim" Then
                    DGV4.Rows(iLinha).Cells(iColOK).Selected = True
                    DGV4.CurrentCell = DGV4.Rows(iLinha).Cells(iColOK)
                End If

                ' iLinha is the last row examined. Reaching the final row, with or without a hit,
                ' wraps the search back to row 0. For example, with 10 rows, starting at 3 and
                ' finding nothing gives iLinha = 9. That shows "FIM" if an earlier click found
                ' something, and the hint otherwise.
                If iLinha = iCntOp - 1 Then
                    iPos = 0
                    If sAchouAlgumaVez = "sim" Then
                        sAchouAlgumaVez = "nao"

                        LbAchou.Visible = True
                        LbAchou.Text = "FIM"
                    Else
                        LbDicas.Visible = True
                        LbDicas.Text = "Não localizou." & vbCrLf & "Se tiver certeza da existência do dado na tabela, verifique a digitação e tente novamente."
                    End If
                End If

            End If
        End If

    End Sub

    Private Sub TBProcur_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBProcur.Click
        If Me.LbDicas.Visible = True Then
            Me.LbDicas.Visible = False
        End If
    End Sub

    Private Sub TBProcur_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TBProcur.KeyPress
        ' Typed lowercase letters are inserted as uppercase and the original key is suppressed.
        ' Pasted text is not converted.
        If Char.IsLower(e.KeyChar) Then
            TBProcur.SelectedText = Char.ToUpper(e.KeyChar)
            e.Handled = True
        End If
    End Sub

    Private Sub TBProcur_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBProcur.TextChanged
        ' Any edit makes the next search start from the first row with no earlier hits remembered.
        sAchouAlgumaVez = "não"
        iPos = 0
        LbAchou.Visible = False
    End Sub

    Private Sub btnFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFechar.Click
        Me.Close()
    End Sub


    Private Sub btnImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImprimir.Click
        iLinhasImpressas = 0

        ' Printing is refused unless sDev is "nao".
        If sDev <> "nao" Then
            MENSAGEM_NAO_EXECUTOU_NAO_CONVALIDOU()
            Exit Sub
        End If

        iCntOp = tbOper2.Rows.Count
        If iCntOp = 0 Then
            MsgBox("Não há operações registradas.  ", , "Imprimindo Operações Registradas")
            Exit Sub
        ElseIf iCntOp <= 67 Then
            MsgBox("Quantidade de páginas aproximada:  1  " & vbCrLf & vbCrLf & "Quantidade de linhas:  " & iCntOp, MsgBoxStyle.Information, "Imprimindo Operações Registradas")
        ElseIf iCntOp > 67 Then
            Dim fPage As Double
            fPage = iCntOp - 67
            Dim iNumPage As Integer
            iNumPage = fPage / 75
            MsgBox("Quantidade de páginas aproximada:  " & CInt(iNumPage + 2) & "  " & vbCrLf & vbCrLf & "Quantidade de linhas:  " & iCntOp, MsgBoxStyle.Information, "Imprimindo Operações Registradas")
        End If

        ' After the user confirms, Print raises PrintPage once per page until HasMorePages is
        ' False.
        PrintDialog1.Document = pd0
        If (PrintDialog1.ShowDialog() = DialogResult.OK) Then
            pd0.Print()
        End If
    End Sub


    ''' <summary>
    ''' Draws one page. The title and column headers appear only when no rows have been printed yet,
    ''' and n then starts at 8 to leave room below them. On later pages n starts at 0, so rows begin
    ''' at the top margin.
    ''' </summary>
    Private Sub pd0_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles pd0.PrintPage

        Dim n As Integer
        printFont = New Font("Arial", 8)     ' Font object used to print text
        Dim tlPos, tcPos As Integer
        tlPos = 0
        tcPos = 0
        Dim linesPerPage As Single = 0
        linesPerPage = e.MarginBounds.Height / printFont.GetHeight(e.Graphics)
        Dim g As Graphics = e.Graphics   ' Graphics object used to print contents
        Dim fCab As New Font("Arial", 12, FontStyle.Bold, GraphicsUnit.Point)
        Dim fCab2 As New Font("Arial", 8, FontStyle.Bold, GraphicsUnit.Point)
        Dim fNorm As New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point)
        If iLinhasImpressas = 0 Then
            g.DrawString(sArqSXml & "  -  " & sPessoa, fCab2, Brushes.Black, 70, e.MarginBounds.Top + 0)
            g.DrawLine(Pens.Black, 70, e.MarginBounds.Top + 15, 770, e.MarginBounds.Top + 15)
            g.DrawString("Operações Registradas neste Exercício:  " & iCntOp, fCab, Brushes.Black, 250, 135)
            tlPos = 165
            g.DrawString("Nota", fNorm, Brushes.Black, 70, tlPos + 15)
            g.DrawString("C/V", fNorm, Brushes.Black, 118, tlPos + 15)
            g.DrawString("Mercado", fNorm, Brushes.Black, 144, tlPos + 15)
            g.DrawString("Prazo", fNorm, Brushes.Black, 234, tlPos)
            g.DrawString("Vencimen", fNorm, Brushes.Black, 234, tlPos + 15)
            g.DrawString("Item/Ativo", fNorm, Brushes.Black, 303, tlPos + 15)
            g.DrawString("Comum", fNorm, Brushes.Black, 410, tlPos)
            g.DrawString("Day-Tr", fNorm, Brushes.Black, 410, tlPos + 15)
            g.DrawString("Quant", fNorm, Brushes.Black, 464, tlPos + 15)
            g.DrawString("Valor da", fNorm, Brushes.Black, 530, tlPos)
            g.DrawString("Operação", fNorm, Brushes.Black, 528, tlPos + 15)
            g.DrawString("D/C", fNorm, Brushes.Black, 595, tlPos + 15)
            g.DrawString("Custo Op.", fNorm, Brushes.Black, 638, tlPos)
            g.DrawString("+ Rateio", fNorm, Brushes.Black, 638, tlPos + 15)
            g.DrawString("Data do", fNorm, Brushes.Black, 720, tlPos)
            g.DrawString("Pregão", fNorm, Brushes.Black, 720, tlPos + 15)

            g.DrawLine(Pens.Black, 70, tlPos + 30, 770, tlPos + 30)

            n = 8
        End If

        Do While iLinhasImpressas < iCntOp

            ' Each row's y position is the top margin plus n times the font height rounded to an
            ' integer.
            tlPos = e.MarginBounds.Top + (n * CInt(printFont.GetHeight(e.Graphics)))

            Dim sTex As String
            Dim tc As Integer
            For tc = 0 To 10

                sTex = tbOper2.Rows(iLinhasImpressas).Item(tc).ToString
                ' Truncating the market text to 11 characters keeps it from running into column 3
                ' at x = 233.
                If tc = 2 And Len(sTex) > 11 Then
                    sTex = Microsoft.VisualBasic.Left(sTex, 11)
                End If


                Select Case tc
                    Case 0
                        tcPos = 70
                    Case 1
                        tcPos = 125
                    Case 2
                        tcPos = 145
                    Case 3
                        tcPos = 233
                    Case 4
                        tcPos = 303
                    Case 5
                        tcPos = 426
                    Case 6
                        ' Numeric columns 6, 7 and 9 are right-aligned by subtracting the
                        ' estimated text width from a fixed right edge. For example, an
                        ' 8-character value in column 7 gets 49, so it is drawn at x = 580 - 49 =
                        ' 531.
                        tcPos = 499 - POSICIONAR_O_VALOR(sTex)
                    Case 7
                        tcPos = 580 - POSICIONAR_O_VALOR(sTex)
                    Case 8
                        tcPos = 602
                    Case 9
                        tcPos = 693 - POSICIONAR_O_VALOR(sTex)
                    Case 10
                        tcPos = 712
                End Select

                e.Graphics.DrawString(sTex, printFont, Brushes.Black, tcPos, tlPos, New StringFormat)
            Next
            iLinhasImpressas = iLinhasImpressas + 1


            n = n + 1
            tlPos = e.MarginBounds.Top + (n * CInt(printFont.GetHeight(e.Graphics)))

            ' The page ends once the next row's y would pass 1050 in page units. The remaining
            ' rows go to the next page.
            If tlPos > 1050 Then
                Exit Do
            End If


        Loop

        ' Requesting another page makes the print job call this handler again, continuing from
        ' iLinhasImpressas.
        If iLinhasImpressas < iCntOp Then
            e.HasMorePages = True
        Else
            e.HasMorePages = False
        End If
        ' The fonts are created on every page, so they are released here before the next call.
        fCab.Dispose()
        fCab2.Dispose()
        fNorm.Dispose()
        printFont.Dispose()
    End Sub


    ''' <summary>
    ''' Estimates the printed width of a value from its character count, about 6 units per
    ''' character. A leading minus sign is counted 2 narrower. For example, "-12,5" has length 5 and
    ''' gives 31 - 2 = 29.
    ''' </summary>
    Private Function POSICIONAR_O_VALOR(ByVal sTEX As String) As Integer
        Dim iQt As Integer
        Dim [iN] As Integer = 0
        iQt = Len(sTEX)
        If iQt > 0 Then
            If Microsoft.VisualBasic.Left(sTEX, 1) = "-" Then
                [iN] = 2
            End If
            Select Case iQt
                Case 1
                    Return 9 - [iN]
                Case 2
                    Return 15 - [iN]
                Case 3
                    Return 21 - [iN]
                Case 4
                    Return 28 - [iN]
                Case 5
                    Return 31 - [iN]
                Case 6
                    Return 37 - [iN]
                Case 7
                    Return 43 - [iN]
                Case 8
                    Return 49 - [iN]
                Case 9
                    Return 52 - [iN]
                Case 10
                    Return 58 - [iN]
                Case 11
                    Return 64 - [iN]
                Case 12
                    Return 67 - [iN]
                Case 13
                    Return 73 - [iN]
                Case 14
                    Return 80 - [iN]
            End Select
        End If
        ' Reached for an empty string or one longer than 14 characters.
        Return 6 - [iN]
    End Function

    ''' <summary>
    ''' Opens F3AnalisarItem and closes this form.
    ''' </summary>
    Private Sub btAnalis_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btAnalis.Click
        F3AnalisarItem.Show()
        Me.Close()
    End Sub

    Private Sub btAnalis_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btAnalis.MouseHover
        lbDica.Visible = True
    End Sub

    Private Sub btAnalis_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btAnalis.MouseLeave
        lbDica.Visible = False
    End Sub


    ''' <summary>
    ''' Sends the same pd0 document straight to a fixed printer name, with no dialog. It keeps the
    ''' same sDev and empty-table checks as printing.
    ''' </summary>
    Private Sub btPDF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPDF.Click
        iLinhasImpressas = 0

        If sDev <> "nao" Then
            MENSAGEM_NAO_EXECUTOU_NAO_CONVALIDOU()
            Exit Sub
        End If

        iCntOp = tbOper2.Rows.Count
        If iCntOp = 0 Then
            MsgBox("Não há operações registradas.  ", , "Imprimindo Operações Registradas")
            Exit Sub
        End If

        Dim pdfDialog As New PrintDialog
        Dim guiPrinterSettings As New PrinterSettings

        pdfDialog.Document = pd0
        ' pdfDialog.Document is pd0, so this names pd0's job after the selected file.
        pdfDialog.Document.DocumentName = "Operacoes_" & sArqSXml

        guiPrinterSettings.PrinterName = "CutePDF Writer"
        guiPrinterSettings.PrintToFile = False
        ' The new PrinterSettings replaces whatever settings pd0 held before.
        pd0.PrinterSettings = guiPrinterSettings
        ' A failure, such as that printer not being installed, stores the exception text in
        ' sQlqCois and shows an explanatory message.
        Try
            pd0.Print()
        Catch objExceptionPdfInstall As Exception
            sQlqCois = objExceptionPdfInstall.ToString
            MENSAGEM_SOBRE_CUTEPDFWRITER()
        End Try
    End Sub


    ''' <summary>
    ''' Totals cost and rateio for every tbOper2 row with the same note (column 0) as the clicked
    ''' row. Column 9 holds the text "cost+rateio", which is split on '+' and converted implicitly
    ''' to Double. For example, "2,50+1,10" and "2,50+0,90" give 5,00 and 2,00.
    ''' </summary>
    Private Sub DGV4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGV4.Click
        If iCntOp > 0 Then
            Dim fCus, fRat As Double
            fCus = 0
            fRat = 0
            Dim iSeleLinha As Integer
            iSeleLinha = DGV4.CurrentRow.Index

            Dim sNota, sLinha As String
            Dim fCanva() As String
            Dim j As Integer

            sNota = DGV4.Rows(iSeleLinha).Cells(0).Value.ToString

            sLinha = ""

            ' Matching is by note value, so the table order does not need to match the grid order.
            For j = 0 To iCntOp - 1
                If tbOper2.Rows(j).Item(0).ToString = sNota Then
                    sLinha = tbOper2.Rows(j).Item(9).ToString


                    fCanva = sLinha.Split("+"c)
                    fCus = fCus + fCanva(0)
                    fRat = fRat + fCanva(1)

                End If
            Next

            TBCustos.Text = Format(fCus, "###,###,##0.00")
            TBRateios.Text = Format(fRat, "###,###,##0.00")

        End If

    End Sub

    ''' <summary>
    ''' Explains the two cost modes while the pointer rests on the button, and MouseLeave hides the
    ''' text again.
    ''' </summary>
    Private Sub btnDica1_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDica1.MouseHover
        LbDicas.Visible = True
        LbDicas.Text = """Custo da Operação"" é usado quando cada ordem tem um custo fixo, e não depende do valor da operação." & vbCrLf & vbCrLf & """Rateio"" é usado quando os custos da nota de corretagem são divididos proporcionalmente aos valores das operações da nota."
    End Sub

    Private Sub btnDica1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDica1.MouseLeave
        LbDicas.Visible = False
    End Sub
End Class
