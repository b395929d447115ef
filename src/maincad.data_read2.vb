' Loads a saved document from a binary file into the form's global variables and controls. Two
' untyped arrays are read back to back, and then fixed slot numbers are mapped onto settings, wall
' element rows, drawing records, axis-grid data, floor areas and stored result labels, while a
' progress bar moves from 0 to 100. Several slots are read according to the number held in slot 1
' from its fifth character on, so that older layouts are rewritten to the current one. After the
' values are applied, earlier evaluation labels are cleared and notices are shown. The normal path
' and the missing-file path both end by showing the result group again along with the design
' overview panel.
Imports Microsoft.VisualBasic.PowerPacks
Imports Microsoft.VisualBasic.FileIO
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads a saved file into two fixed-layout arrays and copies each slot into globals and
    ''' controls. From the On Error line on, any runtime error, such as a slot that cannot convert,
    ''' jumps to DATANASI. DATANASI closes the file, reports a wrong format and starts a new
    ''' document. A missing file jumps to FILENASI, which only shows the screens again.
    ''' </summary>
    Public Sub data_read2()
        ' The single As Integer clause gives all five counters the Integer type. KN ends as 1 only
        ' when the drawing holds a type-13 row, and that value drives the notice about floor
        ' stiffness shown near the end.
        Dim a, b, c, d, KN As Integer        'ＤＯループ・カウンター用
        ' Each array has 36001 slots, indexed 0 to 36000. They are declared without a type, so
        ' they hold Object values. Each later comparison or assignment therefore converts the slot
        ' at run time, and a slot that cannot convert raises an error that the handler catches.
        Dim InputData(36000), Inputw(36000) ' 全てのデータを読み込む numberは０から始まる
        ' ET holds a code from 0 to 3. It records how the continuous-wall option stored in the
        ' file relates to the current setting, and the code is only read later, when the matching
        ' notice is chosen.
        Dim ET As Object            '壁長900mm未満対応
        Dim HozonName As String
        Dim DF001 As String

        ' DF001 only holds the text of slot 231, which decides whether the sub-options of the
        ' simplified required-capacity method are restored or defaulted.
        DF001 = ""
        ET = 0

        ' The 501 form-text entries are blanked before the error handler is armed. If the read
        ' fails, the previous document's entries are therefore already gone, and on success they
        ' are all overwritten from Inputw anyway.
        For a = 0 To 500
            EhimeSyosiki(a) = ""
        Next a

        On Error GoTo DATANASI
        ' The wait cursor and the hidden result groups stay in place until one of the exit labels
        ' restores them.
        Cursor.Current = Cursors.WaitCursor
        Group上部構造評点一般.Visible = False
        Group上部構造評点精密.Visible = False

        ' FileChk selects the source of the path. A value of 110 takes the first list item, 111
        ' takes the stored history path, and any other value takes the open-file dialog. The three
        ' branches are otherwise the same.
        If FileChk = 110 Then
            ' If the list is empty, Items(0) throws, and the On Error line already set sends this
            ' to the bad-format handler, not to the missing-file notice.
            HozonName = ListBox1.Items(0).ToString
            ' Dir returns an empty string when no file matches the path. The code then skips the
            ' whole read and goes to the label that only restores the panels.
            If Dir(HozonName) = "" Then         'Fileの存在チェック
                Cursor.Current = Cursors.Default
                MessageBox.Show("ファイルがありません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                GoTo FILENASI
            End If
            Panel進捗.BringToFront()
            ProgressBar進捗.Value = 0
            Panel進捗.Visible = True
            Label進捗.Text = "ＤＡＴＡ読込中"
            ' DoEvents lets the progress panel paint before the long read blocks the UI thread.
            Application.DoEvents()

            Panel設計概要.Visible = False
            Group上部構造評点一般.Visible = False
            Group上部構造評点精密.Visible = False
            ' The number is kept in the shared field fileNO so that the error handler can close
            ' the same handle if a later step fails.
            fileNO = FreeFile()
            FileOpen(fileNO, HozonName, OpenMode.Binary, OpenAccess.Read)
            ' Both arrays are read one after the other from the start of the file, and the second
            ' picks up where the first ended. Reading them in the other order would shift every
            ' slot of both arrays.
            FileGet(fileNO, InputData)
            FileGet(fileNO, Inputw)
            FileClose(fileNO)

        ElseIf FileChk = 111 Then

            HozonName = RirekiName
            If Dir(HozonName) = "" Then         'Fileの存在チェック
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
            FileOpen(fileNO, HozonName, OpenMode.Binary, OpenAccess.Read)
            FileGet(fileNO, InputData)
            FileGet(fileNO, Inputw)
            FileClose(fileNO)
        Else
            HozonName = OpenFileDialog1.FileName
            If Dir(HozonName) = "" Then         'Fileの存在チェック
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
            ' The file is opened through the dialog's FileName, the same value just checked
            ' through HozonName.
            FileOpen(fileNO, OpenFileDialog1.FileName, OpenMode.Binary, OpenAccess.Read)
            FileGet(fileNO, InputData)
            FileGet(fileNO, Inputw)
            FileClose(fileNO)

        End If

        ' The flag is lowered while the first block of settings is applied. It is set again before
        ' the wall-count section, and once more at the end of the load.
        SaisyoChk = False


        ' Slots 100 to 107 hold the basic building conditions. The numeric codes are turned into
        ' radio selections later, after all globals are filled.
        YaneSyurui = InputData(100)             '屋根重量 0-軽い 1-重い 2-非常に
        Kaidate = InputData(101)               '標準診断カード
        JibanSyurui = InputData(102)
        JibanBairitu = InputData(103)
        JisinTiikiKeisu = InputData(104)
        TasetuTiku = InputData(105)
        SekisetuHukasa = InputData(106)
        ' The snow-related globals are not read from the file. They are reset to fixed defaults
        ' here and reset again, to the same values, beside the snow-depth display.
        SekisetuNoki = 0
        SekisetuJisin = 0.35
        SekisetuTuika = 0
        SekisetuTaniJ = 0
        SekisetuYane = 0
        JisinTiikiKeisuButton = InputData(107)


        ' Only the exact text True copies the flag and ticks the box. Any other content leaves
        ' both the global and the checkbox as they were before the load.
        If InputData(108) = "True" Then
            WYukaSiyoHukinuke = InputData(108)
            Check４ｍ吹抜.Checked = True
        End If


        ' This branch depends on a fixed PTypeChk value. The diagnosis method is then forced to 1
        ' regardless of slot 110. When slot 110 is 2 and slot 115 is 1, the capacity method is
        ' raised to 2.
        If PTypeChk = 859746220 Then                             'パスワード別に、診断・計算方法設定
            TaiShindan = 1 : TairyokuKeisan = InputData(115)    '診断一般 、　必耐は選択式
            If InputData(110) = 2 Then
                If InputData(115) = 1 Then TairyokuKeisan = 2   '　AutoCAD使用の時だけ、精密でも略算は偏心無し。
            End If
        Else
            ' In the other branch, slot 110 must be 1 or 2. Any other value, including a blank,
            ' raises a notice and falls back to method 1.
            If InputData(110) = 1 Or InputData(110) = 2 Then      '対応なし
                TaiShindan = InputData(110)                ' 診断方法
            Else
                MessageBox.Show("読込ファイルの中で、診断方法が、不明となっています。" & vbCr & vbCr _
                      & "診断方法を、「一般診断法」として、読み込みます。" & vbCr & vbCr _
                      & "「精密診断法１」の場合は、" & vbCr & "各種設定を確認する必要があります。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                TaiShindan = 1                                 ' 診断方法
            End If
            TairyokuKeisan = InputData(115)            ' 必耐掛率 略算時　１－必耐基準施行令　２－必耐略算偏心　その他－必耐略算充足
            ' Under capacity method 1, slot 109 sets the roof-load class. Values other than 0, 1
            ' or 2 leave YaneSyuruiKaju unchanged. For files older than 2.01 this value is later
            ' replaced by one derived from the roof weight factor.
            If TairyokuKeisan = 1 Then
                If Val(InputData(109)) = 0 Then
                    YaneSyuruiKaju = 0
                ElseIf Val(InputData(109)) = 1 Then
                    YaneSyuruiKaju = 1
                ElseIf Val(InputData(109)) = 2 Then
                    YaneSyuruiKaju = 2
                End If
            End If
        End If

        TaiShindanKOHO = InputData(111)    ' 診断方法構法
        ' Codes outside 1 to 3 are clamped to 1, so the construction-type radio block below always
        ' finds a match.
        If TaiShindanKOHO < 1 Or TaiShindanKOHO > 3 Then TaiShindanKOHO = 1 ' 診断方法構法
        WYukaSiyo = InputData(112)         ' 床仕様
        KakuMensekiKeisan = InputData(116)   ' 略算時　床面積　計算の場合
        ' Slot 1 holds a version number starting at its fifth character. For example, a value
        ' whose tail reads 1.15 gives Val 1.15, which is below 1.2, so the single joint code in
        ' slot 113 is copied to all three storeys. A tail of 1.30 takes the per-storey codes from
        ' slots 117 to 119 instead.
        If Val(Mid(InputData(1), 5)) < 1.2 Then         ' 接合部一般 ＶｅＲ.1.2前
            WWSetugoNo(1) = InputData(113)
            WWSetugoNo(2) = InputData(113)
            WWSetugoNo(3) = InputData(113)
        Else
            WWSetugoNo(1) = InputData(117)
            WWSetugoNo(2) = InputData(118)
            WWSetugoNo(3) = InputData(119)
        End If

        ' Storey a uses slot 120+a for the reference required capacity, and slots 130+a and 140+a
        ' for the corrected X and Y wall amounts. So storey 3 reads slots 123, 133 and 143.
        For a = 1 To 3                                            ' 階上必要耐力（参考用）
            HituyoTairyoku(a) = InputData(120 + a)
            SumKabeRyoXK(a) = InputData(130 + a)                    ' 壁量 補正後  X Y とも３階から １階
            SumKabeRyoYK(a) = InputData(140 + a)
        Next a

        ' Files older than 1.2 leave this table untouched. Newer files load eight limits into rows
        ' 0 to 3, columns 2 and 3. A stored zero, or a blank that Val turns into zero, is replaced
        ' by a default: 0.7 for rows 0 and 1, and 1 for rows 2 and 3.
        If Val(Mid(InputData(1), 5)) >= 1.2 Then        '計算結果　×　施行令上限下限
            SyokiGoseiTeigen(0, 2) = Val(InputData(160))
            SyokiGoseiTeigen(0, 3) = Val(InputData(161))
            SyokiGoseiTeigen(1, 2) = Val(InputData(162))
            SyokiGoseiTeigen(1, 3) = Val(InputData(163))
            SyokiGoseiTeigen(2, 2) = Val(InputData(164))
            SyokiGoseiTeigen(2, 3) = Val(InputData(165))
            SyokiGoseiTeigen(3, 2) = Val(InputData(166))
            SyokiGoseiTeigen(3, 3) = Val(InputData(167))

            If SyokiGoseiTeigen(0, 2) = 0 Then SyokiGoseiTeigen(0, 2) = 0.7
            If SyokiGoseiTeigen(0, 3) = 0 Then SyokiGoseiTeigen(0, 3) = 0.7
            If SyokiGoseiTeigen(1, 2) = 0 Then SyokiGoseiTeigen(1, 2) = 0.7
            If SyokiGoseiTeigen(1, 3) = 0 Then SyokiGoseiTeigen(1, 3) = 0.7
            If SyokiGoseiTeigen(2, 2) = 0 Then SyokiGoseiTeigen(2, 2) = 1
            If SyokiGoseiTeigen(2, 3) = 0 Then SyokiGoseiTeigen(2, 3) = 1
            If SyokiGoseiTeigen(3, 2) = 0 Then SyokiGoseiTeigen(3, 2) = 1
            If SyokiGoseiTeigen(3, 3) = 0 Then SyokiGoseiTeigen(3, 3) = 1
        End If

        ' LineCount is the number of drawing rows used later. It is capped at 1000 further on,
        ' because only rows 1 to 1000 of CadData are filled.
        LineCount = InputData(200) '処理LINE数                    300～600 開口有　519 RENGOU 700 ～ 柱 800ｰ
        Kaku4Count = InputData(201) '４角パネル数
        DfGRID = InputData(202)     'グリットスケール
        YukaGoseiCount = InputData(203) '床面板数
        KyoyoHensinRitu = InputData(204) '共用掛算数

        Miman900Chk = InputData(205)

        SaisyoChk = False           '2013/3/11 書き戻し無し（現状把握Com内のみの書換）
        ' Only a stored 1 ticks the shape-increase box. The next block then overrides the tick
        ' whenever capacity method 1 is active.
        If InputData(206) = 1 Then Check形状割増.Checked = True _
                                Else Check形状割増.Checked = False

        ' Under method 1 the shape increase cannot be used, so the box is disabled and cleared
        ' whatever the file held.
        If TairyokuKeisan = 1 Then
            Check形状割増.Enabled = False           '必耐基準施工令の場合
            Check形状割増.Checked = False
        Else
            Check形状割増.Enabled = True
        End If

        ' This is done only when the under-900 calculation is off. ET becomes 1 when the file
        ' turns the continuous-wall option on from off, 2 when it turns it off from on, and 3 when
        ' the slot holds neither True nor False. In the third case DFRenkabe keeps its current
        ' value. Code 0 means no notice.
        If Miman900Chk = False Then
            If InputData(207) = "True" Then             ' Diagram1（DF）の連続壁　引継ぎ
                If DFRenkabe = False Then ET = 1
                DFRenkabe = True
            ElseIf InputData(207) = "False" Then
                If DFRenkabe = True Then ET = 2
                DFRenkabe = False
            Else
                ET = 3
            End If
        End If

        ProgressBar進捗.Value = 10

        ' Only a positive count is taken from slot 208, otherwise 0. For files older than 1.25 the
        ' count is recalculated from the drawing rows later on.
        If Val(InputData(208)) > 0 Then KabeCount = InputData(208) _
                                    Else KabeCount = 0
        SaisyoChk = True                                    ' 切り替え前に必ず行う。

        HokokusyoBango = InputData(210)                     '報告書　deta

        ' Slot 215 set to 1 turns on the damper-wall option and enables its radio button. Slots
        ' 216 to 218 are copied into the three text boxes either way.
        If InputData(215) = 1 Then
            Check制震壁付.Checked = True
            RadioButton制震壁.Enabled = True
            Danper2UMUchk = True
        Else
            Check制震壁付.Checked = False
            RadioButton制震壁.Enabled = False
            Danper2UMUchk = False
        End If
        Text制震壁付.Text = InputData(216)
        Text制震壁付耐力.Text = InputData(217)
        Text制震壁付剛性.Text = InputData(218)
        ' When slot 220 is not 1, only the checkbox is cleared. The three joint-damper text boxes
        ' keep whatever they showed before the load.
        If InputData(220) = 1 Then                            ' Dampar_Setti  WAREN = 1  TOUHA = 2   KABOSU = 3 　0-Normal
            Check制震仕口.Checked = True
            Text制震仕口.Text = InputData(221)
            Text制震仕口耐力.Text = InputData(222)
            Text制震仕口剛性.Text = InputData(223)
        Else
            Check制震仕口.Checked = False
        End If

        ' The same slot is read again just before the matching radio button is selected.
        SindanNaiyoChk = Val(InputData(234))

        ProgressBar進捗.Value = 20

        ' Wall element rows 0 to 9 come from InputData in blocks of 11 slots. Row a starts at slot
        ' 300+11a, so row 2 uses slots 322 to 332. Those slots fill columns 0 to 6 and 8 to 11 in
        ' that order, and column 7 comes from slot 410+a. A text column whose slot holds "0" keeps
        ' its previous value.
        For a = 0 To 9
            If InputData(300 + (a * 11)) <> "0" Then KabeYoso(a, 0) = InputData(300 + (a * 11))           ' 壁要素
            If InputData(301 + (a * 11)) <> "0" Then KabeYoso(a, 1) = InputData(301 + (a * 11))           ' 壁要素
            If InputData(302 + (a * 11)) <> "0" Then KabeYoso(a, 2) = InputData(302 + (a * 11))           ' 壁要素
            KabeYoso(a, 3) = Val(InputData(303 + (a * 11)))                                               ' 壁要素
            KabeYoso(a, 4) = Val(InputData(304 + (a * 11)))                                               ' 壁要素
            KabeYoso(a, 5) = Val(InputData(305 + (a * 11)))                                               ' 壁要素
            KabeYoso(a, 6) = Val(InputData(306 + (a * 11)))                                               ' 壁要素
            KabeYoso(a, 8) = Val(InputData(307 + (a * 11)))                                               ' 壁要素
            KabeYoso(a, 9) = Val(InputData(308 + (a * 11)))                                               ' 壁要素
            KabeYoso(a, 10) = Val(InputData(309 + (a * 11)))                                               ' 壁要素
            KabeYoso(a, 11) = Val(InputData(310 + (a * 11)))                                               ' 壁要素
            KabeYoso(a, 7) = Val(InputData(410 + a))
            ' A factor in column 7 strictly between 0 and 1 recomputes column 11. For the thinnest
            ' earth-wall type, with column 8 at 100, column 9 at 1000, the factor at 0.5 and
            ' column 10 at 50, the result is 100+260+(1000-260)×0.5+50 = 780. A type matching no
            ' earth-wall text gives 100+1000×0.5+50 = 650 instead.
            If Val(KabeYoso(a, 7)) > 0 And Val(KabeYoso(a, 7)) < 1 Then
                ' InStr looks for the wall-type text anywhere in column 1. The branches are
                ' checked in order, and the first match fixes the constant that is kept whole:
                ' 260, 400, 640 or 700.
                If InStr(KabeYoso(a, 1), "土塗壁 5cm未満 筋かい") > 0 Then                               '土塗系の４角面積計算の場合
                    KabeYoso(a, 11) = Val(KabeYoso(a, 8)) + 260 + (Val(KabeYoso(a, 9)) - 260) * Val(KabeYoso(a, 7)) + Val(KabeYoso(a, 10))    ' 壁要素 
                ElseIf InStr(KabeYoso(a, 1), "土塗壁 5cm以上7cm未満 筋かい") > 0 Then
                    KabeYoso(a, 11) = Val(KabeYoso(a, 8)) + 400 + (Val(KabeYoso(a, 9)) - 400) * Val(KabeYoso(a, 7)) + Val(KabeYoso(a, 10))    ' 壁要素
                ElseIf InStr(KabeYoso(a, 1), "土塗壁 7cm以上9cm未満 筋かい") > 0 Then
                    KabeYoso(a, 11) = Val(KabeYoso(a, 8)) + 640 + (Val(KabeYoso(a, 9)) - 640) * Val(KabeYoso(a, 7)) + Val(KabeYoso(a, 10))    ' 壁要素
                ElseIf InStr(KabeYoso(a, 1), "土塗壁 9cm以上 筋かい") > 0 Then
                    KabeYoso(a, 11) = Val(KabeYoso(a, 8)) + 700 + (Val(KabeYoso(a, 9)) - 700) * Val(KabeYoso(a, 7)) + Val(KabeYoso(a, 10))    ' 壁要素
                Else
                    KabeYoso(a, 11) = Val(KabeYoso(a, 8)) + Val(KabeYoso(a, 9)) * Val(KabeYoso(a, 7)) + Val(KabeYoso(a, 10))    ' 壁要素
                End If
                ' Fix drops the fraction toward zero, so a sum such as 780.6 is stored as 780.
                KabeYoso(a, 11) = Fix(KabeYoso(a, 11))
            End If
        Next a
        For a = 0 To 9
            ' Rows 10 to 19 follow the same 11-slot layout from Inputw slot 13700, with column 7
            ' from slot 13810+a. The last slot of row 19 is 13809, which sits right against the
            ' factor block.
            If Inputw(13700 + (a * 11)) <> "0" Then KabeYoso(a + 10, 0) = Inputw(13700 + (a * 11))           ' 壁要素
            If Inputw(13701 + (a * 11)) <> "0" Then KabeYoso(a + 10, 1) = Inputw(13701 + (a * 11))           ' 壁要素
            If Inputw(13702 + (a * 11)) <> "0" Then KabeYoso(a + 10, 2) = Inputw(13702 + (a * 11))           ' 壁要素
            KabeYoso(a + 10, 3) = Val(Inputw(13703 + (a * 11)))                                               ' 壁要素
            KabeYoso(a + 10, 4) = Val(Inputw(13704 + (a * 11)))                                               ' 壁要素
            KabeYoso(a + 10, 5) = Val(Inputw(13705 + (a * 11)))                                               ' 壁要素
            KabeYoso(a + 10, 6) = Val(Inputw(13706 + (a * 11)))                                               ' 壁要素
            KabeYoso(a + 10, 8) = Val(Inputw(13707 + (a * 11)))                                               ' 壁要素
            KabeYoso(a + 10, 9) = Val(Inputw(13708 + (a * 11)))                                               ' 壁要素
            KabeYoso(a + 10, 10) = Val(Inputw(13709 + (a * 11)))                                               ' 壁要素
            KabeYoso(a + 10, 11) = Val(Inputw(13710 + (a * 11)))                                               ' 壁要素
            KabeYoso(a + 10, 7) = Val(Inputw(13810 + a))
            ' This is the same partial-factor recalculation as for rows 0 to 9, applied to rows 10
            ' to 19.
            If Val(KabeYoso(a + 10, 7)) > 0 And Val(KabeYoso(a + 10, 7)) < 1 Then
                If InStr(KabeYoso(a + 10, 1), "土塗壁 5cm未満 筋かい") > 0 Then                               '土塗系の４角面積計算の場合
                    KabeYoso(a + 10, 11) = Val(KabeYoso(a + 10, 8)) + 260 + (Val(KabeYoso(a + 10, 9)) - 260) * Val(KabeYoso(a + 10, 7)) + Val(KabeYoso(a + 10, 10))    ' 壁要素 
                ElseIf InStr(KabeYoso(a + 10, 1), "土塗壁 5cm以上7cm未満 筋かい") > 0 Then
                    KabeYoso(a + 10, 11) = Val(KabeYoso(a + 10, 8)) + 400 + (Val(KabeYoso(a + 10, 9)) - 400) * Val(KabeYoso(a + 10, 7)) + Val(KabeYoso(a + 10, 10))    ' 壁要素
                ElseIf InStr(KabeYoso(a + 10, 1), "土塗壁 7cm以上9cm未満 筋かい") > 0 Then
                    KabeYoso(a + 10, 11) = Val(KabeYoso(a + 10, 8)) + 640 + (Val(KabeYoso(a + 10, 9)) - 640) * Val(KabeYoso(a + 10, 7)) + Val(KabeYoso(a + 10, 10))    ' 壁要素
                ElseIf InStr(KabeYoso(a + 10, 1), "土塗壁 9cm以上 筋かい") > 0 Then
                    KabeYoso(a + 10, 11) = Val(KabeYoso(a + 10, 8)) + 700 + (Val(KabeYoso(a + 10, 9)) - 700) * Val(KabeYoso(a + 10, 7)) + Val(KabeYoso(a + 10, 10))    ' 壁要素
                Else
                    KabeYoso(a + 10, 11) = Val(KabeYoso(a + 10, 8)) + Val(KabeYoso(a + 10, 9)) * Val(KabeYoso(a + 10, 7)) + Val(KabeYoso(a + 10, 10))    ' 壁要素
                End If
                KabeYoso(a + 10, 11) = Fix(KabeYoso(a + 10, 11))
            End If
        Next a

        For a = 0 To 9
            ' Rows 20 to 29 use base slot 13900 and factor slots from 14010. Each 40-row group
            ' sits 200 slots after the previous one in Inputw.
            If Inputw(13900 + (a * 11)) <> "0" Then KabeYoso(a + 20, 0) = Inputw(13900 + (a * 11))           ' 壁要素
            If Inputw(13901 + (a * 11)) <> "0" Then KabeYoso(a + 20, 1) = Inputw(13901 + (a * 11))           ' 壁要素
            If Inputw(13902 + (a * 11)) <> "0" Then KabeYoso(a + 20, 2) = Inputw(13902 + (a * 11))           ' 壁要素
            KabeYoso(a + 20, 3) = Val(Inputw(13903 + (a * 11)))                                               ' 壁要素
            KabeYoso(a + 20, 4) = Val(Inputw(13904 + (a * 11)))                                               ' 壁要素
            KabeYoso(a + 20, 5) = Val(Inputw(13905 + (a * 11)))                                               ' 壁要素
            KabeYoso(a + 20, 6) = Val(Inputw(13906 + (a * 11)))                                               ' 壁要素
            KabeYoso(a + 20, 8) = Val(Inputw(13907 + (a * 11)))                                               ' 壁要素
            KabeYoso(a + 20, 9) = Val(Inputw(13908 + (a * 11)))                                               ' 壁要素
            KabeYoso(a + 20, 10) = Val(Inputw(13909 + (a * 11)))                                               ' 壁要素
            KabeYoso(a + 20, 11) = Val(Inputw(13910 + (a * 11)))                                               ' 壁要素
            KabeYoso(a + 20, 7) = Val(Inputw(14010 + a))
            ' Same recalculation for rows 20 to 29.
            If Val(KabeYoso(a + 20, 7)) > 0 And Val(KabeYoso(a + 20, 7)) < 1 Then
                If InStr(KabeYoso(a + 20, 1), "土塗壁 5cm未満 筋かい") > 0 Then                               '土塗系の４角面積計算の場合
                    KabeYoso(a + 20, 11) = Val(KabeYoso(a + 20, 8)) + 260 + (Val(KabeYoso(a + 20, 9)) - 260) * Val(KabeYoso(a + 20, 7)) + Val(KabeYoso(a + 20, 10))    ' 壁要素 
                ElseIf InStr(KabeYoso(a + 20, 1), "土塗壁 5cm以上7cm未満 筋かい") > 0 Then
                    KabeYoso(a + 20, 11) = Val(KabeYoso(a + 20, 8)) + 400 + (Val(KabeYoso(a + 20, 9)) - 400) * Val(KabeYoso(a + 20, 7)) + Val(KabeYoso(a + 20, 10))    ' 壁要素
                ElseIf InStr(KabeYoso(a + 20, 1), "土塗壁 7cm以上9cm未満 筋かい") > 0 Then
                    KabeYoso(a + 20, 11) = Val(KabeYoso(a + 20, 8)) + 640 + (Val(KabeYoso(a + 20, 9)) - 640) * Val(KabeYoso(a + 20, 7)) + Val(KabeYoso(a + 20, 10))    ' 壁要素
                ElseIf InStr(KabeYoso(a + 20, 1), "土塗壁 9cm以上 筋かい") > 0 Then
                    KabeYoso(a + 20, 11) = Val(KabeYoso(a + 20, 8)) + 700 + (Val(KabeYoso(a + 20, 9)) - 700) * Val(KabeYoso(a + 20, 7)) + Val(KabeYoso(a + 20, 10))    ' 壁要素
                Else
                    KabeYoso(a + 20, 11) = Val(KabeYoso(a + 20, 8)) + Val(KabeYoso(a + 20, 9)) * Val(KabeYoso(a + 20, 7)) + Val(KabeYoso(a + 20, 10))    ' 壁要素
                End If
                KabeYoso(a + 20, 11) = Fix(KabeYoso(a + 20, 11))
            End If
        Next a


        For a = 0 To 9
            ' Rows 30 to 39 use base slot 14100 and factor slots from 14210, which completes the
            ' 40-row table.
            If Inputw(14100 + (a * 11)) <> "0" Then KabeYoso(a + 30, 0) = Inputw(14100 + (a * 11))           ' 壁要素
            If Inputw(14101 + (a * 11)) <> "0" Then KabeYoso(a + 30, 1) = Inputw(14101 + (a * 11))           ' 壁要素
            If Inputw(14102 + (a * 11)) <> "0" Then KabeYoso(a + 30, 2) = Inputw(14102 + (a * 11))           ' 壁要素
            KabeYoso(a + 30, 3) = Val(Inputw(14103 + (a * 11)))                                               ' 壁要素
            KabeYoso(a + 30, 4) = Val(Inputw(14104 + (a * 11)))                                               ' 壁要素
            KabeYoso(a + 30, 5) = Val(Inputw(14105 + (a * 11)))                                               ' 壁要素
            KabeYoso(a + 30, 6) = Val(Inputw(14106 + (a * 11)))                                               ' 壁要素
            KabeYoso(a + 30, 8) = Val(Inputw(14107 + (a * 11)))                                               ' 壁要素
            KabeYoso(a + 30, 9) = Val(Inputw(14108 + (a * 11)))                                               ' 壁要素
            KabeYoso(a + 30, 10) = Val(Inputw(14109 + (a * 11)))                                               ' 壁要素
            KabeYoso(a + 30, 11) = Val(Inputw(14110 + (a * 11)))                                               ' 壁要素
            KabeYoso(a + 30, 7) = Val(Inputw(14210 + a))
            ' Same recalculation for rows 30 to 39.
            If Val(KabeYoso(a + 30, 7)) > 0 And Val(KabeYoso(a + 30, 7)) < 1 Then
                If InStr(KabeYoso(a + 30, 1), "土塗壁 5cm未満 筋かい") > 0 Then                               '土塗系の４角面積計算の場合
                    KabeYoso(a + 30, 11) = Val(KabeYoso(a + 30, 8)) + 260 + (Val(KabeYoso(a + 30, 9)) - 260) * Val(KabeYoso(a + 30, 7)) + Val(KabeYoso(a + 30, 10))    ' 壁要素 
                ElseIf InStr(KabeYoso(a + 30, 1), "土塗壁 5cm以上7cm未満 筋かい") > 0 Then
                    KabeYoso(a + 30, 11) = Val(KabeYoso(a + 30, 8)) + 400 + (Val(KabeYoso(a + 30, 9)) - 400) * Val(KabeYoso(a + 30, 7)) + Val(KabeYoso(a + 30, 10))    ' 壁要素
                ElseIf InStr(KabeYoso(a + 30, 1), "土塗壁 7cm以上9cm未満 筋かい") > 0 Then
                    KabeYoso(a + 30, 11) = Val(KabeYoso(a + 30, 8)) + 640 + (Val(KabeYoso(a + 30, 9)) - 640) * Val(KabeYoso(a + 30, 7)) + Val(KabeYoso(a + 30, 10))    ' 壁要素
                ElseIf InStr(KabeYoso(a + 30, 1), "土塗壁 9cm以上 筋かい") > 0 Then
                    KabeYoso(a + 30, 11) = Val(KabeYoso(a + 30, 8)) + 700 + (Val(KabeYoso(a + 30, 9)) - 700) * Val(KabeYoso(a + 30, 7)) + Val(KabeYoso(a + 30, 10))    ' 壁要素
                Else
                    KabeYoso(a + 30, 11) = Val(KabeYoso(a + 30, 8)) + Val(KabeYoso(a + 30, 9)) * Val(KabeYoso(a + 30, 7)) + Val(KabeYoso(a + 30, 10))    ' 壁要素
                End If
                KabeYoso(a + 30, 11) = Fix(KabeYoso(a + 30, 11))
            End If
        Next a

        ' Column 12 of all 40 rows is read as a single run, from InputData slots 440 to 479.
        For a = 0 To 39
            KabeYoso(a, 12) = InputData(440 + a)
        Next a

        ProgressBar進捗.Value = 30

        ' Slots 500 to 534 hold 35 deterioration checkboxes in fixed order: nine for the
        ' under-ten-year list, thirteen for the ten-years-or-more list, then thirteen score boxes.
        ' Only a stored 1 ticks a box.
        If InputData(500) = 1 Then Check劣化１０未満１.Checked = True _
                                Else Check劣化１０未満１.Checked = False
        If InputData(501) = 1 Then Check劣化１０未満２.Checked = True _
                                Else Check劣化１０未満２.Checked = False
        If InputData(502) = 1 Then Check劣化１０未満３.Checked = True _
                                Else Check劣化１０未満３.Checked = False
        If InputData(503) = 1 Then Check劣化１０未満４.Checked = True _
                                Else Check劣化１０未満４.Checked = False
        If InputData(504) = 1 Then Check劣化１０未満５.Checked = True _
                                Else Check劣化１０未満５.Checked = False
        If InputData(505) = 1 Then Check劣化１０未満６.Checked = True _
                                Else Check劣化１０未満６.Checked = False
        If InputData(506) = 1 Then Check劣化１０未満７.Checked = True _
                                Else Check劣化１０未満７.Checked = False
        If InputData(507) = 1 Then Check劣化１０未満８.Checked = True _
                                Else Check劣化１０未満８.Checked = False
        If InputData(508) = 1 Then Check劣化１０未満９.Checked = True _
                                Else Check劣化１０未満９.Checked = False
        If InputData(509) = 1 Then Check劣化１０以上１.Checked = True _
                                Else Check劣化１０以上１.Checked = False
        If InputData(510) = 1 Then Check劣化１０以上２.Checked = True _
                                Else Check劣化１０以上２.Checked = False
        If InputData(511) = 1 Then Check劣化１０以上３.Checked = True _
                                Else Check劣化１０以上３.Checked = False
        If InputData(512) = 1 Then Check劣化１０以上４.Checked = True _
                                Else Check劣化１０以上４.Checked = False
        If InputData(513) = 1 Then Check劣化１０以上５.Checked = True _
                                Else Check劣化１０以上５.Checked = False
        If InputData(514) = 1 Then Check劣化１０以上６.Checked = True _
                                Else Check劣化１０以上６.Checked = False
        If InputData(515) = 1 Then Check劣化１０以上７.Checked = True _
                                Else Check劣化１０以上７.Checked = False
        If InputData(516) = 1 Then Check劣化１０以上８.Checked = True _
                                Else Check劣化１０以上８.Checked = False
        If InputData(517) = 1 Then Check劣化１０以上９.Checked = True _
                                Else Check劣化１０以上９.Checked = False
        If InputData(518) = 1 Then Check劣化１０以上１０.Checked = True _
                                Else Check劣化１０以上１０.Checked = False
        If InputData(519) = 1 Then Check劣化１０以上１１.Checked = True _
                                Else Check劣化１０以上１１.Checked = False
        If InputData(520) = 1 Then Check劣化１０以上１２.Checked = True _
                                Else Check劣化１０以上１２.Checked = False
        If InputData(521) = 1 Then Check劣化１０以上１３.Checked = True _
                                Else Check劣化１０以上１３.Checked = False
        If InputData(522) = 1 Then Check劣化点数１.Checked = True _
                                Else Check劣化点数１.Checked = False
        If InputData(523) = 1 Then Check劣化点数２.Checked = True _
                                Else Check劣化点数２.Checked = False
        If InputData(524) = 1 Then Check劣化点数３.Checked = True _
                                Else Check劣化点数３.Checked = False
        If InputData(525) = 1 Then Check劣化点数４.Checked = True _
                                Else Check劣化点数４.Checked = False
        If InputData(526) = 1 Then Check劣化点数５.Checked = True _
                                Else Check劣化点数５.Checked = False
        If InputData(527) = 1 Then Check劣化点数６.Checked = True _
                                Else Check劣化点数６.Checked = False
        If InputData(528) = 1 Then Check劣化点数７.Checked = True _
                                Else Check劣化点数７.Checked = False
        If InputData(529) = 1 Then Check劣化点数８.Checked = True _
                                Else Check劣化点数８.Checked = False
        If InputData(530) = 1 Then Check劣化点数９.Checked = True _
                                Else Check劣化点数９.Checked = False
        If InputData(531) = 1 Then Check劣化点数１０.Checked = True _
                                Else Check劣化点数１０.Checked = False
        If InputData(532) = 1 Then Check劣化点数１１.Checked = True _
                                Else Check劣化点数１１.Checked = False
        If InputData(533) = 1 Then Check劣化点数１２.Checked = True _
                                Else Check劣化点数１２.Checked = False
        If InputData(534) = 1 Then Check劣化点数１３.Checked = True _
                                Else Check劣化点数１３.Checked = False

        Label劣化計算.Text = InputData(550)              ' 劣化減点数
        Label劣化計算値.Text = InputData(551)
        ' The displayed deterioration value has a lower limit of 0.70. A stored 0.65, or a blank
        ' that Val reads as 0, is shown as 0.70.
        If Val(Label劣化計算値.Text) < 0.7 Then Label劣化計算値.Text = "0.70"

        Label劣化１０未満計.Text = InputData(555)        'ack_input
        Label劣化１０以上計.Text = InputData(556)
        Label劣化点数.Text = InputData(557)

        ProgressBar進捗.Value = 40

        Text地盤注意事項.Text = InputData(600)
        Text地形注意事項.Text = InputData(601)
        Text基礎注意事項.Text = InputData(602)

        ' Each Checked property takes the slot converted to Boolean. A slot holding True or False
        ' works, but text that does not convert raises an error and goes to the handler.
        Radio地盤良い.Checked = InputData(610)
        Radio地盤普通.Checked = InputData(611)
        Radio地盤悪い１.Checked = InputData(612)
        Radio地盤悪い２.Checked = InputData(613)
        Radio地盤悪い３.Checked = InputData(614)
        Radio地形平坦.Checked = InputData(615)
        Radio地形がけ１.Checked = InputData(616)
        Radio地形がけ２.Checked = InputData(617)
        Radio地形がけ３.Checked = InputData(618)
        Radio基礎鉄筋１.Checked = InputData(619)
        Radio基礎鉄筋２.Checked = InputData(620)
        Radio基礎無筋１.Checked = InputData(621)
        Radio基礎無筋２.Checked = InputData(622)
        Radio基礎玉石１.Checked = InputData(623)
        Radio基礎玉石２.Checked = InputData(624)
        Radio基礎その他.Checked = InputData(625)

        ProgressBar進捗.Value = 50
        ' Slots 650 to 674 fill entries 3 to 27. Entry 21 is read but not used in any of the sums
        ' below.
        For a = 3 To 27
            Sekoreikaju(a) = InputData(650 + (a - 3))  ' 断面積合計値は他のＤＡＴＡ要素から設定
        Next a
        ' Entries 52 to 66 are rebuilt from the loaded entries, not read from the file. For
        ' example, entry 7 at 1.2 and entry 8 at 0.3 give entry 53 as 1.5.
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

        ' The maximum height is the sum of entries 3, 4 and 5.
        SaikoTakasa = Val(Sekoreikaju(3)) + Val(Sekoreikaju(4)) + Val(Sekoreikaju(5))

        ' Files older than 2.01 take the roof-load class from the roof weight factor in entry 6,
        ' by exact match: 0.95 gives 0, 1.3 gives 1 and 2.4 gives 2. Any other value gives 0. This
        ' replaces the class set from slot 109 earlier.
        If Val(Mid(InputData(1), 5)) < 2.01 Then
            If Val(Sekoreikaju(6)) = 0.95 Then
                YaneSyuruiKaju = 0
            ElseIf Val(Sekoreikaju(6)) = 1.3 Then
                YaneSyuruiKaju = 1
            ElseIf Val(Sekoreikaju(6)) = 2.4 Then
                YaneSyuruiKaju = 2
            Else
                YaneSyuruiKaju = 0
            End If
        End If
        ProgressBar進捗.Value = 60

        ' Slots 900 to 927 hold 28 detailed-diagnosis checkboxes, ticked only when the slot is 1.
        ' After them, slots 930 to 941 set radio buttons and slots 950 to 958 set the findings
        ' text boxes.
        If InputData(900) = 1 Then Check精密地盤１.Checked = True _
                               Else Check精密地盤１.Checked = False
        If InputData(901) = 1 Then Check精密地盤２.Checked = True _
                                Else Check精密地盤２.Checked = False
        If InputData(902) = 1 Then Check精密地盤３.Checked = True _
                               Else Check精密地盤３.Checked = False
        If InputData(903) = 1 Then Check精密地盤４.Checked = True _
                               Else Check精密地盤４.Checked = False
        If InputData(904) = 1 Then Check精密地盤５.Checked = True _
                               Else Check精密地盤５.Checked = False
        If InputData(905) = 1 Then Check精密地盤６.Checked = True _
                               Else Check精密地盤６.Checked = False
        If InputData(906) = 1 Then Check精密地盤７.Checked = True _
                               Else Check精密地盤７.Checked = False
        If InputData(907) = 1 Then Check精密構面１.Checked = True _
                               Else Check精密構面１.Checked = False
        If InputData(908) = 1 Then Check精密構面２.Checked = True _
                               Else Check精密構面２.Checked = False
        If InputData(909) = 1 Then Check精密構面３.Checked = True _
                               Else Check精密構面３.Checked = False
        If InputData(910) = 1 Then Check精密構面４.Checked = True _
                               Else Check精密構面４.Checked = False
        If InputData(911) = 1 Then Check精密構面５.Checked = True _
                               Else Check精密構面５.Checked = False
        If InputData(912) = 1 Then Check精密構面６.Checked = True _
                               Else Check精密構面６.Checked = False
        If InputData(913) = 1 Then Check精密横架材１.Checked = True _
                               Else Check精密横架材１.Checked = False
        If InputData(914) = 1 Then Check精密横架材２.Checked = True _
                               Else Check精密横架材２.Checked = False
        If InputData(915) = 1 Then Check精密横架材３.Checked = True _
                               Else Check精密横架材３.Checked = False
        If InputData(916) = 1 Then Check精密横架材４.Checked = True _
                               Else Check精密横架材４.Checked = False
        If InputData(917) = 1 Then Check屋根落下棟瓦１.Checked = True _
                               Else Check屋根落下棟瓦１.Checked = False
        If InputData(918) = 1 Then Check屋根落下棟瓦２.Checked = True _
                               Else Check屋根落下棟瓦２.Checked = False
        If InputData(919) = 1 Then Check屋根落下平瓦１.Checked = True _
                               Else Check屋根落下平瓦１.Checked = False
        If InputData(920) = 1 Then Check屋根落下平瓦２.Checked = True _
                               Else Check屋根落下平瓦２.Checked = False
        If InputData(921) = 1 Then Check屋根落下平瓦３.Checked = True _
                               Else Check屋根落下平瓦３.Checked = False
        If InputData(922) = 1 Then Check精密部位１.Checked = True _
                               Else Check精密部位１.Checked = False
        If InputData(923) = 1 Then Check精密部位２.Checked = True _
                               Else Check精密部位２.Checked = False
        If InputData(924) = 1 Then Check精密部位３.Checked = True _
                               Else Check精密部位３.Checked = False
        If InputData(925) = 1 Then Check精密部位４.Checked = True _
                               Else Check精密部位４.Checked = False
        If InputData(926) = 1 Then Check精密部位５.Checked = True _
                               Else Check精密部位５.Checked = False
        If InputData(927) = 1 Then Check精密部位６.Checked = True _
                               Else Check精密部位６.Checked = False
        Radio基礎良い１.Checked = InputData(930)
        Radio基礎やや悪１.Checked = InputData(931)
        Radio基礎非常悪１.Checked = InputData(932)
        Radio基礎良い２.Checked = InputData(933)
        Radio基礎やや悪２.Checked = InputData(934)
        Radio基礎非常悪２.Checked = InputData(935)
        Radio基礎良い３.Checked = InputData(936)
        Radio基礎やや悪３.Checked = InputData(937)
        Radio基礎非常悪３.Checked = InputData(938)
        Radio屋根落下瓦.Checked = InputData(939)
        Radio屋根落下金属.Checked = InputData(940)
        Radio屋根落下該当無.Checked = InputData(941)
        Text精密地盤所見.Text = InputData(950)
        Text精密構面所見.Text = InputData(951)
        Text精密横架材所見.Text = InputData(952)
        Text精密部位所見１.Text = InputData(953)
        Text精密部位所見２.Text = InputData(954)
        Text精密部位所見３.Text = InputData(955)
        Text精密部位所見４.Text = InputData(956)
        Text精密部位所見５.Text = InputData(957)
        Text精密部位所見６.Text = InputData(958)

        ProgressBar進捗.Value = 70

        ' d numbers the wall rows across both drawing loops, so the numbering carries on from the
        ' first array into the second.
        d = 0
        ' Drawing rows 1 to 700 come from InputData in 40-slot records. Row a, column b sits at
        ' slot 1000+40a+b, so row 700 ends at slot 29038. Only columns 0 to 38 are read.
        For a = 1 To 700
            For b = 0 To 38
                CadData(a, b) = InputData(1000 + (a * 40) + b)
            Next b
            ' For general diagnosis files older than 1.24, every row with type 4 in column 0 takes
            ' the first-storey joint code into column 16.
            If TaiShindan = 1 And Val(Mid(InputData(1), 5)) < 1.24 And CadData(a, 0) = 4 Then              '一般で接合部仕様が１つの場合
                CadData(a, 16) = WWSetugoNo(1)
            End If
            ' Files older than 1.25 get a running number in column 11 of each type-4 row. For
            ' example, the fifth such row found gets 5.
            If Val(Mid(InputData(1), 5)) < 1.25 And CadData(a, 0) = 4 Then              ' 通し番号の書き換え  KABE KUMEN 情報に通し番号（５通りまで）
                d = d + 1
                CadData(a, 11) = d
            End If
            ' A type-13 row whose line style in column 12 is 24 is changed to style 26, so that
            ' style 24 no longer appears after loading.
            If CadData(a, 0) = 13 And CadData(a, 12) = 24 Then
                CadData(a, 12) = 26                                  ' 破線の廃止
            End If

        Next a
        ' Rows 701 to 1000 come from Inputw with the same 40-slot layout, starting at slot 40 for
        ' row 701. The last slot read is 12038.
        For a = 1 To 300
            For b = 0 To 38
                CadData(a + 700, b) = Inputw(a * 40 + b)
            Next b
            If TaiShindan = 1 And Val(Mid(InputData(1), 5)) < 1.24 And CadData(a + 700, 0) = 4 Then              '一般で接合部仕様が１つの場合
                CadData(a + 700, 16) = WWSetugoNo(1)
            End If
            If Val(Mid(InputData(1), 5)) < 1.25 And CadData(a + 700, 0) = 4 Then              ' 通し番号の書き換え  KABE KUMEN 情報に通し番号（５通りまで）
                d = d + 1
                CadData(a + 700, 11) = d
            End If
            If CadData(a + 700, 0) = 13 And CadData(a + 700, 12) = 24 Then
                CadData(a + 700, 12) = 26                                  ' 破線の廃止
            End If
        Next a
        ' For files older than 1.25, the wall count becomes the number of type-4 rows just
        ' numbered, replacing the count taken from slot 208.
        If Val(Mid(InputData(1), 5)) < 1.25 Then  ' 通し番号の書き換え
            KabeCount = d                         '開口のない壁の数 他の条件文で変わる
        End If

        ' The 501 form-text entries come from Inputw slots 13000 to 13500.
        For a = 0 To 500
            EhimeSyosiki(a) = Inputw(13000 + a)
        Next a
        ' Entries 72 to 78 that are blank are filled with the era text shown, so those fields are
        ' never left empty after loading.
        If EhimeSyosiki(72) = "" Then EhimeSyosiki(72) = "平成"
        If EhimeSyosiki(73) = "" Then EhimeSyosiki(73) = "平成"
        If EhimeSyosiki(74) = "" Then EhimeSyosiki(74) = "平成"
        If EhimeSyosiki(75) = "" Then EhimeSyosiki(75) = "平成"
        If EhimeSyosiki(76) = "" Then EhimeSyosiki(76) = "平成"
        If EhimeSyosiki(77) = "" Then EhimeSyosiki(77) = "平成"
        If EhimeSyosiki(78) = "" Then EhimeSyosiki(78) = "平成"

        ' Only the values 0 to 5 select a radio button. Any other value leaves the current
        ' selection in place.
        SindanNaiyoChk = Val(InputData(234))
        If SindanNaiyoChk = 0 Then Radio加筆無し.Checked = True
        If SindanNaiyoChk = 1 Then Radio加筆補強前.Checked = True
        If SindanNaiyoChk = 2 Then Radio加筆補強後.Checked = True
        If SindanNaiyoChk = 3 Then Radio加筆診断時.Checked = True
        If SindanNaiyoChk = 4 Then Radio加筆改診断.Checked = True
        If SindanNaiyoChk = 5 Then Radio加筆改完了.Checked = True


        ' Axis rows 1 to 100 use 20-slot records from Inputw slot 33000: row a, column b sits at
        ' 33000+20a+b, so row 100 ends at 35018. The diagonal-axis rows use 10-slot records from
        ' 35100, and row 20 ends at 35309.
        For a = 1 To 100                                                    ' 座標データ
            For b = 0 To 18
                SinData(a, b) = Inputw(33000 + (a * 20) + b)
            Next b
        Next a
        NanameSinCount = Inputw(35099)
        For a = 1 To 20                                                    ' 座標データ
            For b = 0 To 9
                NanameSinData(a, b) = Inputw(35100 + (a * 10) + b)
            Next b
        Next a
        ' Val keeps the leading number of each slot. A blank becomes 0, which matches none of the
        ' listed positions 1 to 4.
        XJikumei = Val(Inputw(35320)) '整数のみ有効　軸名表示位置 1:左上　2：左下　3:右上　4:右下
        YJikumei = Val(Inputw(35321)) '整数のみ有効　軸名表示位置 1:左上　2：左下　3:右上　4:右下
        SinGenten = Val(Inputw(35322)) '整数のみ有効　軸名表示基準点
        ' Only a stored 1 turns on the joint-hardware calculation and shows the related menu item.
        ' Anything else turns it off and hides the item.
        If Val(Inputw(35324)) = 1 Then
            KanaKeisanCHK = 1
            Radio接合金物計算有.Checked = True                                             ' 軸基点の情報設定
            表示２ToolStripMenuItem.Visible = True
        Else
            KanaKeisanCHK = 0
            Radio接合金物計算無.Checked = True                                             ' 軸基点の情報設定
            表示２ToolStripMenuItem.Visible = False
        End If
        ' 通芯表示
        If Inputw(35325) = "True" Or Inputw(35325) = "False" Then
            任意軸名ToolStripMenuItem.Checked = Inputw(35325)
            ' Slot 35325 is applied only when it holds True or False. Choosing arbitrary axis
            ' names clears both other display choices, and the opposite choice ticks both of them.
            If 任意軸名ToolStripMenuItem.Checked = True Then
                環境設定内容ToolStripMenuItem.Checked = False
                デフォルトToolStripMenuItem.Checked = False
            Else
                環境設定内容ToolStripMenuItem.Checked = True
                デフォルトToolStripMenuItem.Checked = True
            End If
        End If

        ' DFSinCount is set to the same count as SinCount.
        SinCount = Inputw(35330)  '通芯線の数カウント
        XSinCount = Inputw(35331)
        YSinCount = Inputw(35332)
        DFSinCount = SinCount
        ' Column 16 of each wall row comes from slot 35400+a. Only when it is positive are columns
        ' 17, 13 and 15 read, from 35440+a, 35710+a and 35750+a. Otherwise they are zeroed. So row
        ' 5 reads slots 35405, 35445, 35715 and 35755.
        For a = 0 To 39
            KabeYoso(a, 16) = Inputw(35400 + a)
            If Val(KabeYoso(a, 16)) > 0 Then
                KabeYoso(a, 17) = Inputw(35440 + a)
                KabeYoso(a, 13) = Inputw(35710 + a)
                KabeYoso(a, 15) = Inputw(35750 + a)
            Else
                KabeYoso(a, 17) = 0
                KabeYoso(a, 13) = 0
                KabeYoso(a, 15) = 0
            End If
        Next a


        ' The floor-area block is applied only when slot 35590 holds True or False. Other files
        ' keep the current floor-area settings and arrays.
        If Inputw(35590) = "True" Or Inputw(35590) = "False" Then
            If Inputw(35590) = "True" Then TyokuYukaMensekiChk = True Else TyokuYukaMensekiChk = False
            If TyokuYukaMensekiChk = True Then
                CheckＤＦ床面積.BackColor = Color.FromArgb(192, 255, 255)
                CheckＤＦ床面積.Text = "内訳床面積で算定する"
                CheckＤＦ床面積.Checked = True
            Else
                CheckＤＦ床面積.BackColor = Color.FromKnownColor(KnownColor.Control)
                CheckＤＦ床面積.Text = "デフォルト床面積で算定する"
                CheckＤＦ床面積.Checked = False
            End If
            If Inputw(35592) = "True" Then
                YukamensekiKoryoChk = True
                Check考慮無床面有.Checked = True
            Else
                YukamensekiKoryoChk = False
                Check考慮無床面有.Checked = False
            End If

            ' Storey a uses nine consecutive slots starting at 35600+10(a−1), so storey 2 reads
            ' slots 35610 to 35618.
            For a = 1 To 3
                TyokuYukaMenseki(a) = Val(Inputw(35600 + ((a - 1) * 10)))
                TyokuBalMenseki(a) = Val(Inputw(35601 + ((a - 1) * 10)))
                TyokuKoyaMenseki(a) = Val(Inputw(35602 + ((a - 1) * 10)))
                TyokuOHMenseki(a) = Val(Inputw(35603 + ((a - 1) * 10)))
                TyokuPochMenseki(a) = Val(Inputw(35604 + ((a - 1) * 10)))
                TyokuHukiMenseki(a) = Val(Inputw(35605 + ((a - 1) * 10)))
                TyokuKoryoMenseki(a) = Val(Inputw(35606 + ((a - 1) * 10)))
                TyokuSinseiMenseki(a) = Val(Inputw(35607 + ((a - 1) * 10)))
                TyokuKoryoHoseiMenseki(a) = Val(Inputw(35608 + ((a - 1) * 10)))
            Next a
        End If

        ' The display setting is restored only when slot 35700 holds True or False. The number
        ' beside it is read only in that case.
        If Inputw(35700) = "True" Or Inputw(35700) = "False" Then
            KaisyuHyojiChk = Inputw(35700)
            KaisyuHyojiNO = Val(Inputw(35701))
        End If

        ProgressBar進捗.Value = 80

        ' The cap matches the 1000 drawing rows filled above. A larger stored count would
        ' otherwise index past the loaded rows.
        If LineCount > 1000 Then LineCount = 1000
        ' 次の層用開口位置情報がない場合に　付加

        If LineCount <> 0 Then
            ' Every type-6 row has column 7 forced to 26, so all opening rows end up with the same
            ' value there.
            For a = 1 To LineCount
                If CadData(a, 0) = 6 And CadData(a, 7) <> 26 Then CadData(a, 7) = 26       '　FD015B
            Next a
        End If

        ' This regroups type-5 rows into triples. For each stored tag b from 1 to 50, matching
        ' rows get a new sequential ID d, and after three matches d goes up and the scan moves to
        ' the next tag. Tags 3,3,3,7,7,7 become 1,1,1,2,2,2, and Kaku3Count ends at 2. A tag with
        ' fewer than three rows leaves c nonzero, so its rows share the next group's ID.
        d = 0 : c = 0
        For b = 1 To 50
            For a = 1 To LineCount
                If CadData(a, 0) = 5 And CadData(a, 9) = b Then
                    If c = 0 And d = 0 Then d = 1
                    c = c + 1

                    CadData(a, 9) = d
                    Kaku3Count = d

                    If c = 3 Then
                        d = d + 1
                        c = 0
                        Exit For
                    End If
                End If
            Next a
        Next b
        ' Type-4 wall rows are put in order so that the start coordinate is not greater than the
        ' end. A vertical row stored as (100, 500, 100, 200) becomes (100, 200, 100, 500).
        ' InputData slot 30000 serves as the swap temporary.
        KN = 0
        If LineCount <> 0 Then '200808
            For a = 1 To LineCount
                If CadData(a, 0) = 4 And CadData(a, 1) = CadData(a, 3) And CadData(a, 2) > CadData(a, 4) Then
                    InputData(30000) = CadData(a, 2)
                    CadData(a, 2) = CadData(a, 4)
                    CadData(a, 4) = InputData(30000)
                ElseIf CadData(a, 0) = 4 And CadData(a, 2) = CadData(a, 4) And CadData(a, 1) > CadData(a, 3) Then
                    InputData(30000) = CadData(a, 1)
                    CadData(a, 1) = CadData(a, 3)
                    CadData(a, 3) = InputData(30000)
                ElseIf CadData(a, 0) = 13 Then
                    KN = 1
                End If
            Next a
        End If
        '基礎情報
        For a = 0 To 19
            ' Slots 20 to 39 fill Komoku 0 to 19. Entries 0, 8, 9, 12 and 13 are not shown in any
            ' text box here.
            Komoku(a) = InputData(a + 20)
        Next a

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


        ' Codes outside the listed values leave the current radio selection unchanged. The same
        ' applies to the storey, ground, construction, floor and joint blocks that follow.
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
        ' The soft-ground box is ticked only for a multiplier of exactly 1.5.
        JibanBairitu = InputData(103)
        If JibanBairitu = 1.5 Then Check軟弱地盤.Checked = True _
                                Else Check軟弱地盤.Checked = False
        ' Only an exact 0.3 selects the 30% eccentricity option. Every other value, including 0,
        ' selects 15%.
        If KyoyoHensinRitu = 0.3 Then Radio偏心３０.Checked = True _
                                    Else Radio偏心１５.Checked = True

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
        If WWSetugoNo(1) = 1 Then
            Radio接合一般１.Checked = True
        ElseIf WWSetugoNo(1) = 2 Then
            Radio接合一般２.Checked = True
        ElseIf WWSetugoNo(1) = 3 Then
            Radio接合一般３.Checked = True
        ElseIf WWSetugoNo(1) = 4 Then
            Radio接合一般４.Checked = True
        End If

        If TasetuTiku = 2 Then Radio積雪多雪.Checked = True _
                        Else Radio積雪一般.Checked = True

        ' The snow defaults are set again here. A depth of 0 shows an empty box, and otherwise two
        ' decimals are shown, for example 1.5 as 1.50.
        SekisetuHukasa = InputData(106)
        SekisetuNoki = 0
        SekisetuJisin = 0.35
        SekisetuTuika = 0
        SekisetuTaniJ = 0
        SekisetuYane = 0
        If SekisetuHukasa = 0 Then Text最深積雪量.Text = "" _
                            Else Text最深積雪量.Text = Format(SekisetuHukasa, "0.00")
        ' Format turns a grid of 910 into the text 910.0.
        Text１間寸法.Text = Format(DfGRID, "0.0")
        Miman900Chk = InputData(205)
        If Miman900Chk = True Then Check９００未満算定.Checked = True _
                               Else Check９００未満算定.Checked = False

        If HokokusyoBango = 1 Then
            Radio報告書１.Checked = True
        ElseIf HokokusyoBango = 2 Then
            Radio報告書２.Checked = True
        ElseIf HokokusyoBango = 3 Then
            Radio報告書３.Checked = True
        ElseIf HokokusyoBango = 4 Then
            Radio報告書４.Checked = True
        End If

        ProgressBar進捗.Value = 90
        ' The general required-capacity labels use five slots per storey, from 700 to 714. The
        ' shared factors follow in slots 720 to 730.
        Label必１階床面.Text = InputData(700)
        Label必１階必耐係.Text = InputData(701)
        Label必１階積耐係.Text = InputData(702)
        Label必１階形割.Text = InputData(703)
        Label必１階Qr.Text = InputData(704)
        Label必２階床面.Text = InputData(705)
        Label必２階必耐係.Text = InputData(706)
        Label必２階積耐係.Text = InputData(707)
        Label必２階形割.Text = InputData(708)
        Label必２階Qr.Text = InputData(709)
        Label必３階床面.Text = InputData(710)
        Label必３階必耐係.Text = InputData(711)
        Label必３階積耐係.Text = InputData(712)
        Label必３階形割.Text = InputData(713)
        Label必３階Qr.Text = InputData(714)

        Label必耐地域.Text = InputData(720)
        Label必耐軟弱地.Text = InputData(721)
        Label必Rf1数値.Text = InputData(722)
        Label必Rf2数値.Text = InputData(723)
        Label必K1数値.Text = InputData(724)
        Label必K2数値.Text = InputData(725)
        Label必K3数値.Text = InputData(726)
        Label必K4数値.Text = InputData(727)
        Label必K5数値.Text = InputData(728)
        Label必K6数値.Text = InputData(729)
        Label必耐非木割.Text = InputData(730)

        ' The soft-ground label shown is replaced with the multiplier formatted to two decimals,
        ' so 1.5 appears as 1.50 whatever slot 721 held.
        Label必耐軟弱地.Text = Format(JibanBairitu, "0.00")         '地盤の軟弱地係数

        ' Slots 151 to 153 hold the shape-increase factors. The second-storey box is filled only
        ' for buildings of two or more storeys, and the third only for three storeys.
        For a = 1 To 3                                            ' 形状割り増し係数
            DfTanpenWarimasi(a) = InputData(150 + a)
        Next a
        Text形状割増１階.Text = Format(DfTanpenWarimasi(1), "0.00")
        If Kaidate = 0 Then
        Else
            Text形状割増２階.Text = Format(DfTanpenWarimasi(2), "0.00")
            If Kaidate = 1 Then
            Else
                Text形状割増３階.Text = Format(DfTanpenWarimasi(3), "0.00")
            End If
        End If

        ' The capacity method is read again and the same special PTypeChk adjustment is applied,
        ' so that the radio buttons match the value set earlier.
        TairyokuKeisan = InputData(115)
        If PTypeChk = 859746220 And InputData(110) = 2 Then
            If InputData(115) = 1 Then TairyokuKeisan = 2   '　AutoCAD使用の時だけ、精密でも略算は偏心無し。
        End If
        If TairyokuKeisan = 1 Then
            Radio必耐基準施行.Checked = True
        ElseIf TairyokuKeisan = 2 Then
            Radio必耐略算偏心.Checked = True
        Else
            ' Under the remaining capacity method, a blank slot 231 falls back to sub-option 1
            ' with its flag on. Otherwise slots 230 to 232 restore the flag and both sub-option
            ' buttons.
            Radio必耐略算充足.Checked = True
            DF001 = InputData(231)
            If DF001 = "" Then
                RyakuHituyoTairyoku = True
                Radio略算必耐１.Checked = True
            Else
                RyakuHituyoTairyoku = InputData(230)
                Radio略算必耐１.Checked = InputData(231)
                Radio略算必耐２.Checked = InputData(232)
            End If
        End If

        ' KonKozoWarimasi
        KonKozoWarimasi = InputData(114)
        ' Any multiplier other than exactly 1.2 is normalized to 1, so only 1.2 ticks the
        ' non-wooden increase box.
        If Val(KonKozoWarimasi) <> 1.2 Then KonKozoWarimasi = 1
        If KonKozoWarimasi = 1.2 Then
            Check非木造割増.Checked = True
        Else
            Check非木造割増.Checked = False
        End If

        ' Under detailed diagnosis the joint codes are read again with the same version rule as
        ' before. For two storeys only the second-storey codes are shown, for three storeys both
        ' upper storeys are shown, and the first storey's code is shown in every case.
        If TaiShindan = 1 Then                   ' 診断方法一般
            Radio一般診断.Checked = True

        ElseIf TaiShindan = 2 Then                '　診断方法精密
            Radio精密診断.Checked = True

            If Val(Mid(InputData(1), 5)) < 1.2 Then              '一般で接合部仕様が１つの場合
                WWSetugoNo(1) = InputData(113)
                WWSetugoNo(2) = InputData(113)
                WWSetugoNo(3) = InputData(113)
            Else
                WWSetugoNo(1) = InputData(117)
                WWSetugoNo(2) = InputData(118)
                WWSetugoNo(3) = InputData(119)
            End If
            If Kaidate = 1 Then
                If WWSetugoNo(2) = 1 Then
                    Radio接合精密２階１.Checked = True
                ElseIf WWSetugoNo(2) = 2 Then
                    Radio接合精密２階２.Checked = True
                ElseIf WWSetugoNo(2) = 3 Then
                    Radio接合精密２階３.Checked = True
                ElseIf WWSetugoNo(2) = 4 Then
                    Radio接合精密２階４.Checked = True
                End If       'WWSetugoNo
            ElseIf Kaidate = 0 Then
            Else
                If WWSetugoNo(3) = 1 Then
                    Radio接合精密３階１.Checked = True
                ElseIf WWSetugoNo(3) = 2 Then
                    Radio接合精密３階２.Checked = True
                ElseIf WWSetugoNo(3) = 3 Then
                    Radio接合精密３階３.Checked = True
                ElseIf WWSetugoNo(3) = 4 Then
                    Radio接合精密３階４.Checked = True
                End If

                If WWSetugoNo(2) = 1 Then
                    Radio接合精密２階１.Checked = True
                ElseIf WWSetugoNo(2) = 2 Then
                    Radio接合精密２階２.Checked = True
                ElseIf WWSetugoNo(2) = 3 Then
                    Radio接合精密２階３.Checked = True
                ElseIf WWSetugoNo(2) = 4 Then
                    Radio接合精密２階４.Checked = True
                End If       'WWSetugoNo
            End If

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

        ' The detailed-capacity labels use six slots per storey with a stride of 10, from slots
        ' 800, 810 and 820. The shared values are in slots 826 and 827.
        Label精必１階床面.Text = InputData(800)
        Label精必１階支重.Text = InputData(801)
        Label精必１階α.Text = InputData(802)
        Label精必１階Ａ.Text = InputData(803)
        Label精必１階Ｃ.Text = InputData(804)
        Label精必１階Qr.Text = InputData(805)
        Label精必２階床面.Text = InputData(810)
        Label精必２階支重.Text = InputData(811)
        Label精必２階α.Text = InputData(812)
        Label精必２階Ａ.Text = InputData(813)
        Label精必２階Ｃ.Text = InputData(814)
        Label精必２階Qr.Text = InputData(815)
        Label精必３階床面.Text = InputData(820)
        Label精必３階支重.Text = InputData(821)
        Label精必３階α.Text = InputData(822)
        Label精必３階Ａ.Text = InputData(823)
        Label精必３階Ｃ.Text = InputData(824)
        Label精必３階Qr.Text = InputData(825)
        Label精必耐Z.Text = InputData(826)
        Label精必耐Rt.Text = InputData(827)

        Label精必耐軟弱地.Text = Format(JibanBairitu, "0.0")

        ' The zone radio is chosen by an exact match of the loaded label text to 1.0, 0.9, 0.8,
        ' 0.7 or 1.2. JisinTiikiKeisu is then taken again from that label, replacing the value
        ' read from slot 104.
        If Val(Label必耐地域.Text) = 1.0 Then
            Radio地域係数10.Checked = True
        ElseIf Val(Label必耐地域.Text) = 0.9 Then
            Radio地域係数09.Checked = True
        ElseIf Val(Label必耐地域.Text) = 0.8 Then
            Radio地域係数08.Checked = True
        ElseIf Val(Label必耐地域.Text) = 0.7 Then
            Radio地域係数07.Checked = True
        ElseIf Val(Label必耐地域.Text) = 1.2 Then
            Radio地域係数12.Checked = True
        End If

        JisinTiikiKeisu = Val(Label必耐地域.Text)


        ' Under capacity method 1, directly entered floor areas are restored: entries 28 to 43
        ' from slots 675 to 690 formatted to two decimals, and the 16 labels from slots 630 to
        ' 645.
        If TairyokuKeisan = 1 Then          ' 床面積直入力
            KakuMensekiKeisan = InputData(116)
            If KakuMensekiKeisan = True Then
                Check精層面直入.Checked = True
            Else
                Check精層面直入.Checked = False
            End If

            For a = 28 To 43

                Sekoreikaju(a) = Format(Val(InputData(650 + (a - 3))), "0.00")

            Next a
            Label精１階面直１.Text = Format(Val(InputData(630)), "0.00")
            Label精１階面直２.Text = Format(Val(InputData(631)), "0.00")
            Label精１階面直３.Text = Format(Val(InputData(632)), "0.00")
            Label精１階面直４.Text = Format(Val(InputData(633)), "0.00")
            Label精１層面直１.Text = Format(Val(InputData(634)), "0.00")
            Label精１層面直２.Text = Format(Val(InputData(635)), "0.00")
            Label精１層面直３.Text = Format(Val(InputData(636)), "0.00")
            Label精１層面直４.Text = Format(Val(InputData(637)), "0.00")
            Label精２層面直１.Text = Format(Val(InputData(638)), "0.00")
            Label精２層面直２.Text = Format(Val(InputData(639)), "0.00")
            Label精２層面直３.Text = Format(Val(InputData(640)), "0.00")
            Label精２層面直４.Text = Format(Val(InputData(641)), "0.00")
            Label精３層面直１.Text = Format(Val(InputData(642)), "0.00")
            Label精３層面直２.Text = Format(Val(InputData(643)), "0.00")
            Label精３層面直３.Text = Format(Val(InputData(644)), "0.00")
            Label精３層面直４.Text = Format(Val(InputData(645)), "0.00")
        Else

            KakuMensekiKeisan = False

            ' Setting the box to True and then False leaves it cleared, and the value changes even
            ' if it was already clear before. The direct-entry entries are then zeroed.
            Check精層面直入.Checked = True
            Check精層面直入.Checked = False
            For a = 28 To 43
                Sekoreikaju(a) = 0
            Next a
        End If


        ' The storey-count basis is applied only when slot 233 holds True or False. False selects
        ' the building storey count, and True selects the wall-position storey count.
        If InputData(233) = "True" Or InputData(233) = "False" Then
            JokaiChk1 = InputData(233)
            If JokaiChk1 = False Then
                Radio建物階数.Checked = True
            Else
                Radio壁位置階数.Checked = True
            End If
        End If

        ' Any value other than True becomes False and selects the alternative rounding radio
        ' button, so one of the two is always selected.
        HituyouTairyokuChk = InputData(235)
        If HituyouTairyokuChk = True Then
            Radio必要耐力切上.Checked = True
            Radio必要耐力４５.Checked = False
        Else
            HituyouTairyokuChk = False
            Radio必要耐力切上.Checked = False
            Radio必要耐力４５.Checked = True
        End If

        ' The view always returns to the first tab, and the toolbar icons are reset to their
        ' default images.
        TabControl1.Visible = True
        TabControl1.SelectedTab = TabControl1.TabPages.Item(0)
        ToolStrip概要.Checked = True
        ToolStrip概要.Image = My.Resources.Settei2
        ToolStrip１階.Image = My.Resources.K1f1
        ToolStrip２階.Image = My.Resources.K2f1
        ToolStrip３階.Image = My.Resources.K3f1
        ToolStrip計算結果.Image = My.Resources.keisan01   '計算結果タブアイコン
        ToolStripＸ方向軸組.Image = My.Resources.Xjiku1
        ToolStripＹ方向軸組.Image = My.Resources.Yjiku1
        ToolStrip斜め軸組.Image = My.Resources.Njiku1

        ' Storey buttons are enabled up to the loaded storey count. Values outside 0 to 2 leave
        ' their enabled state unchanged.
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
        If InputData(560) = "True" Then
            Radio劣化１０年未満.Checked = True
        Else
            Radio劣化１０年以上.Checked = True
        End If

        ' The saved flag is cleared, and the same False value is copied into the six fields listed
        ' beside it.
        SaisyoChk = True
        HozonCHK = False : stuvwxy = HozonCHK : stuuwxy = HozonCHK : stuvvxy = HozonCHK : stuvxxy = HozonCHK
        sttvwxy = HozonCHK : stuwwxy = HozonCHK
        GaiyoSetteiCHK = False


        Cursor.Current = Cursors.Default
        ' Every load forces the second capacity-calculation option.
        Radioその他耐力算定1.Checked = True                 ' 読込みシート　耐力算定方法　２－その他　にチェック
        SonotaTrykChk = True

        '2014/3/21 変更
        Group無開口壁率.Enabled = False
        ' Every load clears and disables the opening-free wall ratio inputs and their checkboxes,
        ' whatever the file contained.
        Label267.Enabled = False
        Label268.Enabled = False
        Label269.Enabled = False
        Text無開建長X1.Text = ""
        Text無開建長X2.Text = ""
        Text無開建長X3.Text = ""
        Text無開壁長X1.Text = ""
        Text無開壁長X2.Text = ""
        Text無開壁長X3.Text = ""
        Labelαwx1.Text = ""
        Labelαwx2.Text = ""
        Labelαwx3.Text = ""
        Text無開建長Y1.Text = ""
        Text無開建長Y2.Text = ""
        Text無開建長Y3.Text = ""
        Text無開壁長Y1.Text = ""
        Text無開壁長Y2.Text = ""
        Text無開壁長Y3.Text = ""
        Labelαwy1.Text = ""
        Labelαwy2.Text = ""
        Labelαwy3.Text = ""

        Text無開建長X1.Enabled = False
        Text無開建長X2.Enabled = False
        Text無開建長X3.Enabled = False
        Text無開壁長X1.Enabled = False
        Text無開壁長X2.Enabled = False
        Text無開壁長X3.Enabled = False
        Text無開建長Y1.Enabled = False
        Text無開建長Y2.Enabled = False
        Text無開建長Y3.Enabled = False
        Text無開壁長Y1.Enabled = False
        Text無開壁長Y2.Enabled = False
        Text無開壁長Y3.Enabled = False
        Checkαwx1.Enabled = False
        Checkαwx2.Enabled = False
        Checkαwx3.Enabled = False
        Checkαwy1.Enabled = False
        Checkαwy2.Enabled = False
        Checkαwy3.Enabled = False


' Reached after a full load.
DANDATA:
        ' The progress panel is hidden before any of the notices below appear.
        ProgressBar進捗.Value = 100
        Panel進捗.Visible = False


        ' The notice is chosen from the ET code recorded earlier. The slot test repeats the one
        ' used then, so each code pairs with its own message, and code 0 shows nothing.
        If Miman900Chk = False Then
            If InputData(207) = "True" Then
                If ET = 1 Then
                    MessageBox.Show("読込ＤＡＴＡでは、連続した壁の場合、" & vbCr & vbCr & _
                                       "耐力壁として算定します。", "壁長900mm未満の対応", MessageBoxButtons.OK, _
                                        MessageBoxIcon.Information)

                End If
            ElseIf InputData(207) = "False" Then
                If ET = 2 Then
                    MessageBox.Show("読込ＤＡＴＡでは、連続した壁の場合でも、" & vbCr & vbCr & _
                                 "耐力壁として算定しません。", "壁長900mm未満の対応", MessageBoxButtons.OK, _
                                  MessageBoxIcon.Information)
                End If
            Else
                If ET = 3 Then
                    MessageBox.Show("Ver2.40以前で保存されましたので" & vbCr & _
                                            "連続壁の内容が登録されていません。" & vbCr & vbCr & _
                                            "読み込んだＰＣの設定されている内容で、" & vbCr & _
                                            "計算します。", "壁長900mm未満の対応", MessageBoxButtons.OK, _
                                                               MessageBoxIcon.Information)
                End If

            End If
        End If


        ' A True slot 35323 stands for the file's L1 = 1.0 setting. A prompt appears only for a
        ' two-storey building with hardware calculation on, when the current setting differs. Yes
        ' keeps the environment setting, and No adopts the file's setting. No is the default
        ' button. Without a conflict, the file's setting is taken silently.
        If Inputw(35323) = "True" Then                   '土の上の１階柱の場合の</>の設定情報
            If L1HasiraCHK = False And Kaidate = 1 And KanaKeisanCHK = 1 Then '２階建で 環境設定と違っており接合金物計算在り
                If MessageBox.Show("２階建１階柱の接合金物計算で、２階が出隅柱、１階が中柱の場合" & vbCr & _
                    "Ｎ値計算押さえ効果が、環境設定と違っています。" & vbCr & vbCr & _
                    "入力値　Ｌ１＝１．０　　　環境設定　Ｌ１＝１．２" & vbCr & vbCr & _
                    "環境設定に合わせますか？" & vbCr & vbCr & _
                    "尚、読込後、「編集」「Ｌ１＝１階中柱－２階出隅柱」で、変更も可能です。", _
                    "Ｎ値計算押さえ効果の確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                    MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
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
        Else                                '土の上の１階柱の場合の</>の設定情報
            ' This is the mirror case for the file's L1 = 1.2 setting. Yes restores the
            ' environment's 1.0 setting, and otherwise the file's value is kept.
            If L1HasiraCHK = True And Kaidate = 1 And KanaKeisanCHK = 1 Then '２階建で 環境設定と違っており接合金物計算在り
                If MessageBox.Show("２階建１階柱の接合金物計算で、２階が出隅柱、１階が中柱の場合" & vbCr & _
                    "Ｎ値計算押さえ効果が、環境設定と違っています。" & vbCr & vbCr & _
                    "入力値　Ｌ１＝１．２　　　環境設定　Ｌ１＝１．０" & vbCr & vbCr & _
                    "環境設定に合わせますか？" & vbCr & vbCr & _
                    "尚、読込後、「編集」「Ｌ１＝１階中柱－２階出隅柱」で、変更も可能です。", _
                    "Ｎ値計算押さえ効果の確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                    MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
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

        ' Each type-4 row has column 32 recomputed from column 8 through UtinoriKabeTaka. This
        ' runs after the LineCount cap, so it stays within the loaded rows.
        If LineCount <> 0 Then
            For a = 1 To LineCount
                If CadData(a, 0) = 4 Then           ' ANO kabe kumoku no henkou option
                    CadData(a, 32) = UtinoriKabeTaka(CadData(a, 8))
                End If

            Next a
        End If

        ' The loaded joint codes and foundation class are copied as reference values, which later
        ' change checks can compare against.
        For a = 1 To 3                                            ' 接合部一般の変更用
            KabeSiyoHenkoChk(a) = WWSetugoNo(a)
        Next a

        KisoSiyoHenkoChk = KisoBunRui                          ' 基礎種別 のシステムコンフィグ変更用

        ' When the special PTypeChk value meets a detailed-diagnosis file, only the warning is
        ' shown and the earlier result labels are left as they were. All other loads show the
        ' source and floor-stiffness notices and then clear every evaluation label.
        If PTypeChk = 859746220 And InputData(110) = 2 Then
            MessageBox.Show("読込ＤＡＴＡは、精密診断法で作成されました。" & vbCr & vbCr & "現在のプログラム仕様では、処理できません。" & vbCr & vbCr & "壁仕様を、一般診断用に、変更してください。", "診断法", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            ' Slot 0 holds a source marker. Only an exact match shows the reminder to recalculate
            ' the scores.
            If InputData(0) = "耐震診断ConverterⅡ" Then

                MessageBox.Show("読込みＤＡＴＡは、「耐震診断ConverterⅡ」 で作成されました。" & vbCr & vbCr & _
                     "読込終了後、必ず「評点再計算」を行って下さい。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            If KN = 1 Then  '既存ＤＡＴＡの読込みで１階用床剛性が設定されている場合
                MessageBox.Show("読込ＤＡＴＡでは、床剛性が入力されています。" & vbCr & vbCr & "火打入力が変わっていますので、必ず確認してください。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            Label評1階XP.Text = ""
            Label評1階XE.Text = ""
            Label評1階XD.Text = ""
            Label評1階XPd.Text = ""
            Label評1階XQr.Text = ""
            Label評1階X点.Text = ""
            Label評1階X判定.Text = ""
            Label評1階YP.Text = ""
            Label評1階YE.Text = ""
            Label評1階YD.Text = ""
            Label評1階YPd.Text = ""
            Label評1階YQr.Text = ""
            Label評1階Y点.Text = ""
            Label評1階Y判定.Text = ""
            Label評2階XP.Text = ""
            Label評2階XE.Text = ""
            Label評2階XD.Text = ""
            Label評2階XPd.Text = ""
            Label評2階XQr.Text = ""
            Label評2階X点.Text = ""
            Label評2階X判定.Text = ""
            Label評2階YP.Text = ""
            Label評2階YE.Text = ""
            Label評2階YD.Text = ""
            Label評2階YPd.Text = ""
            Label評2階YQr.Text = ""
            Label評2階Y点.Text = ""
            Label評2階Y判定.Text = ""
            Label評3階XP.Text = ""
            Label評3階XE.Text = ""
            Label評3階XD.Text = ""
            Label評3階XPd.Text = ""
            Label評3階XQr.Text = ""
            Label評3階X点.Text = ""
            Label評3階X判定.Text = ""
            Label評3階YP.Text = ""
            Label評3階YE.Text = ""
            Label評3階YD.Text = ""
            Label評3階YPd.Text = ""
            Label評3階YQr.Text = ""
            Label評3階Y点.Text = ""
            Label評3階Y判定.Text = ""

            ' The judgement labels go back to the default control colour along with their cleared
            ' text.
            Label評1階X判定.BackColor = Color.FromKnownColor(KnownColor.Control)
            Label評1階Y判定.BackColor = Color.FromKnownColor(KnownColor.Control)
            Label評2階X判定.BackColor = Color.FromKnownColor(KnownColor.Control)
            Label評2階Y判定.BackColor = Color.FromKnownColor(KnownColor.Control)
            Label評3階X判定.BackColor = Color.FromKnownColor(KnownColor.Control)
            Label評3階Y判定.BackColor = Color.FromKnownColor(KnownColor.Control)
            Label精評1階XQw.Text = ""
            Label精評1階XFs.Text = ""
            Label精評1階XFep.Text = ""
            Label精評1階XFef.Text = ""
            Label精評1階XQd.Text = ""
            Label精評1階X点.Text = ""
            Label精評1階X判定.Text = ""
            Label精評1階YQw.Text = ""
            Label精評1階YFs.Text = ""
            Label精評1階YFep.Text = ""
            Label精評1階YFef.Text = ""
            Label精評1階YQd.Text = ""
            Label精評1階Y点.Text = ""
            Label精評1階Y判定.Text = ""
            Label精評2階XQw.Text = ""
            Label精評2階XFs.Text = ""
            Label精評2階XFep.Text = ""
            Label精評2階XFef.Text = ""
            Label精評2階XQd.Text = ""
            Label精評2階X点.Text = ""
            Label精評2階X判定.Text = ""
            Label精評2階YQw.Text = ""
            Label精評2階YFs.Text = ""
            Label精評2階YFep.Text = ""
            Label精評2階YFef.Text = ""
            Label精評2階YQd.Text = ""
            Label精評2階Y点.Text = ""
            Label精評2階Y判定.Text = ""
            Label精評3階XQw.Text = ""
            Label精評3階XFs.Text = ""
            Label精評3階XFep.Text = ""
            Label精評3階XFef.Text = ""
            Label精評3階XQd.Text = ""
            Label精評3階X点.Text = ""
            Label精評3階X判定.Text = ""
            Label精評3階YQw.Text = ""
            Label精評3階YFs.Text = ""
            Label精評3階YFep.Text = ""
            Label精評3階YFef.Text = ""
            Label精評3階YQd.Text = ""
            Label精評3階Y点.Text = ""
            Label精評3階Y判定.Text = ""
            Label精評1階X判定.BackColor = Color.FromKnownColor(KnownColor.Control)
            Label精評1階Y判定.BackColor = Color.FromKnownColor(KnownColor.Control)
            Label精評2階X判定.BackColor = Color.FromKnownColor(KnownColor.Control)
            Label精評2階Y判定.BackColor = Color.FromKnownColor(KnownColor.Control)
            Label精評3階X判定.BackColor = Color.FromKnownColor(KnownColor.Control)
            Label精評3階Y判定.BackColor = Color.FromKnownColor(KnownColor.Control)

            ' If arbitrary axis names are selected while hardware calculation is on, the axis rows
            ' are scanned for any entry in column 18. When every row holds "0" or blank, the loop
            ' runs to the end and leaves a at SinCount+1, so the display falls back to the
            ' environment setting.
            If 任意軸名ToolStripMenuItem.Checked = True And KanaKeisanCHK > 0 AndAlso SinCount <> 0 Then
                For a = 1 To SinCount
                    If Not (SinData(a, 18) = "0" Or Trim(SinData(a, 18)) = "") Then
                        Exit For
                    End If
                Next a
                If a > SinCount Then
                    環境設定内容ToolStripMenuItem.Checked = True           '通芯　接合金物　対応307
                    任意軸名ToolStripMenuItem.Checked = False
                    デフォルトToolStripMenuItem.Checked = False
                    MessageBox.Show("通芯で、任意軸名表示を選択されていますが、" & vbCr & vbCr & "任意軸名が登録されていませんので、" & vbCr & vbCr & "環境設定の通芯表示とします。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
        End If
        ' Shown on every pass through DANDATA.
        MsgBox("耐震ＣｈｅｃｋⅡで作成されたＤＡＴＡを、読み込みました。" & vbCrLf & vbCrLf & _
                    "２０１２年版では、壁仕様、その他部分の変更があります。" & vbCrLf & vbCrLf & _
                    "必ず、内容を確認してください。", MsgBoxStyle.Information, "情報")

' A missing file comes here directly, and a finished load reaches this point by falling through.
' Only a method of 1 or 2 shows a result group, and the Exit Sub keeps the error handler below
' from running.
FILENASI:
        If TaiShindan = 1 Then
            Group上部構造評点一般.Visible = True
        End If
        If TaiShindan = 2 Then
            Group上部構造評点精密.Visible = True
        End If
        ' The first-floor support label is blanked on both paths that reach this point.
        Label支持１階面1.Text = ""  '20131111
        Panel設計概要.Visible = True
        Exit Sub

DATANASI:
        ' The handle recorded from FreeFile is closed, because the error may have occurred between
        ' opening the file and reading it.
        FileClose(fileNO)
        Cursor.Current = Cursors.Default
        ' The format message appears only when SaisyoYomiChk is False.
        If SaisyoYomiChk = False Then
            MessageBox.Show("読込ファイルの形式が違います。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        If TaiShindan = 1 Then
            Group上部構造評点一般.Visible = True '診断方法一般
        End If
        If TaiShindan = 2 Then
            Group上部構造評点精密.Visible = True
        End If

        ' GamenHyojiChk is set around the call to FileNew and cleared again afterwards, so it is
        ' True only while the new document is being set up.
        GamenHyojiChk = True
        Call FileNew()
        GamenHyojiChk = False
        Panel設計概要.Visible = True
    End Sub


End Class
