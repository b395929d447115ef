Imports Microsoft.VisualBasic.PowerPacks
Imports Microsoft.Win32  'Registory操作に必要

Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws one framed table of wall strength elements onto g for the floor in MMkai and the
    ''' direction in HokoChk. It starts at the shared InjiTop cursor and leaves InjiTop below the
    ''' section, so the next block can follow. A check near the top fixes PTypeChk. That value,
    ''' together with Siyoban5 and the PrintkakuninChk flags, decides how many stages appear: title,
    ''' header, rows, totals and the specification row. PageKento splits a long table over two
    ''' calls. Any runtime error jumps to a handler that stamps Print Error over the page.
    ''' </summary>
    Private Sub 耐力要素精密１(ByVal g As Graphics)
        ' MySub receives the first line of the work file. That item name selects which helper
        ' process name and which pass value apply in the scan below.
        Dim MySub As String
        ' sadate receives the third line of the work file. It is compared with Datechk in whole
        ' days, so only the calendar day matters and not the time of day.
        Dim sadate As Date
        ' sw5 holds each raw setting or registry value in turn. Its length is tested before a
        ' slice of it is taken, so an unexpected value is skipped rather than sliced.
        Dim sw5 As String   'ﾜｰｸ
        Dim wk1(4) As Single        'ﾜｰｸ
        ' y and z are the first and last row numbers printed in this call. PageKento sets them
        ' just before the row loop, and both the row pitch and the final cursor advance are
        ' measured from y.
        Dim y As Integer
        Dim z As Integer
        ' zz is the row counter of both the X and Y loops. Its value after the loop, one past z,
        ' is reused to move the cursor below the rows, so it must not be changed inside the loop
        ' body.
        Dim zz As Integer
        ' WW1 is reset to 0 before the table and set to 1 by any open wall row. The footnote test
        ' at the end compares it with 1, so a numeric 0 or 1 is all it ever holds here.
        Dim WW1 As Object   'ﾜｰｸ
        ' The font created here is replaced before its first use. Every later change of size or
        ' face disposes the old Font before creating the next one, so only one Font object from
        ' this variable is alive at a time.
        Dim Fcpy9 As New Font(InsatuFont, 9, FontStyle.Regular)   '印刷ﾌｫﾝﾄ
        ' ColorTranslator.FromOle turns the RGB value into black. This one pen draws every rule
        ' and frame line in the section. Only its Width changes, between 0.3 for the heavy outer
        ' and title rules and 0.1 for the thin inner rules.
        Dim ipen As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))   '黒ペン
        Dim fbru As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0))) '黒

        ' Fsiz is the point size for the next Font created from InsatuFont: 9 for the title,
        ' header and totals, 8 for data rows and the footnote, and 72 for the error stamp.
        Dim Fsiz As Single  'ﾌｫﾝﾄサイズ
        ' bTx and bTy are the top-left corner passed to DrawString. Each cell recomputes them from
        ' PLeft, InjiTop and the measured size, so no value carries over from one cell to the
        ' next.
        Dim bTx As Single, bTy As Single    'ｲﾝﾃﾞｨｹｰﾀｰ
        ' The default StringFormat is passed to every MeasureString call, so every width used for
        ' right alignment is measured the same way.
        Dim ofmt As New StringFormat()  '書式指定

        ' 文字列の幅を取得します。
        Dim canvasSizeF As SizeF    '文字の大きさ

        ' Any runtime error from here on jumps to Err_Renamed, including errors in the licence
        ' file read and the registry reads. The section is not finished after that; the error
        ' stamp is drawn over whatever was already printed.
        On Error GoTo Err_Renamed

        ' The licence check runs only when PTypeChk is not already 1. Once any path here sets it
        ' to 1, later calls skip the whole block and close the form at once.
        If PTypeChk <> 1 Then
            ' Dir returns an empty string when the file is absent, so this branch runs when either
            ' helper executable is in the application folder. When neither is present, the
            ' stored-settings check in the Else part runs instead. Both branches end by setting
            ' PTypeChk.
            If (Dir(Application.StartupPath & "\Ta5HspCk2.exe") <> "") Or (Dir(Application.StartupPath & "\Ta5HspCk1.exe") <> "") Then
                ' A missing work file in TempPath is handled like a failed check: PTypeChk becomes
                ' 1 and no process scan takes place.
                If Dir(TempPath & "Ta5work.DAT") = "" Then
                    PTypeChk = 1
                Else
                    ' FreeFile returns a file number that is not in use. It is kept in the shared
                    ' fileNO, and the same number is passed to the three reads and to the close.
                    fileNO = FreeFile()
                    ' The three reads below expect the lines in the order item name, USBID, date.
                    ' If the file has fewer lines, LineInput raises an error at end of file, and
                    ' control goes to Err_Renamed.
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    MySub = LineInput(fileNO) '項目名
                    ' USBID is a shared variable, so the value read here stays available to other
                    ' code after this Sub returns.
                    USBID = LineInput(fileNO) 'USBID
                    ' LineInput returns text and assigning it to a Date converts it. A line that
                    ' is not a date raises an error, and the page ends in the Print Error stamp.
                    sadate = LineInput(fileNO)  'Date1

                    ' The file is closed before the process list is scanned, so it is not held
                    ' open during that loop.
                    FileClose(fileNO)

                    ' The item name must match one of the two literals exactly, including
                    ' full-width characters. Any other text falls through to the final Else, which
                    ' sets PTypeChk to 1.
                    If MySub = "一般耐震診断" Then
                        ' The first running process with the helper's name decides the result. The
                        ' date must also match, or PTypeChk becomes 1 even though the helper is
                        ' running.
                        For Each prc As Process In System.Diagnostics.Process.GetProcesses
                            ' ProcessName is the executable name without its .exe extension, so
                            ' this test matches the helper whose file Dir found in the application
                            ' folder.
                            If prc.ProcessName = "Ta5HspCk1" Then
                                ' The check passes only when DateDiff reports zero days between
                                ' Datechk and the date read from the work file.
                                If Math.Abs(DateDiff("d", Datechk, sadate)) < 1 Then
                                    ' This fixed value is set only on the 一般耐震診断 path. The stage
                                    ' checks further down do not accept it, so on this path those
                                    ' checks depend on Siyoban5 and the PrintkakuninChk flags.
                                    PTypeChk = 859746220
                                    ' The GoTo jumps past the fallback that sets PTypeChk to 1.
                                    ' Without the jump, a found helper would still end as 1.
                                    GoTo PrcChk1
                                Else
                                    ' A date mismatch ends the scan at once with PTypeChk at 1.
                                    ' Any later process with the same name is not examined.
                                    PTypeChk = 1
                                    GoTo PrcChk1
                                End If
                            End If
                        Next

                        ' This is reached only when no process with the helper's name was found.
                        PTypeChk = 1
' Both jumps from the loop land here, past the fallback assignment. Control then leaves the If
' without touching PTypeChk again.
PrcChk1:

                    Else
                        ' This path mirrors the one above, with the other helper name and its own
                        ' pass value.
                        If MySub = "精密耐震診断" Then
                            For Each prc As Process In System.Diagnostics.Process.GetProcesses
                                If prc.ProcessName = "Ta5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, sadate)) < 1 Then
                                        ' This is one of the two values the stage checks accept
                                        ' directly. With it, every stage prints regardless of
                                        ' Siyoban5 and the PrintkakuninChk flags.
                                        PTypeChk = 859746225
                                        GoTo PrcChk2
                                    Else
                                        ' As on the other path, a date mismatch sets PTypeChk to 1
                                        ' and stops the scan at the first matching process.
                                        PTypeChk = 1
                                        GoTo PrcChk2
                                    End If
                                End If
                            Next

                            ' Reached only when the loop ends without finding a process with the
                            ' helper's name.
                            PTypeChk = 1
' Both jumps from the loop above arrive here, skipping the fallback assignment.
PrcChk2:

                        Else
                            ' Any item name other than the two diagnosis kinds counts as
                            ' unlicensed.
                            PTypeChk = 1
                        End If
                    End If
                End If
            Else
                ' With neither helper file present, the value stored under RG1REED, RG2REED and
                ' RG3REED is read through GetSetting. The empty default comes back when nothing is
                ' stored.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then
                    ' Closing the form does not leave this Sub. The lines below still run in this
                    ' same call.
                    Me.Close()
                End If
                ' FromBase64String raises an error on text that is not valid Base64, which sends
                ' control to the error handler. An empty string gives an empty array, so PASSWORD1
                ' stays empty.
                Dim by1() As Byte = System.Convert.FromBase64String(PASSWORD1)
                ' The Base64 bytes are read back as UTF-8 text, and the decoded text replaces the
                ' encoded value in PASSWORD1 for the call below.
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(by1)

                ' PASSWORD3 comes from the RG4REED key. Unlike PASSWORD1, an empty value is left
                ' as it is, decoding is skipped, and the form is not closed.
                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                If PASSWORD3 = "" Then
                Else
                    Dim by3() As Byte = System.Convert.FromBase64String(PASSWORD3)
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(by3)
                End If

                ' Time_PASSWORD(0) is cleared first, so pieces from an earlier call never carry
                ' over into this one.
                Time_PASSWORD(0) = ""
                ' The settings Ktsc01 to Ktsc04 are read one after another from the same section,
                ' and each one may add a single slice.
                sw5 = GetSetting("MineLix", "Settei", "Ktsc01", "")
                ' Only a value exactly four characters long contributes a piece. Any other length,
                ' including a missing setting, is skipped, so Time_PASSWORD(0) can end up shorter
                ' than four pieces.
                If Len(sw5) = 4 Then
                    ' Mid takes TegWbb characters starting at position TegWbb. The same slice is
                    ' taken from each of the four settings, in order Ktsc01 to Ktsc04.
                    Time_PASSWORD(0) = Mid(sw5, TegWbb, TegWbb)
                End If
                ' Each later slice is appended, so the pieces in Time_PASSWORD(0) keep the order
                ' Ktsc01, Ktsc02, Ktsc03, Ktsc04.
                sw5 = GetSetting("MineLix", "Settei", "Ktsc02", "")
                If Len(sw5) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(sw5, TegWbb, TegWbb)
                End If
                sw5 = GetSetting("MineLix", "Settei", "Ktsc03", "")
                If Len(sw5) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(sw5, TegWbb, TegWbb)
                End If
                sw5 = GetSetting("MineLix", "Settei", "Ktsc04", "")
                If Len(sw5) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(sw5, TegWbb, TegWbb)
                End If

                ' The registry values are read in order ProNo01 to ProNo04 with the same length-4
                ' rule and the same slice. A missing subkey leaves Time_PASSWORD(3) empty.
                Time_PASSWORD(3) = ""

                ' Only the current user's hive is searched. A value stored under another hive is
                ' not seen by this check.
                Dim regkey As RegistryKey
                regkey = Registry.CurrentUser
                ' OpenSubKey with just a name opens the key read-only. It returns Nothing when
                ' abkTaPw does not exist, and the test below relies on that.
                regkey = regkey.OpenSubKey(abkTaPw)
                If regkey Is Nothing Then
                Else
                    ' GetValue returns Nothing for a missing value. Len of Nothing is 0, so that
                    ' piece is skipped rather than raising an error.
                    sw5 = regkey.GetValue("ProNo01")
                    If Len(sw5) = 4 Then
                        Time_PASSWORD(3) = Mid(sw5, TegWbb, TegWbb)
                    End If
                    sw5 = regkey.GetValue("ProNo02")
                    If Len(sw5) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(sw5, TegWbb, TegWbb)
                    End If
                    sw5 = regkey.GetValue("ProNo03")
                    If Len(sw5) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(sw5, TegWbb, TegWbb)
                    End If
                    sw5 = regkey.GetValue("ProNo04")
                    If Len(sw5) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(sw5, TegWbb, TegWbb)
                    End If
                End If

                ' PTypeChk is reset to 1 first. It stays 1 unless PasswordCHK10 changes it, which
                ' is skipped entirely when no PASSWORD1 is stored.
                PTypeChk = 1
                If PASSWORD1 = "" Then
                Else
                    ' PasswordCHK10 runs only after PASSWORD1, PASSWORD3 and both Time_PASSWORD
                    ' entries have been refreshed in this call, so it always sees this call's
                    ' values.
                    Call PasswordCHK10()
                End If

            End If

            ' Closing here does not return from the Sub. The title is still drawn below, and the
            ' stage checks decide how much more appears.
            If PTypeChk = 1 Then
                '立ち上がり時の印刷の制約
                Me.Close()
            End If
        End If

        ' WW1 becomes 1 only when a printed row is an open wall. It controls the footnote at the
        ' bottom of the section.
        WW1 = 0
        ' The title and header are printed at 9 points. The 9-point font from the declaration is
        ' replaced here with a fresh one.
        Fsiz = 9
        Fcpy9.Dispose()
        Fcpy9 = New Font(InsatuFont, Fsiz, FontStyle.Regular)   '印刷ﾌｫﾝﾄ


        ' The 5-unit gap separates this section from whatever was printed above it on the shared
        ' InjiTop cursor.
        InjiTop = InjiTop + 5
        ' The top border uses the heavy 0.3 width. The pen keeps this width until after the rule
        ' below the title is drawn.
        ipen.Width = 0.3    '線太さ
        ' InjiWW1 keeps the top edge of the section. The left and right frame lines at the end run
        ' from here down to the final cursor.
        InjiWW1 = InjiTop
        ' The top rule spans PLeft to PLeft + 181. Every full-width rule in the section uses this
        ' same 181-unit span.
        g.DrawLine(ipen, PLeft, InjiTop, PLeft + 181, InjiTop)

        ' The title line sits 3 units below the top rule. With the half-height lift applied below,
        ' the title is centred on that line.
        InjiTop = InjiTop + 3
        ' HokoChk True means the X direction. An MMkai outside 1 to 3 leaves W with its previous
        ' text, which is then printed as the title.
        If HokoChk = True Then
            ' The floor tests are separate Ifs. For MMkai 2, only the second assignment fires.
            If MMkai = 1 Then
                W = "１階　Ｘ方向耐力要素計算－１"
            End If

            If MMkai = 2 Then
                W = "２階　Ｘ方向耐力要素計算－１"
            End If

            If MMkai = 3 Then
                W = "３階　Ｘ方向耐力要素計算－１"
            End If
        Else
            ' The Y-direction titles follow the same floor rule and have the same fallback when
            ' MMkai is outside 1 to 3.
            If MMkai = 1 Then
                W = "１階　Ｙ方向耐力要素計算－１"
            End If

            If MMkai = 2 Then
                W = "２階　Ｙ方向耐力要素計算－１"
            End If

            If MMkai = 3 Then
                W = "３階　Ｙ方向耐力要素計算－１"
            End If
        End If


        ' The layout width of 5000 is only a wrapping limit for the measurement. Every string here
        ' is far shorter, so it is measured on one line.
        canvasSizeF = g.MeasureString(W, Fcpy9, 5000, ofmt)

        ' The title is centred across the 181-unit table width. For a measured width of 40 it
        ' starts at PLeft + 70.5.
        bTx = PLeft + (181 - canvasSizeF.Width) / 2.0F
        ' Subtracting half the height centres the text vertically on the cursor line instead of
        ' hanging it below.
        bTy = InjiTop - (canvasSizeF.Height / 2.0F)

        g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)

        ' The cursor moves 3 below the title line. That y becomes the rule between the title and
        ' the header, 6 units below the section top.
        InjiTop = InjiTop + 3
        ' InjiWW3 marks the gap between the title and the header. The heavy rule is drawn there
        ' only after the header text is placed.
        InjiWW3 = InjiTop

        ' From here on, each stage prints only if PTypeChk holds one of two fixed values, or if
        ' Siyoban5 is non-empty and that stage's own PrintkakuninChk flag holds its fixed value.
        ' The value set when the 一般耐震診断 helper is found is not one of the two, so on that path
        ' every stage depends on the Siyoban5 branch alone.
        If PTypeChk <> 859746225 And PTypeChk <> 759746315 And (Siyoban5 = "" Or PrintkakuninChk3 <> 47) Then
            ' Returning here leaves only the top rule and the title. The closing rule and the side
            ' frame lines drawn at the end of the Sub are never reached.
            Exit Sub
        End If

        ' The header line sits 3 below the title rule. That puts it 9 units below InjiWW1: 3 for
        ' the title, 3 for the title rule and 3 more here.
        InjiTop = InjiTop + 3
        ' The first column shows the coordinate across the direction being checked. An X-direction
        ' table therefore starts with the Y coordinate.
        If HokoChk = True Then
            ' In the X table the first column is Ｙ座標 and the second is Ｘ座標. The Y table swaps the
            ' two, and the row values follow the same order.
            W = "Ｙ座標"
        Else
            W = "Ｘ座標"
        End If

        ' 文字列の幅を取得します。
        canvasSizeF = g.MeasureString(W, Fcpy9, 5000, ofmt)

        ' Headers and values share one rule: the right edge of the text sits at PLeft plus the
        ' column offset. The offsets are 13, 26, 41, 58, 73, 88, 106, 115, 130, 139, 148, 163 and
        ' 178.
        bTx = PLeft + 13 - canvasSizeF.Width
        ' Header cells are centred vertically on the header line. Data rows further down are drawn
        ' from their top edge instead.
        bTy = InjiTop - (canvasSizeF.Height / 2.0F)
        g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)

        If HokoChk = True Then
            W = "Ｘ座標"
        Else
            W = "Ｙ座標"
        End If

        ' 文字列の幅を取得します。
        canvasSizeF = g.MeasureString(W, Fcpy9, 5000, ofmt)

        ' For a header 10 units wide, the second coordinate header runs from PLeft + 16 to its
        ' edge at PLeft + 26.
        bTx = PLeft + 26 - canvasSizeF.Width
        bTy = InjiTop - (canvasSizeF.Height / 2.0F)
        g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)

        W = "仕　様"

        ' 文字列の幅を取得します。
        canvasSizeF = g.MeasureString(W, Fcpy9, 5000, ofmt)

        bTx = PLeft + 41 - canvasSizeF.Width
        bTy = InjiTop - (canvasSizeF.Height / 2.0F)
        g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)

        W = "基準耐力"

        ' 文字列の幅を取得します。
        canvasSizeF = g.MeasureString(W, Fcpy9, 5000, ofmt)

        ' For a measured width of 14, 基準耐力 starts at PLeft + 44 and ends at 58. kN/m and the plain
        ' strength values share that edge.
        bTx = PLeft + 58 - canvasSizeF.Width
        bTy = InjiTop - (canvasSizeF.Height / 2.0F)
        g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)

        W = "基準剛性"

        ' 文字列の幅を取得します。
        canvasSizeF = g.MeasureString(W, Fcpy9, 5000, ofmt)

        ' 基準剛性 ends at 73. kN/rad/m and the row stiffness values are right-aligned to the same
        ' edge.
        bTx = PLeft + 73 - canvasSizeF.Width
        bTy = InjiTop - (canvasSizeF.Height / 2.0F)
        g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)

        W = "壁　長"

        ' 文字列の幅を取得します。
        canvasSizeF = g.MeasureString(W, Fcpy9, 5000, ofmt)

        bTx = PLeft + 88 - canvasSizeF.Width
        bTy = InjiTop - (canvasSizeF.Height / 2.0F)
        g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)

        ' 開口 sits over two sub-columns, 種類 ending at 106 and 係数 ending at 115, which are printed
        ' on the unit line below.
        W = "開口"

        ' 文字列の幅を取得します。
        canvasSizeF = g.MeasureString(W, Fcpy9, 5000, ofmt)

        bTx = PLeft + 106 - canvasSizeF.Width
        bTy = InjiTop - (canvasSizeF.Height / 2.0F)
        g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)

        W = "有効長"

        ' 文字列の幅を取得します。
        canvasSizeF = g.MeasureString(W, Fcpy9, 5000, ofmt)

        ' 有効長 ends at 130. Its unit m ends 3 units short of that, at 127.
        bTx = PLeft + 130 - canvasSizeF.Width
        bTy = InjiTop - (canvasSizeF.Height / 2.0F)
        g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)

        W = "接合"

        ' 文字列の幅を取得します。
        canvasSizeF = g.MeasureString(W, Fcpy9, 5000, ofmt)

        ' 接合 ends at 139, and the unit line adds 係数 directly under it at the same edge.
        bTx = PLeft + 139 - canvasSizeF.Width
        bTy = InjiTop - (canvasSizeF.Height / 2.0F)
        g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)

        W = "劣化"

        ' 文字列の幅を取得します。
        canvasSizeF = g.MeasureString(W, Fcpy9, 5000, ofmt)

        ' 劣化 ends at 148, and 係数 is added under it on the unit line.
        bTx = PLeft + 148 - canvasSizeF.Width
        bTy = InjiTop - (canvasSizeF.Height / 2.0F)
        g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)

        W = "修正耐力"

        ' 文字列の幅を取得します。
        canvasSizeF = g.MeasureString(W, Fcpy9, 5000, ofmt)

        ' 修正耐力 ends at 163. kN, the row values and the ∑耐力 total all end at this same edge.
        bTx = PLeft + 163 - canvasSizeF.Width
        bTy = InjiTop - (canvasSizeF.Height / 2.0F)
        g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)

        W = "修正剛性"

        ' 文字列の幅を取得します。
        canvasSizeF = g.MeasureString(W, Fcpy9, 5000, ofmt)

        ' 修正剛性 ends at 178, 3 units inside the 181 frame edge. kN/rad, the row values and the ∑剛性
        ' total share this edge.
        bTx = PLeft + 178 - canvasSizeF.Width
        bTy = InjiTop - (canvasSizeF.Height / 2.0F)
        g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)

        ' This is the unit line. Blank positions stay blank because those columns have no unit.
        InjiTop = InjiTop + 4

        W = "m"

        ' 文字列の幅を取得します。
        canvasSizeF = g.MeasureString(W, Fcpy9, 5000, ofmt)

        ' Each m ends 3 units left of its column edge: 10 for 13, 23 for 26, 85 for 88 and 127 for
        ' 130.
        bTx = PLeft + 10 - canvasSizeF.Width
        bTy = InjiTop - (canvasSizeF.Height / 2.0F)
        g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)

        ' The width of "m" measured above is reused for the other "m" positions, since the text is
        ' the same.
        bTx = PLeft + 23 - canvasSizeF.Width
        bTy = InjiTop - (canvasSizeF.Height / 2.0F)
        g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)

        bTx = PLeft + 85 - canvasSizeF.Width
        bTy = InjiTop - (canvasSizeF.Height / 2.0F)
        g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)

        bTx = PLeft + 127 - canvasSizeF.Width
        bTy = InjiTop - (canvasSizeF.Height / 2.0F)
        g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)

        W = "種類"
        ' 文字列の幅を取得します。
        canvasSizeF = g.MeasureString(W, Fcpy9, 5000, ofmt)

        ' 種類 ends at 106 under 開口, the same edge used for the 窓 and 掃出 labels in the rows.
        bTx = PLeft + 106 - canvasSizeF.Width
        bTy = InjiTop - (canvasSizeF.Height / 2.0F)
        g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)

        W = "係数"
        ' 文字列の幅を取得します。
        canvasSizeF = g.MeasureString(W, Fcpy9, 5000, ofmt)

        ' 係数 ends at 115. This is the edge for the column 14 values, or 1.00 for code 201, in the
        ' rows.
        bTx = PLeft + 115 - canvasSizeF.Width
        bTy = InjiTop - (canvasSizeF.Height / 2.0F)
        g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)

        ' The measured width of 係数 is reused for the 139 and 148 columns.
        bTx = PLeft + 139 - canvasSizeF.Width
        bTy = InjiTop - (canvasSizeF.Height / 2.0F)
        g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)

        bTx = PLeft + 148 - canvasSizeF.Width
        bTy = InjiTop - (canvasSizeF.Height / 2.0F)
        g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)

        W = "kN/m"
        ' 文字列の幅を取得します。
        canvasSizeF = g.MeasureString(W, Fcpy9, 5000, ofmt)

        ' kN/m ends at 58, flush with 基準耐力 on the line above.
        bTx = PLeft + 58 - canvasSizeF.Width
        bTy = InjiTop - (canvasSizeF.Height / 2.0F)
        g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)

        W = "kN/rad/m"
        ' 文字列の幅を取得します。
        canvasSizeF = g.MeasureString(W, Fcpy9, 5000, ofmt)

        ' kN/rad/m ends at 73 under 基準剛性. It is the widest unit text, so it reaches furthest to
        ' the left of that edge.
        bTx = PLeft + 73 - canvasSizeF.Width
        bTy = InjiTop - (canvasSizeF.Height / 2.0F)
        g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)

        W = "kN"
        ' 文字列の幅を取得します。
        canvasSizeF = g.MeasureString(W, Fcpy9, 5000, ofmt)

        bTx = PLeft + 163 - canvasSizeF.Width
        bTy = InjiTop - (canvasSizeF.Height / 2.0F)
        g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)

        W = "kN/rad"
        ' 文字列の幅を取得します。
        canvasSizeF = g.MeasureString(W, Fcpy9, 5000, ofmt)

        bTx = PLeft + 178 - canvasSizeF.Width
        bTy = InjiTop - (canvasSizeF.Height / 2.0F)
        g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)

        ' This heavy 0.3 rule between title and header is drawn only now, after the header text.
        ' The thinner rule below the header follows.
        g.DrawLine(ipen, PLeft, InjiWW3, PLeft + 181, InjiWW3)

        ' From here the thin 0.1 pen draws the rule under the header, the rule under the rows, the
        ' totals rule and the short dividers. The closing frame sets 0.3 again.
        ipen.Width = 0.1    '線太さ

        ' The thin rule under the header lies 3 units below the unit line. It is 16 units below
        ' the section top: 9 to the header, 4 to the units and 3 more here.
        InjiTop = InjiTop + 3
        g.DrawLine(ipen, PLeft, InjiTop, PLeft + 181, InjiTop)

        ' Without this stage flag the table has its header but no rows.
        If PTypeChk <> 859746225 And PTypeChk <> 759746315 And (Siyoban5 = "" Or PrintkakuninChk0 <> 64) Then
            ' Leaving here skips the closing frame, so the section ends as a title and header
            ' block with no side lines.
            Exit Sub
        End If

        ' Rows use an 8-point font and the totals go back to 9 points. The font is replaced each
        ' time rather than resized.
        Fsiz = 8
        Fcpy9.Dispose()
        Fcpy9 = New Font(InsatuFont, Fsiz, FontStyle.Regular)   '印刷ﾌｫﾝﾄ

        ' Rows are drawn from their top edge, not centred. The 1.5 pull-back puts the first row's
        ' top 1.5 units below the rule under the header.
        InjiTop = InjiTop - 1.5

        If HokoChk = True Then
            ' PageKento 1 prints every wall, and 2 prints rows 1 to 67. PageKento 3 prints rows 68
            ' to the end and resets itself to 1 first, so the totals and specifications still
            ' follow. Any other value leaves y and z at 0, so the loop runs once for row 0.
            If PageKento = 1 Then
                ' PageKento 1 covers the whole table in one call. The floor's wall count is the
                ' last row number.
                y = 1
                ' KabeMaisuDataX is indexed by floor, so its entry for MMkai is taken as the last
                ' row number of that floor's X array.
                z = KabeMaisuDataX(MMkai)
            ElseIf PageKento = 2 Then
                y = 1
                ' The first page of a split table prints rows 1 to 67. Rows from 68 on belong to
                ' the PageKento 3 call.
                z = 67
            ElseIf PageKento = 3 Then
                PageKento = 1
                y = 68
                z = KabeMaisuDataX(MMkai)
            End If

            ' y and z are 1-based row numbers into the KabeSyuturyoku table for the chosen floor
            ' and direction.
            For zz = y To z
                ' Only one floor array is read for each row. If MMkai is outside 1 to 3, none of
                ' the three tests fires, and W keeps its previous text.
                If MMkai = 1 Then
                    ' Column 0 is divided by 1000 to give metres with three decimals. For example,
                    ' 3640 prints as 3.640, padded on the left to 10 characters.
                    W = Format(KabeSyuturyokuData1X(zz, 0) / 1000, "0.000")
                End If
                If MMkai = 2 Then
                    W = Format(KabeSyuturyokuData2X(zz, 0) / 1000, "0.000")
                End If
                If MMkai = 3 Then
                    W = Format(KabeSyuturyokuData3X(zz, 0) / 1000, "0.000")
                End If
                ' Leading spaces only widen the text to the left. The right edge stays fixed,
                ' because bTx subtracts the measured width from the column edge.
                If Len(W) < 10 Then
                    W = Space(10 - Len(W)) + W
                End If
                canvasSizeF = g.MeasureString(W, Fcpy9, 5000, ofmt)

                ' The first coordinate ends at 13, under the Ｙ座標 or Ｘ座標 header chosen above.
                bTx = PLeft + 13 - canvasSizeF.Width
                ' The row pitch is 3 units counted from the first row of this page. On a PageKento
                ' 3 page with y = 68, row 70 sits 9 units below the cursor.
                bTy = InjiTop + ((zz - y + 1) * 3)
                ' DrawString places the text's top-left corner at bTy, so each row hangs below its
                ' computed line instead of being centred on it.
                g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)

                If MMkai = 1 Then
                    ' This gives 200 minus the value in metres. For example, 5000 prints as
                    ' 195.000.
                    W = Format(400 - ((KabeSyuturyokuData1X(zz, 8) / 1000) + 200), "0.000")
                End If
                If MMkai = 2 Then
                    W = Format(400 - ((KabeSyuturyokuData2X(zz, 8) / 1000) + 200), "0.000")
                End If
                If MMkai = 3 Then
                    W = Format(400 - ((KabeSyuturyokuData3X(zz, 8) / 1000) + 200), "0.000")
                End If
                If Len(W) < 10 Then
                    W = Space(10 - Len(W)) + W
                End If
                canvasSizeF = g.MeasureString(W, Fcpy9, 5000, ofmt)

                ' The second coordinate ends at 26, under its header.
                bTx = PLeft + 26 - canvasSizeF.Width
                bTy = InjiTop + ((zz - y + 1) * 3)
                g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)

                ' Codes 1 to 20 print as circled digits and 21 to 40 as full-width letters A to T.
                ' Any other code keeps the second-coordinate text still in W, and the suffixes
                ' below are appended to it unless a special code replaces it.
                If MMkai = 1 Then
                    ' Each test compares the same code with a different constant, so at most one
                    ' assignment fires and the tests need not be chained with ElseIf.
                    If KabeSyuturyokuData1X(zz, 1) = 1 Then
                        W = "①"
                    End If
                    If KabeSyuturyokuData1X(zz, 1) = 2 Then
                        W = "②"
                    End If
                    If KabeSyuturyokuData1X(zz, 1) = 3 Then
                        W = "③"
                    End If
                    If KabeSyuturyokuData1X(zz, 1) = 4 Then
                        W = "④"
                    End If
                    If KabeSyuturyokuData1X(zz, 1) = 5 Then
                        W = "⑤"
                    End If
                    If KabeSyuturyokuData1X(zz, 1) = 6 Then
                        W = "⑥"
                    End If
                    If KabeSyuturyokuData1X(zz, 1) = 7 Then
                        W = "⑦"
                    End If
                    If KabeSyuturyokuData1X(zz, 1) = 8 Then
                        W = "⑧"
                    End If
                    If KabeSyuturyokuData1X(zz, 1) = 9 Then
                        W = "⑨"
                    End If
                    If KabeSyuturyokuData1X(zz, 1) = 10 Then
                        W = "⑩"
                    End If
                    If KabeSyuturyokuData1X(zz, 1) = 11 Then
                        W = "⑪"
                    End If
                    If KabeSyuturyokuData1X(zz, 1) = 12 Then
                        W = "⑫"
                    End If
                    If KabeSyuturyokuData1X(zz, 1) = 13 Then
                        W = "⑬"
                    End If
                    If KabeSyuturyokuData1X(zz, 1) = 14 Then
                        W = "⑭"
                    End If
                    If KabeSyuturyokuData1X(zz, 1) = 15 Then
                        W = "⑮"
                    End If
                    If KabeSyuturyokuData1X(zz, 1) = 16 Then
                        W = "⑯"
                    End If
                    If KabeSyuturyokuData1X(zz, 1) = 17 Then
                        W = "⑰"
                    End If
                    If KabeSyuturyokuData1X(zz, 1) = 18 Then
                        W = "⑱"
                    End If
                    If KabeSyuturyokuData1X(zz, 1) = 19 Then
                        W = "⑲"
                    End If
                    If KabeSyuturyokuData1X(zz, 1) = 20 Then
                        W = "⑳"
                    End If
                    If KabeSyuturyokuData1X(zz, 1) = 21 Then
                        W = "Ａ"
                    End If
                    If KabeSyuturyokuData1X(zz, 1) = 22 Then
                        W = "Ｂ"
                    End If
                    If KabeSyuturyokuData1X(zz, 1) = 23 Then
                        W = "Ｃ"
                    End If
                    If KabeSyuturyokuData1X(zz, 1) = 24 Then
                        W = "Ｄ"
                    End If
                    If KabeSyuturyokuData1X(zz, 1) = 25 Then
                        W = "Ｅ"
                    End If
                    If KabeSyuturyokuData1X(zz, 1) = 26 Then
                        W = "Ｆ"
                    End If
                    If KabeSyuturyokuData1X(zz, 1) = 27 Then
                        W = "Ｇ"
                    End If
                    If KabeSyuturyokuData1X(zz, 1) = 28 Then
                        W = "Ｈ"
                    End If
                    If KabeSyuturyokuData1X(zz, 1) = 29 Then
                        W = "Ｉ"
                    End If
                    If KabeSyuturyokuData1X(zz, 1) = 30 Then
                        W = "Ｊ"
                    End If
                    If KabeSyuturyokuData1X(zz, 1) = 31 Then
                        W = "Ｋ"
                    End If
                    If KabeSyuturyokuData1X(zz, 1) = 32 Then
                        W = "Ｌ"
                    End If
                    If KabeSyuturyokuData1X(zz, 1) = 33 Then
                        W = "Ｍ"
                    End If
                    If KabeSyuturyokuData1X(zz, 1) = 34 Then
                        W = "Ｎ"
                    End If
                    If KabeSyuturyokuData1X(zz, 1) = 35 Then
                        W = "Ｏ"
                    End If
                    If KabeSyuturyokuData1X(zz, 1) = 36 Then
                        W = "Ｐ"
                    End If
                    If KabeSyuturyokuData1X(zz, 1) = 37 Then
                        W = "Ｑ"
                    End If
                    If KabeSyuturyokuData1X(zz, 1) = 38 Then
                        W = "Ｒ"
                    End If
                    If KabeSyuturyokuData1X(zz, 1) = 39 Then
                        W = "Ｓ"
                    End If
                    If KabeSyuturyokuData1X(zz, 1) = 40 Then
                        W = "Ｔ"
                    End If
                    ' Columns 16, 13 and 18 are appended as bare numbers. Str puts a leading space
                    ' on positive values, and Trim removes it, so 1, 2 and 0 after ① give ①120.
                    W = W & Trim(Str(KabeSyuturyokuData1X(zz, 16))) & Trim(Str(KabeSyuturyokuData1X(zz, 13))) & Trim(Str(KabeSyuturyokuData1X(zz, 18)))

                    ' The foundation class mark Ⅰ to Ⅲ is added only when the wall's class differs
                    ' from KisoBunRui. Values other than 1 to 3 add nothing.
                    If KabeSyuturyokuData1X(zz, 22) <> KisoBunRui Then
                        ' The class marks are appended to the label built so far and never replace
                        ' it. Only one of the three tests can fire.
                        If KabeSyuturyokuData1X(zz, 22) = 1 Then
                            W = W & "Ⅰ"
                        End If
                        If KabeSyuturyokuData1X(zz, 22) = 2 Then
                            W = W & "Ⅱ"
                        End If
                        If KabeSyuturyokuData1X(zz, 22) = 3 Then
                            W = W & "Ⅲ"
                        End If
                    End If

                    ' Codes 200 and 201 replace the whole label, discarding the symbol and
                    ' suffixes built above.
                    If KabeSyuturyokuData1X(zz, 1) = 200 Then
                        ' For a 制震金具仕口 row, the length and opening cells are also left empty
                        ' further down, and the 115, 130 and 139 cells are blanked.
                        W = "制震金具仕口"

                    ElseIf KabeSyuturyokuData1X(zz, 1) = 201 Then
                        ' A 制震金具(壁) row keeps its length cell and shows a fixed 1.00 in the 115
                        ' column later in the row.
                        W = "制震金具(壁)"

                    ElseIf TaiShindanKOHO = 2 And KabeSyuturyokuData1X(zz, 1) = 100 Then
                        ' This applies only when TaiShindanKOHO is 2 and the code is 100. Column 3
                        ' picks one of six size bands, and column 7 equal to 30 adds 垂腰 instead of
                        ' 垂.
                        If KabeSyuturyokuData1X(zz, 3) = 1 Then
                            ' The band label discards the symbol and suffixes built above. If
                            ' column 3 is outside 1 to 6, those are kept, and 垂 or 垂腰 is appended
                            ' to them.
                            W = "柱<120"
                        ElseIf KabeSyuturyokuData1X(zz, 3) = 2 Then
                            W = "柱120-135"
                        ElseIf KabeSyuturyokuData1X(zz, 3) = 3 Then
                            W = "柱135-150"
                        ElseIf KabeSyuturyokuData1X(zz, 3) = 4 Then
                            W = "柱150-180"
                        ElseIf KabeSyuturyokuData1X(zz, 3) = 5 Then
                            W = "柱180-240"
                        ElseIf KabeSyuturyokuData1X(zz, 3) = 6 Then
                            W = "柱>240"
                        End If

                        ' Column 7 equal to 30 gives 垂腰. Every other value, including 0, gives 垂.
                        If KabeSyuturyokuData1X(zz, 7) = 30 Then
                            W = W & "垂腰"
                        Else
                            W = W & "垂"
                        End If


                    Else
                        ' This applies only when column 12 is 0. The height marker depends on
                        ' column 31 divided by column 2, times 1000. For example, 2.8 and 700 give
                        ' 4.0, which is over 3.5. Val returns Double, so a zero column 2 gives
                        ' Infinity and the marker shows, or NaN when column 31 is also 0, and then
                        ' no marker shows. Column 34 is a 1-based index into KabeYoso; a 0 there
                        ' gives index -1, which raises an error and ends in the Print Error stamp.
                        If Val(KabeSyuturyokuData1X(zz, 12)) = 0 Then
                            '掃き出しでない
                            If Val(KabeSyuturyokuData1X(zz, 31)) / Val(KabeSyuturyokuData1X(zz, 2)) * 1000 > 3.5 Then
                                '壁の高さ＞2700-200(3500mm)越える場合は壁高表示
                                If InStr(KabeYoso(Val(KabeSyuturyokuData1X(zz, 34)) - 1, 1), "筋かい") > 0 Then
                                    ' A braced wall over the height limit gets 壁面高 when column 32
                                    ' or 33 is positive, and 壁高 otherwise. Any other wall type
                                    ' gets 面高.
                                    If KabeSyuturyokuData1X(zz, 32) > 0 Or KabeSyuturyokuData1X(zz, 33) > 0 Then
                                        ' 壁面高 combines both markers: the wall is over the height
                                        ' limit and column 32 or 33 is positive.
                                        W = W & "壁面高"
                                    Else
                                        W = W & "壁高"
                                    End If
                                Else
                                    ' A wall whose type name lacks 筋かい gets 面高 when over the
                                    ' limit, whatever columns 32 and 33 hold.
                                    W = W & "面高"
                                End If
                            Else
                                ' Below the height limit, 面高 is added only when column 32 or 33 is
                                ' positive.
                                If KabeSyuturyokuData1X(zz, 32) > 0 Or KabeSyuturyokuData1X(zz, 33) > 0 Then
                                    ' A wall under the limit with both columns 32 and 33 at 0 or
                                    ' below gets no marker at all.
                                    W = W & "面高"
                                End If
                            End If
                        End If
                    End If

                ElseIf MMkai = 2 Then
                    ' Floor 2 builds the label with the same code table as floor 1, reading
                    ' KabeSyuturyokuData2X.
                    If KabeSyuturyokuData2X(zz, 1) = 1 Then
                        W = "①"
                    End If
                    If KabeSyuturyokuData2X(zz, 1) = 2 Then
                        W = "②"
                    End If
                    If KabeSyuturyokuData2X(zz, 1) = 3 Then
                        W = "③"
                    End If
                    If KabeSyuturyokuData2X(zz, 1) = 4 Then
                        W = "④"
                    End If
                    If KabeSyuturyokuData2X(zz, 1) = 5 Then
                        W = "⑤"
                    End If
                    If KabeSyuturyokuData2X(zz, 1) = 6 Then
                        W = "⑥"
                    End If
                    If KabeSyuturyokuData2X(zz, 1) = 7 Then
                        W = "⑦"
                    End If
                    If KabeSyuturyokuData2X(zz, 1) = 8 Then
                        W = "⑧"
                    End If
                    If KabeSyuturyokuData2X(zz, 1) = 9 Then
                        W = "⑨"
                    End If
                    If KabeSyuturyokuData2X(zz, 1) = 10 Then
                        W = "⑩"
                    End If
                    If KabeSyuturyokuData2X(zz, 1) = 11 Then
                        W = "⑪"
                    End If
                    If KabeSyuturyokuData2X(zz, 1) = 12 Then
                        W = "⑫"
                    End If
                    If KabeSyuturyokuData2X(zz, 1) = 13 Then
                        W = "⑬"
                    End If
                    If KabeSyuturyokuData2X(zz, 1) = 14 Then
                        W = "⑭"
                    End If
                    If KabeSyuturyokuData2X(zz, 1) = 15 Then
                        W = "⑮"
                    End If
                    If KabeSyuturyokuData2X(zz, 1) = 16 Then
                        W = "⑯"
                    End If
                    If KabeSyuturyokuData2X(zz, 1) = 17 Then
                        W = "⑰"
                    End If
                    If KabeSyuturyokuData2X(zz, 1) = 18 Then
                        W = "⑱"
                    End If
                    If KabeSyuturyokuData2X(zz, 1) = 19 Then
                        W = "⑲"
                    End If
                    If KabeSyuturyokuData2X(zz, 1) = 20 Then
                        W = "⑳"
                    End If
                    If KabeSyuturyokuData2X(zz, 1) = 21 Then
                        W = "Ａ"
                    End If
                    If KabeSyuturyokuData2X(zz, 1) = 22 Then
                        W = "Ｂ"
                    End If
                    If KabeSyuturyokuData2X(zz, 1) = 23 Then
                        W = "Ｃ"
                    End If
                    If KabeSyuturyokuData2X(zz, 1) = 24 Then
                        W = "Ｄ"
                    End If
                    If KabeSyuturyokuData2X(zz, 1) = 25 Then
                        W = "Ｅ"
                    End If
                    If KabeSyuturyokuData2X(zz, 1) = 26 Then
                        W = "Ｆ"
                    End If
                    If KabeSyuturyokuData2X(zz, 1) = 27 Then
                        W = "Ｇ"
                    End If
                    If KabeSyuturyokuData2X(zz, 1) = 28 Then
                        W = "Ｈ"
                    End If
                    If KabeSyuturyokuData2X(zz, 1) = 29 Then
                        W = "Ｉ"
                    End If
                    If KabeSyuturyokuData2X(zz, 1) = 30 Then
                        W = "Ｊ"
                    End If
                    If KabeSyuturyokuData2X(zz, 1) = 31 Then
                        W = "Ｋ"
                    End If
                    If KabeSyuturyokuData2X(zz, 1) = 32 Then
                        W = "Ｌ"
                    End If
                    If KabeSyuturyokuData2X(zz, 1) = 33 Then
                        W = "Ｍ"
                    End If
                    If KabeSyuturyokuData2X(zz, 1) = 34 Then
                        W = "Ｎ"
                    End If
                    If KabeSyuturyokuData2X(zz, 1) = 35 Then
                        W = "Ｏ"
                    End If
                    If KabeSyuturyokuData2X(zz, 1) = 36 Then
                        W = "Ｐ"
                    End If
                    If KabeSyuturyokuData2X(zz, 1) = 37 Then
                        W = "Ｑ"
                    End If
                    If KabeSyuturyokuData2X(zz, 1) = 38 Then
                        W = "Ｒ"
                    End If
                    If KabeSyuturyokuData2X(zz, 1) = 39 Then
                        W = "Ｓ"
                    End If
                    If KabeSyuturyokuData2X(zz, 1) = 40 Then
                        W = "Ｔ"
                    End If
                    ' The three suffix columns are joined with no separator. Columns 16 = 3, 13 =
                    ' 0 and 18 = 1 after ② give ②301.
                    W = W & Trim(Str(KabeSyuturyokuData2X(zz, 16))) & Trim(Str(KabeSyuturyokuData2X(zz, 13))) & Trim(Str(KabeSyuturyokuData2X(zz, 18)))

                    ' On floor 2 the foundation class mark is added only when Kaidate is 2.
                    If Kaidate = 2 And KabeSyuturyokuData2X(zz, 22) <> KisoBunRui Then
                        ' The mark tests run only when the Kaidate and class conditions hold
                        ' together.
                        If KabeSyuturyokuData2X(zz, 22) = 1 Then
                            W = W & "Ⅰ"
                        End If
                        If KabeSyuturyokuData2X(zz, 22) = 2 Then
                            W = W & "Ⅱ"
                        End If
                        If KabeSyuturyokuData2X(zz, 22) = 3 Then
                            W = W & "Ⅲ"
                        End If
                    End If
                    If KabeSyuturyokuData2X(zz, 1) = 200 Then
                        W = "制震金具仕口"

                    ElseIf KabeSyuturyokuData2X(zz, 1) = 201 Then
                        W = "制震金具(壁)"

                    ElseIf TaiShindanKOHO = 2 And KabeSyuturyokuData2X(zz, 1) = 100 Then
                        If KabeSyuturyokuData2X(zz, 3) = 1 Then
                            W = "柱<120"
                        ElseIf KabeSyuturyokuData2X(zz, 3) = 2 Then
                            W = "柱120-135"
                        ElseIf KabeSyuturyokuData2X(zz, 3) = 3 Then
                            W = "柱135-150"
                        ElseIf KabeSyuturyokuData2X(zz, 3) = 4 Then
                            W = "柱150-180"
                        ElseIf KabeSyuturyokuData2X(zz, 3) = 5 Then
                            W = "柱180-240"
                        ElseIf KabeSyuturyokuData2X(zz, 3) = 6 Then
                            W = "柱>240"
                        End If

                        If KabeSyuturyokuData2X(zz, 7) = 30 Then
                            W = W & "垂腰"
                        Else
                            W = W & "垂"
                        End If


                    Else
                        ' The height marker rule matches floor 1. Column 34 picks the row of
                        ' KabeYoso whose column 1 is searched for 筋かい.
                        If Val(KabeSyuturyokuData2X(zz, 12)) = 0 Then
                            '掃き出しでない
                            If Val(KabeSyuturyokuData2X(zz, 31)) / Val(KabeSyuturyokuData2X(zz, 2)) * 1000 > 3.5 Then
                                '壁の高さ＞2700-200(3500mm)越える場合は壁高表示
                                If InStr(KabeYoso(Val(KabeSyuturyokuData2X(zz, 34)) - 1, 1), "筋かい") > 0 Then
                                    If KabeSyuturyokuData2X(zz, 32) > 0 Or KabeSyuturyokuData2X(zz, 33) > 0 Then
                                        W = W & "壁面高"
                                    Else
                                        W = W & "壁高"
                                    End If
                                Else
                                    W = W & "面高"
                                End If
                            Else
                                If KabeSyuturyokuData2X(zz, 32) > 0 Or KabeSyuturyokuData2X(zz, 33) > 0 Then
                                    W = W & "面高"
                                End If
                            End If
                        End If
                    End If

                ElseIf MMkai = 3 Then
                    ' Floor 3 uses the same symbol table, reading KabeSyuturyokuData3X.
                    If KabeSyuturyokuData3X(zz, 1) = 1 Then
                        W = "①"
                    End If
                    If KabeSyuturyokuData3X(zz, 1) = 2 Then
                        W = "②"
                    End If
                    If KabeSyuturyokuData3X(zz, 1) = 3 Then
                        W = "③"
                    End If
                    If KabeSyuturyokuData3X(zz, 1) = 4 Then
                        W = "④"
                    End If
                    If KabeSyuturyokuData3X(zz, 1) = 5 Then
                        W = "⑤"
                    End If
                    If KabeSyuturyokuData3X(zz, 1) = 6 Then
                        W = "⑥"
                    End If
                    If KabeSyuturyokuData3X(zz, 1) = 7 Then
                        W = "⑦"
                    End If
                    If KabeSyuturyokuData3X(zz, 1) = 8 Then
                        W = "⑧"
                    End If
                    If KabeSyuturyokuData3X(zz, 1) = 9 Then
                        W = "⑨"
                    End If
                    If KabeSyuturyokuData3X(zz, 1) = 10 Then
                        W = "⑩"
                    End If
                    If KabeSyuturyokuData3X(zz, 1) = 11 Then
                        W = "⑪"
                    End If
                    If KabeSyuturyokuData3X(zz, 1) = 12 Then
                        W = "⑫"
                    End If
                    If KabeSyuturyokuData3X(zz, 1) = 13 Then
                        W = "⑬"
                    End If
                    If KabeSyuturyokuData3X(zz, 1) = 14 Then
                        W = "⑭"
                    End If
                    If KabeSyuturyokuData3X(zz, 1) = 15 Then
                        W = "⑮"
                    End If
                    If KabeSyuturyokuData3X(zz, 1) = 16 Then
                        W = "⑯"
                    End If
                    If KabeSyuturyokuData3X(zz, 1) = 17 Then
                        W = "⑰"
                    End If
                    If KabeSyuturyokuData3X(zz, 1) = 18 Then
                        W = "⑱"
                    End If
                    If KabeSyuturyokuData3X(zz, 1) = 19 Then
                        W = "⑲"
                    End If
                    If KabeSyuturyokuData3X(zz, 1) = 20 Then
                        W = "⑳"
                    End If
                    If KabeSyuturyokuData3X(zz, 1) = 21 Then
                        W = "Ａ"
                    End If
                    If KabeSyuturyokuData3X(zz, 1) = 22 Then
                        W = "Ｂ"
                    End If
                    If KabeSyuturyokuData3X(zz, 1) = 23 Then
                        W = "Ｃ"
                    End If
                    If KabeSyuturyokuData3X(zz, 1) = 24 Then
                        W = "Ｄ"
                    End If
                    If KabeSyuturyokuData3X(zz, 1) = 25 Then
                        W = "Ｅ"
                    End If
                    If KabeSyuturyokuData3X(zz, 1) = 26 Then
                        W = "Ｆ"
                    End If
                    If KabeSyuturyokuData3X(zz, 1) = 27 Then
                        W = "Ｇ"
                    End If
                    If KabeSyuturyokuData3X(zz, 1) = 28 Then
                        W = "Ｈ"
                    End If
                    If KabeSyuturyokuData3X(zz, 1) = 29 Then
                        W = "Ｉ"
                    End If
                    If KabeSyuturyokuData3X(zz, 1) = 30 Then
                        W = "Ｊ"
                    End If
                    If KabeSyuturyokuData3X(zz, 1) = 31 Then
                        W = "Ｋ"
                    End If
                    If KabeSyuturyokuData3X(zz, 1) = 32 Then
                        W = "Ｌ"
                    End If
                    If KabeSyuturyokuData3X(zz, 1) = 33 Then
                        W = "Ｍ"
                    End If
                    If KabeSyuturyokuData3X(zz, 1) = 34 Then
                        W = "Ｎ"
                    End If
                    If KabeSyuturyokuData3X(zz, 1) = 35 Then
                        W = "Ｏ"
                    End If
                    If KabeSyuturyokuData3X(zz, 1) = 36 Then
                        W = "Ｐ"
                    End If
                    If KabeSyuturyokuData3X(zz, 1) = 37 Then
                        W = "Ｑ"
                    End If
                    If KabeSyuturyokuData3X(zz, 1) = 38 Then
                        W = "Ｒ"
                    End If
                    If KabeSyuturyokuData3X(zz, 1) = 39 Then
                        W = "Ｓ"
                    End If
                    If KabeSyuturyokuData3X(zz, 1) = 40 Then
                        W = "Ｔ"
                    End If
                    W = W & Trim(Str(KabeSyuturyokuData3X(zz, 16))) & Trim(Str(KabeSyuturyokuData3X(zz, 13))) & Trim(Str(KabeSyuturyokuData3X(zz, 18)))

                    ' Floor 3 never adds the foundation class mark.
                    If KabeSyuturyokuData3X(zz, 1) = 200 Then
                        W = "制震金具仕口"

                    ElseIf KabeSyuturyokuData3X(zz, 1) = 201 Then
                        W = "制震金具(壁)"

                    ElseIf TaiShindanKOHO = 2 And KabeSyuturyokuData3X(zz, 1) = 100 Then
                        If KabeSyuturyokuData3X(zz, 3) = 1 Then
                            W = "柱<120"
                        ElseIf KabeSyuturyokuData3X(zz, 3) = 2 Then
                            W = "柱120-135"
                        ElseIf KabeSyuturyokuData3X(zz, 3) = 3 Then
                            W = "柱135-150"
                        ElseIf KabeSyuturyokuData3X(zz, 3) = 4 Then
                            W = "柱150-180"
                        ElseIf KabeSyuturyokuData3X(zz, 3) = 5 Then
                            W = "柱180-240"
                        ElseIf KabeSyuturyokuData3X(zz, 3) = 6 Then
                            W = "柱>240"
                        End If

                        If KabeSyuturyokuData3X(zz, 7) = 30 Then
                            W = W & "垂腰"
                        Else
                            W = W & "垂"
                        End If


                    Else
                        If Val(KabeSyuturyokuData3X(zz, 12)) = 0 Then
                            '掃き出しでない
                            If Val(KabeSyuturyokuData3X(zz, 31)) / Val(KabeSyuturyokuData3X(zz, 2)) * 1000 > 3.5 Then
                                '壁の高さ＞2700-200(3500mm)越える場合は壁高表示
                                If InStr(KabeYoso(Val(KabeSyuturyokuData3X(zz, 34)) - 1, 1), "筋かい") > 0 Then
                                    If KabeSyuturyokuData3X(zz, 32) > 0 Or KabeSyuturyokuData3X(zz, 33) > 0 Then
                                        W = W & "壁面高"
                                    Else
                                        W = W & "壁高"
                                    End If
                                Else
                                    W = W & "面高"
                                End If
                            Else
                                If KabeSyuturyokuData3X(zz, 32) > 0 Or KabeSyuturyokuData3X(zz, 33) > 0 Then
                                    W = W & "面高"
                                End If
                            End If
                        End If
                    End If
                End If

                ' 文字列の幅を取得します。
                canvasSizeF = g.MeasureString(W, Fcpy9, 5000, ofmt)

                ' The label is left-aligned at PLeft + 30 rather than right-aligned, so long
                ' specification text grows to the right.
                bTx = PLeft + 30
                ' The label uses the same 3-unit row pitch as every other cell, so all cells of a
                ' row share one y.
                bTy = InjiTop + ((zz - y + 1) * 3)
                g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)

                '基準耐力
                If MMkai = 1 Then
                    ' An open wall, shown by column 12 above 0, shows its base strength together
                    ' with the reduced value in brackets when KaikoKijunTairyokuChk is 1. That
                    ' wider text is right-aligned at 62 instead of 58.
                    If KaikoKijunTairyokuChk = 1 And KabeSyuturyokuData1X(zz, 12) > 0 Then
                        ' Column 10 times column 14 is truncated, not rounded, to two decimals.
                        ' For example, 2.45 × 0.7 = 1.715 gives 1.71, so the cell reads
                        ' 2.45(1.71).
                        W = Format(Fix(KabeSyuturyokuData1X(zz, 10) * KabeSyuturyokuData1X(zz, 14) * 100) / 100, "0.00")
                        W = Format(KabeSyuturyokuData1X(zz, 10), "0.00") & "(" & W & ")"
                        ' The bracketed text 2.45(1.71) is exactly 10 characters, so no padding is
                        ' added. Shorter results are padded on the left.
                        If Len(W) < 10 Then
                            W = Space(10 - Len(W)) + W
                        End If
                        canvasSizeF = g.MeasureString(W, Fcpy9, 5000, ofmt)

                        ' The wider bracketed cell ends at 62, 4 units past the 58 header edge,
                        ' and reaches into the gap before the 基準剛性 values.
                        bTx = PLeft + 62 - canvasSizeF.Width
                        bTy = InjiTop + ((zz - y + 1) * 3)
                        g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)
                    Else
                        ' All other rows print column 10 with two decimals, right-aligned at 58.
                        ' For example, 2.5 prints as 2.50.
                        W = Format(KabeSyuturyokuData1X(zz, 10), "0.00")
                        If Len(W) < 10 Then
                            W = Space(10 - Len(W)) + W
                        End If
                        canvasSizeF = g.MeasureString(W, Fcpy9, 5000, ofmt)

                        bTx = PLeft + 58 - canvasSizeF.Width
                        bTy = InjiTop + ((zz - y + 1) * 3)
                        g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)
                    End If

                ElseIf MMkai = 2 Then
                    ' Floor 2 applies the bracket rule with its own columns 10, 12 and 14 and the
                    ' same truncation to two decimals.
                    If KaikoKijunTairyokuChk = 1 And KabeSyuturyokuData2X(zz, 12) > 0 Then
                        W = Format(Fix(KabeSyuturyokuData2X(zz, 10) * KabeSyuturyokuData2X(zz, 14) * 100) / 100, "0.00")
                        W = Format(KabeSyuturyokuData2X(zz, 10), "0.00") & "(" & W & ")"
                        If Len(W) < 10 Then
                            W = Space(10 - Len(W)) + W
                        End If
                        canvasSizeF = g.MeasureString(W, Fcpy9, 5000, ofmt)

                        bTx = PLeft + 62 - canvasSizeF.Width
                        bTy = InjiTop + ((zz - y + 1) * 3)
                        g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)
                    Else
                        W = Format(KabeSyuturyokuData2X(zz, 10), "0.00")
                        If Len(W) < 10 Then
                            W = Space(10 - Len(W)) + W
                        End If
                        canvasSizeF = g.MeasureString(W, Fcpy9, 5000, ofmt)

                        bTx = PLeft + 58 - canvasSizeF.Width
                        bTy = InjiTop + ((zz - y + 1) * 3)
                        g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)
                    End If

                ElseIf MMkai = 3 Then
                    If KaikoKijunTairyokuChk = 1 And KabeSyuturyokuData3X(zz, 12) > 0 Then
                        W = Format(Fix(KabeSyuturyokuData3X(zz, 10) * KabeSyuturyokuData3X(zz, 14) * 100) / 100, "0.00")
                        W = Format(KabeSyuturyokuData3X(zz, 10), "0.00") & "(" & W & ")"
                        If Len(W) < 10 Then
                            W = Space(10 - Len(W)) + W
                        End If
                        canvasSizeF = g.MeasureString(W, Fcpy9, 5000, ofmt)

                        bTx = PLeft + 62 - canvasSizeF.Width
                        bTy = InjiTop + ((zz - y + 1) * 3)
                        g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)
                    Else
                        W = Format(KabeSyuturyokuData3X(zz, 10), "0.00")
                        If Len(W) < 10 Then
                            W = Space(10 - Len(W)) + W
                        End If
                        canvasSizeF = g.MeasureString(W, Fcpy9, 5000, ofmt)

                        bTx = PLeft + 58 - canvasSizeF.Width
                        bTy = InjiTop + ((zz - y + 1) * 3)
                        g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)
                    End If
                End If

                '基準剛性
                If MMkai = 1 Then
                    ' On the X side Fix drops the fraction before printing, so 1234.7 prints as
                    ' 1234.
                    W = Fix(KabeSyuturyokuData1X(zz, 11))
                End If
                If MMkai = 2 Then
                    ' Floors 2 and 3 truncate the stiffness the same way before it is padded.
                    W = Fix(KabeSyuturyokuData2X(zz, 11))
                End If
                If MMkai = 3 Then
                    W = Fix(KabeSyuturyokuData3X(zz, 11))
                End If
                ' A stiffness of 1234 is 4 characters, so it becomes 10 characters with 6 leading
                ' spaces.
                If Len(W) < 10 Then
                    W = Space(10 - Len(W)) + W
                End If
                canvasSizeF = g.MeasureString(W, Fcpy9, 5000, ofmt)

                ' 基準剛性 values end at 73, under the kN/rad/m unit.
                bTx = PLeft + 73 - canvasSizeF.Width
                bTy = InjiTop + ((zz - y + 1) * 3)
                g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)

                '壁長
                If MMkai = 1 Then
                    ' For a TaiShindanKOHO 2 code-100 row, this cell holds wood kind, Qw band and
                    ' L band in place of a length. It is left-aligned at PLeft + 80.
                    If TaiShindanKOHO = 2 And KabeSyuturyokuData1X(zz, 1) = 100 Then
                        ' If column 4 is not 1 to 3, W still holds the padded 基準剛性 text from the
                        ' cell before, and the band texts are appended to that.
                        If KabeSyuturyokuData1X(zz, 4) = 1 Then
                            W = "杉 "
                        ElseIf KabeSyuturyokuData1X(zz, 4) = 2 Then
                            W = "桧 "
                        ElseIf KabeSyuturyokuData1X(zz, 4) = 3 Then
                            W = "欅 "
                        End If

                        ' Each Qw band ends with a space as a separator. Band 6 is padded with
                        ' three spaces instead. A value outside 1 to 6 adds nothing.
                        If KabeSyuturyokuData1X(zz, 5) = 1 Then
                            W = W & "1≦Qw<2 "
                        ElseIf KabeSyuturyokuData1X(zz, 5) = 2 Then
                            W = W & "2≦Qw<3 "
                        ElseIf KabeSyuturyokuData1X(zz, 5) = 3 Then
                            W = W & "3≦Qw<4 "
                        ElseIf KabeSyuturyokuData1X(zz, 5) = 4 Then
                            W = W & "4≦Qw<5 "
                        ElseIf KabeSyuturyokuData1X(zz, 5) = 5 Then
                            W = W & "5≦Qw<6 "
                        ElseIf KabeSyuturyokuData1X(zz, 5) = 6 Then
                            W = W & "6≦Q   "
                        End If

                        ' L band 1 or 2 ends the text. Any other value adds nothing.
                        If KabeSyuturyokuData1X(zz, 6) = 1 Then
                            W = W & "L<1.2"
                        ElseIf KabeSyuturyokuData1X(zz, 6) = 2 Then
                            W = W & "L≧1.2"
                        End If

                        ' 文字列の幅を取得します。
                        canvasSizeF = g.MeasureString(W, Fcpy9, 5000, ofmt)

                        ' Left-aligned at 80, this text runs to the right across the length and
                        ' opening columns.
                        bTx = PLeft + 80
                        bTy = InjiTop + ((zz - y + 1) * 3)
                        g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)

                    ElseIf KabeSyuturyokuData1X(zz, 1) = 200 Then
                        ' Code 200 leaves both the length and opening cells empty.
                        W = ""
                    Else
                        '開口（窓）
                        If KabeSyuturyokuData1X(zz, 12) > 0 Then
                            ' WW1 records that at least one open wall was printed, which turns on
                            ' the footnote later.
                            WW1 = 1
                            W = "掃出"

                            ' 文字列の幅を取得します。
                            canvasSizeF = g.MeasureString(W, Fcpy9, 5000, ofmt)

                            ' The width was measured on 掃出 before W may change to 窓. Both labels
                            ' therefore start at the same x, and the narrower 窓 ends short of the
                            ' 106 edge. A column 13 value other than 1 or 2 prints 掃出.
                            If KabeSyuturyokuData1X(zz, 13) = 1 Then
                                W = "窓"
                            ElseIf KabeSyuturyokuData1X(zz, 13) = 2 Then
                                W = "掃出"
                            End If

                            ' For a 掃出 width of 8, both labels start at PLeft + 98.
                            bTx = PLeft + 106 - canvasSizeF.Width
                            bTy = InjiTop + ((zz - y + 1) * 3)
                            g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)
                        End If


                        ' KetaHyojiChk switches the wall length between four and three decimals.
                        ' For example, 910 prints as 0.9100 or 0.910.
                        If KetaHyojiChk = True Then
                            W = Format(KabeSyuturyokuData1X(zz, 2) / 1000, "0.0000")
                        Else
                            W = Format(KabeSyuturyokuData1X(zz, 2) / 1000, "0.000")
                        End If
                        ' 0.9100 is 6 characters, so 4 spaces are added. 0.910 is 5 characters and
                        ' gets 5.
                        If Len(W) < 10 Then
                            W = Space(10 - Len(W)) + W
                        End If
                        canvasSizeF = g.MeasureString(W, Fcpy9, 5000, ofmt)

                        bTx = PLeft + 88 - canvasSizeF.Width
                        bTy = InjiTop + ((zz - y + 1) * 3)
                        ' bTx was fixed from the plain length before the (壁高 …) suffix is added,
                        ' so the suffix runs right past the 88 edge into the opening column. The
                        ' ratio rule is the same as for the specification label.
                        If Val(KabeSyuturyokuData1X(zz, 12)) = 0 Then
                            '掃き出しでない
                            If Val(KabeSyuturyokuData1X(zz, 31)) / Val(KabeSyuturyokuData1X(zz, 2)) * 1000 > 3.5 Then
                                '壁の高さ＞2700-200(3500mm)越える場合は壁高表示
                                W = W & "(壁高" & Format(Val(KabeSyuturyokuData1X(zz, 31)), "0.000") & ")"
                            End If
                        End If
                        ' The length text and any suffix are drawn once, at the x worked out from
                        ' the plain length.
                        g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)
                    End If

                ElseIf MMkai = 2 Then
                    ' Floor 2 fills the length cell with the same band text or length rule,
                    ' reading KabeSyuturyokuData2X.
                    If TaiShindanKOHO = 2 And KabeSyuturyokuData2X(zz, 1) = 100 Then
                        If KabeSyuturyokuData2X(zz, 4) = 1 Then
                            W = "杉 "
                        ElseIf KabeSyuturyokuData2X(zz, 4) = 2 Then
                            W = "桧 "
                        ElseIf KabeSyuturyokuData2X(zz, 4) = 3 Then
                            W = "欅 "
                        End If

                        If KabeSyuturyokuData2X(zz, 5) = 1 Then
                            W = W & "1≦Qw<2 "
                        ElseIf KabeSyuturyokuData2X(zz, 5) = 2 Then
                            W = W & "2≦Qw<3 "
                        ElseIf KabeSyuturyokuData2X(zz, 5) = 3 Then
                            W = W & "3≦Qw<4 "
                        ElseIf KabeSyuturyokuData2X(zz, 5) = 4 Then
                            W = W & "4≦Qw<5 "
                        ElseIf KabeSyuturyokuData2X(zz, 5) = 5 Then
                            W = W & "5≦Qw<6 "
                        ElseIf KabeSyuturyokuData2X(zz, 5) = 6 Then
                            W = W & "6≦Q   "
                        End If

                        If KabeSyuturyokuData2X(zz, 6) = 1 Then
                            W = W & "L<1.2"
                        ElseIf KabeSyuturyokuData2X(zz, 6) = 2 Then
                            W = W & "L≧1.2"
                        End If

                        ' 文字列の幅を取得します。
                        canvasSizeF = g.MeasureString(W, Fcpy9, 5000, ofmt)

                        bTx = PLeft + 80
                        bTy = InjiTop + ((zz - y + 1) * 3)
                        g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)

                    ElseIf KabeSyuturyokuData2X(zz, 1) = 200 Then
                        W = ""
                    Else
                        '開口（窓）
                        If KabeSyuturyokuData2X(zz, 12) > 0 Then
                            ' An open wall on floor 2 also turns on the footnote flag.
                            WW1 = 1
                            W = "掃出"

                            ' 文字列の幅を取得します。
                            canvasSizeF = g.MeasureString(W, Fcpy9, 5000, ofmt)

                            ' As on floor 1, the width of 掃出 positions either label.
                            If KabeSyuturyokuData2X(zz, 13) = 1 Then
                                W = "窓"
                            ElseIf KabeSyuturyokuData2X(zz, 13) = 2 Then
                                W = "掃出"
                            End If

                            bTx = PLeft + 106 - canvasSizeF.Width
                            bTy = InjiTop + ((zz - y + 1) * 3)
                            g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)
                        End If


                        ' KetaHyojiChk switches between four and three decimals on floor 2 as on
                        ' floor 1.
                        If KetaHyojiChk = True Then
                            W = Format(KabeSyuturyokuData2X(zz, 2) / 1000, "0.0000")
                        Else
                            W = Format(KabeSyuturyokuData2X(zz, 2) / 1000, "0.000")
                        End If
                        If Len(W) < 10 Then
                            W = Space(10 - Len(W)) + W
                        End If
                        canvasSizeF = g.MeasureString(W, Fcpy9, 5000, ofmt)

                        bTx = PLeft + 88 - canvasSizeF.Width
                        bTy = InjiTop + ((zz - y + 1) * 3)
                        If Val(KabeSyuturyokuData2X(zz, 12)) = 0 Then
                            '掃き出しでない
                            If Val(KabeSyuturyokuData2X(zz, 31)) / Val(KabeSyuturyokuData2X(zz, 2)) * 1000 > 3.5 Then
                                '壁の高さ＞2700-200(3500mm)越える場合は壁高表示
                                W = W & "(壁高" & Format(Val(KabeSyuturyokuData2X(zz, 31)), "0.000") & ")"
                            End If
                        End If
                        g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)
                    End If

                ElseIf MMkai = 3 Then
                    ' Floor 3 repeats the band text and length rule with KabeSyuturyokuData3X.
                    If TaiShindanKOHO = 2 And KabeSyuturyokuData3X(zz, 1) = 100 Then
                        If KabeSyuturyokuData3X(zz, 4) = 1 Then
                            W = "杉 "
                        ElseIf KabeSyuturyokuData3X(zz, 4) = 2 Then
                            W = "桧 "
                        ElseIf KabeSyuturyokuData3X(zz, 4) = 3 Then
                            W = "欅 "
                        End If

                        If KabeSyuturyokuData3X(zz, 5) = 1 Then
                            W = W & "1≦Qw<2 "
                        ElseIf KabeSyuturyokuData3X(zz, 5) = 2 Then
                            W = W & "2≦Qw<3 "
                        ElseIf KabeSyuturyokuData3X(zz, 5) = 3 Then
                            W = W & "3≦Qw<4 "
                        ElseIf KabeSyuturyokuData3X(zz, 5) = 4 Then
                            W = W & "4≦Qw<5 "
                        ElseIf KabeSyuturyokuData3X(zz, 5) = 5 Then
                            W = W & "5≦Qw<6 "
                        ElseIf KabeSyuturyokuData3X(zz, 5) = 6 Then
                            W = W & "6≦Q   "
                        End If

                        If KabeSyuturyokuData3X(zz, 6) = 1 Then
                            W = W & "L<1.2"
                        ElseIf KabeSyuturyokuData3X(zz, 6) = 2 Then
                            W = W & "L≧1.2"
                        End If

                        ' 文字列の幅を取得します。
                        canvasSizeF = g.MeasureString(W, Fcpy9, 5000, ofmt)

                        bTx = PLeft + 80
                        bTy = InjiTop + ((zz - y + 1) * 3)
                        g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)

                    ElseIf KabeSyuturyokuData3X(zz, 1) = 200 Then
                        W = ""
                    Else
                        '開口（窓）
                        If KabeSyuturyokuData3X(zz, 12) > 0 Then
                            WW1 = 1
                            W = "掃出"

                            ' 文字列の幅を取得します。
                            canvasSizeF = g.MeasureString(W, Fcpy9, 5000, ofmt)

                            ' As on floor 1, the width of 掃出 positions either label.
                            If KabeSyuturyokuData3X(zz, 13) = 1 Then
                                W = "窓"
                            ElseIf KabeSyuturyokuData3X(zz, 13) = 2 Then
                                W = "掃出"
                            End If

                            bTx = PLeft + 106 - canvasSizeF.Width
                            bTy = InjiTop + ((zz - y + 1) * 3)
                            g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)
                        End If


                        If KetaHyojiChk = True Then
                            W = Format(KabeSyuturyokuData3X(zz, 2) / 1000, "0.0000")
                        Else
                            W = Format(KabeSyuturyokuData3X(zz, 2) / 1000, "0.000")
                        End If
                        If Len(W) < 10 Then
                            W = Space(10 - Len(W)) + W
                        End If
                        canvasSizeF = g.MeasureString(W, Fcpy9, 5000, ofmt)

                        bTx = PLeft + 88 - canvasSizeF.Width
                        bTy = InjiTop + ((zz - y + 1) * 3)
                        If Val(KabeSyuturyokuData3X(zz, 12)) = 0 Then
                            '掃き出しでない
                            If Val(KabeSyuturyokuData3X(zz, 31)) / Val(KabeSyuturyokuData3X(zz, 2)) * 1000 > 3.5 Then
                                '壁の高さ＞2700-200(3500mm)越える場合は壁高表示
                                W = W & "(壁高" & Format(Val(KabeSyuturyokuData3X(zz, 31)), "0.000") & ")"
                            End If
                        End If
                        g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)
                    End If
                End If

                '接合係数
                If MMkai = 1 Then
                    ' TaiShindanKOHO 2 code-100 rows and code-200 rows leave the 115, 130 and 139
                    ' cells blank.
                    If (TaiShindanKOHO = 2 And KabeSyuturyokuData1X(zz, 1) = 100) Or KabeSyuturyokuData1X(zz, 1) = 200 Then
                        ' Four spaces are padded to ten and drawn, so the cell looks empty but is
                        ' still measured and placed like any other.
                        W = "    "
                    Else
                        ' Code 201 always shows 1.00 in the 115 column instead of column 14.
                        If KabeSyuturyokuData1X(zz, 1) = 201 Then
                            W = "1.00"
                        Else
                            ' Column 14 prints with two decimals, so 0.7 prints as 0.70.
                            W = Format(KabeSyuturyokuData1X(zz, 14), "0.00")
                        End If
                    End If
                End If
                If MMkai = 2 Then
                    If (TaiShindanKOHO = 2 And KabeSyuturyokuData2X(zz, 1) = 100) Or KabeSyuturyokuData2X(zz, 1) = 200 Then
                        W = "    "
                    Else
                        If KabeSyuturyokuData2X(zz, 1) = 201 Then
                            W = "1.00"
                        Else
                            W = Format(KabeSyuturyokuData2X(zz, 14), "0.00")
                        End If
                    End If
                End If
                If MMkai = 3 Then
                    If (TaiShindanKOHO = 2 And KabeSyuturyokuData3X(zz, 1) = 100) Or KabeSyuturyokuData3X(zz, 1) = 200 Then
                        W = "    "
                    Else
                        If KabeSyuturyokuData3X(zz, 1) = 201 Then
                            W = "1.00"
                        Else
                            W = Format(KabeSyuturyokuData3X(zz, 14), "0.00")
                        End If
                    End If
                End If
                If Len(W) < 10 Then
                    W = Space(10 - Len(W)) + W
                End If
                canvasSizeF = g.MeasureString(W, Fcpy9, 5000, ofmt)

                ' These values end at 115, under 係数 on the opening side.
                bTx = PLeft + 115 - canvasSizeF.Width
                bTy = InjiTop + ((zz - y + 1) * 3)
                g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)

                '劣化係数
                If MMkai = 1 Then
                    ' The same blanking rule as the 115 cell applies, so both kinds of row stay
                    ' empty here too.
                    If (TaiShindanKOHO = 2 And KabeSyuturyokuData1X(zz, 1) = 100) Or KabeSyuturyokuData1X(zz, 1) = 200 Then
                        W = "    "
                    Else
                        ' Column 15 lands under the 有効長 (m) header at 130, with three decimals.
                        W = Format(KabeSyuturyokuData1X(zz, 15), "0.000")
                    End If
                End If
                If MMkai = 2 Then
                    If (TaiShindanKOHO = 2 And KabeSyuturyokuData2X(zz, 1) = 100) Or KabeSyuturyokuData2X(zz, 1) = 200 Then
                        W = "    "
                    Else
                        W = Format(KabeSyuturyokuData2X(zz, 15), "0.000")
                    End If
                End If
                If MMkai = 3 Then
                    If (TaiShindanKOHO = 2 And KabeSyuturyokuData3X(zz, 1) = 100) Or KabeSyuturyokuData3X(zz, 1) = 200 Then
                        W = "    "
                    Else
                        W = Format(KabeSyuturyokuData3X(zz, 15), "0.000")
                    End If
                End If
                If Len(W) < 10 Then
                    W = Space(10 - Len(W)) + W
                End If
                canvasSizeF = g.MeasureString(W, Fcpy9, 5000, ofmt)

                ' Column 15 values end at 130. For example, 0.91 prints as 0.910 with 5 leading
                ' spaces.
                bTx = PLeft + 130 - canvasSizeF.Width
                bTy = InjiTop + ((zz - y + 1) * 3)
                g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)

                '修正耐力
                If MMkai = 1 Then
                    If (TaiShindanKOHO = 2 And KabeSyuturyokuData1X(zz, 1) = 100) Or KabeSyuturyokuData1X(zz, 1) = 200 Then
                        W = "    "
                    Else
                        ' Column 17 lands under the 接合係数 header at 139.
                        W = Format(KabeSyuturyokuData1X(zz, 17), "0.00")
                    End If
                End If
                If MMkai = 2 Then
                    If (TaiShindanKOHO = 2 And KabeSyuturyokuData2X(zz, 1) = 100) Or KabeSyuturyokuData2X(zz, 1) = 200 Then
                        W = "    "
                    Else
                        W = Format(KabeSyuturyokuData2X(zz, 17), "0.00")
                    End If
                End If
                If MMkai = 3 Then
                    If (TaiShindanKOHO = 2 And KabeSyuturyokuData3X(zz, 1) = 100) Or KabeSyuturyokuData3X(zz, 1) = 200 Then
                        W = "    "
                    Else
                        W = Format(KabeSyuturyokuData3X(zz, 17), "0.00")
                    End If
                End If
                If Len(W) < 10 Then
                    W = Space(10 - Len(W)) + W
                End If
                canvasSizeF = g.MeasureString(W, Fcpy9, 5000, ofmt)

                bTx = PLeft + 139 - canvasSizeF.Width
                bTy = InjiTop + ((zz - y + 1) * 3)
                g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)

                '修正剛性
                If MMkai = 1 Then
                    ' Column 19 lands under the 劣化係数 header at 148. It is printed for every row,
                    ' including those blanked in the columns before.
                    W = Format(KabeSyuturyokuData1X(zz, 19), "0.00")
                End If
                If MMkai = 2 Then
                    W = Format(KabeSyuturyokuData2X(zz, 19), "0.00")
                End If
                If MMkai = 3 Then
                    W = Format(KabeSyuturyokuData3X(zz, 19), "0.00")
                End If
                If Len(W) < 10 Then
                    W = Space(10 - Len(W)) + W
                End If
                canvasSizeF = g.MeasureString(W, Fcpy9, 5000, ofmt)

                ' Column 19 values end at 148.
                bTx = PLeft + 148 - canvasSizeF.Width
                bTy = InjiTop + ((zz - y + 1) * 3)
                g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)

                '修正耐力
                If MMkai = 1 Then
                    ' Column 20 lands under 修正耐力 (kN) at 163.
                    W = Format(KabeSyuturyokuData1X(zz, 20), "0.00")
                End If
                If MMkai = 2 Then
                    W = Format(KabeSyuturyokuData2X(zz, 20), "0.00")
                End If
                If MMkai = 3 Then
                    W = Format(KabeSyuturyokuData3X(zz, 20), "0.00")
                End If
                If Len(W) < 10 Then
                    W = Space(10 - Len(W)) + W
                End If
                canvasSizeF = g.MeasureString(W, Fcpy9, 5000, ofmt)

                bTx = PLeft + 163 - canvasSizeF.Width
                bTy = InjiTop + ((zz - y + 1) * 3)
                g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)

                '修正剛性
                If MMkai = 1 Then
                    ' Column 21 is printed as stored, without a format, under 修正剛性 (kN/rad) at
                    ' 178.
                    W = KabeSyuturyokuData1X(zz, 21)
                End If
                If MMkai = 2 Then
                    W = KabeSyuturyokuData2X(zz, 21)
                End If
                If MMkai = 3 Then
                    W = KabeSyuturyokuData3X(zz, 21)
                End If
                If Len(W) < 10 Then
                    W = Space(10 - Len(W)) + W
                End If
                canvasSizeF = g.MeasureString(W, Fcpy9, 5000, ofmt)

                ' Column 21 values end at 178, the same edge as the ∑剛性 total printed below.
                bTx = PLeft + 178 - canvasSizeF.Width
                bTy = InjiTop + ((zz - y + 1) * 3)
                g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)
            Next
        Else
            ' The Y-direction table uses the same page split and columns. The second coordinate
            ' and 基準剛性 are formatted differently, as noted on those lines.
            If PageKento = 1 Then
                ' The Y rows use the wall count from KabeMaisuDataY for the floor. PageKento 2 and
                ' 3 split at 67 and 68, as on the X side.
                y = 1
                z = KabeMaisuDataY(MMkai)
            ElseIf PageKento = 2 Then
                y = 1
                z = 67
            ElseIf PageKento = 3 Then
                PageKento = 1
                y = 68
                z = KabeMaisuDataY(MMkai)
            End If

            For zz = y To z
                If MMkai = 1 Then
                    ' On the Y side the first coordinate comes from column 0 of the Y arrays and
                    ' ends at 13, under Ｘ座標.
                    W = Format(KabeSyuturyokuData1Y(zz, 0) / 1000, "0.000")
                End If
                If MMkai = 2 Then
                    W = Format(KabeSyuturyokuData2Y(zz, 0) / 1000, "0.000")
                End If
                If MMkai = 3 Then
                    W = Format(KabeSyuturyokuData3Y(zz, 0) / 1000, "0.000")
                End If
                If Len(W) < 10 Then
                    W = Space(10 - Len(W)) + W
                End If
                canvasSizeF = g.MeasureString(W, Fcpy9, 5000, ofmt)

                ' The first coordinate uses the same 10-character padding and the same 13 edge as
                ' on the X side.
                bTx = PLeft + 13 - canvasSizeF.Width
                bTy = InjiTop + ((zz - y + 1) * 3)
                g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)

                If MMkai = 1 Then
                    ' Here the value in metres has 200 subtracted. For example, 5000 prints as
                    ' −195.000.
                    W = Format((KabeSyuturyokuData1Y(zz, 8) / 1000) - 200, "0.000")
                End If
                If MMkai = 2 Then
                    W = Format((KabeSyuturyokuData2Y(zz, 8) / 1000) - 200, "0.000")
                End If
                If MMkai = 3 Then
                    W = Format((KabeSyuturyokuData3Y(zz, 8) / 1000) - 200, "0.000")
                End If
                If Len(W) < 10 Then
                    W = Space(10 - Len(W)) + W
                End If
                canvasSizeF = g.MeasureString(W, Fcpy9, 5000, ofmt)

                bTx = PLeft + 26 - canvasSizeF.Width
                bTy = InjiTop + ((zz - y + 1) * 3)
                g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)

                ' The Y label table matches the X one, here reading KabeSyuturyokuData1Y.
                If MMkai = 1 Then
                    If KabeSyuturyokuData1Y(zz, 1) = 1 Then
                        W = "①"
                    End If
                    If KabeSyuturyokuData1Y(zz, 1) = 2 Then
                        W = "②"
                    End If
                    If KabeSyuturyokuData1Y(zz, 1) = 3 Then
                        W = "③"
                    End If
                    If KabeSyuturyokuData1Y(zz, 1) = 4 Then
                        W = "④"
                    End If
                    If KabeSyuturyokuData1Y(zz, 1) = 5 Then
                        W = "⑤"
                    End If
                    If KabeSyuturyokuData1Y(zz, 1) = 6 Then
                        W = "⑥"
                    End If
                    If KabeSyuturyokuData1Y(zz, 1) = 7 Then
                        W = "⑦"
                    End If
                    If KabeSyuturyokuData1Y(zz, 1) = 8 Then
                        W = "⑧"
                    End If
                    If KabeSyuturyokuData1Y(zz, 1) = 9 Then
                        W = "⑨"
                    End If
                    If KabeSyuturyokuData1Y(zz, 1) = 10 Then
                        W = "⑩"
                    End If
                    If KabeSyuturyokuData1Y(zz, 1) = 11 Then
                        W = "⑪"
                    End If
                    If KabeSyuturyokuData1Y(zz, 1) = 12 Then
                        W = "⑫"
                    End If
                    If KabeSyuturyokuData1Y(zz, 1) = 13 Then
                        W = "⑬"
                    End If
                    If KabeSyuturyokuData1Y(zz, 1) = 14 Then
                        W = "⑭"
                    End If
                    If KabeSyuturyokuData1Y(zz, 1) = 15 Then
                        W = "⑮"
                    End If
                    If KabeSyuturyokuData1Y(zz, 1) = 16 Then
                        W = "⑯"
                    End If
                    If KabeSyuturyokuData1Y(zz, 1) = 17 Then
                        W = "⑰"
                    End If
                    If KabeSyuturyokuData1Y(zz, 1) = 18 Then
                        W = "⑱"
                    End If
                    If KabeSyuturyokuData1Y(zz, 1) = 19 Then
                        W = "⑲"
                    End If
                    If KabeSyuturyokuData1Y(zz, 1) = 20 Then
                        W = "⑳"
                    End If
                    If KabeSyuturyokuData1Y(zz, 1) = 21 Then
                        W = "Ａ"
                    End If
                    If KabeSyuturyokuData1Y(zz, 1) = 22 Then
                        W = "Ｂ"
                    End If
                    If KabeSyuturyokuData1Y(zz, 1) = 23 Then
                        W = "Ｃ"
                    End If
                    If KabeSyuturyokuData1Y(zz, 1) = 24 Then
                        W = "Ｄ"
                    End If
                    If KabeSyuturyokuData1Y(zz, 1) = 25 Then
                        W = "Ｅ"
                    End If
                    If KabeSyuturyokuData1Y(zz, 1) = 26 Then
                        W = "Ｆ"
                    End If
                    If KabeSyuturyokuData1Y(zz, 1) = 27 Then
                        W = "Ｇ"
                    End If
                    If KabeSyuturyokuData1Y(zz, 1) = 28 Then
                        W = "Ｈ"
                    End If
                    If KabeSyuturyokuData1Y(zz, 1) = 29 Then
                        W = "Ｉ"
                    End If
                    If KabeSyuturyokuData1Y(zz, 1) = 30 Then
                        W = "Ｊ"
                    End If
                    If KabeSyuturyokuData1Y(zz, 1) = 31 Then
                        W = "Ｋ"
                    End If
                    If KabeSyuturyokuData1Y(zz, 1) = 32 Then
                        W = "Ｌ"
                    End If
                    If KabeSyuturyokuData1Y(zz, 1) = 33 Then
                        W = "Ｍ"
                    End If
                    If KabeSyuturyokuData1Y(zz, 1) = 34 Then
                        W = "Ｎ"
                    End If
                    If KabeSyuturyokuData1Y(zz, 1) = 35 Then
                        W = "Ｏ"
                    End If
                    If KabeSyuturyokuData1Y(zz, 1) = 36 Then
                        W = "Ｐ"
                    End If
                    If KabeSyuturyokuData1Y(zz, 1) = 37 Then
                        W = "Ｑ"
                    End If
                    If KabeSyuturyokuData1Y(zz, 1) = 38 Then
                        W = "Ｒ"
                    End If
                    If KabeSyuturyokuData1Y(zz, 1) = 39 Then
                        W = "Ｓ"
                    End If
                    If KabeSyuturyokuData1Y(zz, 1) = 40 Then
                        W = "Ｔ"
                    End If
                    ' Str keeps the minus sign of a negative value, so -1 is appended as -1 after
                    ' Trim.
                    W = W & Trim(Str(KabeSyuturyokuData1Y(zz, 16))) & Trim(Str(KabeSyuturyokuData1Y(zz, 13))) & Trim(Str(KabeSyuturyokuData1Y(zz, 18)))

                    ' On floor 1 the Y table adds the class mark without a Kaidate test, as the X
                    ' table does.
                    If KabeSyuturyokuData1Y(zz, 22) <> KisoBunRui Then
                        If KabeSyuturyokuData1Y(zz, 22) = 1 Then
                            W = W & "Ⅰ"
                        End If
                        If KabeSyuturyokuData1Y(zz, 22) = 2 Then
                            W = W & "Ⅱ"
                        End If
                        If KabeSyuturyokuData1Y(zz, 22) = 3 Then
                            W = W & "Ⅲ"
                        End If
                    End If

                    ' Codes 200 and 201 and the code-100 band replace the label as on the X side.
                    If KabeSyuturyokuData1Y(zz, 1) = 200 Then
                        W = "制震金具仕口"

                    ElseIf KabeSyuturyokuData1Y(zz, 1) = 201 Then
                        W = "制震金具(壁)"

                    ElseIf TaiShindanKOHO = 2 And KabeSyuturyokuData1Y(zz, 1) = 100 Then
                        If KabeSyuturyokuData1Y(zz, 3) = 1 Then
                            W = "柱<120"
                        ElseIf KabeSyuturyokuData1Y(zz, 3) = 2 Then
                            W = "柱120-135"
                        ElseIf KabeSyuturyokuData1Y(zz, 3) = 3 Then
                            W = "柱135-150"
                        ElseIf KabeSyuturyokuData1Y(zz, 3) = 4 Then
                            W = "柱150-180"
                        ElseIf KabeSyuturyokuData1Y(zz, 3) = 5 Then
                            W = "柱180-240"
                        ElseIf KabeSyuturyokuData1Y(zz, 3) = 6 Then
                            W = "柱>240"
                        End If

                        If KabeSyuturyokuData1Y(zz, 7) = 30 Then
                            W = W & "垂腰"
                        Else
                            W = W & "垂"
                        End If


                    Else
                        ' The height marker rule for floor 1 Y rows is the same as on the X side.
                        ' Column 34 indexes KabeYoso counting from 1.
                        If Val(KabeSyuturyokuData1Y(zz, 12)) = 0 Then
                            '掃き出しでない
                            If Val(KabeSyuturyokuData1Y(zz, 31)) / Val(KabeSyuturyokuData1Y(zz, 2)) * 1000 > 3.5 Then
                                '壁の高さ＞2700-200(3500mm)越える場合は壁高表示
                                If InStr(KabeYoso(Val(KabeSyuturyokuData1Y(zz, 34)) - 1, 1), "筋かい") > 0 Then
                                    If KabeSyuturyokuData1Y(zz, 32) > 0 Or KabeSyuturyokuData1Y(zz, 33) > 0 Then
                                        W = W & "壁面高"
                                    Else
                                        W = W & "壁高"
                                    End If
                                Else
                                    W = W & "面高"
                                End If
                            Else
                                If KabeSyuturyokuData1Y(zz, 32) > 0 Or KabeSyuturyokuData1Y(zz, 33) > 0 Then
                                    W = W & "面高"
                                End If
                            End If
                        End If
                    End If

                ElseIf MMkai = 2 Then
                    ' Floor 2 Y labels come from KabeSyuturyokuData2Y with the same code table.
                    If KabeSyuturyokuData2Y(zz, 1) = 1 Then
                        W = "①"
                    End If
                    If KabeSyuturyokuData2Y(zz, 1) = 2 Then
                        W = "②"
                    End If
                    If KabeSyuturyokuData2Y(zz, 1) = 3 Then
                        W = "③"
                    End If
                    If KabeSyuturyokuData2Y(zz, 1) = 4 Then
                        W = "④"
                    End If
                    If KabeSyuturyokuData2Y(zz, 1) = 5 Then
                        W = "⑤"
                    End If
                    If KabeSyuturyokuData2Y(zz, 1) = 6 Then
                        W = "⑥"
                    End If
                    If KabeSyuturyokuData2Y(zz, 1) = 7 Then
                        W = "⑦"
                    End If
                    If KabeSyuturyokuData2Y(zz, 1) = 8 Then
                        W = "⑧"
                    End If
                    If KabeSyuturyokuData2Y(zz, 1) = 9 Then
                        W = "⑨"
                    End If
                    If KabeSyuturyokuData2Y(zz, 1) = 10 Then
                        W = "⑩"
                    End If
                    If KabeSyuturyokuData2Y(zz, 1) = 11 Then
                        W = "⑪"
                    End If
                    If KabeSyuturyokuData2Y(zz, 1) = 12 Then
                        W = "⑫"
                    End If
                    If KabeSyuturyokuData2Y(zz, 1) = 13 Then
                        W = "⑬"
                    End If
                    If KabeSyuturyokuData2Y(zz, 1) = 14 Then
                        W = "⑭"
                    End If
                    If KabeSyuturyokuData2Y(zz, 1) = 15 Then
                        W = "⑮"
                    End If
                    If KabeSyuturyokuData2Y(zz, 1) = 16 Then
                        W = "⑯"
                    End If
                    If KabeSyuturyokuData2Y(zz, 1) = 17 Then
                        W = "⑰"
                    End If
                    If KabeSyuturyokuData2Y(zz, 1) = 18 Then
                        W = "⑱"
                    End If
                    If KabeSyuturyokuData2Y(zz, 1) = 19 Then
                        W = "⑲"
                    End If
                    If KabeSyuturyokuData2Y(zz, 1) = 20 Then
                        W = "⑳"
                    End If
                    If KabeSyuturyokuData2Y(zz, 1) = 21 Then
                        W = "Ａ"
                    End If
                    If KabeSyuturyokuData2Y(zz, 1) = 22 Then
                        W = "Ｂ"
                    End If
                    If KabeSyuturyokuData2Y(zz, 1) = 23 Then
                        W = "Ｃ"
                    End If
                    If KabeSyuturyokuData2Y(zz, 1) = 24 Then
                        W = "Ｄ"
                    End If
                    If KabeSyuturyokuData2Y(zz, 1) = 25 Then
                        W = "Ｅ"
                    End If
                    If KabeSyuturyokuData2Y(zz, 1) = 26 Then
                        W = "Ｆ"
                    End If
                    If KabeSyuturyokuData2Y(zz, 1) = 27 Then
                        W = "Ｇ"
                    End If
                    If KabeSyuturyokuData2Y(zz, 1) = 28 Then
                        W = "Ｈ"
                    End If
                    If KabeSyuturyokuData2Y(zz, 1) = 29 Then
                        W = "Ｉ"
                    End If
                    If KabeSyuturyokuData2Y(zz, 1) = 30 Then
                        W = "Ｊ"
                    End If
                    If KabeSyuturyokuData2Y(zz, 1) = 31 Then
                        W = "Ｋ"
                    End If
                    If KabeSyuturyokuData2Y(zz, 1) = 32 Then
                        W = "Ｌ"
                    End If
                    If KabeSyuturyokuData2Y(zz, 1) = 33 Then
                        W = "Ｍ"
                    End If
                    If KabeSyuturyokuData2Y(zz, 1) = 34 Then
                        W = "Ｎ"
                    End If
                    If KabeSyuturyokuData2Y(zz, 1) = 35 Then
                        W = "Ｏ"
                    End If
                    If KabeSyuturyokuData2Y(zz, 1) = 36 Then
                        W = "Ｐ"
                    End If
                    If KabeSyuturyokuData2Y(zz, 1) = 37 Then
                        W = "Ｑ"
                    End If
                    If KabeSyuturyokuData2Y(zz, 1) = 38 Then
                        W = "Ｒ"
                    End If
                    If KabeSyuturyokuData2Y(zz, 1) = 39 Then
                        W = "Ｓ"
                    End If
                    If KabeSyuturyokuData2Y(zz, 1) = 40 Then
                        W = "Ｔ"
                    End If
                    ' The three Y suffix columns are joined in the order 16, 13, 18, with no
                    ' separator.
                    W = W & Trim(Str(KabeSyuturyokuData2Y(zz, 16))) & Trim(Str(KabeSyuturyokuData2Y(zz, 13))) & Trim(Str(KabeSyuturyokuData2Y(zz, 18)))

                    ' On floor 2 the foundation class mark is added only when Kaidate is 2.
                    If Kaidate = 2 And KabeSyuturyokuData2Y(zz, 22) <> KisoBunRui Then
                        If KabeSyuturyokuData2Y(zz, 22) = 1 Then
                            W = W & "Ⅰ"
                        End If
                        If KabeSyuturyokuData2Y(zz, 22) = 2 Then
                            W = W & "Ⅱ"
                        End If
                        If KabeSyuturyokuData2Y(zz, 22) = 3 Then
                            W = W & "Ⅲ"
                        End If
                    End If
                    If KabeSyuturyokuData2Y(zz, 1) = 200 Then
                        W = "制震金具仕口"

                    ElseIf KabeSyuturyokuData2Y(zz, 1) = 201 Then
                        W = "制震金具(壁)"

                    ElseIf TaiShindanKOHO = 2 And KabeSyuturyokuData2Y(zz, 1) = 100 Then
                        If KabeSyuturyokuData2Y(zz, 3) = 1 Then
                            W = "柱<120"
                        ElseIf KabeSyuturyokuData2Y(zz, 3) = 2 Then
                            W = "柱120-135"
                        ElseIf KabeSyuturyokuData2Y(zz, 3) = 3 Then
                            W = "柱135-150"
                        ElseIf KabeSyuturyokuData2Y(zz, 3) = 4 Then
                            W = "柱150-180"
                        ElseIf KabeSyuturyokuData2Y(zz, 3) = 5 Then
                            W = "柱180-240"
                        ElseIf KabeSyuturyokuData2Y(zz, 3) = 6 Then
                            W = "柱>240"
                        End If

                        If KabeSyuturyokuData2Y(zz, 7) = 30 Then
                            W = W & "垂腰"
                        Else
                            W = W & "垂"
                        End If


                    Else
                        If Val(KabeSyuturyokuData2Y(zz, 12)) = 0 Then
                            '掃き出しでない
                            If Val(KabeSyuturyokuData2Y(zz, 31)) / Val(KabeSyuturyokuData2Y(zz, 2)) * 1000 > 3.5 Then
                                '壁の高さ＞2700-200(3500mm)越える場合は壁高表示
                                If InStr(KabeYoso(Val(KabeSyuturyokuData2Y(zz, 34)) - 1, 1), "筋かい") > 0 Then
                                    If KabeSyuturyokuData2Y(zz, 32) > 0 Or KabeSyuturyokuData2Y(zz, 33) > 0 Then
                                        W = W & "壁面高"
                                    Else
                                        W = W & "壁高"
                                    End If
                                Else
                                    W = W & "面高"
                                End If
                            Else
                                If KabeSyuturyokuData2Y(zz, 32) > 0 Or KabeSyuturyokuData2Y(zz, 33) > 0 Then
                                    W = W & "面高"
                                End If
                            End If
                        End If
                    End If

                ElseIf MMkai = 3 Then
                    ' Floor 3 Y labels come from KabeSyuturyokuData3Y with the same code table.
                    If KabeSyuturyokuData3Y(zz, 1) = 1 Then
                        W = "①"
                    End If
                    If KabeSyuturyokuData3Y(zz, 1) = 2 Then
                        W = "②"
                    End If
                    If KabeSyuturyokuData3Y(zz, 1) = 3 Then
                        W = "③"
                    End If
                    If KabeSyuturyokuData3Y(zz, 1) = 4 Then
                        W = "④"
                    End If
                    If KabeSyuturyokuData3Y(zz, 1) = 5 Then
                        W = "⑤"
                    End If
                    If KabeSyuturyokuData3Y(zz, 1) = 6 Then
                        W = "⑥"
                    End If
                    If KabeSyuturyokuData3Y(zz, 1) = 7 Then
                        W = "⑦"
                    End If
                    If KabeSyuturyokuData3Y(zz, 1) = 8 Then
                        W = "⑧"
                    End If
                    If KabeSyuturyokuData3Y(zz, 1) = 9 Then
                        W = "⑨"
                    End If
                    If KabeSyuturyokuData3Y(zz, 1) = 10 Then
                        W = "⑩"
                    End If
                    If KabeSyuturyokuData3Y(zz, 1) = 11 Then
                        W = "⑪"
                    End If
                    If KabeSyuturyokuData3Y(zz, 1) = 12 Then
                        W = "⑫"
                    End If
                    If KabeSyuturyokuData3Y(zz, 1) = 13 Then
                        W = "⑬"
                    End If
                    If KabeSyuturyokuData3Y(zz, 1) = 14 Then
                        W = "⑭"
                    End If
                    If KabeSyuturyokuData3Y(zz, 1) = 15 Then
                        W = "⑮"
                    End If
                    If KabeSyuturyokuData3Y(zz, 1) = 16 Then
                        W = "⑯"
                    End If
                    If KabeSyuturyokuData3Y(zz, 1) = 17 Then
                        W = "⑰"
                    End If
                    If KabeSyuturyokuData3Y(zz, 1) = 18 Then
                        W = "⑱"
                    End If
                    If KabeSyuturyokuData3Y(zz, 1) = 19 Then
                        W = "⑲"
                    End If
                    If KabeSyuturyokuData3Y(zz, 1) = 20 Then
                        W = "⑳"
                    End If
                    If KabeSyuturyokuData3Y(zz, 1) = 21 Then
                        W = "Ａ"
                    End If
                    If KabeSyuturyokuData3Y(zz, 1) = 22 Then
                        W = "Ｂ"
                    End If
                    If KabeSyuturyokuData3Y(zz, 1) = 23 Then
                        W = "Ｃ"
                    End If
                    If KabeSyuturyokuData3Y(zz, 1) = 24 Then
                        W = "Ｄ"
                    End If
                    If KabeSyuturyokuData3Y(zz, 1) = 25 Then
                        W = "Ｅ"
                    End If
                    If KabeSyuturyokuData3Y(zz, 1) = 26 Then
                        W = "Ｆ"
                    End If
                    If KabeSyuturyokuData3Y(zz, 1) = 27 Then
                        W = "Ｇ"
                    End If
                    If KabeSyuturyokuData3Y(zz, 1) = 28 Then
                        W = "Ｈ"
                    End If
                    If KabeSyuturyokuData3Y(zz, 1) = 29 Then
                        W = "Ｉ"
                    End If
                    If KabeSyuturyokuData3Y(zz, 1) = 30 Then
                        W = "Ｊ"
                    End If
                    If KabeSyuturyokuData3Y(zz, 1) = 31 Then
                        W = "Ｋ"
                    End If
                    If KabeSyuturyokuData3Y(zz, 1) = 32 Then
                        W = "Ｌ"
                    End If
                    If KabeSyuturyokuData3Y(zz, 1) = 33 Then
                        W = "Ｍ"
                    End If
                    If KabeSyuturyokuData3Y(zz, 1) = 34 Then
                        W = "Ｎ"
                    End If
                    If KabeSyuturyokuData3Y(zz, 1) = 35 Then
                        W = "Ｏ"
                    End If
                    If KabeSyuturyokuData3Y(zz, 1) = 36 Then
                        W = "Ｐ"
                    End If
                    If KabeSyuturyokuData3Y(zz, 1) = 37 Then
                        W = "Ｑ"
                    End If
                    If KabeSyuturyokuData3Y(zz, 1) = 38 Then
                        W = "Ｒ"
                    End If
                    If KabeSyuturyokuData3Y(zz, 1) = 39 Then
                        W = "Ｓ"
                    End If
                    If KabeSyuturyokuData3Y(zz, 1) = 40 Then
                        W = "Ｔ"
                    End If
                    ' Floor 3 never adds the foundation class mark.
                    W = W & Trim(Str(KabeSyuturyokuData3Y(zz, 16))) & Trim(Str(KabeSyuturyokuData3Y(zz, 13))) & Trim(Str(KabeSyuturyokuData3Y(zz, 18)))

                    If KabeSyuturyokuData3Y(zz, 1) = 200 Then
                        W = "制震金具仕口"

                    ElseIf KabeSyuturyokuData3Y(zz, 1) = 201 Then
                        W = "制震金具(壁)"

                    ElseIf TaiShindanKOHO = 2 And KabeSyuturyokuData3Y(zz, 1) = 100 Then
                        If KabeSyuturyokuData3Y(zz, 3) = 1 Then
                            W = "柱<120"
                        ElseIf KabeSyuturyokuData3Y(zz, 3) = 2 Then
                            W = "柱120-135"
                        ElseIf KabeSyuturyokuData3Y(zz, 3) = 3 Then
                            W = "柱135-150"
                        ElseIf KabeSyuturyokuData3Y(zz, 3) = 4 Then
                            W = "柱150-180"
                        ElseIf KabeSyuturyokuData3Y(zz, 3) = 5 Then
                            W = "柱180-240"
                        ElseIf KabeSyuturyokuData3Y(zz, 3) = 6 Then
                            W = "柱>240"
                        End If

                        If KabeSyuturyokuData3Y(zz, 7) = 30 Then
                            W = W & "垂腰"
                        Else
                            W = W & "垂"
                        End If


                    Else
                        If Val(KabeSyuturyokuData3Y(zz, 12)) = 0 Then
                            '掃き出しでない
                            If Val(KabeSyuturyokuData3Y(zz, 31)) / Val(KabeSyuturyokuData3Y(zz, 2)) * 1000 > 3.5 Then
                                '壁の高さ＞2700-200(3500mm)越える場合は壁高表示
                                If InStr(KabeYoso(Val(KabeSyuturyokuData3Y(zz, 34)) - 1, 1), "筋かい") > 0 Then
                                    If KabeSyuturyokuData3Y(zz, 32) > 0 Or KabeSyuturyokuData3Y(zz, 33) > 0 Then
                                        W = W & "壁面高"
                                    Else
                                        W = W & "壁高"
                                    End If
                                Else
                                    W = W & "面高"
                                End If
                            Else
                                If KabeSyuturyokuData3Y(zz, 32) > 0 Or KabeSyuturyokuData3Y(zz, 33) > 0 Then
                                    W = W & "面高"
                                End If
                            End If
                        End If
                    End If
                End If

                ' 文字列の幅を取得します。
                canvasSizeF = g.MeasureString(W, Fcpy9, 5000, ofmt)

                ' The Y label is left-aligned at 30, like the X one.
                bTx = PLeft + 30
                bTy = InjiTop + ((zz - y + 1) * 3)
                g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)

                '基準耐力
                If MMkai = 1 Then
                    ' The Y side uses the same bracket rule. For example, 2.00 and 0.50 give
                    ' 2.00(1.00), which is right-aligned at 62.
                    If KaikoKijunTairyokuChk = 1 And KabeSyuturyokuData1Y(zz, 12) > 0 Then
                        W = Format(Fix(KabeSyuturyokuData1Y(zz, 10) * KabeSyuturyokuData1Y(zz, 14) * 100) / 100, "0.00")
                        W = Format(KabeSyuturyokuData1Y(zz, 10), "0.00") & "(" & W & ")"
                        If Len(W) < 10 Then
                            W = Space(10 - Len(W)) + W
                        End If
                        canvasSizeF = g.MeasureString(W, Fcpy9, 5000, ofmt)

                        bTx = PLeft + 62 - canvasSizeF.Width
                        bTy = InjiTop + ((zz - y + 1) * 3)
                        g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)
                    Else
                        W = Format(KabeSyuturyokuData1Y(zz, 10), "0.00")
                        If Len(W) < 10 Then
                            W = Space(10 - Len(W)) + W
                        End If
                        canvasSizeF = g.MeasureString(W, Fcpy9, 5000, ofmt)

                        bTx = PLeft + 58 - canvasSizeF.Width
                        bTy = InjiTop + ((zz - y + 1) * 3)
                        g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)
                    End If

                ElseIf MMkai = 2 Then
                    If KaikoKijunTairyokuChk = 1 And KabeSyuturyokuData2Y(zz, 12) > 0 Then
                        W = Format(Fix(KabeSyuturyokuData2Y(zz, 10) * KabeSyuturyokuData2Y(zz, 14) * 100) / 100, "0.00")
                        W = Format(KabeSyuturyokuData2Y(zz, 10), "0.00") & "(" & W & ")"
                        If Len(W) < 10 Then
                            W = Space(10 - Len(W)) + W
                        End If
                        canvasSizeF = g.MeasureString(W, Fcpy9, 5000, ofmt)

                        bTx = PLeft + 62 - canvasSizeF.Width
                        bTy = InjiTop + ((zz - y + 1) * 3)
                        g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)
                    Else
                        W = Format(KabeSyuturyokuData2Y(zz, 10), "0.00")
                        If Len(W) < 10 Then
                            W = Space(10 - Len(W)) + W
                        End If
                        canvasSizeF = g.MeasureString(W, Fcpy9, 5000, ofmt)

                        bTx = PLeft + 58 - canvasSizeF.Width
                        bTy = InjiTop + ((zz - y + 1) * 3)
                        g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)
                    End If

                ElseIf MMkai = 3 Then
                    If KaikoKijunTairyokuChk = 1 And KabeSyuturyokuData3Y(zz, 12) > 0 Then
                        W = Format(Fix(KabeSyuturyokuData3Y(zz, 10) * KabeSyuturyokuData3Y(zz, 14) * 100) / 100, "0.00")
                        W = Format(KabeSyuturyokuData3Y(zz, 10), "0.00") & "(" & W & ")"
                        If Len(W) < 10 Then
                            W = Space(10 - Len(W)) + W
                        End If
                        canvasSizeF = g.MeasureString(W, Fcpy9, 5000, ofmt)

                        bTx = PLeft + 62 - canvasSizeF.Width
                        bTy = InjiTop + ((zz - y + 1) * 3)
                        g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)
                    Else
                        W = Format(KabeSyuturyokuData3Y(zz, 10), "0.00")
                        If Len(W) < 10 Then
                            W = Space(10 - Len(W)) + W
                        End If
                        canvasSizeF = g.MeasureString(W, Fcpy9, 5000, ofmt)

                        bTx = PLeft + 58 - canvasSizeF.Width
                        bTy = InjiTop + ((zz - y + 1) * 3)
                        g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)
                    End If
                End If

                '基準剛性
                If MMkai = 1 Then
                    ' On the Y side the stored value is printed without Fix, so any fraction
                    ' remains.
                    W = KabeSyuturyokuData1Y(zz, 11)
                End If
                If MMkai = 2 Then
                    W = KabeSyuturyokuData2Y(zz, 11)
                End If
                If MMkai = 3 Then
                    W = KabeSyuturyokuData3Y(zz, 11)
                End If
                ' Without Fix, 1234.7 keeps its fraction, so the text is 6 characters and gets 4
                ' leading spaces.
                If Len(W) < 10 Then
                    W = Space(10 - Len(W)) + W
                End If
                canvasSizeF = g.MeasureString(W, Fcpy9, 5000, ofmt)

                bTx = PLeft + 73 - canvasSizeF.Width
                bTy = InjiTop + ((zz - y + 1) * 3)
                g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)

                '壁長
                If MMkai = 1 Then
                    ' The Y band text is built as on the X side and left-aligned at 80.
                    If TaiShindanKOHO = 2 And KabeSyuturyokuData1Y(zz, 1) = 100 Then
                        If KabeSyuturyokuData1Y(zz, 4) = 1 Then
                            W = "杉 "
                        ElseIf KabeSyuturyokuData1Y(zz, 4) = 2 Then
                            W = "桧 "
                        ElseIf KabeSyuturyokuData1Y(zz, 4) = 3 Then
                            W = "欅 "
                        End If

                        If KabeSyuturyokuData1Y(zz, 5) = 1 Then
                            W = W & "1≦Qw<2 "
                        ElseIf KabeSyuturyokuData1Y(zz, 5) = 2 Then
                            W = W & "2≦Qw<3 "
                        ElseIf KabeSyuturyokuData1Y(zz, 5) = 3 Then
                            W = W & "3≦Qw<4 "
                        ElseIf KabeSyuturyokuData1Y(zz, 5) = 4 Then
                            W = W & "4≦Qw<5 "
                        ElseIf KabeSyuturyokuData1Y(zz, 5) = 5 Then
                            W = W & "5≦Qw<6 "
                        ElseIf KabeSyuturyokuData1Y(zz, 5) = 6 Then
                            W = W & "6≦Q   "
                        End If

                        If KabeSyuturyokuData1Y(zz, 6) = 1 Then
                            W = W & "L<1.2"
                        ElseIf KabeSyuturyokuData1Y(zz, 6) = 2 Then
                            W = W & "L≧1.2"
                        End If

                        ' 文字列の幅を取得します。
                        canvasSizeF = g.MeasureString(W, Fcpy9, 5000, ofmt)

                        bTx = PLeft + 80
                        bTy = InjiTop + ((zz - y + 1) * 3)
                        g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)

                    ElseIf KabeSyuturyokuData1Y(zz, 1) = 200 Then
                        W = ""
                    Else
                        '開口（窓）
                        If KabeSyuturyokuData1Y(zz, 12) > 0 Then
                            ' An open Y wall turns on the footnote flag.
                            WW1 = 1
                            W = "掃出"

                            ' 文字列の幅を取得します。
                            canvasSizeF = g.MeasureString(W, Fcpy9, 5000, ofmt)

                            ' The width of 掃出 positions either label, as on the X side.
                            If KabeSyuturyokuData1Y(zz, 13) = 1 Then
                                W = "窓"
                            ElseIf KabeSyuturyokuData1Y(zz, 13) = 2 Then
                                W = "掃出"
                            End If

                            bTx = PLeft + 106 - canvasSizeF.Width
                            bTy = InjiTop + ((zz - y + 1) * 3)
                            g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)
                        End If


                        If KetaHyojiChk = True Then
                            W = Format(KabeSyuturyokuData1Y(zz, 2) / 1000, "0.0000")
                        Else
                            W = Format(KabeSyuturyokuData1Y(zz, 2) / 1000, "0.000")
                        End If
                        If Len(W) < 10 Then
                            W = Space(10 - Len(W)) + W
                        End If
                        canvasSizeF = g.MeasureString(W, Fcpy9, 5000, ofmt)

                        bTx = PLeft + 88 - canvasSizeF.Width
                        bTy = InjiTop + ((zz - y + 1) * 3)
                        ' For a length of 700 and a column 31 of 2.8, the ratio is 4.0 and the
                        ' cell reads 0.700(壁高2.800).
                        If Val(KabeSyuturyokuData1Y(zz, 12)) = 0 Then
                            '掃き出しでない
                            If Val(KabeSyuturyokuData1Y(zz, 31)) / Val(KabeSyuturyokuData1Y(zz, 2)) * 1000 > 3.5 Then
                                '壁の高さ＞2700-200(3500mm)越える場合は壁高表示
                                W = W & "(壁高" & Format(Val(KabeSyuturyokuData1Y(zz, 31)), "0.000") & ")"
                            End If
                        End If
                        ' The length and suffix are drawn at the position taken from the plain
                        ' length.
                        g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)
                    End If

                ElseIf MMkai = 2 Then
                    If TaiShindanKOHO = 2 And KabeSyuturyokuData2Y(zz, 1) = 100 Then
                        If KabeSyuturyokuData2Y(zz, 4) = 1 Then
                            W = "杉 "
                        ElseIf KabeSyuturyokuData2Y(zz, 4) = 2 Then
                            W = "桧 "
                        ElseIf KabeSyuturyokuData2Y(zz, 4) = 3 Then
                            W = "欅 "
                        End If

                        If KabeSyuturyokuData2Y(zz, 5) = 1 Then
                            W = W & "1≦Qw<2 "
                        ElseIf KabeSyuturyokuData2Y(zz, 5) = 2 Then
                            W = W & "2≦Qw<3 "
                        ElseIf KabeSyuturyokuData2Y(zz, 5) = 3 Then
                            W = W & "3≦Qw<4 "
                        ElseIf KabeSyuturyokuData2Y(zz, 5) = 4 Then
                            W = W & "4≦Qw<5 "
                        ElseIf KabeSyuturyokuData2Y(zz, 5) = 5 Then
                            W = W & "5≦Qw<6 "
                        ElseIf KabeSyuturyokuData2Y(zz, 5) = 6 Then
                            W = W & "6≦Q   "
                        End If

                        If KabeSyuturyokuData2Y(zz, 6) = 1 Then
                            W = W & "L<1.2"
                        ElseIf KabeSyuturyokuData2Y(zz, 6) = 2 Then
                            W = W & "L≧1.2"
                        End If

                        ' 文字列の幅を取得します。
                        canvasSizeF = g.MeasureString(W, Fcpy9, 5000, ofmt)

                        bTx = PLeft + 80
                        bTy = InjiTop + ((zz - y + 1) * 3)
                        g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)

                    ElseIf KabeSyuturyokuData2Y(zz, 1) = 200 Then
                        W = ""
                    Else
                        '開口（窓）
                        If KabeSyuturyokuData2Y(zz, 12) > 0 Then
                            WW1 = 1
                            W = "掃出"

                            ' 文字列の幅を取得します。
                            canvasSizeF = g.MeasureString(W, Fcpy9, 5000, ofmt)

                            ' The width of 掃出 positions either label, as on the X side.
                            If KabeSyuturyokuData2Y(zz, 13) = 1 Then
                                W = "窓"
                            ElseIf KabeSyuturyokuData2Y(zz, 13) = 2 Then
                                W = "掃出"
                            End If

                            bTx = PLeft + 106 - canvasSizeF.Width
                            bTy = InjiTop + ((zz - y + 1) * 3)
                            g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)
                        End If


                        If KetaHyojiChk = True Then
                            W = Format(KabeSyuturyokuData2Y(zz, 2) / 1000, "0.0000")
                        Else
                            W = Format(KabeSyuturyokuData2Y(zz, 2) / 1000, "0.000")
                        End If
                        If Len(W) < 10 Then
                            W = Space(10 - Len(W)) + W
                        End If
                        canvasSizeF = g.MeasureString(W, Fcpy9, 5000, ofmt)

                        bTx = PLeft + 88 - canvasSizeF.Width
                        bTy = InjiTop + ((zz - y + 1) * 3)
                        If Val(KabeSyuturyokuData2Y(zz, 12)) = 0 Then
                            '掃き出しでない
                            If Val(KabeSyuturyokuData2Y(zz, 31)) / Val(KabeSyuturyokuData2Y(zz, 2)) * 1000 > 3.5 Then
                                '壁の高さ＞2700-200(3500mm)越える場合は壁高表示
                                W = W & "(壁高" & Format(Val(KabeSyuturyokuData2Y(zz, 31)), "0.000") & ")"
                            End If
                        End If
                        g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)
                    End If

                ElseIf MMkai = 3 Then
                    If TaiShindanKOHO = 2 And KabeSyuturyokuData3Y(zz, 1) = 100 Then
                        If KabeSyuturyokuData3Y(zz, 4) = 1 Then
                            W = "杉 "
                        ElseIf KabeSyuturyokuData3Y(zz, 4) = 2 Then
                            W = "桧 "
                        ElseIf KabeSyuturyokuData3Y(zz, 4) = 3 Then
                            W = "欅 "
                        End If

                        If KabeSyuturyokuData3Y(zz, 5) = 1 Then
                            W = W & "1≦Qw<2 "
                        ElseIf KabeSyuturyokuData3Y(zz, 5) = 2 Then
                            W = W & "2≦Qw<3 "
                        ElseIf KabeSyuturyokuData3Y(zz, 5) = 3 Then
                            W = W & "3≦Qw<4 "
                        ElseIf KabeSyuturyokuData3Y(zz, 5) = 4 Then
                            W = W & "4≦Qw<5 "
                        ElseIf KabeSyuturyokuData3Y(zz, 5) = 5 Then
                            W = W & "5≦Qw<6 "
                        ElseIf KabeSyuturyokuData3Y(zz, 5) = 6 Then
                            W = W & "6≦Q   "
                        End If

                        If KabeSyuturyokuData3Y(zz, 6) = 1 Then
                            W = W & "L<1.2"
                        ElseIf KabeSyuturyokuData3Y(zz, 6) = 2 Then
                            W = W & "L≧1.2"
                        End If

                        ' 文字列の幅を取得します。
                        canvasSizeF = g.MeasureString(W, Fcpy9, 5000, ofmt)

                        bTx = PLeft + 80
                        bTy = InjiTop + ((zz - y + 1) * 3)
                        g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)

                    ElseIf KabeSyuturyokuData3Y(zz, 1) = 200 Then
                        W = ""
                    Else
                        '開口（窓）
                        If KabeSyuturyokuData3Y(zz, 12) > 0 Then
                            WW1 = 1
                            W = "掃出"

                            ' 文字列の幅を取得します。
                            canvasSizeF = g.MeasureString(W, Fcpy9, 5000, ofmt)

                            ' The width of 掃出 positions either label, as on the X side.
                            If KabeSyuturyokuData3Y(zz, 13) = 1 Then
                                W = "窓"
                            ElseIf KabeSyuturyokuData3Y(zz, 13) = 2 Then
                                W = "掃出"
                            End If

                            bTx = PLeft + 106 - canvasSizeF.Width
                            bTy = InjiTop + ((zz - y + 1) * 3)
                            g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)
                        End If


                        If KetaHyojiChk = True Then
                            W = Format(KabeSyuturyokuData3Y(zz, 2) / 1000, "0.0000")
                        Else
                            W = Format(KabeSyuturyokuData3Y(zz, 2) / 1000, "0.000")
                        End If
                        If Len(W) < 10 Then
                            W = Space(10 - Len(W)) + W
                        End If
                        canvasSizeF = g.MeasureString(W, Fcpy9, 5000, ofmt)

                        bTx = PLeft + 88 - canvasSizeF.Width
                        bTy = InjiTop + ((zz - y + 1) * 3)
                        If Val(KabeSyuturyokuData3Y(zz, 12)) = 0 Then
                            '掃き出しでない
                            If Val(KabeSyuturyokuData3Y(zz, 31)) / Val(KabeSyuturyokuData3Y(zz, 2)) * 1000 > 3.5 Then
                                '壁の高さ＞2700-200(3500mm)越える場合は壁高表示
                                W = W & "(壁高" & Format(Val(KabeSyuturyokuData3Y(zz, 31)), "0.000") & ")"
                            End If
                        End If
                        g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)
                    End If
                End If

                '接合係数
                If MMkai = 1 Then
                    ' The Y 115 cell uses the same blanking rule as the X side.
                    If (TaiShindanKOHO = 2 And KabeSyuturyokuData1Y(zz, 1) = 100) Or KabeSyuturyokuData1Y(zz, 1) = 200 Then
                        W = "    "
                    Else
                        If KabeSyuturyokuData1Y(zz, 1) = 201 Then
                            W = "1.00"
                        Else
                            W = Format(KabeSyuturyokuData1Y(zz, 14), "0.00")
                        End If
                    End If
                End If
                If MMkai = 2 Then
                    If (TaiShindanKOHO = 2 And KabeSyuturyokuData2Y(zz, 1) = 100) Or KabeSyuturyokuData2Y(zz, 1) = 200 Then
                        W = "    "
                    Else
                        If KabeSyuturyokuData2Y(zz, 1) = 201 Then
                            W = "1.00"
                        Else
                            W = Format(KabeSyuturyokuData2Y(zz, 14), "0.00")
                        End If
                    End If
                End If
                If MMkai = 3 Then
                    If (TaiShindanKOHO = 2 And KabeSyuturyokuData3Y(zz, 1) = 100) Or KabeSyuturyokuData3Y(zz, 1) = 200 Then
                        W = "    "
                    Else
                        If KabeSyuturyokuData3Y(zz, 1) = 201 Then
                            W = "1.00"
                        Else
                            W = Format(KabeSyuturyokuData3Y(zz, 14), "0.00")
                        End If
                    End If
                End If
                If Len(W) < 10 Then
                    W = Space(10 - Len(W)) + W
                End If
                canvasSizeF = g.MeasureString(W, Fcpy9, 5000, ofmt)

                bTx = PLeft + 115 - canvasSizeF.Width
                bTy = InjiTop + ((zz - y + 1) * 3)
                g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)

                '劣化係数
                If MMkai = 1 Then
                    If (TaiShindanKOHO = 2 And KabeSyuturyokuData1Y(zz, 1) = 100) Or KabeSyuturyokuData1Y(zz, 1) = 200 Then
                        W = "    "
                    Else
                        W = Format(KabeSyuturyokuData1Y(zz, 15), "0.000")
                    End If
                End If
                If MMkai = 2 Then
                    If (TaiShindanKOHO = 2 And KabeSyuturyokuData2Y(zz, 1) = 100) Or KabeSyuturyokuData2Y(zz, 1) = 200 Then
                        W = "    "
                    Else
                        W = Format(KabeSyuturyokuData2Y(zz, 15), "0.000")
                    End If
                End If
                If MMkai = 3 Then
                    If (TaiShindanKOHO = 2 And KabeSyuturyokuData3Y(zz, 1) = 100) Or KabeSyuturyokuData3Y(zz, 1) = 200 Then
                        W = "    "
                    Else
                        W = Format(KabeSyuturyokuData3Y(zz, 15), "0.000")
                    End If
                End If
                If Len(W) < 10 Then
                    W = Space(10 - Len(W)) + W
                End If
                canvasSizeF = g.MeasureString(W, Fcpy9, 5000, ofmt)

                bTx = PLeft + 130 - canvasSizeF.Width
                bTy = InjiTop + ((zz - y + 1) * 3)
                g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)

                '修正耐力
                If MMkai = 1 Then
                    If (TaiShindanKOHO = 2 And KabeSyuturyokuData1Y(zz, 1) = 100) Or KabeSyuturyokuData1Y(zz, 1) = 200 Then
                        W = "    "
                    Else
                        W = Format(KabeSyuturyokuData1Y(zz, 17), "0.00")
                    End If
                End If
                If MMkai = 2 Then
                    If (TaiShindanKOHO = 2 And KabeSyuturyokuData2Y(zz, 1) = 100) Or KabeSyuturyokuData2Y(zz, 1) = 200 Then
                        W = "    "
                    Else
                        W = Format(KabeSyuturyokuData2Y(zz, 17), "0.00")
                    End If
                End If
                If MMkai = 3 Then
                    If (TaiShindanKOHO = 2 And KabeSyuturyokuData3Y(zz, 1) = 100) Or KabeSyuturyokuData3Y(zz, 1) = 200 Then
                        W = "    "
                    Else
                        W = Format(KabeSyuturyokuData3Y(zz, 17), "0.00")
                    End If
                End If
                If Len(W) < 10 Then
                    W = Space(10 - Len(W)) + W
                End If
                canvasSizeF = g.MeasureString(W, Fcpy9, 5000, ofmt)

                bTx = PLeft + 139 - canvasSizeF.Width
                bTy = InjiTop + ((zz - y + 1) * 3)
                g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)

                '修正剛性
                If MMkai = 1 Then
                    ' Column 19 is printed for every Y row, including code 200 rows that are blank
                    ' in the columns before.
                    W = Format(KabeSyuturyokuData1Y(zz, 19), "0.00")
                End If
                If MMkai = 2 Then
                    W = Format(KabeSyuturyokuData2Y(zz, 19), "0.00")
                End If
                If MMkai = 3 Then
                    W = Format(KabeSyuturyokuData3Y(zz, 19), "0.00")
                End If
                If Len(W) < 10 Then
                    W = Space(10 - Len(W)) + W
                End If
                canvasSizeF = g.MeasureString(W, Fcpy9, 5000, ofmt)

                bTx = PLeft + 148 - canvasSizeF.Width
                bTy = InjiTop + ((zz - y + 1) * 3)
                g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)

                '修正耐力
                If MMkai = 1 Then
                    W = Format(KabeSyuturyokuData1Y(zz, 20), "0.00")
                End If
                If MMkai = 2 Then
                    W = Format(KabeSyuturyokuData2Y(zz, 20), "0.00")
                End If
                If MMkai = 3 Then
                    W = Format(KabeSyuturyokuData3Y(zz, 20), "0.00")
                End If
                If Len(W) < 10 Then
                    W = Space(10 - Len(W)) + W
                End If
                canvasSizeF = g.MeasureString(W, Fcpy9, 5000, ofmt)

                bTx = PLeft + 163 - canvasSizeF.Width
                bTy = InjiTop + ((zz - y + 1) * 3)
                g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)

                '修正剛性
                If MMkai = 1 Then
                    W = KabeSyuturyokuData1Y(zz, 21)
                End If
                If MMkai = 2 Then
                    W = KabeSyuturyokuData2Y(zz, 21)
                End If
                If MMkai = 3 Then
                    W = KabeSyuturyokuData3Y(zz, 21)
                End If
                If Len(W) < 10 Then
                    W = Space(10 - Len(W)) + W
                End If
                canvasSizeF = g.MeasureString(W, Fcpy9, 5000, ofmt)

                bTx = PLeft + 178 - canvasSizeF.Width
                bTy = InjiTop + ((zz - y + 1) * 3)
                g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)
            Next
        End If

        ' After the loop, zz is one past z, so this advance covers every printed row plus one
        ' extra pitch. For y = 1 and z = 10, zz ends at 11 and the cursor moves 3 + 11 × 3 = 36
        ' units. If z is below y the loop never runs and zz stays at y, so the advance is 3 + 3 =
        ' 6.
        InjiTop = InjiTop + 3 + ((zz - y + 1) * 3)
        ' InjiWW3 now holds the y just below the rows. The rule under the rows, when drawn, sits
        ' at this same y.
        InjiWW3 = InjiTop
        ' The first page of a split table (PageKento 2) stops after the rows. Totals,
        ' specifications and their dividers appear only on the page that prints the last rows.
        If PageKento <> 2 Then
            ' This thin rule closes the rows before the totals.
            g.DrawLine(ipen, PLeft, InjiTop, PLeft + 181, InjiTop)

            ' Without this stage flag the rows end with a rule but no totals.
            If PTypeChk <> 859746225 And PTypeChk <> 759746315 And (Siyoban5 = "" Or PrintkakuninChk5 <> 12) Then
                Exit Sub
            End If

            ' The totals go back to 9 points, disposing the 8-point row font.
            Fsiz = 9
            Fcpy9.Dispose()
            Fcpy9 = New Font(InsatuFont, Fsiz, FontStyle.Regular)   '印刷ﾌｫﾝﾄ
            ' The totals heading line is 3 units below the rule under the rows.
            InjiTop = InjiTop + 3
            W = "合計"
            canvasSizeF = g.MeasureString(W, Fcpy9, 5000, ofmt)
            ' 合計 is left-aligned 5 units in from the frame, not right-aligned like the value
            ' cells.
            bTx = PLeft + 5
            bTy = InjiTop - (canvasSizeF.Height / 2.0F)
            g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)

            ' ∑耐力 ends at the 163 edge, matching the 修正耐力 column.
            W = "∑耐力"
            canvasSizeF = g.MeasureString(W, Fcpy9, 5000, ofmt)
            bTx = PLeft + 163 - canvasSizeF.Width
            bTy = InjiTop - (canvasSizeF.Height / 2.0F)
            g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)

            W = "∑剛性"
            canvasSizeF = g.MeasureString(W, Fcpy9, 5000, ofmt)
            bTx = PLeft + 178 - canvasSizeF.Width
            bTy = InjiTop - (canvasSizeF.Height / 2.0F)
            g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)

            ' The total values sit 4 units below their headings, the same gap as between the
            ' header and unit lines.
            InjiTop = InjiTop + 4

            If HokoChk = True Then
                ' ∑耐力 is formatted to three decimals. ∑剛性 below is printed as stored.
                W = Format(SumKabeRyoXK(MMkai), "0.000")
                ' A total of 12.5 formats as 12.500, 6 characters, and gets 4 leading spaces.
                If Len(W) < 10 Then
                    W = Space(10 - Len(W)) + W
                End If
                canvasSizeF = g.MeasureString(W, Fcpy9, 5000, ofmt)
                bTx = PLeft + 163 - canvasSizeF.Width
                bTy = InjiTop - (canvasSizeF.Height / 2.0F)
                g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)

                W = SumKabeRyoX(MMkai)
                If Len(W) < 10 Then
                    W = Space(10 - Len(W)) + W
                End If
                canvasSizeF = g.MeasureString(W, Fcpy9, 5000, ofmt)
                bTx = PLeft + 178 - canvasSizeF.Width
                bTy = InjiTop - (canvasSizeF.Height / 2.0F)
                g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)
            Else
                ' The Y totals use SumKabeRyoYK and SumKabeRyoY in the same two columns and
                ' formats.
                W = Format(SumKabeRyoYK(MMkai), "0.000")
                If Len(W) < 10 Then
                    W = Space(10 - Len(W)) + W
                End If
                canvasSizeF = g.MeasureString(W, Fcpy9, 5000, ofmt)
                bTx = PLeft + 163 - canvasSizeF.Width
                bTy = InjiTop - (canvasSizeF.Height / 2.0F)
                g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)

                W = SumKabeRyoY(MMkai)
                If Len(W) < 10 Then
                    W = Space(10 - Len(W)) + W
                End If
                canvasSizeF = g.MeasureString(W, Fcpy9, 5000, ofmt)
                bTx = PLeft + 178 - canvasSizeF.Width
                bTy = InjiTop - (canvasSizeF.Height / 2.0F)
                g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)
            End If

            ' A thin rule 3 units below the totals separates them from the specification row.
            InjiTop = InjiTop + 3
            g.DrawLine(ipen, PLeft, InjiTop, PLeft + 181, InjiTop)

            ' Without this stage flag the foundation and joint specification row is left out.
            If PTypeChk <> 859746225 And PTypeChk <> 759746315 And (Siyoban5 = "" Or PrintkakuninChk4 <> 88) Then
                Exit Sub
            End If

            ' The specification row line is 3 units below that rule, halfway down the row.
            InjiTop = InjiTop + 3
            ' The foundation specification appears only on floor 1. Other floors draw an empty
            ' string in its place.
            If MMkai = 1 Then
                W = "基礎仕様"
            Else
                W = ""
            End If
            canvasSizeF = g.MeasureString(W, Fcpy9, 5000, ofmt)
            ' 基礎仕様 is centred on x = 15. For a width of 20 it starts at PLeft + 5.
            bTx = PLeft + 15 - (canvasSizeF.Width / 2.0F)
            bTy = InjiTop - (canvasSizeF.Height / 2.0F)
            g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)

            ' The specification texts use the proportional variant. ＭＳ ゴシック maps to ＭＳ Ｐゴシック, and
            ' any other print font maps to ＭＳ Ｐ明朝.
            Fcpy9.Dispose()
            ' The face name must match exactly, including the full-width space. Any other name,
            ' including a proportional face, falls to ＭＳ Ｐ明朝.
            If InsatuFont = "ＭＳ ゴシック" Then
                Fcpy9 = New Font("ＭＳ Ｐゴシック", Fsiz, FontStyle.Regular)   '印刷ﾌｫﾝﾄ
            Else
                Fcpy9 = New Font("ＭＳ Ｐ明朝", Fsiz, FontStyle.Regular)   '印刷ﾌｫﾝﾄ
            End If

            If MMkai = 1 Then
                ' Only the last character of the main form's foundation label is printed.
                W = Microsoft.VisualBasic.Right(maincad.Label基礎仕様.Text, 1)
            Else
                W = ""
            End If
            canvasSizeF = g.MeasureString(W, Fcpy9, 5000, ofmt)
            ' The foundation value starts at PLeft + 40, to the right of the divider at 30.
            bTx = PLeft + 40
            bTy = InjiTop - (canvasSizeF.Height / 2.0F)
            g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)

            ' The fixed-pitch print font is restored for the heading, then swapped again for the
            ' joint text.
            Fcpy9.Dispose()
            ' The heading uses InsatuFont again at the current Fsiz, 9 points here.
            Fcpy9 = New Font(InsatuFont, Fsiz, FontStyle.Regular)   '印刷ﾌｫﾝﾄ
            W = "接合部仕様"
            canvasSizeF = g.MeasureString(W, Fcpy9, 5000, ofmt)
            ' 接合部仕様 is centred on x = 105, between the dividers at 90 and 120.
            bTx = PLeft + 105 - (canvasSizeF.Width / 2.0F)
            bTy = InjiTop - (canvasSizeF.Height / 2.0F)
            g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)

            Fcpy9.Dispose()
            If InsatuFont = "ＭＳ ゴシック" Then
                Fcpy9 = New Font("ＭＳ Ｐゴシック", Fsiz, FontStyle.Regular)   '印刷ﾌｫﾝﾄ
            Else
                Fcpy9 = New Font("ＭＳ Ｐ明朝", Fsiz, FontStyle.Regular)   '印刷ﾌｫﾝﾄ
            End If
            ' WWSetugoNo 1 to 4 picks the joint text. Any other value leaves W as the heading,
            ' which is then printed a second time at 123.
            If WWSetugoNo(MMkai) = 1 Then
                ' The tests are separate, and only a value from 1 to 4 replaces the heading text.
                W = "Ⅰ　平12建告1460号に適合する仕様"
            End If
            If WWSetugoNo(MMkai) = 2 Then
                W = "Ⅱ　3kN以上"
            End If
            If WWSetugoNo(MMkai) = 3 Then
                W = "Ⅲ　3kN未満(構面の両端が通柱の場合)"
            End If
            If WWSetugoNo(MMkai) = 4 Then
                W = "Ⅳ　3kN未満"
            End If
            canvasSizeF = g.MeasureString(W, Fcpy9, 5000, ofmt)
            ' The joint text starts at 123, just right of the divider at 120, and extends toward
            ' the right frame.
            bTx = PLeft + 123
            bTy = InjiTop - (canvasSizeF.Height / 2.0F)
            g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)

            ' The normal font is restored so the footnote and later sections start from
            ' InsatuFont.
            Fcpy9.Dispose()
            Fcpy9 = New Font(InsatuFont, Fsiz, FontStyle.Regular)   '印刷ﾌｫﾝﾄ

            ' The cursor moves to 6 units below the totals rule. That y becomes the bottom of the
            ' specification row.
            InjiTop = InjiTop + 3
        End If

        ' The short dividers span only the specification row, 6 units up from the cursor. They are
        ' skipped on a PageKento 2 page along with that row.
        If PageKento <> 2 Then
            ' Setting 0.1 here makes the dividers thin, whatever width the pen had before.
            ipen.Width = 0.1    '線太さ

            If MMkai = 1 Then
                ' The line from InjiTop - 6 to InjiTop runs from the totals rule to the bottom
                ' frame rule, splitting the row at 30.
                g.DrawLine(ipen, PLeft + 30, InjiTop - 6, PLeft + 30, InjiTop)
            Else
                ' On floors 2 and 3 the divider after the foundation cell appears only when
                ' KisoSiyoPrnChk is 1.
                If KisoSiyoPrnChk = 1 Then
                    g.DrawLine(ipen, PLeft + 30, InjiTop - 6, PLeft + 30, InjiTop)
                End If
            End If
            ' The dividers at 90 and 120 enclose the 接合部仕様 heading cell on every floor.
            g.DrawLine(ipen, PLeft + 90, InjiTop - 6, PLeft + 90, InjiTop)
            g.DrawLine(ipen, PLeft + 120, InjiTop - 6, PLeft + 120, InjiTop)
        End If

        ' The frame is closed with the heavy pen. The bottom rule and both sides run from the
        ' section top saved in InjiWW1.
        ipen.Width = 0.3    '線太さ
        ' On a PageKento 2 page this heavy rule falls at the cursor just below the rows, because
        ' no totals or specifications were drawn.
        g.DrawLine(ipen, PLeft, InjiTop, PLeft + 181, InjiTop)
        ' The left and right frame lines run from InjiWW1 to this bottom, so their length grows
        ' with the number of rows printed.
        g.DrawLine(ipen, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(ipen, PLeft + 181, InjiWW1, PLeft + 181, InjiTop)

        ' The footnote explains the bracketed values. It appears only when the bracket mode is on
        ' and at least one open wall was printed.
        If KaikoKijunTairyokuChk = 1 And WW1 = 1 Then
            ' The footnote goes 3 units below the frame, and InjiTop is left at that line.
            InjiTop = InjiTop + 3
            Fsiz = 8
            Fcpy9.Dispose()
            Fcpy9 = New Font(InsatuFont, Fsiz, FontStyle.Regular)   '印刷ﾌｫﾝﾄ
            W = "※有開口耐力壁は、開口係数を考慮した（）内数値で、接合係数・劣化係数を算定する。"
            ' The wider 6000 layout limit keeps this long line from wrapping. It is right-aligned
            ' to the 181 edge.
            canvasSizeF = g.MeasureString(W, Fcpy9, 6000, ofmt)
            ' Right-aligning at 181 makes the note end flush with the right edge of the frame.
            bTx = PLeft + 181 - canvasSizeF.Width
            bTy = InjiTop - (canvasSizeF.Height / 2.0F)
            g.DrawString(W, Fcpy9, Brushes.Black, bTx, bTy)
            ' The font returns to 9 points after the note.
            Fsiz = 9
            Fcpy9.Dispose()
            Fcpy9 = New Font(InsatuFont, Fsiz, FontStyle.Regular)   '印刷ﾌｫﾝﾄ
        End If

        ' Leaving here keeps the normal path out of the error handler below.
        GoTo PrnEnd
Err_Renamed:
        ' The error stamp uses a fixed 72-point bold font in silver, so it shows over any partly
        ' printed table.
        Fsiz = 72
        ' The current font is disposed before the stamp font is made. The table font is not
        ' restored afterwards, because the Sub ends right after the stamp.
        Fcpy9.Dispose()
        Fcpy9 = New Font("ＭＳ ゴシック", Fsiz, FontStyle.Bold)   '印刷ﾌｫﾝﾄ
        W = "Print Error"
        ' 文字列の幅を取得します。
        canvasSizeF = g.MeasureString(W, Fcpy9, 5000, ofmt)
        ' The stamp is centred on x = 105 from the page origin, not PLeft, and 140 units below
        ' PTop.
        bTx = 105 - (canvasSizeF.Width / 2.0F)
        ' For a stamp 200 wide and 100 high, it starts at x = 5 and y = PTop + 90.
        bTy = PTop + 140 - (canvasSizeF.Height / 2.0F)
        g.DrawString(W, Fcpy9, Brushes.Silver, bTx, bTy)

PrnEnd:
        ' Both the normal path and the error handler reach this label, so the font, pen and brush
        ' are disposed once on either path.
        Fcpy9.Dispose()
        ipen.Dispose()
        fbru.Dispose()
    End Sub
End Class
