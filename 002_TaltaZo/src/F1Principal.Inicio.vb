Partial Public Class F1Principal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Closes each child window through its default form instance. Naming a default instance that
    ''' was never opened creates it first, so every form listed here is touched on each call.
    ''' F1Exercicio is not in this list, and only the menu and toolbar handlers close it.
    ''' </summary>
    Private Sub FECHA_AS_JANELAS()
        '   F E C H A    T O D A S    A S    J A N E L A S
        F1Bonus.Close()
        F1Pendencias.Close()
        F2Lembrete.Close()
        F2Novo.Close()
        F3AlterarData.Close()
        F3Despesas.Close()
        F3ItemAtivos.Close()
        F3NCorretagem.Close()
        F3NCorretagem_2.Close()
        F3Operacoes.Close()
        F3AnalisarItem.Close()
        F3PagamentoDoIR.Close()
        F3PosicaoInicial.Close()
        F3Prejuizos.Close()
        F3Extrato.Close()
        F4Bonificacao.Close()
        F4Desdobrame.Close()
        F4Dividendos.Close()
        F4Grupame.Close()
        F4Subscricao.Close()
        F5Apuracao.Close()
        F5Simular.Close()
        F5Desempenho.Close()
        F6SuaConta.Close()

    End Sub

    ''' <summary>
    ''' A click on the bar itself clears the workspace: PanelIMP is hidden, and F1Exercicio closes
    ''' along with all the other child windows.
    ''' </summary>
    Private Sub MenuStrip1_Click(sender As Object, e As EventArgs) Handles MenuStrip1.Click
        PanelIMP.Visible = False
        F1Exercicio.Close()
        FECHA_AS_JANELAS()
    End Sub

    Private Sub ToolStrip1_Click(sender As Object, e As EventArgs) Handles ToolStrip1.Click
        PanelIMP.Visible = False
        F1Exercicio.Close()
        FECHA_AS_JANELAS()
    End Sub

    ''' <summary>
    ''' A click on the form background closes the child windows but leaves F1Exercicio and PanelIMP
    ''' as they are.
    ''' </summary>
    Private Sub F1Principal_Click(sender As Object, e As EventArgs) Handles Me.Click
        FECHA_AS_JANELAS()
    End Sub

    Private Sub F1Principal_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
    End Sub

    ''' <summary>
    ''' WRITE_XML_NO_ARQUIVO runs before the table checks, so the file is written even when the
    ''' backup is refused afterwards. The close itself is never cancelled here.
    ''' </summary>
    Private Sub F1Principal_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        '   A   JANELA    P R I N C I P A L   FOI FECHADA ( X )
        If ArqSelec = "nenhum" Then
        Else
            '   se não há exercício carregado, não se deve salvar
            WRITE_XML_NO_ARQUIVO()
            '   grava no Arquivo XML a tabela tbAAAS para WEB SERV
            Dim sNSalva As String = "sim"
            '                                                       conta as tabelas se ficaram vazias
            If tbAAA.Rows.Count = 0 Then
                ' If any one of the five tables is empty, the data counts as corrupted and no
                ' backup is made. All five must hold at least one row.
                sNSalva = "nao"
            End If
            If tbCentss.Rows.Count = 0 Then
                sNSalva = "nao"
            End If
            If tbDesMes.Rows.Count = 0 Then
                sNSalva = "nao"
            End If
            If tbDtExer.Rows.Count = 0 Then
                sNSalva = "nao"
            End If
            If tbRegist.Rows.Count = 0 Then
                sNSalva = "nao"
            End If
            ' FAZER_BACKUP runs only when every one of the five checks above passed.
            If sNSalva = "sim" Then
                FAZER_BACKUP()
            Else
                MsgBox("O programa detectou arquivos corrompidos, por isso não foi possível fazer novo Backup ao fechar. " & vbCrLf & vbCrLf & "Use o Backup que está disponível deste Exercício para tentar resgatar os dados anteriores ao problema.", MsgBoxStyle.Exclamation)
            End If
        End If
    End Sub

    Sub F1Principal_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' sVersao is also the key of the terms-of-use rows in tbTCs. A new value has no row yet,
        ' so the terms are shown again on the next start.
        sVersao = "20180317"
        '                                                       versão / data deste releases
        LbVersao.Text = "Versão " & sVersao
        '                                                       mostra a versão no alto e meio
        iCntMax = 5
        '                                                       conta as linhas de certos labels
        sLinhaC1(0) = "R E G I S T R O S   D O   E X E R C Í C I O"
        '                                                       Linhas do List Box L1, qdo deta o Icone C1
        sLinhaC1(1) = "- Operações convalidadas (com créditos)"
        '                                                       Linhas do List Box L1, qdo deta o Icone C1
        sLinhaC1(2) = "- Operações não convalidadas (sem créditos)"
        '                                                       Linhas do List Box L1, qdo deta o Icone C1
        sLinhaC1(3) = "- Quantidade de notas registradas"
        '                                                       Linhas do List Box L1, qdo deta o Icone C1
        sLinhaC1(4) = "- Quantidade de notas inválidas/violadas"
        '                                                       Linhas do List Box L1, qdo deta o Icone C1
        sDtHoje = Format(Today(), "dd/MM/yyyy")
        '                                                       pega do sistema do computador
        sAnoHoje = Microsoft.VisualBasic.Right(sDtHoje, 4)
        iTenta = 0
        ' sM needs at least 13 slots: 0 to 11 hold the months and 12 holds the label of the totals
        ' entry.
        sM(0) = "Janeiro"
        sM(1) = "Fevereiro"
        sM(2) = "Março"
        sM(3) = "Abril"
        sM(4) = "Maio"
        sM(5) = "Junho"
        sM(6) = "Julho"
        sM(7) = "Agosto"
        sM(8) = "Setembro"
        sM(9) = "Outubro"
        sM(10) = "Novembro"
        sM(11) = "Dezembro"
        sM(12) = "Soma"
        ' Runs before the install checks, so the tables exist even when Load leaves early. It must
        ' also come before ds2.ReadXml and any use of tbTCs below.
        CRIA_TABELAS()
        '---------------------------------------------------------------------------------------------
        '                           TERMO DE USO DO PROGRAMA
        '---------------------------------------------------------------------------------------------
        Try
            Dim sTCsLida As String
            Dim sETERM As String
            Dim iNModlo As Integer
            ' Dir returns "" when nothing matches. Any missing install item leaves PanelPrimeiro
            ' visible and exits Load, which skips the terms of use and the web service call.
            If Dir("C:\TaltaZo\TaltaZo.application") = "" Then
                PanelPrimeiro.Visible = True
                MsgBox("O arquivo " & Chr(34) & "TaltaZo.application" & Chr(34) & " não está dentro da pasta " & Chr(34) & "C:\TaltaZo\" & Chr(34) & ". ",
                       MsgBoxStyle.Critical, "TaltaZo" & Chr(34))
                Exit Sub
            End If
            If Dir("C:\TaltaZo\setup.exe") = "" Then
                PanelPrimeiro.Visible = True
                MsgBox("O arquivo " & Chr(34) & "setup.exe" & Chr(34) & " não está dentro da pasta " & Chr(34) & "C:\TaltaZo\" & Chr(34) & ". ",
                       MsgBoxStyle.Critical, "TaltaZo" & Chr(34))
                Exit Sub
            End If
            If My.Computer.FileSystem.DirectoryExists("C:\TaltaZo\Application Files\") = False Then
                PanelPrimeiro.Visible = True
                MsgBox("A subpasta " & Chr(34) & "Application Files" & Chr(34) & " não está dentro da pasta " & Chr(34) & "C:\TaltaZo\" & Chr(34) & ". ",
                       MsgBoxStyle.Critical, "TaltaZo" & Chr(34))
                Exit Sub
            End If
            ' sDtAgora and sNumOdid get the same moment. They are set before the branch, so both
            ' paths see them.
            sDtAgora = Now()
            sNumOdid = sDtAgora
            ' A missing aabcini.xml is the only test for a first run. Deleting that file makes the
            ' next start write a fresh terms row and show the terms again.
            If Dir("C:\TaltaZo\aabcini.xml") = "" Then
                '                                           então é a primeira vez que entra no programa
                IO.Directory.CreateDirectory("C:\TaltaZo\")
                '                                           cria a pasta
                PanelTer.Visible = True
                '          mostra o TERMO DE USO DO PROGRAMA a primeira vez
                tbAAA2.Clear()
                '          envia p/ web serv, alertando para que não abra os arquivos
                tbAAA2.Rows.Add(".")
                '          gnr.
                tbAAA2.Rows.Add("                   -   A T E N Ç Ã O   -                            ")
                '          dtl.
                tbAAA2.Rows.Add("         Este arquivo NÃO deve ser aberto. FECHE-O SEM SALVAR.            ")
                '          dtl.
                tbAAA2.Rows.Add("         Qualquer alteração poderá arruinar seus dados e perder seus créditos. ")
                '          dtl.
                tbAAA2.Rows.Add("         Em caso de alteração a perda será IRREVERSSÍVEL.                 ")
                '          dtl.
                tbAAA2.Rows.Add("         Por favor, leia novamente o Termo de Uso do programa TaltaZo.  ")
                '          dtl.
                tbAAA2.Rows.Add("         Este arquivo NÃO deve ser retirado da pasta de TaltaZo, e      ")
                '          dtl.
                tbAAA2.Rows.Add("         deverá permanecer em:  C:\TaltaZo\aabcini.xml                  ")
                '          dtl.
                tbAAA2.Rows.Add(".")
                '          gnr.
                tbTCs.Rows.Add(sVersao, "1")
                '                                           congela e grava a primeira vez
                RENOVA_TABELA_OPCAO_ACAO_DE_EXERCICIOS()
                '                                           atualiza a Tab AceitApco
                RENOVA_TABELA_DE_OBJETOS_MERCADO_FUTURO()
                '                                           atualiza a Tab Aceitafut
                RENOVA_TABELA_LETRAS()
                '                                           atualiza a Tab tbLetras
                ds2.WriteXml("C:\TaltaZo\aabcini.xml")
                '                                           grava o arquivo na pasta TaltaZo\
                If Dir("C:\TaltaZo\aabcini.xml") = "" Then
                    ' The file is looked for again after WriteXml. If it is still missing, the
                    ' first run stops with PanelPrimeiro shown.
                    PanelPrimeiro.Visible = True
                    MsgBox("O programa não conseguiu criar o arquivo inicial, " & Chr(34) & "aabcini.xml" & Chr(34) & " dentro da pasta " & Chr(34) & "C:\TaltaZo\" & Chr(34) & ". ",
                           MsgBoxStyle.Critical, "TaltaZo" & Chr(34))
                    Exit Sub
                End If
                ' On the first run Load ends here, so the web service call and the
                ' interrupted-validation check happen only from the second start on. This branch
                ' shows PanelTer but leaves the menu and toolbar enabled.
                PanelPrimeiro.Visible = False
                Exit Sub
            Else
                '   então já não é a primeira vez que entra
                '   e já passou pela 1a vez, portanto já tem aabcini
                PanelPrimeiro.Visible = False
                ' Only this branch reads aabcini.xml. The renewal calls below then work on the
                ' tables as loaded from it.
                ds2.ReadXml("C:\TaltaZo\aabcini.xml")
                '                                           le o aabcini
                RENOVA_TABELA_OPCAO_ACAO_DE_EXERCICIOS()
                '                                           atualiza a Tab AceitApco
                RENOVA_TABELA_DE_OBJETOS_MERCADO_FUTURO()
                '                                           atualiza a Tab Aceitafut
                RENOVA_TABELA_LETRAS()
                '                                           atualiza a Tab tbLetras
                sETERM = tbTCs.Rows.Count
                '                                           Quantos TUS estão gravados?
                If sETERM > 0 Then
                    '                                           então existe pelo menos UM termo de uso já lido pelo usuário
                    sTCsLida = "nao"
                    '                                           cria variável
                    For n = 0 To sETERM - 1
                        '                                           para todas as linhas
                        If sVersao = tbTCs.Rows(n).Item(0).ToString Then
                        '                                           achou uma linha com o mesmo TU?
                            sTCsLida = "sim"
                        '                                           então já leu este TU
                            iNModlo = n
                        '                                           guarda o Num da linha em que achou o TU termo de uso
                            Exit For
                        '                                           sai do FOR
                        End If
                    Next
                    ' A flag of "1" means the terms were shown but not yet accepted. The panel
                    ' reappears and the menus stay off on every start until the flag changes. Only
                    ' the first row whose key matches sVersao counts.
                    If sTCsLida = "sim" Then
                        '                                           então esta versão de TU já foi lida pelo usuário
                        If tbTCs.Rows(iNModlo).Item(1).ToString = "1" Then
                            '                                           foi lida e é a última 
                            PanelTer.Visible = True
                            '                                           então MOSTRA novamente o TUP aa mesmo TUP
                            MenuStrip1.Enabled = False
                            '                                           desativa o Menu Main Strip
                            ToolStrip1.Enabled = False
                            '                                           desativa a toolBar
                        Else
                            '                                           então já foi lida e já não é a última 
                            PanelTer.Visible = False
                            '                                           então NÃO MOSTRA novamente o TUP
                            MenuStrip1.Enabled = True
                            '                                           ativa o Menu Main Strip
                            ToolStrip1.Enabled = True
                            '                                           ativa a toolBar
                        End If
                    Else
                        '   então este TUP não foi lido ainda e portanto não foi aceito
                        PanelTer.Visible = True
                        '                                           então MOSTRA o TUP
                        MenuStrip1.Enabled = False
                        '                                           desativa o Menu Main Strip
                        ToolStrip1.Enabled = False
                        '                                           desativa a toolBar
                        tbTCs.Rows.Add(sVersao, "1")
                        '                                           e grava que está sendo lido
                        ds2.WriteXml("C:\TaltaZo\aabcini.xml")
                    End If
                Else
                    '   então é a primeira vez que entra e já passou pela 1a vez TUS
                    PanelTer.Visible = True
                    '                                           então MOSTRA o TUP
                    MenuStrip1.Enabled = False
                    '                                           desativa o Menu Main Strip
                    ToolStrip1.Enabled = False
                    '                                           desativa a toolBar
                    tbTCs.Rows.Add(sVersao, "1")
                    '                                           congela e grava que está sendo lido
                    ds2.WriteXml("C:\TaltaZo\aabcini.xml")
                End If
                '      -----------------------------------------------------------------------------------
                '                     C O N V A L I D A Ç Ã O    I N T E R R O M P I D A ?
                '      -----------------------------------------------------------------------------------
                iCn2Odid = tb2Odide.Rows.Count
                '                                                   usado tambem no upload
                If iCn2Odid > 0 Then
                    '                                                   então existe pelo um arquivo #2
                    Dim sJaMostrou As String = "nao"
                    ' Every tb2Odide row is checked, and each interrupted record produces its own
                    ' warning.
                    For X = 0 To iCn2Odid - 1
                        '                                                   para todas as linhas, conta do lbl 2
                        Dim sCarac As String = BCcl.DK(tb2Odide.Rows(X).Item(1).ToString)
                        Dim VetB() As String = sCarac.Split(";"c)

                        '   Conta SEPARADOR? e transfere todos para o array p2()
                        Dim NumS As Integer = VetB.Count
                        ' Only a record with exactly 11 fields replaces ArrP2. With any other
                        ' count, ArrP2 still holds the previous row's values and the test below
                        ' is skipped for that row.
                        If NumS = 11 Then
                            For i = 0 To NumS - 1
                                ArrP2(i) = VetB(i)
                            Next
                        End If
                        VetB = Nothing
                        ' A record counts as interrupted when field 7 is "sim" and field 8 is "em
                        ' processo". Fields 2 to 6 only fill in the message text.
                        If NumS = 11 AndAlso ArrP2(7) = "sim" AndAlso ArrP2(8) = "em processo" Then
                            If sJaMostrou = "sim" Then
                                ' From the second warning on, this short notice comes first so the
                                ' user knows another message follows.
                                MsgBox("     Tem mais um " & " A V I S O " & " ...     ", MsgBoxStyle.OkOnly, "")
                            End If
                            MsgBox("Existe uma convalidação de registros que foi INTERROMPIDA em  -->  " & ArrP2(5) & "   " &
                                   "É preciso voltar àquele Exercício. " & vbCrLf & vbCrLf &
                                   "Em " & ArrP2(2) & ", o usuário " & ArrP2(3) & " " & ArrP2(4) & " de " & ArrP2(6) & " crédios relativos ao Exercício de " & Chr(34) & ArrP2(5) & Chr(34) & "." & vbCrLf & vbCrLf &
                                   "Recomenda-se abrir aquele Exercício e tentar " & Chr(34) & "Convalidar os Registros" & Chr(34) & " novamente; se isso não for possível clique no botão " & Chr(34) & "Cancelar pedido" & Chr(34) & ", depois use o arquivo " & Chr(34) & "aa_Backup_" & Chr(34) & " para reaver o arquivo original e formular novo pedido. " & vbCrLf & vbCrLf &
                                   "Após este processo, se ainda não foi possível convalidar os registros, pense na alternativa de novamente " & Chr(34) & "Cancelar pedido" & Chr(34) & ", depois deletar o arquivo original .xml, para reiniciar do zero, ou seja, criar " & Chr(34) & "Novo" & Chr(34) & " Exercício com o mesmo Nome de investidor e Ano. ", MsgBoxStyle.Exclamation, "A V I S O")
                            sJaMostrou = "sim"
                        End If
                    Next
                End If
            End If
            ' Reached only on a start that is not the first, after the terms and validation
            ' checks. An exception anywhere above in the Try skips it.
            ENVIAR_PARA_WEBSERV_PARA_OBTER_VERSAO()
        Catch ex As Exception
            ' Any failure in the terms or validation steps ends Load with the full exception text.
            ' The menus and panels keep whatever state they had reached.
            MsgBox("Erro ao tentar carregar.  " & ex.ToString())
            Exit Sub
        End Try

    End Sub

End Class
