' Hit-tests, deletes and selects lines held in the form's line tables, checks password strings,
' and draws dotted guide lines on the drawing surface. ToriSinSakujo and ToriSinSentaku share one
' test against the point (WX, WY): perpendicular distance below Module1.Gosa plus a strict span
' check, with the first matching row winning. ToriSinSakujo searches NanameSinData before SinData,
' compacts whichever table lost a row and redraws through GamenSaihyoji. PasswordCHK19 sets
' PTypeChk from PASSWORD1, PASSWORD3 and Time_PASSWORD, and JusokuLine draws onto the shared
' Graphics g for the floor index Kaisu.
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Drawing.Drawing2D

Partial Public Class maincad 'フォームコードのファイル表示では「maincad.vb」をクリック
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the last lower quarter-point that JusokuLine computed; being Object, it keeps a boxed
    ''' Double between calls.
    ''' </summary>
    Dim Jusoku1 As Object
    Dim jusoku2 As Object

    Private Sub ToriSinSakujo()
        ' Untyped scratch buffer used to compact a table after one row is removed; rows start at 1
        ' and only columns 0 to 18 are used.
        Dim WorkData(1000, 29)
        Dim i, j, k As Integer
        Dim x1 As Double = 0.0
        Dim y1 As Double = 0.0
        Dim x2 As Double = 0.0
        Dim y2 As Double = 0.0
        Dim x3 As Double
        Dim y3 As Double
        Dim dx1 As Double
        Dim dy1 As Double
        Dim dx2 As Double
        ToolStripStatusLabel1.Text = "　通り芯を削除します。"
        ' WorkLine is a form-level field, so it is reset here to keep an index from an earlier
        ' call from deleting a row.
        WorkLine = 0
        ' Keeps CDash from passing on rounding noise, so a click at almost exactly Gosa from the
        ' line counts as a miss.
        Dim Kei As Double = 0.000001
        x3 = WX
        y3 = WY

        Dim A1 As Double
        Dim ADash As Double
        Dim BDash As Double
        Dim dy2 As Double
        Dim CDash As Double
        Dim Gosa As Double

        Gosa = Module1.Gosa
        If NanameSinCount <> 0 Then
            For i = 1 To NanameSinCount
                x1 = NanameSinData(i, 1)
                y1 = NanameSinData(i, 2)
                x2 = NanameSinData(i, 3)
                y2 = NanameSinData(i, 4)
                dx1 = x2 - x1
                dy1 = y2 - y1
                A1 = dx1 ^ 2 + dy1 ^ 2
                dx2 = x3 - x1
                dy2 = y3 - y1
                ' ADash is the cross product of the segment and the vector to the click, so
                ' ADash^2/A1 is the squared perpendicular distance, and CDash > 0 means that
                ' distance is under Gosa. Example: line (0,0)-(10,0), click (5,0.5), Gosa 1 gives
                ' A1 = 100, ADash = 5, CDash = 100 - 25 = 75.
                ADash = dx1 * dy2 - dy1 * dx2
                BDash = dx1 * dx2 + dy1 * dy2
                CDash = Gosa ^ 2 * A1 - ADash ^ 2
                If CDash > Kei Then
                    ' Both span checks use strict comparisons, so an entry here whose x1 = x2 or
                    ' y1 = y2 can never be matched.
                    If (x1 <= x2 And x1 < x3 And x2 > x3) OrElse (x1 >= x2 And x1 > x3 And x2 < x3) Then
                    Else
                        Continue For
                    End If
                    If (y1 <= y2 And y1 < y3 And y2 > y3) OrElse (y1 >= y2 And y1 > y3 And y2 < y3) Then
                    Else
                        Continue For
                    End If
                    WorkLine = i
                    Exit For
                End If
            Next i
            If WorkLine <> 0 Then
                ' Zeroing column 0 marks the row as deleted; the compaction below keeps only rows
                ' whose column 0 is nonzero.
                For i = 0 To 9 '9
                    NanameSinData(WorkLine, i) = 0
                Next i
                ' Survivors are copied in their existing order and renumbered from 1, so k ends as
                ' the new count.
                k = 0
                For i = 1 To NanameSinCount
                    If NanameSinData(i, 0) <> 0 Then
                        k = k + 1
                        For j = 0 To 9 '9
                            WorkData(k, j) = NanameSinData(i, j)
                        Next
                    End If
                Next
                ' Rows 0 to 20 are cleared before copying back, so the last row freed by the
                ' deletion does not keep its old values; entries past row 20 are not cleared.
                For i = 0 To 20
                    For j = 0 To 9 '9
                        NanameSinData(i, j) = 0
                    Next
                Next i
                If k <> 0 Then
                    For i = 1 To k
                        For j = 0 To 9
                            NanameSinData(i, j) = WorkData(i, j)
                        Next
                    Next
                End If
                NanameSinCount = k
                GamenSaihyoji()
                ' Returning here limits one call to one deletion and keeps SinData untouched after
                ' a hit in NanameSinData.
                Exit Sub
            End If
        End If
TUGI:
        ' Also reached when NanameSinData has entries but none of them matched the click.
        If SinCount = 0 Then Exit Sub
        For i = 1 To SinCount
            x1 = SinData(i, 1)
            y1 = SinData(i, 2)
            x2 = SinData(i, 3)
            y2 = SinData(i, 4)
            dx1 = x2 - x1
            dy1 = y2 - y1
            A1 = dx1 ^ 2 + dy1 ^ 2
            dx2 = x3 - x1
            dy2 = y3 - y1
            ADash = dx1 * dy2 - dy1 * dx2
            BDash = dx1 * dx2 + dy1 * dy2
            CDash = Gosa ^ 2 * A1 - ADash ^ 2
            If CDash > Kei Then
                ' A horizontal line can only pass the x-span check and a vertical line only the
                ' y-span check, because the strict test fails on the flat axis; other lines need
                ' both.
                If y1 = y2 Then
                    If (x1 <= x2 And x1 < x3 And x2 > x3) OrElse (x1 >= x2 And x1 > x3 And x2 < x3) Then
                    Else
                        Continue For
                    End If
                ElseIf x1 = x2 Then
                    If (y1 <= y2 And y1 < y3 And y2 > y3) OrElse (y1 >= y2 And y1 > y3 And y2 < y3) Then
                    Else
                        Continue For
                    End If
                Else
                    If (x1 <= x2 And x1 < x3 And x2 > x3) OrElse (x1 >= x2 And x1 > x3 And x2 < x3) Then
                    Else
                        Continue For
                    End If
                    If (y1 <= y2 And y1 < y3 And y2 > y3) OrElse (y1 >= y2 And y1 > y3 And y2 < y3) Then
                    Else
                        Continue For
                    End If
                End If
                WorkLine = i
                Exit For
            End If
        Next i
        If WorkLine <> 0 Then
            For i = 0 To 18 '18
                SinData(WorkLine, i) = 0
            Next i
            ' The per-type counts are rebuilt from column 0 during copy-back: code 1 adds to
            ' XSinCount, code 2 to YSinCount, and other codes to neither.
            XSinCount = 0
            YSinCount = 0
            k = 0
            For i = 1 To SinCount
                If SinData(i, 0) <> 0 Then
                    k = k + 1
                    For j = 0 To 18
                        WorkData(k, j) = SinData(i, j)
                    Next
                End If
            Next
            ' Clears rows 0 to 100 and columns 0 to 18 before the compacted rows are written back.
            For i = 0 To 100 '100
                For j = 0 To 18
                    SinData(i, j) = 0
                Next
            Next i
            If k <> 0 Then
                For i = 1 To k
                    For j = 0 To 18 '18
                        SinData(i, j) = WorkData(i, j)
                    Next
                    If SinData(i, 0) = 1 Then
                        XSinCount = XSinCount + 1
                    ElseIf SinData(i, 0) = 2 Then
                        YSinCount = YSinCount + 1
                    End If
                Next i
            End If
            SinCount = k
            ' DFSinCount is kept equal to SinCount, and ToriSinSeiri runs on the compacted table
            ' before the screen is redrawn.
            DFSinCount = SinCount
            ToriSinSeiri()
            GamenSaihyoji()
        End If
Normal:
    End Sub
    ''' <summary>
    ''' Uses the same hit test as the SinData pass of ToriSinSakujo, but records the row in
    ''' SinWorkLine instead of deleting it.
    ''' </summary>
    Private Sub ToriSinSentaku()
        Dim i As Integer
        Dim x1 As Double = 0.0
        Dim y1 As Double = 0.0
        Dim x2 As Double = 0.0
        Dim y2 As Double = 0.0
        Dim x3 As Double
        Dim y3 As Double
        Dim dx1 As Double
        Dim dy1 As Double
        Dim dx2 As Double
        SinWorkLine = 0

        Dim A1 As Double
        Dim ADash As Double
        Dim BDash As Double
        Dim dy2 As Double
        Dim CDash As Double
        Dim Gosa As Double
        Dim Kei As Double = 0.000001
        x3 = WX
        y3 = WY
        Gosa = Module1.Gosa
        If SinCount = 0 Then Exit Sub
        For i = 1 To SinCount
            x1 = SinData(i, 1)
            y1 = SinData(i, 2)
            x2 = SinData(i, 3)
            y2 = SinData(i, 4)
            dx1 = x2 - x1
            dy1 = y2 - y1
            A1 = dx1 ^ 2 + dy1 ^ 2
            dx2 = x3 - x1
            dy2 = y3 - y1
            ADash = dx1 * dy2 - dy1 * dx2
            BDash = dx1 * dx2 + dy1 * dy2
            CDash = Gosa ^ 2 * A1 - ADash ^ 2
            If CDash > Kei Then
                If y1 = y2 Then
                    If (x1 <= x2 And x1 < x3 And x2 > x3) OrElse (x1 >= x2 And x1 > x3 And x2 < x3) Then
                    Else
                        Continue For
                    End If
                ElseIf x1 = x2 Then
                    If (y1 <= y2 And y1 < y3 And y2 > y3) OrElse (y1 >= y2 And y1 > y3 And y2 < y3) Then
                    Else
                        Continue For
                    End If
                Else
                    If (x1 <= x2 And x1 < x3 And x2 > x3) OrElse (x1 >= x2 And x1 > x3 And x2 < x3) Then
                    Else
                        Continue For
                    End If
                    If (y1 <= y2 And y1 < y3 And y2 > y3) OrElse (y1 >= y2 And y1 > y3 And y2 < y3) Then
                    Else
                        Continue For
                    End If
                End If
                SinWorkLine = i
                ' Column 18 holds the line's name; the string "0" is shown as an empty text box,
                ' while WWWork(4) still receives the raw value.
                If SinData(i, 18) = "0" Then
                    zokuseihensyu.Text任意軸名.Text = ""
                Else
                    zokuseihensyu.Text任意軸名.Text = SinData(i, 18)
                End If
                WWWork(4) = SinData(i, 18) '線情報格納（ｘ若しくはｙ）
                ' Jumping to Kettei skips the reset of SentakuZumiChk and the beep.
                GoTo Kettei
            End If
        Next i
        ' Reached only when no line holds the click within Gosa and its span, so the beep signals
        ' a missed click.
        SentakuZumiChk = False
        Console.Beep()
Kettei:
        ' SinWorkLine is zeroed at entry, so a miss leaves SentakuZumiChk False and no redraw
        ' happens.
        If SinWorkLine > 0 Then
            SentakuZumiChk = True
            GamenSaihyoji()
        End If
Normal:
    End Sub
    Private Sub PasswordCHK19()
        ' When the two copies of Time_PASSWORD disagree, PTypeChk is set to 1 and nothing else
        ' runs.
        If Time_PASSWORD(0) <> Time_PASSWORD(3) Then
            PTypeChk = 1
            Exit Sub
        End If
        Dim cnt1 As Integer
        Dim aaa1 As String
        Dim WAV3 As String = ""
        Dim WAV4 As String = ""
        Dim WAV5 As String = ""
        ' If PASSWORD1 lacks the expected start or end marker, the method returns with PTypeChk
        ' unchanged.
        If Strings.Left(PASSWORD1, TcgWbb) <> abcTaPw Then Exit Sub
        If Strings.Right(PASSWORD1, TdgWbb) <> abdTaPw Then Exit Sub
        ' Text from the sixth character on is kept, the end marker is cut off, and hyphens are
        ' dropped, leaving digits to convert.
        WAV4 = Mid(PASSWORD1, 6)
        If Strings.Right(WAV4, TdgWbb) = abdTaPw Then
            WAV3 = Strings.Left(WAV4, InStr(WAV4, abdTaPw) - 1)
            WAV4 = WAV3
            WAV3 = ""
        End If
        For cnt1 = 1 To Len(WAV4)
            aaa1 = Mid(WAV4, cnt1, 1)
            If aaa1 <> "-" Then
                WAV3 = WAV3 & aaa1
            End If
        Next cnt1
        WAV4 = ""
        WAV5 = ""
        ' Walks the digits two at a time, turning each TegWbb-long chunk into one character with
        ' ChrW.
        For cnt1 = 1 To Len(WAV3) Step 2
            WAV4 = WAV4 & ChrW(Mid(WAV3, cnt1, TegWbb))
        Next cnt1
        WAV4 = Trim(Str(Val(WAV4) / TegWbb))
        ' Rearranges the digits into a new order, then left-pads to 8 characters so the comparison
        ' with Time_PASSWORD uses fixed width.
        WAV5 = WAV5 & Mid(WAV4, 1, TegWbb)
        WAV5 = WAV5 & Mid(WAV4, TcgWbb, TegWbb)
        WAV5 = WAV5 & Mid(WAV4, TbgWbb, TegWbb)
        WAV5 = WAV5 & Mid(WAV4, TdgWbb, TegWbb)
        If Strings.Right(PASSWORD1, TdgWbb) = abdTaPw Then
            WAV3 = Trim(Str((Val(WAV5) - TagWbb)))
        End If
        If Len(WAV3) < 8 Then
            For cnt1 = 1 To 8 - Len(WAV3)
                WAV3 = "0" & WAV3
            Next cnt1
        End If
        WAV4 = ""
        WAV4 = WAV4 & Mid(WAV3, 1, TegWbb)
        WAV4 = WAV4 & Mid(WAV3, TbgWbb, TegWbb)
        WAV4 = WAV4 & Mid(WAV3, TcgWbb, TegWbb)
        WAV4 = WAV4 & Mid(WAV3, TdgWbb, TegWbb)
        WAV4 = Trim(Str(Val(WAV4) * TdgWbb))
        If Len(WAV4) < 8 Then
            For cnt1 = 1 To 8 - Len(WAV4)
                WAV4 = "0" & WAV4
            Next cnt1
        End If
        ' Passing needs the derived value to equal both copies of Time_PASSWORD; any mismatch sets
        ' PTypeChk to 1.
        If WAV4 = Time_PASSWORD(0) And WAV4 = Time_PASSWORD(3) Then
            If Strings.Right(PASSWORD1, 3) = abdTaPw Then
                PTypeChk = 759746300
            End If
        Else
            PTypeChk = 1
        End If
        Time_PASSWORD(2) = ""
        Dim Time_PASSWORD12(2) As String
        ' Time_PASSWORD(2) is rebuilt from the decimal character codes of Time_PASSWORD(0), split
        ' after 8 digits, with each half scaled and wrapped in markers; this happens even when the
        ' check above failed.
        For cnt1 = 1 To Len(Time_PASSWORD(0))
            Time_PASSWORD(2) = Time_PASSWORD(2) & Trim(Str(AscW(Mid(Time_PASSWORD(0), cnt1, 1))))
        Next cnt1
        Time_PASSWORD12(0) = Trim(Str(Val(Strings.Left(Time_PASSWORD(2), 8)) * TbgWbb))
        Time_PASSWORD12(1) = Trim(Str(Val(Mid(Time_PASSWORD(2), 9)) * TcgWbb))
        Time_PASSWORD(2) = abgTaPw & Time_PASSWORD12(0) & abhTaPw & Time_PASSWORD12(1) & abiTaPw
        If PTypeChk = 1 Then Exit Sub
        If PASSWORD3 = "" Then
            Exit Sub
        End If
        ' PASSWORD3 is split at abhTaPw, each half is scaled, and the result must reproduce
        ' Time_PASSWORD(2) for the higher PTypeChk code; otherwise the lower code is set.
        If (Strings.Left(PASSWORD3, TcgWbb) = abeTaPw And Strings.Right(PASSWORD3, TdgWbb) = abfTaPw) Then
            Time_PASSWORD12(0) = Mid(PASSWORD3, 6)
            Time_PASSWORD12(0) = Strings.Left(Time_PASSWORD12(0), Len(Time_PASSWORD12(0)) - TdgWbb)
            Time_PASSWORD12(1) = Trim(Str(Val(Strings.Left(Time_PASSWORD12(0), InStr(Time_PASSWORD12(0), abhTaPw) - 1)) / TdgWbb * TcgWbb))
            Time_PASSWORD12(2) = Trim(Str(Val(Mid(Time_PASSWORD12(0), InStr(Time_PASSWORD12(0), abhTaPw) + 1)) / TegWbb * TbgWbb))
            If Time_PASSWORD(2) = abgTaPw & Time_PASSWORD12(2) & abhTaPw & Time_PASSWORD12(1) & abiTaPw Then
                PTypeChk = 759746315
            Else
                PTypeChk = 759746300
            End If
        Else
            PTypeChk = 759746300
        End If
    End Sub
    ''' <summary>
    ''' Draws two vertical and two horizontal dotted lines at the quarter points of the building
    ''' extents for floor Kaisu, spanning the whole visible area.
    ''' </summary>
    Private Sub JusokuLine()
        Dim jusoku3(4) As Integer
        Dim upY, downy As Integer
        Dim LeftX, RightX As Integer
        Using pen As New Pen(ColorTranslator.FromOle(RGB(105, 51, 0)))
        pen.DashStyle = DashStyle.Dot '破線
        ' w and h are the visible size in drawing units; the edges below are shifted by the origin
        ' fractions GentenX and GentenY.
        w = Int(main_bord.Width / scaleFactor)
        h = Int(main_bord.Height / scaleFactor)
        '基準点が変わると再計算
        LeftX = Int(-w / 2 - (w * GentenX))
        RightX = Int(w / 2 - (w * GentenX))
        upY = Int(h / 2 + (h * GentenY))
        downy = Int(-h / 2 + (h * GentenY))
        '建物範囲越線処理
        If MaxWidthX1(Kaisu) = MaxWidthX2(Kaisu) Then Exit Sub
        ' Both branches give the same quarter points whatever the order of the extents. Example:
        ' extents 0 and 8000 give 2000 and 6000.
        If MaxWidthX1(Kaisu) < MaxWidthX2(Kaisu) Then
            Jusoku1 = ((MaxWidthX2(Kaisu) - MaxWidthX1(Kaisu)) / 4) + MaxWidthX1(Kaisu)
            jusoku2 = (MaxWidthX2(Kaisu) - ((MaxWidthX2(Kaisu) - MaxWidthX1(Kaisu)) / 4))
        Else
            Jusoku1 = ((MaxWidthX1(Kaisu) - MaxWidthX2(Kaisu)) / 4) + MaxWidthX2(Kaisu)
            jusoku2 = (MaxWidthX1(Kaisu) - ((MaxWidthX1(Kaisu) - MaxWidthX2(Kaisu)) / 4))
        End If
        ' Int rounds toward negative infinity, so the lines land on whole drawing units.
        jusoku3(1) = Int(Jusoku1)
        jusoku3(2) = Int(jusoku2)
        g.DrawLine(pen, jusoku3(1), downy, jusoku3(1), upY)
        g.DrawLine(pen, jusoku3(2), downy, jusoku3(2), upY)
        ' Equal Y extents return after the vertical lines are already drawn.
        If MaxWidthY1(Kaisu) = MaxWidthY2(Kaisu) Then Exit Sub
        If MaxWidthY1(Kaisu) < MaxWidthY2(Kaisu) Then
            Jusoku1 = ((MaxWidthY2(Kaisu) - MaxWidthY1(Kaisu)) / 4) + MaxWidthY1(Kaisu)
            jusoku2 = (MaxWidthY2(Kaisu) - ((MaxWidthY2(Kaisu) - MaxWidthY1(Kaisu)) / 4))
        Else
            Jusoku1 = ((MaxWidthY1(Kaisu) - MaxWidthY2(Kaisu)) / 4) + MaxWidthY2(Kaisu)
            jusoku2 = (MaxWidthY1(Kaisu) - ((MaxWidthY1(Kaisu) - MaxWidthY2(Kaisu)) / 4))
        End If
        jusoku3(1) = Int(Jusoku1)
        jusoku3(2) = Int(jusoku2)
        g.DrawLine(pen, LeftX, jusoku3(1), RightX, jusoku3(1))
        g.DrawLine(pen, LeftX, jusoku3(2), RightX, jusoku3(2))
        End Using
    End Sub
End Class
