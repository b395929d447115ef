' Writes two damper-hardware tables into the DXF file open as fileNO, moving the shared cursor
' dInjiTop downward row by row. A first pass tallies CadData records whose column 0 is 200 into
' per-floor counts. It also collects distinct records whose column 0 is 201 into ListBox8 as
' "name;value;value" strings. Each table is drawn only when its flag (DanperUMUchk or
' Danper2UMUchk) is on and the pass found something: the first as two legend groups of three floor
' rows, the second as one row per ListBox8 item, padded to ten. Text items are group-code blocks
' written between DXF_Hakidasi1 and DXF_Hakidasi2 calls, and LINE entities are written inline.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Expects fileNO to be open for output and dInjiLeft and dInjiTop to hold the table origin. On
    ''' return dInjiTop sits below whatever was drawn, and at least 500 lower even when both tables
    ''' are skipped. ListBox8 keeps the wall-type list whenever Danper2UMUchk was on.
    ''' </summary>
    Private Sub 壁仕様一覧3DXF()
        Dim i, ii, j, k As Integer
        Dim s, w As String
        Dim er(4) As Single
        ' Counters indexed (floor, group). The first index is the floor value 1 to 3 read from
        ' CadData column 8, so row 0 is never counted into. The second index 0 is the group shown
        ' with the 上下１個 label and 1 the group shown with 上下２個. danper counts are printed in the
        ' X-direction column and daninsuu in the Y-direction column. Being Object, the cells hold
        ' boxed numbers that are compared and turned into text by late binding.
        Dim danper(3, 1) As Object
        Dim daninsuu(3, 1) As Object
        ' UMUchk becomes True when any joint-type count is nonzero, and UMUchk2 when ListBox8
        ' received an item; each one gates the drawing of its own table.
        Dim UMUchk, UMUchk2 As Boolean

        UMUchk = False
        UMUchk2 = False

        If DanperUMUchk = True Then   '２点間外力分布による制震ダンパーを本数、ダンパー倍率あり
            ' Starts every cell at 0 so each call counts from scratch, and a floor with no
            ' matching record fails the later > 0 tests, leaving its table cell blank.
            For i = 0 To 3
                For j = 0 To 1
                    danper(i, j) = 0
                    daninsuu(i, j) = 0
                Next
            Next

            ' Scans records 1 to LineCount; row 0 of CadData is not read. For type-200 records,
            ' column 8 picks the floor and column 10 picks the counter. Codes 0 or 2 add to
            ' daninsuu(floor, 0), 1 or 3 to danper(floor, 0), 4 or 6 to daninsuu(floor, 1), and 5
            ' or 7 to danper(floor, 1). A floor-2 record with code 5 therefore adds one to
            ' danper(2, 1). Floors outside 1 to 3 and codes outside 0 to 7 are not counted
            ' anywhere.
            For j = 1 To LineCount
                If CadData(j, 8) = 1 And CadData(j, 0) = 200 Then
                    If CadData(j, 10) = 0 Or CadData(j, 10) = 2 Then
                        daninsuu(1, 0) = daninsuu(1, 0) + 1
                    ElseIf CadData(j, 10) = 1 Or CadData(j, 10) = 3 Then
                        danper(1, 0) = danper(1, 0) + 1
                    ElseIf CadData(j, 10) = 4 Or CadData(j, 10) = 6 Then
                        daninsuu(1, 1) = daninsuu(1, 1) + 1
                    ElseIf CadData(j, 10) = 5 Or CadData(j, 10) = 7 Then
                        danper(1, 1) = danper(1, 1) + 1
                    End If
                ElseIf CadData(j, 8) = 2 And CadData(j, 0) = 200 Then
                    If CadData(j, 10) = 0 Or CadData(j, 10) = 2 Then
                        daninsuu(2, 0) = daninsuu(2, 0) + 1
                    ElseIf CadData(j, 10) = 1 Or CadData(j, 10) = 3 Then
                        danper(2, 0) = danper(2, 0) + 1
                    ElseIf CadData(j, 10) = 4 Or CadData(j, 10) = 6 Then
                        daninsuu(2, 1) = daninsuu(2, 1) + 1
                    ElseIf CadData(j, 10) = 5 Or CadData(j, 10) = 7 Then
                        danper(2, 1) = danper(2, 1) + 1
                    End If
                ElseIf CadData(j, 8) = 3 And CadData(j, 0) = 200 Then
                    If CadData(j, 10) = 0 Or CadData(j, 10) = 2 Then
                        daninsuu(3, 0) = daninsuu(3, 0) + 1
                    ElseIf CadData(j, 10) = 1 Or CadData(j, 10) = 3 Then
                        danper(3, 0) = danper(3, 0) + 1
                    ElseIf CadData(j, 10) = 4 Or CadData(j, 10) = 6 Then
                        daninsuu(3, 1) = daninsuu(3, 1) + 1
                    ElseIf CadData(j, 10) = 5 Or CadData(j, 10) = 7 Then
                        danper(3, 1) = danper(3, 1) + 1
                    End If
                End If
            Next j

            ' Checks every cell of both arrays, including the unused row 0. A single nonzero count
            ' anywhere is enough to draw the whole joint-type table, empty floor rows included.
            For i = 0 To 3
                For j = 0 To 1
                    If danper(i, j) > 0 Then
                        UMUchk = True
                    End If
                    If daninsuu(i, j) > 0 Then
                        UMUchk = True
                    End If
                Next
            Next

        End If

        '２点間外力分布による制震金具【取付け本数、ダンパー倍率なし】
        If Danper2UMUchk = True Then
            ' ListBox8 is the store for the wall-type list that the second table reads back later
            ' in this call, so it is cleared first to keep items from an earlier call out of the
            ' output.
            ListBox8.Items.Clear()

            For j = 1 To LineCount
                ' Keeps type-201 records whose column 14 reads as a nonzero number and whose
                ' column 5 is not empty. Val returns 0 for text that does not start with a number,
                ' so such records are dropped along with true zeros.
                If CadData(j, 0) = 201 And Val(CadData(j, 14)) <> 0 Then '副部材名
                    If CadData(j, 5) <> "" Then
                        ' The key joins columns 5, 14 and 15 with ';'. Two records with the same
                        ' name but different values become separate rows, while records identical
                        ' in all three columns collapse into one. The second table later splits
                        ' this string back at the semicolons.
                        s = CadData(j, 5) & ";" & CadData(j, 14) & ";" & CadData(j, 15)
                        If ListBox8.Items.Count = 0 Then
                            ListBox8.Items.Add(s)
                        Else
                            ' Linear search over the items gathered so far. An exact string match
                            ' jumps to LOOP0, which skips the Add and moves on to the next record,
                            ' so the list keeps first-seen order without duplicates.
                            For i = 0 To ListBox8.Items.Count - 1
                                If s = ListBox8.Items(i).ToString Then GoTo LOOP0
                            Next i
                            ListBox8.Items.Add(s)
                        End If
                    End If
                End If
' Jump target for a duplicate key; it sits just before Next j so only the Add is skipped.
LOOP0:

            Next j

            If ListBox8.Items.Count > 0 Then
                UMUchk2 = True
            End If
        End If

        ' Both tests route to DXF6. With the flag off, UMUchk was never set; with the flag on but
        ' every count zero, no joint-type table is drawn either.
        If DanperUMUchk = False Then GoTo DXF6

        If UMUchk = False Then GoTo DXF6

        ' Text height 250 and width factor 0.8 are stored in shared fields and used for every
        ' later text item and centring estimate in this method. They are set only on this path, so
        ' when the joint-type table is skipped the wall-type table uses whatever values these
        ' fields already held.
        dMojiH = 250
        dMojiP = 0.8
        ' Title text block: group 10 and 20 give the insertion x and y, 40 the height and 1 the
        ' string. When DxfCADType is 1 the title starts at a fixed offset of 7600. Otherwise it is
        ' centred on an 18000-wide span using an estimated title width of 2800 scaled by dMojiP:
        ' with dMojiP = 0.8 that gives (18000 - 2240) / 2 = 7880. The height is written as 400,
        ' not dMojiH.
        Call DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        If DxfCADType = 1 Then
            PrintLine(fileNO, dInjiLeft + 7600)
        Else
            PrintLine(fileNO, dInjiLeft + (18000 - (2800 * dMojiP)) / 2)
        End If
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop - 400)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, "400")
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, "制震金具一覧")
        Call DXF_Hakidasi2()

        ' Moves 600 below the title. dInjiWW1 records this y as the top end of the outer left and
        ' right frame lines drawn after the last row.
        dInjiTop = dInjiTop - 600
        dInjiWW1 = dInjiTop
        Call DXF_Hakidasi3()
        '=============================================================================
        '   ２．制震ダンパー（ブレース付き）取り付け取付け本数、制震ダンパー倍率
        '=============================================================================
        dInjiTop = dInjiTop - dKaigyo1 - 25
        ' Heading row of the joint-type table; the type label starts at x 1500 on the current
        ' baseline.
        s = "制震金具（仕口タイプ）"
        Call DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 1500)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, s)
        Call DXF_Hakidasi2()

        ' DanperName goes on the same heading row at x 9000, without centring.
        s = DanperName
        Call DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 9000)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, s)
        Call DXF_Hakidasi2()

        ' dInjiWW2 marks the line under the heading row. The inner column lines drawn at the end
        ' start here, so the heading row itself is not divided into columns.
        dInjiTop = dInjiTop - dKaigyo2 - 25
        dInjiWW2 = dInjiTop
        Call DXF_Hakidasi31()

        dInjiTop = dInjiTop - dKaigyo1 - 25
        ' Header row, with each label centred on its column. The centres 750, 3750, 8000, 12000
        ' and 15000 are the midpoints of the column bounds 0-1500, 1500-6000, 6000-10000,
        ' 10000-14000 and 14000-16000 used by the frame lines at the end. 17000 is the centre of
        ' 16000-18000 for the optional stiffness column.
        s = "凡例"
        Call DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        If DxfCADType = 1 Then
            ' The start x is the centre minus half the estimated string width, taken as character
            ' count times height, times dMojiP unless DxfCADType is 1. For this two-character
            ' label: 750 - 2 * 250 / 2 = 500, or 750 - 2 * 250 * 0.8 / 2 = 550. Len counts
            ' characters, so a full-width character counts the same as an ASCII one.
            PrintLine(fileNO, dInjiLeft + 750 - Len(s) * dMojiH / 2)
        Else
            PrintLine(fileNO, dInjiLeft + 750 - Len(s) * dMojiH * dMojiP / 2)
        End If
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, s)
        Call DXF_Hakidasi2()

        s = "取付個数/記号"
        Call DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        If DxfCADType = 1 Then
            PrintLine(fileNO, dInjiLeft + 3750 - Len(s) * dMojiH / 2)
        Else
            PrintLine(fileNO, dInjiLeft + 3750 - Len(s) * dMojiH * dMojiP / 2)
        End If
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, s)
        Call DXF_Hakidasi2()

        s = "Ｘ方向設置箇所"
        Call DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        If DxfCADType = 1 Then
            PrintLine(fileNO, dInjiLeft + 8000 - Len(s) * dMojiH / 2)
        Else
            PrintLine(fileNO, dInjiLeft + 8000 - Len(s) * dMojiH * dMojiP / 2)
        End If
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, s)
        Call DXF_Hakidasi2()

        s = "Ｙ方向設置箇所"
        Call DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        If DxfCADType = 1 Then
            PrintLine(fileNO, dInjiLeft + 12000 - Len(s) * dMojiH / 2)
        Else
            PrintLine(fileNO, dInjiLeft + 12000 - Len(s) * dMojiH * dMojiP / 2)
        End If
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, s)
        Call DXF_Hakidasi2()

        s = "基準耐力"
        Call DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        If DxfCADType = 1 Then
            PrintLine(fileNO, dInjiLeft + 15000 - Len(s) * dMojiH / 2)
        Else
            PrintLine(fileNO, dInjiLeft + 15000 - Len(s) * dMojiH * dMojiP / 2)
        End If
        PrintLine(fileNO, " 20")
        ' The strength heading and its unit share one row: the label is raised 150 above the
        ' baseline and the unit below is lowered 150 under it.
        PrintLine(fileNO, dInjiTop + 150)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, s)
        Call DXF_Hakidasi2()

        s = "kN"
        Call DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        If DxfCADType = 1 Then
            ' The unit is shifted by a quarter of the width estimate rather than half. For "kN"
            ' that is 15000 - 2 * 250 / 4 = 14875, or 14900 with the 0.8 factor.
            PrintLine(fileNO, dInjiLeft + 15000 - Len(s) * dMojiH / 4)
        Else
            PrintLine(fileNO, dInjiLeft + 15000 - Len(s) * dMojiH * dMojiP / 4)
        End If
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop - 150)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, s)
        Call DXF_Hakidasi2()

        ' The stiffness heading, unit and values (x 17000 to 17300) appear only when TaiShindan is
        ' 2. Any other value leaves that column empty, while its frame lines are still drawn.
        If TaiShindan = 2 Then
            s = "基準剛性"
            Call DXF_Hakidasi1()
            PrintLine(fileNO, " 10")
            If DxfCADType = 1 Then
                PrintLine(fileNO, dInjiLeft + 17000 - Len(s) * dMojiH / 2)
            Else
                PrintLine(fileNO, dInjiLeft + 17000 - Len(s) * dMojiH * dMojiP / 2)
            End If
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop + 150)
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, s)
            Call DXF_Hakidasi2()

            s = "kN/rad"
            Call DXF_Hakidasi1()
            PrintLine(fileNO, " 10")
            If DxfCADType = 1 Then
                PrintLine(fileNO, dInjiLeft + 17000 - Len(s) * dMojiH / 4)
            Else
                PrintLine(fileNO, dInjiLeft + 17000 - Len(s) * dMojiH * dMojiP / 4)
            End If
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop - 150)
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, s)
            Call DXF_Hakidasi2()
        End If

        ' After the header row comes the first legend group (second index 0): three rows for
        ' floors 3, 2 and 1 from top to bottom. Each row steps dInjiTop down by dKaigyo1 to the
        ' text baseline, then by dKaigyo2 to the row separator.
        dInjiTop = dInjiTop - dKaigyo2 - 25
        Call DXF_Hakidasi31()
        dInjiTop = dInjiTop - dKaigyo1

        ' Floor 3, X cell: the floor label at x 6500 and the count centred on 9000, written only
        ' when the count is above 0. An unused floor leaves the cell blank but the row still takes
        ' its height.
        If danper(3, 0) > 0 Then
            s = "３階："
            Call DXF_Hakidasi1()
            PrintLine(fileNO, " 10")
            PrintLine(fileNO, dInjiLeft + 6500)
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop)
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, s)
            Call DXF_Hakidasi2()

            ' Assigning the Object cell to a String converts the count to text. For example 12
            ' becomes "12", which is centred at 9000 - 2 * 250 / 2 = 8750, or 8800 with the 0.8
            ' factor.
            s = danper(3, 0)
            Call DXF_Hakidasi1()
            PrintLine(fileNO, " 10")
            If DxfCADType = 1 Then
                PrintLine(fileNO, dInjiLeft + 9000 - Len(s) * dMojiH / 2)
            Else
                PrintLine(fileNO, dInjiLeft + 9000 - Len(s) * dMojiH * dMojiP / 2)
            End If
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop)
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, s)
            Call DXF_Hakidasi2()
        End If

        ' Floor 3, Y cell: the same pattern for daninsuu, with the label at 10500 and the count
        ' centred on 13000.
        If daninsuu(3, 0) > 0 Then
            s = "３階："
            Call DXF_Hakidasi1()
            PrintLine(fileNO, " 10")
            PrintLine(fileNO, dInjiLeft + 10500)
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop)
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, s)
            Call DXF_Hakidasi2()

            s = daninsuu(3, 0)
            Call DXF_Hakidasi1()
            PrintLine(fileNO, " 10")
            If DxfCADType = 1 Then
                PrintLine(fileNO, dInjiLeft + 13000 - Len(s) * dMojiH / 2)
            Else
                PrintLine(fileNO, dInjiLeft + 13000 - Len(s) * dMojiH * dMojiP / 2)
            End If
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop)
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, s)
            Call DXF_Hakidasi2()
        End If

        ' LINE entity group codes: 8 is the layer, 6 the linetype, 62 the colour number, 10/20 the
        ' start point and 11/21 the end point; the trailing 0 group opens the next entity. This
        ' separator spans only x 6000 to 14000. The legend, count/symbol and strength columns
        ' therefore stay undivided across the three floor rows of the group.
        dInjiTop = dInjiTop - dKaigyo2
        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "11")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     4")
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 6000)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 11")
        PrintLine(fileNO, dInjiLeft + 14000)
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, "  0")
        ' Moves to the middle (floor 2) row and draws the group's legend symbol. Three segments on
        ' layer 20 join (800, +325), (800, -75) and (600, +125) relative to the baseline, closing
        ' into a triangle pointing left.
        dInjiTop = dInjiTop - dKaigyo1
        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "20")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     4")
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 800)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop + 325)
        PrintLine(fileNO, " 11")
        PrintLine(fileNO, dInjiLeft + 800)
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, dInjiTop - 75)
        PrintLine(fileNO, "  0")
        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "20")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     4")
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 600)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop + 125)
        PrintLine(fileNO, " 11")
        PrintLine(fileNO, dInjiLeft + 800)
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, dInjiTop - 75)
        PrintLine(fileNO, "  0")
        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "20")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     4")
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 600)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop + 125)
        PrintLine(fileNO, " 11")
        PrintLine(fileNO, dInjiLeft + 800)
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, dInjiTop + 325)
        PrintLine(fileNO, "  0")

        ' The group label is centred with a quarter-width estimate: 3750 - 4 * 250 / 4 = 3500 when
        ' DxfCADType is 1.
        s = "上下１個"
        Call DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        If DxfCADType = 1 Then
            PrintLine(fileNO, dInjiLeft + 3750 - Len(s) * dMojiH / 4)
        Else
            PrintLine(fileNO, dInjiLeft + 3750 - Len(s) * dMojiH * dMojiP / 4)
        End If
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, s)
        Call DXF_Hakidasi2()

        ' Floor 2 cells follow the floor 3 pattern on this middle row, alongside the symbol, the
        ' group label and the strength and stiffness values.
        If danper(2, 0) > 0 Then
            s = "２階："
            Call DXF_Hakidasi1()
            PrintLine(fileNO, " 10")
            PrintLine(fileNO, dInjiLeft + 6500)
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop)
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, s)
            Call DXF_Hakidasi2()

            s = danper(2, 0)
            Call DXF_Hakidasi1()
            PrintLine(fileNO, " 10")
            If DxfCADType = 1 Then
                PrintLine(fileNO, dInjiLeft + 9000 - Len(s) * dMojiH / 2)
            Else
                PrintLine(fileNO, dInjiLeft + 9000 - Len(s) * dMojiH * dMojiP / 2)
            End If
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop)
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, s)
            Call DXF_Hakidasi2()
        End If

        If daninsuu(2, 0) > 0 Then
            s = "２階："
            Call DXF_Hakidasi1()
            PrintLine(fileNO, " 10")
            PrintLine(fileNO, dInjiLeft + 10500)
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop)
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, s)
            Call DXF_Hakidasi2()

            s = daninsuu(2, 0)
            Call DXF_Hakidasi1()
            PrintLine(fileNO, " 10")
            If DxfCADType = 1 Then
                PrintLine(fileNO, dInjiLeft + 13000 - Len(s) * dMojiH / 2)
            Else
                PrintLine(fileNO, dInjiLeft + 13000 - Len(s) * dMojiH * dMojiP / 2)
            End If
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop)
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, s)
            Call DXF_Hakidasi2()
        End If

        ' The strength value for this group is DanperBairitu in two decimals, left-padded with
        ' spaces to 10 characters. Because the padded length is then always 10, the start x is
        ' constant: 15300 - 10 * 250 / 2 = 14050, or 14300 with the 0.8 factor. For example, 1.5
        ' is written as six spaces followed by "1.50".
        s = Format(DanperBairitu, "0.00")
        s = Space(10 - Len(s)) & s
        Call DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        If DxfCADType = 1 Then
            PrintLine(fileNO, dInjiLeft + 15300 - Len(s) * dMojiH / 2)
        Else
            PrintLine(fileNO, dInjiLeft + 15300 - Len(s) * dMojiH * dMojiP / 2)
        End If
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, s)
        Call DXF_Hakidasi2()

        ' Stiffness value: DanperBairitu1 is assigned as it stands, with no fixed decimal format,
        ' then padded to 10 characters like the strength value and placed from 17300.
        If TaiShindan = 2 Then
            s = DanperBairitu1
            s = Space(10 - Len(s)) & s
            Call DXF_Hakidasi1()
            PrintLine(fileNO, " 10")
            If DxfCADType = 1 Then
                PrintLine(fileNO, dInjiLeft + 17300 - Len(s) * dMojiH / 2)
            Else
                PrintLine(fileNO, dInjiLeft + 17300 - Len(s) * dMojiH * dMojiP / 2)
            End If
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop)
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, s)
            Call DXF_Hakidasi2()
        End If

        ' Separator between the floor 2 and floor 1 rows, again only across the X and Y columns.
        dInjiTop = dInjiTop - dKaigyo2
        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "11")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     4")
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 6000)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 11")
        PrintLine(fileNO, dInjiLeft + 14000)
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, "  0")
        dInjiTop = dInjiTop - dKaigyo1
        ' Floor 1 cells, the bottom row of the first group, in the same layout as the rows above.
        If danper(1, 0) > 0 Then
            s = "１階："
            Call DXF_Hakidasi1()
            PrintLine(fileNO, " 10")
            PrintLine(fileNO, dInjiLeft + 6500)
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop)
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, s)
            Call DXF_Hakidasi2()

            s = danper(1, 0)
            Call DXF_Hakidasi1()
            PrintLine(fileNO, " 10")
            If DxfCADType = 1 Then
                PrintLine(fileNO, dInjiLeft + 9000 - Len(s) * dMojiH / 2)
            Else
                PrintLine(fileNO, dInjiLeft + 9000 - Len(s) * dMojiH * dMojiP / 2)
            End If
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop)
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, s)
            Call DXF_Hakidasi2()
        End If

        If daninsuu(1, 0) > 0 Then
            s = "１階："
            Call DXF_Hakidasi1()
            PrintLine(fileNO, " 10")
            PrintLine(fileNO, dInjiLeft + 10500)
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop)
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, s)
            Call DXF_Hakidasi2()

            s = daninsuu(1, 0)
            Call DXF_Hakidasi1()
            PrintLine(fileNO, " 10")
            If DxfCADType = 1 Then
                PrintLine(fileNO, dInjiLeft + 13000 - Len(s) * dMojiH / 2)
            Else
                PrintLine(fileNO, dInjiLeft + 13000 - Len(s) * dMojiH * dMojiP / 2)
            End If
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop)
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, s)
            Call DXF_Hakidasi2()
        End If

        ' The second legend group (second index 1) repeats the same three floor rows for the
        ' second column of both counter arrays.
        dInjiTop = dInjiTop - dKaigyo2
        Call DXF_Hakidasi31()
        dInjiTop = dInjiTop - dKaigyo1

        If danper(3, 1) > 0 Then
            s = "３階："
            Call DXF_Hakidasi1()
            PrintLine(fileNO, " 10")
            PrintLine(fileNO, dInjiLeft + 6500)
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop)
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, s)
            Call DXF_Hakidasi2()

            s = danper(3, 1)
            Call DXF_Hakidasi1()
            PrintLine(fileNO, " 10")
            If DxfCADType = 1 Then
                PrintLine(fileNO, dInjiLeft + 9000 - Len(s) * dMojiH / 2)
            Else
                PrintLine(fileNO, dInjiLeft + 9000 - Len(s) * dMojiH * dMojiP / 2)
            End If
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop)
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, s)
            Call DXF_Hakidasi2()
        End If

        If daninsuu(3, 1) > 0 Then
            s = "３階："
            Call DXF_Hakidasi1()
            PrintLine(fileNO, " 10")
            PrintLine(fileNO, dInjiLeft + 10500)
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop)
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, s)
            Call DXF_Hakidasi2()

            s = daninsuu(3, 1)
            Call DXF_Hakidasi1()
            PrintLine(fileNO, " 10")
            If DxfCADType = 1 Then
                PrintLine(fileNO, dInjiLeft + 13000 - Len(s) * dMojiH / 2)
            Else
                PrintLine(fileNO, dInjiLeft + 13000 - Len(s) * dMojiH * dMojiP / 2)
            End If
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop)
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, s)
            Call DXF_Hakidasi2()
        End If

        dInjiTop = dInjiTop - dKaigyo2
        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "11")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     4")
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 6000)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 11")
        PrintLine(fileNO, dInjiLeft + 14000)
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, "  0")
        dInjiTop = dInjiTop - dKaigyo1
        ' Same triangle as in the first group, but on layer 21 with colour 1, so the two group
        ' symbols differ only in layer and colour.
        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "21")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     1")
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 800)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop + 325)
        PrintLine(fileNO, " 11")
        PrintLine(fileNO, dInjiLeft + 800)
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, dInjiTop - 75)
        PrintLine(fileNO, "  0")
        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "21")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     1")
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 600)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop + 125)
        PrintLine(fileNO, " 11")
        PrintLine(fileNO, dInjiLeft + 800)
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, dInjiTop - 75)
        PrintLine(fileNO, "  0")
        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "21")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     1")
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 600)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop + 125)
        PrintLine(fileNO, " 11")
        PrintLine(fileNO, dInjiLeft + 800)
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, dInjiTop + 325)
        PrintLine(fileNO, "  0")

        ' Label for the second group, centred the same way as the first.
        s = "上下２個"
        Call DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        If DxfCADType = 1 Then
            PrintLine(fileNO, dInjiLeft + 3750 - Len(s) * dMojiH / 4)
        Else
            PrintLine(fileNO, dInjiLeft + 3750 - Len(s) * dMojiH * dMojiP / 4)
        End If
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, s)
        Call DXF_Hakidasi2()

        If danper(2, 1) > 0 Then
            s = "２階："
            Call DXF_Hakidasi1()
            PrintLine(fileNO, " 10")
            PrintLine(fileNO, dInjiLeft + 6500)
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop)
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, s)
            Call DXF_Hakidasi2()

            s = danper(2, 1)
            Call DXF_Hakidasi1()
            PrintLine(fileNO, " 10")
            If DxfCADType = 1 Then
                PrintLine(fileNO, dInjiLeft + 9000 - Len(s) * dMojiH / 2)
            Else
                PrintLine(fileNO, dInjiLeft + 9000 - Len(s) * dMojiH * dMojiP / 2)
            End If
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop)
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, s)
            Call DXF_Hakidasi2()
        End If

        If daninsuu(2, 1) > 0 Then
            s = "２階："
            Call DXF_Hakidasi1()
            PrintLine(fileNO, " 10")
            PrintLine(fileNO, dInjiLeft + 10500)
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop)
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, s)
            Call DXF_Hakidasi2()

            s = daninsuu(2, 1)
            Call DXF_Hakidasi1()
            PrintLine(fileNO, " 10")
            If DxfCADType = 1 Then
                PrintLine(fileNO, dInjiLeft + 13000 - Len(s) * dMojiH / 2)
            Else
                PrintLine(fileNO, dInjiLeft + 13000 - Len(s) * dMojiH * dMojiP / 2)
            End If
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop)
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, s)
            Call DXF_Hakidasi2()
        End If

        ' The strength value for this group is twice DanperBairitu. With DanperBairitu = 1.5 the
        ' cell shows "3.00", padded to 10 characters and placed from 14050 as in the first group.
        s = Format(DanperBairitu * 2, "0.00")
        s = Space(10 - Len(s)) & s
        Call DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        If DxfCADType = 1 Then
            PrintLine(fileNO, dInjiLeft + 15300 - Len(s) * dMojiH / 2)
        Else
            PrintLine(fileNO, dInjiLeft + 15300 - Len(s) * dMojiH * dMojiP / 2)
        End If
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, s)
        Call DXF_Hakidasi2()

        If TaiShindan = 2 Then
            ' DanperBairitu1 * 2 is converted to text implicitly, without the fixed two-decimal
            ' format used for the strength value.
            s = DanperBairitu1 * 2
            s = Space(10 - Len(s)) & s
            Call DXF_Hakidasi1()
            PrintLine(fileNO, " 10")
            If DxfCADType = 1 Then
                PrintLine(fileNO, dInjiLeft + 17300 - Len(s) * dMojiH / 2)
            Else
                PrintLine(fileNO, dInjiLeft + 17300 - Len(s) * dMojiH * dMojiP / 2)
            End If
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop)
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, s)
            Call DXF_Hakidasi2()
        End If

        dInjiTop = dInjiTop - dKaigyo2
        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "11")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     4")
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 6000)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 11")
        PrintLine(fileNO, dInjiLeft + 14000)
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, "  0")
        dInjiTop = dInjiTop - dKaigyo1

        If danper(1, 1) > 0 Then
            s = "１階："
            Call DXF_Hakidasi1()
            PrintLine(fileNO, " 10")
            PrintLine(fileNO, dInjiLeft + 6500)
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop)
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, s)
            Call DXF_Hakidasi2()

            s = danper(1, 1)
            Call DXF_Hakidasi1()
            PrintLine(fileNO, " 10")
            If DxfCADType = 1 Then
                PrintLine(fileNO, dInjiLeft + 9000 - Len(s) * dMojiH / 2)
            Else
                PrintLine(fileNO, dInjiLeft + 9000 - Len(s) * dMojiH * dMojiP / 2)
            End If
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop)
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, s)
            Call DXF_Hakidasi2()
        End If

        If daninsuu(1, 1) > 0 Then
            s = "１階："
            Call DXF_Hakidasi1()
            PrintLine(fileNO, " 10")
            PrintLine(fileNO, dInjiLeft + 10500)
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop)
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, s)
            Call DXF_Hakidasi2()

            s = daninsuu(1, 1)
            Call DXF_Hakidasi1()
            PrintLine(fileNO, " 10")
            If DxfCADType = 1 Then
                PrintLine(fileNO, dInjiLeft + 13000 - Len(s) * dMojiH / 2)
            Else
                PrintLine(fileNO, dInjiLeft + 13000 - Len(s) * dMojiH * dMojiP / 2)
            End If
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop)
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, s)
            Call DXF_Hakidasi2()

        End If

        ' Closes the table with a full-width bottom border from x 0 to 18100 and the outer left
        ' edge from dInjiWW1 down to here. Both use colour 5, setting them apart from the colour 4
        ' inner lines.
        dInjiTop = dInjiTop - dKaigyo2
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
        PrintLine(fileNO, dInjiWW1)
        PrintLine(fileNO, " 11")
        PrintLine(fileNO, dInjiLeft)
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, "  0")

        ' Inner column lines at x 1500, 6000, 10000, 14000 and 16000 run from dInjiWW2 to the
        ' bottom border. They cover the header row and both legend groups but not the heading row
        ' above dInjiWW2. The 16000 line is drawn even when the stiffness column is empty.
        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "11")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     4")
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 1500)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiWW2)
        PrintLine(fileNO, " 11")
        PrintLine(fileNO, dInjiLeft + 1500)
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, "  0")
        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "11")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     4")
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 6000)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiWW2)
        PrintLine(fileNO, " 11")
        PrintLine(fileNO, dInjiLeft + 6000)
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, "  0")
        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "11")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     4")
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 10000)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiWW2)
        PrintLine(fileNO, " 11")
        PrintLine(fileNO, dInjiLeft + 10000)
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, "  0")
        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "11")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     4")
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 14000)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiWW2)
        PrintLine(fileNO, " 11")
        PrintLine(fileNO, dInjiLeft + 14000)
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, "  0")
        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "11")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     4")
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 16000)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiWW2)
        PrintLine(fileNO, " 11")
        PrintLine(fileNO, dInjiLeft + 16000)
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, "  0")
        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "11")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     5")
        PrintLine(fileNO, " 10")
        ' Right outer edge at 18100, spanning the same height as the left edge from dInjiWW1.
        PrintLine(fileNO, dInjiLeft + 18100)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiWW1)
        PrintLine(fileNO, " 11")
        PrintLine(fileNO, dInjiLeft + 18100)
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, "  0")

DXF6:

        ' A 500 gap is taken on every path, whether or not the joint-type table was drawn, so
        ' anything drawn next starts below it.
        dInjiTop = dInjiTop - 500

        ' Both tests send control to DXF7, skipping the whole wall-type table. The second test
        ' also ensures ListBox8 holds at least one item before Items(0) is read below.
        If Danper2UMUchk = False Then GoTo DXF7

        If UMUchk2 = False Then GoTo DXF7

        ' dInjiWW1 is reset because this table has its own outer frame; the first table's frame
        ' lines are already written.
        dInjiWW1 = dInjiTop
        Call DXF_Hakidasi3()

        '=============================================================================
        '   ２．制震ダンパー（ブレース付き）取り付け取付け本数、制震ダンパー倍率
        '=============================================================================
        dInjiTop = dInjiTop - dKaigyo1 - 25
        ' Heading row for the wall-mounted type; unlike the first table, no DanperName follows on
        ' this row.
        s = "制震金具（壁取付タイプ）"
        Call DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 1500)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, s)
        Call DXF_Hakidasi2()

        ' dInjiWW2 again marks the line under the heading row, where this table's inner column
        ' lines begin.
        dInjiTop = dInjiTop - dKaigyo2 - 25
        dInjiWW2 = dInjiTop
        Call DXF_Hakidasi31()

        dInjiTop = dInjiTop - dKaigyo1 - 25
        s = "凡例"
        Call DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        If DxfCADType = 1 Then
            PrintLine(fileNO, dInjiLeft + 750 - Len(s) * dMojiH / 2)
        Else
            PrintLine(fileNO, dInjiLeft + 750 - Len(s) * dMojiH * dMojiP / 2)
        End If
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, s)
        Call DXF_Hakidasi2()

        ' The product-name heading is centred on 7750, the midpoint of 1500 and 14000. This table
        ' has no lines at 6000 or 10000, so the name column spans that whole width.
        s = "製　品　名"
        Call DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        If DxfCADType = 1 Then
            PrintLine(fileNO, dInjiLeft + 7750 - Len(s) * dMojiH / 2)
        Else
            PrintLine(fileNO, dInjiLeft + 7750 - Len(s) * dMojiH * dMojiP / 2)
        End If
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, s)
        Call DXF_Hakidasi2()

        s = "基準耐力"
        Call DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        If DxfCADType = 1 Then
            PrintLine(fileNO, dInjiLeft + 15000 - Len(s) * dMojiH / 2)
        Else
            PrintLine(fileNO, dInjiLeft + 15000 - Len(s) * dMojiH * dMojiP / 2)
        End If
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop + 150)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, s)
        Call DXF_Hakidasi2()

        s = "kN"
        Call DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        If DxfCADType = 1 Then
            PrintLine(fileNO, dInjiLeft + 15000 - Len(s) * dMojiH / 4)
        Else
            PrintLine(fileNO, dInjiLeft + 15000 - Len(s) * dMojiH * dMojiP / 4)
        End If
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop - 150)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, s)
        Call DXF_Hakidasi2()

        ' As in the first table, the stiffness heading appears only when TaiShindan is 2, while
        ' the frame line at 16000 is drawn regardless.
        If TaiShindan = 2 Then
            s = "基準剛性"
            Call DXF_Hakidasi1()
            PrintLine(fileNO, " 10")
            If DxfCADType = 1 Then
                PrintLine(fileNO, dInjiLeft + 17000 - Len(s) * dMojiH / 2)
            Else
                PrintLine(fileNO, dInjiLeft + 17000 - Len(s) * dMojiH * dMojiP / 2)
            End If
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop + 150)
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, s)
            Call DXF_Hakidasi2()

            s = "kN/rad"
            Call DXF_Hakidasi1()
            PrintLine(fileNO, " 10")
            If DxfCADType = 1 Then
                PrintLine(fileNO, dInjiLeft + 17000 - Len(s) * dMojiH / 4)
            Else
                PrintLine(fileNO, dInjiLeft + 17000 - Len(s) * dMojiH * dMojiP / 4)
            End If
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop - 150)
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, s)
            Call DXF_Hakidasi2()
        End If

        dInjiTop = dInjiTop - dKaigyo2 - 25
        Call DXF_Hakidasi31()
        ' First data row. Its legend symbol is four segments on layer 11 joining (450, +125),
        ' (750, +275), (1050, +125) and (750, -25) relative to the baseline, forming a diamond. It
        ' is drawn once, on this row only, however many items ListBox8 holds.
        dInjiTop = dInjiTop - dKaigyo1

        'dato6に設定されてる制震金具
        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "11")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     4")
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 450)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop + 125)
        PrintLine(fileNO, " 11")
        PrintLine(fileNO, dInjiLeft + 750)
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, dInjiTop + 275)
        PrintLine(fileNO, "  0")
        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "11")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     4")
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 450)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop + 125)
        PrintLine(fileNO, " 11")
        PrintLine(fileNO, dInjiLeft + 750)
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, dInjiTop - 25)
        PrintLine(fileNO, "  0")
        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "11")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     4")
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 1050)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop + 125)
        PrintLine(fileNO, " 11")
        PrintLine(fileNO, dInjiLeft + 750)
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, dInjiTop + 275)
        PrintLine(fileNO, "  0")
        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "11")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     4")
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 1050)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop + 125)
        PrintLine(fileNO, " 11")
        PrintLine(fileNO, dInjiLeft + 750)
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, dInjiTop - 25)
        PrintLine(fileNO, "  0")

        ' The first item is written on the symbol row. A stored item "ABC;3.2;1200" yields the
        ' name "ABC" at x 2500 and the strength "3.20", padded to 10 characters and placed from
        ' 14050 when dMojiH is 250. When TaiShindan is 2, it also yields the text "1200", padded
        ' and placed from 17300.
        s = ListBox8.Items(0).ToString
        If InStr(s, ";") > 0 Then
            w = Strings.Left(s, InStr(s, ";") - 1)
            Call DXF_Hakidasi1()
            PrintLine(fileNO, " 10")
            PrintLine(fileNO, dInjiLeft + 2500)
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop)
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, w)
            Call DXF_Hakidasi2()

            ' After the name is cut off, s holds "3.2;1200". The part before the next semicolon
            ' goes through Val and Format, so the strength always shows two decimals whatever form
            ' it was stored in.
            s = Mid(s, InStr(s, ";") + 1)
            w = Format(Val(Strings.Left(s, InStr(s, ";") - 1)), "0.00")
            w = Space(10 - Len(w)) & w
            Call DXF_Hakidasi1()
            PrintLine(fileNO, " 10")
            If DxfCADType = 1 Then
                PrintLine(fileNO, dInjiLeft + 15300 - Len(w) * dMojiH / 2)
            Else
                PrintLine(fileNO, dInjiLeft + 15300 - Len(w) * dMojiH * dMojiP / 2)
            End If
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop)
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, w)
            Call DXF_Hakidasi2()

            If TaiShindan = 2 Then
                ' The stiffness cell takes everything after the second semicolon unchanged, that
                ' is CadData column 15 as stored, with no numeric formatting.
                w = Mid(s, InStr(s, ";") + 1)
                w = Space(10 - Len(w)) & w
                Call DXF_Hakidasi1()
                PrintLine(fileNO, " 10")
                If DxfCADType = 1 Then
                    PrintLine(fileNO, dInjiLeft + 17300 - Len(w) * dMojiH / 2)
                Else
                    PrintLine(fileNO, dInjiLeft + 17300 - Len(w) * dMojiH * dMojiP / 2)
                End If
                PrintLine(fileNO, " 20")
                PrintLine(fileNO, dInjiTop)
                PrintLine(fileNO, " 40")
                PrintLine(fileNO, dMojiH)
                PrintLine(fileNO, "  1")
                PrintLine(fileNO, w)
                Call DXF_Hakidasi2()
            End If
        End If

        ' Items 1 onward each get their own row below the first; with a single item there is
        ' nothing more to write.
        If ListBox8.Items.Count <> 1 Then
            For i = 1 To ListBox8.Items.Count - 1
                ' The row separator runs from x 1500 to 18100, leaving the legend column undivided
                ' so the diamond on the first row sits in one tall cell.
                dInjiTop = dInjiTop - dKaigyo2
                PrintLine(fileNO, "LINE")
                PrintLine(fileNO, "  8")
                PrintLine(fileNO, "11")
                PrintLine(fileNO, "  6")
                PrintLine(fileNO, "CONTINUOUS")
                PrintLine(fileNO, " 62")
                PrintLine(fileNO, "     4")
                PrintLine(fileNO, " 10")
                PrintLine(fileNO, dInjiLeft + 1500)
                PrintLine(fileNO, " 20")
                PrintLine(fileNO, dInjiTop)
                PrintLine(fileNO, " 11")
                PrintLine(fileNO, dInjiLeft + 18100)
                PrintLine(fileNO, " 21")
                PrintLine(fileNO, dInjiTop)
                PrintLine(fileNO, "  0")
                dInjiTop = dInjiTop - dKaigyo1

                ' Same split as for the first item, done without a semicolon check because every
                ' item was built with two of them.
                w = ListBox8.Items(i).ToString
                s = Strings.Left(w, InStr(w, ";") - 1)
                Call DXF_Hakidasi1()
                PrintLine(fileNO, " 10")
                PrintLine(fileNO, dInjiLeft + 2500)
                PrintLine(fileNO, " 20")
                PrintLine(fileNO, dInjiTop)
                PrintLine(fileNO, " 40")
                PrintLine(fileNO, dMojiH)
                PrintLine(fileNO, "  1")
                PrintLine(fileNO, s)
                Call DXF_Hakidasi2()

                w = Mid(w, InStr(w, ";") + 1)
                s = Format(Val(Strings.Left(w, InStr(w, ";") - 1)), "0.00")
                s = Space(10 - Len(s)) & s
                Call DXF_Hakidasi1()
                PrintLine(fileNO, " 10")
                If DxfCADType = 1 Then
                    PrintLine(fileNO, dInjiLeft + 15300 - Len(s) * dMojiH / 2)
                Else
                    PrintLine(fileNO, dInjiLeft + 15300 - Len(s) * dMojiH * dMojiP / 2)
                End If
                PrintLine(fileNO, " 20")
                PrintLine(fileNO, dInjiTop)
                PrintLine(fileNO, " 40")
                PrintLine(fileNO, dMojiH)
                PrintLine(fileNO, "  1")
                PrintLine(fileNO, s)
                Call DXF_Hakidasi2()

                ' Per-item stiffness text, taken raw from the third field as for the first item.
                If TaiShindan = 2 Then
                    s = Mid(w, InStr(w, ";") + 1)
                    s = Space(10 - Len(s)) & s
                    Call DXF_Hakidasi1()
                    PrintLine(fileNO, " 10")
                    If DxfCADType = 1 Then
                        PrintLine(fileNO, dInjiLeft + 17300 - Len(s) * dMojiH / 2)
                    Else
                        PrintLine(fileNO, dInjiLeft + 17300 - Len(s) * dMojiH * dMojiP / 2)
                    End If
                    PrintLine(fileNO, " 20")
                    PrintLine(fileNO, dInjiTop)
                    PrintLine(fileNO, " 40")
                    PrintLine(fileNO, dMojiH)
                    PrintLine(fileNO, "  1")
                    PrintLine(fileNO, s)
                    Call DXF_Hakidasi2()
                End If
            Next i
        End If

        '条数が10行にならないように
        If ListBox8.Items.Count < 10 Then
            For i = 1 To 10 - ListBox8.Items.Count
                dInjiTop = dInjiTop - dKaigyo2
                PrintLine(fileNO, "LINE")
                PrintLine(fileNO, "  8")
                PrintLine(fileNO, "11")
                PrintLine(fileNO, "  6")
                PrintLine(fileNO, "CONTINUOUS")
                PrintLine(fileNO, " 62")
                PrintLine(fileNO, "     4")
                PrintLine(fileNO, " 10")
                PrintLine(fileNO, dInjiLeft + 1500)
                PrintLine(fileNO, " 20")
                PrintLine(fileNO, dInjiTop)
                PrintLine(fileNO, " 11")
                PrintLine(fileNO, dInjiLeft + 18100)
                PrintLine(fileNO, " 21")
                PrintLine(fileNO, dInjiTop)
                PrintLine(fileNO, "  0")
                dInjiTop = dInjiTop - dKaigyo1
            Next
        End If

        ' Bottom border and frame for the wall-type table. The outer lines at 0 and 18100 start
        ' from dInjiWW1 in colour 5, and the inner lines at 1500, 14000 and 16000 start from
        ' dInjiWW2 in colour 4. There are no lines at 6000 or 10000, matching the single wide
        ' product-name column.
        dInjiTop = dInjiTop - dKaigyo2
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
        PrintLine(fileNO, dInjiWW1)
        PrintLine(fileNO, " 11")
        PrintLine(fileNO, dInjiLeft)
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, "  0")

        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "11")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     4")
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 1500)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiWW2)
        PrintLine(fileNO, " 11")
        PrintLine(fileNO, dInjiLeft + 1500)
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, "  0")
        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "11")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     4")
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 14000)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiWW2)
        PrintLine(fileNO, " 11")
        PrintLine(fileNO, dInjiLeft + 14000)
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, "  0")
        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "11")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     4")
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 16000)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiWW2)
        PrintLine(fileNO, " 11")
        PrintLine(fileNO, dInjiLeft + 16000)
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, "  0")
        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "11")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     5")
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 18100)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiWW1)
        PrintLine(fileNO, " 11")
        PrintLine(fileNO, dInjiLeft + 18100)
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, "  0")


' Both skip paths end here. dInjiTop is left at the wall-type table's bottom border when that
' table was drawn, otherwise 500 below the end of the first table, or 500 below the start point
' when neither was drawn.
DXF7:

    End Sub

End Class
