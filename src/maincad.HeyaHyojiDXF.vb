' Writes DXF entity records to the file open under fileNO, one group code or value per PrintLine:
' room-name TEXT labels placed inside rectangles and triangles built from CadData rows, plus
' reusable pieces for other TEXT entities and a fixed-length horizontal LINE. The label writers
' group CadData rows by the shape number in column 9 and keep only rows whose column 8 equals
' MMKai. They read coordinates from columns 1 to 4, the label from column 5 and a skip flag from
' column 14. Every entity ends with a "  0" line so the next PrintLine starts a new entity, which
' is why DXF_Hakidasi1 and DXF_Hakidasi2 must bracket the caller's own position, height and string
' codes.
Imports Microsoft

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '-------------------------------------------------------------------------------
    '　関数名 : HeyaHyojiDXF
    '　機能　 : 文字集計表示の図郭枠上面に室名を表示する
    '　引数　 : なし()
    '　戻り値 : なし
    '-------------------------------------------------------------------------------
    Private Sub HeyaHyojiDXF()
        '図形外周囲の4点座標
        Dim lnRen As Integer
        Dim tmp As String
        Dim rw As Integer, cl As Integer

        tmp = ""
        ' Any error, such as an index outside CadData or a non-numeric cell, is passed over and
        ' execution continues at the next statement, so the export keeps going instead of
        ' stopping.
        On Error Resume Next

        ' Nothing is written when there are no lines or no rectangles.
        If LineCount > 0 And Kaku4Count > 0 Then
            For rw = 1 To Kaku4Count
                lnRen = 0
                ' Each rectangle rescans all LineCount rows, so a rectangle's edges need not be
                ' adjacent in CadData.
                For cl = 1 To LineCount
                    ' Rows whose column 0 is 2 are treated as edges of rectangle rw.
                    If CadData(cl, 9) = rw And CadData(cl, 8) = MMKai _
                    And CadData(cl, 0) = 2 Then
                        lnRen = lnRen + 1
                        ' The first edge seeds the bounding box with its endpoints sorted so wxx1
                        ' <= wxx2 and wyy1 <= wyy2; edges 2 to 4 only widen it, and rows past the
                        ' fourth leave it unchanged.
                        If lnRen = 1 Then
                            If CadData(cl, 1) <= CadData(cl, 3) Then
                                wxx1 = CadData(cl, 1)
                                wxx2 = CadData(cl, 3)
                            Else
                                wxx2 = CadData(cl, 1)
                                wxx1 = CadData(cl, 3)
                            End If
                            If CadData(cl, 2) <= CadData(cl, 4) Then
                                wyy1 = CadData(cl, 2)
                                wyy2 = CadData(cl, 4)
                            Else
                                wyy2 = CadData(cl, 2)
                                wyy1 = CadData(cl, 4)
                            End If
                        ElseIf lnRen = 2 Or lnRen = 3 Or lnRen = 4 Then
                            ' Each later edge is ordered the same way before widening, so edges
                            ' drawn in either direction give the same box.
                            If CadData(cl, 1) <= CadData(cl, 3) Then
                                If wxx1 > CadData(cl, 1) Then wxx1 = CadData(cl, 1)
                                If wxx2 < CadData(cl, 3) Then wxx2 = CadData(cl, 3)
                            Else
                                If wxx1 > CadData(cl, 3) Then wxx1 = CadData(cl, 3)
                                If wxx2 < CadData(cl, 1) Then wxx2 = CadData(cl, 1)
                            End If
                            If CadData(cl, 2) <= CadData(cl, 4) Then
                                If wyy1 > CadData(cl, 2) Then wyy1 = CadData(cl, 2)
                                If wyy2 < CadData(cl, 4) Then wyy2 = CadData(cl, 4)
                            Else
                                If wyy1 > CadData(cl, 4) Then wyy1 = CadData(cl, 4)
                                If wyy2 < CadData(cl, 2) Then wyy2 = CadData(cl, 2)
                            End If
                        End If
                        '中点を求める
                        If lnRen = 4 Then
                            tmp = CadData(cl, 5)
                            SitumeiHyoji = CadData(cl, 14)
                            ' A column 14 value of 1 suppresses the label; any other value writes
                            ' it.
                            If SitumeiHyoji = 1 Then
                            Else
                                ' Starts a TEXT entity on layer "20" with colour 3.
                                PrintLine(fileNO, "TEXT") '文字の追加
                                PrintLine(fileNO, "  8")
                                PrintLine(fileNO, "20")
                                PrintLine(fileNO, " 62")
                                PrintLine(fileNO, "     3")
                                PrintLine(fileNO, " 10")
                                ' The box centre minus the drawing offset DxfWidthX(0), moved left
                                ' by half the estimated string width at 200 units per character: a
                                ' box from x 1000 to 3000 with offset 0 and a 4-character name
                                ' gives 2000 - 400 = 1600.
                                PrintLine(fileNO, ((wxx1 + wxx2) / 2 - DxfWidthX(0)) - CDbl(Len(tmp) * 200) / 2)
                                PrintLine(fileNO, " 20")   '中心を求める
                                ' The vertical centre is lowered by 125, half the 250 text height
                                ' written below, so the text straddles the centre line.
                                PrintLine(fileNO, ((wyy1 + wyy2) / 2 - DxfWidthY(0)) - 125)
                                PrintLine(fileNO, " 40")
                                PrintLine(fileNO, "250.0")
                                PrintLine(fileNO, "  1")
                                PrintLine(fileNO, tmp)
                                PrintLine(fileNO, " 41")
                                ' Group 41 is the width factor: "0" when DxfCADType is 0,
                                ' otherwise 0.8.
                                If DxfCADType = 0 Then
                                    PrintLine(fileNO, "0")
                                Else
                                    PrintLine(fileNO, "0.8")
                                End If
                                PrintLine(fileNO, " 50")
                                PrintLine(fileNO, "0")
                                ' This group 0 line closes the TEXT entity so the next record
                                ' starts a new one.
                                PrintLine(fileNO, "  0")
                            End If
                        End If
                    End If
                Next cl
            Next rw
        End If
    End Sub
    '-------------------------------------------------------------------------------
    '　関数名 : SankakuPaintDXF2
    '　機能　 : 文字集計表示の図郭枠上面に室名を表示する
    '　引数　 : なし()
    '　戻り値 : なし
    '　備考   : ポリゴン三角形の中に室名を表示する
    '-------------------------------------------------------------------------------
    Private Sub SankakuPaintDXF2()
        Dim lnRen As Integer
        Dim tmp As String
        Dim kuku As Integer, cl As Integer
        ' The first three slots of these untyped arrays hold the triangle's vertices, and the
        ' centroid arithmetic is resolved at run time.
        Dim x(4), y(4)

        tmp = ""
        ' An empty line list or a zero triangle count writes nothing, and with no error trap here
        ' a failing row raises to the caller.
        If LineCount = 0 Then Exit Sub
        If Kaku3Count = 0 Then Exit Sub

        For kuku = 1 To Kaku3Count
            lnRen = 0
            For cl = 1 To LineCount
                ' Rows whose column 0 is 5 are vertex rows of triangle kuku; only their point in
                ' columns 1 and 2 is used.
                If CadData(cl, 9) = kuku And CadData(cl, 8) = MMKai _
                And CadData(cl, 0) = 5 Then
                    lnRen = lnRen + 1
                    If lnRen = 1 Then
                        x(0) = CadData(cl, 1)
                        y(0) = CadData(cl, 2)
                        x(3) = CadData(cl, 1)
                        y(3) = CadData(cl, 2)
                    ElseIf lnRen = 2 Then
                        x(1) = CadData(cl, 1)
                        y(1) = CadData(cl, 2)
                    ElseIf lnRen = 3 Then
                        x(2) = CadData(cl, 1)
                        y(2) = CadData(cl, 2)
                    End If
                    ' From the third vertex on, each matching row writes a label at the centroid
                    ' of the first three vertices, using that row's name and flag; a triangle with
                    ' fewer than three rows gets none.
                    If lnRen >= 3 Then
                        tmp = CadData(cl, 5)
                        SitumeiHyoji = CadData(cl, 14)
                        If SitumeiHyoji = 1 Then
                        Else
                            PrintLine(fileNO, "TEXT") '文字の追加
                            PrintLine(fileNO, "  8")
                            PrintLine(fileNO, "20")
                            PrintLine(fileNO, " 62")
                            PrintLine(fileNO, "     3")
                            PrintLine(fileNO, " 10")
                            ' The centroid minus DxfWidthX(0), shifted left by half of 200 units
                            ' per character: vertices (0,0), (3000,0), (0,3000) with offset 0 and
                            ' a 3-character name give 1000 - 300 = 700, and the y line below gives
                            ' 1000 - 125 = 875.
                            PrintLine(fileNO, ((x(0) + x(1) + x(2)) / 3 - DxfWidthX(0)) - CDbl(Len(tmp) * 200) / 2)
                            PrintLine(fileNO, " 20")
                            PrintLine(fileNO, ((y(0) + y(1) + y(2)) / 3 - DxfWidthY(0)) - 125)
                            PrintLine(fileNO, " 40")
                            PrintLine(fileNO, "250.0")
                            PrintLine(fileNO, "  1")
                            PrintLine(fileNO, tmp)
                            PrintLine(fileNO, " 41")
                            If DxfCADType = 0 Then
                                PrintLine(fileNO, "0")
                            Else
                                PrintLine(fileNO, "0.8")
                            End If
                            PrintLine(fileNO, " 50")
                            PrintLine(fileNO, "0")
                            PrintLine(fileNO, "  0")
                        End If
                    End If
                End If
            Next cl
        Next kuku
    End Sub
    '-------------------------------------------------------------------------------
    '　関数名 : DXF_Hakidasi1（Sub）
    '　機能　 : 文字＆寸法共通部
    '　引数　 : なし()
    '　戻り値 : なし
    '-------------------------------------------------------------------------------
    Private Sub DXF_Hakidasi1()
        ' Opens a TEXT entity on layer "10" with colour 3 but no position, height or string; the
        ' caller writes those codes and then calls DXF_Hakidasi2 to close the entity.
        PrintLine(fileNO, "TEXT")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "10")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     3")
    End Sub
    '-------------------------------------------------------------------------------
    '　関数名 : DXF_Hakidasi2（Sub）
    '　機能　 : 文字＆寸法共通部２
    '　引数　 : なし()
    '　戻り値 : なし
    '-------------------------------------------------------------------------------
    Private Sub DXF_Hakidasi2()

        ' The width factor is 0 when DxfCADType is 0, otherwise the printed form of dMojiP;
        ' rotation 0 and a "  0" line follow to end the entity that DXF_Hakidasi1 opened.
        PrintLine(fileNO, " 41")
        If DxfCADType = 0 Then
            PrintLine(fileNO, "0")
        Else
            PrintLine(fileNO, dMojiP)
        End If
        PrintLine(fileNO, " 50")
        PrintLine(fileNO, "0")
        PrintLine(fileNO, "  0")
    End Sub
    '-------------------------------------------------------------------------------
    '　関数名 : DXF_Hakidasi3（Sub）
    '　機能　 : 文字＆寸法共通部３
    '　引数　 : なし()
    '　戻り値 : なし
    '-------------------------------------------------------------------------------
    Private Sub DXF_Hakidasi3()
        ' Writes a complete LINE on layer "11", linetype CONTINUOUS, colour 5, running
        ' horizontally from (dInjiLeft, dInjiTop) for 18100 units to the right; with dInjiLeft at
        ' 500 the end x is 18600.
        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "11")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     5")

        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)

        PrintLine(fileNO, " 11")
        PrintLine(fileNO, dInjiLeft + 18100)
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, "  0")
    End Sub
    '-------------------------------------------------------------------------------
    '　関数名 : DXF_Hakidasi31（Sub）
    '　機能　 : 文字＆寸法共通部３枠の中人寸法
    '　引数　 : なし()
    '　戻り値 : なし
    '-------------------------------------------------------------------------------
    Private Sub DXF_Hakidasi31()
        ' The same 18100-unit horizontal LINE on layer "11" as DXF_Hakidasi3, from the same start
        ' point, differing only in colour 4.
        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "11")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     4")

        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)

        PrintLine(fileNO, " 11")
        PrintLine(fileNO, dInjiLeft + 18100)
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, "  0")
    End Sub

    ''' <summary>
    ''' dInjiLeft and dInjiTop are the start point of the lines written by DXF_Hakidasi3 and
    ''' DXF_Hakidasi31; being Object, the + 18100 is resolved at run time and needs numeric values.
    ''' </summary>
    Private dInjiLeft As Object
    Private dInjiTop As Object
    ''' <summary>
    ''' dMojiP supplies the TEXT width factor that DXF_Hakidasi2 writes when DxfCADType is not 0.
    ''' </summary>
    Private dMojiP As Object
End Class
