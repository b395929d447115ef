' Draws the title bands and legend notes for printed report sections on a Graphics surface
' measured in millimetres. It relies on shared form state: the print origin PLeft/PTop, the
' running vertical cursor InjiTop, the font name InsatuFont, the text buffer W and the report
' style HokokusyoBango. Each legend routine draws at PTop a band 181 mm wide and 10 mm high and
' leaves InjiTop 10 mm lower, so drawing that follows starts under the band. The height-correction
' legend first runs a licence check that sets PTypeChk and may close the form, and it prints each
' part only when PTypeChk or a print-confirmation field allows it.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    '耐力要素分類凡例　印刷ルーチン-------------------------------------------------------------------------
    Private Sub 耐力要素凡例(ByVal g As Graphics)
        'Penオブジェクトの作成
        Dim myPen As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim myBrush As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim myFontSize As Single = 9
        Dim myFont As New Font(InsatuFont, myFontSize, FontStyle.Regular)

        Dim myPoints(2) As Point
        myPoints(0) = New Point(-3000, -3000)
        myPoints(1) = New Point(-1000, -3000)
        myPoints(2) = New Point(-2500, -500)
        ' Pointchk uses indices 1 to 4 as left, top, width and height of the grey band.
        Dim Pointchk(4) As Single
        'ページ単位をmm指定
        g.PageUnit = GraphicsUnit.Millimeter
        ' HokokusyoBango 2 gives a plain ruled band with a left-aligned 12 pt title in □ marks;
        ' any other value gives a grey-filled boxed band with a centred 16 pt title.
        If HokokusyoBango = 2 Then
            myPen.Width = 0.3
            InjiTop = PTop
            ' InjiWW1 keeps the band's top edge so the side borders can later run from it down to
            ' the advanced InjiTop.
            InjiWW1 = InjiTop
            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 181, InjiTop)

            myFontSize = 12
            myFont.Dispose()
            myFont = New Font(InsatuFont, myFontSize, FontStyle.Regular)
            '文字列と書式を指定
            Dim sf As New StringFormat()
            W = "□　耐力要素　□"
            Dim sz As SizeF = g.MeasureString(W, myFont, 5000, sf)
            '文字列の描画
            Dim x As Single = PLeft + 5
            ' The text is centred vertically in the 10 mm band: with sz.Height 5 mm, y = InjiTop +
            ' 5 - 2.5 = InjiTop + 2.5.
            Dim y As Single = InjiTop + 5 - sz.Height / 2
            g.DrawString(W, myFont, Brushes.Black, x, y)

            InjiTop = InjiTop + 10
            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 181, InjiTop)
        Else
            myPen.Width = 0.3
            InjiTop = PTop
            InjiWW1 = InjiTop
            ' The brush is turned light grey for the band fill, and the fill is drawn before the
            ' lines so the border stays visible on top.
            myBrush.Color = ColorTranslator.FromOle(RGB(208, 208, 208))
            Pointchk(1) = PLeft
            Pointchk(2) = InjiTop
            Pointchk(3) = 181
            Pointchk(4) = 10

            g.FillRectangle(myBrush, Pointchk(1), Pointchk(2), Pointchk(3), Pointchk(4))
            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 181, InjiTop)

            myFontSize = 16
            myFont.Dispose()
            myFont = New Font(InsatuFont, myFontSize, FontStyle.Regular)
            '文字列と書式を指定
            Dim sf As New StringFormat()
            W = "耐　力　要　素"
            Dim sz As SizeF = g.MeasureString(W, myFont, 5000, sf)
            '文字列の描画
            Dim x As Single = PLeft + (181 - sz.Width) / 2
            Dim y As Single = InjiTop + 5 - sz.Height / 2
            g.DrawString(W, myFont, Brushes.Black, x, y)

            InjiTop = InjiTop + 10
            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 181, InjiTop)

            ' Both side borders close the box between the saved top InjiWW1 and the new InjiTop;
            ' the plain style has no side borders.
            g.DrawLine(myPen, PLeft, InjiWW1, PLeft, InjiTop)
            g.DrawLine(myPen, PLeft + 181, InjiWW1, PLeft + 181, InjiTop)
        End If
        myFontSize = 8
        myFont.Dispose()
        myFont = New Font(InsatuFont, myFontSize, FontStyle.Regular)
        ' When HutatabiChk is True, the note is skipped for this call only and the flag is reset,
        ' so the next call prints it again.
        If HutatabiChk = False Then
            ' TaiShindan 1 lists two items (wall spec, joint spec); other values add opening spec
            ' and deterioration. MMkai 1 adds the foundation spec as the last item.
            If TaiShindan = 1 Then
                If MMkai = 1 Then
                    W = "仕様＝１番目:壁仕様　２番目:接合部仕様　３番目:基礎仕様(基本と違う場合)"
                Else
                    W = "仕様＝１番目:壁仕様　２番目:接合部仕様"
                End If
            Else
                If MMkai = 1 Then
                    W = "仕様＝１番目:壁仕様　２番目:接合部仕様　３番目:開口仕様　４番目:劣化度　５番目:基礎仕様(基本と違う場合)"
                Else
                    W = "仕様＝１番目:壁仕様　２番目:接合部仕様　３番目:開口仕様　４番目:劣化度"
                End If
            End If

            '文字列と書式を指定
            Dim sf As New StringFormat()
            Dim sz As SizeF = g.MeasureString(W, myFont, 6000, sf)
            '文字列の描画
            Dim x As Single = PLeft + 178 - sz.Width
            Dim y As Single = InjiTop + 2.5 - sz.Height / 2
            g.DrawString(W, myFont, Brushes.Black, x, y)
        Else
            HutatabiChk = False
        End If
        ' Each earlier font was disposed before being replaced, so only the last one needs
        ' releasing here.
        myFont.Dispose()
        myBrush.Dispose()
        myPen.Dispose()
    End Sub

    '筋かい面材高さ補正凡例　印刷ルーチン---------------------------------------------------------------------
    Private Sub 筋かい面材高さ補正凡例(ByVal g As Graphics)
        'Penオブジェクトの作成
        Dim myPen As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim myBrush As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim myFontSize As Single = 9
        Dim myFont As New Font(InsatuFont, myFontSize, FontStyle.Regular)

        Dim myPoints(2) As Point
        myPoints(0) = New Point(-3000, -3000)
        myPoints(1) = New Point(-1000, -3000)
        myPoints(2) = New Point(-2500, -500)
        Dim Pointchk(4) As Single

        ''★★★★プログラムのチェックです。★★★★
        If PTypeChk <> 1 Then
            ' If either helper executable is in the startup folder, the work file decides the
            ' result; otherwise values are read from the user's registry settings.
            If Dir(Application.StartupPath & "\Ta5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ta5HspCk1.exe") <> "" Then
                If Dir(TempPath & "Ta5work.DAT") <> "" Then
                    Dim k干支 As String
                    Dim 作成日 As Date
                    ' The work file is read as three lines in a fixed order (kind, USBID, creation
                    ' date) and closed before the kind is tested.
                    fileNO = FreeFile()
                    ''★★★ワークファイルの読込
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    k干支 = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    作成日 = LineInput(fileNO)
                    ''★★★ワークファイルの読込終了
                    ''★★★ワークファイルクローズ
                    FileClose(fileNO)
                    ' The kind read from the file decides which helper process name is looked for
                    ' and which value PTypeChk gets on success.
                    If k干支 = "一般耐震診断" Then
                        Dim ps1() As Process = Process.GetProcesses()
                        For Each ps As Process In ps1
                            If ps.ProcessName = "Ta5HspCk1" Then
                                ' DateDiff with "d" counts calendar-day boundaries, so the result
                                ' is below 1 only when the file's date and Datechk are the same
                                ' day.
                                If Math.Abs(DateDiff("d", Datechk, 作成日)) < 1 Then
                                    PTypeChk = 859746220
                                    Exit For
                                Else
                                    PTypeChk = 1
                                    Exit For
                                End If
                            End If
                            ' Every process that does not match sets PTypeChk to 1 and the loop
                            ' continues, so the result stays 1 unless the named process is found
                            ' and ends the loop.
                            PTypeChk = 1
                        Next
                    ElseIf k干支 = "精密耐震診断" Then
                        Dim ps2() As Process = Process.GetProcesses()
                        For Each pk As Process In ps2
                            If pk.ProcessName = "Ta5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, 作成日)) < 1 Then
                                    PTypeChk = 859746225
                                    Exit For
                                Else
                                    PTypeChk = 1
                                    Exit For
                                End If
                            End If
                            PTypeChk = 1
                        Next
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else
                ' The stored values are Base64 text decoded as UTF-8; PASSWORD3 is decoded only
                ' when a value exists.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then
                    Close()
                End If
                Dim bytArr As Byte() = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(bytArr)
                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                If PASSWORD3 = "" Then
                Else
                    Dim bytArr1 As Byte() = System.Convert.FromBase64String(PASSWORD3)
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(bytArr1)
                End If

                ' Time_PASSWORD(0) joins one piece from each of four settings. A setting counts
                ' only if it is exactly 4 characters long. The piece is Mid(baba, TegWbb, TegWbb),
                ' so with TegWbb 2 it would be characters 2 and 3.
                Time_PASSWORD(0) = ""
                Dim baba As String = GetSetting("MineLix", "Settei", "Ktsc01", "")
                If Len(baba) = 4 Then
                    Time_PASSWORD(0) = Mid(baba, TegWbb, TegWbb)
                End If
                baba = GetSetting("MineLix", "Settei", "Ktsc02", "")
                If Len(baba) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(baba, TegWbb, TegWbb)
                End If
                baba = GetSetting("MineLix", "Settei", "Ktsc03", "")
                If Len(baba) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(baba, TegWbb, TegWbb)
                End If
                baba = GetSetting("MineLix", "Settei", "Ktsc04", "")
                If Len(baba) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(baba, TegWbb, TegWbb)
                End If

                Time_PASSWORD(3) = ""
                ' Time_PASSWORD(3) is built from the current user's registry subkey abkTaPw in the
                ' same way. A missing subkey leaves it empty, and a missing value has length 0, so
                ' it is skipped.
                Dim regkey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser
                regkey = regkey.OpenSubKey(abkTaPw)
                If regkey Is Nothing Then
                Else
                    baba = regkey.GetValue("ProNo01")
                    If Len(baba) = 4 Then
                        Time_PASSWORD(3) = Mid(baba, TegWbb, TegWbb)
                    End If

                    baba = regkey.GetValue("ProNo02")
                    If Len(baba) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(baba, TegWbb, TegWbb)
                    End If

                    baba = regkey.GetValue("ProNo03")
                    If Len(baba) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(baba, TegWbb, TegWbb)
                    End If

                    baba = regkey.GetValue("ProNo04")
                    If Len(baba) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(baba, TegWbb, TegWbb)
                    End If
                End If
                ' PTypeChk is set to 1 before PasswordCHK10 runs, and PasswordCHK10 is called only
                ' for a non-empty PASSWORD1, so the value stays 1 unless that call changes it.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    PasswordCHK10()
                End If
            End If
            ' Close does not leave this Sub, so execution still reaches the print gates below.
            If PTypeChk = 1 Then
                Close()
            End If
        End If
        ' Unless PTypeChk holds one of the two accepted values, each part prints only when
        ' Siyoban5 is non-empty and its own confirmation field has its expected value. Here
        ' PrintkakuninChk3 must be 47 before anything is drawn.
        If PTypeChk <> 859746225 And PTypeChk <> 759746315 Then
            If Siyoban5 = "" Or PrintkakuninChk3 <> 47 Then
                Exit Sub
            End If
        End If

        'ページ単位をmm指定
        g.PageUnit = GraphicsUnit.Millimeter
        If HokokusyoBango = 2 Then

            myPen.Width = 0.3
            InjiTop = PTop
            InjiWW1 = InjiTop
            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 181, InjiTop)

            myFontSize = 12
            myFont.Dispose()
            myFont = New Font(InsatuFont, myFontSize, FontStyle.Regular)
            '文字列と書式を指定
            Dim sf As New StringFormat()
            W = "□　筋かい高さ補正及び面材高さ補正一覧　□"
            Dim sz As SizeF = g.MeasureString(W, myFont, 5000, sf)
            '文字列の描画
            Dim x As Single = PLeft + 5
            Dim y As Single = InjiTop + 5 - sz.Height / 2
            g.DrawString(W, myFont, Brushes.Black, x, y)

            InjiTop = InjiTop + 10

            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 181, InjiTop)
        Else
            myPen.Width = 0.3
            InjiTop = PTop
            InjiWW1 = InjiTop
            myBrush.Color = ColorTranslator.FromOle(RGB(208, 208, 208))
            Pointchk(1) = PLeft
            Pointchk(2) = InjiTop
            Pointchk(3) = 181
            Pointchk(4) = 10

            g.FillRectangle(myBrush, Pointchk(1), Pointchk(2), Pointchk(3), Pointchk(4))
            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 181, InjiTop)

            myFontSize = 16
            myFont.Dispose()
            myFont = New Font(InsatuFont, myFontSize, FontStyle.Regular)
            '文字列と書式を指定
            Dim sf As New StringFormat()
            W = "筋かい高さ補正及び面材高さ補正一覧"
            Dim sz As SizeF = g.MeasureString(W, myFont, 5000, sf)
            '文字列の描画
            Dim x As Single = PLeft + (181 - sz.Width) / 2
            Dim y As Single = InjiTop + 5 - sz.Height / 2
            g.DrawString(W, myFont, Brushes.Black, x, y)

            InjiTop = InjiTop + 10

            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 181, InjiTop)

            g.DrawLine(myPen, PLeft, InjiWW1, PLeft, InjiTop)
            g.DrawLine(myPen, PLeft + 181, InjiWW1, PLeft + 181, InjiTop)

        End If
        ' The second gate runs after the band is drawn, so a failure here leaves the band on the
        ' page without its notes.
        If PTypeChk <> 859746225 And PTypeChk <> 759746315 Then
            If Siyoban5 = "" Or PrintkakuninChk4 <> 88 Then
                Exit Sub
            End If
        End If
        myFontSize = 8
        myFont.Dispose()
        myFont = New Font(InsatuFont, myFontSize, FontStyle.Regular)
        ' W is set before the next gate, so an early exit still leaves this note in the shared W.
        W = "※壁内法高の行は、内法高/壁長>3.5の場合、筋かいの基準耐力・剛性を補正する"

        If PTypeChk <> 859746225 And PTypeChk <> 759746315 Then
            If Siyoban5 = "" Or PrintkakuninChk6 <> 63 Then
                Exit Sub
            End If
        End If
        '文字列と書式を指定
        Dim sf1 As New StringFormat()
        Dim sz1 As SizeF = g.MeasureString(W, myFont, 6000, sf1)
        '文字列の描画
        Dim x1 As Single = PLeft + 178 - sz1.Width
        ' The first note is centred 3 mm below InjiTop and the second 6 mm below it, both inside
        ' the strip under the band.
        Dim y1 As Single = InjiTop + 3 - sz1.Height / 2
        g.DrawString(W, myFont, Brushes.Black, x1, y1)

        ' x1 is recomputed from the first note's width and the second note is not measured, so
        ' both notes start at the same left edge.
        x1 = PLeft + 178 - sz1.Width
        y1 = InjiTop + 6 - sz1.Height / 2

        W = "※基準耐力の合計が、14kNを超える場合は、14kNとする"

        g.DrawString(W, myFont, Brushes.Black, x1, y1)
        myFont.Dispose()
        myBrush.Dispose()
        myPen.Dispose()

    End Sub

    '壁充足率凡例　印刷ルーチン-------------------------------------------------------------------------------
    Private Sub 充足率凡例(ByVal g As Graphics)
        'Penオブジェクトの作成
        Dim myPen As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim myBrush As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim myFontSize As Single = 9
        Dim myFont As New Font(InsatuFont, myFontSize, FontStyle.Regular)
        Dim myPoints(2) As Point
        myPoints(0) = New Point(-3000, -3000)
        myPoints(1) = New Point(-1000, -3000)
        myPoints(2) = New Point(-2500, -500)
        Dim Pointchk(4) As Single
        'ページ単位をmm指定
        g.PageUnit = GraphicsUnit.Millimeter
        If HokokusyoBango = 2 Then

            myPen.Width = 0.3
            InjiTop = PTop
            InjiWW1 = InjiTop
            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 181, InjiTop)

            myFontSize = 12
            myFont.Dispose()
            myFont = New Font(InsatuFont, myFontSize, FontStyle.Regular)
            '文字列と書式を指定
            Dim sf As New StringFormat()


            ' MMkai 1 to 3 picks the floor number in the title. Any other value keeps whatever W
            ' held before, which then gets printed.
            If MMkai = 1 Then
                W = "□　１階壁充足率計算　□"
            End If
            If MMkai = 2 Then
                W = "□　２階壁充足率計算　□"
            End If
            If MMkai = 3 Then
                W = "□　３階壁充足率計算　□"
            End If
            Dim sz As SizeF = g.MeasureString(W, myFont, 5000, sf)
            '文字列の描画
            Dim x As Single = PLeft + 5
            Dim y As Single = InjiTop + 5 - sz.Height / 2
            g.DrawString(W, myFont, Brushes.Black, x, y)

            InjiTop = InjiTop + 10

            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 181, InjiTop)
        Else
            myPen.Width = 0.3
            InjiTop = PTop
            InjiWW1 = InjiTop
            myBrush.Color = ColorTranslator.FromOle(RGB(208, 208, 208))
            Pointchk(1) = PLeft
            Pointchk(2) = InjiTop
            Pointchk(3) = 181
            Pointchk(4) = 10

            g.FillRectangle(myBrush, Pointchk(1), Pointchk(2), Pointchk(3), Pointchk(4))
            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 181, InjiTop)

            myFontSize = 16
            myFont.Dispose()
            myFont = New Font(InsatuFont, myFontSize, FontStyle.Regular)
            '文字列と書式を指定
            Dim sf As New StringFormat()

            If MMkai = 1 Then
                W = "１階壁充足率計算"
            End If
            If MMkai = 2 Then
                W = "２階壁充足率計算"
            End If
            If MMkai = 3 Then
                W = "３階壁充足率計算"
            End If
            ' Measuring after choosing W gives the width needed for the centring on the next line.
            Dim sz As SizeF = g.MeasureString(W, myFont, 5000, sf)
            '文字列の描画
            Dim x As Single = PLeft + (181 - sz.Width) / 2
            Dim y As Single = InjiTop + 5 - sz.Height / 2
            g.DrawString(W, myFont, Brushes.Black, x, y)

            InjiTop = InjiTop + 10

            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 181, InjiTop)

            g.DrawLine(myPen, PLeft, InjiWW1, PLeft, InjiTop)
            g.DrawLine(myPen, PLeft + 181, InjiWW1, PLeft + 181, InjiTop)

        End If
        myFont.Dispose()
        myBrush.Dispose()
        myPen.Dispose()
    End Sub

    '斜め軸位置タイトル見出し作成---------------------------------------------------------------------------------------
    Private Sub 斜め軸位置タイトル作成(ByVal g As Graphics)
        ' A 9 pt font is created and then replaced by 12 pt before any drawing, so only the 12 pt
        ' size is used.
        Dim myFontSize As Single = 9
        Dim myFont As New Font(InsatuFont, myFontSize, FontStyle.Regular)
        '文字列と書式を指定
        Dim sf As New StringFormat()
        myFontSize = 12
        myFont.Dispose()
        myFont = New Font(InsatuFont, myFontSize, FontStyle.Regular)
        W = "斜 め 通 表 示"
        Dim sz As SizeF = g.MeasureString(W, myFont, 1000, sf)
        Dim x As Single
        Dim y As Single
        '文字列の描画
        x = PLeft + (170 - sz.Width) / 2
        y = PTop + 2
        g.DrawString(W, myFont, Brushes.Black, x, y)
        myFont.Dispose()
    End Sub

End Class
