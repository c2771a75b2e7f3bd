' Handles the input fields of the form's note and operation panels: keystroke filters on the text
' and combo boxes, number formatting when a field is left, and warning labels (LbAviso1 to
' LbAviso3, LbDifer) that react to what is typed. The market type in CB_TipoM drives the rest:
' leaving it sets the shared counter iCntIA and then calls ALIMENTA_COMBO_CB_ItemAt, which
' rebuilds the CB_Prazo and CB_ItemAt lists from tbItemAt. Later checks on CB_Prazo and CB_ItemAt
' read CB_TipoM again. The Adicionar button copies the operation fields into the s_* fields before
' calling ADICIONAR_OPERACAO, and unchecking CBLimparCampos writes that copy back into the
' controls.
Partial Public Class F3NCorretagem
    Inherits System.Windows.Forms.Form

#Region "    Sub  -   LIMPAR PAINEL1"

    ''' <summary>
    ''' Puts the top panel back into "new note" mode: fields blanked, defaults written, the grid
    ''' rebuilt, saving enabled, and altering or deleting disabled. The defaults come after the
    ''' blanking loop so they are not wiped by it.
    ''' </summary>
    Private Sub LIMPAR_PAINEL1()
        '------------------------------------------------------------------------------------------------------------------------
        ''<        REMOVE OS "TEXT" DAS COMBOBOX E TEXTBOX DO PAINEL SUPERIOR
        For Each c As Control In Panel1.Controls
            ' Only the direct children of Panel1 are visited, so boxes inside a nested container
            ' in the panel keep their text.
            If TypeOf c Is TextBox Or TypeOf c Is ComboBox Then c.Text = ""
        Next
        TBoxNN.BackColor = Color.White
        LbNtViol.Visible = False
        TBoxBOVE.Text = "0,00"
        TBoxCorr.Text = "0,00"
        TBoxTDesp.Text = "0,00"
        CBoxDC2.Text = "C"
        LbControle.Text = "C"
        LbAviso3.Visible = False
        tbDGrid2.Clear()
        PREENCHER_DataGrid()
        btnSalvarNota.Enabled = True
        btnAlterar.Enabled = False
        btnDeletar.Enabled = False
        TBoxNN.Enabled = True
        TBDia.Enabled = True
        TBMes.Enabled = True
        LbPisca.Visible = False
        ' The year is not left blank like the other boxes; it goes back to AnoExerc, the same
        ' value CHECAR_A_DATA_DO_PREGAO restores.
        TBAno.Text = AnoExerc
        LbNumOP.Text = "0  Oper."
        ProgressBar1.Visible = False
    End Sub
#End Region

#Region "    Sub  -   KeyPressEvent  TBoxNN"
    ''' <summary>
    ''' The length test uses the text before the key is added, so with 8 characters a ninth is still
    ''' accepted; from 9 on only backspace (Chr(8)) passes, even when text is selected.
    ''' </summary>
    Private Sub TBoxNN_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles TBoxNN.KeyPress
        ''<       TBoxNN - NUMERO DA NOTA NO CORRETOR
        ''<       Aceita apenas numeros e letras e permite so 9 digitos
        If Len(TBoxNN.Text) < 9 Then
            If Not Char.IsLetterOrDigit(e.KeyChar) And e.KeyChar <> Chr(8) Then e.Handled = True : Exit Sub
            ' SelectedText inserts the uppercase letter at the caret, replacing any selection, and
            ' Handled stops the lowercase key from also being inserted; typing "a" gives "A".
            If Char.IsLower(e.KeyChar) Then TBoxNN.SelectedText = Char.ToUpper(e.KeyChar) : e.Handled = True
        Else
            If e.KeyChar <> Chr(8) Then e.Handled = True
        End If
    End Sub
#End Region

#Region "    Sub  -   Leave  TBoxNN"
    Private Sub TBoxNN_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBoxNN.Leave
        ' KeyPress does not see pasted text, so this pass through REMOVE_ACENTOS on leave also
        ' covers anything pasted into the box.
        TBoxNN.Text = REMOVE_ACENTOS(TBoxNN.Text)
    End Sub
#End Region

#Region "    Sub  -   KeypressEvent  TBoxVLiqNota"
    Private Sub TBoxVLiqNota_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles TBoxVLiqNota.KeyPress
        ''<       Cada nota TERÁ que ter algo digitado, mesmo que seja zero.
        ''<       TBoxVLiqNota - VALOR DE LIQUIDO DA NOTA COM DECIMAIS SEPARADOS POR VIRGULAS
        ''<       Aceita apenas numeros e ", "
        If Not Char.IsNumber(e.KeyChar) And e.KeyChar <> Chr(8) And e.KeyChar <> Chr(44) Then e.Handled = True : Exit Sub
        ' Chr(44) is the comma. A second one is refused whenever the text already holds one, even
        ' if that comma is selected and would be overwritten.
        If e.KeyChar = Chr(44) Then
            Dim a As String = TBoxVLiqNota.Text
            If InStr(a, Chr(44)) > 0 Then e.Handled = True : Exit Sub
        End If
    End Sub
#End Region

#Region "    Sub    -   TextChanged   TBoxVLiqNota"
    ''' <summary>
    ''' LbDifer shows TBcontrole minus the net value, e.g. "1500,00" and "1200,50" give "Diferença:
    ''' 299,50" under a comma-decimal culture, and a larger net value gives a negative result.
    ''' CBoxDC2 must be filled, but it does not enter the sum. If either number does not parse, the
    ''' label keeps its previous text.
    ''' </summary>
    Private Sub TBoxVLiqNota_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBoxVLiqNota.TextChanged
        ''<        Valida descasamento de saldo
        If TBcontrole.Text <> "" And TBoxVLiqNota.Text <> "" And CBoxDC2.Text <> "" Then
            If IsNumeric(TBcontrole.Text) And IsNumeric(TBoxVLiqNota.Text) Then
                LbDifer.Text = "Diferença: " & Format(CDbl(TBcontrole.Text) - (CDbl(TBoxVLiqNota.Text)), "###,###,##0.00")
            End If
        Else
            LbDifer.Text = "Diferença:"
        End If
    End Sub

    ''' <summary>
    ''' Same calculation as the net-value handler, so the label is also refreshed when the D/C
    ''' choice changes.
    ''' </summary>
    Private Sub CBoxDC2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBoxDC2.TextChanged
        ''<        Valida descasamento de saldo
        If TBcontrole.Text <> "" And TBoxVLiqNota.Text <> "" And CBoxDC2.Text <> "" Then
            If IsNumeric(TBcontrole.Text) And IsNumeric(TBoxVLiqNota.Text) Then
                LbDifer.Text = "Diferença: " & Format(CDbl(TBcontrole.Text) - (CDbl(TBoxVLiqNota.Text)), "###,###,##0.00")
            End If
        Else
            LbDifer.Text = "Diferença:"
        End If
    End Sub
#End Region

#Region "    Sub  -   Leave  TBoxVLiqNota"
    ''' <summary>
    ''' Normalises to two decimals, e.g. "1234,5" becomes "1.234,50". Anything that does not parse
    ''' becomes "0,00", so this field is never left empty.
    ''' </summary>
    Private Sub TBoxVLiqNota_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBoxVLiqNota.Leave
        If IsNumeric(TBoxVLiqNota.Text) Then
            TBoxVLiqNota.Text = CDec(TBoxVLiqNota.Text).ToString("N2")
        Else
            TBoxVLiqNota.Text = "0,00"
        End If
    End Sub
#End Region

#Region "    Sub  -  Key  CB D/C2"
    ''' <summary>
    ''' While the box is empty, only C, D (either case) or backspace pass. Once it holds a character
    ''' only backspace is accepted, so the text stays at most one letter long.
    ''' </summary>
    Private Sub CBoxDC2_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles CBoxDC2.KeyPress
        ''<       Aceita apenas D ou C
        If CBoxDC2.Text = "" Then
            If e.KeyChar <> Chr(8) And e.KeyChar <> "c" And e.KeyChar <> "d" And e.KeyChar <> "C" And e.KeyChar <> "D" Then e.Handled = True : Exit Sub
            If Char.IsLower(e.KeyChar) Then CBoxDC2.SelectedText = Char.ToUpper(e.KeyChar) : e.Handled = True
        Else
            If e.KeyChar <> Chr(8) Then e.Handled = True
        End If
    End Sub
#End Region

#Region "    Sub  -  MouseClick  CB D/C2"
    ''' <summary>
    ''' The list drops down on a click so a value can be picked with the mouse alone.
    ''' </summary>
    Private Sub CBoxDC2_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CBoxDC2.MouseClick
        ''<        Abre a combobox com um click
        CBoxDC2.DroppedDown = True
    End Sub
#End Region

#Region "    Sub  -  Key  IRRFcom"
    ''' <summary>
    ''' Same comma-decimal filter as the net value, with at most one comma.
    ''' </summary>
    Private Sub TBoxIRRFcom_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles TBoxIRRFcom.KeyPress
        ''<       TBoxIRRFcom - VALOR DO IRRF SOBRE A COMISSON COM DECIMAIS SEPARADOS POR VIRGULAS
        ''<       Aceita apenas numeros e ", "
        If Not Char.IsNumber(e.KeyChar) And e.KeyChar <> Chr(8) And e.KeyChar <> Chr(44) Then e.Handled = True : Exit Sub
        If e.KeyChar = Chr(44) Then
            Dim a As String = TBoxIRRFcom.Text
            If InStr(a, Chr(44)) > 0 Then e.Handled = True : Exit Sub
        End If
    End Sub
#End Region

#Region "    Sub   -   Leave  IRRFcom"
    ''' <summary>
    ''' Unparsable text becomes "0,00", as in the other note totals.
    ''' </summary>
    Private Sub TBoxIRRFcom_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBoxIRRFcom.Leave
        If IsNumeric(TBoxIRRFcom.Text) Then
            TBoxIRRFcom.Text = CDec(TBoxIRRFcom.Text).ToString("N2")
        Else
            TBoxIRRFcom.Text = "0,00"
        End If
    End Sub
#End Region

#Region "    Sub  -  Key  TBoxIRRFday"
    ''' <summary>
    ''' Same single-comma numeric filter as the other IRRF field.
    ''' </summary>
    Private Sub TBoxIRRFday_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles TBoxIRRFday.KeyPress
        ''<       TBoxIRRFday - VALOR DO IRRF DT-TRADE SOBRE AS OPERACOES COM DECIMAIS SEPARADOS POR VIRGULAS
        ''<       Aceita apenas numeros e ", "
        If Not Char.IsNumber(e.KeyChar) And e.KeyChar <> Chr(8) And e.KeyChar <> Chr(44) Then e.Handled = True : Exit Sub
        If e.KeyChar = Chr(44) Then
            Dim a As String = TBoxIRRFday.Text
            If InStr(a, Chr(44)) > 0 Then e.Handled = True : Exit Sub
        End If
    End Sub
#End Region

#Region "    Sub   -   Leave  TBoxIRRFday"
    ''' <summary>
    ''' Two-decimal formatting, with "0,00" as the fallback.
    ''' </summary>
    Private Sub TBoxIRRFday_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBoxIRRFday.Leave
        If IsNumeric(TBoxIRRFday.Text) Then
            TBoxIRRFday.Text = CDec(TBoxIRRFday.Text).ToString("N2")
        Else
            TBoxIRRFday.Text = "0,00"
        End If
    End Sub
#End Region

#Region "          Sub - Key  TBoxC/V"
    ''' <summary>
    ''' Accepts C or V in either case, uppercased. Unlike CBoxDC2 there is no length check, so the
    ''' user's selection handling decides what remains in the box.
    ''' </summary>
    Private Sub CBox_CV_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles CBox_CV.KeyPress
        ''<   C/V - CV do papel
        If e.KeyChar <> Chr(8) And e.KeyChar <> "c" And e.KeyChar <> "v" And e.KeyChar <> "C" And e.KeyChar <> "V" Then e.Handled = True : Exit Sub
        If Char.IsLower(e.KeyChar) Then CBox_CV.SelectedText = Char.ToUpper(e.KeyChar) : e.Handled = True
    End Sub
#End Region

#Region "    Sub  -   MouseClick   TBoxC/V"
    Private Sub CBox_CV_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CBox_CV.MouseClick
        CBox_CV.DroppedDown = True
    End Sub
#End Region

#Region "    Lost Focus  -  C/V"
    ''' <summary>
    ''' Derives the debit/credit side from the buy/sell choice: C gives "D" and V gives "C". Any
    ''' other text leaves TBoxDC unchanged.
    ''' </summary>
    Private Sub CBox_CV_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBox_CV.LostFocus
        If CBox_CV.Text = "C" Then
            TBoxDC.Text = "D"
        End If
        If CBox_CV.Text = "V" Then
            TBoxDC.Text = "C"
        End If
    End Sub
#End Region

#Region "    Sub   -   Mouse Hover  btnDica"
    ''' <summary>
    ''' The hint label is placed at a fixed point and brought to the front so it covers neighbouring
    ''' controls. MouseLeave hides it again.
    ''' </summary>
    Private Sub btnDica_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDica.MouseHover
        LbDica2.BringToFront()
        LbDica2.Location = New Point(323, 118)
        LbDica2.Visible = True
        LbDica2.Text = "Deixe a caixa ""Limpar os campos"" DESMARCADA, se você precisa inserir operações semelhantes em sequência; o programa adiciona uma operação, e já mantém os campos preenchidos para a próxima adição." & vbCrLf & vbCrLf & "Dica: Use as teclas de movimento  <-  (esquerda)   e    -> (direita)  para passar de um campo para outro."
        LbDica2.TextAlign = ContentAlignment.MiddleLeft
    End Sub
#End Region

#Region "    Sub  -   Mouse  Leave  btnDica"
    Private Sub btnDica_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDica.MouseLeave
        LbDica2.Visible = False
    End Sub
#End Region

#Region "    Sub  -  KeyPress  CB_TipoM"
    ''' <summary>
    ''' Only letters, space and backspace pass, with letters uppercased, so typed text can match the
    ''' uppercase names tested in CB_TipoM_Leave.
    ''' </summary>
    Private Sub CB_TipoM_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles CB_TipoM.KeyPress
        ''<        Define as letras com Maisculas
        If Not Char.IsLetter(e.KeyChar) And e.KeyChar <> Chr(8) And e.KeyChar <> Chr(32) Then e.Handled = True : Exit Sub
        If Char.IsLower(e.KeyChar) Then CB_TipoM.SelectedText = Char.ToUpper(e.KeyChar) : e.Handled = True
    End Sub
#End Region

#Region "    Sub    -      MouseClick      CB_TipoM"
    Private Sub CB_TipoM_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CB_TipoM.MouseClick
        ''<   Abre a combolist quando da um click
        CB_TipoM.DroppedDown = True
        LbAviso2.Visible = False
    End Sub
#End Region

#Region "    Sub  -   TextChanged  CB_TipoM"
    ''' <summary>
    ''' Any change of market type blanks the prazo, so a value chosen for the previous type does not
    ''' carry over. This also fires when CB_TipoM_Leave rewrites the text without accents.
    ''' </summary>
    Private Sub CB_TipoM_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CB_TipoM.TextChanged
        ''<        Zera o prazo do termo
        CB_Prazo.Text = ""
        LbAviso2.Visible = False
        LbAviso3.Visible = False
    End Sub
#End Region

#Region "    Sub  -  Leave  CB_TipoM"
    ''' <summary>
    ''' Only the seven listed names rebuild the lists. An unknown name shows a warning and leaves
    ''' the previous CB_Prazo and CB_ItemAt lists in place.
    ''' </summary>
    Private Sub CB_TipoM_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CB_TipoM.Leave
        ''<        Preenche o comboBox "Item Aten" com o mercado adequado.
        LbAviso2.Text = ""
        If CB_TipoM.Text = "" Then Exit Sub
        CB_TipoM.Text = REMOVE_ACENTOS(CB_TipoM.Text)
        If CB_TipoM.Text = "VISTA" Or CB_TipoM.Text = "OPCAO DE COMPRA" Or CB_TipoM.Text = "OPCAO DE VENDA" Or CB_TipoM.Text = "TERMO" Or CB_TipoM.Text = "FRACIONARIO" Or CB_TipoM.Text = "EXERC OPC COMPRA" Or CB_TipoM.Text = "EXERC OPC VENDA" Then
            ' ALIMENTA_COMBO_CB_ItemAt loops up to iCntIA, so it must be set to the current row
            ' count right before the call.
            iCntIA = tbItemAt.Rows.Count ''<< Vai ate o Max.Row abaixo
            ALIMENTA_COMBO_CB_ItemAt()
            ' For TERMO the day-trade side is preset to "C" and focus jumps to the prazo, which
            ' CB_Prazo_KeyPress then limits to digits.
            If CB_TipoM.Text = "TERMO" Then CB_Day.Text = "C" : CB_Prazo.Focus()
        Else
            LbAviso2.Visible = True
            LbAviso2.Text = "Selecione o Tipo de Mercado correto"
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds both lists from tbItemAt. For the two option types, CB_Prazo gets the sDExe dates
    ''' and CB_ItemAt gets column 2 of rows whose column 0 starts with "OPCAO". Every other accepted
    ''' type leaves CB_Prazo empty and gets the distinct column-2 values of the VISTA and TERMO
    ''' rows.
    ''' </summary>
    Private Sub ALIMENTA_COMBO_CB_ItemAt()
        Dim i, j As Integer : CB_Prazo.Items.Clear() : CB_ItemAt.Items.Clear()
        If CB_TipoM.Text = "OPCAO DE COMPRA" Or CB_TipoM.Text = "OPCAO DE VENDA" Then
            ' Reads sDExe(0) through sDExe(23), 24 entries, so sDExe must have at least 24
            ' elements.
            For i = 0 To 23
                CB_Prazo.Items.Add(sDExe(i))
            Next
            If iCntIA > 0 Then
                For i = 0 To iCntIA - 1
                    ' InStr is 1-based, so "= 1" means column 0 begins with "OPCAO". Call and put
                    ' rows both match, so both option types get the same item list.
                    If InStr(tbItemAt.Rows.Item(i).Item(0).ToString, "OPCAO") = 1 Then
                        CB_ItemAt.Items.Add(tbItemAt.Rows.Item(i).Item(2).ToString)
                    End If
                Next
            End If
        Else
            ' Clone copies only the columns of tbItemAt, giving an empty scratch table with the
            ' same schema.
            Dim tbAClon2 As New DataTable("tbAClon2") : tbAClon2 = tbItemAt.Clone() : tbAClon2.Clear()
            If iCntIA > 0 Then
                For j = 0 To iCntIA - 1
                    ' Only exact "VISTA" or "TERMO" in column 0 qualify. ItemArray copies the
                    ' row's values into the scratch table.
                    If tbItemAt.Rows.Item(j).Item(0).ToString = "VISTA" Or tbItemAt.Rows.Item(j).Item(0).ToString = "TERMO" Then tbAClon2.Rows.Add(tbItemAt.Rows.Item(j).ItemArray)
                Next
            End If

            ''<        Elimina os "Item.Ativo" duplicados em "tbAcion2". Cada "ITEM.ATIVO" só deve aparecer uma vez
            DGV.DataSource = tbAClon2
            ' A grid bound to a DataTable shows its DefaultView, so after this sort DGV.Rows come
            ' out in Item.Ativo order.
            tbAClon2.DefaultView.Sort = "Item.Ativo ASC" '''<      ordena
            ' The grid count can include the blank new-row placeholder, which the IsNewRow test
            ' skips.
            Dim sAte As String = "" : Dim iCntObs As Integer = DGV.Rows.Count
            For i = 0 To iCntObs - 1
                If Not DGV.Rows(i).IsNewRow Then
                    ' Each value is compared only with the previous one, which removes repeats
                    ' only when equal values are adjacent. The sort is meant to provide that: the
                    ' sequence A, A, B adds A and B.
                    If sAte <> DGV.Rows(i).Cells(2).Value.ToString Then
                        sAte = DGV.Rows(i).Cells(2).Value.ToString
                        CB_ItemAt.Items.Add(sAte)
                    End If
                End If
            Next
            ' The rows are dropped once the list is built, and DGV stays bound to the now empty
            ' scratch table.
            tbAClon2.Clear()   ''<< Limpar porque é uma tabela do "KLA" apenas para esta funçao.
        End If
    End Sub
#End Region

#Region "    Sub  -  Key  CB_Prazo"
    ''' <summary>
    ''' Keys are filtered by market type. TERMO allows digits and backspace and shows the expected
    ''' range in days. All other types refuse every key, including backspace, so an option date can
    ''' only be picked from the list.
    ''' </summary>
    Private Sub CB_Prazo_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles CB_Prazo.KeyPress
        ''<    Se o "Tipo de Mercado = TERMO" o campo Prazo só aceita números  
        If CB_TipoM.Text = "TERMO" Then
            If Not Char.IsNumber(e.KeyChar) And e.KeyChar <> Chr(8) Then e.Handled = True : LbAviso1.Visible = True : LbAviso1.Text = "Prazo do Termo em DIAS - entre 10 e 365"
        Else
            ''<   Senão, o campo Prazo só abre para as opcoes
            If CB_TipoM.Text = "VISTA" Or CB_TipoM.Text = "FRACIONARIO" Or InStr(CB_TipoM.Text, "EXERC") = 1 Then
                ' InStr(..., "EXERC") = 1 covers both exercise types by their prefix.
                e.Handled = True : LbAviso1.Visible = True : LbAviso1.Text = "Neste tipo de mercado não preencha este campo"
            ElseIf InStr(CB_TipoM.Text, "OPCAO") = 1 Then
                e.Handled = True : LbAviso1.Visible = True : LbAviso1.Text = "Selecione a Data de Vencimento da Opção"
            Else
                ' With no recognised type, focus is sent back to CB_TipoM and its warning is
                ' shown.
                e.Handled = True : CB_TipoM.Focus()
                LbAviso2.Visible = True
                LbAviso2.Text = "Selecione o Tipo de Mercado correto"
            End If
        End If
    End Sub
#End Region

#Region "    Sub   -   LostFocus   CB_Prazo"
    ''' <summary>
    ''' Clears whatever hint the KeyPress handler left behind.
    ''' </summary>
    Private Sub CB_Prazo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CB_Prazo.LostFocus
        ''<    Apaga a mensagem
        LbAviso1.Text = "" : LbAviso1.Visible = False
    End Sub
#End Region

#Region "    Sub   -   MouseClick   CB_Prazo"
    Private Sub CB_Prazo_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CB_Prazo.MouseClick
        ''<   Abre a combolist quando dá um click
        CB_Prazo.DroppedDown = True : Exit Sub
    End Sub
#End Region

#Region "    Sub  -  Key   CB_ItemAt"
    ''' <summary>
    ''' Letters, digits, space and backspace pass, uppercased, matching the uppercase item names in
    ''' the list.
    ''' </summary>
    Private Sub CB_ItemAt_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles CB_ItemAt.KeyPress
        ''<        Define as letras em Maisculas
        If Not Char.IsLetterOrDigit(e.KeyChar) And e.KeyChar <> Chr(8) And e.KeyChar <> Chr(32) Then e.Handled = True : Exit Sub
        If Char.IsLower(e.KeyChar) Then CB_ItemAt.SelectedText = Char.ToUpper(e.KeyChar) : e.Handled = True
    End Sub
#End Region

#Region "    Sub   -   MouseClick   CB_ItemAt"
    ''' <summary>
    ''' The list opens only when one of the seven market types is set. Otherwise a warning asks for
    ''' the type first.
    ''' </summary>
    Private Sub CB_ItemAt_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CB_ItemAt.MouseClick

        ''<   Abre a combolist com um click.
        LbAviso2.Visible = False
        LbAviso3.Visible = False
        If CB_TipoM.Text = "VISTA" Or CB_TipoM.Text = "FRACIONARIO" Or CB_TipoM.Text = "OPCAO DE COMPRA" Or CB_TipoM.Text = "OPCAO DE VENDA" Or CB_TipoM.Text = "TERMO" Or CB_TipoM.Text = "EXERC OPC COMPRA" Or CB_TipoM.Text = "EXERC OPC VENDA" Then
            CB_ItemAt.DroppedDown = True : Exit Sub
        Else
            LbAviso2.Visible = True
            LbAviso2.Text = "Selecione o Tipo de Mercado correto"
            Exit Sub
        End If
    End Sub
#End Region

#Region "    Sub   -   TextChanged   CB_ItemAt"
    ''' <summary>
    ''' Clearing the item hides the "new item" notice. Other text changes leave it as it was.
    ''' </summary>
    Private Sub CB_ItemAt_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CB_ItemAt.TextChanged
        If CB_ItemAt.Text = "" Then LbAviso3.Visible = False : Exit Sub
    End Sub
#End Region

#Region "    Sub   -   Leave   CB_ItemAt"
    ''' <summary>
    ''' Text not found in the list is flagged as a new item to be created on save. With an empty
    ''' list, any text counts as new.
    ''' </summary>
    Private Sub CB_ItemAt_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CB_ItemAt.Leave
        ''<   Quando "ItemAte" é NOVO, mostra na tela que está para ser criado.
        If CB_ItemAt.Text = "" Then Exit Sub
        If CB_TipoM.Text = "VISTA" Or CB_TipoM.Text = "OPCAO DE COMPRA" Or CB_TipoM.Text = "OPCAO DE VENDA" Or CB_TipoM.Text = "TERMO" Or CB_TipoM.Text = "FRACIONARIO" Or CB_TipoM.Text = "EXERC OPC COMPRA" Or CB_TipoM.Text = "EXERC OPC VENDA" Then
            Dim p As Integer = CB_ItemAt.Items.Count
            If p = 0 Then
                LbAviso3.Visible = True : LbAviso3.Text = "Item NOVO - Será incluido quando ""Salvar esta nota"""
            Else
                Dim Add As String = "nao"
                For i = 0 To p - 1
                    ' Match is on the whole text against each list entry's string. The first hit
                    ' marks the item as existing.
                    If CB_ItemAt.Text = CB_ItemAt.Items.Item(i).ToString Then Add = "sim" : Exit For
                Next
                If Add = "nao" Then LbAviso3.Visible = True : LbAviso3.Text = "Item NOVO - Será incluido quando ""Salvar esta nota"""
            End If
        End If
        ' Checked after the list test and with any non-empty type, so for text such as "O ABC"
        ' this message replaces the "new item" one.
        If CB_TipoM.Text <> "" AndAlso Strings.Left(CB_ItemAt.Text, 2) = "O " Then LbAviso3.Visible = True : LbAviso3.Text = """O  """ & " é exclusivo para Opções do Mercado Futuro" : Exit Sub
    End Sub
#End Region

#Region "    Sub  -  Key  CB_Day"
    ''' <summary>
    ''' Day-trade side: only C, D or backspace pass, with letters uppercased.
    ''' </summary>
    Private Sub CB_Day_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles CB_Day.KeyPress
        ''<    "CB_Day" - C/D Day Trade ponta da operacao.
        If e.KeyChar <> Chr(8) And e.KeyChar <> "c" And e.KeyChar <> "d" And e.KeyChar <> "C" And e.KeyChar <> "D" Then e.Handled = True : Exit Sub
        If Char.IsLower(e.KeyChar) Then CB_Day.SelectedText = Char.ToUpper(e.KeyChar) : e.Handled = True
    End Sub
#End Region

#Region "    Sub  -   MouseClick  CB_Day"
    Private Sub CB_Day_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CB_Day.MouseClick
        CB_Day.DroppedDown = True
    End Sub
#End Region

#Region "    Sub  -  Key  Quant."
    ''' <summary>
    ''' Digits only. Group separators are added later by the LostFocus handler.
    ''' </summary>
    Private Sub TB_Quant_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles TB_Quant.KeyPress
        ''<        "TextBox Q" - só aceita numeros.
        If Not Char.IsNumber(e.KeyChar) And e.KeyChar <> Chr(8) Then
            e.Handled = True
        End If
    End Sub
#End Region

#Region "    Sub  -   LostFocus   TB_Quant"
    ''' <summary>
    ''' Zero or unparsable text empties the box. Otherwise group separators are added, e.g. "1500"
    ''' becomes "1.500" under a dot-grouping culture.
    ''' </summary>
    Private Sub TB_Quant_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TB_Quant.LostFocus
        If IsNumeric(TB_Quant.Text) Then
            Dim valor As Double = CDbl(TB_Quant.Text)
            If valor = 0 Then
                TB_Quant.Text = ""
            Else : TB_Quant.Text = Format(valor, "###,###,##0")
            End If
        Else
            TB_Quant.Text = ""
        End If
    End Sub
#End Region

#Region "    Sub  -  Key  Valor"
    Private Sub TB_OpAju_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles TB_OpAju.KeyPress
        ''<       "TB_OpAju" - VALOR DA OPERACAO. 
        ''<       Aceita apenas numeros e ", "
        If Not Char.IsNumber(e.KeyChar) And e.KeyChar <> Chr(8) And e.KeyChar <> Chr(44) Then e.Handled = True
        If e.KeyChar = Chr(44) Then
            Dim a As String = TB_OpAju.Text
            If InStr(a, Chr(44)) > 0 Then e.Handled = True
        End If
    End Sub
#End Region

#Region "    Sub  -  LostFocus TB_OpAju"
    ''' <summary>
    ''' Unlike the note totals, text that does not parse is blanked rather than set to "0,00".
    ''' </summary>
    Private Sub TB_OpAju_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TB_OpAju.LostFocus
        ''<       Garante que pelo menos um zero e uma casa decimal saiam quando o objeto fica sem focus.
        If IsNumeric(TB_OpAju.Text) Then
            TB_OpAju.Text = CDec(TB_OpAju.Text).ToString("N2")
        Else
            TB_OpAju.Text = ""
        End If
    End Sub
#End Region

#Region "    Function - CHECAR_A_DATA_DO_PREGAO"
    ''' <summary>
    ''' Joins day, month and year with "/" and passes the result to VERIFICAR_DATA. On the sentinel
    ''' "data invalida" it clears the day and month, restores the year, refocuses the day box and
    ''' empties sDtPregao. The string is returned either way, so callers must compare it with the
    ''' sentinel themselves.
    ''' </summary>
    Private Function CHECAR_A_DATA_DO_PREGAO() As String
        ''<        Pega o preenchimento dos TB sobre a data (dia mes e ano)
        ''<        Chama a função que verifica se é data valida e retorna o padrao "Brasil"
        Dim sData3 As String = VERIFICAR_DATA(TBDia.Text & "/" & TBMes.Text & "/" & TBAno.Text)
        If sData3 = "data invalida" Then
            TBDia.Text = "" : TBMes.Text = ""
            TBAno.Text = AnoExerc
            TBDia.Enabled = True : TBMes.Enabled = True
            TBDia.Focus()
            sDtPregao = ""
        End If
        Return sData3
    End Function
#End Region

#Region "    Sub   -   GotFocus   btnAdicionar"
    ''' <summary>
    ''' Lime marks keyboard focus on the button, and LostFocus restores the system colour.
    ''' </summary>
    Private Sub btnAdicionar_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdicionar.GotFocus
        btnAdicionar.BackColor = Color.Lime
    End Sub
#End Region

#Region "    Sub   -   LostFocus   btnAdicionar"
    Private Sub btnAdicionar_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdicionar.LostFocus
        btnAdicionar.BackColor = SystemColors.Control
    End Sub
#End Region

#Region "    Sub  -   Click  -  botao  Adicionar"
    ''' <summary>
    ''' The eight fields are copied before ADICIONAR_OPERACAO runs, so the copy holds the values as
    ''' they were at the click. CBLimparCampos_CheckedChanged restores from this copy.
    ''' </summary>
    Private Sub btnAdicionar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdicionar.Click

        s_CV = CBox_CV.Text
        s_Tipo = CB_TipoM.Text
        s_Prazo = CB_Prazo.Text
        s_Item = CB_ItemAt.Text
        s_Day = CB_Day.Text
        s_Qtd = TB_Quant.Text
        s_Vlr = TB_OpAju.Text
        s_DC = TBoxDC.Text

        ADICIONAR_OPERACAO()
    End Sub
#End Region

#Region "    Sub  -  CheckedChanged   CBLimpar  campos"
    ''' <summary>
    ''' Checked clears the operation panel through LIMPAR_OPERACAO. Unchecked writes back the copy
    ''' from the last Adicionar click, or the fields' initial values if none has happened yet.
    ''' </summary>
    Private Sub CBLimparCampos_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBLimparCampos.CheckedChanged
        If CBLimparCampos.Checked = True Then
            LIMPAR_OPERACAO()  '''<      remove os valores do painel2
        Else ''''<   else      volta  com  1o.valor
            CBox_CV.Text = s_CV
            ' The type must be restored before the prazo: its TextChanged handler blanks CB_Prazo,
            ' so the reverse order would lose the restored prazo.
            CB_TipoM.Text = s_Tipo
            CB_Prazo.Text = s_Prazo
            CB_ItemAt.Text = s_Item
            CB_Day.Text = s_Day
            TB_Quant.Text = s_Qtd
            TB_OpAju.Text = s_Vlr
            TBoxDC.Text = s_DC
        End If
    End Sub

#End Region

End Class
