' Keeps the print-settings form's controls consistent with one another. Choosing a printer reloads
' its paper trays, the three print-mode radio buttons tick, untick, enable or disable whole groups
' of report-section check boxes, and each section box turns its per-floor or sub-item boxes on or
' off. Many handlers set Checked on other boxes, which raises those boxes' own CheckedChanged
' handlers whenever the value actually changes, so one click can cascade through several methods
' and the order of the assignments decides the final state. Kaidate, TaiShindan, SindanNaiyoChk,
' KanaKeisanCHK and KabeSiyoON1/2 are read to decide what is offered. PrinterAllChk, KitenHyoji,
' DATEinsatuCHK and PageKiroku are written for other code of the form.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on every text change of the printer combo. It points PrintDocument1 at the named
    ''' printer, then rebuilds both tray lists from that printer's paper sources. 給紙SUBList keeps
    ''' the PaperSource objects themselves, while Combo給紙 shows only their names in the same order,
    ''' so an index in one list names the same tray in the other.
    ''' </summary>
    Private Sub プリンター選択_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Comboプリンター.TextChanged

        '　　プリンターの選択

        PrintDocument1.PrinterSettings.PrinterName = Trim(Comboプリンター.Text)
        給紙SUBList.Items.Clear()
        ' Clearing the combo's items also drops its selection, which can raise
        ' 給紙選択_SelectedIndexChanged while 給紙SUBList is already empty.
        Combo給紙.Items.Clear()
        Combo給紙.Text = ""
        Dim i As Integer

        Dim s3 As String
        Dim paper_source As System.Drawing.Printing.PaperSource
        ' PaperSources is read after PrinterName has been set, so the trays listed belong to the
        ' newly chosen printer.
        For Each paper_source In _
            PrintDocument1.PrinterSettings.PaperSources
            給紙SUBList.Items.Add(paper_source)

        Next

        For i = 0 To 給紙SUBList.Items.Count - 1

            ' PaperSource.ToString gives text such as "[PaperSource Tray 1 Kind=Upper]". Mid keeps
            ' what follows the first space ("Tray 1 Kind=Upper]"), Left cuts just before "Kind="
            ' ("Tray 1 "), and Trim leaves "Tray 1".
            s3 = 給紙SUBList.Items(i).ToString

            s3 = Mid(s3, InStr(s3, " ") + 1)
            s3 = Strings.Left(s3, InStr(s3, "Kind=") - 1)
            s3 = Trim(s3)

            ' Names are added in the same loop order as 給紙SUBList, which keeps the two lists
            ' index-aligned.
            Combo給紙.Items.Add(s3)

        Next

    End Sub

    Private Sub 給紙選択_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo給紙.SelectedIndexChanged

        '　　給紙方法の選択(選択された給紙装置名と同じ給紙装置を選択する）
        Dim i As Integer
        ' 給紙SUBList holds the PaperSource objects, and selecting the matching row is how the
        ' chosen tray is kept. Both lists share the same order, so the row at the combo's
        ' selected index is the chosen tray.
        For i = 0 To 給紙SUBList.Items.Count - 1

            ' A SelectedIndex of -1, when nothing is chosen or the combo was just cleared, matches
            ' no row, so 給紙SUBList keeps whatever selection it had.
            If i = Combo給紙.SelectedIndex Then
                給紙SUBList.SelectedIndex = i
                Exit For
            End If
        Next


    End Sub

    ''' <summary>
    ''' Handles all three print-mode radio buttons and branches on the sender's Tag. The 0 branch
    ''' selects every section, the 1 branch unticks everything for manual choice, and the 2 branch
    ''' limits printing to the plan drawings. Each branch highlights its own radio button, and the
    ''' method always ends by resetting PageKiroku.
    ''' </summary>
    Private Sub Radio全頁印刷_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio全頁印刷無.CheckedChanged, Radio全頁印刷有.CheckedChanged, Radio部分印刷.CheckedChanged
        '　　全頁印刷の選択
        If sender.tag = 0 Then
            'すべての項目の印刷を行う

            Check表紙.Enabled = True
            Check総合評価.Enabled = True
            Check建物概要調査.Enabled = True
            Check聞取調査.Enabled = True
            Check伝統老朽度.Enabled = True
            Check平面図.Enabled = True
            Check水平構面.Enabled = True
            Check建物概要.Enabled = True
            Check壁仕様一覧.Enabled = True
            Check床面積.Enabled = True
            Check耐力要素.Enabled = True
            Check劣化度低減.Enabled = True
            Check必要保有耐力.Enabled = True
            Check注意事項.Enabled = True

            ' Ticking these boxes raises their own handlers when the value changes. 建物概要調査 turns
            ' on its A and B tables, 平面図 sets the plan sub-options and floors, and 水平構面, 壁仕様一覧 and
            ' 耐力要素 set their per-floor or sub-item boxes.
            Check表紙.Checked = True
            Check総合評価.Checked = True
            Check建物概要調査.Checked = True
            Check聞取調査.Checked = True
            Check伝統老朽度.Checked = True
            Check平面図.Checked = True
            Check水平構面.Checked = True
            Check建物概要.Checked = True
            Check壁仕様一覧.Checked = True
            Check床面積.Checked = True
            Check耐力要素.Checked = True
            Check劣化度低減.Checked = True
            Check必要保有耐力.Checked = True
            Check注意事項.Checked = True

            ' This runs after the ticks above, so it overrides them. With TaiShindan = 1, 水平構面 is
            ' unticked, and its handler then clears its floor boxes; 平面劣化 is disabled even if it
            ' was enabled earlier. Otherwise 劣化度低減 and 注意事項 are unticked and disabled.
            If TaiShindan = 1 Then
                Check水平構面.Checked = False
                Check水平構面.Enabled = False
                Check平面劣化.Enabled = False

            Else
                Check劣化度低減.Checked = False
                Check注意事項.Checked = False
                Check劣化度低減.Enabled = False
                Check注意事項.Enabled = False

                ' 平面劣化 is enabled here but not ticked. The 平面図 handler ticks it only when
                ' TaiShindan is 2.
                Check平面劣化.Enabled = True

            End If


            ' The extra sections below are handled only when KanaKeisanCHK is 1; for any other
            ' value they are left untouched.
            If KanaKeisanCHK <> 1 Then   '仮変更
            Else

                If KanaKeisanCHK = 1 Then
                    ' A direction is ticked only if its box is enabled, so directions disabled
                    ' elsewhere stay as they were. Ticking raises that direction's handler, which
                    ' enables its axis-name field and resets PageKiroku.
                    If Check軸組Ｘ方向.Enabled Then Check軸組Ｘ方向.Checked = True
                    If Check軸組Ｙ方向.Enabled Then Check軸組Ｙ方向.Checked = True
                    If Check軸組斜め方向.Enabled Then Check軸組斜め方向.Checked = True
                    ' Ticking CheckＮ値一覧 raises its handler, which enables and ticks 金物一覧表, 平面図金物
                    ' and 室名表示. The lines that follow tick the hardware boxes directly, so they
                    ' end up ticked even when the N-value box was already ticked and no event
                    ' fired.
                    If CheckＮ値一覧.Enabled Then
                        CheckＮ値一覧.Checked = True
                        Check平面図金物.Checked = True
                        Check金物一覧表.Checked = True
                        Check金物数量.Checked = True
                        Check壁倍率表示.Checked = True
                        CheckＮ値表示.Checked = True
                    End If
                    Check補足説明.Checked = True
                    Check全頁選択.Checked = True
                End If
            End If
            Check目次印刷.Checked = True
            ' PrinterAllChk is True only in this branch; the other two branches set it False.
            PrinterAllChk = True
            ' The chosen mode's button gets the highlight colour and the other two return to the
            ' normal control colour. The other branches and Radio原点_CheckedChanged use the same
            ' pattern.
            Radio全頁印刷有.BackColor = Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
            Radio全頁印刷無.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio部分印刷.BackColor = Color.FromKnownColor(KnownColor.Control)


        ElseIf sender.tag = 1 Then
            'データを選択

            Check表紙.Enabled = True
            ' Every main section is enabled but unticked, so the user can pick sections one by
            ' one.
            Check総合評価.Enabled = True
            Check建物概要調査.Enabled = True
            Check聞取調査.Enabled = True
            Check伝統老朽度.Enabled = True
            Check平面図.Enabled = True
            Check水平構面.Enabled = True
            Check建物概要.Enabled = True
            Check壁仕様一覧.Enabled = True
            Check床面積.Enabled = True
            Check耐力要素.Enabled = True
            Check劣化度低減.Enabled = True
            Check必要保有耐力.Enabled = True
            Check注意事項.Enabled = True

            Check表紙.Checked = False
            Check総合評価.Checked = False
            Check建物概要調査.Checked = False
            Check聞取調査.Checked = False
            Check伝統老朽度.Checked = False

            Check平面図.Checked = False
            Check水平構面.Checked = False
            Check建物概要.Checked = False
            Check壁仕様一覧.Checked = False
            Check床面積.Checked = False
            Check耐力要素.Checked = False
            Check劣化度低減.Checked = False
            Check必要保有耐力.Checked = False
            Check注意事項.Checked = False

            ' Applies the same TaiShindan rule as the all-pages branch, so sections that do not
            ' apply stay disabled even during manual selection.
            If TaiShindan = 1 Then
                Check水平構面.Checked = False
                Check水平構面.Enabled = False
            Else
                Check劣化度低減.Checked = False
                Check注意事項.Checked = False
                Check劣化度低減.Enabled = False
                Check注意事項.Enabled = False
            End If

            ' Unticking 平面図 raises its handler only if it was ticked. These lines clear and
            ' disable the plan sub-options and floor boxes directly, so the same state is reached
            ' when no event fired.
            Check平面改修.Checked = False
            Check平面基礎.Checked = False
            Check平面接合.Checked = False
            Check平面劣化.Checked = False
            Check平面改修.Enabled = False
            Check平面基礎.Enabled = False
            Check平面接合.Enabled = False
            Check平面劣化.Enabled = False

            Check目次印刷.Checked = False
            PrinterAllChk = False
            Check平面１階.Checked = False
            Check平面２階.Checked = False
            Check平面３階.Checked = False
            Check平面１階.Enabled = False
            Check平面２階.Enabled = False
            Check平面３階.Enabled = False

            ' The extra sections are unticked but their Enabled state is left alone.
            If KanaKeisanCHK = 1 Then
                Check軸組Ｘ方向.Checked = False
                Check軸組Ｙ方向.Checked = False
                Check軸組斜め方向.Checked = False
                CheckＮ値一覧.Checked = False
                Check補足説明.Checked = False
                Check全頁選択.Checked = False
            End If
            Radio全頁印刷有.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio全頁印刷無.BackColor = Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
            Radio部分印刷.BackColor = Color.FromKnownColor(KnownColor.Control)


        ElseIf sender.tag = 2 Then
            '部分印刷を選択した時の変更

            Check表紙.Enabled = False
            ' In partial mode every main section is disabled and unticked. Unticking Check平面図
            ' below raises its handler, which disables the plan sub-options, so the re-enabling
            ' further down must come after it.
            Check総合評価.Enabled = False
            Check建物概要調査.Enabled = False
            Check聞取調査.Enabled = False
            Check伝統老朽度.Enabled = False
            Check平面図.Enabled = False
            Check水平構面.Enabled = False
            Check建物概要.Enabled = False
            Check壁仕様一覧.Enabled = False
            Check床面積.Enabled = False
            Check耐力要素.Enabled = False
            Check劣化度低減.Enabled = False
            Check必要保有耐力.Enabled = False
            Check注意事項.Enabled = False

            Check表紙.Checked = False
            Check総合評価.Checked = False
            Check建物概要調査.Checked = False
            Check聞取調査.Checked = False
            Check伝統老朽度.Checked = False
            Check平面図.Checked = False
            Check水平構面.Checked = False
            Check建物概要.Checked = False
            Check壁仕様一覧.Checked = False
            Check床面積.Checked = False
            Check耐力要素.Checked = False
            Check劣化度低減.Checked = False
            Check必要保有耐力.Checked = False
            Check注意事項.Checked = False

            '選択した時点で、診断が行われているか
            If SindanNaiyoChk = 2 Or SindanNaiyoChk = 4 Or SindanNaiyoChk = 5 Then
                ' A SindanNaiyoChk of 2, 4 or 5 ticks 平面改修. Any other value leaves it unticked,
                ' but it is still enabled below.
                Check平面改修.Checked = True
            Else
                Check平面改修.Checked = False
            End If

            Check平面接合.Checked = True
            Check平面基礎.Checked = True

            ' 平面劣化 is ticked and enabled only when TaiShindan is 2. Otherwise it keeps the state
            ' left by the unticking of 平面図 above.
            If TaiShindan = 2 Then
                Check平面劣化.Checked = True
            Else
            End If


            Check平面改修.Enabled = True
            Check平面接合.Enabled = True
            Check平面基礎.Enabled = True

            If TaiShindan = 2 Then
                Check平面劣化.Enabled = True
            Else
            End If

            Check目次印刷.Checked = False
            PrinterAllChk = False

            ' Kaidate picks how many floor boxes are offered: 0 gives 1階 only, 1 gives 1階 and 2階,
            ' and 2 gives all three. Each offered floor is ticked and the rest are unticked and
            ' disabled. Any other value leaves the floor boxes as they were.
            If Kaidate = 0 Then
                Check平面１階.Checked = True
                Check平面２階.Checked = False
                Check平面３階.Checked = False
                Check平面１階.Enabled = True
                Check平面２階.Enabled = False
                Check平面３階.Enabled = False
            ElseIf Kaidate = 1 Then
                Check平面１階.Checked = True
                Check平面２階.Checked = True
                Check平面３階.Checked = False
                Check平面１階.Enabled = True
                Check平面２階.Enabled = True
                Check平面３階.Enabled = False
            ElseIf Kaidate = 2 Then
                Check平面１階.Checked = True
                Check平面２階.Checked = True
                Check平面３階.Checked = True
                Check平面１階.Enabled = True
                Check平面２階.Enabled = True
                Check平面３階.Enabled = True
            End If

            If KanaKeisanCHK = 1 Then
                Check軸組Ｘ方向.Checked = False
                Check軸組Ｙ方向.Checked = False
                Check軸組斜め方向.Checked = False
                CheckＮ値一覧.Checked = False
                Check補足説明.Checked = False
                Check全頁選択.Checked = False
            End If
            Radio全頁印刷有.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio全頁印刷無.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio部分印刷.BackColor = Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
        End If
        ' The 31 PageKiroku entries, 0 to 30, are zeroed after any mode change. The direction,
        ' plan and N-value handlers reset them the same way.
        Dim i As Integer
        For i = 0 To 30 Step 1
            PageKiroku(i) = 0
        Next i

    End Sub

    ''' <summary>
    ''' Stores the clicked origin button's Tag in KitenHyoji. It then repaints all five buttons in
    ''' the control colour and highlights the one matching the Tag: 0 ＤＦ, 1 左下, 2 左上, 3 右上, 4 右下.
    ''' </summary>
    Private Sub Radio原点_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio原点左上.CheckedChanged, Radio原点左下.CheckedChanged, Radio原点右上.CheckedChanged, Radio原点右下.CheckedChanged, Radio原点ＤＦ.CheckedChanged

        '原点の選択
        KitenHyoji = sender.tag
        Radio原点ＤＦ.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio原点左下.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio原点左上.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio原点右上.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio原点右下.BackColor = Color.FromKnownColor(KnownColor.Control)

        ' A Tag outside 0 to 4 leaves all five buttons unhighlighted, while KitenHyoji still takes
        ' that value.
        If sender.tag = 0 Then Radio原点ＤＦ.BackColor = Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
        If sender.tag = 1 Then Radio原点左下.BackColor = Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
        If sender.tag = 2 Then Radio原点左上.BackColor = Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
        If sender.tag = 3 Then Radio原点右上.BackColor = Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
        If sender.tag = 4 Then Radio原点右下.BackColor = Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))

    End Sub

    Private Sub Check日付印刷_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check日付印刷.CheckedChanged

        '　　日付印刷の選択
        If Check日付印刷.Checked = True Then
            ' DATEinsatuCHK mirrors the box, 1 for ticked and 0 for unticked.
            DATEinsatuCHK = 1
        Else
            DATEinsatuCHK = 0
        End If


    End Sub

    Private Sub Check縮小印刷_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check縮小印刷.CheckedChanged
        ' Changes only colours. Ticking turns the three framing-direction boxes, 水平構面 and this box
        ' blue, and unticking turns them back to black; no Checked or Enabled state changes.
        If Check縮小印刷.Checked = False Then
            Check軸組Ｘ方向.ForeColor = Color.Black
            Check軸組Ｙ方向.ForeColor = Color.Black
            Check軸組斜め方向.ForeColor = Color.Black
            Check水平構面.ForeColor = Color.Black
            Check縮小印刷.ForeColor = Color.Black
        Else
            Check軸組Ｘ方向.ForeColor = Color.Blue
            Check軸組Ｙ方向.ForeColor = Color.Blue
            Check軸組斜め方向.ForeColor = Color.Blue
            Check水平構面.ForeColor = Color.Blue
            Check縮小印刷.ForeColor = Color.Blue
        End If

    End Sub

    Private Sub Checkページ印刷_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Checkページ印刷.CheckedChanged

        '　全頁印刷を行わない場合、開始ページを選択する時の番号入力を行う

        If Checkページ印刷.Checked = False Then
            Label11.Enabled = False
            Text印刷開始番号.Enabled = False
            Text印刷開始番号.Text = ""
        Else
            Label11.Enabled = True
            Text印刷開始番号.Enabled = True
            ' Assigning the Integer 1 to Text stores the string "1", so the start page shows 1
            ' until the user types another number.
            Text印刷開始番号.Text = 1
        End If

    End Sub

    Private Sub Check平面図Ａ３_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check平面図Ａ３.CheckedChanged
        ' Turns the plan, hardware-plan and A3 boxes red while A3 is ticked. Unticking A3 always
        ' disables the A3 preview button.
        If Check平面図Ａ３.Checked = False Then
            Check平面図.ForeColor = Color.Black
            Check平面図金物.ForeColor = Color.Black
            Check平面図Ａ３.ForeColor = Color.Black

            ButtonプレビューＡ３.Enabled = False

        Else
            Check平面図.ForeColor = Color.Red
            Check平面図金物.ForeColor = Color.Red
            Check平面図Ａ３.ForeColor = Color.Red

            ' The preview button is enabled only if the plan is ticked, or if both the N-value
            ' list and its hardware plan are ticked. When neither holds, the button keeps its
            ' current state rather than being disabled.
            If Check平面図.Checked = True Or (CheckＮ値一覧.Checked = True And Check平面図金物.Checked = True) Then
                ButtonプレビューＡ３.Enabled = True
            End If

        End If


    End Sub

    Private Sub Check給紙方法_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check給紙方法.CheckedChanged

        ' Unticking clears only the combo's text, not its items, so ticking again offers the same
        ' trays of the current printer.
        If Check給紙方法.Checked = False Then
            Combo給紙.Text = ""
            Combo給紙.Enabled = False
        Else
            Combo給紙.Enabled = True
        End If

    End Sub

    Private Sub Check軸組Ｘ方向_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check軸組Ｘ方向.CheckedChanged
        Dim i As Integer
        ' Resets PageKiroku just as the mode handler does, then ties the axis-name field and its
        ' two labels to this direction's box.
        For i = 0 To 30 Step 1
            PageKiroku(i) = 0
        Next i

        If Check軸組Ｘ方向.Checked = True Then
            Text軸組Ｘ方向Ｙ名.Enabled = True
            Label1.Enabled = True
            Label2.Enabled = True
        Else
            ' The axis-name field is emptied when its direction is unticked, so an old name does
            ' not carry over to a later tick.
            Text軸組Ｘ方向Ｙ名.Text = ""
            Text軸組Ｘ方向Ｙ名.Enabled = False
            Label1.Enabled = False
            Label2.Enabled = False
        End If

    End Sub

    Private Sub Check軸組Ｙ方向_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check軸組Ｙ方向.CheckedChanged
        Dim i As Integer
        For i = 0 To 30 Step 1
            PageKiroku(i) = 0
        Next i

        If Check軸組Ｙ方向.Checked = True Then
            Text軸組Ｙ方向Ｘ名.Enabled = True
            Label5.Enabled = True
            Label3.Enabled = True
        Else
            Text軸組Ｙ方向Ｘ名.Text = ""
            Text軸組Ｙ方向Ｘ名.Enabled = False
            Label5.Enabled = False
            Label3.Enabled = False
        End If


    End Sub

    Private Sub Check軸組斜め方向_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check軸組斜め方向.CheckedChanged

        Dim i As Integer
        For i = 0 To 30 Step 1
            PageKiroku(i) = 0
        Next i

        If Check軸組斜め方向.Checked = True Then
            Text軸組斜め軸.Enabled = True
            Label6.Enabled = True
            Label4.Enabled = True
        Else
            Text軸組斜め軸.Text = ""
            Text軸組斜め軸.Enabled = False
            Label6.Enabled = False
            Label4.Enabled = False
        End If

    End Sub

    Private Sub Text数字以外_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text印刷開始番号.KeyPress, Text印刷部数.KeyPress, Text軸組斜め軸.KeyPress, Text軸組Ｙ方向Ｘ名.KeyPress, Text軸組Ｘ方向Ｙ名.KeyPress
        ' Shared by five numeric text boxes. Digits, backspace (&H8) and the period pass through;
        ' setting Handled to True discards every other typed character.
        Select Case e.KeyChar

            Case "0"c To "9"c, Chr(&H8), "."c

            Case Else

                e.Handled = True

        End Select
    End Sub

    Private Sub Check建物概要調査_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check建物概要調査.CheckedChanged
        '建物概要調査をチェックした時に
        'Ａ表　及び　Ｂ表をチェックし使用出来るようにする
        If Check建物概要調査.Checked = True Then
            Check建物概要調査Ａ.Checked = True
            Check建物概要調査Ｂ.Checked = True
            Check建物概要調査Ａ.Enabled = True
            Check建物概要調査Ｂ.Enabled = True
        Else
            Check建物概要調査Ａ.Checked = False
            Check建物概要調査Ｂ.Checked = False
            Check建物概要調査Ａ.Enabled = False
            Check建物概要調査Ｂ.Enabled = False
        End If

    End Sub

    Private Sub Check平面図_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check平面図.CheckedChanged
        '　平面図が選択されたとき
        Dim i As Integer
        For i = 0 To 30 Step 1
            PageKiroku(i) = 0
        Next i

        If Check平面図.Checked = True Then

            ' 平面改修 is always enabled when the plan is ticked, but starts ticked only for
            ' SindanNaiyoChk 2, 4 or 5.
            If SindanNaiyoChk = 2 Or SindanNaiyoChk = 4 Or SindanNaiyoChk = 5 Then
                Check平面改修.Checked = True
                Check平面改修.Enabled = True
            Else
                Check平面改修.Checked = False
                Check平面改修.Enabled = True
            End If

            Check平面接合.Checked = True
            Check平面基礎.Checked = True

            Check平面接合.Enabled = True
            Check平面基礎.Enabled = True

            ' When TaiShindan is not 2, 平面劣化 keeps its previous state here.
            If TaiShindan = 2 Then
                Check平面劣化.Checked = True
                Check平面劣化.Enabled = True
            End If
            ' Uses the same Kaidate rule as the partial-print branch. For example, Kaidate = 1
            ' ticks and enables 1階 and 2階 and disables 3階.
            If Kaidate = 0 Then
                Check平面１階.Checked = True
                Check平面２階.Checked = False
                Check平面３階.Checked = False

                Check平面１階.Enabled = True
                Check平面２階.Enabled = False
                Check平面３階.Enabled = False

            ElseIf Kaidate = 1 Then
                Check平面１階.Checked = True
                Check平面２階.Checked = True
                Check平面３階.Checked = False

                Check平面１階.Enabled = True
                Check平面２階.Enabled = True
                Check平面３階.Enabled = False

            ElseIf Kaidate = 2 Then
                Check平面１階.Checked = True
                Check平面２階.Checked = True
                Check平面３階.Checked = True

                Check平面１階.Enabled = True
                Check平面２階.Enabled = True
                Check平面３階.Enabled = True

            End If
        Else
            ' Unticking the plan clears and disables every plan sub-option and floor box, whatever
            ' TaiShindan and Kaidate hold.
            Check平面１階.Checked = False
            Check平面２階.Checked = False
            Check平面３階.Checked = False

            Check平面１階.Enabled = False
            Check平面２階.Enabled = False
            Check平面３階.Enabled = False

            Check平面改修.Checked = False
            Check平面改修.Enabled = False

            Check平面接合.Checked = False
            Check平面基礎.Checked = False

            Check平面接合.Enabled = False
            Check平面基礎.Enabled = False

            Check平面劣化.Checked = False
            Check平面劣化.Enabled = False

        End If

        ' Ticking the plan enables the A3 preview only while A3 is ticked. Unticking disables it
        ' unless both the N-value list and its hardware plan are still ticked. For example, with
        ' 平面図金物 ticked and CheckＮ値一覧 unticked, the second part of the condition is true and the
        ' button is disabled.
        If Check平面図.Checked = True Then
            If Check平面図Ａ３.Checked = True Then
                ButtonプレビューＡ３.Enabled = True
            End If
        Else
            If Check平面図金物.Checked = False Or (CheckＮ値一覧.Checked = False And Check平面図金物.Checked = True) Then
                ButtonプレビューＡ３.Enabled = False
            End If
        End If

    End Sub

    Private Sub Check水平構面_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check水平構面.CheckedChanged
        ' Offers 水平構面's floor boxes by Kaidate in the same way as the plan floors. Unticking
        ' clears and disables all three.
        If Check水平構面.Checked = True Then
            If Kaidate = 0 Then
                Check水平構１階.Checked = True
                Check水平構２階.Checked = False
                Check水平構３階.Checked = False

                Check水平構１階.Enabled = True
                Check水平構２階.Enabled = False
                Check水平構３階.Enabled = False

            ElseIf Kaidate = 1 Then
                Check水平構１階.Checked = True
                Check水平構２階.Checked = True
                Check水平構３階.Checked = False

                Check水平構１階.Enabled = True
                Check水平構２階.Enabled = True
                Check水平構３階.Enabled = False

            ElseIf Kaidate = 2 Then
                Check水平構１階.Checked = True
                Check水平構２階.Checked = True
                Check水平構３階.Checked = True

                Check水平構１階.Enabled = True
                Check水平構２階.Enabled = True
                Check水平構３階.Enabled = True

            End If
        Else
            Check水平構１階.Checked = False
            Check水平構２階.Checked = False
            Check水平構３階.Checked = False

            Check水平構１階.Enabled = False
            Check水平構２階.Enabled = False
            Check水平構３階.Enabled = False

        End If
    End Sub

    Private Sub Check壁仕様一覧_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check壁仕様一覧.CheckedChanged
        If Check壁仕様一覧.Checked = True Then
            ' Each wall-spec box is ticked and enabled only when its KabeSiyoON flag is True. When
            ' a flag is False, that box is left as it was on ticking, but unticking the list
            ' always unticks and disables both.
            If KabeSiyoON1 = True Then
                Check壁仕様１.Checked = True
            End If
            If KabeSiyoON1 = True Then
                Check壁仕様１.Enabled = True
            End If
            If KabeSiyoON2 = True Then
                Check壁仕様２.Checked = True
            End If
            If KabeSiyoON2 = True Then
                Check壁仕様２.Enabled = True
            End If

        Else
            Check壁仕様１.Checked = False
            Check壁仕様２.Checked = False
            Check壁仕様１.Enabled = False
            Check壁仕様２.Enabled = False
        End If

    End Sub

    Private Sub Check耐力要素_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check耐力要素.CheckedChanged
        ' 耐力要素 follows the same Kaidate floor rule. A Kaidate outside 0 to 2 leaves the floor
        ' boxes unchanged on ticking.
        If Check耐力要素.Checked = True Then

            If Kaidate = 0 Then
                Check耐力要１階.Checked = True
                Check耐力要２階.Checked = False
                Check耐力要３階.Checked = False

                Check耐力要１階.Enabled = True
                Check耐力要２階.Enabled = False
                Check耐力要３階.Enabled = False

            ElseIf Kaidate = 1 Then
                Check耐力要１階.Checked = True
                Check耐力要２階.Checked = True
                Check耐力要３階.Checked = False

                Check耐力要１階.Enabled = True
                Check耐力要２階.Enabled = True
                Check耐力要３階.Enabled = False

            ElseIf Kaidate = 2 Then
                Check耐力要１階.Checked = True
                Check耐力要２階.Checked = True
                Check耐力要３階.Checked = True

                Check耐力要１階.Enabled = True
                Check耐力要２階.Enabled = True
                Check耐力要３階.Enabled = True

            End If
        Else
            Check耐力要１階.Checked = False
            Check耐力要２階.Checked = False
            Check耐力要３階.Checked = False

            Check耐力要１階.Enabled = False
            Check耐力要２階.Enabled = False
            Check耐力要３階.Enabled = False

        End If

    End Sub

    Private Sub CheckＮ値一覧_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckＮ値一覧.CheckedChanged
        '　Ｎ値一覧が選択されたときに
        '　　金物一覧表：が有効になる

        Dim i As Integer
        For i = 0 To 30 Step 1
            PageKiroku(i) = 0
        Next i

        ' 金物一覧表, 平面図金物 and 室名表示 are ticked and enabled together with the N-value list, and are
        ' unticked and disabled with it.
        If CheckＮ値一覧.Checked = True Then
            Check金物一覧表.Enabled = True
            Check平面図金物.Enabled = True
            Check室名表示.Enabled = True
            Check金物一覧表.Checked = True
            Check平面図金物.Checked = True
            Check室名表示.Checked = True


        Else
            Check金物一覧表.Enabled = False
            Check平面図金物.Enabled = False
            Check室名表示.Enabled = False
            Check金物一覧表.Checked = False
            Check平面図金物.Checked = False
            Check室名表示.Checked = False
        End If

        ' The A3 preview is enabled only when A3 is also ticked. Otherwise it is disabled unless
        ' the plan itself is ticked, the counterpart of the rule in Check平面図_CheckedChanged.
        If (CheckＮ値一覧.Checked = True And Check平面図金物.Checked = True) Then
            If Check平面図Ａ３.Checked = True Then
                ButtonプレビューＡ３.Enabled = True
            End If
        Else
            If Check平面図.Checked = False Then
                ButtonプレビューＡ３.Enabled = False
            End If
        End If

    End Sub

End Class
