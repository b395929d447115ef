' Draws a quantity box for one row of ItijiData, checks stored password and time strings to set
' the result code PTypeChk, and deletes data inside a dragged area before redrawing the screen.
' SujikaiHyoji paints on gSub but measures its text with g. It flips the Y axis with
' ScaleTransform before each text call and flips it back afterward. PasswordCHK16 puts its result
' in PTypeChk and rebuilds Time_PASSWORD(2); some early returns leave PTypeChk unchanged.
' EriaSakujo picks a search-and-delete routine from drawFlag, WorkSentakuSyile and WorkStyle, then
' redraws the screen.
Imports VB = Microsoft.VisualBasic
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This value is the first index into ItijiData, so it selects the row that SujikaiHyoji draws.
    ''' </summary>
    Dim ItijiHyoji As Integer           '一時表示符　1：表示中　0：バックに戻ってる

    ''' <summary>
    ''' Nothing is drawn when column 15 is positive or column 10 is zero. Otherwise the method fills
    ''' the box in Gainsboro and prints a two-decimal number on one side of the midpoint. Column 11
    ''' then decides which diagonals are drawn and which size label is printed on the other side.
    ''' </summary>
    Private Sub SujikaiHyoji()
        '##############################
        '##   数量をテキストボックスに表示   ##
        '##############################
        Dim Da(4) As Integer
        Dim cpen1 As System.Drawing.Pen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(255, 255, 230)))
        Dim csolid As New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(255, 255, 230)))
        Dim mail_hb0 = New System.Drawing.Drawing2D.HatchBrush(
    System.Drawing.Drawing2D.HatchStyle.BackwardDiagonal,
    System.Drawing.ColorTranslator.FromOle(RGB(255, 153, 204)), System.Drawing.ColorTranslator.FromOle(RGB(255, 255, 230)))
        Dim mail_hb1 = New System.Drawing.Drawing2D.HatchBrush(
                        System.Drawing.Drawing2D.HatchStyle.BackwardDiagonal,
                        Drawing.ColorTranslator.FromOle(RGB(255, 153, 204)),
                        Drawing.ColorTranslator.FromOle(RGB(255, 255, 230)))

        Dim RectData As Drawing.Rectangle
        Dim sng_x, sng_y As Single
        Dim strd As String = ""
        Dim elevation As Integer
        Dim drawFont1 As Drawing.Font
        Dim sf1 As Drawing.StringFormat
        Dim SizeV1 As Drawing.SizeF

        ' The font height starts at 200 and shrinks when scaleFactor is above 0.04. For example, a
        ' scaleFactor of 0.08 gives Fix(200*0.04/0.08) = 100, and any value at or below 0.04 keeps
        ' 200.
        elevation = 200
        If scaleFactor > 0.04 Then
            elevation = Fix(elevation * 0.04 / scaleFactor)
        End If
        drawFont1 = New Drawing.Font(("ＭＳ Ｐゴシック"), elevation, Drawing.FontStyle.Regular)

        sf1 = New Drawing.StringFormat
        ' The Finally block disposes the font and format objects even when the Exit Sub lines
        ' below leave early.
        Try

        Dim I As Integer
        For I = 1 To 4
            ' Val followed by Int turns text that is not numeric into 0 and drops fractions, so
            ' "12.7" becomes 12.
            Da(I) = Int(Val(ItijiData(ItijiHyoji, I)))
        Next I
        If ItijiData(ItijiHyoji, 15) > 0 Then
            Exit Sub
        End If

        If ItijiData(ItijiHyoji, 10) = 0 Then
            Exit Sub
        End If

        ' Width and height are absolute differences, so the box is placed at corner 1 and extends
        ' in the positive directions from there.
        RectData.X = Da(1)
        RectData.Y = Da(2)
        RectData.Width = Math.Abs(Da(3) - Da(1))
        RectData.Height = Math.Abs(Da(4) - Da(2))
        gSub.FillRectangle(Brushes.Gainsboro, RectData)

        ' Column 13 is shown in place of column 9 when it is above 5. For example, 7.5 is printed
        ' as "7.50".
        If ItijiData(ItijiHyoji, 13) > 5 Then
            strd = Format(Val(ItijiData(ItijiHyoji, 13)), "0.00")
        Else
            strd = Format(Val(ItijiData(ItijiHyoji, 9)), "0.00")
        End If


        ' ScaleTransform(1, -1) negates Y, which is why sng_y below uses the negated midpoint.
        ' Calling it a second time cancels the flip.
        gSub.ScaleTransform(1, -1)
        SizeV1 = g.MeasureString(strd, drawFont1, 4000, sf1)
        ' Example with corners (100,200) and (300,400) and text 60 wide: x = 200 - 30 = 170, and y
        ' = -300 - height, so the text ends exactly at the midpoint.
        sng_x = Int((Val(ItijiData(ItijiHyoji, 1)) + Val(ItijiData(ItijiHyoji, 3))) / 2) - Math.Round(SizeV1.Width / 2, 0)
        sng_y = -Int((Val(ItijiData(ItijiHyoji, 2)) + Val(ItijiData(ItijiHyoji, 4))) / 2) - Math.Round(SizeV1.Height, 0)
        gSub.DrawString(strd, drawFont1, Brushes.Black, sng_x, sng_y)
        gSub.ScaleTransform(1, -1)
        ' Values 1-3 give "30*90", 4-6 give "45*90" and 7-9 give "90*90". In each group the first
        ' value draws the corner-1-to-corner-2 diagonal, the second draws the other diagonal, and
        ' the third draws both. A value of 0 returns without a second label. Any other value
        ' leaves strd holding the number, which is printed a second time.
        Select Case ItijiData(ItijiHyoji, 11)
            Case 0
                Exit Sub
            Case 1
                gSub.DrawLine(Pens.Black, Da(1), Da(2), Da(3), Da(4))
                strd = "30*90"
            Case 2
                gSub.DrawLine(Pens.Black, Da(1), Da(4), Da(3), Da(2))
                strd = "30*90"
            Case 3
                gSub.DrawLine(Pens.Black, Da(1), Da(2), Da(3), Da(4))
                gSub.DrawLine(Pens.Black, Da(1), Da(4), Da(3), Da(2))
                strd = "30*90"
            Case 4
                gSub.DrawLine(Pens.Black, Da(1), Da(2), Da(3), Da(4))
                strd = "45*90"
            Case 5
                gSub.DrawLine(Pens.Black, Da(1), Da(4), Da(3), Da(2))
                strd = "45*90"
            Case 6
                gSub.DrawLine(Pens.Black, Da(1), Da(2), Da(3), Da(4))
                gSub.DrawLine(Pens.Black, Da(1), Da(4), Da(3), Da(2))
                strd = "45*90"
            Case 7
                gSub.DrawLine(Pens.Black, Da(1), Da(2), Da(3), Da(4))
                strd = "90*90"
            Case 8
                gSub.DrawLine(Pens.Black, Da(1), Da(4), Da(3), Da(2))
                strd = "90*90"
            Case 9
                gSub.DrawLine(Pens.Black, Da(1), Da(2), Da(3), Da(4))
                gSub.DrawLine(Pens.Black, Da(1), Da(4), Da(3), Da(2))
                strd = "90*90"
        End Select
        gSub.ScaleTransform(1, -1)
        SizeV1 = g.MeasureString(strd, drawFont1, 4000, sf1)
        sng_x = Int((Val(ItijiData(ItijiHyoji, 1)) + Val(ItijiData(ItijiHyoji, 3))) / 2) - Math.Round(SizeV1.Width / 2, 0)
        ' Adding the height instead of subtracting it puts this label on the opposite side of the
        ' midpoint, one text-height away from it.
        sng_y = -Int((Val(ItijiData(ItijiHyoji, 2)) + Val(ItijiData(ItijiHyoji, 4))) / 2) + Math.Round(SizeV1.Height, 0)
        gSub.DrawString(strd, drawFont1, Brushes.Black, sng_x, sng_y)
        gSub.ScaleTransform(1, -1)
        Finally
            sf1.Dispose()
            drawFont1.Dispose()
            mail_hb1.Dispose()
            mail_hb0.Dispose()
            csolid.Dispose()
            cpen1.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' PTypeChk ends as 1 for a failed check, or as 759746300 or 759746315 for a pass. It stays
    ''' unchanged when PASSWORD1 lacks its markers or when PASSWORD3 is empty.
    ''' </summary>
    Private Sub PasswordCHK16()
        Dim TimePss As String
        Dim PsWk As String
        Dim NumData(2) As String
        Dim Str1, Str2, Str3 As String
        Dim DataInt As Integer
        '###########################################################
        '       PasswordとTimeをチェック
        '       PTypeChk=1      エラー
        '       PTypeChk<>1     OK
        '###########################################################

        If Time_PASSWORD(0) <> Time_PASSWORD(3) Then
            PTypeChk = 1
            Exit Sub
        End If

        Str1 = ""
        Str2 = ""
        Str3 = ""
        ' If either marker is missing, the method returns with PTypeChk left as it was.
        If Not VB.Left(PASSWORD1, TcgWbb) = abcTaPw Then 'Password無し登録時
            Exit Sub
        End If

        If Not VB.Right(PASSWORD1, TdgWbb) = abdTaPw Then 'Password無し登録時
            Exit Sub
        End If

        Str2 = Mid(PASSWORD1, 6)
        If VB.Right(Str2, TdgWbb) = abdTaPw AndAlso VB.Right(Str2, TdgWbb) = abdTaPw Then
            Str1 = VB.Left(Str2, InStr(Str2, abdTaPw) - 1)
            Str2 = Str1
            Str1 = ""
        End If

        ' Hyphens are dropped so that only the digits are decoded.
        For DataInt = 1 To Len(Str2)
            PsWk = Mid(Str2, DataInt, 1)
            If PsWk = "-" Then
            Else
                Str1 = Str1 & PsWk
            End If
        Next DataInt
        Str2 = ""
        Str3 = ""
        '計算値を数値にして、それを文字値に戻す。
        For DataInt = 1 To Len(Str1) Step 2
            ' The loop moves two characters at a time and turns each chunk of TegWbb characters
            ' into a character with CInt plus ChrW. A chunk that is not numeric makes CInt throw.
            Str2 = Str2 & ChrW(CInt(Mid(Str1, DataInt, TegWbb)))
        Next
        Str2 = Trim(Str(Val(Str2) / TegWbb))
        Str3 = Str3 & Mid(Str2, 1, TegWbb)
        Str3 = Str3 & Mid(Str2, TcgWbb, TegWbb)
        Str3 = Str3 & Mid(Str2, TbgWbb, TegWbb)
        Str3 = Str3 & Mid(Str2, TdgWbb, TegWbb)

        If VB.Right(PASSWORD1, TdgWbb) = abdTaPw Then
            Str1 = Trim(Str(Val(Str3) - TagWbb))
        End If

        ' The value is padded with leading zeros to eight characters, so "12345" becomes
        ' "00012345". Longer strings are left as they are.
        If Len(Str1) < 8 Then
            For DataInt = 1 To 8 - Len(Str1)
                Str1 = "0" & Str1
            Next DataInt
        End If

        Str2 = ""
        Str2 = Str2 & Mid(Str1, 1, TegWbb)
        Str2 = Str2 & Mid(Str1, TbgWbb, TegWbb)
        Str2 = Str2 & Mid(Str1, TcgWbb, TegWbb)
        Str2 = Str2 & Mid(Str1, TdgWbb, TegWbb)
        Str2 = Trim(Str(Val(Str2) * TdgWbb))

        If Len(Str2) < 8 Then
            For DataInt = 1 To 8 - Len(Str2)
                Str2 = "0" & Str2
            Next DataInt
        End If

        ' Both stored time copies must equal the recomputed value. A pass also depends on the last
        ' three characters of PASSWORD1.
        If Str2 = Time_PASSWORD(0) And Str2 = Time_PASSWORD(3) Then
            If VB.Right(PASSWORD1, 3) = abdTaPw Then
                PTypeChk = 759746300
            End If
        Else
            PTypeChk = 1
        End If

        ' Time_PASSWORD(2) is rebuilt from the decimal character codes of Time_PASSWORD(0); for
        ' example, "AB" gives "6566". The first eight digits are multiplied by TbgWbb and the rest
        ' by TcgWbb, and the two results are wrapped in the three markers.
        Time_PASSWORD(2) = ""
        For DataInt = 1 To Len(Time_PASSWORD(0))
            Time_PASSWORD(2) = Time_PASSWORD(2) & Trim(Str(AscW(Mid(Time_PASSWORD(0), DataInt, 1))))
        Next DataInt
        NumData(0) = Trim(Str(Val(VB.Left(Time_PASSWORD(2), 8)) * TbgWbb))
        NumData(1) = Trim(Str(Val(Mid(Time_PASSWORD(2), 9)) * TcgWbb))
        'abgTaPw='Time,Pasword暗号化文字列 0
        'abhTaPw='Time,Pasword暗号化文字列 1
        'abiTaPw='Time,Pasword暗号化文字列 2
        Time_PASSWORD(2) = abgTaPw & NumData(0) & abhTaPw & NumData(1) & abiTaPw
        If Not PTypeChk = 1 Then
            '座標の処理
            'abeTaPw='座標暗号化用文字列 6
            'abfTaPw='座標暗号化用文字列 7
            If Not PASSWORD3 = "" Then '座標がある場合
                ' The two numbers around abhTaPw are rescaled and placed in swapped order before
                ' the comparison. The result is 759746315 only when they rebuild Time_PASSWORD(2)
                ' exactly.
                If VB.Left(PASSWORD3, TcgWbb) = abeTaPw And VB.Right(PASSWORD3, TdgWbb) = abfTaPw Then
                    NumData(0) = Mid(PASSWORD3, 6)
                    NumData(0) = VB.Left(NumData(0), Len(NumData(0)) - TdgWbb)
                    NumData(1) = Trim(Str(Val(VB.Left(NumData(0), InStr(NumData(0), abhTaPw) - 1)) / TdgWbb * TcgWbb))
                    NumData(2) = Trim(Str(Val(Mid(NumData(0), InStr(NumData(0), abhTaPw) + 1)) / TegWbb * TbgWbb))
                    If Time_PASSWORD(2) = abgTaPw & NumData(2) & abhTaPw & NumData(1) & abiTaPw Then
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
    ''' The drag is ended first, and the current WX, WY are stored in PX3, PY3 before any area
    ''' search runs.
    ''' </summary>
    Private Sub EriaSakujo()
        bDown = False
        PX3 = WX
        PY3 = WY
        If drawFlag Then
            If WorkSentakuSyile = 3 Then
                If Not WorkStyle = 110 Then '日影と捨て寸法と節点を消さない
                    EriaSerch2()                    'エリアにある日影の削除
                End If
                EriaSerch3()                    'エリア内の寸法文字列の削除
            Else
                EriaSerch()                     'エリア内のデータの削除
            End If
        Else
            ' When drawFlag is off, nothing is deleted; the selection radio button is switched on
            ' instead.
            RadioButton選択.Checked = True
        End If
        ' The redraw runs on every path, including the one where nothing was deleted.
        GamenSaihyoji()                     '再表示
    End Sub


End Class
