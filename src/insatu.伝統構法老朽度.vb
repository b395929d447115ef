Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports System.Text
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports System.Data.OleDb
Imports System.Security


Partial Public Class insatu
    Inherits System.Windows.Forms.Form

#Region "印刷処理 "

    ''' <summary>
    ''' Draws the traditional-construction checklist and the deterioration (老朽度) checklist onto g,
    ''' using InsatuFont, PLeft and PTop for layout. It first confirms that printing is allowed;
    ''' this can set PTypeChk or close the form. It then draws title bands and tables row by row,
    ''' advancing the shared vertical cursor InjiTop. Between blocks it calls a gate that can end
    ''' the method early. Ticks come from EhimeSyosiki: an entry equal to "1" prints ■, and any
    ''' other value, including an empty one, prints □. Any runtime error jumps to Pend.
    ''' </summary>
    Private Sub 伝統構法老朽度(ByVal g As Graphics)

        ' The pen is reused for every line. Its width is changed to 0.3 just before outer frames
        ' and heading rules, and to 0.1 just before inner row and column rules.
        Dim p As Pen = New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))                       'Pen クラスの新しいインスタンスを初期化

        ' LifeTime is filled from the third line of the work file. Because Option Strict is Off,
        ' that text is converted to Date, and text that cannot be converted raises an error that
        ' sends control to Pend.
        Dim LifeTime As Date

        Dim drawFont As Font

            Dim i As Integer
            ' The brush starts black but is set to light grey (208, 208, 208) before each shaded
            ' title band is filled. Ordinary text is drawn with Brushes.Black instead.
            Dim Brs2 As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
            Dim FontSize As Single = 9
        ' The font is replaced many times as sizes change between 8, 9, 12 and 16. Each
        ' replacement first disposes the previous Font, so only one instance is live at a time.
        drawFont = New Font(InsatuFont, FontSize, FontStyle.Regular)

        Dim X, Y As Single
        Dim drawFormat As New StringFormat()
        Dim strSize As SizeF
        ' Only indexes 1 to 4 are used, as X, Y, width and height of the shaded title rectangle.
        ' Index 0 stays unused.
        Dim P3(4) As Single

        ' From here, any runtime error skips the rest of the drawing and goes to Pend, which
        ' prints a large "Print Error" mark on the page.
        On Error GoTo Pend
        ' The permission check runs only while PTypeChk differs from 1. When PTypeChk is already
        ' 1, the whole block is skipped and the form is not closed here. The gates further down
        ' then decide how much is drawn.
        If PTypeChk <> 1 Then
            '---------------------------------------------------------------
            ' JSCA の証明書・パスワードのチェック
            '---------------------------------------------------------------
            '               同じ場所にログファイルがあった場合の処理
            If Dir(Application.StartupPath & "\Ta5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ta5HspCk1.exe") <> "" Then
                ' Dir returns an empty string when the file is absent. So when either checker
                ' executable sits beside the application but the work file does not exist in
                ' TempPath, PTypeChk becomes 1.
                If Dir(TempPath & "Ta5work.DAT") <> "" Then
                    ' The work file is read as plain text lines in a fixed order: mode text, then
                    ' USBID, then LifeTime. A file with fewer than three lines makes LineInput
                    ' fail, which sends control to Pend.
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)

                    Dim Work_msg As String
                    Work_msg = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    LifeTime = LineInput(fileNO)
                    FileClose(fileNO)
                    ' The first line of the work file picks which checker process to look for.
                    ' Each of the two recognised texts has its own process name and its own
                    ' success value for PTypeChk.
                    If Work_msg = "一般耐震診断" Then
                        Dim p1 As Process
                        ' Every running process is scanned. The first one whose name matches
                        ' decides the result, and GoTo leaves the loop at once. If no process
                        ' matches, the loop ends normally and the line after Next sets PTypeChk to
                        ' 1.
                        For Each p1 In Process.GetProcesses()
                            If p1.ProcessName = "Ta5HspCk1" Then
                                ' DateDiff with "d" counts calendar-day boundaries between Datechk
                                ' and LifeTime. The absolute value is below 1 only when both fall
                                ' on the same date. For example, a LifeTime of the previous day
                                ' gives 1, so PTypeChk becomes 1.
                                If Math.Abs(DateDiff("d", Datechk, LifeTime)) < 1 Then
                                    ' This value passes the later section gates only together with
                                    ' TaiShindan = 1. When TaiShindan has any other value, drawing
                                    ' falls back to the Siyoban5 and PrintkakuninChk tests.
                                    PTypeChk = 859746220
                                    GoTo ProcChk1End
                                Else
                                    PTypeChk = 1
                                    GoTo ProcChk1End
                                End If
                            End If
                        Next p1
                        ' Reached only when no process with the expected name was found, so the
                        ' check fails.
                        PTypeChk = 1
ProcChk1End:
                    ElseIf Work_msg = "精密耐震診断" Then
                        Dim p1 As Process
                        For Each p1 In Process.GetProcesses()
                            If p1.ProcessName = "Ta5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, LifeTime)) < 1 Then
                                    ' This value, like 759746315, passes every later gate on its
                                    ' own, whatever TaiShindan holds.
                                    PTypeChk = 859746225
                                    GoTo ProcChk2End
                                Else
                                    PTypeChk = 1
                                    GoTo ProcChk2End
                                End If
                            End If
                        Next p1
                        PTypeChk = 1
ProcChk2End:
                    Else
                        ' Any other first line in the work file, including an empty one, counts as
                        ' a failed check.
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else
                '               同じ場所にログファイルが無い場合の処理
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                ' GetSetting returns an empty string when the registry value does not exist. In
                ' that case the form is asked to close.
                If PASSWORD1 = "" Then
                    Me.Close()
                End If
                ' The stored setting is Base64 text that holds UTF-8 bytes. Text that is not valid
                ' Base64 raises an exception here, and On Error sends control to Pend.
                Dim getByte() As Byte = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(getByte)
                ' The second setting is optional. It is decoded only when present, and otherwise
                ' it stays an empty string.
                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED)
                If PASSWORD3 = "" Then
                Else
                    Dim getByte2() As Byte = System.Convert.FromBase64String(PASSWORD3)
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(getByte2)
                End If

                Dim TegXK As String

                '-----------TIME password Get
                Time_PASSWORD(0) = ""

                ' Builds Time_PASSWORD(0) from four settings under "MineLix"/"Settei", in the
                ' order Ktsc01 to Ktsc04. A setting is used only when its text is exactly four
                ' characters long.
                TegXK = GetSetting("MineLix", "Settei", "Ktsc01")
                ' Mid takes TegWbb characters starting at position TegWbb. For example, with
                ' TegWbb = 2 and a value of "ABCD", the piece is "BC". A setting that is skipped
                ' adds nothing, so the joined result can be shorter.
                If Len(TegXK) = 4 Then
                    Time_PASSWORD(0) = Mid(TegXK, TegWbb, TegWbb)
                End If
                TegXK = GetSetting("MineLix", "Settei", "Ktsc02")
                If Len(TegXK) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(TegXK, TegWbb, TegWbb)
                End If
                TegXK = GetSetting("MineLix", "Settei", "Ktsc03")
                If Len(TegXK) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(TegXK, TegWbb, TegWbb)
                End If
                TegXK = GetSetting("MineLix", "Settei", "Ktsc04")
                If Len(TegXK) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(TegXK, TegWbb, TegWbb)
                End If

                '------------------------
                '------------------------------------
                Dim objReg As RegistryKey
                '-----------TIME password Get
                Time_PASSWORD(3) = ""

                ' Time_PASSWORD(3) is built the same way, but from values ProNo01 to ProNo04 under
                ' the current-user subkey named by abkTaPw.
                objReg = Registry.CurrentUser
                ' OpenSubKey returns Nothing when the subkey does not exist. In that case none of
                ' the values are read and Time_PASSWORD(3) stays empty.
                objReg = objReg.OpenSubKey(abkTaPw)

                ' レジストリが無い場合は -PASSWORD1
                If objReg Is Nothing Then
                Else
                    ' GetValue returns Nothing for a missing value. Len of Nothing is 0, so a
                    ' missing value fails the length test and contributes nothing.
                    TegXK = objReg.GetValue("ProNo01")
                    If Len(TegXK) = 4 Then
                        Time_PASSWORD(3) = Mid(TegXK, TegWbb, TegWbb)
                    End If
                    TegXK = objReg.GetValue("ProNo02")
                    If Len(TegXK) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(TegXK, TegWbb, TegWbb)
                    End If
                    TegXK = objReg.GetValue("ProNo03")
                    If Len(TegXK) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(TegXK, TegWbb, TegWbb)
                    End If
                    TegXK = objReg.GetValue("ProNo04")
                    If Len(TegXK) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(TegXK, TegWbb, TegWbb)
                    End If
                End If

                ' PTypeChk defaults to the failing value 1. PasswordCHK10 is called only when the
                ' decoded first setting is non-empty, and the form closes below unless that call
                ' leaves a different value.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    Call PasswordCHK10()
                End If
            End If
            ' A failed check asks the form to close. The drawing code still follows, but the first
            ' gate then allows it only when Siyoban5 is non-empty and PrintkakuninChk9 equals 42.
            If PTypeChk = 1 Then
                Me.Close()
            End If
        End If

        ''要求仕様
        If HokokusyoBango = 2 Then
            ' When HokokusyoBango is 2, the heading is an unshaded 12-point line, written
            ' left-aligned between two rules 10 units apart. Any other value gives the shaded,
            ' boxed, centred 16-point band in the Else branch.
            p.Width = 0.3
            ' InjiTop is the running vertical position for the whole page and starts at PTop.
            ' InjiWW1 saves the top of the current box so its side lines can be drawn once the
            ' bottom is known.
            InjiTop = PTop
            InjiWW1 = InjiTop
            g.DrawLine(p, PLeft, InjiTop, PLeft + 180, InjiTop)
            FontSize = 12
            drawFont.Dispose()
            drawFont = New Font(InsatuFont, FontSize, FontStyle.Regular)
            W = "□　伝統構法チェックリスト　□"
            strSize = g.MeasureString(W, drawFont, 5000, drawFormat)
            X = PLeft + 5
            ' Centres the text vertically in the 10-unit band by placing its box half its height
            ' above the band's midline, InjiTop + 5.
            Y = InjiTop + 5 - (strSize.Height / 2)
            g.DrawString(W, drawFont, Brushes.Black, X, Y)
            ' Each heading band is 10 units tall. The lower rule is drawn at the new InjiTop.
            InjiTop = InjiTop + 10
            g.DrawLine(p, PLeft, InjiTop, PLeft + 180, InjiTop)
        Else
            p.Width = 0.3
            InjiTop = PTop
            InjiWW1 = InjiTop
            ' The grey fill is painted before the rules and text, so the lines and title stay
            ' visible on top of it.
            Brs2.Color = ColorTranslator.FromOle(RGB(208, 208, 208))
            P3(1) = PLeft                                   ' 枠囲いの起点 X
            P3(2) = InjiTop                                     ' 枠囲いの起点 Y
            P3(3) = 180                                        ' 枠終端X点
            P3(4) = 10                                          '  枠終端Y点

            g.FillRectangle(Brs2, P3(1), P3(2), P3(3), P3(4))
            g.DrawLine(p, PLeft, InjiTop, PLeft + 180, InjiTop)
            FontSize = 16
            drawFont.Dispose()
            drawFont = New Font(InsatuFont, FontSize, FontStyle.Regular)
            W = "伝統構法チェックリスト"
            strSize = g.MeasureString(W, drawFont, 5000, drawFormat)
            ' Centres the title across the 180-unit table width. For example, a measured width of
            ' 60 gives X = PLeft + 60.
            X = PLeft + ((180 - strSize.Width) / 2)
            Y = InjiTop + 5 - (strSize.Height / 2)
            g.DrawString(W, drawFont, Brushes.Black, X, Y)
            InjiTop = InjiTop + 10
            g.DrawLine(p, PLeft, InjiTop, PLeft + 180, InjiTop)

            ' Closes the title box with left and right edges from the saved top InjiWW1 down to
            ' the current bottom.
            g.DrawLine(p, PLeft, InjiWW1, PLeft, InjiTop)
            g.DrawLine(p, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)
        End If


        ' Body text returns to 9 points after the larger heading font.
        FontSize = 9
        drawFont.Dispose()
        drawFont = New Font(InsatuFont, FontSize, FontStyle.Regular)

        p.Width = 0.3
        InjiTop = InjiTop + 4
        InjiWW1 = InjiTop
        g.DrawLine(p, PLeft, InjiTop, PLeft + 180, InjiTop)

        ' Each gate follows the same pattern. The empty Then branch lets drawing continue when
        ' PTypeChk is 859746225 or 759746315, or is 859746220 or 759746300 with TaiShindan = 1.
        ' Otherwise drawing continues only when Siyoban5 is non-empty and the named check variable
        ' equals its fixed number. For example, with PTypeChk = 1 and Siyoban5 empty, the method
        ' returns here with only the heading drawn.
        If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
        ElseIf Siyoban5 = "" Or PrintkakuninChk9 <> 42 Then
            Exit Sub
        End If
        ' Text rows are centred on InjiTop by subtracting half the measured height. Consecutive
        ' lines of one item sit 4 units apart.
        InjiTop = InjiTop + 5

        W = "①"
        strSize = g.MeasureString(W, drawFont, 5000, drawFormat)

        X = PLeft + 15
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)


        W = "戦前に建てられた住宅で、各部屋との間仕切りが襖など建具で仕切られたいわゆる"
        X = PLeft + 20
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)
        InjiTop = InjiTop + 4
        ' Entry 130 sets the tick for item ①. The tick is drawn on the second text line, centred
        ' at PLeft + 5, inside the narrow column whose right edge is drawn at PLeft + 10 further
        ' down.
        If EhimeSyosiki(130) = "1" Then
            W = "■"              '「田の字」
        Else
            W = "□"              '「田の字」
        End If
        strSize = g.MeasureString(W, drawFont, 5000, drawFormat)

        X = PLeft + 5 - (strSize.Width / 2)
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)
        ' The Y of this line still uses the height of "①" measured above. The checkbox and the
        ' text share the 9-point font, so the centring matches.
        W = "「田の字」平面をなし、（地震に耐える）壁が少なく、太い柱や太い梁及び垂れ壁"             '「田の字」
        X = PLeft + 20
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)
        InjiTop = InjiTop + 4
        W = "で開放的な空間を形成しているもの"          '「田の字」
        X = PLeft + 20
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        ' A thin rule separates items ① and ②. InjiWW2 saves its position so that the divider at
        ' PLeft + 120 covers only row ②.
        p.Width = 0.1
        InjiTop = InjiTop + 5
        InjiWW2 = InjiTop
        g.DrawLine(p, PLeft, InjiTop, PLeft + 180, InjiTop)

        ' Same gate pattern as above, here tested against PrintkakuninChk6 = 63.
        If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
        ElseIf Siyoban5 = "" Or PrintkakuninChk6 <> 63 Then
            Exit Sub
        End If
        InjiTop = InjiTop + 5

        If EhimeSyosiki(131) = "1" Then
            W = "■"                                                         '②柱は14cm以上である
        Else
            W = "□"                                                         '②柱は14cm以上である
        End If
        strSize = g.MeasureString(W, drawFont, 5000, drawFormat)

        X = PLeft + 5 - (strSize.Width / 2)
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)
        W = "②"
        X = PLeft + 15
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)
        W = "柱は14cm以上である"
        X = PLeft + 20
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        W = "柱寸法"
        X = PLeft + 125
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        ' Entry 53 is printed as stored, followed by " cm". An empty entry prints just " cm" in
        ' the 柱寸法 column.
        W = EhimeSyosiki(53) & " cm"
        X = PLeft + 140
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)
        p.Width = 0.3
        InjiTop = InjiTop + 5
        g.DrawLine(p, PLeft, InjiTop, PLeft + 180, InjiTop)

        ' Draws the outer frame from the top of item ① down to the bottom of item ②. The thin
        ' divider at PLeft + 10 separates the tick column over both items, and the one at PLeft +
        ' 120 spans only row ②.
        g.DrawLine(p, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(p, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)
        p.Width = 0.1
        g.DrawLine(p, PLeft + 10, InjiWW1, PLeft + 10, InjiTop)
        g.DrawLine(p, PLeft + 120, InjiWW2, PLeft + 120, InjiTop)
        ' Same gate, with PrintkakuninChk0 = 64. Failing it leaves the traditional-construction
        ' table complete but omits the whole deterioration checklist.
        If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
        ElseIf Siyoban5 = "" Or PrintkakuninChk0 <> 64 Then
            Exit Sub
        End If


        '要求仕様
        If HokokusyoBango = 2 Then
            ' The second heading uses the same two styles as the first and sits 10 units below the
            ' previous table.
            p.Width = 0.3
            InjiTop = InjiTop + 10
            InjiWW1 = InjiTop
            g.DrawLine(p, PLeft, InjiTop, PLeft + 180, InjiTop)
            FontSize = 12
            drawFont.Dispose()
            drawFont = New Font(InsatuFont, FontSize, FontStyle.Regular)
            W = "□　老朽度のチェックリスト　□"
            strSize = g.MeasureString(W, drawFont, 5000, drawFormat)
            X = PLeft + 5
            Y = InjiTop + 5 - (strSize.Height / 2)
            g.DrawString(W, drawFont, Brushes.Black, X, Y)
            InjiTop = InjiTop + 10
            g.DrawLine(p, PLeft, InjiTop, PLeft + 180, InjiTop)
        Else
            p.Width = 0.3
            InjiTop = InjiTop + 10
            InjiWW1 = InjiTop
            Brs2.Color = ColorTranslator.FromOle(RGB(208, 208, 208))
            P3(1) = PLeft                                   ' 枠囲いの起点 X
            P3(2) = InjiTop                                     ' 枠囲いの起点 Y
            P3(3) = 180                                        ' 枠終端X点
            P3(4) = 10                                          '  枠終端Y点

            g.FillRectangle(Brs2, P3(1), P3(2), P3(3), P3(4))
            g.DrawLine(p, PLeft, InjiTop, PLeft + 180, InjiTop)
            FontSize = 16
            drawFont.Dispose()
            drawFont = New Font(InsatuFont, FontSize, FontStyle.Regular)
            W = "老朽度のチェックリスト"
            strSize = g.MeasureString(W, drawFont, 5000, drawFormat)
            X = PLeft + ((180 - strSize.Width) / 2)
            Y = InjiTop + 5 - (strSize.Height / 2)
            g.DrawString(W, drawFont, Brushes.Black, X, Y)
            InjiTop = InjiTop + 10
            g.DrawLine(p, PLeft, InjiTop, PLeft + 180, InjiTop)

            g.DrawLine(p, PLeft, InjiWW1, PLeft, InjiTop)
            g.DrawLine(p, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)
        End If

        ' Same gate, with PrintkakuninChk1 = 98. Failing it leaves only the deterioration heading.
        If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
        ElseIf Siyoban5 = "" Or PrintkakuninChk1 <> 98 Then
            Exit Sub
        End If
        FontSize = 9
        drawFont.Dispose()
        drawFont = New Font(InsatuFont, FontSize, FontStyle.Regular)
        ' Section titles sit 7 units below the previous frame, in 9 points. The table frame starts
        ' 3 units below the title, and that position is saved in InjiWW1.
        InjiTop = InjiTop + 7
        W = "（１）　外部"
        strSize = g.MeasureString(W, drawFont, 5000, drawFormat)
        X = PLeft + 5
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)
        p.Width = 0.3
        InjiTop = InjiTop + 3
        InjiWW1 = InjiTop
        g.DrawLine(p, PLeft, InjiTop, PLeft + 180, InjiTop)

        ' Same gate, with PrintkakuninChk4 = 88.
        If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
        ElseIf Siyoban5 = "" Or PrintkakuninChk4 <> 88 Then
            Exit Sub
        End If

        ' The column header row is 5 units tall, in 8 points. Each label is centred on its column
        ' midpoint: 12.5 between 0 and 25, 37.5 between 25 and 50, 57.5 between 50 and 65, and
        ' 122.5 between 65 and 180.
        InjiTop = InjiTop + 2.5
        FontSize = 8
        drawFont.Dispose()
        drawFont = New Font(InsatuFont, FontSize, FontStyle.Regular)
        W = "部　位"
        strSize = g.MeasureString(W, drawFont, 5000, drawFormat)
        X = PLeft + 12.5 - (strSize.Width / 2)
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)
        W = "材料、部材等"
        strSize = g.MeasureString(W, drawFont, 5000, drawFormat)
        X = PLeft + 37.5 - (strSize.Width / 2)
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)
        W = "存在部位"
        strSize = g.MeasureString(W, drawFont, 5000, drawFormat)
        X = PLeft + 57.5 - (strSize.Width / 2)
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)
        W = "劣 化 現 象"
        strSize = g.MeasureString(W, drawFont, 5000, drawFormat)
        X = PLeft + 122.5 - (strSize.Width / 2)
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)
        p.Width = 0.1
        InjiTop = InjiTop + 2.5
        ' InjiWW2 marks the top of the data rows. Several column dividers start here rather than
        ' at the header.
        InjiWW2 = InjiTop
        g.DrawLine(p, PLeft, InjiTop, PLeft + 180, InjiTop)

        ' Same gate, with PrintkakuninChk3 = 47.
        If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
        ElseIf Siyoban5 = "" Or PrintkakuninChk3 <> 47 Then
            Exit Sub
        End If
        ' Label text reuses strSize from the last measurement in the 8-point font. Only its Height
        ' is used for centring, so this does not depend on which string was measured.
        InjiTop = InjiTop + 3
        W = "屋根葺き材"
        X = PLeft + 3
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)
        W = "金属板"
        X = PLeft + 28
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        ' The 存在部位 checkbox is centred at PLeft + 57.5, the middle of the column between the
        ' dividers at 50 and 65.
        If EhimeSyosiki(140) = "1" Then
            W = "■"
        Else
            W = "□"
        End If
        strSize = g.MeasureString(W, drawFont, 5000, drawFormat)
        X = PLeft + 57.5 - (strSize.Width / 2)
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        ' Deterioration ticks start at PLeft + 66 and step by 16 units, so each fits a cell
        ' bounded by the dividers at 65, 81, 97, 113, 129, 145 and 161. An unused cell simply
        ' stays blank.
        If EhimeSyosiki(149) = "1" Then
            W = "■変退色"                                                   ' ■変退色
        Else
            W = "□変退色"                                                   ' □変退色
        End If
        X = PLeft + 66
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(150) = "1" Then
            W = "■さび"                                                     ' ■さび
        Else
            W = "□さび"                                                     ' □さび
        End If
        X = PLeft + 82
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(151) = "1" Then
            W = "■さび穴"                                                   ' ■さび穴
        Else
            W = "□さび穴"                                                   ' □さび穴
        End If
        X = PLeft + 98
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(152) = "1" Then
            W = "■ずれ"                                                    ' ■ずれ
        Else
            W = "□ずれ"                                                    ' □ずれ
        End If
        X = PLeft + 114
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)
        If EhimeSyosiki(153) = "1" Then
            W = "■めくれ"
        Else
            W = "□めくれ"
        End If
        X = PLeft + 130
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)
        ' Every data row is 5 units: 2.5 above the text centre and 2.5 below. This rule starts at
        ' PLeft + 25 so that the 部位 cell stays merged across rows of the same part.
        InjiTop = InjiTop + 2.5
        g.DrawLine(p, PLeft + 25, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 2.5

        W = "瓦、スレート"
        X = PLeft + 28
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(141) = "1" Then
            W = "■"
        Else
            W = "□"
        End If
        strSize = g.MeasureString(W, drawFont, 5000, drawFormat)
        X = PLeft + 57.5 - (strSize.Width / 2)
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(154) = "1" Then
            W = "■割れ"                                                     ' ■割れ
        Else
            W = "□割れ"                                                     ' □割れ
        End If
        X = PLeft + 66
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(155) = "1" Then
            W = "■欠け"                                                     ' ■欠け
        Else
            W = "□欠け"                                                     ' □欠け
        End If
        X = PLeft + 82
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(156) = "1" Then
            W = "■ずれ"                                                     ' ■ずれ
        Else
            W = "□ずれ"                                                     ' □ずれ
        End If
        X = PLeft + 98
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(157) = "1" Then
            W = "■欠落"                                                    ' ■欠落
        Else
            W = "□欠落"                                                    ' □欠落
        End If
        X = PLeft + 114
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)
        ' A full-width rule closes the roof group before the next part begins.
        InjiTop = InjiTop + 2.5
        g.DrawLine(p, PLeft, InjiTop, PLeft + 180, InjiTop)

        ' Same gate, with PrintkakuninChk7 = 57.
        If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
        ElseIf Siyoban5 = "" Or PrintkakuninChk7 <> 57 Then
            Exit Sub
        End If
        InjiTop = InjiTop + 2.5
        W = "樋"
        X = PLeft + 3
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        W = "軒・呼び樋"
        X = PLeft + 28
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(142) = "1" Then
            W = "■"
        Else
            W = "□"
        End If
        strSize = g.MeasureString(W, drawFont, 5000, drawFormat)
        X = PLeft + 57.5 - (strSize.Width / 2)
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(158) = "1" Then
            W = "■変退色"                                                   ' ■変退色
        Else
            W = "□変退色"                                                   ' □変退色
        End If
        X = PLeft + 66
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(159) = "1" Then
            W = "■さび"                                                     ' ■さび
        Else
            W = "□さび"                                                     ' □さび
        End If
        X = PLeft + 82
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(160) = "1" Then
            W = "■割れ"
        Else
            W = "□割れ"
        End If
        X = PLeft + 98
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(161) = "1" Then
            W = "■ずれ"                                                    ' ■ずれ
        Else
            W = "□ずれ"                                                    ' □ずれ
        End If
        X = PLeft + 114
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)
        If EhimeSyosiki(162) = "1" Then
            W = "■欠落"                                                    ' ■欠落
        Else
            W = "□欠落"                                                    ' □欠落
        End If
        X = PLeft + 130
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        InjiTop = InjiTop + 2.5

        g.DrawLine(p, PLeft + 25, InjiTop, PLeft + 180, InjiTop)


        ' Same gate, with PrintkakuninChk8 = 19. Failing it leaves the 縦樋 row and everything after
        ' it undrawn.
        If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
        ElseIf Siyoban5 = "" Or PrintkakuninChk8 <> 19 Then
            Exit Sub
        End If
        InjiTop = InjiTop + 2.5

        W = "縦樋"
        X = PLeft + 28
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(143) = "1" Then
            W = "■"
        Else
            W = "□"
        End If
        strSize = g.MeasureString(W, drawFont, 5000, drawFormat)
        X = PLeft + 57.5 - (strSize.Width / 2)
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(163) = "1" Then
            W = "■変退色"                                                   ' ■変退色
        Else
            W = "□変退色"                                                   ' □変退色
        End If
        X = PLeft + 66
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(164) = "1" Then
            W = "■さび"                                                     ' ■さび
        Else
            W = "□さび"                                                     ' □さび
        End If
        X = PLeft + 82
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(165) = "1" Then
            W = "■割れ"
        Else
            W = "□割れ"
        End If
        X = PLeft + 98
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(166) = "1" Then
            W = "■ずれ"                                                    ' ■ずれ
        Else
            W = "□ずれ"                                                    ' □ずれ
        End If
        X = PLeft + 114
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)
        If EhimeSyosiki(167) = "1" Then
            W = "■欠落"
        Else
            W = "□欠落"
        End If
        X = PLeft + 130
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        InjiTop = InjiTop + 2.5

        ' A full-width rule ends the gutter group. The wall-finish rows follow directly, with no
        ' gate between them.
        g.DrawLine(p, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 2.5

        W = "外壁仕上"
        X = PLeft + 3
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)
        W = "木製板、合板"
        X = PLeft + 28
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(144) = "1" Then
            W = "■"
        Else
            W = "□"
        End If
        strSize = g.MeasureString(W, drawFont, 5000, drawFormat)
        X = PLeft + 57.5 - (strSize.Width / 2)
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(168) = "1" Then
            W = "■水浸み痕"                                                  ' ■水浸み痕
        Else
            W = "□水浸み痕"                                                  ' □水浸み痕
        End If
        X = PLeft + 66
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(169) = "1" Then
            W = "■こけ"                                                     ' ■こけ
        Else
            W = "□こけ"                                                     ' □こけ
        End If
        X = PLeft + 82
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(170) = "1" Then
            W = "■割れ"                                                     ' ■割れ
        Else
            W = "□割れ"                                                     ' □割れ
        End If
        X = PLeft + 98
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(171) = "1" Then
            W = "■抜け節"                                                   ' ■抜け節
        Else
            W = "□抜け節"                                                   ' □抜け節
        End If
        X = PLeft + 114
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)
        If EhimeSyosiki(172) = "1" Then
            W = "■ずれ"                                                     ' ■ずれ
        Else
            W = "□ずれ"                                                     ' □ずれ
        End If
        X = PLeft + 130
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(173) = "1" Then
            W = "■腐朽"                                                ' ■腐朽
        Else
            W = "□腐朽"                                                ' □腐朽
        End If
        X = PLeft + 146
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        InjiTop = InjiTop + 2.5

        g.DrawLine(p, PLeft + 25, InjiTop, PLeft + 180, InjiTop)
        ' This divider at 145 covers only the rows drawn so far. The ceramic-siding row below has
        ' a long label starting at 130 that would be crossed, so its next stretch starts at
        ' InjiWW3.
        g.DrawLine(p, PLeft + 145, InjiWW2, PLeft + 145, InjiTop)

        ' Same gate, with PrintkakuninChk2 = 35.
        If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
        ElseIf Siyoban5 = "" Or PrintkakuninChk2 <> 35 Then
            Exit Sub
        End If

        InjiTop = InjiTop + 2.5

        W = "窯業系ｻｲﾃﾞｨﾝｸﾞ"
        X = PLeft + 28
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(145) = "1" Then
            W = "■"
        Else
            W = "□"
        End If
        strSize = g.MeasureString(W, drawFont, 5000, drawFormat)
        X = PLeft + 57.5 - (strSize.Width / 2)
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(174) = "1" Then
            W = "■こけ"                                                     ' ■こけ
        Else
            W = "□こけ"                                                     ' □こけ
        End If
        X = PLeft + 66
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(175) = "1" Then
            W = "■割れ"                                                     ' ■割れ
        Else
            W = "□割れ"                                                     ' □割れ
        End If
        X = PLeft + 82
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(176) = "1" Then
            W = "■ずれ"                                                     ' ■ずれ
        Else
            W = "□ずれ"                                                     ' □ずれ
        End If
        X = PLeft + 98
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(177) = "1" Then
            W = "■欠落"
        Else
            W = "□欠落"
        End If
        X = PLeft + 114
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)
        If EhimeSyosiki(178) = "1" Then
            W = "■シール切れ"
        Else
            W = "□シール切れ"
        End If
        X = PLeft + 130
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        InjiTop = InjiTop + 2.5
        ' InjiWW3 saves the top of the metal-siding row. The dividers at 145 drawn later start
        ' here so they skip the ceramic-siding row.
        InjiWW3 = InjiTop
        g.DrawLine(p, PLeft + 25, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 2.5

        W = "金属ｻｲﾃﾞｨﾝｸﾞ"
        X = PLeft + 28
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(146) = "1" Then
            W = "■"
        Else
            W = "□"
        End If
        strSize = g.MeasureString(W, drawFont, 5000, drawFormat)
        X = PLeft + 57.5 - (strSize.Width / 2)
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(179) = "1" Then
            W = "■変退色"
        Else
            W = "□変退色"
        End If
        X = PLeft + 66
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(180) = "1" Then
            W = "■さび"
        Else
            W = "□さび"
        End If
        X = PLeft + 82
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(181) = "1" Then
            W = "■さび穴"                                                   ' ■さび穴
        Else
            W = "□さび穴"                                                   ' □さび穴
        End If
        X = PLeft + 98
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(182) = "1" Then
            W = "■ずれ"                                                    ' ■ずれ
        Else
            W = "□ずれ"                                                    ' □ずれ
        End If
        X = PLeft + 114
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)
        If EhimeSyosiki(183) = "1" Then
            W = "■めくれ"
        Else
            W = "□めくれ"
        End If
        X = PLeft + 130
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(184) = "1" Then
            W = "■目地空き"
        Else
            W = "□目地空き"
        End If
        X = PLeft + 146
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(185) = "1" Then
            W = "■シール切れ"
        Else
            W = "□シール切れ"
        End If
        X = PLeft + 162
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)
        InjiTop = InjiTop + 2.5

        g.DrawLine(p, PLeft + 25, InjiTop, PLeft + 180, InjiTop)
        ' The divider at 97 runs from the top of the data rows through the metal-siding row. The
        ' mortar row below has a wide crack label from 82 to 114, so it gets no divider at 97.
        g.DrawLine(p, PLeft + 97, InjiWW2, PLeft + 97, InjiTop)
        InjiTop = InjiTop + 2.5

        W = "モルタル"
        X = PLeft + 28
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(147) = "1" Then
            W = "■"
        Else
            W = "□"
        End If
        strSize = g.MeasureString(W, drawFont, 5000, drawFormat)
        X = PLeft + 57.5 - (strSize.Width / 2)
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)


        If EhimeSyosiki(186) = "1" Then
            W = "■こけ"                                                     ' ■こけ
        Else
            W = "□こけ"                                                     ' □こけ
        End If
        X = PLeft + 66
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(187) = "1" Then
            W = "■0.3mm以上の亀裂"
        Else
            W = "□0.3mm以上の亀裂"
        End If
        X = PLeft + 82
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(188) = "1" Then
            W = "■剥落"
        Else
            W = "□剥落"
        End If
        X = PLeft + 114
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        InjiTop = InjiTop + 2.5
        g.DrawLine(p, PLeft, InjiTop, PLeft + 180, InjiTop)
        ' The divider at PLeft + 25, between 部位 and 材料, spans the whole table from its top
        ' (InjiWW1).
        g.DrawLine(p, PLeft + 25, InjiWW1, PLeft + 25, InjiTop)

        ' Last gate, with PrintkakuninChk5 = 12. Sections (2) and (3) have no gate of their own
        ' and are drawn whenever this one passes.
        If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
        ElseIf Siyoban5 = "" Or PrintkakuninChk5 <> 12 Then
            Exit Sub
        End If
        InjiTop = InjiTop + 2.5
        W = "露出した躯体"
        X = PLeft + 3
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(148) = "1" Then
            W = "■"
        Else
            W = "□"
        End If
        strSize = g.MeasureString(W, drawFont, 5000, drawFormat)
        X = PLeft + 57.5 - (strSize.Width / 2)
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(189) = "1" Then
            W = "■水浸み痕"                                                  ' ■水浸み痕
        Else
            W = "□水浸み痕"                                                  ' □水浸み痕
        End If
        X = PLeft + 66
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(190) = "1" Then
            W = "■こけ"                                                     ' ■こけ
        Else
            W = "□こけ"                                                     ' □こけ
        End If
        X = PLeft + 82
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(191) = "1" Then
            W = "■腐朽"
        Else
            W = "□腐朽"
        End If
        X = PLeft + 98
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(192) = "1" Then
            W = "■蟻道"
        Else
            W = "□蟻道"
        End If
        X = PLeft + 114
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(193) = "1" Then
            W = "■蟻害"                                                     ' ■蟻害
        Else
            W = "□蟻害"                                                     ' □蟻害
        End If
        X = PLeft + 130
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        InjiTop = InjiTop + 2.5

        ' After the last exterior row, the remaining column dividers are drawn. Each one starts at
        ' the saved top of the first row where no wide label would be cut: InjiWW1 for the whole
        ' table, InjiWW2 for the data rows, or InjiWW3 from the metal-siding row down.
        g.DrawLine(p, PLeft, InjiTop, PLeft + 180, InjiTop)
        g.DrawLine(p, PLeft + 65, InjiWW1, PLeft + 65, InjiTop)
        g.DrawLine(p, PLeft + 81, InjiWW2, PLeft + 81, InjiTop)
        ' This stub at 97 covers only the final 5-unit row, replacing the divider that is absent
        ' in the mortar row above.
        g.DrawLine(p, PLeft + 97, InjiTop - 5, PLeft + 97, InjiTop)
        g.DrawLine(p, PLeft + 113, InjiWW2, PLeft + 113, InjiTop)
        g.DrawLine(p, PLeft + 129, InjiWW2, PLeft + 129, InjiTop)
        g.DrawLine(p, PLeft + 145, InjiWW3, PLeft + 145, InjiTop)
        g.DrawLine(p, PLeft + 161, InjiWW2, PLeft + 161, InjiTop)

        InjiTop = InjiTop + 3

        W = "上記のほか、老朽していると思わ"
        X = PLeft + 3
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)
        W = "れる部位及び劣化事象"
        X = PLeft + 3
        Y = InjiTop + 4 - (strSize.Height / 2)

        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        ' "CHR$(10)"で区切って配列に追加した文字列を順に表示します。
        W = EhimeSyosiki(60)

        ' TextHenkan works on W with text_moji set first. The loop below reads SyokenPrintCount
        ' and SyokenPrint right after it returns, so the call must leave both filled for W.
        text_moji = 84                          '逃がし先で使用する配列の要素数をセットする
        TextHenkan()

        ' At most three lines fit in the 11-unit free-text area, so any lines beyond the third are
        ' dropped.
        If SyokenPrintCount > 3 Then
            SyokenPrintCount = 3
        End If

        For i = 1 To SyokenPrintCount
            X = PLeft + 51
            ' Lines are 4 units apart, starting at InjiTop. For example, the third line (i = 3) is
            ' centred at InjiTop + 8.
            Y = InjiTop + (4 * (i - 1)) - (strSize.Height / 2)
            g.DrawString(SyokenPrint(i - 1), drawFont, Brushes.Black, X, Y)

        Next i
        p.Width = 0.3
        ' The 11-unit advance leaves room for the three possible lines before the table's bottom
        ' rule.
        InjiTop = InjiTop + 11
        g.DrawLine(p, PLeft, InjiTop, PLeft + 180, InjiTop)

        g.DrawLine(p, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(p, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)
        p.Width = 0.1
        ' The thin divider at PLeft + 50 runs from the table top to the bottom. It splits the 材料
        ' and 存在部位 columns and sets the free-text caption apart from the text.
        g.DrawLine(p, PLeft + 50, InjiWW1, PLeft + 50, InjiTop)


        '2015/06/05 加工
        FontSize = 9
        drawFont.Dispose()
        drawFont = New Font(InsatuFont, FontSize, FontStyle.Regular)
        ' Section (2) has no gate and is always drawn once the preceding gates have passed. Its
        ' header and row layout repeat section (1).
        InjiTop = InjiTop + 7
        W = "（２）　バルコニー"
        strSize = g.MeasureString(W, drawFont, 5000, drawFormat)
        X = PLeft + 5
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)
        p.Width = 0.3
        InjiTop = InjiTop + 3
        InjiWW1 = InjiTop
        g.DrawLine(p, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 2.5
        FontSize = 8
        drawFont.Dispose()
        drawFont = New Font(InsatuFont, FontSize, FontStyle.Regular)
        W = "部　位"
        strSize = g.MeasureString(W, drawFont, 5000, drawFormat)
        X = PLeft + 12.5 - (strSize.Width / 2)
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)
        W = "材料、部材等"
        strSize = g.MeasureString(W, drawFont, 5000, drawFormat)
        X = PLeft + 37.5 - (strSize.Width / 2)
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)
        W = "存在部位"
        strSize = g.MeasureString(W, drawFont, 5000, drawFormat)
        X = PLeft + 57.5 - (strSize.Width / 2)
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        W = "劣 化 現 象"
        strSize = g.MeasureString(W, drawFont, 5000, drawFormat)
        X = PLeft + 122.5 - (strSize.Width / 2)
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)
        p.Width = 0.1
        InjiTop = InjiTop + 2.5
        InjiWW2 = InjiTop
        g.DrawLine(p, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3
        W = "手すり壁"
        X = PLeft + 3
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)
        W = "木製板、合板"
        X = PLeft + 28
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        ' Balcony existence ticks use entries 194 to 198, and their deterioration ticks use
        ' entries 199 to 222.
        If EhimeSyosiki(194) = "1" Then
            W = "■"
        Else
            W = "□"
        End If
        strSize = g.MeasureString(W, drawFont, 5000, drawFormat)
        X = PLeft + 57.5 - (strSize.Width / 2)
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(199) = "1" Then
            W = "■水浸み痕"                                                  ' ■水浸み痕
        Else
            W = "□水浸み痕"                                                  ' □水浸み痕
        End If
        X = PLeft + 66
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(200) = "1" Then
            W = "■こけ"                                                     ' ■こけ
        Else
            W = "□こけ"                                                     ' □こけ
        End If
        X = PLeft + 82
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(201) = "1" Then
            W = "■割れ"                                                     ' ■割れ
        Else
            W = "□割れ"                                                     ' □割れ
        End If
        X = PLeft + 98
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(202) = "1" Then
            W = "■抜け節"                                                   ' ■抜け節
        Else
            W = "□抜け節"                                                   ' □抜け節
        End If
        X = PLeft + 114
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)
        If EhimeSyosiki(203) = "1" Then
            W = "■ずれ"                                                     ' ■ずれ
        Else
            W = "□ずれ"                                                     ' □ずれ
        End If
        X = PLeft + 130
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(204) = "1" Then
            W = "■腐朽"                                                ' ■腐朽
        Else
            W = "□腐朽"                                                ' □腐朽
        End If
        X = PLeft + 146
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        InjiTop = InjiTop + 2.5

        g.DrawLine(p, PLeft + 25, InjiTop, PLeft + 180, InjiTop)
        ' The divider at 145 covers only the 手すり壁 row, because the ceramic-siding row below has a
        ' シール切れ label starting at 130.
        g.DrawLine(p, PLeft + 145, InjiWW2, PLeft + 145, InjiTop)
        InjiTop = InjiTop + 2.5

        W = "窯業系ｻｲﾃﾞｨﾝｸﾞ"
        X = PLeft + 28
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(195) = "1" Then
            W = "■"
        Else
            W = "□"
        End If
        strSize = g.MeasureString(W, drawFont, 5000, drawFormat)
        X = PLeft + 57.5 - (strSize.Width / 2)
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(205) = "1" Then
            W = "■こけ"                                                     ' ■こけ
        Else
            W = "□こけ"                                                     ' □こけ
        End If
        X = PLeft + 66
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(206) = "1" Then
            W = "■割れ"                                                     ' ■割れ
        Else
            W = "□割れ"                                                     ' □割れ
        End If
        X = PLeft + 82
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(207) = "1" Then
            W = "■ずれ"                                                     ' ■ずれ
        Else
            W = "□ずれ"                                                     ' □ずれ
        End If
        X = PLeft + 98
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(208) = "1" Then
            W = "■欠落"
        Else
            W = "□欠落"
        End If
        X = PLeft + 114
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)
        If EhimeSyosiki(209) = "1" Then
            W = "■シール切れ"
        Else
            W = "□シール切れ"
        End If
        X = PLeft + 130
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        InjiTop = InjiTop + 2.5
        ' InjiWW3 marks the metal-siding row again, for the divider at 145 drawn after the
        ' junction row.
        InjiWW3 = InjiTop
        g.DrawLine(p, PLeft + 25, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 2.5

        W = "金属ｻｲﾃﾞｨﾝｸﾞ"
        X = PLeft + 28
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(196) = "1" Then
            W = "■"
        Else
            W = "□"
        End If
        strSize = g.MeasureString(W, drawFont, 5000, drawFormat)
        X = PLeft + 57.5 - (strSize.Width / 2)
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(210) = "1" Then
            W = "■変退色"
        Else
            W = "□変退色"
        End If
        X = PLeft + 66
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(211) = "1" Then
            W = "■さび"
        Else
            W = "□さび"
        End If
        X = PLeft + 82
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(212) = "1" Then
            W = "■さび穴"                                                   ' ■さび穴
        Else
            W = "□さび穴"                                                   ' □さび穴
        End If
        X = PLeft + 98
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(213) = "1" Then
            W = "■ずれ"                                                    ' ■ずれ
        Else
            W = "□ずれ"                                                    ' □ずれ
        End If
        X = PLeft + 114
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)
        If EhimeSyosiki(214) = "1" Then
            W = "■めくれ"
        Else
            W = "□めくれ"
        End If
        X = PLeft + 130
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(215) = "1" Then
            W = "■目地空き"
        Else
            W = "□目地空き"
        End If
        X = PLeft + 146
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(216) = "1" Then
            W = "■シール切れ"
        Else
            W = "□シール切れ"
        End If
        X = PLeft + 162
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)
        InjiTop = InjiTop + 2.5

        g.DrawLine(p, PLeft + 25, InjiTop, PLeft + 180, InjiTop)
        ' The dividers at 81, 97 and 161 stop here because the junction row has a long label from
        ' 66 to 114 and another from 146 onwards.
        g.DrawLine(p, PLeft + 81, InjiWW2, PLeft + 81, InjiTop)
        g.DrawLine(p, PLeft + 97, InjiWW2, PLeft + 97, InjiTop)
        g.DrawLine(p, PLeft + 161, InjiWW2, PLeft + 161, InjiTop)
        InjiTop = InjiTop + 2.5
        W = "外壁との接合部"
        X = PLeft + 28
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(197) = "1" Then
            W = "■"
        Else
            W = "□"
        End If
        strSize = g.MeasureString(W, drawFont, 5000, drawFormat)
        X = PLeft + 57.5 - (strSize.Width / 2)
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(217) = "1" Then
            W = "■外壁面との接合部に亀裂"
        Else
            W = "□外壁面との接合部に亀裂"
        End If
        X = PLeft + 66
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(218) = "1" Then
            W = "■隙間"
        Else
            W = "□隙間"
        End If
        X = PLeft + 114
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(219) = "1" Then
            W = "■緩み"
        Else
            W = "□緩み"
        End If
        X = PLeft + 130
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)
        If EhimeSyosiki(220) = "1" Then
            W = "■シール切れ・剥離"
        Else
            W = "□シール切れ・剥離"
        End If
        X = PLeft + 146
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        InjiTop = InjiTop + 2.5

        g.DrawLine(p, PLeft, InjiTop, PLeft + 180, InjiTop)
        ' After the junction row, the 25 divider spans the whole table. The 129 divider runs from
        ' the data top, and the 145 divider runs from the metal-siding row.
        g.DrawLine(p, PLeft + 25, InjiWW1, PLeft + 25, InjiTop)
        g.DrawLine(p, PLeft + 129, InjiWW2, PLeft + 129, InjiTop)
        g.DrawLine(p, PLeft + 145, InjiWW3, PLeft + 145, InjiTop)

        InjiTop = InjiTop + 2.5

        W = "床排水"
        X = PLeft + 3
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(198) = "1" Then
            W = "■"
        Else
            W = "□"
        End If
        strSize = g.MeasureString(W, drawFont, 5000, drawFormat)
        X = PLeft + 57.5 - (strSize.Width / 2)
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(221) = "1" Then
            W = "■壁面を伝って流れている"
        Else
            W = "□壁面を伝って流れている"
        End If
        X = PLeft + 66
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(222) = "1" Then
            W = "■排水の仕組みが無い"
        Else
            W = "□排水の仕組みが無い"
        End If
        X = PLeft + 114
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        InjiTop = InjiTop + 2.5

        g.DrawLine(p, PLeft, InjiTop, PLeft + 180, InjiTop)
        ' The dividers at 65 and 113 run down through the floor-drain row. The stub at 161 covers
        ' only that last row.
        g.DrawLine(p, PLeft + 65, InjiWW1, PLeft + 65, InjiTop)
        g.DrawLine(p, PLeft + 113, InjiWW2, PLeft + 113, InjiTop)
        g.DrawLine(p, PLeft + 161, InjiTop - 5, PLeft + 161, InjiTop)
        InjiTop = InjiTop + 3

        W = "上記のほか、老朽していると思わ"
        X = PLeft + 3
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)
        W = "れる部位及び劣化事象"
        X = PLeft + 3
        Y = InjiTop + 4 - (strSize.Height / 2)

        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        ' "CHR$(10)"で区切って配列に追加した文字列を順に表示します。
        W = EhimeSyosiki(61)

        text_moji = 84                          '逃がし先で使用する配列の要素数をセットする
        TextHenkan()

        If SyokenPrintCount > 3 Then
            SyokenPrintCount = 3
        End If

        For i = 1 To SyokenPrintCount
            X = PLeft + 51
            Y = InjiTop + (4 * (i - 1)) - (strSize.Height / 2)
            g.DrawString(SyokenPrint(i - 1), drawFont, Brushes.Black, X, Y)

        Next i
        p.Width = 0.3
        InjiTop = InjiTop + 11
        g.DrawLine(p, PLeft, InjiTop, PLeft + 180, InjiTop)

        g.DrawLine(p, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(p, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)
        p.Width = 0.1
        g.DrawLine(p, PLeft + 50, InjiWW1, PLeft + 50, InjiTop)

        '2015/06/05 加工


        FontSize = 9
        drawFont.Dispose()
        drawFont = New Font(InsatuFont, FontSize, FontStyle.Regular)
        ' Section (3) has no gate either. Its header and row layout follow the two sections above.
        InjiTop = InjiTop + 7
        W = "（３）　内部"
        strSize = g.MeasureString(W, drawFont, 5000, drawFormat)
        X = PLeft + 5
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)
        p.Width = 0.3
        InjiTop = InjiTop + 3
        InjiWW1 = InjiTop
        g.DrawLine(p, PLeft, InjiTop, PLeft + 180, InjiTop)


        InjiTop = InjiTop + 2.5
        FontSize = 8
        drawFont.Dispose()
        drawFont = New Font(InsatuFont, FontSize, FontStyle.Regular)
        W = "部　位"
        strSize = g.MeasureString(W, drawFont, 5000, drawFormat)
        X = PLeft + 12.5 - (strSize.Width / 2)
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)
        W = "材料、部材等"
        strSize = g.MeasureString(W, drawFont, 5000, drawFormat)
        X = PLeft + 37.5 - (strSize.Width / 2)
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)
        W = "存在部位"
        strSize = g.MeasureString(W, drawFont, 5000, drawFormat)
        X = PLeft + 57.5 - (strSize.Width / 2)
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)


        W = "劣 化 現 象"
        strSize = g.MeasureString(W, drawFont, 5000, drawFormat)
        X = PLeft + 122.5 - (strSize.Width / 2)
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        p.Width = 0.1
        InjiTop = InjiTop + 2.5
        InjiWW2 = InjiTop
        g.DrawLine(p, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3
        W = "内壁"
        ' This section adds a narrow part column from 0 to 10. 内壁 and 床 are placed in it, and a
        ' sub-part such as 一般室 or 浴室 goes in the 10 to 25 cell.
        X = PLeft + 1
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)
        W = "一般室"
        X = PLeft + 13
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)
        W = "内壁、窓下"
        X = PLeft + 28
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)


        If EhimeSyosiki(223) = "1" Then
            W = "■"
        Else
            W = "□"
        End If
        strSize = g.MeasureString(W, drawFont, 5000, drawFormat)
        X = PLeft + 57.5 - (strSize.Width / 2)
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(230) = "1" Then
            W = "■水浸み痕"                                                  ' ■水浸み痕
        Else
            W = "□水浸み痕"                                                  ' □水浸み痕
        End If
        X = PLeft + 66
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(231) = "1" Then
            W = "■はがれ"
        Else
            W = "□はがれ"
        End If
        X = PLeft + 82
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(232) = "1" Then
            W = "■亀裂"
        Else
            W = "□亀裂"
        End If
        X = PLeft + 98
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(233) = "1" Then
            W = "■カビ"
        Else
            W = "□カビ"
        End If
        X = PLeft + 114
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        InjiTop = InjiTop + 2.5

        ' The rule starts at PLeft + 10 so the 内壁 cell stays merged while the sub-part cell
        ' closes.
        g.DrawLine(p, PLeft + 10, InjiTop, PLeft + 180, InjiTop)
        g.DrawLine(p, PLeft + 81, InjiWW2, PLeft + 81, InjiTop)
        g.DrawLine(p, PLeft + 113, InjiWW2, PLeft + 113, InjiTop)

        InjiTop = InjiTop + 2.5
        W = "浴室"
        X = PLeft + 13
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        W = "タイル壁"
        X = PLeft + 28
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(224) = "1" Then
            W = "■"
        Else
            W = "□"
        End If
        strSize = g.MeasureString(W, drawFont, 5000, drawFormat)
        X = PLeft + 57.5 - (strSize.Width / 2)
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(234) = "1" Then
            W = "■目地の亀裂"
        Else
            W = "□目地の亀裂"
        End If
        X = PLeft + 66
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(235) = "1" Then
            W = "■タイルの割れ"
        Else
            W = "□タイルの割れ"
        End If
        X = PLeft + 98
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        InjiTop = InjiTop + 2.5
        ' InjiWW3 marks the top of the タイル以外 row. The dividers at 81 and 113 resume from here,
        ' past the wide tile labels above.
        InjiWW3 = InjiTop
        g.DrawLine(p, PLeft + 25, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 2.5

        W = "タイル以外"
        X = PLeft + 28
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(225) = "1" Then
            W = "■"
        Else
            W = "□"
        End If
        strSize = g.MeasureString(W, drawFont, 5000, drawFormat)
        X = PLeft + 57.5 - (strSize.Width / 2)
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)


        If EhimeSyosiki(236) = "1" Then
            W = "■水浸み痕"
        Else
            W = "□水浸み痕"
        End If
        X = PLeft + 66
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(237) = "1" Then
            W = "■変色"
        Else
            W = "□変色"
        End If
        X = PLeft + 82
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(238) = "1" Then
            W = "■亀裂"
        Else
            W = "□亀裂"
        End If
        X = PLeft + 98
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(239) = "1" Then
            W = "■カビ"
        Else
            W = "□カビ"
        End If
        X = PLeft + 114
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(240) = "1" Then
            W = "■腐朽"                                                    ' ■腐朽
        Else
            W = "□腐朽"                                                    ' □腐朽
        End If
        X = PLeft + 130
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(241) = "1" Then
            W = "■蟻害"
        Else
            W = "□蟻害"
        End If
        X = PLeft + 146
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)
        InjiTop = InjiTop + 2.5

        ' A full-width rule ends the 内壁 group. Its divider at 97 runs from the top of the data
        ' rows through this row.
        g.DrawLine(p, PLeft, InjiTop, PLeft + 180, InjiTop)
        g.DrawLine(p, PLeft + 97, InjiWW2, PLeft + 97, InjiTop)

        InjiTop = InjiTop + 2.5
        W = "床"
        X = PLeft + 3
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        W = "床面"
        X = PLeft + 13
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        W = "一般室"
        X = PLeft + 28
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(226) = "1" Then
            W = "■"
        Else
            W = "□"
        End If
        strSize = g.MeasureString(W, drawFont, 5000, drawFormat)
        X = PLeft + 57.5 - (strSize.Width / 2)
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(242) = "1" Then
            W = "■傾斜"
        Else
            W = "□傾斜"
        End If
        X = PLeft + 66
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(243) = "1" Then
            W = "■過度の振動"
        Else
            W = "□過度の振動"
        End If
        X = PLeft + 82
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)
        If EhimeSyosiki(244) = "1" Then
            W = "■床鳴り"
        Else
            W = "□床鳴り"
        End If
        X = PLeft + 114
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        InjiTop = InjiTop + 2.5

        g.DrawLine(p, PLeft + 25, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 2.5

        W = "廊下"
        X = PLeft + 28
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(227) = "1" Then
            W = "■"
        Else
            W = "□"
        End If
        strSize = g.MeasureString(W, drawFont, 5000, drawFormat)
        X = PLeft + 57.5 - (strSize.Width / 2)
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(245) = "1" Then
            W = "■傾斜"
        Else
            W = "□傾斜"
        End If
        X = PLeft + 66
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(246) = "1" Then
            W = "■過度の振動"
        Else
            W = "□過度の振動"
        End If
        X = PLeft + 82
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(247) = "1" Then
            W = "■床鳴り"
        Else
            W = "□床鳴り"
        End If
        X = PLeft + 114
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)
        InjiTop = InjiTop + 2.5

        ' InjiWW4 marks the top of the 床下 rows. The divider at 97 is needed only from here down.
        InjiWW4 = InjiTop
        g.DrawLine(p, PLeft + 10, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 2.5

        W = "床下"
        X = PLeft + 13
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        W = "基礎"
        X = PLeft + 28
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(228) = "1" Then
            W = "■"
        Else
            W = "□"
        End If
        strSize = g.MeasureString(W, drawFont, 5000, drawFormat)
        X = PLeft + 57.5 - (strSize.Width / 2)
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(248) = "1" Then
            W = "■亀裂"
        Else
            W = "□亀裂"
        End If
        X = PLeft + 66
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)
        InjiTop = InjiTop + 2.5

        g.DrawLine(p, PLeft + 25, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 2.5
        W = "床下部材"
        X = PLeft + 28
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(229) = "1" Then
            W = "■"
        Else
            W = "□"
        End If
        strSize = g.MeasureString(W, drawFont, 5000, drawFormat)
        X = PLeft + 57.5 - (strSize.Width / 2)
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(249) = "1" Then
            W = "■腐朽"
        Else
            W = "□腐朽"
        End If
        X = PLeft + 66
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(250) = "1" Then
            W = "■蟻道"
        Else
            W = "□蟻道"
        End If
        X = PLeft + 82
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        If EhimeSyosiki(251) = "1" Then
            W = "■蟻害"
        Else
            W = "□蟻害"
        End If
        X = PLeft + 98
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        InjiTop = InjiTop + 2.5

        ' Final dividers use the saved tops. InjiWW2 starts the part sub-column at 10 and the
        ' right-hand dividers, InjiWW1 starts 25 and 65, InjiWW3 starts 81 and 113, and InjiWW4
        ' starts 97.
        g.DrawLine(p, PLeft, InjiTop, PLeft + 180, InjiTop)
        g.DrawLine(p, PLeft + 10, InjiWW2, PLeft + 10, InjiTop)
        g.DrawLine(p, PLeft + 25, InjiWW1, PLeft + 25, InjiTop)
        g.DrawLine(p, PLeft + 65, InjiWW1, PLeft + 65, InjiTop)
        g.DrawLine(p, PLeft + 81, InjiWW3, PLeft + 81, InjiTop)
        g.DrawLine(p, PLeft + 97, InjiWW4, PLeft + 97, InjiTop)
        g.DrawLine(p, PLeft + 113, InjiWW3, PLeft + 113, InjiTop)
        g.DrawLine(p, PLeft + 129, InjiWW2, PLeft + 129, InjiTop)
        g.DrawLine(p, PLeft + 145, InjiWW2, PLeft + 145, InjiTop)
        g.DrawLine(p, PLeft + 161, InjiWW2, PLeft + 161, InjiTop)

        InjiTop = InjiTop + 3

        W = "上記のほか、老朽していると思わ"
        X = PLeft + 3
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Black, X, Y)
        W = "れる部位及び劣化事象"
        X = PLeft + 3
        Y = InjiTop + 4 - (strSize.Height / 2)

        g.DrawString(W, drawFont, Brushes.Black, X, Y)

        ' "CHR$(10)"で区切って配列に追加した文字列を順に表示します。
        W = EhimeSyosiki(62)

        ' Entry 62 holds the interior free text, again limited to three drawn lines.
        text_moji = 84                          '逃がし先で使用する配列の要素数をセットする
        TextHenkan()

        If SyokenPrintCount > 3 Then
            SyokenPrintCount = 3
        End If

        For i = 1 To SyokenPrintCount
            X = PLeft + 51
            Y = InjiTop + (4 * (i - 1)) - (strSize.Height / 2)
            g.DrawString(SyokenPrint(i - 1), drawFont, Brushes.Black, X, Y)


        Next i
        p.Width = 0.3
        InjiTop = InjiTop + 11
        g.DrawLine(p, PLeft, InjiTop, PLeft + 180, InjiTop)

        g.DrawLine(p, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(p, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)
        p.Width = 0.1
        g.DrawLine(p, PLeft + 50, InjiWW1, PLeft + 50, InjiTop)


' Normal completion falls through to here and releases the font, pen and brush before returning.
Fin:
        drawFont.Dispose()
        p.Dispose()
        Brs2.Dispose()
        Exit Sub

' Error path: it disposes the current font and draws "Print Error" in 72-point bold silver, then
' releases the drawing objects.
Pend:
        FontSize = 72
        drawFont.Dispose()
        drawFont = New Font("ＭＳ ゴシック", FontSize, FontStyle.Bold)
        W = "Print Error"
        strSize = g.MeasureString(W, drawFont, 5000, drawFormat)
        ' The mark is centred on the fixed X of 105 and on PTop + 140, independent of PLeft.
        X = 105 - (strSize.Width / 2)
        Y = PTop + 140 - (strSize.Height / 2)
        g.DrawString(W, drawFont, Brushes.Silver, X, Y)
        drawFont.Dispose()
        p.Dispose()
        Brs2.Dispose()


    End Sub

#End Region

End Class
