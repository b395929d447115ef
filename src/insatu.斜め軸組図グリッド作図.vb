' Draws the printed diagonal frame-elevation grid onto a Graphics surface: a title, then a scaled
' world frame with Y pointing up and sized from the model extents, its centre axes and floor-level
' lines, upright level and axis labels, and numbered grid marks at every second GRID step. It
' reads shared form state (printer offsets, extents, storey flag, print options) and writes the
' class fields PLeft, PTop, W, ww_width and GridBairitu. The translate and scale transforms it
' applies are not reset on g, and text is drawn between paired ScaleTransform(1, -1) calls so it
' is not mirrored.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.PowerPacks

Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    '軸組図作図

    '*********************************************
    '斜め軸組図
    '
    '*********************************************

    Private Sub 斜め軸組図グリッド作図(ByVal g As Drawing.Graphics)
        Dim i As Integer
        Dim X, Y As Single

        ' 線の描画に使用するペンを作成します
        Dim Pen1 As Pen = New Pen(ColorTranslator.FromOle(RGB(0, 0, 0))) ' 黒
        '文字の色
        Dim br As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        '文字の大きさ
        Dim Native_height As Single = 9
        'フォント指定 
        Dim fnt As New Font(InsatuFont, Native_height, Drawing.FontStyle.Regular)

        Dim kaku_nt(4) As Single

        Dim pts(2) As Drawing.Point   '頂点座標を格納する

        Dim sf As New StringFormat()  '文字列描画に必要
        Dim sz As SizeF '描画される文字列の大きさを格納
        Dim tx, ty As Single '表示座標
        Dim nn As Integer
        Dim mm As Integer

        Dim bairitu As Single
        Dim waku As Integer

        pts(0) = New Point(-3000, -3000)
        pts(1) = New Point(-1000, -3000)
        pts(2) = New Point(-2500, -500)

        ' From here any runtime error skips to the next statement, so a failed measure or draw
        ' still leaves the rest of the sheet drawn.
        On Error Resume Next

        ' Margins compensate the printer's hard offset when it is 5 or less; for example, offset 3
        ' gives PLeft 17 and PTop 12.
        If PrOffsetX <= 5 Then
            PLeft = 20 - PrOffsetX
        Else
            PLeft = 15
        End If
        If PrOffsetY <= 5 Then
            PTop = 15 - PrOffsetY
        Else
            PTop = 10
        End If

        W = "斜 " & NTori & " 通 軸 組 図"

        Native_height = 12
        fnt.Dispose()
        fnt = New Font(InsatuFont, Native_height, Drawing.FontStyle.Regular)
        sz = g.MeasureString(W, fnt, 4000, sf)
        ' Centres the title across a 170-unit band starting at PLeft.
        tx = PLeft + System.Math.Round((170 - sz.Width) / 2, 0)
        ' Small print in orientation 2 moves the title down 135, the same shift the origin gets
        ' below (185 versus 50).
        If SmollPrint = 1 And SyuturyokuHoko = 2 Then
            ty = PTop + 135
        Else
            ty = PTop
        End If
        g.DrawString(W, fnt, Drawing.Brushes.Black, tx, ty)


        GridBairitu = 1
        ' Extents inside ±9000 use a fixed half-width of 10000. Otherwise the largest overshoot
        ' past 9000 is rounded down to whole 1000s and 1000 is added. For example, an extent of
        ' 12500 gives MaxLengs 3500, ww_width 10000+3000+1000 = 14000 and GridBairitu 10000/14000
        ' ≈ 0.714.
        If MaxWidthX1(1) > -9000 And MaxWidthX2(1) < 9000 And MaxWidthY1(1) > -9000 And MaxWidthY2(1) < 9000 Then
            ww_width = 10000
            ww_height = 10000
        Else
            MaxLengs = System.Math.Abs(MaxWidthX1(1)) - 9000

            If MaxLengs < System.Math.Abs(MaxWidthX2(1)) - 9000 Then MaxLengs = System.Math.Abs(MaxWidthX2(1)) - 9000
            If MaxLengs < System.Math.Abs(MaxWidthY1(1)) - 9000 Then MaxLengs = System.Math.Abs(MaxWidthY1(1)) - 9000
            If MaxLengs < System.Math.Abs(MaxWidthY2(1)) - 9000 Then MaxLengs = System.Math.Abs(MaxWidthY2(1)) - 9000

            ww_width = 10000 + Fix(MaxLengs / 1000) * 1000 + 1000
            ww_height = 10000 + Fix(MaxLengs / 1000) * 1000 + 1000

            GridBairitu = 10000 / ww_width
        End If

        If SmollPrint = 1 Then
            GridBairitu = GridBairitu / 2
        End If

        ' Converts model units to page units: at scale 1 the 20000-wide frame becomes 20000 ×
        ' 0.0085 = 170, the same width as the title band.
        GridBairitu = GridBairitu * 0.0085

        ' Margins are recomputed smaller for the drawing area under the title.
        If PrOffsetX <= 5 Then
            PLeft = 5 - PrOffsetX
        Else
            PLeft = 0
        End If
        If PrOffsetY <= 5 Then
            PTop = 5 - PrOffsetY
        Else
            PTop = 0
        End If

        ' Puts the origin at the page's horizontal centre, with the vertical position set by small
        ' print and orientation.
        If SmollPrint = 1 Then
            If SyuturyokuHoko = 1 Then
                g.TranslateTransform(PrWidth / 2, 50 + PTop)       '原点の移動
            Else
                g.TranslateTransform(PrWidth / 2, 185 + PTop)       '原点の移動
            End If
        Else
            g.TranslateTransform(PrWidth / 2, 85 + PTop)       '原点の移動
        End If
        ' The negative Y scale makes world Y point upward, so floor heights are positive numbers.
        g.ScaleTransform(GridBairitu, -GridBairitu)    '座標系の反転

        System.Threading.Thread.Sleep(100)
        System.Windows.Forms.Application.DoEvents()

        ' The frame spans x from -ww_width to ww_width and y from -2000 to 7500.
        kaku_nt(1) = ww_width
        kaku_nt(2) = 2000
        kaku_nt(3) = 7500

        Pen1.Dispose()
        If Checkカラー印刷.Checked Then
            Pen1 = New Pen(Brushes.Orange)
        Else
            Pen1 = New Pen(Brushes.Black)
        End If
        Pen1.Width = 20
        Pen1.DashStyle = Drawing2D.DashStyle.Solid

        g.DrawLine(Pen1, -kaku_nt(1), -kaku_nt(2), -kaku_nt(1), kaku_nt(3))    '枠
        g.DrawLine(Pen1, kaku_nt(1), -kaku_nt(2), kaku_nt(1), kaku_nt(3))    '枠
        g.DrawLine(Pen1, -kaku_nt(1), -kaku_nt(2), kaku_nt(1), -kaku_nt(2))    '枠
        g.DrawLine(Pen1, -kaku_nt(1), kaku_nt(3), kaku_nt(1), kaku_nt(3))    '枠

        Pen1.Width = 10
        Pen1.DashStyle = Drawing2D.DashStyle.DashDot

        g.DrawLine(Pen1, 0, -kaku_nt(2), 0, kaku_nt(3))    '枠
        g.DrawLine(Pen1, -kaku_nt(1), 0, kaku_nt(1), 0)    '枠

        Pen1.Dispose()
        Pen1 = New Pen(Brushes.Black)
        Pen1.Width = 5
        Pen1.DashStyle = Drawing2D.DashStyle.Dot
        ' Dotted level lines sit at heights 500 and 3300, plus 6300 in the two-storey case
        ' (Kaidate 1); the labels below use the same heights.
        g.DrawLine(Pen1, -kaku_nt(1), 500, kaku_nt(1), 500)    '枠
        g.DrawLine(Pen1, -kaku_nt(1), 3300, kaku_nt(1), 3300)    '枠
        If Kaidate = 1 Then
            g.DrawLine(Pen1, -kaku_nt(1), 6300, kaku_nt(1), 6300)    '枠
        End If


        ' Text drawn in the flipped system would come out upside down, so Y is flipped back; world
        ' height h is now at y = -h.
        g.ScaleTransform(1, -1) '反転を止める
        '文字の大きさ
        Native_height = 1000
        'フォント指定
        fnt.Dispose()
        If InsatuFont = "ＭＳ ゴシック" Then
            fnt = New Font("ＭＳ Ｐゴシック", Native_height, Drawing.FontStyle.Regular)
        Else
            fnt = New Font("ＭＳ Ｐ明朝", Native_height, Drawing.FontStyle.Regular)
        End If

        br.Dispose()
        If Checkカラー印刷.Checked Then
            br = New SolidBrush(Color.Red)
        Else
            br = New SolidBrush(Color.Black)
        End If

        '文字出力　X0,Y0
        If NanameSinData(NTori, 0) = 3 Then
            W = "X0"
        ElseIf NanameSinData(NTori, 0) = 4 Then
            W = "Y0"
        End If
        ' A value of 3 selects X0 and 4 selects Y0. The name is centred under the frame bottom
        ' (world -2000), half a text height below it.
        sz = g.MeasureString(W, fnt, 2000, sf)
        tx = -sz.Width / 2
        ty = 2000 + sz.Height / 2
        g.DrawString(W, fnt, br, tx, ty)

        '文字出力　Z0
        W = "Z0"
        sz = g.MeasureString(W, fnt, 2000, sf)
        ' Right-side labels start 100 past the frame edge and are centred vertically on their
        ' level.
        tx = ww_width + 100
        ty = -sz.Height / 2
        g.DrawString(W, fnt, br, tx, ty)

        br.Dispose()
        br = New SolidBrush(Color.Black)
        '文字出力　1FL
        W = "1FL"
        sz = g.MeasureString(W, fnt, 2000, sf)
        tx = ww_width + 100
        ty = -500 - sz.Height / 2
        g.DrawString(W, fnt, br, tx, ty)

        ' Kaidate 0 labels 3300 as RFL, and Kaidate 1 labels 3300 as 2FL and 6300 as RFL; other
        ' values add no upper labels.
        If Kaidate = 0 Then
            ' 文字出力　RFL
            W = "RFL"
            sz = g.MeasureString(W, fnt, 2000, sf)
            tx = ww_width + 100
            ty = -3300 - sz.Height / 2
            g.DrawString(W, fnt, br, tx, ty)

        ElseIf Kaidate = 1 Then
            ' 文字出力　2FL
            W = "2FL"
            sz = g.MeasureString(W, fnt, 2000, sf)
            tx = ww_width + 100
            ty = -3300 - sz.Height / 2
            g.DrawString(W, fnt, br, tx, ty)

            ' 文字出力　RFL
            W = "RFL"
            sz = g.MeasureString(W, fnt, 2000, sf)
            tx = ww_width + 100
            ty = -6300 - sz.Height / 2
            g.DrawString(W, fnt, br, tx, ty)

        End If

        ' Must pair with the earlier unflip, or the grid below would be drawn with Y pointing
        ' downward.
        g.ScaleTransform(1, -1) '反転を再開


        br.Dispose()
        br = New SolidBrush(Color.Black)

        '文字の大きさ
        Native_height = 800
        'フォント指定
        fnt.Dispose()
        If InsatuFont = "ＭＳ ゴシック" Then
            fnt = New Font("ＭＳ Ｐゴシック", Native_height, Drawing.FontStyle.Regular)
        Else
            fnt = New Font("ＭＳ Ｐ明朝", Native_height, Drawing.FontStyle.Regular)
        End If
        ' mm starts at 1, so the first step is skipped and only even multiples of GRID are
        ' labelled; for example, GRID 910 labels 1820, 3640 and so on until X passes ww_width.
        mm = 1
        nn = 1
        Do

            X = Int(nn * GRID)
            If X > ww_width Then
                Exit Do
            End If
            If mm = 0 Then
                mm = 1
                '文字出力　X軸
                g.ScaleTransform(1, -1) '反転を止める
                ' Under Option Strict Off the number X becomes the label text by implicit
                ' conversion; labels go symmetrically at +X and -X.
                W = X
                sz = g.MeasureString(W, fnt, 2000, sf)
                tx = X - sz.Width / 2
                ty = 2000 + sz.Height / 2
                g.DrawString(W, fnt, br, tx, ty)

                W = -X
                sz = g.MeasureString(W, fnt, 2000, sf)
                tx = -X - sz.Width / 2
                ty = 2000 + sz.Height / 2
                g.DrawString(W, fnt, br, tx, ty)

                g.ScaleTransform(1, -1) '反転を再開　

                ' The grid lines reuse kaku_nt with new meanings: bottom 2000, top 7500 and the X
                ' position.
                If Checkグリッド印刷.Checked Then
                    Pen1.Dispose()
                    Pen1 = New Pen(Brushes.Black)
                    Pen1.DashStyle = Drawing2D.DashStyle.Dot
                    Pen1.Width = 5
                    'グリッド
                    kaku_nt(1) = 2000
                    kaku_nt(2) = 7500
                    kaku_nt(3) = X
                    g.DrawLine(Pen1, kaku_nt(3), -kaku_nt(1), kaku_nt(3), kaku_nt(2))    '枠
                    g.DrawLine(Pen1, -kaku_nt(3), -kaku_nt(1), -kaku_nt(3), kaku_nt(2))    '枠
                End If
            Else
                mm = 0
            End If

            ' The 100-step cap ends the loop even when X never exceeds ww_width, such as with a
            ' zero GRID.
            nn = nn + 1
        Loop Until nn > 100

        ' Releases the last pen, brush, font and format; each earlier one was disposed before it
        ' was replaced.
        Pen1.Dispose()
        br.Dispose()
        fnt.Dispose()
        sf.Dispose()
    End Sub

End Class
