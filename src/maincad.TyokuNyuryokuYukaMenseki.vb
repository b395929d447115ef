Partial Public Class maincad
    Inherits System.Windows.Forms.Form

#Region "直接入力処理／床面積"

    ''' <summary>
    ''' Fills the floor-area section of the form. First, the reference net area SumSinseiMenseki is
    ''' worked out per floor from the drawn sums. Next, the method text and the visible rows are
    ''' chosen. Then either the section is reset, when floor 1 has no area, or each adjustable field
    ''' is loaded with a value kept within 0.04 of its rounded drawn area. Kaidate sets the floors
    ''' handled: 0 handles floor 1, 1 handles floors 1 and 2, and 2 handles floors 1 to 3.
    ''' </summary>
    Private Sub TyokuNyuryokuYukaMenseki()

        ' Rounded drawn areas per floor, indexed 1 to 3; index 0 is not used. They are rebuilt on
        ' every call, and entries that a branch does not fill stay Nothing.
        Dim YukaYukaMenseki(3) As Object
        ' Attic deduction per floor: the drawn attic sum plus SumKoyauraSakujoMenseki, truncated
        ' to hundredths. Like the other arrays here it is typed Object, so the later > 0 tests and
        ' the ± 0.04 sums are worked out at run time on the Double that Fix(...) / 100 stores in
        ' it.
        Dim YukaKoyaMenseki(3) As Object
        ' Balcony deduction per floor. Only index 1 is filled when Kaidate is 1, and indexes 1 and
        ' 2 when Kaidate is 2. The one-storey branch never fills it, because floor 1 has no
        ' editable balcony there.
        Dim YukaBalMenseki(3) As Object
        ' Overhang deduction per floor. It is filled on the same floors as the balcony array:
        ' index 1 for Kaidate 1, and indexes 1 and 2 for Kaidate 2.
        Dim YukaOHMenseki(3) As Object
        ' Porch deduction. Only index 1 is ever filled, in each of the three Kaidate branches,
        ' since no other floor has a porch field.
        Dim YukaPochMenseki(3) As Object
        ' Void deduction for floors 2 and 3. Index 2 is filled for Kaidate 1 and 2, and index 3
        ' only for Kaidate 2. Floor 1 never has a void value.
        Dim YukaHukiMenseki(3) As Object
        ' Rounded SumKoryoMenseki area for floors 2 and 3. It is filled on the same floors as the
        ' void array, and it is deducted from those floors' direct totals only when
        ' YukamensekiKoryoChk is set.
        Dim YukaKoryoMenseki(3) As Object
        ' Rounded substituted area, which is added rather than deducted. Index 1 is filled for
        ' Kaidate 1 and 2, and index 2 only for Kaidate 2. Floor 3 never has one.
        Dim YukaKoryoHoseiMenseki(3) As Object

        ' Stays True while this routine assigns control values, which raises those controls'
        ' change events. It is set back to False only at the end, just before SijijuryoYoMenseki.
        UtiwakeYukaSiyoChk = True

        ' Reference net area of floor 1. The substituted area SumKoryoHoseiMenseki is added only
        ' when YukamensekiKoryoChk is set and TairyokuKeisan is above 1. Example without it: 80 -
        ' 2 - 3 - 0 - 1 - 1.5 = 72.5.
        If YukamensekiKoryoChk And TairyokuKeisan > 1 Then
            ' The condition is read as YukamensekiKoryoChk And (TairyokuKeisan > 1), because
            ' comparison binds tighter than And, and VB's And evaluates both sides. An example
            ' with the substituted term is 80 - 2 - 3 - 0 - 1 - 1.5 + 5 = 77.5.
            SumSinseiMenseki(1) = SumYukaMensekiB(1) - SumBalMenseki(1) - SumKoyauraMenseki(1) _
                                                     - SumKoyauraSakujoMenseki(1) - SumOHMenseki(1) _
                                                     - SumPochMenseki(1) + SumKoryoHoseiMenseki(1)
        Else
            ' This branch also covers the case where the flag is set but TairyokuKeisan is 1 or
            ' less. Any SumKoryoHoseiMenseki(1) is then left out of the reference area, whatever
            ' its size.
            SumSinseiMenseki(1) = SumYukaMensekiB(1) - SumBalMenseki(1) - SumKoyauraMenseki(1) _
                                                     - SumKoyauraSakujoMenseki(1) - SumOHMenseki(1) _
                                                     - SumPochMenseki(1)
        End If

        ' Kaidate 0 stops after floor 1, so SumSinseiMenseki(2) and (3) keep whatever they held
        ' before this call.
        If Kaidate = 0 Then GoTo Exit10

        ' Floor 2 also deducts the void. In the flagged case, it deducts SumKoryoMenseki(2) and
        ' adds back SumKoryoHoseiMenseki(2).
        If YukamensekiKoryoChk And TairyokuKeisan > 1 Then
            ' Example: 60 - 6 - 1 - 4 - 0 - 0.5 - 2 + 3 = 49.5. Here SumKoryoMenseki(2) = 6 is
            ' deducted and SumKoryoHoseiMenseki(2) = 3 is added back, so the net effect on floor 2
            ' is a loss of 3.
            SumSinseiMenseki(2) = SumYukaMensekiB(2) - SumKoryoMenseki(2) - SumBalMenseki(2) - SumKoyauraMenseki(2) _
                                                     - SumKoyauraSakujoMenseki(2) - SumOHMenseki(2) - SumHukiMenseki(2) + SumKoryoHoseiMenseki(2)
        Else
            ' Outside the flagged case, SumKoryoMenseki(2) is neither deducted nor offset. The
            ' same figures then give 60 - 1 - 4 - 0 - 0.5 - 2 = 52.5.
            SumSinseiMenseki(2) = SumYukaMensekiB(2) - SumBalMenseki(2) - SumKoyauraMenseki(2) _
                                                     - SumKoyauraSakujoMenseki(2) - SumOHMenseki(2) - SumHukiMenseki(2)
        End If

        ' Kaidate 1 stops after floor 2.
        If Kaidate = 1 Then GoTo Exit10

        ' Floor 3 has no balcony, overhang or porch terms.
        If YukamensekiKoryoChk And TairyokuKeisan > 1 Then
            ' Floor 3 deducts SumKoryoMenseki(3) but has nothing added back, because no floor sits
            ' above it. Example: 30 - 6 - 2 - 1 = 21.
            SumSinseiMenseki(3) = SumYukaMensekiB(3) - SumKoryoMenseki(3) - SumKoyauraMenseki(3) _
                                                     - SumHukiMenseki(3)
        Else
            ' The same figures without the SumKoryoMenseki term give 30 - 2 - 1 = 27.
            SumSinseiMenseki(3) = SumYukaMensekiB(3) - SumKoyauraMenseki(3) _
                                                     - SumHukiMenseki(3)
        End If

' Both substituted-area rows start disabled and grey. The Kaidate branches further down re-enable
' the ones that apply.
Exit10:

        '１階考慮無置換床面積
        Numeric１階考無置換床.Enabled = False
        LabelＤＦ１階考無置換床.Enabled = False
        '２階考慮無置換床面積
        Numeric２階考無置換床.Enabled = False
        LabelＤＦ２階考無置換床.Enabled = False
        'backcolor
        Numeric１階考無置換床.BackColor = Color.FromKnownColor(KnownColor.Control)
        LabelＤＦ１階考無置換床.BackColor = Color.FromKnownColor(KnownColor.Control)
        Numeric２階考無置換床.BackColor = Color.FromKnownColor(KnownColor.Control)
        LabelＤＦ２階考無置換床.BackColor = Color.FromKnownColor(KnownColor.Control)

        ' The support-weight group is hidden by default. It is shown only in the branches where
        ' TairyokuKeisan is 1 or less.
        Group支持重量計算.Visible = False

        '考慮無置換なし
        If SumKoryoMenseki(2) = 0 And SumKoryoMenseki(3) = 0 Then
            ' TairyokuKeisan above 1 shows the single-line method. Otherwise the support-weight
            ' table takes its place.
            If TairyokuKeisan > 1 Then

                ' Label76 is shown beside the one-line method. Its Enabled state and its white or
                ' grey background are set later by the floor-1 area test, not here.
                Label76.Visible = True

                Label算定方法１.Visible = True
                ' This layout shows the one-line formula whatever Kaidate is. Only the flagged
                ' layout changes the text by floor count.
                Label算定方法１.Text = "診断床面積 ＝ 必要耐力用床面積－小屋裏物置面積－Ｂａｌ－ＯＨ－ポーチ－吹抜"

            Else

                ' Label算定方法１, ３, ４ and ５ are hidden just below, and Label算定方法２ is hidden in the
                ' shared step after this If. So no method text is left beside the support-weight
                ' group.
                Group支持重量計算.Visible = True

                Label76.Visible = False
                Label算定方法１.Visible = False
                Label算定方法３.Visible = False
                Label算定方法４.Visible = False
                Label算定方法５.Visible = False

                ' All sixteen cells are blanked before refilling, so a cell whose sum has dropped
                ' to zero does not keep an earlier figure.
                Label支持１階面1.Text = ""
                Label支持１階面2.Text = ""
                Label支持１階面3.Text = ""
                Label支持１階面4.Text = ""
                Label支持１層面1.Text = ""
                Label支持１層面2.Text = ""
                Label支持１層面3.Text = ""
                Label支持１層面4.Text = ""
                Label支持２層面1.Text = ""
                Label支持２層面2.Text = ""
                Label支持２層面3.Text = ""
                Label支持２層面4.Text = ""
                Label支持３層面1.Text = ""
                Label支持３層面2.Text = ""
                Label支持３層面3.Text = ""
                Label支持３層面4.Text = ""

                ' All cells start yellow; rows for floors that do not exist are greyed below.
                Label支持１階面1.BackColor = Color.FromArgb(255, 255, 192)
                Label支持１階面2.BackColor = Color.FromArgb(255, 255, 192)
                Label支持１階面3.BackColor = Color.FromArgb(255, 255, 192)
                Label支持１階面4.BackColor = Color.FromArgb(255, 255, 192)
                Label支持１層面1.BackColor = Color.FromArgb(255, 255, 192)
                Label支持１層面2.BackColor = Color.FromArgb(255, 255, 192)
                Label支持１層面3.BackColor = Color.FromArgb(255, 255, 192)
                Label支持１層面4.BackColor = Color.FromArgb(255, 255, 192)
                Label支持２層面1.BackColor = Color.FromArgb(255, 255, 192)
                Label支持２層面2.BackColor = Color.FromArgb(255, 255, 192)
                Label支持２層面3.BackColor = Color.FromArgb(255, 255, 192)
                Label支持２層面4.BackColor = Color.FromArgb(255, 255, 192)
                Label支持３層面1.BackColor = Color.FromArgb(255, 255, 192)
                Label支持３層面2.BackColor = Color.FromArgb(255, 255, 192)
                Label支持３層面3.BackColor = Color.FromArgb(255, 255, 192)
                Label支持３層面4.BackColor = Color.FromArgb(255, 255, 192)

                ' Only cells 3 and 4 of each layer row receive values, and only when the sum is
                ' positive. Layer 3 gets cell 4 only, and the 1階 row stays blank.
                If SumKakuMenseki(1, 7) > 0 Then Label支持１層面3.Text = Format(SumKakuMenseki(1, 7), "0.00")
                If SumKakuMenseki(1, 8) > 0 Then Label支持１層面4.Text = Format(SumKakuMenseki(1, 8), "0.00")

                ' Layer 2 uses the same two columns as layer 1. The code does not check here
                ' whether layer 2 exists. A row for a missing layer is only greyed afterwards, and
                ' any figure stays in it.
                If SumKakuMenseki(2, 7) > 0 Then Label支持２層面3.Text = Format(SumKakuMenseki(2, 7), "0.00")
                If SumKakuMenseki(2, 8) > 0 Then Label支持２層面4.Text = Format(SumKakuMenseki(2, 8), "0.00")

                ' Layer 3 reads column 8 only, so cell 3 of that row always stays blank, just like
                ' cells 1 and 2 of every row.
                If SumKakuMenseki(3, 8) > 0 Then Label支持３層面4.Text = Format(SumKakuMenseki(3, 8), "0.00")

                ' Rows for layers the building lacks turn grey. Kaidate 0 greys layers 2 and 3,
                ' Kaidate 1 greys layer 3, and Kaidate 2 leaves every row yellow.
                If Kaidate = 0 Then
                    ' Greying changes only BackColor. Any figure written into these rows above
                    ' stays visible on the grey cells, because the text was set before the Kaidate
                    ' test ran.
                    Label支持３層面1.BackColor = Color.FromKnownColor(KnownColor.Control)
                    Label支持３層面2.BackColor = Color.FromKnownColor(KnownColor.Control)
                    Label支持３層面3.BackColor = Color.FromKnownColor(KnownColor.Control)
                    Label支持３層面4.BackColor = Color.FromKnownColor(KnownColor.Control)
                    Label支持２層面1.BackColor = Color.FromKnownColor(KnownColor.Control)
                    Label支持２層面2.BackColor = Color.FromKnownColor(KnownColor.Control)
                    Label支持２層面3.BackColor = Color.FromKnownColor(KnownColor.Control)
                    Label支持２層面4.BackColor = Color.FromKnownColor(KnownColor.Control)
                ElseIf Kaidate = 1 Then
                    ' With two floors, only layer 3 is greyed. Layers 1 and 2 keep the yellow set
                    ' above.
                    Label支持３層面1.BackColor = Color.FromKnownColor(KnownColor.Control)
                    Label支持３層面2.BackColor = Color.FromKnownColor(KnownColor.Control)
                    Label支持３層面3.BackColor = Color.FromKnownColor(KnownColor.Control)
                    Label支持３層面4.BackColor = Color.FromKnownColor(KnownColor.Control)
                ElseIf Kaidate = 2 Then
                End If

            End If

            ' Without SumKoryoMenseki area, the consideration-free and substituted rows and their
            ' captions are all hidden.
            Label算定方法２.Visible = False
            ' Label73, Label81 and Label87 are the same captions that the area branch shows at its
            ' end. Their visibility therefore follows only the test on SumKoryoMenseki(2) and (3).
            Label73.Visible = False
            Label81.Visible = False
            Label87.Visible = False
            ' Hiding these fields leaves their Value and the direct arrays behind them unchanged.
            ' The floor branches below may still set their ranges and values by Kaidate.
            Numeric２階考無床.Visible = False
            LabelＤＦ２階考無床.Visible = False
            Numeric３階考無床.Visible = False
            LabelＤＦ３階考無床.Visible = False
            ' The substituted rows are hidden here, and the non-flagged area layout hides them
            ' too. Only the flagged layout shows them.
            Numeric１階考無置換床.Visible = False
            LabelＤＦ１階考無置換床.Visible = False
            Numeric２階考無置換床.Visible = False
            LabelＤＦ２階考無置換床.Visible = False
            ' Label108 and Label117 follow the substituted rows. They are shown only in the
            ' flagged layout and hidden in the other two.
            Label108.Visible = False
            Label117.Visible = False

            ' Only visibility is cleared here. Label74 and Label84 keep whatever Enabled state
            ' they had before, whereas the other two layouts set it explicitly.
            Label74.Visible = False
            Label84.Visible = False

            ' The total row moves to 241 when the rows above it are hidden. The other layouts use
            ' 301 and 271, so the row always sits just below whatever is shown.
            Label75.Top = 241
            Label１階申請床.Top = 241
            LabelＤＦ１階申請床.Top = 241
            Label２階申請床.Top = 241
            LabelＤＦ２階申請床.Top = 241
            Label３階申請床.Top = 241
            LabelＤＦ３階申請床.Top = 241

            ' The box is cleared before it is disabled, so it is never left checked but locked.
            Check考慮無床面有.Checked = False
            Check考慮無床面有.Enabled = False

        Else

            ' The box is only enabled here; its checked state is left as it was.
            Check考慮無床面有.Enabled = True

            ' Layout with the substituted-area rows. The method text depends on Kaidate, and the
            ' total row moves down to Top 301.
            If YukamensekiKoryoChk And TairyokuKeisan > 1 Then

                ' Label算定方法１ is shown for every Kaidate. The Kaidate test below then picks its
                ' text and decides which of the other four method labels appear.
                Label算定方法１.Visible = True

                ' With one floor there is nothing to substitute, so the single-line formula is
                ' shown and the extra lines are hidden.
                If Kaidate = 0 Then
                    Label算定方法１.Text = "診断床面積 ＝ 必要耐力用床面積－小屋裏物置面積－Ｂａｌ－ＯＨ－ポーチ－吹抜"
                    Label算定方法２.Visible = False
                    Label算定方法３.Visible = False
                    Label算定方法４.Visible = False
                    Label算定方法５.Visible = False
                ElseIf Kaidate = 1 Then
                    ' With two floors, the text shows both floor formulas plus the substituted
                    ' area worked with its numbers.
                    Label算定方法１.Text = "２階診断床面積 ＝ 必要耐力用床面積－考慮無床面積－小屋裏物置面積－吹抜"
                    ' With two floors, the floor-1 formula carries the substituted area. This
                    ' matches the + SumKoryoHoseiMenseki(1) term in the reference sum at the top
                    ' of the routine.
                    Label算定方法２.Text = "１階診断床面積 ＝ 必要耐力用床面積＋考慮無置換面積－小屋裏物置面積－Ｂａｌ－ＯＨ－ポーチ"
                    ' This is display only. The figure used in the totals is SumKoryoHoseiMenseki.
                    ' Example: with SumKoryoMenseki(2) = 10, HituyoTAK(2) = 20 and HituyoTAK(1) =
                    ' 40, it shows 10.0000 * (1-20/40) = 5.0000.
                    Label算定方法３.Text = "考慮無置換面積： " & Format(SumKoryoMenseki(2), "0.0000") & " * (1-" & HituyoTAK(2) & "/" & HituyoTAK(1) & ") = " & Format(SumKoryoMenseki(2) * (1 - HituyoTAK(2) / HituyoTAK(1)), "0.0000")
                    ' Label算定方法４ and ５ stay hidden because two floors need only one substitution
                    ' line.
                    Label算定方法２.Visible = True
                    Label算定方法３.Visible = True
                    Label算定方法４.Visible = False
                    Label算定方法５.Visible = False
                ElseIf Kaidate = 2 Then
                    ' With three floors, each floor's formula gets its own line, followed by the
                    ' substituted areas for floors 1 and 2.
                    Label算定方法１.Text = "３階診断床面積 ＝ 必要耐力用床面積－考慮無床面積－小屋裏物置面積－吹抜"
                    ' The middle floor both gains its own substituted area and loses its
                    ' SumKoryoMenseki area. This matches the floor-2 reference formula at the top.
                    Label算定方法２.Text = "２階診断床面積 ＝ 必要耐力用床面積＋考慮無置換面積－考慮無床面積－小屋裏物置面積－Ｂａｌ－ＯＨ－吹抜"
                    Label算定方法３.Text = "１階診断床面積 ＝ 必要耐力用床面積＋考慮無置換面積－小屋裏物置面積－Ｂａｌ－ＯＨ－ポーチ"
                    ' The HituyoTAK values are joined using their default string form, not Format,
                    ' so they show as many digits as they hold. Only the area and the result are
                    ' fixed at four places. Example: 8 * (1-25/50) = 4.0000.
                    Label算定方法４.Text = "１階考慮無置換面積： " & Format(SumKoryoMenseki(2), "0.0000") & " * (1-" & HituyoTAK(2) & "/" & HituyoTAK(1) & ") = " & Format(SumKoryoMenseki(2) * (1 - HituyoTAK(2) / HituyoTAK(1)), "0.0000")
                    ' The same pattern one floor up: floor-3 area scaled by 1 -
                    ' HituyoTAK(3)/HituyoTAK(2). Example: 6 * (1-15/30) = 3.0000.
                    Label算定方法５.Text = "２階考慮無置換面積： " & Format(SumKoryoMenseki(3), "0.0000") & " * (1-" & HituyoTAK(3) & "/" & HituyoTAK(2) & ") = " & Format(SumKoryoMenseki(3) * (1 - HituyoTAK(3) / HituyoTAK(2)), "0.0000")
                    ' All five method labels are visible only in this three-floor case.
                    Label算定方法２.Visible = True
                    Label算定方法３.Visible = True
                    Label算定方法４.Visible = True
                    Label算定方法５.Visible = True

                End If

                '１階考慮無置換床面積
                Numeric１階考無置換床.Visible = True
                LabelＤＦ１階考無置換床.Visible = True
                '２階考慮無置換床面積
                Numeric２階考無置換床.Visible = True
                LabelＤＦ２階考無置換床.Visible = True
                Label108.Visible = True
                Label117.Visible = True

                ' In this layout, Label74 and Label84 are both enabled and shown. The non-flagged
                ' area layout disables and hides them.
                Label74.Enabled = True
                Label84.Enabled = True

                Label74.Visible = True
                Label84.Visible = True

                Label75.Top = 301
                ' The seven controls of the total row share one Top value, so they stay aligned.
                ' 301 is the lowest of the three positions this routine uses.
                Label１階申請床.Top = 301
                LabelＤＦ１階申請床.Top = 301
                Label２階申請床.Top = 301
                LabelＤＦ２階申請床.Top = 301
                Label３階申請床.Top = 301
                LabelＤＦ３階申請床.Top = 301

            Else

                ' Area exists, but the flag or TairyokuKeisan does not call for substitution. The
                ' method and support-weight choice is the same as with no area, but the
                ' consideration-free rows stay visible, and the total row sits at Top 271.
                If TairyokuKeisan > 1 Then

                    ' This is the same text layout as the no-area case: Label76 and the one-line
                    ' formula are shown.
                    Label76.Visible = True

                    Label算定方法１.Visible = True
                    Label算定方法１.Text = "診断床面積 ＝ 必要耐力用床面積－小屋裏物置面積－Ｂａｌ－ＯＨ－ポーチ－吹抜"

                Else

                    ' The support-weight block that follows repeats the no-area version cell for
                    ' cell. A change made to one copy does not carry over to the other.
                    Group支持重量計算.Visible = True

                    Label76.Visible = False
                    Label算定方法１.Visible = False
                    Label算定方法３.Visible = False
                    Label算定方法４.Visible = False
                    Label算定方法５.Visible = False

                    Label支持１階面1.Text = ""
                    Label支持１階面2.Text = ""
                    Label支持１階面3.Text = ""
                    Label支持１階面4.Text = ""
                    Label支持１層面1.Text = ""
                    Label支持１層面2.Text = ""
                    Label支持１層面3.Text = ""
                    Label支持１層面4.Text = ""
                    Label支持２層面1.Text = ""
                    Label支持２層面2.Text = ""
                    Label支持２層面3.Text = ""
                    Label支持２層面4.Text = ""
                    Label支持３層面1.Text = ""
                    Label支持３層面2.Text = ""
                    Label支持３層面3.Text = ""
                    Label支持３層面4.Text = ""

                    Label支持１階面1.BackColor = Color.FromArgb(255, 255, 192)
                    Label支持１階面2.BackColor = Color.FromArgb(255, 255, 192)
                    Label支持１階面3.BackColor = Color.FromArgb(255, 255, 192)
                    Label支持１階面4.BackColor = Color.FromArgb(255, 255, 192)
                    Label支持１層面1.BackColor = Color.FromArgb(255, 255, 192)
                    Label支持１層面2.BackColor = Color.FromArgb(255, 255, 192)
                    Label支持１層面3.BackColor = Color.FromArgb(255, 255, 192)
                    Label支持１層面4.BackColor = Color.FromArgb(255, 255, 192)
                    Label支持２層面1.BackColor = Color.FromArgb(255, 255, 192)
                    Label支持２層面2.BackColor = Color.FromArgb(255, 255, 192)
                    Label支持２層面3.BackColor = Color.FromArgb(255, 255, 192)
                    Label支持２層面4.BackColor = Color.FromArgb(255, 255, 192)
                    Label支持３層面1.BackColor = Color.FromArgb(255, 255, 192)
                    Label支持３層面2.BackColor = Color.FromArgb(255, 255, 192)
                    Label支持３層面3.BackColor = Color.FromArgb(255, 255, 192)
                    Label支持３層面4.BackColor = Color.FromArgb(255, 255, 192)

                    ' These are the same cells and columns as the no-area copy: columns 7 and 8
                    ' for layers 1 and 2, and column 8 only for layer 3.
                    If SumKakuMenseki(1, 7) > 0 Then Label支持１層面3.Text = Format(SumKakuMenseki(1, 7), "0.00")
                    If SumKakuMenseki(1, 8) > 0 Then Label支持１層面4.Text = Format(SumKakuMenseki(1, 8), "0.00")

                    If SumKakuMenseki(2, 7) > 0 Then Label支持２層面3.Text = Format(SumKakuMenseki(2, 7), "0.00")
                    If SumKakuMenseki(2, 8) > 0 Then Label支持２層面4.Text = Format(SumKakuMenseki(2, 8), "0.00")

                    If SumKakuMenseki(3, 8) > 0 Then Label支持３層面4.Text = Format(SumKakuMenseki(3, 8), "0.00")

                    If Kaidate = 0 Then
                        ' As in the other copy, greying comes after filling, so any figure already
                        ' written stays visible on a greyed layer row.
                        Label支持３層面1.BackColor = Color.FromKnownColor(KnownColor.Control)
                        Label支持３層面2.BackColor = Color.FromKnownColor(KnownColor.Control)
                        Label支持３層面3.BackColor = Color.FromKnownColor(KnownColor.Control)
                        Label支持３層面4.BackColor = Color.FromKnownColor(KnownColor.Control)
                        Label支持２層面1.BackColor = Color.FromKnownColor(KnownColor.Control)
                        Label支持２層面2.BackColor = Color.FromKnownColor(KnownColor.Control)
                        Label支持２層面3.BackColor = Color.FromKnownColor(KnownColor.Control)
                        Label支持２層面4.BackColor = Color.FromKnownColor(KnownColor.Control)
                    ElseIf Kaidate = 1 Then
                        Label支持３層面1.BackColor = Color.FromKnownColor(KnownColor.Control)
                        Label支持３層面2.BackColor = Color.FromKnownColor(KnownColor.Control)
                        Label支持３層面3.BackColor = Color.FromKnownColor(KnownColor.Control)
                        Label支持３層面4.BackColor = Color.FromKnownColor(KnownColor.Control)
                    ElseIf Kaidate = 2 Then
                    End If

                End If

                ' In this layout, the extra method lines and the substituted rows are hidden.
                Label算定方法２.Visible = False
                Label算定方法３.Visible = False
                Label算定方法４.Visible = False
                Label算定方法５.Visible = False

                ' The substituted rows are hidden in this layout even though SumKoryoMenseki area
                ' exists, because the flag or TairyokuKeisan leaves substitution out.
                Numeric１階考無置換床.Visible = False
                LabelＤＦ１階考無置換床.Visible = False
                Numeric２階考無置換床.Visible = False
                LabelＤＦ２階考無置換床.Visible = False
                Label108.Visible = False
                Label117.Visible = False

                ' The no-area layout only hides Label74 and Label84. This layout disables them as
                ' well.
                Label74.Enabled = False
                Label84.Enabled = False

                Label74.Visible = False
                Label84.Visible = False

                Label75.Top = 271
                Label１階申請床.Top = 271
                LabelＤＦ１階申請床.Top = 271
                Label２階申請床.Top = 271
                LabelＤＦ２階申請床.Top = 271
                Label３階申請床.Top = 271
                LabelＤＦ３階申請床.Top = 271

            End If

            ' These rows are shown whenever floor 2 or 3 has SumKoryoMenseki area, in either
            ' layout.
            Label73.Visible = True
            Label81.Visible = True
            Label87.Visible = True
            Numeric２階考無床.Visible = True
            LabelＤＦ２階考無床.Visible = True
            Numeric３階考無床.Visible = True
            LabelＤＦ３階考無床.Visible = True

        End If

        ' Without floor-1 area, the whole section is reset: every field is disabled, greyed, set
        ' to 0 and given the range 0 to 1000, and every label is cleared. SumYukaMenseki decides
        ' this, while the values loaded further down come from SumYukaMensekiB.
        If SumYukaMenseki(1) = 0 Then
            ' The box is cleared before it is disabled, so it is not left checked.
            CheckＤＦ床面積.Checked = False
            CheckＤＦ床面積.Enabled = False

            ' ButtonＤＦ元 stays unusable while floor 1 has no area. The area branch below enables it
            ' again.
            ButtonＤＦ元.Enabled = False

            ' Label83 is disabled here and enabled again in each of the three Kaidate branches of
            ' the area case.
            Label83.Enabled = False

            ' Label119 and Label120 are disabled together here. In the area branch their state
            ' depends on Kaidate: Label119 comes on from two floors, and Label120 only with three.
            Label119.Enabled = False
            Label120.Enabled = False

            ' Only Enabled and colour change here. Label76's visibility, chosen by the layout code
            ' above, is kept.
            Label76.Enabled = False
            Label76.BackColor = Color.FromKnownColor(KnownColor.Control)
            Label算定方法１.Enabled = False
            Label算定方法２.Enabled = False

            ' Label67 turns grey here. It turns cyan when floor 1 has area.
            Label67.Enabled = False
            Label67.BackColor = Color.FromKnownColor(KnownColor.Control)
            Label68.Enabled = False
            Label69.Enabled = False
            Label70.Enabled = False
            Label71.Enabled = False
            Label72.Enabled = False
            Label73.Enabled = False

            Label75.Enabled = False
            Label75.BackColor = Color.FromKnownColor(KnownColor.Control)

            ' Only the controls are reset in this branch. TyokuYukaMenseki, the other direct
            ' arrays and TyokuSinseiMenseki are left untouched, so they keep their values from
            ' earlier calls.
            Numeric１階床面積.Enabled = False
            LabelＤＦ１階床面積.Enabled = False
            Numeric１階小屋裏.Enabled = False
            LabelＤＦ１階小屋裏.Enabled = False
            Numeric１階ＢＡＬ.Enabled = False
            LabelＤＦ１階ＢＡＬ.Enabled = False
            Numeric１階ＯＨ.Enabled = False
            LabelＤＦ１階ＯＨ.Enabled = False
            Numeric１階ポーチ.Enabled = False
            LabelＤＦ１階ポーチ.Enabled = False
            Numeric１階考無置換床.Enabled = False
            LabelＤＦ１階考無置換床.Enabled = False
            Label１階申請床.Enabled = False
            LabelＤＦ１階申請床.Enabled = False
            Numeric１階床面積.BackColor = Color.FromKnownColor(KnownColor.Control)
            LabelＤＦ１階床面積.BackColor = Color.FromKnownColor(KnownColor.Control)
            Numeric１階小屋裏.BackColor = Color.FromKnownColor(KnownColor.Control)
            LabelＤＦ１階小屋裏.BackColor = Color.FromKnownColor(KnownColor.Control)
            Numeric１階ＢＡＬ.BackColor = Color.FromKnownColor(KnownColor.Control)
            LabelＤＦ１階ＢＡＬ.BackColor = Color.FromKnownColor(KnownColor.Control)
            Numeric１階ＯＨ.BackColor = Color.FromKnownColor(KnownColor.Control)
            LabelＤＦ１階ＯＨ.BackColor = Color.FromKnownColor(KnownColor.Control)
            Numeric１階ポーチ.BackColor = Color.FromKnownColor(KnownColor.Control)
            LabelＤＦ１階ポーチ.BackColor = Color.FromKnownColor(KnownColor.Control)
            Numeric１階考無置換床.BackColor = Color.FromKnownColor(KnownColor.Control)
            LabelＤＦ１階考無置換床.BackColor = Color.FromKnownColor(KnownColor.Control)
            Label１階申請床.BackColor = Color.FromKnownColor(KnownColor.Control)
            LabelＤＦ１階申請床.BackColor = Color.FromKnownColor(KnownColor.Control)

            ' Bounds are set before Value. 0 lies inside 0 to 1000, so the assignments below stay
            ' in range.
            Numeric１階床面積.Minimum = 0
            Numeric１階小屋裏.Minimum = 0
            Numeric１階ＢＡＬ.Minimum = 0
            Numeric１階ＯＨ.Minimum = 0
            Numeric１階ポーチ.Minimum = 0
            Numeric１階考無置換床.Minimum = 0

            ' Maximum 1000 is set after Minimum 0, so both bounds are wide before any Value is
            ' written. The 0 assigned next is then accepted for every field.
            Numeric１階床面積.Maximum = 1000
            Numeric１階小屋裏.Maximum = 1000
            Numeric１階ＢＡＬ.Maximum = 1000
            Numeric１階ＯＨ.Maximum = 1000
            Numeric１階ポーチ.Maximum = 1000
            Numeric１階考無置換床.Maximum = 1000

            ' Value is assigned only after the range is 0 to 1000. With the old narrow range
            ' around a drawn value, such as 52.31 to 52.39, assigning 0 would raise
            ' ArgumentOutOfRangeException.
            Numeric１階床面積.Value = 0
            LabelＤＦ１階床面積.Text = ""
            Numeric１階小屋裏.Value = 0
            LabelＤＦ１階小屋裏.Text = ""
            Numeric１階ＢＡＬ.Value = 0
            LabelＤＦ１階ＢＡＬ.Text = ""
            Numeric１階ＯＨ.Value = 0
            LabelＤＦ１階ＯＨ.Text = ""
            Numeric１階ポーチ.Value = 0
            LabelＤＦ１階ポーチ.Text = ""
            Numeric１階考無置換床.Value = 0
            LabelＤＦ１階考無置換床.Text = ""
            ' The total labels hold only text, so clearing the text is their whole reset.
            Label１階申請床.Text = ""
            LabelＤＦ１階申請床.Text = ""

            ' Floor 2 has two more fields than floor 1, the void and the SumKoryoMenseki area, and
            ' all seven of its fields are disabled in the same way.
            Numeric２階床面積.Enabled = False
            LabelＤＦ２階床面積.Enabled = False
            Numeric２階小屋裏.Enabled = False
            LabelＤＦ２階小屋裏.Enabled = False
            Numeric２階ＢＡＬ.Enabled = False
            LabelＤＦ２階ＢＡＬ.Enabled = False
            Numeric２階ＯＨ.Enabled = False
            LabelＤＦ２階ＯＨ.Enabled = False
            Numeric２階吹抜.Enabled = False
            LabelＤＦ２階吹抜.Enabled = False
            Numeric２階考無床.Enabled = False
            LabelＤＦ２階考無床.Enabled = False
            Numeric２階考無置換床.Enabled = False
            LabelＤＦ２階考無置換床.Enabled = False
            Label２階申請床.Enabled = False
            LabelＤＦ２階申請床.Enabled = False
            Numeric２階床面積.BackColor = Color.FromKnownColor(KnownColor.Control)
            LabelＤＦ２階床面積.BackColor = Color.FromKnownColor(KnownColor.Control)
            Numeric２階小屋裏.BackColor = Color.FromKnownColor(KnownColor.Control)
            LabelＤＦ２階小屋裏.BackColor = Color.FromKnownColor(KnownColor.Control)
            Numeric２階ＢＡＬ.BackColor = Color.FromKnownColor(KnownColor.Control)
            LabelＤＦ２階ＢＡＬ.BackColor = Color.FromKnownColor(KnownColor.Control)
            Numeric２階ＯＨ.BackColor = Color.FromKnownColor(KnownColor.Control)
            LabelＤＦ２階ＯＨ.BackColor = Color.FromKnownColor(KnownColor.Control)
            Numeric２階吹抜.BackColor = Color.FromKnownColor(KnownColor.Control)
            LabelＤＦ２階吹抜.BackColor = Color.FromKnownColor(KnownColor.Control)
            Numeric２階考無床.BackColor = Color.FromKnownColor(KnownColor.Control)
            LabelＤＦ２階考無床.BackColor = Color.FromKnownColor(KnownColor.Control)
            Numeric２階考無置換床.BackColor = Color.FromKnownColor(KnownColor.Control)
            LabelＤＦ２階考無置換床.BackColor = Color.FromKnownColor(KnownColor.Control)
            Label２階申請床.BackColor = Color.FromKnownColor(KnownColor.Control)
            LabelＤＦ２階申請床.BackColor = Color.FromKnownColor(KnownColor.Control)

            ' Floor 2 follows the same bound-then-value order as floor 1: Minimum 0, then Maximum
            ' 1000, then Value 0.
            Numeric２階床面積.Minimum = 0
            Numeric２階小屋裏.Minimum = 0
            Numeric２階ＢＡＬ.Minimum = 0
            Numeric２階ＯＨ.Minimum = 0
            Numeric２階吹抜.Minimum = 0
            Numeric２階考無床.Minimum = 0
            Numeric２階考無置換床.Minimum = 0

            Numeric２階床面積.Maximum = 1000
            Numeric２階小屋裏.Maximum = 1000
            Numeric２階ＢＡＬ.Maximum = 1000
            Numeric２階ＯＨ.Maximum = 1000
            Numeric２階吹抜.Maximum = 1000
            Numeric２階考無床.Maximum = 1000
            Numeric２階考無置換床.Maximum = 1000

            Numeric２階床面積.Value = 0
            LabelＤＦ２階床面積.Text = ""
            Numeric２階小屋裏.Value = 0
            LabelＤＦ２階小屋裏.Text = ""
            Numeric２階ＢＡＬ.Value = 0
            LabelＤＦ２階ＢＡＬ.Text = ""
            Numeric２階ＯＨ.Value = 0
            LabelＤＦ２階ＯＨ.Text = ""
            Numeric２階吹抜.Value = 0
            LabelＤＦ２階吹抜.Text = ""
            Numeric２階考無床.Value = 0
            LabelＤＦ２階考無床.Text = ""
            Numeric２階考無置換床.Value = 0
            LabelＤＦ２階考無置換床.Text = ""
            Label２階申請床.Text = ""
            LabelＤＦ２階申請床.Text = ""

            ' Floor 3 has four fields: floor area, attic, void and SumKoryoMenseki area. It has no
            ' balcony, overhang, porch or substituted field to reset.
            Numeric３階床面積.Enabled = False
            LabelＤＦ３階床面積.Enabled = False
            Numeric３階小屋裏.Enabled = False
            LabelＤＦ３階小屋裏.Enabled = False
            Numeric３階吹抜.Enabled = False
            LabelＤＦ３階吹抜.Enabled = False
            Numeric３階考無床.Enabled = False
            LabelＤＦ３階考無床.Enabled = False
            Label３階申請床.Enabled = False
            LabelＤＦ３階申請床.Enabled = False
            Numeric３階床面積.BackColor = Color.FromKnownColor(KnownColor.Control)
            LabelＤＦ３階床面積.BackColor = Color.FromKnownColor(KnownColor.Control)
            Numeric３階小屋裏.BackColor = Color.FromKnownColor(KnownColor.Control)
            LabelＤＦ３階小屋裏.BackColor = Color.FromKnownColor(KnownColor.Control)
            Numeric３階吹抜.BackColor = Color.FromKnownColor(KnownColor.Control)
            LabelＤＦ３階吹抜.BackColor = Color.FromKnownColor(KnownColor.Control)
            Numeric３階考無床.BackColor = Color.FromKnownColor(KnownColor.Control)
            LabelＤＦ３階考無床.BackColor = Color.FromKnownColor(KnownColor.Control)
            Label３階申請床.BackColor = Color.FromKnownColor(KnownColor.Control)
            LabelＤＦ３階申請床.BackColor = Color.FromKnownColor(KnownColor.Control)

            Numeric３階床面積.Minimum = 0
            Numeric３階小屋裏.Minimum = 0
            Numeric３階吹抜.Minimum = 0
            Numeric３階考無床.Minimum = 0

            Numeric３階床面積.Maximum = 1000
            Numeric３階小屋裏.Maximum = 1000
            Numeric３階吹抜.Maximum = 1000
            Numeric３階考無床.Maximum = 1000

            ' Floor 3 gets the same range-then-value reset as floors 1 and 2, so each 0 lies
            ' inside 0 to 1000.
            Numeric３階床面積.Value = 0
            LabelＤＦ３階床面積.Text = ""
            Numeric３階小屋裏.Value = 0
            LabelＤＦ３階小屋裏.Text = ""
            Numeric３階吹抜.Value = 0
            LabelＤＦ３階吹抜.Text = ""
            Numeric３階考無床.Value = 0
            LabelＤＦ３階考無床.Text = ""
            Label３階申請床.Text = ""
            LabelＤＦ３階申請床.Text = ""

        Else
            ' Some floor-1 area exists, so the shared controls are enabled, and the fields are
            ' then enabled and coloured by Kaidate. White marks an editable field, (255, 255, 192)
            ' marks a reference label, and the Control colour marks a row that does not apply.
            CheckＤＦ床面積.Enabled = True

            ButtonＤＦ元.Enabled = True

            ' This is the only place in this routine where Cyan is used.
            Label67.Enabled = True
            Label67.BackColor = Color.Cyan
            Label68.Enabled = True
            Label69.Enabled = True
            Label70.Enabled = True
            Label71.Enabled = True
            Label72.Enabled = True
            Label73.Enabled = True
            ' Label75 moves with the total row in the layout code above. Here it takes the
            ' reference yellow, while Label76 goes white.
            Label75.Enabled = True
            Label75.BackColor = Color.FromArgb(255, 255, 192)
            Label76.Enabled = True
            Label76.BackColor = Color.White
            ' Only the first two method labels are enabled here. Neither floor-1 branch touches
            ' the Enabled state of Label算定方法３ to ５.
            Label算定方法１.Enabled = True
            Label算定方法２.Enabled = True

            ' One-storey case: only the floor-1 floor area, attic and porch fields are editable.
            ' Balcony, overhang, void and the SumKoryoMenseki rows stay disabled.
            If Kaidate = 0 Then
                ' Label83 is enabled in all three Kaidate branches.
                Label83.Enabled = True

                ' Label119 follows floor 2 and Label120 follows floor 3 across the three Kaidate
                ' branches.
                Label119.Enabled = False
                Label120.Enabled = False

                ' Only floor 1's floor-area field is enabled. The > 0 test on the rounded area
                ' further down can disable it again, but nothing later in this branch enables a
                ' field that this block leaves off.
                Numeric１階床面積.Enabled = True
                LabelＤＦ１階床面積.Enabled = True
                Numeric２階床面積.Enabled = False
                LabelＤＦ２階床面積.Enabled = False
                Numeric３階床面積.Enabled = False
                LabelＤＦ３階床面積.Enabled = False
                Numeric１階床面積.BackColor = Color.White
                LabelＤＦ１階床面積.BackColor = Color.FromArgb(255, 255, 192)
                Numeric２階床面積.BackColor = Color.FromKnownColor(KnownColor.Control)
                LabelＤＦ２階床面積.BackColor = Color.FromKnownColor(KnownColor.Control)
                Numeric３階床面積.BackColor = Color.FromKnownColor(KnownColor.Control)
                LabelＤＦ３階床面積.BackColor = Color.FromKnownColor(KnownColor.Control)

                ' The attic field follows the floor-area pattern: floor 1 is editable, and floors
                ' 2 and 3 are off.
                Numeric１階小屋裏.Enabled = True
                LabelＤＦ１階小屋裏.Enabled = True
                Numeric２階小屋裏.Enabled = False
                LabelＤＦ２階小屋裏.Enabled = False
                Numeric３階小屋裏.Enabled = False
                LabelＤＦ３階小屋裏.Enabled = False
                Numeric１階小屋裏.BackColor = Color.White
                LabelＤＦ１階小屋裏.BackColor = Color.FromArgb(255, 255, 192)
                Numeric２階小屋裏.BackColor = Color.FromKnownColor(KnownColor.Control)
                LabelＤＦ２階小屋裏.BackColor = Color.FromKnownColor(KnownColor.Control)
                Numeric３階小屋裏.BackColor = Color.FromKnownColor(KnownColor.Control)
                LabelＤＦ３階小屋裏.BackColor = Color.FromKnownColor(KnownColor.Control)

                ' Balcony and overhang stay disabled for a single floor; their direct values are
                ' set to 0 below.
                Numeric１階ＢＡＬ.Enabled = False
                LabelＤＦ１階ＢＡＬ.Enabled = False
                Numeric２階ＢＡＬ.Enabled = False
                LabelＤＦ２階ＢＡＬ.Enabled = False
                Numeric１階ＢＡＬ.BackColor = Color.FromKnownColor(KnownColor.Control)
                LabelＤＦ１階ＢＡＬ.BackColor = Color.FromKnownColor(KnownColor.Control)
                Numeric２階ＢＡＬ.BackColor = Color.FromKnownColor(KnownColor.Control)
                LabelＤＦ２階ＢＡＬ.BackColor = Color.FromKnownColor(KnownColor.Control)
                Numeric１階ＯＨ.Enabled = False
                LabelＤＦ１階ＯＨ.Enabled = False
                Numeric２階ＯＨ.Enabled = False
                LabelＤＦ２階ＯＨ.Enabled = False
                Numeric１階ＯＨ.BackColor = Color.FromKnownColor(KnownColor.Control)
                LabelＤＦ１階ＯＨ.BackColor = Color.FromKnownColor(KnownColor.Control)
                Numeric２階ＯＨ.BackColor = Color.FromKnownColor(KnownColor.Control)
                LabelＤＦ２階ＯＨ.BackColor = Color.FromKnownColor(KnownColor.Control)
                ' The porch exists only on floor 1. It is enabled in all three Kaidate branches.
                Numeric１階ポーチ.Enabled = True
                LabelＤＦ１階ポーチ.Enabled = True
                Numeric１階ポーチ.BackColor = Color.White
                LabelＤＦ１階ポーチ.BackColor = Color.FromArgb(255, 255, 192)

                ' Floor 1 has no void field, so with one floor both void rows are off.
                Numeric２階吹抜.Enabled = False
                LabelＤＦ２階吹抜.Enabled = False
                Numeric３階吹抜.Enabled = False
                LabelＤＦ３階吹抜.Enabled = False
                Numeric２階吹抜.BackColor = Color.FromKnownColor(KnownColor.Control)
                LabelＤＦ２階吹抜.BackColor = Color.FromKnownColor(KnownColor.Control)
                Numeric３階吹抜.BackColor = Color.FromKnownColor(KnownColor.Control)
                LabelＤＦ３階吹抜.BackColor = Color.FromKnownColor(KnownColor.Control)

                ' With one floor, the SumKoryoMenseki fields for floors 2 and 3 are disabled and
                ' grey, whatever visibility the layout step gave them.
                Numeric２階考無床.Enabled = False
                LabelＤＦ２階考無床.Enabled = False
                Numeric３階考無床.Enabled = False
                LabelＤＦ３階考無床.Enabled = False
                Numeric２階考無床.BackColor = Color.FromKnownColor(KnownColor.Control)
                LabelＤＦ２階考無床.BackColor = Color.FromKnownColor(KnownColor.Control)
                Numeric３階考無床.BackColor = Color.FromKnownColor(KnownColor.Control)
                LabelＤＦ３階考無床.BackColor = Color.FromKnownColor(KnownColor.Control)
                ' Both substituted rows are off with one floor, even when the flagged layout has
                ' made them visible.
                Numeric１階考無置換床.Enabled = False
                LabelＤＦ１階考無置換床.Enabled = False
                Numeric２階考無置換床.Enabled = False
                LabelＤＦ２階考無置換床.Enabled = False
                Numeric１階考無置換床.BackColor = Color.FromKnownColor(KnownColor.Control)
                LabelＤＦ１階考無置換床.BackColor = Color.FromKnownColor(KnownColor.Control)
                Numeric２階考無置換床.BackColor = Color.FromKnownColor(KnownColor.Control)
                LabelＤＦ２階考無置換床.BackColor = Color.FromKnownColor(KnownColor.Control)
                ' Only floor 1's total labels are active with one floor.
                Label１階申請床.Enabled = True
                LabelＤＦ１階申請床.Enabled = True
                Label２階申請床.Enabled = False
                LabelＤＦ２階申請床.Enabled = False
                Label３階申請床.Enabled = False
                LabelＤＦ３階申請床.Enabled = False
                Label１階申請床.BackColor = Color.White
                LabelＤＦ１階申請床.BackColor = Color.FromArgb(255, 255, 192)
                Label２階申請床.BackColor = Color.FromKnownColor(KnownColor.Control)
                LabelＤＦ２階申請床.BackColor = Color.FromKnownColor(KnownColor.Control)
                Label３階申請床.BackColor = Color.FromKnownColor(KnownColor.Control)
                LabelＤＦ３階申請床.BackColor = Color.FromKnownColor(KnownColor.Control)

                ' Fields are loaded only for a positive sum; a negative sum leaves them as set
                ' above.
                If SumYukaMenseki(1) > 0 Then

                    ' The gross area rounds up to the hundredth unless the part beyond the
                    ' hundredth is under 0.001. Fix adds 0.9 hundredths and then truncates. For
                    ' 52.3412 that gives 5234.12 + 0.9 = 5235.02, so 52.35. For 52.3405 it gives
                    ' 5234.95, so 52.34.
                    YukaYukaMenseki(1) = Fix(SumYukaMensekiB(1) * 100 + 0.9) / 100

                    ' Deductions are truncated, not rounded. 3.4567 becomes 345.67, then 345, so
                    ' 3.45. Because the gross figure rounds up and every deduction is cut down,
                    ' the rounded net area leans larger rather than smaller.
                    YukaKoyaMenseki(1) = Fix((SumKoyauraMenseki(1) + SumKoyauraSakujoMenseki(1)) * 100) / 100
                    ' The porch is truncated the same way as the attic.
                    YukaPochMenseki(1) = Fix(SumPochMenseki(1) * 100) / 100

                    ' The clamps run before the direct-entry test below, so they matter only when
                    ' direct entry is on. With it off, each value is overwritten with its rounded
                    ' area anyway.
                    If YukaYukaMenseki(1) > 0 Then

                        ' This keeps the stored direct value within 0.04 of the rounded drawn
                        ' value, so the Value assignment further down stays inside the range given
                        ' to the control. With a rounded 52.35, a stored 52.50 becomes 52.39 and a
                        ' stored 52.20 becomes 52.31.
                        If TyokuYukaMenseki(1) > YukaYukaMenseki(1) + 0.04 Then
                            TyokuYukaMenseki(1) = YukaYukaMenseki(1) + 0.04
                        End If

                        If TyokuYukaMenseki(1) < YukaYukaMenseki(1) - 0.04 Then
                            TyokuYukaMenseki(1) = YukaYukaMenseki(1) - 0.04
                        End If

                    Else
                        ' With no rounded area, the direct value is forced to 0. That lies inside
                        ' the range -0.04 to 0.04 set below, and the field itself is disabled.
                        TyokuYukaMenseki(1) = 0
                    End If

                    If YukaKoyaMenseki(1) > 0 Then

                        ' Attic example: a rounded 5.00 and a stored 5.10 give 5.04. A stored 4.98
                        ' is already within 0.04 and is kept as it is.
                        If TyokuKoyaMenseki(1) > YukaKoyaMenseki(1) + 0.04 Then
                            TyokuKoyaMenseki(1) = YukaKoyaMenseki(1) + 0.04
                        End If

                        If TyokuKoyaMenseki(1) < YukaKoyaMenseki(1) - 0.04 Then
                            TyokuKoyaMenseki(1) = YukaKoyaMenseki(1) - 0.04
                        End If

                    Else
                        TyokuKoyaMenseki(1) = 0
                    End If

                    If YukaPochMenseki(1) > 0 Then

                        ' Porch example: a rounded 1.50 and a stored 1.40 give 1.46.
                        If TyokuPochMenseki(1) > YukaPochMenseki(1) + 0.04 Then
                            TyokuPochMenseki(1) = YukaPochMenseki(1) + 0.04
                        End If

                        If TyokuPochMenseki(1) < YukaPochMenseki(1) - 0.04 Then
                            TyokuPochMenseki(1) = YukaPochMenseki(1) - 0.04
                        End If

                    Else
                        TyokuPochMenseki(1) = 0
                    End If

                    ' When direct entry is off, every direct value is replaced by its rounded
                    ' drawn value and the typed figures are discarded. When it is on, the clamped
                    ' typed value is kept, and each field that differs from the drawn value is
                    ' tinted (192, 255, 255).
                    If TyokuYukaMensekiChk = False Then
                        ' No field is tinted on this path, so each one keeps the white set in the
                        ' Kaidate block. The tint marks only typed values that differ from the
                        ' drawn ones.
                        TyokuYukaMenseki(1) = YukaYukaMenseki(1)
                        TyokuKoyaMenseki(1) = YukaKoyaMenseki(1)
                        TyokuPochMenseki(1) = YukaPochMenseki(1)
                    Else

                        ' This is an exact comparison of the typed value with the rounded drawn
                        ' value, so any change at all tints the field.
                        If TyokuYukaMenseki(1) <> YukaYukaMenseki(1) Then
                            Numeric１階床面積.BackColor = Color.FromArgb(192, 255, 255)
                        End If

                        If TyokuKoyaMenseki(1) <> YukaKoyaMenseki(1) Then
                            Numeric１階小屋裏.BackColor = Color.FromArgb(192, 255, 255)
                        End If

                        If TyokuPochMenseki(1) <> YukaPochMenseki(1) Then
                            Numeric１階ポーチ.BackColor = Color.FromArgb(192, 255, 255)
                        End If

                    End If

                    ' Direct net area for one floor is floor area minus attic minus porch.
                    ' Example: 80.01 - 5.00 - 1.50 = 73.51.
                    TyokuSinseiMenseki(1) = TyokuYukaMenseki(1) - TyokuKoyaMenseki(1) - TyokuPochMenseki(1)
                    ' These fields are disabled in this case, so their direct values are set to 0
                    ' and drop out of the later totals.
                    TyokuBalMenseki(1) = 0
                    TyokuOHMenseki(1) = 0


                    ' Bounds are set before Value. A NumericUpDown rejects a Value outside Minimum
                    ' to Maximum with ArgumentOutOfRangeException, so the range comes first and
                    ' the value last.
                    Numeric１階床面積.Minimum = 0
                    Numeric１階小屋裏.Minimum = 0
                    Numeric１階ポーチ.Minimum = 0

                    ' A field whose rounded area is zero or less is disabled. Its range is still
                    ' set below, centred on that value.
                    If YukaYukaMenseki(1) > 0 Then
                    Else
                        ' These tests can only disable a field. A field with a positive rounded
                        ' area keeps the Enabled state given in the Kaidate block above.
                        Numeric１階床面積.Enabled = False
                    End If
                    If YukaKoyaMenseki(1) > 0 Then
                    Else
                        Numeric１階小屋裏.Enabled = False
                    End If
                    If YukaPochMenseki(1) > 0 Then
                    Else
                        Numeric１階ポーチ.Enabled = False
                    End If

                    ' Each field may move only 0.04 either side of its rounded drawn value. A
                    ' rounded 1.50 allows 1.46 to 1.54, and a rounded 0 allows -0.04 to 0.04.
                    Numeric１階床面積.Minimum = YukaYukaMenseki(1) - 0.04
                    Numeric１階小屋裏.Minimum = YukaKoyaMenseki(1) - 0.04
                    Numeric１階ポーチ.Minimum = YukaPochMenseki(1) - 0.04

                    ' When a new Minimum is larger than the current Maximum, NumericUpDown raises
                    ' Maximum to match. The Maximum assignments here then set the real upper
                    ' bound, so each range ends 0.08 wide.
                    Numeric１階床面積.Maximum = YukaYukaMenseki(1) + 0.04
                    Numeric１階小屋裏.Maximum = YukaKoyaMenseki(1) + 0.04
                    Numeric１階ポーチ.Maximum = YukaPochMenseki(1) + 0.04

                    ' Value is a Decimal, so the Double held in the Object is converted when it is
                    ' assigned. A clamped value sitting on the edge, such as 52.39 against a range
                    ' of 52.31 to 52.39, is accepted.
                    Numeric１階床面積.Value = TyokuYukaMenseki(1)
                    Numeric１階小屋裏.Value = TyokuKoyaMenseki(1)
                    Numeric１階ポーチ.Value = TyokuPochMenseki(1)

                    ' The direct total is shown to 2 decimals. The reference figure beside it is
                    ' the unrounded SumSinseiMenseki, shown to 4 decimals.
                    Label１階申請床.Text = Format(TyokuSinseiMenseki(1), "0.00")

                    ' The DF labels show the raw drawn sums, not the rounded values that the
                    ' fields are centred on.
                    LabelＤＦ１階床面積.Text = Format(SumYukaMensekiB(1), "0.0000")
                    ' The attic reference adds SumKoyauraSakujoMenseki to SumKoyauraMenseki. This
                    ' is the same pair that was truncated into YukaKoyaMenseki.
                    LabelＤＦ１階小屋裏.Text = Format(SumKoyauraMenseki(1) + SumKoyauraSakujoMenseki(1), "0.0000")
                    LabelＤＦ１階ポーチ.Text = Format(SumPochMenseki(1), "0.0000")
                    LabelＤＦ１階申請床.Text = Format(SumSinseiMenseki(1), "0.0000")

                End If

            ElseIf Kaidate = 1 Then
                ' Two-storey case: floor 1 gets every deduction field plus the substituted area.
                ' Floor 2 gets floor area, attic, void and the SumKoryoMenseki field, while its
                ' balcony and overhang stay disabled.
                Label83.Enabled = True

                ' Label119 is enabled together with floor 2. Label120 stays off until there are
                ' three floors.
                Label119.Enabled = True
                Label120.Enabled = False

                Numeric１階床面積.Enabled = True
                LabelＤＦ１階床面積.Enabled = True
                Numeric２階床面積.Enabled = True
                LabelＤＦ２階床面積.Enabled = True
                Numeric３階床面積.Enabled = False
                LabelＤＦ３階床面積.Enabled = False
                Numeric１階床面積.BackColor = Color.White
                LabelＤＦ１階床面積.BackColor = Color.FromArgb(255, 255, 192)
                Numeric２階床面積.BackColor = Color.White
                LabelＤＦ２階床面積.BackColor = Color.FromArgb(255, 255, 192)
                Numeric３階床面積.BackColor = Color.FromKnownColor(KnownColor.Control)
                LabelＤＦ３階床面積.BackColor = Color.FromKnownColor(KnownColor.Control)

                Numeric１階小屋裏.Enabled = True
                LabelＤＦ１階小屋裏.Enabled = True
                Numeric２階小屋裏.Enabled = True
                LabelＤＦ２階小屋裏.Enabled = True
                Numeric３階小屋裏.Enabled = False
                LabelＤＦ３階小屋裏.Enabled = False
                Numeric１階小屋裏.BackColor = Color.White
                LabelＤＦ１階小屋裏.BackColor = Color.FromArgb(255, 255, 192)
                Numeric２階小屋裏.BackColor = Color.White
                LabelＤＦ２階小屋裏.BackColor = Color.FromArgb(255, 255, 192)
                Numeric３階小屋裏.BackColor = Color.FromKnownColor(KnownColor.Control)
                LabelＤＦ３階小屋裏.BackColor = Color.FromKnownColor(KnownColor.Control)

                ' With two floors, floor 1 gets balcony and overhang fields, but floor 2 does not.
                Numeric１階ＢＡＬ.Enabled = True
                LabelＤＦ１階ＢＡＬ.Enabled = True
                Numeric２階ＢＡＬ.Enabled = False
                LabelＤＦ２階ＢＡＬ.Enabled = False
                Numeric１階ＢＡＬ.BackColor = Color.White
                LabelＤＦ１階ＢＡＬ.BackColor = Color.FromArgb(255, 255, 192)
                Numeric２階ＢＡＬ.BackColor = Color.FromKnownColor(KnownColor.Control)
                LabelＤＦ２階ＢＡＬ.BackColor = Color.FromKnownColor(KnownColor.Control)
                Numeric１階ＯＨ.Enabled = True
                LabelＤＦ１階ＯＨ.Enabled = True
                Numeric２階ＯＨ.Enabled = False
                LabelＤＦ２階ＯＨ.Enabled = False
                Numeric１階ＯＨ.BackColor = Color.White
                LabelＤＦ１階ＯＨ.BackColor = Color.FromArgb(255, 255, 192)
                Numeric２階ＯＨ.BackColor = Color.FromKnownColor(KnownColor.Control)
                LabelＤＦ２階ＯＨ.BackColor = Color.FromKnownColor(KnownColor.Control)
                Numeric１階ポーチ.Enabled = True
                LabelＤＦ１階ポーチ.Enabled = True
                Numeric１階ポーチ.BackColor = Color.White
                LabelＤＦ１階ポーチ.BackColor = Color.FromArgb(255, 255, 192)

                ' The floor-2 void is editable, while floor 3's stays off.
                Numeric２階吹抜.Enabled = True
                LabelＤＦ２階吹抜.Enabled = True
                Numeric３階吹抜.Enabled = False
                LabelＤＦ３階吹抜.Enabled = False
                Numeric２階吹抜.BackColor = Color.White
                LabelＤＦ２階吹抜.BackColor = Color.FromArgb(255, 255, 192)
                Numeric３階吹抜.BackColor = Color.FromKnownColor(KnownColor.Control)
                LabelＤＦ３階吹抜.BackColor = Color.FromKnownColor(KnownColor.Control)

                ' Floor 2's SumKoryoMenseki field is enabled here. When floor 2 has drawn area but
                ' this figure rounds to zero or less, the later > 0 test disables it again.
                Numeric２階考無床.Enabled = True
                LabelＤＦ２階考無床.Enabled = True
                Numeric３階考無床.Enabled = False
                LabelＤＦ３階考無床.Enabled = False

                Numeric２階考無床.BackColor = Color.White
                LabelＤＦ２階考無床.BackColor = Color.FromArgb(255, 255, 192)
                Numeric３階考無床.BackColor = Color.FromKnownColor(KnownColor.Control)
                LabelＤＦ３階考無床.BackColor = Color.FromKnownColor(KnownColor.Control)

                ' With two floors, only floor 1 has a substituted field, and floor 2's is
                ' disabled.
                Numeric１階考無置換床.Enabled = True
                LabelＤＦ１階考無置換床.Enabled = True
                Numeric２階考無置換床.Enabled = False
                LabelＤＦ２階考無置換床.Enabled = False
                Numeric１階考無置換床.BackColor = Color.White
                LabelＤＦ１階考無置換床.BackColor = Color.FromArgb(255, 255, 192)
                Numeric２階考無置換床.BackColor = Color.FromKnownColor(KnownColor.Control)
                LabelＤＦ２階考無置換床.BackColor = Color.FromKnownColor(KnownColor.Control)

                Label１階申請床.Enabled = True
                LabelＤＦ１階申請床.Enabled = True
                Label２階申請床.Enabled = True
                LabelＤＦ２階申請床.Enabled = True
                Label３階申請床.Enabled = False
                LabelＤＦ３階申請床.Enabled = False
                Label１階申請床.BackColor = Color.White
                LabelＤＦ１階申請床.BackColor = Color.FromArgb(255, 255, 192)
                Label２階申請床.BackColor = Color.White
                LabelＤＦ２階申請床.BackColor = Color.FromArgb(255, 255, 192)
                Label３階申請床.BackColor = Color.FromKnownColor(KnownColor.Control)
                LabelＤＦ３階申請床.BackColor = Color.FromKnownColor(KnownColor.Control)

                ' The reset branch has already caught SumYukaMenseki(1) = 0, so this test only
                ' excludes a negative floor-1 sum. In that case the floor-1 fields stay as set
                ' above.
                If SumYukaMenseki(1) > 0 Then

                    ' Same rounding as the one-storey case: the gross area rounds up past 0.001,
                    ' and the deductions are truncated to hundredths.
                    YukaYukaMenseki(1) = Fix(SumYukaMensekiB(1) * 100 + 0.9) / 100

                    YukaKoyaMenseki(1) = Fix((SumKoyauraMenseki(1) + SumKoyauraSakujoMenseki(1)) * 100) / 100
                    ' Fix truncates toward zero. A balcony of 2.019 gives 2.01, and a negative sum
                    ' such as -1.239 gives -1.23, not -1.24.
                    YukaBalMenseki(1) = Fix(SumBalMenseki(1) * 100) / 100
                    YukaOHMenseki(1) = Fix(SumOHMenseki(1) * 100) / 100
                    YukaPochMenseki(1) = Fix(SumPochMenseki(1) * 100) / 100

                    ' The substituted area is truncated like the deductions, even though it is
                    ' added to the total.
                    YukaKoryoHoseiMenseki(1) = Fix(SumKoryoHoseiMenseki(1) * 100) / 100

                    ' The floor-1 clamps below follow one pattern for each of the six values, and
                    ' each value is checked against its own rounded area.
                    If YukaYukaMenseki(1) > 0 Then

                        If TyokuYukaMenseki(1) > YukaYukaMenseki(1) + 0.04 Then
                            TyokuYukaMenseki(1) = YukaYukaMenseki(1) + 0.04
                        End If

                        If TyokuYukaMenseki(1) < YukaYukaMenseki(1) - 0.04 Then
                            TyokuYukaMenseki(1) = YukaYukaMenseki(1) - 0.04
                        End If

                    Else
                        TyokuYukaMenseki(1) = 0
                    End If

                    If YukaKoyaMenseki(1) > 0 Then

                        If TyokuKoyaMenseki(1) > YukaKoyaMenseki(1) + 0.04 Then
                            TyokuKoyaMenseki(1) = YukaKoyaMenseki(1) + 0.04
                        End If

                        If TyokuKoyaMenseki(1) < YukaKoyaMenseki(1) - 0.04 Then
                            TyokuKoyaMenseki(1) = YukaKoyaMenseki(1) - 0.04
                        End If

                    Else
                        TyokuKoyaMenseki(1) = 0
                    End If

                    ' Balcony example: rounded 2.01, stored 1.90, raised to 1.97.
                    If YukaBalMenseki(1) > 0 Then

                        If TyokuBalMenseki(1) > YukaBalMenseki(1) + 0.04 Then
                            TyokuBalMenseki(1) = YukaBalMenseki(1) + 0.04
                        End If

                        If TyokuBalMenseki(1) < YukaBalMenseki(1) - 0.04 Then
                            TyokuBalMenseki(1) = YukaBalMenseki(1) - 0.04
                        End If

                    Else
                        TyokuBalMenseki(1) = 0
                    End If

                    ' Overhang example: rounded 1.00, stored 1.20, lowered to 1.04.
                    If YukaOHMenseki(1) > 0 Then

                        If TyokuOHMenseki(1) > YukaOHMenseki(1) + 0.04 Then
                            TyokuOHMenseki(1) = YukaOHMenseki(1) + 0.04
                        End If

                        If TyokuOHMenseki(1) < YukaOHMenseki(1) - 0.04 Then
                            TyokuOHMenseki(1) = YukaOHMenseki(1) - 0.04
                        End If

                    Else
                        TyokuOHMenseki(1) = 0
                    End If

                    If YukaPochMenseki(1) > 0 Then

                        ' Val turns the Object into a Double before the comparison. The limits are
                        ' the same 0.04 either side used for the other fields.
                        If TyokuPochMenseki(1) > Val(YukaPochMenseki(1)) + 0.04 Then
                            TyokuPochMenseki(1) = Val(YukaPochMenseki(1)) + 0.04
                        End If

                        If TyokuPochMenseki(1) < Val(YukaPochMenseki(1)) - 0.04 Then
                            TyokuPochMenseki(1) = Val(YukaPochMenseki(1)) - 0.04
                        End If

                    Else
                        TyokuPochMenseki(1) = 0
                    End If

                    ' The substituted area is clamped even when YukamensekiKoryoChk is off, but
                    ' its field is loaded only inside the flagged block below.
                    If YukaKoryoHoseiMenseki(1) > 0 Then

                        ' Example: rounded 5.00, stored 5.06, lowered to 5.04.
                        If TyokuKoryoHoseiMenseki(1) > YukaKoryoHoseiMenseki(1) + 0.04 Then
                            TyokuKoryoHoseiMenseki(1) = YukaKoryoHoseiMenseki(1) + 0.04
                        End If

                        If TyokuKoryoHoseiMenseki(1) < YukaKoryoHoseiMenseki(1) - 0.04 Then
                            TyokuKoryoHoseiMenseki(1) = YukaKoryoHoseiMenseki(1) - 0.04
                        End If

                    Else
                        TyokuKoryoHoseiMenseki(1) = 0
                    End If

                    ' With direct entry off, these five values are reset here; the substituted
                    ' area is reset separately inside the flagged block.
                    If TyokuYukaMensekiChk = False Then
                        ' These resets come after the clamps, so with direct entry off the clamp
                        ' results are thrown away and the rounded areas load unchanged.
                        TyokuYukaMenseki(1) = YukaYukaMenseki(1)
                        TyokuKoyaMenseki(1) = YukaKoyaMenseki(1)
                        TyokuBalMenseki(1) = YukaBalMenseki(1)
                        TyokuOHMenseki(1) = YukaOHMenseki(1)
                        TyokuPochMenseki(1) = YukaPochMenseki(1)
                    Else

                        ' Tinting is applied after the colours set in the Kaidate block, so it
                        ' replaces the white on each changed field.
                        If TyokuYukaMenseki(1) <> YukaYukaMenseki(1) Then
                            Numeric１階床面積.BackColor = Color.FromArgb(192, 255, 255)
                        End If

                        If TyokuKoyaMenseki(1) <> YukaKoyaMenseki(1) Then
                            Numeric１階小屋裏.BackColor = Color.FromArgb(192, 255, 255)
                        End If

                        If TyokuBalMenseki(1) <> YukaBalMenseki(1) Then
                            Numeric１階ＢＡＬ.BackColor = Color.FromArgb(192, 255, 255)
                        End If

                        If TyokuOHMenseki(1) <> YukaOHMenseki(1) Then
                            Numeric１階ＯＨ.BackColor = Color.FromArgb(192, 255, 255)
                        End If

                        If TyokuPochMenseki(1) <> YukaPochMenseki(1) Then
                            Numeric１階ポーチ.BackColor = Color.FromArgb(192, 255, 255)
                        End If

                    End If

                    ' The substituted field gets its range and value only when YukamensekiKoryoChk
                    ' is on. Otherwise it keeps whatever range and value it had before.
                    If YukamensekiKoryoChk Then

                        ' The substituted field is only disabled here, never enabled. With a
                        ' positive rounded area, it keeps the state given in the Kaidate block.
                        If YukaKoryoHoseiMenseki(1) > 0 Then
                        Else
                            Numeric１階考無置換床.Enabled = False
                        End If

                        ' The clamp above keeps TyokuKoryoHoseiMenseki(1) within these bounds, so
                        ' the Value line that follows stays in range.
                        Numeric１階考無置換床.Minimum = YukaKoryoHoseiMenseki(1) - 0.04
                        Numeric１階考無置換床.Maximum = YukaKoryoHoseiMenseki(1) + 0.04

                        ' This reset comes after the bounds are set. With direct entry off, the
                        ' value assigned next is the rounded area itself, at the centre of its
                        ' range.
                        If TyokuYukaMensekiChk = False Then
                            TyokuKoryoHoseiMenseki(1) = YukaKoryoHoseiMenseki(1)
                        End If
                        Numeric１階考無置換床.Value = TyokuKoryoHoseiMenseki(1)
                        ' Like the other DF labels, this one shows the unrounded sum to four
                        ' places.
                        LabelＤＦ１階考無置換床.Text = Format(SumKoryoHoseiMenseki(1), "0.0000")

                        ' The floor-1 direct total adds the substituted area back. Example: 80.01
                        ' - 2.00 - 5.00 - 1.00 - 1.50 + 5.00 = 75.51. Only YukamensekiKoryoChk
                        ' decides this here; TairyokuKeisan is not consulted as it is for
                        ' SumSinseiMenseki(1).
                        TyokuSinseiMenseki(1) = TyokuYukaMenseki(1) - TyokuBalMenseki(1) - TyokuKoyaMenseki(1) _
                                                                    - TyokuOHMenseki(1) - TyokuPochMenseki(1) + TyokuKoryoHoseiMenseki(1)
                    Else

                        ' Without the flag, the substituted area drops out. The same figures give
                        ' 80.01 - 2.00 - 5.00 - 1.00 - 1.50 = 70.51.
                        TyokuSinseiMenseki(1) = TyokuYukaMenseki(1) - TyokuBalMenseki(1) - TyokuKoyaMenseki(1) _
                                                                    - TyokuOHMenseki(1) - TyokuPochMenseki(1)
                    End If

                    ' As with one floor, the range and Value are reassigned in bound-then-value
                    ' order, so the clamped value always fits.
                    Numeric１階床面積.Minimum = 0
                    Numeric１階小屋裏.Minimum = 0
                    Numeric１階ＢＡＬ.Minimum = 0
                    Numeric１階ＯＨ.Minimum = 0
                    Numeric１階ポーチ.Minimum = 0

                    If YukaYukaMenseki(1) > 0 Then
                    Else
                        Numeric１階床面積.Enabled = False
                    End If
                    If YukaKoyaMenseki(1) > 0 Then
                    Else
                        Numeric１階小屋裏.Enabled = False
                    End If
                    If YukaBalMenseki(1) > 0 Then
                    Else
                        Numeric１階ＢＡＬ.Enabled = False
                    End If
                    If YukaOHMenseki(1) > 0 Then
                    Else
                        Numeric１階ＯＨ.Enabled = False
                    End If
                    If YukaPochMenseki(1) > 0 Then
                    Else
                        Numeric１階ポーチ.Enabled = False
                    End If

                    ' Each range is centred on its rounded drawn value, 0.04 either way.
                    Numeric１階床面積.Minimum = YukaYukaMenseki(1) - 0.04
                    Numeric１階小屋裏.Minimum = YukaKoyaMenseki(1) - 0.04
                    Numeric１階ＢＡＬ.Minimum = YukaBalMenseki(1) - 0.04
                    Numeric１階ＯＨ.Minimum = YukaOHMenseki(1) - 0.04
                    Numeric１階ポーチ.Minimum = YukaPochMenseki(1) - 0.04

                    Numeric１階床面積.Maximum = YukaYukaMenseki(1) + 0.04
                    Numeric１階小屋裏.Maximum = YukaKoyaMenseki(1) + 0.04
                    Numeric１階ＢＡＬ.Maximum = YukaBalMenseki(1) + 0.04
                    Numeric１階ＯＨ.Maximum = YukaOHMenseki(1) + 0.04
                    Numeric１階ポーチ.Maximum = YukaPochMenseki(1) + 0.04

                    ' Every value here was clamped or reset above, so none falls outside its new
                    ' range.
                    Numeric１階床面積.Value = TyokuYukaMenseki(1)
                    Numeric１階小屋裏.Value = TyokuKoyaMenseki(1)
                    Numeric１階ＢＡＬ.Value = TyokuBalMenseki(1)
                    Numeric１階ＯＨ.Value = TyokuOHMenseki(1)
                    Numeric１階ポーチ.Value = TyokuPochMenseki(1)

                    ' Format with "0.00" rounds the direct total to two places, so 75.514 shows as
                    ' 75.51.
                    Label１階申請床.Text = Format(TyokuSinseiMenseki(1), "0.00")

                    LabelＤＦ１階床面積.Text = Format(SumYukaMensekiB(1), "0.0000")
                    LabelＤＦ１階小屋裏.Text = Format(SumKoyauraMenseki(1) + SumKoyauraSakujoMenseki(1), "0.0000")
                    LabelＤＦ１階ＢＡＬ.Text = Format(SumBalMenseki(1), "0.0000")
                    LabelＤＦ１階ＯＨ.Text = Format(SumOHMenseki(1), "0.0000")
                    LabelＤＦ１階ポーチ.Text = Format(SumPochMenseki(1), "0.0000")
                    LabelＤＦ１階申請床.Text = Format(SumSinseiMenseki(1), "0.0000")

                End If

                ' Floor-2 fields load only when floor 2 has a positive drawn sum. Otherwise they
                ' keep their previous range and value.
                If SumYukaMenseki(2) > 0 Then

                    ' Floor 2 rounds its gross area the same way. 45.1203 gives 4512.93 after
                    ' adding 0.9, so 45.12. 45.1213 gives 4513.03, so 45.13.
                    YukaYukaMenseki(2) = Fix(SumYukaMensekiB(2) * 100 + 0.9) / 100

                    ' Both attic figures are added before truncating, so 2.006 + 1.007 = 3.013
                    ' becomes 3.01.
                    YukaKoyaMenseki(2) = Fix((SumKoyauraMenseki(2) + SumKoyauraSakujoMenseki(2)) * 100) / 100

                    ' The void and the SumKoryoMenseki area are truncated like the other
                    ' deductions.
                    YukaHukiMenseki(2) = Fix(SumHukiMenseki(2) * 100) / 100

                    YukaKoryoMenseki(2) = Fix(SumKoryoMenseki(2) * 100) / 100

                    ' Floor 2 clamps four values: floor area, attic, void and SumKoryoMenseki
                    ' area. The two-storey case does not touch its balcony and overhang arrays.
                    If YukaYukaMenseki(2) > 0 Then

                        If TyokuYukaMenseki(2) > YukaYukaMenseki(2) + 0.04 Then
                            TyokuYukaMenseki(2) = YukaYukaMenseki(2) + 0.04
                        End If

                        If TyokuYukaMenseki(2) < YukaYukaMenseki(2) - 0.04 Then
                            TyokuYukaMenseki(2) = YukaYukaMenseki(2) - 0.04
                        End If

                    Else
                        TyokuYukaMenseki(2) = 0
                    End If

                    If YukaKoyaMenseki(2) > 0 Then

                        If TyokuKoyaMenseki(2) > YukaKoyaMenseki(2) + 0.04 Then
                            TyokuKoyaMenseki(2) = YukaKoyaMenseki(2) + 0.04
                        End If

                        If TyokuKoyaMenseki(2) < YukaKoyaMenseki(2) - 0.04 Then
                            TyokuKoyaMenseki(2) = YukaKoyaMenseki(2) - 0.04
                        End If

                    Else
                        TyokuKoyaMenseki(2) = 0
                    End If

                    ' Void example: rounded 2.00, stored 2.10, lowered to 2.04.
                    If YukaHukiMenseki(2) > 0 Then

                        If TyokuHukiMenseki(2) > YukaHukiMenseki(2) + 0.04 Then
                            TyokuHukiMenseki(2) = YukaHukiMenseki(2) + 0.04
                        End If

                        If TyokuHukiMenseki(2) < YukaHukiMenseki(2) - 0.04 Then
                            TyokuHukiMenseki(2) = YukaHukiMenseki(2) - 0.04
                        End If

                    Else
                        TyokuHukiMenseki(2) = 0
                    End If

                    ' The SumKoryoMenseki value is clamped like the others, even when
                    ' YukamensekiKoryoChk is off and the value is then left out of the total.
                    If YukaKoryoMenseki(2) > 0 Then

                        If TyokuKoryoMenseki(2) > YukaKoryoMenseki(2) + 0.04 Then
                            TyokuKoryoMenseki(2) = YukaKoryoMenseki(2) + 0.04
                        End If

                        If TyokuKoryoMenseki(2) < YukaKoryoMenseki(2) - 0.04 Then
                            TyokuKoryoMenseki(2) = YukaKoryoMenseki(2) - 0.04
                        End If

                    Else
                        TyokuKoryoMenseki(2) = 0
                    End If

                    ' With direct entry off, the four floor-2 values are reset to their rounded
                    ' drawn values.
                    If TyokuYukaMensekiChk = False Then
                        TyokuYukaMenseki(2) = YukaYukaMenseki(2)
                        TyokuKoyaMenseki(2) = YukaKoyaMenseki(2)
                        TyokuHukiMenseki(2) = YukaHukiMenseki(2)
                        TyokuKoryoMenseki(2) = YukaKoryoMenseki(2)
                    Else

                        ' Floor-2 tinting covers the same four fields that were clamped above.
                        If TyokuYukaMenseki(2) <> YukaYukaMenseki(2) Then
                            Numeric２階床面積.BackColor = Color.FromArgb(192, 255, 255)
                        End If

                        If TyokuKoyaMenseki(2) <> YukaKoyaMenseki(2) Then
                            Numeric２階小屋裏.BackColor = Color.FromArgb(192, 255, 255)
                        End If

                        If TyokuHukiMenseki(2) <> YukaHukiMenseki(2) Then
                            Numeric２階吹抜.BackColor = Color.FromArgb(192, 255, 255)
                        End If

                        If TyokuKoryoMenseki(2) <> YukaKoryoMenseki(2) Then
                            Numeric２階考無床.BackColor = Color.FromArgb(192, 255, 255)
                        End If

                    End If

                    ' With the flag on, floor 2 deducts the SumKoryoMenseki area, and in the
                    ' two-storey case nothing is added back. The balcony and overhang terms use
                    ' whatever TyokuBalMenseki(2) and TyokuOHMenseki(2) already hold, because this
                    ' branch does not assign them.
                    If YukamensekiKoryoChk Then

                        ' Example, with TyokuBalMenseki(2) and TyokuOHMenseki(2) at 0: 60.01 -
                        ' 6.00 - 0 - 4.00 - 0 - 2.00 = 48.01.
                        TyokuSinseiMenseki(2) = TyokuYukaMenseki(2) - TyokuKoryoMenseki(2) - TyokuBalMenseki(2) - TyokuKoyaMenseki(2) _
                                                                    - TyokuOHMenseki(2) - TyokuHukiMenseki(2)
                    Else

                        ' Without the flag, the SumKoryoMenseki area stays in: 60.01 - 0 - 4.00 -
                        ' 0 - 2.00 = 54.01.
                        TyokuSinseiMenseki(2) = TyokuYukaMenseki(2) - TyokuBalMenseki(2) - TyokuKoyaMenseki(2) _
                                                                    - TyokuOHMenseki(2) - TyokuHukiMenseki(2)
                    End If

                    ' Only the four floor-2 fields loaded here get new bounds. The floor-2 balcony
                    ' and overhang controls keep the ranges they already had.
                    Numeric２階床面積.Minimum = 0
                    Numeric２階小屋裏.Minimum = 0
                    Numeric２階吹抜.Minimum = 0
                    Numeric２階考無床.Minimum = 0

                    If YukaYukaMenseki(2) > 0 Then
                    Else
                        Numeric２階床面積.Enabled = False
                    End If
                    If YukaKoyaMenseki(2) > 0 Then
                    Else
                        Numeric２階小屋裏.Enabled = False
                    End If
                    If YukaHukiMenseki(2) > 0 Then
                    Else
                        Numeric２階吹抜.Enabled = False
                    End If
                    If YukaKoryoMenseki(2) > 0 Then
                    Else
                        Numeric２階考無床.Enabled = False
                    End If

                    ' Each range is centred on its rounded value. A void that rounds to 0
                    ' therefore gets -0.04 to 0.04, and its zeroed value fits.
                    Numeric２階床面積.Minimum = YukaYukaMenseki(2) - 0.04
                    Numeric２階小屋裏.Minimum = YukaKoyaMenseki(2) - 0.04
                    Numeric２階吹抜.Minimum = YukaHukiMenseki(2) - 0.04
                    Numeric２階考無床.Minimum = YukaKoryoMenseki(2) - 0.04

                    Numeric２階床面積.Maximum = YukaYukaMenseki(2) + 0.04
                    Numeric２階小屋裏.Maximum = YukaKoyaMenseki(2) + 0.04
                    Numeric２階吹抜.Maximum = YukaHukiMenseki(2) + 0.04
                    Numeric２階考無床.Maximum = YukaKoryoMenseki(2) + 0.04

                    ' Values are written after both bounds, and each was clamped or reset above
                    ' against the same rounded area.
                    Numeric２階床面積.Value = TyokuYukaMenseki(2)
                    Numeric２階小屋裏.Value = TyokuKoyaMenseki(2)
                    Numeric２階吹抜.Value = TyokuHukiMenseki(2)
                    Numeric２階考無床.Value = TyokuKoryoMenseki(2)

                    ' Floor-2 direct total to 2 decimals, next to the 4-decimal reference
                    ' SumSinseiMenseki(2).
                    Label２階申請床.Text = Format(TyokuSinseiMenseki(2), "0.00")

                    ' The floor-2 DF labels show the unrounded sums, while the fields hold the
                    ' rounded and clamped values.
                    LabelＤＦ２階床面積.Text = Format(SumYukaMensekiB(2), "0.0000")
                    LabelＤＦ２階小屋裏.Text = Format(SumKoyauraMenseki(2) + SumKoyauraSakujoMenseki(2), "0.0000")
                    LabelＤＦ２階吹抜.Text = Format(SumHukiMenseki(2), "0.0000")
                    LabelＤＦ２階考無床.Text = Format(SumKoryoMenseki(2), "0.0000")
                    LabelＤＦ２階申請床.Text = Format(SumSinseiMenseki(2), "0.0000")

                End If

            ElseIf Kaidate = 2 Then
                ' Three-storey case: every field on floors 1 and 2 is editable. Floor 3 has floor
                ' area, attic, void and SumKoryoMenseki fields.
                Label83.Enabled = True

                ' Label119 and Label120 are both enabled only here, with three floors.
                Label119.Enabled = True
                Label120.Enabled = True

                ' Every floor-area field is enabled and white here. The > 0 tests further down can
                ' still disable a floor whose rounded area is zero or less.
                Numeric１階床面積.Enabled = True
                LabelＤＦ１階床面積.Enabled = True
                Numeric２階床面積.Enabled = True
                LabelＤＦ２階床面積.Enabled = True
                Numeric３階床面積.Enabled = True
                LabelＤＦ３階床面積.Enabled = True
                Numeric１階床面積.BackColor = Color.White
                LabelＤＦ１階床面積.BackColor = Color.FromArgb(255, 255, 192)
                Numeric２階床面積.BackColor = Color.White
                LabelＤＦ２階床面積.BackColor = Color.FromArgb(255, 255, 192)
                Numeric３階床面積.BackColor = Color.White
                LabelＤＦ３階床面積.BackColor = Color.FromArgb(255, 255, 192)

                Numeric１階小屋裏.Enabled = True
                LabelＤＦ１階小屋裏.Enabled = True
                Numeric２階小屋裏.Enabled = True
                LabelＤＦ２階小屋裏.Enabled = True
                Numeric３階小屋裏.Enabled = True
                LabelＤＦ３階小屋裏.Enabled = True
                Numeric１階小屋裏.BackColor = Color.White
                LabelＤＦ１階小屋裏.BackColor = Color.FromArgb(255, 255, 192)
                Numeric２階小屋裏.BackColor = Color.White
                LabelＤＦ２階小屋裏.BackColor = Color.FromArgb(255, 255, 192)
                Numeric３階小屋裏.BackColor = Color.White
                LabelＤＦ３階小屋裏.BackColor = Color.FromArgb(255, 255, 192)

                ' With three floors, both floor 1 and floor 2 get overhang and balcony fields.
                Numeric１階ＯＨ.Enabled = True
                LabelＤＦ１階ＯＨ.Enabled = True
                Numeric２階ＯＨ.Enabled = True
                LabelＤＦ２階ＯＨ.Enabled = True
                Numeric１階ＯＨ.BackColor = Color.White
                LabelＤＦ１階ＯＨ.BackColor = Color.FromArgb(255, 255, 192)
                Numeric２階ＯＨ.BackColor = Color.White
                LabelＤＦ２階ＯＨ.BackColor = Color.FromArgb(255, 255, 192)
                Numeric１階ＢＡＬ.Enabled = True
                LabelＤＦ１階ＢＡＬ.Enabled = True
                Numeric２階ＢＡＬ.Enabled = True
                LabelＤＦ２階ＢＡＬ.Enabled = True
                Numeric１階ＢＡＬ.BackColor = Color.White
                LabelＤＦ１階ＢＡＬ.BackColor = Color.FromArgb(255, 255, 192)
                Numeric２階ＢＡＬ.BackColor = Color.White
                LabelＤＦ２階ＢＡＬ.BackColor = Color.FromArgb(255, 255, 192)

                Numeric１階ポーチ.Enabled = True
                LabelＤＦ１階ポーチ.Enabled = True
                Numeric１階ポーチ.BackColor = Color.White
                LabelＤＦ１階ポーチ.BackColor = Color.FromArgb(255, 255, 192)

                ' Voids exist on floors 2 and 3, and both are editable here.
                Numeric２階吹抜.Enabled = True
                LabelＤＦ２階吹抜.Enabled = True
                Numeric３階吹抜.Enabled = True
                LabelＤＦ３階吹抜.Enabled = True
                Numeric２階吹抜.BackColor = Color.White
                LabelＤＦ２階吹抜.BackColor = Color.FromArgb(255, 255, 192)
                Numeric３階吹抜.BackColor = Color.White
                LabelＤＦ３階吹抜.BackColor = Color.FromArgb(255, 255, 192)

                Numeric２階考無床.Enabled = True
                LabelＤＦ２階考無床.Enabled = True
                Numeric３階考無床.Enabled = True
                LabelＤＦ３階考無床.Enabled = True
                Numeric２階考無床.BackColor = Color.White
                LabelＤＦ２階考無床.BackColor = Color.FromArgb(255, 255, 192)
                Numeric３階考無床.BackColor = Color.White
                LabelＤＦ３階考無床.BackColor = Color.FromArgb(255, 255, 192)
                ' Both substituted rows are enabled only in this three-floor case.
                Numeric１階考無置換床.Enabled = True
                LabelＤＦ１階考無置換床.Enabled = True
                Numeric２階考無置換床.Enabled = True
                LabelＤＦ２階考無置換床.Enabled = True
                Numeric１階考無置換床.BackColor = Color.White
                LabelＤＦ１階考無置換床.BackColor = Color.FromArgb(255, 255, 192)
                Numeric２階考無置換床.BackColor = Color.White
                LabelＤＦ２階考無置換床.BackColor = Color.FromArgb(255, 255, 192)

                Label１階申請床.Enabled = True
                LabelＤＦ１階申請床.Enabled = True
                Label２階申請床.Enabled = True
                LabelＤＦ２階申請床.Enabled = True
                Label３階申請床.Enabled = True
                LabelＤＦ３階申請床.Enabled = True
                Label１階申請床.BackColor = Color.White
                LabelＤＦ１階申請床.BackColor = Color.FromArgb(255, 255, 192)
                Label２階申請床.BackColor = Color.White
                LabelＤＦ２階申請床.BackColor = Color.FromArgb(255, 255, 192)
                Label３階申請床.BackColor = Color.White
                LabelＤＦ３階申請床.BackColor = Color.FromArgb(255, 255, 192)

                If SumYukaMenseki(1) > 0 Then

                    ' Floor 1 is loaded the same way as in the two-storey case.
                    YukaYukaMenseki(1) = Fix(SumYukaMensekiB(1) * 100 + 0.9) / 100

                    YukaKoyaMenseki(1) = Fix((SumKoyauraMenseki(1) + SumKoyauraSakujoMenseki(1)) * 100) / 100
                    YukaBalMenseki(1) = Fix(SumBalMenseki(1) * 100) / 100
                    YukaOHMenseki(1) = Fix(SumOHMenseki(1) * 100) / 100
                    YukaPochMenseki(1) = Fix(SumPochMenseki(1) * 100) / 100

                    ' As with two floors, floor 1's substituted area is worked out and clamped
                    ' whatever the flag. The flag decides only whether its field is loaded and
                    ' whether the area counts in the total.
                    YukaKoryoHoseiMenseki(1) = Fix(SumKoryoHoseiMenseki(1) * 100) / 100

                    If YukaYukaMenseki(1) > 0 Then

                        If TyokuYukaMenseki(1) > YukaYukaMenseki(1) + 0.04 Then
                            TyokuYukaMenseki(1) = YukaYukaMenseki(1) + 0.04
                        End If

                        If TyokuYukaMenseki(1) < YukaYukaMenseki(1) - 0.04 Then
                            TyokuYukaMenseki(1) = YukaYukaMenseki(1) - 0.04
                        End If

                    Else
                        TyokuYukaMenseki(1) = 0
                    End If

                    If YukaKoyaMenseki(1) > 0 Then

                        If TyokuKoyaMenseki(1) > YukaKoyaMenseki(1) + 0.04 Then
                            TyokuKoyaMenseki(1) = YukaKoyaMenseki(1) + 0.04
                        End If

                        If TyokuKoyaMenseki(1) < YukaKoyaMenseki(1) - 0.04 Then
                            TyokuKoyaMenseki(1) = YukaKoyaMenseki(1) - 0.04
                        End If

                    Else
                        TyokuKoyaMenseki(1) = 0
                    End If

                    If YukaBalMenseki(1) > 0 Then

                        If TyokuBalMenseki(1) > YukaBalMenseki(1) + 0.04 Then
                            TyokuBalMenseki(1) = YukaBalMenseki(1) + 0.04
                        End If

                        If TyokuBalMenseki(1) < YukaBalMenseki(1) - 0.04 Then
                            TyokuBalMenseki(1) = YukaBalMenseki(1) - 0.04
                        End If

                    Else
                        TyokuBalMenseki(1) = 0
                    End If

                    ' Overhang example: rounded 1.00, stored 0.95, raised to 0.96.
                    If YukaOHMenseki(1) > 0 Then

                        If TyokuOHMenseki(1) > YukaOHMenseki(1) + 0.04 Then
                            TyokuOHMenseki(1) = YukaOHMenseki(1) + 0.04
                        End If

                        If TyokuOHMenseki(1) < YukaOHMenseki(1) - 0.04 Then
                            TyokuOHMenseki(1) = YukaOHMenseki(1) - 0.04
                        End If

                    Else
                        TyokuOHMenseki(1) = 0
                    End If

                    If YukaPochMenseki(1) > 0 Then

                        If TyokuPochMenseki(1) > YukaPochMenseki(1) + 0.04 Then
                            TyokuPochMenseki(1) = YukaPochMenseki(1) + 0.04
                        End If

                        If TyokuPochMenseki(1) < YukaPochMenseki(1) - 0.04 Then
                            TyokuPochMenseki(1) = YukaPochMenseki(1) - 0.04
                        End If

                    Else
                        TyokuPochMenseki(1) = 0
                    End If

                    ' Substituted-area example: rounded 5.00, stored 5.06, lowered to 5.04.
                    If YukaKoryoHoseiMenseki(1) > 0 Then

                        If TyokuKoryoHoseiMenseki(1) > YukaKoryoHoseiMenseki(1) + 0.04 Then
                            TyokuKoryoHoseiMenseki(1) = YukaKoryoHoseiMenseki(1) + 0.04
                        End If

                        If TyokuKoryoHoseiMenseki(1) < YukaKoryoHoseiMenseki(1) - 0.04 Then
                            TyokuKoryoHoseiMenseki(1) = YukaKoryoHoseiMenseki(1) - 0.04
                        End If

                    Else
                        TyokuKoryoHoseiMenseki(1) = 0
                    End If

                    ' Five values are reset here. The substituted area is reset inside the flagged
                    ' block, after its bounds are set.
                    If TyokuYukaMensekiChk = False Then
                        TyokuYukaMenseki(1) = YukaYukaMenseki(1)
                        TyokuKoyaMenseki(1) = YukaKoyaMenseki(1)
                        TyokuBalMenseki(1) = YukaBalMenseki(1)
                        TyokuOHMenseki(1) = YukaOHMenseki(1)
                        TyokuPochMenseki(1) = YukaPochMenseki(1)
                    Else

                        If TyokuYukaMenseki(1) <> YukaYukaMenseki(1) Then
                            Numeric１階床面積.BackColor = Color.FromArgb(192, 255, 255)
                        End If

                        If TyokuKoyaMenseki(1) <> YukaKoyaMenseki(1) Then
                            Numeric１階小屋裏.BackColor = Color.FromArgb(192, 255, 255)
                        End If

                        If TyokuBalMenseki(1) <> YukaBalMenseki(1) Then
                            Numeric１階ＢＡＬ.BackColor = Color.FromArgb(192, 255, 255)
                        End If

                        If TyokuOHMenseki(1) <> YukaOHMenseki(1) Then
                            Numeric１階ＯＨ.BackColor = Color.FromArgb(192, 255, 255)
                        End If

                        If TyokuPochMenseki(1) <> YukaPochMenseki(1) Then
                            Numeric１階ポーチ.BackColor = Color.FromArgb(192, 255, 255)
                        End If

                    End If

                    ' Only YukamensekiKoryoChk is tested here. TairyokuKeisan plays no part in the
                    ' direct totals.
                    If YukamensekiKoryoChk Then

                        If YukaKoryoHoseiMenseki(1) > 0 Then
                        Else
                            Numeric１階考無置換床.Enabled = False
                        End If

                        Numeric１階考無置換床.Minimum = YukaKoryoHoseiMenseki(1) - 0.04
                        Numeric１階考無置換床.Maximum = YukaKoryoHoseiMenseki(1) + 0.04

                        If TyokuYukaMensekiChk = False Then
                            TyokuKoryoHoseiMenseki(1) = YukaKoryoHoseiMenseki(1)
                        End If
                        Numeric１階考無置換床.Value = TyokuKoryoHoseiMenseki(1)
                        LabelＤＦ１階考無置換床.Text = Format(SumKoryoHoseiMenseki(1), "0.0000")

                        ' This is the two-floor formula. Example: 70.02 - 1.00 - 3.00 - 0.50 -
                        ' 1.00 + 4.00 = 68.52.
                        TyokuSinseiMenseki(1) = TyokuYukaMenseki(1) - TyokuBalMenseki(1) - TyokuKoyaMenseki(1) _
                                                                    - TyokuOHMenseki(1) - TyokuPochMenseki(1) + TyokuKoryoHoseiMenseki(1)
                    Else

                        ' Without the flag: 70.02 - 1.00 - 3.00 - 0.50 - 1.00 = 64.52.
                        TyokuSinseiMenseki(1) = TyokuYukaMenseki(1) - TyokuBalMenseki(1) - TyokuKoyaMenseki(1) _
                                                                    - TyokuOHMenseki(1) - TyokuPochMenseki(1)
                    End If

                    ' The lower bounds of all five floor-1 fields drop to 0 first and take their
                    ' final values below, in the same order as the other branches.
                    Numeric１階床面積.Minimum = 0
                    Numeric１階小屋裏.Minimum = 0
                    Numeric１階ＢＡＬ.Minimum = 0
                    Numeric１階ＯＨ.Minimum = 0
                    Numeric１階ポーチ.Minimum = 0

                    If YukaYukaMenseki(1) > 0 Then
                    Else
                        Numeric１階床面積.Enabled = False
                    End If
                    If YukaKoyaMenseki(1) > 0 Then
                    Else
                        Numeric１階小屋裏.Enabled = False
                    End If
                    If YukaBalMenseki(1) > 0 Then
                    Else
                        Numeric１階ＢＡＬ.Enabled = False
                    End If
                    If YukaOHMenseki(1) > 0 Then
                    Else
                        Numeric１階ＯＨ.Enabled = False
                    End If
                    If YukaPochMenseki(1) > 0 Then
                    Else
                        Numeric１階ポーチ.Enabled = False
                    End If

                    Numeric１階床面積.Minimum = YukaYukaMenseki(1) - 0.04
                    Numeric１階小屋裏.Minimum = YukaKoyaMenseki(1) - 0.04
                    Numeric１階ＢＡＬ.Minimum = YukaBalMenseki(1) - 0.04
                    Numeric１階ＯＨ.Minimum = YukaOHMenseki(1) - 0.04
                    Numeric１階ポーチ.Minimum = YukaPochMenseki(1) - 0.04

                    Numeric１階床面積.Maximum = YukaYukaMenseki(1) + 0.04
                    Numeric１階小屋裏.Maximum = YukaKoyaMenseki(1) + 0.04
                    Numeric１階ＢＡＬ.Maximum = YukaBalMenseki(1) + 0.04
                    Numeric１階ＯＨ.Maximum = YukaOHMenseki(1) + 0.04
                    Numeric１階ポーチ.Maximum = YukaPochMenseki(1) + 0.04

                    ' Each value was clamped or reset above against the same rounded area that
                    ' these bounds use.
                    Numeric１階床面積.Value = TyokuYukaMenseki(1)
                    Numeric１階小屋裏.Value = TyokuKoyaMenseki(1)
                    Numeric１階ＢＡＬ.Value = TyokuBalMenseki(1)
                    Numeric１階ＯＨ.Value = TyokuOHMenseki(1)
                    Numeric１階ポーチ.Value = TyokuPochMenseki(1)

                    Label１階申請床.Text = Format(TyokuSinseiMenseki(1), "0.00")

                    LabelＤＦ１階床面積.Text = Format(SumYukaMensekiB(1), "0.0000")
                    LabelＤＦ１階小屋裏.Text = Format(SumKoyauraMenseki(1) + SumKoyauraSakujoMenseki(1), "0.0000")
                    LabelＤＦ１階ＢＡＬ.Text = Format(SumBalMenseki(1), "0.0000")
                    LabelＤＦ１階ＯＨ.Text = Format(SumOHMenseki(1), "0.0000")
                    LabelＤＦ１階ポーチ.Text = Format(SumPochMenseki(1), "0.0000")
                    LabelＤＦ１階申請床.Text = Format(SumSinseiMenseki(1), "0.0000")

                End If

                ' With three floors, floor 2 loads seven values: the four from the two-floor case,
                ' plus balcony, overhang and its own substituted area.
                If SumYukaMenseki(2) > 0 Then

                    YukaYukaMenseki(2) = Fix(SumYukaMensekiB(2) * 100 + 0.9) / 100

                    YukaKoyaMenseki(2) = Fix((SumKoyauraMenseki(2) + SumKoyauraSakujoMenseki(2)) * 100) / 100
                    ' Floor 2's balcony and overhang are truncated like floor 1's, so 1.239 gives
                    ' 1.23.
                    YukaBalMenseki(2) = Fix(SumBalMenseki(2) * 100) / 100
                    YukaOHMenseki(2) = Fix(SumOHMenseki(2) * 100) / 100
                    YukaHukiMenseki(2) = Fix(SumHukiMenseki(2) * 100) / 100
                    YukaKoryoMenseki(2) = Fix(SumKoryoMenseki(2) * 100) / 100
                    ' In the three-storey case, floor 2 has its own substituted area.
                    YukaKoryoHoseiMenseki(2) = Fix(SumKoryoHoseiMenseki(2) * 100) / 100

                    If YukaYukaMenseki(2) > 0 Then

                        If TyokuYukaMenseki(2) > YukaYukaMenseki(2) + 0.04 Then
                            TyokuYukaMenseki(2) = YukaYukaMenseki(2) + 0.04
                        End If

                        If TyokuYukaMenseki(2) < YukaYukaMenseki(2) - 0.04 Then
                            TyokuYukaMenseki(2) = YukaYukaMenseki(2) - 0.04
                        End If

                    Else
                        TyokuYukaMenseki(2) = 0
                    End If

                    If YukaKoyaMenseki(2) > 0 Then

                        If TyokuKoyaMenseki(2) > YukaKoyaMenseki(2) + 0.04 Then
                            TyokuKoyaMenseki(2) = YukaKoyaMenseki(2) + 0.04
                        End If

                        If TyokuKoyaMenseki(2) < YukaKoyaMenseki(2) - 0.04 Then
                            TyokuKoyaMenseki(2) = YukaKoyaMenseki(2) - 0.04
                        End If

                    Else
                        TyokuKoyaMenseki(2) = 0
                    End If

                    ' Balcony example: rounded 1.00, stored 1.08, lowered to 1.04.
                    If YukaBalMenseki(2) > 0 Then

                        If TyokuBalMenseki(2) > YukaBalMenseki(2) + 0.04 Then
                            TyokuBalMenseki(2) = YukaBalMenseki(2) + 0.04
                        End If

                        If TyokuBalMenseki(2) < YukaBalMenseki(2) - 0.04 Then
                            TyokuBalMenseki(2) = YukaBalMenseki(2) - 0.04
                        End If

                    Else
                        TyokuBalMenseki(2) = 0
                    End If

                    ' Overhang example: rounded 0.50, stored 0.40, raised to 0.46.
                    If YukaOHMenseki(2) > 0 Then

                        If TyokuOHMenseki(2) > YukaOHMenseki(2) + 0.04 Then
                            TyokuOHMenseki(2) = YukaOHMenseki(2) + 0.04
                        End If

                        If TyokuOHMenseki(2) < YukaOHMenseki(2) - 0.04 Then
                            TyokuOHMenseki(2) = YukaOHMenseki(2) - 0.04
                        End If

                    Else
                        TyokuOHMenseki(2) = 0
                    End If

                    If YukaHukiMenseki(2) > 0 Then

                        If TyokuHukiMenseki(2) > YukaHukiMenseki(2) + 0.04 Then
                            TyokuHukiMenseki(2) = YukaHukiMenseki(2) + 0.04
                        End If

                        If TyokuHukiMenseki(2) < YukaHukiMenseki(2) - 0.04 Then
                            TyokuHukiMenseki(2) = YukaHukiMenseki(2) - 0.04
                        End If

                    Else
                        TyokuHukiMenseki(2) = 0
                    End If

                    If YukaKoryoMenseki(2) > 0 Then

                        If TyokuKoryoMenseki(2) > YukaKoryoMenseki(2) + 0.04 Then
                            TyokuKoryoMenseki(2) = YukaKoryoMenseki(2) + 0.04
                        End If

                        If TyokuKoryoMenseki(2) < YukaKoryoMenseki(2) - 0.04 Then
                            TyokuKoryoMenseki(2) = YukaKoryoMenseki(2) - 0.04
                        End If

                    Else
                        TyokuKoryoMenseki(2) = 0
                    End If

                    ' The floor-2 substituted area gets the same 0.04 clamp as the other fields.
                    If YukaKoryoHoseiMenseki(2) > 0 Then

                        If TyokuKoryoHoseiMenseki(2) > YukaKoryoHoseiMenseki(2) + 0.04 Then
                            TyokuKoryoHoseiMenseki(2) = YukaKoryoHoseiMenseki(2) + 0.04
                        End If

                        If TyokuKoryoHoseiMenseki(2) < YukaKoryoHoseiMenseki(2) - 0.04 Then
                            TyokuKoryoHoseiMenseki(2) = YukaKoryoHoseiMenseki(2) - 0.04
                        End If

                    Else
                        TyokuKoryoHoseiMenseki(2) = 0
                    End If

                    ' With direct entry off, all seven floor-2 values are reset, including the
                    ' substituted area.
                    If TyokuYukaMensekiChk = False Then
                        TyokuYukaMenseki(2) = YukaYukaMenseki(2)
                        TyokuKoyaMenseki(2) = YukaKoyaMenseki(2)
                        TyokuBalMenseki(2) = YukaBalMenseki(2)
                        TyokuOHMenseki(2) = YukaOHMenseki(2)
                        TyokuHukiMenseki(2) = YukaHukiMenseki(2)
                        TyokuKoryoMenseki(2) = YukaKoryoMenseki(2)
                        TyokuKoryoHoseiMenseki(2) = YukaKoryoHoseiMenseki(2)
                    Else

                        ' The tint tests below cover the floor-2 fields other than the substituted
                        ' one, which is never tinted, just as floor 1's is not.
                        If TyokuYukaMenseki(2) <> YukaYukaMenseki(2) Then
                            Numeric２階床面積.BackColor = Color.FromArgb(192, 255, 255)
                        End If

                        If TyokuKoyaMenseki(2) <> YukaKoyaMenseki(2) Then
                            Numeric２階小屋裏.BackColor = Color.FromArgb(192, 255, 255)
                        End If

                        If TyokuBalMenseki(2) <> YukaBalMenseki(2) Then
                            Numeric２階ＢＡＬ.BackColor = Color.FromArgb(192, 255, 255)
                        End If

                        If TyokuOHMenseki(2) <> YukaOHMenseki(2) Then
                            Numeric２階ＯＨ.BackColor = Color.FromArgb(192, 255, 255)
                        End If

                        If TyokuHukiMenseki(2) <> YukaHukiMenseki(2) Then
                            Numeric２階吹抜.BackColor = Color.FromArgb(192, 255, 255)
                        End If

                        If TyokuHukiMenseki(2) <> YukaHukiMenseki(2) Then
                            Numeric２階吹抜.BackColor = Color.FromArgb(192, 255, 255)
                        End If

                        If TyokuKoryoMenseki(2) <> YukaKoryoMenseki(2) Then
                            Numeric２階考無床.BackColor = Color.FromArgb(192, 255, 255)
                        End If

                    End If

                    ' The floor-2 substituted field is loaded only with the flag on, in the same
                    ' order as floor 1: range first, then value.
                    If YukamensekiKoryoChk Then

                        ' As for floor 1, this test only disables. A positive rounded area keeps
                        ' the Enabled state from the Kaidate block.
                        If YukaKoryoHoseiMenseki(2) > 0 Then
                        Else
                            Numeric２階考無置換床.Enabled = False
                        End If

                        ' The bounds come first, then the optional reset, then Value, so the
                        ' assigned value lies within these bounds.
                        Numeric２階考無置換床.Minimum = YukaKoryoHoseiMenseki(2) - 0.04
                        Numeric２階考無置換床.Maximum = YukaKoryoHoseiMenseki(2) + 0.04

                        If TyokuYukaMensekiChk = False Then
                            TyokuKoryoHoseiMenseki(2) = YukaKoryoHoseiMenseki(2)
                        End If
                        Numeric２階考無置換床.Value = TyokuKoryoHoseiMenseki(2)
                        LabelＤＦ２階考無置換床.Text = Format(SumKoryoHoseiMenseki(2), "0.0000")

                        ' In the three-storey case, floor 2 adds its own substituted area and
                        ' deducts the SumKoryoMenseki area. Example: 60.01 + 3.00 - 6.00 - 1.00 -
                        ' 4.00 - 0.50 - 2.00 = 49.51.
                        TyokuSinseiMenseki(2) = TyokuYukaMenseki(2) + TyokuKoryoHoseiMenseki(2) - TyokuKoryoMenseki(2) - TyokuBalMenseki(2) - TyokuKoyaMenseki(2) _
                                                                    - TyokuOHMenseki(2) - TyokuHukiMenseki(2)
                    Else

                        ' Without the flag, both the substituted and the SumKoryoMenseki terms
                        ' drop out: 60.01 - 1.00 - 4.00 - 0.50 - 2.00 = 52.51.
                        TyokuSinseiMenseki(2) = TyokuYukaMenseki(2) - TyokuBalMenseki(2) - TyokuKoyaMenseki(2) _
                                                                    - TyokuOHMenseki(2) - TyokuHukiMenseki(2)
                    End If

                    ' All six floor-2 fields get Minimum 0 before their final ranges. The
                    ' substituted field was given its range separately above.
                    Numeric２階床面積.Minimum = 0
                    Numeric２階小屋裏.Minimum = 0
                    Numeric２階ＢＡＬ.Minimum = 0
                    Numeric２階ＯＨ.Minimum = 0
                    Numeric２階吹抜.Minimum = 0
                    Numeric２階考無床.Minimum = 0

                    If YukaYukaMenseki(2) > 0 Then
                    Else
                        Numeric２階床面積.Enabled = False
                    End If
                    If YukaKoyaMenseki(2) > 0 Then
                    Else
                        Numeric２階小屋裏.Enabled = False
                    End If
                    If YukaBalMenseki(2) > 0 Then
                    Else
                        Numeric２階ＢＡＬ.Enabled = False
                    End If
                    If YukaOHMenseki(2) > 0 Then
                    Else
                        Numeric２階ＯＨ.Enabled = False
                    End If
                    If YukaHukiMenseki(2) > 0 Then
                    Else
                        Numeric２階吹抜.Enabled = False
                    End If
                    If YukaKoryoMenseki(2) > 0 Then
                    Else
                        Numeric２階考無床.Enabled = False
                    End If

                    ' The six floor-2 ranges are each 0.08 wide, centred on the rounded values
                    ' worked out at the start of this block.
                    Numeric２階床面積.Minimum = YukaYukaMenseki(2) - 0.04
                    Numeric２階小屋裏.Minimum = YukaKoyaMenseki(2) - 0.04
                    Numeric２階ＢＡＬ.Minimum = YukaBalMenseki(2) - 0.04
                    Numeric２階ＯＨ.Minimum = YukaOHMenseki(2) - 0.04
                    Numeric２階吹抜.Minimum = YukaHukiMenseki(2) - 0.04
                    Numeric２階考無床.Minimum = YukaKoryoMenseki(2) - 0.04

                    Numeric２階床面積.Maximum = YukaYukaMenseki(2) + 0.04
                    Numeric２階小屋裏.Maximum = YukaKoyaMenseki(2) + 0.04
                    Numeric２階ＢＡＬ.Maximum = YukaBalMenseki(2) + 0.04
                    Numeric２階ＯＨ.Maximum = YukaOHMenseki(2) + 0.04
                    Numeric２階吹抜.Maximum = YukaHukiMenseki(2) + 0.04
                    Numeric２階考無床.Maximum = YukaKoryoMenseki(2) + 0.04

                    ' Values go in last. With direct entry off, each value equals the centre of
                    ' its range.
                    Numeric２階床面積.Value = TyokuYukaMenseki(2)
                    Numeric２階小屋裏.Value = TyokuKoyaMenseki(2)
                    Numeric２階ＢＡＬ.Value = TyokuBalMenseki(2)
                    Numeric２階ＯＨ.Value = TyokuOHMenseki(2)
                    Numeric２階吹抜.Value = TyokuHukiMenseki(2)
                    Numeric２階考無床.Value = TyokuKoryoMenseki(2)

                    Label２階申請床.Text = Format(TyokuSinseiMenseki(2), "0.00")

                    ' With three floors, floor 2 shows reference figures for all six fields,
                    ' against four in the two-floor case.
                    LabelＤＦ２階床面積.Text = Format(SumYukaMensekiB(2), "0.0000")
                    LabelＤＦ２階小屋裏.Text = Format(SumKoyauraMenseki(2) + SumKoyauraSakujoMenseki(2), "0.0000")
                    LabelＤＦ２階ＢＡＬ.Text = Format(SumBalMenseki(2), "0.0000")
                    LabelＤＦ２階ＯＨ.Text = Format(SumOHMenseki(2), "0.0000")
                    LabelＤＦ２階吹抜.Text = Format(SumHukiMenseki(2), "0.0000")
                    LabelＤＦ２階考無床.Text = Format(SumKoryoMenseki(2), "0.0000")
                    LabelＤＦ２階申請床.Text = Format(SumSinseiMenseki(2), "0.0000")

                End If

                ' Floor 3 has no balcony, overhang or porch fields; only floor area, attic, void
                ' and the SumKoryoMenseki area are loaded.
                If SumYukaMenseki(3) > 0 Then

                    ' Floor 3 uses the same up-rounding. 30.005 gives about 3000.5, plus 0.9 makes
                    ' about 3001.4, which truncates to 3001, so 30.01.
                    YukaYukaMenseki(3) = Fix(SumYukaMensekiB(3) * 100 + 0.9) / 100

                    YukaKoyaMenseki(3) = Fix((SumKoyauraMenseki(3) + SumKoyauraSakujoMenseki(3)) * 100) / 100
                    YukaHukiMenseki(3) = Fix(SumHukiMenseki(3) * 100) / 100

                    ' The floor-3 SumKoryoMenseki area is truncated, so 6.009 gives 6.00.
                    YukaKoryoMenseki(3) = Fix(SumKoryoMenseki(3) * 100) / 100

                    ' Floor 3 clamps four values, each within 0.04 of its own rounded area.
                    If YukaYukaMenseki(3) > 0 Then

                        If TyokuYukaMenseki(3) > YukaYukaMenseki(3) + 0.04 Then
                            TyokuYukaMenseki(3) = YukaYukaMenseki(3) + 0.04
                        End If

                        If TyokuYukaMenseki(3) < YukaYukaMenseki(3) - 0.04 Then
                            TyokuYukaMenseki(3) = YukaYukaMenseki(3) - 0.04
                        End If

                    Else
                        TyokuYukaMenseki(3) = 0
                    End If

                    If YukaKoyaMenseki(3) > 0 Then

                        If TyokuKoyaMenseki(3) > YukaKoyaMenseki(3) + 0.04 Then
                            TyokuKoyaMenseki(3) = YukaKoyaMenseki(3) + 0.04
                        End If

                        If TyokuKoyaMenseki(3) < YukaKoyaMenseki(3) - 0.04 Then
                            TyokuKoyaMenseki(3) = YukaKoyaMenseki(3) - 0.04
                        End If

                    Else
                        TyokuKoyaMenseki(3) = 0
                    End If

                    ' Void example: rounded 1.00, stored 0.90, raised to 0.96.
                    If YukaHukiMenseki(3) > 0 Then

                        If TyokuHukiMenseki(3) > YukaHukiMenseki(3) + 0.04 Then
                            TyokuHukiMenseki(3) = YukaHukiMenseki(3) + 0.04
                        End If

                        If TyokuHukiMenseki(3) < YukaHukiMenseki(3) - 0.04 Then
                            TyokuHukiMenseki(3) = YukaHukiMenseki(3) - 0.04
                        End If

                    Else
                        TyokuHukiMenseki(3) = 0
                    End If

                    If YukaKoryoMenseki(3) > 0 Then

                        If TyokuKoryoMenseki(3) > YukaKoryoMenseki(3) + 0.04 Then
                            TyokuKoryoMenseki(3) = YukaKoryoMenseki(3) + 0.04
                        End If

                        If TyokuKoryoMenseki(3) < YukaKoryoMenseki(3) - 0.04 Then
                            TyokuKoryoMenseki(3) = YukaKoryoMenseki(3) - 0.04
                        End If

                    Else
                        TyokuKoryoMenseki(3) = 0
                    End If

                    ' With direct entry off, the four floor-3 values are reset to their rounded
                    ' drawn values.
                    If TyokuYukaMensekiChk = False Then
                        TyokuYukaMenseki(3) = YukaYukaMenseki(3)
                        TyokuKoyaMenseki(3) = YukaKoyaMenseki(3)
                        TyokuHukiMenseki(3) = YukaHukiMenseki(3)
                        TyokuKoryoMenseki(3) = YukaKoryoMenseki(3)
                    Else

                        ' Tinting covers the same four floor-3 fields that were clamped.
                        If TyokuYukaMenseki(3) <> YukaYukaMenseki(3) Then
                            Numeric３階床面積.BackColor = Color.FromArgb(192, 255, 255)
                        End If

                        If TyokuKoyaMenseki(3) <> YukaKoyaMenseki(3) Then
                            Numeric３階小屋裏.BackColor = Color.FromArgb(192, 255, 255)
                        End If

                        If TyokuHukiMenseki(3) <> YukaHukiMenseki(3) Then
                            Numeric３階吹抜.BackColor = Color.FromArgb(192, 255, 255)
                        End If

                        If TyokuKoryoMenseki(3) <> YukaKoryoMenseki(3) Then
                            Numeric３階考無床.BackColor = Color.FromArgb(192, 255, 255)
                        End If

                    End If

                    ' Floor 3 has no substituted area to add back; with the flag on, it only
                    ' deducts its SumKoryoMenseki area. Example: 30.01 - 6.00 - 2.00 - 1.00 =
                    ' 21.01.
                    If YukamensekiKoryoChk Then
                        TyokuSinseiMenseki(3) = TyokuYukaMenseki(3) - TyokuKoryoMenseki(3) - TyokuKoyaMenseki(3) _
                                                                    - TyokuHukiMenseki(3)
                    Else
                        ' Without the flag: 30.01 - 2.00 - 1.00 = 27.01.
                        TyokuSinseiMenseki(3) = TyokuYukaMenseki(3) - TyokuKoyaMenseki(3) _
                                                                    - TyokuHukiMenseki(3)
                    End If

                    ' As on the other floors, Minimum 0 comes first, then the > 0 tests, then the
                    ' final ranges.
                    Numeric３階床面積.Minimum = 0
                    Numeric３階小屋裏.Minimum = 0
                    Numeric３階吹抜.Minimum = 0
                    Numeric３階考無床.Minimum = 0

                    ' A floor-3 field is only disabled here, never enabled. The three-floor block
                    ' above has already enabled all four.
                    If YukaYukaMenseki(3) > 0 Then
                    Else
                        Numeric３階床面積.Enabled = False
                    End If
                    If YukaKoyaMenseki(3) > 0 Then
                    Else
                        Numeric３階小屋裏.Enabled = False
                    End If
                    If YukaHukiMenseki(3) > 0 Then
                    Else
                        Numeric３階吹抜.Enabled = False
                    End If
                    If YukaKoryoMenseki(3) > 0 Then
                    Else
                        Numeric３階考無床.Enabled = False
                    End If

                    ' Floor-3 ranges are 0.04 either side of the rounded values, set before the
                    ' clamped values are assigned.
                    Numeric３階床面積.Minimum = YukaYukaMenseki(3) - 0.04
                    Numeric３階小屋裏.Minimum = YukaKoyaMenseki(3) - 0.04
                    Numeric３階吹抜.Minimum = YukaHukiMenseki(3) - 0.04
                    Numeric３階考無床.Minimum = YukaKoryoMenseki(3) - 0.04

                    Numeric３階床面積.Maximum = YukaYukaMenseki(3) + 0.04
                    Numeric３階小屋裏.Maximum = YukaKoyaMenseki(3) + 0.04
                    Numeric３階吹抜.Maximum = YukaHukiMenseki(3) + 0.04
                    Numeric３階考無床.Maximum = YukaKoryoMenseki(3) + 0.04

                    ' Values go in last, once both bounds are final.
                    Numeric３階床面積.Value = TyokuYukaMenseki(3)
                    Numeric３階小屋裏.Value = TyokuKoyaMenseki(3)
                    Numeric３階吹抜.Value = TyokuHukiMenseki(3)
                    Numeric３階考無床.Value = TyokuKoryoMenseki(3)

                    ' Floor-3 direct total to 2 decimals, next to the 4-decimal reference
                    ' SumSinseiMenseki(3).
                    Label３階申請床.Text = Format(TyokuSinseiMenseki(3), "0.00")

                    ' The floor-3 reference labels show unrounded sums. The attic label adds both
                    ' attic figures, and the net label shows SumSinseiMenseki(3) from the top of
                    ' the routine.
                    LabelＤＦ３階床面積.Text = Format(SumYukaMensekiB(3), "0.0000")
                    LabelＤＦ３階小屋裏.Text = Format(SumKoyauraMenseki(3) + SumKoyauraSakujoMenseki(3), "0.0000")
                    LabelＤＦ３階吹抜.Text = Format(SumHukiMenseki(3), "0.0000")
                    LabelＤＦ３階考無床.Text = Format(SumKoryoMenseki(3), "0.0000")
                    LabelＤＦ３階申請床.Text = Format(SumSinseiMenseki(3), "0.0000")

                End If

            End If

        End If

        ' The flag is cleared only after every field has its final range and value.
        UtiwakeYukaSiyoChk = False

        ' This call runs last, after every direct value on the form is final and the flag has been
        ' cleared.
        SijijuryoYoMenseki()

    End Sub

#End Region

End Class
