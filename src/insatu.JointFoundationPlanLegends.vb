' Draws the printed legend headers for a joint plan and a foundation plan on a millimetre page,
' placing each element from the shared PLeft and PTop origin. Each routine draws a title band 180
' mm wide and 10 mm tall and moves the shared InjiTop below it. It then draws a units note 3 mm
' lower and may add a renovation note when any CadData row for floor MMkai carries the routine's
' flag. The foundation routine first runs a licence check that can call Me.Close. Each routine
' records its own value in HeimenNo when it finishes.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the joint-plan header for floor MMkai. Worked example: with PTop = 20 the band spans
    ''' 20 to 30 mm, and the units note and any renovation note sit on y = 33.
    ''' </summary>
    Private Sub 接合平面図凡例作図Ａ３(g As Graphics)

        Dim BitMap1Term(1), BitMap1Side(1) As Object
        Dim f As Font
        Dim i As Integer
        Dim Ftext As Single
        Dim sb As SolidBrush
        Dim Wpen As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))

        sb = New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))

        Ftext = 9

        f = New Font(InsatuFont, Ftext, FontStyle.Regular)
        Dim myPoints() As Point
        Dim jx As Single
        Dim iy As Single
        Dim sf As New StringFormat()
        Dim sz As SizeF
        Dim Mx As Object
        Dim LineChk As Integer

        Dim OrgPos(2) As Point
        OrgPos(0).X = -3000
        OrgPos(0).Y = -3000
        OrgPos(1).X = -1000
        OrgPos(1).Y = -3000
        OrgPos(2).X = -2500
        OrgPos(2).Y = -500
        myPoints = OrgPos
        Dim pRect(4) As Single

        'OLD専用コード追加
        g.PageUnit = GraphicsUnit.Millimeter

            ' A report number of 2 selects the open style, with rules above and below and a
            ' left-aligned 12-pt title in square brackets. Any other value gives a grey-filled
            ' boxed band with a centred 16-pt title. MMkai values other than 1 to 3 leave the
            ' shared W unchanged.
            If HokokusyoBango = 2 Then
                Wpen.Width = 0.3
                InjiTop = PTop
                InjiWW1 = InjiTop
                g.DrawLine(Wpen, PLeft, InjiTop, PLeft + 180, InjiTop)

                Ftext = 12
                f.Dispose()
                f = New Font(InsatuFont, Ftext, FontStyle.Regular)
                If MMkai = 1 Then W = "□　接合部１階平面図　□"
                If MMkai = 2 Then W = "□　接合部２階平面図　□"
                If MMkai = 3 Then W = "□　接合部３階平面図　□"

                ' PageUnit is millimetres, so sz is in millimetres, and the 5000 layout width
                ' stops wrapping. iy centres the text vertically in the 10 mm band.
                sz = g.MeasureString(W, f, 5000, sf)
                jx = PLeft + 5
                iy = InjiTop + 5 - sz.Height / 2

                g.DrawString(W, f, Brushes.Black, jx, iy)
                InjiTop = InjiTop + 10
                g.DrawLine(Wpen, PLeft, InjiTop, PLeft + 180, InjiTop)
            Else
                Wpen.Width = 0.3
                InjiTop = PTop
                InjiWW1 = InjiTop
                ' The shared brush is recoloured light grey here only to fill the band. It is not
                ' used again before it is disposed.
                sb.Color = ColorTranslator.FromOle(RGB(208, 208, 208))
                pRect(1) = PLeft
                pRect(2) = InjiTop
                pRect(3) = 180
                pRect(4) = 10

                g.FillRectangle(sb, pRect(1), pRect(2), pRect(3), pRect(4))


                g.DrawLine(Wpen, PLeft, InjiTop, PLeft + 180, InjiTop)

                Ftext = 16
                f.Dispose()
                f = New Font(InsatuFont, Ftext, FontStyle.Regular)
                If MMkai = 1 Then W = "接合部１階平面図"
                If MMkai = 2 Then W = "接合部２階平面図"
                If MMkai = 3 Then W = "接合部３階平面図"

                sz = g.MeasureString(W, f, 5000, sf)
                ' Centring example: a 60 mm wide title gives jx = PLeft + 60, leaving 60 mm on
                ' each side.
                jx = PLeft + (180 - sz.Width) / 2

                iy = InjiTop + 5 - sz.Height / 2

                g.DrawString(W, f, Brushes.Black, jx, iy)
                InjiTop = InjiTop + 10
                g.DrawLine(Wpen, PLeft, InjiTop, PLeft + 180, InjiTop)

                ' Vertical rules from the band top (InjiWW1) to the new InjiTop close the box at
                ' both ends.
                g.DrawLine(Wpen, PLeft, InjiWW1, PLeft, InjiTop)
                g.DrawLine(Wpen, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

            End If

            ' LineChk becomes 1 at the first of rows 1 to LineCount whose column 8 equals MMkai,
            ' column 0 equals 4 and column 25 equals 1. Val turns non-numeric text into 0, so such
            ' cells never match.
            LineChk = 0
            For i = 1 To LineCount
                    If Val(CadData(i, 8)) = MMkai And Val(CadData(i, 0)) = 4 Then
                        If Val(CadData(i, 25)) = 1 Then LineChk = 1 : Exit For
                    End If
                Next

                Ftext = 9
                f.Dispose()
                f = New Font(InsatuFont, Ftext, FontStyle.Regular)
            InjiTop = InjiTop + 3

            W = "( 長さの単位：㎜ )"
                sz = g.MeasureString(W, f, 5000, sf)
                ' The note is right-aligned to PLeft + 165 rather than to the band's 180 mm edge.
                jx = PLeft + 165 - sz.Width
                iy = InjiTop - sz.Height / 2

                g.DrawString(W, f, Brushes.Black, jx, iy)


            Ftext = 9
            f.Dispose()
            f = New Font(InsatuFont, Ftext, FontStyle.Regular)
            Wpen.Width = 0.2

            ' Mx is the left edge of the renovation note. With PrOffsetX = 3 it is 302, and with
            ' −2 it is 307. Both branches give 300 at an offset of 5, so the position has no jump
            ' there.
            If PrOffsetX <= 5 Then
                Mx = 305 - PrOffsetX
            Else
                Mx = 300
            End If

            ' On floor 1 with KonKozoWarimasi exactly equal to 1.2 the note is never drawn,
            ' whatever LineChk holds.
            If MMkai = 1 And KonKozoWarimasi = 1.2 Then
            Else
            If LineChk <> 0 Then

                    W = "＊"

                ' The "＊" is measured only so its height can centre the note on InjiTop. The note
                ' itself is drawn 10 mm right of Mx, on the same line as the units note.
                sz = g.MeasureString(W, f, 5000, sf)
                W = "改：接合金物の改修"
                jx = Mx + 10
                iy = InjiTop - sz.Height / 2
                g.DrawString(W, f, Brushes.Black, jx, iy)

            End If
            End If


            ' The font, pen, brush and format are all created in this routine, so they are all
            ' disposed here.
            f.Dispose() : Wpen.Dispose() : sb.Dispose() : sf.Dispose()
            HeimenNo = 3

    End Sub
    ''' <summary>
    ''' Draws the foundation-plan header after the licence check. Column 26, not 25, marks renovated
    ''' rows, and the note's position depends on HeimenBairitu and DanperUMUchk.
    ''' </summary>
    Private Sub 基礎平面図凡例作図(g As Graphics)
        Dim BitMap1Term(1), BitMap1Side(1) As Object
        Dim f As Font
        Dim i As Integer
        Dim Ftext As Single        'テキスト書き込み高さ
        Dim sb As SolidBrush
        Dim Wpen As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        sb = New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0))) 'ペイント
        Ftext = 9 '印刷文字高さ 
        f = New Font(InsatuFont, Ftext, FontStyle.Regular)
        Dim myPoints() As Point
        Dim jx As Single
        Dim iy As Single
        Dim sf As New StringFormat()  ' StringFormatオブジェクトを作成する
        Dim sz As SizeF
        Dim JouryouH, Mx As Object
        Dim LineChk As Integer

        Dim OrgPos(2) As Point
        OrgPos(0).X = -3000
        OrgPos(0).Y = -3000
        OrgPos(1).X = -1000
        OrgPos(1).Y = -3000
        OrgPos(2).X = -2500
        OrgPos(2).Y = -500
        myPoints = OrgPos
        Dim pRect(4) As Single


        ' The check runs only while PTypeChk is not 1. If either helper executable is in the
        ' startup folder, a three-line work file is read: a mode text, USBID and a date.
        If PTypeChk <> 1 Then  'キー未挿入時にパスワードチェック用ルーチンコール
            If Not Dir(Application.StartupPath + "\Ta5HspCk2.exe") = "" Or Not Dir(Application.StartupPath + "\Ta5HspCk1.exe") = "" Then
                Dim a0 As String
                Dim FileDate As Date
                ' A missing work file, an unrecognised mode text or an absent helper process all
                ' set PTypeChk to 1.
                If Dir(TempPath + "Ta5work.DAT") <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath + "Ta5work.DAT", OpenMode.Input, OpenAccess.Default, OpenShare.Default)
                    a0 = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    FileDate = LineInput(fileNO)
                    FileClose(fileNO)

                    If a0 = "一般耐震診断" Then
                        Dim U As Process
                        Dim Found As Boolean = False
                        For Each U In Process.GetProcesses
                            If U.ProcessName = "Ta5HspCk1" Then
                                Found = True
                                ' The helper must be running, and the file date must differ from
                                ' Datechk by less than one whole day (DateDiff in days, absolute
                                ' value). Otherwise PTypeChk becomes 1.
                                If Math.Abs(DateDiff("d", Datechk, FileDate)) < 1 Then
                                    PTypeChk = 859746220
                                    Exit For
                                Else
                                    PTypeChk = 1
                                    Exit For
                                End If
                            End If
                        Next
                        If Not Found Then PTypeChk = 1
                    ElseIf a0 = "精密耐震診断" Then
                        Dim U As Process
                        Dim Found As Boolean = False
                        For Each U In Process.GetProcesses
                            If U.ProcessName = "Ta5HspCk2" Then
                                Found = True
                                If Math.Abs(DateDiff("d", Datechk, FileDate)) < 1 Then
                                    PTypeChk = 859746225
                                    Exit For
                                Else
                                    PTypeChk = 1
                                    Exit For
                                End If
                            End If
                        Next
                        If Not Found Then PTypeChk = 1
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else
                ' Without either helper, stored settings are read and converted from Base64 to
                ' UTF-8 text. The third stored value is converted only when it is non-empty.
                Dim PwByte() As Byte
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                If PASSWORD1 = "" Then
                    Me.Close()
                End If
                PwByte = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(PwByte)
                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED)
                If PASSWORD3 = "" Then
                Else
                    PwByte = System.Convert.FromBase64String(PASSWORD3)
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(PwByte)
                End If

                ' Time_PASSWORD(0) joins the slice Mid(value, TegWbb, TegWbb) from each of four
                ' settings, skipping any setting whose value is not exactly 4 characters. For
                ' example, TegWbb = 2 and "ABCD" contribute "BC".
                Time_PASSWORD(0) = ""
                Dim KEYtime As String
                KEYtime = GetSetting("MineLix", "Settei", "Ktsc01")
                If Len(KEYtime) = 4 Then
                    Time_PASSWORD(0) = Mid(KEYtime, TegWbb, TegWbb)
                End If
                KEYtime = GetSetting("MineLix", "Settei", "Ktsc02")
                If Len(KEYtime) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(KEYtime, TegWbb, TegWbb)
                End If
                KEYtime = GetSetting("MineLix", "Settei", "Ktsc03")
                If Len(KEYtime) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(KEYtime, TegWbb, TegWbb)
                End If
                KEYtime = GetSetting("MineLix", "Settei", "Ktsc04")
                If Len(KEYtime) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(KEYtime, TegWbb, TegWbb)
                End If

                ' The same slicing is applied to four values under the current-user registry key
                ' named by abkTaPw. If that key is absent, Time_PASSWORD(3) stays empty.
                Time_PASSWORD(3) = ""
                Dim PCTime As Microsoft.Win32.RegistryKey
                PCTime = Microsoft.Win32.Registry.CurrentUser   'レジストリのルートは、この場合HKEY_CURRENT_USER
                PCTime = PCTime.OpenSubKey(abkTaPw)
                If PCTime Is Nothing Then
                Else
                    KEYtime = PCTime.GetValue("ProNo01")
                    If Len(KEYtime) = 4 Then
                        Time_PASSWORD(3) = Mid(KEYtime, TegWbb, TegWbb)
                    End If
                    KEYtime = PCTime.GetValue("ProNo02")
                    If Len(KEYtime) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(KEYtime, TegWbb, TegWbb)
                    End If
                    KEYtime = PCTime.GetValue("ProNo03")
                    If Len(KEYtime) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(KEYtime, TegWbb, TegWbb)
                    End If
                    KEYtime = PCTime.GetValue("ProNo04")
                    If Len(KEYtime) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(KEYtime, TegWbb, TegWbb)
                    End If
                End If
                ' PTypeChk is reset to 1 here, so the form closes below unless PasswordCHK10,
                ' called only for a non-empty PASSWORD1, leaves another value.
                PTypeChk = 1
                If PASSWORD1 <> "" Then PasswordCHK10()
            End If
            ' Me.Close does not leave this routine, so drawing continues after it.
            If PTypeChk = 1 Then
                Me.Close()
            End If
        End If

        'OLD専用コード追加
        g.PageUnit = GraphicsUnit.Millimeter

        If HokokusyoBango = 2 Then
            Wpen.Width = 0.3
            InjiTop = PTop
            InjiWW1 = InjiTop
            g.DrawLine(Wpen, PLeft, InjiTop, PLeft + 180, InjiTop)

            Ftext = 12
            f.Dispose()
            f = New Font(InsatuFont, Ftext, FontStyle.Regular)
            ' Only floor 1 sets a title, so other floors draw whatever W last held.
            If MMkai = 1 Then W = "□　基 礎 平 面 図　□"

            sz = g.MeasureString(W, f, 5000, sf)
            jx = PLeft + 5
            iy = InjiTop + 5 - sz.Height / 2

            g.DrawString(W, f, Brushes.Black, jx, iy)
            InjiTop = InjiTop + 10
            g.DrawLine(Wpen, PLeft, InjiTop, PLeft + 180, InjiTop)
        Else
            Wpen.Width = 0.3
            InjiTop = PTop
            InjiWW1 = InjiTop
            sb.Color = ColorTranslator.FromOle(RGB(208, 208, 208))
            pRect(1) = PLeft
            pRect(2) = InjiTop
            pRect(3) = 180
            pRect(4) = 10

            g.FillRectangle(sb, pRect(1), pRect(2), pRect(3), pRect(4))


            g.DrawLine(Wpen, PLeft, InjiTop, PLeft + 180, InjiTop)

            Ftext = 16
            f.Dispose()
            f = New Font(InsatuFont, Ftext, FontStyle.Regular)
            If MMkai = 1 Then W = "　基 礎 平 面 図　"

            sz = g.MeasureString(W, f, 5000, sf)
            jx = PLeft + (180 - sz.Width) / 2

            iy = InjiTop + 5 - sz.Height / 2

            g.DrawString(W, f, Brushes.Black, jx, iy)
            InjiTop = InjiTop + 10
            g.DrawLine(Wpen, PLeft, InjiTop, PLeft + 180, InjiTop)

            g.DrawLine(Wpen, PLeft, InjiWW1, PLeft, InjiTop)
            g.DrawLine(Wpen, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

        End If


            ' Same first-match scan as in the joint routine, but it tests the flag in column 26.
            LineChk = 0
            For i = 1 To LineCount

                If Val(CadData(i, 8)) = MMkai And Val(CadData(i, 0)) = 4 Then
                    If Val(CadData(i, 26)) = 1 Then LineChk = 1 : Exit For
                End If
            Next


            Ftext = 9
            f.Dispose()
            f = New Font(InsatuFont, Ftext, FontStyle.Regular)
            InjiTop = InjiTop + 3

            W = "( 長さの単位：㎜ )"

            sz = g.MeasureString(W, f, 5000, sf)
            jx = PLeft + 165 - sz.Width
            iy = InjiTop - sz.Height / 2
            g.DrawString(W, f, Brushes.Black, jx, iy)


            Ftext = 9
            f.Dispose()
            f = New Font(InsatuFont, Ftext, FontStyle.Regular)
            Wpen.Width = 0.2

            ' At HeimenBairitu 1 the note moves to the left and low on the page (JouryouH = PTop +
            ' 195). Mx there is 55 or 17 depending on DanperUMUchk, each shifted by the same
            ' PrOffsetX rule. Any other HeimenBairitu gives Mx = 300, as in the joint routine,
            ' with JouryouH = PTop + 30.
            If HeimenBairitu = 1 Then
                If DanperUMUchk = False Then
                    If PrOffsetX <= 5 Then
                        Mx = 60 - PrOffsetX
                    Else
                        Mx = 55
                    End If
                    JouryouH = PTop + 195
                Else
                    If PrOffsetX <= 5 Then
                        Mx = 22 - PrOffsetX
                    Else
                        Mx = 17
                    End If
                    JouryouH = PTop + 195
                End If

            Else
                If PrOffsetX <= 5 Then
                    Mx = 305 - PrOffsetX
                Else
                    Mx = 300
                End If
                JouryouH = PTop + 30

            End If

        If MMkai = 1 And KonKozoWarimasi = 1.2 Then
        Else
            If LineChk <> 0 Then
                W = "＊"

                sz = g.MeasureString(W, f, 5000, sf)

                ' Unlike the joint routine, InjiTop is moved to 3.5 mm below JouryouH, so callers
                ' see InjiTop on the note's line whenever the note is drawn. Example: PTop = 10
                ' with HeimenBairitu 1 puts the note at y = 208.5.
                InjiTop = JouryouH + 3.5
                W = "改：基礎の改修"
                jx = Mx + 10
                iy = InjiTop - sz.Height / 2
                g.DrawString(W, f, Brushes.Black, jx, iy)
            End If
        End If

        ' HeimenNo is set to 4 here, where the joint routine sets 3.
        f.Dispose() : Wpen.Dispose() : sb.Dispose() : sf.Dispose()
        HeimenNo = 4
    End Sub
End Class
