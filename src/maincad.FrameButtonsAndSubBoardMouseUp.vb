' Handles several maincad events: stepping the shown line index XTori, YTori or NTori, turning a
' click on sub_bord into a state toggle on one member, recalculating floor areas when the area
' check boxes change, rereading a DXF with a chosen origin, and switching the wall panel. The
' handlers read and write form-wide arrays and flags such as SinData, ItijiData and CadData. Most
' of them end by calling redraw or recalculation routines such as GamenSaiHyoji2. The mouse-up
' handler rebuilds sub_bord's world transform so that a pixel click can be compared with the
' rectangles stored in ItijiData.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set only to 0 or 20 by Button壁仕様切替_Click; 20 is the state in which Button仕様複写 is enabled.
    ''' </summary>
    Dim KirikaeNO As Integer
    ''' <summary>
    ''' Graphics for sub_bord kept between mouse-ups; the previous one is disposed before each new
    ''' one is created.
    ''' </summary>
    Dim gSubS As System.Drawing.Graphics

#Region "YOTei"
    Private Sub Button軸組変更_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button軸組次.Click, Button軸組前.Click
        Dim i, ii, DD As Integer
        ' Tag 0 steps back, tag 1 steps forward, and any other tag skips the redraw. JikuHyoji 2
        ' moves XTori over rows with SinData column 0 = 1, 3 cycles NTori through
        ' 1..NanameSinCount, and any other value moves YTori over rows with column 0 = 2. Only
        ' rows with column 7 = 2 count.
        Select Case sender.tag
            Case 0
                If JikuHyoji = 2 Then
                    ' Searches downward one number at a time for the nearest lower index that a
                    ' qualifying row holds in column 9. Example: XTori 4 with qualifying indexes
                    ' 1, 3, 6; ii = 1 tests 3, which is found, so XTori becomes 3.
                    If XTori > 1 Then
                        For ii = 1 To XTori - 1
                            For i = 1 To SinCount
                                If SinData(i, 0) = 1 And SinData(i, 7) = 2 And XTori - ii = SinData(i, 9) Then
                                    XTori = SinData(i, 9)
                                    GoTo Butoncheck2
                                End If
                            Next
                        Next
                    End If
                    ' Reached when there is no lower index or XTori is already 1: wraps to the
                    ' highest qualifying index, 6 in the example above. If no row qualifies, XTori
                    ' stays 1.
                    XTori = 1
                    For i = 1 To SinCount
                        If SinData(i, 0) = 1 And SinData(i, 7) = 2 AndAlso SinData(i, 9) > XTori Then
                            XTori = SinData(i, 9)
                        End If
                    Next
                ElseIf JikuHyoji = 3 Then
                    ' Diagonal lines are plain 1-based indexes, so they wrap without consulting
                    ' SinData.
                    If NTori > 1 Then
                        NTori -= 1
                    Else
                        NTori = NanameSinCount
                    End If
                Else
                    ' Same downward search and wrap as the X branch, over rows whose column 0 is
                    ' 2.
                    If YTori > 1 Then
                        For ii = 1 To YTori - 1
                            For i = 1 To SinCount
                                If SinData(i, 0) = 2 And SinData(i, 7) = 2 And YTori - ii = SinData(i, 9) Then
                                    YTori = SinData(i, 9)
                                    GoTo Butoncheck2
                                End If
                            Next
                        Next
                    End If
                    YTori = 1
                    For i = 1 To SinCount
                        If SinData(i, 0) = 2 And SinData(i, 7) = 2 AndAlso SinData(i, 9) > YTori Then
                            YTori = SinData(i, 9)
                        End If
                    Next
                End If
            Case 1
                If JikuHyoji = 2 Then
                    ' Searches upward for the nearest higher qualifying index, up to XSinCount.
                    ' From 4 with indexes 1, 3, 6: ii = 1 tests 5 (none), then ii = 2 finds 6.
                    If XTori < XSinCount Then
                        For ii = 1 To XSinCount - XTori
                            For i = 1 To SinCount
                                If SinData(i, 0) = 1 And SinData(i, 7) = 2 And XTori + ii = SinData(i, 9) Then
                                    XTori = SinData(i, 9)
                                    GoTo Butoncheck2
                                End If
                            Next
                        Next
                    End If
                    ' Wraps to the lowest qualifying index; the search starts from a ceiling of
                    ' 50, so if no row qualifies XTori stays 50.
                    XTori = 50
                    For i = 1 To SinCount
                        If SinData(i, 0) = 1 And SinData(i, 7) = 2 AndAlso SinData(i, 9) < XTori Then
                            XTori = SinData(i, 9)
                        End If
                    Next
                ElseIf JikuHyoji = 3 Then
                    If NTori < NanameSinCount Then
                        NTori += 1
                    Else
                        NTori = 1
                    End If
                Else
                    ' Upward search and wrap for YTori, bounded by YSinCount.
                    If YTori < YSinCount Then
                        For ii = 1 To YSinCount - YTori
                            For i = 1 To SinCount
                                If SinData(i, 0) = 2 And SinData(i, 7) = 2 And YTori + ii = SinData(i, 9) Then
                                    YTori = SinData(i, 9)
                                    GoTo Butoncheck2
                                End If
                            Next
                        Next
                    End If
                    YTori = 50
                    For i = 1 To SinCount
                        If SinData(i, 0) = 2 And SinData(i, 7) = 2 AndAlso SinData(i, 9) < YTori Then
                            YTori = SinData(i, 9)
                        End If
                    Next
                End If
            Case Else
                GoTo Butoncheck
        End Select

Butoncheck2:

        ' Redraws under a wait cursor, then returns both boards to the top-left scroll position so
        ' the new line is shown from its origin.
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        ShigutiSubBord.Top = 0
        ShigutiSubBord.Left = 0
        GamenSaiHyoji2()
        Cursor.Current = System.Windows.Forms.Cursors.Default
        ShigutiSubBord.Select()
        ShigutiMainBord.AutoScrollPosition = New Point(0, 0)
        ShigutiSubBord.Location = New Point(0, 0)
Butoncheck:
    End Sub

    ''' <summary>
    ''' Converts a click into world coordinates and finds the ItijiData rectangle under it. It then
    ''' toggles that member's state in ItijiData column 11 and CadData column 13, and redraws.
    ''' </summary>
    Private Sub sub_bord_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles sub_bord.MouseUp
        Dim PX, PY, MX, MY, i, ID As Integer
        Dim DX1, DY1, DX2, DY2 As Double

        If gSubS IsNot Nothing Then gSubS.Dispose()
        gSubS = sub_bord.CreateGraphics()
        wSub = sub_bord.Width
        hSub = sub_bord.Height

        ' The origin is placed at the horizontal centre and 4/5 of the way down, shifted by
        ' GentenX and GentenY as fractions of the board size. Y is flipped, so world Y grows
        ' upward.
        gSubS.TranslateTransform(CSng(wSub / 2 + (wSub * GentenX)), CSng(hSub * 4 / 5 + (hSub * GentenY)))
        gSubS.ScaleTransform(CSng(scaleFactor), CSng(-scaleFactor))

        ' From here on, wSub and hSub are in world units rather than pixels.
        wSub = Int(wSub / scaleFactor)
        hSub = Int(hSub / scaleFactor)

        ' PX is the world X at the board's left edge and PY is the world Y at its top edge; the
        ' pixel conversion below uses both.
        PX = Int(-wSub / 2 - (wSub * GentenX))
        MX = Int(wSub / 2 - (wSub * GentenX))
        PY = Int((hSub * 4 / 5) + hSub * GentenY)
        MY = Int(hSub / 5 + hSub * GentenY)
        ' HozonCHK is set even when the DXF check exits just after.
        HozonCHK = True

        If DXF_HyojiChk = True Then Exit Sub

        ' Pixel to world: WX = e.X / scaleFactor + PX and WY = PY - e.Y / scaleFactor. With
        ' scaleFactor 0.5 and PX -1000, e.X 100 gives 200 - 1000 = -800.
        WX = e.X
        WY = e.Y
        WX = WX / scaleFactor
        WY = WY / scaleFactor

        WX = WX + PX
        WY = PY - WY
        ' The comparisons are strict, so a click exactly on a rectangle edge misses. The first
        ' rectangle hit wins; a miss beeps and leaves all data unchanged.
        For i = 1 To ItijiDataCount
            wxx1 = ItijiData(i, 1)
            wyy1 = ItijiData(i, 2)
            wxx2 = ItijiData(i, 3)
            wyy2 = ItijiData(i, 4)
            If wxx1 < WX And WX < wxx2 And wyy1 < WY And WY < wyy2 Then
                ItijiHyoji = i
                GoTo MDD
            End If
        Next
        Console.Beep()
        Exit Sub
MDD:
        ' Length of the CadData segment linked by ItijiData column 0, from the endpoints in
        ' columns 1-4, truncated. For example, (0,0)-(600,800) gives 1000.
        SumSyahen = Fix(Math.Sqrt((CadData(ItijiData(ItijiHyoji, 0), 3) - CadData(ItijiData(ItijiHyoji, 0), 1)) ^ 2 + (CadData(ItijiData(ItijiHyoji, 0), 4) - CadData(ItijiData(ItijiHyoji, 0), 2)) ^ 2))
        ' Segments shorter than the threshold (899, or 599 when Miman900Chk is set) are toggled
        ' only when DFRenkabe is on and RenkabeChk leaves Renkabe True. RenkabeChk is fed CadData
        ' columns 0-4, 8 and 12.
        If Miman900Chk = False Then
            If SumSyahen < 899 Then
                If DFRenkabe = False Then Exit Sub
                RenkabeDATAChk(0) = CadData(ItijiData(ItijiHyoji, 0), 0)
                RenkabeDATAChk(1) = CadData(ItijiData(ItijiHyoji, 0), 1)
                RenkabeDATAChk(2) = CadData(ItijiData(ItijiHyoji, 0), 2)
                RenkabeDATAChk(3) = CadData(ItijiData(ItijiHyoji, 0), 3)
                RenkabeDATAChk(4) = CadData(ItijiData(ItijiHyoji, 0), 4)
                RenkabeDATAChk(5) = CadData(ItijiData(ItijiHyoji, 0), 8)
                RenkabeDATAChk(6) = CadData(ItijiData(ItijiHyoji, 0), 12)
                RenkabeChk()
                If Renkabe = False Then Exit Sub
            End If
        Else
            If SumSyahen < 599 Then
                If DFRenkabe = False Then Exit Sub
                RenkabeDATAChk(0) = CadData(ItijiData(ItijiHyoji, 0), 0)
                RenkabeDATAChk(1) = CadData(ItijiData(ItijiHyoji, 0), 1)
                RenkabeDATAChk(2) = CadData(ItijiData(ItijiHyoji, 0), 2)
                RenkabeDATAChk(3) = CadData(ItijiData(ItijiHyoji, 0), 3)
                RenkabeDATAChk(4) = CadData(ItijiData(ItijiHyoji, 0), 4)
                RenkabeDATAChk(5) = CadData(ItijiData(ItijiHyoji, 0), 8)
                RenkabeDATAChk(6) = CadData(ItijiData(ItijiHyoji, 0), 12)
                RenkabeChk()
                If Renkabe = False Then Exit Sub
            End If
        End If
        ' Toggles within the pairs 1/2, 4/5 and 7/8, keeping ItijiData and CadData in step. Any
        ' other value is left unchanged but is still redrawn.
        If ItijiData(ItijiHyoji, 11) = 1 Then
            ItijiData(ItijiHyoji, 11) = 2
            CadData(ItijiData(ItijiHyoji, 0), 13) = 2
        ElseIf ItijiData(ItijiHyoji, 11) = 2 Then
            ItijiData(ItijiHyoji, 11) = 1
            CadData(ItijiData(ItijiHyoji, 0), 13) = 1
        ElseIf ItijiData(ItijiHyoji, 11) = 4 Then
            ItijiData(ItijiHyoji, 11) = 5
            CadData(ItijiData(ItijiHyoji, 0), 13) = 5
        ElseIf ItijiData(ItijiHyoji, 11) = 5 Then
            ItijiData(ItijiHyoji, 11) = 4
            CadData(ItijiData(ItijiHyoji, 0), 13) = 4
        ElseIf ItijiData(ItijiHyoji, 11) = 7 Then
            ItijiData(ItijiHyoji, 11) = 8
            CadData(ItijiData(ItijiHyoji, 0), 13) = 8
        ElseIf ItijiData(ItijiHyoji, 11) = 8 Then
            ItijiData(ItijiHyoji, 11) = 7
            CadData(ItijiData(ItijiHyoji, 0), 13) = 7
        End If

        ' A toggle clears an earlier SetugoKekkaKeisanCHK result: KanaHyojiCHK becomes 3, and the
        ' 金物 display menus, the list menu and 接合部仕様 are unchecked or disabled.
        If SetugoKekkaKeisanCHK = True Then
            SetugoKekkaKeisanCHK = False
            KanaHyojiCHK = 3
            金物平面表示ToolStripMenuItem.Checked = False
            金物Ｎ値平面表示ToolStripMenuItem.Checked = False
            金物い平面表示無ToolStripMenuItem.Checked = False
            金物平面表示ToolStripMenuItem.Enabled = False
            金物Ｎ値平面表示ToolStripMenuItem.Enabled = False
            金物い平面表示無ToolStripMenuItem.Enabled = False
            金物数量一覧ToolStripMenuItem.Enabled = False
            接合部仕様ToolStripMenuItem.Enabled = False
        End If
        ' SujikaiHyoji runs before GamenSaiHyoji2 so that the redraw follows it.
        Call SujikaiHyoji()
        GamenSaiHyoji2()
    End Sub

#End Region

    ''' <summary>
    ''' Stores the check state in YukamensekiKoryoChk, then recomputes both the floor area and the
    ''' directly entered floor area.
    ''' </summary>
    Private Sub Check考慮無床面有_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check考慮無床面有.CheckedChanged

        If Check考慮無床面有.Checked Then
            YukamensekiKoryoChk = True
        Else
            YukamensekiKoryoChk = False
        End If
        YukaMensekiSantei()
        TyokuNyuryokuYukaMenseki()
    End Sub

    ''' <summary>
    ''' Unchecking returns to the default floor area and recomputes at once. Checking only switches
    ''' the flag, colour and caption, with no recomputation here.
    ''' </summary>
    Private Sub CheckＤＦ床面積_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckＤＦ床面積.CheckedChanged
        If CheckＤＦ床面積.Checked = False Then
            TyokuYukaMensekiChk = False
            CheckＤＦ床面積.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
            CheckＤＦ床面積.Text = "デフォルト床面積で算定する"
            YukaMensekiSantei()
            TyokuNyuryokuYukaMenseki()
        Else
            TyokuYukaMensekiChk = True
            CheckＤＦ床面積.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
            CheckＤＦ床面積.Text = "内訳床面積で算定する"
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as the floor-area box: ＤＦ壁率比面積表示 runs only on unchecking.
    ''' </summary>
    Private Sub CheckＤＦ壁率比面積_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckＤＦ壁率比面積.CheckedChanged
        If CheckＤＦ壁率比面積.Checked = False Then
            TyokuKaberituMensekiChk = False
            CheckＤＦ壁率比面積.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
            CheckＤＦ壁率比面積.Text = "デフォルト1/4床面積で算定する"
            Call ＤＦ壁率比面積表示()
        Else
            TyokuKaberituMensekiChk = True
            CheckＤＦ壁率比面積.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
            CheckＤＦ壁率比面積.Text = "内訳充足率用1/4床面積で算定する"
        End If
    End Sub

    Private Sub ＤＸＦ読込原点ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
    原点中央ToolStripMenuItem.Click, 原点左上ToolStripMenuItem.Click,
     原点右上ToolStripMenuItem.Click, 原点左下ToolStripMenuItem.Click,
     原点右下ToolStripMenuItem.Click
        ' Timer2 is held off while the DXF is reread using the origin position from the menu
        ' item's Tag. Afterwards it is enabled only when JidoHozonChk is set.
        Timer2.Enabled = False
        DXF_GentenIchi = sender.tag
        Call 読込操作DXF()
        If JidoHozonChk = True Then
            Timer2.Enabled = True
        Else
            Timer2.Enabled = False
        End If
    End Sub

    Private Sub Button壁仕様切替_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button壁仕様切替.Click
        ' While the caption is "制震金具表示", this toggles KirikaeNO between 0 and 20 (any other value
        ' goes to 0) and refreshes through YosoKinyu. Otherwise it restores that caption, shows
        ' Panel5 and hides Group制震金具, leaving KirikaeNO as it is and re-enabling Button仕様複写 if it
        ' is 20.
        If Button制震金具表示.Text = "制震金具表示" Then
            If KirikaeNO = 0 Then
                KirikaeNO = 20
                Button仕様複写.Enabled = True
            Else
                KirikaeNO = 0
                Button仕様複写.Enabled = False
            End If
            YosoKinyu()
        Else
            Button制震金具表示.Text = "制震金具表示"
            Panel5.Visible = True
            Group制震金具.Visible = False
            If KirikaeNO = 20 Then
                Button仕様複写.Enabled = True
            End If
        End If

        ' Both paths end with focus on Panel特殊壁.
        Panel特殊壁.Select()
    End Sub
End Class
