' Several routines of the main CAD form that share its form-level state. The hit-test routine
' compares the cursor position WX, WY with each axis label drawn for the SinData rows and, failing
' that, with the axis lines themselves within SakuzuGosa, and leaves the answer in
' TorisinHenNasiChk. The password routine derives comparison values from Time_PASSWORD and checks
' PASSWORD1 and PASSWORD3 against them, recording the outcome in PTypeChk and rebuilding
' Time_PASSWORD(2). MojiC replaces abeTaPw with its decoded text, so a second call would decode
' text that is already decoded. The remaining routines warn when no CadData row is marked 9 and
' lay out the legend panel beside main_bord for two display modes.
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Drawing.Printing

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '取り心
    Private Sub TorisinHenNasi()

        ' Sets TorisinHenNasiChk to True when the cursor (WX, WY) is inside any axis label box,
        ' or, if no label is hit, within SakuzuGosa of an axis line of the direction chosen by
        ' WorkStyle.
        Dim BackupName(4) As Integer

        Dim Line(), ImageYOKO, ImageTATE, DangouNo As Integer
        Dim irr_R_Rat_H, irr_H_Rat_W, G_ShakyouR, centerX, centerY, FontSize As Integer
        Dim fText As Font
        Dim NaibuSX, NaibuEX, NaibuSY, NaibuEY As Integer

        Dim x, y, W As Single
        Dim strPrint As String
        Dim Hattidenntenn As Single     '発治点座標
        Dim Pen As System.Drawing.Pen
        Dim Chose, Hissi, MyPlan, Hattiten, Hattiten2, KASIKESI, Ccount As Integer
        Dim ban As Integer
        Dim Drawstring_SizeF As SizeF
        ' The font size is 300 up to a scaleFactor of 0.04 and shrinks in inverse proportion above
        ' that, e.g. 0.08 gives Fix(300*0.04/0.08)=150.
        FontSize = 300
        If scaleFactor > 0.04 Then
            FontSize = Microsoft.VisualBasic.Fix(FontSize * 0.04 / scaleFactor)
        End If

        fText = New System.Drawing.Font("ＭＳ Ｐゴシック", FontSize, FontStyle.Bold)
        Dim Drawstring_Format As New System.Drawing.StringFormat

        ' The flag is cleared first so callers never see a stale True; the early exit disposes the
        ' font and format because no loop will use them.
        TorisinHenNasiChk = False
        If SinCount = 0 Then
            fText.Dispose()
            Drawstring_Format.Dispose()
            Exit Sub
        End If

        For ban = 1 To SinCount
            ' Visible width and height in model units, e.g. 800 px at scaleFactor 0.04 gives
            ' 20000; with GentenX 0 the window runs from -10000 to 10000, and GentenX shifts it
            ' left while GentenY shifts it up.
            strPrint = Int(main_bord.Width / scaleFactor)
            h = Int(main_bord.Height / scaleFactor)
            NaibuSX = Int((-CDbl(strPrint) / 2) - CDbl(strPrint) * GentenX)
            NaibuEX = Int((CDbl(strPrint) / 2) - CDbl(strPrint) * GentenX)
            NaibuEY = Int((h / 2) + h * GentenY)
            NaibuSY = Int((-h / 2) + h * GentenY)
            ' The empty branches leave the window as is; otherwise, including any ScaleHyoji
            ' outside 0 to 4, the left and bottom edges move inward by 45/scaleFactor, e.g. 1125
            ' units at 0.04.
            If ScaleHyoji = 0 And scaleFactor > 0.04 Then
            ElseIf ScaleHyoji = 1 And scaleFactor > 0.045 Then
            ElseIf ScaleHyoji = 2 And scaleFactor > 0.05 Then
            ElseIf ScaleHyoji = 3 And scaleFactor > 0.055 Then
            ElseIf ScaleHyoji = 4 And scaleFactor > 0.06 Then
            Else
                NaibuSX = Int(NaibuSX + 45 / scaleFactor)
                NaibuSY = Int(NaibuSY + 45 / scaleFactor)
            End If
            Dim printFont As Font 'プリント用フォント
            '_____________________________________________
            If SinData(ban, 0) = 1 Then
                'X方向
                If 任意軸名ToolStripMenuItem.Checked = True Then
                    ' A stored "0" in column 18 means no custom name, so an empty label is
                    ' measured.
                    If SinData(ban, 18) = "0" Then
                        strPrint = ""
                    Else
                        strPrint = SinData(ban, 18)
                    End If
                ElseIf デフォルトToolStripMenuItem.Checked = True Then
                    strPrint = "X" & SinData(ban, 9)
                Else
                    If XJikumei = 0 Then
                        strPrint = "X" & SinData(ban, 9)    'X方向標示は、初期値なので、数字のみに変換して表示。
                    ElseIf XJikumei = 3 Then
                        strPrint = SinData(ban, 9)
                    Else
                        ' Other XJikumei values go through JikumeiHenko, which reads JikumeiHoko
                        ' and JikumeiSuji and returns the label in JikuNameHen.
                        JikumeiHoko = 1
                        JikumeiSuji = SinData(ban, 9)
                        Call JikumeiHenko()
                        strPrint = JikuNameHen
                    End If
                End If
                ' The two ScaleTransform calls cancel, so the text is measured with Y flipped and
                ' gM's transform is left as it was.
                gM.ScaleTransform(1, -1)
                Drawstring_SizeF = gM.MeasureString(strPrint, fText, 4000, Drawstring_Format)
                ' The label is centred on the line's X from column 1 and sits 200 units beyond the
                ' bottom edge; y is in flipped space, e.g. NaibuSY -10000 and height 300 give
                ' y=9500, so WY must lie from -9800 to -9500.
                x = Int(Val(SinData(ban, 1))) - Math.Round(Drawstring_SizeF.Width / 2, 0)
                y = -NaibuSY - Math.Round(Drawstring_SizeF.Height, 0) - 200
                gM.ScaleTransform(1, -1)

                ' Any hit sets the flag; later rows cannot clear it.
                If WY >= (-y - Drawstring_SizeF.Height) And WY <= (-y) And WX >= x And WX <= (x + Drawstring_SizeF.Width) Then
                    TorisinHenNasiChk = True
                End If
            ElseIf SinData(ban, 0) = 2 Then
                'Y方向
                If 任意軸名ToolStripMenuItem.Checked = True Then
                    If SinData(ban, 18) = "0" Then
                        strPrint = ""
                    Else
                        strPrint = SinData(ban, 18)
                    End If
                ElseIf デフォルトToolStripMenuItem.Checked = True Then
                    strPrint = "Y" & SinData(ban, 9)
                Else
                    If YJikumei = 0 Then
                        strPrint = "Y" & SinData(ban, 9)    'Y方向標示は、初期値なので、数字のみに変換して表示。
                    ElseIf YJikumei = 3 Then
                        strPrint = SinData(ban, 9)
                    Else
                        JikumeiHoko = 2
                        JikumeiSuji = SinData(ban, 9)
                        Call JikumeiHenko()
                        strPrint = JikuNameHen
                    End If
                End If
                gM.ScaleTransform(1, -1)
                Drawstring_SizeF = gM.MeasureString(strPrint, fText, 4000, Drawstring_Format)
                ' Y labels start 100 units right of the left edge and are centred vertically on
                ' the line's Y from column 2.
                x = NaibuSX + 100
                y = -Int(Val(SinData(ban, 2))) - Math.Round(Drawstring_SizeF.Height / 2, 0)
                gM.ScaleTransform(1, -1)

                If WY >= (-y - Drawstring_SizeF.Height) And WY <= (-y) And WX >= x And WX <= (x + Drawstring_SizeF.Width) Then
                    TorisinHenNasiChk = True
                End If
            End If
        Next ban
        fText.Dispose()
        Drawstring_Format.Dispose()

        ' A label hit takes precedence, so the line test below runs only when no label was hit.
        If TorisinHenNasiChk = True Then
            Exit Sub
        End If

        Call PointStyleSelect()

        ' WorkStyle, read after PointStyleSelect, picks the line test: 22 tests X lines against
        ' WX, 21 tests Y lines against WY, and any other value leaves the flag False. E.g. a line
        ' at 3640 with SakuzuGosa 100 matches WX from 3540 to 3740.
        If WorkStyle = 22 Then
            For ban = 1 To SinCount
                If SinData(ban, 0) = 1 And SinData(ban, 1) - SakuzuGosa <= WX And SinData(ban, 1) + SakuzuGosa >= WX Then
                    TorisinHenNasiChk = True
                    Exit Sub
                End If
            Next ban
        ElseIf WorkStyle = 21 Then
            For ban = 1 To SinCount
                If SinData(ban, 0) = 2 And SinData(ban, 2) - SakuzuGosa <= WY And SinData(ban, 2) + SakuzuGosa >= WY Then
                    TorisinHenNasiChk = True
                    Exit Sub
                End If
            Next ban
        End If

    End Sub

    ''' <summary>
    ''' Unequal Time_PASSWORD(0) and (3) set PTypeChk to 1 at once; a PASSWORD1 without the expected
    ''' prefix and suffix exits leaving both PTypeChk and Time_PASSWORD(2) untouched.
    ''' </summary>
    Private Sub PasswordCHK14()
        Dim Keta As Integer
        Dim DH, KEN, PSH As String

        If Time_PASSWORD(0) <> Time_PASSWORD(3) Then
            PTypeChk = 1
            Exit Sub
        End If

        DH = "" : KEN = "" : PSH = ""
        'キー無し-----------------------
        If Microsoft.VisualBasic.Left(PASSWORD1, TcgWbb) <> abcTaPw Then
            Exit Sub
        Else
            If Microsoft.VisualBasic.Right(PASSWORD1, TdgWbb) <> abdTaPw Then
                Exit Sub
            End If
            'キー無しの接続
            KEN = Microsoft.VisualBasic.Mid(PASSWORD1, 6)
            If Microsoft.VisualBasic.Right(KEN, TdgWbb) = abdTaPw Then
                If Microsoft.VisualBasic.Right(KEN, TdgWbb) = abdTaPw Then
                    DH = Microsoft.VisualBasic.Left(KEN, InStr(KEN, abdTaPw) - 1)
                    KEN = DH
                    DH = ""
                End If
            End If
            Dim sinpa As String
            ' Hyphens are dropped so only the digit characters remain in DH.
            For Keta = 1 To Len(KEN)
                sinpa = Microsoft.VisualBasic.Mid(KEN, Keta, 1)
                If sinpa <> "-" Then
                    DH = DH & sinpa
                End If
            Next Keta
            KEN = "" : PSH = ""
            ' Each odd position starts a TegWbb-character slice that is read as a number and
            ' turned into the character with that code; the result is read back as a number and
            ' divided by TegWbb.
            For Keta = 1 To Len(DH) Step 2
                KEN = KEN & Microsoft.VisualBasic.ChrW(Microsoft.VisualBasic.Mid(DH, Keta, TegWbb))
            Next Keta
            KEN = Trim(Microsoft.VisualBasic.Str(Val(KEN) / TegWbb))
            PSH = PSH & Microsoft.VisualBasic.Mid(KEN, 1, TegWbb)
            PSH = PSH & Microsoft.VisualBasic.Mid(KEN, TcgWbb, TegWbb)
            PSH = PSH & Microsoft.VisualBasic.Mid(KEN, TbgWbb, TegWbb)
            PSH = PSH & Microsoft.VisualBasic.Mid(KEN, TdgWbb, TegWbb)
            If Microsoft.VisualBasic.Right(PASSWORD1, TdgWbb) = abdTaPw Then
                DH = Trim(Microsoft.VisualBasic.Str(Val(PSH) - TagWbb))
            End If
            ' Left-pads to eight characters, e.g. "1234567" becomes "01234567", so the
            ' fixed-position slices below always find text.
            If Len(DH) < 8 Then
                For Keta = 1 To (8 - Len(DH))
                    DH = "0" & DH
                Next
            End If

            KEN = ""
            KEN = KEN & Microsoft.VisualBasic.Mid(DH, 1, TegWbb)
            KEN = KEN & Microsoft.VisualBasic.Mid(DH, TbgWbb, TegWbb)
            KEN = KEN & Microsoft.VisualBasic.Mid(DH, TcgWbb, TegWbb)
            KEN = KEN & Microsoft.VisualBasic.Mid(DH, TdgWbb, TegWbb)

            ' The rebuilt value is scaled, padded to eight characters and must equal both
            ' Time_PASSWORD entries; a match with the expected suffix gives 759746300, a mismatch
            ' gives 1.
            KEN = Trim(Microsoft.VisualBasic.Str(Val(KEN) * TdgWbb))

            If Len(KEN) < 8 Then
                For Keta = 1 To (8 - Len(KEN))
                    KEN = "0" & KEN
                Next
            End If
            If KEN = Time_PASSWORD(0) And KEN = Time_PASSWORD(3) Then
                If Microsoft.VisualBasic.Right(PASSWORD1, 3) = abdTaPw Then
                    PTypeChk = 759746300
                End If
            Else
                PTypeChk = 1
            End If
        End If
        '---------------------------------------------------
        Time_PASSWORD(2) = ""
        Dim BBB(2) As String

        ' Each character of Time_PASSWORD(0) is replaced by its decimal code, e.g. "AB" becomes
        ' "6566"; the first eight digits and the remainder are scaled separately and wrapped in
        ' the three markers.
        For Keta = 1 To Len(Time_PASSWORD(0))
            Time_PASSWORD(2) &= Trim(Microsoft.VisualBasic.Str(AscW(Microsoft.VisualBasic.Mid(Time_PASSWORD(0), Keta, 1))))
        Next
        '２個いっしょ
        BBB(0) = Trim(Microsoft.VisualBasic.Str(Val(Microsoft.VisualBasic.Left(Time_PASSWORD(2), 8)) * TbgWbb))
        BBB(1) = Trim(Microsoft.VisualBasic.Str(Val(Microsoft.VisualBasic.Mid(Time_PASSWORD(2), 9)) * TcgWbb))
        Time_PASSWORD(2) = abgTaPw & BBB(0) & abhTaPw & BBB(1) & abiTaPw

        ' PASSWORD3 is checked only when the first stage did not fail; an empty PASSWORD3 keeps
        ' the current PTypeChk.
        If PTypeChk <> 1 Then
            If PASSWORD3 = "" Then
                Exit Sub
            ElseIf Microsoft.VisualBasic.Left(PASSWORD3, TcgWbb) = abeTaPw And Microsoft.VisualBasic.Right(PASSWORD3, TdgWbb) = abfTaPw Then
                BBB(0) = Microsoft.VisualBasic.Mid(PASSWORD3, 6)
                BBB(0) = Microsoft.VisualBasic.Left(BBB(0), Len(BBB(0)) - TdgWbb)

                ' The two parts around abhTaPw are rescaled and compared in swapped order against
                ' Time_PASSWORD(2); a match gives 759746315, anything else 759746300.
                BBB(1) = Trim(Str(Val(Microsoft.VisualBasic.Left(BBB(0), InStr(BBB(0), abhTaPw) - 1)) / TdgWbb * TcgWbb))
                BBB(2) = Trim(Str(Val(Microsoft.VisualBasic.Mid(BBB(0), InStr(BBB(0), abhTaPw) + 1)) / TegWbb * TbgWbb))

                If Time_PASSWORD(2) = (abgTaPw & BBB(2) & abhTaPw & BBB(1) & abiTaPw) Then
                    PTypeChk = 759746315
                Else
                    PTypeChk = 759746300
                End If
            Else
                PTypeChk = 759746300
            End If
        End If
    End Sub

    ''' <summary>
    ''' Overwrites abeTaPw with the UTF-8 text of its Base64 decoding; text that is not valid Base64
    ''' makes FromBase64String throw a FormatException.
    ''' </summary>
    Private Sub MojiC()
        Dim bytData() As Byte '取得されたデータを一時的に格納する
        Dim str As String
        Dim baseStr As String

        baseStr = abeTaPw

        'base64文字列をデコードしてバイト配列を取得する
        bytData = System.Convert.FromBase64String(baseStr)
        'バイト配列を文字列に変換
        str = System.Text.Encoding.UTF8.GetString(bytData)

        abeTaPw = str
    End Sub

    ''' <summary>
    ''' Stays silent when there are no lines or no SinData rows, or when any CadData row has 9 in
    ''' column 0; otherwise it warns that the outer columns of the framing elevation will be treated
    ''' as corner columns.
    ''' </summary>
    Private Sub DesumiChk()
        Dim Ban As Integer

        If LineCount = 0 Then Exit Sub
        If SinCount = 0 Then Exit Sub

        For Ban = 1 To LineCount
            If CadData(Ban, 0) = 9 Then
                Exit Sub
            End If
        Next Ban
        MessageBox.Show("出隅柱が、１つも指定されていません。" & vbCr & vbCr & "このままでは、軸組図に表示される両端柱を、出隅柱として、計算します。" & vbCr & vbCr & "必要ならば、各階共「柱入力」「出隅柱」で、指定" & vbCr & vbCr & "指定された柱だけを、出隅柱として、計算します。", "出隅柱無", MessageBoxButtons.OK, MessageBoxIcon.Warning)
    End Sub

    ''' <summary>
    ''' Sets the legend to the four diagonal-error classes; the group box is hidden while it is
    ''' rearranged and shown again at the end.
    ''' </summary>
    Private Sub KabeSiyo1()
        GroupBox54.Visible = False
        Label筋かい階１.Visible = False
        Label筋かい階２.Visible = False
        Label筋かい階３.Visible = False
        Label筋かい階４.Visible = False
        LineShape3.Visible = False
        LineShape4.Visible = False
        LineShape5.Visible = False
        LineShape6.Visible = False
        LineShape7.Visible = False
        LineShape8.Visible = False
        LineShape9.Visible = False
        LineShape10.Visible = False
        LineShape11.Visible = False
        LineShape12.Visible = False
        LineShape13.Visible = False
        LineShape14.Visible = False
        Panel筋かい表.Height = 90
        GroupBox54.Height = 79
        ' Aligns the panel's right edge with main_bord's right edge and its top with main_bord's
        ' top.
        Panel筋かい表.Left = main_bord.Left + main_bord.Width - Panel筋かい表.Width
        Panel筋かい表.Top = main_bord.Top
        GroupBox54.Text = "斜め誤差"
        Label筋かい数１.Text = "≧100"
        Label筋かい数２.Text = "<100"
        Label筋かい数３.Text = "<50"
        Label筋かい数４.Text = "0"
        Label筋かい数１.BackColor = ColorTranslator.FromOle(RGB(128, 255, 255))
        Label筋かい数２.BackColor = ColorTranslator.FromOle(RGB(255, 208, 255))
        Label筋かい数３.BackColor = ColorTranslator.FromOle(RGB(255, 0, 0))
        Label筋かい数４.BackColor = ColorTranslator.FromOle(RGB(208, 208, 208))
        Label筋かい数１.Left = 10
        Label筋かい数２.Left = 10
        Label筋かい数３.Left = 10
        Label筋かい数４.Left = 10
        Label筋かい数１.Width = 68
        Label筋かい数２.Width = 68
        Label筋かい数３.Width = 68
        Label筋かい数４.Width = 68
        Label筋かい数３.Visible = True
        Label筋かい数４.Visible = True
        GroupBox54.Visible = True
    End Sub

    ''' <summary>
    ''' Same layout as KabeSiyo1 but with the four joint-specification classes Ⅰ to Ⅳ, and with the
    ''' grey and red colours swapped between the third and fourth labels.
    ''' </summary>
    Private Sub KabeSiyo10()
        GroupBox54.Visible = False
        LineShape3.Visible = False
        LineShape4.Visible = False
        LineShape5.Visible = False
        LineShape6.Visible = False
        LineShape7.Visible = False
        LineShape8.Visible = False
        LineShape9.Visible = False
        LineShape10.Visible = False
        LineShape11.Visible = False
        LineShape12.Visible = False
        LineShape13.Visible = False
        LineShape14.Visible = False

        Label筋かい階１.Visible = False
        Label筋かい階２.Visible = False
        Label筋かい階３.Visible = False
        Label筋かい階４.Visible = False
        Panel筋かい表.Height = 90
        GroupBox54.Height = 79
        Panel筋かい表.Left = main_bord.Left + main_bord.Width - Panel筋かい表.Width
        Panel筋かい表.Top = main_bord.Top
        GroupBox54.Text = "接合部仕様"
        Label筋かい数１.Text = "Ⅰ"
        Label筋かい数２.Text = "Ⅱ"
        Label筋かい数３.Text = "Ⅲ"
        Label筋かい数４.Text = "Ⅳ"
        Label筋かい数１.BackColor = ColorTranslator.FromOle(RGB(128, 255, 255))
        Label筋かい数２.BackColor = ColorTranslator.FromOle(RGB(255, 208, 255))
        Label筋かい数３.BackColor = ColorTranslator.FromOle(RGB(208, 208, 208))
        Label筋かい数４.BackColor = ColorTranslator.FromOle(RGB(255, 0, 0))
        Label筋かい数１.Left = 10
        Label筋かい数２.Left = 10
        Label筋かい数３.Left = 10
        Label筋かい数４.Left = 10
        Label筋かい数１.Width = 68
        Label筋かい数２.Width = 68
        Label筋かい数３.Width = 68
        Label筋かい数４.Width = 68
        Label筋かい数３.Visible = True
        Label筋かい数４.Visible = True
        GroupBox54.Visible = True
    End Sub

End Class
