' Draws highlight shapes for the line and point records in CadData onto g, in three passes over
' rows 1 to LineCount. The first pass draws rows of the previous round (column 8 equal to Kaisu -
' 1) in gray. The second pass takes the current round's type-4 rows and stores their ordered
' endpoints in TyokkaZahyo. It then calls TyokkaKabeHantei and draws each row red or blue
' according to TyokkaZahyo(0). The third pass, skipped when TaiShindanKOHO is 3, judges each
' endpoint through TyokkaHasiraHantei and fills a red or blue square on it; before every call,
' element 0 of TyokkaZahyo is reset to 0 and elements 1 to 5 are filled, and element 0 is read
' back afterwards.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    Private Sub TyokkaKabeHasiraHyoji()
        Dim RectFrame As Rectangle        '長方形の設定
        Dim LineZahyo() As Integer             '直交データ
        Dim Baiten As Object         '倍点
        Dim Dx As Object
        Dim Dy As Object
        ' The pen and brush start gray for the first pass; later passes dispose and replace them
        ' row by row, so their color and width carry over between rows and are set again before
        ' each use.
        Dim TyokkaPen As New Pen(ColorTranslator.FromOle(RGB(100, 100, 100)))       '直交グレーペン
        Dim TyokkaBrush As New SolidBrush(ColorTranslator.FromOle(RGB(100, 100, 100)))        '直角グレーブラシ
        Dim i As Integer
        Dim z As Integer

        '
        '       直角描画の設定         
        '
        ReDim LineZahyo(6)

        '
        '   1.損傷度データ2データし無い時は無視する                                        
        '   2.線の太さは直角データ用に 40pixel   長方形は左上座標の指定なので座標−７５  
        '     線の太さの 40pixel で描画、　直交データは他の線より太く表現する            
        '
        If Kaisu = 1 Then Exit Sub
        ' Rows are indexed from 1, so a LineCount of 0 means there are no rows and nothing is
        ' drawn.
        If LineCount = 0 Then Exit Sub

        ' In the first pass, only rows whose column 8 equals Kaisu - 1 are drawn, except type-8
        ' rows, whose circle is drawn whatever column 8 holds.
        For i = 1 To LineCount
            '「ペキ数調査法」の場合
            If TaiShindanKOHO = 3 Then

                TyokkaPen.Width = 40

                ' A row qualifies when it belongs to the previous round, has type code 4 in column
                ' 0 and 0 in column 20; the second pass selects rows by the same three tests,
                ' using Kaisu instead of Kaisu - 1.
                If CadData(i, 8) = Kaisu - 1 And CadData(i, 0) = 4 And CadData(i, 20) = 0 Then

                    '
                    '         線が水平又は垂直の時の長方形描画
                    '
                    If CadData(i, 1) = CadData(i, 3) Then  '縦を表現
                        ' The rectangle is given by its top-left corner, so X moves 75 left to
                        ' centre the 150-wide frame on the line. Height is the absolute span, and
                        ' the frame extends downward from the upper point.
                        RectFrame.X = Int(Val(CadData(i, 1))) - 75
                        RectFrame.Y = Int(Math.Min(Val(CadData(i, 2)), Val(CadData(i, 4))))
                        RectFrame.Width = 150
                        ' Example: a line from (500, 800) to (500, 200) gives X 425, Y 200, Width
                        ' 150 and Height 600, so the order of the two points in the row does not
                        ' change the frame.
                        RectFrame.Height = Int(Math.Abs(Val(CadData(i, 2)) - Val(CadData(i, 4))))
                        g.DrawRectangle(TyokkaPen, RectFrame)

                    ElseIf CadData(i, 2) = CadData(i, 4) Then  '横を表現
                        ' This is the horizontal case: Y moves 75 up to centre the 150-high frame,
                        ' and the frame extends rightward from the left point.
                        RectFrame.X = Int(Math.Min(Val(CadData(i, 1)), Val(CadData(i, 3))))
                        RectFrame.Y = Int(Val(CadData(i, 2))) - 75
                        RectFrame.Width = Int(Math.Abs(Val(CadData(i, 1)) - Val(CadData(i, 3))))
                        RectFrame.Height = 150
                        g.DrawRectangle(TyokkaPen, RectFrame)

                    Else      '線が傾いている時の長方形描画
                        '                      
                        '         幅75 ＋ 線データ
                        '         直角の幅 75pixel 分の移軸量を＋−に付けて描画               
                        '         
                        Dx = Val(CadData(i, 1)) - Val(CadData(i, 3))
                        Dy = Val(CadData(i, 2)) - Val(CadData(i, 4))
                        ' This branch is reached only when both X and Y differ, so Dx and Dy are
                        ' nonzero and the length under the root is never zero; Baiten scales the
                        ' line's direction down to a length of 75.
                        Baiten = 75 / Math.Sqrt(Dx ^ 2 + Dy ^ 2)         '２点間の長さ連
                        For z = 1 To 4
                            LineZahyo(z) = Int(Val(CadData(i, z)))

                        Next
                        ' (Dy*Baiten, -Dx*Baiten) is the perpendicular to the line, 75 long, which
                        ' is why (6) is added to X and (5) subtracted from Y below. Example: Dx
                        ' 300 and Dy 400 give length 500, Baiten 0.15, LineZahyo(5) 45 and
                        ' LineZahyo(6) 60; the offset (60, -45) has dot product 300*60 - 400*45 =
                        ' 0 with the line.
                        LineZahyo(5) = Int(Dx * Baiten)   '変数の型を要求する
                        LineZahyo(6) = Int(Dy * Baiten)
                        ' The four lines are the two long sides, shifted 75 to each side of the
                        ' line, and the two short ends joining them, giving a 150-wide outline
                        ' like the horizontal and vertical frames.
                        g.DrawLine(TyokkaPen, LineZahyo(1) + LineZahyo(6), LineZahyo(2) - LineZahyo(5), LineZahyo(3) + LineZahyo(6), LineZahyo(4) - LineZahyo(5))
                        g.DrawLine(TyokkaPen, LineZahyo(1) - LineZahyo(6), LineZahyo(2) + LineZahyo(5), LineZahyo(3) - LineZahyo(6), LineZahyo(4) + LineZahyo(5))
                        g.DrawLine(TyokkaPen, LineZahyo(1) + LineZahyo(6), LineZahyo(2) - LineZahyo(5), LineZahyo(1) - LineZahyo(6), LineZahyo(2) + LineZahyo(5))
                        g.DrawLine(TyokkaPen, LineZahyo(3) + LineZahyo(6), LineZahyo(4) - LineZahyo(5), LineZahyo(3) - LineZahyo(6), LineZahyo(4) + LineZahyo(5))

                    End If
                End If

                '「ペキ数調査法」以外　の場合
            Else

                '「直交データ」太線を描画
                If CadData(i, 8) = Kaisu - 1 And CadData(i, 0) = 4 And CadData(i, 20) = 0 Then
                    '                直交データ太線
                    TyokkaPen.Width = 80
                    ' Columns 1 to 4 hold x1, y1, x2, y2; Val parses each cell and Int rounds the
                    ' value down to a whole number.
                    For z = 1 To 4
                        LineZahyo(z) = Int(Val(CadData(i, z)))
                    Next
                    ' At width 80 the line becomes a thick band, and each endpoint then gets a
                    ' filled 160 by 160 square centred on it by shifting its corner 80 up and
                    ' left.
                    g.DrawLine(TyokkaPen, LineZahyo(1), LineZahyo(2), LineZahyo(3), LineZahyo(4))
                    '           P1 の直交マーク
                    g.FillRectangle(TyokkaBrush, LineZahyo(1) - 80, LineZahyo(2) - 80, 160, 160)
                    '           P2 の直交マーク
                    g.FillRectangle(TyokkaBrush, LineZahyo(3) - 80, LineZahyo(4) - 80, 160, 160)

                    '（挿入 Ｈ２４)
                ElseIf CadData(i, 8) = Kaisu - 1 And CadData(i, 0) = 6 Then
                    '             直交マーク
                    For z = 1 To 2
                        ' Type-6 rows use only the first point, columns 1 and 2, and get the same
                        ' 160 square without a line.
                        LineZahyo(z) = Int(Val(CadData(i, z)))
                    Next
                    '           P1 の直交マーク
                    g.FillRectangle(TyokkaBrush, LineZahyo(1) - 80, LineZahyo(2) - 80, 160, 160)
                    '（挿入ここまで)
                ElseIf CadData(i, 0) = 8 Then
                    ' Type-8 rows use a 1-wide pen. The ellipse is given by its bounding box, with
                    ' its corner 250 up and left of the first point, so it draws a circle of
                    ' diameter 500 centred on that point.
                    TyokkaPen.Width = 1
                    For z = 1 To 2
                        LineZahyo(z) = Int(Val(CadData(i, z)))
                    Next
                    g.DrawEllipse(TyokkaPen, LineZahyo(1) - 250, LineZahyo(2) - 250, 500, 500)

                ElseIf CadData(i, 8) = Kaisu - 1 And CadData(i, 0) = 9 Then
                    ' Type-9 rows, from the previous round only, get a 1-wide 560 square outline
                    ' centred on the first point.
                    TyokkaPen.Width = 1
                    For z = 1 To 2
                        LineZahyo(z) = Int(Val(CadData(i, z)))
                    Next
                    g.DrawRectangle(TyokkaPen, LineZahyo(1) - 280, LineZahyo(2) - 280, 560, 560)

                End If

            End If

        Next

        '
        '  　　   直交 対象診断から通る時
        '
        For i = 1 To LineCount
            ' In the second pass, rows of the current round (column 8 equal to Kaisu) are judged
            ' and drawn over the gray shapes left by the first pass.
            If TaiShindanKOHO = 3 Then      ' Ｈ１８．７改造

                TyokkaPen.Width = 40
                If CadData(i, 8) = Kaisu And CadData(i, 0) = 4 And CadData(i, 20) = 0 Then
                    ' Element 0 is reset to 0 before each judgment, so a row that skips
                    ' TyokkaKabeHantei keeps 0 and is drawn red; element 5 carries the current
                    ' round.
                    TyokkaZahyo(0) = 0
                    TyokkaZahyo(5) = Kaisu
                    '                      CADデータから　開始終端を決める
                    '                      左上原点で開始座標終端座標を考える
                    '
                    '                      次の根拠の後、開始点と終端点を決める。
                    '                      根拠ー１： Ｙ座標が等しい　and  Ｘ開始＜終端座標
                    '                      根拠ー２： Ｙ座標が等しい　and  Ｘ開始＞終端座標
                    '                      根拠ー３： Ｘ座標が等しい　and  Ｙ開始＞終端座標
                    '
                    If CadData(i, 2) = CadData(i, 4) And CadData(i, 1) < CadData(i, 3) Then
                        ' The four branches store the segment with the smaller coordinate first:
                        ' horizontal lines left to right, vertical lines top to bottom. Example:
                        ' (800, 300)-(200, 300) matches the second branch and is stored as (200,
                        ' 300)-(800, 300).
                        TyokkaZahyo(1) = CadData(i, 1)
                        TyokkaZahyo(2) = CadData(i, 2)
                        TyokkaZahyo(3) = CadData(i, 3)
                        TyokkaZahyo(4) = CadData(i, 4)

                    ElseIf CadData(i, 2) = CadData(i, 4) And CadData(i, 3) < CadData(i, 1) Then
                        TyokkaZahyo(1) = CadData(i, 3)
                        TyokkaZahyo(2) = CadData(i, 4)
                        TyokkaZahyo(3) = CadData(i, 1)
                        TyokkaZahyo(4) = CadData(i, 2)

                    ElseIf CadData(i, 1) = CadData(i, 3) And CadData(i, 2) < CadData(i, 4) Then
                        TyokkaZahyo(1) = CadData(i, 1)
                        TyokkaZahyo(2) = CadData(i, 2)
                        TyokkaZahyo(3) = CadData(i, 3)
                        TyokkaZahyo(4) = CadData(i, 4)

                    ElseIf CadData(i, 1) = CadData(i, 3) And CadData(i, 4) < CadData(i, 2) Then
                        TyokkaZahyo(1) = CadData(i, 3)
                        TyokkaZahyo(2) = CadData(i, 4)
                        TyokkaZahyo(3) = CadData(i, 1)
                        TyokkaZahyo(4) = CadData(i, 2)

                    Else    '傾いている時の場合は、当面処理しない。
                        ' Sloped lines, and zero-length ones whose two points match, fail all four
                        ' tests and jump past the judgment, so they are drawn red.
                        GoTo P_1_exit

                    End If
                    '
                    '
                    '                        ここで　開始（P1)　終端（P2)を決める。次の処理のパラメータ。
                    '
                    '
                    Call TyokkaKabeHantei()

P_1_exit:
                    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                    '                          直交判定で赤に成っているかを確認　赤ならそのように表示
                    '                          赤は　TyokkaZahyo(0) =0  。
                    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                    TyokkaPen.Dispose()
                    ' Red or blue follows what TyokkaZahyo(0) holds after the judgment: 0 gives
                    ' red, any other value blue. The old pen is disposed first because each
                    ' matching row replaces it.
                    If TyokkaZahyo(0) = 0 Then
                        TyokkaPen = New Pen(Brushes.Red)     ' 赤
                    Else
                        TyokkaPen = New Pen(Brushes.Blue)      ' 青
                    End If
                    ' The geometry below repeats the first pass's frames and sloped outline with
                    ' the judged color, so any change to the shapes has to be made in both places.
                    TyokkaPen.Width = 40

                    If CadData(i, 1) = CadData(i, 3) Then  '縦を表現
                        RectFrame.X = Int(Val(CadData(i, 1))) - 75
                        RectFrame.Y = Int(Math.Min(Val(CadData(i, 2)), Val(CadData(i, 4))))
                        RectFrame.Width = 150
                        RectFrame.Height = Int(Math.Abs(Val(CadData(i, 2)) - Val(CadData(i, 4))))
                        g.DrawRectangle(TyokkaPen, RectFrame)

                    ElseIf CadData(i, 2) = CadData(i, 4) Then  '横線 
                        RectFrame.X = Int(Math.Min(Val(CadData(i, 1)), Val(CadData(i, 3))))
                        RectFrame.Y = Int(Val(CadData(i, 2))) - 75
                        RectFrame.Width = Int(Math.Abs(Val(CadData(i, 1)) - Val(CadData(i, 3))))
                        RectFrame.Height = 150
                        g.DrawRectangle(TyokkaPen, RectFrame)

                    Else      '線が傾いている時の長方形描画
                        '                      
                        '         幅75 ＋ 線データ
                        '         直角の幅 75pixel 分の移軸量を＋−に付けて描画               
                        '         
                        Dx = Val(CadData(i, 1)) - Val(CadData(i, 3))
                        Dy = Val(CadData(i, 2)) - Val(CadData(i, 4))
                        Baiten = 75 / Math.Sqrt(Dx ^ 2 + Dy ^ 2)         '２点間の長さ連
                        For z = 1 To 4
                            LineZahyo(z) = Int(Val(CadData(i, z)))
                        Next
                        LineZahyo(5) = Int(Dx * Baiten)   '変数の型を要求する
                        LineZahyo(6) = Int(Dy * Baiten)
                        g.DrawLine(TyokkaPen, LineZahyo(1) + LineZahyo(6), LineZahyo(2) - LineZahyo(5), LineZahyo(3) + LineZahyo(6), LineZahyo(4) - LineZahyo(5))
                        g.DrawLine(TyokkaPen, LineZahyo(1) - LineZahyo(6), LineZahyo(2) + LineZahyo(5), LineZahyo(3) - LineZahyo(6), LineZahyo(4) + LineZahyo(5))
                        g.DrawLine(TyokkaPen, LineZahyo(1) + LineZahyo(6), LineZahyo(2) - LineZahyo(5), LineZahyo(1) - LineZahyo(6), LineZahyo(2) + LineZahyo(5))
                        g.DrawLine(TyokkaPen, LineZahyo(3) + LineZahyo(6), LineZahyo(4) - LineZahyo(5), LineZahyo(3) - LineZahyo(6), LineZahyo(4) + LineZahyo(5))

                    End If
                End If
            Else
                '
                '       直近撮影だけ直交色で太線を書く 
                '   2012.05 判定に合わせた。
                '
                If CadData(i, 8) = Kaisu And CadData(i, 0) = 4 And CadData(i, 20) = 0 Then
                    TyokkaZahyo(0) = 0
                    TyokkaZahyo(5) = Kaisu
                    If CadData(i, 2) = CadData(i, 4) And CadData(i, 1) < CadData(i, 3) Then
                        TyokkaZahyo(1) = CadData(i, 1)
                        TyokkaZahyo(2) = CadData(i, 2)
                        TyokkaZahyo(3) = CadData(i, 3)
                        TyokkaZahyo(4) = CadData(i, 4)

                    ElseIf CadData(i, 2) = CadData(i, 4) And CadData(i, 3) < CadData(i, 1) Then
                        TyokkaZahyo(1) = CadData(i, 3)
                        TyokkaZahyo(2) = CadData(i, 4)
                        TyokkaZahyo(3) = CadData(i, 1)
                        TyokkaZahyo(4) = CadData(i, 2)

                    ElseIf CadData(i, 1) = CadData(i, 3) And CadData(i, 2) < CadData(i, 4) Then
                        TyokkaZahyo(1) = CadData(i, 1)
                        TyokkaZahyo(2) = CadData(i, 2)
                        TyokkaZahyo(3) = CadData(i, 3)
                        TyokkaZahyo(4) = CadData(i, 4)

                    ElseIf CadData(i, 1) = CadData(i, 3) And CadData(i, 4) < CadData(i, 2) Then
                        TyokkaZahyo(1) = CadData(i, 3)
                        TyokkaZahyo(2) = CadData(i, 4)
                        TyokkaZahyo(3) = CadData(i, 1)
                        TyokkaZahyo(4) = CadData(i, 2)

                    Else ' 傾いている時の場合は、当面処理しない。
                        GoTo P_2_exit

                    End If
                    Call TyokkaKabeHantei()

P_2_exit:
                    ' A row that jumped here without the judgment still has element 0 at 0 from
                    ' the reset above, so it is drawn red.
                    TyokkaPen.Dispose()
                    If TyokkaZahyo(0) = 0 Then
                        TyokkaPen = New Pen(Brushes.Red)              ' 赤
                    Else
                        TyokkaPen = New Pen(Brushes.Blue)
                    End If

                    TyokkaPen.Width = 100
                    For z = 1 To 4
                        LineZahyo(z) = Int(Val(CadData(i, z)))
                    Next
                    g.DrawLine(TyokkaPen, LineZahyo(1), LineZahyo(2), LineZahyo(3), LineZahyo(4))
                End If
            End If
        Next

        '
        '            直交データの直交マークと同じ処理
        '
        If TaiShindanKOHO = 3 Then Exit Sub

        ' The third pass judges each current-round point on its own through TyokkaHasiraHantei;
        ' elements 3 and 4 of TyokkaZahyo are zeroed so that only one point is passed.
        For i = 1 To LineCount
            ' The first point is judged for both type-4 lines and type-6 points. The second test
            ' below handles only the second point of type-4 lines, so a type-4 row gets two
            ' squares and a type-6 row one.
            If CadData(i, 8) = Kaisu And (CadData(i, 0) = 4 Or CadData(i, 0) = 6) Then
                TyokkaZahyo(0) = 0
                TyokkaZahyo(5) = Kaisu
                TyokkaZahyo(1) = CadData(i, 1)
                TyokkaZahyo(2) = CadData(i, 2)
                TyokkaZahyo(3) = 0
                TyokkaZahyo(4) = 0
                Call TyokkaHasiraHantei()
                ' The brush is disposed and recreated for every judged point, so each square takes
                ' its own color and the gray brush from the first pass is no longer used.
                TyokkaBrush.Dispose()
                If TyokkaZahyo(0) = 0 Then
                    TyokkaBrush = New SolidBrush(Color.Red)     ' 赤
                Else
                    TyokkaBrush = New SolidBrush(Color.Blue)    ' 青
                End If
                For z = 1 To 2
                    LineZahyo(z) = Int(Val(CadData(i, z)))
                Next
                ' The 200 by 200 square centred on the point, with its corner 100 up and left,
                ' covers the 160 gray square drawn for the same point in the first pass.
                g.FillRectangle(TyokkaBrush, LineZahyo(1) - 100, LineZahyo(2) - 100, 200, 200)
            End If

            If CadData(i, 8) = Kaisu And CadData(i, 0) = 4 Then
                TyokkaZahyo(0) = 0
                TyokkaZahyo(5) = Kaisu
                TyokkaZahyo(1) = CadData(i, 3)
                TyokkaZahyo(2) = CadData(i, 4)
                TyokkaZahyo(3) = 0
                TyokkaZahyo(4) = 0
                Call TyokkaHasiraHantei()
                TyokkaBrush.Dispose()
                If TyokkaZahyo(0) = 0 Then
                    TyokkaBrush = New SolidBrush(Color.Red)     ' 赤
                Else
                    TyokkaBrush = New SolidBrush(Color.Blue)    ' 青
                End If
                For z = 1 To 2
                    ' z + 2 reads columns 3 and 4, the second endpoint, into LineZahyo(1) and
                    ' LineZahyo(2), so the fill below uses the same offsets as for the first
                    ' point.
                    LineZahyo(z) = Int(Val(CadData(i, z + 2)))
                Next
                g.FillRectangle(TyokkaBrush, LineZahyo(1) - 100, LineZahyo(2) - 100, 200, 200)
            End If

        Next
    End Sub
End Class
