Partial Public Class maincad
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Writes DXF entities for each grid cell to file number fileNO as alternating group-code and
    ''' value lines: a label TEXT, a second TEXT holding the formatted number, and a CIRCLE when the
    ''' value falls in a band enabled in HDhyojiChk. The first line written is "TEXT" with no "  0"
    ''' before it, so the caller must already have written a "  0" code line; every entity here ends
    ''' with "  0" so that the next one follows on.
    ''' </summary>
    Private Sub KanamonoHyojiDXF()

        Dim tx As Integer
        Dim ty As Integer
        Dim wKanaStr As String = ""


        '-************************************************************************************
        '-    Ｘ　固定設定処理
        '-************************************************************************************
        If Kaidate = 2 Then
            Exit Sub
        End If

        '-************************************************************************************
        '-    Ｘ　設定計算されていない場合処理抜ける
        '-************************************************************************************
        If SetugoKekkaKeisanCHK <> True Then
            Exit Sub
        End If

        ' When KanaHyojiCHK is 3, nothing is written for any cell, not even circles.
        If KanaHyojiCHK = 3 Then
            Exit Sub
        End If


        ' tx and ty count cells from zero, but every array is read at index +2, because row 0 and
        ' column 0 of Hyo3Kekka1/Hyo3Kekka2 hold the X and Y coordinate of each column and row.
        For tx = 0 To SetugoTenX - 1
            For ty = 0 To SetugoTenY - 1

                ' With SetugoSiyoChk set, the code stored in SetugoSiyo1/SetugoSiyo2 picks the
                ' label: "1" shows the stored result text, "2" to "4" show Roman numerals, "5"
                ' shows a bullet, and anything else gives an empty label. Without it, the result
                ' text is always used.
                If SetugoSiyoChk = True Then
                    If MMKai = 1 Then
                        If SetugoSiyo1(tx + 2, ty + 2) = "1" Then
                            wKanaStr = Hyo3Kekka1(tx + 2, ty + 2)
                        ElseIf SetugoSiyo1(tx + 2, ty + 2) = "2" Then
                            wKanaStr = "Ⅱ"
                        ElseIf SetugoSiyo1(tx + 2, ty + 2) = "3" Then
                            wKanaStr = "Ⅲ"
                        ElseIf SetugoSiyo1(tx + 2, ty + 2) = "4" Then
                            wKanaStr = "Ⅳ"
                        ElseIf SetugoSiyo1(tx + 2, ty + 2) = "5" Then
                            wKanaStr = "●"
                        Else
                            ' An empty label makes the check below skip every output for this
                            ' cell, circles included.
                            wKanaStr = ""
                        End If
                    ElseIf MMKai = 2 Then
                        If SetugoSiyo2(tx + 2, ty + 2) = "1" Then
                            wKanaStr = Hyo3Kekka2(tx + 2, ty + 2)
                        ElseIf SetugoSiyo2(tx + 2, ty + 2) = "2" Then
                            wKanaStr = "Ⅱ"
                        ElseIf SetugoSiyo2(tx + 2, ty + 2) = "3" Then
                            wKanaStr = "Ⅲ"
                        ElseIf SetugoSiyo2(tx + 2, ty + 2) = "4" Then
                            wKanaStr = "Ⅳ"
                        ElseIf SetugoSiyo2(tx + 2, ty + 2) = "5" Then
                            wKanaStr = "●"
                        Else
                            wKanaStr = ""
                        End If
                    End If
                Else
                    If MMKai = 1 Then
                        ' MMKai selects which result set, 1 or 2, is shown; both branches must
                        ' stay parallel.
                        wKanaStr = Hyo3Kekka1(tx + 2, ty + 2)
                    ElseIf MMKai = 2 Then
                        wKanaStr = Hyo3Kekka2(tx + 2, ty + 2)
                    End If
                End If

                '計算結果が空白の場合じゃ次の処理へ
                If wKanaStr = "" Then
                    GoTo dxf_next
                End If

                'cadデータ(文字)
                PrintLine(fileNO, "TEXT")
                ' DXF group codes: 8 is the layer (here "7"), 62 the colour number, 10 and 20 the
                ' insertion X and Y, 40 the text height, 1 the string, 41 the width factor and 50
                ' the rotation.
                PrintLine(fileNO, "  8")
                PrintLine(fileNO, "7")
                PrintLine(fileNO, " 62")
                PrintLine(fileNO, "     3")
                PrintLine(fileNO, " 10")
                ' X is the column coordinate from row 0, shifted by DxfWidthX(0) plus 100. For
                ' example, a header of "1500" and a DxfWidthX(0) of 500 give 1100. Val turns
                ' non-numeric text into 0.
                PrintLine(fileNO, Val(Hyo3Kekka1(tx + 2, 0)) - DxfWidthX(0) + 100)
                PrintLine(fileNO, " 20")
                ' Y comes from column 0, shifted by DxfWidthY(0) and lowered 350. A "3000" header
                ' and a DxfWidthY(0) of 1000 give 1650. The numeric text below sits at 1400.
                PrintLine(fileNO, Val(Hyo3Kekka1(0, ty + 2)) - DxfWidthY(0) - 350)
                PrintLine(fileNO, " 40")
                PrintLine(fileNO, "250.0")

                PrintLine(fileNO, "  1")
                PrintLine(fileNO, wKanaStr)
                PrintLine(fileNO, " 41")

                ' The width factor written depends on DxfCADType: "0" when it is 0, "0.8"
                ' otherwise.
                If DxfCADType = 0 Then
                    PrintLine(fileNO, "0")
                Else
                    PrintLine(fileNO, "0.8")
                End If

                PrintLine(fileNO, " 50")
                PrintLine(fileNO, "0")
                ' "  0" closes this entity and is the code line for the next entity's type, so it
                ' must stay the last line written.
                PrintLine(fileNO, "  0")

                ' The raw result is reloaded whatever display code was used, because the "*" test
                ' below must look at the result itself and not at a Roman numeral or bullet label.
                If MMKai = 1 Then
                    wKanaStr = Hyo3Kekka1(tx + 2, ty + 2)
                ElseIf MMKai = 2 Then
                    wKanaStr = Hyo3Kekka2(tx + 2, ty + 2)
                End If

                '計算をカーソル入力が行われている場合、ただ、５キロ以上ならば打ち込み保留してるため処理をパス()
                If Microsoft.VisualBasic.Left(wKanaStr, 1) = "*" Then
                    ' Only the numeric text is skipped. The circle check at LooP_next still runs
                    ' for this cell.
                    GoTo LooP_next
                End If

                '使用表示されていた場合、打ち込み値を使用しない()
                If SetugoSiyoChk = True Then
                    If MMKai = 1 Then
                        If SetugoSiyo1(tx + 2, ty + 2) = "1" Then
                            If Hyo3Kekka1(tx + 2, ty + 2) = "" Then
                                wKanaStr = ""
                            ElseIf Microsoft.VisualBasic.Left(Hyo3Kekka1(tx + 2, ty + 2), 1) = "*" Then
                                wKanaStr = ""
                            Else
                                ' "0.00" rounds to two decimals, so 3.456 is written as "3.46".
                                wKanaStr = Format(SetugoKekka1(tx + 2, ty + 2), "0.00")
                            End If
                        Else
                            wKanaStr = ""
                        End If
                    ElseIf MMKai = 2 Then
                        If SetugoSiyo2(tx + 2, ty + 2) = "1" Then
                            If Hyo3Kekka2(tx + 2, ty + 2) = "" Then
                                wKanaStr = ""
                            ElseIf Microsoft.VisualBasic.Left(Hyo3Kekka2(tx + 2, ty + 2), 1) = "*" Then
                                wKanaStr = ""
                            Else
                                wKanaStr = Format(SetugoKekka2(tx + 2, ty + 2), "0.00")
                            End If
                        Else
                            wKanaStr = ""
                        End If
                    End If
                Else
                    If MMKai = 1 Then
                        If Hyo3Kekka1(tx + 2, ty + 2) = "" Then
                            wKanaStr = ""
                        ElseIf Microsoft.VisualBasic.Left(Hyo3Kekka1(tx + 2, ty + 2), 1) = "*" Then
                            wKanaStr = ""
                        Else
                            wKanaStr = Format(SetugoKekka1(tx + 2, ty + 2), "0.00")
                        End If
                    ElseIf MMKai = 2 Then
                        If Hyo3Kekka2(tx + 2, ty + 2) = "" Then
                            wKanaStr = ""
                        ElseIf Microsoft.VisualBasic.Left(Hyo3Kekka2(tx + 2, ty + 2), 1) = "*" Then
                            wKanaStr = ""
                        Else
                            wKanaStr = Format(SetugoKekka2(tx + 2, ty + 2), "0.00")
                        End If
                    End If
                End If

                'cadデータ(文字)
                PrintLine(fileNO, "TEXT")
                PrintLine(fileNO, "  8")
                ' Same layout as the label, but on layer "8" and 250 units lower (Y minus 600),
                ' with the same X.
                PrintLine(fileNO, "8")
                PrintLine(fileNO, " 62")
                PrintLine(fileNO, "     3")
                PrintLine(fileNO, " 10")
                PrintLine(fileNO, Val(Hyo3Kekka1(tx + 2, 0)) - DxfWidthX(0) + 100)
                PrintLine(fileNO, " 20")
                PrintLine(fileNO, Val(Hyo3Kekka1(0, ty + 2)) - DxfWidthY(0) - 600)
                PrintLine(fileNO, " 40")
                PrintLine(fileNO, "250.0")

                PrintLine(fileNO, "  1")
                PrintLine(fileNO, wKanaStr)
                PrintLine(fileNO, " 41")

                If DxfCADType = 0 Then
                    PrintLine(fileNO, "0")
                Else
                    PrintLine(fileNO, "0.8")
                End If
                PrintLine(fileNO, " 50")
                PrintLine(fileNO, "0")
                PrintLine(fileNO, "  0")

' Reached both after the numeric text and after the "*" skip.
LooP_next:

                If MMKai = 1 Then
                    ' The empty Then branches mean "draw the circle". In this ElseIf chain only
                    ' the first band whose range holds the value can match, and its HDhyojiChk
                    ' flag decides. For example, 4.2 lies in (3.7, 4.7] and needs HDhyojiChk(3) =
                    ' 1. A value of 1.6 or less never matches. For MMKai 1, a value in either
                    ' SetugoKekka1 or SetugoKekka2 can qualify.
                    If HDhyojiChk(5) = 1 And (Val(SetugoKekka1(tx + 2, ty + 2)) > 5.6 Or Val(SetugoKekka2(tx + 2, ty + 2)) > 5.6) Then
                    ElseIf HDhyojiChk(4) = 1 And ((Val(SetugoKekka1(tx + 2, ty + 2)) > 4.7 And Val(SetugoKekka1(tx + 2, ty + 2)) <= 5.6) Or (Val(SetugoKekka2(tx + 2, ty + 2)) > 4.7 And Val(SetugoKekka2(tx + 2, ty + 2)) <= 5.6)) Then
                    ElseIf HDhyojiChk(3) = 1 And ((Val(SetugoKekka1(tx + 2, ty + 2)) > 3.7 And Val(SetugoKekka1(tx + 2, ty + 2)) <= 4.7) Or (Val(SetugoKekka2(tx + 2, ty + 2)) > 3.7 And Val(SetugoKekka2(tx + 2, ty + 2)) <= 4.7)) Then
                    ElseIf HDhyojiChk(2) = 1 And ((Val(SetugoKekka1(tx + 2, ty + 2)) > 2.8 And Val(SetugoKekka1(tx + 2, ty + 2)) <= 3.7) Or (Val(SetugoKekka2(tx + 2, ty + 2)) > 2.8 And Val(SetugoKekka2(tx + 2, ty + 2)) <= 3.7)) Then
                    ElseIf HDhyojiChk(1) = 1 And ((Val(SetugoKekka1(tx + 2, ty + 2)) > 1.8 And Val(SetugoKekka1(tx + 2, ty + 2)) <= 2.8) Or (Val(SetugoKekka2(tx + 2, ty + 2)) > 1.8 And Val(SetugoKekka2(tx + 2, ty + 2)) <= 2.8)) Then
                    ElseIf HDhyojiChk(0) = 1 And ((Val(SetugoKekka1(tx + 2, ty + 2)) > 1.6 And Val(SetugoKekka1(tx + 2, ty + 2)) <= 1.8) Or (Val(SetugoKekka2(tx + 2, ty + 2)) > 1.6 And Val(SetugoKekka2(tx + 2, ty + 2)) <= 1.8)) Then
                    Else
                        ' No enabled band matched, so no circle is drawn for this cell.
                        GoTo dxf_next
                    End If

                    'cadデータ(円)
                    PrintLine(fileNO, "CIRCLE")
                    ' CIRCLE on layer "12" with linetype HIDDEN (group 6) and colour 2. It is
                    ' centred on the grid point itself, with no text offsets, and has radius 350
                    ' (group 40).
                    PrintLine(fileNO, "  8")
                    PrintLine(fileNO, "12")
                    PrintLine(fileNO, "  6")
                    PrintLine(fileNO, "HIDDEN")
                    PrintLine(fileNO, " 62")
                    PrintLine(fileNO, "     2")
                    PrintLine(fileNO, " 10")
                    PrintLine(fileNO, Val(Hyo3Kekka1(tx + 2, 0)) - DxfWidthX(0))
                    PrintLine(fileNO, " 20")
                    PrintLine(fileNO, Val(Hyo3Kekka1(0, ty + 2)) - DxfWidthY(0))
                    PrintLine(fileNO, " 40")
                    PrintLine(fileNO, "350")
                    PrintLine(fileNO, "  0")

                ElseIf MMKai = 2 Then
                    ' For MMKai 2 the bands are tested against SetugoKekka2 only, with the same
                    ' limits and flags as above.
                    If HDhyojiChk(5) = 1 And (Val(SetugoKekka2(tx + 2, ty + 2)) > 5.6) Then
                    ElseIf HDhyojiChk(4) = 1 And (Val(SetugoKekka2(tx + 2, ty + 2)) > 4.7 And Val(SetugoKekka2(tx + 2, ty + 2)) <= 5.6) Then
                    ElseIf HDhyojiChk(3) = 1 And (Val(SetugoKekka2(tx + 2, ty + 2)) > 3.7 And Val(SetugoKekka2(tx + 2, ty + 2)) <= 4.7) Then
                    ElseIf HDhyojiChk(2) = 1 And (Val(SetugoKekka2(tx + 2, ty + 2)) > 2.8 And Val(SetugoKekka2(tx + 2, ty + 2)) <= 3.7) Then
                    ElseIf HDhyojiChk(1) = 1 And (Val(SetugoKekka2(tx + 2, ty + 2)) > 1.8 And Val(SetugoKekka2(tx + 2, ty + 2)) <= 2.8) Then
                    ElseIf HDhyojiChk(0) = 1 And (Val(SetugoKekka2(tx + 2, ty + 2)) > 1.6 And Val(SetugoKekka2(tx + 2, ty + 2)) <= 1.8) Then
                    Else
                        GoTo dxf_next
                    End If

                    'cadデータ(円)
                    PrintLine(fileNO, "CIRCLE")
                    PrintLine(fileNO, "  8")
                    PrintLine(fileNO, "12")
                    PrintLine(fileNO, "  6")
                    PrintLine(fileNO, "HIDDEN")
                    PrintLine(fileNO, " 62")
                    PrintLine(fileNO, "     2")
                    PrintLine(fileNO, " 10")
                    ' The centre here is read from the row 0 and column 0 headers of Hyo3Kekka2,
                    ' while the text positions above always use Hyo3Kekka1.
                    PrintLine(fileNO, Val(Hyo3Kekka2(tx + 2, 0)) - DxfWidthX(0))
                    PrintLine(fileNO, " 20")
                    PrintLine(fileNO, Val(Hyo3Kekka2(0, ty + 2)) - DxfWidthY(0))
                    PrintLine(fileNO, " 40")
                    PrintLine(fileNO, "350")
                    PrintLine(fileNO, "  0")
                End If

' Target of every skip. A cell with an empty label produces no entities at all.
dxf_next:

            Next
        Next

    End Sub

End Class
