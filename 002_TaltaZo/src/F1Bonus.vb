''' <summary>
''' Runs a request form for a starter bonus. On load, the user combo box is filled from the rows of
''' tb2Ilepa, and a small addition puzzle is built from the last two characters of the current time
''' text. The click handler checks the login and the puzzle answer. It then sends the login and a
''' disk-derived string to the PegaKR.webserv.getProd service and maps the text reply to a message.
''' The puzzle operands live in form fields, so Load must run before a click can check the sum.
''' </summary>
Public Class F1Bonus
    Private sUsuario As String
    Private Data_A As Date
    ''' <summary>
    ''' sSe1 and sSe2 hold the current puzzle operands; btnSolicitar_Click reads them, so they must
    ''' be refreshed whenever the label changes.
    ''' </summary>
    Private sData_A, sSee, sSe1, sSe2 As String

    Private Sub F1Bonus_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ALIMENTA_COMBO_USUARIO()
        Data_A = Date.Now
        sData_A = Data_A
        ' For example, a time text ending "…14:23:37" gives sSee "37", so sSe1 is "3" and sSe2 is
        ' "7".
        sSee = Microsoft.VisualBasic.Right(sData_A, 2)
        sSe1 = Microsoft.VisualBasic.Left(sSee, 1)
        sSe2 = Microsoft.VisualBasic.Right(sSee, 1)
        ' This folds the second digit into 0–4, so 7 becomes 2 and the label reads "3 + 2  =".
        If CInt(sSe2) > 4 Then sSe2 = CInt(sSe2) - 5
        Lb1mais2.Text = sSe1 & " + " & sSe2 & "  ="
        ' The label and box shift down by the numeric value of sSee, so "37" places the label at y
        ' 207.
        Lb1mais2.Location = New System.Drawing.Point(255, 170 + CInt(sSee))
        TBSoma.Location = New System.Drawing.Point(310, 167 + CInt(sSee))
        TBSoma.Focus()
    End Sub

    Private Sub ALIMENTA_COMBO_USUARIO()
        Dim UsNT As String
        Dim i, iFim As Integer
        UsNT = ""
        ' FAZER CONSULTA TABELA DE USUARIOS 
        iFim = tb2Ilepa.Rows.Count
        If iFim > 0 Then
            CBUsuario.Items.Clear()
            For i = 0 To iFim - 1
                ' Each row's first column is passed through BCcl.DK before it is listed.
                UsNT = BCcl.DK(tb2Ilepa.Rows(i)(0).ToString)
                ' Only the first row may preset the combo text and sUsuario, and only when the
                ' text is still empty.
                If i = 0 Then
                    If CBUsuario.Text = "" Then
                        CBUsuario.Text = UsNT
                        sUsuario = UsNT
                    End If
                End If
                CBUsuario.Items.Add(UsNT)
            Next
        End If
        Return
    End Sub

    Private Sub btnSolicitar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSolicitar.Click
        Dim Lhd As Integer
        Dim LogNT, sBo, Sks As String
        Dim ARP As PegaKR.webserv
        Dim sBonus, ConsQuerSQ, sRespost As String
        If CBUsuario.Text = "" Then
            CBUsuario.Focus()
            MsgBox("Digite o LOGIN usuário.", vbInformation, "Solicitando Bônus")
            Exit Sub
        End If
        LogNT = Trim(CBUsuario.Text)
        If LogNT = "" Then
            CBUsuario.Focus()
            MsgBox("Digite o LOGIN usuário.", vbInformation, "Solicitando Bônus")
            Exit Sub
        End If
        If TBSoma.Text = "" Then
            TBSoma.Focus()
            MsgBox("Digite o resultado da SOMA.  ", vbInformation, "Solicitando Bônus")
            Exit Sub
        End If
        ' A wrong answer rebuilds the puzzle with the same steps as Load, so the next check
        ' compares against the new label.
        If CInt(sSe1) + CInt(sSe2) <> CInt(TBSoma.Text) Then
            Data_A = Date.Now
            sData_A = Data_A
            sSee = Microsoft.VisualBasic.Right(sData_A, 2)
            sSe1 = Microsoft.VisualBasic.Left(sSee, 1)
            sSe2 = Microsoft.VisualBasic.Right(sSee, 1)
            If CInt(sSe2) > 4 Then sSe2 = CInt(sSe2) - 5
            Lb1mais2.Text = sSe1 & " + " & sSe2 & "  ="
            Lb1mais2.Location = New System.Drawing.Point(255, 170 + CInt(sSee))
            TBSoma.Location = New System.Drawing.Point(310, 167 + CInt(sSee))
            MsgBox("Soma errada !       Tente novamente.  ", vbInformation, "Solicitando Bônus")
            Exit Sub
        End If


        Sks = Trim(GetHDSerial()) & "VoC" & GetVolumeSerial("C")
        Lhd = Len(Sks)
        ' The length is put in front, so a 20-character value becomes "20" followed by the 20
        ' characters.
        Sks = (Lhd) & Sks
        ' The cut includes the prefix already added. With Lhd 50, the result is "50" followed by
        ' "50" and the first 46 original characters.
        If Lhd > 48 Then Sks = (Lhd) & Microsoft.VisualBasic.Left(Sks, 48)
        ' The login length plus 1000 gives a fixed-width tag for normal logins; "ana" gives
        ' "1003".
        sBo = Len(LogNT) + 1000
        sBonus = "BONUS_PARA_INICIANTE_" & sBo & LogNT & Sks
        sRespost = "0"
        Err.Clear()
        ' Any error in creating or calling the service jumps to L0. Success also falls through to
        ' L0, so Err.Number is what tells the two cases apart.
        On Error GoTo L0
        ARP = New PegaKR.webserv
        ConsQuerSQ = ARP.getProd(sBonus)
L0:
        If Err.Number <> 0 Then
            Err.Clear()
            MsgBox("Falha na conexão da Internet, por favor tente mais tarde.", vbInformation, "Sem conexão")
            Exit Sub
        End If
        ' A reply such as "VAI GANHAR:50" puts "50" in sRespost. The reply is then trimmed to its
        ' prefix so the Select can match it.
        If Microsoft.VisualBasic.Left(ConsQuerSQ, 11) = "VAI GANHAR:" Then
            sRespost = Microsoft.VisualBasic.Right(ConsQuerSQ, Len(ConsQuerSQ) - 11)
            ConsQuerSQ = "VAI GANHAR:"
        End If
        Select Case ConsQuerSQ
            Case "DEU PROBLEMA NO SQL"
                MsgBox("** Deu problema na consulta ao banco de dados. ")
            Case "DEU PROBLEMA NO SQLo"
                MsgBox("** Deu problema na consulta ao banco de dados 0. ")
            Case "DEU PROBLEMA NO SQLx"
                MsgBox("** Deu problema na consulta ao banco de dados 2. ")
            Case "VAI GANHAR:"
                ' The form is closed first, and the congratulation box is shown afterwards.
                Me.Close()
                MsgBox("   Parabéns! " & vbCrLf & "   Você ganhou " & sRespost & " créditos de bônus. " & vbCrLf & vbCrLf & "Veja o roteiro abaixo também em ""LEIA_ME"" na pasta ""C:\TaltaZo\""." & vbCrLf & vbCrLf & "FAÇA O PRIMEIRO TESTE - COM DUAS OPERAÇÕES" & vbCrLf & vbCrLf & "1) Crie um NOVO Exercício. Clique ""Exercício"", depois ""Novo"";" & vbCrLf & "2) Selecione ""Inserir dados"", depois ""Formulário BOVESPA"";" & vbCrLf & "3) Use o mesmo ativo para as duas operaçõs: Ex.: ""PETR4"";" & vbCrLf & "4) Insira COMPRA 100 PETR4, e em outro dia, VENDA 50 PETR4;" & vbCrLf & "5) Depois selecione ""Apuração"", e ""da Carteira"", resultará 50 PETR4;" & vbCrLf & "6) Por fim selecione ""Exercício"", e ""Usar créditos..."" para convalidar as operações usando os créditos da sua conta;" & vbCrLf & "7) Feito isso, você poderá ver todos as tabelas e relatórios.", vbInformation, "GANHOU BÔNUS")
                Exit Sub
            Case "ENCONTROU OUTRO HD NESTE USUARIO"
                MsgBox("** Sinto muito, o bônus é exclusivo para usuários iniciantes. ")
            Case "NOME DE USUARIO NAO ENCONTRADO"
                MsgBox("** Usuário não cadastrado.  Por favor, verifique seu nome de LOGIN. " & vbCrLf & vbCrLf & "Letra MAIÚSCULAS e minúsculas são consideradas.")
            Case "BUG - MAIS DE UM USUARIO COM O MESMO MOME"
                MsgBox("** Verifique se o nome de usuário está correto. bug ")
            Case "ENCONTROU ESTE HD NESTE USUARIO"
                MsgBox("** Sinto muito, mas você já ganhou bônus anteriormente. ")
            Case "ENCONTROU ESTE HD EM OUTRO USUARIO"
                MsgBox("** Sinto muito, mas o bônus já foi entregue para este endereço. ")
            ' Any reply not listed above is shown raw under the generic login hint.
            Case Else
                MsgBox("** Verifique se o nome de usuário está correto. Celse " & vbCrLf & ConsQuerSQ)
        End Select
    End Sub

    Private Sub TBSoma_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TBSoma.KeyPress
        ' Other keys are swallowed, which keeps the box to digits and backspace for the CInt in
        ' the click handler.
        If (Char.IsNumber(e.KeyChar) = False) And (e.KeyChar <> vbBack) Then
            e.Handled = True
        End If
    End Sub

End Class
