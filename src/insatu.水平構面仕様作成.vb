' Draws one printed section onto the Graphics object passed in: a 25-row table of floor, roof and
' brace diaphragm specifications with star marks and fixed multipliers, an optional five-row table
' of special entries, and a per-storey table of floor multiplier calculations. Before drawing,
' while PTypeChk is not 1, a check sets PTypeChk either from a work file and the running processes
' or from stored settings. InjiTop is the shared vertical cursor: it is advanced through every
' block and left at the bottom of the last one drawn, so the caller can continue below. A chain of
' gates on PTypeChk, Siyoban5 and the PrintkakuninChk fields can end drawing after any block by
' jumping to the cleanup at J10. Any runtime error jumps to L2, which stamps an error message
' before the same cleanup.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' All x positions are offsets from PLeft within a table 180 units wide, and y positions come
    ''' from InjiTop, in whatever page units g is currently set to.
    ''' </summary>
    Private Sub 水平構面仕様作成(ByVal g As Graphics)
        ' The pen's width is switched between 0.3 for the outer frame and section rules and 0.1
        ' for inner grid lines, so its current width matters at each DrawLine below.
        Dim p1 As New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim myBrush1 As New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim myFont As System.Drawing.Font
        Dim myFontsize As Single
        Dim i, j As Integer
        Dim PaperName, KOJnm As String
        Dim WorkDate As Date
        Dim myStringFormat As New StringFormat
        Dim fSize As SizeF
        Dim fWidth, fHeight As Single

        myFontsize = 9
        ' Every later size change disposes this font before creating the next one, and J10
        ' disposes whichever font is current, so myFont must hold a live font whenever a jump to
        ' L2 or J10 can happen.
        myFont = New System.Drawing.Font(InsatuFont, myFontsize, FontStyle.Regular)

        ' From here on, any runtime error, such as a failed Base64 decode, an unconvertible date
        ' or an out-of-range array index, abandons the drawing and goes to L2, which falls through
        ' to the cleanup at J10.
        On Error GoTo L2

        ' The check runs only while PTypeChk is not 1; when it already equals 1 the block is
        ' skipped and drawing starts at once.
        If PTypeChk <> 1 Then

            ' When neither helper executable is in the startup folder, the work-file path is
            ' skipped and the settings-based path at PasswordCHK11 decides PTypeChk.
            If Dir(Application.StartupPath & "\Ta5HspCk2.exe") = "" And Dir(Application.StartupPath & "\Ta5HspCk1.exe") = "" Then
                GoTo PasswordCHK11
            End If

            ' Without the work file in TempPath, PTypeChk becomes 1 at the matching Else below.
            If Dir(TempPath & "Ta5work.DAT") <> "" Then

                fileNO = FreeFile()
                FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)

                ' The file must hold at least three lines in this order; the third is converted to
                ' a Date on assignment, so text that is not a date raises an error and goes to L2.
                PaperName = LineInput(fileNO)
                USBID = LineInput(fileNO)
                WorkDate = LineInput(fileNO)
                FileClose(fileNO)

                ' PaperName selects which process name is searched for and which value PTypeChk
                ' receives on success; any other name gives 1.
                If PaperName = "一般耐震診断" Then

                    For Each myProcess As System.Diagnostics.Process In System.Diagnostics.Process.GetProcesses()
                        If myProcess.ProcessName = "Ta5HspCk1" Then
                            ' DateDiff with "d" counts day boundaries crossed, so this passes only
                            ' when Datechk and WorkDate fall on the same calendar day; dates one
                            ' day apart give 1 and fail. The first matching process settles the
                            ' result either way, because both outcomes jump out of the loop.
                            If Math.Abs(DateDiff("d", Datechk, WorkDate)) < 1 Then
                                PTypeChk = 859746220
                                GoTo PasswordCHK20
                            End If
                            PTypeChk = 1
                            GoTo PasswordCHK20
                        End If
                    Next
                    ' Reached only when no running process carried the searched name.
                    PTypeChk = 1
PasswordCHK20:

                ElseIf PaperName = "精密耐震診断" Then

                    For Each myProcess As System.Diagnostics.Process In System.Diagnostics.Process.GetProcesses()
                        If myProcess.ProcessName = "Ta5HspCk2" Then
                            ' Same rule as the first branch, with a different process name and a
                            ' different value on success.
                            If Math.Abs(DateDiff("d", Datechk, WorkDate)) < 1 Then
                                PTypeChk = 859746225
                                GoTo PasswordCHK20A
                            End If
                            PTypeChk = 1
                            GoTo PasswordCHK20A
                        End If
                    Next
                    PTypeChk = 1
PasswordCHK20A:

                Else
                    PTypeChk = 1
                End If
            Else
                PTypeChk = 1
            End If
            GoTo PasswordCHK18

PasswordCHK11:
            ' PASSWORD1 and PASSWORD3 are stored Base64-encoded and are decoded here as UTF-8;
            ' PASSWORD3 is decoded only when it is non-empty, while PASSWORD1 is decoded
            ' unconditionally after the empty test.
            PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
            If PASSWORD1 = "" Then Close()
            Dim b() As Byte = Convert.FromBase64String(PASSWORD1)
            PASSWORD1 = System.Text.Encoding.UTF8.GetString(b)

            PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED)
            If PASSWORD3 = "" Then
            Else
                b = Convert.FromBase64String(PASSWORD3)
                PASSWORD3 = System.Text.Encoding.UTF8.GetString(b)
            End If

            ' Time_PASSWORD(0) is assembled from four settings, Ktsc01 to Ktsc04; each adds its
            ' Mid slice at TegWbb only when its value is exactly four characters long, so a
            ' missing or differently sized setting yields a shorter string rather than an error.
            Time_PASSWORD(0) = ""
            KOJnm = GetSetting("MineLix", "Settei", "Ktsc01")
            If Len(KOJnm) = 4 Then Time_PASSWORD(0) = Mid(KOJnm, TegWbb, TegWbb)
            KOJnm = GetSetting("MineLix", "Settei", "Ktsc02")
            If Len(KOJnm) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(KOJnm, TegWbb, TegWbb)
            KOJnm = GetSetting("MineLix", "Settei", "Ktsc03")
            If Len(KOJnm) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(KOJnm, TegWbb, TegWbb)
            KOJnm = GetSetting("MineLix", "Settei", "Ktsc04")
            If Len(KOJnm) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(KOJnm, TegWbb, TegWbb)

            Time_PASSWORD(3) = ""

            ' Time_PASSWORD(3) is built the same way from the ProNo01 to ProNo04 values of the
            ' abkTaPw subkey under the current user; when that subkey does not exist it stays
            ' empty.
            Dim myKey3 As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser
            myKey3 = myKey3.OpenSubKey(abkTaPw)

            If myKey3 Is Nothing Then
            Else
                KOJnm = CStr(myKey3.GetValue("ProNo01"))
                If Len(KOJnm) = 4 Then Time_PASSWORD(3) = Mid(KOJnm, TegWbb, TegWbb)
                KOJnm = CStr(myKey3.GetValue("ProNo02"))
                If Len(KOJnm) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(KOJnm, TegWbb, TegWbb)
                KOJnm = CStr(myKey3.GetValue("ProNo03"))
                If Len(KOJnm) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(KOJnm, TegWbb, TegWbb)
                KOJnm = CStr(myKey3.GetValue("ProNo04"))
                If Len(KOJnm) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(KOJnm, TegWbb, TegWbb)
            End If

            ' PTypeChk is reset to 1 here and stays 1 unless PasswordCHK10, which is called only
            ' for a non-empty PASSWORD1, changes it.
            PTypeChk = 1
            If PASSWORD1 <> "" Then Call PasswordCHK10()
PasswordCHK18:

            ' Both paths of the check meet here, and a PTypeChk of 1 closes the form.
            If PTypeChk = 1 Then Me.Close()

        End If
        '****************************************************************
        '***  水平構面
        '***************************************************************

        myFontsize = 9
        myFont.Dispose()
        myFont = New System.Drawing.Font(InsatuFont, myFontsize, FontStyle.Regular)
        p1.Width = 0.3
        InjiTop = InjiTop + 6
        ' InjiWW1 keeps the y of the table's top rule, because the vertical column lines can only
        ' be drawn later, once the table's bottom edge is known.
        InjiWW1 = InjiTop
        g.DrawLine(p1, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3

        W = ""
        W = "使用"

        ' Header labels are centred on their column: x is the column centre minus half the
        ' measured width and y is InjiTop minus half the height, both rounded to one decimal. The
        ' column centres are 5, 15, 95 and 170 units from PLeft.
        fSize = g.MeasureString(W, myFont, 3000, myStringFormat)
        fWidth = PLeft + 5 - Math.Round(fSize.Width / 2, 1)
        fHeight = InjiTop - Math.Round(fSize.Height / 2, 1)
        g.DrawString(W, myFont, Brushes.Black, fWidth, fHeight)

        W = ""
        W = "番号"

        fSize = g.MeasureString(W, myFont, 3000, myStringFormat)
        fWidth = PLeft + 15 - Math.Round(fSize.Width / 2, 1)
        fHeight = InjiTop - Math.Round(fSize.Height / 2, 1)
        g.DrawString(W, myFont, Brushes.Black, fWidth, fHeight)

        W = ""
        W = "水平構面の使用"
        fSize = g.MeasureString(W, myFont, 3000, myStringFormat)
        fWidth = PLeft + 95 - Math.Round(fSize.Width / 2, 1)
        fHeight = InjiTop - Math.Round(fSize.Height / 2, 1)
        g.DrawString(W, myFont, Brushes.Black, fWidth, fHeight)

        W = ""
        W = "床倍率"
        fSize = g.MeasureString(W, myFont, 3000, myStringFormat)
        fWidth = PLeft + 170 - Math.Round(fSize.Width / 2, 1)
        fHeight = InjiTop - Math.Round(fSize.Height / 2, 1)
        g.DrawString(W, myFont, Brushes.Black, fWidth, fHeight)

        '*************対象スパンにおける水平構面の使用状況調査書の印字。

        p1.Width = 0.1
        InjiTop = InjiTop + 3
        g.DrawLine(p1, PLeft, InjiTop, PLeft + 180, InjiTop)
        ' InjiTop now sits on the centre line of row 0; each of the 25 rows is 6 units tall, so
        ' row r is centred at InjiTop + r * 6.
        InjiTop = InjiTop + 3

        ' Rows 0 to 15 take their mark from YukaSiyoBango: a value of 1 prints a star, and any
        ' other value prints an empty string.
        For i = 0 To 15

            If YukaSiyoBango(i) = 1 Then
                W = ""
                W = "★"
            Else
                W = ""
            End If

            fSize = g.MeasureString(W, myFont, 3000, myStringFormat)
            fWidth = PLeft + 5 - Math.Round(fSize.Width / 2, 1)
            fHeight = InjiTop + i * 6 - Math.Round(fSize.Height / 2, 1)
            g.DrawString(W, myFont, Brushes.Black, fWidth, fHeight)

        Next

        ' Rows 16 to 24 take their mark from HiutiSiyoBango(0 to 8); the offset of 96 is 16 rows
        ' of 6 units, so HiutiSiyoBango(0) lands on row 16.
        For i = 0 To 8

            If HiutiSiyoBango(i) = 1 Then
                W = ""
                W = "★"
            Else
                W = ""
            End If

            fSize = g.MeasureString(W, myFont, 3000, myStringFormat)
            fWidth = PLeft + 5 - Math.Round(fSize.Width / 2, 1)
            fHeight = InjiTop + 96 + i * 6 - Math.Round(fSize.Height / 2, 1)
            g.DrawString(W, myFont, Brushes.Black, fWidth, fHeight)

        Next

        For i = 0 To 24

            ' The row numbers 1 to 25 are converted implicitly from Integer to text for W.
            W = i + 1

            fSize = g.MeasureString(W, myFont, 3000, myStringFormat)
            fWidth = PLeft + 15 - Math.Round(fSize.Width / 2, 1)
            fHeight = InjiTop + i * 6 - Math.Round(fSize.Height / 2, 1)
            g.DrawString(W, myFont, Brushes.Black, fWidth, fHeight)

        Next

        ' This gate and the ones after it let a PTypeChk of 859746225 or 759746315 through
        ' unconditionally. For any other value, including 859746220 from the first work-file
        ' branch, an empty Siyoban5 or a PrintkakuninChk field that differs from its expected
        ' number jumps to J10, so nothing after the failing gate is drawn.
        If PTypeChk <> 859746225 And PTypeChk <> 759746315 Then
            If Siyoban5 = "" Or PrintkakuninChk8 <> 19 Then GoTo J10
        End If

        '*************対象スパンにおける水平構面の使用状況調査書の内容を印字。

        myFontsize = 8
        myFont.Dispose()
        myFont = New System.Drawing.Font(InsatuFont, myFontsize, FontStyle.Regular)

        For i = 0 To 24

            ' Descriptions are drawn left-aligned at PLeft + 32 in the 8-point font. The height
            ' used for vertical centring comes from measuring "*", so every row uses one
            ' single-line height whatever the length of its text.
            W = "*"
            fSize = g.MeasureString(W, myFont, 2000, myStringFormat)

            ' The index order must match the multipliers printed for the same i further down and
            ' the star arrays above: 0 to 11 are floor boards, 12 to 15 roof boards and 16 to 24
            ' braces.
            If i = 0 Then W = "構造用合板12mm以上又は構造用ﾊﾟﾈﾙ1･2級以上、根太@340以下落し込み、N50@150以下"
            If i = 1 Then W = "構造用合板12mm以上又は構造用ﾊﾟﾈﾙ1･2級以上、根太@340以下半欠き、N50@150以下"
            If i = 2 Then W = "構造用合板12mm以上又は構造用ﾊﾟﾈﾙ1･2級以上、根太@340以下転ばし、N50@150以下"
            If i = 3 Then W = "構造用合板12mm以上又は構造用ﾊﾟﾈﾙ1･2級以上、根太@500以下落し込み、N50@150以下"
            If i = 4 Then W = "構造用合板12mm以上又は構造用ﾊﾟﾈﾙ1･2級以上、根太@500以下半欠き、N50@150以下"
            If i = 5 Then W = "構造用合板12mm以上又は構造用ﾊﾟﾈﾙ1･2級以上、根太@500以下転ばし、N50@150以下"
            If i = 6 Then W = "構造用合板24mm以上、根太なし直張り4周釘打ち、N75@150以下"
            If i = 7 Then W = "構造用合板24mm以上、根太なし直張り川の字釘打ち、N75@150以下"
            If i = 8 Then W = "幅180杉板12mm以上、根太@340以下落し込み又は半欠き、N50@150以下"
            If i = 9 Then W = "幅180杉板12mm以上、根太@340以下転ばし、N50@150以下"
            If i = 10 Then W = "幅180杉板12mm以上、根太@500以下落し込み、N50@150以下"
            If i = 11 Then W = "幅180杉板12mm以上、根太@500以下半欠き又は転ばし、N50@150以下"
            If i = 12 Then W = "5寸勾配以下、構造用合板9mm以上又は構造用ﾊﾟﾈﾙ1･2･3級、垂木@500以下転ばし、N50@150以下"
            If i = 13 Then W = "矩勾配以下、構造用合板9mm以上又は構造用ﾊﾟﾈﾙ1･2･3級、垂木@500以下転ばし、N50@150以下"
            If i = 14 Then W = "5寸勾配以下、幅180杉板9mm以上、垂木@500以下転ばし、N50@150以下"
            If i = 15 Then W = "矩勾配以下、幅180杉板9mm以上、垂木@500以下転ばし、N50@150以下"
            If i = 16 Then W = "火打ち、金物ＨＢまたは木製90*90、平均負担面積2.5㎡以下、梁背240以上"
            If i = 17 Then W = "火打ち、金物ＨＢまたは木製90*90、平均負担面積2.5㎡以下、梁背150以上"
            If i = 18 Then W = "火打ち、金物ＨＢまたは木製90*90、平均負担面積2.5㎡以下、梁背105以上"
            If i = 19 Then W = "火打ち、金物ＨＢまたは木製90*90、平均負担面積3.3㎡以下、梁背240以上"
            If i = 20 Then W = "火打ち、金物ＨＢまたは木製90*90、平均負担面積3.3㎡以下、梁背150以上"
            If i = 21 Then W = "火打ち、金物ＨＢまたは木製90*90、平均負担面積3.3㎡以下、梁背105以上"
            If i = 22 Then W = "火打ち、金物ＨＢまたは木製90*90、平均負担面積5.0㎡以下、梁背240以上"
            If i = 23 Then W = "火打ち、金物ＨＢまたは木製90*90、平均負担面積5.0㎡以下、梁背150以上"
            If i = 24 Then W = "火打ち、金物ＨＢまたは木製90*90、平均負担面積5.0㎡以下、梁背105以上"

            fWidth = PLeft + 32
            fHeight = InjiTop + i * 6 - Math.Round(fSize.Height / 2, 1)
            g.DrawString(W, myFont, Brushes.Black, fWidth, fHeight)

        Next

        If PTypeChk <> 859746225 And PTypeChk <> 759746315 Then
            ' Failing here omits the multiplier column and all of the stacked group labels.
            If Siyoban5 = "" Or PrintkakuninChk7 <> 57 Then GoTo J10
        End If

        '*************対象スパンにおける水平構面の使用状況調査書の倍率を印字。

        myFontsize = 9
        myFont.Dispose()
        myFont = New System.Drawing.Font(InsatuFont, myFontsize, FontStyle.Regular)

        For i = 0 To 24

            ' The multipliers are fixed text paired with the descriptions by index; for example,
            ' row 6 shows 3.00 against the 24mm plywood nailed directly without joists.
            If i = 0 Then W = "2.00"
            If i = 1 Then W = "1.60"
            If i = 2 Then W = "1.00"
            If i = 3 Then W = "1.40"
            If i = 4 Then W = "1.12"
            If i = 5 Then W = "0.70"
            If i = 6 Then W = "3.00"
            If i = 7 Then W = "1.20"
            If i = 8 Then W = "0.39"
            If i = 9 Then W = "0.30"
            If i = 10 Then W = "0.26"
            If i = 11 Then W = "0.24"
            If i = 12 Then W = "0.70"
            If i = 13 Then W = "0.50"
            If i = 14 Then W = "0.20"
            If i = 15 Then W = "0.10"
            If i = 16 Then W = "0.80"
            If i = 17 Then W = "0.60"
            If i = 18 Then W = "0.50"
            If i = 19 Then W = "0.48"
            If i = 20 Then W = "0.36"
            If i = 21 Then W = "0.30"
            If i = 22 Then W = "0.24"
            If i = 23 Then W = "0.18"
            If i = 24 Then W = "0.15"

            fSize = g.MeasureString(W, myFont, 3000, myStringFormat)
            fWidth = PLeft + 170 - Math.Round(fSize.Width / 2, 1)
            fHeight = InjiTop + i * 6 - Math.Round(fSize.Height / 2, 1)
            g.DrawString(W, myFont, Brushes.Black, fWidth, fHeight)

        Next

        ' The six-character floor label is stacked vertically at PLeft + 25, 3 units per
        ' character, so it spans 15 units down from row 0's centre.
        For i = 0 To 5

            If i = 0 Then W = "面"
            If i = 1 Then W = "材"
            If i = 2 Then W = "張"
            If i = 3 Then W = "り"
            If i = 4 Then W = "床"
            If i = 5 Then W = "面"

            fSize = g.MeasureString(W, myFont, 3000, myStringFormat)
            fWidth = PLeft + 25 - Math.Round(fSize.Width / 2, 1)
            fHeight = InjiTop + i * 3 - Math.Round(fSize.Height / 2, 1)
            g.DrawString(W, myFont, Brushes.Black, fWidth, fHeight)

        Next

        ' The roof label starts at offset 72, which is row 12, where the roof entries begin.
        For i = 0 To 6

            If i = 0 Then W = "面"
            If i = 1 Then W = "材"
            If i = 2 Then W = "張"
            If i = 3 Then W = "り"
            If i = 4 Then W = "屋"
            If i = 5 Then W = "根"
            If i = 6 Then W = "面"

            fSize = g.MeasureString(W, myFont, 3000, myStringFormat)
            fWidth = PLeft + 25 - Math.Round(fSize.Width / 2, 1)
            fHeight = InjiTop + 72 + i * 3 - Math.Round(fSize.Height / 2, 1)
            g.DrawString(W, myFont, Brushes.Black, fWidth, fHeight)

        Next

        '****水平構造の印字****

        If PTypeChk <> 859746225 And PTypeChk <> 759746315 Then
            ' Failing here leaves the table without its brace label, grid lines, bottom rule and
            ' frame.
            If Siyoban5 = "" Or PrintkakuninChk2 <> 35 Then GoTo J10
        End If

        For i = 0 To 6

            ' The brace label starts at offset 96, row 16, beside the brace entries.
            If i = 0 Then W = "火"
            If i = 1 Then W = "打"
            If i = 2 Then W = "ち"
            If i = 3 Then W = "水"
            If i = 4 Then W = "平"
            If i = 5 Then W = "構"
            If i = 6 Then W = "面"

            fSize = g.MeasureString(W, myFont, 3000, myStringFormat)
            fWidth = PLeft + 25 - Math.Round(fSize.Width / 2, 1)
            fHeight = InjiTop + 96 + i * 3 - Math.Round(fSize.Height / 2, 1)
            g.DrawString(W, myFont, Brushes.Black, fWidth, fHeight)

        Next

        p1.Width = 0.1

        ' Row separators sit 3 units above each row centre, at i * 6 - 3, for rows 1 to 24. Each
        ' is split around PLeft + 20 to PLeft + 30, so the stacked labels in that column are not
        ' crossed.
        For i = 1 To 24
            g.DrawLine(p1, PLeft, InjiTop + i * 6 - 3, PLeft + 20, InjiTop + i * 6 - 3)
            g.DrawLine(p1, PLeft + 30, InjiTop + i * 6 - 3, PLeft + 180, InjiTop + i * 6 - 3)
        Next

        ' These two full-width rules close the label column at the group boundaries: 3 + 66 equals
        ' 12 * 6 - 3, above row 12 where the roof rows begin, and 3 + 90 equals 16 * 6 - 3, above
        ' row 16 where the brace rows begin.
        g.DrawLine(p1, PLeft, InjiTop + 3 + 66, PLeft + 180, InjiTop + 3 + 66)
        g.DrawLine(p1, PLeft, InjiTop + 3 + 90, PLeft + 180, InjiTop + 3 + 90)

        p1.Width = 0.3
        ' Adding 3 + 144 moves InjiTop from row 0's centre to the bottom edge of row 24 (24 * 6 +
        ' 3), where the table's bottom rule goes.
        InjiTop = InjiTop + 3 + 144
        g.DrawLine(p1, PLeft, InjiTop, PLeft + 180, InjiTop)

        ' The frame verticals are drawn here only when none of the five special entries has a
        ' positive multiplier; otherwise they are drawn after the special table so they reach its
        ' bottom. The same five-way test is repeated below, and the two tests must stay in step.
        If Val(TokuYukaSiyo(0, 1)) > 0 Or Val(TokuYukaSiyo(1, 1)) > 0 Or Val(TokuYukaSiyo(2, 1)) > 0 _
        Or Val(TokuYukaSiyo(3, 1)) > 0 Or Val(TokuYukaSiyo(4, 1)) > 0 Then
        Else
            g.DrawLine(p1, PLeft, InjiWW1, PLeft, InjiTop)
            g.DrawLine(p1, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

            p1.Width = 0.1
            ' The inner dividers at 10, 20, 30 and 160 separate the mark, number, label,
            ' description and multiplier columns.
            g.DrawLine(p1, PLeft + 10, InjiWW1, PLeft + 10, InjiTop)
            g.DrawLine(p1, PLeft + 20, InjiWW1, PLeft + 20, InjiTop)
            g.DrawLine(p1, PLeft + 30, InjiWW1, PLeft + 30, InjiTop)
            g.DrawLine(p1, PLeft + 160, InjiWW1, PLeft + 160, InjiTop)

        End If

        '**********対象スパンにおける特殊水平構面使用状況調査書

        If PTypeChk <> 859746225 And PTypeChk <> 759746315 Then
            ' This gate is checked even when there are no special entries, so failing it also
            ' skips the whole calculation table.
            If Siyoban5 = "" Or PrintkakuninChk9 <> 42 Then GoTo J10
        End If

        ' Any positive multiplier among the five special entries adds a five-row table directly
        ' under the main one; with none, InjiTop stays at the main table's bottom.
        If Val(TokuYukaSiyo(0, 1)) > 0 Or Val(TokuYukaSiyo(1, 1)) > 0 Or Val(TokuYukaSiyo(2, 1)) > 0 _
        Or Val(TokuYukaSiyo(3, 1)) > 0 Or Val(TokuYukaSiyo(4, 1)) > 0 Then

            InjiTop = InjiTop + 3
            myFontsize = 9
            myFont.Dispose()
            myFont = New System.Drawing.Font(InsatuFont, myFontsize, FontStyle.Regular)

            ' Stars for the special rows come from YukaSiyoBango(17 to 21) and are placed on rows
            ' 0 to 4 of this table by subtracting 17.
            For i = 17 To 21

                If YukaSiyoBango(i) = 1 Then
                    W = ""
                    W = "★"
                Else
                    W = ""
                End If

                fSize = g.MeasureString(W, myFont, 3000, myStringFormat)
                fWidth = PLeft + 5 - fSize.Width / 2
                fHeight = InjiTop + (i - 17) * 6 - fSize.Height / 2
                g.DrawString(W, myFont, Brushes.Black, fWidth, fHeight)

            Next

            For i = 17 To 21

                ' The numbering continues as i + 14, giving 31 to 35 for i = 17 to 21.
                W = i + 14

                fSize = g.MeasureString(W, myFont, 3000, myStringFormat)
                fWidth = PLeft + 15 - fSize.Width / 2
                fHeight = InjiTop + (i - 17) * 6 - fSize.Height / 2
                g.DrawString(W, myFont, Brushes.Black, fWidth, fHeight)

            Next

            myFontsize = 8
            myFont.Dispose()
            myFont = New System.Drawing.Font(InsatuFont, myFontsize, FontStyle.Regular)

            W = "*"
            fSize = g.MeasureString(W, myFont, 2000, myStringFormat)

            For i = 1 To 5

                ' Descriptions are printed as stored in column 0 of TokuYukaSiyo for all five
                ' rows, even for rows whose multiplier is not positive.
                W = TokuYukaSiyo(i - 1, 0)
                fWidth = PLeft + 32
                fHeight = InjiTop + (i - 1) * 6 - fSize.Height / 2
                g.DrawString(W, myFont, Brushes.Black, fWidth, fHeight)

            Next

            myFontsize = 9
            myFont.Dispose()
            myFont = New System.Drawing.Font(InsatuFont, myFontsize, FontStyle.Regular)

            For i = 1 To 5

                ' A multiplier is printed only when Val reads it as positive, with two decimals;
                ' for example, "1.5" prints as 1.50, while "0" or non-numeric text prints nothing.
                If Val(TokuYukaSiyo(i - 1, 1)) > 0 Then
                    W = Format(Val(TokuYukaSiyo(i - 1, 1)), "0.00")

                    fSize = g.MeasureString(W, myFont, 3000, myStringFormat)
                    fWidth = PLeft + 170 - fSize.Width / 2
                    fHeight = InjiTop + (i - 1) * 6 - fSize.Height / 2
                    g.DrawString(W, myFont, Brushes.Black, fWidth, fHeight)

                End If

            Next

            '**********特殊水平構面の印字

            If PTypeChk <> 859746225 And PTypeChk <> 759746315 Then
                ' Failing here leaves the special rows drawn without their label, separators,
                ' bottom rule or any frame verticals.
                If Siyoban5 = "" Or PrintkakuninChk5 <> 12 Then GoTo J10
            End If

            For i = 0 To 5

                If i = 0 Then W = "特"
                If i = 1 Then W = "殊"
                If i = 2 Then W = "水"
                If i = 3 Then W = "平"
                If i = 4 Then W = "構"
                If i = 5 Then W = "面"

                fSize = g.MeasureString(W, myFont, 3000, myStringFormat)
                fWidth = PLeft + 25 - fSize.Width / 2
                fHeight = InjiTop + 3 + i * 3 - fSize.Height / 2
                g.DrawString(W, myFont, Brushes.Black, fWidth, fHeight)

            Next

            p1.Width = 0.1

            For i = 1 To 4
                g.DrawLine(p1, PLeft, InjiTop + i * 6 - 3, PLeft + 20, InjiTop + i * 6 - 3)
                g.DrawLine(p1, PLeft + 30, InjiTop + i * 6 - 3, PLeft + 180, InjiTop + i * 6 - 3)
            Next

            p1.Width = 0.3
            ' Adding 3 + 24 moves InjiTop from row 0's centre to the bottom edge of row 4 (4 * 6 +
            ' 3).
            InjiTop = InjiTop + 3 + 24
            g.DrawLine(p1, PLeft, InjiTop, PLeft + 180, InjiTop)

            ' The verticals start at InjiWW1, the top of the main table, so one set of lines spans
            ' both tables.
            g.DrawLine(p1, PLeft, InjiWW1, PLeft, InjiTop)
            g.DrawLine(p1, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

            p1.Width = 0.1
            g.DrawLine(p1, PLeft + 10, InjiWW1, PLeft + 10, InjiTop)
            g.DrawLine(p1, PLeft + 20, InjiWW1, PLeft + 20, InjiTop)
            g.DrawLine(p1, PLeft + 30, InjiWW1, PLeft + 30, InjiTop)
            g.DrawLine(p1, PLeft + 160, InjiWW1, PLeft + 160, InjiTop)

        End If

        '***************************************************************

        p1.Width = 0.3
        InjiTop = InjiTop + 4
        ' A new block begins here. InjiWW1 is reset to its top rule, and InjiWW2 below marks the
        ' line under the title, from which the inner dividers start so that the title band stays
        ' undivided.
        InjiWW1 = InjiTop
        g.DrawLine(p1, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 4
        myFontsize = 10.5
        myFont.Dispose()
        myFont = New System.Drawing.Font(InsatuFont, myFontsize, FontStyle.Regular)
        W = ""
        W = "床 倍 率 の 算 定"

        fSize = g.MeasureString(W, myFont, 5000, myStringFormat)
        ' The title is centred across the full 180-unit width, without rounding.
        fWidth = PLeft + (180 - fSize.Width) / 2
        fHeight = InjiTop - fSize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, fWidth, fHeight)

        myFontsize = 9
        myFont.Dispose()
        myFont = New System.Drawing.Font(InsatuFont, myFontsize, FontStyle.Regular)

        p1.Width = 0.1

        InjiTop = InjiTop + 4
        InjiWW2 = InjiTop

        g.DrawLine(p1, PLeft, InjiTop, PLeft + 180, InjiTop)

        If PTypeChk <> 859746225 And PTypeChk <> 759746315 Then
            ' Failing here leaves the title and its rule drawn, but no column headers and no frame
            ' for this block.
            If Siyoban5 = "" Or PrintkakuninChk0 <> 64 Then GoTo J10
        End If

        InjiTop = InjiTop + 3.5

        W = ""
        ' Header centres are 10, 30, 50, 70, 90, 110, 130 and 160 units from PLeft, halfway
        ' between the dividers drawn at the end every 20 units from 20 to 140, with the last
        ' column running from 140 to 180.
        W = "階"
        fSize = g.MeasureString(W, myFont, 5000, myStringFormat)
        fWidth = PLeft + 10 - fSize.Width / 2
        fHeight = InjiTop - fSize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, fWidth, fHeight)

        W = ""
        W = "床面積"
        fSize = g.MeasureString(W, myFont, 5000, myStringFormat)
        fWidth = PLeft + 30 - fSize.Width / 2
        fHeight = InjiTop - fSize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, fWidth, fHeight)

        W = ""
        W = "面材倍率"
        fSize = g.MeasureString(W, myFont, 5000, myStringFormat)
        fWidth = PLeft + 50 - fSize.Width / 2
        fHeight = InjiTop - fSize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, fWidth, fHeight)

        W = ""
        W = "火打倍率"
        fSize = g.MeasureString(W, myFont, 5000, myStringFormat)
        fWidth = PLeft + 70 - fSize.Width / 2
        fHeight = InjiTop - fSize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, fWidth, fHeight)

        W = ""
        W = "合計倍率"
        fSize = g.MeasureString(W, myFont, 5000, myStringFormat)
        fWidth = PLeft + 90 - fSize.Width / 2
        fHeight = InjiTop - fSize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, fWidth, fHeight)

        W = ""
        W = "面材面積"
        fSize = g.MeasureString(W, myFont, 5000, myStringFormat)
        fWidth = PLeft + 110 - fSize.Width / 2
        fHeight = InjiTop - fSize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, fWidth, fHeight)

        W = ""
        W = "面材性能"
        fSize = g.MeasureString(W, myFont, 5000, myStringFormat)
        fWidth = PLeft + 130 - fSize.Width / 2
        fHeight = InjiTop - fSize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, fWidth, fHeight)

        W = ""
        W = "平均床倍率"

        fSize = g.MeasureString(W, myFont, 5000, myStringFormat)
        fWidth = PLeft + 160 - fSize.Width / 2
        fHeight = InjiTop - fSize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, fWidth, fHeight)

        InjiTop = InjiTop + 4.5

        W = ""
        ' The same unit label goes under both the floor-area and the board-area columns, reusing
        ' one measurement.
        W = "(㎡)"
        fSize = g.MeasureString(W, myFont, 5000, myStringFormat)
        fWidth = PLeft + 30 - fSize.Width / 2
        fHeight = InjiTop - fSize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, fWidth, fHeight)
        fWidth = PLeft + 110 - fSize.Width / 2
        fHeight = InjiTop - fSize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, fWidth, fHeight)

        InjiTop = InjiTop + 3.5

        g.DrawLine(p1, PLeft, InjiTop, PLeft + 180, InjiTop)

        If PTypeChk <> 859746225 And PTypeChk <> 759746315 Then
            ' Failing here keeps the headers but omits every storey row and the closing frame.
            If Siyoban5 = "" Or PrintkakuninChk1 <> 98 Then GoTo J10
        End If

        ' Kaidate chooses the storeys: 0 prints only the first floor, 1 prints the second and
        ' first, and any other value prints the third, second and first, always from the top
        ' storey down.
        If Kaidate = 0 Then GoTo Mylabel7

        If Kaidate = 1 Then GoTo Mylabel6

        ' The loops print positions 0 to max(j, k)-1, so the non-zero entries of a storey must be packed
        ' from index 0.
        For i = 0 To 20
            ' j has not been assigned earlier in this call, so it starts from its default of 0;
            ' the later storey blocks reset it explicitly because they may follow this one.
            If Val(YukaSeinoM3(3, i)) > 0 Then j = j + 1
        Next

        ' k counts the brace entries. The loop below prints max(j, k) rows of both multipliers.
        Dim k As Integer

        k = 0
        For i = 0 To 6
            If Val(HiutiSeinoM3(3, i)) > 0 Then k = k + 1
        Next

        InjiTop = InjiTop + 3.5

        W = ""
        W = "３階"

        fSize = g.MeasureString(W, myFont, 5000, myStringFormat)
        fWidth = PLeft + 10 - fSize.Width / 2
        fHeight = InjiTop - fSize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, fWidth, fHeight)

        If TyokuYukaMensekiChk = True Then
            ' TyokuYukaMensekiChk chooses between TyokuYukaMenseki and SumYukaMenseki for the
            ' area, which is right-aligned so its text ends at PLeft + 35.
            W = Format(TyokuYukaMenseki(3), "0.00")
        Else
            W = Format(SumYukaMenseki(3), "0.00")
        End If
        fSize = g.MeasureString(W, myFont, 5000, myStringFormat)
        fWidth = PLeft + 35 - fSize.Width
        fHeight = InjiTop - fSize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, fWidth, fHeight)

        If j > 0 Or k > 0 Then
            ' Row i prints the board and brace multipliers, their sum, and the M2 and M3 values at
            ' index i. The board and brace cells are left blank when not positive, but the sum, M2
            ' and M3 are always printed, so with YukaSeinoM1 = 1.00 and HiutiSeinoM1 = 0.50 the
            ' sum reads 1.50, and a row past the shorter list still shows a number for the sum.
            For i = 0 To Math.Max(j, k) - 1
                If Val(YukaSeinoM1(3, i)) > 0 Then
                    W = Format(Val(YukaSeinoM1(3, i)), "0.00")
                Else
                    W = ""
                End If
                fSize = g.MeasureString(W, myFont, 5000, myStringFormat)
                fWidth = PLeft + 50 - fSize.Width / 2
                fHeight = InjiTop + i * 3.5 - fSize.Height / 2
                g.DrawString(W, myFont, Brushes.Black, fWidth, fHeight)

                If Val(HiutiSeinoM1(3, i)) > 0 Then
                    W = Format(Val(HiutiSeinoM1(3, i)), "0.00")
                Else
                    W = ""
                End If

                fSize = g.MeasureString(W, myFont, 5000, myStringFormat)
                fWidth = PLeft + 70 - fSize.Width / 2
                fHeight = InjiTop + i * 3.5 - fSize.Height / 2
                g.DrawString(W, myFont, Brushes.Black, fWidth, fHeight)

                W = Format(Val(YukaSeinoM1(3, i)) + Val(HiutiSeinoM1(3, i)), "0.00")

                fSize = g.MeasureString(W, myFont, 5000, myStringFormat)
                fWidth = PLeft + 90 - fSize.Width / 2
                fHeight = InjiTop + i * 3.5 - fSize.Height / 2
                g.DrawString(W, myFont, Brushes.Black, fWidth, fHeight)

                W = Format(Val(YukaSeinoM2(3, i)), "0.00")

                fSize = g.MeasureString(W, myFont, 5000, myStringFormat)
                ' The M2 and M3 values are right-aligned, ending at PLeft + 115 and PLeft + 135,
                ' unlike the centred multiplier columns.
                fWidth = PLeft + 115 - fSize.Width
                fHeight = InjiTop + i * 3.5 - fSize.Height / 2
                g.DrawString(W, myFont, Brushes.Black, fWidth, fHeight)

                W = Format(Val(YukaSeinoM3(3, i)), "0.00")
                fSize = g.MeasureString(W, myFont, 5000, myStringFormat)
                fWidth = PLeft + 135 - fSize.Width
                fHeight = InjiTop + i * 3.5 - fSize.Height / 2
                g.DrawString(W, myFont, Brushes.Black, fWidth, fHeight)

            Next
        End If

        ' The average multiplier, column 4 of Yukabairitu for this storey, is printed once, on the
        ' storey's first row.
        W = Format(Val(Yukabairitu(3, 4)), "0.00")

        fSize = g.MeasureString(W, myFont, 5000, myStringFormat)
        fWidth = PLeft + 160 - fSize.Width / 2
        fHeight = InjiTop - fSize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, fWidth, fHeight)

        ' The storey's band is max(j, k) rows of 3.5 units; for example, j = 2 and k = 3 move
        ' InjiTop by 10.5. A storey with no entries still advances one row, so its label and area
        ' keep a band of their own.
        If j > k Then
            InjiTop = InjiTop + 3.5 * j
        Else
            InjiTop = InjiTop + 3.5 * k
        End If

        If j = 0 And k = 0 Then
            InjiTop = InjiTop + 3.5
        End If

        g.DrawLine(p1, PLeft, InjiTop, PLeft + 180, InjiTop)

        '********2階

Mylabel6:
        ' The counts are reset here because the third-floor block may already have set them.
        j = 0
        For i = 0 To 20
            If Val(YukaSeinoM3(2, i)) > 0 Then j = j + 1
        Next

        k = 0
        For i = 0 To 6
            If Val(HiutiSeinoM3(2, i)) > 0 Then k = k + 1
        Next

        InjiTop = InjiTop + 3.5

        W = ""
        W = "２階"

        fSize = g.MeasureString(W, myFont, 5000, myStringFormat)
        fWidth = PLeft + 10 - fSize.Width / 2
        fHeight = InjiTop - fSize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, fWidth, fHeight)

        If TyokuYukaMensekiChk = True Then
            W = Format(TyokuYukaMenseki(2), "0.00")
        Else
            W = Format(SumYukaMenseki(2), "0.00")
        End If

        fSize = g.MeasureString(W, myFont, 5000, myStringFormat)
        fWidth = PLeft + 35 - fSize.Width
        fHeight = InjiTop - fSize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, fWidth, fHeight)

        If j > 0 Or k > 0 Then
            For i = 0 To Math.Max(j, k) - 1
                If Val(YukaSeinoM1(2, i)) > 0 Then
                    W = Format(Val(YukaSeinoM1(2, i)), "0.00")
                Else
                    W = ""
                End If
                fSize = g.MeasureString(W, myFont, 5000, myStringFormat)
                fWidth = PLeft + 50 - fSize.Width / 2
                fHeight = InjiTop + i * 3.5 - fSize.Height / 2
                g.DrawString(W, myFont, Brushes.Black, fWidth, fHeight)

                If Val(HiutiSeinoM1(2, i)) > 0 Then
                    W = Format(Val(HiutiSeinoM1(2, i)), "0.00")
                Else
                    W = ""
                End If

                fSize = g.MeasureString(W, myFont, 5000, myStringFormat)
                fWidth = PLeft + 70 - fSize.Width / 2
                fHeight = InjiTop + i * 3.5 - fSize.Height / 2
                g.DrawString(W, myFont, Brushes.Black, fWidth, fHeight)

                W = Format(Val(YukaSeinoM1(2, i)) + Val(HiutiSeinoM1(2, i)), "0.00")

                fSize = g.MeasureString(W, myFont, 5000, myStringFormat)
                fWidth = PLeft + 90 - fSize.Width / 2
                fHeight = InjiTop + i * 3.5 - fSize.Height / 2
                g.DrawString(W, myFont, Brushes.Black, fWidth, fHeight)

                W = Format(Val(YukaSeinoM2(2, i)), "0.00")

                fSize = g.MeasureString(W, myFont, 5000, myStringFormat)
                fWidth = PLeft + 115 - fSize.Width
                fHeight = InjiTop + i * 3.5 - fSize.Height / 2
                g.DrawString(W, myFont, Brushes.Black, fWidth, fHeight)

                W = Format(Val(YukaSeinoM3(2, i)), "0.00")

                fSize = g.MeasureString(W, myFont, 5000, myStringFormat)
                fWidth = PLeft + 135 - fSize.Width
                fHeight = InjiTop + i * 3.5 - fSize.Height / 2
                g.DrawString(W, myFont, Brushes.Black, fWidth, fHeight)

            Next
        End If

        ' Same layout as the third floor, with storey index 2 in every array.
        W = Format(Val(Yukabairitu(2, 4)), "0.00")

        fSize = g.MeasureString(W, myFont, 5000, myStringFormat)
        fWidth = PLeft + 160 - fSize.Width / 2
        fHeight = InjiTop - fSize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, fWidth, fHeight)

        If j > k Then
            InjiTop = InjiTop + 3.5 * j
        Else
            InjiTop = InjiTop + 3.5 * k
        End If

        If j = 0 And k = 0 Then
            InjiTop = InjiTop + 3.5
        End If

        g.DrawLine(p1, PLeft, InjiTop, PLeft + 180, InjiTop)

        '********1階

Mylabel7:

        ' The first floor is always printed, whatever Kaidate is.
        j = 0
        For i = 0 To 20
            If YukaSeinoM3(1, i) > 0 Then j = j + 1
        Next

        k = 0
        For i = 0 To 6
            If HiutiSeinoM3(1, i) > 0 Then k = k + 1
        Next

        InjiTop = InjiTop + 3.5
        W = ""
        W = "１階"

        fSize = g.MeasureString(W, myFont, 5000, myStringFormat)
        fWidth = PLeft + 10 - fSize.Width / 2
        fHeight = InjiTop - fSize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, fWidth, fHeight)

        If TyokuYukaMensekiChk = True Then
            W = Format(TyokuYukaMenseki(1), "0.00")
        Else
            W = Format(SumYukaMenseki(1), "0.00")
        End If

        fSize = g.MeasureString(W, myFont, 5000, myStringFormat)
        fWidth = PLeft + 35 - fSize.Width
        fHeight = InjiTop - fSize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, fWidth, fHeight)

        If j > 0 Or k > 0 Then
            For i = 0 To Math.Max(j, k) - 1
                If Val(YukaSeinoM1(1, i)) > 0 Then
                    W = Format(Val(YukaSeinoM1(1, i)), "0.00")
                Else
                    W = ""
                End If
                fSize = g.MeasureString(W, myFont, 5000, myStringFormat)
                fWidth = PLeft + 50 - fSize.Width / 2
                fHeight = InjiTop + i * 3.5 - fSize.Height / 2
                g.DrawString(W, myFont, Brushes.Black, fWidth, fHeight)

                If Val(HiutiSeinoM1(1, i)) > 0 Then
                    W = Format(Val(HiutiSeinoM1(1, i)), "0.00")
                Else
                    W = ""
                End If

                fSize = g.MeasureString(W, myFont, 5000, myStringFormat)
                fWidth = PLeft + 70 - fSize.Width / 2
                fHeight = InjiTop + i * 3.5 - fSize.Height / 2
                g.DrawString(W, myFont, Brushes.Black, fWidth, fHeight)

                W = Format(Val(YukaSeinoM1(1, i)) + Val(HiutiSeinoM1(1, i)), "0.00")

                fSize = g.MeasureString(W, myFont, 5000, myStringFormat)
                fWidth = PLeft + 90 - fSize.Width / 2
                fHeight = InjiTop + i * 3.5 - fSize.Height / 2
                g.DrawString(W, myFont, Brushes.Black, fWidth, fHeight)

                W = Format(Val(YukaSeinoM2(1, i)), "0.00")

                fSize = g.MeasureString(W, myFont, 5000, myStringFormat)
                fWidth = PLeft + 115 - fSize.Width
                fHeight = InjiTop + i * 3.5 - fSize.Height / 2
                g.DrawString(W, myFont, Brushes.Black, fWidth, fHeight)

                W = Format(Val(YukaSeinoM3(1, i)), "0.00")

                fSize = g.MeasureString(W, myFont, 5000, myStringFormat)
                fWidth = PLeft + 135 - fSize.Width
                fHeight = InjiTop + i * 3.5 - fSize.Height / 2
                g.DrawString(W, myFont, Brushes.Black, fWidth, fHeight)

            Next
        End If

        W = Format(Val(Yukabairitu(1, 4)), "0.00")

        fSize = g.MeasureString(W, myFont, 5000, myStringFormat)
        fWidth = PLeft + 160 - fSize.Width / 2
        fHeight = InjiTop - fSize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, fWidth, fHeight)

        ' The last storey's bottom rule uses the heavier pen and closes the block's frame: the
        ' outer verticals run from InjiWW1 and the inner dividers from InjiWW2.
        p1.Width = 0.3
        If j > k Then
            InjiTop = InjiTop + 3.5 * j
        Else
            InjiTop = InjiTop + 3.5 * k
        End If

        If j = 0 And k = 0 Then
            InjiTop = InjiTop + 3.5
        End If

        g.DrawLine(p1, PLeft, InjiTop, PLeft + 180, InjiTop)
        g.DrawLine(p1, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(p1, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)
        p1.Width = 0.1
        g.DrawLine(p1, PLeft + 20, InjiWW2, PLeft + 20, InjiTop)
        g.DrawLine(p1, PLeft + 40, InjiWW2, PLeft + 40, InjiTop)
        g.DrawLine(p1, PLeft + 60, InjiWW2, PLeft + 60, InjiTop)
        g.DrawLine(p1, PLeft + 80, InjiWW2, PLeft + 80, InjiTop)
        g.DrawLine(p1, PLeft + 100, InjiWW2, PLeft + 100, InjiTop)
        g.DrawLine(p1, PLeft + 120, InjiWW2, PLeft + 120, InjiTop)
        g.DrawLine(p1, PLeft + 140, InjiWW2, PLeft + 140, InjiTop)

        ' Normal completion skips the error handler.
        GoTo J10
L2:
        ' Reached through On Error from any runtime error above. The message is drawn large in
        ' silver, centred at x = 105 without PLeft and at PTop + 140, over whatever was drawn
        ' before the error.
        myFontsize = 72
        myFont.Dispose()
        myFont = New System.Drawing.Font("ＭＳ ゴシック", myFontsize, FontStyle.Bold)
        W = ""
        W = "Print Error"
        fSize = g.MeasureString(W, myFont, 5000, myStringFormat)
        fWidth = 105 - fSize.Width / 2
        fHeight = PTop + 140 - fSize.Height / 2
        g.DrawString(W, myFont, Brushes.Silver, fWidth, fHeight)
J10:
        ' Cleanup runs on every exit, including gate jumps and the error path, and it relies on
        ' myFont, myBrush1 and p1 all having been created at the top.
        myFont.Dispose()
        myBrush1.Dispose()
        p1.Dispose()
    End Sub
End Class
