' Draws, on the Graphics it is given, one floor's page of the joint-hardware list: a title band, a
' legend, and a grid with one column per column line and one row per row line. Each cell shows a
' hardware symbol above a pillar N value, with grey shading, double frames and X marks for marked
' pillars. Before drawing, a product check runs unless PTypeChk already equals 1, and it calls
' Me.Close when the check leaves PTypeChk at 1. Shared fields carry state between calls:
' PrintSetugoChk and PrintSetugoKaisi record which half of a wide table is due next, and
' PrinterEndChk is set True once the last part has been drawn. Axis names come from SinData, or
' from JikumeiHenko, which reads JikumeiHoko and JikumeiSuji and returns its result in
' JikuNameHen.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Moves InjiTop down the page as it draws, so every Y position depends on the steps above it.
    ''' The grid geometry is a 15-unit label column followed by data columns 15 units wide and rows
    ''' 10 units tall, scaled by YokoBairitu and TateBairitu. The same geometry is used again by the
    ''' shading, the frames, the X marks and the text placement further down.
    ''' </summary>
    Private Sub 接合金物一覧表(ByVal g As System.Drawing.Graphics)

        ' Both are disposed at oosNsn and again in the error handler, so neither may be returned
        ' or kept past this call.
        Dim myPen As Pen = New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))          ' ペンオブジェクトの作成
        Dim myBrush As SolidBrush = New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0))) 'ブラシ作成
        Dim fontName As String = InsatuFont 'フォント名
        Dim fontSize As Single = 9  'フォントのサイズ（ポイント）
        Dim hunontei As Font

        ' hunontei is replaced each time the size changes, and the old Font is disposed first each
        ' time, so only one Font is live at any point.
        hunontei = New Font(fontName, fontSize, FontStyle.Regular)

        Dim F1, F2 As Single
        Dim i, c As Integer
        ' A default StringFormat, used only for MeasureString. The 5000, 3000 and 2000 arguments
        ' are layout widths that stay well above any label drawn here.
        Dim sf As New StringFormat()
        Dim strSize As New SizeF
        Dim a As String
        Dim cmstring As String
        Dim cmstring9 As String
        cmstring = "" : cmstring9 = ""
        ' Only indices 1 to 4 are used, as x, y, width and height for rectangles, or as x1, y1,
        ' x2, y2 for lines.
        Dim Pdata(4) As Single 'ペンを降ろす為の配列
        Dim Ta5workDate As Date


        ' Any runtime error below jumps to InjiError, which draws a large "Print Error" in place
        ' of the rest of the page.
        On Error GoTo InjiError
        ' The product check runs only while PTypeChk is not 1. Every branch below ends with
        ' PTypeChk either set to 1, which leads to Me.Close, or set to a nonzero product value.
        If PTypeChk <> 1 Then '製品チェック判定

            ' If either helper executable sits beside the application, the work-file check is
            ' used; otherwise the registry check in the Else branch is used.
            If (Dir(Application.StartupPath & "\Ta5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ta5HspCk1.exe") <> "") Then   'プログラムが回帰されているか
                ' The work file must hold three lines in this order: the diagnosis kind, the USB
                ' ID and a date. A missing file sets PTypeChk to 1.
                If Dir(TempPath & "Ta5work.DAT") <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    a = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    Ta5workDate = LineInput(fileNO)
                    FileClose(fileNO)
                    ' The kind string decides which helper process must be running. Any other
                    ' kind, or no matching process, gives PTypeChk = 1.
                    If a = "一般耐震診断" Then
                        Dim ps1 As Process
                        For Each ps1 In Process.GetProcesses
                            If ps1.ProcessName = "Ta5HspCk1" Then
                                ' DateDiff in days, taken as an absolute value below 1, passes
                                ' only when Ta5workDate falls on the same calendar day as Datechk.
                                If Math.Abs(DateDiff("d", Datechk, Ta5workDate)) < 1 Then
                                    PTypeChk = &H333EAFAC
                                    GoTo oosC
                                Else
                                    PTypeChk = 1
                                    GoTo oosC
                                End If
                            End If
                        Next
                        ' Reached only when the loop finds no process with that name.
                        PTypeChk = 1
                    ElseIf a = "精密耐震診断" Then
                        Dim ps2 As Process
                        For Each ps2 In Process.GetProcesses
                            If ps2.ProcessName = "Ta5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, Ta5workDate)) < 1 Then
                                    PTypeChk = &H333EAFB1
                                    GoTo oosC
                                Else
                                    PTypeChk = 1
                                    GoTo oosC
                                End If
                            End If
                        Next
                        PTypeChk = 1
                    Else
                        PTypeChk = 1
                    End If
' Target of the GoTo jumps above, so the first matching process settles PTypeChk and the remaining
' processes are not examined.
oosC:
                Else
                    PTypeChk = 1
                End If
            Else
                Dim bs2 As Byte()
                Dim regstring As String

                ' Both stored values are Base64 text holding UTF-8 bytes. An empty PASSWORD3 is
                ' left as it is and not decoded.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then
                    Me.Close()
                End If
                bs2 = Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(bs2)

                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                If PASSWORD3 = "" Then

                Else
                    bs2 = Convert.FromBase64String(PASSWORD3)
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(bs2)
                End If

                ' Time_PASSWORD(0) is built by appending, from each of the four settings Ktsc01 to
                ' Ktsc04, the substring that starts at TegWbb and is TegWbb characters long. A
                ' setting whose length is not exactly 4 adds nothing.
                Time_PASSWORD(0) = ""
                regstring = GetSetting("MineLix", "Settei", "Ktsc01", "")
                If Len(regstring) = 4 Then Time_PASSWORD(0) = Mid(regstring, TegWbb, TegWbb)
                regstring = GetSetting("MineLix", "Settei", "Ktsc02", "")
                If Len(regstring) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(regstring, TegWbb, TegWbb)
                regstring = GetSetting("MineLix", "Settei", "Ktsc03", "")
                If Len(regstring) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(regstring, TegWbb, TegWbb)
                regstring = GetSetting("MineLix", "Settei", "Ktsc04", "")
                If Len(regstring) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(regstring, TegWbb, TegWbb)

                ' Same construction for Time_PASSWORD(3), but from ProNo01 to ProNo04 under the
                ' current-user subkey abkTaPw. A missing subkey leaves the value empty.
                Time_PASSWORD(3) = ""
                Dim reg3 As Microsoft.Win32.RegistryKey = _
                    Microsoft.Win32.Registry.CurrentUser
                reg3 = reg3.OpenSubKey(abkTaPw)
                If Not reg3 Is Nothing Then
                    regstring = reg3.GetValue("ProNo01")
                    If Len(regstring) = 4 Then Time_PASSWORD(3) = Mid(regstring, TegWbb, TegWbb)
                    regstring = reg3.GetValue("ProNo02")
                    If Len(regstring) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(regstring, TegWbb, TegWbb)
                    regstring = reg3.GetValue("ProNo03")
                    If Len(regstring) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(regstring, TegWbb, TegWbb)
                    regstring = reg3.GetValue("ProNo04")
                    If Len(regstring) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(regstring, TegWbb, TegWbb)
                End If
                ' PTypeChk is set to 1 before PasswordCHK10 runs, so it stays 1 unless that call
                ' changes it, and it always stays 1 when PASSWORD1 is empty.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    PasswordCHK10()
                End If
            End If
            ' Me.Close does not leave this method, so drawing continues below after it.
            If PTypeChk = 1 Then
                Me.Close()
            End If
        End If

        ' Set True only when the part drawn in this call is the last part of the table.
        PrinterEndChk = False
        Dim InjiEndCHK As Boolean = False
        Dim 用紙枚数カウント As Integer = 0


        ' Both title styles fill a band 10 units tall and 180 wide that starts at PTop. InjiWW1
        ' keeps the band's top edge for the side lines.
        If HokokusyoBango = 2 Then   'MODEL報告書

            myPen.Width = 0.3
            InjiTop = CSng(PTop)
            InjiWW1 = InjiTop
            ' ラインをフォームに描く
            g.DrawLine(myPen, CSng(PLeft), InjiTop, CSng(PLeft + 180), InjiTop)

            fontSize = 12 'フォントのサイズ（ポイント）
            hunontei.Dispose()
            hunontei = New Font(fontName, fontSize, FontStyle.Regular)

            If MMkai = 1 Then
                cmstring = "□　１階　接合部一覧表　□"
            End If
            If MMkai = 2 Then
                cmstring = "□　２階　接合部一覧表　□"
            End If

            strSize = g.MeasureString(cmstring, hunontei, 5000, sf)
            F1 = CSng(PLeft + 5)
            ' Centres the text vertically in the 10-unit band: the band centre is InjiTop + 5, and
            ' half the text height is subtracted from it.
            F2 = InjiTop + 5 - strSize.Height / 2
            '文字列の描画

            g.DrawString(cmstring, hunontei, Brushes.Black, F1, F2)

            InjiTop = InjiTop + 10

            ' ラインをフォームに描く
            g.DrawLine(myPen, CSng(PLeft), InjiTop, CSng(PLeft + 180), InjiTop)

        Else    'NORMAL報告書

            myPen.Width = 0.3
            InjiTop = CSng(PTop)
            InjiWW1 = InjiTop
            ' The NORMAL title is a grey band with a border and a larger centred caption. The
            ' MODEL title only draws the top and bottom rules.
            myBrush.Color = ColorTranslator.FromOle(RGB(208, 208, 208))
            Pdata(1) = CSng(PLeft)
            Pdata(2) = InjiTop
            Pdata(3) = 180
            Pdata(4) = 10
            g.FillRectangle(myBrush, Pdata(1), Pdata(2), Pdata(3), Pdata(4))
            ' ラインをフォームに描く
            g.DrawLine(myPen, CSng(PLeft), InjiTop, CSng(PLeft + 180), InjiTop)

            fontSize = 16 'フォントのサイズ（ポイント）
            hunontei.Dispose()
            hunontei = New Font(fontName, fontSize, FontStyle.Regular)

            If MMkai = 1 Then
                cmstring = "１階　接合部一覧表"
            End If
            If MMkai = 2 Then
                cmstring = "２階　接合部一覧表"
            End If

            strSize = g.MeasureString(cmstring, hunontei, 5000, sf)
            ' Centres the caption across the 180-unit band. For example, a measured width of 60
            ' gives PLeft + 60.
            F1 = CSng(PLeft + (180 - strSize.Width) / 2)
            F2 = InjiTop + 5 - strSize.Height / 2
            '文字列の描画

            g.DrawString(cmstring, hunontei, Brushes.Black, F1, F2)



            InjiTop = InjiTop + 10

            ' ラインをフォームに描く
            g.DrawLine(myPen, CSng(PLeft), InjiTop, CSng(PLeft + 180), InjiTop)
            ' The two side lines close the title band into a box, using InjiWW1 as the top.
            g.DrawLine(myPen, CSng(PLeft), InjiWW1, CSng(PLeft), InjiTop)
            g.DrawLine(myPen, CSng(PLeft + 180), InjiWW1, CSng(PLeft + 180), InjiTop)

        End If


        fontSize = 9 'フォントのサイズ（ポイント）
        hunontei.Dispose()
        hunontei = New Font(fontName, fontSize, FontStyle.Regular)

        ' Restarts from PTop + 6 rather than from the bottom of the title band. The +8 at the top
        ' of the loop then places the first legend line at PTop + 14.
        InjiTop = CSng(PTop + 6)
        ' Each pass draws one table part: either the whole table, or one half of a table that has
        ' 26 or more columns. A second pass happens only on the same page and only when it fits.
        Do

            ' Re-read on every pass, because the branches below overwrite PrintSetugo with the
            ' last column to draw.
            PrintSetugo = HyoList1Count

            ' Under 26 columns, the table is drawn whole in one part. At 26 or more, the first
            ' call draws the first half and sets PrintSetugoChk = 1; the next pass or call draws
            ' the rest, for counts below 51.
            If PrintSetugo < 26 And PrintSetugoChk = 0 Then
                PrintSetugoKaisi = 0
                PrinterEndChk = True
            ElseIf PrintSetugo >= 26 And PrintSetugoChk = 0 Then
                ' Gives the first half, rounded up. Example: 31 columns gives Fix(15.5 + 0.6) =
                ' 16, and 30 columns gives Fix(15.6) = 15.
                PrintSetugo = Fix(PrintSetugo / 2 + 0.6)
                PrintSetugoKaisi = 0
                PrintSetugoChk = 1
            ElseIf PrintSetugo >= 26 And PrintSetugo < 51 And PrintSetugoChk = 1 Then
                PrinterEndChk = True
                PrintSetugoChk = 0
                PrintSetugoKaisi = Fix(PrintSetugo / 2 + 0.6)

                TateLine = Fix(PrintSetugo / 2 + 0.6)

                ' Uses the same column count and scale as the first half, so both halves have the
                ' same column width. For 31 columns this is 165 / (15 + 240) ≈ 0.647.
                YokoBairitu = 165 / (15 + (15 * TateLine))
                GoTo oosYY
            End If

            ' The table is 165 units wide: a 15-unit label column plus 15 per data column. Under
            ' 11 columns, 10 data columns are kept at scale 1, so 15 + 150 = 165.
            If PrintSetugo < 11 Then
                TateLine = 10
                YokoBairitu = 1
            ElseIf PrintSetugo < 26 Then
                TateLine = PrintSetugo
                YokoBairitu = 165 / (15 + (15 * PrintSetugo))
            ElseIf PrintSetugo >= 26 Then
                TateLine = 25
                ' Equals 165 / (15 + 15 × 25) = 165 / 390, the scale for 25 data columns.
                YokoBairitu = 0.4230769230769231
            End If
oosYY:

            ' Rows are 10 units tall and must fit in 220. Example: 30 rows gives 300, so
            ' TateBairitu = 220 / 300 ≈ 0.733.
            If HyoList2Count * 10 <= 220 Then
                TateBairitu = 1
            Else
                TateBairitu = (220 / (HyoList2Count * 10))
            End If

            ' The font uses the smaller of the two scales, so text fits the cell in both
            ' directions.
            If YokoBairitu > TateBairitu Then
                HyoBairitu = TateBairitu
            Else
                HyoBairitu = YokoBairitu
            End If

            InjiTop = InjiTop + 8

            Dim hh As Integer
            ' The legend is drawn only for the first part on a page. InjiEndCHK is set True only
            ' when a second part is placed below the first.
            If Not InjiEndCHK Then
                If MMkai = 1 Then
                    cmstring = "*"
                    ' The height of "*" is measured once and used to space every legend line.
                    strSize = g.MeasureString(cmstring, hunontei, 2000, sf)
                    If KanaKanriCHK Then
                        If Kaidate = 0 Then
                            cmstring = "１階柱　　上段：表三の符号　　下段：柱Ｎ値"
                        Else
                            cmstring = "１階柱　　上段：表三の符号　　下段：柱Ｎ値　　　 *：２階からの補正"
                        End If
                    Else
                        If Kaidate = 0 Then
                            cmstring = "１階柱　　上　段：金物符号　　下段：柱Ｎ値"
                        Else
                            cmstring = "１階柱　　上　段：金物符号　　下段：柱Ｎ値　　　 *：２階からの補正"
                        End If

                    End If
                    F1 = CSng(PLeft + 10)
                    F2 = InjiTop - strSize.Height / 2
                    '文字列の描画
                    g.DrawString(cmstring, hunontei, Brushes.Black, F1, F2)

                    Dim cnumi As Integer, cnum As Integer
                    cnumi = 0 : cnum = 0
                    ' Scans every CAD line record. Type 9 means a corner pillar is present and
                    ' type 8 means a through pillar is present, and this choice of legend text
                    ' depends on it.
                    For i = 1 To LineCount
                        If CadData(i, 0) = 9 Then
                            cnumi = 1
                        ElseIf CadData(i, 0) = 8 Then
                            cnum = 1
                        End If
                    Next

                    ' With Kaidate = 0, the through-pillar note is left out, because grey shading
                    ' is drawn only when Kaidate = 1.
                    If cnumi = 1 And cnum = 1 Then
                        If Kaidate = 0 Then
                            cmstring = "　　　　　出隅柱：２重枠　　　×：ホールダウン金物"

                        ElseIf Kaidate = 1 Then
                            cmstring = "　　　　　通し柱：グレー色　　出隅柱：２重枠　　×：ホールダウン金物"
                        End If
                    ElseIf cnumi = 1 And cnum = 0 Then
                        cmstring = "　　　　　出隅柱：２重枠　　　×：ホールダウン金物"
                    ElseIf cnumi = 0 And cnum = 1 Then
                        cmstring = "　　　　　通し柱：グレー色　　×：ホールダウン金物"
                    Else
                        ' With neither pillar type present, the second legend line is skipped and
                        ' no space is taken for it.
                        GoTo oosQP
                    End If

                    InjiTop = InjiTop + 4

                    F1 = CSng(PLeft + 10)
                    F2 = InjiTop - strSize.Height / 2
                    '文字列の描画
                    g.DrawString(cmstring, hunontei, Brushes.Black, F1, F2)

                ElseIf MMkai = 2 Then
                    cmstring = "*"
                    strSize = g.MeasureString(cmstring, hunontei, 2000, sf)
                    If KanaKanriCHK Then
                        cmstring = "２階柱　　上段：表三の符号　　下段：柱Ｎ値"
                    Else
                        cmstring = "２階柱　　上　段：金物符号　　下段：柱Ｎ値"
                    End If
                    F1 = CSng(PLeft + 10)
                    F2 = InjiTop - strSize.Height / 2
                    '文字列の描画
                    g.DrawString(cmstring, hunontei, Brushes.Black, F1, F2)

                    Dim cnumi As Integer, cnum As Integer
                    cnumi = 0 : cnum = 0
                    For i = 1 To LineCount
                        If CadData(i, 0) = 9 Then
                            cnumi = 1
                        ElseIf CadData(i, 0) = 8 Then
                            cnum = 1
                        End If
                    Next

                    If cnumi = 1 And cnum = 1 Then
                        cmstring = "　　　　　通し柱：グレー色　　出隅柱：２重枠　　×：ホールダウン金物"
                    ElseIf cnumi = 1 And cnum = 0 Then
                        cmstring = "　　　　　出隅柱：２重枠　　×：ホールダウン金物"
                    ElseIf cnumi = 0 And cnum = 1 Then
                        cmstring = "　　　　　通し柱：グレー色　　×：ホールダウン金物"
                    Else
                        GoTo oosQP
                    End If

                    InjiTop = InjiTop + 4

                    F1 = CSng(PLeft + 10)
                    F2 = InjiTop - strSize.Height / 2
                    '文字列の描画
                    g.DrawString(cmstring, hunontei, Brushes.Black, F1, F2)


                End If


oosQP:
                ' When the joint-specification option is on, a third legend line explains the
                ' Roman numerals and ● used in the cells.
                If Check接合.Checked Then
                    InjiTop = InjiTop + 4

                    cmstring = "　　　　　Ⅱ・Ⅲ・Ⅳ：接合部仕様　　　●：接合部仕様不明"

                    F1 = CSng(PLeft + 10)
                    F2 = InjiTop - strSize.Height / 2
                    '文字列の描画
                    g.DrawString(cmstring, hunontei, Brushes.Black, F1, F2)
                End If

                InjiTop = InjiTop + 3
            End If

            ' InjiWW1 now marks the top of the grid. The side lines and column lines at the end of
            ' the loop run from here.
            InjiWW1 = InjiTop

            myPen.Width = 0.1

            ' The font shrinks with the table. For example, HyoBairitu 0.733 gives a font of about
            ' 6.6 points.
            fontSize = 9 * HyoBairitu
            hunontei.Dispose()
            hunontei = New Font(fontName, fontSize, FontStyle.Regular)

            ' The grey fill covers the whole cell. Data column k = i − PrintSetugoKaisi spans from
            ' 15k to 15(k+1) in X, and row c begins 6 units below the header rule.
            If Kaidate = 1 Then


                For i = 1 + PrintSetugoKaisi To PrintSetugo
                    For c = 1 To HyoList2Count
                        If ToshiHasira(i, c) = "有" Then
                            myBrush.Color = ColorTranslator.FromOle(RGB(208, 208, 208))
                            Pdata(1) = PLeft + ((i - PrintSetugoKaisi) * 15) * YokoBairitu
                            Pdata(2) = (InjiTop + 6) + ((c - 1) * 10) * TateBairitu
                            Pdata(3) = (15 * YokoBairitu)
                            Pdata(4) = (10 * TateBairitu)
                            g.FillRectangle(myBrush, Pdata(1), Pdata(2), Pdata(3), Pdata(4))
                        End If

                    Next

                Next

            End If

            ' The corner-pillar frame is a second rectangle inset 1 unit inside the cell, which
            ' makes the border look doubled.
            If MMkai = 1 Then
                For i = 1 + PrintSetugoKaisi To PrintSetugo
                    For c = 1 To HyoList2Count
                        If SumiHashira1(i, c) = "有" Then
                            myPen.Color = Color.Black
                            ' For k = 1 at scale 1, the inner frame runs from X 16 to X 29 inside
                            ' the cell from 15 to 30. The Y inset of 1 is not scaled.
                            Pdata(1) = PLeft + (16 * YokoBairitu) + ((i - PrintSetugoKaisi - 1) * 15) * YokoBairitu
                            Pdata(2) = (InjiTop + 7) + ((c - 1) * 10) * TateBairitu
                            Pdata(3) = (13 * YokoBairitu)
                            Pdata(4) = (8 * TateBairitu)
                            g.DrawRectangle(myPen, Pdata(1), Pdata(2), Pdata(3), Pdata(4))
                        End If
                    Next
                Next
            ElseIf MMkai = 2 Then
                For i = 1 + PrintSetugoKaisi To PrintSetugo
                    For c = 1 To HyoList2Count
                        If SumiHashira2(i, c) = "有" Then
                            myPen.Color = Color.Black
                            Pdata(1) = PLeft + (16 * YokoBairitu) + ((i - PrintSetugoKaisi - 1) * 15) * YokoBairitu
                            Pdata(2) = (InjiTop + 7) + ((c - 1) * 10) * TateBairitu
                            Pdata(3) = (13 * YokoBairitu)
                            Pdata(4) = (8 * TateBairitu)
                            g.DrawRectangle(myPen, Pdata(1), Pdata(2), Pdata(3), Pdata(4))
                        End If
                    Next
                Next
            End If


            If MMkai = 1 Then

                ' Values are truncated to two decimals in place, for all indices 2 to 51. Fix cuts
                ' toward zero, so "3.789" becomes 3.78, and text that is not numeric becomes 0.
                For i = 1 To 50
                    For c = 1 To 50
                        '少数点第２位までのデータに変更
                        SetugoKekka1(i + 1, c + 1) = (Fix(CDec(Val(SetugoKekka1(i + 1, c + 1))) * 100) / 100)
                        SetugoKekka2(i + 1, c + 1) = (Fix(CDec(Val(SetugoKekka2(i + 1, c + 1))) * 100) / 100)
                    Next
                Next

                ' An X is drawn in every visible cell whose N value falls in a hold-down band that
                ' is switched on in HDhyojiChk.
                For i = 1 + PrintSetugoKaisi To PrintSetugo
                    For c = 1 To HyoList2Count
                        '接合部仕様はLine色に直接影響するので分けて処理
                        If Check接合.Checked Then
                            ' With the joint-specification option on, only cells whose
                            ' specification is "1" can get an X.
                            If SetugoSiyo1(i + 1, c + 1) <> "1" Then GoTo oos
                        End If

                        ' Bands are (1.6,1.8], (1.8,2.8], (2.8,3.7], (3.7,4.7], (4.7,5.6] and
                        ' above 5.6, controlled by HDhyojiChk(0) to (5). On floor 1, SetugoKekka2
                        ' is also tested when Hyo3Kekka1 is not empty. For example, 3.0 with
                        ' HDhyojiChk(2) = 1 draws an X.
                        If HDhyojiChk(5) = 1 And _
                          (Val(SetugoKekka1(i + 1, c + 1)) > 5.6 Or (Hyo3Kekka1(i + 1, c + 1) <> "" And Val(SetugoKekka2(i + 1, c + 1)) > 5.6)) Then
                        ElseIf HDhyojiChk(4) = 1 And _
                          ((Val(SetugoKekka1(i + 1, c + 1)) > 4.7 And Val(SetugoKekka1(i + 1, c + 1)) <= 5.6) Or _
                          (Hyo3Kekka1(i + 1, c + 1) <> "" And Val(SetugoKekka2(i + 1, c + 1)) > 4.7 And Val(SetugoKekka2(i + 1, c + 1)) <= 5.6)) Then
                        ElseIf HDhyojiChk(3) = 1 And _
                          ((Val(SetugoKekka1(i + 1, c + 1)) > 3.7 And Val(SetugoKekka1(i + 1, c + 1)) <= 4.7) Or _
                          (Hyo3Kekka1(i + 1, c + 1) <> "" And Val(SetugoKekka2(i + 1, c + 1)) > 3.7 And Val(SetugoKekka2(i + 1, c + 1)) <= 4.7)) Then
                        ElseIf HDhyojiChk(2) = 1 And _
                          ((Val(SetugoKekka1(i + 1, c + 1)) > 2.8 And Val(SetugoKekka1(i + 1, c + 1)) <= 3.7) Or _
                          (Hyo3Kekka1(i + 1, c + 1) <> "" And Val(SetugoKekka2(i + 1, c + 1)) > 2.8 And Val(SetugoKekka2(i + 1, c + 1)) <= 3.7)) Then
                        ElseIf HDhyojiChk(1) = 1 And _
                           ((Val(SetugoKekka1(i + 1, c + 1)) > 1.8 And Val(SetugoKekka1(i + 1, c + 1)) <= 2.8) Or _
                           (Hyo3Kekka1(i + 1, c + 1) <> "" And Val(SetugoKekka2(i + 1, c + 1)) > 1.8 And Val(SetugoKekka2(i + 1, c + 1)) <= 2.8)) Then
                        ElseIf HDhyojiChk(0) = 1 And _
                          ((Val(SetugoKekka1(i + 1, c + 1)) > 1.6 And Val(SetugoKekka1(i + 1, c + 1)) <= 1.8) Or _
                          (Hyo3Kekka1(i + 1, c + 1) <> "" And Val(SetugoKekka2(i + 1, c + 1)) > 1.6 And Val(SetugoKekka2(i + 1, c + 1)) <= 1.8)) Then
                        Else
                            ' No enabled band matched, so this cell gets no X.
                            GoTo oos
                        End If

                        ' The X is made of the two diagonals of the data cell, from 15k to 15(k+1)
                        ' in X and from row top to row bottom in Y.
                        myPen.Color = Color.Black
                        Pdata(1) = PLeft + (15 * YokoBairitu) + ((i - PrintSetugoKaisi - 1) * 15) * YokoBairitu
                        Pdata(2) = (InjiTop + 6) + ((c - 1) * 10) * TateBairitu
                        Pdata(3) = PLeft + (15 * YokoBairitu) + ((i - PrintSetugoKaisi) * 15) * YokoBairitu
                        Pdata(4) = (InjiTop + 6) + (c * 10) * TateBairitu
                        g.DrawLine(myPen, Pdata(1), Pdata(2), Pdata(3), Pdata(4))
                        Pdata(1) = PLeft + (15 * YokoBairitu) + ((i - PrintSetugoKaisi - 1) * 15) * YokoBairitu
                        Pdata(2) = (InjiTop + 6) + (c * 10) * TateBairitu
                        Pdata(3) = PLeft + (15 * YokoBairitu) + ((i - PrintSetugoKaisi) * 15) * YokoBairitu
                        Pdata(4) = (InjiTop + 6) + ((c - 1) * 10) * TateBairitu
                        g.DrawLine(myPen, Pdata(1), Pdata(2), Pdata(3), Pdata(4))

oos:
                    Next
                Next

            ElseIf MMkai = 2 Then
                ' Floor 2 tests only SetugoKekka2. It uses labels oos2 and oos22, because labels
                ' must be unique within one method.
                For i = 1 To 50
                    For c = 1 To 50
                        '少数点第２位までのデータに変更
                        SetugoKekka2(i + 1, c + 1) = (Fix(CDec(Val(SetugoKekka2(i + 1, c + 1))) * 100) / 100)
                    Next
                Next

                For i = 1 + PrintSetugoKaisi To PrintSetugo
                    For c = 1 To HyoList2Count
                        If Check接合.Checked Then
                            If SetugoSiyo2(i + 1, c + 1) <> "1" Then GoTo oos22
                        End If
                        If HDhyojiChk(5) = 1 And (Val(SetugoKekka2(i + 1, c + 1)) > 5.6) Then
                            GoTo oos2

                        ElseIf HDhyojiChk(4) = 1 And (Val(SetugoKekka2(i + 1, c + 1)) > 4.7 And Val(SetugoKekka2(i + 1, c + 1)) <= 5.6) Then
                            GoTo oos2
                        ElseIf HDhyojiChk(3) = 1 And (Val(SetugoKekka2(i + 1, c + 1)) > 3.7 And Val(SetugoKekka2(i + 1, c + 1)) <= 4.7) Then
                            GoTo oos2
                        ElseIf HDhyojiChk(2) = 1 And (Val(SetugoKekka2(i + 1, c + 1)) > 2.8 And Val(SetugoKekka2(i + 1, c + 1)) <= 3.7) Then
                            GoTo oos2
                        ElseIf HDhyojiChk(1) = 1 And (Val(SetugoKekka2(i + 1, c + 1)) > 1.8 And Val(SetugoKekka2(i + 1, c + 1)) <= 2.8) Then
                            GoTo oos2
                        ElseIf HDhyojiChk(0) = 1 And (Val(SetugoKekka2(i + 1, c + 1)) > 1.6 And Val(SetugoKekka2(i + 1, c + 1)) <= 1.8) Then
                            GoTo oos2

                        Else
                            GoTo oos22
                        End If
oos2:

                        myPen.Color = Color.Black
                        Pdata(1) = PLeft + (15 * YokoBairitu) + ((i - PrintSetugoKaisi - 1) * 15) * YokoBairitu
                        Pdata(2) = (InjiTop + 6) + ((c - 1) * 10) * TateBairitu
                        Pdata(3) = PLeft + (15 * YokoBairitu) + ((i - PrintSetugoKaisi) * 15) * YokoBairitu
                        Pdata(4) = (InjiTop + 6) + (c * 10) * TateBairitu
                        g.DrawLine(myPen, Pdata(1), Pdata(2), Pdata(3), Pdata(4))
                        Pdata(1) = PLeft + (15 * YokoBairitu) + ((i - PrintSetugoKaisi - 1) * 15) * YokoBairitu
                        Pdata(2) = (InjiTop + 6) + (c * 10) * TateBairitu
                        Pdata(3) = PLeft + (15 * YokoBairitu) + ((i - PrintSetugoKaisi) * 15) * YokoBairitu
                        Pdata(4) = (InjiTop + 6) + ((c - 1) * 10) * TateBairitu
                        g.DrawLine(myPen, Pdata(1), Pdata(2), Pdata(3), Pdata(4))
oos22:
                    Next

                Next
            End If

            ' The top rule of the header row is at InjiWW1 and is 165 units long, unscaled.
            g.DrawLine(myPen, CSng(PLeft), InjiTop, CSng(PLeft + 165), InjiTop)

            InjiTop = InjiTop + 3

            ' Column headings sit in a 6-unit header row, 3 units down to the text centre. This
            ' matches the +6 offsets used for the cells.
            If HyoList1Count <> 0 Then
                For i = 1 + PrintSetugoKaisi To PrintSetugo
                    ' With arbitrary axis names, the number after the first character of the label
                    ' is looked up in SinData: type 1 in column 0, matched against column 9.
                    ' Column 18 of the last match is used. A label with no number gives "".
                    If maincad.任意軸名ToolStripMenuItem.Checked Then  '任意軸名
                        If Val(Mid(SetugoKekka1(i + 1, 1), 2)) > 0 Then
                            For hh = 1 To SinCount
                                If SinData(hh, 0) = 1 And SinData(hh, 9) = Val(Mid(SetugoKekka1(i + 1, 1), 2)) Then
                                    cmstring = SinData(hh, 18)
                                End If
                            Next
                        Else
                            cmstring = ("")
                        End If
                    ElseIf maincad.デフォルトToolStripMenuItem.Checked Then  'コラムライン番号
                        cmstring = SetugoKekka1(i + 1, 1)
                    Else
                        If XJikumei = 0 Then
                            cmstring = SetugoKekka1(i + 1, 1)
                        ElseIf XJikumei = 3 Then
                            If SetugoKekka1(i + 1, 1) = "" Then
                                cmstring = ""
                            Else
                                cmstring = Mid(SetugoKekka1(i + 1, 1), 2)
                            End If
                        Else
                            If SetugoKekka1(i + 1, 1) = "" Then
                                cmstring = ""
                            Else
                                ' JikumeiHenko takes its input through JikumeiHoko (1 for X, 2 for
                                ' Y) and JikumeiSuji, and returns JikuNameHen. The fields must be
                                ' set first and read after the call.
                                JikumeiHoko = 1
                                JikumeiSuji = Val(Mid(SetugoKekka1(i + 1, 1), 2))
                                JikumeiHenko()
                                cmstring = JikuNameHen
                            End If
                        End If
                    End If

                    strSize = g.MeasureString(cmstring, hunontei, 3000, sf)
                    ' Simplifies to PLeft + 15k·Y + 7.5Y − w/2, the centre of data column k.
                    ' Example: k = 1, Y = 1, w = 6 gives 19.5.
                    F1 = CSng(PLeft + ((i - PrintSetugoKaisi + 1) * 15) * YokoBairitu - (strSize.Width + (15 * YokoBairitu)) / 2)
                    F2 = InjiTop - strSize.Height / 2
                    '文字列の描画
                    g.DrawString(cmstring, hunontei, Brushes.Black, F1, F2)

                Next
            End If

            InjiTop = InjiTop + 3

            ' Bottom rule of the header row. The first data row starts from this line.
            g.DrawLine(myPen, CSng(PLeft), InjiTop, CSng(PLeft + 165), InjiTop)

            ' Each row is 3 + 4 + 3 = 10 units tall, scaled by TateBairitu, so the text lines up
            ' with the 10-unit cells used for the shading and X marks.
            For c = 1 To HyoList2Count
                InjiTop = CSng(InjiTop + (3 * TateBairitu))
                ' Same lookup as the column headings, but using type 2 records and the first
                ' column of each row.
                If maincad.任意軸名ToolStripMenuItem.Checked Then  '任意軸名
                    If Val(Mid(SetugoKekka1(1, c + 1), 2)) > 0 Then
                        For hh = 1 To SinCount
                            If SinData(hh, 0) = 2 And SinData(hh, 9) = Val(Mid(SetugoKekka1(1, c + 1), 2)) Then
                                cmstring = SinData(hh, 18)
                            End If
                        Next
                    Else
                        cmstring = ("")
                    End If

                ElseIf maincad.デフォルトToolStripMenuItem.Checked Then  'コラムライン番号
                    cmstring = SetugoKekka1(1, c + 1)
                Else
                    If YJikumei = 0 Then
                        cmstring = SetugoKekka1(1, c + 1)
                    ElseIf YJikumei = 3 Then
                        If SetugoKekka1(1, c + 1) = "" Then
                            cmstring = ""
                        Else
                            cmstring = Mid(SetugoKekka1(1, c + 1), 2)
                        End If
                    Else
                        If SetugoKekka1(1, c + 1) = "" Then
                            cmstring = ""
                        Else
                            JikumeiHoko = 2
                            JikumeiSuji = Val(Mid(SetugoKekka1(1, c + 1), 2))
                            JikumeiHenko()
                            cmstring = JikuNameHen
                        End If
                    End If
                End If
                strSize = g.MeasureString(cmstring, hunontei, 3000, sf)
                ' Centres the row name in the 15-unit label column. It sits 2 scaled units below
                ' the row's running position.
                F1 = CSng(PLeft + (7.5 * YokoBairitu) - (strSize.Width / 2))
                F2 = CSng(InjiTop + (2 * TateBairitu) - (strSize.Height / 2))
                '文字列の描画
                g.DrawString(cmstring, hunontei, Brushes.Black, F1, F2)

                If HyoList1Count <> 0 Then
                    For i = 1 + PrintSetugoKaisi To PrintSetugo
                        If MMkai = 1 Then
                            ' The upper line of a cell shows the hardware symbol. With the
                            ' joint-specification option on, only specification "1" shows it; 2 to
                            ' 4 show Roman numerals, 5 shows ●, and anything else shows nothing.
                            If Check接合.Checked Then
                                If SetugoSiyo1(i + 1, c + 1) = "1" Then
                                    cmstring = Hyo3Kekka1(i + 1, c + 1)

                                ElseIf SetugoSiyo1(i + 1, c + 1) = "2" Then
                                    cmstring = "Ⅱ"

                                ElseIf SetugoSiyo1(i + 1, c + 1) = "3" Then
                                    cmstring = "Ⅲ"

                                ElseIf SetugoSiyo1(i + 1, c + 1) = "4" Then
                                    cmstring = "Ⅳ"

                                ElseIf SetugoSiyo1(i + 1, c + 1) = "5" Then
                                    cmstring = "●"

                                Else
                                    cmstring = ""

                                End If
                            Else
                                cmstring = Hyo3Kekka1(i + 1, c + 1)

                            End If

                        ElseIf MMkai = 2 Then

                            If Check接合.Checked Then
                                If SetugoSiyo2(i + 1, c + 1) = "1" Then
                                    cmstring = Hyo3Kekka2(i + 1, c + 1)

                                ElseIf SetugoSiyo2(i + 1, c + 1) = "2" Then
                                    cmstring = "Ⅱ"
                                ElseIf SetugoSiyo2(i + 1, c + 1) = "3" Then
                                    cmstring = "Ⅲ"
                                ElseIf SetugoSiyo2(i + 1, c + 1) = "4" Then
                                    cmstring = "Ⅳ"
                                ElseIf SetugoSiyo2(i + 1, c + 1) = "5" Then
                                    cmstring = "●"
                                Else
                                    cmstring = ""
                                End If
                            Else
                                cmstring = Hyo3Kekka2(i + 1, c + 1)
                            End If

                        End If

                        ' A "-" symbol is printed as "???" so that it stands out in the table.
                        If cmstring = "-" Then
                            cmstring = "???"
                        End If

                        strSize = g.MeasureString(cmstring, hunontei, 3000, sf)
                        F1 = CSng(PLeft + ((i - PrintSetugoKaisi + 1) * 15) * YokoBairitu - (strSize.Width + (15 * YokoBairitu)) / 2)
                        F2 = InjiTop - strSize.Height / 2
                        '文字列の描画
                        g.DrawString(cmstring, hunontei, Brushes.Black, F1, F2)

                    Next
                End If

                ' The lower line of the cell is 4 scaled units below the symbol line.
                InjiTop = CSng(InjiTop + (4 * TateBairitu))

                If HyoList1Count <> 0 Then
                    For i = 1 + PrintSetugoKaisi To PrintSetugo

                        If MMkai = 1 Then
                            If Check接合.Checked Then
                                ' The N value is shown with two decimals. It is left blank when
                                ' the symbol is empty, when the symbol starts with "*", or when
                                ' the specification is not "1".
                                If SetugoSiyo1(i + 1, c + 1) = "1" Then
                                    If Hyo3Kekka1(i + 1, c + 1) = "" Then
                                        cmstring = ""
                                    ElseIf Strings.Left(Hyo3Kekka1(i + 1, c + 1), 1) = "*" Then
                                        cmstring = ""
                                    Else
                                        cmstring = Format(SetugoKekka1(i + 1, c + 1), "0.00")
                                    End If
                                Else
                                    cmstring = "" '接合部仕様不明
                                End If
                            Else
                                If Hyo3Kekka1(i + 1, c + 1) = "" Then
                                    cmstring = ""
                                ElseIf Strings.Left(Hyo3Kekka1(i + 1, c + 1), 1) = "*" Then
                                    cmstring = ""
                                Else
                                    cmstring = Format(SetugoKekka1(i + 1, c + 1), "0.00")
                                End If
                            End If

                        ElseIf MMkai = 2 Then
                            If Check接合.Checked Then
                                If SetugoSiyo2(i + 1, c + 1) = "1" Then
                                    If Hyo3Kekka2(i + 1, c + 1) = "" Then
                                        cmstring = ""
                                    ElseIf Strings.Left(Hyo3Kekka2(i + 1, c + 1), 1) = "*" Then
                                        cmstring = ""
                                    Else
                                        cmstring = Format(SetugoKekka2(i + 1, c + 1), "0.00")
                                    End If
                                Else
                                    cmstring = "" '接合部仕様不明
                                End If
                            Else
                                If Hyo3Kekka2(i + 1, c + 1) = "" Then
                                    cmstring = ""
                                ElseIf Strings.Left(Hyo3Kekka2(i + 1, c + 1), 1) = "*" Then
                                    cmstring = ""
                                Else
                                    cmstring = Format(SetugoKekka2(i + 1, c + 1), "0.00")
                                End If
                            End If

                        End If

                        strSize = g.MeasureString(cmstring, hunontei, 3000, sf)
                        ' Right-aligned 3 units inside the column's right edge. Example: k = 1, Y
                        ' = 1, w = 12 gives PLeft + 30 − 3 − 12 = PLeft + 15.
                        F1 = CSng(PLeft + ((i - PrintSetugoKaisi + 1) * 15) * YokoBairitu - (3 * YokoBairitu) - strSize.Width)
                        F2 = InjiTop - strSize.Height / 2
                        '文字列の描画
                        g.DrawString(cmstring, hunontei, Brushes.Black, F1, F2)

                    Next
                End If
                ' Separator rules go only between rows. The rule under the last row is drawn after
                ' the loop.
                If c < HyoList2Count Then

                    InjiTop = CSng(InjiTop + (3 * TateBairitu))
                    Pdata(1) = CSng(PLeft)
                    Pdata(2) = InjiTop
                    Pdata(3) = CSng(PLeft + 165)
                    Pdata(4) = InjiTop
                    g.DrawLine(myPen, Pdata(1), Pdata(2), Pdata(3), Pdata(4))
                End If


            Next
            InjiTop = CSng(InjiTop + (3 * TateBairitu))


            Pdata(1) = CSng(PLeft)
            Pdata(2) = InjiTop
            Pdata(3) = CSng(PLeft + 165)
            Pdata(4) = InjiTop
            g.DrawLine(myPen, Pdata(1), Pdata(2), Pdata(3), Pdata(4))

            Pdata(1) = CSng(PLeft)
            Pdata(2) = InjiWW1
            Pdata(3) = CSng(PLeft)
            Pdata(4) = InjiTop
            g.DrawLine(myPen, Pdata(1), Pdata(2), Pdata(3), Pdata(4))

            Pdata(1) = CSng(PLeft + 165)
            Pdata(2) = InjiWW1
            Pdata(3) = CSng(PLeft + 165)
            Pdata(4) = InjiTop
            g.DrawLine(myPen, Pdata(1), Pdata(2), Pdata(3), Pdata(4))

            ' Draws TateLine column lines, so a table of fewer than 10 columns still shows 10
            ' empty-capable columns across the 165 width.
            For i = 1 To TateLine
                Pdata(1) = CSng(PLeft + (i * 15) * YokoBairitu)
                Pdata(2) = InjiWW1
                Pdata(3) = CSng(PLeft + (i * 15) * YokoBairitu)
                Pdata(4) = InjiTop
                g.DrawLine(myPen, Pdata(1), Pdata(2), Pdata(3), Pdata(4))
            Next

            ' InjiWW2 is the height of the part just drawn, used to test whether another part of
            ' the same height fits below it.
            InjiWW2 = InjiTop - InjiWW1

            ' A second part is drawn on this page only if this was not the last part and InjiTop +
            ' height + 15 ≤ 250. Otherwise PrintSetugoChk stays 1, so the next call draws the
            ' remaining half.
            If Not PrinterEndChk And InjiTop + InjiWW2 + 15 <= 250 Then
                InjiEndCHK = True
            Else
                Exit Do
            End If
        Loop

        If 用紙枚数カウント = 1 Then
            GoTo oosNsn
        End If

        ' With the hardware-quantity option on, the hardware key table is skipped.
        If Check金物数量.Checked Then
            GoTo oosNsn
        End If

        ' The key table has 11 columns from KanaITIRAN: a header row of symbols, then the counts
        ' or names for this floor. InjiWW3 marks its top.
        InjiTop = InjiTop + 3
        InjiWW3 = InjiTop

        Pdata(1) = CSng(PLeft)
        Pdata(2) = InjiTop
        ' The width is scaled by YokoBairitu, so the key table uses the same column width as the
        ' last table part drawn.
        Pdata(3) = CSng(PLeft + (165 * YokoBairitu))
        Pdata(4) = InjiTop
        g.DrawLine(myPen, Pdata(1), Pdata(2), Pdata(3), Pdata(4))

        InjiTop = InjiTop + 3
        ' Entries 0 to 10 fill the 11 columns, centred in the same way as the grid headings.
        For i = 0 To 10

            cmstring = KanaITIRAN(0, i)
            If cmstring = "-" Then
                cmstring = "???"
            End If
            strSize = g.MeasureString(cmstring, hunontei, 3000, sf)
            F1 = CSng(PLeft + ((i + 1) * 15) * YokoBairitu - (strSize.Width + (15 * YokoBairitu)) / 2)
            F2 = InjiTop - strSize.Height / 2
            '文字列の描画
            g.DrawString(cmstring, hunontei, Brushes.Black, F1, F2)


        Next
        InjiTop = InjiTop + 3

        Pdata(1) = CSng(PLeft)
        Pdata(2) = InjiTop
        Pdata(3) = CSng(PLeft + (165 * YokoBairitu))
        Pdata(4) = InjiTop
        g.DrawLine(myPen, Pdata(1), Pdata(2), Pdata(3), Pdata(4))

        InjiTop = InjiTop + 3

        ' Row MMkai of KanaITIRAN holds this floor's line. A floor other than 1 or 2 leaves this
        ' row empty.
        If MMkai = 1 Then
            For i = 0 To 10

                cmstring = KanaITIRAN(1, i)

                strSize = g.MeasureString(cmstring, hunontei, 3000, sf)
                F1 = CSng(PLeft + ((i + 1) * 15) * YokoBairitu - (strSize.Width + (15 * YokoBairitu)) / 2)
                F2 = InjiTop - strSize.Height / 2
                '文字列の描画
                g.DrawString(cmstring, hunontei, Brushes.Black, F1, F2)

            Next
        ElseIf MMkai = 2 Then
            For i = 0 To 10

                cmstring = KanaITIRAN(2, i)

                strSize = g.MeasureString(cmstring, hunontei, 3000, sf)
                F1 = CSng(PLeft + ((i + 1) * 15) * YokoBairitu - (strSize.Width + (15 * YokoBairitu)) / 2)
                F2 = InjiTop - strSize.Height / 2
                '文字列の描画
                g.DrawString(cmstring, hunontei, Brushes.Black, F1, F2)

            Next
        End If


        InjiTop = InjiTop + 3

        Pdata(1) = CSng(PLeft)
        Pdata(2) = InjiTop
        Pdata(3) = CSng(PLeft + (165 * YokoBairitu))
        Pdata(4) = InjiTop
        g.DrawLine(myPen, Pdata(1), Pdata(2), Pdata(3), Pdata(4))

        Pdata(1) = CSng(PLeft)
        Pdata(2) = InjiWW3
        Pdata(3) = CSng(PLeft)
        Pdata(4) = InjiTop
        g.DrawLine(myPen, Pdata(1), Pdata(2), Pdata(3), Pdata(4))

        Pdata(1) = CSng(PLeft + (165 * YokoBairitu))
        Pdata(2) = InjiWW3
        Pdata(3) = CSng(PLeft + (165 * YokoBairitu))
        Pdata(4) = InjiTop
        g.DrawLine(myPen, Pdata(1), Pdata(2), Pdata(3), Pdata(4))

        ' Ten inner lines split the 165·Y width into 11 columns of 15·Y.
        For i = 1 To 10
            Pdata(1) = CSng(PLeft + (i * 15) * YokoBairitu)
            Pdata(2) = InjiWW3
            Pdata(3) = CSng(PLeft + (i * 15) * YokoBairitu)
            Pdata(4) = InjiTop
            g.DrawLine(myPen, Pdata(1), Pdata(2), Pdata(3), Pdata(4))
        Next

        InjiTop = InjiTop + 3

        ' The footnote names KanaITIRAN(0,0) as the hardware for pillars with no symbol. It is
        ' left out when the joint-specification option is on.
        If Not Check接合.Checked Then
            cmstring = "*"
            strSize = g.MeasureString(cmstring, hunontei, 2000, sf)

            cmstring = "表示なき柱の接合金物は、" & KanaITIRAN(0, 0) & "とする。"
            strSize = g.MeasureString(cmstring, hunontei, 3000, sf)
            F1 = CSng(PLeft)
            F2 = InjiTop - strSize.Height / 2
            '文字列の描画
            g.DrawString(cmstring, hunontei, Brushes.Black, F1, F2)

        End If

' Normal exit: the drawing objects are disposed here.
oosNsn:

        myPen.Dispose()
        myBrush.Dispose()
        hunontei.Dispose()

Exit Sub
' The error path replaces the page content with a silver 72-point bold notice.
InjiError:
        fontSize = 72
        hunontei.Dispose()
        hunontei = New Font("ＭＳ ゴシック", fontSize, FontStyle.Bold)
        cmstring = "Print Error"
        strSize = g.MeasureString(cmstring, hunontei, 5000, sf)
        ' Centres the notice horizontally on a 210-unit page width, and places it 140 units below
        ' PTop.
        F1 = (210 / 2) - (strSize.Width / 2)
        F2 = CSng(PTop + 140 - (strSize.Height / 2))
        g.DrawString(cmstring, hunontei, Brushes.Silver, F1, F2)
        myPen.Dispose()
        myBrush.Dispose()
        hunontei.Dispose()

    End Sub

End Class
