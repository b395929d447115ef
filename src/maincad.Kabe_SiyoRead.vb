' Enables or disables forty wall-choice radio buttons on the main form from the rows of KabeYoso,
' and gives each enabled button a three-line tooltip. Rows 0 through 19 drive RadioButton壁01
' through 壁20, one row per button, and rows 20 through 39 drive RadioButton特殊A through 特殊T. Column
' 6 of a row is the switch, and columns 0, 1 and 2 supply the tooltip text. The routine must run
' after KabeYoso has been filled, and it can run again after the table changes to bring the
' buttons back in line.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles the rows one block at a time with no loop, so the link from row index to button is
    ''' fixed by hand and each block names its button directly. Both branches set Enabled and the
    ''' tooltip, so each call overwrites whatever an earlier call left. No block depends on another,
    ''' so their order does not matter. Adding a row means adding both a button and a matching
    ''' block.
    ''' </summary>
    Private Sub Kabe_SiyoRead()

        ' Val reads the number at the start of the cell and gives 0 for text that does not begin
        ' with one. An empty cell or "abc" therefore disables the button, "2" or "0.5" enables it,
        ' and "0" or "-1" disables it. Val also skips spaces between digits, so " 1 0" counts as
        ' 10.
        If Val(KabeYoso(0, 6)) > 0 Then
            ' Only column 6 decides whether the user can pick this entry. The text columns never
            ' affect Enabled, so a row that has text but a zero in column 6 still stays off.
            RadioButton壁01.Enabled = True
            ' The tooltip joins columns 0, 1 and 2 under the labels 外壁 (outer wall), 軸組 (framing)
            ' and 内壁 (inner wall), one per line with vbNewLine. For example, cells "A", "B" and
            ' "C" give three lines ending in A, B and C. An empty cell still shows its label, with
            ' nothing after it.
            ToolTip2.SetToolTip(RadioButton壁01, "外壁：" & KabeYoso(0, 0) & vbNewLine & "軸組：" & KabeYoso(0, 1) & vbNewLine & "内壁：" & KabeYoso(0, 2))
        Else
            ' Both states are set explicitly rather than left at the designer default. A button
            ' enabled by an earlier call is turned off again once its row's column 6 drops to zero
            ' or below.
            RadioButton壁01.Enabled = False
            ' Clearing the tip stops a button that is disabled on this call from still showing
            ' text from an earlier call. An empty string leaves no tip to display.
            ToolTip2.SetToolTip(RadioButton壁01, "")
        End If
        ' Row 1 feeds RadioButton壁02. Throughout the 壁 blocks, the number in the button name is
        ' one more than the row index.
        If Val(KabeYoso(1, 6)) > 0 Then
            RadioButton壁02.Enabled = True
            ToolTip2.SetToolTip(RadioButton壁02, "外壁：" & KabeYoso(1, 0) & vbNewLine & "軸組：" & KabeYoso(1, 1) & vbNewLine & "内壁：" & KabeYoso(1, 2))
        Else
            RadioButton壁02.Enabled = False
            ToolTip2.SetToolTip(RadioButton壁02, "")
        End If
        If Val(KabeYoso(2, 6)) > 0 Then
            RadioButton壁03.Enabled = True
            ToolTip2.SetToolTip(RadioButton壁03, "外壁：" & KabeYoso(2, 0) & vbNewLine & "軸組：" & KabeYoso(2, 1) & vbNewLine & "内壁：" & KabeYoso(2, 2))
        Else
            RadioButton壁03.Enabled = False
            ToolTip2.SetToolTip(RadioButton壁03, "")
        End If
        If Val(KabeYoso(3, 6)) > 0 Then
            RadioButton壁04.Enabled = True
            ToolTip2.SetToolTip(RadioButton壁04, "外壁：" & KabeYoso(3, 0) & vbNewLine & "軸組：" & KabeYoso(3, 1) & vbNewLine & "内壁：" & KabeYoso(3, 2))
        Else
            RadioButton壁04.Enabled = False
            ToolTip2.SetToolTip(RadioButton壁04, "")
        End If
        If Val(KabeYoso(4, 6)) > 0 Then
            RadioButton壁05.Enabled = True
            ToolTip2.SetToolTip(RadioButton壁05, "外壁：" & KabeYoso(4, 0) & vbNewLine & "軸組：" & KabeYoso(4, 1) & vbNewLine & "内壁：" & KabeYoso(4, 2))
        Else
            RadioButton壁05.Enabled = False
            ToolTip2.SetToolTip(RadioButton壁05, "")
        End If
        If Val(KabeYoso(5, 6)) > 0 Then
            RadioButton壁06.Enabled = True
            ToolTip2.SetToolTip(RadioButton壁06, "外壁：" & KabeYoso(5, 0) & vbNewLine & "軸組：" & KabeYoso(5, 1) & vbNewLine & "内壁：" & KabeYoso(5, 2))
        Else
            RadioButton壁06.Enabled = False
            ToolTip2.SetToolTip(RadioButton壁06, "")
        End If
        If Val(KabeYoso(6, 6)) > 0 Then
            RadioButton壁07.Enabled = True
            ToolTip2.SetToolTip(RadioButton壁07, "外壁：" & KabeYoso(6, 0) & vbNewLine & "軸組：" & KabeYoso(6, 1) & vbNewLine & "内壁：" & KabeYoso(6, 2))
        Else
            RadioButton壁07.Enabled = False
            ToolTip2.SetToolTip(RadioButton壁07, "")
        End If
        If Val(KabeYoso(7, 6)) > 0 Then
            RadioButton壁08.Enabled = True
            ToolTip2.SetToolTip(RadioButton壁08, "外壁：" & KabeYoso(7, 0) & vbNewLine & "軸組：" & KabeYoso(7, 1) & vbNewLine & "内壁：" & KabeYoso(7, 2))
        Else
            RadioButton壁08.Enabled = False
            ToolTip2.SetToolTip(RadioButton壁08, "")
        End If
        ' Example: if row 8 holds "5" in column 6 and "X", "Y", "Z" in columns 0 to 2,
        ' RadioButton壁09 turns on. Its tip reads 外壁：X, 軸組：Y and 内壁：Z on separate lines.
        If Val(KabeYoso(8, 6)) > 0 Then
            RadioButton壁09.Enabled = True
            ToolTip2.SetToolTip(RadioButton壁09, "外壁：" & KabeYoso(8, 0) & vbNewLine & "軸組：" & KabeYoso(8, 1) & vbNewLine & "内壁：" & KabeYoso(8, 2))
        Else
            RadioButton壁09.Enabled = False
            ToolTip2.SetToolTip(RadioButton壁09, "")
        End If
        If Val(KabeYoso(9, 6)) > 0 Then
            RadioButton壁10.Enabled = True
            ToolTip2.SetToolTip(RadioButton壁10, "外壁：" & KabeYoso(9, 0) & vbNewLine & "軸組：" & KabeYoso(9, 1) & vbNewLine & "内壁：" & KabeYoso(9, 2))
        Else
            RadioButton壁10.Enabled = False
            ToolTip2.SetToolTip(RadioButton壁10, "")
        End If
        If Val(KabeYoso(10, 6)) > 0 Then
            RadioButton壁11.Enabled = True
            ToolTip2.SetToolTip(RadioButton壁11, "外壁：" & KabeYoso(10, 0) & vbNewLine & "軸組：" & KabeYoso(10, 1) & vbNewLine & "内壁：" & KabeYoso(10, 2))
        Else
            RadioButton壁11.Enabled = False
            ToolTip2.SetToolTip(RadioButton壁11, "")
        End If
        If Val(KabeYoso(11, 6)) > 0 Then
            RadioButton壁12.Enabled = True
            ToolTip2.SetToolTip(RadioButton壁12, "外壁：" & KabeYoso(11, 0) & vbNewLine & "軸組：" & KabeYoso(11, 1) & vbNewLine & "内壁：" & KabeYoso(11, 2))
        Else
            RadioButton壁12.Enabled = False
            ToolTip2.SetToolTip(RadioButton壁12, "")
        End If
        If Val(KabeYoso(12, 6)) > 0 Then
            RadioButton壁13.Enabled = True
            ToolTip2.SetToolTip(RadioButton壁13, "外壁：" & KabeYoso(12, 0) & vbNewLine & "軸組：" & KabeYoso(12, 1) & vbNewLine & "内壁：" & KabeYoso(12, 2))
        Else
            RadioButton壁13.Enabled = False
            ToolTip2.SetToolTip(RadioButton壁13, "")
        End If
        If Val(KabeYoso(13, 6)) > 0 Then
            RadioButton壁14.Enabled = True
            ToolTip2.SetToolTip(RadioButton壁14, "外壁：" & KabeYoso(13, 0) & vbNewLine & "軸組：" & KabeYoso(13, 1) & vbNewLine & "内壁：" & KabeYoso(13, 2))
        Else
            RadioButton壁14.Enabled = False
            ToolTip2.SetToolTip(RadioButton壁14, "")
        End If
        If Val(KabeYoso(14, 6)) > 0 Then
            RadioButton壁15.Enabled = True
            ToolTip2.SetToolTip(RadioButton壁15, "外壁：" & KabeYoso(14, 0) & vbNewLine & "軸組：" & KabeYoso(14, 1) & vbNewLine & "内壁：" & KabeYoso(14, 2))
        Else
            RadioButton壁15.Enabled = False
            ToolTip2.SetToolTip(RadioButton壁15, "")
        End If
        If Val(KabeYoso(15, 6)) > 0 Then
            RadioButton壁16.Enabled = True
            ToolTip2.SetToolTip(RadioButton壁16, "外壁：" & KabeYoso(15, 0) & vbNewLine & "軸組：" & KabeYoso(15, 1) & vbNewLine & "内壁：" & KabeYoso(15, 2))
        Else
            RadioButton壁16.Enabled = False
            ToolTip2.SetToolTip(RadioButton壁16, "")
        End If
        If Val(KabeYoso(16, 6)) > 0 Then
            RadioButton壁17.Enabled = True
            ToolTip2.SetToolTip(RadioButton壁17, "外壁：" & KabeYoso(16, 0) & vbNewLine & "軸組：" & KabeYoso(16, 1) & vbNewLine & "内壁：" & KabeYoso(16, 2))
        Else
            RadioButton壁17.Enabled = False
            ToolTip2.SetToolTip(RadioButton壁17, "")
        End If
        If Val(KabeYoso(17, 6)) > 0 Then
            RadioButton壁18.Enabled = True
            ToolTip2.SetToolTip(RadioButton壁18, "外壁：" & KabeYoso(17, 0) & vbNewLine & "軸組：" & KabeYoso(17, 1) & vbNewLine & "内壁：" & KabeYoso(17, 2))
        Else
            RadioButton壁18.Enabled = False
            ToolTip2.SetToolTip(RadioButton壁18, "")
        End If
        If Val(KabeYoso(18, 6)) > 0 Then
            RadioButton壁19.Enabled = True
            ToolTip2.SetToolTip(RadioButton壁19, "外壁：" & KabeYoso(18, 0) & vbNewLine & "軸組：" & KabeYoso(18, 1) & vbNewLine & "内壁：" & KabeYoso(18, 2))
        Else
            RadioButton壁19.Enabled = False
            ToolTip2.SetToolTip(RadioButton壁19, "")
        End If
        ' Row 19 is the last of the numbered 壁 buttons. From row 20 on, the rows switch to the
        ' lettered 特殊 set.
        If Val(KabeYoso(19, 6)) > 0 Then
            RadioButton壁20.Enabled = True
            ToolTip2.SetToolTip(RadioButton壁20, "外壁：" & KabeYoso(19, 0) & vbNewLine & "軸組：" & KabeYoso(19, 1) & vbNewLine & "内壁：" & KabeYoso(19, 2))
        Else
            RadioButton壁20.Enabled = False
            ToolTip2.SetToolTip(RadioButton壁20, "")
        End If

        ' The test and tooltip format stay the same, but row 20 maps to RadioButton特殊A and each
        ' later row takes the next letter. Row 20 + n drives the button n letters after A, so row
        ' 25 drives 特殊F.
        If Val(KabeYoso(20, 6)) > 0 Then
            RadioButton特殊A.Enabled = True
            ToolTip2.SetToolTip(RadioButton特殊A, "外壁：" & KabeYoso(20, 0) & vbNewLine & "軸組：" & KabeYoso(20, 1) & vbNewLine & "内壁：" & KabeYoso(20, 2))
        Else
            RadioButton特殊A.Enabled = False
            ToolTip2.SetToolTip(RadioButton特殊A, "")
        End If
        If Val(KabeYoso(21, 6)) > 0 Then
            RadioButton特殊B.Enabled = True
            ToolTip2.SetToolTip(RadioButton特殊B, "外壁：" & KabeYoso(21, 0) & vbNewLine & "軸組：" & KabeYoso(21, 1) & vbNewLine & "内壁：" & KabeYoso(21, 2))
        Else
            RadioButton特殊B.Enabled = False
            ToolTip2.SetToolTip(RadioButton特殊B, "")
        End If
        If Val(KabeYoso(22, 6)) > 0 Then
            RadioButton特殊C.Enabled = True
            ToolTip2.SetToolTip(RadioButton特殊C, "外壁：" & KabeYoso(22, 0) & vbNewLine & "軸組：" & KabeYoso(22, 1) & vbNewLine & "内壁：" & KabeYoso(22, 2))
        Else
            RadioButton特殊C.Enabled = False
            ToolTip2.SetToolTip(RadioButton特殊C, "")
        End If
        If Val(KabeYoso(23, 6)) > 0 Then
            RadioButton特殊D.Enabled = True
            ToolTip2.SetToolTip(RadioButton特殊D, "外壁：" & KabeYoso(23, 0) & vbNewLine & "軸組：" & KabeYoso(23, 1) & vbNewLine & "内壁：" & KabeYoso(23, 2))
        Else
            RadioButton特殊D.Enabled = False
            ToolTip2.SetToolTip(RadioButton特殊D, "")
        End If
        If Val(KabeYoso(24, 6)) > 0 Then
            RadioButton特殊E.Enabled = True
            ToolTip2.SetToolTip(RadioButton特殊E, "外壁：" & KabeYoso(24, 0) & vbNewLine & "軸組：" & KabeYoso(24, 1) & vbNewLine & "内壁：" & KabeYoso(24, 2))
        Else
            RadioButton特殊E.Enabled = False
            ToolTip2.SetToolTip(RadioButton特殊E, "")
        End If
        If Val(KabeYoso(25, 6)) > 0 Then
            RadioButton特殊F.Enabled = True
            ToolTip2.SetToolTip(RadioButton特殊F, "外壁：" & KabeYoso(25, 0) & vbNewLine & "軸組：" & KabeYoso(25, 1) & vbNewLine & "内壁：" & KabeYoso(25, 2))
        Else
            RadioButton特殊F.Enabled = False
            ToolTip2.SetToolTip(RadioButton特殊F, "")
        End If
        If Val(KabeYoso(26, 6)) > 0 Then
            RadioButton特殊G.Enabled = True
            ToolTip2.SetToolTip(RadioButton特殊G, "外壁：" & KabeYoso(26, 0) & vbNewLine & "軸組：" & KabeYoso(26, 1) & vbNewLine & "内壁：" & KabeYoso(26, 2))
        Else
            RadioButton特殊G.Enabled = False
            ToolTip2.SetToolTip(RadioButton特殊G, "")
        End If
        If Val(KabeYoso(27, 6)) > 0 Then
            RadioButton特殊H.Enabled = True
            ToolTip2.SetToolTip(RadioButton特殊H, "外壁：" & KabeYoso(27, 0) & vbNewLine & "軸組：" & KabeYoso(27, 1) & vbNewLine & "内壁：" & KabeYoso(27, 2))
        Else
            RadioButton特殊H.Enabled = False
            ToolTip2.SetToolTip(RadioButton特殊H, "")
        End If
        If Val(KabeYoso(28, 6)) > 0 Then
            RadioButton特殊I.Enabled = True
            ToolTip2.SetToolTip(RadioButton特殊I, "外壁：" & KabeYoso(28, 0) & vbNewLine & "軸組：" & KabeYoso(28, 1) & vbNewLine & "内壁：" & KabeYoso(28, 2))
        Else
            RadioButton特殊I.Enabled = False
            ToolTip2.SetToolTip(RadioButton特殊I, "")
        End If
        ' Row 29 drives 特殊J. Any positive value passes the test, so a column 6 value of "0.01"
        ' already enables this button.
        If Val(KabeYoso(29, 6)) > 0 Then
            RadioButton特殊J.Enabled = True
            ToolTip2.SetToolTip(RadioButton特殊J, "外壁：" & KabeYoso(29, 0) & vbNewLine & "軸組：" & KabeYoso(29, 1) & vbNewLine & "内壁：" & KabeYoso(29, 2))
        Else
            RadioButton特殊J.Enabled = False
            ToolTip2.SetToolTip(RadioButton特殊J, "")
        End If
        If Val(KabeYoso(30, 6)) > 0 Then
            RadioButton特殊K.Enabled = True
            ToolTip2.SetToolTip(RadioButton特殊K, "外壁：" & KabeYoso(30, 0) & vbNewLine & "軸組：" & KabeYoso(30, 1) & vbNewLine & "内壁：" & KabeYoso(30, 2))
        Else
            RadioButton特殊K.Enabled = False
            ToolTip2.SetToolTip(RadioButton特殊K, "")
        End If
        If Val(KabeYoso(31, 6)) > 0 Then
            RadioButton特殊L.Enabled = True
            ToolTip2.SetToolTip(RadioButton特殊L, "外壁：" & KabeYoso(31, 0) & vbNewLine & "軸組：" & KabeYoso(31, 1) & vbNewLine & "内壁：" & KabeYoso(31, 2))
        Else
            RadioButton特殊L.Enabled = False
            ToolTip2.SetToolTip(RadioButton特殊L, "")
        End If
        If Val(KabeYoso(32, 6)) > 0 Then
            RadioButton特殊M.Enabled = True
            ToolTip2.SetToolTip(RadioButton特殊M, "外壁：" & KabeYoso(32, 0) & vbNewLine & "軸組：" & KabeYoso(32, 1) & vbNewLine & "内壁：" & KabeYoso(32, 2))
        Else
            RadioButton特殊M.Enabled = False
            ToolTip2.SetToolTip(RadioButton特殊M, "")
        End If
        If Val(KabeYoso(33, 6)) > 0 Then
            RadioButton特殊N.Enabled = True
            ToolTip2.SetToolTip(RadioButton特殊N, "外壁：" & KabeYoso(33, 0) & vbNewLine & "軸組：" & KabeYoso(33, 1) & vbNewLine & "内壁：" & KabeYoso(33, 2))
        Else
            RadioButton特殊N.Enabled = False
            ToolTip2.SetToolTip(RadioButton特殊N, "")
        End If
        If Val(KabeYoso(34, 6)) > 0 Then
            RadioButton特殊O.Enabled = True
            ToolTip2.SetToolTip(RadioButton特殊O, "外壁：" & KabeYoso(34, 0) & vbNewLine & "軸組：" & KabeYoso(34, 1) & vbNewLine & "内壁：" & KabeYoso(34, 2))
        Else
            RadioButton特殊O.Enabled = False
            ToolTip2.SetToolTip(RadioButton特殊O, "")
        End If
        If Val(KabeYoso(35, 6)) > 0 Then
            RadioButton特殊P.Enabled = True
            ToolTip2.SetToolTip(RadioButton特殊P, "外壁：" & KabeYoso(35, 0) & vbNewLine & "軸組：" & KabeYoso(35, 1) & vbNewLine & "内壁：" & KabeYoso(35, 2))
        Else
            RadioButton特殊P.Enabled = False
            ToolTip2.SetToolTip(RadioButton特殊P, "")
        End If
        If Val(KabeYoso(36, 6)) > 0 Then
            RadioButton特殊Q.Enabled = True
            ToolTip2.SetToolTip(RadioButton特殊Q, "外壁：" & KabeYoso(36, 0) & vbNewLine & "軸組：" & KabeYoso(36, 1) & vbNewLine & "内壁：" & KabeYoso(36, 2))
        Else
            RadioButton特殊Q.Enabled = False
            ToolTip2.SetToolTip(RadioButton特殊Q, "")
        End If
        If Val(KabeYoso(37, 6)) > 0 Then
            RadioButton特殊R.Enabled = True
            ToolTip2.SetToolTip(RadioButton特殊R, "外壁：" & KabeYoso(37, 0) & vbNewLine & "軸組：" & KabeYoso(37, 1) & vbNewLine & "内壁：" & KabeYoso(37, 2))
        Else
            RadioButton特殊R.Enabled = False
            ToolTip2.SetToolTip(RadioButton特殊R, "")
        End If
        If Val(KabeYoso(38, 6)) > 0 Then
            RadioButton特殊S.Enabled = True
            ToolTip2.SetToolTip(RadioButton特殊S, "外壁：" & KabeYoso(38, 0) & vbNewLine & "軸組：" & KabeYoso(38, 1) & vbNewLine & "内壁：" & KabeYoso(38, 2))
        Else
            RadioButton特殊S.Enabled = False
            ToolTip2.SetToolTip(RadioButton特殊S, "")
        End If
        ' Row 39 is the highest row this routine reads. Any rows after it in KabeYoso have no
        ' button and are not looked at here.
        If Val(KabeYoso(39, 6)) > 0 Then
            RadioButton特殊T.Enabled = True
            ToolTip2.SetToolTip(RadioButton特殊T, "外壁：" & KabeYoso(39, 0) & vbNewLine & "軸組：" & KabeYoso(39, 1) & vbNewLine & "内壁：" & KabeYoso(39, 2))
        Else
            ' As in every other block, a disabled button has its tip cleared. After this last
            ' block, all forty buttons reflect the current table.
            RadioButton特殊T.Enabled = False
            ToolTip2.SetToolTip(RadioButton特殊T, "")
        End If

    End Sub


End Class
