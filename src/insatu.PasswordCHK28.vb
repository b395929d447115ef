' Checks license-style password strings against shared time-based values and sets up a flipped,
' centred drawing coordinate system for printing. PasswordCHK28 and PasswordCHK27 carry the same
' steps. Each reads the class fields PASSWORD1, PASSWORD3 and Time_PASSWORD, and reports only
' through PTypeChk and Time_PASSWORD(2), so Time_PASSWORD(0) and (3) must be filled before either
' is called. The two Graphics routines change only the transform of the Graphics passed in, then
' pause and pump window messages.
Partial Public Class insatu
    Inherits Form



    ''' <summary>
    ''' Decodes PASSWORD1 into an 8-digit string and matches it against Time_PASSWORD(0) and (3). If
    ''' that stage does not fail, it then checks PASSWORD3 against a value built from
    ''' Time_PASSWORD(0).
    ''' </summary>
    Private Sub PasswordCHK28()

        ' If the two time entries differ, it fails with PTypeChk = 1 before any decoding, and
        ' Time_PASSWORD(2) is left as it was.
        If Time_PASSWORD(0) <> Time_PASSWORD(3) Then
            PTypeChk = 1
            Exit Sub
        End If

        Dim PASsetu() As String
        Dim DI As Integer
        Dim sp As String
        Dim Pasw1 As String
        Dim Pasw2 As String
        Dim Pasw3 As String

        Pasw2 = ""
        Pasw1 = ""
        Pasw3 = ""

        ' A wrong prefix or suffix returns without touching PTypeChk, so the caller sees whatever
        ' value it held before.
        If Strings.Left(PASSWORD1, TcgWbb) <> abcTaPw Then
            Exit Sub
        End If
        If Strings.Right(PASSWORD1, TdgWbb) <> abdTaPw Then
            Exit Sub
        End If
        ' Always drops the first five characters, whatever TcgWbb is.
        Pasw1 = Mid$(PASSWORD1, 6)

        If Strings.Right(Pasw1, TdgWbb) = abdTaPw Then
            If Strings.Right(Pasw1, TdgWbb) = abdTaPw Then
                ' InStr finds the first occurrence of abdTaPw, so text is cut there even if the
                ' marker also appears before the real suffix.
                Pasw2 = Strings.Left(Pasw1, InStr(Pasw1, abdTaPw) - 1)
                Pasw1 = Pasw2
                Pasw2 = ""
            End If
        End If

        ' Removes every "-", e.g. "12-34" becomes "1234".
        For DI = 1 To Len(Pasw1)
            sp = Mid(Pasw1, DI, 1)
            If sp <> "-" Then
                Pasw2 = Pasw2 & sp
            End If
        Next

        Pasw1 = ""
        Pasw3 = ""
        ' Advances two characters at a time, taking TegWbb characters at each step as a numeric
        ' character code for ChrW. A non-numeric chunk fails the implicit string-to-Integer
        ' conversion.
        For DI = 1 To Len(Pasw2) Step 2
            Pasw1 = Pasw1 + ChrW(Mid(Pasw2, DI, TegWbb))
        Next
        ' Str puts a leading space before positive numbers, which Trim removes. A fractional
        ' quotient keeps its decimal point, and that point can end up in the sliced pieces.
        Pasw1 = Trim(Str(Val(Pasw1) / TegWbb))
        Pasw3 = Pasw3 & Mid(Pasw1, 1, TegWbb)
        Pasw3 = Pasw3 & Mid(Pasw1, TcgWbb, TegWbb)
        Pasw3 = Pasw3 & Mid(Pasw1, TbgWbb, TegWbb)
        Pasw3 = Pasw3 & Mid(Pasw1, TdgWbb, TegWbb)

        If Strings.Right(PASSWORD1, TdgWbb) = abdTaPw Then
            Pasw2 = Trim(Str(Val(Pasw3) - TagWbb))
        End If

        ' Left-pads with zeros to 8 characters, e.g. "1234" becomes "00001234". Longer strings are
        ' kept as they are.
        If Len(Pasw2) < 8 Then
            For DI = 1 To 8 - Len(Pasw2)
                Pasw2 = "0" + Pasw2
            Next
        End If

        ' The pieces are taken in the order 1, TbgWbb, TcgWbb, TdgWbb, which differs from the
        ' order used for Pasw3 above.
        Pasw1 = "" : Pasw1 = Pasw1 & Mid(Pasw2, 1, TegWbb)
        Pasw1 = Pasw1 & Mid(Pasw2, TbgWbb, TegWbb)
        Pasw1 = Pasw1 & Mid(Pasw2, TcgWbb, TegWbb)
        Pasw1 = Pasw1 & Mid(Pasw2, TdgWbb, TegWbb)
        Pasw1 = Trim(Str(Val(Pasw1) * TdgWbb))

        If Len(Pasw1) < 8 Then
            For DI = 1 To 8 - Len(Pasw1)
                Pasw1 = "0" + Pasw1
            Next
        End If

        ' On a match, PTypeChk is set only when the last 3 characters equal abdTaPw; otherwise it
        ' keeps its prior value.
        If Pasw1 = Time_PASSWORD(0) And Pasw1 = Time_PASSWORD(3) Then
            If Strings.Right(PASSWORD1, 3) = abdTaPw Then
                PTypeChk = 759746300
            End If
        Else
            PTypeChk = 1
        End If

        Time_PASSWORD(2) = ""
        ReDim PASsetu(2)
        ' Joins the decimal character codes of Time_PASSWORD(0), e.g. "12" gives "4950".
        For DI = 1 To Len(Time_PASSWORD(0))
            Time_PASSWORD(2) = Time_PASSWORD(2) & Trim(Str(AscW(Mid$(Time_PASSWORD(0), DI, 1))))
        Next
        ' The first 8 digits are scaled by TbgWbb and the rest by TcgWbb, then wrapped in the abg,
        ' abh and abi markers.
        PASsetu(0) = Trim(Str(Val(Strings.Left$(Time_PASSWORD(2), 8)) * TbgWbb))
        PASsetu(1) = Trim(Str(Val(Mid$(Time_PASSWORD(2), 9)) * TcgWbb))

        Time_PASSWORD(2) = abgTaPw & PASsetu(0) & abhTaPw & PASsetu(1) & abiTaPw

        If PTypeChk <> 1 Then

            ' An empty PASSWORD3 keeps the result of the first stage.
            If PASSWORD3 = "" Then
                Exit Sub
            End If

            If Strings.Left(PASSWORD3, TcgWbb) = abeTaPw _
                And Strings.Right(PASSWORD3, TdgWbb) = abfTaPw Then
                ' Strips five leading characters and TdgWbb trailing characters, then splits at
                ' the first abhTaPw. If the marker is absent, InStr returns 0 and Left receives
                ' -1, which raises an ArgumentException.
                PASsetu(0) = Mid$(PASSWORD3, 6)
                PASsetu(0) = Strings.Left(PASsetu(0), Len(PASsetu(0)) - TdgWbb)
                PASsetu(1) = Trim(Str(Val(Strings.Left(PASsetu(0), InStr(PASsetu(0), abhTaPw) - 1)) / TdgWbb * TcgWbb))
                PASsetu(2) = Trim(Str(Val(Mid$(PASsetu(0), InStr(PASsetu(0), abhTaPw) + 1)) / TegWbb * TbgWbb))

                ' The decoded halves are compared in swapped order: PASsetu(2) first, then
                ' PASsetu(1).
                If Time_PASSWORD(2) = abgTaPw & PASsetu(2) & abhTaPw & PASsetu(1) & abiTaPw Then
                    PTypeChk = 759746315
                Else
                    PTypeChk = 759746300
                End If
            Else
                PTypeChk = 759746300
            End If
        End If

    End Sub


    ''' <summary>
    ''' Scales by 1/GridBairitu and negates Y, so Y grows upward. It then moves the origin by half
    ''' the page size, with a vertical offset chosen by SmollPrint, GridBairituChk and
    ''' SyuturyokuHoko. For example, with PrWidth 800 and PrHeight 600, the default branch
    ''' translates by (-400, -267).
    ''' </summary>
    Private Sub グリッド作図取止(g As Graphics)
        g.ScaleTransform(1 / GridBairitu, -1 / GridBairitu)
        If SmollPrint = 1 And GridBairituChk = True Then
            If SyuturyokuHoko = 1 Then
                g.TranslateTransform((0 - PrWidth) / 2, (0 - PrHeight) / 2 + 74)
            Else
                g.TranslateTransform((0 - PrWidth) / 2, (0 - PrHeight) / 2 - 46)
            End If
        Else
            g.TranslateTransform((0 - PrWidth) / 2, (0 - PrHeight) / 2 + 33)
        End If
        ' Blocks the calling thread for 100 ms, then lets pending window messages run.
        System.Threading.Thread.Sleep(100)
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Same steps as PasswordCHK28, line for line, so a change to one must be copied to the other
    ''' or their results will diverge.
    ''' </summary>
    Private Sub PasswordCHK27()

        If Time_PASSWORD(0) <> Time_PASSWORD(3) Then
            PTypeChk = 1
            Exit Sub
        End If

        Dim PASsetu() As String
        Dim DI As Integer
        Dim sp As String
        Dim Pasw1 As String
        Dim Pasw2 As String
        Dim Pasw3 As String

        Pasw2 = ""
        Pasw1 = ""
        Pasw3 = ""

        If Strings.Left(PASSWORD1, TcgWbb) <> abcTaPw Then
            Exit Sub
        End If
        If Strings.Right(PASSWORD1, TdgWbb) <> abdTaPw Then
            Exit Sub
        End If
        Pasw1 = Mid$(PASSWORD1, 6)

        If Strings.Right(Pasw1, TdgWbb) = abdTaPw Then
            If Strings.Right(Pasw1, TdgWbb) = abdTaPw Then
                Pasw2 = Strings.Left(Pasw1, InStr(Pasw1, abdTaPw) - 1)
                Pasw1 = Pasw2
                Pasw2 = ""
            End If
        End If

        For DI = 1 To Len(Pasw1)
            sp = Mid(Pasw1, DI, 1)
            If sp <> "-" Then
                Pasw2 = Pasw2 & sp
            End If
        Next

        Pasw1 = ""
        Pasw3 = ""
        For DI = 1 To Len(Pasw2) Step 2
            Pasw1 = Pasw1 + ChrW(Mid(Pasw2, DI, TegWbb))
        Next
        Pasw1 = Trim(Str(Val(Pasw1) / TegWbb))
        Pasw3 = Pasw3 & Mid(Pasw1, 1, TegWbb)
        Pasw3 = Pasw3 & Mid(Pasw1, TcgWbb, TegWbb)
        Pasw3 = Pasw3 & Mid(Pasw1, TbgWbb, TegWbb)
        Pasw3 = Pasw3 & Mid(Pasw1, TdgWbb, TegWbb)

        If Strings.Right(PASSWORD1, TdgWbb) = abdTaPw Then
            Pasw2 = Trim(Str(Val(Pasw3) - TagWbb))
        End If

        If Len(Pasw2) < 8 Then
            For DI = 1 To 8 - Len(Pasw2)
                Pasw2 = "0" + Pasw2
            Next
        End If

        Pasw1 = "" : Pasw1 = Pasw1 & Mid(Pasw2, 1, TegWbb)
        Pasw1 = Pasw1 & Mid(Pasw2, TbgWbb, TegWbb)
        Pasw1 = Pasw1 & Mid(Pasw2, TcgWbb, TegWbb)
        Pasw1 = Pasw1 & Mid(Pasw2, TdgWbb, TegWbb)
        Pasw1 = Trim(Str(Val(Pasw1) * TdgWbb))

        If Len(Pasw1) < 8 Then
            For DI = 1 To 8 - Len(Pasw1)
                Pasw1 = "0" + Pasw1
            Next
        End If

        If Pasw1 = Time_PASSWORD(0) And Pasw1 = Time_PASSWORD(3) Then
            If Strings.Right(PASSWORD1, 3) = abdTaPw Then
                PTypeChk = 759746300
            End If
        Else
            PTypeChk = 1
        End If

        Time_PASSWORD(2) = ""
        ReDim PASsetu(2)
        For DI = 1 To Len(Time_PASSWORD(0))
            Time_PASSWORD(2) = Time_PASSWORD(2) & Trim(Str(AscW(Mid$(Time_PASSWORD(0), DI, 1))))
        Next
        PASsetu(0) = Trim(Str(Val(Strings.Left$(Time_PASSWORD(2), 8)) * TbgWbb))
        PASsetu(1) = Trim(Str(Val(Mid$(Time_PASSWORD(2), 9)) * TcgWbb))

        Time_PASSWORD(2) = abgTaPw & PASsetu(0) & abhTaPw & PASsetu(1) & abiTaPw

        If PTypeChk <> 1 Then

            If PASSWORD3 = "" Then
                Exit Sub
            End If

            If Strings.Left(PASSWORD3, TcgWbb) = abeTaPw _
                And Strings.Right(PASSWORD3, TdgWbb) = abfTaPw Then
                PASsetu(0) = Mid$(PASSWORD3, 6)
                PASsetu(0) = Strings.Left(PASsetu(0), Len(PASsetu(0)) - TdgWbb)
                PASsetu(1) = Trim(Str(Val(Strings.Left(PASsetu(0), InStr(PASsetu(0), abhTaPw) - 1)) / TdgWbb * TcgWbb))
                PASsetu(2) = Trim(Str(Val(Mid$(PASsetu(0), InStr(PASsetu(0), abhTaPw) + 1)) / TegWbb * TbgWbb))

                If Time_PASSWORD(2) = abgTaPw & PASsetu(2) & abhTaPw & PASsetu(1) & abiTaPw Then
                    PTypeChk = 759746315
                Else
                    PTypeChk = 759746300
                End If
            Else
                PTypeChk = 759746300
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same transform with a fixed -13 offset; with PrHeight 600 the Y translation is -313.
    ''' </summary>
    Private Sub グリッド作図Ａ３取止(g As Graphics)
        g.ScaleTransform(1 / GridBairitu, -1 / GridBairitu)
        g.TranslateTransform((0 - PrWidth) / 2, (0 - PrHeight) / 2 - 13)
        System.Threading.Thread.Sleep(100)
        Application.DoEvents()
    End Sub
End Class
