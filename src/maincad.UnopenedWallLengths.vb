' Works out an αw value for each floor (1 to 3) in each direction (X, Y) and shows it in a label.
' The value comes from a building length and an unopened wall length. The button recalculates the
' plan data and measures each floor's outer extent from the MaxWidth arrays. It then calls
' MukaikouKabeSantei, with KabeNumber set to that floor, to total the CAD wall segments lying on
' those edges, and writes both lengths into text boxes. Each text box's TextChanged handler then
' recomputes its label. A check box per floor and direction replaces the computed value with a
' fixed 0.10.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set only by MukaikouKabeSantei, in the same divided-by-1000 units as the building lengths;
    ''' being Object, they are converted to text when assigned to the text boxes.
    ''' </summary>
    Dim MukaikouKabeLX, MukaikouKabeLY As Object

    ''' <summary>
    ''' Tags 1 to 3 select X on floors 1 to 3 and tags 4 to 6 select Y on floors 1 to 3; any other
    ''' tag matches no case and only the HozonCHK flag is set.
    ''' </summary>
    Private Sub Checkαw_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Checkαwx1.CheckedChanged, Checkαwx2.CheckedChanged, Checkαwx3.CheckedChanged, Checkαwy1.CheckedChanged, Checkαwy2.CheckedChanged, Checkαwy3.CheckedChanged

        HozonCHK = True
        ' Tag is read late-bound from the Object sender and compared with integer cases, so each
        ' check box's Tag must hold a value that converts to its number.
        Select Case sender.tag
            Case 1
                If Checkαwx1.Checked = False Then

                    Checkαwx1.BackColor = Color.FromKnownColor(KnownColor.Control)
                    ' Unchecking leaves the label blank until both lengths are nonzero, which also
                    ' keeps the division below from using a zero building length.
                    If Val(Text無開建長X1.Text) = 0 Or Val(Text無開壁長X1.Text) = 0 Then
                        Labelαwx1.Text = ""
                    Else
                        ' Worked case: wall 4, building 10 gives 0.25 - 0.08 = 0.17, then 17 + 0.1
                        ' = 17.1, Fix gives 17 and the label shows "0.17"; the added 0.1 keeps a
                        ' product such as 16.9999 from truncating to 16.
                        Labelαwx1.Text = Format((Fix((3 / 12 - 0.2 * Val(Text無開壁長X1.Text) / Val(Text無開建長X1.Text)) * 100 + 0.1) / 100), "0.00")
                    End If

                ElseIf Checkαwx1.Checked = True Then
                    ' When checked, the computed value is replaced by the fixed 0.10 and the box
                    ' is tinted so the override is visible.
                    Checkαwx1.BackColor = Color.FromArgb(192, 255, 255)
                    Labelαwx1.Text = "0.10"
                End If
            Case 2
                If Checkαwx2.Checked = False Then
                    Checkαwx2.BackColor = Color.FromKnownColor(KnownColor.Control)
                    If Val(Text無開建長X2.Text) = 0 Or Val(Text無開壁長X2.Text) = 0 Then
                        Labelαwx2.Text = ""
                    Else
                        Labelαwx2.Text = Format((Fix((3 / 12 - 0.2 * Val(Text無開壁長X2.Text) / Val(Text無開建長X2.Text)) * 100 + 0.1) / 100), "0.00")
                    End If
                ElseIf Checkαwx2.Checked = True Then
                    Checkαwx2.BackColor = Color.FromArgb(192, 255, 255)
                    Labelαwx2.Text = "0.10"
                End If
            Case 3
                If Checkαwx3.Checked = False Then
                    Checkαwx3.BackColor = Color.FromKnownColor(KnownColor.Control)
                    If Val(Text無開建長X3.Text) = 0 Or Val(Text無開壁長X3.Text) = 0 Then
                        Labelαwx3.Text = ""
                    Else
                        Labelαwx3.Text = Format((Fix((3 / 12 - 0.2 * Val(Text無開壁長X3.Text) / Val(Text無開建長X3.Text)) * 100 + 0.1) / 100), "0.00")
                    End If

                ElseIf Checkαwx3.Checked = True Then
                    Checkαwx3.BackColor = Color.FromArgb(192, 255, 255)
                    Labelαwx3.Text = "0.10"
                End If
            ' Cases 4 to 6 repeat the X rule using the Y text boxes and labels for floors 1 to 3.
            Case 4
                If Checkαwy1.Checked = False Then
                    Checkαwy1.BackColor = Color.FromKnownColor(KnownColor.Control)
                    If Val(Text無開建長Y1.Text) = 0 Or Val(Text無開壁長Y1.Text) = 0 Then
                        Labelαwy1.Text = ""
                    Else
                        Labelαwy1.Text = Format((Fix((3 / 12 - 0.2 * Val(Text無開壁長Y1.Text) / Val(Text無開建長Y1.Text)) * 100 + 0.1) / 100), "0.00")
                    End If

                ElseIf Checkαwy1.Checked = True Then
                    Checkαwy1.BackColor = Color.FromArgb(192, 255, 255)
                    Labelαwy1.Text = "0.10"
                End If

            Case 5
                If Checkαwy2.Checked = False Then
                    Checkαwy2.BackColor = Color.FromKnownColor(KnownColor.Control)
                    If Val(Text無開建長Y2.Text) = 0 Or Val(Text無開壁長Y2.Text) = 0 Then
                        Labelαwy2.Text = ""
                    Else
                        Labelαwy2.Text = Format((Fix((3 / 12 - 0.2 * Val(Text無開壁長Y2.Text) / Val(Text無開建長Y2.Text)) * 100 + 0.1) / 100), "0.00")
                    End If
                ElseIf Checkαwy2.Checked = True Then
                    Checkαwy2.BackColor = Color.FromArgb(192, 255, 255)
                    Labelαwy2.Text = "0.10"
                End If

            Case 6

                If Checkαwy3.Checked = False Then
                    Checkαwy3.BackColor = Color.FromKnownColor(KnownColor.Control)
                    If Val(Text無開建長Y3.Text) = 0 Or Val(Text無開壁長Y3.Text) = 0 Then
                        Labelαwy3.Text = ""
                    Else
                        Labelαwy3.Text = Format((Fix((3 / 12 - 0.2 * Val(Text無開壁長Y3.Text) / Val(Text無開建長Y3.Text)) * 100 + 0.1) / 100), "0.00")
                    End If
                ElseIf Checkαwy3.Checked = True Then
                    Checkαwy3.BackColor = Color.FromArgb(192, 255, 255)
                    Labelαwy3.Text = "0.10"
                End If

        End Select

    End Sub
    ''' <summary>
    ''' Rebuilds the plan data and then fills the building and unopened wall length boxes for every
    ''' floor that exists. The labels are recomputed by the TextChanged handlers as each box is
    ''' written.
    ''' </summary>
    Private Sub Button無開口率建物長_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button無開口率建物長.Click
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' SaiKeisanCHK is raised only for the duration of the four recalculation calls and is
        ' lowered before any text box is touched.
        SaiKeisanCHK = True
        GaiyoSettei2()
        DataSeiri()
        YukaMensekiSantei()
        KabeRyoSantei()
        SaiKeisanCHK = False

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        ' With no first-floor area there is nothing to measure, so the method returns before any
        ' box changes and no message is shown.
        If SumYukaMenseki(1) = 0 Then
            Exit Sub
        End If

        ' Kaidate 0 processes floor 1 only, 1 processes floors 1 and 2, and any other value
        ' processes floors 1 to 3.
        If Kaidate <> 0 Then
            If Kaidate <> 1 Then
                ' A floor is filled only when its extent is nonzero in both directions; otherwise
                ' its four boxes are cleared.
                If MaxWidthX1(3) - MaxWidthX2(3) <> 0 And MaxWidthY1(3) - MaxWidthY2(3) <> 0 Then
                    ' Example: X edges at 0 and 9100.7 give Fix(9100.7) = 9100, and 9100 / 1000 is
                    ' shown as "9.100".
                    Text無開建長X3.Text = Format(Fix(Math.Abs(MaxWidthX2(3) - MaxWidthX1(3))) / 1000, "0.000")
                    Text無開建長Y3.Text = Format(Fix(Math.Abs(MaxWidthY2(3) - MaxWidthY1(3))) / 1000, "0.000")
                    ' MukaikouKabeSantei reads KabeNumber to choose the floor, so it must be set
                    ' before the call.
                    KabeNumber = 3
                    MukaikouKabeSantei()
                    ' The wall length is written after the building length, so the label's last
                    ' recomputation sees both new values.
                    Text無開壁長X3.Text = MukaikouKabeLX
                    Text無開壁長Y3.Text = MukaikouKabeLY


                    ' Reset to 1 after each floor; the message test at the end depends on this
                    ' value.
                    KabeNumber = 1

                Else
                    ' Clearing fires TextChanged, which shows "0.1" in the label (or "0.10" if its
                    ' box is checked) because the building length is now zero.
                    Text無開建長X3.Text = ""
                    Text無開建長Y3.Text = ""
                    Text無開壁長X3.Text = ""
                    Text無開壁長Y3.Text = ""
                End If

            End If

            If MaxWidthX1(2) - MaxWidthX2(2) <> 0 And MaxWidthY1(2) - MaxWidthY2(2) <> 0 Then
                Text無開建長X2.Text = Format(Fix(Math.Abs(MaxWidthX2(2) - MaxWidthX1(2))) / 1000, "0.000")
                Text無開建長Y2.Text = Format(Fix(Math.Abs(MaxWidthY2(2) - MaxWidthY1(2))) / 1000, "0.000")
                KabeNumber = 2
                MukaikouKabeSantei()
                Text無開壁長X2.Text = MukaikouKabeLX
                Text無開壁長Y2.Text = MukaikouKabeLY

                KabeNumber = 1


            Else
                Text無開建長X2.Text = ""
                Text無開建長Y2.Text = ""
                Text無開壁長X2.Text = ""
                Text無開壁長Y2.Text = ""
            End If

        End If


        ' Floor 1 is always handled, and handled last, after any upper floors.
        If MaxWidthX1(1) - MaxWidthX2(1) <> 0 And MaxWidthY1(1) - MaxWidthY2(1) <> 0 Then
            Text無開建長X1.Text = Format(Fix(Math.Abs(MaxWidthX2(1) - MaxWidthX1(1))) / 1000, "0.000")
            Text無開建長Y1.Text = Format(Fix(Math.Abs(MaxWidthY2(1) - MaxWidthY1(1))) / 1000, "0.000")
            KabeNumber = 1
            MukaikouKabeSantei()
            Text無開壁長X1.Text = MukaikouKabeLX
            Text無開壁長Y1.Text = MukaikouKabeLY


            KabeNumber = 1
        Else
            Text無開建長X1.Text = ""
            Text無開建長Y1.Text = ""
            Text無開壁長X1.Text = ""
            Text無開壁長Y1.Text = ""
        End If
        ' The message appears only when KabeNumber is 1 at this point. Every filled floor leaves
        ' it at 1; if no floor was filled, it keeps whatever value it had before the click.
        If KabeNumber = 1 Then
            MessageBox.Show("無開口壁率により「αw」が算定されたので、" & vbCr & vbCr & _
                "既に評点が計算されている場合は、" & vbCr & vbCr & _
                "必ず「評点再計算」をして下さい。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    ''' <summary>
    ''' Fires when either floor-1 X box changes. Unlike the check box handler, a zero building
    ''' length shows "0.1", while a zero wall length with a nonzero building length still uses the
    ''' formula and gives "0.25".
    ''' </summary>
    Private Sub TextＸ方向１階壁長_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text無開壁長X1.TextChanged, Text無開建長X1.TextChanged

        HozonCHK = True
        If Checkαwx1.Checked = True Then
            Labelαwx1.Text = "0.10"
        Else
            If Val(Text無開建長X1.Text) = 0 Then
                Labelαwx1.Text = "0.1"
            Else

                Labelαwx1.Text = Format((Fix((3 / 12 - 0.2 * Val(Text無開壁長X1.Text) / Val(Text無開建長X1.Text)) * 100 + 0.1) / 100), "0.00")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same rule as floor 1 X, applied to the floor-2 X boxes and label.
    ''' </summary>
    Private Sub TextＸ方向２階壁長_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text無開壁長X2.TextChanged, Text無開建長X2.TextChanged

        HozonCHK = True
        If Checkαwx2.Checked = True Then
            Labelαwx2.Text = "0.10"
        Else
            If Val(Text無開建長X2.Text) = 0 Then
                Labelαwx2.Text = "0.1"
            Else

                Labelαwx2.Text = Format((Fix((3 / 12 - 0.2 * Val(Text無開壁長X2.Text) / Val(Text無開建長X2.Text)) * 100 + 0.1) / 100), "0.00")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same rule, for the floor-3 X boxes and label.
    ''' </summary>
    Private Sub TextＸ方向３階壁長_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text無開壁長X3.TextChanged, Text無開建長X3.TextChanged

        HozonCHK = True

        If Checkαwx3.Checked = True Then
            Labelαwx3.Text = "0.10"
        Else
            If Val(Text無開建長X3.Text) = 0 Then
                Labelαwx3.Text = "0.1"
            Else

                Labelαwx3.Text = Format((Fix((3 / 12 - 0.2 * Val(Text無開壁長X3.Text) / Val(Text無開建長X3.Text)) * 100 + 0.1) / 100), "0.00")
            End If
        End If

    End Sub


    ''' <summary>
    ''' Same rule, for the floor-1 Y boxes and label.
    ''' </summary>
    Private Sub TextＹ方向１階壁長_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text無開壁長Y1.TextChanged, Text無開建長Y1.TextChanged

        HozonCHK = True
        If Checkαwy1.Checked = True Then
            Labelαwy1.Text = "0.10"
        Else
            If Val(Text無開建長Y1.Text) = 0 Then
                Labelαwy1.Text = "0.1"
            Else
                Labelαwy1.Text = Format((Fix((3 / 12 - 0.2 * Val(Text無開壁長Y1.Text) / Val(Text無開建長Y1.Text)) * 100 + 0.1) / 100), "0.00")
            End If

        End If

    End Sub

    ''' <summary>
    ''' Same rule, for the floor-2 Y boxes and label.
    ''' </summary>
    Private Sub TextＹ方向２階壁長_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text無開壁長Y2.TextChanged, Text無開建長Y2.TextChanged

        HozonCHK = True
        If Checkαwy2.Checked = True Then
            Labelαwy2.Text = "0.10"
        Else

            If Val(Text無開建長Y2.Text) = 0 Then
                Labelαwy2.Text = "0.1"
            Else
                Labelαwy2.Text = Format((Fix((3 / 12 - 0.2 * Val(Text無開壁長Y2.Text) / Val(Text無開建長Y2.Text)) * 100 + 0.1) / 100), "0.00")
            End If

        End If

    End Sub

    ''' <summary>
    ''' Same rule, for the floor-3 Y boxes and label.
    ''' </summary>
    Private Sub TextＹ方向３階壁長_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text無開壁長Y3.TextChanged, Text無開建長Y3.TextChanged

        HozonCHK = True
        If Checkαwy3.Checked = True Then
            Labelαwy3.Text = "0.10"
        Else
            If Val(Text無開建長Y3.Text) = 0 Then
                Labelαwy3.Text = "0.1"
            Else


                Labelαwy3.Text = Format((Fix((3 / 12 - 0.2 * Val(Text無開壁長Y3.Text) / Val(Text無開建長Y3.Text)) * 100 + 0.1) / 100), "0.00")
            End If

        End If


    End Sub

    ''' <summary>
    ''' Totals the wall segments of floor KabeNumber that lie on each of the four outer edges given
    ''' by the MaxWidth arrays. It keeps the shorter total of each opposite pair, returned through
    ''' MukaikouKabeLX and MukaikouKabeLY.
    ''' </summary>
    Private Sub MukaikouKabeSantei()


        Dim KabeMax(1), KabeMin(1) As Object
        Dim I As Integer

        KabeMax(0) = 0
        KabeMax(1) = 0
        KabeMin(0) = 0
        KabeMin(1) = 0
        ' The results are zeroed first, so the early exit on an empty drawing reports zero wall
        ' length.
        MukaikouKabeLX = 0
        MukaikouKabeLY = 0

        If LineCount = 0 Then
            Exit Sub
        End If

        For I = 1 To LineCount
            ' Only items whose column 0 is 4, column 20 is 0 and column 8 equals the floor number
            ' are counted.
            If CadData(I, 0) = 4 And CadData(I, 20) = 0 And CadData(I, 8) = KabeNumber Then
                ' Columns 2 and 4 are tested as y coordinates and columns 1 and 3 as x
                ' coordinates. A segment counts for an edge when both of its ends lie within
                ' SakuzuGosa of that edge. Because of the ElseIf chain, the first matching edge
                ' takes it.
                If Math.Abs(MaxWidthY1(KabeNumber) - CadData(I, 2)) <= SakuzuGosa And Math.Abs(MaxWidthY1(KabeNumber) - CadData(I, 4)) <= SakuzuGosa Then
                    KabeMax(0) = KabeMax(0) + Math.Abs(CadData(I, 1) - CadData(I, 3))
                ElseIf Math.Abs(MaxWidthY2(KabeNumber) - CadData(I, 2)) <= SakuzuGosa And Math.Abs(MaxWidthY2(KabeNumber) - CadData(I, 4)) <= SakuzuGosa Then
                    KabeMax(1) = KabeMax(1) + Math.Abs(CadData(I, 1) - CadData(I, 3))
                ElseIf Math.Abs(MaxWidthX1(KabeNumber) - CadData(I, 1)) <= SakuzuGosa And Math.Abs(MaxWidthX1(KabeNumber) - CadData(I, 3)) <= SakuzuGosa Then
                    KabeMin(0) = KabeMin(0) + Math.Abs(CadData(I, 2) - CadData(I, 4))
                ElseIf Math.Abs(MaxWidthX2(KabeNumber) - CadData(I, 1)) <= SakuzuGosa And Math.Abs(MaxWidthX2(KabeNumber) - CadData(I, 3)) <= SakuzuGosa Then
                    KabeMin(1) = KabeMin(1) + Math.Abs(CadData(I, 2) - CadData(I, 4))
                End If
            End If
        Next I


        ' The shorter of the two X-direction edges is kept: for example, totals 3640 and 2730 give
        ' LX = 2.73; equal totals give the same result either way.
        If KabeMax(0) > KabeMax(1) Then
            MukaikouKabeLX = KabeMax(1) / 1000
        Else
            MukaikouKabeLX = KabeMax(0) / 1000
        End If

        ' The Y-direction edges are reduced the same way, taking the shorter total divided by
        ' 1000.
        If KabeMin(0) > KabeMin(1) Then
            MukaikouKabeLY = KabeMin(1) / 1000
        Else
            MukaikouKabeLY = KabeMin(0) / 1000
        End If

    End Sub


End Class
