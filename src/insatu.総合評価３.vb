' Draws the "各部の検討－２" page onto a Graphics surface. It draws a header band, then section 4 (a
' checklist of beam-joint detachment conditions) and section 5 (a roof-covering fall-off table),
' taking each mark from check boxes and radio buttons on maincad. When PTypeChk is not already 1,
' it first re-derives PTypeChk, either from a work file plus running helper processes or from
' registry settings, and closes the form when the result is 1. After the header, repeated gates
' compare PTypeChk, Siyoban5 and the PrintkakuninChk fields with fixed values, and any failing
' gate ends drawing at that point. Layout moves down the page through the shared InjiTop, while
' InjiWW1 and InjiWW2 record where a table or column starts so its vertical borders can be drawn
' once its bottom is known.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.Text
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws in whatever page unit the caller set on g. Every x is an offset from PLeft inside a
    ''' 180-unit-wide frame, and every y comes from InjiTop, which this method advances row by row
    ''' and leaves at the bottom of the last thing drawn.
    ''' </summary>
    Private Sub 総合評価３(ByVal g As Graphics)
        Dim tmp As String
        Dim Datetmp As Date
        ' The pen and brush start black. The brush is recoloured grey only for the header band in
        ' the non-second-report layout.
        Dim myPen As New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim myBrush As New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim FontSize As Single = 9
        ' FONT_N is rebuilt every time the size changes, and the previous instance is disposed
        ' first so no font object is left open.
        Dim FONT_N As Font = New Font(InsatuFont, FontSize, FontStyle.Regular)
        Dim j, k As Single
        Dim string_format As New StringFormat()
        Dim size As SizeF
        ' Only indices 1 to 4 are used, holding x, y, width and height for the header fill; index
        ' 0 stays unused.
        Dim box(4) As Single

        '''''''''''2016.04.15
        Dim process As System.Diagnostics.Process '20120810
        Dim process1 As System.Diagnostics.Process '20120810
        Dim FileBuffer() As Byte
        Dim HASP_RegKey As Microsoft.Win32.RegistryKey '20150610
        Dim GETEST As String
        ' Any runtime error from here on jumps to PrintError, which stamps "Print Error" on the
        ' page. This includes an unreadable date in the work file and an invalid Base64 value.
        On Error GoTo PrintError


        ' PTypeChk is re-derived only while it is not 1. Once it has become 1, this block is
        ' skipped and only the gates further down decide how much is drawn.
        If PTypeChk <> 1 Then
            ' If either helper executable exists in the startup folder, the work-file route below
            ' is taken; otherwise PTypeChk is derived from registry settings.
            If Dir(Application.StartupPath & "\Ta5HspCk2.exe", FileAttribute.Normal) <> "" Or Dir(Application.StartupPath & "\Ta5HspCk1.exe", FileAttribute.Normal) <> "" Then
                If Dir(TempPath & "Ta5work.DAT", FileAttribute.Normal) <> "" Then
                    fileNO = FreeFile()
                    ' The work file is read as three lines in order: a type name, USBID, and a
                    ' date. CType to Date throws on text it cannot parse, which sends control to
                    ' PrintError.
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input, OpenAccess.Default, OpenShare.Default)
                    tmp = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    Datetmp = CType(LineInput(fileNO), Date)
                    FileClose(fileNO)
                    ' The type name selects which helper process must be running and which value
                    ' PTypeChk receives. Any other name, or a missing work file, leaves PTypeChk
                    ' at 1.
                    If tmp = "一般耐震診断" Then
                        For Each process In System.Diagnostics.Process.GetProcesses
                            If process.ProcessName = "Ta5HspCk1" Then
                                ' The date from the file must sit within less than one day of
                                ' Datechk as measured by DateDiff, so in practice the day
                                ' difference must be 0. Otherwise PTypeChk becomes 1.
                                If Math.Abs(DateDiff("d", Datechk, Datetmp)) < 1 Then
                                    PTypeChk = 859746220
                                Else
                                    PTypeChk = 1
                                End If
                                GoTo chk
                            End If
                        Next
                        PTypeChk = 1
chk:
                    ElseIf tmp = "精密耐震診断" Then
                        For Each process1 In System.Diagnostics.Process.GetProcesses
                            If process1.ProcessName = "Ta5HspCk2" Then
                                ' Same date rule as the first branch, but paired with the second
                                ' helper process and a different PTypeChk value.
                                If Math.Abs(DateDiff("d", Datechk, Datetmp)) < 1 Then
                                    PTypeChk = 859746225
                                Else
                                    PTypeChk = 1
                                End If
                                GoTo chk1
                            End If
                        Next
                        PTypeChk = 1
chk1:
                    Else
                        PTypeChk = 1
                    End If

                Else
                    PTypeChk = 1
                End If
            Else
                ' Registry route: the stored values are Base64 text of UTF-8 strings and are
                ' decoded back to plain text before use.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                If PASSWORD1 = "" Then
                    ' Me.Close does not leave this method; execution continues with the decode on
                    ' the next line.
                    Me.Close()
                End If
                FileBuffer = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(FileBuffer)

                ' The second stored value is optional. When it is empty, PASSWORD3 stays empty and
                ' is not decoded.
                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED)
                If PASSWORD3 = "" Then
                Else
                    FileBuffer = System.Convert.FromBase64String(PASSWORD3)
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(FileBuffer)

                End If

                ' Time_PASSWORD(0) is built from up to four settings. Each value that is exactly 4
                ' characters long contributes Mid(GETEST, TegWbb, TegWbb), and values of any other
                ' length, including missing ones read as "", add nothing. For example, with TegWbb
                ' = 2 and a value "abcd", that value adds "bc".
                Time_PASSWORD(0) = ""
                GETEST = GetSetting("MineLix", "Settei", "Ktsc01", "")
                If Len(GETEST) = 4 Then
                    Time_PASSWORD(0) = Mid(GETEST, TegWbb, TegWbb)
                End If
                GETEST = GetSetting("MineLix", "Settei", "Ktsc02", "")
                If Len(GETEST) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(GETEST, TegWbb, TegWbb)
                End If
                GETEST = GetSetting("MineLix", "Settei", "Ktsc03", "")
                If Len(GETEST) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(GETEST, TegWbb, TegWbb)
                End If
                GETEST = GetSetting("MineLix", "Settei", "Ktsc04", "")
                If Len(GETEST) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(GETEST, TegWbb, TegWbb)
                End If

                '20120810(ここから)
                Time_PASSWORD(3) = ""
                ' OpenSubKey returns Nothing when the subkey abkTaPw is absent, and
                ' Time_PASSWORD(3) then stays empty. A missing value gives Nothing from GetValue,
                ' whose Len is 0, so that value is skipped.
                HASP_RegKey = Microsoft.Win32.Registry.CurrentUser
                HASP_RegKey = HASP_RegKey.OpenSubKey(abkTaPw)
                If (HASP_RegKey Is Nothing) Then
                Else
                    GETEST = CType(HASP_RegKey.GetValue("ProNo01"), String)
                    If Len(GETEST) = 4 Then
                        Time_PASSWORD(3) = Mid(GETEST, TegWbb, TegWbb)
                    End If
                    GETEST = CType(HASP_RegKey.GetValue("ProNo02"), String)
                    If Len(GETEST) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(GETEST, TegWbb, TegWbb)
                    End If
                    GETEST = CType(HASP_RegKey.GetValue("ProNo03"), String)
                    If Len(GETEST) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(GETEST, TegWbb, TegWbb)
                    End If
                    GETEST = CType(HASP_RegKey.GetValue("ProNo04"), String)
                    If Len(GETEST) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(GETEST, TegWbb, TegWbb)
                    End If
                End If
                ' PTypeChk is set to 1 before PasswordCHK10 runs. It therefore stays 1, and the
                ' form closes below, unless that routine assigns another value.
                PTypeChk = 1
                '20120810(ここまで)
                If PASSWORD1 <> "" Then
                    PasswordCHK10()
                End If
            End If
            ' Closing the form does not end this call. The header below is still drawn, and the
            ' gates that follow decide whether anything more appears.
            If PTypeChk = 1 Then
                Me.Close()
            End If
        End If


        '20120810
        If HokokusyoBango = 2 Then '報告書第二号での印字
            myPen.Width = 0.3F
            InjiTop = PTop
            InjiWW1 = InjiTop
            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)

            FontSize = 12
            FONT_N.Dispose()
            FONT_N = New Font(InsatuFont, FontSize, FontStyle.Regular)

            W = "□　各部の検討－２　□"

            size = g.MeasureString(W, FONT_N, 5000, string_format)
            j = PLeft + 5
            ' Vertical centring in a 10-unit row: the text midpoint is placed at InjiTop + 5.
            k = InjiTop + 5 - size.Height / 2
            g.DrawString(W, FONT_N, Brushes.Black, j, k)
            FontSize = 9
            FONT_N.Dispose()
            FONT_N = New Font(InsatuFont, FontSize, FontStyle.Regular)


            W = "市町村名"
            size = g.MeasureString(W, FONT_N, 5000, string_format)
            ' The label is centred on x = 116.5, the midpoint of the cell bounded by the dividers
            ' at 110 and 123. The same rule gives 151.5 for the cell between 145 and 158.
            j = PLeft + 116.5 - size.Width / 2
            k = InjiTop + 5 - size.Height / 2
            g.DrawString(W, FONT_N, Brushes.Black, j, k)

            W = EhimeSyosiki(454)
            size = g.MeasureString(W, FONT_N, 5000, string_format)
            ' The value starts 2 units right of the divider at 123, just as the value at 160
            ' starts 2 units right of the divider at 158.
            j = PLeft + 125
            k = InjiTop + 5 - size.Height / 2
            g.DrawString(W, FONT_N, Brushes.Black, j, k)

            W = "受付番号"
            size = g.MeasureString(W, FONT_N, 5000, string_format)
            j = PLeft + 151.5 - size.Width / 2
            k = InjiTop + 5 - size.Height / 2
            g.DrawString(W, FONT_N, Brushes.Black, j, k)

            W = EhimeSyosiki(455)
            size = g.MeasureString(W, FONT_N, 5000, string_format)
            j = PLeft + 160
            k = InjiTop + 5 - size.Height / 2
            g.DrawString(W, FONT_N, Brushes.Black, j, k)

            InjiTop = InjiTop + 10
            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)

            myPen.Width = 0.1
            ' These dividers are drawn after InjiTop has moved down, so each one spans from
            ' InjiTop - 10 back up to the row's top line.
            g.DrawLine(myPen, PLeft + 110, InjiTop - 10, PLeft + 110, InjiTop)
            g.DrawLine(myPen, PLeft + 123, InjiTop - 10, PLeft + 123, InjiTop)
            g.DrawLine(myPen, PLeft + 145, InjiTop - 10, PLeft + 145, InjiTop)
            g.DrawLine(myPen, PLeft + 158, InjiTop - 10, PLeft + 158, InjiTop)
            g.DrawLine(myPen, PLeft + 180, InjiTop - 10, PLeft + 180, InjiTop)
        Else
            myPen.Width = 0.3F
            InjiTop = PTop
            InjiWW1 = InjiTop
            myBrush.Color = System.Drawing.ColorTranslator.FromOle( _
                RGB(208, 208, 208))
            box(1) = PLeft
            box(2) = InjiTop
            box(3) = 180
            box(4) = 10
            ' The grey band is filled before the border lines so the lines stay visible on top of
            ' it.
            g.FillRectangle(myBrush, box(1), box(2), box(3), box(4))
            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)

            FontSize = 16
            FONT_N.Dispose()
            FONT_N = New Font(InsatuFont, FontSize, FontStyle.Regular)

            W = "各 部 の 検 討 － ２"
            size = g.MeasureString(W, FONT_N, 5000, string_format)
            ' The title is centred across the 180-unit frame. For example, a title 60 wide starts
            ' at PLeft + 60.
            j = PLeft + (180 - size.Width) / 2
            k = InjiTop + 5 - size.Height / 2
            g.DrawString(W, FONT_N, Brushes.Black, j, k)

            InjiTop = InjiTop + 10
            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)
            ' The side borders run from InjiWW1, saved at the band's top, down to the new InjiTop.
            g.DrawLine(myPen, PLeft, InjiWW1, PLeft, InjiTop)
            g.DrawLine(myPen, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)
        End If

        ' Drawing continues only when PTypeChk equals 859746225 or 759746315, or when Siyoban5 is
        ' non-empty and PrintkakuninChk3 equals 47. The value 859746220 set in the first work-file
        ' branch does not pass on its own. Each later gate uses the same pattern with a different
        ' field and value.
        If PTypeChk <> 859746225 And _
        PTypeChk <> 759746315 And (Siyoban5 = "" Or PrintkakuninChk3 <> 47) Then
            Exit Sub
        End If
        InjiTop = InjiTop + 6
        FontSize = 10.5
        FONT_N.Dispose()
        FONT_N = New Font(InsatuFont, FontSize, FontStyle.Regular)

        W = "４．横架材接合部の外れ"
        size = g.MeasureString(W, FONT_N, 5000, string_format)
        j = PLeft
        k = InjiTop - size.Height / 2
        g.DrawString(W, FONT_N, Brushes.Black, j, k)
        FontSize = 9
        FONT_N.Dispose()
        FONT_N = New Font(InsatuFont, FontSize, FontStyle.Regular)
        W = "＊"
        ' This measures only "＊"; its height then serves as the vertical-centring reference for
        ' the text lines that follow, which are drawn without being measured.
        size = g.MeasureString(W, FONT_N, 5000, string_format)
        InjiTop = InjiTop + 4
        W = "下表のいずれかに該当するものは、「問題有り」とし、報告する。"
        j = PLeft + 5
        k = InjiTop - size.Height / 2
        g.DrawString(W, FONT_N, Brushes.Black, j, k)
        InjiTop = InjiTop + 5

        W = "横架材接合部の外れを生じやすい地盤の例"
        j = PLeft + 5
        k = InjiTop - size.Height / 2
        g.DrawString(W, FONT_N, Brushes.Black, j, k)
        myPen.Width = 0.3F
        InjiTop = InjiTop + 2.5
        ' InjiWW1 marks the table top, and the outer side borders are drawn from it at the end of
        ' this section.
        InjiWW1 = InjiTop
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3.5
        W = "１２畳以上の大きな部屋がある。"

        j = PLeft + 20
        k = InjiTop - size.Height / 2
        g.DrawString(W, FONT_N, Brushes.Black, j, k)

        ' A filled square means the matching maincad check box is ticked; an empty square means it
        ' is not.
        If maincad.Check精密横架材１.Checked Then
            W = "■"
        Else
            W = "□"
        End If
        size = g.MeasureString(W, FONT_N, 5000, string_format)
        ' Marks are centred at PLeft + 7.5, the middle of the 0 to 15 column whose divider is
        ' drawn once the table is closed.
        j = PLeft + 7.5 - size.Width / 2
        k = InjiTop - size.Height / 2
        g.DrawString(W, FONT_N, Brushes.Black, j, k)

        myPen.Width = 0.1
        InjiTop = InjiTop + 3.5
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)

        If PTypeChk <> 859746225 And _
        PTypeChk <> 759746315 And (Siyoban5 = "" Or PrintkakuninChk7 <> 57) Then
            Exit Sub
        End If
        InjiTop = InjiTop + 3.5
        W = "母屋部分より、下屋部分に壁が多い。"
        j = PLeft + 20
        k = InjiTop - size.Height / 2
        g.DrawString(W, FONT_N, Brushes.Black, j, k)

        If maincad.Check精密横架材２.Checked Then
            W = "■"
        Else
            W = "□"
        End If
        size = g.MeasureString(W, FONT_N, 5000, string_format)
        j = PLeft + 7.5 - size.Width / 2
        k = InjiTop - size.Height / 2
        g.DrawString(W, FONT_N, Brushes.Black, j, k)
        InjiTop = InjiTop + 3.5
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3.5
        W = "羽子板ボルトなどの横架材接合部に補強金物がない。"
        j = PLeft + 20
        k = InjiTop - size.Height / 2
        g.DrawString(W, FONT_N, Brushes.Black, j, k)

        If maincad.Check精密横架材３.Checked Then
            W = "■"
        Else
            W = "□"
        End If
        size = g.MeasureString(W, FONT_N, 5000, string_format)
        j = PLeft + 7.5 - size.Width / 2
        k = InjiTop - size.Height / 2
        g.DrawString(W, FONT_N, Brushes.Black, j, k)
        InjiTop = InjiTop + 3.5
        ' InjiWW2 marks the top of the "その他の所見" row, the only row split by the divider at PLeft +
        ' 65.
        InjiWW2 = InjiTop
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3.5
        W = "その他の所見"
        j = PLeft + 20
        k = InjiTop - size.Height / 2
        g.DrawString(W, FONT_N, Brushes.Black, j, k)

        If maincad.Check精密横架材４.Checked Then
            W = "■"
            size = g.MeasureString(W, FONT_N, 5000, string_format)
            j = PLeft + 7.5 - size.Width / 2
            k = InjiTop - size.Height / 2
            g.DrawString(W, FONT_N, Brushes.Black, j, k)
            W = maincad.Text精密横架材所見.Text
            ' The free text goes in W and the width in text_moji (66) before TextHenkan is called.
            ' Afterwards the wrapped lines are read from SyokenPrint and their count from
            ' SyokenPrintCount.
            text_moji = 33 * 2
            TextHenkan()
            If SyokenPrintCount > 2 Then
                SyokenPrintCount = 2
            End If
            For i As Integer = 1 To SyokenPrintCount
                j = PLeft + 67
                k = InjiTop + 4 * (i - 1) - size.Height / 2
                g.DrawString(SyokenPrint(i - 1), FONT_N, Brushes.Black, j, k)
            Next
        Else
            W = "□"
            size = g.MeasureString(W, FONT_N, 5000, string_format)
            j = PLeft + 7.5 - size.Width / 2
            k = InjiTop - size.Height / 2
            g.DrawString(W, FONT_N, Brushes.Black, j, k)
        End If
        myPen.Width = 0.3F
        ' This row advances 7.5 instead of 3.5 so that the second line of remarks fits above the
        ' bottom border.
        InjiTop = InjiTop + 7.5
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)
        g.DrawLine(myPen, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(myPen, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)
        myPen.Width = 0.1
        g.DrawLine(myPen, PLeft + 15, InjiWW1, PLeft + 15, InjiTop)
        ' The divider at 65 runs only from InjiWW2, separating the remarks text, which starts at
        ' PLeft + 67, from the row label.
        g.DrawLine(myPen, PLeft + 65, InjiWW2, PLeft + 65, InjiTop)


        If PTypeChk <> 859746225 And _
        PTypeChk <> 759746315 And (Siyoban5 = "" Or PrintkakuninChk2 <> 35) Then
            Exit Sub
        End If
        InjiTop = InjiTop + 6
        FontSize = 10.5
        FONT_N.Dispose()
        FONT_N = New Font(InsatuFont, FontSize, FontStyle.Regular)

        W = "５．屋根葺き材落下の可能性"
        size = g.MeasureString(W, FONT_N, 5000, string_format)
        j = PLeft
        k = InjiTop - size.Height / 2
        g.DrawString(W, FONT_N, Brushes.Black, j, k)
        FontSize = 9
        FONT_N.Dispose()
        FONT_N = New Font(InsatuFont, FontSize, FontStyle.Regular)
        W = "＊"
        size = g.MeasureString(W, FONT_N, 5000, string_format)
        InjiTop = InjiTop + 4
        W = "下表で該当するものに●をつけ、「安全です」以外に該当するものは、「問題有り」とし、"
        j = PLeft + 5
        k = InjiTop - size.Height / 2
        g.DrawString(W, FONT_N, Brushes.Black, j, k)
        InjiTop = InjiTop + 4
        W = "該当する損傷の可能性を報告する。"
        j = PLeft + 5
        k = InjiTop - size.Height / 2
        g.DrawString(W, FONT_N, Brushes.Black, j, k)
        InjiTop = InjiTop + 5
        W = "屋根葺き材の損傷の可能性"
        j = PLeft + 5
        k = InjiTop - size.Height / 2
        g.DrawString(W, FONT_N, Brushes.Black, j, k)
        myPen.Width = 0.3F
        InjiTop = InjiTop + 2.5
        ' InjiWW1 now marks the top of the roof table, and its outer borders and the 120 divider
        ' are drawn from here once the table is complete.
        InjiWW1 = InjiTop
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)

        If PTypeChk <> 859746225 And _
        PTypeChk <> 759746315 And (Siyoban5 = "" Or PrintkakuninChk6 <> 63) Then
            Exit Sub
        End If

        InjiTop = InjiTop + 3.5
        W = "屋根葺き材の仕様"
        size = g.MeasureString(W, FONT_N, 5000, string_format)
        ' Column headings are centred at 60 (the middle of 0 to 120) and at 150 (the middle of the
        ' 120 to 180 column).
        j = PLeft + 60 - size.Width / 2
        k = InjiTop - size.Height / 2
        g.DrawString(W, FONT_N, Brushes.Black, j, k)
        W = "損傷の可能性"
        size = g.MeasureString(W, FONT_N, 5000, string_format)
        j = PLeft + 150 - size.Width / 2
        k = InjiTop - size.Height / 2
        g.DrawString(W, FONT_N, Brushes.Black, j, k)
        myPen.Width = 0.1
        InjiTop = InjiTop + 3.5
        ' InjiWW2 marks the top of the tile group; the dividers at 30 and 60 run from here to the
        ' bottom of that group.
        InjiWW2 = InjiTop
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3.5
        ' The radio state picks ● or ○ for the tile row. The metal-sheet row below repeats this
        ' with its own radio button.
        If maincad.Radio屋根落下瓦.Checked Then
            W = "●"
        Else
            W = "○"
        End If
        size = g.MeasureString(W, FONT_N, 5000, string_format)
        j = PLeft + 5 - size.Width / 2
        k = InjiTop - size.Height / 2
        g.DrawString(W, FONT_N, Brushes.Black, j, k)
        W = "瓦" & "　等"
        j = PLeft + 10
        k = InjiTop - size.Height / 2
        g.DrawString(W, FONT_N, Brushes.Black, j, k)
        W = "棟瓦"
        j = PLeft + 35
        k = InjiTop - size.Height / 2
        g.DrawString(W, FONT_N, Brushes.Black, j, k)
        If maincad.Check屋根落下棟瓦１.Checked Then
            W = "■"
        Else
            W = "□"
        End If
        size = g.MeasureString(W, FONT_N, 5000, string_format)
        j = PLeft + 65 - size.Width / 2
        k = InjiTop - size.Height / 2
        g.DrawString(W, FONT_N, Brushes.Black, j, k)

        W = "補強棟"
        j = PLeft + 70
        k = InjiTop - size.Height / 2
        g.DrawString(W, FONT_N, Brushes.Black, j, k)
        W = "脱落の可能性は小さい"
        j = PLeft + 125
        k = InjiTop - size.Height / 2
        g.DrawString(W, FONT_N, Brushes.Black, j, k)

        InjiTop = InjiTop + 3.5
        g.DrawLine(myPen, PLeft + 60, InjiTop, PLeft + 180, InjiTop)
        If PTypeChk <> 859746225 And _
        PTypeChk <> 759746315 And (Siyoban5 = "" Or PrintkakuninChk0 <> 64) Then
            Exit Sub
        End If
        InjiTop = InjiTop + 3.5
        If maincad.Check屋根落下棟瓦２.Checked Then
            W = "■"
        Else
            W = "□"
        End If
        size = g.MeasureString(W, FONT_N, 5000, string_format)
        j = PLeft + 65 - size.Width / 2
        k = InjiTop - size.Height / 2
        g.DrawString(W, FONT_N, Brushes.Black, j, k)

        W = "それ以外"
        j = PLeft + 70
        k = InjiTop - size.Height / 2
        g.DrawString(W, FONT_N, Brushes.Black, j, k)

        If PTypeChk <> 859746225 And _
        PTypeChk <> 759746315 And (Siyoban5 = "" Or PrintkakuninChk5 <> 12) Then
            Exit Sub
        End If
        ' This result text is drawn only after the next gate passes, so a failing gate leaves the
        ' row's check box and label without its result.
        W = "脱落の可能性は大きい"
        j = PLeft + 125
        k = InjiTop - size.Height / 2
        g.DrawString(W, FONT_N, Brushes.Black, j, k)

        InjiTop = InjiTop + 3.5
        g.DrawLine(myPen, PLeft + 30, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3.5
        W = "平瓦"
        j = PLeft + 35
        k = InjiTop - size.Height / 2
        g.DrawString(W, FONT_N, Brushes.Black, j, k)
        If maincad.Check屋根落下平瓦１.Checked Then
            W = "■"
        Else
            W = "□"
        End If
        size = g.MeasureString(W, FONT_N, 5000, string_format)
        j = PLeft + 65 - size.Width / 2
        k = InjiTop - size.Height / 2
        g.DrawString(W, FONT_N, Brushes.Black, j, k)

        W = "全てを留めつけ"
        j = PLeft + 70
        k = InjiTop - size.Height / 2
        g.DrawString(W, FONT_N, Brushes.Black, j, k)
        If PTypeChk <> 859746225 And _
        PTypeChk <> 759746315 And (Siyoban5 = "" Or PrintkakuninChk9 <> 42) Then
            Exit Sub
        End If
        W = "安全です"
        j = PLeft + 125
        k = InjiTop - size.Height / 2
        g.DrawString(W, FONT_N, Brushes.Black, j, k)
        InjiTop = InjiTop + 3.5
        g.DrawLine(myPen, PLeft + 60, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3.5
        If maincad.Check屋根落下平瓦２.Checked Then
            W = "■"
        Else
            W = "□"
        End If
        size = g.MeasureString(W, FONT_N, 5000, string_format)
        j = PLeft + 65 - size.Width / 2
        k = InjiTop - size.Height / 2
        g.DrawString(W, FONT_N, Brushes.Black, j, k)
        W = "３～４段毎の留めつけ"
        j = PLeft + 70
        k = InjiTop - size.Height / 2
        g.DrawString(W, FONT_N, Brushes.Black, j, k)
        W = "一応安全です"
        j = PLeft + 125
        k = InjiTop - size.Height / 2
        g.DrawString(W, FONT_N, Brushes.Black, j, k)
        InjiTop = InjiTop + 3.5
        g.DrawLine(myPen, PLeft + 60, InjiTop, PLeft + 180, InjiTop)

        If PTypeChk <> 859746225 And _
        PTypeChk <> 759746315 And (Siyoban5 = "" Or PrintkakuninChk8 <> 19) Then
            Exit Sub
        End If
        InjiTop = InjiTop + 3.5
        If maincad.Check屋根落下平瓦３.Checked Then
            W = "■"
        Else
            W = "□"
        End If
        size = g.MeasureString(W, FONT_N, 5000, string_format)
        j = PLeft + 65 - size.Width / 2
        k = InjiTop - size.Height / 2
        g.DrawString(W, FONT_N, Brushes.Black, j, k)

        If PTypeChk <> 859746225 And _
        PTypeChk <> 759746315 And (Siyoban5 = "" Or PrintkakuninChk1 <> 98) Then
            Exit Sub
        End If

        W = "留めつけなし"
        j = PLeft + 70
        k = InjiTop - size.Height / 2
        g.DrawString(W, FONT_N, Brushes.Black, j, k)

        W = "脱落の可能性がある"
        j = PLeft + 125
        k = InjiTop - size.Height / 2
        g.DrawString(W, FONT_N, Brushes.Black, j, k)

        InjiTop = InjiTop + 3.5
        ' The full-width line closes the tile group. Only after this are the dividers at 30 and 60
        ' drawn, from InjiWW2 down to this line.
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)

        g.DrawLine(myPen, PLeft + 30, InjiWW2, PLeft + 30, InjiTop)
        g.DrawLine(myPen, PLeft + 60, InjiWW2, PLeft + 60, InjiTop)

        InjiTop = InjiTop + 3.5
        ' The metal-sheet row uses the same ● and ○ marker rule as the tile row.
        If maincad.Radio屋根落下金属.Checked Then
            W = "●"
        Else
            W = "○"
        End If
        size = g.MeasureString(W, FONT_N, 5000, string_format)
        j = PLeft + 5 - size.Width / 2
        k = InjiTop - size.Height / 2
        g.DrawString(W, FONT_N, Brushes.Black, j, k)
        W = "金属板葺き"
        j = PLeft + 10
        k = InjiTop - size.Height / 2
        g.DrawString(W, FONT_N, Brushes.Black, j, k)

        If PTypeChk <> 859746225 And _
        PTypeChk <> 759746315 And (Siyoban5 = "" Or PrintkakuninChk4 <> 88) Then
            Exit Sub
        End If
        W = "安全です"
        j = PLeft + 125
        k = InjiTop - size.Height / 2
        g.DrawString(W, FONT_N, Brushes.Black, j, k)

        ' Closes the roof table with a thick bottom line and outer borders from InjiWW1. It then
        ' adds the thin divider at 120 between the specification and the damage-result columns.
        myPen.Width = 0.3F
        InjiTop = InjiTop + 3.5
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)
        g.DrawLine(myPen, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(myPen, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)
        myPen.Width = 0.1
        g.DrawLine(myPen, PLeft + 120, InjiWW1, PLeft + 120, InjiTop)
        総合評価３資源解放(FONT_N, myPen, myBrush)
        Exit Sub

' Error handler: the message is centred on absolute x = 105 and y = PTop + 140, not offset from
' PLeft, and is drawn in silver at 72 points.
PrintError:
        FontSize = 72
        FONT_N.Dispose()
        ' The font is rebuilt here because the one in use may have a different size; the earlier
        ' FONT_N is disposed first.
        FONT_N = New Font("ＭＳ ゴシック", FontSize, FontStyle.Bold)
        W = "Print Error"
        size = g.MeasureString(W, FONT_N, 5000, string_format)
        j = 105 - size.Width / 2
        k = PTop + 140 - size.Height / 2
        g.DrawString(W, FONT_N, Brushes.Silver, j, k)
        総合評価３資源解放(FONT_N, myPen, myBrush)
    End Sub

    ''' <summary>
    ''' Disposes the font, pen and brush passed in. The caller must not use any of them after this
    ''' call.
    ''' </summary>
    Private Sub 総合評価３資源解放(ByVal f As Font, ByVal p As Pen, ByVal b As Brush)
        f.Dispose()
        p.Dispose()
        b.Dispose()
    End Sub

End Class
