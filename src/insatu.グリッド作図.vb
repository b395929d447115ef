' Draws the print coordinate frame onto a Graphics in millimetre page units, and checks stored
' password values before printing. グリッド作図 sizes the drawing area from the Module1 extent arrays
' and sets an origin-centred, Y-up transform scaled by GridBairitu. It then draws the outer frame,
' the two axes, the axis labels and optional dashed grid lines at multiples of Module1.GRID.
' PasswordCHK29 derives a number from PASSWORD1 and compares it with Time_PASSWORD(0) and (3),
' rebuilds Time_PASSWORD(2), and may compare that with PASSWORD3. Both methods work only through
' shared form and module state and record their results in fields such as PTypeChk.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    'グリッド描画
    Private Sub グリッド作図(ByVal g As System.Drawing.Graphics)
        ' Index 0 is unused; 1 and 2 hold the frame's half-width and half-height, and 3 holds the
        ' current grid offset.
        Dim BackA(4) As Single
        Dim FontNameMyu As Font
        Dim WW As Single
        Dim j, i As Integer
        Dim P_XA, P_YA As Single
        Dim stfCenter As New StringFormat()
        Dim p As New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim bsh As System.Drawing.SolidBrush
        bsh = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        WW = 9
        FontNameMyu = New System.Drawing.Font(Module1.InsatuFont, WW, Drawing.FontStyle.Regular)
        ' From here on, a failing statement is skipped and execution carries on with the next one.
        On Error Resume Next
        g.PageUnit = GraphicsUnit.Millimeter
        GridBairitu = 1
        ' The area is a fixed 10000 half-size at scale 1 when all four extents lie within ±9000.
        ' Otherwise it grows in whole thousands: with MaxWidthX2(1)=12500 as the largest,
        ' MaxLengs=3500, ww_width=10000+3000+1000=14000 and GridBairitu=10000/14000≈0.714.
        If ((Module1.MaxWidthX1(1) > -9000) And _
            (Module1.MaxWidthX2(1) < 9000) And _
            (Module1.MaxWidthY1(1) > -9000) And _
            (Module1.MaxWidthY2(1) < 9000)) Then
            ww_width = 10000
            ww_height = 10000
        Else
            MaxLengs = Math.Abs(Module1.MaxWidthX1(1)) - 9000
            If MaxLengs < Math.Abs(Module1.MaxWidthX2(1)) - 9000 Then
                MaxLengs = Math.Abs(Module1.MaxWidthX2(1)) - 9000
            End If
            If MaxLengs < Math.Abs(Module1.MaxWidthY1(1)) - 9000 Then
                MaxLengs = Math.Abs(Module1.MaxWidthY1(1)) - 9000
            End If
            If MaxLengs < Math.Abs(Module1.MaxWidthY2(1)) - 9000 Then
                MaxLengs = Math.Abs(Module1.MaxWidthY2(1)) - 9000
            End If
            ww_width = 10000 + Fix(MaxLengs / 1000) * 1000 + 1000
            ww_height = 10000 + Fix(MaxLengs / 1000) * 1000 + 1000
            GridBairitu = 10000 / ww_width
        End If
        If SmollPrint = 1 And GridBairituChk = True Then GridBairitu = GridBairitu / 2
        ' This converts drawing units to millimetres, so at the default scale the 10000 half-size
        ' becomes 85 mm and the frame spans 170 mm.
        GridBairitu = GridBairitu * 0.0085
        ' The origin moves to the page centre, shifted vertically by -74, +46 or -28 mm depending
        ' on the mode, and the negative Y scale makes positive Y point up.
        If SmollPrint = 1 And GridBairituChk = True Then
            If SyuturyokuHoko = 1 Then
                g.TranslateTransform(CSng(PrWidth / 2), CSng(PrHeight / 2 - 74))
                g.ScaleTransform(GridBairitu, -GridBairitu)
            Else
                g.TranslateTransform(CSng(PrWidth / 2), CSng(PrHeight / 2 + 46))
                g.ScaleTransform(GridBairitu, -GridBairitu)
            End If
        Else
            g.TranslateTransform(CSng(PrWidth / 2), CSng(PrHeight / 2 - 28))
            g.ScaleTransform(GridBairitu, -GridBairitu)
        End If
        ' Blocks for 100 ms and lets the UI process pending messages before drawing starts.
        System.Threading.Thread.Sleep(100)
        System.Windows.Forms.Application.DoEvents()
        BackA(1) = Int(ww_width)
        BackA(2) = Int(ww_height)
        ' The initial pen is released here because both branches below create a replacement.
        p.Dispose()
        'Pen色の設定

        If Me.Checkカラー印刷.Checked = True Then
            p = New System.Drawing.Pen(Brushes.Orange)
            'Pen Widthの設定
            p.Width = 40
            p.DashStyle = Drawing2D.DashStyle.Solid
            '線分の描画
            g.DrawLine(p, -(BackA(1)), BackA(2), -(BackA(1)), -(BackA(2)))
            g.DrawLine(p, BackA(1), BackA(2), BackA(1), -(BackA(2)))
            g.DrawLine(p, -(BackA(1)), -(BackA(2)), BackA(1), -(BackA(2)))
            g.DrawLine(p, -(BackA(1)), BackA(2), BackA(1), BackA(2))
            p.Width = 20
            p.DashStyle = Drawing2D.DashStyle.DashDot
            g.DrawLine(p, 0, BackA(2), 0, -BackA(2))
            g.DrawLine(p, -BackA(1), 0, BackA(1), 0)
        Else
            p = New System.Drawing.Pen(Brushes.Black)
            'Pen Widthの設定
            p.Width = 40
            p.DashStyle = Drawing2D.DashStyle.Solid
            '線分の描画
            g.DrawLine(p, -(BackA(1)), BackA(2), -(BackA(1)), -(BackA(2)))
            g.DrawLine(p, BackA(1), BackA(2), BackA(1), -(BackA(2)))
            g.DrawLine(p, -(BackA(1)), -(BackA(2)), BackA(1), -(BackA(2)))
            g.DrawLine(p, -(BackA(1)), BackA(2), BackA(1), BackA(2))
            p.Width = 20
            p.DashStyle = Drawing2D.DashStyle.DashDot
            g.DrawLine(p, 0, BackA(2), 0, -BackA(2))
            g.DrawLine(p, -BackA(1), 0, BackA(1), 0)
        End If
        '座標文字
        bsh.Dispose()
        If Checkカラー印刷.Checked = True Then
            bsh = New System.Drawing.SolidBrush(Color.Red)
        Else
            bsh = New System.Drawing.SolidBrush(Color.Black)
        End If
        g.ScaleTransform(1, -1)
        'フォント作成、文字列描画
        FontNameMyu.Dispose()
        ' The font size shrinks as the scale grows; with the default GridBairitu of 0.0085 it is
        ' 900/1.0085≈892.4.
        WW = CSng(900 / (1 + GridBairitu))
        ' MS Gothic is swapped for its proportional variant, and every other font name falls back
        ' to MS P Mincho.
        If Module1.InsatuFont = "ＭＳ ゴシック" Then
            FontNameMyu = New System.Drawing.Font("ＭＳ Ｐゴシック", WW, Drawing.FontStyle.Regular)
        Else
            FontNameMyu = New System.Drawing.Font("ＭＳ Ｐ明朝", WW, Drawing.FontStyle.Regular)
        End If
        W = "X0"
        'DrawString により描画する文字列をGraphicsオブジェクトに関連づけられているバッファに書き込む
        Dim sizeF1 As SizeF = g.MeasureString(W, FontNameMyu, 2000, stfCenter)
        P_XA = CSng(PLeft - (sizeF1.Width / 2))
        P_YA = CSng(ww_height + (sizeF1.Height / 2))
        g.DrawString(W, FontNameMyu, bsh, P_XA, P_YA)

        W = "Y0"
        Dim sizeF2 As SizeF = g.MeasureString(W, FontNameMyu, 2000, stfCenter)
        P_XA = CSng(PLeft + ww_width + 100)
        P_YA = CSng(-(sizeF2.Height / 2))
        g.DrawString(W, FontNameMyu, bsh, P_XA, P_YA)
        g.ScaleTransform(1, -1)
        '座標文字
        bsh.Dispose()
        bsh = New System.Drawing.SolidBrush(Color.Black)
        'フォント作成
        FontNameMyu.Dispose()
        ' Tick labels use 600 instead of 900, so they come out smaller than the axis names.
        WW = CSng(600 / (1 + GridBairitu))
        If Module1.InsatuFont = "ＭＳ ゴシック" Then
            FontNameMyu = New System.Drawing.Font("ＭＳ Ｐゴシック", WW, Drawing.FontStyle.Regular)
        Else
            FontNameMyu = New System.Drawing.Font("ＭＳ Ｐ明朝", WW, Drawing.FontStyle.Regular)
        End If

        ' j flips on every step, and odd steps jump past the drawing, so labels and grid lines
        ' appear only at even i. With GRID=500 that gives offsets ±1000, ±2000 and so on, up to
        ' ww_width or at most i=100.
        j = 1 : i = 1
PrDW:
        BackA(3) = CSng(Int(i * Module1.GRID))
        ' Once the offset passes the frame edge, the X loop ends and the Y loop begins.
        If BackA(3) > ww_width Then GoTo PRDH
        If j = 0 Then
            j = 1
            g.ScaleTransform(1, -1)
            W = CStr(BackA(3))
            sizeF1 = g.MeasureString(W, FontNameMyu, 2000, stfCenter)
            P_XA = CSng(PLeft + BackA(3) - (sizeF1.Width / 2))
            P_YA = CSng(ww_height + (sizeF1.Height / 2))
            g.DrawString(W, FontNameMyu, bsh, P_XA, P_YA)

            W = CStr(-BackA(3))
            sizeF1 = g.MeasureString(W, FontNameMyu, 2000, stfCenter)
            P_XA = CSng(PLeft - BackA(3) - (sizeF1.Width / 2))
            P_YA = CSng(ww_height + (sizeF1.Height / 2))
            g.DrawString(W, FontNameMyu, bsh, P_XA, P_YA)
            g.ScaleTransform(1, -1)
        Else
            j = 0 : GoTo PRDH1
        End If
        ' Each drawn step disposes the previous pen and makes a new dashed one, then draws
        ' vertical lines at both +offset and -offset across the full height.
        If Checkグリッド印刷.Checked = True Then
            p.Dispose()
            p = New System.Drawing.Pen(Brushes.Black)
            p.DashStyle = Drawing2D.DashStyle.Dash
            p.Width = 20
            BackA(1) = (ww_width)
            BackA(2) = (ww_height)
            BackA(3) = CSng(Int(i * Module1.GRID))
            g.DrawLine(p, BackA(3), -BackA(2), BackA(3), BackA(2))
            g.DrawLine(p, -BackA(3), -BackA(2), -BackA(3), BackA(2))
        End If
PRDH1:
        i = i + 1
        If i <= 100 Then GoTo PrDW
PRDH:
        ' Resetting j and i gives the Y axis the same even-step pattern.
        j = 1 : i = 1
PRDH2:
        BackA(3) = CSng(Int(i * Module1.GRID))
        If BackA(3) > ww_height Then GoTo BackTIDEOUT
        If j = 0 Then
            j = 1
            g.ScaleTransform(1, -1)
            W = CStr(BackA(3))
            sizeF1 = g.MeasureString(W, FontNameMyu, 2000, stfCenter)
            P_XA = CSng(PLeft + (ww_width) + 100)
            ' With y pointing down for text, -offset puts the positive label above the X axis,
            ' matching the Y-up drawing.
            P_YA = CSng(-(BackA(3)) - (sizeF1.Height / 2))
            g.DrawString(W, FontNameMyu, bsh, P_XA, P_YA)

            W = CStr(-BackA(3))
            sizeF2 = g.MeasureString(W, FontNameMyu, 2000, stfCenter)
            P_XA = CSng(PLeft + (ww_width) + 100)
            P_YA = CSng((BackA(3)) - (sizeF2.Height / 2))
            g.DrawString(W, FontNameMyu, bsh, P_XA, P_YA)
            g.ScaleTransform(1, -1)
        Else
            j = 0 : GoTo BackTIDEOUT1
        End If
        If Checkグリッド印刷.Checked = True Then
            p.Dispose()
            p = New System.Drawing.Pen(Brushes.Black)
            p.DashStyle = Drawing2D.DashStyle.Dash
            p.Width = 20
            BackA(1) = (ww_width)
            BackA(2) = (ww_height)
            BackA(3) = CSng(Int(i * Module1.GRID))
            g.DrawLine(p, -BackA(1), BackA(3), BackA(1), BackA(3))
            g.DrawLine(p, -BackA(1), -BackA(3), BackA(1), -BackA(3))
        End If
BackTIDEOUT1:
        i = i + 1
        If i <= 100 Then GoTo PRDH2
BackTIDEOUT:
        ' Both loops reach this point whether they end by range or by count, so every drawing
        ' object is released.
        p.Dispose()
        bsh.Dispose()
        FontNameMyu.Dispose()
        stfCenter.Dispose()
    End Sub
    '○--- 印刷前パスワードチェック
    Private Sub PasswordCHK29()
        Dim PassWorD As String
        PassWorD = ""
        ' If the two stored time values differ, the check fails at once with PTypeChk=1.
        If Time_PASSWORD(0) <> Time_PASSWORD(3) Then
            PTypeChk = 1
            Exit Sub
        End If
        Dim CheckPw, PassWorD2 As String
        CheckPw = "" : PassWorD2 = ""
        Dim PW As Integer
        ' PASSWORD1 must start with abcTaPw and end with abdTaPw; otherwise the method exits and
        ' leaves PTypeChk unchanged.
        If Strings.Left(PASSWORD1, TcgWbb) <> abcTaPw Then GoTo PWCHK2X
        If Strings.Right(PASSWORD1, TdgWbb) <> abdTaPw Then GoTo PWCHK2X
        ' Drops the first five characters, then keeps only the text before the first occurrence of
        ' abdTaPw.
        PassWorD2 = Mid(PASSWORD1, 6)
        If Strings.Right(PassWorD2, TdgWbb) = abdTaPw Then
            If Strings.Right(PassWorD2, TdgWbb) = abdTaPw Then
                PassWorD = Strings.Left(PassWorD2, InStr(PassWorD2, abdTaPw) - 1)
                PassWorD2 = PassWorD
                PassWorD = ""
            End If
        End If
        ' Strips every hyphen from the remaining text.
        For PW = 1 To Len(PassWorD2)
            CheckPw = Mid(PassWorD2, PW, 1)
            If CheckPw <> "-" Then
                PassWorD = PassWorD + CheckPw
            End If
        Next PW
        PassWorD2 = "" : CheckPw = ""
        ' Reads chunks of TegWbb characters starting at every second position and turns each
        ' numeric chunk back into a character with ChrW.
        For PW = 1 To Len(PassWorD) Step 2
            PassWorD2 = PassWorD2 + ChrW(Mid(PassWorD, PW, TegWbb))
        Next PW
        ' Str adds a leading sign space, which Trim removes.
        PassWorD2 = Trim(Str(Val(PassWorD2) / TegWbb))
        CheckPw = CheckPw + Mid(PassWorD2, 1, TegWbb)
        CheckPw = CheckPw + Mid(PassWorD2, TcgWbb, TegWbb)
        CheckPw = CheckPw + Mid(PassWorD2, TbgWbb, TegWbb)
        CheckPw = CheckPw + Mid(PassWorD2, TdgWbb, TegWbb)
        If Strings.Right(PASSWORD1, TdgWbb) = abdTaPw Then
            PassWorD = Trim(Str(Val(CheckPw) - TagWbb))
        End If
        ' Left-pads with zeros to 8 digits, so "12345" becomes "00012345".
        If Len(PassWorD) < 8 Then
            For PW = 1 To (8 - Len(PassWorD))
                PassWorD = "0" + PassWorD
            Next PW
        End If
        ' Reassembles four TegWbb-length pieces in the order 1, TbgWbb, TcgWbb, TdgWbb, scales the
        ' result by TdgWbb and pads it to 8 digits again.
        PassWorD2 = ""
        PassWorD2 = PassWorD2 + Mid(PassWorD, 1, TegWbb)
        PassWorD2 = PassWorD2 + Mid(PassWorD, TbgWbb, TegWbb)
        PassWorD2 = PassWorD2 + Mid(PassWorD, TcgWbb, TegWbb)
        PassWorD2 = PassWorD2 + Mid(PassWorD, TdgWbb, TegWbb)
        PassWorD2 = Trim(Str(Val(PassWorD2) * TdgWbb))
        If Len(PassWorD2) < 8 Then
            For PW = 1 To (8 - Len(PassWorD2))
                PassWorD2 = "0" + PassWorD2
            Next PW
        End If
        ' On a match with both time values, PTypeChk is set only when the last three characters
        ' equal abdTaPw. A mismatch sets PTypeChk to 1.
        If PassWorD2 = Time_PASSWORD(0) And PassWorD2 = Time_PASSWORD(3) Then
            If Strings.Right(PASSWORD1, 3) = abdTaPw Then PTypeChk = 759746300
        Else
            PTypeChk = 1
        End If
        Time_PASSWORD(2) = ""
        Dim P_XYA(2) As String
        ' Time_PASSWORD(2) becomes the decimal character codes of Time_PASSWORD(0). The first 8
        ' digits and the rest are scaled separately and wrapped in the abg, abh and abi markers.
        For PW = 1 To Len(Time_PASSWORD(0))
            Time_PASSWORD(2) = Time_PASSWORD(2) & Trim(Str(AscW(Mid(Time_PASSWORD(0), PW, 1))))
        Next PW
        P_XYA(0) = Trim(Str(Val(Strings.Left(Time_PASSWORD(2), 8)) * TbgWbb))
        P_XYA(1) = Trim(Str(Val(Mid(Time_PASSWORD(2), 9)) * TcgWbb))
        Time_PASSWORD(2) = abgTaPw + P_XYA(0) + abhTaPw + P_XYA(1) + abiTaPw
        If PTypeChk <> 1 Then
            If PASSWORD3 = "" Then GoTo PWCHK2X
            If Strings.Left(PASSWORD3, TcgWbb) = abeTaPw And Strings.Right(PASSWORD3, TdgWbb) = abfTaPw Then
                P_XYA(0) = Mid(PASSWORD3, 6)
                P_XYA(0) = Strings.Left(P_XYA(0), Len(P_XYA(0)) - TdgWbb)
                ' The two halves, split at abhTaPw, are rescaled and then compared in swapped
                ' order against Time_PASSWORD(2).
                P_XYA(1) = Trim(Str((Val(Strings.Left(P_XYA(0), InStr(P_XYA(0), abhTaPw) - 1)) / TdgWbb) * TcgWbb))
                P_XYA(2) = Trim(Str((Val(Mid(P_XYA(0), InStr(P_XYA(0), abhTaPw) + 1)) / TegWbb) * TbgWbb))
                If Time_PASSWORD(2) = abgTaPw + P_XYA(2) + abhTaPw + P_XYA(1) + abiTaPw Then PTypeChk = 759746315 Else PTypeChk = 759746300
            Else
                PTypeChk = 759746300
            End If
        End If
PWCHK2X:
    End Sub
End Class
