' Reads a DXF drawing into one of five shared tables, DxfDataX, DxfDataY, DxfData1, DxfData2 or
' DxfData3, with one row per LINE, CIRCLE, TEXT or MTEXT entity; JikuHyoji and Kaisu choose the
' table. The file is read as alternating group-code and value lines. An entity name opens a state
' flag, a group-code line arms a field flag, and the next line is stored in the current row and
' clears that flag. After the file ends, the row count is stored and the extent of all rows is
' found. Every row is then shifted so the chosen origin falls at zero, and the extent is kept in
' the width and height arrays. Last, text rows that are too long are removed and the remaining
' rows are packed. Each step is written out once per table, so a change to one branch has to be
' repeated in all five.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes no arguments and returns nothing. It reads OpenFileDialog1.FileName and the form's
    ''' JikuHyoji, Kaisu, DXF_GentenIchi and DxfMojiSu. Row columns are used as follows: 0 = kind (1
    ''' line, 2 circle, 3 text); 1 and 2 = first X and Y (codes 10 and 20); 3 = second X of a line
    ''' (code 11), or the code 40 value of a circle or text; 4 = second Y of a line (code 21); 5 =
    ''' colour code; 6 = line-style code, or the string of a text.
    ''' </summary>
    Private Sub data_readDXF()
        Dim strData As String
        ' ENTITIES, CIRCLE and TEXT say which entity is being filled, and at most one of them is
        ' True at a time. A LINE sets ENTITIES, not a flag of its own name.
        Dim ENTITIES As Boolean
        Dim CIRCLE As Boolean
        Dim TEXT As Boolean
        ' DXFLAYER through DXFMOJI are one-shot flags. A matching group-code line sets one, and
        ' the following value line is stored and clears it, so each value is taken from the line
        ' just after its code.
        Dim DXFLAYER As Boolean
        Dim DXFCOLOR As Boolean
        Dim X1 As Boolean
        Dim Y1 As Boolean
        Dim R As Boolean
        Dim X2 As Boolean
        Dim Y2 As Boolean
        Dim ANGLE As Boolean
        Dim DXFMOJI As Boolean
        Dim FILENAME As String
        Dim JJ As Integer
        Dim ii As Integer
        Dim JJX As Integer
        Dim JJY As Integer
        ' x and y end up as the largest and smallest Y value (columns 2 and 4), and XX1 and YY1 as
        ' the largest and smallest X value (columns 1 and 3). Being Integer, they hold these
        ' extents rounded to whole numbers.
        Dim x As Integer
        Dim y As Integer
        Dim XX1 As Integer
        Dim YY1 As Integer
        ' WW and HH are the X and Y offsets subtracted from every row. Both start at 0, so any
        ' origin choice that sets neither of them leaves the rows unshifted.
        Dim WW As Integer
        Dim HH As Integer
        WW = 0
        HH = 0
        XX1 = 0
        YY1 = 0
        JJX = 0
        JJY = 0
        ' BG and BF are the row and column counters of the length filter at the end.
        Dim BG As Object
        Dim BF As Integer
        ' DxfDataWork is scratch space for the filter. Rows 0 to 1000 hold every row number JJ can
        ' reach, because reading stops at 1000.
        Dim DxfDataWork(1000, 9) As Object
        ' Any runtime error from here on jumps to SUB_EXIT. That path restores the cursor, shows
        ' Err.Description and closes the file number.
        On Error GoTo SUB_EXIT


        '図面データ仮読込
        YomiChk = 2

        Cursor.Current = Cursors.WaitCursor
        ENTITIES = False
        CIRCLE = False
        TEXT = False
        DXFLAYER = False
        DXFCOLOR = False
        X1 = False
        Y1 = False
        R = False
        X2 = False
        Y2 = False
        ANGLE = False
        DXFMOJI = False
        ' JJ is the current row number. Rows are filled from 1, so row 0 of a table is never
        ' written by the read.
        JJ = 0
        FILENAME = OpenFileDialog1.FileName
        ' Dir returns an empty string when no file matches the path. In that case the method
        ' returns before any table or count is touched.
        If Dir(FILENAME) = "" Then                      '新規ファイル
            Cursor.Current = Cursors.Default
            MessageBox.Show("ファイルがありません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        ' fileNO is a form-level field rather than a local. This lets the error handler close the
        ' same file number.
        fileNO = FreeFile()
        FileOpen(fileNO, FILENAME, OpenMode.Input, OpenAccess.Default, _
                 OpenShare.Default, -1)
        ' LineInput returns one line without its line ending, and each value is compared exactly
        ' as read. Group codes must therefore appear padded to three characters, as in " 10" or "
        ' 6", to be recognised.
        Do Until EOF(fileNO)

            strData = LineInput(fileNO)
            ' Entity names are looked for only while no entity is open. An entity stays open until
            ' its last expected field has been stored, so any name that appears inside it is
            ' treated as ordinary data.
            If ENTITIES = False And CIRCLE = False And TEXT = False Then
                ' UCase makes the entity names case-insensitive. The line-style names compared
                ' further down are case-sensitive.
                If UCase(strData) = "LINE" Then
                    ENTITIES = True
                    CIRCLE = False
                    TEXT = False
                    ' A row is taken as soon as the name is seen, before any of its fields.
                    ' Columns that the file never supplies keep whatever that row of the shared
                    ' table held before.
                    JJ = JJ + 1
                    ' Reaching 1001 means 1000 rows are already complete. The new entity and the
                    ' rest of the file are dropped, and JJ is set back to 1000 so later loops stay
                    ' within the filled rows.
                    If JJ = 1001 Then
                        MsgBox("読込ＤＡＴＡが、許容制限を越えました。" & vbCrLf & vbCrLf & _
                               "全ては表示されません。", MsgBoxStyle.Information, "読込制限")
                        JJ = 1000
                        Exit Do
                    End If
                    ' Every store uses this same dispatch: JikuHyoji 1 writes DxfDataX, 2 writes
                    ' DxfDataY, and 0 writes DxfData1, 2 or 3 by Kaisu. For any other combination
                    ' nothing is written, but JJ still counts the entity.
                    If JikuHyoji = 1 Then
                        DxfDataX(JJ, 0) = 1
                    ElseIf JikuHyoji = 2 Then
                        DxfDataY(JJ, 0) = 1
                    ElseIf JikuHyoji = 0 And Kaisu = 1 Then
                        DxfData1(JJ, 0) = 1
                    ElseIf JikuHyoji = 0 And Kaisu = 2 Then
                        DxfData2(JJ, 0) = 1
                    ElseIf JikuHyoji = 0 And Kaisu = 3 Then
                        DxfData3(JJ, 0) = 1
                    End If
                ElseIf UCase(strData) = "CIRCLE" Then
                    ENTITIES = False
                    CIRCLE = True
                    TEXT = False
                    ' A circle is counted and limited in the same way as a line, and its kind code
                    ' is 2.
                    JJ = JJ + 1
                    If JJ = 1001 Then
                        MsgBox("読込ＤＡＴＡが、許容制限を越えました。" & vbCrLf & vbCrLf & _
                               "全ては表示されません。", MsgBoxStyle.Information, "読込制限")
                        JJ = 1000
                        Exit Do
                    End If
                    If JikuHyoji = 1 Then
                        DxfDataX(JJ, 0) = 2
                    ElseIf JikuHyoji = 2 Then
                        DxfDataY(JJ, 0) = 2
                    ElseIf JikuHyoji = 0 And Kaisu = 1 Then
                        DxfData1(JJ, 0) = 2
                    ElseIf JikuHyoji = 0 And Kaisu = 2 Then
                        DxfData2(JJ, 0) = 2
                    ElseIf JikuHyoji = 0 And Kaisu = 3 Then
                        DxfData3(JJ, 0) = 2
                    End If
                ElseIf UCase(strData) = "TEXT" Or UCase(strData) = "MTEXT" Then
                    ENTITIES = False
                    CIRCLE = False
                    TEXT = True
                    JJ = JJ + 1
                    If JJ = 1001 Then
                        MsgBox("読込ＤＡＴＡが、許容制限を越えました。" & vbCrLf & vbCrLf & _
                               "全ては表示されません。", MsgBoxStyle.Information, "読込制限")
                        JJ = 1000
                        Exit Do
                    End If
                    If JikuHyoji = 1 Then
                        DxfDataX(JJ, 0) = 3
                    ElseIf JikuHyoji = 2 Then
                        DxfDataY(JJ, 0) = 3
                    ElseIf JikuHyoji = 0 And Kaisu = 1 Then
                        DxfData1(JJ, 0) = 3
                    ElseIf JikuHyoji = 0 And Kaisu = 2 Then
                        DxfData2(JJ, 0) = 3
                    ElseIf JikuHyoji = 0 And Kaisu = 3 Then
                        DxfData3(JJ, 0) = 3
                    End If
                Else
                    ' Jumping straight to CONTINEX skips every state branch. A line that does not
                    ' open an entity while none is open is simply read past.
                    GoTo CONTINEX       '寸法表示や注記は読み込まない
                End If
            End If
            ' LINE fields. Each group code arms its flag, and the value on the next line goes into
            ' the current row.
            If ENTITIES = True Then
                ' Group code 6 is the line-style name. The name itself is on the next line.
                If strData = "  6" Then
                    DXFLAYER = True
                ElseIf DXFLAYER = True Then
                    ' Line-style names are grouped into codes in column 6: HIDDEN, DASHED2 and
                    ' DASHED3 give 1; DOT and DASHED1 give 2; CENTER, CENTER1, CENTER2 and DASHDOT
                    ' give 3; DIVIDE, PHANTOM1 and PHANTOM2 give 4.
                    If strData = "HIDDEN" Or strData = "DASHED2" Or strData = "DASHED3" Then
                        If JikuHyoji = 1 Then
                            DxfDataX(JJ, 6) = 1
                        ElseIf JikuHyoji = 2 Then
                            DxfDataY(JJ, 6) = 1
                        ElseIf JikuHyoji = 0 And Kaisu = 1 Then
                            DxfData1(JJ, 6) = 1
                        ElseIf JikuHyoji = 0 And Kaisu = 2 Then
                            DxfData2(JJ, 6) = 1
                        ElseIf JikuHyoji = 0 And Kaisu = 3 Then
                            DxfData3(JJ, 6) = 1
                        End If
                    ElseIf strData = "DOT" Or strData = "DASHED1" Then
                        If JikuHyoji = 1 Then
                            DxfDataX(JJ, 6) = 2
                        ElseIf JikuHyoji = 2 Then
                            DxfDataY(JJ, 6) = 2
                        ElseIf JikuHyoji = 0 And Kaisu = 1 Then
                            DxfData1(JJ, 6) = 2
                        ElseIf JikuHyoji = 0 And Kaisu = 2 Then
                            DxfData2(JJ, 6) = 2
                        ElseIf JikuHyoji = 0 And Kaisu = 3 Then
                            DxfData3(JJ, 6) = 2
                        End If
                    ElseIf strData = "CENTER" Or strData = "CENTER1" Or _
                        strData = "CENTER2" Or strData = "DASHDOT" Then
                        If JikuHyoji = 1 Then
                            DxfDataX(JJ, 6) = 3
                        ElseIf JikuHyoji = 2 Then
                            DxfDataY(JJ, 6) = 3
                        ElseIf JikuHyoji = 0 And Kaisu = 1 Then
                            DxfData1(JJ, 6) = 3
                        ElseIf JikuHyoji = 0 And Kaisu = 2 Then
                            DxfData2(JJ, 6) = 3
                        ElseIf JikuHyoji = 0 And Kaisu = 3 Then
                            DxfData3(JJ, 6) = 3
                        End If
                    ElseIf strData = "DIVIDE" Or strData = "PHANTOM1" Or _
                        strData = "PHANTOM2" Then
                        If JikuHyoji = 1 Then
                            DxfDataX(JJ, 6) = 4
                        ElseIf JikuHyoji = 2 Then
                            DxfDataY(JJ, 6) = 4
                        ElseIf JikuHyoji = 0 And Kaisu = 1 Then
                            DxfData1(JJ, 6) = 4
                        ElseIf JikuHyoji = 0 And Kaisu = 2 Then
                            DxfData2(JJ, 6) = 4
                        ElseIf JikuHyoji = 0 And Kaisu = 3 Then
                            DxfData3(JJ, 6) = 4
                        End If
                    Else
                        ' Any other name, and a lowercase spelling of a listed name, stores 0 in
                        ' column 6.
                        If JikuHyoji = 1 Then
                            DxfDataX(JJ, 6) = 0
                        ElseIf JikuHyoji = 2 Then
                            DxfDataY(JJ, 6) = 0
                        ElseIf JikuHyoji = 0 And Kaisu = 1 Then
                            DxfData1(JJ, 6) = 0
                        ElseIf JikuHyoji = 0 And Kaisu = 2 Then
                            DxfData2(JJ, 6) = 0
                        ElseIf JikuHyoji = 0 And Kaisu = 3 Then
                            DxfData3(JJ, 6) = 0
                        End If
                    End If
                    DXFLAYER = False
                ElseIf strData = " 62" Then        '  62：色を取り込む
                    ' The next line holds the colour number, which is read with Val, so leading
                    ' blanks do not matter.
                    DXFCOLOR = True
                ElseIf DXFCOLOR = True Then
                    ' Colour numbers are mapped into column 5: 5 gives 1, 3 gives 2, 4 gives 3, 1
                    ' gives 4, 6 gives 5 and 2 gives 6. Only DxfDataX and DxfDataY receive a
                    ' colour; DxfData1 to DxfData3 are left as they were.
                    If Val(strData) = 5 Then
                        If JikuHyoji = 1 Then
                            DxfDataX(JJ, 5) = 1
                        ElseIf JikuHyoji = 2 Then
                            DxfDataY(JJ, 5) = 1
                        End If
                    ElseIf Val(strData) = 3 Then         ' 緑は黄色にする
                        If JikuHyoji = 1 Then
                            DxfDataX(JJ, 5) = 2
                        ElseIf JikuHyoji = 2 Then
                            DxfDataY(JJ, 5) = 2
                        End If
                    ElseIf Val(strData) = 4 Then
                        If JikuHyoji = 1 Then
                            DxfDataX(JJ, 5) = 3
                        ElseIf JikuHyoji = 2 Then
                            DxfDataY(JJ, 5) = 3
                        End If
                    ElseIf Val(strData) = 1 Then
                        If JikuHyoji = 1 Then
                            DxfDataX(JJ, 5) = 4
                        ElseIf JikuHyoji = 2 Then
                            DxfDataY(JJ, 5) = 4
                        End If
                    ElseIf Val(strData) = 6 Then
                        If JikuHyoji = 1 Then
                            DxfDataX(JJ, 5) = 5
                        ElseIf JikuHyoji = 2 Then
                            DxfDataY(JJ, 5) = 5
                        End If
                        '  181113追加
                    ElseIf Val(strData) = 2 Then
                        If JikuHyoji = 1 Then
                            DxfDataX(JJ, 5) = 6
                        ElseIf JikuHyoji = 2 Then
                            DxfDataY(JJ, 5) = 6
                        End If
                    Else
                        ' Any other number, for example 7 or 256, or a non-numeric line (Val gives
                        ' 0), stores 2. This is the same code that 3 produces.
                        If JikuHyoji = 1 Then
                            DxfDataX(JJ, 5) = 2
                        ElseIf JikuHyoji = 2 Then
                            DxfDataY(JJ, 5) = 2
                        End If
                    End If
                    ' The flag is cleared even when no table received the colour, so the next line
                    ' is read as a group code again.
                    DXFCOLOR = False
                ElseIf strData = " 10" Then
                    X1 = True
                ElseIf X1 = True Then
                    If JikuHyoji = 1 Then
                        ' Coordinates are cut toward zero at one decimal, not rounded. For
                        ' example, "12.37" gives 123.7, then Fix gives 123, and the stored value
                        ' is 12.3; "-12.37" likewise gives -12.3.
                        DxfDataX(JJ, 1) = Fix(Val(strData) * 10) / 10
                    ElseIf JikuHyoji = 2 Then
                        DxfDataY(JJ, 1) = Fix(Val(strData) * 10) / 10
                    ElseIf JikuHyoji = 0 And Kaisu = 1 Then
                        DxfData1(JJ, 1) = Fix(Val(strData) * 10) / 10
                    ElseIf JikuHyoji = 0 And Kaisu = 2 Then
                        DxfData2(JJ, 1) = Fix(Val(strData) * 10) / 10
                    ElseIf JikuHyoji = 0 And Kaisu = 3 Then
                        DxfData3(JJ, 1) = Fix(Val(strData) * 10) / 10
                    End If
                    X1 = False
                ElseIf strData = " 20" Then
                    Y1 = True
                ElseIf Y1 = True Then
                    If JikuHyoji = 1 Then
                        DxfDataX(JJ, 2) = Fix(Val(strData) * 10) / 10
                    ElseIf JikuHyoji = 2 Then
                        DxfDataY(JJ, 2) = Fix(Val(strData) * 10) / 10
                    ElseIf JikuHyoji = 0 And Kaisu = 1 Then
                        DxfData1(JJ, 2) = Fix(Val(strData) * 10) / 10
                    ElseIf JikuHyoji = 0 And Kaisu = 2 Then
                        DxfData2(JJ, 2) = Fix(Val(strData) * 10) / 10
                    ElseIf JikuHyoji = 0 And Kaisu = 3 Then
                        DxfData3(JJ, 2) = Fix(Val(strData) * 10) / 10
                    End If
                    Y1 = False
                ElseIf strData = " 11" Then
                    X2 = True
                ElseIf X2 = True Then
                    If JikuHyoji = 1 Then
                        ' For a line, code 11 is the second end point's X, kept in column 3 beside
                        ' the first point's X in column 1.
                        DxfDataX(JJ, 3) = Fix(Val(strData) * 10) / 10
                    ElseIf JikuHyoji = 2 Then
                        DxfDataY(JJ, 3) = Fix(Val(strData) * 10) / 10
                    ElseIf JikuHyoji = 0 And Kaisu = 1 Then
                        DxfData1(JJ, 3) = Fix(Val(strData) * 10) / 10
                    ElseIf JikuHyoji = 0 And Kaisu = 2 Then
                        DxfData2(JJ, 3) = Fix(Val(strData) * 10) / 10
                    ElseIf JikuHyoji = 0 And Kaisu = 3 Then
                        DxfData3(JJ, 3) = Fix(Val(strData) * 10) / 10
                    End If
                    X2 = False
                ElseIf strData = " 21" Then
                    Y2 = True
                ElseIf Y2 = True Then
                    If JikuHyoji = 1 Then
                        ' Code 21, the second end point's Y, goes to column 4.
                        DxfDataX(JJ, 4) = Fix(Val(strData) * 10) / 10
                    ElseIf JikuHyoji = 2 Then
                        DxfDataY(JJ, 4) = Fix(Val(strData) * 10) / 10
                    ElseIf JikuHyoji = 0 And Kaisu = 1 Then
                        DxfData1(JJ, 4) = Fix(Val(strData) * 10) / 10
                    ElseIf JikuHyoji = 0 And Kaisu = 2 Then
                        DxfData2(JJ, 4) = Fix(Val(strData) * 10) / 10
                    ElseIf JikuHyoji = 0 And Kaisu = 3 Then
                        DxfData3(JJ, 4) = Fix(Val(strData) * 10) / 10
                    End If
                    Y2 = False
                    ' A LINE closes once its code 21 value is stored. Any codes that follow it,
                    ' such as a colour or line style written later in the entity, are read past
                    ' and not stored.
                    ENTITIES = False
                End If
            ElseIf CIRCLE = True Then
                ' Circles use the same line-style and colour handling as lines, and the same codes
                ' 10 and 20 for the centre.
                If strData = "  6" Then
                    DXFLAYER = True
                ElseIf DXFLAYER = True Then
                    If strData = "HIDDEN" Or strData = "DASHED2" Or strData = "DASHED3" Then
                        If JikuHyoji = 1 Then
                            DxfDataX(JJ, 6) = 1
                        ElseIf JikuHyoji = 2 Then
                            DxfDataY(JJ, 6) = 1
                        ElseIf JikuHyoji = 0 And Kaisu = 1 Then
                            DxfData1(JJ, 6) = 1
                        ElseIf JikuHyoji = 0 And Kaisu = 2 Then
                            DxfData2(JJ, 6) = 1
                        ElseIf JikuHyoji = 0 And Kaisu = 3 Then
                            DxfData3(JJ, 6) = 1
                        End If
                    ElseIf strData = "DOT" Or strData = "DASHED1" Then
                        If JikuHyoji = 1 Then
                            DxfDataX(JJ, 6) = 2
                        ElseIf JikuHyoji = 2 Then
                            DxfDataY(JJ, 6) = 2
                        ElseIf JikuHyoji = 0 And Kaisu = 1 Then
                            DxfData1(JJ, 6) = 2
                        ElseIf JikuHyoji = 0 And Kaisu = 2 Then
                            DxfData2(JJ, 6) = 2
                        ElseIf JikuHyoji = 0 And Kaisu = 3 Then
                            DxfData3(JJ, 6) = 2
                        End If
                    ElseIf strData = "CENTER" Or strData = "CENTER1" Or _
                        strData = "CENTER2" Or strData = "DASHDOT" Then
                        If JikuHyoji = 1 Then
                            DxfDataX(JJ, 6) = 3
                        ElseIf JikuHyoji = 2 Then
                            DxfDataY(JJ, 6) = 3
                        ElseIf JikuHyoji = 0 And Kaisu = 1 Then
                            DxfData1(JJ, 6) = 3
                        ElseIf JikuHyoji = 0 And Kaisu = 2 Then
                            DxfData2(JJ, 6) = 3
                        ElseIf JikuHyoji = 0 And Kaisu = 3 Then
                            DxfData3(JJ, 6) = 3
                        End If
                    ElseIf strData = "DIVIDE" Or strData = "PHANTOM1" Or _
                        strData = "PHANTOM2" Then
                        If JikuHyoji = 1 Then
                            DxfDataX(JJ, 6) = 4
                        ElseIf JikuHyoji = 2 Then
                            DxfDataY(JJ, 6) = 4
                        ElseIf JikuHyoji = 0 And Kaisu = 1 Then
                            DxfData1(JJ, 6) = 4
                        ElseIf JikuHyoji = 0 And Kaisu = 2 Then
                            DxfData2(JJ, 6) = 4
                        ElseIf JikuHyoji = 0 And Kaisu = 3 Then
                            DxfData3(JJ, 6) = 4
                        End If
                    Else
                        If JikuHyoji = 1 Then
                            DxfDataX(JJ, 6) = 0
                        ElseIf JikuHyoji = 2 Then
                            DxfDataY(JJ, 6) = 0
                        ElseIf JikuHyoji = 0 And Kaisu = 1 Then
                            DxfData1(JJ, 6) = 0
                        ElseIf JikuHyoji = 0 And Kaisu = 2 Then
                            DxfData2(JJ, 6) = 0
                        ElseIf JikuHyoji = 0 And Kaisu = 3 Then
                            DxfData3(JJ, 6) = 0
                        End If
                    End If
                    DXFLAYER = False
                ElseIf strData = " 62" Then        '  62：色を取り込む
                    DXFCOLOR = True
                ElseIf DXFCOLOR = True Then
                    If Val(strData) = 5 Then
                        If JikuHyoji = 1 Then
                            DxfDataX(JJ, 5) = 1
                        ElseIf JikuHyoji = 2 Then
                            DxfDataY(JJ, 5) = 1
                        End If
                    ElseIf Val(strData) = 3 Then         ' 緑は黄色にする
                        If JikuHyoji = 1 Then
                            DxfDataX(JJ, 5) = 2
                        ElseIf JikuHyoji = 2 Then
                            DxfDataY(JJ, 5) = 2
                        End If
                    ElseIf Val(strData) = 4 Then
                        If JikuHyoji = 1 Then
                            DxfDataX(JJ, 5) = 3
                        ElseIf JikuHyoji = 2 Then
                            DxfDataY(JJ, 5) = 3
                        End If
                    ElseIf Val(strData) = 1 Then
                        If JikuHyoji = 1 Then
                            DxfDataX(JJ, 5) = 4
                        ElseIf JikuHyoji = 2 Then
                            DxfDataY(JJ, 5) = 4
                        End If
                    ElseIf Val(strData) = 6 Then
                        If JikuHyoji = 1 Then
                            DxfDataX(JJ, 5) = 5
                        ElseIf JikuHyoji = 2 Then
                            DxfDataY(JJ, 5) = 5
                        End If
                        '  181113追加
                    ElseIf Val(strData) = 2 Then
                        If JikuHyoji = 1 Then
                            DxfDataX(JJ, 5) = 6
                        ElseIf JikuHyoji = 2 Then
                            DxfDataY(JJ, 5) = 6
                        End If
                    Else
                        If JikuHyoji = 1 Then
                            DxfDataX(JJ, 5) = 2
                        ElseIf JikuHyoji = 2 Then
                            DxfDataY(JJ, 5) = 2
                        End If
                    End If
                    DXFCOLOR = False
                ElseIf strData = " 10" Then
                    X1 = True
                ElseIf X1 = True Then
                    If JikuHyoji = 1 Then
                        DxfDataX(JJ, 1) = Fix(Val(strData) * 10) / 10
                    ElseIf JikuHyoji = 2 Then
                        DxfDataY(JJ, 1) = Fix(Val(strData) * 10) / 10
                    ElseIf JikuHyoji = 0 And Kaisu = 1 Then
                        DxfData1(JJ, 1) = Fix(Val(strData) * 10) / 10
                    ElseIf JikuHyoji = 0 And Kaisu = 2 Then
                        DxfData2(JJ, 1) = Fix(Val(strData) * 10) / 10
                    ElseIf JikuHyoji = 0 And Kaisu = 3 Then
                        DxfData3(JJ, 1) = Fix(Val(strData) * 10) / 10
                    End If
                    X1 = False
                ElseIf strData = " 20" Then
                    Y1 = True
                ElseIf Y1 = True Then
                    If JikuHyoji = 1 Then
                        DxfDataX(JJ, 2) = Fix(Val(strData) * 10) / 10
                    ElseIf JikuHyoji = 2 Then
                        DxfDataY(JJ, 2) = Fix(Val(strData) * 10) / 10
                    ElseIf JikuHyoji = 0 And Kaisu = 1 Then
                        DxfData1(JJ, 2) = Fix(Val(strData) * 10) / 10
                    ElseIf JikuHyoji = 0 And Kaisu = 2 Then
                        DxfData2(JJ, 2) = Fix(Val(strData) * 10) / 10
                    ElseIf JikuHyoji = 0 And Kaisu = 3 Then
                        DxfData3(JJ, 2) = Fix(Val(strData) * 10) / 10
                    End If
                    Y1 = False
                ElseIf strData = " 40" Then
                    ' Code 40 arms R. For a circle, its value goes to column 3, the same column a
                    ' line uses for its second X.
                    R = True
                ElseIf R = True Then
                    If JikuHyoji = 1 Then
                        DxfDataX(JJ, 3) = Fix(Val(strData) * 10) / 10
                    ElseIf JikuHyoji = 2 Then
                        DxfDataY(JJ, 3) = Fix(Val(strData) * 10) / 10
                    ElseIf JikuHyoji = 0 And Kaisu = 1 Then
                        DxfData1(JJ, 3) = Fix(Val(strData) * 10) / 10
                    ElseIf JikuHyoji = 0 And Kaisu = 2 Then
                        DxfData2(JJ, 3) = Fix(Val(strData) * 10) / 10
                    ElseIf JikuHyoji = 0 And Kaisu = 3 Then
                        DxfData3(JJ, 3) = Fix(Val(strData) * 10) / 10
                    End If
                    R = False
                    ' A CIRCLE closes after its code 40 value. Fields written after the radius are
                    ' not stored, and a circle file that lacks code 40 keeps the entity open until
                    ' one appears.
                    CIRCLE = False
                End If
            ElseIf TEXT = True Then
                ' Texts have no line-style branch, so a code 6 inside a text is ignored, and
                ' column 6 is kept for the string instead.
                If strData = " 62" Then   '71108
                    DXFCOLOR = True
                ElseIf DXFCOLOR = True Then
                    If Val(strData) = 5 Then
                        If JikuHyoji = 1 Then
                            DxfDataX(JJ, 5) = 1
                        ElseIf JikuHyoji = 2 Then
                            DxfDataY(JJ, 5) = 1
                        End If
                    ElseIf Val(strData) = 3 Then         ' 緑は黄色にする
                        If JikuHyoji = 1 Then
                            DxfDataX(JJ, 5) = 2
                        ElseIf JikuHyoji = 2 Then
                            DxfDataY(JJ, 5) = 2
                        End If
                    ElseIf Val(strData) = 4 Then
                        If JikuHyoji = 1 Then
                            DxfDataX(JJ, 5) = 3
                        ElseIf JikuHyoji = 2 Then
                            DxfDataY(JJ, 5) = 3
                        End If
                    ElseIf Val(strData) = 1 Then
                        If JikuHyoji = 1 Then
                            DxfDataX(JJ, 5) = 4
                        ElseIf JikuHyoji = 2 Then
                            DxfDataY(JJ, 5) = 4
                        End If
                    ElseIf Val(strData) = 6 Then
                        If JikuHyoji = 1 Then
                            DxfDataX(JJ, 5) = 5
                        ElseIf JikuHyoji = 2 Then
                            DxfDataY(JJ, 5) = 5
                        End If
                        '  181113追加
                    ElseIf Val(strData) = 2 Then
                        If JikuHyoji = 1 Then
                            DxfDataX(JJ, 5) = 6
                        ElseIf JikuHyoji = 2 Then
                            DxfDataY(JJ, 5) = 6
                        End If
                    Else
                        If JikuHyoji = 1 Then
                            DxfDataX(JJ, 5) = 2
                        ElseIf JikuHyoji = 2 Then
                            DxfDataY(JJ, 5) = 2
                        End If
                    End If
                    DXFCOLOR = False    '71108
                ElseIf strData = " 10" Then
                    X1 = True
                ElseIf X1 = True Then
                    If JikuHyoji = 1 Then
                        DxfDataX(JJ, 1) = Fix(Val(strData) * 10) / 10
                    ElseIf JikuHyoji = 2 Then
                        DxfDataY(JJ, 1) = Fix(Val(strData) * 10) / 10
                    ElseIf JikuHyoji = 0 And Kaisu = 1 Then
                        DxfData1(JJ, 1) = Fix(Val(strData) * 10) / 10
                    ElseIf JikuHyoji = 0 And Kaisu = 2 Then
                        DxfData2(JJ, 1) = Fix(Val(strData) * 10) / 10
                    ElseIf JikuHyoji = 0 And Kaisu = 3 Then
                        DxfData3(JJ, 1) = Fix(Val(strData) * 10) / 10
                    End If
                    X1 = False
                ElseIf strData = " 20" Then
                    Y1 = True
                ElseIf Y1 = True Then
                    If JikuHyoji = 1 Then
                        DxfDataX(JJ, 2) = Fix(Val(strData) * 10) / 10
                    ElseIf JikuHyoji = 2 Then
                        DxfDataY(JJ, 2) = Fix(Val(strData) * 10) / 10
                    ElseIf JikuHyoji = 0 And Kaisu = 1 Then
                        DxfData1(JJ, 2) = Fix(Val(strData) * 10) / 10
                    ElseIf JikuHyoji = 0 And Kaisu = 2 Then
                        DxfData2(JJ, 2) = Fix(Val(strData) * 10) / 10
                    ElseIf JikuHyoji = 0 And Kaisu = 3 Then
                        DxfData3(JJ, 2) = Fix(Val(strData) * 10) / 10
                    End If
                    Y1 = False
                ElseIf strData = " 40" Then
                    R = True
                ElseIf R Then
                    ' The code 40 value of a text also goes to column 3, through the same R flag
                    ' that circles use.
                    If JikuHyoji = 1 Then
                        DxfDataX(JJ, 3) = Fix(Val(strData) * 10) / 10
                    ElseIf JikuHyoji = 2 Then
                        DxfDataY(JJ, 3) = Fix(Val(strData) * 10) / 10
                    ElseIf JikuHyoji = 0 And Kaisu = 1 Then
                        DxfData1(JJ, 3) = Fix(Val(strData) * 10) / 10
                    ElseIf JikuHyoji = 0 And Kaisu = 2 Then
                        DxfData2(JJ, 3) = Fix(Val(strData) * 10) / 10
                    ElseIf JikuHyoji = 0 And Kaisu = 3 Then
                        DxfData3(JJ, 3) = Fix(Val(strData) * 10) / 10
                    End If
                    R = False
                ElseIf strData = "  1" Then
                    ' Code 1 arms DXFMOJI, and the next line is the text itself.
                    DXFMOJI = True
                ElseIf DXFMOJI = True Then
                    If JikuHyoji = 1 Then
                        ' When the line holds both braces, the text is taken after the first
                        ' semicolon and its last character is dropped. For example, "{\H2;ABC}"
                        ' gives "ABC}" and then "ABC". With no semicolon, Mid starts at position
                        ' 1, so "{ABC}" becomes "{ABC".
                        If InStr(strData, "{") > 0 And InStr(strData, "}") > 0 Then
                            Dim ss As String
                            ss = Mid(strData, InStr(strData, ";") + 1)
                            DxfDataX(JJ, 6) = Strings.Left(ss, Len(ss) - 1)
                        Else
                            ' Without braces, the whole line is stored unchanged, including any
                            ' leading or trailing spaces. Those spaces count toward the length
                            ' filter below.
                            DxfDataX(JJ, 6) = strData
                        End If
                    ElseIf JikuHyoji = 2 Then
                        If InStr(strData, "{") > 0 And InStr(strData, "}") > 0 Then
                            Dim ss As String
                            ss = Mid(strData, InStr(strData, ";") + 1)
                            DxfDataY(JJ, 6) = Strings.Left(ss, Len(ss) - 1)
                        Else
                            DxfDataY(JJ, 6) = strData
                        End If
                    ElseIf JikuHyoji = 0 And Kaisu = 1 Then
                        If InStr(strData, "{") > 0 And InStr(strData, "}") > 0 Then
                            Dim ss As String
                            ss = Mid(strData, InStr(strData, ";") + 1)
                            DxfData1(JJ, 6) = Strings.Left(ss, Len(ss) - 1)
                        Else
                            DxfData1(JJ, 6) = strData
                        End If
                    ElseIf JikuHyoji = 0 And Kaisu = 2 Then
                        If InStr(strData, "{") > 0 And InStr(strData, "}") > 0 Then
                            Dim ss As String
                            ss = Mid(strData, InStr(strData, ";") + 1)
                            DxfData2(JJ, 6) = Strings.Left(ss, Len(ss) - 1)
                        Else
                            DxfData2(JJ, 6) = strData
                        End If
                    ElseIf JikuHyoji = 0 And Kaisu = 3 Then
                        If InStr(strData, "{") > 0 And InStr(strData, "}") > 0 Then
                            Dim ss As String
                            ss = Mid(strData, InStr(strData, ";") + 1)
                            DxfData3(JJ, 6) = Strings.Left(ss, Len(ss) - 1)
                        Else
                            DxfData3(JJ, 6) = strData
                        End If
                    End If
                    DXFMOJI = False
                    ' A TEXT closes after its string. Any code 10, 20 or 40 that the file writes
                    ' after code 1 is not stored for that row.
                    TEXT = False
                End If
            End If
' This label is the end of each pass through the loop. The GoTo above lands here, so skipped lines
' still advance to the next LineInput.
CONTINEX:
        Loop
        ' The file is closed here after the end of the file or the 1000-row stop; the error path
        ' closes it itself.
        FileClose(fileNO)
        ' The count for the active table is set only here, after reading ends. The filter below
        ' replaces it with the number of rows kept.
        If JikuHyoji = 1 Then
            DxfDataXcount = JJ
            ' 原点を補正する
            For ii = 1 To JJ
                ' The first row seeds all four extents, and each later row can only widen them.
                ' With no rows the loop does not run, and the extents stay 0.
                If ii = 1 Then
                    ' For a line, both end points are used, with each pair sorted so that the
                    ' larger value goes to the maximum and the smaller to the minimum.
                    If DxfDataX(ii, 0) = 1 Then
                        If DxfDataX(ii, 2) < DxfDataX(ii, 4) Then
                            x = DxfDataX(ii, 4)
                            y = DxfDataX(ii, 2)
                        Else
                            x = DxfDataX(ii, 2)
                            y = DxfDataX(ii, 4)
                        End If
                        If DxfDataX(ii, 1) < DxfDataX(ii, 3) Then
                            XX1 = DxfDataX(ii, 3)
                            YY1 = DxfDataX(ii, 1)
                        Else
                            XX1 = DxfDataX(ii, 1)
                            YY1 = DxfDataX(ii, 3)
                        End If
                    Else
                        ' For circles and texts, only the point in columns 1 and 2 counts. A
                        ' circle therefore sets the extent by its centre, and its radius can reach
                        ' past the extent.
                        x = DxfDataX(ii, 2)
                        y = DxfDataX(ii, 2)
                        XX1 = DxfDataX(ii, 1)
                        YY1 = DxfDataX(ii, 1)
                    End If
                Else
                    ' Later rows compare each end point against the running maximum and minimum in
                    ' the same way.
                    If DxfDataX(ii, 0) = 1 Then
                        If DxfDataX(ii, 2) < DxfDataX(ii, 4) Then
                            If x < DxfDataX(ii, 4) Then
                                x = DxfDataX(ii, 4)
                            End If
                            If y > DxfDataX(ii, 2) Then
                                y = DxfDataX(ii, 2)
                            End If
                        Else
                            If x < DxfDataX(ii, 2) Then
                                x = DxfDataX(ii, 2)
                            End If
                            If y > DxfDataX(ii, 4) Then
                                y = DxfDataX(ii, 4)
                            End If
                        End If
                        If DxfDataX(ii, 1) < DxfDataX(ii, 3) Then
                            If XX1 < DxfDataX(ii, 3) Then
                                XX1 = DxfDataX(ii, 3)
                            End If
                            If YY1 > DxfDataX(ii, 1) Then
                                YY1 = DxfDataX(ii, 1)
                            End If
                        Else
                            If XX1 < DxfDataX(ii, 1) Then
                                XX1 = DxfDataX(ii, 1)
                            End If
                            If YY1 > DxfDataX(ii, 3) Then
                                YY1 = DxfDataX(ii, 3)
                            End If
                        End If
                    Else
                        If x < DxfDataX(ii, 2) Then
                            x = DxfDataX(ii, 2)
                        End If
                        If y > DxfDataX(ii, 2) Then
                            y = DxfDataX(ii, 2)
                        End If
                        If XX1 < DxfDataX(ii, 1) Then
                            XX1 = DxfDataX(ii, 1)
                        End If
                        If YY1 > DxfDataX(ii, 1) Then
                            YY1 = DxfDataX(ii, 1)
                        End If
                    End If
                End If
            Next ii

            ' WW is the middle of the X range. For example, XX1 = 100 and YY1 = 20 give 120 × 10 /
            ' 2 = 600, and WW = 60, so the widths become −40 and 40. An odd sum such as 121 gives
            ' 60.5, which, when stored in the Integer, rounds to the even 60.
            WW = Fix((XX1 + YY1) * 10 / 2) / 10
            DxfWidthX(0) = YY1 - WW
            DxfWidthX(1) = XX1 - WW
            ' The X-table height runs from 0 to the Y span, because the minimum Y is the value
            ' subtracted below. For example, Y from 5 to 45 gives a height of 40, and every Y
            ' value drops by 5.
            DxfHeightX(0) = 0
            DxfHeightX(1) = x - y
            For ii = 1 To JJ
                ' A line shifts both end points. Other kinds shift only columns 1 and 2, because
                ' their column 3 holds a radius or height, which must not move with the origin.
                If DxfDataX(ii, 0) = 1 Then
                    DxfDataX(ii, 2) = DxfDataX(ii, 2) - y
                    DxfDataX(ii, 4) = DxfDataX(ii, 4) - y
                    DxfDataX(ii, 1) = DxfDataX(ii, 1) - WW
                    DxfDataX(ii, 3) = DxfDataX(ii, 3) - WW
                Else
                    DxfDataX(ii, 2) = DxfDataX(ii, 2) - y
                    DxfDataX(ii, 1) = DxfDataX(ii, 1) - WW
                End If
            Next ii
        ElseIf JikuHyoji = 2 Then
            ' The Y table goes through the same extent, centring and shift steps as the X table.
            ' Its results are written into DxfWidthY and DxfHeightY.
            DxfDataYcount = JJ
            ' 原点を補正する
            For ii = 1 To JJ
                If ii = 1 Then
                    If DxfDataY(ii, 0) = 1 Then
                        If DxfDataY(ii, 2) < DxfDataY(ii, 4) Then
                            x = DxfDataY(ii, 4)
                            y = DxfDataY(ii, 2)
                        Else
                            x = DxfDataY(ii, 2)
                            y = DxfDataY(ii, 4)
                        End If
                        If DxfDataY(ii, 1) < DxfDataY(ii, 3) Then
                            XX1 = DxfDataY(ii, 3)
                            YY1 = DxfDataY(ii, 1)
                        Else
                            XX1 = DxfDataY(ii, 1)
                            YY1 = DxfDataY(ii, 3)
                        End If
                    Else
                        x = DxfDataY(ii, 2)
                        y = DxfDataY(ii, 2)
                        XX1 = DxfDataY(ii, 1)
                        YY1 = DxfDataY(ii, 1)
                    End If
                Else
                    If DxfDataY(ii, 0) = 1 Then
                        If DxfDataY(ii, 2) < DxfDataY(ii, 4) Then
                            If x < DxfDataY(ii, 4) Then
                                x = DxfDataY(ii, 4)
                            End If
                            If y > DxfDataY(ii, 2) Then
                                y = DxfDataY(ii, 2)
                            End If
                        Else
                            If x < DxfDataY(ii, 2) Then
                                x = DxfDataY(ii, 2)
                            End If
                            If y > DxfDataY(ii, 4) Then
                                y = DxfDataY(ii, 4)
                            End If
                        End If
                        If DxfDataY(ii, 1) < DxfDataY(ii, 3) Then
                            If XX1 < DxfDataY(ii, 3) Then
                                XX1 = DxfDataY(ii, 3)
                            End If
                            If YY1 > DxfDataY(ii, 1) Then
                                YY1 = DxfDataY(ii, 1)
                            End If
                        Else
                            If XX1 < DxfDataY(ii, 1) Then
                                XX1 = DxfDataY(ii, 1)
                            End If
                            If YY1 > DxfDataY(ii, 3) Then
                                YY1 = DxfDataY(ii, 3)
                            End If
                        End If
                    Else
                        If x < DxfDataY(ii, 2) Then
                            x = DxfDataY(ii, 2)
                        End If
                        If y > DxfDataY(ii, 2) Then
                            y = DxfDataY(ii, 2)
                        End If
                        If XX1 < DxfDataY(ii, 1) Then
                            XX1 = DxfDataY(ii, 1)
                        End If
                        If YY1 > DxfDataY(ii, 1) Then
                            YY1 = DxfDataY(ii, 1)
                        End If
                    End If
                End If
            Next ii

            WW = Fix((XX1 + YY1) * 10 / 2) / 10
            DxfWidthY(0) = YY1 - WW
            DxfWidthY(1) = XX1 - WW
            DxfHeightY(0) = 0
            DxfHeightY(1) = x - y
            For ii = 1 To JJ
                If DxfDataY(ii, 0) = 1 Then
                    DxfDataY(ii, 2) = DxfDataY(ii, 2) - y
                    DxfDataY(ii, 4) = DxfDataY(ii, 4) - y
                    DxfDataY(ii, 1) = DxfDataY(ii, 1) - WW
                    DxfDataY(ii, 3) = DxfDataY(ii, 3) - WW
                Else
                    DxfDataY(ii, 2) = DxfDataY(ii, 2) - y
                    DxfDataY(ii, 1) = DxfDataY(ii, 1) - WW
                End If
            Next ii
        ElseIf JikuHyoji = 0 And Kaisu = 1 Then
            ' The DxfData1 to DxfData3 branches find the extent in the same way. Their origin,
            ' however, comes from DXF_GentenIchi instead of always being centred in X and at the
            ' bottom in Y.
            DxfData1count = JJ
            ' 原点を補正する
            For ii = 1 To JJ
                If ii = 1 Then
                    If DxfData1(ii, 0) = 1 Then
                        If DxfData1(ii, 2) < DxfData1(ii, 4) Then
                            x = DxfData1(ii, 4)
                            y = DxfData1(ii, 2)
                        Else
                            x = DxfData1(ii, 2)
                            y = DxfData1(ii, 4)
                        End If
                        If DxfData1(ii, 1) < DxfData1(ii, 3) Then
                            XX1 = DxfData1(ii, 3)
                            YY1 = DxfData1(ii, 1)
                        Else
                            XX1 = DxfData1(ii, 1)
                            YY1 = DxfData1(ii, 3)
                        End If
                    Else
                        x = DxfData1(ii, 2)
                        y = DxfData1(ii, 2)
                        XX1 = DxfData1(ii, 1)
                        YY1 = DxfData1(ii, 1)
                    End If
                Else
                    If DxfData1(ii, 0) = 1 Then
                        If DxfData1(ii, 2) < DxfData1(ii, 4) Then
                            If x < DxfData1(ii, 4) Then
                                x = DxfData1(ii, 4)
                            End If
                            If y > DxfData1(ii, 2) Then
                                y = DxfData1(ii, 2)
                            End If
                        Else
                            If x < DxfData1(ii, 2) Then
                                x = DxfData1(ii, 2)
                            End If
                            If y > DxfData1(ii, 4) Then
                                y = DxfData1(ii, 4)
                            End If
                        End If
                        If DxfData1(ii, 1) < DxfData1(ii, 3) Then
                            If XX1 < DxfData1(ii, 3) Then
                                XX1 = DxfData1(ii, 3)
                            End If
                            If YY1 > DxfData1(ii, 1) Then
                                YY1 = DxfData1(ii, 1)
                            End If
                        Else
                            If XX1 < DxfData1(ii, 1) Then
                                XX1 = DxfData1(ii, 1)
                            End If
                            If YY1 > DxfData1(ii, 3) Then
                                YY1 = DxfData1(ii, 3)
                            End If
                        End If
                    Else
                        If x < DxfData1(ii, 2) Then
                            x = DxfData1(ii, 2)
                        End If
                        If y > DxfData1(ii, 2) Then
                            y = DxfData1(ii, 2)
                        End If
                        If XX1 < DxfData1(ii, 1) Then
                            XX1 = DxfData1(ii, 1)
                        End If
                        If YY1 > DxfData1(ii, 1) Then
                            YY1 = DxfData1(ii, 1)
                        End If
                    End If
                End If
            Next ii

            '-----------------------------------------------------------------------------------
            If DXF_GentenIchi = 0 Then
                ' DXF_GentenIchi selects the origin: 0 gives minimum X and maximum Y; 1 gives
                ' maximum X and maximum Y; 2 gives minimum X and minimum Y; 3 gives maximum X and
                ' minimum Y; 4 gives the middle of both. Any other value leaves WW and HH at 0.
                WW = Fix(YY1 * 10) / 10
                HH = Fix(x * 10) / 10
            ElseIf DXF_GentenIchi = 1 Then
                WW = Fix(XX1 * 10) / 10
                HH = Fix(x * 10) / 10
            ElseIf DXF_GentenIchi = 2 Then
                WW = Fix(YY1 * 10) / 10
                HH = Fix(y * 10) / 10
            ElseIf DXF_GentenIchi = 3 Then
                WW = Fix(XX1 * 10) / 10
                HH = Fix(y * 10) / 10
            ElseIf DXF_GentenIchi = 4 Then
                ' The centre option uses the same halving as the X table, now applied to both
                ' axes. For example, Y from −20 to 30 gives HH = 5.
                WW = Fix((XX1 + YY1) * 10 / 2) / 10
                HH = Fix((x + y) * 10 / 2) / 10
            End If

            ' These branches store their extent in DxfWidthY and DxfHeightY, the arrays the
            ' JikuHyoji = 2 branch also fills. For example, X from 10 to 110 and Y from −20 to 30
            ' with option 0 give widths 0 and 100 and heights −50 and 0.
            DxfWidthY(0) = YY1 - WW
            DxfWidthY(1) = XX1 - WW
            DxfHeightY(0) = y - HH
            DxfHeightY(1) = x - HH
            ' The shift runs after the extent is taken over every kind. Long texts therefore
            ' help fix the origin even though the filter below drops them.
            For ii = 1 To JJ
                ' The shift is the same as in the X and Y tables, except that Y uses HH instead of
                ' the minimum Y.
                If DxfData1(ii, 0) = 1 Then
                    DxfData1(ii, 2) = DxfData1(ii, 2) - HH
                    DxfData1(ii, 4) = DxfData1(ii, 4) - HH
                    DxfData1(ii, 1) = DxfData1(ii, 1) - WW
                    DxfData1(ii, 3) = DxfData1(ii, 3) - WW
                Else
                    DxfData1(ii, 2) = DxfData1(ii, 2) - HH
                    DxfData1(ii, 1) = DxfData1(ii, 1) - WW
                End If
            Next ii

        ElseIf JikuHyoji = 0 And Kaisu = 2 Then
            ' This branch repeats the DxfData1 steps for DxfData2, and it also writes its extent
            ' to DxfWidthY and DxfHeightY.
            DxfData2count = JJ
            ' 原点を補正する
            For ii = 1 To JJ
                If ii = 1 Then
                    If DxfData2(ii, 0) = 1 Then
                        If DxfData2(ii, 2) < DxfData2(ii, 4) Then
                            x = DxfData2(ii, 4)
                            y = DxfData2(ii, 2)
                        Else
                            x = DxfData2(ii, 2)
                            y = DxfData2(ii, 4)
                        End If
                        If DxfData2(ii, 1) < DxfData2(ii, 3) Then
                            XX1 = DxfData2(ii, 3)
                            YY1 = DxfData2(ii, 1)
                        Else
                            XX1 = DxfData2(ii, 1)
                            YY1 = DxfData2(ii, 3)
                        End If
                    Else
                        x = DxfData2(ii, 2)
                        y = DxfData2(ii, 2)
                        XX1 = DxfData2(ii, 1)
                        YY1 = DxfData2(ii, 1)
                    End If
                Else
                    If DxfData2(ii, 0) = 1 Then
                        If DxfData2(ii, 2) < DxfData2(ii, 4) Then
                            If x < DxfData2(ii, 4) Then
                                x = DxfData2(ii, 4)
                            End If
                            If y > DxfData2(ii, 2) Then
                                y = DxfData2(ii, 2)
                            End If
                        Else
                            If x < DxfData2(ii, 2) Then
                                x = DxfData2(ii, 2)
                            End If
                            If y > DxfData2(ii, 4) Then
                                y = DxfData2(ii, 4)
                            End If
                        End If
                        If DxfData2(ii, 1) < DxfData2(ii, 3) Then
                            If XX1 < DxfData2(ii, 3) Then
                                XX1 = DxfData2(ii, 3)
                            End If
                            If YY1 > DxfData2(ii, 1) Then
                                YY1 = DxfData2(ii, 1)
                            End If
                        Else
                            If XX1 < DxfData2(ii, 1) Then
                                XX1 = DxfData2(ii, 1)
                            End If
                            If YY1 > DxfData2(ii, 3) Then
                                YY1 = DxfData2(ii, 3)
                            End If
                        End If
                    Else
                        If x < DxfData2(ii, 2) Then
                            x = DxfData2(ii, 2)
                        End If
                        If y > DxfData2(ii, 2) Then
                            y = DxfData2(ii, 2)
                        End If
                        If XX1 < DxfData2(ii, 1) Then
                            XX1 = DxfData2(ii, 1)
                        End If
                        If YY1 > DxfData2(ii, 1) Then
                            YY1 = DxfData2(ii, 1)
                        End If
                    End If
                End If
            Next ii

            '-----------------------------------------------------------------------------------
            If DXF_GentenIchi = 0 Then
                WW = Fix(YY1 * 10) / 10
                HH = Fix(x * 10) / 10
            ElseIf DXF_GentenIchi = 1 Then
                WW = Fix(XX1 * 10) / 10
                HH = Fix(x * 10) / 10
            ElseIf DXF_GentenIchi = 2 Then
                WW = Fix(YY1 * 10) / 10
                HH = Fix(y * 10) / 10
            ElseIf DXF_GentenIchi = 3 Then
                WW = Fix(XX1 * 10) / 10
                HH = Fix(y * 10) / 10
            ElseIf DXF_GentenIchi = 4 Then
                WW = Fix((XX1 + YY1) * 10 / 2) / 10
                HH = Fix((x + y) * 10 / 2) / 10
            End If

            DxfWidthY(0) = YY1 - WW
            DxfWidthY(1) = XX1 - WW
            DxfHeightY(0) = y - HH
            DxfHeightY(1) = x - HH
            For ii = 1 To JJ
                If DxfData2(ii, 0) = 1 Then
                    DxfData2(ii, 2) = DxfData2(ii, 2) - HH
                    DxfData2(ii, 4) = DxfData2(ii, 4) - HH
                    DxfData2(ii, 1) = DxfData2(ii, 1) - WW
                    DxfData2(ii, 3) = DxfData2(ii, 3) - WW
                Else
                    DxfData2(ii, 2) = DxfData2(ii, 2) - HH
                    DxfData2(ii, 1) = DxfData2(ii, 1) - WW
                End If
            Next ii
        ElseIf JikuHyoji = 0 And Kaisu = 3 Then
            ' This branch repeats the same steps for DxfData3, with the same destination arrays
            ' for its extent.
            DxfData3count = JJ
            ' 原点を補正する
            For ii = 1 To JJ
                If ii = 1 Then
                    If DxfData3(ii, 0) = 1 Then
                        If DxfData3(ii, 2) < DxfData3(ii, 4) Then
                            x = DxfData3(ii, 4)
                            y = DxfData3(ii, 2)
                        Else
                            x = DxfData3(ii, 2)
                            y = DxfData3(ii, 4)
                        End If
                        If DxfData3(ii, 1) < DxfData3(ii, 3) Then
                            XX1 = DxfData3(ii, 3)
                            YY1 = DxfData3(ii, 1)
                        Else
                            XX1 = DxfData3(ii, 1)
                            YY1 = DxfData3(ii, 3)
                        End If
                    Else
                        x = DxfData3(ii, 2)
                        y = DxfData3(ii, 2)
                        XX1 = DxfData3(ii, 1)
                        YY1 = DxfData3(ii, 1)
                    End If
                Else
                    If DxfData3(ii, 0) = 1 Then
                        If DxfData3(ii, 2) < DxfData3(ii, 4) Then
                            If x < DxfData3(ii, 4) Then
                                x = DxfData3(ii, 4)
                            End If
                            If y > DxfData3(ii, 2) Then
                                y = DxfData3(ii, 2)
                            End If
                        Else
                            If x < DxfData3(ii, 2) Then
                                x = DxfData3(ii, 2)
                            End If
                            If y > DxfData3(ii, 4) Then
                                y = DxfData3(ii, 4)
                            End If
                        End If
                        If DxfData3(ii, 1) < DxfData3(ii, 3) Then
                            If XX1 < DxfData3(ii, 3) Then
                                XX1 = DxfData3(ii, 3)
                            End If
                            If YY1 > DxfData3(ii, 1) Then
                                YY1 = DxfData3(ii, 1)
                            End If
                        Else
                            If XX1 < DxfData3(ii, 1) Then
                                XX1 = DxfData3(ii, 1)
                            End If
                            If YY1 > DxfData3(ii, 3) Then
                                YY1 = DxfData3(ii, 3)
                            End If
                        End If
                    Else
                        If x < DxfData3(ii, 2) Then
                            x = DxfData3(ii, 2)
                        End If
                        If y > DxfData3(ii, 2) Then
                            y = DxfData3(ii, 2)
                        End If
                        If XX1 < DxfData3(ii, 1) Then
                            XX1 = DxfData3(ii, 1)
                        End If
                        If YY1 > DxfData3(ii, 1) Then
                            YY1 = DxfData3(ii, 1)
                        End If
                    End If
                End If
            Next ii

            '-----------------------------------------------------------------------------------
            If DXF_GentenIchi = 0 Then
                WW = Fix(YY1 * 10) / 10
                HH = Fix(x * 10) / 10
            ElseIf DXF_GentenIchi = 1 Then
                WW = Fix(XX1 * 10) / 10
                HH = Fix(x * 10) / 10
            ElseIf DXF_GentenIchi = 2 Then
                WW = Fix(YY1 * 10) / 10
                HH = Fix(y * 10) / 10
            ElseIf DXF_GentenIchi = 3 Then
                WW = Fix(XX1 * 10) / 10
                HH = Fix(y * 10) / 10
            ElseIf DXF_GentenIchi = 4 Then
                WW = Fix((XX1 + YY1) * 10 / 2) / 10
                HH = Fix((x + y) * 10 / 2) / 10
            End If

            DxfWidthY(0) = YY1 - WW
            DxfWidthY(1) = XX1 - WW
            DxfHeightY(0) = y - HH
            DxfHeightY(1) = x - HH
            For ii = 1 To JJ
                If DxfData3(ii, 0) = 1 Then
                    DxfData3(ii, 2) = DxfData3(ii, 2) - HH
                    DxfData3(ii, 4) = DxfData3(ii, 4) - HH
                    DxfData3(ii, 1) = DxfData3(ii, 1) - WW
                    DxfData3(ii, 3) = DxfData3(ii, 3) - WW
                Else
                    DxfData3(ii, 2) = DxfData3(ii, 2) - HH
                    DxfData3(ii, 1) = DxfData3(ii, 1) - WW
                End If
            Next ii
        End If

        ' The work table is cleared on every call, so rows copied back below never carry values
        ' left from an earlier load. jjx and jjy are the same variables as JJX and JJY, because
        ' names are not case-sensitive.
        For jjx = 0 To 1000
            For jjy = 0 To 9
                DxfDataWork(jjx, jjy) = 0
            Next jjy
        Next jjx
        ' From here on, JJ counts the rows kept, and each kept row is copied to work row JJ.
        JJ = 0

        ' Text rows (kind 3) whose string in column 6 has DxfMojiSu characters or more are not
        ' read (環境設定: 文字以上は読み込まない); lines, circles and shorter texts are kept. Kept
        ' rows are packed from row 1 in file order, and the count becomes the number kept. Rows
        ' beyond the new count are not cleared and still hold earlier data, so readers must stop
        ' at the count.
        If JikuHyoji = 1 Then    'X軸側
            ' An empty table skips both copy loops, so its count stays 0 and the table rows are
            ' left alone.
            If DxfDataXcount = 0 Then GoTo OWARI
            For BG = 1 To DxfDataXcount
                ' The row is kept if it is not a text, or if its string is shorter than DxfMojiSu.
                ' For example, with DxfMojiSu = 10, a 9-character text is kept, and a 10-character
                ' one is dropped.
                If DxfDataX(BG, 0) <> 3 Or _
                    Len(DxfDataX(BG, 6)) < DxfMojiSu Then
                    JJ = JJ + 1
                    ' All ten columns are copied, including columns 7 to 9, which the read never
                    ' writes, so a kept row keeps whatever those columns held.
                    For BF = 0 To 9
                        DxfDataWork(JJ, BF) = DxfDataX(BG, BF)
                    Next BF
                End If
            Next BG
            DxfDataXcount = JJ
            ' Copying back covers only the new count. Rows past it are not overwritten from the
            ' cleared work rows.
            For BG = 1 To DxfDataXcount
                For BF = 0 To 9
                    DxfDataX(BG, BF) = DxfDataWork(BG, BF)
                Next BF
            Next BG
        ElseIf JikuHyoji = 2 Then    'Y軸側
            If DxfDataYcount = 0 Then GoTo OWARI
            For BG = 1 To DxfDataYcount
                If DxfDataY(BG, 0) <> 3 Or _
                    Len(DxfDataY(BG, 6)) < DxfMojiSu Then
                    JJ = JJ + 1
                    For BF = 0 To 9
                        DxfDataWork(JJ, BF) = DxfDataY(BG, BF)
                    Next BF
                End If
            Next BG
            DxfDataYcount = JJ
            For BG = 1 To DxfDataYcount
                For BF = 0 To 9
                    DxfDataY(BG, BF) = DxfDataWork(BG, BF)
                Next BF
            Next BG
        ElseIf JikuHyoji = 0 And Kaisu = 1 Then    '第一版側
            If DxfData1count = 0 Then GoTo OWARI
            For BG = 1 To DxfData1count
                If DxfData1(BG, 0) <> 3 Or _
                    Len(DxfData1(BG, 6)) < DxfMojiSu Then
                    JJ = JJ + 1
                    For BF = 0 To 9
                        DxfDataWork(JJ, BF) = DxfData1(BG, BF)
                    Next BF
                End If
            Next BG
            DxfData1count = JJ
            For BG = 1 To DxfData1count
                For BF = 0 To 9
                    DxfData1(BG, BF) = DxfDataWork(BG, BF)
                Next BF
            Next BG
        ElseIf JikuHyoji = 0 And Kaisu = 2 Then    '第二版側
            If DxfData2count = 0 Then GoTo OWARI
            For BG = 1 To DxfData2count
                If DxfData2(BG, 0) <> 3 Or _
                    Len(DxfData2(BG, 6)) < DxfMojiSu Then
                    JJ = JJ + 1
                    For BF = 0 To 9
                        DxfDataWork(JJ, BF) = DxfData2(BG, BF)
                    Next BF
                End If
            Next BG
            DxfData2count = JJ
            For BG = 1 To DxfData2count
                For BF = 0 To 9
                    DxfData2(BG, BF) = DxfDataWork(BG, BF)
                Next BF
            Next BG
        ElseIf JikuHyoji = 0 And Kaisu = 3 Then    '第三版側
            If DxfData3count = 0 Then GoTo OWARI
            For BG = 1 To DxfData3count
                If DxfData3(BG, 0) <> 3 Or _
                    Len(DxfData3(BG, 6)) < DxfMojiSu Then
                    JJ = JJ + 1
                    For BF = 0 To 9
                        DxfDataWork(JJ, BF) = DxfData3(BG, BF)
                    Next BF
                End If
            Next BG
            DxfData3count = JJ
            For BG = 1 To DxfData3count
                For BF = 0 To 9
                    DxfData3(BG, BF) = DxfDataWork(BG, BF)
                Next BF
            Next BG
        End If
OWARI:
        ' Normal exit. The file is already closed at this point, so only the cursor is restored.
        Cursor.Current = Cursors.Default
        Exit Sub
SUB_EXIT:
        Cursor.Current = Cursors.Default
        ' Err.Description is shown after the fixed message so the user sees the runtime error's
        ' own text.
        MessageBox.Show("ファイルの読込中にエラーが発生しました。" & vbCrLf & vbCrLf & Err.Description, _
                        "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        ' Closing here is needed because an error inside the read loop leaves the file open.
        FileClose(fileNO)
    End Sub
End Class
