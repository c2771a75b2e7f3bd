''' <summary>
''' When it loads, this form moves to 20, 76 pixels, the same position F4Grupame uses.
''' </summary>
Public Class F4Subscricao

    Private Sub F4Subscricao_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Location = New Point(20, 76)
    End Sub
End Class
