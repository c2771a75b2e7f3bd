Partial Public Class F3NCorretagem_2
    Inherits System.Windows.Forms.Form

#Region " Futuros"

    Private Sub CBoxCV_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CBoxCV.KeyPress
        'C/V:  C=Compra(D refere-se a Débito, então **este erro é comum**) ; V=Venda(A refere-se a Ajuste, então cuidado)

        CBoxCV.DroppedDown = False 'Evitar combo aberto
        'Rejeitar todos exceto(&) C ou V (minúsculas ou maiúsculas) e BackSpace 
        If e.KeyChar <> ChrW(Keys.Back) And e.KeyChar <> "c" And e.KeyChar <> "v" And e.KeyChar <> "C" And e.KeyChar <> "V" Then
            e.Handled = True
        Else 'Digitado c ou v (minúsculas) ca=>muda: C ou V (maiúsculas)
            If Char.IsLower(e.KeyChar) = True Then 'é uma letra minúscula;
                ' The uppercase letter is written in place of the typed one and the key is marked
                ' handled, so the sign rule in ADICIONAR_OPERACAO sees "V" rather than "v".
                CBoxCV.SelectedText = Char.ToUpper(e.KeyChar)
                e.Handled = True
            End If
        End If
    End Sub
    Private Sub CBoxCV_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CBoxCV.MouseClick
        CBoxCV.DroppedDown = True    ' Show the drop-down portion.
    End Sub

    Private Sub CBoxMercadoria_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CBoxMercadoria.KeyPress
        'Permitir Letras maisúculas e minúsculas, números e algarismos e Back e Espaço
        '"Char.IsLetterOrDigit" = Letras ou numeros ou algarismos.
        If Not (Char.IsLetterOrDigit(e.KeyChar) = True Or e.KeyChar = ChrW(Keys.Back) Or e.KeyChar = " ") Then
            e.Handled = True
        Else
            If Char.IsLower(e.KeyChar) = True Then 'é uma letra minúscula;
                CBoxMercadoria.SelectedText = Char.ToUpper(e.KeyChar)
                e.Handled = True
            End If
        End If
    End Sub
    Private Sub CBoxMercadoria_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBoxMercadoria.TextChanged
        ' TextChanged also fires when the form reloads and the combo is cleared, so the "Item
        ' NOVO" warning is hidden whenever the text becomes empty.
        If CBoxMercadoria.Text = "" Then 'TextChanged é chamada já no reload do Form
            LbAviso2.Visible = False
        End If
    End Sub
    Private Sub CBoxMercadoria_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CBoxMercadoria.MouseClick
        LbAviso2.Visible = False
        CBoxMercadoria.DroppedDown = True    ' Show the drop-down portion.
    End Sub
    Private Sub CBoxMercadoria_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBoxMercadoria.Leave
        Dim ResLe As String

        CBoxMercadoria.DroppedDown = False 'Evitar combo aberto

        '----++++==== Leave foi evocado ao se "pressionar Tab" ou clicar em outro controle / objeto ====++++----
        If CBoxMercadoria.Text <> "" Then 'Apenas se deixou alguma coisa

            'Troca "ç" por "c" e "á outras vogais com acento por "a", etc..
            CBoxMercadoria.Text = REMOVE_ACENTOS(CBoxMercadoria.Text)

            ' The lookup takes no arguments; these shared fields are set just before it so the
            ' search is for this text as a FUTURO item with no trading date.
            sMMer = "FUTURO" 'parte do codigo. Preencher tabela tbItemAt
            sMIte = CBoxMercadoria.Text
            sMDtP = "" 'Para FUTUROS não é usado data-pregão

            ResLe = PROCURAR_NA_TABELA_tbItemAt() 'procura item na tabela
            If ResLe = "sim" Then
                LbAviso2.Visible = False 'Se existe não pode ser novo
            ElseIf ResLe = "nao" Then
                'não existe este item, é novo.
                LbAviso2.Text = "Item NOVO"
                LbAviso2.Visible = True
            Else 'já existe mercado com este nome
                ' Any result other than "sim" or "nao" carries a 16-character prefix before the
                ' other market's name. Right drops those 16 characters so only the name is shown.
                MsgBox("Já existe o nome  " & sMIte & "  no mercado de  " & Microsoft.VisualBasic.Right(ResLe, Len(ResLe) - 16), MsgBoxStyle.OkOnly, "Nome já usado em outro mercado")
                CBoxMercadoria.Text = ""
                CBoxMercadoria.Focus()
            End If

        End If
    End Sub

    Private Sub CBoxVencimento_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CBoxVencimento.KeyPress
        'Permitir apenas Números e algarismos, Back e Enter
        If Not (Char.IsNumber(e.KeyChar) = True Or e.KeyChar = ChrW(Keys.Back) Or e.KeyChar = Convert.ToChar(Keys.Enter)) Then
            e.Handled = True
        End If

        'Se faz "Enter" (simular Tab) Tecla Enter é ASCII 13, 
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If

        ' Length is taken before the pressed key is inserted, so the cases below refer to the text
        ' as it was before this digit.
        Dim iLen As Integer = Len(CBoxVencimento.Text) 'Contar antes de entrar no "Case"

        'Se o códido de tecla pressionada corresponde a um número ou algarismo, caso digito:
        If IsNumeric(e.KeyChar) Then
            ' A slash is added before the digit at lengths 2 and 5, e.g. "31" plus 1 becomes
            ' "31/1", and "31/12" plus 2 becomes "31/12/2".
            Select Case iLen 'Contar no início do Case, há o "/"
                Case 0 'Há 0 caracter
                    CBoxVencimento.Text = ""
                Case 2 'dd
                    CBoxVencimento.Text = CBoxVencimento.Text & "/" 'inclui a barra
                    CBoxVencimento.SelectionStart = 4
                Case 5 'Dá até ca=>dd/mm antes de fazer entrada
                    CBoxVencimento.Text = CBoxVencimento.Text & "/" 'inclui a barra
                    CBoxVencimento.SelectionStart = 7
            End Select
        End If

        'máximo, 10 caracteres. dd/mm/aaaa, interromper no 11o caracter.
        If iLen = 10 AndAlso e.KeyChar <> ChrW(8) Then 'Back é ASCII 8 
            e.Handled = True
            CBoxVencimento.SelectionStart = iLen
        End If

        'Quando é Backspace, elimina o caracter anterior "/"
        If iLen <> 0 AndAlso e.KeyChar = ChrW(8) And iLen = CBoxVencimento.Text.LastIndexOf("/") + 1 Then
            'Ao digitar Backspace tem que remover a barra
            CBoxVencimento.Text = CBoxVencimento.Text.Substring(0, iLen - 1)
            CBoxVencimento.SelectionStart = iLen
        End If

    End Sub
    Private Sub CBoxVencimento_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CBoxVencimento.MouseClick
        LbAviso1.Visible = False
        CBoxVencimento.DroppedDown = True    ' Show the drop-down portion.
    End Sub
    Private Sub CBoxVencimento_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBoxVencimento.Leave

        'Vencimento (data) ou "AVISTA"
        If CBoxVencimento.Text <> "" Then
            Dim VenciMento As String = UCase(CBoxVencimento.Text)
            ' Accepted in any case and stored in uppercase, because ADICIONAR_OPERACAO compares
            ' with "AVISTA" exactly to skip the date check.
            If VenciMento = "AVISTA" Then
                CBoxVencimento.Text = "AVISTA"
            ElseIf IsDate(CBoxVencimento.Text) Then
                ' Rewritten as dd/MM/yyyy because the search below compares text against column 1
                ' of tbItemAt, so both must be in the same format.
                CBoxVencimento.Text = Format(CDate(CBoxVencimento.Text), "dd/MM/yyyy") ' IsDate
                Dim ResVn As String = "nao"
                iCntIA = tbItemAt.Rows.Count
                If iCntIA > 0 Then
                    For iLinha As Integer = 0 To iCntIA - 1
                        If CBoxVencimento.Text = tbItemAt.Rows(iLinha)(1).ToString Then
                            ResVn = "sim"
                            Exit For
                        End If
                    Next iLinha
                End If
                ' A date not found only shows the warning. It stays in the box and is not added to
                ' tbItemAt here.
                If ResVn = "nao" Then
                    LbAviso1.Visible = True
                    LbAviso1.Text = "É data NOVA Será incluida quando ""Salvar"""
                End If
            Else
                LbAviso1.Visible = True
                LbAviso1.Text = "Digite ""Vencimento"" (dd/mm/aaaa) ou ""AVISTA"""
                ' Cleared so the empty-field check in ADICIONAR_OPERACAO blocks the trade.
                CBoxVencimento.Text = ""
            End If
        End If
    End Sub

    Private Sub TBoxQuant_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TBoxQuant.KeyPress
        'Permitir apenas números positivos. Back é ASCII 8 
        If Not (Char.IsNumber(e.KeyChar) = True Or e.KeyChar = ChrW(Keys.Back)) Then
            e.Handled = True
        End If
    End Sub
    Private Sub TBoxQuant_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBoxQuant.LostFocus
        If TBoxQuant.Text <> "" Then
            Dim cQua As Double = CDbl(TBoxQuant.Text)
            ' Zero is cleared, so the empty-field check refuses a zero quantity.
            If cQua = 0 Then
                TBoxQuant.Text = ""
            Else
                ' Adds the culture's thousands separator with no decimals, e.g. 1500 shows as
                ' "1.500" when that separator is the dot.
                TBoxQuant.Text = Format(cQua, "###,###,##0") 'Sem decimais
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only the comma is accepted as a decimal mark, and only once. CDec and "N2" on leaving use
    ''' the current culture, so the two agree when that culture's decimal mark is the comma.
    ''' </summary>
    Private Sub TBoxPreco_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TBoxPreco.KeyPress
        'Permitir apenas números positivos com duas decimais
        'Não permitir + de uma ',' virgula.
        'Back é ASCII 8 ",":vírgula é ASCII 44. "." é ASCII 46.
        If Not (Char.IsNumber(e.KeyChar) = True Or e.KeyChar = ChrW(Keys.Back) Or (e.KeyChar = ",")) Then  ' Decimal é ",".
            e.Handled = True
        ElseIf e.KeyChar = "," Then
            If InStr(TBoxPreco.Text, ",") > 0 Then ' Verifica se tem mais de uma Decimal
                e.Handled = True
            End If
        End If
    End Sub
    Private Sub TBoxPreco_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBoxPreco.LostFocus
        If IsNumeric(TBoxPreco.Text) Then
            Dim x As Decimal = CDec(TBoxPreco.Text)
            ' Always two decimals, e.g. "1234,5" becomes "1.234,50" under a culture with comma
            ' decimals and dot grouping.
            TBoxPreco.Text = x.ToString("N2")
        Else
            ' Text that is not a number, including empty text, leaves the box empty so the
            ' required-field check catches it.
            TBoxPreco.Text = ""
        End If
    End Sub

    Private Sub CBoxDTr_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CBoxDTr.KeyPress
        '1= Ajuste digitar A, 2= Day Trade digitar D, 3= Normal digitar N
        CBoxDTr.DroppedDown = False 'Fecha o drop-down
        If e.KeyChar <> ChrW(Keys.Back) And e.KeyChar <> "d" And e.KeyChar <> "n" And e.KeyChar <> "a" And e.KeyChar <> "D" And e.KeyChar <> "N" And e.KeyChar <> "A" Then
            e.Handled = True
        Else
            If Char.IsLower(e.KeyChar) Then 'Digitado d, n ou a (minúsculas) ca=>muda: D, N, A(maiúsculas)
                CBoxDTr.SelectedText = Char.ToUpper(e.KeyChar)
                e.Handled = True
            End If
        End If
    End Sub
    Private Sub CBoxDTr_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CBoxDTr.MouseClick
        CBoxDTr.DroppedDown = True    ' Show the drop-down portion.
    End Sub

    Private Sub TBoxOpAju_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TBoxOpAju.KeyPress
        'permitir apenas números positivos com duas decimais. 
        If Not (Char.IsNumber(e.KeyChar) = True Or e.KeyChar = ChrW(Keys.Back) Or e.KeyChar = ",") Then 'Decimal é ","
            e.Handled = True
        ElseIf e.KeyChar = "," Then
            If InStr(TBoxOpAju.Text, ",") > 0 Then ' Verifica se tem mais de uma Decimal
                e.Handled = True
            End If
        End If
    End Sub
    Private Sub TBoxOpAju_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBoxOpAju.LostFocus
        If IsNumeric(TBoxOpAju.Text) Then
            Dim x As Decimal = CDec(TBoxOpAju.Text)
            TBoxOpAju.Text = x.ToString("N2")
        Else
            TBoxOpAju.Text = ""
        End If
    End Sub

    Private Sub CBoxDC1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CBoxDC1.KeyPress
        'D/C:  D=Débito, C=Crédito. (V refere-se a Venda, então **este erro é comum** para o Credito é C, e para Débito é D.)
        CBoxDC1.DroppedDown = False 'Evitar combo aberto
        'Permitir apenas D, C e BackSpace 
        If e.KeyChar <> ChrW(Keys.Back) And e.KeyChar <> "d" And e.KeyChar <> "c" And e.KeyChar <> "D" And e.KeyChar <> "C" Then
            e.Handled = True
        Else
            If Char.IsLower(e.KeyChar) = True Then 'é uma letra minúscula;
                ' Uppercase matters because ADICIONAR_OPERACAO treats only "C" as credit.
                CBoxDC1.SelectedText = Char.ToUpper(e.KeyChar)
                e.Handled = True
            End If
        End If
    End Sub
    Private Sub CBoxDC1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CBoxDC1.MouseClick
        CBoxDC1.DroppedDown = True    ' Show the drop-down portion.
    End Sub

    Private Sub TBoxTaxa_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TBoxTaxa.KeyPress
        'permitir apenas números positivos com duas decimais
        'Não permitir + de uma ',' virgula.
        'Back é ASCII 8 ",":vírgula é ASCII 44. "." é ASCII 46.
        If Not (Char.IsNumber(e.KeyChar) = True Or e.KeyChar = ChrW(Keys.Back) Or (e.KeyChar = ",")) Then  ' Decimal é ",".
            e.Handled = True
        ElseIf e.KeyChar = "," Then
            If InStr(TBoxTaxa.Text, ",") > 0 Then ' Verifica se tem mais de uma Decimal
                e.Handled = True
            End If
        End If
    End Sub
    Private Sub TBoxTaxa_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBoxTaxa.LostFocus
        If IsNumeric(TBoxTaxa.Text) Then
            Dim x As Decimal = CDec(TBoxTaxa.Text)
            TBoxTaxa.Text = x.ToString("N2")
        Else
            TBoxTaxa.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Returns whatever VERIFICAR_DATA returns; callers only test for "data invalida". On that
    ''' result day and month are cleared, the year goes back to AnoExerc and sDtPregao is emptied.
    ''' </summary>
    Private Function CHECAR_A_DATA_DO_PREGAO() As String
        Dim sDiaP_MesP_Ano As String, sResVD As String

        'Verificar a Data
        sDiaP_MesP_Ano = TBDia.Text & "/" & TBMes.Text & "/" & TBAno.Text
        sResVD = VERIFICAR_DATA(sDiaP_MesP_Ano)
        If sResVD = "data invalida" Then 'Data invalida
            TBDia.Text = ""
            TBMes.Text = ""
            TBAno.Text = AnoExerc
            TBDia.Focus()
            sDtPregao = ""
        End If

        CHECAR_A_DATA_DO_PREGAO = sResVD
    End Function

    Private Sub btnAdicionar_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdicionar.GotFocus
        btnAdicionar.BackColor = Color.Lime
    End Sub
    Private Sub btnAdicionar_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdicionar.LostFocus
        btnAdicionar.BackColor = SystemColors.Control
    End Sub
    ''' <summary>
    ''' The snapshot is taken before ADICIONAR_OPERACAO, which may clear the fields, so unchecking
    ''' CBLimparCampos can bring them back. It is taken even when the add is refused.
    ''' </summary>
    Private Sub btnAdicionar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdicionar.Click
        s_CV = CBoxCV.Text
        s_Meria = CBoxMercadoria.Text
        s_Venc = CBoxVencimento.Text
        s_Qtd = TBoxQuant.Text
        s_Preco = TBoxPreco.Text
        s_Day = CBoxDTr.Text
        s_Vlr = TBoxOpAju.Text
        s_DC = CBoxDC1.Text
        s_Taxa = TBoxTaxa.Text
        ADICIONAR_OPERACAO()
    End Sub

    ''' <summary>
    ''' Unchecking restores the values saved by the last click on Adicionar. Before any click those
    ''' fields are Nothing.
    ''' </summary>
    Private Sub CBLimparCampos_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBLimparCampos.CheckedChanged
        If CBLimparCampos.Checked Then
            LIMPAR_OPERACAO()
        Else
            CBoxCV.Text = s_CV
            CBoxMercadoria.Text = s_Meria
            CBoxVencimento.Text = s_Venc
            TBoxQuant.Text = s_Qtd
            TBoxPreco.Text = s_Preco
            CBoxDTr.Text = s_Day
            TBoxOpAju.Text = s_Vlr
            CBoxDC1.Text = s_DC
            TBoxTaxa.Text = s_Taxa
        End If
    End Sub

    Private Sub ADICIONAR_OPERACAO()
        Dim iCnt As Integer, sResC As String = ""
        Dim sResVD2 As String

        If TBoxNN.Text = "" Then ' Error check - return if the key field of no number is blank
            TBoxNN.Focus()
            MsgBox("Por favor, informe o  ""Número da Nota"". ", MsgBoxStyle.Information, "Falta o número da nota") ' MsgBox(Prompt, Buttons, Title) 
            Exit Sub
        ElseIf InStr(TBoxNN.Text, "P") = 1 Then
            TBoxNN.Focus()
            MsgBox("Para adicionar operação é preciso: " & vbCrLf &
            "   1) Substituir o número ""P..."" (nº provisório) pelo ""Número da Nota""," & vbCrLf &
            "   2) Verificar se a ""Data do Pregão"" está correta," & vbCrLf &
            "   3) Fazer os consertos necessários, copiando dados que faltam da nota em .PDF." & vbCrLf & vbCrLf &
            "Se existe ""Diferença"" nos totais, ao final da nota, verifique e corrija os valores, " &
            "ou tente marcar a caixa de ""mais os IRRFs"", ou então altere o valor de ""+Outros Custos"", de modo que resulte ""Diferença: 0,00""." & vbCrLf & vbCrLf &
            "Pode acontecer de corretoras emitirem notas de corretagens com erro no fechamento, e neste caso você terá que fazer o acerto.", MsgBoxStyle.Information, "Adicionando operação") ' MsgBox(Prompt, Buttons, Title) 
            Exit Sub
        End If

        ' Checks run in this order: note number, trading date, then each field in screen order.
        ' The first one missing stops the add with its own message.
        sResVD2 = CHECAR_A_DATA_DO_PREGAO() 'Retorna "data invalida" se a data não é válida
        If sResVD2 = "data invalida" Then
            Exit Sub
        End If

        If CBoxCV.Text = "" Then
            MsgBox("Preencha se é Compra ou Venda.  ", , "Faltam dados")
            Exit Sub
        End If
        If CBoxMercadoria.Text = "" Then
            MsgBox("Preencha a Mercadoria.  ", , "Faltam dados")
            Exit Sub
        End If
        If CBoxVencimento.Text = "" Then
            MsgBox("Preencha o Vencimento.  ", , "Faltam dados")
            Exit Sub
        End If
        If TBoxQuant.Text = "" Then
            MsgBox("Preencha a Quantidade.  ", , "Faltam dados")
            Exit Sub
        End If
        If TBoxPreco.Text = "" Then
            MsgBox("Preencha o Preço/Ajuste.  ", , "Faltam dados")
            Exit Sub
        End If
        If CBoxDTr.Text = "" Then
            MsgBox("Preencha se é Day-Trade, Normal ou Ajuste.  ", , "Faltam dados")
            Exit Sub
        End If
        If TBoxOpAju.Text = "" Then
            MsgBox("Preencha o Valor da Operação ou Ajuste.  ", , "Faltam dados")
            Exit Sub
        End If
        If CBoxDC1.Text = "" Then
            MsgBox("Preencha se é Débito ou Crédito.  ", , "Faltam dados")
            Exit Sub
        End If
        If TBoxTaxa.Text = "" Then
            MsgBox("Preencha a Taxa da Operação.  ", MsgBoxStyle.Information, "Faltam dados")
            Exit Sub
        End If

        'Se não é AVISTA, não pode ser vencimento menor que a Data do Pregão
        If CBoxVencimento.Text <> "AVISTA" Then
            ' AVISTA is excluded first because CDate cannot convert it. The dates are compared as
            ' dates, not as dd/MM/yyyy text.
            If CDate(CBoxVencimento.Text) < CDate(sDtPregao) Then 'Para datas de dias diferentes, compara em ordem (Ano, Mes, Dia)
                MsgBox("A ""Data de Vencimento"" está anterior a ""Data do Pregão"".  ", MsgBoxStyle.Information, "Data inválida")
                CBoxVencimento.Focus()
                Exit Sub
            End If
        End If

        ' A sale is stored as a negative quantity by putting "-" before the text, e.g. V with
        ' "1.500" gives "-1.500". Only "V" counts as a sale; anything else keeps the quantity
        ' positive.
        Dim cQt As String
        If CBoxCV.Text = "V" Then
            cQt = "-" & TBoxQuant.Text
        Else
            cQt = TBoxQuant.Text
        End If
        Dim cVa As String = ""
        ' Only "C" keeps the value positive. Any other text is treated as a debit and gets "-",
        ' e.g. D with "250,00" gives "-250,00".
        If CBoxDC1.Text = "C" Then 'Crédito = Valor positivo, e débito = Valor negativo
            cVa = TBoxOpAju.Text
        Else
            cVa = "-" & TBoxOpAju.Text
        End If

        ' Column order here is C/V, Mercadoria, Vencimento, quantity, price, DTr, value, D/C,
        ' Taxa. btnApagarOper_Click reads grid cells 0 to 8 in this same order, so both must
        ' change together.
        tbDGriFu.Rows.Add(CBoxCV.Text, CBoxMercadoria.Text, CBoxVencimento.Text, cQt, TBoxPreco.Text, CBoxDTr.Text, cVa, CBoxDC1.Text, TBoxTaxa.Text)

        'Incluir Item Novo se é
        'Incluir Vencimento se é
        iCnt = CBoxMercadoria.Items.Count
        ' Reset before each search. The match is exact and case-sensitive, and only text not
        ' already listed is added.
        sResC = "nao" 'Evitar mensagem indevida
        For iLinha As Integer = 0 To iCnt - 1
            If CBoxMercadoria.Items(iLinha).ToString = CBoxMercadoria.Text Then
                sResC = "sim"
                Exit For
            End If
        Next iLinha
        If sResC = "nao" Then 'Item novo
            CBoxMercadoria.Items.Add(CBoxMercadoria.Text)
        End If

        iCnt = CBoxVencimento.Items.Count
        sResC = "nao"
        For iLinha As Integer = 0 To iCnt - 1
            If CBoxVencimento.Items(iLinha).ToString = CBoxVencimento.Text Then
                sResC = "sim"
                Exit For
            End If
        Next iLinha
        If sResC = "nao" Then 'Item novo
            CBoxVencimento.Items.Add(CBoxVencimento.Text)
        End If

        'Atualizar no DGV e determinar os totais
        PREENCHER_DataGrid()
        PREENCHER_VALOR_DAS_OPERACOES_Pos_e_DayT_e_TBTaxaOpe()

        ' Fields are cleared only when the box is checked; otherwise they stay filled for a
        ' similar next trade.
        If CBLimparCampos.Checked Then
            LIMPAR_OPERACAO() 'Apenas limpar as caixas para entrar nova operação
        End If

        CBoxCV.Focus()
        ' Locks the note number, day and month after the first trade so all trades of the note
        ' share them. TBAno is not locked here.
        TBoxNN.Enabled = False  'depois da primeira operação, fixá-las no Nº da Nota e na data do Pregão
        TBDia.Enabled = False
        TBMes.Enabled = False

    End Sub

    Private Sub btnApagarOper_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnApagarOper.GotFocus
        btnApagarOper.BackColor = Color.Lime
    End Sub
    Private Sub btnApagarOper_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnApagarOper.LostFocus
        btnApagarOper.BackColor = SystemColors.Control
    End Sub
    Private Sub btnApagarOper_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnApagarOper.Click
        Dim iCnt As Integer, sResC As String
        Dim Selecionada As Integer 'Linha Selecionada
        Dim sDC1, sMer, cQua, cVal As String

        Try

            iCntDGFu = DGVFut.Rows.Count
            If iCntDGFu = 0 Then
                MsgBox("Não há itens nesta nota.  ", MsgBoxStyle.Information, "Apagar item ???")
                Exit Sub
            End If

            'Detectar a linha selecionada, em qualquer coluna
            sResC = "nao" 'Ex. DateGridView com 2 linhas
            ' Scans rows from the top and stops at the first row with any selected cell among
            ' columns 0 to 8. With several rows selected, the topmost one is used.
            For iLinha = 0 To iCntDGFu - 1 ' Ex. iLinha = 0 , depois iLinha = 1
                For iColun = 0 To 8 '9 Colunas, detectar click. ca=>há indexador. E vai parando
                    If DGVFut.Rows(iLinha).Cells(iColun).Selected = True Then
                        Selecionada = iLinha 'ca=>Detectou linha selecionada
                        sResC = "sim"
                        Exit For
                    End If
                Next iColun
                If sResC = "sim" Then
                    Exit For
                End If
            Next iLinha
            If sResC = "nao" Then ' Cell não foi selecionado.
                MsgBox("Clique na linha, " & vbCrLf & vbCrLf &
                       "e depois no botão --> ""Apagar oper. selecionada""  ", MsgBoxStyle.Information, "Nenhuma linha foi selecionada")
                Exit Sub
            Else
                sMer = UCase(DGVFut.Rows(Selecionada).Cells(1).Value.ToString)
            End If

            sDC1 = DGVFut.Rows(Selecionada).Cells(7).Value.ToString
            CBoxCV.Text = DGVFut.Rows(Selecionada).Cells(0).Value.ToString
            CBoxMercadoria.Text = DGVFut.Rows(Selecionada).Cells(1).Value.ToString
            CBoxVencimento.Text = DGVFut.Rows(Selecionada).Cells(2).Value.ToString
            cQua = DGVFut.Rows(Selecionada).Cells(3).Value.ToString 'negativo se Venda
            ' cQua is text, so VB converts it to a number with the current culture for this
            ' comparison. A negative entry loses only its leading "-", e.g. "-1.500" goes back
            ' into the box as "1.500".
            If cQua < 0 Then 'Futuros em ordem inversa a acoes e opcoes em DtgV
                TBoxQuant.Text = Microsoft.VisualBasic.Right(cQua, Len(cQua) - 1)
            Else
                TBoxQuant.Text = cQua
            End If
            cVal = DGVFut.Rows(Selecionada).Cells(6).Value.ToString 'negativo se Débito
            ' Same sign removal for the value, e.g. "-250,00" returns as "250,00"; the D/C box set
            ' from sDC1 keeps the sign's meaning.
            If cVal < 0 Then
                TBoxOpAju.Text = Microsoft.VisualBasic.Right(cVal, Len(cVal) - 1)
            Else
                TBoxOpAju.Text = cVal
            End If
            TBoxPreco.Text = DGVFut.Rows(Selecionada).Cells(4).Value.ToString
            CBoxDTr.Text = DGVFut.Rows(Selecionada).Cells(5).Value.ToString
            CBoxDC1.Text = sDC1
            TBoxTaxa.Text = DGVFut.Rows(Selecionada).Cells(8).Value.ToString

            LbAviso1.Visible = False
            LbAviso2.Visible = False

            'Apaga a linha pelo objeto tbDGriFu. Apenas ".Delete()", as demais atualizações são feitas pela função PREENCHER_DataGrid().
            tbDGriFu.Rows(Selecionada).Delete()

            PREENCHER_DataGrid()
            PREENCHER_VALOR_DAS_OPERACOES_Pos_e_DayT_e_TBTaxaOpe()
            CBoxCV.Focus()
        Catch ex As Exception
            MsgBox("Não há operação na linha " & DGVFut.Rows.Count, MsgBoxStyle.Exclamation, "Posicione na operação") ' MsgBox(Prompt, Buttons, Title) 
        End Try

    End Sub
#End Region

End Class
