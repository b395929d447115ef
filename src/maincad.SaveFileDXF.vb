Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the current floor (MMKai) as a DXF file: header, line types, an empty block section
    ''' and the entities, then on the Templates route copies the result to the chosen path. The
    ''' target is read from SaveFileDialog1.FileName, so the dialog must already hold it.
    ''' </summary>
    Private Sub SaveFileDXF()
        Dim I As Integer
        ' iCnt is reused as the counter of every small loop below: WorkData columns, path
        ' splitting and the per-entity passes. nZero becomes 1 once the first wall line has seeded
        ' the bounding box, and only a value of 1 lets the margin step run.
        Dim iCnt, nZero As Integer
        ' ANSWER is declared Object but only ever holds strings. It starts as the full dialog path
        ' and ends as whatever is left after the leading folders are removed.
        Dim ANSWER As Object
        ' AA and BB hold coordinate differences and R the scale factor for sloped sides. Because
        ' they are Object, their arithmetic is resolved at run time.
        Dim AA, BB, R As Object
        ' CosA and SinA hold the unit direction used only by type 201 markers whose CadData(I, 12)
        ' is neither 1 nor 2.
        Dim CosA, SinA As Object
        Dim CYOKUSET_CHK As Boolean
        Dim HONSET_CHK As Boolean
        ' saveFilePatht keeps the full path from the dialog. It is the final destination on both
        ' routes: written directly, or receiving the copy at the end.
        Dim saveFilePatht As String
        ' saveFilePath is set only on the Templates route and otherwise stays empty. The copy step
        ' at the end tests it against saveFilePath2.
        Dim saveFilePath As String
        ' SavePass is the Templates folder. It is only tested for existence; the path that is
        ' written is built again from GetFolderPath.
        Dim SavePass As String
        ' saveFilePath2 is the file that is actually opened and written, on either route.
        Dim saveFilePath2 As String

        ' saveFilePath must start empty. The route test at the end compares saveFilePath2 with it,
        ' and on the direct route the two must differ for the copy to be skipped.
        saveFilePath = ""
        saveFilePatht = ""
        SavePass = ""
        saveFilePath2 = ""
        ' Both legend flags start False. When neither KabeYoso group has a positive column 6, no
        ' wall table is written on floor 1.
        CYOKUSET_CHK = False
        HONSET_CHK = False
        ' With no lines nothing is written. This exit comes before the wait cursor is set, so
        ' there is no cursor to restore.
        If LineCount = 0 Then Exit Sub
        ' The wait cursor is set only after the LineCount check and is set back only after the
        ' file is closed and copied.
        Cursor.Current = Cursors.WaitCursor

        ' Rows 0 to 19 and rows 20 to 39 of KabeYoso are checked separately. A positive column 6
        ' in a group decides whether 壁仕様一覧1DXF or 壁仕様一覧2DXF is drawn on floor 1.
        For I = 0 To 19
            ' The scan stops at the first positive entry, so the remaining rows of the group are
            ' not read.
            If KabeYoso(I, 6) > 0 Then
                CYOKUSET_CHK = True
                Exit For
            End If
        Next I

        ' Same test over the second group, independent of the result for the first.
        For I = 20 To 39
            If KabeYoso(I, 6) > 0 Then
                HONSET_CHK = True
                Exit For
            End If
        Next I

        ' WorkData (2001 rows by 39 columns) and WorkDataCount are reset on every export, so rows
        ' from an earlier export do not remain in them during this one.
        For I = 0 To 2000
            ' Columns 0 to 38 of each row are zeroed, 2001 × 39 cells in all.
            For iCnt = 0 To 38
                WorkData(I, iCnt) = 0
            Next iCnt
        Next I
        WorkDataCount = 0

        ' nZero = 0 means the bounding box has not been seeded yet on this call.
        nZero = 0
        ' Rows from every floor are visited here; the floor filter is inside the test.
        For I = 1 To LineCount
            ' Only wall lines of type 2 or 5 on the current floor set the bounding box; columns,
            ' step markers and other rows are placed relative to it without widening it. If the
            ' floor has no such line, nZero stays 0 and DxfWidthX/Y keep whatever they held before
            ' this call.
            If (CadData(I, 8) = MMKai) And ((CadData(I, 0) = 2) Or (CadData(I, 0) = 5)) Then
                ' The first matching line seeds both ranges from its own ends, sorted so that
                ' index 0 holds the smaller value. Example: X from 8000 to 3000 gives DxfWidthX(0)
                ' 3000 and DxfWidthX(1) 8000.
                If nZero = 0 Then
                    If CadData(I, 1) <= CadData(I, 3) Then
                        DxfWidthX(0) = CadData(I, 1)
                        DxfWidthX(1) = CadData(I, 3)
                    Else
                        DxfWidthX(0) = CadData(I, 3)
                        DxfWidthX(1) = CadData(I, 1)
                    End If

                    ' Y is sorted on its own, whatever the X order, so a line drawn right to left
                    ' and top to bottom still gives the minimum first and the maximum second.
                    If CadData(I, 2) <= CadData(I, 4) Then
                        DxfWidthY(0) = CadData(I, 2)
                        DxfWidthY(1) = CadData(I, 4)
                    Else
                        DxfWidthY(0) = CadData(I, 4)
                        DxfWidthY(1) = CadData(I, 2)
                    End If
                    ' From here on, later lines can only widen the ranges, never shrink them.
                    nZero = 1
                Else
                    ' Each later line is sorted the same way, and each bound moves only when the
                    ' line reaches beyond it. Example: a box from 3000 to 8000 and a line from
                    ' 9000 to 2000 widen it to 2000 to 9000 on both sides at once.
                    If CadData(I, 1) <= CadData(I, 3) Then
                        If DxfWidthX(0) > CadData(I, 1) Then DxfWidthX(0) = CadData(I, 1)
                        If DxfWidthX(1) < CadData(I, 3) Then DxfWidthX(1) = CadData(I, 3)
                    Else
                        If DxfWidthX(0) > CadData(I, 3) Then DxfWidthX(0) = CadData(I, 3)
                        If DxfWidthX(1) < CadData(I, 1) Then DxfWidthX(1) = CadData(I, 1)
                    End If

                    ' Y is widened separately from X. The result is the smallest rectangle that
                    ' holds every end point of the type 2 and 5 lines on this floor.
                    If CadData(I, 2) <= CadData(I, 4) Then
                        If DxfWidthY(0) > CadData(I, 2) Then DxfWidthY(0) = CadData(I, 2)
                        If DxfWidthY(1) < CadData(I, 4) Then DxfWidthY(1) = CadData(I, 4)
                    Else
                        If DxfWidthY(0) > CadData(I, 4) Then DxfWidthY(0) = CadData(I, 4)
                        If DxfWidthY(1) < CadData(I, 2) Then DxfWidthY(1) = CadData(I, 2)
                    End If
                End If
            End If
        Next I

        ' From here, index 0 holds the output origin and index 1 the extent measured from it, with
        ' a 2000 margin below and left of the walls. Example: walls with X from 5000 to 17000 give
        ' origin 3000 and extent 14000, and the leftmost wall is written at X 2000.
        If nZero = 1 Then
            DxfWidthX(0) = DxfWidthX(0) - 2000
            DxfWidthX(1) = DxfWidthX(1) - DxfWidthX(0)

            ' Same step for Y. Example: walls with Y from 1000 to 10100 give origin −1000 and
            ' extent 11100, and the lowest wall is written at Y 2000.
            DxfWidthY(0) = DxfWidthY(0) - 2000
            DxfWidthY(1) = DxfWidthY(1) - DxfWidthY(0)
        End If

        ' The dialog's FileName is read twice: kept whole here as the destination, and split into
        ' folder and name below.
        saveFilePatht = SaveFileDialog1.FileName

        ' DXFDRIVE is a form-level field that is rebuilt on every call. Clearing it keeps the
        ' folders of an earlier path out of this one.
        DXFDRIVE = ""

        ' Each pass peels one leading folder off ANSWER and appends it to DXFDRIVE, leaving the
        ' bare file name in ANSWER. Example: "C:\Work\plan.dxf" gives DXFDRIVE "C:\Work\" and
        ' ANSWER "plan.dxf", and the line after the loop drops the trailing backslash. At most 11
        ' separators are removed.
        ANSWER = SaveFileDialog1.FileName
        For iCnt = 0 To 10
            ' InStr returns 0 once no backslash is left, which ends the loop with the bare file
            ' name in ANSWER.
            If InStr(ANSWER, "\") <= 0 Then Exit For
            ' Strings.Left keeps the folder together with its backslash, so for "C:\Work\plan.dxf"
            ' DXFDRIVE grows to "C:\" and then "C:\Work\".
            DXFDRIVE = DXFDRIVE & Strings.Left(ANSWER, InStr(ANSWER, "\"))
            ' Mid starts one character after the backslash. After the first pass of the example,
            ' ANSWER holds "Work\plan.dxf".
            ANSWER = Mid(ANSWER, InStr(ANSWER, "\") + 1)
        Next iCnt
        ' Only the last character, the trailing backslash, is dropped, so the example gives
        ' "C:\Work".
        DXFDRIVE = Strings.Left(DXFDRIVE, Len(DXFDRIVE) - 1)

        ' With the default option, GetFolderPath returns an empty string when the folder is not
        ' available. Directory.Exists of an empty string is False, so that case takes the direct
        ' route.
        SavePass = Environment.GetFolderPath(Environment.SpecialFolder.Templates)

        ' The file goes through the Templates folder only when that folder exists and
        ' FozonHenkoChk is False. Otherwise it is written straight to the chosen path and
        ' saveFilePath stays empty, which makes the copy step at the end skip.
        If System.IO.Directory.Exists(SavePass) = True And FozonHenkoChk = False Then
            ' Only the bare file name is used, so the file written first sits directly in
            ' Templates under the same name as the target.
            saveFilePath = Environment.GetFolderPath(Environment.SpecialFolder.Templates) + "\" & ANSWER
            ' Both variables hold the same string on this route, and that equality is what the
            ' copy step at the end looks for.
            saveFilePath2 = saveFilePath
        Else
            ' On the direct route the file is written at the chosen path itself.
            saveFilePath2 = saveFilePatht
        End If
        ' Dir returns an empty string when no file matches, so an existing file of the same name
        ' is deleted before the new one is opened for output.
        If Dir(saveFilePath2) <> "" Then
            ' On the Templates route this removes an earlier file of the same name in Templates,
            ' not the target. The target is removed later, just before the copy.
            System.IO.File.Delete(saveFilePath2)
        End If

        ' fileNO is the form-level field also used by the room-list and settings readers. FreeFile
        ' gives a number that no open file is using, and it stays in fileNO until the FileClose at
        ' the end of the method.
        fileNO = FreeFile()
        ' Output mode creates the file. This method has no error handler, so an exception here or
        ' in any later file call goes straight to the caller.
        FileOpen(fileNO, saveFilePath2, OpenMode.Output)
        ' DXF is written as pairs of lines, a group code and then its value. "  0" with "SECTION"
        ' opens a section, and "  2" gives its name.
        PrintLine(fileNO, "  0")
        PrintLine(fileNO, "SECTION")
        PrintLine(fileNO, "  2")
        PrintLine(fileNO, "HEADER")

        ' AC1009 marks the file as DXF release 11/12.
        PrintLine(fileNO, "  9")
        PrintLine(fileNO, "$ACADVER")
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, "AC1009")
        PrintLine(fileNO, "  9")
        ' $INSBASE puts the insertion base at the origin; codes 10, 20 and 30 carry X, Y and Z.
        PrintLine(fileNO, "$INSBASE")
        PrintLine(fileNO, "10")
        PrintLine(fileNO, "0")
        PrintLine(fileNO, "20")
        PrintLine(fileNO, "0")
        PrintLine(fileNO, "30")
        PrintLine(fileNO, "0")
        ' $EXTMIN/$EXTMAX and $LIMMIN/$LIMMAX are fixed at 0,0 to 59400,42000. They do not follow
        ' the bounding box computed above.
        PrintLine(fileNO, "9")
        ' Code 9 introduces each header variable name, and the X and Y lines that follow hold its
        ' value.
        PrintLine(fileNO, "$EXTMIN")
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, "     0")
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, "     0")
        PrintLine(fileNO, "  9")
        PrintLine(fileNO, "$EXTMAX")
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, "59400")
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, "42000")
        PrintLine(fileNO, "  9")
        PrintLine(fileNO, "$LIMMIN")
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, "     0")
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, "     0")
        PrintLine(fileNO, "  9")
        PrintLine(fileNO, "$LIMMAX")
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, "59400")
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, "42000")

        ' $LTSCALE 100 multiplies every linetype pattern below. For example, the HIDDEN pattern of
        ' 5.0 repeats every 500 drawing units.
        PrintLine(fileNO, "  9")
        PrintLine(fileNO, "$LTSCALE")
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, "100.0")
        ' ENDSEC closes HEADER. The TABLES section that follows holds a single table, LTYPE.
        PrintLine(fileNO, "  0")
        PrintLine(fileNO, "ENDSEC")
        PrintLine(fileNO, "  0")
        PrintLine(fileNO, "SECTION")
        PrintLine(fileNO, "  2")
        PrintLine(fileNO, "TABLES")
        PrintLine(fileNO, "  0")
        PrintLine(fileNO, "TABLE")
        PrintLine(fileNO, "  2")
        PrintLine(fileNO, "LTYPE")
        PrintLine(fileNO, " 70")
        PrintLine(fileNO, "     2")
        PrintLine(fileNO, "  0")
        ' Entities refer to CONTINUOUS, HIDDEN, DOT, CENTER and DIVIDE by name after code 6, so
        ' renaming one here means changing every entity that uses it. Code 72 with 65 is the
        ' alignment value DXF requires for line types.
        PrintLine(fileNO, "LTYPE")
        PrintLine(fileNO, "  2")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 70")
        ' In a table entry, flag 64 marks the entry as referenced by entities in the drawing.
        PrintLine(fileNO, "    64")
        PrintLine(fileNO, "  3")
        ' The code 3 text is only a description for readers to display. Entities match on the code
        ' 2 name.
        PrintLine(fileNO, "実線")
        PrintLine(fileNO, " 72")
        PrintLine(fileNO, "    65")
        PrintLine(fileNO, " 73")
        PrintLine(fileNO, "     0")
        PrintLine(fileNO, " 40")
        ' With no dash elements and length 0.0, CONTINUOUS draws solid.
        PrintLine(fileNO, "0.0")
        PrintLine(fileNO, "  0")
        ' In each entry, 73 is the number of dash elements, 40 the pattern length, and each 49 one
        ' element: positive for a dash, negative for a gap. For HIDDEN, a 2.5 dash and a 2.5 gap
        ' give 5.0.
        PrintLine(fileNO, "LTYPE")
        PrintLine(fileNO, "  2")
        PrintLine(fileNO, "HIDDEN")
        PrintLine(fileNO, " 70")
        PrintLine(fileNO, "    64")
        PrintLine(fileNO, "  3")
        PrintLine(fileNO, "破線")
        PrintLine(fileNO, " 72")
        PrintLine(fileNO, "    65")
        PrintLine(fileNO, " 73")
        PrintLine(fileNO, "     2")
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, "5.0")
        PrintLine(fileNO, " 49")
        PrintLine(fileNO, "2.5")
        PrintLine(fileNO, " 49")
        PrintLine(fileNO, "-2.5")
        PrintLine(fileNO, "  0")
        PrintLine(fileNO, "LTYPE")
        PrintLine(fileNO, "  2")
        ' DOT is a 1.25 dash and a 1.25 gap, giving 2.50. At $LTSCALE 100 the pattern repeats
        ' every 250 drawing units.
        PrintLine(fileNO, "DOT")
        PrintLine(fileNO, " 70")
        PrintLine(fileNO, "    64")
        PrintLine(fileNO, "  3")
        PrintLine(fileNO, "点線")
        PrintLine(fileNO, " 72")
        PrintLine(fileNO, "    65")
        PrintLine(fileNO, " 73")
        PrintLine(fileNO, "     2")
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, "2.50")
        PrintLine(fileNO, " 49")
        PrintLine(fileNO, "1.25")
        PrintLine(fileNO, " 49")
        PrintLine(fileNO, "-1.25")
        PrintLine(fileNO, "  0")
        PrintLine(fileNO, "LTYPE")
        PrintLine(fileNO, "  2")
        ' CENTER is a long dash, a gap, a short dash and a gap: 6.25 + 1.25 + 1.25 + 1.25 = 10.0,
        ' repeating every 1000 units at scale 100.
        PrintLine(fileNO, "CENTER")
        PrintLine(fileNO, " 70")
        PrintLine(fileNO, "    64")
        PrintLine(fileNO, "  3")
        PrintLine(fileNO, "一点鎖線")
        PrintLine(fileNO, " 72")
        PrintLine(fileNO, "    65")
        PrintLine(fileNO, " 73")
        PrintLine(fileNO, "     4")
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, "10.0")
        PrintLine(fileNO, " 49")
        PrintLine(fileNO, "6.25")
        PrintLine(fileNO, " 49")
        PrintLine(fileNO, "-1.25")
        PrintLine(fileNO, " 49")
        PrintLine(fileNO, "1.25")
        PrintLine(fileNO, " 49")
        PrintLine(fileNO, "-1.25")
        PrintLine(fileNO, "  0")
        PrintLine(fileNO, "LTYPE")
        PrintLine(fileNO, "  2")
        ' DIVIDE is one long dash followed by two short dash and gap pairs, six elements in all:
        ' 3.25 + 5 × 1.25 = 9.5.
        PrintLine(fileNO, "DIVIDE")
        PrintLine(fileNO, " 70")
        PrintLine(fileNO, "    64")
        PrintLine(fileNO, "  3")
        PrintLine(fileNO, "二点鎖線")
        PrintLine(fileNO, " 72")
        PrintLine(fileNO, "    65")
        PrintLine(fileNO, " 73")
        PrintLine(fileNO, "     6")
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, "9.5")
        PrintLine(fileNO, " 49")
        PrintLine(fileNO, "3.25")
        PrintLine(fileNO, " 49")
        PrintLine(fileNO, "-1.25")
        PrintLine(fileNO, " 49")
        PrintLine(fileNO, "1.25")
        PrintLine(fileNO, " 49")
        PrintLine(fileNO, "-1.25")
        PrintLine(fileNO, " 49")
        PrintLine(fileNO, "1.25")
        PrintLine(fileNO, " 49")
        PrintLine(fileNO, "-1.25")
        PrintLine(fileNO, "  0")

        ' ENDTAB closes the LTYPE table, and the ENDSEC after it closes TABLES.
        PrintLine(fileNO, "ENDTAB")
        PrintLine(fileNO, "  0")
        PrintLine(fileNO, "ENDSEC")
        PrintLine(fileNO, "  0")
        PrintLine(fileNO, "SECTION")
        PrintLine(fileNO, "  2")
        ' The BLOCKS section is written empty; the entities this method writes are only LINE and
        ' CIRCLE, neither of which refers to a block.
        PrintLine(fileNO, "BLOCKS")
        PrintLine(fileNO, "  0")
        PrintLine(fileNO, "ENDSEC")
        PrintLine(fileNO, "  0")
        PrintLine(fileNO, "SECTION")
        PrintLine(fileNO, "  2")
        ' Every entity of the drawing is written inside this section, including those written by
        ' the helper calls further down.
        PrintLine(fileNO, "ENTITIES")
        ' Every entity below starts with its type name and ends with a "  0" line. The "  0"
        ' written here pairs with the first entity name, and the last entity's "  0" pairs with
        ' ENDSEC at the end. Helper calls and any new entity in this section must keep that shape,
        ' or the group code and value lines fall out of step.
        PrintLine(fileNO, "  0")


        ' Every row on every floor is visited. Each branch does its own floor test, and because
        ' the branches form one ElseIf chain, only the first matching branch runs for a row.
        For I = 1 To LineCount
            ' KabeNumber holds the current row for every row, including rows no branch writes. The
            ' helpers called below take no arguments.
            KabeNumber = I
            ' Wall lines of type 2 or 5 are written as a single centre line on layer 1.
            If (CadData(I, 8) = MMKai) And ((CadData(I, 0) = 2) Or (CadData(I, 0) = 5)) Then '壁線


                ' In each entity, code 8 is the layer, 6 the linetype name, 62 the colour number,
                ' 10/20 the start X/Y and 11/21 the end X/Y. Each code line must be followed by
                ' exactly one value line.
                PrintLine(fileNO, "LINE")
                ' Code 8 values are layer names written as strings, so "1", "2", "13" and so on
                ' are names, not numeric indices.
                PrintLine(fileNO, "  8")
                PrintLine(fileNO, "1")
                PrintLine(fileNO, "  6")
                ' Wall centre lines use the CENTER pattern defined above, in colour 6.
                PrintLine(fileNO, "CENTER")
                PrintLine(fileNO, " 62")
                PrintLine(fileNO, "     6")
                PrintLine(fileNO, " 10")
                ' Each coordinate is shifted by the origin. Example: a start at (5000, 4000) with
                ' origin (3000, 2000) is written as (2000, 2000).
                PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0))
                PrintLine(fileNO, " 20")
                PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0))
                PrintLine(fileNO, " 11")
                PrintLine(fileNO, CadData(I, 3) - DxfWidthX(0))
                PrintLine(fileNO, " 21")
                PrintLine(fileNO, CadData(I, 4) - DxfWidthY(0))
                PrintLine(fileNO, "  0")

            ElseIf CadData(I, 0) = 8 Then '内法壁芯表示

                ' The type 8 branch has no floor comparison, so these circles are written for rows
                ' on every floor. Code 10/20 is the centre and code 40 the radius.
                PrintLine(fileNO, "CIRCLE")
                PrintLine(fileNO, "  8")
                PrintLine(fileNO, "13")
                PrintLine(fileNO, "  6")
                PrintLine(fileNO, "CONTINUOUS")
                PrintLine(fileNO, " 62")
                PrintLine(fileNO, "     4")
                PrintLine(fileNO, " 10")
                PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0))
                PrintLine(fileNO, " 20")
                PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0))
                PrintLine(fileNO, " 40")
                ' The radius is fixed at 150, whatever DxfHasiraHaba is, and these rows play no
                ' part in the bounding box.
                PrintLine(fileNO, "150")
                PrintLine(fileNO, "  0")

            ElseIf (CadData(I, 8) = MMKai) And (CadData(I, 0) = 4) Then     '柱
                ' Column squares at the two ends are drawn only when TaiShindanKOHO is not 3. For
                ' 3, the end caps written further down close the outline instead.
                If TaiShindanKOHO <> 3 Then
                    ' The point is handed over through WorkDataX and WorkDataY, because the check
                    ' takes no arguments.
                    WorkDataX = CadData(I, 1)
                    WorkDataY = CadData(I, 2)
                    ' The flag is cleared before each call and read after it, so a True from the
                    ' previous point cannot carry over to this one.
                    WorkDataJuhukuCHK = False
                    Call JuhukuHasiraCHKDXF()
                    ' A square is written only when the check has set the flag to True.
                    If WorkDataJuhukuCHK Then
                        ' The four passes draw the top, bottom, left and right sides of a square
                        ' of side DxfHasiraHaba centred on the point. Example: DxfHasiraHaba 120
                        ' puts the corners 60 from the point on each axis.
                        For iCnt = 1 To 4
                            ' With h = DxfHasiraHaba / 2, the conditions pick each side: start X
                            ' is −h except on pass 4, start Y is +h except on pass 2, end X is +h
                            ' except on pass 3, and end Y is +h only on pass 1.
                            PrintLine(fileNO, "LINE")
                            PrintLine(fileNO, "  8")
                            ' Member squares share layer 2 and colour 2 with the member sides.
                            PrintLine(fileNO, "2")
                            PrintLine(fileNO, "  6")
                            PrintLine(fileNO, "CONTINUOUS")
                            PrintLine(fileNO, " 62")
                            PrintLine(fileNO, "     2")
                            PrintLine(fileNO, " 10")
                            If iCnt = 4 Then
                                PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) + DxfHasiraHaba / 2)
                            Else
                                PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) - DxfHasiraHaba / 2)
                            End If
                            PrintLine(fileNO, " 20")
                            If iCnt = 2 Then
                                PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) - DxfHasiraHaba / 2)
                            Else
                                PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) + DxfHasiraHaba / 2)
                            End If
                            PrintLine(fileNO, " 11")
                            If iCnt = 3 Then
                                PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) - DxfHasiraHaba / 2)
                            Else
                                PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) + DxfHasiraHaba / 2)
                            End If
                            PrintLine(fileNO, " 21")
                            If iCnt = 1 Then
                                PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) + DxfHasiraHaba / 2)
                            Else
                                PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) - DxfHasiraHaba / 2)
                            End If
                            PrintLine(fileNO, "  0")
                        Next iCnt
                    End If

                    ' The end point is checked on its own, so a member can get a square at its
                    ' start, its end, both or neither.
                    WorkDataX = CadData(I, 3)
                    WorkDataY = CadData(I, 4)
                    WorkDataJuhukuCHK = False
                    Call JuhukuHasiraCHKDXF()
                    If WorkDataJuhukuCHK Then
                        For iCnt = 1 To 4
                            PrintLine(fileNO, "LINE")
                            PrintLine(fileNO, "  8")
                            PrintLine(fileNO, "2")
                            PrintLine(fileNO, "  6")
                            PrintLine(fileNO, "CONTINUOUS")
                            PrintLine(fileNO, " 62")
                            PrintLine(fileNO, "     2")
                            PrintLine(fileNO, " 10")
                            If iCnt = 4 Then
                                PrintLine(fileNO, CadData(I, 3) - DxfWidthX(0) + DxfHasiraHaba / 2)
                            Else
                                PrintLine(fileNO, CadData(I, 3) - DxfWidthX(0) - DxfHasiraHaba / 2)
                            End If
                            PrintLine(fileNO, " 20")
                            If iCnt = 2 Then
                                PrintLine(fileNO, CadData(I, 4) - DxfWidthY(0) - DxfHasiraHaba / 2)
                            Else
                                PrintLine(fileNO, CadData(I, 4) - DxfWidthY(0) + DxfHasiraHaba / 2)
                            End If
                            PrintLine(fileNO, " 11")
                            If iCnt = 3 Then
                                PrintLine(fileNO, CadData(I, 3) - DxfWidthX(0) - DxfHasiraHaba / 2)
                            Else
                                PrintLine(fileNO, CadData(I, 3) - DxfWidthX(0) + DxfHasiraHaba / 2)
                            End If
                            PrintLine(fileNO, " 21")
                            If iCnt = 1 Then
                                PrintLine(fileNO, CadData(I, 4) - DxfWidthY(0) + DxfHasiraHaba / 2)
                            Else
                                PrintLine(fileNO, CadData(I, 4) - DxfWidthY(0) - DxfHasiraHaba / 2)
                            End If
                            PrintLine(fileNO, "  0")
                        Next iCnt
                    End If
                End If
                '壁線
                If CadData(I, 1) = CadData(I, 3) Then
                    ' Equal X means a vertical member. Pass 1 draws the side at x − h and pass 2
                    ' the side at x + h, with h = DxfHasiraHaba / 2.
                    For iCnt = 1 To 2
                        PrintLine(fileNO, "LINE")
                        PrintLine(fileNO, "  8")
                        PrintLine(fileNO, "2")
                        PrintLine(fileNO, "  6")
                        ' A zero in CadData(I, 20) gives a solid side in colour 2, and any other
                        ' value gives HIDDEN in colour 1. The same rule applies to every side and
                        ' cap of a member.
                        If CadData(I, 20) = 0 Then
                            PrintLine(fileNO, "CONTINUOUS")
                            PrintLine(fileNO, " 62")
                            PrintLine(fileNO, "     2")
                        Else
                            PrintLine(fileNO, "HIDDEN")
                            PrintLine(fileNO, " 62")
                            PrintLine(fileNO, "     1")
                        End If
                        PrintLine(fileNO, " 10")

                        ' Below 3, both ends are pulled in by half the width toward the other end,
                        ' so the sides stop where a column square at that point has its edge.
                        ' Example: Y from 0 to 3640 with width 120 gives sides from 60 to 3580.
                        ' From 3 up, the sides run the full length.
                        If TaiShindanKOHO < 3 Then
                            If iCnt = 1 Then PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) - DxfHasiraHaba / 2)
                            If iCnt = 2 Then PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) + DxfHasiraHaba / 2)
                            PrintLine(fileNO, " 20")
                            ' This comparison picks which end moves up. Y from 3640 to 0 with
                            ' width 120 gives a start of 3580 and an end of 60, so the side stays
                            ' inside the member's span in either direction.
                            If CadData(I, 2) < CadData(I, 4) Then
                                PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) + DxfHasiraHaba / 2)
                            Else
                                PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) - DxfHasiraHaba / 2)
                            End If

                            PrintLine(fileNO, " 11")
                            If iCnt = 1 Then PrintLine(fileNO, CadData(I, 3) - DxfWidthX(0) - DxfHasiraHaba / 2)
                            If iCnt = 2 Then PrintLine(fileNO, CadData(I, 3) - DxfWidthX(0) + DxfHasiraHaba / 2)
                            PrintLine(fileNO, " 21")
                            If CadData(I, 2) < CadData(I, 4) Then
                                PrintLine(fileNO, CadData(I, 4) - DxfWidthY(0) - DxfHasiraHaba / 2)
                            Else
                                PrintLine(fileNO, CadData(I, 4) - DxfWidthY(0) + DxfHasiraHaba / 2)
                            End If
                        Else
                            ' From 3 up only X is offset. The Y values are the exact end points.
                            If iCnt = 1 Then PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) - DxfHasiraHaba / 2)
                            If iCnt = 2 Then PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) + DxfHasiraHaba / 2)
                            PrintLine(fileNO, " 20")
                            PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0))

                            PrintLine(fileNO, " 11")
                            If iCnt = 1 Then PrintLine(fileNO, CadData(I, 3) - DxfWidthX(0) - DxfHasiraHaba / 2)
                            If iCnt = 2 Then PrintLine(fileNO, CadData(I, 3) - DxfWidthX(0) + DxfHasiraHaba / 2)
                            PrintLine(fileNO, " 21")
                            PrintLine(fileNO, CadData(I, 4) - DxfWidthY(0))
                        End If
                        PrintLine(fileNO, "  0")
                    Next iCnt

                    ' For 3, both ends are closed with short caps across the width. For other
                    ' values SujikaiViewDXF and KabeBairituHyojiDXF2 are called instead, so values
                    ' above 3 get full-length sides with no caps.
                    If TaiShindanKOHO = 3 Then
                        ' The start cap runs across the width at the start Y. Example: a start at
                        ' X 2000 with width 120 gives a cap from 1940 to 2060.
                        PrintLine(fileNO, "LINE")
                        PrintLine(fileNO, "  8")
                        PrintLine(fileNO, "2")
                        PrintLine(fileNO, "  6")
                        If CadData(I, 20) = 0 Then
                            PrintLine(fileNO, "CONTINUOUS")
                            PrintLine(fileNO, " 62")
                            PrintLine(fileNO, "     2")
                        Else
                            PrintLine(fileNO, "HIDDEN")
                            PrintLine(fileNO, " 62")
                            PrintLine(fileNO, "     1")
                        End If
                        PrintLine(fileNO, " 10")
                        PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) - DxfHasiraHaba / 2)
                        PrintLine(fileNO, " 20")
                        PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0))
                        PrintLine(fileNO, " 11")
                        PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) + DxfHasiraHaba / 2)
                        PrintLine(fileNO, " 21")
                        PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0))
                        PrintLine(fileNO, "  0")

                        ' The end cap uses the end point in the same way.
                        PrintLine(fileNO, "LINE")
                        PrintLine(fileNO, "  8")
                        PrintLine(fileNO, "2")
                        PrintLine(fileNO, "  6")
                        If CadData(I, 20) = 0 Then
                            PrintLine(fileNO, "CONTINUOUS")
                            PrintLine(fileNO, " 62")
                            PrintLine(fileNO, "     2")
                        Else
                            PrintLine(fileNO, "HIDDEN")
                            PrintLine(fileNO, " 62")
                            PrintLine(fileNO, "     1")
                        End If
                        PrintLine(fileNO, " 10")
                        PrintLine(fileNO, CadData(I, 3) - DxfWidthX(0) - DxfHasiraHaba / 2)
                        PrintLine(fileNO, " 20")
                        PrintLine(fileNO, CadData(I, 4) - DxfWidthY(0))
                        PrintLine(fileNO, " 11")
                        PrintLine(fileNO, CadData(I, 3) - DxfWidthX(0) + DxfHasiraHaba / 2)
                        PrintLine(fileNO, " 21")
                        PrintLine(fileNO, CadData(I, 4) - DxfWidthY(0))
                        PrintLine(fileNO, "  0")
                    Else
                        ' For values other than 3 these run once per member, after its sides have
                        ' been written and before the KabeBairituHyojiDXF call below.
                        SujikaiViewDXF()
                        KabeBairituHyojiDXF2()
                    End If

                ElseIf CadData(I, 2) = CadData(I, 4) Then
                    ' Equal Y means a horizontal member. Pass 1 draws the side at y + h and pass 2
                    ' the side at y − h.
                    For iCnt = 1 To 2
                        PrintLine(fileNO, "LINE")
                        PrintLine(fileNO, "  8")
                        PrintLine(fileNO, "2")
                        PrintLine(fileNO, "  6")
                        If CadData(I, 20) = 0 Then
                            PrintLine(fileNO, "CONTINUOUS")
                            PrintLine(fileNO, " 62")
                            PrintLine(fileNO, "     2")
                        Else
                            PrintLine(fileNO, "HIDDEN")
                            PrintLine(fileNO, " 62")
                            PrintLine(fileNO, "     1")
                        End If
                        PrintLine(fileNO, " 10")

                        If TaiShindanKOHO < 3 Then
                            ' Shortening along X follows the direction. X from 0 to 3640 with
                            ' width 120 gives 60 to 3580, and X from 3640 to 0 gives 3580 to 60.
                            If CadData(I, 1) < CadData(I, 3) Then
                                PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) + DxfHasiraHaba / 2)
                            Else
                                PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) - DxfHasiraHaba / 2)
                            End If
                            PrintLine(fileNO, " 20")

                            If iCnt = 1 Then PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) + DxfHasiraHaba / 2)
                            If iCnt = 2 Then PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) - DxfHasiraHaba / 2)
                            PrintLine(fileNO, " 11")
                            If CadData(I, 1) < CadData(I, 3) Then
                                PrintLine(fileNO, CadData(I, 3) - DxfWidthX(0) - DxfHasiraHaba / 2)
                            Else
                                PrintLine(fileNO, CadData(I, 3) - DxfWidthX(0) + DxfHasiraHaba / 2)
                            End If
                            PrintLine(fileNO, " 21")

                            If iCnt = 1 Then PrintLine(fileNO, CadData(I, 4) - DxfWidthY(0) + DxfHasiraHaba / 2)
                            If iCnt = 2 Then PrintLine(fileNO, CadData(I, 4) - DxfWidthY(0) - DxfHasiraHaba / 2)
                        Else
                            ' From 3 up the sides run between the exact end X values.
                            PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0))
                            PrintLine(fileNO, " 20")

                            If iCnt = 1 Then PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) + DxfHasiraHaba / 2)
                            If iCnt = 2 Then PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) - DxfHasiraHaba / 2)
                            PrintLine(fileNO, " 11")
                            PrintLine(fileNO, CadData(I, 3) - DxfWidthX(0))
                            PrintLine(fileNO, " 21")

                            If iCnt = 1 Then PrintLine(fileNO, CadData(I, 4) - DxfWidthY(0) + DxfHasiraHaba / 2)
                            If iCnt = 2 Then PrintLine(fileNO, CadData(I, 4) - DxfWidthY(0) - DxfHasiraHaba / 2)
                        End If
                        PrintLine(fileNO, "  0")
                    Next iCnt


                    ' For a horizontal member the caps are vertical, at each end X from y + h down
                    ' to y − h.
                    If TaiShindanKOHO = 3 Then
                        PrintLine(fileNO, "LINE")
                        PrintLine(fileNO, "  8")
                        PrintLine(fileNO, "2")
                        PrintLine(fileNO, "  6")
                        If CadData(I, 20) = 0 Then
                            PrintLine(fileNO, "CONTINUOUS")
                            PrintLine(fileNO, " 62")
                            PrintLine(fileNO, "     2")
                        Else
                            PrintLine(fileNO, "HIDDEN")
                            PrintLine(fileNO, " 62")
                            PrintLine(fileNO, "     1")
                        End If
                        PrintLine(fileNO, " 10")
                        PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0))
                        PrintLine(fileNO, " 20")
                        PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) + DxfHasiraHaba / 2)
                        PrintLine(fileNO, " 11")
                        PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0))
                        PrintLine(fileNO, " 21")
                        PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) - DxfHasiraHaba / 2)
                        PrintLine(fileNO, "  0")

                        PrintLine(fileNO, "LINE")
                        PrintLine(fileNO, "  8")
                        PrintLine(fileNO, "2")
                        PrintLine(fileNO, "  6")
                        If CadData(I, 20) = 0 Then
                            PrintLine(fileNO, "CONTINUOUS")
                            PrintLine(fileNO, " 62")
                            PrintLine(fileNO, "     2")
                        Else
                            PrintLine(fileNO, "HIDDEN")
                            PrintLine(fileNO, " 62")
                            PrintLine(fileNO, "     1")
                        End If
                        PrintLine(fileNO, " 10")
                        PrintLine(fileNO, CadData(I, 3) - DxfWidthX(0))
                        PrintLine(fileNO, " 20")
                        PrintLine(fileNO, CadData(I, 4) - DxfWidthY(0) + DxfHasiraHaba / 2)
                        PrintLine(fileNO, " 11")
                        PrintLine(fileNO, CadData(I, 3) - DxfWidthX(0))
                        PrintLine(fileNO, " 21")
                        PrintLine(fileNO, CadData(I, 4) - DxfWidthY(0) - DxfHasiraHaba / 2)
                        PrintLine(fileNO, "  0")
                    Else
                        SujikaiViewDXF()
                        KabeBairituHyojiDXF2()
                    End If
                Else
                    ' Sloped member: R scales (AA, BB) so that (BB·R, −AA·R) is perpendicular to
                    ' it with length DxfHasiraHaba / 2. Example: AA = −3000 and BB = −4000 (length
                    ' 5000) with width 100 give R = 0.01 and an offset of (−40, 30), length 50.
                    ' Both differences are non-zero in this branch, so the square root is never
                    ' zero. Sloped sides are never shortened at the ends, whatever TaiShindanKOHO
                    ' is.
                    AA = CadData(I, 1) - CadData(I, 3)
                    BB = CadData(I, 2) - CadData(I, 4)
                    R = DxfHasiraHaba / (2 * Math.Sqrt(AA ^ 2 + BB ^ 2))
                    ' The first side is moved by (BB·R, −AA·R) at both ends. With the example
                    ' above, each end moves by (−40, 30).
                    PrintLine(fileNO, "LINE")
                    PrintLine(fileNO, "  8")
                    PrintLine(fileNO, "2")
                    PrintLine(fileNO, "  6")
                    If CadData(I, 20) = 0 Then
                        PrintLine(fileNO, "CONTINUOUS")
                        PrintLine(fileNO, " 62")
                        PrintLine(fileNO, "     2")
                    Else
                        PrintLine(fileNO, "HIDDEN")
                        PrintLine(fileNO, " 62")
                        PrintLine(fileNO, "     1")
                    End If
                    PrintLine(fileNO, " 10")
                    ' Both ends take the same offset, so the side is parallel to the member and
                    ' the same length.
                    PrintLine(fileNO, CadData(I, 1) + BB * R - DxfWidthX(0))
                    PrintLine(fileNO, " 20")
                    PrintLine(fileNO, CadData(I, 2) - AA * R - DxfWidthY(0))
                    PrintLine(fileNO, " 11")
                    PrintLine(fileNO, CadData(I, 3) + BB * R - DxfWidthX(0))
                    PrintLine(fileNO, " 21")
                    PrintLine(fileNO, CadData(I, 4) - AA * R - DxfWidthY(0))
                    PrintLine(fileNO, "  0")
                    ' The second side takes the opposite offset, (+40, −30) in the example, which
                    ' puts the two sides DxfHasiraHaba apart.
                    PrintLine(fileNO, "LINE")
                    PrintLine(fileNO, "  8")
                    PrintLine(fileNO, "2")
                    PrintLine(fileNO, "  6")
                    If CadData(I, 20) = 0 Then
                        PrintLine(fileNO, "CONTINUOUS")
                        PrintLine(fileNO, " 62")
                        PrintLine(fileNO, "     2")
                    Else
                        PrintLine(fileNO, "HIDDEN")
                        PrintLine(fileNO, " 62")
                        PrintLine(fileNO, "     1")
                    End If
                    PrintLine(fileNO, " 10")
                    PrintLine(fileNO, CadData(I, 1) - BB * R - DxfWidthX(0))
                    PrintLine(fileNO, " 20")
                    PrintLine(fileNO, CadData(I, 2) + AA * R - DxfWidthY(0))
                    PrintLine(fileNO, " 11")
                    PrintLine(fileNO, CadData(I, 3) - BB * R - DxfWidthX(0))
                    PrintLine(fileNO, " 21")
                    PrintLine(fileNO, CadData(I, 4) + AA * R - DxfWidthY(0))
                    PrintLine(fileNO, "  0")

                    ' The caps join the two offset points at each end.
                    If TaiShindanKOHO = 3 Then
                        ' The start cap joins the start of the first side to the start of the
                        ' second.
                        PrintLine(fileNO, "LINE")
                        PrintLine(fileNO, "  8")
                        PrintLine(fileNO, "2")
                        PrintLine(fileNO, "  6")
                        If CadData(I, 20) = 0 Then
                            PrintLine(fileNO, "CONTINUOUS")
                            PrintLine(fileNO, " 62")
                            PrintLine(fileNO, "     2")
                        Else
                            PrintLine(fileNO, "HIDDEN")
                            PrintLine(fileNO, " 62")
                            PrintLine(fileNO, "     1")
                        End If
                        PrintLine(fileNO, " 10")
                        PrintLine(fileNO, CadData(I, 1) + BB * R - DxfWidthX(0))
                        PrintLine(fileNO, " 20")
                        PrintLine(fileNO, CadData(I, 2) - AA * R - DxfWidthY(0))
                        PrintLine(fileNO, " 11")
                        PrintLine(fileNO, CadData(I, 1) - BB * R - DxfWidthX(0))
                        PrintLine(fileNO, " 21")
                        PrintLine(fileNO, CadData(I, 2) + AA * R - DxfWidthY(0))
                        PrintLine(fileNO, "  0")

                        ' The end cap does the same at the member's end point.
                        PrintLine(fileNO, "LINE")
                        PrintLine(fileNO, "  8")
                        PrintLine(fileNO, "2")
                        PrintLine(fileNO, "  6")
                        If CadData(I, 20) = 0 Then
                            PrintLine(fileNO, "CONTINUOUS")
                            PrintLine(fileNO, " 62")
                            PrintLine(fileNO, "     2")
                        Else
                            PrintLine(fileNO, "HIDDEN")
                            PrintLine(fileNO, " 62")
                            PrintLine(fileNO, "     1")
                        End If
                        PrintLine(fileNO, " 10")
                        PrintLine(fileNO, CadData(I, 3) + BB * R - DxfWidthX(0))
                        PrintLine(fileNO, " 20")
                        PrintLine(fileNO, CadData(I, 4) - AA * R - DxfWidthY(0))
                        PrintLine(fileNO, " 11")
                        PrintLine(fileNO, CadData(I, 3) - BB * R - DxfWidthX(0))
                        PrintLine(fileNO, " 21")
                        PrintLine(fileNO, CadData(I, 4) + AA * R - DxfWidthY(0))
                        PrintLine(fileNO, "  0")
                    Else
                        SujikaiViewDXF()
                        KabeBairituHyojiDXF2()
                    End If
                End If

                ' Called for every type 4 row on this floor after its outline, whatever
                ' TaiShindanKOHO is.
                Call KabeBairituHyojiDXF()
            ElseIf (CadData(I, 8) = MMKai) And (CadData(I, 0) = 74) Then  'あんこ線
                ' Type 74 rows are written only when TaiShindanKOHO is 2, as HIDDEN lines on layer
                ' 16 in colour 3. They use the same side geometry as a member, without column
                ' squares or caps. Because TaiShindanKOHO is always 2 here, straight ones are
                ' always shortened at the ends.
                If TaiShindanKOHO <> 2 Then Continue For
                ' A vertical type 74 line is shortened like a member side when TaiShindanKOHO is
                ' below 3: Y from 0 to 3640 with width 120 gives sides from 60 to 3580.
                If CadData(I, 1) = CadData(I, 3) Then
                    For iCnt = 1 To 2
                        PrintLine(fileNO, "LINE")
                        PrintLine(fileNO, "  8")
                        ' Layer 16 and colour 3 are fixed, and there is no CadData(I, 20) test
                        ' here, so these sides are always HIDDEN.
                        PrintLine(fileNO, "16")
                        PrintLine(fileNO, "  6")
                        PrintLine(fileNO, "HIDDEN")
                        PrintLine(fileNO, " 62")
                        PrintLine(fileNO, "     3")
                        PrintLine(fileNO, " 10")
                        If iCnt = 1 Then PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) - DxfHasiraHaba / 2)
                        If iCnt = 2 Then PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) + DxfHasiraHaba / 2)
                        PrintLine(fileNO, " 20")
                        If CadData(I, 2) < CadData(I, 4) Then
                            PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) + DxfHasiraHaba / 2)
                        Else
                            PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) - DxfHasiraHaba / 2)
                        End If

                        PrintLine(fileNO, " 11")
                        If iCnt = 1 Then PrintLine(fileNO, CadData(I, 3) - DxfWidthX(0) - DxfHasiraHaba / 2)
                        If iCnt = 2 Then PrintLine(fileNO, CadData(I, 3) - DxfWidthX(0) + DxfHasiraHaba / 2)
                        PrintLine(fileNO, " 21")
                        If CadData(I, 2) < CadData(I, 4) Then
                            PrintLine(fileNO, CadData(I, 4) - DxfWidthY(0) - DxfHasiraHaba / 2)
                        Else
                            PrintLine(fileNO, CadData(I, 4) - DxfWidthY(0) + DxfHasiraHaba / 2)
                        End If
                        PrintLine(fileNO, "  0")
                    Next iCnt
                ElseIf CadData(I, 2) = CadData(I, 4) Then
                    ' A horizontal type 74 line: sides at y ± h, shortened along X in the line's
                    ' own direction.
                    For iCnt = 1 To 2
                        PrintLine(fileNO, "LINE")
                        PrintLine(fileNO, "  8")
                        PrintLine(fileNO, "16")
                        PrintLine(fileNO, "  6")
                        PrintLine(fileNO, "HIDDEN")
                        PrintLine(fileNO, " 62")
                        PrintLine(fileNO, "     3")
                        PrintLine(fileNO, " 10")

                        If CadData(I, 1) < CadData(I, 3) Then
                            PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) + DxfHasiraHaba / 2)
                        Else
                            PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) - DxfHasiraHaba / 2)
                        End If
                        PrintLine(fileNO, " 20")

                        If iCnt = 1 Then PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) + DxfHasiraHaba / 2)
                        If iCnt = 2 Then PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) - DxfHasiraHaba / 2)
                        PrintLine(fileNO, " 11")
                        If CadData(I, 1) < CadData(I, 3) Then
                            PrintLine(fileNO, CadData(I, 3) - DxfWidthX(0) - DxfHasiraHaba / 2)
                        Else
                            PrintLine(fileNO, CadData(I, 3) - DxfWidthX(0) + DxfHasiraHaba / 2)
                        End If
                        PrintLine(fileNO, " 21")

                        If iCnt = 1 Then PrintLine(fileNO, CadData(I, 4) - DxfWidthY(0) + DxfHasiraHaba / 2)
                        If iCnt = 2 Then PrintLine(fileNO, CadData(I, 4) - DxfWidthY(0) - DxfHasiraHaba / 2)
                        PrintLine(fileNO, "  0")
                    Next iCnt
                Else
                    ' Same perpendicular offset as a sloped member. This branch writes only the
                    ' two sides and calls no helper.
                    AA = CadData(I, 1) - CadData(I, 3)
                    BB = CadData(I, 2) - CadData(I, 4)
                    R = DxfHasiraHaba / (2 * Math.Sqrt(AA ^ 2 + BB ^ 2))
                    PrintLine(fileNO, "LINE")
                    PrintLine(fileNO, "  8")
                    PrintLine(fileNO, "16")
                    PrintLine(fileNO, "  6")
                    PrintLine(fileNO, "HIDDEN")
                    PrintLine(fileNO, " 62")
                    PrintLine(fileNO, "     3")
                    PrintLine(fileNO, " 10")
                    PrintLine(fileNO, CadData(I, 1) + BB * R - DxfWidthX(0))
                    PrintLine(fileNO, " 20")
                    PrintLine(fileNO, CadData(I, 2) - AA * R - DxfWidthY(0))
                    PrintLine(fileNO, " 11")
                    PrintLine(fileNO, CadData(I, 3) + BB * R - DxfWidthX(0))
                    PrintLine(fileNO, " 21")
                    PrintLine(fileNO, CadData(I, 4) - AA * R - DxfWidthY(0))
                    PrintLine(fileNO, "  0")
                    PrintLine(fileNO, "LINE")
                    PrintLine(fileNO, "  8")
                    PrintLine(fileNO, "16")
                    PrintLine(fileNO, "  6")
                    PrintLine(fileNO, "HIDDEN")
                    PrintLine(fileNO, " 62")
                    PrintLine(fileNO, "     3")
                    PrintLine(fileNO, " 10")
                    PrintLine(fileNO, CadData(I, 1) - BB * R - DxfWidthX(0))
                    PrintLine(fileNO, " 20")
                    PrintLine(fileNO, CadData(I, 2) + AA * R - DxfWidthY(0))
                    PrintLine(fileNO, " 11")
                    PrintLine(fileNO, CadData(I, 3) - BB * R - DxfWidthX(0))
                    PrintLine(fileNO, " 21")
                    PrintLine(fileNO, CadData(I, 4) + AA * R - DxfWidthY(0))
                    PrintLine(fileNO, "  0")


                End If

            ElseIf (CadData(I, 8) = MMKai) And (CadData(I, 0) = 6) Then     '間仕切
                ' Only the start point is checked, and only a column square is written; this
                ' branch writes no line for the partition itself.
                WorkDataX = CadData(I, 1)
                ' The end point of a type 6 row is never checked, so at most one square is written
                ' per partition row.
                WorkDataY = CadData(I, 2)
                WorkDataJuhukuCHK = False
                Call JuhukuHasiraCHKDXF()
                If WorkDataJuhukuCHK Then
                    For iCnt = 1 To 4
                        PrintLine(fileNO, "LINE")
                        PrintLine(fileNO, "  8")
                        ' Layer 4 and colour 4 keep partition squares apart from member squares,
                        ' which are on layer 2 in colour 2.
                        PrintLine(fileNO, "4")
                        PrintLine(fileNO, "  6")
                        PrintLine(fileNO, "CONTINUOUS")
                        PrintLine(fileNO, " 62")
                        PrintLine(fileNO, "     4")
                        PrintLine(fileNO, " 10")
                        If iCnt = 4 Then
                            PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) + DxfHasiraHaba / 2)
                        Else
                            PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) - DxfHasiraHaba / 2)
                        End If
                        PrintLine(fileNO, " 20")
                        If iCnt = 2 Then
                            PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) - DxfHasiraHaba / 2)
                        Else
                            PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) + DxfHasiraHaba / 2)
                        End If
                        PrintLine(fileNO, " 11")
                        If iCnt = 3 Then
                            PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) - DxfHasiraHaba / 2)
                        Else
                            PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) + DxfHasiraHaba / 2)
                        End If
                        PrintLine(fileNO, " 21")
                        If iCnt = 1 Then
                            PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) + DxfHasiraHaba / 2)
                        Else
                            PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) - DxfHasiraHaba / 2)
                        End If
                        PrintLine(fileNO, "  0")
                    Next iCnt
                End If

            ElseIf (CadData(I, 8) = MMKai) And (CadData(I, 0) = 200) Then  '段差
                ' Type 200 step markers are written only when DanperUMUchk is True.
                If DanperUMUchk = False Then Continue For

                ' CadData(I, 10) picks both side and layer. Values 0 to 3 go on layer 20 in colour
                ' 4 and 4 to 7 on layer 21 in colour 1. The pairs 0/4, 1/5, 2/6 and 3/7 lie on the
                ' +Y, +X, −Y and −X side of the point. Any other value writes nothing.
                If CadData(I, 10) = 0 Or CadData(I, 10) = 4 Then
                    ' The three lines form a triangle: a bar 2·Yhaba long at distance Ykiten +
                    ' Ytaka from the point, and two sides meeting at distance Ykiten. Example:
                    ' Ykiten 100, Ytaka 300 and Yhaba 150 give a bar from (x−150, y+400) to
                    ' (x+150, y+400) with the tip at (x, y+100).
                    For iCnt = 1 To 3
                        PrintLine(fileNO, "LINE")
                        PrintLine(fileNO, "  8")
                        ' Only the layer and colour depend on the value. For 0 and 4 the geometry
                        ' is identical.
                        If (CadData(I, 10) = 0) Then
                            PrintLine(fileNO, "20")
                            PrintLine(fileNO, "  6")
                            PrintLine(fileNO, "CONTINUOUS")
                            PrintLine(fileNO, " 62")
                            PrintLine(fileNO, "     4")
                            PrintLine(fileNO, " 10")
                        Else
                            PrintLine(fileNO, "21")
                            PrintLine(fileNO, "  6")
                            PrintLine(fileNO, "CONTINUOUS")
                            PrintLine(fileNO, " 62")
                            PrintLine(fileNO, "     1")
                            PrintLine(fileNO, " 10")
                        End If
                        ' Pass 1 writes the bar, and passes 2 and 3 run from each end of the bar
                        ' to the tip.
                        If iCnt = 1 Then
                            PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) - Yhaba)
                            PrintLine(fileNO, " 20")
                            PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) + Ykiten + Ytaka)
                            PrintLine(fileNO, " 11")
                            PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) + Yhaba)
                            PrintLine(fileNO, " 21")
                            PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) + Ykiten + Ytaka)
                        ElseIf iCnt = 2 Then
                            PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) - Yhaba)
                            PrintLine(fileNO, " 20")
                            PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) + Ykiten + Ytaka)
                            PrintLine(fileNO, " 11")
                            PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0))
                            PrintLine(fileNO, " 21")
                            PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) + Ykiten)
                        ElseIf iCnt = 3 Then
                            PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) + Yhaba)
                            PrintLine(fileNO, " 20")
                            PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) + Ykiten + Ytaka)
                            PrintLine(fileNO, " 11")
                            PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0))
                            PrintLine(fileNO, " 21")
                            PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) + Ykiten)
                        End If
                        PrintLine(fileNO, "  0")
                    Next iCnt
                ElseIf CadData(I, 10) = 1 Or CadData(I, 10) = 5 Then
                    ' On the +X side the bar is vertical at x + Ykiten + Ytaka, from y − Yhaba to
                    ' y + Yhaba, and the tip is at (x + Ykiten, y). Example: 100, 300 and 150 give
                    ' a bar at x + 400 from y − 150 to y + 150, with the tip at x + 100.
                    For iCnt = 1 To 3
                        PrintLine(fileNO, "LINE")
                        PrintLine(fileNO, "  8")
                        If CadData(I, 10) = 1 Then
                            PrintLine(fileNO, "20")
                            PrintLine(fileNO, "  6")
                            PrintLine(fileNO, "CONTINUOUS")
                            PrintLine(fileNO, " 62")
                            PrintLine(fileNO, "     4")
                            PrintLine(fileNO, " 10")
                        Else
                            PrintLine(fileNO, "21")
                            PrintLine(fileNO, "  6")
                            PrintLine(fileNO, "CONTINUOUS")
                            PrintLine(fileNO, " 62")
                            PrintLine(fileNO, "     1")
                            PrintLine(fileNO, " 10")
                        End If
                        If iCnt = 1 Then
                            PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) + Ykiten + Ytaka)
                            PrintLine(fileNO, " 20")
                            PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) - Yhaba)
                            PrintLine(fileNO, " 11")
                            PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) + Ykiten + Ytaka)
                            PrintLine(fileNO, " 21")
                            PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) + Yhaba)
                        ElseIf iCnt = 2 Then
                            PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) + Ykiten)
                            PrintLine(fileNO, " 20")
                            PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0))
                            PrintLine(fileNO, " 11")
                            PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) + Ykiten + Ytaka)
                            PrintLine(fileNO, " 21")
                            PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) - Yhaba)
                        ElseIf iCnt = 3 Then
                            PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) + Ykiten)
                            PrintLine(fileNO, " 20")
                            PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0))
                            PrintLine(fileNO, " 11")
                            PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) + Ykiten + Ytaka)
                            PrintLine(fileNO, " 21")
                            PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) + Yhaba)
                        End If
                        PrintLine(fileNO, "  0")
                    Next iCnt
                ElseIf CadData(I, 10) = 2 Or CadData(I, 10) = 6 Then
                    ' The −Y side mirrors the +Y case: the bar is at y − Ykiten − Ytaka and the
                    ' tip at y − Ykiten.
                    For iCnt = 1 To 3
                        PrintLine(fileNO, "LINE")
                        PrintLine(fileNO, "  8")
                        If CadData(I, 10) = 2 Then
                            PrintLine(fileNO, "20")
                            PrintLine(fileNO, "  6")
                            PrintLine(fileNO, "CONTINUOUS")
                            PrintLine(fileNO, " 62")
                            PrintLine(fileNO, "     4")
                            PrintLine(fileNO, " 10")
                        Else
                            PrintLine(fileNO, "21")
                            PrintLine(fileNO, "  6")
                            PrintLine(fileNO, "CONTINUOUS")
                            PrintLine(fileNO, " 62")
                            PrintLine(fileNO, "     1")
                            PrintLine(fileNO, " 10")
                        End If
                        If iCnt = 1 Then
                            PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) - Yhaba)
                            PrintLine(fileNO, " 20")
                            PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) - Ykiten - Ytaka)
                            PrintLine(fileNO, " 11")
                            PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) + Yhaba)
                            PrintLine(fileNO, " 21")
                            PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) - Ykiten - Ytaka)
                        ElseIf iCnt = 2 Then
                            PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) - Yhaba)
                            PrintLine(fileNO, " 20")
                            PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) - Ykiten - Ytaka)
                            PrintLine(fileNO, " 11")
                            PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0))
                            PrintLine(fileNO, " 21")
                            PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) - Ykiten)
                        ElseIf iCnt = 3 Then
                            PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) + Yhaba)
                            PrintLine(fileNO, " 20")
                            PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) - Ykiten - Ytaka)
                            PrintLine(fileNO, " 11")
                            PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0))
                            PrintLine(fileNO, " 21")
                            PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) - Ykiten)
                        End If
                        PrintLine(fileNO, "  0")
                    Next iCnt
                ElseIf CadData(I, 10) = 3 Or CadData(I, 10) = 7 Then
                    ' The −X side mirrors the +X case: the bar is at x − Ykiten − Ytaka and the
                    ' tip at x − Ykiten.
                    For iCnt = 1 To 3
                        PrintLine(fileNO, "LINE")
                        PrintLine(fileNO, "  8")
                        If CadData(I, 10) = 3 Then
                            PrintLine(fileNO, "20")
                            PrintLine(fileNO, "  6")
                            PrintLine(fileNO, "CONTINUOUS")
                            PrintLine(fileNO, " 62")
                            PrintLine(fileNO, "     4")
                            PrintLine(fileNO, " 10")
                        Else
                            PrintLine(fileNO, "21")
                            PrintLine(fileNO, "  6")
                            PrintLine(fileNO, "CONTINUOUS")
                            PrintLine(fileNO, " 62")
                            PrintLine(fileNO, "     1")
                            PrintLine(fileNO, " 10")
                        End If
                        If iCnt = 1 Then
                            PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) - Ykiten - Ytaka)
                            PrintLine(fileNO, " 20")
                            PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) - Yhaba)
                            PrintLine(fileNO, " 11")
                            PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) - Ykiten - Ytaka)
                            PrintLine(fileNO, " 21")
                            PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) + Yhaba)
                        ElseIf iCnt = 2 Then
                            PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) - Ykiten)
                            PrintLine(fileNO, " 20")
                            PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0))
                            PrintLine(fileNO, " 11")
                            PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) - Ykiten - Ytaka)
                            PrintLine(fileNO, " 21")
                            PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) - Yhaba)
                        ElseIf iCnt = 3 Then
                            PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) - Ykiten)
                            PrintLine(fileNO, " 20")
                            PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0))
                            PrintLine(fileNO, " 11")
                            PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) - Ykiten - Ytaka)
                            PrintLine(fileNO, " 21")
                            PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) + Yhaba)
                        End If
                        PrintLine(fileNO, "  0")
                    Next iCnt
                End If

            ElseIf (CadData(I, 8) = MMKai) And (CadData(I, 0) = 201) Then  '段差
                ' Type 201 step markers are written only when Danper2UMUchk is True, as four lines
                ' on layer 22 in colour 1.
                If Danper2UMUchk = False Then Continue For

                ' CadData(I, 12) = 1 draws a diamond centred on the point, 400 long in X and 200
                ' across in Y. A value of 2 turns it to 400 in Y and 200 in X.
                If CadData(I, 12) = 1 Then
                    ' Passes 1 and 2 run from the left tip (x − 200, y) to the top (x, y + 100)
                    ' and the bottom (x, y − 100). Passes 3 and 4 do the same from the right tip
                    ' (x + 200, y).
                    For iCnt = 1 To 4
                        PrintLine(fileNO, "LINE")
                        PrintLine(fileNO, "  8")
                        PrintLine(fileNO, "22")
                        PrintLine(fileNO, "  6")
                        PrintLine(fileNO, "CONTINUOUS")
                        PrintLine(fileNO, " 62")
                        PrintLine(fileNO, "     1")
                        PrintLine(fileNO, " 10")
                        If iCnt = 1 Then
                            PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) - 200)
                            PrintLine(fileNO, " 20")
                            PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0))
                            PrintLine(fileNO, " 11")
                            PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0))
                            PrintLine(fileNO, " 21")
                            PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) + 100)
                        ElseIf iCnt = 2 Then
                            PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) - 200)
                            PrintLine(fileNO, " 20")
                            PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0))
                            PrintLine(fileNO, " 11")
                            PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0))
                            PrintLine(fileNO, " 21")
                            PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) - 100)
                        ElseIf iCnt = 3 Then
                            PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) + 200)
                            PrintLine(fileNO, " 20")
                            PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0))
                            PrintLine(fileNO, " 11")
                            PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0))
                            PrintLine(fileNO, " 21")
                            PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) + 100)
                        ElseIf iCnt = 4 Then
                            PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) + 200)
                            PrintLine(fileNO, " 20")
                            PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0))
                            PrintLine(fileNO, " 11")
                            PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0))
                            PrintLine(fileNO, " 21")
                            PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) - 100)
                        End If
                        PrintLine(fileNO, "  0")
                    Next iCnt
                ElseIf CadData(I, 12) = 2 Then
                    ' Here the tips are at (x, y − 200) and (x, y + 200), and the side points at
                    ' (x + 100, y) and (x − 100, y).
                    For iCnt = 1 To 4
                        PrintLine(fileNO, "LINE")
                        PrintLine(fileNO, "  8")
                        PrintLine(fileNO, "22")
                        PrintLine(fileNO, "  6")
                        PrintLine(fileNO, "CONTINUOUS")
                        PrintLine(fileNO, " 62")
                        PrintLine(fileNO, "     1")
                        PrintLine(fileNO, " 10")
                        If iCnt = 1 Then
                            PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0))
                            PrintLine(fileNO, " 20")
                            PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) - 200)
                            PrintLine(fileNO, " 11")
                            PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) + 100)
                            PrintLine(fileNO, " 21")
                            PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0))
                        ElseIf iCnt = 2 Then
                            PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0))
                            PrintLine(fileNO, " 20")
                            PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) - 200)
                            PrintLine(fileNO, " 11")
                            PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) - 100)
                            PrintLine(fileNO, " 21")
                            PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0))
                        ElseIf iCnt = 3 Then
                            PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0))
                            PrintLine(fileNO, " 20")
                            PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) + 200)
                            PrintLine(fileNO, " 11")
                            PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) + 100)
                            PrintLine(fileNO, " 21")
                            PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0))
                        ElseIf iCnt = 4 Then
                            PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0))
                            PrintLine(fileNO, " 20")
                            PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) + 200)
                            PrintLine(fileNO, " 11")
                            PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) - 100)
                            PrintLine(fileNO, " 21")
                            PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0))
                        End If
                        PrintLine(fileNO, "  0")
                    Next iCnt
                Else
                    ' Any other value aligns the long axis with the direction from (CadData 26,
                    ' 27) to (28, 29), and (SinA, −CosA) is the perpendicular unit vector. With
                    ' CosA 1 and SinA 0 this gives the same four lines as the case for 1.
                    AA = CadData(I, 28) - CadData(I, 26)
                    BB = CadData(I, 29) - CadData(I, 27)
                    CosA = AA / Math.Sqrt(AA ^ 2 + BB ^ 2)
                    SinA = BB / Math.Sqrt(AA ^ 2 + BB ^ 2)
                    For iCnt = 1 To 4
                        PrintLine(fileNO, "LINE")
                        PrintLine(fileNO, "  8")
                        PrintLine(fileNO, "22")
                        PrintLine(fileNO, "  6")
                        PrintLine(fileNO, "CONTINUOUS")
                        PrintLine(fileNO, " 62")
                        PrintLine(fileNO, "     1")
                        PrintLine(fileNO, " 10")
                        If iCnt = 1 Then
                            ' Passes 1 and 2 start at the back tip, centre − 200·(CosA, SinA).
                            ' Passes 3 and 4 start at the front tip, centre + 200·(CosA, SinA).
                            ' Each ends at one of the side points, centre ± 100·(SinA, −CosA).
                            PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) - 200 * CosA)
                            PrintLine(fileNO, " 20")
                            PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) - 200 * SinA)
                            PrintLine(fileNO, " 11")
                            PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) + 100 * SinA)
                            PrintLine(fileNO, " 21")
                            PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) - 100 * CosA)
                        ElseIf iCnt = 2 Then
                            PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) - 200 * CosA)
                            PrintLine(fileNO, " 20")
                            PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) - 200 * SinA)
                            PrintLine(fileNO, " 11")
                            PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) - 100 * SinA)
                            PrintLine(fileNO, " 21")
                            PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) + 100 * CosA)
                        ElseIf iCnt = 3 Then
                            PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) + 200 * CosA)
                            PrintLine(fileNO, " 20")
                            PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) + 200 * SinA)
                            PrintLine(fileNO, " 11")
                            PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) + 100 * SinA)
                            PrintLine(fileNO, " 21")
                            PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) - 100 * CosA)
                        ElseIf iCnt = 4 Then
                            PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) + 200 * CosA)
                            PrintLine(fileNO, " 20")
                            PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) + 200 * SinA)
                            PrintLine(fileNO, " 11")
                            PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) - 100 * SinA)
                            PrintLine(fileNO, " 21")
                            PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) + 100 * CosA)
                        End If
                        PrintLine(fileNO, "  0")
                    Next iCnt
                End If
            End If
        Next I

        ' Runs once after every row is written, on every floor, while ENTITIES is still open.
        Call KanamonoHyojiDXF()

        ' Legend tables are written only on floor 1. From X 40000, each further table starts 20000
        ' to the right. Example: with both wall flags set, the tables sit at 40000 and 60000 and
        ' the step legend at 80000. With one flag they sit at 40000 and 60000, and with neither
        ' the step legend sits at 60000.
        If MMKai = 1 Then
            ' These form-level values are set to the same numbers before any legend helper runs on
            ' every export. dInjiLeft and dInjiTop also set where the first table starts.
            dMojiH = 250
            dMojiP = 0.8
            dKaigyo1 = 425
            dKaigyo2 = 175
            dKaigyo3 = 300
            dInjiLeft = 40000
            dInjiTop = 30000
            If CYOKUSET_CHK = True And HONSET_CHK = True Then
                Call 壁仕様一覧1DXF()
                dInjiLeft = dInjiLeft + 20000
                ' dInjiTop is set back to 30000, so the second table starts at the same height
                ' whatever value the first call left there.
                dInjiTop = 30000
                Call 壁仕様一覧2DXF()
            ElseIf CYOKUSET_CHK = True Then
                ' With a single flag set, that table sits at X 40000.
                Call 壁仕様一覧1DXF()
            ElseIf HONSET_CHK = True Then
                Call 壁仕様一覧2DXF()
            End If
            ' The step legend depends only on the two step flags, not on whether this floor has
            ' any type 200 or 201 rows.
            If DanperUMUchk = True Or Danper2UMUchk = True Then
                dInjiLeft = dInjiLeft + 20000
                dInjiTop = 30000
                Call 壁仕様一覧3DXF()
            End If
        End If

        ' Called for every floor while the ENTITIES section is still open.
        Call HeyaHyojiDXF()
        ' SankakuPaintDXF2 runs after HeyaHyojiDXF, so its entities are the last ones before
        ' ENDSEC.
        Call SankakuPaintDXF2()

        ' Pairs with the "  0" that ends the last entity, after which "  0" and EOF close the
        ' file.
        PrintLine(fileNO, "ENDSEC")
        PrintLine(fileNO, "  0")
        PrintLine(fileNO, "EOF")
        ' The file must be closed before the copy below reads it.
        FileClose(fileNO)


        ' On the Templates route both paths were set to the same string. On the direct route
        ' saveFilePath is still empty from the start of the method.
        If saveFilePath2 = saveFilePath Then
            ' The target is removed first. Dir returns an empty string when no file matches, so a
            ' missing target is skipped.
            If Dir(saveFilePatht) <> "" Then
                System.IO.File.Delete(saveFilePatht)
            End If

            ' Both branches leave the finished file at the chosen path and remove the Templates
            ' copy. FozonHenkoChk2 only chooses between the System.IO calls and the Visual Basic
            ' FileCopy and Kill.
            If FozonHenkoChk2 = True Then
                ' The overwrite argument True lets the copy replace a target that already exists,
                ' and the Templates file is deleted afterwards.
                System.IO.File.Copy(saveFilePath2, saveFilePatht, True)
                System.IO.File.Delete(saveFilePath2)
            Else
                ' FileCopy writes the target, and Kill then deletes the Templates file.
                FileCopy(saveFilePath2, saveFilePatht)
                Kill(saveFilePath2)
            End If
        End If

        ' The default cursor is restored only here, after the file is closed and copied.
        Cursor.Current = Cursors.Default
    End Sub


End Class
