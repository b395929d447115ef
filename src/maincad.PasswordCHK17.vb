Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the same PASSWORD1 and PASSWORD3 checks as PasswordCHK10, step for step, and leaves its
    ''' verdict in PTypeChk and a rebuilt Time_PASSWORD(2). It differs only in converting code
    ''' groups with CInt and slots with CStr explicitly.
    ''' </summary>
    Friend Sub PasswordCHK17()
        If Time_PASSWORD(0) <> Time_PASSWORD(3) Then
            ' The slot comparison comes before any local is set, so a mismatch skips all further
            ' work.
            PTypeChk = 1
            Exit Sub
        End If
        Dim BUFEE2 As String
        Dim BUFEE3 As String
        Dim BUFEE4 As String
        Dim BUFEE11 As String
        Dim Rstring() As String
        Dim Iasc As Integer

        BUFEE11 = ""
        BUFEE2 = ""
        BUFEE3 = ""

        '密碼1檢查
        If Strings.Left(PASSWORD1, TcgWbb) <> abcTaPw Then
            ' Exiting here leaves PTypeChk untouched.
            Exit Sub
        End If
        If Strings.Right(PASSWORD1, TdgWbb) <> abdTaPw Then
            Exit Sub
        End If

        BUFEE2 = Mid(PASSWORD1, 6)
        If (Strings.Right(BUFEE2, TdgWbb) = abdTaPw) AndAlso (Strings.Right(BUFEE2, TdgWbb) = abdTaPw) Then
            ' Cutting at the first abdTaPw also removes anything after an earlier occurrence of
            ' it.
            BUFEE11 = Strings.Left(BUFEE2, InStr(BUFEE2, abdTaPw) - 1)
            BUFEE2 = BUFEE11
            BUFEE11 = ""
        End If

        For Iasc = 1 To Len(BUFEE2)
            BUFEE4 = Mid(BUFEE2, Iasc, 1)
            ' Dashes are dropped, e.g. "12-34" gives "1234".
            If BUFEE4 <> "-" Then BUFEE11 = BUFEE11 & BUFEE4
        Next Iasc

        BUFEE2 = "" : BUFEE3 = ""
        For Iasc = 1 To Len(BUFEE11) Step 2
            ' CInt throws InvalidCastException on a non-numeric group, and ChrW throws
            ' ArgumentException on a code outside its range.
            BUFEE2 = BUFEE2 & ChrW(CInt(Mid(BUFEE11, Iasc, TegWbb)))
        Next Iasc

        ' Val stops at the first character that cannot belong to a number, so decoded text
        ' starting with a letter yields 0.
        BUFEE2 = Trim(Str((Val(BUFEE2) / TegWbb)))
        BUFEE3 = BUFEE3 & Mid(BUFEE2, 1, TegWbb)
        BUFEE3 = BUFEE3 & Mid(BUFEE2, TcgWbb, TegWbb)
        BUFEE3 = BUFEE3 & Mid(BUFEE2, TbgWbb, TegWbb)
        BUFEE3 = BUFEE3 & Mid(BUFEE2, TdgWbb, TegWbb)

        If Strings.Right(PASSWORD1, TdgWbb) = abdTaPw Then
            ' A value below TagWbb turns negative, and the padding then keeps its minus sign
            ' inside, e.g. "-5" becomes "000000-5".
            BUFEE11 = Trim(Str(Val(BUFEE3) - TagWbb))
        End If

        If Len(BUFEE11) < 8 Then
            For Iasc = 1 To 8 - Len(BUFEE11)
                BUFEE11 = "0" & BUFEE11
            Next Iasc
        End If

        BUFEE2 = ""
        BUFEE2 = BUFEE2 & Mid(BUFEE11, 1, TegWbb)
        BUFEE2 = BUFEE2 & Mid(BUFEE11, TbgWbb, TegWbb)
        BUFEE2 = BUFEE2 & Mid(BUFEE11, TcgWbb, TegWbb)
        BUFEE2 = BUFEE2 & Mid(BUFEE11, TdgWbb, TegWbb)
        ' A product longer than eight digits is not shortened, so it can never equal an
        ' eight-character slot.
        BUFEE2 = Trim(Str(Val(BUFEE2) * TdgWbb))

        If Len(BUFEE2) < 8 Then
            For Iasc = 1 To 8 - Len(BUFEE2)
                BUFEE2 = "0" & BUFEE2
            Next Iasc
        End If


        If (BUFEE2 = Time_PASSWORD(0)) And (BUFEE2 = Time_PASSWORD(3)) Then
            ' This compares three characters, not TdgWbb; on a mismatch PTypeChk keeps its earlier
            ' value.
            If (Strings.Right(PASSWORD1, 3) = abdTaPw) Then PTypeChk = 759746300
        Else
            PTypeChk = 1
        End If


        Time_PASSWORD(2) = ""
        ReDim Rstring(2)
        For Iasc = 1 To Len(Time_PASSWORD(0))
            ' For example, "07" contributes "4855".
            Time_PASSWORD(2) = Time_PASSWORD(2) & Trim(Str(AscW(Mid(CStr(Time_PASSWORD(0)), Iasc, 1))))
        Next Iasc
        ' The first eight code digits are scaled by TbgWbb, and every digit from the ninth on by
        ' TcgWbb.
        Rstring(0) = Trim(Str((Val(Strings.Left(CStr(Time_PASSWORD(2)), 8)) * TbgWbb)))
        Rstring(1) = Trim(Str((Val(Mid(CStr(Time_PASSWORD(2)), 9)) * TcgWbb)))
        Time_PASSWORD(2) = abgTaPw & Rstring(0) & abhTaPw & Rstring(1) & abiTaPw

        ' PASSWORD3 is examined only when the first check did not set 1.
        If PTypeChk <> 1 Then

            '密碼3檢查
            If PASSWORD3 = "" Then Exit Sub
            If (Strings.Left(PASSWORD3, TcgWbb) = abeTaPw) And (Strings.Right(PASSWORD3, TdgWbb) = abfTaPw) Then
                Rstring(0) = Mid(PASSWORD3, 6)
                ' This strips the five leading and TdgWbb trailing characters.
                Rstring(0) = Strings.Left(Rstring(0), Len(Rstring(0)) - TdgWbb)
                Rstring(1) = Trim(Str((Val(Strings.Left(Rstring(0), InStr(Rstring(0), abhTaPw) - 1)) / TdgWbb * TcgWbb)))
                Rstring(2) = Trim(Str((Val(Mid(Rstring(0), InStr(Rstring(0), abhTaPw) + 1)) / TegWbb * TbgWbb)))
                ' The decoded halves are placed in swapped order before comparing.
                If Time_PASSWORD(2) = abgTaPw & Rstring(2) & abhTaPw & Rstring(1) & abiTaPw Then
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
