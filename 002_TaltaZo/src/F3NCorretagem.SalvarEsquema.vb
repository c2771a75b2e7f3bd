' Handles the form's scheme buttons and loads a broker statement text file into tbLido.
' ALIMENTAR_TABELA_tbLido reads and normalises the file; a new file path clears that table and
' resets sElegeu and sPriNota. btnSave_Click saves either a new scheme row or the closing-column
' offsets; btnEsquema_Click erases all BOVESPA schemes. Both persist ds2 to the same XML file, so
' on-disk schemes stay in step with memory.
Imports System.IO
Imports System.Text

Partial Public Class F3NCorretagem
    Inherits System.Windows.Forms.Form

    'esta variável separa o layout de corretagem e taxas da corretoras que puxam a parcela NB (net bought) na frente, das que puxam depois

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        ' Closes the line-picking panel, re-enables the filtering buttons and stops Timer1.
        PaLinhas.Visible = False
        btnProcurarArquivo.Enabled = True
        btnFiltrarDados.Enabled = True
        btnVerLinha.Enabled = True
        Timer1.Enabled = False

        ' LbEsq.Text is compared with numbers, so mode 1 or 2 must be stored as digits.
        If LbEsq.Text = 1 Then  'esquema: 1=inserir; 2=receipts e Deliveries 
            ' The new scheme's number equals the row count before the add, e.g. with 3 rows it
            ' gets 3, so numbers run 0, 1, 2, … while no rows are removed.
            iCnEsq = tbEsqNPr.Rows.Count
            sNoEsq = iCnEsq
            sElegeu = sNoEsq
            tbEsqNPr.Rows.Add(sNoEsq, iD_Nota, iC_Nota, iD_Preg, iC_Preg)
            ' Writing ds2 right after the add keeps the new scheme on disk for later runs.
            ds2.WriteXml("C:\TaltaZo\aabcini.xml")
            MsgBox("Ok." + vbNewLine + vbNewLine + "Clique em  ""Filtrar dados"".", MsgBoxStyle.Information, "Filtrando dados")
        ElseIf LbEsq.Text = 2 Then

            ' The bound is inclusive, so iT + 1 rows of tbEsqFec are filled.
            For i As Integer = 0 To iT  'iT é metade total das linhas do esquema 
                ' With iIRRFCom at -1 the offsets are read one slot ahead, e.g. row 0 takes
                ' iDFec(1) and iCFec(1); otherwise row i takes slot i.
                If iIRRFCom = -1 Then
                    tbEsqFec.Rows(i)(2) = iDFec(i + 1)
                    tbEsqFec.Rows(i)(3) = iCFec(i + 1)
                Else
                    tbEsqFec.Rows(i)(2) = iDFec(i)
                    tbEsqFec.Rows(i)(3) = iCFec(i)
                End If
            Next

            ' Clears the first-note flag so the next "Filtrar dados" run does not treat the note
            ' as the first one.
            sPriNota = "nao"

            MsgBox("Ok." + vbNewLine + vbNewLine + "Novamente " & _
            " clique em " & Chr(34) & "Filtrar dados" & Chr(34) & ".", MsgBoxStyle.Information, "Filtrando dados")

        End If
    End Sub

    ''' <summary>
    ''' Returns "SIM" when the value is numeric and its third-to-last character is a comma, e.g.
    ''' "12,50" gives ",50" and so "SIM", while "1250" gives "250" and so "NAO". Non-numeric input
    ''' always returns "NAO".
    ''' </summary>
    Private Function DINHEIRO(sD As Object) As String

        If IsNumeric(sD) Then
            sD = Strings.Right(sD, 3)
            If Mid(sD, 1, 1) = "," Then
                Return "SIM"
            End If
            Return "NAO"
        End If
        Return "NAO"

    End Function

    ''' <summary>
    ''' Any edit to the path drops the chosen scheme and the lines already read, so the next read
    ''' starts from the new file.
    ''' </summary>
    Private Sub TBoxArquivo_TextChanged(sender As Object, e As EventArgs) Handles TBoxArquivo.TextChanged
        sElegeu = ""
        sPriNota = "sim"
        tbLido.Clear()
    End Sub

    Private Sub btnEsquema_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEsquema.Click
        Dim Msg As String
        Dim Response As DialogResult
        Msg = "Se o esquema de filtragem que você criou anteriormente está falhando ao captar os dados, você poderá apagar o esquema, e depois refazê-lo. Não esqueça que você terá que apagar as notas erradas, ou se deletar o arquivo todo, .xml, terá que recomeçar, criando novo Exercício (" & Chr(34) & "Exercício" & Chr(34) & " -> " & Chr(34) & "Novo" & Chr(34) & " ->, etc.). " & vbNewLine & vbNewLine & "LEMBRE-SE que no caso de apagar notas, também ficam perdidas as convalidações que, por ventura, já tenham sido feitas nestas notas." & vbNewLine & vbNewLine & "Você quer apagar o Esquema AGORA ?    (só apaga o Esquema de mercado Bovespa)"   ' Define message.
        Response = MessageBox.Show(Msg, "Refazendo um Esquema de Filtragem de Dados", MessageBoxButtons.YesNo, _
             MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
        ' Only tbEsqNPr is cleared and saved. The counters are reset so the next saved scheme
        ' starts again at number 0.
        If Response = DialogResult.Yes Then    ' User chose Yes.
            tbEsqNPr.Clear()
            ds2.WriteXml("C:\TaltaZo\aabcini.xml")
            MsgBox("Os Esquemas do mercado BOVESPA foram apagados.")
            sElegeu = ""
            sNoEsq = ""
            iCnEsq = 0
        End If

    End Sub

    Private Sub btnAlterar_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAlterar.MouseHover
        ' Both buttons show their hint at the same fixed spot. The MouseLeave handlers hide it.
        lbDica.Location = New Point(572, 550)
        lbDica.Text = "Salvar as alterações desta nota"
        lbDica.Visible = True
    End Sub

    Private Sub btnAlterar_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAlterar.MouseLeave
        lbDica.Visible = False
    End Sub

    Private Sub btnDeletar_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeletar.MouseHover
        lbDica.Location = New Point(572, 550)
        lbDica.Text = "Deletar esta nota"
        lbDica.Visible = True
    End Sub

    Private Sub btnDeletar_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeletar.MouseLeave
        lbDica.Visible = False
    End Sub
    Private Function LETRA_MAIUSCULA_SEM_ACENTO(ByVal sLin As String) As String  'maiuscula sem acento
        Dim i As Integer

        ' Uppercasing first means only the capital accented letters need to be mapped. Letters not
        ' listed here are left unchanged.
        sLin = UCase(sLin)
        i = InStr(sLin, "Ã")
        If i > 0 Then sLin = sLin.Replace("Ã", "A")
        i = InStr(sLin, "Á")
        If i > 0 Then sLin = sLin.Replace("Á", "A")
        i = InStr(sLin, "À")
        If i > 0 Then sLin = sLin.Replace("À", "A")
        i = InStr(sLin, "É")
        If i > 0 Then sLin = sLin.Replace("É", "E")
        i = InStr(sLin, "Ê")
        If i > 0 Then sLin = sLin.Replace("Ê", "E")
        i = InStr(sLin, "Ë")
        If i > 0 Then sLin = sLin.Replace("Ë", "E")
        i = InStr(sLin, "Í")
        If i > 0 Then sLin = sLin.Replace("Í", "I")
        i = InStr(sLin, "Õ")
        If i > 0 Then sLin = sLin.Replace("Õ", "O")
        i = InStr(sLin, "Ó")
        If i > 0 Then sLin = sLin.Replace("Ó", "O")
        i = InStr(sLin, "Ö")
        If i > 0 Then sLin = sLin.Replace("Ö", "O")
        i = InStr(sLin, "Ú")
        If i > 0 Then sLin = sLin.Replace("Ú", "U")
        i = InStr(sLin, "Ç")
        If i > 0 Then sLin = sLin.Replace("Ç", "C")
        LETRA_MAIUSCULA_SEM_ACENTO = sLin
    End Function

    ''' <summary>
    ''' Returns "continuar" on success, or "abortar" when the file is missing or no line is kept.
    ''' </summary>
    Private Function ALIMENTAR_TABELA_tbLido() As String
        'sigla: tbli 

        ALIMENTAR_TABELA_tbLido = "continuar"

        Dim st_LEITURA As IO.StreamReader
        tbLido.Clear()
        iCntLido = 0
        Dim sLinha As String = ""
        Dim sGravar As String = ""
        Dim cPalavra, cLeitura As Char
        Dim sBrancoVirgula As String
        Dim s As Integer = 0
        Dim tbl_EDITAR_LINA_EDT As Integer

        If System.IO.File.Exists(TBoxArquivo.Text) Then
            st_LEITURA = New IO.StreamReader(TBoxArquivo.Text, System.Text.Encoding.Default)
            tbl_EDITAR_LINA_EDT = 0                     'inicio a leitura do arquivo de texto
            Do While Not st_LEITURA.EndOfStream

                sLinha = st_LEITURA.ReadLine()
                ' Empty lines are skipped but still advance the line counter, so kept lines keep
                ' their position in the file.
                If sLinha = "" Then
                    GoTo seguir85
                End If

                sLinha = LETRA_MAIUSCULA_SEM_ACENTO(sLinha)

                ' Market names become three-letter codes and "R$" is removed before the character
                ' filter runs.
                sLinha = sLinha.Replace("MERCADO A VISTA", "VIS")
                sLinha = sLinha.Replace("MERC. FRACIONARIO", "FRA")
                sLinha = sLinha.Replace("MERCADO FRACIONARIO", "FRA")
                sLinha = sLinha.Replace("OPCAO DE COMPRA", "OPC")
                sLinha = sLinha.Replace("OPCAO DE VENDA", "OPV")
                sLinha = sLinha.Replace("R$ ", "")
                sLinha = sLinha.Replace("R$", "")
                sLinha = sLinha.Trim

                If tbl_EDITAR_LINA_EDT >= iCaExcel + 1 Then  'começa depois de desprezar a primeira linha onde começa o Receipt

                    sGravar = ""
                    sBrancoVirgula = "sim"
                    For Each cPalavra In sLinha
                        s = Asc(cPalavra)
                        ' Only character codes 33 to 93 are kept: digits, capital letters and most
                        ' punctuation. Each run of other characters, including spaces, becomes a
                        ' single space. For example, "PETR4   ON" becomes "PETR4 ON".
                        If s > 32 And s < 94 Then
                            cLeitura = Chr(s)
                            sGravar = sGravar & cLeitura
                            sBrancoVirgula = "sim"
                        Else
                            If sBrancoVirgula = "sim" Then
                                sGravar = sGravar & " "
                                sBrancoVirgula = "nao"
                            End If
                        End If
                    Next cPalavra
                    ' Each row stores the line's file index next to its cleaned text.
                    tbLido.Rows.Add(tbl_EDITAR_LINA_EDT, sGravar)
                End If
seguir85:
                tbl_EDITAR_LINA_EDT = tbl_EDITAR_LINA_EDT + 1
            Loop
            st_LEITURA.Close()
        Else
            MsgBox("Não existe o arquivo na pasta que você informou. ", MsgBoxStyle.Information, "erro encontrado: 6E")
            Return "abortar"
        End If

        ' iCntLido holds the number of kept rows for later use, and a count of zero aborts the
        ' import.
        iCntLido = tbLido.Rows.Count
        If iCntLido = 0 Then
            MsgBox("Nenhuma linha foi copiada do arquivo de texto." + vbNewLine + vbNewLine + "Por favor, abra o arquivo de texto e verifique seu conteúdo.", MsgBoxStyle.Information, "O arquivo está vazio")
            Return "abortar"
        End If

    End Function

End Class
