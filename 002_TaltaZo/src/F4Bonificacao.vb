''' <summary>
''' Form that moves itself to position (20, 76) when it loads.
''' </summary>
Public Class F4Bonificacao

    Private Sub F4Bonificacao_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Location = New Point(20, 76)
    End Sub
End Class
