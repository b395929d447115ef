' Draws the grid axis lines held in SinData onto the shared Graphics g and labels each one with
' one or two names. ToriSinHyoji3 first calls ToriSinHyojiChk, which may switch the naming mode
' from the custom-name menu item to the environment-settings item when no row has a custom name,
' so the loop sees the final menu state. It then works out the visible drawing window from
' main_bord's size, scaleFactor and the GentenX/GentenY offsets. It walks rows 1 to SinCount and
' picks a colour per row from the current Kaisu. In work mode 8 it draws dash-dot lines and
' records the highlighted ones in ItijiData, and KohTenSerch runs at the end when PointStyle is 2.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.PowerPacks
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '*************************************************************************************
    '*************************************************************************************
    '通り芯表示サブ
    '*************************************************************************************
    '*************************************************************************************

    Private Sub ToriSinHyoji3()
        ' Must run first, because it can uncheck the custom-name item and check the
        ' environment-settings item, and every naming branch below reads those check states.
        ToriSinHyojiChk()
        Dim Sokutei(4) As Integer
        Dim fnt As System.Drawing.Font
        Dim JikuX1, JikuX2, JikuY1, JikuY2 As Integer
        Dim FontSize As Integer = 300


        ' The label size shrinks in inverse proportion to scaleFactor above 0.04; for example 0.08
        ' gives Fix(300*0.04/0.08) = 150, while any scaleFactor at or below 0.04 keeps 300.
        If scaleFactor > 0.04 Then
            FontSize = Fix(FontSize * 0.04 / scaleFactor)
        End If

        fnt = New System.Drawing.Font("ＭＳ Ｐゴシック", FontSize, FontStyle.Bold)

        ' Default StringFormat, used only when measuring label sizes against a 4000-unit layout
        ' width.
        Dim cen As System.Drawing.StringFormat = New System.Drawing.StringFormat
        ' The initial pen and brush colours are never drawn with: each row with column 0 of 1 or 2
        ' disposes them and creates its own before drawing.
        Dim bpen As System.Drawing.Pen = _
            New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(51, 0, 204)))
        Dim brush As New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(245, 255, 255)))
        Dim JikuName As String
        Dim sz As SizeF
        Dim XX As Single
        Dim YY As Single
        ' With no rows nothing is drawn, but the tools are still released below and KohTenSerch
        ' can still run.
        If SinCount <> 0 Then
            ' JikuName briefly holds the visible width in drawing units (board pixels divided by
            ' scaleFactor, e.g. 800 / 0.05 = 16000) before it is reused for label text, and the
            ' field h receives the visible height.
            JikuName = Int(main_bord.Width / scaleFactor)
            h = Int(main_bord.Height / scaleFactor)
            ' The visible X range is centred on zero and shifted left by GentenX widths; for
            ' example, width 16000 and GentenX 0.1 give -9600 to 6400.
            JikuX1 = Int(-JikuName / 2 - JikuName * GentenX)
            JikuX2 = Int(JikuName / 2 - JikuName * GentenX)
            ' The Y range is shifted the opposite way, by adding GentenY heights, and JikuY1 is
            ' the lower of the two values.
            JikuY2 = Int(h / 2 + h * GentenY)
            JikuY1 = Int(-h / 2 + h * GentenY)
            ' The empty branches keep the edges unchanged when scaleFactor is above the threshold
            ' for the current ScaleHyoji (0.04, rising by 0.005 per step, up to 0.06). Otherwise,
            ' and for any ScaleHyoji outside 0 to 4, the left and lower edges move inward.
            If ScaleHyoji = 0 And scaleFactor > 0.04 Then
            ElseIf ScaleHyoji = 1 And scaleFactor > 0.045 Then
            ElseIf ScaleHyoji = 2 And scaleFactor > 0.05 Then
            ElseIf ScaleHyoji = 3 And scaleFactor > 0.055 Then
            ElseIf ScaleHyoji = 4 And scaleFactor > 0.06 Then
            Else
                ' 45/scaleFactor turns a fixed screen margin into drawing units; for example,
                ' scaleFactor 0.03 moves each edge by 1500.
                JikuX1 = Int(JikuX1 + 45 / scaleFactor)
                JikuY1 = Int(JikuY1 + 45 / scaleFactor)
            End If


            ' The count restarts at zero, so ItijiData lists only the lines recorded during this
            ' pass.
            ItijiDataCount = 0
            For rr = 1 To SinCount
                ' Column 0 selects the axis: 1 is a vertical line at the X in column 1, and 2 is a
                ' horizontal line at the Y in column 2. Rows with any other value are skipped
                ' without touching the pen or brush.
                If Val(SinData(rr, 0)) = 1 Then
                    bpen.Dispose()
                    brush.Dispose()

                    ' A row whose column 8 equals the current Kaisu, or is 5, is red when its flag
                    ' for that Kaisu (column 10 for 1, column 11 for 2) is 1, and blue otherwise.
                    ' Every other row is green.
                    If Val(SinData(rr, 8)) = Kaisu Or Val(SinData(rr, 8)) = 5 Then
                        If Kaisu = 1 And Val(SinData(rr, 10)) = 1 Then
                            bpen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0)))
                            brush = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0)))
                        ElseIf Kaisu = 2 And Val(SinData(rr, 11)) = 1 Then
                            bpen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0)))
                            brush = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0)))
                        Else
                            bpen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 255)))
                            brush = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 255)))
                        End If
                    Else
                        bpen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 125, 0)))
                        brush = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(0, 125, 0)))
                    End If
                    bpen.DashStyle = Drawing2D.DashStyle.DashDot

                    ' Lines appear only in work mode 8. With YukaKukakuHoko 2, only X rows flagged
                    ' for the current Kaisu are drawn, and each is appended to ItijiData. With 0,
                    ' every X row is drawn but none is recorded. With 1, no X line is drawn.
                    If WorkSentakuSyile = 8 And YukaKukakuHoko = 2 Then
                        If Kaisu = 1 And Val(SinData(rr, 10)) = 1 Then
                            Sokutei(1) = Int(Val(SinData(rr, 1)))
                            ' The line runs from 910 units above the lower edge JikuY1 up to the
                            ' upper edge JikuY2.
                            g.DrawLine(bpen, Sokutei(1), JikuY1 + 910, Sokutei(1), JikuY2)
                            ItijiDataCount = ItijiDataCount + 1
                            ' Record layout: columns 1-2 are the start point, 3-4 the end point
                            ' and 8 the Kaisu. The stored start Y is the edge JikuY1 itself.
                            ItijiData(ItijiDataCount, 1) = Val(SinData(rr, 1))
                            ItijiData(ItijiDataCount, 2) = JikuY1
                            ItijiData(ItijiDataCount, 3) = Val(SinData(rr, 1))
                            ItijiData(ItijiDataCount, 4) = JikuY2
                            ItijiData(ItijiDataCount, 8) = Kaisu
                        ElseIf Kaisu = 2 And Val(SinData(rr, 11)) = 1 Then
                            Sokutei(1) = Int(Val(SinData(rr, 1)))
                            g.DrawLine(bpen, Sokutei(1), JikuY1 + 910, Sokutei(1), JikuY2)
                            ItijiDataCount = ItijiDataCount + 1
                            ItijiData(ItijiDataCount, 1) = Val(SinData(rr, 1))
                            ItijiData(ItijiDataCount, 2) = JikuY1
                            ItijiData(ItijiDataCount, 3) = Val(SinData(rr, 1))
                            ItijiData(ItijiDataCount, 4) = JikuY2
                            ItijiData(ItijiDataCount, 8) = Kaisu
                        End If
                    ElseIf WorkSentakuSyile = 8 And YukaKukakuHoko = 0 Then
                        Sokutei(1) = Int(Val(SinData(rr, 1)))
                        g.DrawLine(bpen, Sokutei(1), JikuY1 + 910, Sokutei(1), JikuY2)
                    End If
                    ' Name priority is the custom-name item first (column 18, where "0" means no
                    ' name), then the default item ("X" plus the number in column 9), then
                    ' XJikumei: 0 adds the X prefix, 3 uses the number alone, and any other value
                    ' converts it through JikumeiHenko.
                    If 任意軸名ToolStripMenuItem.Checked Then
                        If SinData(rr, 18) = "0" Then
                            JikuName = ""
                        Else
                            JikuName = SinData(rr, 18)
                        End If
                    ElseIf デフォルトToolStripMenuItem.Checked Then
                        JikuName = "X" & SinData(rr, 9)
                    Else
                        If XJikumei = 0 Then
                            JikuName = "X" & SinData(rr, 9)
                        ElseIf XJikumei = 3 Then
                            JikuName = SinData(rr, 9)
                        Else
                            ' JikumeiHenko gets its input through the fields JikumeiHoko (1 for X,
                            ' 2 for Y) and JikumeiSuji, and its result is read back from
                            ' JikuNameHen after the call.
                            JikumeiHoko = 1
                            JikumeiSuji = SinData(rr, 9)
                            JikumeiHenko()
                            JikuName = JikuNameHen
                        End If
                    End If


                    ' Text is drawn with the Y axis temporarily mirrored, so Y positions are
                    ' negated. The second ScaleTransform(1, -1) cancels the first and restores the
                    ' previous transform for later drawing.
                    g.ScaleTransform(1, -1)
                    sz = g.MeasureString(JikuName, fnt, 4000, cen)
                    ' Centres the label on the line's X; for example, X 5000 with a 600-wide label
                    ' gives XX 4700.
                    XX = Int(Val(SinData(rr, 1))) - Math.Round(sz.Width / 2, 0)
                    ' In world Y the text spans JikuY1 + 200 up to JikuY1 + 200 + height, so it
                    ' sits just above the lower edge.
                    YY = (-JikuY1 - Math.Round(sz.Height, 0) - 200)
                    g.DrawString(JikuName, fnt, brush, XX, YY)
                    g.ScaleTransform(1, -1)
                    ' A second name, from column 5 when Kaisu is 1 or column 6 when Kaisu is 2, is
                    ' drawn only for rows of the current Kaisu or of 5, and only when that column
                    ' is non-zero. It follows the same menu priority but never gets the X prefix.
                    If Val(SinData(rr, 8)) = Kaisu Or Val(SinData(rr, 8)) = 5 Then
                        If Kaisu = 1 And Val(SinData(rr, 5)) <> 0 Then
                            If 任意軸名ToolStripMenuItem.Checked Then
                                If SinData(rr, 18) = "0" Then
                                    JikuName = ""
                                Else
                                    JikuName = SinData(rr, 18)
                                End If
                            ElseIf デフォルトToolStripMenuItem.Checked Then
                                JikuName = SinData(rr, 5)
                            Else
                                If XJikumei = 0 Or XJikumei = 3 Then
                                    JikuName = SinData(rr, 5)
                                Else
                                    JikumeiHoko = 1
                                    JikumeiSuji = SinData(rr, 5)
                                    JikumeiHenko()
                                    JikuName = JikuNameHen
                                End If
                            End If
                        ElseIf Kaisu = 2 And Val(SinData(rr, 6)) <> 0 Then
                            If 任意軸名ToolStripMenuItem.Checked Then
                                If SinData(rr, 18) = "0" Then
                                    JikuName = ""
                                Else
                                    JikuName = SinData(rr, 18)
                                End If
                            ElseIf デフォルトToolStripMenuItem.Checked Then
                                JikuName = SinData(rr, 6)
                            Else
                                If XJikumei = 0 Or XJikumei = 3 Then
                                    JikuName = SinData(rr, 6)
                                Else
                                    JikumeiHoko = 1
                                    JikumeiSuji = SinData(rr, 6)
                                    JikumeiHenko()
                                    JikuName = JikuNameHen
                                End If
                            End If
                        Else
                            ' Skips the second name for this row; whenever Kaisu is neither 1 nor
                            ' 2, this branch is always taken.
                            GoTo NEXTXFor
                        End If

                        g.ScaleTransform(1, -1)
                        brush.Dispose()
                        ' The second name is always red, whatever colour the row's line and first
                        ' label use.
                        brush = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0)))
                        sz = g.MeasureString(JikuName, fnt, 4000, cen)
                        XX = Int(Val(SinData(rr, 1))) - Math.Round(sz.Width / 2, 0)
                        ' Using 500 instead of 200 raises this name 300 units above the first one;
                        ' for example, JikuY1 0 and height 250 give a span of 500 to 750, against
                        ' 200 to 450 for the first name.
                        YY = (-JikuY1 - Math.Round(sz.Height, 0) - 500)
                        g.DrawString(JikuName, fnt, brush, XX, YY)
                        g.ScaleTransform(1, -1)
                    End If
NEXTXFor:

                ElseIf Val(SinData(rr, 0)) = 2 Then
                    ' Y rows mirror the X branch with the roles swapped: the coordinate comes from
                    ' column 2, YukaKukakuHoko 1 selects recording, and names use the Y prefix and
                    ' YJikumei.
                    bpen.Dispose()
                    brush.Dispose()
                    If Val(SinData(rr, 8)) = Kaisu Or Val(SinData(rr, 8)) = 5 Then
                        If Kaisu = 1 And Val(SinData(rr, 10)) = 1 Then
                            bpen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0)))
                            brush = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0)))
                        ElseIf Kaisu = 2 And Val(SinData(rr, 11)) = 1 Then
                            bpen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0)))
                            brush = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0)))
                        Else
                            bpen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 255)))
                            brush = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 255)))
                        End If
                    Else
                        bpen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 125, 0)))
                        brush = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(0, 125, 0)))
                    End If
                    bpen.DashStyle = Drawing2D.DashStyle.DashDot

                    If WorkSentakuSyile = 8 And YukaKukakuHoko = 1 Then
                        If Kaisu = 1 And Val(SinData(rr, 10)) = 1 Then
                            Sokutei(2) = Int(Val(SinData(rr, 2)))
                            ' The horizontal line runs from 910 units right of the left edge
                            ' JikuX1 to the right edge JikuX2.
                            g.DrawLine(bpen, JikuX1 + 910, Sokutei(2), JikuX2, Sokutei(2))
                            ItijiDataCount = ItijiDataCount + 1
                            ItijiData(ItijiDataCount, 1) = JikuX1
                            ItijiData(ItijiDataCount, 2) = Val(SinData(rr, 2))
                            ItijiData(ItijiDataCount, 3) = JikuX2
                            ItijiData(ItijiDataCount, 4) = Val(SinData(rr, 2))
                            ItijiData(ItijiDataCount, 8) = Kaisu
                        ElseIf Kaisu = 2 And Val(SinData(rr, 11)) = 1 Then
                            Sokutei(2) = Int(Val(SinData(rr, 2)))
                            g.DrawLine(bpen, JikuX1 + 910, Sokutei(2), JikuX2, Sokutei(2))
                            ItijiDataCount = ItijiDataCount + 1
                            ItijiData(ItijiDataCount, 1) = JikuX1
                            ItijiData(ItijiDataCount, 2) = Val(SinData(rr, 2))
                            ItijiData(ItijiDataCount, 3) = JikuX2
                            ItijiData(ItijiDataCount, 4) = Val(SinData(rr, 2))
                            ItijiData(ItijiDataCount, 8) = Kaisu
                        End If
                    ElseIf WorkSentakuSyile = 8 And YukaKukakuHoko = 0 Then
                        Sokutei(2) = Int(Val(SinData(rr, 2)))
                        g.DrawLine(bpen, JikuX1 + 910, Sokutei(2), JikuX2, Sokutei(2))
                    End If

                    If 任意軸名ToolStripMenuItem.Checked Then
                        If SinData(rr, 18) = "0" Then
                            JikuName = ""
                        Else
                            JikuName = SinData(rr, 18)
                        End If
                    ElseIf デフォルトToolStripMenuItem.Checked Then
                        JikuName = "Y" & SinData(rr, 9)
                    Else
                        If YJikumei = 0 Then
                            JikuName = "Y" & SinData(rr, 9)
                        ElseIf YJikumei = 3 Then
                            JikuName = SinData(rr, 9)
                        Else
                            JikumeiHoko = 2
                            JikumeiSuji = SinData(rr, 9)
                            JikumeiHenko()
                            JikuName = JikuNameHen
                        End If
                    End If

                    g.ScaleTransform(1, -1)
                    sz = g.MeasureString(JikuName, fnt, 4000, cen)
                    ' Y names sit 100 units right of the left edge and are centred vertically on
                    ' the line; for example, y 3000 and height 250 give YY = -3000 - 125 = -3125.
                    XX = JikuX1 + 100
                    YY = (-Int(Val(SinData(rr, 2))) - Math.Round(sz.Height / 2, 0))
                    g.DrawString(JikuName, fnt, brush, XX, YY)
                    g.ScaleTransform(1, -1)
                    If Val(SinData(rr, 8)) = Kaisu Or Val(SinData(rr, 8)) = 5 Then
                        If Kaisu = 1 And Val(SinData(rr, 5)) <> 0 Then
                            If 任意軸名ToolStripMenuItem.Checked Then
                                If SinData(rr, 18) = "0" Then
                                    JikuName = ""
                                Else
                                    JikuName = SinData(rr, 18)
                                End If
                            ElseIf デフォルトToolStripMenuItem.Checked Then
                                JikuName = SinData(rr, 5)
                            Else
                                If YJikumei = 0 Or YJikumei = 3 Then
                                    JikuName = SinData(rr, 5)
                                Else
                                    JikumeiHoko = 2
                                    JikumeiSuji = SinData(rr, 5)
                                    JikumeiHenko()
                                    JikuName = JikuNameHen
                                End If
                            End If
                        ElseIf Kaisu = 2 And Val(SinData(rr, 6)) <> 0 Then
                            If 任意軸名ToolStripMenuItem.Checked Then
                                If SinData(rr, 18) = "0" Then
                                    JikuName = ""
                                Else
                                    JikuName = SinData(rr, 18)
                                End If
                            ElseIf デフォルトToolStripMenuItem.Checked Then
                                JikuName = SinData(rr, 6)
                            Else
                                If YJikumei = 0 Or YJikumei = 3 Then
                                    JikuName = SinData(rr, 6)
                                Else
                                    JikumeiHoko = 2
                                    JikumeiSuji = SinData(rr, 6)
                                    JikumeiHenko()
                                    JikuName = JikuNameHen
                                End If
                            End If
                        Else
                            GoTo NEXTYFor
                        End If

                        g.ScaleTransform(1, -1)
                        brush.Dispose()
                        brush = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0)))
                        sz = g.MeasureString(JikuName, fnt, 4000, cen)
                        ' The second Y name sits 500 units further right than the first, at JikuX1
                        ' + 600, on the same vertical centre.
                        XX = JikuX1 + 600
                        YY = (-Int(Val(SinData(rr, 2))) - Math.Round(sz.Height / 2, 0))
                        g.DrawString(JikuName, fnt, brush, XX, YY)
                        g.ScaleTransform(1, -1)
                    End If
NEXTYFor:
                End If
            Next rr
        End If
        ' Releases the last row's pen and brush, or the initial ones when no row had column 0 of 1
        ' or 2.
        bpen.Dispose()
        brush.Dispose()
        cen.Dispose()
        fnt.Dispose()
        ' Runs only after every line and label is on g and ItijiData has been rebuilt for this
        ' pass.
        If PointStyle = 2 Then KohTenSerch()
    End Sub

    '*************************************************************************************
    '*************************************************************************************
    '任意軸名表示チェック
    '*************************************************************************************
    '*************************************************************************************
    Private Sub ToriSinHyojiChk()

        Dim Moji As String = ""
        ' The check applies only while the custom-name item is checked. Work mode 2 with WorkStyle
        ' 6 is exempt and keeps the custom choice even when no names exist.
        If 任意軸名ToolStripMenuItem.Checked = False Then Exit Sub
        If WorkSentakuSyile = 2 And WorkStyle = 6 Then Exit Sub

        ' With no rows, the menu state is left as it is and no message appears.
        If SinCount <> 0 Then
            For rr = 1 To SinCount
                Moji = ""

                Moji = SinData(rr, 18)
                ' One row whose column 18 is neither "0" nor blank is enough to keep custom
                ' naming. The menu is switched only when every row lacks a name.
                If Not (Moji = "0" Or Trim(Moji) = "") Then
                    Exit Sub

                End If
            Next rr
            環境設定内容ToolStripMenuItem.Checked = True
            任意軸名ToolStripMenuItem.Checked = False
            デフォルトToolStripMenuItem.Checked = False
            ' Tells the user that custom axis names were chosen but none are registered, so the
            ' environment-setting display is used. The three menu checks have already changed by
            ' the time this appears.
            MessageBox.Show("通り芯で、任意軸名表示を選択されましたが、" & Chr(13) & Chr(13) & _
                "任意軸名が登録されていませんので、" & Chr(13) & Chr(13) & _
                "環境設定の通芯表示とします。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)

        End If

    End Sub


End Class
