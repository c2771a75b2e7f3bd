' Flags a provisional note number by checking whether TBoxNN's text starts with "P", which shows
' btnProvi and paints the box red. Hovering btnProvi moves the shared label LbD to a fixed spot
' and shows repair instructions there; leaving the button hides the label.
Partial Public Class F3NCorretagem
    Inherits System.Windows.Forms.Form

#Region " Campos "

#End Region

#Region " Validação de entrada "

    Private Sub btnProvi_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnProvi.MouseHover
        ' Brought to the front so the label draws over whatever controls sit at that position.
        LbD.BringToFront()
        Dim k As System.Windows.Forms.Label = LbD
        Dim i As New System.Drawing.Point(8, 310)
        k.Location = i
        LbD.Text = "NOTA PROVISÓRIA - Número da nota iniciando com ""P""." & vbCrLf & vbCrLf & "É preciso consertá-la. Compare os dados com a nota em PDF." & vbCrLf & "Verifique também se faltam dados no fechamento da nota." & vbCrLf & vbCrLf & "Ao final clique em  ""Alterar"",  para salvar a nota."
        LbD.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        LbD.Visible = True
    End Sub

    Private Sub btnProvi_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnProvi.MouseLeave
        ' Only hides LbD, so its text and position stay until the next hover.
        LbD.Visible = False
    End Sub

    Private Sub AVISA_N_PROVISORIA()
        ' An empty number gets the same result as a number not starting with "P".
        If TBoxNN.Text = "" Then
            btnProvi.Visible = False
            TBoxNN.BackColor = System.Drawing.Color.White
        ElseIf Strings.Left(TBoxNN.Text, 1) = "P" Then
            btnProvi.Visible = True
            TBoxNN.BackColor = System.Drawing.Color.Red
        Else
            btnProvi.Visible = False
            TBoxNN.BackColor = System.Drawing.Color.White
        End If
    End Sub

#End Region

End Class
