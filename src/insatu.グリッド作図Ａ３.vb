' Draws the A3 print page's outer frame, centre axes, axis names and numbered grid onto a Graphics
' object. It first sizes a half-window (ww_width, ww_height) from the extents MaxWidthX1/X2/Y1/Y2,
' then centres and scales g so that Y points up. The frame and axes are drawn in that space. Text
' is drawn after flipping Y back so it reads upright, and each block of text flips Y again before
' lines resume. The transform stays on g after the method returns.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.PowerPacks
Imports System
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing

Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every transform call here composes with whatever transform g already holds.
    ''' </summary>
    Private Sub グリッド作図Ａ３(ByVal g As Graphics) '軸を作図する

        Dim myPen As New Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim myBrush As New SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim GridNumber As Single
        Dim Fontsaiz As Single = 9
        Dim MyFont As New Font(Module1.InsatuFont, Fontsaiz, FontStyle.Regular)
        Dim StrWidth As Single
        Dim StrHeight As Single
        Dim Fmt As New StringFormat
        Dim Moji_X As Single
        Dim Moji_Y As Single
        Dim p(4) As Single
        Dim i, j As Integer
        Dim str_saiz As SizeF
        Dim Hiritu
        ' With this in force, a failing call is skipped and drawing goes on with the next
        ' statement.
        On Error Resume Next

        Eps = 10 ^ -6 ' 例 1.0eps=0.00001の場合
        GridBairitu = 1 'ここで1に初期化する必要あり！


        ' When all four extents fit inside ±13000 horizontally and ±8000 vertically, Hiritu
        ' becomes the smallest free margin as a fraction of 15000 or 10000, and the window
        ' shrinks. Example: X1=-10000, X2=10000, Y1=-5000, Y2=5000 give margins 0.2, 0.2, 0.3 and
        ' 0.3, so Hiritu=0.2, GridBairitu=1.25, ww_width=12000 and ww_height=8000.
        If MaxWidthX1(1) > -13000 And MaxWidthX2(1) < 13000 And MaxWidthY1(1) > -8000 And MaxWidthY2(1) < 8000 Then
            Hiritu = (13000 - Math.Abs(MaxWidthX1(1))) / 15000
            If Hiritu > (13000 - Math.Abs(MaxWidthX2(1))) / 15000 Then
                Hiritu = (13000 - Math.Abs(MaxWidthX2(1))) / 15000
            End If
            If Hiritu > (8000 - Math.Abs(MaxWidthY1(1))) / 10000 Then
                Hiritu = (8000 - Math.Abs(MaxWidthY1(1))) / 10000
            End If
            If Hiritu > (8000 - Math.Abs(MaxWidthY2(1))) / 10000 Then
                Hiritu = (8000 - Math.Abs(MaxWidthY2(1))) / 10000
            End If '左右上下可
            GridBairitu = 1 / (1 - Hiritu)
            ww_width = 15000 / GridBairitu
            ww_height = 10000 / GridBairitu

        Else

            ' Otherwise Hiritu is the largest overshoot fraction and the window grows. Extents
            ' that fit give negative terms and lose to the maximum. Example: X1=-16000 with the
            ' rest inside gives Hiritu=0.2, GridBairitu≈0.833, ww_width=18000 and ww_height=12000.
            Hiritu = (Math.Abs(MaxWidthX1(1)) - 13000) / 15000
            If Hiritu < (Math.Abs(MaxWidthX2(1)) - 13000) / 15000 Then
                Hiritu = (Math.Abs(MaxWidthX2(1)) - 13000) / 15000
            End If
            If Hiritu < (Math.Abs(MaxWidthY1(1)) - 8000) / 10000 Then
                Hiritu = (Math.Abs(MaxWidthY1(1)) - 8000) / 10000
            End If
            If Hiritu < (Math.Abs(MaxWidthY2(1)) - 8000) / 10000 Then
                Hiritu = (Math.Abs(MaxWidthY2(1)) - 8000) / 10000
            End If '左右上下可
            GridBairitu = 1 / (1 + Hiritu)
            ww_width = 15000 / GridBairitu
            ww_height = 10000 / GridBairitu

        End If

        ' Multiplying by 0.0115 turns this into the world-to-page factor. For example, 1.25
        ' becomes 0.014375, so a 12000-unit half-width spans about 172.5 page units.
        GridBairitu = GridBairitu * 0.0115 'グリット時は点線を細く
        ' The origin moves to the page centre, shifted 13 units down, and the negative Y scale
        ' makes positive Y point up.
        g.TranslateTransform(PrWidth / 2, PrHeight / 2 + 13.0#)
        g.ScaleTransform(GridBairitu, -GridBairitu)


        System.Threading.Thread.Sleep(100)
        System.Windows.Forms.Application.DoEvents() '＊任意の時間マシン一時停止

        ' When this flag is set, the method returns with only the transform applied and nothing
        ' drawn.
        If Module1.GRIDinsatuCHK = True Then Exit Sub

        ' p(1) and p(2) are the half-width and half-height, so the frame is the rectangle at
        ' ±p(1), ±p(2).
        p(1) = ww_width
        p(2) = ww_height
        myPen.Dispose()
        If Checkカラー印刷.Checked = True Then
            myPen = New Pen(Brushes.Orange)
            myPen.Width = 40
            myPen.DashStyle = DashStyle.Solid


            g.DrawLine(myPen, -p(1), p(2), -p(1), -p(2))
            g.DrawLine(myPen, p(1), p(2), p(1), -p(2))
            g.DrawLine(myPen, -p(1), -p(2), p(1), -p(2))
            g.DrawLine(myPen, -p(1), p(2), p(1), p(2))

            myPen.Width = 20

            myPen.DashStyle = DashStyle.DashDot
            g.DrawLine(myPen, 0, p(2), 0, -p(2))
            g.DrawLine(myPen, -p(1), 0, p(1), 0)
        Else
            myPen = New Pen(Brushes.Black)
            myPen.Width = 40
            myPen.DashStyle = DashStyle.Solid

            g.DrawLine(myPen, -p(1), p(2), -p(1), -p(2))
            g.DrawLine(myPen, p(1), p(2), p(1), -p(2))
            g.DrawLine(myPen, -p(1), -p(2), p(1), -p(2))
            g.DrawLine(myPen, -p(1), p(2), p(1), p(2))

            myPen.Width = 20

            myPen.DashStyle = DashStyle.DashDot
            g.DrawLine(myPen, 0, p(2), 0, -p(2))
            g.DrawLine(myPen, -p(1), 0, p(1), 0)
        End If

        myBrush.Dispose()
        If Checkカラー印刷.Checked = True Then
            myBrush = New SolidBrush(Color.Red)
        Else
            myBrush = New SolidBrush(Color.Black)
        End If

        ' Y is flipped back to downward so DrawString output is not mirrored. Text Y positions are
        ' therefore negated relative to the lines.
        g.ScaleTransform(1.0#, -1.0)

        ' The transform scales the font like everything else. Because GridBairitu is now well
        ' below 1, the size stays near 900, about 887.25 for 0.014375.
        Fontsaiz = 900 / (1 + GridBairitu)
        ' A HeimenBairitu of exactly 1.4 divides the size by 1.4 and drops the fraction, so 887.25
        ' becomes 633.
        If HeimenBairitu = 1.4 Then
            Fontsaiz = Fix(Fontsaiz / 1.4)
        End If
        MyFont.Dispose()
        ' Only an exact match on this name selects the proportional gothic face; any other name
        ' gets the proportional mincho face.
        If Module1.InsatuFont = "ＭＳ ゴシック" Then
            MyFont = New Font("ＭＳ Ｐゴシック", Fontsaiz, FontStyle.Regular)
        Else
            MyFont = New Font("ＭＳ Ｐ明朝", Fontsaiz, FontStyle.Regular)
        End If
        '1)原点Ｏ専用の文字作図
        W = "X0"
        ' The label is centred horizontally on PLeft and sits below the frame's bottom edge,
        ' because ww_height points downward here.
        str_saiz = g.MeasureString(W, MyFont, 2000, Fmt)
        StrWidth = PLeft - str_saiz.Width / 2
        StrHeight = ww_height + str_saiz.Height / 2
        g.DrawString(W, MyFont, myBrush, StrWidth, StrHeight)

        'X1
        W = "Y0"
        str_saiz = g.MeasureString(W, MyFont, 2000, Fmt)
        ' The label is placed 100 units right of the frame and centred vertically on the
        ' horizontal axis.
        StrWidth = PLeft + ww_width + 100
        StrHeight = -str_saiz.Height / 2
        g.DrawString(W, MyFont, myBrush, StrWidth, StrHeight)

        '=====================================
        g.ScaleTransform(1.0#, -1.0)

        ' Tick labels are black even in colour mode, and they use the smaller 600-based size.
        myBrush.Dispose()
        myBrush = New SolidBrush(Color.Black)


        Fontsaiz = 600 / (1 + GridBairitu)
        If HeimenBairitu = 1.4 Then
            Fontsaiz = Fix(Fontsaiz / 1.4)
        End If
        MyFont.Dispose()
        If Module1.InsatuFont = "ＭＳ ゴシック" Then
            MyFont = New Font("ＭＳ Ｐゴシック", Fontsaiz, FontStyle.Regular)
        Else
            MyFont = New Font("ＭＳ Ｐ明朝", Fontsaiz, FontStyle.Regular)
        End If
        ' i starts at 1 and toggles each step, so odd multiples of GRID jump past both the label
        ' and the line. With GRID=1000 and ww_width=12000, labels and lines appear at ±2000, ±4000
        ' … ±12000. The 100-step cap bounds the loop.
        i = 1
        For j = 1 To 100
            GridNumber = j * GRID
            If GridNumber > ww_width Then Exit For
            If i = 0 Then
                i = 1

                ' Y is flipped down for the two labels and flipped back afterwards, so the grid
                ' lines below use Y-up coordinates.
                g.ScaleTransform(1.0#, -1.0)
                '+のX方向文字を作図
                W = GridNumber
                str_saiz = g.MeasureString(W, MyFont, 2000, Fmt)
                Moji_X = PLeft + GridNumber - str_saiz.Width / 2
                Moji_Y = ww_height + str_saiz.Height / 2
                g.DrawString(W, MyFont, myBrush, Moji_X, Moji_Y)
                '-のX方向文字を作図
                W = -GridNumber
                str_saiz = g.MeasureString(W, MyFont, 2000, Fmt)
                Moji_X = PLeft - GridNumber - str_saiz.Width / 2
                Moji_Y = ww_height + str_saiz.Height / 2
                g.DrawString(W, MyFont, myBrush, Moji_X, Moji_Y)
                g.ScaleTransform(1.0#, -1.0)
            Else
                i = 0
                GoTo jump1
            End If


            ' The pen is recreated on each drawn step. The vertical dashed lines at ±GridNumber
            ' span the full frame height.
            If Checkグリッド印刷.Checked = True Then
                myPen.Dispose()
                myPen = New Pen(Brushes.Black)
                myPen.DashStyle = DashStyle.Dash

                myPen.Width = 20

                p(1) = ww_width
                p(2) = ww_height
                p(3) = GridNumber
                g.DrawLine(myPen, p(3), -p(2), p(3), p(2))
                g.DrawLine(myPen, -p(3), -p(2), -p(3), p(2))
            End If
jump1:
        Next

        i = 1
        For j = 1 To 100
            GridNumber = j * GRID
            ' Exit Sub is used because nothing follows this loop.
            If GridNumber > ww_height Then Exit Sub
            If i = 0 Then
                i = 1
                g.ScaleTransform(1.0#, -1.0)
                '+のY方向文字を作図
                W = GridNumber
                str_saiz = g.MeasureString(W, MyFont, 2000, Fmt)
                Moji_X = PLeft + ww_width + 100
                ' In the Y-down text space, the +GridNumber label sits at -GridNumber. Half the
                ' text height, rounded to one decimal, centres the label on its line.
                Moji_Y = -GridNumber - Math.Round(str_saiz.Height / 2, 1) '少数点
                g.DrawString(W, MyFont, myBrush, Moji_X, Moji_Y)
                '-のY方向文字を作図
                W = -GridNumber
                str_saiz = g.MeasureString(W, MyFont, 2000, Fmt)
                Moji_X = PLeft + ww_width + 100
                Moji_Y = GridNumber - Math.Round(str_saiz.Height / 2, 1) '少数点
                g.DrawString(W, MyFont, myBrush, Moji_X, Moji_Y)
                g.ScaleTransform(1.0#, -1.0)
            Else
                i = 0
                GoTo jump2
            End If

            If Checkグリッド印刷.Checked = True Then
                myPen.Dispose()
                myPen = New Pen(Brushes.Black)
                myPen.DashStyle = DashStyle.Dash

                myPen.Width = 20

                p(1) = ww_width
                p(2) = ww_height
                p(3) = GridNumber
                ' Horizontal dashed lines at ±GridNumber span the full frame width.
                g.DrawLine(myPen, -p(1), p(3), p(1), p(3))
                g.DrawLine(myPen, -p(1), -p(3), p(1), -p(3))
            End If
jump2:
        Next


        Exit Sub

    End Sub
End Class
