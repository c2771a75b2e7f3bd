' Handles the main form's Tools menu and toolbar actions: replacing an exercise's data file with
' its backup, opening the secondary forms, and drawing the printed results report. The shared
' fields ArqSelec, sArqSXml, AnoExerc and Investidor identify the open exercise, and ArqSelec =
' "nenhum" means none is open. Every menu routine checks that value before it opens its form.
' Toolbar buttons call the same routines as their menu items, so each guard lives in one place.
' The report is drawn by one routine from the tables tbResulC, tbResulD, tbGIsent, tbIDevid,
' tbIR_Mes and tbIRRFon, and both print documents use it.
Imports System.Xml
Imports System.IO
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Management

Partial Public Class F1Principal
    Inherits System.Windows.Forms.Form

    '------------------------OUTRAS OPÇÕES DO MENU PRINCIPAL ( MENU Ferramentas ) ---------------------------------
    ''' <summary>
    ''' Restores the backup over a data file the user picks. No exercise may be open while this
    ''' runs. If one is open, the Else branch saves and closes it, then jumps back to
    ''' SUBST_NOVAMENTE to show the file picker.
    ''' </summary>
    Private Sub SubstituirOArquivoDeDadosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubstituirOArquivoDeDadosToolStripMenuItem.Click
' The Else branch jumps back here after it sets ArqSelec to "nenhum". The second pass therefore
' always takes the file-picker branch, so this loop runs at most once.
SUBST_NOVAMENTE:
        If ArqSelec = "nenhum" Then

            MsgBox("Na próxima tela, acesse as pastas do INVESTIDOR e ANO, depois selecione e abra o arquivo de dados .xml original que você deseja substituir pelo Backup. " & vbCrLf & vbCrLf & _
                   "A T E N Ç Ã O" & vbCrLf & _
                   "O arquivo deve estar na pasta apropriada, ou seja, do correto INVESTIDOR e ANO. ")

            Try
                With OpenFileDialog1
                    .Filter = "Arquivos de dados (*.xml)|*.xml|Todos os arquivos|*.*"
                    .InitialDirectory = "C:\TaltaZo\"
                    If .ShowDialog = DialogResult.OK Then
                        FileName = .FileName
                        sr = New StreamReader(.OpenFile())
                        ' Dir keeps only the file name. With "Joao_2010.xml", Right 8 gives
                        ' "2010.xml" and Left 4 gives "2010". Investidor is Left(13 - 9) = "Joao",
                        ' because the 9 characters cover "_", four digits and ".xml". A name
                        ' shorter than nine characters makes the length passed to Left negative,
                        ' which throws and lands in the Catch.
                        ArqSelec = Dir(FileName) ''''Capta apenas o Nome do arquivo
                        AnoExerc = Strings.Left(Strings.Right(ArqSelec, 8), 4)
                        Investidor = Strings.Left(ArqSelec, Len(ArqSelec) - 9)

                        ' In the same example sArqSXml becomes "Joao_2010". The report header
                        ' prints this value.
                        sArqSXml = Investidor & "_" & AnoExerc

                        ' The name check ignores case, so any file whose name contains "backup" in
                        ' any letter case is refused before the extension or year is looked at.
                        If InStr(UCase(ArqSelec), "BACKUP") > 0 Then
                            ArqSelec = "nenhum"
                            sArqSXml = "nenhum"
                            AnoExerc = ""
                            Investidor = ""
                            MsgBox("O arquivo a ser substituido não pode ser o arquivo Backup, nem um arquivo que já foi descartado anteriormente. " & vbCrLf & vbCrLf & _
                               "Selecione o arquivo de dados .xml original  ")
                            ' Jumping out of the Try still runs the Finally, so the reader is
                            ' closed even on this path.
                            GoTo ERRO_ALERTA
                        ElseIf Strings.Right(ArqSelec, 4) <> ".xml" Then
                            ArqSelec = "nenhum"
                            sArqSXml = "nenhum"
                            AnoExerc = ""
                            Investidor = ""
                            MsgBox("O arquivo está fora do padrão:  ""Investidor_Ano.xml"". ")
                            GoTo ERRO_ALERTA
                        ElseIf AnoExerc <> "" Then
                            If IsNumeric(AnoExerc) Then
                                ' The year must lie between 2004 and sAnoHoje, both inclusive. For
                                ' example, "2003" or a year after the current one resets the
                                ' selection and is refused.
                                If CLng(AnoExerc) < 2004 Or CLng(AnoExerc) > CLng(sAnoHoje) Then
                                    ArqSelec = "nenhum"
                                    sArqSXml = "nenhum"
                                    AnoExerc = ""
                                    Investidor = ""
                                    MsgBox("O arquivo está fora do padrão:  ""Investidor_Ano.xml"".  ") : GoTo ERRO_ALERTA
                                End If

                            Else

                                ArqSelec = "nenhum"
                                sArqSXml = "nenhum"
                                AnoExerc = ""
                                Investidor = ""
                                MsgBox("O arquivo está fora do padrão:  ""Investidor_Ano.xml"". ") : GoTo ERRO_ALERTA

                            End If

                        End If

                        ' Closes the reader on the accepted path. The file is only examined by
                        ' name here, never read.
                        sr.Close()

                    Else
                        ' When the dialog is cancelled, the same four fields are reset, so the
                        ' check after the With block skips the confirmation.
                        ArqSelec = "nenhum"
                        sArqSXml = "nenhum"
                        AnoExerc = ""
                        Investidor = ""
                        MsgBox("Nenhum arquivo foi selecionado. ")
                    End If
                End With

                ' Only a selection that passed every name check still holds a real file name here.
                If ArqSelec <> "nenhum" Then

                    Dim reply As DialogResult
                    Dim origem, destino As String
                    reply = MessageBox.Show("A T E N Ç Ã O  !     Faça isso somente se o arquivo de dados deste Exercício estiver danificado." & vbCrLf & vbCrLf & _
                          "Você selecionou o Exercício  -->  " & ArqSelec & vbCrLf & vbCrLf & _
                           "Este procedimento vai renomear o Exercício selecionado para ""_Substituido_pelo_Backup.dat"", e vai trazer o arquivo Backup para o lugar do arquivo selecionado. " & _
                            vbCrLf & vbCrLf & _
                           "O seu arquivo Backup foi atualizado pela ÚLTIMA VEZ por um dos eventos abaixo: " & _
                           vbCrLf & "   a) após formular um pedido de créditos (botão ""Usar os créditos da sua conta""), ou " & _
                           vbCrLf & "   b) após convalidar os registros (botão ""Convalidar os Registros""), ou " & _
                           vbCrLf & "   c) após salvar uma nota digitada (botão ""Savar esta nota""), ou " & _
                           vbCrLf & "   d) após filtrar os dados das notas (botão ""Filtrar dados""), ou " & _
                           vbCrLf & "   e) após ""Atualizar o Backup do Exercício"", no menu, ou " & _
                           vbCrLf & "   f) ao clicar em ""Fechar Exercício"", no menu, ou " & _
                           vbCrLf & "   g) ao fechar o programa com um Exercício aberto. " & _
                           vbCrLf & vbCrLf & _
                           "                              Você quer substituir pelo Backup agora? ", _
                           "SUBSTITUIR o arquivo de dados .xml original pelo Backup", MessageBoxButtons.YesNo, _
                            MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                    ' Answering No changes no file. The shared fields are still cleared below,
                    ' exactly as after a replacement.
                    If reply = DialogResult.Yes Then

                        ' Both paths point to the same investor/year folder. The folder is rebuilt
                        ' from the parsed file name under C:\TaltaZo\, not taken from the folder
                        ' the dialog was in. The selected file must therefore sit in its own
                        ' investor and year folder, as the first message warns.
                        destino = "C:\TaltaZo\" & Investidor & "\" & AnoExerc & "\"
                        ' origem is built the same way as destino, so both arguments name the same
                        ' folder.
                        origem = "C:\TaltaZo\" & Investidor & "\" & AnoExerc & "\"

                        ' The folder is passed twice, destination first, with True as the third
                        ' argument. What gets renamed or copied is decided inside COPIAR_BACKUP.
                        COPIAR_BACKUP(destino, origem, True)

                        MsgBox("O arquivo de dados " & ArqSelec & " foi substituido pelo Backup. " & vbCrLf & vbCrLf & "Para abrir aquele Exercício proceda normalmente. ")


                    End If
                End If

                sr.Close()

                ' Every completed pass ends with no exercise open. The file was picked only to be
                ' replaced, never opened, so later menu actions will ask the user to open one.
                ArqSelec = "nenhum"
                sArqSXml = "nenhum"
                AnoExerc = ""
                Investidor = ""
                ' Return skips the ERRO_ALERTA label and the Else branch. The Finally still runs
                ' on the way out.
                Return

            Catch ex As Exception
                ' Any exception, including one from a name too short to parse, clears the
                ' selection the same way as a refused file, then shows the message text.
                ArqSelec = "nenhum"
                sArqSXml = "nenhum"
                AnoExerc = ""
                Investidor = ""
                MsgBox("Não foi possível substituir o arquivo de dados pelo Backup. " & vbCrLf & vbCrLf & ex.Message)
            Finally
                If Not sr Is Nothing Then sr.Close()
            End Try

' Refused files arrive here with their fields already reset. Control then falls to End If and the
' Sub ends without a second try.
ERRO_ALERTA:

        Else

            ' Reached only when an exercise is open. The user is told it will be closed before the
            ' picker appears.
            MsgBox("Para substituir um arquivo de dados .xml original pelo Backup é preciso fechar o Exercício que está aberto. " & _
                    vbCrLf & vbCrLf & "Este Exercício (" & ArqSelec & ") será fechado. ", vbInformation, "Substituindo o arquivo de dados .xml pelo Backup")

            ' Runs while ArqSelec still names the open exercise. The clearing on the next line has
            ' to come after this call.
            WRITE_XML_NO_ARQUIVO()
            ' Clears the same fields as the other resets plus AnoExeAn. It also resets both
            ' "Exercício aberto" labels, shows the LbAbraUm prompt and empties the loaded tables,
            ' so the form looks as if no exercise had been opened.
            ArqSelec = "nenhum" : sArqSXml = "nenhum" : AnoExeAn = "" : AnoExerc = "" : Investidor = "" : ToolStripLabel5.Text = "Exercício aberto:  nenhum" : Lb_Ex_Aberto.Text = "Exercício aberto:  nenhum" : LbAbraUm.Visible = True : LIMPAR_TODAS_AS_TABELAS()
            ' ArqSelec is now "nenhum", so the jump re-enters the picker branch instead of this
            ' one.
            GoTo SUBST_NOVAMENTE

        End If


    End Sub

    ''' <summary>
    ''' The toolbar button ToolSuaconta calls the same routine as this menu item.
    ''' </summary>
    Private Sub SuaContaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SuaContaToolStripMenuItem.Click
        SUACONTA()
    End Sub
    ''' <summary>
    ''' Opens F6SuaConta only while an exercise is open. Otherwise it shows the shared "open an
    ''' exercise" message.
    ''' </summary>
    Private Sub SUACONTA()
        If ArqSelec = "nenhum" Then

            MENSAGEM_PARA_ABRIR_UM_EXERCICIO() : Exit Sub

        Else

            F6SuaConta.Show()

        End If

    End Sub

    Private Sub AdequarOsNomesDosItensAtivosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AdequarOsNomesDosItensAtivosToolStripMenuItem.Click
        ADEQUAR_ITENSATIVOS()
    End Sub
    ''' <summary>
    ''' Shared by the menu item and ToolAdequar. F3ItemAtivos opens only when an exercise is open.
    ''' </summary>
    Private Sub ADEQUAR_ITENSATIVOS()
        If ArqSelec = "nenhum" Then

            MENSAGEM_PARA_ABRIR_UM_EXERCICIO() : Exit Sub

        Else

            F3ItemAtivos.Show()

        End If


    End Sub

    Private Sub AlterarADataDeExercícioDeOpçãoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlterarADataDeExercícioDeOpçãoToolStripMenuItem.Click
        ALTERAR_DATAS()
    End Sub
    ''' <summary>
    ''' Shared by the menu item and ToolAlterarDt. Besides the open-exercise check, it refuses to
    ''' open F3AlterarData while a credit request is in progress.
    ''' </summary>
    Private Sub ALTERAR_DATAS()
        If ArqSelec = "nenhum" Then

            MENSAGEM_PARA_ABRIR_UM_EXERCICIO() : Exit Sub

        Else

            ' The row count test makes sure row index 2 exists. With two rows or fewer, no check
            ' is made and the form opens.
            If tbCentss.Rows.Count > 2 Then
                ' The value "N" in column 0 of row 2 of tbCentss marks a credit request in
                ' progress, as the message explains. Any other value lets the date form open.
                If tbCentss.Rows(2).Item(0).ToString = "N" Then
                    MsgBox("Este Exercício tem um pedido de créditos FORMULADO em andamento." & _
                        vbCrLf & _
                        vbCrLf & _
                        "Alguns BOTÕES FICAM DESATIVADOS se houver pedido em andamento." & _
                        vbCrLf & _
                        vbCrLf & _
                        "Acesse ""Usar créditos...""  para  ""Refazer o pedido...""  ou  ""Cancelar pedido""." _
                        ) : Exit Sub
                End If
            End If


            F3AlterarData.Show()

        End If


    End Sub

    Private Sub AssistenteDeAVistaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AssistenteDeAVistaToolStripMenuItem.Click
        ASSISTENTE()
    End Sub
    ''' <summary>
    ''' Shared by the menu item and ToolAssistente. sOndeVai chooses which assistant view to open.
    ''' </summary>
    Private Sub ASSISTENTE()

        If ArqSelec = "nenhum" Then

            MENSAGEM_PARA_ABRIR_UM_EXERCICIO() : Exit Sub

        Else

            ' "A", "O" and "T" open F3NCorretagem on the stock, option or forward view, and "F"
            ' opens F3NCorretagem_2 on futures. Any other value, including an empty one, falls
            ' back to the stock view. In every case Show comes before the MOSTRAR call.
            Select Case sOndeVai
                Case "A"
                    F3NCorretagem.Show()
                    F3NCorretagem.MOSTRAR_Acoes()
                Case "O"
                    F3NCorretagem.Show()
                    F3NCorretagem.MOSTRAR_Opcoes()
                Case "T"
                    F3NCorretagem.Show()
                    F3NCorretagem.MOSTRAR_Termos()
                Case "F"
                    F3NCorretagem_2.Show()
                    F3NCorretagem_2.MOSTRAR_Futuro()
                Case Else
                    F3NCorretagem.Show()
                    F3NCorretagem.MOSTRAR_Acoes()
            End Select

        End If

    End Sub

    ''' <summary>
    ''' Opens the futures assistant directly, whatever sOndeVai holds. It uses the same
    ''' open-exercise guard.
    ''' </summary>
    Private Sub AssistenteDeFuturoToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AssistenteDeFuturoToolStripMenuItem1.Click

        If ArqSelec = "nenhum" Then

            MENSAGEM_PARA_ABRIR_UM_EXERCICIO() : Exit Sub

        Else

            F3NCorretagem_2.Show()
            F3NCorretagem_2.MOSTRAR_Futuro()

        End If

    End Sub

    ''' <summary>
    ''' Each toolbar handler from here on only calls a routine. Any check that an exercise is open
    ''' happens inside that routine, not in the handler.
    ''' </summary>
    Private Sub ToolNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolNovo.Click
        NOVO_EXERCICIO()

    End Sub

    Private Sub ToolAbrir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolAbrir.Click
        ABRIR_EXERCICIO()

    End Sub

    Private Sub ToolFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolFechar.Click
        FECHAR_EXERCICIO()

    End Sub

    Private Sub ToolPendencias_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolPendencias.Click
        PENDENCIAS_DO_EXERCICIO()

    End Sub

    Private Sub ToolSuaconta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolSuaconta.Click
        SUACONTA()

    End Sub

    Private Sub ToolPosIni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolPosIni.Click
        POSICAO_INICIAL()

    End Sub

    Private Sub ToolPrejuizo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolPrejuizo.Click
        PREJUIZO_A_COMPENSAR()

    End Sub

    Private Sub ToolBOVESPA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolBOVESPA.Click
        BOVESPA()

    End Sub

    Private Sub ToolBMF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolBMF.Click
        BMeFUTURO()

    End Sub

    Private Sub ToolRelOper_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolRelOper.Click
        RELACAO_DAS_OPERACOES()

    End Sub

    Private Sub ToolCustos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolCustos.Click
        CUSTOS_E_DESPESAS()

    End Sub

    Private Sub ToolIRrecolhi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolIRrecolhi.Click
        IMPOSTO_RECOLHIDO()

    End Sub

    Private Sub ToolLembrete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolLembrete.Click
        GRAVAR_LEMBRETE()

    End Sub

    Private Sub ToolAdequar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolAdequar.Click
        ADEQUAR_ITENSATIVOS()

    End Sub

    Private Sub ToolAlterarDt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolAlterarDt.Click
        ALTERAR_DATAS()

    End Sub

    Private Sub ToolAssistente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolAssistente.Click
        ASSISTENTE()

    End Sub

    Private Sub ToolResultados_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolResultados.Click
        APURACAO_DE_RESULTADOS()

    End Sub

    ''' <summary>
    ''' The handler name says ToolStripButton1, but the Handles clause wires it to ToolImpostoRenda.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolImpostoRenda.Click
        IMPOSTO_DE_RENDA()

    End Sub

    Private Sub ToolCarteira_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolCarteira.Click
        APURACAO_DA_CARTEIRA()

    End Sub

    Private Sub SobreTaltaZoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SobreTaltaZoToolStripMenuItem.Click

        ' Shows the version held in sVersao in an information box.
        MsgBox("Versão:  " & sVersao, Microsoft.VisualBasic.MsgBoxStyle.Information + vbOKOnly, "TaltaZo")

    End Sub


    ''' <summary>
    ''' Draws the whole results report on one page. Only the header is placed from MarginBounds.Top;
    ''' everything else uses fixed coordinates. HasMorePages is never set, so it keeps its default
    ''' of False and printing stops after this page.
    ''' </summary>
    Private Sub EXECUTAR_RELATORIO_DE_RESULTADOS(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim p1 As Integer
        Dim p As Integer

        Dim g As Graphics = e.Graphics
        ' The four fonts are created on every page and disposed at the end of this routine.
        Dim f2 As Font = New Font("Arial", 8, FontStyle.Bold, GraphicsUnit.Point) : Dim f3 As Font = New Font("Arial", 12, FontStyle.Bold, GraphicsUnit.Point)
        Dim f As Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point) : Dim f1 As Font = New Font("Arial", 9, FontStyle.Bold, GraphicsUnit.Point)

        ' The header shows sArqSXml, which is investor_year, followed by sPessoa, with a rule
        ' drawn 15 units below it.
        g.DrawString(sArqSXml & "  -  " & sPessoa, f2, Brushes.Black, 70, e.MarginBounds.Top - 25)
        g.DrawLine(Pens.Black, 70, e.MarginBounds.Top - 10, 770, e.MarginBounds.Top - 10)

        g.DrawString("Lucro / Prejuízo de Operações COMUNS", f3, Brushes.Black, 160, 110)

        Dim s As String = ""
        g.DrawString("Mês", f, Brushes.Black, 70, 150)
        g.DrawString("   Outras", f, Brushes.Black, 155, 135)
        g.DrawString("Despesas", f, Brushes.Black, 156, 150)
        g.DrawString("À Vista", f, Brushes.Black, 250, 135)
        g.DrawString("   Ação", f, Brushes.Black, 251, 150)
        g.DrawString("Opção", f, Brushes.Black, 333, 150)
        g.DrawString("Termo", f, Brushes.Black, 414, 150)
        g.DrawString("Futuro", f, Brushes.Black, 494, 150)
        g.DrawString("  Soma", f, Brushes.Black, 557, 135)
        g.DrawString("V+O+T+F", f, Brushes.Black, 557, 150)
        g.DrawString("Prej Anterior", f, Brushes.Black, 623, 135)
        g.DrawString("a Compensar", f, Brushes.Black, 621, 150)
        g.DrawString("Lucro/Prej.", f, Brushes.Black, 710, 135)
        g.DrawString("Fim do Mês", f, Brushes.Black, 707, 150)

        g.DrawLine(Pens.Black, 70, 165, 770, 165)
        g.DrawLine(Pens.Black, 70, 350, 770, 350)

        ' Prints 13 rows by 9 columns of tbResulC. Rows 0 to 11 land at y = 170 to 335. Row 12
        ' gets 3 extra units, giving y = 170 + 180 + 3 = 353, just below the rule drawn at 350.
        For I As Integer = 0 To 12
            For Z As Integer = 0 To 8
                s = tbResulC.Rows(I).Item(Z).ToString
                If Z = 0 Then
                    p = 70
                Else
                    ' The offset from POSICIONAR_O_VALOR is subtracted from the column's edge at
                    ' Z*80 + 128. For example, at Z = 3 an offset of 40 gives x = 368 - 40 = 328,
                    ' and column 8 ends at 768, close to the right rule at 770.
                    p = POSICIONAR_O_VALOR(s)
                    p = Z * 80 + 128 - p
                End If
                If I < 12 Then
                    g.DrawString(s, f, Brushes.Black, p, 170 + I * 15)
                Else
                    g.DrawString(s, f, Brushes.Black, p, 170 + (I * 15 + 3))
                End If

            Next
        Next
        g.DrawString("Lucro / Prejuízo de Operações DAY-TRADE", f3, Brushes.Black, 160, 395)
        g.DrawString("Mês", f, Brushes.Black, 70, 435)
        g.DrawString("À Vista", f, Brushes.Black, 172, 420)
        g.DrawString("Ação", f, Brushes.Black, 182, 435)
        g.DrawString("Opção", f, Brushes.Black, 254, 435)
        g.DrawString("Futuro", f, Brushes.Black, 334, 435)
        g.DrawString("Soma", f, Brushes.Black, 414, 420)
        g.DrawString("V+O+F", f, Brushes.Black, 412, 435)
        g.DrawString("Prej Anterior", f, Brushes.Black, 470, 420)
        g.DrawString("a Compensar", f, Brushes.Black, 466, 435)
        g.DrawString("Lucro/Prej.", f, Brushes.Black, 553, 420)
        g.DrawString("Fim do Mês", f, Brushes.Black, 548, 435)

        ' The exempt-gains column is printed only when sPessoa is "Pessoa Física". It sits right
        ' of the vertical rule at x = 638, and its 13 rows use the same y steps as the day-trade
        ' table.
        If sPessoa = "Pessoa Física" Then
            g.DrawString("à Vista < 20.000", f, Brushes.Black, 685, 383)
            g.DrawString("COMUNS", f3, Brushes.Black, 692, 395)
            g.DrawString("Mês", f, Brushes.Black, 685, 435)
            g.DrawString("Ganhos", f1, Brushes.Black, 719, 420)
            g.DrawString("Isentos", f1, Brushes.Black, 722, 435)
            For I As Integer = 0 To 12
                For Z As Integer = 0 To 1
                    s = tbGIsent.Rows(I).Item(Z).ToString
                    If Z = 0 Then
                        p = 685
                        ' Only the first three characters of the month text are printed, to fit
                        ' the narrow column at x = 685.
                        s = Strings.Left(tbGIsent.Rows(I).Item(Z).ToString, 3)
                    Else
                        p = POSICIONAR_O_VALOR(s)
                        ' Values in this column are placed against a fixed edge at 769.
                        p = 769 - p
                    End If
                    If I < 12 Then
                        g.DrawString(s, f, Brushes.Black, p, 455 + I * 15)
                    Else
                        g.DrawString(s, f, Brushes.Black, p, 455 + (I * 15 + 3))
                    End If

                Next
            Next
            g.DrawLine(Pens.Black, 638, 382, 638, 655)
            g.DrawLine(Pens.Black, 685, 450, 770, 450)
            g.DrawLine(Pens.Black, 685, 635, 770, 635)
        End If

        ' The day-trade rules stop at 610 because its last column, Z = 6, ends at 6*80 + 128 =
        ' 608.
        g.DrawLine(Pens.Black, 70, 450, 610, 450)
        g.DrawLine(Pens.Black, 70, 635, 610, 635)

        ' Prints tbResulD, 13 rows by 7 columns, with the same edge formula as the common table.
        ' Its top is at 455 and the row 12 shift of 3 units places that row below the rule at 635.
        For I As Integer = 0 To 12
            For Z As Integer = 0 To 6
                s = tbResulD.Rows(I).Item(Z).ToString
                If Z = 0 Then
                    p = 70
                Else
                    p = POSICIONAR_O_VALOR(s)
                    p = Z * 80 + 128 - p
                End If
                If I < 12 Then
                    g.DrawString(s, f, Brushes.Black, p, 455 + I * 15)
                Else
                    g.DrawString(s, f, Brushes.Black, p, 455 + (I * 15 + 3))
                End If
            Next
        Next

        g.DrawString("Imposto de Renda dos Lucros Tributáveis", f3, Brushes.Black, 160, 680)
        g.DrawString("Mês", f, Brushes.Black, 70, 720)
        g.DrawString("Lucro em", f, Brushes.Black, 165, 705)
        g.DrawString("COMUM", f, Brushes.Black, 163, 720)
        g.DrawString("(a)  IR", f, Brushes.Black, 254, 705)
        g.DrawString("COMUM", f, Brushes.Black, 244, 720)
        g.DrawString("Lucro em", f, Brushes.Black, 324, 705)
        g.DrawString("DAY_TR", f, Brushes.Black, 323, 720)
        g.DrawString("(b)  IR", f, Brushes.Black, 415, 705)
        g.DrawString("DAY-TR", f, Brushes.Black, 406, 720)
        g.DrawString("Soma IR", f, Brushes.Black, 483, 705)
        g.DrawString("(a) + (b)", f, Brushes.Black, 487, 720)
        g.DrawString("(-) IRRF", f, Brushes.Black, 565, 705)
        g.DrawString("Day-Trade", f, Brushes.Black, 553, 720)
        g.DrawString("(-) IRRF", f, Brushes.Black, 646, 705)
        g.DrawString("Comum", f, Brushes.Black, 647, 720)
        g.DrawString("Imp. Renda", f, Brushes.Black, 707, 705)
        g.DrawString("a Pagar", f, Brushes.Black, 727, 720)

        g.DrawLine(Pens.Black, 70, 735, 770, 735)
        g.DrawLine(Pens.Black, 70, 920, 770, 920)

        ' tbIDevid has 11 columns, but columns 3 and 6 are skipped. The other nine are packed into
        ' print slots p1 = 0 to 8, so the printout has no gaps. For example, Z = 4 prints in slot
        ' 3 with its edge at 3*80 + 128 = 368.
        For I As Integer = 0 To 12
            For Z As Integer = 0 To 10
                Select Case Z
                    Case 0
                        p1 = 0
                    Case 1
                        p1 = 1
                    Case 2
                        p1 = 2
                    Case 3
                        GoTo PULAR
                    Case 4
                        p1 = 3
                    Case 5
                        p1 = 4
                    Case 6
                        GoTo PULAR
                    Case 7
                        p1 = 5
                    Case 8
                        p1 = 6
                    Case 9
                        p1 = 7
                    Case 10
                        p1 = 8
                End Select

                ' For Z = 0 the value goes to x = 70 and p1 is not used. Skipped columns never
                ' reach this line, because the GoTo jumps past it.
                s = tbIDevid.Rows(I).Item(Z).ToString
                If Z = 0 Then
                    p = 70
                Else
                    p = POSICIONAR_O_VALOR(s)
                    p = p1 * 80 + 128 - p
                End If
                If I < 12 Then
                    g.DrawString(s, f, Brushes.Black, p, 740 + I * 15)
                Else
                    g.DrawString(s, f, Brushes.Black, p, 740 + (I * 15 + 3))
                End If
' The label sits at the end of the inner loop body, so a skipped column goes straight on to the
' next Z.
PULAR:
            Next
        Next

        g.DrawString("IRRF do Mês", f2, Brushes.Black, 70, 972)
        g.DrawString("IR Comum Retido", f, Brushes.Black, 70, 990)
        g.DrawString("IR Day-Tr. Retido", f, Brushes.Black, 70, 1005)

        g.DrawLine(Pens.Black, 70, 987, 770, 987)
        g.DrawLine(Pens.Black, 170, 972, 170, 1018)

        g.DrawString("Jan", f2, Brushes.Black, 180, 972)
        g.DrawString("Fev", f2, Brushes.Black, 230, 972)
        g.DrawString("Mar", f2, Brushes.Black, 280, 972)
        g.DrawString("Abr", f2, Brushes.Black, 330, 972)
        g.DrawString("Mai", f2, Brushes.Black, 380, 972)
        g.DrawString("Jun", f2, Brushes.Black, 430, 972)
        g.DrawString("Jul", f2, Brushes.Black, 480, 972)
        g.DrawString("Ago", f2, Brushes.Black, 530, 972)
        g.DrawString("Set", f2, Brushes.Black, 580, 972)
        g.DrawString("Out", f2, Brushes.Black, 630, 972)
        g.DrawString("Nov", f2, Brushes.Black, 680, 972)
        g.DrawString("Dez", f2, Brushes.Black, 731, 972)

        ' tbIR_Mes has two rows, common then day-trade, each with 12 monthly columns. Values start
        ' at x = 180 + 50*Z, so Z = 11 lands at 730 under the "Dez" heading at 731. Unlike the
        ' tables above, these values are not shifted by POSICIONAR_O_VALOR.
        For I As Integer = 0 To 1
            For Z As Integer = 0 To 11
                s = tbIR_Mes.Rows(I).Item(Z).ToString
                p = 180 + 50 * Z
                If I = 0 Then
                    g.DrawString(s, f, Brushes.Black, p, 990)
                Else
                    g.DrawString(s, f, Brushes.Black, p, 1005)
                End If
            Next
        Next

        ' Row 12 of tbIRRFon is read at column 2 for the common note and column 5 for the
        ' day-trade note. The empty-string test keeps CDbl from being given an empty value. A note
        ' is printed only when the amount is above zero.
        If tbIRRFon.Rows(12).Item(2).ToString <> "" Then
            If CDbl(tbIRRFon.Rows(12).Item(2)) > 0 Then
                g.DrawString("Restou R$ " & tbIRRFon.Rows(12).Item(2).ToString & _
                    " de IRRF Operações Comuns que não foi possível compensar neste Exercício, entretanto este valor poderá ser lançado", f, Brushes.Black, 70, 1030)
                g.DrawString("em ""Imposto Pago/Retido"", na Declaração Anual do IR, conforme Lei 11.033/2004.", f, Brushes.Black, 70, 1043)
            End If
        End If
        If tbIRRFon.Rows(12).Item(5).ToString <> "" Then
            If CDbl(tbIRRFon.Rows(12).Item(5)) > 0 Then
                g.DrawString("Restou R$ " & tbIRRFon.Rows(12).Item(5).ToString & _
                    " de IRRF Operações Day-Trade que não foi possível compensar neste Exercício, porém este valor poderá ser restituido", f, Brushes.Black, 70, 1065)
                g.DrawString("mediante pedido, conforme IN-SRF 600/2005.", f, Brushes.Black, 70, 1078)
            End If
        End If

        ' Releases the fonts created for this page. Brushes.Black and Pens.Black are shared system
        ' objects and are not disposed.
        f.Dispose() : f1.Dispose() : f2.Dispose() : f3.Dispose()

    End Sub

    ''' <summary>
    ''' The pd1 and pd1_pdf documents both call the same drawing routine, so they produce an
    ''' identical page.
    ''' </summary>
    Private Sub pd1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles pd1.PrintPage
        Call EXECUTAR_RELATORIO_DE_RESULTADOS(e)

    End Sub

    Private Sub pd1_pdf_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles pd1_pdf.PrintPage

        Call EXECUTAR_RELATORIO_DE_RESULTADOS(e)

    End Sub

End Class
