' Checks a stored password against a time-based value, and selects and highlights one drawing
' record under the cursor. PasswordCHK18 first requires Time_PASSWORD(0) and Time_PASSWORD(3) to
' agree. It then decodes PASSWORD1 into an eight-digit number, compares that with both values and
' sets PTypeChk. PASSWORD3 is checked only when that step leaves PTypeChk other than 1, against a
' value derived from Time_PASSWORD(0). HariSentaku clears earlier selections through
' HariSentakuKaijo, redraws the screen, then marks and outlines the first type-7 record of the
' current Kaisu whose padded box contains the point WX, WY.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Math
Imports System.Drawing.Printing
Partial Public Class maincad
	Inherits System.Windows.Forms.Form

    Private Sub PasswordCHK18()
        '**** PASSWORD CHK START ******

        If Time_PASSWORD(0) <> Time_PASSWORD(3) Then
            ' A mismatch between the two time values fails the check at once, before any decoding.
            PTypeChk = 1
            Exit Sub
        End If

        Dim SS(2) As String
        Dim i As Integer
        Dim PassWordHen, PassWordBuff1, PassWordBuff2 As String

        PassWordBuff1 = ""
        PassWordBuff2 = ""
        PassWordHen = ""

        ' If the prefix or suffix of PASSWORD1 is wrong, the sub exits without touching PTypeChk,
        ' so it keeps whatever value it had.
        If Strings.Left(PASSWORD1, TcgWbb) <> abcTaPw Then
            Exit Sub
        End If

        If Strings.Right(PASSWORD1, TdgWbb) <> abdTaPw Then
            Exit Sub
        End If

        PassWordBuff2 = Mid(PASSWORD1, 6)

        ' Keeps only the text before the first occurrence of the suffix marker, so the decoder
        ' sees the body alone.
        If Strings.Right(PassWordBuff2, TdgWbb) = abdTaPw Then
            If Strings.Right(PassWordBuff2, TdgWbb) = abdTaPw Then
                PassWordBuff1 = Strings.Left(PassWordBuff2, InStr(PassWordBuff2, abdTaPw) - 1)
                PassWordBuff2 = PassWordBuff1
                PassWordBuff1 = ""
            End If
        End If

        ' Hyphens are separators only. For example, "12-34" becomes "1234".
        For i = 1 To Len(PassWordBuff2)
            PassWordHen = Mid(PassWordBuff2, i, 1)
            If PassWordHen <> "-" Then
                PassWordBuff1 = PassWordBuff1 & PassWordHen
            End If
        Next

        PassWordBuff2 = ""
        PassWordHen = ""

        For i = 1 To Len(PassWordBuff1) Step 2
            ' Each chunk of TegWbb characters, starting at every second position, is read as an
            ' integer and turned into the character with that code.
            PassWordBuff2 = PassWordBuff2 & ChrW(CInt(Mid(PassWordBuff1, i, TegWbb)))
        Next

        ' The decoded characters are read as a number and divided by TegWbb. The digit groups
        ' taken below are then reordered.
        PassWordBuff2 = Trim(Str(Val(PassWordBuff2) / TegWbb))

        PassWordHen = PassWordHen & Mid(PassWordBuff2, 1, TegWbb)
        PassWordHen = PassWordHen & Mid(PassWordBuff2, TcgWbb, TegWbb)
        PassWordHen = PassWordHen & Mid(PassWordBuff2, TbgWbb, TegWbb)
        PassWordHen = PassWordHen & Mid(PassWordBuff2, TdgWbb, TegWbb)

        If Strings.Right(PASSWORD1, TdgWbb) = abdTaPw Then
            ' Subtracting TagWbb happens only when the suffix is present. Otherwise PassWordBuff1
            ' stays empty and the padding makes it "00000000".
            PassWordBuff1 = Trim(Str(Val(PassWordHen) - TagWbb))
        End If

        ' Left-pads with zeros to eight digits. For example, "123" becomes "00000123".
        If Len(PassWordBuff1) < 8 Then
            For i = 1 To 8 - Len(PassWordBuff1)
                PassWordBuff1 = "0" & PassWordBuff1
            Next
        End If

        PassWordBuff2 = ""

        PassWordBuff2 = PassWordBuff2 & Mid(PassWordBuff1, 1, TegWbb)
        PassWordBuff2 = PassWordBuff2 & Mid(PassWordBuff1, TbgWbb, TegWbb)
        PassWordBuff2 = PassWordBuff2 & Mid(PassWordBuff1, TcgWbb, TegWbb)
        PassWordBuff2 = PassWordBuff2 & Mid(PassWordBuff1, TdgWbb, TegWbb)

        ' The regrouped digits are multiplied by TdgWbb and padded again to eight digits. This way
        ' they can be compared as text with the time values.
        PassWordBuff2 = Trim(Str(Val(PassWordBuff2) * TdgWbb))
        If Len(PassWordBuff2) < 8 Then
            For i = 1 To 8 - Len(PassWordBuff2)
                PassWordBuff2 = "0" & PassWordBuff2
            Next
        End If

        ' When the values match but the three-character suffix differs, PTypeChk is left unchanged
        ' rather than set to 1.
        If CStr(PassWordBuff2) = Time_PASSWORD(0) And CStr(PassWordBuff2) = Time_PASSWORD(3) Then
            If Strings.Right(PASSWORD1, 3) = abdTaPw Then
                PTypeChk = 759746300
            End If
        Else
            PTypeChk = 1
        End If

        Time_PASSWORD(2) = ""

        For i = 1 To Len(Time_PASSWORD(0))
            ' Concatenates the decimal character code of each character. For example, "AB" gives
            ' "6566".
            Time_PASSWORD(2) = Time_PASSWORD(2) & Trim(Str(AscW(Mid(Time_PASSWORD(0), i, 1))))
        Next

        ' The first eight digits are scaled by TbgWbb and the rest by TcgWbb. Both are then
        ' wrapped in the three markers to form the expected PASSWORD3 value.
        SS(0) = Trim(Str(Val(Strings.Left(Time_PASSWORD(2), 8)) * TbgWbb))
        SS(1) = Trim(Str(Val(Mid(Time_PASSWORD(2), 9)) * TcgWbb))

        Time_PASSWORD(2) = abgTaPw & SS(0) & abhTaPw & SS(1) & abiTaPw
        ' PASSWORD3 is examined only after PASSWORD1 has not failed, and only when PASSWORD3 is
        ' non-empty.
        If PTypeChk <> 1 Then
            '**** PASSWORD3 CHK START ******

            If PASSWORD3 <> "" Then
                If Strings.Left(PASSWORD3, TcgWbb) = abeTaPw And Strings.Right(PASSWORD3, TdgWbb) = abfTaPw Then
                    ' ﾊﾟｽﾜｰﾄﾞｹﾝｼｮｳｼｬﾖｳ
                    SS(0) = Mid(PASSWORD3, 6)
                    ' Drops the five leading characters and the trailing TdgWbb characters, then
                    ' splits the rest at the abhTaPw marker.
                    SS(0) = Strings.Left(SS(0), Len(SS(0)) - TdgWbb)
                    SS(1) = Trim(Str(Val(Strings.Left(SS(0), InStr(SS(0), abhTaPw) - 1)) / TdgWbb * TcgWbb))
                    SS(2) = Trim(Str(Val(Mid(SS(0), InStr(SS(0), abhTaPw) + 1)) / TegWbb * TbgWbb))

                    If Time_PASSWORD(2) = abgTaPw & SS(2) & abhTaPw & SS(1) & abiTaPw Then
                        PTypeChk = 759746315
                    Else
                        PTypeChk = 759746300
                    End If

                Else
                    PTypeChk = 759746300
                End If
            End If
        End If
        '**** PASSWORD3 CHK END ******

        '**** PASSWORD CHK END ******

    End Sub

    Private Sub HariSentaku()

        Dim mg1 As Rectangle
        Dim myPen As Pen
        Dim mySolidBrush As SolidBrush

        Dim I As Integer

        ' With no records there is nothing to test, so the sub exits before the redraw happens.
        If LineCount = 0 Then
            Exit Sub
        End If

        ' Clearing and redrawing first removes any earlier highlight, so at most one record
        ' appears selected.
        HariSentakuKaijo()

        GamenSaihyoji()

        myPen = New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
        mySolidBrush = New SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255)))

        For I = 1 To LineCount

            ' Only records whose column 0 is 7 and whose column 8 equals Kaisu take part.
            If Val(CadData(I, 8)) = Kaisu And Val(CadData(I, 0)) = 7 Then
                ' The cursor is tested against the smaller endpoint minus 60 and the larger endpoint
                ' plus 60, with strict comparisons. For x1=100, x2=400 that is 40 < WX < 460.
                wxx1 = Min(Val(CadData(I, 1)), Val(CadData(I, 3))) - 60
                wyy1 = Min(Val(CadData(I, 2)), Val(CadData(I, 4))) - 60
                wxx2 = Max(Val(CadData(I, 1)), Val(CadData(I, 3))) + 60
                wyy2 = Max(Val(CadData(I, 2)), Val(CadData(I, 4))) + 60

                If wxx1 < WX And WX < wxx2 And wyy1 < WY And WY < wyy2 Then

                    ' These column values mark the record as selected. HariSentakuKaijo restores
                    ' 31 and 0.
                    CadData(I, 7) = 5
                    CadData(I, 10) = 4

                    If Val(CadData(I, 1)) < Val(CadData(I, 3)) Then
                        mg1.X = Int(Val(CadData(I, 1))) - 60
                    Else
                        mg1.X = Int(Val(CadData(I, 3))) - 60
                    End If
                    If Val(CadData(I, 2)) < Val(CadData(I, 4)) Then
                        mg1.Y = Int(Val(CadData(I, 2))) - 60
                    Else
                        mg1.Y = Int(Val(CadData(I, 4))) - 60
                    End If
                    ' The rectangle uses the same 60-unit padding on every side as the hit test,
                    ' hence the extra 120.
                    mg1.Width = Int(Abs(Val(CadData(I, 1)) - Val(CadData(I, 3)))) + 120
                    mg1.Height = Int(Abs(Val(CadData(I, 2)) - Val(CadData(I, 4)))) + 120

                    ' The first brush and pen are disposed before they are replaced, and the
                    ' replacements are disposed on both exit paths.
                    mySolidBrush.Dispose()
                    mySolidBrush = New SolidBrush(ColorTranslator.FromOle(RGB(255, 204, 255)))

                    g.FillRectangle(mySolidBrush, mg1)

                    myPen.Dispose()
                    myPen = New Pen(ColorTranslator.FromOle(RGB(255, 0, 255)))
                    g.DrawRectangle(myPen, mg1)

                    ' The raw endpoint values and the record index are kept for later editing of
                    ' the selected record.
                    WWxx1 = CadData(I, 1)
                    WWyy1 = CadData(I, 2)
                    WWxx2 = CadData(I, 3)
                    WWyy2 = CadData(I, 4)

                    WWorkLine = I
                    ' Stops at the first hit, so overlapping records later in the list are never
                    ' chosen.
                    GoTo SentakuOK
                End If

            End If

        Next
        myPen.Dispose()
        mySolidBrush.Dispose()
        ' The beep signals that no record was near the cursor.
        Console.Beep()
        Exit Sub

SentakuOK:
        myPen.Dispose()
        mySolidBrush.Dispose()
        属性編集ToolStripMenuItem.Enabled = True
        ' The selected flag and the menu item are set only after a successful hit.
        SentakuZumiChk = True

    End Sub


    Private Sub HariSentakuKaijo()
        Dim W As Integer

        For W = 1 To LineCount
            ' Resets every type-7 record, whatever its Kaisu, to the unselected values.
            If CadData(W, 0) = 7 Then
                CadData(W, 7) = 31
                CadData(W, 10) = 0
            End If
        Next

    End Sub

End Class
