''' <summary>
''' Form that moves itself to position (20, 76) when it loads.
''' </summary>
Public Class F4Desdobrame

    Private Sub F4Desdobrame_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Location = New Point(20, 76)
    End Sub
End Class
