' Saves a brokerage note from the form into two tables: btnSalvarNota_Click checks the note,
' writes one header row to tbNotas2 and one row per operation to tbOper2, then re-sorts both and
' runs the results, backup and combo routines. Form fields, the grid DataGridView2 and the table
' tbDGrid2 supply the data. Shared fields such as sOper, iCntOpDG, sBtnFilt, sDP and the sM* item
' fields pass values between methods instead of parameters. Status is reported through "sim"/"nao"
' strings (sERepeti, sDeuErro, sTemVisC) that callers test after each call. Sorting copies a table
' into a clone bound to DGV and reads the rows back in view order.
Imports System.Drawing.Color
Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports System.IO
Imports BCcomplement

Partial Public Class F3NCorretagem
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Adds the note's header row in tbNotas2 column order: number, sheet, a dd/mm/yyyy date joined
  ''' from three boxes, totals, each fee followed by its D/C box, net value, and the current
  ''' iCntOpDG. TBoxVrTOpd must already be set; btnSalvarNota_Click fills it just before this call
  ''' and clears it just after.
  ''' </summary>
  Private Sub SALVAR_PARA_A_TABELA_tbNotas2()
    tbNotas2.Rows.Add(New String() {TBoxNN.Text, TBoxNFo.Text, TBDia.Text & "/" & TBMes.Text & "/" & TBAno.Text, TBoxVrTOp.Text, TBoxVrTOpd, TextVLOp.Text, LbDCliq.Text, TBoxCBLC.Text, CBoxDC3.Text, _
                    TBoxBOVE.Text, TBoxCorr.Text, TBoxISS.Text, CBoxD4.Text, TBoxIRRFcom.Text, CBoxD5.Text, TBoxOutras.Text, CBoxDC6.Text, TBoxIRRFday.Text, CBoxD7.Text, TBoxTDesp.Text, _
                    TBoxVLiqNota.Text, CBoxDC2.Text, iCntOpDG})
  End Sub

  ''' <summary>
  ''' Builds one tbOper2 row per grid row. In filter mode (sBtnFilt = "sim") every row is checked
  ''' first, and the first bad cell jumps to the handler with a code from 8881 to 8889, so no row is
  ''' added. Outside filter mode the rows are saved unchecked. Each row also gets its share of the
  ''' note's costs and is passed on to the asset item table.
  ''' </summary>
  Private Sub SALVAR_PARA_A_TABELA_tbOper2()
    If sBtnFilt = "sim" Then
      Err.Clear()
      ' On Error is active only in filter mode, so there a cell whose Value is Nothing, making
      ' ToString throw, ends in the message below. Outside filter mode such an exception reaches
      ' the caller.
      On Error GoTo ERRO_LER_DATA_GRIDVIEW
    End If

    ' The count comes from DataGridView2 but the save loop reads tbDGrid2, so both must hold the
    ' same rows in the same order.
    iCntOpDG = DataGridView2.Rows.Count

    If iCntOpDG <= 0 Then Exit Sub

    Dim i2 As Integer
    Dim TipoOp As String
    Dim DtVencto As String
    For i2 = 0 To iCntOpDG - 1
      If sBtnFilt = "sim" Then

        'TIPO DE MERCADO
        TipoOp = "" : DtVencto = ""
        TipoOp = DataGridView2.Rows(i2).Cells(0).Value.ToString
        If TipoOp <> "C" And TipoOp <> "V" Then
          ' Setting Err.Number before the GoTo makes the handler's Err.Number <> 0 test true, so
          ' the user sees this code and sDeuErro is set.
          Err.Number = 8881
          GoTo ERRO_LER_DATA_GRIDVIEW
        End If

        ' ESPECIFICACAO DO ITEM
        TipoOp = DataGridView2.Rows(i2).Cells(1).Value.ToString

        ' Accepted markets are exactly VISTA or FRACIONARIO, or any text containing OPCAO DE,
        ' TERMO or EXERC OPC, e.g. "OPCAO DE COMPRA" or "TERMO 1C".
        If TipoOp <> "VISTA" And InStr(TipoOp, "OPCAO DE") = 0 And InStr(TipoOp, "TERMO") = 0 And _
           TipoOp <> "FRACIONARIO" And InStr(TipoOp, "EXERC OPC") = 0 Then
          Err.Number = 8882
          GoTo ERRO_LER_DATA_GRIDVIEW
        End If

        'DATA DO VENCIMENTO
        DtVencto = DataGridView2.Rows(i2).Cells(2).Value.ToString
        ' Only plain option buys and sells need a date in column 2. A market starting with TERMO
        ' needs a number there instead, and other markets leave the column unchecked.
        If (TipoOp = "OPCAO DE COMPRA" Or TipoOp = "OPCAO DE VENDA") Then
          If Not (IsDate(DtVencto)) Then
            Err.Number = 8883
            GoTo ERRO_LER_DATA_GRIDVIEW
          End If

        ElseIf InStr(TipoOp, "TERMO") = 1 Then
          ' HORA DE EXERCICIO
          If Not (IsNumeric(DtVencto)) Then
            Err.Number = 8884
            GoTo ERRO_LER_DATA_GRIDVIEW
          End If
        End If

        ' ATIVO
        TipoOp = DataGridView2.Rows(i2).Cells(3).Value.ToString
        If TipoOp = "" Then
          Err.Number = 8885
          GoTo ERRO_LER_DATA_GRIDVIEW
        End If

        ' C/VENDA
        TipoOp = DataGridView2.Rows(i2).Cells(4).Value.ToString
        ' Columns 4 and 7 accept only C or D, unlike column 0, which takes C or V.
        If TipoOp <> "C" And TipoOp <> "D" Then
          Err.Number = 8886
          GoTo ERRO_LER_DATA_GRIDVIEW
        End If

        ' QUANTIDADE
        TipoOp = DataGridView2.Rows(i2).Cells(5).Value.ToString
        If Not (IsNumeric(TipoOp)) Then
          Err.Number = 8887
          GoTo ERRO_LER_DATA_GRIDVIEW
        End If

        ' VALOR
        TipoOp = DataGridView2.Rows(i2).Cells(6).Value.ToString
        If Not (IsNumeric(TipoOp)) Then
          Err.Number = 8888
          GoTo ERRO_LER_DATA_GRIDVIEW
        End If

        ' C/VENDA
        TipoOp = DataGridView2.Rows(i2).Cells(7).Value.ToString
        If TipoOp <> "D" And TipoOp <> "C" Then
          Err.Number = 8889
          GoTo ERRO_LER_DATA_GRIDVIEW
        End If
      End If
    Next

    Dim K As Integer
    For K = 0 To iCntOpDG - 1
      ' sOper columns 0, 10 and 11 come from the header. Columns 1 to 8 copy tbDGrid2 columns 0 to
      ' 7, so sOper(6) is the quantity and sOper(7) the value checked in grid columns 5 and 6.
      sOper(0) = TBoxNN.Text
      sOper(10) = TBDia.Text & "/" & TBMes.Text & "/" & TBAno.Text
      sOper(11) = ""
      For i2 = 1 To 8
        sOper(i2) = tbDGrid2.Rows(K).Item(i2 - 1).ToString
      Next

      '==============  RESULTADO DO DAY-TRADE  ===============
      If sDP = "1" Then
        TBoxVrOp = BCcl.KR3(sNumOdid & ";" & sOper(7) & ";" & TBoxNN.Text)
      Else
        TBoxVrOp = BCcl.KR2(sNumOdid & ";" & sOper(7) & ";" & TBoxNN.Text)
      End If
      sOper(12) = TBoxVrOp

      '===  PREENCHENDO OS DADOS EM tbOper2  ===
      Dim cCBLC As Double = 0, cLiq As Double = 0, BOVE As Double = 0, Corr As Double = 0
      Dim ISS As Double = 0, Outras As Double = 0

      ' Liquid value and clearing fee are signed with debit negative. When the fee box is empty,
      ' the single-line If copies both the value and its D/C from the liquid value, so cLiq -
      ' cCBLC becomes 0.
      cLiq = CDbl(TextVLOp.Text) : If LbDCliq.Text = "D" Then cLiq = -1 * cLiq
      If TBoxCBLC.Text = "" Then TBoxCBLC.Text = TextVLOp.Text : CBoxDC3.Text = LbDCliq.Text
      cCBLC = CDbl(TBoxCBLC.Text) : If CBoxDC3.Text = "D" Then cCBLC = -1 * cCBLC

      ' Empty fee boxes are written back as "0,00", a comma-decimal text that CDbl reads correctly
      ' only under a culture using the comma as decimal separator.
      If TBoxBOVE.Text = "" Then TBoxBOVE.Text = "0,00"
      BOVE = CDbl(TBoxBOVE.Text)
      If TBoxCorr.Text = "" Then TBoxCorr.Text = "0,00"
      Corr = CDbl(TBoxCorr.Text)

      ' ISS counts only when both the amount and its D/C box are filled, and it is always added.
      ' Outras is added unless marked C, in which case it is subtracted.
      If Not (TBoxISS.Text = "") And Not (CBoxD4.Text = "") Then ISS = CDbl(TBoxISS.Text)

      If Not (TBoxOutras.Text = "") And Not (CBoxDC6.Text = "") Then
        Outras = CDbl(TBoxOutras.Text)
        If CBoxDC6.Text = "C" Then Outras = -1 * CDbl(TBoxOutras.Text)
      End If

      Dim ValorTotal As Double = 0
      ' Example: liquid 1000 C with the fee box empty (copied as 1000 C), BOVE 0,30, Corr 20,00
      ' and ISS 1,00 give 0 + 0,30 + 20,00 + 1,00 = 21,30. Every input is a form field, so the
      ' total is the same on each pass of the loop.
      ValorTotal = cLiq - cCBLC + BOVE + Corr + ISS + Outras
      TBTotCustos.Text = Format(ValorTotal, "###,##0.00")

      ' Costs are split by value as |ValorTotal × operation value ÷ total of operations|. A total
      ' cost of 21,30, an operation of 500 and a total of 1000 give "0,00+10,65". A zero total
      ' keeps "0,00+0,00" and avoids dividing by zero.
      sOper(9) = "0,00+0,00"
      If CDbl(TBoxVrTOp.Text) <> 0 Then _
      sOper(9) = "0,00+" & CDec(Math.Abs(ValorTotal * CDbl(tbDGrid2.Rows(K).Item(6)) / CDbl(TBoxVrTOp.Text))).ToString("N2")

      tbOper2.Rows.Add(sOper)
      TBoxVrOp = ""

      'ALIMENTANDO A TABELA tbItemAitivo
      sMPos = sOper(1)
      sMMer = sOper(2)
      sMIte = sOper(4)
      sMQtd = sOper(6)
      sMDtV = sOper(3)
      sMDtP = sOper(10)

      ' For a term buy, the maturity column holds a day count, and maturity becomes the trading
      ' date plus that many days (30 days later for "30"). For the other side it holds
      ' "maturity=days": the maturity is the text before "=", and the trading date is moved back
      ' by the number after it.
      If InStr(sOper(2), "TERMO") = 1 Then
        If sOper(1) = "C" Then
          Dim date1 As Date, date2 As Date
          date1 = CDate(sMDtP)
          date2 = date1.AddDays(CInt(sMDtV))
          sMDtV = Format(date2, "dd/MM/yyyy")
        Else
          Dim datas() As String = sMDtV.Split("=")
          sMDtV = datas(0)
          Dim date3 As Date = CDate(sMDtV)
          sMDtP = Format(date3.AddDays(-1 * CInt(datas(1))), "dd/MM/yyyy")
          datas = Nothing
        End If
      End If

      ALIMENTAR_TABELA_tbItemAti()

    Next
    ' With sBtnFilt non-empty the routine ends here. Otherwise it falls into the handler, which
    ' does nothing while Err.Number is 0.
    If sBtnFilt <> "" Then Exit Sub

ERRO_LER_DATA_GRIDVIEW:
    ' Shows the error number and description, clears the error, and sets sDeuErro = "sim" so the
    ' caller can see the failure.
    If Err.Number <> 0 Then
      MsgBox("Erro número = " & Err.Number & vbCrLf & Err.Description)
      Err.Clear()
      sDeuErro = "sim"
    End If
  End Sub
  ''' <summary>
  ''' Re-sorts tbNotas2 by trading date and note number by rebuilding it. Dates are rewritten as
  ''' yyyy/MM/dd in a clone so a text sort follows the calendar; dd/MM/yyyy would order by day
  ''' first. The clone is bound to DGV with a sorted view, and its rows are read back in displayed
  ''' order into the emptied tbNotas2, with dates restored to dd/MM/yyyy.
  ''' </summary>
  Private Sub ORDENAR_TABELA_NOTAS()
    iCntNt2 = tbNotas2.Rows.Count
    If iCntNt2 <= 0 Then Exit Sub

    tbNt2Clo = tbNotas2.Clone
    tbNt2Clo.Clear()
    Dim s1 As String = ""
    Dim i2 As Integer, j2 As Integer

    For i2 = 0 To iCntNt2 - 1
      tbNt2Clo.Rows.Add(tbNotas2.Rows(i2).ItemArray)
      s1 = tbNt2Clo.Rows(i2).Item(2).ToString
      If IsDate(s1) Then
        s1 = Format(CDate(s1), "yyyy/MM/dd")
        tbNt2Clo.Rows((i2)).Item(2) = s1
      End If
    Next

    tbNotas2.Clear()

    DGV.DataSource = tbNt2Clo
    tbNt2Clo.DefaultView.Sort = "Pregao ASC, NNota ASC"

    ' Each row has 23 columns (0 to 22). The array can be reused because Rows.Add copies its
    ' values into a new row.
    Dim zNot(22) As String
    For i2 = 0 To iCntNt2 - 1
      For j2 = 0 To 22
        zNot(j2) = DGV.Rows(i2).Cells(j2).Value.ToString
        If j2 = 2 Then
          If IsDate(zNot(2)) Then zNot(2) = Format(CDate(zNot(2)), "dd/MM/yyyy")
        End If
      Next
      tbNotas2.Rows.Add(zNot)
    Next

    tbNt2Clo.Clear()

  End Sub
  ''' <summary>
  ''' Same rebuild as for the notes, applied to tbOper2 with the date in column 10, sorted by Data
  ''' then Nota, with 13 columns per row read through the shared sOper array.
  ''' </summary>
  Private Sub ORDENAR_TABELA_OPERACOES()

    iCntOp = tbOper2.Rows.Count
    If iCntOp <= 0 Then Exit Sub

    tbOpeClo = tbOper2.Clone
    tbOpeClo.Clear()
    Dim s1 As String = ""
    Dim i2 As Integer, j2 As Integer

    For i2 = 0 To iCntOp - 1
      tbOpeClo.Rows.Add(tbOper2.Rows(i2).ItemArray)
      s1 = tbOpeClo.Rows(i2).Item(10).ToString
      If IsDate(s1) Then
        s1 = Format(CDate(s1), "yyyy/MM/dd")
        tbOpeClo.Rows((i2)).Item(10) = s1
      End If
    Next

    tbOper2.Clear()

    DGV.DataSource = tbOpeClo
    tbOpeClo.DefaultView.Sort = "Data ASC, Nota ASC"

    For i2 = 0 To iCntOp - 1
      For j2 = 0 To 12
        sOper(j2) = DGV.Rows(i2).Cells(j2).Value.ToString
        If j2 = 10 Then
          If IsDate(sOper(10)) Then sOper(10) = Format(CDate(sOper(10)), "dd/MM/yyyy")
        End If
      Next
      tbOper2.Rows.Add(sOper)
    Next

    tbOpeClo.Clear()

  End Sub
  ''' <summary>
  ''' Asks whether this term buy is the first purchase of its contract, showing the quantity and
  ''' asset in the caption. Returns "sim" for Yes, the default button, and "nao" for No.
  ''' </summary>
  Private Function TERMO(ByVal quantia As String, ByVal ativo As String) As String
    Dim sMsg As String = "Clique  S I M" & vbCrLf & _
      "---------------  Se esta é a compra de um TERMO COMUM, ou se é a 1ª compra de um TERMO FLEXÍVEL." & vbCrLf & vbCrLf & _
      "Clique  N Ã O" & vbCrLf & _
      "---------------  Se é um TERMO FLEXIVEL, e esta NÃO é a 1ª compra deste contrato de Termo Flexível, mas uma compra subsequente ( 2ª compra, 3ª compra, etc )." & vbCrLf & vbCrLf & _
      "- - - - - - - - - -   A T E N Ç Ã O  - - - - - - - - - -" & vbCrLf & _
      "Num contrato de Termo Flexível é permitido substituir o ativo por outro, durante o prazo do contrato de Termo." & vbCrLf & vbCrLf & _
      "            Esta é a PRIMEIRA compra deste Termo?"
    Dim lResult As DialogResult
    Dim sResp As String

    lResult = MessageBox.Show(sMsg, "Qual é a situação do TERMO de  " & quantia & "  " & ativo & ",  nesta nota ?", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
    If lResult = DialogResult.Yes Then
      sResp = "sim"
    Else
      sResp = "nao"
    End If
    Return sResp
  End Function
  ''' <summary>
  ''' Totals the operation values in column 6 of DataGridView2 and shows the operations total and
  ''' the liquid value with its D/C label.
  ''' </summary>
  Private Sub PREENCHER_VALOR_DAS_OPERACOES_E_VALOR_LIQUIDO()
    iCntOpDG = DataGridView2.Rows.Count
    Dim dTotal As Double = 0
    Dim dCred As Double
    Dim dDeb As Double = 0
    dCred = 0
    Dim dTermo As Double = 0
    sTemVisC = "nao"

    If iCntOpDG > 0 Then
      Dim sMerc As String = ""
      Dim n As Integer
      For n = 0 To iCntOpDG - 1
        sMerc = CStr(DataGridView2.Rows(n).Cells(1).Value)
        ' The first non-numeric value stops the routine with a 1-based row number and leaves the
        ' total boxes unchanged.
        If Not IsNumeric(DataGridView2.Rows(n).Cells(6).Value) Then
          MsgBox("Valor da operação é NÃO numérico na linha " & (n + 1) & vbCrLf & vbCrLf & "Por favor verifique e corrija.")
          Exit Sub
        End If

        ' "TERMO 1C" rows go to the term total, and rows containing "TERMO Pago" or "VISTA Ter."
        ' are skipped. The rest are debits when column 7 is D and credits otherwise. A credit on
        ' VISTA, FRACIONARIO or EXERC OPC sets sTemVisC = "sim".
        If sMerc = "TERMO 1C" Then
          dTermo += CDbl(DataGridView2.Rows(n).Cells(6).Value)
        ElseIf InStr(sMerc, "TERMO Pago") = 0 And InStr(sMerc, "VISTA Ter.") = 0 Then
          If CStr(DataGridView2.Rows(n).Cells(7).Value) = "D" Then
            dDeb += CDbl(DataGridView2.Rows(n).Cells(6).Value)
          Else
            dCred += CDbl(DataGridView2.Rows(n).Cells(6).Value)
            If sMerc = "VISTA" Or sMerc = "FRACIONARIO" Or InStr(sMerc, "EXERC OPC") Then
              sTemVisC = "sim"
            End If
          End If
        End If
      Next
    End If

    ' Example: credits 1000, debits 400 and term 200 give 1000 - 400 - 200 = 400 in TBoxVrTOp.
    dTotal = dCred + -1 * dDeb + -1 * dTermo
    TBoxVrTOp.Text = Format(dTotal, "###,###,##0.00")
    If dCred + dDeb >= 0 Then
      TextVLOp.Text = Format(dCred + dDeb, "###,###,##0.00")
      LbDCliq.Text = "C"
    Else
      TextVLOp.Text = Format(-1 * (dCred + dDeb), "###,###,##0.00")
      LbDCliq.Text = "D"
    End If
    TBoxVrTOp.Refresh()
    TextVLOp.Refresh()
    LbDCliq.Refresh()
  End Sub
  ''' <summary>
  ''' Clears the header fields, resets the year to AnoExerc, hides btnProvi and restores the number
  ''' box color.
  ''' </summary>
  Private Sub LIMPAR_NotaFolhaPregao()
    TBoxNN.Text = "" : btnProvi.Visible = False : TBoxNN.BackColor = White
    TBoxNFo.Text = ""
    TBDia.Text = "" : TBMes.Text = "" : TBAno.Text = AnoExerc
  End Sub
  Private Sub LIMPAR_OPERACAO()
    CBox_CV.Text = "" : CB_TipoM.Text = "" : CB_Prazo.Text = "" : CB_ItemAt.Text = "" : LbAviso3.Visible = False
    CB_Day.Text = "" : TB_Quant.Text = "" : TB_OpAju.Text = "" : TBoxDC.Text = ""
  End Sub



  ''' <summary>
  ''' Lets the user pick a text file, starting in the investor's folder for the year. Only the path
  ''' survives, in FileName and TBoxArquivo, because sr is closed in Finally right after it is
  ''' opened.
  ''' </summary>
  Private Sub btnProcurarArquivo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnProcurarArquivo.Click

    TBoxArquivo.Text = ""

    Try

      With OpenFileDialog1
        ' Set the Filter property to display files of type *.txt.
        .Filter = "Arquivos de TEXTO (*.txt)|*.txt|Todos os arquivos|*.*"

        .InitialDirectory = "C:\TaltaZo\" & Investidor & "\" & AnoExerc & "\"

        ' Show the FileDialog.
        Dim lResult As DialogResult = .ShowDialog()
        If lResult = DialogResult.OK Then

          FileName = .FileName

          sr = New StreamReader(.OpenFile())

          TBoxArquivo.Text = FileName


        End If
      End With

    Catch ex As Exception
      MessageBox.Show(ex.Message)

    Finally
      ' Check this again, since we need to make sure we didn't throw an exception on open.
      If (sr IsNot Nothing) Then
        sr.Close()
      End If
    End Try
  End Sub

  ''' <summary>
  ''' Sets sERepeti to "sim" if tbOper2 already has an operation with this note number, stopping at
  ''' the first match. A number starting with FEO or FET clears the whole form. Any other number
  ''' re-enables the number and date fields so the user can change it, for example by adding a "B"
  ''' suffix.
  ''' </summary>
  Private Sub VER_SE_E_NOTA_REPETIDA_NA_tbOper2()
    sERepeti = "nao"
    iCntOp = tbOper2.Rows.Count
    If iCntOp <= 0 Then Exit Sub

    Dim i1 As Integer
    For i1 = 0 To iCntOp - 1
      If Me.TBoxNN.Text = tbOper2.Rows(i1).Item(0).ToString Then
        sERepeti = "sim"
        If InStr(Me.TBoxNN.Text, "FEO") = 1 Or InStr(Me.TBoxNN.Text, "FET") = 1 Then
          MsgBox("Uma nota de encerramento de opções micadas com este mesmo número já está registrada.  " & vbCrLf & vbCrLf & "Você terá que acessá-la para então refazer este procedimento.", MsgBoxStyle.Information, "Não salvou a nota")
          LIMPAR_FORMULARIO()
          Exit Sub
        Else
          TBoxNN.Enabled = True : TBDia.Enabled = True : TBMes.Enabled = True
          MsgBox("Uma nota com este mesmo número ," & TBoxNN.Text & ", já está registrada." & vbCrLf & vbCrLf & "Para salvar esta nota, tente alterar o ""Número da Nota"" acrescentando uma letra na parte final do número, por exemplo: " _
                  & TBoxNN.Text & "B" & vbCrLf & vbCrLf & "Mas se você usou o botão ""Filtrar dados"", então terá que alterar seu  arquivo de texto, .txt, mudando o número da nota repetida, e se esta nota tiver mais de uma página, terá que mudar em todas as páginas. Para fazer isso, vá na pasta de BosaCalc e abra o arquivo usando o ""Bloco de Notas"".", MsgBoxStyle.Information, "NOTA REPETIDA - Não salvou a nota")
          Exit Sub
        End If
      End If
    Next

  End Sub

  ''' <summary>
  ''' Saving runs in a fixed order. First come the checks: operations present, a number that does
  ''' not start with P, the trading date unless the number contains FET, totals, duplicates and day
  ''' trade. Then the notes row and operation rows are written, notes, operations and asset items
  ''' are sorted, and the results or XML step, backup and combo refresh follow. Each check exits
  ''' before anything is written.
  ''' </summary>
  Private Sub btnSalvarNota_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalvarNota.Click

    ' The label text is compared exactly, including the two spaces, so any other wording of a zero
    ' count passes.
    If LbNumOP.Text = "0  Oper." Then
      MsgBox("Não há operações nesta nota!  ", MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1, "Faltam dados")
      LIMPAR_FORMULARIO()
      Exit Sub
    End If
    If TBoxNN.Text = "" Then
      TBoxNN.Focus()
      MsgBox("Por favor, informe o ""Número da Nota"".", MsgBoxStyle.Information + MsgBoxStyle.DefaultButton1, "Falta o número da nota")
      Exit Sub
    End If
    If InStr(TBoxNN.Text, "P") = 1 Then
      TBoxNN.Focus()
      MsgBox("Está impedido inserir nota iniciando com ""P""." & vbCrLf & vbCrLf & "Digite outro ""Número da Nota"". ", MsgBoxStyle.Information + MsgBoxStyle.DefaultButton1, "Inserindo nota")
      Exit Sub
    End If
    sMsgDayT = "sim" : sMsgDay2 = "sim"
    If InStr(TBoxNN.Text, "FET") = 0 Then
      If CHECAR_A_DATA_DO_PREGAO = "data invalida" Then Exit Sub
    End If

    If VERIFICAR_TOTAIS_ANTES_DE_INSERIR = "TOTAIS COM PROBLEMA" Then Exit Sub

    VER_SE_E_NOTA_REPETIDA_NA_tbOper2()
    If sERepeti = "sim" Then Exit Sub

    sTemOpca = "sim"
    If VERIFICAR_DAY_TRADE = "EXIT_FUNCTION" Then
      MsgBox("Não salvou esta nota.  " & vbCrLf & vbCrLf & "             É preciso corrigí-la para salvá-la.", MsgBoxStyle.Information, "O Day-Trade está incorreto")
      LIMPAR_PAINEL1()
      Exit Sub
    Else

      ' TBoxVrTOpd holds the KR2 result only while the notes row is built, then it is cleared.
      TBoxVrTOpd = BCcl.KR2(sNumOdid & ";" & iCntOpDG & ";" & TBoxNN.Text)

      '===  PREENCHENDO OS DADOS EM tbNotas2  ===

      SALVAR_PARA_A_TABELA_tbNotas2()

      TBoxVrTOpd = ""

      'PREENCHENDO OS DADOS EM tbOper2
      sDP = "0"
      SALVAR_PARA_A_TABELA_tbOper2()

      tbOpeClo.Clear()

      LIMPAR_PAINEL1()

      ORDENAR_TABELA_NOTAS()
      ORDENAR_TABELA_OPERACOES()

      ORDENAR_TABELA_ITENS_ATIVOS()

      iCntPreF = tbLPrejF.Rows.Count

      ' When tbLPrejF has rows, LIMPAR_TABELAS_DE_RESULTADOS runs instead of WRITE_XML_NO_ARQUIVO.
      ' sCrAtualizado is set to "nao" in both cases.
      If iCntPreF > 0 Then
        LIMPAR_TABELAS_DE_RESULTADOS()
      Else
        WRITE_XML_NO_ARQUIVO()
      End If
      sCrAtualizado = "nao"

      FAZER_BACKUP()

      ALIMENTA_COMBOBOX_COM_NUM_DAS_NOTAS()

      sDev = "sim"

    End If

  End Sub

End Class
