Imports System.Drawing.Printing
Imports Microsoft.VisualBasic.PowerPacks

Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws exactly one sheet per call. PrintDocument raises this event again for each further
    ''' sheet while e.HasMorePages is True, so all progress lives in fields. INSATUNO picks the
    ''' section (Case 1 to 20), INSATUKURUKAESI the sub-page inside it, and MMkai the floor from 1
    ''' to Kaidate + 1. SyuturyokuHoko, HokoChk, INSATUHOKO, PageKento, Pcount and PrintSetugoChk
    ''' track direction and list paging. The sheet that ends the job puts these back to their
    ''' starting values (INSATUNO = 1, INSATUKURUKAESI = 1, MMkai = 1, PrintMaisu = 1 and so on), so
    ''' the next print starts again at the cover.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' Loop counters only. Nothing here survives to the next sheet, so anything a later sheet
        ' needs must be kept in a field.
        Dim MM, MMM, Nnn_Moku As Integer
        ' MM, MMM and Nnn_Moku start at 0 on every call. MM and MMM index the KabeYoso, SinData
        ' and 53 × 53 table loops, and Nnn_Moku walks PageKiroku entries 1 to 30 wherever the
        ' recorded section starts are compared with MokujiPageNo.
        MM = 0
        MMM = 0
        Nnn_Moku = 0

        ' Check直下率 makes this a separate job. Only these plan sheets print, one per floor, and
        ' every other ticked section is ignored because the method leaves before the section loop.
        If Check直下率.Checked = True Then
            ヘッダー直下壁作図(e.Graphics)
            直下平面図凡例作図(e.Graphics)
            グリッド作図(e.Graphics)
            一般床作図(e.Graphics)
            部屋線消去作図(e.Graphics)

            直下壁柱作図(e.Graphics)
            ' As on the other plan sheets, the 通り芯 labels appear only when KanaKeisanCHK is
            ' exactly 1. Any other value, including 0, leaves them off this 直下率 sheet, while the
            ' walls and columns above are still drawn.
            If KanaKeisanCHK = 1 Then
                通り芯表示(e.Graphics)
            End If
            グリッド作図取止(e.Graphics)
            ' MMkai = Kaidate + 1 is the last floor sheet, so Kaidate = 1 gives two sheets.
            If MMkai = Kaidate + 1 Then
                ' On the final 直下率 sheet, MMkai is set to 2, Pcount to 0 and HasMorePages to
                ' False, which ends the job. INSATUNO, INSATUKURUKAESI, PrintMaisu and the other
                ' paging fields are not touched on this path, because the section loop below never
                ' ran.
                MMkai = 2
                Pcount = 0
                e.HasMorePages = False
            Else
                ' More floors remain: step MMkai and ask for another sheet. This path returns
                ' directly instead of through syuryo.
                MMkai = MMkai + 1
                ' Only MMkai changes between 直下率 sheets, so the next call takes this same branch
                ' and draws the next floor. Example: with MMkai starting at 1 and Kaidate = 2,
                ' sheets are drawn for MMkai 1, 2 and 3, and the third ends the job.
                e.HasMorePages = True
            End If
            Exit Sub
        End If

        ' Each pass does one of two things. It draws one sheet and leaves, through syuryo or Exit
        ' Sub. Or it draws nothing and changes INSATUNO or INSATUKURUKAESI, so the next pass tries
        ' the next section or sub-page on the same sheet. A branch that does neither, or an
        ' INSATUNO outside 1 to 20, keeps this loop turning inside one PrintPage call.
        While True

            ' The Case numbers fix the order of the report. Each long "all unchecked" test below
            ' lists the checkboxes of every section after its own, plus Check目次印刷. Adding,
            ' removing or moving a section means updating every such test before it. Otherwise the
            ' job ends before a ticked section prints.
            Select Case INSATUNO
                ' Case 1 has three outcomes, chosen by Check表紙 and Check目次印刷: a cover, possibly
                ' followed by a contents sheet; a contents sheet alone through the Mokuji label;
                ' or neither, which draws nothing and hands straight on to Case 2.
                Case 1
                    ''表紙
                    If Check表紙.Checked = True Then
                        ' On the cover, INSATUKURUKAESI 1 draws the cover and 2 draws the contents
                        ' page on the following sheet.
                        If INSATUKURUKAESI = 1 Then
                            ' HokokusyoBango picks the cover drawing: 2 uses 表紙作成１, 4 uses 表紙作成２,
                            ' and any other value uses 表紙作成.
                            If HokokusyoBango = 2 Then
                                表紙作成１(e.Graphics)
                                ' Nothing else is ticked, so the cover is the last sheet. Every
                                ' later test of this shape does the same for its own section.
                                If Check総合評価.Checked = False And Check建物概要調査.Checked = False And Check聞取調査.Checked = False And Check伝統老朽度.Checked = False And (Check平面図.Checked = False Or Check平面図Ａ３.Checked = True) And Check水平構面.Checked = False And Check建物概要.Checked = False And Check壁仕様一覧.Checked = False And Check床面積.Checked = False And Check耐力要素.Checked = False And Check劣化度低減.Checked = False And Check必要保有耐力.Checked = False And Check注意事項.Checked = False And Check軸組Ｘ方向.Checked = False And Check軸組Ｙ方向.Checked = False And Check軸組斜め方向.Checked = False And CheckＮ値一覧.Checked = False And Check補足説明.Checked = False And Check目次印刷.Checked = False Then
                                    ' Reset block, one copy per way the job can end: every paging
                                    ' field goes back to its first value and HasMorePages becomes
                                    ' False. A new paging field must be reset in every copy.
                                    HDprint = 1
                                    ' Every other change to INSATUNO in this method adds 1. Only a
                                    ' reset like this one brings the walk back to Case 1, so that
                                    ' the next print job starts again at the cover.
                                    INSATUNO = 1
                                    ' INSATUHOKO is not read on the cover. It is reset because
                                    ' Case 11 uses it to step from the X to the Y 充足率 sheet of a
                                    ' floor, and a leftover 2 would make the next job start that
                                    ' section on a Y sheet.
                                    INSATUHOKO = 1
                                    ' INSATUKURUKAESI 1 is the sub-page every section expects on
                                    ' entry. The cover uses 2 to mean that the contents sheet is
                                    ' due next, so a leftover 2 would make the next job jump past
                                    ' its cover straight to the contents drawing.
                                    INSATUKURUKAESI = 1
                                    ' MMkai is the floor counter read by the plan, 水平構面, 耐力要素 and
                                    ' hardware sections from their first sheet. It has to be 1
                                    ' again before the next job begins, or those sections would
                                    ' start part-way up the building.
                                    MMkai = 1
                                    ' SyuturyokuHoko 1 is the first of the two frame slots used
                                    ' when SmollPrint is 1. It also picks the +74 vertical offset
                                    ' in グリッド作図取止 when SmollPrint is 1 and GridBairituChk is True,
                                    ' so a leftover 2 would shift the next job's plans by -46
                                    ' instead.
                                    SyuturyokuHoko = 1
                                    YukaKukakuHoko = 1
                                    ' Every PageKiroku entry is taken as PrintMaisu - 1, so
                                    ' PrintMaisu restarts at 1 here. Otherwise the section starts
                                    ' recorded by the next job would carry on from this job's
                                    ' count.
                                    PrintMaisu = 1
                                    ' PrintSetugoChk 0 means that no joint list is part-way
                                    ' through. The frame Cases 15 to 17 treat 1 as a continuation
                                    ' sheet that starts at entry 25, and Case 18 treats 1 as a
                                    ' list that goes on, so a leftover 1 would carry into the next
                                    ' job.
                                    PrintSetugoChk = 0
                                    ' Pcount counts the sheets of the correction list in Case 11
                                    ' under TaiShindan 2 and is raised before its test. Starting
                                    ' from anything but 0 would throw that count off for a list of
                                    ' more than 19 entries.
                                    Pcount = 0
                                    ' HasMorePages False tells PrintDocument that this sheet is
                                    ' the last, so PrintPage is not raised again for this job. The
                                    ' cover just drawn is the whole report.
                                    e.HasMorePages = False
                                    Exit Sub
                                End If
                                ' Without a contents page the walk moves to Case 2 on the next
                                ' sheet. With one, Case 1 runs again with INSATUKURUKAESI = 2.
                                If Check目次印刷.Checked = False Then
                                    INSATUNO = INSATUNO + 1
                                Else
                                    INSATUKURUKAESI = 2
                                End If
                                ' The cover is complete. The jump leaves both the Select and the
                                ' While, and the value just set, INSATUNO 2 or INSATUKURUKAESI 2,
                                ' decides what the next call draws.
                                GoTo syuryo
                            ElseIf HokokusyoBango = 4 Then
                                表紙作成２(e.Graphics)
                                ' This end test is the same for all three cover drawings. Check平面図
                                ' counts only when Check平面図Ａ３ is off, so a job with the A3 option
                                ' and no other section ticked still ends on the cover: Case 6
                                ' would draw nothing in that job.
                                If Check総合評価.Checked = False And Check建物概要調査.Checked = False And Check聞取調査.Checked = False And Check伝統老朽度.Checked = False And (Check平面図.Checked = False Or Check平面図Ａ３.Checked = True) And Check水平構面.Checked = False And Check建物概要.Checked = False And Check壁仕様一覧.Checked = False And Check床面積.Checked = False And Check耐力要素.Checked = False And Check劣化度低減.Checked = False And Check必要保有耐力.Checked = False And Check注意事項.Checked = False And Check軸組Ｘ方向.Checked = False And Check軸組Ｙ方向.Checked = False And Check軸組斜め方向.Checked = False And CheckＮ値一覧.Checked = False And Check補足説明.Checked = False And Check目次印刷.Checked = False Then
                                    HDprint = 1
                                    INSATUNO = 1
                                    INSATUHOKO = 1
                                    INSATUKURUKAESI = 1
                                    MMkai = 1
                                    SyuturyokuHoko = 1
                                    YukaKukakuHoko = 1
                                    PrintMaisu = 1
                                    PrintSetugoChk = 0
                                    Pcount = 0
                                    e.HasMorePages = False
                                    Exit Sub
                                End If
                                If Check目次印刷.Checked = False Then
                                    INSATUNO = INSATUNO + 1
                                Else
                                    INSATUKURUKAESI = 2
                                End If
                                GoTo syuryo
                            Else
                                表紙作成(e.Graphics)
                                ' The default drawing covers any HokokusyoBango other than 2 and
                                ' 4, including 0 and 1. A new report number needs its own ElseIf
                                ' above this one to get a different cover.
                                If Check総合評価.Checked = False And Check建物概要調査.Checked = False And Check聞取調査.Checked = False And Check伝統老朽度.Checked = False And (Check平面図.Checked = False Or Check平面図Ａ３.Checked = True) And Check水平構面.Checked = False And Check建物概要.Checked = False And Check壁仕様一覧.Checked = False And Check床面積.Checked = False And Check耐力要素.Checked = False And Check劣化度低減.Checked = False And Check必要保有耐力.Checked = False And Check注意事項.Checked = False And Check軸組Ｘ方向.Checked = False And Check軸組Ｙ方向.Checked = False And Check軸組斜め方向.Checked = False And CheckＮ値一覧.Checked = False And Check補足説明.Checked = False And Check目次印刷.Checked = False Then
                                    HDprint = 1
                                    INSATUNO = 1
                                    INSATUHOKO = 1
                                    INSATUKURUKAESI = 1
                                    MMkai = 1
                                    SyuturyokuHoko = 1
                                    YukaKukakuHoko = 1
                                    PrintMaisu = 1
                                    PrintSetugoChk = 0
                                    Pcount = 0
                                    e.HasMorePages = False
                                    Exit Sub
                                End If
                                If Check目次印刷.Checked = False Then
                                    INSATUNO = INSATUNO + 1
                                Else
                                    INSATUKURUKAESI = 2
                                End If
                                GoTo syuryo
                            End If
                        ElseIf INSATUKURUKAESI = 2 Then
                            ' Jumps into the ElseIf body below, so the contents sheet after a
                            ' cover uses the same drawing and advance code as a contents sheet
                            ' without a cover.
                            GoTo Mokuji
                        End If
                    ElseIf Check表紙.Checked = False And Check目次印刷.Checked = True Then
' Both ways in reach the same drawing with INSATUNO still 1: the ElseIf when the cover is
' unticked, and the jump from the cover branch with INSATUKURUKAESI 2. The INSATUKURUKAESI = 1
' further down clears the 2 left by the cover path before Case 2 runs.
Mokuji:
                        目次作成新(e.Graphics)
                        If Check総合評価.Checked = False And Check建物概要調査.Checked = False And Check聞取調査.Checked = False And Check伝統老朽度.Checked = False And Check平面図.Checked = False And Check水平構面.Checked = False And Check建物概要.Checked = False And Check壁仕様一覧.Checked = False And Check床面積.Checked = False And Check耐力要素.Checked = False And Check劣化度低減.Checked = False And Check必要保有耐力.Checked = False And Check注意事項.Checked = False And Check軸組Ｘ方向.Checked = False And Check軸組Ｙ方向.Checked = False And Check軸組斜め方向.Checked = False And CheckＮ値一覧.Checked = False And Check補足説明.Checked = False And Check目次印刷.Checked = False Then
                            HDprint = 1
                            INSATUNO = 1
                            INSATUHOKO = 1
                            INSATUKURUKAESI = 1
                            MMkai = 1
                            SyuturyokuHoko = 1
                            YukaKukakuHoko = 1
                            PrintMaisu = 1
                            Pcount = 0
                            e.HasMorePages = False
                            Exit Sub
                        End If
                        ' The contents are drawn before this job's section sheets record their
                        ' starts in PageKiroku. The check near the end decides whether Case 20
                        ' draws them again.
                        INSATUNO = INSATUNO + 1
                        ' Every section starts from sub-page 1, so each hands INSATUKURUKAESI = 1
                        ' to the next one. A section left with a higher value would resume
                        ' part-way through.
                        INSATUKURUKAESI = 1
                        GoTo syuryo
                    Else
                        ' Neither cover nor contents: nothing is drawn, and the loop goes straight
                        ' on to Case 2 on this same sheet.
                        INSATUNO = INSATUNO + 1
                    End If
                ' Only TaiShindan 1 and 2 are handled here. The summary section writes
                ' PageKiroku(1), the first index of the 1 to 30 range that the contents comparison
                ' scans.
                Case 2
                    ''診断総合
                    If Check総合評価.Checked = True Then
                        ' TaiShindan 1 gives one summary sheet. TaiShindan 2 gives three sheets,
                        ' stepped by INSATUKURUKAESI 1, 2, 3.
                        If TaiShindan = 1 Then
                            ヘッダー01作図(e.Graphics)
                            ' PageKiroku(n) keeps the first sheet number of section n for the
                            ' contents page. Only a zero entry is written, so continuation sheets
                            ' of the same section never move it. The value is PrintMaisu - 1,
                            ' taken after the header call.
                            If PageKiroku(1) = 0 Then
                                ' The section indices written in this method run from 1 for the
                                ' summary to 18 for the notes, all within the 1 to 30 range
                                ' scanned when the contents page numbers are checked.
                                PageKiroku(1) = PrintMaisu - 1
                            End If
                            総合評価(e.Graphics)
                            ' A ticked contents box makes this test fail even when no later
                            ' section is ticked. The walk then passes the unticked Cases one by
                            ' one on the next call, until Case 19 compares the recorded section
                            ' starts with MokujiPageNo.
                            If Check建物概要調査.Checked = False And Check聞取調査.Checked = False And Check伝統老朽度.Checked = False And (Check平面図.Checked = False Or Check平面図Ａ３.Checked = True) And Check水平構面.Checked = False And Check建物概要.Checked = False And Check壁仕様一覧.Checked = False And Check床面積.Checked = False And Check耐力要素.Checked = False And Check劣化度低減.Checked = False And Check必要保有耐力.Checked = False And Check注意事項.Checked = False And Check軸組Ｘ方向.Checked = False And Check軸組Ｙ方向.Checked = False And Check軸組斜め方向.Checked = False And CheckＮ値一覧.Checked = False And Check補足説明.Checked = False And Check目次印刷.Checked = False Then
                                HDprint = 1
                                INSATUNO = 1
                                INSATUHOKO = 1
                                INSATUKURUKAESI = 1
                                MMkai = 1
                                SyuturyokuHoko = 1
                                YukaKukakuHoko = 1
                                PrintMaisu = 1
                                PrintSetugoChk = 0
                                Pcount = 0
                                e.HasMorePages = False
                                Exit Sub
                            End If
                            INSATUKURUKAESI = 1
                            INSATUNO = INSATUNO + 1
                            GoTo syuryo
                        ElseIf TaiShindan = 2 Then
                            ' Sub-page 1 is the only one of the three summary sheets that records
                            ' the section start. PageKiroku(1) therefore points at the first
                            ' summary sheet, and sheets 2 and 3 leave it alone.
                            If INSATUKURUKAESI = 1 Then
                                ヘッダー02作図(e.Graphics)
                                If PageKiroku(1) = 0 Then
                                    PageKiroku(1) = PrintMaisu - 1
                                End If
                                総合評価１(e.Graphics)
                                ' Sheets 1 and 2 of the three never end the job, because sheet 3
                                ' still has to print.
                                INSATUKURUKAESI = 2
                                GoTo syuryo
                            ElseIf INSATUKURUKAESI = 2 Then
                                ヘッダー03作図(e.Graphics)
                                総合評価２(e.Graphics)
                                INSATUKURUKAESI = 3
                                GoTo syuryo
                            ElseIf INSATUKURUKAESI = 3 Then
                                ヘッダー04作図(e.Graphics)
                                総合評価３(e.Graphics)
                                ' Only the third sheet runs the end test.
                                If Check建物概要調査.Checked = False And Check聞取調査.Checked = False And Check伝統老朽度.Checked = False And (Check平面図.Checked = False Or Check平面図Ａ３.Checked = True) And Check水平構面.Checked = False And Check建物概要.Checked = False And Check壁仕様一覧.Checked = False And Check床面積.Checked = False And Check耐力要素.Checked = False And Check劣化度低減.Checked = False And Check必要保有耐力.Checked = False And Check注意事項.Checked = False And Check軸組Ｘ方向.Checked = False And Check軸組Ｙ方向.Checked = False And Check軸組斜め方向.Checked = False And CheckＮ値一覧.Checked = False And Check補足説明.Checked = False And Check目次印刷.Checked = False Then
                                    HDprint = 1
                                    INSATUNO = 1
                                    INSATUHOKO = 1
                                    INSATUKURUKAESI = 1
                                    MMkai = 1
                                    SyuturyokuHoko = 1
                                    YukaKukakuHoko = 1
                                    PrintMaisu = 1
                                    PrintSetugoChk = 0
                                    Pcount = 0
                                    e.HasMorePages = False
                                    Exit Sub
                                End If
                                INSATUKURUKAESI = 1
                                INSATUNO = INSATUNO + 1
                                GoTo syuryo
                            End If
                        End If
                    Else
                        ' This skip path does not reset INSATUKURUKAESI. It relies on the value 1
                        ' that Case 1 hands over, or that the job started with after the last
                        ' reset.
                        INSATUNO = INSATUNO + 1
                    End If
                ' Two tables share this section: A on sub-page 1 and B on sub-page 2. Both ticked
                ' give two sheets, one ticked gives one sheet, and neither gives none, as the test
                ' just below shows.
                Case 3
                    ''建物概要表
                    If Check建物概要調査.Checked = True Then
                        ' The section is ticked but neither sub-table is: nothing is drawn, and
                        ' the walk moves on in the same call.
                        If Check建物概要調査Ａ.Checked = False And Check建物概要調査Ｂ.Checked = False Then
                            INSATUNO = INSATUNO + 1
                        Else
                            If INSATUKURUKAESI = 1 Then
                                ' A prints on sub-page 1; if B is ticked as well, it follows on
                                ' the next sheet.
                                If Check建物概要調査Ａ.Checked = True Then
                                    ヘッダー05作図(e.Graphics)
                                    If PageKiroku(2) = 0 Then
                                        PageKiroku(2) = PrintMaisu - 1
                                    End If
                                    建物概要調査表Ａ(e.Graphics)
                                    ' Only A is ticked, so this sheet ends the section.
                                    If Check建物概要調査Ｂ.Checked = False Then
                                        ' The same end test appears on B's sheet below. A change
                                        ' to the list of later sections has to be made in both
                                        ' places, as in every section with more than one sheet
                                        ' that can end the job.
                                        If Check聞取調査.Checked = False And Check伝統老朽度.Checked = False And (Check平面図.Checked = False Or Check平面図Ａ３.Checked = True) And Check水平構面.Checked = False And Check建物概要.Checked = False And Check壁仕様一覧.Checked = False And Check床面積.Checked = False And Check耐力要素.Checked = False And Check劣化度低減.Checked = False And Check必要保有耐力.Checked = False And Check注意事項.Checked = False And Check軸組Ｘ方向.Checked = False And Check軸組Ｙ方向.Checked = False And Check軸組斜め方向.Checked = False And CheckＮ値一覧.Checked = False And Check補足説明.Checked = False And Check目次印刷.Checked = False Then
                                            HDprint = 1
                                            INSATUNO = 1
                                            INSATUHOKO = 1
                                            INSATUKURUKAESI = 1
                                            MMkai = 1
                                            SyuturyokuHoko = 1
                                            YukaKukakuHoko = 1
                                            PrintMaisu = 1
                                            PrintSetugoChk = 0
                                            Pcount = 0
                                            e.HasMorePages = False
                                            Exit Sub
                                        End If
                                        INSATUKURUKAESI = 1
                                        INSATUNO = INSATUNO + 1
                                        GoTo syuryo
                                    End If
                                    INSATUKURUKAESI = 2
                                    GoTo syuryo
                                Else
                                    ' A is not ticked: sub-page 2 is tried in the same call, so B
                                    ' lands on this sheet.
                                    INSATUKURUKAESI = 2
                                End If
                            ElseIf INSATUKURUKAESI = 2 Then
                                ' Sub-page 2 is entered either on a new sheet after A, or in the
                                ' same call when A is unticked. In both cases B is drawn on the
                                ' sheet in hand.
                                If Check建物概要調査Ｂ.Checked = True Then
                                    ヘッダー06作図(e.Graphics)
                                    ' The section start is written here only when A is unticked;
                                    ' otherwise A's sheet has it.
                                    If Check建物概要調査Ａ.Checked = False And PageKiroku(2) = 0 Then
                                        PageKiroku(2) = PrintMaisu - 1
                                    End If
                                    建物概要調査表Ｂ(e.Graphics)
                                    If Check聞取調査.Checked = False And Check伝統老朽度.Checked = False And (Check平面図.Checked = False Or Check平面図Ａ３.Checked = True) And Check水平構面.Checked = False And Check建物概要.Checked = False And Check壁仕様一覧.Checked = False And Check床面積.Checked = False And Check耐力要素.Checked = False And Check劣化度低減.Checked = False And Check必要保有耐力.Checked = False And Check注意事項.Checked = False And Check軸組Ｘ方向.Checked = False And Check軸組Ｙ方向.Checked = False And Check軸組斜め方向.Checked = False And CheckＮ値一覧.Checked = False And Check補足説明.Checked = False And Check目次印刷.Checked = False Then
                                        HDprint = 1
                                        INSATUNO = 1
                                        INSATUHOKO = 1
                                        INSATUKURUKAESI = 1
                                        MMkai = 1
                                        SyuturyokuHoko = 1
                                        YukaKukakuHoko = 1
                                        PrintMaisu = 1
                                        PrintSetugoChk = 0
                                        Pcount = 0
                                        e.HasMorePages = False
                                        Exit Sub
                                    End If
                                    INSATUKURUKAESI = 1
                                    INSATUNO = INSATUNO + 1
                                    GoTo syuryo
                                Else
                                    ' B is unticked at sub-page 2: leave the section without
                                    ' drawing.
                                    INSATUKURUKAESI = 1
                                    INSATUNO = INSATUNO + 1
                                End If
                            End If
                        End If
                    Else
                        ' Setting INSATUKURUKAESI to 1 on the skip path means that Case 4 starts
                        ' from sub-page 1, whatever value reached this Case.
                        INSATUKURUKAESI = 1
                        INSATUNO = INSATUNO + 1
                    End If
                ' The 聞き取り section is always a single sheet, so its only sheet both records
                ' PageKiroku(3) and runs the end test, which either finishes the job or moves the
                ' walk to Case 5 for the next sheet.
                Case 4
                    ''聞き取り調査
                    If Check聞取調査.Checked = True Then
                        ヘッダー07作図(e.Graphics)
                        ' Index 3 is only ever written here. A job without this section leaves it
                        ' at 0, and the contents comparison then passes over it.
                        If PageKiroku(3) = 0 Then
                            PageKiroku(3) = PrintMaisu - 1
                        End If
                        聞き取り調査(e.Graphics)
                        If Check伝統老朽度.Checked = False And (Check平面図.Checked = False Or Check平面図Ａ３.Checked = True) And Check水平構面.Checked = False And Check建物概要.Checked = False And Check壁仕様一覧.Checked = False And Check床面積.Checked = False And Check耐力要素.Checked = False And Check劣化度低減.Checked = False And Check必要保有耐力.Checked = False And Check注意事項.Checked = False And Check軸組Ｘ方向.Checked = False And Check軸組Ｙ方向.Checked = False And Check軸組斜め方向.Checked = False And CheckＮ値一覧.Checked = False And Check補足説明.Checked = False And Check目次印刷.Checked = False Then
                            HDprint = 1
                            INSATUNO = 1
                            INSATUHOKO = 1
                            INSATUKURUKAESI = 1
                            MMkai = 1
                            SyuturyokuHoko = 1
                            YukaKukakuHoko = 1
                            PrintMaisu = 1
                            PrintSetugoChk = 0
                            Pcount = 0
                            e.HasMorePages = False
                            Exit Sub
                        End If
                        INSATUKURUKAESI = 1
                        INSATUNO = INSATUNO + 1
                        GoTo syuryo
                    End If
                    ' Unticked: move to Case 5 on this same sheet.
                    INSATUNO = INSATUNO + 1
                ' Case 5 splits its end handling on Check平面図Ａ３ instead of using the combined form
                ' (Check平面図 False Or Check平面図Ａ３ True) of the earlier Cases. The two forms pass and
                ' fail for the same checkbox states.
                Case 5
                    ''伝統老朽度
                    If Check伝統老朽度.Checked = True Then
                        ヘッダー08作図(e.Graphics)
                        If PageKiroku(4) = 0 Then
                            PageKiroku(4) = PrintMaisu - 1
                        End If
                        伝統構法老朽度(e.Graphics)
                        ' With Check平面図Ａ３ ticked, Case 6 draws no plan sheets, so this end test
                        ' leaves Check平面図 out.
                        If Check平面図Ａ３.Checked = True Then
                            If Check水平構面.Checked = False And Check建物概要.Checked = False And Check壁仕様一覧.Checked = False And Check床面積.Checked = False And Check耐力要素.Checked = False And Check劣化度低減.Checked = False And Check必要保有耐力.Checked = False And Check注意事項.Checked = False And Check軸組Ｘ方向.Checked = False And Check軸組Ｙ方向.Checked = False And Check軸組斜め方向.Checked = False And CheckＮ値一覧.Checked = False And Check補足説明.Checked = False And Check目次印刷.Checked = False Then
                                HDprint = 1
                                INSATUNO = 1
                                INSATUHOKO = 1
                                INSATUKURUKAESI = 1
                                MMkai = 1
                                SyuturyokuHoko = 1
                                YukaKukakuHoko = 1
                                PrintMaisu = 1
                                PrintSetugoChk = 0
                                Pcount = 0
                                e.HasMorePages = False
                                Exit Sub
                            End If
                            INSATUKURUKAESI = 1
                            INSATUNO = INSATUNO + 1
                            GoTo syuryo
                        End If
                        ' Without Check平面図Ａ３ the plan section still follows, so Check平面図 is part
                        ' of this test. When it passes, the reset block runs and the Exit Sub
                        ' below ends the job.
                        If Check平面図.Checked = False And Check水平構面.Checked = False And Check建物概要.Checked = False And Check壁仕様一覧.Checked = False And Check床面積.Checked = False And Check耐力要素.Checked = False And Check劣化度低減.Checked = False And Check必要保有耐力.Checked = False And Check注意事項.Checked = False And Check軸組Ｘ方向.Checked = False And Check軸組Ｙ方向.Checked = False And Check軸組斜め方向.Checked = False And CheckＮ値一覧.Checked = False And Check補足説明.Checked = False And Check目次印刷.Checked = False Then
                            HDprint = 1
                            INSATUNO = 1
                            INSATUHOKO = 1
                            INSATUKURUKAESI = 1
                            MMkai = 1
                            SyuturyokuHoko = 1
                            YukaKukakuHoko = 1
                            PrintMaisu = 1
                            PrintSetugoChk = 0
                            Pcount = 0
                            e.HasMorePages = False
                        Else
                            INSATUKURUKAESI = 1
                            INSATUNO = INSATUNO + 1
                            GoTo syuryo
                        End If
                        Exit Sub
                    End If
                    ' Unticked: Case 6 runs in this same call, whichever of its drawn or counted
                    ' paths applies.
                    INSATUNO = INSATUNO + 1
                ' Case 6 either draws the plan sheets or, with Check平面図Ａ３ ticked, only moves
                ' PrintMaisu on by the number of sheets they would take. In that case none of them
                ' is drawn here, and the walk carries on to Case 7 in the same call.
                Case 6
                    ''平面図関連
                    If Check平面図Ａ３.Checked = False Then
                        ' Check平面図 gates the whole drawn plan section. When it is off, the 改修, 接合,
                        ' 基礎 and 劣化 plans are not drawn even if ticked.
                        If Check平面図.Checked = True Then
                            ' Sub-pages follow Check平面図 (1), Check平面改修 (2), Check平面接合 (3),
                            ' Check平面基礎 (4) and Check平面劣化 (5). Each prints one sheet per floor,
                            ' except 4, which prints one sheet in total.
                            If INSATUKURUKAESI = 1 Then
                                ヘッダー09作図(e.Graphics)
                                ' The 平面図 sheet is drawn once per floor, but only the floor-1
                                ' sheet, the first of the section, finds PageKiroku(5) at 0 and
                                ' writes it.
                                If PageKiroku(5) = 0 Then
                                    PageKiroku(5) = PrintMaisu - 1
                                End If
                                平面図凡例作図(e.Graphics)
                                グリッド作図(e.Graphics)
                                一般床作図(e.Graphics)
                                部屋線消去作図(e.Graphics)

                                小屋裏物置作図(e.Graphics)
                                重心剛心作図(e.Graphics)
                                平面図基点表示(e.Graphics)
                                壁率比ライン作図(e.Graphics)
                                壁柱作図(e.Graphics)
                                ' Every plan-style sheet in this method draws between グリッド作図 and
                                ' グリッド作図取止, and 通り芯表示 is drawn inside that pair only when
                                ' KanaKeisanCHK is 1.
                                If KanaKeisanCHK = 1 Then
                                    通り芯表示(e.Graphics)
                                End If
                                制震金具表示(e.Graphics)
                                グリッド作図取止(e.Graphics)
                                ' Last floor of this plan type; earlier floors take the Else and
                                ' print the next floor on a new sheet.
                                If MMkai = Kaidate + 1 Then
                                    ' No further plan type is ticked, so the section ends after
                                    ' this floor.
                                    If Check平面改修.Checked = False And Check平面接合.Checked = False And Check平面基礎.Checked = False And Check平面劣化.Checked = False Then
                                        ' MMkai must be back at 1 before any later section walks
                                        ' the floors again.
                                        MMkai = 1

                                        ' The list begins at Check水平構面 because the other plan
                                        ' types, 改修, 接合, 基礎 and 劣化, have just been found unticked.
                                        If Check水平構面.Checked = False And Check建物概要.Checked = False And Check壁仕様一覧.Checked = False And Check床面積.Checked = False And Check耐力要素.Checked = False And Check劣化度低減.Checked = False And Check必要保有耐力.Checked = False And Check注意事項.Checked = False And Check軸組Ｘ方向.Checked = False And Check軸組Ｙ方向.Checked = False And Check軸組斜め方向.Checked = False And CheckＮ値一覧.Checked = False And Check補足説明.Checked = False And Check目次印刷.Checked = False Then
                                            HDprint = 1
                                            INSATUNO = 1
                                            INSATUHOKO = 1
                                            INSATUKURUKAESI = 1
                                            MMkai = 1
                                            SyuturyokuHoko = 1
                                            YukaKukakuHoko = 1
                                            PrintMaisu = 1
                                            PrintSetugoChk = 0
                                            Pcount = 0
                                            e.HasMorePages = False
                                        Else
                                            INSATUKURUKAESI = 1
                                            INSATUNO = INSATUNO + 1
                                            GoTo syuryo
                                        End If
                                        ' Only the job-ending path reaches this Exit Sub, with
                                        ' HasMorePages already False. The continuing path has
                                        ' jumped to syuryo inside the If.
                                        Exit Sub
                                    Else
                                        ' The next plan type starts again from floor 1 on a new
                                        ' sheet.
                                        MMkai = 1
                                        INSATUKURUKAESI = 2
                                        GoTo syuryo
                                    End If
                                Else
                                    ' Same plan type, next floor: MMkai steps while
                                    ' INSATUKURUKAESI stays 1, so the next call repeats the 平面図
                                    ' sequence for the new floor. Example: Kaidate = 2 draws MMkai
                                    ' 1, 2 and 3 on three sheets, and the third takes the branch
                                    ' above.
                                    MMkai = MMkai + 1
                                    GoTo syuryo
                                End If
                            ElseIf INSATUKURUKAESI = 2 Then
                                ' The 改修 plan repeats the 平面図 drawing sequence with its own header
                                ' and legend but without 壁率比ライン作図. It writes no PageKiroku entry,
                                ' because a ticked Check平面図 has always drawn sub-page 1 first.
                                If Check平面改修.Checked = True Then
                                    ヘッダー10作図(e.Graphics)
                                    改修平面図凡例作図(e.Graphics)
                                    グリッド作図(e.Graphics)
                                    一般床作図(e.Graphics)
                                    部屋線消去作図(e.Graphics)

                                    小屋裏物置作図(e.Graphics)
                                    重心剛心作図(e.Graphics)
                                    平面図基点表示(e.Graphics)
                                    壁柱作図(e.Graphics)
                                    If KanaKeisanCHK = 1 Then
                                        通り芯表示(e.Graphics)
                                    End If
                                    制震金具表示(e.Graphics)
                                    グリッド作図取止(e.Graphics)
                                    If MMkai = Kaidate + 1 Then
                                        ' After 改修, the remaining plan types are 接合, 基礎 and 劣化.
                                        ' When none of them is ticked, the top-floor 改修 sheet
                                        ' closes the section.
                                        If Check平面接合.Checked = False And Check平面基礎.Checked = False And Check平面劣化.Checked = False Then
                                            MMkai = 1
                                            If Check水平構面.Checked = False And Check建物概要.Checked = False And Check壁仕様一覧.Checked = False And Check床面積.Checked = False And Check耐力要素.Checked = False And Check劣化度低減.Checked = False And Check必要保有耐力.Checked = False And Check注意事項.Checked = False And Check軸組Ｘ方向.Checked = False And Check軸組Ｙ方向.Checked = False And Check軸組斜め方向.Checked = False And CheckＮ値一覧.Checked = False And Check補足説明.Checked = False And Check目次印刷.Checked = False Then
                                                HDprint = 1
                                                INSATUNO = 1
                                                INSATUHOKO = 1
                                                INSATUKURUKAESI = 1
                                                MMkai = 1
                                                SyuturyokuHoko = 1
                                                YukaKukakuHoko = 1
                                                PrintMaisu = 1
                                                PrintSetugoChk = 0
                                                Pcount = 0
                                                e.HasMorePages = False
                                            Else
                                                INSATUKURUKAESI = 1
                                                INSATUNO = INSATUNO + 1
                                                GoTo syuryo
                                            End If
                                            Exit Sub
                                        Else
                                            MMkai = 1
                                            INSATUKURUKAESI = 3
                                            GoTo syuryo
                                        End If
                                    Else
                                        MMkai = MMkai + 1
                                        GoTo syuryo
                                    End If
                                Else
                                    ' 改修 is not ticked: try sub-page 3 on this same sheet.
                                    INSATUKURUKAESI = 3
                                End If
                            ElseIf INSATUKURUKAESI = 3 Then
                                ' The 接合 plans use the same floor loop and drawing sequence as 改修,
                                ' with their own header and legend. After the top floor they hand
                                ' on to 基礎 or 劣化, or close the section when neither is ticked.
                                If Check平面接合.Checked = True Then
                                    ヘッダー11作図(e.Graphics)
                                    接合平面図凡例作図(e.Graphics)
                                    グリッド作図(e.Graphics)
                                    一般床作図(e.Graphics)
                                    部屋線消去作図(e.Graphics)

                                    小屋裏物置作図(e.Graphics)
                                    重心剛心作図(e.Graphics)
                                    平面図基点表示(e.Graphics)
                                    壁柱作図(e.Graphics)
                                    If KanaKeisanCHK = 1 Then
                                        通り芯表示(e.Graphics)
                                    End If
                                    制震金具表示(e.Graphics)
                                    グリッド作図取止(e.Graphics)
                                    If MMkai = Kaidate + 1 Then
                                        If Check平面基礎.Checked = False And Check平面劣化.Checked = False Then
                                            MMkai = 1
                                            If Check水平構面.Checked = False And Check建物概要.Checked = False And Check壁仕様一覧.Checked = False And Check床面積.Checked = False And Check耐力要素.Checked = False And Check劣化度低減.Checked = False And Check必要保有耐力.Checked = False And Check注意事項.Checked = False And Check軸組Ｘ方向.Checked = False And Check軸組Ｙ方向.Checked = False And Check軸組斜め方向.Checked = False And CheckＮ値一覧.Checked = False And Check補足説明.Checked = False And Check目次印刷.Checked = False Then
                                                HDprint = 1
                                                INSATUNO = 1
                                                INSATUHOKO = 1
                                                INSATUKURUKAESI = 1
                                                MMkai = 1
                                                SyuturyokuHoko = 1
                                                YukaKukakuHoko = 1
                                                PrintMaisu = 1
                                                PrintSetugoChk = 0
                                                Pcount = 0
                                                e.HasMorePages = False
                                            Else
                                                INSATUKURUKAESI = 1
                                                INSATUNO = INSATUNO + 1
                                                GoTo syuryo
                                            End If
                                            Exit Sub
                                        Else
                                            MMkai = 1
                                            ' Sub-page 4 starts on a new sheet with MMkai 1. The
                                            ' foundation plan sets MMkai to 1 again before drawing
                                            ' in any case.
                                            INSATUKURUKAESI = 4
                                            GoTo syuryo
                                        End If
                                    Else
                                        MMkai = MMkai + 1
                                        GoTo syuryo
                                    End If
                                Else
                                    ' 接合 is not ticked: 基礎 is tried on this same sheet, so the
                                    ' first plan type that is ticked after 平面図 follows the 平面図
                                    ' sheets directly.
                                    INSATUKURUKAESI = 4
                                End If
                            ElseIf INSATUKURUKAESI = 4 Then
                                If Check平面基礎.Checked = True Then
                                    ヘッダー12作図(e.Graphics)
                                    ' The foundation plan is always drawn for floor 1 on a single
                                    ' sheet, whatever Kaidate is; MMkai never advances in this
                                    ' sub-page.
                                    MMkai = 1
                                    基礎平面図凡例作図(e.Graphics)
                                    グリッド作図(e.Graphics)
                                    一般床作図(e.Graphics)
                                    部屋線消去作図(e.Graphics)

                                    小屋裏物置作図(e.Graphics)
                                    重心剛心作図(e.Graphics)
                                    平面図基点表示(e.Graphics)
                                    壁柱作図(e.Graphics)
                                    If KanaKeisanCHK = 1 Then
                                        通り芯表示(e.Graphics)
                                    End If
                                    制震金具表示(e.Graphics)
                                    グリッド作図取止(e.Graphics)
                                    ' Without 劣化, the foundation sheet closes the section.
                                    If Check平面劣化.Checked = False Then
                                        MMkai = 1
                                        If Check水平構面.Checked = False And Check建物概要.Checked = False And Check壁仕様一覧.Checked = False And Check床面積.Checked = False And Check耐力要素.Checked = False And Check劣化度低減.Checked = False And Check必要保有耐力.Checked = False And Check注意事項.Checked = False And Check軸組Ｘ方向.Checked = False And Check軸組Ｙ方向.Checked = False And Check軸組斜め方向.Checked = False And CheckＮ値一覧.Checked = False And Check補足説明.Checked = False And Check目次印刷.Checked = False Then
                                            HDprint = 1
                                            INSATUNO = 1
                                            INSATUHOKO = 1
                                            INSATUKURUKAESI = 1
                                            MMkai = 1
                                            SyuturyokuHoko = 1
                                            YukaKukakuHoko = 1
                                            PrintMaisu = 1
                                            PrintSetugoChk = 0
                                            Pcount = 0
                                            e.HasMorePages = False
                                        Else
                                            INSATUKURUKAESI = 1
                                            INSATUNO = INSATUNO + 1
                                            GoTo syuryo
                                        End If
                                        Exit Sub
                                    Else
                                        ' 劣化 follows on a new sheet from floor 1, after the single
                                        ' foundation sheet.
                                        MMkai = 1
                                        INSATUKURUKAESI = 5
                                        GoTo syuryo
                                    End If
                                Else
                                    ' 基礎 is not ticked: try sub-page 5 on this same sheet.
                                    INSATUKURUKAESI = 5
                                End If
                            ElseIf INSATUKURUKAESI = 5 Then
                                If Check平面劣化.Checked = True Then
                                    ヘッダー13作図(e.Graphics)
                                    劣化平面図凡例作図(e.Graphics)
                                    グリッド作図(e.Graphics)
                                    一般床作図(e.Graphics)
                                    部屋線消去作図(e.Graphics)

                                    小屋裏物置作図(e.Graphics)
                                    重心剛心作図(e.Graphics)
                                    平面図基点表示(e.Graphics)
                                    壁柱作図(e.Graphics)
                                    If KanaKeisanCHK = 1 Then
                                        通り芯表示(e.Graphics)
                                    End If
                                    制震金具表示(e.Graphics)
                                    グリッド作図取止(e.Graphics)
                                    ' 劣化 is the last plan type, so its top-floor sheet always
                                    ' leaves the section, either ending the job or moving to Case
                                    ' 7.
                                    If MMkai = Kaidate + 1 Then
                                        MMkai = 1
                                        If Check水平構面.Checked = False And Check建物概要.Checked = False And Check壁仕様一覧.Checked = False And Check床面積.Checked = False And Check耐力要素.Checked = False And Check劣化度低減.Checked = False And Check必要保有耐力.Checked = False And Check注意事項.Checked = False And Check軸組Ｘ方向.Checked = False And Check軸組Ｙ方向.Checked = False And Check軸組斜め方向.Checked = False And CheckＮ値一覧.Checked = False And Check補足説明.Checked = False And Check目次印刷.Checked = False Then
                                            HDprint = 1
                                            INSATUNO = 1
                                            INSATUHOKO = 1
                                            INSATUKURUKAESI = 1
                                            MMkai = 1
                                            SyuturyokuHoko = 1
                                            YukaKukakuHoko = 1
                                            PrintMaisu = 1
                                            PrintSetugoChk = 0
                                            Pcount = 0
                                            e.HasMorePages = False
                                        Else
                                            INSATUKURUKAESI = 1
                                            INSATUNO = INSATUNO + 1
                                            GoTo syuryo
                                        End If
                                        Exit Sub
                                    Else
                                        MMkai = MMkai + 1
                                        GoTo syuryo
                                    End If
                                Else
                                    ' 劣化 is not ticked: nothing is drawn; leave the section.
                                    INSATUKURUKAESI = 1
                                    INSATUNO = INSATUNO + 1
                                End If
                            End If
                        Else
                            ' Check平面図 is off, so no plan is drawn. The same end test as on the
                            ' drawn path decides between ending the job and passing to Case 7
                            ' within this call.
                            If Check水平構面.Checked = False And Check建物概要.Checked = False And Check壁仕様一覧.Checked = False And Check床面積.Checked = False And Check耐力要素.Checked = False And Check劣化度低減.Checked = False And Check必要保有耐力.Checked = False And Check注意事項.Checked = False And Check軸組Ｘ方向.Checked = False And Check軸組Ｙ方向.Checked = False And Check軸組斜め方向.Checked = False And CheckＮ値一覧.Checked = False And Check補足説明.Checked = False And Check目次印刷.Checked = False Then
                                HDprint = 1
                                INSATUNO = 1
                                INSATUHOKO = 1
                                INSATUKURUKAESI = 1
                                MMkai = 1
                                SyuturyokuHoko = 1
                                YukaKukakuHoko = 1
                                PrintMaisu = 1
                                PrintSetugoChk = 0
                                Pcount = 0
                                e.HasMorePages = False
                                Exit Sub
                            Else
                                ' INSATUNO moves on without GoTo syuryo, so Case 7 or a later
                                ' section can draw on this same sheet.
                                INSATUKURUKAESI = 1
                                INSATUNO = INSATUNO + 1
                            End If
                        End If
                    Else
                        ''A3平面図出力がONの場合の印刷枚数追加処理
                        ''平面図
                        If PageKiroku(5) = 0 Then
                            ' The plan section start is recorded although nothing is drawn in this
                            ' job, so the contents page still lists it.
                            PageKiroku(5) = PrintMaisu - 1
                        End If
                        ' With Check平面図Ａ３ ticked, the plan sheets are counted here but not drawn.
                        ' PrintMaisu moves on by the sheets each plan type takes when drawn in
                        ' this job, so later sections record page numbers that include them.
                        ' Example: Kaidate = 1 with 改修, 基礎 and 劣化 ticked adds 2 + 2 + 1 + 2 = 7.
                        PrintMaisu = PrintMaisu + Kaidate + 1
                        If Check平面改修.Checked = True Then
                            PrintMaisu = PrintMaisu + Kaidate + 1
                        End If
                        If Check平面接合.Checked = True Then
                            PrintMaisu = PrintMaisu + Kaidate + 1
                        End If
                        If Check平面基礎.Checked = True Then
                            ' One sheet for 基礎, matching the single foundation sheet drawn when
                            ' Check平面図Ａ３ is off.
                            PrintMaisu = PrintMaisu + 1
                        End If
                        If Check平面劣化.Checked = True Then
                            PrintMaisu = PrintMaisu + Kaidate + 1
                        End If
                        ' As on the unticked path, the walk moves on without GoTo syuryo. The next
                        ' section that draws lands on this very sheet, and its PageKiroku entry
                        ' already includes the counted plan sheets.
                        INSATUKURUKAESI = 1
                        INSATUNO = INSATUNO + 1
                    End If
                ' Two sub-pages: one 水平構面 plan per floor, then one specification sheet. The floor
                ' sheets never run an end test, because the specification sheet always follows
                ' them.
                Case 7
                    ''水平構面
                    If Check水平構面.Checked = True Then
                        ' Sub-page 1 draws one 水平構面 plan per floor; sub-page 2 draws the single
                        ' specification sheet.
                        If INSATUKURUKAESI = 1 Then
                            ヘッダー14作図(e.Graphics)
                            If PageKiroku(6) = 0 Then
                                PageKiroku(6) = PrintMaisu - 1
                            End If
                            水平構面凡例(e.Graphics)
                            グリッド作図(e.Graphics)
                            床剛性表示下塗り(e.Graphics)
                            部屋非表示(e.Graphics)
                            部屋線消去作図(e.Graphics)
                            小屋裏物置作図(e.Graphics)
                            水平構面図(e.Graphics)

                            If KanaKeisanCHK = 1 Then
                                通り芯表示(e.Graphics)
                            End If

                            グリッド作図取止(e.Graphics)
                            ' After the last floor, the specification sheet follows on the next
                            ' sheet.
                            If MMkai = Kaidate + 1 Then
                                ' MMkai returns to 1 before the specification sheet, so the
                                ' floor-based sections after this one start at floor 1.
                                MMkai = 1
                                INSATUKURUKAESI = 2
                                GoTo syuryo
                            Else
                                ' The floor steps while INSATUKURUKAESI stays 1, so the next call
                                ' draws the 水平構面 plan of the next floor. Kaidate = 1 gives two
                                ' floor sheets and then the specification sheet.
                                MMkai = MMkai + 1
                                GoTo syuryo
                            End If
                        ElseIf INSATUKURUKAESI = 2 Then
                            ヘッダー15作図(e.Graphics)
                            水平構面仕様凡例(e.Graphics)
                            水平構面仕様作成(e.Graphics)
                            ' Only the specification sheet runs the end test, since it is the
                            ' section's last sheet.
                            If Check建物概要.Checked = False And Check壁仕様一覧.Checked = False And Check床面積.Checked = False And Check耐力要素.Checked = False And Check劣化度低減.Checked = False And Check必要保有耐力.Checked = False And Check注意事項.Checked = False And Check軸組Ｘ方向.Checked = False And Check軸組Ｙ方向.Checked = False And Check軸組斜め方向.Checked = False And CheckＮ値一覧.Checked = False And Check補足説明.Checked = False And Check目次印刷.Checked = False Then
                                HDprint = 1
                                INSATUNO = 1
                                INSATUHOKO = 1
                                INSATUKURUKAESI = 1
                                MMkai = 1
                                SyuturyokuHoko = 1
                                YukaKukakuHoko = 1
                                PrintMaisu = 1
                                PrintSetugoChk = 0
                                Pcount = 0
                                e.HasMorePages = False
                            Else
                                INSATUKURUKAESI = 1
                                INSATUNO = INSATUNO + 1
                                GoTo syuryo
                            End If
                            Exit Sub

                        End If
                    Else
                        INSATUKURUKAESI = 1
                        INSATUNO = INSATUNO + 1
                    End If
                ' A single sheet with the 建築概要 legend and 概要作成. It records PageKiroku(7) and then
                ' runs the end test.
                Case 8
                    ''建物概要
                    If Check建物概要.Checked = True Then
                        ヘッダー16作図(e.Graphics)
                        If PageKiroku(7) = 0 Then
                            PageKiroku(7) = PrintMaisu - 1
                        End If
                        建築概要凡例(e.Graphics)
                        概要作成(e.Graphics)
                        If Check壁仕様一覧.Checked = False And Check床面積.Checked = False And Check耐力要素.Checked = False And Check劣化度低減.Checked = False And Check必要保有耐力.Checked = False And Check注意事項.Checked = False And Check軸組Ｘ方向.Checked = False And Check軸組Ｙ方向.Checked = False And Check軸組斜め方向.Checked = False And CheckＮ値一覧.Checked = False And Check補足説明.Checked = False And Check目次印刷.Checked = False Then
                            HDprint = 1
                            INSATUNO = 1
                            INSATUHOKO = 1
                            INSATUKURUKAESI = 1
                            MMkai = 1
                            SyuturyokuHoko = 1
                            YukaKukakuHoko = 1
                            PrintMaisu = 1
                            PrintSetugoChk = 0
                            Pcount = 0
                            e.HasMorePages = False
                        Else
                            INSATUKURUKAESI = 1
                            INSATUNO = INSATUNO + 1
                            GoTo syuryo
                        End If
                        Exit Sub
                    End If
                    INSATUNO = INSATUNO + 1
                ' Every wall-list sheet looks ahead and jumps straight to the next sheet that has
                ' data, so a ten-row range with no data never takes a page. Sheet 5 depends only
                ' on the 制震 flags, not on KabeYoso.
                Case 9
                    ''壁仕様一覧
                    If Check壁仕様一覧.Checked = True Then
                        ' Neither list option is ticked: skip the section without drawing.
                        If Check壁仕様１.Checked = False And Check壁仕様２.Checked = False Then
                            INSATUNO = INSATUNO + 1
                        Else
                            ' Sub-page 1 is sheet 1 of the wall list. Later sub-pages are entered
                            ' either from a look-ahead on a new sheet, or in the same call when an
                            ' earlier sub-page draws nothing.
                            If INSATUKURUKAESI = 1 Then
                                If Check壁仕様１.Checked = True Then
                                    ' The wall list is split ten KabeYoso rows per sheet: rows 0–9
                                    ' on sheet 1, 10–19 on sheet 2, 20–29 on sheet 3, 30–39 on
                                    ' sheet 4. A sheet prints only when some row in its range has
                                    ' KabeYoso(row, 6) > 0.
                                    For MM = 0 To 9 Step 1
                                        ' Column 6 is the only test of whether a KabeYoso row has
                                        ' data. A row with 0 or a negative value there counts as
                                        ' empty.
                                        If KabeYoso(MM, 6) > 0 Then
                                            GoTo Kabepaji1
                                        End If
                                    Next

                                    ' Rows 0–9 are empty: no sheet. Continue While re-enters Case
                                    ' 9 at sub-page 2 on this same sheet.
                                    INSATUKURUKAESI = 2
                                    Continue While
Kabepaji1:
                                    ヘッダー17作図(e.Graphics)
                                    ' PageKiroku(8) is written by sheet 1 or 2 when Check壁仕様１ is
                                    ' ticked, and by sheets 3, 4 or 5 only when it is not.
                                    If PageKiroku(8) = 0 Then
                                        PageKiroku(8) = PrintMaisu - 1
                                    End If
                                    壁仕様凡例(e.Graphics)
                                    壁仕様一覧１(e.Graphics)

                                    ' Looks ahead for the next sheet that has data. When none is
                                    ' left, this sheet runs the end test itself.
                                    For MM = 10 To 19 Step 1
                                        ' One row in 10–19 with data is enough to send the next
                                        ' call to sheet 2.
                                        If KabeYoso(MM, 6) > 0 Then
                                            INSATUKURUKAESI = 2
                                            GoTo syuryo
                                        End If
                                    Next

                                    ' Sheets 3 and 4 follow Check壁仕様２, so they are looked at only
                                    ' when it is ticked.
                                    If Check壁仕様２.Checked = True Then
                                        For MM = 20 To 29 Step 1
                                            If KabeYoso(MM, 6) > 0 Then
                                                INSATUKURUKAESI = 3
                                                GoTo syuryo
                                            End If
                                        Next

                                        ' Sheet 3 is tried first; sheet 4 is chosen directly only
                                        ' when rows 20–29 are all empty. Example: with Check壁仕様２
                                        ' ticked and data only in rows 0–3 and 31, sheet 1 is
                                        ' followed directly by sheet 4.
                                        For MM = 30 To 39 Step 1
                                            If KabeYoso(MM, 6) > 0 Then
                                                INSATUKURUKAESI = 4
                                                GoTo syuryo
                                            End If
                                        Next
                                    End If

                                    ' Sheet 5 (壁仕様一覧５) follows only when DanperUMUchk or
                                    ' Danper2UMUchk is set and Danper1PrChk or Danper2PrChk is
                                    ' also set.
                                    If DanperUMUchk = False And Danper2UMUchk = False Then
                                        '制震枚数がない場合
                                    Else
                                        If Danper1PrChk = False And Danper2PrChk = False Then
                                            '制震枚数があり、制震部材が１台の場合
                                        Else
                                            '制震枚数があり、制震部材が複数ある場合
                                            INSATUKURUKAESI = 5
                                            GoTo syuryo
                                        End If
                                    End If

                                    ' Reached only when no further wall-list sheet is due.
                                    If Check床面積.Checked = False And Check耐力要素.Checked = False And Check劣化度低減.Checked = False And Check必要保有耐力.Checked = False And Check注意事項.Checked = False And Check軸組Ｘ方向.Checked = False And Check軸組Ｙ方向.Checked = False And Check軸組斜め方向.Checked = False And CheckＮ値一覧.Checked = False And Check補足説明.Checked = False And Check目次印刷.Checked = False Then
                                        HDprint = 1
                                        INSATUNO = 1
                                        INSATUHOKO = 1
                                        INSATUKURUKAESI = 1
                                        MMkai = 1
                                        SyuturyokuHoko = 1
                                        YukaKukakuHoko = 1
                                        PrintMaisu = 1
                                        PrintSetugoChk = 0
                                        Pcount = 0
                                        e.HasMorePages = False
                                    Else
                                        INSATUKURUKAESI = 1
                                        INSATUNO = INSATUNO + 1
                                        GoTo syuryo
                                    End If
                                    ' Only the job-ending path reaches this Exit Sub. Every other
                                    ' outcome above has already jumped to syuryo.
                                    Exit Sub
                                Else
                                    ' Check壁仕様１ is unticked: sheets 1 and 2 are skipped, and sheet
                                    ' 3 is tried on this same sheet.
                                    INSATUKURUKAESI = 3
                                End If
                            ElseIf INSATUKURUKAESI = 2 Then
                                ' Sheet 2 is entered only with Check壁仕様１ ticked: from sheet 1's
                                ' look-ahead on a new sheet, or in the same call after rows 0–9
                                ' were found empty.
                                If Check壁仕様１.Checked = True Then
                                    For MM = 10 To 19 Step 1
                                        If KabeYoso(MM, 6) > 0 Then
                                            GoTo Kabepaji2
                                        End If
                                    Next

                                    ' Continue While returns to the Select with INSATUKURUKAESI 3.
                                    ' If Check壁仕様２ is unticked, sub-page 3 then passes on to the
                                    ' sheet-5 check in the same call.
                                    INSATUKURUKAESI = 3
                                    Continue While
Kabepaji2:
                                    ヘッダー18作図(e.Graphics)
                                    ' This entry matters when rows 0–9 were empty. Sheet 2 is then
                                    ' the first wall sheet and records the section start.
                                    If PageKiroku(8) = 0 Then
                                        PageKiroku(8) = PrintMaisu - 1
                                    End If
                                    壁仕様凡例(e.Graphics)
                                    壁仕様一覧２(e.Graphics)

                                    If Check壁仕様２.Checked = True Then
                                        For MM = 20 To 29 Step 1
                                            If KabeYoso(MM, 6) > 0 Then
                                                INSATUKURUKAESI = 3
                                                GoTo syuryo
                                            End If
                                        Next

                                        For MM = 30 To 39 Step 1
                                            If KabeYoso(MM, 6) > 0 Then
                                                INSATUKURUKAESI = 4
                                                GoTo syuryo
                                            End If
                                        Next
                                    End If

                                    If DanperUMUchk = False And Danper2UMUchk = False Then
                                        '制震枚数がない場合
                                    Else
                                        If Danper1PrChk = False And Danper2PrChk = False Then
                                            '制震枚数があり、制震部材が１台の場合
                                        Else
                                            '制震枚数があり、制震部材が複数ある場合
                                            INSATUKURUKAESI = 5
                                            GoTo syuryo
                                        End If
                                    End If

                                    If Check床面積.Checked = False And Check耐力要素.Checked = False And Check劣化度低減.Checked = False And Check必要保有耐力.Checked = False And Check注意事項.Checked = False And Check軸組Ｘ方向.Checked = False And Check軸組Ｙ方向.Checked = False And Check軸組斜め方向.Checked = False And CheckＮ値一覧.Checked = False And Check補足説明.Checked = False And Check目次印刷.Checked = False Then
                                        HDprint = 1
                                        INSATUNO = 1
                                        INSATUHOKO = 1
                                        INSATUKURUKAESI = 1
                                        MMkai = 1
                                        SyuturyokuHoko = 1
                                        YukaKukakuHoko = 1
                                        PrintMaisu = 1
                                        PrintSetugoChk = 0
                                        Pcount = 0
                                        e.HasMorePages = False
                                    Else
                                        INSATUKURUKAESI = 1
                                        INSATUNO = INSATUNO + 1
                                        GoTo syuryo
                                    End If
                                    Exit Sub
                                Else
                                    INSATUKURUKAESI = 3
                                End If
                            ElseIf INSATUKURUKAESI = 3 Then
                                ' Sub-page 3 is reached either through a look-ahead, which already
                                ' required Check壁仕様２, or in the same call from an earlier sub-page
                                ' that drew nothing.
                                If Check壁仕様２.Checked = True Then
                                    For MM = 20 To 29 Step 1
                                        If KabeYoso(MM, 6) > 0 Then
                                            GoTo Kabepaji3
                                        End If
                                    Next

                                    INSATUKURUKAESI = 4
                                    Continue While
Kabepaji3:
                                    ヘッダー19作図(e.Graphics)
                                    ' With Check壁仕様１ ticked, the section start is left to sheets 1
                                    ' and 2.
                                    If Check壁仕様１.Checked = False And PageKiroku(8) = 0 Then
                                        PageKiroku(8) = PrintMaisu - 1
                                    End If
                                    壁仕様凡例(e.Graphics)
                                    壁仕様一覧３(e.Graphics)

                                    If Check壁仕様２.Checked = True Then
                                        For MM = 30 To 39 Step 1
                                            If KabeYoso(MM, 6) > 0 Then
                                                INSATUKURUKAESI = 4
                                                GoTo syuryo
                                            End If
                                        Next
                                    End If

                                    If DanperUMUchk = False And Danper2UMUchk = False Then
                                        '制震枚数がない場合
                                    Else
                                        If Danper1PrChk = False And Danper2PrChk = False Then
                                            '制震枚数があり、制震部材が１台の場合
                                        Else
                                            '制震枚数があり、制震部材が複数ある場合
                                            INSATUKURUKAESI = 5
                                            GoTo syuryo
                                        End If
                                    End If

                                    If Check床面積.Checked = False And Check耐力要素.Checked = False And Check劣化度低減.Checked = False And Check必要保有耐力.Checked = False And Check注意事項.Checked = False And Check軸組Ｘ方向.Checked = False And Check軸組Ｙ方向.Checked = False And Check軸組斜め方向.Checked = False And CheckＮ値一覧.Checked = False And Check補足説明.Checked = False And Check目次印刷.Checked = False Then
                                        HDprint = 1
                                        INSATUNO = 1
                                        INSATUHOKO = 1
                                        INSATUKURUKAESI = 1
                                        MMkai = 1
                                        SyuturyokuHoko = 1
                                        YukaKukakuHoko = 1
                                        PrintMaisu = 1
                                        PrintSetugoChk = 0
                                        Pcount = 0
                                        e.HasMorePages = False
                                    Else
                                        INSATUKURUKAESI = 1
                                        INSATUNO = INSATUNO + 1
                                        GoTo syuryo
                                    End If
                                    Exit Sub
                                Else
                                    ' Check壁仕様２ is unticked: go straight to the sheet-5 check.
                                    INSATUKURUKAESI = 5
                                End If
                            ElseIf INSATUKURUKAESI = 4 Then
                                ' Sub-page 4 is reached through a look-ahead from sheets 1 to 3,
                                ' or in the same call when rows 20–29 held no data.
                                If Check壁仕様２.Checked = True Then
                                    For MM = 30 To 39 Step 1
                                        If KabeYoso(MM, 6) > 0 Then
                                            GoTo Kabepaji4
                                        End If
                                    Next

                                    ' Rows 30–39 are empty: sub-page 5 decides, in this same call,
                                    ' whether the 制震 sheet prints or the section ends.
                                    INSATUKURUKAESI = 5
                                    Continue While
Kabepaji4:
                                    ヘッダー20作図(e.Graphics)
                                    If Check壁仕様１.Checked = False And PageKiroku(8) = 0 Then
                                        PageKiroku(8) = PrintMaisu - 1
                                    End If
                                    壁仕様凡例(e.Graphics)
                                    壁仕様一覧４(e.Graphics)

                                    If DanperUMUchk = False And Danper2UMUchk = False Then
                                        '制震枚数がない場合
                                    Else
                                        If Danper1PrChk = False And Danper2PrChk = False Then
                                            '制震枚数があり、制震部材が１台の場合
                                        Else
                                            '制震枚数があり、制震部材が複数ある場合
                                            INSATUKURUKAESI = 5
                                            GoTo syuryo
                                        End If
                                    End If

                                    If Check床面積.Checked = False And Check耐力要素.Checked = False And Check劣化度低減.Checked = False And Check必要保有耐力.Checked = False And Check注意事項.Checked = False And Check軸組Ｘ方向.Checked = False And Check軸組Ｙ方向.Checked = False And Check軸組斜め方向.Checked = False And CheckＮ値一覧.Checked = False And Check補足説明.Checked = False And Check目次印刷.Checked = False Then
                                        HDprint = 1
                                        INSATUNO = 1
                                        INSATUHOKO = 1
                                        INSATUKURUKAESI = 1
                                        MMkai = 1
                                        SyuturyokuHoko = 1
                                        YukaKukakuHoko = 1
                                        PrintMaisu = 1
                                        PrintSetugoChk = 0
                                        Pcount = 0
                                        e.HasMorePages = False
                                    Else
                                        INSATUKURUKAESI = 1
                                        INSATUNO = INSATUNO + 1
                                        GoTo syuryo
                                    End If
                                    Exit Sub
                                Else
                                    ' Check壁仕様２ is unticked at sub-page 4: go on to the 制震 check.
                                    INSATUKURUKAESI = 5
                                End If
                            ElseIf INSATUKURUKAESI = 5 Then
                                ' Sub-page 5 is also reached when no sheet 5 is due; it then
                                ' leaves the section without drawing.
                                If DanperUMUchk = False And Danper2UMUchk = False Then
                                    '制震枚数がない場合
                                    INSATUKURUKAESI = 1
                                    INSATUNO = INSATUNO + 1
                                Else
                                    If Danper1PrChk = False And Danper2PrChk = False Then
                                        '制震枚数があり、制震部材が１台の場合
                                        INSATUKURUKAESI = 1
                                        INSATUNO = INSATUNO + 1
                                    Else
                                        '制震枚数があり、制震部材が複数ある場合
                                        ヘッダー21作図(e.Graphics)
                                        If Check壁仕様１.Checked = False And PageKiroku(8) = 0 Then
                                            PageKiroku(8) = PrintMaisu - 1
                                        End If
                                        制震金具凡例(e.Graphics)
                                        壁仕様一覧５(e.Graphics)
                                        If Check床面積.Checked = False And Check耐力要素.Checked = False And Check劣化度低減.Checked = False And Check必要保有耐力.Checked = False And Check注意事項.Checked = False And Check軸組Ｘ方向.Checked = False And Check軸組Ｙ方向.Checked = False And Check軸組斜め方向.Checked = False And CheckＮ値一覧.Checked = False And Check補足説明.Checked = False And Check目次印刷.Checked = False Then
                                            HDprint = 1
                                            INSATUNO = 1
                                            INSATUHOKO = 1
                                            INSATUKURUKAESI = 1
                                            MMkai = 1
                                            SyuturyokuHoko = 1
                                            YukaKukakuHoko = 1
                                            PrintMaisu = 1
                                            PrintSetugoChk = 0
                                            Pcount = 0
                                            e.HasMorePages = False
                                        Else
                                            INSATUKURUKAESI = 1
                                            INSATUNO = INSATUNO + 1
                                            GoTo syuryo
                                        End If
                                        Exit Sub
                                    End If
                                End If
                            End If
                        End If
                    Else
                        INSATUKURUKAESI = 1
                        INSATUNO = INSATUNO + 1
                    End If
                ' PageChk marks that the one-time setup has run. Case 18 also reads PageChk:
                ' there, False allows the joint tables to be cleared and recomputed.
                Case 10
                    ''床面積算定
                    If Check床面積.Checked = True Then
                        ' PageChk is True on the second and later floor-area sheets. The jump
                        ' skips the one-time setup, so PageKento and YukaMensekiKai keep the values set on
                        ' the first sheet.
                        If PageChk = True Then
                            GoTo Yukamenseki
                        End If
                        ' Marks the setup done. This Case clears PageChk whenever it leaves, and
                        ' Case 11 relies on it being False on entry.
                        PageChk = True
                        PageKento = 1
                        ' YukaMensekiKai counts floors down from Kaidate + 1; each sheet draws floor YukaMensekiKai.
                        YukaMensekiKai = Kaidate + 1

                        ' PageKento 1 lets the two highest floors share the first sheet. For
                        ' Kaidate = 1 the test is (YukaMaisu(1) + YukaMaisu(2)) × 3 + 139 ≤ 270,
                        ' so totals up to 43 fit. Example: 20 + 15 gives 244 and fits; a total of
                        ' 45 gives 274 and does not.
                        If Kaidate = 1 Then
                            If (YukaMaisu(1) + YukaMaisu(2)) * 3 + 139 <= 270 Then
                                PageKento = 1
                            Else
                                PageKento = 2
                            End If

                        ElseIf Kaidate = 2 Then
                            ' For Kaidate = 2, floors 3 and 2 are tested with 110 in place of 139,
                            ' so totals up to 53 fit; for example 25 + 28 gives 269. Any other
                            ' Kaidate keeps PageKento 1, but the pairing step only covers Kaidate
                            ' 1 and 2, so each floor gets its own sheet.
                            If (YukaMaisu(2) + YukaMaisu(3)) * 3 + 110 <= 270 Then
                                PageKento = 1
                            Else
                                PageKento = 2
                            End If
                        End If

                        ' JusinKento and JusinKentoGen (indices 0 to 3) are cleared before being
                        ' rebuilt from the floor rows below.
                        For MM = 0 To 3 Step 1

                            ' Only indices 2 and 3 are set below, so entries 0 and 1 stay cleared
                            ' after this loop.
                            JusinKento(MM) = Nothing
                            JusinKentoGen(MM) = Nothing

                        Next MM

                        ' JusinKento(2) becomes True when any row 1 to YukaMaisu(2) of
                        ' YukaSyuturyokuData2 has 1 in column 9, and JusinKentoGen(2) when any has
                        ' 2. Floor 3 below works the same way. A YukaMaisu of 0 leaves both flags
                        ' cleared.
                        For MM = 1 To YukaMaisu(2) Step 1

                            If YukaSyuturyokuData2(MM, 9) = 1 Then
                                JusinKento(2) = True

                            ElseIf YukaSyuturyokuData2(MM, 9) = 2 Then
                                JusinKentoGen(2) = True

                            End If

                        Next MM

                        ' There is no matching scan for floor 1, so JusinKento(1) and
                        ' JusinKentoGen(1) stay cleared.
                        For MM = 1 To YukaMaisu(3) Step 1

                            If YukaSyuturyokuData3(MM, 9) = 1 Then
                                JusinKento(3) = True

                            ElseIf YukaSyuturyokuData3(MM, 9) = 2 Then
                                JusinKentoGen(3) = True

                            End If

                        Next MM

' Later floor-area sheets enter here, skipping the setup above.
Yukamenseki:
                        ヘッダー22作図(e.Graphics)
                        If PageKiroku(9) = 0 Then
                            PageKiroku(9) = PrintMaisu - 1
                        End If
                        ' MMkai is taken from YukaMensekiKai on each sheet, so it holds the floor being
                        ' drawn rather than a running count.
                        MMkai = YukaMensekiKai
                        床面積凡例(e.Graphics)
                        床面積算定(e.Graphics)
                        ' Paired sheet: after the top floor, YukaMensekiKai and MMkai drop by one and the
                        ' next floor is drawn on the same sheet. Example: Kaidate = 2 with
                        ' PageKento 1 gives two sheets (floors 3 and 2, then floor 1). PageKento 2
                        ' gives three sheets.
                        If Kaidate = 1 And MMkai = 2 And PageKento = 1 Then
                            YukaMensekiKai = 1
                            MMkai = 1
                            床面積算定(e.Graphics)
                        ElseIf Kaidate = 2 And MMkai = 3 And PageKento = 1 Then
                            YukaMensekiKai = 2
                            MMkai = 2
                            床面積算定(e.Graphics)
                        End If
                        ' YukaMensekiKai = 1 means floor 1 has just been drawn, which is the last floor-area
                        ' sheet.
                        If YukaMensekiKai = 1 Then
                            ' MMkai is set to 1 on both outcomes, since this section left it
                            ' holding the floor last drawn.
                            MMkai = 1
                            If Check耐力要素.Checked = False And Check劣化度低減.Checked = False And Check必要保有耐力.Checked = False And Check注意事項.Checked = False And Check軸組Ｘ方向.Checked = False And Check軸組Ｙ方向.Checked = False And Check軸組斜め方向.Checked = False And CheckＮ値一覧.Checked = False And Check補足説明.Checked = False And Check目次印刷.Checked = False Then
                                HDprint = 1
                                INSATUNO = 1
                                INSATUHOKO = 1
                                INSATUKURUKAESI = 1
                                MMkai = 1
                                SyuturyokuHoko = 1
                                YukaKukakuHoko = 1
                                PrintMaisu = 1
                                ' PageChk is cleared in the ending block as well, so the next
                                ' job's Case 10 runs its setup again.
                                PageChk = False
                                PrintSetugoChk = 0
                                Pcount = 0
                                e.HasMorePages = False
                            Else
                                INSATUKURUKAESI = 1
                                INSATUNO = INSATUNO + 1
                                PageChk = False
                                GoTo syuryo
                            End If
                            Exit Sub
                        Else
                            ' Count down and continue on the next sheet.
                            YukaMensekiKai = YukaMensekiKai - 1
                            ' Example: Kaidate = 1 with PageKento 2 draws floor 2 on this sheet
                            ' and counts YukaMensekiKai down to 1. The next call enters at
                            ' Yukamenseki and draws floor 1, which ends the section.
                            GoTo syuryo

                        End If
                    Else
                        INSATUNO = INSATUNO + 1
                        ' PageChk is cleared even when the section is skipped, so Case 11 sees
                        ' False and runs its own setup.
                        PageChk = False
                    End If

                ' Under TaiShindan 1, the tables run floor by floor, X then Y, and PageKento
                ' decides how each table and its 偏心率 block split across sheets. TaiShindan 2 uses
                ' four sub-pages instead. PageChk, PageKento and HokoChk keep this state between
                ' calls.
                Case 11
                    ''耐力要素算定
                    If Check耐力要素.Checked = True Then
                        ' TaiShindan 1 uses sub-page 1 (the 耐力要素 tables per floor and direction)
                        ' and sub-page 2 (充足率, reached only when TairyokuKeisan is 3). TaiShindan
                        ' 2 uses sub-pages 1 to 4 below.
                        If TaiShindan = 1 Then
                            Select Case INSATUKURUKAESI
                                Case 1
                                    ' When KonKozoWarimasi equals 1.2, floor 1 is left out and the
                                    ' tables start at floor 2.
                                    If MMkai = 1 And KonKozoWarimasi = 1.2 Then
                                        MMkai = 2
                                    End If
                                    ' First sheet of the section: start on X (HokoChk True) with
                                    ' PageKento 1. Each floor prints X, then Y.
                                    If PageChk <> True Then
                                        PageChk = True
                                        PageKento = 1
                                        HokoChk = True
                                    End If
                                    ' PageKento 2 from the previous sheet: that sheet held only
                                    ' the table, and 偏心率出力 now gets a sheet of its own at
                                    ' FreePage.
                                    If PageKento = 2 Then
                                        PageKento = 1
                                        GoTo FreePage
                                    ElseIf PageKento = 3 Then
                                        ' PageKento 3 from the previous sheet becomes 4, and the
                                        ' table sheet is drawn again without recomputing the
                                        ' count.
                                        PageKento = 4
                                        GoTo nyuryoku_page
                                    End If
                                    If HokoChk = True Then
                                        ' Sheet count per direction from KabeMaisuDataX of this
                                        ' floor. With TairyokuKeisan 3 no 偏心率 block is drawn: up
                                        ' to 67 gives 1, more gives 3. Otherwise up to 50 gives 1
                                        ' (table and block together), 51 to 67 gives 2 (block on
                                        ' the next sheet), and more gives 3. Example: 60 with
                                        ' TairyokuKeisan 1 gives 2.
                                        If TairyokuKeisan = 3 Then
                                            If KabeMaisuDataX(MMkai) <= 67 Then
                                                PageKento = 1
                                            Else
                                                PageKento = 3
                                            End If

                                        Else
                                            If KabeMaisuDataX(MMkai) <= 50 Then
                                                PageKento = 1
                                            ElseIf KabeMaisuDataX(MMkai) <= 67 Then
                                                PageKento = 2
                                            Else
                                                PageKento = 3
                                            End If
                                        End If

                                    Else
                                        If TairyokuKeisan = 3 Then
                                            If KabeMaisuDataY(MMkai) <= 67 Then
                                                PageKento = 1
                                            Else
                                                PageKento = 3
                                            End If
                                        Else
                                            If KabeMaisuDataY(MMkai) <= 50 Then
                                                PageKento = 1
                                            ElseIf KabeMaisuDataY(MMkai) <= 67 Then
                                                PageKento = 2
                                            Else
                                                PageKento = 3
                                            End If

                                        End If
                                    End If

nyuryoku_page:
                                    ヘッダー25作図(e.Graphics)
                                    If PageKiroku(10) = 0 Then
                                        ' Every table sheet under TaiShindan 1 passes here, but
                                        ' only the first writes PageKiroku(10). The 偏心率-only
                                        ' sheets at FreePage never write it.
                                        PageKiroku(10) = PrintMaisu - 1
                                    End If
                                    耐力要素凡例(e.Graphics)
                                    耐力要素(e.Graphics)

                                    ' Only PageKento 1 finishes the direction on this sheet; then
                                    ' the floor and direction step forward.
                                    If PageKento = 1 Then
                                        ' With TairyokuKeisan 3, the 偏心率 block is never drawn on
                                        ' these sheets. After the last floor, the section goes on
                                        ' to the 充足率 sheets instead.
                                        If TairyokuKeisan <> 3 Then
                                            偏心率出力(e.Graphics)
                                        End If

                                        '平面図階数判断
                                        If HokoChk = False And MMkai = Kaidate + 1 Then
                                            ' After Y of the last floor, TairyokuKeisan 3 goes on
                                            ' to the 充足率 sheets; other values end the section.
                                            If TairyokuKeisan = 3 Then
                                                MMkai = 1
                                                INSATUKURUKAESI = 2
                                                GoTo syuryo
                                            Else
                                                ' MMkai goes back to 1 before the end test, so the
                                                ' next section starts at floor 1 whichever outcome
                                                ' follows.
                                                MMkai = 1

                                                ' From this section onward the end test has three
                                                ' outcomes. If nothing later and no contents page is
                                                ' ticked, the job ends. If only the contents page is
                                                ' left, the recorded page starts are compared first.
                                                ' Otherwise the walk goes on to the next section.
                                                If Check劣化度低減.Checked = False And Check必要保有耐力.Checked = False And Check注意事項.Checked = False And Check軸組Ｘ方向.Checked = False And Check軸組Ｙ方向.Checked = False And Check軸組斜め方向.Checked = False And CheckＮ値一覧.Checked = False And Check補足説明.Checked = False And Check目次印刷.Checked = False Then
                                                    HDprint = 1
                                                    INSATUNO = 1
                                                    INSATUHOKO = 1
                                                    INSATUKURUKAESI = 1
                                                    MMkai = 1
                                                    SyuturyokuHoko = 1
                                                    YukaKukakuHoko = 1
                                                    PrintMaisu = 1
                                                    PageChk = False
                                                    PrintSetugoChk = 0
                                                    Pcount = 0
                                                    e.HasMorePages = False
                                                ElseIf Check劣化度低減.Checked = False And Check必要保有耐力.Checked = False And Check注意事項.Checked = False And Check軸組Ｘ方向.Checked = False And Check軸組Ｙ方向.Checked = False And Check軸組斜め方向.Checked = False And CheckＮ値一覧.Checked = False And Check補足説明.Checked = False And Check目次印刷.Checked = True Then
                                                    ' MokujiPageNo2 becomes the largest positive entry
                                                    ' of PageKiroku(1) to PageKiroku(30), the last
                                                    ' section start recorded in this job. Val reads each
                                                    ' entry as a number; entries of zero or less are
                                                    ' ignored.
                                                    MokujiPageNo2 = 0
                                                    ' Example: PageKiroku(1) = 3, PageKiroku(5) = 5 and
                                                    ' PageKiroku(10) = 12, with every other entry 0,
                                                    ' give MokujiPageNo2 = 12. MokujiPageNo itself is
                                                    ' only read in this method, never assigned.
                                                    For Nnn_Moku = 1 To 30 Step 1
                                                        If Val(PageKiroku(Nnn_Moku)) > 0 And MokujiPageNo2 < Val(PageKiroku(Nnn_Moku)) Then
                                                            MokujiPageNo2 = Val(PageKiroku(Nnn_Moku))
                                                        End If
                                                    Next Nnn_Moku
                                                    ' If the value equals MokujiPageNo, the job ends
                                                    ' here. If it differs, INSATUNO moves on through the
                                                    ' unticked sections, and Case 20 draws the contents
                                                    ' page again with 目次作成.
                                                    If MokujiPageNo <> MokujiPageNo2 Then
                                                        ' A mismatch ends this sheet. The next call walks
                                                        ' the unticked Cases to Case 19, which compares
                                                        ' again and then passes to Case 20 for the redrawn
                                                        ' contents.
                                                        INSATUKURUKAESI = 1
                                                        INSATUNO = INSATUNO + 1
                                                        GoTo syuryo
                                                    Else
                                                        HDprint = 1
                                                        INSATUNO = 1
                                                        INSATUHOKO = 1
                                                        INSATUKURUKAESI = 1
                                                        MMkai = 1
                                                        SyuturyokuHoko = 1
                                                        YukaKukakuHoko = 1
                                                        PrintMaisu = 1
                                                        Pcount = 0
                                                        e.HasMorePages = False
                                                        PrintSetugoChk = 0
                                                        PageChk = False
                                                    End If
                                                Else
                                                    INSATUKURUKAESI = 1
                                                    INSATUNO = INSATUNO + 1
                                                    PageChk = False
                                                    GoTo syuryo
                                                End If
                                                ' Both job-ending outcomes reach this Exit Sub. The
                                                ' continuing outcomes have jumped to syuryo.
                                                Exit Sub
                                            End If
                                        ElseIf HokoChk = True Then
                                            ' X is done for this floor; the Y sheet for the same
                                            ' floor follows.
                                            HokoChk = False
                                            GoTo syuryo
                                        Else
                                            ' Y is done; move to the next floor, starting with X.
                                            HokoChk = True
                                            MMkai = MMkai + 1
                                            GoTo syuryo
                                        End If
                                    Else
                                        ' Any PageKento other than 1 ends the sheet after the
                                        ' table; the next call picks up from PageKento.
                                        GoTo syuryo
                                    End If
' The 偏心率 block alone, then the same floor and direction stepping as a PageKento 1 sheet.
FreePage:
                                    ヘッダー25作図(e.Graphics)
                                    ' HutatabiChk is set True on each 偏心率-only sheet, here and at
                                    ' FreePage2. This method never sets it back to False.
                                    HutatabiChk = True
                                    耐力要素凡例(e.Graphics)
                                    偏心率出力(e.Graphics)

                                    If HokoChk = False And MMkai = Kaidate + 1 Then
                                        If TairyokuKeisan = 3 Then
                                            MMkai = 1
                                            INSATUKURUKAESI = 2
                                            GoTo syuryo
                                        Else
                                            MMkai = 1

                                            If Check劣化度低減.Checked = False And Check必要保有耐力.Checked = False And Check注意事項.Checked = False And Check軸組Ｘ方向.Checked = False And Check軸組Ｙ方向.Checked = False And Check軸組斜め方向.Checked = False And CheckＮ値一覧.Checked = False And Check補足説明.Checked = False And Check目次印刷.Checked = False Then
                                                HDprint = 1
                                                INSATUNO = 1
                                                INSATUHOKO = 1
                                                INSATUKURUKAESI = 1
                                                MMkai = 1
                                                SyuturyokuHoko = 1
                                                YukaKukakuHoko = 1
                                                PrintMaisu = 1
                                                PageChk = False
                                                PrintSetugoChk = 0
                                                Pcount = 0
                                                e.HasMorePages = False
                                            ElseIf Check劣化度低減.Checked = False And Check必要保有耐力.Checked = False And Check注意事項.Checked = False And Check軸組Ｘ方向.Checked = False And Check軸組Ｙ方向.Checked = False And Check軸組斜め方向.Checked = False And CheckＮ値一覧.Checked = False And Check補足説明.Checked = False And Check目次印刷.Checked = True Then
                                                MokujiPageNo2 = 0
                                                For Nnn_Moku = 1 To 30 Step 1
                                                    If Val(PageKiroku(Nnn_Moku)) > 0 And MokujiPageNo2 < Val(PageKiroku(Nnn_Moku)) Then
                                                        MokujiPageNo2 = Val(PageKiroku(Nnn_Moku))
                                                    End If
                                                Next Nnn_Moku
                                                If MokujiPageNo <> MokujiPageNo2 Then
                                                    INSATUKURUKAESI = 1
                                                    INSATUNO = INSATUNO + 1
                                                    GoTo syuryo
                                                Else
                                                    HDprint = 1
                                                    INSATUNO = 1
                                                    INSATUHOKO = 1
                                                    INSATUKURUKAESI = 1
                                                    MMkai = 1
                                                    SyuturyokuHoko = 1
                                                    YukaKukakuHoko = 1
                                                    PrintMaisu = 1
                                                    Pcount = 0
                                                    e.HasMorePages = False
                                                    PrintSetugoChk = 0
                                                    PageChk = False
                                                End If
                                            Else
                                                INSATUKURUKAESI = 1
                                                INSATUNO = INSATUNO + 1
                                                PageChk = False
                                                GoTo syuryo
                                            End If
                                            Exit Sub
                                        End If
                                    Else
                                        If HokoChk = True Then
                                            HokoChk = False
                                            GoTo syuryo
                                        Else
                                            HokoChk = True
                                            MMkai = MMkai + 1
                                            GoTo syuryo
                                        End If
                                    End If

                                Case 2
                                    ' PPP is the larger of JusokuUXcount and JusokuDXcount plus
                                    ' the larger of JusokuLYcount and JusokuRYcount for this
                                    ' floor. Up to 36, X and Y share a sheet: 12 and 20 give 32
                                    ' and fit. With 20 and 20 (40), X and Y go on separate sheets,
                                    ' stepped by INSATUHOKO 1 then 2.
                                    If JusokuUXcount(MMkai) > JusokuDXcount(MMkai) Then
                                        PPP = JusokuUXcount(MMkai)
                                    Else
                                        PPP = JusokuDXcount(MMkai)
                                    End If
                                    If JusokuLYcount(MMkai) > JusokuRYcount(MMkai) Then
                                        PPP = PPP + JusokuLYcount(MMkai)
                                    Else
                                        PPP = PPP + JusokuRYcount(MMkai)
                                    End If
                                    If PPP <= 36 Then
                                        ヘッダー25作図(e.Graphics)
                                        充足率凡例(e.Graphics)
                                        充足率Ｘ方向出力(e.Graphics)
                                        充足率Ｙ方向出力(e.Graphics)
                                        If MMkai = Kaidate + 1 Then
                                            MMkai = 1
                                            If Check劣化度低減.Checked = False And Check必要保有耐力.Checked = False And Check注意事項.Checked = False And Check軸組Ｘ方向.Checked = False And Check軸組Ｙ方向.Checked = False And Check軸組斜め方向.Checked = False And CheckＮ値一覧.Checked = False And Check補足説明.Checked = False And Check目次印刷.Checked = False Then
                                                HDprint = 1
                                                INSATUNO = 1
                                                INSATUHOKO = 1
                                                INSATUKURUKAESI = 1
                                                MMkai = 1
                                                SyuturyokuHoko = 1
                                                YukaKukakuHoko = 1
                                                PrintMaisu = 1
                                                PageChk = False
                                                PrintSetugoChk = 0
                                                Pcount = 0
                                                e.HasMorePages = False
                                            ElseIf Check劣化度低減.Checked = False And Check必要保有耐力.Checked = False And Check注意事項.Checked = False And Check軸組Ｘ方向.Checked = False And Check軸組Ｙ方向.Checked = False And Check軸組斜め方向.Checked = False And CheckＮ値一覧.Checked = False And Check補足説明.Checked = False And Check目次印刷.Checked = True Then
                                                MokujiPageNo2 = 0
                                                For Nnn_Moku = 1 To 30 Step 1
                                                    If Val(PageKiroku(Nnn_Moku)) > 0 And MokujiPageNo2 < Val(PageKiroku(Nnn_Moku)) Then
                                                        MokujiPageNo2 = Val(PageKiroku(Nnn_Moku))
                                                    End If
                                                Next Nnn_Moku
                                                If MokujiPageNo <> MokujiPageNo2 Then
                                                    INSATUKURUKAESI = 1
                                                    INSATUNO = INSATUNO + 1
                                                    GoTo syuryo
                                                Else
                                                    HDprint = 1
                                                    INSATUNO = 1
                                                    INSATUHOKO = 1
                                                    INSATUKURUKAESI = 1
                                                    MMkai = 1
                                                    SyuturyokuHoko = 1
                                                    YukaKukakuHoko = 1
                                                    PrintMaisu = 1
                                                    Pcount = 0
                                                    e.HasMorePages = False
                                                    PrintSetugoChk = 0
                                                    PageChk = False
                                                End If
                                            Else
                                                INSATUKURUKAESI = 1
                                                INSATUNO = INSATUNO + 1
                                                PageChk = False
                                                GoTo syuryo
                                            End If
                                            Exit Sub
                                        Else
                                            ' Next floor: INSATUHOKO is still 1, because a shared
                                            ' X and Y sheet never changes it.
                                            MMkai = MMkai + 1
                                            GoTo syuryo
                                        End If
                                    ElseIf INSATUHOKO = 1 Then
                                        ヘッダー25作図(e.Graphics)
                                        充足率凡例(e.Graphics)
                                        充足率Ｘ方向出力(e.Graphics)
                                        ' The Y sheet for this floor follows.
                                        INSATUHOKO = 2
                                        GoTo syuryo
                                    Else
                                        ヘッダー25作図(e.Graphics)
                                        充足率凡例(e.Graphics)
                                        充足率Ｙ方向出力(e.Graphics)
                                        If MMkai = Kaidate + 1 Then
                                            MMkai = 1
                                            If Check劣化度低減.Checked = False And Check必要保有耐力.Checked = False And Check注意事項.Checked = False And Check軸組Ｘ方向.Checked = False And Check軸組Ｙ方向.Checked = False And Check軸組斜め方向.Checked = False And CheckＮ値一覧.Checked = False And Check補足説明.Checked = False And Check目次印刷.Checked = False Then
                                                HDprint = 1
                                                INSATUNO = 1
                                                INSATUHOKO = 1
                                                INSATUKURUKAESI = 1
                                                MMkai = 1
                                                SyuturyokuHoko = 1
                                                YukaKukakuHoko = 1
                                                PrintMaisu = 1
                                                PageChk = False
                                                PrintSetugoChk = 0
                                                Pcount = 0
                                                e.HasMorePages = False
                                            ElseIf Check劣化度低減.Checked = False And Check必要保有耐力.Checked = False And Check注意事項.Checked = False And Check軸組Ｘ方向.Checked = False And Check軸組Ｙ方向.Checked = False And Check軸組斜め方向.Checked = False And CheckＮ値一覧.Checked = False And Check補足説明.Checked = False And Check目次印刷.Checked = True Then
                                                MokujiPageNo2 = 0
                                                For Nnn_Moku = 1 To 30 Step 1
                                                    If Val(PageKiroku(Nnn_Moku)) > 0 And MokujiPageNo2 < Val(PageKiroku(Nnn_Moku)) Then
                                                        MokujiPageNo2 = Val(PageKiroku(Nnn_Moku))
                                                    End If
                                                Next Nnn_Moku
                                                If MokujiPageNo <> MokujiPageNo2 Then
                                                    INSATUKURUKAESI = 1
                                                    INSATUNO = INSATUNO + 1
                                                    GoTo syuryo
                                                Else
                                                    HDprint = 1
                                                    INSATUNO = 1
                                                    INSATUHOKO = 1
                                                    INSATUKURUKAESI = 1
                                                    MMkai = 1
                                                    SyuturyokuHoko = 1
                                                    YukaKukakuHoko = 1
                                                    PrintMaisu = 1
                                                    Pcount = 0
                                                    e.HasMorePages = False
                                                    PrintSetugoChk = 0
                                                    PageChk = False
                                                End If
                                            Else
                                                INSATUKURUKAESI = 1
                                                INSATUNO = INSATUNO + 1
                                                PageChk = False
                                                GoTo syuryo
                                            End If
                                            Exit Sub
                                        Else
                                            MMkai = MMkai + 1
                                            ' INSATUHOKO goes back to 1 so the next floor starts
                                            ' with its X sheet.
                                            INSATUHOKO = 1
                                            GoTo syuryo
                                        End If
                                    End If
                            End Select
                        ElseIf TaiShindan = 2 Then
                            ' Four sub-pages in order: the correction list (only with
                            ' KabeSujiHoseiChk), the 精密１ tables per floor and direction, the 精密２
                            ' tables with 偏心率精密出力, and the single 精密３ sheet.
                            If INSATUKURUKAESI = 1 Then
                                ' KabeSujiHoseiChk puts the correction list ahead of the 精密
                                ' tables.
                                If KabeSujiHoseiChk = True Then
                                    ' Pcount counts sheets of the correction list. It is raised
                                    ' before the test, so the first sheet is Pcount 1.
                                    Pcount = Pcount + 1
                                    ' Sheets needed = whole part of (count + 18) / 19; for example
                                    ' 45 entries give 3.32, so 3 sheets. Up to 19 entries always
                                    ' pass the test, and an empty list still prints one sheet.
                                    If ListBox4.Items.Count <= 19 OrElse Pcount <= Fix((ListBox4.Items.Count + 18) / 19) Then
                                        ヘッダー26作図(e.Graphics)
                                        ' The first correction-list sheet takes the section start
                                        ' for 耐力要素. Later list sheets find PageKiroku(10) already
                                        ' set.
                                        If KabeSujiHoseiChk = True AndAlso PageKiroku(10) = 0 Then
                                            PageKiroku(10) = PrintMaisu - 1
                                        End If
                                        筋かい面材高さ補正凡例(e.Graphics)
                                        補正壁一覧(e.Graphics)

                                        ' More sheets of the list remain, so the section stays on
                                        ' sub-page 1.
                                        If Pcount + 1 <= Fix((ListBox4.Items.Count + 18) / 19) Then
                                            ' Example: 45 entries need Fix(63 / 19) = 3 sheets.
                                            ' After sheets 1 and 2 the next count still fits, so
                                            ' the section stays on sub-page 1. After sheet 3, 4 is
                                            ' more than 3, and sub-page 2 follows.
                                            GoTo syuryo
                                        End If
                                        ' Pcount is not cleared when the list is done. It goes
                                        ' back to 0 only in the reset blocks.
                                        INSATUKURUKAESI = 2
                                        GoTo syuryo
                                    End If
                                Else
                                    ' No correction list: sub-page 2 draws on this same sheet
                                    ' through the If below.
                                    INSATUKURUKAESI = 2
                                End If
                            End If
                            ' A separate If rather than ElseIf, so a sub-page 1 that moved to 2
                            ' without drawing carries straight on in this call.
                            If INSATUKURUKAESI = 2 Then
                                If MMkai = 1 And KonKozoWarimasi = 1.2 Then
                                    MMkai = 2
                                End If
                                If PageChk <> True Then
                                    PageChk = True
                                    PageKento = 1
                                    HokoChk = True
                                End If
                                ' For 精密１, up to 67 per direction fits one sheet (1), and more
                                ' gives 2. A 2 left by the previous sheet becomes 3 and draws the
                                ' continuation without recomputing.
                                If PageKento = 2 Then
                                    PageKento = 3
                                    GoTo nyuryoku_page2
                                ElseIf HokoChk = True Then
                                    If KabeMaisuDataX(MMkai) <= 67 Then
                                        PageKento = 1
                                    Else
                                        PageKento = 2
                                    End If
                                Else

                                    If KabeMaisuDataY(MMkai) <= 67 Then
                                        PageKento = 1
                                    Else
                                        PageKento = 2
                                    End If
                                End If

nyuryoku_page2:
                                ヘッダー27作図(e.Graphics)
                                ' The section start is recorded here only when the correction list
                                ' did not print; otherwise its first sheet has it.
                                If KabeSujiHoseiChk = False AndAlso PageKiroku(10) = 0 Then
                                    PageKiroku(10) = PrintMaisu - 1
                                End If
                                耐力要素凡例(e.Graphics)
                                耐力要素精密１(e.Graphics)

                                If PageKento = 1 Then

                                    '平面図階数判断
                                    If HokoChk = False And MMkai = Kaidate + 1 Then
                                        ' PageChk is cleared so sub-page 3 runs the setup again
                                        ' with HokoChk True and PageKento 1, and MMkai starts
                                        ' again at floor 1.
                                        PageChk = False
                                        MMkai = 1
                                        INSATUKURUKAESI = 3
                                        GoTo syuryo
                                    Else
                                        If HokoChk = True Then
                                            ' X is done on this floor, so the Y sheet of the same
                                            ' floor follows, as in the TaiShindan 1 tables.
                                            HokoChk = False
                                            GoTo syuryo
                                        Else
                                            HokoChk = True
                                            MMkai = MMkai + 1
                                            GoTo syuryo
                                        End If
                                    End If
                                Else
                                    GoTo syuryo
                                End If
                            ElseIf INSATUKURUKAESI = 3 Then
                                If MMkai = 1 And KonKozoWarimasi = 1.2 Then
                                    MMkai = 2
                                End If
                                If PageChk <> True Then
                                    PageChk = True
                                    PageKento = 1
                                    HokoChk = True
                                End If
                                ' Same paging as sub-page 1 under TaiShindan 1. A 2 puts 偏心率精密出力
                                ' on its own sheet at FreePage2; a 3 becomes 4 and redraws the
                                ' table sheet.
                                If PageKento = 2 Then
                                    PageKento = 1
                                    GoTo FreePage2
                                ElseIf PageKento = 3 Then
                                    PageKento = 4
                                    GoTo nyuryoku_page3
                                End If
                                ' For 精密２, X allows up to 50 for one sheet and Y up to 49. Beyond
                                ' that, up to 67 puts 偏心率精密出力 on the next sheet (2), and more than
                                ' 67 gives 3.
                                If HokoChk = True Then
                                    If KabeMaisuDataX(MMkai) <= 50 Then
                                        PageKento = 1
                                    ElseIf KabeMaisuDataX(MMkai) <= 67 Then
                                        PageKento = 2
                                    Else
                                        PageKento = 3
                                    End If

                                Else
                                    ' Example: 50 entries give PageKento 1 for X but 2 for Y,
                                    ' because Y shares a sheet only up to 49.
                                    If KabeMaisuDataY(MMkai) <= 49 Then
                                        PageKento = 1
                                    ElseIf KabeMaisuDataY(MMkai) <= 67 Then
                                        PageKento = 2
                                    Else
                                        PageKento = 3

                                    End If
                                End If

nyuryoku_page3:
                                ヘッダー28作図(e.Graphics)
                                耐力要素凡例(e.Graphics)
                                耐力要素精密２(e.Graphics)

                                ' PageKento 1: the table and 偏心率精密出力 share this sheet.
                                If PageKento = 1 Then
                                    偏心率精密出力(e.Graphics)

                                    '平面図階数判断
                                    If HokoChk = False And MMkai = Kaidate + 1 Then
                                        PageChk = False
                                        MMkai = 1
                                        ' Sub-page 4 follows on a new sheet with MMkai 1. It is a
                                        ' single sheet with no floor loop.
                                        INSATUKURUKAESI = 4
                                        GoTo syuryo
                                    Else
                                        If HokoChk = True Then
                                            HokoChk = False
                                            GoTo syuryo
                                        Else
                                            HokoChk = True
                                            MMkai = MMkai + 1
                                            GoTo syuryo
                                        End If
                                    End If
                                Else
                                    GoTo syuryo
                                End If
FreePage2:
                                ヘッダー29作図(e.Graphics)
                                HutatabiChk = True
                                耐力要素凡例(e.Graphics)
                                偏心率精密出力(e.Graphics)

                                '平面図階数判断
                                If HokoChk = False And MMkai = Kaidate + 1 Then
                                    PageChk = False
                                    MMkai = 1
                                    INSATUKURUKAESI = 4
                                    GoTo syuryo
                                Else
                                    If HokoChk = True Then
                                        HokoChk = False
                                        GoTo syuryo
                                    Else
                                        HokoChk = True
                                        MMkai = MMkai + 1
                                        GoTo syuryo
                                    End If
                                End If
                            ElseIf INSATUKURUKAESI = 4 Then
                                ヘッダー30作図(e.Graphics)
                                耐力要素精密３(e.Graphics)

                                ' Sub-page 4 is a single sheet and the last of the section, so it
                                ' runs the end test.
                                If Check劣化度低減.Checked = False And Check必要保有耐力.Checked = False And Check注意事項.Checked = False And Check軸組Ｘ方向.Checked = False And Check軸組Ｙ方向.Checked = False And Check軸組斜め方向.Checked = False And CheckＮ値一覧.Checked = False And Check補足説明.Checked = False And Check目次印刷.Checked = False Then
                                    HDprint = 1
                                    INSATUNO = 1
                                    INSATUHOKO = 1
                                    INSATUKURUKAESI = 1
                                    MMkai = 1
                                    SyuturyokuHoko = 1
                                    YukaKukakuHoko = 1
                                    PrintMaisu = 1
                                    PageChk = False
                                    PrintSetugoChk = 0
                                    Pcount = 0
                                    e.HasMorePages = False
                                ElseIf Check劣化度低減.Checked = False And Check必要保有耐力.Checked = False And Check注意事項.Checked = False And Check軸組Ｘ方向.Checked = False And Check軸組Ｙ方向.Checked = False And Check軸組斜め方向.Checked = False And CheckＮ値一覧.Checked = False And Check補足説明.Checked = False And Check目次印刷.Checked = True Then
                                    MokujiPageNo2 = 0
                                    For Nnn_Moku = 1 To 30 Step 1
                                        If Val(PageKiroku(Nnn_Moku)) > 0 And MokujiPageNo2 < Val(PageKiroku(Nnn_Moku)) Then
                                            MokujiPageNo2 = Val(PageKiroku(Nnn_Moku))
                                        End If
                                    Next Nnn_Moku
                                    If MokujiPageNo <> MokujiPageNo2 Then
                                        INSATUKURUKAESI = 1
                                        INSATUNO = INSATUNO + 1
                                        GoTo syuryo
                                    Else
                                        HDprint = 1
                                        INSATUNO = 1
                                        INSATUHOKO = 1
                                        INSATUKURUKAESI = 1
                                        MMkai = 1
                                        SyuturyokuHoko = 1
                                        YukaKukakuHoko = 1
                                        PrintMaisu = 1
                                        Pcount = 0
                                        e.HasMorePages = False
                                        PrintSetugoChk = 0
                                        PageChk = False
                                    End If
                                Else
                                    INSATUKURUKAESI = 1
                                    INSATUNO = INSATUNO + 1
                                    PageChk = False
                                    GoTo syuryo
                                End If
                                Exit Sub
                            End If
                        End If
                    Else
                        INSATUNO = INSATUNO + 1
                        ' PageChk is cleared when 耐力要素 is skipped as well, so Case 18's
                        ' recalculation test can see False.
                        PageChk = False
                    End If
                ' A single sheet that records PageKiroku(11). None of this Case's endings touches
                ' PageChk.
                Case 12
                    ''劣化度低減出力
                    If Check劣化度低減.Checked = True Then

                        ヘッダー31作図(e.Graphics)
                        If PageKiroku(11) = 0 Then
                            PageKiroku(11) = PrintMaisu - 1
                        End If
                        劣化低減出力(e.Graphics)
                        If Check必要保有耐力.Checked = False And Check注意事項.Checked = False And Check軸組Ｘ方向.Checked = False And Check軸組Ｙ方向.Checked = False And Check軸組斜め方向.Checked = False And CheckＮ値一覧.Checked = False And Check補足説明.Checked = False And Check目次印刷.Checked = False Then
                            HDprint = 1
                            INSATUNO = 1
                            INSATUHOKO = 1
                            INSATUKURUKAESI = 1
                            MMkai = 1
                            SyuturyokuHoko = 1
                            YukaKukakuHoko = 1
                            PrintMaisu = 1
                            PrintSetugoChk = 0
                            Pcount = 0
                            e.HasMorePages = False
                        ElseIf Check必要保有耐力.Checked = False And Check注意事項.Checked = False And Check軸組Ｘ方向.Checked = False And Check軸組Ｙ方向.Checked = False And Check軸組斜め方向.Checked = False And CheckＮ値一覧.Checked = False And Check補足説明.Checked = False And Check目次印刷.Checked = True Then
                            MokujiPageNo2 = 0
                            For Nnn_Moku = 1 To 30 Step 1
                                If Val(PageKiroku(Nnn_Moku)) > 0 And MokujiPageNo2 < Val(PageKiroku(Nnn_Moku)) Then
                                    MokujiPageNo2 = Val(PageKiroku(Nnn_Moku))
                                End If
                            Next Nnn_Moku
                            If MokujiPageNo <> MokujiPageNo2 Then
                                INSATUKURUKAESI = 1
                                INSATUNO = INSATUNO + 1
                                GoTo syuryo
                            Else
                                HDprint = 1
                                INSATUNO = 1
                                INSATUHOKO = 1
                                INSATUKURUKAESI = 1
                                MMkai = 1
                                SyuturyokuHoko = 1
                                YukaKukakuHoko = 1
                                PrintMaisu = 1
                                Pcount = 0
                                e.HasMorePages = False
                                PrintSetugoChk = 0
                            End If
                        Else
                            INSATUKURUKAESI = 1
                            INSATUNO = INSATUNO + 1
                            GoTo syuryo
                        End If
                        Exit Sub

                    Else
                        INSATUNO = INSATUNO + 1
                    End If
                ' TaiShindan 1 gives one sheet. TaiShindan 2 gives two sheets when TairyokuKeisan
                ' is 1, and one sheet when it is 2.
                Case 13
                    ''必要保有耐力算定
                    If Check必要保有耐力.Checked = True Then
                        If TaiShindan = 1 Then

                            ヘッダー32作図(e.Graphics)
                            If PageKiroku(12) = 0 Then
                                PageKiroku(12) = PrintMaisu - 1
                            End If
                            必要保有耐力出力１(e.Graphics)
                            If Check注意事項.Checked = False And Check軸組Ｘ方向.Checked = False And Check軸組Ｙ方向.Checked = False And Check軸組斜め方向.Checked = False And CheckＮ値一覧.Checked = False And Check補足説明.Checked = False And Check目次印刷.Checked = False Then
                                HDprint = 1
                                INSATUNO = 1
                                INSATUHOKO = 1
                                INSATUKURUKAESI = 1
                                MMkai = 1
                                SyuturyokuHoko = 1
                                YukaKukakuHoko = 1
                                PrintMaisu = 1
                                PrintSetugoChk = 0
                                Pcount = 0
                                e.HasMorePages = False
                            ElseIf Check注意事項.Checked = False And Check軸組Ｘ方向.Checked = False And Check軸組Ｙ方向.Checked = False And Check軸組斜め方向.Checked = False And CheckＮ値一覧.Checked = False And Check補足説明.Checked = False And Check目次印刷.Checked = True Then
                                MokujiPageNo2 = 0
                                For Nnn_Moku = 1 To 30 Step 1
                                    If Val(PageKiroku(Nnn_Moku)) > 0 And MokujiPageNo2 < Val(PageKiroku(Nnn_Moku)) Then
                                        MokujiPageNo2 = Val(PageKiroku(Nnn_Moku))
                                    End If
                                Next Nnn_Moku
                                If MokujiPageNo <> MokujiPageNo2 Then
                                    INSATUKURUKAESI = 1
                                    INSATUNO = INSATUNO + 1
                                    GoTo syuryo
                                Else
                                    HDprint = 1
                                    INSATUNO = 1
                                    INSATUHOKO = 1
                                    INSATUKURUKAESI = 1
                                    MMkai = 1
                                    SyuturyokuHoko = 1
                                    YukaKukakuHoko = 1
                                    PrintMaisu = 1
                                    Pcount = 0
                                    e.HasMorePages = False
                                    PrintSetugoChk = 0
                                End If
                            Else
                                INSATUKURUKAESI = 1
                                INSATUNO = INSATUNO + 1
                                GoTo syuryo
                            End If
                            Exit Sub
                        ElseIf TaiShindan = 2 Then

                            If TairyokuKeisan = 1 Then
                                If INSATUKURUKAESI = 1 Then
                                    ヘッダー33作図(e.Graphics)
                                    If PageKiroku(12) = 0 Then
                                        PageKiroku(12) = PrintMaisu - 1
                                    End If
                                    必要保有耐力出力２(e.Graphics)
                                    ' The second sheet of the pair follows; only that sheet runs
                                    ' the end test.
                                    INSATUKURUKAESI = 2
                                    GoTo syuryo
                                ElseIf INSATUKURUKAESI = 2 Then
                                    ヘッダー34作図(e.Graphics)
                                    必要保有耐力出力３(e.Graphics)
                                    If Check注意事項.Checked = False And Check軸組Ｘ方向.Checked = False And Check軸組Ｙ方向.Checked = False And Check軸組斜め方向.Checked = False And CheckＮ値一覧.Checked = False And Check補足説明.Checked = False And Check目次印刷.Checked = False Then
                                        HDprint = 1
                                        INSATUNO = 1
                                        INSATUHOKO = 1
                                        INSATUKURUKAESI = 1
                                        MMkai = 1
                                        SyuturyokuHoko = 1
                                        YukaKukakuHoko = 1
                                        PrintMaisu = 1
                                        PrintSetugoChk = 0
                                        Pcount = 0
                                        e.HasMorePages = False
                                    ElseIf Check注意事項.Checked = False And Check軸組Ｘ方向.Checked = False And Check軸組Ｙ方向.Checked = False And Check軸組斜め方向.Checked = False And CheckＮ値一覧.Checked = False And Check補足説明.Checked = False And Check目次印刷.Checked = True Then
                                        MokujiPageNo2 = 0
                                        For Nnn_Moku = 1 To 30 Step 1
                                            If Val(PageKiroku(Nnn_Moku)) > 0 And MokujiPageNo2 < Val(PageKiroku(Nnn_Moku)) Then
                                                MokujiPageNo2 = Val(PageKiroku(Nnn_Moku))
                                            End If
                                        Next Nnn_Moku
                                        If MokujiPageNo <> MokujiPageNo2 Then
                                            INSATUKURUKAESI = 1
                                            INSATUNO = INSATUNO + 1
                                            GoTo syuryo
                                        Else
                                            HDprint = 1
                                            INSATUNO = 1
                                            INSATUHOKO = 1
                                            INSATUKURUKAESI = 1
                                            MMkai = 1
                                            SyuturyokuHoko = 1
                                            YukaKukakuHoko = 1
                                            PrintMaisu = 1
                                            Pcount = 0
                                            e.HasMorePages = False
                                            PrintSetugoChk = 0
                                        End If
                                    Else
                                        INSATUKURUKAESI = 1
                                        INSATUNO = INSATUNO + 1
                                        GoTo syuryo
                                    End If
                                    Exit Sub
                                End If
                            ElseIf TairyokuKeisan = 2 Then
                                ヘッダー35作図(e.Graphics)
                                If PageKiroku(12) = 0 Then
                                    PageKiroku(12) = PrintMaisu - 1
                                End If
                                必要保有耐力出力４(e.Graphics)
                                If Check注意事項.Checked = False And Check軸組Ｘ方向.Checked = False And Check軸組Ｙ方向.Checked = False And Check軸組斜め方向.Checked = False And CheckＮ値一覧.Checked = False And Check補足説明.Checked = False And Check目次印刷.Checked = False Then
                                    HDprint = 1
                                    INSATUNO = 1
                                    INSATUHOKO = 1
                                    INSATUKURUKAESI = 1
                                    MMkai = 1
                                    SyuturyokuHoko = 1
                                    YukaKukakuHoko = 1
                                    PrintMaisu = 1
                                    PrintSetugoChk = 0
                                    Pcount = 0
                                    e.HasMorePages = False
                                ElseIf Check注意事項.Checked = False And Check軸組Ｘ方向.Checked = False And Check軸組Ｙ方向.Checked = False And Check軸組斜め方向.Checked = False And CheckＮ値一覧.Checked = False And Check補足説明.Checked = False And Check目次印刷.Checked = True Then
                                    MokujiPageNo2 = 0
                                    For Nnn_Moku = 1 To 30 Step 1
                                        If Val(PageKiroku(Nnn_Moku)) > 0 And MokujiPageNo2 < Val(PageKiroku(Nnn_Moku)) Then
                                            MokujiPageNo2 = Val(PageKiroku(Nnn_Moku))
                                        End If
                                    Next Nnn_Moku
                                    If MokujiPageNo <> MokujiPageNo2 Then
                                        INSATUKURUKAESI = 1
                                        INSATUNO = INSATUNO + 1
                                        GoTo syuryo
                                    Else
                                        HDprint = 1
                                        INSATUNO = 1
                                        INSATUHOKO = 1
                                        INSATUKURUKAESI = 1
                                        MMkai = 1
                                        SyuturyokuHoko = 1
                                        YukaKukakuHoko = 1
                                        PrintMaisu = 1
                                        Pcount = 0
                                        e.HasMorePages = False
                                        PrintSetugoChk = 0
                                    End If
                                Else
                                    INSATUKURUKAESI = 1
                                    INSATUNO = INSATUNO + 1
                                    GoTo syuryo
                                End If
                                Exit Sub
                            End If
                        End If
                    Else
                        INSATUNO = INSATUNO + 1
                    End If
                ' 注意事項 is one sheet. Its end test starts the list of later sections at the frame
                ' sections, Cases 15 to 17.
                Case 14
                    ''注意事項
                    If Check注意事項.Checked = True Then

                        ヘッダー36作図(e.Graphics)
                        If PageKiroku(13) = 0 Then
                            PageKiroku(13) = PrintMaisu - 1
                        End If
                        注意事項出力(e.Graphics)
                        If Check軸組Ｘ方向.Checked = False And Check軸組Ｙ方向.Checked = False And Check軸組斜め方向.Checked = False And CheckＮ値一覧.Checked = False And Check補足説明.Checked = False And Check目次印刷.Checked = False Then
                            HDprint = 1
                            INSATUNO = 1
                            INSATUHOKO = 1
                            INSATUKURUKAESI = 1
                            MMkai = 1
                            SyuturyokuHoko = 1
                            YukaKukakuHoko = 1
                            PrintMaisu = 1
                            PrintSetugoChk = 0
                            Pcount = 0
                            e.HasMorePages = False
                        ElseIf Check軸組Ｘ方向.Checked = False And Check軸組Ｙ方向.Checked = False And Check軸組斜め方向.Checked = False And CheckＮ値一覧.Checked = False And Check補足説明.Checked = False And Check目次印刷.Checked = True Then
                            MokujiPageNo2 = 0
                            For Nnn_Moku = 1 To 30 Step 1
                                If Val(PageKiroku(Nnn_Moku)) > 0 And MokujiPageNo2 < Val(PageKiroku(Nnn_Moku)) Then
                                    MokujiPageNo2 = Val(PageKiroku(Nnn_Moku))
                                End If
                            Next Nnn_Moku
                            If MokujiPageNo <> MokujiPageNo2 Then
                                INSATUKURUKAESI = 1
                                INSATUNO = INSATUNO + 1
                                GoTo syuryo
                            Else
                                HDprint = 1
                                INSATUNO = 1
                                INSATUHOKO = 1
                                INSATUKURUKAESI = 1
                                MMkai = 1
                                SyuturyokuHoko = 1
                                YukaKukakuHoko = 1
                                PrintMaisu = 1
                                Pcount = 0
                                e.HasMorePages = False
                                PrintSetugoChk = 0
                            End If
                        Else
                            INSATUKURUKAESI = 1
                            INSATUNO = INSATUNO + 1
                            GoTo syuryo
                        End If
                        Exit Sub
                    Else
                        INSATUNO = INSATUNO + 1
                    End If
                ' X frames are drawn one per Y line. YTori holds the line being drawn, moves
                ' forward only through the search inside the Do, and is reset once the section
                ' hands on or the job ends.
                Case 15
                    ''軸組図Ｘ方向
                    If Check軸組Ｘ方向.Checked = True Then

                        ヘッダー37作図(e.Graphics)
                        ' Only the first X frame sheet writes PageKiroku(14). Continuation sheets
                        ' and later frame sheets pass here with it already set.
                        If PageKiroku(14) = 0 Then
                            PageKiroku(14) = PrintMaisu - 1
                        End If
                        ' One pass of this loop draws one frame. With SmollPrint 1 it runs twice,
                        ' putting two frames on a sheet.
                        Do
                            ' JikuHyoji is set on every pass before the drawing calls: 1 here, 2
                            ' in Case 16 and 3 in Case 17.
                            JikuHyoji = 1
                            軸組図グリッド作図(e.Graphics)
                            軸組図梁桁表示(e.Graphics)
                            軸組図Ｘ方向柱壁表示(e.Graphics)
                            ' KenkokuSetugoCount is read right after these two calls for the frame
                            ' just drawn.
                            SetugouKeisan()
                            ' SetugouKeisan2 only calls SetugoKeisanAll, so both joint
                            ' calculations run on every pass, including continuation sheets of a
                            ' long list.
                            SetugouKeisan2()
                            ' The joint list holds up to 25 entries per sheet and at most two
                            ' sheets per frame. Fewer than 26 entries go on one sheet with start
                            ' 0. From 26 on the first pass, the first 25 print now (count 25,
                            ' start 0) and PrintSetugoChk = 1 marks a continuation. On that
                            ' continuation, 26 to 50 print from start 25 with the full count; for
                            ' example 38 entries give 25, then 13. A count over 50 matches none of
                            ' these branches.
                            PrintSetugo = CInt(KenkokuSetugoCount)
                            If PrintSetugo < 26 And PrintSetugoChk = 0 Then
                                KenkokuSetugoCount = PrintSetugo
                                PrintSetugoKaisi = 0
                                ' PrinterEndChk True means this frame's list ends on this sheet,
                                ' so the next frame line is looked up below.
                                PrinterEndChk = True
                            ElseIf PrintSetugo >= 26 And PrintSetugoChk = 0 Then
                                ' KenkokuSetugoCount is capped at 25, so this sheet holds the
                                ' first 25 entries. PrinterEndChk is not set here, and
                                ' PrintSetugoChk 1 carries the rest over to the next sheet.
                                KenkokuSetugoCount = 25
                                PrintSetugoKaisi = 0
                                PrintSetugoChk = 1
                            ElseIf PrintSetugo >= 26 And PrintSetugo < 51 And PrintSetugoChk = 1 Then
                                KenkokuSetugoCount = PrintSetugo
                                PrintSetugoKaisi = 25
                                PrinterEndChk = True
                            End If


                            軸組接合計算印刷１(e.Graphics)
                            ' With JikuHyoji 1, equal XWidth2(0) and XWidth2(1) and HariXWidth2 =
                            ' 0, 軸組接合計算印刷２ is not drawn, and the end handling is reached by
                            ' jumping into the Else.
                            If JikuHyoji = 1 And XWidth2(0) = XWidth2(1) And HariXWidth2 = 0 Then
                                If PrinterEndChk Then GoTo EndChk_Hantei2
                            Else
                                軸組接合計算印刷２(e.Graphics)
                                If PrinterEndChk = True Then
EndChk_Hantei2:
                                    ' A nonzero P2T ends the X frames after this one.
                                    If P2T <> 0 Then
                                        MMkai = 1
                                        Exit Do
                                    End If
                                    ' Looks for the nearest Y line above YTori. For offsets 1 to
                                    ' YSinCount - YTori, it takes the first SinData row with
                                    ' column 0 = 2, column 7 = 2 and column 9 equal to YTori +
                                    ' offset. Offsets with no such row are passed over.
                                    If JikuHyoji = 1 And YTori < YSinCount Then
                                        For MMM = 1 To YSinCount - YTori
                                            For MM = 1 To SinCount
                                                If SinData(MM, 0) = 2 And SinData(MM, 7) = 2 And YTori + MMM = SinData(MM, 9) Then
                                                    YTori = SinData(MM, 9)
                                                    ' PrintSetugoChk and PrinterEndChk are cleared so
                                                    ' that the new line's list starts again with its
                                                    ' first 25 entries.
                                                    PrintSetugoChk = 0
                                                    PrinterEndChk = False
                                                    ' Within Cases 15 to 17, MMkai = 2 means another
                                                    ' frame sheet follows in the same section. It goes
                                                    ' back to 1 before the section hands on, so
                                                    ' floor-based sections still start at floor 1.
                                                    MMkai = 2
                                                    ' The jump skips the MMkai = 1 and Exit Do below and
                                                    ' goes straight to the checks that end or continue
                                                    ' the sheet.
                                                    GoTo PageNumberAdd
                                                End If

                                            Next
                                        Next
                                    End If
                                    ' No further line is found, so the X frames are done.
                                    MMkai = 1
                                    Exit Do
                                End If
                            End If
PageNumberAdd:
                            ' With SmollPrint 0, this is the first 25 entries of a longer list:
                            ' the sheet ends now. YTori is unchanged, so the next call draws the
                            ' same frame with the rest of its list.
                            If SmollPrint = 0 And PrintSetugoChk = 1 Then
                                e.HasMorePages = True
                                Exit Sub
                            ElseIf SmollPrint = 1 Then
                                ' With SmollPrint 1, the first pass sets SyuturyokuHoko to 2 and
                                ' loops, so a second frame is drawn on the same sheet. The second
                                ' pass sets it back to 1 and leaves.
                                If SyuturyokuHoko = 2 Then
                                    SyuturyokuHoko = 1
                                    Exit Do
                                ElseIf SyuturyokuHoko = 1 Then
                                    SyuturyokuHoko = 2
                                Else
                                    ' A SyuturyokuHoko other than 1 or 2 leaves after a single
                                    ' frame.
                                    Exit Do
                                End If
                            Else
                                Exit Do
                            End If

                        Loop
                        ' Leaves before the YTori reset below, so the next call starts from the
                        ' line just found.
                        If MMkai = 2 Then
                            e.HasMorePages = True
                            Exit Sub
                        End If
                        ' From Case 15 on, a continuing section sets HasMorePages True and leaves
                        ' by Exit Sub instead of GoTo syuryo. The line reset after this If
                        ' therefore runs on every way out of the section.
                        If Check軸組Ｙ方向.Checked = False And Check軸組斜め方向.Checked = False And CheckＮ値一覧.Checked = False And Check補足説明.Checked = False And Check目次印刷.Checked = False Then
                            HDprint = 1
                            INSATUNO = 1
                            INSATUHOKO = 1
                            INSATUKURUKAESI = 1
                            MMkai = 1
                            SyuturyokuHoko = 1
                            YukaKukakuHoko = 1
                            PrintMaisu = 1
                            PrintSetugoChk = 0
                            Pcount = 0
                            e.HasMorePages = False
                        ElseIf Check軸組Ｙ方向.Checked = False And Check軸組斜め方向.Checked = False And CheckＮ値一覧.Checked = False And Check補足説明.Checked = False And Check目次印刷.Checked = True Then
                            MokujiPageNo2 = 0
                            For Nnn_Moku = 1 To 30 Step 1
                                If Val(PageKiroku(Nnn_Moku)) > 0 And MokujiPageNo2 < Val(PageKiroku(Nnn_Moku)) Then
                                    MokujiPageNo2 = Val(PageKiroku(Nnn_Moku))
                                End If
                            Next Nnn_Moku
                            If MokujiPageNo <> MokujiPageNo2 Then
                                INSATUKURUKAESI = 1
                                INSATUNO = INSATUNO + 1
                                ' Only the contents check remains and the numbers differ: go on
                                ' toward Case 20 on a new sheet.
                                e.HasMorePages = True
                            Else
                                HDprint = 1
                                INSATUNO = 1
                                INSATUHOKO = 1
                                INSATUKURUKAESI = 1
                                MMkai = 1
                                SyuturyokuHoko = 1
                                YukaKukakuHoko = 1
                                PrintMaisu = 1
                                PrintSetugoChk = 0
                                Pcount = 0
                                e.HasMorePages = False
                            End If
                        Else
                            ' SyuturyokuHoko and MMkai go back to 1 before the next section.
                            SyuturyokuHoko = 1
                            INSATUNO = INSATUNO + 1
                            MMkai = 1
                            e.HasMorePages = True
                        End If

                        ' YTori goes back to the lowest column-9 value among SinData rows with
                        ' column 0 = 2 and column 7 = 2, so the next run of X frames starts at the
                        ' first such line. With no such row it stays 0.
                        YTori = 0
                        For MM = 1 To SinCount
                            If SinData(MM, 0) = 2 And SinData(MM, 7) = 2 Then
                                If YTori = 0 Then
                                    YTori = SinData(MM, 9)
                                Else
                                    If YTori > SinData(MM, 9) Then
                                        YTori = SinData(MM, 9)
                                    End If

                                End If

                            End If

                        Next
                        ' Every branch above has set HasMorePages, so this exit ends the sheet.
                        Exit Sub

                    Else
                        INSATUNO = INSATUNO + 1
                    End If
                Case 16
                    ''軸組図Ｙ方向

                    If Check軸組Ｙ方向.Checked = True Then

                        ヘッダー38作図(e.Graphics)
                        If PageKiroku(15) = 0 Then
                            ' As with the X frames, only the first Y frame sheet writes the
                            ' section start.
                            PageKiroku(15) = PrintMaisu - 1
                        End If
                        ' Mirror of Case 15 for the Y frames: JikuHyoji 2, XTori and XSinCount,
                        ' SinData column 0 = 1, YWidth2 and HariYWidth2.
                        Do
                            JikuHyoji = 2
                            軸組図グリッド作図(e.Graphics)
                            軸組図梁桁表示(e.Graphics)
                            軸組図Ｙ方向柱壁表示(e.Graphics)
                            SetugouKeisan()
                            SetugouKeisan2()
                            PrintSetugo = CInt(KenkokuSetugoCount)
                            If PrintSetugo < 26 And PrintSetugoChk = 0 Then
                                KenkokuSetugoCount = PrintSetugo
                                PrintSetugoKaisi = 0
                                PrinterEndChk = True
                            ElseIf PrintSetugo >= 26 And PrintSetugoChk = 0 Then
                                KenkokuSetugoCount = 25
                                PrintSetugoKaisi = 0
                                PrintSetugoChk = 1
                            ElseIf PrintSetugo >= 26 And PrintSetugo < 51 And PrintSetugoChk = 1 Then
                                KenkokuSetugoCount = PrintSetugo
                                PrintSetugoKaisi = 25
                                PrinterEndChk = True
                            End If

                            軸組接合計算印刷１(e.Graphics)
                            If JikuHyoji = 2 And YWidth2(0) = YWidth2(1) And HariYWidth2 = 0 Then
                                If PrinterEndChk Then GoTo EndChk_Hantei3
                            Else
                                軸組接合計算印刷２(e.Graphics)
                                If PrinterEndChk = True Then
EndChk_Hantei3:
                                    If P2T <> 0 Then
                                        MMkai = 1
                                        Exit Do
                                    End If
                                    ' Looks for the nearest X line above XTori, using SinData rows
                                    ' with column 0 = 1 and column 7 = 2.
                                    If JikuHyoji = 2 And XTori < XSinCount Then
                                        For MMM = 1 To XSinCount - XTori
                                            For MM = 1 To SinCount
                                                If SinData(MM, 0) = 1 And SinData(MM, 7) = 2 And XTori + MMM = SinData(MM, 9) Then
                                                    XTori = SinData(MM, 9)
                                                    PrintSetugoChk = 0
                                                    PrinterEndChk = False
                                                    MMkai = 2
                                                    GoTo PageNumberAdd3
                                                End If

                                            Next
                                        Next
                                    End If
                                    MMkai = 1
                                    Exit Do
                                End If
                            End If
PageNumberAdd3:
                            ' As in Case 15, an unfinished list with SmollPrint 0 leaves here with
                            ' XTori unchanged, so the next call redraws the same Y frame with the
                            ' rest of its list.
                            If SmollPrint = 0 And PrintSetugoChk = 1 Then
                                e.HasMorePages = True
                                Exit Sub
                            ElseIf SmollPrint = 1 Then
                                If SyuturyokuHoko = 2 Then
                                    SyuturyokuHoko = 1
                                    Exit Do
                                ElseIf SyuturyokuHoko = 1 Then
                                    SyuturyokuHoko = 2
                                Else
                                    Exit Do
                                End If
                            Else
                                Exit Do
                            End If

                        Loop
                        ' Leaves before the XTori reset below, so the next call starts from the
                        ' line just found.
                        If MMkai = 2 Then
                            e.HasMorePages = True
                            Exit Sub
                        End If
                        If Check軸組斜め方向.Checked = False And CheckＮ値一覧.Checked = False And Check補足説明.Checked = False And Check目次印刷.Checked = False Then
                            HDprint = 1
                            INSATUNO = 1
                            INSATUHOKO = 1
                            INSATUKURUKAESI = 1
                            MMkai = 1
                            SyuturyokuHoko = 1
                            YukaKukakuHoko = 1
                            PrintMaisu = 1
                            PrintSetugoChk = 0
                            Pcount = 0
                            e.HasMorePages = False
                        ElseIf Check軸組斜め方向.Checked = False And CheckＮ値一覧.Checked = False And Check補足説明.Checked = False And Check目次印刷.Checked = True Then
                            MokujiPageNo2 = 0
                            For Nnn_Moku = 1 To 30 Step 1
                                If Val(PageKiroku(Nnn_Moku)) > 0 And MokujiPageNo2 < Val(PageKiroku(Nnn_Moku)) Then
                                    MokujiPageNo2 = Val(PageKiroku(Nnn_Moku))
                                End If
                            Next Nnn_Moku
                            If MokujiPageNo <> MokujiPageNo2 Then
                                INSATUKURUKAESI = 1
                                INSATUNO = INSATUNO + 1
                                e.HasMorePages = True
                            Else
                                HDprint = 1
                                INSATUNO = 1
                                INSATUHOKO = 1
                                INSATUKURUKAESI = 1
                                MMkai = 1
                                SyuturyokuHoko = 1
                                YukaKukakuHoko = 1
                                PrintMaisu = 1
                                PrintSetugoChk = 0
                                Pcount = 0
                                e.HasMorePages = False
                            End If
                        Else
                            SyuturyokuHoko = 1
                            INSATUNO = INSATUNO + 1
                            MMkai = 1
                            e.HasMorePages = True
                        End If

                        ' XTori goes back to the lowest column-9 value among SinData rows with
                        ' column 0 = 1 and column 7 = 2; with no such row it stays 0.
                        XTori = 0
                        For MM = 1 To SinCount
                            If SinData(MM, 0) = 1 And SinData(MM, 7) = 2 Then
                                If XTori = 0 Then
                                    XTori = SinData(MM, 9)
                                Else
                                    If XTori > SinData(MM, 9) Then
                                        XTori = SinData(MM, 9)
                                    End If

                                End If

                            End If

                        Next
                        Exit Sub

                    Else
                        INSATUNO = INSATUNO + 1
                    End If
                Case 17
                    If Check軸組斜め方向.Checked = True Then
                        ' Sub-page 1 is a plan sheet of the diagonal axes. Later sheets draw one
                        ' diagonal frame each, stepping NTori up to NanameSinCount.
                        If INSATUKURUKAESI = 1 Then
                            ヘッダー39作図(e.Graphics)
                            If PageKiroku(16) = 0 Then
                                PageKiroku(16) = PrintMaisu - 1
                            End If
                            斜め軸位置タイトル作成(e.Graphics)
                            グリッド作図(e.Graphics)
                            斜め軸用床作成(e.Graphics)
                            斜め軸用壁作成(e.Graphics)
                            If KanaKeisanCHK = 1 Then
                                通り芯表示(e.Graphics)
                            End If
                            グリッド作図取止(e.Graphics)
                            ' The plan sheet is done; the frames start on the next sheet.
                            INSATUKURUKAESI = 2
                            GoTo syuryo

                        Else
                            ヘッダー40作図(e.Graphics)
                            ' ヘッダー40作図 is drawn once per sheet, outside the Do, so with SmollPrint
                            ' 1 the two diagonal frames share one header. The frame sheets write
                            ' no PageKiroku entry, because the plan sheet already did.
                            Do
                                JikuHyoji = 3
                                斜め軸組図グリッド作図(e.Graphics)
                                ' NanameSinData(NTori, 0) chooses the wall drawing: 3 uses
                                ' 斜め軸組図柱壁表示水平, and 4 uses 斜め軸組図柱壁表示垂直. Other values draw neither.
                                If NanameSinData(NTori, 0) = 3 Then
                                    斜め軸組図柱壁表示水平(e.Graphics)
                                End If
                                If NanameSinData(NTori, 0) = 4 Then
                                    斜め軸組図柱壁表示垂直(e.Graphics)
                                End If

                                ' Here SetugouKeisanNaname runs before 斜め軸組図梁桁表示 and
                                ' SetugouKeisan2 after it. Cases 15 and 16 draw the beams first
                                ' and then run both calculations.
                                SetugouKeisanNaname()
                                斜め軸組図梁桁表示(e.Graphics)
                                SetugouKeisan2()
                                PrintSetugo = CInt(KenkokuSetugoCount)
                                If PrintSetugo < 26 And PrintSetugoChk = 0 Then
                                    KenkokuSetugoCount = PrintSetugo
                                    PrintSetugoKaisi = 0
                                    PrinterEndChk = True
                                ElseIf PrintSetugo >= 26 And PrintSetugoChk = 0 Then
                                    KenkokuSetugoCount = 25
                                    PrintSetugoKaisi = 0
                                    PrintSetugoChk = 1
                                ElseIf PrintSetugo >= 26 And PrintSetugo < 51 And PrintSetugoChk = 1 Then
                                    KenkokuSetugoCount = PrintSetugo
                                    PrintSetugoKaisi = 25
                                    PrinterEndChk = True
                                End If

                                軸組接合計算印刷１(e.Graphics)
                                ' VB's And binds tighter than Or, so this reads (type 3 with equal
                                ' XWidth2 entries) or (type 4 with equal YWidth2 entries). Either
                                ' one skips 軸組接合計算印刷２.
                                If JikuHyoji = 3 And (NanameSinData(NTori, 0) = 3 And XWidth2(0) = XWidth2(1) Or NanameSinData(NTori, 0) = 4 And YWidth2(0) = YWidth2(1)) Then
                                    If PrinterEndChk Then GoTo EndChk_Hantei4

                                Else
                                    軸組接合計算印刷２(e.Graphics)
                                    If PrinterEndChk = True Then
EndChk_Hantei4:
                                        ' As in Cases 15 and 16, a nonzero P2T stops the frame
                                        ' series after this one.
                                        If P2T <> 0 Then
                                            MMkai = 1
                                            Exit Do
                                        End If
                                        ' Next diagonal line: the list paging is reset, and MMkai
                                        ' 2 asks for another sheet.
                                        If NTori < NanameSinCount Then
                                            ' NTori steps by exactly one, so no SinData search is
                                            ' needed to find the next diagonal line, unlike the X
                                            ' and Y frames.
                                            NTori = NTori + 1
                                            PrintSetugoChk = 0
                                            PrinterEndChk = False
                                            MMkai = 2
                                        Else
                                            ' The last diagonal line is done. MMkai 1 lets the
                                            ' section end or hand on below.
                                            MMkai = 1
                                            Exit Do
                                        End If
                                    End If
                                End If
                                ' SmollPrint 1 puts two frames on a sheet as in Case 15; any other
                                ' value leaves after one frame.
                                If SmollPrint = 1 And SyuturyokuHoko = 2 Then
                                    SyuturyokuHoko = 1
                                    Exit Do
                                ElseIf SmollPrint = 1 And SyuturyokuHoko = 1 Then
                                    SyuturyokuHoko = 2
                                Else
                                    Exit Do
                                End If

                            Loop
                            ' There is no Exit Sub here, so YTori and XTori below are reset on
                            ' every sheet of this section. The diagonal frames step NTori instead.
                            If MMkai = 2 Then
                                ' Another diagonal frame follows on a new sheet. INSATUKURUKAESI
                                ' stays at 2, so the plan sheet is not drawn again.
                                e.HasMorePages = True
                            ElseIf CheckＮ値一覧.Checked = False And Check補足説明.Checked = False And Check目次印刷.Checked = False Then
                                ' PageChk is cleared on both ways out of the section, so Case 18
                                ' can recompute the joint tables.
                                PageChk = False
                                HDprint = 1
                                INSATUNO = 1
                                INSATUHOKO = 1
                                INSATUKURUKAESI = 1
                                MMkai = 1
                                SyuturyokuHoko = 1
                                YukaKukakuHoko = 1
                                PrintMaisu = 1
                                PrintSetugoChk = 0
                                Pcount = 0
                                e.HasMorePages = False
                            Else
                                PageChk = False
                                SyuturyokuHoko = 1
                                INSATUKURUKAESI = 1
                                INSATUNO = INSATUNO + 1
                                MMkai = 1
                                e.HasMorePages = True
                            End If

                            YTori = 0
                            For MM = 1 To SinCount
                                If SinData(MM, 0) = 2 And SinData(MM, 7) = 2 Then
                                    If YTori = 0 Then
                                        YTori = SinData(MM, 9)
                                    Else
                                        If YTori > SinData(MM, 9) Then
                                            YTori = SinData(MM, 9)
                                        End If

                                    End If

                                End If

                            Next
                            XTori = 0
                            For MM = 1 To SinCount

                                If SinData(MM, 0) = 1 And SinData(MM, 7) = 2 Then
                                    If XTori = 0 Then
                                        XTori = SinData(MM, 9)
                                    Else
                                        If XTori > SinData(MM, 9) Then
                                            XTori = SinData(MM, 9)
                                        End If

                                    End If

                                End If

                            Next
                            ' Every sheet of the diagonal frames leaves here, after HasMorePages
                            ' has been set by the If above.
                            Exit Sub

                        End If

                    Else
                        INSATUNO = INSATUNO + 1
                    End If
                ' The hardware list and plans are drawn here only when Check平面図Ａ３ is off. With it
                ' on, the Else still draws the list but only counts the plan sheets.
                Case 18
                    ''平面図金物一覧表
                    If Check平面図Ａ３.Checked = False Then
                        If CheckＮ値一覧.Checked = True Then
                            ' Both parts depend on CheckＮ値一覧. With neither 金物一覧表 nor 平面図金物 ticked,
                            ' the section passes straight to Case 19 in this call.
                            If Check金物一覧表.Checked = False And Check平面図金物.Checked = False Then
                                INSATUNO = INSATUNO + 1
                            Else
                                ' Clears the 53 × 53 result tables (indices 0 to 52) and reruns
                                ' ZahyoSantei, XhokoJiku, YhokoJiku, NhokoJiku and KanamonoKAZU,
                                ' in that order. This happens whenever PageChk and
                                ' SetugoKekkaKeisanCHK are both False on entry; nothing in this
                                ' Case sets either one to True.
                                If PageChk = False AndAlso SetugoKekkaKeisanCHK = False Then
                                    For MM = 0 To 52 Step 1
                                        For MMM = 0 To 52 Step 1
                                            SetugoKekka1(MM, MMM) = ""
                                            SetugoKekka2(MM, MMM) = ""
                                            Hyo3Kekka1(MM, MMM) = ""
                                            Hyo3Kekka2(MM, MMM) = ""
                                            ToshiHasira(MM, MMM) = ""
                                            SumiHashira1(MM, MMM) = ""
                                            SumiHashira2(MM, MMM) = ""
                                            SetugoSiyo1(MM, MMM) = ""
                                            SetugoSiyo2(MM, MMM) = ""
                                        Next MMM
                                    Next MM
                                    ZahyoSantei()
                                    XhokoJiku()
                                    YhokoJiku()
                                    NhokoJiku()
                                    KanamonoKAZU()
                                End If

                                ' Sub-page 1 is the hardware list, one floor per sheet; sub-page 2
                                ' is the hardware plans, one floor per sheet.
                                If Check金物一覧表.Checked = True And INSATUKURUKAESI = 1 Then
' Also entered from the Check平面図Ａ３ branch below.
KanamonoIchiran:
                                    ヘッダー41作図(e.Graphics)
                                    ' The list and the plans share PageKiroku(17), so whichever
                                    ' draws first records the section start.
                                    If PageKiroku(17) = 0 Then
                                        PageKiroku(17) = PrintMaisu - 1
                                    End If
                                    接合金物一覧表(e.Graphics)

                                    ' PrintSetugoChk 1 means the list for this floor continues on
                                    ' the next sheet, and MMkai stays put.
                                    If PrintSetugoChk = 1 Then
                                        e.HasMorePages = True
                                        Exit Sub
                                    End If
                                    ' The list has reached the top floor. The section then goes on
                                    ' to the plans, ends the job, or hands over to Case 19.
                                    If MMkai = Kaidate + 1 Then
                                        ' The plans follow, starting from floor 1 on a new sheet.
                                        If Check平面図金物.Checked = True Then
                                            MMkai = 1
                                            INSATUKURUKAESI = 2
                                            ' The plans start on a new sheet at sub-page 2, which
                                            ' reaches the KanamonoHeimen drawing through the last
                                            ' ElseIf of this block.
                                            e.HasMorePages = True

                                        ElseIf Check補足説明.Checked = False And Check目次印刷.Checked = False Then
                                            ' PageChk is cleared when the section ends here, so a
                                            ' later run recomputes the joint tables unless
                                            ' SetugoKekkaKeisanCHK is True.
                                            PageChk = False
                                            HDprint = 1
                                            INSATUNO = 1
                                            INSATUHOKO = 1
                                            INSATUKURUKAESI = 1
                                            MMkai = 1
                                            SyuturyokuHoko = 1
                                            YukaKukakuHoko = 1
                                            PrintMaisu = 1
                                            PrintSetugoChk = 0
                                            Pcount = 0
                                            e.HasMorePages = False
                                        ElseIf Check補足説明.Checked = False And Check目次印刷.Checked = True Then
                                            MokujiPageNo2 = 0
                                            For Nnn_Moku = 1 To 30 Step 1
                                                If Val(PageKiroku(Nnn_Moku)) > 0 And MokujiPageNo2 < Val(PageKiroku(Nnn_Moku)) Then
                                                    MokujiPageNo2 = Val(PageKiroku(Nnn_Moku))
                                                End If
                                            Next Nnn_Moku
                                            If MokujiPageNo <> MokujiPageNo2 Then
                                                INSATUKURUKAESI = 1
                                                INSATUNO = INSATUNO + 1
                                                e.HasMorePages = True
                                            Else
                                                HDprint = 1
                                                INSATUNO = 1
                                                INSATUHOKO = 1
                                                INSATUKURUKAESI = 1
                                                MMkai = 1
                                                SyuturyokuHoko = 1
                                                YukaKukakuHoko = 1
                                                PrintMaisu = 1
                                                PrintSetugoChk = 0
                                                Pcount = 0
                                                e.HasMorePages = False
                                            End If
                                        Else
                                            PageChk = False
                                            MMkai = 1
                                            INSATUKURUKAESI = 1
                                            INSATUNO = INSATUNO + 1
                                            e.HasMorePages = True
                                        End If

                                        ' Both line pointers go back to their lowest values when
                                        ' this section hands on, as after Cases 15 to 17.
                                        YTori = 0
                                        For MM = 1 To SinCount
                                            If SinData(MM, 0) = 2 And SinData(MM, 7) = 2 Then
                                                If YTori = 0 Then
                                                    YTori = SinData(MM, 9)
                                                Else
                                                    If YTori > SinData(MM, 9) Then
                                                        YTori = SinData(MM, 9)
                                                    End If

                                                End If

                                            End If

                                        Next

                                        XTori = 0
                                        For MM = 1 To SinCount
                                            If SinData(MM, 0) = 1 And SinData(MM, 7) = 2 Then
                                                If XTori = 0 Then
                                                    XTori = SinData(MM, 9)
                                                Else
                                                    If XTori > SinData(MM, 9) Then
                                                        XTori = SinData(MM, 9)
                                                    End If

                                                End If

                                            End If

                                        Next

                                    Else
                                        ' The next floor of the list goes on a new sheet.
                                        MMkai = MMkai + 1
                                        ' MMkai steps while INSATUKURUKAESI stays 1, so the next
                                        ' call draws the list for the next floor.
                                        e.HasMorePages = True

                                    End If
                                    ' Every path through the list block ends the sheet here, after
                                    ' setting HasMorePages itself.
                                    Exit Sub
                                ElseIf Check金物一覧表.Checked = False And INSATUKURUKAESI = 1 Then
                                    ' The list is unticked, so the plans start at sub-page 2 on
                                    ' this same sheet.
                                    INSATUKURUKAESI = 2
KanamonoHeimen:
                                    ' KanamonoHeimenKara is set True just before the drawing calls
                                    ' below and False just after them; HoulDownChk is cleared
                                    ' after them as well.
                                    KanamonoHeimenKara = True
                                    ヘッダー42作図(e.Graphics)
                                    If PageKiroku(17) = 0 Then
                                        PageKiroku(17) = PrintMaisu - 1
                                    End If
                                    金物平面図作成(e.Graphics)
                                    グリッド作図(e.Graphics)
                                    一般床作図2(e.Graphics)
                                    部屋線消去作図(e.Graphics)
                                    接合金物平面表示(e.Graphics)
                                    壁柱作図(e.Graphics)
                                    If KanaKeisanCHK = 1 Then
                                        通り芯表示(e.Graphics)
                                    End If
                                    制震金具表示(e.Graphics)
                                    グリッド作図取止(e.Graphics)
                                    KanamonoHeimenKara = False
                                    HoulDownChk = False
                                    ' Top floor of the plans: the section ends or hands on, and
                                    ' both line pointers are reset below, as in the list block.
                                    If MMkai = Kaidate + 1 Then
                                        If Check補足説明.Checked = False And Check目次印刷.Checked = False Then
                                            PageChk = False
                                            HDprint = 1
                                            INSATUNO = 1
                                            INSATUHOKO = 1
                                            INSATUKURUKAESI = 1
                                            MMkai = 1
                                            SyuturyokuHoko = 1
                                            YukaKukakuHoko = 1
                                            PrintMaisu = 1
                                            PrintSetugoChk = 0
                                            Pcount = 0
                                            e.HasMorePages = False
                                        ElseIf Check補足説明.Checked = False And Check目次印刷.Checked = True Then
                                            MokujiPageNo2 = 0
                                            For Nnn_Moku = 1 To 30 Step 1
                                                If Val(PageKiroku(Nnn_Moku)) > 0 And MokujiPageNo2 < Val(PageKiroku(Nnn_Moku)) Then
                                                    MokujiPageNo2 = Val(PageKiroku(Nnn_Moku))
                                                End If
                                            Next Nnn_Moku
                                            If MokujiPageNo <> MokujiPageNo2 Then
                                                INSATUKURUKAESI = 1
                                                INSATUNO = INSATUNO + 1
                                                e.HasMorePages = True
                                            Else
                                                HDprint = 1
                                                INSATUNO = 1
                                                INSATUHOKO = 1
                                                INSATUKURUKAESI = 1
                                                MMkai = 1
                                                SyuturyokuHoko = 1
                                                YukaKukakuHoko = 1
                                                PrintMaisu = 1
                                                PrintSetugoChk = 0
                                                Pcount = 0
                                                e.HasMorePages = False
                                            End If
                                        Else
                                            PageChk = False
                                            MMkai = 1
                                            INSATUKURUKAESI = 1

                                            INSATUNO = INSATUNO + 1
                                            e.HasMorePages = True
                                        End If

                                        YTori = 0
                                        For MM = 1 To SinCount
                                            If SinData(MM, 0) = 2 And SinData(MM, 7) = 2 Then
                                                If YTori = 0 Then
                                                    YTori = SinData(MM, 9)
                                                Else
                                                    If YTori > SinData(MM, 9) Then
                                                        YTori = SinData(MM, 9)
                                                    End If

                                                End If

                                            End If

                                        Next

                                        XTori = 0
                                        For MM = 1 To SinCount
                                            If SinData(MM, 0) = 1 And SinData(MM, 7) = 2 Then

                                                If XTori = 0 Then
                                                    XTori = SinData(MM, 9)
                                                Else
                                                    If XTori > SinData(MM, 9) Then
                                                        XTori = SinData(MM, 9)
                                                    End If

                                                End If

                                            End If

                                        Next
                                        Exit Sub

                                    Else
                                        ' The next floor of the plans goes on a new sheet.
                                        MMkai = MMkai + 1
                                        ' INSATUKURUKAESI is 2 by now, so the next call comes back
                                        ' to this drawing through the INSATUKURUKAESI = 2 branch.
                                        GoTo syuryo
                                    End If

                                ElseIf Check平面図金物.Checked = True And INSATUKURUKAESI = 2 Then
                                    ' Plans after the list: the jump reuses the drawing block
                                    ' above.
                                    GoTo KanamonoHeimen
                                End If

                            End If
                        Else
                            INSATUNO = INSATUNO + 1
                        End If
                    Else
                        ' The A3 branch needs the same joint tables for the list, so the
                        ' clear-and-recompute block is repeated here under the same condition.
                        If CheckＮ値一覧.Checked = True Then
                            If Check金物一覧表.Checked = False And Check平面図金物.Checked = False Then
                                INSATUNO = INSATUNO + 1
                            Else
                                If PageChk = False AndAlso SetugoKekkaKeisanCHK = False Then
                                    For MM = 0 To 52 Step 1
                                        For MMM = 0 To 52 Step 1
                                            SetugoKekka1(MM, MMM) = ""
                                            SetugoKekka2(MM, MMM) = ""
                                            Hyo3Kekka1(MM, MMM) = ""
                                            Hyo3Kekka2(MM, MMM) = ""
                                            ToshiHasira(MM, MMM) = ""
                                            SumiHashira1(MM, MMM) = ""
                                            SumiHashira2(MM, MMM) = ""
                                            SetugoSiyo1(MM, MMM) = ""
                                            SetugoSiyo2(MM, MMM) = ""
                                        Next MMM
                                    Next MM
                                    ZahyoSantei()
                                    XhokoJiku()
                                    YhokoJiku()
                                    NhokoJiku()
                                    KanamonoKAZU()
                                End If

                                If Check金物一覧表.Checked = True And INSATUKURUKAESI = 1 Then
                                    ' The list still prints on its own sheets; the jump enters the
                                    ' block in the other branch.
                                    GoTo KanamonoIchiran
                                ElseIf Check金物一覧表.Checked = False And INSATUKURUKAESI = 1 Then
                                    ' The plans are counted, not drawn, as in Case 6: PrintMaisu
                                    ' moves on by Kaidate + 1, and the walk continues on this same
                                    ' sheet.
                                    If PageKiroku(17) = 0 Then
                                        PageKiroku(17) = PrintMaisu - 1
                                    End If
                                    PrintMaisu = PrintMaisu + Kaidate + 1
                                    INSATUNO = INSATUNO + 1
                                ElseIf Check平面図金物.Checked = True And INSATUKURUKAESI = 2 Then
                                    If PageKiroku(17) = 0 Then
                                        PageKiroku(17) = PrintMaisu - 1
                                    End If
                                    ' Reached after the list has printed and handed over sub-page
                                    ' 2. The plan sheets are counted, not drawn, and the walk
                                    ' moves to Case 19 in this call.
                                    PrintMaisu = PrintMaisu + Kaidate + 1
                                    INSATUNO = INSATUNO + 1
                                End If

                            End If
                        Else
                            INSATUNO = INSATUNO + 1
                        End If

                    End If
                Case 19
                    ''補足説明
                    If Check補足説明.Checked = True Then
                        ヘッダー43作図(e.Graphics)
                        If PageKiroku(18) = 0 Then
                            PageKiroku(18) = PrintMaisu - 1
                        End If
                        告示表三(e.Graphics)
                        ' The notes are the last section sheet, so only the contents check can
                        ' follow.
                        If Check目次印刷.Checked = False Then
                            HDprint = 1
                            INSATUNO = 1
                            INSATUHOKO = 1
                            INSATUKURUKAESI = 1
                            MMkai = 1
                            SyuturyokuHoko = 1
                            YukaKukakuHoko = 1
                            PrintMaisu = 1
                            PrintSetugoChk = 0
                            Pcount = 0
                            e.HasMorePages = False
                        Else
                            MokujiPageNo2 = 0
                            For Nnn_Moku = 1 To 30 Step 1
                                If Val(PageKiroku(Nnn_Moku)) > 0 And MokujiPageNo2 < Val(PageKiroku(Nnn_Moku)) Then
                                    MokujiPageNo2 = Val(PageKiroku(Nnn_Moku))
                                End If
                            Next Nnn_Moku
                            ' The numbers differ: the redrawn contents sheet follows on a new
                            ' sheet.
                            If MokujiPageNo <> MokujiPageNo2 Then
                                INSATUNO = INSATUNO + 1
                                e.HasMorePages = True
                            Else
                                HDprint = 1
                                INSATUNO = 1
                                INSATUHOKO = 1
                                INSATUKURUKAESI = 1
                                MMkai = 1
                                SyuturyokuHoko = 1
                                YukaKukakuHoko = 1
                                PrintMaisu = 1
                                Pcount = 0
                                e.HasMorePages = False
                                PrintSetugoChk = 0
                            End If
                        End If
                        ' All three outcomes above end the sheet here. The notes never hand on
                        ' through syuryo.
                        Exit Sub

                    ElseIf Check目次印刷.Checked = True Then
                        ' Notes unticked but contents ticked: nothing is drawn. When the numbers
                        ' differ, INSATUNO becomes 20 and the redrawn contents land on this same
                        ' sheet; when they match, the job ends.
                        MokujiPageNo2 = 0
                        For Nnn_Moku = 1 To 30 Step 1
                            If Val(PageKiroku(Nnn_Moku)) > 0 And MokujiPageNo2 < Val(PageKiroku(Nnn_Moku)) Then
                                MokujiPageNo2 = Val(PageKiroku(Nnn_Moku))
                            End If
                        Next Nnn_Moku
                        If MokujiPageNo <> MokujiPageNo2 Then
                            INSATUNO = INSATUNO + 1
                        Else
                            ' The numbers match: the contents printed near the start are correct,
                            ' and the job ends.
                            HDprint = 1
                            INSATUNO = 1
                            INSATUHOKO = 1
                            INSATUKURUKAESI = 1
                            MMkai = 1
                            SyuturyokuHoko = 1
                            YukaKukakuHoko = 1
                            PrintMaisu = 1
                            Pcount = 0
                            e.HasMorePages = False
                            Exit Sub
                        End If
                    Else
                        ' Nothing is left to print, so the job ends here.
                        HDprint = 1
                        INSATUNO = 1
                        INSATUHOKO = 1
                        INSATUKURUKAESI = 1
                        MMkai = 1
                        SyuturyokuHoko = 1
                        YukaKukakuHoko = 1
                        PrintMaisu = 1
                        PrintSetugoChk = 0
                        Pcount = 0
                        e.HasMorePages = False
                        Exit Sub
                    End If
                ' Case 19 sends the walk here only after it has found a mismatch with the contents
                ' box ticked. With the box unticked, only PrintMaisu, Pcount and HasMorePages are
                ' reset before the job ends.
                Case 20
                    ''目次作成
                    If Check目次印刷.Checked = True Then
                        GoTo Mokuji2
                    Else
                        PrintMaisu = 1
                        Pcount = 0
                        e.HasMorePages = False
                        Exit Sub
                    End If

' The second contents sheet is drawn with 目次作成 rather than 目次作成新. Then every field is reset and
' the job ends.
Mokuji2:
                    目次作成(e.Graphics)
                    HDprint = 1
                    INSATUNO = 1
                    INSATUHOKO = 1
                    INSATUKURUKAESI = 1
                    MMkai = 1
                    SyuturyokuHoko = 1
                    YukaKukakuHoko = 1
                    PrintMaisu = 1
                    Pcount = 0
                    e.HasMorePages = False

                    ' Tells the user that the earlier contents sheet had wrong page numbers and
                    ' that the last one printed is correct. MessageBox.Show is modal, so this
                    ' PrintPage call waits until the box is closed.
                    MessageBox.Show("最初に作成した目次の頁番号が" & vbCr & "間違っていましたので、再度作成しました。" & vbCr & vbCr & "最後の目次が正解です。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)

                    Exit Sub
            End Select
        End While
' The only exit that asks for another sheet. PrintDocument calls this method again, and the fields
' set above decide what the next sheet holds.
syuryo:
        ' HasMorePages is set here rather than at each GoTo, so any path meant to end the job must
        ' leave by Exit Sub before this label.
        e.HasMorePages = True
    End Sub
End Class
