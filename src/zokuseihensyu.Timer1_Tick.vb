' Runs on every timer tick and keeps the form's controls in step with the element selected on
' maincad's board, then marks the reference point on that board. WorkSentakuSyile picks a branch
' for the kind of selection, and CadData(WWorkLine, …) supplies the stored attributes. Each branch
' compares the current coordinates WWxx1, WWxx2, WWyy1 and WWyy2 with the copy cached in Work;
' kind 11 compares the record index with WorkNO instead. Radios and text boxes are therefore
' rewritten only when the selection changes, and the user's edits survive later ticks. Geometry
' branches call ZahyoSantei before laying out controls and keep Kijunten matched to a visible
' reference radio.
Imports System.Math

Partial Public Class zokuseihensyu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Refreshes control states from shared fields and takes no input from sender or e. Most
    ''' rewriting happens only inside a branch whose cached selection differs from the current one.
    ''' Kinds 3 and 11 and the SinData branch under WorkStyle 6 return before the drawing step, and
    ''' so does kind 0 while SentakuKaku3Count is positive.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Loop counter for the scan of type-201 records in the type-4 branch.
        Dim i As Integer
        ' Built only in the SinData branch. A record whose SinData type is neither 1 nor 2 never
        ' assigns it, and Label通り芯元 then keeps its previous text.
        Dim Text_MOJI As String = ""

        ' With SentakuZumiChk false, this listed set of groups and Button設定 is disabled on every
        ' tick, whatever the selection kind.
        If SentakuZumiChk = False Then
            Group基準点.Enabled = False
            Group大きさ.Enabled = False
            Group基準座標.Enabled = False
            Group筋かい方向.Enabled = False
            Group部屋名.Enabled = False
            Group床属性.Enabled = False
            Group物置高.Enabled = False
            Group接合部仕様.Enabled = False
            Group基礎仕様.Enabled = False
            Group劣化程度.Enabled = False
            Group開口低減.Enabled = False
            Group垂腰壁.Enabled = False
            Button設定.Enabled = False
        Else
            ' A positive SentakuKaku3Count keeps the geometry groups disabled but leaves Group部屋名
            ' usable. Every reference radio is unchecked, shown and reset to the default control
            ' color, so no earlier reference point or highlight carries over.
            If SentakuKaku3Count > 0 Then
                Group基準点.Enabled = False
                Group壁番号.Enabled = False
                Group大きさ.Enabled = False
                Group基準座標.Enabled = False
                Group部屋名.Enabled = True
                Radio基準ＬＵ.Checked = False
                Radio基準ＬＭ.Checked = False
                Radio基準ＬＤ.Checked = False
                Radio基準ＣＵ.Checked = False
                Radio基準ＣＭ.Checked = False
                Radio基準ＣＤ.Checked = False
                Radio基準ＲＵ.Checked = False
                Radio基準ＲＭ.Checked = False
                Radio基準ＲＤ.Checked = False
                Radio基準ＬＵ.Visible = True
                Radio基準ＬＭ.Visible = True
                Radio基準ＬＤ.Visible = True
                Radio基準ＣＵ.Visible = True
                Radio基準ＣＭ.Visible = True
                Radio基準ＣＤ.Visible = True
                Radio基準ＲＵ.Visible = True
                Radio基準ＲＭ.Visible = True
                Radio基準ＲＤ.Visible = True
                Radio基準ＬＵ.BackColor = Color.FromKnownColor(KnownColor.Control)
                Radio基準ＬＭ.BackColor = Color.FromKnownColor(KnownColor.Control)
                Radio基準ＬＤ.BackColor = Color.FromKnownColor(KnownColor.Control)
                Radio基準ＣＵ.BackColor = Color.FromKnownColor(KnownColor.Control)
                Radio基準ＣＭ.BackColor = Color.FromKnownColor(KnownColor.Control)
                Radio基準ＣＤ.BackColor = Color.FromKnownColor(KnownColor.Control)
                Radio基準ＲＵ.BackColor = Color.FromKnownColor(KnownColor.Control)
                Radio基準ＲＭ.BackColor = Color.FromKnownColor(KnownColor.Control)
                Radio基準ＲＤ.BackColor = Color.FromKnownColor(KnownColor.Control)
                Text斜め軸増減.Text = ""
            Else
                ' Inside this Else, SentakuKaku3Count is not positive, so only SentakuKaku4Count
                ' above zero with KaitenChk set takes the empty Then branch and leaves the
                ' geometry groups as they were. Any other case re-enables them and resets Combo部屋名
                ' to the window background.
                If SentakuKaku3Count > 0 Or (SentakuKaku4Count > 0 And KaitenChk = True) Then
                Else
                    Group基準点.Enabled = True
                    Group壁番号.Enabled = True
                    Group大きさ.Enabled = True
                    Group基準座標.Enabled = True
                    Combo部屋名.BackColor = System.Drawing.SystemColors.Window
                End If
            End If

            ' Group床属性 is enabled only when Kaisu is 2 or more. For smaller values it is not
            ' disabled here, so it keeps whatever state the nothing-selected pass or another
            ' branch left.
            If Kaisu >= 2 Then
                Group床属性.Enabled = True
            End If
            Group物置高.Enabled = True
            Group部屋名.Enabled = True
            Group接合部仕様.Enabled = True
            Group基礎仕様.Enabled = True
            Group劣化程度.Enabled = True
            Group開口低減.Enabled = True
            Group垂腰壁.Enabled = True
            Button設定.Enabled = True
        End If

        ' Kind 1 with a nonzero WWorkLine. When WWorkLine is 0 with kind 1, none of the ElseIf
        ' tests below match, and the final Else disables the geometry groups instead.
        If WWorkLine <> 0 And WorkSentakuSyile = 1 Then
            Group基準点.Enabled = True
            Group大きさ.Enabled = True
            Group基準座標.Enabled = True

            ' Work holds the coordinates seen on the last refresh. When all four match, the whole
            ' block is skipped, so a radio or text box the user has changed is not overwritten on
            ' the next tick. Work is updated first, so the next tick treats this selection as
            ' current.
            If Work(0) <> WWxx1 Or Work(1) <> WWxx2 Or Work(2) <> WWyy1 Or Work(3) <> WWyy2 Then '座標に変更があった
                Work(0) = WWxx1
                Work(1) = WWxx2
                Work(2) = WWyy1
                Work(3) = WWyy2
                ' ZahyoSantei runs after Work is refreshed and before any control layout, so it
                ' sees the new coordinates.
                ZahyoSantei()
                ' The record type in column 0 decides the layout. Type 4 shows Group壁番号 and
                ' ListBox7, and type 1 hides them together with Group筋かい方向. Any other type leaves
                ' their visibility unchanged.
                If CadData(WWorkLine, 0) = 4 Then
                    Group壁番号.Visible = True
                    ListBox7.Visible = True
                ElseIf CadData(WWorkLine, 0) = 1 Then
                    Group壁番号.Visible = False
                    Group筋かい方向.Visible = False
                    ListBox7.Visible = False
                End If

                ' All nine reference radios are hidden first, and only those that fit the
                ' segment's direction are shown again below. ＣＭ is visible in every case but is
                ' disabled and painted dark gray, so in this branch it can be seen but not chosen.
                Radio基準ＬＵ.Visible = False
                Radio基準ＬＭ.Visible = False
                Radio基準ＬＤ.Visible = False
                Radio基準ＣＵ.Visible = False
                Radio基準ＣＭ.Visible = False
                Radio基準ＣＤ.Visible = False
                Radio基準ＲＵ.Visible = False
                Radio基準ＲＭ.Visible = False
                Radio基準ＲＤ.Visible = False
                Radio基準ＣＭ.Enabled = False
                Radio基準ＣＭ.BackColor = Color.DarkGray

                ' Equal X coordinates mean a vertical segment. Only the ＣＵ/ＣＭ/ＣＤ column is
                ' offered, only the Y length and Y increment are editable, and of Button1 to
                ' Button6 only Button2 and Button5 stay enabled. A zero-length segment, where both
                ' points coincide, also lands here. All increment boxes are reset to "0.0" on each
                ' change of selection.
                If WWxx1 = WWxx2 Then
                    Radio基準ＣＵ.Visible = True
                    Radio基準ＣＭ.Visible = True
                    Radio基準ＣＤ.Visible = True
                    TextＹ方向長.Enabled = True
                    TextＸ方向長.Enabled = False
                    Text斜め軸長.Enabled = False
                    TextＸ方向増減.Enabled = False
                    TextＸ方向増減.Text = "0.0"
                    TextＹ方向増減.Enabled = True
                    TextＹ方向増減.Text = "0.0"
                    Text斜め軸増減.Enabled = False
                    Text斜め軸増減.Text = "0.0"
                    Button1.Enabled = False
                    Button2.Enabled = True
                    Button3.Enabled = False
                    Button4.Enabled = False
                    Button5.Enabled = True
                    Button6.Enabled = False
                    Label2.Enabled = False
                    Label3.Enabled = True
                    Label性能壁倍率.Enabled = True
                    Label6.Enabled = True
                Else
                    ' Equal Y coordinates mean a horizontal segment, the mirror of the vertical
                    ' case. ＬＭ/ＣＭ/ＲＭ are offered, and only the X length and X increment are
                    ' usable, with Button1 and Button4.
                    If WWyy1 = WWyy2 Then
                        Radio基準ＬＭ.Visible = True
                        Radio基準ＣＭ.Visible = True
                        Radio基準ＲＭ.Visible = True
                        TextＸ方向長.Enabled = True
                        TextＹ方向長.Enabled = False
                        Text斜め軸長.Enabled = False
                        TextＸ方向増減.Enabled = True
                        TextＸ方向増減.Text = "0.0"
                        TextＹ方向増減.Enabled = False
                        TextＹ方向増減.Text = "0.0"
                        Text斜め軸増減.Enabled = False
                        Text斜め軸増減.Text = "0.0"
                        Button1.Enabled = True
                        Button2.Enabled = False
                        Button3.Enabled = False
                        Button4.Enabled = True
                        Button5.Enabled = False
                        Button6.Enabled = False
                        Label2.Enabled = True
                        Label3.Enabled = False
                        Label性能壁倍率.Enabled = True
                        Label6.Enabled = True
                    Else
                        ' A diagonal shows ＣＭ plus a pair chosen by direction. From (0,0) to
                        ' (910,910) both coordinates rise, giving ＬＤ and ＲＵ. From (0,910) to
                        ' (910,0), X rises while Y falls, giving ＬＵ and ＲＤ. Swapping start and end
                        ' gives the same pair, as the four branches show.
                        If WWyy1 < WWyy2 Then
                            If WWxx1 < WWxx2 Then
                                Radio基準ＬＤ.Visible = True
                                Radio基準ＣＭ.Visible = True
                                Radio基準ＲＵ.Visible = True
                            Else
                                Radio基準ＬＵ.Visible = True
                                Radio基準ＣＭ.Visible = True
                                Radio基準ＲＤ.Visible = True
                            End If
                        ElseIf WWyy1 > WWyy2 Then
                            If WWxx1 < WWxx2 Then
                                Radio基準ＬＵ.Visible = True
                                Radio基準ＣＭ.Visible = True
                                Radio基準ＲＤ.Visible = True
                            Else
                                Radio基準ＬＤ.Visible = True
                                Radio基準ＣＭ.Visible = True
                                Radio基準ＲＵ.Visible = True
                            End If
                        End If
                        ' Diagonals enable every length, increment and step control. This includes
                        ' Text斜め軸長, Text斜め軸増減, Button3 and Button6, which the axis-aligned cases
                        ' disable.
                        TextＸ方向長.Enabled = True
                        TextＹ方向長.Enabled = True
                        Text斜め軸長.Enabled = True
                        TextＸ方向増減.Enabled = True
                        TextＸ方向増減.Text = "0.0"
                        TextＹ方向増減.Enabled = True
                        TextＹ方向増減.Text = "0.0"
                        Text斜め軸増減.Enabled = True
                        Text斜め軸増減.Text = "0.0"
                        Button1.Enabled = True
                        Button2.Enabled = True
                        Button3.Enabled = True
                        Button4.Enabled = True
                        Button5.Enabled = True
                        Button6.Enabled = True
                        Label2.Enabled = True
                        Label3.Enabled = True
                        Label性能壁倍率.Enabled = True
                        Label6.Enabled = True

                    End If

                End If
                ' The segment length is cut to one decimal by Fix after 0.01 is added, so a
                ' floating-point result just below a tenth is not lost. Example: dx 3 and dy 4
                ' give 5; 5.01 × 10 = 50.1, Fix gives 50, and the result is 5.0. A length of
                ' 1819.99999 becomes 1820.00999; times 10 and Fix gives 18200, so the result is
                ' 1820.0 rather than 1819.9. Sqrt and Abs come from the imported System.Math.
                KabeKobaiXY = Fix((Sqrt(Abs(WWxx1 - WWxx2) ^ 2 + Abs(WWyy1 - WWyy2) ^ 2) + 0.01) * 10) / 10
                ' These stay signed, unlike KabeKobaiXY. For (910,0) to (0,910) they are -910 and
                ' 910.
                KabeKobaiX = WWxx2 - WWxx1
                KabeKobaiY = WWyy2 - WWyy1
                Text斜め軸長.Text = Format(KabeKobaiXY, "0.0")
                ' Button7 and Label4 are enabled only for a diagonal whose rounded length is
                ' nonzero. Example: dx 0.05 and dy 0.05 give a length of about 0.0707; 0.0807 × 10
                ' truncates to 0, so KabeKobaiXY is 0 and both stay disabled even though neither
                ' difference is zero.
                If KabeKobaiX = 0 Or KabeKobaiY = 0 Or KabeKobaiXY = 0 Then
                    Button7.Enabled = False
                    Label4.Enabled = False
                Else
                    Button7.Enabled = True
                    Label4.Enabled = True
                End If

                ' Kijunten codes map to radios as 8 ＬＵ, 3 ＬＭ, 7 ＬＤ, 1 ＣＵ, 0 ＣＭ, 2 ＣＤ, 5 ＲＵ, 4 ＲＭ
                ' and 6 ＲＤ. A new default is picked when the code is 0 (ＣＭ, just disabled above)
                ' or when the radio for the stored code is disabled or hidden. Example: Kijunten 4
                ' comes from a horizontal segment and a vertical one is then selected. ＲＭ is now
                ' hidden, so the test holds and the code becomes 1.
                If Kijunten = 0 _
                    OrElse (Kijunten = 8 And Radio基準ＬＵ.Enabled = False) _
                    OrElse (Kijunten = 3 And Radio基準ＬＭ.Enabled = False) _
                    OrElse (Kijunten = 7 And Radio基準ＬＤ.Enabled = False) _
                    OrElse (Kijunten = 1 And Radio基準ＣＵ.Enabled = False) _
                    OrElse (Kijunten = 2 And Radio基準ＣＤ.Enabled = False) _
                    OrElse (Kijunten = 5 And Radio基準ＲＵ.Enabled = False) _
                    OrElse (Kijunten = 4 And Radio基準ＲＭ.Enabled = False) _
                    OrElse (Kijunten = 6 And Radio基準ＲＤ.Enabled = False) _
                    OrElse (Kijunten = 8 And Radio基準ＬＵ.Visible = False) _
                    OrElse (Kijunten = 3 And Radio基準ＬＭ.Visible = False) _
                    OrElse (Kijunten = 7 And Radio基準ＬＤ.Visible = False) _
                    OrElse (Kijunten = 1 And Radio基準ＣＵ.Visible = False) _
                    OrElse (Kijunten = 2 And Radio基準ＣＤ.Visible = False) _
                    OrElse (Kijunten = 5 And Radio基準ＲＵ.Visible = False) _
                    OrElse (Kijunten = 4 And Radio基準ＲＭ.Visible = False) _
                    OrElse (Kijunten = 6 And Radio基準ＲＤ.Visible = False) Then
                    ' A vertical segment defaults to 1 (ＣＵ) and a horizontal one to 3 (ＬＭ). For a
                    ' diagonal, the stored code is kept if it is one of the two ends that
                    ' direction shows; otherwise 5 (ＲＵ) or 6 (ＲＤ) is chosen. Example: X and Y both
                    ' rising with Kijunten 0 gives 5.
                    If WWxx1 = WWxx2 Then
                        Kijunten = 1
                        Radio基準ＣＵ.Checked = True
                    ElseIf WWyy1 = WWyy2 Then
                        Kijunten = 3
                        Radio基準ＬＭ.Checked = True
                    Else
                        If WWyy1 < WWyy2 Then
                            If WWxx1 < WWxx2 Then
                                If Kijunten <> 5 And Kijunten <> 7 Then
                                    Kijunten = 5
                                    Radio基準ＲＵ.Checked = True
                                End If
                            Else
                                If Kijunten <> 6 And Kijunten <> 8 Then
                                    Kijunten = 6
                                    Radio基準ＲＤ.Checked = True
                                End If
                            End If
                        ElseIf WWyy1 > WWyy2 Then
                            If WWxx1 < WWxx2 Then
                                If Kijunten <> 6 And Kijunten <> 8 Then
                                    Kijunten = 6
                                    Radio基準ＲＤ.Checked = True
                                End If
                            Else
                                If Kijunten <> 5 And Kijunten <> 7 Then
                                    Kijunten = 5
                                    Radio基準ＲＵ.Checked = True
                                End If
                            End If
                        End If
                    End If
                Else
                    ' The stored code passed the test, so its radio is checked again and the group
                    ' shows the same point that Kijunten holds.
                    If Kijunten = 8 Then
                        Radio基準ＬＵ.Checked = True
                    End If
                    If Kijunten = 3 Then
                        Radio基準ＬＭ.Checked = True
                    End If
                    If Kijunten = 7 Then
                        Radio基準ＬＤ.Checked = True
                    End If
                    If Kijunten = 1 Then
                        Radio基準ＣＵ.Checked = True
                    End If
                    If Kijunten = 0 Then
                        Radio基準ＣＭ.Checked = True
                    End If
                    If Kijunten = 2 Then
                        Radio基準ＣＤ.Checked = True
                    End If
                    If Kijunten = 5 Then
                        Radio基準ＲＵ.Checked = True
                    End If
                    If Kijunten = 4 Then
                        Radio基準ＲＭ.Checked = True
                    End If
                    If Kijunten = 6 Then
                        Radio基準ＲＤ.Checked = True
                    End If
                End If

                ' Type-4 records reveal their attribute groups. Group開口低減 is shown or hidden by
                ' TaiShindanKOHO. Group基礎仕様 is shown only when Kaisu is 1, and Group制震金具 only when
                ' SeisinHyojiChk is set. Those last two are not hidden here otherwise, so they
                ' keep their earlier visibility.
                If CadData(WWorkLine, 0) = 4 Then
                    Group壁番号.Visible = True
                    Group接合部仕様.Visible = True
                    If TaiShindanKOHO = 2 Then
                        Group開口低減.Visible = False
                    Else
                        Group開口低減.Visible = True
                    End If
                    If Kaisu = 1 Then
                        Group基礎仕様.Visible = True
                    End If
                    Panel耐震Con.Visible = False
                    If SeisinHyojiChk = True Then
                        Group制震金具.Visible = True
                    End If

                    ' TaiShindan 2 reveals four more groups, including the two element-height
                    ' groups filled further down.
                    If TaiShindan = 2 Then
                        Group劣化程度.Visible = True
                        Group壁内法高.Visible = True
                        Group外面材要素高.Visible = True
                        Group内面材要素高.Visible = True
                    End If

                    ' Radio開口幅1 is checked first as the default. Column 20 later switches to
                    ' Radio開口幅2 only when its value is 1, so any value other than 0 or 1 keeps
                    ' this default.
                    Radio開口幅1.Checked = True
                    ' Column 9 holds a 1-based spec number read with Val. After subtracting 1,
                    ' values 0–19 pick Radio壁複仕様01–20 and values 20–39 pick Radio壁複仕様A–T. Example:
                    ' "23" gives 22, which checks Radio壁複仕様C. A blank or non-numeric field gives
                    ' Val 0 and thus -1, so no radio is checked and the previous choice stays.
                    If Val(CadData(WWorkLine, 9)) - 1 = 0 Then
                        Radio壁複仕様01.Checked = True
                    End If
                    If Val(CadData(WWorkLine, 9)) - 1 = 1 Then
                        Radio壁複仕様02.Checked = True
                    End If
                    If Val(CadData(WWorkLine, 9)) - 1 = 2 Then
                        Radio壁複仕様03.Checked = True
                    End If
                    If Val(CadData(WWorkLine, 9)) - 1 = 3 Then
                        Radio壁複仕様04.Checked = True
                    End If
                    If Val(CadData(WWorkLine, 9)) - 1 = 4 Then
                        Radio壁複仕様05.Checked = True
                    End If
                    If Val(CadData(WWorkLine, 9)) - 1 = 5 Then
                        Radio壁複仕様06.Checked = True
                    End If
                    If Val(CadData(WWorkLine, 9)) - 1 = 6 Then
                        Radio壁複仕様07.Checked = True
                    End If
                    If Val(CadData(WWorkLine, 9)) - 1 = 7 Then
                        Radio壁複仕様08.Checked = True
                    End If
                    If Val(CadData(WWorkLine, 9)) - 1 = 8 Then
                        Radio壁複仕様09.Checked = True
                    End If
                    If Val(CadData(WWorkLine, 9)) - 1 = 9 Then
                        Radio壁複仕様10.Checked = True
                    End If
                    If Val(CadData(WWorkLine, 9)) - 1 = 10 Then
                        Radio壁複仕様11.Checked = True
                    End If
                    If Val(CadData(WWorkLine, 9)) - 1 = 11 Then
                        Radio壁複仕様12.Checked = True
                    End If
                    If Val(CadData(WWorkLine, 9)) - 1 = 12 Then
                        Radio壁複仕様13.Checked = True
                    End If
                    If Val(CadData(WWorkLine, 9)) - 1 = 13 Then
                        Radio壁複仕様14.Checked = True
                    End If
                    If Val(CadData(WWorkLine, 9)) - 1 = 14 Then
                        Radio壁複仕様15.Checked = True
                    End If
                    If Val(CadData(WWorkLine, 9)) - 1 = 15 Then
                        Radio壁複仕様16.Checked = True
                    End If
                    If Val(CadData(WWorkLine, 9)) - 1 = 16 Then
                        Radio壁複仕様17.Checked = True
                    End If
                    If Val(CadData(WWorkLine, 9)) - 1 = 17 Then
                        Radio壁複仕様18.Checked = True
                    End If
                    If Val(CadData(WWorkLine, 9)) - 1 = 18 Then
                        Radio壁複仕様19.Checked = True
                    End If
                    If Val(CadData(WWorkLine, 9)) - 1 = 19 Then
                        Radio壁複仕様20.Checked = True
                    End If

                    If Val(CadData(WWorkLine, 9)) - 1 = 20 Then
                        Radio壁複仕様A.Checked = True
                    End If

                    If Val(CadData(WWorkLine, 9)) - 1 = 21 Then
                        Radio壁複仕様B.Checked = True
                    End If

                    If Val(CadData(WWorkLine, 9)) - 1 = 22 Then
                        Radio壁複仕様C.Checked = True
                    End If
                    If Val(CadData(WWorkLine, 9)) - 1 = 23 Then
                        Radio壁複仕様D.Checked = True
                    End If
                    If Val(CadData(WWorkLine, 9)) - 1 = 24 Then
                        Radio壁複仕様E.Checked = True
                    End If
                    If Val(CadData(WWorkLine, 9)) - 1 = 25 Then
                        Radio壁複仕様F.Checked = True
                    End If
                    If Val(CadData(WWorkLine, 9)) - 1 = 26 Then
                        Radio壁複仕様G.Checked = True
                    End If
                    If Val(CadData(WWorkLine, 9)) - 1 = 27 Then
                        Radio壁複仕様H.Checked = True
                    End If
                    If Val(CadData(WWorkLine, 9)) - 1 = 28 Then
                        Radio壁複仕様I.Checked = True
                    End If
                    If Val(CadData(WWorkLine, 9)) - 1 = 29 Then
                        Radio壁複仕様J.Checked = True
                    End If
                    If Val(CadData(WWorkLine, 9)) - 1 = 30 Then
                        Radio壁複仕様K.Checked = True
                    End If
                    If Val(CadData(WWorkLine, 9)) - 1 = 31 Then
                        Radio壁複仕様L.Checked = True
                    End If
                    If Val(CadData(WWorkLine, 9)) - 1 = 32 Then
                        Radio壁複仕様M.Checked = True
                    End If
                    If Val(CadData(WWorkLine, 9)) - 1 = 33 Then
                        Radio壁複仕様N.Checked = True
                    End If
                    If Val(CadData(WWorkLine, 9)) - 1 = 34 Then
                        Radio壁複仕様O.Checked = True
                    End If
                    If Val(CadData(WWorkLine, 9)) - 1 = 35 Then
                        Radio壁複仕様P.Checked = True
                    End If
                    If Val(CadData(WWorkLine, 9)) - 1 = 36 Then
                        Radio壁複仕様Q.Checked = True
                    End If
                    If Val(CadData(WWorkLine, 9)) - 1 = 37 Then
                        Radio壁複仕様R.Checked = True
                    End If
                    If Val(CadData(WWorkLine, 9)) - 1 = 38 Then
                        Radio壁複仕様S.Checked = True
                    End If
                    If Val(CadData(WWorkLine, 9)) - 1 = 39 Then
                        Radio壁複仕様T.Checked = True
                    End If


                    ' Keeps the unshifted 1-based number. It is assigned before リスト７表示 runs, so
                    ' that routine sees this record's value if it reads KabeSiyobango.
                    KabeSiyobango = Val(CadData(WWorkLine, 9))

                    リスト７表示()
                    ' Columns 16 and 18 are read as 1-based choices: 1–4 for the 接仕変 radios and
                    ' 1–3 for the 劣変 radios. A value of 0 or out of range checks nothing and
                    ' leaves the previous radio.
                    If Val(CadData(WWorkLine, 16)) = 1 Then
                        Radio接仕変1.Checked = True
                    End If
                    If Val(CadData(WWorkLine, 16)) = 2 Then
                        Radio接仕変2.Checked = True
                    End If
                    If Val(CadData(WWorkLine, 16)) = 3 Then
                        Radio接仕変3.Checked = True
                    End If
                    If Val(CadData(WWorkLine, 16)) = 4 Then
                        Radio接仕変4.Checked = True
                    End If
                    If Val(CadData(WWorkLine, 18)) = 1 Then
                        Radio劣変1.Checked = True
                    End If
                    If Val(CadData(WWorkLine, 18)) = 2 Then
                        Radio劣変2.Checked = True
                    End If
                    If Val(CadData(WWorkLine, 18)) = 3 Then
                        Radio劣変3.Checked = True
                    End If

                    ' A zero in column 23 falls back to the shared KisoBunRui; otherwise the
                    ' record's own value of 1–3 is used. Example: column 23 "0" with KisoBunRui 2
                    ' checks Radio基仕変2, while "3" checks Radio基仕変3 whatever KisoBunRui holds.
                    If Val(CadData(WWorkLine, 23)) = 0 Then
                        If KisoBunRui = 1 Then
                            Radio基仕変1.Checked = True
                        End If
                        If KisoBunRui = 2 Then
                            Radio基仕変2.Checked = True
                        End If
                        If KisoBunRui = 3 Then
                            Radio基仕変3.Checked = True
                        End If
                    Else
                        If Val(CadData(WWorkLine, 23)) = 1 Then
                            Radio基仕変1.Checked = True
                        End If
                        If Val(CadData(WWorkLine, 23)) = 2 Then
                            Radio基仕変2.Checked = True
                        End If
                        If Val(CadData(WWorkLine, 23)) = 3 Then
                            Radio基仕変3.Checked = True
                        End If
                    End If
                    If Val(CadData(WWorkLine, 20)) = 0 Then
                        Radio開口幅1.Checked = True
                    End If
                    If Val(CadData(WWorkLine, 20)) = 1 Then
                        Radio開口幅2.Checked = True

                    End If

                    ' Radio開口種1 and Radio開口種2 follow column 21 only when column 20 is 1 to 3. For
                    ' any other column-20 value, both are unchecked, so neither shows as chosen.
                    If Val(CadData(WWorkLine, 20)) >= 1 And Val(CadData(WWorkLine, 20)) <= 3 Then
                        If Val(CadData(WWorkLine, 21)) = 1 Then
                            Radio開口種1.Checked = True
                        End If
                        If Val(CadData(WWorkLine, 21)) = 2 Then
                            Radio開口種2.Checked = True
                        End If
                    Else
                        Radio開口種1.Checked = False
                        Radio開口種2.Checked = False
                    End If
                    ' Columns 24, 25 and 26 are flags. Exactly 1 ticks the matching check box, and
                    ' any other value, including 0 or a blank, clears it.
                    If Val(CadData(WWorkLine, 24)) = 1 Then
                        Check劣変改修.Checked = True
                    Else
                        Check劣変改修.Checked = False
                    End If
                    If Val(CadData(WWorkLine, 25)) = 1 Then
                        Check接仕変改修.Checked = True
                    Else
                        Check接仕変改修.Checked = False
                    End If
                    If Val(CadData(WWorkLine, 26)) = 1 Then
                        Check基仕変改修.Checked = True
                    Else
                        Check基仕変改修.Checked = False
                    End If
                    ' Column 32 is shown with three decimals; Val turns a blank field into 0.000.
                    Text壁内法高.Text = Format(Val(CadData(WWorkLine, 32)), "0.000")


                    ' KabeYoso is indexed by the spec number minus 1, so spec 1 reads row 0. The
                    ' guard on a positive spec number keeps that index from going negative, and
                    ' with no spec both height boxes are left untouched. A positive value in
                    ' KabeYoso column 3 (column 5 for the second box) enables the box. A stored 0
                    ' in column 35 (or 36) shows as blank rather than 0.000.
                    If Val(CadData(WWorkLine, 9)) > 0 Then
                        If Val(KabeYoso(Val(CadData(WWorkLine, 9)) - 1, 3)) > 0 Then
                            Text外面材要素高.Enabled = True
                            If Val(CadData(WWorkLine, 35)) = 0 Then
                                Text外面材要素高.Text = ""
                            Else
                                Text外面材要素高.Text = Format(Val(CadData(WWorkLine, 35)), "0.000")
                            End If
                        Else
                            Text外面材要素高.Text = ""
                            Text外面材要素高.Enabled = False
                        End If

                        If Val(KabeYoso(Val(CadData(WWorkLine, 9)) - 1, 5)) > 0 Then
                            Text内面材要素高.Enabled = True
                            If Val(CadData(WWorkLine, 36)) = 0 Then
                                Text内面材要素高.Text = ""
                            Else
                                Text内面材要素高.Text = Format(Val(CadData(WWorkLine, 36)), "0.000")
                            End If
                        Else
                            Text内面材要素高.Text = ""
                            Text内面材要素高.Enabled = False
                        End If

                    End If

                    ' Radio筋かい変更無 is checked on every refresh of a type-4 record, so a choice made
                    ' for one record is not carried to the next.
                    Radio筋かい変更無.Checked = True

                    ' Scans records 1 to LineCount for the first type-201 entry whose column 25
                    ' equals this record's column 11. On a match, the Group制震金具 fields are filled
                    ' and GoTo skips the clearing code. With no match, or with LineCount 0, the
                    ' loop falls through and the group is disabled and emptied.
                    For i = 1 To LineCount
                        If CadData(i, 0) = 201 And CadData(i, 25) = CadData(WWorkLine, 11) Then
                            Group制震金具.Enabled = True
                            Label7.Enabled = True
                            Label17.Enabled = True
                            Text制震金具4.Enabled = True
                            Text制震金具2.Enabled = True
                            ' A blank column 5 shows as an empty box, and column 14 is formatted
                            ' with one decimal. Column 15 is shown and editable only when
                            ' TaiShindan is 2; otherwise that box is blanked and disabled.
                            If CadData(i, 5) = "" Then
                                Text制震金具1.Text = ""
                            Else
                                Text制震金具1.Text = CadData(i, 5)
                            End If
                            Text制震金具2.Text = Format(CadData(i, 14), "0.0")
                            If TaiShindan = 2 Then
                                Label10.Enabled = True
                                Text制震金具3.Enabled = True
                                Text制震金具3.Text = CadData(i, 15)
                            Else
                                Label10.Enabled = False
                                Text制震金具3.Text = ""
                                Text制震金具3.Enabled = False
                            End If
                            GoTo JYUNANABE1
                        End If
                    Next
                    ' Reached only when the scan found no matching type-201 record.
                    Label7.Enabled = False
                    Label10.Enabled = False
                    Label17.Enabled = False
                    Text制震金具1.Text = ""
                    Text制震金具2.Text = ""
                    Text制震金具3.Text = ""
                    Group制震金具.Enabled = False
' Jump target for a found match, so both paths go on to disable Panel耐震Con.
JYUNANABE1:

                    Panel耐震Con.Enabled = False

                    耐力壁文字列検索2()

                    ' KabeMojiChk2 is read right after 耐力壁文字列検索2 returns, so Group筋かい方向 follows
                    ' the outcome of that call for this record.
                    If KabeMojiChk2 = True Then
                        Group筋かい方向.Enabled = True

                    Else
                        Group筋かい方向.Enabled = False
                    End If

                ElseIf CadData(WWorkLine, 0) = 1 Then
                    ' Type-1 records hide the groups the type-4 path shows. With TaiShindan 2,
                    ' they also hide the extra groups that path reveals.
                    Group壁番号.Visible = False
                    Group接合部仕様.Visible = False
                    Group基礎仕様.Visible = False
                    Group制震金具.Visible = False
                    Group開口低減.Visible = False

                    If TaiShindan = 2 Then
                        Group劣化程度.Visible = False
                        Group開口低減.Visible = False
                        Group筋かい方向.Visible = False
                        Group壁内法高.Visible = False
                        Group外面材要素高.Visible = False
                        Group内面材要素高.Visible = False
                    End If

                End If
                ' Focus moves to Button終了 only when a refresh ran, not on quiet ticks.
                Button終了.Focus()
            End If

        ElseIf WorkSentakuSyile = 0 Then

            ' Kind 0 splits on record type. A type-1 record sets YukaHojosenChk, gets the same
            ' segment layout as kind 1, and then hides four groups. Any other record goes to the
            ' ElseIf below. The type-1 path does its own Work test, so a type-1 record never
            ' reaches that ElseIf, even when its coordinates changed.
            If CadData(WWorkLine, 0) = 1 Then
                YukaHojosenChk = True
                If Work(0) <> WWxx1 Or Work(1) <> WWxx2 Or Work(2) <> WWyy1 Or Work(3) <> WWyy2 Then  '座標に変更があった
                    Work(0) = WWxx1
                    Work(1) = WWxx2
                    Work(2) = WWyy1
                    Work(3) = WWyy2
                    ZahyoSantei()

                    ' Same hide-then-reveal layout as kind 1: ＣＭ stays visible but disabled and
                    ' dark gray, and the visible set depends on the segment's direction.
                    Radio基準ＬＵ.Visible = False
                    Radio基準ＬＭ.Visible = False
                    Radio基準ＬＤ.Visible = False
                    Radio基準ＣＵ.Visible = False
                    Radio基準ＣＭ.Visible = False
                    Radio基準ＣＤ.Visible = False
                    Radio基準ＲＵ.Visible = False
                    Radio基準ＲＭ.Visible = False
                    Radio基準ＲＤ.Visible = False
                    Radio基準ＣＭ.Enabled = False
                    Radio基準ＣＭ.BackColor = Color.DarkGray
                    If WWxx1 = WWxx2 Then
                        Radio基準ＣＵ.Visible = True
                        Radio基準ＣＭ.Visible = True
                        Radio基準ＣＤ.Visible = True
                        TextＹ方向長.Enabled = True
                        TextＸ方向長.Enabled = False
                        Text斜め軸長.Enabled = False
                        TextＸ方向増減.Enabled = False
                        TextＸ方向増減.Text = "0.0"
                        TextＹ方向増減.Enabled = True
                        TextＹ方向増減.Text = "0.0"
                        Text斜め軸増減.Enabled = False
                        Text斜め軸増減.Text = "0.0"
                        Button1.Enabled = False
                        Button2.Enabled = True
                        Button3.Enabled = False
                        Button4.Enabled = False
                        Button5.Enabled = True
                        Button6.Enabled = False
                        Label2.Enabled = False
                        Label3.Enabled = True
                        Label性能壁倍率.Enabled = True
                        Label6.Enabled = True
                    Else
                        If WWyy1 = WWyy2 Then
                            Radio基準ＬＭ.Visible = True
                            Radio基準ＣＭ.Visible = True
                            Radio基準ＲＭ.Visible = True
                            TextＸ方向長.Enabled = True
                            TextＹ方向長.Enabled = False
                            Text斜め軸長.Enabled = False
                            TextＸ方向増減.Enabled = True
                            TextＸ方向増減.Text = "0.0"
                            TextＹ方向増減.Enabled = False
                            TextＹ方向増減.Text = "0.0"
                            Text斜め軸増減.Enabled = False
                            Text斜め軸増減.Text = "0.0"
                            Button1.Enabled = True
                            Button2.Enabled = False
                            Button3.Enabled = False
                            Button4.Enabled = True
                            Button5.Enabled = False
                            Button6.Enabled = False
                            Label2.Enabled = True
                            Label3.Enabled = False
                            Label性能壁倍率.Enabled = True
                            Label6.Enabled = True

                        Else
                            If WWyy1 < WWyy2 Then
                                If WWxx1 < WWxx2 Then
                                    Radio基準ＬＤ.Visible = True
                                    Radio基準ＣＭ.Visible = True
                                    Radio基準ＲＵ.Visible = True
                                Else
                                    Radio基準ＬＵ.Visible = True
                                    Radio基準ＣＭ.Visible = True
                                    Radio基準ＲＤ.Visible = True
                                End If
                            ElseIf WWyy1 > WWyy2 Then
                                If WWxx1 < WWxx2 Then
                                    Radio基準ＬＵ.Visible = True
                                    Radio基準ＣＭ.Visible = True
                                    Radio基準ＲＤ.Visible = True
                                Else
                                    Radio基準ＬＤ.Visible = True
                                    Radio基準ＣＭ.Visible = True
                                    Radio基準ＲＵ.Visible = True
                                End If
                            End If
                            TextＸ方向長.Enabled = True
                            TextＹ方向長.Enabled = True
                            Text斜め軸長.Enabled = True
                            TextＸ方向増減.Enabled = True
                            TextＸ方向増減.Text = "0.0"
                            TextＹ方向増減.Enabled = True
                            TextＹ方向増減.Text = "0.0"
                            Text斜め軸増減.Enabled = True
                            Text斜め軸増減.Text = "0.0"
                            Button1.Enabled = True
                            Button2.Enabled = True
                            Button3.Enabled = True
                            Button4.Enabled = True
                            Button5.Enabled = True
                            Button6.Enabled = True
                            Label2.Enabled = True
                            Label3.Enabled = True
                            Label性能壁倍率.Enabled = True
                            Label6.Enabled = True
                        End If
                    End If

                    ' Same length rule as kind 1: add 0.01, multiply by 10, truncate, then divide
                    ' by 10. Example: 910 by 910 gives 1286.934…, then 12869.44…, Fix gives 12869,
                    ' and the result is 1286.9.
                    KabeKobaiXY = Fix((Sqrt(Abs(WWxx1 - WWxx2) ^ 2 + Abs(WWyy1 - WWyy2) ^ 2) + 0.01) * 10) / 10
                    KabeKobaiX = WWxx2 - WWxx1
                    KabeKobaiY = WWyy2 - WWyy1
                    Text斜め軸長.Text = Format(KabeKobaiXY, "0.0")
                    If KabeKobaiX = 0 Or KabeKobaiY = 0 Or KabeKobaiXY = 0 Then
                        Button7.Enabled = False
                        Label4.Enabled = False
                    Else
                        Button7.Enabled = True
                        Label4.Enabled = True
                    End If

                    ' Same validity rule and defaults for Kijunten as kind 1. Because ＣＭ was just
                    ' disabled, a code of 0 is always replaced by a direction-based default here.
                    If Kijunten = 0 _
                OrElse (Kijunten = 8 And Radio基準ＬＵ.Enabled = False) _
                OrElse (Kijunten = 3 And Radio基準ＬＭ.Enabled = False) _
                OrElse (Kijunten = 7 And Radio基準ＬＤ.Enabled = False) _
                OrElse (Kijunten = 1 And Radio基準ＣＵ.Enabled = False) _
                OrElse (Kijunten = 2 And Radio基準ＣＤ.Enabled = False) _
                OrElse (Kijunten = 5 And Radio基準ＲＵ.Enabled = False) _
                OrElse (Kijunten = 4 And Radio基準ＲＭ.Enabled = False) _
                OrElse (Kijunten = 6 And Radio基準ＲＤ.Enabled = False) _
                OrElse (Kijunten = 8 And Radio基準ＬＵ.Visible = False) _
                OrElse (Kijunten = 3 And Radio基準ＬＭ.Visible = False) _
                OrElse (Kijunten = 7 And Radio基準ＬＤ.Visible = False) _
                OrElse (Kijunten = 1 And Radio基準ＣＵ.Visible = False) _
                OrElse (Kijunten = 2 And Radio基準ＣＤ.Visible = False) _
                OrElse (Kijunten = 5 And Radio基準ＲＵ.Visible = False) _
                OrElse (Kijunten = 4 And Radio基準ＲＭ.Visible = False) _
                OrElse (Kijunten = 6 And Radio基準ＲＤ.Visible = False) Then
                        If WWxx1 = WWxx2 Then
                            Kijunten = 1
                            Radio基準ＣＵ.Checked = True
                        ElseIf WWyy1 = WWyy2 Then
                            Kijunten = 3
                            Radio基準ＬＭ.Checked = True
                        Else
                            If WWyy1 < WWyy2 Then
                                If WWxx1 < WWxx2 Then
                                    If Kijunten <> 5 And Kijunten <> 7 Then
                                        Kijunten = 5
                                        Radio基準ＲＵ.Checked = True
                                    End If
                                Else
                                    If Kijunten <> 6 And Kijunten <> 8 Then
                                        Kijunten = 6
                                        Radio基準ＲＤ.Checked = True
                                    End If
                                End If
                            ElseIf WWyy1 > WWyy2 Then
                                If WWxx1 < WWxx2 Then
                                    If Kijunten <> 6 And Kijunten <> 8 Then
                                        Kijunten = 6
                                        Radio基準ＲＤ.Checked = True
                                    End If
                                Else
                                    If Kijunten <> 5 And Kijunten <> 7 Then
                                        Kijunten = 5
                                        Radio基準ＲＵ.Checked = True
                                    End If
                                End If
                            End If
                        End If
                    Else

                        If Kijunten = 8 Then
                            Radio基準ＬＵ.Checked = True
                        End If
                        If Kijunten = 3 Then
                            Radio基準ＬＭ.Checked = True
                        End If
                        If Kijunten = 7 Then
                            Radio基準ＬＤ.Checked = True
                        End If
                        If Kijunten = 1 Then
                            Radio基準ＣＵ.Checked = True
                        End If
                        If Kijunten = 0 Then
                            Radio基準ＣＭ.Checked = True
                        End If
                        If Kijunten = 2 Then
                            Radio基準ＣＤ.Checked = True
                        End If
                        If Kijunten = 5 Then
                            Radio基準ＲＵ.Checked = True
                        End If
                        If Kijunten = 4 Then
                            Radio基準ＲＭ.Checked = True
                        End If
                        If Kijunten = 6 Then
                            Radio基準ＲＤ.Checked = True
                        End If
                    End If

                    ' After the layout, type-1 records under kind 0 hide Group壁番号, Group部屋名,
                    ' Group物置高 and Group床属性. The non-type-1 path below does the opposite and shows
                    ' Group部屋名 and Group床属性.
                    Group壁番号.Visible = False

                    Group部屋名.Visible = False

                    Group物置高.Visible = False

                    Group床属性.Visible = False

                    Button終了.Focus()
                End If
            ElseIf Work(0) <> WWxx1 Or Work(1) <> WWxx2 Or Work(2) <> WWyy1 Or Work(3) <> WWyy2 Then  '座標に変更があった
                ' Non-type-1 records under kind 0 refresh only when a coordinate changed.
                ' YukaHojosenChk is cleared here and set only on the type-1 path above.
                Work(0) = WWxx1
                Work(1) = WWxx2
                Work(2) = WWyy1
                Work(3) = WWyy2
                YukaHojosenChk = False
                Text斜め軸長.Enabled = False
                Text斜め軸増減.Enabled = False
                Group部屋名.Visible = True
                Group床属性.Visible = True

                ' When SentakuKaku3Count is positive, or SentakuKaku4Count is positive with
                ' KaitenChk set, every size and coordinate box is blanked. The step buttons,
                ' Button7 and the geometry groups are disabled, leaving only Group部屋名 enabled.
                If SentakuKaku3Count > 0 Or (SentakuKaku4Count > 0 And KaitenChk = True) Then
                    TextＸ方向長.Text = ""
                    TextＹ方向長.Text = ""
                    TextＸ方向増減.Text = ""
                    TextＹ方向増減.Text = ""
                    Text斜め軸長.Text = ""
                    Text斜め軸増減.Text = ""
                    TextＸ座標基準.Text = ""
                    TextＹ座標基準.Text = ""
                    TextＸ座標オフセット.Text = ""
                    TextＹ座標オフセット.Text = ""
                    Button1.Enabled = False
                    Button4.Enabled = False
                    Button2.Enabled = False
                    Button5.Enabled = False
                    Button3.Enabled = False
                    Button6.Enabled = False
                    Button7.Enabled = False
                    Label4.Enabled = False
                    Group基準点.Enabled = False
                    Group壁番号.Enabled = False
                    Group大きさ.Enabled = False
                    Group基準座標.Enabled = False
                    Group部屋名.Enabled = True
                Else
                    ' Otherwise the X and Y controls and the four axis step buttons are enabled.
                    ' Button3, Button6, Button7 and Label4 stay off, and the diagonal length shows
                    ' "0.0".
                    Button1.Enabled = True
                    Button4.Enabled = True
                    Button2.Enabled = True
                    Button5.Enabled = True
                    Button3.Enabled = False
                    Button6.Enabled = False
                    Button7.Enabled = False
                    Label4.Enabled = False
                    TextＸ方向長.Enabled = True
                    TextＹ方向長.Enabled = True
                    TextＸ方向増減.Enabled = True
                    TextＹ方向増減.Enabled = True
                    Text斜め軸長.Text = "0.0"
                    Label2.Enabled = True
                    Label3.Enabled = True
                    Label性能壁倍率.Enabled = True
                    Label6.Enabled = True
                    Group基準点.Enabled = True
                    Group壁番号.Enabled = False
                    Group大きさ.Enabled = True
                    Group基準座標.Enabled = True
                    Group部屋名.Enabled = True
                End If

                ' With SentakuKaku3Count at 0, ZahyoSantei runs only when SentakuKaku4Count is
                ' positive and KaitenChk is false. All nine reference radios are offered and ＣＭ is
                ' enabled, unlike in the segment layouts. ＣＭ is tinted with RGB 192, 255, 255 when
                ' Kijunten is 0 and returned to the control color otherwise.
                If SentakuKaku3Count = 0 Then
                    If SentakuKaku4Count > 0 And KaitenChk = False Then
                        ZahyoSantei()
                    End If
                    Radio基準ＬＵ.Visible = True
                    Radio基準ＬＭ.Visible = True
                    Radio基準ＬＤ.Visible = True
                    Radio基準ＣＵ.Visible = True
                    Radio基準ＣＭ.Visible = True
                    Radio基準ＣＤ.Visible = True
                    Radio基準ＲＵ.Visible = True
                    Radio基準ＲＭ.Visible = True
                    Radio基準ＲＤ.Visible = True
                    Radio基準ＣＭ.Enabled = True
                    If Kijunten = 0 Then
                        Radio基準ＣＭ.BackColor = Color.FromArgb(192, 255, 255)
                    Else
                        Radio基準ＣＭ.BackColor = Color.FromKnownColor(KnownColor.Control)
                    End If
                    If Kijunten = 8 Then
                        Radio基準ＬＵ.Checked = True
                    End If
                    If Kijunten = 3 Then
                        Radio基準ＬＭ.Checked = True
                    End If
                    If Kijunten = 7 Then
                        Radio基準ＬＤ.Checked = True
                    End If
                    If Kijunten = 1 Then
                        Radio基準ＣＵ.Checked = True
                    End If
                    If Kijunten = 0 Then
                        Radio基準ＣＭ.Checked = True
                    End If
                    If Kijunten = 2 Then
                        Radio基準ＣＤ.Checked = True
                    End If
                    If Kijunten = 5 Then
                        Radio基準ＲＵ.Checked = True
                    End If
                    If Kijunten = 4 Then
                        Radio基準ＲＭ.Checked = True
                    End If
                    If Kijunten = 6 Then
                        Radio基準ＲＤ.Checked = True
                    End If
                End If

                ' Situmei and SitumeiHyoji fill Combo部屋名 and Check部屋名非表示, and only a value of 1
                ' ticks the box. YukaZokuSei 1 and 2 pick their own radios. Every other value,
                ' including 0, falls to Radio面積重心考慮有.
                Combo部屋名.Text = Situmei
                If SitumeiHyoji = 1 Then
                    Check部屋名非表示.Checked = True
                Else
                    Check部屋名非表示.Checked = False
                End If
                If YukaZokuSei = 1 Then
                    Radio面積考慮有重心考慮無.Checked = True
                ElseIf YukaZokuSei = 2 Then
                    Radio面積重心考慮無.Checked = True
                Else
                    Radio面積重心考慮有.Checked = True
                End If
                Button終了.Focus()
            End If

        ElseIf WorkSentakuSyile = 6 Then
            ' Kind 6 uses the same four-coordinate cache as the segment kinds.
            If Work(0) <> WWxx1 Or Work(1) <> WWxx2 Or Work(2) <> WWyy1 Or Work(3) <> WWyy2 Then  '座標に変更があった
                Work(0) = WWxx1
                Work(1) = WWxx2
                Work(2) = WWyy1
                Work(3) = WWyy2

                ' With KaitenChk set, the geometry groups are disabled and all size and coordinate
                ' boxes are blanked, while Button1 to Button6 are enabled. Otherwise the geometry
                ' groups other than Group壁番号 are enabled. In both cases ZahyoSantei then runs and
                ' all nine reference radios are shown.
                If KaitenChk = True Then
                    Group基準点.Enabled = False
                    Group壁番号.Enabled = False
                    Group大きさ.Enabled = False
                    Group基準座標.Enabled = False
                    TextＸ方向長.Text = ""
                    TextＹ方向長.Text = ""
                    TextＸ方向増減.Text = ""
                    TextＹ方向増減.Text = ""
                    Text斜め軸長.Text = ""
                    Text斜め軸増減.Text = ""
                    TextＸ座標基準.Text = ""
                    TextＹ座標基準.Text = ""
                    TextＸ座標オフセット.Text = ""
                    TextＹ座標オフセット.Text = ""
                    Button1.Enabled = True
                    Button2.Enabled = True
                    Button3.Enabled = True
                    Button4.Enabled = True
                    Button5.Enabled = True
                    Button6.Enabled = True

                Else
                    Group基準点.Enabled = True
                    Group壁番号.Enabled = False
                    Group大きさ.Enabled = True
                    Group基準座標.Enabled = True
                End If

                ZahyoSantei()
                Radio基準ＬＵ.Visible = True
                Radio基準ＬＭ.Visible = True
                Radio基準ＬＤ.Visible = True
                Radio基準ＣＵ.Visible = True
                Radio基準ＣＭ.Visible = True
                Radio基準ＣＤ.Visible = True
                Radio基準ＲＵ.Visible = True
                Radio基準ＲＭ.Visible = True
                Radio基準ＲＤ.Visible = True

                ' KoyaTakasa is multiplied by 1000 for display; for example, 1.4 becomes "1400.0".
                Text物置高.Text = Format(KoyaTakasa * 1000, "0.0")
                Button終了.Focus()

            End If
            ' Runs on every tick of kind 6, outside the change test, so the label follows
            ' MaxKoyaTakasa for the current Kaisu even while the selection stays put. Val of the
            ' label text ("1400.0" gives 1400) is compared with the scaled value, and the label is
            ' rewritten only when they differ. Kaisu must be a valid index into MaxKoyaTakasa.
            If Val(Label物置最大高.Text) <> (MaxKoyaTakasa(Kaisu) * 1000) Then
                Label物置最大高.Text = Format(MaxKoyaTakasa(Kaisu) * 1000, "0.0")
            End If

        ElseIf WorkSentakuSyile = 3 Then
            ' Kind 3 compares only Work(0) and Work(2), against the start coordinates. A change to
            ' WWxx2 or WWyy2 alone does not trigger a refresh, and Work(1) and Work(3) are left as
            ' they were.
            If Work(0) <> WWxx1 Or Work(2) <> WWyy1 Then  '座標に変更があった
                Work(0) = WWxx1
                Work(2) = WWyy1
                ' The start coordinates go straight into the reference boxes with one decimal. The
                ' drawing step is never reached for kind 3, because the method returns right after
                ' the branch chain.
                TextＸ座標基準.Text = Format(WWxx1, "0.0")
                TextＹ座標基準.Text = Format(WWyy1, "0.0")
                ' Column 9 is again 1-based here: values 1–6 pick Radio柱小径1–6, and anything else
                ' leaves the previous choice.
                If Val(CadData(WWorkLine, 9)) - 1 = 0 Then
                    Radio柱小径1.Checked = True
                End If
                If Val(CadData(WWorkLine, 9)) - 1 = 1 Then
                    Radio柱小径2.Checked = True
                End If
                If Val(CadData(WWorkLine, 9)) - 1 = 2 Then
                    Radio柱小径3.Checked = True
                End If
                If Val(CadData(WWorkLine, 9)) - 1 = 3 Then
                    Radio柱小径4.Checked = True
                End If
                If Val(CadData(WWorkLine, 9)) - 1 = 4 Then
                    Radio柱小径5.Checked = True
                End If
                If Val(CadData(WWorkLine, 9)) - 1 = 5 Then
                    Radio柱小径6.Checked = True
                End If
                ' Column 10 drives Radio柱材質1–3 only when TaiShindan is 2. Otherwise all three are
                ' unchecked, so no choice shows.
                If TaiShindan = 2 Then
                    If Val(CadData(WWorkLine, 10)) - 1 = 0 Then
                        Radio柱材質1.Checked = True
                    End If
                    If Val(CadData(WWorkLine, 10)) - 1 = 1 Then
                        Radio柱材質2.Checked = True
                    End If
                    If Val(CadData(WWorkLine, 10)) - 1 = 2 Then
                        Radio柱材質3.Checked = True
                    End If
                Else
                    Radio柱材質1.Checked = False
                    Radio柱材質2.Checked = False
                    Radio柱材質3.Checked = False
                End If
                ' For these records, the 劣変 choice comes from column 11 rather than column 18 as
                ' for type-4 records, so a column's meaning depends on the kind of selection.
                If Val(CadData(WWorkLine, 11)) = 1 Then
                    Radio劣変1.Checked = True
                End If
                If Val(CadData(WWorkLine, 11)) = 2 Then
                    Radio劣変2.Checked = True
                End If
                If Val(CadData(WWorkLine, 11)) = 3 Then
                    Radio劣変3.Checked = True
                End If

                ' Column 15 maps 1 and 2 to Radio垂腰壁X1 and X2, and 0 to X3; other values leave the
                ' previous choice.
                If Val(CadData(WWorkLine, 15)) = 1 Then
                    Radio垂腰壁X1.Checked = True
                End If
                If Val(CadData(WWorkLine, 15)) = 2 Then
                    Radio垂腰壁X2.Checked = True
                End If
                If Val(CadData(WWorkLine, 15)) = 0 Then
                    Radio垂腰壁X3.Checked = True
                End If

                ' A 0 in column 17 disables all six Radio垂壁厚X radios. Group垂壁Ｘ is then disabled
                ' only when X3 is checked, so it stays enabled for choice 1 or 2. Any nonzero
                ' value enables the group and checks the radio with the same number. Example:
                ' columns 15 and 17 both "0" check X3 and disable Group垂壁Ｘ.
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
                    If Val(CadData(WWorkLine, 17)) = 1 Then
                        Radio垂壁厚X1.Checked = True
                    End If
                    If Val(CadData(WWorkLine, 17)) = 2 Then
                        Radio垂壁厚X2.Checked = True
                    End If
                    If Val(CadData(WWorkLine, 17)) = 3 Then
                        Radio垂壁厚X3.Checked = True
                    End If
                    If Val(CadData(WWorkLine, 17)) = 4 Then
                        Radio垂壁厚X4.Checked = True
                    End If
                    If Val(CadData(WWorkLine, 17)) = 5 Then
                        Radio垂壁厚X5.Checked = True
                    End If
                    If Val(CadData(WWorkLine, 17)) = 6 Then
                        Radio垂壁厚X6.Checked = True
                    End If
                End If

                ' Column 16 handles Group垂壁ＸＬ the same way, with its two radios.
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
                    If Val(CadData(WWorkLine, 16)) = 1 Then
                        Radio垂壁LX1.Checked = True
                    End If
                    If Val(CadData(WWorkLine, 16)) = 2 Then
                        Radio垂壁LX2.Checked = True
                    End If
                End If


                ' Columns 22, 24 and 23 repeat the X rules for Y. Column 22 drives Radio垂腰壁Y1–Y3,
                ' column 24 the six Radio垂壁厚Y radios and Group垂壁Ｙ, and column 23 Radio垂壁LY1–LY2
                ' and Group垂壁ＹＬ.
                If Val(CadData(WWorkLine, 22)) = 1 Then
                    Radio垂腰壁Y1.Checked = True
                End If
                If Val(CadData(WWorkLine, 22)) = 2 Then
                    Radio垂腰壁Y2.Checked = True
                End If
                If Val(CadData(WWorkLine, 22)) = 0 Then
                    Radio垂腰壁Y3.Checked = True
                End If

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
                    If Val(CadData(WWorkLine, 24)) = 1 Then
                        Radio垂壁厚Y1.Checked = True
                    End If
                    If Val(CadData(WWorkLine, 24)) = 2 Then
                        Radio垂壁厚Y2.Checked = True
                    End If
                    If Val(CadData(WWorkLine, 24)) = 3 Then
                        Radio垂壁厚Y3.Checked = True
                    End If
                    If Val(CadData(WWorkLine, 24)) = 4 Then
                        Radio垂壁厚Y4.Checked = True
                    End If
                    If Val(CadData(WWorkLine, 24)) = 5 Then
                        Radio垂壁厚Y5.Checked = True
                    End If
                    If Val(CadData(WWorkLine, 24)) = 6 Then
                        Radio垂壁厚Y6.Checked = True
                    End If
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
                    If Val(CadData(WWorkLine, 23)) = 1 Then
                        Radio垂壁LY1.Checked = True
                    End If
                    If Val(CadData(WWorkLine, 23)) = 2 Then
                        Radio垂壁LY2.Checked = True
                    End If
                End If
                Button終了.Focus()
            End If
        ElseIf WorkSentakuSyile = 4 Then
            ' Kind 4 reuses the segment layout but handles only axis-aligned segments. A diagonal
            ' leaves all nine radios hidden and does not touch the length boxes or buttons. ＣＭ is
            ' not disabled in this branch.
            If Work(0) <> WWxx1 Or Work(1) <> WWxx2 Or Work(2) <> WWyy1 Or Work(3) <> WWyy2 Then '座標に変更があった
                Work(0) = WWxx1
                Work(1) = WWxx2
                Work(2) = WWyy1
                Work(3) = WWyy2
                ZahyoSantei()
                Radio基準ＬＵ.Visible = False
                Radio基準ＬＭ.Visible = False
                Radio基準ＬＤ.Visible = False
                Radio基準ＣＵ.Visible = False
                Radio基準ＣＭ.Visible = False
                Radio基準ＣＤ.Visible = False
                Radio基準ＲＵ.Visible = False
                Radio基準ＲＭ.Visible = False
                Radio基準ＲＤ.Visible = False
                ' Vertical and horizontal cases toggle only the X and Y length and increment boxes
                ' and Button1, Button2, Button4 and Button5; the diagonal controls are left alone.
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
                    Button2.Enabled = True
                    Button4.Enabled = False
                    Button5.Enabled = True
                Else
                    If WWyy1 = WWyy2 Then
                        Radio基準ＣＭ.Visible = True
                        Radio基準ＬＭ.Visible = True
                        Radio基準ＲＭ.Visible = True
                        TextＸ方向長.Enabled = True
                        TextＹ方向長.Enabled = False
                        TextＸ方向増減.Enabled = True
                        TextＸ方向増減.Text = "0.0"
                        TextＹ方向増減.Enabled = False
                        TextＹ方向増減.Text = "0.0"
                        Button1.Enabled = True
                        Button2.Enabled = False
                        Button4.Enabled = True
                        Button5.Enabled = False

                    End If
                End If
                ' Same validity test as the segment kinds, but any rejected code resets to 0 and
                ' checks ＣＭ. Example: Kijunten 5 with a diagonal segment, where every radio stays
                ' hidden, fails the hidden test and becomes 0.
                If Kijunten = 0 _
                OrElse (Kijunten = 8 And Radio基準ＬＵ.Enabled = False) _
                OrElse (Kijunten = 3 And Radio基準ＬＭ.Enabled = False) _
                OrElse (Kijunten = 7 And Radio基準ＬＤ.Enabled = False) _
                OrElse (Kijunten = 1 And Radio基準ＣＵ.Enabled = False) _
                OrElse (Kijunten = 2 And Radio基準ＣＤ.Enabled = False) _
                OrElse (Kijunten = 5 And Radio基準ＲＵ.Enabled = False) _
                OrElse (Kijunten = 4 And Radio基準ＲＭ.Enabled = False) _
                OrElse (Kijunten = 6 And Radio基準ＲＤ.Enabled = False) _
                OrElse (Kijunten = 8 And Radio基準ＬＵ.Visible = False) _
                OrElse (Kijunten = 3 And Radio基準ＬＭ.Visible = False) _
                OrElse (Kijunten = 7 And Radio基準ＬＤ.Visible = False) _
                OrElse (Kijunten = 1 And Radio基準ＣＵ.Visible = False) _
                OrElse (Kijunten = 2 And Radio基準ＣＤ.Visible = False) _
                OrElse (Kijunten = 5 And Radio基準ＲＵ.Visible = False) _
                OrElse (Kijunten = 4 And Radio基準ＲＭ.Visible = False) _
                OrElse (Kijunten = 6 And Radio基準ＲＤ.Visible = False) Then

                    Kijunten = 0
                    Radio基準ＣＭ.Checked = True

                Else
                    If Kijunten = 8 Then
                        Radio基準ＬＵ.Checked = True
                    End If
                    If Kijunten = 3 Then
                        Radio基準ＬＭ.Checked = True
                    End If
                    If Kijunten = 7 Then
                        Radio基準ＬＤ.Checked = True
                    End If
                    If Kijunten = 1 Then
                        Radio基準ＣＵ.Checked = True
                    End If
                    If Kijunten = 0 Then
                        Radio基準ＣＭ.Checked = True
                    End If
                    If Kijunten = 2 Then
                        Radio基準ＣＤ.Checked = True
                    End If
                    If Kijunten = 5 Then
                        Radio基準ＲＵ.Checked = True
                    End If
                    If Kijunten = 4 Then
                        Radio基準ＲＭ.Checked = True
                    End If
                    If Kijunten = 6 Then
                        Radio基準ＲＤ.Checked = True
                    End If
                End If

                Button終了.Focus()

            End If

        ElseIf WorkSentakuSyile = 11 Then

            ' Kind 11 detects a change by record index. WorkNO holds the last refreshed index, so
            ' moving to another record refreshes even if its coordinates match. Editing the same
            ' record's coordinates does not.
            If WorkNO <> WWorkLine Then

                ' Type-12 records disable both groups and clear every radio, their background
                ' colors and the three area labels, so nothing from an earlier type-13 record
                ' remains.
                If CadData(WWorkLine, 0) = 12 Then
                    Group火打梁.Enabled = False
                    Group水平構面.Enabled = False
                    Radio火打17.Checked = False
                    Radio火打18.Checked = False
                    Radio火打19.Checked = False
                    Radio火打20.Checked = False
                    Radio火打21.Checked = False
                    Radio火打22.Checked = False
                    Radio火打23.Checked = False
                    Radio火打24.Checked = False
                    Radio火打25.Checked = False
                    Radio火打無.Checked = False
                    Radio面材１.Checked = False
                    Radio面材２.Checked = False
                    Radio面材３.Checked = False
                    Radio面材４.Checked = False
                    Radio面材５.Checked = False
                    Radio面材６.Checked = False
                    Radio面材７.Checked = False
                    Radio面材８.Checked = False
                    Radio面材９.Checked = False
                    Radio面材１０.Checked = False
                    Radio面材１１.Checked = False
                    Radio面材１２.Checked = False
                    Radio面材１３.Checked = False
                    Radio面材１４.Checked = False
                    Radio面材１５.Checked = False
                    Radio面材１６.Checked = False
                    Radio面材０.Checked = False
                    Radio面材１７.Checked = False
                    Radio面材１８.Checked = False
                    Radio面材１９.Checked = False
                    Radio面材２０.Checked = False
                    Radio面材２１.Checked = False

                    Radio火打17.BackColor = Color.FromKnownColor(KnownColor.Control)
                    Radio火打18.BackColor = Color.FromKnownColor(KnownColor.Control)
                    Radio火打19.BackColor = Color.FromKnownColor(KnownColor.Control)
                    Radio火打20.BackColor = Color.FromKnownColor(KnownColor.Control)
                    Radio火打21.BackColor = Color.FromKnownColor(KnownColor.Control)
                    Radio火打22.BackColor = Color.FromKnownColor(KnownColor.Control)
                    Radio火打23.BackColor = Color.FromKnownColor(KnownColor.Control)
                    Radio火打24.BackColor = Color.FromKnownColor(KnownColor.Control)
                    Radio火打25.BackColor = Color.FromKnownColor(KnownColor.Control)
                    Radio火打無.BackColor = Color.FromKnownColor(KnownColor.Control)
                    Radio面材１.BackColor = Color.FromKnownColor(KnownColor.Control)
                    Radio面材２.BackColor = Color.FromKnownColor(KnownColor.Control)
                    Radio面材３.BackColor = Color.FromKnownColor(KnownColor.Control)
                    Radio面材４.BackColor = Color.FromKnownColor(KnownColor.Control)
                    Radio面材５.BackColor = Color.FromKnownColor(KnownColor.Control)
                    Radio面材６.BackColor = Color.FromKnownColor(KnownColor.Control)
                    Radio面材７.BackColor = Color.FromKnownColor(KnownColor.Control)
                    Radio面材８.BackColor = Color.FromKnownColor(KnownColor.Control)
                    Radio面材９.BackColor = Color.FromKnownColor(KnownColor.Control)
                    Radio面材１０.BackColor = Color.FromKnownColor(KnownColor.Control)
                    Radio面材１１.BackColor = Color.FromKnownColor(KnownColor.Control)
                    Radio面材１２.BackColor = Color.FromKnownColor(KnownColor.Control)
                    Radio面材１３.BackColor = Color.FromKnownColor(KnownColor.Control)
                    Radio面材１４.BackColor = Color.FromKnownColor(KnownColor.Control)
                    Radio面材１５.BackColor = Color.FromKnownColor(KnownColor.Control)
                    Radio面材１６.BackColor = Color.FromKnownColor(KnownColor.Control)
                    Radio面材０.BackColor = Color.FromKnownColor(KnownColor.Control)
                    Radio面材１７.BackColor = Color.FromKnownColor(KnownColor.Control)
                    Radio面材１８.BackColor = Color.FromKnownColor(KnownColor.Control)
                    Radio面材１９.BackColor = Color.FromKnownColor(KnownColor.Control)
                    Radio面材２０.BackColor = Color.FromKnownColor(KnownColor.Control)
                    Radio面材２１.BackColor = Color.FromKnownColor(KnownColor.Control)
                    Label火打面積.Text = ""
                    Label火打面積1.Text = ""
                    Label火打面積2.Text = ""
                ElseIf CadData(WWorkLine, 0) = 13 Then

                    ' Type-13 records enable both groups and check the radios matching their
                    ' columns. Radios are not cleared first, so a value outside the mapped ranges
                    ' keeps whatever was checked before.
                    Group火打梁.Enabled = True
                    Group水平構面.Enabled = True
                    ' Column 12 below 17, or exactly 26, checks Radio火打無. Values 17–25 check the
                    ' radio with the same number, and values above 26 leave the previous choice.
                    If Val(CadData(WWorkLine, 12)) < 17 Then
                        Radio火打無.Checked = True
                    Else
                        If Val(CadData(WWorkLine, 12)) = 17 Then
                            Radio火打17.Checked = True
                        End If
                        If Val(CadData(WWorkLine, 12)) = 18 Then
                            Radio火打18.Checked = True
                        End If
                        If Val(CadData(WWorkLine, 12)) = 19 Then
                            Radio火打19.Checked = True
                        End If
                        If Val(CadData(WWorkLine, 12)) = 20 Then
                            Radio火打20.Checked = True
                        End If
                        If Val(CadData(WWorkLine, 12)) = 21 Then
                            Radio火打21.Checked = True
                        End If
                        If Val(CadData(WWorkLine, 12)) = 22 Then
                            Radio火打22.Checked = True
                        End If
                        If Val(CadData(WWorkLine, 12)) = 23 Then
                            Radio火打23.Checked = True
                        End If
                        If Val(CadData(WWorkLine, 12)) = 24 Then
                            Radio火打24.Checked = True
                        End If
                        If Val(CadData(WWorkLine, 12)) = 25 Then
                            Radio火打25.Checked = True
                        End If
                        If Val(CadData(WWorkLine, 12)) = 26 Then
                            Radio火打無.Checked = True
                        End If
                    End If

                    ' Column 10 maps 1–16 to Radio面材１–１６, 17 to Radio面材０, and 18–22 to
                    ' Radio面材１７–２１. From 18 up, the radio number is one less than the value; for
                    ' example, 18 checks Radio面材１７.
                    If Val(CadData(WWorkLine, 10)) = 1 Then
                        Radio面材１.Checked = True
                    End If
                    If Val(CadData(WWorkLine, 10)) = 2 Then
                        Radio面材２.Checked = True
                    End If
                    If Val(CadData(WWorkLine, 10)) = 3 Then
                        Radio面材３.Checked = True
                    End If
                    If Val(CadData(WWorkLine, 10)) = 4 Then
                        Radio面材４.Checked = True
                    End If
                    If Val(CadData(WWorkLine, 10)) = 5 Then
                        Radio面材５.Checked = True
                    End If
                    If Val(CadData(WWorkLine, 10)) = 6 Then
                        Radio面材６.Checked = True
                    End If
                    If Val(CadData(WWorkLine, 10)) = 7 Then
                        Radio面材７.Checked = True
                    End If
                    If Val(CadData(WWorkLine, 10)) = 8 Then
                        Radio面材８.Checked = True
                    End If
                    If Val(CadData(WWorkLine, 10)) = 9 Then
                        Radio面材９.Checked = True
                    End If
                    If Val(CadData(WWorkLine, 10)) = 10 Then
                        Radio面材１０.Checked = True
                    End If
                    If Val(CadData(WWorkLine, 10)) = 11 Then
                        Radio面材１１.Checked = True
                    End If
                    If Val(CadData(WWorkLine, 10)) = 12 Then
                        Radio面材１２.Checked = True
                    End If
                    If Val(CadData(WWorkLine, 10)) = 13 Then
                        Radio面材１３.Checked = True
                    End If
                    If Val(CadData(WWorkLine, 10)) = 14 Then
                        Radio面材１４.Checked = True
                    End If
                    If Val(CadData(WWorkLine, 10)) = 15 Then
                        Radio面材１５.Checked = True
                    End If
                    If Val(CadData(WWorkLine, 10)) = 16 Then
                        Radio面材１６.Checked = True
                    End If
                    If Val(CadData(WWorkLine, 10)) = 17 Then
                        Radio面材０.Checked = True
                    End If
                    If Val(CadData(WWorkLine, 10)) = 18 Then
                        Radio面材１７.Checked = True
                    End If
                    If Val(CadData(WWorkLine, 10)) = 19 Then
                        Radio面材１８.Checked = True
                    End If
                    If Val(CadData(WWorkLine, 10)) = 20 Then
                        Radio面材１９.Checked = True
                    End If
                    If Val(CadData(WWorkLine, 10)) = 21 Then
                        Radio面材２０.Checked = True
                    End If
                    If Val(CadData(WWorkLine, 10)) = 22 Then
                        Radio面材２１.Checked = True
                    End If
                    ' Column 11 is shown with two decimals, and the last label divides that
                    ' displayed text, not the raw column, by HiutiSeinoMCount. A zero count leaves
                    ' the last label blank instead of dividing. Example: "10.00" with a count of 4
                    ' shows "2.50".
                    Label火打面積.Text = Format(Val(CadData(WWorkLine, 11)), "0.00")

                    Label火打面積1.Text = HiutiSeinoMCount
                    If HiutiSeinoMCount = 0 Then
                        Label火打面積2.Text = ""
                    Else
                        Label火打面積2.Text = Format(Val(Label火打面積.Text) / HiutiSeinoMCount, "0.00")
                    End If

                End If
                ' WorkNO is updated after the labels are filled, so the next tick skips this
                ' record. Every record type is marked as seen, including types other than 12 and
                ' 13.
                WorkNO = WWorkLine
                Button終了.Focus()
            End If

        ElseIf WorkSentakuSyile = 2 And WorkStyle = 6 Then

            ' The SinData branch (kind 2 under WorkStyle 6) has no change test: it rebuilds
            ' Label通り芯元 on every tick and returns before the drawing step.
            If SinWorkLine > 0 Then

                ' SinData type 1 uses the X naming and type 2 the Y naming. With maincad's
                ' デフォルトToolStripMenuItem checked, or XJikumei 0, the label is "X" plus column 9,
                ' such as "X3". XJikumei 3 shows column 9 alone, and any other XJikumei hands the
                ' text to JikumeiHenko.
                If SinData(SinWorkLine, 0) = 1 Then

                    If maincad.デフォルトToolStripMenuItem.Checked = True Then

                        Text_MOJI = "X" & SinData(SinWorkLine, 9)
                    Else
                        If XJikumei = 0 Then
                            Text_MOJI = "X" & SinData(SinWorkLine, 9)
                        ElseIf XJikumei = 3 Then
                            Text_MOJI = SinData(SinWorkLine, 9)
                        Else
                            ' JikumeiHoko and JikumeiSuji are set before JikumeiHenko is called,
                            ' and JikuNameHen is read only after it returns. The Y branch follows
                            ' the same order with JikumeiHoko 2.
                            JikumeiHoko = 1
                            JikumeiSuji = SinData(SinWorkLine, 9)
                            JikumeiHenko()
                            Text_MOJI = JikuNameHen
                        End If
                    End If

                    Label通り芯元.Text = Text_MOJI
                ElseIf SinData(SinWorkLine, 0) = 2 Then
                    If maincad.デフォルトToolStripMenuItem.Checked = True Then
                        Text_MOJI = "Y" & SinData(SinWorkLine, 9)
                    Else
                        If YJikumei = 0 Then
                            Text_MOJI = "Y" & SinData(SinWorkLine, 9)
                        ElseIf YJikumei = 3 Then
                            Text_MOJI = SinData(SinWorkLine, 9)
                        Else
                            JikumeiHoko = 2
                            JikumeiSuji = SinData(SinWorkLine, 9)
                            JikumeiHenko()
                            Text_MOJI = JikuNameHen
                        End If
                    End If

                    Label通り芯元.Text = Text_MOJI
                End If
            Else
                ' A SinWorkLine of 0 or less clears both labels.
                Label通り芯元.Text = ""
                Text任意軸名.Text = ""
            End If
            Exit Sub

        Else

            ' Any other kind, and kind 1 with WWorkLine 0, disables the geometry groups and
            ' Button設定. The drawing step below still runs for these.
            Group基準点.Enabled = False
            Group壁番号.Enabled = False
            Group大きさ.Enabled = False
            Group基準座標.Enabled = False
            Button設定.Enabled = False

        End If

        ' Kind 0 with a positive SentakuKaku3Count ends here, so no circle is drawn for it.
        If WorkSentakuSyile = 0 And SentakuKaku3Count > 0 Then

            Exit Sub
        End If

        ' Kinds 3 and 11 also end here without drawing.
        If WorkSentakuSyile = 3 Then
            Exit Sub
        ElseIf WorkSentakuSyile = 11 Then
            Exit Sub
        End If

        ' Every remaining path draws a marker at the reference coordinate on maincad.main_bord
        ' unless WorkStyle is 35. The Graphics comes from CreateGraphics, so the mark lasts only
        ' until the control repaints, and the next tick draws it again.
        If WorkStyle <> 35 Then

            Dim XDimPoint(2) As Integer
            Dim pn As System.Drawing.Pen

            ' RGB packs the color in OLE order, and ColorTranslator.FromOle reads it in that same
            ' order, so the pen is pure blue.
            pn = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 255)))

            ' gZO, wZO and hZO are shared fields overwritten on each drawing tick. The Graphics is
            ' disposed at the end, so gZO must not be used after this block.
            gZO = maincad.main_bord.CreateGraphics()

            ' The board size feeds the translation below. The origin sits at the board's centre,
            ' shifted by GentenX and GentenY as fractions of width and height. Example: width 800
            ' with GentenX 0.1 puts X 0 at pixel 480. The scale then applies scaleFactor with a
            ' negative Y, so drawing coordinates grow upward.
            wZO = maincad.main_bord.Width
            hZO = maincad.main_bord.Height

            'Set the origin to the center of the range.
            gZO.TranslateTransform _
                (CSng(wZO / 2 + wZO * GentenX), _
                CSng(hZO / 2 + hZO * GentenY))

            'Scale so the Y axis increases upward.
            gZO.ScaleTransform _
                (CSng(scaleFactor), _
                CSng(-scaleFactor))

            ' The circle centre is read back from the reference text boxes, not from WWxx1 and
            ' WWyy1, and Int rounds the parsed value down. "1820.7" gives 1820, "-0.5" gives -1,
            ' and a blank box gives 0.
            XDimPoint(1) = Int(Val(TextＸ座標基準.Text))
            XDimPoint(2) = Int(Val(TextＹ座標基準.Text))

            ' The pen width and the 100-by-100 ellipse are in drawing units, so the scale
            ' transform sets their size on screen; the circle has radius 50 around the point.
            pn.Width = 50

            ' No circle is drawn while KaitenChk is set, but the pen and Graphics are still
            ' disposed.
            If KaitenChk = False Then
                gZO.DrawEllipse(pn, XDimPoint(1) - 50, XDimPoint(2) - 50, 100, 100)
            End If
            pn.Dispose()
            gZO.Dispose()

        End If

    End Sub

End Class
