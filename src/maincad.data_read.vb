' Loads a saved diagnosis project into the form. FileChk picks one of four sources, and KabeArray
' and RSArray are read from it in binary. Values at fixed slot positions in those arrays are then
' copied into shared fields, arrays and controls. Along the way it recomputes derived data such as
' the ratio-scaled brace values in KabeYoso, the regrouped CAD rows and the deterioration
' round-down choice, then recolours the score labels. Dialogs then reconcile stored options with
' the current environment settings. After the error trap is set, any runtime error jumps to
' BuxExit, which closes the file and starts a new project through FileNew. Later steps read fields
' set earlier, such as TaiShindan, Kaidate, TairyokuKeisan and LineCount, so the order of the
' blocks matters.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes no arguments and returns nothing. Its inputs are form state set before the call
    ''' (FileChk, KihonFolder, ListBox1, RirekiName, KanrenFileName, OpenFileDialog1, PTypeChk) and
    ''' its outputs are the form's shared fields and controls. Every slot number below is a position
    ''' in one of the two arrays read from the file, so each index here must match the layout of the
    ''' saved file.
    ''' </summary>
    Private Sub data_read()
        ' Both arrays span indices 0 to 36000 and are filled by FileGet in the order they are
        ' passed. KabeArray holds the main settings, wall rows 0-9 and CAD rows 1-700. RSArray
        ' holds CAD rows 701-1000, wall rows 10-39, axis data and the area figures.
        Dim KabeArray(36000) As Object

        Dim RSArray(36000) As Object

        ' Houkoku records whether the slot 207 flag changed DFRenkabe: 1 for a change to True, 2
        ' for a change to False, 3 for an unreadable flag, and 0 when the flag is not considered.
        ' Only 1 and 2 lead to a message near the end.
        Dim Houkoku As Object
        Dim i, j, k, m As Integer
        ' KWKCHK is reused for three unrelated strings: the slot 231 text, the recomputed
        ' deterioration factor, and the slot 250 text. Each use overwrites the previous one.
        Dim KWKCHK As String
        KWKCHK = ""
        Houkoku = 0

        ' Cleared before the error trap is set, so all 501 entries are empty even if the load then
        ' fails before any file value reaches them.
        For i = 0 To 500
            EhimeSyosiki(i) = ""
        Next i
        ' From here every runtime error jumps to BuxExit. That includes a failed FileGet, a slot
        ' value that cannot be converted for a control, and an empty ListBox1.
        On Error GoTo BuxExit
        ' The wait cursor is reset on the missing-file path, on BuxExit, and after the controls
        ' are filled.
        Cursor.Current = Cursors.WaitCursor

        ' FileChk picks the source: 100 reads AUTOSAVE.ta5n from KihonFolder, 110 the first path
        ' in ListBox1, and 111 RirekiName. Any other value uses KanrenFileName when it is set,
        ' else the dialog's file name. All four branches then read the same two arrays the same
        ' way.
        If FileChk = 100 Then
            Dim HiddenFileName As String
            Dim FilePath As String

            FilePath = KihonFolder + "\AUTOSAVE.ta5n"
            ' Dir returns "" for a missing file. The jump lands at FILENASI, which only shows the
            ' screens again.
            If Dir(FilePath) = "" Then
                Cursor.Current = Cursors.Default
                MessageBox.Show("ファイルがありません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                GoTo FILENASI
            End If
            ' When HAYAIMONOGATI is set, a hidden file named by KanriPCname is removed first. Dir
            ' with the Hidden attribute finds it, and its attributes are reset to Normal before
            ' File.Delete.
            If HAYAIMONOGATI = True Then
                HiddenFileName = Dir(KanriPCname, FileAttribute.Hidden)
                If HiddenFileName <> "" Then
                    SetAttr(KanriPCname, FileAttribute.Normal)
                    System.IO.File.Delete(KanriPCname)
                End If
            End If
            ' Both are reset whether or not a file was deleted, so the removal is attempted at
            ' most once each time the flag is set.
            HAYAIMONOGATI = False
            KanriPCname = ""

            ' Only the autosave branch clears YomikomiFileName; the other sources leave it as it
            ' was.
            YomikomiFileName = ""
            ' The progress panel is brought forward and DoEvents lets it paint before the blocking
            ' read. The design and score panels stay hidden until the controls are refilled.
            Panel進捗.BringToFront()
            ProgressBar進捗.Value = 0
            Panel進捗.Visible = True
            Label進捗.Text = "ＤＡＴＡ読込中"
            Application.DoEvents()
            Panel設計概要.Visible = False
            Group上部構造評点一般.Visible = False
            Group上部構造評点精密.Visible = False
            ' fileNO is a form field rather than a local, so BuxExit can close the same handle if
            ' a FileGet throws.
            fileNO = FreeFile()
            FileOpen(fileNO, FilePath, OpenMode.Binary, OpenAccess.Read)
            ' KabeArray must be read before RSArray; swapping the two calls would put each block
            ' of the file into the wrong array.
            FileGet(fileNO, KabeArray)
            FileGet(fileNO, RSArray)
            FileClose(fileNO)
        ElseIf FileChk = 110 Then
            Dim FilePath As String
            ' Items(0) raises an error when the list is empty, which lands at BuxExit rather than
            ' at the missing-file message.
            FilePath = ListBox1.Items(0).ToString
            If Dir(FilePath) = "" Then
                Cursor.Current = Cursors.Default
                MessageBox.Show("ファイルがありません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                GoTo FILENASI
            End If

            Panel進捗.BringToFront()
            ProgressBar進捗.Value = 0
            Panel進捗.Visible = True
            Label進捗.Text = "ＤＡＴＡ読込中"
            Application.DoEvents()
            Panel設計概要.Visible = False
            Group上部構造評点一般.Visible = False
            Group上部構造評点精密.Visible = False
            fileNO = FreeFile()
            FileOpen(fileNO, FilePath, OpenMode.Binary, OpenAccess.Read)
            FileGet(fileNO, KabeArray)
            FileGet(fileNO, RSArray)
            FileClose(fileNO)
        ElseIf FileChk = 111 Then
            Dim FilePath As String
            FilePath = RirekiName
            If Dir(FilePath) = "" Then
                Cursor.Current = Cursors.Default
                MessageBox.Show("ファイルがありません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                GoTo FILENASI
            End If

            Panel進捗.BringToFront()
            ProgressBar進捗.Value = 0
            Panel進捗.Visible = True
            Label進捗.Text = "ＤＡＴＡ読込中"
            Application.DoEvents()
            Panel設計概要.Visible = False
            Group上部構造評点一般.Visible = False
            Group上部構造評点精密.Visible = False
            fileNO = FreeFile()
            FileOpen(fileNO, FilePath, OpenMode.Binary, OpenAccess.Read)
            FileGet(fileNO, KabeArray)
            FileGet(fileNO, RSArray)
            FileClose(fileNO)
        Else
            Dim FilePath As String
            ' A non-empty KanrenFileName takes precedence over whatever the dialog last selected.
            If KanrenFileName <> "" Then
                FilePath = KanrenFileName
            Else
                FilePath = OpenFileDialog1.FileName
            End If
            If Dir(FilePath) = "" Then
                Cursor.Current = Cursors.Default
                MessageBox.Show("ファイルがありません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                GoTo FILENASI
            End If

            Panel進捗.BringToFront()
            ProgressBar進捗.Value = 0
            Panel進捗.Visible = True
            Label進捗.Text = "ＤＡＴＡ読込中"
            Application.DoEvents()
            Panel設計概要.Visible = False
            Group上部構造評点一般.Visible = False
            Group上部構造評点精密.Visible = False
            fileNO = FreeFile()
            FileOpen(fileNO, FilePath, OpenMode.Binary, OpenAccess.Read)
            FileGet(fileNO, KabeArray)
            FileGet(fileNO, RSArray)
            FileClose(fileNO)
        End If

        ' Progress advances in steps of 10 as each group of slots is applied; the values mark
        ' stages, not bytes read.
        ProgressBar進捗.Value = 10

        '表示されている項目の、各棟面積領域
        For j = 1 To 3
            ' Each floor j owns ten RSArray slots starting at 35600 + (j - 1) * 10, and offsets 0
            ' to 8 are used. For j = 2 the nine areas come from 35610 to 35618. Val turns blanks
            ' into 0.
            TyokuYukaMenseki(j) = Val(RSArray(35600 + (j - 1) * 10))
            TyokuBalMenseki(j) = Val(RSArray(35601 + (j - 1) * 10))
            TyokuKoyaMenseki(j) = Val(RSArray(35602 + (j - 1) * 10))
            TyokuOHMenseki(j) = Val(RSArray(35603 + (j - 1) * 10))
            TyokuPochMenseki(j) = Val(RSArray(35604 + (j - 1) * 10))
            TyokuHukiMenseki(j) = Val(RSArray(35605 + (j - 1) * 10))
            TyokuKoryoMenseki(j) = Val(RSArray(35606 + (j - 1) * 10))
            TyokuSinseiMenseki(j) = Val(RSArray(35607 + (j - 1) * 10))
            TyokuKoryoHoseiMenseki(j) = Val(RSArray(35608 + (j - 1) * 10))
        Next j

        '作業領域読込
        SaisyoChk = False
        ' These settings come from KabeArray slots 100-107 and 155-159 and are stored as read,
        ' without Val, so later comparisons depend on whatever the file held.
        YaneSyurui = KabeArray(100)
        Kaidate = KabeArray(101)
        JibanSyurui = KabeArray(102)
        JibanBairitu = KabeArray(103)
        JisinTiikiKeisu = KabeArray(104)
        TasetuTiku = KabeArray(105)
        SekisetuHukasa = KabeArray(106)
        SekisetuNoki = KabeArray(155)
        SekisetuJisin = KabeArray(156)
        SekisetuTaniJ = KabeArray(157)
        SekisetuYane = KabeArray(158)
        SekisetuTuika = KabeArray(159)
        JisinTiikiKeisuButton = KabeArray(107)
        ' Only the exact text True sets the flag and ticks the 4 m box. Any other value leaves
        ' both as they were before loading.
        If KabeArray(108) = "True" Then
            WYukaSiyoHukinuke = KabeArray(108)
            Check４ｍ吹抜.Checked = True
        End If

        ' A PTypeChk match forces the general method (TaiShindan 1) whatever slot 110 says. If the
        ' file was made with method 2 and slot 115 is 1, TairyokuKeisan becomes 2 instead. The
        ' same adjustment is repeated further down before the radio buttons are set.
        If PTypeChk = 859746220 Then
            TaiShindan = 1
            TairyokuKeisan = KabeArray(115)
            If KabeArray(110) = 2 Then
                If KabeArray(115) = 1 Then
                    TairyokuKeisan = 2
                End If
            End If
        Else
            ' Outside the match, slot 110 must be 1 or 2; anything else is reported to the user
            ' and loaded as the general method.
            If KabeArray(110) = 1 Or KabeArray(110) = 2 Then
                TaiShindan = KabeArray(110)
            Else
                MessageBox.Show("読込ファイルの中で、診断方法が、不明となっています。" + vbCr + vbCr + "診断方法を、「一般診断法」として、読み込みます。" + vbCr + vbCr + "「精密診断法１」の場合は、" + vbCr + "各種設定を確認する必要があります。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                TaiShindan = 1
            End If
            TairyokuKeisan = KabeArray(115)
            ' YaneSyuruiKaju is only taken from slot 109 when TairyokuKeisan is 1 and the value is
            ' 0, 1 or 2; every other case keeps its previous value.
            If TairyokuKeisan = 1 Then
                If Val(KabeArray(109)) = 0 Then
                    YaneSyuruiKaju = 0
                ElseIf Val(KabeArray(109)) = 1 Then
                    YaneSyuruiKaju = 1
                ElseIf Val(KabeArray(109)) = 2 Then
                    YaneSyuruiKaju = 2
                End If
            End If
        End If

        ' Values outside 1 to 3 fall back to 1, so exactly one of the three method radio buttons
        ' is selected later on.
        TaiShindanKOHO = KabeArray(111)
        If TaiShindanKOHO < 1 Or TaiShindanKOHO > 3 Then
            TaiShindanKOHO = 1
        End If
        WYukaSiyo = KabeArray(112)
        KakuMensekiKeisan = KabeArray(116)


        ' The general method stores one joint grade in slot 113 and copies it to all three floors.
        ' Method 2 stores one grade per floor in slots 117 to 119.
        If TaiShindan = 1 Then
            WWSetugoNo(1) = KabeArray(113)
            WWSetugoNo(2) = KabeArray(113)
            WWSetugoNo(3) = KabeArray(113)
        Else
            WWSetugoNo(1) = KabeArray(117)
            WWSetugoNo(2) = KabeArray(118)
            WWSetugoNo(3) = KabeArray(119)
        End If
        ' Slots 121-123, 131-133 and 141-143 hold the per-floor required strength and the X and Y
        ' wall totals; for j = 3 they are 123, 133 and 143.
        For j = 1 To 3
            HituyoTairyoku(j) = Val(KabeArray(120 + j))
            SumKabeRyoXK(j) = Val(KabeArray(130 + j))
            SumKabeRyoYK(j) = Val(KabeArray(140 + j))
        Next j

        ' Mid takes the text in slot 1 from its fifth character onward. When Val of that is at
        ' least 1.2, the eight SyokiGoseiTeigen values are read from slots 160-167; otherwise the
        ' current values are kept. A stored 0 is then replaced by 0.7 for rows 0 and 1 and by 1
        ' for rows 2 and 3.
        If Val(Mid(KabeArray(1), 5)) >= 1.2 Then
            SyokiGoseiTeigen(0, 2) = Val(KabeArray(160))
            SyokiGoseiTeigen(0, 3) = Val(KabeArray(161))
            SyokiGoseiTeigen(1, 2) = Val(KabeArray(162))
            SyokiGoseiTeigen(1, 3) = Val(KabeArray(163))
            SyokiGoseiTeigen(2, 2) = Val(KabeArray(164))
            SyokiGoseiTeigen(2, 3) = Val(KabeArray(165))
            SyokiGoseiTeigen(3, 2) = Val(KabeArray(166))
            SyokiGoseiTeigen(3, 3) = Val(KabeArray(167))
            If SyokiGoseiTeigen(0, 2) = 0 Then SyokiGoseiTeigen(0, 2) = 0.7
            If SyokiGoseiTeigen(0, 3) = 0 Then SyokiGoseiTeigen(0, 3) = 0.7
            If SyokiGoseiTeigen(1, 2) = 0 Then SyokiGoseiTeigen(1, 2) = 0.7
            If SyokiGoseiTeigen(1, 3) = 0 Then SyokiGoseiTeigen(1, 3) = 0.7
            If SyokiGoseiTeigen(2, 2) = 0 Then SyokiGoseiTeigen(2, 2) = 1
            If SyokiGoseiTeigen(2, 3) = 0 Then SyokiGoseiTeigen(2, 3) = 1
            If SyokiGoseiTeigen(3, 2) = 0 Then SyokiGoseiTeigen(3, 2) = 1
            If SyokiGoseiTeigen(3, 3) = 0 Then SyokiGoseiTeigen(3, 3) = 1
        End If
        ' LineCount is the number of CAD rows in use. It is capped at 1000 further down, because
        ' CadData is filled only for rows 1 to 1000.
        LineCount = KabeArray(200)
        Kaku4Count = KabeArray(201)
        DfGRID = KabeArray(202)
        YukaGoseiCount = KabeArray(203)
        KyoyoHensinRitu = KabeArray(204)
        Miman900Chk = KabeArray(205)

        SaisyoChk = False
        ' The file value is applied first, then TairyokuKeisan 1 overrides it by disabling and
        ' unticking the box.
        If KabeArray(206) = 1 Then
            Check形状割増.Checked = True
        Else
            Check形状割増.Checked = False
        End If
        If TairyokuKeisan = 1 Then
            Check形状割増.Enabled = False
            Check形状割増.Checked = False
        Else
            Check形状割増.Enabled = True
        End If

        ' The slot 207 flag is only considered when Miman900Chk is False, and it must be exactly
        ' True or False. Comparing it with the previous DFRenkabe sets Houkoku, so the later
        ' message fires only on a change. An unreadable value sets 3 and leaves DFRenkabe
        ' untouched.
        If Miman900Chk = False Then
            If KabeArray(207) = "True" Then
                If DFRenkabe = False Then
                    Houkoku = 1
                End If
                DFRenkabe = True
            ElseIf KabeArray(207) = "False" Then
                If DFRenkabe = True Then
                    Houkoku = 2
                End If
                DFRenkabe = False
            Else
                Houkoku = 3
            End If
        End If

        ProgressBar進捗.Value = 20

        ' A non-positive or non-numeric slot 208 gives KabeCount 0, which also suppresses the
        ' later message about walls shorter than 900 mm.
        If Val(KabeArray(208)) > 0 Then
            KabeCount = KabeArray(208)
        Else
            KabeCount = 0
        End If
        SaisyoChk = True
        HokokusyoBango = KabeArray(210)


        'ＤＡＴＡ読み込み壁データの作成
        '****************作業計算用データ*******************

        '制震壁付き設定
        If KabeArray(215) = 1 Then
            ' Slot 215 equal to 1 ticks the box, enables the related radio button and sets
            ' Danper2UMUchk. The three text boxes are filled from 216-218 in either case.
            Check制震壁付.Checked = True
            RadioButton制震壁.Enabled = True
            Danper2UMUchk = True
        Else
            Check制震壁付.Checked = False
            RadioButton制震壁.Enabled = False
            Danper2UMUchk = False
        End If
        Text制震壁付.Text = KabeArray(216)
        Text制震壁付耐力.Text = KabeArray(217)
        Text制震壁付剛性.Text = KabeArray(218)

        '制震仕口付き設定
        If KabeArray(220) = 1 Then
            ' Unlike the wall damper block above, the three joint text boxes are only refreshed
            ' when slot 220 is 1. Otherwise they keep whatever they showed before the load.
            Check制震仕口.Checked = True
            Text制震仕口.Text = KabeArray(221)
            Text制震仕口耐力.Text = KabeArray(222)
            Text制震仕口剛性.Text = KabeArray(223)
        Else
            Check制震仕口.Checked = False
        End If

        ' SaisyoChk is switched to False while this box is set and back to True afterwards. The
        ' flag is shared form state, so its value during each control change depends on this
        ' order.
        SaisyoChk = False
        If KabeArray(236) = "True" Then
            Check劣化補強後09.Checked = True
            RekkaHokyoChk = True
        Else
            Check劣化補強後09.Checked = False
            RekkaHokyoChk = False
        End If

        SaisyoChk = True
        '偏心充足計算
        If KabeArray(240) = "1" Then
            Check偏心充足計算.Checked = True
        Else
            Check偏心充足計算.Checked = False
        End If

        '計算の場合
        For k = 0 To 9
            ' Rows 0-9 of KabeYoso come from KabeArray in blocks of 11 starting at 300 + k * 11 (k
            ' = 2 uses 322 to 332), with column 7 taken separately from 410 + k. Text columns 0-2
            ' are only overwritten when the slot is not the text 0, so a stored 0 keeps the value
            ' already in KabeYoso.
            If Not KabeArray(300 + k * 11) = "0" Then
                KabeYoso(k, 0) = KabeArray(300 + k * 11)
            End If
            If Not KabeArray(301 + k * 11) = "0" Then
                KabeYoso(k, 1) = KabeArray(301 + k * 11)
            End If
            If Not KabeArray(302 + k * 11) = "0" Then
                KabeYoso(k, 2) = KabeArray(302 + k * 11)
            End If
            KabeYoso(k, 3) = Val(KabeArray(303 + k * 11))
            KabeYoso(k, 4) = Val(KabeArray(304 + k * 11))
            KabeYoso(k, 5) = Val(KabeArray(305 + k * 11))
            KabeYoso(k, 6) = Val(KabeArray(306 + k * 11))
            ' File order is not column order: slots 307-310 fill columns 8-11, leaving column 7 to
            ' the separate run at 410.
            KabeYoso(k, 8) = Val(KabeArray(307 + k * 11))
            KabeYoso(k, 9) = Val(KabeArray(308 + k * 11))
            KabeYoso(k, 10) = Val(KabeArray(309 + k * 11))
            KabeYoso(k, 11) = Val(KabeArray(310 + k * 11))
            KabeYoso(k, 7) = Val(KabeArray(410 + k))
            ' Column 7 is a ratio. Only values strictly between 0 and 1 trigger recomputation of
            ' columns 6 and 11; otherwise the stored values are used as read.
            If Val(KabeYoso(k, 7)) > 0 And Val(KabeYoso(k, 7)) < 1 Then
                ' The four mud-wall brace labels are tested before the plain brace label because
                ' each also contains that text; reordering would send them to the generic formula.
                ' Each mud-wall case adds its base c to column 3, adds (column 4 - c) times the
                ' ratio, then adds column 5, and truncates to two decimals. With c = 2.4, columns
                ' 3, 4, 5 = 1.0, 4.0, 0 and ratio 0.5: 1.0 + 2.4 + 1.6 * 0.5 = 4.2, then 420.01
                ' truncates to 420, giving 4.20.
                If InStr(KabeYoso(k, 1), "土塗壁40≦t<50 筋かい") > 0 Then
                    KabeYoso(k, 6) = Fix((Val(KabeYoso(k, 3)) + 2.4 + (Val(KabeYoso(k, 4)) - 2.4) * Val(KabeYoso(k, 7)) + Val(KabeYoso(k, 5))) * 100 + 0.01) / 100
                ElseIf InStr(KabeYoso(k, 1), "土塗壁50≦t<70 筋かい") > 0 Then
                    KabeYoso(k, 6) = Fix((Val(KabeYoso(k, 3)) + 2.8 + (Val(KabeYoso(k, 4)) - 2.8) * Val(KabeYoso(k, 7)) + Val(KabeYoso(k, 5))) * 100 + 0.01) / 100
                ElseIf InStr(KabeYoso(k, 1), "土塗壁70≦t<90 筋かい") > 0 Then
                    KabeYoso(k, 6) = Fix((Val(KabeYoso(k, 3)) + 3.5 + (Val(KabeYoso(k, 4)) - 3.5) * Val(KabeYoso(k, 7)) + Val(KabeYoso(k, 5))) * 100 + 0.01) / 100
                ElseIf InStr(KabeYoso(k, 1), "土塗壁90≦t 筋かい") > 0 Then
                    KabeYoso(k, 6) = Fix((Val(KabeYoso(k, 3)) + 3.9 + (Val(KabeYoso(k, 4)) - 3.9) * Val(KabeYoso(k, 7)) + Val(KabeYoso(k, 5))) * 100 + 0.01) / 100
                ElseIf InStr(KabeYoso(k, 1), "筋かい") > 0 Then
                    ' The generic brace case scales all of column 4 by the ratio. A label with no
                    ' brace text leaves column 6 as read. Adding 0.01 before Fix keeps a product
                    ' such as 419.9999 from truncating to 419.
                    KabeYoso(k, 6) = Fix((Val(KabeYoso(k, 3)) + Val(KabeYoso(k, 4)) * Val(KabeYoso(k, 7)) + Val(KabeYoso(k, 5))) * 100 + 0.01) / 100
                End If

                ' The result is capped at 10 for the general method and at 14 for method 2. Other
                ' TaiShindan values get no cap.
                If TaiShindan = 1 And KabeYoso(k, 6) > 10 Then
                    KabeYoso(k, 6) = 10
                End If
                If TaiShindan = 2 And KabeYoso(k, 6) > 14 Then
                    KabeYoso(k, 6) = 14
                End If
                ' Column 11 follows the same pattern, using integer bases 480, 560, 680 and 750
                ' with columns 8-10. Example: base 480, column 8 = 0, column 9 = 1000, column 10 =
                ' 0 and ratio 0.5 give 480 + 520 * 0.5 = 740.
                If InStr(KabeYoso(k, 1), "土塗壁40≦t<50 筋かい") > 0 Then
                    KabeYoso(k, 11) = Val(KabeYoso(k, 8)) + 480 + (Val(KabeYoso(k, 9)) - 480) * Val(KabeYoso(k, 7)) + Val(KabeYoso(k, 10))
                ElseIf InStr(KabeYoso(k, 1), "土塗壁50≦t<70 筋かい") > 0 Then
                    KabeYoso(k, 11) = Val(KabeYoso(k, 8)) + 560 + (Val(KabeYoso(k, 9)) - 560) * Val(KabeYoso(k, 7)) + Val(KabeYoso(k, 10))
                ElseIf InStr(KabeYoso(k, 1), "土塗壁70≦t<90 筋かい") > 0 Then
                    KabeYoso(k, 11) = Val(KabeYoso(k, 8)) + 680 + (Val(KabeYoso(k, 9)) - 680) * Val(KabeYoso(k, 7)) + Val(KabeYoso(k, 10))
                ElseIf InStr(KabeYoso(k, 1), "土塗壁90≦t 筋かい") > 0 Then
                    KabeYoso(k, 11) = Val(KabeYoso(k, 8)) + 750 + (Val(KabeYoso(k, 9)) - 750) * Val(KabeYoso(k, 7)) + Val(KabeYoso(k, 10))
                ElseIf InStr(KabeYoso(k, 1), "筋かい") > 0 Then
                    KabeYoso(k, 11) = Val(KabeYoso(k, 8)) + Val(KabeYoso(k, 9)) * Val(KabeYoso(k, 7)) + Val(KabeYoso(k, 10))
                End If
                ' Fix after adding 0.01 makes column 11 a whole number. This runs for every row
                ' that reached this block, including rows whose label matched none of the cases.
                KabeYoso(k, 11) = Fix(KabeYoso(k, 11) + 0.01)
            End If
        Next

        '計算B面の場合
        For k = 0 To 9
            ' Rows 10-19 use the same layout from RSArray starting at 13700, with the ratio at
            ' 13810 + k. The derivation below matches the rows 0-9 loop.
            If Not RSArray(13700 + k * 11) = "0" Then
                KabeYoso(k + 10, 0) = RSArray(13700 + k * 11)
            End If
            If Not RSArray(13701 + k * 11) = "0" Then
                KabeYoso(k + 10, 1) = RSArray(13701 + k * 11)
            End If
            If Not RSArray(13702 + k * 11) = "0" Then
                KabeYoso(k + 10, 2) = RSArray(13702 + k * 11)
            End If
            KabeYoso(k + 10, 3) = Val(RSArray(13703 + k * 11))
            KabeYoso(k + 10, 4) = Val(RSArray(13704 + k * 11))
            KabeYoso(k + 10, 5) = Val(RSArray(13705 + k * 11))
            KabeYoso(k + 10, 6) = Val(RSArray(13706 + k * 11))
            KabeYoso(k + 10, 8) = Val(RSArray(13707 + k * 11))
            KabeYoso(k + 10, 9) = Val(RSArray(13708 + k * 11))
            KabeYoso(k + 10, 10) = Val(RSArray(13709 + k * 11))
            KabeYoso(k + 10, 11) = Val(RSArray(13710 + k * 11))
            KabeYoso(k + 10, 7) = Val(RSArray(13810 + k))
            If Val(KabeYoso(k + 10, 7)) > 0 And Val(KabeYoso(k + 10, 7)) < 1 Then
                If InStr(KabeYoso(k + 10, 1), "土塗壁40≦t<50 筋かい") > 0 Then
                    KabeYoso(k + 10, 6) = Fix((Val(KabeYoso(k + 10, 3)) + 2.4 + (Val(KabeYoso(k + 10, 4)) - 2.4) * Val(KabeYoso(k + 10, 7)) + Val(KabeYoso(k + 10, 5))) * 100 + 0.01) / 100
                ElseIf InStr(KabeYoso(k + 10, 1), "土塗壁50≦t<70 筋かい") > 0 Then
                    KabeYoso(k + 10, 6) = Fix((Val(KabeYoso(k + 10, 3)) + 2.8 + (Val(KabeYoso(k + 10, 4)) - 2.8) * Val(KabeYoso(k + 10, 7)) + Val(KabeYoso(k + 10, 5))) * 100 + 0.01) / 100
                ElseIf InStr(KabeYoso(k + 10, 1), "土塗壁70≦t<90 筋かい") > 0 Then
                    KabeYoso(k + 10, 6) = Fix((Val(KabeYoso(k + 10, 3)) + 3.5 + (Val(KabeYoso(k + 10, 4)) - 3.5) * Val(KabeYoso(k + 10, 7)) + Val(KabeYoso(k + 10, 5))) * 100 + 0.01) / 100
                ElseIf InStr(KabeYoso(k + 10, 1), "土塗壁90≦t 筋かい") > 0 Then
                    KabeYoso(k + 10, 6) = Fix((Val(KabeYoso(k + 10, 3)) + 3.9 + (Val(KabeYoso(k + 10, 4)) - 3.9) * Val(KabeYoso(k + 10, 7)) + Val(KabeYoso(k + 10, 5))) * 100 + 0.01) / 100
                ElseIf InStr(KabeYoso(k + 10, 1), "筋かい") > 0 Then
                    KabeYoso(k + 10, 6) = Fix((Val(KabeYoso(k + 10, 3)) + Val(KabeYoso(k + 10, 4)) * Val(KabeYoso(k + 10, 7)) + Val(KabeYoso(k + 10, 5))) * 100 + 0.01) / 100
                End If

                If TaiShindan = 1 And KabeYoso(k + 10, 6) > 10 Then
                    KabeYoso(k + 10, 6) = 10
                End If
                If TaiShindan = 2 And KabeYoso(k + 10, 6) > 14 Then
                    KabeYoso(k + 10, 6) = 14
                End If
                If InStr(KabeYoso(k + 10, 1), "土塗壁40≦t<50 筋かい") > 0 Then
                    KabeYoso(k + 10, 11) = Val(KabeYoso(k + 10, 8)) + 480 + (Val(KabeYoso(k + 10, 9)) - 480) * Val(KabeYoso(k + 10, 7)) + Val(KabeYoso(k + 10, 10))
                ElseIf InStr(KabeYoso(k + 10, 1), "土塗壁50≦t<70 筋かい") > 0 Then
                    KabeYoso(k + 10, 11) = Val(KabeYoso(k + 10, 8)) + 560 + (Val(KabeYoso(k + 10, 9)) - 560) * Val(KabeYoso(k + 10, 7)) + Val(KabeYoso(k + 10, 10))
                ElseIf InStr(KabeYoso(k + 10, 1), "土塗壁70≦t<90 筋かい") > 0 Then
                    KabeYoso(k + 10, 11) = Val(KabeYoso(k + 10, 8)) + 680 + (Val(KabeYoso(k + 10, 9)) - 680) * Val(KabeYoso(k + 10, 7)) + Val(KabeYoso(k + 10, 10))
                ElseIf InStr(KabeYoso(k + 10, 1), "土塗壁90≦t 筋かい") > 0 Then
                    KabeYoso(k + 10, 11) = Val(KabeYoso(k + 10, 8)) + 750 + (Val(KabeYoso(k + 10, 9)) - 750) * Val(KabeYoso(k + 10, 7)) + Val(KabeYoso(k + 10, 10))
                ElseIf InStr(KabeYoso(k + 10, 1), "筋かい") > 0 Then
                    KabeYoso(k + 10, 11) = Val(KabeYoso(k + 10, 8)) + Val(KabeYoso(k + 10, 9)) * Val(KabeYoso(k + 10, 7)) + Val(KabeYoso(k + 10, 10))
                End If
                KabeYoso(k + 10, 11) = Fix(KabeYoso(k + 10, 11) + 0.01)
            End If
        Next

        '２階計算の場合
        For k = 0 To 9
            ' Rows 20-29 come from RSArray 13900 + k * 11, with ratios at 14010 + k, and are
            ' derived the same way.
            If Not RSArray(13900 + k * 11) = "0" Then
                KabeYoso(k + 20, 0) = RSArray(13900 + k * 11)
            End If
            If Not RSArray(13901 + k * 11) = "0" Then
                KabeYoso(k + 20, 1) = RSArray(13901 + k * 11)
            End If
            If Not RSArray(13902 + k * 11) = "0" Then
                KabeYoso(k + 20, 2) = RSArray(13902 + k * 11)
            End If
            KabeYoso(k + 20, 3) = Val(RSArray(13903 + k * 11))
            KabeYoso(k + 20, 4) = Val(RSArray(13904 + k * 11))
            KabeYoso(k + 20, 5) = Val(RSArray(13905 + k * 11))
            KabeYoso(k + 20, 6) = Val(RSArray(13906 + k * 11))
            KabeYoso(k + 20, 8) = Val(RSArray(13907 + k * 11))
            KabeYoso(k + 20, 9) = Val(RSArray(13908 + k * 11))
            KabeYoso(k + 20, 10) = Val(RSArray(13909 + k * 11))
            KabeYoso(k + 20, 11) = Val(RSArray(13910 + k * 11))
            KabeYoso(k + 20, 7) = Val(RSArray(14010 + k))
            If (Val(KabeYoso(k + 20, 7)) > 0 And Val(KabeYoso(k + 20, 7)) < 1) Then
                If InStr(KabeYoso(k + 20, 1), "土塗壁40≦t<50 筋かい") > 0 Then
                    KabeYoso(k + 20, 6) = Fix((Val(KabeYoso(k + 20, 3)) + 2.4 + (Val(KabeYoso(k + 20, 4)) - 2.4) * Val(KabeYoso(k + 20, 7)) + Val(KabeYoso(k + 20, 5))) * 100 + 0.01) / 100
                ElseIf InStr(KabeYoso(k + 20, 1), "土塗壁50≦t<70 筋かい") > 0 Then
                    KabeYoso(k + 20, 6) = Fix((Val(KabeYoso(k + 20, 3)) + 2.8 + (Val(KabeYoso(k + 20, 4)) - 2.8) * Val(KabeYoso(k + 20, 7)) + Val(KabeYoso(k + 20, 5))) * 100 + 0.01) / 100
                ElseIf InStr(KabeYoso(k + 20, 1), "土塗壁70≦t<90 筋かい") > 0 Then
                    KabeYoso(k + 20, 6) = Fix((Val(KabeYoso(k + 20, 3)) + 3.5 + (Val(KabeYoso(k + 20, 4)) - 3.5) * Val(KabeYoso(k + 20, 7)) + Val(KabeYoso(k + 20, 5))) * 100 + 0.01) / 100
                ElseIf InStr(KabeYoso(k + 20, 1), "土塗壁90≦t 筋かい") > 0 Then
                    KabeYoso(k + 20, 6) = Fix((Val(KabeYoso(k + 20, 3)) + 3.9 + (Val(KabeYoso(k + 20, 4)) - 3.9) * Val(KabeYoso(k + 20, 7)) + Val(KabeYoso(k + 20, 5))) * 100 + 0.01) / 100
                ElseIf InStr(KabeYoso(k + 20, 1), "筋かい") > 0 Then
                    KabeYoso(k + 20, 6) = Fix((Val(KabeYoso(k + 20, 3)) + Val(KabeYoso(k + 20, 4)) * Val(KabeYoso(k + 20, 7)) + Val(KabeYoso(k + 20, 5))) * 100 + 0.01) / 100
                End If

                If TaiShindan = 1 And KabeYoso(k + 20, 6) > 10 Then
                    KabeYoso(k + 20, 6) = 10
                End If
                If TaiShindan = 2 And KabeYoso(k + 20, 6) > 14 Then
                    KabeYoso(k + 20, 6) = 14
                End If
                If InStr(KabeYoso(k + 20, 1), "土塗壁40≦t<50 筋かい") > 0 Then
                    KabeYoso(k + 20, 11) = Val(KabeYoso(k + 20, 8)) + 480 + (Val(KabeYoso(k + 20, 9)) - 480) * Val(KabeYoso(k + 20, 7)) + Val(KabeYoso(k + 20, 10))
                ElseIf InStr(KabeYoso(k + 20, 1), "土塗壁50≦t<70 筋かい") > 0 Then
                    KabeYoso(k + 20, 11) = Val(KabeYoso(k + 20, 8)) + 560 + (Val(KabeYoso(k + 20, 9)) - 560) * Val(KabeYoso(k + 20, 7)) + Val(KabeYoso(k + 20, 10))
                ElseIf InStr(KabeYoso(k + 20, 1), "土塗壁70≦t<90 筋かい") > 0 Then
                    KabeYoso(k + 20, 11) = Val(KabeYoso(k + 20, 8)) + 680 + (Val(KabeYoso(k + 20, 9)) - 680) * Val(KabeYoso(k + 20, 7)) + Val(KabeYoso(k + 20, 10))
                ElseIf InStr(KabeYoso(k + 20, 1), "土塗壁90≦t 筋かい") > 0 Then
                    KabeYoso(k + 20, 11) = Val(KabeYoso(k + 20, 8)) + 750 + (Val(KabeYoso(k + 20, 9)) - 750) * Val(KabeYoso(k + 20, 7)) + Val(KabeYoso(k + 20, 10))
                ElseIf InStr(KabeYoso(k + 20, 1), "筋かい") > 0 Then
                    KabeYoso(k + 20, 11) = Val(KabeYoso(k + 20, 8)) + Val(KabeYoso(k + 20, 9)) * Val(KabeYoso(k + 20, 7)) + Val(KabeYoso(k + 20, 10))
                End If
                KabeYoso(k + 20, 11) = Fix(KabeYoso(k + 20, 11) + 0.01)
            End If
        Next

        '２階Ｂ面計算の場合
        For k = 0 To 9
            ' Rows 30-39 come from RSArray 14100 + k * 11, with ratios at 14210 + k.
            If Not RSArray(14100 + k * 11) = "0" Then
                KabeYoso(k + 30, 0) = RSArray(14100 + k * 11)
            End If
            If Not RSArray(14101 + k * 11) = "0" Then
                KabeYoso(k + 30, 1) = RSArray(14101 + k * 11)
            End If
            If Not RSArray(14102 + k * 11) = "0" Then
                KabeYoso(k + 30, 2) = RSArray(14102 + k * 11)
            End If
            KabeYoso(k + 30, 3) = Val(RSArray(14103 + k * 11))
            KabeYoso(k + 30, 4) = Val(RSArray(14104 + k * 11))
            KabeYoso(k + 30, 5) = Val(RSArray(14105 + k * 11))
            KabeYoso(k + 30, 6) = Val(RSArray(14106 + k * 11))
            KabeYoso(k + 30, 8) = Val(RSArray(14107 + k * 11))
            KabeYoso(k + 30, 9) = Val(RSArray(14108 + k * 11))
            KabeYoso(k + 30, 10) = Val(RSArray(14109 + k * 11))
            KabeYoso(k + 30, 11) = Val(RSArray(14110 + k * 11))
            KabeYoso(k + 30, 7) = Val(RSArray(14210 + k))
            If (Val(KabeYoso(k + 30, 7)) > 0 And Val(KabeYoso(k + 30, 7)) < 1) Then
                If InStr(KabeYoso(k + 30, 1), "土塗壁40≦t<50 筋かい") > 0 Then
                    KabeYoso(k + 30, 6) = Fix((Val(KabeYoso(k + 30, 3)) + 2.4 + (Val(KabeYoso(k + 30, 4)) - 2.4) * Val(KabeYoso(k + 30, 7)) + Val(KabeYoso(k + 30, 5))) * 100 + 0.01) / 100
                ElseIf InStr(KabeYoso(k + 30, 1), "土塗壁50≦t<70 筋かい") > 0 Then
                    KabeYoso(k + 30, 6) = Fix((Val(KabeYoso(k + 30, 3)) + 2.8 + (Val(KabeYoso(k + 30, 4)) - 2.8) * Val(KabeYoso(k + 30, 7)) + Val(KabeYoso(k + 30, 5))) * 100 + 0.01) / 100
                ElseIf InStr(KabeYoso(k + 30, 1), "土塗壁70≦t<90 筋かい") > 0 Then
                    KabeYoso(k + 30, 6) = Fix((Val(KabeYoso(k + 30, 3)) + 3.5 + (Val(KabeYoso(k + 30, 4)) - 3.5) * Val(KabeYoso(k + 30, 7)) + Val(KabeYoso(k + 30, 5))) * 100 + 0.01) / 100
                ElseIf InStr(KabeYoso(k + 30, 1), "土塗壁90≦t 筋かい") > 0 Then
                    KabeYoso(k + 30, 6) = Fix((Val(KabeYoso(k + 30, 3)) + 3.9 + (Val(KabeYoso(k + 30, 4)) - 3.9) * Val(KabeYoso(k + 30, 7)) + Val(KabeYoso(k + 30, 5))) * 100 + 0.01) / 100
                ElseIf InStr(KabeYoso(k + 30, 1), "筋かい") > 0 Then
                    KabeYoso(k + 30, 6) = Fix((Val(KabeYoso(k + 30, 3)) + Val(KabeYoso(k + 30, 4)) * Val(KabeYoso(k + 30, 7)) + Val(KabeYoso(k + 30, 5))) * 100 + 0.01) / 100
                End If

                If TaiShindan = 1 And KabeYoso(k + 30, 6) > 10 Then
                    KabeYoso(k + 30, 6) = 10
                End If
                If TaiShindan = 2 And KabeYoso(k + 30, 6) > 14 Then
                    KabeYoso(k + 30, 6) = 14
                End If
                If InStr(KabeYoso(k + 30, 1), "土塗壁40≦t<50 筋かい") > 0 Then
                    KabeYoso(k + 30, 11) = Val(KabeYoso(k + 30, 8)) + 480 + (Val(KabeYoso(k + 30, 9)) - 480) * Val(KabeYoso(k + 30, 7)) + Val(KabeYoso(k + 30, 10))
                ElseIf InStr(KabeYoso(k + 30, 1), "土塗壁50≦t<70 筋かい") > 0 Then
                    KabeYoso(k + 30, 11) = Val(KabeYoso(k + 30, 8)) + 560 + (Val(KabeYoso(k + 30, 9)) - 560) * Val(KabeYoso(k + 30, 7)) + Val(KabeYoso(k + 30, 10))
                ElseIf InStr(KabeYoso(k + 30, 1), "土塗壁70≦t<90 筋かい") > 0 Then
                    KabeYoso(k + 30, 11) = Val(KabeYoso(k + 30, 8)) + 680 + (Val(KabeYoso(k + 30, 9)) - 680) * Val(KabeYoso(k + 30, 7)) + Val(KabeYoso(k + 30, 10))
                ElseIf InStr(KabeYoso(k + 30, 1), "土塗壁90≦t 筋かい") > 0 Then
                    KabeYoso(k + 30, 11) = Val(KabeYoso(k + 30, 8)) + 750 + (Val(KabeYoso(k + 30, 9)) - 750) * Val(KabeYoso(k + 30, 7)) + Val(KabeYoso(k + 30, 10))
                Else
                    KabeYoso(k + 30, 11) = Val(KabeYoso(k + 30, 8)) + Val(KabeYoso(k + 30, 9)) * Val(KabeYoso(k + 30, 7)) + Val(KabeYoso(k + 30, 10))
                End If
                KabeYoso(k + 30, 11) = Fix(KabeYoso(k + 30, 11) + 0.01)
            End If
        Next


        '壁秘匿度コード
        For k = 0 To 39
            ' Column 12 for all 40 rows comes from one contiguous run, KabeArray 440 to 479.
            KabeYoso(k, 12) = KabeArray(440 + k)
        Next k

        ProgressBar進捗.Value = 30

        ' Radio buttons receive the stored booleans one by one. Assigning False never selects
        ' another button, so a group with no True value in the file is caught by the check below.
        Text地盤注意事項.Text = KabeArray(600)
        Text地形注意事項.Text = KabeArray(601)
        Text基礎注意事項.Text = KabeArray(602)
        Radio地盤良い.Checked = KabeArray(610)
        Radio地盤普通.Checked = KabeArray(611)
        Radio地盤悪い１.Checked = KabeArray(612)
        Radio地盤悪い２.Checked = KabeArray(613)
        Radio地盤悪い３.Checked = KabeArray(614)
        ' If the file selected none of the ground options, the first one is selected. The terrain
        ' and foundation groups below use the same fallback.
        If Radio地盤良い.Checked = False And Radio地盤普通.Checked = False And Radio地盤悪い１.Checked = False And Radio地盤悪い２.Checked = False And Radio地盤悪い３.Checked = False Then
            Radio地盤良い.Checked = True
        End If
        Radio地形平坦.Checked = KabeArray(615)
        Radio地形がけ１.Checked = KabeArray(616)
        Radio地形がけ２.Checked = KabeArray(617)
        Radio地形がけ３.Checked = KabeArray(618)
        If Radio地形平坦.Checked = False And Radio地形がけ１.Checked = False And Radio地形がけ２.Checked = False And Radio地形がけ３.Checked = False Then
            Radio地形平坦.Checked = True
        End If
        Radio基礎鉄筋１.Checked = KabeArray(619)
        Radio基礎鉄筋２.Checked = KabeArray(620)
        Radio基礎無筋１.Checked = KabeArray(621)
        Radio基礎無筋２.Checked = KabeArray(622)
        Radio基礎玉石１.Checked = KabeArray(623)
        Radio基礎玉石２.Checked = KabeArray(624)
        Radio基礎その他.Checked = KabeArray(625)
        If Radio基礎鉄筋１.Checked = False And Radio基礎鉄筋２.Checked = False And Radio基礎無筋１.Checked = False And Radio基礎無筋２.Checked = False And Radio基礎玉石１.Checked = False And Radio基礎玉石２.Checked = False And Radio基礎その他.Checked = False Then
            Radio基礎鉄筋１.Checked = True
        End If

        ' Sekoreikaju 3 to 27 map to KabeArray 650 to 674, that is, index plus 647.
        For k = 3 To 27
            Sekoreikaju(k) = KabeArray(650 + k - 3)
        Next k

        ' Entries 52-66 are derived from raw entries 6-27, some as pair sums; entry 21 is not
        ' used. Example: entries 7 and 8 holding 2 and 3 give entry 53 = 5.
        Sekoreikaju(52) = Val(Sekoreikaju(6))
        Sekoreikaju(53) = Val(Sekoreikaju(7)) + Val(Sekoreikaju(8))
        Sekoreikaju(54) = Val(Sekoreikaju(9)) + Val(Sekoreikaju(10))
        Sekoreikaju(55) = Val(Sekoreikaju(11))
        Sekoreikaju(56) = Val(Sekoreikaju(12)) + Val(Sekoreikaju(13))
        Sekoreikaju(57) = Val(Sekoreikaju(14)) + Val(Sekoreikaju(15))
        Sekoreikaju(58) = Val(Sekoreikaju(16))
        Sekoreikaju(59) = Val(Sekoreikaju(17)) + Val(Sekoreikaju(18))
        Sekoreikaju(60) = Val(Sekoreikaju(19)) + Val(Sekoreikaju(20))
        Sekoreikaju(61) = Val(Sekoreikaju(22))
        Sekoreikaju(62) = Val(Sekoreikaju(23))
        Sekoreikaju(63) = Val(Sekoreikaju(24))
        Sekoreikaju(64) = Val(Sekoreikaju(25))
        Sekoreikaju(65) = Val(Sekoreikaju(26))
        Sekoreikaju(66) = Val(Sekoreikaju(27))

        ' SaikoTakasa is the sum of entries 3, 4 and 5; for instance 5.5 + 0.5 + 1 = 7.
        SaikoTakasa = Val(Sekoreikaju(3)) + Val(Sekoreikaju(4)) + Val(Sekoreikaju(5))

        ' Each detailed-diagnosis check box from slot 900 to 927 is ticked only when its slot
        ' equals 1. Any other value, blank included, unticks it.
        If KabeArray(900) = 1 Then
            Check精密地盤１.Checked = True
        Else
            Check精密地盤１.Checked = False
        End If
        If KabeArray(901) = 1 Then
            Check精密地盤２.Checked = True
        Else
            Check精密地盤２.Checked = False
        End If
        If KabeArray(902) = 1 Then
            Check精密地盤３.Checked = True
        Else
            Check精密地盤３.Checked = False
        End If
        If KabeArray(903) = 1 Then
            Check精密地盤４.Checked = True
        Else
            Check精密地盤４.Checked = False
        End If
        If KabeArray(904) = 1 Then
            Check精密地盤５.Checked = True
        Else
            Check精密地盤５.Checked = False
        End If
        If KabeArray(905) = 1 Then
            Check精密地盤６.Checked = True
        Else
            Check精密地盤６.Checked = False
        End If
        If KabeArray(906) = 1 Then
            Check精密地盤７.Checked = True
        Else
            Check精密地盤７.Checked = False
        End If
        If KabeArray(907) = 1 Then
            Check精密構面１.Checked = True
        Else
            Check精密構面１.Checked = False
        End If
        If KabeArray(908) = 1 Then
            Check精密構面２.Checked = True
        Else
            Check精密構面２.Checked = False
        End If
        If KabeArray(909) = 1 Then
            Check精密構面３.Checked = True
        Else
            Check精密構面３.Checked = False
        End If
        If KabeArray(910) = 1 Then
            Check精密構面４.Checked = True
        Else
            Check精密構面４.Checked = False
        End If
        If KabeArray(911) = 1 Then
            Check精密構面５.Checked = True
        Else
            Check精密構面５.Checked = False
        End If
        If KabeArray(912) = 1 Then
            Check精密構面６.Checked = True
        Else
            Check精密構面６.Checked = False
        End If
        If KabeArray(913) = 1 Then
            Check精密横架材１.Checked = True
        Else
            Check精密横架材１.Checked = False
        End If
        If KabeArray(914) = 1 Then
            Check精密横架材２.Checked = True
        Else
            Check精密横架材２.Checked = False
        End If
        If KabeArray(915) = 1 Then
            Check精密横架材３.Checked = True
        Else
            Check精密横架材３.Checked = False
        End If
        If KabeArray(916) = 1 Then
            Check精密横架材４.Checked = True
        Else
            Check精密横架材４.Checked = False
        End If
        If KabeArray(917) = 1 Then
            Check屋根落下棟瓦１.Checked = True
        Else
            Check屋根落下棟瓦１.Checked = False
        End If
        If KabeArray(918) = 1 Then
            Check屋根落下棟瓦２.Checked = True
        Else
            Check屋根落下棟瓦２.Checked = False
        End If
        If KabeArray(919) = 1 Then
            Check屋根落下平瓦１.Checked = True
        Else
            Check屋根落下平瓦１.Checked = False
        End If
        If KabeArray(920) = 1 Then
            Check屋根落下平瓦２.Checked = True
        Else
            Check屋根落下平瓦２.Checked = False
        End If
        If KabeArray(921) = 1 Then
            Check屋根落下平瓦３.Checked = True
        Else
            Check屋根落下平瓦３.Checked = False
        End If
        If KabeArray(922) = 1 Then
            Check精密部位１.Checked = True
        Else
            Check精密部位１.Checked = False
        End If
        If KabeArray(923) = 1 Then
            Check精密部位２.Checked = True
        Else
            Check精密部位２.Checked = False
        End If
        If KabeArray(924) = 1 Then
            Check精密部位３.Checked = True
        Else
            Check精密部位３.Checked = False
        End If
        If KabeArray(925) = 1 Then
            Check精密部位４.Checked = True
        Else
            Check精密部位４.Checked = False
        End If
        If KabeArray(926) = 1 Then
            Check精密部位５.Checked = True
        Else
            Check精密部位５.Checked = False
        End If
        If KabeArray(927) = 1 Then
            Check精密部位６.Checked = True
        Else
            Check精密部位６.Checked = False
        End If
        ' Slots 930-941 feed radio buttons directly, without the none-selected fallback used for
        ' the ground groups.
        Radio基礎良い１.Checked = KabeArray(930)
        Radio基礎やや悪１.Checked = KabeArray(931)
        Radio基礎非常悪１.Checked = KabeArray(932)
        Radio基礎良い２.Checked = KabeArray(933)
        Radio基礎やや悪２.Checked = KabeArray(934)
        Radio基礎非常悪２.Checked = KabeArray(935)
        Radio基礎良い３.Checked = KabeArray(936)
        Radio基礎やや悪３.Checked = KabeArray(937)
        Radio基礎非常悪３.Checked = KabeArray(938)
        Radio屋根落下瓦.Checked = KabeArray(939)
        Radio屋根落下金属.Checked = KabeArray(940)
        Radio屋根落下該当無.Checked = KabeArray(941)
        Text精密地盤所見.Text = KabeArray(950)
        Text精密構面所見.Text = KabeArray(951)
        Text精密横架材所見.Text = KabeArray(952)
        Text精密部位所見１.Text = KabeArray(953)
        Text精密部位所見２.Text = KabeArray(954)
        Text精密部位所見３.Text = KabeArray(955)
        Text精密部位所見４.Text = KabeArray(956)
        Text精密部位所見５.Text = KabeArray(957)
        Text精密部位所見６.Text = KabeArray(958)

        For k = 0 To 500
            ' EhimeSyosiki 0 to 500 are copied from RSArray 13000 to 13500, replacing the values
            ' cleared at the start.
            EhimeSyosiki(k) = RSArray(13000 + k)
        Next
        ' Blank entries 72 to 78 receive a fixed default text.
        If EhimeSyosiki(72) = "" Then EhimeSyosiki(72) = "平成"
        If EhimeSyosiki(73) = "" Then EhimeSyosiki(73) = "平成"
        If EhimeSyosiki(74) = "" Then EhimeSyosiki(74) = "平成"
        If EhimeSyosiki(75) = "" Then EhimeSyosiki(75) = "平成"
        If EhimeSyosiki(76) = "" Then EhimeSyosiki(76) = "平成"
        If EhimeSyosiki(77) = "" Then EhimeSyosiki(77) = "平成"
        If EhimeSyosiki(78) = "" Then EhimeSyosiki(78) = "平成"
        ' SindanNaiyoChk 0 to 5 each select one radio button; any other value leaves the current
        ' selection.
        SindanNaiyoChk = Val(KabeArray(234))
        If SindanNaiyoChk = 0 Then Radio加筆無し.Checked = True
        If SindanNaiyoChk = 1 Then Radio加筆補強前.Checked = True
        If SindanNaiyoChk = 2 Then Radio加筆補強後.Checked = True
        If SindanNaiyoChk = 3 Then Radio加筆診断時.Checked = True
        If SindanNaiyoChk = 4 Then Radio加筆改診断.Checked = True
        If SindanNaiyoChk = 5 Then Radio加筆改完了.Checked = True

        ProgressBar進捗.Value = 40

        '筋交い、柱深さデータ
        For k = 1 To 100
            ' SinData rows 1 to 100 each take 19 values from a 20-slot stride at 33000 + k * 20.
            ' Row 1 starts at 33020 and row 100 ends at 35018, so the last slot of each stride is
            ' not read.
            For m = 0 To 18
                SinData(k, m) = RSArray(33000 + k * 20 + m)
            Next m
        Next k

        ' NanameSinCount is read alone from 35099. The 20 rows of 10 values then come from 35100 +
        ' k * 10, spanning 35110 to 35309.
        NanameSinCount = RSArray(35099)
        For k = 1 To 20
            For m = 0 To 9
                NanameSinData(k, m) = RSArray(35100 + k * 10 + m)
            Next m
        Next k

        XJikumei = Val(RSArray(35320))
        YJikumei = Val(RSArray(35321))
        SinGenten = Val(RSArray(35322))
        ' Slot 35324 equal to 1 turns the joint-hardware calculation on. KanaKeisanCHK then gates
        ' the L1 and wall-factor dialogs near the end.
        If Val(RSArray(35324)) = 1 Then
            KanaKeisanCHK = 1
            Radio接合金物計算有.Checked = True
            表示２ToolStripMenuItem.Visible = True
            表示２ToolStripMenuItem.Enabled = False
        Else
            KanaKeisanCHK = 0
            Radio接合金物計算無.Checked = True
            表示２ToolStripMenuItem.Visible = False
        End If

        ' The axis-name menus change only when slot 35325 holds the exact text True or False;
        ' otherwise the current checks stay.
        If RSArray(35325) = "True" Or RSArray(35325) = "False" Then
            任意軸名ToolStripMenuItem.Checked = RSArray(35325)
            If 任意軸名ToolStripMenuItem.Checked = True Then
                環境設定内容ToolStripMenuItem.Checked = False
                デフォルトToolStripMenuItem.Checked = False
            Else
                環境設定内容ToolStripMenuItem.Checked = True
                デフォルトToolStripMenuItem.Checked = False
            End If
        End If

        ' Slot 35326 drives four controls and SetugoSiyoChk together, with the highlight colour
        ' only while ticked.
        If RSArray(35326) = "True" Then
            Check接合.Checked = True
            Check接合.BackColor = Color.FromArgb(192, 255, 255)
            接合部仕様ToolStripMenuItem.Checked = True
            Check概要接合部.Checked = True
            SetugoSiyoChk = True
        Else
            Check接合.Checked = False
            Check接合.BackColor = Color.FromKnownColor(KnownColor.Control)
            接合部仕様ToolStripMenuItem.Checked = False
            Check概要接合部.Checked = False
            SetugoSiyoChk = False
        End If

        ' DFSinCount starts equal to the loaded SinCount.
        SinCount = RSArray(35330)
        XSinCount = RSArray(35331)
        YSinCount = RSArray(35332)
        DFSinCount = SinCount

        '壁仕様記憶領域の復元
        For k = 0 To 39
            ' Columns 13, 15, 16 and 17 of all 40 wall rows come from separate runs at 35710,
            ' 35750, 35400 and 35440, each plus k.
            KabeYoso(k, 13) = RSArray(35710 + k)
            KabeYoso(k, 15) = RSArray(35750 + k)
            KabeYoso(k, 16) = RSArray(35400 + k)
            KabeYoso(k, 17) = RSArray(35440 + k)
        Next k

        If RSArray(35539) = "True" Then
            TyokuKaberituMensekiChk = True
        Else
            TyokuKaberituMensekiChk = False
        End If
        If TyokuKaberituMensekiChk = True Then
            ' The text and colour of the check box follow TyokuKaberituMensekiChk, so the label
            ' always names the area basis in use.
            CheckＤＦ壁率比面積.Checked = True
            CheckＤＦ壁率比面積.BackColor = Color.FromArgb(192, 255, 255)
            CheckＤＦ壁率比面積.Text = "内訳充足率用1/4床面積で算定する"
        Else
            CheckＤＦ壁率比面積.BackColor = Color.FromKnownColor(KnownColor.Control)
            CheckＤＦ壁率比面積.Text = "デフォルト1/4床面積で算定する"
            CheckＤＦ壁率比面積.Checked = False
        End If

        For j = 0 To 3
            For k = 0 To 3
                ' MaxKaberituMenseki(j, k) comes from 35540 + j * 10 + k, so (1, 0) is slot 35550.
                ' That entry is checked near the end for a zero area.
                MaxKaberituMenseki(j, k) = RSArray(35540 + j * 10 + k)
            Next k
        Next j

        ' Both values are taken only when slot 35700 is exactly True or False.
        If RSArray(35700) = "True" Or RSArray(35700) = "False" Then
            KaisyuHyojiChk = RSArray(35700)
            KaisyuHyojiNO = Val(RSArray(35701))
        End If

        ' Five pairs from 35800-35809 each hold a name in column 0 and a value in column 1.
        TokuYukaSiyo(0, 0) = RSArray(35800)
        TokuYukaSiyo(0, 1) = RSArray(35801)
        TokuYukaSiyo(1, 0) = RSArray(35802)
        TokuYukaSiyo(1, 1) = RSArray(35803)
        TokuYukaSiyo(2, 0) = RSArray(35804)
        TokuYukaSiyo(2, 1) = RSArray(35805)
        TokuYukaSiyo(3, 0) = RSArray(35806)
        TokuYukaSiyo(3, 1) = RSArray(35807)
        TokuYukaSiyo(4, 0) = RSArray(35808)
        TokuYukaSiyo(4, 1) = RSArray(35809)

        Text床倍率仕様1.Text = TokuYukaSiyo(0, 0)
        Text床倍率仕様2.Text = TokuYukaSiyo(1, 0)
        Text床倍率仕様3.Text = TokuYukaSiyo(2, 0)
        Text床倍率仕様4.Text = TokuYukaSiyo(3, 0)
        Text床倍率仕様5.Text = TokuYukaSiyo(4, 0)
        ' Positive values are truncated, not rounded, to two decimals: 1.456 becomes 1.45 and is
        ' shown as 1.45. A zero or blank value leaves its text box with its previous content.
        For k = 0 To 4
            If Val(TokuYukaSiyo(k, 1)) > 0 Then
                TokuYukaSiyo(k, 1) = Fix(Val(TokuYukaSiyo(k, 1)) * 100) / 100
            End If
        Next

        If Val(TokuYukaSiyo(0, 1)) > 0 Then
            Text床倍率1.Text = Format(Val(TokuYukaSiyo(0, 1)), "0.00")
        End If

        If Val(TokuYukaSiyo(1, 1)) > 0 Then
            Text床倍率2.Text = Format(Val(TokuYukaSiyo(1, 1)), "0.00")
        End If
        If Val(TokuYukaSiyo(2, 1)) > 0 Then
            Text床倍率3.Text = Format(Val(TokuYukaSiyo(2, 1)), "0.00")
        End If
        If Val(TokuYukaSiyo(3, 1)) > 0 Then
            Text床倍率4.Text = Format(Val(TokuYukaSiyo(3, 1)), "0.00")
        End If
        If Val(TokuYukaSiyo(4, 1)) > 0 Then
            Text床倍率5.Text = Format(Val(TokuYukaSiyo(4, 1)), "0.00")
        End If

        For j = 0 To 4
            For k = 0 To 4
                ' KyokaiData(j, k) comes from 35820 + j * 10 + k, so entry (1, 0) is slot 35830. A
                ' value of exactly 1000 there enables the two coordinate-range menu items.
                KyokaiData(j, k) = RSArray(35820 + j * 10 + k)
            Next k
        Next

        If KyokaiData(1, 0) = 1000 Then
            表示座標範囲線削除ToolStripMenuItem.Enabled = True
            表示座標範囲線表示ToolStripMenuItem.Checked = True
        End If

        ' CadData rows 1-700 come from KabeArray 1000 + i * 40: row 1 at 1040-1078, row 700 at
        ' 29000-29038. Rows 701-1000 come from RSArray i * 40: row 701 at 40-78, row 1000 at
        ' 12000-12038. Only columns 0-38 are read.
        j = 0
        For i = 1 To 700
            For k = 0 To 38
                CadData(i, k) = KabeArray(1000 + i * 40 + k)
            Next k
        Next i
        For i = 1 To 300
            For k = 0 To 38
                CadData(i + 700, k) = RSArray(i * 40 + k)
            Next k
        Next i
        ProgressBar進捗.Value = 50

        ' LineCount is capped at 1000 because no CadData row beyond 1000 is filled here.
        If LineCount > 1000 Then
            LineCount = 1000
        End If
        If LineCount <> 0 Then
            For i = 1 To LineCount
                ' Every type 6 row is forced to have column 7 equal to 26.
                If CadData(i, 0) = 6 And CadData(i, 7) <> 26 Then
                    CadData(i, 7) = 26
                End If
            Next
        End If

        ' Type 5 rows are renumbered in column 9 into consecutive groups of three. For each
        ' original number k from 1 to 50, matching rows get the current j; after three rows, j
        ' advances and the scan moves on to the next k. Example: values 1,1,1,3,3,3 become
        ' 1,1,1,2,2,2 and Kaku3Count ends at 2. A group with fewer than three rows shares its
        ' number with the next rows found. With no type 5 rows, Kaku3Count is unchanged.
        j = 0
        m = 0
        For k = 1 To 50
            '1/4領域比較
            For i = 1 To LineCount
                If CadData(i, 0) = 5 And CadData(i, 9) = k Then
                    If m = 0 And j = 0 Then
                        j = 1
                    End If
                    m = m + 1
                    CadData(i, 9) = j
                    Kaku3Count = j
                    If m = 3 Then
                        j = j + 1
                        m = 0
                        Exit For
                    End If
                End If

            Next
        Next

        If LineCount <> 0 Then
            For i = 1 To LineCount
                ' Axis-aligned type 4 rows are normalised so the first point holds the smaller
                ' coordinate. A vertical row (columns 1 and 3 equal) swaps columns 2 and 4 when 2
                ' is larger; a horizontal row swaps 1 and 3. KabeArray(30000) serves as the swap
                ' temporary and lies above the last slot read for CAD rows.
                If CadData(i, 0) = 4 And CadData(i, 1) = CadData(i, 3) And CadData(i, 2) > CadData(i, 4) Then
                    KabeArray(30000) = CadData(i, 2)
                    CadData(i, 2) = CadData(i, 4)
                    CadData(i, 4) = KabeArray(30000)
                ElseIf CadData(i, 0) = 4 And CadData(i, 2) = CadData(i, 4) And CadData(i, 1) > CadData(i, 3) Then
                    KabeArray(30000) = CadData(i, 1)
                    CadData(i, 1) = CadData(i, 3)
                    CadData(i, 3) = KabeArray(30000)
                End If
            Next
        End If

        For i = 0 To 19
            ' Komoku 0-19 come from KabeArray 20-39, and only some indices are shown in text
            ' boxes.
            Komoku(i) = KabeArray(i + 20)
        Next
        Text設計郵便.Text = Komoku(1)
        Text設計住所１.Text = Komoku(2)
        Text設計事名１.Text = Komoku(3)
        Text設計氏名.Text = Komoku(4)
        Text設計電話.Text = Komoku(5)
        Text設計事登録.Text = Komoku(6)
        Text設計資格.Text = Komoku(7)
        Text設計住所２.Text = Komoku(10)
        Text設計事名２.Text = Komoku(11)
        Text建物仕様屋根.Text = Komoku(14)
        Text建物仕様外壁.Text = Komoku(15)
        Text焼津相談士１.Text = Komoku(16)
        Text焼津相談士２.Text = Komoku(17)
        Text焼津相談士３.Text = Komoku(18)
        Text焼津相談士４.Text = Komoku(19)
        ' Values other than 0, 1 or 2 leave these three radio groups as they were.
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
        If JibanSyurui = 0 Then
            Radio１種地盤.Checked = True
        ElseIf JibanSyurui = 1 Then
            Radio２種地盤.Checked = True
        ElseIf JibanSyurui = 2 Then
            Radio３種地盤.Checked = True
        End If

        ProgressBar進捗.Value = 60

        ' Slot 103 is read a second time, and only a value equal to 1.5 ticks the soft-ground box.
        JibanBairitu = KabeArray(103)
        If JibanBairitu = 1.5 Then
            Check軟弱地盤.Checked = True
        Else
            Check軟弱地盤.Checked = False
        End If
        ' Any tolerance other than exactly 0.3 selects the other radio button.
        If KyoyoHensinRitu = 0.3 Then
            Radio偏心３０.Checked = True
        Else
            Radio偏心１５.Checked = True
        End If
        If TaiShindanKOHO = 1 Then
            Radio在来軸組.Checked = True
        ElseIf TaiShindanKOHO = 2 Then
            Radio伝統構法.Checked = True
        ElseIf TaiShindanKOHO = 3 Then
            Radio枠組工法.Checked = True
        End If
        If WYukaSiyo = 1 Then
            Radio床仕様１.Checked = True
        ElseIf WYukaSiyo = 2 Then
            Radio床仕様２.Checked = True
        ElseIf WYukaSiyo = 3 Then
            Radio床仕様３.Checked = True
        End If

        ProgressBar進捗.Value = 70

        ' Only grades 1 to 4 select a button. For method 2 the per-floor buttons are set further
        ' down.
        If WWSetugoNo(1) = 1 Then
            Radio接合一般１.Checked = True
        ElseIf WWSetugoNo(1) = 2 Then
            Radio接合一般２.Checked = True
        ElseIf WWSetugoNo(1) = 3 Then
            Radio接合一般３.Checked = True
        ElseIf WWSetugoNo(1) = 4 Then
            Radio接合一般４.Checked = True
        End If
        ' TasetuTiku 2 selects the heavy-snow option; any other value selects the normal one.
        If TasetuTiku = 2 Then
            Radio積雪多雪.Checked = True
        Else
            Radio積雪一般.Checked = True
        End If

        ' The snow values from slots 106 and 155-159 are read again. A depth of 0 shows an empty
        ' box rather than 0.00.
        SekisetuHukasa = KabeArray(106)
        SekisetuNoki = KabeArray(155)
        SekisetuJisin = KabeArray(156)
        SekisetuTaniJ = KabeArray(157)
        SekisetuYane = KabeArray(158)
        SekisetuTuika = KabeArray(159)
        If SekisetuHukasa = 0 Then
            Text最深積雪量.Text = ""
        Else
            Text最深積雪量.Text = Format(SekisetuHukasa, "0.00")
        End If

        Text１間寸法.Text = Format(DfGRID, "0.0")

        ' Miman900Chk is re-read from slot 205 before it drives its check box.
        Miman900Chk = KabeArray(205)
        If Miman900Chk = True Then
            Check９００未満算定.Checked = True
        Else
            Check９００未満算定.Checked = False
        End If
        ' Report numbers 1-4 each select a radio button. HokokusyoBango 3 also changes the colour
        ' scale applied to the scores below.
        If HokokusyoBango = 1 Then
            Radio報告書１.Checked = True
        ElseIf HokokusyoBango = 2 Then
            Radio報告書２.Checked = True
        ElseIf HokokusyoBango = 3 Then
            Radio報告書３.Checked = True
        ElseIf HokokusyoBango = 4 Then
            Radio報告書４.Checked = True
        End If

        ProgressBar進捗.Value = 80

        ' Slots 151-153 hold the per-floor factors. The GoTo jumps fill only as many floors as
        ' Kaidate allows: 0 sets floor 1, 1 sets floors 1 and 2, and any other value sets all
        ' three. Boxes for skipped floors keep their old text.
        For j = 1 To 3
            DfTanpenWarimasi(j) = KabeArray(150 + j)
        Next j
        Text形状割増１階.Text = Format(DfTanpenWarimasi(1), "0.00")
        If Kaidate = 0 Then
            GoTo ELSE1
        End If

        Text形状割増２階.Text = Format(DfTanpenWarimasi(2), "0.00")
        If Kaidate = 1 Then
            GoTo ELSE1
        End If

        Text形状割増３階.Text = Format(DfTanpenWarimasi(3), "0.00")
ELSE1:

        ' TairyokuKeisan is recomputed with the same PTypeChk rule as above, so the value chosen
        ' there is the one shown here.
        TairyokuKeisan = KabeArray(115)
        If PTypeChk = 859746220 And KabeArray(110) = 2 Then
            If KabeArray(115) = 1 Then
                TairyokuKeisan = 2
            End If
        End If
        ' Values 1 and 2 each select a radio button. Every other value selects the third option
        ' and loads its sub-settings from slots 230-232, defaulting to the first sub-option when
        ' slot 231 is empty.
        If TairyokuKeisan = 1 Then
            Radio必耐基準施行.Checked = True
        ElseIf TairyokuKeisan = 2 Then
            Radio必耐略算偏心.Checked = True
        Else
            Radio必耐略算充足.Checked = True
            KWKCHK = KabeArray(231)
            If KWKCHK = "" Then
                RyakuHituyoTairyoku = True
                Radio略算必耐１.Checked = True
            Else
                RyakuHituyoTairyoku = KabeArray(230)
                Radio略算必耐１.Checked = KabeArray(231)
                Radio略算必耐２.Checked = KabeArray(232)
            End If
        End If

        ProgressBar進捗.Value = 90

        ' Only exactly 1.2 is kept; any other value becomes 1, so KonKozoWarimasi is 1 or 1.2 from
        ' here on.
        KonKozoWarimasi = KabeArray(114)
        If Val(KonKozoWarimasi) <> 1.2 Then
            KonKozoWarimasi = 1
        End If
        If KonKozoWarimasi = 1.2 Then
            Check非木造割増.Checked = True
        Else
            Check非木造割増.Checked = False
        End If
        ' For method 2 the per-floor joint grades are reloaded and applied through the labels.
        ' Kaidate 1 skips the third floor, Kaidate 0 skips the second and third, and other values
        ' set all three.
        If TaiShindan = 1 Then
            Radio一般診断.Checked = True
        ElseIf TaiShindan = 2 Then
            Radio精密診断.Checked = True
            WWSetugoNo(1) = KabeArray(117)
            WWSetugoNo(2) = KabeArray(118)
            WWSetugoNo(3) = KabeArray(119)
            If Kaidate = 1 Then
                GoTo ELSE3
            End If
            If Kaidate = 0 Then
                GoTo ELSE2
            End If
            If WWSetugoNo(3) = 1 Then
                Radio接合精密３階１.Checked = True
            ElseIf WWSetugoNo(3) = 2 Then
                Radio接合精密３階２.Checked = True
            ElseIf WWSetugoNo(3) = 3 Then
                Radio接合精密３階３.Checked = True
            ElseIf WWSetugoNo(3) = 4 Then
                Radio接合精密３階４.Checked = True
            End If
ELSE3:
            If WWSetugoNo(2) = 1 Then
                Radio接合精密２階１.Checked = True
            ElseIf WWSetugoNo(2) = 2 Then
                Radio接合精密２階２.Checked = True
            ElseIf WWSetugoNo(2) = 3 Then
                Radio接合精密２階３.Checked = True
            ElseIf WWSetugoNo(2) = 4 Then
                Radio接合精密２階４.Checked = True
            End If
ELSE2:
            If WWSetugoNo(1) = 1 Then
                Radio接合精密１階１.Checked = True
            ElseIf WWSetugoNo(1) = 2 Then
                Radio接合精密１階２.Checked = True
            ElseIf WWSetugoNo(1) = 3 Then
                Radio接合精密１階３.Checked = True
            ElseIf WWSetugoNo(1) = 4 Then
                Radio接合精密１階４.Checked = True
            End If
        End If

        ' Slot 35500 decides the other-strength method. The six check boxes from 35530-35535 are
        ' ticked only on a value of 1.
        SonotaTrykChk = RSArray(35500)
        If SonotaTrykChk = True Then
            Radioその他耐力算定1.Checked = True
        Else
            Radioその他耐力算定2.Checked = True
        End If
        If RSArray(35530) = 1 Then
            Checkαwx1.Checked = True
        Else
            Checkαwx1.Checked = False
        End If
        If RSArray(35531) = 1 Then
            Checkαwx2.Checked = True
        Else
            Checkαwx2.Checked = False
        End If
        If RSArray(35532) = 1 Then
            Checkαwx3.Checked = True
        Else
            Checkαwx3.Checked = False
        End If
        If RSArray(35533) = 1 Then
            Checkαwy1.Checked = True
        Else
            Checkαwy1.Checked = False
        End If
        If RSArray(35534) = 1 Then
            Checkαwy2.Checked = True
        Else
            Checkαwy2.Checked = False
        End If
        If RSArray(35535) = 1 Then
            Checkαwy3.Checked = True
        Else
            Checkαwy3.Checked = False
        End If
        ' Ratios come from 35501-35506, and lengths from 35510-35515 for X and 35520-35525 for Y.
        MukaikoKabeRitu(0, 0) = RSArray(35501)
        MukaikoKabeRitu(0, 1) = RSArray(35502)
        MukaikoKabeRitu(0, 2) = RSArray(35503)
        MukaikoKabeRitu(1, 0) = RSArray(35504)
        MukaikoKabeRitu(1, 1) = RSArray(35505)
        MukaikoKabeRitu(1, 2) = RSArray(35506)
        For k = 0 To 5
            MukaikoKabeYoNagasa(0, k) = RSArray(35510 + k)
            MukaikoKabeYoNagasa(1, k) = RSArray(35520 + k)
        Next
        ' The boxes and labels are filled only when SonotaTrykChk is False, and only for the
        ' floors Kaidate allows, using the same GoTo pattern.
        If SonotaTrykChk = False Then
            Text無開建長X1.Text = Format(MukaikoKabeYoNagasa(0, 0), "0.00")
            Text無開壁長X1.Text = Format(MukaikoKabeYoNagasa(0, 1), "0.00")
            Labelαwx1.Text = Format(MukaikoKabeRitu(0, 0), "0.00")
            Text無開建長Y1.Text = Format(MukaikoKabeYoNagasa(1, 0), "0.00")
            Text無開壁長Y1.Text = Format(MukaikoKabeYoNagasa(1, 1), "0.00")
            Labelαwy1.Text = Format(MukaikoKabeRitu(1, 0), "0.00")
            If Kaidate = 0 Then GoTo ELSE4
            Text無開建長X2.Text = Format(MukaikoKabeYoNagasa(0, 2), "0.00")
            Text無開壁長X2.Text = Format(MukaikoKabeYoNagasa(0, 3), "0.00")
            Labelαwx2.Text = Format(MukaikoKabeRitu(0, 1), "0.00")
            Text無開建長Y2.Text = Format(MukaikoKabeYoNagasa(1, 2), "0.00")
            Text無開壁長Y2.Text = Format(MukaikoKabeYoNagasa(1, 3), "0.00")
            Labelαwy2.Text = Format(MukaikoKabeRitu(1, 1), "0.00")
            If Kaidate = 1 Then GoTo ELSE4
            Text無開建長X3.Text = Format(MukaikoKabeYoNagasa(0, 4), "0.00")
            Text無開壁長X3.Text = Format(MukaikoKabeYoNagasa(0, 5), "0.00")
            Labelαwx3.Text = Format(MukaikoKabeRitu(0, 2), "0.00")
            Text無開建長Y3.Text = Format(MukaikoKabeYoNagasa(1, 4), "0.00")
            Text無開壁長Y3.Text = Format(MukaikoKabeYoNagasa(1, 5), "0.00")
            Labelαwy3.Text = Format(MukaikoKabeRitu(1, 2), "0.00")
        End If
ELSE4:

        ' A zero or blank coefficient becomes 1. Only 1, 0.9, 0.8, 0.7 and 1.2 select a radio
        ' button; other values leave the group unchanged.
        If Val(KabeArray(104)) = 0 Then
            JisinTiikiKeisu = 1
        Else
            JisinTiikiKeisu = KabeArray(104)
        End If
        If JisinTiikiKeisu = 1 Then
            Radio地域係数10.Checked = True
        ElseIf JisinTiikiKeisu = 0.9 Then
            Radio地域係数09.Checked = True
        ElseIf JisinTiikiKeisu = 0.8 Then
            Radio地域係数08.Checked = True
        ElseIf JisinTiikiKeisu = 0.7 Then
            Radio地域係数07.Checked = True
        ElseIf JisinTiikiKeisu = 1.2 Then
            Radio地域係数12.Checked = True
        End If

        ' Values below 1, blank included, become 1. Only 1.5, 1.25 and 1 select a radio button.
        If Val(KabeArray(170)) < 1 Then
            Kouzoutai = 1
        Else
            Kouzoutai = KabeArray(170)
        End If

        If Kouzoutai = 1.5 Then
            Radio構造体分類1.Checked = True
        ElseIf Kouzoutai = 1.25 Then
            Radio構造体分類2.Checked = True
        ElseIf Kouzoutai = 1 Then
            Radio構造体分類3.Checked = True
        End If

        ' With TairyokuKeisan 1, the stored results are shown: Sekoreikaju 28-43 come from slots
        ' 675-690 as two-decimal text, and sixteen labels come from 630-645. Otherwise those
        ' entries are zeroed.
        If TairyokuKeisan = 1 Then
            KakuMensekiKeisan = KabeArray(116)
            If KakuMensekiKeisan = True Then
                Check精層面直入.Checked = True
            Else
                Check精層面直入.Checked = False
            End If

            'ＤＡＴＡ作成が、計算の場合、結果を読み込む
            For k = 28 To 43
                Sekoreikaju(k) = Format(Val(KabeArray(650 + k - 3)), "0.00")
            Next k

            Label精１階面直１.Text = Format(Val(KabeArray(630)), "0.00")
            Label精１階面直２.Text = Format(Val(KabeArray(631)), "0.00")
            Label精１階面直３.Text = Format(Val(KabeArray(632)), "0.00")
            Label精１階面直４.Text = Format(Val(KabeArray(633)), "0.00")
            Label精１層面直１.Text = Format(Val(KabeArray(634)), "0.00")
            Label精１層面直２.Text = Format(Val(KabeArray(635)), "0.00")
            Label精１層面直３.Text = Format(Val(KabeArray(636)), "0.00")
            Label精１層面直４.Text = Format(Val(KabeArray(637)), "0.00")
            Label精２層面直１.Text = Format(Val(KabeArray(638)), "0.00")
            Label精２層面直２.Text = Format(Val(KabeArray(639)), "0.00")
            Label精２層面直３.Text = Format(Val(KabeArray(640)), "0.00")
            Label精２層面直４.Text = Format(Val(KabeArray(641)), "0.00")
            Label精３層面直１.Text = Format(Val(KabeArray(642)), "0.00")
            Label精３層面直２.Text = Format(Val(KabeArray(643)), "0.00")
            Label精３層面直３.Text = Format(Val(KabeArray(644)), "0.00")
            Label精３層面直４.Text = Format(Val(KabeArray(645)), "0.00")


        Else
            ' Ticking then unticking leaves the box clear while guaranteeing at least one change
            ' of its Checked state, whatever it was before.
            KakuMensekiKeisan = False
            Check精層面直入.Checked = True
            Check精層面直入.Checked = False
            For k = 28 To 43
                Sekoreikaju(k) = 0
            Next k
        End If

        ' A single-storey building cannot use a stored True, so the slot itself is rewritten to
        ' False before the check below reads it.
        If KabeArray(233) = "True" And Kaidate = 0 Then
            KabeArray(233) = "False"
        End If
        ' Anything other than the exact text True or False falls back to the building-storey
        ' option, with JokaiChk1 False.
        If KabeArray(233) = "True" Or KabeArray(233) = "False" Then
            JokaiChk1 = KabeArray(233)
            If JokaiChk1 = False Then
                Radio建物階数.Checked = True
            Else
                Radio壁位置階数.Checked = True
            End If
        Else
            Radio建物階数.Checked = True
            JokaiChk1 = False
        End If

        ' A value that is not True unticks the rounding-up option and selects the other one.
        HituyouTairyokuChk = KabeArray(235)
        If HituyouTairyokuChk = True Then
            Radio必要耐力切上.Checked = True
            Radio必要耐力４５.Checked = False
        Else
            HituyouTairyokuChk = False
            Radio必要耐力切上.Checked = False
            Radio必要耐力４５.Checked = True
        End If
        If KabeArray(560) = "True" Then
            Radio劣化１０年未満.Checked = True
        Else
            Radio劣化１０年以上.Checked = True
        End If

        If KabeArray(562) = "True" Then
            Check劣化切捨.Checked = True
        Else
            Check劣化切捨.Checked = False
        End If

        ' The extension test looks at OpenFileDialog1.FileName, whichever source was read above. A
        ' .ta3 name forces the round-down box on; a .ta5n name changes nothing.
        If LCase(Strings.Right(OpenFileDialog1.FileName, 4)) = "ta5n" Then

        ElseIf LCase(Strings.Right(OpenFileDialog1.FileName, 3)) = "ta3" Then
            Check劣化切捨.Checked = True
        End If

        ' Slots 500-538 drive the deterioration check boxes, each ticked only on 1. Slots 500-508
        ' are items 1-9 of the under-ten-years list, and 509-521 are items 1-13 of the
        ' ten-years-or-more list. Slots 522-534 are the score items 1-13, and 535-538 are items
        ' 10-13 of the under-ten-years list.
        If KabeArray(500) = 1 Then
            Check劣化１０未満１.Checked = True
        Else
            Check劣化１０未満１.Checked = False
        End If
        If KabeArray(501) = 1 Then
            Check劣化１０未満２.Checked = True
        Else
            Check劣化１０未満２.Checked = False
        End If
        If KabeArray(502) = 1 Then
            Check劣化１０未満３.Checked = True
        Else
            Check劣化１０未満３.Checked = False
        End If
        If KabeArray(503) = 1 Then
            Check劣化１０未満４.Checked = True
        Else
            Check劣化１０未満４.Checked = False
        End If
        If KabeArray(504) = 1 Then
            Check劣化１０未満５.Checked = True
        Else
            Check劣化１０未満５.Checked = False
        End If
        If KabeArray(505) = 1 Then
            Check劣化１０未満６.Checked = True
        Else
            Check劣化１０未満６.Checked = False
        End If
        If KabeArray(506) = 1 Then
            Check劣化１０未満７.Checked = True
        Else
            Check劣化１０未満７.Checked = False
        End If
        If KabeArray(507) = 1 Then
            Check劣化１０未満８.Checked = True
        Else
            Check劣化１０未満８.Checked = False
        End If
        If KabeArray(508) = 1 Then
            Check劣化１０未満９.Checked = True
        Else
            Check劣化１０未満９.Checked = False
        End If
        If KabeArray(509) = 1 Then
            Check劣化１０以上１.Checked = True
        Else
            Check劣化１０以上１.Checked = False
        End If
        If KabeArray(510) = 1 Then
            Check劣化１０以上２.Checked = True
        Else
            Check劣化１０以上２.Checked = False
        End If
        If KabeArray(511) = 1 Then
            Check劣化１０以上３.Checked = True
        Else
            Check劣化１０以上３.Checked = False
        End If
        If KabeArray(512) = 1 Then
            Check劣化１０以上４.Checked = True
        Else
            Check劣化１０以上４.Checked = False
        End If
        If KabeArray(513) = 1 Then
            Check劣化１０以上５.Checked = True
        Else
            Check劣化１０以上５.Checked = False
        End If
        If KabeArray(514) = 1 Then
            Check劣化１０以上６.Checked = True
        Else
            Check劣化１０以上６.Checked = False
        End If
        If KabeArray(515) = 1 Then
            Check劣化１０以上７.Checked = True
        Else
            Check劣化１０以上７.Checked = False
        End If
        If KabeArray(516) = 1 Then
            Check劣化１０以上８.Checked = True
        Else
            Check劣化１０以上８.Checked = False
        End If
        If KabeArray(517) = 1 Then
            Check劣化１０以上９.Checked = True
        Else
            Check劣化１０以上９.Checked = False
        End If
        If KabeArray(518) = 1 Then
            Check劣化１０以上１０.Checked = True
        Else
            Check劣化１０以上１０.Checked = False
        End If
        If KabeArray(519) = 1 Then
            Check劣化１０以上１１.Checked = True
        Else
            Check劣化１０以上１１.Checked = False
        End If
        If KabeArray(520) = 1 Then
            Check劣化１０以上１２.Checked = True
        Else
            Check劣化１０以上１２.Checked = False
        End If
        If KabeArray(521) = 1 Then
            Check劣化１０以上１３.Checked = True
        Else
            Check劣化１０以上１３.Checked = False
        End If
        If KabeArray(522) = 1 Then
            Check劣化点数１.Checked = True
        Else
            Check劣化点数１.Checked = False
        End If
        If KabeArray(523) = 1 Then
            Check劣化点数２.Checked = True
        Else
            Check劣化点数２.Checked = False
        End If
        If KabeArray(524) = 1 Then
            Check劣化点数３.Checked = True
        Else
            Check劣化点数３.Checked = False
        End If
        If KabeArray(525) = 1 Then
            Check劣化点数４.Checked = True
        Else
            Check劣化点数４.Checked = False
        End If
        If KabeArray(526) = 1 Then
            Check劣化点数５.Checked = True
        Else
            Check劣化点数５.Checked = False
        End If
        If KabeArray(527) = 1 Then
            Check劣化点数６.Checked = True
        Else
            Check劣化点数６.Checked = False
        End If
        If KabeArray(528) = 1 Then
            Check劣化点数７.Checked = True
        Else
            Check劣化点数７.Checked = False
        End If
        If KabeArray(529) = 1 Then
            Check劣化点数８.Checked = True
        Else
            Check劣化点数８.Checked = False
        End If
        If KabeArray(530) = 1 Then
            Check劣化点数９.Checked = True
        Else
            Check劣化点数９.Checked = False
        End If
        If KabeArray(531) = 1 Then
            Check劣化点数１０.Checked = True
        Else
            Check劣化点数１０.Checked = False
        End If
        If KabeArray(532) = 1 Then
            Check劣化点数１１.Checked = True
        Else
            Check劣化点数１１.Checked = False
        End If
        If KabeArray(533) = 1 Then
            Check劣化点数１２.Checked = True
        Else
            Check劣化点数１２.Checked = False
        End If
        If KabeArray(534) = 1 Then
            Check劣化点数１３.Checked = True
        Else
            Check劣化点数１３.Checked = False
        End If
        If KabeArray(535) = 1 Then
            Check劣化１０未満１０.Checked = True
        Else
            Check劣化１０未満１０.Checked = False
        End If
        If KabeArray(536) = 1 Then
            Check劣化１０未満１１.Checked = True
        Else
            Check劣化１０未満１１.Checked = False
        End If
        If KabeArray(537) = 1 Then
            Check劣化１０未満１２.Checked = True
        Else
            Check劣化１０未満１２.Checked = False
        End If
        If KabeArray(538) = 1 Then
            Check劣化１０未満１３.Checked = True
        Else
            Check劣化１０未満１３.Checked = False
        End If

        ' The totals are restored as stored text, not recomputed from the check boxes.
        Label劣化計算.Text = KabeArray(550)
        Label劣化１０未満計.Text = KabeArray(555)
        Label劣化１０以上計.Text = KabeArray(556)
        Label劣化点数.Text = KabeArray(557)

        ' When slot 236 is True, the colour follows the current text of Label劣化計算値: 0.9 or more
        ' shows red, anything else black.
        If KabeArray(236) = "True" Then
            If Val(Label劣化計算値.Text) >= 0.9 Then
                Check劣化補強後09.ForeColor = Color.Red
            Else
                Check劣化補強後09.ForeColor = Color.Black
            End If
        End If

        ' The round-down box is decided in this order. A zero score ticks it. A displayed factor
        ' of 0.7 unticks and reticks it, with SaisyoChk True only during the reticking. A stored
        ' True or False keeps the box as set above. Otherwise the factor is recomputed and
        ' compared with the label.
        If Val(Label劣化点数.Text) = 0 Then
            Check劣化切捨.Checked = True
        ElseIf Val(Label劣化計算値.Text) = 0.7 Then
            Check劣化切捨.Checked = False
            SaisyoChk = True
            Check劣化切捨.Checked = True
            SaisyoChk = False
        ElseIf KabeArray(562) = "True" Then
        ElseIf KabeArray(562) = "False" Then
        Else
            If Radio劣化１０年未満.Checked = True Then
                If Val(Label劣化１０未満計.Text) > 0 Then
                    ' The factor is 1 minus score over total, truncated to two decimals. Example:
                    ' score 2 and total 7 give 0.714, then 71, then 0.71. A zero total leaves
                    ' KWKCHK holding its earlier text.
                    KWKCHK = Fix((1 - Val(Label劣化点数.Text) / Val(Label劣化１０未満計.Text)) * 100) / 100
                End If
            ElseIf Radio劣化１０年以上.Checked = True Then
                If Val(Label劣化１０以上計.Text) > 0 Then
                    KWKCHK = Fix((1 - Val(Label劣化点数.Text) / Val(Label劣化１０以上計.Text)) * 100) / 100
                End If
            End If
            SaisyoChk = False
            ' The comparison is between texts: the label text against KWKCHK, which holds the
            ' number converted to a string such as 0.71. A match ticks the box.
            If Label劣化計算値.Text <> KWKCHK Then
                Check劣化切捨.Checked = False
            Else
                Check劣化切捨.Checked = True
            End If
        End If

        ' For the general method, each floor with positive required strength is coloured by score:
        ' below 0.7 red, below 1 light orange, otherwise yellow under report number 3. Other
        ' reports show yellow below 1.5 and light cyan from 1.5 up. Example: 1.6 gives yellow
        ' under report 3 and light cyan otherwise.
        If TaiShindan = 1 Then
            If HituyoTairyoku(1) > 0 Then
                If HokokusyoBango = 3 Then
                    If Val(Label評1階X点.Text) < 0.7 Then
                        Label評1階X判定.ForeColor = Color.FromKnownColor(KnownColor.Red)
                    ElseIf Val(Label評1階X点.Text) < 1 Then
                        Label評1階X判定.ForeColor = Color.FromArgb(255, 192, 128)
                    Else
                        Label評1階X判定.ForeColor = Color.FromKnownColor(KnownColor.Yellow)
                    End If
                    If Val(Label評1階Y点.Text) < 0.7 Then
                        Label評1階Y判定.ForeColor = Color.FromKnownColor(KnownColor.Red)
                    ElseIf Val(Label評1階Y点.Text) < 1 Then
                        Label評1階Y判定.ForeColor = Color.FromArgb(255, 192, 128)
                    Else
                        Label評1階Y判定.ForeColor = Color.FromKnownColor(KnownColor.Yellow)
                    End If
                Else
                    If Val(Label評1階X点.Text) < 0.7 Then
                        Label評1階X判定.ForeColor = Color.FromKnownColor(KnownColor.Red)
                    ElseIf Val(Label評1階X点.Text) < 1 Then
                        Label評1階X判定.ForeColor = Color.FromArgb(255, 192, 128)
                    ElseIf Val(Label評1階X点.Text) < 1.5 Then
                        Label評1階X判定.ForeColor = Color.FromKnownColor(KnownColor.Yellow)
                    Else
                        Label評1階X判定.ForeColor = Color.FromArgb(128, 255, 255)
                    End If
                    If Val(Label評1階Y点.Text) < 0.7 Then
                        Label評1階Y判定.ForeColor = Color.FromKnownColor(KnownColor.Red)
                    ElseIf Val(Label評1階Y点.Text) < 1 Then
                        Label評1階Y判定.ForeColor = Color.FromArgb(255, 192, 128)
                    ElseIf Val(Label評1階Y点.Text) < 1.5 Then
                        Label評1階Y判定.ForeColor = Color.FromKnownColor(KnownColor.Yellow)
                    Else
                        Label評1階Y判定.ForeColor = Color.FromArgb(128, 255, 255)
                    End If
                End If
                Label評1階X判定.BackColor = Color.FromKnownColor(KnownColor.Black)
                Label評1階Y判定.BackColor = Color.FromKnownColor(KnownColor.Black)
            Else
                ' A floor with no positive required strength has its scores and verdicts cleared
                ' and its verdict background reset, so no stale result remains shown.
                Label評1階X点.Text = ""
                Label評1階Y点.Text = ""
                Label評1階X判定.Text = ""
                Label評1階Y判定.Text = ""
                Label評1階X判定.BackColor = Color.FromKnownColor(KnownColor.Control)
                Label評1階Y判定.BackColor = Color.FromKnownColor(KnownColor.Control)
            End If
            If HituyoTairyoku(2) > 0 Then
                If HokokusyoBango = 3 Then
                    If Val(Label評2階X点.Text) < 0.7 Then
                        Label評2階X判定.ForeColor = Color.FromKnownColor(KnownColor.Red)
                    ElseIf Val(Label評2階X点.Text) < 1 Then
                        Label評2階X判定.ForeColor = Color.FromArgb(255, 192, 128)
                    Else
                        Label評2階X判定.ForeColor = Color.FromKnownColor(KnownColor.Yellow)
                    End If
                    If Val(Label評2階Y点.Text) < 0.7 Then
                        Label評2階Y判定.ForeColor = Color.FromKnownColor(KnownColor.Red)
                    ElseIf Val(Label評2階Y点.Text) < 1 Then
                        Label評2階Y判定.ForeColor = Color.FromArgb(255, 192, 128)
                    Else
                        Label評2階Y判定.ForeColor = Color.FromKnownColor(KnownColor.Yellow)
                    End If
                Else
                    If Val(Label評2階X点.Text) < 0.7 Then
                        Label評2階X判定.ForeColor = Color.FromKnownColor(KnownColor.Red)
                    ElseIf Val(Label評2階X点.Text) < 1 Then
                        Label評2階X判定.ForeColor = Color.FromArgb(255, 192, 128)
                    ElseIf Val(Label評2階X点.Text) < 1.5 Then
                        Label評2階X判定.ForeColor = Color.FromKnownColor(KnownColor.Yellow)
                    Else
                        Label評2階X判定.ForeColor = Color.FromArgb(128, 255, 255)
                    End If
                    If Val(Label評2階Y点.Text) < 0.7 Then
                        Label評2階Y判定.ForeColor = Color.FromKnownColor(KnownColor.Red)
                    ElseIf Val(Label評2階Y点.Text) < 1 Then
                        Label評2階Y判定.ForeColor = Color.FromArgb(255, 192, 128)
                    ElseIf Val(Label評2階Y点.Text) < 1.5 Then
                        Label評2階Y判定.ForeColor = Color.FromKnownColor(KnownColor.Yellow)
                    Else
                        Label評2階Y判定.ForeColor = Color.FromArgb(128, 255, 255)
                    End If
                End If
                Label評2階X判定.BackColor = Color.FromKnownColor(KnownColor.Black)
                Label評2階Y判定.BackColor = Color.FromKnownColor(KnownColor.Black)
            Else
                Label評2階X点.Text = ""
                Label評2階Y点.Text = ""
                Label評2階X判定.Text = ""
                Label評2階Y判定.Text = ""
                Label評2階X判定.BackColor = Color.FromKnownColor(KnownColor.Control)
                Label評2階Y判定.BackColor = Color.FromKnownColor(KnownColor.Control)
            End If
            If HituyoTairyoku(3) > 0 Then
                If HokokusyoBango = 3 Then
                    If Val(Label評3階X点.Text) < 0.7 Then
                        Label評3階X判定.ForeColor = Color.FromKnownColor(KnownColor.Red)
                    ElseIf Val(Label評3階X点.Text) < 1 Then
                        Label評3階X判定.ForeColor = Color.FromArgb(255, 192, 128)
                    Else
                        Label評3階X判定.ForeColor = Color.FromKnownColor(KnownColor.Yellow)
                    End If
                    If Val(Label評3階Y点.Text) < 0.7 Then
                        Label評3階Y判定.ForeColor = Color.FromKnownColor(KnownColor.Red)
                    ElseIf Val(Label評3階Y点.Text) < 1 Then
                        Label評3階Y判定.ForeColor = Color.FromArgb(255, 192, 128)
                    Else
                        Label評3階Y判定.ForeColor = Color.FromKnownColor(KnownColor.Yellow)
                    End If
                Else
                    If Val(Label評3階X点.Text) < 0.7 Then
                        Label評3階X判定.ForeColor = Color.FromKnownColor(KnownColor.Red)
                    ElseIf Val(Label評3階X点.Text) < 1 Then
                        Label評3階X判定.ForeColor = Color.FromArgb(255, 192, 128)
                    ElseIf Val(Label評3階X点.Text) < 1.5 Then
                        Label評3階X判定.ForeColor = Color.FromKnownColor(KnownColor.Yellow)
                    Else
                        Label評3階X判定.ForeColor = Color.FromArgb(128, 255, 255)
                    End If
                    If Val(Label評3階Y点.Text) < 0.7 Then
                        Label評3階Y判定.ForeColor = Color.FromKnownColor(KnownColor.Red)
                    ElseIf Val(Label評3階Y点.Text) < 1 Then
                        Label評3階Y判定.ForeColor = Color.FromArgb(255, 192, 128)
                    ElseIf Val(Label評3階Y点.Text) < 1.5 Then
                        Label評3階Y判定.ForeColor = Color.FromKnownColor(KnownColor.Yellow)
                    Else
                        Label評3階Y判定.ForeColor = Color.FromArgb(128, 255, 255)
                    End If
                End If
                Label評3階X判定.BackColor = Color.FromKnownColor(KnownColor.Black)
                Label評3階Y判定.BackColor = Color.FromKnownColor(KnownColor.Black)
            Else
                Label評3階X点.Text = ""
                Label評3階Y点.Text = ""
                Label評3階X判定.Text = ""
                Label評3階Y判定.Text = ""
                Label評3階X判定.BackColor = Color.FromKnownColor(KnownColor.Control)
                Label評3階Y判定.BackColor = Color.FromKnownColor(KnownColor.Control)
            End If
        ElseIf TaiShindan = 2 Then
            ' Method 2 colours all three floors with the four-band scale regardless of Kaidate or
            ' report number.
            If Val(Label精評1階X点.Text) < 0.7 Then
                Label精評1階X判定.ForeColor = Color.FromKnownColor(KnownColor.Red)
            ElseIf Val(Label精評1階X点.Text) < 1 Then
                Label精評1階X判定.ForeColor = Color.FromArgb(255, 192, 128)
            ElseIf Val(Label精評1階X点.Text) < 1.5 Then
                Label精評1階X判定.ForeColor = Color.FromKnownColor(KnownColor.Yellow)
            Else
                Label精評1階X判定.ForeColor = Color.FromArgb(128, 255, 255)
            End If
            If Val(Label精評1階Y点.Text) < 0.7 Then
                Label精評1階Y判定.ForeColor = Color.FromKnownColor(KnownColor.Red)
            ElseIf Val(Label精評1階Y点.Text) < 1 Then
                Label精評1階Y判定.ForeColor = Color.FromArgb(255, 192, 128)
            ElseIf Val(Label精評1階Y点.Text) < 1.5 Then
                Label精評1階Y判定.ForeColor = Color.FromKnownColor(KnownColor.Yellow)
            Else
                Label精評1階Y判定.ForeColor = Color.FromArgb(128, 255, 255)
            End If
            Label精評1階X判定.BackColor = Color.FromKnownColor(KnownColor.Black)
            Label精評1階Y判定.BackColor = Color.FromKnownColor(KnownColor.Black)

            If Val(Label精評2階X点.Text) < 0.7 Then
                Label精評2階X判定.ForeColor = Color.FromKnownColor(KnownColor.Red)
            ElseIf Val(Label精評2階X点.Text) < 1 Then
                Label精評2階X判定.ForeColor = Color.FromArgb(255, 192, 128)
            ElseIf Val(Label精評2階X点.Text) < 1.5 Then
                Label精評2階X判定.ForeColor = Color.FromKnownColor(KnownColor.Yellow)
            Else
                Label精評2階X判定.ForeColor = Color.FromArgb(128, 255, 255)
            End If
            If Val(Label精評2階Y点.Text) < 0.7 Then
                Label精評2階Y判定.ForeColor = Color.FromKnownColor(KnownColor.Red)
            ElseIf Val(Label精評2階Y点.Text) < 1 Then
                Label精評2階Y判定.ForeColor = Color.FromArgb(255, 192, 128)
            ElseIf Val(Label精評2階Y点.Text) < 1.5 Then
                Label精評2階Y判定.ForeColor = Color.FromKnownColor(KnownColor.Yellow)
            Else
                Label精評2階Y判定.ForeColor = Color.FromArgb(128, 255, 255)
            End If
            Label精評2階X判定.BackColor = Color.FromKnownColor(KnownColor.Black)
            Label精評2階Y判定.BackColor = Color.FromKnownColor(KnownColor.Black)

            If Val(Label精評3階X点.Text) < 0.7 Then
                Label精評3階X判定.ForeColor = Color.FromKnownColor(KnownColor.Red)
            ElseIf Val(Label精評3階X点.Text) < 1 Then
                Label精評3階X判定.ForeColor = Color.FromArgb(255, 192, 128)
            ElseIf Val(Label精評3階X点.Text) < 1.5 Then
                Label精評3階X判定.ForeColor = Color.FromKnownColor(KnownColor.Yellow)
            Else
                Label精評3階X判定.ForeColor = Color.FromArgb(128, 255, 255)
            End If
            If Val(Label精評3階Y点.Text) < 0.7 Then
                Label精評3階Y判定.ForeColor = Color.FromKnownColor(KnownColor.Red)
            ElseIf Val(Label精評3階Y点.Text) < 1 Then
                Label精評3階Y判定.ForeColor = Color.FromArgb(255, 192, 128)
            ElseIf Val(Label精評3階Y点.Text) < 1.5 Then
                Label精評3階Y判定.ForeColor = Color.FromKnownColor(KnownColor.Yellow)
            Else
                Label精評3階Y判定.ForeColor = Color.FromArgb(128, 255, 255)
            End If
            Label精評3階X判定.BackColor = Color.FromKnownColor(KnownColor.Black)
            Label精評3階Y判定.BackColor = Color.FromKnownColor(KnownColor.Black)
            ' With the 1.2 factor, the first-floor detailed verdicts lose their black background.
            If KonKozoWarimasi = 1.2 Then
                Label精評1階X判定.BackColor = Color.FromKnownColor(KnownColor.Control)
                Label精評1階Y判定.BackColor = Color.FromKnownColor(KnownColor.Control)
            End If
        End If
        ' With KonKozoWarimasi 1.2, the general first-floor result labels are blanked and both
        ' verdicts show the not-applicable text in white on black, overriding the colouring above.
        If KonKozoWarimasi = 1.2 Then
            Label評1階XP.Text = ""
            Label評1階XE.Text = ""
            Label評1階XD.Text = ""
            Label評1階XPd.Text = ""
            Label評1階XQr.Text = ""
            Label評1階X点.Text = ""
            Label評1階YP.Text = ""
            Label評1階YE.Text = ""
            Label評1階YD.Text = ""
            Label評1階YPd.Text = ""
            Label評1階YQr.Text = ""
            Label評1階Y点.Text = ""
            Label評1階X判定.Text = "診断対象外"
            Label評1階Y判定.Text = "診断対象外"
            Label評1階X判定.BackColor = Color.Black
            Label評1階Y判定.BackColor = Color.Black
            Label評1階X判定.ForeColor = Color.White
            Label評1階Y判定.ForeColor = Color.White
        End If

        ' The first tab is selected and the toolbar images are reset to their default set, so the
        ' screen opens on the overview.
        TabControl1.Visible = True
        TabControl1.SelectedTab = TabControl1.TabPages(0)

        ToolStrip概要.Checked = True : ToolStrip概要.Image = My.Resources.Settei2
        ToolStrip１階.Image = My.Resources.K1f1
        ToolStrip２階.Image = My.Resources.K2f1
        ToolStrip３階.Image = My.Resources.K3f1
        ToolStrip計算結果.Image = My.Resources.keisan01
        ToolStripＸ方向軸組.Image = My.Resources.Xjiku1
        ToolStripＹ方向軸組.Image = My.Resources.Yjiku1
        ToolStrip斜め軸組.Image = My.Resources.Njiku1

        ' Floor buttons are enabled up to the number of storeys; Kaidate values outside 0-2 leave
        ' them unchanged.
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

        Label必耐軟弱地.Text = Format(JibanBairitu, "0.00")
        Label精必耐軟弱地.Text = Format(JibanBairitu, "0.00")

        ' HozonCHK is cleared and the same False is copied into the six similarly named flags, so
        ' all seven start equal after a load.
        SaisyoChk = True
        HozonCHK = False
        stuvwxy = HozonCHK
        stuuwxy = HozonCHK
        stuvvxy = HozonCHK
        stuvxxy = HozonCHK
        sttvwxy = HozonCHK
        stuwwxy = HozonCHK

        GaiyoSetteiCHK = False

        Cursor.Current = Cursors.Default


buxexit2:
        ' The area block applies only when slot 35590 is the exact text True or False. It rereads
        ' slots 35600-35628 as at the start and adds the two area options from 35590 and 35592.
        If RSArray(35590) = "True" Or RSArray(35590) = "False" Then
            If RSArray(35590) = "True" Then
                TyokuYukaMensekiChk = True
            Else
                TyokuYukaMensekiChk = False
            End If

            If TyokuYukaMensekiChk = True Then
                CheckＤＦ床面積.BackColor = Color.FromArgb(192, 255, 255)
                CheckＤＦ床面積.Text = "内訳床面積で算定する"
                CheckＤＦ床面積.Checked = True
            Else
                CheckＤＦ床面積.BackColor = Color.FromKnownColor(KnownColor.Control)
                CheckＤＦ床面積.Text = "デフォルト床面積で算定する"
                CheckＤＦ床面積.Checked = False
            End If
            If RSArray(35592) = "True" Then
                YukamensekiKoryoChk = True
                Check考慮無床面有.Checked = True
            Else
                YukamensekiKoryoChk = False
                Check考慮無床面有.Checked = False
            End If

            For j = 1 To 3
                TyokuYukaMenseki(j) = Val(RSArray(35600 + (j - 1) * 10))
                TyokuBalMenseki(j) = Val(RSArray(35601 + (j - 1) * 10))
                TyokuKoyaMenseki(j) = Val(RSArray(35602 + (j - 1) * 10))
                TyokuOHMenseki(j) = Val(RSArray(35603 + (j - 1) * 10))
                TyokuPochMenseki(j) = Val(RSArray(35604 + (j - 1) * 10))
                TyokuHukiMenseki(j) = Val(RSArray(35605 + (j - 1) * 10))
                TyokuKoryoMenseki(j) = Val(RSArray(35606 + (j - 1) * 10))
                TyokuSinseiMenseki(j) = Val(RSArray(35607 + (j - 1) * 10))
                TyokuKoryoHoseiMenseki(j) = Val(RSArray(35608 + (j - 1) * 10))
            Next j
        End If

        '計算の場合
        If TaiShindan = 2 Then
            ' For method 2, each wall row with column 13 at 0 and a ratio strictly between 0 and 1
            ' gets only the ratio-scaled part: SumP goes to column 13 and SumE to column 15.
            ' Example for the 40-50 mud wall with column 4 = 4.0, column 9 = 1000 and ratio 0.5:
            ' SumP = 0.80 and SumE = 260. Rows whose label has no brace text jump to NEXTFOR5 and
            ' keep their values.
            For k = 0 To 39
                If Val(KabeYoso(k, 13)) = 0 And Val(KabeYoso(k, 7)) > 0 And Val(KabeYoso(k, 7)) < 1 Then
                    Dim SumP, SumE As Single

                    If InStr(KabeYoso(k, 1), "土塗壁40≦t<50 筋かい") > 0 Then
                        SumP = Fix((Val(KabeYoso(k, 4)) - 2.4) * Val(KabeYoso(k, 7)) * 100 + 0.01) / 100
                        SumE = Fix((Val(KabeYoso(k, 9)) - 480) * Val(KabeYoso(k, 7)) + 0.01)
                    ElseIf InStr(KabeYoso(k, 1), "土塗壁50≦t<70 筋かい") > 0 Then
                        SumP = Fix((Val(KabeYoso(k, 4)) - 2.8) * Val(KabeYoso(k, 7)) * 100 + 0.01) / 100
                        SumE = Fix((Val(KabeYoso(k, 9)) - 560) * Val(KabeYoso(k, 7)) + 0.01)
                    ElseIf InStr(KabeYoso(k, 1), "土塗壁70≦t<90 筋かい") > 0 Then
                        SumP = Fix((Val(KabeYoso(k, 4)) - 3.5) * Val(KabeYoso(k, 7)) * 100 + 0.01) / 100
                        SumE = Fix((Val(KabeYoso(k, 9)) - 680) * Val(KabeYoso(k, 7)) + 0.01)
                    ElseIf InStr(KabeYoso(k, 1), "土塗壁90≦t 筋かい") > 0 Then
                        SumP = Fix((Val(KabeYoso(k, 4)) - 3.9) * Val(KabeYoso(k, 7)) * 100 + 0.01) / 100
                        SumE = Fix((Val(KabeYoso(k, 9)) - 750) * Val(KabeYoso(k, 7)) + 0.01)
                    ElseIf InStr(KabeYoso(k, 1), "筋かい") > 0 Then
                        SumP = Fix(Val(KabeYoso(k, 4)) * Val(KabeYoso(k, 7)) * 100 + 0.01) / 100
                        SumE = Fix(Val(KabeYoso(k, 9)) * Val(KabeYoso(k, 7)) + 0.01)
                    Else
                        SumP = 0
                        SumE = 0
                        GoTo NEXTFOR5
                    End If
                    KabeYoso(k, 13) = SumP
                    KabeYoso(k, 15) = SumE
                End If
NEXTFOR5:
            Next
        End If

        ProgressBar進捗.Value = 100

        ' Method 2 always uses the first other-strength option, overriding the slot 35500 choice
        ' applied earlier.
        If TaiShindan = 2 Then
            SonotaTrykChk = True
            Radioその他耐力算定1.Checked = True
        End If

        ' The overview panel is shown and focused before the remaining dialogs, so they appear
        ' over the loaded data.
        Panel進捗.Visible = False
        Panel設計概要.Visible = True
        Panel設計概要.Focus()

        ' A type 4 row whose X or Y ends differ by 1 to 100 is nearly but not exactly
        ' axis-aligned. The first such row shows one warning, and the scan stops there. Example: X
        ' ends at 0 and 50 warn, while ends at 0 and 910, or equal ends, do not.
        For k = 1 To LineCount
            If CadData(k, 0) = 4 Then
                If Math.Abs(CadData(k, 1) - CadData(k, 3)) <> 0 And Math.Abs(CadData(k, 1) - CadData(k, 3)) <= 100 Then GoTo HEISEKI
                If Math.Abs(CadData(k, 2) - CadData(k, 4)) <> 0 And Math.Abs(CadData(k, 2) - CadData(k, 4)) <= 100 Then GoTo HEISEKI
            End If
        Next
        GoTo KABEHEISEKI
HEISEKI:
        MessageBox.Show("水平または垂直ではなく、誤差１００ｍｍ未満の" + vbCr + "斜め壁が存在しています。" + vbCr + vbCr + "入力ミスではないでしょうか？" + vbCr + vbCr + "「壁入力」時に、「表示」「斜め壁表示」で確認" + vbCr + "できます。", "斜め壁有無", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
KABEHEISEKI:


        ' The wall-continuity message needs walls present, Miman900Chk False and a Houkoku of 1 or
        ' 2 that matches the stored flag, so it appears only when the file changed DFRenkabe.
        If KabeCount > 0 Then
            If Miman900Chk = False Then
                If KabeArray(207) = "True" Then
                    If Houkoku = 1 Then
                        MessageBox.Show("読込ＤＡＴＡでは、連続した壁の場合、" + vbCr + vbCr + "耐力壁として算定します。", "壁長900mm未満の対応", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    End If

                ElseIf KabeArray(207) = "False" Then
                    If Houkoku = 2 Then
                        MessageBox.Show("読込ＤＡＴＡでは、連続した壁の場合でも、" + vbCr + vbCr + "耐力壁として算定しません。", "壁長900mm未満の対応", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    End If
                End If
            End If

        End If

        ' Slot 35323 holds the file's L1 setting and L1HasiraCHK holds the environment's. The
        ' question is asked only for two-storey buildings with the hardware calculation on and a
        ' mismatch: Yes keeps the environment value, No takes the file's. The default button is
        ' No, so Enter takes the file's value. When no question is asked, the file's value is
        ' applied directly.
        If RSArray(35323) = "True" Then

            If L1HasiraCHK = False And Kaidate = 1 And KanaKeisanCHK = 1 Then

                If MessageBox.Show("２階建１階柱の接合金物計算で、２階が出隅柱、１階が中柱の場合" + vbCr + "Ｎ値計算押さえ効果が、環境設定と違っています。" + vbCr + vbCr + "入力値　Ｌ１＝１．０　　　環境設定　Ｌ１＝１．２" + vbCr + vbCr + "環境設定に合わせますか？" + vbCr + vbCr + "尚、読込後、「編集」「Ｌ１＝１階中柱－２階出隅柱」で、変更も可能です。", "Ｎ値計算押さえ効果の確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                    L1HasiraCHK = False
                    Ｌ１１０ToolStripMenuItem.Checked = False
                    Ｌ１１２ToolStripMenuItem.Checked = True
                Else
                    L1HasiraCHK = True
                    Ｌ１１０ToolStripMenuItem.Checked = True
                    Ｌ１１２ToolStripMenuItem.Checked = False
                End If
            Else
                L1HasiraCHK = True
                Ｌ１１０ToolStripMenuItem.Checked = True
                Ｌ１１２ToolStripMenuItem.Checked = False
            End If
        Else
            If L1HasiraCHK = True And Kaidate = 1 And KanaKeisanCHK = 1 Then

                If MessageBox.Show("２階建１階柱の接合金物計算で、２階が出隅柱、１階が中柱の場合" + vbCr + "Ｎ値計算押さえ効果が、環境設定と違っています。" + vbCr + vbCr + "入力値　Ｌ１＝１．２　　　環境設定　Ｌ１＝１．０" + vbCr + vbCr + "環境設定に合わせますか？" + vbCr + vbCr + "尚、読込後、「編集」「Ｌ１＝１階中柱－２階出隅柱」で、変更も可能です。", "Ｎ値計算押さえ効果の確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                    L1HasiraCHK = True
                    Ｌ１１０ToolStripMenuItem.Checked = True
                    Ｌ１１２ToolStripMenuItem.Checked = False
                Else
                    L1HasiraCHK = False
                    Ｌ１１０ToolStripMenuItem.Checked = False
                    Ｌ１１２ToolStripMenuItem.Checked = True
                End If
            Else
                L1HasiraCHK = False
                Ｌ１１０ToolStripMenuItem.Checked = False
                Ｌ１１２ToolStripMenuItem.Checked = True
            End If
        End If

        ' The score group for the loaded method becomes visible again after being hidden during
        ' the read.
        If TaiShindan = 1 Then Group上部構造評点一般.Visible = True
        If TaiShindan = 2 Then Group上部構造評点精密.Visible = True
        ' The per-floor joint grades and KisoBunRui are copied into KabeSiyoHenkoChk and
        ' KisoSiyoHenkoChk, so these start equal to the current values.
        For k = 1 To 3
            KabeSiyoHenkoChk(k) = WWSetugoNo(k)
        Next k
        KisoSiyoHenkoChk = KisoBunRui

        ' Under the PTypeChk match, a file made with method 2 is reported and the axis-name check
        ' is skipped. The data stays loaded as the general method.
        If PTypeChk = 859746220 And KabeArray(110) = 2 Then
            MessageBox.Show("読込ＤＡＴＡは、精密診断法で作成されました。" + vbCr + vbCr + "現在のプログラム仕様では、処理できません。" + vbCr + vbCr + "壁仕様を、一般診断用に、変更してください。", "診断法", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            GoTo MUDATA1
        End If

        ' With custom axis names and the hardware calculation on, any SinData row whose column 18
        ' is neither 0 nor blank keeps the custom setting. If every row up to SinCount is empty,
        ' the menus switch to the environment naming and a notice explains why. SinCount 0 leaves
        ' the menus as they are.
        If 任意軸名ToolStripMenuItem.Checked = True And KanaKeisanCHK > 0 Then
            If SinCount <> 0 Then
                For k = 1 To SinCount
                    If Not (SinData(k, 18) = "0" Or Trim(CStr(SinData(k, 18))) = "") Then
                        GoTo MUDATA1
                    End If
                Next
                環境設定内容ToolStripMenuItem.Checked = True
                任意軸名ToolStripMenuItem.Checked = False
                デフォルトToolStripMenuItem.Checked = False
                MessageBox.Show("通芯で、任意軸名表示を選択されていますが、" + vbCr + vbCr + "任意軸名が登録されていませんので、" + vbCr + vbCr + "環境設定の通芯表示とします。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            End If

        End If
MUDATA1:
        Label支持１階面1.Text = "" '２００７追加

        ' For method 2 the eccentricity option is disabled. When slot 237 differs from
        ' RekkaTeigenChk, the user chooses: Yes adopts the file's setting for this session, No
        ' keeps the environment's.
        If TaiShindan = 2 Then
            Check偏心充足計算.Enabled = False
            Check偏心充足計算.Checked = False
            If Not RekkaTeigenChk = KabeArray(237) Then
                If KabeArray(237) = "True" Then
                    If MessageBox.Show("読込DATAの内容では、" + vbCr + vbCr + "「存在する壁位置の階数で、劣化低減係数を採用する。」" + vbCr + vbCr + "となっていますが、環境設定と違っています。" + vbCr + vbCr + "読込DATAの内容で、計算します。" + vbCr + vbCr + "よろしいですか？", "精密診断劣化低減係数", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                        MessageBox.Show("「存在する壁位置の階数で、劣化低減係数を採用する。」" + vbCr + "で、計算します。" + vbCr + vbCr + "尚、デフォルトの設定は変更しません。" + vbCr + "変更する場合は、「環境設定」で確認後、" + vbCr + "「設定」ボタンを押してください。", "精密診断劣化低減係数", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                        RekkaTeigenChk = True
                    Else
                        MessageBox.Show("環境設定の内容で、計算します。", "精密診断劣化低減係数", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    End If
                Else
                    If MessageBox.Show("読込DATAの内容では、" + vbCr + vbCr + "「どの位置の壁でも、階数に応じた劣化低減係数とする。」" + vbCr + vbCr + "となっていますが、環境設定と違っています。" + vbCr + vbCr + "読込DATAの内容で、計算します。" + vbCr + vbCr + "よろしいですか？", "精密診断劣化低減係数", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                        MessageBox.Show("「どの位置の壁でも、階数に応じた劣化低減係数とする。」" + vbCr + "で、計算します。" + vbCr + vbCr + "尚、デフォルトの設定は変更しません。" + vbCr + "変更する場合は、「環境設定」で確認後、" + vbCr + "「設定」ボタンを押してください。", "精密診断劣化低減係数", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                        RekkaTeigenChk = False
                    Else
                        MessageBox.Show("環境設定の内容で、計算します。", "精密診断劣化低減係数", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    End If
                End If
                ' The recalculation reminder is shown after either answer.
                MessageBox.Show("劣化低減係数の採用方法が、" + vbCr + vbCr + "変わっている可能性がありますので、" + vbCr + vbCr + "「評点再計算」ボタンを押してください。", "再計算", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If

        ' This applies only to the general method with TairyokuKeisan 3 and RyakuHituyoTairyoku
        ' False. A slot 238 value of True or False that differs from Jusoku31Chk prompts the same
        ' Yes/No choice and reminder; other slot values skip both.
        If TaiShindan = 1 And TairyokuKeisan = 3 And RyakuHituyoTairyoku = False Then
            If Not Jusoku31Chk = KabeArray(238) Then
                If KabeArray(238) = "False" Then
                    If MessageBox.Show("読込DATAの内容では、" + vbCr + "「精算法による必要耐力」" + vbCr + "となっていますが、環境設定と違っています。" + vbCr + vbCr + "読込DATAの内容で、計算します。" + vbCr + vbCr + "よろしいですか？", "充足率で精算法を使用する場合の必要耐力", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                        MessageBox.Show("「精算法による必要耐力」" + vbCr + "で、計算します。" + vbCr + vbCr + "尚、デフォルトの設定は変更しません。" + vbCr + "変更する場合は、「環境設定」で確認後、" + vbCr + "「設定」ボタンを押してください。", "充足率で精算法を使用する場合の必要耐力", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                        Jusoku31Chk = False
                    Else
                        MessageBox.Show("環境設定の内容で、計算します。", "充足率で精算法を使用する場合の必要耐力", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    End If
                    MessageBox.Show("充足率で精算法を使用する場合の必要耐力が、" + vbCr + vbCr + "変わっている可能性がありますので、" + vbCr + vbCr + "「評点再計算」ボタンを押してください。", "充足率で精算法を使用する場合の必要耐力", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ElseIf KabeArray(238) = "True" Then
                    If MessageBox.Show("読込DATAの内容では、" + vbCr + "「表３．１による必要耐力」" + vbCr + "となっていますが、環境設定と違っています。" + vbCr + vbCr + "読込DATAの内容で、計算します。" + vbCr + vbCr + "よろしいですか？", "充足率で精算法を使用する場合の必要耐力", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                        MessageBox.Show("「表３．１による必要耐力」" + vbCr + "で、計算します。" + vbCr + vbCr + "尚、デフォルトの設定は変更しません。" + vbCr + "変更する場合は、「環境設定」で確認後、" + vbCr + "「設定」ボタンを押してください。", "充足率で精算法を使用する場合の必要耐力", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                        Jusoku31Chk = True
                    Else
                        MessageBox.Show("環境設定の内容で、計算します。", "充足率で精算法を使用する場合の必要耐力", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    End If
                    MessageBox.Show("充足率で精算法を使用する場合の必要耐力が、" + vbCr + vbCr + "変わっている可能性がありますので、" + vbCr + vbCr + "「評点再計算」ボタンを押してください。", "充足率で精算法を使用する場合の必要耐力", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            End If
        End If
        Call DokurituHashiraCHK()

        ' An empty slot 250 leaves the four TS settings untouched. Otherwise they are taken from
        ' slots 250-253. With the hardware calculation on and any difference from the DF defaults,
        ' the user may keep them (Yes) or revert (No). In every other case they are replaced by
        ' the DF defaults.
        KWKCHK = KabeArray(250)
        If KWKCHK = "" Then
        Else
            TSBairitudataChk = KWKCHK
            TSdataChk1 = KabeArray(251)
            TSdataChk2 = KabeArray(252)
            TSdataChk3 = KabeArray(253)
            If KanaKeisanCHK = 1 And (DFTSBairitudataChk <> TSBairitudataChk Or _
            DFTSdataChk1 <> TSdataChk1 Or DFTSdataChk2 <> TSdataChk2 Or _
            DFTSdataChk3 <> TSdataChk3) Then
                If MessageBox.Show("読込ＤＡＴＡと環境設定では、" + vbCr + "壁倍率変換方法が違っています。" + vbCr + vbCr + "読込ＤＡＴＡの方法で、作業します。" + vbCr + "違っている場合は、環境設定で変更できます。" + vbCr + vbCr + "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) <> Windows.Forms.DialogResult.Yes Then
                    TSBairitudataChk = DFTSBairitudataChk
                    TSdataChk1 = DFTSdataChk1
                    TSdataChk2 = DFTSdataChk2
                    TSdataChk3 = DFTSdataChk3
                End If
            Else
                TSBairitudataChk = DFTSBairitudataChk
                TSdataChk1 = DFTSdataChk1
                TSdataChk2 = DFTSdataChk2
                TSdataChk3 = DFTSdataChk3
            End If
        End If

        ' Only the first wall row that has the unknown-specification label plus text in column 0
        ' or 2 is reported; Exit For stops further checks.
        For k = 0 To 39
            If InStr(KabeYoso(k, 1), "壁仕様不明") > 0 And (KabeYoso(k, 0) <> "" Or KabeYoso(k, 2) <> "") Then
                MessageBox.Show("壁仕様不明の要素が含まれる場合、" + vbCr + "他の要素は、設定できません。" + vbCr + vbCr + "壁仕様の変更が必要です。", "壁仕様不明", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit For
            End If
        Next

        Group壁率比面積.Enabled = True

        ' A zero in MaxKaberituMenseki(1, 0) means the chosen breakdown area cannot give a ratio,
        ' so the user is told to revert to the default.
        If TaiShindan = 1 And TyokuKaberituMensekiChk = True Then
            If MaxKaberituMenseki(1, 0) = 0 Then
                MessageBox.Show("「床面積内訳」の「充足率用1/4床面積」で、" + vbCr + "「内訳充足率用1/4床面積で算定する」が" + vbCr + "選択されていますが、面積欄は、「０．００」" + vbCr + "となっており、充足率が計算出来ない状態です。" + vbCr + vbCr + "「床面積内訳」で、デフォルトに戻して下さい。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            End If
        End If

        ' With no CAD rows the method ends here; otherwise it looks for rows on floors above the
        ' building.
        If LineCount = 0 Then Exit Sub
        For k = 0 To LineCount
            ' Column 8 at Kaidate + 2 or more counts as above the top floor; for Kaidate 1 (two
            ' storeys), a row with 3 or more triggers the cleanup. The scan starts at row 0, which
            ' this method does not fill from the file.
            If CadData(k, 8) >= Kaidate + 2 Then

                GoTo RS
            End If
        Next
        ' Reached when no row lies above the top floor, so the cleanup and its message are
        ' skipped.
        Exit Sub
RS:
        MessageBox.Show("選択されている階数より、上部にＤＡＴＡが存在します。" + vbCr + vbCr + "階上のＤＡＴＡを削除します。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        For k = 0 To LineCount

            ' Rows above the top floor and, once triggered, every type 8 row are zeroed in columns
            ' 0-38. LineCount is not reduced, so these rows remain as empty entries.
            If CadData(k, 8) >= Kaidate + 2 Or CadData(k, 0) = 8 Then

                For j = 0 To 38
                    CadData(k, j) = 0
                Next
            End If
        Next

        Exit Sub

FILENASI:
        ' FILENASI only restores the panels hidden before the read. No file data has been applied
        ' by then; only EhimeSyosiki has been cleared.
        If TaiShindan = 1 Then Group上部構造評点一般.Visible = True
        If TaiShindan = 2 Then Group上部構造評点精密.Visible = True
        Label支持１階面1.Text = ""
        Panel設計概要.Visible = True
        Exit Sub

BuxExit:
        ' BuxExit closes fileNO, resets the cursor, hides the progress panel and starts a new
        ' project through FileNew, with GamenHyojiChk True only around that call. The format
        ' message is skipped when SaisyoYomiChk is True.
        FileClose(fileNO)
        Cursor.Current = Cursors.Default
        If SaisyoYomiChk = False Then
            MessageBox.Show("読込ファイルの形式が違います。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
        Panel進捗.Visible = False
        If TaiShindan = 1 Then Group上部構造評点一般.Visible = True
        If TaiShindan = 2 Then Group上部構造評点精密.Visible = True
        GamenHyojiChk = True
        Call FileNew()
        GamenHyojiChk = False

    End Sub

End Class
