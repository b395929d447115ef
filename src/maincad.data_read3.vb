' Loads a saved building file into the maincad form's shared state and controls. data_read3
' chooses the source path from FileChk and reads two fixed-size object arrays from that file in
' binary mode. It copies fixed slots into module-level settings, radio buttons, check boxes and
' text boxes, and unpacks the drawing records into CadData rows 1 to 1000. Those rows are then
' normalized (codes, defaults, renumbering, endpoint order) before the display is restored. Both
' the success path and the missing-file path end at the ending label, which runs RekkaKeisan; any
' runtime error instead closes the file and calls Module1.FileNew.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the file in stages, moving the progress bar by 10 after each stage. Slots in GetData
    ''' and GetCadExData are fixed positions, so each index below names one stored field.
    ''' </summary>
    Sub data_read3()
        Dim a As Integer
        Dim b As Integer
        Dim c As Integer
        Dim d As Integer
        ' Each array holds 36001 slots, 0 to 36000, and FileGet fills them in the order they were
        ' written. GetData must be read before GetCadExData, because the second read continues
        ' from the file position where the first one stopped.
        Dim GetData(36000) As Object
        Dim GetCadExData(36000) As Object
        Dim iro As Object
        Dim FName As String
        Dim getdataCAD() As Object
        Dim DirName As String

        FName = ""
        ' getdataCAD gets 501 entries, each set to an empty string, so the later copy from
        ' GetCadExData starts from known values.
        ReDim getdataCAD(500)
        iro = 0
        For a = 0 To 500
            getdataCAD(a) = ""
        Next
        ' From here on, any runtime error jumps to exit_error, including a file whose layout does
        ' not match the two arrays.
        On Error GoTo exit_error
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        ' FileChk selects the source path. Value 110 uses the first ListBox1 item, 111 uses
        ' Module1.RirekiName, and any other value uses OpenFileDialog1.FileName. All three
        ' branches then run the same steps.
        If FileChk = 110 Then   'CADのファイル名のとき
            DirName = (ListBox1.Items.Item(0)).ToString
            ' Dir returns an empty string when no normal file matches. In that case the read is
            ' skipped, but the ending block still runs.
            If Dir(DirName, FileAttribute.Normal) = "" Then
                System.Windows.Forms.Cursor.Current = Cursors.Default
                MessageBox.Show("ファイルがありません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                GoTo ending
            End If
            Panel進捗.BringToFront()
            ProgressBar進捗.Value = 0
            Panel進捗.Visible = True
            Label進捗.Text = "ＤＡＴＡ読込中"
            ' DoEvents lets the progress panel paint before the blocking file read starts.
            System.Windows.Forms.Application.DoEvents()

            Panel設計概要.Visible = False

            Group上部構造評点一般.Visible = False
            Group上部構造評点精密.Visible = False

            fileNO = FreeFile()
            FileOpen(fileNO, DirName, OpenMode.Binary, OpenAccess.Read)
            FileGet(fileNO, GetData)
            FileGet(fileNO, GetCadExData)
            FileClose(fileNO)
        ElseIf FileChk = 111 Then
            DirName = Module1.RirekiName
            If Dir(DirName, FileAttribute.Normal) = "" Then
                System.Windows.Forms.Cursor.Current = Cursors.Default
                MessageBox.Show("ファイルがありません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                GoTo ending
            End If
            Panel進捗.BringToFront()
            ProgressBar進捗.Value = 0
            Panel進捗.Visible = True
            Label進捗.Text = "ＤＡＴＡ読込中"
            System.Windows.Forms.Application.DoEvents()

            Panel設計概要.Visible = False

            Group上部構造評点一般.Visible = False
            Group上部構造評点精密.Visible = False

            fileNO = FreeFile()
            FileOpen(fileNO, DirName, OpenMode.Binary, OpenAccess.Read)
            FileGet(fileNO, GetData)
            FileGet(fileNO, GetCadExData)
            FileClose(fileNO)

        Else
            DirName = OpenFileDialog1.FileName
            If Dir(DirName, FileAttribute.Normal) = "" Then
                System.Windows.Forms.Cursor.Current = Cursors.Default
                MessageBox.Show("ファイルがありません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                GoTo ending
            End If
            Panel進捗.BringToFront()
            ProgressBar進捗.Value = 0
            Panel進捗.Visible = True
            Label進捗.Text = "ＤＡＴＡ読込中"
            System.Windows.Forms.Application.DoEvents()

            Panel設計概要.Visible = False


            Group上部構造評点一般.Visible = False
            Group上部構造評点精密.Visible = False

            fileNO = FreeFile()
            FileOpen(fileNO, OpenFileDialog1.FileName, OpenMode.Binary, OpenAccess.Read)
            FileGet(fileNO, GetData)
            FileGet(fileNO, GetCadExData)
            FileClose(fileNO)

        End If
        ' Text fields are taken straight from their slots. Slots 100 to 114 hold the building
        ' outline settings.
        ProgressBar進捗.Value = 10
        Text建物仕様屋根.Text = GetData(34)
        Text建物仕様外壁.Text = GetData(35)

        ' SaisyoChk stays False while values are loaded. It is set True after the counts are read,
        ' False again before the controls are filled, and True only at the end of the success
        ' path.
        SaisyoChk = False       ' CadData再表示フラグ　True=表示
        ' 建物の概要より取得
        YaneSyurui = GetData(100)
        Kaidate = GetData(101)
        JibanBairitu = GetData(103)
        JisinTiikiKeisu = GetData(104)
        TasetuTiku = GetData(105)
        SekisetuHukasa = GetData(106)
        ' Slot 108 is compared with the text "True", so it is stored as a string, not a Boolean.
        If GetData(108) = "True" Then
            WYukaSiyoHukinuke = True
            Check４ｍ吹抜.Checked = True
        Else
            WYukaSiyoHukinuke = False
            Check４ｍ吹抜.Checked = False
        End If
        TaiShindanKOHO = GetData(111)
        ' Any method value outside 1 to 3 falls back to 1. For example, a stored 0 or 5 becomes 1.
        If TaiShindanKOHO < 1 Or TaiShindanKOHO > 3 Then TaiShindanKOHO = 1
        WYukaSiyo = GetData(112)
        ' All three entries of WWSetugoNo and KabeSiyoHenkoChk get the same slot 113 value.
        For a = 1 To 3
            WWSetugoNo(a) = GetData(113)
            KabeSiyoHenkoChk(a) = GetData(113)
        Next

        '軸組配置図より取得
        LineCount = GetData(200)
        Kaku4Count = GetData(201)
        DfGRID = GetData(202)
        YukaGoseiCount = GetData(203)
        SaisyoChk = False       ' CadData再表示フラグ　True=表示

        ProgressBar進捗.Value = 20
        ' Val guards against an empty or non-numeric slot. Anything that does not parse to a
        ' positive number leaves KabeCount at 0.
        If Val(GetData(208)) > 0 Then
            KabeCount = GetData(208)
        Else
            KabeCount = 0
        End If
        SaisyoChk = True       ' CadData再表示フラグ　True=表示

        '基礎より取得
        KisoBunRui = GetData(239)
        KisoSiyoHenkoChk = KisoBunRui

        ProgressBar進捗.Value = 30
        Text地盤注意事項.Text = GetData(600)
        Text地形注意事項.Text = GetData(601)
        Text基礎注意事項.Text = GetData(602)


        ' Extension slots 13000 to 13500 become getdataCAD 0 to 500. For example, getdataCAD(7) is
        ' GetCadExData(13007).
        For a = 0 To 500
            getdataCAD(a) = GetCadExData((13000 + a))
        Next

        ' Blank entries 72 to 78 of EhimeSyosiki get the default text shown.
        If EhimeSyosiki(72) = "" Then EhimeSyosiki(72) = "平成"
        If EhimeSyosiki(73) = "" Then EhimeSyosiki(73) = "平成"
        If EhimeSyosiki(74) = "" Then EhimeSyosiki(74) = "平成"
        If EhimeSyosiki(75) = "" Then EhimeSyosiki(75) = "平成"
        If EhimeSyosiki(76) = "" Then EhimeSyosiki(76) = "平成"
        If EhimeSyosiki(77) = "" Then EhimeSyosiki(77) = "平成"
        If EhimeSyosiki(78) = "" Then EhimeSyosiki(78) = "平成"
        ' When SubFileChk is 3, entries 3, 7 and 8 are copied straight across. Otherwise entries 3
        ' and 8 are swapped, and only 7 keeps its position.
        If SubFileChk = 3 Then
            EhimeSyosiki(3) = getdataCAD(3)   ' 震度等・注意事項 ダイアログ　愛媛方式用　表題
            EhimeSyosiki(7) = getdataCAD(7)   ' 震度等・注意事項 ダイアログ　愛媛方式用　表題
            EhimeSyosiki(8) = getdataCAD(8)   ' 震度等・注意事項 ダイアログ　愛媛方式用　表題
        Else
            EhimeSyosiki(3) = getdataCAD(8)   ' 震度等・注意事項 ダイアログ　愛媛方式用　表題
            EhimeSyosiki(7) = getdataCAD(7)   ' 震度等・注意事項 ダイアログ　愛媛方式用　表題
            EhimeSyosiki(8) = getdataCAD(3)   ' 震度等・注意事項 ダイアログ　愛媛方式用　表題
        End If

        ProgressBar進捗.Value = 40
        '**  CadData の作成
        c = 0
        For a = 1 To 700
            For b = 0 To 29
                CadData(a, b) = GetData((1000 + (a * 40) + b))
            Next
            ' For kinds 6 and 74, a zero or blank column 29 defaults to 1.
            If CadData(a, 0) = 6 And Val(CadData(a, 29)) = 0.0 Then CadData(a, 29) = 1
            If CadData(a, 0) = 74 And Val(CadData(a, 29)) = 0.0 Then CadData(a, 29) = 1
        Next
        ' Rows 701 to 1000 come from GetCadExData using the same stride. Row 701 reads slots 40 to
        ' 69 and row 1000 ends at slot 12029, so these rows stay below the 13000 area used for
        ' getdataCAD.
        For a = 1 To 300
            For b = 0 To 29
                CadData(a + 700, b) = GetCadExData((a * 40) + b)
            Next
            If CadData(a + 700, 0) = 6 And Val(CadData(a + 700, 29)) = 0.0 Then CadData(a + 700, 29) = 1
            If CadData(a + 700, 0) = 74 And Val(CadData(a + 700, 29)) = 0.0 Then CadData(a + 700, 29) = 1


        Next
        '-----------------------------------------
        'ライン位置とサイズを移し変える
        For a = 1 To LineCount
            ' Kind-4 rows carry an encoded value in column 27, which is converted into the pair in
            ' columns 20 and 21: 58 gives (1,1), 59 gives (1,2), and anything else gives (0,0).
            ' Column 27 is always cleared afterwards.
            If CadData(a, 0) = 4 Then
                If CadData(a, 27) = 58 Then
                    CadData(a, 20) = 1
                    CadData(a, 21) = 1
                    CadData(a, 27) = 0
                ElseIf CadData(a, 27) = 59 Then
                    CadData(a, 20) = 1
                    CadData(a, 21) = 2
                    CadData(a, 27) = 0
                Else
                    CadData(a, 20) = 0
                    CadData(a, 21) = 0
                    CadData(a, 27) = 0
                End If
                ' Zero columns 16 and 23 inherit the building-wide values loaded above. That is
                ' why WWSetugoNo and KisoBunRui must be read before this loop.
                If Val(CadData(a, 16)) = 0 Then CadData(a, 16) = Val(WWSetugoNo(1))  ' 接合符号
                If Val(CadData(a, 23)) = 0 Then CadData(a, 23) = Val(KisoBunRui)     ' 基礎仕様
                ' Every kind-4 row is forced to 59 in column 7 and 20 in column 9, whatever the
                ' file held.
                CadData(a, 7) = 59
                CadData(a, 9) = 20
            ElseIf CadData(a, 0) = 300 Then
                For b = 0 To 29
                    CadData(a, b) = 0
                Next
            End If
        Next
        ProgressBar進捗.Value = 50
        '通じ番号　変換
        If LineCount > 1000 Then LineCount = 1000
        If LineCount <> 0 Then
            For a = 1 To LineCount
                ' Every kind-6 row ends with column 7 set to 26.
                If CadData(a, 0) = 6 And CadData(a, 7) <> 26 Then
                    CadData(a, 7) = 26
                End If
            Next
        End If

        ' Kind-5 rows are renumbered in sets of three. Original group numbers 1 to 50 are scanned
        ' in order, and each matching row gets the running number c. After the third row, c
        ' advances and the scan moves on to the next group number. For example, three rows tagged
        ' 2 followed by three rows tagged 5 become 1,1,1 and 2,2,2. If a group has fewer than
        ' three rows, the next group's rows continue the same number. Kaku3Count keeps the last
        ' number assigned.
        c = 0
        d = 0
        For b = 1 To 50
            For a = 1 To LineCount
                If CadData(a, 0) = 5 And CadData(a, 9) = b Then
                    If d = 0 And c = 0 Then c = 1
                    d = (d + 1)
                    CadData(a, 9) = c
                    Kaku3Count = c
                    If d = 3 Then
                        c = (c + 1)
                        d = 0
                        Exit For
                    End If
                End If
            Next
        Next
        '**  点・線配置図の格子　読込み
        '----------------------------
        If LineCount <> 0 Then

            For a = 1 To LineCount
                '*****************  CadData整合
                '**  CADデータチェック　線１＝線３
                If CadData(a, 0) = 4 And CadData(a, 1) = CadData(a, 3) And CadData(a, 2) > CadData(a, 4) Then
                    ' 垂直線の整合
                    GetData(30000) = CadData(a, 2)
                    CadData(a, 2) = CadData(a, 4)
                    CadData(a, 4) = GetData(30000)
                ElseIf CadData(a, 0) = 4 And CadData(a, 2) = CadData(a, 4) And CadData(a, 1) > CadData(a, 3) Then
                    '** 水平線の整合
                    GetData(30000) = CadData(a, 1)
                    CadData(a, 1) = CadData(a, 3)
                    CadData(a, 3) = GetData(30000)
                End If
            Next
        End If
        ' Values outside 0 to 2 leave the radio buttons as they were, and the same holds for the
        ' floor count below.
        If YaneSyurui = 0 Then
            Radio軽い建物.Checked = True
        ElseIf YaneSyurui = 1 Then
            Radio重い建物.Checked = True
        ElseIf YaneSyurui = 2 Then
            Radio非常に重い建物.Checked = True
        End If

        If Kaidate = 0 Then
            Radio平家建.Checked = True
        ElseIf Kaidate = 1 Then
            Radio２階建.Checked = True
        ElseIf Kaidate = 2 Then
            Radio３階建.Checked = True
        End If


        ProgressBar進捗.Value = 60

        ' Any stored value other than 1.2 is reset to 1. For example, a stored 1.5 or a blank
        ' becomes 1, which leaves the check box cleared.
        KonKozoWarimasi = GetData(114)
        If Val(KonKozoWarimasi) <> 1.2 Then KonKozoWarimasi = 1
        If KonKozoWarimasi = 1.2 Then
            Check非木造割増.Checked = True
        Else
            Check非木造割増.Checked = False
        End If
        '---------------------------------------
        If TaiShindanKOHO = 1 Then
            Radio在来軸組.Checked = True
        ElseIf TaiShindanKOHO = 2 Then
            Radio伝統構法.Checked = True
        End If

        ' 基礎工事
        If GetData(619) = True Then Radio基礎鉄筋１.Checked = True
        If GetData(620) = True Then Radio基礎鉄筋２.Checked = True
        If GetData(621) = True Then Radio基礎無筋１.Checked = True
        If GetData(622) = True Then Radio基礎無筋２.Checked = True
        If GetData(623) = True Then Radio基礎無筋２.Checked = True
        If GetData(624) = True Then Radio基礎玉石１.Checked = True
        If GetData(625) = True Then Radio基礎玉石２.Checked = True
        If GetData(626) = True Then Radio基礎その他.Checked = True
        If KisoBunRui = 1 Then
        ElseIf KisoBunRui = 2 Then
        ElseIf KisoBunRui = 3 Then
        End If

        If WYukaSiyo = 1 Then
            Radio床仕様１.Checked = True
        ElseIf WYukaSiyo = 2 Then
            Radio床仕様２.Checked = True
        ElseIf WYukaSiyo = 3 Then
            Radio床仕様３.Checked = True
        End If
        ' The check box is set again from WYukaSiyoHukinuke, and it gives the same result as the
        ' setting made at the start of the load.
        If WYukaSiyoHukinuke Then
            Check４ｍ吹抜.Checked = True
        Else
            Check４ｍ吹抜.Checked = False
        End If

        ProgressBar進捗.Value = 70

        ' 接合条件
        If WWSetugoNo(1) = 1 Then
            Radio接合一般１.Checked = True
        ElseIf WWSetugoNo(1) = 2 Then
            Radio接合一般２.Checked = True
        ElseIf WWSetugoNo(1) = 3 Then
            Radio接合一般３.Checked = True
        ElseIf WWSetugoNo(1) = 4 Then
            Radio接合一般４.Checked = True
        End If
        ' DfGRID is shown with one decimal place. For example, 910 displays as "910.0".
        Text１間寸法.Text = Format(DfGRID, "0.0")
        ProgressBar進捗.Value = 80
        SaisyoChk = False       ' CadData再表示フラグ　True=表示

        ' 劣化度・点数データの表示
        If GetData(560) = "True" Then
            Radio劣化１０年未満.Checked = True
        Else
            Radio劣化１０年以上.Checked = True
        End If
        If Radio劣化１０年未満.Checked Then
            If GetData(509) = 1 Then
                Check劣化１０未満１.Checked = True
            Else
                Check劣化１０未満１.Checked = False
            End If
            If GetData(510) = 1 Then
                Check劣化１０未満２.Checked = True
            Else
                Check劣化１０未満２.Checked = False
            End If
            If GetData(511) = 1 Then
                Check劣化１０未満３.Checked = True
            Else
                Check劣化１０未満３.Checked = False
            End If
            If GetData(512) = 1 Then
                Check劣化１０未満４.Checked = True
            Else
                Check劣化１０未満４.Checked = False
            End If
            If GetData(513) = 1 Then
                Check劣化１０未満５.Checked = True
            Else
                Check劣化１０未満５.Checked = False
            End If
            If GetData(514) = 1 Then
                Check劣化１０未満６.Checked = True
            Else
                Check劣化１０未満６.Checked = False
            End If
            If GetData(515) = 1 Then
                Check劣化１０未満７.Checked = True
            Else
                Check劣化１０未満７.Checked = False
            End If
            If GetData(516) = 1 Then
                Check劣化１０未満８.Checked = True
            Else
                Check劣化１０未満８.Checked = False
            End If
            If GetData(517) = 1 Then
                Check劣化１０未満９.Checked = True
            Else
                Check劣化１０未満９.Checked = False
            End If
            If GetData(518) = 1 Then
                Check劣化１０未満１０.Checked = True
            Else
                Check劣化１０未満１０.Checked = False
            End If
            If GetData(519) = 1 Then
                Check劣化１０未満１１.Checked = True
            Else
                Check劣化１０未満１１.Checked = False
            End If
            If GetData(520) = 1 Then
                Check劣化１０未満１２.Checked = True
            Else
                Check劣化１０未満１２.Checked = False
            End If
            If GetData(521) = 1 Then
                Check劣化１０未満１３.Checked = True
            Else
                Check劣化１０未満１３.Checked = False
            End If
        Else
            If GetData(509) = 1 Then
                Check劣化１０以上１.Checked = True
            Else
                Check劣化１０以上１.Checked = False
            End If
            If GetData(510) = 1 Then
                Check劣化１０以上２.Checked = True
            Else
                Check劣化１０以上２.Checked = False
            End If
            If GetData(511) = 1 Then
                Check劣化１０以上３.Checked = True
            Else
                Check劣化１０以上３.Checked = False
            End If
            If GetData(512) = 1 Then
                Check劣化１０以上４.Checked = True
            Else
                Check劣化１０以上４.Checked = False
            End If
            If GetData(513) = 1 Then
                Check劣化１０以上５.Checked = True
            Else
                Check劣化１０以上５.Checked = False
            End If
            If GetData(514) = 1 Then
                Check劣化１０以上６.Checked = True
            Else
                Check劣化１０以上６.Checked = False
            End If
            If GetData(515) = 1 Then
                Check劣化１０以上７.Checked = True
            Else
                Check劣化１０以上７.Checked = False
            End If
            If GetData(516) = 1 Then
                Check劣化１０以上８.Checked = True
            Else
                Check劣化１０以上８.Checked = False
            End If
            If GetData(517) = 1 Then
                Check劣化１０以上９.Checked = True
            Else
                Check劣化１０以上９.Checked = False
            End If
            If GetData(518) = 1 Then
                Check劣化１０以上１０.Checked = True
            Else
                Check劣化１０以上１０.Checked = False
            End If
            If GetData(519) = 1 Then
                Check劣化１０以上１１.Checked = True
            Else
                Check劣化１０以上１１.Checked = False
            End If
            If GetData(520) = 1 Then
                Check劣化１０以上１２.Checked = True
            Else
                Check劣化１０以上１２.Checked = False
            End If
            If GetData(521) = 1 Then
                Check劣化１０以上１３.Checked = True
            Else
                Check劣化１０以上１３.Checked = False
            End If
        End If
        ' The 13 score check boxes come from slots 522 to 534 no matter which age group was
        ' chosen. Any value other than 1 clears the box.
        If GetData(522) = 1 Then
            Check劣化点数１.Checked = True
        Else
            Check劣化点数１.Checked = False
        End If
        If GetData(523) = 1 Then
            Check劣化点数２.Checked = True
        Else
            Check劣化点数２.Checked = False
        End If
        If GetData(524) = 1 Then
            Check劣化点数３.Checked = True
        Else
            Check劣化点数３.Checked = False
        End If
        If GetData(525) = 1 Then
            Check劣化点数４.Checked = True
        Else
            Check劣化点数４.Checked = False
        End If
        If GetData(526) = 1 Then
            Check劣化点数５.Checked = True
        Else
            Check劣化点数５.Checked = False
        End If
        If GetData(527) = 1 Then
            Check劣化点数６.Checked = True
        Else
            Check劣化点数６.Checked = False
        End If
        If GetData(528) = 1 Then
            Check劣化点数７.Checked = True
        Else
            Check劣化点数７.Checked = False
        End If
        If GetData(529) = 1 Then
            Check劣化点数８.Checked = True
        Else
            Check劣化点数８.Checked = False
        End If
        If GetData(530) = 1 Then
            Check劣化点数９.Checked = True
        Else
            Check劣化点数９.Checked = False
        End If
        If GetData(531) = 1 Then
            Check劣化点数１０.Checked = True
        Else
            Check劣化点数１０.Checked = False
        End If
        If GetData(532) = 1 Then
            Check劣化点数１１.Checked = True
        Else
            Check劣化点数１１.Checked = False
        End If
        If GetData(533) = 1 Then
            Check劣化点数１２.Checked = True
        Else
            Check劣化点数１２.Checked = False
        End If
        If GetData(534) = 1 Then
            Check劣化点数１３.Checked = True
        Else
            Check劣化点数１３.Checked = False
        End If

        ProgressBar進捗.Value = 90
        ' The first tab is shown, and every toolbar button gets its default image, with the
        ' outline button marked as checked.
        TabControl1.Visible = True
        TabControl1.SelectedTab = TabControl1.TabPages.Item(0)

        ToolStrip概要.Checked = True
        ToolStrip概要.Image = My.Resources.Resources.Settei2
        ToolStrip１階.Image = My.Resources.Resources.K1f1
        ToolStrip２階.Image = My.Resources.Resources.K2f1
        ToolStrip３階.Image = My.Resources.Resources.K3f1
        ToolStrip計算結果.Image = My.Resources.Resources.keisan01
        ToolStripＸ方向軸組.Image = My.Resources.Resources.Xjiku1
        ToolStripＹ方向軸組.Image = My.Resources.Resources.Yjiku1
        ToolStrip斜め軸組.Image = My.Resources.Resources.Njiku1

        ' Floor buttons are enabled up to the stored floor count: 0 enables floor 1 only, 1
        ' enables floors 1 and 2, and 2 enables all three. Other values leave the buttons
        ' unchanged.
        Select Case Kaidate
            Case 0
                ToolStrip１階.Enabled = True
                ToolStrip２階.Enabled = False
                ToolStrip３階.Enabled = False
            Case 1
                ToolStrip１階.Enabled = True
                ToolStrip２階.Enabled = True
                ToolStrip３階.Enabled = False
            Case 2
                ToolStrip１階.Enabled = True
                ToolStrip２階.Enabled = True
                ToolStrip３階.Enabled = True
        End Select

        SaisyoChk = True       ' CadData再表示フラグ　True=表示

        ' HozonCHK and the six flags copied from it are all reset to False, and GaiyoSetteiCHK is
        ' cleared as well.
        HozonCHK = False
        stuvwxy = HozonCHK
        stuuwxy = HozonCHK
        stuvvxy = HozonCHK
        stuvxxy = HozonCHK
        sttvwxy = HozonCHK
        stuwwxy = HozonCHK
        GaiyoSetteiCHK = False
        System.Windows.Forms.Cursor.Current = Cursors.Default
' Both the success path and the missing-file path arrive here. RekkaKeisan always runs with
' RekkaKensyoKeisanChk set True for the duration of the call.
ending:
        RekkaKensyoKeisanChk = True
        Call RekkaKeisan()
        RekkaKensyoKeisanChk = False

        ProgressBar進捗.Value = 100
        Label支持１階面1.Text = ""
        ' The progress panel is hidden and Panel設計概要 and Group上部構造評点一般 are shown again.
        ' Group上部構造評点精密 stays hidden.
        Panel進捗.Visible = False
        Panel設計概要.Visible = True
        Group上部構造評点一般.Visible = True

        Exit Sub

' Any error after the On Error line lands here. The message is suppressed while SaisyoYomiChk is
' True, and FileNew runs with GamenHyojiChk raised so the form resets to a new document.
exit_error:
        FileClose(fileNO)
        System.Windows.Forms.Cursor.Current = Cursors.Default
        If SaisyoYomiChk = False Then
            MessageBox.Show("読込ファイルの形式が違います。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
        Panel進捗.Visible = False
        GamenHyojiChk = True       ' 画面再表示ファラグ
        Call Module1.FileNew()
        GamenHyojiChk = False       ' 画面再表示ファラグ
        Exit Sub
    End Sub

End Class
