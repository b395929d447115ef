' Prints the pages of one print job for PrintDocument3 as a state machine, because each PrintPage
' event draws exactly one page and has to leave the state the next event needs. INSATUNO picks the
' section: 31 for the plan drawings and 32 for the hardware plan. INSATUKURUKAESI picks which plan
' variant, 1 to 5, comes next, and MMkai counts pages within a variant until it reaches Kaidate +
' 1. Each labelled block draws one page with the shared drawing routines, then either advances
' that state and sets HasMorePages, or restores the counters to their start values so the next job
' begins again at section 31. The 直下率 path runs apart from this cycle.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs once per page; the control flow always ends with e.HasMorePages set, and the printing
    ''' system keeps raising this event until it is False.
    ''' </summary>
    Private Sub PrintDocument3_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument3.PrintPage


        ' When Check直下率 is ticked, the job prints only the 直下率 pages and none of the section logic
        ' below is used.
        If Check直下率.Checked = True Then GoTo 直下率印刷
        '------------------------------------------------------------------------------------------



        '----------------------------------------------------------------------------
        '平面図の印刷　開始
        '----------------------------------------------------------------------------
        Do While 0 = 0
            ' The loop prints nothing by itself. It re-evaluates the state after a variant or
            ' section is skipped, so an unticked option never produces a blank page; a page is
            ' drawn only by jumping to one of the labels below.
            Select Case INSATUNO
                Case 31

                    If Check平面図.Checked = True Then
                        ' Variant 1, the plain plan, is printed whenever Check平面図 is ticked.
                        ' Variants 2 to 5 are each printed only if their own box is ticked, and
                        ' otherwise the state steps to the next variant and the loop tests again.
                        If INSATUKURUKAESI = 1 Then GoTo 平面印刷
                        If INSATUKURUKAESI = 2 Then '改修
                            If Check平面改修.Checked = True Then
                                GoTo 改修平面印刷
                            Else
                                ' For example, with only 平面図 and 接合 ticked, this step moves 2 to 3
                                ' in the same event, and the next pass jumps straight to 接合平面印刷.
                                INSATUKURUKAESI = 3
                                Continue Do
                            End If
                        End If
                        If INSATUKURUKAESI = 3 Then '接合
                            If Check平面接合.Checked = True Then
                                GoTo 接合平面印刷
                            Else
                                INSATUKURUKAESI = 4
                                Continue Do
                            End If
                        End If
                        If INSATUKURUKAESI = 4 Then '基礎
                            If Check平面基礎.Checked = True Then
                                GoTo 基礎平面印刷
                            Else
                                INSATUKURUKAESI = 5
                                Continue Do
                            End If
                        End If
                        If INSATUKURUKAESI = 5 Then ' プリントチェック追加 H29.01.12
                            If Check平面劣化.Checked = True Then
                                GoTo 劣化平面印刷
                            Else
                                ' After the last variant, the section moves on to 32 and
                                ' INSATUKURUKAESI returns to 1, ready for a later job.
                                INSATUKURUKAESI = 1
                                INSATUNO = INSATUNO + 1
                                Continue Do
                            End If
                        End If
                    Else
                        ' With Check平面図 unticked, the whole of section 31 is skipped and the
                        ' hardware section is tried in the same event.
                        INSATUKURUKAESI = 1
                        INSATUNO = INSATUNO + 1
                        Continue Do
                    End If
                Case 32
                    ' The hardware plan needs both CheckＮ値一覧 and Check平面図金物; without them the job
                    ' ends here.
                    If CheckＮ値一覧.Checked = True And Check平面図金物.Checked = True Then
                        ' PageChk makes the preparation below run only on the first hardware page
                        ' of a job, so later pages of the same section go straight to drawing.
                        If PageChk = False Then
                            If SetugoKekkaKeisanCHK = False Then
                                ' The loops run 0 To 52 inclusive, so every one of these arrays
                                ' must have at least 53 by 53 elements. Each one is cleared before
                                ' the calculation routines refill them.
                                For par1 As Integer = 0 To 52 Step 1
                                    For par2 As Integer = 0 To 52 Step 1
                                        SetugoKekka1(par1, par2) = ""
                                        SetugoKekka2(par1, par2) = ""
                                        Hyo3Kekka1(par1, par2) = "" ' H29.01.30
                                        Hyo3Kekka2(par1, par2) = "" ' H29.01.30
                                        ToshiHasira(par1, par2) = ""
                                        SumiHashira1(par1, par2) = ""
                                        SumiHashira2(par1, par2) = ""
                                        SetugoSiyo1(par1, par2) = ""
                                        SetugoSiyo2(par1, par2) = ""
                                    Next par2
                                Next par1
                                ZahyoSantei()
                                XhokoJiku()
                                YhokoJiku()
                                NhokoJiku()
                                KanamonoKAZU()
                            End If

                            PageChk = True
                            GoTo 以下印刷継続
                        Else
                            GoTo 以下印刷継続
                        End If
                    Else
                        ' This resets the state to its start values, INSATUNO = 31 with every
                        ' counter at 1, so the next call of Print begins with the plan drawings.
                        HDprint = 1
                        INSATUHOKO = 1
                        INSATUKURUKAESI = 1
                        MMkai = 1
                        SyuturyokuHoko = 1
                        YukaKukakuHoko = 1
                        INSATUNO = 31
                        PrintMaisu = 1
                        e.HasMorePages = False
                        Exit Sub
                    End If
            End Select
        Loop
        '-----------------------------------------------
        '平面印刷　開始
        '-----------------------------------------------
平面印刷:
        ヘッダー10作図(e.Graphics) '印刷用のヘッダー
        平面図凡例作図Ａ３(e.Graphics)
        グリッド作図Ａ３(e.Graphics)
        一般床作図(e.Graphics)
        部屋線消去作図(e.Graphics)
        小屋裏物置作図(e.Graphics)
        重心剛心作図(e.Graphics)
        平面図基点表示(e.Graphics)
        壁率比ライン作図(e.Graphics)
        壁柱作図(e.Graphics)
        ' 通り芯表示 is drawn only when KanaKeisanCHK equals 1.
        If KanaKeisanCHK = 1 Then
            通り芯表示(e.Graphics)
        End If
        制震金具表示(e.Graphics)
        グリッド作図Ａ３取止(e.Graphics)


        ' MMkai is tested after drawing. For example, with Kaidate = 2, pages drawn at MMkai = 1
        ' and 2 increment it, and the page at 3 ends the variant, so each variant gives Kaidate +
        ' 1 pages.
        If MMkai = Kaidate + 1 Then
            ' Leaving this variant ends the plan section only when none of the later variant boxes
            ' is ticked; otherwise the next event continues at variant 2.
            If Check平面改修.Checked = False And Check平面接合.Checked = False And Check平面基礎.Checked = False And Check平面劣化.Checked = False Then

                ' This is set here and again inside the branch, so MMkai is 1 on both paths out of
                ' this point.
                MMkai = 1

                ' And binds tighter than Or, so the test reads as "N値一覧 unticked, or 金物 unticked".
                ' Both forms mean there is no hardware section to follow, so the job ends.
                If CheckＮ値一覧.Checked = False Or CheckＮ値一覧.Checked = True And Check平面図金物.Checked = False Then '金物表があることが前提
                    HDprint = 1
                    INSATUHOKO = 1
                    INSATUKURUKAESI = 1
                    MMkai = 1
                    SyuturyokuHoko = 1
                    YukaKukakuHoko = 1
                    INSATUNO = 31
                    PageChk = False
                    PrintMaisu = 1
                    PrintSetugoChk = 0
                    e.HasMorePages = False
                    Exit Sub
                Else

                    ' PageChk is cleared so that the first hardware page rebuilds the arrays at
                    ' 62.
                    PageChk = False
                    INSATUKURUKAESI = 1
                    INSATUNO = INSATUNO + 1
                    e.HasMorePages = True
                    Exit Sub
                End If
            Else
                MMkai = 1
                ' Only the next variant is set here. The skipping of unticked variants 2 to 4
                ' happens in the loop at the start of the next event.
                INSATUKURUKAESI = 2
                e.HasMorePages = True
                Exit Sub      '改修平面図凡例印刷から始める
            End If
        Else
            MMkai = MMkai + 1
            e.HasMorePages = True
            Exit Sub
        End If
        '-----------------------------------------------
        '平面印刷　終了
        '-----------------------------------------------
        '---------------------------------------------------------------------------
        '改修平面図の印刷　開始
        '---------------------------------------------------------------------------
改修平面印刷:
        ヘッダー11作図(e.Graphics) '印刷用のヘッダー
        改修平面図凡例作図Ａ３(e.Graphics)
        グリッド作図Ａ３(e.Graphics)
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
        グリッド作図Ａ３取止(e.Graphics)


        ' This is the same page count and hand-off as the plain plan, but only variants 3 to 5 are
        ' checked, since variant 2 is the one just finished.
        If MMkai = Kaidate + 1 Then
            If Check平面接合.Checked = False And Check平面基礎.Checked = False And Check平面劣化.Checked = False Then
                MMkai = 1
                If CheckＮ値一覧.Checked = False Or CheckＮ値一覧.Checked = True And Check平面図金物.Checked = False Then '金物表があることが前提
                    HDprint = 1
                    INSATUHOKO = 1
                    INSATUKURUKAESI = 1
                    MMkai = 1
                    SyuturyokuHoko = 1
                    YukaKukakuHoko = 1
                    INSATUNO = 31
                    PageChk = False
                    PrintMaisu = 1
                    PrintSetugoChk = 0
                    e.HasMorePages = False
                    Exit Sub
                Else
                    PageChk = False
                    INSATUKURUKAESI = 1
                    INSATUNO = INSATUNO + 1
                    e.HasMorePages = True
                    Exit Sub

                End If
            Else
                MMkai = 1
                ' If 接合 is unticked, the loop at the next event moves on to 基礎 or 劣化.
                INSATUKURUKAESI = 3
                e.HasMorePages = True
                Exit Sub 'kai
            End If
        Else
            MMkai = MMkai + 1 'kai
            e.HasMorePages = True
            Exit Sub
        End If
        '-----------------------------------------------
        '改修平面印刷　終了
        '-----------------------------------------------

        '---------------------------------------------------------------------------
        '接合平面図の印刷　開始
        '---------------------------------------------------------------------------
接合平面印刷:
        ヘッダー12作図(e.Graphics) '印刷用のヘッダー
        接合平面図凡例作図Ａ３(e.Graphics)
        グリッド作図Ａ３(e.Graphics)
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
        グリッド作図Ａ３取止(e.Graphics)


        ' Only 基礎 and 劣化 can still follow 接合.
        If MMkai = Kaidate + 1 Then
            If Check平面基礎.Checked = False And Check平面劣化.Checked = False Then
                MMkai = 1
                If CheckＮ値一覧.Checked = False Or CheckＮ値一覧.Checked = True And Check平面図金物.Checked = False Then '金物表があることが前提
                    HDprint = 1
                    INSATUHOKO = 1
                    INSATUKURUKAESI = 1
                    MMkai = 1
                    SyuturyokuHoko = 1
                    YukaKukakuHoko = 1
                    INSATUNO = 31
                    PageChk = False
                    PrintMaisu = 1
                    PrintSetugoChk = 0
                    e.HasMorePages = False
                    Exit Sub
                Else
                    PageChk = False
                    INSATUKURUKAESI = 1
                    INSATUNO = INSATUNO + 1
                    e.HasMorePages = True
                    Exit Sub
                End If
            Else
                MMkai = 1
                INSATUKURUKAESI = 4
                e.HasMorePages = True
                Exit Sub 'kai
            End If
        Else
            MMkai = MMkai + 1 'kai
            e.HasMorePages = True
            Exit Sub
        End If
        '-----------------------------------------------
        '接合平面印刷　終了
        '-----------------------------------------------
        '---------------------------------------------------------------------------
        '基礎平面図の印刷　開始
        '---------------------------------------------------------------------------
基礎平面印刷:
        ヘッダー13作図(e.Graphics) '印刷用のヘッダー
        ' MMkai is fixed at 1 and is never compared with Kaidate in this block, so the 基礎 variant
        ' always prints a single page.
        MMkai = 1
        基礎平面図凡例作図Ａ３(e.Graphics)  'KAI B3→A3
        グリッド作図Ａ３(e.Graphics)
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
        グリッド作図Ａ３取止(e.Graphics)

        '------------------------
        If Check平面劣化.Checked = False Then
            ' Only 劣化 can follow 基礎. Without it, the section ends here, and the hardware check
            ' decides whether the job ends or continues.
            MMkai = 1
            If CheckＮ値一覧.Checked = False Or CheckＮ値一覧.Checked = True And Check平面図金物.Checked = False Then '金物表があることが前提
                HDprint = 1
                INSATUHOKO = 1
                INSATUKURUKAESI = 1
                MMkai = 1
                SyuturyokuHoko = 1
                YukaKukakuHoko = 1
                INSATUNO = 31
                PageChk = False
                PrintMaisu = 1
                PrintSetugoChk = 0
                e.HasMorePages = False
                Exit Sub
            Else
                PageChk = False
                INSATUKURUKAESI = 1
                INSATUNO = INSATUNO + 1
                e.HasMorePages = True
                Exit Sub
            End If
        Else
            MMkai = 1
            ' Variant 5 is printed directly on the next event, because Check平面劣化 was found ticked
            ' here.
            INSATUKURUKAESI = 5
            e.HasMorePages = True
            Exit Sub 'kai
        End If
        '------------------------
        '-----------------------------------------------
        '基礎平面印刷　終了
        '-----------------------------------------------
        '---------------------------------------------------------------------------
        '劣化平面図の印刷　開始
        '---------------------------------------------------------------------------
劣化平面印刷:
        ヘッダー14作図(e.Graphics) '印刷用のヘッダー
        劣化平面図凡例作図Ａ３(e.Graphics) 'KAI
        グリッド作図Ａ３(e.Graphics)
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
        グリッド作図Ａ３取止(e.Graphics)

        ' 劣化 is the last variant, so once its pages are done the only choices are to end the job
        ' or to move to the hardware section.
        If MMkai = Kaidate + 1 Then
            MMkai = 1
            If CheckＮ値一覧.Checked = False Or CheckＮ値一覧.Checked = True And Check平面図金物.Checked = False Then '金物表があることが前提
                HDprint = 1
                INSATUHOKO = 1
                INSATUKURUKAESI = 1
                MMkai = 1
                SyuturyokuHoko = 1
                YukaKukakuHoko = 1
                INSATUNO = 31
                PageChk = False
                PrintMaisu = 1
                PrintSetugoChk = 0
                e.HasMorePages = False
                Exit Sub
            Else
                PageChk = False
                INSATUKURUKAESI = 1
                ' INSATUNO becomes 32, and PageChk is False, so the next event runs the
                ' preparation at 62 before the first hardware page.
                INSATUNO = INSATUNO + 1    '金物表印刷
                e.HasMorePages = True
                Exit Sub
            End If
        Else
            MMkai = MMkai + 1
            e.HasMorePages = True
            Exit Sub
        End If
        '-----------------------------------------------
        '劣化平面印刷　終了
        '-----------------------------------------------
        '---------------------------------------------------------------------------
        '平面図（指示による金物）の印刷　開始
        '---------------------------------------------------------------------------
以下印刷継続:
        ' KanamonoHeimenKara is True only while this page's drawing calls run, and it is set back
        ' to False before the page-count test.
        KanamonoHeimenKara = True
        ヘッダー15作図(e.Graphics)
        金物平面図作成(e.Graphics)
        グリッド作図Ａ３(e.Graphics)
        一般床作図2(e.Graphics)
        部屋線消去作図(e.Graphics)
        接合金物平面表示(e.Graphics)
        壁柱作図(e.Graphics)
        If KanaKeisanCHK = 1 Then
            通り芯表示(e.Graphics)
        End If
        制震金具表示(e.Graphics)
        グリッド作図Ａ３取止(e.Graphics)
        KanamonoHeimenKara = False
        ' Like the plan variants, the hardware section prints Kaidate + 1 pages. It is the last
        ' section, so finishing it always ends the job and resets the state.
        If MMkai = Kaidate + 1 Then
            HDprint = 1
            INSATUHOKO = 1
            INSATUKURUKAESI = 1
            MMkai = 1
            SyuturyokuHoko = 1
            YukaKukakuHoko = 1
            INSATUNO = 31
            ' PageChk is cleared so that the next job reruns the preparation at 62.
            PageChk = False
            PrintMaisu = 1
            PrintSetugoChk = 0
            e.HasMorePages = False
            Exit Sub
        Else
            MMkai = MMkai + 1
            e.HasMorePages = True
            Exit Sub
        End If
        '-----------------------------------------------
        '平面図（指示による金物）の印刷　終了
        '-----------------------------------------------

        '---------------------------------------------------------------------------
        '直下率の印刷　開始
        '---------------------------------------------------------------------------

直下率印刷:
        ヘッダー直下壁作図(e.Graphics) '印刷用のヘッダー
        直下平面図凡例作図Ａ３(e.Graphics) 'kai
        グリッド作図Ａ３(e.Graphics)
        一般床作図(e.Graphics)
        部屋線消去作図(e.Graphics)
        直下壁柱作図(e.Graphics)
        グリッド作図Ａ３取止(e.Graphics)


        ' The 直下率 pages count MMkai the same way. After the last page, the code sets MMkai to 2,
        ' ends the job, and leaves the other counters unchanged.
        If MMkai = Kaidate + 1 Then
            MMkai = 2
            e.HasMorePages = False
        Else
            MMkai = MMkai + 1
            e.HasMorePages = True
            Exit Sub
        End If
    End Sub

End Class
