' Shows and prints a performance table that compares traded volume with results by market type,
' using the DataTable tbDesemp. On load, the form positions itself, shows sArqSXml and formats the
' grid. When sDev is anything other than "nao", it first resets the table to three labelled rows
' with blank values and warns that reports are incomplete. Printing and PDF export share the
' PrintDocument pd1, whose PrintPage handler draws fixed table frames and then places each cell at
' computed coordinates. Both outputs are refused under the same sDev test used on load.
Imports System.Drawing.Printing

Public Class F5Desempenho

    Private Sub btnFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFechar.Click
        Me.Close()
    End Sub

    Private Sub F5Desempenho_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim p As New Point(10, 160)
        Me.Location = p
        LbArqSelect.Text = sArqSXml
        If sDev <> "nao" Then
            'Limpar a tabela
            tbDesemp.Clear()
            ' Each row gets 13 values, a label for column 0 and empty strings for columns 1 to 12,
            ' matching the column indexes used by PREENCHER_DataGrid and pd1_PrintPage.
            tbDesemp.Rows.Add("Negociado = C + V", "", "", "", "", "", "", "", "", "", "", "", "")
            tbDesemp.Rows.Add("% do Negociado", "", "", "", "", "", "", "", "", "", "", "", "")
            tbDesemp.Rows.Add("Resultado Obtido", "", "", "", "", "", "", "", "", "", "", "", "")
            PREENCHER_DataGrid()
            MsgBox("Há relatórios incompletos, por falta de convalidação de operação.")
        End If

        PREENCHER_DataGrid()
    End Sub

    ''' <summary>
    ''' Binds tbDesemp to DGV and sets widths and styles by column index, so the table must already
    ''' have at least 13 columns and one row.
    ''' </summary>
    Private Sub PREENCHER_DataGrid()
        DGV.DataSource = tbDesemp
        DGV.RowHeadersWidth = 4
        DGV.Columns(0).Width = 106
        DGV.Columns(1).Width = 82
        DGV.Columns(2).Width = 82
        DGV.Columns(3).Width = 82
        DGV.Columns(4).Width = 82
        DGV.Columns(5).Width = 88
        ' Columns 6 and 11 are narrow and gray. They separate the common-operations block (1 to 5)
        ' from the day-trade block (7 to 10) and column 12, matching the two tables the print page
        ' draws.
        DGV.Columns(6).Width = 15
        DGV.Columns(7).Width = 82
        DGV.Columns(8).Width = 82
        DGV.Columns(9).Width = 82
        DGV.Columns(10).Width = 88
        DGV.Columns(11).Width = 14
        DGV.Columns(12).Width = 82
        'Titulos
        DGV.Columns(0).DefaultCellStyle.BackColor = Color.Khaki
        DGV.Columns(6).DefaultCellStyle.BackColor = Color.LightGray
        DGV.Columns(11).DefaultCellStyle.BackColor = Color.LightGray
        DGV.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DGV.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DGV.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DGV.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DGV.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DGV.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DGV.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DGV.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DGV.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DGV.Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        'Apagar a selecao
        DGV.Rows(0).Selected = False
    End Sub

    Private Sub btnImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImprimir.Click
        ' Only the value "nao" lets the print dialog open, and pd1 prints only when the user
        ' confirms with OK.
        If sDev <> "nao" Then
            Call MENSAGEM_NAO_EXECUTOU_NAO_CONVALIDOU()
        Else
            If Me.PrintDialog1.ShowDialog() = DialogResult.OK Then
                Me.pd1.Print()
            End If
        End If
    End Sub

    Private Sub btPDF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPDF.Click
        If sDev <> "nao" Then
            Call MENSAGEM_NAO_EXECUTOU_NAO_CONVALIDOU()
        Else
            ' pd is never shown; it only attaches pd1 and sets the document name from a fixed
            ' prefix plus sArqSXml. A new PrinterSettings then selects a printer by name,
            ' replacing any settings chosen earlier in the print dialog.
            Dim pd As New PrintDialog
            Dim printdoc As New PrinterSettings
            pd.Document = Me.pd1
            pd.Document.DocumentName = "Desempemho_" & sArqSXml
            printdoc.PrinterName = "CutePDF Writer"
            printdoc.PrintToFile = False
            Me.pd1.PrinterSettings = printdoc
            ' If printing fails, for example when no printer with that name exists, the exception
            ' text is kept in sQlqCois and the user sees a message instead of an unhandled error.
            Try
                Me.pd1.Print()
            Catch ex As Exception
                sQlqCois = ex.ToString
                Call MENSAGEM_SOBRE_CUTEPDFWRITER()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Draws a single page, since HasMorePages is never set. The page holds a header with file name
    ''' and person, a title, two framed tables, and the 30 values from tbDesemp rows 0 to 2 and
    ''' columns 1 to 12 except 6 and 11. All coordinates are fixed page units, so labels, lines and
    ''' value positions must be changed together.
    ''' </summary>
    Private Sub pd1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles pd1.PrintPage
        Dim ev As Graphics = e.Graphics
        Dim fontCabec As New Font("Arial", 8, FontStyle.Bold, GraphicsUnit.Point)
        Dim fontTituloRel As New Font("Arial", 12, FontStyle.Bold, GraphicsUnit.Point)
        Dim font1 As New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point)
        ev.DrawString(sArqSXml & "  -  " & sPessoa, fontCabec, Brushes.Black, 70.0!, e.MarginBounds.Top)
        ev.DrawLine(Pens.Black, 70, e.MarginBounds.Top + 15, 770, e.MarginBounds.Top + 15)
        ev.DrawString("Comparativo dos Volumes Negociados com os Resultados Obtidos neste Exercício", fontTituloRel, Brushes.Black, 70.0!, 135)
        ev.DrawString("por Tipo de Mercado", fontTituloRel, Brushes.Black, 330.0!, 156)
        Dim sTES As String
        sTES = ""
        Dim Posicao_O_Valor As Integer
        'FASE 1
        '- Com linhas
        ev.DrawLine(Pens.Black, 185, 205, 185, 325) 'Coluna vertical esquerda
        ev.DrawLine(Pens.Black, 185, 220, 705, 220) 'Linha inicial linha de TIPO DE MERCADO
        ev.DrawLine(Pens.Black, 70, 255, 705, 255) 'Linha do Negociado
        ev.DrawLine(Pens.Black, 70, 325, 705, 325) 'Linha de baixo
        '- Com os titulos
        ev.DrawString("Operações Comuns", font1, Brushes.Black, 380, 205)
        ev.DrawString("À Vista Ação", font1, Brushes.Black, 215, 240)
        ev.DrawString("Opção", font1, Brushes.Black, 344, 240)
        ev.DrawString("Termo", font1, Brushes.Black, 443, 240)
        ev.DrawString("Futuro", font1, Brushes.Black, 542, 240)
        ev.DrawString("Soma", font1, Brushes.Black, 640, 225)
        ev.DrawString("Vis+Op+Te+Fu", font1, Brushes.Black, 618, 240)
        ev.DrawString("Negociado = C + V", font1, Brushes.Black, 70, 265)
        ev.DrawString("% do Negociado", font1, Brushes.Black, 70, 285)
        ev.DrawString("Resultado Obtido", font1, Brushes.Black, 70, 305)

        'FASE 2
        '- Com linhas
        ev.DrawLine(Pens.Black, 185, 380, 185, 500) 'Coluna vertical esquerda
        ev.DrawLine(Pens.Black, 185, 395, 600, 395) 'Linha inicial linha de TIPO DE MERCADO
        ev.DrawLine(Pens.Black, 600, 380, 600, 500) 'Coluna vertical direita
        ev.DrawLine(Pens.Black, 70, 430, 705, 430) 'Linha do Negociado
        ev.DrawLine(Pens.Black, 70, 500, 705, 500) 'Linha de baixo
        '- Com os titulos
        ev.DrawString("Operações Day-Trades", font1, Brushes.Black, 330, 380)
        ev.DrawString("À Vista Ação", font1, Brushes.Black, 215, 415)
        ev.DrawString("Opção", font1, Brushes.Black, 344, 415)
        ev.DrawString("Futuro", font1, Brushes.Black, 443, 415)
        ev.DrawString("Soma", font1, Brushes.Black, 530, 400)
        ev.DrawString("Vis+Opç+Fut", font1, Brushes.Black, 510, 415)
        ev.DrawString("FII-Fundos", font1, Brushes.Black, 640, 415)
        ev.DrawString("Negociado = C + V", font1, Brushes.Black, 70, 440)
        ev.DrawString("% do Negociado", font1, Brushes.Black, 70, 460)
        ev.DrawString("Resultado Obtido", font1, Brushes.Black, 70, 480)

        'Obtendo o resultado
        For Linha As Integer = 0 To 2
            For Coluna As Integer = 1 To 12
                sTES = tbDesemp.Rows(Linha).Item(Coluna).ToString
                Select Case Coluna
                    ' Columns 1 to 4 end near x = Coluna*100+180 (280, 380, 480, 580), and column
                    ' 5 ends at 695. Subtracting the estimated text width right-aligns each value.
                    ' For example, "1.234,56" in column 3 has length 8, giving 49, so drawing
                    ' starts at 480-49 = 431.
                    Case 1 To 5
                        If Coluna = 5 Then
                            Posicao_O_Valor = Coluna * 100 + 195 - POSICIONAR_O_VALOR(sTES)
                        Else
                            Posicao_O_Valor = Coluna * 100 + 180 - POSICIONAR_O_VALOR(sTES)
                        End If
                        ev.DrawString(sTES, font1, Brushes.Black, Posicao_O_Valor, 265 + Linha * 20)
                    ' Columns 7 to 10 reuse the first four x positions by subtracting 6 (7 gives
                    ' 280, 10 gives 580), and column 12 ends at 700 under the FII heading. For
                    ' example, "-10,00" has length 6 and a leading minus, so 37-2 = 35 and x =
                    ' 665.
                    Case 7 To 10, 12
                        If Coluna = 12 Then
                            Posicao_O_Valor = (Coluna - 6) * 100 + 100 - POSICIONAR_O_VALOR(sTES)
                        Else
                            Posicao_O_Valor = (Coluna - 6) * 100 + 180 - POSICIONAR_O_VALOR(sTES)
                        End If
                        ev.DrawString(sTES, font1, Brushes.Black, Posicao_O_Valor, 440 + Linha * 20)
                End Select
            Next Coluna
        Next Linha
        ' The fonts are created on every page call and released here, after all drawing is done.
        fontCabec.Dispose()
        fontTituloRel.Dispose()
        font1.Dispose()
    End Sub

    ''' <summary>
    ''' Estimates the drawn width of a value in page units from its character count, roughly 6 units
    ''' per character, so callers can subtract it from a right edge. A leading minus lowers the
    ''' result by 2. Empty text and text longer than 14 characters both reach the final return,
    ''' giving 6 for empty input and 4 for long text that starts with a minus.
    ''' </summary>
    Private Function POSICIONAR_O_VALOR(ByVal sTEX As String) As Integer
        POSICIONAR_O_VALOR = 0
        Dim tamanho As Integer
        Dim menosV As Integer = 0

        tamanho = Len(sTEX)
        If tamanho > 0 Then
            If Strings.Left(sTEX, 1) = "-" Then
                menosV = 2
            End If
            Select Case tamanho
                Case 1
                    Return 9 - menosV
                Case 2
                    Return 15 - menosV
                Case 3
                    Return 21 - menosV
                Case 4
                    Return 28 - menosV
                Case 5
                    Return 31 - menosV
                Case 6
                    Return 37 - menosV
                Case 7
                    Return 43 - menosV
                Case 8
                    Return 49 - menosV
                Case 9
                    Return 52 - menosV
                Case 10
                    Return 58 - menosV
                Case 11
                    Return 64 - menosV
                Case 12
                    Return 67 - menosV
                Case 13
                    Return 73 - menosV
                Case 14
                    Return 80 - menosV
            End Select
        End If
        Return 6 - menosV 'ate 10.000.000,00
    End Function
End Class
