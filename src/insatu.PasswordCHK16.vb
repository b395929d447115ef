' Checks key strings held in shared class fields and stores the outcome in PTypeChk. A small
' helper at the end forwards to a shared calculation. PasswordCHK16 first decodes the framed
' PASSWORD1 and compares the result with Time_PASSWORD(0) and (3). It then encodes
' Time_PASSWORD(0) into Time_PASSWORD(2) and compares that with the value decoded from PASSWORD3.
' PTypeChk ends as 1 on a mismatch or as one of two large codes otherwise.
Partial Public Class insatu
    Inherits Form

    Private Sub PasswordCHK16()
        ' Both time slots must agree before any decoding; otherwise the result is 1 at once.
        If Time_PASSWORD(0) <> Time_PASSWORD(3) Then
            PTypeChk = 1
            Exit Sub
        End If
        Dim Time_PASSWORDS(2) As String
        Dim i As Integer
        Dim Temp_PASSWORD As String = ""
        Dim Temp_Work As String = ""
        Dim Temp_Work1 As String = ""
        ' A PASSWORD1 without the expected prefix or suffix exits with PTypeChk left unchanged,
        ' not set to 1.
        If Strings.Left(PASSWORD1, TcgWbb) <> abcTaPw Then Exit Sub
        If Strings.Right(PASSWORD1, TdgWbb) <> abdTaPw Then Exit Sub
        Temp_Work1 = Mid(PASSWORD1, 6)
        If Strings.Right(Temp_Work1, TdgWbb) = abdTaPw Then If Strings.Right(Temp_Work1, TdgWbb) = abdTaPw Then Temp_Work = Strings.Left(Temp_Work1, InStr(Temp_Work1, abdTaPw) - 1) : Temp_Work1 = Temp_Work : Temp_Work = ""
        Dim Temp_Char As String
        ' Hyphens are stripped so only the encoded payload remains.
        For i = 1 To Len(Temp_Work1)
            Temp_Char = Mid(Temp_Work1, i, 1)
            If Temp_Char <> "-" Then
                Temp_Work = Temp_Work & Temp_Char
            End If
        Next
        Temp_Work1 = ""
        Temp_PASSWORD = ""
        ' Starting at every second position, a slice of TegWbb characters is read as a character
        ' code and turned back into a character.
        For i = 1 To Len(Temp_Work) Step 2
            Temp_Work1 = Temp_Work1 & ChrW(Mid(Temp_Work, i, TegWbb))
        Next
        Temp_Work1 = Trim(Str(Val(Temp_Work1) / TegWbb))
        Temp_PASSWORD = Temp_PASSWORD & Mid(Temp_Work1, 1, TegWbb)
        Temp_PASSWORD = Temp_PASSWORD & Mid(Temp_Work1, TcgWbb, TegWbb)
        Temp_PASSWORD = Temp_PASSWORD & Mid(Temp_Work1, TbgWbb, TegWbb)
        Temp_PASSWORD = Temp_PASSWORD & Mid(Temp_Work1, TdgWbb, TegWbb)
        If Strings.Right(PASSWORD1, TdgWbb) = abdTaPw Then Temp_Work = Trim(Str(Val(Temp_PASSWORD) - TagWbb))
        ' Leading zeros restore a fixed 8-digit layout for the position-based slices below; e.g.
        ' 1234 becomes 00001234.
        If Len(Temp_Work) < 8 Then
            For i = 1 To 8 - Len(Temp_Work)
                Temp_Work = "0" & Temp_Work
            Next
        End If
        Temp_Work1 = ""
        Temp_Work1 = Temp_Work1 & Mid(Temp_Work, 1, TegWbb)
        Temp_Work1 = Temp_Work1 & Mid(Temp_Work, TbgWbb, TegWbb)
        Temp_Work1 = Temp_Work1 & Mid(Temp_Work, TcgWbb, TegWbb)
        Temp_Work1 = Temp_Work1 & Mid(Temp_Work, TdgWbb, TegWbb)
        Temp_Work1 = Trim(Str(Val(Temp_Work1) * TdgWbb))
        If Len(Temp_Work1) < 8 Then
            For i = 1 To 8 - Len(Temp_Work1)
                Temp_Work1 = "0" & Temp_Work1
            Next
        End If
        ' Both time slots must equal the decoded value. A match also needs the 3-character suffix
        ' to set the base code, and any mismatch sets 1.
        If Temp_Work1 = Time_PASSWORD(0) And Temp_Work1 = Time_PASSWORD(3) Then
            '時間,第一セット
            If Strings.Right(PASSWORD1, 3) = abdTaPw Then
                PTypeChk = 759746300   'ﾊﾟｽ時のMAX数
            End If
        Else
            PTypeChk = 1
        End If
        '社員番号作成
        Time_PASSWORD(2) = ""
        ' Joins the decimal character code of each character; e.g. "AB" gives "6566".
        For i = 1 To Len(Time_PASSWORD(0))
            Time_PASSWORD(2) = Time_PASSWORD(2) & Trim(Str(AscW(Mid(Time_PASSWORD(0), i, 1))))
        Next
        ' The first 8 digits and the remainder are scaled separately, then wrapped in fixed
        ' markers.
        Time_PASSWORDS(0) = Trim(Str(Val(Strings.Left(Time_PASSWORD(2), 8)) * TbgWbb))
        Time_PASSWORDS(1) = Trim(Str(Val(Mid(Time_PASSWORD(2), 9)) * TcgWbb))
        Time_PASSWORD(2) = abgTaPw & Time_PASSWORDS(0) & abhTaPw & Time_PASSWORDS(1) & abiTaPw
        '社員番号作成
        If PTypeChk = 1 Then
        ElseIf PASSWORD3 = "" Then
        ElseIf Strings.Left(PASSWORD3, TcgWbb) = abeTaPw And Strings.Right(PASSWORD3, TdgWbb) = abfTaPw Then
            Time_PASSWORDS(0) = Mid(PASSWORD3, 6)
            Time_PASSWORDS(0) = Strings.Left(Time_PASSWORDS(0), Len(Time_PASSWORDS(0)) - TdgWbb)

            ' The halves split at the first middle marker are rescaled and placed in swapped order
            ' when compared with the built string.
            Time_PASSWORDS(1) = Trim(Str((Val(Strings.Left(Time_PASSWORDS(0), InStr(Time_PASSWORDS(0), abhTaPw) - 1)) / TdgWbb) * TcgWbb))
            Time_PASSWORDS(2) = Trim(Str((Val(Mid(Time_PASSWORDS(0), InStr(Time_PASSWORDS(0), abhTaPw) + 1)) / TegWbb) * TbgWbb))
            ' Only an exact match raises the result to the higher code.
            If Time_PASSWORD(2) = abgTaPw & Time_PASSWORDS(2) & abhTaPw & Time_PASSWORDS(1) & abiTaPw Then
                PTypeChk = 759746315   'ﾊﾟｽ時のMAX数
            Else
                PTypeChk = 759746300   'ﾊﾟｽ時のMAX数
            End If
        Else
            PTypeChk = 759746300   'ﾊﾟｽ時のMAX数
        End If

    End Sub



    ''' <summary>
    ''' Runs SetugoKeisanAll with no extra work.
    ''' </summary>
    Private Sub SetugouKeisan2()
        SetugoKeisanAll()
    End Sub


End Class
