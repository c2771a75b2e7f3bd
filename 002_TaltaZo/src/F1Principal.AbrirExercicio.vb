' Opens a saved exercise, meaning one investor's one-year XML file kept under
' C:\TaltaZo\<investor>\<year>\, and makes it the open exercise of the main form. The file name is
' checked against the Investidor_Ano.xml pattern before the tables are cleared and reloaded. The
' loaded settings rows are then normalized. The order tables (tb1Odide/tb2Odide) and the
' tb1Ilepa/tb2Ilepa tables are merged, sorted and written back. Form-level fields such as
' ArqSelec, Investidor, AnoExerc and sArqSXml carry the open exercise to the rest of the form.
' ArqSelec = "nenhum" means nothing is open, and every refusal or failure puts that value back.
Imports System.Xml
Imports BCcomplement.BCclass

Partial Public Class F1Principal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs one open attempt. If an exercise is already open, it first offers to save and close it,
    ''' then loops once more to show the file dialog. The method ends after a single attempt,
    ''' whether the file is accepted, refused or cancelled, or an exception is caught.
    ''' </summary>
    Private Sub ABRIR_EXERCICIO()
        ' Counts the subfolders of C:\TaltaZo\, so that an install with no investor folder is
        ' stopped before the dialog opens.
        Dim e As Integer = 0
        Dim l, p, p1, p2, p3, p1d, p4, qta, qtb As Integer
        Dim q, sOPmes1, sOPmes2, sOSt1, sOSt2 As String
        Dim strTexto1, strTexto2, strTexto3, strTexto4, sInves, sInvest As String
        Dim resp1 As Windows.Forms.DialogResult
        ' The exclusion compares the folder's name. Every other folder counts as an investor folder.
        For Each i As String In System.IO.Directory.GetDirectories("C:\TaltaZo\")
            If IO.Path.GetFileName(i) <> "Application Files" Then e = e + 1 ' conta o nº de pastas do investidor
        Next
        ' With no investor folder there is nothing to open, so the user is sent to the "Novo" menu
        ' and the method returns without touching any state.
        If e = 0 Then
            MsgBox("Não há pasta de investidor algum dentro de ""C:\TaltaZo\"". " & Chr(13) & Chr(10) & _
            Chr(13) & Chr(10) & _
            "Acesse  --> ""Exercício"" --> ""Novo"",   para começar um Exercício.  ", vbInformation, "TaltaZo")
            Exit Sub
        End If
        '=======================================================================
        If ArqSelec = "nenhum" Then
            ' Shown only when nothing is open on entry. After an exercise is closed through the
            ' loop below, the dialog appears without these instructions.
            MsgBox("   A seguir ...    para  ABRIR     " & Chr(13) & Chr(10) & _
              Chr(13) & Chr(10) & _
                "     1º  -  clique duas vezes na pasta do NOME do Investidor,    " & Chr(13) & Chr(10) & _
                Chr(13) & Chr(10) & _
                "     2º  -  depois clique duas vezes na pasta do ANO,  e " & Chr(13) & Chr(10) & _
                Chr(13) & Chr(10) & _
                "     3º  -  finalmente clique duas vezes no arquivo  .xml.    ", vbInformation, "TaltaZo")
        End If
        '-----------------------------------------------
        Do While True
            ' The loop runs at most twice: one pass to close the open exercise, and one pass that
            ' opens the dialog. Every path through the Try reaches the Exit Do after it, and the
            ' Else branch either exits or falls through to a second pass.
            If ArqSelec = "nenhum" Then
                Try
                    With OpenFileDialog1
                        .Filter = "Arquivos de dados (*.xml)|*.xml|Todos os arquivos|*.*"
                        .InitialDirectory = "C:\TaltaZo\"
                        If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                            FileName = OpenFileDialog1.FileName
                            ' sr only keeps the chosen file open while its name is checked. Each
                            ' refusal path closes it, and the Finally closes it again, which is
                            ' allowed for a reader.
                            sr = New System.IO.StreamReader(OpenFileDialog1.OpenFile())

                            ' Dir returns just the file name, and all parsing below works on that
                            ' name, never on the folder where it was picked.
                            ArqSelec = Dir(FileName)
                            ' The year is the four characters before ".xml". For "INV_2010.xml",
                            ' Right(…, 8) gives "2010.xml" and Left(…, 4) gives "2010".
                            AnoExerc = Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Right(ArqSelec, 8), 4)
                            ' The investor is everything before "_YYYY.xml", so 9 characters are
                            ' cut from the end. For "INV_2010.xml", 12 - 9 = 3 gives "INV", and
                            ' sArqSXml becomes "INV_2010".
                            Investidor = Microsoft.VisualBasic.Left(ArqSelec, Len(ArqSelec) - 9)
                            sArqSXml = Investidor & "_" & AnoExerc

                            ' UCase makes the test case-insensitive, so any name holding
                            ' "backup_de" in any case is refused, and the user is told how to
                            ' restore from it instead.
                            If InStr(UCase(ArqSelec), "BACKUP_DE") > 0 Then
                                MsgBox("O programa não pode abrir diretamente o arquivo Backup, entretanto se for necessário obter os dados do Backup, veja abaixo as duas situações. " & Chr(13) & Chr(10) & Chr(13) & Chr(10) & _
                                "1) Se na pasta ainda existe o arquivo de dados .xml original, mas ele está com algum problema, e você quer substituí-lo pelo Backup, então acesse" & Chr(13) & Chr(10) & _
                                "  -->  ""Exercício""  -->  ""Substituir o arquivo de dados .xml pelo Backup""" & Chr(13) & Chr(10) & Chr(13) & Chr(10) & _
                                "2) Se já não existe um arquivo de dados .xml original, e existe somente o Backup, você poderá criar uma cópia deste (tecle Ctrl C + Ctrl V), e em seguida renomeá-la para ficar com o mesmo nome que era originalmente (NOME_investidor + ANO + .xml); depois para abrir o Exercício proceda normalmente.")
                                ArqSelec = "nenhum"
                                sArqSXml = "nenhum"
                                AnoExerc = ""
                                Investidor = ""
                                ToolStripLabel5.Text = "Exercício aberto:  nenhum"
                                Lb_Ex_Aberto.Text = "Exercício aberto:  nenhum"
                                LbAbraUm.Visible = True
                                sr.Close()
                                Exit Do
                            End If

                            ' Names holding "SUBSTITUIDO" in any case are refused the same way,
                            ' with the same reset of the open-exercise fields and labels.
                            If InStr(UCase(ArqSelec), "SUBSTITUIDO") > 0 Then
                                MsgBox("O programa não pode abrir este Exercício porque ele já foi descartado (substituido), e está fora do padrão:  ""Investidor_Ano.xml"".  ", , "Nenhum Exercício aberto.")
                                ArqSelec = "nenhum"
                                sArqSXml = "nenhum"
                                AnoExerc = ""
                                Investidor = ""
                                ToolStripLabel5.Text = "Exercício aberto:  nenhum"
                                Lb_Ex_Aberto.Text = "Exercício aberto:  nenhum"
                                LbAbraUm.Visible = True
                                sr.Close()
                                Exit Do
                            End If

                            ' This comparison is case-sensitive, so a name ending in ".XML" is
                            ' refused here even though the dialog lists it.
                            If Microsoft.VisualBasic.Right(ArqSelec, 4) <> ".xml" Then
                                MsgBox("O arquivo está fora do padrão:  ""Investidor_Ano.xml"".  " & Chr(13) & Chr(10) & _
                                "A extenção deve ser:  .xml   ", , "Nenhum exercício aberto.")
                                ArqSelec = "nenhum"
                                sArqSXml = "nenhum"
                                AnoExerc = ""
                                Investidor = ""
                                ToolStripLabel5.Text = "Exercício aberto:  nenhum"
                                Lb_Ex_Aberto.Text = "Exercício aberto:  nenhum"
                                LbAbraUm.Visible = True
                                sr.Close()
                                Exit Do
                            End If

                            ' Everything from here to the end of the load, including clearing the
                            ' tables, runs only when the parsed year is not empty.
                            If AnoExerc <> "" Then
                                If IsNumeric(AnoExerc) = True Then
                                    ' Both limits are inclusive: 2004 and the current year in
                                    ' sAnoHoje are accepted, and anything outside that range is
                                    ' refused before any table is changed.
                                    If CLng(AnoExerc) < 2004 Or CLng(AnoExerc) > CLng(sAnoHoje) Then
                                        MsgBox("O arquivo está fora do padrão:  ""Investidor_Ano.xml"".  " & Chr(13) & Chr(10) & _
                                        "O ano deve ser posterior a 2004 até o ano atual.   ", , "Nenhum exercício aberto.")
                                        ArqSelec = "nenhum"
                                        sArqSXml = "nenhum"
                                        AnoExerc = ""
                                        Investidor = ""
                                        ToolStripLabel5.Text = "Exercício aberto:  nenhum"
                                        Lb_Ex_Aberto.Text = "Exercício aberto:  nenhum"
                                        LbAbraUm.Visible = True
                                        sr.Close()
                                        Exit Do
                                    End If
                                Else
                                    ' A year part that is not numeric, such as "Xa12.xml", reaches
                                    ' this refusal.
                                    MsgBox("O arquivo está fora do padrão:  ""Investidor_Ano.xml"". ", , "Nenhum exercício aberto.")
                                    ArqSelec = "nenhum"
                                    sArqSXml = "nenhum"
                                    AnoExerc = ""
                                    Investidor = ""
                                    ToolStripLabel5.Text = "Exercício aberto:  nenhum"
                                    Lb_Ex_Aberto.Text = "Exercício aberto:  nenhum"
                                    LbAbraUm.Visible = True
                                    sr.Close()
                                    Exit Do
                                End If
                            '----------------------------------------------

                            '=============================
                            LIMPAR_TODAS_AS_TABELAS()    ' <<<<<======== ESSA SUBROTINA IMPORTANTE!!
                            '=============================
                            '----------------------------------------------
                            AnoExerc = Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Right(ArqSelec, 8), 4)
                            ' This is the year before the exercise year, kept as text. For "2010"
                            ' it gives "2009".
                            AnoExeAn = CStr(CInt(AnoExerc) - 1)
                            iCntMax = 5
                            ' The progress window advances four times during the load. Each short
                            ' Sleep keeps each step visible.
                            F6Processando.Show()
                            F6Processando.Text = "Abrindo Exercício"
                            F6Processando.ProgressBar1.PerformStep()
                            F6Processando.ProgressBar1.Refresh()
                            System.Threading.Thread.Sleep(50)
                            strFilename = "C:\TaltaZo\" & Investidor & "\" & AnoExerc & "\" & ArqSelec
                            ds.ReadXml(strFilename)
                            sr.Close()

                            ' An exercise needs rows in both tbDtExer and tbCentss. If either is
                            ' empty, the file is reported as ruined and nothing is marked open.
                            If tbDtExer.Rows.Count = 0 Or tbCentss.Rows.Count = 0 Then
                                MsgBox("Seu banco de dados está arruinado! " & Chr(13) & Chr(10) & _
                                Chr(13) & Chr(10) & _
                                "Dados importantes foram perdidos e por isso o arquivo  " & ArqSelec & "  perdeu sua utilidade. " & _
                                "Você terá que substituí-lo pelo arquivo ""aa_Backup_de_""" & ArqSelec & "." & Chr(13) & Chr(10) & _
                                Chr(13) & Chr(10) & _
                                "Para fazer a substituição, no menu inicial, clique em: " & Chr(13) & Chr(10) & _
                                "--> ""Exercício"" --> ""Substituir o arquivo de dados .xml pelo Backup"" " & Chr(13) & Chr(10) & _
                                Chr(13) & Chr(10) & _
                                "Depois abra este Exercício normalmente.", MsgBoxStyle.Critical, "Arquivo perdido")
                                ArqSelec = "nenhum"
                                sArqSXml = "nenhum"
                                AnoExeAn = ""
                                AnoExerc = ""
                                Investidor = ""
                                ToolStripLabel5.Text = "Exercício aberto:  nenhum"
                                Lb_Ex_Aberto.Text = "Exercício aberto:  nenhum"
                                LbAbraUm.Visible = True
                                F6Processando.Close()
                                Exit Do
                            End If
                            '--------------------------

                            l = tbCentss.Rows.Count
                            ' tbCentss is padded to 8 rows with the marker "v", because the checks
                            ' below read rows 0 to 7 by index. Each "v" is then replaced by a
                            ' default.
                            If l < 8 Then
                                For i As Integer = l To 7
                                    tbCentss.Rows.Add("v")
                                Next
                            End If

                            q = tbCentss.Rows(0).Item(0).ToString
                            ' Row 0 must be numeric, and otherwise it becomes "0,10".
                            If IsNumeric(q) = False Then tbCentss.Rows(0).Item(0) = "0,10"
                            ' Row 1 must be "F" or "J". Any other value makes the user choose
                            ' before the load goes on.
                            If tbCentss.Rows(1).Item(0).ToString <> "F" And tbCentss.Rows(1).Item(0).ToString <> "J" Then
                                Dim coment2, strtext1, strtext2, strtext3 As String
                                coment2 = "Confirme se este Exercício é de pessoa FÍSICA ou pessoa JURÍDICA." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & _
                                "         Digite  ""F""  ou  ""J""."
                                strtext1 = "Pessoa Física ou Jurídica?"
Reinici:                        strtext2 = "F"
                                ' Keeps asking until F, J, f or j is typed. Cancel returns an
                                ' empty string, so it cannot be used to skip the question. The
                                ' answer is stored upper-cased.
                                strtext3 = InputBox(coment2, strtext1, strtext2, 100, 300)
                                If strtext3 <> "F" And strtext3 <> "J" And strtext3 <> "f" And strtext3 <> "j" Then
                                    GoTo Reinici
                                End If
                                strtext3 = UCase(strtext3)
                                tbCentss.Rows(1).Item(0) = strtext3
                            End If
                            '--------------------
                            If tbCentss.Rows(2).Item(0).ToString <> "S" And tbCentss.Rows(2).Item(0).ToString <> "N" Then tbCentss.Rows(2).Item(0) = "S"
                            ' Row 2 defaults to "S", and lbVermelho is shown only when it is "N".
                            If tbCentss.Rows(2).Item(0).ToString = "S" Then lbVermelho.Visible = False Else lbVermelho.Visible = True
                            '--------------------
                            q = tbCentss.Rows(3).Item(0).ToString
                            ' Row 3 must be numeric, and otherwise it becomes "000". Row 4 below
                            ' defaults to "S" like row 2.
                            If IsNumeric(q) = False Then tbCentss.Rows(3).Item(0) = "000"
                            '--------------------
                            If tbCentss.Rows(4).Item(0).ToString <> "S" And tbCentss.Rows(4).Item(0).ToString <> "N" Then tbCentss.Rows(4).Item(0) = "S"
                            '--------------------
                            q = tbCentss.Rows(5).Item(0).ToString
                            ' Row 5 must be a date inside the exercise year. A value that is not a
                            ' date, or falls outside 01/01 to 31/12 of that year, becomes 31/12 of
                            ' the year.
                            If IsDate(q) = True Then
                                ' These strings are built in day/month/year order, so CDate reads
                                ' them correctly only under a culture that uses that order.
                                If CDate(q) < CDate("01/01/" & AnoExerc) Or CDate(q) > CDate("31/12/" & AnoExerc) Then
                                    tbCentss.Rows(5).Item(0) = "31/12/" & AnoExerc
                                End If
                            Else
                                tbCentss.Rows(5).Item(0) = "31/12/" & AnoExerc
                            End If
                            sDtLimit = tbCentss.Rows(5).Item(0).ToString
                            ' sDtLimit is row 5 but never later than today, so for the current
                            ' year it is today's date, and for a past year it is that row's date.
                            If CDate(sDtHoje) < CDate(sDtLimit) Then sDtLimit = sDtHoje
                            '--------------------
                            If tbCentss.Rows(6).Item(0).ToString = "v" Then tbCentss.Rows(6).Item(0) = "0"
                            ' Row 6 defaults to "0". Row 7 defaults to "1 2" and is split on the
                            ' space, so "1 2" gives sSete1 = "1" and sSete2 = "2".
                            If tbCentss.Rows(7).Item(0).ToString = "v" Then tbCentss.Rows(7).Item(0) = "1 2"
                            q = tbCentss.Rows(7).Item(0).ToString
                            Dim Result As String() = q.Split(" ")
                            sSete1 = Result(0)
                            ' A row 7 value with no space yields a one-element array. Reading
                            ' index 1 then throws, and the Catch closes everything.
                            sSete2 = Result(1)
                            Result = Nothing

                            '-------------------------------------
                            If tbResuSF.Rows.Count = 0 Then
                                ' tbResuSF is rebuilt only when it is empty and both result tables
                                ' have rows. It gets one row per tbResulC row, with zeros in the
                                ' other four columns.
                                iCntResC = tbResulC.Rows.Count
                                iCntResD = tbResulD.Rows.Count
                                If iCntResC > 0 And iCntResD > 0 Then
                                    For p = 0 To (iCntResC - 1)
                                        ' tbResulD is read at the same index p as tbResulC, so it
                                        ' must have at least as many rows, or the Catch takes
                                        ' over.
                                        tbResuSF.Rows.Add("0,00", "0,00", tbResulC.Rows(p).Item(5).ToString, "0,00", "0,00", tbResulD.Rows(p).Item(3).ToString)
                                    Next
                                End If
                            End If
                            '-------------------------------------
                            iCntOp = tbOper2.Rows.Count
                            If iCntOp = 0 Then
                                ' sDtUltOp is the date of the last operation row (column 10). With
                                ' no operations it falls back to 01/01 of the exercise year.
                                sDtUltOp = "01/01/" & AnoExerc
                            Else
                                sDtUltOp = tbOper2.Rows(iCntOp - 1).Item(10).ToString
                            End If

                            '----------------------------------
                            If tbCentss.Rows(1).Item(0).ToString = "F" Then sPessoa = "Pessoa Física" Else sPessoa = "Pessoa Jurídica"
                            '------------------------------------
                            For p = 0 To 23
                                ' The first 24 rows of tbDtExer are copied into sDExe. A file with
                                ' fewer rows throws here and is handled by the Catch.
                                sDExe(p) = tbDtExer.Rows(p).Item(0).ToString
                            Next
                            '---------------------------------------------------------------

                            Call DEFINE_LETRAS_OPCOES()     ' < ---- DEFINE AS LETRAS DAS OPÇÕES 

                            '-------------------
                            strTexto3 = ""

                            ' In this loop and the six after it, a text starting with "OMF"
                            ' (case-sensitive) gets that prefix replaced by "O ". "OMF123" becomes
                            ' "O 123", one character shorter. Here the text is column 4 of
                            ' tbOper2.
                            If iCntOp > 0 Then
                                For p = 0 To (iCntOp - 1)
                                    strTexto3 = tbOper2.Rows(p).Item(4).ToString
                                    If Microsoft.VisualBasic.Left(strTexto3, 3) = "OMF" Then
                                        tbOper2.Rows(p).Item(4) = "O " & Microsoft.VisualBasic.Right(strTexto3, Len(strTexto3) - 3)
                                    End If
                                Next
                            End If
                            '-------------------
                            iCntPI = tbPosIni.Rows.Count
                            ' The same rewrite for column 3 of tbPosIni.
                            If iCntPI > 0 Then
                                For p = 0 To (iCntPI - 1)
                                    strTexto3 = tbPosIni.Rows(p).Item(3).ToString
                                    If Microsoft.VisualBasic.Left(strTexto3, 3) = "OMF" Then
                                        tbPosIni.Rows(p).Item(3) = "O " & Microsoft.VisualBasic.Right(strTexto3, Len(strTexto3) - 3)
                                    End If
                                Next
                            End If
                            '-------------------
                            iCntIA = tbItemAt.Rows.Count
                            ' The same rewrite for column 2 of tbItemAt.
                            If iCntIA > 0 Then
                                For p = 0 To (iCntIA - 1)
                                    strTexto3 = tbItemAt.Rows(p).Item(2).ToString
                                    If Microsoft.VisualBasic.Left(strTexto3, 3) = "OMF" Then
                                        tbItemAt.Rows(p).Item(2) = "O " & Microsoft.VisualBasic.Right(strTexto3, Len(strTexto3) - 3)
                                        '------
                                    End If
                                Next
                            End If
                            '-------------------
                            iCntPosF = tbPosFin.Rows.Count
                            ' The same rewrite for column 3 of tbPosFin.
                            If iCntPosF > 0 Then
                                For p = 0 To (iCntPosF - 1)
                                    strTexto3 = tbPosFin.Rows(p).Item(3).ToString
                                    If Microsoft.VisualBasic.Left(strTexto3, 3) = "OMF" Then
                                        tbPosFin.Rows(p).Item(3) = "O " & Microsoft.VisualBasic.Right(strTexto3, Len(strTexto3) - 3)
                                        '------
                                    End If
                                Next
                            End If
                            '-------------------
                            iCntCart = tbCartei.Rows.Count
                            ' The same rewrite for column 4 of tbCartei.
                            If iCntCart > 0 Then
                                For p = 0 To (iCntCart - 1)
                                    strTexto3 = tbCartei.Rows(p).Item(4).ToString
                                    If Microsoft.VisualBasic.Left(strTexto3, 3) = "OMF" Then
                                        tbCartei.Rows(p).Item(4) = "O " & Microsoft.VisualBasic.Right(strTexto3, Len(strTexto3) - 3)
                                        '------
                                    End If
                                Next
                            End If
                            '-------------------
                            iCntReal = tbRealiz.Rows.Count
                            ' The same rewrite for column 2 of tbRealiz, then of tbRealSi and
                            ' tbReali2 below.
                            If iCntReal > 0 Then
                                For p = 0 To (iCntReal - 1)
                                    strTexto3 = tbRealiz.Rows(p).Item(2).ToString
                                    If Microsoft.VisualBasic.Left(strTexto3, 3) = "OMF" Then
                                        tbRealiz.Rows(p).Item(2) = "O " & Microsoft.VisualBasic.Right(strTexto3, Len(strTexto3) - 3)
                                        '------
                                    End If
                                Next
                            End If
                            '-------------------
                            iCntReSi = tbRealSi.Rows.Count
                            If iCntReSi > 0 Then
                                For p = 0 To (iCntReSi - 1)
                                    strTexto3 = tbRealSi.Rows(p).Item(2).ToString
                                    If Microsoft.VisualBasic.Left(strTexto3, 3) = "OMF" Then
                                        tbRealSi.Rows(p).Item(2) = "O " & Microsoft.VisualBasic.Right(strTexto3, Len(strTexto3) - 3)
                                        '------
                                    End If
                                Next
                            End If
                            '-------------------
                            iCntRea2 = tbReali2.Rows.Count
                            If iCntRea2 > 0 Then
                                For p = 0 To (iCntRea2 - 1)
                                    strTexto3 = tbReali2.Rows(p).Item(2).ToString
                                    If Microsoft.VisualBasic.Left(strTexto3, 3) = "OMF" Then
                                        tbReali2.Rows(p).Item(2) = "O " & Microsoft.VisualBasic.Right(strTexto3, Len(strTexto3) - 3)
                                        '------
                                    End If
                                Next
                            End If
                            '-------------------
                            iCntPreF = tbLPrejF.Rows.Count
                            '----------------------------
                            iCn1Odid = tb1Odide.Rows.Count '1ª tabela repositório de ordens
                            ' Both counts are taken before the merge, so rows that the two passes
                            ' below append are not scanned again by the pass that added them.
                            iCn2Odid = tb2Odide.Rows.Count
                            '-----
                            sInves = BCcl.KR1(sArqSXml)
                            '----------------------
                            Dim sIguDt As String
                            strTexto2 = "nao"
                            ' First pass: each tb1Odide row is matched with the tb2Odide row that
                            ' has column 0 equal to sInves (BCcl.KR1 of "INV_2010") and the same
                            ' column 3. A tb1Odide row with no match is appended to tb2Odide.
                            If iCn1Odid > 0 Then
                                For p = 0 To (iCn1Odid - 1)
                                    sIguDt = "" : strTexto1 = ""
                                    strTexto2 = "nao" : sOPmes1 = "" : sOPmes2 = ""
                                    sOSt1 = "" : sOSt2 = ""
                                    sIguDt = tb1Odide.Rows(p).Item(3).ToString
                                    ' The text returned by BCcl.DK for column 1 is split on ";".
                                    ' Field 2 and field 10 (the status) are read only when there
                                    ' are exactly 11 fields.
                                    strTexto1 = BCcl.DK(tb1Odide.Rows(p).Item(1).ToString)
                                    Dim stArr1() As String = strTexto1.Split(";")
                                    qta = stArr1.Count
                                    If qta = 11 Then sOPmes1 = stArr1(2) : sOSt1 = stArr1(10)
                                    stArr1 = Nothing
                                    '-----------
                                    If iCn2Odid > 0 Then
                                        For p2 = 0 To (iCn2Odid - 1)
                                            If sInves = tb2Odide.Rows(p2).Item(0).ToString And sIguDt = tb2Odide.Rows(p2).Item(3).ToString Then
                                                strTexto2 = "sim"
                                                strTexto3 = BCcl.DK(tb2Odide.Rows(p2).Item(1).ToString)
                                                Dim stArr2() As String = strTexto3.Split(";")
                                                qtb = stArr2.Count
                                                If qtb = 11 Then sOPmes2 = stArr2(2) : sOSt2 = stArr2(10)
                                                ' COMPARA AS OP1 E OP2, DEPOIS SE PRECISAR, ALTERA A OP1,2
                                                If sOSt1 <> sOSt2 Then
                                                    ' When the two statuses differ, "consumido" wins
                                                    ' over "cancelado", which wins over "formulado".
                                                    ' With "formulado" and "consumido", both rows end up
                                                    ' "consumido". If neither status is one of these
                                                    ' three, tb2's own field 10 is kept.
                                                    If sOSt1 = "consumido" Or sOSt2 = "consumido" Then
                                                        stArr2(10) = "consumido"  'ok
                                                    ElseIf sOSt1 = "cancelado" Or sOSt2 = "cancelado" Then
                                                        stArr2(10) = "cancelado"
                                                    ElseIf sOSt1 = "formulado" Or sOSt2 = "formulado" Then
                                                        stArr2(10) = "formulado"
                                                    End If
                                                    '---
                                                    sEnviar = stArr2(0)
                                                    ' The 11 fields are joined back with ";". All fields
                                                    ' other than the status come from the tb2Odide
                                                    ' record in this pass.
                                                    For p3 = 1 To 10
                                                        sEnviar = sEnviar & ";" & stArr2(p3)
                                                    Next
                                                    ' The same rebuilt value goes into both tables, so
                                                    ' after this step the matched pair holds identical
                                                    ' column 1 text.
                                                    tb1Odide.Rows(p).Item(1) = BCcl.KR1(sEnviar)
                                                    tb2Odide.Rows(p2).Item(1) = BCcl.KR1(sEnviar)
                                                End If
                                                stArr2 = Nothing
                                                ' Setting the counter to its last value ends the For
                                                ' loop after this iteration, so only the first
                                                ' matching row is merged.
                                                p2 = iCn2Odid - 1
                                            End If
                                        Next
                                    End If
                                    If strTexto2 = "nao" Then
                                        ' A row found only in tb1Odide is copied whole into
                                        ' tb2Odide.
                                        tb2Odide.Rows.Add(tb1Odide.Rows(p).ItemArray)
                                    End If
                                Next
                            End If
                            '-------------
                            If iCn2Odid > 0 Then
                                ' Second pass, in the other direction: each tb2Odide row that
                                ' belongs to this exercise (column 0 = sInves) is matched with
                                ' tb1Odide by column 3. Here the rebuilt record takes its other
                                ' fields from tb1Odide.
                                For p = 0 To (iCn2Odid - 1)
                                    sIguDt = "" : strTexto1 = ""
                                    sOPmes1 = "" : sOPmes2 = ""
                                    sOSt1 = "" : sOSt2 = ""
                                    If sInves = tb2Odide.Rows(p).Item(0).ToString Then
                                        sIguDt = tb2Odide.Rows(p).Item(3).ToString 'iguald
                                        strTexto2 = "nao"
                                        strTexto3 = BCcl.DK(tb2Odide.Rows(p).Item(1).ToString)
                                        Dim stArr2() As String = strTexto3.Split(";")
                                        qtb = stArr2.Count
                                        If qtb = 11 Then sOPmes2 = stArr2(2) : sOSt2 = stArr2(10)
                                        stArr2 = Nothing
                                        If iCn1Odid > 0 Then
                                            For p1 = 0 To (iCn1Odid - 1)
                                                ' tb1Odide is not filtered by investor here, since
                                                ' the match uses column 3 alone.
                                                If sIguDt = tb1Odide.Rows(p1).Item(3).ToString Then
                                                    strTexto2 = "sim"
                                                    strTexto1 = BCcl.DK(tb1Odide.Rows(p1).Item(1).ToString)
                                                    Dim stArr1() As String = strTexto1.Split(";")
                                                    qta = stArr1.Count
                                                    If qta = 11 Then sOPmes1 = stArr1(2) : sOSt1 = stArr1(10)
                                                    If sOSt1 <> sOSt2 Then
                                                        '---
                                                        If sOSt1 = "consumido" Or sOSt2 = "consumido" Then
                                                            stArr1(10) = "consumido"  'ok
                                                        ElseIf sOSt1 = "cancelado" Or sOSt2 = "cancelado" Then
                                                            stArr1(10) = "cancelado"
                                                        ElseIf sOSt1 = "formulado" Or sOSt2 = "formulado" Then
                                                            stArr1(10) = "formulado"
                                                        End If
                                                        '---
                                                        sEnviar = stArr1(0)
                                                        For p1d = 1 To 10
                                                            sEnviar = sEnviar & ";" & stArr1(p1d)
                                                        Next
                                                        ' As in the first pass, both tables receive the same
                                                        ' value, so the merge is symmetric whichever side
                                                        ' had the winning status.
                                                        tb1Odide.Rows(p1).Item(1) = BCcl.KR1(sEnviar)
                                                        tb2Odide.Rows(p).Item(1) = BCcl.KR1(sEnviar)
                                                    End If
                                                    stArr1 = Nothing
                                                    p1 = iCn1Odid - 1
                                                End If
                                            Next
                                        End If
                                        ' A row of this exercise found only in tb2Odide is copied
                                        ' into tb1Odide. After both passes, the two tables agree
                                        ' for this exercise.
                                        If strTexto2 = "nao" Then
                                            tb1Odide.Rows.Add(tb2Odide.Rows(p).ItemArray)
                                        End If
                                    End If
                                Next
                            End If
                            '-------------------------REPOSITóRIO DE ORDENS--------------------------
                            '-------Organizar--------
                            '------
                            Dim iCntOD, iCntOD2, iCntOD3 As Integer
                            Dim tb2Clone As DataTable
                            ' tbUsuari collects each distinct value that BCcl.DK returns for
                            ' column 2 of tb2Odide. The page-setup step further down goes through
                            ' that list.
                            Dim tbUsuari As New DataTable("tbUsuari")
                            tbUsuari.Columns.Add("Usuario", GetType(String))
                            tb2Clone = New DataTable("tb2Clone")  'uma tabela qualquer que funcionará como adaptadora do que tá se fazendo
                            ' Clone copies only the schema, so tb2Clone has tb2Odide's columns
                            ' with no rows.
                            tb2Clone = tb2Odide.Clone 'clona tb2Odide
                            tb2Clone.Clear()
                            tbUsuari.Clear()
                            '----------------
                            iCn2Odid = tb2Odide.Rows.Count
                            If iCn2Odid > 0 Then
                                For p = 0 To (iCn2Odid - 1)
                                    '-------
                                    strTexto2 = "nao"
                                    sInvest = BCcl.DK(tb2Odide.Rows(p).Item(2).ToString)
                                    iCntOD = tbUsuari.Rows.Count
                                    If iCntOD > 0 Then
                                        For p2 = 0 To (iCntOD - 1)
                                            ' Linear scan over the list gathered so far. The value
                                            ' is added only when no earlier row holds it.
                                            If sInvest = tbUsuari.Rows(p2).Item(0).ToString Then
                                                strTexto2 = "sim"
                                                p2 = iCntOD - 1
                                            End If
                                        Next
                                    End If
                                    If strTexto2 = "nao" Then
                                        tbUsuari.Rows.Add(sInvest)
                                    End If
                                    '---------
                                    strTexto1 = BCcl.DK(tb2Odide.Rows(p).Item(3).ToString)
                                    ' The column 3 text is split into its first 10 characters,
                                    ' read as a dd/MM/yyyy date, and its last 9 characters, which
                                    ' are kept unchanged.
                                    sIguDt = Microsoft.VisualBasic.Left(strTexto1, 10)
                                    strTexto2 = Microsoft.VisualBasic.Right(strTexto1, 9)
                                    ' Rewriting the date as yyyy/MM/dd makes a plain text sort
                                    ' chronological. "05/03/2010" becomes "2010/03/05", which
                                    ' sorts after "2009/12/31", whereas "05/03" would sort before
                                    ' "31/12".
                                    sIguDt = Format((CDate(sIguDt)), "yyyy/MM/dd")
                                    '---------
                                    tb2Clone.Rows.Add(tb2Odide.Rows(p).Item(0).ToString, tb2Odide.Rows(p).Item(1).ToString, tb2Odide.Rows(p).Item(2).ToString, sIguDt & strTexto2)
                                    '---------
                                Next
                                ' Binding the clone to DGVPrinc and sorting its default view on
                                ' "dt" puts the grid rows in date order. The loop below reads the
                                ' grid by index to get that order.
                                DGVPrinc.DataSource = tb2Clone
                                tb2Clone.DefaultView.Sort = "dt ASC"
                                '----------------
                                tb1Odide.Clear()
                                ' Both order tables are emptied and refilled from the sorted grid,
                                ' so their rows end up in date order.
                                tb2Odide.Clear()
                                '----------------
                                For p = 0 To (iCn2Odid - 1)
                                    '-----
                                    strTexto1 = DGVPrinc.Rows(p).Cells(3).Value.ToString
                                    ' The date is turned back into dd/MM/yyyy. The text is then
                                    ' passed through BCcl.KR1 before it is stored.
                                    sIguDt = Microsoft.VisualBasic.Left(strTexto1, 10)
                                    strTexto2 = Microsoft.VisualBasic.Right(strTexto1, 9)
                                    sIguDt = Format((CDate(sIguDt)), "dd/MM/yyyy")
                                    strTexto1 = sIguDt & strTexto2
                                    '-----
                                    sInvest = DGVPrinc.Rows(p).Cells(0).Value.ToString
                                    strTexto2 = DGVPrinc.Rows(p).Cells(1).Value.ToString
                                    strTexto3 = DGVPrinc.Rows(p).Cells(2).Value.ToString
                                    strTexto4 = BCcl.KR1(strTexto1)
                                    tb2Odide.Rows.Add(sInvest, strTexto2, strTexto3, strTexto4)
                                    ' tb2Odide gets every row, but tb1Odide gets only the rows
                                    ' whose column 0 equals this exercise's sInves.
                                    If sInves = sInvest Then tb1Odide.Rows.Add(sInvest, strTexto2, strTexto3, strTexto4)
                                Next
                                tb2Clone.Clear()
                            End If
                            '-------------PRÉ-FORMATADA DA PÁGINA INICIAL----------
                            '----------------------
                            iCntOD = tbUsuari.Rows.Count
                            ' For each gathered user, the matching rows in tb1Ilepa and tb2Ilepa
                            ' are found by comparing the user with what BCcl.DK returns for column
                            ' 0.
                            If iCntOD > 0 Then
                                For p = 0 To (iCntOD - 1)
                                    '-----
                                    iCntOD2 = tb1Ilepa.Rows.Count
                                    iCntOD3 = tb2Ilepa.Rows.Count
                                    sInvest = tbUsuari.Rows(p).Item(0).ToString
                                    strTexto1 = "" : strTexto2 = "" : strTexto3 = "nao" : strTexto4 = "nao"
                                    sOSt1 = "" : sOSt2 = ""
                                    If iCntOD2 > 0 Then
                                        For p1 = 0 To (iCntOD2 - 1)
                                            If sInvest = BCcl.DK(tb1Ilepa.Rows(p1).Item(0).ToString) Then
                                                strTexto1 = sInvest
                                                sOSt1 = tb1Ilepa.Rows(p1).Item(1).ToString
                                                strTexto3 = BCcl.DK(tb1Ilepa.Rows(p1).Item(2).ToString)
                                                p1 = iCntOD2 - 1
                                            End If
                                        Next
                                    End If
                                    If iCntOD3 > 0 Then
                                        For p2 = 0 To (iCntOD3 - 1)
                                            If sInvest = BCcl.DK(tb2Ilepa.Rows(p2).Item(0).ToString) Then
                                                strTexto2 = sInvest
                                                sOSt2 = tb2Ilepa.Rows(p2).Item(1).ToString
                                                strTexto4 = BCcl.DK(tb2Ilepa.Rows(p2).Item(2).ToString)
                                                ' iCntOD is reused to remember the index of the
                                                ' tb2Ilepa match. This does not change the outer
                                                ' loop, because a For loop's limit is evaluated only
                                                ' once, when the loop starts.
                                                iCntOD = p2
                                                p2 = iCntOD3 - 1
                                            End If
                                        Next
                                    End If
                                    ' Found in both tables: if the column 2 texts differ and
                                    ' either is "sim", the tb2Ilepa row is set to "sim". Otherwise
                                    ' it is left as it was.
                                    If sInvest = strTexto1 And strTexto1 = strTexto2 Then
                                        '-Aqui quando existem os dois caso diferentes (sN e nao) prevalece o sim  3ª linha
                                        If strTexto3 <> strTexto4 Then
                                            If strTexto3 = "sim" Or strTexto4 = "sim" Then
                                                tb2Ilepa.Rows(iCntOD).Item(2) = BCcl.KR1("sim")
                                            End If
                                        End If
                                    ElseIf sInvest = strTexto1 Then
                                        ' Found only in tb1Ilepa: a tb2Ilepa row is added with
                                        ' tb1's column 1 and column 2 values and "v" in column 3.
                                        tb2Ilepa.Rows.Add(BCcl.KR1(sInvest), sOSt1, BCcl.KR1(strTexto3), BCcl.KR1("v"))
                                    ElseIf strTexto1 = strTexto2 Then
                                        ' Here both texts are still empty, meaning the user is in
                                        ' neither table, so a default row with "v", "nao", "v" is
                                        ' added. A user found only in tb2Ilepa gets no change.
                                        tb2Ilepa.Rows.Add(BCcl.KR1(sInvest), BCcl.KR1("v"), BCcl.KR1("nao"), BCcl.KR1("v"))
                                    End If
                                Next

                                ' Same sort-through-the-grid method as for the orders. Column 0
                                ' becomes the BCcl.DK text so that the view sorted on "us" follows
                                ' the user text.
                                iCntOD3 = tb2Ilepa.Rows.Count
                                If iCntOD3 > 0 Then
                                    tb2Clone = tb2Ilepa.Clone
                                    tb2Clone.Clear()
                                    For p = 0 To (iCntOD3 - 1)
                                        tb2Clone.Rows.Add(BCcl.DK(tb2Ilepa.Rows(p).Item(0).ToString), tb2Ilepa.Rows(p).Item(1).ToString, tb2Ilepa.Rows(p).Item(2).ToString, tb2Ilepa.Rows(p).Item(3).ToString)
                                    Next
                                    DGVPrinc.DataSource = tb2Clone
                                    tb2Clone.DefaultView.Sort = "us ASC"
                                    tb1Ilepa.Clear()
                                    tb2Ilepa.Clear()
                                    ' Both tables are refilled with identical rows in user order,
                                    ' with column 0 passed back through BCcl.KR1.
                                    For p = 0 To (iCntOD3 - 1)
                                        sInvest = BCcl.KR1(DGVPrinc.Rows(p).Cells(0).Value.ToString)
                                        strTexto1 = DGVPrinc.Rows(p).Cells(1).Value.ToString
                                        strTexto3 = DGVPrinc.Rows(p).Cells(2).Value.ToString
                                        strTexto4 = DGVPrinc.Rows(p).Cells(3).Value.ToString
                                        tb1Ilepa.Rows.Add(sInvest, strTexto1, strTexto3, strTexto4)
                                        tb2Ilepa.Rows.Add(sInvest, strTexto1, strTexto3, strTexto4)
                                    Next
                                End If
                            Else
                                ' With no orders there are no users, so both tables are emptied.
                                tb1Ilepa.Clear()
                                tb2Ilepa.Clear()
                            End If
                            tb2Clone = Nothing : tbUsuari = Nothing

                            '-------------------------------------------------------
                            ds2.WriteXml("C:\TaltaZo\aabcini.xml")
                            ' Saves right after the merges, before the exercise is shown as open.
                            ' ds2 goes to a fixed file at the root of C:\TaltaZo\, not inside the
                            ' investor folder.
                            WRITE_XML_NO_ARQUIVO()
                            '------------
                            F6Processando.ProgressBar1.PerformStep()
                            F6Processando.ProgressBar1.Refresh()
                            System.Threading.Thread.Sleep(500)
                            '------------------------------------------------------
                            strTexto1 = "nao"
                            ' Looks for an order of this exercise whose fields 7 and 8 are "sim"
                            ' and "em processo". The first hit sets strTexto1 = "sim" and ends the
                            ' loop.
                            iCn1Odid = tb1Odide.Rows.Count
                            If iCn1Odid > 0 Then
                                For p = 0 To (iCn1Odid - 1)
                                    Dim sEnviar1 = BCcl.DK(tb1Odide.Rows(p).Item(1).ToString)
                                    Dim stArr5() As String = sEnviar1.Split(";")

                                    Dim sdv2 = stArr5.Count
                                    ' ArrP2 is a shared array and is filled only from records with
                                    ' exactly 11 fields.
                                    If sdv2 = 11 Then
                                        For p4 = 0 To (sdv2 - 1)
                                            ArrP2(p4) = stArr5(p4)
                                        Next
                                    End If
                                    stArr5 = Nothing

                                    If ArrP2(7) = "sim" And ArrP2(8) = "em processo" Then
                                        strTexto1 = "sim"
                                        p = iCn1Odid - 1
                                    End If
                                Next
                            End If
                            '------------------------------------------------------
                            ToolStripLabel5.Text = "Exercício aberto:   " & sArqSXml
                            Lb_Ex_Aberto.Text = "Exercício aberto:   " & sArqSXml
                            ' The exercise counts as open only from here on: the labels show
                            ' sArqSXml and the "open one" hint is hidden.
                            LbAbraUm.Visible = False
                            iCnNAdeq = tbNoAdeq.Rows.Count

                            F6Processando.ProgressBar1.PerformStep()
                            F6Processando.ProgressBar1.Refresh()
                            System.Threading.Thread.Sleep(500)
                            '-------------------------------------------------------
                            VER_REGISTROS_LANCADOS()

                            '---------------------------------------------
                            '------------
                            F6Processando.ProgressBar1.PerformStep()
                            F6Processando.ProgressBar1.Refresh()
                            System.Threading.Thread.Sleep(500)
                            ' The progress window closes before F6SuaConta appears.
                            F6Processando.Close()

                            ' F6SuaConta opens only when the scan above found an order in process.
                            If strTexto1 = "sim" Then
                                F6SuaConta.Show()
                            End If
                        End If

                    Else
                        ' The dialog was cancelled, so the open-exercise fields and labels are
                        ' reset to "nenhum".
                        ArqSelec = "nenhum"
                        sArqSXml = "nenhum"
                        AnoExerc = ""
                        Investidor = ""
                        ToolStripLabel5.Text = "Exercício aberto:  nenhum"
                        Lb_Ex_Aberto.Text = "Exercício aberto:  nenhum"
                        LbAbraUm.Visible = True
                    End If
                    End With
                    '-----
                Catch Excep As Exception
                    ' Any exception above ends here: the message is shown, the loop ends, and no
                    ' exercise is left open.
                    MessageBox.Show(Excep.Message)
                    ArqSelec = "nenhum"
                    sArqSXml = "nenhum"
                    AnoExeAn = ""
                    AnoExerc = ""
                    Investidor = ""
                    ToolStripLabel5.Text = "Exercício aberto:  nenhum"
                    Lb_Ex_Aberto.Text = "Exercício aberto:  nenhum"
                    LbAbraUm.Visible = True
                    LIMPAR_TODAS_AS_TABELAS()
                    F6Processando.Close()
                Finally
                    ' sr can still be set from an earlier call when the dialog is cancelled, so it
                    ' is closed here on every path.
                    If Not sr Is Nothing Then
                        sr.Close()
                    End If
                End Try
                ' Reached after any outcome of the open attempt, so the dialog is never shown
                ' twice in one call.
                Exit Do
                '--------------------------
            Else
                ' An exercise is open, and it has to be closed before another can be opened.
                resp1 = MessageBox.Show("É preciso fechar o Exercício que está aberto antes de abrir outro." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & _
                "Você quer FECHAR o Exercício que está aberto?", "Há um Exercício aberto", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                ' Any answer other than Yes leaves the current exercise open and returns.
                If resp1 <> Windows.Forms.DialogResult.Yes Then
                    Exit Do
                End If
                ' The open exercise is saved before its state is reset and its tables are cleared.
                WRITE_XML_NO_ARQUIVO()

                ArqSelec = "nenhum"
                sArqSXml = "nenhum"
                AnoExeAn = ""
                AnoExerc = ""
                Investidor = ""
                ToolStripLabel5.Text = "Exercício aberto:  nenhum"
                Lb_Ex_Aberto.Text = "Exercício aberto:  nenhum"
                LbAbraUm.Visible = True
                ' After clearing, the loop repeats with ArqSelec = "nenhum", which leads into the
                ' file dialog.
                LIMPAR_TODAS_AS_TABELAS()                     '<<<<<======== LIMPA TABELAS
            End If
        Loop
    End Sub

End Class
