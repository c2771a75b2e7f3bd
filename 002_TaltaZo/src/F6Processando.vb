''' <summary>
''' Form at a fixed position whose progress bar is reset to zero and advances one unit per step.
''' </summary>
Public Class F6Processando

    Private Sub F6Convalidar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Location = New Point(10, 200)
        ProgressBar1.Minimum = 0
        ' With iCntMax = 5 the bar spans values 0 to 4.
        ProgressBar1.Maximum = iCntMax - 1
        ProgressBar1.Value = 0
        ProgressBar1.Step = 1

    End Sub

End Class
