' Draws a thick line plus two 150-unit circles on the shared Graphics g for each CadData row whose
' column 8 equals Kaisu and whose column 0 is 12. Each row's columns 1 to 4 give the line ends,
' and column 7 picks the pen color.
Partial Public Class maincad
    Inherits Form

    Private Sub HiutiHyoji()
        Dim i As Integer
        Dim dax As Integer
        Dim PPenX As Pen
        Dim cd(4) As Integer
        Dim wstr()
        ' The default pen exists so that the Dispose calls inside the loop and after it always
        ' have an object, even when no row matches.
        PPenX = New Pen(ColorTranslator.FromOle(RGB(&H33, &H0, &HCC)))     '針の色
        ReDim wstr(10)
        If LineCount <> 0 Then
            For i = 1 To LineCount
                If Val(CadData(i, 8)) = Kaisu And Val(CadData(i, 0)) = 12 Then
                    PPenX.Dispose()
                    If Val(CadData(i, 7)) = 25 Then
                        PPenX = New Pen(ColorTranslator.FromOle(RGB(&HFF, &H99, &H0)))
                    Else
                        PPenX = New Pen(ColorTranslator.FromOle(RGB(&HFF, &H0, &HFF)))
                    End If
                    PPenX.Width = 50  'デジデジクリア画面用針幅３ｄｏｔ
                    For dax = 1 To 4
                        ' Int truncates each value, so "10.7" becomes 10.
                        cd(dax) = Int(Val(CadData(i, dax)))
                    Next
                    g.DrawLine(PPenX, cd(1), cd(2), cd(3), cd(4))

                    ' Each circle's center sits 53 and 22 units beyond its end, away from the
                    ' other end. With x1<x2 and y1<y2, the first center is (x1-53, y1-22). If the
                    ' ends share an x or a y value, no branch matches and no circles are drawn.
                    If Val(CadData(i, 1)) < Val(CadData(i, 3)) And Val(CadData(i, 2)) < Val(CadData(i, 4)) Then
                        g.DrawEllipse(PPenX, cd(1) - 128, cd(2) - 97, 150, 150)
                        g.DrawEllipse(PPenX, cd(3) - 22, cd(4) - 53, 150, 150)
                    ElseIf Val(CadData(i, 1)) < Val(CadData(i, 3)) And Val(CadData(i, 2)) > Val(CadData(i, 4)) Then
                        g.DrawEllipse(PPenX, cd(1) - 128, cd(2) - 53, 150, 150)
                        g.DrawEllipse(PPenX, cd(3) - 22, cd(4) - 97, 150, 150)
                    ElseIf Val(CadData(i, 1)) > Val(CadData(i, 3)) And Val(CadData(i, 2)) < Val(CadData(i, 4)) Then
                        g.DrawEllipse(PPenX, cd(1) - 22, cd(2) - 97, 150, 150)
                        g.DrawEllipse(PPenX, cd(3) - 128, cd(4) - 53, 150, 150)
                    ElseIf Val(CadData(i, 1)) > Val(CadData(i, 3)) And Val(CadData(i, 2)) > Val(CadData(i, 4)) Then
                        g.DrawEllipse(PPenX, cd(1) - 22, cd(2) - 53, 150, 150)
                        g.DrawEllipse(PPenX, cd(3) - 128, cd(4) - 97, 150, 150)
                    End If
                End If
            Next
        End If
        ' This frees the last pen made in the loop, or the default pen if no row matched.
        PPenX.Dispose()
    End Sub
End Class
