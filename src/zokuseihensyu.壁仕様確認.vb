Partial Public Class zokuseihensyu
    Inherits System.Windows.Forms.Form

#Region "壁仕様確認"
    ''' <summary>
    ''' Sets Enabled and the tooltip for all forty wall-specification radio buttons from rows 0 to
    ''' 39 of KabeYoso. Only columns 0, 1, 2 and 6 of each row are read. KabeYoso must have at least
    ''' 40 rows and 7 columns, or indexing throws and the buttons after that row keep their earlier
    ''' state. The blocks do not depend on each other, and every button is assigned on each call, so
    ''' the method can be rerun after KabeYoso changes.
    ''' </summary>
    Private Sub 壁仕様確認()

        ' Column 6 decides whether the choice is offered. Val reads the leading number and ignores
        ' what follows it. "2" or "0.5" enables the choice, and "3mm" counts as 3. "", "0", "-1"
        ' or text starting with a letter gives 0 or less and disables it.
        If Val(KabeYoso(0, 6)) > 0 Then
            ' Both branches write Enabled, so a button disabled by an earlier run becomes
            ' clickable again as soon as its row's column 6 turns positive; nothing else in the
            ' method has to reset it first.
            Radio壁複仕様01.Enabled = True
            ' The tooltip shows three lines joined by vbCrLf: exterior wall from column 0, framing
            ' from column 1, interior wall from column 2. Column 6 itself is not shown. The texts
            ' are shown as stored, so an empty cell leaves only its label on that line.
            ToolTip1.SetToolTip(Radio壁複仕様01, "外壁：" & KabeYoso(0, 0) & vbCrLf & "軸組：" & KabeYoso(0, 1) & vbCrLf & "内壁：" & KabeYoso(0, 2))
        Else
            ' Turning Enabled off leaves the Checked property as it was, so if this button was the
            ' selected one it stays selected while greyed out; code that reads the chosen
            ' specification still sees it.
            Radio壁複仕様01.Enabled = False
            ' Setting an empty string replaces any tooltip an earlier call set. A choice whose
            ' data is gone then shows no tooltip instead of still describing the old
            ' specification.
            ToolTip1.SetToolTip(Radio壁複仕様01, "")
        End If
        ' Each row index is one below the number in its button's name: row 1 drives Radio壁複仕様02,
        ' and row 19 drives Radio壁複仕様20.
        If Val(KabeYoso(1, 6)) > 0 Then
            ' The test compares the Double that Val returns, so a tiny value such as "0.01" still
            ' enables this button, while "0,5" gives 0 and disables it, because Val accepts only a
            ' period as the decimal point.
            Radio壁複仕様02.Enabled = True
            ' The cells are joined with &, which treats a Nothing cell as an empty string instead
            ' of throwing, so a row with a missing framing text still builds a three-line tooltip.
            ToolTip1.SetToolTip(Radio壁複仕様02, "外壁：" & KabeYoso(1, 0) & vbCrLf & "軸組：" & KabeYoso(1, 1) & vbCrLf & "内壁：" & KabeYoso(1, 2))
        Else
            Radio壁複仕様02.Enabled = False
            ToolTip1.SetToolTip(Radio壁複仕様02, "")
        End If
        ' Val drops spaces, tabs and line feeds inside the leading number, so a column 6 value of
        ' "1 0" reads as 10 and " 2" as 2, and both enable this button.
        If Val(KabeYoso(2, 6)) > 0 Then
            Radio壁複仕様03.Enabled = True
            ' Line breaks inside a cell's own text carry into the tooltip, so the three labels
            ' only show one per line when each of the three cells holds single-line text.
            ToolTip1.SetToolTip(Radio壁複仕様03, "外壁：" & KabeYoso(2, 0) & vbCrLf & "軸組：" & KabeYoso(2, 1) & vbCrLf & "内壁：" & KabeYoso(2, 2))
        Else
            ' Text that Val cannot begin to read, such as "abc", yields 0 rather than an error, so
            ' a non-numeric column 6 lands in this branch without any message and disables the
            ' button.
            Radio壁複仕様03.Enabled = False
            ToolTip1.SetToolTip(Radio壁複仕様03, "")
        End If
        ' Val also reads the &H and &O prefixes, so "&H0A" in column 6 counts as 10 and enables
        ' this button, while "&H0" counts as 0 and disables it.
        If Val(KabeYoso(3, 6)) > 0 Then
            Radio壁複仕様04.Enabled = True
            ToolTip1.SetToolTip(Radio壁複仕様04, "外壁：" & KabeYoso(3, 0) & vbCrLf & "軸組：" & KabeYoso(3, 1) & vbCrLf & "内壁：" & KabeYoso(3, 2))
        Else
            Radio壁複仕様04.Enabled = False
            ToolTip1.SetToolTip(Radio壁複仕様04, "")
        End If
        ' Exponent notation is read as well: "1E2" gives 100 and "2E-1" gives 0.2, and both enable
        ' this button, since only whether the value is above zero matters, not its size.
        If Val(KabeYoso(4, 6)) > 0 Then
            Radio壁複仕様05.Enabled = True
            ToolTip1.SetToolTip(Radio壁複仕様05, "外壁：" & KabeYoso(4, 0) & vbCrLf & "軸組：" & KabeYoso(4, 1) & vbCrLf & "内壁：" & KabeYoso(4, 2))
        Else
            Radio壁複仕様05.Enabled = False
            ToolTip1.SetToolTip(Radio壁複仕様05, "")
        End If
        If Val(KabeYoso(5, 6)) > 0 Then
            Radio壁複仕様06.Enabled = True
            ' Worked example: if row 5 holds "X", "Y" and "Z" in columns 0 to 2, this tooltip
            ' reads 外壁：X, then 軸組：Y, then 内壁：Z, each on its own line.
            ToolTip1.SetToolTip(Radio壁複仕様06, "外壁：" & KabeYoso(5, 0) & vbCrLf & "軸組：" & KabeYoso(5, 1) & vbCrLf & "内壁：" & KabeYoso(5, 2))
        Else
            Radio壁複仕様06.Enabled = False
            ToolTip1.SetToolTip(Radio壁複仕様06, "")
        End If
        If Val(KabeYoso(6, 6)) > 0 Then
            Radio壁複仕様07.Enabled = True
            ToolTip1.SetToolTip(Radio壁複仕様07, "外壁：" & KabeYoso(6, 0) & vbCrLf & "軸組：" & KabeYoso(6, 1) & vbCrLf & "内壁：" & KabeYoso(6, 2))
        Else
            Radio壁複仕様07.Enabled = False
            ToolTip1.SetToolTip(Radio壁複仕様07, "")
        End If
        If Val(KabeYoso(7, 6)) > 0 Then
            Radio壁複仕様08.Enabled = True
            ' SetToolTip replaces the text stored for this control, so repeated runs with the same
            ' row leave one tooltip per button rather than stacking copies.
            ToolTip1.SetToolTip(Radio壁複仕様08, "外壁：" & KabeYoso(7, 0) & vbCrLf & "軸組：" & KabeYoso(7, 1) & vbCrLf & "内壁：" & KabeYoso(7, 2))
        Else
            Radio壁複仕様08.Enabled = False
            ToolTip1.SetToolTip(Radio壁複仕様08, "")
        End If
        If Val(KabeYoso(8, 6)) > 0 Then
            Radio壁複仕様09.Enabled = True
            ToolTip1.SetToolTip(Radio壁複仕様09, "外壁：" & KabeYoso(8, 0) & vbCrLf & "軸組：" & KabeYoso(8, 1) & vbCrLf & "内壁：" & KabeYoso(8, 2))
        Else
            Radio壁複仕様09.Enabled = False
            ToolTip1.SetToolTip(Radio壁複仕様09, "")
        End If
        ' Row 9 drives Radio壁複仕様10, the first two-digit suffix; the pairing is still row plus one,
        ' so 9 + 1 = 10.
        If Val(KabeYoso(9, 6)) > 0 Then
            Radio壁複仕様10.Enabled = True
            ToolTip1.SetToolTip(Radio壁複仕様10, "外壁：" & KabeYoso(9, 0) & vbCrLf & "軸組：" & KabeYoso(9, 1) & vbCrLf & "内壁：" & KabeYoso(9, 2))
        Else
            Radio壁複仕様10.Enabled = False
            ToolTip1.SetToolTip(Radio壁複仕様10, "")
        End If
        If Val(KabeYoso(10, 6)) > 0 Then
            Radio壁複仕様11.Enabled = True
            ToolTip1.SetToolTip(Radio壁複仕様11, "外壁：" & KabeYoso(10, 0) & vbCrLf & "軸組：" & KabeYoso(10, 1) & vbCrLf & "内壁：" & KabeYoso(10, 2))
        Else
            Radio壁複仕様11.Enabled = False
            ToolTip1.SetToolTip(Radio壁複仕様11, "")
        End If
        If Val(KabeYoso(11, 6)) > 0 Then
            Radio壁複仕様12.Enabled = True
            ToolTip1.SetToolTip(Radio壁複仕様12, "外壁：" & KabeYoso(11, 0) & vbCrLf & "軸組：" & KabeYoso(11, 1) & vbCrLf & "内壁：" & KabeYoso(11, 2))
        Else
            Radio壁複仕様12.Enabled = False
            ToolTip1.SetToolTip(Radio壁複仕様12, "")
        End If
        ' Val stops at the first character that cannot continue a number, so "12-3" reads as 12
        ' and "1.2.3" as 1.2, and both enable this button.
        If Val(KabeYoso(12, 6)) > 0 Then
            Radio壁複仕様13.Enabled = True
            ToolTip1.SetToolTip(Radio壁複仕様13, "外壁：" & KabeYoso(12, 0) & vbCrLf & "軸組：" & KabeYoso(12, 1) & vbCrLf & "内壁：" & KabeYoso(12, 2))
        Else
            Radio壁複仕様13.Enabled = False
            ToolTip1.SetToolTip(Radio壁複仕様13, "")
        End If
        If Val(KabeYoso(13, 6)) > 0 Then
            Radio壁複仕様14.Enabled = True
            ToolTip1.SetToolTip(Radio壁複仕様14, "外壁：" & KabeYoso(13, 0) & vbCrLf & "軸組：" & KabeYoso(13, 1) & vbCrLf & "内壁：" & KabeYoso(13, 2))
        Else
            Radio壁複仕様14.Enabled = False
            ToolTip1.SetToolTip(Radio壁複仕様14, "")
        End If
        ' A sign is read only at the start: "-3" gives -3 and disables this button, while "+3"
        ' gives 3 and enables it.
        If Val(KabeYoso(14, 6)) > 0 Then
            Radio壁複仕様15.Enabled = True
            ToolTip1.SetToolTip(Radio壁複仕様15, "外壁：" & KabeYoso(14, 0) & vbCrLf & "軸組：" & KabeYoso(14, 1) & vbCrLf & "内壁：" & KabeYoso(14, 2))
        Else
            Radio壁複仕様15.Enabled = False
            ToolTip1.SetToolTip(Radio壁複仕様15, "")
        End If
        If Val(KabeYoso(15, 6)) > 0 Then
            Radio壁複仕様16.Enabled = True
            ToolTip1.SetToolTip(Radio壁複仕様16, "外壁：" & KabeYoso(15, 0) & vbCrLf & "軸組：" & KabeYoso(15, 1) & vbCrLf & "内壁：" & KabeYoso(15, 2))
        Else
            Radio壁複仕様16.Enabled = False
            ToolTip1.SetToolTip(Radio壁複仕様16, "")
        End If
        ' Trailing words after the number are dropped, so "4 sheets" in column 6 reads as 4 and
        ' enables this button.
        If Val(KabeYoso(16, 6)) > 0 Then
            Radio壁複仕様17.Enabled = True
            ToolTip1.SetToolTip(Radio壁複仕様17, "外壁：" & KabeYoso(16, 0) & vbCrLf & "軸組：" & KabeYoso(16, 1) & vbCrLf & "内壁：" & KabeYoso(16, 2))
        Else
            Radio壁複仕様17.Enabled = False
            ToolTip1.SetToolTip(Radio壁複仕様17, "")
        End If
        If Val(KabeYoso(17, 6)) > 0 Then
            Radio壁複仕様18.Enabled = True
            ToolTip1.SetToolTip(Radio壁複仕様18, "外壁：" & KabeYoso(17, 0) & vbCrLf & "軸組：" & KabeYoso(17, 1) & vbCrLf & "内壁：" & KabeYoso(17, 2))
        Else
            Radio壁複仕様18.Enabled = False
            ToolTip1.SetToolTip(Radio壁複仕様18, "")
        End If
        ' Row 18 drives Radio壁複仕様19; its tooltip uses columns 0, 1 and 2 of row 18 only, so a
        ' change to columns 3 to 5 of that row never shows up here.
        If Val(KabeYoso(18, 6)) > 0 Then
            Radio壁複仕様19.Enabled = True
            ToolTip1.SetToolTip(Radio壁複仕様19, "外壁：" & KabeYoso(18, 0) & vbCrLf & "軸組：" & KabeYoso(18, 1) & vbCrLf & "内壁：" & KabeYoso(18, 2))
        Else
            Radio壁複仕様19.Enabled = False
            ToolTip1.SetToolTip(Radio壁複仕様19, "")
        End If
        ' Row 19 is the last row paired with a numbered button: 19 + 1 = 20. The next block
        ' switches the suffix to letters while the row index keeps counting.
        If Val(KabeYoso(19, 6)) > 0 Then
            Radio壁複仕様20.Enabled = True
            ToolTip1.SetToolTip(Radio壁複仕様20, "外壁：" & KabeYoso(19, 0) & vbCrLf & "軸組：" & KabeYoso(19, 1) & vbCrLf & "内壁：" & KabeYoso(19, 2))

        Else
            Radio壁複仕様20.Enabled = False
            ToolTip1.SetToolTip(Radio壁複仕様20, "")
        End If
        ' From row 20 on, the buttons use letter suffixes. Row 20 is Radio壁複仕様A and row 39 is
        ' Radio壁複仕様T, so rows 20 to 39 map to A through T in order. The method has no loop over
        ' the array, so a new row needs its own button and its own block here.
        If Val(KabeYoso(20, 6)) > 0 Then
            ' For rows 20 to 39 the letter is the (row − 19)th of the alphabet; row 20 gives the
            ' 1st, A.
            Radio壁複仕様A.Enabled = True
            ToolTip1.SetToolTip(Radio壁複仕様A, "外壁：" & KabeYoso(20, 0) & vbCrLf & "軸組：" & KabeYoso(20, 1) & vbCrLf & "内壁：" & KabeYoso(20, 2))
        Else
            Radio壁複仕様A.Enabled = False
            ToolTip1.SetToolTip(Radio壁複仕様A, "")
        End If
        If Val(KabeYoso(21, 6)) > 0 Then
            Radio壁複仕様B.Enabled = True
            ToolTip1.SetToolTip(Radio壁複仕様B, "外壁：" & KabeYoso(21, 0) & vbCrLf & "軸組：" & KabeYoso(21, 1) & vbCrLf & "内壁：" & KabeYoso(21, 2))
        Else
            Radio壁複仕様B.Enabled = False
            ToolTip1.SetToolTip(Radio壁複仕様B, "")
        End If
        If Val(KabeYoso(22, 6)) > 0 Then
            Radio壁複仕様C.Enabled = True
            ' Tracing the letter rule: row 22 gives 22 − 19 = 3, the third letter C, which is the
            ' button named here.
            ToolTip1.SetToolTip(Radio壁複仕様C, "外壁：" & KabeYoso(22, 0) & vbCrLf & "軸組：" & KabeYoso(22, 1) & vbCrLf & "内壁：" & KabeYoso(22, 2))
        Else
            Radio壁複仕様C.Enabled = False
            ToolTip1.SetToolTip(Radio壁複仕様C, "")
        End If
        If Val(KabeYoso(23, 6)) > 0 Then
            Radio壁複仕様D.Enabled = True
            ToolTip1.SetToolTip(Radio壁複仕様D, "外壁：" & KabeYoso(23, 0) & vbCrLf & "軸組：" & KabeYoso(23, 1) & vbCrLf & "内壁：" & KabeYoso(23, 2))
        Else
            Radio壁複仕様D.Enabled = False
            ToolTip1.SetToolTip(Radio壁複仕様D, "")
        End If
        If Val(KabeYoso(24, 6)) > 0 Then
            Radio壁複仕様E.Enabled = True
            ToolTip1.SetToolTip(Radio壁複仕様E, "外壁：" & KabeYoso(24, 0) & vbCrLf & "軸組：" & KabeYoso(24, 1) & vbCrLf & "内壁：" & KabeYoso(24, 2))
        Else
            Radio壁複仕様E.Enabled = False
            ToolTip1.SetToolTip(Radio壁複仕様E, "")
        End If
        If Val(KabeYoso(25, 6)) > 0 Then
            Radio壁複仕様F.Enabled = True
            ' Row 25 gives 25 − 19 = 6, the sixth letter F; a column 6 value of "1" in row 25
            ' therefore makes F clickable and gives it row 25's three texts.
            ToolTip1.SetToolTip(Radio壁複仕様F, "外壁：" & KabeYoso(25, 0) & vbCrLf & "軸組：" & KabeYoso(25, 1) & vbCrLf & "内壁：" & KabeYoso(25, 2))
        Else
            Radio壁複仕様F.Enabled = False
            ToolTip1.SetToolTip(Radio壁複仕様F, "")
        End If
        If Val(KabeYoso(26, 6)) > 0 Then
            Radio壁複仕様G.Enabled = True
            ToolTip1.SetToolTip(Radio壁複仕様G, "外壁：" & KabeYoso(26, 0) & vbCrLf & "軸組：" & KabeYoso(26, 1) & vbCrLf & "内壁：" & KabeYoso(26, 2))
        Else
            Radio壁複仕様G.Enabled = False
            ToolTip1.SetToolTip(Radio壁複仕様G, "")
        End If
        If Val(KabeYoso(27, 6)) > 0 Then
            Radio壁複仕様H.Enabled = True
            ToolTip1.SetToolTip(Radio壁複仕様H, "外壁：" & KabeYoso(27, 0) & vbCrLf & "軸組：" & KabeYoso(27, 1) & vbCrLf & "内壁：" & KabeYoso(27, 2))
        Else
            Radio壁複仕様H.Enabled = False
            ToolTip1.SetToolTip(Radio壁複仕様H, "")
        End If
        If Val(KabeYoso(28, 6)) > 0 Then
            Radio壁複仕様I.Enabled = True
            ToolTip1.SetToolTip(Radio壁複仕様I, "外壁：" & KabeYoso(28, 0) & vbCrLf & "軸組：" & KabeYoso(28, 1) & vbCrLf & "内壁：" & KabeYoso(28, 2))
        Else
            Radio壁複仕様I.Enabled = False
            ToolTip1.SetToolTip(Radio壁複仕様I, "")
        End If
        If Val(KabeYoso(29, 6)) > 0 Then
            Radio壁複仕様J.Enabled = True
            ToolTip1.SetToolTip(Radio壁複仕様J, "外壁：" & KabeYoso(29, 0) & vbCrLf & "軸組：" & KabeYoso(29, 1) & vbCrLf & "内壁：" & KabeYoso(29, 2))
        Else
            Radio壁複仕様J.Enabled = False
            ToolTip1.SetToolTip(Radio壁複仕様J, "")
        End If
        If Val(KabeYoso(30, 6)) > 0 Then
            Radio壁複仕様K.Enabled = True
            ToolTip1.SetToolTip(Radio壁複仕様K, "外壁：" & KabeYoso(30, 0) & vbCrLf & "軸組：" & KabeYoso(30, 1) & vbCrLf & "内壁：" & KabeYoso(30, 2))
        Else
            ' When row 30's column 6 is "0" or empty, K is greyed out and its tooltip cleared,
            ' even if rows 29 and 31 around it are enabled; the blocks never look at neighbouring
            ' rows.
            Radio壁複仕様K.Enabled = False
            ToolTip1.SetToolTip(Radio壁複仕様K, "")
        End If
        If Val(KabeYoso(31, 6)) > 0 Then
            Radio壁複仕様L.Enabled = True
            ToolTip1.SetToolTip(Radio壁複仕様L, "外壁：" & KabeYoso(31, 0) & vbCrLf & "軸組：" & KabeYoso(31, 1) & vbCrLf & "内壁：" & KabeYoso(31, 2))
        Else
            Radio壁複仕様L.Enabled = False
            ToolTip1.SetToolTip(Radio壁複仕様L, "")
        End If
        If Val(KabeYoso(32, 6)) > 0 Then
            Radio壁複仕様M.Enabled = True
            ToolTip1.SetToolTip(Radio壁複仕様M, "外壁：" & KabeYoso(32, 0) & vbCrLf & "軸組：" & KabeYoso(32, 1) & vbCrLf & "内壁：" & KabeYoso(32, 2))
        Else
            Radio壁複仕様M.Enabled = False
            ToolTip1.SetToolTip(Radio壁複仕様M, "")
        End If
        If Val(KabeYoso(33, 6)) > 0 Then
            Radio壁複仕様N.Enabled = True
            ' Row 33 gives 33 − 19 = 14, the fourteenth letter N, and its tooltip carries only row
            ' 33's columns 0 to 2.
            ToolTip1.SetToolTip(Radio壁複仕様N, "外壁：" & KabeYoso(33, 0) & vbCrLf & "軸組：" & KabeYoso(33, 1) & vbCrLf & "内壁：" & KabeYoso(33, 2))
        Else
            Radio壁複仕様N.Enabled = False
            ToolTip1.SetToolTip(Radio壁複仕様N, "")
        End If
        If Val(KabeYoso(34, 6)) > 0 Then
            Radio壁複仕様O.Enabled = True
            ToolTip1.SetToolTip(Radio壁複仕様O, "外壁：" & KabeYoso(34, 0) & vbCrLf & "軸組：" & KabeYoso(34, 1) & vbCrLf & "内壁：" & KabeYoso(34, 2))
        Else
            Radio壁複仕様O.Enabled = False
            ToolTip1.SetToolTip(Radio壁複仕様O, "")
        End If
        If Val(KabeYoso(35, 6)) > 0 Then
            Radio壁複仕様P.Enabled = True
            ToolTip1.SetToolTip(Radio壁複仕様P, "外壁：" & KabeYoso(35, 0) & vbCrLf & "軸組：" & KabeYoso(35, 1) & vbCrLf & "内壁：" & KabeYoso(35, 2))
        Else
            Radio壁複仕様P.Enabled = False
            ToolTip1.SetToolTip(Radio壁複仕様P, "")
        End If
        ' Row 36 is read the same way as row 0; the letter suffix changes only the control name,
        ' never the columns read or the test applied.
        If Val(KabeYoso(36, 6)) > 0 Then
            Radio壁複仕様Q.Enabled = True
            ToolTip1.SetToolTip(Radio壁複仕様Q, "外壁：" & KabeYoso(36, 0) & vbCrLf & "軸組：" & KabeYoso(36, 1) & vbCrLf & "内壁：" & KabeYoso(36, 2))
        Else
            Radio壁複仕様Q.Enabled = False
            ToolTip1.SetToolTip(Radio壁複仕様Q, "")
        End If
        If Val(KabeYoso(37, 6)) > 0 Then
            Radio壁複仕様R.Enabled = True
            ToolTip1.SetToolTip(Radio壁複仕様R, "外壁：" & KabeYoso(37, 0) & vbCrLf & "軸組：" & KabeYoso(37, 1) & vbCrLf & "内壁：" & KabeYoso(37, 2))
        Else
            Radio壁複仕様R.Enabled = False
            ToolTip1.SetToolTip(Radio壁複仕様R, "")
        End If
        If Val(KabeYoso(38, 6)) > 0 Then
            Radio壁複仕様S.Enabled = True
            ToolTip1.SetToolTip(Radio壁複仕様S, "外壁：" & KabeYoso(38, 0) & vbCrLf & "軸組：" & KabeYoso(38, 1) & vbCrLf & "内壁：" & KabeYoso(38, 2))
        Else
            Radio壁複仕様S.Enabled = False
            ToolTip1.SetToolTip(Radio壁複仕様S, "")
        End If
        If Val(KabeYoso(39, 6)) > 0 Then
            Radio壁複仕様T.Enabled = True
            ' Row 39 gives 39 − 19 = 20, the twentieth letter T, and is the highest row index
            ' read, so rows past 39 in KabeYoso have no effect on the form.
            ToolTip1.SetToolTip(Radio壁複仕様T, "外壁：" & KabeYoso(39, 0) & vbCrLf & "軸組：" & KabeYoso(39, 1) & vbCrLf & "内壁：" & KabeYoso(39, 2))
        Else
            Radio壁複仕様T.Enabled = False
            ToolTip1.SetToolTip(Radio壁複仕様T, "")
        End If
    End Sub
#End Region

End Class
