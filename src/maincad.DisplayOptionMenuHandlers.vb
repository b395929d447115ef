' Display-option handlers for the main form. Most of them flip a menu item's Checked state,
' sometimes together with shared flags such as KanaHyojiCHK, SetugoHeimenChk or a panel's
' visibility, and then call GamenSaihyoji. Several handlers serve more than one menu item and
' branch on the late-bound sender.tag. Two kinds of handler work differently. One disables the
' menus and input panels and then opens kankyo or SankozuSansyo with Show; because Show does not
' wait, everything stays disabled after the handler returns. The other draws straight onto the
' shared Graphics field g.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Surface that 重心剛心の基点距離ToolStripMenuItem_Click paints on directly, without going through
    ''' GamenSaihyoji; that handler flips its Y axis temporarily and restores it before returning.
    ''' </summary>
    Private g As Graphics

    '----------------------------------------------------------------------------------------------------
    ' -  金物関連表示
    '----------------------------------------------------------------------------------------------------
    '　Menu:１　　Checkバックデータ金物平面表示
    '　Menu:２　　Checkバックデータ金物N値平面表示
    '　Menu:３　　Checkバックデータ金物An平面表示
    '  Menu:4 数表示
    '--------------------------------------------------------------------------------
    Private Sub 金物関連表示ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 金物い平面表示無ToolStripMenuItem.Click, 金物数量一覧ToolStripMenuItem.Click, 金物平面表示ToolStripMenuItem.Click, 金物Ｎ値平面表示ToolStripMenuItem.Click
        ' sender is Object, so .tag is resolved at run time. A tag matching none of 1 to 4 does
        ' nothing, not even a redraw.
        Select Case sender.tag

            Case 1
                ' Cases 1, 2 and 4 require SetugoKekkaKeisanCHK; when it is False the click is
                ' ignored completely. Case 3 has no such guard.
                If SetugoKekkaKeisanCHK = False Then Exit Sub

                ' Turning the base display off sets KanaHyojiCHK to 3, forces SetugoHeimenChk to 0
                ' and unchecks all three items. It also disables the dependent items, so the N値
                ' and い displays cannot be switched on while the base display is off.
                If 金物平面表示ToolStripMenuItem.Checked = True Then
                    KanaHyojiCHK = 3
                    SetugoHeimenChk = 0 '0,1  0:書かない  1:書く
                    金物平面表示ToolStripMenuItem.Checked = False
                    金物Ｎ値平面表示ToolStripMenuItem.Checked = False
                    金物い平面表示無ToolStripMenuItem.Checked = False
                    金物Ｎ値平面表示ToolStripMenuItem.Enabled = False
                    金物い平面表示無ToolStripMenuItem.Enabled = False
                    金物数量一覧ToolStripMenuItem.Enabled = False
                    接合部仕様ToolStripMenuItem.Enabled = False
                Else
                    ' Turning the base display on always restarts at 1. The N値 item is left
                    ' unchecked here, because the off branch already cleared it, so the two values
                    ' stay in step.
                    KanaHyojiCHK = 1
                    金物平面表示ToolStripMenuItem.Checked = True
                    金物Ｎ値平面表示ToolStripMenuItem.Enabled = True
                    金物い平面表示無ToolStripMenuItem.Enabled = True
                    金物数量一覧ToolStripMenuItem.Enabled = True
                    接合部仕様ToolStripMenuItem.Enabled = True
                End If
                ' Both branches of Case 1 redraw, so the screen reflects the new KanaHyojiCHK
                ' immediately.
                GamenSaihyoji()

            ' Case 2 only moves KanaHyojiCHK between 1 and 2. Its menu item is enabled only while
            ' the base display is on, so 3 is never overwritten from here.
            Case 2
                If SetugoKekkaKeisanCHK = False Then Exit Sub

                ' Example: base on gives 1, one N値 click gives 2, and a second click returns to 1,
                ' with the check mark following each step.
                If 金物Ｎ値平面表示ToolStripMenuItem.Checked = True Then
                    KanaHyojiCHK = 1
                    金物Ｎ値平面表示ToolStripMenuItem.Checked = False
                Else
                    KanaHyojiCHK = 2
                    金物Ｎ値平面表示ToolStripMenuItem.Checked = True
                End If
                GamenSaihyoji()
            Case 3
                ' SetugoHeimenChk flips between 0 and 1 independently of KanaHyojiCHK. Case 1
                ' turning off also resets it to 0.
                If 金物い平面表示無ToolStripMenuItem.Checked = True Then
                    SetugoHeimenChk = 0 '0,1  0:書かない  1:書く
                    金物い平面表示無ToolStripMenuItem.Checked = False
                Else
                    SetugoHeimenChk = 1 '0,1  0:書かない  1:書く
                    金物い平面表示無ToolStripMenuItem.Checked = True
                End If
                GamenSaihyoji()
            ' This branch does not redraw. It locks the main form and opens kankyo instead.
            Case 4 '見積書作成用
                If SetugoKekkaKeisanCHK = False Then Exit Sub

                ファイルToolStripMenuItem.Enabled = False
                読込履歴ToolStripMenuItem.Enabled = False
                編集ToolStripMenuItem.Enabled = False
                表示ToolStripMenuItem.Enabled = False
                印刷ToolStripMenuItem.Enabled = False
                環境設定ToolStripMenuItem.Enabled = False
                ヘルプToolStripMenuItem.Enabled = False
                ' Pending messages are processed here so the greyed-out menu bar repaints before
                ' the remaining controls are disabled and the next form appears.
                Application.DoEvents()
                Panel入力状態.Enabled = False
                GroupBox1.Enabled = False
                GroupBox2.Enabled = False
                ToolStrip1.Enabled = False
                Panel座標面積.Enabled = False
                ' main_bord is disabled as well, so the drawing area cannot be used while kankyo
                ' is open.
                main_bord.Enabled = False
                ' KankyoChk is cleared before kankyo.Show, so the value is already in place when
                ' the form starts.
                KankyoChk = False   '//並べる
                kankyo.Show()
        End Select
    End Sub

    '----------------------------------------------------------------------------------------------------
    ' -   表示関連ToolStripMenuItem_Click
    '----------------------------------------------------------------------------------------------------
    '  Menu:1 一般表示
    '  Menu:2 一般バックデータ表示
    '  Menu:3 バックデータ表示
    '--------------------------------------------------------------------------------
    Private Sub 表示関連ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles バックデータ表示ToolStripMenuItem.Click, 一般表示ToolStripMenuItem.Click, 一般バックデータ表示ToolStripMenuItem.Click
        ' The three items act like radio buttons: each case checks its own item and clears the
        ' other two.
        Select Case sender.tag
            Case 1
                ' Only WorkSentakuSyile values 0, 1, 3, 6, 9 and 10 react. For any other value the
                ' click changes nothing and does not redraw.
                If WorkSentakuSyile = 0 Or WorkSentakuSyile = 1 Or WorkSentakuSyile = 3 Or WorkSentakuSyile = 6 Or WorkSentakuSyile = 9 Or WorkSentakuSyile = 10 Then
                    ' Clicking an already-checked item falls into the empty Else, so one item
                    ' always stays selected, but the screen is still redrawn.
                    If 一般表示ToolStripMenuItem.Checked = False Then
                        一般表示ToolStripMenuItem.Checked = True
                        一般バックデータ表示ToolStripMenuItem.Checked = False
                        バックデータ表示ToolStripMenuItem.Checked = False
                    Else
                    End If
                    ' The redraw happens whether or not the selection changed.
                    GamenSaihyoji()
                End If
            Case 2
                ' This uses the same six-value gate as Case 1, so all three items are enabled and
                ' disabled by the same work states.
                If WorkSentakuSyile = 0 Or WorkSentakuSyile = 1 Or WorkSentakuSyile = 3 Or WorkSentakuSyile = 6 Or WorkSentakuSyile = 9 Or WorkSentakuSyile = 10 Then
                    If 一般バックデータ表示ToolStripMenuItem.Checked = False Then
                        一般表示ToolStripMenuItem.Checked = False
                        一般バックデータ表示ToolStripMenuItem.Checked = True
                        バックデータ表示ToolStripMenuItem.Checked = False
                    Else
                    End If
                    ' The redraw follows the check change, so it sees the new selection.
                    GamenSaihyoji()
                End If

            Case 3
                ' This is the same gate again; a mode outside the list leaves the current
                ' selection untouched.
                If WorkSentakuSyile = 0 Or WorkSentakuSyile = 1 Or WorkSentakuSyile = 3 Or WorkSentakuSyile = 6 Or WorkSentakuSyile = 9 Or WorkSentakuSyile = 10 Then
                    If バックデータ表示ToolStripMenuItem.Checked = False Then
                        一般表示ToolStripMenuItem.Checked = False
                        一般バックデータ表示ToolStripMenuItem.Checked = False
                        バックデータ表示ToolStripMenuItem.Checked = True
                    Else
                    End If
                    ' Each case redraws on its own, so a tag outside 1 to 3 returns without
                    ' redrawing.
                    GamenSaihyoji()
                End If

        End Select
    End Sub

    '----------------------------------------------------------------------------------------------------
    ' -   床小屋裏床剛性入力時柱壁表示
    '----------------------------------------------------------------------------------------------------
    Private Sub 床小屋裏床剛性入力時柱壁表示ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 床小屋裏床剛性入力時柱壁表示ToolStripMenuItem.Click

        ' This toggle takes effect only for WorkSentakuSyile 0, 6 or 11. In other states the check
        ' mark cannot be changed.
        If WorkSentakuSyile = 0 Or WorkSentakuSyile = 6 Or WorkSentakuSyile = 11 Then
            If 床小屋裏床剛性入力時柱壁表示ToolStripMenuItem.Checked = True Then
                床小屋裏床剛性入力時柱壁表示ToolStripMenuItem.Checked = False '表示を消す
            Else
                床小屋裏床剛性入力時柱壁表示ToolStripMenuItem.Checked = True '表示する
            End If
            ' The redraw sits inside the gate, so an ignored click costs nothing.
            GamenSaihyoji()
        End If

    End Sub

    '----------------------------------------------------------------------------------------------------
    ' -   床入力時塗床表示
    '----------------------------------------------------------------------------------------------------
    Private Sub 床入力時塗床表示ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 床入力時塗床表示ToolStripMenuItem.Click
        ' This gate uses the values 0, 6 and 10, which differ from the previous handler's 0, 6 and
        ' 11.
        If WorkSentakuSyile = 0 Or WorkSentakuSyile = 6 Or WorkSentakuSyile = 10 Then
            If 床入力時塗床表示ToolStripMenuItem.Checked = True Then
                床入力時塗床表示ToolStripMenuItem.Checked = False '表示を消す
            Else
                床入力時塗床表示ToolStripMenuItem.Checked = True '表示する
            End If
            ' The display is redrawn only when the toggle was accepted.
            GamenSaihyoji()
        End If
    End Sub

    '----------------------------------------------------------------------------------------------------
    ' -   壁仕様接合欄表示
    '----------------------------------------------------------------------------------------------------
    Private Sub 壁仕様接合ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 壁仕様接合ToolStripMenuItem.Click, 壁仕様精密窓掃出ToolStripMenuItem.Click, 壁倍率ToolStripMenuItem.Click, 壁基準ToolStripMenuItem.Click, 壁算定ToolStripMenuItem.Click, 壁仕様ToolStripMenuItem.Click
        '壁仕様表示
        If sender.tag = 1 Then
            壁仕様接合ToolStripMenuItem.Checked = True
            壁仕様ToolStripMenuItem.Checked = False
            壁基準ToolStripMenuItem.Checked = False
            壁算定ToolStripMenuItem.Checked = False
            壁倍率ToolStripMenuItem.Checked = False
            壁仕様精密窓掃出ToolStripMenuItem.Checked = False


        ElseIf sender.tag = 2 Then
            壁仕様接合ToolStripMenuItem.Checked = False
            壁仕様ToolStripMenuItem.Checked = True
            壁基準ToolStripMenuItem.Checked = False
            壁算定ToolStripMenuItem.Checked = False
            壁倍率ToolStripMenuItem.Checked = False
            壁仕様精密窓掃出ToolStripMenuItem.Checked = False

        ElseIf sender.tag = 3 Then
            壁仕様接合ToolStripMenuItem.Checked = False
            壁仕様ToolStripMenuItem.Checked = False
            壁基準ToolStripMenuItem.Checked = True
            壁算定ToolStripMenuItem.Checked = False
            壁倍率ToolStripMenuItem.Checked = False
            壁仕様精密窓掃出ToolStripMenuItem.Checked = False

        ElseIf sender.tag = 4 Then
            壁仕様接合ToolStripMenuItem.Checked = False
            壁仕様ToolStripMenuItem.Checked = False
            壁基準ToolStripMenuItem.Checked = False
            壁算定ToolStripMenuItem.Checked = True
            壁倍率ToolStripMenuItem.Checked = False
            壁仕様精密窓掃出ToolStripMenuItem.Checked = False

        ElseIf sender.tag = 5 Then
            壁仕様接合ToolStripMenuItem.Checked = False
            壁仕様ToolStripMenuItem.Checked = False
            壁基準ToolStripMenuItem.Checked = False
            壁算定ToolStripMenuItem.Checked = False
            壁倍率ToolStripMenuItem.Checked = True
            壁仕様精密窓掃出ToolStripMenuItem.Checked = False

        ElseIf sender.tag = 6 Then
            壁仕様接合ToolStripMenuItem.Checked = False
            壁仕様ToolStripMenuItem.Checked = False
            壁基準ToolStripMenuItem.Checked = False
            壁算定ToolStripMenuItem.Checked = False
            壁倍率ToolStripMenuItem.Checked = False
            壁仕様精密窓掃出ToolStripMenuItem.Checked = True
        End If
        ' Each tag from 1 to 6 checks exactly one of the six wall items and clears the other five.
        ' A tag outside that range leaves every check mark as it was, but the screen is still
        ' redrawn here.
        GamenSaihyoji()
    End Sub

    '----------------------------------------------------------------------------------------------------
    ' -   筋かい方向表示ToolStripMenuItem_Click
    '----------------------------------------------------------------------------------------------------
    Private Sub 筋かい方向表示ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 筋かい方向表示ToolStripMenuItem.Click

        ' Turning the option off unchecks it in every work state. Turning it on builds a table
        ' only when WorkSentakuSyile is 1.
        If 筋かい方向表示ToolStripMenuItem.Checked = True Then '表示中ならば
            筋かい方向表示ToolStripMenuItem.Checked = False '表示を消す
            ' The table panel is hidden only when KabeSiyoHyoji is 0. For other values it keeps
            ' its current visibility.
            If KabeSiyoHyoji = 0 Then Panel筋かい表.Visible = False
        Else
            筋かい方向表示ToolStripMenuItem.Checked = True '表示する
            ' In any other work state the item is only checked and the screen redrawn; no table is
            ' built.
            If WorkSentakuSyile = 1 Then
                ' KabeSiyoHyoji chooses which KabeSiyo routine fills the table. Value 0 also needs
                ' KanaKeisanCHK >= 1. Example: KabeSiyoHyoji 0 with KanaKeisanCHK 0 fails every
                ' test and reaches the final Else, which hides the panel; value 5 ends the same
                ' way.
                If KabeSiyoHyoji = 0 And KanaKeisanCHK >= 1 Then
                    KabeSiyo2()
                    ' The panel is shown only if サブパネル is checked, so a sub-panel the user has
                    ' hidden stays hidden after the table is rebuilt.
                    If サブパネルToolStripMenuItem.Checked = True Then Panel筋かい表.Visible = True
                ElseIf KabeSiyoHyoji = 1 Then
                    KabeSiyo10()
                    If サブパネルToolStripMenuItem.Checked = True Then Panel筋かい表.Visible = True
                ElseIf KabeSiyoHyoji = 2 Then
                    KabeSiyo11()
                    If サブパネルToolStripMenuItem.Checked = True Then Panel筋かい表.Visible = True
                ElseIf KabeSiyoHyoji = 3 Then
                    KabeSiyo12()
                    If サブパネルToolStripMenuItem.Checked = True Then Panel筋かい表.Visible = True
                ElseIf KabeSiyoHyoji = 4 Then
                    KabeSiyo13()
                    If サブパネルToolStripMenuItem.Checked = True Then Panel筋かい表.Visible = True
                ElseIf KabeSiyoHyoji = 6 Then
                    KabeSiyo1()
                    If サブパネルToolStripMenuItem.Checked = True Then Panel筋かい表.Visible = True
                Else
                    Panel筋かい表.Visible = False
                End If
            End If
        End If
        GamenSaihyoji()
    End Sub

    Private Sub 耐力壁配置確認ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 耐力壁配置確認ToolStripMenuItem.Click
        ' This runs the check and does not call GamenSaihyoji.
        TyokkaHaitiKakunin()
    End Sub

    '----------------------------------------------------------------------------------------------------
    ' -   制震金具箇所数ToolStripMenuItem_Click
    '----------------------------------------------------------------------------------------------------
    Private Sub 制震金具箇所数ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 制震金具箇所数ToolStripMenuItem.Click
        ' Sankozu is set to 30 before SankozuSansyo opens. The 重心剛心 handler sets it to 1 for the
        ' same form.
        Sankozu = 30
        ファイルToolStripMenuItem.Enabled = False
        読込履歴ToolStripMenuItem.Enabled = False
        編集ToolStripMenuItem.Enabled = False
        表示ToolStripMenuItem.Enabled = False
        表示２ToolStripMenuItem.Enabled = False
        印刷ToolStripMenuItem.Enabled = False
        環境設定ToolStripMenuItem.Enabled = False
        ヘルプToolStripMenuItem.Enabled = False
        ' This lock-out also disables 表示２, which the other two lock-out paths leave enabled. The
        ' menus are repainted before the panels are disabled.
        Application.DoEvents()
        Panel入力状態.Enabled = False
        GroupBox1.Enabled = False
        GroupBox2.Enabled = False
        ToolStrip1.Enabled = False
        main_bord.Enabled = False
        ' Show does not wait, so the form stays locked after this handler returns.
        SankozuSansyo.Show()
    End Sub

    '----------------------------------------------------------------------------------------------------
    ' -   サブパネルToolStripMenuItem_Click
    '----------------------------------------------------------------------------------------------------
    Private Sub サブパネルToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles サブパネルToolStripMenuItem.Click, サブパネルButton.Click
        ' The menu item and the button share this handler. The item's Checked flag is the single
        ' state, and the panel follows it directly without a redraw.
        If サブパネルToolStripMenuItem.Checked = True Then
            サブパネルToolStripMenuItem.Checked = False
            Panel筋かい表.Visible = False
        Else
            サブパネルToolStripMenuItem.Checked = True
            Panel筋かい表.Visible = True
        End If
    End Sub

    '----------------------------------------------------------------------------------------------------
    ' -   許容偏心距離表示ToolStripMenuItem_Click
    '----------------------------------------------------------------------------------------------------
    Private Sub 許容偏心距離表示ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 許容偏心距離表示ToolStripMenuItem.Click
        '結果が計算しされていないならば処理終了
        If KyoyoHensinChk = False Then Exit Sub

        ' This is reached only once KyoyoHensinChk is set. Until then the check mark cannot be
        ' changed.
        If 許容偏心距離表示ToolStripMenuItem.Checked = True Then '表示中ならば
            許容偏心距離表示ToolStripMenuItem.Checked = False '表示を消す
        Else
            許容偏心距離表示ToolStripMenuItem.Checked = True '表示する
        End If
        GamenSaihyoji()
    End Sub

    '----------------------------------------------------------------------------------------------------
    ' -   重心剛心の基点距離ToolStripMenuItem_Click
    '----------------------------------------------------------------------------------------------------
    Private Sub 重心剛心の基点距離ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 重心剛心の基点距離ToolStripMenuItem.Click
        ' The handler draws overlay marks straight onto g and then opens SankozuSansyo.
        Dim myPen As Pen = New Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))  ' 赤
        ' Indices 1 to 4 are used and index 0 is left unused.
        Dim size2(4) As Integer

        ' The wait cursor is restored just before SankozuSansyo is shown.
        Cursor.Current = Cursors.WaitCursor

        ' 座標位置を算出（検算書と同じ座標位置としています）
        size2(1) = Int(MaxWidthX1(kaisu))
        ' Int truncates toward negative infinity. Width and height are absolute differences, for
        ' example X1 1000 and X2 9190 give a width of 8190.
        size2(2) = Int(MaxWidthY1(kaisu))
        size2(3) = Int(Math.Abs(MaxWidthX2(kaisu) - MaxWidthX1(kaisu)))
        size2(4) = Int(Math.Abs(MaxWidthY2(kaisu) - MaxWidthY1(kaisu)))

        ' 矩形領域の描画
        g.DrawRectangle(myPen, size2(1), size2(2), size2(3), size2(4))

        ' 数字圏内の描画（左下、左上、右上、右下）
        myPen.Width = 50
        ' The array is reused to hold the two corner coordinates instead of origin and size.
        size2(1) = Int(MaxWidthX1(kaisu))
        size2(2) = Int(MaxWidthY1(kaisu))
        size2(3) = Int(MaxWidthX2(kaisu))
        size2(4) = Int(MaxWidthY2(kaisu))
        ' Each corner gets a circle of diameter 100 centred on it, drawn with the width-50 pen.
        ' Example: corner (1000, 2000) gives the box (950, 1950, 100, 100).
        g.DrawEllipse(myPen, size2(1) - 50, size2(2) - 50, 100, 100)
        g.DrawEllipse(myPen, size2(1) - 50, size2(4) - 50, 100, 100)
        g.DrawEllipse(myPen, size2(3) - 50, size2(4) - 50, 100, 100)
        g.DrawEllipse(myPen, size2(3) - 50, size2(2) - 50, 100, 100)

        ' 文字列の描画　サイズは表示倍率によって変更
        ' 初期文字サイズは250
        Dim fSize As Integer = 250
        ' The 250 size is kept up to a scaleFactor of 0.04 and shrinks in proportion above it.
        ' Example: 0.08 gives Fix(250 × 0.04 / 0.08) = 125 and 0.1 gives 100.
        If scaleFactor > 0.04 Then
            fSize = Fix(fSize * 0.04 / scaleFactor)
        End If
        ' fSize must stay above zero for Font to accept it.
        Dim f As Font = New Font("ＭＳ Ｐゴシック", fSize, FontStyle.Regular)
        Dim sf As StringFormat = New StringFormat()
        Dim pos As PointF  ' 表示座標
        Dim size As SizeF
        Dim s As String

        ' Y軸（垂直方向）を反転（より詳細には移動と反転）
        g.ScaleTransform(1, -1)

        ' 左下
        s = "左下"
        ' The measured size is used to place the labels to the left of and above the corners.
        size = g.MeasureString(s, f, 4000, sf)
        ' The label is right-aligned 80 units left of X1. Y is negated because of the flip, and
        ' the text grows toward smaller original Y, so this lower label starts 80 below Y1.
        pos.X = Int(MaxWidthX1(kaisu)) - 80 - Math.Round(size.Width, 0)
        pos.Y = -Int(MaxWidthY1(kaisu)) + 80
        g.DrawString(s, f, Brushes.Red, pos.X, pos.Y)

        ' 左上
        s = "左上"
        size = g.MeasureString(s, f, 4000, sf)
        ' This is the same X placement as 左下, so both left labels line up.
        pos.X = Int(MaxWidthX1(kaisu)) - 80 - Math.Round(size.Width, 0)
        ' The measured height is subtracted so the upper label ends 80 above Y2. Example: Y2 5000
        ' with height 40 gives -5120, so the text spans original Y 5120 down to 5080.
        pos.Y = -Int(MaxWidthY2(kaisu)) - 80 - Math.Round(size.Height, 0)

        g.DrawString(s, f, Brushes.Red, pos.X, pos.Y)

        ' 右上
        s = "右上"
        size = g.MeasureString(s, f, 4000, sf)
        ' The right labels start 80 right of X2, so no width subtraction is needed.
        pos.X = Int(MaxWidthX2(kaisu)) + 80
        pos.Y = -Int(MaxWidthY2(kaisu)) - 80 - Math.Round(size.Height, 0)
        g.DrawString(s, f, Brushes.Red, pos.X, pos.Y)

        ' 右下
        s = "右下"
        size = g.MeasureString(s, f, 4000, sf)
        ' This uses the same below-the-edge placement as 左下, but on the right side.
        pos.X = Int(MaxWidthX2(kaisu)) + 80
        pos.Y = -Int(MaxWidthY1(kaisu)) + 80

        g.DrawString(s, f, Brushes.Red, pos.X, pos.Y)

        ' Y軸（垂直方向）を元に戻す
        g.ScaleTransform(1, -1)
        ' The pen, font and format are disposed only after the transform is restored. Brushes.Red
        ' is a shared brush and is not disposed.
        myPen.Dispose()
        f.Dispose()
        sf.Dispose()

        ' The flag is set after the overlay has been drawn and before the lock-out.
        SetugoKekkaHyoji = 2


        ' This Sankozu value is set before the shared lock-out sequence that opens SankozuSansyo.
        Sankozu = 1
        ファイルToolStripMenuItem.Enabled = False
        読込履歴ToolStripMenuItem.Enabled = False
        編集ToolStripMenuItem.Enabled = False
        表示ToolStripMenuItem.Enabled = False
        印刷ToolStripMenuItem.Enabled = False
        環境設定ToolStripMenuItem.Enabled = False
        ヘルプToolStripMenuItem.Enabled = False
        ' The menus are repainted before the rest of the form is disabled.
        Application.DoEvents()
        Panel入力状態.Enabled = False
        GroupBox1.Enabled = False
        GroupBox2.Enabled = False
        ToolStrip1.Enabled = False
        main_bord.Enabled = False
        ' The cursor is restored before Show, because Show returns at once.
        Cursor.Current = Cursors.Default
        ' The drawing on g is done before this form opens over it.
        SankozuSansyo.Show()
    End Sub

    '----------------------------------------------------------------------------------------------------
    ' -   表示座標範囲線表示ToolStripMenuItem_Click
    '----------------------------------------------------------------------------------------------------
    Private Sub 表示座標範囲線表示ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 表示座標範囲線表示ToolStripMenuItem.Click
        ' This is a plain toggle with no guard; it is accepted in every work state.
        If 表示座標範囲線表示ToolStripMenuItem.Checked = True Then '表示中ならば
            表示座標範囲線表示ToolStripMenuItem.Checked = False '表示を消す
        Else
            表示座標範囲線表示ToolStripMenuItem.Checked = True '表示する
        End If
        ' The redraw follows the toggle, so the new check state is used.
        GamenSaihyoji()
    End Sub

    '----------------------------------------------------------------------------------------------------
    ' -   建物外周３ｍ線表示ToolStripMenuItem_Click
    '----------------------------------------------------------------------------------------------------
    Private Sub 建物外周３ｍ線表示ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 建物外周３ｍ線表示ToolStripMenuItem.Click
        ' The information message appears only when the option is switched on.
        If 建物外周３ｍ線表示ToolStripMenuItem.Checked = True Then '表示中ならば
            建物外周３ｍ線表示ToolStripMenuItem.Checked = False '表示を消す
        Else
            建物外周３ｍ線表示ToolStripMenuItem.Checked = True
            ' MessageBox.Show waits, so the redraw below runs only after the user closes the
            ' message.
            MessageBox.Show("建物床の外周線を表示します。" & vbCr & vbCr & "予定外の形状ならば、" & vbCr & "「編集」「表示座標範囲外ＤＡＴＡ削除」で対処可能", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        End If
        ' The screen is redrawn in both directions.
        GamenSaihyoji()
    End Sub

    '----------------------------------------------------------------------------------------------------
    ' -   室名一覧ListBox_Click
    '----------------------------------------------------------------------------------------------------
    Private Sub List室名一覧_Click(sender As Object, e As EventArgs) Handles List室名一覧.Click
        ' Clicking an empty part of the list leaves SelectedItem as Nothing, and Situmei1 keeps
        ' its previous value.
        If List室名一覧.SelectedItem Is Nothing Then Exit Sub
        ' The selected text is stored without redrawing.
        Situmei1 = List室名一覧.SelectedItem.ToString
    End Sub

End Class
