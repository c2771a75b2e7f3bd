' Drives the brokerage-note entry form for futures-market operations, and most of its logic runs
' in the Load handler. Load reads shared tables to decide whether editing controls stay enabled.
' It then fills the merchandise, maturity, note-number and broker combo boxes, and preselects the
' broker whose code prefix matches aCodCorr. The rest of the file handles keyboard filtering for
' the note-number and date fields, a flashing-label timer, and hover handlers that share one help
' label, LbD. Each hover handler writes LbD's text and shows it, and the matching MouseLeave
' handler hides it again.
Option Strict On
Option Explicit On
Option Infer Off

Imports System.Threading
Imports System.Runtime.InteropServices
Imports System.Data.OleDb
Imports TaltaZo.Uteis
Partial Public Class F3NCorretagem_2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A click on the empty form background closes the F3Operacoes and F3AnalisarItem forms, but
    ''' this form stays open.
    ''' </summary>
    Private Sub F3NCorretagem_2_Click(sender As Object, e As System.EventArgs) Handles Me.Click
        F3Operacoes.Close()
        F3AnalisarItem.Close()
    End Sub

    Private Sub F3NCorretagem_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Turns Enter into a Tab keystroke, so pressing Enter moves focus to the next control in
        ' tab order.
        If e.KeyCode = Keys.Enter Then SendKeys.Send("{TAB}")
    End Sub
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        'piscada de botão
        Static icount As Integer = 0
        ' The Static counter keeps its value between ticks, so even ticks use the orange pair and
        ' odd ticks use dark blue, which makes both labels blink.
        If icount Mod 2 = 0 Then
            LbProcu1.ForeColor = System.Drawing.Color.OrangeRed
            LbProcur.ForeColor = System.Drawing.Color.Orange
        Else
            LbProcu1.ForeColor = System.Drawing.Color.DarkBlue
            LbProcur.ForeColor = System.Drawing.Color.DarkBlue
        End If
        icount = icount + 1
        ' After 3000 ticks the counter resets and the timer stops, leaving both labels visible in
        ' whatever colour the last tick set.
        If icount = 3000 Then
            icount = 0
            Timer1.Enabled = False
            LbProcu1.Visible = True
            LbProcur.Visible = True
        End If
    End Sub

    Private Sub btnFechar_Click(sender As System.Object, e As System.EventArgs) Handles btnFechar.Click
        F3Operacoes.Close()
        F3AnalisarItem.Close()
        Me.Close()
    End Sub

    ' This code populates the combo box based on the information returned from the Query.
    Private Sub CBOXMERCADORIA_E_CBOXVENVIMENTO()

        ' Both lists are rebuilt from scratch, so calling this again does not duplicate entries.
        CBoxMercadoria.Items.Clear()
        CBoxVencimento.Items.Clear()
        ' "AVISTA" always goes first, so with n rows marked "FUTURO" the maturity box holds n+1
        ' items while the merchandise box holds n. For example, 3 futures rows give 3 merchandise
        ' items and 4 maturity items, so the two boxes' indexes are off by one.
        CBoxVencimento.Items.Add("AVISTA")
        iCntIA = tbItemAt.Rows.Count
        If iCntIA > 0 Then
            For i As Integer = 0 To iCntIA - 1
                ' Only rows whose column 0 is "FUTURO" are used. Column 2 feeds the merchandise
                ' box and column 1 feeds the maturity box, and repeated values are added again.
                If tbItemAt.Rows(i).Item(0).ToString = "FUTURO" Then
                    Me.CBoxMercadoria.Items.Add(tbItemAt.Rows(i).Item(2).ToString)
                    Me.CBoxVencimento.Items.Add(tbItemAt.Rows(i).Item(1).ToString)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Lists the first column of every row of tbNotaFu as a note number and reports the count.
    ''' </summary>
    Private Sub ALIMENTA_COMBOBOX_COM_NUM_DAS_NOTAS()
        CBoxNNot.Items.Clear()
        iCntNtFu = tbNotaFu.Rows.Count  '/  TabelaNota  --> tbNotaFu
        If iCntNtFu > 0 Then
            For i As Integer = 0 To iCntNtFu - 1
                Me.CBoxNNot.Items.Add(tbNotaFu.Rows(i).Item(0).ToString)
            Next
            ' The count comes straight from the row count, so 5 rows show "5  notas", and an empty
            ' table shows "0  notas".
            LbPosicao.Text = iCntNtFu & "  notas"
        Else
            LbPosicao.Text = "0  notas"
        End If
    End Sub
    Private Sub F3NCorretagem_2_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' The row at index 2 of tbCentss must exist before the Try block is reached. When its
        ' first column is not "S", the red label is shown and every save, edit, delete and
        ' navigation control below is disabled.
        If tbCentss.Rows(2).Item(0).ToString = "S" Then  ' verifica se PERÍODO LEGADO foi ativado pelo ADM
            lbVermelho.Visible = False
        Else
            lbVermelho.Visible = True
            btnSalvarNota.Enabled = False  '/ não deixa salvar, alterar, deletar e esquema,
            btnAlterar.Enabled = False     '/ apenas funcionando em TempoReal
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
        ' CLIENTES/INVESTIDORES / Item 4 - PROCURA
        TBAno.Text = AnoExerc
        ' tbDGriFu is emptied before the combo boxes are filled, so no operations from an earlier
        ' load remain in it.
        Try
            tbDGriFu.Clear() '/  -*-*-*-*-*-*-*-*-*-*-* tbDGriFu refere-se à tabela que recebe TODAS as operações de MercadoFuturo
            '                                                 utilizada nas funções:  - alteraNota  // - Procurar
            ' CLIENTES/INVESTIDORES / Item 2 - MERCADORIAS
            Call CBOXMERCADORIA_E_CBOXVENVIMENTO()
            Call ALIMENTA_COMBOBOX_COM_NUM_DAS_NOTAS() '/  TabelaNota > Planilha1
            Call ALIMENTA_COMBOBOX_DAS_CORRETORAS_M_FUTURO()
            ' When aCodCorr is empty, the broker field and sTboxCMF are simply cleared.
            If aCodCorr <> "" Then
                Dim iqntCorrMF As Integer = tbCorFut.Rows.Count
                If iqntCorrMF > 0 Then
                    For i As Integer = 0 To iqntCorrMF - 1
                        ' A broker matches when the first two characters of its column 0 equal
                        ' aCodCorr. For example, aCodCorr "12" selects a row starting "12", and
                        ' the full row text goes to both CBCoInse and sTboxCMF.
                        If Microsoft.VisualBasic.Left(tbCorFut.Rows(i).Item(0).ToString, 2) = aCodCorr Then  '/  -*-*-*-*-*-*-*-*-*-*-* tbCorFut refere-se à tabela que recebe todos os CodCorr registrados para MercadoFuturo
                            CBCoInse.Text = tbCorFut.Rows(i).Item(0).ToString
                            sTboxCMF = CBCoInse.Text
                            ' Setting i to the last index ends the loop once the Next step runs,
                            ' so only the first matching broker is used.
                            i = iqntCorrMF - 1
                        End If
                    Next
                Else
                    ' With no brokers in tbCorFut the stored code is cleared as well, so a stale
                    ' aCodCorr is not carried into later use.
                    aCodCorr = ""
                    CBCoInse.Text = ""
                    sTboxCMF = ""
                End If
            Else
                CBCoInse.Text = ""
                sTboxCMF = ""
            End If
        Catch ex As Exception
            ' Any exception raised while filling the lists is shown in a message box whose title
            ' is built from Investidor, AnoExerc and ArqSelec. Load still finishes normally after
            ' the message.
            Dim mens As String = ex.Message
            MsgBox(mens, MsgBoxStyle.Exclamation, _
          "Arquivo .XML não encontrado  " _
          & Investidor _
          & " \ " & AnoExerc & " \ " _
          & ArqSelec)
        Finally
        End Try
    End Sub
    Private Sub btnOpcao_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOpcao.MouseHover
        ' BringToFront keeps the shared help label drawn above the other controls. Every hover
        ' handler here reuses LbD, so only the most recent text is ever visible.
        LbD.BringToFront()
        LbD.Text = "COMO SABER SE EXISTE OPÇÃO DE MERCADO FUTURO NA NOTA?" & vbCrLf & vbCrLf _
        & "Compare os valores de ""Venda opção"" e ""Compra opção"" com os valores impressos na nota: valor impresso = 0,00 --> não há Opção." _
        & vbCrLf & vbCrLf _
         & "Geralmente Opções do Mercado Futuro tem 3 + 4 Caracteres. Ex: ""DOLHC8P""" & vbCrLf _
        & "Se houver Opção você terá que colocar a letra ""O"" mais um espaço em branco no início do seu nome, a fim de sinalizá-la.  Ex: ""O DOLHC8P""" & vbCrLf _
         & "Você também poderá alterar o nome em ""Adequar Itens/Ativos""."
        ' Each handler sets its own alignment, because LbD keeps whatever alignment the previous
        ' hover left on it.
        LbD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        LbD.Visible = True
    End Sub

    Private Sub btnOpcao_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOpcao.MouseLeave
        LbD.Visible = False
    End Sub


    Private Sub btnVerde_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnVerde.MouseHover
        LbD.BringToFront()
        LbD.Text = "Salvar esta nota SOMENTE SE ..." & vbCrLf & vbCrLf & "... os valores nos campos com a cor VERDE estiverem IGUAIS " & vbCrLf & "aos valores impressos na nota de corretagem."
        ' This tip is centred, unlike the longer left-aligned tips.
        LbD.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        LbD.Visible = True
    End Sub

    Private Sub btnVerde_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnVerde.MouseLeave
        LbD.Visible = False
    End Sub

    ''' <summary>
    ''' Explains the edit cycle: delete the selected operation to bring it back into the input
    ''' fields, change it, add it again, then save.
    ''' </summary>
    Private Sub btnAlt_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAlt.MouseHover
        LbD.BringToFront()
        LbD.Text = "Para ALTERAR alguma operação:" & vbCrLf & vbCrLf & _
                    "Clique no botão --> ""Apagar oper. selecionada"", com isso a linha selecionada sobe para os campos de preenchimento, em seguida faça as alterações necessárias e depois clique no botão --> ""Adicionar esta operação "";" _
                     & vbCrLf & _
                     " finalmente para salvar clique em --> ""Salvar esta nota"" ou --> ""Alterar""."
        LbD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        LbD.Visible = True
    End Sub

    Private Sub btnAlt_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAlt.MouseLeave
        LbD.Visible = False
    End Sub

    Private Sub btnLP_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLP.MouseHover
        LbD.BringToFront()
        LbD.Text = "Lucro/Prejuízo em Day-Trade Apurado - considerando os custos" & vbCrLf & vbCrLf & _
                     "Você poderá rearranjar os Day-Trades desta nota com a finalidade de aumentar ou diminuir o Lucro/Prejuízo em Day-Trade. Ao terminar clique  ""Alterar"" para salvar nota." _
                       & vbCrLf & vbCrLf & "Para ver as quantidades do Day-Trade clique em ""i""."
        LbD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        LbD.Visible = True
    End Sub

    Private Sub btnLP_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLP.MouseLeave
        LbD.Visible = False
    End Sub

    ''' <summary>
    ''' Lists the cost fields that are summed and shared out by financial volume.
    ''' </summary>
    Private Sub btnCustos_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCustos.MouseHover
        LbD.BringToFront()
        LbD.Text = "Soma dos Custos para Rateio  -  pelo volume financeiro:   " _
        & vbCrLf & vbCrLf & _
                     "   +  Taxa registro BMeF " _
                            & vbCrLf & "   +  Taxa BMeF (emol + f gar) " _
                             & vbCrLf & "   +  +Outros Custos  -  use este campo para acertar pequenas ""Diferenças""."
        LbD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        LbD.Visible = True
    End Sub

    Private Sub btnCustos_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCustos.MouseLeave
        LbD.Visible = False
    End Sub
    ''' <summary>
    ''' Describes how the income taxes and the service tax are treated when the note's net total is
    ''' reconciled.
    ''' </summary>
    Private Sub btnImpos_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnImpos.MouseHover
        LbD.BringToFront()
        LbD.Text = "SOBRE OS IMPOSTOS LANÇADOS NESTE FORMULÁRIO DE NOTAS:" & vbCrLf & vbCrLf _
                & "*  IRRF e IRRF Day Trade - estão descontados no Total Líquido da Nota, sendo que o IRRF somente se for maior que R$ 1,00" & vbCrLf _
                & "*  I.S.S - O programa tenta duas maneira: sem descontar o ISS, e descontando o ISS. Se nas duas situações a ""Diferença"" ocorre, fica sem o desconto do ISS." _
                & vbCrLf & vbCrLf _
                & "Se houver ""Diferença"" de fechamento, o usuário poderá tentar zerá-la, colocando e retirando os impostos, e também alterando o valor do campo ""+Outros Custos""."
        LbD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        LbD.Visible = True
    End Sub

    Private Sub btnImpos_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnImpos.MouseLeave
        LbD.Visible = False
    End Sub

    Private Sub TBoxNN_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TBoxNN.KeyPress
        ' para não colocar acentos no campo
        If Len(TBoxNN.Text) < 9 Then
            ' Below 9 characters, only letters, digits and Backspace get through.
            ' Char.IsLetterOrDigit also accepts accented letters, which the Leave handler strips
            ' out afterwards.
            If Char.IsLetterOrDigit(e.KeyChar) = False And e.KeyChar <> vbBack Then
                e.Handled = True
            ElseIf Char.IsLower(e.KeyChar) Then
                ' A lowercase key is inserted as its uppercase form in place of the selection, and
                ' the original keystroke is suppressed.
                TBoxNN.SelectedText = Char.ToUpper(e.KeyChar)
                e.Handled = True
            End If
        Else
            ' Once the text reaches 9 characters, every key except Backspace is blocked, which
            ' caps typed input at 9 characters.
            If e.KeyChar <> vbBack Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub TBoxNN_Leave(sender As Object, e As System.EventArgs) Handles TBoxNN.Leave
        ' Accents are removed when focus leaves, which also covers text that arrived without
        ' passing through KeyPress.
        TBoxNN.Text = REMOVE_ACENTOS(TBoxNN.Text)
    End Sub
    Private Sub TBDia_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TBDia.KeyPress
        '  bloqueia entrada de caracteres alfanuméricos para TBDataDia.Text pois é um número
        If Char.IsNumber(e.KeyChar) = False And e.KeyChar <> vbBack Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Once two digits are in the day field, focus jumps to the month field, so a date can be typed
    ''' without pressing Tab.
    ''' </summary>
    Private Sub TBDia_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TBDia.KeyUp
        If Len(TBDia.Text) > 1 Then
            TBMes.Focus()
        End If
    End Sub

    ''' <summary>
    ''' A single-digit day is padded on leaving, so "5" becomes "05".
    ''' </summary>
    Private Sub TBDia_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBDia.Leave
        'formata TBDataDia    data e padroniza a data com 2 dígitos se necessário
        If Len(TBDia.Text) = 1 Then TBDia.Text = "0" & TBDia.Text
    End Sub

    Private Sub TBMes_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TBMes.KeyPress
        If Char.IsNumber(e.KeyChar) = False And e.KeyChar <> vbBack Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Once two digits are in the month field, focus moves to CBoxCV.
    ''' </summary>
    Private Sub TBMes_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TBMes.KeyUp
        If Len(TBMes.Text) > 1 Then
            CBoxCV.Focus()
        End If
    End Sub

    Private Sub TBMes_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBMes.Leave

        ' A single-digit month is padded the same way, so "3" becomes "03".
        If Len(TBMes.Text) = 1 Then TBMes.Text = "0" & TBMes.Text
    End Sub

    ''' <summary>
    ''' This tip uses its own label, LbDica2, not the shared LbD, so it can be shown independently.
    ''' </summary>
    Private Sub btnDica_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDica.MouseHover
        LbDica2.BringToFront()
        LbDica2.Visible = True
    End Sub

    Private Sub btnDica_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDica.MouseLeave
        LbDica2.Visible = False
    End Sub
End Class
