' Draws one block of a printed report onto the supplied Graphics. The block is a ruled table: each
' row is a labelled quantity (first-floor column axial force, column position, A1, α, B1, L1, N1,
' N1 + N2, optional L 積雪 and Σ N rows, joint capacity, hardware code, column-offset correction),
' and each column is one entry of the shared KenkokuSetugo1 array after PrintSetugoKaisi. When
' PTypeChk is not 1, a password check runs first. That check reads a work file, the running
' process list and stored settings, and calls Me.Close when PTypeChk ends as 1. Layout is driven
' entirely by shared state: SmollPrint selects a half-scale layout, HyoBairitu scales offsets,
' PLeft is the left edge, and InjiTop is a vertical cursor that each row advances. InjiTop is left
' at the table's bottom (or below the legend) when the method returns. InjiWW1 keeps the table's
' top so the vertical rules can be drawn once all rows are placed.
Imports Microsoft.VisualBasic.PowerPacks
Imports Microsoft.Win32
Imports System.Text
Partial Public Class insatu
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Draws the table top to bottom in one pass, row label first and then each column's value,
    ''' with a horizontal rule after every row. It reads the per-joint data from KenkokuSetugo1 and
    ''' the layout values PLeft, InjiTop, HyoBairitu, SmollPrint, PrOffsetX and TateLine, and it
    ''' writes PLeft, InjiTop and InjiWW1 back to shared state. Calling Me.Close during the check
    ''' does not end this method; the drawing below still runs.
    ''' </summary>
    Private Sub 軸組接合計算印刷２(ByVal g As Graphics)
        Dim Pen1 As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim brush1 As SolidBrush
        brush1 = New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim fontheight As Single = 9
        Dim canselfont1 As New Font(InsatuFont, fontheight, FontStyle.Regular)
        Dim kugiriX1 As Single
        Dim kugiriY1 As Single
        Dim strFormat2 As New System.Drawing.StringFormat
        ' Only slots 1 to 4 are used, holding x1, y1, x2, y2 of the line about to be drawn; slot 0
        ' stays unused.
        Dim ppp(4) As Single          '座標を記録する配列
        Dim Char_size As SizeF
        Dim Mstr As String = ""
        Dim SeqCnt2 As Integer

        ' The check runs only when PTypeChk is not already 1; each branch below leaves PTypeChk
        ' either 1 or one of two fixed values.
        If PTypeChk <> 1 Then
            Dim timePW01a As String
            Dim ProMoto As String
            Dim Datechk1 As Date
            ' Dir returns an empty string when the file is absent, so finding either helper
            ' executable beside the program selects the work-file branch; otherwise the
            ' stored-settings branch runs.
            If Dir(Application.StartupPath & "\" & "Ta5HspCk2.exe", FileAttribute.Normal) <> "" Or Dir(Application.StartupPath & "\" & "Ta5HspCk1.exe", FileAttribute.Normal) <> "" Then
                If Dir(TempPath & "Ta5work.DAT", FileAttribute.Normal) <> "" Then

                    fileNO = FreeFile()
                    ' The work file is read as three lines in order: a product label, a value kept
                    ' in the shared USBID, and a date. LineInput's string is converted to Date on
                    ' assignment, so a third line that is not a date throws here.
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    ProMoto = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    Datechk1 = LineInput(fileNO)
                    FileClose(fileNO)

                    ' The label picks which helper process must be running. Any other label, or no
                    ' work file at all, ends with PTypeChk = 1.
                    If ProMoto = "一般耐震診断" Then
                        ' The scan stops at the first process with the matching name. If no
                        ' process matches, the loop ends and the line after it sets PTypeChk to 1.
                        For Each p As Process In Process.GetProcesses()
                            If p.ProcessName = "Ta5HspCk1" Then
                                ' The file date must be less than one whole day from Datechk in
                                ' either direction. With the two dates two days apart, Math.Abs
                                ' gives 2, the test fails and PTypeChk becomes 1.
                                If Math.Abs(DateDiff("d", Datechk, Datechk1)) < 1 Then
                                    PTypeChk = 859746220
                                    ' The jump skips the fallback assignment just after the loop,
                                    ' so the value set here survives.
                                    GoTo PASS1012
                                Else
                                    PTypeChk = 1
                                    GoTo PASS1012
                                End If
                            End If
                        Next
                        PTypeChk = 1
PASS1012:

                    ElseIf ProMoto = "精密耐震診断" Then
                        ' Same pattern as the branch above, but with the second helper process and
                        ' a different result value.
                        For Each p As Process In Process.GetProcesses()
                            If p.ProcessName = "Ta5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, Datechk1)) < 1 Then
                                    PTypeChk = 859746225
                                    GoTo PASS1013
                                Else
                                    PTypeChk = 1
                                    GoTo PASS1013
                                End If
                            End If
                        Next
                        PTypeChk = 1
PASS1013:
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If

            Else
                ' Reads the first stored value through the VB settings API. An empty result calls
                ' Me.Close, and the later check is then skipped because PASSWORD1 stays empty.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then
                    Me.Close()
                Else
                    '暗号化したものを復号化する
                    Dim bx As Byte() = System.Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(bx)

                End If

                ' The second stored value is optional: when it is empty it is left empty and no
                ' decoding is tried.
                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                If PASSWORD3 = "" Then
                Else
                    '暗号化したものを復号化する
                    Dim bx As Byte() = System.Convert.FromBase64String(PASSWORD3)
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(bx)

                End If


                ' Time_PASSWORD(0) is assembled from four settings. Each setting adds Mid(value,
                ' TegWbb, TegWbb) only when it is exactly four characters long; for example,
                ' TegWbb = 2 applied to "abcd" adds "bc". Settings of any other length add
                ' nothing.
                Time_PASSWORD(0) = ""
                timePW01a = GetSetting("MineLix", "Settei", "Ktsc01", "")
                If Len(timePW01a) = 4 Then
                    Time_PASSWORD(0) = Mid(timePW01a, TegWbb, TegWbb)
                End If
                timePW01a = GetSetting("MineLix", "Settei", "Ktsc02", "")
                If Len(timePW01a) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(timePW01a, TegWbb, TegWbb)
                End If
                timePW01a = GetSetting("MineLix", "Settei", "Ktsc03", "")
                If Len(timePW01a) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(timePW01a, TegWbb, TegWbb)
                End If
                timePW01a = GetSetting("MineLix", "Settei", "Ktsc04", "")
                If Len(timePW01a) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(timePW01a, TegWbb, TegWbb)
                End If

                Time_PASSWORD(3) = ""
                ' Time_PASSWORD(3) is built the same way from four values under a subkey of
                ' HKEY_CURRENT_USER.
                Dim abkeyha As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser
                abkeyha = abkeyha.OpenSubKey(abkTaPw)
                ' OpenSubKey returns Nothing when the subkey is missing, and then Time_PASSWORD(3)
                ' stays empty. A missing value gives Nothing, whose Len is 0, so it is skipped.
                If abkeyha Is Nothing Then
                Else
                    timePW01a = abkeyha.GetValue("ProNo01")
                    If Len(timePW01a) = 4 Then
                        Time_PASSWORD(3) = Mid(timePW01a, TegWbb, TegWbb)
                    End If
                    timePW01a = abkeyha.GetValue("ProNo02")
                    If Len(timePW01a) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(timePW01a, TegWbb, TegWbb)
                    End If
                    timePW01a = abkeyha.GetValue("ProNo03")
                    If Len(timePW01a) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(timePW01a, TegWbb, TegWbb)
                    End If
                    timePW01a = abkeyha.GetValue("ProNo04")
                    If Len(timePW01a) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(timePW01a, TegWbb, TegWbb)
                    End If
                End If
                ' The result is reset to 1 before the check, so the form closes below unless
                ' PasswordCHK10 changes PTypeChk.
                PTypeChk = 1

                'パスワード認証(V1.1.3)
                If PASSWORD1 <> "" Then
                    PasswordCHK10()
                End If
            End If

            If PTypeChk = 1 Then
                Me.Close()
            End If
        End If


        ' The width is in the Graphics object's current units, so the rules come out hairline-thin
        ' at the report's scale.
        Pen1.Width = 0.1
        canselfont1.Dispose()
        ' Small print halves the font and every horizontal offset. The left margin is 60 −
        ' PrOffsetX when the printer offset is at most 5, else 55; PrOffsetX = 3 gives PLeft = 57.
        If SmollPrint = 1 Then
            'フォントサイズ設定（小）
            fontheight = 9 * HyoBairitu / 2
            'フォント設定（小）
            canselfont1 = New Font(InsatuFont, fontheight, FontStyle.Regular)
            If PrOffsetX <= 5 Then
                PLeft = 60 - PrOffsetX
            Else
                PLeft = 55
            End If
            InjiTop = InjiTop + 4
            ' With more than 10 columns the half-scale table is drawn at the full 175 width, so it
            ' moves back to the same left margin the full-size layout uses.
            If KenkokuSetugoCount > 10 Then
                If PrOffsetX <= 5 Then
                    PLeft = 20 - PrOffsetX
                Else
                    PLeft = 15
                End If
            End If
        Else
            'フォントサイズ設定（大）
            fontheight = 9 * HyoBairitu
            'フォント設定（大）
            canselfont1 = New Font(InsatuFont, fontheight, FontStyle.Regular)
            ' At full size the margin is 20 − PrOffsetX (for example 17 when the offset is 3), or
            ' 15 when the offset exceeds 5.
            If PrOffsetX <= 5 Then
                PLeft = 20 - PrOffsetX
            Else
                PLeft = 15
            End If
            InjiTop = InjiTop + 8
        End If

        '（Ｘ１）1階柱軸力
        W = "１階柱軸力"
        ' Measuring gives the text height, which is halved so the label is vertically centred on
        ' InjiTop rather than hanging below it.
        Char_size = g.MeasureString(W, canselfont1, 3000, strFormat2)
        If SmollPrint = 1 Then
            ' Row labels sit 3 units (scaled) inside the left border, which gives 1.5 units at
            ' half scale.
            kugiriX1 = PLeft + (3 * HyoBairitu / 2)
        Else
            kugiriX1 = PLeft + (3 * HyoBairitu)
        End If
        kugiriY1 = InjiTop - (Char_size.Height / 2)
        g.DrawString(W, canselfont1, brush1, kugiriX1, kugiriY1)


        '罫線

        If SmollPrint = 1 Then
            If KenkokuSetugoCount > 10 Then
                If PrOffsetX <= 5 Then
                    PLeft = 20 - PrOffsetX
                Else
                    PLeft = 15
                End If
            End If
        End If
        '罫線
        If SmollPrint = 1 Then
            InjiTop = InjiTop + 2
        Else
            InjiTop = InjiTop + 4
        End If

        ' InjiWW1 remembers the top rule's y so the vertical borders drawn after the last row span
        ' the whole table.
        InjiWW1 = InjiTop


        ' The rule width matches the grid when HyoBairitu is 1. At full size, 25 + 10 × 15 = 175.
        ' At half scale with up to 10 columns, 12.5 + 10 × 7.5 = 87.5. A half-scale table with
        ' more columns fills the full 175.
        If SmollPrint = 1 And KenkokuSetugoCount > 10 Then
            ppp(1) = PLeft
            ppp(2) = InjiTop
            ppp(3) = PLeft + 175
            ppp(4) = InjiTop
            g.DrawLine(Pen1, ppp(1), ppp(2), ppp(3), ppp(4))
        ElseIf SmollPrint = 1 And KenkokuSetugoCount <= 10 Then
            ppp(1) = PLeft
            ppp(2) = InjiTop
            ppp(3) = PLeft + 87.5
            ppp(4) = InjiTop
            g.DrawLine(Pen1, ppp(1), ppp(2), ppp(3), ppp(4))
        Else
            ppp(1) = PLeft
            ppp(2) = InjiTop
            ppp(3) = PLeft + 175
            ppp(4) = InjiTop
            g.DrawLine(Pen1, ppp(1), ppp(2), ppp(3), ppp(4))

        End If

        '（Ｘ２）柱の位置
        If SmollPrint = 1 Then
            ' Each row gets half a step before its text and a step after its rule: 1.5 then 1 at
            ' half scale, and 3 then 3 at full size.
            InjiTop = InjiTop + 1.5
        Else
            InjiTop = InjiTop + 3
        End If
        W = "柱の位置"
        Char_size = g.MeasureString(W, canselfont1, 3000, strFormat2)
        If SmollPrint = 1 Then
            kugiriX1 = PLeft + (3 * HyoBairitu / 2)
        Else
            kugiriX1 = PLeft + (3 * HyoBairitu)
        End If
        kugiriY1 = InjiTop - (Char_size.Height / 2)
        g.DrawString(W, canselfont1, brush1, kugiriX1, kugiriY1)

        ' Columns are numbered from 1 relative to PrintSetugoKaisi, so the first entry on this
        ' page lands in column 1. An entry whose field 15 is not "有" is skipped, but its slot
        ' stays blank because x depends on SeqCnt2.
        If KenkokuSetugoCount <> 0 Then
            For SeqCnt2 = 1 + PrintSetugoKaisi To KenkokuSetugoCount
                '列の表示（１）
                Mstr = KenkokuSetugo1(SeqCnt2, 15)
                If Mstr = "有" Then
                    ' An axis number of 0 draws nothing in this row for that entry, including the
                    ' corner-column tag.
                    If KenkokuSetugo1(SeqCnt2, 0) <> 0 Then   '*2016/4/15
                        ' X-style names are used when JikuHyoji is 1, or when it is 3 and the
                        ' diagonal data marks the X direction (3). Y-style names are used when
                        ' JikuHyoji is 2, or when it is 3 and the data holds 4.
                        If JikuHyoji = 1 Or (JikuHyoji = 3 And NanameSinData(NTori, 0) = 3) Then
                            ' When the custom-name menu item is checked, the name comes from field
                            ' 20 and "0" there means print nothing. The default menu item gives
                            ' the letter plus the number, for example axis 3 becomes "X3".
                            If maincad.任意軸名ToolStripMenuItem.Checked = True Then
                                If KenkokuSetugo1(SeqCnt2, 20) = "0" Then
                                    W = ""
                                Else
                                    W = KenkokuSetugo1(SeqCnt2, 20)
                                End If
                            ElseIf maincad.デフォルトToolStripMenuItem.Checked = True Then
                                W = "X" & KenkokuSetugo1(SeqCnt2, 0)
                            Else
                                ' XJikumei 0 prefixes "X", 3 prints the bare number, and any other
                                ' value asks JikumeiHenko for a converted name. The request passes
                                ' direction and number through the shared JikumeiHoko and
                                ' JikumeiSuji, and the name is read back from JikuNameHen.
                                If XJikumei = 0 Then
                                    W = "X" & KenkokuSetugo1(SeqCnt2, 0)
                                ElseIf XJikumei = 3 Then
                                    W = KenkokuSetugo1(SeqCnt2, 0)
                                Else
                                    JikumeiHoko = 1
                                    JikumeiSuji = KenkokuSetugo1(SeqCnt2, 0)
                                    Call JikumeiHenko()
                                    W = JikuNameHen
                                End If
                            End If
                        ElseIf JikuHyoji = 2 Or (JikuHyoji = 3 And NanameSinData(NTori, 0) = 4) Then
                            If maincad.任意軸名ToolStripMenuItem.Checked = True Then
                                If KenkokuSetugo1(SeqCnt2, 20) = "0" Then
                                    W = ""
                                Else
                                    W = KenkokuSetugo1(SeqCnt2, 20)
                                End If
                            ElseIf maincad.デフォルトToolStripMenuItem.Checked = True Then
                                W = "Y" & KenkokuSetugo1(SeqCnt2, 0)
                            Else
                                If YJikumei = 0 Then
                                    W = "Y" & KenkokuSetugo1(SeqCnt2, 0)
                                ElseIf YJikumei = 3 Then
                                    W = KenkokuSetugo1(SeqCnt2, 0)
                                Else
                                    JikumeiHoko = 2
                                    JikumeiSuji = KenkokuSetugo1(SeqCnt2, 0)
                                    Call JikumeiHenko()
                                    W = JikuNameHen
                                End If
                            End If
                        End If
                        Char_size = g.MeasureString(W, canselfont1, 3000, strFormat2)
                        If SmollPrint = 1 Then
                            ' This centres the name in column k = SeqCnt2 − PrintSetugoKaisi,
                            ' which spans 25H + (k−1)·15H to 25H + k·15H. With H = 1, k = 1 and a
                            ' text 4 wide, x = 25 + 15 − (4 + 15)/2 = 30.5, so the text's centre
                            ' sits at 32.5, the column's middle.
                            kugiriX1 = PLeft + (25 * HyoBairitu / 2) + (((SeqCnt2 - PrintSetugoKaisi) * 15) * HyoBairitu / 2) - (Char_size.Width + (15 * HyoBairitu / 2)) / 2
                        Else
                            kugiriX1 = PLeft + (25 * HyoBairitu) + (((SeqCnt2 - PrintSetugoKaisi) * 15) * HyoBairitu) - (Char_size.Width + (15 * HyoBairitu)) / 2
                        End If
                        kugiriY1 = InjiTop - (Char_size.Height / 2)
                        g.DrawString(W, canselfont1, brush1, kugiriX1, kugiriY1)
                        ' When field 8 (the B1 value printed below) is exactly 0.8, the "出隅柱" tag
                        ' is drawn in the same column, 3 units higher at half scale or 6 at full
                        ' size.
                        If KenkokuSetugo1(SeqCnt2, 8) = 0.8 Then
                            W = "出隅柱"
                            Char_size = g.MeasureString(W, canselfont1, 3000, strFormat2)
                            If SmollPrint = 1 Then
                                kugiriX1 = PLeft + (25 * HyoBairitu / 2) + (((SeqCnt2 - PrintSetugoKaisi) * 15) * HyoBairitu / 2) - (Char_size.Width + (15 * HyoBairitu / 2)) / 2
                                kugiriY1 = InjiTop - 3 - (Char_size.Height / 2)

                            Else
                                kugiriX1 = PLeft + (25 * HyoBairitu) + (((SeqCnt2 - PrintSetugoKaisi) * 15) * HyoBairitu) - (Char_size.Width + (15 * HyoBairitu)) / 2
                                kugiriY1 = InjiTop - 6 - (Char_size.Height / 2)
                            End If
                            g.DrawString(W, canselfont1, brush1, kugiriX1, kugiriY1)
                        End If

                    End If
                End If
            Next SeqCnt2
        End If

        '罫線
        If SmollPrint = 1 And KenkokuSetugoCount > 10 Then
            InjiTop = InjiTop + 1
            ppp(1) = PLeft
            ppp(2) = InjiTop
            ppp(3) = PLeft + 175
            ppp(4) = InjiTop
            g.DrawLine(Pen1, ppp(1), ppp(2), ppp(3), ppp(4))
        ElseIf SmollPrint = 1 And KenkokuSetugoCount <= 10 Then
            InjiTop = InjiTop + 1
            ppp(1) = PLeft
            ppp(2) = InjiTop
            ppp(3) = PLeft + 87.5
            ppp(4) = InjiTop
            g.DrawLine(Pen1, ppp(1), ppp(2), ppp(3), ppp(4))
        Else
            InjiTop = InjiTop + 3
            ppp(1) = PLeft
            ppp(2) = InjiTop
            ppp(3) = PLeft + 175
            ppp(4) = InjiTop
            g.DrawLine(Pen1, ppp(1), ppp(2), ppp(3), ppp(4))
        End If

        '（Ｘ３）A1
        If SmollPrint = 1 Then
            InjiTop = InjiTop + 1.5
        Else
            InjiTop = InjiTop + 3
        End If
        W = "A1"
        Char_size = g.MeasureString(W, canselfont1, 3000, strFormat2)
        If SmollPrint = 1 Then
            ' From this row on, positions are truncated to whole units with Int, and the
            ' half-height is rounded before it is subtracted.
            kugiriX1 = Int(PLeft + (3 * HyoBairitu / 2))
        Else
            kugiriX1 = Int(PLeft + (3 * HyoBairitu))
        End If
        kugiriY1 = Int(InjiTop) - Math.Round(Char_size.Height / 2, 0)
        g.DrawString(W, canselfont1, brush1, kugiriX1, kugiriY1)

        If KenkokuSetugoCount <> 0 Then
            For SeqCnt2 = 1 + PrintSetugoKaisi To KenkokuSetugoCount
                '列の表示（１）
                Mstr = KenkokuSetugo1(SeqCnt2, 15)
                If Mstr = "有" Then
                    ' Values are formatted to two decimals and left-padded to 10 characters. Space
                    ' throws if the formatted text is longer than 10.
                    W = Format(KenkokuSetugo1(SeqCnt2, 6), "0.00")
                    W = Space(10 - Len(W)) & W
                    Char_size = g.MeasureString(W, canselfont1, 3000, strFormat2)
                    If SmollPrint = 1 Then
                        ' Values are right-aligned: x is the anchor 22H + k·15H minus the measured
                        ' width, so the text ends 3H left of the column's right rule. With H = 1
                        ' and k = 2, the text ends at 52 and the rule is at 55.
                        kugiriX1 = Int(PLeft + (22 * HyoBairitu / 2) + (((SeqCnt2 - PrintSetugoKaisi) * 15) * HyoBairitu / 2) - Char_size.Width)
                    Else
                        kugiriX1 = Int(PLeft + (22 * HyoBairitu) + (((SeqCnt2 - PrintSetugoKaisi) * 15) * HyoBairitu) - Char_size.Width)
                    End If
                    kugiriY1 = Int(InjiTop) - Math.Round(Char_size.Height / 2, 0)
                    g.DrawString(W, canselfont1, brush1, kugiriX1, kugiriY1)
                End If
            Next SeqCnt2
        End If

        '罫線
        If SmollPrint = 1 And KenkokuSetugoCount > 10 Then
            InjiTop = InjiTop + 1
            ppp(1) = PLeft
            ppp(2) = InjiTop
            ppp(3) = PLeft + 175
            ppp(4) = InjiTop
            g.DrawLine(Pen1, ppp(1), ppp(2), ppp(3), ppp(4))
        ElseIf SmollPrint = 1 And KenkokuSetugoCount <= 10 Then
            InjiTop = InjiTop + 1
            ppp(1) = PLeft
            ppp(2) = InjiTop
            ppp(3) = PLeft + 87.5
            ppp(4) = InjiTop
            g.DrawLine(Pen1, ppp(1), ppp(2), ppp(3), ppp(4))
        Else
            InjiTop = InjiTop + 3
            ppp(1) = PLeft
            ppp(2) = InjiTop
            ppp(3) = PLeft + 175
            ppp(4) = InjiTop
            g.DrawLine(Pen1, ppp(1), ppp(2), ppp(3), ppp(4))
        End If

        '（Ｘ４）α　補正
        If SmollPrint = 1 Then
            InjiTop = InjiTop + 1.5
        Else
            InjiTop = InjiTop + 3
        End If
        W = "α　補正"
        Char_size = g.MeasureString(W, canselfont1, 3000, strFormat2)
        If SmollPrint = 1 Then
            kugiriX1 = Int(PLeft + (3 * HyoBairitu / 2))
        Else
            kugiriX1 = Int(PLeft + (3 * HyoBairitu))
        End If
        kugiriY1 = Int(InjiTop) - Math.Round(Char_size.Height / 2, 0)
        g.DrawString(W, canselfont1, brush1, kugiriX1, kugiriY1)

        If KenkokuSetugoCount <> 0 Then
            For SeqCnt2 = 1 + PrintSetugoKaisi To KenkokuSetugoCount
                '列の表示（１）
                Mstr = KenkokuSetugo1(SeqCnt2, 15)
                If Mstr = "有" Then
                    W = Format(KenkokuSetugo1(SeqCnt2, 7), "0.00")
                    W = Space(10 - Len(W)) & W
                    Char_size = g.MeasureString(W, canselfont1, 3000, strFormat2)
                    If SmollPrint = 1 Then
                        kugiriX1 = Int(PLeft + (22 * HyoBairitu / 2) + (((SeqCnt2 - PrintSetugoKaisi) * 15) * HyoBairitu / 2) - Char_size.Width)
                    Else
                        kugiriX1 = Int(PLeft + (22 * HyoBairitu) + (((SeqCnt2 - PrintSetugoKaisi) * 15) * HyoBairitu) - Char_size.Width)
                    End If
                    kugiriY1 = Int(InjiTop) - Math.Round(Char_size.Height / 2, 0)
                    g.DrawString(W, canselfont1, brush1, kugiriX1, kugiriY1)
                End If
            Next SeqCnt2
        End If

        '罫線
        If SmollPrint = 1 And KenkokuSetugoCount > 10 Then
            InjiTop = InjiTop + 1
            ppp(1) = PLeft
            ppp(2) = InjiTop
            ppp(3) = PLeft + 175
            ppp(4) = InjiTop
            g.DrawLine(Pen1, ppp(1), ppp(2), ppp(3), ppp(4))
        ElseIf SmollPrint = 1 And KenkokuSetugoCount <= 10 Then
            InjiTop = InjiTop + 1
            ppp(1) = PLeft
            ppp(2) = InjiTop
            ppp(3) = PLeft + 87.5
            ppp(4) = InjiTop
            g.DrawLine(Pen1, ppp(1), ppp(2), ppp(3), ppp(4))
        Else
            InjiTop = InjiTop + 3
            ppp(1) = PLeft
            ppp(2) = InjiTop
            ppp(3) = PLeft + 175
            ppp(4) = InjiTop
            g.DrawLine(Pen1, ppp(1), ppp(2), ppp(3), ppp(4))
        End If

        '（Ｘ５）B1
        If SmollPrint = 1 Then
            InjiTop = InjiTop + 1.5
        Else
            InjiTop = InjiTop + 3
        End If
        W = "B1"
        Char_size = g.MeasureString(W, canselfont1, 3000, strFormat2)
        If SmollPrint = 1 Then
            kugiriX1 = Int(PLeft + (3 * HyoBairitu / 2))
        Else
            kugiriX1 = Int(PLeft + (3 * HyoBairitu))
        End If
        kugiriY1 = Int(InjiTop) - Math.Round(Char_size.Height / 2, 0)
        g.DrawString(W, canselfont1, brush1, kugiriX1, kugiriY1)

        If KenkokuSetugoCount <> 0 Then
            For SeqCnt2 = 1 + PrintSetugoKaisi To KenkokuSetugoCount
                '列の表示（１）
                Mstr = KenkokuSetugo1(SeqCnt2, 15)
                If Mstr = "有" Then
                    W = Format(KenkokuSetugo1(SeqCnt2, 8), "0.00")
                    W = Space(10 - Len(W)) & W
                    Char_size = g.MeasureString(W, canselfont1, 3000, strFormat2)
                    If SmollPrint = 1 Then
                        kugiriX1 = Int(PLeft + (22 * HyoBairitu / 2) + (((SeqCnt2 - PrintSetugoKaisi) * 15) * HyoBairitu / 2) - Char_size.Width)
                    Else
                        kugiriX1 = Int(PLeft + (22 * HyoBairitu) + (((SeqCnt2 - PrintSetugoKaisi) * 15) * HyoBairitu) - Char_size.Width)
                    End If
                    kugiriY1 = Int(InjiTop) - Math.Round(Char_size.Height / 2, 0)
                    g.DrawString(W, canselfont1, brush1, kugiriX1, kugiriY1)
                End If
            Next SeqCnt2
        End If

        '罫線
        If SmollPrint = 1 And KenkokuSetugoCount > 10 Then
            InjiTop = InjiTop + 1
            ppp(1) = PLeft
            ppp(2) = InjiTop
            ppp(3) = PLeft + 175
            ppp(4) = InjiTop
            g.DrawLine(Pen1, ppp(1), ppp(2), ppp(3), ppp(4))
        ElseIf SmollPrint = 1 And KenkokuSetugoCount <= 10 Then
            InjiTop = InjiTop + 1
            ppp(1) = PLeft
            ppp(2) = InjiTop
            ppp(3) = PLeft + 87.5
            ppp(4) = InjiTop
            g.DrawLine(Pen1, ppp(1), ppp(2), ppp(3), ppp(4))
        Else
            InjiTop = InjiTop + 3
            ppp(1) = PLeft
            ppp(2) = InjiTop
            ppp(3) = PLeft + 175
            ppp(4) = InjiTop
            g.DrawLine(Pen1, ppp(1), ppp(2), ppp(3), ppp(4))
        End If

        '（Ｘ６）L1
        If SmollPrint = 1 Then
            InjiTop = InjiTop + 1.5
        Else
            InjiTop = InjiTop + 3
        End If
        W = "L1"
        Char_size = g.MeasureString(W, canselfont1, 3000, strFormat2)
        If SmollPrint = 1 Then
            kugiriX1 = Int(PLeft + (3 * HyoBairitu / 2))
        Else
            kugiriX1 = Int(PLeft + (3 * HyoBairitu))
        End If
        kugiriY1 = Int(InjiTop) - Math.Round(Char_size.Height / 2, 0)
        g.DrawString(W, canselfont1, brush1, kugiriX1, kugiriY1)

        If KenkokuSetugoCount <> 0 Then
            For SeqCnt2 = 1 + PrintSetugoKaisi To KenkokuSetugoCount
                '列の表示（１）
                Mstr = KenkokuSetugo1(SeqCnt2, 15)
                If Mstr = "有" Then
                    W = Format(KenkokuSetugo1(SeqCnt2, 9), "0.00")
                    W = Space(10 - Len(W)) & W
                    Char_size = g.MeasureString(W, canselfont1, 3000, strFormat2)
                    If SmollPrint = 1 Then
                        kugiriX1 = Int(PLeft + (22 * HyoBairitu / 2) + (((SeqCnt2 - PrintSetugoKaisi) * 15) * HyoBairitu / 2) - Char_size.Width)
                    Else
                        kugiriX1 = Int(PLeft + (22 * HyoBairitu) + (((SeqCnt2 - PrintSetugoKaisi) * 15) * HyoBairitu) - Char_size.Width)
                    End If
                    kugiriY1 = Int(InjiTop) - Math.Round(Char_size.Height / 2, 0)
                    g.DrawString(W, canselfont1, brush1, kugiriX1, kugiriY1)
                End If
            Next SeqCnt2
        End If

        '罫線
        If SmollPrint = 1 And KenkokuSetugoCount > 10 Then
            InjiTop = InjiTop + 1
            ppp(1) = PLeft
            ppp(2) = InjiTop
            ppp(3) = PLeft + 175
            ppp(4) = InjiTop
            g.DrawLine(Pen1, ppp(1), ppp(2), ppp(3), ppp(4))
        ElseIf SmollPrint = 1 And KenkokuSetugoCount <= 10 Then
            InjiTop = InjiTop + 1
            ppp(1) = PLeft
            ppp(2) = InjiTop
            ppp(3) = PLeft + 87.5
            ppp(4) = InjiTop
            g.DrawLine(Pen1, ppp(1), ppp(2), ppp(3), ppp(4))
        Else
            InjiTop = InjiTop + 3
            ppp(1) = PLeft
            ppp(2) = InjiTop
            ppp(3) = PLeft + 175
            ppp(4) = InjiTop
            g.DrawLine(Pen1, ppp(1), ppp(2), ppp(3), ppp(4))
        End If

        '（Ｘ７）N1　値
        If SmollPrint = 1 Then
            InjiTop = InjiTop + 1.5
        Else
            InjiTop = InjiTop + 3
        End If
        W = "N1　値"
        Char_size = g.MeasureString(W, canselfont1, 3000, strFormat2)
        If SmollPrint = 1 Then
            kugiriX1 = Int(PLeft + (3 * HyoBairitu / 2))
        Else
            kugiriX1 = Int(PLeft + (3 * HyoBairitu))
        End If
        kugiriY1 = Int(InjiTop) - Math.Round(Char_size.Height / 2, 0)
        g.DrawString(W, canselfont1, brush1, kugiriX1, kugiriY1)

        If KenkokuSetugoCount <> 0 Then
            For SeqCnt2 = 1 + PrintSetugoKaisi To KenkokuSetugoCount
                '列の表示（１）
                Mstr = KenkokuSetugo1(SeqCnt2, 15)
                If Mstr = "有" Then
                    W = Format(KenkokuSetugo1(SeqCnt2, 10), "0.00")
                    W = Space(10 - Len(W)) & W
                    Char_size = g.MeasureString(W, canselfont1, 3000, strFormat2)
                    If SmollPrint = 1 Then
                        kugiriX1 = Int(PLeft + (22 * HyoBairitu / 2) + (((SeqCnt2 - PrintSetugoKaisi) * 15) * HyoBairitu / 2) - Char_size.Width)
                    Else
                        kugiriX1 = Int(PLeft + (22 * HyoBairitu) + (((SeqCnt2 - PrintSetugoKaisi) * 15) * HyoBairitu) - Char_size.Width)
                    End If
                    kugiriY1 = Int(InjiTop) - Math.Round(Char_size.Height / 2, 0)
                    g.DrawString(W, canselfont1, brush1, kugiriX1, kugiriY1)
                End If
            Next SeqCnt2
        End If

        '罫線
        If SmollPrint = 1 And KenkokuSetugoCount > 10 Then
            InjiTop = InjiTop + 1
            ppp(1) = PLeft
            ppp(2) = InjiTop
            ppp(3) = PLeft + 175
            ppp(4) = InjiTop
            g.DrawLine(Pen1, ppp(1), ppp(2), ppp(3), ppp(4))
        ElseIf SmollPrint = 1 And KenkokuSetugoCount <= 10 Then
            InjiTop = InjiTop + 1
            ppp(1) = PLeft
            ppp(2) = InjiTop
            ppp(3) = PLeft + 87.5
            ppp(4) = InjiTop
            g.DrawLine(Pen1, ppp(1), ppp(2), ppp(3), ppp(4))
        Else
            InjiTop = InjiTop + 3
            ppp(1) = PLeft
            ppp(2) = InjiTop
            ppp(3) = PLeft + 175
            ppp(4) = InjiTop
            g.DrawLine(Pen1, ppp(1), ppp(2), ppp(3), ppp(4))
        End If

        '（Ｘ８）N1 + N2
        If SmollPrint = 1 Then
            InjiTop = InjiTop + 1.5
        Else
            InjiTop = InjiTop + 3
        End If
        W = "N1 + N2"
        Char_size = g.MeasureString(W, canselfont1, 3000, strFormat2)
        If SmollPrint = 1 Then
            kugiriX1 = Int(PLeft + (3 * HyoBairitu / 2))
        Else
            kugiriX1 = Int(PLeft + (3 * HyoBairitu))
        End If
        kugiriY1 = Int(InjiTop) - Math.Round(Char_size.Height / 2, 0)
        g.DrawString(W, canselfont1, brush1, kugiriX1, kugiriY1)

        If KenkokuSetugoCount <> 0 Then
            For SeqCnt2 = 1 + PrintSetugoKaisi To KenkokuSetugoCount
                '列の表示（１）
                Mstr = KenkokuSetugo1(SeqCnt2, 15)
                If Mstr = "有" Then
                    W = Format(KenkokuSetugo1(SeqCnt2, 11), "0.00")
                    W = Space(10 - Len(W)) & W
                    Char_size = g.MeasureString(W, canselfont1, 3000, strFormat2)
                    If SmollPrint = 1 Then
                        kugiriX1 = Int(PLeft + (22 * HyoBairitu / 2) + (((SeqCnt2 - PrintSetugoKaisi) * 15) * HyoBairitu / 2) - Char_size.Width)
                    Else
                        kugiriX1 = Int(PLeft + (22 * HyoBairitu) + (((SeqCnt2 - PrintSetugoKaisi) * 15) * HyoBairitu) - Char_size.Width)
                    End If
                    kugiriY1 = Int(InjiTop) - Math.Round(Char_size.Height / 2, 0)
                    g.DrawString(W, canselfont1, brush1, kugiriX1, kugiriY1)
                End If
            Next SeqCnt2
        End If
        ' When TasetuTiku is 2, two extra rows, L 積雪 and Σ N, are inserted before the
        ' joint-capacity row. Their spacing is 1.25 units at half scale and 2.5 at full size, and
        ' they keep fractional positions instead of truncating.
        If TasetuTiku = 2 Then

            '罫線
            If SmollPrint = 1 And KenkokuSetugoCount > 10 Then
                InjiTop = InjiTop + 1.25
                ppp(1) = PLeft
                ppp(2) = InjiTop
                ppp(3) = PLeft + 175
                ppp(4) = InjiTop
                g.DrawLine(Pen1, ppp(1), ppp(2), ppp(3), ppp(4))
            ElseIf SmollPrint = 1 And KenkokuSetugoCount <= 10 Then
                InjiTop = InjiTop + 1.25
                ppp(1) = PLeft
                ppp(2) = InjiTop
                ppp(3) = PLeft + 87.5
                ppp(4) = InjiTop
                g.DrawLine(Pen1, ppp(1), ppp(2), ppp(3), ppp(4))
            Else
                InjiTop = InjiTop + 2.5
                ppp(1) = PLeft
                ppp(2) = InjiTop
                ppp(3) = PLeft + 175
                ppp(4) = InjiTop
                g.DrawLine(Pen1, ppp(1), ppp(2), ppp(3), ppp(4))
            End If

            If SmollPrint = 1 Then
                InjiTop = InjiTop + 1.25
            Else
                InjiTop = InjiTop + 2.5
            End If
            W = "L 積雪"
            Char_size = g.MeasureString(W, canselfont1, 5000, strFormat2)
            If SmollPrint = 1 Then
                kugiriX1 = PLeft + (3 * HyoBairitu / 2)
            Else
                kugiriX1 = PLeft + (3 * HyoBairitu)
            End If
            kugiriY1 = InjiTop - (Char_size.Height / 2)
            g.DrawString(W, canselfont1, Brushes.Black, kugiriX1, kugiriY1)

            If KenkokuSetugoCount <> 0 Then
                For SeqCnt2 = 1 + PrintSetugoKaisi To KenkokuSetugoCount
                    '列の表示（１）
                    If KenkokuSetugo1(SeqCnt2, 15) = "有" Then

                        ' Field 21 is shown with a leading minus sign added to its two-decimal
                        ' text before the padding.
                        W = "-" & Format(KenkokuSetugo1(SeqCnt2, 21), "0.00")
                        W = Space(10 - Len(W)) & W
                        Char_size = g.MeasureString(W, canselfont1, 3000, strFormat2)
                        If SmollPrint = 1 Then
                            kugiriX1 = PLeft + (22 * HyoBairitu / 2) + (((SeqCnt2 - PrintSetugoKaisi) * 15) * HyoBairitu / 2) - Char_size.Width
                        Else
                            kugiriX1 = PLeft + (22 * HyoBairitu) + (((SeqCnt2 - PrintSetugoKaisi) * 15) * HyoBairitu) - Char_size.Width
                        End If
                        kugiriY1 = InjiTop - (Char_size.Height / 2)
                        g.DrawString(W, canselfont1, brush1, kugiriX1, kugiriY1)
                    End If

                Next SeqCnt2
            End If

            '罫線
            If SmollPrint = 1 And KenkokuSetugoCount > 10 Then
                InjiTop = InjiTop + 1.25
                ppp(1) = PLeft
                ppp(2) = InjiTop
                ppp(3) = PLeft + 175
                ppp(4) = InjiTop
                g.DrawLine(Pen1, ppp(1), ppp(2), ppp(3), ppp(4))
            ElseIf SmollPrint = 1 And KenkokuSetugoCount <= 10 Then
                InjiTop = InjiTop + 1.25
                ppp(1) = PLeft
                ppp(2) = InjiTop
                ppp(3) = PLeft + 87.5
                ppp(4) = InjiTop
                g.DrawLine(Pen1, ppp(1), ppp(2), ppp(3), ppp(4))
            Else
                InjiTop = InjiTop + 2.5
                ppp(1) = PLeft
                ppp(2) = InjiTop
                ppp(3) = PLeft + 175
                ppp(4) = InjiTop
                g.DrawLine(Pen1, ppp(1), ppp(2), ppp(3), ppp(4))
            End If

            If SmollPrint = 1 Then
                InjiTop = InjiTop + 1.25
            Else
                InjiTop = InjiTop + 2.5
            End If
            W = "Σ N"
            Char_size = g.MeasureString(W, canselfont1, 5000, strFormat2)
            If SmollPrint = 1 Then
                kugiriX1 = PLeft + (3 * HyoBairitu / 2)
            Else
                kugiriX1 = PLeft + (3 * HyoBairitu)
            End If
            kugiriY1 = InjiTop - (Char_size.Height / 2)
            g.DrawString(W, canselfont1, Brushes.Black, kugiriX1, kugiriY1)

            If KenkokuSetugoCount <> 0 Then
                For SeqCnt2 = 1 + PrintSetugoKaisi To KenkokuSetugoCount
                    '列の表示（１）
                    If KenkokuSetugo1(SeqCnt2, 15) = "有" Then
                        ' Field 22 is shown right-aligned like the other numeric rows.
                        W = Format(KenkokuSetugo1(SeqCnt2, 22), "0.00")
                        W = Space(10 - Len(W)) & W
                        Char_size = g.MeasureString(W, canselfont1, 3000, strFormat2)
                        If SmollPrint = 1 Then
                            kugiriX1 = PLeft + (22 * HyoBairitu / 2) + (((SeqCnt2 - PrintSetugoKaisi) * 15) * HyoBairitu / 2) - Char_size.Width
                        Else
                            kugiriX1 = PLeft + (22 * HyoBairitu) + (((SeqCnt2 - PrintSetugoKaisi) * 15) * HyoBairitu) - Char_size.Width
                        End If
                        kugiriY1 = InjiTop - (Char_size.Height / 2)
                        g.DrawString(W, canselfont1, brush1, kugiriX1, kugiriY1)
                    End If
                Next SeqCnt2
            End If
        End If

        '罫線
        If SmollPrint = 1 And KenkokuSetugoCount > 10 Then
            InjiTop = InjiTop + 1
            ppp(1) = PLeft
            ppp(2) = InjiTop
            ppp(3) = PLeft + 175
            ppp(4) = InjiTop
            g.DrawLine(Pen1, ppp(1), ppp(2), ppp(3), ppp(4))
        ElseIf SmollPrint = 1 And KenkokuSetugoCount <= 10 Then
            InjiTop = InjiTop + 1
            ppp(1) = PLeft
            ppp(2) = InjiTop
            ppp(3) = PLeft + 87.5
            ppp(4) = InjiTop
            g.DrawLine(Pen1, ppp(1), ppp(2), ppp(3), ppp(4))
        Else
            InjiTop = InjiTop + 3
            ppp(1) = PLeft
            ppp(2) = InjiTop
            ppp(3) = PLeft + 175
            ppp(4) = InjiTop
            g.DrawLine(Pen1, ppp(1), ppp(2), ppp(3), ppp(4))
        End If

        '（Ｘ９）接合耐力　(kN)
        If SmollPrint = 1 Then
            InjiTop = InjiTop + 1.5
        Else
            InjiTop = InjiTop + 3
        End If
        W = "接合耐力 (kN)"
        Char_size = g.MeasureString(W, canselfont1, 3000, strFormat2)
        If SmollPrint = 1 Then
            kugiriX1 = Int(PLeft + (3 * HyoBairitu / 2))
        Else
            kugiriX1 = Int(PLeft + (3 * HyoBairitu))
        End If
        kugiriY1 = Int(InjiTop) - Math.Round(Char_size.Height / 2, 0)
        g.DrawString(W, canselfont1, brush1, kugiriX1, kugiriY1)

        If KenkokuSetugoCount <> 0 Then
            For SeqCnt2 = 1 + PrintSetugoKaisi To KenkokuSetugoCount
                '列の表示（１）
                Mstr = KenkokuSetugo1(SeqCnt2, 15)
                If Mstr = "有" Then
                    ' With Check接合 off, every entry's capacity is printed. With it on, only
                    ' entries whose field 28 or 29 equals 1 show a capacity; the other columns
                    ' stay blank.
                    If Check接合.Checked = False Or (Check接合.Checked = True And (KenkokuSetugo1(SeqCnt2, 28) = 1 Or KenkokuSetugo1(SeqCnt2, 29) = 1)) Then
                        ' The asterisk is measured and then removed before drawing, so the number
                        ' ends one asterisk-width short of the usual anchor. For example, "12.3*"
                        ' sets x, then "12.3" is drawn at that same x.
                        W = Format(KenkokuSetugo1(SeqCnt2, 12), "0.0") & "*"
                        W = Space(10 - Len(W)) & W
                        Char_size = g.MeasureString(W, canselfont1, 3000, strFormat2)
                        If SmollPrint = 1 Then
                            kugiriX1 = Int(PLeft + (22 * HyoBairitu / 2) + (((SeqCnt2 - PrintSetugoKaisi) * 15) * HyoBairitu / 2) - Char_size.Width)
                        Else
                            kugiriX1 = Int(PLeft + (22 * HyoBairitu) + (((SeqCnt2 - PrintSetugoKaisi) * 15) * HyoBairitu) - Char_size.Width)
                        End If
                        kugiriY1 = Int(InjiTop) - Math.Round(Char_size.Height / 2, 0)
                        W = Microsoft.VisualBasic.Left(W, Len(W) - 1)
                        g.DrawString(W, canselfont1, brush1, kugiriX1, kugiriY1)
                    Else
                        W = ""
                    End If

                End If
            Next SeqCnt2
        End If

        '罫線
        If SmollPrint = 1 And KenkokuSetugoCount > 10 Then
            InjiTop = InjiTop + 1
            ppp(1) = PLeft
            ppp(2) = InjiTop
            ppp(3) = PLeft + 175
            ppp(4) = InjiTop
            g.DrawLine(Pen1, ppp(1), ppp(2), ppp(3), ppp(4))
        ElseIf SmollPrint = 1 And KenkokuSetugoCount <= 10 Then
            InjiTop = InjiTop + 1
            ppp(1) = PLeft
            ppp(2) = InjiTop
            ppp(3) = PLeft + 87.5
            ppp(4) = InjiTop
            g.DrawLine(Pen1, ppp(1), ppp(2), ppp(3), ppp(4))
        Else
            InjiTop = InjiTop + 3
            ppp(1) = PLeft
            ppp(2) = InjiTop
            ppp(3) = PLeft + 175
            ppp(4) = InjiTop
            g.DrawLine(Pen1, ppp(1), ppp(2), ppp(3), ppp(4))
        End If

        '（Ｘ１０）金物　符号
        If SmollPrint = 1 Then
            InjiTop = InjiTop + 1.5
        Else
            InjiTop = InjiTop + 3
        End If
        ' KanaKanriCHK only changes this row's label text; the cell values below do not depend on
        ' it.
        If KanaKanriCHK = True Then
            W = "告示　表三"
        Else
            W = "金物　符号"
        End If
        Char_size = g.MeasureString(W, canselfont1, 3000, strFormat2)
        If SmollPrint = 1 Then
            kugiriX1 = Int(PLeft + (3 * HyoBairitu / 2))
        Else
            kugiriX1 = Int(PLeft + (3 * HyoBairitu))
        End If
        kugiriY1 = Int(InjiTop) - Math.Round(Char_size.Height / 2, 0)
        g.DrawString(W, canselfont1, brush1, kugiriX1, kugiriY1)

        If KenkokuSetugoCount <> 0 Then
            For SeqCnt2 = 1 + PrintSetugoKaisi To KenkokuSetugoCount
                '列の表示（１）
                Mstr = KenkokuSetugo1(SeqCnt2, 15)
                If Mstr = "有" Then
                    ' With Check接合 on, fields 28 and 29 are tested in order: both 0 gives "●",
                    ' either 1 gives the code in field 13, either 2 gives "Ⅱ", either 3 gives "Ⅲ",
                    ' and anything else gives "Ⅳ". Because the first match wins, 28 = 1 with 29 =
                    ' 2 prints the field 13 code.
                    If Check接合.Checked = True Then
                        If KenkokuSetugo1(SeqCnt2, 28) = 0 And KenkokuSetugo1(SeqCnt2, 29) = 0 Then
                            W = "●"
                        ElseIf KenkokuSetugo1(SeqCnt2, 28) = 1 Or KenkokuSetugo1(SeqCnt2, 29) = 1 Then
                            W = KenkokuSetugo1(SeqCnt2, 13)
                        ElseIf KenkokuSetugo1(SeqCnt2, 28) = 2 Or KenkokuSetugo1(SeqCnt2, 29) = 2 Then
                            W = "Ⅱ"
                        ElseIf KenkokuSetugo1(SeqCnt2, 28) = 3 Or KenkokuSetugo1(SeqCnt2, 29) = 3 Then
                            W = "Ⅲ"
                        Else
                            W = "Ⅳ"
                        End If
                    Else
                        ' With Check接合 off, the hardware code in field 13 is printed as stored.
                        W = KenkokuSetugo1(SeqCnt2, 13)
                    End If
                    W = Space(10 - Len(W)) & W
                    Char_size = g.MeasureString(W, canselfont1, 3000, strFormat2)
                    If SmollPrint = 1 Then
                        kugiriX1 = Int(PLeft + (22 * HyoBairitu / 2) + (((SeqCnt2 - PrintSetugoKaisi) * 15) * HyoBairitu / 2) - Char_size.Width)
                    Else
                        kugiriX1 = Int(PLeft + (22 * HyoBairitu) + (((SeqCnt2 - PrintSetugoKaisi) * 15) * HyoBairitu) - Char_size.Width)
                    End If
                    kugiriY1 = Int(InjiTop) - Math.Round(Char_size.Height / 2, 0)
                    g.DrawString(W, canselfont1, brush1, kugiriX1, kugiriY1)
                End If
            Next SeqCnt2
        End If

        '罫線
        If SmollPrint = 1 And KenkokuSetugoCount > 10 Then
            InjiTop = InjiTop + 1
            ppp(1) = PLeft
            ppp(2) = InjiTop
            ppp(3) = PLeft + 175
            ppp(4) = InjiTop
            g.DrawLine(Pen1, ppp(1), ppp(2), ppp(3), ppp(4))
        ElseIf SmollPrint = 1 And KenkokuSetugoCount <= 10 Then
            InjiTop = InjiTop + 1
            ppp(1) = PLeft
            ppp(2) = InjiTop
            ppp(3) = PLeft + 87.5
            ppp(4) = InjiTop
            g.DrawLine(Pen1, ppp(1), ppp(2), ppp(3), ppp(4))
        Else
            InjiTop = InjiTop + 3
            ppp(1) = PLeft
            ppp(2) = InjiTop
            ppp(3) = PLeft + 175
            ppp(4) = InjiTop
            g.DrawLine(Pen1, ppp(1), ppp(2), ppp(3), ppp(4))
        End If

        '（Ｘ１１）柱ズレ補正
        If SmollPrint = 1 Then
            InjiTop = InjiTop + 1.5
        Else
            InjiTop = InjiTop + 3
        End If
        W = "柱ズレ補正"
        Char_size = g.MeasureString(W, canselfont1, 3000, strFormat2)
        If SmollPrint = 1 Then
            kugiriX1 = Int(PLeft + (3 * HyoBairitu / 2))
        Else
            kugiriX1 = Int(PLeft + (3 * HyoBairitu))
        End If
        kugiriY1 = Int(InjiTop) - Math.Round(Char_size.Height / 2, 0)
        g.DrawString(W, canselfont1, brush1, kugiriX1, kugiriY1)

        If KenkokuSetugoCount <> 0 Then
            For SeqCnt2 = 1 + PrintSetugoKaisi To KenkokuSetugoCount
                '列の表示（１）
                Mstr = KenkokuSetugo1(SeqCnt2, 15)
                If Mstr = "有" Then
                    ' Field 14 is printed as stored text, padded to 10 characters like the numeric
                    ' rows.
                    W = KenkokuSetugo1(SeqCnt2, 14)
                    W = Space(10 - Len(W)) & W
                    Char_size = g.MeasureString(W, canselfont1, 3000, strFormat2)
                    If SmollPrint = 1 Then
                        kugiriX1 = Int(PLeft + (22 * HyoBairitu / 2) + (((SeqCnt2 - PrintSetugoKaisi) * 15) * HyoBairitu / 2) - Char_size.Width)
                    Else
                        kugiriX1 = Int(PLeft + (22 * HyoBairitu) + (((SeqCnt2 - PrintSetugoKaisi) * 15) * HyoBairitu) - Char_size.Width)
                    End If
                    kugiriY1 = Int(InjiTop) - Math.Round(Char_size.Height / 2, 0)
                    g.DrawString(W, canselfont1, brush1, kugiriX1, kugiriY1)
                End If
            Next SeqCnt2
        End If

        '罫線
        If SmollPrint = 1 And KenkokuSetugoCount > 10 Then
            ' After the last rule, the vertical borders are drawn from InjiWW1 down to InjiTop:
            ' first the right edge, then the line closing the label column at 25H (12.5H at half
            ' scale).
            InjiTop = InjiTop + 1
            ppp(1) = PLeft
            ppp(2) = InjiTop
            ppp(3) = PLeft + 175
            ppp(4) = InjiTop
            g.DrawLine(Pen1, ppp(1), ppp(2), ppp(3), ppp(4))
            ppp(1) = PLeft + 175
            ppp(2) = InjiWW1
            ppp(3) = PLeft + 175
            ppp(4) = InjiTop
            g.DrawLine(Pen1, ppp(1), ppp(2), ppp(3), ppp(4))
            ppp(1) = PLeft + (25 * HyoBairitu / 2)
            ppp(2) = InjiWW1
            ppp(3) = PLeft + (25 * HyoBairitu / 2)
            ppp(4) = InjiTop
            g.DrawLine(Pen1, ppp(1), ppp(2), ppp(3), ppp(4))

            ' TateLine column separators are drawn at 15H steps, or 7.5H at half scale. Their
            ' count comes from TateLine, not KenkokuSetugoCount, so the caller must keep the two
            ' consistent.
            For SeqCnt2 = 1 To TateLine
                ppp(1) = PLeft + (25 * HyoBairitu / 2) + (SeqCnt2 * 15 * HyoBairitu / 2)
                ppp(2) = InjiWW1
                ppp(3) = PLeft + (25 * HyoBairitu / 2) + (SeqCnt2 * 15 * HyoBairitu / 2)
                ppp(4) = InjiTop
                g.DrawLine(Pen1, ppp(1), ppp(2), ppp(3), ppp(4))
            Next
        ElseIf SmollPrint = 1 And KenkokuSetugoCount <= 10 Then
            InjiTop = InjiTop + 1
            ppp(1) = PLeft
            ppp(2) = InjiTop
            ppp(3) = PLeft + 87.5
            ppp(4) = InjiTop
            g.DrawLine(Pen1, ppp(1), ppp(2), ppp(3), ppp(4))
            ppp(1) = PLeft + 87.5
            ppp(2) = InjiWW1
            ppp(3) = PLeft + 87.5
            ppp(4) = InjiTop
            g.DrawLine(Pen1, ppp(1), ppp(2), ppp(3), ppp(4))
            ppp(1) = PLeft + (25 * HyoBairitu / 2)
            ppp(2) = InjiWW1
            ppp(3) = PLeft + (25 * HyoBairitu / 2)
            ppp(4) = InjiTop
            g.DrawLine(Pen1, ppp(1), ppp(2), ppp(3), ppp(4))

            For SeqCnt2 = 1 To TateLine
                ppp(1) = PLeft + (25 * HyoBairitu / 2) + (SeqCnt2 * 15 * HyoBairitu / 2)
                ppp(2) = InjiWW1
                ppp(3) = PLeft + (25 * HyoBairitu / 2) + (SeqCnt2 * 15 * HyoBairitu / 2)
                ppp(4) = InjiTop
                g.DrawLine(Pen1, ppp(1), ppp(2), ppp(3), ppp(4))
            Next
        Else
            InjiTop = InjiTop + 3
            ppp(1) = PLeft
            ppp(2) = InjiTop
            ppp(3) = PLeft + 175
            ppp(4) = InjiTop
            g.DrawLine(Pen1, ppp(1), ppp(2), ppp(3), ppp(4))
            ppp(1) = PLeft + 175
            ppp(2) = InjiWW1
            ppp(3) = PLeft + 175
            ppp(4) = InjiTop
            g.DrawLine(Pen1, ppp(1), ppp(2), ppp(3), ppp(4))
            ppp(1) = PLeft + (25 * HyoBairitu)
            ppp(2) = InjiWW1
            ppp(3) = PLeft + (25 * HyoBairitu)
            ppp(4) = InjiTop
            g.DrawLine(Pen1, ppp(1), ppp(2), ppp(3), ppp(4))
            For SeqCnt2 = 1 To TateLine
                ' The full-size separators are truncated with Int to match the truncated text
                ' positions of the rows above.
                ppp(1) = Int(PLeft + (25 * HyoBairitu) + (SeqCnt2 * 15 * HyoBairitu))
                ppp(2) = Int(InjiWW1)
                ppp(3) = Int(PLeft + (25 * HyoBairitu) + (SeqCnt2 * 15 * HyoBairitu))
                ppp(4) = Int(InjiTop)
                g.DrawLine(Pen1, ppp(1), ppp(2), ppp(3), ppp(4))
            Next
        End If

        ' The left border is drawn last and is shared by all three layouts.
        ppp(1) = PLeft
        ppp(2) = InjiWW1
        ppp(3) = PLeft
        ppp(4) = InjiTop
        g.DrawLine(Pen1, ppp(1), ppp(2), ppp(3), ppp(4))
        ' When the joint-specification mode is on, a legend explaining "Ⅱ・Ⅲ・Ⅳ" and "●" is printed
        ' one step below the table. It is placed 3 units from PLeft without scaling, and it
        ' advances InjiTop once more.
        If Check接合.Checked = True Then   '2016/1/9

            If SmollPrint = 1 Then
                InjiTop = InjiTop + 1.5
            Else
                InjiTop = InjiTop + 3
            End If
            W = "Ⅱ・Ⅲ・Ⅳ：接合部仕様　　　●：接合部仕様不明"
            Char_size = g.MeasureString(W, canselfont1, 3000, strFormat2)
            kugiriX1 = PLeft + 3
            kugiriY1 = InjiTop - (Char_size.Height / 2)
            g.DrawString(W, canselfont1, brush1, kugiriX1, kugiriY1)
        End If

        ' The pen, brush, current font and string format are released here. The earlier font
        ' object was already disposed before it was replaced.
        Pen1.Dispose()
        brush1.Dispose()
        canselfont1.Dispose()
        strFormat2.Dispose()
    End Sub


End Class
