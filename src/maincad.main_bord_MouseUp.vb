Option Strict Off
Option Explicit On

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Row number in CadData of the line picked by the first click in extend/join mode. It is set
    ''' only when that click finds a line, and it is read by the second click. It stays at its last
    ''' value between picks.
    ''' </summary>
    Dim HojoWorkLine As Integer = 0 '補助線延長・連結の１本目

#Region "マウスアップ"
    '------------------------------------------------------------------------
    '   機能      : マウスアップ(main_bordコントロール)
    '   返り値    : なし
    '   機能説明  : 入力種別・入力形式ごとに、点を取り込んで部材を登録・編集する
    '------------------------------------------------------------------------
    Private Sub main_bord_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles main_bord.MouseUp
        Dim i As Integer
        Dim j As Integer
        Dim oY As Integer
        Dim oX As Integer
        Dim WorkCount As Integer
        Dim LCount As Integer
        ' Scratch endpoint slots reused by several branches: the projected point, the four
        ' endpoints and the intersection when joining, the six triangle edge ends, the eight
        ' rectangle edge ends and the four range corners.
        Dim EX(7) As Double
        Dim EY(7) As Double
        ' d and t are reused: the determinant and line parameter in the geometry branches, and the
        ' signed brace offsets in the brace branch.
        Dim d, t As Double

        ' The previous Graphics is disposed before a new one is created, so gM holds only one at a
        ' time. Its transform is rebuilt from scratch on every mouse-up.
        If gM IsNot Nothing Then gM.Dispose()
        gM = main_bord.CreateGraphics

        w = main_bord.Width
        h = main_bord.Height
        ' World origin goes to the panel centre, shifted by GentenX and GentenY as fractions of
        ' the panel size. For example, an 800-pixel-wide panel with GentenX 0.1 puts world X 0 at
        ' pixel 480.
        gM.TranslateTransform(w / 2 + w * GentenX, h / 2 + h * GentenY)
        gM.ScaleTransform(scaleFactor, -scaleFactor) '座標系を反転させる
        ' From here w and h are the visible extent in world units, truncated by Int. For example,
        ' 800 pixels at scaleFactor 0.04 gives 20000.
        w = Int(w / scaleFactor)
        h = Int(h / scaleFactor)

        ' oX and oY are the world coordinates of the panel's top-left corner. With w 20000 and
        ' GentenX 0, oX is -10000, so a click at pixel 400 and scale 0.04 gives WX = 400/0.04 -
        ' 10000 = 0, the centre.
        oX = Int((-w) / 2 - w * GentenX)
        oY = Int(h / 2 + h * GentenY)

        WX = e.X
        WY = e.Y
        WX = WX / scaleFactor
        WY = WY / scaleFactor
        WX = WX + oX
        ' Screen Y grows downward and world Y grows upward, so WY is subtracted from the top edge
        ' oY instead of added.
        WY = oY - WY

        '原点指定は、MouseDownで済んでいる
        If FromZokuseiHensyu1 = 1 And GenTenSousaCHK = True Then Exit Sub

        ' The ElseIf order decides the mode. The two-point move and the extend/join modes are
        ' tested before any WorkStyle, so while either is on, WorkStyle is ignored. A left click
        ' advances the current input; a right click cancels it or ends it.
        Select Case e.Button
            Case MouseButtons.Left
                ' Two-point move. The first click stores the start through SitenSettei. The second
                ' click turns the difference into GentenIDOX and GentenIDOY, truncated toward zero
                ' at 0.1: 123.47 gives 123.4 and -123.47 gives -123.4.
                If DXF_IdoChk = True Then
                    '*****データ２点移動
                    Call PointStyleSelect()
                    ' drawFlag is the phase flag used throughout: False waits for a first point,
                    ' and SitenSettei sets it to True.
                    If drawFlag = False Then
                        Call SitenSettei(oX, oY)
                        ToolStripStatusLabel1.Text = "　終点を左クリック　　***終了の場合は、右クリック***"
                    Else
                        ' ptEnd.X of -500000 is the sentinel that SitenSettei and the reset steps
                        ' store. The rubber line call is skipped while it still holds that value,
                        ' meaning no end point has been tracked yet.
                        If ptEnd.X <> -500000 Then DrawRubberLine(ptStart, ptEnd)
                        GentenIDOX = Fix((WX - PX1) * 10) / 10
                        GentenIDOY = Fix((WY - PY1) * 10) / 10
                        Call DXF_2ten_IDO()
                        ' drawFlag returns to False so the next left click starts a new pair. The
                        ' mode itself stays on until a right click.
                        drawFlag = False
                        ToolStripStatusLabel1.Text = "　始点を左クリック　　***終了の場合は、右クリック***"
                        Call GamenSaihyoji()
                    End If

                ElseIf HojoHensyu > 0 Then
                    '*****補助線延長・連結
                    If drawFlag = False Then
                        ' LineSarch leaves the found row in WorkLine, with 0 meaning nothing
                        ' found. The hit row and the click point (PX1, PY1) are then kept for the
                        ' second click.
                        Call LineSarch()
                        If WorkLine = 0 Then
                            Console.Beep()
                            Exit Sub
                        End If
                        HojoWorkLine = WorkLine
                        Call SitenSettei(oX, oY)
                    ElseIf HojoHensyu = 1 Then
                        Call PointStyleSelect()
                        If ptEnd.X <> -500000 Then DrawRubberLine(ptStart, ptEnd)
                        ' The TempCad snapshot is taken before any CadData change in this branch.
                        Call TempCad保存()
                        '延長・短縮する位置を、補助線の方向に投影する
                        EX(0) = CadData(HojoWorkLine, 1) : EY(0) = CadData(HojoWorkLine, 2)
                        EX(1) = CadData(HojoWorkLine, 3) : EY(1) = CadData(HojoWorkLine, 4)
                        ' t is the click's projection parameter along the line from end 0 to end
                        ' 1. For (0,0)-(1000,0) and a click at (1500,30), t = 1500*1000/1000^2 =
                        ' 1.5, which gives (1500,0).
                        t = ((WX - EX(0)) * (EX(1) - EX(0)) + (WY - EY(0)) * (EY(1) - EY(0))) / ((EX(1) - EX(0)) ^ 2 + (EY(1) - EY(0)) ^ 2)
                        ' Int(x*10+0.1)/10 floors to 0.1 with a small upward allowance. 12.34
                        ' becomes 12.3, and -12.34 becomes Int(-123.3)/10 = -12.4.
                        EX(2) = Int((EX(0) + t * (EX(1) - EX(0))) * 10 + 0.1) / 10
                        EY(2) = Int((EY(0) + t * (EY(1) - EY(0))) * 10 + 0.1) / 10
                        '始めに指した側の端点を動かす
                        If (PX1 - EX(0)) ^ 2 + (PY1 - EY(0)) ^ 2 <= (PX1 - EX(1)) ^ 2 + (PY1 - EY(1)) ^ 2 Then
                            CadData(HojoWorkLine, 1) = EX(2) : CadData(HojoWorkLine, 2) = EY(2)
                        Else
                            CadData(HojoWorkLine, 3) = EX(2) : CadData(HojoWorkLine, 4) = EY(2)
                        End If
                        Call HojoHensyuEnd()
                    Else
                        ' On a miss, or on the same line, the click only beeps. drawFlag stays
                        ' True and HojoWorkLine is kept, so the user can pick again.
                        Call LineSarch()
                        If ptEnd.X <> -500000 Then DrawRubberLine(ptStart, ptEnd)
                        ptEnd.X = -500000
                        ptEnd.Y = -500000
                        If WorkLine = 0 Or WorkLine = HojoWorkLine Then
                            Console.Beep()
                            Exit Sub
                        End If
                        '２本の補助線の交点
                        EX(0) = CadData(HojoWorkLine, 1) : EY(0) = CadData(HojoWorkLine, 2)
                        EX(1) = CadData(HojoWorkLine, 3) : EY(1) = CadData(HojoWorkLine, 4)
                        EX(2) = CadData(WorkLine, 1) : EY(2) = CadData(WorkLine, 2)
                        EX(3) = CadData(WorkLine, 3) : EY(3) = CadData(WorkLine, 4)
                        ' d is the cross product of the two direction vectors. When it is near
                        ' zero the lines are parallel and have no single meeting point.
                        d = (EX(1) - EX(0)) * (EY(3) - EY(2)) - (EY(1) - EY(0)) * (EX(3) - EX(2))
                        If Math.Abs(d) < 0.000001 Then
                            Console.Beep()
                            Exit Sub
                        End If
                        ' t locates the meeting point of the two infinite lines along the first
                        ' line, so the point may lie beyond either segment. For A (0,0)-(1000,0)
                        ' and B (500,200)-(500,800): d = 600000, t = 300000/600000 = 0.5, and the
                        ' point is (500,0).
                        t = ((EX(2) - EX(0)) * (EY(3) - EY(2)) - (EY(2) - EY(0)) * (EX(3) - EX(2))) / d
                        EX(4) = Int((EX(0) + t * (EX(1) - EX(0))) * 10 + 0.1) / 10
                        EY(4) = Int((EY(0) + t * (EY(1) - EY(0))) * 10 + 0.1) / 10
                        ' The snapshot is taken only after both checks pass, so a rejected click
                        ' does not overwrite it.
                        Call TempCad保存()
                        '交点に近い側の端点を交点に合わせる
                        For Each LCount In New Integer() {HojoWorkLine, WorkLine}
                            If (EX(4) - CadData(LCount, 1)) ^ 2 + (EY(4) - CadData(LCount, 2)) ^ 2 <= (EX(4) - CadData(LCount, 3)) ^ 2 + (EY(4) - CadData(LCount, 4)) ^ 2 Then
                                CadData(LCount, 1) = EX(4) : CadData(LCount, 2) = EY(4)
                            Else
                                CadData(LCount, 3) = EX(4) : CadData(LCount, 4) = EY(4)
                            End If
                        Next
                        Call HojoHensyuEnd()
                    End If

                ElseIf ToolStrip拡大２.Checked = True Then
                    '*****拡大２（囲んだ範囲を表示する）
                    If ptEnd.X <> -500000 Then DrawRubberLine(ptStart, ptEnd)
                    ' The smaller of the two ratios makes the whole box fit, and the cap keeps the
                    ' scale at 0.08 or less. For an 800x600 panel and a 40000x10000 box, the
                    ' ratios are 0.02 and 0.06, so 0.02 is used. A zero-width side gives an
                    ' Infinity ratio, so the other ratio or the cap decides.
                    scaleFactor = Math.Min(main_bord.Width / Math.Abs(WX - PX1), main_bord.Height / Math.Abs(WY - PY1))
                    If scaleFactor > 0.08 Then scaleFactor = 0.08
                    GentenX = -(WX + PX1) / 2 * scaleFactor / main_bord.Width
                    GentenY = (WY + PY1) / 2 * scaleFactor / main_bord.Height
                    drawFlag = False
                    ptEnd.X = -500000
                    ptEnd.Y = -500000
                    ' The tool is unchecked and the panels are enabled again, so the next left
                    ' click follows WorkStyle.
                    ToolStrip拡大２.Checked = False
                    GroupBox1.Enabled = True
                    GroupBox2.Enabled = True
                    List室名一覧.Enabled = True
                    ToolStrip1.Enabled = True
                    Call GamenSaihyoji()

                ElseIf WorkStyle = 2 Or WorkStyle = 112 Or (WorkStyle = 110 And IdoHukusyaChk = False) Or _
                       ((WorkStyle = 4 Or WorkStyle = 5) And IdoHukusyaChk = False And WorkSentakuSyile <> 0 And WorkSentakuSyile <> 6) Then
                    '*****エリア指定（エリア削除・選択２・三角編集・移動・複写）
                    If ptEnd.X <> -500000 Then DrawRubberLine(ptStart, ptEnd)
                    ptEnd.X = -500000
                    ptEnd.Y = -500000
                    ' EriaSerchChk is cleared before EriaSakujo so that the test for WorkStyle 110
                    ' below sees only what this call sets.
                    EriaSerchChk = False
                    Call EriaSakujo()
                    drawFlag = False
                    If WorkStyle = 2 Then
                        If WorkSentakuSyile = 1 Then Call KabeRyoSantei()
                    ElseIf WorkStyle = 112 Then
                        ' Attribute editing opens only when WWorkLine is positive after the area
                        ' call; that value then becomes KabeNumber.
                        If WWorkLine > 0 Then
                            属性編集ToolStripMenuItem.Enabled = True
                            SentakuZumiChk = True
                            KabeNumber = WWorkLine
                            Call 属性編集()
                        End If
                    ElseIf WorkStyle = 110 Then
                        If EriaSerchChk = True And SankakuDataCount > 0 Then
                            IdoHukusyaChk = True
                            ToolStripStatusLabel1.Text = "　基準点を左クリック　取り消しは、右クリック"
                            Call ZokuseiIdoPanelHyoji()
                        End If
                    ElseIf ItijiDataCount > 0 Then
                        '移動・複写する線分を保持した
                        IdoHukusyaChk = True
                        ReHukusyaChk = False
                        ToolStripStatusLabel1.Text = "　基準点を左クリック　取り消しは、右クリック"
                        For i = 1 To ItijiDataCount
                            If ItijiData(i, 0) = 4 Then
                                KabeNumber = i
                                Call KabeBairituSentaku()
                            End If
                        Next i
                        Call ZokuseiIdoPanelHyoji()
                    End If

                ElseIf WorkStyle = 4 Or WorkStyle = 5 Or WorkStyle = 110 Then
                    '*****移動・複写・三角編集の基準点と移動先
                    If IdoHukusyaChk = False Then
                        '床・小屋裏物置を指す
                        If drawFlag = True And ptEnd.X <> -500000 Then DrawRubberLine(ptStart, ptEnd)
                        bDown = False
                        drawFlag = False
                        Call YukaEriaSerch()
                        If ItijiDataCount = 0 Then Call YukaSentaku2()
                        If ItijiDataCount = 0 Then Exit Sub
                        '四角は４辺、三角は３辺を仮表示する
                        If ItijiDataCount = 4 Then SutiNyurokuData(16) = 0 Else SutiNyurokuData(16) = 1
                        IdoHukusyaChk = True
                        ReHukusyaChk = False
                        ToolStripStatusLabel1.Text = "　基準点を左クリック　取り消しは、右クリック"
                        Call ZokuseiIdoPanelHyoji()
                    End If
                    ' After a floor is picked, drawFlag is False. The same click therefore also
                    ' falls into the first-point step below and becomes the base point.
                    Call PointStyleSelect()
                    If drawFlag = False Then
                        Call SitenSettei(oX, oY)
                        KakudaiKaisu = 0
                        If WorkStyle <> 110 Then
                            '保持した線分を基準点からの画面上のずれにする
                            For i = 1 To ItijiDataCount
                                ' Each held line i fills ptSakuzu slots 2i-2 and 2i-1 with pixel
                                ' offsets from the base point, with Y negated for the screen. Only
                                ' the first 50 lines fit in slots 0 to 99. For base (1000,2000),
                                ' start (1500,2000) and scale 0.04, the offset is (20,0).
                                If i * 2 > 100 Then Exit For
                                ptSakuzu(i * 2 - 2).X = Int((Val(ItijiData(i, 1)) - PX1) * scaleFactor)
                                ptSakuzu(i * 2 - 2).Y = -Int((Val(ItijiData(i, 2)) - PY1) * scaleFactor)
                                ptSakuzu(i * 2 - 1).X = Int((Val(ItijiData(i, 3)) - PX1) * scaleFactor)
                                ptSakuzu(i * 2 - 1).Y = -Int((Val(ItijiData(i, 4)) - PY1) * scaleFactor)
                            Next i
                        End If
                    ElseIf WorkStyle = 110 Then
                        If ptEnd.X <> -500000 Then DrawRubberLine(ptStart, ptEnd)
                        '移動量を属性移動パネルに渡して、端点を動かす
                        Text属性移動Ｘ.Text = Fix((WX - PX1) * 10) / 10
                        Text属性移動Ｙ.Text = Fix((WY - PY1) * 10) / 10
                        Call 線分等属性移動設定()
                        ptEnd.X = -500000
                        ptEnd.Y = -500000
                    Else
                        If ptEnd.X <> -500000 Then DrawRubberLine(ptStart, ptEnd)
                        ptEnd.X = -500000
                        ptEnd.Y = -500000
                        移動複写X = WX - PX1
                        移動複写Y = WY - PY1
                        ' Two rows per held line are checked because the first copy writes back
                        ' the originals as well as the copies.
                        WorkCount = ItijiDataCount
                        If Not LineCountKakunin(WorkCount * 2) Then Exit Sub
                        ' Only the first copy of a held set writes the originals back after
                        ' LineCount and advances past them. ReHukusyaChk then makes later copies
                        ' skip this step.
                        If WorkStyle = 5 And ReHukusyaChk = False Then
                            '初めの複写では、元の線分を戻す
                            For i = 1 To WorkCount
                                For j = 0 To 38
                                    CadData(LineCount + i, j) = ItijiData(i, j)
                                Next j
                            Next i
                            LineCount = LineCount + WorkCount
                            ReHukusyaChk = True
                        End If
                        '複写した床は、新しい番号にする
                        If WorkStyle = 5 And (WorkSentakuSyile = 0 Or WorkSentakuSyile = 6) Then
                            If ItijiData(1, 0) = 5 Then
                                Kaku3Count = Kaku3Count + 1
                                LCount = Kaku3Count
                            Else
                                Kaku4Count = Kaku4Count + 1
                                LCount = Kaku4Count
                            End If
                        End If
                        ' The held set is shifted in place, and SitenSettei below makes this click
                        ' the new base. For example, a held line (0,0)-(1000,0) with base (0,0)
                        ' and a click at (500,300) becomes (500,300)-(1500,300); the next click at
                        ' (500,600) adds (0,300) to that.
                        For i = 1 To WorkCount
                            ItijiData(i, 1) = ItijiData(i, 1) + 移動複写X
                            ItijiData(i, 3) = ItijiData(i, 3) + 移動複写X
                            ItijiData(i, 2) = ItijiData(i, 2) + 移動複写Y
                            ItijiData(i, 4) = ItijiData(i, 4) + 移動複写Y
                            If WorkStyle = 5 And (WorkSentakuSyile = 0 Or WorkSentakuSyile = 6) Then ItijiData(i, 9) = LCount
                            For j = 0 To 38
                                ' All 39 columns (0 to 38) are copied. For a move, LineCount is
                                ' not advanced here, so the rows sit just past it for
                                ' ToriyameIdoCopy2 and DataSeiri.
                                CadData(LineCount + i, j) = ItijiData(i, j)
                            Next j
                        Next i
                        If WorkStyle = 4 Then
                            Call ToriyameIdoCopy2()
                            '保持した時に空けた行を詰める（移動した行は最後のまま）
                            Call DataSeiri()
                            '前に戻るで、最後の行から移動量だけ戻す
                            ItijiDataCount = WorkCount
                            Panel属性移動.Visible = False
                        Else
                            ' For a copy, advancing LineCount keeps the new rows. The held set
                            ' stays, so each further left click places another copy.
                            LineCount = LineCount + WorkCount
                            Call DataSeiri()
                            WorkKabeLineCount = WorkCount
                            '続けて複写する場合は、今の位置から
                            Call SitenSettei(oX, oY)
                            ToolStripStatusLabel1.Text = "　複写先を左クリック　終了は、右クリック"
                            Call GamenSaihyoji()
                        End If
                        ' Wall quantities or floor areas are recalculated according to the
                        ' selection kind, and the saved flag and back button are set.
                        CopyMoveChk = 0
                        If WorkSentakuSyile = 1 Then Call KabeRyoSantei()
                        If WorkSentakuSyile = 0 Or WorkSentakuSyile = 6 Then Call YukaMensekiSantei()
                        HozonCHK = True
                        ToolStrip戻る.Enabled = True
                        戻るToolStripMenuItem.Enabled = True
                    End If

                ElseIf WorkStyle = 1 Then
                    '*****単線削除
                    If WorkSentakuSyile = 2 Then
                        ' Axis lines go to their own delete routine. This branch recalculates and
                        ' redraws nothing.
                        Call ToriSinSakujo()
                    Else
                        ' For selection kind 4, HariSakujo is used instead of the single-line
                        ' delete only when TaiShindanKOHO is 1.
                        If WorkSentakuSyile = 4 And TaiShindanKOHO = 1 Then
                            Call HariSakujo()
                        Else
                            Call TansenSakujo()
                        End If
                        If WorkSentakuSyile = 1 Then Call KabeRyoSantei()
                        If WorkSentakuSyile = 0 Or WorkSentakuSyile = 6 Then Call YukaMensekiSantei()
                        Call GamenSaihyoji()
                    End If

                ElseIf WorkStyle = 6 Then
                    '*****選択
                    If WorkSentakuSyile = 0 Or WorkSentakuSyile = 6 Then
                        Call YukaSentaku()
                        If SentakuZumiChk = True Then
                            ' SankakuChk takes the triangle count from the selection before the
                            ' attribute editor opens.
                            SankakuChk = SentakuKaku3Count
                            Call 属性編集()
                        End If
                    ElseIf WorkSentakuSyile = 1 Or WorkSentakuSyile = 11 Then
                        Call TansenSentaku()
                        If KabeNumber > 0 Then Call 属性編集()
                    ElseIf WorkSentakuSyile = 2 Then
                        Call ToriSinSentaku()
                    ElseIf WorkSentakuSyile = 3 Or WorkSentakuSyile = 4 Then
                        SentakuZumiChk = False
                        If WorkSentakuSyile = 3 Then Call TenSentaku() Else Call HariSentaku()
                        If SentakuZumiChk = True Then Call 属性編集()
                    End If

                ElseIf WorkStyle = 7 Then
                    '*****三角床
                    Call PointStyleSelect()
                    ' Triangle floor input takes three clicks. drawFlag False takes vertex 0,
                    ' Sankaku 0 takes vertex 1, and anything else takes vertex 2 and registers the
                    ' floor. ptTotyu keeps vertex 0 in screen coordinates.
                    If drawFlag = False Then
                        SankakuX(0) = WX : SankakuY(0) = WY
                        Call SitenSettei(oX, oY)
                        Sankaku = 0
                        KakudaiKaisu = 0
                        ptTotyu = main_bord.PointToScreen(ptStart)
                    ElseIf Sankaku = 0 Then
                        If ptEnd.X <> -500000 Then DrawRubberLine(ptStart, ptEnd)
                        SankakuX(1) = WX : SankakuY(1) = WY
                        Call SitenSettei(oX, oY)
                        Sankaku = 1
                        Call SankakuLine()
                        main_bord.Refresh()
                    Else
                        If ptEnd.X <> -500000 Then DrawRubberLine(ptStart, ptEnd)
                        drawFlag = False
                        Sankaku = 0
                        SankakuX(2) = WX : SankakuY(2) = WY
                        ' Edge i runs from vertex i to vertex (i+1) Mod 3, giving 0→1, 1→2 and 2→0
                        ' in slot pairs (0,1), (2,3) and (4,5).
                        For i = 0 To 2
                            EX(i * 2) = SankakuX(i) : EY(i * 2) = SankakuY(i)
                            EX(i * 2 + 1) = SankakuX((i + 1) Mod 3) : EY(i * 2 + 1) = SankakuY((i + 1) Mod 3)
                        Next i
                        Call YukaMouseTouroku(3, EX, EY)
                    End If

                ElseIf WorkStyle = 21 Or WorkStyle = 22 Then
                    '*****通り芯
                    If WorkSentakuSyile = 2 Then
                        ' An axis line is created only when TorisinHenNasi leaves
                        ' TorisinHenNasiChk False; no other selection kind acts on a left click
                        ' here.
                        Call TorisinHenNasi()
                        If TorisinHenNasiChk = False Then Call ToriSinSakusei()
                    End If

                ElseIf WorkStyle = 31 Then
                    '*****床剛性　多角形入力
                    Call PointStyleSelect()
                    Call TakakuTen(oX, oY)

                ElseIf WorkStyle = 32 Or WorkStyle = 36 Then
                    '*****火打・制震金具（OffsetBordで選んだ後）
                    If drawFlag = False Then Exit Sub
                    Call PointStyleSelect()
                    If ptEnd.X <> -500000 Then DrawRubberLine(ptStart, ptEnd)
                    ptEnd.X = -500000
                    ptEnd.Y = -500000
                    If Not LineCountKakunin(1) Then Exit Sub
                    LineCount = LineCount + 1
                    If WorkStyle = 32 Then
                        '角点から、X方向とY方向へ火打の長さだけ離れた２点を結ぶ（HiutiNO 1:右上 2:左上 3:左下 4:右下）
                        d = OsetHiuti(0)
                        t = OsetHiuti(1)
                        If HiutiNO = 2 Or HiutiNO = 3 Then d = -d
                        If HiutiNO = 3 Or HiutiNO = 4 Then t = -t
                        CadData(LineCount, 0) = 12
                        CadData(LineCount, 1) = Int((WX + d) * 10 + 0.1) / 10
                        CadData(LineCount, 2) = Int(WY * 10 + 0.1) / 10
                        CadData(LineCount, 3) = Int(WX * 10 + 0.1) / 10
                        CadData(LineCount, 4) = Int((WY + t) * 10 + 0.1) / 10
                        CadData(LineCount, 7) = 25
                    Else
                        ' Style 36 stores a zero-length row at the click, with DanperNo in column
                        ' 10.
                        CadData(LineCount, 0) = 200
                        CadData(LineCount, 1) = Int(WX * 10 + 0.1) / 10
                        CadData(LineCount, 2) = Int(WY * 10 + 0.1) / 10
                        CadData(LineCount, 3) = CadData(LineCount, 1)
                        CadData(LineCount, 4) = CadData(LineCount, 2)
                        CadData(LineCount, 10) = DanperNo
                    End If
                    CadData(LineCount, 8) = Kaisu
                    ' drawFlag is left True, so further clicks keep placing the same piece.
                    HozonCHK = True
                    CopyMoveChk = 0
                    ToolStrip戻る.Enabled = True
                    戻るToolStripMenuItem.Enabled = True
                    'OffsetBordを閉じるまで、同じ火打・金具を続けて置く
                    Call GamenSaihyoji()

                ElseIf WorkStyle = 35 Then
                    '*****数値入力
                    If drawFlag = True Then
                        If ptEnd.X <> -500000 Then DrawRubberLine(ptStart, ptEnd)
                        ' LCount records the row count before numeric input. Only when rows were
                        ' added is the back button enabled and the count of added wall rows set to
                        ' 1.
                        LCount = LineCount
                        Call YukaKabeSutiNyuryoku()
                        ptEnd.X = -500000
                        ptEnd.Y = -500000
                        If LineCount > LCount Then
                            WorkKabeLineCount = 1
                            CopyMoveChk = 0
                            ToolStrip戻る.Enabled = True
                            戻るToolStripMenuItem.Enabled = True
                        End If
                    End If

                ElseIf WorkStyle = 48 Then
                    '*****制震壁金具　取付く壁を指す
                    Call LineSarch()
                    If WorkLine = 0 Then
                        Console.Beep()
                        Exit Sub
                    End If
                    If Not LineCountKakunin(1) Then Exit Sub
                    LineCount = LineCount + 1
                    CadData(LineCount, 0) = 201
                    ' The new row sits at the midpoint of the picked line. For (0,0)-(1820,0) it
                    ' is (910,0), rounded with the same 0.1 floor rule.
                    CadData(LineCount, 1) = Int((CadData(WorkLine, 1) + CadData(WorkLine, 3)) / 2 * 10 + 0.1) / 10
                    CadData(LineCount, 2) = Int((CadData(WorkLine, 2) + CadData(WorkLine, 4)) / 2 * 10 + 0.1) / 10
                    CadData(LineCount, 3) = CadData(LineCount, 1)
                    CadData(LineCount, 4) = CadData(LineCount, 2)
                    ' The text is stored as it stands. The two numeric boxes go through Val, so
                    ' empty or non-numeric text becomes 0.
                    CadData(LineCount, 5) = Text制震壁付.Text
                    CadData(LineCount, 8) = CadData(WorkLine, 8)
                    CadData(LineCount, 12) = CadData(WorkLine, 12)
                    CadData(LineCount, 14) = Val(Text制震壁付耐力.Text)
                    CadData(LineCount, 15) = Val(Text制震壁付剛性.Text)
                    CadData(LineCount, 16) = CadData(WorkLine, 16)
                    CadData(LineCount, 18) = CadData(WorkLine, 18)
                    CadData(LineCount, 23) = CadData(WorkLine, 23)
                    '取付く壁の番号と端点
                    CadData(LineCount, 25) = CadData(WorkLine, 11)
                    For j = 1 To 4
                        CadData(LineCount, 25 + j) = CadData(WorkLine, j)
                    Next j
                    ' WorkLine is cleared, and the stored joint results are marked as no longer
                    ' valid before the redraw and wall-quantity recalculation.
                    WorkLine = 0
                    HozonCHK = True
                    SetugoKekkaKeisanCHK = False
                    Call GamenSaihyoji()
                    Call KabeRyoSantei()
                    ToolStrip戻る.Enabled = True
                    戻るToolStripMenuItem.Enabled = True

                ElseIf WorkStyle = 18 Then
                    '*****平行複写・移動（距離はOffsetBordで入力済）
                    If drawFlag = False Then
                        Call LineSarch()
                        If WorkLine = 0 Then
                            Console.Beep()
                            Exit Sub
                        End If
                        Call SitenSettei(oX, oY)
                        KakudaiKaisu = 0
                        ptHukusya1.X = Int((Val(CadData(WorkLine, 1)) - oX) * scaleFactor)
                        ptHukusya1.Y = Int((oY - Val(CadData(WorkLine, 2))) * scaleFactor)
                        ptHukusya1 = main_bord.PointToScreen(ptHukusya1)
                        ptHukusya2.X = Int((Val(CadData(WorkLine, 3)) - oX) * scaleFactor)
                        ptHukusya2.Y = Int((oY - Val(CadData(WorkLine, 4))) * scaleFactor)
                        ptHukusya2 = main_bord.PointToScreen(ptHukusya2)
                    Else
                        If ptEnd.X <> -500000 Then DrawRubberLine(ptStart, ptEnd)
                        ptEnd.X = -500000
                        ptEnd.Y = -500000
                        drawFlag = False
                        '指した側へOset離れた線
                        Call HeikoHukusya()
                        ' When CopyMoveChk is 1, the move keeps the original row in ItijiData(1)
                        ' and overwrites the row in place. Otherwise a new row is added.
                        If CopyMoveChk = 1 Then
                            '移動：前に戻るのために元の線を残す
                            For j = 0 To 38
                                ItijiData(1, j) = CadData(WorkLine, j)
                            Next j
                            LCount = WorkLine
                        Else
                            If Not LineCountKakunin(1) Then Exit Sub
                            LineCount = LineCount + 1
                            LCount = LineCount
                            For j = 0 To 38
                                CadData(LCount, j) = CadData(WorkLine, j)
                            Next j
                            '床の辺を写すと補助線になる
                            If CadData(LCount, 0) <> 1 And CadData(LCount, 0) <> 4 Then
                                For j = 0 To 38
                                    CadData(LCount, j) = 0
                                Next j
                                CadData(LCount, 0) = 1
                                CadData(LCount, 6) = 1
                                CadData(LCount, 7) = 6
                                CadData(LCount, 8) = Kaisu
                            ElseIf CadData(LCount, 0) = 4 Then
                                KabeCount = KabeCount + 1
                                CadData(LCount, 11) = KabeCount
                                WorkKabeLineCount = 1
                            End If
                        End If
                        CadData(LCount, 1) = Int(wxx1 * 10 + 0.1) / 10
                        CadData(LCount, 2) = Int(wyy1 * 10 + 0.1) / 10
                        CadData(LCount, 3) = Int(wxx2 * 10 + 0.1) / 10
                        CadData(LCount, 4) = Int(wyy2 * 10 + 0.1) / 10
                        If CadData(LCount, 0) = 4 Then
                            ' KabeSeiri runs only for a copy; a move reuses the same row.
                            If CopyMoveChk <> 1 Then Call KabeSeiri()
                            Call KabeRyoSantei()
                        End If
                        HozonCHK = True
                        ToolStrip戻る.Enabled = True
                        戻るToolStripMenuItem.Enabled = True
                        Call GamenSaihyoji()
                    End If

                ElseIf WorkStyle = 19 Or WorkStyle = 23 Or WorkStyle = 24 Then
                    '*****単柱・通し柱・出隅柱
                    If WorkStyle = 19 Then
                        Call PointStyleSelect()
                        '属性移動パネルのずれを加える
                        WX = WX + Val(Text属性移動Ｘ.Text)
                        WY = WY + Val(Text属性移動Ｙ.Text)
                    Else
                        '柱がないところは入力不可
                        TanTenChk = False
                        Call TanTen()
                        For i = 1 To LineCount
                            If CadData(i, 0) = 6 And CadData(i, 8) = Kaisu And CadData(i, 1) = WX And CadData(i, 2) = WY Then Exit For
                        Next i
                        If TanTenChk = False Or i > LineCount Then
                            Console.Beep()
                            Exit Sub
                        End If
                    End If
                    If ptEnd.X <> -500000 Then DrawRubberLine(ptStart, ptEnd)
                    ptEnd.X = -500000
                    ptEnd.Y = -500000
                    If Not LineCountKakunin(1) Then Exit Sub
                    LineCount = LineCount + 1
                    If WorkStyle = 19 Then
                        CadData(LineCount, 0) = 6
                        CadData(LineCount, 7) = 26
                        '柱幅・材種・劣化は、属性編集と同じ初期値
                        CadData(LineCount, 9) = 3
                        CadData(LineCount, 10) = 2
                        CadData(LineCount, 11) = 1
                        CadData(LineCount, 29) = 1
                    ElseIf WorkStyle = 23 Then
                        CadData(LineCount, 0) = 8
                    Else
                        CadData(LineCount, 0) = 9
                    End If
                    CadData(LineCount, 1) = Int(WX * 10 + 0.1) / 10
                    CadData(LineCount, 2) = Int(WY * 10 + 0.1) / 10
                    CadData(LineCount, 3) = CadData(LineCount, 1)
                    CadData(LineCount, 4) = CadData(LineCount, 2)
                    CadData(LineCount, 8) = Kaisu
                    ' Only style 19 runs HasiraSeiri; styles 23 and 24 are added without it.
                    If WorkStyle = 19 Then Call HasiraSeiri()
                    HozonCHK = True
                    ToolStrip戻る.Enabled = True
                    戻るToolStripMenuItem.Enabled = True
                    Call GamenSaihyoji()

                ElseIf WorkStyle = 0 Or WorkStyle = 3 Or WorkStyle = 20 Or WorkStyle = 37 Or WorkStyle = 69 Or WorkStyle = 111 Or WorkStyle = 300 Or _
                       WorkStyle >= 8 And WorkStyle <= 17 Or WorkStyle >= 38 And WorkStyle <= 47 Or WorkStyle >= 49 And WorkStyle <= 68 Then
                    '*****始点と終点を指す入力（補助線・四角・梁・壁・計測・境界線）
                    Call PointStyleSelect()
                    If drawFlag = False Then
                        Call SitenSettei(oX, oY)
                        DrawstyleChk = False
                        '数値で終点を入れる場合
                        If (WorkStyle = 0 And (WorkSentakuSyile = 0 Or WorkSentakuSyile = 1)) Or (WorkStyle >= 8 And WorkStyle <> 20 And WorkStyle <> 37 And WorkStyle <> 69 And WorkStyle <> 111 And WorkStyle <> 300) Then
                            Call ZokuseiIdoPanelHyoji()
                        End If
                        ToolStripStatusLabel1.Text = "　終点を左クリック"
                        Exit Sub
                    End If
                    If ShiftDownChk = True Then
                        ' With Shift held, the end is forced onto an axis; a tie goes vertical.
                        ' From (0,0), a click at (300,1000) becomes (0,1000).
                        If Math.Abs(PX1 - WX) <= Math.Abs(PY1 - WY) Then
                            WX = PX1
                        Else
                            WY = PY1
                        End If
                    End If
                    If ptEnd.X <> -500000 Then DrawRubberLine(ptStart, ptEnd)
                    ptEnd.X = -500000
                    ptEnd.Y = -500000
                    ' PX3 and PY3 keep the end point so that KabeMouseTouroku can compare it with
                    ' the start (PX1, PY1).
                    PX3 = WX
                    PY3 = WY
                    drawFlag = False
                    Panel属性移動.Visible = False
                    ToolStripStatusLabel1.Text = "　始点を左クリック"

                    If WorkStyle = 111 Then
                        ' Measurement exits before the same-point check. (0,0) to (300,400) shows
                        ' 500.0, and a zero-length pick shows 0.0.
                        Label計測表示.Text = Format(Math.Sqrt((PX3 - PX1) ^ 2 + (PY3 - PY1) ^ 2), "0.0")
                        Exit Sub
                    End If
                    '同じ点は入力しない
                    If PX1 = PX3 And PY1 = PY3 Then
                        Console.Beep()
                        Exit Sub
                    End If

                    If WorkStyle = 300 Then
                        '表示座標範囲線
                        If PX1 = PX3 Or PY1 = PY3 Then
                            Console.Beep()
                            Exit Sub
                        End If
                        ' The corners go round (PX1,PY1), (PX3,PY1), (PX3,PY3), (PX1,PY3). Edge i
                        ' runs from corner i-1 to corner i Mod 4, so KyokaiData rows 1 to 4 are
                        ' overwritten each time. Only row 1 gets 1000 in column 0.
                        EX(0) = PX1 : EY(0) = PY1 : EX(1) = PX3 : EY(1) = PY1
                        EX(2) = PX3 : EY(2) = PY3 : EX(3) = PX1 : EY(3) = PY3
                        For i = 1 To 4
                            KyokaiData(i, 1) = Int(EX(i - 1) * 10 + 0.1) / 10
                            KyokaiData(i, 2) = Int(EY(i - 1) * 10 + 0.1) / 10
                            KyokaiData(i, 3) = Int(EX(i Mod 4) * 10 + 0.1) / 10
                            KyokaiData(i, 4) = Int(EY(i Mod 4) * 10 + 0.1) / 10
                        Next i
                        KyokaiData(1, 0) = 1000
                        表示座標範囲線削除ToolStripMenuItem.Enabled = True
                        HozonCHK = True
                        Call GamenSaihyoji()

                    ElseIf WorkStyle = 3 Then
                        '四角床・四角物置　左辺、右辺、下辺、上辺
                        If PX1 = PX3 Or PY1 = PY3 Then
                            Console.Beep()
                            Exit Sub
                        End If
                        ' For (0,0)-(3640,2730), the slot pairs give the left edge (0,0)-(0,2730),
                        ' the right edge (3640,0)-(3640,2730), the bottom edge (0,0)-(3640,0) and
                        ' the top edge (0,2730)-(3640,2730).
                        EX(0) = PX1 : EY(0) = PY1 : EX(1) = PX1 : EY(1) = PY3
                        EX(2) = PX3 : EY(2) = PY1 : EX(3) = PX3 : EY(3) = PY3
                        EX(4) = PX1 : EY(4) = PY1 : EX(5) = PX3 : EY(5) = PY1
                        EX(6) = PX1 : EY(6) = PY3 : EX(7) = PX3 : EY(7) = PY3
                        Call YukaMouseTouroku(4, EX, EY)

                    ElseIf WorkStyle = 0 And WorkSentakuSyile = 2 Then
                        '斜め軸芯
                        If NanameSinCount >= 20 Then
                            MessageBox.Show("ＤＡＴＡが、許容値に達しています。", "作図不能", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Exit Sub
                        End If
                        NanameSinCount = NanameSinCount + 1
                        If Math.Abs(PX1 - PX3) >= Math.Abs(PY1 - PY3) Then
                            NanameSinData(NanameSinCount, 0) = 3
                        Else
                            NanameSinData(NanameSinCount, 0) = 4
                        End If
                        NanameSinData(NanameSinCount, 1) = Int(PX1 * 10 + 0.1) / 10
                        NanameSinData(NanameSinCount, 2) = Int(PY1 * 10 + 0.1) / 10
                        NanameSinData(NanameSinCount, 3) = Int(PX3 * 10 + 0.1) / 10
                        NanameSinData(NanameSinCount, 4) = Int(PY3 * 10 + 0.1) / 10
                        HozonCHK = True
                        Call GamenSaihyoji()

                    Else
                        '補助線・部屋消去線・梁・垂れ壁・耐力壁を１行登録する
                        If Not LineCountKakunin(1) Then Exit Sub
                        ' Wall styles (8 and above, except 20, 37 and 69) are refused on Kaisu 1
                        ' while Check非木造割増 is checked. This test comes after the capacity check
                        ' but before any row is added.
                        If WorkStyle >= 8 And Check非木造割増.Checked = True And Kaisu = 1 And Not (WorkStyle = 20 Or WorkStyle = 37 Or WorkStyle = 69) Then
                            MessageBox.Show("１階が非木造の場合、１階に壁は、入力できません。", "作図不能", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Exit Sub
                        End If
                        LineCount = LineCount + 1
                        ' Column 0 is set before LineNyuryoku and the type-specific setup below.
                        If WorkStyle = 0 Then
                            If WorkSentakuSyile = 7 Then CadData(LineCount, 0) = 11 Else CadData(LineCount, 0) = 1
                        ElseIf WorkStyle = 20 Then
                            CadData(LineCount, 0) = 7
                        ElseIf WorkStyle = 37 Then
                            CadData(LineCount, 0) = 74
                        ElseIf WorkStyle = 69 Then
                            CadData(LineCount, 0) = 75
                        Else
                            CadData(LineCount, 0) = 4
                        End If
                        Call LineNyuryoku()
                        CadData(LineCount, 8) = Kaisu
                        If CadData(LineCount, 0) = 1 Or CadData(LineCount, 0) = 11 Then
                            CadData(LineCount, 5) = 0
                            CadData(LineCount, 6) = 1
                            CadData(LineCount, 7) = 6
                        ElseIf CadData(LineCount, 0) = 7 Then
                            CadData(LineCount, 7) = 31
                        ElseIf CadData(LineCount, 0) = 74 Or CadData(LineCount, 0) = 75 Then
                            CadData(LineCount, 29) = 1
                        Else
                            Call KabeMouseTouroku()
                        End If

                        ' LCount records LineCount before 水平垂直線確認. When that call changes the row
                        ' count, the tidy steps for hanging walls and walls are skipped.
                        LCount = LineCount
                        Call 水平垂直線確認()
                        If LineCount = LCount Then
                            If CadData(LineCount, 0) = 74 Or CadData(LineCount, 0) = 75 Then Call TareKabeSeiri()
                            If CadData(LineCount, 0) = 4 Then Call KabeSeiri()
                        End If
                        HozonCHK = True
                        CopyMoveChk = 0
                        ToolStrip戻る.Enabled = True
                        戻るToolStripMenuItem.Enabled = True
                        Call GamenSaihyoji()
                        ' Wall quantities are recalculated only for the wall styles.
                        If WorkStyle >= 8 And Not (WorkStyle = 20 Or WorkStyle = 37 Or WorkStyle = 69) Then Call KabeRyoSantei()
                    End If
                End If

            Case MouseButtons.Right
                ' Right click ends the two-point move. It enables the menus and toolbar buttons
                ' and restores the status texts saved in Word1 and Word2.
                If DXF_IdoChk = True Then
                    '*****データ２点移動の終了
                    If drawFlag = True And ptEnd.X <> -500000 Then DrawRubberLine(ptStart, ptEnd)
                    DXF_IdoChk = False
                    drawFlag = False
                    ファイルToolStripMenuItem.Enabled = True
                    読込履歴ToolStripMenuItem.Enabled = True
                    編集ToolStripMenuItem.Enabled = True
                    表示ToolStripMenuItem.Enabled = True
                    印刷ToolStripMenuItem.Enabled = True
                    環境設定ToolStripMenuItem.Enabled = True
                    GroupBox1.Enabled = True
                    GroupBox2.Enabled = True
                    ToolStrip新規作成.Enabled = True
                    ToolStrip開く.Enabled = True
                    ToolStrip保存.Enabled = True
                    ToolStrip印刷.Enabled = True
                    ToolStrip概要.Enabled = True
                    ToolStrip計算結果.Enabled = True
                    ToolStripＸ方向軸組.Enabled = True
                    ToolStripＹ方向軸組.Enabled = True
                    ToolStrip斜め軸組.Enabled = True
                    ToolStripStatusLabel1.Text = Word1
                    ToolStripStatusLabel2.Text = Word2
                    Call GamenSaihyoji()

                ElseIf HojoHensyu > 0 Then
                    '*****補助線延長・連結の終了
                    If drawFlag = True And ptEnd.X <> -500000 Then DrawRubberLine(ptStart, ptEnd)
                    drawFlag = False
                    HojoHensyu = 0
                    ファイルToolStripMenuItem.Enabled = True
                    読込履歴ToolStripMenuItem.Enabled = True
                    編集ToolStripMenuItem.Enabled = True
                    表示ToolStripMenuItem.Enabled = True
                    環境設定ToolStripMenuItem.Enabled = True
                    ヘルプToolStripMenuItem.Enabled = True
                    GroupBox1.Enabled = True
                    GroupBox2.Enabled = True
                    Panel属性移動.Enabled = True
                    ListBox7.Enabled = True
                    Group精密Box.Enabled = True
                    List室名一覧.Enabled = True
                    Button接合金物一覧.Enabled = True
                    Panel筋かい表.Enabled = True
                    戻るToolStripMenuItem.Enabled = False
                    ToolStrip戻る.Enabled = False
                    ToolStripStatusLabel1.Text = Word1
                    Call GamenSaihyoji()

                ElseIf WorkStyle = 1 Or WorkStyle = 2 Then
                    '*****削除した部材を元に戻す
                    If (WorkStyle = 2 Or TansenSakujoChk = True) And ItijiDataCount > 0 Then
                        Call ToriyameIdoCopy()
                        TansenSakujoChk = False
                        If WorkSentakuSyile = 1 Then Call KabeRyoSantei()
                    End If

                ElseIf WorkStyle = 4 Or WorkStyle = 5 Then
                    '*****移動・複写の取り消し、複写の終了
                    If IdoHukusyaChk = True Then
                        If drawFlag = True And ptEnd.X <> -500000 Then DrawRubberLine(ptStart, ptEnd)
                        If ReHukusyaChk = True Then
                            ItijiDataCount = 0
                            Call ToriyameIdoCopy2()
                        Else
                            Call ToriyameIdoCopy()
                        End If
                        ReHukusyaChk = False
                        Panel属性移動.Visible = False
                    End If

                ElseIf WorkStyle = 6 Then
                    '*****床数値移動
                    If WorkSentakuSyile = 0 Or WorkSentakuSyile = 6 Then
                        ' For floors, a right click selects a floor and opens the offset panel for
                        ' a numeric move.
                        Call YukaSentaku()
                        If SentakuZumiChk = True Then Call ZokuseiIdoPanelHyoji()
                    End If

                ElseIf WorkStyle = 7 Then
                    '*****三角の取り消し
                    If drawFlag = True And ptEnd.X <> -500000 Then DrawRubberLine(ptStart, ptEnd)
                    drawFlag = False
                    Sankaku = 0
                    Call GamenSaihyoji()

                ElseIf WorkStyle = 21 Or WorkStyle = 22 Then
                    '*****軸名の赤・緑切替
                    Call TorisinColorHen()
                    Call GamenSaihyoji()

                ElseIf WorkStyle = 31 Then
                    '*****閉じる前の点で確定
                    If TakakuCount = 0 Then Exit Sub
                    Call PointStyleSelect()
                    Call TakakuTen(oX, oY)
                    Call TakakuKakutei()

                ElseIf WorkStyle = 18 Or WorkStyle = 32 Or WorkStyle = 36 Then
                    If drawFlag = True And ptEnd.X <> -500000 Then DrawRubberLine(ptStart, ptEnd)
                    ptEnd.X = -500000
                    ptEnd.Y = -500000
                    ' For style 18, the first right click after a pick only drops the pick. A
                    ' right click with no pick, or in style 32 or 36, ends the mode through
                    ' SeisinKanamonoInput or OffSetBordHyoji.
                    If WorkStyle = 18 And drawFlag = True Then
                        '指した線の解除
                        drawFlag = False
                    Else
                        '*****平行複写・火打・制震金具の終了（OffsetBordを閉じて選択へ）
                        drawFlag = False
                        If WorkStyle = 36 Then Call SeisinKanamonoInput() Else Call OffSetBordHyoji()
                    End If

                ElseIf WorkStyle = 35 Then
                    '*****数値入力の解除
                    If drawFlag = True And ptEnd.X <> -500000 Then DrawRubberLine(ptStart, ptEnd)
                    ' Cancelling numeric input drops the start point and goes back through 属性編集2.
                    drawFlag = False
                    Call 属性編集2()

                ElseIf WorkStyle = 110 Then
                    ' In triangle editing, a right click cancels the held points. With nothing
                    ' held, it selects a triangle floor for kind 0 or a line for kind 11.
                    If IdoHukusyaChk = True Then
                        '*****三角編集の取り消し
                        If drawFlag = True And ptEnd.X <> -500000 Then DrawRubberLine(ptStart, ptEnd)
                        IdoHukusyaChk = False
                        drawFlag = False
                        Panel属性移動.Visible = False
                        ToolStripStatusLabel1.Text = "　編集する端点をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
                        Call GamenSaihyoji()
                    ElseIf WorkSentakuSyile = 0 Then
                        '*****三角床選択
                        Call YukaSentaku()
                    ElseIf WorkSentakuSyile = 11 Then
                        '*****床剛性選択
                        Call TansenSentaku()
                    End If
                End If
        End Select
    End Sub

    ''' <summary>
    ''' 今の点(WX, WY)を始点にして、ゴム線を始める。
    ''' </summary>
    Private Sub SitenSettei(ByVal oX As Integer, ByVal oY As Integer)
        ' ptStart is the pixel point measured from the panel's top-left corner. With WX 0, oX
        ' -10000 and scale 0.04, it is 400. Setting drawFlag and the -500000 sentinel puts every
        ' caller into second-point mode with no rubber line yet.
        PX1 = WX : PY1 = WY
        ptStart.X = (WX - oX) * scaleFactor
        ptStart.Y = (oY - WY) * scaleFactor
        drawFlag = True
        ptEnd.X = -500000
        ptEnd.Y = -500000
    End Sub

    ''' <summary>
    ''' 登録できる行が足りないときは、知らせて False を返す。
    ''' </summary>
    Private Function LineCountKakunin(ByVal Kazu As Integer) As Boolean
        ' CadData holds at most 1000 rows: LineCount 998 with Kazu 2 passes, and with Kazu 3 it
        ' fails. On failure drawFlag is also cleared and the panel redrawn, so any input in
        ' progress is dropped.
        If LineCount + Kazu > 1000 Then
            MessageBox.Show("ＤＡＴＡが、許容値に達しています。", "作図不能", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            drawFlag = False
            Call GamenSaihyoji()
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' 単柱で縮めた属性移動パネルを元の配置に戻して表示する。座標欄は三角編集で１点を選んだ時だけ使う。
    ''' </summary>
    Private Sub ZokuseiIdoPanelHyoji()
        ' The size, positions and visibility are set every time, and the offset boxes are cleared.
        Panel属性移動.Width = 210
        Panel属性移動.Height = 103
        LabelＸ方向.Left = 12 : LabelＸ方向.Top = 30 : LabelＹ方向.Left = 12 : LabelＹ方向.Top = 53
        Text属性移動Ｘ.Left = 126 : Text属性移動Ｘ.Top = 27
        Text属性移動Ｙ.Left = 126 : Text属性移動Ｙ.Top = 50
        Label97.Left = 182 : Label97.Top = 30
        Label98.Left = 182 : Label98.Top = 53
        Label座標.Visible = True
        Labelオフセット.Visible = True
        Text属性移動座標Ｘ.Visible = True : Text属性移動座標Ｙ.Visible = True
        Text属性移動Ｘ.Text = "" : Text属性移動Ｙ.Text = ""
        ' The coordinate boxes are enabled only in triangle editing with exactly one held point,
        ' and they are prefilled with that point's coordinates from SankakuData.
        If WorkStyle = 110 And SankakuDataCount = 1 Then
            Text属性移動座標Ｘ.Enabled = True : Text属性移動座標Ｙ.Enabled = True
            Text属性移動座標Ｘ.Text = SankakuData(1, 1) : Text属性移動座標Ｙ.Text = SankakuData(1, 2)
        Else
            Text属性移動座標Ｘ.Enabled = False : Text属性移動座標Ｙ.Enabled = False
            Text属性移動座標Ｘ.Text = "" : Text属性移動座標Ｙ.Text = ""
        End If
        Panel属性移動.Visible = True
    End Sub

    ''' <summary>
    ''' 補助線延長・連結の１回分を終える。前に戻るは TempCad で戻す。
    ''' </summary>
    Private Sub HojoHensyuEnd()
        ' HojoHensyu is left as it is, so the mode continues and the next left click picks a new
        ' first line.
        drawFlag = False
        ptEnd.X = -500000
        ptEnd.Y = -500000
        HozonCHK = True
        戻るToolStripMenuItem.Enabled = True
        ToolStrip戻る.Enabled = True
        Call GamenSaihyoji()
    End Sub

    ''' <summary>
    ''' 耐力壁の行(LineCount)に、壁の種類と精密診断の選択を入れる。
    ''' </summary>
    Private Sub KabeMouseTouroku()
        Dim KY As Integer

        ' Every call takes the next KabeCount number for column 11.
        KabeCount = KabeCount + 1
        '水平1・垂直2・水平寄り3・垂直寄り4
        If Fix(PY1 * 10) / 10 = Fix(PY3 * 10) / 10 Then
            If PX1 < PX3 Then SujikaiHoko = 1 Else SujikaiHoko = 2
            CadData(LineCount, 12) = 1
        ElseIf Fix(PX1 * 10) / 10 = Fix(PX3 * 10) / 10 Then
            If PY1 < PY3 Then SujikaiHoko = 1 Else SujikaiHoko = 2
            CadData(LineCount, 12) = 2
        ElseIf Math.Abs(PX1 - PX3) >= Math.Abs(PY1 - PY3) Then
            If PX1 < PX3 Then SujikaiHoko = 1 Else SujikaiHoko = 2
            CadData(LineCount, 12) = 3
        Else
            If PY1 < PY3 Then SujikaiHoko = 1 Else SujikaiHoko = 2
            CadData(LineCount, 12) = 4
        End If
        CadData(LineCount, 5) = 0
        CadData(LineCount, 6) = 2
        CadData(LineCount, 11) = KabeCount
        CadData(LineCount, 32) = UtinoriKabeTaka(Kaisu)
        ' This routine runs only for wall rows, so the styles are 8 to 17, 38 to 47 or 49 to 68.
        ' These map to KabeYoso rows 0 to 9, 10 to 19 and 20 to 39. For example, style 12 gives
        ' column 7 = 14, column 9 = 5 and KY = 4.
        If WorkStyle < 38 Then
            CadData(LineCount, 7) = WorkStyle + 2
            CadData(LineCount, 9) = WorkStyle - 7
            KY = WorkStyle - 8
        ElseIf WorkStyle < 48 Then
            CadData(LineCount, 7) = WorkStyle + 12
            CadData(LineCount, 9) = WorkStyle - 27
            KY = WorkStyle - 28
        Else
            CadData(LineCount, 7) = 20
            CadData(LineCount, 9) = WorkStyle - 28
            KY = WorkStyle - 29
        End If
        CadData(LineCount, 14) = KabeYoso(KY, 6)
        CadData(LineCount, 15) = KabeYoso(KY, 11)
        CadData(LineCount, 10) = KabeYoso(KY, 16)
        CadData(LineCount, 13) = KabeYoso(KY, 17)
        ' For a wall drawn in the reverse direction, a column 17 value of 1, 4 or 7 is stored one
        ' higher.
        If SujikaiHoko = 2 And (KabeYoso(KY, 17) = 1 Or KabeYoso(KY, 17) = 4 Or KabeYoso(KY, 17) = 7) Then
            CadData(LineCount, 13) = KabeYoso(KY, 17) + 1
        End If
        CadData(LineCount, 30) = KabeYoso(KY, 13)
        CadData(LineCount, 31) = KabeYoso(KY, 15)

        ' Each group writes its column only through a checked button; if none is checked, the
        ' column is not written here.
        If Radio精密接合1.Checked = True Then CadData(LineCount, 16) = 1
        If Radio精密接合2.Checked = True Then CadData(LineCount, 16) = 2
        If Radio精密接合3.Checked = True Then CadData(LineCount, 16) = 3
        If Radio精密接合4.Checked = True Then CadData(LineCount, 16) = 4

        If Radio精密劣化1.Checked = True Then CadData(LineCount, 18) = 1
        If Radio精密劣化2.Checked = True Then CadData(LineCount, 18) = 2
        If Radio精密劣化3.Checked = True Then CadData(LineCount, 18) = 3

        ' The foundation choice applies only when Kaisu is 1; for any other Kaisu, 1 is stored.
        If Kaisu = 1 Then
            If Radio精密基礎1.Checked = True Then CadData(LineCount, 23) = 1
            If Radio精密基礎2.Checked = True Then CadData(LineCount, 23) = 2
            If Radio精密基礎3.Checked = True Then CadData(LineCount, 23) = 3
        Else
            CadData(LineCount, 23) = 1
        End If

        ' With 開口無 checked, both opening columns are cleared. Otherwise each column is set only by
        ' its own checked button.
        If Radio精密開口無.Checked = True Then
            CadData(LineCount, 20) = 0
            CadData(LineCount, 21) = 0
        Else
            If Radio精密開口有.Checked = True Then CadData(LineCount, 20) = 1
            If Radio精密開口窓.Checked = True Then CadData(LineCount, 21) = 1
            If Radio精密開口掃出.Checked = True Then CadData(LineCount, 21) = 2
        End If

        '壁が変わったので、接合部の結果は使えない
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
        WorkKabeLineCount = 1
    End Sub

    ''' <summary>
    ''' マウスで描いた床・小屋裏物置を登録する。辺 k は (EX(2k), EY(2k)) から (EX(2k+1), EY(2k+1))。
    ''' 三角(Kakusu 3)は三角床、四角は四角床か四角物置になる。
    ''' </summary>
    Private Sub YukaMouseTouroku(ByVal Kakusu As Integer, ByVal EX() As Double, ByVal EY() As Double)
        Dim I, J, K As Integer
        Dim Kakuban As Integer

        ' The capacity check covers all edges at once, so a floor is never left partly written.
        ' Triangles and quads draw their numbers from separate counters.
        If Not LineCountKakunin(Kakusu) Then Exit Sub
        If Kakusu = 3 Then
            Kaku3Count = Kaku3Count + 1
            Kakuban = Kaku3Count
        Else
            Kaku4Count = Kaku4Count + 1
            Kakuban = Kaku4Count
        End If
        For I = 0 To Kakusu - 1
            LineCount = LineCount + 1
            CadData(LineCount, 1) = Int((EX(I * 2) * 10) + 0.1) / 10
            CadData(LineCount, 2) = Int((EY(I * 2) * 10) + 0.1) / 10
            CadData(LineCount, 3) = Int((EX(I * 2 + 1) * 10) + 0.1) / 10
            CadData(LineCount, 4) = Int((EY(I * 2 + 1) * 10) + 0.1) / 10
            CadData(LineCount, 6) = 1
            CadData(LineCount, 8) = Kaisu
            CadData(LineCount, 9) = Kakuban
            CadData(LineCount, 10) = 8
            If WorkSentakuSyile = 6 Then
                '小屋床の場合
                CadData(LineCount, 0) = 10
                CadData(LineCount, 5) = KoyaTakasa
                CadData(LineCount, 7) = 2
            Else
                If Kakusu = 3 Then CadData(LineCount, 0) = 5 Else CadData(LineCount, 0) = 2
                '室名一覧で選んだ室名
                CadData(LineCount, 5) = Situmei1
                CadData(LineCount, 7) = 7
                CadData(LineCount, 14) = SitumeiHyoji1
                CadData(LineCount, 15) = YukaZokuSei
            End If
        Next I
        HozonCHK = True
        CopyMoveChk = 0

        ' The overlap check runs only for kind 0 and only when JuhukuUMUChk is on. Answering No
        ' keeps the input.
        If WorkSentakuSyile = 0 Then
            YukaJuhukuUMU = False
            If JuhukuUMUChk = True Then
                Call YukaJuhukuCHK()
            End If
            If YukaJuhukuUMU = True Then
                If MessageBox.Show("床が重複しています。" & vbCr & vbCr _
                                 & "今の入力を無効にしますか？", _
                                   "床重複チェック", _
                                   MessageBoxButtons.YesNo, _
                                   MessageBoxIcon.Question, _
                                   MessageBoxDefaultButton.Button1) = DialogResult.No Then
                    YukaJuhukuUMU = False
                End If
            End If
            If YukaJuhukuUMU = True Then
                '一旦入力を無効にする
                For J = 1 To LineCount
                    ' And binds tighter than Or, so the test reads as (type 5 for a triangle) or
                    ' (type 2 or 21 for a quad), joined with the new number and Kaisu. Matching
                    ' rows are zeroed and DataSeiri then packs the rows.
                    If (CadData(J, 0) = 5 And Kakusu = 3 Or (CadData(J, 0) = 2 Or CadData(J, 0) = 21) And Kakusu = 4) And _
                       CadData(J, 9) = Kakuban And CadData(J, 8) = Kaisu Then
                        For K = 0 To 38
                            CadData(J, K) = 0
                        Next
                    End If
                Next
                YukaJuhukuUMU = False
                Call DataSeiri()
            End If
        End If

        ToolStrip戻る.Enabled = True
        戻るToolStripMenuItem.Enabled = True
        Call GamenSaihyoji()
        ' Areas are recalculated in every case. The label shows the floor total for kind 0 and the
        ' loft total for kind 6.
        Call YukaMensekiSantei()
        If WorkSentakuSyile = 0 Then
            '床面積表示
            Label壁量Ｘ.Text = Format(SumYukaMenseki(Kaisu), "0.00")
        ElseIf WorkSentakuSyile = 6 Then
            Label壁量Ｘ.Text = Format(KoyauraMenseki(Kaisu), "0.00")
        End If
    End Sub

    ''' <summary>
    ''' 多角形の頂点を１つ加える。頂点は TakakuX(1)～TakakuX(TakakuCount - 1)。
    ''' </summary>
    Private Sub TakakuTen(ByVal oX As Integer, ByVal oY As Integer)
        ' TakakuCount 0 means no polygon has been started, so vertices start at index 1 and the
        ' count ends one past the last vertex. A call with the count above 29 is refused, which
        ' allows at most 29 vertices.
        If TakakuCount = 0 Then TakakuCount = 1
        If TakakuCount > 29 Then
            Console.Beep()
            Exit Sub
        End If
        If drawFlag = True And ptEnd.X <> -500000 Then DrawRubberLine(ptStart, ptEnd)
        TakakuX(TakakuCount) = WX
        TakakuY(TakakuCount) = WY
        TakakuCount = TakakuCount + 1
        TakakuNyurokuChk = True
        ' Each vertex becomes the new rubber start, while ptTotyu keeps vertex 1 in screen
        ' coordinates.
        Call SitenSettei(oX, oY)
        '始めの頂点へのゴム線
        ptTotyu.X = (TakakuX(1) - oX) * scaleFactor
        ptTotyu.Y = (oY - TakakuY(1)) * scaleFactor
        ptTotyu = main_bord.PointToScreen(ptTotyu)
        KakudaiKaisu = 0
        ' Sankaku becomes 1 once two or more vertices exist.
        If TakakuCount > 2 Then Sankaku = 1 Else Sankaku = 0
        Call TakakuLine()
        main_bord.Refresh()
        '前に戻るで頂点を１つ戻す
        ToolStrip戻る.Enabled = True
        戻るToolStripMenuItem.Enabled = True
    End Sub

    ''' <summary>
    ''' 多角形を閉じて、床剛性の範囲(種別13)として登録する。
    ''' </summary>
    Private Sub TakakuKakutei()
        Dim d As Integer
        Dim n As Integer
        Dim SiyoNo As Integer
        Dim Ritu As Object

        ' n is the number of vertices; fewer than 3 cannot close a shape.
        n = TakakuCount - 1
        If n < 3 Then
            Console.Beep()
            Exit Sub
        End If
        If Not LineCountKakunin(n) Then Exit Sub
        If ptEnd.X <> -500000 Then DrawRubberLine(ptStart, ptEnd)
        YukaGoseiCount = YukaGoseiCount + 1
        '水平構面仕様：一覧で選ばれた番号（未選択は①）と、属性編集と同じその床倍率
        SiyoNo = Math.Max(SuiheiyukaNo, 1)
        If SiyoNo >= 18 Then Ritu = TokuYukaSiyo(SiyoNo - 18, 1) Else Ritu = Choose(SiyoNo, 2, 1.6, 1, 1.4, 1.12, 0.7, 3, 1.2, 0.39, 0.3, 0.26, 0.24, 0.7, 0.5, 0.2, 0.1)
        ' Edge d runs to vertex d Mod n + 1, so the last edge returns to vertex 1. With n = 4, the
        ' edges are 1→2, 2→3, 3→4 and 4→1.
        For d = 1 To n
            LineCount = LineCount + 1
            CadData(LineCount, 0) = 13
            CadData(LineCount, 1) = Int(TakakuX(d) * 10 + 0.1) / 10
            CadData(LineCount, 2) = Int(TakakuY(d) * 10 + 0.1) / 10
            CadData(LineCount, 3) = Int(TakakuX(d Mod n + 1) * 10 + 0.1) / 10
            CadData(LineCount, 4) = Int(TakakuY(d Mod n + 1) * 10 + 0.1) / 10
            CadData(LineCount, 7) = 28
            CadData(LineCount, 8) = Kaisu
            CadData(LineCount, 9) = YukaGoseiCount
            '火打無
            CadData(LineCount, 12) = 26
            CadData(LineCount, 10) = SiyoNo
            CadData(LineCount, 6) = Ritu
        Next d
        ' The polygon state is reset so the next left click starts a new polygon.
        TakakuCount = 0
        TakakuNyurokuChk = False
        drawFlag = False
        Sankaku = 0
        ptEnd.X = -500000
        ptEnd.Y = -500000
        HozonCHK = True
        ToolStrip戻る.Enabled = True
        戻るToolStripMenuItem.Enabled = True
        Call GamenSaihyoji()
    End Sub
#End Region

End Class
