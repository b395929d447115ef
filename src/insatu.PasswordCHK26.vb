Partial Public Class insatu
    Inherits System.Windows.Forms.Form
    Private Sub PasswordCHK26()

        Dim i As Integer
        Dim TRIM_PASSWORD() As String
        Dim PASS_a As String
        Dim MOJI, HENKAN_PASSWORD_KEY As String
        Dim WORKCHK As String

        ' Time_PASSWORD(0) and Time_PASSWORD(3) must match before PASSWORD1 is examined. If they
        ' differ, PTypeChk is set to 1 and the sub stops.
        If Time_PASSWORD(0) <> Time_PASSWORD(3) Then
            PTypeChk = 1
            Exit Sub
        End If

        WORKCHK = ""
        PASS_a = ""
        HENKAN_PASSWORD_KEY = ""

        ' PASSWORD1 must start with abcTaPw and end with abdTaPw. If it does not, the sub returns
        ' and PTypeChk keeps whatever value it already had.
        If Microsoft.VisualBasic.Left(PASSWORD1, TcgWbb) <> abcTaPw Then
            Exit Sub
        End If
        If Microsoft.VisualBasic.Right(PASSWORD1, TdgWbb) <> abdTaPw Then
            Exit Sub
        End If
        ' The body starts at character 6. It is then cut just before the first occurrence of
        ' abdTaPw, so only the text between the markers is kept.
        PASS_a = Mid(PASSWORD1, 6)
        If Microsoft.VisualBasic.Right(PASS_a, TdgWbb) = abdTaPw Then
            If Microsoft.VisualBasic.Right(PASS_a, TdgWbb) = abdTaPw Then
                WORKCHK = Microsoft.VisualBasic.Left(PASS_a, InStr(PASS_a, abdTaPw) - 1)
                PASS_a = WORKCHK
                WORKCHK = ""
            End If
        End If

        ' Every hyphen is dropped, and the remaining characters collect in WORKCHK.
        For i = 1 To Len(PASS_a)
            MOJI = Mid(PASS_a, i, 1)
            If MOJI = "-" Then
            Else
                WORKCHK = WORKCHK & MOJI
            End If
        Next

        PASS_a = ""
        HENKAN_PASSWORD_KEY = ""
        ' Each pass reads TegWbb characters, starting at every second position. The chunk is
        ' converted to a number and used as a character code. The joined characters are parsed
        ' with Val and divided by TegWbb.
        For i = 1 To Len(WORKCHK) Step 2
            PASS_a = PASS_a & ChrW(Mid(WORKCHK, i, TegWbb))
        Next
        PASS_a = Trim(Str(Val(PASS_a) / TegWbb))
        ' Four TegWbb-long pieces of the quotient are joined into the key, taken from positions 1,
        ' TcgWbb, TbgWbb and TdgWbb in that order.
        HENKAN_PASSWORD_KEY = HENKAN_PASSWORD_KEY & Mid(PASS_a, 1, TegWbb)
        HENKAN_PASSWORD_KEY = HENKAN_PASSWORD_KEY & Mid(PASS_a, TcgWbb, TegWbb)
        HENKAN_PASSWORD_KEY = HENKAN_PASSWORD_KEY & Mid(PASS_a, TbgWbb, TegWbb)
        HENKAN_PASSWORD_KEY = HENKAN_PASSWORD_KEY & Mid(PASS_a, TdgWbb, TegWbb)

        If Microsoft.VisualBasic.Right(PASSWORD1, TdgWbb) = abdTaPw Then
            WORKCHK = Trim(Str(Val(HENKAN_PASSWORD_KEY) - TagWbb))
        End If

        '00000000
        If Len(WORKCHK) < 8 Then
            For i = 1 To 8 - Len(WORKCHK)
                WORKCHK = "0" & WORKCHK
            Next
        End If

        PASS_a = ""
        ' The pieces are read from positions 1, TbgWbb, TcgWbb and TdgWbb. The middle two come in
        ' the opposite order from the key built above.
        PASS_a = PASS_a & Mid(WORKCHK, 1, TegWbb)
        PASS_a = PASS_a & Mid(WORKCHK, TbgWbb, TegWbb)
        PASS_a = PASS_a & Mid(WORKCHK, TcgWbb, TegWbb)
        PASS_a = PASS_a & Mid(WORKCHK, TdgWbb, TegWbb)

        PASS_a = Trim(Str(Val(PASS_a) * TdgWbb))

        '00000000
        If Len(PASS_a) < 8 Then
            For i = 1 To 8 - Len(PASS_a)
                PASS_a = "0" & PASS_a
            Next
        End If

        ' The rebuilt value must equal both time entries. A pass sets PTypeChk to 759746300, and a
        ' mismatch sets it to 1.
        If PASS_a = Time_PASSWORD(0) And
            PASS_a = Time_PASSWORD(3) Then

            If Microsoft.VisualBasic.Right(PASSWORD1, 3) = abdTaPw Then
                PTypeChk = 759746300
            End If
        Else
            PTypeChk = 1
        End If

        Time_PASSWORD(2) = ""
        ReDim TRIM_PASSWORD(2)

        ' This step runs whatever the outcome above. Time_PASSWORD(2) is built from the decimal
        ' character codes of Time_PASSWORD(0), split after eight digits, scaled, and wrapped in
        ' the abg/abh/abi markers.
        For i = 1 To Len(Time_PASSWORD(0))
            Time_PASSWORD(2) = Time_PASSWORD(2) & Trim(Str(AscW(Mid(Time_PASSWORD(0), i, 1))))
        Next
        TRIM_PASSWORD(0) = Trim(Str(Val(Microsoft.VisualBasic.Left(Time_PASSWORD(2), 8)) * TbgWbb))
        TRIM_PASSWORD(1) = Trim(Str(Val(Mid(Time_PASSWORD(2), 9)) * TcgWbb))
        Time_PASSWORD(2) = abgTaPw & TRIM_PASSWORD(0) & abhTaPw & TRIM_PASSWORD(1) & abiTaPw

        ' Only a passing PASSWORD1 goes on to check PASSWORD3. An empty PASSWORD3 leaves PTypeChk
        ' unchanged.
        If PTypeChk <> 1 Then

            If PASSWORD3 = "" Then Exit Sub

            ' PASSWORD3 loses its framing, and the parts before and after abhTaPw are scaled back.
            ' They are compared with Time_PASSWORD(2) in swapped order. A match gives 759746315,
            ' and anything else gives 759746300.
            If Microsoft.VisualBasic.Left(PASSWORD3, TcgWbb) = abeTaPw _
                And Microsoft.VisualBasic.Right(PASSWORD3, TdgWbb) = abfTaPw Then
                TRIM_PASSWORD(0) = Mid(PASSWORD3, 6)
                TRIM_PASSWORD(0) = Microsoft.VisualBasic.Left(TRIM_PASSWORD(0), Len(TRIM_PASSWORD(0)) - TdgWbb)
                TRIM_PASSWORD(1) = Trim(Str(Val(Microsoft.VisualBasic.Left(TRIM_PASSWORD(0), InStr(TRIM_PASSWORD(0), abhTaPw) - 1)) / _
                TdgWbb * TcgWbb))
                TRIM_PASSWORD(2) = Trim(Str(Val(Mid(TRIM_PASSWORD(0), InStr(TRIM_PASSWORD(0), abhTaPw) + 1)) / _
                    TegWbb * TbgWbb))
                If Time_PASSWORD(2) = abgTaPw & TRIM_PASSWORD(2) & abhTaPw & TRIM_PASSWORD(1) & abiTaPw Then
                    PTypeChk = 759746315
                Else
                    PTypeChk = 759746300
                End If
            Else
                PTypeChk = 759746300
            End If
        End If
    End Sub
End Class
