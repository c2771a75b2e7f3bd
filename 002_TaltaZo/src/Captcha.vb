''' <summary>
''' The picture that F6SuaConta shows for the user to type on its keypad: a random number drawn
''' over noise lines. The keypad types digits only, at most 4, so the text takes the digits of
''' RandomCharacters, at most 4 of them.
''' </summary>
Public Class Captcha
    Inherits PictureBox

    Public Property CaptchaTextLength As Integer = 4
    Public Property NumberOfLines As Integer = 10
    Public Property RandomCharacters As String = "1234567890"
    Public Property TextColor As Color = Color.Black

    Private sTexto As String = ""
    Private Shared rnd As New Random

    Public ReadOnly Property CaptchaText As String
        Get
            If sTexto = "" Then NovoTexto()
            Return sTexto
        End Get
    End Property

    Private Sub NovoTexto()
        Dim digitos As String = New String(RandomCharacters.Where(Function(c) Char.IsDigit(c)).ToArray())
        sTexto = ""
        For i As Integer = 1 To Math.Min(CaptchaTextLength, 4)
            sTexto = sTexto & digitos(rnd.Next(digitos.Length))
        Next
    End Sub

    Private Sub Desenhar()
        Dim bmp As New Bitmap(Math.Max(Width, 1), Math.Max(Height, 1))
        Using g As Graphics = Graphics.FromImage(bmp), caneta As New Pen(TextColor), fonte As New Font(FontFamily.GenericSerif, Math.Max(Height \ 3, 8), FontStyle.Bold), pincel As New SolidBrush(TextColor)
            g.Clear(Color.White)
            For i As Integer = 1 To NumberOfLines
                g.DrawLine(caneta, rnd.Next(bmp.Width), rnd.Next(bmp.Height), rnd.Next(bmp.Width), rnd.Next(bmp.Height))
            Next
            g.DrawString(CaptchaText, fonte, pincel, 4, (bmp.Height - fonte.Height) \ 2)
        End Using
        Dim anterior As Image = Image
        Image = bmp
        If anterior IsNot Nothing Then anterior.Dispose()
    End Sub

    Protected Overrides Sub OnCreateControl()
        MyBase.OnCreateControl()
        Desenhar()
    End Sub

    ''' <summary>Draws a new number.</summary>
    Public Overrides Sub Refresh()
        NovoTexto()
        Desenhar()
        MyBase.Refresh()
    End Sub
End Class
