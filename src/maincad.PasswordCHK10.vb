Imports System.Security.Cryptography
Imports System.Text
Imports VB = Microsoft.VisualBasic
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks PASSWORD1 against the two time-code slots Time_PASSWORD(0) and Time_PASSWORD(3). If
    ''' that check does not fail, it also checks PASSWORD3 against a string rebuilt into
    ''' Time_PASSWORD(2). The verdict goes into PTypeChk: 1 marks a failed first check, and
    ''' 759746315 needs PASSWORD3 to match as well.
    ''' </summary>
    Private Sub PasswordCHK10()
        '*****************************************************************

        Dim VL1 As String
        Dim VL2 As String
        Dim VL3 As String
        Dim Time_idx As Integer
        Dim Time_VL7() As String

        'パスワードチェック
        If Time_PASSWORD(0) <> Time_PASSWORD(3) Then
            ' Slots that differ fail at once, before PASSWORD1 is read.
            PTypeChk = 1
            Exit Sub
        End If

        VL3 = ""
        VL1 = ""
        VL2 = ""

        ' A wrong prefix or suffix exits with PTypeChk and Time_PASSWORD(2) left as they were.
        If Strings.Left(PASSWORD1, TcgWbb) <> abcTaPw Then Exit Sub
        If Strings.Right(PASSWORD1, TdgWbb) <> abdTaPw Then Exit Sub

        VL1 = Mid(PASSWORD1, 4 + 2)

        If Strings.Right(VL1, TdgWbb) = abdTaPw AndAlso Strings.Right(VL1, TdgWbb) = abdTaPw Then
            ' The text is cut at the first abdTaPw, so an earlier occurrence of it cuts off more
            ' than the suffix.
            VL3 = Strings.Left(VL1, InStr(VL1, abdTaPw) - 1)
            VL1 = VL3
            VL3 = ""
        End If

        For Time_idx = 1 To Len(VL1)
            VL2 = Mid(VL1, Time_idx, 1)
            If VL2 <> "-" Then VL3 = VL3 & VL2
        Next Time_idx
        VL1 = ""

        VL2 = ""
        For Time_idx = 1 To Len(VL3) Step 2
            ' Groups start at every second position and hold TegWbb characters; each group is read
            ' as a number and becomes one character with that code.
            VL1 = VL1 & ChrW(Mid(VL3, Time_idx, TegWbb))
        Next Time_idx

        ' Str writes a leading space for non-negative values, which Trim removes. A quotient that
        ' is not whole keeps its decimal point, which the picks below then read like a digit.
        VL1 = Trim(Str(Val(VL1) / TegWbb))

        VL2 = VL2 & Mid(VL1, 1, TegWbb)
        VL2 = VL2 & Mid(VL1, TcgWbb, TegWbb)
        VL2 = VL2 & Mid(VL1, TbgWbb, TegWbb)
        VL2 = VL2 & Mid(VL1, TdgWbb, TegWbb)

        ' The earlier suffix exit means this condition always holds here, so VL3 is always set.
        If Strings.Right(PASSWORD1, TdgWbb) = abdTaPw Then VL3 = Trim(Str(Val(VL2) - TagWbb))

        ' Padding keeps the fixed-position picks below on the same slots, e.g. "1234" becomes
        ' "00001234".
        If Len(VL3) < 8 Then
            For Time_idx = 1 To 8 - Len(VL3)
                VL3 = "0" & VL3
            Next Time_idx
        End If

        VL1 = ""
        ' These are the same picks as above, with the second and third positions swapped.
        VL1 = VL1 & Mid(VL3, 1, TegWbb)
        VL1 = VL1 & Mid(VL3, TbgWbb, TegWbb)
        VL1 = VL1 & Mid(VL3, TcgWbb, TegWbb)
        VL1 = VL1 & Mid(VL3, TdgWbb, TegWbb)
        VL1 = Trim(Str(Val(VL1) * TdgWbb))

        If Len(VL1) < 8 Then
            For Time_idx = 1 To 8 - Len(VL1)
                VL1 = "0" & VL1
            Next Time_idx
        End If

        ' Both slots must equal the result. 759746300 also needs the last three characters to
        ' equal abdTaPw; otherwise PTypeChk keeps its earlier value.
        If VL1 = Time_PASSWORD(0) And VL1 = Time_PASSWORD(3) Then
            If Strings.Right(PASSWORD1, 3) = abdTaPw Then PTypeChk = 759746300
        Else
            PTypeChk = 1
        End If

        '---------
        Time_PASSWORD(2) = ""
        ReDim Time_VL7(2)
        For Time_idx = 1 To Len(Time_PASSWORD(0))
            ' Each character is replaced by its decimal code, e.g. "12" becomes "4950".
            Time_PASSWORD(2) = Time_PASSWORD(2) & Trim(Str(AscW(Mid(Time_PASSWORD(0), Time_idx, 1))))
        Next Time_idx

        Time_VL7(0) = Trim(Str(Val(Strings.Left(Time_PASSWORD(2), 8)) * TbgWbb))
        Time_VL7(1) = Trim(Str(Val(Mid(Time_PASSWORD(2), 9)) * TcgWbb))

        Time_PASSWORD(2) = abgTaPw & Time_VL7(0) & abhTaPw & Time_VL7(1) & abiTaPw
        '---------
        If PTypeChk <> 1 Then
            ' An empty PASSWORD3 keeps the verdict of the first check.
            If PASSWORD3 = "" Then Exit Sub
            If Strings.Left(PASSWORD3, TcgWbb) = abeTaPw And Strings.Right(PASSWORD3, TdgWbb) = abfTaPw Then
                Time_VL7(0) = Mid(PASSWORD3, 4 + 2)
                ' This drops the first five and the last TdgWbb characters.
                Time_VL7(0) = Strings.Left(Time_VL7(0), Len(Time_VL7(0)) - TdgWbb)

                ' If abhTaPw is absent, InStr gives 0 and Left throws on a length of -1.
                Time_VL7(1) = Trim(Str(Val(Strings.Left(Time_VL7(0), InStr(Time_VL7(0), abhTaPw) - 1)) / TdgWbb * TcgWbb))
                Time_VL7(2) = Trim(Str(Val(Mid(Time_VL7(0), InStr(Time_VL7(0), abhTaPw) + 1)) / TegWbb * TbgWbb))

                ' The halves are compared crosswise: the part after abhTaPw must match the first
                ' built part.
                If Time_PASSWORD(2) = abgTaPw & Time_VL7(2) & abhTaPw & Time_VL7(1) & abiTaPw Then
                    PTypeChk = 759746315
                Else
                    PTypeChk = 759746300
                End If
            Else
                PTypeChk = 759746300
            End If
        End If

    End Sub

    '****************************
    '文字列(暗号文)の復号化
    '****************************
    Private Sub MojiD()
        ' Each call decodes abfTaPw again in place. Text that is not valid Base64 makes
        ' FromBase64String throw FormatException. Inside this method, the local Val hides the Val
        ' function.
        Dim str As String
        Dim Val As Byte()
        str = abfTaPw
        Val = Convert.FromBase64String(str)
        abfTaPw = Encoding.UTF8.GetString(Val)
    End Sub

End Class
