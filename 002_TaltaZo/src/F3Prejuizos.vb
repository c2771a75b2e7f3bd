''' <summary>
''' Lets the user type or import three loss amounts carried over from the previous year, which can
''' be offset from January of AnoExerc. The three text boxes mirror the single row of tbLPrejI. Load
''' copies that row into the boxes. Leaving any box normalizes its text to two decimals and calls
''' REGISTRAR_PREJUIZO, which rebuilds the row from all three boxes. KeyPress handlers allow only
''' digits, backspace and one comma, and turn Enter into Tab. The import button builds the previous
''' year's file name, then either copies the imported row into the boxes or zeroes boxes and row.
''' </summary>
Public Class F3Prejuizos

    Private Sub F3Prejuizos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The first column of row index 2 of tbCentss picks the mode: "S" hides the warning label,
        ' and any other value shows it and disables importing.
        If tbCentss.Rows(2).Item(0).ToString = "S" Then
            lbVermelho.Visible = False
        Else
            lbVermelho.Visible = True
            btnImportarPrej.Enabled = False
        End If

        Me.Location = New Point(20, 76)
        LbArqSelect.Text = sArqSXml
        Dim AnoAnte As Integer = CInt(AnoExerc) - 1
        ' With AnoExerc "2021" the label ends with "a partir de janeiro de 2021".
        LbAqueles.Text = "São aqueles prejuízos que não puderam ser compensados até o final do ano anterio" & _
            "r, " & vbCrLf & _
            "e poderão ser compensados a partir de janeiro de " & (AnoExerc)

        ' Only row 0 is read, and with an empty table the boxes keep whatever text they already
        ' hold.
        If tbLPrejI.Rows.Count > 0 Then

            TBComum.Text = tbLPrejI.Rows(0).Item(0).ToString
            TBDayTrade.Text = tbLPrejI.Rows(0).Item(1).ToString
            TBFII.Text = tbLPrejI.Rows(0).Item(2).ToString
        End If

    End Sub

    Private Sub TBComum_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TBComum.KeyPress
        ' Since And does not short-circuit, all three tests always run, and a key passes only if
        ' it is a number, backspace (Chr(8)) or comma.
        If Not Char.IsNumber(e.KeyChar) And Not e.KeyChar = Chr(8) And Not e.KeyChar = "," Then
            e.Handled = True
        Else
            ' A comma is kept only when the box already has text with no comma in it, so a leading
            ' comma or a second comma is rejected.
            If e.KeyChar = ","c Then
                If TBComum.Text <> "" Then
                    If InStr(TBComum.Text, ",") > 0 Then
                        e.Handled = True
                    Else
                    End If
                Else
                    e.Handled = True
                End If
            End If
        End If
        ' Enter was already blocked by the first test and is sent on as Tab so focus moves to the
        ' next control.
        If e.KeyChar = Convert.ToChar(13) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub
    Private Sub TBComum_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBComum.Leave
        If TBComum.Text = "" Then
            TBComum.Text = "0,00"
        Else
            If TBComum.Text = "," Then
                TBComum.Text = "0,00"
            Else
            End If
            ' The text is parsed with the current culture and reformatted as "N2", so under a
            ' comma-decimal culture "1234,5" becomes "1.234,50".
            TBComum.Text = CType(TBComum.Text, Decimal).ToString("N2")
        End If

        ' Runs on every Leave, even when the value is unchanged.
        REGISTRAR_PREJUIZO()
    End Sub
    Private Sub TBDayTrade_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TBDayTrade.KeyPress
        ' Same key rules as the TBComum handler.
        If Not Char.IsNumber(e.KeyChar) And Not e.KeyChar = Chr(8) And Not e.KeyChar = "," Then
            e.Handled = True
        Else
            If e.KeyChar = ","c Then
                If TBDayTrade.Text <> "" Then
                    If InStr(TBDayTrade.Text, ",") > 0 Then
                        e.Handled = True
                    Else
                    End If
                Else
                    e.Handled = True
                End If
            End If
        End If
        If e.KeyChar = Convert.ToChar(13) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub
    Private Sub TBDayTrade_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBDayTrade.Leave
        If TBDayTrade.Text = "" Then
            TBDayTrade.Text = "0,00"
        Else
            If TBDayTrade.Text = "," Then
                TBDayTrade.Text = "0,00"
            Else
            End If
            TBDayTrade.Text = CType(TBDayTrade.Text, Decimal).ToString("N2")
        End If

        REGISTRAR_PREJUIZO()
    End Sub

    Private Sub TBFII_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TBFII.KeyPress
        ' Same key rules as the TBComum handler.
        If Not Char.IsNumber(e.KeyChar) And Not e.KeyChar = Chr(8) And Not e.KeyChar = "," Then
            e.Handled = True
        Else
            If e.KeyChar = ","c Then
                If TBFII.Text <> "" Then
                    If InStr(TBFII.Text, ",") > 0 Then
                        e.Handled = True
                    Else
                    End If
                Else
                    e.Handled = True
                End If
            End If
        End If
        If e.KeyChar = Convert.ToChar(13) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub
    Private Sub TBFII_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBFII.Leave
        If TBFII.Text = "" Then
            TBFII.Text = "0,00"
        Else
            If TBFII.Text = "," Then
                TBFII.Text = "0,00"
            Else
            End If
            TBFII.Text = CType(TBFII.Text, Decimal).ToString("N2")
        End If

        REGISTRAR_PREJUIZO()
    End Sub

    Private Sub REGISTRAR_PREJUIZO()
        ' Clearing before adding keeps tbLPrejI at one row, the row that Load and the import
        ' button read at index 0.
        tbLPrejI.Clear()
        tbLPrejI.Rows.Add(TBComum.Text, TBDayTrade.Text, TBFII.Text)
        LIMPAR_TABELAS_DE_RESULTADOS() 'torna zero o imposto na tabela dos meses.
    End Sub

    Private Sub btnImportarPrej_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImportarPrej.Click
        'carrega o nome do arquivo xml do ano anterior.
        AnoExeAn = CStr(CInt(AnoExerc) - 1)
        ArqSelAn = Investidor & "_" & AnoExeAn & ".xml"

        ' The returned string is compared with the codes "1" and "2" and then with a fixed success
        ' message, and any other text is shown as an error.
        Dim strErro As String = IMPORTAR_PREJUIZOS_A_COMPENSAR()

        If strErro = "1" Then
            MsgBox("Não achou o arquivo com o EXERCÍCIO ANTERIOR, " & Chr(34) & ArqSelAn & Chr(34) & ".   ", , "Não importou dados")
        ElseIf strErro = "2" Then
            MsgBox("Achou o arquivo com o EXERCÍCIO ANTERIOR, " & Chr(34) & ArqSelAn & Chr(34) & "," & _
                   vbCrLf & vbCrLf & "mas não foi possível obter os dados daquele exercício, porque não foi" & _
                   " feita a apuração de resultados em " & Chr(34) & ArqSelAn & Chr(34) & "." _
                   , , "Não importou dados")
        Else
            ' Success is matched on this exact text, trailing space included, so the returned
            ' message and this literal must stay identical.
            If strErro = "Os Prejuízos a Compensar foram importados com sucesso. " Then
                TBComum.Text = tbLPrejI.Rows(0).Item(0).ToString
                TBDayTrade.Text = tbLPrejI.Rows(0).Item(1).ToString
                TBFII.Text = tbLPrejI.Rows(0).Item(2).ToString
                MsgBox(strErro, , "Prejuízos a Compensar")
            Else
                TBComum.Text = "0,00"
                TBDayTrade.Text = "0,00"
                TBFII.Text = "0,00"
                ' Writes to Rows(0) directly, so tbLPrejI is expected to still hold a row at this
                ' point.
                tbLPrejI.Rows(0).Item(0) = "0,00"
                tbLPrejI.Rows(0).Item(1) = "0,00"
                tbLPrejI.Rows(0).Item(2) = "0,00"

                MsgBox("Ocorreu algum erro imprevisível" & strErro, , "Não importou dados")
            End If

            ' Reached only after a success or an unexpected result, because codes "1" and "2"
            ' leave the boxes and results untouched.
            LIMPAR_TABELAS_DE_RESULTADOS() 'torna zero o imposto na tabela dos meses.

            sCrAtualizado = "nao"
        End If
    End Sub
    Private Sub btnFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFechar.Click
        Me.Close()
    End Sub
End Class
