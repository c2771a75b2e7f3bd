' Stand-in for VB's Dir(PathName) on drive C: here (stubs/drive-c). Mono's Dir looks in the
' current folder for a name literally equal to "C:\TaltaZo\...", so it always answers "".
' This one answers the file's name when the file exists, else "", the only form the program calls.
Module DriveC
    Public Function Dir(ByVal PathName As String) As String
        If Not System.IO.File.Exists(PathName) Then Return ""
        Return PathName.Substring(Math.Max(PathName.LastIndexOf("\"c), PathName.LastIndexOf("/"c)) + 1)
    End Function
End Module
