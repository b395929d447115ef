' Checks the unlock string in PASSWORD1 against Time_PASSWORD and sets PTypeChk to 1 on failure or
' to one of two larger codes on success. The first stage removes PASSWORD1's markers and dashes,
' turns its digits into characters, then rescales, reorders and zero-pads the resulting number to
' eight characters before comparing it. The second stage builds an expected string in
' Time_PASSWORD(2) from the character codes of Time_PASSWORD(0). When the first stage passed, it
' compares that string with a value derived from PASSWORD3 to choose the higher code.
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Runtime.CompilerServices


Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    Private Sub PasswordCHK15()
        Dim d As String
        Dim t As Integer

        ' Time_PASSWORD(0) and (3) must agree before any decoding; otherwise PTypeChk becomes 1
        ' and Time_PASSWORD(2) is left unchanged.
        If Time_PASSWORD(0) <> Time_PASSWORD(3) Then
            PTypeChk = 1
            Exit Sub
        End If

        Dim PCODE, UnLockCode, Passcord1 As String
        PCODE = ""
        UnLockCode = ""
        Passcord1 = ""
        ' A mismatch in either marker jumps past both stages, so PTypeChk and Time_PASSWORD(2)
        ' keep their previous values.
        If Strings.Left(PASSWORD1, TcgWbb) <> abcTaPw Then GoTo CHK15EXT
        If Strings.Right(PASSWORD1, TdgWbb) <> abdTaPw Then GoTo CHK15EXT
        UnLockCode = Mid(PASSWORD1, 6)
        ' Both conditions are the same test; when it holds, everything from the first abdTaPw
        ' onward is cut off.
        If Strings.Right(UnLockCode, TdgWbb) = abdTaPw AndAlso Strings.Right(UnLockCode, TdgWbb) = abdTaPw Then
            PCODE = Strings.Left(UnLockCode, InStr(UnLockCode, abdTaPw) - 1)
            UnLockCode = PCODE
            PCODE = ""
        End If
        For t = 1 To Len(UnLockCode)
            d = Mid(UnLockCode, t, 1)
            If d <> "-" Then PCODE += d
        Next t
        UnLockCode = ""
        Passcord1 = ""
        ' Steps two characters at a time, reads TegWbb characters at each position as a number and
        ' appends the character with that code; a non-numeric slice makes CInt throw.
        For t = 1 To Len(PCODE) Step 2
            UnLockCode += ChrW(CInt(Mid(PCODE, t, TegWbb)))
        Next t
        ' Str puts a leading space before non-negative numbers, so Trim is needed before slicing
        ' by position.
        UnLockCode = Trim(Str(Val(UnLockCode) / TegWbb))
        ' Rebuilds the number from four slices taken in the order of the start positions 1,
        ' TcgWbb, TbgWbb and TdgWbb.
        Passcord1 += Mid(UnLockCode, 1, TegWbb)
        Passcord1 += Mid(UnLockCode, TcgWbb, TegWbb)
        Passcord1 += Mid(UnLockCode, TbgWbb, TegWbb)
        Passcord1 += Mid(UnLockCode, TdgWbb, TegWbb)
        If Strings.Right(PASSWORD1, TdgWbb) = abdTaPw Then
            PCODE = Trim(Str(Val(Passcord1) - TagWbb))
        End If
        ' Left-pads to eight characters, e.g. "12345" becomes "00012345"; longer values stay as
        ' they are.
        If Len(PCODE) < 8 Then
            For t = 1 To 8 - Len(PCODE)
                PCODE = "0" + PCODE
            Next t
        End If
        UnLockCode = ""
        UnLockCode += Mid(PCODE, 1, TegWbb)
        UnLockCode += Mid(PCODE, TbgWbb, TegWbb)
        UnLockCode += Mid(PCODE, TcgWbb, TegWbb)
        UnLockCode += Mid(PCODE, TdgWbb, TegWbb)
        UnLockCode = Trim(Str(Val(UnLockCode) * TdgWbb))
        If Len(UnLockCode) < 8 Then
            For t = 1 To 8 - Len(UnLockCode)
                UnLockCode = "0" + UnLockCode
            Next t
        End If
        If UnLockCode = Time_PASSWORD(0) And UnLockCode = Time_PASSWORD(3) Then
            ' On a match, PTypeChk changes only if the last three characters equal abdTaPw;
            ' otherwise it keeps its earlier value.
            If Strings.Right(PASSWORD1, 3) = abdTaPw Then PTypeChk = 759746300
        Else
            PTypeChk = 1
        End If
PASSWORD15:
        Time_PASSWORD(2) = ""
        Dim qqq3(2) As String
        ' Concatenates the decimal character codes, e.g. "AB" gives "6566".
        For t = 1 To Len(Time_PASSWORD(0))
            Time_PASSWORD(2) &= Trim(Str(AscW(Mid(Time_PASSWORD(0), t, 1))))
        Next t
        qqq3(0) = Trim(Str(Val(Strings.Left(Time_PASSWORD(2), 8)) * TbgWbb))
        qqq3(1) = Trim(Str(Val(Mid(Time_PASSWORD(2), 9)) * TcgWbb))
        Time_PASSWORD(2) = abgTaPw + qqq3(0) + abhTaPw + qqq3(1) + abiTaPw
        If PTypeChk <> 1 Then
            ' An empty PASSWORD3 keeps the first-stage result.
            If PASSWORD3 = "" Then GoTo PASSWORD15EXT
            If Strings.Left(PASSWORD3, TcgWbb) = abeTaPw And Strings.Right(PASSWORD3, TdgWbb) = abfTaPw Then
                qqq3(0) = Mid(PASSWORD3, 6)
                qqq3(0) = Strings.Left(qqq3(0), Len(qqq3(0)) - TdgWbb)
                ' The two numbers in PASSWORD3, split at abhTaPw, are rescaled and compared in
                ' swapped order; a match gives 759746315, anything else gives 759746300.
                qqq3(1) = Trim(Str(Val(Strings.Left(qqq3(0), InStr(qqq3(0), abhTaPw) - 1)) / TdgWbb * TcgWbb))
                qqq3(2) = Trim(Str(Val(Mid(qqq3(0), InStr(qqq3(0), abhTaPw) + 1)) / TegWbb * TbgWbb))
                If Time_PASSWORD(2) = abgTaPw + qqq3(2) + abhTaPw + qqq3(1) + abiTaPw Then
                    PTypeChk = 759746315
                Else
                    PTypeChk = 759746300
                End If
            Else
                PTypeChk = 759746300
            End If
        End If
PASSWORD15EXT:
CHK15EXT:
    End Sub

End Class
