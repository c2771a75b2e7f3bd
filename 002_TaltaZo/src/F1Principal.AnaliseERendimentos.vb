' Runs the main form's menu and button commands for backup, item analysis, report printing and PDF
' output, performance, income extracts and the version check. Most commands first compare ArqSelec
' with "nenhum" and stop with the same prompt when no exercise is open. The report buttons branch
' on sQualRad, the choice made with the radio buttons, then clear that choice. Several commands
' set a shared selector (sSelTipo or iSelect) before showing a form, so the value is already in
' place when that form opens.
Option Explicit On
Imports System.Environment
Imports System.Data.DataTable
Imports System.Data.DataSet
Imports System.Data.SqlClient
Imports System.Net.Mail
Imports System.Drawing.Printing

Partial Public Class F1Principal
    Inherits System.Windows.Forms.Form

    Private Sub FazerBackupToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FazerBackupToolStripMenuItem.Click

        ' "nenhum" in ArqSelec means no exercise is open, so nothing below may touch the exercise
        ' tables.
        If ArqSelec = "nenhum" Then
            MENSAGEM_PARA_ABRIR_UM_EXERCICIO()
            Exit Sub
        End If

        ' Starts as "sim", and any of the five tables with no rows flips it to "nao". For example,
        ' an exercise whose tbCentss is empty is refused even when the other four tables are
        ' filled.
        Dim sQlqCois As String = "sim"

        If tbAAA.Rows.Count = 0 Then sQlqCois = "nao"
        If tbCentss.Rows.Count = 0 Then sQlqCois = "nao"
        If tbDesMes.Rows.Count = 0 Then sQlqCois = "nao"
        If tbDtExer.Rows.Count = 0 Then sQlqCois = "nao"
        If tbRegist.Rows.Count = 0 Then sQlqCois = "nao"

        ' Stopping here leaves the existing backup as it was, and the message points the user to
        ' it.
        If sQlqCois <> "sim" Then
            MsgBox("O programa detectou arquivos corrompidos, por isso não é possível fazer novo Backup. " & vbNewLine & vbNewLine & _
                   "Use o Backup que está disponível deste Exercício para tentar resgatar os dados anteriores ao problema.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        FAZER_BACKUP()

        MsgBox("O arquivo Backup de " & ArqSelec & " foi atualizado.  ")

    End Sub

    Private Sub AnalisarCadaItemAtivoSeparadamenteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnalisarCadaItemAtivoSeparadamenteToolStripMenuItem.Click
        ANALISAR_CADA_ITEMATIVO()
    End Sub
    Private Sub ToolAnalisar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolAnalisar.Click
        ANALISAR_CADA_ITEMATIVO()
    End Sub
    ''' <summary>
    ''' Shared by the menu item and the toolbar button, so both apply the same open-exercise check
    ''' before F3AnalisarItem is shown.
    ''' </summary>
    Private Sub ANALISAR_CADA_ITEMATIVO()

        If ArqSelec = "nenhum" Then
            MENSAGEM_PARA_ABRIR_UM_EXERCICIO()
            Exit Sub
        End If

        F3AnalisarItem.Show()

    End Sub

    ''' <summary>
    ''' Walks the form's tab order: Left focuses the previous control, and Right or Enter focuses
    ''' the next one. When GetNextControl returns Nothing at either end, focus stays where it is;
    ''' other keys do nothing.
    ''' </summary>
    Private Sub MoverFoco(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        If e.KeyCode = Keys.Left Then
            If Not Me.GetNextControl(sender, False) Is Nothing Then
                Me.GetNextControl(sender, False).Focus()
            End If
        ElseIf e.KeyCode = Keys.Right Or e.KeyCode = Keys.Enter Then
            If Not Me.GetNextControl(sender, True) Is Nothing Then
                Me.GetNextControl(sender, True).Focus()
            End If
        End If

    End Sub
    Private Sub btnImpri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImpri.Click

        ' Case "1" prints pd1, "2" prints pd2, "3" prints pd3, while "4" and "5" open the F5 forms
        ' instead of printing. An empty sQualRad falls to Case Else.
        Select Case sQualRad

            Case "1"

                If PrintDialog_Resultados.ShowDialog = DialogResult.OK Then
                    pd1.Print()
                End If

            Case "2"

                iCntCart = tbCartei.Rows.Count

                ' With no portfolio rows it returns before the radio buttons are cleared, so the
                ' current selection survives.
                If iCntCart = 0 Then
                    MsgBox("Não há Posições na Carteira.  ", , "Imprimindo Posições da Carteira")
                    Exit Sub
                ElseIf iCntCart <= 52 Then
                    MsgBox("Quantidade de páginas aproximada:  1  " & vbNewLine & vbNewLine & _
                           "Quantidade de linhas:  " & iCntCart, MsgBoxStyle.Information, "Imprimindo Posições da Carteira")
                ElseIf iCntCart > 52 Then
                    ' The estimate counts the first 52 lines as one page and each further full
                    ' block of 72 as another, then adds 2. For example, 200 rows give 148,
                    ' Int(148/72) = 2, and the message shows 4 pages.
                    Dim iPaginas As Integer = iCntCart - 52
                    Dim iPagi As Integer = Int(iPaginas / 72)
                    MsgBox("Quantidade de páginas aproximada:  " & iPagi + 2 & "  " & vbNewLine & vbNewLine & _
                           "Quantidade de linhas:  " & iCntCart, MsgBoxStyle.Information, "Imprimindo Posições da Carteira")
                End If

                ' Binding pd2 to the dialog lets the printer chosen there apply to pd2 before
                ' Print.
                PrintDialog_Carteira.Document = pd2

                If PrintDialog_Carteira.ShowDialog = DialogResult.OK Then
                    pd2.Print()
                End If

            Case "3"

                If PrintDialog_FII.ShowDialog = DialogResult.OK Then
                    pd3.Print()
                End If

            Case "4"

                ' iSelect is set before Show, so the value is already there when F5Apuracao and
                ' F5Simular open.
                iSelect = 2

                F5Apuracao.Show()
                F5Simular.Show()

            Case "5"

                iSelect = 4
                F5Apuracao.Show()

            Case Else

                MsgBox("Selecione o relatório!   ", MsgBoxStyle.Exclamation, _
                       "Imprimir/Salvar PDF")

        End Select

        ' Reached after every branch that does not exit early, so the next click needs a fresh
        ' report choice.
        RadioButton1.Checked = False
        RadioButton2.Checked = False
        RadioButton3.Checked = False
        RadioButton4.Checked = False
        RadioButton5.Checked = False

        sQualRad = ""

    End Sub

    Private Sub btnSaPDF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaPDF.Click

        'CAIXA DE DIALOGO DA PRINTER
        Select Case sQualRad

            Case "1"

                ' This dialog is never shown. Its Document property only reaches pd1_pdf to set
                ' the job name, which becomes "Resultados_" followed by sArqSXml.
                Dim MyPrintDialog As PrintDialog = New PrintDialog

                MyPrintDialog.Reset()

                Dim ps As PrinterSettings = New PrinterSettings

                MyPrintDialog.Document = pd1_pdf
                MyPrintDialog.Document.DocumentName = "Resultados_" & sArqSXml

                ' A new PrinterSettings targets the printer with this exact name and replaces
                ' whatever pd1_pdf held before.
                ps.PrinterName = "CutePDF Writer"
                ps.PrintToFile = False

                pd1_pdf.PrinterSettings = ps

                ' If that printer is missing or printing fails, the exception text goes to
                ' sQlqCois and a message about the printer is shown instead of the error escaping.
                Try

                    pd1_pdf.Print()

                Catch x As Exception
                    sQlqCois = x.ToString()
                    MENSAGEM_SOBRE_CUTEPDFWRITER()
                End Try

            Case "2"

                ' Same empty-portfolio check as printing, but no page estimate is shown before the
                ' PDF job starts.
                iCntCart = tbCartei.Rows.Count

                If iCntCart = 0 Then
                    MsgBox("Não há Posições na Carteira.  ", , "Imprimindo Posições da Carteira")
                    Exit Sub
                End If

                Dim MyPrintDialog As PrintDialog = New PrintDialog
                Dim ps As PrinterSettings = New PrinterSettings

                MyPrintDialog.Document = pd2_pdf
                MyPrintDialog.Document.DocumentName = "Carteira_" & sArqSXml

                ps.PrinterName = "CutePDF Writer"
                ps.PrintToFile = False

                pd2_pdf.PrinterSettings = ps

                Try

                    pd2_pdf.Print()

                Catch x As Exception
                    sQlqCois = x.ToString()
                    MENSAGEM_SOBRE_CUTEPDFWRITER()
                End Try

            Case "3"

                Dim MyPrintDialog As PrintDialog = New PrintDialog
                Dim ps As PrinterSettings = New PrinterSettings

                MyPrintDialog.Document = pd3_pdf
                MyPrintDialog.Document.DocumentName = "Resultados_FII_" & sArqSXml

                ps.PrinterName = "CutePDF Writer"

                ps.PrintToFile = False

                pd3_pdf.PrinterSettings = ps

                Try

                    pd3_pdf.Print()

                Catch x As Exception
                    sQlqCois = x.ToString()
                    MENSAGEM_SOBRE_CUTEPDFWRITER()
                End Try

            Case "4"

                iSelect = 2

                F5Apuracao.Show()
                F5Simular.Show()

            Case "5"

                iSelect = 4

                F5Apuracao.Show()

            Case Else

                MsgBox("Selecione o relatório!   ", MsgBoxStyle.Exclamation, _
                       "Imprimir/Salvar PDF")

        End Select

        RadioButton1.Checked = False
        RadioButton2.Checked = False
        RadioButton3.Checked = False
        RadioButton4.Checked = False
        RadioButton5.Checked = False

        sQualRad = ""

    End Sub

    Private Sub SalvarRelatóriosEmArquivoPDFToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalvarRelatóriosEmArquivoPDFToolStripMenuItem.Click
        IMPRIMIR_RELATORIO()
    End Sub
    Private Sub ToolPDF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolPDF.Click
        IMPRIMIR_RELATORIO()
    End Sub

    Private Sub DesempenhoDosNegociosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DesempenhoDosNegociosToolStripMenuItem.Click

        If ArqSelec = "nenhum" Then
            MENSAGEM_PARA_ABRIR_UM_EXERCICIO()
            Exit Sub
        End If

        ' The command proceeds only when the value BCcl.DK returns for the fifth row, second
        ' column of tbRegist equals "- - -". Anything else opens F1Pendencias and stops.
        If Not BCcl.DK(tbRegist.Rows(4).Item(1).ToString()) = "- - -" Then
            F1Pendencias.Show()
            MsgBox("Há notas inválidas.  Não é possível executar o comando." & vbNewLine & vbNewLine & _
                   "Por favor, verifique as pendências deste Exercício." & vbNewLine, _
                    MsgBoxStyle.Exclamation, "Há notas inválidas/violadas")
            Exit Sub
        End If

        ' With no rows in tbLPrejF, F5Apuracao is opened with iSelect 3 and the user is told to
        ' run the apuração first.
        If (tbLPrejF.Rows.Count = 0) Then

            iSelect = 3
            F5Apuracao.Show()
            MsgBox("Para obter o desempenho é preciso fazer a ""Apuração da Carteira"". " & vbNewLine & _
                   vbNewLine & _
                   "Clique no botão --> ""Fazer a Apuração de Resultados""        ", MsgBoxStyle.OkOnly, "Resumo do Exercício")
            Exit Sub

        End If

        ' Closing first disposes the default instance, so Show builds a fresh F5Desempenho that
        ' loads current data instead of reusing an open window.
        F5Desempenho.Close()
        F5Desempenho.Show()

    End Sub

    Private Sub RendimentoDeAluguelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RendimentoDeAluguelToolStripMenuItem.Click

        ' sSelTipo tells the shared routine which extract to show: "ALU" here, "DIV" for dividends
        ' and interest, "PES" for the search.
        sSelTipo = "ALU"
        RENDIMENTOS_DE_DIV_JUROS_ALUGUEL()

    End Sub
    Private Sub DividendosEJurosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DividendosEJurosToolStripMenuItem.Click

        sSelTipo = "DIV"
        RENDIMENTOS_DE_DIV_JUROS_ALUGUEL()

    End Sub
    Private Sub RENDIMENTOS_DE_DIV_JUROS_ALUGUEL()

        If ArqSelec = "nenhum" Then
            MENSAGEM_PARA_ABRIR_UM_EXERCICIO()
            Exit Sub
        End If

        ' Close then Show forces F3Extrato to reload, so it picks up the sSelTipo just set even if
        ' it was already open.
        F3Extrato.Close()
        F3Extrato.Show()

    End Sub
    Private Sub PesquisarNosExtratosDasCorretorasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PesquisarNosExtratosDasCorretorasToolStripMenuItem.Click

        If ArqSelec = "nenhum" Then
            MENSAGEM_PARA_ABRIR_UM_EXERCICIO()
            Exit Sub
        End If

        ' Unlike the other extract commands, this one sets its type only after the open-exercise
        ' check, so a refused click leaves sSelTipo unchanged.
        sSelTipo = "PES"

        F3Extrato.Close()
        F3Extrato.Show()

    End Sub

#Region " BOTÕES NA FORM "

    Private Sub DividendosEJurosRecebidos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DividendosEJurosRecebidos.Click

        sSelTipo = "DIV"
        RENDIMENTOS_DE_DIV_JUROS_ALUGUEL()

    End Sub

    Private Sub RendimentoDeAluguel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RendimentoDeAluguel.Click

        sSelTipo = "ALU"
        RENDIMENTOS_DE_DIV_JUROS_ALUGUEL()

    End Sub

    Private Sub ENVIAR_PARA_WEBSERV_PARA_OBTER_VERSAO()

        Err.Clear()

        ' Any failure in creating the web-service client or calling getProd jumps to L0 with
        ' Err.Number set.
        On Error GoTo L0

        Dim VersaoSaida As String = "RETORNAR ULTIMA VERSAO"

        'Define um novo objeto WebService:
        Dim ws As New PegaKR.webserv
        VersaoSaida = ws.getProd(VersaoSaida)

' Without an error, execution falls through to this label with Err.Number at 0, so the failure
' branch is skipped.
L0:
        If Err.Number Then
            Err.Clear()
            MsgBox("Falha na conexão da Internet. " & vbNewLine & vbNewLine & _
                   "Não foi possível ver se existe nova versão de TaltaZo.", vbInformation, "Sem conexão")
            Exit Sub
        End If

        ' A non-numeric reply is ignored silently. A numeric one shows the labels only when it
        ' compares greater than sVersao.
        If IsNumeric(VersaoSaida) Then
            If VersaoSaida > sVersao Then
                With LbEstaDi
                    .Visible = True
                    .Text = "Está disponível em ""atualizacoes.example"" a versão " & VersaoSaida
                End With
                LbRecome.Visible = True
                LbEstaDi.Refresh()
            End If
        End If

    End Sub

    Private Sub BonusToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BonusToolStripMenuItem.Click

        F1Bonus.Close()
        F1Bonus.Show()

    End Sub

    Private Sub MENSAGEM_PARA_ABRIR_UM_EXERCICIO()

        MsgBox("ABRA UM EXERCÍCIO, OU CRIE UM NOVO." & vbNewLine & vbNewLine & _
               "Para abrir um Exercício, clique em:  -->  ""Exercício""  -->  ""Abrir"" ", MsgBoxStyle.Information, _
               "Não há um Exercício aberto ")

    End Sub

    Private Sub btnVeja_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVeja.Click

        ' Toggles the panel, so each click alternates between showing and hiding it; btnFecROT
        ' only hides it.
        If PanelROT.Visible = True Then
            PanelROT.Visible = False
        Else
            PanelROT.Visible = True
        End If

    End Sub

    Private Sub btnFecROT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFecROT.Click
        PanelROT.Visible = False
    End Sub

    Private Sub btnSaiba_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaiba.Click

        F1Exercicio.Close()
        F1Exercicio.Show()

    End Sub
#End Region

End Class
