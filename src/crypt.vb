''' <summary>
''' Turns text into a printable code and back, one character at a time. Encrypt hides each character
''' code inside a randomly scaled number written in base 93, and Decrypt reads the length-prefixed
''' groups and undoes the arithmetic. The two methods share no state, so Decrypt's expected input is
''' the output of Encrypt.
''' </summary>
Public Class crypt
    Public Function Encrypt( _
    ByVal StringToEncrypt As String _
   ) As String
        Dim EncryptedString As String
        Dim Rndnumber, MultiplierNumber, AsciiNumber, AsciiNumber2, LetterLen, TotalChrs As Integer
        Dim i, RealNumber, EncryptedNumber As Double
        Dim TempString, EndString As String
        EncryptedString = ""
        ' If there is an error, resume with the next statement
        On Error GoTo ErrorHandler
        For i = 1 To Len(StringToEncrypt)
            Randomize()
            Rndnumber = Int(19 * Rnd() + 10)
            TempString = Mid(StringToEncrypt, i, 1)
            AsciiNumber = Asc(TempString)
            AsciiNumber2 = 256 - AsciiNumber
            MultiplierNumber = AsciiNumber2 + 99
            RealNumber = MultiplierNumber * Rndnumber
            ' Splices the two multiplier digits between the first two and next two product digits;
            ' e.g. 'A' (65) with multiplier 10 gives 290×10 = 2900, then 291000.
            EncryptedNumber = Mid(RealNumber, 1, 2) & Rndnumber & Mid(RealNumber, 3, 2)
            ' Finds the highest power of 93 not above the number, which sets the digit count.
            For LetterLen = 0 To 5
                If (EncryptedNumber / (93 ^ LetterLen) >= 1) Then
                    TotalChrs = LetterLen
                End If
            Next LetterLen
            EndString = ""
            ' Emits base-93 digits, most significant first, as characters from code 33 up; 291000
            ' becomes 'B', ']' and '$'.
            For LetterLen = TotalChrs To 0 Step -1
                EndString = EndString & Chr(Int(EncryptedNumber / (93 ^ LetterLen)) + 33)
                EncryptedNumber = EncryptedNumber Mod (93 ^ LetterLen)
            Next LetterLen
            ' Prefixes the group with its length, so 'A' here yields '3B]$'.
            EncryptedString = EncryptedString & Len(EndString) & EndString
        Next i
        Return EncryptedString
ErrorHandler:
        Select Case Err.Number
            Case Else
                Err.Clear()
                Resume Next
        End Select
        Return EncryptedString
    End Function
    Public Function Decrypt( _
    ByVal StringToDecrypt As String _
   ) As String
        Dim DecryptedString As String
        Dim ii, TempTotalChrs, TempNum, Rndnumber, MultNumber, FinalNumber, AsciiNumber As Integer
        Dim i, TempTotals As Double
        Dim TempStr As String
        DecryptedString = ""
        On Error GoTo ErrorHandler
        For i = 1 To Len(StringToDecrypt)
            TempTotalChrs = Mid(StringToDecrypt, i, 1)
            TempStr = Mid(StringToDecrypt, i + 1, TempTotalChrs)
            TempTotals = 0
            For ii = 1 To Len(TempStr)
                TempTotals = TempTotals + ((Asc(Mid(TempStr, ii, 1)) - 33) * 93 ^ (Len(TempStr) - ii))
            Next ii
            ' Digits 3–4 hold the multiplier; digits 1–2 and 5–6 rebuild the product.
            Rndnumber = Mid(TempTotals, 3, 2)
            TempNum = Mid(TempTotals, 1, 2) & Mid(TempTotals, 5, 2)
            MultNumber = TempNum / Rndnumber
            FinalNumber = MultNumber - 99
            AsciiNumber = 256 - FinalNumber
            DecryptedString = DecryptedString & Chr(AsciiNumber)
            ' Skips the group's characters; Next adds one more for the length digit.
            i = i + TempTotalChrs
        Next i
        Return DecryptedString
ErrorHandler:
        Select Case Err.Number
            Case Else
                Err.Clear()
                Resume Next
        End Select
        Return DecryptedString
    End Function
End Class
