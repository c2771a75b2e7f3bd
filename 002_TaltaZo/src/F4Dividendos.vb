''' <summary>
''' Form that moves itself to (20, 76) on load and, when the filter button is clicked with an
''' exercise open, reopens F3Extrato with selection type DIV.
''' </summary>
Public Class F4Dividendos

    Private Sub F4Dividendos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Location = New Point(20, 76)
    End Sub

    Private Sub btnFiltrarDados_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFiltrarDados.Click
        ' An ArqSelec value of "nenhum" means no exercise is open, so the handler only shows
        ' guidance and stops.
        If ArqSelec = "nenhum" Then
            MsgBox("ABRA UM EXERCÍCIO, OU CRIE UM NOVO." + vbCrLf + vbCrLf + "Para abrir um Exercício, clique em:  -->  ""Exercício""  -->  ""Abrir"" ", MsgBoxStyle.Information, "Não há um Exercício aberto ")
            Exit Sub
        Else
            sSelTipo = "DIV"
            ' Closing the default instance first makes Show open a fresh F3Extrato instead of
            ' reusing one already open.
            F3Extrato.Close()
            F3Extrato.Show()

        End If
    End Sub
End Class
