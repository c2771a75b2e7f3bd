Imports System.IO
Imports System.Security.Cryptography

Partial Public Class F1Principal
    Inherits System.Windows.Forms.Form

    Private Sub Fechar_ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Fechar_ToolStripMenuItem.Click
        FECHAR_EXERCICIO()
    End Sub

    ''' <summary>
    ''' Saves and backs up the open exercise, then clears the shared state so that the rest of the
    ''' form treats no exercise as open. Nothing happens when ArqSelec already holds the "nenhum"
    ''' marker, so calling it a second time does no harm.
    ''' </summary>
    Sub FECHAR_EXERCICIO()
        lbVermelho.Visible = False
        If ArqSelec <> "nenhum" Then
            ' The data is written before the table check, so it is saved even when the backup
            ' below is refused.
            WRITE_XML_NO_ARQUIVO()

            ' A backup is made only when all five tables hold at least one row. An empty table is
            ' taken as a sign of damaged files, so the existing backup is kept instead of being
            ' replaced with bad data.
            Dim sOKc As String = "sim"
            If tbAAA.Rows.Count = 0 Then sOKc = "nao"
            If tbCentss.Rows.Count = 0 Then sOKc = "nao"
            If tbDesMes.Rows.Count = 0 Then sOKc = "nao"
            If tbDtExer.Rows.Count = 0 Then sOKc = "nao"
            If tbRegist.Rows.Count = 0 Then sOKc = "nao"

            If sOKc = "sim" Then
                FAZER_BACKUP()
            Else
                MsgBox("O programa detectou arquivos corrompidos, " & _
                       "por isso não foi possível fazer novo Backup ao fechar. " & vbCrLf & vbCrLf & _
                       "Use o Backup que está disponível deste Exercício " & _
                       "para tentar resgatar os dados anteriores ao problema.", _
                        MsgBoxStyle.Exclamation)
            End If

            ' Setting "nenhum" back here makes every menu guard of the form that tests ArqSelec
            ' show the open-an-exercise message again, until another exercise is opened.
            ArqSelec = "nenhum"
            sArqSXml = "nenhum"
            AnoExeAn = ""
            AnoExerc = ""
            Investidor = ""
            ToolStripLabel5.Text = "Exercício aberto:  nenhum"
            Lb_Ex_Aberto.Text = "Exercício aberto:  nenhum"
            LbAbraUm.Visible = True
        End If

    End Sub

    Private Sub SairToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SairToolStripMenuItem.Click
        Application.Exit()
    End Sub

    ''' <summary>
    ''' Encrypts text with RijndaelManaged and returns Base64. The key string is forced to 32 ASCII
    ''' characters, which gives a 32-byte key. With the library defaults (128-bit block, CBC, PKCS7
    ''' padding) the ciphertext length is the next multiple of 16 above the input byte count. For
    ''' example, 20 bytes of text become 32 bytes, or 44 Base64 characters. Decifrar reverses it
    ''' only with the same key string and the same IV array.
    ''' </summary>
    Private Function Cifrar(ByVal vstrTextToBeEncrypted As String, ByVal vstrEncryptionKey As String) As String

        Dim bytValue() As Byte
        Dim bytKey() As Byte
        'Placeholder IV: replace with the real value.
        Dim bytIV() As Byte = {0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 15}

        Dim intLength As Integer
        Dim intRemainingLength As Integer
        'Create a MemoryStream to hold the encrypted string
        Dim objMemoryStream As New MemoryStream
        Dim objCryptoStream As CryptoStream
        Dim objRijndaelManaged As RijndaelManaged

        'Remove nulls from the string because the MemoryStream and CryptoStream will add
        ' nulls with the encrypted string.
        vstrTextToBeEncrypted = TiraCaracteresNulos(vstrTextToBeEncrypted)

        'Convert the clear string into a byte array so that it can be 
        ' passed to the encryption object.
        bytValue = System.Text.Encoding.ASCII.GetBytes(vstrTextToBeEncrypted.ToCharArray)

        'Create the key value for the RijndaelManaged cryptography object.
        intLength = Len(vstrEncryptionKey)
        'Truncate the key if it is greater than 32 characters long.
        If intLength >= 32 Then
            'Only use the leftmost 32 characters
            vstrEncryptionKey = Strings.Left(vstrEncryptionKey, 32)
        Else
            'If it less than 32, the pad it to a length of 32 with "X".
            intLength = Len(vstrEncryptionKey)
            ' Example: the key "secret" has 6 characters, so 26 "X" are appended to reach 32
            ' characters and therefore a 32-byte key. Decifrar pads the same way, so both sides
            ' derive identical key bytes.
            intRemainingLength = 32 - intLength
            vstrEncryptionKey = vstrEncryptionKey & StrDup(intRemainingLength, "X")
        End If

        'Convert the key into a byte array.
        bytKey = System.Text.Encoding.ASCII.GetBytes(vstrEncryptionKey.ToCharArray)

        'Create a new instance of the object that will perform the
        ' encryption.
        objRijndaelManaged = New RijndaelManaged

        ' The CryptoStream writes ciphertext into objMemoryStream. FlushFinalBlock must run before
        ' ToArray, or the padded last block would be missing from the result and decryption of it
        ' would fail.
        Try

            'Create a CryptoStream that links the MemoryStream to the
            ' encryption algorithm.
            objCryptoStream = New CryptoStream(objMemoryStream, _
                                      objRijndaelManaged.CreateEncryptor(bytKey, _
                                                              bytIV), _
                                      CryptoStreamMode.Write)

            'Pass the array containing the clear string to the
            ' encrypt algorithm.  This will perform the encryption.
            objCryptoStream.Write(bytValue, 0, bytValue.Length)
            'Insert nulls in any remaining bytes to ensure that optimal
            ' encryption is performed.
            objCryptoStream.FlushFinalBlock()

            'Convert the encrypted string in the MemoryStream to an array.
            bytEncoded = objMemoryStream.ToArray

            'Close the streams.
            objMemoryStream.Close()
            objCryptoStream.Close()

        Catch ex As Exception
        End Try

        'Convert the encrypted data to string format and return it.
        Return System.Convert.ToBase64String(bytEncoded)

    End Function

    ''' <summary>
    ''' Reverses Cifrar: it Base64-decodes the input, builds the same 32-byte key and reads the
    ''' plaintext through a decrypting CryptoStream. Input that is not valid Base64 raises
    ''' FormatException before the Try. A wrong key or altered ciphertext surfaces as an exception
    ''' that is passed on to the caller.
    ''' </summary>
    Private Function Decifrar(ByVal vstrStringToBeDecrypted As String, _
                      ByVal vstrDecryptionKey As String) As String

        Dim bytDataToBeDecrypted() As Byte
        Dim bytTemp() As Byte
        'Placeholder IV: replace with the real value.
        Dim bytIV() As Byte = {0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 15}

        Dim bytDecryptionKey() As Byte

        Dim intLength As Integer
        Dim intRemainingLength As Integer
        'Create a new instance of the object that will perform the
        ' decryption.
        Dim objRijndaelManaged As New RijndaelManaged
        Dim objMemoryStream As MemoryStream
        Dim objCryptoStream As CryptoStream
        Dim strReturnString As String = String.Empty

        'Convert the encrypted string to a byte array so that it can be
        ' decrypted.
        bytDataToBeDecrypted = System.Convert.FromBase64String(vstrStringToBeDecrypted)

        'Create the key value for the RijndaelManaged cryptography object.
        intLength = Len(vstrDecryptionKey)
        'Truncate the key if it is greater than 32 characters long.
        If intLength >= 32 Then
            'Only use the leftmost 32 characters.
            vstrDecryptionKey = Strings.Left(vstrDecryptionKey, 32)
        Else
            'If it less than 32, then pad it to a length of 32 with "X".
            intLength = vstrDecryptionKey.Length
            ' Same padding rule as Cifrar, so a 10-character key gets 22 "X" characters and the
            ' two methods agree on the key bytes.
            intRemainingLength = 32 - intLength
            vstrDecryptionKey = vstrDecryptionKey & StrDup(intRemainingLength, "X")
        End If

        'Convert the key into a byte array.
        bytDecryptionKey = System.Text.Encoding.ASCII.GetBytes(vstrDecryptionKey.ToCharArray)

        'Create a new byte array to hold the decrypted string.
        ReDim bytTemp(bytDataToBeDecrypted.Length)

        'Create a memory stream containing the string to be decrypted.
        objMemoryStream = New MemoryStream(bytDataToBeDecrypted)

        ' The ReDim above gives bytTemp one slot more than the ciphertext length. That is enough
        ' room, because with padding the plaintext is always shorter than the ciphertext. The
        ' unused tail stays zero and is stripped by TiraCaracteresNulos before the string is
        ' returned.
        Try
            'Create a CryptoStream to link the Memory stream and the
            ' ecryption algorithm.
            objCryptoStream = New CryptoStream(objMemoryStream, _
                                              objRijndaelManaged.CreateDecryptor(bytDecryptionKey, _
                                                                         bytIV), _
                                              CryptoStreamMode.Read)

            'Perform the decryption.  This process will leave null
            ' charcters in the cleartext byte array.
            objCryptoStream.Read(bytTemp, 0, bytTemp.Length)
            If objCryptoStream.CanWrite Then objCryptoStream.FlushFinalBlock()

            'Close the streams.
            objMemoryStream.Close()
            objCryptoStream.Close()

        Catch ex As Exception
            ' A bare Throw rethrows the original exception with its stack trace, so callers can
            ' tell a failed decryption from an empty result.
            Throw
        End Try

        'Convert the byte data to a string and return it.  Strip the nulls
        ' out prior to doing the conversion.
        Return TiraCaracteresNulos(System.Text.Encoding.ASCII.GetString(bytTemp))

    End Function

    ''' <summary>
    ''' Removes every Chr(0) from a string, using 1-based InStr positions. When a null at position p
    ''' is cut out, the next character moves into p, so the search restarts at p rather than p+1.
    ''' Example: "A", null, null, "B" finds p=2 and becomes "A", null, "B". It finds p=2 again and
    ''' becomes "AB". InStr then returns 0 and the loop ends. An input with no nulls comes back
    ''' unchanged.
    ''' </summary>
    Private Function TiraCaracteresNulos(ByVal vstrStringWithNulls As String) As String

        Dim intPosition As Integer = 1
        Dim strTemp As String
        Dim strNullFreeString As String = vstrStringWithNulls

        Do While intPosition > 0
            intPosition = InStr(intPosition, strNullFreeString, vbNullChar)
            If intPosition > 0 Then
                strTemp = strNullFreeString
                strNullFreeString = Strings.Left(strTemp, intPosition - 1) & _
                                Strings.Right(strTemp, Len(strTemp) - intPosition)
            End If
            ' Stops once the removed null was the last character. Example: "AB" plus a null gives
            ' p=3, which is beyond the new length of 2.
            If intPosition > strNullFreeString.Length Then Exit Do
        Loop
        Return strNullFreeString

    End Function

    '################################################################################  
    ' REGISTRANDO TÍTULOS - BOLSAS  
    '################################################################################  
    Private Sub NotaBovespaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NotaBovespaToolStripMenuItem.Click
        BOVESPA()
    End Sub

    ''' <summary>
    ''' The small routines in this section all share one guard: with no exercise open, they show the
    ''' standard message and return before their form is opened.
    ''' </summary>
    Private Sub BOVESPA()
        If ArqSelec = "nenhum" Then
            MENSAGEM_PARA_ABRIR_UM_EXERCICIO()
            Exit Sub
        End If
        F3NCorretagem.Show()
    End Sub

    Private Sub NotaBMeFToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NotaBMeFToolStripMenuItem.Click
        BMeFUTURO()
    End Sub

    Private Sub BMeFUTURO()
        If ArqSelec = "nenhum" Then
            MENSAGEM_PARA_ABRIR_UM_EXERCICIO()
            Exit Sub
        End If
        F3NCorretagem_2.Show()
    End Sub

    Private Sub RelacaoDeTodasAsOperacoesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RelacaoDeTodasAsOperacoesToolStripMenuItem.Click
        RELACAO_DAS_OPERACOES()
    End Sub

    Private Sub RELACAO_DAS_OPERACOES()
        If ArqSelec = "nenhum" Then
            MENSAGEM_PARA_ABRIR_UM_EXERCICIO()
            Exit Sub
        End If
        F3Operacoes.Show()
    End Sub

    Private Sub PosiçãoInicialToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PosiçãoInicialToolStripMenuItem.Click
        POSICAO_INICIAL()
    End Sub

    Private Sub POSICAO_INICIAL()
        If ArqSelec = "nenhum" Then
            MENSAGEM_PARA_ABRIR_UM_EXERCICIO()
            Exit Sub
        End If
        F3PosicaoInicial.Show()
    End Sub

    Private Sub PrejuízoACompensarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrejuízoACompensarToolStripMenuItem.Click
        PREJUIZO_A_COMPENSAR()
    End Sub

    Private Sub PREJUIZO_A_COMPENSAR()
        If ArqSelec = "nenhum" Then
            MENSAGEM_PARA_ABRIR_UM_EXERCICIO()
            Exit Sub
        End If
        F3Prejuizos.Show()
    End Sub

    Private Sub InserirOutrasDespesasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InserirOutrasDespesasToolStripMenuItem.Click
        CUSTOS_E_DESPESAS()
    End Sub

    Private Sub CUSTOS_E_DESPESAS()
        If ArqSelec = "nenhum" Then
            MENSAGEM_PARA_ABRIR_UM_EXERCICIO()
            Exit Sub
        End If
        F3Despesas.Show()
    End Sub

    Private Sub PAGAMENTODoIRToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PAGAMENTODoIRToolStripMenuItem.Click
        IMPOSTO_RECOLHIDO()
    End Sub

    ''' <summary>
    ''' Besides the common guard, this form is also blocked while a credit request is pending for
    ''' the exercise.
    ''' </summary>
    Private Sub IMPOSTO_RECOLHIDO()
        If ArqSelec = "nenhum" Then
            MENSAGEM_PARA_ABRIR_UM_EXERCICIO()
            Exit Sub
        End If

        ' Row 2, column 0 of tbCentss equal to "N" is what blocks the form. The Count > 2 test
        ' makes sure Rows(2) exists, so tables with fewer rows skip the check instead of throwing.
        If tbCentss.Rows.Count > 2 Then
            If tbCentss.Rows(2).Item(0).ToString = "N" Then
                MsgBox("Este Exercício tem um pedido de créditos FORMULADO em andamento." _
                & vbCrLf & vbCrLf _
                & "Alguns BOTÕES FICAM DESATIVADOS se houver pedido em andamento." _
                & vbCrLf & vbCrLf _
                & "Acesse " & Chr(34) & "Usar créditos..." & Chr(34) & "  para  " _
                & Chr(34) & "Refazer o pedido..." & Chr(34) & "  ou  " _
                & Chr(34) & "Cancelar pedido" & Chr(34) & ".")
                Exit Sub
            End If
        End If

        F3PagamentoDoIR.Show()
    End Sub

    Private Sub UmResumoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UmResumoToolStripMenuItem.Click
        ' When F1Exercicio is the default form instance, Close disposes it and the next Show
        ' creates a new one. The summary is therefore rebuilt instead of just being brought to the
        ' front.
        F1Exercicio.Close()
        F1Exercicio.Show()
    End Sub

    Private Sub DeResultadosDeCOMUNSToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeResultadosDeCOMUNSToolStripMenuItem.Click
        APURACAO_DE_RESULTADOS()
    End Sub

    ''' <summary>
    ''' iSelect is shared state set just before F5Apuracao.Show. The handlers here set 0 for common
    ''' results, 1 for day trade, 2 for income tax, 4 for realizations and 6 for real estate funds.
    ''' Apart from that value, their code is the same.
    ''' </summary>
    Private Sub APURACAO_DE_RESULTADOS()

        If ArqSelec = "nenhum" Then
            MENSAGEM_PARA_ABRIR_UM_EXERCICIO()
            Exit Sub
        End If

        ' The calculation opens only when BCcl.DK applied to row 4, column 1 of tbRegist gives "-
        ' - -". Any other result opens F1Pendencias and explains how to correct the invalid notes.
        ' tbRegist must have at least five rows here, or Rows(4) throws.
        If BCcl.DK(tbRegist.Rows(4).Item(1).ToString) = "- - -" Then
            iSelect = 0
            F5Apuracao.Show()
        Else
            F1Pendencias.Show()
            MsgBox("Há pelo menos uma nota inválida, por isso não pode fazer a Apuração de " _
                   & "Resultados." & vbCrLf & vbCrLf _
                   & "1) Clique no botão " & Chr(34) & "Ver notas inválidas" & Chr(34) _
                   & ", para saber o(s) número(s); " _
                   & vbCrLf & "2) Acesse o formulário Bovespa, ou BM&F; e " _
                   & vbCrLf & "3) Compare com a nota em PDF. " & vbCrLf & vbCrLf _
                   & "Se não for possível corrigir, delete a nota e após insira novamente.", _
                   MsgBoxStyle.Exclamation, "Há notas inválidas/violadas")
        End If

    End Sub

    ''' <summary>
    ''' Same gate as APURACAO_DE_RESULTADOS, but with iSelect = 2.
    ''' </summary>
    Private Sub IMPOSTO_DE_RENDA()

        If ArqSelec = "nenhum" Then
            MENSAGEM_PARA_ABRIR_UM_EXERCICIO()
            Exit Sub
        End If

        If BCcl.DK(tbRegist.Rows(4).Item(1).ToString) = "- - -" Then
            iSelect = 2
            F5Apuracao.Show()
        Else
            F1Pendencias.Show()
            MsgBox("Há pelo menos uma nota inválida, por isso não pode fazer a Apuração de " _
                   & "Resultados." & vbCrLf & vbCrLf _
                   & "1) Clique no botão " & Chr(34) & "Ver notas inválidas" & Chr(34) _
                   & ", para saber o(s) número(s); " _
                   & vbCrLf & "2) Acesse o formulário Bovespa, ou BM&F; e " _
                   & vbCrLf & "3) Compare com a nota em PDF. " & vbCrLf & vbCrLf _
                   & "Se não for possível corrigir, delete a nota e após insira novamente.", _
                   MsgBoxStyle.Exclamation, "Há notas inválidas/violadas")
        End If

    End Sub

    ''' <summary>
    ''' Same gate as APURACAO_DE_RESULTADOS, but with iSelect = 1.
    ''' </summary>
    Private Sub DeResultadosDeDAYTRADEToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeResultadosDeDAYTRADEToolStripMenuItem.Click

        If ArqSelec = "nenhum" Then
            MENSAGEM_PARA_ABRIR_UM_EXERCICIO()
            Exit Sub
        End If

        If BCcl.DK(tbRegist.Rows(4).Item(1).ToString) = "- - -" Then
            iSelect = 1
            F5Apuracao.Show()
        Else
            F1Pendencias.Show()
            MsgBox("Há pelo menos uma nota inválida, por isso não pode fazer a Apuração de " _
                   & "Resultados." & vbCrLf & vbCrLf _
                   & "1) Clique no botão " & Chr(34) & "Ver notas inválidas" & Chr(34) _
                   & ", para saber o(s) número(s); " _
                   & vbCrLf & "2) Acesse o formulário Bovespa, ou BM&F; e " _
                   & vbCrLf & "3) Compare com a nota em PDF. " & vbCrLf & vbCrLf _
                   & "Se não for possível corrigir, delete a nota e após insira novamente.", _
                   MsgBoxStyle.Exclamation, "Há notas inválidas/violadas")
        End If

    End Sub

    Private Sub ImpostoDeRendaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImpostoDeRendaToolStripMenuItem.Click
        IMPOSTO_DE_RENDA()
    End Sub

    Private Sub CarteiraToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CarteiraToolStripMenuItem.Click
        APURACAO_DA_CARTEIRA()
    End Sub

    ''' <summary>
    ''' Same gate as APURACAO_DE_RESULTADOS, but with iSelect = 4.
    ''' </summary>
    Private Sub RelacaoDeRealizacoesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RelacaoDeRealizacoesToolStripMenuItem.Click

        If ArqSelec = "nenhum" Then
            MENSAGEM_PARA_ABRIR_UM_EXERCICIO()
            Exit Sub
        End If

        If BCcl.DK(tbRegist.Rows(4).Item(1).ToString) = "- - -" Then
            iSelect = 4
            F5Apuracao.Show()
        Else
            F1Pendencias.Show()
            MsgBox("Há pelo menos uma nota inválida, por isso não pode fazer a Apuração de " _
                   & "Resultados." & vbCrLf & vbCrLf _
                   & "1) Clique no botão " & Chr(34) & "Ver notas inválidas" & Chr(34) _
                   & ", para saber o(s) número(s); " _
                   & vbCrLf & "2) Acesse o formulário Bovespa, ou BM&F; e " _
                   & vbCrLf & "3) Compare com a nota em PDF. " & vbCrLf & vbCrLf _
                   & "Se não for possível corrigir, delete a nota e após insira novamente.", _
                   MsgBoxStyle.Exclamation, "Há notas inválidas/violadas")
        End If

    End Sub


'############################################################################## 
' TERMOS DE APRESENTAÇÃO 
'############################################################################## 
    Private Sub RBNaoAceito_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RBNaoAceito.CheckedChanged
        ' Records that the terms were not accepted for the current sVersao. The matching row of
        ' tbTCs gets "1" in column 1, or a new row is added when the table is empty. ds2 is then
        ' written straight to its settings XML file, so the choice lasts across runs. PanelTer
        ' stays visible and the menus stay as TermosToolStripMenuItem_Click left them.
        If RBNaoAceito.Checked Then
            ' The row count is kept in a String and converted to Double for the test and the loop
            ' bound. For example, 3 rows give i = 0 to 2.
            Dim xNumR As String = tbTCs.Rows.Count
            If CType(xNumR, Double) > 0 Then
                For i = 0 To CType(xNumR, Double) - 1
                    If sVersao = tbTCs.Rows(i).Item(0).ToString Then
                        tbTCs.Rows(i).Item(1) = "1"
                        ds2.WriteXml("C:\TaltaZo\aabcini.xml")
                        PanelTer.Visible = True
                        MsgBox("Agradecemos seu interesse. " & vbCrLf & vbCrLf & _
                        "Para tirar dúvidas, ou fazer críticas e sugestões, por favor, envie-nos um e-mail para:  contato@exemplo.example ", , "TaltaZo")
                        ' Exit For stops at the first row whose version matches, so later rows
                        ' with the same version keep their old flag.
                        Exit For
                    End If
                Next
            Else
                tbTCs.Rows.Add(sVersao, "1")
                ds2.WriteXml("C:\TaltaZo\aabcini.xml")
                PanelTer.Visible = True
                MsgBox("Agradecemos seu interesse. " & vbCrLf & vbCrLf & _
                "Para tirar dúvidas, ou fazer críticas e sugestões, por favor, envie-nos um e-mail para:  contato@exemplo.example ", , "TaltaZo")
            End If

        End If
    End Sub

    Private Sub RBLiEAceito_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RBLiEAceito.CheckedChanged
        ' Acceptance sets column 1 to "0" for the current version, hides the panel and re-enables
        ' both menus. This loop has no Exit For, so every row with this version is updated, and
        ' the file is rewritten once per match.
        If RBLiEAceito.Checked Then

            Dim xNumR As String = tbTCs.Rows.Count
            If CType(xNumR, Double) > 0 Then
                For i = 0 To CType(xNumR, Double) - 1
                    If sVersao = tbTCs.Rows(i).Item(0).ToString Then
                        PanelTer.Visible = False
                        MenuStrip1.Enabled = True
                        ToolStrip1.Enabled = True
                        MenuStrip1.Refresh()
                        ToolStrip1.Refresh()
                        tbTCs.Rows(i).Item(1) = "0"
                        ds2.WriteXml("C:\TaltaZo\aabcini.xml")
                    End If
                Next
            Else
                PanelTer.Visible = False
                MenuStrip1.Enabled = True
                ToolStrip1.Enabled = True
                MenuStrip1.Refresh()
                ToolStrip1.Refresh()
                tbTCs.Rows.Add(sVersao, "0")
                ds2.WriteXml("C:\TaltaZo\aabcini.xml")
            End If

            ' Counts the subfolders of the program folder other than "Application Files".
            ' F1Exercicio is shown only when that count is zero.
            Dim i2 As Integer = 0
            Dim arrayOfDirectories() As String
            arrayOfDirectories = Directory.GetDirectories("C:\TaltaZo\")
            For Each directoryName In arrayOfDirectories
                If Path.GetFileName(directoryName) = "Application Files" Then
                Else
                    i2 = i2 + 1
                End If
            Next
            If i2 = 0 Then
                F1Exercicio.Show()
            End If
        End If

    End Sub

    ''' <summary>
    ''' The event forms below open without the ArqSelec check that the other menu entries use.
    ''' </summary>
    Private Sub SubscriçãoDeAçõesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubscriçãoDeAçõesToolStripMenuItem.Click
        F4Subscricao.Show()
    End Sub

    Private Sub BonificaçãoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BonificaçãoToolStripMenuItem.Click
        F4Bonificacao.Show()
    End Sub

    Private Sub DesdobramentosSplitsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DesdobramentosSplitsToolStripMenuItem.Click
        F4Desdobrame.Show()
    End Sub

    Private Sub GrupamentoDeAçõesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GrupamentoDeAçõesToolStripMenuItem.Click
        F4Grupame.Show()
    End Sub

    Private Sub DividendosEJurosPagosAoInvestidorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DividendosEJurosPagosAoInvestidorToolStripMenuItem.Click
        F4Dividendos.Show()
    End Sub

    Private Sub TermosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TermosToolStripMenuItem.Click
        ' Disables both menus and shows the terms panel, so a choice has to be made through the
        ' radio buttons. Clearing RBLiEAceito makes a later click on it raise CheckedChanged
        ' again, because setting an already checked button to True raises no event.
        MenuStrip1.Enabled = False
        ToolStrip1.Enabled = False
        PanelTer.Visible = True
        RBLiEAceito.Checked = False
    End Sub

    Private Sub UmResumoDoProgramaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UmResumoDoProgramaToolStripMenuItem.Click
        F1Exercicio.Show()
    End Sub


    Private Sub PendênciasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PendênciasToolStripMenuItem.Click
        PENDENCIAS_DO_EXERCICIO()
    End Sub

    Private Sub PENDENCIAS_DO_EXERCICIO()
        If ArqSelec = "nenhum" Then
            MENSAGEM_PARA_ABRIR_UM_EXERCICIO()
            Exit Sub
        End If
        ' iXX and iYY are set here before F1Pendencias is shown. The other paths in this file that
        ' open F1Pendencias leave them unchanged.
        iXX = 90
        iYY = 124
        F1Pendencias.Show()
    End Sub

    ''' <summary>
    ''' Same gate as APURACAO_DE_RESULTADOS, but with iSelect = 6.
    ''' </summary>
    Private Sub FundosDeInvestimentoImobiliarioToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FundosDeInvestimentoImobiliarioToolStripMenuItem.Click
        If ArqSelec = "nenhum" Then
            MENSAGEM_PARA_ABRIR_UM_EXERCICIO()
            Exit Sub
        End If

        If BCcl.DK(tbRegist.Rows(4).Item(1).ToString) = "- - -" Then
            iSelect = 6
            F5Apuracao.Show()
        Else
            F1Pendencias.Show()
            MsgBox("Há pelo menos uma nota inválida, por isso não pode fazer a Apuração de " _
                   & "Resultados." & vbCrLf & vbCrLf _
                   & "1) Clique no botão " & Chr(34) & "Ver notas inválidas" & Chr(34) _
                   & ", para saber o(s) número(s); " _
                   & vbCrLf & "2) Acesse o formulário Bovespa, ou BM&F; e " _
                   & vbCrLf & "3) Compare com a nota em PDF. " & vbCrLf & vbCrLf _
                   & "Se não for possível corrigir, delete a nota e após insira novamente.", _
                   MsgBoxStyle.Exclamation, "Há notas inválidas/violadas")
        End If
    End Sub

    Private Sub GravarLEMBRETEToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GravarLEMBRETEToolStripMenuItem.Click
        GRAVAR_LEMBRETE()
    End Sub

    Private Sub GRAVAR_LEMBRETE()
        If ArqSelec = "nenhum" Then
            MENSAGEM_PARA_ABRIR_UM_EXERCICIO()
            Exit Sub
        End If
        F2Lembrete.Show()
    End Sub

End Class
