' Handles the menu items that switch which kind of wall input data the drawing shows, the
' precise-spec radio buttons that record joint, foundation, opening and deterioration choices,
' deleting slanted walls that are nearly horizontal or vertical, and opening the corrected-wall
' list form. Each display handler sets KabeSiyoHyoji to a mode number and KaisyuHyojiChk, then
' ticks exactly one of eight menu items. When WorkSentakuSyile is 1, it then calls a matching
' KabeSiyo routine and redraws with GamenSaihyoji. The radio handlers copy the sender's Tag into a
' working variable and mark the chosen button light cyan. The deletion handler zeroes matching
' CadData rows and then reruns data tidy-up, area and wall-quantity calculations before redrawing.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Read only by the opening-presence handler, straight after 耐力壁文字列検索 runs; when True, the
    ''' with-opening choice is refused and the button reverts to no-opening.
    ''' </summary>
    Private KabeMojiChk As Boolean

#Region "標準壁_入力データ表示"
    ''' <summary>
    ''' Mode 0. Unlike the other display handlers, this one redraws whatever WorkSentakuSyile holds,
    ''' and it calls GamenSaihyoji before KabeSiyo2 rather than after.
    ''' </summary>
    Private Sub 標準壁表示ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 標準壁表示ToolStripMenuItem.Click
        KabeSiyoHyoji = 0 '壁表示表示切替
        KaisyuHyojiChk = False

        標準壁表示ToolStripMenuItem.Checked = True '標準壁表示
        接合部表示ToolStripMenuItem.Checked = False '接合部表示
        基礎表示ToolStripMenuItem.Checked = False '基礎表示
        改修壁表示ToolStripMenuItem.Checked = False '改修壁表示
        劣化表示ToolStripMenuItem.Checked = False '劣化表示
        斜め壁表示ToolStripMenuItem.Checked = False '斜め壁表示
        筋かい内法補正ToolStripMenuItem.Checked = False '筋かい内法補正表示
        面材高補正ToolStripMenuItem.Checked = False '面材高補正表示

        GamenSaihyoji()
        KabeSiyo2()

        ' The brace table panel shows only when all three hold: brace direction display is ticked,
        ' KanaKeisanCHK is at least 1, and the sub-panel item is ticked. For example, with
        ' KanaKeisanCHK = 0 the panel is hidden even if both menu items are ticked.
        If 筋かい方向表示ToolStripMenuItem.Checked And KanaKeisanCHK >= 1 Then
            If サブパネルToolStripMenuItem.Checked Then
                Panel筋かい表.Visible = True
            Else
                Panel筋かい表.Visible = False
            End If
        Else
            Panel筋かい表.Visible = False
        End If

    End Sub
#End Region

#Region "有開口壁_入力データ表示"
    ''' <summary>
    ''' Mode 3, and the only display handler that sets KaisyuHyojiChk to True; every other one
    ''' clears it.
    ''' </summary>
    Private Sub 改修壁表示ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 改修壁表示ToolStripMenuItem.Click
        KabeSiyoHyoji = 3
        KaisyuHyojiChk = True

        標準壁表示ToolStripMenuItem.Checked = False '標準壁表示
        接合部表示ToolStripMenuItem.Checked = False '接合部表示
        基礎表示ToolStripMenuItem.Checked = False '基礎表示
        改修壁表示ToolStripMenuItem.Checked = True '改修壁表示
        劣化表示ToolStripMenuItem.Checked = False '劣化表示
        斜め壁表示ToolStripMenuItem.Checked = False '斜め壁表示
        筋かい内法補正ToolStripMenuItem.Checked = False '筋かい内法補正表示
        面材高補正ToolStripMenuItem.Checked = False '面材高補正表示

        ' When WorkSentakuSyile is not 1, only the mode and menu ticks change and nothing is
        ' redrawn. Here KabeSiyo12 runs before GamenSaihyoji, so the redraw sees the state it
        ' prepares.
        If WorkSentakuSyile = 1 Then
            KabeSiyo12()
            Panel筋かい表.Visible = True
            GamenSaihyoji()
        Else

        End If
    End Sub
#End Region

#Region "接合部_入力データ表示"
    ''' <summary>
    ''' Mode 1, which pairs with KabeSiyo10 and always shows the brace table panel when
    ''' WorkSentakuSyile is 1.
    ''' </summary>
    Private Sub 接合部表示ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 接合部表示ToolStripMenuItem.Click
        KabeSiyoHyoji = 1
        KaisyuHyojiChk = False

        標準壁表示ToolStripMenuItem.Checked = False '標準壁表示
        接合部表示ToolStripMenuItem.Checked = True '接合部表示
        基礎表示ToolStripMenuItem.Checked = False '基礎表示
        改修壁表示ToolStripMenuItem.Checked = False '改修壁表示
        劣化表示ToolStripMenuItem.Checked = False '劣化表示
        斜め壁表示ToolStripMenuItem.Checked = False '斜め壁表示
        筋かい内法補正ToolStripMenuItem.Checked = False '筋かい内法補正表示
        面材高補正ToolStripMenuItem.Checked = False '面材高補正表示

        If WorkSentakuSyile = 1 Then
            KabeSiyo10()
            Panel筋かい表.Visible = True
            GamenSaihyoji()
        Else
        End If
    End Sub
#End Region

#Region "基礎_入力データ表示"
    ''' <summary>
    ''' Mode 2, which pairs with KabeSiyo11. It follows the same guard and order as the other mode
    ''' handlers.
    ''' </summary>
    Private Sub 基礎表示ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 基礎表示ToolStripMenuItem.Click
        KabeSiyoHyoji = 2
        KaisyuHyojiChk = False

        標準壁表示ToolStripMenuItem.Checked = False '標準壁表示
        接合部表示ToolStripMenuItem.Checked = False '接合部表示
        基礎表示ToolStripMenuItem.Checked = True '基礎表示
        改修壁表示ToolStripMenuItem.Checked = False '改修壁表示
        劣化表示ToolStripMenuItem.Checked = False '劣化表示
        斜め壁表示ToolStripMenuItem.Checked = False '斜め壁表示
        筋かい内法補正ToolStripMenuItem.Checked = False '筋かい内法補正表示
        面材高補正ToolStripMenuItem.Checked = False '面材高補正表示

        If WorkSentakuSyile = 1 Then
            KabeSiyo11()
            Panel筋かい表.Visible = True
            GamenSaihyoji()
        Else
        End If
    End Sub
#End Region

#Region "劣化_入力データ表示"
    ''' <summary>
    ''' Mode 4, which pairs with KabeSiyo13. No handler in this file sets mode 5.
    ''' </summary>
    Private Sub 劣化表示ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 劣化表示ToolStripMenuItem.Click
        KabeSiyoHyoji = 4
        KaisyuHyojiChk = False

        標準壁表示ToolStripMenuItem.Checked = False '標準壁表示
        接合部表示ToolStripMenuItem.Checked = False '接合部表示
        基礎表示ToolStripMenuItem.Checked = False '基礎表示
        改修壁表示ToolStripMenuItem.Checked = False '改修壁表示
        劣化表示ToolStripMenuItem.Checked = True '劣化表示
        斜め壁表示ToolStripMenuItem.Checked = False '斜め壁表示
        筋かい内法補正ToolStripMenuItem.Checked = False '筋かい内法補正表示
        面材高補正ToolStripMenuItem.Checked = False '面材高補正表示

        If WorkSentakuSyile = 1 Then
            KabeSiyo13()
            Panel筋かい表.Visible = True
            GamenSaihyoji()
        Else
        End If
    End Sub
#End Region

#Region "斜め壁_入力データ表示"
    ''' <summary>
    ''' Mode 6, which pairs with KabeSiyo1; the slanted-wall deletion handler uses the same pair to
    ''' show the walls before asking for confirmation.
    ''' </summary>
    Private Sub 斜め壁表示ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 斜め壁表示ToolStripMenuItem.Click
        KabeSiyoHyoji = 6
        KaisyuHyojiChk = False

        標準壁表示ToolStripMenuItem.Checked = False '標準壁表示
        接合部表示ToolStripMenuItem.Checked = False '接合部表示
        基礎表示ToolStripMenuItem.Checked = False '基礎表示
        改修壁表示ToolStripMenuItem.Checked = False '改修壁表示
        劣化表示ToolStripMenuItem.Checked = False '劣化表示
        斜め壁表示ToolStripMenuItem.Checked = True '斜め壁表示
        筋かい内法補正ToolStripMenuItem.Checked = False '筋かい内法補正表示
        面材高補正ToolStripMenuItem.Checked = False '面材高補正表示

        If WorkSentakuSyile = 1 Then
            KabeSiyo1()
            Panel筋かい表.Visible = True
            GamenSaihyoji()
        Else
        End If
    End Sub
#End Region

#Region "筋かい内法補正完了後、入力データ表示"
    ''' <summary>
    ''' Mode 7. The panel is only ever shown here when the sub-panel item is ticked; it is never
    ''' hidden, so an already visible panel stays visible.
    ''' </summary>
    Private Sub 筋かい内法補正ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 筋かい内法補正ToolStripMenuItem.Click
        KabeSiyoHyoji = 7
        KaisyuHyojiChk = False

        標準壁表示ToolStripMenuItem.Checked = False '標準壁表示
        接合部表示ToolStripMenuItem.Checked = False '接合部表示
        基礎表示ToolStripMenuItem.Checked = False '基礎表示
        改修壁表示ToolStripMenuItem.Checked = False '改修壁表示
        劣化表示ToolStripMenuItem.Checked = False '劣化表示
        斜め壁表示ToolStripMenuItem.Checked = False '斜め壁表示
        筋かい内法補正ToolStripMenuItem.Checked = True '筋かい内法補正表示
        面材高補正ToolStripMenuItem.Checked = False '面材高補正表示

        If WorkSentakuSyile = 1 Then
            KabeSiyo14()
            If サブパネルToolStripMenuItem.Checked Then
                Panel筋かい表.Visible = True
            End If

            GamenSaihyoji()
        Else
        End If
    End Sub
#End Region

#Region "面材高補正完了後、入力データ表示"
    ''' <summary>
    ''' Mode 8, handled like mode 7 but with KabeSiyo15.
    ''' </summary>
    Private Sub 面材高補正ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 面材高補正ToolStripMenuItem.Click
        KabeSiyoHyoji = 8
        KaisyuHyojiChk = False

        標準壁表示ToolStripMenuItem.Checked = False '標準壁表示
        接合部表示ToolStripMenuItem.Checked = False '接合部表示
        基礎表示ToolStripMenuItem.Checked = False '基礎表示
        改修壁表示ToolStripMenuItem.Checked = False '改修壁表示
        劣化表示ToolStripMenuItem.Checked = False '劣化表示
        斜め壁表示ToolStripMenuItem.Checked = False '斜め壁表示
        筋かい内法補正ToolStripMenuItem.Checked = False '筋かい内法補正表示
        面材高補正ToolStripMenuItem.Checked = True '面材高補正表示

        If WorkSentakuSyile = 1 Then
            KabeSiyo15()
            If サブパネルToolStripMenuItem.Checked Then
                Panel筋かい表.Visible = True
            End If

            GamenSaihyoji()
        Else
        End If
    End Sub
#End Region

#Region "補正後の壁一覧"
    ''' <summary>
    ''' Does nothing when there are no lines. Otherwise it disables the menus, the input panel, both
    ''' group boxes, the toolbar and main_bord before showing SetugoKekka modelessly, so input goes
    ''' only to that form.
    ''' </summary>
    Private Sub 補正壁一覧ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 補正壁一覧ToolStripMenuItem.Click
        If LineCount = 0 Then Exit Sub

        ファイルToolStripMenuItem.Enabled = False
        読込履歴ToolStripMenuItem.Enabled = False
        編集ToolStripMenuItem.Enabled = False '編集メニュー
        表示ToolStripMenuItem.Enabled = False '表示メニュー
        表示２ToolStripMenuItem.Enabled = False '表示メニュー
        印刷ToolStripMenuItem.Enabled = False '印刷メニュー
        環境設定ToolStripMenuItem.Enabled = False '環境設定メニュー
        ヘルプToolStripMenuItem.Enabled = False 'ヘルプメニュー
        ' Lets the disabled menus repaint before the result form is created and shown.
        System.Windows.Forms.Application.DoEvents()

        Panel入力状態.Enabled = False
        GroupBox1.Enabled = False
        GroupBox2.Enabled = False
        ToolStrip1.Enabled = False
        main_bord.Enabled = False

        ' The value 5 is stored before Show, so it is already set while SetugoKekka opens.
        KekkaFormChk = 5

        SetugoKekka.Show()
    End Sub
#End Region

#Region "接合仕様設定"
    ''' <summary>
    ''' One handler serves the four joint buttons. Option Strict Off makes sender.tag late-bound, so
    ''' each Tag must hold 1 to 4. The handler does not test sender.Checked, so it also runs for a
    ''' button being cleared.
    ''' </summary>
    Private Sub Radio精密接合仕様_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio精密接合4.CheckedChanged, Radio精密接合3.CheckedChanged, Radio精密接合2.CheckedChanged, Radio精密接合1.CheckedChanged

        ' The Tag is stored before the colours change. A Tag outside 1 to 4 is still stored, but
        ' it leaves every colour as it was.
        WSetugoNo = sender.tag

        Select Case sender.tag

            Case 1

                ' Light cyan (192, 255, 255) marks the chosen button; the others go back to the
                ' system Control colour. The other radio groups below use the same scheme.
                Radio精密接合1.BackColor = Color.FromArgb(192, 255, 255)
                Radio精密接合2.BackColor = Color.FromKnownColor(KnownColor.Control)
                Radio精密接合3.BackColor = Color.FromKnownColor(KnownColor.Control)
                Radio精密接合4.BackColor = Color.FromKnownColor(KnownColor.Control)

            Case 2

                Radio精密接合1.BackColor = Color.FromKnownColor(KnownColor.Control)
                Radio精密接合2.BackColor = Color.FromArgb(192, 255, 255)
                Radio精密接合3.BackColor = Color.FromKnownColor(KnownColor.Control)
                Radio精密接合4.BackColor = Color.FromKnownColor(KnownColor.Control)

            Case 3

                Radio精密接合1.BackColor = Color.FromKnownColor(KnownColor.Control)
                Radio精密接合2.BackColor = Color.FromKnownColor(KnownColor.Control)
                Radio精密接合3.BackColor = Color.FromArgb(192, 255, 255)
                Radio精密接合4.BackColor = Color.FromKnownColor(KnownColor.Control)

            Case 4

                Radio精密接合1.BackColor = Color.FromKnownColor(KnownColor.Control)
                Radio精密接合2.BackColor = Color.FromKnownColor(KnownColor.Control)
                Radio精密接合3.BackColor = Color.FromKnownColor(KnownColor.Control)
                Radio精密接合4.BackColor = Color.FromArgb(192, 255, 255)

        End Select


    End Sub
#End Region

#Region "基礎仕様設定"
    ''' <summary>
    ''' Same pattern as the joint buttons, with three foundation buttons whose Tags 1 to 3 go into
    ''' WWKisoBunRui.
    ''' </summary>
    Private Sub Radio精密基礎仕様_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio精密基礎3.CheckedChanged, Radio精密基礎2.CheckedChanged, Radio精密基礎1.CheckedChanged

        WWKisoBunRui = sender.tag
        Select Case sender.tag

            Case 1

                Radio精密基礎1.BackColor = Color.FromArgb(192, 255, 255)
                Radio精密基礎2.BackColor = Color.FromKnownColor(KnownColor.Control)
                Radio精密基礎3.BackColor = Color.FromKnownColor(KnownColor.Control)

            Case 2

                Radio精密基礎1.BackColor = Color.FromKnownColor(KnownColor.Control)
                Radio精密基礎2.BackColor = Color.FromArgb(192, 255, 255)
                Radio精密基礎3.BackColor = Color.FromKnownColor(KnownColor.Control)

            Case 3

                Radio精密基礎1.BackColor = Color.FromKnownColor(KnownColor.Control)
                Radio精密基礎2.BackColor = Color.FromKnownColor(KnownColor.Control)
                Radio精密基礎3.BackColor = Color.FromArgb(192, 255, 255)
        End Select

    End Sub
#End Region

#Region "開口仕様設定"
    ''' <summary>
    ''' Runs for both the with-opening and no-opening buttons. It keeps the opening-type buttons and
    ''' the working width and type in step with the presence choice.
    ''' </summary>
    Private Sub Radio精密開口有無_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio精密開口有.CheckedChanged, Radio精密開口無.CheckedChanged


        ' For no opening, it unticks and disables both type buttons and zeroes the width and type.
        ' The type handler may run as the buttons are cleared.
        If Radio精密開口無.Checked = True Then '無開口壁を選択した場合
            Radio精密開口窓.Checked = False
            Radio精密開口掃出.Checked = False
            Radio精密開口窓.Enabled = False
            Radio精密開口掃出.Enabled = False
            WWKaikoHaba = 0 '開口幅のクリア
            WWKaikoBetu = 0 '開口タイプのクリア
            Radio精密開口無.BackColor = Color.FromArgb(192, 255, 255)
            Radio精密開口有.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio精密開口窓.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio精密開口掃出.BackColor = Color.FromKnownColor(KnownColor.Control)
        ElseIf Radio精密開口有.Checked = True Then
            ' Checks whether the current wall's text marks it as a brace wall. The result comes
            ' back through KabeMojiChk.
            Call 耐力壁文字列検索()
            If KabeMojiChk = True Then
                MessageBox.Show("「筋かい」と書かれている壁は、有開口壁に設定できません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' Ticking no-opening raises CheckedChanged again and re-enters this handler, which
                ' runs the no-opening branch and clears the values. Exit Sub then stops this outer
                ' call before its own list refresh.
                Radio精密開口無.Checked = True
                Exit Sub
            Else
                ' Ticking the window button raises Radio精密開口種類_CheckedChanged, which writes
                ' WKaikoBetu. This handler sets WWKaikoBetu itself a few lines later.
                Radio精密開口窓.Checked = True
                Radio精密開口窓.Enabled = True
                Radio精密開口掃出.Enabled = True
                ' Width 1 is the window default named in the comment; type 1 matches the window
                ' button's Tag.
                WWKaikoHaba = 1 '開口幅（窓の標準値）
                WWKaikoBetu = 1

                Radio精密開口無.BackColor = Color.FromKnownColor(KnownColor.Control)
                Radio精密開口有.BackColor = Color.FromArgb(192, 255, 255)
                Radio精密開口窓.BackColor = Color.FromArgb(192, 255, 255)
            End If
        End If


        ' While Saisyo1Chk is True the list is not refreshed; otherwise リスト７表示 runs after every
        ' presence change.
        If Saisyo1Chk Then

        Else
            Call リスト７表示()
        End If

    End Sub

    ''' <summary>
    ''' The Tag gives the opening type: 1 is a window and 2 is a floor-level opening. Other values
    ''' are stored but change no colours.
    ''' </summary>
    Private Sub Radio精密開口種類_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio精密開口掃出.CheckedChanged, Radio精密開口窓.CheckedChanged


        '開口の種類　1.窓　2.掃出し
        WKaikoBetu = sender.tag

        Select Case sender.tag

            Case 1
                Radio精密開口窓.BackColor = Color.FromArgb(192, 255, 255)
                Radio精密開口掃出.BackColor = Color.FromKnownColor(KnownColor.Control)

            Case 2
                Radio精密開口窓.BackColor = Color.FromKnownColor(KnownColor.Control)
                Radio精密開口掃出.BackColor = Color.FromArgb(192, 255, 255)

        End Select

        ' Same refresh rule as the presence handler: skipped while Saisyo1Chk is True.
        If Saisyo1Chk Then

        Else
            Call リスト７表示()
        End If



    End Sub

#End Region

#Region "劣化仕様設定"
    ''' <summary>
    ''' Three deterioration buttons, whose Tags 1 to 3 go into WWRekaNo, with the same highlight
    ''' scheme as the other groups.
    ''' </summary>
    Private Sub Radio精密劣化_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio精密劣化3.CheckedChanged, Radio精密劣化2.CheckedChanged, Radio精密劣化1.CheckedChanged
        WWRekaNo = sender.tag

        Select Case sender.tag

            Case 1

                Radio精密劣化1.BackColor = Color.FromArgb(192, 255, 255)
                Radio精密劣化2.BackColor = Color.FromKnownColor(KnownColor.Control)
                Radio精密劣化3.BackColor = Color.FromKnownColor(KnownColor.Control)

            Case 2

                Radio精密劣化1.BackColor = Color.FromKnownColor(KnownColor.Control)
                Radio精密劣化2.BackColor = Color.FromArgb(192, 255, 255)
                Radio精密劣化3.BackColor = Color.FromKnownColor(KnownColor.Control)

            Case 3

                Radio精密劣化1.BackColor = Color.FromKnownColor(KnownColor.Control)
                Radio精密劣化2.BackColor = Color.FromKnownColor(KnownColor.Control)
                Radio精密劣化3.BackColor = Color.FromArgb(192, 255, 255)

        End Select

    End Sub
#End Region

#Region "斜め壁削除"
    ''' <summary>
    ''' Both menu items share this handler. Tag 1 deletes slanted walls whose x or y span is under
    ''' 50, and Tag 2 deletes those under 100, on the current floor only.
    ''' </summary>
    Private Sub 斜め壁削除1ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 誤差50mm未満ToolStripMenuItem.Click, 誤差100mm未満ToolStripMenuItem.Click
        Dim Kosu1 As Integer
        Dim Kosu2 As Integer

        ' Works only when WorkSentakuSyile is 1 and there is at least one line.
        If WorkSentakuSyile <> 1 Then Exit Sub

        If LineCount = 0 Then Exit Sub


        ' A Tag other than 1 or 2 skips every step except disabling undo at the end.
        Select Case sender.tag

            ' Switches to slanted-wall display first, so the user sees the walls before
            ' confirming.
            Case 1
                KabeSiyoHyoji = 6
                Call KabeSiyo1()
                Panel筋かい表.Visible = True
                Call GamenSaihyoji()

                ' No is the default button; any answer other than No goes ahead with the deletion.
                If MessageBox.Show("この階の、斜め壁誤差50未満を、全て削除します。" + vbCr + vbCr + "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> System.Windows.Forms.DialogResult.No Then
                    ' The loop bound includes LineCount itself, so rows 0 to LineCount are all
                    ' scanned.
                    For Kosu1 = 0 To LineCount
                        ' Only rows with type code 4 in column 0 and a column 8 equal to the
                        ' current floor Kaisu are examined.
                        If CadData(Kosu1, 0) = 4 And CadData(Kosu1, 8) = Kaisu Then
                            ' Exactly horizontal or vertical lines are kept. For example, from
                            ' (1000, 0) to (1040, 3000) the x span is 40, under 50, so the row is
                            ' cleared; a span of 80 survives Tag 1 but is cleared by Tag 2.
                            If CadData(Kosu1, 1) = CadData(Kosu1, 3) Or CadData(Kosu1, 2) = CadData(Kosu1, 4) Then

                            ElseIf (((Math.Abs(CadData(Kosu1, 1) - CadData(Kosu1, 3))) < 50) Or _
                                    ((Math.Abs(CadData(Kosu1, 2) - CadData(Kosu1, 4))) < 50)) Then
                                ' Zeroes all 39 columns (0 to 38). The row stays in the array with
                                ' type 0, so a later scan no longer finds it as type 4.
                                For Kosu2 = 0 To 38
                                    CadData(Kosu1, Kosu2) = 0
                                Next
                            End If
                        End If
                    Next

                End If

                ' Returns to standard wall display whether or not the user confirmed, and unticks
                ' only the two menu items that could be ticked at this point.
                KabeSiyoHyoji = 0 '壁表示表示切替

                標準壁表示ToolStripMenuItem.Checked = True '標準壁表示
                斜め壁表示ToolStripMenuItem.Checked = False '斜め壁表示

                Panel筋かい表.Visible = False
                Call KabeSiyo2()
                If サブパネルToolStripMenuItem.Checked Then
                    Panel筋かい表.Visible = True
                Else
                    Panel筋かい表.Visible = False
                End If
                ' The save flag and the recalculations run even when the user answered No.
                ' DataSeiri runs first, followed by the floor-area and wall-quantity calculations,
                ' and then the redraw.
                HozonCHK = True
                Call DataSeiri() '入力データ有り無しの確認
                Call YukaMensekiSantei()
                Call KabeRyoSantei()
                Call GamenSaihyoji()

            ' Same steps as Tag 1, with the threshold raised to 100.
            Case 2
                KabeSiyoHyoji = 6
                Call KabeSiyo1()
                Panel筋かい表.Visible = True
                Call GamenSaihyoji()

                If MessageBox.Show("この階の、斜め壁誤差100未満を、全て削除します。" + vbCr + vbCr + "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> System.Windows.Forms.DialogResult.No Then
                    For Kosu1 = 0 To LineCount
                        If CadData(Kosu1, 0) = 4 And CadData(Kosu1, 8) = Kaisu Then
                            If CadData(Kosu1, 1) = CadData(Kosu1, 3) Or CadData(Kosu1, 2) = CadData(Kosu1, 4) Then

                            ElseIf (((Math.Abs(CadData(Kosu1, 1) - CadData(Kosu1, 3))) < 100) Or _
                                    ((Math.Abs(CadData(Kosu1, 2) - CadData(Kosu1, 4))) < 100)) Then
                                For Kosu2 = 0 To 38
                                    CadData(Kosu1, Kosu2) = 0
                                Next
                            End If
                        End If
                    Next

                End If

                KabeSiyoHyoji = 0 '壁表示表示切替

                標準壁表示ToolStripMenuItem.Checked = True '標準壁表示
                斜め壁表示ToolStripMenuItem.Checked = False '斜め壁表示

                Panel筋かい表.Visible = False
                Call KabeSiyo2()
                If サブパネルToolStripMenuItem.Checked Then
                    Panel筋かい表.Visible = True
                Else
                    Panel筋かい表.Visible = False
                End If
                HozonCHK = True
                Call DataSeiri() '入力データ有り無しの確認
                Call YukaMensekiSantei()
                Call KabeRyoSantei()
                Call GamenSaihyoji()

        End Select

        戻るToolStripMenuItem.Enabled = False
        ' Undo is disabled whenever the handler gets past its guards, including when nothing was
        ' deleted.
        ToolStrip戻る.Enabled = False

    End Sub
#End Region

#Region "属性移動設定"
    ''' <summary>
    ''' All the work happens in 線分等属性移動設定.
    ''' </summary>
    Private Sub Button属性移動設定_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button属性移動設定.Click
        Call 線分等属性移動設定()

    End Sub
#End Region


End Class
