' Restricts and formats the entries in a brokerage note's closing section, keeps two running
' totals up to date, and shows hover help. KeyPress handlers filter keystrokes, and Leave handlers
' rewrite numeric boxes with two decimals. TextChanged on any expense field reruns TOTAL_DESPESAS,
' which writes TBoxTDesp. TBoxTDesp's own TextChanged, like the other closing fields, reruns
' VALOR_LIQ_DA_NOTA, which fills TBcontrole, LbControle, CBoxDC2 and LbDifer and then calls
' VER_TOTAL_DOS_CUSTOS_DA_NOTA. All hover help shares the single label LbD, which each hover moves
' and rewrites and each MouseLeave hides.
Imports System.Windows.Forms


Partial Public Class F3NCorretagem
    Inherits System.Windows.Forms.Form

#Region "CBoxDC3_DC6 KeyPress"

    ''' <summary>
    ''' While the combo is empty, only backspace and c/d in either case get through. Once it holds a
    ''' character, every key except backspace is swallowed, so typing can leave at most one letter,
    ''' "C" or "D".
    ''' </summary>
    Private Sub CBoxDC3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CBoxDC3.KeyPress
        If CBoxDC3.Text = "" Then
            If e.KeyChar <> vbBack And e.KeyChar <> "c" _
            And e.KeyChar <> "d" And e.KeyChar <> "C" And e.KeyChar <> "D" Then
                e.Handled = True
            Else
                ' A lowercase key is inserted as its uppercase form through SelectedText, and the
                ' original keystroke is marked handled so it isn't inserted too. For example,
                ' typing "d" leaves "D" in the box, which is the exact value the calculations
                ' compare against.
                If Char.IsLower(e.KeyChar) Then
                    CBoxDC3.SelectedText = Char.ToUpper(e.KeyChar)
                    e.Handled = True
                End If
            End If
        Else
            ' Backspace stays allowed so the single letter can be erased, which returns the box to
            ' the empty-state rules above.
            If e.KeyChar <> vbBack Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clicking opens the list, so the value can be picked with the mouse instead of typed under
    ''' the key filter.
    ''' </summary>
    Private Sub CBoxDC3_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CBoxDC3.MouseClick
        CBoxDC3.DroppedDown = True
    End Sub

    ''' <summary>
    ''' Same C/D rules as CBoxDC3. TOTAL_DESPESAS reads this box to decide whether "Outras" is
    ''' subtracted (D) or added (C).
    ''' </summary>
    Private Sub CBoxDC6_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CBoxDC6.KeyPress
        If CBoxDC6.Text = "" Then
            If e.KeyChar <> vbBack And e.KeyChar <> "c" _
            And e.KeyChar <> "d" And e.KeyChar <> "C" And e.KeyChar <> "D" Then
                e.Handled = True
            Else
                If Char.IsLower(e.KeyChar) Then
                    CBoxDC6.SelectedText = Char.ToUpper(e.KeyChar)
                    e.Handled = True
                End If
            End If
        Else
            If e.KeyChar <> vbBack Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub CBoxDC6_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CBoxDC6.MouseClick
        CBoxDC6.DroppedDown = True
    End Sub

    ''' <summary>
    ''' Like CBoxDC3 but accepts only d/D. TOTAL_DESPESAS subtracts ISS only when this box reads
    ''' "D", so an empty box leaves ISS out of the expense total.
    ''' </summary>
    Private Sub CBoxD4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CBoxD4.KeyPress
        If CBoxD4.Text = "" Then
            If e.KeyChar <> vbBack And e.KeyChar <> "d" And e.KeyChar <> "D" Then
                e.Handled = True
            Else
                If Char.IsLower(e.KeyChar) Then
                    CBoxD4.SelectedText = Char.ToUpper(e.KeyChar)
                    e.Handled = True
                End If
            End If
        Else
            If e.KeyChar <> vbBack Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub CBoxD4_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CBoxD4.MouseClick
        CBoxD4.DroppedDown = True
    End Sub

    ''' <summary>
    ''' Only d/D accepted. The IRRFcom amount enters TOTAL_DESPESAS only when this box reads exactly
    ''' "D".
    ''' </summary>
    Private Sub CBoxD5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CBoxD5.KeyPress
        If CBoxD5.Text = "" Then
            If e.KeyChar <> vbBack And e.KeyChar <> "d" And e.KeyChar <> "D" Then
                e.Handled = True
            Else
                If Char.IsLower(e.KeyChar) Then
                    CBoxD5.SelectedText = Char.ToUpper(e.KeyChar)
                    e.Handled = True
                End If
            End If
        Else
            If e.KeyChar <> vbBack Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub CBoxD5_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CBoxD5.MouseClick
        CBoxD5.DroppedDown = True
    End Sub

    ''' <summary>
    ''' Only d/D accepted. VALOR_LIQ_DA_NOTA subtracts TBoxIRRFday only when this box reads "D".
    ''' </summary>
    Private Sub CBoxD7_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CBoxD7.KeyPress
        If CBoxD7.Text = "" Then
            If e.KeyChar <> vbBack And e.KeyChar <> "d" And e.KeyChar <> "D" Then
                e.Handled = True
            Else
                If Char.IsLower(e.KeyChar) Then
                    CBoxD7.SelectedText = Char.ToUpper(e.KeyChar)
                    e.Handled = True
                End If
            End If
        Else
            If e.KeyChar <> vbBack Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub CBoxD7_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CBoxD7.MouseClick
        CBoxD7.DroppedDown = True
    End Sub

#End Region

#Region "TBoxes-Check Ponto"

    ''' <summary>
    ''' Allows digits, backspace and one comma as the decimal separator. A comma is rejected
    ''' whenever the current text already contains one, wherever it sits.
    ''' </summary>
    Private Sub TBoxCBLC_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TBoxCBLC.KeyPress
        If Not Char.IsNumber(e.KeyChar) And e.KeyChar <> vbBack And e.KeyChar <> "," Then
            e.Handled = True
        Else
            If e.KeyChar = ","c Then
                Dim str As String
                str = TBoxCBLC.Text
                If InStr(str, ",") > 0 Then
                    e.Handled = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Leave rewrites any numeric text with the "N2" format of the current culture. Under a culture
    ''' with comma decimals, "1234,5" becomes "1.234,50". Non-numeric text is cleared, and because
    ''' VALOR_LIQ_DA_NOTA needs this box non-empty, clearing it blanks the control outputs.
    ''' </summary>
    Private Sub TBoxCBLC_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBoxCBLC.Leave
        If IsNumeric(TBoxCBLC.Text) Then
            TBoxCBLC.Text = CDec(TBoxCBLC.Text).ToString("N2")
        Else
            TBoxCBLC.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Same one-comma numeric filter as TBoxCBLC.
    ''' </summary>
    Private Sub TBoxBOVE_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TBoxBOVE.KeyPress
        If Not Char.IsNumber(e.KeyChar) And e.KeyChar <> vbBack And e.KeyChar <> "," Then
            e.Handled = True
        Else
            If e.KeyChar = ","c Then
                Dim str As String
                str = TBoxBOVE.Text
                If InStr(str, ",") > 0 Then
                    e.Handled = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Unlike TBoxCBLC, an invalid or empty entry falls back to "0,00". This keeps the box
    ''' non-empty, so VALOR_LIQ_DA_NOTA can still compute.
    ''' </summary>
    Private Sub TBoxBOVE_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBoxBOVE.Leave
        If IsNumeric(TBoxBOVE.Text) Then
            TBoxBOVE.Text = CDec(TBoxBOVE.Text).ToString("N2")
        Else
            TBoxBOVE.Text = "0,00"
        End If
    End Sub

    ''' <summary>
    ''' Same numeric filter; this box holds the one amount TOTAL_DESPESAS always requires.
    ''' </summary>
    Private Sub TBoxCorr_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TBoxCorr.KeyPress
        If Not Char.IsNumber(e.KeyChar) And e.KeyChar <> vbBack And e.KeyChar <> "," Then
            e.Handled = True
        Else
            If e.KeyChar = ","c Then
                Dim str As String
                str = TBoxCorr.Text
                If InStr(str, ",") > 0 Then
                    e.Handled = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The "0,00" fallback means TOTAL_DESPESAS still produces a total after an invalid entry,
    ''' instead of blanking TBoxTDesp.
    ''' </summary>
    Private Sub TBoxCorr_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBoxCorr.Leave
        If IsNumeric(TBoxCorr.Text) Then
            TBoxCorr.Text = CDec(TBoxCorr.Text).ToString("N2")
        Else
            TBoxCorr.Text = "0,00"
        End If
    End Sub

    ''' <summary>
    ''' Same one-comma numeric filter as the other amount boxes.
    ''' </summary>
    Private Sub TBoxISS_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TBoxISS.KeyPress
        If Not Char.IsNumber(e.KeyChar) And e.KeyChar <> vbBack And e.KeyChar <> "," Then
            e.Handled = True
        Else
            If e.KeyChar = ","c Then
                Dim str As String
                str = TBoxISS.Text
                If InStr(str, ",") > 0 Then
                    e.Handled = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reformatting changes Text, which fires TBoxISS_TextChanged and reruns TOTAL_DESPESAS with
    ''' the normalized value.
    ''' </summary>
    Private Sub TBoxISS_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBoxISS.Leave
        If IsNumeric(TBoxISS.Text) Then
            TBoxISS.Text = CDec(TBoxISS.Text).ToString("N2")
        Else
            TBoxISS.Text = "0,00"
        End If
    End Sub

    ''' <summary>
    ''' Same numeric filter. The comma-only rule means no minus sign can be typed, so a credit here
    ''' is expressed through CBoxDC6 = "C".
    ''' </summary>
    Private Sub TBoxOutras_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TBoxOutras.KeyPress
        If Not Char.IsNumber(e.KeyChar) And e.KeyChar <> vbBack And e.KeyChar <> "," Then
            e.Handled = True
        Else
            If e.KeyChar = ","c Then
                Dim str As String
                str = TBoxOutras.Text
                If InStr(str, ",") > 0 Then
                    e.Handled = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Invalid text becomes "0,00", so "Outras" then contributes nothing to the expense total.
    ''' </summary>
    Private Sub TBoxOutras_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBoxOutras.Leave
        If IsNumeric(TBoxOutras.Text) Then
            TBoxOutras.Text = CDec(TBoxOutras.Text).ToString("N2")
        Else
            TBoxOutras.Text = "0,00"
        End If
    End Sub

#End Region

#Region "TOTAL_DESPESAS"

    ''' <summary>
    ''' Builds the expense total as a signed sum starting from zero. Brokerage is always debited,
    ''' ISS and IRRFcom are debited only when their combos read "D", and "Outras" is debited on "D",
    ''' credited on "C", and ignored otherwise. Empty or non-numeric brokerage blanks TBoxTDesp,
    ''' which then makes VALOR_LIQ_DA_NOTA clear its outputs.
    ''' </summary>
    Private Sub TOTAL_DESPESAS()
        If TBoxCorr.Text = "" Or Not IsNumeric(TBoxCorr.Text) Then
            TBoxTDesp.Text = ""
        Else
            Dim TOTAL As Double = 0
            ' Subtracting a String from a Double relies on implicit conversion, so the text is
            ' parsed as a number using the current culture.
            TOTAL = TOTAL - TBoxCorr.Text
            If Not TBoxISS.Text = "" Then
                If IsNumeric(TBoxISS.Text) Then
                    If CBoxD4.Text = "D" Then
                        TOTAL = TOTAL - TBoxISS.Text
                    End If
                End If
            End If
            ' IRRFcom has no KeyPress or Leave handler here, so its text is checked with IsNumeric
            ' before it is used.
            If Not TBoxIRRFcom.Text = "" Then
                If IsNumeric(TBoxIRRFcom.Text) Then
                    If CBoxD5.Text = "D" Then
                        TOTAL = TOTAL - TBoxIRRFcom.Text
                    End If
                End If
            End If
            If Not TBoxOutras.Text = "" Then
                If IsNumeric(TBoxOutras.Text) Then
                    If CBoxDC6.Text = "D" Then
                        TOTAL = TOTAL - TBoxOutras.Text
                    ElseIf CBoxDC6.Text = "C" Then
                        TOTAL = TOTAL + TBoxOutras.Text
                    End If
                End If
            End If
            ' The sum is negated so debits display as a positive expense. For example, with Corr
            ' 10,00, ISS 0,50 D and Outras 0,20 C, TOTAL is -10 - 0,5 + 0,2 = -10,3, shown as
            ' "10,30". If credits exceed debits, the result shows a minus sign.
            TBoxTDesp.Text = Format((-1 * TOTAL), "###,###,##0.00")
        End If
    End Sub

    ''' <summary>
    ''' Each input of the expense total, including the D/C combos, reruns TOTAL_DESPESAS so
    ''' TBoxTDesp always reflects the current fields.
    ''' </summary>
    Private Sub TBoxCorr_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBoxCorr.TextChanged
        TOTAL_DESPESAS()
    End Sub

    Private Sub TBoxISS_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBoxISS.TextChanged
        TOTAL_DESPESAS()
    End Sub

    Private Sub CBoxD4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBoxD4.TextChanged
        TOTAL_DESPESAS()
    End Sub

    Private Sub TBoxIRRFcom_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBoxIRRFcom.TextChanged
        TOTAL_DESPESAS()
    End Sub

    Private Sub CBoxD5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBoxD5.TextChanged
        TOTAL_DESPESAS()
    End Sub

    Private Sub TBoxOutras_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBoxOutras.TextChanged
        TOTAL_DESPESAS()
    End Sub

    Private Sub CBoxDC6_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBoxDC6.TextChanged
        TOTAL_DESPESAS()
    End Sub

#End Region

#Region "VALOR_LIQ_DA_NOTA E Controle"

    ''' <summary>
    ''' Requires CBLC, its D/C flag, Bovespa and the expense total all to be non-empty. Otherwise it
    ''' clears the control value, its D/C markers and the difference text. The net value is CBLC
    ''' (credited unless the flag is "D"), minus Bovespa, minus IRRFday when CBoxD7 is "D", minus
    ''' the expense total.
    ''' </summary>
    Private Sub VALOR_LIQ_DA_NOTA()
        If TBoxCBLC.Text = "" Or CBoxDC3.Text = "" Or TBoxBOVE.Text = "" Or TBoxTDesp.Text = "" Then
            TBcontrole.Text = ""
            LbControle.Text = ""
            CBoxDC2.Text = ""
            LbDifer.Text = "Diferença:"
        Else
            Dim TOTAL As Double = 0
            If IsNumeric(TBoxCBLC.Text) Then
                ' Any flag other than "D", including "C", counts as a credit.
                If CBoxDC3.Text = "D" Then
                    TOTAL = TOTAL - TBoxCBLC.Text
                Else
                    TOTAL = TOTAL + TBoxCBLC.Text
                End If
            End If
            If IsNumeric(TBoxBOVE.Text) Then
                TOTAL = TOTAL - TBoxBOVE.Text
            End If
            ' The IRRFday amount is tested with IsNumeric before use, because no handler shown
            ' here filters or reformats that box.
            If Not TBoxIRRFday.Text = "" And IsNumeric(TBoxIRRFday.Text) Then
                If CBoxD7.Text = "D" Then
                    TOTAL = TOTAL - TBoxIRRFday.Text
                End If
            End If
            ' TBoxTDesp holds a positive expense figure, so subtracting it charges the expenses.
            ' It is not checked with IsNumeric, so it must hold text that converts to a number, as
            ' TOTAL_DESPESAS writes. Example: CBLC 1.000,00 C, Bovespa 0,30, IRRFday 0,05 D and
            ' expenses 10,30 give 989,35.
            TOTAL = TOTAL - TBoxTDesp.Text

            ' The sign picks the flag and the magnitude is displayed, so zero counts as "C".
            ' CBoxDC2 mirrors LbControle.
            If TOTAL < 0 Then
                TBcontrole.Text = Format((-1 * TOTAL), "###,###,##0.00")
                LbControle.Text = "D"
                CBoxDC2.Text = "D"
            Else
                TBcontrole.Text = Format(TOTAL, "###,###,##0.00")
                LbControle.Text = "C"
                CBoxDC2.Text = "C"
            End If

            ' The difference subtracts the typed net value from the computed magnitude, ignoring
            ' D/C. For example, 989,35 computed against 989,30 typed shows "Diferença: 0,05". If
            ' the typed value is non-numeric, LbDifer keeps its previous text.
            If Not TBcontrole.Text = "" And Not TBoxVLiqNota.Text = "" And Not CBoxDC2.Text = "" Then
                If IsNumeric(TBoxVLiqNota.Text) Then
                    LbDifer.Text = "Diferença: " & Format((TBcontrole.Text) - (TBoxVLiqNota.Text), "###,###,##0.00")
                End If
            Else
                LbDifer.Text = "Diferença:"
            End If

            ' Reached only when all four required fields are filled; the clearing branch never
            ' calls it.
            VER_TOTAL_DOS_CUSTOS_DA_NOTA()

        End If
    End Sub

    ''' <summary>
    ''' Every input of the net value recomputes it on each change, so the control figures track
    ''' typing keystroke by keystroke.
    ''' </summary>
    Private Sub TBoxCBLC_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBoxCBLC.TextChanged
        VALOR_LIQ_DA_NOTA()
    End Sub

    ''' <summary>
    ''' Also bound to Leave, so leaving the combo recomputes even when its text did not change.
    ''' </summary>
    Private Sub CBoxDC3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBoxDC3.TextChanged, CBoxDC3.Leave
        VALOR_LIQ_DA_NOTA()
    End Sub

    Private Sub TBoxBOVE_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBoxBOVE.TextChanged
        VALOR_LIQ_DA_NOTA()
    End Sub

    Private Sub TBoxIRRFday_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBoxIRRFday.TextChanged
        VALOR_LIQ_DA_NOTA()
    End Sub

    Private Sub CBoxD7_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBoxD7.TextChanged
        VALOR_LIQ_DA_NOTA()
    End Sub

    ''' <summary>
    ''' TOTAL_DESPESAS writes TBoxTDesp, and that change lands here. This is how an edit to any
    ''' expense field propagates into the net value.
    ''' </summary>
    Private Sub TBoxTDesp_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBoxTDesp.TextChanged
        VALOR_LIQ_DA_NOTA()
    End Sub

#End Region

#Region "BTN_MOUSE...Label Explica..."

    ''' <summary>
    ''' LbD is the single shared help label. Each hover brings it to the front, moves it next to the
    ''' button, replaces its text and alignment, and shows it, so only one explanation is ever
    ''' visible.
    ''' </summary>
    Private Sub btnCBLC_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCBLC.MouseHover
        LbD.BringToFront()
        LbD.Location = New Point(8, 374)
        LbD.Text = "Total CBLC  -  é também conhecido por ""Total A""" & vbCrLf & _
        "   é o Valor Líquido menos tx. liquidação e de registro" & vbCrLf & vbCrLf & _
        "Total Bovespa / Soma  -  também conhecido por ""Total B""" & vbCrLf & _
        "   é a soma de: Tx de Termo/Opção + Tx ANA + Emolumentos"
        LbD.TextAlign = ContentAlignment.MiddleLeft
        LbD.Visible = True
    End Sub

    ''' <summary>
    ''' Hiding on leave is the only cleanup, since the next hover overwrites position, text and
    ''' alignment anyway.
    ''' </summary>
    Private Sub btnCBLC_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCBLC.MouseLeave
        LbD.Visible = False
    End Sub

    ''' <summary>
    ''' Explains when the "D" flags should be set, which matters because those flags decide whether
    ''' an amount enters the totals above.
    ''' </summary>
    Private Sub btnSEL_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSEL.MouseHover
        LbD.BringToFront()
        LbD.Location = New Point(8, 310)
        LbD.Text = "Selecione  ""D""  -  para Débito, SOMENTE SE ..." & vbCrLf & vbCrLf & _
        "... a taxa ou a despesa em questão estiver efetivamente descontada no ""Valor líquido da nota"", na sua nota de corretagem." & vbCrLf & vbCrLf & _
        "Se o valor não estiver descontado, não coloque o ""D""."
        LbD.TextAlign = ContentAlignment.MiddleCenter
        LbD.Visible = True
    End Sub

    Private Sub btnSEL_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSEL.MouseLeave
        LbD.Visible = False
    End Sub

    ''' <summary>
    ''' Shown higher on the form (200, 70) than the other help, near the button it describes.
    ''' </summary>
    Private Sub btnVerde_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnVerde.MouseHover
        LbD.BringToFront()
        LbD.Location = New Point(200, 70)
        LbD.Text = "Salvar esta nota SOMENTE SE ..." & vbCrLf & vbCrLf & _
        "... os valores nos campos com a cor VERDE estiverem IGUAIS " & vbCrLf & _
        "aos valores impressos na nota de corretagem."
        LbD.TextAlign = ContentAlignment.MiddleCenter
        LbD.Visible = True
    End Sub

    Private Sub btnVerde_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnVerde.MouseLeave
        LbD.Visible = False
    End Sub

    ''' <summary>
    ''' Shares position (416, 240) with btnCustos and btnDifer, so their help texts appear in the
    ''' same spot.
    ''' </summary>
    Private Sub btnAlt_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAlt.MouseHover
        LbD.BringToFront()
        LbD.Location = New Point(416, 240)
        LbD.Text = "Para ALTERAR alguma operação:" & vbCrLf & vbCrLf & _
        "Clique no botão --> ""Apagar oper. selecionada"", com isso a linha selecionada sobe para os campos de preenchimento, " & _
        "em seguida faça as alterações necessárias e depois clique no botão --> ""Adicionar esta operação "";" & vbCrLf & _
        " finalmente para salvar clique em --> ""Alterar""."
        LbD.TextAlign = ContentAlignment.MiddleLeft
        LbD.Visible = True
    End Sub

    Private Sub btnAlt_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAlt.MouseLeave
        LbD.Visible = False
    End Sub

    ''' <summary>
    ''' Positioned at (216, 240) and left-aligned, like the other multi-line help.
    ''' </summary>
    Private Sub btnLP_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLP.MouseHover
        LbD.BringToFront()
        LbD.Location = New Point(216, 240)
        LbD.Text = "Lucro/Prejuízo em Day-Trade Apurado - considerando os custos" & vbCrLf & vbCrLf & _
        "Você poderá rearranjar os Day-Trades desta nota com a finalidade de aumentar ou diminuir o Lucro/Prejuízo em Day-Trade. Após modificar, clique  ""Alterar"" para salvar nota." & vbCrLf & vbCrLf & _
        "Para ver as quantidades do Day-Trade clique em ""i""."
        LbD.TextAlign = ContentAlignment.MiddleLeft
        LbD.Visible = True
    End Sub

    Private Sub btnLP_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLP.MouseLeave
        LbD.Visible = False
    End Sub

    ''' <summary>
    ''' Lists the terms of the cost sum as help text only; no calculation happens in this handler.
    ''' </summary>
    Private Sub btnCustos_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCustos.MouseHover
        LbD.BringToFront()
        LbD.Location = New Point(416, 240)
        LbD.Text = "   Soma Algébrica dos Custos para Rateio  -  pelo volume financeiro: " & vbCrLf & vbCrLf & _
        "   +  ( Tot. CBLC -  Valor líquido das operações )" & vbCrLf & _
        "   +  Total Bovespa / Soma " & vbCrLf & _
        "   +  Corretagem " & vbCrLf & _
        "   +  ISS ( São Paulo ) " & vbCrLf & _
        "   +  Outras  -  use este para acertar pequenas ""Diferenças""."
        LbD.TextAlign = ContentAlignment.MiddleLeft
        LbD.Visible = True
    End Sub

    Private Sub btnCustos_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCustos.MouseLeave
        LbD.Visible = False
    End Sub

    ''' <summary>
    ''' Points the user to "Outros custos", which feeds TOTAL_DESPESAS and therefore the "Diferença"
    ''' shown by VALOR_LIQ_DA_NOTA.
    ''' </summary>
    Private Sub btnDifer_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDifer.MouseHover
        LbD.BringToFront()
        LbD.Location = New Point(416, 240)
        LbD.Text = "Se houver pequena ""Diferença"" de fechamento, e não conseguiu encontrá-la no .PDF, " & _
        "o usuário poderá zerar a diferença alterando o valor do campo ""Outros custos""."
        LbD.TextAlign = ContentAlignment.MiddleLeft
        LbD.Visible = True
    End Sub

    Private Sub btnDifer_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDifer.MouseLeave
        LbD.Visible = False
    End Sub

#End Region

#Region "CBoxNNot"

    ''' <summary>
    ''' Every keystroke is discarded, so the note number can only be chosen from the list.
    ''' </summary>
    Private Sub CBoxNNot_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CBoxNNot.KeyPress
        e.Handled = True
    End Sub

    Private Sub CBoxNNot_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CBoxNNot.MouseClick
        CBoxNNot.DroppedDown = True
    End Sub

    ''' <summary>
    ''' Refresh repaints the combo synchronously, so the new selection shows before ACESSAR_NOTA
    ''' runs.
    ''' </summary>
    Private Sub CBoxNNot_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBoxNNot.SelectedIndexChanged
        CBoxNNot.Refresh()
        ACESSAR_NOTA()
    End Sub

#End Region

End Class
