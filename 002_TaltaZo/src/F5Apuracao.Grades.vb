' Partial form class that binds result DataTables to its grids, styles them, and reacts to tab
' changes and button clicks. PREENCHER_DataGrid assigns each DataSource and then styles columns
' and rows by position, so it must run after the tables hold their columns and enough rows. The
' tab handler closes the auxiliary forms, records the active tab in iSelect and restyles the grid
' being shown, using shared fields such as sJaColor, iCntDGCa, sItemL, iCntReal and iCntRea2. The
' update button runs FAZER_APURACAO_DE_RESULTADOS only when tbNoAdeq is empty; otherwise it lists
' the pending notes in a message.
Partial Public Class F5Apuracao
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Binds each grid to its table and sets widths and alignment by column index, so the indexes
    ''' follow the column order of tbResulC, tbGIsent, tbResulD and the other tables. Inserting or
    ''' reordering a table column shifts every width and style below it onto the wrong column.
    ''' </summary>
    Private Sub PREENCHER_DataGrid()
        ' Assigning DataSource generates the columns from the table, so Columns(n) exists only
        ' after this line.
        DGV0.DataSource = tbResulC
        ' A 4-pixel row header nearly hides the header. DGV3, DGV4 and DGV5 use 24 instead and
        ' keep a visible header.
        DGV0.RowHeadersWidth = 4
        DGV0.Columns(0).Width = 72
        DGV0.Columns(1).Width = 62
        DGV0.Columns(2).Width = 80
        DGV0.Columns(3).Width = 80
        DGV0.Columns(4).Width = 80
        DGV0.Columns(5).Width = 80
        DGV0.Columns(6).Width = 84
        DGV0.Columns(7).Width = 80
        DGV0.Columns(8).Width = 84
        ' Needs at least one row in tbResulC, otherwise Rows(0) throws
        ' ArgumentOutOfRangeException.
        DGV0.Rows(0).Selected = False

        DGV0b.DataSource = tbGIsent
        DGV0b.RowHeadersWidth = 4
        DGV0b.Columns(0).Width = 71
        DGV0b.Columns(1).Width = 78
        DGV0b.Rows(0).Selected = False

        DGV1.DataSource = tbResulD
        DGV1.RowHeadersWidth = 4
        DGV1.Columns(0).Width = 72
        DGV1.Columns(1).Width = 80
        DGV1.Columns(2).Width = 80
        DGV1.Columns(3).Width = 80
        DGV1.Columns(4).Width = 84
        DGV1.Columns(5).Width = 80
        DGV1.Columns(6).Width = 84

        ' Columns 3 and 6 are only 24 pixels wide and are greyed further down, so they act as
        ' narrow dividers between groups of columns.
        DGV2.DataSource = tbIDevid
        DGV2.RowHeadersWidth = 4
        DGV2.Columns(0).Width = 72
        DGV2.Columns(1).Width = 94
        DGV2.Columns(2).Width = 80
        DGV2.Columns(3).Width = 24
        DGV2.Columns(4).Width = 94
        DGV2.Columns(5).Width = 80
        DGV2.Columns(6).Width = 24
        DGV2.Columns(7).Width = 82
        DGV2.Columns(8).Width = 66
        DGV2.Columns(9).Width = 66
        DGV2.Columns(10).Width = 83

        ' All twelve DGV_IR columns share the same 68-pixel width.
        DGV_IR.DataSource = tbIR_Mes
        DGV_IR.RowHeadersWidth = 4
        DGV_IR.Columns(0).Width = 68
        DGV_IR.Columns(1).Width = 68
        DGV_IR.Columns(2).Width = 68
        DGV_IR.Columns(3).Width = 68
        DGV_IR.Columns(4).Width = 68
        DGV_IR.Columns(5).Width = 68
        DGV_IR.Columns(6).Width = 68
        DGV_IR.Columns(7).Width = 68
        DGV_IR.Columns(8).Width = 68
        DGV_IR.Columns(9).Width = 68
        DGV_IR.Columns(10).Width = 68
        DGV_IR.Columns(11).Width = 68

        DGV3.DataSource = tbCartei
        DGV3.RowHeadersWidth = 24
        DGV3.Columns(0).Width = 72
        DGV3.Columns(1).Width = 31
        DGV3.Columns(2).Width = 96
        DGV3.Columns(3).Width = 73
        DGV3.Columns(4).Width = 110
        DGV3.Columns(5).Width = 70
        DGV3.Columns(6).Width = 84
        DGV3.Columns(7).Width = 60

        ' Column 7, at 14 pixels and greyed below, divides the grid into two groups. DGV5 does the
        ' same with its column 9.
        DGV4.DataSource = tbRealiz
        DGV4.RowHeadersWidth = 24
        DGV4.Columns(0).Width = 72
        DGV4.Columns(1).Width = 65
        DGV4.Columns(2).Width = 108
        DGV4.Columns(3).Width = 75
        DGV4.Columns(4).Width = 75
        DGV4.Columns(5).Width = 66
        DGV4.Columns(6).Width = 66
        DGV4.Columns(7).Width = 14
        DGV4.Columns(8).Width = 75
        DGV4.Columns(9).Width = 66
        DGV4.Columns(10).Width = 66

        DGV5.DataSource = tbReali2
        DGV5.RowHeadersWidth = 24
        DGV5.Columns(0).Width = 72
        DGV5.Columns(1).Width = 65
        DGV5.Columns(2).Width = 108
        DGV5.Columns(3).Width = 75
        DGV5.Columns(4).Width = 75
        DGV5.Columns(5).Width = 66
        DGV5.Columns(6).Width = 66
        DGV5.Columns(7).Width = 66
        DGV5.Columns(8).Width = 66
        DGV5.Columns(9).Width = 14
        DGV5.Columns(10).Width = 75
        DGV5.Columns(11).Width = 66
        DGV5.Columns(12).Width = 66
        DGV5.Columns(13).Width = 66
        DGV5.Columns(14).Width = 66

        DGV6.DataSource = tbFIIFun
        DGV6.RowHeadersWidth = 4
        DGV6.Columns(0).Width = 72
        DGV6.Columns(1).Width = 80
        DGV6.Columns(2).Width = 80
        DGV6.Columns(3).Width = 80
        DGV6.Columns(4).Width = 80
        DGV6.Columns(5).Width = 50
        DGV6.Columns(6).Width = 80
        DGV6.Columns(7).Width = 80
        DGV6.Columns(8).Width = 80
        DGV6.Columns(9).Width = 80
        DGV6.Columns(10).Width = 80
        DGV6.Columns(11).Width = 80

        ' Columns 1 to 8 are right-aligned; column 0 keeps the default left alignment.
        DGV0.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DGV0.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DGV0.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DGV0.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DGV0.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DGV0.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DGV0.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DGV0.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        ' Shades the odd rows 1, 3, …, 11 to stripe a twelve-row grid. tbResulC needs at least 12
        ' rows, or Rows(11) throws.
        DGV0.Rows(1).DefaultCellStyle.BackColor = Color.Khaki
        DGV0.Rows(3).DefaultCellStyle.BackColor = Color.Khaki
        DGV0.Rows(5).DefaultCellStyle.BackColor = Color.Khaki
        DGV0.Rows(7).DefaultCellStyle.BackColor = Color.Khaki
        DGV0.Rows(9).DefaultCellStyle.BackColor = Color.Khaki
        DGV0.Rows(11).DefaultCellStyle.BackColor = Color.Khaki

        DGV0b.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        ' Uses the same odd-row striping as DGV0, so tbGIsent also needs at least 12 rows.
        DGV0b.Rows(1).DefaultCellStyle.BackColor = Color.Khaki
        DGV0b.Rows(3).DefaultCellStyle.BackColor = Color.Khaki
        DGV0b.Rows(5).DefaultCellStyle.BackColor = Color.Khaki
        DGV0b.Rows(7).DefaultCellStyle.BackColor = Color.Khaki
        DGV0b.Rows(9).DefaultCellStyle.BackColor = Color.Khaki
        DGV0b.Rows(11).DefaultCellStyle.BackColor = Color.Khaki

        ' DGV1 gets only alignment here; its row striping is applied in
        ' TabControl1_SelectedIndexChanged when tab 1 is opened.
        DGV1.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DGV1.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DGV1.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DGV1.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DGV1.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DGV1.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        DGV2.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DGV2.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DGV2.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DGV2.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DGV2.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DGV2.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DGV2.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DGV2.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ' Greys the two narrow divider columns set to width 24 above.
        DGV2.Columns(3).DefaultCellStyle.BackColor = Color.LightGray
        DGV2.Columns(6).DefaultCellStyle.BackColor = Color.LightGray

        ' Column 1 is centred rather than right-aligned, and column 5 is the only one highlighted
        ' in PaleGreen.
        DGV3.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DGV3.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DGV3.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DGV3.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DGV3.Columns(5).DefaultCellStyle.BackColor = Color.PaleGreen

        ' Greys the 14-pixel divider column; columns 0 to 2 keep default alignment.
        DGV4.Columns(7).DefaultCellStyle.BackColor = Color.LightGray
        DGV4.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DGV4.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DGV4.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DGV4.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DGV4.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DGV4.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DGV4.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        DGV5.Columns(9).DefaultCellStyle.BackColor = Color.LightGray
        DGV5.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DGV5.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DGV5.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DGV5.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DGV5.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DGV5.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DGV5.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DGV5.Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DGV5.Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DGV5.Columns(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DGV5.Columns(14).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        DGV6.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DGV6.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DGV6.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DGV6.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ' Column 5 is narrower (50) and centred, unlike the other value columns, which are
        ' right-aligned.
        DGV6.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DGV6.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DGV6.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DGV6.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DGV6.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DGV6.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DGV6.Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
    End Sub
    ''' <summary>
    ''' Closes the F5Simular default instance before this form, so the simulation window does not
    ''' stay open after the results form closes.
    ''' </summary>
    Private Sub btnFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFechar.Click
        F5Simular.Close()
        Close()
    End Sub
    ''' <summary>
    ''' Closing and then showing the default instance disposes the old F5Simular window, so the next
    ''' reference creates a fresh one. Each click opens a new simulation instead of bringing an
    ''' existing one forward.
    ''' </summary>
    Private Sub btnSimular_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSimular.Click
        F1Pendencias.Close()
        F3Operacoes.Close()
        F3AnalisarItem.Close()
        F5Simular.Close()
        F5Simular.Show()
    End Sub
    ''' <summary>
    ''' Every tab change first closes the four auxiliary forms and then stores the new tab index (0
    ''' to 6) in iSelect. Each tab branch below applies only the styling for its own grid.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        F1Pendencias.Close()
        F3Operacoes.Close()
        F3AnalisarItem.Close()
        F5Simular.Close()
        If TabControl1.SelectedIndex = 0 Then
            iSelect = 0
            ' Clears the default first-row highlight again, because the grid can reselect row 0
            ' when its tab is shown.
            DGV0.Rows(0).Selected = False
            DGV0b.Rows(0).Selected = False
        End If
        If TabControl1.SelectedIndex = 1 Then
            iSelect = 1
            ' Applies the same odd-row striping PREENCHER_DataGrid uses for DGV0. It reruns on
            ' every visit, which is harmless because it sets the same colours, and it needs at
            ' least 12 rows in tbResulD.
            DGV1.Rows(1).DefaultCellStyle.BackColor = Color.Khaki
            DGV1.Rows(3).DefaultCellStyle.BackColor = Color.Khaki
            DGV1.Rows(5).DefaultCellStyle.BackColor = Color.Khaki
            DGV1.Rows(7).DefaultCellStyle.BackColor = Color.Khaki
            DGV1.Rows(9).DefaultCellStyle.BackColor = Color.Khaki
            DGV1.Rows(11).DefaultCellStyle.BackColor = Color.Khaki
            DGV1.Rows(0).Selected = False
        End If
        If TabControl1.SelectedIndex = 2 Then
            iSelect = 2
            DGV2.Rows(1).DefaultCellStyle.BackColor = Color.Khaki
            DGV2.Rows(3).DefaultCellStyle.BackColor = Color.Khaki
            DGV2.Rows(5).DefaultCellStyle.BackColor = Color.Khaki
            DGV2.Rows(7).DefaultCellStyle.BackColor = Color.Khaki
            DGV2.Rows(9).DefaultCellStyle.BackColor = Color.Khaki
            DGV2.Rows(11).DefaultCellStyle.BackColor = Color.Khaki
            ' DGV_IR shares tab 2 with DGV2; its first two rows are marked in LightGreen instead
            ' of being striped.
            DGV_IR.Rows(0).DefaultCellStyle.BackColor = Color.LightGreen
            DGV_IR.Rows(1).DefaultCellStyle.BackColor = Color.LightGreen
            DGV2.Rows(0).Selected = False
            DGV_IR.Rows(0).Selected = False
        End If
        If TabControl1.SelectedIndex = 3 Then
            iSelect = 3
            ' Calls COLORIR_AS_PENDENCIAS only while sJaColor reads "não".
            If sJaColor = "não" Then
                COLORIR_AS_PENDENCIAS()
            End If
            ' The guard skips the positioning when the grid is empty. For iCntDGCa = 5,
            ' CurrentCell moves to row index 4, which scrolls the grid to its last row; that row
            ' is then deselected and PAlugada is hidden.
            If iCntDGCa > 0 Then
                DGV3.CurrentCell = DGV3.Rows.Item(iCntDGCa - 1).Cells(0)
                DGV3.Rows(iCntDGCa - 1).Selected = False
                PAlugada.Visible = False
            End If
            ' sItemL is cleared every time tab 3 is entered, whether or not the grid has rows.
            sItemL = ""
        End If

        If TabControl1.SelectedIndex = 4 Then
            iSelect = 4
            ' The row count is read from tbRealiz rather than the grid, and the check keeps
            ' Rows(0) from throwing when there are no results.
            iCntReal = tbRealiz.Rows.Count
            If iCntReal > 0 Then
                DGV4.Rows(0).Selected = False
            End If
        End If
        If TabControl1.SelectedIndex = 5 Then
            iSelect = 5
            ' Uses the same empty-table guard as tab 4, applied to tbReali2 and DGV5.
            iCntRea2 = tbReali2.Rows.Count
            If iCntRea2 > 0 Then
                DGV5.Rows(0).Selected = False
            End If
        End If
        If TabControl1.SelectedIndex = 6 Then
            iSelect = 6
            ' Applies the twelve-row odd striping to DGV6, so tbFIIFun needs at least 12 rows when
            ' this tab opens.
            DGV6.Rows(1).DefaultCellStyle.BackColor = Color.Khaki
            DGV6.Rows(3).DefaultCellStyle.BackColor = Color.Khaki
            DGV6.Rows(5).DefaultCellStyle.BackColor = Color.Khaki
            DGV6.Rows(7).DefaultCellStyle.BackColor = Color.Khaki
            DGV6.Rows(9).DefaultCellStyle.BackColor = Color.Khaki
            DGV6.Rows(11).DefaultCellStyle.BackColor = Color.Khaki
            DGV6.Rows(0).Selected = False
        End If
    End Sub
    ''' <summary>
    ''' Starts the apuração only when tbNoAdeq has no rows. Otherwise nothing is calculated and a
    ''' message lists the notes to revisit, split into two comma-separated lists.
    ''' </summary>
    Private Sub btnATUALIZAR_PLANILHAS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnATUALIZAR_PLANILHAS.Click
        iCnNAdeq = tbNoAdeq.Rows.Count
        If iCnNAdeq = 0 Then
            FAZER_APURACAO_DE_RESULTADOS()
        Else
            ' "não há" serves both as the text shown for an empty list and as the marker for "no
            ' name added yet". For rows (N1,"B"), (N2,"B"), (N3,"F"), sENomes1 becomes "N1, N2"
            ' and sENomes2 becomes "N3".
            Dim sENomes1 As String = "não há"
            Dim sENomes2 As String = "não há"

            For i As Integer = 0 To iCnNAdeq - 1
                ' Only an exact "B" in column 1 goes to the first list; any other value, including
                ' an empty cell, falls into the second list.
                If tbNoAdeq.Rows(i).Item(1).ToString = "B" Then
                    If sENomes1 = "não há" Then
                        sENomes1 = tbNoAdeq.Rows(i).Item(0).ToString
                    Else
                        sENomes1 = sENomes1 & ", " & tbNoAdeq.Rows(i).Item(0).ToString
                    End If
                Else
                    If sENomes2 = "não há" Then
                        sENomes2 = tbNoAdeq.Rows(i).Item(0).ToString
                    Else
                        sENomes2 = sENomes2 & ", " & tbNoAdeq.Rows(i).Item(0).ToString
                    End If
                End If
            Next
            ' The message shows both lists, each either names or "não há", and
            ' FAZER_APURACAO_DE_RESULTADOS is not called in this branch.
            MsgBox("Como alguns nomes foram alterados em ""Adequar Itens/Ativos"", é possível que estas alterações tenham provocado consequências para Day-Trades, se existir." & vbCrLf & vbCrLf & _
                   "Por esta razão, antes de ""Fazer a Apuração de Resultados"", você precisa acessar cada uma das notas relacionadas abaixo, e clicar no botão para ""Alterar"" a nota." & vbCrLf & _
                   "Ao ""Alterar"" a nota, o programa vai corrigir possíveis Day-Trades. " & vbCrLf & vbCrLf & _
                   "NOTA(S) QUE PRECISA(M) SER ALTERADA(S) - é mostrado na tela ""Pendências""" & vbCrLf & _
                   "de BOVESPA: " & sENomes1 & vbCrLf & _
                   "de FUTURO: " & sENomes2)
        End If
    End Sub

End Class
