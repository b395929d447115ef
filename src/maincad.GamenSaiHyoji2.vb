' Redraws the sub_bord picture box as a scaled world-coordinate view with Y pointing up and the
' origin placed by GentenX and GentenY. It builds a new bitmap and Graphics, draws axes, an
' alternating grid and dashed level lines at 500, 3300, 6300 and 9300, then hands off to the
' axis-mode drawing routines. Afterwards it paints a white margin frame and draws the axis names,
' floor labels and a numeric ruler. Text is drawn with the Y axis flipped back so it is not
' mirrored, and the flip is undone before returning.
Imports System.Math

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Graphics over sub_bord's current bitmap, kept at form level; each redraw disposes it and
    ''' creates a new one.
    ''' </summary>
    Dim gSub As System.Drawing.Graphics

    Private Sub GamenSaiHyoji2()
        Dim Bit As Bitmap
        Dim iSub As Integer
        Dim gSub2, gwSub3, gwSub4 As Integer
        Dim tZZ As Integer

        ' Any runtime error skips to the next statement, so a failed draw or a bad setting leaves
        ' a partial picture instead of raising.
        On Error Resume Next

        ' Below 10 pixels the method exits before touching the old bitmap and Graphics, so the
        ' previous picture stays.
        If sub_bord.Width < 10 Then Exit Sub
        If sub_bord.Height < 10 Then Exit Sub

        ' The control is given the new bitmap before the old image is disposed, so it never shows
        ' a disposed image.
        If gSub IsNot Nothing Then gSub.Dispose()
        Dim oldImage As Image = sub_bord.Image
        Bit = New Bitmap(sub_bord.Width, sub_bord.Height)
        sub_bord.Image = Bit
        If oldImage IsNot Nothing Then oldImage.Dispose()
        gSub = System.Drawing.Graphics.FromImage(sub_bord.Image)
        gSub.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAliasGridFit

        wSub = sub_bord.Width
        hSub = sub_bord.Height

        ' Places the origin at the horizontal centre and 4/5 of the way down, shifted by GentenX
        ' and GentenY as fractions of the box size. The negative Y scale makes world Y grow
        ' upwards.
        gSub.TranslateTransform(wSub / 2 + wSub * GentenX, hSub * 4 / 5 + hSub * GentenY)
        gSub.ScaleTransform(scaleFactor, -scaleFactor)
        '---------------------------------------------------------------------------------------------
        ' 画面スケールに応じて表示範囲を拡大する。
        wSub = Int(wSub / scaleFactor)
        hSub = Int(hSub / scaleFactor)
        ' Visible world bounds. Example: an 800x500 box at scaleFactor 0.1 with zero offsets gives
        ' L=-4000, R=4000, T=4000, B=-1000.
        Dim gwSubL As Integer = Int((-wSub) / 2 - wSub * GentenX)
        Dim gwSubR As Integer = Int(wSub / 2 - wSub * GentenX)
        Dim ghSubT As Integer = Int(hSub * 4 / 5 + hSub * GentenY)
        Dim ghSubB As Integer = Int(-hSub / 5 + hSub * GentenY)
        Dim p As New Pen(ColorTranslator.FromOle(RGB(240, 240, 240)))
        Dim oldP As Pen

        ' Each orange axis is drawn only when the other axis's zero lies inside the view.
        If ghSubB < 0 And ghSubT > 0 Then
            gSub.DrawLine(Pens.Orange, gwSubL, 0, gwSubR, 0)
        End If
        If gwSubL < 0 And gwSubR > 0 Then
            gSub.DrawLine(Pens.Orange, 0, ghSubB, 0, ghSubT)
        End If
        ' tZZ alternates each pass, starting with a dash, so odd multiples of GRID are dashed and
        ' even multiples are solid.
        tZZ = 1
        For iSub = 1 To 200
            gSub2 = Int(iSub * Val(GRID))
            ' Stops once both +gSub2 and -gSub2 fall outside the view. If GRID parses as 0, this
            ' never happens and all 200 passes run at x=0.
            If -gSub2 < gwSubL And gSub2 > gwSubR Then Exit For
            oldP = p
            If tZZ = 0 Then
                tZZ = 1
                ' With GRIDColorUpCHK set, the solid lines use a darker shade than the dashed ones
                ' for GridColor 0 to 2. If GridColor is outside 0 to 3, p keeps the previous pen.
                If GRIDColorUpCHK = True Then
                    Select Case GridColor
                        Case 0
                            p = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(206, 206, 206)))
                        Case 1
                            p = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(170, 170, 170)))
                        Case 2
                            p = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(122, 122, 122)))
                        Case 3
                            p = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(122, 122, 122)))
                    End Select
                Else
                    Select Case GridColor
                        Case 0
                            p = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(230, 230, 230)))
                        Case 1
                            p = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(206, 206, 206)))
                        Case 2
                            p = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(170, 170, 170)))
                        Case 3
                            p = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(122, 122, 122)))
                    End Select
                End If
                ' Disposes the replaced pen only when a new one was actually created.
                If p IsNot oldP Then oldP.Dispose()
                p.DashStyle = Drawing2D.DashStyle.Solid
            Else
                tZZ = 0
                Select Case GridColor
                    Case 0
                        p = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(230, 230, 230)))
                    Case 1
                        p = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(206, 206, 206)))
                    Case 2
                        p = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(170, 170, 170)))
                    Case 3
                        p = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(122, 122, 122)))
                End Select
                If p IsNot oldP Then oldP.Dispose()
                p.DashStyle = Drawing2D.DashStyle.Dash
                ' Below scale 0.025, dashed lines are skipped so that only every second grid line
                ' shows.
                If scaleFactor < 0.025 Then Continue For
            End If

            If gSub2 < gwSubR Then
                gSub.DrawLine(p, gSub2, ghSubB, gSub2, ghSubT)
            End If

            If -gSub2 > gwSubL Then
                gSub.DrawLine(p, -gSub2, ghSubB, -gSub2, ghSubT)
            End If
        Next iSub

        ' Horizontal dashed level lines use the dashed grid colour and span the full view width.
        oldP = p
        Select Case GridColor
            Case 0
                p = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(230, 230, 230)))
            Case 1
                p = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(206, 206, 206)))
            Case 2
                p = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(170, 170, 170)))
            Case 3
                p = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(122, 122, 122)))
        End Select
        If p IsNot oldP Then oldP.Dispose()
        p.DashStyle = Drawing2D.DashStyle.Dash
        gSub.DrawLine(p, gwSubL, 500, gwSubR, 500)
        gSub.DrawLine(p, gwSubL, 3300, gwSubR, 3300)
        ' Kaidate 0 draws only 500 and 3300, Kaidate 1 adds 6300, and any other value adds 6300
        ' and 9300.
        If Kaidate = 0 Then
        Else
            gSub.DrawLine(p, gwSubL, 6300, gwSubR, 6300)
            If Kaidate = 1 Then
            Else
                gSub.DrawLine(p, gwSubL, 9300, gwSubR, 9300)
            End If
        End If

        ' Modes 1 and 2 run one sequence and mode 3 runs the Naname variants; in mode 3 the
        ' Setugou step comes before the width step. Both end with KanaguJikuHyoji.
        If JikuHyoji = 1 Or JikuHyoji = 2 Then
            WidthSanteiMain()
            HasiraHyoji()
            SetugouKeisan()
            KanaguJikuHyoji()
        ElseIf JikuHyoji = 3 Then
            SetugouKeisanNaname()
            WidthSanteiNaname()
            HasiraHyojiNaname()
            KanaguJikuHyoji()
        End If
        stuvwxy = HozonCHK
        stuuwxy = HozonCHK
        stuvvxy = HozonCHK
        stuvxxy = HozonCHK
        sttvwxy = HozonCHK
        stuwwxy = HozonCHK
        '---------------------------------------------------------------------------------------------
        ' 一覧図、コメント枠を作成
        gwSub3 = CInt(Int(30 / scaleFactor))
        gwSub4 = CInt(Int(20 / scaleFactor))

        ' The margins are 30 pixels on the left, right and bottom and 20 pixels at the top,
        ' converted to world units. They cover grid lines drawn in those strips, and the labels
        ' are drawn on top later.
        gSub.FillRectangle(Brushes.White, gwSubL, ghSubT - gwSub4, gwSubR - gwSubL, gwSub4)
        gSub.FillRectangle(Brushes.White, gwSubL, ghSubB, gwSubR - gwSubL, gwSub3) '下枠
        gSub.FillRectangle(Brushes.White, gwSubL, ghSubB, gwSub3, ghSubT - ghSubB) '左枠
        gSub.FillRectangle(Brushes.White, gwSubR - gwSub3, ghSubB, gwSub3, ghSubT - ghSubB) '右枠

        '一覧図枠作成
        p.DashStyle = Drawing2D.DashStyle.Solid
        ' The inner orange rectangle lies exactly inside the white margins.
        gSub.DrawRectangle(Pens.Orange, gwSubL + gwSub3, ghSubB + gwSub3, gwSubR - gwSubL - gwSub3 * 2, ghSubT - ghSubB - gwSub3 - gwSub4)

        Dim Main_Str As String = ""
        Dim FontSub As System.Drawing.Font

        ' Above scale 0.04, the size is divided by the scale so text keeps the same screen size.
        ' At or below 0.04 it stays fixed in world units and shrinks with zoom, e.g. 300 at 0.08
        ' becomes 150.
        Dim FontSize3 As Integer = 300
        If scaleFactor > 0.04 Then
            FontSize3 = Fix(FontSize3 * 0.04 / scaleFactor)
        End If
        FontSub = New System.Drawing.Font("ＭＳ ゴシック", FontSize3, FontStyle.Regular)
        Dim TenkaFormat As New StringFormat()
        Dim strSize As SizeF
        ' Flips Y back to downward so text is upright. From here on, a world Y of v is drawn at
        ' -v, which is why the DrawY values are negated.
        gSub.ScaleTransform(1, -1)
        Dim DrawX, DrawY As Single

        FontSize3 = 250
        If scaleFactor > 0.04 Then
            FontSize3 = Fix(FontSize3 * 0.04 / scaleFactor)
        End If
        FontSub.Dispose()
        FontSub = New System.Drawing.Font("ＭＳ Ｐゴシック", FontSize3, FontStyle.Regular)

        ' Z0 is placed left of the frame at y=0 and vertically centred, only when y=0 lies between
        ' the bottom and top margins.
        If ghSubB + gwSub3 < 0 And ghSubT - gwSub4 > 0 Then
            Main_Str = "Z0"
            strSize = gSub.MeasureString(Main_Str, FontSub, 3000, TenkaFormat)
            DrawX = gwSubL + gwSub3 - Round(strSize.Width, 0)
            DrawY = -Round(strSize.Height / 2, 0)
            gSub.DrawString(Main_Str, FontSub, Brushes.Red, DrawX, DrawY)
        End If

        ' X0 or Y0 is chosen from the axis mode, and in mode 3 from NanameSinData(NTori, 0) being
        ' 3 or 4.
        If Not DXF_HyojiChk = True Then
            If gwSubL + gwSub3 < 0 And gwSubR - gwSub3 > 0 Then
                If JikuHyoji = 2 Or (JikuHyoji = 3 And NanameSinData(NTori, 0) = 4) Then
                    Main_Str = "Y0"
                ElseIf JikuHyoji = 1 Or (JikuHyoji = 3 And NanameSinData(NTori, 0) = 3) Then
                    Main_Str = "X0"
                End If

                strSize = gSub.MeasureString(Main_Str, FontSub, 3000, TenkaFormat)
                DrawX = Round(-strSize.Width / 2, 0)
                ' -ghSubB - gwSub3 is the inner frame's bottom edge in flipped coordinates. The
                ' extra 3 pixels put the label just inside the bottom margin.
                DrawY = -ghSubB - gwSub3 + Int(3 / scaleFactor)
                gSub.DrawString(Main_Str, FontSub, Brushes.Red, DrawX, DrawY)
            End If

            ' The floor labels sit right-aligned against the left frame at the level lines. The
            ' top level is labelled RSL, and its height depends on Kaidate in the same way as the
            ' dashed lines.
            Main_Str = "1FL"
            strSize = gSub.MeasureString(Main_Str, FontSub, 3000, TenkaFormat)
            DrawX = gwSubL + gwSub3 - Round(strSize.Width, 0)
            DrawY = -Round(strSize.Height / 2, 0) - 500
            gSub.DrawString(Main_Str, FontSub, Brushes.Black, DrawX, DrawY)
            If Kaidate = 0 Then
                Main_Str = "RSL"
                strSize = gSub.MeasureString(Main_Str, FontSub, 3000, TenkaFormat)
                DrawX = gwSubL + gwSub3 - Round(strSize.Width, 0)
                DrawY = -Round(strSize.Height / 2, 0) - 3300
                gSub.DrawString(Main_Str, FontSub, Brushes.Black, DrawX, DrawY)
            Else
                Main_Str = "2FL"
                strSize = gSub.MeasureString(Main_Str, FontSub, 3000, TenkaFormat)
                DrawX = gwSubL + gwSub3 - Round(strSize.Width, 0)
                DrawY = -Round(strSize.Height / 2, 0) - 3300
                gSub.DrawString(Main_Str, FontSub, Brushes.Black, DrawX, DrawY)
                If Kaidate = 1 Then
                    Main_Str = "RSL"
                    strSize = gSub.MeasureString(Main_Str, FontSub, 3000, TenkaFormat)
                    DrawX = gwSubL + gwSub3 - Round(strSize.Width, 0)
                    DrawY = -Round(strSize.Height / 2, 0) - 6300
                    gSub.DrawString(Main_Str, FontSub, Brushes.Black, DrawX, DrawY)
                Else
                    Main_Str = "3FL"
                    strSize = gSub.MeasureString(Main_Str, FontSub, 3000, TenkaFormat)
                    DrawX = gwSubL + gwSub3 - Round(strSize.Width, 0)
                    DrawY = -Round(strSize.Height / 2, 0) - 6300
                    gSub.DrawString(Main_Str, FontSub, Brushes.Black, DrawX, DrawY)
                    Main_Str = "RSL"
                    strSize = gSub.MeasureString(Main_Str, FontSub, 3000, TenkaFormat)
                    DrawX = gwSubL + gwSub3 - Round(strSize.Width, 0)
                    DrawY = -Round(strSize.Height / 2, 0) - 9300
                    gSub.DrawString(Main_Str, FontSub, Brushes.Black, DrawX, DrawY)
                End If
            End If
        End If

        FontSize3 = 200
        If scaleFactor > 0.04 Then
            FontSize3 = Fix(FontSize3 * 0.04 / scaleFactor)
        End If

        FontSub.Dispose()
        FontSub = New System.Drawing.Font("ＭＳ Ｐゴシック", FontSize3, FontStyle.Regular)

        ' Ruler numbers fall at every second grid line, matching the solid lines. For example,
        ' GRID "455" gives 910, 1820 and so on, with "-" added on the left side, and only values
        ' inside the frame are shown.
        For iSub = 1 To 100
            gSub2 = Int(iSub * Val(GRID) * 2)
            If -gSub2 < gwSubL + gwSub3 And gSub2 > gwSubR - gwSub3 Then Exit For
            If gSub2 < gwSubR - gwSub3 And gSub2 > gwSubL + gwSub3 Then
                Main_Str = CStr(gSub2)
                strSize = gSub.MeasureString(Main_Str, FontSub, 4000, TenkaFormat)
                DrawX = gSub2 - Round(strSize.Width / 2, 0)
                DrawY = -ghSubB - gwSub3 + Int(3 / scaleFactor)
                gSub.DrawString(Main_Str, FontSub, Brushes.Black, DrawX, DrawY)
            End If

            If -gSub2 > gwSubL + gwSub3 And -gSub2 < gwSubR - gwSub3 Then
                Main_Str = "-" & CStr(gSub2)
                strSize = gSub.MeasureString(Main_Str, FontSub, 4000, TenkaFormat)
                DrawX = -gSub2 - Round(strSize.Width / 2, 0)
                DrawY = -ghSubB - gwSub3 + Int(3 / scaleFactor)
                gSub.DrawString(Main_Str, FontSub, Brushes.Black, DrawX, DrawY)
            End If
        Next iSub

        ' The second flip returns the transform to the Y-up state set at the start.
        gSub.ScaleTransform(1, -1)
        FontSub.Dispose()
        ' Only the last pen is left to dispose, since each replaced pen was released inside the
        ' loops.
        p.Dispose()
    End Sub

End Class
