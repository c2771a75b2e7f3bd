''' <summary>
''' Records, for each month, the income tax paid on Comum/Day-Trade operations and on FII
''' operations, held in the tbIRPago table. On load the form seeds tbIRPago with twelve zeroed month
''' rows if it is empty, writes them out, and binds the table to the grid. Selecting a grid row
''' copies that month into the text boxes. Registrar writes the boxes back into the month's row as
''' text, rebinds the grid and calls LIMPAR_TABELAS_DE_RESULTADOS. Both value boxes share the same
''' key filtering, two-decimal formatting and blank-to-zero rule on leave.
''' </summary>
Public Class F3PagamentoDoIR
    Dim iQtLanc As Integer = 0

    Private Sub F3PagamentoDoIR_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Location = New Point(20, 76)
        LbArqSelect.Text = sArqSXml

        Dim ii As Integer
        ' Rows are seeded only when the table is empty, so values already in it are kept when the
        ' form reopens; new rows are persisted straight away via WRITE_XML_NO_ARQUIVO.
        If tbIRPago.Rows.Count = 0 Then
            For ii = 0 To 11
                tbIRPago.Rows.Add(sM(ii), "0,00", "0,00")
            Next
            WRITE_XML_NO_ARQUIVO()
        End If

        Call PREENCHER_DataGrid()

    End Sub
    ''' <summary>
    ''' Column indexes 0 to 2 assume the month, Comum and FII column order used when the rows are
    ''' seeded.
    ''' </summary>
    Private Sub PREENCHER_DataGrid()
        DGV.DataSource = tbIRPago

        DGV.RowHeadersWidth = 4
        DGV.Columns(0).Width = 148 ' largura das colunas
        DGV.Columns(1).Width = 144
        DGV.Columns(2).Width = 142
        DGV.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight ' colunas Numéricas sempre alinhadas à direita
        DGV.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight


    End Sub

    Private Sub btnRegistrar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRegistrar.Click
        If TBMes.Text = "" Then
            MsgBox("Por favor, informe o ""Mês"".")
            Exit Sub
        End If

        If TBVrComu.Text = "" Then
            MsgBox("Por favor, informe o ""Valor"" do imposto recolhido referente às operações Comum e Day-Trade.")
            Exit Sub
        End If

        If TBVrFII.Text = "" Then
            MsgBox("Por favor, informe o ""Valor"" do imposto recolhido referente às operações com FII.")
            Exit Sub
        End If


        ' The month text must equal a row's column 0 exactly; on a match the loop exits with ii
        ' left at that row.
        Dim ii As Integer
        For ii = 0 To 11
            If tbIRPago.Rows(ii).Item(0).ToString = TBMes.Text Then
                ' Values are stored as the formatted strings from the boxes, such as "1.234,56",
                ' not as numbers.
                tbIRPago.Rows(ii).Item(1) = TBVrComu.Text
                tbIRPago.Rows(ii).Item(2) = TBVrFII.Text
                Exit For
            End If

        Next

        Call PREENCHER_DataGrid()

        ' Moves the grid cursor to the updated row; this raises SelectionChanged, which reloads
        ' the boxes from that row.
        DGV.CurrentCell = DGV.Rows(ii).Cells(0)

        LIMPAR_TABELAS_DE_RESULTADOS()

    End Sub


    Private Sub TBVrComu_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TBVrComu.KeyPress

        ' Only digits, Backspace and comma get through. Enter (character 13) is also swallowed
        ' here, then turned into a Tab below.
        If Char.IsNumber(e.KeyChar) = False And Not e.KeyChar = Microsoft.VisualBasic.ControlChars.Back And Not e.KeyChar = "," Then
            e.Handled = True

        Else

            ' A comma is refused in an empty box or when one is already present, so the text holds
            ' at most one comma, never at the start.
            If e.KeyChar = "," Then
                If Not TBVrComu.Text = "" Then
                    Dim sVr As String = TBVrComu.Text
                    Dim i As Integer
                    i = InStr(sVr, ",")
                    If i > 0 Then
                        e.Handled = True
                    End If
                Else
                    e.Handled = True
                End If
            End If
        End If


        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            e.Handled = True
            System.Windows.Forms.SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub TBVrComu_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TBVrComu.KeyUp

        If Not TBVrComu.Text = "" Then
            Dim sVr As String = TBVrComu.Text
            Dim i, j As Integer

            ' Only a dot in the first position triggers the strip, and Replace then removes every
            ' dot in the text.
            If InStr(sVr, ".") = 1 Then
                sVr = sVr.Replace(".", "")
            End If

            i = InStr(sVr, ",")
            If i > 0 Then
                j = i + 1
                ' Fires once at least two digits follow the comma: with "12,50", the comma is at
                ' 3, j is 4 and Len is 5, so it formats to two decimals and jumps to the FII box;
                ' "12,5" gives 4 < 4 and waits.
                If j < Len(sVr) Then
                    TBVrComu.Text = CDec(sVr).ToString("N2")
                    TBVrFII.Focus()
                End If
            End If

        End If

    End Sub

    Private Sub TBVrComu_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBVrComu.Leave

        If Not TBVrComu.Text = "" Then
            ' A lone comma would fail CDec, so it becomes "0,00" first; an empty box also becomes
            ' "0,00".
            If TBVrComu.Text = "," Then
                TBVrComu.Text = "0,00"
            End If

            TBVrComu.Text = CDec(TBVrComu.Text).ToString("N2")

        Else
            TBVrComu.Text = "0,00"
        End If

    End Sub

    Private Sub TBVrFII_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TBVrFII.KeyPress

        If Char.IsNumber(e.KeyChar) = False And Not e.KeyChar = Microsoft.VisualBasic.ControlChars.Back And Not e.KeyChar = "," Then
            e.Handled = True

        Else

            If e.KeyChar = "," Then
                If Not TBVrFII.Text = "" Then
                    Dim sVr As String = TBVrFII.Text
                    Dim i As Integer
                    i = InStr(sVr, ",")
                    If i > 0 Then
                        e.Handled = True
                    End If
                Else
                    e.Handled = True
                End If
            End If
        End If


        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            e.Handled = True
            System.Windows.Forms.SendKeys.Send("{TAB}")
        End If
    End Sub

    ''' <summary>
    ''' Same rules as TBVrComu_KeyUp, except that a completed value moves focus to btnRegistrar.
    ''' </summary>
    Private Sub TBVrFII_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TBVrFII.KeyUp

        If Not TBVrFII.Text = "" Then
            Dim sVr As String = TBVrFII.Text
            Dim i, j As Integer

            If InStr(sVr, ".") = 1 Then
                sVr = sVr.Replace(".", "")
            End If

            i = InStr(sVr, ",")
            If i > 0 Then
                j = i + 1
                If j < Len(sVr) Then
                    TBVrFII.Text = CDec(sVr).ToString("N2")
                    btnRegistrar.Focus()
                End If
            End If

        End If

    End Sub

    Private Sub TBVrFII_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBVrFII.Leave

        If Not TBVrFII.Text = "" Then
            If TBVrFII.Text = "," Then
                TBVrFII.Text = "0,00"
            End If

            TBVrFII.Text = CDec(TBVrFII.Text).ToString("N2")

        Else
            TBVrFII.Text = "0,00"
        End If

    End Sub

    Private Sub DGV_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGV.SelectionChanged
        If DGV.CurrentRow Is Nothing Then Exit Sub
        Dim i As Integer = DGV.CurrentRow.Index
        ' Forces the current cell back to column 0; the IsNot check keeps the assignment from
        ' firing this handler over and over.
        If DGV.CurrentCell IsNot DGV.Rows(i).Cells(0) Then DGV.CurrentCell = DGV.Rows(i).Cells(0)
        TBMes.Text = tbIRPago.Rows(i).Item(0).ToString
        TBVrFII.Text = tbIRPago.Rows(i).Item(2).ToString
        TBVrComu.Text = tbIRPago.Rows(i).Item(1).ToString

        ' Focus lands on the Comum box, ready to edit the loaded month.
        TBVrComu.Focus()

    End Sub

    Private Sub btnFechar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFechar.Click
        Close()
    End Sub
End Class
