' Manages the futures-market brokers kept in tbCorFut and lets the user pick one in CBCoInse,
' which sets the form-level aCodCorr (the "Cn" code) and sTboxCMF (the full "Cn - NAME" entry).
' btCoInse_Click adds or reuses a broker entry, and the combo handlers keep aCodCorr in step with
' the selection. btnsufixar_Click needs aCodCorr to be set first, then appends it to the item
' codes in tbDGriFu and can save the note through ALTERAR_NOTA_CLICK. Hover handlers show and hide
' the shared tip labels lbDica and LbD. AVISA_N_PROVISORIA flags note numbers starting with "P",
' and DINHEIRO checks for a comma-two-decimals format.
Partial Public Class F3NCorretagem_2
    Inherits System.Windows.Forms.Form

    Private Sub btnAlterar_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAlterar.MouseLeave
        lbDica.Visible = False
    End Sub
    Private Sub btnDeletar_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDeletar.MouseHover
        ' The tip label is moved to a fixed spot near this button, and the matching MouseLeave
        ' handler hides it again.
        lbDica.Location = New System.Drawing.Point(572, 550)
        lbDica.Text = "Deletar esta nota"
        lbDica.Visible = True
    End Sub
    Private Sub btnDeletar_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDeletar.MouseLeave
        lbDica.Visible = False
    End Sub

    Private Sub btCoInse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCoInse.Click
        Dim tInst As String = "Os objetos vão ganhar um SUFIXO (C1, C2, etc.) relativo à corretora onde foram negociados." & ControlChars.NewLine & ControlChars.NewLine & "Ex.: Se o sufixo " & Chr(34) & "C1" & Chr(34) & " ficou para a corretora Itaú," & ControlChars.NewLine & "então a mercadoria  WINQ17  ficará  WINQ17C1" & ControlChars.NewLine & ControlChars.NewLine & "Digite o nome da corretora - até 5 letras.  Ex.: itau"
        Dim sDefault As String
        Dim sOutput As String
        Dim sOutTit = "Corretora do Mercado Futuro"
' GoTo returns here when the name is too long or when the user declines to reuse an existing
' broker, so the input box reopens with an empty default each time.
Label1: 'Entra aqui se o nome que foi colocado já existir na tabela tbCorFut
        sDefault = "" 'Para c/vez que entrar aqui a label1, a palavra será "nada"
        sOutput = InputBox(tInst, sOutTit, sDefault, 100, 300)
        ' InputBox returns an empty string on Cancel or on empty input, so nothing is added in
        ' that case.
        If sOutput <> "" Then
            ' The length is checked before Trim, so surrounding spaces count toward the
            ' 5-character limit; for example " itau " is 6 characters and is rejected.
            If Len(sOutput) > 5 Then
                MsgBox("Está maior que 5 letras !  ", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, sOutTit)
                GoTo Label1
            End If
            ' Names are stored in upper case by this method, so the duplicate check below compares
            ' upper case with upper case.
            sOutput = Trim(UCase(sOutput))

            Dim iCnt, iTotR As Integer
            iTotR = tbCorFut.Rows.Count
            If iTotR > 0 Then
                For iCnt = 0 To iTotR - 1
                    ' Mid from just after the separator " - " skips the code prefix such as
                    ' "C1 - " or "C10 - " so only the stored broker name is compared.
                    If Mid(tbCorFut.Rows(iCnt).Item(0).ToString, InStr(tbCorFut.Rows(iCnt).Item(0).ToString, " - ") + 3) = sOutput Then
                        ' Yes makes the existing entry the current one and leaves without adding;
                        ' No goes back to the prompt.
                        Dim usure As System.Windows.Forms.DialogResult = MessageBox.Show("Esta corretora já foi registrada: -->  " & tbCorFut.Rows(iCnt).Item(0).ToString & ControlChars.NewLine & ControlChars.NewLine & "Você quer inserir mais notas da mesma corretora?", sOutTit, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                        If usure = DialogResult.Yes Then
                            sTboxCMF = tbCorFut.Rows(iCnt).Item(0).ToString
                            CBCoInse.Text = sTboxCMF
                            CBCoInse.Refresh()
                            Exit Sub
                        Else
                            GoTo Label1 'Volta para a label1
                        End If
                    End If
                Next iCnt
            End If

            ' The new code is the row count plus one; for example, with 2 rows the entry becomes
            ' "C3 - ITAU".
            iTotR = iTotR + 1  'Valor que vai dar nome a corretora a ser adicionada
            aCodCorr = "C" & iTotR
            sOutput = aCodCorr & " - " & sOutput
            tbCorFut.Rows.Add(sOutput)
            'combobox ----------------
            ALIMENTA_COMBOBOX_DAS_CORRETORAS_M_FUTURO()
            CBCoInse.Text = sOutput
            CBCoInse.Refresh()
            sTboxCMF = sOutput

        End If
    End Sub
    Private Sub btCoInse_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btCoInse.MouseHover
        LbD.BringToFront()
        LbD.Text = "SOBRE AS CORRETORAS DE MERCADO FUTURO" & vbNewLine & vbNewLine & "Selecione uma corretora em  -->  " & Chr(34) & "Corretora p/ inserir M. FUTURO" & Chr(34) & ",  aqui ao lado," & vbNewLine & vbNewLine & "Para adicionar corretoras na lista,  C L I Q U E   neste   " & Chr(34) & "i" & Chr(34) & "." & vbNewLine & vbNewLine & "Sempre que for " & Chr(34) & "Salvar notas" & Chr(34) & " ou " & Chr(34) & "Filtrar dados" & Chr(34) & ". Isto é necessário pois cada corretora tem seus ajustes."
        LbD.TextAlign = ContentAlignment.MiddleLeft
        LbD.Visible = True
    End Sub
    Private Sub btCoInse_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btCoInse.MouseLeave
        LbD.Visible = False
    End Sub

    Private Sub CBCoInse_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CBCoInse.KeyPress
        ' Marking every key as handled blocks typing, so a broker can only be chosen from the
        ' list.
        e.Handled = True
    End Sub
    Private Sub CBCoInse_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBCoInse.Leave
        ' If no broker code was chosen, any shown text is cleared when focus leaves, so the
        ' display matches aCodCorr.
        If aCodCorr = "" Then
            CBCoInse.Text = ""
            CBCoInse.Refresh()
        End If
    End Sub
    Private Sub CBCoInse_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CBCoInse.MouseClick
        ' A click anywhere on the combo opens its list.
        CBCoInse.DroppedDown = True
    End Sub
    Private Sub CBCoInse_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBCoInse.SelectedIndexChanged
        Dim iCnt, iTotR As Integer
        iTotR = tbCorFut.Rows.Count
        If iTotR > 0 Then
            For iCnt = 0 To iTotR - 1
                ' The full "Cn - NAME" text must match a table row exactly before the code is
                ' taken.
                If tbCorFut.Rows(iCnt).Item(0).ToString = CBCoInse.Text Then
                    ' The first two characters give the code; for example "C3 - ITAU" gives "C3".
                    aCodCorr = Microsoft.VisualBasic.Left(CBCoInse.Text, 2)
                    sTboxCMF = CBCoInse.Text
                    ' Setting the counter to the last index ends the loop after this pass.
                    iCnt = iTotR - 1
                End If
            Next iCnt
        Else
            ' With an empty table there is nothing to select, so both shared values are reset.
            aCodCorr = ""
            sTboxCMF = ""
        End If
    End Sub
    Private Sub ALIMENTA_COMBOBOX_DAS_CORRETORAS_M_FUTURO()
        Dim iCnt, iTotR As Integer
        ' Clearing first keeps repeated calls from listing an entry twice.
        CBCoInse.Items.Clear()
        iTotR = tbCorFut.Rows.Count
        If iTotR > 0 Then
            For iCnt = 0 To iTotR - 1
                CBCoInse.Items.Add(tbCorFut.Rows(iCnt).Item(0).ToString)
            Next iCnt
        End If
    End Sub

    Private Sub btnsufixar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsufixar.Click
        ' The suffix comes from aCodCorr, so nothing is changed until a broker has been selected.
        If aCodCorr = "" Then
            MsgBox("FALTA DEFINIR A CORRETORA DE MERCADO FUTURO" & ControlChars.NewLine & ControlChars.NewLine & "Selecione -->  " & Chr(34) & "Corretora p/ inserir M. FUTURO" & Chr(34) & ",   acima à esquerda." & ControlChars.NewLine & ControlChars.NewLine & "Para adicionar corretoras na lista,  C L I Q U E   em   " & Chr(34) & "i" & Chr(34) & "." & ControlChars.NewLine & ControlChars.NewLine & "Nota:" & ControlChars.NewLine & "É necessário definir a corretora pois o investidor poderá usar mais de uma corretora para operar um mesmo Item/Ativo no Merdado Futuro, e cada corretora faz seus ajustes.", MsgBoxStyle.Information, "Colocar Sufixo em Mercadorias")
            Exit Sub
        End If

        ' Column 1 of each tbDGriFu row holds the item code that gets the suffix.
        iCntDGFu = tbDGriFu.Rows.Count
        If iCntDGFu > 0 Then
            Dim iCntUc As Integer
            Dim StmP1, stmp2, stPrima, sFoiAlt As String
            StmP1 = "" : stmp2 = "" : stPrima = "" : sFoiAlt = "nao" : iCntUc = 0

            For x As Integer = 0 To iCntDGFu - 1
                StmP1 = tbDGriFu.Rows(x).Item(1).ToString
                iCntUc = Len(StmP1)
                ' Codes of two characters or fewer are left as they are.
                If iCntUc > 2 Then
                    stPrima = Microsoft.VisualBasic.Right(StmP1, 2)
                    ' An existing "C"+digit ending is stripped first, so the suffix is replaced
                    ' rather than stacked; for example with aCodCorr "C3", "WINQ17C1" becomes
                    ' "WINQ17C3" and "WINQ17" becomes "WINQ17C3".
                    If Microsoft.VisualBasic.Left(stPrima, 1) = "C" And IsNumeric(Microsoft.VisualBasic.Right(stPrima, 1)) = True Then
                        stmp2 = Microsoft.VisualBasic.Left(StmP1, iCntUc - 2)
                    Else
                        stmp2 = StmP1
                    End If
                    tbDGriFu.Rows(x).Item(1) = stmp2 & aCodCorr
                    sFoiAlt = "sim"
                End If
            Next x

            ' sFoiAlt becomes "sim" once any row is changed. Saving only happens through
            ' ALTERAR_NOTA_CLICK; if the user answers No, the changed codes stay in the table
            ' unsaved.
            If sFoiAlt = "sim" Then
                Dim usure As System.Windows.Forms.DialogResult = MessageBox.Show("Você quer ALTERAR esta nota?  (nota nº  " & TBoxNN.Text & " ) ", "Alterando o Sufixo da(s) Mercadoria(s)", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                If usure = DialogResult.Yes Then
                    ALTERAR_NOTA_CLICK()
                End If
            End If
        End If
    End Sub

    Private Sub btnProvi_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnProvi.MouseHover
        LbD.BringToFront()
        LbD.Location = New System.Drawing.Point(8, 290)
        LbD.Text = "NOTA PROVISÓRIA - Número da nota iniciando com " & Chr(34) & "P" & Chr(34) & "." & vbNewLine & vbNewLine & "É preciso consertá-la. Compare os dados com a nota em PDF." & vbNewLine & "Verifique também se faltam dados no fechamento da nota." & vbNewLine & vbNewLine & "Ao final clique em  " & Chr(34) & "Alterar" & Chr(34) & ",  para salvar a nota."
        LbD.TextAlign = ContentAlignment.MiddleCenter
        LbD.Visible = True
    End Sub
    Private Sub btnProvi_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnProvi.MouseLeave
        LbD.Visible = False
    End Sub
    ''' <summary>
    ''' A note number starting with "P" marks a provisional note: the box turns red and btnProvi
    ''' appears. An empty or other number restores white and hides the button.
    ''' </summary>
    Private Sub AVISA_N_PROVISORIA()
        If TBoxNN.Text = "" Then
            btnProvi.Visible = False
            TBoxNN.BackColor = Color.White
        Else
            If Microsoft.VisualBasic.Left(TBoxNN.Text, 1) = "P" Then
                btnProvi.Visible = True
                TBoxNN.BackColor = Color.Red
            Else
                btnProvi.Visible = False
                TBoxNN.BackColor = Color.White
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns "SIM" only for a numeric value whose third-from-last character is a comma, meaning a
    ''' comma followed by exactly two digits. For example "12,50" ends in ",50" and gives "SIM",
    ''' while "12,5" ends in "2,5" and gives "NAO". A non-numeric value gives "NAO".
    ''' </summary>
    Private Function DINHEIRO(ByVal sD As Object) As String
        If IsNumeric(sD) = True Then
            sD = Microsoft.VisualBasic.Right(CStr(sD), 3)
            Dim gg As String = Mid(CStr(sD), 1, 1)
            If gg = "," Then
                Return "SIM"
            Else
                Return "NAO"
            End If
        Else
            Return "NAO"
        End If
    End Function

End Class
