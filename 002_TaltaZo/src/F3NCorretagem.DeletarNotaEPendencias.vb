' Deletes a brokerage note and moves between the form's assistant panels. Deleting a note removes
' its row from tbNotas2 and any matching row in tbNoAdeq. Each of the note's operations is passed
' to ALIMENTAR_TABELA_tbItemAti with its quantity negated, and tbOper2 is rebuilt without those
' operations. The routine then either clears the result tables or writes the XML file, and sets
' sCrAtualizado to "nao" so that btnRegistros_Click runs VER_REGISTROS_LANCADOS before showing
' records. The MOSTRAR_ routines share PanelOpen, the four generic buttons and sOndeVai, and the
' caption in Lb1 also records which panel is loaded, so the market buttons skip reloading it.
Partial Public Class F3NCorretagem
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Deletes the note whose number is in TBoxNN after a Yes/No confirmation. sNNAchou becomes
    ''' "sim" as soon as a number matches, even if the user then answers No, so the not-found
    ''' message appears only when no row matches.
    ''' </summary>
    Private Sub btnDeletar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeletar.Click
        PanelOpen.Visible = False

        Dim sNNAchou As String = "nao"
        ' The note count is read once here. It bounds the loop, and after a deletion it is reused
        ' to show the new total as iCntNt2 - 1.
        iCntNt2 = tbNotas2.Rows.Count

        If iCntNt2 > 0 Then
            Dim iNota As Integer
            For iNota = 0 To iCntNt2 - 1
                If TBoxNN.Text = tbNotas2.Rows(iNota).Item(0).ToString Then
                    sNNAchou = "sim"
                    Dim result As DialogResult
                    result = MessageBox.Show("Você quer mesmo DELETAR a nota " + TBoxNN.Text + " ? ", "Deletando uma nota de corretagem", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                    If result = DialogResult.Yes Then
                        '---------------------------Verifica se as operações da nota estão associadas a alguem
                        Dim nRowN As Integer

                        ' tbNoAdeq rows are keyed by note number in column 0. Only the first match
                        ' is deleted and lbCliAlt is hidden. Nothing happens when the table is
                        ' empty or has no match.
                        iCnNAdeq = tbNoAdeq.Rows.Count
                        If iCnNAdeq > 0 Then
                            nRowN = -1
                            For iLin As Integer = 0 To iCnNAdeq - 1
                                If TBoxNN.Text = tbNoAdeq.Rows(iLin).Item(0).ToString Then
                                    nRowN = iLin
                                    ' Assigning the last index makes Next step past the bound, so
                                    ' the search stops at the first match.
                                    iLin = iCnNAdeq - 1
                                End If
                            Next
                            '---------------------------Deleta as operações dessa cliente na tabela clientes ALTERADOS
                            If nRowN > -1 Then
                                tbNoAdeq.Rows(nRowN).Delete()
                                iCnNAdeq = iCnNAdeq - 1
                                lbCliAlt.Visible = False
                            End If
                        End If

                        '-------------------------------------------

                        tbNotas2.Rows(iNota).Delete()

                        '-------------------------------------------------
                        iNota = iCntNt2 - 1

                        ' Setting iNota to the last index above ends the outer loop after this
                        ' note. tbOper2 is then rebuilt through a clone with the same columns:
                        ' rows of the deleted note are processed and dropped, and every other row
                        ' is copied to tbOpeClo in its original order.
                        tbOpeClo = tbOper2.Clone
                        tbOpeClo.Clear()
                        iCntOp = tbOper2.Rows.Count
                        For iLin As Integer = 0 To iCntOp - 1
                            ' Operations belong to their note through column 0. For each matching
                            ' row, the shared sM fields are loaded from columns 1, 2, 3, 4, 6 and
                            ' 10 before ALIMENTAR_TABELA_tbItemAti runs.
                            If TBoxNN.Text = tbOper2.Rows(iLin).Item(0).ToString Then
                                sMPos = tbOper2.Rows(iLin).Item(1).ToString      'POSSE A VISTA D
                                sMMer = tbOper2.Rows(iLin).Item(2).ToString      'AÇÕES-PN OU CALL/PUT/TERMO
                                sMDtV = tbOper2.Rows(iLin).Item(3).ToString      'DATA DE VENCIMENTO DE OPÇÃO OU TERMO || VISTA = B        D
                                sMIte = tbOper2.Rows(iLin).Item(4).ToString      'NOME DA AÇÃO OU DA OPÇÃO
                                ' The quantity is negated, so 100 becomes "-100" and the operation
                                ' is passed on with the opposite sign. CInt requires column 6 to
                                ' hold a whole number.
                                sMQtd = CStr(-1 * CInt(tbOper2.Rows(iLin).Item(6)))  ' quantidade
                                sMDtP = tbOper2.Rows(iLin).Item(10).ToString

                                ' Only markets whose text starts with TERMO have column 3 turned
                                ' into an expiry date. For other markets, column 3 passes through
                                ' unchanged.
                                If InStr(sMMer, "TERMO") = 1 Then
                                    If sMPos = "C" Then
                                        ' For a purchase term, column 3 holds a day count and
                                        ' column 10 the trade date. A count of 30 therefore yields
                                        ' an expiry 30 days after that date, formatted dd/MM/yyyy.
                                        Dim dDtPrz As Date = CDate(sMDtP).AddDays(CInt(sMDtV))

                                        sMDtV = Format(dDtPrz, "dd/MM/yyyy")
                                    Else  ' se for de venda 
                                        Dim sCCpA As String = sMDtV  ' pode ser só a data "dd/MM/yyyy" ou a data e os prazos "dd/MM/yyyy + prazos"

                                        Dim sSplPrazo() As String
                                        ' For a sale term, column 3 must hold a date and a whole
                                        ' day count joined by "=". The date part becomes sMDtV,
                                        ' and sMDtP is recomputed as that date minus the count; a
                                        ' count of 30 moves it 30 days back.
                                        sSplPrazo = sCCpA.Split(CChar("="))
                                        sMDtV = sSplPrazo(0)      ' sempre sera a data de hoje "dd/MM/yyyy"
                                        sMDtP = Format((CDate(sMDtV).AddDays(-1 * CInt(sSplPrazo(1)))), "dd/MM/yyyy")
                                        sSplPrazo = Nothing

                                    End If
                                End If
                                ' Called once per matching operation with no arguments,
                                ' immediately after the sM fields have been set for that
                                ' operation.
                                ALIMENTAR_TABELA_tbItemAti()
                            Else
                                tbOpeClo.Rows.Add(tbOper2.Rows(iLin).ItemArray)
                            End If
                        Next
                        ' tbOper2 is refilled from the copies kept in tbOpeClo, which is then
                        ' emptied so its next use starts blank.
                        tbOper2.Clear()

                        iCntOp = tbOpeClo.Rows.Count
                        For iLin As Integer = 0 To iCntOp - 1
                            tbOper2.Rows.Add(tbOpeClo.Rows(iLin).ItemArray)
                        Next
                        tbOpeClo.Clear()

                        ' After the data change the form is reset: the panel is cleared, the note
                        ' count caption drops by one, the combo text is blanked and its list of
                        ' note numbers is reloaded.
                        LIMPAR_PAINEL1()
                        LbPosicao.Text = CStr(iCntNt2 - 1) + "  notas"

                        Me.CBoxNNot.Text = ""

                        ALIMENTA_COMBOBOX_COM_NUM_DAS_NOTAS()

                        ' When sNNota_PR is set, it is cleared and the remaining note numbers are
                        ' checked for any that start with P. Row 3, column 0 of tbCentss is reset
                        ' to "000" only if neither tbNotas2 nor tbNotaFu has one.
                        If sNNota_PR <> "" Then
                            sNNota_PR = ""

                            Dim sJaTem As String = "nao"
                            If iCntNt2 > 0 Then
                                Dim c As Integer
                                For c = 0 To tbNotas2.Rows.Count - 1
                                    If InStr(tbNotas2.Rows(c).Item(0).ToString, "P") = 1 Then
                                        sJaTem = "sim"
                                        Exit For
                                    End If
                                Next
                            End If

                            ' tbNotaFu is searched only when tbNotas2 had no P note, since one hit
                            ' is enough.
                            If sJaTem = "nao" Then
                                '------------------------------------------------------------------------------
                                iCntNtFu = tbNotaFu.Rows.Count
                                If iCntNtFu > 0 Then
                                    For c As Integer = 0 To iCntNtFu - 1
                                        If InStr(tbNotaFu.Rows(c).Item(0).ToString, "P") = 1 Then
                                            sJaTem = "sim"
                                            Exit For
                                        End If
                                    Next
                                End If
                            End If

                            If sJaTem = "nao" Then
                                tbCentss.Rows(3).Item(0) = "000"
                            End If
                        End If
                        ' The persistence step depends on tbLPrejF: if it has rows,
                        ' LIMPAR_TABELAS_DE_RESULTADOS runs; if it is empty, WRITE_XML_NO_ARQUIVO
                        ' is called directly.
                        iCntPreF = tbLPrejF.Rows.Count
                        If iCntPreF > 0 Then
                            LIMPAR_TABELAS_DE_RESULTADOS()
                        Else
                            WRITE_XML_NO_ARQUIVO()
                        End If
                        ' Marking the records as outdated makes the next Registros click run
                        ' VER_REGISTROS_LANCADOS before displaying them.
                        sCrAtualizado = "nao"

                    End If
                End If
            Next
        Else
            ' With no notes at all, sNNAchou stays "nao", so the not-found message below follows
            ' this one.
            MsgBox("Nenhuma nota está registrada.", , "Não deletou a nota")
        End If
        If sNNAchou = "nao" Then
            MsgBox("Não encontrou a nota  " + TBoxNN.Text, , "Não deletou a nota")
        End If
    End Sub

    ''' <summary>
    ''' Opens F3ItemAtivos and closes this form.
    ''' </summary>
    Private Sub btnItemAtivo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnItemAtivo.Click
        PanelOpen.Visible = False
        F3ItemAtivos.Show()
        Me.Close()
    End Sub
    Private Sub btnItemAtivo_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnItemAtivo.MouseHover
        ' The hint label is moved beside the button before it is shown; MouseLeave hides it again.
        lbDica.Location = New Point(601, 136)
        lbDica.Text = "Adequar os nomes dos itens"
        lbDica.Visible = True
    End Sub
    Private Sub btnItemAtivo_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnItemAtivo.MouseLeave
        lbDica.Visible = False
    End Sub


    Private Sub TBDia_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TBDia.KeyPress
        ' Only digits and Backspace reach the box; any other key is swallowed by setting Handled.
        If Not Char.IsNumber(e.KeyChar) And e.KeyChar <> vbBack Then
            e.Handled = True
        End If
    End Sub
    Private Sub TBDia_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TBDia.KeyUp
        ' Once two characters are typed, focus jumps to the month box.
        If Len(TBDia.Text) > 1 Then
            TBMes.Focus()
        End If
    End Sub
    Private Sub TBDia_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBDia.Leave
        ' A single digit is padded when the box loses focus, so 5 becomes 05 and the day always
        ' has two characters.
        If Len(TBDia.Text) = 1 Then
            TBDia.Text = "0" + TBDia.Text
        End If
    End Sub
    Private Sub TBMes_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TBMes.KeyPress
        ' Same digit-only filter as the day box.
        If Not Char.IsNumber(e.KeyChar) And e.KeyChar <> vbBack Then
            e.Handled = True
        End If
    End Sub
    Private Sub TBMes_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TBMes.KeyUp
        ' Two month digits move focus on to CBox_CV.
        If Len(TBMes.Text) > 1 Then
            CBox_CV.Focus()
        End If
    End Sub
    Private Sub TBMes_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBMes.Leave
        ' Pads a single month digit the same way, so 3 becomes 03.
        If Len(TBMes.Text) = 1 Then
            TBMes.Text = "0" + TBMes.Text
        End If
    End Sub
    '---------------------------------------------------------------------------------------------

    Sub MOSTRAR_Acoes()
        ' sOndeVai records which assistant is open: A here, O, T or R in the other routines. The
        ' four generic buttons are relabelled for that assistant.
        sOndeVai = "A"
        btn1.Text = "Comprou"
        btn2.Text = "Vendeu"
        btn3.Text = ""
        btn4.Text = ""

        PanelOpen.Visible = True
        LbAviso.Text = "Assistente em Ações"
        ' The grid is filled for the VISTA market. The row count of tbAClone, read right after,
        ' decides whether the two buttons are enabled.
        PREENCHER_DGVOpen_Opcoes_e_aVista("VISTA")
        iCntAClo = tbAClone.Rows.Count
        If iCntAClo = 0 Then
            ' btnAcoes_Click compares Lb1 against these exact captions to tell that this panel is
            ' already loaded.
            Lb1.Text = "NÃO HÁ NEGOCIADAS A VISTA"
            btn1.Enabled = False
            btn2.Enabled = False
            btn3.Enabled = False
            btn4.Enabled = False
        Else
            Lb1.Text = "NEGOCIADAS A VISTA"
            btn1.Enabled = True
            btn2.Enabled = True
            btn3.Enabled = False
            btn4.Enabled = False
        End If

    End Sub
    Sub MOSTRAR_Opcoes()
        ' Same layout for options: all four buttons are enabled when tbAClone has rows after the
        ' OPCAO fill, and none are enabled otherwise.
        sOndeVai = "O"
        btn1.Text = "A opção micou"
        btn2.Text = "Foi exercida"
        btn3.Text = "Compra/Venda"
        btn4.Text = "O resto micou"

        PanelOpen.Visible = True
        LbAviso.Text = "Assistente em Opções"
        PREENCHER_DGVOpen_Opcoes_e_aVista("OPCAO")

        iCntAClo = tbAClone.Rows.Count
        If iCntAClo = 0 Then
            Lb1.Text = "NÃO HÁ OPÇÕES NEGOCIADAS"
            btn1.Enabled = False
            btn2.Enabled = False
            btn3.Enabled = False
            btn4.Enabled = False
        Else
            Lb1.Text = "OPÇÕES NEGOCIADAS"
            btn1.Enabled = True
            btn2.Enabled = True
            btn3.Enabled = True
            btn4.Enabled = True
        End If

    End Sub
    Sub MOSTRAR_Termos()
        ' For terms, at most the first three buttons are enabled, and btn4 has no caption.
        sOndeVai = "T"
        btn1.Text = "Achar a venda"
        btn2.Text = "Ficou c/ a ação"
        btn3.Text = "Liquidou Termo"
        btn4.Text = ""

        PanelOpen.Visible = True
        LbAviso.Text = "Assistente em Termos"
        PREENCHER_DGVOpen_Opcoes_e_aVista("TERMO")

        iCntAClo = tbAClone.Rows.Count
        If iCntAClo = 0 Then
            Lb1.Text = "NÃO HÁ TERMOS NEGOCIADOS"
            btn1.Enabled = False
            btn2.Enabled = False
            btn3.Enabled = False
            btn4.Enabled = False
        Else
            Lb1.Text = "TERMOS NEGOCIADOS"
            btn1.Enabled = True
            btn2.Enabled = True
            btn3.Enabled = True
            btn4.Enabled = False
        End If

    End Sub
    Private Sub MOSTRAR_Registros()
        ' The records panel enables only Usar créditos. If sNotasVi lists violated notes, btn3
        ' becomes Ver violadas, and btn1 is blanked and disabled.
        sOndeVai = "R"
        btn1.Text = "Usar créditos"
        btn2.Text = ""
        btn3.Text = ""
        btn4.Text = ""

        btn1.Enabled = True
        btn2.Enabled = False
        btn3.Enabled = False
        btn4.Enabled = False

        PanelOpen.Visible = True
        Lb1.Text = "REGISTROS LANÇADOS"
        LbAviso.Text = "Assistente"
        PREENCHER_DGVOpen_Registros()

        If sNotasVi <> "" Then    'notas violadas
            btn3.Text = "Ver violadas"
            btn3.Enabled = True
            btn1.Text = ""  'usar créditos
            btn1.Enabled = False
        End If
    End Sub
    Private Sub btnRegistros_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegistros.Click
        ' The refresh runs only after a change has set sCrAtualizado to "nao"; otherwise the
        ' records panel is shown immediately.
        If sCrAtualizado = "nao" Then
            F6Processando.ProgressBar1.Value = 0
            F6Processando.ProgressBar1.Step = 1
            ' With Maximum 2 and one PerformStep, the bar sits at half while
            ' VER_REGISTROS_LANCADOS runs. The Refresh calls and the 50 ms pause let it paint,
            ' because the work runs on the UI thread.
            F6Processando.ProgressBar1.Maximum = 2
            F6Processando.Text = "Atualizando ..."
            F6Processando.Refresh()
            F6Processando.Show()
            F6Processando.ProgressBar1.Refresh()
            System.Threading.Thread.Sleep(50)
            F6Processando.ProgressBar1.PerformStep()
            F6Processando.ProgressBar1.Refresh()
            VER_REGISTROS_LANCADOS()

            F6Processando.Close()
        End If

        MOSTRAR_Registros()
    End Sub
    Private Sub btnRegistros_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegistros.MouseHover
        lbMerca.Location = New Point(334, 92)
        lbMerca.Visible = True
        lbMerca.Text = "Registros"
    End Sub
    Private Sub btnRegistros_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegistros.MouseLeave
        lbMerca.Visible = False
    End Sub
    Private Sub btnAcoes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAcoes.Click
        ' Reloads only when Lb1 shows neither vista caption, meaning another panel or none is
        ' loaded.
        If Lb1.Text <> "NEGOCIADAS A VISTA" And Lb1.Text <> "NÃO HÁ NEGOCIADAS A VISTA" Then
            MOSTRAR_Acoes()
        End If
    End Sub
    Private Sub btnVista_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAcoes.MouseHover
        lbMerca.Location = New Point(334, 216)
        lbMerca.Visible = True
        lbMerca.Text = " À Vista "
    End Sub
    Private Sub btnVista_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAcoes.MouseLeave
        lbMerca.Visible = False
    End Sub
    Private Sub btnOpcoes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpcoes.Click
        ' As with the vista button, the options panel is reloaded only if Lb1 does not already
        ' show one of its two captions.
        If Lb1.Text <> "OPÇÕES NEGOCIADAS" And Lb1.Text <> "NÃO HÁ OPÇÕES NEGOCIADAS" Then
            MOSTRAR_Opcoes()
        End If
    End Sub
    Private Sub btnOpcoes_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpcoes.MouseHover
        lbMerca.Location = New Point(334, 238)
        lbMerca.Visible = True
        lbMerca.Text = " Opção "
    End Sub
    Private Sub btnOpcoes_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpcoes.MouseLeave
        lbMerca.Visible = False
    End Sub
    Private Sub btnTermos_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTermos.Click
        ' Same guard for terms, using the two term captions.
        If Lb1.Text <> "TERMOS NEGOCIADOS" And Lb1.Text <> "NÃO HÁ TERMOS NEGOCIADOS" Then
            MOSTRAR_Termos()
        End If
    End Sub
    Private Sub btnTermos_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTermos.MouseHover
        lbMerca.Location = New Point(334, 260)
        lbMerca.Visible = True
        lbMerca.Text = " Termo "
    End Sub
    Private Sub btnTermos_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTermos.MouseLeave
        lbMerca.Visible = False
    End Sub
    Private Sub btnFuturo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFuturo.Click
        ' This form is closed before F3NCorretagem_2 is shown and asked to open its futures
        ' assistant.
        Me.Close()
        F3NCorretagem_2.Show()
        F3NCorretagem_2.MOSTRAR_Futuro()

    End Sub
    Private Sub btnFuturo_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFuturo.MouseHover
        lbMerca.Location = New Point(334, 292)
        lbMerca.Visible = True
        lbMerca.Text = " Futuro "
    End Sub
    Private Sub btnFuturo_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFuturo.MouseLeave
        lbMerca.Visible = False
    End Sub
    Private Sub btnFechaT_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFechaT.Click
        ' Hides the assistant panel without changing Lb1 or sOndeVai.
        PanelOpen.Visible = False
    End Sub
    Private Sub btnFecha5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFecha5.Click
        ' Hides Panel5 only.
        Panel5.Visible = False
    End Sub

End Class
