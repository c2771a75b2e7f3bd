''' <summary>
''' Positions the form at a fixed point on load, then lets btnClique toggle Panel1 between shown and
''' hidden while btnFechaT can only hide it.
''' </summary>
Public Class F1Exercicio

    Private Sub F1Exercicio_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Overrides any designer-set location each time the form loads.
        Me.Location = New Point(20, 76)
    End Sub

    Private Sub btnClique_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClique.Click
        If Panel1.Visible = True Then
            Panel1.Visible = False
        Else
            Panel1.Visible = True
        End If
    End Sub

    Private Sub btnFechaT_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFechaT.Click
        Panel1.Visible = False
    End Sub
End Class
