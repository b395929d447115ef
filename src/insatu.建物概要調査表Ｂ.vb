Imports System.Text
Imports Microsoft.Win32

Partial Public Class insatu
    Inherits Form

    ''' <summary>
    ''' Draws one building-overview survey form page onto g, advancing the shared cursor InjiTop
    ''' downward from PTop and placing every element relative to PLeft across a table 180 units
    ''' wide. Execution is in three stages. First a licence check runs, which can close the form.
    ''' Then the title block is drawn, in one of two layouts chosen by HokokusyoBango. Then the
    ''' survey rows follow top to bottom, with ten gates that can end the drawing early, so a page
    ''' may hold only its upper rows. Any runtime error jumps to Prn_Err1, which stamps a large
    ''' "Print Error" mark in place of the remaining content.
    ''' </summary>
    Private Sub 建物概要調査表Ｂ(ByVal g As Graphics)
        ' One pen is used for every rule on the page. Its Width is switched between 0.3 for heavy
        ' outer rules and 0.1 for thin inner rules, so each drawing step depends on the width left
        ' by the step before it.
        Dim pn As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        ' This brush fills only the shaded title band in the non-2 layout, and its colour is
        ' replaced there before use. All text is drawn with Brushes.Black or Brushes.Silver
        ' instead.
        Dim bs1 As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        ' MyFont is rebuilt whenever the size or family changes, and the old font is always
        ' disposed just before the new one is assigned. Only one font is therefore held at a time,
        ' and Prn_End releases the last one.
        Dim FontSize As Single = 9 : Dim MyFont As New Font(InsatuFont, FontSize, FontStyle.Regular)
        Dim MyPoint As New PointF
        ' This default StringFormat goes to every MeasureString call together with a width limit
        ' of 5000. That limit is far wider than the 180-unit table, so measured labels stay on a
        ' single line and the returned height is one line tall.
        Dim sf As New StringFormat
        Dim MySize As SizeF : Dim cnt As Integer
        ' Only elements 1 to 4 are filled, holding the x, y, width and height of the shaded title
        ' band.
        Dim Rec(4) As Single
        ' wb1 and wb2 receive the first and third lines of the work file: a mode string and the
        ' date it is checked against.
        Dim wb1 As String
        Dim wb2 As Date

        ' From here on any runtime error, for example a bad date in the work file, invalid Base64
        ' in the registry or a failed draw call, transfers control to Prn_Err1 instead of
        ' propagating to the caller.
        On Error GoTo Prn_Err1

        ' The licence check runs only while PTypeChk is not 1. Every failing path sets it to 1, so
        ' a later call skips this block and is handled only by the close at the end of it.
        If PTypeChk <> 1 Then
            ' Select Case True runs the first Case whose expression evaluates to True. Finding
            ' either helper executable next to the application selects the file-and-process check,
            ' and any other result falls through to the registry check.
            Select Case True

                'ライセンスあり
                Case Dir(Application.StartupPath & "\Ta5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ta5HspCk1.exe") <> ""

                    ' Without the work file in TempPath the check cannot proceed, so PTypeChk goes
                    ' straight to 1 and the form is closed below.
                    If Dir(TempPath & "Ta5work.DAT") <> "" Then
                        'ファイルオープン
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                        ' The file must contain at least three lines in this order: the mode, the
                        ' USB identifier (stored in the shared USBID), and a date text that CDate
                        ' must be able to parse. A missing line or an unparsable date raises an
                        ' error and lands in Prn_Err1.
                        wb1 = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        wb2 = CDate(LineInput(fileNO))
                        'ファイルクローズ
                        FileClose(fileNO)

                        ' The mode text chooses which helper process must be running and which
                        ' PTypeChk value is granted. Any other text, including an empty first
                        ' line, takes the final Else and fails the check.
                        If wb1 = "一般耐震診断" Then
                            Dim p As Process
                            'プロセス取得
                            Dim ps() As Process = Process.GetProcesses()
                            For Each p In ps
                                If p.ProcessName = "Ta5HspCk1" Then
                                    ' DateDiff with "d" counts calendar-day boundaries crossed
                                    ' rather than elapsed hours, so Abs(...) < 1 holds only when
                                    ' Datechk and wb2 fall on the same calendar day. For example,
                                    ' 09:00 and 23:59 on one day give 0 and pass, while 23:59 and
                                    ' 00:01 on the next day give 1 and fail.
                                    If System.Math.Abs(DateDiff("d", Datechk, wb2)) < 1 Then
                                        PTypeChk = 859746220
                                        ' Exit Select leaves the whole Select Case at once,
                                        ' skipping both the rest of the process loop and the
                                        ' fallback assignment after it, and goes on to the close
                                        ' check below.
                                        Exit Select
                                    Else
                                        PTypeChk = 1
                                        Exit Select
                                    End If
                                End If
                            Next
                            ' This line is reached only when no process with the expected name was
                            ' found, because every match exits the Select with a value already
                            ' set.
                            PTypeChk = 1
                        ElseIf wb1 = "精密耐震診断" Then
                            Dim p As Process
                            'プロセス取得
                            Dim ps() As Process = Process.GetProcesses()
                            For Each p In ps
                                If p.ProcessName = "Ta5HspCk2" Then
                                    If System.Math.Abs(DateDiff("d", Datechk, wb2)) < 1 Then
                                        PTypeChk = 859746225
                                        Exit Select
                                    Else
                                        PTypeChk = 1
                                        Exit Select
                                    End If
                                End If
                            Next
                            PTypeChk = 1
                        Else
                            PTypeChk = 1 '無限ループ回避
                        End If

                    Else
                        PTypeChk = 1 '無限ループ回避
                    End If

                    'ライセンスなし
                Case Else

                    Dim PASSWORDCHK As RegistryKey
                    Dim tmppass As String

                    '本体PASSWORD取得
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                    If PASSWORD1 = "" Then
                        ' Me.Close does not stop this method, so execution carries on.
                        ' FromBase64String of "" yields an empty array, PASSWORD1 stays empty, and
                        ' the password prompt below is then skipped.
                        Me.Close()
                    End If
                    '文字列復号
                    Dim byt As Byte()
                    byt = Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = Encoding.UTF8.GetString(byt)

                    '点検PASSWORD取得
                    PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                    ' PASSWORD3 may be absent. The empty case is left as "" and only a non-empty
                    ' value is decoded, because decoding is needed only when something was stored.
                    If PASSWORD3 = "" Then
                    Else
                        '文字列復号
                        byt = Convert.FromBase64String(PASSWORD3)
                        PASSWORD3 = Encoding.UTF8.GetString(byt)
                    End If

                    'MineLix value SET
                    Time_PASSWORD(0) = ""
                    ' Time_PASSWORD(0) is assembled from four settings read in a fixed order. Each
                    ' value exactly four characters long contributes Mid(value, TegWbb, TegWbb),
                    ' meaning TegWbb characters starting at position TegWbb. A missing value or
                    ' one of any other length adds nothing, so the result can be shorter than four
                    ' pieces or empty.
                    tmppass = GetSetting("MineLix", "Settei", "Ktsc01", "")
                    If Len(tmppass) = 4 Then Time_PASSWORD(0) = Mid(tmppass, TegWbb, TegWbb)
                    tmppass = GetSetting("MineLix", "Settei", "Ktsc02", "")
                    If Len(tmppass) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(tmppass, TegWbb, TegWbb)
                    tmppass = GetSetting("MineLix", "Settei", "Ktsc03", "")
                    If Len(tmppass) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(tmppass, TegWbb, TegWbb)
                    tmppass = GetSetting("MineLix", "Settei", "Ktsc04", "")
                    If Len(tmppass) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(tmppass, TegWbb, TegWbb)

                    ' Time_PASSWORD(3) is built in the same way from four values under the
                    ' current-user key abkTaPw. If the key does not exist it stays "". A missing
                    ' value comes back as Nothing, CStr turns that into "", and its length fails
                    ' the four-character test.
                    Time_PASSWORD(3) = ""
                    PASSWORDCHK = Registry.CurrentUser
                    PASSWORDCHK = PASSWORDCHK.OpenSubKey(abkTaPw)
                    If Not PASSWORDCHK Is Nothing Then
                        tmppass = CStr(PASSWORDCHK.GetValue("ProNo01"))
                        If Len(tmppass) = 4 Then Time_PASSWORD(3) = Mid(tmppass, TegWbb, TegWbb)
                        tmppass = CStr(PASSWORDCHK.GetValue("ProNo02"))
                        If Len(tmppass) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(tmppass, TegWbb, TegWbb)
                        tmppass = CStr(PASSWORDCHK.GetValue("ProNo03"))
                        If Len(tmppass) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(tmppass, TegWbb, TegWbb)
                        tmppass = CStr(PASSWORDCHK.GetValue("ProNo04"))
                        If Len(tmppass) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(tmppass, TegWbb, TegWbb)
                    End If

                    ' PTypeChk is set to 1 before the prompt, so the check fails unless
                    ' PasswordCHK10 changes it. That call is the only step between here and the
                    ' close test that can.
                    PTypeChk = 1 '無限ループ回避

                    'パスワード入力
                    If PASSWORD1 <> "" Then
                        PasswordCHK10()
                    End If

            End Select

            ' Every failing path leaves PTypeChk at 1 and closes the form. This method still goes
            ' on to draw the page, because Close does not return early from the current call.
            If PTypeChk = 1 Then Me.Close()
        End If

        ' HokokusyoBango 2 selects the layout with a left-aligned title and city-name and
        ' reception-number cells. Any other value draws a shaded band with a larger centred title.
        If HokokusyoBango = 2 Then
            pn.Width = 0.3
            ' InjiTop is the running y position shared with the rest of the class. InjiWW1 records
            ' the top of the title block so that the outer verticals drawn in the other layout can
            ' span it.
            InjiTop = CSng(PTop)
            InjiWW1 = InjiTop
            g.DrawLine(pn, CSng(PLeft), InjiTop, CSng(PLeft + 180), InjiTop)
            FontSize = 12
            MyFont.Dispose() : MyFont = New Font(InsatuFont, FontSize, FontStyle.Regular)
            W = "□　建物概要調査表 Ｂ　□"
            MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
            ' Text is centred vertically in the 10-unit title row by placing its top at row top +
            ' 5 − height/2. For example, with InjiTop 20 and a text height of 4, Y is 23, so the
            ' text covers 23 to 27 around the row midline at 25.
            MyPoint.X = CSng(PLeft + 5) : MyPoint.Y = InjiTop + 5 - MySize.Height / 2
            g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
            FontSize = 9
            MyFont.Dispose() : MyFont = New Font(InsatuFont, FontSize, FontStyle.Regular)
            W = "市町村名"
            MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
            ' 116.5 is the midpoint of the label cell, whose borders are drawn at 110 and 123, so
            ' subtracting half the measured width centres the label in that cell.
            MyPoint.X = CSng(PLeft + 116.5 - MySize.Width / 2) : MyPoint.Y = InjiTop + 5 - MySize.Height / 2
            g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
            ' Elements 454 and 455 of EhimeSyosiki fill the two value cells. They are left-aligned
            ' 2 units inside their cells at 125 and 160.
            W = CStr(EhimeSyosiki(454))
            MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
            MyPoint.X = CSng(PLeft + 125) : MyPoint.Y = InjiTop + 5 - MySize.Height / 2
            g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
            W = "受付番号"
            MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
            ' 151.5 is the midpoint between the cell borders at 145 and 158, so this label is
            ' centred the same way as the one above.
            MyPoint.X = CSng(PLeft + 151.5 - MySize.Width / 2) : MyPoint.Y = InjiTop + 5 - MySize.Height / 2
            g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
            W = CStr(EhimeSyosiki(455))
            MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
            MyPoint.X = CSng(PLeft + 160) : MyPoint.Y = InjiTop + 5 - MySize.Height / 2
            g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)


            ' The title row is 10 units tall. The five verticals below reach back up by those 10
            ' units to close the label and value cells along the right side of the row.
            InjiTop = InjiTop + 10
            g.DrawLine(pn, CSng(PLeft), InjiTop, CSng(PLeft + 180), InjiTop)
            pn.Width = 0.1
            g.DrawLine(pn, CSng(PLeft + 110), InjiTop - 10, CSng(PLeft + 110), InjiTop)
            g.DrawLine(pn, CSng(PLeft + 123), InjiTop - 10, CSng(PLeft + 123), InjiTop)
            g.DrawLine(pn, CSng(PLeft + 145), InjiTop - 10, CSng(PLeft + 145), InjiTop)
            g.DrawLine(pn, CSng(PLeft + 158), InjiTop - 10, CSng(PLeft + 158), InjiTop)
            g.DrawLine(pn, CSng(PLeft + 180), InjiTop - 10, CSng(PLeft + 180), InjiTop)
        Else
            pn.Width = 0.3
            InjiTop = CSng(PTop)
            InjiWW1 = InjiTop
            ' RGB(208, 208, 208) is a light grey. The band is filled before the rules and text are
            ' drawn so that it does not cover them.
            bs1.Color = ColorTranslator.FromOle(RGB(208, 208, 208))
            ' The band is the full table width of 180 and the same height of 10 as the title row,
            ' starting at the current top.
            Rec(1) = CSng(PLeft) : Rec(2) = InjiTop : Rec(3) = 180 : Rec(4) = 10

            g.FillRectangle(bs1, Rec(1), Rec(2), Rec(3), Rec(4))

            g.DrawLine(pn, CSng(PLeft), InjiTop, CSng(PLeft + 180), InjiTop)
            FontSize = 16
            MyFont.Dispose() : MyFont = New Font(InsatuFont, FontSize, FontStyle.Regular)
            W = "建物概要調査表 Ｂ"
            MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
            ' The title is centred across the table as PLeft + (180 − width)/2. For example, a
            ' measured width of 60 places it at PLeft + 60, leaving 60 units on each side.
            MyPoint.X = CSng(PLeft + (180 - MySize.Width) / 2) : MyPoint.Y = InjiTop + 5 - MySize.Height / 2
            g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
            InjiTop = InjiTop + 10
            g.DrawLine(pn, CSng(PLeft), InjiTop, CSng(PLeft + 180), InjiTop)
            ' These two verticals close the left and right edges of the title band, running from
            ' InjiWW1 down to the band's bottom rule.
            g.DrawLine(pn, CSng(PLeft), InjiWW1, CSng(PLeft), InjiTop)
            g.DrawLine(pn, CSng(PLeft + 180), InjiWW1, CSng(PLeft + 180), InjiTop)
        End If

        FontSize = 9
        MyFont.Dispose() : MyFont = New Font(InsatuFont, FontSize, FontStyle.Regular)
        ' "＊" is measured only to get the height of one 9-point line. W is then replaced with the
        ' note, and the note is centred on InjiTop using that height.
        W = "＊"
        MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        InjiTop = InjiTop + 7
        W = "※目視調査可能部分において記入する"
        MyPoint.X = CSng(PLeft + 10) : MyPoint.Y = InjiTop - MySize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        pn.Width = 0.3
        InjiTop = InjiTop + 3
        ' InjiWW1 is now moved to the top of the survey table. The column verticals and the outer
        ' edges drawn at the end all start from here.
        InjiWW1 = InjiTop
        g.DrawLine(pn, CSng(PLeft), InjiTop, CSng(PLeft + 180), InjiTop)


        ' Gate: printing continues only when PTypeChk holds one of two values, or one of the two
        ' other values together with TaiShindan = 1, or when Siyoban5 is non-empty and this gate's
        ' own PrintkakuninChk4 equals its fixed byte. In every other case the method returns, and
        ' nothing below this point is drawn. The nine later gates test the same PTypeChk
        ' conditions but a different PrintkakuninChk flag and byte each time.
        If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or _
            ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then

        ElseIf Siyoban5 <> "" And PrintkakuninChk4 = &H58 Then

        Else
            Exit Sub
        End If
        ' The header row is 5 units tall. Its text is centred on InjiTop, which is the row top
        ' plus 2.5, and the bottom rule is drawn a further 2.5 below.
        InjiTop = CSng(InjiTop + 2.5)
        W = "部位等"
        MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        ' The header x positions are column midpoints. 18 is the centre of the part column (0 to
        ' 36), 63 the centre of the content column (36 to 90) and 135 the centre of the result
        ' column (90 to 180).
        MyPoint.X = CSng(PLeft + 18 - MySize.Width / 2) : MyPoint.Y = InjiTop - MySize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "調査内容"
        MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(PLeft + 63 - MySize.Width / 2) : MyPoint.Y = InjiTop - MySize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "調査実施・不可"
        MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(PLeft + 135 - MySize.Width / 2) : MyPoint.Y = InjiTop - MySize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        pn.Width = 0.3
        InjiTop = CSng(InjiTop + 2.5)
        ' InjiWW2 marks the top of the first data row. The inner column verticals at 24, 100, 125
        ' and 135 are later drawn down from this height.
        InjiWW2 = InjiTop
        g.DrawLine(pn, CSng(PLeft), InjiTop, CSng(PLeft + 180), InjiTop)
        InjiTop = CSng(InjiTop + 2.5)

        ' The label is drawn one character per line to form vertical text at a pitch of 3.5, from
        ' InjiTop + 10 to + 27.5. Each character is right-aligned to 11.5 by subtracting its own
        ' width, so this column sits just left of x = 12.
        W = "主" : MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(PLeft + 11.5 - MySize.Width) : MyPoint.Y = InjiTop + 10 - MySize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "要" : MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(PLeft + 11.5 - MySize.Width) : MyPoint.Y = CSng(InjiTop + 13.5 - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "な" : MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(PLeft + 11.5 - MySize.Width) : MyPoint.Y = InjiTop + 17 - MySize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "軸" : MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(PLeft + 11.5 - MySize.Width) : MyPoint.Y = CSng(InjiTop + 20.5 - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "組" : MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(PLeft + 11.5 - MySize.Width) : MyPoint.Y = InjiTop + 24 - MySize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "等" : MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(PLeft + 11.5 - MySize.Width) : MyPoint.Y = CSng(InjiTop + 27.5 - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)

        ' The second vertical column is left-aligned at 12.5, just right of x = 12, so the two
        ' columns sit side by side around that point.
        W = "構" : MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(PLeft + 12.5) : MyPoint.Y = InjiTop + 10 - MySize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "造" : MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(PLeft + 12.5) : MyPoint.Y = CSng(InjiTop + 13.5 - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "耐" : MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(PLeft + 12.5) : MyPoint.Y = InjiTop + 17 - MySize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "力" : MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(PLeft + 12.5) : MyPoint.Y = CSng(InjiTop + 20.5 - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "上" : MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(PLeft + 12.5) : MyPoint.Y = InjiTop + 24 - MySize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        ' The next pair of vertical columns is placed around x = 30: this one right-aligned to
        ' 29.5, the following one left-aligned from 30.5.
        W = "損" : MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(PLeft + 29.5 - MySize.Width) : MyPoint.Y = InjiTop + 10 - MySize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "・" : MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(PLeft + 29.5 - MySize.Width) : MyPoint.Y = CSng(InjiTop + 13.5 - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "接" : MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(PLeft + 29.5 - MySize.Width) : MyPoint.Y = InjiTop + 17 - MySize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "合" : MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(PLeft + 29.5 - MySize.Width) : MyPoint.Y = CSng(InjiTop + 20.5 - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "金" : MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(PLeft + 29.5 - MySize.Width) : MyPoint.Y = InjiTop + 24 - MySize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "物" : MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(PLeft + 29.5 - MySize.Width) : MyPoint.Y = CSng(InjiTop + 27.5 - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        ' These six characters are not measured again, so their vertical centring reuses the
        ' height last measured for "物". This works because every character is the same 9-point
        ' font.
        W = "部"
        MyPoint.X = CSng(PLeft + 30.5) : MyPoint.Y = InjiTop + 10 - MySize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "材"
        MyPoint.X = CSng(PLeft + 30.5) : MyPoint.Y = CSng(InjiTop + 13.5 - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "の"
        MyPoint.X = CSng(PLeft + 30.5) : MyPoint.Y = InjiTop + 17 - MySize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "断"
        MyPoint.X = CSng(PLeft + 30.5) : MyPoint.Y = CSng(InjiTop + 20.5 - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "面"
        MyPoint.X = CSng(PLeft + 30.5) : MyPoint.Y = InjiTop + 24 - MySize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "欠"
        MyPoint.X = CSng(PLeft + 30.5) : MyPoint.Y = CSng(InjiTop + 27.5 - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        ' Item wording starts at 37, just inside the content column. The second line sits 3.5
        ' lower, which is the line pitch used for all multi-line text on the form.
        W = "大きな欠き込み、割れの"
        MyPoint.X = CSng(PLeft + 37) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "有無"
        MyPoint.X = CSng(PLeft + 37) : MyPoint.Y = CSng(InjiTop + 3.5 - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        ' An element equal to "True" prints a filled ● with the option number. Any other value,
        ' including empty, prints a hollow ○, so one unset element still yields a readable blank
        ' choice.
        If EhimeSyosiki(320) = "True" Then
            W = "●" & " " & "1"
        Else
            W = "○" & " " & "1"
        End If
        MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        ' Marks are centred at 95, the middle of the 90 to 100 mark column. The option text starts
        ' at 101, just right of that column.
        MyPoint.X = CSng(PLeft + 95 - MySize.Width / 2) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "欠き込み有り"
        MyPoint.X = CSng(PLeft + 101) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        If EhimeSyosiki(323) = "True" Then
            W = "●" & " " & "1"
        Else
            W = "○" & " " & "1"
        End If
        MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        ' The second choice group places its mark centred at 130, the middle of the 125 to 135
        ' column, and its text at 136.
        MyPoint.X = CSng(PLeft + 130 - MySize.Width / 2) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "割れ有り"
        MyPoint.X = CSng(PLeft + 136) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        InjiTop = CSng(InjiTop + 2.5)
        ' Each option row is 5 units tall: InjiTop moves 2.5 to the row's centre line before
        ' drawing and 2.5 more to its bottom rule. This thin rule spans only the result column,
        ' from 90 to 180, so the item cells to its left stay merged.
        g.DrawLine(pn, CSng(PLeft + 90), InjiTop, CSng(PLeft + 180), InjiTop)
        InjiTop = CSng(InjiTop + 2.5)

        If EhimeSyosiki(321) = "True" Then
            W = "●" & " " & "2"
        Else
            W = "○" & " " & "2"
        End If
        MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(PLeft + 95 - MySize.Width / 2) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "欠き込み無し"
        MyPoint.X = CSng(PLeft + 101) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        If EhimeSyosiki(324) = "True" Then
            W = "●" & " " & "2"
        Else
            W = "○" & " " & "2"
        End If
        MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(PLeft + 130 - MySize.Width / 2) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "割れ無し"
        MyPoint.X = CSng(PLeft + 136) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        InjiTop = CSng(InjiTop + 2.5)
        g.DrawLine(pn, CSng(PLeft + 90), InjiTop, CSng(PLeft + 180), InjiTop)

        ' Gate: the same PTypeChk conditions as before, but with PrintkakuninChk7 and its own
        ' byte. If it fails, the form stops after the first two option rows.
        If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or _
            ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then

        ElseIf Siyoban5 <> "" And PrintkakuninChk7 = &H39 Then

        Else
            Exit Sub
        End If

        InjiTop = CSng(InjiTop + 2.5)

        If EhimeSyosiki(322) = "True" Then
            W = "●" & " " & "3"
        Else
            W = "○" & " " & "3"
        End If
        MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(PLeft + 95 - MySize.Width / 2) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "調査不可"
        MyPoint.X = CSng(PLeft + 101) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        If EhimeSyosiki(325) = "True" Then
            W = "●" & " " & "3"
        Else
            W = "○" & " " & "3"
        End If
        MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(PLeft + 130 - MySize.Width / 2) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "調査不可"
        MyPoint.X = CSng(PLeft + 136) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        InjiTop = CSng(InjiTop + 2.5)
        ' This rule starts at 36, so it closes the item cell for the cross-section row without
        ' splitting the vertical labels in the part columns.
        g.DrawLine(pn, CSng(PLeft + 36), InjiTop, CSng(PLeft + 180), InjiTop)

        InjiTop = CSng(InjiTop + 2.5)
        W = "柱頭・柱脚接合部の仕様"
        MyPoint.X = CSng(PLeft + 37) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)


        If EhimeSyosiki(326) = "True" Then
            W = "●" & " " & "1"
        Else
            W = "○" & " " & "1"
        End If
        MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(PLeft + 95 - MySize.Width / 2) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "金物有り"
        MyPoint.X = CSng(PLeft + 101) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        ' The Roman-numeral marks are drawn in the proportional version of the current family: the
        ' proportional gothic face when InsatuFont is the fixed-pitch gothic, otherwise the
        ' proportional Mincho face. The print font is restored straight afterwards.
        If InsatuFont = "ＭＳ ゴシック" Then
            MyFont.Dispose() : MyFont = New Font("ＭＳ Ｐゴシック", FontSize, FontStyle.Regular)
        Else
            MyFont.Dispose() : MyFont = New Font("ＭＳ Ｐ明朝", FontSize, FontStyle.Regular)
        End If

        ' A grade mark Ⅰ to Ⅳ is filled only when "hardware present" (element 326) and that
        ' grade's own element are both "True". A grade flagged while 326 is not set still prints
        ' hollow.
        If EhimeSyosiki(326) = "True" And EhimeSyosiki(329) = "True" Then
            W = "●" & " " & "Ⅰ"
        Else
            W = "○" & " " & "Ⅰ"
        End If
        MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(PLeft + 130 - MySize.Width / 2) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        ' The font goes back to InsatuFont for the description, but MySize still holds the height
        ' measured in the proportional font, and that height is used to centre the text lines that
        ' follow.
        MyFont.Dispose() : MyFont = New Font(InsatuFont, FontSize, FontStyle.Regular)

        W = "H12建告第1460号に適合す"
        MyPoint.X = CSng(PLeft + 136) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "る仕様"
        MyPoint.X = CSng(PLeft + 136) : MyPoint.Y = CSng(InjiTop + 3.5 - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        ' A two-line grade cell adds 6 units from its centre line (2.5 above, a 3.5 second line,
        ' then margin). A three-line cell below adds 9.5 to fit one more line at 3.5.
        InjiTop = InjiTop + 6
        g.DrawLine(pn, CSng(PLeft + 125), InjiTop, CSng(PLeft + 180), InjiTop)
        InjiTop = CSng(InjiTop + 2.5)

        If InsatuFont = "ＭＳ ゴシック" Then
            MyFont.Dispose() : MyFont = New Font("ＭＳ Ｐゴシック", FontSize, FontStyle.Regular)
        Else
            MyFont.Dispose() : MyFont = New Font("ＭＳ Ｐ明朝", FontSize, FontStyle.Regular)
        End If

        If EhimeSyosiki(326) = "True" And EhimeSyosiki(330) = "True" Then
            W = "●" & " " & "Ⅱ"
        Else
            W = "○" & " " & "Ⅱ"
        End If
        MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(PLeft + 130 - MySize.Width / 2) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)

        MyFont.Dispose() : MyFont = New Font(InsatuFont, FontSize, FontStyle.Regular)
        W = "羽子板ﾎﾞﾙﾄ、山形ﾌﾟﾚｰﾄ"
        MyPoint.X = CSng(PLeft + 136) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "VP、かど金物CP-T、CP-L、"
        MyPoint.X = CSng(PLeft + 136) : MyPoint.Y = CSng(InjiTop + 3.5 - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "込み栓"
        MyPoint.X = CSng(PLeft + 136) : MyPoint.Y = CSng(InjiTop + 7 - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        InjiTop = InjiTop + 9.5
        g.DrawLine(pn, CSng(PLeft + 125), InjiTop, CSng(PLeft + 180), InjiTop)

        ' Gate with PrintkakuninChk8: if it fails, the form ends after grade Ⅱ, leaving grades Ⅲ
        ' and Ⅳ and all later sections off the page.
        If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or _
            ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then

        ElseIf Siyoban5 <> "" And PrintkakuninChk8 = &H13 Then

        Else
            Exit Sub
        End If

        InjiTop = CSng(InjiTop + 2.5)

        If InsatuFont = "ＭＳ ゴシック" Then
            MyFont.Dispose() : MyFont = New Font("ＭＳ Ｐゴシック", FontSize, FontStyle.Regular)
        Else
            MyFont.Dispose() : MyFont = New Font("ＭＳ Ｐ明朝", FontSize, FontStyle.Regular)
        End If

        If EhimeSyosiki(326) = "True" And EhimeSyosiki(331) = "True" Then
            W = "●" & " " & "Ⅲ"
        Else
            W = "○" & " " & "Ⅲ"
        End If
        MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(PLeft + 130 - MySize.Width / 2) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)

        MyFont.Dispose() : MyFont = New Font(InsatuFont, FontSize, FontStyle.Regular)
        W = "ほぞ差し、釘打ち、かすが"
        MyPoint.X = CSng(PLeft + 136) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "い等（構面の両端が通し柱"
        MyPoint.X = CSng(PLeft + 136) : MyPoint.Y = CSng(InjiTop + 3.5 - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "の場合）"
        MyPoint.X = CSng(PLeft + 136) : MyPoint.Y = CSng(InjiTop + 7 - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        InjiTop = InjiTop + 9.5
        g.DrawLine(pn, CSng(PLeft + 125), InjiTop, CSng(PLeft + 180), InjiTop)

        InjiTop = CSng(InjiTop + 2.5)

        If InsatuFont = "ＭＳ ゴシック" Then
            MyFont.Dispose() : MyFont = New Font("ＭＳ Ｐゴシック", FontSize, FontStyle.Regular)
        Else
            MyFont.Dispose() : MyFont = New Font("ＭＳ Ｐ明朝", FontSize, FontStyle.Regular)
        End If

        If EhimeSyosiki(326) = "True" And EhimeSyosiki(332) = "True" Then
            W = "●" & " " & "Ⅳ"
        Else
            W = "○" & " " & "Ⅳ"
        End If
        MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(PLeft + 130 - MySize.Width / 2) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)

        MyFont.Dispose() : MyFont = New Font(InsatuFont, FontSize, FontStyle.Regular)
        W = "ほぞ差し、釘打ち、かすが"
        MyPoint.X = CSng(PLeft + 136) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "い等"
        MyPoint.X = CSng(PLeft + 136) : MyPoint.Y = CSng(InjiTop + 3.5 - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        InjiTop = InjiTop + 6
        g.DrawLine(pn, CSng(PLeft + 90), InjiTop, CSng(PLeft + 180), InjiTop)
        ' The verticals at 125 and 135 run from InjiWW2 down to the bottom of the grade block,
        ' separating the grade marks from their descriptions.
        g.DrawLine(pn, CSng(PLeft + 125), InjiWW2, CSng(PLeft + 125), InjiTop)
        g.DrawLine(pn, CSng(PLeft + 135), InjiWW2, CSng(PLeft + 135), InjiTop)

        InjiTop = CSng(InjiTop + 2.5)

        If EhimeSyosiki(327) = "True" Then
            W = "●" & " " & "2"
        Else
            W = "○" & " " & "2"
        End If
        MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(PLeft + 95 - MySize.Width / 2) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "金物無し"
        MyPoint.X = CSng(PLeft + 101) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        InjiTop = CSng(InjiTop + 2.5)
        g.DrawLine(pn, CSng(PLeft + 90), InjiTop, CSng(PLeft + 180), InjiTop)
        InjiTop = CSng(InjiTop + 2.5)

        If EhimeSyosiki(328) = "True" Then
            W = "●" & " " & "3"
        Else
            W = "○" & " " & "3"
        End If
        MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(PLeft + 95 - MySize.Width / 2) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "調査不可"
        MyPoint.X = CSng(PLeft + 101) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        InjiTop = CSng(InjiTop + 2.5)

        ' InjiWW3 marks the boundary below the column-joint block. The 125 vertical of the atrium
        ' section is later drawn up from this height.
        InjiWW3 = InjiTop
        ' The full-width divider between sections is heavy. The width then goes back to 0.1 so
        ' that the following inner rules stay thin.
        pn.Width = 0.3
        g.DrawLine(pn, CSng(PLeft), InjiTop, CSng(PLeft + 180), InjiTop)
        pn.Width = 0.1
        ' Gate with PrintkakuninChk9: if it fails, the form ends at the bottom of the column-joint
        ' block.
        If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or _
            ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then

        ElseIf Siyoban5 <> "" And PrintkakuninChk9 = &H2A Then

        Else
            Exit Sub
        End If

        InjiTop = CSng(InjiTop + 2.5)

        W = "床下部分"
        MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(PLeft + 12 - MySize.Width / 2) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "足固め、根がらみ等で固め"
        MyPoint.X = CSng(PLeft + 37) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)

        W = "られているか"
        MyPoint.X = CSng(PLeft + 37) : MyPoint.Y = CSng(InjiTop + 3.5 - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)

        ' These characters are centred on x = 30, the middle of the 24 to 36 sub-column, and form
        ' a vertical label below the item text.
        W = "接" : MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(PLeft + 30 - MySize.Width / 2) : MyPoint.Y = CSng(InjiTop + 10 - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "合" : MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(PLeft + 30 - MySize.Width / 2) : MyPoint.Y = CSng(InjiTop + 13.5 - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "方" : MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(PLeft + 30 - MySize.Width / 2) : MyPoint.Y = CSng(InjiTop + 17 - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "法" : MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(PLeft + 30 - MySize.Width / 2) : MyPoint.Y = CSng(InjiTop + 20.5 - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)

        If EhimeSyosiki(333) = "True" Then
            W = "●" & " " & "1"
        Else
            W = "○" & " " & "1"
        End If
        MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(PLeft + 95 - MySize.Width / 2) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "足固め有り"
        MyPoint.X = CSng(PLeft + 101) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)

        ' The note starts at 126, inside the right half of the result column, and is written over
        ' two lines at the usual 3.5 pitch.
        W = "布基礎、土台のない形式の"
        MyPoint.X = CSng(PLeft + 126) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "場合に調査"
        MyPoint.X = CSng(PLeft + 126) : MyPoint.Y = CSng(InjiTop + 3.5 - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)

        InjiTop = CSng(InjiTop + 2.5)

        ' This divider stops at 125, so the note cell on the right spans all three option rows
        ' without being split.
        g.DrawLine(pn, CSng(PLeft + 90), InjiTop, CSng(PLeft + 125), InjiTop)
        InjiTop = CSng(InjiTop + 2.5)


        If EhimeSyosiki(334) = "True" Then
            W = "●" & " " & "2"
        Else
            W = "○" & " " & "2"
        End If
        MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(PLeft + 95 - MySize.Width / 2) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "足固め無し"
        MyPoint.X = CSng(PLeft + 101) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)

        InjiTop = CSng(InjiTop + 2.5)
        g.DrawLine(pn, CSng(PLeft + 90), InjiTop, CSng(PLeft + 125), InjiTop)
        InjiTop = CSng(InjiTop + 2.5)

        If EhimeSyosiki(335) = "True" Then
            W = "●" & " " & "3"
        Else
            W = "○" & " " & "3"
        End If
        MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(PLeft + 95 - MySize.Width / 2) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "調査不可"
        MyPoint.X = CSng(PLeft + 101) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)

        InjiTop = CSng(InjiTop + 2.5)

        ' The gap between 24 and 36 leaves the vertical label cell open across this boundary and
        ' the next section.
        g.DrawLine(pn, CSng(PLeft), InjiTop, CSng(PLeft + 24), InjiTop)
        g.DrawLine(pn, CSng(PLeft + 36), InjiTop, CSng(PLeft + 180), InjiTop)

        ' Gate with PrintkakuninChk1: if it fails, the form ends after the under-floor section.
        If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or _
            ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then

        ElseIf Siyoban5 <> "" And PrintkakuninChk1 = &H62 Then

        Else
            Exit Sub
        End If
        InjiTop = CSng(InjiTop + 2.5)

        W = "筋かい端部"
        MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(PLeft + 12 - MySize.Width / 2) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "筋かい端部の金物の有無"
        MyPoint.X = CSng(PLeft + 37) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        If EhimeSyosiki(336) = "True" Then
            W = "●" & " " & "1"
        Else
            W = "○" & " " & "1"
        End If
        MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(PLeft + 95 - MySize.Width / 2) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "金物有り"
        MyPoint.X = CSng(PLeft + 101) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)

        W = "※H12建告第1460号に適合する仕様"
        MyPoint.X = CSng(PLeft + 126) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "の金物のある場合は「金物有り」に"
        MyPoint.X = CSng(PLeft + 126) : MyPoint.Y = CSng(InjiTop + 3.5 - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "チェック"
        MyPoint.X = CSng(PLeft + 126) : MyPoint.Y = CSng(InjiTop + 7 - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)


        InjiTop = InjiTop + 2.5
        g.DrawLine(pn, CSng(PLeft + 90), InjiTop, CSng(PLeft + 125), InjiTop)
        InjiTop = CSng(InjiTop + 2.5)

        If EhimeSyosiki(337) = "True" Then
            W = "●" & " " & "2"
        Else
            W = "○" & " " & "2"
        End If
        MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(PLeft + 95 - MySize.Width / 2) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "金物無し"
        MyPoint.X = CSng(PLeft + 101) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)

        InjiTop = InjiTop + 2.5
        g.DrawLine(pn, CSng(PLeft + 90), InjiTop, CSng(PLeft + 125), InjiTop)
        InjiTop = CSng(InjiTop + 2.5)

        If EhimeSyosiki(338) = "True" Then
            W = "●" & " " & "3"
        Else
            W = "○" & " " & "3"
        End If
        MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(PLeft + 95 - MySize.Width / 2) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "調査不可"
        MyPoint.X = CSng(PLeft + 101) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)

        InjiTop = CSng(InjiTop + 2.5)
        ' InjiWW4 marks the top of the horizontal-rigidity block. The vertical at x = 12, which
        ' separates its two label columns, starts here.
        InjiWW4 = InjiTop
        g.DrawLine(pn, CSng(PLeft), InjiTop, CSng(PLeft + 24), InjiTop)
        g.DrawLine(pn, CSng(PLeft + 36), InjiTop, CSng(PLeft + 180), InjiTop)

        InjiTop = CSng(InjiTop + 2.5)

        ' The section label is drawn vertically, one character per line at a pitch of 3.5, centred
        ' on x = 6 (the middle of the 0 to 12 column).
        W = "水" : MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(PLeft + 6 - MySize.Width / 2) : MyPoint.Y = InjiTop + 5 - MySize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "平" : MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(PLeft + 6 - MySize.Width / 2) : MyPoint.Y = CSng(InjiTop + 8.5 - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "剛" : MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(PLeft + 6 - MySize.Width / 2) : MyPoint.Y = InjiTop + 12 - MySize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "性" : MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(PLeft + 6 - MySize.Width / 2) : MyPoint.Y = CSng(InjiTop + 15.5 - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "の" : MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(PLeft + 6 - MySize.Width / 2) : MyPoint.Y = InjiTop + 19 - MySize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "確" : MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(PLeft + 6 - MySize.Width / 2) : MyPoint.Y = CSng(InjiTop + 22.5 - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "保" : MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(PLeft + 6 - MySize.Width / 2) : MyPoint.Y = InjiTop + 26 - MySize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)

        ' The sub-label column is centred on x = 18, the middle of the 12 to 24 column, beside the
        ' main vertical label.
        W = "床" : MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(PLeft + 18 - MySize.Width / 2) : MyPoint.Y = InjiTop + 5 - MySize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "面" : MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(PLeft + 18 - MySize.Width / 2) : MyPoint.Y = CSng(InjiTop + 8.5 - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "・" : MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(PLeft + 18 - MySize.Width / 2) : MyPoint.Y = CSng(InjiTop + 12 - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "小" : MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(PLeft + 18 - MySize.Width / 2) : MyPoint.Y = CSng(InjiTop + 15.5 - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "屋" : MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(PLeft + 18 - MySize.Width / 2) : MyPoint.Y = InjiTop + 19 - MySize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "面" : MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(PLeft + 18 - MySize.Width / 2) : MyPoint.Y = CSng(InjiTop + 22.5 - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)

        W = "床仕様区分"
        MyPoint.X = CSng(PLeft + 37) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "（火打ちの有無、床板は合）"
        MyPoint.X = CSng(PLeft + 37) : MyPoint.Y = CSng(InjiTop + 3.5 - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "板か、金物は充分使用され"
        MyPoint.X = CSng(PLeft + 37) : MyPoint.Y = CSng(InjiTop + 7 - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "ているか）"
        MyPoint.X = CSng(PLeft + 37) : MyPoint.Y = CSng(InjiTop + 10.5 - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)

        If EhimeSyosiki(339) = "True" Then
            W = "●" & " " & "1"
        Else
            W = "○" & " " & "1"
        End If
        MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        ' This mark and its text sit 2.5 lower than the sub-marks on the right, so they are
        ' centred across the two 5-unit sub-rows (hardware present and absent) that they cover.
        MyPoint.X = CSng(PLeft + 95 - MySize.Width / 2) : MyPoint.Y = CSng(InjiTop + 2.5 - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "火打ち有り"
        MyPoint.X = CSng(PLeft + 101) : MyPoint.Y = CSng(InjiTop + 2.5 - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)

        ' Hardware marks are filled only when "firestops present" (element 339) and the hardware
        ' element are both "True". This mirrors the parent-and-child rule used for the grades.
        If EhimeSyosiki(339) = "True" And EhimeSyosiki(342) = "True" Then
            W = "●" & " " & "1"
        Else
            W = "○" & " " & "1"
        End If
        MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(PLeft + 130 - MySize.Width / 2) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "金物有り"
        MyPoint.X = CSng(PLeft + 136) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        InjiTop = InjiTop + 2.5
        g.DrawLine(pn, CSng(PLeft + 125), InjiTop, CSng(PLeft + 180), InjiTop)

        ' Gate with PrintkakuninChk0: if it fails, the form ends after the first hardware sub-row.
        If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or _
            ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then

        ElseIf Siyoban5 <> "" And PrintkakuninChk0 = &H40 Then

        Else
            Exit Sub
        End If

        InjiTop = CSng(InjiTop + 2.5)

        If EhimeSyosiki(339) = "True" And EhimeSyosiki(343) = "True" Then
            W = "●" & " " & "2"
        Else
            W = "○" & " " & "2"
        End If
        MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(PLeft + 130 - MySize.Width / 2) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "金物無し"
        MyPoint.X = CSng(PLeft + 136) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)

        InjiTop = InjiTop + 2.5
        g.DrawLine(pn, CSng(PLeft + 90), InjiTop, CSng(PLeft + 180), InjiTop)
        ' The short vertical at 135 covers the two 5-unit sub-rows (10 units) of the hardware
        ' choice and does not extend into other rows.
        g.DrawLine(pn, CSng(PLeft + 135), CSng(InjiTop - 10), CSng(PLeft + 135), InjiTop)
        InjiTop = CSng(InjiTop + 2.5)

        If EhimeSyosiki(340) = "True" Then
            W = "●" & " " & "2"
        Else
            W = "○" & " " & "2"
        End If
        MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(PLeft + 95 - MySize.Width / 2) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "火打ち無し"
        MyPoint.X = CSng(PLeft + 101) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)

        InjiTop = InjiTop + 2.5
        g.DrawLine(pn, CSng(PLeft + 90), InjiTop, CSng(PLeft + 125), InjiTop)
        InjiTop = CSng(InjiTop + 2.5)

        If EhimeSyosiki(341) = "True" Then
            W = "●" & " " & "3"
        Else
            W = "○" & " " & "3"
        End If
        MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(PLeft + 95 - MySize.Width / 2) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "調査不可"
        MyPoint.X = CSng(PLeft + 101) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)

        InjiTop = InjiTop + 2.5
        g.DrawLine(pn, CSng(PLeft + 90), InjiTop, CSng(PLeft + 180), InjiTop)

        ' Gate with PrintkakuninChk3: if it fails, the form ends before the plywood rows.
        If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or _
            ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then

        ElseIf Siyoban5 <> "" And PrintkakuninChk3 = &H2F Then

        Else
            Exit Sub
        End If

        InjiTop = CSng(InjiTop + 2.5)

        If EhimeSyosiki(344) = "True" Then
            W = "●" & " " & "1"
        Else
            W = "○" & " " & "1"
        End If
        MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(PLeft + 95 - MySize.Width / 2) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "合板有り"
        MyPoint.X = CSng(PLeft + 101) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        InjiTop = CSng(InjiTop + 2.5)
        g.DrawLine(pn, CSng(PLeft + 90), InjiTop, CSng(PLeft + 125), InjiTop)

        InjiTop = CSng(InjiTop + 2.5)

        If EhimeSyosiki(345) = "True" Then
            W = "●" & " " & "2"
        Else
            W = "○" & " " & "2"
        End If
        MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(PLeft + 95 - MySize.Width / 2) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "合板無し"
        MyPoint.X = CSng(PLeft + 101) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        InjiTop = CSng(InjiTop + 2.5)
        g.DrawLine(pn, CSng(PLeft + 90), InjiTop, CSng(PLeft + 125), InjiTop)

        InjiTop = CSng(InjiTop + 2.5)

        If EhimeSyosiki(346) = "True" Then
            W = "●" & " " & "3"
        Else
            W = "○" & " " & "3"
        End If
        MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(PLeft + 95 - MySize.Width / 2) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "調査不可"
        MyPoint.X = CSng(PLeft + 101) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)

        InjiTop = CSng(InjiTop + 2.5)

        ' This rule starts at 12, not 0, so the outer vertical label column stays unbroken while
        ' the 12 to 24 sub-label cell is closed.
        g.DrawLine(pn, CSng(PLeft + 12), InjiTop, CSng(PLeft + 24), InjiTop)
        g.DrawLine(pn, CSng(PLeft + 36), InjiTop, CSng(PLeft + 180), InjiTop)

        ' Gate with PrintkakuninChk5: if it fails, the form ends before the atrium section.
        If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or _
            ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then

        ElseIf Siyoban5 <> "" And PrintkakuninChk5 = &HC Then

        Else
            Exit Sub
        End If

        InjiTop = CSng(InjiTop + 2.5)

        W = "け"
        MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        ' The sub-label is split across two vertical columns around x = 18. This column is
        ' right-aligned to 17.5, and the next one is left-aligned from 18.5.
        MyPoint.X = CSng(PLeft + 17.5 - MySize.Width) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "部"
        MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(PLeft + 17.5 - MySize.Width) : MyPoint.Y = CSng(InjiTop + 3.5 - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "分"
        MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(PLeft + 17.5 - MySize.Width) : MyPoint.Y = CSng(InjiTop + 7 - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)

        W = "吹"
        MyPoint.X = CSng(PLeft + 18.5) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "き"
        MyPoint.X = CSng(PLeft + 18.5) : MyPoint.Y = CSng(InjiTop + 3.5 - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "抜"
        MyPoint.X = CSng(PLeft + 18.5) : MyPoint.Y = CSng(InjiTop + 7 - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)


        W = "吹き抜け面積、吹き抜け"
        MyPoint.X = CSng(PLeft + 37) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "部分の対策、補強の有無"
        MyPoint.X = CSng(PLeft + 37) : MyPoint.Y = CSng(InjiTop + 3.5 - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)

        If EhimeSyosiki(347) = "True" Then
            W = "●" & " " & "1"
        Else
            W = "○" & " " & "1"
        End If
        MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(PLeft + 95 - MySize.Width / 2) : MyPoint.Y = CSng(InjiTop + 2.5 - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "吹き抜け有り"
        MyPoint.X = CSng(PLeft + 101) : MyPoint.Y = CSng(InjiTop + 2.5 - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "縦"
        MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(PLeft + 130 - MySize.Width / 2) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        ' Val returns 0 for empty or non-numeric text, so the dimension is printed only when it is
        ' positive; otherwise the cell shows just the unit. The value is right-aligned to 148, and
        ' the unit is drawn at 150.
        If Val(EhimeSyosiki(40)) > 0 Then
            ' The "0.000" format always shows three decimals. For example, "3.5" is printed as
            ' 3.500 and "12" as 12.000.
            W = Format(Val(EhimeSyosiki(40)), "0.000")
            MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
            MyPoint.X = CSng(PLeft + 148 - MySize.Width) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
            g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        End If
        W = "m"
        MyPoint.X = CSng(PLeft + 150) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        InjiTop = CSng(InjiTop + 2.5)
        g.DrawLine(pn, CSng(PLeft + 125), InjiTop, CSng(PLeft + 180), InjiTop)

        ' Gate with PrintkakuninChk2: if it fails, the form shows the vertical dimension but not
        ' the horizontal one.
        If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or _
            ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then

        ElseIf Siyoban5 <> "" And PrintkakuninChk2 = &H23 Then

        Else
            Exit Sub
        End If

        InjiTop = CSng(InjiTop + 2.5)

        W = "横"
        MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(PLeft + 130 - MySize.Width / 2) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        If Val(EhimeSyosiki(41)) > 0 Then
            W = Format(Val(EhimeSyosiki(41)), "0.000")
            MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
            MyPoint.X = CSng(PLeft + 148 - MySize.Width) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
            g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        End If
        W = "m"
        MyPoint.X = CSng(PLeft + 150) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        InjiTop = CSng(InjiTop + 2.5)
        g.DrawLine(pn, CSng(PLeft + 90), InjiTop, CSng(PLeft + 180), InjiTop)

        ' This vertical at 125 runs from InjiWW3, so it spans the under-floor, brace-end, floor
        ' and atrium sections. The following vertical at 135 covers only the last two 5-unit
        ' dimension rows.
        g.DrawLine(pn, CSng(PLeft + 125), InjiWW3, CSng(PLeft + 125), InjiTop)
        g.DrawLine(pn, CSng(PLeft + 135), CSng(InjiTop - 10), CSng(PLeft + 135), InjiTop)
        InjiTop = CSng(InjiTop + 2.5)

        If EhimeSyosiki(348) = "True" Then
            W = "●" & " " & "2"
        Else
            W = "○" & " " & "2"
        End If
        MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(PLeft + 95 - MySize.Width / 2) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "吹き抜け無し"
        MyPoint.X = CSng(PLeft + 101) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        InjiTop = InjiTop + 2.5
        pn.Width = 0.3
        g.DrawLine(pn, CSng(PLeft), InjiTop, CSng(PLeft + 180), InjiTop)
        pn.Width = 0.1
        ' These lines close the label columns. x = 12 runs from InjiWW4 through the rigidity
        ' block, and x = 24 runs from InjiWW2 through every section drawn so far.
        g.DrawLine(pn, CSng(PLeft + 12), InjiWW4, CSng(PLeft + 12), InjiTop)
        g.DrawLine(pn, CSng(PLeft + 24), InjiWW2, CSng(PLeft + 24), InjiTop)

        ' Gate with PrintkakuninChk6: this is the last gate, and the block-wall, retaining-wall
        ' and remarks sections below it are drawn without further checks.
        If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or _
            ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then

        ElseIf Siyoban5 <> "" And PrintkakuninChk6 = &H3F Then

        Else
            Exit Sub
        End If

        InjiTop = CSng(InjiTop + 2.5)

        W = "下屋、増築部"
        MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(PLeft + 18 - MySize.Width / 2) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "母屋との接合部分で金物が"
        MyPoint.X = CSng(PLeft + 37) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "充分使用されているか"
        MyPoint.X = CSng(PLeft + 37) : MyPoint.Y = CSng(InjiTop + 3.5 - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)

        If EhimeSyosiki(349) = "True" Then
            W = "●" & " " & "1"
        Else
            W = "○" & " " & "1"
        End If
        MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(PLeft + 95 - MySize.Width / 2) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "金物有り"
        MyPoint.X = CSng(PLeft + 101) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        InjiTop = InjiTop + 2.5
        g.DrawLine(pn, CSng(PLeft + 90), InjiTop, CSng(PLeft + 125), InjiTop)
        InjiTop = CSng(InjiTop + 2.5)

        If EhimeSyosiki(350) = "True" Then
            W = "●" & " " & "2"
        Else
            W = "○" & " " & "2"
        End If
        MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(PLeft + 95 - MySize.Width / 2) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "金物無し"
        MyPoint.X = CSng(PLeft + 101) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        InjiTop = InjiTop + 2.5
        g.DrawLine(pn, CSng(PLeft + 90), InjiTop, CSng(PLeft + 125), InjiTop)
        InjiTop = CSng(InjiTop + 2.5)

        If EhimeSyosiki(351) = "True" Then
            W = "●" & " " & "3"
        Else
            W = "○" & " " & "3"
        End If
        MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(PLeft + 95 - MySize.Width / 2) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "調査不可"
        MyPoint.X = CSng(PLeft + 101) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        InjiTop = InjiTop + 2.5

        pn.Width = 0.3
        g.DrawLine(pn, CSng(PLeft), InjiTop, CSng(PLeft + 180), InjiTop)
        pn.Width = 0.1

        ' 15 units equals three 5-unit option rows, so this vertical separates the marks from the
        ' empty right-hand cells only within the extension section.
        g.DrawLine(pn, CSng(PLeft + 125), CSng(InjiTop - 15), CSng(PLeft + 125), InjiTop)

        InjiTop = CSng(InjiTop + 2.5)

        W = "ブロック塀"
        MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(PLeft + 18 - MySize.Width / 2) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "1.2mを超えるブロック塀の"
        MyPoint.X = CSng(PLeft + 37) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "有無"
        MyPoint.X = CSng(PLeft + 37) : MyPoint.Y = CSng(InjiTop + 3.5 - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)

        If EhimeSyosiki(352) = "True" Then
            W = "●" & " " & "1"
        Else
            W = "○" & " " & "1"
        End If
        MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(PLeft + 95 - MySize.Width / 2) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "1.2mを超えるブロック塀無し"
        MyPoint.X = CSng(PLeft + 101) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        InjiTop = InjiTop + 2.5
        g.DrawLine(pn, CSng(PLeft + 90), InjiTop, CSng(PLeft + 180), InjiTop)
        InjiTop = CSng(InjiTop + 2.5)

        If EhimeSyosiki(353) = "True" Then
            W = "●" & " " & "2"
        Else
            W = "○" & " " & "2"
        End If
        MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(PLeft + 95 - MySize.Width / 2) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "1.2mを超えるブロック塀に控え壁有り"
        MyPoint.X = CSng(PLeft + 101) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        InjiTop = InjiTop + 2.5
        g.DrawLine(pn, CSng(PLeft + 90), InjiTop, CSng(PLeft + 180), InjiTop)
        InjiTop = CSng(InjiTop + 2.5)

        If EhimeSyosiki(354) = "True" Then
            W = "●" & " " & "3"
        Else
            W = "○" & " " & "3"
        End If
        MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(PLeft + 95 - MySize.Width / 2) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "1.2mを超えるブロック塀に控え壁無し"
        MyPoint.X = CSng(PLeft + 101) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        InjiTop = InjiTop + 2.5
        pn.Width = 0.3
        g.DrawLine(pn, CSng(PLeft), InjiTop, CSng(PLeft + 180), InjiTop)
        pn.Width = 0.1

        InjiTop = CSng(InjiTop + 2.5)

        W = "擁壁・がけの状況"
        MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(PLeft + 18 - MySize.Width / 2) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)

        W = "傾斜、亀裂、ハラミの有無"
        MyPoint.X = CSng(PLeft + 37) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)

        ' These elements use "1" rather than "True" and print a square ■ or □. Any value other
        ' than "1", including "True", prints the empty square.
        If EhimeSyosiki(120) = "1" Then
            W = "■"
        Else
            W = "□"
        End If
        MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(PLeft + 95 - MySize.Width / 2) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "擁壁無し又は支障無し"
        MyPoint.X = CSng(PLeft + 101) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        If EhimeSyosiki(124) = "1" Then
            W = "■"
        Else
            W = "□"
        End If
        MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        ' The cliff choices form a second group centred at 140 (the middle of 135 to 145), with
        ' their text at 146.
        MyPoint.X = CSng(PLeft + 140 - MySize.Width / 2) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "がけ無し又は支障無し"
        MyPoint.X = CSng(PLeft + 146) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        InjiTop = InjiTop + 2.5
        g.DrawLine(pn, CSng(PLeft + 90), InjiTop, CSng(PLeft + 180), InjiTop)
        InjiTop = CSng(InjiTop + 2.5)

        If EhimeSyosiki(121) = "1" Then
            W = "■"
        Else
            W = "□"
        End If
        MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(PLeft + 95 - MySize.Width / 2) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "擁壁傾斜有り"
        MyPoint.X = CSng(PLeft + 101) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)

        If EhimeSyosiki(125) = "1" Then
            W = "■"
        Else
            W = "□"
        End If
        MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(PLeft + 140 - MySize.Width / 2) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "がけ壁傾斜有り"
        MyPoint.X = CSng(PLeft + 146) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)

        InjiTop = CSng(InjiTop + 2.5)
        g.DrawLine(pn, CSng(PLeft + 90), InjiTop, CSng(PLeft + 180), InjiTop)
        InjiTop = CSng(InjiTop + 2.5)

        If EhimeSyosiki(122) = "1" Then
            W = "■"
        Else
            W = "□"
        End If
        MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(PLeft + 95 - MySize.Width / 2) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "擁壁亀裂有り"
        MyPoint.X = CSng(PLeft + 101) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        If EhimeSyosiki(126) = "1" Then
            W = "■"
        Else
            W = "□"
        End If
        MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(PLeft + 140 - MySize.Width / 2) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "がけ壁亀裂有り"
        MyPoint.X = CSng(PLeft + 146) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        InjiTop = CSng(InjiTop + 2.5)
        g.DrawLine(pn, CSng(PLeft + 90), InjiTop, CSng(PLeft + 180), InjiTop)
        InjiTop = CSng(InjiTop + 2.5)

        If EhimeSyosiki(123) = "1" Then
            W = "■"
        Else
            W = "□"
        End If
        MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(PLeft + 95 - MySize.Width / 2) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "擁壁ハラミ有り"
        MyPoint.X = CSng(PLeft + 101) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)

        If EhimeSyosiki(127) = "1" Then
            W = "■"
        Else
            W = "□"
        End If
        MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(PLeft + 140 - MySize.Width / 2) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        W = "がけ壁ハラミ有り"
        MyPoint.X = CSng(PLeft + 146) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        InjiTop = CSng(InjiTop + 2.5)
        pn.Width = 0.3
        g.DrawLine(pn, CSng(PLeft), InjiTop, CSng(PLeft + 180), InjiTop)
        pn.Width = 0.1
        ' The final verticals: 90 runs from the table top InjiWW1, 100 from the first data row
        ' InjiWW2, and 135 and 145 span only the last 20 units, the four 5-unit retaining-wall
        ' rows.
        g.DrawLine(pn, CSng(PLeft + 90), InjiWW1, CSng(PLeft + 90), InjiTop)
        g.DrawLine(pn, CSng(PLeft + 100), InjiWW2, CSng(PLeft + 100), InjiTop)
        g.DrawLine(pn, CSng(PLeft + 135), CSng(InjiTop - 20), CSng(PLeft + 135), InjiTop)
        g.DrawLine(pn, CSng(PLeft + 145), CSng(InjiTop - 20), CSng(PLeft + 145), InjiTop)

        InjiTop = CSng(InjiTop + 2.5)

        W = "備　　考"
        MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(PLeft + 18 - MySize.Width / 2) : MyPoint.Y = CSng(InjiTop - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        ' The remarks text is passed through W, with text_moji set to 84, before TextHenkan is
        ' called. The loop then reads SyokenPrint and SyokenPrintCount.
        W = CStr(EhimeSyosiki(42))
        text_moji = 84 : TextHenkan()
        ' SyokenPrintCount is capped at 3 because the remarks cell holds three lines at a pitch of
        ' 3.5. Any extra lines are dropped. A count of 0 or less leaves the cell blank.
        If SyokenPrintCount > 3 Then SyokenPrintCount = 3

        For cnt = 1 To SyokenPrintCount
            MyPoint.X = CSng(PLeft + 37) : MyPoint.Y = CSng(InjiTop + 3.5 * (cnt - 1) - MySize.Height / 2)
            g.DrawString(SyokenPrint(cnt - 1), MyFont, Brushes.Black, MyPoint.X, MyPoint.Y)
        Next

        ' The remarks cell runs from 2.5 above the first line's centre to 9.5 below it, 12 units
        ' in all, which fits three lines with a small margin.
        InjiTop = InjiTop + 9.5
        pn.Width = 0.3
        g.DrawLine(pn, CSng(PLeft), InjiTop, CSng(PLeft + 180), InjiTop)
        ' The heavy outer verticals run from InjiWW1 to the final bottom rule, so they are drawn
        ' only when every section has been printed.
        g.DrawLine(pn, CSng(PLeft), InjiWW1, CSng(PLeft), InjiTop)
        g.DrawLine(pn, CSng(PLeft + 180), InjiWW1, CSng(PLeft + 180), InjiTop)
        pn.Width = 0.1

        g.DrawLine(pn, CSng(PLeft + 36), InjiWW1, CSng(PLeft + 36), InjiTop)

        ' The jump skips the error drawing so that a normal completion goes straight to the
        ' resource release.
        GoTo Prn_End

' On any error the content already drawn stays, and a 72-point bold silver "Print Error" is drawn
' over it. It is centred horizontally on x = 105, independent of PLeft, and vertically on PTop +
' 140.
Prn_Err1:
        FontSize = 72
        MyFont.Dispose() : MyFont = New Font("ＭＳ ゴシック", FontSize, FontStyle.Bold)
        W = "Print Error"
        MySize = g.MeasureString(W, MyFont, 5000, sf) 'PSET
        MyPoint.X = CSng(105 - MySize.Width / 2) : MyPoint.Y = CSng(PTop + 140 - MySize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Silver, MyPoint.X, MyPoint.Y)

' The font, pen, brush and StringFormat are all released here, after both the normal path and the
' error path.
Prn_End:
        MyFont.Dispose() : pn.Dispose() : bs1.Dispose() : sf.Dispose()
    End Sub

End Class
