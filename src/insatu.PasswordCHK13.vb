Partial Public Class insatu
    Inherits Form

    Private Sub PasswordCHK13()
        Dim a() As String
        Dim i As Integer
        Dim P1 As String = ""
        Dim P2 As String = ""
        Dim p3 As String = ""
        ' Returning here skips the rebuild of Time_PASSWORD(2) further down, so it keeps whatever
        ' value it held before the call.
        If Time_PASSWORD(0) <> Time_PASSWORD(3) Then
            PTypeChk = 1
            Exit Sub
        End If
        ' A failed prefix or suffix check returns without assigning PTypeChk, so the value from
        ' before the call stands.
        If Strings.Left(PASSWORD1, TcgWbb) <> abcTaPw Then Exit Sub
        If Strings.Right(PASSWORD1, TdgWbb) <> abdTaPw Then Exit Sub
        ' InStr finds the first occurrence of abdTaPw, so anything from an earlier match onward is
        ' cut off, not only the trailing suffix.
        P2 = Mid(PASSWORD1, 6)
        If Strings.Right(P2, TdgWbb) = abdTaPw Then
            If Strings.Right(P2, TdgWbb) = abdTaPw Then
                P1 = Strings.Left(P2, InStr(P2, abdTaPw) - 1) : P2 = P1
                P1 = ""
            End If
        End If
        For i = 1 To Len(P2)
            p3 = Mid(P2, i, 1)
            If p3 <> "-" Then
                P1 = P1 + p3
            End If
        Next i
        P2 = "" : p3 = ""
        For i = 1 To Len(P1) Step 2
            ' Each slice is converted implicitly to an integer character code, so a non-numeric
            ' slice throws instead of being skipped.
            P2 = P2 + ChrW(Mid(P1, i, TegWbb))
        Next i
        ' Str puts a leading space before non-negative numbers, and Trim removes it before the
        ' fixed Mid offsets read the digits.
        P2 = Trim(Str(Val(P2) / TegWbb))
        p3 = p3 + Mid(P2, 1, TegWbb)
        p3 = p3 + Mid(P2, TcgWbb, TegWbb)
        p3 = p3 + Mid(P2, TbgWbb, TegWbb)
        p3 = p3 + Mid(P2, TdgWbb, TegWbb)
        If Strings.Right(PASSWORD1, TdgWbb) = abdTaPw Then
            P1 = Trim(Str(Val(p3) - TagWbb))
        End If
        ' Padding only lengthens short values; a value longer than 8 digits stays as it is.
        If Len(P1) < 8 Then
            For i = 1 To 8 - Len(P1)
                P1 = "0" + P1
            Next i
        End If
        P2 = ""
        P2 = P2 + Mid(P1, 1, TegWbb)
        P2 = P2 + Mid(P1, TbgWbb, TegWbb)
        P2 = P2 + Mid(P1, TcgWbb, TegWbb)
        P2 = P2 + Mid(P1, TdgWbb, TegWbb)
        P2 = Trim(Str(Val(P2) * TdgWbb))
        If Len(P2) < 8 Then
            For i = 1 To 8 - Len(P2) : P2 = "0" + P2 : Next i
        End If
        ' On a match whose last three characters differ from abdTaPw, PTypeChk keeps its earlier
        ' value.
        If P2 = Time_PASSWORD(0) And P2 = Time_PASSWORD(3) Then
            If Strings.Right(PASSWORD1, 3) = abdTaPw Then
                PTypeChk = 759746300
            End If
        Else
            PTypeChk = 1
        End If
        Time_PASSWORD(2) = ""
        ReDim a(2)
        ' Each character's decimal code is appended, so "AB" gives "6566".
        For i = 1 To Len(Time_PASSWORD(0))
            Time_PASSWORD(2) = Time_PASSWORD(2) & Trim(Str(AscW(Mid(Time_PASSWORD(0), i, 1))))
        Next i
        a(0) = Trim(Str(Val(Strings.Left(Time_PASSWORD(2), 8)) * TbgWbb)) : a(1) = Trim(Str(Val(Mid(Time_PASSWORD(2), 9)) * TcgWbb))
        Time_PASSWORD(2) = abgTaPw + a(0) + abhTaPw + a(1) + abiTaPw
        ' A locked result still gets the rebuilt Time_PASSWORD(2).
        If PTypeChk = 1 Then Exit Sub
        If PASSWORD3 = "" Then Exit Sub
        If Strings.Left(PASSWORD3, TcgWbb) = abeTaPw And Strings.Right(PASSWORD3, TdgWbb) = abfTaPw Then
            a(0) = Mid(PASSWORD3, 6)
            a(0) = Strings.Left(a(0), Len(a(0)) - TdgWbb)
            ' The value is split at the first abhTaPw, and each half is rescaled by its own pair
            ' of factors.
            a(1) = Trim(Str(Val(Strings.Left(a(0), InStr(a(0), abhTaPw) - 1)) / TdgWbb * TcgWbb))
            a(2) = Trim(Str(Val(Mid(a(0), InStr(a(0), abhTaPw) + 1)) / TegWbb * TbgWbb))
            If Time_PASSWORD(2) = abgTaPw + a(2) + abhTaPw + a(1) + abiTaPw Then
                PTypeChk = 759746315
            Else
                PTypeChk = 759746300
            End If
        Else
            PTypeChk = 759746300
        End If
    End Sub
End Class
