' Stand-in for the web service PegaKR.webserv, the program's own credits, starter bonus and
' latest-version server (a billing and sign-in service that can't be had here). No network.
' It answers unpaid unless a test's own call sets Pago.
Namespace PegaKR
    Public Class webserv
        Public Shared UltimaVersao As String = "20180317"
        Public Shared Pago As Boolean = False
        Public Shared Bonus As Integer = 10

        Public Function getProd(ByVal s As String) As String
            If s = "RETORNAR ULTIMA VERSAO" Then Return UltimaVersao
            If s.StartsWith("BONUS_PARA_INICIANTE_") Then
                If Pago Then Return "VAI GANHAR:" & Bonus
                Return "NOME DE USUARIO NAO ENCONTRADO"
            End If
            If Not Pago Then Return "** insuficiente"
            If s.Length <= 32 OrElse s.Substring(0, 32) <> MD5(s.Substring(32)) Then Return "** Texto-codigo errado!"
            Dim cl As New BCcomplement.Class1
            Dim f() As String = cl.RE(s.Substring(32)).Split(";"c)
            If f.Length < 11 Then Return "** Texto-codigo errado!"
            f(1) = UltimaVersao
            Dim r As String = String.Join(";", f, 0, 11) & ";" & Guid.NewGuid().ToString("N").Substring(0, 10)
            r = cl.EN(r)
            Return MD5(r) & r
        End Function

        Private Shared Function MD5(ByVal s As String) As String
            Using h = System.Security.Cryptography.MD5.Create()
                Return BitConverter.ToString(h.ComputeHash(System.Text.Encoding.UTF8.GetBytes(s))).Replace("-", "")
            End Using
        End Function
    End Class
End Namespace
