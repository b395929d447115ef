' Draws the table-of-contents page of the printout onto a supplied Graphics, working in
' millimetres, as part of the insatu form. Each report section whose checkbox is ticked gets a
' title at a fixed indent and a right-aligned page number. A running page counter advances by a
' page count worked out from the form's checkboxes and from shared data such as Kaidate, KabeYoso,
' YukaMaisu, KabeMaisuDataX/Y, SinData, CadData and HyoList1Count. Because of this, the order of
' the blocks fixes every later page number. The routine also writes shared fields (PLeft, PTop,
' InjiTop, W, MokujiPageNo, PPP, JikuHyoji), uses ListBox1's items as scratch storage, and calls
' ZahyoSantei while keeping YTori and XTori unchanged.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Renders the contents page and returns nothing. The visible result is the drawing on g, plus
    ''' side effects on shared fields such as InjiTop, MokujiPageNo and ListBox1's item list. MPN
    ''' starts at 1 and is printed for each entry before it is advanced, so each number is the first
    ''' page of that section.
    ''' </summary>
    Private Sub 目次作成新(ByVal g As Graphics)
        Dim Pen1 As New System.Drawing.Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim Brs1 As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim FontSize As Single = 600
        Dim FT1 As New Font(InsatuFont, FontSize, FontStyle.Regular)
        Dim DrawPos As Single, DrawPos1 As Single
        Dim MPN As Integer
        Dim SF As New StringFormat()
        Dim WW3(4) As Single
        Dim cnt As Integer, cnt1 As Integer, cnt2 As Integer, cnt12 As Integer, I As Integer, J As Integer
        Dim SS1 As Single
        Dim YTttemp As Integer
        Dim XTttemp As Integer

        cnt = 0 : cnt1 = 0 : cnt2 = 0 : cnt12 = 0
        I = 0 : J = 0
        ' Every coordinate and font placement below is in millimetres, so the offsets such as 40,
        ' 150 and 180 are page distances.
        g.PageUnit = GraphicsUnit.Millimeter

        ' Left margin: with a printer X offset of 5 or less, the offset is subtracted from 20; for
        ' example, an offset of 3 gives PLeft = 17. Any larger offset gives a flat 15.
        If PrOffsetX <= 5 Then
            PLeft = 20 - PrOffsetX   '左マージン
        Else
            PLeft = 15
        End If
        ' The top margin follows the same rule from 15. For example, an offset of 2 gives PTop =
        ' 13, and any offset over 5 gives 10.
        If PrOffsetY <= 5 Then
            PTop = 15 - PrOffsetY   '上マージン
        Else
            PTop = 10
        End If
        ' When the bottom-centre page-number option is ticked, the whole page shifts 4 mm further
        ' left.
        If Check頁印刷中央下.Checked = True Then
            PLeft -= 4
        End If
        ' Val returns 0 when DATEprint does not start with a number, so in that case the header
        ' carries only the program name and VERSION. Otherwise the date text is prefixed.
        If Val(DATEprint) = 0 Then
            W = "/耐震Check5 " + VERSION + "/"
        Else
            W = DATEprint & "  /耐震Check5 " & VERSION & "/"
        End If
        FontSize = 8
        FT1.Dispose()
        FT1 = New Font(InsatuFont, FontSize, FontStyle.Regular)
        ' Two 8-point header lines sit above the top margin, at PTop - 10 and PTop - 7. The second
        ' line prints Komoku(0).
        DrawPos = PLeft : DrawPos1 = PTop - 10
        g.DrawString(W, FT1, Brushes.Black, DrawPos, DrawPos1)
        W = Komoku(0) : DrawPos = PLeft : DrawPos1 = PTop - 7
        g.DrawString(W, FT1, Brushes.Black, DrawPos, DrawPos1)
        ' InjiTop is the vertical cursor for the contents rows. It starts 15 mm below PTop and is
        ' moved a further 20 mm before the first entry.
        InjiTop = PTop + 15
        FontSize = 14
        FT1.Dispose()
        FT1 = New Font(InsatuFont, FontSize, FontStyle.Regular)
        W = "目　　次"
        ' The title is centred in a 180 mm band starting at PLeft. For example, a measured width
        ' of 30 mm places it at PLeft + 75. It is also centred vertically on PTop using half its
        ' measured height.
        Dim SSF1 As SizeF = g.MeasureString(W, FT1, 1000, SF)
        DrawPos = PLeft + Math.Round((180 - SSF1.Width) / 2, 0) : DrawPos1 = PTop - Math.Round(SSF1.Height / 2, 0)
        g.DrawString(W, FT1, Brushes.Black, DrawPos, DrawPos1)
        ' The page counter starts at 1. Each block below prints MPN, then adds the number of pages
        ' its section will take.
        MPN = 1
        FontSize = 10
        FT1.Dispose()
        FT1 = New Font(InsatuFont, FontSize, FontStyle.Regular)
        InjiTop = InjiTop + 20
        ' Each entry follows the same pattern. The height of "*" centres the row on InjiTop, and
        ' the title goes at PLeft + 40. The number, left-padded to 10 characters, is right-aligned
        ' so it ends at PLeft + 150. MokujiPageNo records the first page of the latest entry, and
        ' the row pitch is 10 mm.
        If Check総合評価.Checked = True Then
            W = "*"
            SSF1 = g.MeasureString(W, FT1, 2000, SF)
            W = "総　合　評　価"
            DrawPos = PLeft + 40 : DrawPos1 = InjiTop - Math.Round(SSF1.Height / 2, 0)
            g.DrawString(W, FT1, Brushes.Black, DrawPos, DrawPos1)
            W = CStr(MPN)
            ' Space(10 - Len(W)) pads the number to ten characters. For example, "12" gets 8
            ' leading spaces. Only the measured width is used to right-align it.
            W = Space(10 - Len(W)) + W
            SSF1 = g.MeasureString(W, FT1, 2000, SF)
            DrawPos = PLeft + 150 - Math.Round(SSF1.Width, 0)
            DrawPos1 = InjiTop - Math.Round(SSF1.Height / 2, 0)
            g.DrawString(W, FT1, Brushes.Black, DrawPos, DrawPos1)
            MokujiPageNo = MPN
            MPN += 1
            ' When TaiShindan is 2 this section takes three pages instead of one.
            If TaiShindan = 2 Then
                MPN += 2
            End If
            InjiTop = InjiTop + 10
        End If
        If Check建物概要調査.Checked = True And
            (Check建物概要調査Ａ.Checked = True Or Check建物概要調査Ｂ.Checked = True) Then
            W = "*"
            SSF1 = g.MeasureString(W, FT1, 2000, SF)
            W = "建物概要調査表"
            DrawPos = PLeft + 40 : DrawPos1 = InjiTop - Math.Round(SSF1.Height / 2, 0)
            g.DrawString(W, FT1, Brushes.Black, DrawPos, DrawPos1)

            W = CStr(MPN)
            W = Space(10 - Len(W)) + W
            SSF1 = g.MeasureString(W, FT1, 2000, SF)
            DrawPos = PLeft + 150 - Math.Round(SSF1.Width, 0)
            DrawPos1 = InjiTop - Math.Round(SSF1.Height / 2, 0)
            g.DrawString(W, FT1, Brushes.Black, DrawPos, DrawPos1)
            MokujiPageNo = MPN
            ' The A and B sub-options each add one page, so this entry spans 1 or 2 pages. The
            ' block is only entered if at least one of them is ticked.
            If Check建物概要調査Ａ.Checked = True Then MPN += 1
            If Check建物概要調査Ｂ.Checked = True Then MPN += 1
            InjiTop = InjiTop + 10
        End If

        If Check聞取調査.Checked = True Then
            W = "*"
            SSF1 = g.MeasureString(W, FT1, 2000, SF)
            W = "聞き取り調査"
            DrawPos = PLeft + 40 : DrawPos1 = InjiTop - Math.Round(SSF1.Height / 2, 0)
            g.DrawString(W, FT1, Brushes.Black, DrawPos, DrawPos1)

            W = CStr(MPN)
            W = Space(10 - Len(W)) + W
            SSF1 = g.MeasureString(W, FT1, 2000, SF)
            DrawPos = PLeft + 150 - Math.Round(SSF1.Width, 0)
            DrawPos1 = InjiTop - Math.Round(SSF1.Height / 2, 0)
            g.DrawString(W, FT1, Brushes.Black, DrawPos, DrawPos1)
            MokujiPageNo = MPN : MPN += 1
            InjiTop = InjiTop + 10
        End If
        If Check伝統老朽度.Checked = True Then
            W = "*"
            SSF1 = g.MeasureString(W, FT1, 2000, SF)
            W = "伝統構法　老朽度"
            DrawPos = PLeft + 40 : DrawPos1 = InjiTop - Math.Round(SSF1.Height / 2, 0)
            g.DrawString(W, FT1, Brushes.Black, DrawPos, DrawPos1)

            W = CStr(MPN)
            W = Space(10 - Len(W)) + W
            SSF1 = g.MeasureString(W, FT1, 2000, SF)
            DrawPos = PLeft + 150 - Math.Round(SSF1.Width, 0)
            DrawPos1 = InjiTop - Math.Round(SSF1.Height / 2, 0)
            g.DrawString(W, FT1, Brushes.Black, DrawPos, DrawPos1)
            MokujiPageNo = MPN : MPN += 1
            InjiTop = InjiTop + 10
        End If
        If Check平面図.Checked = True Then
            W = "*"
            SSF1 = g.MeasureString(W, FT1, 2000, SF)
            W = "平　面　図"
            DrawPos = PLeft + 40 : DrawPos1 = InjiTop - Math.Round(SSF1.Height / 2, 0)
            g.DrawString(W, FT1, Brushes.Black, DrawPos, DrawPos1)

            W = CStr(MPN)
            W = Space(10 - Len(W)) + W
            SSF1 = g.MeasureString(W, FT1, 2000, SF)
            DrawPos = PLeft + 150 - Math.Round(SSF1.Width, 0)
            DrawPos1 = InjiTop - Math.Round(SSF1.Height / 2, 0)
            g.DrawString(W, FT1, Brushes.Black, DrawPos, DrawPos1)
            MokujiPageNo = MPN
            ' Each ticked floor plan adds one page. The 改修, 接合 and 劣化 options add one page per
            ' storey (Kaidate + 1) each. For example, with Kaidate = 1, ticking the 1st and 2nd
            ' floors and 接合 advances MPN by 1 + 1 + 2 = 4.
            If Check平面１階.Checked = True Then MPN += 1
            If Check平面２階.Checked = True Then MPN += 1
            If Check平面３階.Checked = True Then MPN += 1
            If Check平面改修.Checked = True Then MPN = MPN + Kaidate + 1
            If Check平面基礎.Checked = True Then MPN += 1
            If Check平面接合.Checked = True Then MPN = MPN + Kaidate + 1
            If Check平面劣化.Checked = True Then MPN = MPN + Kaidate + 1
            InjiTop = InjiTop + 10
        End If
        If Check水平構面.Checked = True Then
            W = "*"
            SSF1 = g.MeasureString(W, FT1, 2000, SF)
            W = "水　平　構　面"
            DrawPos = PLeft + 40 : DrawPos1 = InjiTop - Math.Round(SSF1.Height / 2, 0)
            g.DrawString(W, FT1, Brushes.Black, DrawPos, DrawPos1)
            W = MPN : W = Space(10 - Len(W)) + W

            SSF1 = g.MeasureString(W, FT1, 2000, SF)
            DrawPos = PLeft + 150 - Math.Round(SSF1.Width, 0)
            DrawPos1 = InjiTop - Math.Round(SSF1.Height / 2, 0)
            g.DrawString(W, FT1, Brushes.Black, DrawPos, DrawPos1)
            ' One page is added per ticked storey, plus one more page that is always added for
            ' this section.
            MokujiPageNo = MPN
            If Check水平構１階.Checked = True Then MPN += 1
            If Check水平構２階.Checked = True Then MPN += 1
            If Check水平構３階.Checked = True Then MPN += 1
            MPN += 1
            InjiTop = InjiTop + 10
        End If
        If Check建物概要.Checked = True Then
            W = "*"
            SSF1 = g.MeasureString(W, FT1, 2000, SF)
            W = "建　物　概　要"
            DrawPos = PLeft + 40 : DrawPos1 = InjiTop - Math.Round(SSF1.Height / 2, 0)
            g.DrawString(W, FT1, Brushes.Black, DrawPos, DrawPos1)

            W = CStr(MPN)
            W = Space(10 - Len(W)) + W
            SSF1 = g.MeasureString(W, FT1, 2000, SF)
            DrawPos = PLeft + 150 - Math.Round(SSF1.Width, 0)
            DrawPos1 = InjiTop - Math.Round(SSF1.Height / 2, 0)
            g.DrawString(W, FT1, Brushes.Black, DrawPos, DrawPos1)
            MokujiPageNo = MPN : MPN += 1
            InjiTop = InjiTop + 10
        End If
        If Check壁仕様一覧.Checked = True And
             (Check壁仕様１.Checked = True Or Check壁仕様２.Checked = True) Then
            W = "*"
            SSF1 = g.MeasureString(W, FT1, 2000, SF)
            W = "壁 仕 様 一 覧"
            DrawPos = PLeft + 40 : DrawPos1 = InjiTop - Math.Round(SSF1.Height / 2, 0)
            g.DrawString(W, FT1, Brushes.Black, DrawPos, DrawPos1)

            W = CStr(MPN)
            W = Space(10 - Len(W)) + W
            SSF1 = g.MeasureString(W, FT1, 2000, SF)
            DrawPos = PLeft + 150 - Math.Round(SSF1.Width, 0)
            DrawPos1 = InjiTop - Math.Round(SSF1.Height / 2, 0)
            g.DrawString(W, FT1, Brushes.Black, DrawPos, DrawPos1)
            MokujiPageNo = MPN
            ' Two pages are possible per wall-spec sheet. Rows 0-9 form one group and rows 10-19
            ' another, and a group adds a page when any of its rows has a positive
            ' Val(KabeYoso(row, 6)). Exit For stops at the first hit, so a group counts once
            ' however many rows qualify.
            cnt = 0
            If Check壁仕様１.Checked = True Then
                For cnt1 = 0 To 9
                    If Val(KabeYoso(cnt1, 6)) > 0 Then
                        cnt = 1
                        Exit For
                    End If
                Next
                For cnt1 = 10 To 19
                    If Val(KabeYoso(cnt1, 6)) > 0 Then
                        ' cnt += 1 also works when the first group was empty: cnt is then 0 and
                        ' becomes 1. The total is therefore 0, 1 or 2.
                        cnt += 1
                        Exit For
                    End If
                Next
                MPN = MPN + cnt
            End If
            ' The second sheet repeats the same two-group test on rows 20-29 and 30-39.
            cnt = 0
            If Check壁仕様２.Checked = True Then
                For cnt1 = 20 To 29
                    If Val(KabeYoso(cnt1, 6)) > 0 Then
                        cnt = 1
                        Exit For
                    End If
                Next
                For cnt1 = 30 To 39
                    If Val(KabeYoso(cnt1, 6)) > 0 Then
                        cnt += 1
                        Exit For
                    End If
                Next
                MPN = MPN + cnt
            End If
            InjiTop = InjiTop + 10
        End If
        If Check床面積.Checked = True Then
            W = "*"
            SSF1 = g.MeasureString(W, FT1, 2000, SF)
            W = "床　面　積"
            DrawPos = PLeft + 40 : DrawPos1 = InjiTop - Math.Round(SSF1.Height / 2, 0)
            g.DrawString(W, FT1, Brushes.Black, DrawPos, DrawPos1)

            W = CStr(MPN)
            W = Space(10 - Len(W)) + W
            SSF1 = g.MeasureString(W, FT1, 2000, SF)
            DrawPos = PLeft + 150 - Math.Round(SSF1.Width, 0)
            DrawPos1 = InjiTop - Math.Round(SSF1.Height / 2, 0)
            g.DrawString(W, FT1, Brushes.Black, DrawPos, DrawPos1)
            MokujiPageNo = MPN
            ' Floor-area pages depend on the storey count. With Kaidate = 0 there is one page.
            ' Otherwise the row counts of the two floors are tested: (a + b) * 3 + 139 must stay
            ' at or below 270 to fit on one page. For example, 20 + 20 gives 259, which is one
            ' page, while 25 + 20 gives 274, which is two.
            If Kaidate = 0 Then
                MPN += 1
            ElseIf Kaidate = 1 Then
                If (Val(YukaMaisu(1)) + Val(YukaMaisu(2))) * 3 + 139 <= 270 Then
                    MPN += 1
                Else
                    MPN += 2
                End If
            ElseIf Kaidate = 2 Then
                If (Val(YukaMaisu(2)) + Val(YukaMaisu(3))) * 3 + 139 <= 270 Then
                    MPN += 1
                Else
                    MPN += 2
                End If
                ' With Kaidate = 2 the test covers floors 2 and 3, and one extra page is always
                ' added on top.
                MPN += 1
            End If
            InjiTop = InjiTop + 10
        End If
        If Check耐力要素.Checked = True Then
            W = "*"
            SSF1 = g.MeasureString(W, FT1, 2000, SF)
            W = "耐　力　要　素"
            DrawPos = PLeft + 40 : DrawPos1 = InjiTop - Math.Round(SSF1.Height / 2, 0)
            g.DrawString(W, FT1, Brushes.Black, DrawPos, DrawPos1)
            W = CStr(MPN) : W = Space(10 - Len(W)) + W
            SSF1 = g.MeasureString(W, FT1, 2000, SF)
            DrawPos = PLeft + 150 - Math.Round(SSF1.Width, 0)
            DrawPos1 = InjiTop - Math.Round(SSF1.Height / 2, 0)
            g.DrawString(W, FT1, Brushes.Black, DrawPos, DrawPos1)
            MokujiPageNo = MPN
            ' When TaiShindan is 2, each ticked storey takes 4 pages, plus 1 fixed page. One more
            ' page is added each when KabeSujiHoseiChk is set and when TairyokuKeisan is not 2.
            ' Each storey and direction with more than 67 in KabeMaisuDataX/Y adds 2 pages.
            If TaiShindan = 2 Then
                If Check耐力要１階.Checked = True Then MPN += 4
                If Check耐力要２階.Checked = True Then MPN += 4
                If Check耐力要３階.Checked = True Then MPN += 4
                MPN = MPN + 1
                If KabeSujiHoseiChk = True Then MPN += 1
                If TairyokuKeisan <> 2 Then MPN += 1
                For J = 1 To Kaidate + 1
                    ' The Then branches are empty, so only counts above the threshold add pages.
                    ' For example, 70 in X and 40 in Y on one storey adds 2.
                    If KabeMaisuDataX(J) <= 67 Then
                    Else
                        MPN += 2
                    End If
                    If KabeMaisuDataY(J) <= 67 Then
                    Else
                        MPN += 2
                    End If
                Next J
            Else
                ' Otherwise each ticked storey takes 2 pages when TairyokuKeisan is 2 and 3 pages
                ' in all other cases. Overflow pages are then added per storey from 1 to Kaidate +
                ' 1.
                If TairyokuKeisan = 2 Then
                    If Check耐力要１階.Checked = True Then MPN += 2
                    If Check耐力要２階.Checked = True Then MPN += 2
                    If Check耐力要３階.Checked = True Then MPN += 2
                Else
                    If Check耐力要１階.Checked = True Then MPN += 3
                    If Check耐力要２階.Checked = True Then MPN += 3
                    If Check耐力要３階.Checked = True Then MPN += 3
                End If
                For J = 1 To Kaidate + 1
                    ' When TairyokuKeisan is 3 the overflow threshold is 67 rows per direction. An
                    ' extra page is also added when PPP, the larger of the UX/DX counts plus the
                    ' larger of the LY/RY counts, exceeds 36. For example, UX 20, DX 15, LY 10 and
                    ' RY 18 give 20 + 18 = 38, which adds one page. PPP is a shared field and is
                    ' overwritten here.
                    If TairyokuKeisan = 3 Then
                        If KabeMaisuDataX(J) <= 67 Then
                        Else
                            MPN += 1
                        End If
                        If KabeMaisuDataY(J) <= 67 Then
                        Else
                            MPN += 1
                        End If
                        If JusokuUXcount(J) > JusokuDXcount(J) Then
                            PPP = JusokuUXcount(J)
                        Else
                            PPP = JusokuDXcount(J)
                        End If
                        If JusokuLYcount(J) > JusokuRYcount(J) Then
                            PPP += JusokuLYcount(J)
                        Else
                            PPP += JusokuRYcount(J)
                        End If
                        If PPP > 36 Then
                            MPN += 1
                        End If
                    Else
                        ' For every other calculation mode the threshold is 50 rows per direction,
                        ' and each direction over it adds one page.
                        If KabeMaisuDataX(J) <= 50 Then
                        Else
                            MPN += 1
                        End If
                        If KabeMaisuDataY(J) <= 50 Then
                        Else
                            MPN += 1
                        End If
                    End If
                Next J
            End If
            InjiTop = InjiTop + 10
        End If
        If Check劣化度低減.Checked = True Then
            W = "*"
            SSF1 = g.MeasureString(W, FT1, 2000, SF)
            W = "劣化度による低減係数"
            DrawPos = PLeft + 40 : DrawPos1 = InjiTop - Math.Round(SSF1.Height / 2, 0)
            g.DrawString(W, FT1, Brushes.Black, DrawPos, DrawPos1)

            W = CStr(MPN)
            W = Space(10 - Len(W)) + W
            SSF1 = g.MeasureString(W, FT1, 2000, SF)
            DrawPos = PLeft + 150 - Math.Round(SSF1.Width, 0)
            DrawPos1 = InjiTop - Math.Round(SSF1.Height / 2, 0)
            g.DrawString(W, FT1, Brushes.Black, DrawPos, DrawPos1)
            MokujiPageNo = MPN : MPN += 1
            InjiTop = InjiTop + 10
        End If
        If Check必要保有耐力.Checked = True Then
            W = "*"
            SSF1 = g.MeasureString(W, FT1, 2000, SF)
            ' The title depends on two values. It reads 上部構造評点計算表 only when TaiShindan is 1 and
            ' HokokusyoBango is 2; every other case uses 必要耐力・保有耐力.
            If TaiShindan = 1 Then
                If HokokusyoBango = 2 Then
                    W = "上部構造評点計算表"
                Else
                    W = "必要耐力・保有耐力"
                End If
            Else
                W = "必要耐力・保有耐力"
            End If
            DrawPos = PLeft + 40 : DrawPos1 = InjiTop - Math.Round(SSF1.Height / 2, 0)
            g.DrawString(W, FT1, Brushes.Black, DrawPos, DrawPos1)

            W = CStr(MPN)
            W = Space(10 - Len(W)) + W
            SSF1 = g.MeasureString(W, FT1, 2000, SF)
            DrawPos = PLeft + 150 - Math.Round(SSF1.Width, 0)
            DrawPos1 = InjiTop - Math.Round(SSF1.Height / 2, 0)
            g.DrawString(W, FT1, Brushes.Black, DrawPos, DrawPos1)
            MokujiPageNo = MPN : MPN += 1
            InjiTop = InjiTop + 10
        End If
        If Check注意事項.Checked = True Then
            W = "*"
            SSF1 = g.MeasureString(W, FT1, 2000, SF)
            W = "注　意　事　項"
            DrawPos = PLeft + 40 : DrawPos1 = InjiTop - Math.Round(SSF1.Height / 2, 0)
            g.DrawString(W, FT1, Brushes.Black, DrawPos, DrawPos1)

            W = CStr(MPN)
            W = Space(10 - Len(W)) + W
            SSF1 = g.MeasureString(W, FT1, 2000, SF)
            DrawPos = PLeft + 150 - Math.Round(SSF1.Width, 0)
            DrawPos1 = InjiTop - Math.Round(SSF1.Height / 2, 0)
            g.DrawString(W, FT1, Brushes.Black, DrawPos, DrawPos1)
            MokujiPageNo = MPN : MPN += 1
            InjiTop = InjiTop + 10
        End If
        If Check軸組Ｘ方向.Checked = True Then
            W = "*"
            SSF1 = g.MeasureString(W, FT1, 2000, SF)
            W = "Ｎ値計算書　Ｘ方向"
            DrawPos = PLeft + 40 : DrawPos1 = InjiTop - Math.Round(SSF1.Height / 2, 0)
            g.DrawString(W, FT1, Brushes.Black, DrawPos, DrawPos1)

            W = CStr(MPN)
            W = Space(10 - Len(W)) + W
            SSF1 = g.MeasureString(W, FT1, 2000, SF)
            DrawPos = PLeft + 150 - Math.Round(SSF1.Width, 0)
            DrawPos1 = InjiTop - Math.Round(SSF1.Height / 2, 0)
            g.DrawString(W, FT1, Brushes.Black, DrawPos, DrawPos1)
            MokujiPageNo = MPN
            ' SS1 counts the pages of the X-direction sheets, and JikuHyoji = 1 selects the X
            ' scan. The loop finds the smallest group number in SinData column 9 among rows with
            ' column 0 = 2 and column 7 = 2. A cnt12 of 0 is treated as not yet set, so the first
            ' match seeds it.
            SS1 = 0
            JikuHyoji = 1
            cnt12 = 0
            For cnt = 1 To SinCount
                If SinData(cnt, 0) = 2 And SinData(cnt, 7) = 2 Then
                    If cnt12 = 0 Then
                        cnt12 = SinData(cnt, 9)
                    Else
                        If cnt12 > SinData(cnt, 9) Then
                            cnt12 = SinData(cnt, 9)
                        End If
                    End If
                End If
            Next
' Each pass handles one group number cnt12. ListBox1's items are cleared and refilled with the
' distinct positions met along all matching lines. Each position is stored as value * 10 + 500000
' and decoded back by the reverse formula; for example, 123.4 is stored as 501234.
TestLabel1:
            ListBox1.Items.Clear()
            For cnt2 = 1 To SinCount
                If JikuHyoji = 1 And SinData(cnt2, 0) = 2 And SinData(cnt2, 9) = cnt12 Then
                    For cnt = 1 To LineCount
                        ' Only CadData records of type 4, 41 or 6 are scanned. The first endpoint
                        ' (columns 1 and 2) is tested for every type, and the second endpoint
                        ' (columns 3 and 4) only for types 4 and 41. The match is against SinData
                        ' column 2, within ±SakuzuGosa.
                        If CadData(cnt, 0) = 4 Or CadData(cnt, 0) = 41 Or
                            CadData(cnt, 0) = 6 Then
                            '横線の処理
                            If CadData(cnt, 2) >= SinData(cnt2, 2) - SakuzuGosa And
                                CadData(cnt, 2) <= SinData(cnt2, 2) + SakuzuGosa Then
                                '基準点からの同一位置でなかった場合
                                '記録されている位置(Ｘ位置)に記録すべき線が無かった時
                                J = 0
                                ' A position is added only if no stored item lies within
                                ' ±SakuzuGosa of it. This keeps near-duplicates from inflating the
                                ' count; J = 1 marks that a match was found.
                                For I = 0 To ListBox1.Items.Count - 1
                                    If ((Val(ListBox1.Items.Item(I).ToString) - 500000) / 10) >= CadData(cnt, 1) - SakuzuGosa And
                                        ((Val(ListBox1.Items.Item(I).ToString) - 500000) / 10) <= CadData(cnt, 1) + SakuzuGosa Then
                                        J = 1
                                    End If
                                Next I
                                If J = 0 Then ListBox1.Items.Add(CadData(cnt, 1) * 10 + 500000)
                            End If
                            If (CadData(cnt, 0) = 4 Or CadData(cnt, 0) = 41) And
                                CadData(cnt, 4) >= SinData(cnt2, 2) - SakuzuGosa And
                                CadData(cnt, 4) <= SinData(cnt2, 2) + SakuzuGosa Then
                                '基準点からの同一位置でなかった場合
                                '記録されている位置(Ｘ位置)に記録すべき線が無かった時
                                J = 0
                                For I = 0 To ListBox1.Items.Count - 1
                                    If ((Val(ListBox1.Items.Item(I).ToString) - 500000) / 10) >= CadData(cnt, 3) - SakuzuGosa And
                                        ((Val(ListBox1.Items.Item(I).ToString) - 500000) / 10) <= CadData(cnt, 3) + SakuzuGosa Then
                                        J = 1
                                    End If
                                Next I
                                If J = 0 Then ListBox1.Items.Add(CadData(cnt, 3) * 10 + 500000)
                            End If
                        End If
                    Next
                End If
            Next
            ' A group with fewer than 26 distinct positions takes one page; 26 or more take two.
            If ListBox1.Items.Count < 26 Then
                SS1 += 1
            Else
                SS1 += 2
            End If

            ' The next group number is searched for as cnt12 + 1, cnt12 + 2 and so on, up to
            ' SinCount. The first one present among rows with columns 0 and 7 both equal to 2
            ' restarts the label for that group. The loop stops once no higher number exists or
            ' cnt12 reaches SinCount.
            If JikuHyoji = 1 And cnt12 < SinCount Then
                J = 0
                For cnt2 = 1 To SinCount - cnt12
                    For cnt = 1 To SinCount
                        If SinData(cnt, 0) = 2 And SinData(cnt, 7) = 2 And SinData(cnt, 9) = cnt12 + cnt2 Then
                            cnt12 = SinData(cnt, 9)
                            GoTo TestLabel1
                        End If
                    Next
                Next
            End If
            ' Small printing fits two sheets per page, so the count is halved and rounded up. For
            ' example, 3 gives Fix(2.0) = 2, and 4 gives Fix(2.5) = 2.
            If SmollPrint = 1 Then
                SS1 = Fix(SS1 / 2 + 0.5)
            End If
            MPN = MPN + SS1
            InjiTop = InjiTop + 10
        End If

        If Check軸組Ｙ方向.Checked = True Then
            W = "*"
            SSF1 = g.MeasureString(W, FT1, 2000, SF)
            W = "Ｎ値計算書　Ｙ方向"
            DrawPos = PLeft + 40 : DrawPos1 = InjiTop - Math.Round(SSF1.Height / 2, 0)
            g.DrawString(W, FT1, Brushes.Black, DrawPos, DrawPos1)

            W = CStr(MPN)
            W = Space(10 - Len(W)) + W
            SSF1 = g.MeasureString(W, FT1, 2000, SF)
            DrawPos = PLeft + 150 - Math.Round(SSF1.Width, 0)
            DrawPos1 = InjiTop - Math.Round(SSF1.Height / 2, 0)
            g.DrawString(W, FT1, Brushes.Black, DrawPos, DrawPos1)
            MokujiPageNo = MPN
            ' The Y-direction count mirrors the X block, with JikuHyoji = 2 and SinData column 0 =
            ' 1. Lines are matched on their X coordinate (CadData columns 1 and 3 against SinData
            ' column 1), and the Y coordinates (columns 2 and 4) are collected.
            SS1 = 0
            JikuHyoji = 2
            cnt12 = 0
            For cnt = 1 To SinCount
                If SinData(cnt, 0) = 1 And SinData(cnt, 7) = 2 Then
                    If cnt12 = 0 Then
                        cnt12 = SinData(cnt, 9)
                    Else
                        If cnt12 > SinData(cnt, 9) Then
                            cnt12 = SinData(cnt, 9)
                        End If
                    End If
                End If
            Next
TestLabel2:
            ListBox1.Items.Clear()
            For cnt2 = 1 To SinCount
                If JikuHyoji = 2 And SinData(cnt2, 0) = 1 And SinData(cnt2, 9) = cnt12 Then
                    For cnt = 1 To LineCount
                        If CadData(cnt, 0) = 4 Or CadData(cnt, 0) = 41 Or
                            CadData(cnt, 0) = 6 Then
                            If CadData(cnt, 1) >= SinData(cnt2, 1) - SakuzuGosa And
                                CadData(cnt, 1) <= SinData(cnt2, 1) + SakuzuGosa Then
                                '基準点からの同一位置でなかった場合
                                J = 0
                                For I = 0 To ListBox1.Items.Count - 1
                                    If ((Val(ListBox1.Items.Item(I).ToString) - 500000) / 10) >= CadData(cnt, 2) - SakuzuGosa And
                                        ((Val(ListBox1.Items.Item(I).ToString) - 500000) / 10) <= CadData(cnt, 2) + SakuzuGosa Then
                                        J = 1
                                    End If
                                Next I
                                If J = 0 Then ListBox1.Items.Add(CadData(cnt, 2) * 10 + 500000)
                            End If
                            If (CadData(cnt, 0) = 4 Or CadData(cnt, 0) = 41) And
                                CadData(cnt, 3) >= SinData(cnt2, 1) - SakuzuGosa And
                                CadData(cnt, 3) <= SinData(cnt2, 1) + SakuzuGosa Then
                                '基準点からの同一位置でなかった場合
                                J = 0
                                For I = 0 To ListBox1.Items.Count - 1
                                    If ((Val(ListBox1.Items.Item(I).ToString) - 500000) / 10) >= CadData(cnt, 4) - SakuzuGosa And
                                        ((Val(ListBox1.Items.Item(I).ToString) - 500000) / 10) <= CadData(cnt, 4) + SakuzuGosa Then
                                        J = 1
                                    End If
                                Next I
                                If J = 0 Then ListBox1.Items.Add(CadData(cnt, 4) * 10 + 500000)
                            End If
                        End If
                    Next
                End If
            Next
            If ListBox1.Items.Count < 26 Then
                SS1 += 1
            Else
                SS1 += 2
            End If

            ' The same ascending group search as the X block restarts the label for each remaining
            ' group, and the same 26-position page rule and small-print halving apply.
            If JikuHyoji = 2 And cnt12 < SinCount Then
                For cnt2 = 1 To SinCount - cnt12
                    For cnt = 1 To SinCount
                        If SinData(cnt, 0) = 1 And SinData(cnt, 7) = 2 And SinData(cnt, 9) = cnt12 + cnt2 Then
                            cnt12 = SinData(cnt, 9)
                            GoTo TestLabel2
                        End If
                    Next
                Next
            End If
            If SmollPrint = 1 Then
                SS1 = Fix(SS1 / 2 + 0.5)
            End If
            MPN = MPN + SS1
            InjiTop = InjiTop + 10
        End If
        '------------------------------------------------------
        If Check軸組斜め方向.Checked = True Then
            W = "*"
            SSF1 = g.MeasureString(W, FT1, 2000, SF)
            W = "Ｎ値計算書　斜め軸"
            DrawPos = PLeft + 40 : DrawPos1 = InjiTop - Math.Round(SSF1.Height / 2, 0)
            g.DrawString(W, FT1, Brushes.Black, DrawPos, DrawPos1)

            W = CStr(MPN)
            W = Space(10 - Len(W)) + W
            SSF1 = g.MeasureString(W, FT1, 2000, SF)
            DrawPos = PLeft + 150 - Math.Round(SSF1.Width, 0)
            DrawPos1 = InjiTop - Math.Round(SSF1.Height / 2, 0)
            g.DrawString(W, FT1, Brushes.Black, DrawPos, DrawPos1)
            MokujiPageNo = MPN
            ' Diagonal sheets take one page per diagonal line, halved and rounded up under small
            ' printing, plus one more page. For example, NanameSinCount = 5 under small printing
            ' gives 3 + 1 = 4.
            If SmollPrint = 1 Then
                SS1 = Fix(NanameSinCount / 2 + 0.5)  '斜め筋数
            Else
                SS1 = NanameSinCount  '斜め筋数
            End If
            MPN = MPN + SS1 + 1
            InjiTop = InjiTop + 10
        End If
        '------------------------------------------------------
        If CheckＮ値一覧.Checked = True And
            (Check金物一覧表.Checked = True Or Check平面図金物.Checked = True) Then
            W = "*"
            SSF1 = g.MeasureString(W, FT1, 2000, SF)
            W = "表三符号・Ｎ値一覧"
            DrawPos = PLeft + 40 : DrawPos1 = InjiTop - Math.Round(SSF1.Height / 2, 0)
            g.DrawString(W, FT1, Brushes.Black, DrawPos, DrawPos1)
            W = CStr(MPN)
            W = Space(10 - Len(W)) + W
            SSF1 = g.MeasureString(W, FT1, 2000, SF)
            DrawPos = PLeft + 150 - Math.Round(SSF1.Width, 0)
            DrawPos1 = InjiTop - Math.Round(SSF1.Height / 2, 0)
            g.DrawString(W, FT1, Brushes.Black, DrawPos, DrawPos1)
            MokujiPageNo = MPN
            ' All nine 53-by-53 result tables are blanked before ZahyoSantei runs. YTori and XTori
            ' are saved around the call and restored afterwards, so drawing the contents leaves
            ' them as they were. HyoList1Count is then read.
            If Check金物一覧表.Checked = True Then
                YTttemp = YTori
                XTttemp = XTori
                For I = 0 To 52
                    For J = 0 To 52
                        SetugoKekka1(I, J) = "" : SetugoKekka2(I, J) = ""
                        Hyo3Kekka1(I, J) = "" : Hyo3Kekka2(I, J) = ""
                        ToshiHasira(I, J) = ""
                        SumiHashira1(I, J) = "" : SumiHashira2(I, J) = ""
                        SetugoSiyo1(I, J) = "" : SetugoSiyo2(I, J) = ""
                    Next J
                Next I
                ZahyoSantei()
                YTori = YTttemp : XTori = XTttemp
                ' When HyoList1Count is below 26 the hardware list takes one page per storey;
                ' otherwise it takes two. For example, Kaidate = 1 gives 2 or 4 pages.
                If HyoList1Count < 26 Then
                    MPN = MPN + Kaidate + 1
                Else
                    MPN = MPN + (Kaidate + 1) * 2
                End If
            End If
            ' Hardware-on-plan drawings add one page per storey. They are counted independently of
            ' the list above.
            If Check平面図金物.Checked = True Then
                MPN = MPN + Kaidate + 1
            End If
            InjiTop = InjiTop + 10
        End If

        ' This is the final entry, so MPN is not advanced. MokujiPageNo is left as this entry's
        ' page when the box is ticked; otherwise it holds the page of the last entry printed.
        If Check補足説明.Checked = True Then
            W = "*"
            SSF1 = g.MeasureString(W, FT1, 2000, SF)
            W = "接合部の仕様Ｎ値算定補足説明"
            DrawPos = PLeft + 40 : DrawPos1 = InjiTop - Math.Round(SSF1.Height / 2, 0)
            g.DrawString(W, FT1, Brushes.Black, DrawPos, DrawPos1)

            W = CStr(MPN)
            W = Space(10 - Len(W)) + W
            SSF1 = g.MeasureString(W, FT1, 2000, SF)
            DrawPos = PLeft + 150 - Math.Round(SSF1.Width, 0)
            DrawPos1 = InjiTop - Math.Round(SSF1.Height / 2, 0)
            g.DrawString(W, FT1, Brushes.Black, DrawPos, DrawPos1)
            MokujiPageNo = MPN
            InjiTop = InjiTop + 10
        End If

        ' The font, string format, brush and pen created for this page are released here.
        FT1.Dispose()
        SF.Dispose()
        Brs1.Dispose()
        Pen1.Dispose()
    End Sub

End Class
