' The name and member names the program calls (Module1.BCcl) for NoteCodec's work.
Public Class Class1
    Inherits NoteCodec
    ''' <summary>
    ''' Callers compare KR1 output with stored column values, so the same input must give the same
    ''' result on every call, and they read stored text back through DK, expecting the original.
    ''' </summary>
    Public Function KR1(ByVal N1 As String) As String
        Return EncryptNote(N1)
    End Function
    Public Function KR2(ByVal N1 As String) As String
        Return EncryptDueNote(N1)
    End Function
    Public Function KR3(ByVal N1 As String) As String
        Return EncryptPaidNote(N1)
    End Function
    ''' <summary>
    ''' Callers split DK output on semicolons and use the fields only when there are exactly 11
    ''' parts.
    ''' </summary>
    Public Function DK(ByVal N1 As String) As String
        Return DecryptNote(N1)
    End Function
    Public Function DK2(ByVal CodNt As String) As String
        Return ValidateCode(CodNt)
    End Function
    Public Function DK3(ByVal N1 As String) As String
        Return ReadAmount(N1)
    End Function
    Public Function EN(ByVal N1 As String) As String
        Return BuildCode(N1)
    End Function
    Public Function RE(ByVal N1 As String) As String
        Return ParseCode(N1)
    End Function
End Class
