' Switches one legend panel, Panel筋かい表 with GroupBox54 inside it, between several display modes
' and fills its four rows with either colored category keys or brace counts. The KabeSiyo1x
' methods turn it into a color key aligned to main_bord, with wide labels and no line shapes.
' KabeSiyo2 and KabeSiyo3 turn it into a count table beside small triangles drawn with LineShape9
' to LineShape14. KabeSujikaiKasyo fills the shared KataSujiHonsu array by scanning CadData and
' writes the counts into the same four labels. Every mode method hides GroupBox54 first and shows
' it last. KabeSiyo3 never writes the label texts, so it shows whatever the labels already hold,
' such as counts from KabeSujikaiKasyo or a word left by an earlier color-key mode.
Option Explicit On

Imports Microsoft.Win32
Imports MineLix.KENCommon

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Color-key mode captioned "基礎仕様" with four rows; its row texts and colors are exactly those
    ''' of KabeSiyo13, and only the caption differs.
    ''' </summary>
    Private Sub KabeSiyo11()

        ' Hiding the group first means every geometry, text and color change below is made while
        ' it is off screen; the last line of the method makes it visible again.
        Me.GroupBox54.Visible = False

        ' LineShape3 to LineShape14 are shown only by the count modes, which place LineShape9 to
        ' LineShape14 as two triangles; the color key hides all twelve.
        Me.LineShape3.Visible = False
        Me.LineShape4.Visible = False
        Me.LineShape5.Visible = False
        Me.LineShape6.Visible = False
        Me.LineShape7.Visible = False
        Me.LineShape8.Visible = False
        Me.LineShape9.Visible = False
        Me.LineShape10.Visible = False
        Me.LineShape11.Visible = False
        Me.LineShape12.Visible = False
        Me.LineShape13.Visible = False
        Me.LineShape14.Visible = False

        ' The Label筋かい階 labels are shown only in KabeSiyo3; every other mode hides them.
        Me.Label筋かい階１.Visible = False
        Me.Label筋かい階２.Visible = False
        Me.Label筋かい階３.Visible = False
        Me.Label筋かい階４.Visible = False


        ' Height 90 for the panel and 79 for the group are the same in all seven modes, so only
        ' position, caption, text, colors and label geometry differ between modes.
        Me.Panel筋かい表.Height = 90
        Me.GroupBox54.Height = 79

        ' Aligns the panel's right edge and top with those of main_bord; for example main_bord at
        ' Left 100 and Width 500 with a panel 120 wide gives Left 480. Because it reads the
        ' panel's current Width, the panel must already have its final width when this runs.
        Me.Panel筋かい表.Left = (Me.main_bord.Left + Me.main_bord.Width) - Me.Panel筋かい表.Width
        Me.Panel筋かい表.Top = Me.main_bord.Top

        Me.GroupBox54.Text = "基礎仕様"
        Me.Label筋かい数１.Text = "Ⅰ改"
        Me.Label筋かい数２.Text = "Ⅰ"
        Me.Label筋かい数３.Text = "Ⅱ"
        Me.Label筋かい数４.Text = "Ⅲ"

        ' RGB builds an OLE color value and ColorTranslator.FromOle turns it into a Color; in this
        ' mode light cyan marks row 1 and red marks row 4.
        Me.Label筋かい数１.BackColor = ColorTranslator.FromOle(RGB(128, 255, 255))
        Me.Label筋かい数２.BackColor = ColorTranslator.FromOle(RGB(255, 208, 255))
        Me.Label筋かい数３.BackColor = ColorTranslator.FromOle(RGB(208, 208, 208))
        Me.Label筋かい数４.BackColor = ColorTranslator.FromOle(RGB(255, 0, 0))

        ' Left 10 and width 68 stretch the labels across the group, since no triangle is drawn to
        ' their left in this mode; the count modes use Left 46 and width 32 instead.
        Me.Label筋かい数１.Left = 10
        Me.Label筋かい数２.Left = 10
        Me.Label筋かい数３.Left = 10
        Me.Label筋かい数４.Left = 10
        Me.Label筋かい数１.Width = 68
        Me.Label筋かい数２.Width = 68
        Me.Label筋かい数３.Width = 68
        Me.Label筋かい数４.Width = 68

        ' Rows 3 and 4 are made visible explicitly because KabeSiyo14 hides them, and the labels
        ' keep that state from one mode switch to the next.
        Me.Label筋かい数３.Visible = True
        Me.Label筋かい数４.Visible = True

        Me.GroupBox54.Visible = True

    End Sub


    '-------------------------------------------------------------------
    Private Sub KabeSiyo12()

        Me.GroupBox54.Visible = False

        Me.LineShape3.Visible = False
        Me.LineShape4.Visible = False
        Me.LineShape5.Visible = False
        Me.LineShape6.Visible = False
        Me.LineShape7.Visible = False
        Me.LineShape8.Visible = False
        Me.LineShape9.Visible = False
        Me.LineShape10.Visible = False
        Me.LineShape11.Visible = False
        Me.LineShape12.Visible = False
        Me.LineShape13.Visible = False
        Me.LineShape14.Visible = False

        Me.Label筋かい階１.Visible = False
        Me.Label筋かい階２.Visible = False
        Me.Label筋かい階３.Visible = False
        Me.Label筋かい階４.Visible = False

        Me.Panel筋かい表.Height = 90
        Me.GroupBox54.Height = 79

        Me.Panel筋かい表.Left = (Me.main_bord.Left + Me.main_bord.Width) - Me.Panel筋かい表.Width
        Me.Panel筋かい表.Top = Me.main_bord.Top

        ' Same layout as KabeSiyo11 but captioned "壁種別", with the colors reordered so that red
        ' marks row 1 and gray marks row 4.
        Me.GroupBox54.Text = "壁種別"
        Me.Label筋かい数１.Text = "改修壁接"
        Me.Label筋かい数２.Text = "改修壁"
        Me.Label筋かい数３.Text = "改修接"
        Me.Label筋かい数４.Text = "既設"

        Me.Label筋かい数１.BackColor = ColorTranslator.FromOle(RGB(255, 0, 0))
        Me.Label筋かい数２.BackColor = ColorTranslator.FromOle(RGB(255, 208, 255))
        Me.Label筋かい数３.BackColor = ColorTranslator.FromOle(RGB(128, 255, 255))
        Me.Label筋かい数４.BackColor = ColorTranslator.FromOle(RGB(208, 208, 208))

        Me.Label筋かい数１.Left = 10
        Me.Label筋かい数２.Left = 10
        Me.Label筋かい数３.Left = 10
        Me.Label筋かい数４.Left = 10
        Me.Label筋かい数１.Width = 68
        Me.Label筋かい数２.Width = 68
        Me.Label筋かい数３.Width = 68
        Me.Label筋かい数４.Width = 68

        Me.Label筋かい数３.Visible = True
        Me.Label筋かい数４.Visible = True

        Me.GroupBox54.Visible = True

    End Sub

    '-------------------------------------------------------------------

    Private Sub KabeSiyo13()

        Me.GroupBox54.Visible = False

        Me.LineShape3.Visible = False
        Me.LineShape4.Visible = False
        Me.LineShape5.Visible = False
        Me.LineShape6.Visible = False
        Me.LineShape7.Visible = False
        Me.LineShape8.Visible = False
        Me.LineShape9.Visible = False
        Me.LineShape10.Visible = False
        Me.LineShape11.Visible = False
        Me.LineShape12.Visible = False
        Me.LineShape13.Visible = False
        Me.LineShape14.Visible = False

        Me.Label筋かい階１.Visible = False
        Me.Label筋かい階２.Visible = False
        Me.Label筋かい階３.Visible = False
        Me.Label筋かい階４.Visible = False

        Me.Panel筋かい表.Height = 90
        Me.GroupBox54.Height = 79

        Me.Panel筋かい表.Left = (Me.main_bord.Left + Me.main_bord.Width) - Me.Panel筋かい表.Width
        Me.Panel筋かい表.Top = Me.main_bord.Top

        ' Same four texts and colors as KabeSiyo11; only this caption tells the two modes apart.
        Me.GroupBox54.Text = "劣化仕様"
        Me.Label筋かい数１.Text = "Ⅰ改"
        Me.Label筋かい数２.Text = "Ⅰ"
        Me.Label筋かい数３.Text = "Ⅱ"
        Me.Label筋かい数４.Text = "Ⅲ"

        Me.Label筋かい数１.BackColor = ColorTranslator.FromOle(RGB(128, 255, 255))
        Me.Label筋かい数２.BackColor = ColorTranslator.FromOle(RGB(255, 208, 255))
        Me.Label筋かい数３.BackColor = ColorTranslator.FromOle(RGB(208, 208, 208))
        Me.Label筋かい数４.BackColor = ColorTranslator.FromOle(RGB(255, 0, 0))

        Me.Label筋かい数１.Left = 10
        Me.Label筋かい数２.Left = 10
        Me.Label筋かい数３.Left = 10
        Me.Label筋かい数４.Left = 10
        Me.Label筋かい数１.Width = 68
        Me.Label筋かい数２.Width = 68
        Me.Label筋かい数３.Width = 68
        Me.Label筋かい数４.Width = 68

        Me.Label筋かい数３.Visible = True
        Me.Label筋かい数４.Visible = True

        Me.GroupBox54.Visible = True

    End Sub

    '-------------------------------------------------------------------

    Private Sub KabeSiyo14()

        Me.GroupBox54.Visible = False

        Me.LineShape3.Visible = False
        Me.LineShape4.Visible = False
        Me.LineShape5.Visible = False
        Me.LineShape6.Visible = False
        Me.LineShape7.Visible = False
        Me.LineShape8.Visible = False
        Me.LineShape9.Visible = False
        Me.LineShape10.Visible = False
        Me.LineShape11.Visible = False
        Me.LineShape12.Visible = False
        Me.LineShape13.Visible = False
        Me.LineShape14.Visible = False

        Me.Label筋かい階１.Visible = False
        Me.Label筋かい階２.Visible = False
        Me.Label筋かい階３.Visible = False
        Me.Label筋かい階４.Visible = False

        Me.Panel筋かい表.Height = 90
        Me.GroupBox54.Height = 79

        Me.Panel筋かい表.Left = (Me.main_bord.Left + Me.main_bord.Width) - Me.Panel筋かい表.Width
        Me.Panel筋かい表.Top = Me.main_bord.Top

        ' Only two categories exist in this mode. Rows 3 and 4 get empty text and are hidden
        ' below, and their BackColor is not set, so they keep the previous mode's colors while
        ' invisible.
        Me.GroupBox54.Text = "壁高/壁長"
        Me.Label筋かい数１.Text = "3.5超"
        Me.Label筋かい数２.Text = "3.5以下"
        Me.Label筋かい数３.Text = ""
        Me.Label筋かい数４.Text = ""

        Me.Label筋かい数１.BackColor = ColorTranslator.FromOle(RGB(255, 0, 0))
        Me.Label筋かい数２.BackColor = ColorTranslator.FromOle(RGB(208, 208, 208))

        Me.Label筋かい数１.Left = 10
        Me.Label筋かい数２.Left = 10
        Me.Label筋かい数３.Left = 10
        Me.Label筋かい数４.Left = 10
        Me.Label筋かい数１.Width = 68
        Me.Label筋かい数２.Width = 68
        Me.Label筋かい数３.Width = 68
        Me.Label筋かい数４.Width = 68

        Me.Label筋かい数３.Visible = False
        Me.Label筋かい数４.Visible = False

        Me.GroupBox54.Visible = True

    End Sub

    '-------------------------------------------------------------------

    Private Sub KabeSiyo15()

        Me.GroupBox54.Visible = False

        Me.LineShape3.Visible = False
        Me.LineShape4.Visible = False
        Me.LineShape5.Visible = False
        Me.LineShape6.Visible = False
        Me.LineShape7.Visible = False
        Me.LineShape8.Visible = False
        Me.LineShape9.Visible = False
        Me.LineShape10.Visible = False
        Me.LineShape11.Visible = False
        Me.LineShape12.Visible = False
        Me.LineShape13.Visible = False
        Me.LineShape14.Visible = False

        Me.Label筋かい階１.Visible = False
        Me.Label筋かい階２.Visible = False
        Me.Label筋かい階３.Visible = False
        Me.Label筋かい階４.Visible = False

        Me.Panel筋かい表.Height = 90
        Me.GroupBox54.Height = 79

        Me.Panel筋かい表.Left = (Me.main_bord.Left + Me.main_bord.Width) - Me.Panel筋かい表.Width
        Me.Panel筋かい表.Top = Me.main_bord.Top

        ' Uses the same color order as KabeSiyo12 (red, pink, light cyan, gray) under its own
        ' caption and texts.
        Me.GroupBox54.Text = "面材高補正"
        Me.Label筋かい数１.Text = "外内共"
        Me.Label筋かい数２.Text = "外要素"
        Me.Label筋かい数３.Text = "内要素"
        Me.Label筋かい数４.Text = "補正無"

        Me.Label筋かい数１.BackColor = ColorTranslator.FromOle(RGB(255, 0, 0))
        Me.Label筋かい数２.BackColor = ColorTranslator.FromOle(RGB(255, 208, 255))
        Me.Label筋かい数３.BackColor = ColorTranslator.FromOle(RGB(128, 255, 255))
        Me.Label筋かい数４.BackColor = ColorTranslator.FromOle(RGB(208, 208, 208))

        Me.Label筋かい数１.Left = 10
        Me.Label筋かい数２.Left = 10
        Me.Label筋かい数３.Left = 10
        Me.Label筋かい数４.Left = 10
        Me.Label筋かい数１.Width = 68
        Me.Label筋かい数２.Width = 68
        Me.Label筋かい数３.Width = 68
        Me.Label筋かい数４.Width = 68

        Me.Label筋かい数３.Visible = True
        Me.Label筋かい数４.Visible = True

        Me.GroupBox54.Visible = True

    End Sub

    '-------------------------------------------------------------------

    Private Sub KabeSiyo2()

        Me.GroupBox54.Visible = False

        ' Count mode docked to main_bord: the floor labels stay hidden, while all twelve line
        ' shapes are shown.
        Me.Label筋かい階１.Visible = False
        Me.Label筋かい階２.Visible = False
        Me.Label筋かい階３.Visible = False
        Me.Label筋かい階４.Visible = False

        Me.LineShape3.Visible = True
        Me.LineShape4.Visible = True
        Me.LineShape5.Visible = True
        Me.LineShape6.Visible = True
        Me.LineShape7.Visible = True
        Me.LineShape8.Visible = True
        Me.LineShape9.Visible = True
        Me.LineShape10.Visible = True
        Me.LineShape11.Visible = True
        Me.LineShape12.Visible = True
        Me.LineShape13.Visible = True
        Me.LineShape14.Visible = True
        Me.Panel筋かい表.Height = 90
        Me.GroupBox54.Height = 79

        Me.Panel筋かい表.Left = (Me.main_bord.Left + Me.main_bord.Width) - Me.Panel筋かい表.Width
        Me.Panel筋かい表.Top = Me.main_bord.Top

        Me.GroupBox54.Text = "片筋かい数"
        ' White backgrounds replace any category colors left behind by a color-key mode.
        Me.Label筋かい数１.BackColor = Color.White
        Me.Label筋かい数２.BackColor = Color.White
        Me.Label筋かい数３.BackColor = Color.White
        Me.Label筋かい数４.BackColor = Color.White

        ' Shows the counts already held in KataSujiHonsu without recounting them; only
        ' KabeSujikaiKasyo refreshes the array.
        Me.Label筋かい数１.Text = KataSujiHonsu(0)
        Me.Label筋かい数２.Text = KataSujiHonsu(1)
        Me.Label筋かい数３.Text = KataSujiHonsu(2)
        Me.Label筋かい数４.Text = KataSujiHonsu(3)
        Me.Label筋かい数３.Visible = True
        Me.Label筋かい数４.Visible = True
        ' Left 46 and width 32 keep the labels clear of the strip from x 21 to 33 where the
        ' triangles are drawn.
        Me.Label筋かい数１.Left = 46
        Me.Label筋かい数２.Left = 46
        Me.Label筋かい数３.Left = 46
        Me.Label筋かい数４.Left = 46
        Me.Label筋かい数１.Width = 32
        Me.Label筋かい数２.Width = 32
        Me.Label筋かい数３.Width = 32
        Me.Label筋かい数４.Width = 32

        ' LineShape9 to 11 form an upward triangle with corners (21,42), (27,31) and (33,42).
        ' LineShape12 to 14 form a downward triangle with corners (21,47), (33,47) and (27,58).
        Me.LineShape9.X1 = 21
        Me.LineShape9.X2 = 27
        Me.LineShape9.Y1 = 42
        Me.LineShape9.Y2 = 31
        Me.LineShape10.X1 = 21
        Me.LineShape10.X2 = 33
        Me.LineShape10.Y1 = 42
        Me.LineShape10.Y2 = 42
        Me.LineShape11.X1 = 27
        Me.LineShape11.X2 = 33
        Me.LineShape11.Y1 = 31
        Me.LineShape11.Y2 = 42

        Me.LineShape12.X1 = 21
        Me.LineShape12.X2 = 33
        Me.LineShape12.Y1 = 47
        Me.LineShape12.Y2 = 47
        Me.LineShape13.X1 = 21
        Me.LineShape13.X2 = 27
        Me.LineShape13.Y1 = 47
        Me.LineShape13.Y2 = 58
        Me.LineShape14.X1 = 33
        Me.LineShape14.X2 = 27
        Me.LineShape14.Y1 = 47
        Me.LineShape14.Y2 = 58

        Me.GroupBox54.Visible = True

    End Sub

    '-------------------------------------------------------------------

    Private Sub KabeSiyo3()

        Me.GroupBox54.Visible = False

        ' Unlike KabeSiyo2, this mode also shows the Label筋かい階 labels, and it docks the panel to
        ' sub_bord instead of main_bord.
        Me.Label筋かい階１.Visible = True
        Me.Label筋かい階２.Visible = True
        Me.Label筋かい階３.Visible = True
        Me.Label筋かい階４.Visible = True

        Me.LineShape3.Visible = True
        Me.LineShape4.Visible = True
        Me.LineShape5.Visible = True
        Me.LineShape6.Visible = True
        Me.LineShape7.Visible = True
        Me.LineShape8.Visible = True
        Me.LineShape9.Visible = True
        Me.LineShape10.Visible = True
        Me.LineShape11.Visible = True
        Me.LineShape12.Visible = True
        Me.LineShape13.Visible = True
        Me.LineShape14.Visible = True
        Me.Panel筋かい表.Height = 90
        Me.GroupBox54.Height = 79

        ' Same right-edge and top alignment as the other modes, but measured against sub_bord.
        Me.Panel筋かい表.Left = (Me.sub_bord.Left + Me.sub_bord.Width) - Me.Panel筋かい表.Width
        Me.Panel筋かい表.Top = Me.sub_bord.Top

        Me.GroupBox54.Text = "片筋かい数"
        Me.Label筋かい数１.BackColor = Color.White
        Me.Label筋かい数２.BackColor = Color.White
        Me.Label筋かい数３.BackColor = Color.White
        Me.Label筋かい数４.BackColor = Color.White
        Me.Label筋かい数３.Visible = True
        Me.Label筋かい数４.Visible = True

        Me.Label筋かい数１.Left = 46
        Me.Label筋かい数２.Left = 46
        Me.Label筋かい数３.Left = 46
        Me.Label筋かい数４.Left = 46
        Me.Label筋かい数１.Width = 32
        Me.Label筋かい数２.Width = 32
        Me.Label筋かい数３.Width = 32
        Me.Label筋かい数４.Width = 32

        ' Here the triangles point sideways. LineShape9 to 11 give a vertical edge at x 21 from y
        ' 29 to 41 and an apex at (33,35), pointing right. LineShape12 to 14 give an apex at
        ' (21,49) and a vertical edge at x 33 from y 43 to 55, pointing left.
        Me.LineShape9.X1 = 21
        Me.LineShape9.X2 = 21
        Me.LineShape9.Y1 = 29
        Me.LineShape9.Y2 = 41
        Me.LineShape10.X1 = 21
        Me.LineShape10.X2 = 33
        Me.LineShape10.Y1 = 41
        Me.LineShape10.Y2 = 35
        Me.LineShape11.X1 = 21
        Me.LineShape11.X2 = 33
        Me.LineShape11.Y1 = 29
        Me.LineShape11.Y2 = 35

        Me.LineShape12.X1 = 21
        Me.LineShape12.X2 = 33
        Me.LineShape12.Y1 = 49
        Me.LineShape12.Y2 = 43
        Me.LineShape13.X1 = 21
        Me.LineShape13.X2 = 33
        Me.LineShape13.Y1 = 49
        Me.LineShape13.Y2 = 55
        Me.LineShape14.X1 = 33
        Me.LineShape14.X2 = 33
        Me.LineShape14.Y1 = 43
        Me.LineShape14.Y2 = 55

        Me.GroupBox54.Visible = True
    End Sub
    '*************************************************************************
    '***********************片筋かい数カウント********************************
    Private Sub KabeSujikaiKasyo()

        Dim i As Integer

        ' Counters are zeroed first, so each call replaces the previous counts instead of adding
        ' to them.
        KataSujiHonsu(0) = 0
        KataSujiHonsu(1) = 0
        KataSujiHonsu(2) = 0
        KataSujiHonsu(3) = 0

        ' Scans CadData rows 1 to LineCount, so row 0 is never read and a LineCount of 0 leaves
        ' all four counters at zero. A row counts only when column 0 is 4 and column 8 is 1 or 2;
        ' any other column 8 value skips the row.
        For i = 1 To LineCount
            '-----------------------------------------------------------------------

            If CadData(i, 8) = 1 And CadData(i, 0) = 4 Then  '========1階筋かい個数カウント

                ' A row counts only when its column 12 equals JikuHyoji (1 or 2); with any other
                ' JikuHyoji value nothing is counted. Column 13 values 1, 4 or 7 go to the first
                ' counter of the pair, 2, 5 or 8 go to the second, and any other value is ignored.
                ' Example: column 8 = 1, column 13 = 5, column 12 = 2 and JikuHyoji = 2 increments
                ' KataSujiHonsu(3).
                If JikuHyoji = 1 Then
                    If CadData(i, 13) = 1 Or CadData(i, 13) = 4 Or CadData(i, 13) = 7 Then
                        If CadData(i, 12) = 1 Then
                            KataSujiHonsu(2) += 1
                        End If
                    ElseIf CadData(i, 13) = 2 Or CadData(i, 13) = 5 Or CadData(i, 13) = 8 Then
                        If CadData(i, 12) = 1 Then
                            KataSujiHonsu(3) += 1
                        End If
                    End If
                ElseIf JikuHyoji = 2 Then
                    If CadData(i, 13) = 1 Or CadData(i, 13) = 4 Or CadData(i, 13) = 7 Then
                        If CadData(i, 12) = 2 Then
                            KataSujiHonsu(2) += 1
                        End If
                    ElseIf CadData(i, 13) = 2 Or CadData(i, 13) = 5 Or CadData(i, 13) = 8 Then
                        If CadData(i, 12) = 2 Then
                            KataSujiHonsu(3) += 1
                        End If
                    End If
                End If
            ElseIf CadData(i, 8) = 2 And CadData(i, 0) = 4 Then '========2階筋かい個数カウント

                ' Rows with column 8 = 2 fill KataSujiHonsu(0) and (1), so their counts appear in
                ' the top two legend rows, above the column 8 = 1 counts in rows 3 and 4.
                If JikuHyoji = 1 Then
                    If CadData(i, 13) = 1 Or CadData(i, 13) = 4 Or CadData(i, 13) = 7 Then
                        If CadData(i, 12) = 1 Then
                            KataSujiHonsu(0) += 1
                        End If
                    ElseIf CadData(i, 13) = 2 Or CadData(i, 13) = 5 Or CadData(i, 13) = 8 Then
                        If CadData(i, 12) = 1 Then
                            KataSujiHonsu(1) += 1
                        End If
                    End If
                ElseIf JikuHyoji = 2 Then
                    If CadData(i, 13) = 1 Or CadData(i, 13) = 4 Or CadData(i, 13) = 7 Then
                        If CadData(i, 12) = 2 Then
                            KataSujiHonsu(0) += 1
                        End If
                    ElseIf CadData(i, 13) = 2 Or CadData(i, 13) = 5 Or CadData(i, 13) = 8 Then
                        If CadData(i, 12) = 2 Then
                            KataSujiHonsu(1) += 1
                        End If
                    End If
                End If
            End If
        Next

        ' Writes the counts straight into the four labels that the KabeSiyo methods reformat, so
        ' they appear in whichever mode is active; in a color-key mode they overwrite the category
        ' texts.
        Me.Label筋かい数１.Text = KataSujiHonsu(0)
        Me.Label筋かい数２.Text = KataSujiHonsu(1)
        Me.Label筋かい数３.Text = KataSujiHonsu(2)
        Me.Label筋かい数４.Text = KataSujiHonsu(3)

    End Sub
End Class
