''' <summary>
''' Moves this form to the fixed position 20, 76 pixels when it loads.
''' </summary>
Public Class F4Grupame

    Private Sub F4Grupame_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Location = New Point(20, 76)
    End Sub


End Class
