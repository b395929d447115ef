' Draws each matching CAD row as a 20-wide solid line onto the given Graphics, blue when colour
' printing is checked and black otherwise.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    Private Sub 部屋非表示(ByVal g As System.Drawing.Graphics)
        ' 部屋部分を描く
        Dim i, j, PX(4) As Integer
        Dim penRoom As New System.Drawing.Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
        If LineCount <> 0 Then
            For i = 1 To LineCount
                ' Only rows whose column 8 equals MMkai and whose type code in column 0 is 2 or 5
                ' are drawn.
                If CadData(i, 8) = MMkai AndAlso (CadData(i, 0) = 2 Or CadData(i, 0) = 5) Then
                    ' The previous pen is disposed before replacement, so only one pen is live and
                    ' the last one is released at the end.
                    penRoom.Dispose()
                    If Checkカラー印刷.Checked = True Then
                        penRoom = New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
                    Else
                        penRoom = New Pen(System.Drawing.Brushes.Black)
                    End If
                    penRoom.Width = 20
                    penRoom.DashStyle = Drawing2D.DashStyle.Solid
                    For j = 1 To 4
                        ' Int truncates the Val result, so "12.7" gives 12, and non-numeric text
                        ' gives 0.
                        PX(j) = (Int(Val(CadData(i, j))))
                    Next j
                    g.DrawLine(penRoom, PX(1), PX(2), PX(3), PX(4))                            '関数描画
                End If
            Next i
        End If
        penRoom.Dispose()
    End Sub
End Class
