' Draws imported DXF geometry onto the form's shared Graphics g, taking lines, circles and text
' rows from one of three row tables picked by the Kaisu selector. Each row holds strings read
' through Val: column 0 gives the entity kind, columns 1 to 4 its coordinates and size, and column
' 6 either a line-style code or the text to show. A single pen and brush are reused across rows,
' so the dash style set by one row stays in effect until a later row sets a new one. Text is drawn
' under a temporary vertical flip of g, which is undone after each text row.
Option Strict Off
Option Explicit On

Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Walks rows 1 through the matching count of DxfData1, DxfData2 or DxfData3, so row 0 is never
    ''' read; any other Kaisu value draws nothing but still releases the pen, brush and font.
    ''' </summary>
    Private Sub DXFHeyaHyoji()

        Dim i As Integer
        Dim pen1 As Pen = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(51, 153, 255)))
        Dim sb As SolidBrush
        sb = New SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(51, 153, 255)))
        ' Indexes 1 to 4 hold the current row's numbers; index 0 is left unused.
        Dim wdata(4) As Integer
        Dim j As Integer

        Dim sv As String = ""

        Dim drawFont As System.Drawing.Font
        Dim mojidaiX As Single
        Dim mojidaiY As Single

        Dim mojiSIZE As Integer = 250
        Dim stringskei As System.Drawing.StringFormat
        Dim si As SizeF

        ' Shrinks the starting size in proportion when scaleFactor exceeds 0.04: at 0.08, 250 *
        ' 0.04 / 0.08 gives 125, while at 0.04 or below it stays 250.
        If scaleFactor > 0.04 Then
            mojiSIZE = Fix(mojiSIZE * 0.04 / scaleFactor)
        End If
        ' Only a starting font; each text row disposes it and builds its own.
        drawFont = New System.Drawing.Font("ＭＳ Ｐゴシック", mojiSIZE, System.Drawing.FontStyle.Regular)
        stringskei = New System.Drawing.StringFormat
        'StringFormatオブジェクトを作成

        If Kaisu = 1 Then
            If DxfData1count > 0 Then
                For i = 1 To DxfData1count
                    ' Column 6 is read for every row, including text rows where it holds the
                    ' string, so Val of the text also sets the style; a value outside 0 to 4 keeps
                    ' whatever style the previous row left on the pen.
                    If (Val(DxfData1(i, 6)) = 0) Then
                        pen1.DashStyle = Drawing2D.DashStyle.Solid
                    End If
                    '0:Solid
                    If Val(DxfData1(i, 6)) = 1 Then
                        pen1.DashStyle = Drawing2D.DashStyle.Dash
                    End If
                    '1:Dash
                    If Val(DxfData1(i, 6)) = 2 Then
                        pen1.DashStyle = Drawing2D.DashStyle.Dot
                    End If
                    '2:dot
                    If Val(DxfData1(i, 6)) = 3 Then
                        pen1.DashStyle = Drawing2D.DashStyle.DashDot
                    End If
                    '3:dashdot
                    If Val(DxfData1(i, 6)) = 4 Then
                        pen1.DashStyle = Drawing2D.DashStyle.DashDotDot
                    End If
                    '4:dashdotdot
                    If Val(DxfData1(i, 0)) = 1 Then
                        ' Int floors rather than truncates, so -2.5 becomes -3, and a non-numeric
                        ' cell reads as 0; a line row gives start X, start Y, end X, end Y.
                        For j = 1 To 4
                            wdata(j) = Int(Val(DxfData1(i, j)))
                        Next
                        g.DrawLine(pen1, wdata(1), wdata(2), wdata(3), wdata(4))
                        '直線LINE
                    ElseIf Val(DxfData1(i, 0)) = 2 Then
                        '円CIRCLE
                        For j = 1 To 3
                            wdata(j) = Int(Val(DxfData1(i, j)))
                        Next
                        ' Columns 1 and 2 are the centre and column 3 the radius; the bounding box
                        ' starts one radius up and left of the centre, so centre (100,50) with
                        ' radius 10 gives the box at (90,40), 20 by 20.
                        g.DrawEllipse(pen1, wdata(1) - wdata(3), wdata(2) - wdata(3), wdata(3) * 2, wdata(3) * 2)
                        '円CIRCLE
                    ElseIf Val(DxfData1(i, 0)) = 3 Then
                        '文字TEXT
                        g.ScaleTransform(1, -1)
                        ' With g flipped by the line above, the font height comes from column 3
                        ' and gets the same scaleFactor reduction as the starting size, then is
                        ' held at 1 or more so a tiny result never yields a zero-size font.
                        mojiSIZE = Int(Val(DxfData1(i, 3)))
                        If scaleFactor > 0.04 Then
                            mojiSIZE = Fix(mojiSIZE * 0.04 / scaleFactor)
                        End If
                        If mojiSIZE < 1 Then mojiSIZE = 1
                        ' Releases the previous font before building the next, so fonts do not
                        ' pile up across text rows.
                        drawFont.Dispose()
                        drawFont = New System.Drawing.Font("ＭＳ Ｐゴシック", mojiSIZE, System.Drawing.FontStyle.Regular)
                        sv = DxfData1(i, 6)
                        For j = 1 To 2
                            wdata(j) = Int(Val(DxfData1(i, j)))
                        Next

                        ' The 10000-unit layout width keeps the string on one line; only the
                        ' measured height is used below.
                        si = g.MeasureString(sv, drawFont, 10000, stringskei)

                        mojidaiX = wdata(1)
                        ' In the flipped space a drawn point (x, y') lands at (x, -y'), so
                        ' subtracting the height puts the text's bottom edge on the row's Y: for Y
                        ' 100 and height 20, y' is -120 and the text spans 100 to 120 unflipped.
                        mojidaiY = -wdata(2) - Math.Round(si.Height, 0)
                        ' Strings whose length reaches DxfMojiSu are measured but not drawn.
                        If Len(sv) < DxfMojiSu Then
                            g.DrawString(sv, drawFont, sb, mojidaiX, mojidaiY)
                        End If

                        ' The second flip restores g, so line and circle rows that follow draw
                        ' unflipped.
                        g.ScaleTransform(1, -1)
                    End If
                Next
            End If
        ElseIf Kaisu = 2 Then
            ' Same steps as the Kaisu 1 branch, reading DxfData2 and DxfData2count.
            If DxfData2count > 0 Then
                For i = 1 To DxfData2count
                    If (Val(DxfData2(i, 6)) = 0) Then
                        pen1.DashStyle = Drawing2D.DashStyle.Solid
                    End If
                    '0:Solid
                    If Val(DxfData2(i, 6)) = 1 Then
                        pen1.DashStyle = Drawing2D.DashStyle.Dash
                    End If
                    '1:Dash
                    If Val(DxfData2(i, 6)) = 2 Then
                        pen1.DashStyle = Drawing2D.DashStyle.Dot
                    End If
                    '2:dot
                    If Val(DxfData2(i, 6)) = 3 Then
                        pen1.DashStyle = Drawing2D.DashStyle.DashDot
                    End If
                    '3:dashdot
                    If Val(DxfData2(i, 6)) = 4 Then
                        pen1.DashStyle = Drawing2D.DashStyle.DashDotDot
                    End If
                    '4:dashdotdot

                    If Val(DxfData2(i, 0)) = 1 Then
                        For j = 1 To 4
                            wdata(j) = Int(Val(DxfData2(i, j)))
                        Next
                        g.DrawLine(pen1, wdata(1), wdata(2), wdata(3), wdata(4))
                        '直線LINE
                    ElseIf Val(DxfData2(i, 0)) = 2 Then
                        '円CIRCLE
                        For j = 1 To 3
                            wdata(j) = Int(Val(DxfData2(i, j)))
                        Next
                        ' Circle rows read only columns 1 to 3; wdata(4) may still hold an earlier
                        ' line's value but is not used here.
                        g.DrawEllipse(pen1, wdata(1) - wdata(3), wdata(2) - wdata(3), wdata(3) * 2, wdata(3) * 2)
                        '円CIRCLE
                    ElseIf Val(DxfData2(i, 0)) = 3 Then
                        '文字TEXT
                        g.ScaleTransform(1, -1)
                        mojiSIZE = Int(Val(DxfData2(i, 3)))
                        If scaleFactor > 0.04 Then
                            mojiSIZE = Fix(mojiSIZE * 0.04 / scaleFactor)
                        End If
                        If mojiSIZE < 1 Then mojiSIZE = 1
                        drawFont.Dispose()
                        drawFont = New System.Drawing.Font("ＭＳ Ｐゴシック", mojiSIZE, System.Drawing.FontStyle.Regular)
                        sv = DxfData2(i, 6)
                        For j = 1 To 2
                            ' Text rows take only columns 1 and 2 as the insertion point; column 3
                            ' was already used for the size.
                            wdata(j) = Int(Val(DxfData2(i, j)))
                        Next

                        si = g.MeasureString(sv, drawFont, 10000, stringskei)

                        mojidaiX = wdata(1)
                        mojidaiY = -wdata(2) - Math.Round(si.Height, 0)
                        If Len(sv) < DxfMojiSu Then
                            g.DrawString(sv, drawFont, sb, mojidaiX, mojidaiY)

                        End If

                        ' Undoes the flip made at the start of this text row.
                        g.ScaleTransform(1, -1)
                    End If
                Next
            End If
        ElseIf Kaisu = 3 Then
            ' Same steps again for DxfData3 and DxfData3count.
            If DxfData3count > 0 Then
                For i = 1 To DxfData3count
                    If (Val(DxfData3(i, 6)) = 0) Then
                        pen1.DashStyle = Drawing2D.DashStyle.Solid
                    End If
                    '0:Solid
                    If Val(DxfData3(i, 6)) = 1 Then
                        pen1.DashStyle = Drawing2D.DashStyle.Dash
                    End If
                    '1:Dash
                    If Val(DxfData3(i, 6)) = 2 Then
                        pen1.DashStyle = Drawing2D.DashStyle.Dot
                    End If
                    '2:dot
                    If Val(DxfData3(i, 6)) = 3 Then
                        pen1.DashStyle = Drawing2D.DashStyle.DashDot
                    End If
                    '3:dashdot
                    If Val(DxfData3(i, 6)) = 4 Then
                        pen1.DashStyle = Drawing2D.DashStyle.DashDotDot
                    End If
                    '4:dashdotdot

                    If Val(DxfData3(i, 0)) = 1 Then
                        For j = 1 To 4
                            wdata(j) = Int(Val(DxfData3(i, j)))
                        Next
                        g.DrawLine(pen1, wdata(1), wdata(2), wdata(3), wdata(4))
                        '直線LINE
                    ElseIf Val(DxfData3(i, 0)) = 2 Then
                        '円CIRCLE
                        For j = 1 To 3
                            wdata(j) = Int(Val(DxfData3(i, j)))
                        Next
                        g.DrawEllipse(pen1, wdata(1) - wdata(3), wdata(2) - wdata(3), wdata(3) * 2, wdata(3) * 2)
                        '円CIRCLE
                    ElseIf Val(DxfData3(i, 0)) = 3 Then
                        '文字TEXT
                        g.ScaleTransform(1, -1)

                        mojiSIZE = Int(Val(DxfData3(i, 3)))
                        If scaleFactor > 0.04 Then
                            mojiSIZE = Fix(mojiSIZE * 0.04 / scaleFactor)
                        End If
                        If mojiSIZE < 1 Then mojiSIZE = 1
                        drawFont.Dispose()
                        drawFont = New System.Drawing.Font("ＭＳ Ｐゴシック", mojiSIZE, System.Drawing.FontStyle.Regular)
                        sv = DxfData3(i, 6)
                        For j = 1 To 2
                            wdata(j) = Int(Val(DxfData3(i, j)))
                        Next

                        si = g.MeasureString(sv, drawFont, 10000, stringskei)

                        mojidaiX = wdata(1)
                        mojidaiY = -wdata(2) - Math.Round(si.Height, 0)
                        ' The same length limit as the other branches decides whether the text
                        ' appears.
                        If Len(sv) < DxfMojiSu Then
                            g.DrawString(sv, drawFont, sb, mojidaiX, mojidaiY)
                        End If

                        g.ScaleTransform(1, -1)
                    End If
                Next
            End If
        End If

        ' Releases the last font (the starting one or the one built for the final text row), the
        ' brush and the pen; g itself is left open for its owner.
        drawFont.Dispose()
        sb.Dispose()
        pen1.Dispose()

    End Sub

End Class
