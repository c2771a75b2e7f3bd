' Runs a brokerage-note form. On load it checks a flag in tbCentss and, unless the flag is "S",
' shows a red label and disables the editing and navigation buttons and the note combo. It then
' clears tbDGrid2 and fills the combo from tbNotas2. A timer blinks two labels. PREENCHER_DataGrid
' binds tbDGrid2 to the grid. LIMPAR_FORMULARIO resets the panels and re-enables the combo. The
' counts iCntNt2 and iCntTDG2 are stored when the combo is filled and the grid is bound, and later
' code reads them back.
Partial Public Class F3NCorretagem
    Inherits System.Windows.Forms.Form

    Private Sub F3NCorretagem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click
        'esta última instrução garante que não vai entrar-se em loop, não deixando transparecer nada da função Inserir Operações
        F3Operacoes.Close()
        F3AnalisarItem.Close()
    End Sub

    Private Sub F3NCorretagem_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}") 'Muda o foco para o campo
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Static keeps the count across ticks. Even counts paint orange tones and odd counts paint
        ' dark blue, so the colours swap on every tick.
        Static contador As Integer = 0
        If contador Mod 2 = 0 Then
            LbProcu1.ForeColor = Color.OrangeRed
            LbProcur.ForeColor = Color.Orange
        Else
            LbProcu1.ForeColor = Color.DarkBlue
            LbProcur.ForeColor = Color.DarkBlue
        End If
        contador = contador + 1
        ' On the tick where the count goes from 2999 to 3000, the odd branch has just painted dark
        ' blue. The blinking stops there with both labels visible, and the count is reset so a
        ' re-enabled timer starts fresh.
        If contador = 3000 Then
            contador = 0
            Timer1.Enabled = False
            LbProcu1.Visible = True
            LbProcur.Visible = True
        End If
    End Sub

    Private Sub F3NCorretagem_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Reads row 2, column 0, so tbCentss must hold at least three rows. This line sits outside
        ' the Try below.
        If tbCentss.Rows(2)(0).ToString() = "S" Then
            lbVermelho.Visible = False
        Else
            lbVermelho.Visible = True
            btnSalvarNota.Enabled = False
            btnAlterar.Enabled = False
            btnDeletar.Enabled = False
            btnEsquema.Enabled = False
            btnFiltrarDados.Enabled = False
            btnAssistente.Enabled = False
            btnAdicionar.Enabled = False
            btnApagarOper.Enabled = False
            btnLimpar.Enabled = False
            btnEsq.Enabled = False
            btnDir.Enabled = False
            CBoxNNot.Enabled = False
        End If
        TBAno.Text = AnoExerc
        ' If clearing the grid table or filling the combo fails, the message box names the
        ' investor, year and selected file, and the form still opens.
        Try
            tbDGrid2.Clear()
            ALIMENTA_COMBOBOX_COM_NUM_DAS_NOTAS()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Arquivo .XML não encontrado  " & Investidor & " \ " & AnoExerc & " \ " & ArqSelec)
        End Try
    End Sub

    Private Sub ALIMENTA_COMBOBOX_COM_NUM_DAS_NOTAS()
        CBoxNNot.Items.Clear()
        ' Kept for LIMPAR_FORMULARIO. For example, 5 rows add five first-column values and set the
        ' label to "5  notas".
        iCntNt2 = tbNotas2.Rows.Count
        If iCntNt2 > 0 Then
            Dim inicio As Integer = 0
            For i As Integer = inicio To iCntNt2 - 1
                CBoxNNot.Items.Add(tbNotas2.Rows(i)(0).ToString())
            Next
            LbPosicao.Text = CStr(iCntNt2) & "  notas"
        Else
            LbPosicao.Text = "0  notas"
        End If
    End Sub

    Private Sub PREENCHER_DataGrid()
        DataGridView2.DataSource = tbDGrid2
        DataGridView2.RowHeadersWidth = 24
        ' Indexes 0 to 7 require tbDGrid2 to supply at least eight columns.
        DataGridView2.Columns(0).Width = 30
        DataGridView2.Columns(1).Width = 107
        DataGridView2.Columns(2).Width = 82
        DataGridView2.Columns(3).Width = 124
        DataGridView2.Columns(4).Width = 44
        DataGridView2.Columns(5).Width = 75
        DataGridView2.Columns(6).Width = 83
        DataGridView2.Columns(7).Width = 24
        DataGridView2.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView2.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView2.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        iCntTDG2 = tbDGrid2.Rows.Count
        LbNumOP.Text = CStr(iCntTDG2) & "  Oper."
        LbNumOP.Refresh()
        If iCntTDG2 > 0 Then
            ' Removes the first row's default selection so no operation looks chosen.
            DataGridView2.Rows(0).Selected = False
        End If
    End Sub

    Private Sub btnLimpar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLimpar.Click
        LIMPAR_FORMULARIO()
    End Sub

    Private Sub LIMPAR_FORMULARIO()
        btnProvi.Visible = False
        LbD.Visible = False
        Panel5.Visible = False
        LIMPAR_PAINEL1()
        CBoxNNot.Text = ""
        CBoxNNot.Enabled = True
        CBoxNNot.Refresh()
        btnEsq.Enabled = True : btnDir.Enabled = True
        PanelOpen.Visible = False
        ' Uses the count saved by the last combo fill instead of recounting tbNotas2.
        LbPosicao.Text = CStr(iCntNt2) & "  notas"
        CBoxPossivel.Items.Clear()
        TBoxNN.Focus()
    End Sub

End Class
