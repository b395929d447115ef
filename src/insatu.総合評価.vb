' Draws the overall-evaluation part of a printed report onto a supplied Graphics surface, as one
' step of a form that assembles the printed pages. A check at the top sets PTypeChk, either from a
' work file together with a running helper process or from stored settings. That check runs only
' while PTypeChk is not already 1. Drawing then moves down the page: a header band, three
' foundation tables (ground, terrain and foundation type), and a table of superstructure scores
' per floor with a legend. InjiTop is a shared vertical cursor that each row advances, and InjiWW1
' holds the current table's top so its vertical rules can be drawn once the bottom is known. Gates
' placed between rows compare PTypeChk and several PrintkakuninChk fields and can end the method
' partway, leaving only the rows already drawn.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws into g using class-level layout state (PLeft, PTop, InsatuFont, HokokusyoBango,
    ''' Kaidate, Kouzoutai) and values read from maincad controls. It writes InjiTop, InjiWW1, W and
    ''' text_moji, which other code in the class may read later, and it can change PTypeChk, which
    ''' decides how much is drawn on this and later calls. Every x position is an offset from PLeft
    ''' within a 180-unit-wide table. Every y position is derived from InjiTop, so the order of the
    ''' blocks below is the order on the page.
    ''' </summary>
    Private Sub 総合評価(ByVal g As Graphics)
        '総合評価

        '罫線を書くための黒ペンを作成する
        Dim blackPen As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        '黒いブラシを作成する
        Dim blackBrush As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        ' FontP12 is rebuilt several times: 12 pt for the plain header, 16 pt for the shaded
        ' title, 10.5 pt for section headings, SizeP (9) for table bodies, and SizeP - 1.5 (also
        ' 9) after SizeP becomes 10.5 for the superstructure block.
        Dim FontP12 As Font
        Dim SizeP As Single
        SizeP = 9
        FontP12 = New Font(InsatuFont, SizeP, FontStyle.Regular)
        '文字の出力位置
        Dim posB, posA As Single
        ' sz holds the size of the string measured most recently. The wrapped-note loops reuse the
        ' height of the mark measured just before them instead of measuring each note line.
        Dim sz As SizeF
        Dim i As Integer
        '文字列を正確に計測するためのオブジェクト
        Dim sf As New StringFormat
        ' Only indices 1 to 4 are used, as x, y, width and height of the shaded title band; index
        ' 0 stays unused.
        Dim FillRecPt(4) As Single


        ' Filechk and Dateought receive the first and third lines of the work file read in the
        ' first branch below.
        Dim Filechk As String
        Dim Dateought As Date
        '****************************************************
        '** プログラムのプロテクト *******************************
        '****************************************************
        On Error GoTo Err_execute6

        ' A value of 1 left by an earlier call skips the whole check and the Close below. The
        ' per-row gates then limit the output to what the PrintkakuninChk fields allow. Any other
        ' value repeats the check on every call.
        If PTypeChk = 1 Then
            GoTo PTypeChkLast
        End If

        ' If either of the two helper executables is found in the startup folder, the work file
        ' and process check decide PTypeChk. Only when neither file is there is the registry-based
        ' branch used.
        If Dir(Application.StartupPath & "\" & "Ta5HspCk2.exe", FileAttribute.Normal) <> "" Or Dir(Application.StartupPath & "\" & "Ta5HspCk1.exe", FileAttribute.Normal) <> "" Then
            ' With the helper present but no work file in TempPath, the check fails outright.
            If Dir(TempPath & "Ta5work.DAT", FileAttribute.Normal) = "" Then
                PTypeChk = 1
            Else
                ' The work file must have at least three lines: a label, a value stored in USBID,
                ' and a date. A short file raises an error, and execution goes to Err_execute6.
                fileNO = FreeFile()
                '   ファイルのデータを読み込む
                FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                Filechk = LineInput(fileNO)
                USBID = LineInput(fileNO)
                Dateought = LineInput(fileNO)
                FileClose(fileNO)
                ' The label chooses which helper process must be running and which accepted value
                ' PTypeChk receives. A label matching neither branch sets PTypeChk to 1.
                If Filechk = "一般耐震診断" Then
                    'システム起動中チェック
                    Dim ps() As Process
                    Dim p As Process
                    Dim hitcnt As Integer = 0
                    '起動中のすべてのプロセスを取得
                    ps = Process.GetProcesses()
                    ' The first process whose name matches decides the result, and Exit For stops
                    ' the scan there. DateDiff("d") counts calendar-day boundaries between Datechk
                    ' and the file's date. The absolute value must be below 1, so both dates must
                    ' fall on the same day. For example, the 3rd and the 3rd give 0 and pass,
                    ' while the 3rd and the 4th give 1 and set PTypeChk to 1.
                    For Each p In ps
                        If p.ProcessName = "Ta5HspCk1" Then
                            hitcnt = 1
                            If Math.Abs(DateDiff("d", Datechk, Dateought)) < 1 Then
                                PTypeChk = 859746220
                                Exit For
                            Else
                                PTypeChk = 1
                                Exit For
                            End If
                        End If
                    Next
                    '起動していない場合
                    If hitcnt = 0 Then
                        PTypeChk = 1
                    End If
                ElseIf Filechk = "精密耐震診断" Then
                    'システム起動中チェック
                    Dim ps() As Process
                    Dim p As Process
                    Dim hitcnt As Integer = 0
                    '起動中のすべてのプロセスを取得
                    ps = Process.GetProcesses()
                    For Each p In ps
                        If p.ProcessName = "Ta5HspCk2" Then
                            hitcnt = 1
                            If Math.Abs(DateDiff("d", Datechk, Dateought)) < 1 Then
                                PTypeChk = 859746225
                                Exit For
                            Else
                                PTypeChk = 1
                                Exit For
                            End If
                        End If
                    Next
                    '起動していない場合
                    If hitcnt = 0 Then
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            End If
        Else
            ' In the branch without the helper files, a Base64 value is read from the application
            ' settings under the keys held in RG1REED, RG2REED and RG3REED. It is turned back into
            ' UTF-8 text before it is used.
            PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
            If PASSWORD1 = "" Then
                Close()
            End If
            '複合化する
            Dim bytes As Byte() = Convert.FromBase64String(PASSWORD1)
            PASSWORD1 = System.Text.Encoding.UTF8.GetString(bytes)

            'PASSWORD3情報取得
            PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")

            If PASSWORD3 = "" Then

            Else
                '複合化する
                Dim bytes2 As Byte() = Convert.FromBase64String(PASSWORD3)
                PASSWORD3 = System.Text.Encoding.UTF8.GetString(bytes2)

            End If
            'タイムスタンプ取得
            Time_PASSWORD(0) = ""
            Dim pwd As String
            pwd = GetSetting("MineLix", "Settei", "Ktsc01")
            If Len(pwd) = 4 Then
                Time_PASSWORD(0) = Mid(pwd, TegWbb, TegWbb)
            End If
            pwd = GetSetting("MineLix", "Settei", "Ktsc02")
            If Len(pwd) = 4 Then
                Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(pwd, TegWbb, TegWbb)
            End If
            pwd = GetSetting("MineLix", "Settei", "Ktsc03")
            If Len(pwd) = 4 Then
                Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(pwd, TegWbb, TegWbb)
            End If
            pwd = GetSetting("MineLix", "Settei", "Ktsc04")
            If Len(pwd) = 4 Then
                Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(pwd, TegWbb, TegWbb)
            End If
            ' Time_PASSWORD(3) is assembled the same way from the values ProNo01 to ProNo04 under
            ' the current-user registry subkey named by abkTaPw. When the subkey is missing it
            ' stays empty. A missing value comes back as Nothing, Len gives 0, and that value is
            ' skipped.
            Time_PASSWORD(3) = ""
            '**
            '** タイムスタンプ取得
            '**
            Dim reg As Microsoft.Win32.RegistryKey
            reg = Microsoft.Win32.Registry.CurrentUser
            reg = reg.OpenSubKey(abkTaPw)
            If reg Is Nothing Then

            Else

                pwd = reg.GetValue("ProNo01")
                If Len(pwd) = 4 Then
                    Time_PASSWORD(3) = Mid(pwd, TegWbb, TegWbb)
                End If
                pwd = reg.GetValue("ProNo02")
                If Len(pwd) = 4 Then
                    Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(pwd, TegWbb, TegWbb)
                End If
                pwd = reg.GetValue("ProNo03")
                If Len(pwd) = 4 Then
                    Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(pwd, TegWbb, TegWbb)
                End If
                pwd = reg.GetValue("ProNo04")
                If Len(pwd) = 4 Then
                    Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(pwd, TegWbb, TegWbb)
                End If
            End If
            ' PTypeChk is set to 1 before PasswordCHK10 runs, so it stays 1 unless that routine
            ' assigns something else. When PASSWORD1 is empty, the routine is not called and the
            ' check fails.
            PTypeChk = 1
            If PASSWORD1 = "" Then
                'nop
            Else
                PasswordCHK10()
            End If
        End If

        ' On a failed check the form's Close is called. This call still goes on to PTypeChkLast
        ' and draws the header band, and the gates below then decide whether any table rows
        ' follow.
        If PTypeChk = 1 Then
            Close()
        End If

PTypeChkLast:

        '************************************************
        'プリントの印刷
        '************************************************
        If HokokusyoBango = 2 Then
            blackPen.Width = 0.3
            InjiTop = PTop
            InjiWW1 = InjiTop
            g.DrawLine(blackPen, PLeft, InjiTop, PLeft + 180, InjiTop)

            FontP12 = New Font(InsatuFont, 12, FontStyle.Regular)
            W = "□　総合評価　□"
            sz = g.MeasureString(W, FontP12, 5000, sf)
            posB = PLeft + 5
            ' Adding 5 (half of the 10-unit band) and subtracting half the text height centres the
            ' text vertically in the band. For example, a height of 4.2 gives posA = InjiTop +
            ' 2.9.
            posA = InjiTop + 5 - sz.Height / 2
            g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)

            FontP12 = New Font(InsatuFont, SizeP, FontStyle.Regular)

            W = "市町村名"
            sz = g.MeasureString(W, FontP12, 5000, sf)
            ' 116.5 is the midpoint of the cell between the dividers at 110 and 123 drawn below,
            ' so subtracting half the width centres the label in that cell. Likewise, 151.5 is the
            ' midpoint of 145 to 158.
            posB = PLeft + 116.5 - sz.Width / 2
            posA = InjiTop + 5 - sz.Height / 2
            g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)

            W = EhimeSyosiki(454)
            sz = g.MeasureString(W, FontP12, 5000, sf)
            ' The field values are left-aligned 2 units after the dividers at 123 and 158 rather
            ' than centred, so longer values extend to the right inside their cell.
            posB = PLeft + 125
            posA = InjiTop + 5 - sz.Height / 2
            g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)

            W = "受付番号"
            sz = g.MeasureString(W, FontP12, 5000, sf)
            posB = PLeft + 151.5 - sz.Width / 2
            posA = InjiTop + 5 - sz.Height / 2
            g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)

            W = EhimeSyosiki(455)
            sz = g.MeasureString(W, FontP12, 5000, sf)
            posB = PLeft + 160
            posA = InjiTop + 5 - sz.Height / 2
            g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)

            ' The bottom rule is drawn with the 0.3 pen before the width drops to 0.1, which makes
            ' the outer rules heavier than the cell dividers. The dividers reach back up the 10
            ' units just added to InjiTop.
            InjiTop = InjiTop + 10
            g.DrawLine(blackPen, PLeft, InjiTop, PLeft + 180, InjiTop)
            blackPen.Width = 0.1
            g.DrawLine(blackPen, PLeft + 110, InjiTop - 10, PLeft + 110, InjiTop)
            g.DrawLine(blackPen, PLeft + 123, InjiTop - 10, PLeft + 123, InjiTop)
            g.DrawLine(blackPen, PLeft + 145, InjiTop - 10, PLeft + 145, InjiTop)
            g.DrawLine(blackPen, PLeft + 158, InjiTop - 10, PLeft + 158, InjiTop)
            g.DrawLine(blackPen, PLeft + 180, InjiTop - 10, PLeft + 180, InjiTop)
        Else
            blackPen.Width = 0.3
            InjiTop = PTop
            InjiWW1 = InjiTop

            ' The brush declared as black is recoloured grey here and is only used for this fill.
            ' The text itself is drawn with Brushes.Black.
            blackBrush.Color = ColorTranslator.FromOle(RGB(208, 208, 208))
            FillRecPt(1) = PLeft
            FillRecPt(2) = InjiTop
            FillRecPt(3) = 180
            FillRecPt(4) = 10
            g.FillRectangle(blackBrush, FillRecPt(1), FillRecPt(2), FillRecPt(3), FillRecPt(4))

            g.DrawLine(blackPen, PLeft, InjiTop, PLeft + 180, InjiTop)

            FontP12 = New Font(InsatuFont, 16, FontStyle.Regular)
            W = "耐震一般診断法による総合評価"
            sz = g.MeasureString(W, FontP12, 5000, sf)
            ' (180 - width) / 2 centres the title across the table. For example, a 100-unit-wide
            ' title starts at PLeft + 40.
            posB = PLeft + (180 - sz.Width) / 2
            posA = InjiTop + 5 - sz.Height / 2
            g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)
            InjiTop = InjiTop + 10
            g.DrawLine(blackPen, PLeft, InjiTop, PLeft + 180, InjiTop)
            g.DrawLine(blackPen, PLeft, InjiWW1, PLeft, InjiTop)
            g.DrawLine(blackPen, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)
        End If


        '********************************************
        'プリント文章の印刷
        '********************************************
PrintkakuninChk7Point:
        ' Gate: PTypeChk 859746225 or 759746315, or 859746220 or 759746300 together with
        ' TaiShindan = 1, lets drawing continue with no further test. Any other state also needs a
        ' non-empty Siyoban5 and PrintkakuninChk7 equal to 57, or the method returns here with
        ' only the header on the page. The later gates repeat this shape, each with a different
        ' PrintkakuninChk field and expected number.
        If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
        Else
            If Siyoban5 = "" Or PrintkakuninChk7 <> 57 Then
                Exit Sub
            End If
        End If

        ' The section heading sits 6 below the header band. Its row centre is InjiTop itself, so
        ' only half the text height is subtracted, with no offset.
        FontP12 = New Font(InsatuFont, 10.5, FontStyle.Regular)
        InjiTop = InjiTop + 6
        W = "(ａ)地盤・基礎"
        sz = g.MeasureString(W, FontP12, 5000, sf)
        posB = PLeft + 5
        posA = InjiTop - sz.Height / 2
        g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)

        FontP12 = New Font(InsatuFont, SizeP, FontStyle.Regular)
        blackPen.Width = 0.3
        ' InjiWW1 records the top rule of the ground table. The vertical rules drawn after the
        ' last row run from this y down to the final InjiTop.
        InjiTop = InjiTop + 3.5
        InjiWW1 = InjiTop
        g.DrawLine(blackPen, PLeft, InjiTop, PLeft + 180, InjiTop)

        ' Each table row is 6 units tall. InjiTop first moves 3 to the row centre, where text is
        ' centred, and then 3 more to the row bottom, where the separating rule is drawn.
        InjiTop = InjiTop + 3
        W = "地　　盤"
        sz = g.MeasureString(W, FontP12, 5000, sf)
        posB = PLeft + 5
        posA = InjiTop - sz.Height / 2
        g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)

        W = "施されている対策の程度"
        sz = g.MeasureString(W, FontP12, 5000, sf)
        ' The header positions are column centres. 67.5 is the middle of the 40 to 95 column,
        ' 102.5 of the 95 to 110 entry column, and 145 of the 110 to 180 notes column, matching
        ' the vertical rules drawn when the table closes.
        posB = PLeft + 67.5 - sz.Width / 2
        posA = InjiTop - sz.Height / 2
        g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)

        W = "記入欄"
        sz = g.MeasureString(W, FontP12, 5000, sf)
        posB = PLeft + 102.5 - sz.Width / 2
        posA = InjiTop - sz.Height / 2
        g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)

        W = "注 意 事 項"
        sz = g.MeasureString(W, FontP12, 5000, sf)
        posB = PLeft + 145 - sz.Width / 2
        posA = InjiTop - sz.Height / 2
        g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)

        If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
        Else
            If Siyoban5 = "" Or PrintkakuninChk9 <> 42 Then
                Exit Sub
            End If
        End If

        InjiTop = InjiTop + 3
        blackPen.Width = 0.1
        g.DrawLine(blackPen, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3
        W = "良い・普通の地盤"
        sz = g.MeasureString(W, FontP12, 5000, sf)
        posB = PLeft + 5
        posA = InjiTop - sz.Height / 2
        g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)

        ' A filled circle marks the checked option in the entry column. When the option is not
        ' checked, W becomes an empty string and the same measure-and-draw steps draw nothing.
        If maincad.Radio地盤良い.Checked = True Then W = "●" Else W = ""
        sz = g.MeasureString(W, FontP12, 5000, sf)
        posB = PLeft + 102.5 - sz.Width / 2
        posA = InjiTop - sz.Height / 2
        g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)

        ' W and text_moji = 40 are set just before TextHenkan runs. After it, SyokenPrint holds
        ' the lines drawn below, and SyokenPrintCount holds how many there are.
        W = maincad.Text地盤注意事項.Text
        text_moji = 40

        TextHenkan()
        ' The notes are capped at 6 lines, spaced 4 units apart, starting at this row's centre.
        ' The sixth line's centre is 20 below the first row's centre, which keeps it inside the
        ' ground table's remaining rows.
        If SyokenPrintCount > 6 Then SyokenPrintCount = 6
        For i = 1 To SyokenPrintCount
            posB = PLeft + 112
            posA = InjiTop + 4 * (i - 1) - sz.Height / 2
            g.DrawString(SyokenPrint(i - 1), FontP12, System.Drawing.Brushes.Black, posB, posA)
        Next

        blackPen.Width = 0.1
        InjiTop = InjiTop + 3
        ' Rules in this table stop at PLeft + 110, so the notes column stays one merged cell and
        ' the wrapped lines can run down across several rows.
        g.DrawLine(blackPen, PLeft, InjiTop, PLeft + 110, InjiTop)

        InjiTop = InjiTop + 3
        W = "悪い地盤"
        sz = g.MeasureString(W, FontP12, 5000, sf)
        posB = PLeft + 5
        posA = InjiTop - sz.Height / 2
        g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)

        If maincad.Radio地盤普通.Checked = True Then W = "●" Else W = ""
        sz = g.MeasureString(W, FontP12, 5000, sf)
        posB = PLeft + 102.5 - sz.Width / 2
        posA = InjiTop - sz.Height / 2
        g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)

        InjiTop = InjiTop + 3
        g.DrawLine(blackPen, PLeft, InjiTop, PLeft + 110, InjiTop)

        InjiTop = InjiTop + 3
        W = "非常に悪い地盤"
        sz = g.MeasureString(W, FontP12, 5000, sf)
        posB = PLeft + 5
        posA = InjiTop - sz.Height / 2
        g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)
        W = "表層の地盤改良を行っている"
        sz = g.MeasureString(W, FontP12, 5000, sf)
        ' Options under one category are drawn at PLeft + 43, just right of the divider at 40.
        ' Rules from PLeft + 40 separate them while leaving the category cell on the left merged.
        posB = PLeft + 43
        posA = InjiTop - sz.Height / 2
        g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)

        If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
        Else
            ' This gate sits mid-row: the category and option text are already drawn, so failing
            ' it leaves the row without its mark.
            If Siyoban5 = "" Or PrintkakuninChk5 <> 12 Then
                Exit Sub
            End If
        End If


        If maincad.Radio地盤悪い１.Checked = True Then W = "●" Else W = ""
        sz = g.MeasureString(W, FontP12, 5000, sf)
        posB = PLeft + 102.5 - sz.Width / 2
        posA = InjiTop - sz.Height / 2
        g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)

        InjiTop = InjiTop + 3
        g.DrawLine(blackPen, PLeft + 40, InjiTop, PLeft + 110, InjiTop)

        InjiTop = InjiTop + 3
        W = "埋立地、盛り土"
        sz = g.MeasureString(W, FontP12, 5000, sf)
        posB = PLeft + 5
        posA = InjiTop - sz.Height / 2
        g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)
        W = "軟弱地盤"
        sz = g.MeasureString(W, FontP12, 5000, sf)
        posB = PLeft + 5
        ' The category label takes two lines. The second line is 4 below the first, inside the
        ' next row, where the category cell stays open because the rule below starts at PLeft +
        ' 40.
        posA = InjiTop + 4 - sz.Height / 2
        g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)
        W = "杭基礎である"
        sz = g.MeasureString(W, FontP12, 5000, sf)
        posB = PLeft + 43
        posA = InjiTop - sz.Height / 2
        g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)

        If maincad.Radio地盤悪い２.Checked = True Then W = "●" Else W = ""
        sz = g.MeasureString(W, FontP12, 5000, sf)
        posB = PLeft + 102.5 - sz.Width / 2
        posA = InjiTop - sz.Height / 2
        g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)

        InjiTop = InjiTop + 3
        g.DrawLine(blackPen, PLeft + 40, InjiTop, PLeft + 110, InjiTop)

        InjiTop = InjiTop + 3
        W = "特別な対策を行っていない"
        sz = g.MeasureString(W, FontP12, 5000, sf)
        posB = PLeft + 43
        posA = InjiTop - sz.Height / 2
        g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)

        If maincad.Radio地盤悪い３.Checked = True Then W = "●" Else W = ""
        sz = g.MeasureString(W, FontP12, 5000, sf)
        posB = PLeft + 102.5 - sz.Width / 2
        posA = InjiTop - sz.Height / 2
        g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)

        ' Closing the ground table: a heavy bottom rule, heavy outer verticals from InjiWW1, then
        ' thin column dividers at 40, 95 and 110 drawn over the whole table height.
        blackPen.Width = 0.3
        InjiTop = InjiTop + 3
        g.DrawLine(blackPen, PLeft, InjiTop, PLeft + 180, InjiTop)
        g.DrawLine(blackPen, PLeft, InjiWW1, PLeft, InjiTop)

        g.DrawLine(blackPen, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

        blackPen.Width = 0.1
        g.DrawLine(blackPen, PLeft + 40, InjiWW1, PLeft + 40, InjiTop)
        g.DrawLine(blackPen, PLeft + 95, InjiWW1, PLeft + 95, InjiTop)
        g.DrawLine(blackPen, PLeft + 110, InjiWW1, PLeft + 110, InjiTop)

        blackPen.Width = 0.3
        ' A 3-unit gap separates the tables. InjiWW1 is reset so the terrain table's verticals
        ' start at its own top rule.
        InjiTop = InjiTop + 3
        InjiWW1 = InjiTop
        g.DrawLine(blackPen, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3
        W = "地　　形"
        sz = g.MeasureString(W, FontP12, 5000, sf)
        posB = PLeft + 5
        posA = InjiTop - sz.Height / 2
        g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)

        W = "施されている対策の程度"
        sz = g.MeasureString(W, FontP12, 5000, sf)
        posB = PLeft + 67.5 - sz.Width / 2
        posA = InjiTop - sz.Height / 2
        g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)

        W = "記入欄"
        sz = g.MeasureString(W, FontP12, 5000, sf)
        posB = PLeft + 102.5 - sz.Width / 2
        posA = InjiTop - sz.Height / 2
        g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)

        If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
        Else
            If Siyoban5 = "" Or PrintkakuninChk3 <> 47 Then
                Exit Sub
            End If
        End If

        W = "注 意 事 項"
        sz = g.MeasureString(W, FontP12, 5000, sf)
        posB = PLeft + 145 - sz.Width / 2
        posA = InjiTop - sz.Height / 2
        g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)

        InjiTop = InjiTop + 3
        blackPen.Width = 0.1
        g.DrawLine(blackPen, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3
        W = "平坦・普通"
        sz = g.MeasureString(W, FontP12, 5000, sf)
        posB = PLeft + 5
        posA = InjiTop - sz.Height / 2
        g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)

        If maincad.Radio地形平坦.Checked = True Then W = "●" Else W = ""
        sz = g.MeasureString(W, FontP12, 5000, sf)
        posB = PLeft + 102.5 - sz.Width / 2
        posA = InjiTop - sz.Height / 2
        g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)

        W = maincad.Text地形注意事項.Text
        text_moji = 40

        TextHenkan()
        ' The terrain notes are capped at 5 lines. This table has four body rows (24 units), and
        ' the fifth line's centre sits 16 below the first.
        If SyokenPrintCount > 5 Then SyokenPrintCount = 5
        For i = 1 To SyokenPrintCount
            posB = PLeft + 112
            posA = InjiTop + 4 * (i - 1) - sz.Height / 2
            g.DrawString(SyokenPrint(i - 1), FontP12, System.Drawing.Brushes.Black, posB, posA)
        Next

        blackPen.Width = 0.1
        InjiTop = InjiTop + 3
        g.DrawLine(blackPen, PLeft, InjiTop, PLeft + 110, InjiTop)

        InjiTop = InjiTop + 3
        W = "がけ地・急勾配"
        sz = g.MeasureString(W, FontP12, 5000, sf)
        posB = PLeft + 5
        posA = InjiTop - sz.Height / 2
        g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)
        W = "コンクリート擁壁"
        sz = g.MeasureString(W, FontP12, 5000, sf)
        posB = PLeft + 43
        posA = InjiTop - sz.Height / 2
        g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)

        If maincad.Radio地形がけ１.Checked = True Then W = "●" Else W = ""
        sz = g.MeasureString(W, FontP12, 5000, sf)
        posB = PLeft + 102.5 - sz.Width / 2
        posA = InjiTop - sz.Height / 2
        g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)

        InjiTop = InjiTop + 3
        g.DrawLine(blackPen, PLeft + 40, InjiTop, PLeft + 110, InjiTop)

        InjiTop = InjiTop + 3
        W = "石積"
        sz = g.MeasureString(W, FontP12, 5000, sf)
        posB = PLeft + 43
        posA = InjiTop - sz.Height / 2
        g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)

        If maincad.Radio地形がけ２.Checked = True Then W = "●" Else W = ""
        sz = g.MeasureString(W, FontP12, 5000, sf)
        posB = PLeft + 102.5 - sz.Width / 2
        posA = InjiTop - sz.Height / 2
        g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)

        InjiTop = InjiTop + 3
        g.DrawLine(blackPen, PLeft + 40, InjiTop, PLeft + 110, InjiTop)

        If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
        Else
            If Siyoban5 = "" Or PrintkakuninChk6 <> 63 Then
                Exit Sub
            End If
        End If

        ' The last terrain row skips the separating rule that the other option rows draw above
        ' their text, so this option is divided from the previous one only by the rule drawn
        ' before the gate.
        InjiTop = InjiTop + 3

        W = "特別な対策を行っていない"
        sz = g.MeasureString(W, FontP12, 5000, sf)
        posB = PLeft + 43
        posA = InjiTop - sz.Height / 2
        g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)

        If maincad.Radio地形がけ３.Checked = True Then W = "●" Else W = ""
        sz = g.MeasureString(W, FontP12, 5000, sf)
        posB = PLeft + 102.5 - sz.Width / 2
        posA = InjiTop - sz.Height / 2
        g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)

        blackPen.Width = 0.3
        InjiTop = InjiTop + 3
        g.DrawLine(blackPen, PLeft, InjiTop, PLeft + 180, InjiTop)
        g.DrawLine(blackPen, PLeft, InjiWW1, PLeft, InjiTop)

        g.DrawLine(blackPen, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

        blackPen.Width = 0.1
        g.DrawLine(blackPen, PLeft + 40, InjiWW1, PLeft + 40, InjiTop)
        g.DrawLine(blackPen, PLeft + 95, InjiWW1, PLeft + 95, InjiTop)
        g.DrawLine(blackPen, PLeft + 110, InjiWW1, PLeft + 110, InjiTop)

        blackPen.Width = 0.3
        InjiTop = InjiTop + 3
        InjiWW1 = InjiTop
        g.DrawLine(blackPen, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3
        W = "基礎形式"
        sz = g.MeasureString(W, FontP12, 5000, sf)
        posB = PLeft + 5
        posA = InjiTop - sz.Height / 2
        g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)

        W = "施されている対策の程度"
        sz = g.MeasureString(W, FontP12, 5000, sf)
        posB = PLeft + 67.5 - sz.Width / 2
        posA = InjiTop - sz.Height / 2
        g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)

        W = "記入欄"
        sz = g.MeasureString(W, FontP12, 5000, sf)
        posB = PLeft + 102.5 - sz.Width / 2
        posA = InjiTop - sz.Height / 2
        g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)

        W = "注 意 事 項"
        sz = g.MeasureString(W, FontP12, 5000, sf)
        posB = PLeft + 145 - sz.Width / 2
        posA = InjiTop - sz.Height / 2
        g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)

        InjiTop = InjiTop + 3
        blackPen.Width = 0.1
        g.DrawLine(blackPen, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3
        ' The foundation-type table follows the same six-unit row layout, with categories on the
        ' left and their options from PLeft + 43.
        W = "鉄筋ｺﾝｸﾘｰﾄ基礎"
        sz = g.MeasureString(W, FontP12, 5000, sf)
        posB = PLeft + 5
        posA = InjiTop - sz.Height / 2
        g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)
        W = "健全"
        sz = g.MeasureString(W, FontP12, 5000, sf)
        posB = PLeft + 43
        posA = InjiTop - sz.Height / 2
        g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)

        If maincad.Radio基礎鉄筋１.Checked = True Then W = "●" Else W = ""
        sz = g.MeasureString(W, FontP12, 5000, sf)
        posB = PLeft + 102.5 - sz.Width / 2
        posA = InjiTop - sz.Height / 2
        g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)

        If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
        Else
            If Siyoban5 = "" Or PrintkakuninChk1 <> 98 Then
                Exit Sub
            End If
        End If

        W = maincad.Text基礎注意事項.Text
        text_moji = 40
        TextHenkan()
        ' Up to 10 note lines are allowed here. The note starts at the first foundation row, and
        ' 10 lines at a 4-unit pitch span 36 units across the seven rows below it.
        If SyokenPrintCount > 10 Then SyokenPrintCount = 10
        For i = 1 To SyokenPrintCount
            posB = PLeft + 112
            posA = InjiTop + 4 * (i - 1) - sz.Height / 2
            g.DrawString(SyokenPrint(i - 1), FontP12, System.Drawing.Brushes.Black, posB, posA)
        Next

        blackPen.Width = 0.1
        InjiTop = InjiTop + 3
        g.DrawLine(blackPen, PLeft + 40, InjiTop, PLeft + 110, InjiTop)

        InjiTop = InjiTop + 3
        W = "ひび割れが生じている"
        sz = g.MeasureString(W, FontP12, 5000, sf)
        posB = PLeft + 43
        posA = InjiTop - sz.Height / 2
        g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)

        If maincad.Radio基礎鉄筋２.Checked = True Then W = "●" Else W = ""
        sz = g.MeasureString(W, FontP12, 5000, sf)
        posB = PLeft + 102.5 - sz.Width / 2
        posA = InjiTop - sz.Height / 2
        g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)

        InjiTop = InjiTop + 3
        g.DrawLine(blackPen, PLeft, InjiTop, PLeft + 110, InjiTop)

        InjiTop = InjiTop + 3
        W = "無筋ｺﾝｸﾘｰﾄ基礎"
        sz = g.MeasureString(W, FontP12, 5000, sf)
        posB = PLeft + 5
        posA = InjiTop - sz.Height / 2
        g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)

        W = "健全または軽微なひび割れ有"
        sz = g.MeasureString(W, FontP12, 5000, sf)
        posB = PLeft + 43
        posA = InjiTop - sz.Height / 2
        g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)

        If maincad.Radio基礎無筋１.Checked = True Then W = "●" Else W = ""
        sz = g.MeasureString(W, FontP12, 5000, sf)
        posB = PLeft + 102.5 - sz.Width / 2
        posA = InjiTop - sz.Height / 2
        g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)

        InjiTop = InjiTop + 3

        g.DrawLine(blackPen, PLeft + 40, InjiTop, PLeft + 110, InjiTop)

        InjiTop = InjiTop + 3
        W = "ひび割れが生じている"
        sz = g.MeasureString(W, FontP12, 5000, sf)
        posB = PLeft + 43
        posA = InjiTop - sz.Height / 2
        g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)

        If maincad.Radio基礎無筋２.Checked = True Then W = "●" Else W = ""
        sz = g.MeasureString(W, FontP12, 5000, sf)
        posB = PLeft + 102.5 - sz.Width / 2
        posA = InjiTop - sz.Height / 2
        g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)

        InjiTop = InjiTop + 3
        g.DrawLine(blackPen, PLeft, InjiTop, PLeft + 110, InjiTop)

        If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
        Else
            If Siyoban5 = "" Or PrintkakuninChk8 <> 19 Then
                Exit Sub
            End If
        End If

        InjiTop = InjiTop + 3
        W = "玉石基礎"
        sz = g.MeasureString(W, FontP12, 5000, sf)
        posB = PLeft + 5
        posA = InjiTop - sz.Height / 2
        g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)
        W = "足固めあり"
        sz = g.MeasureString(W, FontP12, 5000, sf)
        posB = PLeft + 43
        posA = InjiTop - sz.Height / 2
        g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)

        If maincad.Radio基礎玉石１.Checked = True Then W = "●" Else W = ""
        sz = g.MeasureString(W, FontP12, 5000, sf)
        posB = PLeft + 102.5 - sz.Width / 2
        posA = InjiTop - sz.Height / 2
        g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)

        InjiTop = InjiTop + 3
        g.DrawLine(blackPen, PLeft + 40, InjiTop, PLeft + 110, InjiTop)

        InjiTop = InjiTop + 3
        W = "足固めなし"
        sz = g.MeasureString(W, FontP12, 5000, sf)
        posB = PLeft + 43
        posA = InjiTop - sz.Height / 2
        g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)

        If maincad.Radio基礎玉石２.Checked = True Then W = "●" Else W = ""
        sz = g.MeasureString(W, FontP12, 5000, sf)
        posB = PLeft + 102.5 - sz.Width / 2
        posA = InjiTop - sz.Height / 2
        g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)

        InjiTop = InjiTop + 3

        g.DrawLine(blackPen, PLeft, InjiTop, PLeft + 110, InjiTop)

        InjiTop = InjiTop + 3
        W = "その他の基礎"
        sz = g.MeasureString(W, FontP12, 5000, sf)
        posB = PLeft + 5
        posA = InjiTop - sz.Height / 2
        g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)
        W = "ブロック基礎等"
        sz = g.MeasureString(W, FontP12, 5000, sf)
        posB = PLeft + 5
        ' The second label line again sits 4 below the first. This last row is 10 units tall,
        ' because the closing rule below advances 7 rather than 3.
        posA = InjiTop + 4 - sz.Height / 2
        g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)

        If maincad.Radio基礎その他.Checked = True Then W = "●" Else W = ""
        sz = g.MeasureString(W, FontP12, 5000, sf)
        posB = PLeft + 102.5 - sz.Width / 2
        ' The mark is placed 2 below the row centre. That is the middle of the 10-unit row, which
        ' runs from 3 above the centre to 7 below it.
        posA = InjiTop + 2 - sz.Height / 2
        g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)

        If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
        Else
            If Siyoban5 = "" Or PrintkakuninChk0 <> 64 Then
                Exit Sub
            End If
        End If


        blackPen.Width = 0.3
        InjiTop = InjiTop + 7
        g.DrawLine(blackPen, PLeft, InjiTop, PLeft + 180, InjiTop)
        g.DrawLine(blackPen, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(blackPen, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

        blackPen.Width = 0.1
        g.DrawLine(blackPen, PLeft + 40, InjiWW1, PLeft + 40, InjiTop)
        g.DrawLine(blackPen, PLeft + 95, InjiWW1, PLeft + 95, InjiTop)
        g.DrawLine(blackPen, PLeft + 110, InjiWW1, PLeft + 110, InjiTop)

        ' The 10-unit gap leaves room for the 10.5 pt heading of the superstructure section.
        InjiTop = InjiTop + 10

        '*******************************************
        '上部構造
        '*******************************************
        '文字の大きさ
        SizeP = 10.5
        FontP12 = New Font(InsatuFont, SizeP, FontStyle.Regular)

        '上部構造の文字を描く
        W = "(ｂ)上部構造"
        sz = g.MeasureString(W, FontP12, 5000, sf)
        posB = PLeft + 5
        posA = InjiTop - sz.Height / 2
        g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)

        '注意事項を書く
        If Kouzoutai > 1 Then
            If Kouzoutai = 1.5 Then
                W = "官庁施設耐震安全性 = Ⅰ類"
            End If
            If Kouzoutai = 1.25 Then
                W = "官庁施設耐震安全性 = Ⅱ類"
            End If
            sz = g.MeasureString(W, FontP12, 5000, sf)
            posB = PLeft + 180 - sz.Width
            posA = InjiTop - sz.Height / 2
            g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)
        Else
        End If

        FontP12 = New Font(InsatuFont, SizeP - 1.5F, FontStyle.Regular)

        blackPen.Width = 0.3
        ' Rows in the superstructure tables are 7 units tall: 3.5 to the row centre and 3.5 to the
        ' row bottom.
        InjiTop = InjiTop + 3.5
        InjiWW1 = InjiTop
        g.DrawLine(blackPen, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3.5
        W = "階"
        sz = g.MeasureString(W, FontP12, 5000, sf)
        ' The column centres 15, 45, 80 and 140 are the middles of the spans 0-30, 30-60, 60-100
        ' and 100-180, matching the dividers drawn at 30, 60 and 100.
        posB = PLeft + 15 - sz.Width / 2
        posA = InjiTop - sz.Height / 2
        g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)
        W = "方　向"
        sz = g.MeasureString(W, FontP12, 5000, sf)
        posB = PLeft + 45 - sz.Width / 2
        posA = InjiTop - sz.Height / 2
        g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)
        W = "上部構造評点"
        sz = g.MeasureString(W, FontP12, 5000, sf)
        posB = PLeft + 80 - sz.Width / 2
        posA = InjiTop - sz.Height / 2
        g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)

        ' Report type 3 works out each judgement text here from the score threshold. Other report
        ' types print judgement strings already held in maincad labels, with a different header
        ' and legend.
        If HokokusyoBango = 3 Then
            W = "耐震性の判断"
            sz = g.MeasureString(W, FontP12, 5000, sf)
            posB = PLeft + 140 - sz.Width / 2
            posA = InjiTop - sz.Height / 2
            g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)
            InjiTop = InjiTop + 3.5
            blackPen.Width = 0.1
            g.DrawLine(blackPen, PLeft, InjiTop, PLeft + 180, InjiTop)

            ' Floor rows depend on Kaidate. With 0, only the first-floor rows are drawn. With 1,
            ' the second-floor rows are drawn and then the first. With any other value, the third,
            ' second and first floors are drawn, in top-down order.
            If Kaidate = 0 Then

            Else

                If Kaidate = 1 Then

                Else

                    InjiTop = InjiTop + 3.5
                    W = "３階"
                    sz = g.MeasureString(W, FontP12, 5000, sf)
                    posB = PLeft + 15 - sz.Width / 2
                    ' The floor label is drawn 3.5 below the X row's centre, which is the boundary
                    ' between the X and Y rows. The label therefore sits centred in the merged
                    ' 14-unit floor cell.
                    posA = InjiTop + 3.5 - sz.Height / 2
                    g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)
                    W = "Ｘ"
                    sz = g.MeasureString(W, FontP12, 5000, sf)
                    posB = PLeft + 45 - sz.Width / 2
                    posA = InjiTop - sz.Height / 2
                    g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)
                    W = maincad.Label評3階X点.Text
                    sz = g.MeasureString(W, FontP12, 5000, sf)
                    posB = PLeft + 80 - sz.Width / 2
                    posA = InjiTop - sz.Height / 2
                    g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)
                    ' The score label text is converted with Val and compared against fixed
                    ' limits: 1 or more gives the low-risk text, 0.7 to below 1 the middle text,
                    ' and anything lower the high-risk text. For example, "0.85" gives the middle
                    ' text. Text that Val cannot read as a number counts as 0 and gives the
                    ' high-risk text.
                    If Val(W) >= 1 Then
                        W = "倒壊し又は崩壊する可能性が低い"
                    ElseIf Val(W) >= 0.7 Then
                        W = "倒壊し又は崩壊する可能性がある"
                    Else
                        W = "倒壊し又は崩壊する可能性が高い"
                    End If
                    sz = g.MeasureString(W, FontP12, 5000, sf)
                    posB = PLeft + 110
                    posA = InjiTop - sz.Height / 2
                    g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)
                    blackPen.Width = 0.1
                    InjiTop = InjiTop + 3.5
                    ' This thin rule starts at PLeft + 30, so the floor cell stays merged across
                    ' the X and Y rows while the other columns are split.
                    g.DrawLine(blackPen, PLeft + 30, InjiTop, PLeft + 180, InjiTop)

                    If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
                    Else
                        If Siyoban5 = "" Or PrintkakuninChk2 <> 35 Then
                            Exit Sub
                        End If
                    End If

                    InjiTop = InjiTop + 3.5
                    W = "Ｙ"
                    sz = g.MeasureString(W, FontP12, 5000, sf)
                    posB = PLeft + 45 - sz.Width / 2
                    posA = InjiTop - sz.Height / 2
                    g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)
                    W = maincad.Label評3階Y点.Text
                    sz = g.MeasureString(W, FontP12, 5000, sf)
                    posB = PLeft + 80 - sz.Width / 2
                    posA = InjiTop - sz.Height / 2
                    g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)
                    If Val(W) >= 1 Then
                        W = "倒壊し又は崩壊する可能性が低い"
                    ElseIf Val(W) >= 0.7 Then
                        W = "倒壊し又は崩壊する可能性がある"
                    Else
                        W = "倒壊し又は崩壊する可能性が高い"
                    End If
                    sz = g.MeasureString(W, FontP12, 5000, sf)
                    posB = PLeft + 110
                    posA = InjiTop - sz.Height / 2
                    g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)
                    InjiTop = InjiTop + 3.5
                    ' The rule under the Y row spans the full width because it ends the floor
                    ' group. Its pen width is still 0.1, set before the X row.
                    g.DrawLine(blackPen, PLeft, InjiTop, PLeft + 180, InjiTop)

                End If

                InjiTop = InjiTop + 3.5
                W = "２階"
                sz = g.MeasureString(W, FontP12, 5000, sf)
                posB = PLeft + 15 - sz.Width / 2
                posA = InjiTop + 3.5 - sz.Height / 2
                g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)
                W = "Ｘ"
                sz = g.MeasureString(W, FontP12, 5000, sf)
                posB = PLeft + 45 - sz.Width / 2
                posA = InjiTop - sz.Height / 2
                g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)
                W = maincad.Label評2階X点.Text
                sz = g.MeasureString(W, FontP12, 5000, sf)
                posB = PLeft + 80 - sz.Width / 2
                posA = InjiTop - sz.Height / 2
                g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)
                If Val(W) >= 1 Then
                    W = "倒壊し又は崩壊する可能性が低い"
                ElseIf Val(W) >= 0.7 Then
                    W = "倒壊し又は崩壊する可能性がある"
                Else
                    W = "倒壊し又は崩壊する可能性が高い"
                End If
                sz = g.MeasureString(W, FontP12, 5000, sf)
                posB = PLeft + 110
                posA = InjiTop - sz.Height / 2
                g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)
                blackPen.Width = 0.1
                InjiTop = InjiTop + 3.5
                g.DrawLine(blackPen, PLeft + 30, InjiTop, PLeft + 180, InjiTop)
                InjiTop = InjiTop + 3.5
                W = "Ｙ"
                sz = g.MeasureString(W, FontP12, 5000, sf)
                posB = PLeft + 45 - sz.Width / 2
                posA = InjiTop - sz.Height / 2
                g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)
                W = maincad.Label評2階Y点.Text
                sz = g.MeasureString(W, FontP12, 5000, sf)
                posB = PLeft + 80 - sz.Width / 2
                posA = InjiTop - sz.Height / 2
                g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)
                If Val(W) >= 1 Then
                    W = "倒壊し又は崩壊する可能性が低い"
                ElseIf Val(W) >= 0.7 Then
                    W = "倒壊し又は崩壊する可能性がある"
                Else
                    W = "倒壊し又は崩壊する可能性が高い"
                End If
                sz = g.MeasureString(W, FontP12, 5000, sf)
                posB = PLeft + 110
                posA = InjiTop - sz.Height / 2
                g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)
                InjiTop = InjiTop + 3.5
                g.DrawLine(blackPen, PLeft, InjiTop, PLeft + 180, InjiTop)

            End If

            ' This gate comes before the first-floor rows. Failing it leaves the table without a
            ' bottom rule or verticals, since those are drawn only after the first floor.
            If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
            Else
                If Siyoban5 = "" Or PrintkakuninChk4 <> 88 Then
                    Exit Sub
                End If
            End If

            InjiTop = InjiTop + 3.5

            W = "１階"
            sz = g.MeasureString(W, FontP12, 5000, sf)
            posB = PLeft + 15 - sz.Width / 2
            posA = InjiTop + 3.5 - sz.Height / 2
            g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)
            W = "Ｘ"
            sz = g.MeasureString(W, FontP12, 5000, sf)
            posB = PLeft + 45 - sz.Width / 2
            posA = InjiTop - sz.Height / 2
            g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)
            W = maincad.Label評1階X点.Text
            sz = g.MeasureString(W, FontP12, 5000, sf)
            posB = PLeft + 80 - sz.Width / 2
            posA = InjiTop - sz.Height / 2
            g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)
            If Val(W) >= 1 Then
                W = "倒壊し又は崩壊する可能性が低い"
            ElseIf Val(W) >= 0.7 Then
                W = "倒壊し又は崩壊する可能性がある"
            Else
                W = "倒壊し又は崩壊する可能性が高い"
            End If
            sz = g.MeasureString(W, FontP12, 5000, sf)
            posB = PLeft + 110
            posA = InjiTop - sz.Height / 2
            g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)

            blackPen.Width = 0.1
            InjiTop = InjiTop + 3.5
            g.DrawLine(blackPen, PLeft + 30, InjiTop, PLeft + 180, InjiTop)

            InjiTop = InjiTop + 3.5
            W = "Ｙ"
            sz = g.MeasureString(W, FontP12, 5000, sf)
            posB = PLeft + 45 - sz.Width / 2
            posA = InjiTop - sz.Height / 2
            g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)
            W = maincad.Label評1階Y点.Text
            sz = g.MeasureString(W, FontP12, 5000, sf)
            posB = PLeft + 80 - sz.Width / 2
            posA = InjiTop - sz.Height / 2
            g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)
            If Val(W) >= 1 Then
                W = "倒壊し又は崩壊する可能性が低い"
            ElseIf Val(W) >= 0.7 Then
                W = "倒壊し又は崩壊する可能性がある"
            Else
                W = "倒壊し又は崩壊する可能性が高い"
            End If
            sz = g.MeasureString(W, FontP12, 5000, sf)
            posB = PLeft + 110
            posA = InjiTop - sz.Height / 2
            g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)

            ' Closing the score table: heavy bottom and outer rules from InjiWW1, then thin
            ' dividers at 30, 60 and 100 down the full height.
            blackPen.Width = 0.3
            InjiTop = InjiTop + 3.5
            g.DrawLine(blackPen, PLeft, InjiTop, PLeft + 180, InjiTop)
            g.DrawLine(blackPen, PLeft, InjiWW1, PLeft, InjiTop)
            g.DrawLine(blackPen, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

            blackPen.Width = 0.1
            g.DrawLine(blackPen, PLeft + 30, InjiWW1, PLeft + 30, InjiTop)
            g.DrawLine(blackPen, PLeft + 60, InjiWW1, PLeft + 60, InjiTop)
            g.DrawLine(blackPen, PLeft + 100, InjiWW1, PLeft + 100, InjiTop)

            blackPen.Width = 0.3
            ' A 4-unit gap comes before the legend table, which has two columns split at PLeft +
            ' 60 and centred at 30 and 120.
            InjiTop = InjiTop + 4
            InjiWW1 = InjiTop
            g.DrawLine(blackPen, PLeft, InjiTop, PLeft + 180, InjiTop)

            InjiTop = InjiTop + 3.5
            W = "上部構造評点"
            sz = g.MeasureString(W, FontP12, 5000, sf)
            posB = PLeft + 30 - sz.Width / 2
            posA = InjiTop - sz.Height / 2
            g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)

            W = "耐震性の判断"
            sz = g.MeasureString(W, FontP12, 5000, sf)
            posB = PLeft + 120 - sz.Width / 2
            posA = InjiTop - sz.Height / 2
            g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)
            InjiTop = InjiTop + 3.5
            blackPen.Width = 0.1
            g.DrawLine(blackPen, PLeft, InjiTop, PLeft + 180, InjiTop)
            InjiTop = InjiTop + 3.5
            W = "1.0 以上"
            sz = g.MeasureString(W, FontP12, 5000, sf)
            posB = PLeft + 30 - sz.Width / 2
            posA = InjiTop - sz.Height / 2
            g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)
            W = "地震の震動及び衝撃に対して、倒壊し又は崩壊する可能性が低い。"
            sz = g.MeasureString(W, FontP12, 5000, sf)
            posB = PLeft + 120 - sz.Width / 2
            posA = InjiTop - sz.Height / 2
            g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)
            ' The pen is widened to 0.3 here and stays at that width for the remaining legend row
            ' rules, so only the rule under the legend header is thin.
            blackPen.Width = 0.3
            InjiTop = InjiTop + 3.5
            g.DrawLine(blackPen, PLeft, InjiTop, PLeft + 180, InjiTop)
            InjiTop = InjiTop + 3.5
            W = "0.7 以上 ～ 1.0 未満"
            sz = g.MeasureString(W, FontP12, 5000, sf)
            posB = PLeft + 30 - sz.Width / 2
            posA = InjiTop - sz.Height / 2
            g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)
            W = "地震の震動及び衝撃に対して、倒壊し又は崩壊する可能性がある。"
            sz = g.MeasureString(W, FontP12, 5000, sf)
            posB = PLeft + 120 - sz.Width / 2
            posA = InjiTop - sz.Height / 2
            g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)
            InjiTop = InjiTop + 3.5
            g.DrawLine(blackPen, PLeft, InjiTop, PLeft + 180, InjiTop)
            InjiTop = InjiTop + 3.5
            W = "0.7 未満"
            sz = g.MeasureString(W, FontP12, 5000, sf)
            posB = PLeft + 30 - sz.Width / 2
            posA = InjiTop - sz.Height / 2
            g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)
            W = "地震の震動及び衝撃に対して、倒壊し又は崩壊する可能性が高い。"
            sz = g.MeasureString(W, FontP12, 5000, sf)
            posB = PLeft + 120 - sz.Width / 2
            posA = InjiTop - sz.Height / 2
            g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)
            blackPen.Width = 0.3
            InjiTop = InjiTop + 3.5
            g.DrawLine(blackPen, PLeft, InjiTop, PLeft + 180, InjiTop)
            g.DrawLine(blackPen, PLeft, InjiWW1, PLeft, InjiTop)
            g.DrawLine(blackPen, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

            blackPen.Width = 0.1
            g.DrawLine(blackPen, PLeft + 60, InjiWW1, PLeft + 60, InjiTop)
        Else
            ' In this layout the fourth column is headed as a judgement, and each row shows the
            ' text from the matching maincad judgement label instead of a computed one.
            W = "判　　　　定"
            sz = g.MeasureString(W, FontP12, 5000, sf)
            posB = PLeft + 140 - sz.Width / 2
            posA = InjiTop - sz.Height / 2
            g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)

            blackPen.Width = 0.1
            InjiTop = InjiTop + 3.5
            g.DrawLine(blackPen, PLeft, InjiTop, PLeft + 180, InjiTop)

            ' The floor selection by Kaidate is the same as in the report-type-3 branch, so both
            ' layouts print the same floors for a given value.
            If Kaidate = 0 Then

            Else

                If Kaidate = 1 Then

                Else

                    InjiTop = InjiTop + 3.5
                    W = "３階"
                    sz = g.MeasureString(W, FontP12, 5000, sf)
                    posB = PLeft + 15 - sz.Width / 2
                    posA = InjiTop + 3.5 - sz.Height / 2
                    g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)
                    W = "Ｘ"
                    sz = g.MeasureString(W, FontP12, 5000, sf)
                    posB = PLeft + 45 - sz.Width / 2
                    posA = InjiTop - sz.Height / 2
                    g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)
                    W = maincad.Label評3階X点.Text
                    sz = g.MeasureString(W, FontP12, 5000, sf)
                    posB = PLeft + 80 - sz.Width / 2
                    posA = InjiTop - sz.Height / 2
                    g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)
                    ' The judgement is copied from its label as is, with no threshold test, so it
                    ' agrees with the score only as far as that label does.
                    W = maincad.Label評3階X判定.Text
                    sz = g.MeasureString(W, FontP12, 5000, sf)
                    posB = PLeft + 110
                    posA = InjiTop - sz.Height / 2
                    g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)

                    InjiTop = InjiTop + 3.5
                    g.DrawLine(blackPen, PLeft + 30, InjiTop, PLeft + 180, InjiTop)

                    InjiTop = InjiTop + 3.5
                    W = "Ｙ"
                    sz = g.MeasureString(W, FontP12, 5000, sf)
                    posB = PLeft + 45 - sz.Width / 2
                    posA = InjiTop - sz.Height / 2
                    g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)
                    W = maincad.Label評3階Y点.Text
                    sz = g.MeasureString(W, FontP12, 5000, sf)
                    posB = PLeft + 80 - sz.Width / 2
                    posA = InjiTop - sz.Height / 2
                    g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)
                    W = maincad.Label評3階Y判定.Text
                    sz = g.MeasureString(W, FontP12, 5000, sf)
                    posB = PLeft + 110
                    posA = InjiTop - sz.Height / 2
                    g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)

                    InjiTop = InjiTop + 3.5
                    g.DrawLine(blackPen, PLeft, InjiTop, PLeft + 180, InjiTop)

                End If

                InjiTop = InjiTop + 3.5
                W = "２階"
                sz = g.MeasureString(W, FontP12, 5000, sf)
                posB = PLeft + 15 - sz.Width / 2
                posA = InjiTop + 3.5 - sz.Height / 2
                g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)
                W = "Ｘ"
                sz = g.MeasureString(W, FontP12, 5000, sf)
                posB = PLeft + 45 - sz.Width / 2
                posA = InjiTop - sz.Height / 2
                g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)
                W = maincad.Label評2階X点.Text
                sz = g.MeasureString(W, FontP12, 5000, sf)
                posB = PLeft + 80 - sz.Width / 2
                posA = InjiTop - sz.Height / 2
                g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)
                W = maincad.Label評2階X判定.Text
                sz = g.MeasureString(W, FontP12, 5000, sf)
                posB = PLeft + 110
                posA = InjiTop - sz.Height / 2
                g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)
                InjiTop = InjiTop + 3.5
                g.DrawLine(blackPen, PLeft + 30, InjiTop, PLeft + 180, InjiTop)

                InjiTop = InjiTop + 3.5
                W = "Ｙ"
                sz = g.MeasureString(W, FontP12, 5000, sf)
                posB = PLeft + 45 - sz.Width / 2
                posA = InjiTop - sz.Height / 2
                g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)
                W = maincad.Label評2階Y点.Text
                sz = g.MeasureString(W, FontP12, 5000, sf)
                posB = PLeft + 80 - sz.Width / 2
                posA = InjiTop - sz.Height / 2
                g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)
                W = maincad.Label評2階Y判定.Text
                sz = g.MeasureString(W, FontP12, 5000, sf)
                posB = PLeft + 110
                posA = InjiTop - sz.Height / 2
                g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)
                InjiTop = InjiTop + 3.5
                g.DrawLine(blackPen, PLeft, InjiTop, PLeft + 180, InjiTop)
            End If

            InjiTop = InjiTop + 3.5
            W = "１階"
            sz = g.MeasureString(W, FontP12, 5000, sf)
            posB = PLeft + 15 - sz.Width / 2
            posA = InjiTop + 3.5 - sz.Height / 2
            g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)

            W = "Ｘ"
            sz = g.MeasureString(W, FontP12, 5000, sf)
            posB = PLeft + 45 - sz.Width / 2
            posA = InjiTop - sz.Height / 2
            g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)
            W = maincad.Label評1階X点.Text
            sz = g.MeasureString(W, FontP12, 5000, sf)
            posB = PLeft + 80 - sz.Width / 2
            posA = InjiTop - sz.Height / 2
            g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)
            W = maincad.Label評1階X判定.Text
            sz = g.MeasureString(W, FontP12, 5000, sf)
            posB = PLeft + 110
            posA = InjiTop - sz.Height / 2
            g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)

            InjiTop = InjiTop + 3.5
            g.DrawLine(blackPen, PLeft + 30, InjiTop, PLeft + 180, InjiTop)

            InjiTop = InjiTop + 3.5
            W = "Ｙ"
            sz = g.MeasureString(W, FontP12, 5000, sf)
            posB = PLeft + 45 - sz.Width / 2
            posA = InjiTop - sz.Height / 2
            g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)
            W = maincad.Label評1階Y点.Text
            sz = g.MeasureString(W, FontP12, 5000, sf)
            posB = PLeft + 80 - sz.Width / 2
            posA = InjiTop - sz.Height / 2
            g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)
            W = maincad.Label評1階Y判定.Text
            sz = g.MeasureString(W, FontP12, 5000, sf)
            posB = PLeft + 110
            posA = InjiTop - sz.Height / 2
            g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)

            blackPen.Width = 0.3
            InjiTop = InjiTop + 3.5
            g.DrawLine(blackPen, PLeft, InjiTop, PLeft + 180, InjiTop)
            g.DrawLine(blackPen, PLeft, InjiWW1, PLeft, InjiTop)
            g.DrawLine(blackPen, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

            blackPen.Width = 0.1
            g.DrawLine(blackPen, PLeft + 30, InjiWW1, PLeft + 30, InjiTop)
            g.DrawLine(blackPen, PLeft + 60, InjiWW1, PLeft + 60, InjiTop)
            g.DrawLine(blackPen, PLeft + 100, InjiWW1, PLeft + 100, InjiTop)

            ' The legend in this layout has four bands with limits at 1.5, 1.0 and 0.7, one more
            ' band than the report-type-3 legend.
            blackPen.Width = 0.3
            InjiTop = InjiTop + 4
            InjiWW1 = InjiTop
            g.DrawLine(blackPen, PLeft, InjiTop, PLeft + 180, InjiTop)

            InjiTop = InjiTop + 3.5
            W = "上部構造評点"
            sz = g.MeasureString(W, FontP12, 5000, sf)
            posB = PLeft + 30 - sz.Width / 2
            posA = InjiTop - sz.Height / 2
            g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)
            W = "判　　　　定"
            sz = g.MeasureString(W, FontP12, 5000, sf)
            posB = PLeft + 120 - sz.Width / 2
            posA = InjiTop - sz.Height / 2
            g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)

            InjiTop = InjiTop + 3.5
            blackPen.Width = 0.1
            g.DrawLine(blackPen, PLeft, InjiTop, PLeft + 180, InjiTop)

            InjiTop = InjiTop + 3.5
            W = "1.5 以上"
            sz = g.MeasureString(W, FontP12, 5000, sf)
            posB = PLeft + 30 - sz.Width / 2
            posA = InjiTop - sz.Height / 2
            g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)
            W = "倒壊しない"
            sz = g.MeasureString(W, FontP12, 5000, sf)
            posB = PLeft + 120 - sz.Width / 2
            posA = InjiTop - sz.Height / 2
            g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)
            ' Here the pen is reset to 0.1 after the first band, so the rules between bands are
            ' thin and only the legend's outer frame is heavy.
            blackPen.Width = 0.1
            InjiTop = InjiTop + 3.5
            g.DrawLine(blackPen, PLeft, InjiTop, PLeft + 180, InjiTop)
            InjiTop = InjiTop + 3.5
            W = "1.0 以上 ～ 1.5 未満"
            sz = g.MeasureString(W, FontP12, 5000, sf)
            posB = PLeft + 30 - sz.Width / 2
            posA = InjiTop - sz.Height / 2
            g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)
            W = "一応倒壊しない"
            sz = g.MeasureString(W, FontP12, 5000, sf)
            posB = PLeft + 120 - sz.Width / 2
            posA = InjiTop - sz.Height / 2
            g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)
            InjiTop = InjiTop + 3.5
            g.DrawLine(blackPen, PLeft, InjiTop, PLeft + 180, InjiTop)
            InjiTop = InjiTop + 3.5
            W = "0.7 以上 ～ 1.0 未満"
            sz = g.MeasureString(W, FontP12, 5000, sf)
            posB = PLeft + 30 - sz.Width / 2
            posA = InjiTop - sz.Height / 2
            g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)
            W = "倒壊する可能性がある"
            sz = g.MeasureString(W, FontP12, 5000, sf)
            posB = PLeft + 120 - sz.Width / 2
            posA = InjiTop - sz.Height / 2
            g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)
            InjiTop = InjiTop + 3.5
            g.DrawLine(blackPen, PLeft, InjiTop, PLeft + 180, InjiTop)
            InjiTop = InjiTop + 3.5
            W = "0.7 未満"
            sz = g.MeasureString(W, FontP12, 5000, sf)
            posB = PLeft + 30 - sz.Width / 2
            posA = InjiTop - sz.Height / 2
            g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)
            W = "倒壊する可能性が高い"
            sz = g.MeasureString(W, FontP12, 5000, sf)
            posB = PLeft + 120 - sz.Width / 2
            posA = InjiTop - sz.Height / 2
            g.DrawString(W, FontP12, System.Drawing.Brushes.Black, posB, posA)
            blackPen.Width = 0.3
            InjiTop = InjiTop + 3.5
            g.DrawLine(blackPen, PLeft, InjiTop, PLeft + 180, InjiTop)
            g.DrawLine(blackPen, PLeft, InjiWW1, PLeft, InjiTop)
            g.DrawLine(blackPen, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)
            blackPen.Width = 0.1
            g.DrawLine(blackPen, PLeft + 60, InjiWW1, PLeft + 60, InjiTop)
        End If
        ' Exit Sub keeps normal completion from falling through into the error handler below.
        Exit Sub

' The handler draws a 72 pt bold notice in silver. It is centred horizontally on the fixed x = 105
' rather than on PLeft, and vertically on PTop + 140, over whatever was drawn before the error.
Err_execute6:
        FontP12 = New Font("ＭＳ ゴシック", 72, FontStyle.Bold)
        W = "Print Error"
        sz = g.MeasureString(W, FontP12, 5000, sf)
        posB = 105 - sz.Width / 2
        posA = PTop + 140 - sz.Height / 2
        g.DrawString(W, FontP12, System.Drawing.Brushes.Silver, posB, posA)

    End Sub
End Class
