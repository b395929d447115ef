Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks PASSWORD1 against Time_PASSWORD(0) and then, if that passes, checks PASSWORD3 against
    ''' a value built from Time_PASSWORD(0). The result goes in PTypeChk, where 1 marks a failure.
    ''' </summary>
    Private Sub PasswordCHK19()
        Dim tmp() As String

        ' Both stored time values must match before any decoding happens.
        If Time_PASSWORD(0) <> Time_PASSWORD(3) Then
            PTypeChk = 1
            Exit Sub
        End If

        Dim A As String
        Dim B As String
        Dim tegw As String
        Dim NonNumber As String
        Dim X As Integer

        '重複を避けるための宣言
        A = ""
        B = ""

        tegw = ""

        ' An early exit here leaves PTypeChk unchanged.
        If Strings.Left(PASSWORD1, TcgWbb) <> abcTaPw Then Exit Sub


        If Strings.Right(PASSWORD1, TdgWbb) <> abdTaPw Then Exit Sub


        B = Mid(PASSWORD1, 6)

        '途中に非数字があれば、消す
        If Strings.Right(B, TdgWbb) = abdTaPw AndAlso Strings.Right(B, TdgWbb) = abdTaPw Then
            ' Keeps only the text before the first abdTaPw, so the suffix is dropped.
            A = Strings.Left(B, InStr(B, abdTaPw) - 1)
            B = A
            A = ""
        End If

        ' Removes every "-" separator, leaving the body in A.
        For X = 1 To Len(B)
            NonNumber = Mid(B, X, 1)
            '非数字だけ消す
            If NonNumber = "-" Then
            Else
                A = A + NonNumber
            End If
        Next X


        B = ""
        tegw = ""
        ' Each TegWbb-wide slice, taken at every second position, is converted to a number and
        ' then to the character with that code.
        For X = 1 To Len(A) Step 2
            '不明
            B = B & ChrW(Mid(A, X, TegWbb))
        Next X

        ' Str$ puts a leading space before positive numbers, and Trim$ removes it.
        B = Trim$(Str$(Val(B) / TegWbb))


        tegw = tegw + Mid(B, 1, TegWbb)
        tegw = tegw + Mid(B, TcgWbb, TegWbb)
        tegw = tegw + Mid(B, TbgWbb, TegWbb)
        tegw = tegw + Mid(B, TdgWbb, TegWbb)

        '引いて
        If Strings.Right(PASSWORD1, TdgWbb) = abdTaPw Then
            A = Trim$(Str$(Val(tegw) - TagWbb))
        End If

        ' Pads with zeros to 8 characters so the fixed slice positions below still apply; for
        ' example, "12345" becomes "00012345".
        If Len(A) < 8 Then
            For X = 1 To 8 - Len(A)
                A = "0" & A
            Next X
        End If

        B = ""
        ' Puts back the slices in the order 1, TbgWbb, TcgWbb, TdgWbb, which swaps the middle two
        ' compared with the picking order above.
        B = B + Mid(A, 1, TegWbb)
        B = B + Mid(A, TbgWbb, TegWbb)
        B = B + Mid(A, TcgWbb, TegWbb)
        B = B + Mid(A, TdgWbb, TegWbb)

        B = Trim$(Str$(Val(B) * TdgWbb))

        If Len(B) < 8 Then
            For X = 1 To 8 - Len(B)
                B = "0" & B
            Next X
        End If

        ' On a match, PTypeChk is set only if the last three characters equal abdTaPw.
        If B = Time_PASSWORD(0) And B = Time_PASSWORD(3) Then
            If Strings.Right(PASSWORD1, 3) = abdTaPw Then
                PTypeChk = 759746300
            End If
        Else
            PTypeChk = 1
        End If


        Time_PASSWORD(2) = ""

        ReDim tmp(2)

        ' Joins the decimal character codes of Time_PASSWORD(0), then splits the result after 8
        ' digits and scales each part.
        For X = 1 To Len(Time_PASSWORD(0))
            Time_PASSWORD(2) = Time_PASSWORD(2) & Trim$(Str$(AscW(Mid$(Time_PASSWORD(0), X, 1))))
        Next X

        tmp(0) = Trim$(Str$(Val(Strings.Left(Time_PASSWORD(2), 8)) * TbgWbb))
        tmp(1) = Trim$(Str$(Val(Mid$(Time_PASSWORD(2), 9)) * TcgWbb))

        Time_PASSWORD(2) = abgTaPw + tmp(0) + abhTaPw + tmp(1) + abiTaPw


        ' PASSWORD3 is checked only when the first check did not fail; if PASSWORD3 is empty, the
        ' code exits and keeps the earlier value.
        If PTypeChk <> 1 Then

            If PASSWORD3 = "" Then Exit Sub


            If Strings.Left(PASSWORD3, TcgWbb) = abeTaPw And Strings.Right(PASSWORD3, TdgWbb) = abfTaPw Then
                tmp(0) = Mid(PASSWORD3, 6)
                tmp(0) = Strings.Left(tmp(0), Len(tmp(0)) - TdgWbb)

                tmp(1) = Trim$(Str$(Val(Strings.Left(tmp(0), InStr(tmp(0), abhTaPw) - 1)) / TdgWbb * TcgWbb))
                tmp(2) = Trim$(Str$(Val(Mid(tmp(0), InStr(tmp(0), abhTaPw) + 1)) / TegWbb * TbgWbb))

                If Time_PASSWORD(2) = abgTaPw & tmp(2) & abhTaPw & tmp(1) & abiTaPw Then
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
