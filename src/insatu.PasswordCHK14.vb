' Two routines check the PASSWORD1 and PASSWORD3 strings against Time_PASSWORD entries and record
' the outcome in the shared field PTypeChk, and a third clears and refills a set of 53-by-53
' result arrays. Both checks take the same path: strip the PASSWORD1 wrapper and dashes, turn
' numeric slices into characters, reorder and rescale the digits, and compare the 8-digit result
' with Time_PASSWORD(0) and (3). They then rebuild Time_PASSWORD(2) from the character codes of
' Time_PASSWORD(0). When PTypeChk is not 1, they compare that value with one rearranged from
' PASSWORD3.
Partial Public Class insatu
    ''' <summary>
    ''' Sets PTypeChk to 1 on a mismatch, 759746300 when PASSWORD1 matches, and 759746315 when
    ''' PASSWORD3 also matches; a PASSWORD1 with the wrong wrapper leaves PTypeChk unchanged.
    ''' </summary>
    Private Sub PasswordCHK14()
        ' Both time entries must agree before any decoding, otherwise the check fails at once.
        If Time_PASSWORD(0) <> Time_PASSWORD(3) Then
            PTypeChk = 1
            Exit Sub
        End If
        Dim P_SW() As String
        Dim strpass As String
        Dim tmpPASSWORD As String
        Dim TempPASSWORD As String
        Dim ChrNum As Integer
        Dim ChrWord As String
        Dim L_Yourl As Integer
        Dim I_loop As Integer

        strpass = ""
        tmpPASSWORD = ""
        TempPASSWORD = ""
        ' A PASSWORD1 without the expected prefix and suffix exits here without touching PTypeChk.
        If Strings.Left(PASSWORD1, TcgWbb) <> abcTaPw Then Exit Sub
        If Strings.Right(PASSWORD1, TdgWbb) <> abdTaPw Then Exit Sub
        ' The body starts at the sixth character, after the prefix.
        tmpPASSWORD = Mid(PASSWORD1, 6)
        If Strings.Right(tmpPASSWORD, TdgWbb) = abdTaPw AndAlso Strings.Right(tmpPASSWORD, TdgWbb) = abdTaPw Then
            ' Cuts the body at the first occurrence of abdTaPw, dropping the suffix and anything
            ' after it.
            strpass = Strings.Left(tmpPASSWORD, InStr(tmpPASSWORD, abdTaPw) - 1)
            tmpPASSWORD = strpass
            strpass = ""
        End If
        ' Removes dash separators so only the digit groups remain.
        For I_loop = 1 To Len(tmpPASSWORD)
            ChrWord = Mid(tmpPASSWORD, I_loop, 1)
            If ChrWord <> "-" Then strpass = strpass & ChrWord
        Next
        tmpPASSWORD = ""
        TempPASSWORD = ""
        ' A slice of TegWbb characters starting at each odd position is converted implicitly to a
        ' number and replaced by the character with that code.
        For I_loop = 1 To Len(strpass) Step 2
            tmpPASSWORD = tmpPASSWORD & ChrW(Mid(strpass, I_loop, TegWbb))
        Next
        ' Val gives 0 when no number leads the text, and Str puts a leading space before
        ' non-negative values, which Trim removes.
        tmpPASSWORD = Trim(Str(Val(tmpPASSWORD) / TegWbb))
        ' Takes four slices at fixed offsets to reorder the digits; Mid returns an empty string
        ' when an offset lies past the end.
        TempPASSWORD = TempPASSWORD & Mid(tmpPASSWORD, 1, TegWbb)
        TempPASSWORD = TempPASSWORD & Mid(tmpPASSWORD, TcgWbb, TegWbb)
        TempPASSWORD = TempPASSWORD & Mid(tmpPASSWORD, TbgWbb, TegWbb)
        TempPASSWORD = TempPASSWORD & Mid(tmpPASSWORD, TdgWbb, TegWbb)
        If Strings.Right(PASSWORD1, TdgWbb) = abdTaPw Then
            strpass = Trim(Str(Val(TempPASSWORD) - TagWbb))
        End If
        ' Left-pads to eight digits, for example 1234 becomes 00001234, so the fixed offsets below
        ' address the same positions.
        If Len(strpass) < 8 Then
            For I_loop = 1 To 8 - Len(strpass)
                strpass = "0" & strpass
            Next
        End If
        ' Reorders the padded digits in a different offset order than above, then scales the
        ' result by TdgWbb.
        tmpPASSWORD = ""
        tmpPASSWORD = tmpPASSWORD & Mid(strpass, 1, TegWbb)
        tmpPASSWORD = tmpPASSWORD & Mid(strpass, TbgWbb, TegWbb)
        tmpPASSWORD = tmpPASSWORD & Mid(strpass, TcgWbb, TegWbb)
        tmpPASSWORD = tmpPASSWORD & Mid(strpass, TdgWbb, TegWbb)
        tmpPASSWORD = Trim(Str(Val(tmpPASSWORD) * TdgWbb))
        ' Pads again so the result compares as an 8-character string with the time entries.
        If Len(tmpPASSWORD) < 8 Then
            For I_loop = 1 To 8 - Len(tmpPASSWORD)
                tmpPASSWORD = "0" & tmpPASSWORD
            Next
        End If
        If (tmpPASSWORD = Time_PASSWORD(0)) And (tmpPASSWORD = Time_PASSWORD(3)) Then
            If Strings.Right(PASSWORD1, 3) = abdTaPw Then PTypeChk = 759746300
        Else
            PTypeChk = 1
        End If
        ' Concatenates the decimal character codes of Time_PASSWORD(0), for example "12" gives
        ' "4950".
        Time_PASSWORD(2) = ""
        ReDim P_SW(2)
        For I_loop = 1 To Len(Time_PASSWORD(0))
            Time_PASSWORD(2) = Time_PASSWORD(2) & Trim(Str(AscW(Mid(Time_PASSWORD(0), I_loop, 1))))
        Next
        ' The first eight code digits and the remainder are scaled separately and wrapped in the
        ' abg, abh and abi markers, which PASSWORD3 must reproduce.
        P_SW(0) = Trim(Str(Val(Strings.Left(Time_PASSWORD(2), 8)) * TbgWbb))
        P_SW(1) = Trim(Str(Val(Mid(Time_PASSWORD(2), 9)) * TcgWbb))
        Time_PASSWORD(2) = abgTaPw & P_SW(0) & abhTaPw & P_SW(1) & abiTaPw
        ' PASSWORD3 is examined only when PASSWORD1 did not fail, and an empty PASSWORD3 keeps the
        ' current PTypeChk.
        If PTypeChk <> 1 Then
            If PASSWORD3 <> "" Then
                If Strings.Left(PASSWORD3, TcgWbb) = abeTaPw And Strings.Right(PASSWORD3, TdgWbb) = abfTaPw Then
                    P_SW(0) = Mid(PASSWORD3, 6)
                    ' Drops the prefix and the TdgWbb-long suffix, leaving two numbers that must
                    ' be separated by abhTaPw.
                    P_SW(0) = Strings.Left(P_SW(0), Len(P_SW(0)) - TdgWbb)
                    ' Each half is unscaled with its own factors, and the halves are compared in
                    ' swapped order, so PASSWORD3 carries the second Time_PASSWORD(2) number
                    ' first.
                    P_SW(1) = Trim(Str(Val(Strings.Left(P_SW(0), InStr(P_SW(0), abhTaPw) - 1)) / TdgWbb * TcgWbb))
                    P_SW(2) = Trim(Str(Val(Mid(P_SW(0), InStr(P_SW(0), abhTaPw) + 1)) / TegWbb * TbgWbb))
                    If Time_PASSWORD(2) = abgTaPw & P_SW(2) & abhTaPw & P_SW(1) & abiTaPw Then
                        PTypeChk = 759746315
                    Else
                        PTypeChk = 759746300
                    End If
                Else
                    PTypeChk = 759746300
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Does work only when one of the two checkboxes is ticked and SetugoKekkaKeisanCHK is False,
    ''' and this method does not set that flag itself.
    ''' </summary>
    Private Sub SetugoItiran()

        If Check平面図金物.Checked = False And Check金物一覧表.Checked = False Then Exit Sub

        If SetugoKekkaKeisanCHK = False Then
            ' Clears all nine arrays over indices 0 to 52 in both dimensions before the five
            ' calculation routines run in the order shown.
            For I_loop1 As Integer = 0 To 52
                For J_loop1 As Integer = 0 To 52
                    SetugoKekka1(I_loop1, J_loop1) = ""
                    SetugoKekka2(I_loop1, J_loop1) = ""
                    Hyo3Kekka1(I_loop1, J_loop1) = ""
                    Hyo3Kekka2(I_loop1, J_loop1) = ""
                    ToshiHasira(I_loop1, J_loop1) = ""
                    SumiHashira1(I_loop1, J_loop1) = ""
                    SumiHashira2(I_loop1, J_loop1) = ""
                    SetugoSiyo1(I_loop1, J_loop1) = ""
                    SetugoSiyo2(I_loop1, J_loop1) = ""
                Next
            Next
            Call ZahyoSantei()
            Call XhokoJiku()
            Call YhokoJiku()
            Call NhokoJiku()
            Call KanamonoKAZU()
        End If

    End Sub

    ''' <summary>
    ''' Repeats PasswordCHK14 step for step with the same fields and constants, so both set PTypeChk
    ''' identically for the same inputs, and a change to one needs the same change in the other.
    ''' </summary>
    Private Sub PasswordCHK24()
        If Time_PASSWORD(0) <> Time_PASSWORD(3) Then
            PTypeChk = 1
            Exit Sub
        End If
        Dim P_SW() As String
        Dim strpass As String
        Dim tmpPASSWORD As String
        Dim TempPASSWORD As String
        Dim ChrNum As Integer
        Dim ChrWord As String
        Dim L_Yourl As Integer
        Dim I_loop As Integer

        strpass = ""
        tmpPASSWORD = ""
        TempPASSWORD = ""
        ' The same wrapper check as in PasswordCHK14 applies, and a failure leaves PTypeChk
        ' unchanged.
        If Strings.Left(PASSWORD1, TcgWbb) <> abcTaPw Then Exit Sub
        If Strings.Right(PASSWORD1, TdgWbb) <> abdTaPw Then Exit Sub
        tmpPASSWORD = Mid(PASSWORD1, 6)
        If Strings.Right(tmpPASSWORD, TdgWbb) = abdTaPw AndAlso Strings.Right(tmpPASSWORD, TdgWbb) = abdTaPw Then
            strpass = Strings.Left(tmpPASSWORD, InStr(tmpPASSWORD, abdTaPw) - 1)
            tmpPASSWORD = strpass
            strpass = ""
        End If
        For I_loop = 1 To Len(tmpPASSWORD)
            ChrWord = Mid(tmpPASSWORD, I_loop, 1)
            If ChrWord <> "-" Then strpass = strpass & ChrWord
        Next
        tmpPASSWORD = ""
        TempPASSWORD = ""
        For I_loop = 1 To Len(strpass) Step 2
            tmpPASSWORD = tmpPASSWORD & ChrW(Mid(strpass, I_loop, TegWbb))
        Next
        tmpPASSWORD = Trim(Str(Val(tmpPASSWORD) / TegWbb))
        TempPASSWORD = TempPASSWORD & Mid(tmpPASSWORD, 1, TegWbb)
        TempPASSWORD = TempPASSWORD & Mid(tmpPASSWORD, TcgWbb, TegWbb)
        TempPASSWORD = TempPASSWORD & Mid(tmpPASSWORD, TbgWbb, TegWbb)
        TempPASSWORD = TempPASSWORD & Mid(tmpPASSWORD, TdgWbb, TegWbb)
        If Strings.Right(PASSWORD1, TdgWbb) = abdTaPw Then
            strpass = Trim(Str(Val(TempPASSWORD) - TagWbb))
        End If
        ' Pads to eight digits before the offset reordering, as in PasswordCHK14.
        If Len(strpass) < 8 Then
            For I_loop = 1 To 8 - Len(strpass)
                strpass = "0" & strpass
            Next
        End If
        tmpPASSWORD = ""
        tmpPASSWORD = tmpPASSWORD & Mid(strpass, 1, TegWbb)
        tmpPASSWORD = tmpPASSWORD & Mid(strpass, TbgWbb, TegWbb)
        tmpPASSWORD = tmpPASSWORD & Mid(strpass, TcgWbb, TegWbb)
        tmpPASSWORD = tmpPASSWORD & Mid(strpass, TdgWbb, TegWbb)
        tmpPASSWORD = Trim(Str(Val(tmpPASSWORD) * TdgWbb))
        If Len(tmpPASSWORD) < 8 Then
            For I_loop = 1 To 8 - Len(tmpPASSWORD)
                tmpPASSWORD = "0" & tmpPASSWORD
            Next
        End If
        If (tmpPASSWORD = Time_PASSWORD(0)) And (tmpPASSWORD = Time_PASSWORD(3)) Then
            If Strings.Right(PASSWORD1, 3) = abdTaPw Then PTypeChk = 759746300
        Else
            PTypeChk = 1
        End If
        Time_PASSWORD(2) = ""
        ReDim P_SW(2)
        ' Rebuilds Time_PASSWORD(2) from character codes in the same way, so both routines leave
        ' it in the same form.
        For I_loop = 1 To Len(Time_PASSWORD(0))
            Time_PASSWORD(2) = Time_PASSWORD(2) & Trim(Str(AscW(Mid(Time_PASSWORD(0), I_loop, 1))))
        Next
        P_SW(0) = Trim(Str(Val(Strings.Left(Time_PASSWORD(2), 8)) * TbgWbb))
        P_SW(1) = Trim(Str(Val(Mid(Time_PASSWORD(2), 9)) * TcgWbb))
        Time_PASSWORD(2) = abgTaPw & P_SW(0) & abhTaPw & P_SW(1) & abiTaPw
        If PTypeChk <> 1 Then
            If PASSWORD3 <> "" Then
                If Strings.Left(PASSWORD3, TcgWbb) = abeTaPw And Strings.Right(PASSWORD3, TdgWbb) = abfTaPw Then
                    P_SW(0) = Mid(PASSWORD3, 6)
                    P_SW(0) = Strings.Left(P_SW(0), Len(P_SW(0)) - TdgWbb)
                    ' PASSWORD3 again supplies its halves in swapped order against
                    ' Time_PASSWORD(2).
                    P_SW(1) = Trim(Str(Val(Strings.Left(P_SW(0), InStr(P_SW(0), abhTaPw) - 1)) / TdgWbb * TcgWbb))
                    P_SW(2) = Trim(Str(Val(Mid(P_SW(0), InStr(P_SW(0), abhTaPw) + 1)) / TegWbb * TbgWbb))
                    If Time_PASSWORD(2) = abgTaPw & P_SW(2) & abhTaPw & P_SW(1) & abiTaPw Then
                        PTypeChk = 759746315
                    Else
                        PTypeChk = 759746300
                    End If
                Else
                    PTypeChk = 759746300
                End If
            End If
        End If
    End Sub

End Class
