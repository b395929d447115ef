' Draws reference geometry from the form's shared data onto the form-level Graphics object g.
' DXFHeyaHyoji2 uses the radio buttons and the current floor Kaisu to choose the floor below or
' above, then draws that floor's DxfData1, DxfData2 or DxfData3 table as lines, circles and text
' in a dark olive pen and brush. KoyauraHiHyoji draws the current floor's type-10 rows of CadData
' as thick red dashed lines. Each routine creates its own pen, brush and font and disposes them
' before returning. Text drawing flips g's Y axis and flips it back, so g's transform is unchanged
' afterwards.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only one table is drawn per call, chosen by KaiNo. Every row runs the same steps: set the
    ''' dash style from column 6, then draw by the shape code in column 0.
    ''' </summary>
    Private Sub DXFHeyaHyoji2()
        '******************************************
        'DXFファイル窓表示
        '******************************************
        Dim Spen As Pen = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(51, 51, 0)))

        Dim sBrush30 As New SolidBrush(ColorTranslator.FromOle(RGB(51, 51, 0)))
        ' Elements 1 to 4 hold the integer coordinates of the current row; element 0 is never
        ' used.
        Dim LinePoint(4) As Integer
        Dim msg1 As String = ""
        Dim KaiNo As Integer = 0
        Dim w1 As Integer
        ' Default text size; the first text row replaces it with that row's own scaled height.
        Dim MojDaiSai As Integer = 250
        Dim j As Integer
        Dim u1 As Single
        Dim u2 As Single
        Dim v As Font
        Dim sf As System.Drawing.StringFormat
        Dim sz As System.Drawing.SizeF

        ' The size shrinks as scaleFactor grows above 0.04, e.g. 0.08 gives Fix(250*0.04/0.08) =
        ' 125. At 0.04 or below it stays 250.
        If scaleFactor > 0.04 Then
            MojDaiSai = Fix(MojDaiSai * 0.04 / scaleFactor)
        End If

        v = New Font("ＭＳ Ｐゴシック", MojDaiSai, FontStyle.Regular)

        sf = New System.Drawing.StringFormat()

        ' KaiNo stays 0 if no button is checked. Floors outside 1 to 3, such as Kaisu = 1 with the
        ' lower floor chosen, match no branch below, so nothing is drawn.
        If RadioButton下階.Checked = True Then
            KaiNo = Kaisu - 1
            '下位の階を表示
        ElseIf RadioButton当階.Checked = True Then
            '当該階を表示
            v.Dispose()
            sf.Dispose()
            Spen.Dispose()
            sBrush30.Dispose()
            Exit Sub
        ElseIf RadioButton上階.Checked = True Then
            KaiNo = Kaisu + 1
            '上位の階を表示
        End If

        If KaiNo = 1 Then
            If DxfData1count > 0 Then
                For w1 = 1 To DxfData1count
                    ' Column 6 is both the dash code for shapes and the string for text rows. Val
                    ' of text that starts with no digits is 0, which sets Solid. Any value outside
                    ' 0 to 4 leaves the pen with the previous row's style.
                    If Val(DxfData1(w1, 6)) = 0 Then
                        Spen.DashStyle = Drawing2D.DashStyle.Solid
                    End If
                    If Val(DxfData1(w1, 6)) = 1 Then
                        Spen.DashStyle = Drawing2D.DashStyle.Dash
                    End If
                    If Val(DxfData1(w1, 6)) = 2 Then
                        Spen.DashStyle = Drawing2D.DashStyle.Dot
                    End If
                    If Val(DxfData1(w1, 6)) = 3 Then
                        Spen.DashStyle = Drawing2D.DashStyle.DashDot
                    End If
                    If Val(DxfData1(w1, 6)) = 4 Then
                        Spen.DashStyle = Drawing2D.DashStyle.DashDotDot
                    End If
                    ' Shape codes: 1 is a line (x1, y1, x2, y2 in columns 1 to 4), 2 is a circle
                    ' (centre in columns 1 and 2, radius in column 3), 3 is text. Other codes are
                    ' ignored.
                    If Val(DxfData1(w1, 0)) = 1 Then
                        For j = 1 To 4
                            ' Int rounds toward negative infinity, so -2.5 becomes -3.
                            LinePoint(j) = Int(Val(DxfData1(w1, j)))
                        Next
                        g.DrawLine(Spen, LinePoint(1), LinePoint(2), LinePoint(3), LinePoint(4))
                    ElseIf Val(DxfData1(w1, 0)) = 2 Then
                        For j = 1 To 3
                            LinePoint(j) = Int(Val(DxfData1(w1, j)))
                        Next
                        ' DrawEllipse takes a bounding box. A centre of (100, 200) with radius 50
                        ' gives the box (50, 150, 100, 100).
                        g.DrawEllipse(Spen, LinePoint(1) - LinePoint(3), LinePoint(2) - LinePoint(3), LinePoint(3) * 2, LinePoint(3) * 2)
                    ElseIf Val(DxfData1(w1, 0)) = 3 Then
                        ' Flipping Y here means the text's y coordinate must be negated, as u2
                        ' does. The matching flip after DrawString undoes it; missing either one
                        ' would mirror every later shape.
                        g.ScaleTransform(1, -1)

                        ' Column 3 holds the text height, scaled like the default size. Height 20
                        ' at scaleFactor 1 gives Fix(0.8) = 0, and the next line clamps it to 1,
                        ' because a Font needs a positive size.
                        MojDaiSai = Int(Val(DxfData1(w1, 3)))
                        If scaleFactor > 0.04 Then
                            MojDaiSai = Fix(MojDaiSai * 0.04 / scaleFactor)
                        End If
                        If MojDaiSai < 1 Then MojDaiSai = 1
                        ' The previous font is released before it is replaced, so only one font is
                        ' alive at a time.
                        v.Dispose()
                        v = New Font("ＭＳ Ｐゴシック", MojDaiSai, FontStyle.Regular)

                        msg1 = DxfData1(w1, 6)
                        For j = 1 To 2
                            LinePoint(j) = Int(Val(DxfData1(w1, j)))
                        Next

                        sz = g.MeasureString(msg1, v, 10000, sf)
                        u1 = LinePoint(1)
                        ' DrawString places the text's top-left corner at (u1, u2), and under the
                        ' flip the row's y becomes -y. Subtracting the measured height puts the
                        ' text's bottom edge at the row's point, e.g. y = 500 and height 30 give
                        ' u2 = -530.
                        u2 = -1 * LinePoint(2) - Math.Round(sz.Height)
                        ' Strings of DxfMojiSu characters or more are measured but not drawn.
                        If Len(msg1) < DxfMojiSu Then
                            '文字の描画
                            g.DrawString(msg1, v, sBrush30, u1, u2)
                        End If

                        g.ScaleTransform(1, -1)

                    End If
                Next
            End If
        ElseIf KaiNo = 2 Then
            ' Same steps as for table 1, for floor 2; a change to one branch has to be made in all
            ' three.
            If DxfData2count > 0 Then
                For w1 = 1 To DxfData2count
                    If Val(DxfData2(w1, 6)) = 0 Then
                        Spen.DashStyle = Drawing2D.DashStyle.Solid
                    End If
                    If Val(DxfData2(w1, 6)) = 1 Then
                        Spen.DashStyle = Drawing2D.DashStyle.Dash
                    End If
                    If Val(DxfData2(w1, 6)) = 2 Then
                        Spen.DashStyle = Drawing2D.DashStyle.Dot
                    End If
                    If Val(DxfData2(w1, 6)) = 3 Then
                        Spen.DashStyle = Drawing2D.DashStyle.DashDot
                    End If
                    If Val(DxfData2(w1, 6)) = 4 Then
                        Spen.DashStyle = Drawing2D.DashStyle.DashDotDot
                    End If
                    If Val(DxfData2(w1, 0)) = 1 Then
                        For j = 1 To 4
                            LinePoint(j) = Int(Val(DxfData2(w1, j)))
                        Next
                        g.DrawLine(Spen, LinePoint(1), LinePoint(2), LinePoint(3), LinePoint(4))
                    ElseIf Val(DxfData2(w1, 0)) = 2 Then
                        For j = 1 To 3
                            LinePoint(j) = Int(Val(DxfData2(w1, j)))
                        Next
                        g.DrawEllipse(Spen, LinePoint(1) - LinePoint(3), LinePoint(2) - LinePoint(3), LinePoint(3) * 2, LinePoint(3) * 2)
                    ElseIf Val(DxfData2(w1, 0)) = 3 Then
                        g.ScaleTransform(1, -1)

                        MojDaiSai = Int(Val(DxfData2(w1, 3)))
                        If scaleFactor > 0.04 Then
                            MojDaiSai = Fix(MojDaiSai * 0.04 / scaleFactor)
                        End If
                        If MojDaiSai < 1 Then MojDaiSai = 1
                        v.Dispose()
                        v = New Font("ＭＳ Ｐゴシック", MojDaiSai, FontStyle.Regular)

                        msg1 = DxfData2(w1, 6)
                        For j = 1 To 2
                            LinePoint(j) = Int(Val(DxfData2(w1, j)))
                        Next

                        sz = g.MeasureString(msg1, v, 10000, sf)
                        u1 = LinePoint(1)
                        u2 = -1 * LinePoint(2) - Math.Round(sz.Height)
                        If Len(msg1) < DxfMojiSu Then
                            '文字の描画
                            g.DrawString(msg1, v, sBrush30, u1, u2)
                        End If

                        g.ScaleTransform(1, -1)
                    End If
                Next
            End If
        ElseIf KaiNo = 3 Then
            ' Same steps again, for floor 3.
            If DxfData3count > 0 Then
                For w1 = 1 To DxfData3count
                    If Val(DxfData3(w1, 6)) = 0 Then
                        Spen.DashStyle = Drawing2D.DashStyle.Solid
                    End If
                    If Val(DxfData3(w1, 6)) = 1 Then
                        Spen.DashStyle = Drawing2D.DashStyle.Dash
                    End If
                    If Val(DxfData3(w1, 6)) = 2 Then
                        Spen.DashStyle = Drawing2D.DashStyle.Dot
                    End If
                    If Val(DxfData3(w1, 6)) = 3 Then
                        Spen.DashStyle = Drawing2D.DashStyle.DashDot
                    End If
                    If Val(DxfData3(w1, 6)) = 4 Then
                        Spen.DashStyle = Drawing2D.DashStyle.DashDotDot
                    End If
                    If Val(DxfData3(w1, 0)) = 1 Then
                        For j = 1 To 4
                            LinePoint(j) = Int(Val(DxfData3(w1, j)))
                        Next
                        g.DrawLine(Spen, LinePoint(1), LinePoint(2), LinePoint(3), LinePoint(4))
                    ElseIf Val(DxfData3(w1, 0)) = 2 Then
                        For j = 1 To 3
                            LinePoint(j) = Int(Val(DxfData3(w1, j)))
                        Next
                        g.DrawEllipse(Spen, LinePoint(1) - LinePoint(3), LinePoint(2) - LinePoint(3), LinePoint(3) * 2, LinePoint(3) * 2)
                    ElseIf Val(DxfData3(w1, 0)) = 3 Then
                        g.ScaleTransform(1, -1)

                        MojDaiSai = Int(Val(DxfData3(w1, 3)))
                        If scaleFactor > 0.04 Then
                            MojDaiSai = Fix(MojDaiSai * 0.04 / scaleFactor)
                        End If
                        If MojDaiSai < 1 Then MojDaiSai = 1
                        v.Dispose()
                        v = New Font("ＭＳ Ｐゴシック", MojDaiSai, FontStyle.Regular)

                        msg1 = DxfData3(w1, 6)
                        For j = 1 To 2
                            LinePoint(j) = Int(Val(DxfData3(w1, j)))
                        Next

                        sz = g.MeasureString(msg1, v, 10000, sf)
                        u1 = LinePoint(1)
                        u2 = -1 * LinePoint(2) - Math.Round(sz.Height)
                        If Len(msg1) < DxfMojiSu Then
                            '文字の描画
                            g.DrawString(msg1, v, sBrush30, u1, u2)
                        End If

                        g.ScaleTransform(1, -1)
                    End If
                Next
            End If
        End If
        ' These objects are created per call, so every path must release them: here, or in the
        ' early exit above.
        v.Dispose()
        sf.Dispose()
        Spen.Dispose()
        sBrush30.Dispose()
    End Sub

    ''' <summary>
    ''' Draws only the rows of CadData on the current floor: column 8 must equal Kaisu and column 0
    ''' must be 10. Columns 1 to 4 hold the line's end points.
    ''' </summary>
    Private Sub KoyauraHiHyoji()
        '中心線の描画
        Dim LinePoint(4) As Integer
        Dim kai As Integer
        Dim a As Integer
        Dim Spen As Pen = New Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))

        Spen.DashStyle = Drawing2D.DashStyle.Dash
        ' Pen width is in world units, so g's transform scales the on-screen thickness.
        Spen.Width = 30
        ' Rows are numbered from 1 to LineCount; with no rows, nothing is drawn.
        If LineCount <> 0 Then
            For kai = 1 To LineCount
                If Val(CadData(kai, 8)) = Kaisu Then
                    If Val(CadData(kai, 0)) = 10 Then
                        For a = 1 To 4
                            LinePoint(a) = Int(Val(CadData(kai, a)))
                        Next
                        g.DrawLine(Spen, LinePoint(1), LinePoint(2), LinePoint(3), LinePoint(4))
                    End If
                End If
            Next
        End If
        ' The red pen is created per call and released here.
        Spen.Dispose()
    End Sub
End Class
