Imports System.IO
Imports System.Text
Imports System.Security.Cryptography
''' <summary>
''' Stores notes as semicolon-separated records encrypted with Rijndael under the key in Cifrartxt.
''' The first field of each record is a status word, "deve" or "pago", which the reading and
''' convalidation methods branch on. BuildCode and ParseCode are a separate reversible text
''' transform that does not use encryption.
''' </summary>
Public Class NoteCodec
    Public Counter As Integer
    Public achrCharacterArray() As Char
    Public intIndex As Integer
    ''' <summary>
    ''' Cifrar stores its ciphertext here and returns it from here, so the field holds the result of
    ''' the most recent encryption.
    ''' </summary>
    Public bytEncoded() As Byte
    ''' <summary>
    ''' Every Cifrar and Decifrar call in this class passes this key, so changing it makes all
    ''' previously encrypted notes unreadable.
    ''' </summary>
    Public Cifrartxt As String = "ENCRYPTION_KEY_PLACEHOLDER"
    Public Sequence As Integer
    Public Act(2) As String
    ''' <summary>
    ''' Encrypts the text exactly as given, with no status prefix; the convalidation methods use it
    ''' to encrypt records that already carry "pago;".
    ''' </summary>
    Public Function EncryptNote(ByVal N1 As String) As String
        Dim str0 As String
        str0 = Cifrar(N1, Cifrartxt) + ""
        Return str0
    End Function
    ''' <summary>
    ''' Once decrypted, this record has "deve" as field 0, which ValidateCode, ReadAmount and the
    ''' convalidation methods treat as the due state.
    ''' </summary>
    Public Function EncryptDueNote(ByVal N1 As String) As String
        Dim str0 As String
        N1 = "deve;" + N1
        str0 = Cifrar(N1, Cifrartxt) + ""
        Return str0
    End Function
    Public Function EncryptPaidNote(ByVal N1 As String) As String
        Dim str0 As String
        N1 = "pago;" + N1
        str0 = Cifrar(N1, Cifrartxt) + ""
        Return str0
    End Function
    ''' <summary>
    ''' Decifrar catches its own exceptions, so bad input returns an empty or cut-short string
    ''' rather than throwing.
    ''' </summary>
    Public Function DecryptNote(ByVal N1 As String) As String
        Dim str0 As String
        str0 = Decifrar(N1, Cifrartxt)
        Return str0
    End Function
    ''' <summary>
    ''' Returns "0100" for a due record, "1010" for a paid one, and "2001" otherwise. A status only
    ''' counts if field 3 of the decrypted record equals the text after the semicolon in CodNt.
    ''' </summary>
    Public Function ValidateCode(ByVal CodNt As String) As String
        'ex.: DesCifrar ; TopicoDCod.   (TopicoCodG ; W(AccDetNotaGeral) + ; + TopicoDCod)
        Dim sFs(), SCt, W, tpc As String
        Dim sF(), sFTopico(), Topico As String

        ' sF(1) is read outside the Try, so input with no semicolon throws to the caller instead
        ' of returning "2001".
        sF = CodNt.Split(CChar(";")) : tpc = sF(1) : SCt = ""
        Try
            SCt = Decifrar(sF(0), Cifrartxt)
            sFs = SCt.Split(";"c)
            Select Case sFs(0)
                Case "deve"
                    Topico = "0100"
                Case "pago"
                    Topico = "1010"
                Case Else
                    Topico = "2001"
            End Select
            ' Records with fewer than four fields throw IndexOutOfRange here. An empty decryption
            ' result takes this path too: it splits to {""}, goes to Case Else, then throws.
            ' Either way the Catch turns the result into "2001".
            If tpc <> sFs(3) Then Topico = "2001"
            sFs = Nothing
        Catch ex As Exception
            Topico = "2001"
        End Try
        sF = Nothing
        Return Topico
    End Function
    ''' <summary>
    ''' Reads field 2 of the decrypted record as an amount. Paid records return it verbatim, and
    ''' anything unreadable returns "indefinido".
    ''' </summary>
    Public Function ReadAmount(ByVal N1 As String) As String
        Dim str0, str1, str2, sF() As String
        Try
            str1 = Decifrar(N1, Cifrartxt)
            sF = str1.Split(";"c)
            str2 = sF(0)
            Select Case str2
                Case "deve"
                    ' Scales the amount by a random factor in [0.1, 0.25) and adds 0.01. For
                    ' example, 100 gives a value from 10.01 up to, but not including, 25.01. CDbl
                    ' and the group separators in Format follow the current culture.
                    Randomize() : str0 = Format((CDbl(sF(2)) * (0.1 + Rnd() * 0.15)) + 0.01, "###,###,##0.00")
                Case "pago"
                    str0 = sF(2)
                Case Else
                    str0 = "indefinido"
            End Select
            sF = Nothing
        Catch
            str0 = "indefinido"
        End Try
        Return str0
    End Function
    ''' <summary>
    ''' Expects "cipher;value;number". If the decrypted record is longer than 12 characters and has
    ''' exactly four fields, the method re-encrypts it as paid. Field 1 is replaced by the input
    ''' value and fields 2 and 3 are kept. The old status is not checked, and the method returns ""
    ''' when nothing is rewritten.
    ''' </summary>
    Public Function ConvalidateLegacyOption(ByVal sUC As String) As String
        Dim sF() As String, intLn As Integer, str0, str1, str2, str3 As String
        str0 = "" : str1 = "nao" : str2 = "não definida" : str3 = ""
        sF = sUC.Split(CChar(";")) : intLn = sF.Count
        If intLn = 3 Then
            str2 = sF(2)
            Try
                str3 = Decifrar(sF(0), Cifrartxt)
                If Len(str3) > 12 Then
                    Dim asF() As String, iasp As Integer
                    asF = str3.Split(CChar(";"))
                    iasp = asF.Count
                    If iasp = 4 Then str0 = EncryptNote("pago;" + sF(1) + ";" + asF(2) + ";" + asF(3))
                    asF = Nothing
                End If
            Catch
                str1 = "sim"
            End Try
        End If
        ' The message only appears when something inside the Try threw. A rejected length or field
        ' count returns "" silently.
        If str1 = "sim" Then MsgBox("A nota de número " + str2 + " não poderá ser convalidada, pois tem um erro no seu código, e precisa ser apagadas para depois novamente inserí-las.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "")
        sF = Nothing
        Return str0
    End Function
    ''' <summary>
    ''' Same as ConvalidateLegacyOption but for "cipher;value1;value2;number". Fields 1 and 2 come
    ''' from the input, only field 3 is kept from the record, and the default result is "erro: -".
    ''' </summary>
    Public Function ConvalidateLegacyNote(ByVal sUsaC As String) As String
        Dim sF() As String, intLn As Integer, str0, str1, str2, str3 As String
        str0 = "erro: -" : str1 = "nao" : str2 = "não definida" : str3 = ""
        sF = sUsaC.Split(CChar(";")) : intLn = sF.Count
        If intLn = 4 Then
            str2 = sF(3)
            Try
                str3 = Decifrar(sF(0), Cifrartxt)
                If Len(str3) > 9 Then
                    Dim asF() As String, iasp As Integer
                    asF = str3.Split(CChar(";"))
                    iasp = asF.Count
                    If iasp = 4 Then str0 = EncryptNote("pago;" + sF(1) + ";" + sF(2) + ";" + asF(3))
                    asF = Nothing
                End If
            Catch
                str1 = "sim"
            End Try
        End If
        If str1 = "sim" Then MsgBox("A nota de número " + str2 + " não poderá ser convalidada, pois tem um erro no seu código, e precisa ser apagadas para depois novamente inserí-las.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "")
        sF = Nothing
        Return str0
    End Function
    ''' <summary>
    ''' Checked version of ConvalidateLegacyOption that only converts due records. Each failure path
    ''' sets its own letter from A to F. A successful result is Base64 text, which never contains
    ''' ':', so callers can tell it apart from any "erro:" result.
    ''' </summary>
    Public Function ConvalidateOption(ByVal sUC As String) As String
        Dim sF() As String, intLn As Integer, str0, str1, str2, str3 As String
        str0 = "erro: -" : str1 = "nao" : str2 = "não definida" : str3 = ""
        sF = sUC.Split(CChar(";")) : intLn = sF.Count
        If intLn = 3 Then
            str2 = sF(2)
            Try
                str3 = Decifrar(sF(0), Cifrartxt)
                If Len(str3) > 12 Then
                    Dim asF() As String, iasp As Integer, a As String
                    asF = str3.Split(CChar(";"))
                    iasp = asF.Count
                    If iasp = 4 Then
                        a = asF(0)
                        Select Case a
                            Case "deve"
                                ' Field 3 of the record must equal the note number sent as the
                                ' third input field. A mismatch is reported as error A instead of
                                ' rewriting the record.
                                If str2 = asF(3) Then
                                    str0 = EncryptNote("pago;" + sF(1) + ";" + asF(2) + ";" + asF(3))
                                Else
                                    str1 = "sim" : str0 = "erro: A"
                                End If
                            ' Records that are already paid return "erro: -" without showing the
                            ' message box.
                            Case "pago"
                                str0 = "erro: -"
                            Case Else
                                str1 = "sim" : str0 = "erro: B"
                        End Select
                    Else
                        str1 = "sim" : str0 = "erro: C"
                    End If
                    asF = Nothing
                Else
                    str1 = "sim" : str0 = "erro: D"
                End If
            Catch
                str1 = "sim" : str0 = "erro: E"
            End Try
        Else
            str1 = "sim" : str0 = "erro: F"
        End If
        If str1 = "sim" Then MsgBox("A nota de número " + str2 + " não poderá ser convalidada. Ocorreu o " + str0 + vbNewLine + vbNewLine + "Ao final da convalidação serão mostradas as notas que precisam ser apagadas para depois novamente inserí-las.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "")
        sF = Nothing
        Return str0
    End Function
    Public Function ConvalidateNote(ByVal sUsaC As String) As String
        Dim sF() As String, intLn As Integer, str0, str1, str2, str3 As String
        str0 = "erro: -" : str1 = "nao" : str2 = "não definida" : str3 = ""
        sF = sUsaC.Split(CChar(";")) : intLn = sF.Count
        If intLn = 4 Then
            str2 = sF(3)
            Try
                str3 = Decifrar(sF(0), Cifrartxt)
                If Len(str3) > 9 Then
                    Dim asF() As String, iasp As Integer, a As String
                    asF = str3.Split(CChar(";"))
                    iasp = asF.Count
                    If iasp = 4 Then
                        a = asF(0)
                        Select Case a
                            Case "deve"
                                If str2 = asF(3) Then
                                    str0 = EncryptNote("pago;" + sF(1) + ";" + sF(2) + ";" + asF(3))
                                Else
                                    str1 = "sim" : str0 = "erro: I"
                                End If
                            Case "pago"
                                str0 = "erro: -"
                            Case Else
                                str1 = "sim" : str0 = "erro: J"
                        End Select
                    Else
                        str1 = "sim" : str0 = "erro: K"
                    End If
                    asF = Nothing
                Else
                    str1 = "sim" : str0 = "erro: L"
                End If
            Catch
                str1 = "sim" : str0 = "erro: M"
            End Try
        Else
            str1 = "sim" : str0 = "erro: N"
        End If
        If str1 = "sim" Then MsgBox("A nota de número " + str2 + " não poderá ser convalidada. Ocorreu o " + str0 + vbNewLine + vbNewLine + "Ao final da convalidação serão mostradas as notas que precisam ser apagadas para depois novamente inserí-las.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "")
        sF = Nothing
        Return str0
    End Function
    ''' <summary>
    ''' Encrypts with the RijndaelManaged defaults (128-bit block, CBC, PKCS7) and returns the
    ''' result as Base64. The IV must match Decifrar's byte for byte, or decryption produces
    ''' garbage.
    ''' </summary>
    Private Function Cifrar(ByVal vstrTextToBeEncrypted As String, ByVal vstrEncryptionKey As String) As String
        Dim bytIV() As Byte = {&H79, &HF1, &HA, &H1, &H84, &H4A, &HB, &H27, &HFF, &H5B, &H2D, &H4E, &HE, &HD3, &H16, &H3E}
        Dim bytValue() As Byte
        Dim bytKey() As Byte
        Dim intLength As Integer
        Dim intRemaining As Integer
        Dim objMemoryStream As MemoryStream
        Dim objCryptoStream As CryptoStream
        Dim objRijndaelManaged As RijndaelManaged

        '' Convert strings into byte arrays.
        objMemoryStream = New MemoryStream
        ' Cuts the text at its first null, so the plaintext cannot contain a character that
        ' Decifrar would treat as padding.
        vstrTextToBeEncrypted = TiraCaracteresNulos(vstrTextToBeEncrypted)
        ' Encoding.ASCII replaces every character outside ASCII with '?', so accented letters do
        ' not survive the round trip.
        bytValue = System.Text.Encoding.ASCII.GetBytes(CStr(vstrTextToBeEncrypted).ToCharArray)

        ' Get Key and ensure it's 32 bytes long.
        intLength = Len(vstrEncryptionKey)
        ' Forces a 32-byte key for AES-256. A 20-character key, for example, gets 12 "X"
        ' characters appended, and longer keys are cut to 32. Decifrar repeats this exact rule.
        If intLength >= 32 Then
            vstrEncryptionKey = Strings.Left(vstrEncryptionKey, 32)
        Else
            intLength = Len(vstrEncryptionKey)
            intRemaining = 32 - intLength
            vstrEncryptionKey = vstrEncryptionKey & StrDup(intRemaining, "X")
        End If
        bytKey = System.Text.Encoding.ASCII.GetBytes(CStr(vstrEncryptionKey).ToCharArray)

        '' Create objects.
        objRijndaelManaged = New RijndaelManaged

        Try
            objCryptoStream = New CryptoStream(objMemoryStream, objRijndaelManaged.CreateEncryptor(bytKey, bytIV), CryptoStreamMode.Write)
            objCryptoStream.Write(bytValue, 0, bytValue.Length)
            objCryptoStream.FlushFinalBlock()
            bytEncoded = objMemoryStream.ToArray
            objMemoryStream.Close()
            objCryptoStream.Close()
        Catch e As Exception
        End Try

        ' Return encoded string.
        Return Convert.ToBase64String(bytEncoded)
    End Function
    ''' <summary>
    ''' Reverses Cifrar with the same key derivation and IV. Any exception is swallowed: if Base64
    ''' decoding fails, bytTemp is still {0}, which reduces to an empty string.
    ''' </summary>
    Private Function Decifrar(ByVal vstrStringToBeDecrypted As String, ByVal vstrDecryptionKey As String) As String
        'Decrypt Cifrar Crypt
        Dim bytIV() As Byte = {&H79, &HF1, &HA, &H1, &H84, &H4A, &HB, &H27, &HFF, &H5B, &H2D, &H4E, &HE, &HD3, &H16, &H3E}
        Dim bytTemp() As Byte = {0}
        Dim bytDataToBeDecrypted() As Byte
        Dim bytDecryptionKey() As Byte
        Dim intLength As Integer
        Dim intRemaining As Integer
        Dim objMemoryStream As MemoryStream
        Dim objCryptoStream As CryptoStream
        Dim objRijndaelManaged As RijndaelManaged
        Dim strReturnString As String = String.Empty

        '' Create objects.
        objRijndaelManaged = New RijndaelManaged

        Try
            '' Convert Base64 strings into byte array.
            bytDataToBeDecrypted = Convert.FromBase64String(vstrStringToBeDecrypted)

            ' Get Key and ensure it's 32 bytes long.
            intLength = Len(vstrDecryptionKey)
            If intLength >= 32 Then
                vstrDecryptionKey = Strings.Left(vstrDecryptionKey, 32)
            Else
                intLength = vstrDecryptionKey.Length
                intRemaining = 32 - intLength
                vstrDecryptionKey = vstrDecryptionKey & StrDup(intRemaining, "X")
            End If
            bytDecryptionKey = System.Text.Encoding.ASCII.GetBytes(CStr(vstrDecryptionKey).ToCharArray)

            '' IMPORTANT:  The byte array returned is usually larger than the
            ''             byte array containing the decrypted string. It contains
            ''             the decrypted string but it is "padded" with the nonprinting ASCII
            ''             character of NULL.  If you attempt to display this string in it's
            ''             current state, whatever follows the string will not be displayed.
            ''             What this means is that ALL of the bytes are required for the
            ''             decryption process, but only a portion of the bytes are required
            ''             to display the unencrypted string. The NULL characters are
            ''             removed by TiraCaracteresNulos at the end of this function.
            ReDim bytTemp(bytDataToBeDecrypted.Length)
            ' The buffer has one byte more than the ciphertext, and decrypted data is never longer
            ' than its ciphertext, so one Read has room for all of it. The unused bytes stay zero
            ' and are stripped afterwards.
            objMemoryStream = New MemoryStream(bytDataToBeDecrypted)
            objCryptoStream = New CryptoStream(objMemoryStream, objRijndaelManaged.CreateDecryptor(bytDecryptionKey, bytIV), CryptoStreamMode.Read)
            objCryptoStream.Read(bytTemp, 0, bytTemp.Length)
            objMemoryStream.Close()
            objCryptoStream.Close()

        Catch e As Exception
        End Try

        ' Return decrypted string.
        Decifrar = TiraCaracteresNulos(System.Text.Encoding.ASCII.GetString(bytTemp))
    End Function
    ''' <summary>
    ''' Because the search always runs on the unchanged input from the same position, it keeps
    ''' finding the first null and deleting the character at that index in strTemp until strTemp is
    ''' shorter than that index. The net effect is truncation at the first null: "ab" followed by
    ''' three nulls becomes "ab", and so does "a" + null + null + "b".
    ''' </summary>
    Private Function TiraCaracteresNulos(ByVal vstrStringWithNulls As String) As String
        Dim intPos As Integer = 1
        Dim strTemp As String
        strTemp = vstrStringWithNulls
        Do While intPos > 0
            intPos = InStr(intPos, vstrStringWithNulls, vbNullChar)
            If intPos > 0 Then
                strTemp = Strings.Left(strTemp, intPos - 1) & Strings.Right(strTemp, strTemp.Length - intPos)
            End If
            If intPos > strTemp.Length Then Exit Do
        Loop
        Return strTemp
    End Function
    ''' <summary>
    ''' Builds a code by double Base64 encoding with two inserted marker letters, then rewrites
    ''' three digits; ParseCode reverses these steps. There is no Try, so every precondition failure
    ''' throws to the caller.
    ''' </summary>
    Public Function BuildCode(ByVal N1 As String) As String
        Dim i(), p1, p2, p3, i1 As Integer, s1(), r1, r2, j1 As String
        Dim cs As String = N1, j As String = "j", c As String = "C", s, ls, p As Integer
        s = Len(cs) : p = 0 : If s = 0 Then Return ""
        ' Takes the smallest divisor from 2 to 7 of the length. 4 and 6 can never win because 2
        ' divides first. A length like 11 leaves p at 0 and falls to Case Else; a length of 9
        ' gives p = 3, so j = "o" and c = "D".
        For k = 2 To 7
            If s Mod k = 0 Then
                p = k : Exit For
            End If
        Next
        Select Case p
            Case 2
                j = "l"
                c = "I"
            Case 3
                j = "o"
                c = "D"
            Case 5
                j = "n"
                c = "B"
            Case 7
                j = "f"
                c = "K"
            Case Else
                j = "j"
                c = "C"
        End Select
        Dim bytes = System.Text.Encoding.ASCII.GetBytes(cs)
        cs = Convert.ToBase64String(bytes)
        s = Len(cs) : r1 = Left(cs, s - 13) : r2 = Right(cs, 13) : cs = r1 + j + r2
        bytes = System.Text.Encoding.ASCII.GetBytes(cs) : cs = Convert.ToBase64String(bytes)
        s = Len(cs) : r1 = Left(cs, s - 27) : r2 = Right(cs, 27) : cs = r1 + c + r2
        ' s becomes the real length including c. The scan stops at s - 1, so the last character is
        ' never examined.
        s = s + 1 : j1 = "" : ReDim s1(2) : ReDim i(2) : i1 = 0
        ' Changes the 2nd, 3rd and 5th digits found into a letter ("h", "Q", "i") followed by
        ' (digit + 1) mod 10; for example, 9 becomes "h0". If fewer than five digits are found, an
        ' index stays 0 and Left throws.
        For n = 1 To s - 1
            j1 = Mid(cs, n, 1)
            If IsNumeric(j1) Then
                i1 = i1 + 1
                Select Case i1
                    Case 1
                    Case 2
                        i(0) = n
                        If j1 = "9" Then
                            s1(0) = "h0"
                        Else
                            s1(0) = "h" + CStr(CInt(j1) + 1)
                        End If
                    Case 3
                        ' Adds 1 because the first replacement will have made the string one
                        ' character longer before this position is used; the 5th digit adds 2 for
                        ' the same reason.
                        i(1) = n + 1
                        If j1 = "9" Then
                            s1(1) = "Q0"
                        Else
                            s1(1) = "Q" + CStr(CInt(j1) + 1)
                        End If
                    Case 4
                    Case 5
                        i(2) = n + 2
                        If j1 = "9" Then
                            s1(2) = "i0"
                        Else
                            s1(2) = "i" + CStr(CInt(j1) + 1)
                        End If
                        Exit For
                End Select
            End If
        Next
        ' Each step replaces the single character at the recorded position with the two-character
        ' pair and increases s to match the new length.
        r1 = Left(cs, i(0) - 1) : r2 = Right(cs, s - i(0)) : cs = r1 + s1(0) + r2 : s = s + 1
        r1 = Left(cs, i(1) - 1) : r2 = Right(cs, s - i(1)) : cs = r1 + s1(1) + r2 : s = s + 1
        r1 = Left(cs, i(2) - 1) : r2 = Right(cs, s - i(2)) : cs = r1 + s1(2) + r2 : s = s + 1
        Return cs
    End Function
    ''' <summary>
    ''' Inverts BuildCode and returns "Código inválido!" for inputs shorter than 28 characters or
    ''' when any step throws.
    ''' </summary>
    Public Function ParseCode(ByVal N1 As String) As String
        Dim i(), p1, p2, p3, i1 As Integer, s1(), r1, r2, j1 As String
        Dim cs As String, r, ls, p As Integer : cs = N1 : r = Len(cs) : If r < 28 Then Return "Código inválido!"
        Try
            j1 = "" : ReDim i(2) : ReDim s1(2) : i1 = 0
            For s = 1 To r
                j1 = Mid(cs, s, 1)
                If IsNumeric(j1) Then
                    i1 = i1 + 1
                    Select Case i1
                        Case 1
                        Case 2
                            i(0) = s
                            If j1 = "0" Then
                                s1(0) = "9"
                            Else
                                s1(0) = CStr(CInt(j1) - 1)
                            End If
                        Case 3
                            ' Subtracts 1 and then 2 to undo the shift left by the pairs that were
                            ' already collapsed into one character, so the positions point at the
                            ' letters again.
                            i(1) = s - 1
                            If j1 = "0" Then
                                s1(1) = "9"
                            Else
                                s1(1) = CStr(CInt(j1) - 1)
                            End If
                        Case 4
                        Case 5
                            i(2) = s - 2
                            If j1 = "0" Then
                                s1(2) = "9"
                            Else
                                s1(2) = CStr(CInt(j1) - 1)
                            End If
                            Exit For
                    End Select
                End If
            Next
            r1 = Left(cs, i(0) - 2) : r2 = Right(cs, r - i(0)) : cs = r1 + s1(0) + r2 : r = r - 1
            r1 = Left(cs, i(1) - 2) : r2 = Right(cs, r - i(1)) : cs = r1 + s1(1) + r2 : r = r - 1
            r1 = Left(cs, i(2) - 2) : r2 = Right(cs, r - i(2)) : cs = r1 + s1(2) + r2 : r = Len(cs)
            r1 = Left(cs, r - 28) : r2 = Right(cs, 27) : cs = r1 + r2
            Dim bytes = Convert.FromBase64String(cs)
            cs = System.Text.Encoding.ASCII.GetString(bytes)
            r = Len(cs)
            r1 = Left(cs, r - 14) : r2 = Right(cs, 13) : cs = r1 + r2
            bytes = Convert.FromBase64String(cs)
            ' Encoding.ASCII decodes the final Base64 back to the original text, with bytes
            ' outside ASCII becoming '?'.
            cs = System.Text.Encoding.ASCII.GetString(bytes) : Return cs
        Catch ex As Exception
            Return "Código inválido!"
        End Try
    End Function
End Class
