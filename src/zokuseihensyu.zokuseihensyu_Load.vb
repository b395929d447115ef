' Sets up one attribute dialog each time the form loads, reshaping it for the element being
' edited. It first resets state shared with the main form (maincad's Timer2, the
' SutiNyurokuData/SutiNyurokuZahyo entries, KaitenKeisan, the text boxes). It then branches on
' WorkSentakuSyile (1, 0, 2 with WorkStyle 6, 3, 4, 6 or 11) and applies at most one layout,
' because every path in the first two branches ends in Exit Sub and the rest form a single ElseIf
' chain. Each layout sizes and places the form from its own KoFormSettei row, shows and arranges
' its group boxes, and fills their controls from the CadData row at WWorkLine, or from
' SutiNyurokuData when WorkStyle is 35. Kijunten is copied to Dfkijunten before any branch can
' rewrite it.
Partial Public Class zokuseihensyu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on Form.Load and sets visibility, position, size and checked state only. Nothing is
    ''' written back to CadData here; it only normalises Kijunten and a few SutiNyurokuData and
    ''' KoFormSettei entries.
    ''' </summary>
    Private Sub zokuseihensyu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '2012/02/21
        Dim WorkG As String = ""
        Dim WorkD As Integer
        ZokuseiHensyuFormChk = True
        maincad.Timer2.Enabled = False
        Me.TopMost = True
        ' From this point on, a runtime error (for example an out-of-range CadData index or a
        ' failed file read) moves on to the next statement instead of raising. The three
        ' assignments above this line are not covered.
        On Error Resume Next
        SyuryoChk = True
        Panel1.Visible = False
        Group床属性.Visible = False
        ' The axis-name group starts hidden and is shown only by the WorkSentakuSyile = 2 /
        ' WorkStyle = 6 branch. Panel1 and the floor-attribute group start hidden the same way.
        Group通芯名.Visible = False '2020/01/24

        ' Clears both rows of KaitenKeisan, indexes 0 to 7, so no rotation results from an earlier
        ' showing carry into this one.
        For WorkD = 0 To 7
            KaitenKeisan(0, WorkD) = 0
            KaitenKeisan(1, WorkD) = 0
        Next
        Text回転角度.Text = ""
        Text任意軸名.Text = ""
        Text斜め軸増減.Text = "0.0"
        Label通り芯元.Text = "" '2020/01/24

        ' Takes a snapshot of the reference-point code before the wall branch can force Kijunten
        ' to a value that fits the line direction. The numeric-entry wall path later reads this
        ' copy, not Kijunten.
        Dfkijunten = Kijunten '基準点

        ' A stored flag of exactly 1 ticks the rotation box. The block that follows enables the
        ' angle label and text only when the box is ticked, so for any other stored value the
        ' angle cannot be edited.
        If SutiNyurokuData(20) = 1 Then
            Check回転.Checked = True
        Else
            Check回転.Checked = False
        End If
        If Check回転.Checked = True Then
            Label12.Enabled = True
            Label13.Enabled = True
            Text回転角度.Enabled = True
        Else
            Label12.Enabled = False
            Label13.Enabled = False
            Text回転角度.Enabled = False
        End If
        ' Clears three SutiNyurokuData slots and all eight SutiNyurokuZahyo values (four points ×
        ' X/Y) on every load. Nothing computed in an earlier session survives into this one.
        SutiNyurokuData(17) = 0
        SutiNyurokuData(18) = 0
        SutiNyurokuData(19) = 0
        SutiNyurokuZahyo(0, 0) = 0
        SutiNyurokuZahyo(0, 1) = 0
        SutiNyurokuZahyo(1, 0) = 0
        SutiNyurokuZahyo(1, 1) = 0
        SutiNyurokuZahyo(2, 0) = 0
        SutiNyurokuZahyo(2, 1) = 0
        SutiNyurokuZahyo(3, 0) = 0
        SutiNyurokuZahyo(3, 1) = 0

        ' Default positions for the four core groups. Several branches below move some of these
        ' groups again, so these values apply only where a branch leaves a group alone.
        Group基準点.Left = 6
        Group基準点.Top = 6
        Group大きさ.Left = 136
        Group大きさ.Top = 6
        Group基準座標.Left = 136
        Group基準座標.Top = 97
        Group壁番号.Left = 6
        Group壁番号.Top = 97

        ZokuseiHensyuFormChk = True

        ' Timer1 ticks every 500 ms. It stays off when WorkStyle is 35 or 112, or when
        ' ZokuseiHensyuChk is 1. In every other case it is switched on here.
        Timer1.Interval = 500

        If WorkStyle = 35 Then
            Timer1.Enabled = False
        ElseIf WorkStyle = 112 Then
            Timer1.Enabled = False
        ElseIf ZokuseiHensyuChk = 1 Then
            Timer1.Enabled = False
        Else
            Timer1.Enabled = True
        End If

        ' Each length, coordinate, offset and increment box is reset to "0.0" before any branch
        ' fills it, so a branch that skips a box leaves it at zero.
        TextＸ方向長.Text = "0.0"
        TextＹ方向長.Text = "0.0"
        TextＸ座標基準.Text = "0.0"
        TextＹ座標基準.Text = "0.0"
        Text斜め軸長.Text = "0.0"
        TextＸ座標オフセット.Text = "0.0"
        TextＹ座標オフセット.Text = "0.0"
        TextＸ方向増減.Text = "0.0"
        TextＹ方向増減.Text = "0.0"
        Text斜め軸増減.Text = "0.0"

        ' WorkSentakuSyile = 1 uses KoFormSettei row 1 for position. A saved coordinate of 0 means
        ' none is stored, and the form opens 30 px right of and below maincad. For example,
        ' KoFormSettei(1, 0) = 0 and maincad.Left = 200 give Left = 230.
        If WorkSentakuSyile = 1 Then

            If KoFormSettei(1, 0) = 0 Then
                Me.Left = maincad.Left + 30
            Else
                Me.Left = KoFormSettei(1, 0)
            End If
            If KoFormSettei(1, 1) = 0 Then
                Me.Top = maincad.Top + 30
            Else
                Me.Top = KoFormSettei(1, 1)
            End If

            ToolTip1.ToolTipIcon = ToolTipIcon.Info
            ToolTip1.ToolTipTitle = "仕様"

            壁仕様確認()
            ' WorkStyle 112 takes a compact layout whose size depends on TaiShindan (360×363 for
            ' 1, 360×443 for 2). That path ends at its own Exit Sub and never reaches the general
            ' layout further down.
            If WorkStyle = 112 Then
                If TaiShindan = 1 Then
                    Me.Width = 360
                    Me.Height = 363
                    ' If the placed form would overrun HyojiGamenW or HyojiGamenH, or starts at a
                    ' negative coordinate, the saved position is set back to 0 and the form
                    ' returns to the maincad-relative default. For example, HyojiGamenW = 1920
                    ' with Left = 1700 and Width = 360 gives 2060 > 1920, so the position is
                    ' reset.
                    If HyojiGamenW < Me.Width + Me.Left Or HyojiGamenH < Me.Height + Me.Top Or Me.Left < 0 Or Me.Top < 0 Then
                        KoFormSettei(1, 0) = 0
                        Me.Left = maincad.Left + 30
                        KoFormSettei(1, 1) = 0
                        Me.Top = maincad.Top + 30
                    End If
                    Button設定.Left = 196
                    Button設定.Top = 128
                    Button終了.Left = 196
                    Button終了.Top = 159
                    Group壁番号.Visible = True
                    Group接合部仕様.Visible = True

                    ' The foundation-spec group and its check box are used only when Kaisu is 1.
                    If Kaisu = 1 Then
                        Group基礎仕様.Visible = True
                        Check基礎仕様.Visible = True
                        ' Setting True and then False leaves the box unchecked while making sure
                        ' at least one real state change occurs, so a CheckedChanged handler on it
                        ' runs even when the box was already unchecked.
                        Check基礎仕様.Checked = True
                        Check基礎仕様.Checked = False
                    End If
                    Check接合部仕様.Visible = True
                    Check接合部仕様.Checked = True
                    Check接合部仕様.Checked = False
                    Check壁番号.Visible = True
                    Check開口低減の根拠.Visible = True

                    Group壁番号.Left = 6
                    Group壁番号.Top = 6
                    Group接合部仕様.Left = 136
                    Group接合部仕様.Top = 6
                    Group基礎仕様.Left = 245
                    Group基礎仕様.Top = 6
                    Group開口低減.Left = 6
                    Group開口低減.Top = 212

                    ' ListBox7 goes 7 px under the lowest element of this layout (here the
                    ' opening-reduction group), and its items are cleared so it starts empty.
                    ListBox7.Top = Group開口低減.Top + Group開口低減.Height + 7
                    ListBox7.Left = 5
                    ListBox7.Items.Clear()
                    ListBox7.Visible = True
                ElseIf TaiShindan = 2 Then
                    Me.Width = 360
                    Me.Height = 443 'ADD 2012/02/23
                    If HyojiGamenW < Me.Width + Me.Left Or HyojiGamenH < Me.Height + Me.Top Or Me.Left < 0 Or Me.Top < 0 Then
                        KoFormSettei(1, 0) = 0
                        Me.Left = maincad.Left + 30
                        KoFormSettei(1, 1) = 0
                        Me.Top = maincad.Top + 30
                    End If
                    Button設定.Left = 58
                    Button設定.Top = 322
                    Button終了.Left = 195
                    Button終了.Top = 322

                    ' In the TaiShindan = 2 compact layout the buttons sit at the bottom, so
                    ' ListBox7 is anchored 7 px under the set button instead of under a group.
                    ListBox7.Top = Button設定.Top + Button設定.Height + 7
                    ListBox7.Left = 5
                    ListBox7.Items.Clear()
                    ListBox7.Visible = True
                    Group壁番号.Visible = True
                    Group接合部仕様.Visible = True

                    If Kaisu = 1 Then
                        Group基礎仕様.Visible = True
                        Check基礎仕様.Visible = True
                        Check基礎仕様.Checked = True
                        Check基礎仕様.Checked = False
                    End If
                    Check壁番号.Visible = True
                    Check開口低減の根拠.Visible = True
                    ' The three height groups are shown unless the selected row's type code
                    ' (CadData field 0) is 1. Their check boxes below are made visible in both
                    ' cases.
                    If CadData(WWorkLine, 0) <> 1 Then
                        Group壁内法高.Visible = True
                        Group外面材要素高.Visible = True
                        Group内面材要素高.Visible = True
                    End If
                    Group劣化程度.Visible = True

                    Check接合部仕様.Visible = True
                    Check劣化程度.Visible = True

                    Check壁内法高.Visible = True
                    Check外面材要素高.Visible = True
                    Check内面材要素高.Visible = True

                    ' Every check box is ticked and then unticked, so each ends unchecked after at
                    ' least one change event. The two element-height text boxes are disabled next,
                    ' until the user enables them.
                    Check接合部仕様.Checked = True
                    Check劣化程度.Checked = True

                    Check壁内法高.Checked = True
                    Check外面材要素高.Checked = True
                    Check内面材要素高.Checked = True

                    Check接合部仕様.Checked = False
                    Check劣化程度.Checked = False

                    Check壁内法高.Checked = False
                    Check外面材要素高.Checked = False
                    Check内面材要素高.Checked = False

                    Group壁番号.Left = 6
                    Group壁番号.Top = 6
                    Group接合部仕様.Left = 136
                    Group接合部仕様.Top = 6
                    Group基礎仕様.Left = 245
                    Group基礎仕様.Top = 6
                    Group開口低減.Left = 6
                    Group開口低減.Top = 259
                    Group劣化程度.Left = 136
                    Group劣化程度.Top = 109
                    Group壁内法高.Left = 3
                    Group壁内法高.Top = 212
                    Group外面材要素高.Left = 119
                    Group外面材要素高.Top = 212
                    Group内面材要素高.Left = 235
                    Group内面材要素高.Top = 212

                    Text外面材要素高.Enabled = False
                    Text内面材要素高.Enabled = False

                End If
                ' When TaiShindanKOHO is 2 the opening-reduction group is hidden. This test recurs
                ' in each wall layout and always decides that group's visibility last.
                If TaiShindanKOHO = 2 Then
                    Group開口低減.Visible = False
                Else
                    Group開口低減.Visible = True
                End If
                If Kaisu = 1 Then
                    Group基礎仕様.Visible = True
                End If

                '壁複仕様
                If Val(CadData(WWorkLine, 9)) - 1 = 0 Then Radio壁複仕様01.Checked = True
                ' Field 9 of the row holds a one-based spec number as text. Val converts it and
                ' subtracting one gives the zero-based radio position, so "1" checks 壁複仕様01 and
                ' "21" checks 壁複仕様A. A value outside 1 to 40 checks none of these radios.
                If Val(CadData(WWorkLine, 9)) - 1 = 1 Then Radio壁複仕様02.Checked = True
                If Val(CadData(WWorkLine, 9)) - 1 = 2 Then Radio壁複仕様03.Checked = True
                If Val(CadData(WWorkLine, 9)) - 1 = 3 Then Radio壁複仕様04.Checked = True
                If Val(CadData(WWorkLine, 9)) - 1 = 4 Then Radio壁複仕様05.Checked = True
                If Val(CadData(WWorkLine, 9)) - 1 = 5 Then Radio壁複仕様06.Checked = True
                If Val(CadData(WWorkLine, 9)) - 1 = 6 Then Radio壁複仕様07.Checked = True
                If Val(CadData(WWorkLine, 9)) - 1 = 7 Then Radio壁複仕様08.Checked = True
                If Val(CadData(WWorkLine, 9)) - 1 = 8 Then Radio壁複仕様09.Checked = True
                If Val(CadData(WWorkLine, 9)) - 1 = 9 Then Radio壁複仕様10.Checked = True
                If Val(CadData(WWorkLine, 9)) - 1 = 10 Then Radio壁複仕様11.Checked = True
                If Val(CadData(WWorkLine, 9)) - 1 = 11 Then Radio壁複仕様12.Checked = True
                If Val(CadData(WWorkLine, 9)) - 1 = 12 Then Radio壁複仕様13.Checked = True
                If Val(CadData(WWorkLine, 9)) - 1 = 13 Then Radio壁複仕様14.Checked = True
                If Val(CadData(WWorkLine, 9)) - 1 = 14 Then Radio壁複仕様15.Checked = True
                If Val(CadData(WWorkLine, 9)) - 1 = 15 Then Radio壁複仕様16.Checked = True
                If Val(CadData(WWorkLine, 9)) - 1 = 16 Then Radio壁複仕様17.Checked = True
                If Val(CadData(WWorkLine, 9)) - 1 = 17 Then Radio壁複仕様18.Checked = True
                If Val(CadData(WWorkLine, 9)) - 1 = 18 Then Radio壁複仕様19.Checked = True
                If Val(CadData(WWorkLine, 9)) - 1 = 19 Then Radio壁複仕様20.Checked = True
                If Val(CadData(WWorkLine, 9)) - 1 = 20 Then Radio壁複仕様A.Checked = True
                If Val(CadData(WWorkLine, 9)) - 1 = 21 Then Radio壁複仕様B.Checked = True
                If Val(CadData(WWorkLine, 9)) - 1 = 22 Then Radio壁複仕様C.Checked = True
                If Val(CadData(WWorkLine, 9)) - 1 = 23 Then Radio壁複仕様D.Checked = True
                If Val(CadData(WWorkLine, 9)) - 1 = 24 Then Radio壁複仕様E.Checked = True
                If Val(CadData(WWorkLine, 9)) - 1 = 25 Then Radio壁複仕様F.Checked = True
                If Val(CadData(WWorkLine, 9)) - 1 = 26 Then Radio壁複仕様G.Checked = True
                If Val(CadData(WWorkLine, 9)) - 1 = 27 Then Radio壁複仕様H.Checked = True
                If Val(CadData(WWorkLine, 9)) - 1 = 28 Then Radio壁複仕様I.Checked = True
                If Val(CadData(WWorkLine, 9)) - 1 = 29 Then Radio壁複仕様J.Checked = True
                If Val(CadData(WWorkLine, 9)) - 1 = 30 Then Radio壁複仕様K.Checked = True
                If Val(CadData(WWorkLine, 9)) - 1 = 31 Then Radio壁複仕様L.Checked = True
                If Val(CadData(WWorkLine, 9)) - 1 = 32 Then Radio壁複仕様M.Checked = True
                If Val(CadData(WWorkLine, 9)) - 1 = 33 Then Radio壁複仕様N.Checked = True
                If Val(CadData(WWorkLine, 9)) - 1 = 34 Then Radio壁複仕様O.Checked = True
                If Val(CadData(WWorkLine, 9)) - 1 = 35 Then Radio壁複仕様P.Checked = True
                If Val(CadData(WWorkLine, 9)) - 1 = 36 Then Radio壁複仕様Q.Checked = True
                If Val(CadData(WWorkLine, 9)) - 1 = 37 Then Radio壁複仕様R.Checked = True
                If Val(CadData(WWorkLine, 9)) - 1 = 38 Then Radio壁複仕様S.Checked = True
                If Val(CadData(WWorkLine, 9)) - 1 = 39 Then Radio壁複仕様T.Checked = True

                ' KabeSiyobango keeps the one-based number from field 9. It is assigned before the
                ' list routine on the next line is called, so that routine can use the current
                ' row's spec.
                KabeSiyobango = Val(CadData(WWorkLine, 9))
                リスト７表示()

                '開口幅
                If Val(CadData(WWorkLine, 20)) = 0 Then Radio開口幅1.Checked = True
                ' Field 20 selects the opening width: 0 checks 開口幅1 and 1 checks 開口幅2. Any other
                ' value leaves both width radios as they were.
                If Val(CadData(WWorkLine, 20)) = 1 Then Radio開口幅2.Checked = True

                '開口種類
                If Val(CadData(WWorkLine, 20)) >= 1 And Val(CadData(WWorkLine, 20)) <= 3 Then
                    ' This runs only when field 20 is between 1 and 3. Field 21 then chooses
                    ' opening type 1 or 2. Outside that range both type radios are cleared.
                    If Val(CadData(WWorkLine, 21)) = 1 Then Radio開口種1.Checked = True
                    If Val(CadData(WWorkLine, 21)) = 2 Then Radio開口種2.Checked = True
                Else
                    Radio開口種1.Checked = False
                    Radio開口種2.Checked = False
                End If
                ' Leaves the handler so the general wall layout below never overrides the compact
                ' one.
                Exit Sub
            End If

            ' General wall layout: the reference-point, size, base-coordinate, wall-number and
            ' joint groups plus the calculate button. The joint and foundation groups move down to
            ' row 184 to make room.
            Group基準点.Visible = True
            Group大きさ.Visible = True
            Group基準座標.Visible = True
            Group壁番号.Visible = True
            Group接合部仕様.Visible = True
            Button計算.Visible = True
            If Kaisu = 1 Then
                Group基礎仕様.Visible = True
            End If
            Group接合部仕様.Left = 136
            Group接合部仕様.Top = 184
            Group基礎仕様.Left = 245
            Group基礎仕様.Top = 184
            '2015/09/21　斜め追加
            Text斜め軸長.Visible = True
            Button7.Visible = True
            Button7.Enabled = True
            Label4.Enabled = True

            ' The X and Y length boxes, their labels and the increment buttons are moved to the
            ' top two rows of their groups, next to the now-visible diagonal-axis controls.
            TextＸ方向長.Top = 16
            TextＹ方向長.Top = 38
            Label2.Top = 19
            Label3.Top = 41

            Text斜め軸増減.Visible = True
            Button3.Visible = True
            Button6.Visible = True
            TextＸ方向増減.Top = 16
            TextＹ方向増減.Top = 38
            Button1.Top = 14
            Button2.Top = 36
            Button4.Top = 14
            Button5.Top = 36

            ' Looks through CadData rows 1 to LineCount for a row whose type code is 201. Finding
            ' one selects the taller layouts that include Group制震金具. With LineCount 0 the loop
            ' does not run and the flag stays False.
            SeisinHyojiChk = False
            For WorkD = 1 To LineCount
                If CadData(WorkD, 0) = 201 Then
                    SeisinHyojiChk = True
                    Exit For
                End If
            Next

            ' When WorkStyle is not 35 an existing wall is edited. The Else part further down
            ' builds the numeric-entry form instead, titled with its own caption and filled from
            ' SutiNyurokuData.
            If WorkStyle <> 35 Then

                If SeisinHyojiChk = True Then
                    ' Four heights follow from the two flags. With a 201 row the form is 675 px
                    ' for TaiShindan 2 and 615 otherwise; without one it is 565 for TaiShindan 2
                    ' and 505 otherwise. In each case ListBox7 is anchored below the lowest
                    ' visible group or button.
                    If TaiShindan = 2 Then
                        Me.Width = 360
                        Me.Height = 675
                        Group劣化程度.Left = 136
                        Group劣化程度.Top = 287

                        Group開口低減.Left = 6
                        Group開口低減.Top = 364

                        Group壁内法高.Left = 3
                        Group壁内法高.Top = 427
                        Group外面材要素高.Left = 119
                        Group外面材要素高.Top = 427
                        Group内面材要素高.Left = 235
                        Group内面材要素高.Top = 427

                        Group制震金具.Left = 6
                        Group制震金具.Top = 474

                        ListBox7.Top = Group制震金具.Top + Group制震金具.Height + 7
                        ListBox7.Left = 5
                        ListBox7.Items.Clear()
                        ListBox7.Visible = True

                        Button終了.Left = 19
                        Button終了.Top = 331
                        Button設定.Left = 19
                        Button設定.Top = 303

                        Group劣化程度.Visible = True
                        If TaiShindanKOHO = 2 Then
                            Group開口低減.Visible = False
                        Else
                            Group開口低減.Visible = True
                        End If

                        Group壁内法高.Visible = True
                        Group外面材要素高.Visible = True
                        Group内面材要素高.Visible = True

                        Group制震金具.Visible = True
                        ' When KanaKeisanCHK is 1 or more, the brace-direction group is placed
                        ' over the height-group row. Its visibility is not changed here.
                        If KanaKeisanCHK >= 1 Then
                            Group筋かい方向.Left = 6
                            Group筋かい方向.Top = 427
                        End If

                    Else

                        Me.Width = 360
                        Me.Height = 615 '2013/08/07 残留 590

                        Group開口低減.Left = 6
                        Group開口低減.Top = 303
                        Group制震金具.Left = 6
                        Group制震金具.Top = 413

                        Button設定.Left = 56
                        Button設定.Top = 379
                        Button終了.Left = 190
                        Button終了.Top = 379

                        ListBox7.Top = Group制震金具.Top + Group制震金具.Height + 7
                        ListBox7.Left = 5
                        ListBox7.Items.Clear()
                        ListBox7.Visible = True

                        If TaiShindanKOHO = 2 Then
                            Group開口低減.Visible = False
                        Else
                            Group開口低減.Visible = True
                        End If
                        Group制震金具.Visible = True

                        If KanaKeisanCHK >= 1 Then
                            Group筋かい方向.Left = 6
                            Group筋かい方向.Top = 366
                        End If

                    End If
                ElseIf TaiShindan = 2 Then

                    Me.Width = 360
                    Me.Height = 565 '2012/05/02

                    Group劣化程度.Left = 136
                    Group劣化程度.Top = 287

                    Group開口低減.Left = 6
                    Group開口低減.Top = 364

                    Group壁内法高.Left = 3
                    Group壁内法高.Top = 427
                    Group外面材要素高.Left = 119
                    Group外面材要素高.Top = 427
                    Group内面材要素高.Left = 235
                    Group内面材要素高.Top = 427

                    ListBox7.Top = Group内面材要素高.Top + Group内面材要素高.Height + 7
                    ListBox7.Left = 5
                    ListBox7.Items.Clear()
                    ListBox7.Visible = True

                    Button設定.Left = 19
                    Button設定.Top = 303
                    Button終了.Left = 19
                    Button終了.Top = 331

                    Group劣化程度.Visible = True
                    If TaiShindanKOHO = 2 Then
                        Group開口低減.Visible = False
                    Else
                        Group開口低減.Visible = True
                    End If

                    Group壁内法高.Visible = True
                    Group外面材要素高.Visible = True
                    Group内面材要素高.Visible = True
                    If KanaKeisanCHK >= 1 Then
                        Group筋かい方向.Left = 6
                        Group筋かい方向.Top = 427 '2013/08/05
                    End If

                Else

                    Me.Width = 360
                    Me.Height = 505 '2012/05/02 残留 472

                    Group開口低減.Left = 6
                    Group開口低減.Top = 303

                    Button設定.Left = 56
                    Button設定.Top = 379
                    Button終了.Left = 190
                    Button終了.Top = 379

                    ListBox7.Top = Button設定.Top + Button設定.Height + 7
                    ListBox7.Left = 5
                    ListBox7.Items.Clear()
                    ListBox7.Visible = True

                    If TaiShindanKOHO = 2 Then
                        Group開口低減.Visible = False
                    Else
                        Group開口低減.Visible = True
                    End If

                    If KanaKeisanCHK >= 1 Then
                        Group筋かい方向.Left = 6
                        Group筋かい方向.Top = 366
                    End If
                End If

                '基準点
                Radio基準ＬＵ.Visible = False
                Radio基準ＬＭ.Visible = False
                Radio基準ＬＤ.Visible = False
                Radio基準ＣＵ.Visible = False
                Radio基準ＣＭ.Visible = False
                Radio基準ＣＤ.Visible = False
                Radio基準ＲＵ.Visible = False
                Radio基準ＲＭ.Visible = False
                Radio基準ＲＤ.Visible = False

                ' Only the three reference points that lie on the wall line are shown, and
                ' Kijunten is forced to one of them. For example, a line from (0,0) to (0,910) has
                ' WWxx1 = WWxx2, so only the centre column shows, and a stored Kijunten of 3
                ' becomes 1. For a rising diagonal (WWyy1 < WWyy2 with WWxx1 < WWxx2), LD, CM and
                ' RU are shown, and Kijunten is forced to 5 unless it is already 5 or 7.
                If WWxx1 = WWxx2 Then
                    Radio基準ＣＵ.Visible = True
                    Radio基準ＣＭ.Visible = True
                    Radio基準ＣＤ.Visible = True
                    If Kijunten <> 1 And Kijunten <> 2 Then
                        Kijunten = 1
                    End If
                ElseIf WWyy1 = WWyy2 Then
                    Radio基準ＬＭ.Visible = True
                    Radio基準ＣＭ.Visible = True
                    Radio基準ＲＭ.Visible = True
                    If Kijunten <> 3 And Kijunten <> 4 Then
                        Kijunten = 3
                    End If
                ElseIf WWyy1 < WWyy2 Then
                    If WWxx1 < WWxx2 Then
                        Radio基準ＬＤ.Visible = True
                        Radio基準ＣＭ.Visible = True
                        Radio基準ＲＵ.Visible = True
                        If Kijunten <> 5 And Kijunten <> 7 Then
                            Kijunten = 5
                        End If
                    Else
                        Radio基準ＬＵ.Visible = True
                        Radio基準ＣＭ.Visible = True
                        Radio基準ＲＤ.Visible = True
                        If Kijunten <> 6 And Kijunten <> 8 Then
                            Kijunten = 6
                        End If
                    End If
                ElseIf WWyy1 > WWyy2 Then
                    If WWxx1 < WWxx2 Then
                        Radio基準ＬＵ.Visible = True
                        Radio基準ＣＭ.Visible = True
                        Radio基準ＲＤ.Visible = True
                        If Kijunten <> 6 And Kijunten <> 8 Then
                            Kijunten = 6
                        End If
                    Else
                        Radio基準ＬＤ.Visible = True
                        Radio基準ＣＭ.Visible = True
                        Radio基準ＲＵ.Visible = True
                        If Kijunten <> 5 And Kijunten <> 7 Then
                            Kijunten = 5
                        End If
                    End If
                End If
                ' Because Kijunten was just forced into the visible set, the radio checked here is
                ' always a shown one. Only codes 1 to 8 are mapped in this branch.
                If Kijunten = 1 Then Radio基準ＣＵ.Checked = True
                If Kijunten = 2 Then Radio基準ＣＤ.Checked = True
                If Kijunten = 3 Then Radio基準ＬＭ.Checked = True
                If Kijunten = 4 Then Radio基準ＲＭ.Checked = True
                If Kijunten = 5 Then Radio基準ＲＵ.Checked = True
                If Kijunten = 6 Then Radio基準ＲＤ.Checked = True
                If Kijunten = 7 Then Radio基準ＬＤ.Checked = True
                If Kijunten = 8 Then Radio基準ＬＵ.Checked = True
                '2020/01/29
                If CadData(WWorkLine, 0) = 4 Then
                    Group壁番号.Visible = True
                Else
                    Group壁番号.Visible = False
                    If CadData(WWorkLine, 0) = 1 Then
                        Group接合部仕様.Visible = False
                        Group基礎仕様.Visible = False
                        Group制震金具.Visible = False
                    End If
                End If

            Else

                Group回転.Visible = True
                Group回転.Left = 6
                Group回転.Top = 366
                Me.Text = "耐力壁数値入力"
                Panel1.Visible = True
                Button設定.Text = "入　　力"
                Group基準座標.Text = "オフセット(mm)"
                ' Numeric entry has no existing line, so the endpoint globals are zeroed. Later
                ' code reading WWxx1 to WWyy2 then sees a zero-length segment rather than the
                ' previous selection.
                WWxx1 = 0
                WWxx2 = 0
                WWyy1 = 0
                WWyy2 = 0
                ' A stored spec index of 100 is treated as 0. KabeSiyobango then becomes the
                ' one-based form, like the value read from CadData field 9; for example, a stored
                ' 20 gives 21 and checks 壁複仕様A.
                If SutiNyurokuData(5) = 100 Then
                    SutiNyurokuData(5) = 0
                End If
                KabeSiyobango = Val(SutiNyurokuData(5)) + 1

                If SutiNyurokuData(5) = 0 Then Radio壁複仕様01.Checked = True
                If SutiNyurokuData(5) = 1 Then Radio壁複仕様02.Checked = True
                If SutiNyurokuData(5) = 2 Then Radio壁複仕様03.Checked = True
                If SutiNyurokuData(5) = 3 Then Radio壁複仕様04.Checked = True
                If SutiNyurokuData(5) = 4 Then Radio壁複仕様05.Checked = True
                If SutiNyurokuData(5) = 5 Then Radio壁複仕様06.Checked = True
                If SutiNyurokuData(5) = 6 Then Radio壁複仕様07.Checked = True
                If SutiNyurokuData(5) = 7 Then Radio壁複仕様08.Checked = True
                If SutiNyurokuData(5) = 8 Then Radio壁複仕様09.Checked = True
                If SutiNyurokuData(5) = 9 Then Radio壁複仕様10.Checked = True
                If SutiNyurokuData(5) = 10 Then Radio壁複仕様11.Checked = True
                If SutiNyurokuData(5) = 11 Then Radio壁複仕様12.Checked = True
                If SutiNyurokuData(5) = 12 Then Radio壁複仕様13.Checked = True
                If SutiNyurokuData(5) = 13 Then Radio壁複仕様14.Checked = True
                If SutiNyurokuData(5) = 14 Then Radio壁複仕様15.Checked = True
                If SutiNyurokuData(5) = 15 Then Radio壁複仕様16.Checked = True
                If SutiNyurokuData(5) = 16 Then Radio壁複仕様17.Checked = True
                If SutiNyurokuData(5) = 17 Then Radio壁複仕様18.Checked = True
                If SutiNyurokuData(5) = 18 Then Radio壁複仕様19.Checked = True
                If SutiNyurokuData(5) = 19 Then Radio壁複仕様20.Checked = True
                If SutiNyurokuData(5) = 20 Then Radio壁複仕様A.Checked = True
                If SutiNyurokuData(5) = 21 Then Radio壁複仕様B.Checked = True
                If SutiNyurokuData(5) = 22 Then Radio壁複仕様C.Checked = True
                If SutiNyurokuData(5) = 23 Then Radio壁複仕様D.Checked = True
                If SutiNyurokuData(5) = 24 Then Radio壁複仕様E.Checked = True
                If SutiNyurokuData(5) = 25 Then Radio壁複仕様F.Checked = True
                If SutiNyurokuData(5) = 26 Then Radio壁複仕様G.Checked = True
                If SutiNyurokuData(5) = 27 Then Radio壁複仕様H.Checked = True
                If SutiNyurokuData(5) = 28 Then Radio壁複仕様I.Checked = True
                If SutiNyurokuData(5) = 29 Then Radio壁複仕様J.Checked = True
                If SutiNyurokuData(5) = 30 Then Radio壁複仕様K.Checked = True
                If SutiNyurokuData(5) = 31 Then Radio壁複仕様L.Checked = True
                If SutiNyurokuData(5) = 32 Then Radio壁複仕様M.Checked = True
                If SutiNyurokuData(5) = 33 Then Radio壁複仕様N.Checked = True
                If SutiNyurokuData(5) = 34 Then Radio壁複仕様O.Checked = True
                If SutiNyurokuData(5) = 35 Then Radio壁複仕様P.Checked = True
                If SutiNyurokuData(5) = 36 Then Radio壁複仕様Q.Checked = True
                If SutiNyurokuData(5) = 37 Then Radio壁複仕様R.Checked = True
                If SutiNyurokuData(5) = 38 Then Radio壁複仕様S.Checked = True
                If SutiNyurokuData(5) = 39 Then Radio壁複仕様T.Checked = True

                ' SutiNyurokuData(0) chooses the direction: 0 is X and 1 is Y. Any other value
                ' leaves both direction radios as they were.
                If SutiNyurokuData(0) = 0 Then
                    RadioButtonＸ方向.Checked = True
                End If
                If SutiNyurokuData(0) = 1 Then
                    RadioButtonＹ方向.Checked = True
                End If

                TextＸ座標オフセット.Visible = False
                TextＹ座標オフセット.Visible = False

                ' A stored length of 0 falls back to twice GRID. For example, GRID = 455 shows
                ' "910.0". A non-zero stored length is shown with one decimal.
                If SutiNyurokuData(3) = 0 Then
                    TextＸ方向長.Text = Format(GRID * 2, "0.0")
                Else
                    TextＸ方向長.Text = Format(SutiNyurokuData(3), "0.0")
                End If
                If SutiNyurokuData(4) = 0 Then
                    TextＹ方向長.Text = Format(GRID * 2, "0.0")
                Else
                    TextＹ方向長.Text = Format(SutiNyurokuData(4), "0.0")
                End If

                TextＸ方向増減.Text = Format(SutiNyurokuData(21), "0.0")
                TextＹ方向増減.Text = Format(SutiNyurokuData(22), "0.0")

                Text回転角度.Text = HooiKaiten
                ' The centre reference point cannot be chosen in numeric entry, so it is disabled
                ' and greyed.
                Radio基準ＣＭ.Enabled = False
                Radio基準ＣＭ.BackColor = Color.DarkGray

                ' The direction picks which saved reference points apply, using the snapshot
                ' Dfkijunten. For X only 3 (LM) or 4 (RM) is checked, and for Y only 1 (CU) or 2
                ' (CD). Any other code leaves no reference radio checked.
                If RadioButtonＸ方向.Checked = True Then

                    If Dfkijunten = 3 Or Dfkijunten = 4 Then
                        If Dfkijunten = 3 Then Radio基準ＬＭ.Checked = True
                        If Dfkijunten = 4 Then Radio基準ＲＭ.Checked = True
                    End If
                ElseIf RadioButtonＹ方向.Checked = True Then
                    If Dfkijunten = 1 Then Radio基準ＣＵ.Checked = True
                    If Dfkijunten = 2 Then Radio基準ＣＤ.Checked = True
                End If
                Button7.Enabled = False
                Label4.Enabled = False

                Group筋かい方向.Visible = False

                ' The default joint spec comes from WWSetugoNo, indexed 1 for TaiShindan 1 and
                ' Kaisu for TaiShindan 2. Values 1 to 4 map to the four 接仕変 radios.
                If TaiShindan = 1 Then
                    If WWSetugoNo(1) = 1 Then Radio接仕変1.Checked = True
                    If WWSetugoNo(1) = 2 Then Radio接仕変2.Checked = True
                    If WWSetugoNo(1) = 3 Then Radio接仕変3.Checked = True
                    If WWSetugoNo(1) = 4 Then Radio接仕変4.Checked = True
                ElseIf TaiShindan = 2 Then
                    If WWSetugoNo(Kaisu) = 1 Then Radio接仕変1.Checked = True
                    If WWSetugoNo(Kaisu) = 2 Then Radio接仕変2.Checked = True
                    If WWSetugoNo(Kaisu) = 3 Then Radio接仕変3.Checked = True
                    If WWSetugoNo(Kaisu) = 4 Then Radio接仕変4.Checked = True
                End If

                Radio劣変1.Checked = True
                Radio開口幅1.Checked = True

                If KisoBunRui = 1 Then Radio基仕変1.Checked = True
                If KisoBunRui = 2 Then Radio基仕変2.Checked = True
                If KisoBunRui = 3 Then Radio基仕変3.Checked = True

                TextＸ座標オフセット.Visible = False
                TextＹ座標オフセット.Visible = False

                ' The TaiShindan 2 numeric form is 615 px tall. The rotation group sits below the
                ' height groups and ListBox7 is anchored under the rotation group.
                If TaiShindan = 2 Then

                    Me.Width = 360
                    Me.Height = 615 '2012/05/02 残留 590

                    Group劣化程度.Left = 136
                    Group劣化程度.Top = 287

                    Group開口低減.Left = 6
                    Group開口低減.Top = 364

                    Group回転.Left = 6
                    Group回転.Top = 474

                    Group壁内法高.Left = 3
                    Group壁内法高.Top = 427
                    Group外面材要素高.Left = 119
                    Group外面材要素高.Top = 427
                    Group内面材要素高.Left = 235
                    Group内面材要素高.Top = 427

                    ListBox7.Top = Group回転.Top + Group回転.Height + 7
                    ListBox7.Left = 5
                    ListBox7.Visible = True

                    Button終了.Left = 19
                    Button終了.Top = 331
                    Button設定.Left = 19
                    Button設定.Top = 303

                    Group劣化程度.Visible = True
                    If TaiShindanKOHO = 2 Then
                        Group開口低減.Visible = False
                    Else
                        Group開口低減.Visible = True
                    End If

                    Group壁内法高.Visible = True
                    Group外面材要素高.Visible = True
                    Group内面材要素高.Visible = True
                    Group回転.Visible = True

                    ' A stored inner wall height of 0 falls back to UtinoriKabeTaka for the
                    ' current Kaisu. Both cases are shown with three decimals.
                    If Val(SutiNyurokuData(26)) = 0 Then '壁内法高
                        Text壁内法高.Text = Format(UtinoriKabeTaka(Kaisu), "0.000")
                    Else
                        Text壁内法高.Text = Format(Val(SutiNyurokuData(26)), "0.000")
                    End If

                    ' The outer and inner element heights are shown only when positive. Otherwise
                    ' the box is left empty rather than showing "0.000".
                    If Val(SutiNyurokuData(27)) > 0 Then '外面材要素高
                        Text外面材要素高.Text = Format(Val(SutiNyurokuData(27)), "0.000")
                    Else
                        Text外面材要素高.Text = ""
                    End If

                    If Val(SutiNyurokuData(28)) > 0 Then '内面材要素高
                        Text内面材要素高.Text = Format(Val(SutiNyurokuData(28)), "0.000")
                    Else
                        Text内面材要素高.Text = ""
                    End If

                    ' Slots 25, 23 and 24 hold flags for the three retrofit check boxes. Only the
                    ' value 1 ticks a box.
                    If Val(SutiNyurokuData(25)) = 1 Then
                        Check劣変改修.Checked = True
                    Else
                        Check劣変改修.Checked = False
                    End If
                    If Val(SutiNyurokuData(23)) = 1 Then
                        Check接仕変改修.Checked = True
                    Else
                        Check接仕変改修.Checked = False
                    End If
                    If Val(SutiNyurokuData(24)) = 1 Then
                        Check基仕変改修.Checked = True
                    Else
                        Check基仕変改修.Checked = False
                    End If

                Else
                    ' For any TaiShindan other than 2 the numeric form is 535 px tall. The buttons
                    ' go under the rotation group and ListBox7 is anchored 7 px below them.
                    Me.Width = 360
                    Me.Height = 535 '2013/08/06 残留 510

                    Group開口低減.Left = 6
                    Group開口低減.Top = 303

                    Group回転.Left = 6
                    Group回転.Top = 366

                    Button設定.Left = 56
                    Button設定.Top = 413
                    Button終了.Left = 190
                    Button終了.Top = 413

                    ListBox7.Top = Button設定.Top + Button設定.Height + 7
                    ListBox7.Left = 5
                    ListBox7.Visible = True

                    '2013/09/02
                    If TaiShindanKOHO = 2 Then
                        Group開口低減.Visible = False
                    Else
                        Group開口低減.Visible = True
                    End If

                    Group回転.Visible = True

                End If
            End If
            ' Every non-112 wall path ends here. Both groups are hidden so they cannot show
            ' through from an earlier layout of this form.
            Group部屋名.Visible = False '2013/08/06
            Group物置高.Visible = False '2013/08/06
            Exit Sub

        End If

        ' WorkSentakuSyile = 0 uses KoFormSettei row 0 and a fixed 363×340 form. Position falls
        ' back and is checked against the screen in the same way as the other branches.
        If WorkSentakuSyile = 0 Then

            If KoFormSettei(0, 0) = 0 Then
                Me.Left = maincad.Left + 30
            Else
                Me.Left = KoFormSettei(0, 0)
            End If
            If KoFormSettei(0, 1) = 0 Then
                Me.Top = maincad.Top + 30
            Else
                Me.Top = KoFormSettei(0, 1)
            End If

            Me.Width = 363
            Me.Height = 340
            If HyojiGamenW < Me.Width + Me.Left Or HyojiGamenH < Me.Height + Me.Top Or Me.Left < 0 Or Me.Top < 0 Then
                KoFormSettei(0, 0) = 0
                Me.Left = maincad.Left + 30
                KoFormSettei(0, 1) = 0
                Me.Top = maincad.Top + 30
            End If

            Button設定.Left = 56
            Button設定.Top = 267
            Button終了.Left = 190
            Button終了.Top = 267

            Group床属性.Left = 6
            Group床属性.Top = 184

            Group部屋名.Left = 6
            Group部屋名.Top = 97

            Group基準点.Visible = True
            Group大きさ.Visible = True
            Group基準座標.Visible = True
            Group部屋名.Visible = True
            Group床属性.Visible = True
            Button計算.Visible = True
            ' When Kaisu is 1 the floor-attribute group stays visible but cannot be changed.
            If Kaisu = 1 Then
                Group床属性.Enabled = False
            End If
            ' YukaZokuSei 1 checks 面積考慮有重心考慮無 and 2 checks 面積重心考慮無. Any other value, including 0,
            ' checks 面積重心考慮有.
            If YukaZokuSei = 1 Then
                Radio面積考慮有重心考慮無.Checked = True
            ElseIf YukaZokuSei = 1 Or YukaZokuSei = 2 Then
                Radio面積重心考慮無.Checked = True
            Else
                Radio面積重心考慮有.Checked = True
            End If

            ' The room-name combo is owner-drawn with a fixed 15 px item height, and
            ' maincad's Combo壁仕設新_DrawItem paints each item.
            Combo部屋名.DrawMode = DrawMode.OwnerDrawFixed
            Combo部屋名.ItemHeight = 15
            AddHandler Combo部屋名.DrawItem, AddressOf maincad.Combo壁仕設新_DrawItem
            Combo部屋名.Items.Clear()
            ' Dir returns an empty string when 室名一覧.DAT is missing in KihonFolder. In that case
            ' the room list stays empty and nothing is opened.
            If Dir(KihonFolder & "\" & "室名一覧.DAT") = "" Then

            Else
                ' Err is cleared just before FileOpen so that, under Resume Next, a non-zero
                ' Err.Number means the open failed and reading is skipped. A failed LineInput also
                ' ends the loop. FileClose runs either way.
                fileNO = FreeFile()
                Err.Clear()
                FileOpen(fileNO, KihonFolder & "\" & "室名一覧.DAT", OpenMode.Input)
                If Err.Number = 0 Then
                    Do Until EOF(fileNO)
                        Combo部屋名.Items.Add(LineInput(fileNO)) 'リストを読込む
                        If Err.Number <> 0 Then Exit Do
                    Loop
                End If
                FileClose(fileNO)
            End If
            ' Situmei is put in the text part of the combo even when it is not one of the loaded
            ' lines.
            Combo部屋名.Text = Situmei
            ' Adding 3 maps the stored value onto RadioButton9 to RadioButton13. For example, 0
            ' gives 3 and checks RadioButton9, and 4 gives 7 and checks RadioButton13. Values
            ' outside 0 to 4 leave all five unchecked.
            If SutiNyurokuData(16) + 3 = 3 Then RadioButton9.Checked = True
            If SutiNyurokuData(16) + 3 = 4 Then RadioButton10.Checked = True
            If SutiNyurokuData(16) + 3 = 5 Then RadioButton11.Checked = True
            If SutiNyurokuData(16) + 3 = 6 Then RadioButton12.Checked = True
            If SutiNyurokuData(16) + 3 = 7 Then RadioButton13.Checked = True
            ' YukaHojosenChk is True only when the selected row's type code is 1.
            If CadData(WWorkLine, 0) = 1 Then
                YukaHojosenChk = True
            Else
                YukaHojosenChk = False
            End If
            '床数値入力のみ2020/03/25
            If WorkStyle = 35 Then
                ' Floor numeric entry widens the form to 416×380 to make room for the rotation,
                ' room-type and tatami groups. It zeroes the endpoint globals and fills lengths
                ' and name from SutiNyurokuData slots 7, 8 and 9.
                Me.Width = 416
                Me.Height = 380

                Group回転.Visible = True
                Group回転.Left = 6
                Group回転.Top = 261
                Group部屋種類.Visible = True
                Group部屋種類.Left = 255
                Group部屋種類.Top = 184
                Group帖数.Visible = True
                Group帖数.Left = 354
                Group帖数.Top = 6

                Button設定.Top = 311
                Button終了.Top = 311

                Me.Text = "床数値入力"
                Button設定.Text = "入　　力"
                Group基準座標.Text = "オフセット(mm)"
                Combo部屋名.Text = SutiNyurokuData(9)
                WWxx1 = 0
                WWxx2 = 0
                WWyy1 = 0
                WWyy2 = 0
                TextＸ座標オフセット.Visible = False
                TextＹ座標オフセット.Visible = False

                TextＸ方向長.Text = Format(SutiNyurokuData(7), "0.0")
                TextＹ方向長.Text = Format(SutiNyurokuData(8), "0.0")

                TextＸ方向増減.Text = Format(SutiNyurokuData(21), "0.0")
                TextＹ方向増減.Text = Format(SutiNyurokuData(22), "0.0")
                Text回転角度.Text = HooiKaiten

                ' TatamiMai 0 to 13 maps onto the fourteen 帖数 radios in order. Any other value
                ' leaves them all unchecked.
                If TatamiMai = 0 Then Radio帖数直.Checked = True
                If TatamiMai = 1 Then Radio帖数05.Checked = True
                If TatamiMai = 2 Then Radio帖数1v.Checked = True
                If TatamiMai = 3 Then Radio帖数1h.Checked = True
                If TatamiMai = 4 Then Radio帖数2.Checked = True
                If TatamiMai = 5 Then Radio帖数3v.Checked = True
                If TatamiMai = 6 Then Radio帖数3h.Checked = True
                If TatamiMai = 7 Then Radio帖数45.Checked = True
                If TatamiMai = 8 Then Radio帖数6v.Checked = True
                If TatamiMai = 9 Then Radio帖数6h.Checked = True
                If TatamiMai = 10 Then Radio帖数8.Checked = True
                If TatamiMai = 11 Then Radio帖数10v.Checked = True
                If TatamiMai = 12 Then Radio帖数10h.Checked = True
                If TatamiMai = 13 Then Radio帖数125.Checked = True

                ' The diagonal-axis controls are disabled because floor entry uses only X and Y
                ' lengths.
                Text斜め軸長.Enabled = False
                Text斜め軸増減.Enabled = False
                Button7.Enabled = False
                Label4.Enabled = False
                Button3.Enabled = False
                Button6.Enabled = False

            End If
            ' For floors all nine reference points stay visible, so any Kijunten from 0 to 8,
            ' including 0 for the centre, checks its radio.
            If Kijunten = 8 Then Radio基準ＬＵ.Checked = True
            If Kijunten = 3 Then Radio基準ＬＭ.Checked = True
            If Kijunten = 7 Then Radio基準ＬＤ.Checked = True
            If Kijunten = 1 Then Radio基準ＣＵ.Checked = True
            If Kijunten = 0 Then Radio基準ＣＭ.Checked = True
            If Kijunten = 2 Then Radio基準ＣＤ.Checked = True
            If Kijunten = 5 Then Radio基準ＲＵ.Checked = True
            If Kijunten = 4 Then Radio基準ＲＭ.Checked = True
            If Kijunten = 6 Then Radio基準ＲＤ.Checked = True
            Exit Sub

        ElseIf WorkSentakuSyile = 2 And WorkStyle = 6 Then
            If KoFormSettei(5, 0) = 0 Then
                Me.Left = maincad.Left + 30
            Else
                Me.Left = KoFormSettei(5, 0)
            End If
            If KoFormSettei(5, 1) = 0 Then
                Me.Top = maincad.Top + 30
            Else
                Me.Top = KoFormSettei(5, 1)
            End If
            '2020/03/18
            Me.Text = "任意軸名付加"
            Group通芯名.Visible = True
            Group通芯名.Top = 6
            Group通芯名.Left = 6
            Me.Width = 291
            Me.Height = 159
            If HyojiGamenW < Me.Width + Me.Left Or HyojiGamenH < Me.Height + Me.Top Or Me.Left < 0 Or Me.Top < 0 Then
                KoFormSettei(5, 0) = 0
                Me.Left = maincad.Left + 30
                KoFormSettei(5, 1) = 0
                Me.Top = maincad.Top + 30
            End If
            Button設定.Left = 26
            Button設定.Top = 97
            Button終了.Left = 149
            Button終了.Top = 97

            Exit Sub

        ElseIf WorkSentakuSyile = 3 Then

            ' WorkSentakuSyile = 3 uses KoFormSettei row 2 and shows the base-coordinate,
            ' hanging/waist-wall and independent-column groups side by side.
            If KoFormSettei(2, 0) = 0 Then
                Me.Left = maincad.Left + 30
            Else
                Me.Left = KoFormSettei(2, 0)
            End If
            If KoFormSettei(2, 1) = 0 Then
                Me.Top = maincad.Top + 30
            Else
                Me.Top = KoFormSettei(2, 1)
            End If

            Group基準座標.Left = 6
            Group基準座標.Top = 6
            Group垂腰壁.Left = 6
            Group垂腰壁.Top = 101

            Group独立柱.Left = 244
            Group独立柱.Top = 6

            Group独立柱.Visible = True
            Group垂腰壁.Visible = True
            Group基準座標.Visible = True
            Group垂腰壁X.Visible = True
            Group垂腰壁Y.Visible = True

            Group基準座標.Text = "基準点(mm)    　    ｵﾌｾｯﾄ"
            Button計算.Visible = True
            ' The calculate button's right edge is set 20 px past the base-coordinate group's
            ' right edge. For example, Left 6, Width 230 and a button 75 px wide give Left = 181.
            Button計算.Left = Group基準座標.Left + Group基準座標.Width - Button計算.Width + 20
            If TaiShindan = 1 Then

                Me.Width = 510
                Me.Height = 350

                If HyojiGamenW < Me.Width + Me.Left Or HyojiGamenH < Me.Height + Me.Top Or Me.Left < 0 Or Me.Top < 0 Then
                    KoFormSettei(2, 0) = 0
                    Me.Left = maincad.Left + 30
                    KoFormSettei(2, 1) = 0
                    Me.Top = maincad.Top + 30
                End If
                Button設定.Left = 6
                Button設定.Top = 281
                Button終了.Left = 120
                Button終了.Top = 281
                ' For TaiShindanKOHO 1 or 3 the independent-column group is disabled. The X and Y
                ' hanging-wall type is forced to option 3, with options 1 and 2 disabled.
                If TaiShindanKOHO = 1 Or TaiShindanKOHO = 3 Then
                    Group独立柱.Enabled = False
                    Radio垂腰壁X1.Enabled = False
                    Radio垂腰壁X2.Enabled = False
                    Radio垂腰壁X3.Checked = True
                    Radio垂腰壁Y1.Enabled = False
                    Radio垂腰壁Y2.Enabled = False
                    Radio垂腰壁Y3.Checked = True
                Else
                    Group独立柱.Enabled = True
                End If
            Else
                Me.Width = 510
                Me.Height = 375

                If HyojiGamenW < Me.Width + Me.Left Or HyojiGamenH < Me.Height + Me.Top Or Me.Left < 0 Or Me.Top < 0 Then
                    KoFormSettei(2, 0) = 0
                    Me.Left = maincad.Left + 30
                    KoFormSettei(2, 1) = 0
                    Me.Top = maincad.Top + 30
                End If

                Group劣化程度.Left = 6
                Group劣化程度.Top = 217
                Button設定.Left = 6
                Button設定.Top = 306
                Button終了.Left = 120
                Button終了.Top = 306

                Group劣化程度.Visible = True

                ' TaiShindan 2 adds the deterioration group under the others, and hides it again
                ' for TaiShindanKOHO 1 or 3.
                If TaiShindanKOHO = 1 Or TaiShindanKOHO = 3 Then
                    Group独立柱.Enabled = False
                    Radio垂腰壁X1.Enabled = False
                    Radio垂腰壁X2.Enabled = False
                    Radio垂腰壁X3.Checked = True
                    Radio垂腰壁Y1.Enabled = False
                    Radio垂腰壁Y2.Enabled = False
                    Radio垂腰壁Y3.Checked = True
                    Group劣化程度.Visible = False
                End If
            End If

            ' This element is a single point, so Work holds only WWxx1 and WWyy1, with the second
            ' coordinates zeroed. The same start point is shown in the base boxes.
            Work(0) = WWxx1
            Work(1) = 0
            Work(2) = WWyy1
            Work(3) = 0
            TextＸ座標基準.Text = Format(WWxx1, "0.0")
            TextＹ座標基準.Text = Format(WWyy1, "0.0")

            ' Field 9 holds a one-based column-size code from 1 to 6, mapped to the six 柱小径
            ' radios.
            If Val(CadData(WWorkLine, 9)) - 1 = 0 Then Radio柱小径1.Checked = True
            If Val(CadData(WWorkLine, 9)) - 1 = 1 Then Radio柱小径2.Checked = True
            If Val(CadData(WWorkLine, 9)) - 1 = 2 Then Radio柱小径3.Checked = True
            If Val(CadData(WWorkLine, 9)) - 1 = 3 Then Radio柱小径4.Checked = True
            If Val(CadData(WWorkLine, 9)) - 1 = 4 Then Radio柱小径5.Checked = True
            If Val(CadData(WWorkLine, 9)) - 1 = 5 Then Radio柱小径6.Checked = True

            If TaiShindan = 2 Then
                ' Material (field 10, codes 1 to 3) is used only for TaiShindan 2. Otherwise its
                ' group is disabled and all three radios are cleared.
                If Val(CadData(WWorkLine, 10)) - 1 = 0 Then Radio柱材質1.Checked = True
                If Val(CadData(WWorkLine, 10)) - 1 = 1 Then Radio柱材質2.Checked = True
                If Val(CadData(WWorkLine, 10)) - 1 = 2 Then Radio柱材質3.Checked = True

            Else
                GroupBox9.Enabled = False
                Radio柱材質1.Checked = False
                Radio柱材質2.Checked = False
                Radio柱材質3.Checked = False
            End If

            'DATA33
            If Val(CadData(WWorkLine, 11)) = 1 Then Radio劣変1.Checked = True
            ' Field 11 holds the deterioration level from 1 to 3.
            If Val(CadData(WWorkLine, 11)) = 2 Then Radio劣変2.Checked = True
            If Val(CadData(WWorkLine, 11)) = 3 Then Radio劣変3.Checked = True

            ' Field 15 sets the X hanging-wall type: 1, 2, or 0 for option 3. This runs after the
            ' TaiShindanKOHO block, so the stored value decides which radio ends up checked.
            If Val(CadData(WWorkLine, 15)) = 1 Then Radio垂腰壁X1.Checked = True
            If Val(CadData(WWorkLine, 15)) = 2 Then Radio垂腰壁X2.Checked = True
            If Val(CadData(WWorkLine, 15)) = 0 Then Radio垂腰壁X3.Checked = True

            ' A thickness code of 0 in field 17 disables all six thickness radios. The thickness
            ' group itself stays usable only when the X type is not option 3. Codes 1 to 6 enable
            ' the group and check the matching radio.
            If Val(CadData(WWorkLine, 17)) = 0 Then
                Radio垂壁厚X1.Enabled = False
                Radio垂壁厚X2.Enabled = False
                Radio垂壁厚X3.Enabled = False
                Radio垂壁厚X4.Enabled = False
                Radio垂壁厚X5.Enabled = False
                Radio垂壁厚X6.Enabled = False

                If Radio垂腰壁X3.Checked = True Then
                    Group垂壁Ｘ.Enabled = False
                Else
                    Group垂壁Ｘ.Enabled = True
                End If
            Else
                Group垂壁Ｘ.Enabled = True
                If Val(CadData(WWorkLine, 17)) = 1 Then Radio垂壁厚X1.Checked = True
                If Val(CadData(WWorkLine, 17)) = 2 Then Radio垂壁厚X2.Checked = True
                If Val(CadData(WWorkLine, 17)) = 3 Then Radio垂壁厚X3.Checked = True
                If Val(CadData(WWorkLine, 17)) = 4 Then Radio垂壁厚X4.Checked = True
                If Val(CadData(WWorkLine, 17)) = 5 Then Radio垂壁厚X5.Checked = True
                If Val(CadData(WWorkLine, 17)) = 6 Then Radio垂壁厚X6.Checked = True
            End If

            ' Field 16 holds the X length code and follows the same rule: 0 disables both radios,
            ' and 1 or 2 enables the group and checks one.
            If Val(CadData(WWorkLine, 16)) = 0 Then
                Radio垂壁LX1.Enabled = False
                Radio垂壁LX2.Enabled = False
                If Radio垂腰壁X3.Checked = True Then
                    Group垂壁ＸＬ.Enabled = False
                Else
                    Group垂壁ＸＬ.Enabled = True
                End If
            Else
                Group垂壁ＸＬ.Enabled = True
                If Val(CadData(WWorkLine, 16)) = 1 Then Radio垂壁LX1.Checked = True
                If Val(CadData(WWorkLine, 16)) = 2 Then Radio垂壁LX2.Checked = True
            End If

            ' Fields 22, 24 and 23 repeat the X logic for the Y side: type, thickness and length.
            If Val(CadData(WWorkLine, 22)) = 1 Then Radio垂腰壁Y1.Checked = True
            If Val(CadData(WWorkLine, 22)) = 2 Then Radio垂腰壁Y2.Checked = True
            If Val(CadData(WWorkLine, 22)) = 0 Then Radio垂腰壁Y3.Checked = True

            If Val(CadData(WWorkLine, 24)) = 0 Then
                Radio垂壁厚Y1.Enabled = False
                Radio垂壁厚Y2.Enabled = False
                Radio垂壁厚Y3.Enabled = False
                Radio垂壁厚Y4.Enabled = False
                Radio垂壁厚Y5.Enabled = False
                Radio垂壁厚Y6.Enabled = False

                If Radio垂腰壁Y3.Checked = True Then
                    Group垂壁Ｙ.Enabled = False
                Else
                    Group垂壁Ｙ.Enabled = True
                End If
            Else
                Group垂壁Ｙ.Enabled = True
                If Val(CadData(WWorkLine, 24)) = 1 Then Radio垂壁厚Y1.Checked = True
                If Val(CadData(WWorkLine, 24)) = 2 Then Radio垂壁厚Y2.Checked = True
                If Val(CadData(WWorkLine, 24)) = 3 Then Radio垂壁厚Y3.Checked = True
                If Val(CadData(WWorkLine, 24)) = 4 Then Radio垂壁厚Y4.Checked = True
                If Val(CadData(WWorkLine, 24)) = 5 Then Radio垂壁厚Y5.Checked = True
                If Val(CadData(WWorkLine, 24)) = 6 Then Radio垂壁厚Y6.Checked = True
            End If
            If Val(CadData(WWorkLine, 23)) = 0 Then
                Radio垂壁LY1.Enabled = False
                Radio垂壁LY2.Enabled = False
                If Radio垂腰壁Y3.Checked = True Then
                    Group垂壁ＹＬ.Enabled = False
                Else
                    Group垂壁ＹＬ.Enabled = True
                End If
            Else
                Group垂壁ＹＬ.Enabled = True
                If Val(CadData(WWorkLine, 23)) = 1 Then Radio垂壁LY1.Checked = True
                If Val(CadData(WWorkLine, 23)) = 2 Then Radio垂壁LY2.Checked = True
            End If

            ' Focus moves to the base-coordinate group so keyboard input starts there.
            Group基準座標.Select()
            Exit Sub

        ElseIf WorkSentakuSyile = 4 Then

            ' WorkSentakuSyile = 4 uses KoFormSettei row 3 and a 363×250 form. All nine reference
            ' radios start hidden and the diagonal controls are disabled.
            If KoFormSettei(3, 0) = 0 Then
                Me.Left = maincad.Left + 30
            Else
                Me.Left = KoFormSettei(3, 0)
            End If
            If KoFormSettei(3, 1) = 0 Then
                Me.Top = maincad.Top + 30
            Else
                Me.Top = KoFormSettei(3, 1)
            End If
            Me.Width = 363
            Me.Height = 250
            If HyojiGamenW < Me.Width + Me.Left Or HyojiGamenH < Me.Height + Me.Top Or Me.Left < 0 Or Me.Top < 0 Then
                KoFormSettei(3, 0) = 0
                Me.Left = maincad.Left + 30
                KoFormSettei(3, 1) = 0
                Me.Top = maincad.Top + 30
            End If
            Button設定.Left = 56
            Button設定.Top = 186
            Button終了.Left = 190
            Button終了.Top = 186

            Group基準点.Visible = True
            Group大きさ.Visible = True
            Group基準座標.Visible = True
            Button計算.Visible = True

            Radio基準ＬＵ.Visible = False
            Radio基準ＬＭ.Visible = False
            Radio基準ＬＤ.Visible = False
            Radio基準ＣＵ.Visible = False
            Radio基準ＣＭ.Visible = False
            Radio基準ＣＤ.Visible = False
            Radio基準ＲＵ.Visible = False
            Radio基準ＲＭ.Visible = False
            Radio基準ＲＤ.Visible = False

            Text斜め軸長.Enabled = False
            Text斜め軸増減.Enabled = False
            Button3.Enabled = False
            Button6.Enabled = False
            Button7.Enabled = False
            Label4.Enabled = False

            ' Only axis-aligned lines are handled. A vertical line (equal X) allows only Y length
            ' and increment edits with CU/CM/CD, and forces Kijunten to 1 or 2. A horizontal line
            ' allows only X edits with LM/CM/RM, and forces Kijunten to 3 or 4. For a diagonal
            ' line no reference radio is shown and Kijunten is kept as it is.
            If WWxx1 = WWxx2 Then
                Radio基準ＣＵ.Visible = True
                Radio基準ＣＭ.Visible = True
                Radio基準ＣＤ.Visible = True
                TextＸ方向長.Enabled = False
                TextＹ方向長.Enabled = True
                TextＸ方向増減.Enabled = False
                TextＸ方向増減.Text = "0.0"
                TextＹ方向増減.Enabled = True
                TextＹ方向増減.Text = "0.0"

                Button1.Enabled = False
                Button4.Enabled = False
                Button2.Enabled = True
                Button5.Enabled = True

                If Kijunten <> 1 And Kijunten <> 2 Then
                    Kijunten = 1
                End If
            ElseIf WWyy1 = WWyy2 Then

                Radio基準ＬＭ.Visible = True
                Radio基準ＣＭ.Visible = True
                Radio基準ＲＭ.Visible = True
                TextＸ方向長.Enabled = True
                TextＹ方向長.Enabled = False
                TextＸ方向増減.Enabled = True
                TextＸ方向増減.Text = "0.0"
                TextＹ方向増減.Enabled = False
                TextＹ方向増減.Text = "0.0"

                Button1.Enabled = True
                Button4.Enabled = True
                Button2.Enabled = False
                Button5.Enabled = False

                If Kijunten <> 3 And Kijunten <> 4 Then
                    Kijunten = 3
                End If
            End If


            If Kijunten = 8 Then Radio基準ＬＵ.Checked = True '8:基準点左上
            If Kijunten = 3 Then Radio基準ＬＭ.Checked = True '3:基準点左中
            If Kijunten = 7 Then Radio基準ＬＤ.Checked = True '7:基準点左下
            If Kijunten = 1 Then Radio基準ＣＵ.Checked = True '1:基準点中上
            If Kijunten = 0 Then Radio基準ＣＭ.Checked = True '0:基準点中点
            If Kijunten = 2 Then Radio基準ＣＤ.Checked = True '2:基準点中下
            If Kijunten = 5 Then Radio基準ＲＵ.Checked = True '5:基準点右上
            If Kijunten = 4 Then Radio基準ＲＭ.Checked = True '4:基準点右中
            If Kijunten = 6 Then Radio基準ＲＤ.Checked = True '6:基準点右下
            ' Both endpoints are kept in Work for use after loading.
            Work(0) = WWxx1
            Work(1) = WWxx2
            Work(2) = WWyy1
            Work(3) = WWyy2
            Exit Sub

        ElseIf WorkSentakuSyile = 6 Then

            ' WorkSentakuSyile = 6 uses KoFormSettei row 4 and adds the storage-height group under
            ' the core groups.
            If KoFormSettei(4, 0) = 0 Then
                Me.Left = maincad.Left + 30
            Else
                Me.Left = KoFormSettei(4, 0)
            End If
            If KoFormSettei(4, 1) = 0 Then
                Me.Top = maincad.Top + 30
            Else
                Me.Top = KoFormSettei(4, 1)
            End If
            Group基準点.Visible = True
            Group大きさ.Visible = True
            Group基準座標.Visible = True
            Button計算.Visible = True
            Group物置高.Visible = True
            Group物置高.Left = 6
            Group物置高.Top = 97

            Text斜め軸長.Enabled = False
            Text斜め軸増減.Enabled = False
            Button3.Enabled = False
            Button6.Enabled = False
            Button7.Enabled = False
            Label4.Enabled = False

            If WorkStyle <> 35 Then
                ' Work must be filled before ZahyoSantei is called. When KaitenChk is True all
                ' four entries are zero; otherwise they are the line endpoints.
                If KaitenChk = True Then
                    Work(0) = 0
                    Work(1) = 0
                    Work(2) = 0
                    Work(3) = 0
                Else
                    Work(0) = WWxx1
                    Work(1) = WWxx2
                    Work(2) = WWyy1
                    Work(3) = WWyy2
                End If
                ZahyoSantei()
                Combo部屋名.Text = Situmei
                Me.Width = 363
                Me.Height = 255
                If HyojiGamenW < Me.Width + Me.Left Or HyojiGamenH < Me.Height + Me.Top Or Me.Left < 0 Or Me.Top < 0 Then
                    KoFormSettei(4, 0) = 0
                    Me.Left = maincad.Left + 30
                    KoFormSettei(4, 1) = 0
                    Me.Top = maincad.Top + 30
                End If
                Button設定.Left = 56
                Button設定.Top = 186
                Button終了.Left = 190
                Button終了.Top = 186

            Else
                ' With WorkStyle 35 the form becomes a 416×300 numeric-entry dialog with rotation
                ' and tatami groups. Lengths come from SutiNyurokuData slots 10 and 11, and the
                ' endpoint globals are zeroed.
                Me.Width = 416
                Me.Height = 300
                If HyojiGamenW < Me.Width + Me.Left Or HyojiGamenH < Me.Height + Me.Top Or Me.Left < 0 Or Me.Top < 0 Then
                    KoFormSettei(4, 0) = 0
                    Me.Left = maincad.Left + 30
                    KoFormSettei(4, 1) = 0
                    Me.Top = maincad.Top + 30
                End If
                Button設定.Left = 56
                Button設定.Top = 231
                Button終了.Left = 190
                Button終了.Top = 231

                Group回転.Visible = True
                Group回転.Left = 6
                Group回転.Top = 184
                Group帖数.Visible = True
                Group帖数.Left = 354
                Group帖数.Top = 6

                Text回転角度.Text = HooiKaiten

                Me.Text = "小屋裏数値入力"
                Button設定.Text = "入　　力"
                Group基準座標.Text = "オフセット(mm)"
                Combo部屋名.Text = ""
                WWxx1 = 0
                WWxx2 = 0
                WWyy1 = 0
                WWyy2 = 0
                TextＸ座標オフセット.Visible = False
                TextＹ座標オフセット.Visible = False

                TextＸ方向長.Text = Format(SutiNyurokuData(10), "0.0")
                TextＹ方向長.Text = Format(SutiNyurokuData(11), "0.0")

                TextＸ方向増減.Text = Format(SutiNyurokuData(21), "0.0")
                TextＹ方向増減.Text = Format(SutiNyurokuData(22), "0.0")

                If TatamiMai = 0 Then Radio帖数直.Checked = True
                If TatamiMai = 1 Then Radio帖数05.Checked = True
                If TatamiMai = 2 Then Radio帖数1v.Checked = True
                If TatamiMai = 3 Then Radio帖数1h.Checked = True
                If TatamiMai = 4 Then Radio帖数2.Checked = True
                If TatamiMai = 5 Then Radio帖数3v.Checked = True
                If TatamiMai = 6 Then Radio帖数3h.Checked = True
                If TatamiMai = 7 Then Radio帖数45.Checked = True
                If TatamiMai = 8 Then Radio帖数6v.Checked = True
                If TatamiMai = 9 Then Radio帖数6h.Checked = True
                If TatamiMai = 10 Then Radio帖数8.Checked = True
                If TatamiMai = 11 Then Radio帖数10v.Checked = True
                If TatamiMai = 12 Then Radio帖数10h.Checked = True
                If TatamiMai = 13 Then Radio帖数125.Checked = True

                If Kijunten = 8 Then Radio基準ＬＵ.Checked = True '8:基準点左上
                If Kijunten = 3 Then Radio基準ＬＭ.Checked = True '3:基準点左中
                If Kijunten = 7 Then Radio基準ＬＤ.Checked = True '7:基準点左下
                If Kijunten = 1 Then Radio基準ＣＵ.Checked = True '1:基準点中上
                If Kijunten = 0 Then Radio基準ＣＭ.Checked = True '0:基準点中点
                If Kijunten = 2 Then Radio基準ＣＤ.Checked = True '2:基準点中下
                If Kijunten = 5 Then Radio基準ＲＵ.Checked = True '5:基準点右上
                If Kijunten = 4 Then Radio基準ＲＭ.Checked = True '4:基準点右中
                If Kijunten = 6 Then Radio基準ＲＤ.Checked = True '6:基準点右下
            End If
            ' This mapping runs for both WorkStyle cases, so the non-35 path also gets its
            ' reference radio checked.
            If Kijunten = 8 Then Radio基準ＬＵ.Checked = True '8:基準点左上
            If Kijunten = 3 Then Radio基準ＬＭ.Checked = True '3:基準点左中
            If Kijunten = 7 Then Radio基準ＬＤ.Checked = True '7:基準点左下
            If Kijunten = 1 Then Radio基準ＣＵ.Checked = True '1:基準点中上
            If Kijunten = 0 Then Radio基準ＣＭ.Checked = True '0:基準点中点
            If Kijunten = 2 Then Radio基準ＣＤ.Checked = True '2:基準点中下
            If Kijunten = 5 Then Radio基準ＲＵ.Checked = True '5:基準点右上
            If Kijunten = 4 Then Radio基準ＲＭ.Checked = True '4:基準点右中
            If Kijunten = 6 Then Radio基準ＲＤ.Checked = True '6:基準点右下

            ' KoyaTakasa is scaled by 1000 for display, and 0 falls back to "2100.0". For example,
            ' 1.8 shows "1800.0". The maximum label is scaled the same way from MaxKoyaTakasa for
            ' the current Kaisu.
            If KoyaTakasa = 0 Then
                Text物置高.Text = "2100.0"
            Else
                Text物置高.Text = Format(KoyaTakasa * 1000, "0.0")
            End If
            Label物置最大高.Text = Format(MaxKoyaTakasa(Kaisu) * 1000, "0.0")

            Exit Sub

        ElseIf WorkSentakuSyile = 11 Then

            ' WorkSentakuSyile = 11 uses KoFormSettei row 6. Its content depends on the row type
            ' code: 12 or 13.
            If KoFormSettei(6, 0) = 0 Then
                Me.Left = maincad.Left + 30
            Else
                Me.Left = KoFormSettei(6, 0)
            End If
            If KoFormSettei(6, 1) = 0 Then
                Me.Top = maincad.Top + 30
            Else
                Me.Top = KoFormSettei(6, 1)
            End If

            '================================================================================
            'ADD START 2016/06/13 図面確認情報入力
            If CadData(WWorkLine, 0) = 12 Then
                ' For type 12 both spec groups are disabled and the three area labels are cleared.
                Group水平構面.Enabled = False
                Group火打梁.Enabled = False '2019/06/08

                '2020/07/16
                Label火打面積.Text = ""
                Label火打面積1.Text = ""
                Label火打面積2.Text = ""

            ElseIf CadData(WWorkLine, 0) = 13 Then
                '火打梁
                If Val(CadData(WWorkLine, 12)) < 17 Then
                    ' For type 13, field 12 selects the brace: below 17 or exactly 26 checks 火打無,
                    ' and 17 to 25 check the matching radio.
                    Radio火打無.Checked = True
                Else
                    If Val(CadData(WWorkLine, 12)) = 17 Then Radio火打17.Checked = True
                    If Val(CadData(WWorkLine, 12)) = 18 Then Radio火打18.Checked = True
                    If Val(CadData(WWorkLine, 12)) = 19 Then Radio火打19.Checked = True
                    If Val(CadData(WWorkLine, 12)) = 20 Then Radio火打20.Checked = True
                    If Val(CadData(WWorkLine, 12)) = 21 Then Radio火打21.Checked = True
                    If Val(CadData(WWorkLine, 12)) = 22 Then Radio火打22.Checked = True
                    If Val(CadData(WWorkLine, 12)) = 23 Then Radio火打23.Checked = True
                    If Val(CadData(WWorkLine, 12)) = 24 Then Radio火打24.Checked = True
                    If Val(CadData(WWorkLine, 12)) = 25 Then Radio火打25.Checked = True
                    If Val(CadData(WWorkLine, 12)) = 26 Then Radio火打無.Checked = True '2019/06/08
                End If

                ' Field 10 codes 1 to 16 map to 面材１ to １６, 17 maps to 面材０, and 18 to 22 map to
                ' 面材１７ to ２１. Those last five are the radios gated by TokuYukaSiyo below.
                If Val(CadData(WWorkLine, 10)) = 1 Then Radio面材１.Checked = True
                If Val(CadData(WWorkLine, 10)) = 2 Then Radio面材２.Checked = True
                If Val(CadData(WWorkLine, 10)) = 3 Then Radio面材３.Checked = True
                If Val(CadData(WWorkLine, 10)) = 4 Then Radio面材４.Checked = True
                If Val(CadData(WWorkLine, 10)) = 5 Then Radio面材５.Checked = True
                If Val(CadData(WWorkLine, 10)) = 6 Then Radio面材６.Checked = True
                If Val(CadData(WWorkLine, 10)) = 7 Then Radio面材７.Checked = True
                If Val(CadData(WWorkLine, 10)) = 8 Then Radio面材８.Checked = True
                If Val(CadData(WWorkLine, 10)) = 9 Then Radio面材９.Checked = True
                If Val(CadData(WWorkLine, 10)) = 10 Then Radio面材１０.Checked = True
                If Val(CadData(WWorkLine, 10)) = 11 Then Radio面材１１.Checked = True
                If Val(CadData(WWorkLine, 10)) = 12 Then Radio面材１２.Checked = True
                If Val(CadData(WWorkLine, 10)) = 13 Then Radio面材１３.Checked = True
                If Val(CadData(WWorkLine, 10)) = 14 Then Radio面材１４.Checked = True
                If Val(CadData(WWorkLine, 10)) = 15 Then Radio面材１５.Checked = True
                If Val(CadData(WWorkLine, 10)) = 16 Then Radio面材１６.Checked = True
                If Val(CadData(WWorkLine, 10)) = 17 Then Radio面材０.Checked = True
                If Val(CadData(WWorkLine, 10)) = 18 Then Radio面材１７.Checked = True
                If Val(CadData(WWorkLine, 10)) = 19 Then Radio面材１８.Checked = True
                If Val(CadData(WWorkLine, 10)) = 20 Then Radio面材１９.Checked = True
                If Val(CadData(WWorkLine, 10)) = 21 Then Radio面材２０.Checked = True
                'ADD START 2018/03/30
                If Val(CadData(WWorkLine, 10)) = 22 Then Radio面材２１.Checked = True
                'ADD END   2018/03/30

                Label火打面積.Text = Format(Val(CadData(WWorkLine, 11)), "0.00")
                ' The area per counted item is worked out from the already-rounded label text. For
                ' example, field 11 = 7.456 shows "7.46", and with HiutiSeinoMCount = 2 the
                ' per-item label reads "3.73". A count of 0 leaves that label empty instead of
                ' dividing.
                Label火打面積1.Text = HiutiSeinoMCount
                If HiutiSeinoMCount = 0 Then
                    Label火打面積2.Text = ""
                Else
                    Label火打面積2.Text = Format(Val(Label火打面積.Text) / HiutiSeinoMCount, "0.00")
                End If
            End If


            ' WorkNO records which CadData row this form is editing.
            WorkNO = WWorkLine

            Me.Width = 270
            Me.Height = 245
            If HyojiGamenW < Me.Width + Me.Left Or HyojiGamenH < Me.Height + Me.Top Or Me.Left < 0 Or Me.Top < 0 Then
                KoFormSettei(6, 0) = 0
                Me.Left = maincad.Left + 30
                KoFormSettei(6, 1) = 0
                Me.Top = maincad.Top + 30
            End If
            Button設定.Left = 20
            Button設定.Top = 177
            Button終了.Left = 135
            Button終了.Top = 177

            Group水平構面.Visible = True
            Group水平構面.Left = 6
            Group水平構面.Top = 6

            Group火打梁.Visible = True
            Group火打梁.Left = 167
            Group火打梁.Top = 6

            '================================================================================
            ToolTip1.SetToolTip(Radio面材０, "床倍率 = 0")
            '木製床
            ToolTip1.SetToolTip(Radio面材１, "構造用合板12mm以上又は構造用ﾊﾟﾈﾙ1･2級以上" + vbCrLf + "根太@340以下落し込み" + vbCrLf + "N50@150以下")
            ToolTip1.SetToolTip(Radio面材２, "構造用合板12mm以上又は構造用ﾊﾟﾈﾙ1･2級以上" + vbCrLf + "根太@340以下半欠き" + vbCrLf + "N50@150以下")
            ToolTip1.SetToolTip(Radio面材３, "構造用合板12mm以上又は構造用ﾊﾟﾈﾙ1･2級以上" + vbCrLf + "根太@340以下転ばし" + vbCrLf + "N50@150以下")
            ToolTip1.SetToolTip(Radio面材４, "構造用合板12mm以上又は構造用ﾊﾟﾈﾙ1･2級以上" + vbCrLf + "根太@500以下落し込み" + vbCrLf + "N50@150以下")
            ToolTip1.SetToolTip(Radio面材５, "構造用合板12mm以上又は構造用ﾊﾟﾈﾙ1･2級以上" + vbCrLf + "根太@500以下半欠き" + vbCrLf + "N50@150以下")
            ToolTip1.SetToolTip(Radio面材６, "構造用合板12mm以上又は構造用ﾊﾟﾈﾙ1･2級以上" + vbCrLf + "根太@500以下転ばし" + vbCrLf + "N50@150以下")
            ToolTip1.SetToolTip(Radio面材７, "構造用合板12mm以上又は構造用ﾊﾟﾈﾙ1･2級以上" + vbCrLf + "根太@500以下転ばし" + vbCrLf + "N50@150以下")
            ToolTip1.SetToolTip(Radio面材８, "構造用合板24mm以上" + vbCrLf + "根太なし直張り川の字釘打ち" + vbCrLf + "N75@150以下")
            ToolTip1.SetToolTip(Radio面材９, "幅180杉板12mm以上" + vbCrLf + "根太@340以下落し込みまたは半欠き" + vbCrLf + "N50@150以下")
            ToolTip1.SetToolTip(Radio面材１０, "幅180杉板12mm以上" + vbCrLf + "根太@340以下転ばし" + vbCrLf + "N50@150以下")
            ToolTip1.SetToolTip(Radio面材１１, "幅180杉板12mm以上" + vbCrLf + "根太@500以下落し込み" + vbCrLf + "N50@150以下")
            ToolTip1.SetToolTip(Radio面材１２, "幅180杉板12mm以上" + vbCrLf + "根太@500以下半欠きまたは転ばし" + vbCrLf + "N50@150以下")

            ToolTip1.SetToolTip(Radio面材１３, "5寸勾配以下" + vbCrLf + "構造用合板9mm以上又は構造用ﾊﾟﾈﾙ1･2･3級" + vbCrLf + "垂木@500以下転ばし" + vbCrLf + "N50@150以下")
            ToolTip1.SetToolTip(Radio面材１４, "矩勾配以下" + vbCrLf + "構造用合板9mm以上又は構造用ﾊﾟﾈﾙ1･2･3級" + vbCrLf + "垂木@500以下転ばし" + vbCrLf + "N50@150以下")
            ToolTip1.SetToolTip(Radio面材１５, "5寸勾配以下" + vbCrLf + "幅180杉板9mm以上" + vbCrLf + "垂木@500以下転ばし" + vbCrLf + "N50@150以下")
            ToolTip1.SetToolTip(Radio面材１６, "矩勾配以下" + vbCrLf + "幅180杉板9mm以上" + vbCrLf + "垂木@500以下転ばし" + vbCrLf + "N50@150以下")
            '火打梁
            ToolTip1.SetToolTip(Radio火打17, "火打ち" + vbCrLf + "金物ＨＢまたは木製90*90" + vbCrLf + "負担面積2.5m2以下" + vbCrLf + "梁背240以上")
            ToolTip1.SetToolTip(Radio火打18, "火打ち" + vbCrLf + "金物ＨＢまたは木製90*90" + vbCrLf + "負担面積2.5m2以下" + vbCrLf + "梁背150以上")
            ToolTip1.SetToolTip(Radio火打19, "火打ち" + vbCrLf + "金物ＨＢまたは木製90*90" + vbCrLf + "負担面積2.5m2以下" + vbCrLf + "梁背105以上")
            ToolTip1.SetToolTip(Radio火打20, "火打ち" + vbCrLf + "金物ＨＢまたは木製90*90" + vbCrLf + "負担面積3.3m2以下" + vbCrLf + "梁背240以上")
            ToolTip1.SetToolTip(Radio火打21, "火打ち" + vbCrLf + "金物ＨＢまたは木製90*90" + vbCrLf + "負担面積3.3m2以下" + vbCrLf + "梁背150以上")
            ToolTip1.SetToolTip(Radio火打22, "火打ち" + vbCrLf + "金物ＨＢまたは木製90*90" + vbCrLf + "負担面積3.3m2以下" + vbCrLf + "梁背105以上")
            ToolTip1.SetToolTip(Radio火打23, "火打ち" + vbCrLf + "金物ＨＢまたは木製90*90" + vbCrLf + "負担面積5.0m2以下" + vbCrLf + "梁背240以上")
            ToolTip1.SetToolTip(Radio火打24, "火打ち" + vbCrLf + "金物ＨＢまたは木製90*90" + vbCrLf + "負担面積5.0m2以下" + vbCrLf + "梁背150以上")
            ToolTip1.SetToolTip(Radio火打25, "火打ち" + vbCrLf + "金物ＨＢまたは木製90*90" + vbCrLf + "負担面積5.0m2以下" + vbCrLf + "梁背105以上")

            '特殊床仕様
            If TokuYukaSiyo(0, 0) = "" Or Val(TokuYukaSiyo(0, 1)) = 0 Then
                Radio面材１７.Enabled = False
                ToolTip1.SetToolTip(Radio面材１７, "")
            Else
                ToolTip1.SetToolTip(Radio面材１７, TokuYukaSiyo(0, 0) & vbCrLf & "【床倍率】 " & Format(TokuYukaSiyo(0, 1), "0.00"))
            End If
            If TokuYukaSiyo(1, 0) = "" Or Val(TokuYukaSiyo(1, 1)) = 0 Then
                Radio面材１８.Enabled = False
                ToolTip1.SetToolTip(Radio面材１８, "")
            Else
                ToolTip1.SetToolTip(Radio面材１８, TokuYukaSiyo(1, 0) & vbCrLf & "【床倍率】 " & Format(TokuYukaSiyo(1, 1), "0.00"))
            End If
            If TokuYukaSiyo(2, 0) = "" Or Val(TokuYukaSiyo(2, 1)) = 0 Then
                Radio面材１９.Enabled = False
                ToolTip1.SetToolTip(Radio面材１９, "")
            Else
                ToolTip1.SetToolTip(Radio面材１９, TokuYukaSiyo(2, 0) & vbCrLf & "【床倍率】 " & Format(TokuYukaSiyo(2, 1), "0.00"))
            End If
            If TokuYukaSiyo(3, 0) = "" Or Val(TokuYukaSiyo(3, 1)) = 0 Then
                Radio面材２０.Enabled = False
                ToolTip1.SetToolTip(Radio面材２０, "")
            Else
                ToolTip1.SetToolTip(Radio面材２０, TokuYukaSiyo(3, 0) & vbCrLf & "【床倍率】 " & Format(TokuYukaSiyo(3, 1), "0.00"))
            End If
            'ADD START 2018/01/23
            If TokuYukaSiyo(4, 0) = "" Or Val(TokuYukaSiyo(4, 1)) = 0 Then
                Radio面材２１.Enabled = False
                ToolTip1.SetToolTip(Radio面材２１, "")
            Else
                ToolTip1.SetToolTip(Radio面材２１, TokuYukaSiyo(4, 0) & vbCrLf & "【床倍率】 " & Format(TokuYukaSiyo(4, 1), "0.00"))
            End If
            'ADD END   2018/01/23
        End If

    End Sub

End Class
