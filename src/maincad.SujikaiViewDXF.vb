' Writes DXF entity records for the wall at row KabeNumber of CadData to the file open as fileNO.
' SujikaiViewDXF picks a mark using the wall's element row in KabeYoso or its column 13 code, and
' whether the wall runs along X, along Y or diagonally, then calls one writer. The writers here
' draw a circle or an X cross centred on the wall midpoint, shifted by DxfWidthX(0) and
' DxfWidthY(0). JuhukuHasiraCHKDXF keeps a list of distinct points in WorkData and takes its input
' from WorkDataX and WorkDataY.
Partial Public Class maincad
    Inherits Form

    Dim WorkDataCount As Object
    Dim WorkDataX As Object
    Dim WorkDataY As Object
    Dim WorkDataJuhukuCHK As Boolean

    ''' <summary>
    ''' Adds the point (WorkDataX, WorkDataY) to WorkData unless an equal pair is already there;
    ''' entries run from index 1 to WorkDataCount. This routine only ever sets WorkDataJuhukuCHK to
    ''' True, and a duplicate leaves it unchanged, so a caller must reset it first to learn whether
    ''' a point was added.
    ''' </summary>
    Private Sub JuhukuHasiraCHKDXF()

        If WorkDataCount = 0 Then
            WorkDataJuhukuCHK = True
            WorkDataCount = 1
            WorkData(WorkDataCount, 0) = WorkDataX
            WorkData(WorkDataCount, 1) = WorkDataY
        ElseIf WorkDataCount = 2000 Then
            WorkDataJuhukuCHK = True
        Else
            ' A linear scan with exact equality, so cost grows with the count and coordinates that
            ' differ slightly count as distinct points.
            For ii As Integer = 1 To WorkDataCount
                If WorkDataX = WorkData(ii, 0) And WorkDataY = WorkData(ii, 1) Then
                    Exit Sub
                End If
            Next
            WorkDataJuhukuCHK = True
            WorkDataCount = WorkDataCount + 1
            WorkData(WorkDataCount, 0) = WorkDataX
            WorkData(WorkDataCount, 1) = WorkDataY
        End If

    End Sub

    Private Sub SujikaiViewDXF()
        ' No mark is written when Kaidate is 2.
        If Kaidate = 2 Then Exit Sub

        ' When KanaKeisanCHK is 0 and column 20 is 0, only KabeYoso column 14 decides the mark (1
        ' gives a circle, 2 a cross). The routine then returns without reaching the column 13
        ' branches.
        If KanaKeisanCHK = 0 Then
            If Val(CadData(KabeNumber, 20)) = 0 Then
                ' CadData column 9 holds a 1-based element number, hence the minus 1 when indexing
                ' KabeYoso.
                If KabeYoso(Val(CadData(KabeNumber, 9)) - 1, 14) = 1 Then
                    Call SujikaiViewDXF20()
                ElseIf KabeYoso(Val(CadData(KabeNumber, 9)) - 1, 14) = 2 Then
                    ' Walls along the Y axis (equal X ends) and along the X axis (equal Y ends)
                    ' get the same cross; only diagonal walls use SujikaiViewDXF22.
                    If CadData(KabeNumber, 1) = CadData(KabeNumber, 3) Then
                        Call SujikaiViewDXF21()
                    ElseIf (CadData(KabeNumber, 2) = CadData(KabeNumber, 4)) Then
                        Call SujikaiViewDXF21()
                    Else
                        Call SujikaiViewDXF22()
                    End If
                End If
            End If
            Exit Sub
        End If

        If Val(CadData(KabeNumber, 20)) = 0 Then
            ' Only element names containing these substrings use the column 14 circle or cross;
            ' all other walls fall through to the column 13 code.
            If InStr(KabeYoso(Val(CadData(KabeNumber, 9)) - 1, 1), "鉄筋9φ") > 0 _
                Or InStr(KabeYoso(Val(CadData(KabeNumber, 9)) - 1, 1), "15*90") > 0 Then
                If KabeYoso(Val(CadData(KabeNumber, 9)) - 1, 14) = 1 Then
                    Call SujikaiViewDXF20()
                ElseIf KabeYoso(Val(CadData(KabeNumber, 9)) - 1, 14) = 2 Then
                    If CadData(KabeNumber, 1) = CadData(KabeNumber, 3) Then
                        Call SujikaiViewDXF21()
                    ElseIf (CadData(KabeNumber, 2) = CadData(KabeNumber, 4)) Then
                        Call SujikaiViewDXF21()
                    Else
                        Call SujikaiViewDXF22()
                    End If
                End If
            ElseIf CadData(KabeNumber, 13) = 1 Or CadData(KabeNumber, 13) = 4 Or CadData(KabeNumber, 13) = 7 Then
                If CadData(KabeNumber, 1) = CadData(KabeNumber, 3) Then
                    Call SujikaiViewDXF1()
                ElseIf CadData(KabeNumber, 2) = CadData(KabeNumber, 4) Then
                    Call SujikaiViewDXF2()
                Else
                    Call SujikaiViewDXF10()
                End If
            ElseIf CadData(KabeNumber, 13) = 2 Or CadData(KabeNumber, 13) = 5 Or CadData(KabeNumber, 13) = 8 Then
                If CadData(KabeNumber, 1) = CadData(KabeNumber, 3) Then
                    Call SujikaiViewDXF3()
                ElseIf CadData(KabeNumber, 2) = CadData(KabeNumber, 4) Then
                    Call SujikaiViewDXF4()
                Else
                    Call SujikaiViewDXF11()
                End If
            ElseIf CadData(KabeNumber, 13) = 3 Or CadData(KabeNumber, 13) = 6 Or CadData(KabeNumber, 13) = 9 Then
                If CadData(KabeNumber, 1) = CadData(KabeNumber, 3) Then
                    Call SujikaiViewDXF5()
                ElseIf CadData(KabeNumber, 2) = CadData(KabeNumber, 4) Then
                    Call SujikaiViewDXF6()
                Else
                    Call SujikaiViewDXF12()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Circle of radius 80 on layer 3, colour 1, at the wall midpoint. Example: ends (0,0) and
    ''' (1000,400) give (500,200); with DxfWidthX(0)=100 and DxfWidthY(0)=50, the centre is written
    ''' as (400,150).
    ''' </summary>
    Private Sub SujikaiViewDXF20()
        Dim TempX, TempY As Object

        TempX = (CadData(KabeNumber, 1) + CadData(KabeNumber, 3)) / 2
        TempY = (CadData(KabeNumber, 2) + CadData(KabeNumber, 4)) / 2

        PrintLine(fileNO, "CIRCLE")
        PrintLine(fileNO, "  8")    ' グループ
        PrintLine(fileNO, "3")
        PrintLine(fileNO, "  6")    '線種（点線・実線など）
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")   '   色番号
        PrintLine(fileNO, "     1")
        PrintLine(fileNO, " 10")   ' Ｘ座標
        PrintLine(fileNO, TempX - DxfWidthX(0))
        PrintLine(fileNO, " 20")   ' Ｙ座標
        PrintLine(fileNO, TempY - DxfWidthY(0))
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, "80")
        ' The trailing group code 0 leaves the file ready for the next entity name.
        PrintLine(fileNO, "  0") 'End
    End Sub

    ''' <summary>
    ''' Two lines crossing at the shifted midpoint, each spanning 200 on both axes. With the centre
    ''' at (400,150), the first runs from (500,250) to (300,50) and the second from (300,250) to
    ''' (500,50).
    ''' </summary>
    Private Sub SujikaiViewDXF21()
        Dim TempX, TempY As Object

        TempX = (CadData(KabeNumber, 1) + CadData(KabeNumber, 3)) / 2
        TempY = (CadData(KabeNumber, 2) + CadData(KabeNumber, 4)) / 2

        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")    ' グループ
        PrintLine(fileNO, "3")
        PrintLine(fileNO, "  6")    '線種（点線・実線など）
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")   '   色番号
        PrintLine(fileNO, "     1")
        PrintLine(fileNO, " 10")   ' Ｘ座標
        PrintLine(fileNO, (TempX - DxfWidthX(0)) + 100)
        PrintLine(fileNO, " 20")   ' Ｙ座標
        PrintLine(fileNO, (TempY - DxfWidthY(0)) + 100)
        PrintLine(fileNO, " 11")   ' Ｘ座標
        PrintLine(fileNO, (TempX - DxfWidthX(0)) - 100)
        PrintLine(fileNO, " 21")   ' Ｙ座標
        PrintLine(fileNO, (TempY - DxfWidthY(0)) - 100)
        PrintLine(fileNO, "  0") 'End

        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")    ' グループ
        PrintLine(fileNO, "3")
        PrintLine(fileNO, "  6")    '線種（点線・実線など）
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")   '   色番号
        PrintLine(fileNO, "     1")
        PrintLine(fileNO, " 10")   ' Ｘ座標
        PrintLine(fileNO, (TempX - DxfWidthX(0)) - 100)
        PrintLine(fileNO, " 20")   ' Ｙ座標
        PrintLine(fileNO, (TempY - DxfWidthY(0)) + 100)
        PrintLine(fileNO, " 11")   ' Ｘ座標
        PrintLine(fileNO, (TempX - DxfWidthX(0)) + 100)
        PrintLine(fileNO, " 21")   ' Ｙ座標
        PrintLine(fileNO, (TempY - DxfWidthY(0)) - 100)
        PrintLine(fileNO, "  0") 'End

    End Sub

End Class
