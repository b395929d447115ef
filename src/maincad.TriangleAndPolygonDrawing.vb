' Draws temporary and stored floor shapes onto the shared Graphics object g: a red preview of an
' open polyline being entered, a red preview of the first triangle edge, a single filled triangle
' with an optional centered room label, every stored triangle on the current floor, and the lines
' of the floor below in gray. All drawing routines read coordinates from form-level arrays
' (TakakuX/Y, SankakuX/Y, CadData) and share the aaaX/aaaY scratch arrays and the
' Heyamei/SitumeiHyoji label state. Labels are drawn by temporarily flipping the Y axis so text is
' not mirrored. ReleaseDrawTools disposes the font, format, pen and brush each triangle painter
' creates.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6
Imports System.Data.SqlClient
Imports System
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Previews the polyline being entered as 80-wide red segments joining point n to point n+1 for
    ''' n = 1 to TakakuCount-2. With TakakuCount = 4 this draws segments 1-2 and 2-3. Nothing is
    ''' drawn until the count exceeds 2.
    ''' </summary>
    Private Sub TakakuLine()
        Dim GX() As Integer
        Dim GNL As Integer
        Dim Pen1 As Pen
        Pen1 = New Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))

        GNL = 0
        ReDim GX(4)
        Pen1.Width = 80

        ' Any error, such as an index past the end of the point arrays or g being unset, is
        ' skipped silently and drawing continues.
        On Error Resume Next

        If TakakuCount > 2 Then
            For GNL = 1 To TakakuCount - 2
                ' Val turns non-numeric text into 0, and Int rounds down. For example, "-2.5"
                ' becomes -3.
                GX(1) = Int(Val(TakakuX(GNL)))
                GX(2) = Int(Val(TakakuY(GNL)))
                GX(3) = Int(Val(TakakuX(GNL + 1)))
                GX(4) = Int(Val(TakakuY(GNL + 1)))
                g.DrawLine(Pen1, GX(1), GX(2), GX(3), GX(4))

            Next

        End If

    End Sub

    ''' <summary>
    ''' Previews only the first triangle edge, from point 0 to point 1, in red. Errors are ignored
    ''' as in TakakuLine.
    ''' </summary>
    Private Sub SankakuLine()
        Dim GX(4), GY(4) As Integer
        Dim Pen1 As Pen
        Pen1 = New Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))

        On Error Resume Next

        GX(1) = Int(SankakuX(0))
        GY(1) = Int(SankakuY(0))
        GX(2) = Int(SankakuX(1))
        GY(2) = Int(SankakuY(1))
        g.DrawLine(Pen1, GX(1), GY(1), GX(2), GY(2))

    End Sub
    ''' <summary>
    ''' Paints one triangle from SankakuX/Y points 0-2. Window work styles get a pink fill and
    ''' outline. Otherwise the fill is optional and followed by a blue outline, and a centered label
    ''' may be added in either case.
    ''' </summary>
    Private Sub SankakuPaint1()
        Dim i As Integer
        Dim gx() As Integer, GY() As Integer
        Dim Fint As Font, FontSize As Integer
        Dim myBrush As SolidBrush
        Dim myPen As Pen
        Dim Lpoint() As System.Drawing.Point
        FontSize = 250
        ' Shrinks the label font as scaleFactor grows past 0.04. For example, with scaleFactor
        ' 0.08 the size is Fix(250*0.04/0.08) = 125, and at 0.04 or below it stays 250.
        If scaleFactor > 4 / 100 Then
            FontSize = Fix(FontSize * (4 / 100) / scaleFactor)    'CADと入力画面の比率で調整
        End If
        Fint = New Font("ＭＳ ゴシック", FontSize, FontStyle.Regular)

        Dim textX, textY As Single
        Dim sf As New System.Drawing.StringFormat()
        Dim ssize As SizeF

        ' These placeholder points are always replaced by the real vertices below before anything
        ' is drawn.
        ReDim Lpoint(2)  '三角の座標設定
        Lpoint(0) = New System.Drawing.Point(-3000, -3000)
        Lpoint(1) = New System.Drawing.Point(-1000, -3000)
        Lpoint(2) = New System.Drawing.Point(-2500, -500)
        myPen = New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
        myBrush = New SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255)))
        ReDim gx(3)
        ReDim GY(3)
        ' Point 3 is copied too, but only points 0-2 form the polygon.
        aaaX(0) = Val(SankakuX(0))
        aaaY(0) = Val(SankakuY(0))
        aaaX(1) = Val(SankakuX(1))
        aaaY(1) = Val(SankakuY(1))
        aaaX(2) = Val(SankakuX(2))
        aaaY(2) = Val(SankakuY(2))
        aaaX(3) = Val(SankakuX(3))
        aaaY(3) = Val(SankakuY(3))

        For i = 0 To 3
            gx(i) = Int(Val(aaaX(i)))
            GY(i) = Int(Val(aaaY(i)))
        Next

        ReDim Lpoint(2)  '三角の座標設定
        Lpoint(0) = New System.Drawing.Point(gx(0), GY(0))
        Lpoint(1) = New System.Drawing.Point(gx(1), GY(1))
        Lpoint(2) = New System.Drawing.Point(gx(2), GY(2))
        ' In the window case the fill and outline are always drawn, regardless of the floor-fill
        ' menu.
        If WorkStyle = 4 Or WorkStyle = 5 Or WorkStyle = 6 Or WorkStyle = 110 Then
            '窓の場合
            myPen.Dispose()
            myBrush.Dispose()
            myPen = New Pen(ColorTranslator.FromOle(RGB(255, 0, 255)))
            myBrush = New SolidBrush(ColorTranslator.FromOle(RGB(255, 204, 255)))
            g.FillPolygon(myBrush, Lpoint, Drawing2D.FillMode.Winding)
            g.DrawPolygon(myPen, Lpoint)

            ' A label is drawn only when the room-name menu is checked, SitumeiHyoji is not 1 and
            ' Heyamei is not "0". Situmei2 is the text drawn.
            If 部屋名表示ToolStripMenuItem.Checked = True Then
                If SitumeiHyoji = 1 Then
                Else
                    If Heyamei <> "0" Then
                        ' The Y axis is flipped so text renders upright. Because of this the
                        ' label's Y is negated, and the second ScaleTransform undoes the flip.
                        g.ScaleTransform(1, -1)
                        myBrush.Dispose()
                        myBrush = New SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 255)))
                        ' Overwrites vertex 0 with the centroid, which is safe because the polygon
                        ' is already drawn. For example, vertices (0,0), (3000,0) and (0,3000)
                        ' give (1000,1000). A 400x200 text then lands at X 800 and Y -1100.
                        gx(0) = Int((Val(gx(0)) + Val(gx(1)) + Val(gx(2))) / 3)
                        GY(0) = Int((Val(GY(0)) + Val(GY(1)) + Val(GY(2))) / 3)
                        ssize = gM.MeasureString(Situmei2, Fint, 3000, sf)
                        textX = gx(0) - Math.Round(ssize.Width / 2, 0)
                        textY = -GY(0) - Math.Round(ssize.Height / 2, 0)
                        g.DrawString(Situmei2, Fint, myBrush, textX, textY)
                        g.ScaleTransform(1, -1)
                    End If
                End If
            End If


        Else '窓以外の場合

            If 床入力時塗床表示ToolStripMenuItem.Checked = True Then
                ' When WorkSentakuSyile is not 0, the default pale brush created above is used for
                ' the fill.
                If WorkSentakuSyile = 0 Then    '単体の場合
                    myBrush.Dispose()
                    If YukaZokuSei = 1 Then
                        myBrush = New SolidBrush(ColorTranslator.FromOle(RGB(215, 215, 255)))
                    ElseIf YukaZokuSei = 2 Then
                        myBrush = New SolidBrush(ColorTranslator.FromOle(RGB(235, 235, 235)))
                    Else
                        myBrush = New SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255)))
                    End If

                End If
                g.FillPolygon(myBrush, Lpoint, Drawing2D.FillMode.Winding)
            End If

            myPen.Dispose()
            myPen = New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))

            g.DrawPolygon(myPen, Lpoint)

            If 部屋名表示ToolStripMenuItem.Checked = True Then
                If SitumeiHyoji = 1 Then
                Else
                    If Heyamei <> "0" Then
                        g.ScaleTransform(1, -1)
                        myBrush.Dispose()
                        myBrush = New SolidBrush(ColorTranslator.FromOle(RGB(51, 0, 204)))
                        gx(0) = Int((Val(gx(0)) + Val(gx(1)) + Val(gx(2))) / 3)
                        GY(0) = Int((Val(GY(0)) + Val(GY(1)) + Val(GY(2))) / 3)
                        ssize = g.MeasureString(Situmei2, Fint, 3000, sf)
                        textX = gx(0) - Math.Round(ssize.Width / 2, 0)
                        textY = -GY(0) - Math.Round(ssize.Height / 2, 0)
                        g.DrawString(Situmei2, Fint, myBrush, textX, textY)
                        g.ScaleTransform(1, -1)
                    End If
                End If
            End If


        End If
        ' Disposes the font, format, pen and the last brush created, so none may be used
        ' afterwards.
        ReleaseDrawTools(Fint, sf, myPen, myBrush)
    End Sub

    ''' <summary>
    ''' When the current floor Kaisu is 2 or 3, draws the floor below's type 2 or 5 lines in thin
    ''' gray. A line is dotted when KaraKai equals "Bal" and solid otherwise.
    ''' </summary>
    Private Sub SitanoKaiHyoji()
        Dim Pen1 As Pen
        Pen1 = New Pen(ColorTranslator.FromOle(RGB(100, 100, 100)))
        Dim GX() As Integer
        Dim KaraKai As String

        Dim NLS As Integer
        ReDim GX(4)
        KaraKai = ""
        ' With no lines there is nothing to draw, so the pen is released before leaving.
        If LineCount = 0 Then Pen1.Dispose() : Exit Sub

        For NLS = 1 To LineCount
            If Kaisu = 2 Or Kaisu = 3 Then
                If Val(CadData(NLS, 8)) = Kaisu - 1 Then
                    ' KaraKai is reset for every row, so one row's style never carries over to the
                    ' next.
                    KaraKai = ""
                    If Val(CadData(NLS, 0)) = 2 Or Val(CadData(NLS, 0)) = 5 Then
                        If Val(CadData(NLS, 5)) = 0 Then
                            KaraKai = CadData(NLS, 5)
                        End If
                    End If
                    If (Val(CadData(NLS, 0)) = 2 Or Val(CadData(NLS, 0)) = 5) And KaraKai = "Bal" Then
                        GX(1) = Int(Val(CadData(NLS, 1)))
                        GX(2) = Int(Val(CadData(NLS, 2)))
                        GX(3) = Int(Val(CadData(NLS, 3)))
                        GX(4) = Int(Val(CadData(NLS, 4)))
                        Pen1.Width = 1
                        Pen1.DashStyle = Drawing2D.DashStyle.Dot
                        g.DrawLine(Pen1, GX(1), GX(2), GX(3), GX(4))

                    ElseIf Val(CadData(NLS, 0)) = 2 Or Val(CadData(NLS, 0)) = 5 Then

                        GX(1) = Int(Val(CadData(NLS, 1)))
                        GX(2) = Int(Val(CadData(NLS, 2)))
                        GX(3) = Int(Val(CadData(NLS, 3)))
                        GX(4) = Int(Val(CadData(NLS, 4)))

                        Pen1.Width = 1
                        Pen1.DashStyle = Drawing2D.DashStyle.Solid

                        g.DrawLine(Pen1, GX(1), GX(2), GX(3), GX(4))

                    End If
                End If
            End If
        Next NLS
        Pen1.Dispose()
    End Sub
    ''' <summary>
    ''' Draws every stored triangle on the current floor. For each triangle number i from 1 to
    ''' Kaku3Count, it takes the first three type 5 rows whose column 9 equals i and whose column 8
    ''' equals Kaisu. Each vertex comes from a row's columns 1 and 2.
    ''' </summary>
    Private Sub SankakuPaint2()
        Dim i, j, K, N As Integer
        Dim gx(3), GY(3) As Integer
        Dim Fint As Font, FontSize As Integer
        Dim myBrush As SolidBrush
        Dim myPen As Pen
        Dim Lpoint() As System.Drawing.Point
        FontSize = 250
        If scaleFactor > 4 / 100 Then
            FontSize = Fix(FontSize * (4 / 100) / scaleFactor)    'CADと入力画面の比率で調整
        End If
        Fint = New Font("ＭＳ ゴシック", FontSize, FontStyle.Regular)

        Dim textX, textY As Single
        Dim sf As New System.Drawing.StringFormat()
        Dim ssize As SizeF

        ReDim Lpoint(2)  '三角の座標設定
        Lpoint(0) = New System.Drawing.Point(-3000, -3000)
        Lpoint(1) = New System.Drawing.Point(-1000, -3000)
        Lpoint(2) = New System.Drawing.Point(-2500, -500)
        myPen = New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
        myBrush = New SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255)))

        ' Both early exits still release the drawing tools created above.
        If LineCount = 0 Then ReleaseDrawTools(Fint, sf, myPen, myBrush) : Exit Sub
        If Kaku3Count = 0 Then ReleaseDrawTools(Fint, sf, myPen, myBrush) : Exit Sub '三角が無い場合
        '三角の座標の取得　寸法の後にしないと寸法を取得してしまう

        For i = 1 To Kaku3Count
            N = 0
            For K = 1 To LineCount
                ' Option Strict Off lets CadData entries be compared directly with the numbers i,
                ' Kaisu and 5.
                If CadData(K, 9) = i And CadData(K, 8) = Kaisu And CadData(K, 0) = 5 Then
                    N = N + 1
                    If N = 1 Then   '三角の１つめの線
                        aaaX(0) = CadData(K, 1)
                        aaaY(0) = CadData(K, 2)
                        ' The first vertex is also kept in slot 3, which closes the shape.
                        aaaX(3) = CadData(K, 1)
                        aaaY(3) = CadData(K, 2)
                        ' Unless WorkStyle is 6 with SankakuChk nonzero, each row used is marked
                        ' by setting column 7 to 7 and column 10 to 8.
                        If WorkStyle = 6 And SankakuChk <> 0 Then
                        Else
                            CadData(K, 7) = 7
                            CadData(K, 10) = 8
                        End If
                    ElseIf N = 2 Then   '三角の２つめの線
                        aaaX(1) = CadData(K, 1)
                        aaaY(1) = CadData(K, 2)
                        If WorkStyle = 6 And SankakuChk <> 0 Then
                        Else
                            CadData(K, 7) = 7
                            CadData(K, 10) = 8
                        End If
                    ElseIf N = 3 Then   '三角の3つめの線
                        aaaX(2) = CadData(K, 1)
                        aaaY(2) = CadData(K, 2)
                        If WorkStyle = 6 And SankakuChk <> 0 Then
                            ' Skips only the marking of the third row. The triangle is still
                            ' drawn.
                            GoTo 130
                        Else
                            CadData(K, 7) = 7
                            CadData(K, 10) = 8
                        End If
130:

                        For j = 0 To 3
                            gx(j) = Int(Val(aaaX(j)))
                            GY(j) = Int(Val(aaaY(j)))
                        Next j

                        ReDim Lpoint(2)  '三角の座標設定
                        Lpoint(0) = New System.Drawing.Point(gx(0), GY(0))
                        Lpoint(1) = New System.Drawing.Point(gx(1), GY(1))
                        Lpoint(2) = New System.Drawing.Point(gx(2), GY(2))
                        If 床入力時塗床表示ToolStripMenuItem.Checked = True Then
                            myBrush.Dispose()
                            ' Column 15 of the third row selects the fill: 1 and 2 each have their
                            ' own color, and any other value falls back to the pale default.
                            If CadData(K, 15) = 1 Then
                                myBrush = New SolidBrush(ColorTranslator.FromOle(RGB(215, 215, 255)))
                            ElseIf CadData(K, 15) = 2 Then
                                myBrush = New SolidBrush(ColorTranslator.FromOle(RGB(235, 235, 235)))
                            Else
                                myBrush = New SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255)))
                            End If
                            g.FillPolygon(myBrush, Lpoint, Drawing2D.FillMode.Winding)
                        End If
                        g.DrawPolygon(myPen, Lpoint)


                        ' The label text and its hide flag come from the third row. They stay in
                        ' the shared fields after this call, where SankakuPaint1 also reads them.
                        Heyamei = CadData(K, 5)
                        SitumeiHyoji = CadData(K, 14)
                        If 部屋名表示ToolStripMenuItem.Checked = True Then
                            If SitumeiHyoji = 1 Then
                            Else
                                If Heyamei <> "0" Then
                                    g.ScaleTransform(1, -1)
                                    myBrush.Dispose()
                                    myBrush = New SolidBrush(ColorTranslator.FromOle(RGB(51, 0, 204)))
                                    ' The label is centered on the vertex average taken from
                                    ' aaaX/aaaY, using the same flip-and-negate step as in
                                    ' SankakuPaint1.
                                    gx(0) = Int((Val(aaaX(0)) + Val(aaaX(1)) + Val(aaaX(2))) / 3)
                                    GY(0) = Int((Val(aaaY(0)) + Val(aaaY(1)) + Val(aaaY(2))) / 3)
                                    ssize = g.MeasureString(Heyamei, Fint, 3000, sf)
                                    textX = gx(0) - Math.Round(ssize.Width / 2, 0)
                                    textY = -GY(0) - Math.Round(ssize.Height / 2, 0)
                                    g.DrawString(Heyamei, Fint, myBrush, textX, textY)
                                    g.ScaleTransform(1, -1)
                                End If
                            End If
                        End If
                        ' Leaves the row scan once three edges are found. Any further rows with
                        ' the same triangle number are ignored.
                        Exit For
                    End If
                End If
            Next K
        Next i
        ReleaseDrawTools(Fint, sf, myPen, myBrush)
    End Sub

    ''' <summary>
    ''' Disposes all four objects passed in. Callers must not touch them after this call.
    ''' </summary>
    Private Sub ReleaseDrawTools(ByVal f As Font, ByVal s As System.Drawing.StringFormat, ByVal p As Pen, ByVal b As SolidBrush)
        f.Dispose()
        s.Dispose()
        p.Dispose()
        b.Dispose()
    End Sub
End Class
