' Two routines on the maincad form. Pswhenkan rewrites a group of string fields in place, turning
' each string of two-digit numeric codes into text, and stores the numeric value of five of the
' results in matching integer fields. LineSarchDXF looks through one of three tables of line
' segments, chosen by Kaisu, and stores in WorkLine the index of the first segment that lies
' within Gosa of the point (WX, WY).
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each field is rewritten in place, so this must run only once: a second call would read the
    ''' already converted text as two-digit codes again.
    ''' </summary>
    Private Sub Pswhenkan()
        Dim lRetc, ipos As Integer
        Dim kBuf1 As String

        ' Each two-character chunk is read as an integer and turned into the character with that
        ' code, so "6566" becomes "AB". An empty field stays empty because the loop never runs.
        kBuf1 = abcTaPw
        abcTaPw = ""
        lRetc = Len(kBuf1)
        ' If the length is odd, the last chunk is a single character. A chunk that is not numeric
        ' makes CInt throw, which leaves the field partly rebuilt.
        For ipos = 1 To lRetc Step 2
            abcTaPw = abcTaPw & ChrW(CInt(Mid$(kBuf1, ipos, 2)))
        Next ipos

        kBuf1 = abdTaPw
        abdTaPw = ""
        lRetc = Len(kBuf1)
        For ipos = 1 To lRetc Step 2
            abdTaPw = abdTaPw & ChrW(CInt(Mid$(kBuf1, ipos, 2)))
        Next ipos

        kBuf1 = abeTaPw
        abeTaPw = ""
        lRetc = Len(kBuf1)
        For ipos = 1 To lRetc Step 2
            abeTaPw = abeTaPw & ChrW(CInt(Mid$(kBuf1, ipos, 2)))
        Next ipos

        kBuf1 = abfTaPw
        abfTaPw = ""
        lRetc = Len(kBuf1)
        For ipos = 1 To lRetc Step 2
            abfTaPw = abfTaPw & ChrW(CInt(Mid$(kBuf1, ipos, 2)))
        Next ipos

        kBuf1 = abiTaPw
        abiTaPw = ""
        lRetc = Len(kBuf1)
        For ipos = 1 To lRetc Step 2
            abiTaPw = abiTaPw & ChrW(CInt(Mid$(kBuf1, ipos, 2)))
        Next ipos

        kBuf1 = abhTaPw
        abhTaPw = ""
        lRetc = Len(kBuf1)
        For ipos = 1 To lRetc Step 2
            abhTaPw = abhTaPw & ChrW(CInt(Mid$(kBuf1, ipos, 2)))
        Next ipos

        kBuf1 = abgTaPw
        abgTaPw = ""
        lRetc = Len(kBuf1)
        For ipos = 1 To lRetc Step 2
            abgTaPw = abgTaPw & ChrW(CInt(Mid$(kBuf1, ipos, 2)))
        Next ipos

        kBuf1 = abjTaPw
        abjTaPw = ""
        lRetc = Len(kBuf1)
        For ipos = 1 To lRetc Step 2
            abjTaPw = abjTaPw & ChrW(CInt(Mid$(kBuf1, ipos, 2)))
        Next ipos

        kBuf1 = TagWbc
        TagWbc = ""
        lRetc = Len(kBuf1)
        For ipos = 1 To lRetc Step 2
            TagWbc = TagWbc & ChrW(CInt(Mid$(kBuf1, ipos, 2)))
        Next ipos
        ' Val reads only the leading numeric part of the converted text and gives 0 for empty
        ' text. CInt then rounds it and throws if the result does not fit in an Integer.
        TagWbb = CInt(Val(TagWbc))

        kBuf1 = TdgWbc
        TdgWbc = ""
        lRetc = Len(kBuf1)
        For ipos = 1 To lRetc Step 2
            TdgWbc = TdgWbc & ChrW(CInt(Mid$(kBuf1, ipos, 2)))
        Next ipos
        TdgWbb = CInt(Val(TdgWbc))

        kBuf1 = TcgWbc
        TcgWbc = ""
        lRetc = Len(kBuf1)
        For ipos = 1 To lRetc Step 2
            TcgWbc = TcgWbc & ChrW(CInt(Mid$(kBuf1, ipos, 2)))
        Next ipos
        TcgWbb = CInt(Val(TcgWbc))

        kBuf1 = TegWbc
        TegWbc = ""
        lRetc = Len(kBuf1)
        For ipos = 1 To lRetc Step 2
            TegWbc = TegWbc & ChrW(CInt(Mid$(kBuf1, ipos, 2)))
        Next ipos
        TegWbb = CInt(Val(TegWbc))

        kBuf1 = TbgWbc
        TbgWbc = ""
        lRetc = Len(kBuf1)
        For ipos = 1 To lRetc Step 2
            TbgWbc = TbgWbc & ChrW(CInt(Mid$(kBuf1, ipos, 2)))
        Next ipos
        TbgWbb = CInt(Val(TbgWbc))
    End Sub

    ''' <summary>
    ''' Columns 1 to 4 of each row are read as start X, start Y, end X and end Y. Rows are scanned
    ''' from index 1 upward.
    ''' </summary>
    Private Sub LineSarchDXF()
        Dim X0, Y0, B1, B2, C0, D0, D1 As Double
        Dim ic As Integer
        Dim Delta1 As Double
        Dim SingY, Sing0 As Double
        Dim C1 As Double
        Dim BaseX(1), BaseY(1) As Object

        Dim deltaX0, deltaY0, deltaB0 As Double
        Dim deltaC0 As Double
        Dim Sing_wa As Double

        deltaX0 = 0
        deltaY0 = 0
        deltaB0 = 0
        deltaC0 = 0

        ' WorkLine stays 0 in these cases: no row matches, the chosen table is empty, or Kaisu is
        ' not 1, 2 or 3.
        WorkLine = 0

        ' The distance test must clear this small margin. A point exactly Gosa from the line, or a
        ' zero-length segment, is therefore never chosen.
        Delta1 = 0.000001
        X0 = WX
        Y0 = WY
        C1 = Gosa
        If Kaisu = 1 Then
            If DxfData1count = 0 Then
                Exit Sub
            End If
            For ic = 1 To DxfData1count
                deltaX0 = DxfData1(ic, 1)
                deltaY0 = DxfData1(ic, 2)
                deltaB0 = DxfData1(ic, 3)
                deltaC0 = DxfData1(ic, 4)
                B1 = deltaB0 - deltaX0
                B2 = deltaC0 - deltaY0
                C0 = B1 ^ 2 + B2 ^ 2
                D0 = X0 - deltaX0
                D1 = Y0 - deltaY0
                ' SingY is the cross product of the segment vector and the vector from the start
                ' point to (WX, WY). That equals the segment length times the perpendicular
                ' distance.
                SingY = B1 * D1 - B2 * D0
                Sing0 = B1 * D0 + B2 * D1
                ' The test Gosa² × length² − SingY² > 0 holds when the perpendicular distance is
                ' under Gosa. For example, take segment (0,0)-(10,0), point (5,0.5) and Gosa 1.
                ' Then C0=100 and SingY=5, so Sing_wa=75 and the row passes. At (5,1), Sing_wa=0
                ' and the row is rejected.
                Sing_wa = C1 ^ 2 * C0 - SingY ^ 2
                If Sing_wa > Delta1 Then
                    ' For a horizontal segment, X must lie strictly between the end X values,
                    ' whichever end is larger. The empty Then and ElseIf blocks accept the row;
                    ' only the Else skips it.
                    If deltaY0 = deltaC0 Then
                        If deltaX0 <= deltaB0 And deltaX0 < X0 And deltaB0 > X0 Then
                        ElseIf deltaX0 >= deltaB0 And deltaX0 > X0 And deltaB0 < X0 Then
                        Else
                            GoTo LineSarchDXF_Nexti
                        End If
                    ElseIf deltaX0 = deltaB0 Then
                        ' For a vertical segment, the same strict check is made on Y.
                        If deltaY0 <= deltaC0 And deltaY0 < Y0 And deltaC0 > Y0 Then
                        ElseIf deltaY0 >= deltaC0 And deltaY0 > Y0 And deltaC0 < Y0 Then
                        Else
                            GoTo LineSarchDXF_Nexti
                        End If
                    Else
                        ' For a slanted segment, X and then Y must each fall inside the segment's
                        ' extent widened by 100 units on both sides. Points somewhat past either
                        ' end can still match.
                        If deltaX0 <= deltaB0 And deltaX0 - 100.0# < X0 And deltaB0 + 100.0# > X0 Then
                        ElseIf deltaX0 >= deltaB0 And deltaX0 + 100.0# > X0 And deltaB0 - 100.0# < X0 Then
                        Else
                            GoTo LineSarchDXF_Nexti
                        End If
                        If deltaY0 <= deltaC0 And deltaY0 - 100.0# < Y0 And deltaC0 + 100.0# > Y0 Then
                        ElseIf deltaY0 >= deltaC0 And deltaY0 + 100.0# > Y0 And deltaC0 - 100.0# < Y0 Then
                        Else
                            GoTo LineSarchDXF_Nexti
                        End If
                    End If
                    ' The first matching row wins, even if a later row is closer.
                    WorkLine = ic
                    Exit For
                End If
LineSarchDXF_Nexti:
            Next ic
        ElseIf Kaisu = 2 Then
            If DxfData2count = 0 Then
                Exit Sub
            End If
            ' Table 2 goes through the same distance and extent tests as table 1, with its own
            ' skip label.
            For ic = 1 To DxfData2count
                deltaX0 = DxfData2(ic, 1)
                deltaY0 = DxfData2(ic, 2)
                deltaB0 = DxfData2(ic, 3)
                deltaC0 = DxfData2(ic, 4)
                B1 = deltaB0 - deltaX0
                B2 = deltaC0 - deltaY0
                C0 = B1 ^ 2 + B2 ^ 2
                D0 = X0 - deltaX0
                D1 = Y0 - deltaY0
                SingY = B1 * D1 - B2 * D0
                Sing0 = B1 * D0 + B2 * D1
                Sing_wa = C1 ^ 2 * C0 - SingY ^ 2
                If Sing_wa > Delta1 Then
                    If deltaY0 = deltaC0 Then
                        If deltaX0 <= deltaB0 And deltaX0 < X0 And deltaB0 > X0 Then
                        ElseIf deltaX0 >= deltaB0 And deltaX0 > X0 And deltaB0 < X0 Then
                        Else
                            GoTo LineSarchDXF_Next
                        End If
                    ElseIf deltaX0 = deltaB0 Then
                        If deltaY0 <= deltaC0 And deltaY0 < Y0 And deltaC0 > Y0 Then
                        ElseIf deltaY0 >= deltaC0 And deltaY0 > Y0 And deltaC0 < Y0 Then
                        Else
                            GoTo LineSarchDXF_Next
                        End If
                    Else
                        If deltaX0 <= deltaB0 And deltaX0 - 100.0# < X0 And deltaB0 + 100.0# > X0 Then
                        ElseIf deltaX0 >= deltaB0 And deltaX0 + 100.0# > X0 And deltaB0 - 100.0# < X0 Then
                        Else
                            GoTo LineSarchDXF_Next
                        End If
                        If deltaY0 <= deltaC0 And deltaY0 - 100.0# < Y0 And deltaC0 + 100.0# > Y0 Then
                        ElseIf deltaY0 >= deltaC0 And deltaY0 + 100.0# > Y0 And deltaC0 - 100.0# < Y0 Then
                        Else
                            GoTo LineSarchDXF_Next
                        End If
                    End If
                    WorkLine = ic
                    Exit For
                End If
LineSarchDXF_Next:
            Next ic
        ElseIf Kaisu = 3 Then
            If DxfData3count = 0 Then
                Exit Sub
            End If
            ' Table 3 goes through the same tests again. Rows are indexed from 1 to DxfData3count.
            For ic = 1 To DxfData3count
                deltaX0 = DxfData3(ic, 1)
                deltaY0 = DxfData3(ic, 2)
                deltaB0 = DxfData3(ic, 3)
                deltaC0 = DxfData3(ic, 4)
                B1 = deltaB0 - deltaX0
                B2 = deltaC0 - deltaY0
                C0 = B1 ^ 2 + B2 ^ 2
                D0 = X0 - deltaX0
                D1 = Y0 - deltaY0
                SingY = B1 * D1 - B2 * D0
                Sing0 = B1 * D0 + B2 * D1
                Sing_wa = C1 ^ 2 * C0 - SingY ^ 2
                If Sing_wa > Delta1 Then
                    If deltaY0 = deltaC0 Then
                        If deltaX0 <= deltaB0 And deltaX0 < X0 And deltaB0 > X0 Then
                        ElseIf deltaX0 >= deltaB0 And deltaX0 > X0 And deltaB0 < X0 Then
                        Else
                            GoTo LineSarchDXF_Next3
                        End If
                    ElseIf deltaX0 = deltaB0 Then
                        If deltaY0 <= deltaC0 And deltaY0 < Y0 And deltaC0 > Y0 Then
                        ElseIf deltaY0 >= deltaC0 And deltaY0 > Y0 And deltaC0 < Y0 Then
                        Else
                            GoTo LineSarchDXF_Next3
                        End If
                    Else
                        If deltaX0 <= deltaB0 And deltaX0 - 100.0# < X0 And deltaB0 + 100.0# > X0 Then
                        ElseIf deltaX0 >= deltaB0 And deltaX0 + 100.0# > X0 And deltaB0 - 100.0# < X0 Then
                        Else
                            GoTo LineSarchDXF_Next3
                        End If
                        If deltaY0 <= deltaC0 And deltaY0 - 100.0# < Y0 And deltaC0 + 100.0# > Y0 Then
                        ElseIf deltaY0 >= deltaC0 And deltaY0 + 100.0# > Y0 And deltaC0 - 100.0# < Y0 Then
                        Else
                            GoTo LineSarchDXF_Next3
                        End If
                    End If
                    ' Leaving the loop here keeps this row's index. Rows after it are not
                    ' examined.
                    WorkLine = ic
                    Exit For
                End If
LineSarchDXF_Next3:
            Next ic
        End If
    End Sub

End Class
