' Collects a new exercise's investor name, fiscal year and person type, and creates the folder
' C:\TaltaZo\<name>\<year>\ with a first XML data file. On load, the form fills the name list from
' existing investor folders and the year list from the current year back. The button handler
' validates in a fixed order and fills the shared tables with starting rows. It then writes the
' XML, confirms the file exists and updates the open-exercise labels on F1Principal. LbMsgBox is
' the form's only feedback channel, and while it is visible the create button does nothing.
Imports System.Data ' Ativar para DataTable
Imports System.IO

Public Class F2Novo

    ''' <summary>
    ''' Clicking the form hides the message, which also re-enables the create button, since its
    ''' handler exits while LbMsgBox is visible.
    ''' </summary>
    Private Sub F2Novo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click
        LbMsgBox.Visible = False
    End Sub

    Private Sub F2Novo_Load(ByVal sender As Object, _
                           ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Location = New Point(20, 144)

        ' Each subfolder of C:\TaltaZo is taken as an existing investor name, except the
        ' "Application Files" folder, which is skipped.
        Dim dirInfo As New DirectoryInfo("C:\TaltaZo")
        Dim dirInfos As DirectoryInfo() = dirInfo.GetDirectories
        Dim folder As DirectoryInfo
        For Each folder In dirInfos 'ESTA é a rotina que enche os Pastas com o caminho C: 
            If folder.Name <> "Application Files" Then
                CBoxNome.Items.Add(folder.Name)
            End If
        Next

        ' With no investor folders the name box starts with a placeholder name; otherwise it
        ' starts with the first folder found.
        If CBoxNome.Items.Count = 0 Then
            CBoxNome.Text = "Fulano"
        Else
            CBoxNome.Text = CBoxNome.Items(0)
        End If

        ' Adds seven years, from sAnoHoje down to six years before it, newest first, and
        ' preselects the current year.
        Dim iA As Integer = 0
        Do
            CBoxAno.Items.Add(CStr(CInt(sAnoHoje) - iA))
            iA = iA + 1
        Loop Until iA = 7
        CBoxAno.Text = sAnoHoje

    End Sub

    Private Sub btnCriarArquivoDeTrabalho_Click(ByVal sender As System.Object, _
                                                ByVal e As System.EventArgs) Handles btnCriarArquivoDeTrabalho.Click
        ' A visible message blocks the button until the user dismisses it by clicking the form or
        ' changing a field.
        If LbMsgBox.Visible = True Then Exit Sub
        ' ArqSelec holds "nenhum" only when no exercise is open; any other value sends control to
        ' the final Else branch.
        If ArqSelec = "nenhum" Then
            If RadioButton1.Checked = False And _
               RadioButton2.Checked = False Then
                LbMsgBox.Visible = True
                LbMsgBox.Text = "Marque se é Pessoa Física ou Jurídica."
                Exit Sub
            End If
            If CBoxNome.Text = "" Then
                LbMsgBox.Visible = True
                LbMsgBox.Text = "Preencha os campos  " + """" + "NOME do investidor" + _
                                """" + "."
                Exit Sub
            End If
            ' Trimming happens before the length check, so a name of only spaces fails the
            ' two-character rule rather than the empty check above.
            CBoxNome.Text = Trim(CBoxNome.Text)

            If Len(CBoxNome.Text) < 2 Then
                LbMsgBox.Visible = True
                LbMsgBox.Text = "O NOME deve ter duas ou mais letras ou números."
                CBoxNome.Focus()
                Exit Sub
            End If
            If InStr(UCase(CBoxNome.Text), "BACKUP") > 0 Then
                LbMsgBox.Visible = True
                LbMsgBox.Text = "O NOME " + _
                                "não pode ter a palavra " + _
                                """" + "backup" + """" + ". "
                CBoxNome.Focus()
                Exit Sub
            End If

            If CBoxAno.Text = "" Then
                LbMsgBox.Visible = True
                LbMsgBox.Text = "Preencha os campos " + _
                                " " + """" + "ANO fiscal" + """" + "."
                Exit Sub
            End If

            Dim sDia As String
            ' When the text parses as 1 January of that year, it is reformatted as dd/MM/yyyy and
            ' the last four characters are kept, so the box holds a four-digit year.
            If IsDate("01/01/" + CBoxAno.Text) Then 'validar
                sDia = "01/01/" + CBoxAno.Text
                sDia = Format(CDate(sDia), "dd/MM/yyyy")
                CBoxAno.Text = Microsoft.VisualBasic.Right(sDia, 4)
            End If

            If CLng(CBoxAno.Text) > CLng(sAnoHoje) Then
                LbMsgBox.Visible = True
                LbMsgBox.Text = "ANO das operações inválido" + _
                                vbCrLf + vbCrLf + _
                                "O ANO não pode ser posterior" + _
                                " ao ano atual."
                CBoxAno.Focus()
                Exit Sub
            End If

            ' Together with the check above, this limits the year to the range from 2004 to
            ' sAnoHoje inclusive.
            If CLng(CBoxAno.Text) < 2004 Then
                LbMsgBox.Visible = True
                LbMsgBox.Text = "ANO das operações inválido" + _
                                vbCrLf + vbCrLf + _
                                "O ANO não pode ser anterior a 2004."
                CBoxAno.Focus()
                Exit Sub
            End If

            ' Called before any table is filled, so the rows added below are the only rows written
            ' for the new exercise.
            LIMPAR_TODAS_AS_TABELAS()
            'Programa monta o dataset e converte em xml
            ArqSelec = TBoxExercicio.Text
            ' TBoxExercicio holds "<name>_<year>.xml", kept in step by the TextChanged handlers.
            ' For name Ana and year 2004, strFilename becomes C:\TaltaZo\Ana\2004\Ana_2004.xml.
            AnoExerc = CBoxAno.Text
            Investidor = CBoxNome.Text

            sArqSXml = Investidor + "_" + AnoExerc
            strFilename = "C:\TaltaZo\" + Investidor + "\" + AnoExerc + "\" + ArqSelec
            Dim dirNv As String
            Dim iIndC As Integer
            Dim iIndT As Integer
            ' Dir returns an empty string when the file does not exist, so only a new name/year
            ' pair is created; an existing one goes to the Else branch.
            If Dir(strFilename) = "" Then

                dirNv = "C:\TaltaZo\" + Investidor + "\" + AnoExerc + _
                                                                       "\"
                ' CreateDirectory builds the investor and year folders in one call and does not
                ' fail if they already exist.
                Directory.CreateDirectory(dirNv)

                tbAAA.Clear()
                tbAAA.Rows.Add(".")
                tbAAA.Rows.Add("                   -   A T E N Ç Ã O   -                            ")
                tbAAA.Rows.Add("         Este arquivo NÃO deve ser aberto. FECHE-O SEM SALVAR.           ")
                tbAAA.Rows.Add("         Qualquer alteração poderá arruinar seus dados e perder seus créditos. ")
                tbAAA.Rows.Add("         Em caso de alteração a perda será IRREVERSSÍVEL.                 ")
                tbAAA.Rows.Add("         Por favor, leia novamente o Termo de Uso do programa TaltaZo.  ")
                tbAAA.Rows.Add("         Este arquivo NÃO deve ser retirado da pasta vinculada, e      ")
                tbAAA.Rows.Add("         deverá permanecer em:  C:\TaltaZo\Investidor\Ano\Dados.xml     ")
                tbAAA.Rows.Add(".")
                'SE a Pessoa fizer um novo Exerc (ex.: 2004) sDtLimit será "31/12/2004"
                sDtLimit = "31/12/" + AnoExerc
                ' The limit date is the fiscal year's last day, unless today comes earlier; then
                ' today is used. For a past year it stays 31/12 of that year.
                If CDate(sDtHoje) < CDate(sDtLimit) Then sDtLimit = sDtHoje
                 
                tbLPrejI.Rows.Add("0,00", _
                                       "0,00", _
                                       "0,00")

                ' tbCentss gets nine rows in a fixed order. The second row records the person
                ' type, "F" when RadioButton1 is checked and "J" otherwise.
                tbCentss.Rows.Add("0,10")
                If RadioButton1.Checked = True Then
                    tbCentss.Rows.Add("F")
                    sPessoa = "Pessoa Física"
                Else
                    tbCentss.Rows.Add("J")
                    sPessoa = "Pessoa Jurídica"
                End If
                tbCentss.Rows.Add("S")
                tbCentss.Rows.Add("000")
                tbCentss.Rows.Add("S")
                tbCentss.Rows.Add("31/12/" + AnoExerc)
                tbCentss.Rows.Add("0")
                tbCentss.Rows.Add("1 2")

                sDtUltOp = "01/01/" + AnoExerc
                iIndC = 0
                ' Adds twelve rows to tbDesMes and tbIRPago, one per index 0 to 11 of sM, each
                ' with zeroed amounts.
                Do
                    tbDesMes.Rows.Add(sM(iIndC), _
                                      "0,00")
                    tbIRPago.Rows.Add(sM(iIndC), _
                                      "0,00", _
                                      "0,00")
                    iIndC = iIndC + 1
                Loop Until iIndC = 12

                ' Runs before the loop below, which reads 24 entries of sDExe into tbDtExer.
                DEFINE_VALORES_sDExe23()

                iIndT = 0
                Do
                    tbDtExer.Rows.Add(sDExe(iIndT))
                    iIndT = iIndT + 1
                Loop Until iIndT = 24

                DEFINE_LETRAS_OPCOES()

                sCrAtualizado = "sim"

                ' The first five tbRegist rows store both columns through BCcl.KR1. The last five
                ' rows, the pending-items header and its four lines, are stored as plain text.
                tbRegist.Rows.Add(BCcl.KR1(sLinhaC1(0)), _
                               BCcl.KR1(sArqSXml))
                tbRegist.Rows.Add(BCcl.KR1(sLinhaC1(1)), _
                               BCcl.KR1("0"))
                tbRegist.Rows.Add(BCcl.KR1("0"), _
                               BCcl.KR1("0"))
                tbRegist.Rows.Add(BCcl.KR1(sLinhaC1(3)), _
                               BCcl.KR1("0"))
                tbRegist.Rows.Add(BCcl.KR1("- - -"), _
                               BCcl.KR1("- - -"))
                tbRegist.Rows.Add("P E N D Ê N C I A S", "0")
                tbRegist.Rows.Add("- Ação vendida na Carteira, se não alugada", "0")
                tbRegist.Rows.Add("- Opção após o exercício não ""zerada"" ", "0")
                tbRegist.Rows.Add("- Termo após o vencimento não encerrado", "0")
                tbRegist.Rows.Add("- Futuro após o vencimento não ""zerado"" ", "0")

                iVai = 0
                ' Clone copies only the column structure of tbRegist, so tbReClon starts empty. It
                ' is then filled with ten rows that mirror tbRegist.
                tbReClon = tbRegist.Clone
                tbReClon.Clear()
                Dim iaRegist() As String = New String(1) {}
                iIndC = 0
                Do
                    iIndT = 0
                    Do
                        ' For rows 0 to 4, column 0 comes from sLinhaC1 rather than from the
                        ' stored value. Row 4 shows sLinhaC1(4) only when sDev is "vio", and "- -
                        ' -" otherwise. Column 1 is the stored value passed through BCcl.DK.
                        If iIndC < 5 Then
                            If iIndT = 0 Then
                                If iIndC = 4 Then
                                    If sDev = "vio" Then
                                        iaRegist(0) = sLinhaC1(4)
                                    Else
                                        iaRegist(0) = "- - -"
                                    End If
                                Else
                                    iaRegist(0) = sLinhaC1(iIndC)
                                End If
                            Else
                                iaRegist(1) = BCcl.DK(tbRegist.Rows(iIndC).Item(iIndT).ToString)
                            End If
                        Else
                            ' Rows 5 to 9 are copied into tbReClon unchanged.
                            iaRegist(iIndT) = tbRegist.Rows(iIndC).Item(iIndT).ToString
                        End If
                        iIndT = iIndT + 1
                    Loop Until iIndT = 2
                    ' Rows.Add copies the array's values into a new row, so reusing the same
                    ' two-element array on each pass is fine.
                    tbReClon.Rows.Add(iaRegist)
                    iIndC = iIndC + 1
                Loop Until iIndC = 10

                WRITE_XML_NO_ARQUIVO()
                tb1Ilepa.Clear()
                tb1Odide.Clear()

                ' The file's presence is checked again after writing, to confirm that
                ' WRITE_XML_NO_ARQUIVO really created it.
                If Dir(strFilename) = "" Then
                    LbMsgBox.Visible = True
                    LbMsgBox.Text = "O programa não conseguiu criar o arquivo. Tente novamente."
                    'Limpar o form e strings
                    ArqSelec = "nenhum"
                    sArqSXml = "nenhum"
                    AnoExerc = ""
                    Investidor = ""
                    F1Principal.ToolStripLabel5.Text = _
                      "Exercício aberto:  nenhum"
                    F1Principal.Lb_Ex_Aberto.Text = _
                      "Exercício aberto:  nenhum"
                    F1Principal.LbAbraUm.Visible = True
                    Exit Sub
                Else

                    ' The counters are reset so the new exercise starts with none carried over
                    ' from earlier work, before the labels show it as open.
                    iCntOp = 0
                    iCntNt2 = 0
                    iCntNtFu = 0
                    F1Principal.ToolStripLabel5.Text = _
                       "Exercício aberto:  " + sArqSXml
                    F1Principal.Lb_Ex_Aberto.Text = _
                       "Exercício aberto:  " + sArqSXml
                    F1Principal.LbAbraUm.Visible = False
                    LbMsgBox.Visible = True
                    LbMsgBox.Text = sArqSXml + _
                        "  -  foi criado com sucesso" + _
                        vbCrLf + vbCrLf + _
                            "  ... e você já pode inserir os dados."
                    ' The backup runs only after the file has been confirmed on disk.
                    FAZER_BACKUP()
                End If
            Else
                LbMsgBox.Visible = True
                LbMsgBox.Text = "Um Exercício com o mesmo nome JÁ EXISTE:  " + _
                                vbCrLf + vbCrLf + _
                                sArqSXml + vbCrLf + vbCrLf + _
                                "Para abri-lo, clique em:   " + _
                                """" + "Exercício" + """" + _
                                "  -->  " + """" + "Abrir" + _
                                """" + ".   "
                'Limpar o form e strings
                ArqSelec = "nenhum"
                ' Resets the global state as in the failure path, so no exercise stays marked as
                ' open after the duplicate message.
                sArqSXml = "nenhum"
                AnoExerc = ""
                Investidor = ""
                F1Principal.ToolStripLabel5.Text = _
                       "Exercício aberto:  nenhum"
                F1Principal.Lb_Ex_Aberto.Text = _
                   "Exercício aberto:  nenhum"
                F1Principal.LbAbraUm.Visible = True
            End If
        Else
            LbMsgBox.Visible = True
            LbMsgBox.Text = "Há um Exercício aberto:  " + _
                             sArqSXml + _
                            vbCrLf + _
                            "Para criar Novo Exercício, primeiramente " + _
                            "feche o que está aberto." + _
                            vbCrLf + vbCrLf + _
                            "Clique em:   " + _
                            """" + "Exercício" + """" + _
                            "  -->  " + _
                            """" + "Fechar" + """" + "."
            Exit Sub
        End If
    End Sub

    Private Sub CBoxNome_KeyPress(ByVal sender As Object, _
                                  ByVal e As System.Windows.Forms.KeyPressEventArgs) _
                                  Handles CBoxNome.KeyPress
        ' Only letters, digits, backspace and underscore can be typed. Enter is also suppressed
        ' here, and then turned into a Tab below.
        If Char.IsLetterOrDigit(e.KeyChar) = False And e.KeyChar <> CChar(vbBack) And _
        e.KeyChar <> CChar("_") Then
            e.Handled = True
        End If
        If e.KeyChar = Convert.ToChar(13) Then  'Tecla ENTER
            e.Handled = True
            ' Sending Tab moves focus to the next control, so Enter behaves as field navigation.
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub CBoxNome_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBoxNome.Leave
        ' The text returned by REMOVE_ACENTOS replaces the name when focus leaves. Setting Text
        ' also fires TextChanged, which updates the file name.
        CBoxNome.Text = REMOVE_ACENTOS(CBoxNome.Text)
    End Sub

    Private Sub CBoxNome_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CBoxNome.MouseClick
        CBoxNome.DroppedDown = True
    End Sub

    Private Sub CBoxNome_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBoxNome.TextChanged
        ' This handler and the year box's handler both rebuild the file name from the two boxes,
        ' so it follows whichever box was edited last.
        TBoxExercicio.Text = CBoxNome.Text + "_" + CBoxAno.Text + ".xml"
    End Sub

    Private Sub CBoxAno_KeyPress(ByVal sender As Object, _
                                  ByVal e As System.Windows.Forms.KeyPressEventArgs) _
                                  Handles CBoxAno.KeyPress
        ' Enter becomes a Tab. It is also non-numeric, so the digit filter below suppresses it as
        ' well.
        If e.KeyChar = Convert.ToChar(13) Then  'Tecla ENTER
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
        ' Only digits and backspace reach the year box.
        If Char.IsNumber(e.KeyChar) = False And e.KeyChar <> CChar(vbBack) Then
            e.Handled = True
        End If
    End Sub
    Private Sub CBoxAno_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CBoxAno.MouseClick
        CBoxAno.DroppedDown = True
    End Sub
    Private Sub CBoxAno_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBoxAno.TextChanged
        TBoxExercicio.Text = CBoxNome.Text + "_" + CBoxAno.Text + ".xml"
    End Sub
    Private Sub TBoxExercicio_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBoxExercicio.TextChanged
        ' Any change to the file name dismisses the message, re-enabling the create button.
        ' LbExemplo shows the target path with spaces around each separator, for display only.
        LbMsgBox.Visible = False
        LbExemplo.Text = "C:\ TaltaZo \ " + CBoxNome.Text + " \ " + CBoxAno.Text + " \ " + TBoxExercicio.Text
    End Sub
   
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        ' Changing the person-type choice also dismisses the message, including the prompt to pick
        ' Pessoa Física or Jurídica.
        LbMsgBox.Visible = False
    End Sub

    Private Sub btnFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFechar.Click
        Me.Close()
    End Sub
End Class
