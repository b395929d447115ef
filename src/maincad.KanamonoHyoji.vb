' Draws joint hardware labels, optional values and highlight circles at grid points, then outlines
' for selected line records, all on the shared Graphics object g. KanamonoHyoji handles one grid
' point at a time. It picks a label from the result table (Hyo3Kekka1/2) or the specification
' table (SetugoSiyo1/2) for the current Kaisu, draws the label, and can draw a formatted
' SetugoKekka value below it. It then draws a circle if that value falls in a band enabled in
' HDhyojiChk. HariHyoji draws padded rectangles around CadData records that match the current
' Kaisu. Both methods read g, Kaisu and the tables as shared state, so these must be filled before
' either method is called.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    Private Sub KanamonoHyoji()
        '〈 金物表示 〉

        Dim kp(4) As Integer
        Dim myFont As Font
        Dim i As Integer, j As Integer
        Dim myBrush As SolidBrush
        Dim myPen As Pen
        Dim kotei1 As Integer
        Dim xk As Single, yk As Single
        Dim drawFormat As New StringFormat
        Dim KanaLen As SizeF
        Dim KanaMoji As String = ""

        myBrush = New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 255)))
        myPen = New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))

        kotei1 = 220
        ' Font size shrinks in inverse proportion to scaleFactor above 0.04. For example, a
        ' scaleFactor of 0.08 gives Fix(220*0.04/0.08) = 110, and 0.1 gives 88.
        If Module1.scaleFactor > 0.04 Then kotei1 = Fix(kotei1 * 0.04 / Module1.scaleFactor)
        myFont = New Font("ＭＳ Ｐゴシック", kotei1, FontStyle.Bold)

        ' Nothing is drawn unless SetugoKekkaKeisanCHK is True and KanaHyojiCHK is not 3.
        If SetugoKekkaKeisanCHK = False Then
            '+++++ 20071226
            Exit Sub
            '金物表示しない時は終了
        End If
        If KanaHyojiCHK = 3 Then
            '+++++ 20071226
            Exit Sub
        End If

        ' Table data starts at index 2 in both dimensions. Row 0 and column 0 hold the grid
        ' positions read into kp.
        For i = 0 To SetugoTenX - 1
            For j = 0 To SetugoTenY - 1

                ' Each grid point starts again with a red brush and a regular font, because the
                ' previous point may have left the gray or pink circle brush in myBrush.
                myBrush.Dispose()
                myFont.Dispose()
                myBrush = New SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 0)))
                myFont = New Font("ＭＳ Ｐゴシック", kotei1, FontStyle.Regular)

                If Kaisu = 1 Then
                    If 接合部仕様ToolStripMenuItem.Checked = False Then
                        KanaMoji = CStr(Hyo3Kekka1(i + 2, j + 2))
                        ' A leading asterisk is dropped before drawing, so "*A" is shown as "A".
                        If Microsoft.VisualBasic.Left(KanaMoji, 1) = "*" Then
                            KanaMoji = Mid(KanaMoji, 2)
                        End If
                    Else
                        'go_bassui_setugo=1：接合部仕様表で設定なし
                        If 接合部仕様ToolStripMenuItem.Checked = False Then Continue For

                        ' Code "1" shows the result text, "2" to "4" show Roman numerals, "5"
                        ' shows a dot, and any other code gives an empty label.
                        If SetugoSiyo1(i + 2, j + 2) = "1" Then
                            KanaMoji = CStr(Hyo3Kekka1(i + 2, j + 2))
                            If Microsoft.VisualBasic.Left(KanaMoji, 1) = "*" Then
                                KanaMoji = Mid(KanaMoji, 2)
                            End If
                        ElseIf SetugoSiyo1(i + 2, j + 2) = "2" Then
                            KanaMoji = "Ⅱ"
                        ElseIf SetugoSiyo1(i + 2, j + 2) = "3" Then
                            KanaMoji = "Ⅲ"
                        ElseIf SetugoSiyo1(i + 2, j + 2) = "4" Then
                            KanaMoji = "Ⅳ"
                        ElseIf SetugoSiyo1(i + 2, j + 2) = "5" Then
                            KanaMoji = "●"
                        Else
                            KanaMoji = ""
                        End If
                    End If
                ElseIf Kaisu = 2 Then
                    If 接合部仕様ToolStripMenuItem.Checked = False Then
                        KanaMoji = CStr(Hyo3Kekka2(i + 2, j + 2))
                        If Microsoft.VisualBasic.Left(KanaMoji, 1) = "*" Then
                            KanaMoji = Mid(KanaMoji, 2)
                        End If
                    Else
                        'go_bassui_setugo=1：接合部仕様表で設定なし
                        If 接合部仕様ToolStripMenuItem.Checked = False Then Continue For

                        If SetugoSiyo2(i + 2, j + 2) = "1" Then
                            KanaMoji = CStr(Hyo3Kekka2(i + 2, j + 2))
                            If Microsoft.VisualBasic.Left(KanaMoji, 1) = "*" Then
                                KanaMoji = Mid(KanaMoji, 2)
                            End If
                        ElseIf SetugoSiyo2(i + 2, j + 2) = "2" Then
                            KanaMoji = "Ⅱ"
                        ElseIf SetugoSiyo2(i + 2, j + 2) = "3" Then
                            KanaMoji = "Ⅲ"
                        ElseIf SetugoSiyo2(i + 2, j + 2) = "4" Then
                            KanaMoji = "Ⅳ"
                        ElseIf SetugoSiyo2(i + 2, j + 2) = "5" Then
                            KanaMoji = "●"
                        Else
                            KanaMoji = ""
                        End If
                    End If
                End If
                'go_V_setugo_heimen=1：V 接合部は平面を作る
                If SetugoHeimenChk = 1 Then
                    If InStr(KanaMoji, "い") > 0 Then
                        Continue For
                        'V接合部は表面
                    End If
                End If
                ' A label of "-" is shown as "???".
                If KanaMoji = "-" Then
                    KanaMoji = "???"
                End If

                ' Text is drawn with the y axis flipped and then restored by the second
                ' ScaleTransform call. Because the scale is prepended, the point (x, -kp(2)+100)
                ' lands at old y = kp(2)-100, which keeps the glyphs upright near the grid point.
                g.ScaleTransform(1, -1)
                ' Positions always come from Hyo3Kekka1's header row and column, whichever floor
                ' is shown.
                kp(1) = Int(Val(Hyo3Kekka1(i + 2, 0)))
                kp(2) = Int(Val(Hyo3Kekka1(0, j + 2)))
                KanaLen = g.MeasureString(KanaMoji, myFont, 3000, drawFormat)

                'DrawString("アルファベット", フォント, ブラシ, X座標, Y座標)
                xk = kp(1) + 100
                yk = -kp(2) + 100
                g.DrawString(KanaMoji, myFont, myBrush, xk, yk)
                g.ScaleTransform(1, -1)

                '金物文字の後ろに設定値
                myBrush.Dispose()
                myFont.Dispose()
                myBrush = New SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 0)))
                myFont = New Font("ＭＳ Ｐゴシック", kotei1, FontStyle.Regular)

                ' When KanaHyojiCHK is 2, the SetugoKekka value is drawn in "0.00" format 300
                ' units beyond the label along the flipped y axis.
                If KanaHyojiCHK = 2 Then
                    If Kaisu = 1 Then
                        If 接合部仕様ToolStripMenuItem.Checked = False Then
                            KanaMoji = Format(SetugoKekka1(i + 2, j + 2), "0.00")
                        Else
                            If 接合部仕様ToolStripMenuItem.Checked = True Then
                                If SetugoSiyo1(i + 2, j + 2) <> "1" Then
                                    ' With the specification menu checked, the value is drawn only
                                    ' for code "1". Other codes jump straight to the circle step.
                                    GoTo 113
                                End If
                                KanaMoji = Format(SetugoKekka1(i + 2, j + 2), "0.00")
                            End If
                        End If
                    ElseIf Kaisu = 2 Then
                        If 接合部仕様ToolStripMenuItem.Checked = False Then
                            KanaMoji = Format(SetugoKekka2(i + 2, j + 2), "0.00")
                        Else
                            If 接合部仕様ToolStripMenuItem.Checked = True Then
                                If SetugoSiyo2(i + 2, j + 2) <> "1" Then
                                    GoTo 113
                                End If
                                KanaMoji = Format(SetugoKekka2(i + 2, j + 2), "0.00")
                            End If
                        End If
                    End If

                    ' A value that formats to "0.00" is not drawn.
                    If KanaMoji = "0.00" Then GoTo 113

                    g.ScaleTransform(1, -1)
                    kp(1) = Int(Val(Hyo3Kekka1(i + 2, 0)))
                    kp(2) = Int(Val(Hyo3Kekka1(0, j + 2)))
                    KanaLen = g.MeasureString(KanaMoji, myFont, 3000, drawFormat)

                    'DrawString("アルファベット", フォント, ブラシ, X座標, Y座標)
                    xk = kp(1) + 100
                    yk = -kp(2) + 100 + 300
                    g.DrawString(KanaMoji, myFont, myBrush, xk, yk)
                    g.ScaleTransform(1, -1)
                End If
113:
                ' The circle defaults to a black outline with a gray fill.
                myPen.Dispose()
                myBrush.Dispose()
                myPen = New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
                myBrush = New SolidBrush(ColorTranslator.FromOle(RGB(128, 128, 128)))

                ' Only Kaisu 1 or 2 produces a circle. On floor 1, with the specification menu
                ' checked, only code "1" points are eligible.
                If Kaisu = 1 Then
                    If 接合部仕様ToolStripMenuItem.Checked = True AndAlso SetugoSiyo1(i + 2, j + 2) <> "1" Then
                        Continue For
                    End If

                    ' Bands are tested from highest to lowest: above 5.6 (index 5), (4.7, 5.6]
                    ' (4), (3.7, 4.7] (3), (2.8, 3.7] (2), (1.8, 2.8] (1), and (1.6, 1.8] (0). On
                    ' floor 1 a match in either SetugoKekka1 or SetugoKekka2 counts. For example,
                    ' a SetugoKekka1 value of 3.0 with HDhyojiChk(2) = 1 draws a circle. Values of
                    ' 1.6 or less never draw one.
                    If HDhyojiChk(5) = 1 And _
                        (Val(SetugoKekka1(i + 2, j + 2)) > 5.6 Or Val(SetugoKekka2(i + 2, j + 2)) > 5.6) Then
                        GoTo 9113
                    ElseIf HDhyojiChk(4) = 1 And _
                        (Val(SetugoKekka1(i + 2, j + 2)) > 4.7 And Val(SetugoKekka1(i + 2, j + 2)) <= 5.6 Or _
                        Val(SetugoKekka2(i + 2, j + 2)) > 4.7 And Val(SetugoKekka2(i + 2, j + 2)) <= 5.6) Then
                        GoTo 9113
                    ElseIf HDhyojiChk(3) = 1 And _
                        (Val(SetugoKekka1(i + 2, j + 2)) > 3.7 And Val(SetugoKekka1(i + 2, j + 2)) <= 4.7 Or _
                        Val(SetugoKekka2(i + 2, j + 2)) > 3.7 And Val(SetugoKekka2(i + 2, j + 2)) <= 4.7) Then
                        GoTo 9113
                    ElseIf HDhyojiChk(2) = 1 And _
                        (Val(SetugoKekka1(i + 2, j + 2)) > 2.8 And Val(SetugoKekka1(i + 2, j + 2)) <= 3.7 Or _
                        Val(SetugoKekka2(i + 2, j + 2)) > 2.8 And Val(SetugoKekka2(i + 2, j + 2)) <= 3.7) Then
                        GoTo 9113
                    ElseIf HDhyojiChk(1) = 1 And _
                        (Val(SetugoKekka1(i + 2, j + 2)) > 1.8 And Val(SetugoKekka1(i + 2, j + 2)) <= 2.8 Or _
                        Val(SetugoKekka2(i + 2, j + 2)) > 1.8 And Val(SetugoKekka2(i + 2, j + 2)) <= 2.8) Then
                        GoTo 9113
                    ElseIf HDhyojiChk(0) = 1 And _
                        (Val(SetugoKekka1(i + 2, j + 2)) > 1.6 And Val(SetugoKekka1(i + 2, j + 2)) <= 1.8 Or _
                        Val(SetugoKekka2(i + 2, j + 2)) > 1.6 And Val(SetugoKekka2(i + 2, j + 2)) <= 1.8) Then
                        GoTo 9113
                    Else
                        Continue For
                    End If
9113:
                    ' On floor 1, a point with an empty result label gets a red outline and pink
                    ' fill instead of black and gray.
                    If Hyo3Kekka1(i + 2, j + 2) = "" Then
                        myPen.Dispose()
                        myBrush.Dispose()
                        myPen = New Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))
                        myBrush = New SolidBrush(ColorTranslator.FromOle(RGB(255, 204, 255)))
                    End If

                    kp(1) = Int(Val(Hyo3Kekka1(i + 2, 0)))
                    kp(2) = Int(Val(Hyo3Kekka1(0, j + 2)))
                    ' The circle is 340 units across and centred on the grid point, drawn without
                    ' the y flip used for text.
                    g.FillEllipse(myBrush, kp(1) - 170, kp(2) - 170, 340, 340)
                    g.DrawEllipse(myPen, kp(1) - 170, kp(2) - 170, 340, 340)
                ElseIf Kaisu = 2 Then
                    If 接合部仕様ToolStripMenuItem.Checked = True AndAlso SetugoSiyo2(i + 2, j + 2) <> "1" Then
                        Continue For
                    End If

                    ' Floor 2 tests the same bands against SetugoKekka2 only, and always keeps the
                    ' black and gray pen and brush.
                    If HDhyojiChk(5) = 1 And _
                        Val(SetugoKekka2(i + 2, j + 2)) > 5.6 Then
                        GoTo 9213
                    ElseIf HDhyojiChk(4) = 1 And _
                        (Val(SetugoKekka2(i + 2, j + 2)) > 4.7 And Val(SetugoKekka2(i + 2, j + 2)) <= 5.6) Then
                        GoTo 9213
                    ElseIf HDhyojiChk(3) = 1 And _
                        (Val(SetugoKekka2(i + 2, j + 2)) > 3.7 And Val(SetugoKekka2(i + 2, j + 2)) <= 4.7) Then
                        GoTo 9213
                    ElseIf HDhyojiChk(2) = 1 And _
                        (Val(SetugoKekka2(i + 2, j + 2)) > 2.8 And Val(SetugoKekka2(i + 2, j + 2)) <= 3.7) Then
                        GoTo 9213
                    ElseIf HDhyojiChk(1) = 1 And _
                        (Val(SetugoKekka2(i + 2, j + 2)) > 1.8 And Val(SetugoKekka2(i + 2, j + 2)) <= 2.8) Then
                        GoTo 9213
                    ElseIf HDhyojiChk(0) = 1 And _
                        (Val(SetugoKekka2(i + 2, j + 2)) > 1.6 And Val(SetugoKekka2(i + 2, j + 2)) <= 1.8) Then
                        GoTo 9213
                    Else
                        Continue For
                    End If
9213:
                    kp(1) = Int(Val(Hyo3Kekka1(i + 2, 0)))
                    kp(2) = Int(Val(Hyo3Kekka1(0, j + 2)))
                    g.FillEllipse(myBrush, kp(1) - 170, kp(2) - 170, 340, 340)
                    g.DrawEllipse(myPen, kp(1) - 170, kp(2) - 170, 340, 340)
                End If
            Next
        Next

        ' The pen, brush and font left from the last grid point are released here.
        myBrush.Dispose()
        myPen.Dispose()
        myFont.Dispose()
    End Sub
    ''' <summary>
    ''' Draws a rectangle for each record from 1 to LineCount whose column 8 equals Kaisu and whose
    ''' column 0 is 7. The rectangle bounds the endpoints in columns 1-2 and 3-4, padded by 60 units
    ''' on every side. For example, endpoints (1000,2000) and (1000,3000) give X=940, Y=1940,
    ''' Width=120, Height=1120.
    ''' </summary>
    Private Sub HariHyoji()
        '柱仕様に対する仮定義柱型表示
        Dim i As Integer
        Dim myPen As New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
        Dim myBrush As New SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255)))
        Dim shape As Rectangle

        If LineCount = 0 Then Exit Sub
        For i = 1 To LineCount
            If Val(CadData(i, 8)) = Kaisu And Val(CadData(i, 0)) = 7 Then
                ' The smaller coordinate of each pair is taken so the rectangle keeps a positive
                ' width and height whatever order the endpoints are stored in.
                If Val(CadData(i, 1)) < Val(CadData(i, 3)) Then
                    shape.X = Int(Val(CadData(i, 1))) - 60
                Else
                    shape.X = Int(Val(CadData(i, 3))) - 60
                End If
                If Val(CadData(i, 2)) < Val(CadData(i, 4)) Then
                    shape.Y = Int(Val(CadData(i, 2))) - 60
                Else
                    shape.Y = Int(Val(CadData(i, 4))) - 60
                End If
                shape.Width = Int(Math.Abs(Val(CadData(i, 1)) - Val(CadData(i, 3)))) + 120
                shape.Height = Int(Math.Abs(Val(CadData(i, 2)) - Val(CadData(i, 4)))) + 120

                ' Records with column 7 equal to 5 get a pink fill and a magenta outline. All
                ' other matching records get only a purple outline with no fill.
                If Val(CadData(i, 7)) = 5 Then
                    myBrush.Dispose()
                    myBrush = New SolidBrush(ColorTranslator.FromOle(RGB(255, 204, 255)))
                    g.FillRectangle(myBrush, shape)
                    myPen.Dispose()
                    myPen = New Pen(ColorTranslator.FromOle(RGB(255, 0, 255)))
                    g.DrawRectangle(myPen, shape)
                Else
                    myPen.Dispose()
                    myPen = New Pen(ColorTranslator.FromOle(RGB(204, 0, 255)))
                    g.DrawRectangle(myPen, shape)
                End If
            End If
        Next
        ' Only the last pen and brush remain to be released, since each replacement disposed the
        ' one before it.
        myBrush.Dispose()
        myPen.Dispose()
    End Sub
End Class
